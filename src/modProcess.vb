Imports Microsoft.Office
Imports System.IO
Imports System.Management
Imports System.Security.Cryptography
Imports System.Data.OleDb

Module modProcess

    ''' <summary>
    ''' Shift added to every character code by pc_Encryption and taken away again by pc_Decryption,
    ''' together with the text length.
    ''' </summary>
    Private Const Key As Integer = 90

    Public Const FILE_ERR As String = "ErrorLog.txt"
    ''' <summary>
    ''' Local clock minus server clock, as measured at the last server query. pc_GetServerDateTime
    ''' subtracts it from Now to estimate server time between queries.
    ''' </summary>
    Private ts_ServerDelta As TimeSpan = TimeSpan.Zero
    ''' <summary>
    ''' Time of the last server clock query. It starts at MinValue, so the first call to
    ''' pc_GetServerDateTime always queries the server.
    ''' </summary>
    Private dt_LastChkServerDT As DateTime = DateTime.MinValue

#Region "Database Function"
    ''' <summary>
    ''' Returns only the next zero-padded sequence part, not the prefix, for keys in pi_strFldNm
    ''' that start with pi_strW. For example, with pi_intLen 4 the highest key "INV24010037" gives
    ''' the tail 37, then "10001" + 37 = 10038, and Right(…, 4) gives "0038". With no matching rows
    ''' the result is "0001".
    ''' </summary>
    Public Function pc_GetTableAutoNo(ByVal pi_strTblNm As String, ByVal pi_strFldNm As String, ByVal pi_intLen As Integer, _
                ByVal pi_strW As String) As String
        Dim INT_LenWh As Long
        Dim INT_FirstNum As Integer
        Dim STR_Query, STR_Zero, STR_TableAutoNo As String

        STR_Query = ""
        STR_Zero = ""
        INT_LenWh = Len(pi_strW)

        ' Builds pi_intLen-1 zeros followed by "1", so the result is both the first number and the
        ' +1 used for the increment.
        For INT_FirstNum = 1 To pi_intLen - 1
            STR_Zero = STR_Zero & "0"
        Next
        STR_Zero = STR_Zero & "1"

        ' The descending sort is on text, so the top row holds the highest number only while every
        ' key under this prefix has the same length.
        STR_Query = "SELECT " & pi_strFldNm & " FROM " & pi_strTblNm & _
                    " WHERE LEFT(" & pi_strFldNm & ", " & INT_LenWh & ")=" & pc_StrToSQL(pi_strW) & _
                    " ORDER BY " & pi_strFldNm & " DESC"

        Dim DS_DS As DataSet = da_GetDS(STR_Query)
        Dim DT_DT As DataTable = DS_DS.Tables(0)
        If DT_DT.Rows.Count > 0 Then
            Dim l_LastNum As Long = CType(Right(DT_DT.Rows(0)(pi_strFldNm), _
                                              pi_intLen), Long)
            ' The leading "1" keeps the padding zeros when the string is added to the Long as a
            ' number. Right then trims the sum back to pi_intLen digits.
            STR_TableAutoNo = Right(("1" & STR_Zero) + l_LastNum, _
                                                                  pi_intLen)
        Else
            STR_TableAutoNo = STR_Zero
        End If

        DT_DT = Nothing
        Return STR_TableAutoNo
    End Function

    ''' <summary>
    ''' Shifts each character code of the trimmed text by Key minus its length. With two characters,
    ''' 'A' (65) becomes 65 + 90 - 2 = 153. Length is kept, so pc_Decryption can apply the opposite
    ''' shift.
    ''' </summary>
    Public Function pc_Encryption(ByVal pi_strValue As String) As String
        Dim INT_Loop, INT_LoopLen As Integer
        Dim l_strPWD As String = "", l_strNewPWD As String
        l_strNewPWD = ""
        l_strPWD = Trim(pi_strValue)
        INT_LoopLen = Len(l_strPWD)

        For INT_Loop = 1 To Len(l_strPWD)
            l_strNewPWD = l_strNewPWD & Chr(Asc(Mid(l_strPWD, INT_Loop, 1)) + Key - INT_LoopLen)
        Next

        Return l_strNewPWD
    End Function

    ''' <summary>
    ''' Reverses pc_Encryption by adding the length and subtracting Key. It relies on the encrypted
    ''' text having the same trimmed length as the original.
    ''' </summary>
    Public Function pc_Decryption(ByVal pi_strValue As String) As String
        Dim INT_Loop, INT_LoopLen As Integer
        Dim l_strPWD As String = "", l_strNewPWD As String
        l_strNewPWD = ""
        l_strPWD = Trim(pi_strValue)
        INT_LoopLen = Len(l_strPWD)

        For INT_Loop = 1 To Len(l_strPWD)
            l_strNewPWD = l_strNewPWD & Chr(Asc(Mid(l_strPWD, INT_Loop, 1)) + INT_LoopLen - Key)
        Next

        Return l_strNewPWD
    End Function

    ''' <summary>
    ''' Turns a value into a SQL literal for the string-built queries in this module. Strings are
    ''' quoted with embedded quotes doubled, dates are quoted as ISO text, a TimeSpan becomes quoted
    ''' hh:mm:ss, DBNull becomes NULL and other types are returned as their own text.
    ''' </summary>
    Public Function pc_StrToSQL(ByVal pi_vrnValue As Object) As String
        Dim INT_Len, INT_Pos As Integer
        Dim l_strNewText, l_strOld, l_strType As String

        l_strOld = ""
        l_strNewText = ""

        If Not IsDBNull(pi_vrnValue) Then
            l_strType = TypeName(pi_vrnValue)

            If l_strType = "String" Then
                l_strNewText = pi_vrnValue
                l_strOld = pi_vrnValue
                INT_Len = Len(l_strNewText)
                INT_Pos = InStr(l_strNewText, "'")

                ' Copies up to and including each quote and then appends one more quote. For
                ' "O'Brien", the first pass builds "O''", the rest "Brien" holds no quote, and the
                ' result is 'O''Brien'.
                If INT_Pos > 0 Then
                    l_strNewText = ""
                    Do While INT_Pos > 0
                        l_strNewText = l_strNewText & Mid(l_strOld, 1, INT_Pos) & "'"
                        l_strOld = Mid(l_strOld, INT_Pos + 1, INT_Len)
                        INT_Len = Len(l_strOld)
                        INT_Pos = InStr(l_strOld, "'")
                    Loop
                    l_strNewText = l_strNewText & l_strOld
                End If

                Return "'" & l_strNewText & "'"
            ElseIf l_strType = "Date" Then
                ' A date at exactly midnight is written without a time part, so date-only values
                ' compare as plain dates.
                If Hour(pi_vrnValue) > 0 Or Minute(pi_vrnValue) > 0 Or Second(pi_vrnValue) > 0 Then
                    Return "'" & Format(pi_vrnValue, "yyyy-MM-dd HH:mm:ss") & "'"
                Else
                    Return "'" & Format(pi_vrnValue, "yyyy-MM-dd") & "'"
                End If
            ElseIf l_strType = "TimeSpan" Then
                ' Only hours, minutes and seconds are written; any days in the TimeSpan are
                ' dropped.
                Return "'" & Format(pi_vrnValue.Hours, "00") & ":" & Format(pi_vrnValue.Minutes, "00") & _
                ":" & Format(pi_vrnValue.Seconds, "00") & "'"
            Else
                Return pi_vrnValue
            End If
        Else
            If TypeName(pi_vrnValue) = "String" Then
                Return "''"
            Else
                Return "NULL"
            End If
        End If
    End Function
    ''' <summary>Removes the rows added to pi_dt after it held pi_intCount rows; -1 removes none.</summary>
    Public Sub pc_RemoveRowsFrom(ByVal pi_dt As DataTable, ByVal pi_intCount As Integer)
        ' Rows are removed from the end, so the rows kept keep their indexes.
        Do While pi_intCount >= 0 AndAlso pi_dt.Rows.Count > pi_intCount
            pi_dt.Rows.RemoveAt(pi_dt.Rows.Count - 1)
        Loop
    End Sub

    ''' <summary>
    ''' A stock movement row built earlier in the same batch for the same branch and item carries
    ''' the newer balance, so row pi_intRow of pi_dt starts from its QtyLock, QtyAfter and COGSAfter.
    ''' </summary>
    Public Sub pc_CarryStockFromBatch(ByVal pi_dt As DataTable, ByVal pi_intRow As Integer)
        ' Scanning backwards makes the nearest earlier row for the same branch and item win. If no
        ' row matches, the row keeps its own values. QtyLock is copied as it stands, while the
        ' Before columns take the earlier row's After columns.
        For j As Integer = pi_intRow - 1 To 0 Step -1
            If Object.Equals(pi_dt.Rows(j).Item("BranchID"), pi_dt.Rows(pi_intRow).Item("BranchID")) AndAlso _
               Object.Equals(pi_dt.Rows(j).Item("ItemID"), pi_dt.Rows(pi_intRow).Item("ItemID")) Then
                pi_dt.Rows(pi_intRow).Item("QtyLock") = pi_dt.Rows(j).Item("QtyLock")
                pi_dt.Rows(pi_intRow).Item("QtyBefore") = pi_dt.Rows(j).Item("QtyAfter")
                pi_dt.Rows(pi_intRow).Item("COGSBefore") = pi_dt.Rows(j).Item("COGSAfter")
                Exit Sub
            End If
        Next
    End Sub

#End Region

#Region "Populate DataSet"
    Public Function pc_GetDSTemplate(ByVal pi_strTblNm As String) As DataSet
        Dim STR_Query As String

        ' The always-false condition returns no rows but still fills the table's column schema.
        ' The caller gets an empty table shaped like pi_strTblNm to add new rows to.
        STR_Query = "SELECT * FROM " & pi_strTblNm & " WHERE 1=0"
        Return da_GetDS(STR_Query)
    End Function
#End Region

#Region "Keypress Event and Key Event"
    ''' <summary>
    ''' Returns True when the typed character is not allowed, and False when it is allowed,
    ''' including backspace (Chr(8)). Decimal point and minus sign are allowed unless their flags
    ''' are False. A multi-character value counts as allowed only if it appears as an unbroken run
    ''' in the list.
    ''' </summary>
    Public Function pc_InputNumeric(ByVal pi_strValue As String, Optional ByVal pi_blnDecimal As Boolean = True, _
                                    Optional ByVal pi_blnMinus As Boolean = True) As Boolean
        Dim l_strAcceptChar As String

        If pi_strValue = Chr(8) Then
            Return False
        Else
            l_strAcceptChar = "1234567890"

            If pi_blnDecimal = True Then
                l_strAcceptChar = l_strAcceptChar & "."
            End If
            If pi_blnMinus = True Then
                l_strAcceptChar = l_strAcceptChar & "-"
            End If

            If InStr(l_strAcceptChar, pi_strValue) <= 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Same return rule as pc_InputNumeric, with digits, spaces and common phone punctuation
    ''' allowed.
    ''' </summary>
    Public Function pc_InputPhone(ByVal pi_strValue As String) As Boolean
        Dim l_strAcceptChar As String

        If pi_strValue = Chr(8) Then
            Return False
        Else
            l_strAcceptChar = "1234567890-+() ,."

            If InStr(l_strAcceptChar, pi_strValue) <= 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
#End Region

#Region "Check Posted"
    ''' <summary>
    ''' True only when the first row matching pi_strId has a true stsPosted. A missing row counts as
    ''' not posted and brings up the warning unless pi_blnMsg is False. Errors, such as a null
    ''' stsPosted failing CBool, are shown in a message box and leave the result False.
    ''' </summary>
    Public Function pc_CheckPosted(ByVal pi_strTbl As String, ByVal pi_strId As String, _
                        ByVal pi_strValueId As String, Optional ByVal pi_blnMsg As Boolean = True) As Boolean
        Dim STR_Query As String = ""
        Dim l_Posted As Boolean = False
        Dim DS_DS As DataSet

        Try
            STR_Query = " SELECT stsPosted FROM " & pi_strTbl & " WHERE " & pi_strId & "=" & pc_StrToSQL(pi_strValueId)

            DS_DS = da_GetDS(STR_Query)
            Dim DT_DT As DataTable = DS_DS.Tables(0)
            If DT_DT.Rows.Count > 0 Then
                If CBool(DT_DT.Rows(0)("stsPosted")) = True Then
                    l_Posted = True
                End If
            End If
            DT_DT = Nothing

            If l_Posted = False Then
                If pi_blnMsg = True Then MsgBox("Cannot Print. Please Post this File!!", _
                                                MsgBoxStyle.Exclamation, "QuadeTo")
            End If

            DS_DS = Nothing
        Catch ex As Exception
            DS_DS = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

        Return l_Posted
    End Function
