Imports System.Data.SqlClient
Partial Public Class clsTransaction
#Region "Sales Return"
    ''' <summary>
    ''' Builds two parallel filter strings from the same inputs. strCri uses bare column names for
    ''' the single-table query. strCriQty prefixes them with "a." because in the join query SRetNo
    ''' also exists on b and ItemID also exists on c.
    ''' </summary>
    Public Function GET_SRET2(Optional ByVal pi_strSRETNo As String = "", Optional ByVal pi_strGRNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim SQL As String = ""
        Dim strCri As String = "", strCriQty As String = ""
        Dim ds As DataSet

        Try
            ' Arguments that are blank after trimming add no condition. The IIf puts " AND " only
            ' between conditions. For example, a return number and an item ID together give
            ' "SRetNo=<value> AND ItemID=<value>", with each value passed through pc_StrToSQL.
            If Trim(pi_strSRETNo) <> "" Then
                strCri = strCri & IIf(strCri = "", "", " AND ") & "SRetNo" & "=" & pc_StrToSQL(pi_strSRETNo)
                strCriQty = strCriQty & IIf(strCriQty = "", "", " AND ") & "a." & "SRetNo" & "=" & pc_StrToSQL(pi_strSRETNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                strCri = strCri & IIf(strCri = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
                strCriQty = strCriQty & IIf(strCriQty = "", "", " AND ") & "a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If
            ' The GR number's value only chooses which query runs. It is not added to either
            ' filter.
            If Trim(pi_strGRNo) <> "" Then
                ' The LEFT JOINs keep every matching detail row even when no header or
                ' delivery-order line matches, in which case QTYSISA comes back Null. The DO line
                ' is paired on both the header's DONo and the detail's ItemID.
                SQL = "SELECT a.*, c.Qty AS QTYSISA FROM T_SalesReturnDetail a LEFT JOIN T_SalesReturn b ON a.SRetNo= b.SRetNo LEFT JOIN T_DODetail c ON b.DONo= c.DONo AND a.ItemID= c.ItemID" & IIf(strCriQty = "", "", " WHERE " & strCriQty)
            Else
                ' With no filters at all, the WHERE clause is left off and the whole detail table
                ' is returned.
                SQL = "SELECT * FROM T_SalesReturnDetail" & IIf(strCri = "", "", " WHERE " & strCri)
            End If

            ds = da_GetDS(SQL)

            Return ds
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Gathers every statement into one SQL string and sends it in a single da_ExecSQL call at the
    ''' end. The order is each header insert followed by its T_DO update, then all detail inserts.
    ''' Nothing is written if building the string throws.
    ''' </summary>
    Public Function INSERT_SRET(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim SQL As String = ""
        Try
            ' Only the first table of each DataSet is read. A missing table or column throws,
            ' which is caught below and returns False.
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        ' SQL_DELI is added only once SQL already holds a statement, so the batch
                        ' never starts with a delimiter. Column names and values are matched
                        ' purely by position, so any change to one list must be mirrored in the
                        ' other.
                        SQL = SQL & IIf(SQL = "", "", SQL_DELI) & " INSERT INTO " & "T_SalesReturn" & "(" & "SRetNo" & _
                            ", " & "SRetDate" & _
                            ", " & "CustomerID" & _
                            ", " & "CustomerName" & _
                            ", " & "BranchID" & _
                            ", " & "BranchName" & _
                            ", " & "DONo" & _
                            ", " & "DODate" & _
                            ", " & "Remark" & _
                            ", " & "TotalTransaction" & _
                            ", " & "DiscRate" & _
                            ", " & "DiscAmount" & _
                            ", " & "DiscAmount1" & _
                            ", " & "TaxRate" & _
                            ", " & "TaxAmount" & _
                            ", " & "FinalAmount" & _
                            ", " & "StsActive" & _
                            ", " & "StsSInv" & _
                            ", " & "StsPosted" & _
                            ", " & "EntryUser" & _
                            ", " & "EntryDate" & _
                            ", " & "SlocID" & _
                            ") VALUES (" & pc_StrToSQL(.Rows(i)("SRetNo")) & _
                            ", " & pc_StrToSQL(.Rows(i)("SRetDate")) & _
                            ", " & pc_StrToSQL(.Rows(i)("CustomerID")) & _
                            ", " & pc_StrToSQL(.Rows(i)("CustomerName")) & _
                            ", " & pc_StrToSQL(.Rows(i)("BranchID")) & _
                            ", " & pc_StrToSQL(.Rows(i)("BranchName")) & _
                            ", " & pc_StrToSQL(.Rows(i)("DONo")) & _
                            ", " & pc_StrToSQL(.Rows(i)("DODate")) & _
                            ", " & pc_StrToSQL(.Rows(i)("Remark")) & _
                            ", " & pc_StrToSQL(.Rows(i)("TotalTransaction")) & _
                            ", " & pc_StrToSQL(.Rows(i)("DiscRate")) & _
                            ", " & pc_StrToSQL(.Rows(i)("DiscAmount")) & _
                            ", " & pc_StrToSQL(.Rows(i)("DiscAmount1")) & _
                            ", " & pc_StrToSQL(.Rows(i)("TaxRate")) & _
                            ", " & pc_StrToSQL(.Rows(i)("TaxAmount")) & _
                            ", " & pc_StrToSQL(.Rows(i)("FinalAmount")) & _
                            ", " & pc_StrToSQL(.Rows(i)("StsActive")) & _
                            ", " & pc_StrToSQL(.Rows(i)("StsSInv")) & _
                            ", " & pc_StrToSQL(.Rows(i)("StsPosted")) & _
                            ", " & pc_StrToSQL(.Rows(i)("EntryUser")) & _
                            ", " & pc_StrToSQL(.Rows(i)("EntryDate")) & _
                            ", " & pc_StrToSQL(.Rows(i)("SlocID")) & _
                            ")"
                        ' Sets StsSReturn on the delivery order named by this header's DONo, in
                        ' the same batch as the return header.
                        SQL = SQL & IIf(SQL = "", "", SQL_DELI) & " UPDATE " & "T_DO" & _
                          " SET " & "StsSReturn" & "= 1 WHERE " & _
                          "DONo" & "=" & pc_StrToSQL(.Rows(i)("DONo"))
                    Next
                End If
            End With

            ' Detail rows are appended after all headers, so within the batch every header insert
            ' comes before the detail inserts. If both tables are empty, SQL stays an empty string
            ' when it reaches da_ExecSQL.
            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        SQL = SQL & IIf(SQL = "", "", SQL_DELI) & " INSERT INTO " & "T_SalesReturnDetail" & "(" & "SRetNo" & _
                            ", " & "ItemID" & _
                            ", " & "ItemName" & _
                            ", " & "UOM" & _
                            ", " & "Qty" & _
                            ", " & "Price" & _
                            ", " & "DiscRate" & _
                            ", " & "DiscAmount" & _
                            ", " & "COGS" & _
                            ", " & "DetailAmount" & _
                            ") VALUES (" & pc_StrToSQL(.Rows(i)("SRetNo")) & _
                            ", " & pc_StrToSQL(.Rows(i)("ItemID")) & _
                            ", " & pc_StrToSQL(.Rows(i)("ItemName")) & _
                            ", " & pc_StrToSQL(.Rows(i)("UOM")) & _
                            ", " & pc_StrToSQL(.Rows(i)("Qty")) & _
                            ", " & pc_StrToSQL(.Rows(i)("Price")) & _
                            ", " & pc_StrToSQL(.Rows(i)("DiscRate")) & _
                            ", " & pc_StrToSQL(.Rows(i)("DiscAmount")) & _
                            ", " & pc_StrToSQL(.Rows(i)("COGS")) & _
                            ", " & pc_StrToSQL(.Rows(i)("DetailAmount")) & _
                            ")"
                    Next
                End If
            End With

            ' The Boolean result from da_ExecSQL for the whole batch becomes the function's
            ' result.
            Return da_ExecSQL(SQL)
        Catch ex As Exception
            ' Same handling as GET_SRET2: the message is shown and False is returned, so the
            ' caller only learns that the save did not succeed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region
End Class
