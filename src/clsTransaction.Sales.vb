Partial Public Class clsTransaction

#Region "Sales: inserts the sales forms call"

    ''' <summary>
    ''' One INSERT statement for row pi_intRow of pi_dtData, with the named columns, values as
    ''' parameters of pi_batch.
    ''' </summary>
    Private Function SalesInsertSQL(ByVal pi_batch As clsSqlBatch, ByVal pi_strTable As String, ByVal pi_dtData As DataTable, ByVal pi_intRow As Integer, _
                                    ByVal ParamArray pi_strColumns() As String) As String
        ' Each named column yields one value, taken from row pi_intRow and passed through
        ' pi_batch.P; the text P returns goes into VALUES in the same order as the column list, so
        ' the nth value belongs to the nth column.
        Dim lo_values As New List(Of String)
        For Each lo_col As String In pi_strColumns
            ' A column name not in pi_dtData, or a row index past the end, makes this indexer
            ' throw; the callers' Catch then shows the message and returns False without calling
            ' Exec.
            lo_values.Add(pi_batch.P(pi_dtData.Rows(pi_intRow)(lo_col)))
        Next
        ' For example, table T_SODetail with columns SONo and Qty gives " INSERT INTO
        ' T_SODetail(SONo, Qty) VALUES (...)", where each value part is the text P returned for
        ' that column; the table name is joined in as given.
        Return " INSERT INTO " & pi_strTable & "(" & String.Join(", ", pi_strColumns) & ") VALUES (" & String.Join(", ", lo_values) & ")"
    End Function

    ''' <summary>
    ''' Saves a new sales order: the header and its lines in one batch. Counterpart of UPDATE_SO.
    ''' </summary>
    Public Function INSERT_SO(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        ' Statements are only collected in b here; nothing reaches the database until b.Exec,
        ' whose result becomes the return value.
        Dim lo_str As String = ""
        Dim lo_n As Integer
        Dim b As New clsSqlBatch
        Try
            With pi_dsData.Tables(0)
                ' With no header row the header insert is skipped, yet the detail lines below are
                ' still added and executed.
                If .Rows.Count > 0 Then
                    ' Posted user and date are written only when the order is posted, as UPDATE_SO does.
                    If .Rows(0)("StsPosted") = 1 Then
                        lo_str = SalesInsertSQL(b, "T_SO", pi_dsData.Tables(0), 0, "SONo", "SODate", "ExpDate", "DeliveryDate", _
                                    "CustomerID", "CustomerName", "BranchID", "BranchName", "DelAddress", "SalesmanID", "SalesmanName", _
                                    "StsFreeGoods", "StsPartial", "Remark", "TotalTransaction", "DiscRate", "DiscAmount", "DiscAmount1", _
                                    "TaxRate", "TaxAmount", "FinalTotal", "StsActive", "StsPosted", "EntryUser", "EntryDate", _
                                    "PostedUser", "PostedDate")
                    Else
                        ' This form leaves PostedUser and PostedDate out of the column list, so
                        ' for an unposted order those columns get the table's default or NULL.
                        lo_str = SalesInsertSQL(b, "T_SO", pi_dsData.Tables(0), 0, "SONo", "SODate", "ExpDate", "DeliveryDate", _
                                    "CustomerID", "CustomerName", "BranchID", "BranchName", "DelAddress", "SalesmanID", "SalesmanName", _
                                    "StsFreeGoods", "StsPartial", "Remark", "TotalTransaction", "DiscRate", "DiscAmount", "DiscAmount1", _
                                    "TaxRate", "TaxAmount", "FinalTotal", "StsActive", "StsPosted", "EntryUser", "EntryDate")
                    End If
                    ' The header is added first, so in the batch it comes before the detail lines.
                    b.Add(lo_str)
                End If
            End With

            With pi_dsDataDetail.Tables(0)
                For lo_n = 0 To .Rows.Count - 1
                    ' Every detail row is inserted as it is; SONo is not copied from the header,
                    ' so each detail row must already carry the order's number.
                    b.Add(SalesInsertSQL(b, "T_SODetail", pi_dsDataDetail.Tables(0), lo_n, "SONo", "ItemID", "ItemName", "UOM", "Qty", _
                                         "Price", "DiscRate1", "DiscRate2", "DiscAmount", "SubTotal"))
                Next
            End With

            ' Any exception while building the statements jumps to Catch before this line, so a
            ' half-built batch is never executed.
            INSERT_SO = b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            INSERT_SO = False
        End Try
    End Function

    ''' <summary>
    ''' Saves a new delivery order: header, lines and, when posted, the stock movement rows in one
    ''' batch. Counterpart of UPDATE_DO.
    ''' </summary>
    Public Function INSERT_DO(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, Optional ByVal dsPost As DataSet = Nothing, Optional ByVal dsPost2 As DataSet = Nothing) As Boolean
        Dim strSQL As String = ""
        Dim intcnt As Integer
        Dim b As New clsSqlBatch
        Try
            If pi_dsData.Tables(0).Rows.Count > 0 Then
                ' Unlike INSERT_SO and INSERT_SINV, the delivery order header always lists
                ' PostedUser and PostedDate, whatever StsPosted holds.
                strSQL = SalesInsertSQL(b, "T_DO", pi_dsData.Tables(0), 0, "DONo", "DODate", "CustomerID", "CustomerName", _
                            "BranchID", "BranchName", "SONo", "SODate", "RefNo", "DeliveryBy", "VehicleNo", "Remark", _
                            "TotalTransaction", "DiscRate", "DiscAmount", "DiscAmount1", "TaxRate", "TaxAmount", "FinalTotal", _
                            "StsActive", "StsSReturn", "StsSInv", "StsPosted", "PostedUser", "PostedDate", "EntryUser", "EntryDate", "SlocID")
                b.Add(strSQL)
            End If

            For intcnt = 0 To pi_dsDataDetail.Tables(0).Rows.Count - 1
                ' Delivery order lines also store COGS, which the sales order lines do not.
                b.Add(SalesInsertSQL(b, "T_DODetail", pi_dsDataDetail.Tables(0), intcnt, "DONo", "ItemID", "ItemName", "UOM", "Qty", _
                                     "Price", "DiscRate1", "DiscRate2", "DiscAmount", "SubTotal", "COGS"))
            Next

            ' Stock movement statements are added only when both posting datasets are given;
            ' passing just one adds none.
            If dsPost IsNot Nothing AndAlso dsPost2 IsNot Nothing Then
                ' INSERT_STOCKMOVEMENT2 executes nothing and returns literal SQL joined by
                ' SQL_DELI, which is added here as a single entry of the same batch.
                Dim lo_post As String = Me.INSERT_STOCKMOVEMENT2(dsPost, dsPost2)
                ' An empty string, returned when both posting tables have no rows, is not added.
                If lo_post <> "" Then b.Add(lo_post)
            End If
            INSERT_DO = b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_DO = False
        End Try
    End Function

    ''' <summary>
    ''' Saves a new sales invoice with its delivery orders and sales returns, and marks those as
    ''' invoiced. Counterpart of UPDATE_SINV.
    ''' </summary>
    Public Function INSERT_SINV(ByVal pi_dsData As DataSet, ByVal pi_dsDataDO As DataSet, ByVal pi_dsDataDODet As DataSet, ByVal pi_dsDataPRet As DataSet, ByVal pi_dsDataPRetDet As DataSet) As Boolean
        Dim v_sql As String = ""
        Dim i As Integer
        Dim b As New clsSqlBatch
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' Same rule as INSERT_SO: only a header whose StsPosted equals 1 writes
                    ' PostedUser and PostedDate.
                    If .Rows(0).Item("StsPosted") = 1 Then
                        v_sql = SalesInsertSQL(b, "T_SInv", pi_dsData.Tables(0), 0, "SInvNo", "SInvDate", "DueDate", "CustomerID", "CustomerName", _
                                    "BranchID", "BranchName", "TotalTransactionDO", "TotalTransactionSRet", "DeliveryFee", "FinalAmountSInv", _
                                    "FinalAmountCN", "FinalAmount", "Remark", "TaxRate", "TaxAmount", "StsPosted", "EntryUser", "EntryDate", _
                                    "PostedUser", "PostedDate")
                    Else
                        v_sql = SalesInsertSQL(b, "T_SInv", pi_dsData.Tables(0), 0, "SInvNo", "SInvDate", "DueDate", "CustomerID", "CustomerName", _
                                    "BranchID", "BranchName", "TotalTransactionDO", "TotalTransactionSRet", "DeliveryFee", "FinalAmountSInv", _
                                    "FinalAmountCN", "FinalAmount", "Remark", "TaxRate", "TaxAmount", "StsPosted", "EntryUser", "EntryDate")
                    End If
                    b.Add(v_sql)
                End If
            End With

            With pi_dsDataDO.Tables(0)
                For i = 0 To .Rows.Count - 1
                    ' Each delivery order row is followed by an UPDATE that sets StsSInv to 1 on
                    ' that DONo, so the link row and its flag are added as a pair.
                    b.Add(SalesInsertSQL(b, "T_SInvDO", pi_dsDataDO.Tables(0), i, "SInvNo", "DONo", "DODate", "RefNo", "DeliveryBy", "VehicleNo", _
                                         "Remark", "TotalTransaction", "DiscRate", "DiscAmount", "DiscAmount1", "TaxRate", "TaxAmount", "FinalTotal"))
                    ' The DONo key goes through b.P like the inserted values.
                    b.Add(" UPDATE T_DO SET StsSInv= 1 WHERE DONo=" & b.P(.Rows(i).Item("DONo")))
                Next
            End With

            With pi_dsDataDODet.Tables(0)
                For i = 0 To .Rows.Count - 1
                    ' Lines of the delivery orders on this invoice store their amount in Total,
                    ' not SubTotal.
                    b.Add(SalesInsertSQL(b, "T_SInvDODetail", pi_dsDataDODet.Tables(0), i, "SInvNo", "DONo", "ItemID", "ItemName", "UOM", "Qty", _
                                         "Price", "DiscRate1", "DiscRate2", "DiscAmount", "Total"))
                Next
            End With

            With pi_dsDataPRet.Tables(0)
                For i = 0 To .Rows.Count - 1
                    b.Add(SalesInsertSQL(b, "T_SInvReturn", pi_dsDataPRet.Tables(0), i, "SInvNo", "SRetNo", "SRetDate", "DONo", "DODate", "Remark", _
                                         "Amount", "DiscRate", "DiscAmount", "DiscAmount1", "TaxRate", "TaxAmount", "FinalTotal"))
                    ' Each linked sales return is likewise flagged with StsSInv 1, keyed on its
                    ' SRetNo.
                    b.Add(" UPDATE T_SalesReturn SET StsSInv= 1 WHERE SRetNo=" & b.P(.Rows(i).Item("SRetNo")))
                Next
            End With

            With pi_dsDataPRetDet.Tables(0)
                For i = 0 To .Rows.Count - 1
                    b.Add(SalesInsertSQL(b, "T_SInvReturnDetail", pi_dsDataPRetDet.Tables(0), i, "SInvNo", "SRetNo", "ItemID", "ItemName", "UOM", _
                                         "Qty", "Price", "DiscRate", "DiscAmount", "Total"))
                Next
            End With

            ' Header, links, lines and status flags are all sent by this one Exec call, and its
            ' Boolean is returned.
            INSERT_SINV = b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_SINV = False
        End Try
    End Function

#End Region

End Class
