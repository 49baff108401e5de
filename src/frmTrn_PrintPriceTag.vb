''' <summary>
''' Lets the user search items by category and text, gather the chosen ones into a print list, and
''' print price tags either on the cashier's receipt printer or as a report or barcode report. A
''' search fills lstTampung with formatted "ItemId | ItemName" strings. The add and remove buttons
''' copy or delete those exact strings in lstPrint, skipping duplicates. btnPrint locks the
''' selection controls and opens pnlPrint, and Button1 undoes that. btnPrintProcess then prints, and
''' both print paths get each item ID back by splitting the lstPrint string on "|", so the search
''' format and the printing code must stay in step.
''' </summary>
Public Class frmTrn_PrintPriceTag

#Region "COMBO"
    ''' <summary>
    ''' Binds the combo to the category table from GET_ITEMCATEGORY with every filter blank. When
    ''' pi_blnALL is true, a row with an empty CategoryID and the name "ALL" is inserted at index 0,
    ''' so it comes first and is selected by default. On error a message box is shown and the combo
    ''' is left unbound.
    ''' </summary>
    Private Sub InsertCboItemCat(ByVal po_cbo As ComboBox, Optional ByVal pi_blnALL As Boolean = False) 'BUAT COMBO ITEM CATEGORY
        Dim lo_dtrNewRow As DataRow
        Dim lo_dtsDAO As DataSet
        Dim lo_clsMST As New clsMaster

        Try
            lo_dtsDAO = lo_clsMST.GET_ITEMCATEGORY("", "", "", "", "")
            If pi_blnALL Then
                lo_dtrNewRow = lo_dtsDAO.Tables(0).NewRow
                lo_dtrNewRow.Item("CategoryID") = ""
                lo_dtrNewRow.Item("CategoryName") = "ALL"
                lo_dtsDAO.Tables(0).Rows.InsertAt(lo_dtrNewRow, 0)
            End If
            ' With ValueMember set to CategoryID, SelectedValue returns the category ID, which
            ' btnSearch_Click reads.
            po_cbo.DataSource = lo_dtsDAO.Tables(0)
            po_cbo.DisplayMember = "CategoryName"
            po_cbo.ValueMember = "CategoryID"

            lo_clsMST = Nothing
            lo_dtsDAO = Nothing
        Catch ex As Exception
            lo_clsMST = Nothing
            lo_dtsDAO = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Fills the category combo with its "ALL" row and starts both lists empty.
    ''' </summary>
    Private Sub frmTrn_PrintPriceTag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'COMBO 
            InsertCboItemCat(cboItemCategory, True)
            lstTampung.Items.Clear()
            lstPrint.Items.Clear()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim lo_clsMST As New clsMaster
        Dim lo_dtsDAO As DataSet
        Dim ls_strTampung As String
        Dim ls_strCatID As String
        Dim li_int As Integer

        Try
            'GET VALUE
            ls_strCatID = cboItemCategory.SelectedValue

            'DATA
            lo_dtsDAO = lo_clsMST.GET_ITEM_SALES_SEARCH(txtSearch.Text, ls_strCatID, "")

            ' Clearing first means each search replaces the earlier results. A search with no rows
            ' leaves the list empty.
            lstTampung.Items.Clear()
            If lo_dtsDAO.Tables(0).Rows.Count > 0 Then
                For li_int = 0 To lo_dtsDAO.Tables(0).Rows.Count - 1
                    ls_strTampung = ""
                    ' Each row becomes one line: ItemId formatted by pc_SetTEXT to width 15, then
                    ' " | ", then ItemName to width 40. The "|" is the separator the print code
                    ' splits on, so changing it breaks printing.
                    ls_strTampung &= pc_SetTEXT(Trim(lo_dtsDAO.Tables(0).Rows(li_int).Item("ItemId") & ""), 15, False) & " | "
                    ls_strTampung &= pc_SetTEXT(Trim(lo_dtsDAO.Tables(0).Rows(li_int).Item("ItemName") & ""), 40, False)
                    lstTampung.Items.Add(ls_strTampung)
                Next li_int
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAddToList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToList.Click
        Dim lb_blnExist As Boolean = False
        Dim li_int As Integer

        Try
            ' The source list must have items and a selected row.
            If lstTampung.Items.Count <= 0 Then Exit Sub
            If lstTampung.SelectedIndex < 0 Then Exit Sub

            ' Compares whole display strings. Both lists hold the same formatted strings, so an
            ' item already in lstPrint is not added twice.
            For li_int = 0 To lstPrint.Items.Count - 1
                If lstPrint.Items(li_int) = lstTampung.SelectedItem Then
                    lb_blnExist = True
                    Exit For
                End If
            Next

            If lb_blnExist = False Then
                lstPrint.Items.Add(lstTampung.SelectedItem)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnAddAlltoList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAlltoList.Click
        Dim lb_blnExist As Boolean = False
        Dim li_int1 As Integer
        Dim li_int2 As Integer

        Try
            If lstTampung.Items.Count <= 0 Then Exit Sub

            For li_int1 = 0 To lstTampung.Items.Count - 1

                ' Reset for every source item. Without the reset, one match would make every later
                ' item be skipped.
                lb_blnExist = False
                For li_int2 = 0 To lstPrint.Items.Count - 1
                    ' lstPrint grows inside this loop, so the check also sees items added earlier
                    ' in the same pass. Identical lines in lstTampung are therefore added only
                    ' once.
                    If lstPrint.Items(li_int2) = lstTampung.Items(li_int1) Then
                        lb_blnExist = True
                        Exit For
                    End If
                Next

                If lb_blnExist = False Then
                    lstPrint.Items.Add(lstTampung.Items(li_int1))
                End If

            Next li_int1

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelFromList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelFromList.Click
        Try
            If lstPrint.Items.Count <= 0 Then Exit Sub
            If lstPrint.SelectedIndex < 0 Then Exit Sub

            ' Removes only the selected row. The guards above prevent RemoveAt with index -1.
            lstPrint.Items.RemoveAt(lstPrint.SelectedIndex)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnDelAllFromList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAllFromList.Click
        Try
            If lstPrint.Items.Count <= 0 Then Exit Sub
            lstPrint.Items.Clear()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Locks the search and list controls while the print panel is open, so lstPrint cannot change
    ''' before pdPriceTag_PrintPage reads it. The receipt option is preselected, and Button1 becomes
    ''' the form's cancel button, so Escape closes the panel.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            cboItemCategory.Enabled = False
            btnSearch.Enabled = False
            lstTampung.Enabled = False
            lstPrint.Enabled = False
            btnAddToList.Enabled = False
            btnAddAlltoList.Enabled = False
            btnDelFromList.Enabled = False
            btnDelAllFromList.Enabled = False

            pnlPrint.Enabled = True
            pnlPrint.Visible = True
            rboStuct.Checked = True
            rboStuct.Focus()
            Me.CancelButton = Button1

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnPrintProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintProcess.Click
        Try
            ' With the receipt option checked the list goes to the printer. Otherwise
            ' Print_PriceTag chooses between report and barcode, and it shows nothing if neither
            ' of those is checked.
            If rboStuct.Checked = True Then
                Struct_PriceTag()
            Else
                Print_PriceTag()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub Print_PriceTag()
        Dim ls_PrintData As String = ""
        Dim lo_dtsPriceTag As DataSet
        Dim lo_clsRpt As New clsReport

        Try
            If lstPrint.Items.Count <= 0 Then Exit Sub

            'GET ITEMID DARI LIST
            For li_int As Integer = 0 To lstPrint.Items.Count - 1
                ' Trims each line, splits it on "|" and keeps part 0, the ItemId text. Each ID is
                ' passed through pc_StrToSQL and joined with ", ", with no separator after the
                ' last one, so two items give "A, B", where A and B are the pc_StrToSQL results.
                ls_PrintData &= modProcess.pc_StrToSQL(lstPrint.Items(li_int).ToString.Trim.Split("|")(0)) & IIf(li_int = lstPrint.Items.Count - 1, "", ", ")
            Next

            ' The joined ID list is the only argument to the price-tag query. A result with no
            ' rows shows "Data Not Found" instead of a report.
            lo_dtsPriceTag = lo_clsRpt.GET_REP_PRICETAG(ls_PrintData)
            If lo_dtsPriceTag.Tables(0).Rows.Count > 0 Then


                If rboReport.Checked = True Then
                    ' Both report branches bind the same table to a different report and show it
                    ' in a new, non-modal viewer form.
                    Dim lo_Report As New rpt_PriceTag
                    lo_Report.SetDataSource(lo_dtsPriceTag.Tables(0))

                    Dim lrptPriceTag As New frmRpt_View
                    lrptPriceTag.crvReport.ReportSource = lo_Report
                    lrptPriceTag.crvReport.Refresh()
                    lrptPriceTag.Show()
                    lo_Report = Nothing
                ElseIf rboBarcode.Checked = True Then
                    Dim lo_Report As New Rpt_BarcodeItem
                    lo_Report.SetDataSource(lo_dtsPriceTag.Tables(0))

                    Dim lrptPriceTag As New frmRpt_View
                    lrptPriceTag.crvReport.ReportSource = lo_Report
                    lrptPriceTag.crvReport.Refresh()
                    lrptPriceTag.Show()
                    lo_Report = Nothing

                End If
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If

            lo_clsRpt = Nothing
            lo_dtsPriceTag = Nothing
        Catch ex As Exception
            lo_clsRpt = Nothing
            lo_dtsPriceTag = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Reverses btnPrint_Click: re-enables the selection controls, hides the panel, makes btnCancel
    ''' the cancel button again and puts focus back on btnPrint.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            cboItemCategory.Enabled = True
            btnSearch.Enabled = True
            lstTampung.Enabled = True
            lstPrint.Enabled = True
            btnAddToList.Enabled = True
            btnAddAlltoList.Enabled = True
            btnDelFromList.Enabled = True
            btnDelAllFromList.Enabled = True

            pnlPrint.Enabled = False
            pnlPrint.Visible = False
            Me.CancelButton = btnCancel

            btnPrint.Focus()
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub Struct_PriceTag()
        'STRUCT / THERMAL PRINTER
        Dim lsPrinterCashier As String

        Try
            ' The receipt printer is named in the user settings. An empty name stops here with a
            ' message, before anything is sent to pdPriceTag.
            lsPrinterCashier = My.Settings.PrinterCashier
            If lsPrinterCashier <> "" Then
                pdPriceTag.PrinterSettings.PrinterName = lsPrinterCashier
                ' Print raises pdPriceTag_PrintPage, which builds the page content. The document
                ' is disposed right after printing.
                pdPriceTag.Print()
                pdPriceTag.Dispose()
            Else
                MsgBox("Receipt can not be printed" & Chr(13) & "Printer device not found", vbExclamation, "QuadeTo")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the same comma-joined ID list as Print_PriceTag from lstPrint. It passes that list,
    ''' the current user ID and the page event args to PS_PrintPriceTag, which draws the page.
    ''' </summary>
    Private Sub pdPriceTag_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdPriceTag.PrintPage
        Dim ls_PrintData As String = ""

        Try
            'GET ITEMID DARI LIST
            For li_int As Integer = 0 To lstPrint.Items.Count - 1
                ls_PrintData &= modProcess.pc_StrToSQL(lstPrint.Items(li_int).ToString.Trim.Split("|")(0)) & IIf(li_int = lstPrint.Items.Count - 1, "", ", ")
            Next

            modPrintStruk.PS_PrintPriceTag(ls_PrintData, G_strUserID, e)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
