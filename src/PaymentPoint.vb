''' <summary>
''' Windows form that fills its caption label with a fixed report title when it loads.
''' </summary>
Public Class PaymentPoint

    ''' <summary>
    ''' Runs when the form loads, before it is first shown, so the caption is already in place.
    ''' </summary>
    Private Sub PaymentPoint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblRptCaption.Text = "Sales POS Detail Report"
    End Sub

    Private Sub dg2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellContentClick

    End Sub
End Class
