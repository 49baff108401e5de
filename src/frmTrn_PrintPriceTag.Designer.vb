<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_PrintPriceTag
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.lstTampung = New System.Windows.Forms.ListBox
        Me.lstPrint = New System.Windows.Forms.ListBox
        Me.btnAddToList = New System.Windows.Forms.Button
        Me.btnAddAlltoList = New System.Windows.Forms.Button
        Me.btnDelAllFromList = New System.Windows.Forms.Button
        Me.btnDelFromList = New System.Windows.Forms.Button
        Me.Label41 = New System.Windows.Forms.Label
        Me.cboItemCategory = New System.Windows.Forms.ComboBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.pnlPrint = New System.Windows.Forms.Panel
        Me.btnPrintProcess = New System.Windows.Forms.Button
        Me.rboReport = New System.Windows.Forms.RadioButton
        Me.rboStuct = New System.Windows.Forms.RadioButton
        Me.lblInfo = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.pdPriceTag = New System.Drawing.Printing.PrintDocument
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rboBarcode = New System.Windows.Forms.RadioButton
        Me.pnlPrint.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.QuadeTo.My.Resources.Resources.undo_26
        Me.btnCancel.Location = New System.Drawing.Point(719, 412)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Image = Global.QuadeTo.My.Resources.Resources.printer_26
        Me.btnPrint.Location = New System.Drawing.Point(624, 412)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(89, 38)
        Me.btnPrint.TabIndex = 9
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'lstTampung
        '
        Me.lstTampung.FormattingEnabled = True
        Me.lstTampung.Location = New System.Drawing.Point(12, 64)
        Me.lstTampung.Name = "lstTampung"
        Me.lstTampung.Size = New System.Drawing.Size(369, 342)
        Me.lstTampung.TabIndex = 3
        '
        'lstPrint
        '
        Me.lstPrint.FormattingEnabled = True
        Me.lstPrint.Location = New System.Drawing.Point(439, 64)
        Me.lstPrint.Name = "lstPrint"
        Me.lstPrint.Size = New System.Drawing.Size(369, 342)
        Me.lstPrint.TabIndex = 8
        '
        'btnAddToList
        '
        Me.btnAddToList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddToList.Location = New System.Drawing.Point(387, 92)
        Me.btnAddToList.Name = "btnAddToList"
        Me.btnAddToList.Size = New System.Drawing.Size(44, 36)
        Me.btnAddToList.TabIndex = 4
        Me.btnAddToList.Text = ">"
        Me.btnAddToList.UseVisualStyleBackColor = True
        '
        'btnAddAlltoList
        '
        Me.btnAddAlltoList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAlltoList.Location = New System.Drawing.Point(387, 134)
        Me.btnAddAlltoList.Name = "btnAddAlltoList"
        Me.btnAddAlltoList.Size = New System.Drawing.Size(44, 36)
        Me.btnAddAlltoList.TabIndex = 5
        Me.btnAddAlltoList.Text = ">>"
        Me.btnAddAlltoList.UseVisualStyleBackColor = True
        '
        'btnDelAllFromList
        '
        Me.btnDelAllFromList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelAllFromList.Location = New System.Drawing.Point(388, 241)
        Me.btnDelAllFromList.Name = "btnDelAllFromList"
        Me.btnDelAllFromList.Size = New System.Drawing.Size(44, 36)
        Me.btnDelAllFromList.TabIndex = 7
        Me.btnDelAllFromList.Text = "<<"
        Me.btnDelAllFromList.UseVisualStyleBackColor = True
        '
        'btnDelFromList
        '
        Me.btnDelFromList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelFromList.Location = New System.Drawing.Point(388, 199)
        Me.btnDelFromList.Name = "btnDelFromList"
        Me.btnDelFromList.Size = New System.Drawing.Size(44, 36)
        Me.btnDelFromList.TabIndex = 6
        Me.btnDelFromList.Text = "<"
        Me.btnDelFromList.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 27)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 13)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Item Category"
        '
        'cboItemCategory
        '
        Me.cboItemCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemCategory.FormattingEnabled = True
        Me.cboItemCategory.Location = New System.Drawing.Point(86, 24)
        Me.cboItemCategory.Name = "cboItemCategory"
        Me.cboItemCategory.Size = New System.Drawing.Size(225, 21)
        Me.cboItemCategory.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = Global.QuadeTo.My.Resources.Resources.search_13
        Me.btnSearch.Location = New System.Drawing.Point(624, 23)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(63, 21)
        Me.btnSearch.TabIndex = 2
        Me.btnSearch.Text = "&Search"
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'pnlPrint
        '
        Me.pnlPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlPrint.Controls.Add(Me.rboBarcode)
        Me.pnlPrint.Controls.Add(Me.btnPrintProcess)
        Me.pnlPrint.Controls.Add(Me.rboReport)
        Me.pnlPrint.Controls.Add(Me.rboStuct)
        Me.pnlPrint.Controls.Add(Me.lblInfo)
        Me.pnlPrint.Controls.Add(Me.Button1)
        Me.pnlPrint.Location = New System.Drawing.Point(235, 149)
        Me.pnlPrint.Name = "pnlPrint"
        Me.pnlPrint.Size = New System.Drawing.Size(345, 192)
        Me.pnlPrint.TabIndex = 11
        Me.pnlPrint.Visible = False
        '
        'btnPrintProcess
        '
        Me.btnPrintProcess.Image = Global.QuadeTo.My.Resources.Resources.printer_26
        Me.btnPrintProcess.Location = New System.Drawing.Point(149, 142)
        Me.btnPrintProcess.Name = "btnPrintProcess"
        Me.btnPrintProcess.Size = New System.Drawing.Size(89, 38)
        Me.btnPrintProcess.TabIndex = 17
        Me.btnPrintProcess.Text = "&Print"
        Me.btnPrintProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrintProcess.UseVisualStyleBackColor = True
        '
        'rboReport
        '
        Me.rboReport.AutoSize = True
        Me.rboReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rboReport.Location = New System.Drawing.Point(40, 64)
        Me.rboReport.Name = "rboReport"
        Me.rboReport.Size = New System.Drawing.Size(112, 24)
        Me.rboReport.TabIndex = 16
        Me.rboReport.TabStop = True
        Me.rboReport.Text = "Print Report"
        Me.rboReport.UseVisualStyleBackColor = True
        '
        'rboStuct
        '
        Me.rboStuct.AutoSize = True
        Me.rboStuct.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rboStuct.Location = New System.Drawing.Point(40, 34)
        Me.rboStuct.Name = "rboStuct"
        Me.rboStuct.Size = New System.Drawing.Size(118, 24)
        Me.rboStuct.TabIndex = 15
        Me.rboStuct.TabStop = True
        Me.rboStuct.Text = "Print Receipt"
        Me.rboStuct.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(5, 5)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(92, 13)
        Me.lblInfo.TabIndex = 14
        Me.lblInfo.Text = "Print Price Tag"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = Global.QuadeTo.My.Resources.Resources.undo_26
        Me.Button1.Location = New System.Drawing.Point(244, 142)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 38)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "&Cancel"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'pdPriceTag
        '
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(352, 24)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(266, 20)
        Me.txtSearch.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(317, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Filter"
        '
        'rboBarcode
        '
        Me.rboBarcode.AutoSize = True
        Me.rboBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rboBarcode.Location = New System.Drawing.Point(40, 94)
        Me.rboBarcode.Name = "rboBarcode"
        Me.rboBarcode.Size = New System.Drawing.Size(159, 24)
        Me.rboBarcode.TabIndex = 18
        Me.rboBarcode.TabStop = True
        Me.rboBarcode.Text = "Print Barcode Item"
        Me.rboBarcode.UseVisualStyleBackColor = True
        '
        'frmTrn_PrintPriceTag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(815, 455)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.pnlPrint)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.cboItemCategory)
        Me.Controls.Add(Me.btnDelAllFromList)
        Me.Controls.Add(Me.btnDelFromList)
        Me.Controls.Add(Me.btnAddAlltoList)
        Me.Controls.Add(Me.btnAddToList)
        Me.Controls.Add(Me.lstPrint)
        Me.Controls.Add(Me.lstTampung)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmTrn_PrintPriceTag"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Price Tag"
        Me.pnlPrint.ResumeLayout(False)
        Me.pnlPrint.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lstTampung As System.Windows.Forms.ListBox
    Friend WithEvents lstPrint As System.Windows.Forms.ListBox
    Friend WithEvents btnAddToList As System.Windows.Forms.Button
    Friend WithEvents btnAddAlltoList As System.Windows.Forms.Button
    Friend WithEvents btnDelAllFromList As System.Windows.Forms.Button
    Friend WithEvents btnDelFromList As System.Windows.Forms.Button
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cboItemCategory As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents pnlPrint As System.Windows.Forms.Panel
    Friend WithEvents btnPrintProcess As System.Windows.Forms.Button
    Friend WithEvents rboReport As System.Windows.Forms.RadioButton
    Friend WithEvents rboStuct As System.Windows.Forms.RadioButton
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pdPriceTag As System.Drawing.Printing.PrintDocument
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rboBarcode As System.Windows.Forms.RadioButton
End Class
