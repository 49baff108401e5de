Partial Public Class clsTransaction

#Region "Purchasing: names the PO and Nota Retur queries use"
    ' Column and table names read by GET_PO1, GET_PO2 and GET_PO2_GR (values as in modFileDefinition).
    Private Const T_PO As String = "T_PO"
    ''' <summary>
    ''' Each constant holds the table or column name spelled exactly as the SQL expects, so a query
    ''' built from a constant is the same as one that uses the literal text, as the insert functions
    ''' below do.
    ''' </summary>
    Private Const T_GR As String = "T_GR"
    Private Const T_GRDetail As String = "T_GRDetail"
    Private Const I_Item As String = "I_Item"
    Private Const PONo As String = "PONo"
    Private Const PODate As String = "PODate"
    Private Const GRNo As String = "GRNo"
    Private Const ExpDate As String = "ExpDate"
    Private Const SupplierID As String = "SupplierID"
    Private Const SupplierName As String = "SupplierName"
    Private Const BranchName As String = "BranchName"
    ''' <summary>
    ''' The F_ prefix is only part of the constant's name; the value written into SQL is plain
    ''' BranchID.
    ''' </summary>
    Private Const F_BranchID As String = "BranchID"
    Private Const StsActive As String = "StsActive"
    Private Const StsPosted As String = "StsPosted"
    Private Const StsPartial As String = "StsPartial"
    Private Const ItemID As String = "ItemID"
    ''' <summary>
    ''' F_ItemID and ItemID hold the same text, so either one puts the column name ItemID into a
    ''' statement.
    ''' </summary>
    Private Const F_ItemID As String = "ItemID"
    Private Const F_Barcode1 As String = "Barcode1"
    Private Const F_Barcode2 As String = "Barcode2"
    Private Const F_Barcode3 As String = "Barcode3"
    Private Const Qty As String = "Qty"
    Private Const QTYGR As String = "QTYGR"
    ''' <summary>
    ''' QTYSISA is also the alias that GET_PRET2 gives its received-quantity column, which is 0 when
    ''' no receipt is used, so code that reads that column can use this constant.
    ''' </summary>
    Private Const QTYSISA As String = "QTYSISA"

    ' Table and column names read by the Nota Retur functions (T_NotaRetur, T_NotaReturDetail).
    Private Const SQL_HEADER_NOTARETUR As String = "T_NotaRetur"
    Private Const SQL_NOTARETUR_DETAIL As String = "T_NotaReturDetail"
    Private Const FLD_NOTARETUR_ID As String = "NRID"
    ''' <summary>
    ''' The detail key is spelled NRId and differs from the header's NRID only in letter case.
    ''' </summary>
    Private Const FLD_NOTARETUR_DETAIL_NRID As String = "NRId"
    Private Const FLD_NOTARETUR_DETAIL_PRetNo As String = "PRetNo"
    ''' <summary>
    ''' Holds the same column name as FLD_NOTARETUR_DETAIL_PRetNo.
    ''' </summary>
    Private Const FLD_PRETD_PNO As String = "PRetNo"
    Private Const FLD_HEADER_FakturNo As String = "FakturNo"
    Private Const FLD_HEADER_NOTARETUR_NO As String = "NotaReturNo"
    Private Const FLD_HEADER_NOTARETUR_DATE As String = "NotaReturDate"
    Private Const FLD_HEADER_SupplierId As String = "SupplierId"
    Private Const FLD_HEADER_Amount As String = "Amount"
    Private Const FLD_HEADER_PPN As String = "PPN"
    Private Const FLD_HEADER_CreateDate As String = "CreateDate"
    Private Const FLD_HEADER_CreateBy As String = "CreateBy"
    Private Const FLD_HEADER_UpdateDate As String = "UpdateDate"
    Private Const FLD_HEADER_UpdateBy As String = "UpdateBy"
    Private Const FLD_HEADER_Posted As String = "Posted"
#End Region

#Region "Purchasing: inserts the purchasing forms call"

    ''' <summary>
    ''' One INSERT statement for row pi_intRow of pi_dtData with the named columns, values as
    ''' parameters of pi_batch.
    ''' </summary>
    Private Function PurchInsertSQL(ByVal pi_batch As clsSqlBatch, ByVal pi_strTable As String, ByVal pi_dtData As DataTable, ByVal pi_intRow As Integer, _
                                    ByVal ParamArray pi_strColumns() As String) As String
        ' Values are gathered in the order of pi_strColumns, so the n-th value lines up with the
        ' n-th column in the INSERT.
        Dim lo_values As New List(Of String)
        For Each lo_col As String In pi_strColumns
            ' Each cell is read by column name from row pi_intRow. A name the DataTable lacks
            ' makes the row indexer throw, and the caller's Try turns that into False.
            lo_values.Add(pi_batch.P(pi_dtData.Rows(pi_intRow)(lo_col)))
        Next
        ' For example, the columns PONo and ItemID give " INSERT INTO T_PODetail(PONo, ItemID)
        ' VALUES (x, y)", where x and y are the texts the batch returned for those two cells.
        Return " INSERT INTO " & pi_strTable & "(" & String.Join(", ", pi_strColumns) & ") VALUES (" & String.Join(", ", lo_values) & ")"
    End Function

    ''' <summary>
    ''' Saves a new purchase order and its lines in one batch. Counterpart of UPDATE_PO.
    ''' </summary>
    Public Function INSERT_PO(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim intCtr As Integer
        Dim b As New clsSqlBatch
        Try
            With pi_dsData.Tables(0)
                ' With no header row, no T_PO insert is built, but the loop below still adds one
                ' insert for each detail row.
                If .Rows.Count > 0 Then
                    ' Posted user and date are written only when the order is posted, as UPDATE_PO does.
                    If .Rows(0).Item("StsPosted") = 1 Then
                        ' The posted branch adds PostedUser and PostedDate to the column list. The
                        ' other branch leaves both columns out of the INSERT.
                        strSQL = PurchInsertSQL(b, "T_PO", pi_dsData.Tables(0), 0, "PONo", "PODate", "ExpDate", "DeliveryDate", _
                                    "SupplierID", "SupplierName", "BranchID", "BranchName", "DelAddress", "StsFreeGoods", "StsPartial", _
                                    "Remark", "TotalTransaction", "DiscRate", "DiscAmount", "DiscAmount1", "TaxRate", "TaxAmount", _
                                    "FinalTotal", "StsActive", "StsPosted", "EntryUser", "EntryDate", "PostedUser", "PostedDate")
                    Else
                        strSQL = PurchInsertSQL(b, "T_PO", pi_dsData.Tables(0), 0, "PONo", "PODate", "ExpDate", "DeliveryDate", _
                                    "SupplierID", "SupplierName", "BranchID", "BranchName", "DelAddress", "StsFreeGoods", "StsPartial", _
                                    "Remark", "TotalTransaction", "DiscRate", "DiscAmount", "DiscAmount1", "TaxRate", "TaxAmount", _
                                    "FinalTotal", "StsActive", "StsPosted", "EntryUser", "EntryDate")
                    End If
                End If
            End With

            With pi_dsDataDetail.Tables(0)
                For intCtr = 0 To .Rows.Count - 1
                    ' The IIf adds SQL_DELI only when text is already there, so a missing header
                    ' never leaves a leading separator.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                             PurchInsertSQL(b, "T_PODetail", pi_dsDataDetail.Tables(0), intCtr, "PONo", "ItemID", "ItemName", "UOM", "Qty", _
                                            "Price", "DiscRate1", "DiscRate2", "DiscAmount", "SubTotal")
                Next
            End With

            ' The batch receives the text only after every statement is built. An exception during
            ' building therefore jumps to Catch before Add or Exec runs, and nothing is sent.
            b.Add(strSQL)
            INSERT_PO = b.Exec()
        Catch ex As Exception
            ' The message box replaces the exception, so callers see only the False result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_PO = False
        End Try
    End Function

    ''' <summary>
    ''' The goods receipt header, its lines and its consignment lines (when given) as statements.
    ''' </summary>
    Private Function GRInsertSQL(ByVal pi_batch As clsSqlBatch, ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, ByVal pi_dsDataCons As DataSet) As String
        ' Only line statements are built here. INSERT_GR and UPDATE_GR each put their own header
        ' statement first, so lines always come after the header.
        Dim strSQL As String = ""
        Dim intCtr As Integer

        With pi_dsDataDetail.Tables(0)
            For intCtr = 0 To .Rows.Count - 1
                ' Receipt lines also carry ExpireDate, which the T_PODetail inserts do not.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                         PurchInsertSQL(pi_batch, "T_GRDetail", pi_dsDataDetail.Tables(0), intCtr, "GRNo", "ItemID", "ItemName", "UOM", "Qty", _
                                        "Price", "DiscRate1", "DiscRate2", "DiscAmount", "SubTotal", "ExpireDate")
            Next
        End With

        ' Passing Nothing skips the consignment lines. A first table with no rows adds nothing
        ' either.
        If pi_dsDataCons IsNot Nothing Then
            With pi_dsDataCons.Tables(0)
                For intCtr = 0 To .Rows.Count - 1
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                             PurchInsertSQL(pi_batch, "T_GRDetailCons", pi_dsDataCons.Tables(0), intCtr, "GRNo", "ItemID", "ItemName", "UOM", "Qty", _
                                            "Price", "SubTotal", "BranchID", "BranchName")
                Next
            End With
        End If
        ' Returns an empty string when there are no lines of either kind, and both callers test
        ' for that before they append.
        Return strSQL
    End Function

    ''' <summary>
    ''' Saves a new goods receipt (with or without PO): header, lines and consignment lines in one
    ''' batch. Counterpart of UPDATE_GR.
    ''' </summary>
    Public Function INSERT_GR(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, ByVal pi_dsDataCons As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim b As New clsSqlBatch
        Try
            If pi_dsData.Tables(0).Rows.Count > 0 Then
                ' The receipt header insert is built only when a header row exists. It includes
                ' the status flags StsPReturn and StsPInv, which INSERT_PRET and INSERT_PINV later
                ' set to 1.
                strSQL = PurchInsertSQL(b, "T_GR", pi_dsData.Tables(0), 0, "GRNo", "GRDate", "SupplierID", "SupplierName", _
                            "BranchID", "BranchName", "PONo", "PODate", "RefNo", "DeliveryBy", "VehicleNo", "ReceiveBy", "Remark", _
                            "Consigment", "ConsBeginDate", "ConsEndDate", "TotalTransaction", "DiscRate", "DiscAmount", "DiscAmount1", _
                            "TaxRate", "TaxAmount", "FinalTotal", "StsActive", "StsPReturn", "StsPInv", "StsPosted", _
                            "EntryUser", "EntryDate", "PostedUser", "PostedDate", "SlocID")
            End If

            Dim lo_lines As String = GRInsertSQL(b, pi_dsData, pi_dsDataDetail, pi_dsDataCons)
            ' The lines are joined to the header with one SQL_DELI only when both sides have text.
            ' For example, a header with two lines gives three statements and two separators.
            If lo_lines <> "" Then strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & lo_lines

            ' The whole text goes to the batch in one Add call, and Exec's Boolean becomes the
            ' result.
            b.Add(strSQL)
            INSERT_GR = b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_GR = False
        End Try
    End Function

    ''' <summary>
    ''' Rewrites a goods receipt: the header, its lines replaced wholesale and, when posted, the
    ''' stock transaction and movement rows from dsPost / dsPost2 (INSERT_STOCKMOVEMENT2), all in one
    ''' batch.
    ''' </summary>
    Public Function UPDATE_GR(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, ByVal pi_dsDataCons As DataSet, _
                              Optional ByVal dsPost As DataSet = Nothing, Optional ByVal dsPost2 As DataSet = Nothing) As Boolean
        Dim strSQL As String = ""
        Dim dtTemp As DataTable
        Dim b As New clsSqlBatch
        Try
            dtTemp = pi_dsData.Tables(0)
            ' Without a header row, neither the UPDATE nor the line deletes are built, and only
            ' the inserts from GRInsertSQL remain.
            If dtTemp.Rows.Count > 0 Then
                strSQL = "UPDATE T_GR SET " & _
                 "GRDate=" & b.P(dtTemp.Rows(0).Item("GRDate")) & ", " & _
                 "SupplierID=" & b.P(dtTemp.Rows(0).Item("SupplierID")) & ", " & _
                 "SupplierName=" & b.P(dtTemp.Rows(0).Item("SupplierName")) & ", " & _
                 "BranchID=" & b.P(dtTemp.Rows(0).Item("BranchID")) & ", " & _
                 "BranchName=" & b.P(dtTemp.Rows(0).Item("BranchName")) & ", " & _
                 "PONo=" & b.P(dtTemp.Rows(0).Item("PONo")) & ", " & _
                 "PODate=" & b.P(dtTemp.Rows(0).Item("PODate")) & ", " & _
                 "RefNo=" & b.P(dtTemp.Rows(0).Item("RefNo")) & ", " & _
                 "DeliveryBy=" & b.P(dtTemp.Rows(0).Item("DeliveryBy")) & ", " & _
                 "VehicleNo=" & b.P(dtTemp.Rows(0).Item("VehicleNo")) & ", " & _
                 "ReceiveBy=" & b.P(dtTemp.Rows(0).Item("ReceiveBy")) & ", " & _
                 "Remark=" & b.P(dtTemp.Rows(0).Item("Remark")) & ", " & _
                 "Consigment=" & b.P(dtTemp.Rows(0).Item("Consigment")) & ", " & _
                 "ConsBeginDate=" & b.P(dtTemp.Rows(0).Item("ConsBeginDate")) & ", " & _
                 "ConsEndDate=" & b.P(dtTemp.Rows(0).Item("ConsEndDate")) & ", " & _
                 "TotalTransaction=" & b.P(dtTemp.Rows(0).Item("TotalTransaction")) & ", " & _
                 "DiscRate=" & b.P(dtTemp.Rows(0).Item("DiscRate")) & ", " & _
                 "DiscAmount=" & b.P(dtTemp.Rows(0).Item("DiscAmount")) & ", " & _
                 "DiscAmount1=" & b.P(dtTemp.Rows(0).Item("DiscAmount1")) & ", " & _
                 "TaxRate=" & b.P(dtTemp.Rows(0).Item("TaxRate")) & ", " & _
                 "TaxAmount=" & b.P(dtTemp.Rows(0).Item("TaxAmount")) & ", " & _
                 "FinalTotal=" & b.P(dtTemp.Rows(0).Item("FinalTotal")) & ", " & _
                 "StsActive=" & b.P(dtTemp.Rows(0).Item("StsActive")) & ", " & _
                 "StsPosted=" & b.P(dtTemp.Rows(0).Item("StsPosted")) & ", " & _
                 "PostedUser=" & b.P(dtTemp.Rows(0).Item("PostedUser")) & ", " & _
                 "PostedDate=" & b.P(dtTemp.Rows(0).Item("PostedDate")) & ", " & _
                 "UpdateUser=" & b.P(dtTemp.Rows(0).Item("UpdateUser")) & ", " & _
                 "UpdateDate=" & b.P(dtTemp.Rows(0).Item("UpdateDate")) & ", " & _
                 "SlocID=" & b.P(dtTemp.Rows(0).Item("SlocID"))
                ' The header row's GRNo keys the UPDATE and both deletes. GRNo is not in the SET
                ' list, so the receipt keeps its number.
                strSQL &= " WHERE GRNo=" & b.P(dtTemp.Rows(0).Item("GRNo"))

                ' The old lines are deleted before GRInsertSQL's inserts are appended. The order
                ' matters: the stored lines end up exactly as the rows of pi_dsDataDetail, and no
                ' old line is left next to a new one.
                strSQL = strSQL & SQL_DELI & "DELETE FROM T_GRDetail WHERE GRNo=" & b.P(dtTemp.Rows(0).Item("GRNo"))
                ' The stored consignment lines are deleted only when new ones are supplied.
                ' Passing Nothing keeps them as they are, because GRInsertSQL adds no consignment
                ' inserts in that case either.
                If pi_dsDataCons IsNot Nothing Then
                    strSQL = strSQL & SQL_DELI & "DELETE FROM T_GRDetailCons WHERE GRNo=" & b.P(dtTemp.Rows(0).Item("GRNo"))
                End If
            End If
            dtTemp = Nothing

            Dim lo_lines As String = GRInsertSQL(b, pi_dsData, pi_dsDataDetail, pi_dsDataCons)
            If lo_lines <> "" Then strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & lo_lines

            ' Stock rows are added only when both posting DataSets are given. Passing just one of
            ' them adds no stock statements.
            If dsPost IsNot Nothing AndAlso dsPost2 IsNot Nothing Then
                ' INSERT_STOCKMOVEMENT2 returns statement text that is appended after the line
                ' inserts. The header, the lines and the stock rows therefore all go to the batch
                ' in the single Exec below.
                Dim lo_post As String = Me.INSERT_STOCKMOVEMENT2(dsPost, dsPost2)
                If lo_post <> "" Then strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & lo_post
            End If

            b.Add(strSQL)
            UPDATE_GR = b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_GR = False
        End Try
    End Function

    ''' <summary>
    ''' Saves a new purchase return and its lines, and marks its goods receipt as returned
    ''' (DELETE_PRET clears the mark again). Counterpart of UPDATE_PRET.
    ''' </summary>
    Public Function INSERT_PRET(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim ls_Sql As String = ""
        Dim nCtr As Integer
        Dim b As New clsSqlBatch
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ls_Sql = PurchInsertSQL(b, "T_PurchaseReturn", pi_dsData.Tables(0), 0, "PRetNo", "PRetDate", "SupplierID", "SupplierName", _
                                "BranchID", "BranchName", "GRNo", "GRDate", "Remark", "TotalTransaction", "DiscRate", "DiscAmount", _
                                "DiscAmount1", "TaxRate", "TaxAmount", "FinalAmount", "StsActive", "StsPInv", "StsPosted", _
                                "EntryUser", "EntryDate", "PostedUser", "PostedDate", "SlocID")
                    ' Concatenating with "" turns a DBNull GRNo into an empty string. A return
                    ' without a receipt then skips the StsPReturn update instead of throwing.
                    If Trim(.Rows(0).Item("GRNo") & "") <> "" Then
                        ' No IIf is needed here, because ls_Sql already holds the header insert,
                        ' so the separator always has a statement before it.
                        ls_Sql = ls_Sql & SQL_DELI & " UPDATE T_GR SET StsPReturn= 1 WHERE GRNo=" & b.P(.Rows(0).Item("GRNo"))
                    End If
                End If
            End With

            With pi_dsDataDetail.Tables(0)
                For nCtr = 0 To .Rows.Count - 1
                    ' The lines are written with DiscRate, DiscAmount and DetailAmount, the same
                    ' column names that GET_PRET2 reads back.
                    ls_Sql = ls_Sql & IIf(ls_Sql = "", "", SQL_DELI) & _
                             PurchInsertSQL(b, "T_PurchaseReturnDetail", pi_dsDataDetail.Tables(0), nCtr, "PRetNo", "ItemID", "ItemName", "UOM", _
                                            "Qty", "Price", "DiscRate", "DiscAmount", "DetailAmount")
                Next
            End With

            b.Add(ls_Sql)
            INSERT_PRET = b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_PRET = False
        End Try
    End Function

    ''' <summary>
    ''' Saves a new purchase invoice with its goods receipts and purchase returns, and marks those
    ''' as invoiced. Counterpart of UPDATE_PINV.
    ''' </summary>
    Public Function INSERT_PINV(ByVal pi_dsData As DataSet, ByVal pi_dsDataGR As DataSet, ByVal pi_dsDataGRDet As DataSet, ByVal pi_dsDataPRet As DataSet, ByVal pi_dsDataPRetDet As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim lnRow As Integer
        Dim b As New clsSqlBatch
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' Only StsPosted = 1 adds PostedUser and PostedDate to the insert. INSERT_PO
                    ' splits its columns the same way.
                    If .Rows(0).Item("StsPosted") = 1 Then
                        strSQL = PurchInsertSQL(b, "T_PInv", pi_dsData.Tables(0), 0, "PInvNo", "PInvDate", "SupplierID", "SupplierName", _
                                    "BranchID", "BranchName", "NoInvSupplier1", "NoInvTax", "TermOfPayment", "TotalTransactionGR", _
                                    "TotalTransactionPRet", "DiscRate", "DiscAmount", "TaxRate", "TaxAmount", "PPHRate", "PPHAmount", _
                                    "MailerRefNo", "MailerBillNo", "MailerCharge", "BankID", "BankCharge", "FinalAmountPInv", _
                                    "FinalAmountDN", "FinalAmount", "Remark", "StsPosted", "EntryUser", "EntryDate", "PostedUser", "PostedDate")
                    Else
                        strSQL = PurchInsertSQL(b, "T_PInv", pi_dsData.Tables(0), 0, "PInvNo", "PInvDate", "SupplierID", "SupplierName", _
                                    "BranchID", "BranchName", "NoInvSupplier1", "NoInvTax", "TermOfPayment", "TotalTransactionGR", _
                                    "TotalTransactionPRet", "DiscRate", "DiscAmount", "TaxRate", "TaxAmount", "PPHRate", "PPHAmount", _
                                    "MailerRefNo", "MailerBillNo", "MailerCharge", "BankID", "BankCharge", "FinalAmountPInv", _
                                    "FinalAmountDN", "FinalAmount", "Remark", "StsPosted", "EntryUser", "EntryDate")
                    End If
                End If
            End With

            With pi_dsDataGR.Tables(0)
                For lnRow = 0 To .Rows.Count - 1
                    ' Each invoiced receipt gets its T_PInvGR row, followed at once by an update
                    ' that sets that receipt's StsPInv to 1.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                             PurchInsertSQL(b, "T_PInvGR", pi_dsDataGR.Tables(0), lnRow, "PInvNo", "GRNo", "GRDate", "BranchID", "BranchName", _
                                            "RefNo", "DeliveryBy", "VehicleNo", "ReceiveBy", "Remark", "StsTaxInclude", "TotalTransaction", _
                                            "DiscRate", "DiscAmount", "DiscAmount1", "TaxRate", "TaxAmount", "FinalTotal")
                    ' Receipts are flagged once for each row of pi_dsDataGR. The rows in
                    ' pi_dsDataGRDet only add detail lines and flag nothing.
                    strSQL = strSQL & SQL_DELI & " UPDATE T_GR SET StsPInv= 1 WHERE GRNo=" & b.P(.Rows(lnRow).Item("GRNo"))
                Next
            End With

            With pi_dsDataGRDet.Tables(0)
                For lnRow = 0 To .Rows.Count - 1
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                             PurchInsertSQL(b, "T_PInvGRDetail", pi_dsDataGRDet.Tables(0), lnRow, "PInvNo", "GRNo", "ItemID", "ItemName", "UOM", _
                                            "Qty", "Price", "DiscRate1", "DiscRate2", "DiscAmount", "Total")
                Next
            End With

            With pi_dsDataPRet.Tables(0)
                For lnRow = 0 To .Rows.Count - 1
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                             PurchInsertSQL(b, "T_PInvReturn", pi_dsDataPRet.Tables(0), lnRow, "PInvNo", "PRetNo", "PRetDate", "BranchID", "BranchName", _
                                            "GRNo", "GRDate", "Remark", "Amount", "DiscRate", "DiscAmount", "DiscAmount1", "TaxRate", _
                                            "TaxAmount", "FinalTotal")
                    ' Once a return's StsPInv is 1, the '0' test in GET_PRET1's invoice filter no
                    ' longer matches it. From then on the return appears there only while some
                    ' line still has quantity left.
                    strSQL = strSQL & SQL_DELI & " UPDATE T_PurchaseReturn SET StsPInv= 1 WHERE PRetNo=" & b.P(.Rows(lnRow).Item("PRetNo"))
                Next
            End With

            With pi_dsDataPRetDet.Tables(0)
                For lnRow = 0 To .Rows.Count - 1
                    ' GET_PRET1 and GET_PRET2 sum these T_PInvReturnDetail quantities for each
                    ' return and item. For example, 4 invoiced against 10 returned leaves 6 that
                    ' can still be invoiced.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                             PurchInsertSQL(b, "T_PInvReturnDetail", pi_dsDataPRetDet.Tables(0), lnRow, "PInvNo", "PRetNo", "ItemID", "ItemName", _
                                            "UOM", "Qty", "Price", "DiscRate", "DiscAmount", "Total")
                Next
            End With

            ' All statements go to the batch in one Add and one Exec, and the result is the
            ' Boolean that Exec reports for the whole text.
            b.Add(strSQL)
            INSERT_PINV = b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_PINV = False
        End Try
    End Function

#End Region

End Class