#End Region

#Region "User Validation"
    Public Function pc_IsUserValid(ByVal pi_strUserID As String, ByVal pi_strFormName As String, _
                ByVal pi_enumProses As ProcessEnum, Optional ByVal pi_blnMsg As Boolean = True) As Boolean
        Dim cls_clsSystem As New clsSystem
        Dim STR_Query As String = ""
        Dim l_IsValid As Boolean = False
        Dim DS_DS As DataSet

        Try
            ' Picks the column of the user-access row that holds the flag for the requested
            ' operation. A value not listed here leaves the column name empty, so the row lookup
            ' throws, the catch reports it and False is returned.
            Select Case pi_enumProses
                Case ProcessEnum.Enum_Read
                    STR_Query = "AccessView"
                Case ProcessEnum.Enum_Insert
                    STR_Query = "AccessInsert"
                Case ProcessEnum.Enum_Update
                    STR_Query = "AccessUpdate"
                Case ProcessEnum.Enum_Delete
                    STR_Query = "AccessDelete"
                Case ProcessEnum.Enum_Print
                    STR_Query = "AccessPrint"
                Case ProcessEnum.Enum_Approve
                    STR_Query = "AccessApprove"
                Case ProcessEnum.Enum_Special
                    STR_Query = "AccessSpecial"
            End Select

            DS_DS = cls_clsSystem.GET_USERACCESS(pi_strUserID, pi_strFormName)
            If DS_DS.Tables(0).Rows.Count > 0 Then
                ' Access is granted only when the flag equals 1. No access row for the user and
                ' form means no access.
                If DS_DS.Tables(0).Rows(0)(STR_Query) = 1 Then
                    l_IsValid = True
                End If
            End If
            If l_IsValid = False Then
                If pi_blnMsg = True Then MsgBox("User is not allow to operate this function", MsgBoxStyle.Exclamation, "QuadeTo")
            End If
            cls_clsSystem = Nothing
            DS_DS = Nothing
        Catch ex As Exception
            cls_clsSystem = Nothing
            DS_DS = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

        Return l_IsValid
    End Function
