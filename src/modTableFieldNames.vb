''' <summary>
''' Table and column names that clsTransaction (Reconcile, Ismart top-up) reads as TBL.x and FLD.x;
''' each constant holds the name it is called by, as in modFileDefinition.
''' </summary>
Public Class TBL
    Public Const T_Reconcile As String = "T_Reconcile"
    Public Const T_ReconcileDetail As String = "T_ReconcileDetail"
    Public Const T_TopUpIsmart As String = "T_TopUpIsmart"
End Class

Public Class FLD
    Public Const Amount As String = "Amount"
    Public Const BranchID As String = "BranchID"
    Public Const CashierID As String = "CashierID"
    Public Const HPNo As String = "HPNo"
    Public Const [Operator] As String = "Operator"
    Public Const ReconcileNo As String = "ReconcileNo"
    Public Const TopUpDate As String = "TopUpDate"
    Public Const TopUpNo As String = "TopUpNo"
    Public Const UserID As String = "UserID"
    Public Const VType As String = "VType"
    Public Const VoucherDate As String = "VoucherDate"
    Public Const VoucherSN As String = "VoucherSN"
End Class
