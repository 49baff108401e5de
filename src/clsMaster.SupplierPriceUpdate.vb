' Builds and runs SQL batches that rewrite a supplier's price list and service areas in the master
' tables. Each public function assembles one string of statements and hands the whole string to
' modDataAccess.da_ExecSQL in a single call, returning its result. Values from DataSet rows or
' parameters pass through modProcess.pc_StrToSQL before they are spliced into the text. Within
' each batch, deletes come before inserts for the same supplier so the fresh rows survive. Any
' exception while building or running the batch is shown in a message box and turned into False.
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Xml.Serialization
Imports Newtonsoft.Json

Partial Public Class clsMaster
    ''' <summary>
    ''' Replaces a supplier's price list with the rows of the first table. The delete is keyed on
    ''' row 0's SupplierID, but each insert takes the SupplierID of its own row, so a row for
    ''' another supplier would be added without that supplier's old rows being removed.
    ''' </summary>
    Public Function UPDATE_PRICELIST(ByVal pi_dsData As DataSet) As Boolean
        Dim strSQL As String = ""

        Try
            With pi_dsData.Tables(0)
                ' With no rows, nothing is appended and strSQL is still empty when it reaches
                ' da_ExecSQL at the end, so the result then depends on what da_ExecSQL does with
                ' that.
                If .Rows.Count > 0 Then
                    'DELETE FORMER DATA

                    strSQL = "DELETE FROM M_PriceList WHERE SupplierID = " & modProcess.pc_StrToSQL(.Rows(0).Item("SupplierID"))

                    ' The delete already sits in strSQL, so the IIf test is false on every pass
                    ' and each insert is preceded by SQL_DELI. With two rows the batch reads
                    ' DELETE, SQL_DELI, INSERT, SQL_DELI, INSERT.
                    For i As Integer = 0 To .Rows.Count - 1
                        strSQL = strSQL & _
                        IIf(strSQL = "", "", SQL_DELI) & _
                        " INSERT INTO " & "M_PriceList" & _
                        "(" & _
                            "SupplierID" & ", " & _
                            "ItemId" & ", " & _
                            "StartDate" & ", " & _
                            "EndDate" & ", " & _
                            "DiscountRate" & ", " & _
                            "Price" & ", " & _
                            "QtyMultiplyOrder" & ", " & _
                            "UOMOrder" & ", " & _
                            "UpdateUser" & ", " & _
                            "UpdateDate" & _
                        ") VALUES (" & _
                            modProcess.pc_StrToSQL(.Rows(i).Item("SupplierID")) & ", " & _
                            modProcess.pc_StrToSQL(.Rows(i).Item("ItemId")) & ", " & _
                            modProcess.pc_StrToSQL(.Rows(i).Item("StartDate")) & ", " & _
                            modProcess.pc_StrToSQL(.Rows(i).Item("EndDate")) & ", " & _
                            modProcess.pc_StrToSQL(.Rows(i).Item("DiscountRate")) & ", " & _
                            modProcess.pc_StrToSQL(.Rows(i).Item("Price")) & ", " & _
                            modProcess.pc_StrToSQL(.Rows(i).Item("QtyMultiplyOrder")) & ", " & _
                            modProcess.pc_StrToSQL(.Rows(i).Item("UOMOrder")) & ", " & _
                            modProcess.pc_StrToSQL(.Rows(i).Item("UpdateUser")) & ", " & _
                            modProcess.pc_StrToSQL(.Rows(i).Item("UpdateDate")) & _
                        ")"
                    Next
                End If
            End With

            ' The delete and all the inserts go to the server in this one call, so the old list is
            ' removed in the same call that adds the new one.
            UPDATE_PRICELIST = modDataAccess.da_ExecSQL(strSQL)
        Catch ex As Exception
            ' This catches errors from building the text, such as a row missing one of the named
            ' columns, as well as any exception thrown out of da_ExecSQL.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Saves a supplier's header row together with its full price list and area list. Three tables
    ''' feed one batch in a fixed order: the UPDATE of M_Supplier, the DELETE of its M_PriceList and
    ''' M_SupplierArea rows, then the price list inserts and the area inserts.
    ''' </summary>
    Public Function UPDATE_SUPPLIER(ByVal pi_dsData As DataSet, ByVal pi_dsDataPriceList As DataSet, ByVal pi_dsDataSupArea As DataSet) As Boolean
        Dim strSQL As String = ""

        Try
            'SUPPLIER
            With pi_dsData.Tables(0)
                ' Only row 0 is read. When this table is empty, no update and no deletes are
                ' written, yet the inserts below are still appended and add to whatever rows the
                ' supplier already has.
                If .Rows.Count > 0 Then
                    ' strSQL is empty before this assignment, so the update opens the batch
                    ' without a leading separator.
                    strSQL = "UPDATE " & "M_Supplier" & " SET " & _
                             "SupplierName" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("SupplierName")) & ", " & _
                             "RegisterDate" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("RegisterDate")) & ", " & _
                             "ContractDate" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("ContractDate")) & ", " & _
                             "PICName" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("PICName")) & ", " & _
                             "Address" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Address")) & ", " & _
                             "SubRegionID" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("SubRegionID")) & ", " & _
                             "Phone1" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Phone1")) & ", " & _
                             "Phone2" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Phone2")) & ", " & _
                             "Fax1" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Fax1")) & ", " & _
                             "Fax2" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Fax2")) & ", " & _
                             "Email1" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Email1")) & ", " & _
                             "Email2" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Email2")) & ", " & _
                             "Email3" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Email3")) & ", " & _
                             "NPWPNo" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("NPWPNo")) & ", " & _
                             "NPWPName" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("NPWPName")) & ", " & _
                             "NPWPAddress" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("NPWPAddress")) & ", " & _
                             "BankId" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("BankId")) & ", " & _
                             "NoRekening" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("NoRekening")) & ", " & _
                             "NamaRekening" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("NamaRekening")) & ", " & _
                             "TermOfPayment" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("TermOfPayment")) & ", " & _
                             "PPN" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("PPN")) & ", " & _
                             "Discount" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Discount")) & ", " & _
                             "Remark" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Remark")) & ", " & _
                             "Active" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("Active")) & ", " & _
                             "UpdateUser" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                             "UpdateDate" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("UpdateDate")) & " WHERE " & "SupplierId" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("SupplierId"))

                    'DELETE FORMER DATA
                    strSQL = strSQL & _
                                IIf(strSQL = "", "", SQL_DELI) & _
                                " DELETE FROM " & "M_PriceList" & " WHERE " & _
                                "SupplierID" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("SupplierId"))
                    ' Both deletes are keyed on the header row's SupplierId and must stay ahead of
                    ' the inserts, because placed after them they would wipe out the rows just
                    ' added.
                    strSQL = strSQL & _
                                IIf(strSQL = "", "", SQL_DELI) & _
                                " DELETE FROM " & "M_SupplierArea" & " WHERE " & _
                                "SupplierID" & "=" & modProcess.pc_StrToSQL(.Rows(0).Item("SupplierId"))
                End If
            End With

            'PRICELIST
            With pi_dsDataPriceList.Tables(0)
                ' Each inserted row carries its own SupplierID rather than the header's, so a row
                ' for another supplier is inserted without a matching delete.
                If .Rows.Count > 0 Then
                    ' The IIf check matters when the header table was empty: the first insert then
                    ' starts the string with no separator, and every later statement gets
                    ' SQL_DELI.
                    For i As Integer = 0 To .Rows.Count - 1
                        strSQL = strSQL & _
                                 IIf(strSQL = "", "", SQL_DELI) & _
                                 " INSERT INTO " & "M_PriceList" & _
                                 "(" & _
                                     "SupplierID" & ", " & _
                                     "ItemId" & ", " & _
                                     "StartDate" & ", " & _
                                     "EndDate" & ", " & _
                                     "DiscountRate" & ", " & _
                                     "Price" & ", " & _
                                     "QtyMultiplyOrder" & ", " & _
                                     "UOMOrder" & ", " & _
                                     "UpdateUser" & ", " & _
                                     "UpdateDate" & _
                                 ") VALUES (" & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("SupplierID")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("ItemId")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("StartDate")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("EndDate")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("DiscountRate")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("Price")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("QtyMultiplyOrder")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("UOMOrder")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("UpdateUser")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("UpdateDate")) & _
                                 ")"
                    Next
                End If
            End With

            'SUPPLIER AREA
            With pi_dsDataSupArea.Tables(0)
                ' When the header row was present, an empty area table leaves the supplier with no
                ' M_SupplierArea rows at all, since the delete above runs in the same batch.
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        strSQL = strSQL & _
                                 IIf(strSQL = "", "", SQL_DELI) & _
                                 " INSERT INTO " & "M_SupplierArea" & _
                                 "(" & _
                                     "SupplierID" & ", " & _
                                     "SubRegionID" & ", " & _
                                     "RegionID" & ", " & _
                                     "Active" & ", " & _
                                     "UpdateUser" & ", " & _
                                     "UpdateDate" & _
                                 ") VALUES (" & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("SupplierID")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("SubRegionID")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("RegionID")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("Active")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("UpdateUser")) & ", " & _
                                     modProcess.pc_StrToSQL(.Rows(i).Item("UpdateDate")) & _
                                 ")"
                    Next
                End If
            End With

            ' The whole batch runs in one call. If all three tables are empty, strSQL is still
            ' empty at this point.
            UPDATE_SUPPLIER = modDataAccess.da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Removes every price list row for the given supplier. strSQL is empty when the IIf is
    ''' evaluated, so no separator is added and the batch is the single DELETE.
    ''' </summary>
    Public Function DELETE_PRICELIST(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""

        Try
            strSQL = _
                strSQL & _
                IIf(strSQL = "", "", SQL_DELI) & _
                "DELETE FROM " & "M_PriceList" & _
                " WHERE " & _
                    "SupplierID" & "=" & modProcess.pc_StrToSQL(pi_strID)

            DELETE_PRICELIST = modDataAccess.da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Copies the pending rows for one supplier from M_PriceListAuto into M_PriceList, then marks
    ''' them as applied. Pending rows are those with Active = 0, and they replace the whole current
    ''' list, stamped with G_strUserID and the server time.
    ''' </summary>
    Public Function UPDATE_PRICELIST_AUTO(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""

        Try
            ' All existing price list rows for the supplier go first, even when M_PriceListAuto
            ' has no pending rows. In that case the insert copies nothing and the supplier's price
            ' list ends empty.
            strSQL = "DELETE FROM M_PriceList WHERE SupplierID=" & modProcess.pc_StrToSQL(pi_strID)

            ' Statements here are joined by a leading space rather than SQL_DELI. The SELECT keeps
            ' the staged values but replaces UpdateUser and UpdateDate with constant expressions
            ' aliased to those column names.
            strSQL = strSQL & _
                " INSERT INTO M_PriceList(SupplierID, ItemId, StartDate, EndDate, " & _
                "DiscountRate, Price, QtyMultiplyOrder, UOMOrder, " & _
                "UpdateUser, UpdateDate) " & _
                "SELECT SupplierID, ItemId, StartDate, EndDate, " & _
                "DiscountRate, Price, QtyMultiplyOrder, UOMOrder, " & _
                            modProcess.pc_StrToSQL(G_strUserID) & " UpdateUser, " & _
                            modProcess.pc_StrToSQL(modProcess.pc_GetServerDateTime()) & " UpdateDate " & _
                    "FROM M_PriceListAuto WHERE SupplierID=" & modProcess.pc_StrToSQL(pi_strID) & " AND Active= 0 "

            ' This must follow the insert, because once Active is 1 the insert's Active = 0 filter
            ' would match nothing. The WHERE clause has no Active test, so every staged row for
            ' the supplier is set to 1, not only those just copied. pc_GetServerDateTime is called
            ' again here, separately from the call in the insert.
            strSQL = strSQL & _
                    " UPDATE M_PriceListAuto SET " & _
                    "Active=1, " & _
                            "UpdateUser=" & modProcess.pc_StrToSQL(G_strUserID) & ", " & _
                            "UpdateDate=" & modProcess.pc_StrToSQL(modProcess.pc_GetServerDateTime()) & _
                    " WHERE SupplierID=" & modProcess.pc_StrToSQL(pi_strID)

            UPDATE_PRICELIST_AUTO = modDataAccess.da_ExecSQL(strSQL)
        Catch ex As Exception
            ' Exceptions from G_strUserID handling or pc_GetServerDateTime while the text is built
            ' also end here, and in that case nothing is sent to da_ExecSQL.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

            Return False
        End Try

    End Function
End Class
