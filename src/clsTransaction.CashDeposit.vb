' Builds SQL SELECT statements from optional filter arguments and runs them through da_GetDS,
' returning the rows as a DataSet. Each function gathers its conditions in one string, joins them
' with AND, and adds a WHERE clause only when at least one condition was set. Calling a function
' with no arguments therefore returns every joined row. On any exception, a message box shows the
' error text and the function returns Nothing, so callers must check for Nothing before using the
' result.
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization
Imports Newtonsoft.Json
Imports System.ServiceModel

Partial Public Class clsTransaction

#Region "Setoran Tunai"
    Function [GET_SETORAN1](Optional pi_dtDate1 As Object = "", Optional pi_dtDate2 As Object = "", Optional pi_strSetoranNo As String = "", Optional pi_strBranchID As String = "", Optional pi_strCari As String = "", Optional pi_strStsPosted As String = "") As DataSet
        Dim Fs_strSQL As String = ""
        Dim Fs_strQuery As String = ""

        Try

            ' When both arguments are dates, equal values give an exact match and different values
            ' give an inclusive range. That range is empty if pi_dtDate1 is later than pi_dtDate2.
            ' If only one argument is a date, it alone is matched exactly, and if neither is, no
            ' date condition is added.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    Fs_strQuery = "a.SetoranTunaiDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    Fs_strQuery = "a.SetoranTunaiDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.SetoranTunaiDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    Fs_strQuery = "a.SetoranTunaiDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    Fs_strQuery = "a.SetoranTunaiDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' Each later filter adds AND only when an earlier condition exists. For example, a
            ' branch and a posted status alone give "a.BranchId=... AND a.StsPosted=...".
            If Trim(pi_strSetoranNo) <> "" Then
                Fs_strQuery = Fs_strQuery & IIf(Fs_strQuery = "", "", " AND ") & "a." & "SetoranTunaiNo" & "=" & pc_StrToSQL(pi_strSetoranNo)
            End If

            If Trim(pi_strBranchID) <> "" Then
                Fs_strQuery = Fs_strQuery & IIf(Fs_strQuery = "", "", " AND ") & "a." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            If Trim(pi_strCari) <> "" Then
                ' The search text is wrapped in % on both sides and matched against
                ' SetoranTunaiNo, BranchId or BranchName. The parentheses keep these OR terms from
                ' breaking the surrounding AND chain.
                Fs_strQuery = Fs_strQuery & IIf(Fs_strQuery = "", "", " AND ") & "(a." & "SetoranTunaiNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR a." & "BranchId" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR b." & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If

            If Trim(pi_strStsPosted) <> "" Then
                Fs_strQuery = Fs_strQuery & IIf(Fs_strQuery = "", "", " AND ") & "a." & "StsPosted" & "=" & pc_StrToSQL(pi_strStsPosted)
            End If

            '------ EXECUTE -------
            Fs_strSQL = "SELECT a.*, b.BranchName FROM T_SetoranTunai a JOIN M_Branch b ON a.BranchId = b.BranchId" & IIf(Fs_strQuery = "", "", " WHERE " & Fs_strQuery)
            GET_SETORAN1 = da_GetDS(Fs_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the detail rows for one SetoranTunaiNo. With a blank number, the WHERE clause is
    ''' dropped and all detail rows are returned.
    ''' </summary>
    Function [GET_SETORAN2](Optional pi_strSetoranNo As String = "") As DataSet
        Dim Fs_strSQL As String = ""
        Dim Fs_strQuery As String = ""

        Try

            If Trim(pi_strSetoranNo) <> "" Then
                Fs_strQuery = Fs_strQuery & IIf(Fs_strQuery = "", "", " AND ") & "a." & "SetoranTunaiNo" & "=" & pc_StrToSQL(pi_strSetoranNo)
            End If

            '------ EXECUTE -------
            Fs_strSQL = "SELECT a.*, b.BranchName FROM T_SetoranTunaiDetail a JOIN M_Branch b ON a.BranchID = b.BranchId" & IIf(Fs_strQuery = "", "", " WHERE " & Fs_strQuery)
            GET_SETORAN2 = da_GetDS(Fs_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function
#End Region

#Region "BPP"
    Public Function [GET_BPP1](Optional pi_strBPPNo As String = "", Optional pi_strBPPProduct As String = "") As DataSet
        Dim Fs_strSQL As String = ""
        Dim Fs_strQuery As String = ""

        Try
            If Trim(pi_strBPPNo) <> "" Then
                Fs_strQuery = Fs_strQuery & IIf(Fs_strQuery = "", "", " AND ") & " a." & "BPPNo" & "=" & pc_StrToSQL(pi_strBPPNo)
            End If

            If Trim(pi_strBPPProduct) <> "" Then
                Fs_strQuery = Fs_strQuery & IIf(Fs_strQuery = "", "", " AND ") & " b." & "BPPProduct" & "=" & pc_StrToSQL(pi_strBPPProduct)
            End If


            ' The join to S_BPPDetail lets the product filter test detail rows. DISTINCT collapses
            ' the repeated header rows that a header with several matching details would otherwise
            ' produce.
            Fs_strSQL = "SELECT DISTINCT a.* FROM S_BPP a JOIN S_BPPDetail b ON a.BPPNo= b.BPPNo" & IIf(Fs_strQuery = "", "", " WHERE " & Fs_strQuery)
            GET_BPP1 = da_GetDS(Fs_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing

        End Try
    End Function

#End Region

End Class
