' Loads a batch of chosen purchase returns into the form. For each return number in the passed
' DataSet that is not already in grid dg3, it fetches the return header by number and supplier ID,
' appends one dg3 row, then appends that return's item lines to the first table of dsDataItemPRet.
' Header and item rows are linked only by the PRetNo text. After each added return, InsertTotal
' and dg3_CurrentCellChanged run against the rows just added. Nothing loads while the supplier
' name box is blank.
Imports System.io
Imports System.Data.SqlClient
Imports QuadeTo.modProcess
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic

Partial Public Class frmTrn_PurchInvDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the loop finishes, and False on a blank supplier name, an empty input
    ''' table or any exception; the Boolean comes back boxed as Object. Rows added before an
    ''' exception stay in dg3 and dsDataItemPRet.
    ''' </summary>
    Private Function GetPRetInfoMultiple(ByVal pi_dsPRet As DataSet) As Object
        Dim _ClsTran As New clsTransaction
        Dim _dsPRet As DataSet
        Dim _ds As DataSet
        Dim _angka As Integer
        Dim _rowIdx As Integer
        Dim _pRetNo As String
        Dim _trnDate As String
        Dim _Date As String

        Try

            If Trim(txtSuppName.Text) = "" Then
                Return False
            End If
            ' An input table with zero rows gives False rather than True, so callers cannot tell
            ' it apart from a failure.
            If pi_dsPRet.Tables(0).Rows.Count <= 0 Then
                Return False
            End If

            For i As Integer = 0 To pi_dsPRet.Tables(0).Rows.Count - 1

                Dim isExist As Boolean = False
                If dg3.RowCount > 0 Then
                    For j As Integer = 0 To dg3.RowCount - 1
                        ' A return counts as already listed when its trimmed number matches the
                        ' PRetNo column of any dg3 row; such returns are not loaded again.
                        If Trim(pi_dsPRet.Tables(0).Rows(i).Item("PRetNo")) = Trim(dg3.Item(GCol3.iPRetNo, j).Value & "") Then
                            isExist = True
                            Exit For
                        End If
                    Next
                End If

                _pRetNo = Trim(pi_dsPRet.Tables(0).Rows(i).Item("PRetNo"))
                If isExist = False Then
                    ' The header is looked up by the trimmed return number and txtSuppID; if the
                    ' lookup yields no rows, nothing is added for that return and the loop moves
                    ' on.
                    _dsPRet = _ClsTran.GET_PRET1("", "", Trim(_pRetNo), "", Trim(txtSuppID.Text), "", "", 1, "", 1, True)
                    Dim _dtPRet As DataTable = _dsPRet.Tables(0)
                    If _dtPRet.Rows.Count > 0 Then
                        ' The target row index is the row count taken before Rows.Add, so with 3
                        ' rows present the new values go to row 3.
                        _angka = dg3.RowCount
                        dg3.Rows.Add()

                        dg3.Item(GCol3.iPRetNo, _angka).Value = Trim(_dtPRet.Rows(0)("PRetNo"))
                        ' _trnDate holds the return number, not a date; it is written to each item
                        ' row's PRetNo below to tie the items to this header row.
                        _trnDate = Trim(_dtPRet.Rows(0)("PRetNo"))
                        dg3.Item(GCol3.PRetDate, _angka).Value = Format(_dtPRet.Rows(0)("PRetDate"), "dd-MMM-yyyy")
                        dg3.Item(GCol3.iBranchID, _angka).Value = Trim(_dtPRet.Rows(0)("BranchID"))
                        dg3.Item(GCol3.BranchName, _angka).Value = Trim(_dtPRet.Rows(0)("BranchName"))
                        dg3.Item(GCol3.iGRNo, _angka).Value = Trim(pc_FixNull(_dtPRet.Rows(0)("GRNo"), "") & "")
                        ' A null GRDate becomes an empty cell instead of being passed to Format.
                        If IsDBNull(_dtPRet.Rows(0)("GRDate")) Then
                            _Date = ""
                        Else
                            _Date = Format(_dtPRet.Rows(0)("GRDate"), "dd-MMM-yyyy")
                        End If
                        dg3.Item(GCol3.GRDate, _angka).Value = _Date
                        dg3.Item(GCol3.Remark, _angka).Value = Trim(_dtPRet.Rows(0)("Remark"))
                        ' Amounts get thousands separators and two decimals, e.g. 1234.5 shows as
                        ' 1,234.50; rates use 0.00 without grouping.
                        dg3.Item(GCol3.TotalTransc, _angka).Value = Format(_dtPRet.Rows(0)("TotalTransaction"), "#,##0.00")
                        dg3.Item(GCol3.iDiscRate, _angka).Value = Format(_dtPRet.Rows(0)("DiscRate"), "0.00")
                        dg3.Item(GCol3.iDiscAmount, _angka).Value = Format(_dtPRet.Rows(0)("DiscAmount"), "#,##0.00")
                        dg3.Item(GCol3.iDiscAmount1, _angka).Value = Format(_dtPRet.Rows(0)("DiscAmount1"), "#,##0.00")
                        dg3.Item(GCol3.iTaxRate, _angka).Value = Format(_dtPRet.Rows(0)("TaxRate"), "0.00")
                        dg3.Item(GCol3.iTaxAmount, _angka).Value = Format(_dtPRet.Rows(0)("TaxAmount"), "#,##0.00")
                        dg3.Item(GCol3.iFinalAmount, _angka).Value = Format(_dtPRet.Rows(0)("FinalAmount"), "#,##0.00")

                        _ds = _ClsTran.GET_PRET2(Trim(_pRetNo), "", "", True)
                        Dim _dt2 As DataTable = _ds.Tables(0)
                        If _dt2.Rows.Count > 0 Then
                            ' _rowIdx starts at the item table's current end and advances after
                            ' each Rows.Add, so each item fills the row just appended; with 5
                            ' existing rows the first item goes to index 5. _angka is reused here
                            ' as the item counter.
                            _rowIdx = dsDataItemPRet.Tables(0).Rows.Count
                            For _angka = 0 To _dt2.Rows.Count - 1
                                dsDataItemPRet.Tables(0).Rows.Add()
                                dsDataItemPRet.Tables(0).Rows(_rowIdx).Item("PRetNo") = _trnDate
                                dsDataItemPRet.Tables(0).Rows(_rowIdx).Item("ItemID") = Trim(_dt2.Rows(_angka).Item("ItemID"))
                                dsDataItemPRet.Tables(0).Rows(_rowIdx).Item("ItemName") = Trim(_dt2.Rows(_angka).Item("ItemName"))
                                ' The "#,##0" pattern rounds the quantity to a whole number in the
                                ' stored text.
                                dsDataItemPRet.Tables(0).Rows(_rowIdx).Item("Qty") = Format(_dt2.Rows(_angka).Item("Qty"), "#,##0")
                                dsDataItemPRet.Tables(0).Rows(_rowIdx).Item("UOM") = Trim(_dt2.Rows(_angka).Item("UOM"))
                                dsDataItemPRet.Tables(0).Rows(_rowIdx).Item("Price") = Format(_dt2.Rows(_angka).Item("Price"), "#,##0.00")
                                dsDataItemPRet.Tables(0).Rows(_rowIdx).Item("DiscRate") = Format(_dt2.Rows(_angka).Item("DiscRate"), "0.00")
                                dsDataItemPRet.Tables(0).Rows(_rowIdx).Item("DiscAmount") = Format(_dt2.Rows(_angka).Item("DiscAmount"), "#,##0.00")
                                ' TotalAmount is filled from the source DetailAmount column.
                                dsDataItemPRet.Tables(0).Rows(_rowIdx).Item("TotalAmount") = Format(_dt2.Rows(_angka).Item("DetailAmount"), "#,##0.00")
                                _rowIdx = _rowIdx + 1
                            Next
                        End If
                        _dt2 = Nothing
                        ' This and the next call run once per newly added return, after its items
                        ' are in dsDataItemPRet.
                        InsertTotal(0, 0, 0)
                        dg3_CurrentCellChanged(dg3, Nothing)
                    End If
                    _dtPRet = Nothing
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
