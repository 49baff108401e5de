''' <summary>
''' Builds and prints a picking list for one stock request, whose number must be given through
''' setFormPickingList before the form loads, because Load reads strPBNo. On load, a picking list
''' already saved for the request is copied straight into dsFix. Otherwise Get_PB loads the request
''' lines into dsPB, dsPL is either rebuilt by SyncStock or read from the stored stock list
''' depending on dates, and checkStock gives each line as much as the available stock allows,
''' writing the results into dsFix. insertGrid shows dsFix in dg1. The print panel saves dsFix
''' through UPDATE_LISTSOH when no picking list is stored yet, then opens one of two reports.
''' </summary>
Public Class frmTrn_PickingList
    ''' <summary>
    ''' Stock-on-hand rows in the T_ListSOH layout. SyncStock and getSOH append to it by row index,
    ''' so it must be an empty template before either runs; Load can also replace it with the stored
    ''' list from GET_LISTSOH.
    ''' </summary>
    Dim dsPL As DataSet = Nothing
    ''' <summary>
    ''' Request lines built by Get_PB; checkStock and checkStockItemPB read them as the orders to
    ''' fill.
    ''' </summary>
    Dim dsPB As DataSet = Nothing

    ''' <summary>
    ''' Allocated picking lines in the T_PermintaanBarangDetail layout. insertGrid shows this
    ''' dataset, and btnPrintProcess_Click saves it with UPDATE_LISTSOH.
    ''' </summary>
    Dim dsFix As DataSet = Nothing
    ''' <summary>
    ''' Request number stored by setFormPickingList; Load uses it to look up a saved picking list
    ''' and the request lines.
    ''' </summary>
    Private strPBNo As String = ""
    Private dblSisa As Double = 0
    Private dblHasil As Double = 0

