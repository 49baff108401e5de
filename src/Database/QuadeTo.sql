/* =============================================================================================
   QuadeTo database script (T-SQL). Batches are separated by lines holding only GO.
   Run it on an empty database: tables, views, stored procedures, then the seed rows the start
   needs (company Config rows, one branch, one access group with every right, one user).

   Conventions taken from how the code uses the columns:
   - flags (Active, Sts*, Access*, weekday columns, BOM, Posted, ...) are int: the code compares
     them with = 1 / = 0, aggregates them with MAX(), stores 2 in StsPosted, and writes them back
     through pc_StrToSQL, which gives a bare number for an int but a bare True/False for a bit;
   - quantities, prices, amounts, rates and costs are decimal(18,4); dates and times are datetime;
   - ID / StockMovementID / ... row numbers are IDENTITY columns: no INSERT in the code names them;
   - every column except the key is nullable, because the forms fill DataSet templates
     (pc_GetDSTemplate) only partly and write the rest as NULL.
   ============================================================================================= */

/* Tables */

CREATE TABLE Config (
    Item varchar(100) NOT NULL,
    Value varchar(500) NULL,
    PRIMARY KEY (Item)
);
GO

CREATE TABLE X_Device (
    SerialNo varchar(50) NOT NULL,
    BranchID varchar(50) NULL,
    TVID varchar(50) NULL,
    UpdateDate datetime NULL,
    WinVersion varchar(100) NULL,
    PRIMARY KEY (SerialNo)
);
GO

CREATE TABLE O_Option (
    IsmartTerminalID varchar(50) NULL,
    IsmartActivationCode varchar(50) NULL,
    IsmartPIN varchar(100) NULL,
    CashierNo varchar(50) NULL,
    WindowsUserID varchar(50) NULL,
    PCMacAddress varchar(500) NULL
);
GO

CREATE TABLE M_EDC (
    EDCId varchar(50) NOT NULL,
    EDCName varchar(100) NULL,
    Active int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (EDCId)
);
GO

CREATE TABLE M_Payment (
    PaymentID varchar(50) NOT NULL,
    PaymentName varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (PaymentID)
);
GO

CREATE TABLE M_POSTAL (
    ProductId varchar(50) NOT NULL,
    ProductName varchar(100) NULL,
    DestinationName varchar(100) NULL,
    PostalCode varchar(50) NULL,
    Weight decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (ProductId)
);
GO

CREATE TABLE M_CardType (
    CardType varchar(50) NOT NULL,
    SpecialCode varchar(50) NULL,
    Remark varchar(500) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (CardType)
);
GO

CREATE TABLE M_Shift (
    ShiftID varchar(50) NOT NULL,
    TimeFrom datetime NULL,
    TimeTo datetime NULL,
    PRIMARY KEY (ShiftID)
);
GO

CREATE TABLE T_Shift (
    BranchID varchar(50) NULL,
    ShiftDate datetime NULL,
    ShiftID varchar(50) NULL,
    ShiftTimeIn datetime NULL,
    ShiftTimeOut datetime NULL,
    ClosingBy varchar(50) NULL,
    ClosingDate datetime NULL,
    TotalTransaction decimal(18,4) NULL,
    TotalDiscAmount decimal(18,4) NULL,
    TotalTaxAmount decimal(18,4) NULL,
    TotalServiceCharge decimal(18,4) NULL,
    TotalPB1 decimal(18,4) NULL,
    TotalStruct decimal(18,4) NULL,
    TotalExtraCharge decimal(18,4) NULL,
    TotalPayment decimal(18,4) NULL,
    TotalChange decimal(18,4) NULL,
    TransactionCount int NULL,
    ClosingPeriod datetime NULL
);
GO

CREATE TABLE T_ShiftDetail (
    BranchID varchar(50) NULL,
    ShiftDate datetime NULL,
    ShiftID varchar(50) NULL,
    ItemID varchar(50) NULL,
    QtySales decimal(18,4) NULL,
    QtyStock decimal(18,4) NULL,
    TotalCOGS decimal(18,4) NULL,
    TotalSales decimal(18,4) NULL,
    TotalTaxAmount decimal(18,4) NULL,
    TotalDiscount decimal(18,4) NULL,
    TotalDetail decimal(18,4) NULL,
    DetailTransactionCount int NULL
);
GO

CREATE TABLE T_ShiftPayment (
    BranchID varchar(50) NULL,
    ShiftDate datetime NULL,
    ShiftID varchar(50) NULL,
    PaymentMethod varchar(50) NULL,
    EDCId varchar(50) NULL,
    CardNo varchar(50) NULL,
    CardType varchar(50) NULL,
    VerifyNo varchar(50) NULL,
    Amount decimal(18,4) NULL,
    ExtraChargeAmount decimal(18,4) NULL,
    TotalAmount decimal(18,4) NULL
);
GO

CREATE TABLE T_ShiftPromoDetail (
    BranchID varchar(50) NULL,
    ShiftDate datetime NULL,
    ShiftID varchar(50) NULL,
    PromoNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    Price decimal(18,4) NULL
);
GO

CREATE TABLE T_BPPShift (
    BranchID varchar(50) NULL,
    ShiftDate datetime NULL,
    ShiftID varchar(50) NULL,
    ShiftTimeIn datetime NULL,
    ShiftTimeOut datetime NULL,
    ClosingBy varchar(50) NULL,
    ClosingDate datetime NULL,
    TotalTransaction decimal(18,4) NULL,
    TotalDiscAmount decimal(18,4) NULL,
    TotalTaxAmount decimal(18,4) NULL,
    TotalStruct decimal(18,4) NULL,
    TotalExtraCharge decimal(18,4) NULL,
    TotalPayment decimal(18,4) NULL,
    TotalChange decimal(18,4) NULL,
    TransactionCount int NULL
);
GO

CREATE TABLE T_BPPShiftDetail (
    BranchID varchar(50) NULL,
    ShiftDate datetime NULL,
    ShiftID varchar(50) NULL,
    BPPProduct varchar(100) NULL,
    TotalQty decimal(18,4) NULL,
    TotalAmount decimal(18,4) NULL,
    TotalTaxAmount decimal(18,4) NULL,
    TotalDiscount decimal(18,4) NULL,
    TotalDetail decimal(18,4) NULL,
    DetailTransactionCount int NULL
);
GO

CREATE TABLE T_BPPShiftPayment (
    BranchID varchar(50) NULL,
    ShiftDate datetime NULL,
    ShiftID varchar(50) NULL,
    PaymentMethod varchar(50) NULL,
    EDCId varchar(50) NULL,
    CardNo varchar(50) NULL,
    CardType varchar(50) NULL,
    VerifyNo varchar(50) NULL,
    Amount decimal(18,4) NULL,
    ExtraChargeAmount decimal(18,4) NULL,
    TotalAmount decimal(18,4) NULL
);
GO

CREATE TABLE T_Login (
    LoginNo varchar(50) NOT NULL,
    BranchId varchar(50) NULL,
    LoginDate datetime NULL,
    LogoutDate datetime NULL,
    ShiftID varchar(50) NULL,
    UserID varchar(50) NULL,
    CashierID varchar(50) NULL,
    PRIMARY KEY (LoginNo)
);
GO

