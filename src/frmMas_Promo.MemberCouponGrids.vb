' Fills two checkbox grids on the promo form, one for member groups and one for coupon groups.
' Each grid is loaded from a clsTransaction query filtered by the promo ID and a filter text box.
' A form-level dataset keeps the tick states: a grid row takes its Selected flag from the stored
' row with the same ID, and any ID not yet stored is appended using the database STS value. Each
' routine calls its sync routine before clearing and reloading its grid.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmMas_Promo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dgGroupM for the current filter text. Column 0 holds the tick, column 1 the ID and
    ''' column 2 the name.
    ''' </summary>
    Private Sub InsertGridGroupM()
        Dim trans As New clsTransaction
        Dim ds As DataSet
        Try

            Call syncPromoGroupMDataset()

            ' Both arguments are trimmed. The first table of the result must have STS,
            ' GroupMemberID and GroupMemberName columns.
            ds = trans.GET_PROMOGRPMBRANDNEW(Trim(txtID.Text), Trim(txtFilterGroupM.Text))
            dgGroupM.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' The grid was just cleared and one row is added per pass, so grid row i
                    ' matches source row i.
                    For i = 0 To .Rows.Count - 1

                        Dim intNewRow As Integer
                        Dim blnFound As Boolean

                        dgGroupM.Rows.Add()
                        ' Default tick comes from the database: STS equal to 1 gives True, and any
                        ' other value gives False.
                        dgGroupM.Item(0, i).Value = IIf(.Rows(i).Item("STS") = 1, True, False)
                        dgGroupM.Item(1, i).Value = Trim(.Rows(i).Item("GroupMemberID"))
                        dgGroupM.Item(2, i).Value = Trim(.Rows(i).Item("GroupMemberName"))
                        blnFound = False
                        ' Linear search of the stored rows by ID. A stored Selected value
                        ' overrides the STS default, so STS 1 with stored Selected 0 shows
                        ' unticked.
                        For ctr As Integer = 0 To dsDataPromoGroupM.Tables(0).Rows.Count - 1
                            ' Stored IDs are saved trimmed, so they are compared with the trimmed
                            ' source ID.
                            If dsDataPromoGroupM.Tables(0).Rows(ctr).Item("GroupMemberID") = Trim(.Rows(i).Item("GroupMemberID")) Then
                                dgGroupM.Item(0, i).Value = IIf(dsDataPromoGroupM.Tables(0).Rows(ctr).Item("Selected") = 1, True, False)
                                blnFound = True
                                Exit For
                            End If
                        Next
                        If blnFound = False Then
                            ''Add New Row
                            intNewRow = dsDataPromoGroupM.Tables(0).Rows.Count
                            dsDataPromoGroupM.Tables(0).Rows.Add()
                            dsDataPromoGroupM.Tables(0).Rows(intNewRow).Item("Selected") = IIf(.Rows(i).Item("STS") = 1, 1, 0)
                            dsDataPromoGroupM.Tables(0).Rows(intNewRow).Item("GroupMemberID") = Trim(.Rows(i).Item("GroupMemberID"))
                            dsDataPromoGroupM.Tables(0).Rows(intNewRow).Item("GroupMemberName") = Trim(.Rows(i).Item("GroupMemberName"))
                        End If

                    Next

                End If
            End With
            trans = Nothing
            ds = Nothing

        Catch ex As Exception
            ' The error is shown and swallowed, which can leave the grid partly filled.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            trans = Nothing
            ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as InsertGridGroupM for coupon groups, using dgCouponGrp,
    ''' dsDataPromoCouponGrp and the CouponGroupID and CouponGroupName columns.
    ''' </summary>
    Private Sub InsertGridCouponGrp()
        Dim trans As New clsTransaction
        Dim ds As DataSet
        Try

            Call syncPromoCouponGrpDataset()

            ds = trans.GET_PROMOCOUPONGRPANDNEW(Trim(txtID.Text), Trim(txtFilterCouponGrp.Text))
            dgCouponGrp.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1

                        Dim intNewRow As Integer
                        Dim blnFound As Boolean

                        dgCouponGrp.Rows.Add()
                        dgCouponGrp.Item(0, i).Value = IIf(.Rows(i).Item("STS") = 1, True, False)
                        dgCouponGrp.Item(1, i).Value = Trim(.Rows(i).Item("CouponGroupID"))
                        dgCouponGrp.Item(2, i).Value = Trim(.Rows(i).Item("CouponGroupName"))
                        blnFound = False
                        For ctr As Integer = 0 To dsDataPromoCouponGrp.Tables(0).Rows.Count - 1
                            ' A match by trimmed ID lets the stored Selected value replace the STS
                            ' tick.
                            If dsDataPromoCouponGrp.Tables(0).Rows(ctr).Item("CouponGroupID") = Trim(.Rows(i).Item("CouponGroupID")) Then
                                dgCouponGrp.Item(0, i).Value = IIf(dsDataPromoCouponGrp.Tables(0).Rows(ctr).Item("Selected") = 1, True, False)
                                blnFound = True
                                Exit For
                            End If
                        Next
                        If blnFound = False Then
                            ''Add New Row
                            intNewRow = dsDataPromoCouponGrp.Tables(0).Rows.Count
                            dsDataPromoCouponGrp.Tables(0).Rows.Add()
                            dsDataPromoCouponGrp.Tables(0).Rows(intNewRow).Item("Selected") = IIf(.Rows(i).Item("STS") = 1, 1, 0)
                            dsDataPromoCouponGrp.Tables(0).Rows(intNewRow).Item("CouponGroupID") = Trim(.Rows(i).Item("CouponGroupID"))
                            dsDataPromoCouponGrp.Tables(0).Rows(intNewRow).Item("CouponGroupName") = Trim(.Rows(i).Item("CouponGroupName"))
                        End If

                    Next

                End If
            End With
            trans = Nothing
            ds = Nothing

        Catch ex As Exception
            ' Errors are reported but not rethrown, so the caller carries on.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            trans = Nothing
            ds = Nothing
        End Try
    End Sub

End Class