#End Region

#Region "Date Time Procedure"
    ''' <summary>
    ''' Returns server time while querying the server at most once per ten minutes. In between it
    ''' applies the stored offset to the local clock. For example, local 10:00:05 against server
    ''' 10:00:00 stores 5 seconds, so a later local 10:03:05 returns 10:03:00.
    ''' </summary>
    Public Function pc_GetServerDateTime() As System.DateTime
        Dim STR_Query As String = "SELECT GETDATE() AS DATE"

        Dim l_return As DateTime = Now - ts_ServerDelta

        ' Any failure is swallowed: the estimate from the last known offset is returned, zero
        ' offset before the first success. Because dt_LastChkServerDT is not updated, the next
        ' call tries the server again.
        Try
            Dim delta As TimeSpan = Now - dt_LastChkServerDT
            Dim acceptableDelta As New TimeSpan(0, 10, 0)
            If delta > acceptableDelta Then
                Dim DS_DS As DataSet = da_GetDS(STR_Query)
                If DS_DS.Tables(0).Rows.Count > 0 Then l_return = DS_DS.Tables(0)(0)("DATE")
                Dim l_InsertDate As DateTime = DS_DS.Tables(0)(0)("DATE")
                ts_ServerDelta = Now - l_InsertDate
                dt_LastChkServerDT = Now
                DS_DS = Nothing

            End If
        Catch ex As Exception

        End Try

        Return l_return
    End Function
#End Region

#Region "Null Function"
    ''' <summary>
    ''' Only DBNull is replaced by pi_strResult, which defaults to the empty string. Nothing and all
    ''' other values pass through unchanged.
    ''' </summary>
    Public Function pc_FixNull(ByVal pi_objValueNull As Object, Optional ByVal pi_strResult As Object = "") _
                    As Object

        If IsDBNull(pi_objValueNull) Then
            Return pi_strResult
        Else
            Return pi_objValueNull
        End If
    End Function
#End Region

#Region "String to TEXT (adding space or cut the value)"
    ''' <summary>
    ''' Trims the value, then cuts it to pi_lngLen characters or pads it with spaces to exactly that
    ''' width. For example, "ab" with length 5 and pi_blnRight True gives "   ab". Padding goes on
    ''' the right by default, so the text stays left-aligned.
    ''' </summary>
    Public Function pc_SetTEXT(ByVal pi_strValue As String, ByVal pi_lngLen As Long, _
                               Optional ByVal pi_blnRight As Boolean = False) As String
        Dim l_strValue As String = ""
        Dim INT_Len As Long = Len(Trim(pi_strValue))
        Dim l_strSpace As String = ""

        If INT_Len > pi_lngLen Then
            l_strValue = Left(Trim(pi_strValue), pi_lngLen)
        Else
            Dim INT_Loop As Integer
            For INT_Loop = 1 To pi_lngLen - INT_Len
                l_strSpace = l_strSpace & " "
            Next
            If pi_blnRight = False Then
                l_strValue = Trim(pi_strValue) & l_strSpace
            Else
                l_strValue = l_strSpace & Trim(pi_strValue)
            End If
        End If

        Return l_strValue
    End Function

