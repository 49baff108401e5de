' Reads and writes canvassing records by building SQL text from string fragments and passing it to
' da_GetDS for queries or da_ExecSQL for changes. The two lookups build an optional WHERE clause
' from whichever filters are not blank. The deletes first query for a posted header and stop if
' one exists. Deletes and inserts join several statements into one string with SQL_DELI, so a
' single da_ExecSQL call carries the whole header-and-detail change. Each method catches its own
' exceptions, shows the message in a critical MsgBox, and returns Nothing or False instead of
' rethrowing.
Partial Public Class clsTransaction

    Public Function GET_CANVASLOAD2(Optional ByVal pi_strCanvasNo As String = "", Optional ByVal pi_strItemID As String = "") As System.Data.DataSet

        Dim ls_strSQL As String = ""
        Dim ls_strWhere As String = ""

        Try

            ' Each non-blank filter is trimmed, passed through pc_StrToSQL and appended, with "
            ' AND " added only when an earlier condition already exists. The first parameter
            ' filters the CanvassingLoadNo column, so ' X1 ' with a blank item gives the single
            ' clause CanvassingLoadNo= followed by pc_StrToSQL("X1").
            If Trim(pi_strCanvasNo) <> "" Then ls_strWhere = ls_strWhere & IIf(ls_strWhere = "", "", " AND ") & "CanvassingLoadNo" & "=" & pc_StrToSQL(Trim(pi_strCanvasNo))
            If Trim(pi_strItemID) <> "" Then ls_strWhere = ls_strWhere & IIf(ls_strWhere = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(Trim(pi_strItemID))

            ' With both filters blank no WHERE is added, and every row of T_CanvassingLoadDetail
            ' is returned.
            ls_strSQL = "SELECT * FROM T_CanvassingLoadDetail" & IIf(ls_strWhere = "", "", " WHERE " & ls_strWhere)

            Return da_GetDS(ls_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    Public Function GET_CANVASLOADDET(Optional ByVal pi_strCanvasLoadNo As String = "", Optional ByVal pi_strCanvasNo As String = "", Optional ByVal pi_strItemID As String = "") As System.Data.DataSet

        Dim ls_strSQL As String = ""
        Dim ls_strWhere As String = ""

        Try

            ' Filters carry table aliases because the query joins four tables: the load number is
            ' matched on b, the canvassing number on a and the item on c.
            If Trim(pi_strCanvasLoadNo) <> "" Then ls_strWhere = ls_strWhere & IIf(ls_strWhere = "", "", " AND ") & "b." & "CanvassingLoadNo" & "=" & pc_StrToSQL(Trim(pi_strCanvasLoadNo))
            If Trim(pi_strCanvasNo) <> "" Then ls_strWhere = ls_strWhere & IIf(ls_strWhere = "", "", " AND ") & "a." & "CanvassingNo" & "=" & pc_StrToSQL(Trim(pi_strCanvasNo))
            If Trim(pi_strItemID) <> "" Then ls_strWhere = ls_strWhere & IIf(ls_strWhere = "", "", " AND ") & "c." & "ItemID" & "=" & pc_StrToSQL(Trim(pi_strItemID))

            ' Inner joins mean a canvassing appears only if it has a load record, detail rows and
            ' load-branch rows. Each result row pairs one detail row with one load-branch row of
            ' the same load, so two details and three branches give six rows. Only detail and
            ' branch columns are selected.
            ls_strSQL = "SELECT c.*, d.* FROM T_Canvassing a " & _
                        " JOIN T_CanvassingLoad b ON a.CanvassingLoadNo = b.CanvassingLoadNo" & _
                        " JOIN T_CanvassingDetail c ON a.CanvassingNo = c.CanvassingNo" & _
                        " JOIN T_CanvassingLoadBranch d ON b.CanvassingLoadNo = d.CanvassingLoadNo" & IIf(ls_strWhere = "", "", " WHERE " & ls_strWhere)

            Return da_GetDS(ls_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    Public Function DELETE_CANVAS(ByVal pi_strID As String) As Boolean

        Dim MyDs As DataSet
        Dim ls_strSQL As String = ""

        Try

            ' A header with StsPosted = 1 blocks the delete, and the method returns False before
            ' anything is removed. The same False also comes from the catch block and possibly
            ' from da_ExecSQL, so the return value alone does not tell the cases apart.
            ls_strSQL = "SELECT * FROM T_Canvassing WHERE CanvassingNo=" & pc_StrToSQL(pi_strID) & " AND StsPosted= 1"
            '--- validasi data
            MyDs = da_GetDS(ls_strSQL)
            If MyDs.Tables(0).Rows.Count > 0 Then
                MyDs = Nothing
                Return False
            End If
            MyDs = Nothing

            ls_strSQL = ""
            ' The IIf leaves out SQL_DELI before the first statement, so both DELETEs form one
            ' string. Detail rows are deleted before their header.
            ls_strSQL = ls_strSQL & IIf(ls_strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_CanvassingDetail" & " WHERE " & "CanvassingNo" & "=" & pc_StrToSQL(pi_strID)
            ls_strSQL = ls_strSQL & IIf(ls_strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_Canvassing" & " WHERE " & "CanvassingNo" & "=" & pc_StrToSQL(pi_strID)

            Return da_ExecSQL(ls_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_CANVAS = False
        End Try

    End Function

    Public Function DELETE_CANVASLOAD(ByVal pi_strID As String) As Boolean

        Dim MyDs As DataSet
        Dim ls_strSQL As String = ""

        Try
            ' Same posted-header check as DELETE_CANVAS, applied to T_CanvassingLoad.
            ls_strSQL = "SELECT * FROM T_CanvassingLoad WHERE CanvassingLoadNo=" & pc_StrToSQL(pi_strID) & " AND StsPosted= 1"
            '--- validasi data
            MyDs = da_GetDS(ls_strSQL)
            If MyDs.Tables(0).Rows.Count > 0 Then
                MyDs = Nothing
                Return False
            End If
            MyDs = Nothing

            ls_strSQL = ""
            ' Load detail rows are deleted first, then the load header, in the same single batch.
            ls_strSQL = ls_strSQL & IIf(ls_strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_CanvassingLoadDetail" & " WHERE " & "CanvassingLoadNo" & "=" & pc_StrToSQL(pi_strID)
            ls_strSQL = ls_strSQL & IIf(ls_strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_CanvassingLoad" & " WHERE " & "CanvassingLoadNo" & "=" & pc_StrToSQL(pi_strID)

            Return da_ExecSQL(ls_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_CANVASLOAD = False
        End Try

    End Function

    Public Function INSERT_CANVAS(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean

        Dim ls_strSQL As String = ""
        Dim i As Integer
        Dim oRowHeader As DataTable
        Dim oRowDetail As DataTable
        Dim c As Integer

        Try
            ' Only the first table of each DataSet is read. Its rows must carry every column named
            ' below, or Item throws and the catch reports the error.
            oRowHeader = pi_dsData.Tables(0)
            If oRowHeader.Rows.Count > 0 Then
                For i = 0 To oRowHeader.Rows.Count - 1
                    ' One INSERT per header row, with each value wrapped by pc_StrToSQL. The
                    ' column list and the value list must keep the same order whenever a column is
                    ' added.
                    ls_strSQL = ls_strSQL & IIf(ls_strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_Canvassing" & "(" & "CanvassingNo" & ", " & "CanvassingDate" & ", " & "BranchIDSend" & ", " & "BranchNameSend" & ", " & "DeliveryBy" & ", " & "VehicleNo" & ", " & "Amount" & ", " & "Remark" & ", " & "BranchIDReceive" & ", " & "BranchNameReceive" & ", " & "ReceiveBy" & ", " & "StsPosted" & ", " & "CanvassingSendDate" & ", " & "EntryUser" & ", " & "EntryDate" & ", " & "UpdateUser" & ", " & "UpdateDate" & ", " & "PostedUser" & ", " & "PostedDate" & ", " & "CanvassingLoadNo" & ", " & "SlocID" & ") VALUES (" & pc_StrToSQL(oRowHeader.Rows(i).Item("CanvassingNo")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("CanvassingDate")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("BranchIDSend")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("BranchNameSend")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("DeliveryBy")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("VehicleNo")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("Amount")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("Remark")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("BranchIDReceive")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("BranchNameReceive")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("ReceiveBy")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("StsPosted")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("CanvassingSendDate")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("EntryUser")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("EntryDate")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("UpdateUser")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("UpdateDate")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("PostedUser")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("PostedDate")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("CanvassingLoadNo")) & ", " & pc_StrToSQL(oRowHeader.Rows(i).Item("SlocID")) & ")"
                Next
            End If
            oRowHeader = Nothing

            oRowDetail = pi_dsDataDetail.Tables(0)
            If oRowDetail.Rows.Count > 0 Then
                For c = 0 To oRowDetail.Rows.Count - 1
                    ' Detail INSERTs are appended to the same string after all headers. Two
                    ' headers and three details give five statements separated by SQL_DELI, with
                    ' no leading separator.
                    ls_strSQL = ls_strSQL & IIf(ls_strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_CanvassingDetail" & "(" & "CanvassingNo" & ", " & "ItemID" & ", " & "ItemName" & ", " & "UOM" & ", " & "Qty" & ", " & "COGS" & ", " & "SubTotal" & ") VALUES (" & pc_StrToSQL(oRowDetail.Rows(c).Item("CanvassingNo")) & ", " & pc_StrToSQL(oRowDetail.Rows(c).Item("ItemID")) & ", " & pc_StrToSQL(oRowDetail.Rows(c).Item("ItemName")) & ", " & pc_StrToSQL(oRowDetail.Rows(c).Item("UOM")) & ", " & pc_StrToSQL(oRowDetail.Rows(c).Item("Qty")) & ", " & pc_StrToSQL(oRowDetail.Rows(c).Item("COGS")) & ", " & pc_StrToSQL(oRowDetail.Rows(c).Item("SubTotal")) & ")"
                Next
            End If
            oRowDetail = Nothing

            ' If both tables are empty, an empty string reaches da_ExecSQL. Otherwise the whole
            ' header-and-detail set goes out in one call, and its result is returned.
            Return da_ExecSQL(ls_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Assigning to the function name makes False the return value once the catch block
            ' ends.
            INSERT_CANVAS = False
        End Try

    End Function

End Class
