' Builds SQL text for stock and picking-list updates and for two lookups, then either returns it
' or runs it through da_ExecSQL or da_GetDS. INSERT_STOCKMOVEMENT2 only builds a batch and returns
' it, so the caller must run it. INSERT_PICKINGLIST compares incoming rows with the list read from
' clsMaster.GET_LISTSOH and runs its batch itself. GET_SUPPLIER2 and GET_PRETNO build SELECT text
' from their arguments and return da_GetDS's DataSet. On an exception, INSERT_PICKINGLIST,
' GET_SUPPLIER2 and GET_PRETNO show a critical message box and return False or Nothing.
Imports System.Management
Imports Microsoft.Office.Interop
Imports System.Runtime.Serialization.Formatters.Binary
Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelRange = Microsoft.Office.Interop.Excel.Range


Partial Public Class clsTransaction
    ''' <summary>
    ''' Builds a batch from two DataSets and returns it without running it. For each row of
    ''' pi_dsData it adds a header insert, and for each row of pi_dsData2 it adds a movement insert
    ''' followed by a COGS update. The IIf adds SQL_DELI only when ls_sql already holds text, so the
    ''' delimiter falls between statements and never before the first. For example, two header rows
    ''' and one movement row give four statements joined by three delimiters.
    ''' </summary>
    Public Function INSERT_STOCKMOVEMENT2(ByVal pi_dsData As DataSet, ByVal pi_dsData2 As DataSet) As String
        Dim ls_sql As String = ""
        Dim li_Row As Integer = 0

        Dim dt_Data As DataTable = pi_dsData.Tables(0)
        With dt_Data
            If .Rows.Count > 0 Then
                For li_Row = 0 To .Rows.Count - 1
                    ' INSERT ... SELECT with a WHERE on COUNT(*) inserts the header only when no
                    ' R_Transaction row has this TransactionNo when the statement runs. Running
                    ' the same batch again therefore leaves existing headers untouched.
                    ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & _
                            " INSERT INTO R_Transaction(" & _
                            "TransactionNo, " & _
                            "TransactionDate, " & _
                            "TransactionDateTime, " & _
                            "DocumentDate, " & _
                            "TransactionType, " & _
                            "BranchID, " & _
                            "BranchName, " & _
                            "Remark, " & _
                            "ApproveUser, " & _
                            "ApproveDate" & _
                            ") SELECT " & pc_StrToSQL(.Rows(li_Row).Item("TransactionNo")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("TransactionDate")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("TransactionDateTime")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("DocumentDate")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("TransactionType")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("BranchID")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("BranchName")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("Remark")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("ApproveUser")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("ApproveDate")) & _
                            " WHERE (SELECT COUNT(*) FROM R_Transaction WHERE TransactionNo = " & pc_StrToSQL(.Rows(li_Row).Item("TransactionNo")) & ") = 0"
                Next
            End If
        End With

        ' dt_Data and ls_sql are reused, so movement statements follow the header statements. If
        ' the first table had no rows, ls_sql is still empty here, and the IIf adds no delimiter
        ' before the first movement statement.
        dt_Data = pi_dsData2.Tables(0)
        With dt_Data
            If .Rows.Count > 0 Then
                For li_Row = 0 To .Rows.Count - 1
                    ' Movement rows have no existence check like the header insert, so each row in
                    ' pi_dsData2 adds one R_StockMovement row every time the batch runs.
                    ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & _
                            " INSERT INTO R_StockMovement(" & _
                            "TransactionNo, " & _
                            "TransactionDate, " & _
                            "TransactionDateTime, " & _
                            "DocumentDate, " & _
                            "TransactionType, " & _
                            "BranchID, " & _
                            "BranchName, " & _
                            "ItemID, " & _
                            "ItemName, " & _
                            "QtyBefore, " & _
                            "Qty, " & _
                            "QtyAfter, " & _
                            "COGSBefore, " & _
                            "COGS, " & _
                            "COGSAfter, " & _
                            "SalesPrice, " & _
                            "Remark, " & _
                            "Posted, " & _
                            "PostedUser, " & _
                            "PostedDateTime, " & _
                            "QtyLock, " & _
                            "QtyAvailable, " & _
                            "BOM, " & _
                            "QtyDoc, " & _
                            "UOMDoc, " & _
                            "COGSDoc" & _
                            ") VALUES (" & pc_StrToSQL(.Rows(li_Row).Item("TransactionNo")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("TransactionDate")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("TransactionDateTime")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("DocumentDate")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("TransactionType")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("BranchID")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("BranchName")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("ItemID")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("ItemName")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("QtyBefore")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("Qty")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("QtyAfter")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("COGSBefore")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("COGS")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("COGSAfter")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("SalesPrice")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("Remark")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("Posted")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("PostedUser")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("PostedDateTime")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("QtyLock")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("QtyAvailable")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("BOM")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("QtyDoc")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("UOMDoc")) & ", " & _
                            pc_StrToSQL(.Rows(li_Row).Item("COGSDoc")) & _
                            ")"

                    ' Sets the branch's item COGS to this row's COGSAfter, right after its
                    ' movement insert. Updates run in row order, so if two rows share a BranchID
                    ' and ItemID, the later row's COGSAfter is the value left in I_ItemDetail.
                    ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & _
                            " UPDATE I_ItemDetail SET " & _
                            "COGS=" & pc_StrToSQL(.Rows(li_Row).Item("COGSAfter")) & _
                            " WHERE BranchID=" & pc_StrToSQL(.Rows(li_Row).Item("BranchID")) & _
                            " AND ItemId=" & pc_StrToSQL(.Rows(li_Row).Item("ItemID"))
                Next


            End If
        End With
        ' Returns an empty string when both input tables have no rows.
        Return ls_sql
    End Function

    ''' <summary>
    ''' Writes picking rows into T_ListSOH and returns da_ExecSQL's result, or False on an
    ''' exception. Rows already in the stock list get an UPDATE of QtyAvailable, and new rows get a
    ''' full INSERT. Statements are joined with an empty string, but each starts with a space, so
    ''' the batch is the statements separated by single spaces.
    ''' </summary>
    Public Function INSERT_PICKINGLIST(ByVal pi_dsData As DataSet) As Boolean
        Dim ls_sql As String = ""

        ' The clsMaster instance is used only to read the current stock-on-hand list.
        Dim ldc As New clsMaster
        Dim ds As DataSet

        Dim dt_Data As DataTable

        Try
            dt_Data = pi_dsData.Tables(0)
            With dt_Data
                If .Rows.Count > 0 Then
                    ' The stock-on-hand list is read once, before the loop. Each inserted picking
                    ' row is added to it, so a later row with the same branch and item updates.
                    ds = ldc.GET_LISTSOH("")

                    For li_Row As Integer = 0 To .Rows.Count - 1
                        ' When the stock-on-hand list is empty, the picking row is inserted.
                        If ds.Tables(0).Rows.Count > 0 Then
                            ' lb_Found stays True once any list row matches. If several list rows
                            ' match the same branch and item, one UPDATE is added for each match.
                            Dim lb_Found As Boolean = False
                            For li_Row2 As Integer = 0 To ds.Tables(0).Rows.Count - 1
                                ' ItemIds are compared after trimming, so padded and unpadded ids
                                ' match. The UPDATE below is keyed on ItemId and BranchId.
                                If Trim(ds.Tables(0).Rows(li_Row2).Item("ItemId")) = Trim(.Rows(li_Row).Item("ItemId")) AndAlso Trim(ds.Tables(0).Rows(li_Row2).Item("BranchId")) = Trim(.Rows(li_Row).Item("BranchId")) Then
                                    ' Only QtyAvailable is changed for an existing row; the other
                                    ' T_ListSOH columns keep their stored values. CDbl plus
                                    ' InvariantCulture writes the number with a dot separator in
                                    ' any locale, so 12.5 becomes "12.5" and never "12,5". A
                                    ' DBNull QtyAvailable makes CDbl throw, which is caught below,
                                    ' and no statement runs.
                                    ls_sql = ls_sql & "" & _
                                             " UPDATE T_ListSOH SET " & _
                                             "QtyAvailable = " & CDbl(.Rows(li_Row).Item("QtyAvailable")).ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                                             " WHERE " & _
                                             "ItemId = " & pc_StrToSQL(.Rows(li_Row).Item("ItemId")) & _
                                             " AND BranchId = " & pc_StrToSQL(.Rows(li_Row).Item("BranchId"))
                                    lb_Found = True
                                End If
                            Next
                            ' No list row has this branch and item, so the full row is inserted.
                            If Not lb_Found Then
                                ls_sql = ls_sql & "" & _
                                         " INSERT INTO T_ListSOH " & _
                                         "(" & _
                                         "BranchId, " & _
                                         "BranchName, " & _
                                         "ItemId, " & _
                                         "ItemName, " & _
                                         "CategoryName, " & _
                                         "ItemType, " & _
                                         "BaseUOM, " & _
                                         "QtyAfter, " & _
                                         "QtyAvailable, " & _
                                         "QtyLock, " & _
                                         "COGSAfter, " & _
                                         "StockDate, " & _
                                         "StockDateTime" & _
                                         ") VALUES (" & pc_StrToSQL(.Rows(li_Row).Item("BranchId")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("BranchName")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("ItemId")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("ItemName")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("CategoryName")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("ItemType")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("BaseUOM")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("QtyAfter")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("QtyAvailable")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("QtyLock")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("COGSAfter")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("StockDate")) & ", " & _
                                         pc_StrToSQL(.Rows(li_Row).Item("StockDateTime")) & _
                                         ")"
                                ' ImportRow copies the row into the in-memory list by column name.
                                ' Columns the list lacks are dropped, which does not matter
                                ' because only ItemId and BranchId are read back.
                                ds.Tables(0).ImportRow(.Rows(li_Row))
                            End If
                        Else
                            ls_sql = ls_sql & "" & _
                                     " INSERT INTO T_ListSOH " & _
                                     "(" & _
                                     "BranchId, " & _
                                     "BranchName, " & _
                                     "ItemId, " & _
                                     "ItemName, " & _
                                     "CategoryName, " & _
                                     "ItemType, " & _
                                     "BaseUOM, " & _
                                     "QtyAfter, " & _
                                     "QtyAvailable, " & _
                                     "QtyLock, " & _
                                     "COGSAfter, " & _
                                     "StockDate, " & _
                                     "StockDateTime" & _
                                     ") VALUES (" & pc_StrToSQL(.Rows(li_Row).Item("BranchId")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("BranchName")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("ItemId")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("ItemName")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("CategoryName")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("ItemType")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("BaseUOM")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("QtyAfter")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("QtyAvailable")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("QtyLock")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("COGSAfter")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("StockDate")) & ", " & _
                                     pc_StrToSQL(.Rows(li_Row).Item("StockDateTime")) & _
                                     ")"
                            ' Example with an empty starting list: row 1 (item A, branch B1,
                            ' QtyAvailable 5) takes this branch, is inserted and imported. Row 2
                            ' (A, B1, 3) then finds the imported row and adds an UPDATE that sets
                            ' QtyAvailable to 3.
                            ds.Tables(0).ImportRow(.Rows(li_Row))
                        End If
                    Next
                End If
            End With

            ' All statements run in one call, only after every row has been processed. An
            ' exception while building, such as a missing column, leaves the database untouched.
            INSERT_PICKINGLIST = da_ExecSQL(ls_sql)

        Catch ex As Exception
            ' Any exception from building or running the batch is shown to the user, and the
            ' function returns False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_PICKINGLIST = False
        End Try
    End Function

    Public Function Check_PickingList(ByVal itemId As String) As Double
        Try
            Check_PickingList = 0.0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Check_PickingList = -1.0
        End Try
    End Function

    ''' <summary>
    ''' Returns one column, SName, formatted as "SupplierId - SupplierName" for the given supplier.
    ''' When ID is empty or only spaces, ls_sql stays empty and is still passed to da_GetDS.
    ''' </summary>
    Public Function GET_SUPPLIER2(Optional ByVal ID As String = "") As DataSet
        Dim ls_sql As String = ""

        Try
            If Trim(ID) <> "" Then
                ' Replace doubles each single quote so the id stays inside the literal; for
                ' example, AB'C is sent as 'AB''C'.
                ls_sql = "SELECT SupplierId + ' - ' + SupplierName As SName FROM M_Supplier WHERE SupplierId = '" & Replace(ID, "'", "''") & "'"
            End If

            GET_SUPPLIER2 = da_GetDS(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_SUPPLIER2 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists purchase returns for one supplier, newest first, with Status choosing the NRId filter.
    ''' "New" keeps only returns with no NRId. "Save" keeps returns linked to NRID plus unlinked
    ''' ones. "Posted" keeps only those linked to NRID. Any other Status adds no NRId filter. Status
    ''' is trimmed before it is compared.
    ''' </summary>
    Public Function GET_PRETNO(Optional ByVal ID As String = "", Optional ByVal Status As String = "", Optional ByVal NRID As String = "") As DataSet
        Dim ls_sql As String = ""
        Try
            If Trim(ID) <> "" Then
                ' Style 105 in Convert formats PRetDate as dd-mm-yyyy text, while the ORDER BY
                ' below still sorts on the real date column.
                ls_sql = "SELECT PRetNo, Convert(nvarchar(20), PRetDate, 105) AS PRetDate2 FROM T_PurchaseReturn WHERE SupplierId = '" & Replace(ID, "'", "''") & "' "

                If Trim(Status) = "New" Then
                    ls_sql = ls_sql & " AND NRId IS NULL "
                ElseIf Trim(Status) = "Save" Then
                    ' Val turns NRID into a number that is written without quotes. It reads
                    ' leading digits and stops at the first non-numeric character, so "12abc"
                    ' gives 12, and "" or "abc" gives 0.
                    ls_sql = ls_sql & " AND (NRId = " & Val(NRID) & " OR NRId IS NULL) "
                ElseIf Trim(Status) = "Posted" Then
                    ls_sql = ls_sql & " AND NRId = " & Val(NRID)
                End If

                ls_sql = ls_sql & " ORDER BY PRetDate DESC"
            End If

            ' With an empty ID no filter is built, and the empty string goes to da_GetDS
            ' unchanged.
            GET_PRETNO = da_GetDS(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PRETNO = Nothing
        End Try
    End Function
End Class
