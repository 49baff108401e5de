' Produces the sales POS and stock-on-hand reports for this form. Each Print routine reads its own
' date pickers and combo boxes plus the form's selected-branch dataset, and asks clsReport for the
' data. Daily summary 1 and the monthly summary can instead run clsReport's SQL text over an ADODB
' connection and paste the recordset into a new, visible Excel workbook through Office interop.
' Stock on hand can write an .xlsx file through OfficeOpenXml to a path picked in SFD. Otherwise
' the first table of the returned DataSet feeds a Crystal Reports document, which is shown in a
' new frmRpt_View. An empty first table gives "Data Not Found", and any exception is shown in a
' critical message box.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System
Imports System.Diagnostics
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class frmRpt_NewReport
    Inherits System.Windows.Forms.Form


#Region "Sales Report"

#Region "Private Sales Report"


    ''' <summary>
    ''' The closed-range filter applies only at head office and only when both closed combos have
    ''' text; every other case passes empty strings. chkXLS chooses between a raw Excel dump of the
    ''' SQL text and the Crystal report built from a DataSet.
    ''' </summary>
    Private Sub Print1_SalesPOSDailySummary1()
        Dim clsR As New clsReport
        Dim strSQL As String = ""
        Dim strCompany As String = G_strCompanyName
        Dim ds As DataSet
        Dim ConnSource As ADODB.Connection = Nothing

        Try
            Dim d1 As Date = dtp1_Date1.Value
            Dim d2 As Date = dtp1_Date2.Value
            Dim intITY As Integer = cbo1_RepType.SelectedIndex

            If chkXLS.Checked = True Then
                Dim rs As New ADODB.Recordset
                ' ADODB needs an OLE DB provider in the connection string, so SQLOLEDB is put in
                ' front of the shared global connection string.
                Dim strConnType As String = "Provider=SQLOLEDB.1;" & G_strConn
                ConnSource = New ADODB.Connection
                Dim intCol, col As Integer
                Dim strFromClose As String
                Dim strToClose As String

                If G_isHeadOffice = True Then
                    If cboFromClosed.Text <> "" And cboToClosed.Text <> "" Then
                        strFromClose = cboFromClosed.SelectedItem
                        strToClose = cboToClosed.SelectedItem
                        strSQL = clsR.GET_RPT_SLSPOSDAILYSUM1_STR(m_dsBranchSelected, d1, d2, intITY,
                                                                  strFromClose, strToClose)
                    Else
                        strSQL = clsR.GET_RPT_SLSPOSDAILYSUM1_STR(m_dsBranchSelected, d1, d2, intITY, "", "")
                    End If
                Else
                    strSQL = clsR.GET_RPT_SLSPOSDAILYSUM1_STR(m_dsBranchSelected, d1, d2, intITY, "", "")
                End If
                With ConnSource
                    .ConnectionString = strConnType
                    ' ConnectionTimeout is in seconds, so opening may wait up to an hour; it does
                    ' not govern how long Execute may run.
                    .ConnectionTimeout = 3600
                    .Open()
                    ' Execute returns its own recordset, which replaces the empty one created with
                    ' New above.
                    rs = .Execute(strSQL)
                End With

                ' A new Excel process is started for every export; nothing here reuses an open
                ' instance.
                Dim xlApp As New Excel.Application
                Dim Xbk As Excel.Workbook
                Dim sht As Excel.Worksheet

                ' Workbooks.Add creates the workbook and makes it active, so ActiveSheet is its
                ' first sheet.
                Xbk = xlApp.Workbooks.Add
                sht = xlApp.ActiveSheet
                ' UserControl and Visible hand the instance to the user, so Excel stays open after
                ' the references below are released.
                xlApp.UserControl = True
                xlApp.Visible = True

                intCol = 1
                ' Each field name goes across row 1, starting at column 1.
                For col = 0 To rs.Fields.Count - 1
                    sht.Cells(1, intCol).Value = rs.Fields(col).Name
                    intCol = intCol + 1
                Next

                ' The loop leaves intCol at field count plus one, so this range runs one column past
                ' the last header.
                sht.Range(sht.Cells(1, 1), sht.Cells(1, intCol)).Font.Bold = True
                ' AutoFit runs before the data is pasted, so the widths fit the header names only.
                sht.Range(sht.Cells(1, 1), sht.Cells(1, intCol)).Columns.AutoFit()

                ' Rows are pasted from A2 down in field order, which is the order the header loop
                ' used, so each value lands under its own field name.
                sht.Range("A2").CopyFromRecordset(rs)

                ' The recordset has been read by the paste, so the connection can be closed before
                ' the success message.
                ConnSource.Close()
                ConnSource = Nothing
                sht = Nothing
                Xbk = Nothing
                xlApp = Nothing
                MsgBox("Create Report Success", MsgBoxStyle.Information)
            Else
                Dim strFromClose As String
                Dim strToClose As String

                If G_isHeadOffice = True Then
                    If cboFromClosed.Text <> "" And cboToClosed.Text <> "" Then

                        strFromClose = cboFromClosed.SelectedItem
                        strToClose = cboToClosed.SelectedItem
                        ds = clsR.GET_RPT_SLSPOSDAILYSUM1(m_dsBranchSelected, d1, d2, intITY, strFromClose, strToClose)
                    Else
                        ds = clsR.GET_RPT_SLSPOSDAILYSUM1(m_dsBranchSelected, d1, d2, intITY, "", "")
                    End If
                Else
                    ds = clsR.GET_RPT_SLSPOSDAILYSUM1(m_dsBranchSelected, d1, d2, intITY, "", "")

                End If
                ' Only the first table is checked; with no rows, a message is shown instead of an
                ' empty viewer.
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim rptDoc As New rptSls_POSDailySum1
                    ' The parameter names must match those defined in rptSls_POSDailySum1, or
                    ' SetParameterValue throws and the catch block reports it.
                    rptDoc.SetDataSource(ds.Tables(0))
                    rptDoc.SetParameterValue("Company", strCompany)
                    rptDoc.SetParameterValue("Date1", d1)
                    rptDoc.SetParameterValue("Date2", d2)
                    rptDoc.SetParameterValue("UserPrint", G_strUserID)
                    Dim frmV As New frmRpt_View
                    frmV.crvReport.ReportSource = rptDoc
                    frmV.crvReport.Refresh()
                    frmV.Show()
                    ' This only drops the local reference; the viewer still holds the document
                    ' through ReportSource.
                    rptDoc = Nothing
                Else
                    MsgBox("Data Not Found", MsgBoxStyle.Information)

                End If
            End If
            clsR = Nothing
            ds = Nothing
        Catch ex As Exception
            ' The connection is closed here because a failure in the query or the Excel steps
            ' would otherwise leave it open.
            If ConnSource IsNot Nothing AndAlso ConnSource.State <> ADODB.ObjectStateEnum.adStateClosed Then ConnSource.Close()
            clsR = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Summary 2 has no Excel option and no head-office check; the closed range is passed whenever
    ''' both closed combos have text.
    ''' </summary>
    Private Sub Print2_SalesPOSDailySummary2()
        Dim clsR As New clsReport
        Dim strCompany As String = G_strCompanyName
        Dim strFromClose As String
        Dim strToClose As String
        Dim ds As DataSet
        Try
            Dim d1 As Date = dtp1_Date1.Value
            Dim d2 As Date = dtp1_Date2.Value
            Dim intITY As Integer = cbo1_RepType.SelectedIndex
            If cboFromClosed.Text <> "" And cboToClosed.Text <> "" Then
                strFromClose = cboFromClosed.SelectedItem
                strToClose = cboToClosed.SelectedItem
                ds = clsR.GET_RPT_SLSPOSDAILYSUM2(m_dsBranchSelected, d1, d2, intITY, strFromClose, strToClose)
            Else
                ds = clsR.GET_RPT_SLSPOSDAILYSUM2(m_dsBranchSelected, d1, d2, intITY, "", "")

            End If
            If ds.Tables(0).Rows.Count > 0 Then
                Dim rptDoc As New rptSls_POSDailySum2
                rptDoc.SetDataSource(ds.Tables(0))
                rptDoc.SetParameterValue("Company", strCompany)
                rptDoc.SetParameterValue("Date1", d1)
                rptDoc.SetParameterValue("Date2", d2)
                rptDoc.SetParameterValue("UserPrint", G_strUserID)
                Dim frmV As New frmRpt_View
                frmV.crvReport.ReportSource = rptDoc
                frmV.crvReport.Refresh()
                frmV.Show()
                rptDoc = Nothing

            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)

            End If
            clsR = Nothing
            ds = Nothing
        Catch ex As Exception
            clsR = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' The picked dates are widened to whole months. The closed range comes from SelectedValue as
    ''' Date, unlike the string SelectedItem used by the daily summaries.
    ''' </summary>
    Private Sub Print3_SalesPOSMonthlySummary()
        Dim clsR As New clsReport
        Dim strSQL As String = ""
        Dim strCompany As String = G_strCompanyName
        Dim ds As DataSet
        Dim ConnSource As ADODB.Connection = Nothing

        Try
            ' The text uses the current culture's month name, and CDate parses it back under the
            ' same culture; for example, a Date1 of the 15th of March becomes the 1st of March.
            Dim d1 As Date = CDate("01" & "-" & MonthName(Month(dtp1_Date1.Value)) & "-" & Year(dtp1_Date1.Value))
            Dim d2 As Date = CDate("01" & "-" & MonthName(Month(dtp1_Date2.Value)) & "-" & Year(dtp1_Date2.Value))
            ' Adding a month and taking off a day gives the month's last day; a Date2 in May goes
            ' to the 1st of May, then to the 1st of June, then to the 31st of May.
            d2 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, d2))

            Dim intITY As Integer = cbo1_RepType.SelectedIndex
            Dim dtFromClose As Date
            Dim dtToClose As Date

            If chkXLS.Checked = True Then
                Dim rs As New ADODB.Recordset
                Dim strConnType As String = "Provider=SQLOLEDB.1;" & G_strConn
                ConnSource = New ADODB.Connection
                Dim intCol, col As Integer

                ' No head-office check here: the closed range is used whenever both combos have
                ' text.
                If cboFromClosed.Text <> "" And cboToClosed.Text <> "" Then
                    dtFromClose = cboFromClosed.SelectedValue
                    dtToClose = cboToClosed.SelectedValue
                    strSQL = clsR.GET_RPT_SLSPOSMONTHLYSUM_STR(m_dsBranchSelected, d1, d2, intITY, dtFromClose, dtToClose)
                Else
                    strSQL = clsR.GET_RPT_SLSPOSMONTHLYSUM_STR(m_dsBranchSelected, d1, d2, intITY, "", "")
                End If
                With ConnSource
                    .ConnectionString = strConnType
                    .ConnectionTimeout = 3600
                    .Open()
                    rs = .Execute(strSQL)
                End With

                ' The Excel export follows the same steps as daily summary 1, with the same
                ' header-only AutoFit.
                Dim xlApp As New Excel.Application
                Dim Xbk As Excel.Workbook
                Dim sht As Excel.Worksheet

                Xbk = xlApp.Workbooks.Add
                sht = xlApp.ActiveSheet
                xlApp.UserControl = True
                xlApp.Visible = True

                intCol = 1
                For col = 0 To rs.Fields.Count - 1
                    sht.Cells(1, intCol).Value = rs.Fields(col).Name
                    intCol = intCol + 1
                Next

                sht.Range(sht.Cells(1, 1), sht.Cells(1, intCol)).Font.Bold = True
                sht.Range(sht.Cells(1, 1), sht.Cells(1, intCol)).Columns.AutoFit()

                sht.Range("A2").CopyFromRecordset(rs)

                ConnSource.Close()
                ConnSource = Nothing
                sht = Nothing
                Xbk = Nothing
                xlApp = Nothing
                MsgBox("Create Report Success", MsgBoxStyle.Information)

            Else
                If cboFromClosed.Text <> "" And cboToClosed.Text <> "" Then
                    dtFromClose = cboFromClosed.SelectedValue
                    dtToClose = cboToClosed.SelectedValue
                    ds = clsR.GET_RPT_SLSPOSMONTHLYSUM(m_dsBranchSelected, d1, d2, intITY, dtFromClose, dtToClose)
                Else
                    ds = clsR.GET_RPT_SLSPOSMONTHLYSUM(m_dsBranchSelected, d1, d2, intITY, "", "")
                End If

                If ds.Tables(0).Rows.Count > 0 Then
                    Dim rptDoc As New rptSls_POSMonthlySum
                    rptDoc.SetDataSource(ds.Tables(0))
                    rptDoc.SetParameterValue("Company", strCompany)
                    ' The report receives the month-aligned dates, not the raw picker values.
                    rptDoc.SetParameterValue("Date1", d1)
                    rptDoc.SetParameterValue("Date2", d2)
                    rptDoc.SetParameterValue("UserPrint", G_strUserID)
                    Dim frmV As New frmRpt_View
                    frmV.crvReport.ReportSource = rptDoc
                    frmV.crvReport.Refresh()
                    frmV.Show()
                    rptDoc = Nothing
                Else
                    MsgBox("Data Not Found", MsgBoxStyle.Information)

                End If


            End If

            clsR = Nothing
            ds = Nothing
        Catch ex As Exception
            If ConnSource IsNot Nothing AndAlso ConnSource.State <> ADODB.ObjectStateEnum.adStateClosed Then ConnSource.Close()
            clsR = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ' Sales summary by user detail
    Private Sub Print4_SalesPOSByUserDetail()
        ' Report type plays no part here; the query is narrowed by the selected user.
        Dim clsR As New clsReport
        Dim strCompany As String = G_strCompanyName
        Dim strUserID As String = ""
        Dim ds As DataSet

        Try
            Dim d1 As Date = dtp0_Date1.Value
            Dim d2 As Date = dtp0_Date2.Value
            ' SelectedValue is the user combo's bound value, which can differ from its displayed
            ' text.
            strUserID = cbo0_User.SelectedValue
            ds = clsR.GET_RPT_SLSPOSBYUSERDET(m_dsBranchSelected, d1, d2, strUserID)
            If ds.Tables(0).Rows.Count > 0 Then

                Dim rptDoc As New rptSls_POSUserDet
                rptDoc.SetDataSource(ds.Tables(0))
                rptDoc.SetParameterValue("Company", strCompany)
                rptDoc.SetParameterValue("Date1", d1)
                rptDoc.SetParameterValue("Date2", d2)
                rptDoc.SetParameterValue("UserPrint", G_strUserID)
                Dim frmV As New frmRpt_View
                frmV.crvReport.ReportSource = rptDoc
                frmV.crvReport.Refresh()
                frmV.Show()
                rptDoc = Nothing
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)

            End If
            clsR = Nothing
            ds = Nothing
        Catch ex As Exception
            clsR = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

#End Region
#End Region

#Region "Stock On Hand"

#Region "Private Stock"

    ''' <summary>
    ''' Reports stock as at one date. The data is fetched before the output is chosen, so both the
    ''' Excel path and the Crystal path give "Data Not Found" on an empty result.
    ''' </summary>
    Private Sub Print5_StockOnHand()
        Dim clsR As New clsReport
        Dim strSQL As String = ""
        Dim strCompany As String = G_strCompanyName
        Dim intCol As Integer = 0
        Dim intRow As Integer = 0
        Dim xlPackage As OfficeOpenXml.ExcelPackage
        Dim xlSheet As OfficeOpenXml.ExcelWorksheet
        Dim xlWorkBook As OfficeOpenXml.ExcelWorkbook
        Dim ds As DataSet

        Try
            Dim dteDate As Date = dtp5_Date1.Value
            Dim idx As Integer = cbo5_RepType.SelectedIndex
            ' The category and item filter strings and the two m_bln flags are form-level state
            ' that must be set before this is called; chkNotZero is passed through as a flag.
            ds = clsR.GET_RPT_STOCKONHAND(dteDate, m_dsBranchSelected, idx, strInIdItemCats1, strInIdItemCats2, strInIdItems1, chkNotZero.Checked, m_blnAllPnl, m_blnAllLst)

            If ds.Tables(0).Rows.Count > 0 Then
                If chkXLS.Checked = True Then
                    With SFD
                        ' The file name is cleared so the dialog does not suggest the last file,
                        ' and the filter limits the choice to .xlsx files.
                        .FileName = ""
                        .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                        .Filter = "XLSX File (*.xlsx)|*.xlsx"
                    End With
                    If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        dteDate = dtp5_Date1.Value

                        'Excel Sheet
                        xlPackage = New OfficeOpenXml.ExcelPackage
                        xlWorkBook = xlPackage.Workbook
                        ' A new package starts with no worksheets, so the sheet named SOH is the
                        ' one added.
                        If xlWorkBook.Worksheets.Count > 0 Then
                            xlSheet = xlWorkBook.Worksheets(1)
                        Else
                            xlSheet = xlWorkBook.Worksheets.Add("SOH")
                        End If

                        ' QtyAfter and QtyLock are left out of the header row. The row loop below
                        ' must skip the same two columns so that each value stays under its
                        ' header.
                        For Each dtColumn As Object In ds.Tables(0).Columns
                            If dtColumn.ColumnName <> "QtyAfter" And dtColumn.ColumnName <> "QtyLock" Then
                                intCol += 1
                                xlSheet.Cells(1, intCol).Value = dtColumn.ColumnName
                            End If
                        Next

                        ' intRow counts data rows, and values go to row intRow + 1 beneath the
                        ' header; with columns A, QtyAfter and B, the first row puts A in cell
                        ' (2,1) and B in cell (2,2).
                        For Each dtRow As Object In ds.Tables(0).Rows
                            intRow += 1
                            intCol = 0
                            For Each dtColumn As Object In ds.Tables(0).Columns
                                If dtColumn.ColumnName <> "QtyAfter" And dtColumn.ColumnName <> "QtyLock" Then
                                    intCol += 1
                                    ' The cell format follows the column type: DateTime columns
                                    ' get ISO dates, Double columns get thousands separators with
                                    ' two decimals, and any other type, Decimal and integers
                                    ' included, gets the text format "@".
                                    If dtColumn.DataType.Equals(System.Type.GetType("System.DateTime")) Then
                                        xlSheet.Cells(intRow + 1, intCol).Style.Numberformat.Format = "yyyy-mm-dd"
                                    ElseIf dtColumn.DataType.Equals(System.Type.GetType("System.Double")) Then
                                        xlSheet.Cells(intRow + 1, intCol).Style.Numberformat.Format = "#,##0.00"
                                    Else
                                        xlSheet.Cells(intRow + 1, intCol).Style.Numberformat.Format = "@"
                                    End If

                                    ' DBNull cannot be written to a cell, so null values become an
                                    ' empty string.
                                    xlSheet.Cells(intRow + 1, intCol).Value = IIf(IsDBNull(dtRow(dtColumn.ColumnName)), "", dtRow(dtColumn.ColumnName))

                                End If
                            Next
                        Next
                        ' The file is saved and success is reported before Excel is opened. A
                        ' failure from Process.Start is swallowed, because the file already exists
                        ' on disk.
                        xlPackage.SaveAs(New System.IO.FileInfo(SFD.FileName))
                        MsgBox("Create Report Success", MsgBoxStyle.Information)
                        Try
                            Process.Start(SFD.FileName)
                        Catch ex As Exception

                        End Try
                    End If

                Else
                    ' The stock report takes a single Date1 parameter, which is the as-at date
                    ' passed to the query.
                    Dim rptDoc As New rptMas_StkOnHand
                    rptDoc.SetDataSource(ds.Tables(0))
                    rptDoc.SetParameterValue("Company", strCompany)
                    rptDoc.SetParameterValue("Date1", dteDate)
                    rptDoc.SetParameterValue("UserPrint", G_strUserID)
                    Dim frmV As New frmRpt_View
                    frmV.crvReport.ReportSource = rptDoc
                    frmV.crvReport.Refresh()
                    frmV.Show()
                    rptDoc = Nothing
                End If
            Else
                MsgBox("Data Not Found", MsgBoxStyle.Information)

            End If

            ' Both the success path and the catch path release clsR and the DataSet the same way,
            ' so no branch holds them after the routine ends.
            clsR = Nothing
            ds = Nothing
        Catch ex As Exception
            clsR = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

#End Region

#End Region

End Class
