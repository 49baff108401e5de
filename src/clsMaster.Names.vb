Partial Public Class clsMaster
    ' Table and column names used by the tb_<table>[_<column>] constants and the Tn/Fn name lists
    ' in the clsMaster parts (the rest come from modFileDefinition).
    Private Const tb_M_AksesGroup As String = "M_AksesGroup"
    ''' <summary>
    ''' The values are plain names as the database spells them, and several constants of different
    ''' tables share a value, e.g. both AccessGroupID constants. Because they go into SQL text, a
    ''' changed value changes the queries that use it.
    ''' </summary>
    Private Const tb_M_AksesGroupDetail As String = "M_AksesGroupDetail"
    Private Const tb_M_AksesGroupDetail_AccessApprove As String = "AccessApprove"
    Private Const tb_M_AksesGroupDetail_AccessDelete As String = "AccessDelete"
    Private Const tb_M_AksesGroupDetail_AccessGroupID As String = "AccessGroupID"
    Private Const tb_M_AksesGroupDetail_AccessInsert As String = "AccessInsert"
    Private Const tb_M_AksesGroupDetail_AccessPrint As String = "AccessPrint"
    Private Const tb_M_AksesGroupDetail_AccessSpecial As String = "AccessSpecial"
    Private Const tb_M_AksesGroupDetail_AccessUpdate As String = "AccessUpdate"
    Private Const tb_M_AksesGroupDetail_AccessView As String = "AccessView"
    Private Const tb_M_AksesGroupDetail_FormName As String = "FormName"
    Private Const tb_M_AksesGroupDetail_UpdateDate As String = "UpdateDate"
    Private Const tb_M_AksesGroupDetail_UpdateUser As String = "UpdateUser"
    Private Const tb_M_AksesGroup_AccessGroupID As String = "AccessGroupID"
    Private Const tb_M_Bank_BankID As String = "BankID"
    Private Const tb_M_Bank_BankName As String = "BankName"
    Private Const tb_M_SubRegion_SubRegionID As String = "SubRegionID"
    Private Const tb_M_SubRegion_SubRegionName As String = "SubRegionName"
    Private Const tb_M_Supplier_Active As String = "Active"
    Private Const tb_M_Supplier_Address As String = "Address"
    Private Const tb_M_Supplier_BankId As String = "BankId"
    Private Const tb_M_Supplier_PICName As String = "PICName"
    Private Const tb_M_Supplier_SubRegionID As String = "SubRegionID"
    Private Const tb_M_Supplier_SupplierId As String = "SupplierId"
    Private Const tb_M_Supplier_SupplierName As String = "SupplierName"
    Private Const tb_M_User_AksesGroupCode As String = "AksesGroupCode"

    ''' <summary>
    ''' A nested class that holds only constants, reached as tb_I_Item.ItemId without an instance,
    ''' groups one table's column names with its table name.
    ''' </summary>
    Private NotInheritable Class tb_I_Item
        Public Const Active As String = "Active"
        Public Const Barcode1 As String = "Barcode1"
        Public Const Barcode2 As String = "Barcode2"
        Public Const Barcode3 As String = "Barcode3"
        Public Const CategoryId As String = "CategoryId"
        Public Const ItemId As String = "ItemId"
        Public Const ItemName As String = "ItemName"
        Public Const StsSO As String = "StsSO"
        ''' <summary>
        ''' TABLE_NAME is the only member here that names the table rather than a column.
        ''' </summary>
        Public Const TABLE_NAME As String = "I_Item"
    End Class

    Private NotInheritable Class tb_I_ItemCategory
        Public Const CategoryName As String = "CategoryName"
        Public Const TABLE_NAME As String = "I_ItemCategory"
    End Class

    ''' <summary>
    ''' Same layout as tb_I_Item: column names of I_ItemDetail plus TABLE_NAME.
    ''' </summary>
    Private NotInheritable Class tb_I_ItemDetail
        Public Const BranchID As String = "BranchID"
        Public Const ItemId As String = "ItemId"
        Public Const SellingPrice As String = "SellingPrice"
        Public Const TABLE_NAME As String = "I_ItemDetail"
    End Class

    ''' <summary>
    ''' Tn holds table names only, with no columns, for code that needs the table and gets its
    ''' column names elsewhere.
    ''' </summary>
    Private NotInheritable Class Tn
        Public Const I_BOM As String = "I_BOM"
        Public Const I_Item As String = "I_Item"
        Public Const I_ItemDetail As String = "I_ItemDetail"
        Public Const I_ItemUnit As String = "I_ItemUnit"
        Public Const M_AksesGroup As String = "M_AksesGroup"
        Public Const M_Branch As String = "M_Branch"
        Public Const M_BranchZone As String = "M_BranchZone"
        Public Const M_User As String = "M_User"
        Public Const M_UserAccessGroup As String = "M_UserAccessGroup"
        Public Const M_UserBranch As String = "M_UserBranch"
    End Class

    ''' <summary>
    ''' Fn holds column names that are not tied to any one table, so one constant can serve every
    ''' table that has a column of that name.
    ''' </summary>
    Private NotInheritable Class Fn
        Public Const AccessGroupID As String = "AccessGroupID"
        Public Const Active As String = "Active"
        Public Const AksesGroupCode As String = "AksesGroupCode"
        Public Const BranchName As String = "BranchName"
        Public Const ItemIDSrc As String = "ItemIDSrc"
        Public Const Password As String = "Password"
        Public Const Qty As String = "Qty"
        Public Const QtySrc As String = "QtySrc"
        Public Const UOM As String = "UOM"
        Public Const UOMSrc As String = "UOMSrc"
        Public Const UpdateDate As String = "UpdateDate"
        Public Const UpdateUser As String = "UpdateUser"
        Public Const UserId As String = "UserId"
        Public Const ZoneID As String = "ZoneID"
    End Class
End Class
