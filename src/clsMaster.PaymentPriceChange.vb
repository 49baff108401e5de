Partial Public Class clsMaster
    ''' <summary>
    ''' Builds a WHERE clause from whichever of the four filters are non-blank after trimming and
    ''' joins them with AND, so every supplied filter must match. For example, pi_strID "Z1" with
    ''' pi_strCariName "North" gives ZoneID = pc_StrToSQL("Z1") AND ZoneName LIKE
    ''' pc_StrToSQL("%North%"). With no filters every M_Zone row comes back, sorted by ZoneName.
    ''' </summary>
    Public Function GET_ZONE(Optional pi_strID As String = "", Optional pi_strCariID As String = "", Optional pi_strCariName As String = "", Optional pi_strCariIDAndName As String = "") As DataSet
        Dim Sqlstr As String = ""
        Dim Wherestr As String = ""
        Try
            ' The IIf prefix adds " AND " only once Wherestr already holds a condition, so the
            ' first condition never starts with a dangling AND.
            If Trim(pi_strID) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "ZoneID" & "=" & pc_StrToSQL(pi_strID)
            End If
            If Trim(pi_strCariID) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "ZoneID" & " LIKE " & pc_StrToSQL("%" & pi_strCariID & "%")
            End If
            If Trim(pi_strCariName) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "ZoneName" & " LIKE " & pc_StrToSQL("%" & pi_strCariName & "%")
            End If
            ' The combined search wraps its two LIKE tests in parentheses so the OR stays inside
            ' this one condition and does not loosen the other AND-ed filters.
            If Trim(pi_strCariIDAndName) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "(" & "ZoneID" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & " OR " & "ZoneName" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & ")"
            End If
            Sqlstr = "SELECT * FROM M_Zone" _
                    & IIf(Wherestr = "", "", " WHERE " & Wherestr) _
                    & " ORDER BY " & "ZoneName"

            GET_ZONE = da_GetDS(Sqlstr)
        Catch ex As Exception
            ' On any exception the message is shown in a critical message box and Nothing is
            ' returned, so callers must test for Nothing before reading tables.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ZONE = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Uses the same filter scheme as GET_ZONE, applied to M_Payment on PaymentID and PaymentName.
    ''' No ORDER BY is added, so row order is whatever the database returns.
    ''' </summary>
    Public Function GET_PAYMENT(Optional pi_strID As String = "", Optional pi_strCariID As String = "", Optional pi_strCariName As String = "", Optional pi_strCariIDAndName As String = "") As DataSet
        Dim Sqlstr As String = ""
        Dim Wherestr As String = ""
        Try
            If Trim(pi_strID) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "PaymentID" & "=" & pc_StrToSQL(pi_strID)
            End If
            If Trim(pi_strCariID) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "PaymentID" & " LIKE " & pc_StrToSQL("%" & pi_strCariID & "%")
            End If
            If Trim(pi_strCariName) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "PaymentName" & " LIKE " & pc_StrToSQL("%" & pi_strCariName & "%")
            End If
            If Trim(pi_strCariIDAndName) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "(" & "PaymentID" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & " OR " & "PaymentName" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & ")"
            End If
            Sqlstr = "SELECT * FROM M_Payment" _
                    & IIf(Wherestr = "", "", " WHERE " & Wherestr)

            GET_PAYMENT = da_GetDS(Sqlstr)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PAYMENT = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists price change headers, highest PriceChangeNo first. pi_strNo matches any part of
    ''' PriceChangeNo rather than the whole value.
    ''' </summary>
    Public Function GET_PRICECHANGE_1(Optional pi_strNo As String = "", Optional pi_bln As Boolean = False) As DataSet
        Dim Sqlstr As String = ""
        Dim Wherestr As String = ""
        Try
            If Trim(pi_strNo) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "PriceChangeNo" & " LIKE " & pc_StrToSQL("%" & pi_strNo & "%")
            End If
            ' Month and year are both compared with the server's GETDATE(), which limits rows to
            ' the current calendar month; comparing the month alone would also return the same
            ' month of earlier years.
            If pi_bln = True Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "MONTH(" & "PriceChangeDate" & ")" & "=" & " MONTH(" & "GETDATE()" & ")"
                ' This line always prefixes AND because the month condition just above guarantees
                ' that Wherestr is not empty.
                Wherestr = Wherestr & " AND " & "YEAR(" & "PriceChangeDate" & ")" & "=" & " YEAR(" & "GETDATE()" & ")"
            End If
            Sqlstr = " SELECT * FROM T_PriceChange" _
                & IIf(Wherestr = "", "", " WHERE " & Wherestr) _
                & " ORDER BY " & "PriceChangeNo" & " DESC "
            GET_PRICECHANGE_1 = da_GetDS(Sqlstr)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PRICECHANGE_1 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Joins each price change header to its detail lines and item names. The GROUP BY has no
    ''' aggregates and leaves ZoneId out, so an item priced in several zones of one change collapses
    ''' to a single row. With pi_strNo only that change's items are returned; otherwise all changes
    ''' are returned, ordered by number.
    ''' </summary>
    Public Function GET_PRICECHANGE(Optional pi_strNo As String = "") As DataSet
        Dim Sqlstr As String = ""
        Dim Wherestr As String = ""
        Try
            If Trim(pi_strNo) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "a.PriceChangeNo" & "=" & pc_StrToSQL(pi_strNo)
            End If
            Sqlstr = " SELECT a.PriceChangeNo, a.PriceChangeDate, a.EffectiveDate, b.ItemId, c.ItemName " _
                   & "FROM T_PriceChange a " _
                   & "JOIN T_PriceChangeDetail b " _
                   & "ON a.PriceChangeNo = b.PriceChangeNo " _
                   & "JOIN I_Item c on b.ItemId = c.ItemId " _
                   & IIf(Wherestr = "", "", "WHERE " & Wherestr & " ") _
                   & "GROUP BY a.PriceChangeNo, a.PriceChangeDate, a.EffectiveDate, b.ItemId, c.ItemName " _
                   & "ORDER BY a.PriceChangeNo"

            GET_PRICECHANGE = da_GetDS(Sqlstr)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PRICECHANGE = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Returns one row per ItemId with its lowest and highest price among M_PriceList rows whose
    ''' StartDate/EndDate window is compared against the server's current time. The result can
    ''' optionally be narrowed to one item and/or branch, each matched exactly.
    ''' </summary>
    Public Function GET_MINMAXPRICELIST(Optional pi_strItemId As String = "",
                                        Optional pi_strBranchId As String = "") As DataSet
        Dim Sqlstr As String = ""
        Dim Wherestr As String = ""
        Try
            If Trim(pi_strItemId) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "ItemId" & "=" & pc_StrToSQL(pi_strItemId)
            End If
            If Trim(pi_strBranchId) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchId)
            End If
            ' Each IIf branch carries its own date window, GROUP BY and ORDER BY. When filters
            ' exist they come first after WHERE, and the date conditions are joined to them with
            ' AND.
            Sqlstr = "SELECT ItemId, min(price) as Minimum, max(price) as Maximum FROM M_PriceList" _
                & IIf(Wherestr = "", " WHERE getdate() >= StartDate AND getdate() <=EndDate GROUP BY ItemId ORDER BY ItemId ", " WHERE " & Wherestr & " AND getdate() > StartDate AND getdate() <=EndDate GROUP BY ItemId ORDER BY ItemId ")
            GET_MINMAXPRICELIST = da_GetDS(Sqlstr)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_MINMAXPRICELIST = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads M_PriceList rows filtered by exact PriceChangeNo, ItemId and ZoneId, each applied only
    ''' when non-blank. With no arguments the whole table is returned.
    ''' </summary>
    Public Function GET_PRICECHANGEDET(Optional pi_strNo As String = "", Optional pi_strItem As String = "", Optional pi_strZoneID As String = "") As DataSet
        Dim Sqlstr As String = ""
        Dim Wherestr As String = ""
        Try
            If Trim(pi_strNo) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "PriceChangeNo" & "=" & pc_StrToSQL(pi_strNo)
            End If
            If Trim(pi_strItem) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "ItemId" & "=" & pc_StrToSQL(pi_strItem)
            End If
            If Trim(pi_strZoneID) <> "" Then
                Wherestr = Wherestr & IIf(Wherestr = "", "", " AND ") & "ZoneId" & "=" & pc_StrToSQL(pi_strZoneID)
            End If
            Sqlstr = "SELECT * FROM M_PriceList" _
                   & IIf(Wherestr = "", "", " WHERE " & Wherestr)

            GET_PRICECHANGEDET = da_GetDS(Sqlstr)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PRICECHANGEDET = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds one INSERT per row of the first table and joins the statements with SQL_DELI, so the
    ''' whole batch reaches da_ExecSQL in a single call; da_ExecSQL's Boolean is returned. Each row
    ''' must have PaymentID, PaymentName, EntryUser and EntryDate columns, otherwise Item throws and
    ''' False is returned. With zero rows an empty string is passed to da_ExecSQL.
    ''' </summary>
    Public Function INSERT_PAYMENT(pi_dsData As DataSet) As Boolean
        Dim SQLStr As String = ""
        Try
            Dim DTData As DataTable = pi_dsData.Tables(0)
            If DTData.Rows.Count > 0 Then
                For i As Integer = 0 To DTData.Rows.Count - 1
                    SQLStr = SQLStr _
                        & IIf(SQLStr = "", "", SQL_DELI) _
                        & " INSERT INTO " & "M_Payment" _
                        & "(" _
                        & "PaymentID" _
                        & ", " & "PaymentName" _
                        & ", " & "EntryUser" _
                        & ", " & "EntryDate" _
                        & ")" _
                        & " VALUES (" _
                        & pc_StrToSQL(DTData.Rows(i).Item("PaymentID")) _
                        & ", " & pc_StrToSQL(DTData.Rows(i).Item("PaymentName")) _
                        & ", " & pc_StrToSQL(DTData.Rows(i).Item("EntryUser")) _
                        & ", " & pc_StrToSQL(DTData.Rows(i).Item("EntryDate")) _
                        & ")"
                Next
            End If
            ' Clearing the local variable drops only this reference; the caller's DataSet and
            ' table are left as they were.
            DTData = Nothing
            INSERT_PAYMENT = da_ExecSQL(SQLStr)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_PAYMENT = False
        End Try
    End Function

    ''' <summary>
    ''' Only the first row is used and any further rows are ignored. The row is matched by
    ''' PaymentID, which is not itself changed, and only the name and update audit columns are
    ''' written. An empty table sends an empty string to da_ExecSQL.
    ''' </summary>
    Public Function UPDATE_PAYMENT(pi_dsData As DataSet) As Boolean
        Dim SQLStr As String = ""
        Try
            Dim DTData As DataTable = pi_dsData.Tables(0)
            If DTData.Rows.Count > 0 Then
                SQLStr = "UPDATE M_Payment SET " _
                        & "PaymentName" & "=" & pc_StrToSQL(DTData.Rows(0).Item("PaymentName")) _
                        & ", " & "UpdateUser" & "=" & pc_StrToSQL(DTData.Rows(0).Item("UpdateUser")) _
                        & ", " & "UpdateDate" & "=" & pc_StrToSQL(DTData.Rows(0).Item("UpdateDate")) _
                        & " WHERE " & "PaymentID" & "=" & pc_StrToSQL(DTData.Rows(0).Item("PaymentID"))
            End If
            DTData = Nothing
            UPDATE_PAYMENT = da_ExecSQL(SQLStr)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_PAYMENT = False
        End Try
    End Function

    ''' <summary>
    ''' Removes the payment whose PaymentID equals pi_strID exactly; unlike the search filters, no
    ''' LIKE matching is used here.
    ''' </summary>
    Public Function DELETE_PAYMENT(pi_strID As String) As Boolean
        Dim SqlStr As String = ""
        Try
            SqlStr = "DELETE FROM M_Payment" _
                    & " WHERE " & "PaymentID" & "=" & pc_StrToSQL(pi_strID)
            DELETE_PAYMENT = da_ExecSQL(SqlStr)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_PAYMENT = False
        End Try
    End Function

End Class
