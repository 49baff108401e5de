' Applies "Purchase" promotions to a cart dataset and, in Promo, runs every promotion handler in
' priority order before copying leftover quantities into the form's grid dataset dsDataGrid. Promo
' reads the server date, time and weekday once, then calls the handler that matches each priority
' row, always passing the same pi_dsData. PromoPurchase checks each candidate promotion against
' its purchase limit and coupon group. It then works out how many times the required purchase fits
' in the cart and moves the consumed quantities into grid rows. Because PromoPurchase lowers Qty
' in the cart rows in place, the final loop in Promo copies only what is left.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmTrn_POSPayment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works through the candidate promotions one by one. For each, intMaxMulPur starts at the
    ''' promo's maximum multiple and is lowered until every purchase item and every special-price
    ''' item in the cart fits that multiple. That many multiples are then taken out of pi_dsData and
    ''' written to dsDataGrid. pi_strPromoNo goes straight into the first query, and Promo calls
    ''' this method without it.
    ''' </summary>
    Private Sub PromoPurchase(ByRef pi_dsData As DataSet, ByVal dtDate As Date, ByVal dtTime As Date, ByVal intDay As Integer, Optional ByVal pi_strPromoNo As String = "")
        Dim l_objData As New clsTransaction
        Dim blnFound As Boolean
        Dim blnNotFound As Boolean
        Dim dbCrossItemQty As Double
        Dim dsPromo As DataSet
        Dim dsPromoPur As DataSet
        Dim dsPromoCouponGrp As DataSet
        Dim dsPromoSpec As DataSet
        Dim intMaxMulPur As Integer
        Dim intIndex As Integer
        Dim strTmpPromoNo As String
        Dim i As Integer, j As Integer, k As Integer

        strTmpPromoNo = ""

        ' Candidate promo rows for the branch, date, time, weekday and member and coupon groups.
        ' Each row carries PromoNo, PromoName, OverLimit and MaksimalKelipatan.
        dsPromo = l_objData.GET_PROMOPUR_POS(pi_strPromoNo, , G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
        If dsPromo.Tables(0).Rows.Count > 0 Then
            strTmpPromoNo = ""
            For i = 0 To dsPromo.Tables(0).Rows.Count - 1
' Jump target for skipping a promo. The code below raises i and jumps here to rerun the body for
' the next row without reaching Next, so Next then advances from the raised value as usual.
CheckPromo:
                If dsPromo.Tables(0).Rows(i).Item("OverLimit") = 1 Then
                    ' strTmpPromoNo changes only here, so consecutive over-limit rows with the
                    ' same PromoNo produce a single message. An over-limit promo is never applied.
                    If strTmpPromoNo <> Trim(dsPromo.Tables(0).Rows(i).Item("PromoNo")) Then
                        strTmpPromoNo = Trim(dsPromo.Tables(0).Rows(i).Item("PromoNo"))
                        MsgBox("Maximum promo limit " & Trim(dsPromo.Tables(0).Rows(i).Item("PromoName")) & " for " & m_strMemberName & " has been reached!", MsgBoxStyle.Information, "Promo Not Available")
                    End If
                Else

                    blnFound = False
                    ' Fetches the purchase requirement rows (ItemID, Qty, PromoNo, PromoName) for
                    ' just this promo, using the same filters as the candidate query.
                    dsPromoPur = l_objData.GET_PROMOPUR_POS(Trim(dsPromo.Tables(0).Rows(i).Item("PromoNo")), , G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
                    ' Upper bound on how many times the promo can apply. The checks below only
                    ' lower it, and never below 1.
                    intMaxMulPur = dsPromo.Tables(0).Rows(i).Item("MaksimalKelipatan")

                    If dsPromoPur.Tables(0).Rows.Count > 0 Then
                        ' An empty cart skips all checks, and blnFound stays False from above, so
                        ' the promo is not applied.
                        If pi_dsData.Tables(0).Rows.Count > 0 Then
                            ' A blank PromoNo on the first purchase row reaches the Exit Sub
                            ' below, which ends the whole method, so later candidates are not
                            ' checked either.
                            If Trim(dsPromoPur.Tables(0).Rows(0).Item("PromoNo")) <> "" Then
                                dsPromoCouponGrp = l_objData.GET_PROMOCOUPONGRP(Trim(dsPromoPur.Tables(0).Rows(0).Item("PromoNo")), False)
                                If dsPromoCouponGrp.Tables(0).Rows.Count > 0 Then
                                    ' Coupon-group rule: the promo is skipped when the member's
                                    ' coupon group matches but the group record names a different
                                    ' PromoNo, or when the promo has a coupon group and the member
                                    ' has none.
                                    If Trim(dsPromoCouponGrp.Tables(0).Rows(0).Item("CouponGroupID")) = m_strGrpCouponID Then
                                        If Trim(dsPromoCouponGrp.Tables(0).Rows(0).Item("PromoNo")) <> Trim(dsPromo.Tables(0).Rows(i).Item("PromoNo")) Then
                                            ' Skipping the last candidate leaves nothing more to
                                            ' check, so the method ends; otherwise the next row is
                                            ' evaluated through the label.
                                            If i <> dsPromo.Tables(0).Rows.Count - 1 Then
                                                i = i + 1
                                                GoTo CheckPromo
                                            Else
                                                '--- no promo purchase ---
                                                Exit Sub
                                            End If
                                        End If
                                    ElseIf Trim(dsPromoCouponGrp.Tables(0).Rows(0).Item("CouponGroupID")) <> m_strGrpCouponID Then
                                        If Trim(dsPromoCouponGrp.Tables(0).Rows(0).Item("CouponGroupID")) <> "" And m_strGrpCouponID = "" Then
                                            If Trim(dsPromoCouponGrp.Tables(0).Rows(0).Item("CouponGroupID")) <> "" Then
                                                If i <> dsPromo.Tables(0).Rows.Count - 1 Then
                                                    i = i + 1
                                                    GoTo CheckPromo
                                                Else
                                                    '--- no promo purchase ---
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                Exit Sub
                            End If

                            '-- promo bisa berlaku, check berapa jumlah liputan pembelian --
                            '-- check apakah pembelian masih tercukupi --
                            blnNotFound = False
                            ' Each purchase item must be in the cart with at least its required
                            ' Qty. The first item that is short or missing sets blnNotFound and
                            ' stops the check.
                            For k = 0 To dsPromoPur.Tables(0).Rows.Count - 1
                                Dim rowPur() As DataRow
                                rowPur = pi_dsData.Tables(0).Select("ItemID=" & pc_StrToSQL(Trim(dsPromoPur.Tables(0).Rows(k).Item("ItemID"))))
                                If rowPur.Length > 0 Then
                                    If rowPur(0).Item("Qty") >= dsPromoPur.Tables(0).Rows(k).Item("Qty") Then
                                        ' Lowers the multiple until the cart covers Qty times the
                                        ' multiple. Example: required 2, maximum multiple 5, cart
                                        ' 7: 7<10 gives 4, 7<8 gives 3, and 7>=6 stops at 3.
                                        Do While rowPur(0).Item("Qty") < dsPromoPur.Tables(0).Rows(k).Item("Qty") * intMaxMulPur
                                            If intMaxMulPur > 1 Then
                                                intMaxMulPur = intMaxMulPur - 1
                                            Else
                                                Exit Do
                                            End If
                                        Loop
                                    Else
                                        '-- pembelian tidak mencukupi, skip --
                                        blnNotFound = True
                                        Exit For
                                    End If
                                Else
                                    '-- pembelian tidak mencukupi, skip --
                                    blnNotFound = True
                                    Exit For
                                End If
                            Next
                            If blnNotFound = False Then
                                ' Special-price rows list the items sold at a promo price once the
                                ' purchase is met. If there are no rows, blnFound stays False and
                                ' the promo is not applied.
                                dsPromoSpec = l_objData.GET_PROMOSPECPRICE_POS(Trim(dsPromo.Tables(0).Rows(i).Item("PromoNo")), , G_strBranchID)
                                For k = 0 To dsPromoSpec.Tables(0).Rows.Count - 1
                                    Dim row() As DataRow
                                    Dim rowCrossItemQty() As DataRow
                                    row = pi_dsData.Tables(0).Select("ItemID=" & pc_StrToSQL(Trim(dsPromoSpec.Tables(0).Rows(k).Item("ItemID"))))
                                    If row.Length > 0 Then
                                        ' An item that is both a purchase item and a special-price
                                        ' item must cover both, so only the quantity left after
                                        ' the purchase multiples counts here. Example: cart 10,
                                        ' purchase Qty 2, multiple 3 leaves 4 for the special
                                        ' price.
                                        rowCrossItemQty = dsPromoPur.Tables(0).Select("ItemID=" & pc_StrToSQL(Trim(dsPromoSpec.Tables(0).Rows(k).Item("ItemID"))))
                                        If rowCrossItemQty.Length > 0 Then
                                            dbCrossItemQty = row(0).Item("Qty") - (rowCrossItemQty(0).Item("Qty") * intMaxMulPur)
                                        Else
                                            dbCrossItemQty = row(0).Item("Qty")
                                        End If

                                        ' Lowers the shared multiple further when the
                                        ' special-price item cannot cover it. At 1 the loop stops
                                        ' even if the quantity is still short. Continuing the
                                        ' example: special Qty 2 at multiple 3 needs 6; 4<6 gives
                                        ' 2, and 4>=4 stops.
                                        Do While dbCrossItemQty < (dsPromoSpec.Tables(0).Rows(k).Item("Qty") * intMaxMulPur)
                                            If intMaxMulPur > 1 Then
                                                intMaxMulPur = intMaxMulPur - 1
                                            Else
                                                Exit Do
                                            End If
                                        Loop
                                    Else
                                        ' A special-price item missing from the cart ends this
                                        ' check, and blnFound keeps whatever an earlier item set.
                                        Exit For
                                    End If

                                    ' Set after each special-price item that is in the cart, so
                                    ' reaching this line once is enough for the promo to be
                                    ' applied.
                                    blnFound = True
                                Next

                            End If
                        End If

                    Else
                        '-- promo not available --
                        blnFound = False
                    End If

                    ' Applies the promo: purchase items first, then special-price items. Each pass
                    ' consumes cart Qty in pi_dsData, so the special-price pass sees only what the
                    ' purchase pass left.
                    If blnFound = True Then
                        '-- get promo purchase --
                        dsPromoPur = l_objData.GET_PROMOPUR_POS(Trim(dsPromo.Tables(0).Rows(i).Item("PromoNo")), , G_strBranchID, dtDate, dtTime, intDay, m_strGrpMemberID, m_strMemberID, m_strGrpCouponID)
                        If dsPromoPur.Tables(0).Rows.Count > 0 Then
                            '-- re-check data qty purchase --
                            For k = 0 To dsPromoPur.Tables(0).Rows.Count - 1
                                For j = 0 To pi_dsData.Tables(0).Rows.Count - 1
                                    If dsPromoPur.Tables(0).Rows(k).Item("ItemID") = pi_dsData.Tables(0).Rows(j).Item("ItemID") Then
                                        dbCrossItemQty = 0
                                        If pi_dsData.Tables(0).Rows(j).Item("Qty") >= dsPromoPur.Tables(0).Rows(k).Item("Qty") Then
                                            ' The multiples taken are the whole number of times
                                            ' the required Qty fits in the cart, capped at
                                            ' intMaxMulPur. Example: cart 7, required 2, multiple
                                            ' 3: 7\2=3, which is not above 3, so 3 multiples and 6
                                            ' units.
                                            If pi_dsData.Tables(0).Rows(j).Item("Qty") \ dsPromoPur.Tables(0).Rows(k).Item("Qty") > intMaxMulPur Then
                                                dbCrossItemQty = intMaxMulPur
                                            Else
                                                dbCrossItemQty = pi_dsData.Tables(0).Rows(j).Item("Qty") \ dsPromoPur.Tables(0).Rows(k).Item("Qty")
                                            End If
                                            ' The consumed units leave the cart row, so 7 becomes
                                            ' 1, and Promo later moves that 1 to the grid as a
                                            ' plain row.
                                            pi_dsData.Tables(0).Rows(j).Item("Qty") = pi_dsData.Tables(0).Rows(j).Item("Qty") - (dbCrossItemQty * dsPromoPur.Tables(0).Rows(k).Item("Qty"))
                                        End If

                                        ' A cart row below the required Qty keeps dbCrossItemQty
                                        ' at 0 and gets no grid row.
                                        If dbCrossItemQty > 0 Then
                                            intIndex = dsDataGrid.Tables(0).Rows.Count
                                            dsDataGrid.Tables(0).Rows.Add()
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("PromoNo") = Trim(dsPromoPur.Tables(0).Rows(k).Item("PromoNo"))
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("PromoName") = Trim(dsPromoPur.Tables(0).Rows(k).Item("PromoName"))
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("PromoType") = Trim("Purchase")
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("ItemID") = Trim(pi_dsData.Tables(0).Rows(j).Item("ItemID"))
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("ItemName") = Trim(pi_dsData.Tables(0).Rows(j).Item("ItemName"))
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("UOM") = Trim(pi_dsData.Tables(0).Rows(j).Item("UOM"))
                                            ' Qty holds the units taken, QtyPromo the multiple the
                                            ' promo allows and QtyItemPromo the Qty per multiple:
                                            ' 6, 3 and 2 in the example. Purchase items keep the
                                            ' cart price, with Sts 0.
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("Qty") = dbCrossItemQty * dsPromoPur.Tables(0).Rows(k).Item("Qty")
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("Price") = pi_dsData.Tables(0).Rows(j).Item("Price")
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("Disc") = 0
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("NormalPrice") = pi_dsData.Tables(0).Rows(j).Item("Price")
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("QtyPromo") = intMaxMulPur
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("BundlingPrice") = 0
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("Sts") = 0
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("QtyItemPromo") = dsPromoPur.Tables(0).Rows(k).Item("Qty")
                                        End If

                                    End If
                                Next
                            Next
                        End If

                        '-- re-check data spec price --
                        dsPromoSpec = l_objData.GET_PROMOSPECPRICE_POS(Trim(dsPromo.Tables(0).Rows(i).Item("PromoNo")), , G_strBranchID)
                        If dsPromoSpec.Tables(0).Rows.Count > 0 Then
                            For k = 0 To dsPromoSpec.Tables(0).Rows.Count - 1
                                For j = 0 To pi_dsData.Tables(0).Rows.Count - 1
                                    If dsPromoSpec.Tables(0).Rows(k).Item("ItemID") = pi_dsData.Tables(0).Rows(j).Item("ItemID") Then
                                        dbCrossItemQty = 0
                                        ' Same capping as the purchase pass, but against the
                                        ' special-price Qty and the cart Qty already lowered by
                                        ' that pass.
                                        If pi_dsData.Tables(0).Rows(j).Item("Qty") >= dsPromoSpec.Tables(0).Rows(k).Item("Qty") Then
                                            If pi_dsData.Tables(0).Rows(j).Item("Qty") \ dsPromoSpec.Tables(0).Rows(k).Item("Qty") > intMaxMulPur Then
                                                dbCrossItemQty = intMaxMulPur
                                            Else
                                                dbCrossItemQty = pi_dsData.Tables(0).Rows(j).Item("Qty") \ dsPromoSpec.Tables(0).Rows(k).Item("Qty")
                                            End If
                                            ' The special-price units also leave the cart row, so
                                            ' only what neither pass used reaches Promo's final
                                            ' loop.
                                            pi_dsData.Tables(0).Rows(j).Item("Qty") = pi_dsData.Tables(0).Rows(j).Item("Qty") - (dbCrossItemQty * dsPromoSpec.Tables(0).Rows(k).Item("Qty"))
                                        End If

                                        If dbCrossItemQty > 0 Then
                                            intIndex = dsDataGrid.Tables(0).Rows.Count
                                            dsDataGrid.Tables(0).Rows.Add()
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("PromoNo") = Trim(dsPromoSpec.Tables(0).Rows(k).Item("PromoNo"))
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("PromoName") = Trim(dsPromoSpec.Tables(0).Rows(k).Item("PromoName"))
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("PromoType") = Trim("Purchase")
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("ItemID") = Trim(pi_dsData.Tables(0).Rows(j).Item("ItemID"))
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("ItemName") = Trim(pi_dsData.Tables(0).Rows(j).Item("ItemName"))
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("UOM") = Trim(pi_dsData.Tables(0).Rows(j).Item("UOM"))
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("Qty") = dbCrossItemQty * dsPromoSpec.Tables(0).Rows(k).Item("Qty")
                                            ' Special-price rows take the promo Price while
                                            ' NormalPrice keeps the cart price, and Sts 1 sets
                                            ' them apart from purchase rows.
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("Price") = dsPromoSpec.Tables(0).Rows(k).Item("Price")
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("Disc") = 0
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("NormalPrice") = pi_dsData.Tables(0).Rows(j).Item("Price")
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("QtyPromo") = intMaxMulPur
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("BundlingPrice") = 0
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("Sts") = 1
                                            dsDataGrid.Tables(0).Rows(intIndex).Item("QtyItemPromo") = dsPromoSpec.Tables(0).Rows(k).Item("Qty")
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs every promotion type in the order given by the priority table, then appends whatever
    ''' cart Qty remains as plain rows with no promo. pi_dsData is a reference type, so
    ''' PromoPurchase's reductions reach the final loop even though the dataset is passed ByVal
    ''' here.
    ''' </summary>
    Private Sub Promo(ByVal pi_dsData As DataSet)
        Dim l_objData As New clsTransaction
        Dim dsPromoPriority As DataSet
        Dim i As Integer
        Dim dtDate As Date, dtTime As Date
        Dim intDay As Integer
        Dim intIndex As Integer

        Try
            ' The date is formatted to a string and converted back to Date, which drops the time
            ' part. dtTime joins G_strTimeZero with the server's hour and minute, so only HH:mm
            ' varies from call to call.
            dtDate = Format(pc_GetServerDateTime(), "dd-MMM-yyyy")
            dtTime = G_strTimeZero & " " & Format(pc_GetServerDateTime(), "HH:mm")
            intDay = pc_GetServerDateTime.DayOfWeek '0 Minggu, 1 Senin....
            ' The promo queries number Sunday 7, and 0 means no weekday condition.
            If intDay = 0 Then intDay = 7

            '-----------------------------
            '-- get promo priority data --
            dsPromoPriority = l_objData.GET_PROMOPRIORITY
            If dsPromoPriority.Tables(0).Rows.Count > 0 Then
                For i = 0 To dsPromoPriority.Tables(0).Rows.Count - 1
                    ' Unlisted types are ignored, and a type that appears twice runs twice, each
                    ' time on the current pi_dsData.
                    Select Case dsPromoPriority.Tables(0).Rows(i).Item("PromoType")
                        Case "Discount"
                            PromoDiscount(pi_dsData, dtDate, dtTime, intDay)
                        Case "Discount Amount"
                            PromoDiscountAmount(pi_dsData, dtDate, dtTime, intDay)
                        Case "Multi Level Price"
                            PromoMultiLevelPrice(pi_dsData, dtDate, dtTime, intDay)
                        Case "Buy Get"
                            PromoBuyGet(pi_dsData, dtDate, dtTime, intDay)
                        Case "Buy Get Group"
                            PromoBuyGetGroup(pi_dsData, dtDate, dtTime, intDay)
                        Case "Bundling"
                            PromoBundling(pi_dsData, dtDate, dtTime, intDay)
                        Case "Purchase"
                            PromoPurchase(pi_dsData, dtDate, dtTime, intDay)
                    End Select
                Next
            End If

            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' Only rows that still hold quantity after all handlers become grid rows,
                        ' with blank promo fields, cart price as both Price and NormalPrice, and
                        ' promo counters at 0.
                        If .Rows(i).Item("Qty") > 0 Then
                            '-- transfer to grid data --
                            intIndex = dsDataGrid.Tables(0).Rows.Count
                            dsDataGrid.Tables(0).Rows.Add()
                            dsDataGrid.Tables(0).Rows(intIndex).Item("PromoNo") = ""
                            dsDataGrid.Tables(0).Rows(intIndex).Item("PromoName") = ""
                            dsDataGrid.Tables(0).Rows(intIndex).Item("PromoType") = ""
                            dsDataGrid.Tables(0).Rows(intIndex).Item("ItemID") = Trim(.Rows(i).Item("ItemID"))
                            dsDataGrid.Tables(0).Rows(intIndex).Item("ItemName") = Trim(.Rows(i).Item("ItemName"))
                            dsDataGrid.Tables(0).Rows(intIndex).Item("UOM") = Trim(.Rows(i).Item("UOM"))
                            dsDataGrid.Tables(0).Rows(intIndex).Item("Qty") = .Rows(i).Item("Qty")
                            dsDataGrid.Tables(0).Rows(intIndex).Item("Price") = .Rows(i).Item("Price")
                            dsDataGrid.Tables(0).Rows(intIndex).Item("Disc") = 0
                            dsDataGrid.Tables(0).Rows(intIndex).Item("NormalPrice") = .Rows(i).Item("Price")
                            dsDataGrid.Tables(0).Rows(intIndex).Item("QtyPromo") = 0
                            dsDataGrid.Tables(0).Rows(intIndex).Item("BundlingPrice") = 0
                            dsDataGrid.Tables(0).Rows(intIndex).Item("Sts") = 0
                            dsDataGrid.Tables(0).Rows(intIndex).Item("QtyItemPromo") = 0
                        End If
                    Next
                End If
            End With

        Catch ex As Exception
            ' Any exception from the queries or handlers is shown and the method returns, while
            ' grid rows already added stay in dsDataGrid.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class
