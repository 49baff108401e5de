''' <summary>
''' Table and column names that the code reads as members of a class named after the table
''' (TableName and one constant a column); each holds the name it is called by, as modFileDefinition
''' does for the same tables.
''' </summary>

Public Class M_User
    ''' <summary>
    ''' Unlike M_Shift and the classes after it, M_User and M_AksesGroupDetail carry no TableName
    ''' constant, so code that needs these tables' names cannot take them from here.
    ''' </summary>
    Public Const UserId As String = "UserId"
    Public Const Username As String = "Username"
End Class

Public Class M_AksesGroupDetail
    ''' <summary>
    ''' Only FormName is given for this table; its other columns are written elsewhere, for example
    ''' in the access-group batch that inserts the permission rows.
    ''' </summary>
    Public Const FormName As String = "FormName"
End Class

Public Class M_Shift
    Public Const ShiftID As String = "ShiftID"
    ''' <summary>
    ''' TableName holds the table's own name in the same way each column constant holds its
    ''' column's, so one class can supply both the FROM part and the column parts of a query.
    ''' </summary>
    Public Const TableName As String = "M_Shift"
    Public Const TimeFrom As String = "TimeFrom"
    Public Const TimeTo As String = "TimeTo"
End Class

Public Class M_UserAttendance
    Public Const AttendanceDateTime As String = "AttendanceDateTime"
    Public Const AttendanceType As String = "AttendanceType"
    ''' <summary>
    ''' BranchId is spelled with a lower-case d here, while R_StockMovement, R_StockDetail,
    ''' R_Transaction and I_ItemDetail use BranchID; each string keeps the spelling of its own
    ''' constant, so using one class's constant in place of another's changes the text sent.
    ''' </summary>
    Public Const BranchId As String = "BranchId"
    Public Const TableName As String = "M_UserAttendance"
    Public Const UserId As String = "UserId"
End Class

Public Class O_Option
    Public Const CashierNo As String = "CashierNo"
    Public Const IsmartActivationCode As String = "IsmartActivationCode"
    Public Const IsmartPIN As String = "IsmartPIN"
    Public Const IsmartTerminalID As String = "IsmartTerminalID"
    Public Const PCMacAddress As String = "PCMacAddress"
    Public Const TableName As String = "O_Option"
    Public Const WindowsUserID As String = "WindowsUserID"
End Class

Public Class R_StockMovement
    ''' <summary>
    ''' Constants in every class are listed alphabetically, TableName included, so a new column
    ''' belongs in its sorted place rather than at the end.
    ''' </summary>
    Public Const BOM As String = "BOM"
    Public Const BranchID As String = "BranchID"
    Public Const BranchName As String = "BranchName"
    Public Const COGS As String = "COGS"
    Public Const COGSAfter As String = "COGSAfter"
    Public Const COGSBefore As String = "COGSBefore"
    Public Const COGSDoc As String = "COGSDoc"
    Public Const DocumentDate As String = "DocumentDate"
    Public Const ItemID As String = "ItemID"
    Public Const ItemName As String = "ItemName"
    Public Const Posted As String = "Posted"
    Public Const PostedDateTime As String = "PostedDateTime"
    Public Const PostedUser As String = "PostedUser"
    Public Const Qty As String = "Qty"
    Public Const QtyAfter As String = "QtyAfter"
    Public Const QtyAvailable As String = "QtyAvailable"
    Public Const QtyBefore As String = "QtyBefore"
    Public Const QtyDoc As String = "QtyDoc"
    Public Const QtyLock As String = "QtyLock"
    Public Const Remark As String = "Remark"
    Public Const SalesPrice As String = "SalesPrice"
    Public Const StockMovementID As String = "StockMovementID"
    Public Const TableName As String = "R_StockMovement"
    Public Const TransactionDate As String = "TransactionDate"
    Public Const TransactionDateTime As String = "TransactionDateTime"
    Public Const TransactionNo As String = "TransactionNo"
    Public Const TransactionType As String = "TransactionType"
    Public Const UOMDoc As String = "UOMDoc"
End Class

Public Class R_StockDetail
    Public Const BranchID As String = "BranchID"
    Public Const ExpireDate As String = "ExpireDate"
    Public Const ItemID As String = "ItemID"
    Public Const QtyAvailable As String = "QtyAvailable"
    Public Const TableName As String = "R_StockDetail"
End Class

Public Class R_Transaction
    Public Const ApproveDate As String = "ApproveDate"
    Public Const ApproveUser As String = "ApproveUser"
    Public Const BranchID As String = "BranchID"
    Public Const BranchName As String = "BranchName"
    Public Const DocumentDate As String = "DocumentDate"
    Public Const Remark As String = "Remark"
    Public Const TableName As String = "R_Transaction"
    Public Const TransactionDate As String = "TransactionDate"
    Public Const TransactionDateTime As String = "TransactionDateTime"
    Public Const TransactionNo As String = "TransactionNo"
    Public Const TransactionType As String = "TransactionType"
End Class

Public Class I_ItemDetail
    Public Const BranchID As String = "BranchID"
    Public Const COGS As String = "COGS"
    ''' <summary>
    ''' ItemId here matches the literal "ItemId" that DELETE_ITEM uses when it checks I_ItemDetail,
    ''' whereas R_StockMovement and R_StockDetail spell the column ItemID.
    ''' </summary>
    Public Const ItemId As String = "ItemId"
    Public Const TableName As String = "I_ItemDetail"
End Class
