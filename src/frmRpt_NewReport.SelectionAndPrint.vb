''' <summary>
''' The report form's own handling: SetFormReport (called by the Report menu items before ShowDialog)
''' picks the report and its filter boxes, Load fills the lists once, the branch, item, supplier,
''' member and category tabs collect the selection, and Print turns the selection into the data sets
''' and id lists that the PrintN subs pass to clsReport.
''' </summary>
Partial Public Class frmRpt_NewReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the form for one report: pi_strRptName is the report key (also its permission key),
    ''' pi_strCaption the caption (empty for the fixed reports) and pi_intGroup the export group of
    ''' the reports listed in R_Report (0 for the fixed reports). Returns True when the form is
    ''' ready to be shown.
    ''' </summary>
    Public Function SetFormReport(ByVal pi_strRptName As String, ByVal pi_strCaption As String, ByVal pi_intGroup As Integer) As Boolean
        ' Every report starts with grp12_Rpt as its filter box. Only the cases below change it, so
        ' the SCD, DailySales, SalesSummaryPerCategory, Reconcile, SLSupplier, dashboard and Case
        ' Else reports all keep grp12_Rpt, while OOS sets Nothing and shows no filter box at all.
        Dim grpRpt As GroupBox = grp12_Rpt
        ' These flags all start False and each Case turns on only what its report reads. After the
        ' Select they drive the category box, the closing box, the Export check box and the item,
        ' supplier and member panels.
        Dim blnCat As Boolean = False
        Dim blnItem As Boolean = False
        Dim blnSupplier As Boolean = False
        Dim blnMember As Boolean = False
        Dim blnClosed As Boolean = False
        Dim blnXLS As Boolean = False
        ' The caller's caption wins. Each Case fills in its default only when the caption passed
        ' in is empty.
        Dim strCaption As String = pi_strCaption

        Try
            ' btnPrint_Click dispatches on m_strRptName, so it must be set here before the form is
            ' shown. m_intGroup is stored before the Select because the dashboard case reads it
            ' and may replace it.
            m_strRptName = pi_strRptName
            m_intGroup = pi_intGroup

            Select Case pi_strRptName
                Case "StockOnHand"
                    grpRpt = grp5_Rpt : blnCat = True : blnItem = True : blnXLS = True
                    If strCaption = "" Then strCaption = "Stock On Hand"
                Case "StockOnHand_PB"
                    grpRpt = grp5_Rpt
                    If strCaption = "" Then strCaption = "Stock On Hand vs PB"
                Case "SalesPOSSummary1"
                    ' The closing box shows only at head office, matching
                    ' Print1_SalesPOSDailySummary1, which reads the closing combos only when
                    ' G_isHeadOffice is True.
                    grpRpt = grp1_Rpt : blnClosed = G_isHeadOffice : blnXLS = True
                    If strCaption = "" Then strCaption = "Sales POS Daily Summary 1"
                Case "SalesPOSSummary2"
                    ' The closing box shows at every site here, because
                    ' Print2_SalesPOSDailySummary2 reads the closing combos whether or not this is
                    ' head office.
                    grpRpt = grp1_Rpt : blnClosed = True
                    If strCaption = "" Then strCaption = "Sales POS Daily Summary 2"
                Case "SalesPOSMonthlySummary"
                    grpRpt = grp1_Rpt : blnClosed = True : blnXLS = True
                    If strCaption = "" Then strCaption = "Sales POS Monthly Summary"
                Case "SalesPOSByUserDetail"
                    grpRpt = grp0_Rpt
                    If strCaption = "" Then strCaption = "Sales POS By User Detail"
                Case "SalesPOSDetail"
                    grpRpt = grp0_Rpt : blnCat = True
                    If strCaption = "" Then strCaption = "Sales POS Detail"
                Case "SalesPOSPerItem"
                    grpRpt = grp1_Rpt : blnCat = True : blnItem = True : blnXLS = True
                    If strCaption = "" Then strCaption = "Sales POS Per Item"
                Case "ItemFastSlowMoving"
                    grpRpt = grp7_Rpt : blnCat = True
                    If strCaption = "" Then strCaption = "Item Fast / Slow Moving"
                Case "SalesPOSPerCat"
                    grpRpt = grp1_Rpt
                    If strCaption = "" Then strCaption = "Sales POS Per Item Category"
                Case "Waste"
                    grpRpt = grp9_Rpt : blnXLS = True
                    If strCaption = "" Then strCaption = "Waste"
                Case "SalesMargin"
                    grpRpt = grp10_Rpt : blnCat = True : blnClosed = True
                    If strCaption = "" Then strCaption = "Sales Margin"
                Case "OOS"
                    ' With no filter box, the form height comes from grp12_Rpt.Top, or from the
                    ' category box if that reaches lower.
                    grpRpt = Nothing : blnCat = True : blnXLS = True
                    If strCaption = "" Then strCaption = "Out Of Stock"
                Case "SCD1", "SCD2", "SCD3"
                    blnCat = True : blnItem = True
                    ' The last character of the key numbers the caption, so "SCD2" gives "Stock
                    ' Cover Day 2".
                    If strCaption = "" Then strCaption = "Stock Cover Day " & Strings.Right(pi_strRptName, 1)
                Case "DailySales"
                    blnClosed = True
                    If strCaption = "" Then strCaption = "Daily Sales"
                Case "SalesSummaryPerCategory"
                    If strCaption = "" Then strCaption = "Sales Summary Per Category"
                Case "Reconcile"
                    If strCaption = "" Then strCaption = "Reconcile"
                Case "SLSupplier"
                    ' No default caption is set here, so an empty caption falls through to the key
                    ' itself, "SLSupplier".
                    blnSupplier = True : blnXLS = True
                Case "COGSDiscVAT", "StockTransfers", "Inventory", "Losses", "SalesOrders", "PoSales"
                    ' The dashboard exports read their vRpt view by branch and date, as group 4 does.
                    If m_intGroup = 0 Then m_intGroup = 4
                    ' The key is already the caption text for these reports.
                    If strCaption = "" Then strCaption = pi_strRptName
                Case Else
                    ' Any other key is taken as a report listed with an export group, and the
                    ' group decides the panels. Groups 1 and 3 use suppliers. Group 2 uses
                    ' suppliers, categories and items. Group 6 uses members and group 7 uses
                    ' categories. Any other group, 4 included, enables no extra panel.
                    Select Case m_intGroup
                        Case 1, 3 : blnSupplier = True
                        Case 2 : blnSupplier = True : blnCat = True : blnItem = True
                        Case 6 : blnMember = True
                        Case 7 : blnCat = True
                    End Select
            End Select
            ' This catches keys that have no default caption when pi_strCaption is empty, so the
            ' title is never blank.
            If strCaption = "" Then strCaption = pi_strRptName

            lblRptCaption.Text = strCaption
            Me.Text = strCaption

            ' All eight filter boxes are hidden first, so a box shown by an earlier call on this
            ' form does not stay visible next to the new one.
            For Each grp As GroupBox In New GroupBox() {grp0_Rpt, grp1_Rpt, grp5_Rpt, grp7_Rpt, grp9_Rpt, grp10_Rpt, grp11_Rpt, grp12_Rpt}
                grp.Visible = False
            Next
            ' The chosen report's filter box takes the place of grp12_Rpt, beside the category box (both
            ' where the designer put them, as the form's font scaled them).
            Dim intBottom As Integer = grp12_Rpt.Top
            ' intBottom ends up as the lowest point the filter area reaches. For example, with
            ' grp12_Rpt.Top at 100 and a chosen box 80 high it is 180, and a category box whose
            ' bottom is at 220 raises it to 220.
            If grpRpt IsNot Nothing Then
                grpRpt.Visible = True
                intBottom = grp12_Rpt.Top + grpRpt.Height
            End If
            grp_ItemCat.Visible = blnCat
            If blnCat Then
                ' Math.Max keeps whichever of the two boxes reaches lower, so neither box is cut
                ' off by the new height.
                intBottom = Math.Max(intBottom, grp_ItemCat.Bottom)
            End If

            grp_Closed.Visible = blnClosed
            ' Only Print5_StockOnHand passes chkNotZero.Checked to its query, so the box is shown
            ' for that report alone.
            chkNotZero.Visible = (pi_strRptName = "StockOnHand")
            ' The tick is cleared on every setup, so an export choice made for one report never
            ' carries over. A hidden box therefore always reads False in the print routines.
            chkXLS.Checked = False
            chkXLS.Visible = blnXLS
            ' The panels are disabled rather than hidden. BuildSelection reads pnlItem.Enabled, so
            ' a disabled item panel sends an empty item list even when items were added earlier.
            pnlItem.Enabled = blnItem
            pnlSupplier.Enabled = blnSupplier
            pnlMember.Enabled = blnMember
            TabControl1.SelectedTab = tabBranch

            ' The branch box and the category box are anchored to the bottom: they keep their places.
            Dim intBranch As Integer = grp_Branch.Height, ptCat As System.Drawing.Point = grp_ItemCat.Location
            ' The new height is intBottom plus an 8 pixel gap, the button height and a 10 pixel
            ' margin. For example, intBottom 220 with a 23 pixel button gives 261, and
            ' PlaceButtons then puts the buttons at 261 - 23 - 10 = 228, which is 8 below the
            ' filter area.
            Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, intBottom + 8 + btnPrint.Height + 10)
            grp_Branch.Height = intBranch : grp_ItemCat.Location = ptCat
            ' The chosen box is moved to where grp12_Rpt sits. When the chosen box is grp12_Rpt
            ' itself, this changes nothing.
            If grpRpt IsNot Nothing Then grpRpt.Location = grp12_Rpt.Location
            ' The resize above raises Resize only when the height actually changes, so the buttons
            ' are placed here explicitly as well.
            PlaceButtons()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Any setup error has already been shown, and False tells the caller the form is not
            ' ready.
            Return False
        End Try
    End Function

    ''' <summary>Keeps the Export check box and the buttons on the form's bottom edge.</summary>
    Private Sub PlaceButtons()
        ' The buttons' tops sit 10 pixels above the bottom edge, and the check box sits 2 pixels
        ' lower than the buttons' tops.
        Dim intTop As Integer = Me.ClientSize.Height - btnPrint.Height - 10
        btnPrint.Top = intTop
        btnExit.Top = intTop
        chkXLS.Top = intTop + 2
    End Sub

    Private Sub frmRpt_NewReport_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' This keeps the buttons on the bottom edge after any resize, including the one
        ' SetFormReport makes.
        PlaceButtons()
    End Sub

    Private Sub frmRpt_NewReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Try
            ' Every date picker starts on the date part of pc_GetServerDateTime, with the time
            ' dropped, rather than on the local clock.
            Dim dtNow As Date = pc_GetServerDateTime().Date
            For Each dtp As DateTimePicker In New DateTimePicker() {dtp0_Date1, dtp0_Date2, dtp1_Date1, dtp1_Date2, dtp5_Date1, dtp7_Date1, dtp7_Date2, _
                                                                  dtp9_Date1, dtp9_Date2, dtp10_Date1, dtp10_Date2, dtp11_Date1, dtp12_Date1, dtp12_Date2}
                dtp.Value = dtNow
            Next
            For Each cbo As ComboBox In New ComboBox() {cbo1_RepType, cbo5_RepType, cbo7_RepType, cbo7_View, cbo10_RepType, cbo10_View}
                ' Only combos that have entries get the first one selected. An empty combo stays
                ' at -1, and Print1 to Print3 pass that index on as it is.
                If cbo.Items.Count > 0 Then cbo.SelectedIndex = 0
            Next
            txt7_MaxRow.Text = "0"

            ' Closing periods as yyyy-MM-dd text, with an empty first entry for "no closing range".
            Dim lstFrom As New List(Of String)
            ' The blank first entry matters because Print1 and Print3 apply a closing range only
            ' when both combos have text. Leaving either one on the blank entry sends no range.
            lstFrom.Add("")
            ds = clsM.GET_CLOSINGPERIOD()
            If ds IsNot Nothing Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    ' Null periods are skipped. The rest become yyyy-MM-dd text, which is what
                    ' SelectedItem and SelectedValue return, since no ValueMember is set.
                    If Not IsDBNull(dr("ClosingPeriod")) Then lstFrom.Add(Format(CDate(dr("ClosingPeriod")), "yyyy-MM-dd"))
                Next
            End If
            ' Each combo gets its own copy of the list. Two controls bound to the same list share
            ' one position, so picking a From period would also move the To combo.
            cboFromClosed.DataSource = New List(Of String)(lstFrom)
            cboToClosed.DataSource = New List(Of String)(lstFrom)

            ' Head office passes an empty branch and a store passes its own G_strBranchID.
            InsertCboUser(cbo0_User, IIf(G_isHeadOffice, "", G_strBranchID), True)
            InsertClstItemCat()
            insertClsMember()
            ' If the box was not already ticked, this raises its CheckedChanged handler, which
            ' checks every entry in clstMemberGroup. It also makes BuildSelection send an empty
            ' member group table.
            chkSelectAllMemberGroup.Checked = True
            InsertClstSupplier()

            If G_isHeadOffice Then
                ' Index 0 falls to the Case Else of RefreshBranchList, which calls
                ' InsertClstBranch with no filter value.
                cboFilter.SelectedIndex = 0
            Else
                ' A store reports on itself only.
                lstBranch.Items.Clear()
                ' Only the first row is used. Its id and name are padded by pc_SetTEXT to the same
                ' "id | name" layout the branch picker writes, so ListPart reads it the same way.
                ds = clsM.GET_BRANCH1(G_strBranchID, "", "", "", "", "", "", "", False)
                If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                    lstBranch.Items.Add(pc_SetTEXT(Trim(ds.Tables(0).Rows(0)("BranchId") & ""), 20, False) & " | " & _
                                        pc_SetTEXT(Trim(ds.Tables(0).Rows(0)("BranchName") & ""), 50, False))
                Else
                    ' If the lookup finds nothing, the entry still carries the id. For example,
                    ' "B01 | " splits into "B01" and "", so the branch id still reaches the data
                    ' set with an empty name.
                    lstBranch.Items.Add(G_strBranchID & " | ")
                End If
                ' With these disabled, lstBranch keeps its single entry. cboFilter never reaches
                ' index 4, so BuildSelection always sends this one branch.
                pnlBranch.Enabled = False
                cboFilter.Enabled = False
                cboFilter2.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#Region "Selection"

    ''' <summary>The trimmed part pi_intPart (0 or 1) of a list entry written as "a | b".</summary>
    Private Function ListPart(ByVal pi_objItem As Object, ByVal pi_intPart As Integer) As String
        ' For example, "S01   | Shop A   " splits on " | " into "S01   " and "Shop A   ", and part
        ' 1 trims to "Shop A". An entry with no separator returns "" for part 1.
        Dim arr() As String = Split(CStr(pi_objItem), " | ")
        If pi_intPart < arr.Length Then Return Trim(arr(pi_intPart))
        Return ""
    End Function

    ''' <summary>Checks or clears every entry of a checked list.</summary>
    Private Sub CheckAll(ByVal po_clst As CheckedListBox, ByVal pi_blnChecked As Boolean)
        For i As Integer = 0 To po_clst.Items.Count - 1
            po_clst.SetItemChecked(i, pi_blnChecked)
        Next
    End Sub

    ''' <summary>Copies the checked entries of po_clst that po_lst does not hold yet into po_lst.</summary>
    Private Sub AddChecked(ByVal po_clst As CheckedListBox, ByVal po_lst As ListBox)
        For Each objItem As Object In po_clst.CheckedItems
            ' Contains compares the whole padded entry text, so ticking the same entry again and
            ' adding it a second time does not duplicate it.
            If Not po_lst.Items.Contains(objItem) Then po_lst.Items.Add(objItem)
        Next
    End Sub

    Private Sub RemoveSelected(ByVal po_lst As ListBox)
        ' The loop runs backward so each RemoveAt only shifts entries already visited. Going
        ' forward with entries 1 and 2 selected, removing 1 would move 2 into slot 1 and skip it.
        For i As Integer = po_lst.Items.Count - 1 To 0 Step -1
            If po_lst.GetSelected(i) Then po_lst.Items.RemoveAt(i)
        Next
    End Sub

    ''' <summary>The SQL IN-list ('a', 'b') of part pi_intPart of the given entries.</summary>
    Private Function InList(ByVal pi_objItems As IEnumerable, ByVal pi_intPart As Integer) As String
        Dim strList As String = ""
        ' Each part goes through pc_StrToSQL, and the results are joined with commas. No entries
        ' gives "", and two entries "A1 | X" and "B2 | Y" with part 0 join the results for "A1"
        ' and "B2".
        For Each objItem As Object In pi_objItems
            strList = strList & IIf(strList = "", "", ",") & pc_StrToSQL(ListPart(objItem, pi_intPart))
        Next
        Return strList
    End Function

    ''' <summary>A one-table data set with the two columns filled from parts 0/1 of the entries.</summary>
    Private Function SelectionDS(ByVal pi_objItems As IEnumerable, ByVal pi_strCol0 As String, ByVal pi_strCol1 As String) As DataSet
        Dim ds As New DataSet
        Dim dt As DataTable = ds.Tables.Add("Selected")
        dt.Columns.Add(pi_strCol0, GetType(String))
        dt.Columns.Add(pi_strCol1, GetType(String))
        ' Passing Nothing gives a table named "Selected" with both columns and no rows.
        ' BuildSelection sends that empty table for each "all" choice.
        If pi_objItems IsNot Nothing Then
            For Each objItem As Object In pi_objItems
                dt.Rows.Add(ListPart(objItem, 0), ListPart(objItem, 1))
            Next
        End If
        Return ds
    End Function

    ''' <summary>Turns what the tabs hold into the data sets and id lists the reports read.</summary>
    Private Sub BuildSelection()
        ' Filter index 4 selects all branches. The branch table is then sent empty, whatever
        ' lstBranch holds.
        m_blnAllPnl = (cboFilter.SelectedIndex = 4)
        m_dsBranchSelected = SelectionDS(IIf(m_blnAllPnl, Nothing, lstBranch.Items), "BranchID", "BranchName")
        ' Suppliers always come from lstSupplier, with no "all" option here. An empty list sends
        ' an empty table.
        m_dsSupplierSelected = SelectionDS(lstSupplier.Items, "SupplierId", "SupplierName")
        ' Member entries read name first, then id.
        m_dsMemberSelected = SelectionDS(IIf(chkSelectAllMember.Checked, Nothing, clstMember.CheckedItems), "MemberName", "MemberID")
        ' Group entries are also name first, then id, and the column order matches that.
        m_dsMemberGroupSelected = SelectionDS(IIf(chkSelectAllMemberGroup.Checked, Nothing, clstMemberGroup.CheckedItems), "GroupMemberName", "GroupMemberID")

        m_blnAllLst = chkSelectAllCat.Checked
        ' A hidden category box sends no category filter, even if categories were ticked while an
        ' earlier report was set up.
        If m_blnAllLst Or Not grp_ItemCat.Visible Then
            strInIdItemCats1 = ""
            strInIdItemCats2 = ""
        Else
            ' Category type and category entries are written as "name | id", so part 1 is the id.
            strInIdItemCats1 = InList(clstItemCat1.CheckedItems, 1)
            strInIdItemCats2 = InList(clstItemCat2.CheckedItems, 1)
        End If
        ' Item entries are "id | name", so part 0 is the item id. A disabled item panel sends "".
        strInIdItems1 = IIf(pnlItem.Enabled, InList(lstSelectItem.Items, 0), "")
    End Sub

    Private Sub RefreshBranchList()
        Dim strValue As String = ""
        ' Only a String value is used. Nothing or any other type leaves strValue empty.
        If cboFilter2.Visible AndAlso TypeOf cboFilter2.SelectedValue Is String Then strValue = cboFilter2.SelectedValue
        ' Filters 1, 2 and 3 pass the cboFilter2 value as the first, second and third argument of
        ' InsertClstBranch. Index 0, 4 and -1 reload with no value.
        Select Case cboFilter.SelectedIndex
            Case 1 : InsertClstBranch(strValue)
            Case 2 : InsertClstBranch("", strValue)
            Case 3 : InsertClstBranch("", "", strValue)
            Case Else : InsertClstBranch()
        End Select
        ' If the box was ticked, clearing it raises CheckedChanged, which unchecks every newly
        ' loaded branch.
        chkSelectAllBranch.Checked = False
    End Sub

    Private Sub InsertClstSupplier()
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Try
            ' The search text is trimmed before it is passed on, and the list is rebuilt only
            ' after the query returns.
            ds = clsM.GET_SUPPLIER("", "", "", "", Trim(txtSearchSupplier.Text), "", True)
            clstSupplier.Items.Clear()
            If ds IsNot Nothing Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    clstSupplier.Items.Add(pc_SetTEXT(Trim(dr("SupplierId") & ""), 20, False) & " | " & pc_SetTEXT(Trim(dr("SupplierName") & ""), 50, False))
                Next
            End If
            ' The fresh list starts with nothing checked, so the select-all box is cleared to
            ' match it.
            chkSelectAllSupplier.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertClstItem()
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Try
            ds = clsM.GET_ITEM("", "", "", "", "", "", "", "", Trim(txtSearchItem2.Text), "", "", "")
            clstItem.Items.Clear()
            If ds IsNot Nothing Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    clstItem.Items.Add(pc_SetTEXT(Trim(dr("ItemId") & ""), 20, False) & " | " & pc_SetTEXT(Trim(dr("ItemName") & ""), 50, False))
                Next
            End If
            chkSelectAllItem.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertClstMember()
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Try
            ds = clsM.GET_MEMBER("", "", "", "", "", "", Trim(txtSearchMember.Text), "")
            clstMember.Items.Clear()
            If ds IsNot Nothing Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    clstMember.Items.Add(pc_SetTEXT(Trim(dr("MemberName") & ""), 50, False) & " | " & pc_SetTEXT(Trim(dr("MemberID") & ""), 20, False))
                    ' Each new entry takes the select-all state. With select-all ticked, every
                    ' search result arrives checked.
                    clstMember.SetItemChecked(clstMember.Items.Count - 1, chkSelectAllMember.Checked)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertClstMemberGroup()
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Try
            ds = clsM.GET_MEMBERGROUP("", "", "", Trim(txtSearchMGrp.Text), "", "")
            clstMemberGroup.Items.Clear()
            If ds IsNot Nothing Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    clstMemberGroup.Items.Add(pc_SetTEXT(Trim(dr("GroupMemberName") & ""), 50, False) & " | " & pc_SetTEXT(Trim(dr("GroupMemberID") & ""), 20, False))
                    ' New group entries follow chkSelectAllMemberGroup in the same way.
                    clstMemberGroup.SetItemChecked(clstMemberGroup.Items.Count - 1, chkSelectAllMemberGroup.Checked)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>Lists the categories of the checked category types.</summary>
    Private Sub InsertClstItemCat2()
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Try
            ' The list is rebuilt from scratch on every call. No checked type leaves it empty, and
            ' two checked types list the categories of both.
            clstItemCat2.Items.Clear()
            For Each objType As Object In clstItemCat1.CheckedItems
                ' Part 1 of a type entry is the type id, which filters the category query.
                ds = clsM.GET_ITEMCATEGORY("", "", "", "", ListPart(objType, 1))
                If ds IsNot Nothing Then
                    For Each dr As DataRow In ds.Tables(0).Rows
                        clstItemCat2.Items.Add(pc_SetTEXT(Trim(dr("CategoryName") & ""), 50, False) & " | " & pc_SetTEXT(Trim(dr("CategoryID") & ""), 20, False))
                        ' Every listed category starts checked, so ticking a type selects all of
                        ' its categories until some are unticked.
                        clstItemCat2.SetItemChecked(clstItemCat2.Items.Count - 1, True)
                    Next
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub cboFilter2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFilter2.SelectedIndexChanged
        ' Only filters 1 to 3 use the cboFilter2 value, so other filters do not reload when it
        ' changes.
        If cboFilter.SelectedIndex >= 1 And cboFilter.SelectedIndex <= 3 Then RefreshBranchList()
    End Sub

    Private Sub btnBranch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBranch.Click
        RefreshBranchList()
    End Sub

    Private Sub txtBranch_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtBranch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Marking the key handled stops the Enter key from being processed further by the text
            ' box.
            e.Handled = True
            RefreshBranchList()
        End If
    End Sub

    Private Sub chkActiveOnly_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkActiveOnly.CheckedChanged
        ' The Me.Visible guard stops changes made before the form is shown, such as during setup,
        ' from reloading the branch list.
        If Me.Visible Then RefreshBranchList()
    End Sub

    Private Sub chkSelectAllBranch_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSelectAllBranch.CheckedChanged
        CheckAll(clstBranch, chkSelectAllBranch.Checked)
    End Sub

    Private Sub btnAddBranch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddBranch.Click
        AddChecked(clstBranch, lstBranch)
    End Sub

    Private Sub btnDellBranch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDellBranch.Click
        RemoveSelected(lstBranch)
    End Sub

    Private Sub btnDellAllBranch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDellAllBranch.Click
        lstBranch.Items.Clear()
    End Sub

    Private Sub btnSearchItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearchItem2.Click
        InsertClstItem()
    End Sub

    Private Sub txtSearchItem2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSearchItem2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            InsertClstItem()
        End If
    End Sub

    Private Sub chkSelectAllItem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSelectAllItem.CheckedChanged
        CheckAll(clstItem, chkSelectAllItem.Checked)
    End Sub

    Private Sub btnAddItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddItem.Click
        AddChecked(clstItem, lstSelectItem)
    End Sub

    Private Sub btnDelItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelItem.Click
        RemoveSelected(lstSelectItem)
    End Sub

    Private Sub btnDelAllItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelAllItem.Click
        lstSelectItem.Items.Clear()
    End Sub

    Private Sub btnSupplier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSupplier.Click
        InsertClstSupplier()
    End Sub

    Private Sub txtSearchSupplier_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSearchSupplier.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            InsertClstSupplier()
        End If
    End Sub

    Private Sub chkSelectAllSupplier_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSelectAllSupplier.CheckedChanged
        CheckAll(clstSupplier, chkSelectAllSupplier.Checked)
    End Sub

    Private Sub btnAddSupplier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddSupplier.Click
        AddChecked(clstSupplier, lstSupplier)
    End Sub

    Private Sub btnDellSupplier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDellSupplier.Click
        RemoveSelected(lstSupplier)
    End Sub

    Private Sub btnDellAllSupplier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDellAllSupplier.Click
        lstSupplier.Items.Clear()
    End Sub

    Private Sub btnMember_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMember.Click
        InsertClstMember()
    End Sub

    Private Sub txtSearchMember_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSearchMember.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            InsertClstMember()
        End If
    End Sub

    Private Sub btnSearchMgrp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearchMgrp.Click
        InsertClstMemberGroup()
    End Sub

    Private Sub txtSearchMGrp_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSearchMGrp.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            InsertClstMemberGroup()
        End If
    End Sub

    Private Sub chkSelectAllMember_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSelectAllMember.CheckedChanged
        CheckAll(clstMember, chkSelectAllMember.Checked)
    End Sub

    Private Sub chkSelectAllMemberGroup_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSelectAllMemberGroup.CheckedChanged
        CheckAll(clstMemberGroup, chkSelectAllMemberGroup.Checked)
    End Sub

    Private Sub chkSelectAllCat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkSelectAllCat.Click
        ' This handles Click rather than CheckedChanged, so only the user's clicks run it. Ticking
        ' checks every type and relists their categories, all checked. Unticking leaves the checks
        ' as they are and re-enables both lists.
        m_blnAllLst = chkSelectAllCat.Checked
        If m_blnAllLst Then
            CheckAll(clstItemCat1, True)
            InsertClstItemCat2()
        End If
        clstItemCat1.Enabled = Not m_blnAllLst
        clstItemCat2.Enabled = Not m_blnAllLst
    End Sub

    Private Sub clstItemCat1_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles clstItemCat1.SelectedValueChanged
        ' Categories are relisted only while "all" is off. When it is on, the lists are disabled
        ' and BuildSelection ignores them.
        If Not m_blnAllLst Then InsertClstItemCat2()
    End Sub

#End Region

#Region "Print"

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        Try
            ' The Finally block restores the cursor even when a print routine raises an error.
            Cursor = Cursors.WaitCursor
            ' This must run first, because every print routine reads the m_ data sets and id
            ' strings it fills.
            BuildSelection()
            Select Case m_strRptName
                Case "StockOnHand" : Print5_StockOnHand()
                Case "StockOnHand_PB" : Print5A_StockOnHand_PB()
                Case "SalesPOSSummary1" : Print1_SalesPOSDailySummary1()
                Case "SalesPOSSummary2" : Print2_SalesPOSDailySummary2()
                Case "SalesPOSMonthlySummary" : Print3_SalesPOSMonthlySummary()
                Case "SalesPOSByUserDetail" : Print4_SalesPOSByUserDetail()
                Case "SalesPOSDetail" : PrintSalesPOSDetail()
                Case "SalesPOSPerItem" : Print6_SalesPOSPerItem()
                Case "ItemFastSlowMoving" : Print7_ItemFastSlowMoving()
                Case "SalesPOSPerCat" : Print8_SalesPOSPerItemCat()
                Case "Waste" : Print9_Waste()
                Case "SalesMargin" : Print10_SalesMargin()
                ' OOS and SLSupplier send their Excel export to Print12_ExcelReport1 without a
                ' view name. The dashboard keys and every group report reach the Case Else, which
                ' passes the view looked up for the key.
                Case "OOS"
                    If chkXLS.Checked Then
                        Print12_ExcelReport1(m_strRptName)
                    Else
                        Print13_OOS()
                    End If
                Case "SCD1" : Print5B_SCD(1)
                Case "SCD2" : Print5B_SCD(2)
                Case "SCD3" : Print5B_SCD(3)
                Case "SLSupplier"
                    If chkXLS.Checked Then
                        Print12_ExcelReport1(m_strRptName)
                    Else
                        PrintSLSupplier()
                    End If
                Case Else : Print12_ExcelReport1(m_strRptName, ReportView(m_strRptName))
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>The view that R_Report names for a report (empty when none, so the query uses vRpt + id).</summary>
    Private Function ReportView(ByVal pi_strRptID As String) As String
        Dim ds As DataSet = New clsReport().GET_REPORT(pi_strRptID)
        ' Only the first row's ReportView is read. The & "" turns a null into empty text, so a
        ' missing view or a missing row both give "".
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Return Trim(ds.Tables(0).Rows(0)("ReportView") & "")
        End If
        Return ""
    End Function

    ''' <summary>POS sales lines for the selected branches, dates, user and categories, in the viewer.</summary>
    Private Sub PrintSalesPOSDetail()
        Dim clsR As New clsReport
        Dim ds As DataSet
        Try
            ' The time part is dropped here, whereas Print4 passes the picker values as they are.
            Dim d1 As Date = dtp0_Date1.Value.Date
            Dim d2 As Date = dtp0_Date2.Value.Date
            ' The & "" turns a Nothing SelectedValue into "", whereas Print4 passes Nothing
            ' through to its query.
            ds = clsR.GET_RPT_SLSPOSDETAIL(m_dsBranchSelected, d1, d2, cbo0_User.SelectedValue & "", strInIdItemCats1, strInIdItemCats2)
            ' A Nothing data set is checked before its rows, so a failed query shows "Data Not
            ' Found" rather than an error.
            If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                Dim rptDoc As New rptSls_POSDet
                rptDoc.SetDataSource(ds.Tables(0))
                rptDoc.SetParameterValue("Company", G_strCompanyName)
                rptDoc.SetParameterValue("Date1", d1)
                rptDoc.SetParameterValue("Date2", d2)
                rptDoc.SetParameterValue("UserPrint", G_strUserID)
                Dim frmV As New frmRpt_View
                frmV.crvReport.ReportSource = rptDoc
                frmV.crvReport.Refresh()
                frmV.Show()
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>Supplier service level (ordered against received) for the selected suppliers and dates, in the viewer.</summary>
    Private Sub PrintSLSupplier()
        Dim clsR As New clsReport
        Dim ds As DataSet
        Try
            Dim d1 As Date = dtp12_Date1.Value.Date
            Dim d2 As Date = dtp12_Date2.Value.Date
            ' The supplier table comes from lstSupplier through BuildSelection. It is never the
            ' "all" empty table, unless lstSupplier itself is empty.
            ds = clsR.GET_RPT_SLSupplier(m_dsSupplierSelected, d1, d2)
            If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                Dim rptDoc As New rptSLSupplier
                rptDoc.SetDataSource(ds.Tables(0))
                rptDoc.SetParameterValue("Company", G_strCompanyName)
                rptDoc.SetParameterValue("Date1", d1)
                rptDoc.SetParameterValue("Date2", d2)
                rptDoc.SetParameterValue("UserPrint", G_strUserID)
                Dim frmV As New frmRpt_View
                frmV.crvReport.ReportSource = rptDoc
                frmV.crvReport.Refresh()
                frmV.Show()
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

End Class
