' Prepares the payment form for one sale. It stores the caller's sale data, the member, coupon,
' barcode, request and amount values in form fields, and it loads the service charge, PB1 and
' free-tax settings for the branch in G_strBranchID. It then fills grid dg2 with the sold lines
' and grid dg3 with suggestions, and only after that calls InsertAmount. If a BPP selection is
' passed, dg2 just lists the passed rows. Otherwise Promo and SuggestPromo fill dsDataGrid and
' dsDataSuggest, and their rows are grouped by promotion into multi-line grid rows, while
' m_dsDataPOSPromo headers and m_dsDataPOSPromoDet details are built and linked by a running NoU
' number.
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Office.Interop
Imports QuadeTo.clsMaster
Imports QuadeTo.modPublic
Imports QuadeTo.modProcess
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmTrn_POSPayment
    Inherits System.Windows.Forms.Form

#Region "PropertiesGlobal"

    ''' <summary>
    ''' Returns True once the form is filled. On any exception it shows the message and returns
    ''' False. pi_dsData must hold at least one table, because Tables(0) is read on both paths. An
    ''' empty pi_strSelectedBPP, which is the default, selects the promotion path. A non-empty one
    ''' selects the plain listing of BPPDescription, Qty and Price rows.
    ''' </summary>
    Public Function SetFormPaymentPOS(ByVal pi_strUserId As String, ByVal pi_dsData As DataSet, _
                                      ByVal pi_strPOSNoH As String, ByVal pi_dtPOSDate As String, ByVal pi_strShiftID As String, _
                                      ByVal pi_strGrpMemberID As String, ByVal pi_strGrpMemberName As String, _
                                      ByVal pi_strMemberID As String, ByVal pi_strMemberName As String, ByVal pi_strRemark As String, Optional ByVal pi_strSelectedBPP As String = "", Optional ByVal pi_strBarcode As String = "", Optional ByVal pi_strReqID As String = "", Optional ByVal pi_dblAmount As Double = 0.0, Optional ByVal pi_strReceiptExtraData As String = "", Optional ByVal pi_strGrpCouponID As String = "", Optional ByVal pi_strGrpCouponNo As String = "") As Boolean

        ' Used only for the two branch lookups below: the branch group rates and the branch
        ' free-tax setting.
        Dim lObjMasterClass As New clsMaster
        Dim dsBranchGroup As DataSet
        Dim dtBranchGroup As DataTable
        Dim dsBranch As DataSet
        Dim dtBranch As DataTable
        ' Hold the PromoNo and PromoType of the group being rendered. The inner Do loops compare
        ' each following row against them to decide where the group ends.
        Dim lstrPromoNo, lstrPromoType As String
        Dim n As Integer

        Try
            ' A copy of the schema and the rows is kept, so later changes the caller makes to
            ' pi_dsData do not reach m_dsDataOriginal.
            m_dsDataOriginal = pi_dsData.Copy
            m_strGrpMemberID = pi_strGrpMemberID
            m_strGrpMemberName = pi_strGrpMemberName
            m_strMemberID = pi_strMemberID
            m_strMemberName = pi_strMemberName
            m_strGrpCouponID = pi_strGrpCouponID
            m_strGrpCouponNo = pi_strGrpCouponNo
            m_strSelectedBPP = pi_strSelectedBPP
            m_strBarcode = pi_strBarcode
            m_strReqID = pi_strReqID
            m_dblAmount = pi_dblAmount
            m_strReceiptExtraData = pi_strReceiptExtraData
            ' Cleared on every call, so the form always starts a new sale in the not-paid state.
            p_blnPaymentDone = False
            'grid1
            If m_strSelectedBPP = "" Then
                ' The new table is then reached by position 0. This matches only while dsDataGrid
                ' held no table before. A second call on the same form instance would throw when
                ' the duplicate table or columns are added, and would end in the Catch block.
                dsDataGrid.Tables.Add(0)
                ' The 14 columns are the names the dg2 rendering loop reads later. Sts is a Double
                ' that the loop compares with 0 and 1 to pick the Buy/Get or Pur/S.Price label and
                ' price.
                With dsDataGrid.Tables(0)
                    .Columns.Add("PromoNo", GetType(String))
                    .Columns.Add("PromoName", GetType(String))
                    .Columns.Add("PromoType", GetType(String))
                    .Columns.Add("ItemID", GetType(String))
                    .Columns.Add("ItemName", GetType(String))
                    .Columns.Add("UOM", GetType(String))
                    .Columns.Add("Qty", GetType(Double))
                    .Columns.Add("Price", GetType(Double))
                    .Columns.Add("NormalPrice", GetType(Double))
                    .Columns.Add("Disc", GetType(Double))
                    .Columns.Add("QtyPromo", GetType(Double))
                    .Columns.Add("BundlingPrice", GetType(Double))
                    .Columns.Add("Sts", GetType(Double))
                    .Columns.Add("QtyItemPromo", GetType(Double))
                End With

                ' dsDataSuggest gets exactly the same schema as dsDataGrid, so the dg3 loop can
                ' read the same column names from it.
                dsDataSuggest.Tables.Add(0)
                With dsDataSuggest.Tables(0)
                    .Columns.Add("PromoNo", GetType(String))
                    .Columns.Add("PromoName", GetType(String))
                    .Columns.Add("PromoType", GetType(String))
                    .Columns.Add("ItemID", GetType(String))
                    .Columns.Add("ItemName", GetType(String))
                    .Columns.Add("UOM", GetType(String))
                    .Columns.Add("Qty", GetType(Double))
                    .Columns.Add("Price", GetType(Double))
                    .Columns.Add("NormalPrice", GetType(Double))
                    .Columns.Add("Disc", GetType(Double))
                    .Columns.Add("QtyPromo", GetType(Double))
                    .Columns.Add("BundlingPrice", GetType(Double))
                    .Columns.Add("Sts", GetType(Double))
                    .Columns.Add("QtyItemPromo", GetType(Double))
                End With
            End If

            'prepare dataset to save the promotion after payment done
            m_dsDataPOSPromo = modProcess.pc_GetDSTemplate("S_POSPromo")
            ' These columns are added on top of the S_POSPromo template. NoU ties a header row to
            ' its detail rows. TotalNormalPrice, Qty2 and AmountPromo are filled per promotion
            ' type inside the grouping loop.
            m_dsDataPOSPromo.Tables(0).Columns.Add("NoU", GetType(Double))
            m_dsDataPOSPromo.Tables(0).Columns.Add("TotalNormalPrice", GetType(Double))
            m_dsDataPOSPromo.Tables(0).Columns.Add("Qty2", GetType(Double))
            m_dsDataPOSPromo.Tables(0).Columns.Add("AmountPromo", GetType(Double))

            ' The detail template gets only NoU, the same running number written on the matching
            ' header row.
            m_dsDataPOSPromoDet = modProcess.pc_GetDSTemplate("S_POSPromoDetail")
            m_dsDataPOSPromoDet.Tables(0).Columns.Add("NoU", GetType(Double))

            ' Called after the promotion datasets exist and before any grid rows are added.
            InsertBlank()

            ' Reset to zero so totals left over from an earlier use of the form do not carry into
            ' this sale.
            m_dblTotTaxAmt = 0
            m_dblTotDiscAmt = 0

            ' The POS number starts blank, while the header number, date and shift come from the
            ' caller unchanged.
            m_strPOSNo = ""
            m_strPOSNoH = pi_strPOSNoH
            m_dtPOSDate = pi_dtPOSDate
            m_strShiftID = pi_strShiftID
            Me.txtRemark.Text = Trim(pi_strRemark)

            ' Only the first returned row is used. Its ServiceCharge and PB1 values become both
            ' the stored rates and the label text.
            dsBranchGroup = lObjMasterClass.GET_BRANCHGROUP_BYBRANCH(G_strBranchID)
            dtBranchGroup = dsBranchGroup.Tables(0)
            If dtBranchGroup.Rows.Count > 0 Then
                m_dblServiceChargeRate = dtBranchGroup.Rows(0)("ServiceCharge")
                m_dblPB1Rate = dtBranchGroup.Rows(0)("PB1")
                ' The "0.##" format drops trailing zeros, so a rate of 10 shows as "10 %" and 2.5
                ' shows as "2.5 %".
                Me.lblServiceChargeRate.Text = Format(dtBranchGroup.Rows(0)("ServiceCharge"), "0.##") & " %"
                Me.lblPB1Rate.Text = Format(dtBranchGroup.Rows(0)("PB1"), "0.##") & " %"
            Else
                ' If the branch has no group row, both rates fall back to zero, so no service
                ' charge or PB1 is applied later.
                m_dblServiceChargeRate = 0
                m_dblPB1Rate = 0
                Me.lblServiceChargeRate.Text = Format(0, "0.##") & " %"
                Me.lblPB1Rate.Text = Format(0, "0.##") & " %"
            End If
            dtBranchGroup = Nothing

            ' Only the FreeTax column of the first row is read from this lookup.
            dsBranch = lObjMasterClass.GET_BRANCH1(G_strBranchID, "", "", "", "", "", "", "", False)
            dtBranch = dsBranch.Tables(0)
            If dtBranch.Rows.Count > 0 Then
                ' When no branch row is returned, G_dblFreeTax is left at whatever value it
                ' already held.
                G_dblFreeTax = dtBranch.Rows(0)("FreeTax")
            End If
            dtBranch = Nothing

            ' create 2th grid
            If m_strSelectedBPP <> "" Then
                ' lintRowDet counts from 0. It points at the row just added only while dg2 had no
                ' rows before this method ran.
                Dim lintRowDet As Integer = 0
                Dim lintNoU As Integer = 0

                Dim dtDataGrid2 As DataTable
                dtDataGrid2 = pi_dsData.Tables(0)
                If dtDataGrid2.Rows.Count > 0 Then
                    For n = 0 To dtDataGrid2.Rows.Count - 1
                        dg2.Rows.Add()
                        ' Column 0 of dg2 is never written in this method. Columns 1 to 5 hold the
                        ' description, quantity, unit, price and total.
                        dg2.Item(1, lintRowDet).Value = Trim(dtDataGrid2.Rows(n)("BPPDescription"))
                        dg2.Item(2, lintRowDet).Value = Format(dtDataGrid2.Rows(n)("Qty"), "#,##0")
                        ' The unit column stays blank for BPP rows, since the passed rows supply
                        ' no UOM.
                        dg2.Item(3, lintRowDet).Value = ""
                        dg2.Item(4, lintRowDet).Value = Format(dtDataGrid2.Rows(n)("Price"), "#,##0")
                        ' The total is worked out from the row's own Qty and Price, so it is not
                        ' affected by the rounding of the displayed cells. For example, Qty 1.5 at
                        ' a price of 10,000 gives 15,000.
                        dg2.Item(5, lintRowDet).Value = Format(CDbl(dtDataGrid2.Rows(n)("Qty")) * CDbl(dtDataGrid2.Rows(n)("Price")), "#,##0")
                        lintRowDet = lintRowDet + 1
                    Next
                End If
                dtDataGrid2 = Nothing
            Else
                ' The loop below renders dsDataGrid.Tables(0) as it stands once Promo returns, so
                ' every promotion row shown in dg2 comes from that call.
                Promo(pi_dsData)

                Dim lintRowDet As Integer = 0
                Dim lintNoU As Integer = 0
                Dim intRow As Integer
                Dim lintRowPromo As Integer
                Dim lintRowDetPromoDet As Integer
                Dim dtDataGrid As DataTable
                dtDataGrid = dsDataGrid.Tables(0)

                ' insert to dataset grid2 promo
                If dtDataGrid.Rows.Count > 0 Then
                    ' Rows of one promotion are expected to be adjacent and are folded into one
                    ' dg2 row. For example, with rows 0–2 in promotion A and row 3 in promotion B,
                    ' the inner loop consumes rows 0, 1 and 2 and then stops at row 3. The step
                    ' back after the loop leaves intRow at 2, so the For step moves on to row 3.
                    For intRow = 0 To dtDataGrid.Rows.Count - 1
                        ' A blank PromoNo marks a plain sold item, which gets its own single-line
                        ' dg2 row in the Else branch.
                        If Trim(dtDataGrid.Rows(intRow)("PromoNo")) <> "" Then
                            lstrPromoNo = Trim(dtDataGrid.Rows(intRow)("PromoNo"))
                            lstrPromoType = Trim(dtDataGrid.Rows(intRow)("PromoType"))
                            dg2.Rows.Add()
                            ' The first line of the description cell is the promotion title. Each
                            ' item of the group is appended below it after a Chr(13) line break.
                            dg2.Item(1, lintRowDet).Value = Trim(dtDataGrid.Rows(intRow)("PromoType")) & " " & Trim(dtDataGrid.Rows(intRow)("PromoName"))
                            ' For these three types, the quantity cell starts with the promotion
                            ' quantity on the title line. Per-item quantities are then appended
                            ' beneath it, so they line up with the item names.
                            If lstrPromoType = "Bundling" Or lstrPromoType = "Buy Get" Or lstrPromoType = "Purchase" Then
                                dg2.Item(2, lintRowDet).Value = Format(dtDataGrid.Rows(intRow)("QtyPromo"), "#,##0")
                            End If
                            If lstrPromoType = "Bundling" Then
                                dg2.Item(3, lintRowDet).Value = "PCS"
                            End If
                            ' Bundling, Buy Get and Purchase get one header row per group, so NoU
                            ' rises once per group and every detail row of that group shares it.
                            ' TotalNormalPrice and AmountPromo start at 0 and are accumulated by
                            ' the item rows.
                            If (lstrPromoType = "Bundling") Or (lstrPromoType = "Buy Get") Or (lstrPromoType = "Purchase") Then

                                lintNoU = lintNoU + 1
                                ' Rows.Count taken before Add equals the index of the row being
                                ' added. With 3 rows already present, the new header is row 3.
                                lintRowPromo = m_dsDataPOSPromo.Tables(0).Rows.Count
                                m_dsDataPOSPromo.Tables(0).Rows.Add()
                                m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("NoU") = lintNoU
                                m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoNo") = Trim(dsDataGrid.Tables(0).Rows(intRow)("PromoNo"))
                                m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoName") = Trim(dsDataGrid.Tables(0).Rows(intRow)("PromoName"))
                                m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoType") = Trim(dsDataGrid.Tables(0).Rows(intRow)("PromoType"))
                                m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Qty") = dsDataGrid.Tables(0).Rows(intRow)("QtyPromo")
                                m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Amount") = dsDataGrid.Tables(0).Rows(intRow)("BundlingPrice")
                                m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("TotalNormalPrice") = 0
                                m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Qty2") = dsDataGrid.Tables(0).Rows(intRow)("QtyPromo")
                                m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("AmountPromo") = 0

                            End If

                            ' Stops at the first row whose PromoNo or PromoType differs, and that
                            ' includes a blank PromoNo. A promotion split across non-adjacent rows
                            ' therefore produces two dg2 rows and two groups of NoU numbers.
                            Do While lstrPromoNo = Trim(dtDataGrid.Rows(intRow)("PromoNo")) And lstrPromoType = Trim(dtDataGrid.Rows(intRow)("PromoType"))
                                Select Case (Trim(dtDataGrid.Rows(intRow)("PromoType")))

                                    Case "Bundling"
                                        ' For Bundling, the price and total cells are overwritten
                                        ' on each item from that row's BundlingPrice and QtyPromo.
                                        ' For example, QtyPromo 2 at a BundlingPrice of 25,000
                                        ' shows a total of 50,000.
                                        dg2.Item(1, lintRowDet).Value = dg2.Item(1, lintRowDet).Value & Chr(13) & "     " & Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        dg2.Item(3, lintRowDet).Value = "PCS"
                                        dg2.Item(4, lintRowDet).Value = Format(dtDataGrid.Rows(intRow)("BundlingPrice"), "#,##0")
                                        dg2.Item(5, lintRowDet).Value = Format(CDbl(dtDataGrid.Rows(intRow)("QtyPromo")) * CDbl(dtDataGrid.Rows(intRow)("BundlingPrice")), "#,##0")

                                        ' Each bundled item becomes one detail row under the
                                        ' current NoU, priced at its normal price with quantity
                                        ' QtyItemPromo.
                                        lintRowDetPromoDet = m_dsDataPOSPromoDet.Tables(0).Rows.Count
                                        m_dsDataPOSPromoDet.Tables(0).Rows.Add()
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("NoU") = lintNoU
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("PromoNo") = Trim(dtDataGrid.Rows(intRow)("PromoNo"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemID") = Trim(dtDataGrid.Rows(intRow)("ItemID"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemName") = Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("UOM") = Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Qty") = dtDataGrid.Rows(intRow)("QtyItemPromo")
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("DiscRate") = 0

                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Price") = dtDataGrid.Rows(intRow)("NormalPrice")

                                        ' Adds the normal value of each bundled item to the
                                        ' header. For example, items at 10,000 × 1 and 15,000 × 2
                                        ' give a TotalNormalPrice of 40,000.
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("TotalNormalPrice") = m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("TotalNormalPrice") + (dtDataGrid.Rows(intRow)("NormalPrice") * dtDataGrid.Rows(intRow)("QtyItemPromo"))

                                    Case "Buy Get"
                                        ' Sts 0 is labelled as a Buy item. Any other value is
                                        ' labelled as a Get item.
                                        If (dtDataGrid.Rows(intRow)("Sts") = 0) Then
                                            dg2.Item(1, lintRowDet).Value = dg2.Item(1, lintRowDet).Value & Chr(13) & "     " & "Buy : " & Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        Else
                                            dg2.Item(1, lintRowDet).Value = dg2.Item(1, lintRowDet).Value & Chr(13) & "     " & "Get : " & Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        End If

                                        ' Quantity, unit and price are appended on new lines, so
                                        ' each value sits beside the item name it belongs to.
                                        dg2.Item(2, lintRowDet).Value = dg2.Item(2, lintRowDet).Value & Chr(13) & Format(dtDataGrid.Rows(intRow)("Qty"), "#,##0")
                                        dg2.Item(3, lintRowDet).Value = dg2.Item(3, lintRowDet).Value & Chr(13) & Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        dg2.Item(4, lintRowDet).Value = dg2.Item(4, lintRowDet).Value & Chr(13) & Format(dtDataGrid.Rows(intRow)("Price"), "#,##0")
                                        ' A new grid cell holds Nothing, and VB's = treats Nothing
                                        ' as equal to "". The first item of a group therefore
                                        ' takes this branch and starts the total.
                                        If dg2.Item(5, lintRowDet).Value = "" Then
                                            dg2.Item(5, lintRowDet).Value = Format(CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price")), "#,##0")
                                        Else
                                            ' The running total is kept as "#,##0" text and turned
                                            ' back into a number on each addition. For example,
                                            ' "15,000" plus 2 × 2,500 gives "20,000". This depends
                                            ' on the current culture reading the grouped text as a
                                            ' number.
                                            dg2.Item(5, lintRowDet).Value = Format(dg2.Item(5, lintRowDet).Value + (CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price"))), "#,##0")
                                        End If

                                        lintRowDetPromoDet = m_dsDataPOSPromoDet.Tables(0).Rows.Count
                                        m_dsDataPOSPromoDet.Tables(0).Rows.Add()
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("NoU") = lintNoU
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("PromoNo") = Trim(dtDataGrid.Rows(intRow)("PromoNo"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemID") = Trim(dtDataGrid.Rows(intRow)("ItemID"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemName") = Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("UOM") = Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Qty") = dtDataGrid.Rows(intRow)("QtyItemPromo")
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("DiscRate") = 0

                                        ' Buy items are saved at their normal price. Get items,
                                        ' meaning any Sts other than 0, are saved at a price of 0.
                                        If (dtDataGrid.Rows(intRow)("Sts") = 0) Then
                                            m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Price") = dtDataGrid.Rows(intRow)("NormalPrice")
                                        Else
                                            m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Price") = 0
                                        End If


                                        ' Qty2 is overwritten by every row of the group, so the
                                        ' header keeps the QtyPromo of the group's last row.
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Qty2") = dtDataGrid.Rows(intRow)("QtyPromo")
                                        ' Only Sts exactly 1 adds to AmountPromo. For example, a
                                        ' Get item with a normal price of 12,000 adds 12,000.
                                        If (dtDataGrid.Rows(intRow)("Sts") = 1) Then
                                            m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("AmountPromo") = m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("AmountPromo") + dtDataGrid.Rows(intRow)("NormalPrice")
                                        End If

                                    Case "Purchase"
                                        ' Sts 0 is labelled as the purchased item. Any other value
                                        ' is labelled as the special-price item.
                                        If dtDataGrid.Rows(intRow)("Sts") = 0 Then
                                            dg2.Item(1, lintRowDet).Value = dg2.Item(1, lintRowDet).Value & Chr(13) & "     " & "Pur : " & Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        Else
                                            dg2.Item(1, lintRowDet).Value = dg2.Item(1, lintRowDet).Value & Chr(13) & "     " & "S.Price : " & Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        End If


                                        dg2.Item(2, lintRowDet).Value = dg2.Item(2, lintRowDet).Value & Chr(13) & Format(dtDataGrid.Rows(intRow)("Qty"), "#,##0")
                                        dg2.Item(3, lintRowDet).Value = dg2.Item(3, lintRowDet).Value & Chr(13) & Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        dg2.Item(4, lintRowDet).Value = dg2.Item(4, lintRowDet).Value & Chr(13) & Format(dtDataGrid.Rows(intRow)("Price"), "#,##0")
                                        If dg2.Item(5, lintRowDet).Value = "" Then
                                            dg2.Item(5, lintRowDet).Value = Format(CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price")), "#,##0")
                                        Else
                                            dg2.Item(5, lintRowDet).Value = Format(dg2.Item(5, lintRowDet).Value + (CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price"))), "#,##0")
                                        End If

                                        lintRowDetPromoDet = m_dsDataPOSPromoDet.Tables(0).Rows.Count
                                        m_dsDataPOSPromoDet.Tables(0).Rows.Add()
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("NoU") = lintNoU
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("PromoNo") = Trim(dtDataGrid.Rows(intRow)("PromoNo"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemID") = Trim(dtDataGrid.Rows(intRow)("ItemID"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemName") = Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("UOM") = Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Qty") = dtDataGrid.Rows(intRow)("QtyItemPromo")
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("DiscRate") = 0

                                        ' The purchased item is saved at its normal price, and the
                                        ' special-price item at its promotional Price.
                                        If (dtDataGrid.Rows(intRow)("Sts") = 0) Then
                                            m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Price") = dtDataGrid.Rows(intRow)("NormalPrice")
                                        Else
                                            m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Price") = dtDataGrid.Rows(intRow)("Price")
                                        End If


                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Qty2") = dtDataGrid.Rows(intRow)("QtyPromo")
                                        ' Adds the per-unit saving of the special-price item. For
                                        ' example, a normal price of 20,000 against a Price of
                                        ' 15,000 adds 5,000.
                                        If (dtDataGrid.Rows(intRow)("Sts") = 1) Then 'specific purchase price
                                            m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("AmountPromo") = m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("AmountPromo") + (dtDataGrid.Rows(intRow)("NormalPrice") - dtDataGrid.Rows(intRow)("Price"))
                                        End If


                                    ' Discount is not one of the three types that fill the title
                                    ' line. Its quantity, unit and price cells therefore start
                                    ' empty, and each appended value begins with a line break,
                                    ' which leaves the title line blank in those columns.
                                    Case "Discount"
                                        dg2.Item(1, lintRowDet).Value = dg2.Item(1, lintRowDet).Value & Chr(13) & "     " & Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        dg2.Item(2, lintRowDet).Value = dg2.Item(2, lintRowDet).Value & Chr(13) & Format(dtDataGrid.Rows(intRow)("Qty"), "#,##0")
                                        dg2.Item(3, lintRowDet).Value = dg2.Item(3, lintRowDet).Value & Chr(13) & Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        dg2.Item(4, lintRowDet).Value = dg2.Item(4, lintRowDet).Value & Chr(13) & Format(dtDataGrid.Rows(intRow)("Price"), "#,##0")
                                        If dg2.Item(5, lintRowDet).Value = "" Then
                                            dg2.Item(5, lintRowDet).Value = Format(CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price")), "#,##0")
                                        Else
                                            dg2.Item(5, lintRowDet).Value = Format(dg2.Item(5, lintRowDet).Value + (CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price"))), "#,##0")
                                        End If

                                        ' Discount, Discount Amount and Multi Level Price create
                                        ' one header per item row, not per group. NoU therefore
                                        ' rises for each item, and lintRowPromo is reassigned for
                                        ' each one.
                                        lintNoU = lintNoU + 1
                                        lintRowPromo = m_dsDataPOSPromo.Tables(0).Rows.Count
                                        m_dsDataPOSPromo.Tables(0).Rows.Add()
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("NoU") = lintNoU
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoNo") = Trim(dtDataGrid.Rows(intRow)("PromoNo"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoName") = Trim(dtDataGrid.Rows(intRow)("PromoName"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoType") = Trim(dtDataGrid.Rows(intRow)("PromoType"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Qty") = Trim(dtDataGrid.Rows(intRow)("QtyPromo"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Amount") = Trim(dtDataGrid.Rows(intRow)("BundlingPrice"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("TotalNormalPrice") = 0
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Qty2") = dtDataGrid.Rows(intRow)("Qty")
                                        ' Disc is treated as a percentage of the normal price. For
                                        ' example, a normal price of 50,000 with Disc 10 gives an
                                        ' AmountPromo of 5,000.
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("AmountPromo") = dtDataGrid.Rows(intRow)("NormalPrice") * (dtDataGrid.Rows(intRow)("Disc") / 100)

                                        lintRowDetPromoDet = m_dsDataPOSPromoDet.Tables(0).Rows.Count
                                        m_dsDataPOSPromoDet.Tables(0).Rows.Add()
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("NoU") = lintNoU
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("PromoNo") = Trim(dtDataGrid.Rows(intRow)("PromoNo"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemID") = Trim(dtDataGrid.Rows(intRow)("ItemID"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemName") = Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("UOM") = Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        ' Unlike the Bundling, Buy Get and Multi Level Price
                                        ' details, this detail takes its quantity from Qty, not
                                        ' QtyItemPromo.
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Qty") = dtDataGrid.Rows(intRow)("Qty")
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("DiscRate") = 0
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Price") = dtDataGrid.Rows(intRow)("Price")

                                    ' Rendered the same way as Discount, but the header values are
                                    ' filled differently below.
                                    Case "Discount Amount"
                                        dg2.Item(1, lintRowDet).Value = dg2.Item(1, lintRowDet).Value & Chr(13) & "     " & Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        dg2.Item(2, lintRowDet).Value = dg2.Item(2, lintRowDet).Value & Chr(13) & Format(dtDataGrid.Rows(intRow)("Qty"), "#,##0")
                                        dg2.Item(3, lintRowDet).Value = dg2.Item(3, lintRowDet).Value & Chr(13) & Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        dg2.Item(4, lintRowDet).Value = dg2.Item(4, lintRowDet).Value & Chr(13) & Format(dtDataGrid.Rows(intRow)("Price"), "#,##0")
                                        If dg2.Item(5, lintRowDet).Value = "" Then
                                            dg2.Item(5, lintRowDet).Value = Format(CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price")), "#,##0")
                                        Else
                                            dg2.Item(5, lintRowDet).Value = Format(dg2.Item(5, lintRowDet).Value + (CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price"))), "#,##0")
                                        End If

                                        lintNoU = lintNoU + 1
                                        lintRowPromo = m_dsDataPOSPromo.Tables(0).Rows.Count
                                        m_dsDataPOSPromo.Tables(0).Rows.Add()
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("NoU") = lintNoU
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoNo") = Trim(dtDataGrid.Rows(intRow)("PromoNo"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoName") = Trim(dtDataGrid.Rows(intRow)("PromoName"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoType") = Trim(dtDataGrid.Rows(intRow)("PromoType"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Qty") = Trim(dtDataGrid.Rows(intRow)("QtyPromo"))
                                        ' For this type, Amount holds the row's Price and
                                        ' TotalNormalPrice holds its normal price, instead of the
                                        ' bundling price and zero.
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Amount") = Trim(dtDataGrid.Rows(intRow)("Price"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("TotalNormalPrice") = dtDataGrid.Rows(intRow)("NormalPrice")
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Qty2") = dtDataGrid.Rows(intRow)("Qty")
                                        ' Disc is taken as an amount, not a percentage. For
                                        ' example, Disc 5,000 gives an AmountPromo of 5,000
                                        ' whatever the normal price is.
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("AmountPromo") = dtDataGrid.Rows(intRow)("Disc")

                                        lintRowDetPromoDet = m_dsDataPOSPromoDet.Tables(0).Rows.Count
                                        m_dsDataPOSPromoDet.Tables(0).Rows.Add()
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("NoU") = lintNoU
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("PromoNo") = Trim(dtDataGrid.Rows(intRow)("PromoNo"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemID") = Trim(dtDataGrid.Rows(intRow)("ItemID"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemName") = Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("UOM") = Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Qty") = dtDataGrid.Rows(intRow)("Qty")
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("DiscRate") = 0
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Price") = dtDataGrid.Rows(intRow)("Price")


                                    ' Rendered like Discount, with one header and one detail per
                                    ' item row.
                                    Case "Multi Level Price"

                                        dg2.Item(1, lintRowDet).Value = dg2.Item(1, lintRowDet).Value & Chr(13) & "     " & Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        dg2.Item(2, lintRowDet).Value = dg2.Item(2, lintRowDet).Value & Chr(13) & Format(dtDataGrid.Rows(intRow)("Qty"), "#,##0")
                                        dg2.Item(3, lintRowDet).Value = dg2.Item(3, lintRowDet).Value & Chr(13) & Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        dg2.Item(4, lintRowDet).Value = dg2.Item(4, lintRowDet).Value & Chr(13) & Format(dtDataGrid.Rows(intRow)("Price"), "#,##0")
                                        If dg2.Item(5, lintRowDet).Value = "" Then
                                            dg2.Item(5, lintRowDet).Value = Format(CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price")), "#,##0")
                                        Else
                                            dg2.Item(5, lintRowDet).Value = Format(dg2.Item(5, lintRowDet).Value + (CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price"))), "#,##0")
                                        End If

                                        lintNoU = lintNoU + 1
                                        lintRowPromo = m_dsDataPOSPromo.Tables(0).Rows.Count
                                        m_dsDataPOSPromo.Tables(0).Rows.Add()
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("NoU") = lintNoU
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoNo") = Trim(dtDataGrid.Rows(intRow)("PromoNo"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoName") = Trim(dtDataGrid.Rows(intRow)("PromoName"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("PromoType") = Trim(dtDataGrid.Rows(intRow)("PromoType"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Qty") = Trim(dtDataGrid.Rows(intRow)("QtyPromo"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Amount") = Trim(dtDataGrid.Rows(intRow)("BundlingPrice"))
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("TotalNormalPrice") = 0
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("Qty2") = dtDataGrid.Rows(intRow)("Qty")
                                        ' AmountPromo is the per-unit gap between the normal and
                                        ' the promotional price, not multiplied by quantity. For
                                        ' example, 10,000 − 8,500 gives 1,500.
                                        m_dsDataPOSPromo.Tables(0).Rows(lintRowPromo)("AmountPromo") = dtDataGrid.Rows(intRow)("NormalPrice") - dtDataGrid.Rows(intRow)("Price")

                                        lintRowDetPromoDet = m_dsDataPOSPromoDet.Tables(0).Rows.Count
                                        m_dsDataPOSPromoDet.Tables(0).Rows.Add()
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("NoU") = lintNoU
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("PromoNo") = Trim(dtDataGrid.Rows(intRow)("PromoNo"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemID") = Trim(dtDataGrid.Rows(intRow)("ItemID"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("ItemName") = Trim(dtDataGrid.Rows(intRow)("ItemName"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("UOM") = Trim(dtDataGrid.Rows(intRow)("UOM"))
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Qty") = dtDataGrid.Rows(intRow)("QtyItemPromo")
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("DiscRate") = 0
                                        m_dsDataPOSPromoDet.Tables(0).Rows(lintRowDetPromoDet)("Price") = dtDataGrid.Rows(intRow)("Price")

                                End Select

                                ' The end-of-table check runs before the While condition is tested
                                ' again. Without it, the condition would read the row at index
                                ' Count, which does not exist.
                                intRow = intRow + 1
                                If intRow > dtDataGrid.Rows.Count - 1 Then
                                    Exit Do
                                End If
                            Loop

                            ' Moves to the next dg2 row and steps back one source row, so the For
                            ' loop's increment lands on the first row after the group. If the
                            ' table ended, intRow goes from Count back to Count − 1, and the For
                            ' loop finishes.
                            lintRowDet = lintRowDet + 1
                            intRow = intRow - 1
                        Else
                            ' A plain item shows its own quantity, unit and price on a single
                            ' line, with no promotion header rows created.
                            dg2.Rows.Add()
                            dg2.Item(1, lintRowDet).Value = Trim(dtDataGrid.Rows(intRow)("ItemName"))
                            dg2.Item(2, lintRowDet).Value = Format(dtDataGrid.Rows(intRow)("Qty"), "#,##0")
                            dg2.Item(3, lintRowDet).Value = Trim(dtDataGrid.Rows(intRow)("UOM"))
                            dg2.Item(4, lintRowDet).Value = Format(dtDataGrid.Rows(intRow)("Price"), "#,##0")
                            ' The total multiplies the row's own quantity and price, not the
                            ' rounded displayed values.
                            dg2.Item(5, lintRowDet).Value = Format(CDbl(dtDataGrid.Rows(intRow)("Qty")) * CDbl(dtDataGrid.Rows(intRow)("Price")), "#,##0")
                            lintRowDet = lintRowDet + 1
                        End If
                    Next

                End If
                dtDataGrid = Nothing

                'last check
                SuggestPromo(pi_dsData)

                ' As with dg2, the row index starts at 0, so dg3 must have no rows before this
                ' point.
                Dim lintRowDet1 As Integer = 0
                Dim lintNoU1 As Integer = 0
                Dim intRow1 As Integer
                Dim dtDataGrid1 As DataTable
                dtDataGrid1 = dsDataSuggest.Tables(0)

                ' insert to dataset grid2 promo
                If dtDataGrid1.Rows.Count > 0 Then
                    ' Every suggestion row starts a group, because no branch checks for a blank
                    ' PromoNo. Nothing here is written to the promotion datasets, so suggestions
                    ' stay display-only.
                    For intRow1 = 0 To dtDataGrid1.Rows.Count - 1
                        lstrPromoNo = Trim(dtDataGrid1.Rows(intRow1)("PromoNo"))
                        lstrPromoType = Trim(dtDataGrid1.Rows(intRow1)("PromoType"))
                        dg3.Rows.Add()
                        dg3.Item(1, lintRowDet1).Value = Trim(dtDataGrid1.Rows(intRow1)("PromoType")) & " " & Trim(dtDataGrid1.Rows(intRow1)("PromoName"))
                        ' Only Bundling fills the unit cell on the title line. For the other types
                        ' the unit lines start empty and are appended per item.
                        If lstrPromoType = "Bundling" Then
                            dg3.Item(3, lintRowDet1).Value = "PCS"

                        End If

                        Do While lstrPromoNo = Trim(dtDataGrid1.Rows(intRow1)("PromoNo")) And lstrPromoType = Trim(dtDataGrid1.Rows(intRow1)("PromoType"))
                            Select Case (Trim(dtDataGrid1.Rows(intRow1)("PromoType")))

                                Case "Bundling"
                                    dg3.Item(1, lintRowDet1).Value = dg3.Item(1, lintRowDet1).Value & Chr(13) & "     " & Trim(dtDataGrid1.Rows(intRow1)("ItemName"))
                                    ' Unlike dg2, the Bundling quantity cell in dg3 lists each
                                    ' item's Qty on its own line, starting below the title line.
                                    dg3.Item(2, lintRowDet1).Value = dg3.Item(2, lintRowDet1).Value & Chr(13) & Format(dtDataGrid1.Rows(intRow1)("Qty"), "#,##0")
                                    dg3.Item(3, lintRowDet1).Value = "PCS"
                                    ' The price and total cells are overwritten on each item, so
                                    ' they show the last row's BundlingPrice and QtyPromo ×
                                    ' BundlingPrice.
                                    dg3.Item(4, lintRowDet1).Value = Format(dtDataGrid1.Rows(intRow1)("BundlingPrice"), "#,##0")
                                    dg3.Item(5, lintRowDet1).Value = Format(CDbl(dtDataGrid1.Rows(intRow1)("QtyPromo")) * CDbl(dtDataGrid1.Rows(intRow1)("BundlingPrice")), "#,##0")

                                ' Buy Get, Purchase, Discount and Multi Level Price follow the
                                ' same append-and-accumulate pattern as dg2, including the
                                ' Nothing-equals-"" start of the total.
                                Case "Buy Get"
                                    If (dtDataGrid1.Rows(intRow1)("Sts") = 0) Then
                                        dg3.Item(1, lintRowDet1).Value = dg3.Item(1, lintRowDet1).Value & Chr(13) & "     " & "Buy : " & Trim(dtDataGrid1.Rows(intRow1)("ItemName"))
                                    Else
                                        dg3.Item(1, lintRowDet1).Value = dg3.Item(1, lintRowDet1).Value & Chr(13) & "     " & "Get : " & Trim(dtDataGrid1.Rows(intRow1)("ItemName"))
                                    End If

                                    dg3.Item(2, lintRowDet1).Value = dg3.Item(2, lintRowDet1).Value & Chr(13) & Format(dtDataGrid1.Rows(intRow1)("Qty"), "#,##0")
                                    dg3.Item(3, lintRowDet1).Value = dg3.Item(3, lintRowDet1).Value & Chr(13) & Trim(dtDataGrid1.Rows(intRow1)("UOM"))
                                    dg3.Item(4, lintRowDet1).Value = dg3.Item(4, lintRowDet1).Value & Chr(13) & Format(dtDataGrid1.Rows(intRow1)("Price"), "#,##0")
                                    If dg3.Item(5, lintRowDet1).Value = "" Then
                                        dg3.Item(5, lintRowDet1).Value = Format(CDbl(dtDataGrid1.Rows(intRow1)("Qty")) * CDbl(dtDataGrid1.Rows(intRow1)("Price")), "#,##0")
                                    Else
                                        dg3.Item(5, lintRowDet1).Value = Format(dg3.Item(5, lintRowDet1).Value + (CDbl(dtDataGrid1.Rows(intRow1)("Qty")) * CDbl(dtDataGrid1.Rows(intRow1)("Price"))), "#,##0")
                                    End If

                                Case "Purchase"
                                    If dtDataGrid1.Rows(intRow1)("Sts") = 0 Then
                                        dg3.Item(1, lintRowDet1).Value = dg3.Item(1, lintRowDet1).Value & Chr(13) & "     " & "Pur : " & Trim(dtDataGrid1.Rows(intRow1)("ItemName"))
                                    Else
                                        dg3.Item(1, lintRowDet1).Value = dg3.Item(1, lintRowDet1).Value & Chr(13) & "     " & "S.Price : " & Trim(dtDataGrid1.Rows(intRow1)("ItemName"))
                                    End If

                                    dg3.Item(2, lintRowDet1).Value = dg3.Item(2, lintRowDet1).Value & Chr(13) & Format(dtDataGrid1.Rows(intRow1)("Qty"), "#,##0")
                                    dg3.Item(3, lintRowDet1).Value = dg3.Item(3, lintRowDet1).Value & Chr(13) & Trim(dtDataGrid1.Rows(intRow1)("UOM"))
                                    dg3.Item(4, lintRowDet1).Value = dg3.Item(4, lintRowDet1).Value & Chr(13) & Format(dtDataGrid1.Rows(intRow1)("Price"), "#,##0")
                                    If dg3.Item(5, lintRowDet1).Value = "" Then
                                        dg3.Item(5, lintRowDet1).Value = Format(CDbl(dtDataGrid1.Rows(intRow1)("Qty")) * CDbl(dtDataGrid1.Rows(intRow1)("Price")), "#,##0")
                                    Else
                                        dg3.Item(5, lintRowDet1).Value = Format(dg3.Item(5, lintRowDet1).Value + (CDbl(dtDataGrid1.Rows(intRow1)("Qty")) * CDbl(dtDataGrid1.Rows(intRow1)("Price"))), "#,##0")
                                    End If

                                Case "Discount"
                                    dg3.Item(1, lintRowDet1).Value = dg3.Item(1, lintRowDet1).Value & Chr(13) & "     " & Trim(dtDataGrid1.Rows(intRow1)("ItemName"))
                                    dg3.Item(2, lintRowDet1).Value = dg3.Item(2, lintRowDet1).Value & Chr(13) & Format(dtDataGrid1.Rows(intRow1)("Qty"), "#,##0")
                                    dg3.Item(3, lintRowDet1).Value = dg3.Item(3, lintRowDet1).Value & Chr(13) & Trim(dtDataGrid1.Rows(intRow1)("UOM"))
                                    dg3.Item(4, lintRowDet1).Value = dg3.Item(4, lintRowDet1).Value & Chr(13) & Format(dtDataGrid1.Rows(intRow1)("Price"), "#,##0")
                                    If dg3.Item(5, lintRowDet1).Value = "" Then
                                        dg3.Item(5, lintRowDet1).Value = Format(CDbl(dtDataGrid1.Rows(intRow1)("Qty")) * CDbl(dtDataGrid1.Rows(intRow1)("Price")), "#,##0")
                                    Else
                                        dg3.Item(5, lintRowDet1).Value = Format(dg3.Item(5, lintRowDet1).Value + (CDbl(dtDataGrid1.Rows(intRow1)("Qty")) * CDbl(dtDataGrid1.Rows(intRow1)("Price"))), "#,##0")
                                    End If


                                Case "Multi Level Price"

                                    dg3.Item(1, lintRowDet1).Value = dg3.Item(1, lintRowDet1).Value & Chr(13) & "     " & Trim(dtDataGrid1.Rows(intRow1)("ItemName"))
                                    dg3.Item(2, lintRowDet1).Value = dg3.Item(2, lintRowDet1).Value & Chr(13) & Format(dtDataGrid1.Rows(intRow1)("Qty"), "#,##0")
                                    dg3.Item(3, lintRowDet1).Value = dg3.Item(3, lintRowDet1).Value & Chr(13) & Trim(dtDataGrid1.Rows(intRow1)("UOM"))
                                    dg3.Item(4, lintRowDet1).Value = dg3.Item(4, lintRowDet1).Value & Chr(13) & Format(dtDataGrid1.Rows(intRow1)("Price"), "#,##0")
                                    If dg3.Item(5, lintRowDet1).Value = "" Then
                                        dg3.Item(5, lintRowDet1).Value = Format(CDbl(dtDataGrid1.Rows(intRow1)("Qty")) * CDbl(dtDataGrid1.Rows(intRow1)("Price")), "#,##0")
                                    Else
                                        dg3.Item(5, lintRowDet1).Value = Format(dg3.Item(5, lintRowDet1).Value + (CDbl(dtDataGrid1.Rows(intRow1)("Qty")) * CDbl(dtDataGrid1.Rows(intRow1)("Price"))), "#,##0")
                                    End If

                            End Select

                            ' The same end-of-table guard as in the dg2 loop keeps the While
                            ' condition from reading past the last row.
                            intRow1 = intRow1 + 1
                            If intRow1 > dtDataGrid1.Rows.Count - 1 Then
                                Exit Do
                            End If
                        Loop

                        ' The same step-back trick as in the dg2 loop lets the For increment land
                        ' on the first row of the next suggestion group.
                        lintRowDet1 = lintRowDet1 + 1
                        intRow1 = intRow1 - 1

                    Next

                End If
                dtDataGrid1 = Nothing

            End If

            ' InsertAmount runs only after the rates, the reset totals and all grid rows are in
            ' place.
            Call InsertAmount()

            ' Clearing the selections leaves no grid row highlighted when the form opens.
            dg1.ClearSelection()
            dg2.ClearSelection()
            dg3.ClearSelection()

            ' Input starts in the cash amount box.
            Me.txtCashAmt.Focus()

            Return True
        Catch ex As Exception
            ' Reached from any failure above. Grid rows that were already added stay in the grids.
            lObjMasterClass = Nothing
            dsBranchGroup = Nothing

            m_dsDataOriginal = Nothing
            ' After a failure these form-level datasets are Nothing, so any later code that uses
            ' them must recreate them or check for Nothing first.
            dsDataGrid = Nothing
            dsDataSuggest = Nothing
            m_dsDataPOSPromo = Nothing
            m_dsDataPOSPromoDet = Nothing

            ' Shows the exception text in a critical message box. The caller gets False and should
            ' not continue with payment.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function

#End Region

End Class
