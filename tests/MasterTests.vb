''' <summary>
''' Master jobs: each record is built the way its frmMas_* form builds it on Save (the table's
''' template from pc_GetDSTemplate, one row a record) and goes through the same clsMaster /
''' clsTransaction calls that the form makes on Save, Delete and Search. Every test makes its own
''' records under a key of its own and removes them again.
''' </summary>
Public Class MasterTests
    ''' <summary>
    ''' Holds the key prefix every test builds its records under: "MT" plus the first 8 hex digits
    ''' of a new GUID, upper-cased, for 10 characters such as MT1A2B3C4D. xUnit makes a new instance
    ''' of the class for each test, so each test gets its own tag. Purge's LIKE tag% relies on every
    ''' key in a test starting with it.
    ''' </summary>
    Private ReadOnly m_strTag As String = "MT" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    ''' <summary>
    ''' One clsMaster per test instance. Every master call in a test goes through it, the same calls
    ''' the forms make.
    ''' </summary>
    Private ReadOnly objMaster As New clsMaster

    ''' <summary>
    ''' Runs once per test, because each test has its own instance, so Database.Connect is called
    ''' before any helper touches the database.
    ''' </summary>
    Public Sub New()
        Database.Connect()
    End Sub

    ''' <summary>
    ''' Reads only the first table of a result, which is where each GET_ call's rows are checked. An
    ''' empty result gives 0, and a DataSet with no tables would throw.
    ''' </summary>
    Private Shared ReadOnly RowCount As Func(Of DataSet, Integer) = Function(ds) ds.Tables(0).Rows.Count
    ''' <summary>
    ''' Turns a single-value query, mostly SELECT COUNT(*), into an Integer so it can be compared
    ''' directly with an expected count.
    ''' </summary>
    Private Shared ReadOnly Count As Func(Of String, Integer) = Function(sql) CInt(Scalar(sql))
    ''' <summary>
    ''' Every value spliced into the ad hoc SQL in this class goes through pc_StrToSQL by way of Q,
    ''' so quoting matches the rest of the program.
    ''' </summary>
    Private Shared ReadOnly Q As Func(Of Object, String) = Function(v) pc_StrToSQL(v)

    ''' <summary>Adds one row to the template's table, stamped with the user and time as the forms do.</summary>
    Private Shared Function Add(ByVal ds As DataSet, ByVal ParamArray kv() As Object) As DataSet
        ' NewRow on the template's first table gives exactly that table's columns, so every name
        ' passed in kv must be a column of the template or the assignment throws.
        Dim r As DataRow = ds.Tables(0).NewRow()
        For Each c As String In {"EntryUser", "UpdateUser", "EntryDate", "UpdateDate"}
            ' Stamps only the audit columns the table actually has, so tables without them do not
            ' throw. CObj gives both branches of If the type Object; a String and a Date have no
            ' common type otherwise. A pair in kv naming one of these columns overwrites the
            ' stamp.
            If ds.Tables(0).Columns.Contains(c) Then r(c) = If(c.EndsWith("User"), CObj(UserID), Now)
        Next
        ' kv alternates column name and value, stepping by two: {"UOM","PCS","Factor",1} sets two
        ' columns with i = 0 and i = 2. An odd-length kv throws on kv(i + 1) for the last name.
        For i As Integer = 0 To kv.Length - 1 Step 2
            r(CStr(kv(i))) = kv(i + 1)
        Next
        ds.Tables(0).Rows.Add(r)
        ' Returns the DataSet it was given, so calls nest: Add(Row(...), ...) builds a two-row
        ' set, as the edits of branch groups, item groups and member groups do.
        Return ds
    End Function

    ''' <summary>
    ''' Each call fetches a fresh template and adds a single row, so a record never shares a DataSet
    ''' with an earlier one. An array passed to the ParamArray goes through unchanged.
    ''' </summary>
    Private Shared Function Row(ByVal table As String, ByVal ParamArray kv() As Object) As DataSet
        Return Add(pc_GetDSTemplate(table), kv)
    End Function

    ''' <summary>An item as frmMas_Item.SaveData fills it (stock item, active, the given category and base unit).</summary>
    Private Shared Function ItemRow(ByVal id As String, ByVal name As String, ByVal cat As String, ByVal uom As String,
                                    Optional ByVal barcode As String = "", Optional ByVal status As String = "STOCK") As DataSet
        ' ItemStructName takes the same text as ItemName, the second and third barcodes are left
        ' empty, and the ordering unit equals the base unit with a multiple of 1. Only the ID,
        ' name, category, base unit, first barcode and StatusItem vary between callers.
        Return Row("I_Item", "ItemId", id, "ItemName", name, "ItemStructName", name, "Barcode1", barcode, "Barcode2", "",
                   "Barcode3", "", "CategoryId", cat, "BaseUOM", uom, "QtyMultiplyOrder", 1, "Point", 0, "UOMOrder", uom,
                   "ItemType", "KONSINYASI", "Active", 1, "OpenPrice", 0, "BOM", 0, "Konversi", 0, "PPN", 1, "StsPO", 1,
                   "StsSO", 1, "StatusItem", status)
    End Function

    ''' <summary>A customer as frmMas_Customer.SaveData fills it, with a credit limit of 1,000,000.</summary>
    Private Function CustomerRow(ByVal cust As String) As DataSet
        ' This is an instance method, unlike the other row builders, because the customer name
        ' carries m_strTag. Both dates are today.
        Return Row("M_Customer", "CustomerId", cust, "CustomerName", "Customer " & m_strTag, "RegisterDate", Today, "ContractDate", Today,
                   "PICName", "P", "Address", "A", "Phone1", "", "Phone2", "", "Fax1", "", "Fax2", "", "Email1", "", "Email2", "",
                   "Email3", "", "Plafond", 1000000, "Active", 1, "Remark", "")
    End Function

    ''' <summary>
    ''' Appends a unit row to a DataSet the caller supplies instead of a fresh template. Two calls
    ''' nest into the PCS factor 1 and BOX factor 12 set that the item test saves. Size and weight
    ''' are zero.
    ''' </summary>
    Private Shared Function UnitRow(ByVal ds As DataSet, ByVal item As String, ByVal uom As String, ByVal factor As Double) As DataSet
        Return Add(ds, "ItemId", item, "UOM", uom, "Factor", factor, "Length", 0, "Width", 0, "Height", 0, "SizeUnit", "",
                   "Netto", 0, "Bruto", 0, "WeightUnit", "")
    End Function

    ''' <summary>
    ''' Makes an item in category m_strTag &amp; "C" with one PCS unit of factor 1 and no zones or
    ''' regions. The Boolean from INSERT_ITEM is returned so callers can combine several inserts
    ''' with And, which evaluates every operand, so all the items are attempted.
    ''' </summary>
    Private Function NewItem(ByVal id As String, ByVal name As String, Optional ByVal barcode As String = "",
                             Optional ByVal status As String = "STOCK") As Boolean
        Return objMaster.INSERT_ITEM(ItemRow(id, name, m_strTag & "C", "PCS", barcode, status), UnitRow(pc_GetDSTemplate("I_ItemUnit"), id, "PCS", 1),
                             pc_GetDSTemplate("I_ItemZone"), pc_GetDSTemplate("I_ItemRegion"))
    End Function

    ''' <summary>A store or warehouse as frmMas_BranchST / frmMas_BranchWH.SaveData fill it.</summary>
    Private Shared Function BranchRow(ByVal id As String, ByVal name As String, ByVal type As String, ByVal subRegion As String,
                                      Optional ByVal active As Integer = 1) As DataSet
        ' BranchCategory is "DC" only for a WAREHOUSE and empty for every other type. Passing
        ' active = 0 makes the inactive store that the active-only filters in the branch test must
        ' drop.
        Return Row("M_Branch", "BranchId", id, "BranchName", name, "BranchType", type, "PIC", "P", "SubRegionID", subRegion,
                   "Address", "Jl. " & name, "Phone1", "", "Phone2", "", "Fax1", "", "Fax2", "", "Email", "",
                   "BranchCategory", IIf(type = "WAREHOUSE", "DC", ""), "Active", active, "FreeTax", 0, "OldBranchId", "", "LeadTime", 0)
    End Function

    ''' <summary>
    ''' Runs the statements one after another in the order given, through da_ExecSQL. The
    ''' price-change cleanup relies on this to delete detail lines before their header.
    ''' </summary>
    Private Shared Sub Exec(ByVal ParamArray sql() As String)
        For Each s As String In sql
            da_ExecSQL(s)
        Next
    End Sub

    ''' <summary>Removes this test's rows (keys starting with m_strTag) from each "Table.Column".</summary>
    Private Sub Purge(ByVal ParamArray tableCols() As String)
        ' Splits each "Table.Column" at the dot and deletes the rows whose column starts with the
        ' tag. Callers pass tables that point at a key before the key's own table, for example
        ' M_SubRegion before M_Region and M_Member before M_GroupMember. Tables that are not keyed
        ' by the tag, such as M_Zone or T_Promo, have to be cleared through their DELETE_ calls
        ' instead.
        For Each tc As String In tableCols
            da_ExecSQL("DELETE FROM " & Split(tc, ".")(0) & " WHERE " & Split(tc, ".")(1) & " LIKE " & Q(m_strTag & "%"))
        Next
    End Sub

    <Fact>
    Public Sub CodeAndNameMastersAreAddedEditedFoundAndDeleted()
        ' Region, SubRegion, Bank, Branch Category, Item Category, Card Type, EDC, Salesman, Coupon
        ' Group, Member: INSERT_x(template row) / GET_x(id) / UPDATE_x / DELETE_x(id), as their forms call them.
        Dim id As String = m_strTag & "X"
        ' Holds the delete checks; each job adds one as it finishes. They run only after every
        ' master exists, so the sub-region still points at a live region while it is inserted and
        ' updated.
        Dim deletes As New List(Of Action)
        ' One add, find, edit, find, delete round trip for any table whose record is a code and a
        ' name. The caller passes the four clsMaster calls as delegates, and extra supplies the
        ' remaining column pairs the form fills.
        Dim Job = Sub(table As String, idCol As String, nameCol As String, extra As Object(), ins As Func(Of DataSet, Boolean),
                      upd As Func(Of DataSet, Boolean), find As Func(Of String, DataSet), del As Func(Of String, Boolean))
                      ' kv holds the ID pair first and the name pair second, so index 3 is the
                      ' name value the edit rewrites. The extra pairs come after it and stay
                      ' unchanged.
                      Dim kv As New List(Of Object)({idCol, id, nameCol, "First " & table})
                      kv.AddRange(extra)
                      Assert.True(ins(Row(table, kv.ToArray())), table & " insert")
                      ' Concatenating with "" turns a DBNull into an empty string before Trim, so
                      ' a missing name fails the comparison instead of throwing.
                      Assert.Equal("First " & table, Trim(find(id).Tables(0).Rows(0)(nameCol) & ""))
                      ' The edit sends the same key with only the name changed. The next find must
                      ' show the new name, and the following count of 1 shows UPDATE replaced the
                      ' row instead of adding a second one.
                      kv(3) = "Second " & table
                      Assert.True(upd(Row(table, kv.ToArray())), table & " update")
                      Assert.Equal("Second " & table, Trim(find(id).Tables(0).Rows(0)(nameCol) & ""))
                      Assert.Equal(1, RowCount(find(id)))
                      ' Insert(0) puts each new check in front, so they run in reverse order of
                      ' creation: member first and region last. Each lambda captures its own table
                      ' and id. AndAlso skips the find when the delete already failed.
                      deletes.Insert(0, Sub() Assert.True(del(id) AndAlso RowCount(find(id)) = 0, table & " delete"))   ' sub-region before region
                  End Sub
        Try
            ' The GET_ calls are wrapped in lambdas while the others pass AddressOf. The Job
            ' signature takes a Func(Of String, DataSet) with exactly one argument.
            Job("M_Region", "RegionID", "RegionName", {}, AddressOf objMaster.INSERT_REGION, AddressOf objMaster.UPDATE_REGION, Function(x) objMaster.GET_REGION(x), AddressOf objMaster.DELETE_REGION)
            ' This must follow the region job: its row names that region's ID, and the reversed
            ' deletes remove the sub-region before the region.
            Job("M_SubRegion", "SubRegionID", "SubRegionName", {"RegionID", id}, AddressOf objMaster.INSERT_SUBREGION, AddressOf objMaster.UPDATE_SUBREGION,
                Function(x) objMaster.GET_SUBREGION(x), AddressOf objMaster.DELETE_SUBREGION)
            Job("M_Bank", "BankID", "BankName", {}, AddressOf objMaster.INSERT_BANK, AddressOf objMaster.UPDATE_BANK, Function(x) objMaster.GET_BANK(x), AddressOf objMaster.DELETE_BANK)
            Job("M_BranchCategory", "CategoryId", "CategoryName", {}, AddressOf objMaster.INSERT_BRANCHCATEGORY, AddressOf objMaster.UPDATE_BRANCHCATEGORY,
                Function(x) objMaster.GET_BRANCHCATEGORY(x), AddressOf objMaster.DELETE_BRANCHCATEGORY)
            Job("I_ItemCategory", "CategoryID", "CategoryName", {"CategoryType", "", "KomisiSalesmanRate", 1, "KomisiSalesmanAmount", 0},
                AddressOf objMaster.INSERT_ITEMCATEGORY, AddressOf objMaster.UPDATE_ITEMCATEGORY, Function(x) objMaster.GET_ITEMCATEGORY(x), AddressOf objMaster.DELETE_ITEMCATEGORY)
            ' For card types the column passed as the name is SpecialCode, so that is the value
            ' the insert and edit checks compare.
            Job("M_CardType", "CardType", "SpecialCode", {"Remark", ""}, AddressOf objMaster.INSERT_CARDTYPE, AddressOf objMaster.UPDATE_CARDTYPE,
                Function(x) objMaster.GET_CARDTYPE(x), AddressOf objMaster.DELETE_CARDTYPE)
            Job("M_EDC", "EDCId", "EDCName", {"Active", 1}, AddressOf objMaster.INSERT_EDC, AddressOf objMaster.UPDATE_EDC, Function(x) objMaster.GET_EDC(x), AddressOf objMaster.DELETE_EDC)
            Job("M_Salesman", "SalesmanId", "SalesmanName", {"NoKTP", "1", "Address", "A", "Email", "", "Phone1", "", "Phone2", ""},
                AddressOf objMaster.INSERT_SALESMAN, AddressOf objMaster.UPDATE_SALESMAN, Function(x) objMaster.GET_SALESMAN(x), AddressOf objMaster.DELETE_SALESMAN)
            Job("M_CouponGroup", "CouponGroupID", "CouponGroupName", {"Multiple", 0}, AddressOf objMaster.INSERT_COUPONGROUP, AddressOf objMaster.UPDATE_COUPONGROUP,
                Function(x) objMaster.GET_COUPONGROUP(x), AddressOf objMaster.DELETE_COUPONGROUP)
            ' The member's BarcodeNo reuses the key and GroupMemberID is empty. Expiry is one year
            ' on, and the birth date is a fixed literal.
            Job("M_Member", "MemberID", "MemberName", {"BarcodeNo", id, "GroupMemberID", "", "RegisterDate", Today, "ExpDate", Today.AddYears(1),
                "BirthDate", #1/1/1990#, "KTPNo", "", "Address", "", "Phone", "", "Mobile", "", "Email", "", "DiscountRate", 5, "Plafond", 0,
                "CountPoint", 0, "Deposit", 0, "Credit", 0, "Active", 1}, AddressOf objMaster.INSERT_MEMBER, AddressOf objMaster.UPDATE_MEMBER,
                Function(x) objMaster.GET_MEMBER(x), AddressOf objMaster.DELETE_MEMBER)
            ' Runs the deferred delete checks in list order, which is the reverse of creation.
            ' Each check asserts both that the delete succeeded and that a find then returns no
            ' rows.
            deletes.ForEach(Sub(d) d())
        Finally
            ' Runs even when an assertion above stopped the test early, removing whatever was left
            ' under the tag, children before parents.
            Purge("M_Member.MemberID", "M_CouponGroup.CouponGroupID", "M_Salesman.SalesmanId", "M_EDC.EDCId", "M_CardType.CardType",
                  "I_ItemCategory.CategoryID", "M_BranchCategory.CategoryId", "M_Bank.BankID", "M_SubRegion.SubRegionID", "M_Region.RegionID")
        End Try
    End Sub

    <Fact>
    Public Sub UnitsOfMeasureAndIsmartItemsAreAddedAndDeleted()
        ' frmMas_UOM only adds and deletes; frmMas_IsmartItem keys a row by product, voucher type and amount.
        Try
            ' The UOM key is the bare tag with no suffix. The form only adds and deletes units, so
            ' there is no edit step here.
            Assert.True(objMaster.INSERT_UOM(Row("I_UnitOfMeasure", "UOM", m_strTag)))
            Assert.Equal(1, RowCount(objMaster.GET_UOM(m_strTag)))
            Assert.True(objMaster.DELETE_UOM(m_strTag))
            Assert.Equal(0, RowCount(objMaster.GET_UOM(m_strTag)))
            ' Pairs by index: 0 Product, 2 Type, 4 VoucherType, 6 VoucherTypeDesc. Index 7, the
            ' description value, is what the edit below rewrites.
            Dim kv() As Object = {"Product", m_strTag, "Type", "PULSA", "VoucherType", "V10", "VoucherTypeDesc", "Ten", "Amount", 10000,
                                  "ItemID", "", "StsActive", 1}
            Assert.True(objMaster.INSERT_ISMARTITEM(Row("M_IsmartItem", kv)))
            ' A second voucher under the same product. After the V10 row is deleted it must still
            ' be found, which shows the delete is narrowed by voucher and amount and not by
            ' product alone.
            Assert.True(objMaster.INSERT_ISMARTITEM(Row("M_IsmartItem", "Product", m_strTag, "Type", "PULSA", "VoucherType", "V20", "VoucherTypeDesc", "Twenty",
                                                 "Amount", 20000, "ItemID", "", "StsActive", 1)))
            kv(7) = "Ten thousand"
            Assert.True(objMaster.UPDATE_ISMARTITEM(Row("M_IsmartItem", kv)))
            ' The row is read back by product and voucher type to check that the edit changed only
            ' the description.
            Assert.Equal("Ten thousand", Trim(objMaster.GET_ISMARTITEM(m_strTag, "", "V10").Tables(0).Rows(0)("VoucherTypeDesc") & ""))
            Assert.True(objMaster.DELETE_ISMARTITEM(m_strTag, "V10", 10000))
            Assert.Equal(1, RowCount(objMaster.GET_ISMARTITEM(m_strTag)))   ' only the V10 row is gone
            ' Removes the remaining voucher so that nothing of the product is left for Purge.
            Assert.True(objMaster.DELETE_ISMARTITEM(m_strTag, "V20", 20000))
        Finally
            Purge("M_IsmartItem.Product", "I_UnitOfMeasure.UOM")
        End Try
    End Sub

    <Fact>
    Public Sub DeleteIsRefusedWhileTheCodeIsStillInUse()
        ' One key each for region, sub-region, branch, category and member group. The category key
        ' equals the one NewItem always assigns, so the item made below lies in this category.
        Dim reg As String = m_strTag & "R", sr As String = m_strTag & "S", br As String = m_strTag & "B", cat As String = m_strTag & "C", grp As String = m_strTag & "G"
        Try
            ' These records build three chains of use: region, sub-region, branch; category, item;
            ' member group, member. Each parent then has a dependant when its delete is tried.
            Assert.True(objMaster.INSERT_REGION(Row("M_Region", "RegionID", reg, "RegionName", "R")))
            Assert.True(objMaster.INSERT_SUBREGION(Row("M_SubRegion", "SubRegionID", sr, "SubRegionName", "S", "RegionID", reg)))
            ' The store is saved with an empty M_BranchDetail template, so it serves no other
            ' branch and only its sub-region link matters here.
            Assert.True(objMaster.INSERT_BRANCH1(BranchRow(br, "Store " & m_strTag, "STORE", sr), pc_GetDSTemplate("M_BranchDetail")))
            Assert.True(objMaster.INSERT_ITEMCATEGORY(Row("I_ItemCategory", "CategoryID", cat, "CategoryName", "C", "CategoryType", "",
                                                  "KomisiSalesmanRate", 0, "KomisiSalesmanAmount", 0)))
            Assert.True(NewItem(m_strTag & "I", "Item " & m_strTag))
            ' The group gets no access lines (empty M_AksesGroupMember), so its only use is the
            ' member added next.
            Assert.True(objMaster.INSERT_MEMBERGROUP(Row("M_GroupMember", "GroupMemberID", grp, "GroupMemberName", "G", "StsDefault", 0),
                                             pc_GetDSTemplate("M_AksesGroupMember")))
            Assert.True(objMaster.INSERT_MEMBER(Row("M_Member", "MemberID", m_strTag & "M", "MemberName", "M", "BarcodeNo", "", "GroupMemberID", grp,
                                            "RegisterDate", Today, "ExpDate", Today, "BirthDate", Today, "KTPNo", "", "Address", "",
                                            "Phone", "", "Mobile", "", "Email", "", "DiscountRate", 0, "Plafond", 0, "CountPoint", 0,
                                            "Deposit", 0, "Credit", 0, "Active", 1)))

            Assert.False(objMaster.DELETE_REGION(reg))          ' a sub-region lies in it
            Assert.False(objMaster.DELETE_SUBREGION(sr))        ' a branch lies in it
            Assert.False(objMaster.DELETE_ITEMCATEGORY(cat))    ' an item has it
            Assert.False(objMaster.DELETE_MEMBERGROUP(grp))     ' a member is in it
            ' Each refused delete must leave its record in place: one region, one sub-region, one
            ' category and one group give 1 + 1 + 1 + 1 = 4.
            Assert.Equal(4, RowCount(objMaster.GET_REGION(reg)) + RowCount(objMaster.GET_SUBREGION(sr)) + RowCount(objMaster.GET_ITEMCATEGORY(cat)) + RowCount(objMaster.GET_MEMBERGROUP(grp)))

            ' Removing the user first frees the parent. With And, the member delete runs before
            ' the group delete, left to right, and both always run.
            Assert.True(objMaster.DELETE_MEMBER(m_strTag & "M") And objMaster.DELETE_MEMBERGROUP(grp))
            Assert.True(objMaster.DELETE_ITEM(m_strTag & "I") And objMaster.DELETE_ITEMCATEGORY(cat))
            ' The branch, then the sub-region it lay in, then the region, so each delete happens
            ' after its last dependant is gone.
            Assert.True(objMaster.DELETE_BRANCH(br) And objMaster.DELETE_SUBREGION(sr) And objMaster.DELETE_REGION(reg))
            ' Checks the table directly, independent of GET_REGION.
            Assert.Equal(0, Count("SELECT COUNT(*) FROM M_Region WHERE RegionID=" & Q(reg)))
        Finally
            ' Includes I_ItemUnit because NewItem saved a PCS unit with the item.
            Purge("M_Member.MemberID", "M_GroupMember.GroupMemberID", "I_ItemUnit.ItemId", "I_Item.ItemId", "I_ItemCategory.CategoryID",
                  "M_Branch.BranchId", "M_SubRegion.SubRegionID", "M_Region.RegionID")
        End Try
    End Sub

    <Fact>
    Public Sub ItemIsSavedWithUnitsZonePricesAndRegionsAndCannotBeDeletedOnceItHasBranchPrices()
        Dim item As String = m_strTag & "I", zone As String = m_strTag & "Z", br As String = m_strTag & "B", reg As String = m_strTag & "R"
        Try
            ' The region gives the item a region line to save. The store has no sub-region because
            ' only its zone matters here.
            Assert.True(objMaster.INSERT_REGION(Row("M_Region", "RegionID", reg, "RegionName", "R")))
            Assert.True(objMaster.INSERT_BRANCH1(BranchRow(br, "Store " & m_strTag, "STORE", ""), pc_GetDSTemplate("M_BranchDetail")))
            ' Branches join a zone as M_Branch-shaped rows carrying the ZoneID. The zone starts
            ' with no item lines; the item's own save supplies the zone price.
            Assert.True(objMaster.INSERT_ZONE(Row("M_Zone", "ZoneID", zone, "ZoneName", "Z", "Active", 1), Row("M_Branch", "BranchId", br, "ZoneID", zone),
                                      pc_GetDSTemplate("I_ItemZone")))
            ' frmMas_Item: units from dg2, ticked zones with their price, ticked regions; then MappingZoneItem.
            Dim units As DataSet = UnitRow(UnitRow(pc_GetDSTemplate("I_ItemUnit"), item, "PCS", 1), item, "BOX", 12)
            ' A single zone line at 2500. The edit below changes this same row in place to 2750.
            Dim zones As DataSet = Row("I_ItemZone", "ItemId", item, "ZoneID", zone, "SellingPrice", 2500, "StsPO", 1, "StsSO", 1)
            ' The category is left empty here, unlike NewItem.
            Assert.True(objMaster.INSERT_ITEM(ItemRow(item, "Item " & m_strTag, "", "PCS"), units, zones, Row("I_ItemRegion", "ItemId", item, "RegionID", reg)))
            ' The form runs this procedure after saving an item. The SellingPrice checks on
            ' I_ItemDetail below expect it to carry the zone price to each branch of the zone,
            ' here br at 2500.
            da_ExecSQL2("exec MappingZoneItem " & Q(item))

            Assert.Equal("Item " & m_strTag, Trim(objMaster.GET_ITEM(item).Tables(0).Rows(0)("ItemName") & ""))
            Assert.Equal(12.0, CDbl(objMaster.GET_ITEMUNIT(item, "BOX").Tables(0).Rows(0)("Factor")))
            Assert.Equal(1, RowCount(objMaster.GET_ITEMREGION(item, True)))
            Assert.Equal(2500.0, CDbl(Scalar("SELECT SellingPrice FROM I_ItemDetail WHERE ItemId=" & Q(item) & " AND BranchID=" & Q(br))))

            ' Edit replaces units, zones and regions; the new zone price reaches the branch.
            zones.Tables(0).Rows(0)("SellingPrice") = 2750
            ' The edit sends only the PCS unit and an empty region template, so afterwards the
            ' item must have one unit and no region: BOX and the region line are replaced, not
            ' kept.
            Assert.True(objMaster.UPDATE_ITEM(ItemRow(item, "Item B " & m_strTag, "", "PCS"), UnitRow(pc_GetDSTemplate("I_ItemUnit"), item, "PCS", 1),
                                      zones, pc_GetDSTemplate("I_ItemRegion")))
            ' Run again so the new zone price reaches the branch's I_ItemDetail row.
            da_ExecSQL2("exec MappingZoneItem " & Q(item))
            Assert.Equal("Item B " & m_strTag, Trim(objMaster.GET_ITEM(item).Tables(0).Rows(0)("ItemName") & ""))
            Assert.Equal(1, RowCount(objMaster.GET_ITEMUNIT(item)))
            Assert.Equal(0, RowCount(objMaster.GET_ITEMREGION(item, True)))
            Assert.Equal(2750.0, CDbl(Scalar("SELECT SellingPrice FROM I_ItemDetail WHERE ItemId=" & Q(item) & " AND BranchID=" & Q(br))))

            Assert.False(objMaster.DELETE_ITEM(item))           ' a branch carries it
            Assert.Equal(1, RowCount(objMaster.GET_ITEM(item)))
            ' Clearing the branch prices is what lets the next delete go through. The later count
            ' of 0 units shows DELETE_ITEM also removes the item's units.
            Exec("DELETE FROM I_ItemDetail WHERE ItemId=" & Q(item))
            Assert.True(objMaster.DELETE_ITEM(item))
            Assert.Equal(0, RowCount(objMaster.GET_ITEM(item)))
            Assert.Equal(0, RowCount(objMaster.GET_ITEMUNIT(item)))
        Finally
            ' The result is not checked: the zone may already be gone if the test stopped early,
            ' and M_Zone is not keyed for Purge.
            objMaster.DELETE_ZONE(zone)
            Purge("I_ItemDetail.ItemId", "I_ItemUnit.ItemId", "I_ItemZone.ItemId", "I_ItemRegion.ItemId", "I_Item.ItemId", "M_Branch.BranchId", "M_Region.RegionID")
        End Try
    End Sub

    <Fact>
    Public Sub ZoneLinksBranchesAndItemPricesAndMapsThePricesToItsBranches()
        ' One item and two stores. Only b1 is in the zone at first; the edit moves the zone to b2.
        Dim item As String = m_strTag & "I", zone As String = m_strTag & "Z", b1 As String = m_strTag & "B1", b2 As String = m_strTag & "B2"
        Try
            Assert.True(NewItem(item, "Item " & m_strTag))
            For Each b As String In {b1, b2}
                Assert.True(objMaster.INSERT_BRANCH1(BranchRow(b, "Store " & b, "STORE", ""), pc_GetDSTemplate("M_BranchDetail")))
            Next
            ' frmMas_Zone: zone row, ticked branches as M_Branch rows, ticked items with price; then MappingZone.
            Assert.True(objMaster.INSERT_ZONE(Row("M_Zone", "ZoneID", zone, "ZoneName", "Zone " & m_strTag, "Active", 1), Row("M_Branch", "BranchId", b1, "ZoneID", zone),
                                      Row("I_ItemZone", "ItemId", item, "ZoneID", zone, "SellingPrice", 2000, "StsSO", 1, "StsPO", 1)))
            da_ExecSQL2("exec MappingZone " & Q(zone))
            Assert.Equal(1, RowCount(objMaster.GET_ZONE(zone)))
            Assert.Equal(2000.0, CDbl(Scalar("SELECT SellingPrice FROM I_ItemDetail WHERE ItemId=" & Q(item) & " AND BranchID=" & Q(b1))))

            ' Edit: b1 unticked, b2 ticked, new price.
            Assert.True(objMaster.UPDATE_ZONE(Row("M_Zone", "ZoneID", zone, "ZoneName", "Zone 2 " & m_strTag, "Active", 1), Row("M_Branch", "BranchId", b2, "ZoneID", zone),
                                      Row("I_ItemZone", "ItemId", item, "ZoneID", zone, "SellingPrice", 2600, "StsSO", 1, "StsPO", 1)))
            da_ExecSQL2("exec MappingZone " & Q(zone))
            Dim dsBranch As DataSet = objMaster.GET_ZONE_BRANCH(zone, True)
            Assert.Equal(1, RowCount(dsBranch))
            Assert.Equal(b2, Trim(dsBranch.Tables(0).Rows(0)("BranchId") & ""))
            Assert.Equal("Zone 2 " & m_strTag, Trim(objMaster.GET_ZONE(zone).Tables(0).Rows(0)("ZoneName") & ""))
            Assert.Equal(1, Count("SELECT COUNT(*) FROM I_ItemZone WHERE ZoneID=" & Q(zone)))
            Assert.Equal(2600.0, CDbl(Scalar("SELECT SellingPrice FROM I_ItemDetail WHERE ItemId=" & Q(item) & " AND BranchID=" & Q(b2))))

            Assert.True(objMaster.DELETE_ZONE(zone))
            Assert.Equal(0, RowCount(objMaster.GET_ZONE(zone)))
            ' The branch links are checked in M_BranchZone, although they are handed to
            ' INSERT_ZONE and UPDATE_ZONE as M_Branch-shaped rows. Both the item lines and these
            ' links must be gone after the delete.
            Assert.Equal(0, Count("SELECT COUNT(*) FROM I_ItemZone WHERE ZoneID=" & Q(zone)) + Count("SELECT COUNT(*) FROM M_BranchZone WHERE ZoneID=" & Q(zone)))
        Finally
            ' A second delete after a successful one; its result is ignored, and it only matters
            ' when the test stopped early.
            objMaster.DELETE_ZONE(zone)
            Purge("I_ItemDetail.ItemId", "I_ItemUnit.ItemId", "I_ItemZone.ItemId", "I_ItemRegion.ItemId", "I_Item.ItemId", "M_Branch.BranchId", "M_Region.RegionID")
        End Try
    End Sub

    <Fact>
    Public Sub StoresWarehousesAndBranchGroupsAreSavedAndTheBranchSearchesFilterThem()
        ' Three stores (s3 will be inactive), one warehouse, one office, a sub-region and a branch
        ' group. All of them start with the tag, so the searches below can filter by it.
        Dim sr As String = m_strTag & "S", s1 As String = m_strTag & "S1", s2 As String = m_strTag & "S2", s3 As String = m_strTag & "S3", wh As String = m_strTag & "W",
            ho As String = m_strTag & "O", grp As String = m_strTag & "G"
        ' The test changes the application's BranchID setting to act as a store or as the office,
        ' so the old value is kept here and put back first in Finally.
        Dim strOldBranch As String = Global.QuadeTo.My.MySettings.Default.BranchID
        ' Builds a single M_BranchDetail row saying warehouse wh serves the given store, with its
        ' weekday flags.
        Dim Detail = Function(store As String) Row("M_BranchDetail", "BranchWarehouseID", wh, "BranchStoreID", store, "Monday", 1, "Tuesday", 0,
                                                    "Wednesday", 1, "Thurday", 0, "Friday", 1, "Saturday", 0, "Sunday", 0)
        Try
            ' The sub-region name begins with "Sub " & tag, which is what the sub-region-name
            ' search below matches.
            Assert.True(objMaster.INSERT_SUBREGION(Row("M_SubRegion", "SubRegionID", sr, "SubRegionName", "Sub " & m_strTag, "RegionID", "")))
            Assert.True(objMaster.INSERT_BRANCH1(BranchRow(s1, "Store 1", "STORE", sr), pc_GetDSTemplate("M_BranchDetail")))
            Assert.True(objMaster.INSERT_BRANCH1(BranchRow(s2, "Store 2", "STORE", sr), pc_GetDSTemplate("M_BranchDetail")))
            Assert.True(objMaster.INSERT_BRANCH1(BranchRow(s3, "Store 3", "STORE", sr, 0), pc_GetDSTemplate("M_BranchDetail")))
            Assert.True(objMaster.INSERT_BRANCH1(BranchRow(ho, "Office", "OFFICE", sr), pc_GetDSTemplate("M_BranchDetail")))
            ' The warehouse is saved with one detail row saying it serves s1, which GET_BRANCHDET
            ' then returns.
            Assert.True(objMaster.INSERT_BRANCH1(BranchRow(wh, "Warehouse", "WAREHOUSE", sr), Detail(s1)))
            Assert.Equal(1, RowCount(objMaster.GET_BRANCHDET(wh, True)))

            ' Store list of frmMas_BranchST (type filter, active only) and the warehouse edit that
            ' replaces the stores it serves.
            Assert.Equal(3, RowCount(objMaster.GET_BRANCH1("", "", "STORE", "", "", m_strTag)))
            Assert.Equal(2, RowCount(objMaster.GET_BRANCH1("", "1", "STORE", "", "", m_strTag)))
            Dim dsWh As DataSet = BranchRow(wh, "Warehouse 2", "WAREHOUSE", sr)
            ' The warehouse edit sends Detail(s2) and an empty I_ItemDetail template. Afterwards
            ' the warehouse has one detail row naming s2, so the served stores are replaced and s1
            ' is no longer served.
            Assert.True(objMaster.UPDATE_BRANCH1(dsWh, Detail(s2), pc_GetDSTemplate("I_ItemDetail")))
            Assert.Equal("Warehouse 2", Trim(objMaster.GET_BRANCH1(wh).Tables(0).Rows(0)("BranchName") & ""))
            Assert.Equal(1, Count("SELECT COUNT(*) FROM M_BranchDetail WHERE BranchWarehouseID=" & Q(wh)))
            Assert.Equal(s2, Trim(Scalar("SELECT BranchStoreID FROM M_BranchDetail WHERE BranchWarehouseID=" & Q(wh)) & ""))

            ' Branch group: s1 first, the edit makes it s1 and s2.
            Dim hdr As DataSet = Row("M_BranchGroup", "BranchGroupID", grp, "BranchGroupName", "Group " & m_strTag, "ServiceCharge", 0, "PPN", 10,
                                     "PB1", 0, "StsQueue", 0, "StsIsmart", 0)
            Assert.True(objMaster.INSERT_BRANCHGROUP(hdr, Row("M_BranchGrouping", "BranchGroupID", grp, "BranchID", s1)))
            ' hdr is reused unchanged. The lines go from {s1} to {s1, s2}, and the count of 2
            ' shows the old line was replaced and not kept beside a duplicate.
            Assert.True(objMaster.UPDATE_BRANCHGROUP(hdr, Add(Row("M_BranchGrouping", "BranchGroupID", grp, "BranchID", s1), "BranchGroupID", grp, "BranchID", s2)))
            Assert.Equal(2, Count("SELECT COUNT(*) FROM M_BranchGrouping WHERE BranchGroupID=" & Q(grp)))
            ' A second group holding only the warehouse, so the warehouse belongs to a group that
            ' contains no store.
            Assert.True(objMaster.INSERT_BRANCHGROUP(Row("M_BranchGroup", "BranchGroupID", grp & "2", "BranchGroupName", "Group 2 " & m_strTag, "ServiceCharge", 0,
                                                 "PPN", 10, "PB1", 0, "StsQueue", 0, "StsIsmart", 0), Row("M_BranchGrouping", "BranchGroupID", grp & "2", "BranchID", wh)))

            ' frmSearch_Branch: active only, by type, by the reference branch's groups and warehouses, warehouses only.
            Assert.Equal(4, RowCount(objMaster.GET_BRANCH_SEARCH("", m_strTag)))
            Assert.Equal(4, RowCount(objMaster.GET_BRANCH_SEARCH("", "Sub " & m_strTag)))   ' matched by sub-region name
            ' Only s1 and s2: s3 is a store too, but inactive.
            Assert.Equal(2, RowCount(objMaster.GET_BRANCH_SEARCH("STORE", m_strTag)))
            ' With s1 as the reference branch, its group gives s1 and s2; the warehouse serves s2
            ' and not s1, so there are 2. With s2 it is s1, s2 plus the warehouse, 3.
            Assert.Equal(2, RowCount(objMaster.GET_BRANCH_SEARCH("", m_strTag, s1, True, False)))
            Assert.Equal(3, RowCount(objMaster.GET_BRANCH_SEARCH("", m_strTag, s2, True, False)))   ' plus the warehouse serving s2
            ' The last flag asks for warehouses only, leaving wh alone among the tagged branches.
            Dim dsLock As DataSet = objMaster.GET_BRANCH_SEARCH("", m_strTag, "", False, True)
            Assert.Equal(1, RowCount(dsLock))
            Assert.Equal(wh, Trim(dsLock.Tables(0).Rows(0)("BranchId") & ""))

            ' GET_BRANCH1 forced local: a store or warehouse program sees only itself.
            Global.QuadeTo.My.MySettings.Default.BranchID = s1
            Assert.Equal(1, RowCount(objMaster.GET_BRANCH1("", "", "", "", "", m_strTag, "", "", True)))
            Global.QuadeTo.My.MySettings.Default.BranchID = ho
            Assert.Equal(5, RowCount(objMaster.GET_BRANCH1("", "", "", "", "", m_strTag, "", "", True)))

            ' Deleting the group also removes its grouping lines, checked by the count of 0 below.
            Assert.True(objMaster.DELETE_BRANCHGROUP(grp))
            Assert.Equal(0, Count("SELECT COUNT(*) FROM M_BranchGrouping WHERE BranchGroupID=" & Q(grp)))
            ' s3 is in no group and serves no warehouse, so its delete is expected to succeed.
            Assert.True(objMaster.DELETE_BRANCH(s3))
            Assert.Equal(0, RowCount(objMaster.GET_BRANCH1(s3)))
        Finally
            ' Restored before any cleanup so that no later test sees s1 or the office as the
            ' current branch.
            Global.QuadeTo.My.MySettings.Default.BranchID = strOldBranch
            ' Both groups are deleted through clsMaster because M_BranchGroup is not in the Purge
            ' list. The results are ignored since the first group is normally already gone.
            objMaster.DELETE_BRANCHGROUP(grp) : objMaster.DELETE_BRANCHGROUP(grp & "2")
            ' M_BranchDetail is purged by warehouse ID; its only rows here have wh as the
            ' warehouse.
            Purge("M_BranchDetail.BranchWarehouseID", "M_Branch.BranchId", "M_SubRegion.SubRegionID")
        End Try
    End Sub

    <Fact>
    Public Sub UserTakesItsRightsFromItsAccessGroupWhichCannotBeDeletedWhileHeld()
        Dim ag As String = m_strTag & "A", usr As String = m_strTag & "U"
        ' Two rights lines for the group. frmMas_Region has view, insert and update, with delete
        ' set by del. frmMas_Item has every right at 0. Rights(0) and Rights(1) differ only in the
        ' region's delete right.
        Dim Rights = Function(del As Integer) Add(Add(pc_GetDSTemplate("M_AksesGroupDetail"), "AccessGroupID", ag, "FormName", "frmMas_Region",
                                                      "AccessView", 1, "AccessInsert", 1, "AccessUpdate", 1, "AccessDelete", del, "AccessPrint", 0,
                                                      "AccessApprove", 0, "AccessSpecial", 0),
                                                  "AccessGroupID", ag, "FormName", "frmMas_Item", "AccessView", 0, "AccessInsert", 0,
                                                  "AccessUpdate", 0, "AccessDelete", 0, "AccessPrint", 0, "AccessApprove", 0, "AccessSpecial", 0)
        ' The password is stored through pc_Encryption, and the login check below passes
        ' pc_Encryption("pw") again, so both sides hold the same value.
        Dim UserRow = Function(name As String) Row("M_User", "UserId", usr, "Username", name, "Password", pc_Encryption("pw"), "JoinDate", Today,
                                                   "NoKTP", "", "Address", "", "Phone1", "", "Phone2", "", "Active", 1)
        Try
            Dim hdr As DataSet = Row("M_AksesGroup", "AccessGroupID", ag, "AccessGroupName", "Group " & m_strTag)
            Assert.True(objMaster.INSERT_ACCESSGRP(hdr, Rights(0)))
            ' The user is tied to the current BranchID and to access group ag. The login and
            ' rights checks below depend on both.
            Assert.True(objMaster.INSERT_USER(UserRow("User " & m_strTag), Row("M_UserBranch", "UserId", usr, "BranchID", BranchID),
                                      Row("M_UserAccessGroup", "UserId", usr, "AksesGroupCode", ag)))
            Assert.Equal(1, RowCount(objMaster.GET_USER("", usr)))
            Assert.Equal(1, RowCount(objMaster.GET_USERBRANCH(usr, True)))
            Assert.Equal(1, RowCount(New clsSystem().GET_USERLOGIN(BranchID, usr, pc_Encryption("pw"))))
            ' Insert is granted on frmMas_Region; delete is refused because Rights(0) set it to 0;
            ' even reading frmMas_Item is refused because its AccessView is 0.
            Assert.True(pc_IsUserValid(usr, "frmMas_Region", ProcessEnum.Enum_Insert, False))
            Assert.False(pc_IsUserValid(usr, "frmMas_Region", ProcessEnum.Enum_Delete, False))
            Assert.False(pc_IsUserValid(usr, "frmMas_Item", ProcessEnum.Enum_Read, False))

            ' Editing the group's rights reaches the user.
            Assert.True(objMaster.UPDATE_ACCESSGRP(hdr, Rights(1)))
            Assert.Equal(2, Count("SELECT COUNT(*) FROM M_AksesGroupDetail WHERE AccessGroupID=" & Q(ag)))
            Assert.True(pc_IsUserValid(usr, "frmMas_Region", ProcessEnum.Enum_Delete, False))

            Assert.False(objMaster.DELETE_ACCESSGRP(ag))        ' the user holds it
            Assert.Equal(1, RowCount(objMaster.GET_ACCESSGRP(ag)))

            ' The user edited without the group (and without branches) no longer holds it.
            Assert.True(objMaster.UPDATE_USER(UserRow("User B " & m_strTag), pc_GetDSTemplate("M_UserBranch"), pc_GetDSTemplate("M_UserAccessGroup")))
            Assert.Equal("User B " & m_strTag, Trim(objMaster.GET_USER("", usr).Tables(0).Rows(0)("Username") & ""))
            Assert.Equal(0, RowCount(objMaster.GET_USERBRANCH(usr, True)))
            Assert.False(pc_IsUserValid(usr, "frmMas_Region", ProcessEnum.Enum_Read, False))
            Assert.True(objMaster.DELETE_ACCESSGRP(ag))
            ' The group header and its rights lines must both be gone, giving 0 + 0.
            Assert.Equal(0, RowCount(objMaster.GET_ACCESSGRP(ag)) + Count("SELECT COUNT(*) FROM M_AksesGroupDetail WHERE AccessGroupID=" & Q(ag)))

            Assert.True(objMaster.DELETE_USER(usr))
            Assert.Equal(0, RowCount(objMaster.GET_USER("", usr)))
        Finally
            ' Link tables go before M_User, and rights lines before their group.
            Purge("M_UserBranch.UserId", "M_UserAccessGroup.UserId", "M_User.UserId", "M_AksesGroupDetail.AccessGroupID", "M_AksesGroup.AccessGroupID")
        End Try
    End Sub

    <Fact>
    Public Sub SupplierIsSavedWithPriceListAndAreasAndThePriceListIsReplacedOnEdit()
        ' The region and the sub-region share the key sr, in their own tables. The supplier area
        ' below uses sr for both.
        Dim sup As String = m_strTag & "P", i1 As String = m_strTag & "I1", i2 As String = m_strTag & "I2", sr As String = m_strTag & "S"
        ' Adds one price-list line valid from yesterday to 30 days on, so today falls inside it.
        ' It returns the DataSet, so nested calls build multi-line lists.
        Dim Price = Function(ds As DataSet, item As String, p As Double) Add(ds, "SupplierID", sup, "ItemId", item, "StartDate", Today.AddDays(-1),
                                                                            "EndDate", Today.AddDays(30), "DiscountRate", 0, "Price", p,
                                                                            "QtyMultiplyOrder", 1, "UOMOrder", "PCS")
        Dim SupRow = Function(name As String) Row("M_Supplier", "SupplierId", sup, "SupplierName", name, "RegisterDate", Today, "ContractDate", Today,
                                                  "PICName", "P", "Address", "A", "SubRegionID", sr, "Phone1", "", "Phone2", "", "Fax1", "", "Fax2", "",
                                                  "Email1", "", "Email2", "", "Email3", "", "NPWPNo", "", "NPWPName", "", "NPWPAddress", "",
                                                  "BankId", "", "NoRekening", "", "NamaRekening", "", "TermOfPayment", 30, "Discount", 0, "PPN", 10,
                                                  "Active", 1, "Remark", "")
        ' One area row, reused for the insert and the edit, naming sr as both sub-region and
        ' region.
        Dim Area = Row("M_SupplierArea", "SupplierId", sup, "SubRegionID", sr, "RegionID", sr, "Active", 1)
        Try
            Assert.True(objMaster.INSERT_REGION(Row("M_Region", "RegionID", sr, "RegionName", "R")))
            Assert.True(objMaster.INSERT_SUBREGION(Row("M_SubRegion", "SubRegionID", sr, "SubRegionName", "S", "RegionID", sr)))
            Assert.True(NewItem(i1, "Item 1 " & m_strTag) And NewItem(i2, "Item 2 " & m_strTag))
            ' The supplier is saved with a one-line price list (i1 at 1500) and its area in one
            ' call.
            Assert.True(objMaster.INSERT_SUPPLIER(SupRow("Supplier " & m_strTag), Price(pc_GetDSTemplate("M_PriceList"), i1, 1500), Area))
            Assert.Equal(1, RowCount(objMaster.GET_SUPPLIER(sup)))
            Assert.Equal(1500.0, CDbl(objMaster.GET_SUPPLIER_PRICELIST(sup).Tables(0).Rows(0)("Price")))
            Assert.Equal(1, RowCount(objMaster.GET_SUPPLIERAREA(sup, True)))

            ' frmSearch_Item for a supplier: its price-listed items that the branch carries.
            Exec("INSERT INTO I_ItemDetail (ItemId, BranchID, COGS, SellingPrice) VALUES (" & Q(i1) & ", " & Q(BranchID) & ", 0, 2000)")
            Dim dsFound As DataSet = objMaster.GET_ITEM_SEARCH("", "1", "", "", "", "", "", "", "", sup, Today, BranchID)
            Assert.Equal(1, RowCount(dsFound))
            Assert.Equal(i1, Trim(dsFound.Tables(0).Rows(0)("ItemId") & ""))

            ' Edit replaces the price list and the areas.
            Assert.True(objMaster.UPDATE_SUPPLIER(SupRow("Supplier B " & m_strTag), Price(pc_GetDSTemplate("M_PriceList"), i1, 1700), Area))
            Assert.Equal("Supplier B " & m_strTag, Trim(objMaster.GET_SUPPLIER(sup).Tables(0).Rows(0)("SupplierName") & ""))
            Assert.Equal(1, RowCount(objMaster.GET_SUPPLIER_PRICELIST(sup)))
            Assert.Equal(1700.0, CDbl(objMaster.GET_SUPPLIER_PRICELIST(sup).Tables(0).Rows(0)("Price")))
            Assert.Equal(1, Count("SELECT COUNT(*) FROM M_SupplierArea WHERE SupplierID=" & Q(sup)))

            ' Price List job: deleted, added anew, replaced on edit; then the pending automatic list swapped in.
            Assert.True(objMaster.DELETE_PRICELIST(sup))
            Assert.Equal(0, RowCount(objMaster.GET_SUPPLIER_PRICELIST(sup)))
            ' Two lines: i1 at 1800 and i2 at 900.
            Assert.True(objMaster.INSERT_PRICELIST(Price(Price(pc_GetDSTemplate("M_PriceList"), i1, 1800), i2, 900)))
            Assert.Equal(2, RowCount(objMaster.GET_SUPPLIER_PRICELIST(sup)))
            ' The edit sends only i1 at 1850. The supplier ends with that single line, so
            ' UPDATE_PRICELIST replaces the supplier's whole list and i2 is dropped.
            Assert.True(objMaster.UPDATE_PRICELIST(Price(pc_GetDSTemplate("M_PriceList"), i1, 1850)))
            Assert.Equal(1850.0, CDbl(objMaster.GET_SUPPLIER_PRICELIST(sup).Tables(0).Rows(0)("Price")))
            Assert.Equal(1, RowCount(objMaster.GET_SUPPLIER_PRICELIST(sup)))
            ' A pending automatic line for i2 at 950, saved with Active 0 and starting today.
            Exec("INSERT INTO M_PriceListAuto (SupplierID, ItemId, StartDate, EndDate, DiscountRate, Price, QtyMultiplyOrder, Active, UOMOrder) VALUES (" &
                  Q(sup) & ", " & Q(i2) & ", " & pc_StrToSQL(Today) & ", " & pc_StrToSQL(Today.AddDays(10)) & ", 0, 950, 1, 0, 'PCS')")
            ' After the swap the list holds only i2 at 950, and the automatic line now counts as
            ' Active = 1. It goes from 0 to 1 active rows.
            Assert.True(objMaster.UPDATE_PRICELIST_AUTO(sup))
            Dim dsList As DataSet = objMaster.GET_SUPPLIER_PRICELIST(sup)
            Assert.Equal(1, RowCount(dsList))
            Assert.Equal(950.0, CDbl(dsList.Tables(0).Rows(0)("Price")))
            Assert.Equal(1, Count("SELECT COUNT(*) FROM M_PriceListAuto WHERE Active=1 AND SupplierID=" & Q(sup)))

            Assert.True(objMaster.DELETE_SUPPLIER(sup))
            ' The supplier, its price list and its areas must all be gone, giving 0 + 0 + 0.
            Assert.Equal(0, RowCount(objMaster.GET_SUPPLIER(sup)) + RowCount(objMaster.GET_SUPPLIER_PRICELIST(sup)) + Count("SELECT COUNT(*) FROM M_SupplierArea WHERE SupplierID=" & Q(sup)))
        Finally
            ' Also clears the automatic price line and the I_ItemDetail row that were written
            ' directly with SQL.
            Purge("M_PriceListAuto.SupplierID", "M_PriceList.SupplierID", "M_SupplierArea.SupplierID", "M_Supplier.SupplierId", "M_SubRegion.SubRegionID",
                  "M_Region.RegionID", "I_ItemDetail.ItemId", "I_ItemUnit.ItemId", "I_ItemZone.ItemId", "I_ItemRegion.ItemId", "I_Item.ItemId")
        End Try
    End Sub

    <Fact>
    Public Sub CustomerEditSavesTheEditedDetails()
        Dim cust As String = m_strTag & "C"
        ' The same DataSet serves the insert and, after its row is changed in place, the edit.
        ' UPDATE_CUSTOMER has to take the changed name and the credit limit of 2,500,000 from that
        ' row.
        Dim CustRow As DataSet = CustomerRow(cust)
        Try
            ' The customer is saved with no branches (empty M_CustomerBranch template), so only
            ' the header is at stake here.
            Assert.True(objMaster.INSERT_CUSTOMER(CustRow, pc_GetDSTemplate("M_CustomerBranch")))
            CustRow.Tables(0).Rows(0)("CustomerName") = "Renamed " & m_strTag
            CustRow.Tables(0).Rows(0)("Plafond") = 2500000
            Assert.True(objMaster.UPDATE_CUSTOMER(CustRow, pc_GetDSTemplate("M_CustomerBranch")))
            Dim dr As DataRow = objMaster.GET_CUSTOMER(cust).Tables(0).Rows(0)
            Assert.Equal("Renamed " & m_strTag, Trim(dr("CustomerName") & ""))
            Assert.Equal(2500000.0, CDbl(dr("Plafond")))
        Finally
            Purge("M_CustomerBranch.CustomerId", "M_Customer.CustomerId")
        End Try
    End Sub

    <Fact>
    Public Sub CustomerIsSavedWithItsBranchesAndEditReplacesTheBranches()
        Dim cust As String = m_strTag & "C"
        Dim CustRow As DataSet = CustomerRow(cust)
        Try
            ' Saved with one branch line, for the current BranchID.
            Assert.True(objMaster.INSERT_CUSTOMER(CustRow, Row("M_CustomerBranch", "CustomerId", cust, "BranchId", BranchID)))
            Assert.Equal(1, RowCount(objMaster.GET_CUSTOMER(cust)))
            Assert.Equal(1, Count("SELECT COUNT(*) FROM M_CustomerBranch WHERE CustomerId=" & Q(cust)))
            ' The edit names tag & "B", a branch this test never creates. The one line left holds
            ' that ID, shown by MAX and a count of 1, so the old branch line was replaced.
            Assert.True(objMaster.UPDATE_CUSTOMER(CustRow, Row("M_CustomerBranch", "CustomerId", cust, "BranchId", m_strTag & "B")))
            Assert.Equal(m_strTag & "B", Trim(Scalar("SELECT MAX(BranchId) FROM M_CustomerBranch WHERE CustomerId=" & Q(cust)) & ""))
            Assert.Equal(1, Count("SELECT COUNT(*) FROM M_CustomerBranch WHERE CustomerId=" & Q(cust)))
            Assert.True(objMaster.DELETE_CUSTOMER(cust))
            Assert.Equal(0, RowCount(objMaster.GET_CUSTOMER(cust)) + Count("SELECT COUNT(*) FROM M_CustomerBranch WHERE CustomerId=" & Q(cust)))
        Finally
            Purge("M_CustomerBranch.CustomerId", "M_Customer.CustomerId")
        End Try
    End Sub

    <Fact>
    Public Sub MemberGroupsItemGroupsAndBillsOfMaterialReplaceTheirLinesOnEdit()
        Dim g1 As String = m_strTag & "G1", g2 As String = m_strTag & "G2", ig As String = m_strTag & "IG", i1 As String = m_strTag & "I1", i2 As String = m_strTag & "I2", bom As String = m_strTag & "BM"
        ' Making a group the default is expected to clear the flag on other groups; g1 is checked
        ' for exactly that. The groups that were default before the test are therefore noted here
        ' and set back in Finally.
        Dim oldDefaults As DataSet = da_GetDS("SELECT GroupMemberID FROM M_GroupMember WHERE StsDefault=1")
        Dim Grp = Function(id As String, def As Integer) Row("M_GroupMember", "GroupMemberID", id, "GroupMemberName", "Group " & id, "StsDefault", def)
        Try
            ' Member group: access groups replaced; only one group is the default.
            Assert.True(objMaster.INSERT_MEMBERGROUP(Grp(g1, 1), Row("M_AksesGroupMember", "GroupMemberID", g1, "AccessGroupID", "AG1")))
            Assert.True(objMaster.INSERT_MEMBERGROUP(Grp(g2, 0), pc_GetDSTemplate("M_AksesGroupMember")))
            ' g2 becomes the default with two access lines. The checks after it expect g2 to hold
            ' 2 lines and g1's StsDefault to drop from 1 to 0.
            Assert.True(objMaster.UPDATE_MEMBERGROUP(Grp(g2, 1), Add(Row("M_AksesGroupMember", "GroupMemberID", g2, "AccessGroupID", "AG1"), "GroupMemberID", g2, "AccessGroupID", "AG2")))
            Assert.Equal(2, Count("SELECT COUNT(*) FROM M_AksesGroupMember WHERE GroupMemberID=" & Q(g2)))
            Assert.Equal(0, CInt(objMaster.GET_MEMBERGROUP(g1).Tables(0).Rows(0)("StsDefault")))
            Assert.Equal(1, CInt(objMaster.GET_MEMBERGROUP(g2).Tables(0).Rows(0)("StsDefault")))
            ' Saving g1 with an empty line template must leave it with no access lines at all.
            Assert.True(objMaster.UPDATE_MEMBERGROUP(Grp(g1, 0), pc_GetDSTemplate("M_AksesGroupMember")))
            Assert.Equal(0, Count("SELECT COUNT(*) FROM M_AksesGroupMember WHERE GroupMemberID=" & Q(g1)))
            Assert.True(objMaster.DELETE_MEMBERGROUP(g1) And objMaster.DELETE_MEMBERGROUP(g2))
            Assert.Equal(0, RowCount(objMaster.GET_MEMBERGROUP(g2)))

            ' Item group, found by frmSearch_ItemGroup's search; its items replaced on edit.
            Assert.True(NewItem(i1, "Item 1 " & m_strTag) And NewItem(i2, "Item 2 " & m_strTag) And NewItem(bom, "Bom " & m_strTag))
            Dim hdr As DataSet = Row("I_ItemGroup", "ItemGroupID", ig, "ItemGroupName", "Item group " & m_strTag)
            Assert.True(objMaster.INSERT_ITEMGROUP(hdr, Row("I_ItemGrouping", "ItemGroupID", ig, "ItemId", i1)))
            Assert.Equal(1, RowCount(objMaster.GET_ITEMGROUP("", "", "", "Item group " & m_strTag)))
            ' The edit sends i1 and i2. The result of 2 rows, not 3, shows the original i1 line
            ' was replaced.
            Assert.True(objMaster.UPDATE_ITEMGROUP(hdr, Add(Row("I_ItemGrouping", "ItemGroupID", ig, "ItemId", i1), "ItemGroupID", ig, "ItemId", i2)))
            Assert.Equal(2, RowCount(objMaster.GET_ITEMGRPING(ig, True)))
            Assert.True(objMaster.DELETE_ITEMGROUP(ig))
            Assert.Equal(0, RowCount(objMaster.GET_ITEMGROUP(ig)) + Count("SELECT COUNT(*) FROM I_ItemGrouping WHERE ItemGroupID=" & Q(ig)))

            ' BOM: frmMas_BOM saves the component lines of an item (edit mode), replacing the old ones.
            Dim Lines = Function(src() As String)
                            Dim ds As DataSet = pc_GetDSTemplate("I_BOM")
                            For Each s As String In src
                                Add(ds, "ItemID", bom, "ItemIDSrc", s, "Qty", 1, "UOM", "PCS", "QtySrc", 2, "UOMSrc", "PCS")
                            Next
                            Return ds
                        End Function
            ' The BOM is saved through UPDATE_BOM even the first time, as the form does in edit
            ' mode: two components in, two rows out.
            Assert.True(objMaster.UPDATE_BOM(Lines({i1, i2})))
            Assert.Equal(2, RowCount(objMaster.GET_BOM(bom)))
            ' With only i2 sent, one line is left, and GET_BOM returns the component's name, "Item
            ' 2" plus the tag, with it.
            Assert.True(objMaster.UPDATE_BOM(Lines({i2})))
            Dim dsBom As DataSet = objMaster.GET_BOM(bom)
            Assert.Equal(1, RowCount(dsBom))
            Assert.Equal("Item 2 " & m_strTag, Trim(dsBom.Tables(0).Rows(0)("ItemName") & ""))
            Assert.True(objMaster.DELETE_BOM(bom))
            Assert.Equal(0, RowCount(objMaster.GET_BOM(bom)))
        Finally
            ' I_BOM is purged by its ItemID, the bom item's key.
            Purge("M_AksesGroupMember.GroupMemberID", "M_GroupMember.GroupMemberID", "I_ItemGrouping.ItemGroupID", "I_ItemGroup.ItemGroupID",
                  "I_BOM.ItemID", "I_ItemDetail.ItemId", "I_ItemUnit.ItemId", "I_ItemZone.ItemId", "I_ItemRegion.ItemId", "I_Item.ItemId")
            ' Puts back the default flag on each group that had it before the test, which the
            ' member-group edits may have cleared.
            For Each r As DataRow In oldDefaults.Tables(0).Rows
                Exec("UPDATE M_GroupMember SET StsDefault=1 WHERE GroupMemberID=" & Q(r(0)))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub CouponMovesToAnotherGroupAndIsDeletedUnderItsGroup()
        Dim ga As String = m_strTag & "A", gb As String = m_strTag & "B", cpn As String = m_strTag & "N"
        ' The coupon number stays the same; only the group passed in differs between the two
        ' versions.
        Dim Coupon = Function(grp As String) Row("M_Coupon", "CouponNo", cpn, "CouponGroupID", grp, "CreateDate", Today,
                                                 "ExpireDate", Today.AddDays(30), "BranchID", BranchID)
        Try
            Assert.True(objMaster.INSERT_COUPON(Coupon(ga)))
            ' Found both by the tag as filter text and by group ga, before it moves.
            Assert.Equal(1, RowCount(objMaster.GET_COUPON("", m_strTag)))
            Assert.Equal(1, RowCount(objMaster.GET_COUPON("", "", ga)))
            ' frmMas_Coupon edits with the group the coupon was loaded under.
            Assert.True(objMaster.UPDATE_COUPON(Coupon(gb), ga))
            ' After the edit the coupon's group reads gb.
            Assert.Equal(gb, Trim(objMaster.GET_COUPON(cpn).Tables(0).Rows(0)("CouponGroupID") & ""))
            ' The delete under the old group ga still returns True but removes nothing, because
            ' the coupon now sits under gb. Only the delete that names gb takes it away.
            Assert.True(objMaster.DELETE_COUPON(cpn, ga))
            Assert.Equal(1, RowCount(objMaster.GET_COUPON(cpn)))       ' no longer in group A
            Assert.True(objMaster.DELETE_COUPON(cpn, gb))
            Assert.Equal(0, RowCount(objMaster.GET_COUPON(cpn)))
        Finally
            Purge("M_Coupon.CouponNo")
        End Try
    End Sub

    <Fact>
    Public Sub PriceChangeIsNumberedSavedEditedAndDeletedWithItsLines()
        ' frmMas_Price numbers a new price change "PC" + yyMM + the next 4-digit number.
        Dim strPrefix As String = "PC" & Format(pc_GetServerDateTime(), "yyMM")
        ' The next free number is fetched before anything is saved, so it is the one the header
        ' and both detail lines carry.
        Dim strNo As String = strPrefix & pc_GetTableAutoNo("T_PriceChange", "PriceChangeNo", 4, strPrefix)
        ' Two detail lines in zone Z: I1 at p and I2 at p + 100. Lines(1000) gives 1000 and 1100.
        Dim Lines = Function(p As Double) Add(Row("T_PriceChangeDetail", "PriceChangeNo", strNo, "ItemId", m_strTag & "I1", "ZoneId", m_strTag & "Z", "SellingPrice", p),
                                             "PriceChangeNo", strNo, "ItemId", m_strTag & "I2", "ZoneId", m_strTag & "Z", "SellingPrice", p + 100)
        Dim hdr As DataSet = Row("T_PriceChange", "PriceChangeNo", strNo, "PriceChangeDate", Today, "EffectiveDate", Today.AddDays(1), "StsPosted", 0)
        Try
            Assert.True(NewItem(m_strTag & "I1", "Item 1") And NewItem(m_strTag & "I2", "Item 2"))
            ' The zone is created with no branches and no items; the price lines only need the
            ' zone ID to exist.
            Assert.True(objMaster.INSERT_ZONE(Row("M_Zone", "ZoneID", m_strTag & "Z", "ZoneName", "Z"), pc_GetDSTemplate("M_Branch"), pc_GetDSTemplate("I_ItemZone")))
            Assert.True(objMaster.INSERT_PRICECHANGE_1(hdr, Lines(1000)))
            ' Once the header is saved, the next auto number is one higher: if strNo ends in 0007,
            ' 8 is expected.
            Assert.Equal(CLng(Right(strNo, 4)) + 1, CLng(pc_GetTableAutoNo("T_PriceChange", "PriceChangeNo", 4, strPrefix)))
            Assert.Equal(1, RowCount(objMaster.GET_PRICECHANGE_1(strNo)))
            Assert.Equal(2, RowCount(objMaster.GET_PRICE(strNo)))

            hdr.Tables(0).Rows(0)("EffectiveDate") = Today.AddDays(2)
            Dim dsLines As DataSet = Lines(1500)
            ' Drops the I2 line, leaving I1 at 1500. The saved change must then hold one line, so
            ' lines left out of the edit are deleted.
            dsLines.Tables(0).Rows.RemoveAt(1)
            Assert.True(objMaster.UPDATE_PRICE(hdr, dsLines))
            Dim dsPrice As DataSet = objMaster.GET_PRICE(strNo)
            Assert.Equal(1, RowCount(dsPrice))
            Assert.Equal(1500.0, CDbl(dsPrice.Tables(0).Rows(0)("SellingPrice")))
            ' Only the date part is compared, since the column may come back with a time.
            Assert.Equal(Today.AddDays(2), CDate(objMaster.GET_PRICECHANGE_1(strNo).Tables(0).Rows(0)("EffectiveDate")).Date)

            Assert.True(objMaster.DELETE_PRICECHANGE(strNo))
            Assert.Equal(0, RowCount(objMaster.GET_PRICECHANGE_1(strNo)) + RowCount(objMaster.GET_PRICE(strNo)))
        Finally
            objMaster.DELETE_ZONE(m_strTag & "Z")
            ' Header and lines are removed directly, lines first, in case DELETE_PRICECHANGE was
            ' never reached. These keys are not tagged, so Purge cannot find them.
            Exec("DELETE FROM T_PriceChangeDetail WHERE PriceChangeNo=" & Q(strNo), "DELETE FROM T_PriceChange WHERE PriceChangeNo=" & Q(strNo))
            ' Removes the two tagged items with their unit rows. The zone was deleted just before.
            Purge("I_ItemDetail.ItemId", "I_ItemUnit.ItemId", "I_ItemZone.ItemId", "I_ItemRegion.ItemId", "I_Item.ItemId")
        End Try
    End Sub

    ''' <summary>A promo table the way frmMas_Promo.PromoDetailTable shapes it (0: key only, 1: + effective range, 2: + line number).</summary>
    Private Shared Function PromoTable(ByVal name As String, ByVal fixedCols As Integer, ByVal ParamArray cols() As String) As DataTable
        ' Column order matters because PromoLine fills the value columns by position. The order is
        ' PromoNo, DetailNo (only when fixedCols is 2), the four effective columns (when fixedCols
        ' is 1 or more), the given columns, and last UpdateUser and UpdateDate.
        Dim dt As New DataTable(name)
        dt.Columns.Add("PromoNo", GetType(String))
        If fixedCols = 2 Then dt.Columns.Add("DetailNo", GetType(Integer))
        If fixedCols >= 1 Then
            For Each c As String In {"EffectiveDateFrom", "EffectiveDateTo", "EffectiveTimeFrom", "EffectiveTimeTo"}
                dt.Columns.Add(c, GetType(Date))
            Next
        End If
        For Each c As String In cols
            ' Only the named amount and counter columns are Double. Any other column,
            ' PromoGroupMemberLimit included, is String and takes its value converted.
            dt.Columns.Add(c, If({"Qty", "DiscountRate", "DiscountAmount", "PromoLimit", "PromoCount"}.Contains(c), GetType(Double), GetType(String)))
        Next
        dt.Columns.Add("UpdateUser", GetType(String))
        dt.Columns.Add("UpdateDate", GetType(Date))
        Return dt
    End Function

    Private Shared Sub PromoLine(ByVal ds As DataSet, ByVal table As String, ByVal ParamArray vals() As Object)
        ' The DataSet must already hold the header table T_Promo. Its first row supplies the promo
        ' number and the effective range copied into the line.
        Dim dt As DataTable = ds.Tables(table), hdr As DataRow = ds.Tables("T_Promo").Rows(0), r As DataRow = dt.NewRow()
        r("PromoNo") = hdr("PromoNo")
        ' DetailNo counts up from 1 per table: the second discount line added in the edit gets 2.
        If dt.Columns.Contains("DetailNo") Then r("DetailNo") = dt.Rows.Count + 1
        If dt.Columns.Contains("EffectiveDateFrom") Then
            For Each c As String In {"EffectiveDateFrom", "EffectiveDateTo", "EffectiveTimeFrom", "EffectiveTimeTo"}
                ' The header's range is copied when the line is made, so lines made earlier keep
                ' the range the header had then.
                r(c) = hdr(c)
            Next
        End If
        ' Values fill the columns just before the two audit columns. For T_PromoDiscount there are
        ' 13 columns and 5 values, so k = 13 - 2 - 5 = 6, the index of ItemID. With fewer values,
        ' the leading value columns stay DBNull.
        Dim k As Integer = dt.Columns.Count - 2 - vals.Length
        For Each v As Object In vals
            r(k) = v : k += 1
        Next
        r("UpdateUser") = UserID : r("UpdateDate") = Now
        dt.Rows.Add(r)
    End Sub

    ''' <summary>The DataSet frmMas_Promo.SaveData hands to SAVE_PROMO: header plus one table a tab, here one line each.</summary>
    Private Function PromoDataSet(ByVal strNo As String, ByVal name As String) As DataSet
        ' The header's columns are typed by position, so the Rows.Add values below must come in
        ' the same order.
        Dim ds As New DataSet, h As DataTable = ds.Tables.Add("T_Promo")
        For Each c As String In {"PromoNo", "PromoName", "PromoStructName", "Remark", "ZoneID", "GroupMemberID", "EntryUser", "UpdateUser",
                                 "EffectiveDateFrom", "EffectiveDateTo", "EffectiveTimeFrom", "EffectiveTimeTo", "EntryDate", "UpdateDate",
                                 "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "MaksimalKelipatan"}
            ' The type follows the column count before each add: 0 to 7 String (PromoNo to
            ' UpdateUser), 8 to 13 Date, 14 to 20 Integer for the seven days, and 21,
            ' MaksimalKelipatan, Double.
            h.Columns.Add(c, If(h.Columns.Count < 8, GetType(String), If(h.Columns.Count < 14, GetType(Date), If(h.Columns.Count < 21, GetType(Integer), GetType(Double)))))
        Next
        ' The promo runs from today for a week, from one hour into the day to 23 hours, on all
        ' seven days. Zone and member group are empty.
        h.Rows.Add(strNo, name, name, "", "", "", UserID, UserID, Today, Today.AddDays(7), Today.AddHours(1), Today.AddHours(23), Now, Now,
                   1, 1, 1, 1, 1, 1, 1, 0)
        ' Adds one tab's table to the DataSet and gives it a single line.
        Dim Tab = Sub(table As String, fixedCols As Integer, cols() As String, vals() As Object)
                      ds.Tables.Add(PromoTable(table, fixedCols, cols))
                      PromoLine(ds, table, vals)
                  End Sub
        Dim itemCols() As String = {"ItemID", "ItemName", "UOM", "Qty"}
        ' One line per tab: the current branch; a limit of 10 with count 0; 10% off I1; 500 off
        ' I2; buy 2 of I1 and get 1 of I2.
        Tab("T_PromoBranch", 1, {"BranchID"}, {BranchID})
        Tab("T_PromoLimit", 0, {"PromoLimit", "PromoCount"}, {10, 0})
        Tab("T_PromoDiscount", 2, itemCols.Concat({"DiscountRate"}).ToArray(), {m_strTag & "I1", "Item 1", "PCS", 1, 10})
        Tab("T_PromoDiscountAmount", 2, itemCols.Concat({"DiscountAmount"}).ToArray(), {m_strTag & "I2", "Item 2", "PCS", 1, 500})
        Tab("T_PromoItemBuy", 2, itemCols, {m_strTag & "I1", "Item 1", "PCS", 2})
        Tab("T_PromoItemGet", 2, itemCols, {m_strTag & "I2", "Item 2", "PCS", 1})
        Return ds
    End Function

    <Fact>
    Public Sub PromoIsSavedWithItsTabsEditedAndDeletedWithAllItsLines()
        ' frmMas_Promo numbers a new promo "PRM" + yyMM + the next 4-digit number.
        Dim strPrefix As String = "PRM" & Format(pc_GetServerDateTime(), "yyMM")
        ' The same numbering as the form: "PRM", the server date as yyMM, and the next four-digit
        ' sequence for that prefix.
        Dim strNo As String = strPrefix & pc_GetTableAutoNo("T_Promo", "PromoNo", 4, strPrefix)
        Dim T As New clsTransaction
        Dim lineTables() As String = {"T_PromoBranch", "T_PromoLimit", "T_PromoDiscount", "T_PromoDiscountAmount", "T_PromoItemBuy", "T_PromoItemGet"}
        Try
            Dim ds As DataSet = PromoDataSet(strNo, "Promo " & m_strTag)
            ' The first argument is True for a new promo and False for the edit below; the DataSet
            ' carries the header and all six tabs.
            Assert.True(T.SAVE_PROMO(True, ds))
            Assert.Equal(1, RowCount(T.GET_PROMO(strNo)))
            Assert.Equal(10.0, CDbl(T.GET_PROMODISC(strNo).Tables(0).Rows(0)("DiscountRate")))
            Assert.Equal(500.0, CDbl(T.GET_PROMODISCAMOUNT(strNo).Tables(0).Rows(0)("DiscountAmount")))
            Assert.Equal(10, CInt(T.GET_PROMOLIMIT(strNo).Tables(0).Rows(0)("PromoLimit")))
            ' A product of 1 needs both counts to be exactly 1.
            Assert.Equal(1, RowCount(T.GET_PROMOBUY(strNo)) * RowCount(T.GET_PROMOGET(strNo)))

            ' Edit: every tab's lines are replaced, not added to.
            Assert.Equal(1, RowCount(T.GET_PROMO("", "", "", "Promo " & m_strTag, True)))     ' frmMas_Promo's search, active only
            ds.Tables("T_Promo").Rows(0)("PromoName") = "Promo B " & m_strTag
            ' Moving the end to yesterday makes the active-only search below return nothing for
            ' the renamed promo.
            ds.Tables("T_Promo").Rows(0)("EffectiveDateTo") = Today.AddDays(-1)
            ds.Tables("T_PromoDiscount").Rows(0)("DiscountRate") = 15
            ' A second discount line, for I3 at 5%, with DetailNo 2 and the header's new range.
            PromoLine(ds, "T_PromoDiscount", m_strTag & "I3", "Item 3", "PCS", 1, 5)
            Assert.True(T.SAVE_PROMO(False, ds))
            Assert.Equal("Promo B " & m_strTag, Trim(T.GET_PROMO(strNo).Tables(0).Rows(0)("PromoName") & ""))
            Assert.Equal(0, RowCount(T.GET_PROMO("", "", "", "Promo B " & m_strTag, True)))   ' ended yesterday
            Assert.Equal(2, RowCount(T.GET_PROMODISC(strNo)))
            Assert.Equal(15.0, CDbl(T.GET_PROMODISC(strNo, m_strTag & "I1").Tables(0).Rows(0)("DiscountRate")))
            ' After the edit the discount tab has 2 lines and every other tab 1. Appending would
            ' have doubled the untouched tabs and given the discount tab 3.
            For Each tb As String In lineTables
                Assert.True(Count("SELECT COUNT(*) FROM " & tb & " WHERE PromoNo=" & Q(strNo)) = If(tb = "T_PromoDiscount", 2, 1), tb)
            Next

            ' Delete leaves no line behind, so the number (the next one again) can be saved anew.
            Assert.True(T.DELETE_PROMO(strNo))
            Assert.Equal(0, RowCount(T.GET_PROMO(strNo)))
            For Each tb As String In lineTables
                Assert.True(Count("SELECT COUNT(*) FROM " & tb & " WHERE PromoNo=" & Q(strNo)) = 0, tb & " keeps lines of a deleted promo")
            Next
            ' With the header and every line gone, the auto number for the prefix is this promo's
            ' number again. The save that follows reuses it and must start with a single discount
            ' line.
            Assert.Equal(strNo, strPrefix & pc_GetTableAutoNo("T_Promo", "PromoNo", 4, strPrefix))
            Assert.True(T.SAVE_PROMO(True, PromoDataSet(strNo, "Promo C " & m_strTag)))
            Assert.Equal(1, RowCount(T.GET_PROMODISC(strNo)))
        Finally
            ' Deletes through clsTransaction and then clears each tab directly, so no line is left
            ' under strNo whether or not the test finished.
            T.DELETE_PROMO(strNo)
            For Each tb As String In lineTables
                Exec("DELETE FROM " & tb & " WHERE PromoNo=" & Q(strNo))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub PromoBranchMemberAndCouponListsFollowTheFilterTextAndTickThePromosOwnRows()
        ' frmMas_Promo's & buttons refill the Branch, Member and Coupon grids through these calls with
        ' the filter text; a row the promo holds comes with STS 1 and is the one Save keeps ticked.
        Dim T As New clsTransaction, strNo As String = m_strTag & "P"
        Dim STS = Function(d As DataSet, col As String, id As String) CInt(d.Tables(0).Select(col & "=" & Q(id))(0)("STS"))
        Try
            ' Two of each: branches North and South, member groups Gold and Silver, coupon groups
            ' Year end and Birthday. Every name ends with the tag, so filtering by the tag lists
            ' both.
            For Each b As String In {"1", "2"}
                Assert.True(objMaster.INSERT_BRANCH1(BranchRow(m_strTag & "B" & b, If(b = "1", "North ", "South ") & m_strTag, "STORE", ""), pc_GetDSTemplate("M_BranchDetail")))
                Assert.True(objMaster.INSERT_MEMBERGROUP(Row("M_GroupMember", "GroupMemberID", m_strTag & "G" & b, "GroupMemberName", If(b = "1", "Gold ", "Silver ") & m_strTag,
                                                     "StsDefault", 0), pc_GetDSTemplate("M_AksesGroupMember")))
                Assert.True(objMaster.INSERT_COUPONGROUP(Row("M_CouponGroup", "CouponGroupID", m_strTag & "C" & b, "CouponGroupName", If(b = "1", "Year end ", "Birthday ") & m_strTag, "Multiple", 0)))
            Next
            Dim ds As DataSet = PromoDataSet(strNo, "Promo " & m_strTag)
            ' The branch tab now holds B1 instead of the current branch, so B1 is the promo's own
            ' row and B2 is not.
            ds.Tables("T_PromoBranch").Rows(0)("BranchID") = m_strTag & "B1"
            ' Two extra tabs with only the key columns: G1 with a limit of 50, and coupon group
            ' C1.
            ds.Tables.Add(PromoTable("T_PromoGroupMemberLimit", 0, "GroupMemberID", "PromoGroupMemberLimit", "PromoGroupMemberCount"))
            PromoLine(ds, "T_PromoGroupMemberLimit", m_strTag & "G1", 50, 0)
            ds.Tables.Add(PromoTable("T_PromoCouponGroup", 0, "CouponGroupID"))
            PromoLine(ds, "T_PromoCouponGroup", m_strTag & "C1")
            Assert.True(T.SAVE_PROMO(True, ds))

            ' Filtered by the tag, both branches come back: B1 with STS 1 because the promo holds
            ' it, and B2 with STS 0.
            Dim dsB As DataSet = T.GET_PROMOBRANCHANDNEW(strNo, "", m_strTag)
            Assert.Equal(2, RowCount(dsB))
            Assert.Equal(1, STS(dsB, "BranchId", m_strTag & "B1"))
            Assert.Equal(0, STS(dsB, "BranchId", m_strTag & "B2"))
            Assert.Equal(1, RowCount(T.GET_PROMOBRANCHANDNEW(strNo, "", "South " & m_strTag)))     ' by name
            Assert.Equal(1, RowCount(T.GET_PROMOBRANCHANDNEW(strNo, "", m_strTag & "B2")))          ' by code
            Dim dsG As DataSet = T.GET_PROMOGRPMBRANDNEW(strNo, m_strTag)
            Assert.Equal(2, RowCount(dsG))
            Assert.Equal(1, STS(dsG, "GroupMemberID", m_strTag & "G1"))
            ' The group's own limit comes back on its row with the list.
            Assert.Equal(50, CInt(dsG.Tables(0).Select("GroupMemberID=" & Q(m_strTag & "G1"))(0)("PromoGroupMemberLimit")))
            Assert.Equal(1, RowCount(T.GET_PROMOGRPMBRANDNEW(strNo, "Silver " & m_strTag)))
            Dim dsC As DataSet = T.GET_PROMOCOUPONGRPANDNEW(strNo, m_strTag)
            Assert.Equal(2, RowCount(dsC))
            Assert.Equal(1, STS(dsC, "CouponGroupID", m_strTag & "C1"))
            Assert.Equal(0, STS(dsC, "CouponGroupID", m_strTag & "C2"))
            Assert.Equal(1, RowCount(T.GET_PROMOCOUPONGRPANDNEW(strNo, "Birthday " & m_strTag)))
        Finally
            T.DELETE_PROMO(strNo)
            ' The promo's tabs go through DELETE_PROMO. Purge then removes the tagged branches,
            ' member groups and coupon groups.
            Purge("M_Branch.BranchId", "M_AksesGroupMember.GroupMemberID", "M_GroupMember.GroupMemberID", "M_CouponGroup.CouponGroupID")
        End Try
    End Sub

    <Fact>
    Public Sub PromoExcelImportTakesOnlyActiveItemsByTheirCodeWithNameAndBaseUnit()
        ' frmMas_Promo's Import Excel looks each sheet row up the way btnOKImp_Click does: the code in
        ' column A, active items only; a row not found is refused, a found one takes name and unit.
        Dim Look = Function(id As String) objMaster.GET_ITEM_SEARCH(id, 1, "", "", "", "", "", "", "", "", "", "", "", False, "", "", False, "")
        Try
            Assert.True(NewItem(m_strTag & "I1", "Soap " & m_strTag))
            ' The inactive item has BOX as its base unit and is saved with no units at all. Only
            ' its Active flag, changed here, is meant to keep it out of the lookup.
            Dim dsOff As DataSet = ItemRow(m_strTag & "I2", "Brush " & m_strTag, m_strTag & "C", "BOX")
            dsOff.Tables(0).Rows(0)("Active") = 0
            Assert.True(objMaster.INSERT_ITEM(dsOff, pc_GetDSTemplate("I_ItemUnit"), pc_GetDSTemplate("I_ItemZone"), pc_GetDSTemplate("I_ItemRegion")))

            Dim ds As DataSet = Look(m_strTag & "I1")
            Assert.Equal(1, RowCount(ds))
            Assert.Equal("Soap " & m_strTag, Trim(ds.Tables(0).Rows(0)("ItemName") & ""))
            ' The unit taken is the item's BaseUOM, PCS from NewItem.
            Assert.Equal("PCS", Trim(ds.Tables(0).Rows(0)("BaseUOM") & ""))
            Assert.Equal(0, RowCount(Look(m_strTag & "I2")))       ' inactive
            Assert.Equal(0, RowCount(Look(m_strTag & "I")))        ' the code is matched whole
        Finally
            Purge("I_ItemUnit.ItemId", "I_ItemZone.ItemId", "I_ItemRegion.ItemId", "I_Item.ItemId")
        End Try
    End Sub

    <Fact>
    Public Sub AccessGroupAddIsRefusedWhenTheGroupIdExists()
        ' frmMas_AccessGroup's IsValid refuses a new group whose ID GET_ACCESSGRP finds; the item master
        ' it looked in before never holds access group IDs, so the insert ran into the key error.
        Dim ag As String = m_strTag & "A"
        Try
            Assert.True(objMaster.INSERT_ACCESSGRP(Row("M_AksesGroup", "AccessGroupID", ag, "AccessGroupName", "Group " & m_strTag), pc_GetDSTemplate("M_AksesGroupDetail")))
            Assert.Equal(1, RowCount(objMaster.GET_ACCESSGRP(ag)))
            Assert.Equal(0, RowCount(objMaster.GET_ITEM(ag, "", "", "", "", "", "", "", "", "", "", "")))
        Finally
            Purge("M_AksesGroupDetail.AccessGroupID", "M_AksesGroup.AccessGroupID")
        End Try
    End Sub

    <Fact>
    Public Sub ItemSearchFiltersByTextBarcodeStatusAndTheTargetBranchesItems()
        ' frmSearch_Item's query (GET_ITEM_SEARCH) as frmMas_Promo, frmMas_BOM and the transfer screens set it.
        Dim i1 As String = m_strTag & "I1", i2 As String = m_strTag & "I2", i3 As String = m_strTag & "I3", zone As String = m_strTag & "Z", rb As String = m_strTag & "R", tb As String = m_strTag & "T"
        Try
            Assert.True(NewItem(i1, "Alpha " & m_strTag, m_strTag & "B1"))
            Assert.True(NewItem(i2, "Beta " & m_strTag, "", "NONSTOCK"))
            Dim ds3 As DataSet = ItemRow(i3, "Gamma " & m_strTag, m_strTag & "C", "PCS")
            ds3.Tables(0).Rows(0)("Active") = 0
            Assert.True(objMaster.INSERT_ITEM(ds3, pc_GetDSTemplate("I_ItemUnit"), pc_GetDSTemplate("I_ItemZone"), pc_GetDSTemplate("I_ItemRegion")))

            ' No status filter lists all three; active only drops I3, giving 2.
            Assert.Equal(3, RowCount(objMaster.GET_ITEM_SEARCH(pi_strCari:=m_strTag)))
            Assert.Equal(2, RowCount(objMaster.GET_ITEM_SEARCH(pi_strStsActive:="1", pi_strCari:=m_strTag)))
            Assert.Equal(1, RowCount(objMaster.GET_ITEM_SEARCH(pi_strCari:="Alpha " & m_strTag)))
            Assert.Equal(0, RowCount(objMaster.GET_ITEM_SEARCH(pi_strCari:="lpha " & m_strTag)))             ' prefix, not contains
            Assert.Equal(i1, Trim(objMaster.GET_ITEM_SEARCH(pi_strBarcodeNo:=m_strTag & "B1").Tables(0).Rows(0)("ItemId") & ""))
            ' The code matches I2 and the barcode matches I1, so the two filters are combined with
            ' or: 2 rows.
            Assert.Equal(2, RowCount(objMaster.GET_ITEM_SEARCH(pi_strItemID:=i2, pi_strBarcodeNo:=m_strTag & "B1")))   ' code or barcode
            ' STOCK matches I1 and I3; I3 still counts because no active filter is set. Adding
            ' NONSTOCK brings in I2, giving 3.
            Assert.Equal(2, RowCount(objMaster.GET_ITEM_SEARCH(pi_strCari:=m_strTag, pi_strStsItem1:="STOCK")))
            Assert.Equal(3, RowCount(objMaster.GET_ITEM_SEARCH(pi_strCari:=m_strTag, pi_strStsItem1:="STOCK", pi_strStsItem2:="NONSTOCK")))

            ' Locked to the target branch: items the reference branch carries and the target's zones list.
            For Each b As String In {rb, tb}
                Assert.True(objMaster.INSERT_BRANCH1(BranchRow(b, "Store " & b, "STORE", ""), pc_GetDSTemplate("M_BranchDetail")))
            Next
            ' The target store tb is in zone Z, which lists I1. The reference store rb is in zone
            ' Z2, which lists I2.
            Assert.True(objMaster.INSERT_ZONE(Row("M_Zone", "ZoneID", zone, "ZoneName", "Z"), Row("M_Branch", "BranchId", tb, "ZoneID", zone),
                                      Row("I_ItemZone", "ItemId", i1, "ZoneID", zone, "SellingPrice", 100, "StsSO", 1, "StsPO", 1)))
            Assert.True(objMaster.INSERT_ZONE(Row("M_Zone", "ZoneID", zone & "2", "ZoneName", "Z2"), Row("M_Branch", "BranchId", rb, "ZoneID", zone & "2"),
                                      Row("I_ItemZone", "ItemId", i2, "ZoneID", zone & "2", "SellingPrice", 100, "StsSO", 1, "StsPO", 1)))
            ' rb carries both I1 and I2, through rows written directly into I_ItemDetail.
            Exec("INSERT INTO I_ItemDetail (ItemId, BranchID, COGS, SellingPrice) VALUES (" & Q(i1) & ", " & Q(rb) & ", 0, 100)",
                  "INSERT INTO I_ItemDetail (ItemId, BranchID, COGS, SellingPrice) VALUES (" & Q(i2) & ", " & Q(rb) & ", 0, 100)")
            ' Both I1 and I2 are carried by rb, but only I1 is in a zone of tb, so the locked
            ' search returns I1 alone.
            Dim dsLock As DataSet = objMaster.GET_ITEM_SEARCH(pi_strCari:=m_strTag, pi_strRefBranchId:=rb, pi_strTargetBranchId:=tb, pi_blnLockTargetItem:=True)
            Assert.Equal(1, RowCount(dsLock))
            Assert.Equal(i1, Trim(dsLock.Tables(0).Rows(0)("ItemId") & ""))
            ' Without a target branch the same lock returns all three tagged items.
            Assert.Equal(3, RowCount(objMaster.GET_ITEM_SEARCH(pi_strCari:=m_strTag, pi_strRefBranchId:=rb, pi_blnLockTargetItem:=True)))
        Finally
            ' Zones are not keyed for Purge, so both are deleted here. Their results are ignored,
            ' since either may already be missing.
            objMaster.DELETE_ZONE(zone) : objMaster.DELETE_ZONE(zone & "2")
            Purge("I_ItemDetail.ItemId", "I_ItemUnit.ItemId", "I_ItemZone.ItemId", "I_ItemRegion.ItemId", "I_Item.ItemId", "M_Branch.BranchId")
        End Try
    End Sub
End Class
