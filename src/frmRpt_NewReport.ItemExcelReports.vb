' Produces the item, stock, sales, waste and out-of-stock reports for this form, either as a
' Crystal report shown in a frmRpt_View window or as an Excel workbook. Each PrintN method reads
' its own date pickers and combos and passes them to clsReport along with the form's shared
' selection fields (m_dsBranchSelected, strInIdItemCats1, strInIdItemCats2, strInIdItems1 and the
' supplier and member DataSets). When chkXLS is ticked, Print6 fills a live Excel window from an
' ADO recordset and Print9 saves a file through EPPlus. Print12 picks a query by id or by
' m_intGroup and hands it to ExportUseRecordSet or ExportUseDataSet. Print12 also switches the
' thread culture to en-US and restores it in its Finally block.
Imports CrystalDecisions.CrystalReports.Engine
Imports OfficeOpenXml
Imports System.IO
Imports System.Globalization

Partial Public Class frmRpt_NewReport
    Inherits System.Windows.Forms.Form

#Region "Report Price"

    ''' <summary>
    ''' With chkXLS ticked, runs clsReport's SQL text directly over ADO and pours the rows into a
    ''' new Excel window, then returns. Otherwise it loads a DataSet and shows rptSls_POSPerItem. It
    ''' reads the dtp1 and cbo1 controls, which Print8 also uses.
    ''' </summary>
    Private Sub Print6_SalesPOSPerItem()
        Dim objRpt As clsReport = New clsReport
        Dim dsCheck As DataSet
        Dim dtDate1, dtDate2 As Date
        Dim intIsSummary As Integer
        Dim strCompanyName As String = G_strCompanyName
        Dim intColCount As Integer = 0
        Dim intRowIndex As Integer = 0
        Dim strSQL As String
        Dim cmdSQL As ADODB.Connection
        Dim intCol As Integer
        Dim wb As Microsoft.Office.Interop.Excel.Workbook
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet
        Dim app As Microsoft.Office.Interop.Excel.Application
        Dim objGetData As ADODB.Recordset
        Dim objGetData2 As ADODB.Recordset
        Dim strConnString As String
        Dim i As Integer

        Try
            dtDate1 = dtp1_Date1.Value
            dtDate2 = dtp1_Date2.Value
            ' clsReport receives the combo's position, not its text. If nothing is selected,
            ' SelectedIndex is -1.
            intIsSummary = cbo1_RepType.SelectedIndex

            If chkXLS.Checked = True Then
                objGetData2 = New ADODB.Recordset
                ' G_strConn is appended after the SQLOLEDB provider clause, so it has to carry
                ' only the remaining connection keywords.
                strConnString = "Provider=SQLOLEDB.1;" & G_strConn

                cmdSQL = New ADODB.Connection
                ' Takes the same filters as the DataSet call further down but returns SQL text,
                ' which this branch runs itself through ADO.
                strSQL = objRpt.GET_RPT_SLSPOSPERITEM_STR(m_dsBranchSelected, _
                                                          dtDate1, dtDate2, _
                                                          intIsSummary, _
                                                          strInIdItemCats1, strInIdItemCats2, strInIdItems1)


                cmdSQL.ConnectionString = strConnString
                ' ADO reads ConnectionTimeout when Open is called, so it has to be set first. Here
                ' it allows up to 3600 seconds, one hour, to connect.
                cmdSQL.ConnectionTimeout = 3600
                cmdSQL.Open()

                objGetData = cmdSQL.Execute(strSQL)

                app = New Microsoft.Office.Interop.Excel.Application
                wb = app.Workbooks.Add
                ws = app.ActiveSheet()
                app.UserControl = True
                app.Visible = True

                intCol = 1
                ' ADO Fields are numbered from 0 and Excel cells from 1, so intCol runs one ahead
                ' of i. With 5 fields the headers fill A1:E1 and intCol finishes at 6.
                For i = 0 To objGetData.Fields.Count - 1
                    ws.Cells(1, intCol) = objGetData.Fields.Item(i).Name
                    intCol = intCol + 1
                Next
                ws.Range(ws.Cells(1, 1), ws.Cells(1, intCol)).Font.Bold = True
                ws.Range(ws.Cells(1, 1), ws.Cells(1, intCol)).Columns.AutoFit()
                ' CopyFromRecordset copies values only, not field names, which is why the header
                ' row is written separately above. The data starts at A2, directly under the
                ' headers.
                ws.Range("A2").CopyFromRecordset(objGetData)

                ' The rows are already in the sheet, so the connection can be closed. UserControl
                ' and Visible, set earlier, leave Excel open for the user after these references
                ' are dropped.
                cmdSQL.Close()

                cmdSQL = Nothing
                ws = Nothing
                wb = Nothing
                app = Nothing

                ' Exit Sub keeps the Crystal path below from also running after an Excel export.
                Exit Sub
            End If

            dsCheck = objRpt.GET_RPT_SLSPOSPERITEM(m_dsBranchSelected, _
                                                   dtDate1, dtDate2, _
                                                   intIsSummary, _
                                                   strInIdItemCats1, strInIdItemCats2, strInIdItems1)

            ' Only the first table is used. An empty result shows a message instead of an empty
            ' report window.
            If dsCheck.Tables(0).Rows.Count > 0 Then
                'Report
                Dim objRpt_ As New rptSls_POSPerItem
                Dim objView As frmRpt_View
                ' The parameter names passed to SetParameterValue must match those defined in the
                ' report, or the call throws and the Catch below shows the error.
                objRpt_.SetDataSource(dsCheck.Tables(0))
                objRpt_.SetParameterValue("Company", strCompanyName)
                objRpt_.SetParameterValue("Date1", dtDate1)
                objRpt_.SetParameterValue("Date2", dtDate2)
                objRpt_.SetParameterValue("UserPrint", G_strUserID)

                objView = New frmRpt_View
                objView.crvReport.ReportSource = objRpt_
                objView.crvReport.Refresh()
                ' Show is not modal, so this method returns while the viewer stays open. Clearing
                ' objRpt_ drops only the local reference; the viewer still holds the report.
                objView.Show()

                objRpt_ = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
            objRpt = Nothing
            dsCheck = Nothing
        Catch ex As Exception
            objRpt = Nothing
            dsCheck = Nothing
            ' Only the Excel branch opens ADO objects. On the Crystal path both are still Nothing,
            ' hence the Nothing and State checks before closing.
            If objGetData IsNot Nothing AndAlso objGetData.State <> ADODB.ObjectStateEnum.adStateClosed Then objGetData.Close()
            If cmdSQL IsNot Nothing AndAlso cmdSQL.State <> ADODB.ObjectStateEnum.adStateClosed Then cmdSQL.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Report Stock"

    ''' <summary>
    ''' Loads the fast or slow moving item report from the dtp7, cbo7 and txt7 controls. txt7_MaxRow
    ''' sets both the row limit and the View heading.
    ''' </summary>
    Private Sub Print7_ItemFastSlowMoving()
        Dim dblMaxRow As Double
        Dim objRpt As clsReport = New clsReport
        Dim dsCheck As DataSet
        Dim dtDate1, dtDate2 As Date
        Dim intIsSummary, intIsView As Integer
        Dim strCompanyName As String = G_strCompanyName
        Dim strView As String = ""
        Try
            dtDate1 = dtp7_Date1.Value
            dtDate2 = dtp7_Date2.Value
            intIsSummary = cbo7_RepType.SelectedIndex
            intIsView = cbo7_View.SelectedIndex
            ' The text is converted to Double implicitly. Blank or non-numeric text throws
            ' InvalidCastException, which the Catch shows as an error.
            dblMaxRow = txt7_MaxRow.Text

            dsCheck = objRpt.GET_RPT_ITEMFASTSLOWMOVING(m_dsBranchSelected, _
                                                   dtDate1, dtDate2, _
                                                   "", _
                                                   intIsSummary, intIsView, dblMaxRow, _
                                                   strInIdItemCats1, strInIdItemCats2)

            If dsCheck.Tables(0).Rows.Count > 0 Then
                'Report
                Dim objRpt_ As New rptMas_ItemFastSlowMoving
                Dim objView As frmRpt_View
                objRpt_.SetDataSource(dsCheck.Tables(0))
                objRpt_.SetParameterValue("Company", strCompanyName)
                objRpt_.SetParameterValue("Date1", dtDate1)
                objRpt_.SetParameterValue("Date2", dtDate2)

                ' A positive limit gives a heading such as "TOP 1,500 " followed by the trimmed
                ' view text for 1500. Zero or a negative number gives "ALL " followed by the same
                ' text.
                If dblMaxRow > 0 Then
                    strView = "TOP " & Format(dblMaxRow, "#,##0") & " " & Trim(cbo7_View.Text)
                Else
                    strView = "ALL " & Trim(cbo7_View.Text)
                End If
                objRpt_.SetParameterValue("View", strView)
                objRpt_.SetParameterValue("UserPrint", G_strUserID)

                objView = New frmRpt_View
                objView.crvReport.ReportSource = objRpt_
                objView.crvReport.Refresh()
                objView.Show()

                objRpt_ = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
            objRpt = Nothing
            dsCheck = Nothing
        Catch ex As Exception
            objRpt = Nothing
            dsCheck = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Shares the dtp1 and cbo1 controls with Print6. Only branches, dates and the summary flag go
    ''' to clsReport; no category or item filters are passed.
    ''' </summary>
    Private Sub Print8_SalesPOSPerItemCat()
        Dim objRpt As clsReport = New clsReport
        Dim dsCheck As DataSet
        Dim dtDate1, dtDate2 As Date
        Dim intIsSummary As Integer
        Dim strCompanyName As String = G_strCompanyName

        Try
            dtDate1 = dtp1_Date1.Value
            dtDate2 = dtp1_Date2.Value
            intIsSummary = cbo1_RepType.SelectedIndex

            dsCheck = objRpt.GET_RPT_SLSPOSPERITEMCAT(m_dsBranchSelected, _
                                                      dtDate1, dtDate2, _
                                                      intIsSummary)

            If dsCheck.Tables(0).Rows.Count > 0 Then
                'Report
                Dim objRpt_ As New rptSls_POSPerItemCat
                Dim objView As frmRpt_View
                objRpt_.SetDataSource(dsCheck.Tables(0))
                objRpt_.SetParameterValue("Company", strCompanyName)
                objRpt_.SetParameterValue("Date1", dtDate1)
                objRpt_.SetParameterValue("Date2", dtDate2)
                objRpt_.SetParameterValue("UserPrint", G_strUserID)

                objView = New frmRpt_View
                objView.crvReport.ReportSource = objRpt_
                objView.crvReport.Refresh()
                objView.Show()

                objRpt_ = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
            objRpt = Nothing
            dsCheck = Nothing
        Catch ex As Exception
            objRpt = Nothing
            dsCheck = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the waste data first, then either saves it as an .xlsx file chosen in SFD, when chkXLS
    ''' is ticked, or shows rptTrn_Waste.
    ''' </summary>
    Private Sub Print9_Waste()
        Dim objRpt As clsReport = New clsReport
        Dim dsCheck As DataSet
        Dim dtDate1, dtDate2 As Date
        Dim intColCount As Integer = 0
        Dim intRowIndex As Integer = 0
        Dim strCompanyName As String = G_strCompanyName

        Try
            dtDate1 = dtp9_Date1.Value
            dtDate2 = dtp9_Date2.Value

            dsCheck = objRpt.GET_RPT_WASTE(m_dsBranchSelected, dtDate1, dtDate2)
            If dsCheck.Tables(0).Rows.Count > 0 Then

                If chkXLS.Checked = True Then
                    With SFD
                        ' Clearing FileName stops the dialog from offering the previous report's
                        ' file. The dialog opens in the user's Documents folder.
                        .FileName = ""
                        .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                        .Filter = "XLSX File (*.xlsx)|*.xlsx"
                    End With
                    ' If the dialog is cancelled nothing is written, and the Exit Sub below still
                    ' runs, so the Crystal view is not shown instead.
                    If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        dtDate1 = dtp5_Date1.Value
                        Using pck As New ExcelPackage()
                        Dim wb As ExcelWorkbook = pck.Workbook
                        Dim ws As ExcelWorksheet
                        ' A new ExcelPackage starts with no sheets, so the branch that adds a
                        ' sheet named "Waste" is the one that runs here.
                        If wb.Worksheets.Count > 0 Then
                            ws = wb.Worksheets(1)
                        Else
                            ws = wb.Worksheets.Add("Waste")
                        End If
                        ' QtyAfter and QtyLock are left out, and intColCount counts only the kept
                        ' columns, so the headers sit side by side with no gaps. Seven columns
                        ' including those two give five headers, A to E.
                        For Each item In dsCheck.Tables(0).Columns
                            If item.ColumnName <> "QtyAfter" And item.ColumnName <> "QtyLock" Then
                                intColCount += 1
                                ws.Cells(1, intColCount).Value = item.ColumnName
                            End If
                        Next
                        ' Each row resets intColCount and applies the same skip test, so every
                        ' value lands under its header. Data row r goes to sheet row r+1, below
                        ' the header.
                        For Each item In dsCheck.Tables(0).Rows
                            intRowIndex += 1
                            intColCount = 0
                            For Each item2 In dsCheck.Tables(0).Columns
                                If item2.ColumnName <> "QtyAfter" And item2.ColumnName <> "QtyLock" Then
                                    intColCount += 1
                                    ' Number format is set by column type: DateTime gets
                                    ' yyyy-mm-dd, Double gets #,##0.00, and every other type,
                                    ' including Decimal and Integer, gets the text format "@".
                                    If item2.DataType.Equals(System.Type.GetType("System.DateTime")) Then
                                        ws.Cells(intRowIndex + 1, intColCount).Style.Numberformat.Format = "yyyy-mm-dd"
                                    ElseIf item2.DataType.Equals(System.Type.GetType("System.Double")) Then
                                        ws.Cells(intRowIndex + 1, intColCount).Style.Numberformat.Format = "#,##0.00"
                                    Else
                                        ws.Cells(intRowIndex + 1, intColCount).Style.Numberformat.Format = "@"
                                    End If
                                    ' A DBNull value is written as an empty string. IIf evaluates
                                    ' both arguments, but both are safe to read here.
                                    ws.Cells(intRowIndex + 1, intColCount).Value = IIf(IsDBNull(item(item2.ColumnName)), "", item(item2.ColumnName))
                                End If
                            Next
                        Next
                        ' A failed save, for example when the file is locked, throws to the outer
                        ' Catch, so the success message does not appear.
                        pck.SaveAs(New FileInfo(SFD.FileName))
                        End Using
                        MsgBox("Create Report Success", MsgBoxStyle.Information)
                        'open excel file
                        Try
                            ' Opens the saved workbook in the program associated with .xlsx. Any
                            ' error is ignored because the file is already saved.
                            Process.Start(SFD.FileName)
                        Catch ex As Exception
                        End Try
                    End If

                    Exit Sub
                End If


                'Report
                Dim objRpt_ As New rptTrn_Waste
                Dim objView As frmRpt_View
                objRpt_.SetDataSource(dsCheck.Tables(0))
                objRpt_.SetParameterValue("Company", strCompanyName)
                objRpt_.SetParameterValue("Date1", dtDate1)
                objRpt_.SetParameterValue("Date2", dtDate2)
                objRpt_.SetParameterValue("UserPrint", G_strUserID)

                objView = New frmRpt_View
                objView.crvReport.ReportSource = objRpt_
                objView.crvReport.Refresh()
                objView.Show()

                objRpt_ = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
            objRpt = Nothing
            dsCheck = Nothing
        Catch ex As Exception
            objRpt = Nothing
            dsCheck = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the out-of-stock report for the selected branches and categories, filtered by
    ''' m_blnAllLst. UserPrint is the only parameter passed to the report.
    ''' </summary>
    Private Sub Print13_OOS()
        Dim objRpt As clsReport = New clsReport
        Dim dsCheck As DataSet
        Dim dtDate1, dtDate2 As Date
        Dim strCompanyName As String = G_strCompanyName
        Try
            dtDate1 = dtp9_Date1.Value
            dtDate2 = dtp9_Date2.Value

            dsCheck = objRpt.GET_RPT_OOS(m_dsBranchSelected, strInIdItemCats1, strInIdItemCats2, m_blnAllLst)
            If dsCheck.Tables(0).Rows.Count > 0 Then
                'Report
                Dim objRpt_ As New Rpt_OOSStore
                Dim objView As frmRpt_View
                objRpt_.SetDataSource(dsCheck.Tables(0))
                objRpt_.SetParameterValue("UserPrint", G_strUserID)

                objView = New frmRpt_View
                objView.crvReport.ReportSource = objRpt_
                objView.crvReport.Refresh()
                objView.Show()

                objRpt_ = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
            objRpt = Nothing
            dsCheck = Nothing
        Catch ex As Exception
            objRpt = Nothing
            dsCheck = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub Print10_SalesMargin()
        Dim objRpt As clsReport = New clsReport
        Dim dsCheck As DataSet
        Dim dtDate1, dtDate2 As Date
        Dim intIsSummary, intIsView As Integer
        Dim strCompanyName As String = G_strCompanyName
        Try
            dtDate1 = dtp10_Date1.Value
            dtDate2 = dtp10_Date2.Value
            intIsSummary = cbo10_RepType.SelectedIndex
            intIsView = cbo10_View.SelectedIndex

            Dim strCloseFrom As String
            Dim strCloseTo As String
            ' The closing range is used only when both combos have text; otherwise the overload
            ' without it is called. VB's And evaluates both tests.
            If cboFromClosed.Text <> "" And cboToClosed.Text <> "" Then
                strCloseFrom = cboFromClosed.SelectedItem
                strCloseTo = cboToClosed.SelectedItem
                dsCheck = objRpt.GET_RPT_SALESMARGIN(m_dsBranchSelected, _
                                                dtDate1, dtDate2, _
                                                intIsSummary, _
                                                intIsView, _
                                                strInIdItemCats1, strInIdItemCats2, _
                                                strCloseFrom, strCloseTo)
            Else
                dsCheck = objRpt.GET_RPT_SALESMARGIN(m_dsBranchSelected, _
                                                dtDate1, dtDate2, _
                                                intIsSummary, _
                                                intIsView, _
                                                strInIdItemCats1, strInIdItemCats2)

            End If


            If dsCheck.Tables(0).Rows.Count > 0 Then
                'Report
                Dim objRpt_ As New rptSls_SalesMargin
                Dim objView As frmRpt_View
                objRpt_.SetDataSource(dsCheck.Tables(0))
                objRpt_.SetParameterValue("Company", strCompanyName)
                objRpt_.SetParameterValue("Date1", dtDate1)
                objRpt_.SetParameterValue("Date2", dtDate2)
                objRpt_.SetParameterValue("UserPrint", G_strUserID)
                ' The View parameter gets the combo's index, not its text as in Print7.
                objRpt_.SetParameterValue("View", intIsView)

                objView = New frmRpt_View
                objView.crvReport.ReportSource = objRpt_
                objView.crvReport.Refresh()
                objView.Show()

                objRpt_ = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)
            End If
            objRpt = Nothing
            dsCheck = Nothing
        Catch ex As Exception
            objRpt = Nothing
            dsCheck = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub Print11_SCD()

    End Sub

    ''' <summary>
    ''' Picks a query by id: named ids first, then m_intGroup for everything else. SQL text goes to
    ''' ExportUseRecordSet and DataSets go to ExportUseDataSet, and each returns whether the export
    ''' succeeded.
    ''' </summary>
    Private Sub Print12_ExcelReport1(ByVal id As String, Optional ByVal view As String = "")
        Dim objRpt As clsReport = New clsReport
        Dim dsCheck As DataSet
        Dim dtDate1, dtDate2 As Date
        Dim strSQL As String = ""
        Dim blnResult As Boolean = False

        Dim currentCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        ' The thread runs under en-US for the whole export, so any culture-dependent formatting
        ' done during it follows en-US rules. The saved culture is restored in Finally, even after
        ' an error.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        Dim intRowIndex As Integer = 0
        Dim intColCount As Integer = 0
        Try
            dtDate1 = dtp12_Date1.Value
            dtDate2 = dtp12_Date2.Value

            If id = "DailySales" Then
                If cboFromClosed.Text <> "" And cboToClosed.Text <> "" Then
                    ' DailySales passes the closing range only when both combos have text;
                    ' otherwise it passes empty strings to the same builder.
                    strSQL = objRpt.GET_RPT_BYVIEW1_STR("vDailySales2", m_dsBranchSelected, dtDate1, dtDate2, cboFromClosed.SelectedItem, cboToClosed.SelectedItem)
                    blnResult = ExportUseRecordSet(strSQL)
                Else
                    strSQL = objRpt.GET_RPT_BYVIEW1_STR("vDailySales2", m_dsBranchSelected, dtDate1, dtDate2, "", "")
                    blnResult = ExportUseRecordSet(strSQL)
                End If

            ElseIf id = "SalesSummaryPerCategory" Then
                strSQL = objRpt.GET_RPT_SUMMARYPERCATEGORY_STR(m_dsBranchSelected, dtDate1, dtDate2)
                blnResult = ExportUseRecordSet(strSQL)

            ElseIf id = "Reconcile" Then
                strSQL = objRpt.GET_RPT_RECONCILE_STR(m_dsBranchSelected, dtDate1, dtDate2)
                blnResult = ExportUseRecordSet(strSQL)

            ElseIf id = "OOS" Then
                dsCheck = objRpt.GET_RPT_OOS(m_dsBranchSelected, strInIdItemCats1, strInIdItemCats2, m_blnAllLst)
                blnResult = ExportUseDataSet(id, dsCheck)

            ElseIf id = "SLSupplier" Then
                strSQL = objRpt.GET_RPT_SLSupplier_STR(m_dsSupplierSelected, dtDate1, dtDate2)
                blnResult = ExportUseRecordSet(strSQL)

            Else

                ' Group 2 passes empty strings in place of dates. Group 4 chooses the DataSet or
                ' SQL route by G_isHeadOffice, and group 8 uses only the first date. For group 9
                ' or an unlisted group nothing is exported, blnResult stays False, and the failure
                ' message is shown.
                If m_intGroup = 1 Then
                    strSQL = objRpt.GET_RPT_DATA1_STR(id, m_dsSupplierSelected, dtDate1, dtDate2, view)
                    blnResult = ExportUseRecordSet(strSQL)
                ElseIf m_intGroup = 2 Then
                    strSQL = objRpt.GET_RPT_DATA2_STR(id, m_dsSupplierSelected, "", "", strInIdItemCats1, strInIdItemCats2, strInIdItems1, view)
                    blnResult = ExportUseRecordSet(strSQL)
                ElseIf m_intGroup = 3 Then
                    dsCheck = objRpt.GET_RPT_DATA3(id, m_dsSupplierSelected, dtDate1, dtDate2, view)
                    blnResult = ExportUseDataSet(id, dsCheck)
                ElseIf m_intGroup = 4 Then
                    If G_isHeadOffice = True Then
                        dsCheck = objRpt.GET_RPT_DATA4(id, m_dsBranchSelected, dtDate1, dtDate2, view)
                        blnResult = ExportUseDataSet(id, dsCheck)
                    Else
                        strSQL = objRpt.GET_RPT_DATA4_STR(id, m_dsBranchSelected, dtDate1, dtDate2, view)
                        blnResult = ExportUseRecordSet(strSQL)
                    End If
                ElseIf m_intGroup = 6 Then
                    strSQL = objRpt.GET_RPT_DATA6_STR(id, m_dsMemberSelected, m_dsMemberGroupSelected, m_dsBranchSelected, dtDate1, dtDate2, view)
                    blnResult = ExportUseRecordSet(strSQL)
                ElseIf m_intGroup = 7 Then
                    dsCheck = objRpt.GET_RPT_DATA7(id, m_dsBranchSelected, dtDate1, dtDate2, strInIdItemCats1, strInIdItemCats2, "", view)
                    blnResult = ExportUseDataSet(id, dsCheck)
                ElseIf m_intGroup = 8 Then ' IO
                    strSQL = objRpt.GET_RPT_DATA8_STR(id, dtDate1, view)
                    blnResult = ExportUseRecordSet(strSQL)

                ElseIf m_intGroup = 9 Then 'PX Scanning

                Else
                    dsCheck = New DataSet
                End If
            End If

            ' The success or failure message depends only on the Boolean the export method
            ' returned.
            If blnResult = True Then
                MsgBox("Create Report Success", MsgBoxStyle.Information)
                'open excel file
                Try
                    ' Opens the file the export saved; a recordset export saves none and leaves SFD
                    ' empty. Any error while opening it is swallowed so the success message stands.
                    If SFD.FileName <> "" Then Process.Start(SFD.FileName)
                Catch ex As Exception
                End Try

            Else
                MsgBox("Create Report Failed", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = currentCulture
        End Try
    End Sub

#End Region

End Class