CREATE TABLE T_LoginDetail (
    ID int IDENTITY(1,1) NOT NULL,
    LoginNo varchar(50) NULL,
    SaldoType varchar(50) NULL,
    Amount decimal(18,4) NULL,
    EntryDateTime datetime NULL,
    PickUpID varchar(50) NULL,
    AmountPickUp decimal(18,4) NULL,
    PickUpRemark varchar(500) NULL,
    PickUpDateTime datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE M_User (
    UserId varchar(50) NOT NULL,
    Username varchar(100) NULL,
    Password varchar(50) NULL,
    JoinDate datetime NULL,
    NoKTP varchar(50) NULL,
    Address varchar(500) NULL,
    Phone1 varchar(100) NULL,
    Phone2 varchar(100) NULL,
    Active int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (UserId)
);
GO

CREATE TABLE M_UserBranch (
    UserId varchar(50) NOT NULL,
    BranchID varchar(50) NOT NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (UserId, BranchID)
);
GO

CREATE TABLE M_UserAccessGroup (
    UserId varchar(50) NOT NULL,
    AksesGroupCode varchar(50) NOT NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (UserId, AksesGroupCode)
);
GO

CREATE TABLE M_UserAttendance (
    ID int IDENTITY(1,1) NOT NULL,
    BranchId varchar(50) NULL,
    UserId varchar(50) NULL,
    AttendanceType varchar(50) NULL,
    AttendanceDateTime datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE M_Supplier (
    SupplierId varchar(50) NOT NULL,
    SupplierName varchar(100) NULL,
    RegisterDate datetime NULL,
    ContractDate datetime NULL,
    PICName varchar(100) NULL,
    Address varchar(500) NULL,
    Phone1 varchar(100) NULL,
    Phone2 varchar(100) NULL,
    Fax1 varchar(100) NULL,
    Fax2 varchar(100) NULL,
    SubRegionID varchar(50) NULL,
    Email1 varchar(100) NULL,
    Email2 varchar(100) NULL,
    Email3 varchar(100) NULL,
    NPWPNo varchar(50) NULL,
    NPWPName varchar(100) NULL,
    NPWPAddress varchar(500) NULL,
    TermOfPayment int NULL,
    BankId varchar(50) NULL,
    NoRekening varchar(50) NULL,
    NamaRekening varchar(100) NULL,
    PPN decimal(18,4) NULL,
    Discount decimal(18,4) NULL,
    Remark varchar(500) NULL,
    Active int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (SupplierId)
);
GO

CREATE TABLE M_PriceList (
    SupplierID varchar(50) NULL,
    ItemId varchar(50) NULL,
    StartDate datetime NULL,
    EndDate datetime NULL,
    DiscountRate decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    QtyMultiplyOrder decimal(18,4) NULL,
    UOMOrder varchar(100) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE M_PriceListAuto (
    SupplierID varchar(50) NULL,
    ItemId varchar(50) NULL,
    StartDate datetime NULL,
    EndDate datetime NULL,
    DiscountRate decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    QtyMultiplyOrder decimal(18,4) NULL,
    Active int NULL DEFAULT 0,
    UOMOrder varchar(100) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL
);
GO

CREATE TABLE M_Customer (
    CustomerId varchar(50) NOT NULL,
    CustomerName varchar(100) NULL,
    RegisterDate datetime NULL,
    ContractDate datetime NULL,
    PICName varchar(100) NULL,
    Address varchar(500) NULL,
    Phone1 varchar(100) NULL,
    Phone2 varchar(100) NULL,
    Email1 varchar(100) NULL,
    Email2 varchar(100) NULL,
    Email3 varchar(100) NULL,
    Fax1 varchar(100) NULL,
    Fax2 varchar(100) NULL,
    Plafond decimal(18,4) NULL,
    Remark varchar(500) NULL,
    Active int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (CustomerId)
);
GO

CREATE TABLE M_CustomerBranch (
    ID int IDENTITY(1,1) NOT NULL,
    CustomerId varchar(50) NULL,
    BranchId varchar(50) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE MenuForm (
    FormName varchar(100) NOT NULL,
    MenuName varchar(100) NULL,
    Module varchar(100) NULL,
    Active int NULL DEFAULT 0,
    PRIMARY KEY (FormName)
);
GO

CREATE TABLE M_AksesGroup (
    AccessGroupID varchar(50) NOT NULL,
    AccessGroupName varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (AccessGroupID)
);
GO

CREATE TABLE M_AksesGroupMember (
    AccessGroupID varchar(50) NULL,
    GroupMemberID varchar(50) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE M_AksesGroupDetail (
    AccessGroupID varchar(50) NOT NULL,
    FormName varchar(100) NOT NULL,
    AccessView int NULL DEFAULT 0,
    AccessInsert int NULL DEFAULT 0,
    AccessUpdate int NULL DEFAULT 0,
    AccessDelete int NULL DEFAULT 0,
    AccessPrint int NULL DEFAULT 0,
    AccessApprove int NULL DEFAULT 0,
    AccessSpecial int NULL DEFAULT 0,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (AccessGroupID, FormName)
);
GO

CREATE TABLE M_Bank (
    BankID varchar(50) NOT NULL,
    BankName varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (BankID)
);
GO

CREATE TABLE M_Salesman (
    SalesmanId varchar(50) NOT NULL,
    SalesmanName varchar(100) NULL,
    NoKTP varchar(50) NULL,
    Address varchar(500) NULL,
    Email varchar(100) NULL,
    Phone1 varchar(100) NULL,
    Phone2 varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (SalesmanId)
);
GO

CREATE TABLE M_Branch (
    BranchId varchar(50) NOT NULL,
    BranchName varchar(100) NULL,
    BranchType varchar(50) NULL,
    Address varchar(500) NULL,
    Phone1 varchar(100) NULL,
    Phone2 varchar(100) NULL,
    Fax1 varchar(100) NULL,
    Fax2 varchar(100) NULL,
    Active int NULL DEFAULT 0,
    PIC varchar(100) NULL,
    ZoneID varchar(50) NULL,
    SubRegionID varchar(50) NULL,
    Email varchar(100) NULL,
    BranchCategory varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    LeadTime int NULL,
    FreeTax int NULL DEFAULT 0,
    OldBranchId varchar(50) NULL,
    PRIMARY KEY (BranchId)
);
GO

CREATE TABLE M_BranchDetail (
    ID int IDENTITY(1,1) NOT NULL,
    BranchWarehouseID varchar(50) NULL,
    BranchStoreID varchar(50) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    Monday int NULL DEFAULT 0,
    Tuesday int NULL DEFAULT 0,
    Wednesday int NULL DEFAULT 0,
    Thurday int NULL DEFAULT 0,
    Friday int NULL DEFAULT 0,
    Saturday int NULL DEFAULT 0,
    Sunday int NULL DEFAULT 0,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE M_Zone (
    ZoneID varchar(50) NOT NULL,
    ZoneName varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    Active int NULL DEFAULT 1,
    PRIMARY KEY (ZoneID)
);
GO

CREATE TABLE M_BranchCategory (
    CategoryId varchar(50) NOT NULL,
    CategoryName varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (CategoryId)
);
GO

CREATE TABLE M_BranchZone (
    BranchId varchar(50) NULL,
    ZoneID varchar(50) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE M_BranchPostal (
    BranchId varchar(50) NULL,
    ProductId varchar(50) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE M_BranchGroup (
    BranchGroupID varchar(50) NOT NULL,
    BranchGroupName varchar(100) NULL,
    ServiceCharge decimal(18,4) NULL,
    PPN decimal(18,4) NULL,
    PB1 decimal(18,4) NULL,
    StsQueue int NULL DEFAULT 0,
    StsIsmart int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (BranchGroupID)
);
GO

CREATE TABLE M_BranchGrouping (
    BranchGroupID varchar(50) NULL,
    BranchID varchar(50) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE M_Member (
    MemberID varchar(50) NOT NULL,
    MemberName varchar(100) NULL,
    BarcodeNo varchar(50) NULL,
    RegisterDate datetime NULL,
    ExpDate datetime NULL,
    Active int NULL DEFAULT 0,
    BirthDate datetime NULL,
    KTPNo varchar(50) NULL,
    Address varchar(500) NULL,
    Phone varchar(100) NULL,
    Mobile varchar(100) NULL,
    Email varchar(100) NULL,
    DiscountRate decimal(18,4) NULL,
    Plafond decimal(18,4) NULL,
    CountPoint decimal(18,4) NULL,
    Deposit decimal(18,4) NULL,
    Credit decimal(18,4) NULL,
    GroupMemberID varchar(50) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (MemberID)
);
GO

CREATE TABLE T_MemberLedger (
    ID int IDENTITY(1,1) NOT NULL,
    BranchID varchar(50) NULL,
    MemberID varchar(50) NULL,
    TransactionType varchar(50) NULL,
    TransactionDate datetime NULL,
    TransactionDatetime datetime NULL,
    Amount decimal(18,4) NULL,
    RefNo varchar(50) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE M_GroupMember (
    GroupMemberID varchar(50) NOT NULL,
    GroupMemberName varchar(100) NULL,
    StsDefault int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (GroupMemberID)
);
GO

CREATE TABLE I_UnitOfMeasure (
    UOM varchar(50) NOT NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (UOM)
);
GO

CREATE TABLE M_Region (
    RegionID varchar(50) NOT NULL,
    RegionName varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (RegionID)
);
GO

CREATE TABLE M_SubRegion (
    SubRegionID varchar(50) NOT NULL,
    SubRegionName varchar(100) NULL,
    RegionID varchar(50) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (SubRegionID)
);
GO

CREATE TABLE I_Item (
    ItemId varchar(50) NOT NULL,
    ItemName varchar(100) NULL,
    ItemStructName varchar(100) NULL,
    CategoryId varchar(50) NULL,
    ItemType varchar(50) NULL,
    Barcode1 varchar(100) NULL,
    Barcode2 varchar(100) NULL,
    Barcode3 varchar(100) NULL,
    Active int NULL DEFAULT 0,
    BOM int NULL DEFAULT 0,
    OpenPrice int NULL DEFAULT 0,
    Konversi int NULL DEFAULT 0,
    PPN int NULL DEFAULT 0,
    StsPO int NULL DEFAULT 0,
    StsSO int NULL DEFAULT 0,
    StatusItem varchar(100) NULL,
    BaseUOM varchar(50) NULL,
    QtyMultiplyOrder decimal(18,4) NULL,
    Point decimal(18,4) NULL,
    UOMOrder varchar(100) NULL,
    MainSupplierId varchar(50) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (ItemId)
);
GO

CREATE TABLE I_ItemUnit (
    ItemId varchar(50) NOT NULL,
    UOM varchar(50) NOT NULL,
    Factor decimal(18,4) NULL,
    Length decimal(18,4) NULL,
    Width decimal(18,4) NULL,
    Height decimal(18,4) NULL,
    SizeUnit varchar(50) NULL,
    Netto decimal(18,4) NULL,
    Bruto decimal(18,4) NULL,
    WeightUnit varchar(50) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (ItemId, UOM)
);
GO

CREATE TABLE I_ItemDetail (
    ItemId varchar(50) NOT NULL,
    BranchID varchar(50) NOT NULL,
    COGS decimal(18,4) NULL,
    SellingPrice decimal(18,4) NULL,
    PRIMARY KEY (ItemId, BranchID)
);
GO

CREATE TABLE I_ItemZone (
    ItemId varchar(50) NULL,
    ZoneID varchar(50) NULL,
    SellingPrice decimal(18,4) NULL,
    StsSO int NULL DEFAULT 0,
    StsPO int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE I_ItemRegion (
    ItemId varchar(50) NULL,
    RegionID varchar(50) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE I_ItemCategory (
    CategoryID varchar(50) NOT NULL,
    CategoryName varchar(100) NULL,
    CategoryType varchar(50) NULL,
    KomisiSalesmanRate decimal(18,4) NULL,
    KomisiSalesmanAmount decimal(18,4) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (CategoryID)
);
GO

CREATE TABLE I_ItemCategoryType (
    CategoryType varchar(50) NOT NULL,
    CategoryTypeName varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (CategoryType)
);
GO

CREATE TABLE I_ItemGroup (
    ItemGroupID varchar(50) NOT NULL,
    ItemGroupName varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (ItemGroupID)
);
GO

CREATE TABLE I_ItemGrouping (
    ItemGroupID varchar(50) NULL,
    ItemId varchar(50) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE I_BOM (
    ItemID varchar(50) NULL,
    ItemIDSrc varchar(100) NULL,
    Qty decimal(18,4) NULL,
    UOM varchar(50) NULL,
    QtySrc decimal(18,4) NULL,
    UOMSrc varchar(100) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE S_POS (
    POSNo varchar(50) NOT NULL,
    Sts varchar(20) NULL,
    BranchId varchar(50) NULL,
    POSDate datetime NULL,
    POSDateTime datetime NULL,
    CashierID varchar(50) NULL,
    ShiftID varchar(50) NULL,
    UserID varchar(50) NULL,
    GroupMemberID varchar(50) NULL,
    GroupMemberName varchar(100) NULL,
    MemberID varchar(50) NULL,
    MemberName varchar(100) NULL,
    Remark varchar(500) NULL,
    TotalDiscountAmount decimal(18,4) NULL,
    TotalTaxAmount decimal(18,4) NULL,
    TotalTransaction decimal(18,4) NULL,
    ServiceChargeRate decimal(18,4) NULL,
    ServiceChargeAmount decimal(18,4) NULL,
    PB1Rate decimal(18,4) NULL,
    PB1Amount decimal(18,4) NULL,
    TotalStruct decimal(18,4) NULL,
    ExtraCharge decimal(18,4) NULL,
    Payment decimal(18,4) NULL,
    Change decimal(18,4) NULL,
    TransactionCount int NULL,
    CouponNo varchar(50) NULL,
    CouponGroupID varchar(50) NULL,
    PRIMARY KEY (POSNo)
);
GO

CREATE TABLE S_POSDetail (
    ID int IDENTITY(1,1) NOT NULL,
    POSNo varchar(50) NULL,
    POSDate datetime NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    Discount decimal(18,4) NULL,
    Subtotal decimal(18,4) NULL,
    TopUpNo varchar(50) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    StatusItem varchar(100) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE S_POSHistory (
    ID int IDENTITY(1,1) NOT NULL,
    POSNo varchar(50) NULL,
    POSDate datetime NULL,
    POSDateTime datetime NULL,
    BranchId varchar(50) NULL,
    CashierID varchar(50) NULL,
    ShiftID varchar(50) NULL,
    UserID varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    Subtotal decimal(18,4) NULL,
    Status varchar(20) NULL,
    POSType varchar(50) NULL,
    GroupMemberID varchar(50) NULL,
    GroupMemberName varchar(100) NULL,
    MemberID varchar(50) NULL,
    MemberName varchar(100) NULL,
    QueueNo varchar(50) NULL,
    Remark varchar(500) NULL,
    TopUpNo varchar(50) NULL,
    CouponNo varchar(50) NULL,
    CouponGroupID varchar(50) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE S_POSPaymentMethod (
    ID int IDENTITY(1,1) NOT NULL,
    POSNo varchar(50) NULL,
    POSDate datetime NULL,
    PaymentMethod varchar(50) NULL,
    RefNo varchar(50) NULL,
    EDCId varchar(50) NULL,
    CardNo varchar(50) NULL,
    CardType varchar(50) NULL,
    VerifyNo varchar(50) NULL,
    Amount decimal(18,4) NULL,
    ExtraChargeRate decimal(18,4) NULL,
    ExtraChargeAmount decimal(18,4) NULL,
    TotalAmount decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE S_POSPromo (
    ID int IDENTITY(1,1) NOT NULL,
    POSNo varchar(50) NULL,
    POSDate datetime NULL,
    PromoNo varchar(50) NULL,
    PromoName varchar(100) NULL,
    PromoType varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Amount decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE S_POSPromoDetail (
    IDDetail int IDENTITY(1,1) NOT NULL,
    ID int NULL,
    POSNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    PRIMARY KEY (IDDetail)
);
GO

CREATE TABLE S_POSBOM (
    ID int IDENTITY(1,1) NOT NULL,
    POSNo varchar(50) NULL,
    POSDate datetime NULL,
    ItemID varchar(50) NULL,
    ItemIDSource varchar(100) NULL,
    ItemNameSource varchar(100) NULL,
    BaseQty decimal(18,4) NULL,
    Qty decimal(18,4) NULL,
    UOM varchar(50) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE I_PromoType (
    PromoType varchar(50) NOT NULL,
    Priority int NULL,
    PRIMARY KEY (PromoType)
);
GO

CREATE TABLE T_Promo (
    PromoNo varchar(50) NOT NULL,
    PromoName varchar(100) NULL,
    PromoStructName varchar(100) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    Sunday int NULL DEFAULT 0,
    Monday int NULL DEFAULT 0,
    Tuesday int NULL DEFAULT 0,
    Wednesday int NULL DEFAULT 0,
    Thursday int NULL DEFAULT 0,
    Friday int NULL DEFAULT 0,
    Saturday int NULL DEFAULT 0,
    MaksimalKelipatan int NULL,
    Remark varchar(500) NULL,
    ZoneID varchar(50) NULL,
    GroupMemberID varchar(50) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (PromoNo)
);
GO

CREATE TABLE T_PromoBranch (
    PromoNo varchar(50) NULL,
    BranchID varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoDiscount (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    DiscountRate decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoDiscountAmount (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    DiscountAmount decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoMultiLevelPrice (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoMultiLevelPriceDet (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoItemBuy (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoItemGet (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoItemGroupBuy (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    ItemGroupID varchar(50) NULL,
    ItemGroupName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoItemGroupGet (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    ItemGroupID varchar(50) NULL,
    ItemGroupName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoBundling (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    Amount decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoBundlingDetail (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoPurchase (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoPurchaseSpecPrice (
    DetailNo varchar(50) NULL,
    PromoNo varchar(50) NULL,
    EffectiveDateFrom datetime NULL,
    EffectiveDateTo datetime NULL,
    EffectiveTimeFrom datetime NULL,
    EffectiveTimeTo datetime NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoLimit (
    PromoNo varchar(50) NOT NULL,
    PromoLimit int NULL,
    PromoCount int NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (PromoNo)
);
GO

CREATE TABLE T_PromoMemberLimit (
    PromoNo varchar(50) NULL,
    MemberID varchar(50) NULL,
    PromoMemberLimit int NULL,
    PromoMemberCount int NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoGroupMemberLimit (
    PromoNo varchar(50) NULL,
    GroupMemberID varchar(50) NULL,
    PromoGroupMemberLimit int NULL,
    PromoGroupMemberCount int NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PromoCouponGroup (
    PromoNo varchar(50) NULL,
    CouponGroupID varchar(50) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_PO (
    PONo varchar(50) NOT NULL,
    PODate datetime NULL,
    ExpDate datetime NULL,
    DeliveryDate datetime NULL,
    SupplierID varchar(50) NULL,
    SupplierName varchar(100) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    DelAddress varchar(500) NULL,
    StsFreeGoods int NULL DEFAULT 0,
    StsPartial int NULL DEFAULT 0,
    Remark varchar(500) NULL,
    TotalTransaction decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DiscAmount1 decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    FinalTotal decimal(18,4) NULL,
    StsActive int NULL DEFAULT 0,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    ClosedUser varchar(50) NULL,
    ClosedDate datetime NULL,
    PRIMARY KEY (PONo)
);
GO

CREATE TABLE T_PODetail (
    ID int IDENTITY(1,1) NOT NULL,
    PONo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    DiscRate1 decimal(18,4) NULL,
    DiscRate2 decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_GR (
    GRNo varchar(50) NOT NULL,
    GRDate datetime NULL,
    SupplierID varchar(50) NULL,
    SupplierName varchar(100) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    PONo varchar(50) NULL,
    PODate datetime NULL,
    RefNo varchar(50) NULL,
    DeliveryBy varchar(50) NULL,
    VehicleNo varchar(50) NULL,
    ReceiveBy varchar(50) NULL,
    Remark varchar(500) NULL,
    TotalTransaction decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DiscAmount1 decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    FinalTotal decimal(18,4) NULL,
    StsActive int NULL DEFAULT 0,
    StsPReturn int NULL DEFAULT 0,
    StsPInv int NULL DEFAULT 0,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    Consigment int NULL DEFAULT 0,
    ConsBeginDate datetime NULL,
    ConsEndDate datetime NULL,
    SlocID varchar(50) NULL,
    PRIMARY KEY (GRNo)
);
GO

CREATE TABLE T_GRDetail (
    ID int IDENTITY(1,1) NOT NULL,
    GRNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    DiscRate1 decimal(18,4) NULL,
    DiscRate2 decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_GRDetailCons (
    ID int IDENTITY(1,1) NOT NULL,
    GRNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_PurchaseReturn (
    PRetNo varchar(50) NOT NULL,
    PRetDate datetime NULL,
    SupplierID varchar(50) NULL,
    SupplierName varchar(100) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    GRNo varchar(50) NULL,
    GRDate datetime NULL,
    TotalTransaction decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DiscAmount1 decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    FinalAmount decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsActive int NULL DEFAULT 0,
    StsPInv int NULL DEFAULT 0,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    SlocID varchar(50) NULL,
    NRId int NULL,
    PRIMARY KEY (PRetNo)
);
GO

CREATE TABLE T_PurchaseReturnDetail (
    ID int IDENTITY(1,1) NOT NULL,
    PRetNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DetailAmount decimal(18,4) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_PInv (
    PInvNo varchar(50) NOT NULL,
    PInvDate datetime NULL,
    SupplierID varchar(50) NULL,
    SupplierName varchar(100) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    NoInvSupplier1 varchar(50) NULL,
    NoInvTax varchar(50) NULL,
    TotalTransactionGR decimal(18,4) NULL,
    TotalTransactionPRet decimal(18,4) NULL,
    MailerRefNo varchar(50) NULL,
    MailerBillNo varchar(50) NULL,
    MailerCharge decimal(18,4) NULL,
    BankID varchar(50) NULL,
    BankCharge decimal(18,4) NULL,
    FinalAmountPInv decimal(18,4) NULL,
    FinalAmountDN decimal(18,4) NULL,
    FinalAmount decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    TermOfPayment int NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    PPHRate decimal(18,4) NULL,
    PPHAmount decimal(18,4) NULL,
    PRIMARY KEY (PInvNo)
);
GO

CREATE TABLE T_PInvGR (
    ID int IDENTITY(1,1) NOT NULL,
    PInvNo varchar(50) NULL,
    GRNo varchar(50) NULL,
    GRDate datetime NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    RefNo varchar(50) NULL,
    DeliveryBy varchar(50) NULL,
    VehicleNo varchar(50) NULL,
    ReceiveBy varchar(50) NULL,
    Remark varchar(500) NULL,
    StsTaxInclude int NULL DEFAULT 0,
    TotalTransaction decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DiscAmount1 decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    FinalTotal decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_PInvGRDetail (
    ID int IDENTITY(1,1) NOT NULL,
    PInvNo varchar(50) NULL,
    GRNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    DiscRate1 decimal(18,4) NULL,
    DiscRate2 decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    Total decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_PInvReturn (
    ID int IDENTITY(1,1) NOT NULL,
    PInvNo varchar(50) NULL,
    PRetNo varchar(50) NULL,
    PRetDate datetime NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    GRNo varchar(50) NULL,
    GRDate datetime NULL,
    Remark varchar(500) NULL,
    Amount decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DiscAmount1 decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    FinalTotal decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_PInvReturnDetail (
    ID int IDENTITY(1,1) NOT NULL,
    PInvNo varchar(50) NULL,
    PRetNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    Total decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_DN (
    DNNo varchar(50) NOT NULL,
    DNDate datetime NULL,
    SupplierID varchar(50) NULL,
    SupplierName varchar(100) NULL,
    PInvNo varchar(50) NULL,
    PInvDate datetime NULL,
    Amount decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    PRIMARY KEY (DNNo)
);
GO

CREATE TABLE T_SO (
    SONo varchar(50) NOT NULL,
    SODate datetime NULL,
    ExpDate datetime NULL,
    DeliveryDate datetime NULL,
    CustomerID varchar(50) NULL,
    CustomerName varchar(100) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    SalesmanID varchar(50) NULL,
    SalesmanName varchar(100) NULL,
    DelAddress varchar(500) NULL,
    StsFreeGoods int NULL DEFAULT 0,
    StsPartial int NULL DEFAULT 0,
    Remark varchar(500) NULL,
    TotalTransaction decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DiscAmount1 decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    FinalTotal decimal(18,4) NULL,
    StsActive int NULL DEFAULT 0,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    ClosedUser varchar(50) NULL,
    ClosedDate datetime NULL,
    PRIMARY KEY (SONo)
);
GO

CREATE TABLE T_SODetail (
    ID int IDENTITY(1,1) NOT NULL,
    SONo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    DiscRate1 decimal(18,4) NULL,
    DiscRate2 decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_DO (
    DONo varchar(50) NOT NULL,
    DODate datetime NULL,
    CustomerID varchar(50) NULL,
    CustomerName varchar(100) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    SONo varchar(50) NULL,
    SODate datetime NULL,
    RefNo varchar(50) NULL,
    DeliveryBy varchar(50) NULL,
    VehicleNo varchar(50) NULL,
    Remark varchar(500) NULL,
    TotalTransaction decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DiscAmount1 decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    FinalTotal decimal(18,4) NULL,
    StsActive int NULL DEFAULT 0,
    StsSReturn int NULL DEFAULT 0,
    StsSInv int NULL DEFAULT 0,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    SlocID varchar(50) NULL,
    PRIMARY KEY (DONo)
);
GO

CREATE TABLE T_DODetail (
    ID int IDENTITY(1,1) NOT NULL,
    DONo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    DiscRate1 decimal(18,4) NULL,
    DiscRate2 decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    COGS decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_SalesReturn (
    SRetNo varchar(50) NOT NULL,
    SRetDate datetime NULL,
    CustomerID varchar(50) NULL,
    CustomerName varchar(100) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    DONo varchar(50) NULL,
    DODate datetime NULL,
    TotalTransaction decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DiscAmount1 decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    FinalAmount decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsActive int NULL DEFAULT 0,
    StsSInv int NULL DEFAULT 0,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    SlocID varchar(50) NULL,
    PRIMARY KEY (SRetNo)
);
GO

CREATE TABLE T_SalesReturnDetail (
    ID int IDENTITY(1,1) NOT NULL,
    SRetNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DetailAmount decimal(18,4) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    COGS decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_SInv (
    SInvNo varchar(50) NOT NULL,
    SInvDate datetime NULL,
    DueDate datetime NULL,
    CustomerID varchar(50) NULL,
    CustomerName varchar(100) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    TotalTransactionDO decimal(18,4) NULL,
    TotalTransactionSRet decimal(18,4) NULL,
    DeliveryFee decimal(18,4) NULL,
    FinalAmountSInv decimal(18,4) NULL,
    FinalAmountCN decimal(18,4) NULL,
    FinalAmount decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    PRIMARY KEY (SInvNo)
);
GO

CREATE TABLE T_SInvDO (
    ID int IDENTITY(1,1) NOT NULL,
    SInvNo varchar(50) NULL,
    DONo varchar(50) NULL,
    DODate datetime NULL,
    RefNo varchar(50) NULL,
    DeliveryBy varchar(50) NULL,
    VehicleNo varchar(50) NULL,
    Remark varchar(500) NULL,
    TotalTransaction decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DiscAmount1 decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    FinalTotal decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_SInvDODetail (
    ID int IDENTITY(1,1) NOT NULL,
    SInvNo varchar(50) NULL,
    DONo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    DiscRate1 decimal(18,4) NULL,
    DiscRate2 decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    Total decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_SInvReturn (
    ID int IDENTITY(1,1) NOT NULL,
    SInvNo varchar(50) NULL,
    SRetNo varchar(50) NULL,
    SRetDate datetime NULL,
    DONo varchar(50) NULL,
    DODate datetime NULL,
    Remark varchar(500) NULL,
    Amount decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    DiscAmount1 decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    FinalTotal decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_SInvReturnDetail (
    ID int IDENTITY(1,1) NOT NULL,
    SInvNo varchar(50) NULL,
    SRetNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    DiscRate decimal(18,4) NULL,
    DiscAmount decimal(18,4) NULL,
    Total decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_CN (
    CNNo varchar(50) NOT NULL,
    CNDate datetime NULL,
    CustomerID varchar(50) NULL,
    CustomerName varchar(100) NULL,
    SInvNo varchar(50) NULL,
    SInvDate datetime NULL,
    Amount decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    PRIMARY KEY (CNNo)
);
GO

CREATE TABLE T_Waste (
    WasteNo varchar(50) NOT NULL,
    WasteDate datetime NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    Total decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    SlocID varchar(50) NULL,
    PRIMARY KEY (WasteNo)
);
GO

CREATE TABLE T_WasteDetail (
    ID int IDENTITY(1,1) NOT NULL,
    WasteNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    COGS decimal(18,4) NULL,
    Qty decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_OwnUse (
    OwnUseNo varchar(50) NOT NULL,
    OwnUseDate datetime NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    Total decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    SlocID varchar(50) NULL,
    PRIMARY KEY (OwnUseNo)
);
GO

CREATE TABLE T_OwnUseDetail (
    ID int IDENTITY(1,1) NOT NULL,
    OwnUseNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    COGS decimal(18,4) NULL,
    Qty decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_Transfer (
    TransNo varchar(50) NOT NULL,
    TransDate datetime NULL,
    BranchIDKirim varchar(100) NULL,
    BranchNameKirim varchar(100) NULL,
    PBNo varchar(50) NULL,
    DeliveryBy varchar(50) NULL,
    VehicleNo varchar(50) NULL,
    Amount decimal(18,4) NULL,
    Remark varchar(500) NULL,
    TransTerimaDate datetime NULL,
    BranchIDTerima varchar(100) NULL,
    BranchNameTerima varchar(100) NULL,
    ReceiveBy varchar(50) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    StsApprove int NULL DEFAULT 0,
    StsCancel int NULL DEFAULT 0,
    ApproveUser varchar(50) NULL,
    ApproveDate datetime NULL,
    CancelUser varchar(50) NULL,
    CancelDate datetime NULL,
    SlocID varchar(50) NULL,
    PRIMARY KEY (TransNo)
);
GO

CREATE TABLE T_TransferDetail (
    ID int IDENTITY(1,1) NOT NULL,
    TransNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    SLocIDKirim varchar(100) NULL,
    SLocIDTerima varchar(100) NULL,
    ExpireDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_Canvassing (
    ID int IDENTITY(1,1) NOT NULL,
    CanvassingNo varchar(50) NULL,
    CanvassingDate datetime NULL,
    BranchIDReceive varchar(100) NULL,
    BranchNameReceive varchar(100) NULL,
    ReceiveBy varchar(50) NULL,
    DeliveryBy varchar(50) NULL,
    VehicleNo varchar(50) NULL,
    Amount decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    CanvassingSendDate datetime NULL,
    BranchIDSend varchar(100) NULL,
    BranchNameSend varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    ExportedFileNo varchar(50) NULL,
    UploadDateTime datetime NULL,
    ExportedFileNo2 varchar(100) NULL,
    ExportedSendFileNo varchar(50) NULL,
    ImportedSendDateTime datetime NULL,
    CanvassingLoadNo varchar(50) NULL,
    SlocID varchar(50) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_CanvassingDetail (
    ID int IDENTITY(1,1) NOT NULL,
    CanvassingNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    ExportedFileNo varchar(50) NULL,
    UploadDateTime datetime NULL,
    ExportedFileNo2 varchar(100) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_CanvassingLoad (
    CanvassingLoadNo varchar(50) NOT NULL,
    CanvassingLoadDate datetime NULL,
    BranchIDKirim varchar(100) NULL,
    BranchNameKirim varchar(100) NULL,
    DeliveryBy varchar(50) NULL,
    VehicleNo varchar(50) NULL,
    Amount decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    ExportedFileNo varchar(50) NULL,
    UploadDateTime datetime NULL,
    SlocID varchar(50) NULL,
    PRIMARY KEY (CanvassingLoadNo)
);
GO

CREATE TABLE T_CanvassingLoadDetail (
    ID int IDENTITY(1,1) NOT NULL,
    CanvassingLoadNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    ExportedFileNo varchar(50) NULL,
    UploadDateTime datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_CanvassingLoadBranch (
    ID int IDENTITY(1,1) NOT NULL,
    CanvassingLoadNo varchar(50) NULL,
    BranchIDReceive varchar(100) NULL,
    ExportedFileNo varchar(50) NULL,
    UploadDateTime datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_PermintaanBarang (
    PBNo varchar(50) NOT NULL,
    PBDate datetime NULL,
    FromBranchID varchar(50) NULL,
    FromBranchName varchar(100) NULL,
    ToBranchID varchar(50) NULL,
    ToBranchName varchar(100) NULL,
    Total decimal(18,4) NULL,
    Remark varchar(500) NULL,
    TransNo varchar(50) NULL,
    StsPosted int NULL DEFAULT 0,
    StsTransfer int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    PRIMARY KEY (PBNo)
);
GO

CREATE TABLE T_PermintaanBarangDetail (
    ID int IDENTITY(1,1) NOT NULL,
    PBNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    AvgDay decimal(18,4) NULL,
    LeadTime int NULL,
    SCD decimal(18,4) NULL,
    SOH decimal(18,4) NULL,
    Qty decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_Production (
    ProdNo varchar(50) NOT NULL,
    ProdDate datetime NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    ItemId varchar(50) NULL,
    ItemName varchar(100) NULL,
    Qty decimal(18,4) NULL,
    UOM varchar(50) NULL,
    COGS decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    PRIMARY KEY (ProdNo)
);
GO

CREATE TABLE T_ProductionDetail (
    ID int IDENTITY(1,1) NOT NULL,
    ProdNo varchar(50) NULL,
    ItemIDSource varchar(100) NULL,
    ItemNameSource varchar(100) NULL,
    UOM varchar(50) NULL,
    BaseQty decimal(18,4) NULL,
    Qty decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_Reconcile (
    ReconcileNo varchar(50) NOT NULL,
    ReconcileDate datetime NULL,
    ReconcileDateTime datetime NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    SlocID varchar(50) NULL,
    Total decimal(18,4) NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    PRIMARY KEY (ReconcileNo)
);
GO

CREATE TABLE T_ReconcileDetail (
    ID int IDENTITY(1,1) NOT NULL,
    ReconcileNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    QtyAfter decimal(18,4) NULL,
    COGSAfter decimal(18,4) NULL,
    QtyDiff decimal(18,4) NULL,
    SubTotal decimal(18,4) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE R_Report (
    ReportId varchar(50) NOT NULL,
    ReportName varchar(100) NULL,
    ReportView varchar(100) NULL,
    ReportGrp int NULL,
    ReportOrder int NULL,
    PRIMARY KEY (ReportId)
);
GO

CREATE TABLE R_StockDetail (
    StockDetailID int IDENTITY(1,1) NOT NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    SLOCID varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    ExpireDate datetime NULL,
    QtyAfter decimal(18,4) NULL,
    QtyAvailable decimal(18,4) NULL,
    QtyLock decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    UOMDoc varchar(100) NULL,
    PRIMARY KEY (StockDetailID)
);
GO

CREATE TABLE R_StockMovement (
    StockMovementID bigint IDENTITY(1,1) NOT NULL,
    TransactionNo varchar(50) NULL,
    TransactionDate datetime NULL,
    TransactionDateTime datetime NULL,
    DocumentDate datetime NULL,
    TransactionType varchar(50) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    QtyBefore decimal(18,4) NULL,
    Qty decimal(18,4) NULL,
    QtyAfter decimal(18,4) NULL,
    COGSBefore decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    COGSAfter decimal(18,4) NULL,
    SalesPrice decimal(18,4) NULL,
    Remark varchar(500) NULL,
    Posted int NULL DEFAULT 0,
    PostedUser varchar(50) NULL,
    PostedDateTime datetime NULL,
    QtyLock decimal(18,4) NULL,
    QtyAvailable decimal(18,4) NULL,
    BOM int NULL DEFAULT 0,
    QtyDoc decimal(18,4) NULL,
    UOMDoc varchar(100) NULL,
    COGSDoc decimal(18,4) NULL,
    PRIMARY KEY (StockMovementID)
);
GO

CREATE TABLE R_StockOnHand (
    StockOnHandID int IDENTITY(1,1) NOT NULL,
    StockDate datetime NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    SLocID varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    QtyAfter decimal(18,4) NULL,
    QtyLock decimal(18,4) NULL,
    QtyAvailable decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    ExpireDate datetime NULL,
    Remark varchar(500) NULL,
    StockMovementID bigint NULL,
    TransactionNo varchar(50) NULL,
    TransactionDate datetime NULL,
    TransactionDateTime datetime NULL,
    TransactionType varchar(50) NULL,
    PRIMARY KEY (StockOnHandID)
);
GO

CREATE TABLE R_Transaction (
    TransactionNo varchar(50) NULL,
    TransactionDate datetime NULL,
    TransactionDateTime datetime NULL,
    DocumentDate datetime NULL,
    TransactionType varchar(50) NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    Remark varchar(500) NULL,
    ApproveUser varchar(50) NULL,
    ApproveDate datetime NULL
);
GO

CREATE TABLE T_BPPProduct (
    BPPType varchar(50) NULL,
    Product varchar(100) NULL,
    ItemID varchar(50) NULL,
    Margin decimal(18,4) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_BPPPayment (
    ID int IDENTITY(1,1) NOT NULL,
    GUID varchar(50) NULL,
    BPPType varchar(50) NULL,
    Ref varchar(100) NULL,
    Ref2 varchar(100) NULL,
    Amount decimal(18,4) NULL,
    BranchID varchar(50) NULL,
    RequestDate datetime NULL,
    UserID varchar(50) NULL,
    Status varchar(20) NULL,
    POSNo varchar(50) NULL,
    POSDate datetime NULL,
    CustID varchar(50) NULL,
    Passenger varchar(50) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE O_IsmartLog (
    ActionType varchar(50) NULL,
    ResponseCode varchar(50) NULL,
    ResponseMessage varchar(500) NULL,
    CashierNo varchar(50) NULL,
    RequestUser varchar(50) NULL,
    RequestDate datetime NULL,
    VoucherSN varchar(100) NULL,
    VoucherDate datetime NULL
);
GO

CREATE TABLE M_IsmartItem (
    Product varchar(100) NULL,
    Type varchar(50) NULL,
    VoucherType varchar(50) NULL,
    VoucherTypeDesc varchar(50) NULL,
    Amount decimal(18,4) NULL,
    ItemID varchar(50) NULL,
    StsActive int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_TopUpIsmart (
    TopUpNo varchar(50) NOT NULL,
    TopUpDate datetime NULL,
    BranchID varchar(50) NULL,
    POSNo varchar(50) NULL,
    CashierID varchar(50) NULL,
    UserID varchar(50) NULL,
    Operator varchar(100) NULL,
    VType varchar(50) NULL,
    Amount decimal(18,4) NULL,
    HPNo varchar(50) NULL,
    VoucherSN varchar(100) NULL,
    VoucherDate datetime NULL,
    PRIMARY KEY (TopUpNo)
);
GO

CREATE TABLE T_SetoranTunai (
    SetoranTunaiNo varchar(50) NOT NULL,
    SetoranTunaiDate datetime NULL,
    BranchId varchar(50) NULL,
    StartDate datetime NULL,
    EndDate datetime NULL,
    NominalTerima decimal(18,4) NULL,
    NominalSetoran decimal(18,4) NULL,
    NominalKekurangan decimal(18,4) NULL,
    VirtualAccount varchar(100) NULL,
    NomorBukti varchar(50) NULL,
    PickupServiceId varchar(50) NULL,
    Memo varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    PRIMARY KEY (SetoranTunaiNo)
);
GO

CREATE TABLE T_SetoranTunaiDetail (
    ID int IDENTITY(1,1) NOT NULL,
    SetoranTunaiNo varchar(50) NULL,
    Tipe varchar(20) NULL,
    RefNo varchar(50) NULL,
    BranchID varchar(50) NULL,
    ShiftDate datetime NULL,
    ShiftID varchar(50) NULL,
    Nominal decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE S_BPP (
    BPPNo varchar(50) NOT NULL,
    Sts varchar(20) NULL,
    BranchId varchar(50) NULL,
    BPPDate datetime NULL,
    BPPDateTime datetime NULL,
    CashierID varchar(50) NULL,
    ShiftID varchar(50) NULL,
    UserID varchar(50) NULL,
    Remark varchar(500) NULL,
    TotalDiscountAmount decimal(18,4) NULL,
    TotalTaxAmount decimal(18,4) NULL,
    TotalTransaction decimal(18,4) NULL,
    TotalStruct decimal(18,4) NULL,
    ExtraCharge decimal(18,4) NULL,
    Payment decimal(18,4) NULL,
    Change decimal(18,4) NULL,
    TransactionCount int NULL,
    PRIMARY KEY (BPPNo)
);
GO

CREATE TABLE S_BPPDetail (
    ID int IDENTITY(1,1) NOT NULL,
    BPPNo varchar(50) NULL,
    BPPDate datetime NULL,
    BPPProduct varchar(100) NULL,
    BPPDescription varchar(500) NULL,
    Qty decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    Discount decimal(18,4) NULL,
    Subtotal decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE S_BPPPaymentMethod (
    ID int IDENTITY(1,1) NOT NULL,
    BPPNo varchar(50) NULL,
    BPPDate datetime NULL,
    PaymentMethod varchar(50) NULL,
    RefNo varchar(50) NULL,
    EDCId varchar(50) NULL,
    CardNo varchar(50) NULL,
    CardType varchar(50) NULL,
    VerifyNo varchar(50) NULL,
    Amount decimal(18,4) NULL,
    ExtraChargeRate decimal(18,4) NULL,
    ExtraChargeAmount decimal(18,4) NULL,
    TotalAmount decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_BPPProductItem (
    ProductItemId varchar(50) NOT NULL,
    ProductItemName varchar(100) NULL,
    PRIMARY KEY (ProductItemId)
);
GO

CREATE TABLE M_CouponGroup (
    CouponGroupID varchar(50) NOT NULL,
    CouponGroupName varchar(100) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    Multiple int NULL DEFAULT 0,
    PRIMARY KEY (CouponGroupID)
);
GO

CREATE TABLE M_Coupon (
    CouponNo varchar(50) NOT NULL,
    CouponGroupID varchar(50) NULL,
    CreateDate datetime NULL,
    ExpireDate datetime NULL,
    POSNo varchar(50) NULL,
    POSDate datetime NULL,
    BranchID varchar(50) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    Multiple int NULL DEFAULT 0,
    PRIMARY KEY (CouponNo)
);
GO

CREATE TABLE T_PriceChange (
    PriceChangeNo varchar(50) NOT NULL,
    PriceChangeDate datetime NULL,
    EffectiveDate datetime NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    StsPosted int NULL DEFAULT 0,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    PRIMARY KEY (PriceChangeNo)
);
GO

CREATE TABLE T_PriceChangeDetail (
    PriceId varchar(50) NULL,
    PriceChangeNo varchar(50) NULL,
    ItemId varchar(50) NULL,
    ZoneId varchar(50) NULL,
    SellingPrice decimal(18,4) NULL
);
GO

CREATE TABLE M_Footer (
    FooterId varchar(50) NOT NULL,
    StartDate datetime NULL,
    EndDate datetime NULL,
    ContentFooter varchar(500) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    ExportedFileNo varchar(50) NULL,
    UploadDateTime datetime NULL,
    PRIMARY KEY (FooterId)
);
GO

CREATE TABLE M_FooterDetail (
    FooterId varchar(50) NULL,
    BranchId varchar(50) NULL,
    ExportedFileNo varchar(50) NULL,
    UploadDateTime datetime NULL
);
GO

CREATE TABLE T_ClosingPeriod (
    ClosingPeriod datetime NOT NULL,
    Remark varchar(500) NULL,
    StsPosted int NULL DEFAULT 0,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    PostedUser varchar(50) NULL,
    PostedDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    PRIMARY KEY (ClosingPeriod)
);
GO

CREATE TABLE T_ListSOH (
    ID int IDENTITY(1,1) NOT NULL,
    BranchID varchar(50) NULL,
    BranchName varchar(100) NULL,
    ItemId varchar(50) NULL,
    ItemName varchar(100) NULL,
    CategoryName varchar(100) NULL,
    ItemType varchar(50) NULL,
    BaseUOM varchar(50) NULL,
    QtyAfter decimal(18,4) NULL,
    QtyAvailable decimal(18,4) NULL,
    QtyLock decimal(18,4) NULL,
    COGSAfter decimal(18,4) NULL,
    StockDate datetime NULL,
    StockDateTime datetime NULL,
    UOMDoc varchar(100) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE T_PickingList (
    ID int IDENTITY(1,1) NOT NULL,
    PBNo varchar(50) NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    AvgDay decimal(18,4) NULL,
    LeadTime int NULL,
    SCD decimal(18,4) NULL,
    SOH decimal(18,4) NULL,
    Qty decimal(18,4) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE I_ItemExpired (
    ID int IDENTITY(1,1) NOT NULL,
    ItemId varchar(50) NULL,
    ItemName varchar(100) NULL,
    ExpireDate datetime NULL,
    BranchID varchar(50) NULL,
    EntryUser varchar(50) NULL,
    EntryDate datetime NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL,
    ExportedFileNo varchar(50) NULL,
    UploadDateTime datetime NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE M_Sloc (
    SlocID varchar(50) NOT NULL,
    SlocName varchar(100) NULL,
    PRIMARY KEY (SlocID)
);
GO

CREATE TABLE M_SupplierArea (
    Active int NULL DEFAULT 0,
    PRetNo varchar(50) NULL,
    PRetDate2 datetime NULL,
    NRItemName varchar(100) NULL,
    NRQty decimal(18,4) NULL,
    NRPrice decimal(18,4) NULL,
    NRTotal decimal(18,4) NULL,
    SupplierID varchar(50) NULL,
    SubRegionID varchar(50) NULL,
    RegionID varchar(50) NULL,
    UpdateUser varchar(50) NULL,
    UpdateDate datetime NULL
);
GO

CREATE TABLE T_NotaRetur (
    NRId int IDENTITY(1,1) NOT NULL,
    FakturNo varchar(50) NULL,
    NotaReturNo varchar(50) NULL,
    NotaReturDate datetime NULL,
    SupplierId varchar(50) NULL,
    Amount decimal(18,4) NULL,
    PPN decimal(18,4) NULL,
    CreateDate datetime NULL,
    CreateBy varchar(50) NULL,
    Posted int NULL DEFAULT 0,
    UpdateDate datetime NULL,
    UpdateBy varchar(50) NULL,
    PRIMARY KEY (NRId)
);
GO

CREATE TABLE T_NotaReturDetail (
    NRId int NULL,
    PRetNo varchar(50) NULL
);
GO

CREATE TABLE S_POS2 (
    POSNo varchar(50) NOT NULL,
    Sts varchar(20) NULL,
    BranchId varchar(50) NULL,
    POSDate datetime NULL,
    POSDateTime datetime NULL,
    CashierID varchar(50) NULL,
    ShiftID varchar(50) NULL,
    UserID varchar(50) NULL,
    GroupMemberID varchar(50) NULL,
    GroupMemberName varchar(100) NULL,
    MemberID varchar(50) NULL,
    MemberName varchar(100) NULL,
    Remark varchar(500) NULL,
    TotalDiscountAmount decimal(18,4) NULL,
    TotalTaxAmount decimal(18,4) NULL,
    TotalTransaction decimal(18,4) NULL,
    ServiceChargeRate decimal(18,4) NULL,
    ServiceChargeAmount decimal(18,4) NULL,
    PB1Rate decimal(18,4) NULL,
    PB1Amount decimal(18,4) NULL,
    TotalStruct decimal(18,4) NULL,
    ExtraCharge decimal(18,4) NULL,
    Payment decimal(18,4) NULL,
    Change decimal(18,4) NULL,
    TransactionCount int NULL,
    CouponNo varchar(50) NULL,
    CouponGroupID varchar(50) NULL,
    PRIMARY KEY (POSNo)
);
GO

CREATE TABLE S_POS2Detail (
    ID int IDENTITY(1,1) NOT NULL,
    POSNo varchar(50) NULL,
    POSDate datetime NULL,
    ItemID varchar(50) NULL,
    ItemName varchar(100) NULL,
    UOM varchar(50) NULL,
    Qty decimal(18,4) NULL,
    COGS decimal(18,4) NULL,
    Price decimal(18,4) NULL,
    TaxRate decimal(18,4) NULL,
    TaxAmount decimal(18,4) NULL,
    Discount decimal(18,4) NULL,
    Subtotal decimal(18,4) NULL,
    TopUpNo varchar(50) NULL,
    SLocID varchar(50) NULL,
    ExpireDate datetime NULL,
    StatusItem varchar(100) NULL,
    PRIMARY KEY (ID)
);
GO

CREATE TABLE M_DocumentNumber (
    DocType varchar(50) NOT NULL,
    DocNo int NULL,
    PRIMARY KEY (DocType)
);
GO

CREATE TABLE T_Order_Pay (
    ID int IDENTITY(1,1) NOT NULL,
    Barcode varchar(50) NULL,
    STATUS int NULL,
    trx_server datetime NULL,
    PRIMARY KEY (ID)
);
GO

/* ---------------------------------------------------------------------------------------------
   Views the code selects from. BaseUOM, Factor and BaseQty come from I_Item and I_ItemUnit; a
   line whose UOM has no I_ItemUnit row counts with factor 1.
   --------------------------------------------------------------------------------------------- */
CREATE VIEW vPODetail AS
SELECT d.ID, d.PONo, d.ItemID, d.ItemName, d.UOM, d.Qty, d.Price, d.DiscRate1, d.DiscRate2, d.DiscAmount, d.SubTotal,
       CAST(NULL AS datetime) AS ExpireDate,
       i.BaseUOM, COALESCE(u.Factor, 1) AS Factor, d.Qty * COALESCE(u.Factor, 1) AS BaseQty
FROM T_PODetail d
LEFT JOIN I_Item i ON d.ItemID = i.ItemId
LEFT JOIN I_ItemUnit u ON d.ItemID = u.ItemId AND d.UOM = u.UOM
GO

CREATE VIEW vSODetail AS
SELECT d.ID, d.SONo, d.ItemID, d.ItemName, d.UOM, d.Qty, d.Price, d.DiscRate1, d.DiscRate2, d.DiscAmount, d.SubTotal,
       i.BaseUOM, COALESCE(u.Factor, 1) AS Factor, d.Qty * COALESCE(u.Factor, 1) AS BaseQty
FROM T_SODetail d
LEFT JOIN I_Item i ON d.ItemID = i.ItemId
LEFT JOIN I_ItemUnit u ON d.ItemID = u.ItemId AND d.UOM = u.UOM
GO

CREATE VIEW vDODetail AS
SELECT d.ID, d.DONo, d.ItemID, d.ItemName, d.UOM, d.Qty, d.Price, d.DiscRate1, d.DiscRate2, d.DiscAmount, d.SubTotal,
       d.SLocID, d.ExpireDate, d.COGS,
       i.BaseUOM, COALESCE(u.Factor, 1) AS Factor, d.Qty * COALESCE(u.Factor, 1) AS BaseQty
FROM T_DODetail d
LEFT JOIN I_Item i ON d.ItemID = i.ItemId
LEFT JOIN I_ItemUnit u ON d.ItemID = u.ItemId AND d.UOM = u.UOM
GO

CREATE VIEW vGRDetail AS
SELECT d.ID, d.GRNo, d.ItemID, d.ItemName, d.UOM, d.Qty, d.Price, d.DiscRate1, d.DiscRate2, d.DiscAmount, d.SubTotal,
       d.SLocID, d.ExpireDate,
       i.BaseUOM, COALESCE(u.Factor, 1) AS Factor, d.Qty * COALESCE(u.Factor, 1) AS BaseQty
FROM T_GRDetail d
LEFT JOIN I_Item i ON d.ItemID = i.ItemId
LEFT JOIN I_ItemUnit u ON d.ItemID = u.ItemId AND d.UOM = u.UOM
GO

CREATE VIEW vPriceList AS
SELECT p.SupplierID, p.ItemId, p.StartDate, p.EndDate, p.DiscountRate, p.Price, p.QtyMultiplyOrder, p.UOMOrder,
       p.UpdateUser, p.UpdateDate, i.BaseUOM, COALESCE(u.Factor, 1) AS Factor
FROM M_PriceList p
LEFT JOIN I_Item i ON p.ItemId = i.ItemId
LEFT JOIN I_ItemUnit u ON p.ItemId = u.ItemId AND p.UOMOrder = u.UOM
GO

CREATE VIEW vRptGRDetailCons AS
SELECT d.ID, d.GRNo, g.GRDate, g.SupplierID, g.SupplierName, d.BranchID, d.BranchName,
       d.ItemID, d.ItemName, d.UOM, d.Qty, d.Price, d.SubTotal
FROM T_GRDetailCons d
LEFT JOIN T_GR g ON d.GRNo = g.GRNo
GO

CREATE VIEW vPromoLimit AS
SELECT PromoNo, PromoLimit, PromoCount
FROM T_PromoLimit
GO

CREATE VIEW vPromoMemberLimit AS
SELECT PromoNo, MemberID, PromoMemberLimit, PromoMemberCount
FROM T_PromoMemberLimit
GO

CREATE VIEW vPromoMemberDetail AS
SELECT p.PromoNo, s.MemberID, s.BranchId AS BranchID, COUNT(*) AS PromoCount
FROM S_POSPromo p
JOIN S_POS s ON p.POSNo = s.POSNo
GROUP BY p.PromoNo, s.MemberID, s.BranchId
GO

/* The stock card of the current year: the same columns as the stock card query on R_StockMovement. */
CREATE VIEW vStockCard2 AS
SELECT StockMovementID, BranchID, TransactionNo, TransactionDate, TransactionDateTime,
       (CASE WHEN TransactionType = 'UNLOCKTRFSEND' THEN 'TRANSFERRCVD' ELSE TransactionType END) AS TransactionType,
       ItemID,
       QtyAvailable - (CASE WHEN TransactionType = 'TRANSFERSEND' THEN -QtyDoc ELSE
           (CASE WHEN TransactionType = 'UNLOCKTRFSEND' THEN 0 ELSE Qty END) END) AS QtyBegin,
       (CASE WHEN TransactionType = 'TRANSFERSEND' THEN -QtyDoc ELSE
           (CASE WHEN TransactionType = 'UNLOCKTRFSEND' THEN 0 ELSE Qty END) END) AS QtyMovement,
       QtyAvailable,
       (CASE WHEN TransactionType = 'UNLOCKTRFSEND' THEN Qty ELSE 0 END) AS QtyReceived,
       QtyLock AS QtyInTransit, COGSAfter, Remark, PostedUser, PostedDateTime, Posted
FROM R_StockMovement
GO

/* Branch monitoring: the last device report of each branch (X_Device.UpdateDate). */
CREATE VIEW vBranchPing AS
SELECT b.BranchId, b.BranchName,
       (CASE WHEN x.UpdateDate IS NULL THEN 'OFFLINE'
             WHEN DATEDIFF(MINUTE, x.UpdateDate, GETDATE()) <= 10 THEN 'ONLINE' ELSE 'OFFLINE' END) AS Status,
       x.UpdateDate AS LastPing, x.WinVersion AS POSVer, CAST(NULL AS varchar(50)) AS ImExVer,
       CAST(NULL AS varchar(50)) AS UpdSQL, x.TVID
FROM M_Branch b
LEFT JOIN X_Device x ON b.BranchId = x.BranchID
GO

/* POS reports. One row per receipt or receipt line; ClosingPeriod is the closing period of the
   receipt's shift (T_Shift). */
CREATE VIEW vPOSSummary1 AS
SELECT p.BranchId, b.BranchName, p.POSDate,
       SUM(p.TotalStruct) AS Amount,
       COUNT(*) AS TransactionCount,
       SUM(p.TotalStruct) / COUNT(*) AS BasketSize,
       SUM(p.TotalTransaction - COALESCE(p.TotalDiscountAmount, 0)) AS NetSales,
       (SELECT MAX(s.ClosingPeriod) FROM T_Shift s WHERE s.BranchID = p.BranchId AND s.ShiftDate = p.POSDate) AS ClosingPeriod
FROM S_POS p
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
GROUP BY p.BranchId, b.BranchName, p.POSDate
GO

CREATE VIEW vDailySales2 AS
SELECT p.BranchId, b.BranchName, p.POSDate,
       COUNT(*) AS TransactionCount,
       SUM(p.TotalTransaction) AS TotalTransaction,
       SUM(p.TotalDiscountAmount) AS TotalDiscountAmount,
       SUM(p.TotalTaxAmount) AS TotalTaxAmount,
       SUM(p.ExtraCharge) AS ExtraCharge,
       SUM(p.TotalStruct) AS TotalStruct,
       (SELECT MAX(s.ClosingPeriod) FROM T_Shift s WHERE s.BranchID = p.BranchId AND s.ShiftDate = p.POSDate) AS ClosingPeriod
FROM S_POS p
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
GROUP BY p.BranchId, b.BranchName, p.POSDate
GO

/* BKP: lines with tax, BTKP: lines without tax. */
CREATE VIEW vPOSSummary2 AS
SELECT p.POSNo, p.BranchId, b.BranchName, p.POSDate,
       (SELECT COALESCE(SUM(d.Subtotal), 0) FROM S_POSDetail d WHERE d.POSNo = p.POSNo AND d.TaxRate <> 0) AS BKP,
       (SELECT COALESCE(SUM(d.Subtotal), 0) FROM S_POSDetail d WHERE d.POSNo = p.POSNo AND COALESCE(d.TaxRate, 0) = 0) AS BTKP,
       (SELECT COALESCE(SUM(d.Discount), 0) FROM S_POSDetail d WHERE d.POSNo = p.POSNo AND d.TaxRate <> 0) AS DiscBKP,
       (SELECT COALESCE(SUM(d.Discount), 0) FROM S_POSDetail d WHERE d.POSNo = p.POSNo AND COALESCE(d.TaxRate, 0) = 0) AS DiscBTKP,
       p.TotalTaxAmount AS TaxAmount, p.ExtraCharge, p.TotalStruct,
       (SELECT MAX(s.ClosingPeriod) FROM T_Shift s WHERE s.BranchID = p.BranchId AND s.ShiftDate = p.POSDate AND s.ShiftID = p.ShiftID) AS ClosingPeriod
FROM S_POS p
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
GO

CREATE VIEW vItemPerCategory AS
SELECT p.BranchId, b.BranchName, p.POSDate, c.CategoryID AS CategoryId, c.CategoryName, c.CategoryType, t.CategoryTypeName,
       d.ItemID, d.ItemName, d.Qty, CASE WHEN d.Qty < 0 THEN -ABS(d.Qty * d.COGS) ELSE d.Qty * d.COGS END AS COGS, d.Subtotal
FROM S_POSDetail d
JOIN S_POS p ON d.POSNo = p.POSNo
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
LEFT JOIN I_Item i ON d.ItemID = i.ItemId
LEFT JOIN I_ItemCategory c ON i.CategoryId = c.CategoryID
LEFT JOIN I_ItemCategoryType t ON c.CategoryType = t.CategoryType
GO

/* POS sales lines; FilterDate (the receipt's day), BranchId and the categories are what report group 7 filters on. */
CREATE VIEW vRptSalesPerItem AS
SELECT p.POSDate AS FilterDate, p.BranchId, b.BranchName, q.SubRegionName, p.POSNo, p.POSDate, p.ShiftID, d.ItemID, d.ItemName, d.UOM, d.Qty, d.Price,
       d.Discount, d.Subtotal, 1 AS DetailTransactionCount, i.CategoryId AS CategoryID, c.CategoryType,
       (SELECT MAX(s.ClosingPeriod) FROM T_Shift s WHERE s.BranchID = p.BranchId AND s.ShiftDate = p.POSDate AND s.ShiftID = p.ShiftID) AS ClosingPeriod
FROM S_POSDetail d
JOIN S_POS p ON d.POSNo = p.POSNo
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
LEFT JOIN M_SubRegion q ON b.SubRegionID = q.SubRegionID
LEFT JOIN I_Item i ON d.ItemID = i.ItemId
LEFT JOIN I_ItemCategory c ON i.CategoryId = c.CategoryID
GO

/* Price is the line's sales value and COGS its cost value, so the report's Price - COGS is the margin. */
CREATE VIEW vRptSalesMargin AS
SELECT p.BranchId, b.BranchName, p.POSDate, d.ItemID, d.ItemName, c.CategoryID AS CategoryId, c.CategoryName, c.CategoryType,
       d.Qty, d.Subtotal AS Price, CASE WHEN d.Qty < 0 THEN -ABS(d.Qty * d.COGS) ELSE d.Qty * d.COGS END AS COGS,
       (SELECT MAX(s.ClosingPeriod) FROM T_Shift s WHERE s.BranchID = p.BranchId AND s.ShiftDate = p.POSDate AND s.ShiftID = p.ShiftID) AS ClosingPeriod
FROM S_POSDetail d
JOIN S_POS p ON d.POSNo = p.POSNo
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
LEFT JOIN I_Item i ON d.ItemID = i.ItemId
LEFT JOIN I_ItemCategory c ON i.CategoryId = c.CategoryID
GO

CREATE VIEW vRptItemFastMoving1 AS
SELECT p.BranchId, b.BranchName, p.POSDate, d.ItemID AS ItemId, d.ItemName, c.CategoryID, c.CategoryName, c.CategoryType,
       d.Qty AS QtySales, d.Subtotal AS TotalSales
FROM S_POSDetail d
JOIN S_POS p ON d.POSNo = p.POSNo
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
LEFT JOIN I_Item i ON d.ItemID = i.ItemId
LEFT JOIN I_ItemCategory c ON i.CategoryId = c.CategoryID
GO

CREATE VIEW vPO_Real AS
SELECT p.BranchId, b.BranchName, p.POSDate, d.ItemID, d.ItemName, SUM(d.Qty) AS QtySales
FROM S_POSDetail d
JOIN S_POS p ON d.POSNo = p.POSNo
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
GROUP BY p.BranchId, b.BranchName, p.POSDate, d.ItemID, d.ItemName
GO

/* Sales per category from the shift closing totals (T_ShiftDetail); POSDate is the shift date. */
CREATE VIEW vSummaryPerKategori2 AS
SELECT b.OldBranchId, s.BranchID AS BranchId, b.BranchName, s.ShiftDate AS POSDate, c.CategoryType, c.CategoryID, c.CategoryName,
       s.TotalSales, s.TotalDiscount, s.TotalCOGS, s.TotalTaxAmount, s.TotalDetail
FROM T_ShiftDetail s
LEFT JOIN M_Branch b ON s.BranchID = b.BranchId
LEFT JOIN I_Item i ON s.ItemID = i.ItemId
LEFT JOIN I_ItemCategory c ON i.CategoryId = c.CategoryID
GO

/* Items of status STOCK whose latest posted movement leaves nothing available. */
CREATE VIEW pRptStoreOOS AS
SELECT m.BranchID, m.BranchName, m.ItemID, m.ItemName, i.CategoryId, c.CategoryName, c.CategoryType, m.QtyAvailable,
       m.TransactionDateTime AS LastMovement
FROM R_StockMovement m
JOIN I_Item i ON m.ItemID = i.ItemId
LEFT JOIN I_ItemCategory c ON i.CategoryId = c.CategoryID
WHERE i.StatusItem = 'STOCK' AND m.QtyAvailable <= 0
  AND m.StockMovementID = (SELECT MAX(x.StockMovementID) FROM R_StockMovement x
                           WHERE x.BranchID = m.BranchID AND x.ItemID = m.ItemID AND x.Posted = 1)
GO

/* Purchasing reports: ordered by SupplierID, GRDate and filtered on them; FilterDate (the document's
   day) and SupplierID are what report group 1 filters on. */
CREATE VIEW vRptSLSupplier AS
SELECT p.SupplierID, p.SupplierName, p.PONo, CAST(CONVERT(date, p.PODate) AS datetime) AS PODate, d.ItemID, d.ItemName,
       d.Qty AS QtyOrder,
       COALESCE((SELECT SUM(gd.Qty) FROM T_GRDetail gd JOIN T_GR g ON gd.GRNo = g.GRNo
                 WHERE g.PONo = p.PONo AND gd.ItemID = d.ItemID), 0) AS QtyGR
FROM T_PO p
JOIN T_PODetail d ON p.PONo = d.PONo
GO

/* Service level per PO line: ordered against received (the lines behind vRptSLSupplier); FilterDate is the PO date. */
CREATE VIEW vRptSLSupplierDetail AS
SELECT CAST(CONVERT(date, p.PODate) AS datetime) AS FilterDate, p.SupplierID AS SupplierId, p.SupplierName, p.BranchID AS BranchId, p.BranchName,
       p.PONo, p.PODate, d.ItemID, d.ItemName, d.UOM,
       d.Qty AS QtyOrder, COALESCE(g.QtyGR, 0) AS QtyGR,
       (CASE WHEN d.Qty > 0 THEN COALESCE(g.QtyGR, 0) / d.Qty * 100 ELSE 0 END) AS SLQtyPersen,
       g.LastGRDate
FROM T_PO p
JOIN T_PODetail d ON p.PONo = d.PONo
LEFT JOIN (SELECT h.PONo, gd.ItemID, SUM(gd.Qty) AS QtyGR, MAX(h.GRDate) AS LastGRDate
           FROM T_GRDetail gd JOIN T_GR h ON gd.GRNo = h.GRNo
           GROUP BY h.PONo, gd.ItemID) g ON g.PONo = p.PONo AND g.ItemID = d.ItemID
GO

CREATE VIEW vRptGRsum AS
SELECT CAST(CONVERT(date, g.GRDate) AS datetime) AS FilterDate, g.GRNo, g.GRDate, g.SupplierID, g.SupplierName, g.BranchID, g.BranchName, g.PONo, g.PODate, g.RefNo,
       g.TotalTransaction, g.DiscAmount, g.TaxAmount, g.FinalTotal, g.StsPosted
FROM T_GR g
GO

CREATE VIEW vRptPurchInvoice AS
SELECT CAST(CONVERT(date, i.PInvDate) AS datetime) AS FilterDate, i.PInvNo, i.PInvDate, i.NoInvSupplier1, i.NoInvTax, g.GRNo, g.GRDate, i.SupplierID, i.SupplierName,
       g.BranchID, g.BranchName, g.FinalTotal, i.FinalAmount, i.StsPosted
FROM T_PInvGR g
JOIN T_PInv i ON g.PInvNo = i.PInvNo
GO

CREATE VIEW vRptPurchaseReturn AS
SELECT CAST(CONVERT(date, r.PRetDate) AS datetime) AS FilterDate, r.PRetNo, r.PRetDate, r.GRNo, r.GRDate, r.SupplierID, r.SupplierName, r.BranchID, r.BranchName,
       d.ItemID, d.ItemName, d.UOM, d.Qty, d.Price, r.FinalAmount, r.StsPosted
FROM T_PurchaseReturn r
JOIN T_PurchaseReturnDetail d ON r.PRetNo = d.PRetNo
GO

CREATE VIEW vRptPOvsGR AS
SELECT CAST(CONVERT(date, g.GRDate) AS datetime) AS FilterDate, g.GRNo, g.GRDate, g.PONo, g.PODate, g.SupplierID, g.SupplierName, g.BranchID, g.BranchName,
       d.ItemID, d.ItemName, d.UOM,
       COALESCE((SELECT SUM(pd.Qty) FROM T_PODetail pd WHERE pd.PONo = g.PONo AND pd.ItemID = d.ItemID), 0) AS QtyPO,
       d.Qty AS QtyGR
FROM T_GR g
JOIN T_GRDetail d ON g.GRNo = d.GRNo
GO

CREATE VIEW vRptMasterSupplier AS
SELECT CAST(CONVERT(date, g.GRDate) AS datetime) AS FilterDate, s.SupplierId AS SupplierID, s.SupplierName, s.Address, s.Phone1, s.PICName, s.TermOfPayment,
       g.GRNo, g.GRDate, g.BranchID, g.BranchName, g.FinalTotal
FROM M_Supplier s
JOIN T_GR g ON s.SupplierId = g.SupplierID
GO

CREATE VIEW vRptReconcile AS
SELECT r.ReconcileNo, r.ReconcileDate, r.BranchID, r.BranchName, d.ItemID, d.ItemName, d.UOM,
       d.Qty, d.QtyAfter, d.QtyDiff, d.COGS, d.SubTotal, r.StsPosted
FROM T_Reconcile r
JOIN T_ReconcileDetail d ON r.ReconcileNo = d.ReconcileNo
GO

/* Branch exports (report group 4): each row carries FilterDate (the document date) and BranchId. */
CREATE VIEW vRptCOGSDiscVAT AS
SELECT p.POSDate AS FilterDate, p.BranchId, b.BranchName, p.POSDate, d.ItemID, d.ItemName,
       SUM(d.Qty) AS Qty, SUM(CASE WHEN d.Qty < 0 THEN -ABS(d.Qty * d.Price) ELSE d.Qty * d.Price END) AS GrossSales, SUM(d.Discount) AS Discount,
       SUM(d.Subtotal) AS NetSales, SUM(d.TaxAmount) AS TaxAmount, SUM(CASE WHEN d.Qty < 0 THEN -ABS(d.Qty * d.COGS) ELSE d.Qty * d.COGS END) AS COGS
FROM S_POSDetail d
JOIN S_POS p ON d.POSNo = p.POSNo
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
GROUP BY p.BranchId, b.BranchName, p.POSDate, d.ItemID, d.ItemName
GO

/* BranchId is the sending branch. */
CREATE VIEW vRptStockTransfers AS
SELECT t.TransDate AS FilterDate, t.BranchIDKirim AS BranchId, t.BranchNameKirim AS BranchName,
       t.TransNo, t.TransDate, t.BranchIDTerima AS ToBranchId, t.BranchNameTerima AS ToBranchName, t.TransTerimaDate,
       d.ItemID, d.ItemName, d.UOM, d.Qty, d.COGS, d.SubTotal, t.StsPosted
FROM T_Transfer t
JOIN T_TransferDetail d ON t.TransNo = d.TransNo
GO

CREATE VIEW vRptInventory AS
SELECT m.TransactionDate AS FilterDate, m.BranchID AS BranchId, m.BranchName, m.TransactionDate, m.TransactionNo,
       m.TransactionType, m.ItemID, m.ItemName, m.QtyBefore, m.Qty, m.QtyAfter, m.QtyLock, m.QtyAvailable,
       m.COGS, m.COGSAfter
FROM R_StockMovement m
WHERE m.Posted = 1
GO

/* Waste and own use lines. */
CREATE VIEW vRptLosses AS
SELECT w.WasteDate AS FilterDate, w.BranchID AS BranchId, w.BranchName, 'WASTE' AS LossType, w.WasteNo AS DocNo,
       w.WasteDate AS DocDate, d.ItemID, d.ItemName, d.UOM, d.Qty, d.COGS, d.SubTotal, w.Remark, w.StsPosted
FROM T_Waste w
JOIN T_WasteDetail d ON w.WasteNo = d.WasteNo
UNION ALL
SELECT o.OwnUseDate, o.BranchID, o.BranchName, 'OWNUSE', o.OwnUseNo,
       o.OwnUseDate, d.ItemID, d.ItemName, d.UOM, d.Qty, d.COGS, d.SubTotal, o.Remark, o.StsPosted
FROM T_OwnUse o
JOIN T_OwnUseDetail d ON o.OwnUseNo = d.OwnUseNo
GO

CREATE VIEW vRptSalesOrders AS
SELECT CAST(CONVERT(date, s.SODate) AS datetime) AS FilterDate, s.BranchID AS BranchId, s.BranchName, s.SONo, s.SODate, s.DeliveryDate,
       s.CustomerID, s.CustomerName, s.SalesmanID, s.SalesmanName,
       d.ItemID, d.ItemName, d.UOM, d.Qty, d.Price, d.DiscAmount, d.SubTotal, s.StsPosted
FROM T_SO s
JOIN T_SODetail d ON s.SONo = d.SONo
GO

/* POS sales per day and item category (Report > Sales > Sales POS by Item Category). */
CREATE VIEW vRptPoSales AS
SELECT p.POSDate AS FilterDate, p.BranchId, b.BranchName, p.POSDate, c.CategoryType, c.CategoryID, c.CategoryName,
       SUM(d.Qty) AS Qty, SUM(d.Discount) AS Discount, SUM(d.Subtotal) AS Subtotal
FROM S_POSDetail d
JOIN S_POS p ON d.POSNo = p.POSNo
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
LEFT JOIN I_Item i ON d.ItemID = i.ItemId
LEFT JOIN I_ItemCategory c ON i.CategoryId = c.CategoryID
GROUP BY p.POSDate, p.BranchId, b.BranchName, c.CategoryType, c.CategoryID, c.CategoryName
GO

/* Member receipts (report group 6 filters them by member name, member group, branch and FilterDate). */
CREATE VIEW vRptSalesMember AS
SELECT p.POSDate AS FilterDate, p.BranchId, b.BranchName, p.GroupMemberID, p.GroupMemberName, p.MemberID, p.MemberName,
       p.POSNo, p.POSDate, p.TotalStruct
FROM S_POS p
LEFT JOIN M_Branch b ON p.BranchId = b.BranchId
WHERE p.MemberID <> ''
GO

/* Price lists per supplier and item (report group 2 filters them by SupplierId, ItemId, CategoryType and CategoryID). */
CREATE VIEW vRptSupplierPriceList AS
SELECT p.SupplierID AS SupplierId, s.SupplierName, p.ItemId, i.ItemName, c.CategoryType, c.CategoryID, c.CategoryName,
       p.UOMOrder, p.Price, p.DiscountRate, p.QtyMultiplyOrder, p.StartDate, p.EndDate
FROM M_PriceList p
LEFT JOIN M_Supplier s ON p.SupplierID = s.SupplierId
LEFT JOIN I_Item i ON p.ItemId = i.ItemId
LEFT JOIN I_ItemCategory c ON i.CategoryId = c.CategoryID
GO

/* ---------------------------------------------------------------------------------------------
   Stored procedures the code EXECs (names and arguments as the callers pass them).
   Stock: the latest posted R_StockMovement row of a branch and item holds its stock (QtyAfter =
   physical, QtyLock = in transit, QtyAvailable = free, COGSAfter = average cost).
   --------------------------------------------------------------------------------------------- */

/* Closes one cashier shift: totals the POS receipts, lines and payments of the shift into
   T_Shift, T_ShiftDetail and T_ShiftPayment, and records who closed it. */
CREATE PROCEDURE DoShiftClosing @BranchId varchar(50), @ShiftDate datetime, @ShiftID varchar(50), @ClosingBy varchar(50)
AS
BEGIN
    SET NOCOUNT ON;
    IF NOT EXISTS (SELECT 1 FROM T_Shift WHERE BranchID = @BranchId AND ShiftDate = @ShiftDate AND ShiftID = @ShiftID)
    BEGIN
        INSERT INTO T_Shift (BranchID, ShiftDate, ShiftID) VALUES (@BranchId, @ShiftDate, @ShiftID);
    END
    UPDATE T_Shift SET
        ClosingBy = @ClosingBy,
        ClosingDate = GETDATE(),
        TotalTransaction = (SELECT COALESCE(SUM(p.TotalTransaction), 0) FROM S_POS p WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID),
        TotalDiscAmount = (SELECT COALESCE(SUM(p.TotalDiscountAmount), 0) FROM S_POS p WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID),
        TotalTaxAmount = (SELECT COALESCE(SUM(p.TotalTaxAmount), 0) FROM S_POS p WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID),
        TotalServiceCharge = (SELECT COALESCE(SUM(p.ServiceChargeAmount), 0) FROM S_POS p WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID),
        TotalPB1 = (SELECT COALESCE(SUM(p.PB1Amount), 0) FROM S_POS p WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID),
        TotalStruct = (SELECT COALESCE(SUM(p.TotalStruct), 0) FROM S_POS p WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID),
        TotalExtraCharge = (SELECT COALESCE(SUM(p.ExtraCharge), 0) FROM S_POS p WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID),
        TotalPayment = (SELECT COALESCE(SUM(p.Payment), 0) FROM S_POS p WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID),
        TotalChange = (SELECT COALESCE(SUM(p.Change), 0) FROM S_POS p WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID),
        TransactionCount = (SELECT COUNT(*) FROM S_POS p WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID)
    WHERE BranchID = @BranchId AND ShiftDate = @ShiftDate AND ShiftID = @ShiftID;

    DELETE FROM T_ShiftDetail WHERE BranchID = @BranchId AND ShiftDate = @ShiftDate AND ShiftID = @ShiftID;
    INSERT INTO T_ShiftDetail (BranchID, ShiftDate, ShiftID, ItemID, QtySales, TotalCOGS, TotalSales, TotalTaxAmount, TotalDiscount, TotalDetail, DetailTransactionCount)
    SELECT @BranchId, @ShiftDate, @ShiftID, d.ItemID, SUM(d.Qty), SUM(CASE WHEN d.Qty < 0 THEN -ABS(d.Qty * COALESCE(d.COGS, 0)) ELSE d.Qty * COALESCE(d.COGS, 0) END), SUM(d.Subtotal),
           SUM(COALESCE(d.TaxAmount, 0)), SUM(COALESCE(d.Discount, 0)), SUM(CASE WHEN d.Qty < 0 THEN -ABS(d.Qty * d.Price) ELSE d.Qty * d.Price END), COUNT(*)
    FROM S_POSDetail d
    JOIN S_POS p ON d.POSNo = p.POSNo
    WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID
    GROUP BY d.ItemID;

    DELETE FROM T_ShiftPayment WHERE BranchID = @BranchId AND ShiftDate = @ShiftDate AND ShiftID = @ShiftID;
    INSERT INTO T_ShiftPayment (BranchID, ShiftDate, ShiftID, PaymentMethod, EDCId, CardType, Amount, ExtraChargeAmount, TotalAmount)
    SELECT @BranchId, @ShiftDate, @ShiftID, m.PaymentMethod, m.EDCId, m.CardType, SUM(m.Amount),
           SUM(COALESCE(m.ExtraChargeAmount, 0)), SUM(m.TotalAmount)
    FROM S_POSPaymentMethod m
    JOIN S_POS p ON m.POSNo = p.POSNo
    WHERE p.BranchId = @BranchId AND p.POSDate = @ShiftDate AND p.ShiftID = @ShiftID
    GROUP BY m.PaymentMethod, m.EDCId, m.CardType;
END
GO

/* Posts the stock movements still waiting (Posted = 0), oldest first: each continues from the
   latest posted movement of its branch and item. */
CREATE PROCEDURE PostStockMovement2 @UserID varchar(50)
AS
BEGIN
    SET NOCOUNT ON;
    DECLARE @ID bigint;
    DECLARE @Branch varchar(50);
    DECLARE @Item varchar(50);
    DECLARE @Qty decimal(18,4);
    DECLARE @Cogs decimal(18,4);
    DECLARE @Before decimal(18,4);
    DECLARE @Avail decimal(18,4);
    DECLARE @Lock decimal(18,4);
    DECLARE @CogsBefore decimal(18,4);
    SELECT @ID = MIN(StockMovementID) FROM R_StockMovement WHERE Posted = 0;
    WHILE @ID IS NOT NULL
    BEGIN
        SELECT @Branch = BranchID, @Item = ItemID, @Qty = COALESCE(Qty, 0), @Cogs = COALESCE(COGS, 0) FROM R_StockMovement WHERE StockMovementID = @ID;
        SET @Before = 0;
        SET @Avail = 0;
        SET @Lock = 0;
        SET @CogsBefore = 0;
        SELECT @Before = COALESCE(QtyAfter, 0), @Avail = COALESCE(QtyAvailable, 0), @Lock = COALESCE(QtyLock, 0), @CogsBefore = COALESCE(COGSAfter, 0)
        FROM R_StockMovement
        WHERE StockMovementID = (SELECT MAX(StockMovementID) FROM R_StockMovement WHERE BranchID = @Branch AND ItemID = @Item AND Posted = 1 AND StockMovementID < @ID);
        UPDATE R_StockMovement SET
            QtyBefore = @Before,
            QtyAfter = @Before + @Qty,
            QtyAvailable = @Avail + @Qty,
            QtyLock = @Lock,
            COGSBefore = @CogsBefore,
            COGSAfter = (CASE WHEN @Qty > 0 AND @Before + @Qty <> 0 THEN (@Before * @CogsBefore + @Qty * @Cogs) / (@Before + @Qty) ELSE @CogsBefore END),
            Posted = 1,
            PostedUser = @UserID,
            PostedDateTime = GETDATE()
        WHERE StockMovementID = @ID;
        SELECT @ID = MIN(StockMovementID) FROM R_StockMovement WHERE Posted = 0 AND StockMovementID > @ID;
    END
END
GO

/* Receives a transfer: the receiving branch gains each line (in base units, TRANSFERRCV) and the
   sending branch's in-transit quantity for it is released (UNLOCKTRFSEND). */
CREATE PROCEDURE PostTransferReceive @TransNo varchar(50), @UserID varchar(50)
AS
BEGIN
    SET NOCOUNT ON;
    DECLARE @From varchar(50);
    DECLARE @FromName varchar(100);
    DECLARE @To varchar(50);
    DECLARE @ToName varchar(100);
    DECLARE @Date datetime;
    DECLARE @ID int;
    DECLARE @Item varchar(50);
    DECLARE @ItemName varchar(100);
    DECLARE @UOM varchar(50);
    DECLARE @QtyDoc decimal(18,4);
    DECLARE @Qty decimal(18,4);
    DECLARE @Cogs decimal(18,4);
    DECLARE @Before decimal(18,4);
    DECLARE @Avail decimal(18,4);
    DECLARE @Lock decimal(18,4);
    DECLARE @CogsBefore decimal(18,4);
    DECLARE @CogsAfter decimal(18,4);
    SELECT @From = BranchIDKirim, @FromName = BranchNameKirim, @To = BranchIDTerima, @ToName = BranchNameTerima, @Date = TransTerimaDate
    FROM T_Transfer WHERE TransNo = @TransNo;
    IF @Date IS NULL
    BEGIN
        SET @Date = GETDATE();
    END
    IF NOT EXISTS (SELECT 1 FROM R_Transaction WHERE TransactionNo = @TransNo AND TransactionType = 'TRANSFERRCV')
    BEGIN
        INSERT INTO R_Transaction (TransactionNo, TransactionDate, TransactionDateTime, DocumentDate, TransactionType, BranchID, BranchName, Remark, ApproveUser, ApproveDate)
        VALUES (@TransNo, CAST(@Date AS date), GETDATE(), @Date, 'TRANSFERRCV', @To, @ToName, 'TRANSFER RECEIVE', @UserID, GETDATE());
    END
    SELECT @ID = MIN(ID) FROM T_TransferDetail WHERE TransNo = @TransNo;
    WHILE @ID IS NOT NULL
    BEGIN
        SELECT @Item = ItemID, @ItemName = ItemName, @UOM = UOM, @QtyDoc = COALESCE(Qty, 0), @Cogs = COALESCE(COGS, 0)
        FROM T_TransferDetail WHERE ID = @ID;
        SET @Qty = @QtyDoc * COALESCE((SELECT MAX(Factor) FROM I_ItemUnit WHERE ItemId = @Item AND UOM = @UOM), 1);

        SET @Before = 0;
        SET @Avail = 0;
        SET @Lock = 0;
        SET @CogsBefore = 0;
        SELECT @Before = COALESCE(QtyAfter, 0), @Avail = COALESCE(QtyAvailable, 0), @Lock = COALESCE(QtyLock, 0), @CogsBefore = COALESCE(COGSAfter, 0)
        FROM R_StockMovement
        WHERE StockMovementID = (SELECT MAX(StockMovementID) FROM R_StockMovement WHERE BranchID = @From AND ItemID = @Item AND Posted = 1);
        INSERT INTO R_StockMovement (TransactionNo, TransactionDate, TransactionDateTime, DocumentDate, TransactionType, BranchID, BranchName, ItemID, ItemName,
            QtyBefore, Qty, QtyAfter, COGSBefore, COGS, COGSAfter, SalesPrice, Remark, Posted, PostedUser, PostedDateTime, QtyLock, QtyAvailable, BOM, QtyDoc, UOMDoc, COGSDoc)
        VALUES (@TransNo, CAST(@Date AS date), GETDATE(), @Date, 'UNLOCKTRFSEND', @From, @FromName, @Item, @ItemName,
            @Before, @Qty, @Before - @Qty, @CogsBefore, @Cogs, @CogsBefore, 0, 'TRANSFER RECEIVE', 1, @UserID, GETDATE(), @Lock - @Qty, @Avail, 0, @QtyDoc, @UOM, @Cogs);

        SET @Before = 0;
        SET @Avail = 0;
        SET @Lock = 0;
        SET @CogsBefore = 0;
        SELECT @Before = COALESCE(QtyAfter, 0), @Avail = COALESCE(QtyAvailable, 0), @Lock = COALESCE(QtyLock, 0), @CogsBefore = COALESCE(COGSAfter, 0)
        FROM R_StockMovement
        WHERE StockMovementID = (SELECT MAX(StockMovementID) FROM R_StockMovement WHERE BranchID = @To AND ItemID = @Item AND Posted = 1);
        SET @CogsAfter = @Cogs;
        IF @Before + @Qty <> 0
        BEGIN
            SET @CogsAfter = (@Before * @CogsBefore + @Qty * @Cogs) / (@Before + @Qty);
        END
        INSERT INTO R_StockMovement (TransactionNo, TransactionDate, TransactionDateTime, DocumentDate, TransactionType, BranchID, BranchName, ItemID, ItemName,
            QtyBefore, Qty, QtyAfter, COGSBefore, COGS, COGSAfter, SalesPrice, Remark, Posted, PostedUser, PostedDateTime, QtyLock, QtyAvailable, BOM, QtyDoc, UOMDoc, COGSDoc)
        VALUES (@TransNo, CAST(@Date AS date), GETDATE(), @Date, 'TRANSFERRCV', @To, @ToName, @Item, @ItemName,
            @Before, @Qty, @Before + @Qty, @CogsBefore, @Cogs, @CogsAfter, 0, 'TRANSFER RECEIVE', 1, @UserID, GETDATE(), @Lock, @Avail + @Qty, 0, @QtyDoc, @UOM, @Cogs);
        UPDATE I_ItemDetail SET COGS = @CogsAfter WHERE BranchID = @To AND ItemId = @Item;

        SELECT @ID = MIN(ID) FROM T_TransferDetail WHERE TransNo = @TransNo AND ID > @ID;
    END
END
GO

/* Receives a canvassing document: the receiving branch gains each line (in base units, CANVASRCV). */
CREATE PROCEDURE PostCanvassingReceive1 @CanvassingNo varchar(50), @UserID varchar(50)
AS
BEGIN
    SET NOCOUNT ON;
    DECLARE @To varchar(50);
    DECLARE @ToName varchar(100);
    DECLARE @Date datetime;
    DECLARE @ID int;
    DECLARE @Item varchar(50);
    DECLARE @ItemName varchar(100);
    DECLARE @UOM varchar(50);
    DECLARE @QtyDoc decimal(18,4);
    DECLARE @Qty decimal(18,4);
    DECLARE @Cogs decimal(18,4);
    DECLARE @Before decimal(18,4);
    DECLARE @Avail decimal(18,4);
    DECLARE @Lock decimal(18,4);
    DECLARE @CogsBefore decimal(18,4);
    DECLARE @CogsAfter decimal(18,4);
    SELECT @To = BranchIDReceive, @ToName = BranchNameReceive, @Date = CanvassingDate FROM T_Canvassing WHERE CanvassingNo = @CanvassingNo;
    IF @Date IS NULL
    BEGIN
        SET @Date = GETDATE();
    END
    IF NOT EXISTS (SELECT 1 FROM R_Transaction WHERE TransactionNo = @CanvassingNo AND TransactionType = 'CANVASRCV')
    BEGIN
        INSERT INTO R_Transaction (TransactionNo, TransactionDate, TransactionDateTime, DocumentDate, TransactionType, BranchID, BranchName, Remark, ApproveUser, ApproveDate)
        VALUES (@CanvassingNo, CAST(@Date AS date), GETDATE(), @Date, 'CANVASRCV', @To, @ToName, 'CANVASSING RECEIVE', @UserID, GETDATE());
    END
    SELECT @ID = MIN(ID) FROM T_CanvassingDetail WHERE CanvassingNo = @CanvassingNo;
    WHILE @ID IS NOT NULL
    BEGIN
        SELECT @Item = ItemID, @ItemName = ItemName, @UOM = UOM, @QtyDoc = COALESCE(Qty, 0), @Cogs = COALESCE(COGS, 0)
        FROM T_CanvassingDetail WHERE ID = @ID;
        SET @Qty = @QtyDoc * COALESCE((SELECT MAX(Factor) FROM I_ItemUnit WHERE ItemId = @Item AND UOM = @UOM), 1);
        SET @Before = 0;
        SET @Avail = 0;
        SET @Lock = 0;
        SET @CogsBefore = 0;
        SELECT @Before = COALESCE(QtyAfter, 0), @Avail = COALESCE(QtyAvailable, 0), @Lock = COALESCE(QtyLock, 0), @CogsBefore = COALESCE(COGSAfter, 0)
        FROM R_StockMovement
        WHERE StockMovementID = (SELECT MAX(StockMovementID) FROM R_StockMovement WHERE BranchID = @To AND ItemID = @Item AND Posted = 1);
        SET @CogsAfter = @Cogs;
        IF @Before + @Qty <> 0
        BEGIN
            SET @CogsAfter = (@Before * @CogsBefore + @Qty * @Cogs) / (@Before + @Qty);
        END
        INSERT INTO R_StockMovement (TransactionNo, TransactionDate, TransactionDateTime, DocumentDate, TransactionType, BranchID, BranchName, ItemID, ItemName,
            QtyBefore, Qty, QtyAfter, COGSBefore, COGS, COGSAfter, SalesPrice, Remark, Posted, PostedUser, PostedDateTime, QtyLock, QtyAvailable, BOM, QtyDoc, UOMDoc, COGSDoc)
        VALUES (@CanvassingNo, CAST(@Date AS date), GETDATE(), @Date, 'CANVASRCV', @To, @ToName, @Item, @ItemName,
            @Before, @Qty, @Before + @Qty, @CogsBefore, @Cogs, @CogsAfter, 0, 'CANVASSING RECEIVE', 1, @UserID, GETDATE(), @Lock, @Avail + @Qty, 0, @QtyDoc, @UOM, @Cogs);
        UPDATE I_ItemDetail SET COGS = @CogsAfter WHERE BranchID = @To AND ItemId = @Item;
        SELECT @ID = MIN(ID) FROM T_CanvassingDetail WHERE CanvassingNo = @CanvassingNo AND ID > @ID;
    END
END
GO

/* Refreshes the branch's stock list for the picking list (T_ListSOH): one row per item of status
   STOCK from its latest posted movement, when something is available. */
CREATE PROCEDURE PostPickingList1 @BranchID varchar(50)
AS
BEGIN
    SET NOCOUNT ON;
    DELETE FROM T_ListSOH WHERE BranchID = @BranchID;
    INSERT INTO T_ListSOH (BranchID, BranchName, ItemId, ItemName, CategoryName, ItemType, BaseUOM, UOMDoc, QtyAfter, QtyAvailable, QtyLock, COGSAfter, StockDate, StockDateTime)
    SELECT a.BranchID, a.BranchName, a.ItemID, a.ItemName, z.CategoryName, b.ItemType, b.BaseUOM, b.BaseUOM,
           a.QtyAfter, a.QtyAvailable, a.QtyLock, a.COGSAfter, CAST(GETDATE() AS date), GETDATE()
    FROM R_StockMovement a
    JOIN I_Item b ON a.ItemID = b.ItemId
    LEFT JOIN I_ItemCategory z ON b.CategoryId = z.CategoryID
    WHERE a.BranchID = @BranchID AND a.Posted = 1 AND b.StatusItem = 'STOCK' AND a.QtyAvailable <> 0
      AND a.StockMovementID = (SELECT MAX(x.StockMovementID) FROM R_StockMovement x
                               WHERE x.BranchID = a.BranchID AND x.ItemID = a.ItemID AND x.Posted = 1);
END
GO

/* Applies a zone's item prices (I_ItemZone) to every branch of the zone (M_BranchZone) in
   I_ItemDetail, adding the branch/item rows that are missing. */
CREATE PROCEDURE MappingZone @ZoneID varchar(50)
AS
BEGIN
    SET NOCOUNT ON;
    INSERT INTO I_ItemDetail (ItemId, BranchID, COGS, SellingPrice)
    SELECT z.ItemId, bz.BranchId, 0, z.SellingPrice
    FROM I_ItemZone z
    JOIN M_BranchZone bz ON z.ZoneID = bz.ZoneID
    WHERE z.ZoneID = @ZoneID
      AND NOT EXISTS (SELECT 1 FROM I_ItemDetail d WHERE d.ItemId = z.ItemId AND d.BranchID = bz.BranchId);
    UPDATE I_ItemDetail SET SellingPrice =
        (SELECT MAX(z.SellingPrice) FROM I_ItemZone z JOIN M_BranchZone bz ON z.ZoneID = bz.ZoneID
         WHERE z.ZoneID = @ZoneID AND z.ItemId = I_ItemDetail.ItemId AND bz.BranchId = I_ItemDetail.BranchID)
    WHERE EXISTS (SELECT 1 FROM I_ItemZone z JOIN M_BranchZone bz ON z.ZoneID = bz.ZoneID
                  WHERE z.ZoneID = @ZoneID AND z.ItemId = I_ItemDetail.ItemId AND bz.BranchId = I_ItemDetail.BranchID);
END
GO

/* The same for one item across every zone that lists it. */
CREATE PROCEDURE MappingZoneItem @ItemID varchar(50)
AS
BEGIN
    SET NOCOUNT ON;
    INSERT INTO I_ItemDetail (ItemId, BranchID, COGS, SellingPrice)
    SELECT z.ItemId, bz.BranchId, 0, MAX(z.SellingPrice)
    FROM I_ItemZone z
    JOIN M_BranchZone bz ON z.ZoneID = bz.ZoneID
    WHERE z.ItemId = @ItemID
      AND NOT EXISTS (SELECT 1 FROM I_ItemDetail d WHERE d.ItemId = z.ItemId AND d.BranchID = bz.BranchId)
    GROUP BY z.ItemId, bz.BranchId;
    UPDATE I_ItemDetail SET SellingPrice =
        (SELECT MAX(z.SellingPrice) FROM I_ItemZone z JOIN M_BranchZone bz ON z.ZoneID = bz.ZoneID
         WHERE z.ItemId = @ItemID AND bz.BranchId = I_ItemDetail.BranchID)
    WHERE ItemId = @ItemID
      AND EXISTS (SELECT 1 FROM I_ItemZone z JOIN M_BranchZone bz ON z.ZoneID = bz.ZoneID
                  WHERE z.ItemId = @ItemID AND bz.BranchId = I_ItemDetail.BranchID);
END
GO

/* Marks a branch's master data as changed again so that the next export sends it once more:
   the branch and its zone/user links get a new update stamp, its footer links lose their
   export marks. */
CREATE PROCEDURE ReexportMasterData @BranchID varchar(50), @UserID varchar(50)
AS
BEGIN
    SET NOCOUNT ON;
    UPDATE M_Branch SET UpdateUser = @UserID, UpdateDate = GETDATE() WHERE BranchId = @BranchID;
    UPDATE M_BranchZone SET UpdateUser = @UserID, UpdateDate = GETDATE() WHERE BranchId = @BranchID;
    UPDATE M_UserBranch SET UpdateUser = @UserID, UpdateDate = GETDATE() WHERE BranchID = @BranchID;
    UPDATE M_FooterDetail SET ExportedFileNo = NULL, UploadDateTime = NULL WHERE BranchId = @BranchID;
END
GO

/* Stock card of one item in one branch between two dates: an opening row (the stock of the
   latest posted movement before @Date1), then the posted movements of the range. */
CREATE PROCEDURE pStockCard @BranchID varchar(50), @ItemID varchar(50), @Date1 datetime, @Date2 datetime
AS
BEGIN
    SET NOCOUNT ON;
    DECLARE @Avail decimal(18,4) = 0;
    DECLARE @Lock decimal(18,4) = 0;
    DECLARE @Cogs decimal(18,4) = 0;
    SELECT @Avail = COALESCE(QtyAvailable, 0), @Lock = COALESCE(QtyLock, 0), @Cogs = COALESCE(COGSAfter, 0)
    FROM R_StockMovement
    WHERE StockMovementID = (SELECT MAX(StockMovementID) FROM R_StockMovement
                             WHERE BranchID = @BranchID AND ItemID = @ItemID AND Posted = 1 AND TransactionDate < @Date1);
    SELECT CAST(0 AS bigint) AS StockMovementID, @BranchID AS BranchID, 'OPENING' AS TransactionNo, @Date1 AS TransactionDate,
           @Date1 AS TransactionDateTime, 'OPENING BALANCE' AS TransactionType, @ItemID AS ItemID,
           @Avail AS QtyBegin, CAST(0 AS decimal(18,4)) AS QtyMovement, @Avail AS QtyAvailable, CAST(0 AS decimal(18,4)) AS QtyReceived,
           @Lock AS QtyInTransit, @Cogs AS COGSAfter, 'Opening balance' AS Remark, CAST(NULL AS varchar(50)) AS PostedUser,
           CAST(NULL AS datetime) AS PostedDateTime
    UNION ALL
    SELECT StockMovementID, BranchID, TransactionNo, TransactionDate, TransactionDateTime, TransactionType, ItemID,
           QtyBegin, QtyMovement, QtyAvailable, QtyReceived, QtyInTransit, COGSAfter, Remark, PostedUser, PostedDateTime
    FROM vStockCard2
    WHERE BranchID = @BranchID AND ItemID = @ItemID AND Posted = 1 AND TransactionDate >= @Date1 AND TransactionDate <= @Date2
    ORDER BY TransactionDateTime, StockMovementID;
END
GO

/* The suppliers a report of group 3 is run for. */
CREATE TYPE tSupplierFilterTable AS TABLE (
    SupplierId varchar(50) NULL
);
GO

/* Goods received per supplier and item between two days, for the suppliers in @SupplierFilterTable. */
CREATE PROCEDURE pRptGRSupplier @Date1 datetime, @Date2 datetime, @SupplierFilterTable tSupplierFilterTable READONLY
AS
BEGIN
    SET NOCOUNT ON;
    SELECT g.SupplierID, g.SupplierName, d.ItemID, d.ItemName, d.UOM,
           COUNT(DISTINCT g.GRNo) AS GRCount, SUM(d.Qty) AS Qty, SUM(d.SubTotal) AS SubTotal
    FROM T_GR g
    JOIN T_GRDetail d ON g.GRNo = d.GRNo
    WHERE g.SupplierID IN (SELECT SupplierId FROM @SupplierFilterTable)
      AND CONVERT(date, g.GRDate) >= CONVERT(date, @Date1) AND CONVERT(date, g.GRDate) <= CONVERT(date, @Date2)
    GROUP BY g.SupplierID, g.SupplierName, d.ItemID, d.ItemName, d.UOM
    ORDER BY g.SupplierID, d.ItemID;
END
GO

/* The stock that came into and went out of one branch on one day: its posted movements per item. */
CREATE PROCEDURE pRptStockInOut @Date datetime, @BranchID varchar(50)
AS
BEGIN
    SET NOCOUNT ON;
    SELECT m.BranchID, m.BranchName, m.ItemID, m.ItemName,
           SUM(CASE WHEN m.Qty > 0 THEN m.Qty ELSE 0 END) AS QtyIn,
           SUM(CASE WHEN m.Qty < 0 THEN -m.Qty ELSE 0 END) AS QtyOut
    FROM R_StockMovement m
    WHERE m.BranchID = @BranchID AND m.Posted = 1 AND CONVERT(date, m.TransactionDate) = CONVERT(date, @Date)
    GROUP BY m.BranchID, m.BranchName, m.ItemID, m.ItemName
    ORDER BY m.ItemID;
END
GO

/* ---------------------------------------------------------------------------------------------
   Seed rows the start needs.
   Config: the six COMPANY_* rows that MainForm reads by position. GET_CONFIG has no ORDER BY, so
   the rows come back in key order (the primary key on Item); they are inserted in that order too.
   --------------------------------------------------------------------------------------------- */
INSERT INTO Config (Item, Value) VALUES ('COMPANY_ADDR', 'Jl. Utama No. 1');
INSERT INTO Config (Item, Value) VALUES ('COMPANY_ADDR_2', 'Jakarta');
INSERT INTO Config (Item, Value) VALUES ('COMPANY_ADDR_3', 'Indonesia');
INSERT INTO Config (Item, Value) VALUES ('COMPANY_FAX', '-');
INSERT INTO Config (Item, Value) VALUES ('COMPANY_NAME', 'QuadeTo');
INSERT INTO Config (Item, Value) VALUES ('COMPANY_TLPN', '-');
GO

/* Safety stock days of the Stock On Hand vs PB export. */
INSERT INTO Config (Item, Value) VALUES ('AUTO_PR_SSD', '3');
GO

/* Reconcile shows counted and expected quantities (1 = blind count). */
INSERT INTO Config (Item, Value) VALUES ('BLIND_SYSTEM', '0');
GO

/* One branch (its ID goes into the setting form as Branch ID), in a sub-region of a region as the
   Store form gives a store (the Stock Cover Day reports join the branch's sub-region). */
INSERT INTO M_Region (RegionID, RegionName, EntryUser, EntryDate) VALUES ('R01', 'REGION 1', 'ADMIN', GETDATE());
INSERT INTO M_SubRegion (SubRegionID, SubRegionName, RegionID, EntryUser, EntryDate) VALUES ('SR01', 'SUB-REGION 1', 'R01', 'ADMIN', GETDATE());
INSERT INTO M_Branch (BranchId, BranchName, BranchType, SubRegionID, Active, EntryUser, EntryDate) VALUES ('B001', 'MAIN STORE', 'STORE', 'SR01', 1, 'ADMIN', GETDATE());
GO

/* The database reports of the Report menu: ReportOrder picks the menu (1000s Sales, 2000s Purchasing,
   3000s Inventory, 4000s Other), ReportGrp the filter form (1: supplier and date, 2: supplier, category
   and item, 3: supplier and date through pRpt + ReportId, 6: member, member group, branch and date,
   7: branch, date and category, 8: the day of the program's branch through pRpt + ReportId); the others
   read vRpt + ReportId. */
INSERT INTO R_Report (ReportId, ReportName, ReportGrp, ReportOrder) VALUES ('GRsum', 'Goods Receive Summary', 1, 2010);
INSERT INTO R_Report (ReportId, ReportName, ReportGrp, ReportOrder) VALUES ('POvsGR', 'PO vs Goods Receive', 1, 2020);
INSERT INTO R_Report (ReportId, ReportName, ReportGrp, ReportOrder) VALUES ('PurchInvoice', 'Purchase Invoice', 1, 2030);
INSERT INTO R_Report (ReportId, ReportName, ReportGrp, ReportOrder) VALUES ('PurchaseReturn', 'Purchase Return', 1, 2040);
INSERT INTO R_Report (ReportId, ReportName, ReportGrp, ReportOrder) VALUES ('MasterSupplier', 'Supplier Goods Receive', 1, 2050);
INSERT INTO R_Report (ReportId, ReportName, ReportGrp, ReportOrder) VALUES ('SalesMember', 'Member Sales', 6, 4010);
INSERT INTO R_Report (ReportId, ReportName, ReportGrp, ReportOrder) VALUES ('SalesPerItem', 'Sales per Item and Category', 7, 1010);
INSERT INTO R_Report (ReportId, ReportName, ReportGrp, ReportOrder) VALUES ('SupplierPriceList', 'Supplier Price List', 2, 2060);
INSERT INTO R_Report (ReportId, ReportName, ReportGrp, ReportOrder) VALUES ('GRSupplier', 'Goods Receive per Supplier', 3, 2070);
INSERT INTO R_Report (ReportId, ReportName, ReportGrp, ReportOrder) VALUES ('StockInOut', 'Stock In and Out of the Day', 8, 3010);
GO

/* One storage location for the branch (Delivery Order asks for one). */
INSERT INTO M_Sloc (SlocID, SlocName) VALUES ('SL01', 'MAIN STORAGE');
GO

/* Every form and report key the code checks rights on (pc_IsUserValid with Me.Name or a literal). */
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('COGSDiscVAT', 'COGSDiscVAT', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('DailySales', 'DailySales', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Coupon', 'Coupon', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('FrmTrn_CanvasApproval', 'CanvasApproval', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('FrmTrn_CanvasApprovalDtl', 'CanvasApprovalDtl', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('FrmTrn_CanvasLoad', 'CanvasLoad', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('FrmTrn_CanvasLoadDetail', 'CanvasLoadDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('FrmTrn_CanvasSend', 'CanvasSend', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('FrmTrn_CanvasSendDetail', 'CanvasSendDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('FrmTrn_ClosingPeriodNew', 'ClosingPeriodNew', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('Inventory', 'Inventory', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('ItemFastSlowMoving', 'ItemFastSlowMoving', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('Losses', 'Losses', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('MainForm', 'MainForm', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('OOS', 'OOS', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('PaymentPoint', 'PaymentPoint', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('PoSales', 'PoSales', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('Reconcile', 'Reconcile', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('RefundBPP', 'RefundBPP', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('ReturnPOS', 'ReturnPOS', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SCD1', 'SCD1', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SCD2', 'SCD2', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SCD3', 'SCD3', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SLSupplier', 'SLSupplier', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SLSupplierDetail', 'SLSupplierDetail', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SalesMargin', 'SalesMargin', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SalesOrders', 'SalesOrders', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SalesPOSByUserDetail', 'SalesPOSByUserDetail', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SalesPOSDetail', 'SalesPOSDetail', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SalesPOSMonthlySummary', 'SalesPOSMonthlySummary', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SalesPOSPerCat', 'SalesPOSPerCat', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SalesPOSPerItem', 'SalesPOSPerItem', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SalesPOSSummary1', 'SalesPOSSummary1', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SalesPOSSummary2', 'SalesPOSSummary2', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('SalesSummaryPerCategory', 'SalesSummaryPerCategory', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('StockOnHand', 'StockOnHand', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('StockOnHand_PB', 'StockOnHand_PB', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('StockTransfers', 'StockTransfers', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('Waste', 'Waste', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmBackupDatabase', 'frmBackupDatabase', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_AccessGroup', 'AccessGroup', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_BOM', 'BOM', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Bank', 'Bank', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_BranchCategory', 'BranchCategory', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_BranchGroup', 'BranchGroup', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_BranchST', 'BranchST', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_BranchWH', 'BranchWH', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_CardType', 'CardType', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_CouponGroup', 'CouponGroup', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Customer', 'Customer', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_EDC', 'EDC', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_IsmartItem', 'IsmartItem', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Item', 'Item', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_ItemCategory', 'ItemCategory', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_ItemDetailUnit', 'ItemDetailUnit', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_ItemGroup', 'ItemGroup', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Member', 'Member', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_MemberGroup', 'MemberGroup', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Price', 'Price', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_PriceList', 'PriceList', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Promo', 'Promo', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_PromoDetBuyGet', 'PromoDetBuyGet', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_PromoDetBuyGetGroup', 'PromoDetBuyGetGroup', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_PromoDetMultiLevelPrice', 'PromoDetMultiLevelPrice', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_PromoDetPurchase', 'PromoDetPurchase', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Region', 'Region', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Salesman', 'Salesman', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_SubRegion', 'SubRegion', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Supplier', 'Supplier', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_UOM', 'UOM', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_User', 'User', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_Zone', 'Zone', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmMas_ZoneDetailItem', 'ZoneDetailItem', 'Master', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmNotaRetur', 'frmNotaRetur', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmPrinter', 'frmPrinter', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmRpt_NewReport', 'NewReport', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmRpt_Report', 'Report', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmRpt_StockCard', 'StockCard', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmRpt_StockOnHand', 'StockOnHand', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmRpt_View', 'View', 'Report', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_Branch', 'Branch', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_Customer', 'Customer', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_DO', 'DO', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_GR', 'GR', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_GRMulti', 'GRMulti', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_Item', 'Item', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_ItemGRDO', 'ItemGRDO', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_ItemGroup', 'ItemGroup', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_ItemPO', 'ItemPO', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_ItemPOS', 'ItemPOS', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_ItemPOSO', 'ItemPOSO', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_PO', 'PO', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_PRetMulti', 'PRetMulti', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_PurReturn', 'PurReturn', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_PurchInvoice', 'PurchInvoice', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_SalesInvoice', 'SalesInvoice', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_Salesman', 'Salesman', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_SlsReturn', 'SlsReturn', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSearch_Supplier', 'Supplier', 'Search', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmSetting', 'frmSetting', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_BPPSwitch', 'BPPSwitch', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_BPPTodaySales', 'BPPTodaySales', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_CreditNote', 'CreditNote', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_CreditNoteDetail', 'CreditNoteDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_DebitNote', 'DebitNote', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_DebitNoteDetail', 'DebitNoteDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_DelOrder', 'DelOrder', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_DelOrderDetail', 'DelOrderDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_GoodRcv', 'GoodRcv', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_GoodRcvDetail', 'GoodRcvDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_GoodRcvNoPO', 'GoodRcvNoPO', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_GoodRcvNoPODetail', 'GoodRcvNoPODetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_GoodRcvNoPODetailItem', 'GoodRcvNoPODetailItem', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_MemberPayment', 'MemberPayment', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_OwnUse', 'OwnUse', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_OwnUseDetail', 'OwnUseDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PB', 'PB', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PBDetail', 'PBDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PO', 'PO', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PODetail', 'PODetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PODetailItem', 'PODetailItem', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POS', 'POS', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSChangeQtyAndPrice', 'POSChangeQtyAndPrice', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSCheckPrice', 'POSCheckPrice', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSCoupon', 'POSCoupon', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSDeposit', 'POSDeposit', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSDepositPickUp', 'POSDepositPickUp', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSInputRemark', 'POSInputRemark', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSMember', 'POSMember', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSPayment', 'POSPayment', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSPaymentChange', 'POSPaymentChange', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSPaymentOtherMethod', 'POSPaymentOtherMethod', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSQueue', 'POSQueue', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSShiftClosing', 'POSShiftClosing', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POSTodaySales', 'POSTodaySales', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POS_Closing', 'POS_Closing', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POS_IsmartActivation', 'POS_IsmartActivation', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_POS_IsmartTopUp', 'POS_IsmartTopUp', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PickingList', 'PickingList', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PrintPriceTag', 'PrintPriceTag', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_Production', 'Production', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_ProductionDetail', 'ProductionDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PurchInv', 'PurchInv', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PurchInvDetail', 'PurchInvDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PurchReturn', 'PurchReturn', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_PurchReturnDetail', 'PurchReturnDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_Reconcile', 'Reconcile', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_ReconcileDetail', 'ReconcileDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_SO', 'SO', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_SODetail', 'SODetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_SODetailItem', 'SODetailItem', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_SalesInv', 'SalesInv', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_SalesInvDetail', 'SalesInvDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_SalesReturn', 'SalesReturn', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_SalesReturnDetail', 'SalesReturnDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_TransferRcv', 'TransferRcv', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_TransferRcvDetail', 'TransferRcvDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_TransferSend', 'TransferSend', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_TransferSendDetail', 'TransferSendDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_TransferSendDetailItem', 'TransferSendDetailItem', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_TransferView', 'TransferView', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_TransferViewDetail', 'TransferViewDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_Waste', 'Waste', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frmTrn_WasteDetail', 'WasteDetail', 'Transaction', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frm_Approval', 'Approval', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frm_Attendance', 'Attendance', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frm_ChangePassword', 'ChangePassword', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frm_Login', 'Login', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) VALUES ('frm_Splash', 'Splash', 'System', 1);
INSERT INTO MenuForm (FormName, MenuName, Module, Active) SELECT ReportId, ReportId, 'Report', 1 FROM R_Report;
GO

/* One access group with every right on every form above. */
INSERT INTO M_AksesGroup (AccessGroupID, AccessGroupName, EntryUser, EntryDate) VALUES ('ADMIN', 'ADMINISTRATOR', 'ADMIN', GETDATE());
INSERT INTO M_AksesGroupDetail (AccessGroupID, FormName, AccessView, AccessInsert, AccessUpdate, AccessDelete, AccessPrint, AccessApprove, AccessSpecial, UpdateUser, UpdateDate)
SELECT 'ADMIN', FormName, 1, 1, 1, 1, 1, 1, 1, 'ADMIN', GETDATE() FROM MenuForm;
GO

/* One user in that group and branch. The password is stored as pc_Encryption leaves it; the
   encoding of the empty password is the empty string, so this user logs in with an empty password. */
INSERT INTO M_User (UserId, Username, Password, JoinDate, Active, EntryUser, EntryDate) VALUES ('ADMIN', 'ADMINISTRATOR', '', GETDATE(), 1, 'ADMIN', GETDATE());
-- The till's shifts (times on 1900-01-01; the night shift ends the next day), the card terminals
-- that the EDC modules name, and the promo types in the order the payment screen applies them.
INSERT INTO M_Shift (ShiftID, TimeFrom, TimeTo) VALUES ('01', '1900-01-01 07:00:00', '1900-01-01 14:59:59');
INSERT INTO M_Shift (ShiftID, TimeFrom, TimeTo) VALUES ('02', '1900-01-01 15:00:00', '1900-01-01 22:59:59');
INSERT INTO M_Shift (ShiftID, TimeFrom, TimeTo) VALUES ('03', '1900-01-01 23:00:00', '1900-01-02 06:59:59');
INSERT INTO M_EDC (EDCId, EDCName, Active, EntryUser, EntryDate) VALUES ('EDC_BCA', 'BCA', 1, 'ADMIN', GETDATE());
INSERT INTO M_EDC (EDCId, EDCName, Active, EntryUser, EntryDate) VALUES ('EDC_MANDIRI', 'MANDIRI', 1, 'ADMIN', GETDATE());
INSERT INTO M_EDC (EDCId, EDCName, Active, EntryUser, EntryDate) VALUES ('EDC_PTM', 'PTM', 1, 'ADMIN', GETDATE());
INSERT INTO I_PromoType (PromoType, Priority) VALUES ('Discount', 1);
INSERT INTO I_PromoType (PromoType, Priority) VALUES ('Discount Amount', 2);
INSERT INTO I_PromoType (PromoType, Priority) VALUES ('Multi Level Price', 3);
INSERT INTO I_PromoType (PromoType, Priority) VALUES ('Buy Get', 4);
INSERT INTO I_PromoType (PromoType, Priority) VALUES ('Buy Get Group', 5);
INSERT INTO I_PromoType (PromoType, Priority) VALUES ('Bundling', 6);
INSERT INTO I_PromoType (PromoType, Priority) VALUES ('Purchase', 7);
-- Item categories are of a type; no form keeps the types, so the script gives the one that a store needs.
INSERT INTO I_ItemCategoryType (CategoryType, CategoryTypeName, EntryUser, EntryDate) VALUES ('GENERAL', 'GENERAL', 'ADMIN', GETDATE());
INSERT INTO M_UserBranch (UserId, BranchID, UpdateUser, UpdateDate) VALUES ('ADMIN', 'B001', 'ADMIN', GETDATE());
INSERT INTO M_UserAccessGroup (UserId, AksesGroupCode, UpdateUser, UpdateDate) VALUES ('ADMIN', 'ADMIN', 'ADMIN', GETDATE());
GO

/* The nota retur number counter that GET_NRDOCNO reads and INSERT_NOTARETUR advances. */
INSERT INTO M_DocumentNumber (DocType, DocNo) VALUES ('NR', 0);
GO
