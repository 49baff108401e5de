' Applies bundling promotions to a point-of-sale cart. PromoBundling loads the promos valid for
' the branch, date, time, day, member and coupon group. It skips those whose limit is reached or
' whose coupon group does not fit, and checks that the cart holds every item of each bundle in its
' required quantity. For each bundle that fits, it takes whole multiples of the bundle, capped by
' the promo's maximum, out of the cart rows in pi_dsData. It then adds matching promo rows to the
' form's dsDataGrid. Because cart quantities are reduced in place, promos later in the list only
' see what earlier ones left.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Management
Imports System.Net.Mail
Imports Newtonsoft.Json

Imports System.Security.Cryptography
Imports ADODB
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Json
Imports System.Drawing
Imports System.ServiceModel

Partial Public Class frmTrn_POSPayment
    Inherits System.Windows.Forms.Form

#Region " Promo Process "
    '================================17 Jun 2021
    Private Sub PromoBundling(ByRef pi_dsData As DataSet, ByVal dtDate As Date, ByVal dtTime As Date, ByVal intDay As Integer, Optional ByVal pi_strPromoNo As String = "")
        Dim clsTrans As New clsTransaction
        Dim strNewPromoNo As String = ""
        ' pi_strPromoNo defaults to empty. The query also takes the member group, member and
        ' coupon group held by the form.
        Dim dsPromo As DataSet = clsTrans.GET_PROMOBUNDLING_POS(pi_strPromoNo, G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
        If dsPromo.Tables(0).Rows.Count > 0 Then
            strNewPromoNo = ""
            For J As Integer = 0 To dsPromo.Tables(0).Rows.Count - 1
                ' Rows flagged OverLimit = 1 are never applied.
                If dsPromo.Tables(0).Rows(J).Item("OverLimit") = 1 Then
                    ' strNewPromoNo is only set here. So repeated over-limit rows for the same
                    ' promo show the message once, unless a different over-limit promo came
                    ' between them.
                    If Not strNewPromoNo = Trim(dsPromo.Tables(0).Rows(J).Item("PromoNo")) Then
                        strNewPromoNo = Trim(dsPromo.Tables(0).Rows(J).Item("PromoNo"))
                        MsgBox("Maximum promo limit " & Trim(dsPromo.Tables(0).Rows(J).Item("PromoName")) & " for " & m_strMemberName & " has been reached!", MsgBoxStyle.Information, "Promo Not Available")
                    End If
                    Continue For
                End If

                Dim blnPromo As Boolean = False
                Dim dsPromoDet As DataSet = clsTrans.GET_PROMOBUNDLINGDET_POS(Trim(dsPromo.Tables(0).Rows(J).Item("PromoNo")), "", G_strBranchID)
                ' intMaxKel starts as the promo's maximum number of bundle multiples and is
                ' lowered below to what the cart can cover.
                Dim intMaxKel As Integer = dsPromo.Tables(0).Rows(J).Item("MaksimalKelipatan")
                Dim dblBundlingPrice As Double = dsPromo.Tables(0).Rows(J).Item("Amount")
                Dim intJ As Integer
                If dsPromoDet.Tables(0).Rows.Count > 0 Then
                    If pi_dsData.Tables(0).Rows.Count > 0 Then
                        Dim dsCoupon As DataSet
                        ' A row with a blank promo number ends the whole promo loop, not just this
                        ' row.
                        If Not Trim(dsPromo.Tables(0).Rows(J).Item("PromoNo")) = "" Then
                            dsCoupon = clsTrans.GET_PROMOCOUPONGRP(Trim(dsPromo.Tables(0).Rows(J).Item("PromoNo")), False, "")
                            If dsCoupon.Tables(0).Rows.Count > 0 Then
                                ' Only the first coupon group row is checked. When it matches the
                                ' member's coupon group but belongs to another promo number, this
                                ' promo is passed over. On the last row, Exit For and Continue For
                                ' end the same way.
                                If Trim(dsCoupon.Tables(0).Rows(0).Item("CouponGroupID")) = m_strGrpCouponID Then
                                    If Not Trim(dsCoupon.Tables(0).Rows(0).Item("PromoNo")) = Trim(dsPromo.Tables(0).Rows(J).Item("PromoNo")) Then
                                        If J <> dsPromo.Tables(0).Rows.Count - 1 Then
                                            Continue For
                                        Else
                                            Exit For
                                        End If
                                    End If
                                Else
                                    ' When the groups differ and the member has no coupon group,
                                    ' all remaining promos are abandoned. A member with a
                                    ' different non-empty group falls through to the item check.
                                    If Not Trim(dsCoupon.Tables(0).Rows(0).Item("CouponGroupID")) = m_strGrpCouponID Then
                                        If m_strGrpCouponID = "" Then
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            Exit For
                        End If

                        Dim blnBundleShort As Boolean = False
                        For I As Integer = 0 To dsPromoDet.Tables(0).Rows.Count - 1
                            ' Only the first cart row with the item's ID is looked at in this
                            ' check. The filter value is passed through pc_StrToSQL.
                            Dim drCartRows As DataRow() = pi_dsData.Tables(0).Select("ItemID=" & pc_StrToSQL(Trim(dsPromoDet.Tables(0).Rows(I).Item("ItemID"))))
                            If drCartRows.Length > 0 Then
                                If drCartRows(0).Item("Qty") >= dsPromoDet.Tables(0).Rows(I).Item("Qty") Then
                                    ' Lowers intMaxKel until the cart covers that many multiples,
                                    ' never below 1. The value carries over to the next detail
                                    ' item, so it ends as the smallest whole multiple across the
                                    ' bundle. Example: maximum 3, bundle needs 2 of an item, cart
                                    ' holds 5. Since 5 < 6 it drops to 2, then 5 < 4 fails, so 2
                                    ' bundles.
                                    Do While drCartRows(0).Item("Qty") < dsPromoDet.Tables(0).Rows(I).Item("Qty") * intMaxKel
                                        If intMaxKel > 1 Then intMaxKel = intMaxKel - 1 Else Exit Do
                                    Loop
                                Else
                                    ' A missing item or too small a quantity disqualifies the
                                    ' whole bundle.
                                    blnBundleShort = True
                                    Exit For
                                End If
                            Else
                                blnBundleShort = True
                                Exit For
                            End If
                        Next

                        If blnBundleShort = False Then
                            blnPromo = True
                        End If
                    End If
                End If

                If blnPromo Then
                    ' The detail rows are fetched again before applying the bundle.
                    dsPromoDet = clsTrans.GET_PROMOBUNDLINGDET_POS(Trim(dsPromo.Tables(0).Rows(J).Item("PromoNo")), "", G_strBranchID)
                    'Get Item Promo yg dpt di launch automatic
                    'Siapkan promo utk ditampilkan

                    If dsPromoDet.Tables(0).Rows.Count > 0 Then
                        Dim dblPromoQty As Double = 0
                        For I As Integer = 0 To dsPromoDet.Tables(0).Rows.Count - 1
                            ' Every cart row matching the item is processed here, and each can
                            ' take up to intMaxKel multiples.
                            For k As Integer = 0 To pi_dsData.Tables(0).Rows.Count - 1
                                If dsPromoDet.Tables(0).Rows(I).Item("ItemID") = pi_dsData.Tables(0).Rows(k).Item("ItemID") Then
                                    dblPromoQty = 0
                                    If pi_dsData.Tables(0).Rows(k).Item("Qty") >= dsPromoDet.Tables(0).Rows(I).Item("Qty") Then
                                        ' Integer division gives how many full sets the row holds,
                                        ' capped at intMaxKel. In the example above, 5 \ 2 = 2,
                                        ' which is not above 2, so 2 sets are taken.
                                        If (pi_dsData.Tables(0).Rows(k).Item("Qty") \ dsPromoDet.Tables(0).Rows(I).Item("Qty")) > intMaxKel Then
                                            dblPromoQty = intMaxKel
                                        Else
                                            dblPromoQty = pi_dsData.Tables(0).Rows(k).Item("Qty") \ dsPromoDet.Tables(0).Rows(I).Item("Qty")
                                        End If
                                        ' Taking 2 × 2 leaves 1 in the cart. This change reaches
                                        ' the caller through the ByRef dataset and affects the
                                        ' promos that follow.
                                        pi_dsData.Tables(0).Rows(k).Item("Qty") = pi_dsData.Tables(0).Rows(k).Item("Qty") - (dblPromoQty * dsPromoDet.Tables(0).Rows(I).Item("Qty"))
                                    End If

                                    'Tambah baris
                                    If dblPromoQty > 0 Then
                                        ' The row count before Add is the index of the row about
                                        ' to be added, so intJ points at the new dsDataGrid row.
                                        intJ = dsDataGrid.Tables(0).Rows.Count
                                        dsDataGrid.Tables(0).Rows.Add()
                                        dsDataGrid.Tables(0).Rows(intJ).Item("PromoNo") = Trim(dsPromoDet.Tables(0).Rows(I).Item("PromoNo"))
                                        dsDataGrid.Tables(0).Rows(intJ).Item("PromoName") = Trim(dsPromoDet.Tables(0).Rows(I).Item("PromoName"))
                                        dsDataGrid.Tables(0).Rows(intJ).Item("PromoType") = Trim("Bundling")
                                        dsDataGrid.Tables(0).Rows(intJ).Item("ItemID") = Trim(pi_dsData.Tables(0).Rows(k).Item("ItemID"))
                                        dsDataGrid.Tables(0).Rows(intJ).Item("ItemName") = Trim(pi_dsData.Tables(0).Rows(k).Item("ItemName"))
                                        dsDataGrid.Tables(0).Rows(intJ).Item("UOM") = Trim(pi_dsData.Tables(0).Rows(k).Item("UOM"))
                                        ' Qty is the units used (4 in the example), QtyPromo is
                                        ' the bundle multiple for the promo, and QtyItemPromo is
                                        ' the units per bundle.
                                        dsDataGrid.Tables(0).Rows(intJ).Item("Qty") = dblPromoQty * dsPromoDet.Tables(0).Rows(I).Item("Qty")
                                        ' Price and NormalPrice both keep the cart's unit price
                                        ' with no discount, while BundlingPrice carries the
                                        ' promo's Amount.
                                        dsDataGrid.Tables(0).Rows(intJ).Item("Price") = pi_dsData.Tables(0).Rows(k).Item("Price")
                                        dsDataGrid.Tables(0).Rows(intJ).Item("Disc") = 0
                                        dsDataGrid.Tables(0).Rows(intJ).Item("NormalPrice") = pi_dsData.Tables(0).Rows(k).Item("Price")
                                        dsDataGrid.Tables(0).Rows(intJ).Item("QtyPromo") = intMaxKel
                                        dsDataGrid.Tables(0).Rows(intJ).Item("BundlingPrice") = dblBundlingPrice
                                        dsDataGrid.Tables(0).Rows(intJ).Item("Sts") = 0 'utk Item Promo
                                        dsDataGrid.Tables(0).Rows(intJ).Item("QtyItemPromo") = dsPromoDet.Tables(0).Rows(I).Item("Qty")
                                    End If
                                End If
                            Next
                        Next
                    End If
                End If

            Next
        End If
    End Sub
    'End=================================================

#End Region

End Class