#Region "Function"

    ''' <summary>
    ''' Takes each posted STOCK item in the current branch whose latest movement has nonzero
    ''' QtyAvailable, copies that movement's quantities and cost into dsPL, and passes dsPL to
    ''' INSERT_PICKINGLIST.
    ''' </summary>
    Sub getSOH()
        Dim oDS As DataSet
        Dim strSQL As String = ""
        Dim objDis As clsTransaction = New clsTransaction

        Try
            strSQL = ""
            strSQL = strSQL & "SELECT a.BranchId, a.BranchName, a.ItemId, a.ItemName, z.CategoryName, b.ItemType, b.BaseUOM, "
            strSQL = strSQL & "a.QtyAfter, a.QtyAvailable, a.QtyLock, a.COGSAfter "
            strSQL = strSQL & "FROM R_StockMovement a "
            strSQL = strSQL & "JOIN M_Branch d ON a.BranchId = d.BranchId "
            strSQL = strSQL & "JOIN I_Item b ON a.ItemId = b.ItemId "
            strSQL = strSQL & "JOIN I_ItemCategory z ON b.CategoryID = z.CategoryID "
            ' A correlated subquery that picks, for each branch/item pair, the single newest
            ' movement ID, ordered by TransactionDateTime and then by StockMovementID when times
            ' tie.
            strSQL = strSQL & "LEFT JOIN (SELECT x.BranchId, x.ItemId, (SELECT TOP 1 a.StockMovementID AS StockMovementID "
            strSQL = strSQL & "FROM R_StockMovement a "
            strSQL = strSQL & "LEFT JOIN T_Shift f "
            ' Matches the movement to the shift whose time window contains it, so a shift's
            ' ShiftDate can decide whether the movement counts as up to today.
            strSQL = strSQL & "ON f.ShiftTimeIn <= a.TransactionDateTime "
            strSQL = strSQL & "AND f.ShiftTimeOut >= a.TransactionDateTime "
            ' Movements with no matching shift fall back to their own TransactionDate, and
            ' TransactionDate is also checked on its own, so future-dated rows are left out either
            ' way.
            strSQL = strSQL & "WHERE ((ShiftDate IS NULL AND a.TransactionDate <= GETDATE()) OR ShiftDate <=GETDATE()) AND a.TransactionDate <= GETDATE() "
            strSQL = strSQL & "AND a.BranchId = x.BranchId AND a.ItemId = x.ItemId "
            strSQL = strSQL & "ORDER BY a.TransactionDateTime DESC, a.StockMovementID DESC) AS StockMovementID "
            strSQL = strSQL & "FROM R_StockMovement x "
            strSQL = strSQL & "WHERE x.BranchId = " & pc_StrToSQL(G_strBranchID) & " GROUP BY x.BranchId, x.ItemId) c ON a.StockMovementID = c.StockMovementID "
            ' Because of the LEFT JOIN, this null test keeps only outer rows that are the newest
            ' movement of their item, so each item appears at most once.
            strSQL = strSQL & "WHERE c.StockMovementID IS NOT NULL AND a.Posted = 1 AND b.StatusItem='STOCK' AND a.QtyAvailable<> 0 "
            strSQL = strSQL & "AND a.BranchId = " & pc_StrToSQL(G_strBranchID) & "ORDER BY a.BranchId, a.ItemId"


            oDS = da_GetDS(strSQL)
            With oDS.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        ' Rows are addressed by i, which lines up with the added row only while
                        ' dsPL starts with no rows.
                        dsPL.Tables(0).Rows.Add()
                        dsPL.Tables(0).Rows(i).Item("BranchId") = .Rows(i).Item("BranchId")
                        dsPL.Tables(0).Rows(i).Item("BranchName") = .Rows(i).Item("BranchName")
                        dsPL.Tables(0).Rows(i).Item("ItemId") = .Rows(i).Item("ItemId")
                        dsPL.Tables(0).Rows(i).Item("ItemName") = .Rows(i).Item("ItemName")
                        dsPL.Tables(0).Rows(i).Item("ItemType") = .Rows(i).Item("ItemType")
                        dsPL.Tables(0).Rows(i).Item("BaseUOM") = .Rows(i).Item("BaseUOM")
                        dsPL.Tables(0).Rows(i).Item("QtyAfter") = .Rows(i).Item("QtyAfter")
                        dsPL.Tables(0).Rows(i).Item("QtyLock") = .Rows(i).Item("QtyLock")
                        dsPL.Tables(0).Rows(i).Item("QtyAvailable") = .Rows(i).Item("QtyAvailable")
                        dsPL.Tables(0).Rows(i).Item("COGSAfter") = .Rows(i).Item("COGSAfter")
                        ' Both stamps come from the server clock rather than the client's, through
                        ' two separate calls.
                        dsPL.Tables(0).Rows(i).Item("StockDate") = pc_GetServerDateTime()
                        dsPL.Tables(0).Rows(i).Item("StockDateTime") = pc_GetServerDateTime()

                    Next
                End If
            End With
            ' Runs even when the query returned no rows, and passes dsPL with whatever it held
            ' before.
            objDis.INSERT_PICKINGLIST(dsPL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' This copies the request's lines into dsPB, with ItemID and ItemName trimmed. When the
    ''' request has no lines, dsPB is left as an empty template.
    ''' </summary>
    Public Sub Get_PB(ByVal pi_PBNo As String)
        Dim oDS As DataSet
        Dim objTrans As clsTransaction = New clsTransaction
        Dim objMast As clsMaster = New clsMaster
        Try
            ' Request lines are fetched by number, with an empty second argument.
            oDS = objTrans.GET_PB2(pi_PBNo, "")
            ' A fresh template on every call, so calling it again replaces the earlier lines
            ' instead of adding to them.
            dsPB = pc_GetDSTemplate("T_PermintaanBarangDetail")
            With oDS.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        dsPB.Tables(0).Rows.Add()
                        ' Trimming here keeps ItemID in step with the trimmed keys that checkStock
                        ' uses for lookups and for dicSisa.
                        dsPB.Tables(0).Rows(i).Item("ItemID") = Trim(.Rows(i).Item("ItemID"))
                        dsPB.Tables(0).Rows(i).Item("ItemName") = Trim(.Rows(i).Item("ItemName"))
                        dsPB.Tables(0).Rows(i).Item("Qty") = .Rows(i).Item("Qty")
                        dsPB.Tables(0).Rows(i).Item("SOH") = .Rows(i).Item("SOH")
                        dsPB.Tables(0).Rows(i).Item("AvgDay") = .Rows(i).Item("AvgDay")
                        dsPB.Tables(0).Rows(i).Item("LeadTime") = .Rows(i).Item("LeadTime")
                        dsPB.Tables(0).Rows(i).Item("SCD") = .Rows(i).Item("SCD")
                    Next
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Fills dsFix with one row per request line that can be at least partly supplied, giving
    ''' min(ordered, available). dicSisa carries the remaining stock per item across lines. Example:
    ''' an item has 10 available and the request holds it twice, with Qty 6 and 7. The first line
    ''' gets 6 and leaves 4; the second gets 4 and leaves 0; any later line for that item is
    ''' skipped. Lines with no SOH row or with nothing available add no row, so dsFix can be shorter
    ''' than dsPB.
    ''' </summary>
    Sub checkStock()
        Dim dblOrder As Double
        Dim dblQty As Double
        Dim dblStock As Double
        Dim dblOrderPenuh As Double
        Dim dblOrderSisa As Double
        Dim oMast As clsMaster = New clsMaster
        Dim oDS2 As DataSet
        Dim intIdxOrder As Integer
        ' Item ID to the stock still unallocated after earlier lines of the same request.
        Dim dicSisa As New System.Collections.Generic.Dictionary(Of String, Double)
        Try
            With dsPB.Tables(0)
                If .Rows.Count > 0 Then

                    intIdxOrder = 0

                    For i As Integer = 0 To .Rows.Count - 1

                        oDS2 = oMast.GET_LISTSOH(Trim(.Rows(i).Item("ItemID")))
                        ' For an item already seen, replaces the looked-up QtyAvailable with the
                        ' remembered remainder, so the same stock is not handed out twice.
                        If oDS2.Tables(0).Rows.Count > 0 AndAlso dicSisa.ContainsKey(Trim(.Rows(i).Item("ItemID"))) Then
                            oDS2.Tables(0).Rows(0).Item("QtyAvailable") = dicSisa(Trim(.Rows(i).Item("ItemID")))
                        End If

                        If oDS2.Tables(0).Rows.Count > 0 Then
                            dblOrder = 0
                            dblStock = 0

                            ' Zero or negative availability, including a remainder already used
                            ' up, produces no picking row.
                            If oDS2.Tables(0).Rows(0).Item("QtyAvailable") > 0 Then
                                dblOrder = CDbl(.Rows(i).Item("Qty"))
                                dblStock = CDbl(oDS2.Tables(0).Rows(0).Item("QtyAvailable"))
                                dblOrderPenuh = 0
                                dblOrderSisa = 0

                                ' Stock 5 with order 8 gives 5 and leaves 0; stock 12 with order 8
                                ' gives 8 and leaves 4.
                                If dblStock <= dblOrder Then
                                    dblOrderPenuh = dblStock
                                    dblOrderSisa = 0
                                ElseIf dblStock > dblOrder Then
                                    dblOrderPenuh = dblOrder
                                    dblOrderSisa = dblStock - dblOrder
                                End If

                                ' Stored even when 0, so later lines for this item see that
                                ' nothing is left.
                                dicSisa(Trim(.Rows(i).Item("ItemID"))) = dblOrderSisa

                                ' Its own counter, intIdxOrder, tracks dsFix rows because skipped
                                ' request lines add none; this relies on Load having set dsFix to
                                ' an empty template.
                                dsFix.Tables(0).Rows.Add()
                                ' txtID holds the same number that setFormPickingList stored in
                                ' strPBNo.
                                dsFix.Tables(0).Rows(intIdxOrder).Item("PBNo") = Trim(txtID.Text)
                                dsFix.Tables(0).Rows(intIdxOrder).Item("ItemID") = Trim(.Rows(i).Item("ItemID"))
                                dsFix.Tables(0).Rows(intIdxOrder).Item("ItemName") = Trim(.Rows(i).Item("ItemName"))
                                dsFix.Tables(0).Rows(intIdxOrder).Item("Qty") = dblOrderPenuh
                                dsFix.Tables(0).Rows(intIdxOrder).Item("SOH") = .Rows(i).Item("SOH")
                                dsFix.Tables(0).Rows(intIdxOrder).Item("AvgDay") = .Rows(i).Item("AvgDay")
                                dsFix.Tables(0).Rows(intIdxOrder).Item("LeadTime") = .Rows(i).Item("LeadTime")
                                dsFix.Tables(0).Rows(intIdxOrder).Item("SCD") = .Rows(i).Item("SCD")

                                intIdxOrder = intIdxOrder + 1

                            End If
                        End If
                    Next

                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dsPL from current stock. It runs PostPickingList1 for the branch first, then copies
    ''' every row returned by GET_LISTSOH into dsPL. The caller must first set dsPL to an empty
    ''' T_ListSOH template, because rows are written by a counter that starts at 0.
    ''' </summary>
    Sub SyncStock()
        Dim oDS As DataSet
        Dim oDS1 As DataSet
        Dim dblIdxDS As Double
        Dim oSystem As clsSystem = New clsSystem
        Dim oMast As clsMaster = New clsMaster
        Dim objTrans As clsTransaction = New clsTransaction

        Try

            ' Wrapped separately, so a failing stored procedure only shows a message and the stock
            ' list is still read.
            Try
                da_ExecSQL2("exec PostPickingList1 " & pc_StrToSQL(G_strBranchID))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            End Try

            ' The same lookup checkStock makes per item, here called with an empty item argument.
            oDS = oMast.GET_LISTSOH("")

            If oDS.Tables(0).Rows.Count > 0 Then
                dblIdxDS = 0

                For i As Integer = 0 To oDS.Tables(0).Rows.Count - 1
                    If oDS.Tables(0).Rows.Count > 0 Then
                        dsPL.Tables(0).Rows.Add()
                        dsPL.Tables(0).Rows(dblIdxDS).Item("BranchId") = oDS.Tables(0).Rows(i).Item("BranchID")
                        dsPL.Tables(0).Rows(dblIdxDS).Item("BranchName") = oDS.Tables(0).Rows(i).Item("BranchName")
                        dsPL.Tables(0).Rows(dblIdxDS).Item("ItemId") = oDS.Tables(0).Rows(i).Item("ItemID")
                        dsPL.Tables(0).Rows(dblIdxDS).Item("ItemName") = oDS.Tables(0).Rows(i).Item("ItemName")
                        ' The source's UOMDoc column is stored as BaseUOM in the list layout.
                        dsPL.Tables(0).Rows(dblIdxDS).Item("BaseUOM") = oDS.Tables(0).Rows(i).Item("UOMDoc")
                        dsPL.Tables(0).Rows(dblIdxDS).Item("QtyAfter") = oDS.Tables(0).Rows(i).Item("QtyAfter")
                        dsPL.Tables(0).Rows(dblIdxDS).Item("QtyLock") = oDS.Tables(0).Rows(i).Item("QtyLock")
                        dsPL.Tables(0).Rows(dblIdxDS).Item("QtyAvailable") = oDS.Tables(0).Rows(i).Item("QtyAvailable")
                        dsPL.Tables(0).Rows(dblIdxDS).Item("COGSAfter") = oDS.Tables(0).Rows(i).Item("COGSAfter")
                        dsPL.Tables(0).Rows(dblIdxDS).Item("StockDate") = pc_GetServerDateTime()
                        dsPL.Tables(0).Rows(dblIdxDS).Item("StockDateTime") = pc_GetServerDateTime()
                        dblIdxDS = dblIdxDS + 1
                    End If

                Next
            End If

            oDS1 = Nothing
            oDS = Nothing
            oSystem = Nothing
            oMast = Nothing
        Catch ex As Exception
            oDS1 = Nothing
            oDS = Nothing
            oSystem = Nothing
            oMast = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Another way to allocate that rebuilds dsFix. When an item has no row in GET_LISTSOH, it
    ''' looks for stock in GET_LASTSTOCKDETAIL and then in GET_LASTSTOCKMOVEMENT, and inserts the
    ''' first row found into the picking list through INSERT_PICKINGLIST. There is no running
    ''' remainder: two lines for an item with 10 available and Qty 6 each both get 6.
    ''' </summary>
    Sub checkStockItemPB()
        Dim oDS3 As DataSet
        Dim oDS As DataSet
        Dim oDS2 As DataSet
        Dim oSystem As clsSystem = New clsSystem
        Dim oMast As clsMaster = New clsMaster
        Dim objTrans As clsTransaction = New clsTransaction
        Try
            With dsPB.Tables(0)
                If .Rows.Count > 0 Then
                    dsFix = pc_GetDSTemplate("T_PermintaanBarangDetail")
                    Dim dblOrder As Double = 0
                    Dim dblStock As Double = 0
                    Dim dblFinal As Double = 0
                    Dim intIdxOrder As Double = 0
                    For i As Integer = 0 To .Rows.Count - 1
                        dblOrder = .Rows(i).Item("Qty")
                        ' Qty is read before the lookup; the lookup result decides whether the
                        ' fallbacks are needed.
                        oDS2 = oMast.GET_LISTSOH(Trim(.Rows(i).Item("ItemID")))
                        dblStock = 0
                        If oDS2.Tables(0).Rows.Count > 0 Then
                            dblFinal = 0
                        Else
                            ' A one-row holder in list layout for a stock row found by a fallback.
                            oDS3 = pc_GetDSTemplate("T_ListSOH")
                            oDS2 = oSystem.GET_LASTSTOCKDETAIL(G_strBranchID, Trim(.Rows(i).Item("ItemID")))
                            If oDS2.Tables(0).Rows.Count > 0 Then
                                oDS3.Tables(0).Rows.Add()
                                oDS3.Tables(0).Rows(0).Item("BranchId") = oDS2.Tables(0).Rows(0).Item("BranchID")
                                oDS3.Tables(0).Rows(0).Item("BranchName") = oDS2.Tables(0).Rows(0).Item("BranchName")
                                oDS3.Tables(0).Rows(0).Item("ItemId") = oDS2.Tables(0).Rows(0).Item("ItemID")
                                oDS3.Tables(0).Rows(0).Item("ItemName") = oDS2.Tables(0).Rows(0).Item("ItemName")
                                oDS3.Tables(0).Rows(0).Item("BaseUOM") = oDS2.Tables(0).Rows(0).Item("UOMDoc")
                                oDS3.Tables(0).Rows(0).Item("QtyAfter") = oDS2.Tables(0).Rows(0).Item("QtyAfter")
                                oDS3.Tables(0).Rows(0).Item("QtyLock") = oDS2.Tables(0).Rows(0).Item("QtyLock")
                                oDS3.Tables(0).Rows(0).Item("QtyAvailable") = oDS2.Tables(0).Rows(0).Item("QtyAvailable")
                                ' The detail source's COGS column is used here, while the movement
                                ' fallback below uses COGSAfter.
                                oDS3.Tables(0).Rows(0).Item("COGSAfter") = oDS2.Tables(0).Rows(0).Item("COGS")
                                oDS3.Tables(0).Rows(0).Item("StockDate") = pc_GetServerDateTime()
                                oDS3.Tables(0).Rows(0).Item("StockDateTime") = pc_GetServerDateTime()
                            Else
                                ' Second fallback, tried only when the detail lookup returned
                                ' nothing.
                                oDS2 = oSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(.Rows(i).Item("ItemID")), False)
                                If oDS2.Tables(0).Rows.Count > 0 Then
                                    oDS3.Tables(0).Rows.Add()
                                    oDS3.Tables(0).Rows(0).Item("BranchId") = oDS2.Tables(0).Rows(0).Item("BranchID")
                                    oDS3.Tables(0).Rows(0).Item("BranchName") = oDS2.Tables(0).Rows(0).Item("BranchName")
                                    oDS3.Tables(0).Rows(0).Item("ItemId") = oDS2.Tables(0).Rows(0).Item("ItemID")
                                    oDS3.Tables(0).Rows(0).Item("ItemName") = oDS2.Tables(0).Rows(0).Item("ItemName")
                                    oDS3.Tables(0).Rows(0).Item("BaseUOM") = oDS2.Tables(0).Rows(0).Item("UOMDoc")
                                    oDS3.Tables(0).Rows(0).Item("QtyAfter") = oDS2.Tables(0).Rows(0).Item("QtyAfter")
                                    oDS3.Tables(0).Rows(0).Item("QtyLock") = oDS2.Tables(0).Rows(0).Item("QtyLock")
                                    oDS3.Tables(0).Rows(0).Item("QtyAvailable") = oDS2.Tables(0).Rows(0).Item("QtyAvailable")
                                    oDS3.Tables(0).Rows(0).Item("COGSAfter") = oDS2.Tables(0).Rows(0).Item("COGSAfter")
                                    oDS3.Tables(0).Rows(0).Item("StockDate") = pc_GetServerDateTime()
                                    oDS3.Tables(0).Rows(0).Item("StockDateTime") = pc_GetServerDateTime()
                                End If
                            End If
                            ' Inserts only when one of the fallbacks supplied a row.
                            If oDS3.Tables(0).Rows.Count > 0 Then
                                objTrans.INSERT_PICKINGLIST(oDS3)
                            End If
                            dblFinal = 0
                        End If

                        ' oDS2 now holds the result of whichever lookup ran last. When both
                        ' fallbacks came back empty, this test fails and the line is skipped.
                        If oDS2.Tables(0).Rows.Count > 0 Then
                            dblStock = oDS2.Tables(0).Rows(0).Item("QtyAvailable")
                            If dblStock > 0 Then
                                ' Stock 9 with order 5 gives 5; stock 3 with order 5 gives 3.
                                If dblStock >= dblOrder Then
                                    dblFinal = dblOrder 'sisa 0
                                ElseIf dblStock < dblOrder Then
                                    dblFinal = dblStock 'kelebihan
                                End If
                                dsFix.Tables(0).Rows.Add()
                                dsFix.Tables(0).Rows(intIdxOrder).Item("PBNo") = Trim(txtID.Text)
                                dsFix.Tables(0).Rows(intIdxOrder).Item("ItemID") = Trim(.Rows(i).Item("ItemID"))
                                dsFix.Tables(0).Rows(intIdxOrder).Item("ItemName") = Trim(.Rows(i).Item("ItemName"))
                                dsFix.Tables(0).Rows(intIdxOrder).Item("Qty") = dblFinal
                                dsFix.Tables(0).Rows(intIdxOrder).Item("SOH") = .Rows(i).Item("SOH")
                                dsFix.Tables(0).Rows(intIdxOrder).Item("AvgDay") = .Rows(i).Item("AvgDay")
                                dsFix.Tables(0).Rows(intIdxOrder).Item("LeadTime") = .Rows(i).Item("LeadTime")
                                dsFix.Tables(0).Rows(intIdxOrder).Item("SCD") = .Rows(i).Item("SCD")
                                intIdxOrder = intIdxOrder + 1

                            End If
                        End If
                    Next
                    oDS2 = Nothing
                    oDS = Nothing
                    oSystem = Nothing
                End If

            End With
        Catch ex As Exception
            oDS2 = Nothing
            oDS = Nothing
            oSystem = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Clears dg1 and writes one numbered row per dsFix row. The grid's row index equals intI only
    ''' because the clear comes first.
    ''' </summary>
    Sub insertGrid()
        Dim intI As Integer

        Try
            dg1.Rows.Clear()

            With dsFix.Tables(0)
                If .Rows.Count > 0 Then
                    For intI = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Cells are addressed through the Index of the dg2_ column objects, and
                        ' the No column counts from 1.
                        dg1.Item(dg2_No.Index, intI).Value = intI + 1
                        dg1.Item(dg2_ItemID.Index, intI).Value = Trim(.Rows(intI).Item("ItemID"))
                        dg1.Item(dg2_ItemName.Index, intI).Value = Trim(.Rows(intI).Item("ItemName"))
                        dg1.Item(dg2_Qty.Index, intI).Value = .Rows(intI).Item("Qty")
                    Next intI
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Stores the request number for Load in strPBNo, and in txtID for checkStock, the print steps
    ''' and the button checks. It returns False only if those assignments throw.
    ''' </summary>
    Public Function setFormPickingList(ByVal pi_PBNo As String) As Boolean
        Try
            strPBNo = pi_PBNo
            txtID.Text = pi_PBNo

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

