' Loads one saved promotion into the form by its number. It clears every grid and the backing data
' tables, then runs one clsTransaction query per promo section. The results fill the header
' fields, schedule pickers, weekday boxes, limits, discount, price, buy/get, bundling, purchase
' and coupon-group rows. Every query returns a DataSet and only its first table is read. Sections
' load in a fixed order into controls shared with the rest of the form, and grids are addressed by
' loop index, which lines up only because each grid was emptied first. Any exception stops the
' load with an error box, and sections already filled stay on screen.
Imports ADODB
Imports System
Imports System.Data.SqlClient
Imports System.Math
Imports ClsJurnal
Imports Microsoft.Office.Interop

Partial Public Class frmMas_Promo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the promo number from txtID. An empty number leaves the form cleared and returns
    ''' before any query runs.
    ''' </summary>
    Private Sub InsertData()
        'OPEN DATA
        Dim oTrans As New clsTransaction
        Dim ds As DataSet

        ' Any exception in any section, such as a DBNull passed to CDbl or a missing column, jumps
        ' to the Catch. Grids already filled keep their rows and later sections stay empty.
        Try

            ' Trimmed so surrounding spaces are not sent to the queries; this same value keys
            ' every query below.
            Dim strPromoNo As String = Trim(txtID.Text)

            Call InsertBlank()
            Call InsertCbo()

            ' Clearing must come before the loops. Each loop writes cells at grid(col, i) with i
            ' counting from 0, which hits the row just added only when the grid started empty.
            ' With three stale rows, the first loaded item would overwrite row 0 and the new row 3
            ' would stay blank.
            dg2.Rows.Clear() : dg3.Rows.Clear() : dg4.Rows.Clear() : dg5.Rows.Clear() : dg6.Rows.Clear() : dg7.Rows.Clear()
            dg8.Rows.Clear() : dg9.Rows.Clear() : dg10.Rows.Clear() : dgDA.Rows.Clear() : dgBGB.Rows.Clear() : dgBGG.Rows.Clear()
            dsDataPromoBranch.Tables(0).Clear() : dgGroupM.Rows.Clear() : dsDataPromoGroupM.Tables(0).Clear()
            dgCouponGrp.Rows.Clear() : dsDataPromoCouponGrp.Tables(0).Clear()

            ' The same rule holds for the multi-level price table, whose rows are addressed by
            ' index when the detail rows load.
            dsDataMultiLevelPrice.Tables(0).Clear()

            ' Returns after clearing, so an empty ID shows a blank form instead of querying with
            ' an empty key.
            If strPromoNo = "" Then
                Exit Sub
            End If
            ds = oTrans.GET_PROMO(strPromoNo, "", "", "", False, False)
            Dim dt As DataTable = ds.Tables(0)
            Dim i As Integer
            ' Only the first row is read. With no row, the header controls are left untouched here
            ' and the other sections still load.
            If dt.Rows.Count > 0 Then
                txtID.Text = Trim(dt.Rows(0)("PromoNo") & "")
                txtName.Text = Trim(dt.Rows(0)("PromoName") & "")
                txtStructName.Text = Trim(dt.Rows(0)("PromoStructName") & "")

                ' Each picker is reset to modPublic.G_strTimeZero and unchecked first, so a null
                ' column below leaves it unchecked instead of showing the previous promo's value.
                dtpEffectDate1.Value = CDate(modPublic.G_strTimeZero)
                dtpEffectDate1.Checked = False
                dtpEffectDate2.Value = CDate(modPublic.G_strTimeZero)
                dtpEffectDate2.Checked = False
                dtpEffectTime1.Value = CDate(modPublic.G_strTimeZero)
                dtpEffectTime1.Checked = False
                dtpEffectTime2.Value = CDate(modPublic.G_strTimeZero)
                dtpEffectTime2.Checked = False

                If Not IsDBNull(ds.Tables(0).Rows(0)("EffectiveDateFrom")) Then
                    dtpEffectDate1.Value = CDate(dt.Rows(0)("EffectiveDateFrom"))
                    dtpEffectDate1.Checked = True
                End If
                If Not IsDBNull(dt.Rows(0)("EffectiveDateTo")) Then
                    dtpEffectDate2.Value = CDate(dt.Rows(0)("EffectiveDateTo"))
                    dtpEffectDate2.Checked = True
                End If

                ' A time picker is checked only when its column is not null.
                If Not IsDBNull(dt.Rows(0)("EffectiveTimeFrom")) Then
                    dtpEffectTime1.Value = CDate(dt.Rows(0)("EffectiveTimeFrom"))
                    dtpEffectTime1.Checked = True
                End If
                If Not IsDBNull(dt.Rows(0)("EffectiveTimeTo")) Then
                    dtpEffectTime2.Value = CDate(dt.Rows(0)("EffectiveTimeTo"))
                    dtpEffectTime2.Checked = True
                End If

                ' A stored flag of 1 checks the box; 0 or any other number unchecks it.
                chkMinggu.Checked = IIf(dt.Rows(0)("Sunday") = 1, True, False)
                chkSenin.Checked = IIf(dt.Rows(0)("Monday") = 1, True, False)
                chkSelasa.Checked = IIf(dt.Rows(0)("Tuesday") = 1, True, False)
                chkRabu.Checked = IIf(dt.Rows(0)("Wednesday") = 1, True, False)
                chkKamis.Checked = IIf(dt.Rows(0)("Thursday") = 1, True, False)
                chkJumat.Checked = IIf(dt.Rows(0)("Friday") = 1, True, False)
                chkSabtu.Checked = IIf(dt.Rows(0)("Saturday") = 1, True, False)
                txtRemark.Text = Trim(dt.Rows(0)("Remark") & "")
                txtMaxMultiplier.Text = CDbl(dt.Rows(0)("MaksimalKelipatan"))
                ' These are defaults. txtPromoLimit is replaced when GET_PROMOLIMIT returns a row,
                ' while txtPromoMemberLimit keeps 9999.
                txtPromoMemberLimit.Text = 9999
                txtPromoLimit.Text = 99999999

                ' The audit label is written only when the user column is non-empty; its date
                ' shows day, short month name, year and 24-hour time.
                If Trim(pc_FixNull(dt.Rows(0)("EntryUser"), "")) <> "" Then
                    lblEntry.Text = "Entry By : " + Trim(dt.Rows(0)("EntryUser")) + ", " + Format(dt.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                End If
                If Trim(pc_FixNull(dt.Rows(0)("UpdateUser"), "")) <> "" Then
                    lblUpdate.Text = "Update By : " + Trim(dt.Rows(0)("UpdateUser")) + ", " + Format(dt.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                End If

            End If
            ' The table reference is dropped after each section, and ds is reassigned by every
            ' following query.
            dt = Nothing

            'get promo branch
            txtFilterBranch.Text = ""
            ' The filter text and zone selection are reset before the branch rows are listed.
            cboZone.SelectedValue = ""
            ds = oTrans.GET_PROMOBRANCH(strPromoNo, True, "")
            Dim dtBranch As DataTable = ds.Tables(0)
            If dtBranch.Rows.Count > 0 Then
                Dim x As Integer
                For x = 0 To (dtBranch.Rows.Count - 1)
                    dg2.Rows.Add()
                    ' Column 0 is set True for every returned branch, so all loaded branches
                    ' appear ticked.
                    dg2(0, x).Value = True
                    dg2(1, x).Value = Trim(dtBranch.Rows(x)("BranchId"))
                    dg2(2, x).Value = Trim(dtBranch.Rows(x)("BranchName"))
                Next
            End If
            dtBranch = Nothing

            txtFilterGroupM.Text = ""
            'Get Group Member
            ds = oTrans.GET_PROMOGRPMBR(strPromoNo, True, "")
            Dim dtGroupM As DataTable = ds.Tables(0)
            Dim t As Integer

            If dtGroupM.Rows.Count > 0 Then
                For t = 0 To (dtGroupM.Rows.Count - 1)
                    dgGroupM.Rows.Add()
                    ' Member groups load like branches, with each returned row ticked in column 0.
                    dgGroupM(0, t).Value = True
                    dgGroupM(1, t).Value = Trim(dtGroupM.Rows(t)("GroupMemberID"))
                    dgGroupM(2, t).Value = Trim(dtGroupM.Rows(t)("GroupMemberName"))
                Next
            End If
            dtGroupM = Nothing

            txtFilterGroupM.Text = ""
            'end of Group 

            'Get Promo Limit
            ds = oTrans.GET_PROMOLIMIT(strPromoNo)
            Dim dtLimit As DataTable = ds.Tables(0)
            If dtLimit.Rows.Count > 0 Then
                ' Only the first limit row is used; it overrides the 99999999 default set above.
                txtPromoLimit.Text = Trim(dtLimit.Rows(0)("PromoLimit"))
            End If
            dtLimit = Nothing


            'Get Disc
            ds = oTrans.GET_PROMODISC(strPromoNo, "")
            Dim dtDisc As DataTable = ds.Tables(0)
            If dtDisc.Rows.Count > 0 Then
                For i = 0 To (dtDisc.Rows.Count - 1)
                    dg3.Rows.Add()
                    ' Column 0 is left at its default in the item grids; only columns 1 onward are
                    ' filled from the row.
                    dg3(1, i).Value = Trim(dtDisc.Rows(i)("ItemID"))
                    dg3(2, i).Value = Trim(dtDisc.Rows(i)("ItemName"))
                    dg3(3, i).Value = Trim(dtDisc.Rows(i)("UOM"))
                    ' "#,##0" rounds to a whole number with thousands separators, so 1234.6 shows
                    ' as "1,235"; the rate keeps its fractional part, so 12.5 shows as "12.5".
                    dg3(4, i).Value = Format(dtDisc.Rows(i)("Qty"), "#,##0")
                    dg3(5, i).Value = Format(dtDisc.Rows(i)("DiscountRate"), "#,##0.##")
                Next
            End If
            dtDisc = Nothing

            'Get Disc Amount
            ds = oTrans.GET_PROMODISCAMOUNT(strPromoNo, "")
            Dim dtDiscAmount As DataTable = ds.Tables(0)
            If dtDiscAmount.Rows.Count > 0 Then
                For i = 0 To (dtDiscAmount.Rows.Count - 1)
                    dgDA.Rows.Add()
                    dgDA(1, i).Value = Trim(dtDiscAmount.Rows(i)("ItemID"))
                    dgDA(2, i).Value = Trim(dtDiscAmount.Rows(i)("ItemName"))
                    dgDA(3, i).Value = Trim(dtDiscAmount.Rows(i)("UOM"))
                    dgDA(4, i).Value = Format(dtDiscAmount.Rows(i)("Qty"), "#,##0")
                    ' Amounts use the whole-number format, so a stored fractional amount is
                    ' rounded for display, e.g. 2500.7 shows as "2,501".
                    dgDA(5, i).Value = Format(dtDiscAmount.Rows(i)("DiscountAmount"), "#,##0")
                Next
            End If
            dtDiscAmount = Nothing

            'Get Multi Level Price
            ds = oTrans.GET_PROMOMLP(strPromoNo, "")
            Dim dtMLP As DataTable = ds.Tables(0)
            If dtMLP.Rows.Count > 0 Then
                For i = 0 To (dtMLP.Rows.Count - 1)
                    dg4.Rows.Add()
                    ' This grid holds only item, name and UOM; the price levels for each item are
                    ' kept in dsDataMultiLevelPrice below.
                    dg4(1, i).Value = Trim(dtMLP.Rows(i)("ItemID"))
                    dg4(2, i).Value = Trim(dtMLP.Rows(i)("ItemName"))
                    dg4(3, i).Value = Trim(dtMLP.Rows(i)("UOM"))
                Next
            End If
            dtMLP = Nothing

            'Get Multi Level Price Det
            ds = oTrans.GET_PROMOMLPDET(strPromoNo, "")
            Dim dtMLPDet As DataTable = ds.Tables(0)
            If dtMLPDet.Rows.Count > 0 Then
                For i = 0 To (dtMLPDet.Rows.Count - 1)
                    ' Detail rows go to the data table, not a grid. Each Rows.Add() appends at
                    ' index i because the table was cleared at the start. Qty and Price pass
                    ' through CDbl, so a DBNull there throws and ends the load.
                    dsDataMultiLevelPrice.Tables(0).Rows.Add()
                    dsDataMultiLevelPrice.Tables(0).Rows(i)("ItemID") = Trim(dtMLPDet.Rows(i)("ItemID"))
                    dsDataMultiLevelPrice.Tables(0).Rows(i)("Qty") = CDbl(dtMLPDet.Rows(i)("Qty"))
                    dsDataMultiLevelPrice.Tables(0).Rows(i)("Price") = CDbl(dtMLPDet.Rows(i)("Price"))
                Next
            End If
            dtMLPDet = Nothing
            ' Called only after the detail table is filled, so the handler runs with every loaded
            ' price level present.
            dg4_CurrentCellChanged(dg4, Nothing)

            'Get Item Buy
            ds = oTrans.GET_PROMOBUY(strPromoNo, "")
            Dim dtBuy As DataTable = ds.Tables(0)
            If dtBuy.Rows.Count > 0 Then
                For i = 0 To (dtBuy.Rows.Count - 1)
                    dg6.Rows.Add()
                    dg6(1, i).Value = Trim(dtBuy.Rows(i)("ItemID"))
                    dg6(2, i).Value = Trim(dtBuy.Rows(i)("ItemName"))
                    dg6(3, i).Value = Trim(dtBuy.Rows(i)("UOM"))
                    dg6(4, i).Value = Format(dtBuy.Rows(i)("Qty"), "#,##0")
                Next
            End If
            dtBuy = Nothing

            'Get Item Get
            ds = oTrans.GET_PROMOGET(strPromoNo, "")
            Dim dtGet As DataTable = ds.Tables(0)
            If dtGet.Rows.Count > 0 Then
                For i = 0 To (dtGet.Rows.Count - 1)
                    dg7.Rows.Add()
                    dg7(1, i).Value = Trim(dtGet.Rows(i)("ItemID"))
                    dg7(2, i).Value = Trim(dtGet.Rows(i)("ItemName"))
                    dg7(3, i).Value = Trim(dtGet.Rows(i)("UOM"))
                    dg7(4, i).Value = Format(dtGet.Rows(i)("Qty"), "#,##0")
                Next
            End If
            dtGet = Nothing

            'Get Item Group Buy
            ds = oTrans.GET_PROMOBUYGRP(strPromoNo, "")
            Dim dtBuyGrp As DataTable = ds.Tables(0)
            If dtBuyGrp.Rows.Count > 0 Then
                For i = 0 To (dtBuyGrp.Rows.Count - 1)
                    dgBGB.Rows.Add()
                    ' The group grids take ItemGroupID and ItemGroupName in the same column
                    ' positions the item grids use for ItemID and ItemName.
                    dgBGB(1, i).Value = Trim(dtBuyGrp.Rows(i)("ItemGroupID"))
                    dgBGB(2, i).Value = Trim(dtBuyGrp.Rows(i)("ItemGroupName"))
                    dgBGB(3, i).Value = Trim(dtBuyGrp.Rows(i)("UOM"))
                    dgBGB(4, i).Value = Format(dtBuyGrp.Rows(i)("Qty"), "#,##0")
                Next
            End If
            dtBuyGrp = Nothing

            'Get Item Group Get
            ds = oTrans.GET_PROMOGETGRP(strPromoNo, "")
            Dim dtGetGrp As DataTable = ds.Tables(0)
            If dtGetGrp.Rows.Count > 0 Then
                For i = 0 To (dtGetGrp.Rows.Count - 1)
                    dgBGG.Rows.Add()
                    dgBGG(1, i).Value = Trim(dtGetGrp.Rows(i)("ItemGroupID"))
                    dgBGG(2, i).Value = Trim(dtGetGrp.Rows(i)("ItemGroupName"))
                    dgBGG(3, i).Value = Trim(dtGetGrp.Rows(i)("UOM"))
                    dgBGG(4, i).Value = Format(dtGetGrp.Rows(i)("Qty"), "#,##0")
                Next
            End If
            dtGetGrp = Nothing

            'Get Bundling
            ds = oTrans.GET_PROMOBUNDLING(strPromoNo)
            Dim dtBundling As DataTable = ds.Tables(0)
            If dtBundling.Rows.Count > 0 Then
                ' Only the first bundling row's Amount is shown, rounded to a whole number with
                ' separators.
                txt4_BundlingPrice.Text = Format(dtBundling.Rows(0)("Amount"), "#,##0")
            End If
            dtBundling = Nothing

            'Get Bundling Detail
            ds = oTrans.GET_PROMOBUNDLINGDET(strPromoNo, "")
            Dim dtBundlingDet As DataTable = ds.Tables(0)
            If dtBundlingDet.Rows.Count > 0 Then
                For i = 0 To (dtBundlingDet.Rows.Count - 1)
                    dg8.Rows.Add()
                    dg8(1, i).Value = Trim(dtBundlingDet.Rows(i)("ItemID"))
                    dg8(2, i).Value = Trim(dtBundlingDet.Rows(i)("ItemName"))
                    dg8(3, i).Value = Trim(dtBundlingDet.Rows(i)("UOM"))
                    dg8(4, i).Value = Format(dtBundlingDet.Rows(i)("Qty"), "#,##0")
                Next
            End If
            dtBundlingDet = Nothing

            'Get Promo Purchase
            ds = oTrans.GET_PROMOPURCHASE(strPromoNo, "")
            Dim dtPurchase As DataTable = ds.Tables(0)
            If dtPurchase.Rows.Count > 0 Then
                For i = 0 To (dtPurchase.Rows.Count - 1)
                    dg9.Rows.Add()
                    dg9(1, i).Value = Trim(dtPurchase.Rows(i)("ItemID"))
                    dg9(2, i).Value = Trim(dtPurchase.Rows(i)("ItemName"))
                    dg9(3, i).Value = Trim(dtPurchase.Rows(i)("UOM"))
                    dg9(4, i).Value = Format(dtPurchase.Rows(i)("Qty"), "#,##0")
                Next
            End If
            dtPurchase = Nothing

            'Get Promo Purchase Special Price
            ds = oTrans.GET_PROMOPURSPECPRICE(strPromoNo, "")
            Dim dtPurSpecPrice As DataTable = ds.Tables(0)
            If dtPurSpecPrice.Rows.Count > 0 Then
                For i = 0 To (dtPurSpecPrice.Rows.Count - 1)
                    dg10.Rows.Add()
                    dg10(1, i).Value = Trim(dtPurSpecPrice.Rows(i)("ItemID"))
                    dg10(2, i).Value = Trim(dtPurSpecPrice.Rows(i)("ItemName"))
                    dg10(3, i).Value = Trim(dtPurSpecPrice.Rows(i)("UOM"))
                    dg10(4, i).Value = Format(dtPurSpecPrice.Rows(i)("Qty"), "#,##0")
                    ' This grid alone among the purchase grids adds a price column, formatted like
                    ' the quantities as a whole number.
                    dg10(5, i).Value = Format(dtPurSpecPrice.Rows(i)("Price"), "#,##0")
                Next
            End If
            dtPurSpecPrice = Nothing

            'Get Coupon Grp
            ds = oTrans.GET_PROMOCOUPONGRP(strPromoNo, True, "")
            Dim dtCoupon As DataTable = ds.Tables(0)
            If dtCoupon.Rows.Count > 0 Then
                For i = 0 To (dtCoupon.Rows.Count - 1)
                    dgCouponGrp.Rows.Add()
                    ' Coupon groups are ticked in column 0 like branches and member groups.
                    dgCouponGrp(0, i).Value = True
                    dgCouponGrp(1, i).Value = Trim(dtCoupon.Rows(i)("CouponGroupID"))
                    dgCouponGrp(2, i).Value = Trim(dtCoupon.Rows(i)("CouponGroupName"))
                Next
            End If
            dtCoupon = Nothing
            txtFilterCouponGrp.Text = ""

        Catch ex As Exception
            ' Shows only the exception message; controls filled before the failure keep their
            ' values.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

        ' Reached after a full load or a caught error, but not after the early return for an empty
        ' ID, since Exit Sub leaves before this point.
        oTrans = Nothing
        ds = Nothing
    End Sub

End Class