#End Region

#Region "Excel"
    ''' <summary>
    ''' Converts a 1-based column number to spreadsheet letters. Each recursive step peels off one
    ''' base-26 digit, using (x-1) because the letters have no zero. For example, 28 gives "A" from
    ''' (27)\26 = 1, and then Chr(27 Mod 26 + 65) = "B", so "AB". 26 stays "Z".
    ''' </summary>
    Public Function pc_GetExcelX(ByVal pi_intX As Integer) As String
        Dim lngTotalX As Integer
        Dim GetString As String
        If pi_intX > 26 Then
            lngTotalX = (pi_intX - 1) \ 26
            GetString = pc_GetExcelX(lngTotalX) & Chr((pi_intX - 1) Mod 26 + 65)
        Else
            GetString = Chr(pi_intX + 65 - 1)
        End If
        pc_GetExcelX = GetString
    End Function
#End Region

#Region "Control Date and Shift"

    ''' <summary>
    ''' Returns, through the ByRef parameters, the date and ID of the first open shift, creating one
    ''' for today's server date if none is open. If no shift is found even then, the parameters keep
    ''' their incoming values.
    ''' </summary>
    Public Sub pc_GetPOSDateShift(ByRef pi_strPOSDate As Object, ByRef pi_strShiftID As String)
        Dim cls_transaction As New clsTransaction
        Dim STR_Query As String = ""
        Dim ds_Shift As DataSet

        Try
            ds_Shift = cls_transaction.GET_FIRST_OPEN_SHIFT
            If ds_Shift.Tables(0).Rows.Count = 0 Then

                ' The shift is re-read after the insert so the outputs come from the stored row,
                ' not from values built here.
                cls_transaction.INSERT_TRANS_SHIFT(pc_GetServerDateTime.Date)

            End If

            ds_Shift = cls_transaction.GET_FIRST_OPEN_SHIFT
            Dim dt_Shift As DataTable = ds_Shift.Tables(0)
            If dt_Shift.Rows.Count > 0 Then
                pi_strPOSDate = dt_Shift.Rows(0)("ShiftDate")
                pi_strShiftID = dt_Shift.Rows(0)("ShiftID")
            End If
            dt_Shift = Nothing

            ' Stamps the current server time as time-in on the lowest-numbered unclosed shift for
            ' this branch and date. It does so only while its time-in still equals the scheduled
            ' start from M_Shift. After the first stamp that condition no longer holds, so later
            ' calls leave the time-in as it is.
            STR_Query = "UPDATE T_Shift" & _
                        " SET ShiftTimeIn = " & pc_StrToSQL(pc_GetServerDateTime) & _
                        " FROM T_Shift s " & _
                        " JOIN ( " & _
                            " SELECT BranchID, ShiftDate, MIN(ShiftID) ShiftID" & _
                            " FROM T_Shift" & _
                            " WHERE BranchID = " & pc_StrToSQL(G_strBranchID) & _
                            " AND ShiftDate = " & pc_StrToSQL(pi_strPOSDate) & _
                            "  AND ClosingBy IS NULL" & _
                            " GROUP BY BranchID, ShiftDate" & _
                        ") a ON s.BranchID = a.BranchID AND s.ShiftDate = a.ShiftDate AND s.ShiftID = a.ShiftID" & _
                        " JOIN M_Shift f ON f.ShiftID = s.ShiftID" & _
                        " WHERE f.TimeFrom = s.ShiftTimeIn - s.ShiftDate"

            da_ExecSQL(STR_Query)

            cls_transaction = Nothing
            ds_Shift = Nothing
        Catch ex As Exception
            cls_transaction = Nothing
            ds_Shift = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Get MembershipGroup"
    ''' <summary>
    ''' Returns, through the ByRef parameters, the ID and name of the requested member group. The
    ''' first row of the unfiltered query serves as the default when no ID is given or the ID is not
    ''' found. Both outputs are cleared first, so a failure before they are assigned leaves them
    ''' empty.
    ''' </summary>
    Public Sub pc_GetMemberGroup(ByRef pi_strResultMemberGrpID As String, _
        ByRef pi_strResultMemberGrpName As String, Optional ByVal pi_strMemberGroupID As String = "")
        Dim cls_member As New clsMaster
        Dim l_DefMemberGrpID As String = ""
        Dim l_DefMemberGrpName As String = ""
        Dim ds_MemberGrp As DataSet

        Try
            pi_strResultMemberGrpID = ""
            pi_strResultMemberGrpName = ""

            ds_MemberGrp = cls_member.GET_MEMBERGROUP("", "", "", "", 1, "")
            Dim dt_MemberGrp As DataTable = ds_MemberGrp.Tables(0)

            If dt_MemberGrp.Rows.Count > 0 Then
                l_DefMemberGrpID = dt_MemberGrp.Rows(0).Item("GroupMemberID")
                l_DefMemberGrpName = dt_MemberGrp.Rows(0).Item("GroupMemberName")
            End If
            dt_MemberGrp = Nothing

            If pi_strMemberGroupID <> "" Then
                ds_MemberGrp = cls_member.GET_MEMBERGROUP(Trim(pi_strMemberGroupID), "", "", "", 0, "")
                Dim dt_TmpGrp As DataTable = ds_MemberGrp.Tables(0)

                If dt_TmpGrp.Rows.Count > 0 Then
                    pi_strResultMemberGrpID = dt_TmpGrp.Rows(0).Item("GroupMemberID")
                    pi_strResultMemberGrpName = dt_TmpGrp.Rows(0).Item("GroupMemberName")
                Else
                    pi_strResultMemberGrpID = l_DefMemberGrpID
                    pi_strResultMemberGrpName = l_DefMemberGrpName
                End If
                dt_TmpGrp = Nothing
            Else
                pi_strResultMemberGrpID = l_DefMemberGrpID
                pi_strResultMemberGrpName = l_DefMemberGrpName
            End If

            cls_member = Nothing
            ds_MemberGrp = Nothing
        Catch ex As Exception
            cls_member = Nothing
            ds_MemberGrp = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

