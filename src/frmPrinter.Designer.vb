<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrinter
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.lblPrinter = New System.Windows.Forms.Label()
        Me.lblPrinter.Location = New System.Drawing.Point(12, 15)
        Me.lblPrinter.Size = New System.Drawing.Size(110, 20)
        Me.lblPrinter.Text = "Cashier Printer"
        Me.cboPrinter = New System.Windows.Forms.ComboBox()
        Me.cboPrinter.Location = New System.Drawing.Point(130, 12)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(220, 20)
        Me.lblRowBefore = New System.Windows.Forms.Label()
        Me.lblRowBefore.Location = New System.Drawing.Point(12, 43)
        Me.lblRowBefore.Size = New System.Drawing.Size(110, 20)
        Me.lblRowBefore.Text = "Rows Before"
        Me.numRowBefore = New System.Windows.Forms.NumericUpDown()
        Me.numRowBefore.Location = New System.Drawing.Point(130, 40)
        Me.numRowBefore.Name = "numRowBefore"
        Me.numRowBefore.Size = New System.Drawing.Size(220, 20)
        Me.lblRowAfter = New System.Windows.Forms.Label()
        Me.lblRowAfter.Location = New System.Drawing.Point(12, 71)
        Me.lblRowAfter.Size = New System.Drawing.Size(110, 20)
        Me.lblRowAfter.Text = "Rows After"
        Me.numRowAfter = New System.Windows.Forms.NumericUpDown()
        Me.numRowAfter.Location = New System.Drawing.Point(130, 68)
        Me.numRowAfter.Name = "numRowAfter"
        Me.numRowAfter.Size = New System.Drawing.Size(220, 20)
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSave.Location = New System.Drawing.Point(40, 106)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 28)
        Me.btnSave.Text = "&Save"
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnCancel.Location = New System.Drawing.Point(135, 106)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 28)
        Me.btnCancel.Text = "&Cancel"
        Me.ClientSize = New System.Drawing.Size(370, 146)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPrinter, Me.cboPrinter, Me.lblRowBefore, Me.numRowBefore, Me.lblRowAfter, Me.numRowAfter, Me.btnSave, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrinter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Option Printer"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblRowBefore As System.Windows.Forms.Label
    Friend WithEvents numRowBefore As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRowAfter As System.Windows.Forms.Label
    Friend WithEvents numRowAfter As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