#Region "Form"
    Private Sub frmTrn_PickingList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oMast As clsMaster = New clsMaster
        Dim objTrans As clsTransaction = New clsTransaction
        Dim oSystem As clsSystem = New clsSystem
        Dim oDS1 As DataSet
        Dim oDS2 As DataSet
        Dim oDS3 As DataSet
        Dim dtmMovement As Date
        Dim dtmStock As Date
        ' Formatting and converting back removes the time of day, so dtmNow compares with dtmStock
        ' at day level.
        Dim dtmNow As Date = Format(Date.Now, "yyyy-MM-dd")
        Dim dtmStockMovement As Date

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Reset so that rows from an earlier load cannot mix with this one.
            dsFix = pc_GetDSTemplate("T_PermintaanBarangDetail")

            ' A picking list already saved for this request is reused as it is, and no new
            ' allocation is made.
            oDS3 = oMast.GET_PICKINGLIST(strPBNo)
            If oDS3.Tables(0).Rows.Count > 0 Then
                With oDS3.Tables(0)
                    For i As Integer = 0 To .Rows.Count - 1
                        dsFix.Tables(0).Rows.Add()
                        dsFix.Tables(0).Rows(i).Item("PBNo") = Trim(strPBNo)
                        dsFix.Tables(0).Rows(i).Item("ItemID") = Trim(.Rows(i).Item("ItemID"))
                        dsFix.Tables(0).Rows(i).Item("ItemName") = Trim(.Rows(i).Item("ItemName"))
                        dsFix.Tables(0).Rows(i).Item("Qty") = CDbl(.Rows(i).Item("Qty"))
                        dsFix.Tables(0).Rows(i).Item("SOH") = .Rows(i).Item("SOH")
                        dsFix.Tables(0).Rows(i).Item("AvgDay") = .Rows(i).Item("AvgDay")
                        dsFix.Tables(0).Rows(i).Item("LeadTime") = .Rows(i).Item("LeadTime")
                        dsFix.Tables(0).Rows(i).Item("SCD") = .Rows(i).Item("SCD")
                    Next
                End With
            Else 'kalo selain list SOH
                ' Holds the stored stock list's StockDate, which decides below whether to resync.
                oDS1 = oMast.GET_DATE_LISTSOH()
                oDS2 = oSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, "", True)

                ' An early default date, so that when there is no movement the movement test below
                ' does not force a resync.
                dtmMovement = CDate("1999-01-01")
                If oDS2.Tables(0).Rows.Count > 0 Then
                    dtmMovement = oDS2.Tables(0).Rows(0).Item("TransactionDateTime")
                End If

                ' Must run before checkStock, which reads dsPB.
                Get_PB(strPBNo)

                With oDS1.Tables(0)
                    If .Rows.Count > 0 Then
                        ' A null or non-date StockDate becomes an empty string, fails IsDate and
                        ' leads to a resync.
                        If IsDate(pc_FixNull(.Rows(0).Item("StockDate"), "")) = True Then
                            dtmStock = CDate(Format(.Rows(0).Item("StockDate"), "yyyy-MM-dd"))

                            ' dtmStock is midnight of the stored date while dtmMovement keeps its
                            ' time. Example: when the list is dated today, any movement since
                            ' midnight still triggers a sync, and a list dated yesterday always
                            ' does.
                            If dtmNow > dtmStock Or dtmMovement > dtmStock Then
                                'sync stock
                                'back Value
                                dsPL = pc_GetDSTemplate("T_ListSOH")
                                SyncStock()
                            Else
                                'ambil dari tlistSOH
                                'back Value
                                dsPL = oMast.GET_LISTSOH("")
                            End If
                        Else
                            'sync stock
                            'back Value
                            dsPL = pc_GetDSTemplate("T_ListSOH")
                            SyncStock()
                        End If
                    Else
                        'sync stock
                        'back Value
                        dsPL = pc_GetDSTemplate("T_ListSOH")
                        SyncStock()
                    End If
                End With
                ' Runs on every path of this branch, after dsPB and dsPL are set.
                checkStock()
            End If

            ' Runs in both paths, so the grid shows either saved or newly allocated lines.
            insertGrid()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