#End Region

#Region "Generate code"
    Public Function pc_Reverse(ByVal input As String) As String
        Dim chars As Char() = input.ToCharArray()

        Array.Reverse(chars)

        Return New String(chars)
    End Function

    ''' <summary>
    ''' Reads a base-36 number, case-insensitive, with 0-9 and then a-z as the digits. Reversing the
    ''' text puts the least significant digit first, so each position is also its power of 36. For
    ''' example, "1z" becomes "z1", giving 35×1 + 1×36 = 71.
    ''' </summary>
    Public Function pc_Base36Decode(ByVal inputString As String) As Long

        Dim lookupTable As String = "0123456789abcdefghijklmnopqrstuvwxyz"
        inputString = pc_Reverse(inputString.ToLower())

        Dim result As Long = 0
        Dim pos As Integer = 0

        For Each c As Char In inputString
            result += lookupTable.IndexOf(c) * CLng(Math.Pow(36, pos))
            pos += 1
        Next

        Return result
    End Function
#End Region

#Region "Error Log System"
    ''' <summary>
    ''' Appends one line to ErrorLog.txt under G_strMyPath, joined directly, so the path must end
    ''' with a separator. The line holds the estimated server time, the function name and the
    ''' message. Any failure while writing is ignored, so logging never raises an error of its own.
    ''' </summary>
    Public Sub ErrLog(ByVal pi_strErr As String, Optional ByVal pi_strFunction As String = "")
        Dim ErrFile As StreamWriter

        Try
            If Not File.Exists(G_strMyPath + FILE_ERR) Then
                ErrFile = New StreamWriter(File.Open(G_strMyPath + FILE_ERR, FileMode.OpenOrCreate))
            Else
                ErrFile = New StreamWriter(File.Open(G_strMyPath + FILE_ERR, FileMode.Append))
            End If

            ' The timestamp comes from pc_GetServerDateTime, so logging may query the database
            ' when the cached offset is older than ten minutes.
            ErrFile.WriteLine(pc_GetServerDateTime() & " - " & Trim(pi_strFunction) & " - " & Trim(pi_strErr))
            ErrFile.Close()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Convert To TD"
    ''' <summary>
    ''' Copies a DataTable into an in-memory, client-side ADODB recordset. Fields must be appended
    ''' before Open with no source creates the empty recordset. Each DataRow then becomes one new
    ''' record, with values copied by column position.
    ''' </summary>
    Public Function ConvertToRecordset(ByVal inTable As DataTable) As ADODB.Recordset
        Dim result As New ADODB.Recordset
        result.CursorLocation = ADODB.CursorLocationEnum.adUseClient

        Dim resultFields As ADODB.Fields = result.Fields
        Dim inColumns As DataColumnCollection = inTable.Columns

        For Each inColumn As DataColumn In inColumns
            ' Column types map through TranslateType, and nullable columns are marked so DBNull
            ' values can be stored.
            resultFields.Append(inColumn.ColumnName, TranslateType(inColumn.DataType), inColumn.MaxLength, IIf(inColumn.AllowDBNull, ADODB.FieldAttributeEnum.adFldIsNullable, ADODB.FieldAttributeEnum.adFldUnspecified))
        Next

        result.Open(, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic, 0)

        For Each row As DataRow In inTable.Rows
            result.AddNew()

            For i As Integer = 0 To inColumns.Count - 1
                resultFields(i).Value = row(i)
            Next
        Next

        Return result
    End Function

    ''' <summary>
    ''' Maps a .NET column type to the nearest ADODB field type by its full type name. Decimal maps
    ''' to currency, and any type not listed, including String, becomes variable-length text.
    ''' </summary>
    Public Function TranslateType(ByVal columnType As Type) As ADODB.DataTypeEnum
        Select Case columnType.UnderlyingSystemType.ToString()
            Case "System.Boolean"
                Return ADODB.DataTypeEnum.adBoolean
            Case "System.Byte"
                Return ADODB.DataTypeEnum.adUnsignedTinyInt
            Case "System.Char"
                Return ADODB.DataTypeEnum.adChar
            Case "System.DateTime"
                Return ADODB.DataTypeEnum.adDate
            Case "System.Decimal"
                Return ADODB.DataTypeEnum.adCurrency
            Case "System.Double"
                Return ADODB.DataTypeEnum.adDouble
            Case "System.Int16"
                Return ADODB.DataTypeEnum.adSmallInt
            Case "System.Int32"
                Return ADODB.DataTypeEnum.adInteger
            Case "System.Int64"
                Return ADODB.DataTypeEnum.adBigInt
            Case "System.SByte"
                Return ADODB.DataTypeEnum.adTinyInt
            Case "System.Single"
                Return ADODB.DataTypeEnum.adSingle
            Case "System.UInt16"
                Return ADODB.DataTypeEnum.adUnsignedSmallInt
            Case "System.UInt32"
                Return ADODB.DataTypeEnum.adUnsignedInt
            Case "System.UInt64"
                Return ADODB.DataTypeEnum.adUnsignedBigInt
            Case "System.String"
                Return ADODB.DataTypeEnum.adVarChar
            Case Else
                Return ADODB.DataTypeEnum.adVarChar
        End Select
    End Function
#End Region

End Module
