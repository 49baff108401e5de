' Searches the items that can be sold in the current branch and returns them as a DataSet. The SQL
' is built as a string: fixed branch and status filters come first, then optional barcode,
' category and free-text filters, all joined with AND. The query runs through da_GetDS. On failure
' the method shows the error and returns Nothing.
Imports System.Windows.Forms.DialogResult
Imports System.Management
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary
Imports appAccounting
Imports Newtonsoft.Json
Imports System.Data.OleDb
Imports OfficeOpenXml
Imports System.Net.Mail

Partial Public Class clsMaster
    Public Function GET_ITEM_SALES_SEARCH(Optional pi_strCari As String = "", Optional pi_strItemCatID As String = "", _
                                         Optional pi_strBarcode As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strWhere As String = ""
        Try
            ' This filter is always added, so strWhere is never empty later and each IIf below
            ' adds " AND ". It keeps only detail rows for G_strBranchID and items with both Active
            ' and StsSO equal to 1.
            strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " c." & tb_I_ItemDetail.BranchID & "=" & pc_StrToSQL(G_strBranchID) & " AND " & _
                        "a." & tb_I_Item.Active & " = 1 AND a." & tb_I_Item.StsSO & " = 1 "


            ' A blank or whitespace-only argument adds no filter. A barcode matches if it equals
            ' any of the three barcode columns.
            If Trim(pi_strBarcode) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " (" & _
                            "a." & tb_I_Item.Barcode1 & " = " & pc_StrToSQL(pi_strBarcode) & _
                            " OR a." & tb_I_Item.Barcode2 & " = " & pc_StrToSQL(pi_strBarcode) & _
                            " OR a." & tb_I_Item.Barcode3 & " = " & pc_StrToSQL(pi_strBarcode) & _
                            ")"
            End If

            If Trim(pi_strItemCatID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                                       " a." & tb_I_Item.CategoryId & "=" & pc_StrToSQL(pi_strItemCatID)
            End If
            ' For example, "kopi" becomes %kopi%, and a match in the item ID, name, category ID or
            ' category name is enough.
            If Trim(pi_strCari) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "(" & _
                                       "a." & tb_I_Item.ItemId & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                       " OR a." & tb_I_Item.ItemName & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                       " OR a." & tb_I_Item.CategoryId & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                       " OR b." & tb_I_ItemCategory.CategoryName & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ") "
            End If

            ' The inner joins drop items that have no detail row or no category row. The price
            ' comes from the branch's detail row.
            strSQL = "SELECT a.*, b." & tb_I_ItemCategory.CategoryName & ", c." & tb_I_ItemDetail.SellingPrice & " " & _
                        "FROM " & tb_I_Item.TABLE_NAME & " a JOIN " & _
                                tb_I_ItemDetail.TABLE_NAME & " c ON a." & tb_I_Item.ItemId & "= c." & tb_I_ItemDetail.ItemId & " JOIN " & _
                                tb_I_ItemCategory.TABLE_NAME & " b ON a." & tb_I_Item.CategoryId & "= b.CategoryID" & _
                        "" & IIf(strWhere = "", "", " WHERE " & strWhere) & " " & _
                        "ORDER BY a." & tb_I_Item.ItemName

            Return da_GetDS(strSQL)
        Catch ex As Exception
            ' Callers must check for Nothing, because any exception ends here after a message box.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
End Class
