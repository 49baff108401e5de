Partial Class frmTrn_POS
    Inherits System.Windows.Forms.Form

End Class
