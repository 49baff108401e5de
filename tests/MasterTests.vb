''' <summary>
''' Master jobs: each record is built the way its frmMas_* form builds it on Save (the table's
''' template from pc_GetDSTemplate, one row a record) and goes through the same clsMaster /
''' clsTransaction calls that the form makes on Save, Delete and Search. Every test makes its own
''' records under a key of its own and removes them again.
''' </summary>
Public Class MasterTests
    Private ReadOnly K As String = "MT" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    Private ReadOnly M As New clsMaster

    Public Sub New()
        Database.Connect()
    End Sub

    ''' <summary>Adds one row to the template's table, stamped with the user and time as the forms do.</summary>
    Private Shared Function Add(ByVal ds As DataSet, ByVal ParamArray kv() As Object) As DataSet
        Dim r As DataRow = ds.Tables(0).NewRow()
        For Each c As String In New String() {"EntryUser", "UpdateUser"}
            If ds.Tables(0).Columns.Contains(c) Then r(c) = UserID
        Next
        For Each c As String In New String() {"EntryDate", "UpdateDate"}
            If ds.Tables(0).Columns.Contains(c) Then r(c) = Now
        Next
        For i As Integer = 0 To kv.Length - 1 Step 2
            r(CStr(kv(i))) = kv(i + 1)
        Next
        ds.Tables(0).Rows.Add(r)
        Return ds
    End Function

    Private Shared Function Row(ByVal table As String, ByVal ParamArray kv() As Object) As DataSet
        Return Add(pc_GetDSTemplate(table), kv)
    End Function

    Private Shared Function N(ByVal ds As DataSet) As Integer
        Return ds.Tables(0).Rows.Count
    End Function

    Private Shared Function Count(ByVal sql As String) As Integer
        Return CInt(Scalar(sql))
    End Function

    Private Shared Function Q(ByVal v As String) As String
        Return pc_StrToSQL(v)
    End Function

    ''' <summary>An item as frmMas_Item.SaveData fills it (stock item, active, the given category and base unit).</summary>
    Private Shared Function ItemRow(ByVal id As String, ByVal name As String, ByVal cat As String, ByVal uom As String,
                                    Optional ByVal barcode As String = "", Optional ByVal status As String = "STOCK") As DataSet
        Return Row("I_Item", "ItemId", id, "ItemName", name, "ItemStructName", name, "Barcode1", barcode, "Barcode2", "",
                   "Barcode3", "", "CategoryId", cat, "BaseUOM", uom, "QtyMultiplyOrder", 1, "Point", 0, "UOMOrder", uom,
                   "ItemType", "KONSINYASI", "Active", 1, "OpenPrice", 0, "BOM", 0, "Konversi", 0, "PPN", 1, "StsPO", 1,
                   "StsSO", 1, "StatusItem", status)
    End Function

    Private Shared Function UnitRow(ByVal ds As DataSet, ByVal item As String, ByVal uom As String, ByVal factor As Double) As DataSet
        Return Add(ds, "ItemId", item, "UOM", uom, "Factor", factor, "Length", 0, "Width", 0, "Height", 0, "SizeUnit", "",
                   "Netto", 0, "Bruto", 0, "WeightUnit", "")
    End Function

    Private Function NewItem(ByVal id As String, ByVal name As String, Optional ByVal barcode As String = "",
                             Optional ByVal status As String = "STOCK") As Boolean
        Return M.INSERT_ITEM(ItemRow(id, name, K & "C", "PCS", barcode, status), UnitRow(pc_GetDSTemplate("I_ItemUnit"), id, "PCS", 1),
                             pc_GetDSTemplate("I_ItemZone"), pc_GetDSTemplate("I_ItemRegion"))
    End Function

    ''' <summary>A store or warehouse as frmMas_BranchST / frmMas_BranchWH.SaveData fill it.</summary>
    Private Shared Function BranchRow(ByVal id As String, ByVal name As String, ByVal type As String, ByVal subRegion As String,
                                      Optional ByVal active As Integer = 1) As DataSet
        Return Row("M_Branch", "BranchId", id, "BranchName", name, "BranchType", type, "PIC", "P", "SubRegionID", subRegion,
                   "Address", "Jl. " & name, "Phone1", "", "Phone2", "", "Fax1", "", "Fax2", "", "Email", "",
                   "BranchCategory", IIf(type = "WAREHOUSE", "DC", ""), "Active", active, "FreeTax", 0, "OldBranchId", "", "LeadTime", 0)
    End Function

    Private Sub Clean(ByVal ParamArray sql() As String)
        For Each s As String In sql
            da_ExecSQL(s)
        Next
    End Sub

    <Fact>
    Public Sub CodeAndNameMastersAreAddedEditedFoundAndDeleted()
        ' Region, SubRegion, Bank, Branch Category, Item Category, Card Type, EDC, Salesman,
        ' Coupon Group, Member: INSERT_x(template row) / UPDATE_x / GET_x(id) / DELETE_x(id).
        Dim jobs As New List(Of Object())
        jobs.Add({"M_Region", "RegionID", "RegionName", New Object() {},
                  CType(AddressOf M.INSERT_REGION, Func(Of DataSet, Boolean)), CType(AddressOf M.UPDATE_REGION, Func(Of DataSet, Boolean)),
                  New Func(Of String, DataSet)(Function(id) M.GET_REGION(id)), CType(AddressOf M.DELETE_REGION, Func(Of String, Boolean))})
        jobs.Add({"M_SubRegion", "SubRegionID", "SubRegionName", New Object() {"RegionID", K & "X"},
                  CType(AddressOf M.INSERT_SUBREGION, Func(Of DataSet, Boolean)), CType(AddressOf M.UPDATE_SUBREGION, Func(Of DataSet, Boolean)),
                  New Func(Of String, DataSet)(Function(id) M.GET_SUBREGION(id)), CType(AddressOf M.DELETE_SUBREGION, Func(Of String, Boolean))})
        jobs.Add({"M_Bank", "BankID", "BankName", New Object() {},
                  CType(AddressOf M.INSERT_BANK, Func(Of DataSet, Boolean)), CType(AddressOf M.UPDATE_BANK, Func(Of DataSet, Boolean)),
                  New Func(Of String, DataSet)(Function(id) M.GET_BANK(id)), CType(AddressOf M.DELETE_BANK, Func(Of String, Boolean))})
        jobs.Add({"M_BranchCategory", "CategoryId", "CategoryName", New Object() {},
                  CType(AddressOf M.INSERT_BRANCHCATEGORY, Func(Of DataSet, Boolean)), CType(AddressOf M.UPDATE_BRANCHCATEGORY, Func(Of DataSet, Boolean)),
                  New Func(Of String, DataSet)(Function(id) M.GET_BRANCHCATEGORY(id)), CType(AddressOf M.DELETE_BRANCHCATEGORY, Func(Of String, Boolean))})
        jobs.Add({"I_ItemCategory", "CategoryID", "CategoryName", New Object() {"CategoryType", "", "KomisiSalesmanRate", 1, "KomisiSalesmanAmount", 0},
                  CType(AddressOf M.INSERT_ITEMCATEGORY, Func(Of DataSet, Boolean)), CType(AddressOf M.UPDATE_ITEMCATEGORY, Func(Of DataSet, Boolean)),
                  New Func(Of String, DataSet)(Function(id) M.GET_ITEMCATEGORY(id)), CType(AddressOf M.DELETE_ITEMCATEGORY, Func(Of String, Boolean))})
        jobs.Add({"M_CardType", "CardType", "SpecialCode", New Object() {"Remark", ""},
                  CType(AddressOf M.INSERT_CARDTYPE, Func(Of DataSet, Boolean)), CType(AddressOf M.UPDATE_CARDTYPE, Func(Of DataSet, Boolean)),
                  New Func(Of String, DataSet)(Function(id) M.GET_CARDTYPE(id)), CType(AddressOf M.DELETE_CARDTYPE, Func(Of String, Boolean))})
        jobs.Add({"M_EDC", "EDCId", "EDCName", New Object() {"Active", 1},
                  CType(AddressOf M.INSERT_EDC, Func(Of DataSet, Boolean)), CType(AddressOf M.UPDATE_EDC, Func(Of DataSet, Boolean)),
                  New Func(Of String, DataSet)(Function(id) M.GET_EDC(id)), CType(AddressOf M.DELETE_EDC, Func(Of String, Boolean))})
        jobs.Add({"M_Salesman", "SalesmanId", "SalesmanName", New Object() {"NoKTP", "1", "Address", "A", "Email", "", "Phone1", "", "Phone2", ""},
                  CType(AddressOf M.INSERT_SALESMAN, Func(Of DataSet, Boolean)), CType(AddressOf M.UPDATE_SALESMAN, Func(Of DataSet, Boolean)),
                  New Func(Of String, DataSet)(Function(id) M.GET_SALESMAN(id)), CType(AddressOf M.DELETE_SALESMAN, Func(Of String, Boolean))})
        jobs.Add({"M_CouponGroup", "CouponGroupID", "CouponGroupName", New Object() {"Multiple", 0},
                  CType(AddressOf M.INSERT_COUPONGROUP, Func(Of DataSet, Boolean)), CType(AddressOf M.UPDATE_COUPONGROUP, Func(Of DataSet, Boolean)),
                  New Func(Of String, DataSet)(Function(id) M.GET_COUPONGROUP(id)), CType(AddressOf M.DELETE_COUPONGROUP, Func(Of String, Boolean))})
        jobs.Add({"M_Member", "MemberID", "MemberName", New Object() {"BarcodeNo", K, "GroupMemberID", "", "RegisterDate", Today,
                  "ExpDate", Today.AddYears(1), "BirthDate", #1/1/1990#, "KTPNo", "", "Address", "", "Phone", "", "Mobile", "", "Email", "",
                  "DiscountRate", 5, "Plafond", 0, "CountPoint", 0, "Deposit", 0, "Credit", 0, "Active", 1},
                  CType(AddressOf M.INSERT_MEMBER, Func(Of DataSet, Boolean)), CType(AddressOf M.UPDATE_MEMBER, Func(Of DataSet, Boolean)),
                  New Func(Of String, DataSet)(Function(id) M.GET_MEMBER(id)), CType(AddressOf M.DELETE_MEMBER, Func(Of String, Boolean))})

        For Each j As Object() In jobs
            Dim table As String = j(0), idCol As String = j(1), nameCol As String = j(2), extra As Object() = j(3)
            Dim ins As Func(Of DataSet, Boolean) = j(4), upd As Func(Of DataSet, Boolean) = j(5)
            Dim find As Func(Of String, DataSet) = j(6), del As Func(Of String, Boolean) = j(7)
            Dim id As String = K & "X"
            Dim kv As New List(Of Object)(New Object() {idCol, id, nameCol, "First " & table})
            kv.AddRange(extra)

            Assert.True(ins(Row(table, kv.ToArray())), table & " insert")
            Assert.Equal("First " & table, Trim(find(id).Tables(0).Rows(0)(nameCol) & ""))
            kv(3) = "Second " & table
            Assert.True(upd(Row(table, kv.ToArray())), table & " update")
            Dim ds As DataSet = find(id)
            Assert.Equal(1, N(ds))
            Assert.Equal("Second " & table, Trim(ds.Tables(0).Rows(0)(nameCol) & ""))
        Next
        For i As Integer = jobs.Count - 1 To 0 Step -1   ' the sub-region goes before its region
            Dim find As Func(Of String, DataSet) = jobs(i)(6), del As Func(Of String, Boolean) = jobs(i)(7)
            Assert.True(del(K & "X"), jobs(i)(0) & " delete")
            Assert.Equal(0, N(find(K & "X")))
        Next
    End Sub

    <Fact>
    Public Sub UnitsOfMeasureAndIsmartItemsAreAddedAndDeleted()
        ' frmMas_UOM only adds and deletes; frmMas_IsmartItem keys a row by product, voucher type and amount.
        Assert.True(M.INSERT_UOM(Row("I_UnitOfMeasure", "UOM", K)))
        Assert.Equal(1, N(M.GET_UOM(K)))
        Assert.True(M.DELETE_UOM(K))
        Assert.Equal(0, N(M.GET_UOM(K)))

        Dim kv() As Object = {"Product", K, "Type", "PULSA", "VoucherType", "V10", "VoucherTypeDesc", "Ten", "Amount", 10000,
                              "ItemID", "", "StsActive", 1}
        Assert.True(M.INSERT_ISMARTITEM(Row("M_IsmartItem", kv)))
        Assert.True(M.INSERT_ISMARTITEM(Row("M_IsmartItem", "Product", K, "Type", "PULSA", "VoucherType", "V20", "VoucherTypeDesc", "Twenty",
                                             "Amount", 20000, "ItemID", "", "StsActive", 1)))
        kv(7) = "Ten thousand"
        Assert.True(M.UPDATE_ISMARTITEM(Row("M_IsmartItem", kv)))
        Assert.Equal("Ten thousand", Trim(M.GET_ISMARTITEM(K, "", "V10").Tables(0).Rows(0)("VoucherTypeDesc") & ""))
        Assert.True(M.DELETE_ISMARTITEM(K, "V10", 10000))
        Assert.Equal(1, N(M.GET_ISMARTITEM(K)))   ' only the V10 row is gone
        Assert.True(M.DELETE_ISMARTITEM(K, "V20", 20000))
    End Sub

    <Fact>
    Public Sub DeleteIsRefusedWhileTheCodeIsStillInUse()
        Dim reg As String = K & "R", sr As String = K & "S", br As String = K & "B", cat As String = K & "C", grp As String = K & "G"
        Try
            Assert.True(M.INSERT_REGION(Row("M_Region", "RegionID", reg, "RegionName", "R")))
            Assert.True(M.INSERT_SUBREGION(Row("M_SubRegion", "SubRegionID", sr, "SubRegionName", "S", "RegionID", reg)))
            Assert.True(M.INSERT_BRANCH1(BranchRow(br, "Store " & K, "STORE", sr), pc_GetDSTemplate("M_BranchDetail")))
            Assert.True(M.INSERT_ITEMCATEGORY(Row("I_ItemCategory", "CategoryID", cat, "CategoryName", "C", "CategoryType", "",
                                                  "KomisiSalesmanRate", 0, "KomisiSalesmanAmount", 0)))
            Assert.True(NewItem(K & "I", "Item " & K))
            Assert.True(M.INSERT_MEMBERGROUP(Row("M_GroupMember", "GroupMemberID", grp, "GroupMemberName", "G", "StsDefault", 0),
                                             pc_GetDSTemplate("M_AksesGroupMember")))
            Assert.True(M.INSERT_MEMBER(Row("M_Member", "MemberID", K & "M", "MemberName", "M", "BarcodeNo", "", "GroupMemberID", grp,
                                            "RegisterDate", Today, "ExpDate", Today, "BirthDate", Today, "KTPNo", "", "Address", "",
                                            "Phone", "", "Mobile", "", "Email", "", "DiscountRate", 0, "Plafond", 0, "CountPoint", 0,
                                            "Deposit", 0, "Credit", 0, "Active", 1)))

            Assert.False(M.DELETE_REGION(reg))          ' a sub-region lies in it
            Assert.False(M.DELETE_SUBREGION(sr))        ' a branch lies in it
            Assert.False(M.DELETE_ITEMCATEGORY(cat))    ' an item has it
            Assert.False(M.DELETE_MEMBERGROUP(grp))     ' a member is in it
            Assert.Equal(1, N(M.GET_REGION(reg)))
            Assert.Equal(1, N(M.GET_SUBREGION(sr)))
            Assert.Equal(1, N(M.GET_ITEMCATEGORY(cat)))
            Assert.Equal(1, N(M.GET_MEMBERGROUP(grp)))

            Assert.True(M.DELETE_MEMBER(K & "M") And M.DELETE_MEMBERGROUP(grp))
            Assert.True(M.DELETE_ITEM(K & "I") And M.DELETE_ITEMCATEGORY(cat))
            Assert.True(M.DELETE_BRANCH(br) And M.DELETE_SUBREGION(sr) And M.DELETE_REGION(reg))
            Assert.Equal(0, Count("SELECT COUNT(*) FROM M_Region WHERE RegionID=" & Q(reg)))
        Finally
            Clean("DELETE FROM M_Member WHERE MemberID=" & Q(K & "M"), "DELETE FROM M_GroupMember WHERE GroupMemberID=" & Q(grp),
                  "DELETE FROM I_ItemUnit WHERE ItemId=" & Q(K & "I"), "DELETE FROM I_Item WHERE ItemId=" & Q(K & "I"),
                  "DELETE FROM I_ItemCategory WHERE CategoryID=" & Q(cat), "DELETE FROM M_Branch WHERE BranchId=" & Q(br),
                  "DELETE FROM M_SubRegion WHERE SubRegionID=" & Q(sr), "DELETE FROM M_Region WHERE RegionID=" & Q(reg))
        End Try
    End Sub
