' Imports stock-count quantities from the text file named in txtFileTxt into the reconcile form's
' item data. impQty reads "code;qty" lines, finds each item through a barcode search, and adds the
' quantity to the row the item already has in dsItemGrid; it then rebuilds the grid and the
' totals. impPDT replaces the whole item list with "code,qty" lines. For each code it looks up the
' item, its supplier price list and its last stock movement, then adds a row to both dg1 and
' dsItemGrid at the same index, or folds a repeated code into its existing row. If anything
' throws, impPDT restores a copy of the previous table. btnPdt_Click launches an external
' data-reading program, or restarts it if a process of that name is already running.
Imports System.Data.SqlClient
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.Application

Partial Public Class frmTrn_ReconcileDetail
    Inherits System.Windows.Forms.Form

#Region "Import Excel"
    'Fungsi Import Texts
    Sub impQty()
        Dim dsB As New DataSet
        Dim dtB As DataTable
        Dim o As clsMaster
        Dim dsLastUpdate As DataSet

        Dim clsGn As New clsSystem
        Dim sr As StreamReader = Nothing
        Dim vTitle As String = "Import Qty From Txt File"
        Dim vFound As Boolean
        Dim vQty As Double
        Dim vCodeItem, vLine, vLineA As String
        Dim i As Integer
        ' Index of the matched row in dsItemGrid; it is meaningful only when the search loop has
        ' just set vFound to True.
        Dim vDataChk As Integer

        Try
            ' Both checks return before any file is opened, so these paths have nothing to close.
            If Trim(txtFileTxt.Text) = "" Then
                MsgBox("File Location not Found", vbInformation, vTitle)
                btnBrowseImp.Focus()
                Exit Sub
            End If

            If File.Exists(Trim(txtFileTxt.Text)) = False Then
                MsgBox("The File is not Exist" & vbCr & _
                        "Please configure again", MsgBoxStyle.Information, vTitle)
                btnBrowseImp.Focus()
                Exit Sub
            End If
            ' sr is declared outside the Try so the Catch can close it if reading fails partway
            ' through the file.
            sr = File.OpenText(Trim(txtFileTxt.Text))

            o = New clsMaster
            ' Peek returns -1 at end of stream, and each pass handles one line. vFound starts
            ' True, and any failed check clears it so the later blocks skip that line.
            While sr.Peek <> -1
                vCodeItem = ""
                vLine = ""
                vQty = 0
                vFound = True

                vLineA = Trim(sr.ReadLine())

                ' Lines without a semicolon are skipped silently. Only the first two fields are
                ' used, so "ABC ; 5 ; x" gives code "ABC" and quantity text "5".
                If InStr(vLineA, ";") > 0 Then
                    vCodeItem = Trim(Split(vLineA, ";")(0))
                    vLine = Trim(Split(vLineA, ";")(1))
                Else
                    vFound = False
                End If

                If vFound Then
                    'Find item by barcode
                    dsB = o.GET_ITEM_SEARCH(vCodeItem, 1, 0, "", "", "", "STOCK", "", "", "", "", "", vCodeItem, False, "", "", False, "")
                    ' When the search returns no rows, vFound stays True. The row-count guard
                    ' further down is what then skips the line.
                    If dsB.Tables(0).Rows.Count > 0 Then
                        vCodeItem = dsB.Tables(0).Rows(0).Item("ItemId")
                        vFound = False
                        ' This is a linear match on the trimmed ItemID. A code whose item is not
                        ' already in dsItemGrid is dropped, so this import only updates existing
                        ' rows and never adds new ones.
                        For i = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                            If vCodeItem = Trim(dsItemGrid.Tables(0).Rows(i).Item("ItemID")) Then
                                vFound = True
                                vDataChk = i
                                Exit For
                            End If
                        Next i
                    End If
                End If

                If vFound Then
                    ' The quantity must be numeric and greater than zero. Lines such as "abc" or
                    ' "-2" are ignored.
                    If IsNumeric(vLine) = False Then
                        vFound = False
                    Else
                        vQty = CDbl(vLine)
                        If vQty <= 0 Then
                            vFound = False
                        End If
                    End If
                End If

                If vFound Then
                    dtB = dsB.Tables(0)
                    ' This guard stops lines whose barcode search found nothing, because they
                    ' still reach this point with vFound True and with vDataChk left over from an
                    ' earlier line.
                    If dtB.Rows.Count > 0 Then
                        ' Qty and COGS are reset to zero first, so an item with no stock movement
                        ' on record shows zero on-hand and zero cost.
                        dsItemGrid.Tables(0).Rows(vDataChk).Item("Qty") = 0
                        dsItemGrid.Tables(0).Rows(vDataChk).Item("COGS") = 0

                        dsLastUpdate = clsGn.GET_LASTSTOCKMOVEMENT(G_strBranchID, vCodeItem, False)
                        If dsLastUpdate.Tables(0).Rows.Count > 0 Then
                            dsItemGrid.Tables(0).Rows(vDataChk).Item("Qty") = dsLastUpdate.Tables(0).Rows(0).Item("QtyAvailable")
                            dsItemGrid.Tables(0).Rows(vDataChk).Item("COGS") = dsLastUpdate.Tables(0).Rows(0).Item("COGSAfter")
                        End If

                        ' The imported quantity is added to the existing QtyAft, so the same code
                        ' on several lines accumulates: QtyAft 3 plus lines of 2 and 4 gives 9.
                        ' QtyDiff is then counted minus on-hand (9 against Qty 10 gives -1), and
                        ' SubTotal is QtyAft times COGS (9 × 1,500 = 13,500).
                        dsItemGrid.Tables(0).Rows(vDataChk).Item("QtyAft") = CDbl(dsItemGrid.Tables(0).Rows(vDataChk).Item("QtyAft")) + vQty
                        dsItemGrid.Tables(0).Rows(vDataChk).Item("COGSAft") = dsItemGrid.Tables(0).Rows(vDataChk).Item("COGS")
                        dsItemGrid.Tables(0).Rows(vDataChk).Item("QtyDiff") = CDbl(dsItemGrid.Tables(0).Rows(vDataChk).Item("QtyAft")) - CDbl(dsItemGrid.Tables(0).Rows(vDataChk).Item("Qty"))
                        dsItemGrid.Tables(0).Rows(vDataChk).Item("SubTotal") = CDbl(dsItemGrid.Tables(0).Rows(vDataChk).Item("QtyAft")) * CDbl(dsItemGrid.Tables(0).Rows(vDataChk).Item("COGS"))
                        'Expire Date
                        dsItemGrid.Tables(0).Rows(vDataChk).Item("ExpireDate") = pc_GetServerDateTime()
                        ' The expiry date defaults to server time and is replaced by the first row
                        ' from GET_ITEMEXPIRED when one exists.
                        Dim ExpDate As DataSet = o.GET_ITEMEXPIRED(dsItemGrid.Tables(0).Rows(vDataChk).Item("ItemID"), "")
                        If ExpDate.Tables(0).Rows.Count > 0 Then
                            dsItemGrid.Tables(0).Rows(vDataChk).Item("ExpireDate") = ExpDate.Tables(0).Rows(0).Item("ExpireDate")
                        End If

                        'Category
                        dsItemGrid.Tables(0).Rows(vDataChk).Item("Category") = ""
                        ' dsB is reused for the category lookup. The next line's barcode search
                        ' reassigns it anyway.
                        dsB = o.GET_ITEMDETAIL(vCodeItem, "", "", "", "", False)
                        If dsB.Tables(0).Rows.Count > 0 Then
                            dsItemGrid.Tables(0).Rows(vDataChk).Item("Category") = Trim(dsB.Tables(0).Rows(0).Item("CategoryName"))
                        End If
                    End If

                    dtB = Nothing
                End If
            End While
            o = Nothing
            dsB = Nothing

            ' After the loop, the grid is rebuilt from dsItemGrid with an empty filter, and the
            ' search box is cleared to match.
            sr.Close()
            txtSearchItem.Text = ""
            InsertItemGrid(dsItemGrid, "")
            InsertTotal()
            SetEditMode(False)

            pnlImport.Visible = False

        Catch ex As Exception
            ' No copy of the table is kept here, so rows already updated before the error keep
            ' their new values.
            o = Nothing
            clsGn = Nothing
            dsB = Nothing
            dsLastUpdate = Nothing
            If IsNothing(sr) = False Then sr.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    Sub impPDT()
        Dim o As clsMaster
        Dim clsGn As New clsSystem
        Dim dsChk As DataSet
        Dim dsD As New DataSet
        Dim dsLastUpdate As New DataSet
        Dim dsExp As New DataSet
        Dim dsCat As New DataSet

        Dim vTitle As String = "Import Text File"
        Dim vLine As String = ""
        Dim vLines As String()
        Dim i, j As Integer
        Dim vins As Boolean
        Dim vCodeItem As String
        Dim vQty, vDiff, vSubTotal, vSubDiff As Double
        Dim vTotSub, vTotDif As Double, vQtyAft As Double
        Dim vLastRow As Long
        Dim vLastCol As Long
        Dim sr As StreamReader = Nothing
        Dim dtItemOld As DataTable = Nothing
        Try
            If Trim(txtFileTxt.Text) = "" Then
                MsgBox("File Location not Found", vbInformation, vTitle)
                btnBrowseImp.Focus()
                Exit Sub
            End If
            If File.Exists(Trim(txtFileTxt.Text)) = False Then
                MsgBox("The File is not Exist" & vbCr & _
                        "Please configure again", MsgBoxStyle.Information, vTitle)
                btnBrowseImp.Focus()
                Exit Sub
            End If
            ' vins first records whether the user agreed to replace the grid. Inside the loop it
            ' is reused per line to mean "add a new row".
            vins = True
            If dg1.RowCount > 0 Then
                If MsgBox("Item Grid will be delete all and replace with the new one" & vbCr & _
                          "Are you sure to Import Item From PDT?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, vTitle) = MsgBoxResult.No Then
                    vins = False
                End If
            End If
            If vins Then

                sr = New StreamReader(Trim(txtFileTxt.Text))
                ' The first line is read before the loop. Each pass reads the next line right
                ' after splitting the current one, so the loop ends when ReadLine returns Nothing.
                vLine = sr.ReadLine()
                o = New clsMaster
                vLastRow = 1
                vLastCol = 1
                ' The copy is taken before both dg1 and dsItemGrid are cleared. The Catch merges
                ' it back if a line fails. Clearing both together keeps their row indexes aligned
                ' for cur_row below.
                dtItemOld = dsItemGrid.Tables(0).Copy()
                dg1.Rows.Clear()
                dsItemGrid.Tables(0).Rows.Clear()
                While vLine Is Nothing = False
                    vSubDiff = 0
                    vSubTotal = 0
                    vQtyAft = 0
                    vCodeItem = ""
                    vQty = 0
                    vins = True

                    ' Fields are comma-separated, code first and quantity second. A line without a
                    ' comma makes vLines(1) throw, which ends the import through the Catch and
                    ' restores the old table.
                    vLines = vLine.Split(","c) '.Value Row 1
                    vCodeItem = vLines(0)
                    vQty = vLines(1) '.Value Row 2
                    vLine = sr.ReadLine

                    ' The code is passed as both the first and the second search argument. Only
                    ' the first returned row's ItemId is used.
                    dsChk = o.GET_ITEM_SALES(Trim(vCodeItem), Trim(vCodeItem), "", "", "")
                    If dsChk.Tables(0).Rows.Count > 0 Then
                        dsD = o.GET_SUPPLIER_PRICELIST2("", dsChk.Tables(0).Rows(0).Item("ItemId"), "", "", "")
                        dsLastUpdate = clsGn.GET_LASTSTOCKMOVEMENT(G_strBranchID, dsChk.Tables(0).Rows(0).Item("ItemId"), False)
                        vDiff = 0
                        vSubDiff = 0

                        ' vDiff is counted minus available stock: a count of 12 against
                        ' QtyAvailable 10 gives 2. vSubDiff is COGSAfter minus COGS.
                        If dsLastUpdate.Tables(0).Rows.Count > 0 Then
                            vDiff = vQty - dsLastUpdate.Tables(0).Rows(0).Item("QtyAvailable")
                            vSubDiff = dsLastUpdate.Tables(0).Rows(0).Item("COGSAfter") - dsLastUpdate.Tables(0).Rows(0).Item("COGS")
                        End If
                    End If
                    'Variabel check exist item
                    If dsChk.Tables(0).Rows.Count <= 0 OrElse dsD.Tables(0).Rows.Count <= 0 OrElse dsLastUpdate.Tables(0).Rows.Count <= 0 Then
                        If MsgBox("Item not found" & vbCr & _
                             "Do you want to continue next row?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, vTitle) = MsgBoxResult.No Then
                            Exit While
                        End If
                        vins = False
                    Else
                        Dim vDataChk As Boolean = False
                        ' A code repeated in the file matches an existing dg1 row by column 1. The
                        ' quantity already in column 6 is added to the new one, so 5 then 3 gives
                        ' 8. Diff and value are recomputed from a fresh stock movement and written
                        ' to dg1 and the matching dsItemGrid row, and vins is cleared so no
                        ' duplicate row is added.
                        For i = 0 To dg1.RowCount - 1
                            If dsChk.Tables(0).Rows(0).Item("ItemId") = Trim(dg1(1, i).Value) Then
                                vDataChk = True
                                If dsChk.Tables(0).Rows.Count > 0 Then
                                    dsD = o.GET_SUPPLIER_PRICELIST2("", Trim(dg1(1, i).Value), "", "", "")
                                    dsLastUpdate = clsGn.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(dg1(1, i).Value), False)
                                End If

                                vQty += CDbl(dg1(6, i).Value)

                                vDiff = 0
                                vSubDiff = 0
                                If dsLastUpdate.Tables(0).Rows.Count > 0 Then
                                    vDiff = vQty - dsLastUpdate.Tables(0).Rows(0).Item("QtyAvailable")
                                    vSubDiff = dsLastUpdate.Tables(0).Rows(0).Item("COGSAfter") - dsLastUpdate.Tables(0).Rows(0).Item("COGS")
                                End If

                                ' Grid cells hold formatted text, and dsItemGrid values are read
                                ' back from them with CDbl. The "#,##0" format therefore rounds
                                ' the stored quantity to a whole number.
                                dg1(6, i).Value = Format(vQty, "#,##0")
                                dg1(8, i).Value = Format(vDiff, "0.##")
                                ' The value of the difference is diff times COGS: -2 × 1,500 gives
                                ' -3,000.
                                dg1(9, i).Value = Format(vDiff * dsLastUpdate.Tables(0).Rows(0).Item("COGS"), "#,##0")

                                For j = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                                    If dsItemGrid.Tables(0).Rows(j).Item("ItemID") = Trim(dg1(1, i).Value) Then
                                        dsItemGrid.Tables(0).Rows(j).Item("QtyAft") = CDbl(dg1(6, i).Value)
                                        dsItemGrid.Tables(0).Rows(j).Item("QtyDiff") = CDbl(dg1(8, i).Value)
                                        dsItemGrid.Tables(0).Rows(j).Item("SubTotal") = CDbl(dg1(9, i).Value)
                                        Exit For
                                    End If
                                Next j

                                Exit For
                            End If
                        Next i
                        If vDataChk Then vins = False
                    End If
                    'End Check Exist item

                    If vins Then
                        ' dsD supplies ItemId, ItemName and BaseUOM. The stock columns come from
                        ' dsLastUpdate.
                        Dim dtA As DataTable = dsD.Tables(0)

                        If dtA.Rows.Count > 0 Then
                            ' cur_row is taken before Rows.Add, so it is the new row's index in
                            ' dg1. dsItemGrid gains exactly one row per added grid row, so the
                            ' same index reaches the new row there.
                            Dim cur_row As Integer = dg1.RowCount
                            vSubTotal = 0
                            dg1.Rows.Add()
                            dg1(1, cur_row).Value = Trim(dtA.Rows(0).Item("ItemId"))
                            dg1(2, cur_row).Value = Trim(dtA.Rows(0).Item("ItemName"))
                            dg1(3, cur_row).Value = Trim(dtA.Rows(0).Item("BaseUOM"))

                            ' Column layout: 4 on-hand, 5 COGSAfter, 6 counted, 7 COGS, 8
                            ' difference, 9 difference value, 10 category.
                            dg1(4, cur_row).Value = Format(pc_FixNull(dsLastUpdate.Tables(0).Rows(0).Item("QtyAvailable"), 0), "#,##0")
                            dg1(5, cur_row).Value = Format(dsLastUpdate.Tables(0).Rows(0).Item("COGSAfter"), "#,##0")

                            dg1(6, cur_row).Value = Format(vQty, "0.##")
                            dg1(7, cur_row).Value = Format(dsLastUpdate.Tables(0).Rows(0).Item("COGS"), "#,##0")

                            dg1(8, cur_row).Value = Format(vDiff, "0.##")
                            dg1(9, cur_row).Value = Format(vDiff * dsLastUpdate.Tables(0).Rows(0).Item("COGS"), "#,##0")
                            dsCat = o.GET_ITEMDETAIL(Trim(dtA.Rows(0).Item("ItemId")), "", "", "", "", False)
                            If dsCat.Tables(0).Rows.Count > 0 Then
                                dg1(10, cur_row).Value = Trim(dsCat.Tables(0).Rows(0).Item("CategoryName"))
                            End If

                            'DATAGRID
                            dsItemGrid.Tables(0).Rows.Add()
                            'ItemID 
                            dsItemGrid.Tables(0).Rows(cur_row).Item("ItemID") = Trim(dg1(1, cur_row).Value)
                            dsItemGrid.Tables(0).Rows(cur_row).Item("ItemName") = Trim(dg1(2, cur_row).Value)
                            dsItemGrid.Tables(0).Rows(cur_row).Item("UOM") = Trim(dg1(3, cur_row).Value)
                            ' Each value is parsed back from the grid text just written, so it
                            ' carries whatever rounding the display format applied.
                            dsItemGrid.Tables(0).Rows(cur_row).Item("Qty") = CDbl(dg1(4, cur_row).Value)
                            dsItemGrid.Tables(0).Rows(cur_row).Item("COGS") = CDbl(dg1(5, cur_row).Value)
                            dsItemGrid.Tables(0).Rows(cur_row).Item("QtyAft") = CDbl(dg1(6, cur_row).Value)
                            dsItemGrid.Tables(0).Rows(cur_row).Item("COGSAft") = CDbl(dg1(7, cur_row).Value)
                            dsItemGrid.Tables(0).Rows(cur_row).Item("QtyDiff") = CDbl(dg1(8, cur_row).Value)
                            dsItemGrid.Tables(0).Rows(cur_row).Item("SubTotal") = CDbl(dg1(9, cur_row).Value)
                            'Expire Date
                            dsItemGrid.Tables(0).Rows(cur_row).Item("ExpireDate") = pc_GetServerDateTime()
                            dsExp = o.GET_ITEMEXPIRED(Trim(dtA.Rows(0).Item("ItemId")), "")
                            If dsExp.Tables(0).Rows.Count > 0 Then
                                dsItemGrid.Tables(0).Rows(cur_row).Item("ExpireDate") = dsExp.Tables(0).Rows(0).Item("ExpireDate")
                            End If
                            'Category
                            dsItemGrid.Tables(0).Rows(cur_row).Item("Category") = ""
                            If dsCat.Tables(0).Rows.Count > 0 Then
                                dsItemGrid.Tables(0).Rows(cur_row).Item("Category") = Trim(dsCat.Tables(0).Rows(0).Item("CategoryName"))
                            End If
                            ' The grid's current-cell handler is called directly, with Nothing as
                            ' event args, after each added row.
                            dg1_CurrentCellChanged(dg1, Nothing)
                        End If
                        dtA = Nothing
                    End If

                End While
                sr.Close()
                ' The SubTotal label sums column 9. The Diff label sums column 8 times column 5
                ' (COGSAfter): diffs of 2 at 1,000 and -1 at 500 give 1,500.
                vTotSub = 0
                vTotDif = 0
                For i = 0 To dg1.Rows.Count - 1
                    vTotSub = vTotSub + CDbl(dg1(9, i).Value)
                    vTotDif = vTotDif + CDbl(dg1(8, i).Value * dg1(5, i).Value)
                Next
                lblCapSubTotal.Text = Format(vTotSub, "#,##0")
                lblCapDiff.Text = Format(vTotDif, "#,##0")
                ' The grid is rebuilt from dsItemGrid, filtered by the current search text.
                InsertItemGrid(dsItemGrid, Trim(txtSearchItem.Text))

                o = Nothing
                dsD = Nothing
                dsChk = Nothing
                pnlImport.Visible = False
                SetEditMode(False)
            End If
        Catch ex As Exception
            o = Nothing
            clsGn = Nothing
            dsD = Nothing
            dsLastUpdate = Nothing
            dsChk = Nothing
            If IsNothing(sr) = False Then sr.Close()
            ' The table is cleared and the saved copy merged back, then the grid is rebuilt, so a
            ' failing line leaves the previous item list in dsItemGrid.
            If IsNothing(dtItemOld) = False Then
                dsItemGrid.Tables(0).Clear()
                dsItemGrid.Tables(0).Merge(dtItemOld)
                InsertItemGrid(dsItemGrid, Trim(txtSearchItem.Text))
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End Try
    End Sub

    Private Sub btnPdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdt.Click
        ' The program path is fixed; if no file exists there, the click does nothing.
        Dim sAppName As String = "C:\CipherLab\Forge\Batch\8 Series\Utilities\Data_Read.exe"
        ' The process list is captured before the Try. GetProcessesByName matches the name without
        ' the .exe extension.
        Dim am_proc As Process() = Process.GetProcessesByName("Data_Read")
        Try
            If File.Exists(sAppName) Then
                Dim psi As New ProcessStartInfo
                Dim proc As New Process

                With psi
                    .UseShellExecute = True
                    .FileName = sAppName
                    .WindowStyle = ProcessWindowStyle.Normal
                End With
                ' With no instance running, one is started. Otherwise each process named Data_Read
                ' is killed and the program is started again inside the same loop.
                If am_proc.Length = 0 Then '//Kalau belum running
                    proc = Process.Start(psi)
                ElseIf am_proc.Length > 0 Then

                    For Each p As Process In Process.GetProcesses '//Check kalau sudah running             
                        If p.ProcessName = "Data_Read" Then
                            p.Kill()
                            proc = Process.Start(psi)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
