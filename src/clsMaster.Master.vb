Partial Public Class clsMaster
    ' Master-data calls that the master forms use and no other clsMaster part holds. Written in
    ' the style of their UPDATE_ counterparts: one batch of statements joined by SQL_DELI.

    ''' <summary>
    ''' One INSERT statement for the given columns of a row, values as parameters of pi_batch.
    ''' </summary>
    Private Function MasterInsertSQL(ByVal pi_batch As clsSqlBatch, ByVal pi_strTable As String, ByVal pi_row As DataRow, ByVal ParamArray pi_strCols() As String) As String
        ' Values are read from pi_row by column name in the order given, so the VALUES list lines
        ' up with the column list at 201; a name missing from the row's table makes Item throw,
        ' and the caller's Catch then returns False.
        Dim lc_strVal As String = ""
        For Each lc_strCol As String In pi_strCols
            lc_strVal = lc_strVal & IIf(lc_strVal = "", "", ", ") & pi_batch.P(pi_row.Item(lc_strCol))
        Next
        ' Table and column names go into the SQL text as they stand, and only the values go
        ' through P.
        Return " INSERT INTO " & pi_strTable & "(" & Join(pi_strCols, ", ") & ") VALUES (" & lc_strVal & ")"
    End Function

    ''' <summary>
    ''' Inserts a new item with its units, zone prices and regions (same rows as UPDATE_ITEM).
    ''' </summary>
    Public Function INSERT_ITEM(ByVal pi_dsData As DataSet, ByVal pi_dsDataUnit As DataSet, ByVal pi_dsDataZone As DataSet, ByVal pi_dsDataRegion As DataSet) As Boolean
        Dim strSQL As String = ""
        ' One batch receives every value through P and, at the end, the whole statement text, so
        ' the values and the SQL that refers to them belong to the same clsSqlBatch and must not
        ' be split across batches.
        Dim b As New clsSqlBatch
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' Only the first row is inserted, and any further rows are ignored. If the
                    ' table is empty, strSQL stays empty and the child rows below are still
                    ' inserted without an item row.
                    strSQL = MasterInsertSQL(b, "I_Item", .Rows(0), "ItemId", "ItemName", "ItemStructName", "Barcode1", "Barcode2", "Barcode3",
                                             "CategoryId", "ItemType", "BaseUOM", "QtyMultiplyOrder", "UOMOrder", "Active", "OpenPrice",
                                             "Konversi", "PPN", "BOM", "StatusItem", "Point", "StsPO", "StsSO",
                                             "EntryUser", "EntryDate", "UpdateUser", "UpdateDate")
                End If
            End With
            For Each r As DataRow In pi_dsDataUnit.Tables(0).Rows
                ' The IIf keeps a delimiter from leading the text. For example, one item, two
                ' units, one zone and no regions give four statements joined by three SQL_DELI.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) &
                         MasterInsertSQL(b, "I_ItemUnit", r, "ItemId", "UOM", "Factor", "Length", "Width", "Height", "SizeUnit",
                                         "Netto", "Bruto", "WeightUnit", "UpdateUser", "UpdateDate")
            Next
            For Each r As DataRow In pi_dsDataZone.Tables(0).Rows
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) &
                         MasterInsertSQL(b, "I_ItemZone", r, "ItemId", "ZoneID", "SellingPrice", "StsPO", "StsSO",
                                         "EntryUser", "EntryDate", "UpdateUser", "UpdateDate")
            Next
            For Each r As DataRow In pi_dsDataRegion.Tables(0).Rows
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) &
                         MasterInsertSQL(b, "I_ItemRegion", r, "ItemId", "RegionID", "UpdateUser", "UpdateDate")
            Next
            ' The whole joined text is added once and run by one Exec, whose result is returned.
            ' When every table is empty, an empty text is still added and run.
            b.Add(strSQL)
            Return b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts a new supplier with its price list and areas (same rows as UPDATE_SUPPLIER).
    ''' </summary>
    Public Function INSERT_SUPPLIER(ByVal pi_dsData As DataSet, ByVal pi_dsDataPriceList As DataSet, ByVal pi_dsDataSupArea As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim b As New clsSqlBatch
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' Only the first supplier row is used, as in INSERT_ITEM; price-list and area
                    ' rows are added after it in that order.
                    strSQL = MasterInsertSQL(b, "M_Supplier", .Rows(0), "SupplierId", "SupplierName", "RegisterDate", "ContractDate", "PICName",
                                             "Address", "SubRegionID", "Phone1", "Phone2", "Fax1", "Fax2", "Email1", "Email2", "Email3",
                                             "NPWPNo", "NPWPName", "NPWPAddress", "BankId", "NoRekening", "NamaRekening", "TermOfPayment",
                                             "PPN", "Discount", "Remark", "Active", "EntryUser", "EntryDate", "UpdateUser", "UpdateDate")
                End If
            End With
            For Each r As DataRow In pi_dsDataPriceList.Tables(0).Rows
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) &
                         MasterInsertSQL(b, "M_PriceList", r, "SupplierID", "ItemId", "StartDate", "EndDate", "DiscountRate", "Price",
                                         "QtyMultiplyOrder", "UOMOrder", "UpdateUser", "UpdateDate")
            Next
            For Each r As DataRow In pi_dsDataSupArea.Tables(0).Rows
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) &
                         MasterInsertSQL(b, "M_SupplierArea", r, "SupplierID", "SubRegionID", "RegionID", "Active", "UpdateUser", "UpdateDate")
            Next
            b.Add(strSQL)
            Return b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

End Class