#Region "Event"

    ''' <summary>
    ''' Only with a request number, opens the print panel over a disabled grid. It selects ordering
    ''' by item ID by default and makes the Cancel button answer Esc.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim oMast As clsMaster = New clsMaster
        Try
            If Trim(txtID.Text) = "" Then Exit Sub

            dg1.Enabled = False
            pnlPrint.Enabled = True
            pnlPrint.Visible = True

            rboItemID.Checked = True
            rboItemID.Focus()
            lblReqNo.Text = "Print Request Item No : " & Trim(txtID.Text)

            Me.CancelButton = btnCancel

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' True selects rpt_PLperCat with category ordering and False selects rpt_PL; both use data
    ''' from GET_REP_PL for the number in txtID. The local strPBNo hides the field of the same name.
    ''' </summary>
    Private Sub Print_PB(ByVal pi_blnSortCat As Boolean)
        Dim oDS As DataSet
        Dim clsRep As clsReport = New clsReport
        Dim strPBNo As String

        Try

            strPBNo = Trim(txtID.Text)

            If pi_blnSortCat = True Then
                oDS = clsRep.GET_REP_PL(strPBNo, True)
            Else
                oDS = clsRep.GET_REP_PL(strPBNo, False)
            End If

            ' An empty report result shows a message instead of opening the viewer.
            If oDS.Tables(0).Rows.Count > 0 Then
                If pi_blnSortCat = True Then
                    Dim rptData As New rpt_PLperCat

                    rptData.SetDataSource(oDS.Tables(0))
                    rptData.SetParameterValue("CompanyName", G_strCompanyName)
                    rptData.SetParameterValue("UserPrint", G_strUserID)

                    Dim frmView As New frmRpt_View

                    frmView.crvReport.ReportSource = rptData
                    frmView.crvReport.Refresh()
                    frmView.Show()

                    rptData = Nothing
                Else
                    Dim rptData As New rpt_PL

                    rptData.SetDataSource(oDS.Tables(0))
                    rptData.SetParameterValue("CompanyName", G_strCompanyName)
                    rptData.SetParameterValue("UserPrint", G_strUserID)

                    Dim frmView As New frmRpt_View

                    frmView.crvReport.ReportSource = rptData
                    frmView.crvReport.Refresh()
                    frmView.Show()

                    rptData = Nothing
                End If
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

            clsRep = Nothing
            oDS = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' When no picking list is stored for the request, dsFix is saved with UPDATE_LISTSOH first,
    ''' and printing goes ahead only if that returns True. A stored list prints directly. The radio
    ''' button chooses item-ID order (False) or category order (True).
    ''' </summary>
    Private Sub btnPrintProcess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintProcess.Click
        Dim oDS As DataSet
        Dim objMast As clsMaster = New clsMaster
        Try

            If Trim(txtID.Text) = "" Then Exit Sub

            oDS = objMast.GET_PICKINGLIST(Trim(txtID.Text))
            With oDS.Tables(0)
                If .Rows.Count > 0 Then
                    If rboItemID.Checked = True Then
                        Print_PB(False)
                    Else
                        Print_PB(True)
                    End If
                Else
                    Dim blnHasil As Boolean = objMast.UPDATE_LISTSOH(dsFix)
                    If blnHasil = True Then
                        If rboItemID.Checked = True Then
                            Print_PB(False)
                        Else
                            Print_PB(True)
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Undoes btnPrint_Click: enables the grid again, hides the panel and gives Esc back to
    ''' btnExit.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            dg1.Enabled = True
            pnlPrint.Enabled = False
            pnlPrint.Visible = False

            Me.CancelButton = btnExit
            btnPrint.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region


End Class
