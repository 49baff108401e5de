<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_POS_Closing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrn_POS_Closing))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCashierNo = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.cboShiftID = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnClosingDaily = New System.Windows.Forms.Button()
        Me.btnClosingShift = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.pdClosingDaily = New System.Drawing.Printing.PrintDocument()
        Me.pdClosingShift = New System.Drawing.Printing.PrintDocument()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(432, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Closing Sales"
        '
        'lblCashierNo
        '
        Me.lblCashierNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCashierNo.Location = New System.Drawing.Point(2, 2)
        Me.lblCashierNo.Name = "lblCashierNo"
        Me.lblCashierNo.Size = New System.Drawing.Size(288, 20)
        Me.lblCashierNo.TabIndex = 1
        Me.lblCashierNo.Text = "Cashier No :"
        '
        'lblUser
        '
        Me.lblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Location = New System.Drawing.Point(2, 24)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(309, 20)
        Me.lblUser.TabIndex = 2
        Me.lblUser.Text = "User :"
        '
        'dtpDate
        '
        Me.dtpDate.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpDate.CalendarTrailingForeColor = System.Drawing.Color.White
        Me.dtpDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(113, 98)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(198, 29)
        Me.dtpDate.TabIndex = 4
        '
        'cboShiftID
        '
        Me.cboShiftID.BackColor = System.Drawing.Color.White
        Me.cboShiftID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShiftID.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboShiftID.FormattingEnabled = True
        Me.cboShiftID.Location = New System.Drawing.Point(317, 97)
        Me.cboShiftID.Name = "cboShiftID"
        Me.cboShiftID.Size = New System.Drawing.Size(113, 32)
        Me.cboShiftID.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(109, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(131, 20)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Transaction Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(313, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Shift"
        '
        'btnClosingDaily
        '
        Me.btnClosingDaily.Image = My.Resources.Resources.printer_26
        Me.btnClosingDaily.Location = New System.Drawing.Point(271, 176)
        Me.btnClosingDaily.Name = "btnClosingDaily"
        Me.btnClosingDaily.Size = New System.Drawing.Size(89, 40)
        Me.btnClosingDaily.TabIndex = 7
        Me.btnClosingDaily.Text = "Closing &Daily"
        Me.btnClosingDaily.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClosingDaily.UseVisualStyleBackColor = True
        '
        'btnClosingShift
        '
        Me.btnClosingShift.Image = My.Resources.Resources.printer_26
        Me.btnClosingShift.Location = New System.Drawing.Point(366, 176)
        Me.btnClosingShift.Name = "btnClosingShift"
        Me.btnClosingShift.Size = New System.Drawing.Size(89, 40)
        Me.btnClosingShift.TabIndex = 8
        Me.btnClosingShift.Text = "Closing &Shift"
        Me.btnClosingShift.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClosingShift.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(461, 176)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 40)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'frmTrn_POS_Closing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(552, 220)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnClosingShift)
        Me.Controls.Add(Me.btnClosingDaily)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboShiftID)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.lblCashierNo)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrn_POS_Closing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Closing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCashierNo As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboShiftID As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClosingDaily As System.Windows.Forms.Button
    Friend WithEvents btnClosingShift As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents pdClosingDaily As System.Drawing.Printing.PrintDocument
    Friend WithEvents pdClosingShift As System.Drawing.Printing.PrintDocument
End Class
