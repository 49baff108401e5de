Partial Class frmRpt_Report
    Inherits System.Windows.Forms.Form

End Class
