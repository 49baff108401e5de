''' <summary>
''' Option Printer: the receipt printer and the blank rows before and after a receipt. Saved in
''' My.Settings and written back to Register.dat.
''' </summary>
Public Class frmPrinter

    Private Sub frmPrinter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cboPrinter.Items.Clear()
        For Each strPrinter As String In Drawing.Printing.PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(strPrinter)
        Next
        cboPrinter.Text = My.Settings.PrinterCashier
        numRowBefore.Value = My.Settings.ReceiptRowBefore
        numRowAfter.Value = My.Settings.ReceiptRowAfter
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        My.Settings.PrinterCashier = Trim(cboPrinter.Text)
        My.Settings.ReceiptRowBefore = CInt(numRowBefore.Value)
        My.Settings.ReceiptRowAfter = CInt(numRowAfter.Value)
        My.Settings.Save()
        If da_CheckRegisterFile(True) Then Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
