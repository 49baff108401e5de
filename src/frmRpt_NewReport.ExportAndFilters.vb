' Exports report data to Excel in two ways and fills the report form's filter controls from master
' data. One export runs SQL through ADO and pastes the recordset into a visible Excel workbook.
' The other writes the first table of a DataSet to an .xlsx file chosen in the save dialog. The
' Insert helpers each fetch a DataSet through clsMaster or clsSystem. They either bind it to a
' ComboBox, with an optional leading "ALL" row whose value is an empty string, or fill a
' CheckedListBox with "text | text" lines. The filter-mode handler uses these helpers to rebind
' the secondary combo and toggle the branch controls, panels and m_blnAllPnl.
Imports ADODB
Imports Microsoft.Office.Interop
Imports OfficeOpenXml
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Threading
Imports System.Globalization

Partial Public Class frmRpt_NewReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs strSql on a new ADO connection and hands the results to a live Excel window rather than
    ''' a file. It returns True once the data is pasted and False after showing the error message.
    ''' Excel is left open for the user and is not quit here.
    ''' </summary>
    Public Function ExportUseRecordSet(ByVal strSql As String) As Boolean
        'connection
        Dim rs_Data As New Recordset
        Dim G_cnnDB As New ADODB.Connection
        ' Nothing is saved to a file here, so no earlier file name is left for the caller to open.
        SFD.FileName = ""
        Try
            ' The OLE DB provider is prefixed to the shared connection string, so
            ' modPublic.G_strConn must not carry its own Provider clause.
            Dim G_strConn1 As String = "Provider=SQLOLEDB.1;" & modPublic.G_strConn

            G_cnnDB.ConnectionString = G_strConn1
            ' ConnectionTimeout only limits how long Open waits. The Execute call below is
            ' governed by the connection's command timeout, not by this value.
            G_cnnDB.ConnectionTimeout = 15 * 60 ' 15 min.
            G_cnnDB.Open()
            'execute
            rs_Data = G_cnnDB.Execute(strSql)
            'excel
            Dim r As Integer
            ' A new Excel instance is started for every call. Because it is never quit, each
            ' export leaves its own Excel process running for the user.
            Dim xlApp As New Excel.Application
            Dim xlwb As Excel.Workbook = xlApp.Workbooks.Add
            Dim xlws As Excel.Worksheet = xlApp.ActiveSheet

            ' UserControl plus Visible hands the instance to the user, so Excel stays open after
            ' this method drops its references.
            xlApp.UserControl = True
            xlApp.Visible = True

            r = 1
            ' Field names go across row 1 in recordset order. r ends one past the last column
            ' used: with 3 fields, r finishes at 4.
            For i As Integer = 0 To rs_Data.Fields.Count - 1
                xlws.Cells(1, r) = rs_Data.Fields(i).Name
                r = r + 1
            Next i

            'header
            xlws.Range(xlws.Cells(1, 1), xlws.Cells(1, r)).Font.Bold = True
            ' The range runs from column 1 to column r. With 3 fields that is A1:D1, so formatting
            ' covers the header cells plus the next empty column.
            xlws.Range(xlws.Cells(1, 1), xlws.Cells(1, r)).Columns.AutoFit()
            'detail
            xlws.Range("A2").CopyFromRecordset(rs_Data)
            'dispose
            G_cnnDB.Close()
            ' Only the connection is closed on this path. The recordset has already been consumed
            ' by CopyFromRecordset, which pastes every row starting at A2 under the headers.
            G_cnnDB = Nothing

            xlws = Nothing
            xlwb = Nothing
            xlApp = Nothing
            'end
            Return True
        Catch ex As Exception
            ' State is a bit mask, so the open bit is tested with And. This closes only objects
            ' that actually opened before the failure, such as when Open succeeded but Execute
            ' threw.
            If rs_Data IsNot Nothing AndAlso (rs_Data.State And ObjectStateEnum.adStateOpen) <> 0 Then rs_Data.Close()
            If G_cnnDB IsNot Nothing AndAlso (G_cnnDB.State And ObjectStateEnum.adStateOpen) <> 0 Then G_cnnDB.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes the first table of pi_dsData to an .xlsx file through EPPlus, skipping any column
    ''' named FilterDate. It returns True when the file is saved and also when the user cancels the
    ''' dialog. It returns False only after an exception and its message box.
    ''' </summary>
    Public Function ExportUseDataSet(ByVal id As String, ByVal pi_dsData As DataSet) As Boolean
        Dim xlApp As New Excel.Application
        Dim pintColIdx As Integer
        Dim lngCnt As Integer = 0

        ' Holds the thread's culture before the switch so the Finally block can restore it
        ' whatever the outcome.
        Dim cultAmerica As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' en-US is forced for the whole export so values written into cells are converted under
        ' one fixed culture, independent of the user's regional settings.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

        pintColIdx = 0
        Try
            ' An interop workbook is created and its sheet renamed to id. Its only later use is
            ' the DisplayAlerts and Quit in Finally, and the saved file comes entirely from the
            ' EPPlus package.
            xlApp.SheetsInNewWorkbook = 1
            Dim wb As Excel.Workbook = xlApp.Workbooks.Add
            Dim ws As Excel.Worksheet = wb.ActiveSheet
            wb.ActiveSheet.Name = id
            ' The file name is cleared each time so the dialog never offers the previous export's
            ' name. It opens in the user's Documents folder.
            With SFD
                .FileName = ""
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .Filter = "XLSX File (*.xlsx)|*.xlsx"
            End With
            If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A fresh ExcelPackage starts with no worksheets, so the else branch normally runs
                ' and adds a sheet named id. The Using block disposes the package after SaveAs.
                Using pck As ExcelPackage = New ExcelPackage
                '-----ใส่ชื่อ sheet 
                Dim wbook As ExcelWorkbook = pck.Workbook
                Dim wsheet As ExcelWorksheet
                If (wbook.Worksheets.Count) > 0 Then
                    wsheet = wbook.Worksheets.Item(1)
                Else
                    wsheet = wbook.Worksheets.Add(id)
                End If
                pintColIdx = 0
                ' FilterDate is skipped here and in the row loop below, so header and data columns
                ' stay aligned. With columns A, FilterDate, B, the headers land in columns 1 and
                ' 2.
                For Each col In pi_dsData.Tables(0).Columns
                    If col.ColumnName <> "FilterDate" Then
                        pintColIdx += 1
                        wsheet.Cells(1, pintColIdx).Value = col.ColumnName
                    End If
                Next
                ' lngCnt counts data rows. Row 1 holds headers, so data row n is written to sheet
                ' row n + 1, and the first data row lands in row 2.
                For Each row In pi_dsData.Tables(0).Rows
                    lngCnt += 1
                    pintColIdx = 0
                    For Each col In pi_dsData.Tables(0).Columns
                        If col.ColumnName <> "FilterDate" Then
                            pintColIdx += 1

                            ' The number format depends only on the column's declared type.
                            ' DateTime shows as yyyy-mm-dd and Double as #,##0.00. Every other
                            ' type, including integers and decimals, is marked as text with "@".
                            If col.DataType.Equals(Type.GetType("System.DateTime")) Then
                                wsheet.Cells(lngCnt + 1, pintColIdx).Style.Numberformat.Format = "yyyy-mm-dd"
                            ElseIf col.DataType.Equals(Type.GetType("System.Double")) Then
                                wsheet.Cells(lngCnt + 1, pintColIdx).Style.Numberformat.Format = "#,##0.00"
                            Else
                                wsheet.Cells(lngCnt + 1, pintColIdx).Style.Numberformat.Format = "@"
                            End If

                            ' DBNull becomes an empty string so the cell is blank. Other values
                            ' are written as their .NET objects, and the cell format set above
                            ' controls their display.
                            wsheet.Cells(lngCnt + 1, pintColIdx).Value = IIf(IsDBNull(row(col.ColumnName)), "", row(col.ColumnName))
                        End If
                    Next

                Next
                ' Overwrites any existing file at the chosen path. An I/O failure here is reported
                ' by the Catch block and the method returns False.
                pck.SaveAs(New FileInfo(SFD.FileName))
                End Using
            End If
            'end
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        Finally
            ' Runs after success, cancel or error alike. It puts back the caller's culture and
            ' shuts the interop Excel instance without save prompts.
            Thread.CurrentThread.CurrentCulture = cultAmerica
            xlApp.DisplayAlerts = False
            xlApp.Quit()
        End Try
    End Function

    ''' <summary>
    ''' Binds po_cbo to all branch groups. With pi_blnALL, an "ALL" row whose BranchGroupID is "" is
    ''' inserted first, so SelectedValue is "" when ALL is chosen.
    ''' </summary>
    Private Sub InsertCboBranchGroup(ByVal po_cbo As ComboBox, Optional ByVal pi_blnALL As Boolean = False)
        Dim ods_Data As DataSet
        Dim objCls As New clsMaster
        Dim ldrNewData As DataRow

        Try
            ods_Data = objCls.GET_BRANCHGROUP("", "", "", "")

            If pi_blnALL Then
                ldrNewData = ods_Data.Tables(0).NewRow
                ldrNewData("BranchGroupID") = ""
                ldrNewData("BranchGroupName") = "ALL"
                ods_Data.Tables(0).Rows.InsertAt(ldrNewData, 0)
            End If
            ' DataSource is assigned before DisplayMember and ValueMember. The combo briefly binds
            ' with default members before the named columns take effect.
            With po_cbo
                .DataSource = ods_Data.Tables(0)
                .DisplayMember = "BranchGroupName"
                .ValueMember = "BranchGroupID"
            End With
            objCls = Nothing
            ods_Data = Nothing
        Catch ex As Exception
            objCls = Nothing
            ods_Data = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Refills clstBranch with branches matching the search text in txtBranch and the optional
    ''' group, region and sub-region filters. Empty filter arguments are passed through unchanged.
    ''' </summary>
    Private Sub InsertClstBranch(Optional ByVal pi_strBranchGroup As String = "", Optional ByVal pi_strRegion As String = "", Optional ByVal pi_strSubRegion As String = "")
        Dim pdt_Data As DataSet
        Dim objCls As New clsMaster
        Dim pstrTxt As String
        Dim pintFlg As Integer = 0
        ' The active-only checkbox reaches GET_BRANCH3 as the string "1" or "0".
        If chkActiveOnly.Checked Then
            pintFlg = 1
        End If
        Try
            pdt_Data = objCls.GET_BRANCH3("", CStr(pintFlg), "", "", "", txtBranch.Text, pi_strBranchGroup, pi_strRegion, pi_strSubRegion, True)
            ' The list is cleared before the query result is checked. An empty result therefore
            ' leaves clstBranch empty rather than showing stale branches.
            clstBranch.Items.Clear()

            If pdt_Data.Tables(0).Rows.Count > 0 Then
                For intRow = 0 To pdt_Data.Tables(0).Rows.Count - 1
                    pstrTxt = ""
                    ' Branch items put the ID first, with width 20, then the name, with width 50.
                    ' This is the reverse of the category and member lists, which put the name
                    ' first.
                    pstrTxt = pstrTxt & pc_SetTEXT(Trim(pdt_Data.Tables(0).Rows(intRow)("BranchId") & ""), 20, False) & " | "
                    pstrTxt = pstrTxt & pc_SetTEXT(Trim(pdt_Data.Tables(0).Rows(intRow)("BranchName") & ""), 50, False)

                    clstBranch.Items.Add(pstrTxt)
                Next
            End If

            objCls = Nothing
            pdt_Data = Nothing
        Catch ex As Exception
            objCls = Nothing
            pdt_Data = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same binding pattern as the branch group combo, but over regions keyed by RegionID. The
    ''' optional "ALL" row carries an empty RegionID.
    ''' </summary>
    Private Sub InsertCboRegion(ByVal po_cbo As ComboBox, Optional ByVal pi_blnALL As Boolean = False)
        Dim ods_Data As DataSet
        Dim objCls As New clsMaster
        Dim ldrNewData As DataRow

        Try
            ods_Data = objCls.GET_REGION("", "", "", "")

            If pi_blnALL Then
                ldrNewData = ods_Data.Tables(0).NewRow
                ldrNewData("RegionID") = ""
                ldrNewData("RegionName") = "ALL"
                ods_Data.Tables(0).Rows.InsertAt(ldrNewData, 0)
            End If
            With po_cbo
                .DataSource = ods_Data.Tables(0)
                .DisplayMember = "RegionName"
                .ValueMember = "RegionID"
            End With
            objCls = Nothing
            ods_Data = Nothing
        Catch ex As Exception
            objCls = Nothing
            ods_Data = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Binds sub-regions limited to pi_strRegion. An empty region is passed through to
    ''' GET_SUBREGION unchanged.
    ''' </summary>
    Private Sub InsertCboSubRegion(ByVal po_cbo As ComboBox, Optional ByVal pi_strRegion As String = "", Optional ByVal pi_blnALL As Boolean = False)
        Dim ods_Data As DataSet
        Dim objCls As New clsMaster
        Dim ldrNewData As DataRow

        Try
            ods_Data = objCls.GET_SUBREGION("", "", "", "", pi_strRegion)

            If pi_blnALL Then
                ldrNewData = ods_Data.Tables(0).NewRow
                ldrNewData("SubRegionID") = ""
                ldrNewData("SubRegionName") = "ALL"
                ods_Data.Tables(0).Rows.InsertAt(ldrNewData, 0)
            End If
            With po_cbo
                .DataSource = ods_Data.Tables(0)
                .DisplayMember = "SubRegionName"
                .ValueMember = "SubRegionID"
            End With
            objCls = Nothing
            ods_Data = Nothing
        Catch ex As Exception
            objCls = Nothing
            ods_Data = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Binds item category types keyed by CategoryType, with the same optional leading "ALL" row
    ''' whose value is "".
    ''' </summary>
    Private Sub InsertCboItemCat(ByVal po_cbo As ComboBox, Optional ByVal pi_blnALL As Boolean = False)
        Dim ods_Data As DataSet
        Dim objCls As New clsMaster
        Dim ldrNewData As DataRow

        Try
            ods_Data = objCls.GET_ITEMCATEGORYTYPE()

            If pi_blnALL Then
                ldrNewData = ods_Data.Tables(0).NewRow
                ldrNewData("CategoryType") = ""
                ldrNewData("CategoryTypeName") = "ALL"
                ods_Data.Tables(0).Rows.InsertAt(ldrNewData, 0)
            End If

            With po_cbo
                .DataSource = ods_Data.Tables(0)
                .DisplayMember = "CategoryTypeName"
                .ValueMember = "CategoryType"
            End With
            objCls = Nothing
            ods_Data = Nothing
        Catch ex As Exception
            objCls = Nothing
            ods_Data = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads category types into clstItemCat1 and categories into clstItemCat2, checking every
    ''' item. It then locks both lists and marks the all-categories state in m_blnAllLst.
    ''' </summary>
    Private Sub InsertClstItemCat()
        Dim pdt_Data As DataSet
        Dim objCls As New clsMaster
        Dim p_strTxt As String
        Try
            pdt_Data = objCls.GET_ITEMCATEGORYTYPE
            clstItemCat1.Items.Clear()
            ' Items read "name | code". Name and type code each get width 50, while category IDs
            ' below get width 20.
            If pdt_Data.Tables(0).Rows.Count > 0 Then
                For intRow = 0 To pdt_Data.Tables(0).Rows.Count - 1
                    p_strTxt = ""
                    p_strTxt = p_strTxt & pc_SetTEXT(Trim(pdt_Data.Tables(0).Rows(intRow)("CategoryTypeName") & ""), 50, False) & " | "
                    p_strTxt = p_strTxt & pc_SetTEXT(Trim(pdt_Data.Tables(0).Rows(intRow)("CategoryType") & ""), 50, False)

                    clstItemCat1.Items.Add(p_strTxt)
                    ' Items.Count - 1 is the index of the item just added, so each entry is
                    ' checked as it is inserted.
                    clstItemCat1.SetItemCheckState(clstItemCat1.Items.Count - 1, CheckState.Checked)
                Next
            End If

            pdt_Data = objCls.GET_ITEMCATEGORY("", "", "", "", "")
            clstItemCat2.Items.Clear()
            If pdt_Data.Tables(0).Rows.Count > 0 Then
                For intRow = 0 To pdt_Data.Tables(0).Rows.Count - 1
                    p_strTxt = ""
                    p_strTxt = p_strTxt & pc_SetTEXT(Trim(pdt_Data.Tables(0).Rows(intRow)("CategoryName") & ""), 50, False) & " | "
                    p_strTxt = p_strTxt & pc_SetTEXT(Trim(pdt_Data.Tables(0).Rows(intRow)("CategoryID") & ""), 20, False)

                    clstItemCat2.Items.Add(p_strTxt)
                    clstItemCat2.SetItemCheckState(clstItemCat2.Items.Count - 1, CheckState.Checked)
                Next
            End If
            ' The form opens in select-all mode. The lists are disabled so individual checks
            ' cannot be changed until that mode is turned off.
            chkSelectAllCat.Checked = True
            clstItemCat1.Enabled = False
            clstItemCat2.Enabled = False
            m_blnAllLst = True

            objCls = Nothing
            pdt_Data = Nothing
        Catch ex As Exception
            objCls = Nothing
            pdt_Data = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the member and member group checklists with every row, each item checked, in "name |
    ''' id" form with widths 50 and 20. It then ticks the select-all checkbox.
    ''' </summary>
    Private Sub insertClsMember()
        Dim pdt_Data As DataSet
        Dim objCls As New clsMaster
        Dim pstrTxt As String
        Try
            pdt_Data = objCls.GET_MEMBER("", "", "", "", "", "", "", "")
            clstMember.Items.Clear()
            If pdt_Data.Tables(0).Rows.Count > 0 Then
                For intRow = 0 To pdt_Data.Tables(0).Rows.Count - 1
                    pstrTxt = ""
                    pstrTxt = pstrTxt & pc_SetTEXT(Trim(pdt_Data.Tables(0).Rows(intRow)("MemberName") & ""), 50, False) & " | "
                    pstrTxt = pstrTxt & pc_SetTEXT(Trim(pdt_Data.Tables(0).Rows(intRow)("MemberID") & ""), 20, False)

                    clstMember.Items.Add(pstrTxt)
                    clstMember.SetItemCheckState(clstMember.Items.Count - 1, CheckState.Checked)
                Next
            End If

            pdt_Data = objCls.GET_MEMBERGROUP("", "", "", "", "", "")
            clstMemberGroup.Items.Clear()
            If pdt_Data.Tables(0).Rows.Count > 0 Then
                For intRow = 0 To pdt_Data.Tables(0).Rows.Count - 1
                    pstrTxt = ""
                    pstrTxt = pstrTxt & pc_SetTEXT(Trim(pdt_Data.Tables(0).Rows(intRow)("GroupMemberName") & ""), 50, False) & " | "
                    pstrTxt = pstrTxt & pc_SetTEXT(Trim(pdt_Data.Tables(0).Rows(intRow)("GroupMemberID") & ""), 20, False)

                    clstMemberGroup.Items.Add(pstrTxt)
                    clstMemberGroup.SetItemCheckState(clstMemberGroup.Items.Count - 1, CheckState.Checked)
                Next
            End If

            ' Unlike the category loader, this leaves both member lists enabled.
            chkSelectAllMember.Checked = True

            objCls = Nothing
            pdt_Data = Nothing
        Catch ex As Exception
            objCls = Nothing
            pdt_Data = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Binds logins for the branch pi_strIdBranch, through clsSystem rather than clsMaster. The
    ''' optional "ALL" row has an empty UserId.
    ''' </summary>
    Private Sub InsertCboUser(ByVal po_cbo As ComboBox, ByVal pi_strIdBranch As String, Optional ByVal pi_blnALL As Boolean = False)
        Dim ods_Data As DataSet
        Dim objCls As New clsSystem
        Dim ldrNewData As DataRow

        Try
            ods_Data = objCls.GET_USERLOGIN(pi_strIdBranch, "", "")

            If pi_blnALL Then
                ldrNewData = ods_Data.Tables(0).NewRow
                ldrNewData("UserId") = ""
                ldrNewData("Username") = "ALL"
                ods_Data.Tables(0).Rows.InsertAt(ldrNewData, 0)
            End If
            With po_cbo
                .DataSource = ods_Data.Tables(0)
                .DisplayMember = "Username"
                .ValueMember = "UserId"
            End With
            objCls = Nothing
            ods_Data = Nothing
        Catch ex As Exception
            objCls = Nothing
            ods_Data = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Switches the branch filter mode. Any change first hides the secondary caption and combo, and
    ''' each case shows what it needs again.
    ''' </summary>
    Private Sub cboFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFilter.SelectedIndexChanged
        Try
            lblCap_Filter.Visible = False
            cboFilter2.Visible = False

            ' An index outside 0 to 4, such as -1 when the selection is cleared, leaves both
            ' hidden and all enable states unchanged.
            Select Case cboFilter.SelectedIndex
                ' Case 0 enables the item, supplier and member panels and clears m_blnAllPnl.
                Case 0
                    lblCap_Filter.Visible = True
                    cboFilter2.Visible = True
                    txtBranch.Enabled = True
                    btnBranch.Enabled = True
                    clstBranch.Enabled = True
                    lstBranch.Enabled = True
                    btnAddBranch.Enabled = True
                    btnDellBranch.Enabled = True
                    btnDellAllBranch.Enabled = True
                    chkSelectAllBranch.Enabled = True
                    chkActiveOnly.Enabled = True
                    pnlItem.Enabled = True
                    pnlSupplier.Enabled = True
                    pnlMember.Enabled = True
                    m_blnAllPnl = False
                    InsertClstBranch()
                ' Cases 1 to 3 differ only in what cboFilter2 is bound to and the caption text.
                ' Unlike case 0, they do not reload clstBranch.
                Case 1
                    lblCap_Filter.Visible = True
                    cboFilter2.Visible = True
                    txtBranch.Enabled = True
                    btnBranch.Enabled = True
                    clstBranch.Enabled = True
                    lstBranch.Enabled = True
                    btnAddBranch.Enabled = True
                    btnDellBranch.Enabled = True
                    btnDellAllBranch.Enabled = True
                    chkSelectAllBranch.Enabled = True
                    chkActiveOnly.Enabled = True
                    pnlItem.Enabled = True
                    pnlSupplier.Enabled = True
                    pnlMember.Enabled = True
                    ' cboFilter2 is bound without an "ALL" row, so a real group is always selected
                    ' after binding unless the table is empty.
                    InsertCboBranchGroup(cboFilter2)
                    lblCap_Filter.Text = "Branch Group"
                Case 2
                    lblCap_Filter.Visible = True
                    cboFilter2.Visible = True
                    txtBranch.Enabled = True
                    btnBranch.Enabled = True
                    clstBranch.Enabled = True
                    lstBranch.Enabled = True
                    btnAddBranch.Enabled = True
                    btnDellBranch.Enabled = True
                    btnDellAllBranch.Enabled = True
                    chkSelectAllBranch.Enabled = True
                    chkActiveOnly.Enabled = True
                    pnlItem.Enabled = True
                    pnlSupplier.Enabled = True
                    pnlMember.Enabled = True
                    InsertCboRegion(cboFilter2)
                    lblCap_Filter.Text = "Region"
                Case 3
                    lblCap_Filter.Visible = True
                    cboFilter2.Visible = True
                    txtBranch.Enabled = True
                    btnBranch.Enabled = True
                    clstBranch.Enabled = True
                    lstBranch.Enabled = True
                    btnAddBranch.Enabled = True
                    btnDellBranch.Enabled = True
                    btnDellAllBranch.Enabled = True
                    chkSelectAllBranch.Enabled = True
                    chkActiveOnly.Enabled = True
                    pnlItem.Enabled = True
                    pnlSupplier.Enabled = True
                    pnlMember.Enabled = True
                    InsertCboSubRegion(cboFilter2)
                    lblCap_Filter.Text = "Sub Region"
                ' Case 4 turns off every branch control and panel and sets m_blnAllPnl. Only case 0
                ' sets it back to False.
                Case 4
                    lblCap_Filter.Visible = True
                    ' The caption stays visible with the text "Select All", but the secondary
                    ' combo is hidden because no sub-filter applies.
                    cboFilter2.Visible = False
                    txtBranch.Enabled = False
                    btnBranch.Enabled = False
                    clstBranch.Enabled = False
                    lstBranch.Enabled = False
                    btnAddBranch.Enabled = False
                    btnDellBranch.Enabled = False
                    btnDellAllBranch.Enabled = False
                    chkSelectAllBranch.Enabled = False
                    chkActiveOnly.Enabled = False
                    pnlItem.Enabled = False
                    pnlSupplier.Enabled = False
                    pnlMember.Enabled = False
                    m_blnAllPnl = True
                    lblCap_Filter.Text = "Select All"
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

End Class
