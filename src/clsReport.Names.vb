Partial Public Class clsReport

    ''' <summary>The tables the report queries name by their role; the values are modFileDefinition's.</summary>
    Private NotInheritable Class TableNm
        Public Const Branch As String = TB_M_BRANCH
        Public Const Item As String = TB_M_ITEM
        Public Const ItemCategory As String = TB_M_ITEMCAT
        Public Const Region As String = TB_M_REGION
        Public Const Sales As String = TB_S_POS
        Public Const SalesDetail As String = TB_S_POSDET
        Public Const StockMovement As String = TB_R_STKMOVE
        Public Const SubRegion As String = TB_M_SUBREGION
        Public Const Supplier As String = TB_M_SUPPLIER
    End Class

    ''' <summary>The columns the report queries name; each holds the name it is called by.</summary>
    Private NotInheritable Class FieldNm
        Public Const CategoryName As String = "CategoryName"
        Public Const COGS As String = "COGS"
        Public Const MainSupplierID As String = "MainSupplierID"
        Public Const POSNo As String = "POSNo"
        Public Const Posted As String = "Posted"
        Public Const Qty As String = "Qty"
        Public Const QtyAfter As String = "QtyAfter"
        Public Const RegionID As String = "RegionID"
        Public Const RegionName As String = "RegionName"
        Public Const StatusItem As String = "StatusItem"
        Public Const StockMovementID As String = "StockMovementID"
        Public Const subRegionID As String = "subRegionID"
        Public Const SupplierID As String = "SupplierID"
        Public Const SupplierName As String = "SupplierName"
    End Class

    ''' <summary>The columns of the sales summary reports; each holds the name it is called by.</summary>
    Private NotInheritable Class Fields
        Public Const Amount As String = "Amount"
        Public Const BasketSize As String = "BasketSize"
        Public Const BranchId As String = "BranchId"
        Public Const BranchName As String = "BranchName"
        Public Const ClosingPeriod As String = "ClosingPeriod"
        Public Const NetSales As String = "NetSales"
        Public Const POSDate As String = "POSDate"
        Public Const TransactionCount As String = "TransactionCount"
    End Class

    ''' <summary>The branch table's type column and the values it holds.</summary>
    Private NotInheritable Class TblBranch
        Public Const BranchType As String = M_BRANCH_TYPE
    End Class

    Private NotInheritable Class BranchType
        Public Const STORE As String = "STORE"
        Public Const WAREHOUSE As String = "WAREHOUSE"
    End Class

    ''' <summary>The item status of items that are kept in stock.</summary>
    Private NotInheritable Class StatusItem
        Public Const STOCK As String = "STOCK"
    End Class

    ''' <summary>Columns the stock cover queries name.</summary>
    Private Const gc_strBranchName As String = "BranchName"
    Private Const gc_strCOGSAfter As String = "COGSAfter"
    Private Const gc_strCategoryType As String = "CategoryType"
    Private Const gc_strItemName As String = "ItemName"
    Private Const gc_strPOSDate As String = "POSDate"
    Private Const gc_strPOSNo As String = "POSNo"
    Private Const gc_strQty As String = "Qty"
    Private Const gc_strQtyAvailable As String = "QtyAvailable"
    Private Const gc_strStatusItem As String = "StatusItem"
    Private Const gc_strSubRegionID As String = "SubRegionID"
    Private Const gc_strTransactionDate As String = "TransactionDate"
End Class
