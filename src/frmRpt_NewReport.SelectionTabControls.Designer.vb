Partial Class frmRpt_NewReport
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtSearchItem2 As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchItem2 As System.Windows.Forms.Button
    Friend WithEvents pnlItem As System.Windows.Forms.Panel
    Friend WithEvents chkXLS As System.Windows.Forms.CheckBox
    Friend WithEvents tabSupplier As System.Windows.Forms.TabPage
    Friend WithEvents pnlSupplier As System.Windows.Forms.Panel
    Friend WithEvents lstSupplier As System.Windows.Forms.ListBox
    Friend WithEvents chkSelectAllSupplier As System.Windows.Forms.CheckBox
    Friend WithEvents btnAddSupplier As System.Windows.Forms.Button
    Friend WithEvents clstSupplier As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnDellAllSupplier As System.Windows.Forms.Button
    Friend WithEvents txtSearchSupplier As System.Windows.Forms.TextBox
    Friend WithEvents btnSupplier As System.Windows.Forms.Button
    Friend WithEvents btnDellSupplier As System.Windows.Forms.Button
    Friend WithEvents pnlBranch As System.Windows.Forms.Panel
    Friend WithEvents lstBranch As System.Windows.Forms.ListBox
    Friend WithEvents chkSelectAllBranch As System.Windows.Forms.CheckBox
    Friend WithEvents btnAddBranch As System.Windows.Forms.Button
    Friend WithEvents clstBranch As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnDellAllBranch As System.Windows.Forms.Button
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents btnBranch As System.Windows.Forms.Button
    Friend WithEvents btnDellBranch As System.Windows.Forms.Button
    Friend WithEvents chkActiveOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotZero As System.Windows.Forms.CheckBox
    Friend WithEvents cboToClosed As System.Windows.Forms.ComboBox
    Friend WithEvents cboFromClosed As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grp_Closed As System.Windows.Forms.GroupBox
    Friend WithEvents tabMember As System.Windows.Forms.TabPage
    Friend WithEvents pnlMember As System.Windows.Forms.Panel
    Friend WithEvents txtSearchMGrp As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchMgrp As System.Windows.Forms.Button
    Friend WithEvents clstMemberGroup As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkSelectAllMember As System.Windows.Forms.CheckBox
    Friend WithEvents clstMember As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtSearchMember As System.Windows.Forms.TextBox
    Friend WithEvents btnMember As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkSelectAllMemberGroup As System.Windows.Forms.CheckBox
End Class
