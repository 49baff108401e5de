''' <summary>
''' Members of a VB Module are Shared and usable without the module name throughout the QuadeTo
''' namespace. Public Const values are substituted into callers at compile time, so an assembly
''' built against an older value keeps it until rebuilt. Many constants share a value (every
''' *_UPDATEDATE is "UpdateDate"). Changing one changes only the code that uses that constant, not
''' its same-valued neighbours.
''' </summary>
Module modFileDefinition
#Region "M_CONFIG"
    ''' <summary>
    ''' TB_CONFIG, CONFIG_ITEM, CONFIG_VALUE and the key constants that follow, up to
    ''' CASH_REGISTER_MODE, have no As clause. Every constant from X_Device onward states As String.
    ''' Keep that in mind before copying one of these lines as a pattern for a new constant.
    ''' </summary>
    Public Const TB_CONFIG = "Config"
    ''' <summary>
    ''' "Item" and "Value" are short, common words, so a text search for the literal finds many
    ''' unrelated hits. Trace uses of these two columns by the constant names CONFIG_ITEM and
    ''' CONFIG_VALUE instead.
    ''' </summary>
    Public Const CONFIG_ITEM = "Item"
    Public Const CONFIG_VALUE = "Value"

    ''' <summary>
    ''' From here down, the values are configuration keys rather than column names. TB_CONFIG,
    ''' CONFIG_ITEM and CONFIG_VALUE above are the table and its columns.
    ''' </summary>
    Public Const COMPANY_NAME = "COMPANY_NAME"
    ''' <summary>
    ''' COMPANY_ADDR holds "COMPANY_ADDR" with no numeric suffix, while the next two keys end in
    ''' "_2" and "_3". Code that builds names as "COMPANY_ADDR_" plus 1, 2 and 3 would find the
    ''' second and third keys but never the first.
    ''' </summary>
    Public Const COMPANY_ADDR = "COMPANY_ADDR"
    ''' <summary>
    ''' COMPANY_ADDR2 and COMPANY_ADDR3 hold "COMPANY_ADDR_2" and "COMPANY_ADDR_3", with an
    ''' underscore that the constant names lack.
    ''' </summary>
    Public Const COMPANY_ADDR2 = "COMPANY_ADDR_2"
    Public Const COMPANY_ADDR3 = "COMPANY_ADDR_3"
    ''' <summary>
    ''' COMPANY_TLPN and COMPANY_FAX use their own constant names as key strings. For these two,
    ''' searching by the name or by the stored string finds the same places.
    ''' </summary>
    Public Const COMPANY_TLPN = "COMPANY_TLPN"
    Public Const COMPANY_FAX = "COMPANY_FAX"
    ''' <summary>
    ''' CONFIG_FILE_BACKUP holds "FILE_BACKUP", without the CONFIG_ prefix. The same is true of
    ''' every CONFIG_-named key below, so the prefix is never part of the stored string.
    ''' </summary>
    Public Const CONFIG_FILE_BACKUP = "FILE_BACKUP"
    ''' <summary>
    ''' The HD constant holds "LAST_BACKUP_LOCAL", so the name and the key differ.
    ''' </summary>
    Public Const CONFIG_LAST_BACKUP_HD = "LAST_BACKUP_LOCAL"
    ''' <summary>
    ''' The floppy-side key ends in FD in both its constant name and its string, while the
    ''' local-side key ends in LOCAL rather than HD. Code that derives one key from the other by
    ''' swapping the last segment would produce a key that exists nowhere in this module.
    ''' </summary>
    Public Const CONFIG_LAST_BACKUP_FD = "LAST_BACKUP_FD"
    ''' <summary>
    ''' The backup hour and minute are two separate keys. A scheduled time therefore lives in two
    ''' settings, and a reader or writer has to handle both for the time to be complete.
    ''' </summary>
    Public Const CONFIG_AUTO_BACKUP_HOUR = "AUTO_BACKUP_HOUR"
    Public Const CONFIG_AUTO_BACKUP_MINUTE = "AUTO_BACKUP_MINUTE"
    ''' <summary>
    ''' CONFIG_BLIND_SYSTEM, CONFIG_EOD_RETURN and the other flag keys are plain key strings. This
    ''' module gives no type or range for the values stored under them.
    ''' </summary>
    Public Const CONFIG_BLIND_SYSTEM = "BLIND_SYSTEM"
    ''' <summary>
    ''' The key string is "CLOSED_DAY_SYSTEM", which is not spelled like the constant name.
    ''' </summary>
    Public Const CONFIG_CLOSEDAY_SYSTEM = "CLOSED_DAY_SYSTEM"
    Public Const CONFIG_EOD_RETURN = "EOD_RETURN"
    ''' <summary>
    ''' CONFIG_BRANCHID holds "BRANCHID" in all capitals. It is a configuration key, while column
    ''' constants such as M_BRANCH_ID hold "BranchId" and others hold "BranchID". None of these
    ''' strings can stand in for another.
    ''' </summary>
    Public Const CONFIG_BRANCHID = "BRANCHID"
    ''' <summary>
    ''' The key string is "LOCK_TRANSFER_STORE", which is not spelled like the constant name.
    ''' </summary>
    Public Const CONFIG_LOCK_TRANFER = "LOCK_TRANSFER_STORE"
    ''' <summary>
    ''' Unlike its neighbours, this key has no CONFIG_ prefix on the constant.
    ''' </summary>
    Public Const CASH_REGISTER_MODE = "CASH_REGISTER_MODE"
#End Region

#Region "X_DEVICE"
    ''' <summary>
    ''' TVID on X_Device uses the same string as M_TVID on the vBranchPing view further down. Apart
    ''' from that, SerialNo and WinVersion appear nowhere else in this module.
    ''' </summary>
    Public Const TB_X_DEVICE As String = "X_Device"

    ''-- Field
    Public Const X_DEVICE_SERIALNO As String = "SerialNo"
    ''' <summary>
    ''' X_DEVICE_BRANCHID holds "BranchID" with a capital D. M_Branch's own key column, M_BRANCH_ID,
    ''' is "BranchId". An ordinal, case-sensitive comparison such as the default String.Equals
    ''' treats these two as different strings.
    ''' </summary>
    Public Const X_DEVICE_BRANCHID As String = "BranchID"
    Public Const X_DEVICE_TVID As String = "TVID"
    Public Const X_DEVICE_UPDATEDATE As String = "UpdateDate"
    Public Const X_DEVICE_WINVERSION As String = "WinVersion"
#End Region

#Region "O_OPTION"
    ''' <summary>
    ''' The first three O_Option column strings begin with a prefix that their constant names leave
    ''' out. Searching the code for the name fragment TERMINALID, ACTIVATIONCODE or PIN will not
    ''' find the stored column strings.
    ''' </summary>
    Public Const TB_O_OPTION As String = "O_Option"
    Public Const O_OPTION_TERMINALID As String = "IsmartTerminalID"
    Public Const O_OPTION_ACTIVATIONCODE As String = "IsmartActivationCode"
    Public Const O_OPTION_PIN As String = "IsmartPIN"
    ''' <summary>
    ''' O_OPTION_CASHIERNO holds "CashierNo". T_Login, S_POS and S_BPP store the cashier under
    ''' "CashierID", so code that moves a cashier value between O_Option and those tables needs two
    ''' different column strings.
    ''' </summary>
    Public Const O_OPTION_CASHIERNO As String = "CashierNo"

    ''' <summary>
    ''' WindowsUserID and PCMacAddress appear only on O_Option. No other table in this module has a
    ''' column with either string.
    ''' </summary>
    Public Const O_OPTION_WINDOWSUSERID As String = "WindowsUserID"
    Public Const O_OPTION_PCMACADDR As String = "PCMacAddress"
#End Region

#Region "M_EDC"
    ''' <summary>
    ''' M_EDC's key column is "EDCId", with a lower-case d. T_ShiftPayment, T_BPPShiftPayment,
    ''' S_POSPaymentMethod and S_BPPPaymentMethod use exactly this string, so the EDC column name
    ''' matches on both sides of any join between them.
    ''' </summary>
    Public Const TB_M_EDC As String = "M_EDC"
    Public Const M_EDC_ID As String = "EDCId"
    Public Const M_EDC_NAME As String = "EDCName"
    ''' <summary>
    ''' M_EDC_ACTIVE is "Active", the string most master tables use for their status flag.
    ''' Transaction headers such as T_PO, and the item list keyed by Product and VoucherType, use
    ''' "StsActive" instead, so the two flags cannot share one constant.
    ''' </summary>
    Public Const M_EDC_ACTIVE As String = "Active"
    Public Const M_EDC_ENTRYUSER As String = "EntryUser"
    Public Const M_EDC_ENTRYDATE As String = "EntryDate"
    Public Const M_EDC_UPDATEUSER As String = "UpdateUser"
    Public Const M_EDC_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_PAYMENT"
    ''' <summary>
    ''' M_Payment is keyed by "PaymentID". The payment lines in S_POSPaymentMethod and
    ''' T_ShiftPayment store a "PaymentMethod" column instead, and no column string in this module
    ''' is shared between M_Payment and those tables.
    ''' </summary>
    Public Const TB_M_PAYMENT As String = "M_Payment"
    Public Const M_PAYMENT_ID As String = "PaymentID"
    Public Const M_PAYMENT_NAME As String = "PaymentName"
    Public Const M_PAYMENT_ENTRYUSER As String = "EntryUser"
    Public Const M_PAYMENT_ENTRYDATE As String = "EntryDate"
    Public Const M_PAYMENT_UPDATEUSER As String = "UpdateUser"
    Public Const M_PAYMENT_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_POSTAL"
    ''' <summary>
    ''' TB_M_POSTAL is "M_POSTAL" in all capitals, while most table strings mix case, such as
    ''' "M_Payment". Under a case-sensitive collation or ordinal comparison, the exact capitals
    ''' matter.
    ''' </summary>
    Public Const TB_M_POSTAL As String = "M_POSTAL"
    ''' <summary>
    ''' M_POSTAL_PRODUCT_ID is "ProductId", the same string as M_BRANCHPOSTAL_IDPOSTAL. The
    ''' branch-to-postal rows therefore carry ProductId, not PostalCode.
    ''' </summary>
    Public Const M_POSTAL_PRODUCT_ID As String = "ProductId"
    Public Const M_POSTAL_PRODUCT_NAME As String = "ProductName"
    Public Const M_POSTAL_DESTINATION_NAME As String = "DestinationName"
    Public Const M_POSTAL_CODE As String = "PostalCode"
    Public Const M_POSTAL_WEIGHT As String = "Weight"
    Public Const M_POSTAL_PRICE As String = "Price"
    Public Const M_POSTAL_ENTRYUSER As String = "EntryUser"
    Public Const M_POSTAL_ENTRYDATE As String = "EntryDate"
    Public Const M_POSTAL_UPDATEUSER As String = "UpdateUser"
    Public Const M_POSTAL_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_Card"
    ''' <summary>
    ''' The key constant M_CARDTYPE_ID holds "CardType" rather than a string ending in ID.
    ''' T_SHIFTPAYMENT_CARDTYPE, S_POSPAY_CARDTYPE and the BPP payment tables use the same
    ''' "CardType" string.
    ''' </summary>
    Public Const TB_M_CARDTYPE As String = "M_CardType"
    Public Const M_CARDTYPE_ID As String = "CardType"
    Public Const M_CARDTYPE_SPECCODE As String = "SpecialCode"
    Public Const M_CARDTYPE_REMARK As String = "Remark"
    Public Const M_CARDTYPE_ENTRYUSER As String = "EntryUser"
    Public Const M_CARDTYPE_ENTRYDATE As String = "EntryDate"
    Public Const M_CARDTYPE_UPDATEUSER As String = "UpdateUser"
    Public Const M_CARDTYPE_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_SHIFT"
    ''' <summary>
    ''' M_Shift bounds a shift with "TimeFrom" and "TimeTo", while T_Shift and T_BPPShift record
    ''' "ShiftTimeIn" and "ShiftTimeOut". "ShiftID" is the string these tables share with T_Login,
    ''' S_POS and S_BPP.
    ''' </summary>
    Public Const TB_M_SHIFT As String = "M_Shift"
    Public Const M_SHIFT_SHIFTID As String = "ShiftID"
    Public Const M_SHIFT_TIMEFROM As String = "TimeFrom"
    Public Const M_SHIFT_TIMETO As String = "TimeTo"
#End Region

#Region "T_SHIFT"
    ''' <summary>
    ''' BranchID, ShiftDate and ShiftID repeat with the same strings in T_ShiftDetail,
    ''' T_ShiftPayment, T_ShiftPromoDetail and T_SetoranTunaiDetail.
    ''' </summary>
    Public Const TB_T_SHIFT As String = "T_Shift"

    ''-- Field
    Public Const T_SHIFT_BRANCHID As String = "BranchID"
    Public Const T_SHIFT_SHIFTDATE As String = "ShiftDate"
    Public Const T_SHIFT_SHIFTID As String = "ShiftID"
    ''' <summary>
    ''' ShiftTimeIn and ShiftTimeOut are the same strings on T_Shift and T_BPPShift. Code written
    ''' for one header can reuse these column strings on the other.
    ''' </summary>
    Public Const T_SHIFT_SHIFTTIMEIN As String = "ShiftTimeIn"
    Public Const T_SHIFT_SHIFTTIMEOUT As String = "ShiftTimeOut"
    ''' <summary>
    ''' T_SHIFT_CLOSINGDT ends in DT, but its column string spells out "ClosingDate". The same holds
    ''' for T_BPPSHIFT_CLOSINGDT.
    ''' </summary>
    Public Const T_SHIFT_CLOSINGBY As String = "ClosingBy"
    Public Const T_SHIFT_CLOSINGDT As String = "ClosingDate"
    ''' <summary>
    ''' "TotalTransaction" (TOTALTRANSACTION) and "TransactionCount" (TRANSCOUNT) are two different
    ''' columns. They look alike, so check which one a calculation reads, for example before
    ''' comparing a shift total with S_POS.
    ''' </summary>
    Public Const T_SHIFT_TOTALTRANSACTION As String = "TotalTransaction"
    ''' <summary>
    ''' T_Shift stores "TotalDiscAmount", while S_POS_TOTDISCAMOUNT holds "TotalDiscountAmount".
    ''' Moving a discount value between a sale and a shift needs both constants. "TotalTaxAmount" is
    ''' the same string on both tables.
    ''' </summary>
    Public Const T_SHIFT_TOTALDISCAMOUNT As String = "TotalDiscAmount"
    Public Const T_SHIFT_TOTALTAXAMOUNT As String = "TotalTaxAmount"
    ''' <summary>
    ''' T_Shift has "TotalServiceCharge" and "TotalPB1". S_POS has "ServiceChargeAmount" and
    ''' "PB1Amount", and M_BranchGroup has "ServiceCharge" and "PB1", so these three tables use
    ''' three different strings for these amounts.
    ''' </summary>
    Public Const T_SHIFT_TOTALSERVICECHARGE As String = "TotalServiceCharge"
    Public Const T_SHIFT_TOTALPB1 As String = "TotalPB1"
    ''' <summary>
    ''' "TotalStruct" is shared by T_Shift, T_BPPShift, S_POS and S_BPP. "TotalExtraCharge" differs
    ''' from the "ExtraCharge" string on S_POS and S_BPP.
    ''' </summary>
    Public Const T_SHIFT_TOTALSTRUCT As String = "TotalStruct"
    Public Const T_SHIFT_TOTALEXTRACHARGE As String = "TotalExtraCharge"
    ''' <summary>
    ''' T_Shift uses "TotalPayment" and "TotalChange", while S_POS and S_BPP use plain "Payment" and
    ''' "Change". Mapping between sale and shift columns has to go by constant, not by matching
    ''' strings.
    ''' </summary>
    Public Const T_SHIFT_TOTALPAYMENT As String = "TotalPayment"
    Public Const T_SHIFT_TOTALCHANGE As String = "TotalChange"
    Public Const T_SHIFT_TRANSCOUNT As String = "TransactionCount"
    Public Const T_SHIFT_CLOSINGPERIOD As String = "ClosingPeriod"
#End Region

#Region "V_SHIFTDET"
    ''' <summary>
    ''' vShiftDetail is named here without any column constants of its own.
    ''' </summary>
    Public Const V_SHIFTDET As String = "vShiftDetail"
#End Region

#Region "T_SHIFTDET"
    ''' <summary>
    ''' T_SHIFTDET_ITEMID is "ItemID" with a capital D, while I_Item's M_ITEM_ID is "ItemId". The
    ''' two differ only in the case of the last letter.
    ''' </summary>
    Public Const TB_T_SHIFTDET As String = "T_ShiftDetail"

    ''-- Field
    Public Const T_SHIFTDET_BRANCHID As String = "BranchID"
    Public Const T_SHIFTDET_SHIFTDATE As String = "ShiftDate"
    Public Const T_SHIFTDET_SHIFTID As String = "ShiftID"
    Public Const T_SHIFTDET_ITEMID As String = "ItemID"
    ''' <summary>
    ''' QtySales and QtyStock are separate quantity columns on the shift detail. "TotalCOGS" appears
    ''' only on T_ShiftDetail, while other tables use "COGS".
    ''' </summary>
    Public Const T_SHIFTDET_QTYSALES As String = "QtySales"
    Public Const T_SHIFTDET_QTYSTOCK As String = "QtyStock"
    Public Const T_SHIFTDET_TOTALCOGS As String = "TotalCOGS"
    Public Const T_SHIFTDET_TOTALSALES As String = "TotalSales"
    Public Const T_SHIFTDET_TOTALTAX As String = "TotalTaxAmount"
    Public Const T_SHIFTDET_TOTALDISC As String = "TotalDiscount"
    ''' <summary>
    ''' "TotalDetail" is also the string of T_BPPSHIFTDET_TOTALDETAIL. Both detail tables use
    ''' "TotalDiscount" and "TotalTaxAmount" too, so their total columns line up even though their
    ''' product keys differ.
    ''' </summary>
    Public Const T_SHIFTDET_TOTALDETAIL As String = "TotalDetail"
    ''' <summary>
    ''' The detail count column is "DetailTransactionCount", not the header's "TransactionCount".
    ''' TOTALTAX shares "TotalTaxAmount" with the header.
    ''' </summary>
    Public Const T_SHIFTDET_TRANSCOUNT As String = "DetailTransactionCount"
#End Region

#Region "T_SHIFTPAYMENT"
    ''' <summary>
    ''' T_ShiftPayment and T_BPPShiftPayment have the same column strings one for one. Compared with
    ''' S_POSPaymentMethod, both lack RefNo and ExtraChargeRate and have no ID column.
    ''' </summary>
    Public Const TB_T_SHIFTPAYMENT As String = "T_ShiftPayment"

    ''-- Field
    Public Const T_SHIFTPAYMENT_BRANCHID As String = "BranchID"
    Public Const T_SHIFTPAYMENT_SHIFTDATE As String = "ShiftDate"
    Public Const T_SHIFTPAYMENT_SHIFTID As String = "ShiftID"
    Public Const T_SHIFTPAYMENT_METHOD As String = "PaymentMethod"
    Public Const T_SHIFTPAYMENT_EDCID As String = "EDCId"
    Public Const T_SHIFTPAYMENT_CARDNO As String = "CardNo"
    Public Const T_SHIFTPAYMENT_CARDTYPE As String = "CardType"
    Public Const T_SHIFTPAYMENT_VERIFYNO As String = "VerifyNo"
    ''' <summary>
    ''' Amount, ExtraChargeAmount and TotalAmount are three separate columns. This module fixes only
    ''' their names, not how TotalAmount is derived from the other two.
    ''' </summary>
    Public Const T_SHIFTPAYMENT_AMOUNT As String = "Amount"
    Public Const T_SHIFTPAYMENT_EXTRACHARGEAMOUNT As String = "ExtraChargeAmount"
    Public Const T_SHIFTPAYMENT_TOTALAMOUNT As String = "TotalAmount"
#End Region

#Region "T_SHIFTPROMODET"
    ''' <summary>
    ''' T_ShiftPromoDetail carries PromoNo, ItemID, ItemName, UOM, Qty, DiscRate and Price with the
    ''' same strings as S_POSPromoDetail. It lacks S_POSPromoDetail's IDDetail, ID and POSNo and
    ''' adds BranchID, ShiftDate and ShiftID.
    ''' </summary>
    Public Const TB_T_SHIFTPROMODET As String = "T_ShiftPromoDetail"

    ''-- Field
    Public Const T_SHIFTPROMODET_BRANCHID As String = "BranchID"
    Public Const T_SHIFTPROMODET_SHIFTDATE As String = "ShiftDate"
    Public Const T_SHIFTPROMODET_SHIFTID As String = "ShiftID"
    Public Const T_SHIFTPROMODET_PROMONO As String = "PromoNo"
    Public Const T_SHIFTPROMODET_ITEMID As String = "ItemID"
    Public Const T_SHIFTPROMODET_ITEMNAME As String = "ItemName"
    Public Const T_SHIFTPROMODET_UOM As String = "UOM"
    Public Const T_SHIFTPROMODET_QTY As String = "Qty"
    ''' <summary>
    ''' "DiscRate" matches S_POSPROMODET_DISCRATE, but the promo rule table T_PromoDiscount stores
    ''' "DiscountRate". A rate copied from a promo rule into a promo detail row changes column
    ''' string on the way.
    ''' </summary>
    Public Const T_SHIFTPROMODET_DISCRATE As String = "DiscRate"
    Public Const T_SHIFTPROMODET_PRICE As String = "Price"
#End Region

#Region "T_BPPShift"
    ''' <summary>
    ''' This repeats T_Shift's column strings but has no constants for TotalServiceCharge, TotalPB1
    ''' or ClosingPeriod.
    ''' </summary>
    Public Const TB_T_BPPSHIFT As String = "T_BPPShift"
    ''' <summary>
    ''' From BranchID through TransactionCount, each T_BPPSHIFT_ string equals the T_SHIFT_ string
    ''' with the same suffix. Code that reads T_Shift's remaining columns will find no constant for
    ''' them here.
    ''' </summary>
    Public Const T_BPPSHIFT_BRANCHID As String = "BranchID"
    Public Const T_BPPSHIFT_SHIFTDATE As String = "ShiftDate"
    Public Const T_BPPSHIFT_SHIFTID As String = "ShiftID"
    Public Const T_BPPSHIFT_SHIFTTIMEIN As String = "ShiftTimeIn"
    Public Const T_BPPSHIFT_SHIFTTIMEOUT As String = "ShiftTimeOut"
    Public Const T_BPPSHIFT_CLOSINGBY As String = "ClosingBy"
    Public Const T_BPPSHIFT_CLOSINGDT As String = "ClosingDate"
    Public Const T_BPPSHIFT_TOTALTRANSACTION As String = "TotalTransaction"
    Public Const T_BPPSHIFT_TOTALDISCAMOUNT As String = "TotalDiscAmount"
    Public Const T_BPPSHIFT_TOTALTAXAMOUNT As String = "TotalTaxAmount"
    Public Const T_BPPSHIFT_TOTALSTRUCT As String = "TotalStruct"
    Public Const T_BPPSHIFT_TOTALEXTRACHARGE As String = "TotalExtraCharge"
    Public Const T_BPPSHIFT_TOTALPAYMENT As String = "TotalPayment"
    Public Const T_BPPSHIFT_TOTALCHANGE As String = "TotalChange"
    ''' <summary>
    ''' T_BPPSHIFT_TRANSCOUNT is "TransactionCount", like the T_Shift header, while both shift
    ''' detail tables use "DetailTransactionCount".
    ''' </summary>
    Public Const T_BPPSHIFT_TRANSCOUNT As String = "TransactionCount"
#End Region
#Region "T_BPPShiftDetail"
    ''' <summary>
    ''' This is keyed on BPPProduct instead of ItemID, and it carries quantity and amount totals
    ''' rather than sales, stock and COGS.
    ''' </summary>
    Public Const TB_T_BPPSHIFTDET As String = "T_BPPShiftDetail"
    Public Const T_BPPSHIFTDET_BRANCHID As String = "BranchID"
    Public Const T_BPPSHIFTDET_SHIFTDATE As String = "ShiftDate"
    Public Const T_BPPSHIFTDET_SHIFTID As String = "ShiftID"
    ''' <summary>
    ''' T_BPPSHIFTDET_PRODUCT holds "BPPProduct", the same string as S_BPPDET_PRODUCT.
    ''' T_BPPProduct's own column, T_BPPPRODUCT_PRODUCT, is just "Product", so that table's column
    ''' string differs from the one in the shift and sale details.
    ''' </summary>
    Public Const T_BPPSHIFTDET_PRODUCT As String = "BPPProduct"
    Public Const T_BPPSHIFTDET_TOTALQTY As String = "TotalQty"
    Public Const T_BPPSHIFTDET_TOTALAMOUNT As String = "TotalAmount"
    Public Const T_BPPSHIFTDET_TOTALTAX As String = "TotalTaxAmount"
    Public Const T_BPPSHIFTDET_TOTALDISC As String = "TotalDiscount"
    Public Const T_BPPSHIFTDET_TOTALDETAIL As String = "TotalDetail"
    ''' <summary>
    ''' "DetailTransactionCount" is the same string as T_SHIFTDET_TRANSCOUNT, so the item and BPP
    ''' shift detail tables share their count column name.
    ''' </summary>
    Public Const T_BPPSHIFTDET_TRANSCOUNT As String = "DetailTransactionCount"

#End Region
#Region "T_BPPShiftpayment"
    ''' <summary>
    ''' Apart from the table string and the BPP in their names, these constants repeat the
    ''' T_ShiftPayment strings exactly. A change to a column in one table must be repeated here by
    ''' hand to keep the two in step.
    ''' </summary>
    Public Const TB_T_BPPSHIFTPAYMENT As String = "T_BPPShiftPayment"

    ''-- Field
    Public Const T_BPPSHIFTPAYMENT_BRANCHID As String = "BranchID"
    Public Const T_BPPSHIFTPAYMENT_SHIFTDATE As String = "ShiftDate"
    Public Const T_BPPSHIFTPAYMENT_SHIFTID As String = "ShiftID"
    Public Const T_BPPSHIFTPAYMENT_METHOD As String = "PaymentMethod"
    Public Const T_BPPSHIFTPAYMENT_EDCID As String = "EDCId"
    Public Const T_BPPSHIFTPAYMENT_CARDNO As String = "CardNo"
    Public Const T_BPPSHIFTPAYMENT_CARDTYPE As String = "CardType"
    Public Const T_BPPSHIFTPAYMENT_VERIFYNO As String = "VerifyNo"
    Public Const T_BPPSHIFTPAYMENT_AMOUNT As String = "Amount"
    Public Const T_BPPSHIFTPAYMENT_EXTRACHARGEAMOUNT As String = "ExtraChargeAmount"
    Public Const T_BPPSHIFTPAYMENT_TOTALAMOUNT As String = "TotalAmount"
#End Region


#Region "T_LOGIN"
    ''' <summary>
    ''' T_Login's constant names put ID before the subject (IDBRANCH, IDSHIFT, IDUSER, IDCASHIER),
    ''' whereas most regions put it after, as in S_POS_CASHIERID. The column strings themselves
    ''' still end in Id or ID.
    ''' </summary>
    Public Const TB_T_LOGIN As String = "T_Login"

    ''-- Field
    Public Const T_LOGIN_LOGINNO As String = "LoginNo"
    ''' <summary>
    ''' T_LOGIN_IDBRANCH is "BranchId" with a lower-case d, matching M_Branch. T_LOGIN_IDSHIFT,
    ''' IDUSER and IDCASHIER all end in a capital D.
    ''' </summary>
    Public Const T_LOGIN_IDBRANCH As String = "BranchId"
    Public Const T_LOGIN_LOGINDATE As String = "LoginDate"
    Public Const T_LOGIN_LOGOUTDATE As String = "LogoutDate"
    Public Const T_LOGIN_IDSHIFT As String = "ShiftID"
    Public Const T_LOGIN_IDUSER As String = "UserID"
    ''' <summary>
    ''' "CashierID" matches S_POS_CASHIERID and S_BPP_CASHIERID. O_Option and the voucher log store
    ''' "CashierNo" instead.
    ''' </summary>
    Public Const T_LOGIN_IDCASHIER As String = "CashierID"
#End Region

#Region "T_LOGINDET"
    ''' <summary>
    ''' LoginNo is the only column string T_LoginDetail shares with T_Login. Every other column on
    ''' the detail table (saldo, amount and pick-up columns) exists only here.
    ''' </summary>
    Public Const TB_T_LOGINDET As String = "T_LoginDetail"

    ''-- Field
    Public Const T_LOGINDET_ID As String = "ID"
    Public Const T_LOGINDET_LOGINNO As String = "LoginNo"
    Public Const T_LOGINDET_SALDOTYPE As String = "SaldoType"
    Public Const T_LOGINDET_AMOUNT As String = "Amount"
    ''' <summary>
    ''' The detail row time is "EntryDateTime", not the "EntryDate" audit string most tables use. An
    ''' audit helper that writes "EntryDate" would not fill this column.
    ''' </summary>
    Public Const T_LOGINDET_ENTRYDT As String = "EntryDateTime"

    ''' <summary>
    ''' The pick-up columns sit on the same row as Amount. "AmountPickUp" is a different column from
    ''' "Amount", and the two constants must not be swapped.
    ''' </summary>
    Public Const T_LOGINDET_IDPICKUP As String = "PickUpID"
    Public Const T_LOGINDET_AMOUNTPICKUP As String = "AmountPickUp"
    Public Const T_LOGINDET_PICKUPREMARK As String = "PickUpRemark"
    Public Const T_LOGINDET_PICKUPDT As String = "PickUpDateTime"
#End Region

#Region "M_USER"
    ''' <summary>
    ''' M_USER_ID is "UserId", the same string as M_USERBRANCH_IDUSER, M_USERACCGRP_IDUSER and
    ''' M_USERATT_IDUSER. T_Login, S_POS, S_BPP and T_BPPPayment store "UserID" with a capital D.
    ''' </summary>
    Public Const TB_M_USER As String = "M_User"

    ''-- Field
    Public Const M_USER_ID As String = "UserId"
    Public Const M_USER_NAME As String = "Username"
    Public Const M_USER_PASS As String = "Password"
    Public Const M_USER_JOINDATE As String = "JoinDate"
    ''' <summary>
    ''' M_User and M_Salesman store "NoKTP", while M_Member stores "KTPNo" with the words reversed.
    ''' Code shared between these tables needs both strings.
    ''' </summary>
    Public Const M_USER_NOKTP As String = "NoKTP"
    Public Const M_USER_ADDR As String = "Address"
    Public Const M_USER_PHONE1 As String = "Phone1"
    Public Const M_USER_PHONE2 As String = "Phone2"
    ''' <summary>
    ''' M_USER_STSACTV holds "Active". The STS in the constant name does not appear in the column
    ''' string. This is also true of the supplier, customer, branch, item and member STSACTV
    ''' constants.
    ''' </summary>
    Public Const M_USER_STSACTV As String = "Active"
    Public Const M_USER_ENTRYUSER As String = "EntryUser"
    Public Const M_USER_ENTRYDATE As String = "EntryDate"
    Public Const M_USER_UPDATEUSER As String = "UpdateUser"
    Public Const M_USER_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_UserBranch"
    ''' <summary>
    ''' M_UserBranch keeps only UpdateUser and UpdateDate. M_UserAccessGroup, M_AksesGroupMember,
    ''' M_AksesGroupDetail, M_BranchGrouping, I_ItemRegion, I_ItemGrouping and M_CustomerBranch also
    ''' lack EntryUser and EntryDate.
    ''' </summary>
    Public Const TB_M_USERBRANCH As String = "M_UserBranch"

    ''-- Field
    Public Const M_USERBRANCH_IDUSER As String = "UserId"
    ''' <summary>
    ''' M_USERBRANCH_IDBRANCH is "BranchID" with a capital D, while M_UserBranch's user column is
    ''' "UserId" with a lower-case d. Both cases appear in the same table.
    ''' </summary>
    Public Const M_USERBRANCH_IDBRANCH As String = "BranchID"
    Public Const M_USERBRANCH_UPDATEUSER As String = "UpdateUser"
    Public Const M_USERBRANCH_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_UserAccGroup"
    ''' <summary>
    ''' The table string spells "Access", while the access group tables below spell their names
    ''' "M_AksesGroup...". Searching for either spelling alone misses the other.
    ''' </summary>
    Public Const TB_M_USERACCGRP As String = "M_UserAccessGroup"

    ''-- Field
    Public Const M_USERACCGRP_IDUSER As String = "UserId"
    ''' <summary>
    ''' The user side stores the group under "AksesGroupCode", while M_AksesGroup and its detail and
    ''' member tables use "AccessGroupID". A join between them needs both constants.
    ''' </summary>
    Public Const M_USERACCGRP_ACCESSGROUP As String = "AksesGroupCode"
    Public Const M_USERACCGRP_UPDATEUSER As String = "UpdateUser"
    Public Const M_USERACCGRP_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_USERATT"
    ''' <summary>
    ''' M_UserAttendance has its own "ID" column and records "AttendanceType" with
    ''' "AttendanceDateTime", so one user can have many rows here.
    ''' </summary>
    Public Const TB_M_USERATT As String = "M_UserAttendance"

    ''-- Field
    Public Const M_USERATT_ID As String = "ID"
    Public Const M_USERATT_IDBRANCH As String = "BranchId"
    Public Const M_USERATT_IDUSER As String = "UserId"
    Public Const M_USERATT_TYPE As String = "AttendanceType"
    Public Const M_USERATT_DATETIME As String = "AttendanceDateTime"
#End Region

#Region "M_SUPPLIER"
    ''' <summary>
    ''' M_Supplier and M_Customer share Id, Name, RegisterDate, ContractDate, PICName, Address,
    ''' Phone1–2, Fax1–2 and Email1–3. Only the supplier adds SubRegionID, NPWP, payment-term, bank,
    ''' PPN and Discount columns.
    ''' </summary>
    Public Const TB_M_SUPPLIER As String = "M_Supplier"

    ''-- Field
    Public Const M_SUPPLIER_ID As String = "SupplierId"
    Public Const M_SUPPLIER_NAME As String = "SupplierName"
    Public Const M_SUPPLIER_REGISTERDATE As String = "RegisterDate"
    Public Const M_SUPPLIER_CONTRACTDATE As String = "ContractDate"
    Public Const M_SUPPLIER_PICNAME As String = "PICName"
    Public Const M_SUPPLIER_ADDRESS As String = "Address"
    Public Const M_SUPPLIER_PHONE1 As String = "Phone1"
    Public Const M_SUPPLIER_PHONE2 As String = "Phone2"
    Public Const M_SUPPLIER_FAX1 As String = "Fax1"
    Public Const M_SUPPLIER_FAX2 As String = "Fax2"
    ''' <summary>
    ''' "SubRegionID" here is the same string as M_SUBREGION_ID and M_BRANCH_IDSUBREGION.
    ''' </summary>
    Public Const M_SUPPLIER_SUBREGIONID As String = "SubRegionID"
    Public Const M_SUPPLIER_EMAIL1 As String = "Email1"
    Public Const M_SUPPLIER_EMAIL2 As String = "Email2"
    Public Const M_SUPPLIER_EMAIL3 As String = "Email3"
    Public Const M_SUPPLIER_NPWPNO As String = "NPWPNo"
    Public Const M_SUPPLIER_NPWPNAME As String = "NPWPName"
    Public Const M_SUPPLIER_NPWPADDR As String = "NPWPAddress"
    ''' <summary>
    ''' "TermOfPayment" is the same string as T_PINV_TOP on the purchase invoice header.
    ''' </summary>
    Public Const M_SUPPLIER_TOP As String = "TermOfPayment"
    ''' <summary>
    ''' M_SUPPLIER_BANKID is "BankId", while M_BANK_ID and T_PINV_BANKID are "BankID". Only the case
    ''' of the last letter differs.
    ''' </summary>
    Public Const M_SUPPLIER_BANKID As String = "BankId"
    ''' <summary>
    ''' The bank account number and name columns are not spelled like their constant names. Look up
    ''' these columns by the stored strings, not by searching for BANKACCNO or BANKACCNAME.
    ''' </summary>
    Public Const M_SUPPLIER_BANKACCNO As String = "NoRekening"
    Public Const M_SUPPLIER_BANKACCNAME As String = "NamaRekening"
    ''' <summary>
    ''' M_SUPPLIER_PPNRATE holds "PPN", the same string as M_ITEM_STSPPN, M_BRANCHGRP_PPN and
    ''' T_NR_PPN.
    ''' </summary>
    Public Const M_SUPPLIER_PPNRATE As String = "PPN"
    ''' <summary>
    ''' The supplier discount column is "Discount", while M_PriceList, M_PriceListAuto and M_Member
    ''' use "DiscountRate". A supplier-level rate and a price-list rate live under different
    ''' strings.
    ''' </summary>
    Public Const M_SUPPLIER_DISCRATE As String = "Discount"
    Public Const M_SUPPLIER_REMARK As String = "Remark"
    Public Const M_SUPPLIER_STSACTV As String = "Active"
    Public Const M_SUPPLIER_ENTRYUSER As String = "EntryUser"
    Public Const M_SUPPLIER_ENTRYDATE As String = "EntryDate"
    Public Const M_SUPPLIER_UPDATEUSER As String = "UpdateUser"
    Public Const M_SUPPLIER_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_SUPPPRICELIST"
    ''' <summary>
    ''' This has the same value, "M_PriceList", as TB_M_PRICELIST in the MPriceList region below.
    ''' </summary>
    Public Const TB_M_SUPPPRICELIST As String = "M_PriceList"

    ''-- Field
    Public Const M_SUPPPRICELIST_SUPPID As String = "SupplierID"
    ''' <summary>
    ''' M_PriceList stores "SupplierID" with a capital D and "ItemId" with a lower-case d. In
    ''' M_Supplier the key is "SupplierId", and in I_Item it is "ItemId", so only the item column
    ''' matches its master exactly.
    ''' </summary>
    Public Const M_SUPPPRICELIST_ITEMID As String = "ItemId"
    Public Const M_SUPPPRICELIST_STARTDATE As String = "StartDate"
    Public Const M_SUPPPRICELIST_ENDDATE As String = "EndDate"
    Public Const M_SUPPPRICELIST_DISCRATE As String = "DiscountRate"
    Public Const M_SUPPPRICELIST_PRICE As String = "Price"
    ''' <summary>
    ''' "QtyMultiplyOrder" and "UOMOrder" are the same strings on I_Item, M_PriceList and
    ''' M_PriceListAuto.
    ''' </summary>
    Public Const M_SUPPPRICELIST_QTYMULTIPLYORDER As String = "QtyMultiplyOrder"
    Public Const M_SUPPPRICELIST_UOMORDER As String = "UOMOrder"
    Public Const M_SUPPPRICELIST_UPDATEUSER As String = "UpdateUser"
    Public Const M_SUPPPRICELIST_UPDATEDATE As String = "UpdateDate"

#End Region

#Region "V_SUPPPRICELIST"
    ''' <summary>
    ''' vPriceList gets only two column constants here, BaseUOM and Factor. For any other column
    ''' read from the view, this module gives no constant under the V_SUPPPRICELIST prefix.
    ''' </summary>
    Public Const V_SUPPPRICELIST As String = "vPriceList"

    ''-- Field
    Public Const V_SUPPPRICELIST_BASEUOM As String = "BaseUOM"
    ''' <summary>
    ''' "Factor" is also the string of M_ITEMUNIT_FACTOR and of the Factor columns on vPODetail,
    ''' vGRDetail, vSODetail and vDODetail.
    ''' </summary>
    Public Const V_SUPPPRICELIST_FACTOR As String = "Factor"
#End Region

#Region "M_SUPPPRICELIST AUTO ORDER"
    ''' <summary>
    ''' This repeats M_PriceList's column strings and adds Active, EntryUser and EntryDate.
    ''' </summary>
    Public Const TB_M_SUPPPRICELISTAUTO As String = "M_PriceListAuto"

    ''-- Field
    Public Const M_SUPPPRICELISTAUTO_SUPPID As String = "SupplierID"
    Public Const M_SUPPPRICELISTAUTO_ITEMID As String = "ItemId"
    Public Const M_SUPPPRICELISTAUTO_STARTDATE As String = "StartDate"
    Public Const M_SUPPPRICELISTAUTO_ENDDATE As String = "EndDate"
    Public Const M_SUPPPRICELISTAUTO_DISCRATE As String = "DiscountRate"
    Public Const M_SUPPPRICELISTAUTO_PRICE As String = "Price"
    Public Const M_SUPPPRICELISTAUTO_QTYMULTIPLYORDER As String = "QtyMultiplyOrder"
    ''' <summary>
    ''' In M_PriceListAuto, the Active constant sits between QTYMULTIPLYORDER and UOMORDER, unlike
    ''' the order in M_PriceList. Declaration order has no effect on the strings, so any code that
    ''' relies on column position must not follow this list.
    ''' </summary>
    Public Const M_SUPPPRICELISTAUTO_ACTIVE As String = "Active"
    Public Const M_SUPPPRICELISTAUTO_UOMORDER As String = "UOMOrder"
    Public Const M_SUPPPRICELISTAUTO_UPDATEUSER As String = "UpdateUser"
    Public Const M_SUPPPRICELISTAUTO_UPDATEDATE As String = "UpdateDate"
    Public Const M_SUPPPRICELISTAUTO_ENTRYUSER As String = "EntryUser"
    Public Const M_SUPPPRICELISTAUTO_ENTRYDATE As String = "EntryDate"

#End Region

#Region "M_CUSTOMER"
    Public Const TB_M_CUSTOMER As String = "M_Customer"

    ''-- Field
    Public Const M_CUSTOMER_ID As String = "CustomerId"
    Public Const M_CUSTOMER_NAME As String = "CustomerName"
    Public Const M_CUSTOMER_REGISTERDATE As String = "RegisterDate"
    Public Const M_CUSTOMER_CONTRACTDATE As String = "ContractDate"
    Public Const M_CUSTOMER_PICNAME As String = "PICName"
    Public Const M_CUSTOMER_ADDRESS As String = "Address"
    Public Const M_CUSTOMER_PHONE1 As String = "Phone1"
    Public Const M_CUSTOMER_PHONE2 As String = "Phone2"
    Public Const M_CUSTOMER_EMAIL1 As String = "Email1"
    Public Const M_CUSTOMER_EMAIL2 As String = "Email2"
    Public Const M_CUSTOMER_EMAIL3 As String = "Email3"
    Public Const M_CUSTOMER_FAX1 As String = "Fax1"
    Public Const M_CUSTOMER_FAX2 As String = "Fax2"
    ''' <summary>
    ''' "Plafond" is shared by M_Customer and M_Member and appears on no other table in this module.
    ''' </summary>
    Public Const M_CUSTOMER_PLAFOND As String = "Plafond"
    Public Const M_CUSTOMER_REMARK As String = "Remark"
    Public Const M_CUSTOMER_STSACTV As String = "Active"
    Public Const M_CUSTOMER_ENTRYUSER As String = "EntryUser"
    Public Const M_CUSTOMER_ENTRYDATE As String = "EntryDate"
    Public Const M_CUSTOMER_UPDATEUSER As String = "UpdateUser"
    Public Const M_CUSTOMER_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_CUSTBRANCH"
    ''' <summary>
    ''' M_CustomerBranch has its own "ID" column as well as "CustomerId" and "BranchId". The sales
    ''' headers T_SO, T_DO, T_SalesReturn and T_SInv store "CustomerID" with a capital D.
    ''' </summary>
    Public Const TB_M_CUSTBRANCH As String = "M_CustomerBranch"

    ''-- Field
    Public Const M_CUSTBRANCH_ID As String = "ID"
    ''' <summary>
    ''' M_CUSTBRANCH_CUSTID matches M_CUSTOMER_ID exactly as "CustomerId".
    ''' </summary>
    Public Const M_CUSTBRANCH_CUSTID As String = "CustomerId"
    Public Const M_CUSTBRANCH_BRANCHID As String = "BranchId"
    Public Const M_CUSTBRANCH_UPDATEUSER As String = "UpdateUser"
    Public Const M_CUSTBRANCH_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "MENUFORM"
    ''' <summary>
    ''' MenuForm's "FormName" is the same string as M_AKSESGRPDET_FORMNAME, so the form column has
    ''' the same name in the menu table and the access detail table.
    ''' </summary>
    Public Const TB_MENUFORM As String = "MenuForm"

    ''-- Field
    Public Const MENUFORM_FORMNAME As String = "FormName"
    Public Const MENUFORM_MENUNAME As String = "MenuName"
    Public Const MENUFORM_MODULE As String = "Module"
    Public Const MENUFORM_STSACTV As String = "Active"
#End Region

#Region "M_AksesGroup"
    Public Const TB_M_AKSESGRP As String = "M_AksesGroup"

    ''-- Field
    Public Const M_AKSESGRP_ID As String = "AccessGroupID"
    Public Const M_AKSESGRP_NAME As String = "AccessGroupName"
    Public Const M_AKSESGRP_ENTRYUSER As String = "EntryUser"
    Public Const M_AKSESGRP_ENTRYDATE As String = "EntryDate"
    Public Const M_AKSESGRP_UPDATEUSER As String = "UpdateUser"
    Public Const M_AKSESGRP_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_AksesGroupMember"
    Public Const TB_M_AKSESGRPMBR As String = "M_AksesGroupMember"

    ''-- Field
    Public Const M_AKSESGRPMBR_ACCGRPID As String = "AccessGroupID"
    ''' <summary>
    ''' "GroupMemberID" is the same string as M_MBRGRP_ID, M_MEMBER_MBRGRPID, S_POS_MBRGRPID and
    ''' T_PROMO_MBRGRPID.
    ''' </summary>
    Public Const M_AKSESGRPMBR_MBRGRPID As String = "GroupMemberID"
    Public Const M_AKSESGRPMBR_UPDATEUSER As String = "UpdateUser"
    Public Const M_AKSESGRPMBR_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_AksesGroupDetail"
    Public Const TB_M_AKSESGRPDET As String = "M_AksesGroupDetail"

    ''-- Field
    Public Const M_AKSESGRPDET_ID As String = "AccessGroupID"
    Public Const M_AKSESGRPDET_FORMNAME As String = "FormName"
    ''' <summary>
    ''' M_AksesGroupDetail has seven separate access columns, from AccessView to AccessSpecial. A
    ''' check for one right reads one of these constants, and a new kind of right would need its own
    ''' column and constant.
    ''' </summary>
    Public Const M_AKSESGRPDET_VIEW As String = "AccessView"
    Public Const M_AKSESGRPDET_INSERT As String = "AccessInsert"
    Public Const M_AKSESGRPDET_UPDATE As String = "AccessUpdate"
    Public Const M_AKSESGRPDET_DELETE As String = "AccessDelete"
    Public Const M_AKSESGRPDET_PRINT As String = "AccessPrint"
    Public Const M_AKSESGRPDET_APPROVE As String = "AccessApprove"
    Public Const M_AKSESGRPDET_SPECIAL As String = "AccessSpecial"
    Public Const M_AKSESGRPDET_UPDATEUSER As String = "UpdateUser"
    Public Const M_AKSESGRPDET_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_BANK"
    ''' <summary>
    ''' M_Bank's key is "BankID", which matches T_PINV_BANKID but not M_SUPPLIER_BANKID, which is
    ''' "BankId".
    ''' </summary>
    Public Const TB_M_BANK As String = "M_Bank"

    ''-- Field
    Public Const M_BANK_ID As String = "BankID"
    Public Const M_BANK_NAME As String = "BankName"
    Public Const M_BANK_ENTRYUSER As String = "EntryUser"
    Public Const M_BANK_ENTRYDATE As String = "EntryDate"
    Public Const M_BANK_UPDATEUSER As String = "UpdateUser"
    Public Const M_BANK_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_SALESMAN"
    ''' <summary>
    ''' M_SALESMAN_ID is "SalesmanId", while T_SO_SALESMANID is "SalesmanID". M_Salesman has a
    ''' single "Email" column, whereas M_Supplier and M_Customer have three numbered ones.
    ''' </summary>
    Public Const TB_M_SALESMAN As String = "M_Salesman"

    ''-- Field
    Public Const M_SALESMAN_ID As String = "SalesmanId"
    Public Const M_SALESMAN_NAME As String = "SalesmanName"
    Public Const M_SALESMAN_NOKTP As String = "NoKTP"
    Public Const M_SALESMAN_ADDRESS As String = "Address"
    Public Const M_SALESMAN_EMAIL As String = "Email"
    Public Const M_SALESMAN_PHONE1 As String = "Phone1"
    Public Const M_SALESMAN_PHONE2 As String = "Phone2"
    Public Const M_SALESMAN_ENTRYUSER As String = "EntryUser"
    Public Const M_SALESMAN_ENTRYDATE As String = "EntryDate"
    Public Const M_SALESMAN_UPDATEUSER As String = "UpdateUser"
    Public Const M_SALESMAN_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_BRANCH"
    ''' <summary>
    ''' M_BRANCH_ID is "BranchId". Many transaction tables use "BranchID", while T_Login, S_POS,
    ''' S_BPP and M_CustomerBranch use "BranchId". The case follows the table, not a single rule.
    ''' </summary>
    Public Const TB_M_BRANCH As String = "M_Branch"

    ''-- Field
    Public Const M_BRANCH_ID As String = "BranchId"
    Public Const M_BRANCH_NAME As String = "BranchName"
    ''' <summary>
    ''' BranchType and BranchCategory are separate columns. Branch categories are kept in the table
    ''' named by TB_M_CATEGORY, whose key string is "CategoryId".
    ''' </summary>
    Public Const M_BRANCH_TYPE As String = "BranchType"
    Public Const M_BRANCH_ADDR As String = "Address"
    Public Const M_BRANCH_PHONE1 As String = "Phone1"
    Public Const M_BRANCH_PHONE2 As String = "Phone2"
    Public Const M_BRANCH_FAX1 As String = "Fax1"
    Public Const M_BRANCH_FAX2 As String = "Fax2"
    Public Const M_BRANCH_STSACTV As String = "Active"
    Public Const M_BRANCH_PIC As String = "PIC"
    ''' <summary>
    ''' "ZoneID" here is the same string as M_ZONE_ID, M_BRANCHZONE_IDZONE, M_ITEMZONE_IDZONE and
    ''' T_PROMO_ZONEID. T_PriceChangeDetail uses "ZoneId".
    ''' </summary>
    Public Const M_BRANCH_IDZONE As String = "ZoneID"
    Public Const M_BRANCH_IDSUBREGION As String = "SubRegionID"
    Public Const M_BRANCH_EMAIL As String = "Email"
    Public Const M_BRANCH_CATEGORY As String = "BranchCategory"
    Public Const M_BRANCH_ENTRYUSER As String = "EntryUser"
    Public Const M_BRANCH_ENTRYDATE As String = "EntryDate"
    Public Const M_BRANCH_UPDATEUSER As String = "UpdateUser"
    Public Const M_BRANCH_UPDATEDATE As String = "UpdateDate"
    ''' <summary>
    ''' "LeadTime" is the same string as T_PBDET_LEADTIME and T_PL_LEADTIME.
    ''' </summary>
    Public Const M_BRANCH_LEADTIME As String = "LeadTime"
    Public Const M_BRANCH_FREETAX As String = "FreeTax"
    ''' <summary>
    ''' "OldBranchId" is a separate column from "BranchId" and appears nowhere else in this module.
    ''' </summary>
    Public Const M_BRANCH_OLD_ID As String = "OldBranchId"
#End Region

#Region "M_BranchDetail"
    ''' <summary>
    ''' Each M_BranchDetail row carries two branch references, "BranchWarehouseID" and
    ''' "BranchStoreID", plus seven day columns. Neither branch column uses the "BranchId" or
    ''' "BranchID" string.
    ''' </summary>
    Public Const TB_M_BRANCHDET As String = "M_BranchDetail"

    ''-- Field
    Public Const M_BRANCHDET_ID As String = "ID"
    Public Const M_BRANCHDET_IDBRANCHWH As String = "BranchWarehouseID"
    Public Const M_BRANCHDET_IDBRANCHST As String = "BranchStoreID"
    Public Const M_BRANCHDET_UPDATEUSER As String = "UpdateUser"
    Public Const M_BRANCHDET_UPDATEDATE As String = "UpdateDate"
    ''' <summary>
    ''' Monday, Tuesday, Wednesday, Friday, Saturday and Sunday use the same strings as the T_Promo
    ''' day constants. T_Promo declares them starting from Sunday, and this region starts from
    ''' Monday.
    ''' </summary>
    Public Const M_BRANCHDET_MON As String = "Monday"
    Public Const M_BRANCHDET_TUE As String = "Tuesday"
    Public Const M_BRANCHDET_WED As String = "Wednesday"
    ''' <summary>
    ''' The value is "Thurday", but T_PROMO_THURSDAY holds "Thursday", so day-column strings are not
    ''' interchangeable between M_BranchDetail and T_Promo.
    ''' </summary>
    Public Const M_BRANCHDET_THU As String = "Thurday"
    Public Const M_BRANCHDET_FRI As String = "Friday"
    Public Const M_BRANCHDET_SAT As String = "Saturday"
    Public Const M_BRANCHDET_SUN As String = "Sunday"
#End Region

#Region "M_ZONE"
    ''' <summary>
    ''' M_Zone puts its "Active" flag after the audit columns. The string is the same "Active" that
    ''' other master tables use.
    ''' </summary>
    Public Const TB_M_ZONE As String = "M_Zone"

    ''-- Field
    Public Const M_ZONE_ID As String = "ZoneID"
    Public Const M_ZONE_NAME As String = "ZoneName"
    Public Const M_ZONE_ENTRYUSER As String = "EntryUser"
    Public Const M_ZONE_ENTRYDATE As String = "EntryDate"
    Public Const M_ZONE_UPDATEUSER As String = "UpdateUser"
    Public Const M_ZONE_UPDATEDATE As String = "UpdateDate"
    Public Const M_ZONE_ACTIVE As String = "Active"
#End Region

#Region "M_CAT"
    ''' <summary>
    ''' This is the branch category table (M_BranchCategory). Item categories use TB_M_ITEMCAT.
    ''' </summary>
    Public Const TB_M_CATEGORY As String = "M_BranchCategory"

    ''-- Field
    Public Const M_CATEGORY_ID As String = "CategoryId"
    ''' <summary>
    ''' M_CATEGORY_ID is "CategoryId" with a lower-case d, like M_ITEM_IDCAT. M_ITEMCAT_ID, the item
    ''' category key, is "CategoryID" with a capital D.
    ''' </summary>
    Public Const M_CATEGORY_NAME As String = "CategoryName"
    Public Const M_CATEGORY_ENTRYUSER As String = "EntryUser"
    Public Const M_CATEGORY_ENTRYDATE As String = "EntryDate"
    Public Const M_CATEGORY_UPDATEUSER As String = "UpdateUser"
    Public Const M_CATEGORY_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_BRANCHZONE"
    Public Const TB_M_BRANCHZONE As String = "M_BranchZone"

    ''-- Field
    Public Const M_BRANCHZONE_ID As String = "BranchId"
    ''' <summary>
    ''' The ID constant holds "BranchId", and the zone is in IDZONE.
    ''' </summary>
    Public Const M_BRANCHZONE_IDZONE As String = "ZoneID"
    Public Const M_BRANCHZONE_ENTRYUSER As String = "EntryUser"
    Public Const M_BRANCHZONE_ENTRYDATE As String = "EntryDate"
    Public Const M_BRANCHZONE_UPDATEUSER As String = "UpdateUser"
    Public Const M_BRANCHZONE_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_BRANCHPOSTAL"
    ''' <summary>
    ''' As in M_BranchZone, the _ID constant holds "BranchId". The postal product goes in IDPOSTAL
    ''' as "ProductId", matching M_POSTAL_PRODUCT_ID.
    ''' </summary>
    Public Const TB_M_BRANCHPOSTAL As String = "M_BranchPostal"

    ''-- Field
    Public Const M_BRANCHPOSTAL_ID As String = "BranchId"
    Public Const M_BRANCHPOSTAL_IDPOSTAL As String = "ProductId"
    Public Const M_BRANCHPOSTAL_ENTRYUSER As String = "EntryUser"
    Public Const M_BRANCHPOSTAL_ENTRYDATE As String = "EntryDate"
    Public Const M_BRANCHPOSTAL_UPDATEUSER As String = "UpdateUser"
    Public Const M_BRANCHPOSTAL_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_BRANCHGRP"
    ''' <summary>
    ''' M_BranchGroup stores "ServiceCharge", "PPN" and "PB1". S_POS stores "ServiceChargeRate" and
    ''' "PB1Rate", so carrying a group setting into a sale moves it between different column
    ''' strings.
    ''' </summary>
    Public Const TB_M_BRANCHGRP As String = "M_BranchGroup"

    ''-- Field
    Public Const M_BRANCHGRP_ID As String = "BranchGroupID"
    Public Const M_BRANCHGRP_NAME As String = "BranchGroupName"
    Public Const M_BRANCHGRP_SERVICECHARGE As String = "ServiceCharge"
    Public Const M_BRANCHGRP_PPN As String = "PPN"
    Public Const M_BRANCHGRP_PB1 As String = "PB1"
    Public Const M_BRANCHGRP_STSQUEUE As String = "StsQueue"
    Public Const M_BRANCHGRP_STSISMART As String = "StsIsmart"
    Public Const M_BRANCHGRP_ENTRYUSER As String = "EntryUser"
    Public Const M_BRANCHGRP_ENTRYDATE As String = "EntryDate"
    Public Const M_BRANCHGRP_UPDATEUSER As String = "UpdateUser"
    Public Const M_BRANCHGRP_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_BRANCHGRPING"
    ''' <summary>
    ''' M_BranchGrouping uses "BranchID" with a capital D and "BranchGroupID", the same string as
    ''' M_BRANCHGRP_ID.
    ''' </summary>
    Public Const TB_M_BRANCHGRPING As String = "M_BranchGrouping"

    ''-- Field
    Public Const M_BRANCHGRPING_IDBRANCHGRP As String = "BranchGroupID"
    Public Const M_BRANCHGRPING_IDBRANCH As String = "BranchID"
    Public Const M_BRANCHGRPING_UPDATEUSER As String = "UpdateUser"
    Public Const M_BRANCHGRPING_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_MEMBER"
    ''' <summary>
    ''' M_Member holds the member's details together with balance-style columns (Plafond,
    ''' CountPoint, Deposit, Credit). Changes to those amounts are recorded separately in
    ''' T_MemberLedger under "Amount".
    ''' </summary>
    Public Const TB_M_MEMBER As String = "M_Member"

    ''-- Field
    Public Const M_MEMBER_ID As String = "MemberID"
    Public Const M_MEMBER_NAME As String = "MemberName"
    ''' <summary>
    ''' The member barcode column is "BarcodeNo", while I_Item has "Barcode1" to "Barcode3". A
    ''' barcode lookup across members and items needs both kinds of string.
    ''' </summary>
    Public Const M_MEMBER_BARCODE As String = "BarcodeNo"
    Public Const M_MEMBER_REGISTERDATE As String = "RegisterDate"
    Public Const M_MEMBER_EXPDATE As String = "ExpDate"
    Public Const M_MEMBER_STSACTV As String = "Active"
    Public Const M_MEMBER_BIRTHDATE As String = "BirthDate"
    Public Const M_MEMBER_KTPNO As String = "KTPNo"
    Public Const M_MEMBER_ADDR As String = "Address"
    Public Const M_MEMBER_PHONE As String = "Phone"
    Public Const M_MEMBER_MOBILE As String = "Mobile"
    Public Const M_MEMBER_EMAIL As String = "Email"
    Public Const M_MEMBER_DISCRATE As String = "DiscountRate"
    Public Const M_MEMBER_PLAFOND As String = "Plafond"
    ''' <summary>
    ''' "CountPoint" on M_Member is a different string from "Point" on I_Item.
    ''' </summary>
    Public Const M_MEMBER_COUNTPOINT As String = "CountPoint"
    Public Const M_MEMBER_DEPOSIT As String = "Deposit"
    Public Const M_MEMBER_CREDIT As String = "Credit"
    Public Const M_MEMBER_MBRGRPID As String = "GroupMemberID"
    Public Const M_MEMBER_ENTRYUSER As String = "EntryUser"
    Public Const M_MEMBER_ENTRYDATE As String = "EntryDate"
    Public Const M_MEMBER_UPDATEUSER As String = "UpdateUser"
    Public Const M_MEMBER_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_MEMBERLEDGER"
    ''' <summary>
    ''' The constant is TB_T_MEMBERLEDGER even though its region is labelled M_MEMBERLEDGER. Search
    ''' by the constant name or by the "T_MemberLedger" string.
    ''' </summary>
    Public Const TB_T_MEMBERLEDGER As String = "T_MemberLedger"

    ''-- Field
    Public Const T_MEMBERLEDGER_ID As String = "ID"
    Public Const T_MEMBERLEDGER_BRANCHID As String = "BranchID"
    Public Const T_MEMBERLEDGER_MEMBERID As String = "MemberID"
    Public Const T_MEMBERLEDGER_TRXTYPE As String = "TransactionType"
    Public Const T_MEMBERLEDGER_TRXDATE As String = "TransactionDate"
    ''' <summary>
    ''' "TransactionDatetime" ends in a lower-case t, while R_StockMovement, R_StockOnHand and
    ''' R_Transaction use "TransactionDateTime". Only an ordinal, case-insensitive comparison treats
    ''' them as equal.
    ''' </summary>
    Public Const T_MEMBERLEDGER_TRXDATETIME As String = "TransactionDatetime"
    Public Const T_MEMBERLEDGER_AMOUNT As String = "Amount"
    Public Const T_MEMBERLEDGER_REFNO As String = "RefNo"
    ''' <summary>
    ''' T_MemberLedger keeps only EntryUser and EntryDate, with no Update pair, so ledger rows carry
    ''' no column for recording a later change.
    ''' </summary>
    Public Const T_MEMBERLEDGER_ENTRYUSER As String = "EntryUser"
    Public Const T_MEMBERLEDGER_ENTRYDATE As String = "EntryDate"
#End Region

#Region "M_MBRGRP"
    ''' <summary>
    ''' The table string is "M_GroupMember", in the reverse word order of the MBRGRP constant name.
    ''' Its key "GroupMemberID" is shared with M_Member, S_POS and T_Promo.
    ''' </summary>
    Public Const TB_M_MBRGRP As String = "M_GroupMember"

    ''-- Field
    Public Const M_MBRGRP_ID As String = "GroupMemberID"
    Public Const M_MBRGRP_NAME As String = "GroupMemberName"
    Public Const M_MBRGRP_STSDEF As String = "StsDefault"
    Public Const M_MBRGRP_ENTRYUSER As String = "EntryUser"
    Public Const M_MBRGRP_ENTRYDATE As String = "EntryDate"
    Public Const M_MBRGRP_UPDATEUSER As String = "UpdateUser"
    Public Const M_MBRGRP_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_UOM"
    ''' <summary>
    ''' The M_ prefix does not match the table, which is I_UnitOfMeasure. Search by the string value
    ''' when tracing a table.
    ''' </summary>
    Public Const TB_M_UOM As String = "I_UnitOfMeasure"

    ''-- Field
    Public Const M_UOM_UOM As String = "UOM"
    ''' <summary>
    ''' I_UnitOfMeasure has only the UOM column and the Update audit pair. "UOM" is the same string
    ''' used on every detail line table in this module.
    ''' </summary>
    Public Const M_UOM_UPDATEUSER As String = "UpdateUser"
    Public Const M_UOM_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_REGION"
    Public Const TB_M_REGION As String = "M_Region"

    ''-- Field
    Public Const M_REGION_ID As String = "RegionID"
    Public Const M_REGION_NAME As String = "RegionName"
    Public Const M_REGION_ENTRYUSER As String = "EntryUser"
    Public Const M_REGION_ENTRYDATE As String = "EntryDate"
    Public Const M_REGION_UPDATEUSER As String = "UpdateUser"
    Public Const M_REGION_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_SUBREGION"
    Public Const TB_M_SUBREGION As String = "M_SubRegion"

    ''-- Field
    Public Const M_SUBREGION_ID As String = "SubRegionID"
    Public Const M_SUBREGION_NAME As String = "SubRegionName"
    ''' <summary>
    ''' M_SUBREGION_IDREGION is "RegionID", the same string as M_REGION_ID and
    ''' M_ITEMREGION_IDREGION.
    ''' </summary>
    Public Const M_SUBREGION_IDREGION As String = "RegionID"
    Public Const M_SUBREGION_ENTRYUSER As String = "EntryUser"
    Public Const M_SUBREGION_ENTRYDATE As String = "EntryDate"
    Public Const M_SUBREGION_UPDATEUSER As String = "UpdateUser"
    Public Const M_SUBREGION_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_ITEM"
    ''' <summary>
    ''' The table is I_Item despite the M_ITEM prefix. The other M_ITEM* regions also point at I_
    ''' tables.
    ''' </summary>
    Public Const TB_M_ITEM As String = "I_Item"

    ''-- Field
    Public Const M_ITEM_ID As String = "ItemId"
    Public Const M_ITEM_NAME As String = "ItemName"
    ''' <summary>
    ''' "ItemStructName" is a separate column from "ItemName". T_Promo has the matching
    ''' "PromoStructName" beside "PromoName".
    ''' </summary>
    Public Const M_ITEM_STRUCTNAME As String = "ItemStructName"
    Public Const M_ITEM_IDCAT As String = "CategoryId"
    Public Const M_ITEM_TYPE As String = "ItemType"
    ''' <summary>
    ''' I_Item holds up to three barcodes in separate columns. A lookup by barcode has to test
    ''' Barcode1, Barcode2 and Barcode3.
    ''' </summary>
    Public Const M_ITEM_BARCODE1 As String = "Barcode1"
    Public Const M_ITEM_BARCODE2 As String = "Barcode2"
    Public Const M_ITEM_BARCODE3 As String = "Barcode3"
    Public Const M_ITEM_STSACTV As String = "Active"
    ''' <summary>
    ''' M_ITEM_STSBOM holds "BOM", the same string as R_STKMOVE_BOM. The I_BOM table itself is named
    ''' by TB_M_BOM.
    ''' </summary>
    Public Const M_ITEM_STSBOM As String = "BOM"
    Public Const M_ITEM_STSOPENPRICE As String = "OpenPrice"
    ''' <summary>
    ''' The conversion flag column is "Konversi", which is not spelled like any English part of its
    ''' constant name. Search for it by the stored string.
    ''' </summary>
    Public Const M_ITEM_STSKONVERSI As String = "Konversi"
    Public Const M_ITEM_STSPPN As String = "PPN"
    Public Const M_ITEM_STSPO As String = "StsPO"
    Public Const M_ITEM_STSSO As String = "StsSO"
    ''' <summary>
    ''' "StatusItem" is also the string of S_POSDET_StatusItem, whose constant name mixes case,
    ''' unlike the rest of the S_POSDET_ constants.
    ''' </summary>
    Public Const M_ITEM_STSITEM As String = "StatusItem"
    Public Const M_ITEM_BASEUOM As String = "BaseUOM"
    Public Const M_ITEM_QTYMULTIPLYORDER As String = "QtyMultiplyOrder"
    Public Const M_ITEM_POINT As String = "Point"
    Public Const M_ITEM_UOMORDER As String = "UOMOrder"
    ''' <summary>
    ''' "MainSupplierId" has a lower-case d, like M_SUPPLIER_ID ("SupplierId"). M_PriceList and T_PO
    ''' use "SupplierID".
    ''' </summary>
    Public Const M_ITEM_MAINSUPPID As String = "MainSupplierId"
    Public Const M_ITEM_ENTRYUSER As String = "EntryUser"
    Public Const M_ITEM_ENTRYDATE As String = "EntryDate"
    Public Const M_ITEM_UPDATEUSER As String = "UpdateUser"
    Public Const M_ITEM_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_ITEMUNIT"
    ''' <summary>
    ''' I_ItemUnit keys a unit by "ItemId" and "UOM", and "Factor" sits beside them. Quantities in
    ''' other units are related to the base unit through this column, the same string as the views'
    ''' Factor.
    ''' </summary>
    Public Const TB_M_ITEMUNIT As String = "I_ItemUnit"

    ''-- Field
    Public Const M_ITEMUNIT_ID As String = "ItemId"
    Public Const M_ITEMUNIT_UOM As String = "UOM"
    Public Const M_ITEMUNIT_FACTOR As String = "Factor"
    ''' <summary>
    ''' Length, Width and Height share one "SizeUnit" column, and Netto and Bruto share one
    ''' "WeightUnit" column. Each measurement has no unit of its own.
    ''' </summary>
    Public Const M_ITEMUNIT_LENGTH As String = "Length"
    Public Const M_ITEMUNIT_WIDTH As String = "Width"
    Public Const M_ITEMUNIT_HEIGHT As String = "Height"
    Public Const M_ITEMUNIT_SIZEUNIT As String = "SizeUnit"
    Public Const M_ITEMUNIT_NETTO As String = "Netto"
    Public Const M_ITEMUNIT_BRUTO As String = "Bruto"
    Public Const M_ITEMUNIT_WEIGHTUNIT As String = "WeightUnit"
    Public Const M_ITEMUNIT_UPDATEUSER As String = "UpdateUser"
    Public Const M_ITEMUNIT_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "V_ITEMDET"
    ''' <summary>
    ''' vItemDetail is declared here with no column constants of its own.
    ''' </summary>
    Public Const V_ITEMDET As String = "vItemDetail"
#End Region

#Region "M_ITEMDET"
    ''' <summary>
    ''' I_ItemDetail uses "BranchID" with "ItemId". "SellingPrice" is also the string of
    ''' M_ITEMZONE_SELLINGPRICE and M_PRICECHANGEDET_PRICE, so branch-level and zone-level prices
    ''' share one column string.
    ''' </summary>
    Public Const TB_M_ITEMDET As String = "I_ItemDetail"

    ''-- Field
    Public Const M_ITEMDET_ID As String = "ItemId"
    Public Const M_ITEMDET_IDBRANCH As String = "BranchID"
    Public Const M_ITEMDET_COGS As String = "COGS"
    Public Const M_ITEMDET_SELLINGPRICE As String = "SellingPrice"
#End Region

#Region "M_ITEMZONE"
    Public Const TB_M_ITEMZONE As String = "I_ItemZone"

    ''-- Field
    Public Const M_ITEMZONE_ID As String = "ItemId"
    Public Const M_ITEMZONE_IDZONE As String = "ZoneID"
    Public Const M_ITEMZONE_SELLINGPRICE As String = "SellingPrice"
    ''' <summary>
    ''' "StsSO" and "StsPO" are the same strings as the flags on I_Item. An item-level flag and a
    ''' zone-level flag are read from different tables under the same column name.
    ''' </summary>
    Public Const M_ITEMZONE_STSSO As String = "StsSO"
    Public Const M_ITEMZONE_STSPO As String = "StsPO"
    Public Const M_ITEMZONE_ENTRYUSER As String = "EntryUser"
    Public Const M_ITEMZONE_ENTRYDATE As String = "EntryDate"
    Public Const M_ITEMZONE_UPDATEUSER As String = "UpdateUser"
    Public Const M_ITEMZONE_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_ITEMREGION"
    Public Const TB_M_ITEMREGION As String = "I_ItemRegion"

    ''-- Field
    Public Const M_ITEMREGION_ID As String = "ItemId"
    Public Const M_ITEMREGION_IDREGION As String = "RegionID"
    Public Const M_ITEMREGION_UPDATEUSER As String = "UpdateUser"
    Public Const M_ITEMREGION_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_ITEMCAT"
    ''' <summary>
    ''' M_ITEMCAT_TYPE holds "CategoryType", the same string as M_ITEMCATTYPE_ID, the key of
    ''' I_ItemCategoryType.
    ''' </summary>
    Public Const TB_M_ITEMCAT As String = "I_ItemCategory"

    ''-- Field
    Public Const M_ITEMCAT_ID As String = "CategoryID"
    Public Const M_ITEMCAT_NAME As String = "CategoryName"
    Public Const M_ITEMCAT_TYPE As String = "CategoryType"
    ''' <summary>
    ''' The two salesman commission columns are not spelled like COMMRATE and COMMAMT. Search for
    ''' them by their stored strings.
    ''' </summary>
    Public Const M_ITEMCAT_COMMRATE As String = "KomisiSalesmanRate"
    Public Const M_ITEMCAT_COMMAMT As String = "KomisiSalesmanAmount"
    Public Const M_ITEMCAT_ENTRYUSER As String = "EntryUser"
    Public Const M_ITEMCAT_ENTRYDATE As String = "EntryDate"
    Public Const M_ITEMCAT_UPDATEUSER As String = "UpdateUser"
    Public Const M_ITEMCAT_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_ITEMCATTYPE"
    Public Const TB_M_ITEMCATTYPE As String = "I_ItemCategoryType"

    ''-- Field
    Public Const M_ITEMCATTYPE_ID As String = "CategoryType"
    Public Const M_ITEMCATTYPE_NAME As String = "CategoryTypeName"
    Public Const M_ITEMCATTYPE_ENTRYUSER As String = "EntryUser"
    Public Const M_ITEMCATTYPE_ENTRYDATE As String = "EntryDate"
    Public Const M_ITEMCATTYPE_UPDATEUSER As String = "UpdateUser"
    Public Const M_ITEMCATTYPE_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_ITEMGRP"
    ''' <summary>
    ''' I_ItemGroup's key is "ItemGroupID". I_ItemGrouping, T_PromoItemGroupBuy and
    ''' T_PromoItemGroupGet use the same string.
    ''' </summary>
    Public Const TB_M_ITEMGRP As String = "I_ItemGroup"

    ''-- Field
    Public Const M_ITEMGRP_ID As String = "ItemGroupID"
    Public Const M_ITEMGRP_NAME As String = "ItemGroupName"
    Public Const M_ITEMGRP_ENTRYUSER As String = "EntryUser"
    Public Const M_ITEMGRP_ENTRYDATE As String = "EntryDate"
    Public Const M_ITEMGRP_UPDATEUSER As String = "UpdateUser"
    Public Const M_ITEMGRP_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_ITEMGRPING"
    Public Const TB_M_ITEMGRPING As String = "I_ItemGrouping"

    ''-- Field
    Public Const M_ITEMGRPING_IDITEMGRP As String = "ItemGroupID"
    Public Const M_ITEMGRPING_IDITEM As String = "ItemId"
    Public Const M_ITEMGRPING_UPDATEUSER As String = "UpdateUser"
    Public Const M_ITEMGRPING_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "M_BOM"
    ''' <summary>
    ''' I_BOM stores the source item as "ItemIDSrc", with "QtySrc" and "UOMSrc". S_POSBOM and
    ''' T_ProductionDetail spell the source column "ItemIDSource", so the recipe table and the
    ''' movement tables use different strings for it.
    ''' </summary>
    Public Const TB_M_BOM As String = "I_BOM"

    ''-- Field
    Public Const M_BOM_IDITEM As String = "ItemID"
    ''' <summary>
    ''' Each I_BOM row pairs a produced item ("ItemID", "Qty", "UOM") with a source item
    ''' ("ItemIDSrc", "QtySrc", "UOMSrc"), so one row holds a quantity and unit on each side.
    ''' </summary>
    Public Const M_BOM_IDITEMSRC As String = "ItemIDSrc"
    Public Const M_BOM_QTY As String = "Qty"
    Public Const M_BOM_UOM As String = "UOM"
    Public Const M_BOM_QTYSRC As String = "QtySrc"
    Public Const M_BOM_UOMSRC As String = "UOMSrc"
    Public Const M_BOM_UPDATEUSER As String = "UpdateUser"
    Public Const M_BOM_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "S_POS"
    ''' <summary>
    ''' S_POS is the sale header. S_POSDetail, S_POSPaymentMethod, S_POSPromo and S_POSBOM all carry
    ''' "POSNo", and all but S_POSPromoDetail carry "POSDate" as well. "POSNo" is also on
    ''' T_BPPPayment, the top-up table and M_Coupon.
    ''' </summary>
    Public Const TB_S_POS As String = "S_POS"

    ''-- Field
    Public Const S_POS_POSNO As String = "POSNo"
    ''' <summary>
    ''' S_POS_STS and S_BPP_STS hold just "Sts". S_POSHistory uses "Status" instead, so the header
    ''' and history status columns cannot share a constant.
    ''' </summary>
    Public Const S_POS_STS As String = "Sts"
    Public Const S_POS_BRANCHID As String = "BranchId"
    Public Const S_POS_POSDATE As String = "POSDate"
    ''' <summary>
    ''' S_POS keeps a date column ("POSDate") and a date-time column ("POSDateTime"). The detail and
    ''' payment tables carry only "POSDate".
    ''' </summary>
    Public Const S_POS_POSDATETIME As String = "POSDateTime"
    Public Const S_POS_CASHIERID As String = "CashierID"
    Public Const S_POS_SHIFTID As String = "ShiftID"
    Public Const S_POS_USERID As String = "UserID"
    ''' <summary>
    ''' The group member and member names are stored on the sale header beside their IDs, under the
    ''' same strings as in M_GroupMember and M_Member ("GroupMemberName", "MemberName").
    ''' </summary>
    Public Const S_POS_MBRGRPID As String = "GroupMemberID"
    Public Const S_POS_MBRGRPNAME As String = "GroupMemberName"
    Public Const S_POS_MEMBERID As String = "MemberID"
    Public Const S_POS_MEMBERNAME As String = "MemberName"
    Public Const S_POS_REMARK As String = "Remark"
    ''' <summary>
    ''' "TotalDiscountAmount" is spelled out on S_POS and S_BPP, while T_Shift has
    ''' "TotalDiscAmount". "TotalTaxAmount" is the same on all three.
    ''' </summary>
    Public Const S_POS_TOTDISCAMOUNT As String = "TotalDiscountAmount"
    Public Const S_POS_TOTTAXAMOUNT As String = "TotalTaxAmount"
    Public Const S_POS_TOTTRANSAMOUNT As String = "TotalTransaction"
    ''' <summary>
    ''' S_POS keeps a rate and an amount for both service charge and PB1, four columns in all.
    ''' </summary>
    Public Const S_POS_SERVICERATE As String = "ServiceChargeRate"
    Public Const S_POS_SERVICEAMOUNT As String = "ServiceChargeAmount"
    Public Const S_POS_PB1RATE As String = "PB1Rate"
    Public Const S_POS_PB1AMOUNT As String = "PB1Amount"
    Public Const S_POS_TOTSTRUCT As String = "TotalStruct"
    Public Const S_POS_EXTRACHARGE As String = "ExtraCharge"
    Public Const S_POS_PAYMENT As String = "Payment"
    Public Const S_POS_CHANGE As String = "Change"
    Public Const S_POS_TRANSCOUNT As String = "TransactionCount"
    ''' <summary>
    ''' "CouponNo" and "CouponGroupID" are the same strings as M_COUPON_NO and M_COUPON_GROUPID.
    ''' </summary>
    Public Const S_POS_COUPONNO As String = "CouponNo"
    Public Const S_POS_COUPONGROUPID As String = "CouponGroupID"

#End Region

#Region "S_POSDetail"
    ''' <summary>
    ''' S_POSDetail has its own "ID" column besides "POSNo" and "POSDate". "Subtotal" here has a
    ''' lower-case t, while the PO, GR, SO and DO detail tables use "SubTotal".
    ''' </summary>
    Public Const TB_S_POSDET As String = "S_POSDetail"

    ''-- Field
    Public Const S_POSDET_ID As String = "ID"
    Public Const S_POSDET_POSNO As String = "POSNo"
    Public Const S_POSDET_POSDATE As String = "POSDate"
    Public Const S_POSDET_ITEMID As String = "ItemID"
    Public Const S_POSDET_ITEMNAME As String = "ItemName"
    Public Const S_POSDET_UOM As String = "UOM"
    Public Const S_POSDET_QTY As String = "Qty"
    ''' <summary>
    ''' S_POSDetail records "COGS" per line. "SLocID" and "ExpireDate" further down are the same
    ''' strings used on the stock and inventory detail tables.
    ''' </summary>
    Public Const S_POSDET_COGS As String = "COGS"
    Public Const S_POSDET_PRICE As String = "Price"
    Public Const S_POSDET_TAXRATE As String = "TaxRate"
    Public Const S_POSDET_TAXAMOUNT As String = "TaxAmount"
    Public Const S_POSDET_DISCOUNT As String = "Discount"
    Public Const S_POSDET_SUBTOTAL As String = "Subtotal"
    ''' <summary>
    ''' "TopUpNo" is the same string as the top-up table's number column. S_POSHistory also carries
    ''' it.
    ''' </summary>
    Public Const S_POSDET_TOPUPNO As String = "TopUpNo"
    Public Const S_POSDET_SLOCID As String = "SLocID"
    Public Const S_POSDET_EXPDATE As String = "ExpireDate"
    ''' <summary>
    ''' The constant name S_POSDET_StatusItem is in mixed case. Refer to it with that exact
    ''' capitalisation for readability, although Visual Basic identifiers are not case-sensitive.
    ''' </summary>
    Public Const S_POSDET_StatusItem As String = "StatusItem"
#End Region

#Region "S_POSHistory"
    ''' <summary>
    ''' Each history row carries header fields (branch, cashier, shift, member, coupon) beside item
    ''' fields. It also has Status, POSType and QueueNo, which S_POS and S_POSDetail have no
    ''' constants for.
    ''' </summary>
    Public Const TB_S_POSHIS As String = "S_POSHistory"

    ''-- Field
    Public Const S_POSHIS_ID As String = "ID"
    ''' <summary>
    ''' S_POSHistory has no Discount, SLocID or ExpireDate constants, though S_POSDetail has all
    ''' three. The history row carries only the columns declared here.
    ''' </summary>
    Public Const S_POSHIS_POSNO As String = "POSNo"
    Public Const S_POSHIS_POSDATE As String = "POSDate"
    Public Const S_POSHIS_POSDATETIME As String = "POSDateTime"
    Public Const S_POSHIS_BRANCHID As String = "BranchId"
    Public Const S_POSHIS_CASHIERID As String = "CashierID"
    Public Const S_POSHIS_SHIFTID As String = "ShiftID"
    Public Const S_POSHIS_USERID As String = "UserID"
    Public Const S_POSHIS_ITEMID As String = "ItemID"
    Public Const S_POSHIS_ITEMNAME As String = "ItemName"
    Public Const S_POSHIS_UOM As String = "UOM"
    Public Const S_POSHIS_QTY As String = "Qty"
    Public Const S_POSHIS_COGS As String = "COGS"
    Public Const S_POSHIS_PRICE As String = "Price"
    Public Const S_POSHIS_TAXRATE As String = "TaxRate"
    Public Const S_POSHIS_TAXAMOUNT As String = "TaxAmount"
    ''' <summary>
    ''' "Subtotal" with a lower-case t matches S_POSDetail and S_BPPDetail but not "SubTotal" on the
    ''' purchase and sales document details.
    ''' </summary>
    Public Const S_POSHIS_SUBTOTAL As String = "Subtotal"
    Public Const S_POSHIS_STATUS As String = "Status"
    Public Const S_POSHIS_POSTYPE As String = "POSType"
    Public Const S_POSHIS_MBRGRPID As String = "GroupMemberID"
    Public Const S_POSHIS_MBRGRPNAME As String = "GroupMemberName"
    Public Const S_POSHIS_MEMBERID As String = "MemberID"
    Public Const S_POSHIS_MEMBERNAME As String = "MemberName"
    Public Const S_POSHIS_QUEUENO As String = "QueueNo"
    Public Const S_POSHIS_REMARK As String = "Remark"
    Public Const S_POSHIS_TOPUPNO As String = "TopUpNo"
    Public Const S_POSHIS_COUPONNO As String = "CouponNo"
    Public Const S_POSHIS_COUPONGROUPID As String = "CouponGroupID"
#End Region

#Region "S_POSPaymentMethod"
    ''' <summary>
    ''' S_POSPaymentMethod adds "RefNo" and "ExtraChargeRate" to the columns that T_ShiftPayment
    ''' has, and keys each line by its own "ID" with "POSNo".
    ''' </summary>
    Public Const TB_S_POSPAY As String = "S_POSPaymentMethod"

    ''-- Field
    Public Const S_POSPAY_ID As String = "ID"
    Public Const S_POSPAY_POSNO As String = "POSNo"
    Public Const S_POSPAY_POSDATE As String = "POSDate"
    Public Const S_POSPAY_PAYMENTMETHOD As String = "PaymentMethod"
    Public Const S_POSPAY_REFNO As String = "RefNo"
    Public Const S_POSPAY_EDCID As String = "EDCId"
    Public Const S_POSPAY_CARDNO As String = "CardNo"
    Public Const S_POSPAY_CARDTYPE As String = "CardType"
    Public Const S_POSPAY_VERIFYNO As String = "VerifyNo"
    Public Const S_POSPAY_AMOUNT As String = "Amount"
    ''' <summary>
    ''' The rate constant ends in RATE and the amount constant in AMT, while the column strings are
    ''' "ExtraChargeRate" and "ExtraChargeAmount". The header's single "ExtraCharge" column is a
    ''' separate string.
    ''' </summary>
    Public Const S_POSPAY_EXTRACHARGERATE As String = "ExtraChargeRate"
    Public Const S_POSPAY_EXTRACHARGEAMT As String = "ExtraChargeAmount"
    Public Const S_POSPAY_TOTALAMOUNT As String = "TotalAmount"
#End Region

#Region "S_POSPromo"
    ''' <summary>
    ''' S_POSPromo records one row per applied promo with its own "ID". S_POSPromoDetail's ID
    ''' constant holds the same "ID" string, and it adds "IDDetail" for its own line number.
    ''' </summary>
    Public Const TB_S_POSPROMO As String = "S_POSPromo"

    ''-- Field
    Public Const S_POSPROMO_ID As String = "ID"
    Public Const S_POSPROMO_POSNO As String = "POSNo"
    Public Const S_POSPROMO_POSDATE As String = "POSDate"
    Public Const S_POSPROMO_PROMONO As String = "PromoNo"
    Public Const S_POSPROMO_PROMONAME As String = "PromoName"
    Public Const S_POSPROMO_PROMOTYPE As String = "PromoType"
    Public Const S_POSPROMO_QTY As String = "Qty"
    Public Const S_POSPROMO_AMOUNT As String = "Amount"
#End Region

#Region "S_POSPromoDetail"
    Public Const TB_S_POSPROMODET As String = "S_POSPromoDetail"

    ''-- Field
    Public Const S_POSPROMODET_IDDETAIL As String = "IDDetail"
    Public Const S_POSPROMODET_ID As String = "ID"
    Public Const S_POSPROMODET_POSNO As String = "POSNo"
    Public Const S_POSPROMODET_PROMONO As String = "PromoNo"
    Public Const S_POSPROMODET_ITEMID As String = "ItemID"
    Public Const S_POSPROMODET_ITEMNAME As String = "ItemName"
    Public Const S_POSPROMODET_UOM As String = "UOM"
    Public Const S_POSPROMODET_QTY As String = "Qty"
    Public Const S_POSPROMODET_DISCRATE As String = "DiscRate"
    Public Const S_POSPROMODET_PRICE As String = "Price"
#End Region

#Region "S_POSBOM"
    ''' <summary>
    ''' S_POSBOM and T_ProductionDetail share "ItemIDSource", "ItemNameSource", "BaseQty", "Qty",
    ''' "UOM", "SLocID" and "ExpireDate". S_POSBOM keeps "ItemID" for the sold item as well.
    ''' </summary>
    Public Const TB_S_POSBOM As String = "S_POSBOM"

    ''-- Field
    Public Const S_POSBOM_ID As String = "ID"
    Public Const S_POSBOM_POSNO As String = "POSNo"
    Public Const S_POSBOM_POSDATE As String = "POSDate"
    Public Const S_POSBOM_ITEMID As String = "ItemID"
    Public Const S_POSBOM_ITEMIDSOURCE As String = "ItemIDSource"
    Public Const S_POSBOM_ITEMNAMESOURCE As String = "ItemNameSource"
    Public Const S_POSBOM_BASEQTY As String = "BaseQty"
    Public Const S_POSBOM_QTY As String = "Qty"
    Public Const S_POSBOM_UOM As String = "UOM"
    Public Const S_POSBOM_SLOCID As String = "SLocID"
    Public Const S_POSBOM_EXPDATE As String = "ExpireDate"
#End Region

#Region "I_PROMOPRIORITY"
    ''' <summary>
    ''' The constant name says PROMOPRIORITY, but the table it names is I_PromoType.
    ''' </summary>
    Public Const TB_I_PROMOPRIORITY As String = "I_PromoType"

    ''-- Field
    Public Const I_PROMOPRIORITY_PROMOTYPE As String = "PromoType"
    ''' <summary>
    ''' I_PromoType carries only "PromoType" and "Priority". "PromoType" is the same string as
    ''' S_POSPROMO_PROMOTYPE.
    ''' </summary>
    Public Const I_PROMOPRIORITY_PRIORITY As String = "Priority"
#End Region

#Region "T_PROMO"
    ''' <summary>
    ''' The four effective date and time columns appear on T_Promo, on T_PromoBranch and again on
    ''' each rule table below. Each table keeps its own copy. T_PromoMultiLevelPriceDet has none of
    ''' them.
    ''' </summary>
    Public Const TB_T_PROMO As String = "T_Promo"

    ''-- Field
    Public Const T_PROMO_NO As String = "PromoNo"
    ''' <summary>
    ''' "PromoName" appears on T_Promo and S_POSPromo. "PromoStructName" exists only on T_Promo.
    ''' </summary>
    Public Const T_PROMO_NAME As String = "PromoName"
    Public Const T_PROMO_STRUCTNAME As String = "PromoStructName"
    Public Const T_PROMO_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMO_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMO_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMO_EFFTIMETO As String = "EffectiveTimeTo"
    ''' <summary>
    ''' T_Promo has a separate column for each weekday. A check of whether a promo runs on a given
    ''' day reads the one column for that day, using the T_PROMO_ day constants, not
    ''' M_BranchDetail's.
    ''' </summary>
    Public Const T_PROMO_SUNDAY As String = "Sunday"
    Public Const T_PROMO_MONDAY As String = "Monday"
    Public Const T_PROMO_TUESDAY As String = "Tuesday"
    Public Const T_PROMO_WEDNESDAY As String = "Wednesday"
    Public Const T_PROMO_THURSDAY As String = "Thursday"
    Public Const T_PROMO_FRIDAY As String = "Friday"
    Public Const T_PROMO_SATURDAY As String = "Saturday"
    ''' <summary>
    ''' The column string for MAXMULTIPLIER is not spelled like its constant name. Search for it by
    ''' the stored string.
    ''' </summary>
    Public Const T_PROMO_MAXMULTIPLIER As String = "MaksimalKelipatan"
    Public Const T_PROMO_REMARK As String = "Remark"
    ''' <summary>
    ''' T_Promo holds one "ZoneID" and one "GroupMemberID" per promo row. Per-branch scope is in
    ''' T_PromoBranch, keyed by "PromoNo" and "BranchID".
    ''' </summary>
    Public Const T_PROMO_ZONEID As String = "ZoneID"
    Public Const T_PROMO_MBRGRPID As String = "GroupMemberID"
    Public Const T_PROMO_ENTRYUSER As String = "EntryUser"
    Public Const T_PROMO_ENTRYDATE As String = "EntryDate"
    Public Const T_PROMO_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMO_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOBRANCH"
    ''' <summary>
    ''' T_PromoBranch uses "BranchID" with a capital D, while M_Branch's key is "BranchId".
    ''' </summary>
    Public Const TB_T_PROMOBRANCH As String = "T_PromoBranch"

    ''-- Field
    Public Const T_PROMOBRANCH_PROMONO As String = "PromoNo"
    Public Const T_PROMOBRANCH_IDBRANCH As String = "BranchID"
    Public Const T_PROMOBRANCH_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMOBRANCH_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMOBRANCH_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMOBRANCH_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMOBRANCH_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOBRANCH_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMODISC"
    ''' <summary>
    ''' T_PromoDiscount stores a rate as "DiscountRate" per "DetailNo" line. T_PromoDiscountAmount
    ''' stores a fixed "DiscountAmount" in the same position.
    ''' </summary>
    Public Const TB_T_PROMODISC As String = "T_PromoDiscount"

    ''-- Field
    Public Const T_PROMODISC_DETAILNO As String = "DetailNo"
    Public Const T_PROMODISC_PROMONO As String = "PromoNo"
    Public Const T_PROMODISC_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMODISC_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMODISC_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMODISC_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMODISC_ITEMID As String = "ItemID"
    Public Const T_PROMODISC_ITEMNAME As String = "ItemName"
    Public Const T_PROMODISC_UOM As String = "UOM"
    Public Const T_PROMODISC_QTY As String = "Qty"
    Public Const T_PROMODISC_DISCRATE As String = "DiscountRate"
    Public Const T_PROMODISC_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMODISC_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMODISCAMOUNT"
    Public Const TB_T_PROMODISCAMOUNT As String = "T_PromoDiscountAmount"

    ''-- Field
    Public Const T_PROMODISAMOUNTC_DETAILNO As String = "DetailNo"
    ''' <summary>
    ''' The DetailNo constant just above is spelled T_PROMODISAMOUNTC_DETAILNO, not with the
    ''' T_PROMODISCAMOUNT_ prefix the rest of this region uses. Code must refer to it by that exact
    ''' name.
    ''' </summary>
    Public Const T_PROMODISCAMOUNT_PROMONO As String = "PromoNo"
    Public Const T_PROMODISCAMOUNT_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMODISCAMOUNT_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMODISCAMOUNT_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMODISCAMOUNT_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMODISCAMOUNT_ITEMID As String = "ItemID"
    Public Const T_PROMODISCAMOUNT_ITEMNAME As String = "ItemName"
    Public Const T_PROMODISCAMOUNT_UOM As String = "UOM"
    Public Const T_PROMODISCAMOUNT_QTY As String = "Qty"
    ''' <summary>
    ''' "DiscountAmount" is spelled out here, while document headers and details use "DiscAmount". A
    ''' promo amount and a document discount are kept under different strings.
    ''' </summary>
    Public Const T_PROMODISCAMOUNT_DISCAMOUNT As String = "DiscountAmount"
    Public Const T_PROMODISCAMOUNT_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMODISCAMOUNT_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOMULTILEVELPRICE"
    ''' <summary>
    ''' T_PromoMultiLevelPrice has no Qty or Price column. The price levels sit in
    ''' T_PromoMultiLevelPriceDet, where "Qty" and "Price" are stored against the same "DetailNo",
    ''' "PromoNo" and "ItemID" strings.
    ''' </summary>
    Public Const TB_T_PROMOMLP As String = "T_PromoMultiLevelPrice"

    ''-- Field
    Public Const T_PROMOMLP_DETAILNO As String = "DetailNo"
    Public Const T_PROMOMLP_PROMONO As String = "PromoNo"
    Public Const T_PROMOMLP_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMOMLP_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMOMLP_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMOMLP_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMOMLP_ITEMID As String = "ItemID"
    Public Const T_PROMOMLP_ITEMNAME As String = "ItemName"
    Public Const T_PROMOMLP_UOM As String = "UOM"
    Public Const T_PROMOMLP_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOMLP_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOMULTILEVELPRICEDET"
    Public Const TB_T_PROMOMLPDET As String = "T_PromoMultiLevelPriceDet"

    ''-- Field
    Public Const T_PROMOMLPDET_DETAILNO As String = "DetailNo"
    Public Const T_PROMOMLPDET_PROMONO As String = "PromoNo"
    Public Const T_PROMOMLPDET_ITEMID As String = "ItemID"
    ''' <summary>
    ''' Each T_PromoMultiLevelPriceDet row pairs one "Qty" with one "Price", so several rows with
    ''' the same DetailNo hold several levels. The Det table has no ItemName or UOM columns.
    ''' </summary>
    Public Const T_PROMOMLPDET_QTY As String = "Qty"
    Public Const T_PROMOMLPDET_PRICE As String = "Price"
    Public Const T_PROMOMLPDET_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOMLPDET_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOBUY"
    ''' <summary>
    ''' T_PromoItemBuy and T_PromoItemGet have identical column strings, so only the table name
    ''' tells a buy line from a get line.
    ''' </summary>
    Public Const TB_T_PROMOBUY As String = "T_PromoItemBuy"

    ''-- Field
    Public Const T_PROMOBUY_DETAILNO As String = "DetailNo"
    Public Const T_PROMOBUY_PROMONO As String = "PromoNo"
    Public Const T_PROMOBUY_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMOBUY_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMOBUY_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMOBUY_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMOBUY_ITEMID As String = "ItemID"
    Public Const T_PROMOBUY_ITEMNAME As String = "ItemName"
    Public Const T_PROMOBUY_UOM As String = "UOM"
    Public Const T_PROMOBUY_QTY As String = "Qty"
    Public Const T_PROMOBUY_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOBUY_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOGET"
    Public Const TB_T_PROMOGET As String = "T_PromoItemGet"

    ''-- Field
    Public Const T_PROMOGET_DETAILNO As String = "DetailNo"
    Public Const T_PROMOGET_PROMONO As String = "PromoNo"
    Public Const T_PROMOGET_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMOGET_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMOGET_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMOGET_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMOGET_ITEMID As String = "ItemID"
    Public Const T_PROMOGET_ITEMNAME As String = "ItemName"
    Public Const T_PROMOGET_UOM As String = "UOM"
    Public Const T_PROMOGET_QTY As String = "Qty"
    Public Const T_PROMOGET_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOGET_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOBUYGRP"
    ''' <summary>
    ''' The group buy and get tables replace ItemID and ItemName with "ItemGroupID" and
    ''' "ItemGroupName", the same strings as in I_ItemGroup. They keep "UOM" and "Qty".
    ''' </summary>
    Public Const TB_T_PROMOBUYGRP As String = "T_PromoItemGroupBuy"

    ''-- Field
    Public Const T_PROMOBUYGRP_DETAILNO As String = "DetailNo"
    Public Const T_PROMOBUYGRP_PROMONO As String = "PromoNo"
    Public Const T_PROMOBUYGRP_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMOBUYGRP_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMOBUYGRP_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMOBUYGRP_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMOBUYGRP_ITEMGRPID As String = "ItemGroupID"
    Public Const T_PROMOBUYGRP_ITEMGRPNAME As String = "ItemGroupName"
    Public Const T_PROMOBUYGRP_UOM As String = "UOM"
    Public Const T_PROMOBUYGRP_QTY As String = "Qty"
    Public Const T_PROMOBUYGRP_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOBUYGRP_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOGETGRP"
    Public Const TB_T_PROMOGETGRP As String = "T_PromoItemGroupGet"

    ''-- Field
    Public Const T_PROMOGETGRP_DETAILNO As String = "DetailNo"
    Public Const T_PROMOGETGRP_PROMONO As String = "PromoNo"
    Public Const T_PROMOGETGRP_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMOGETGRP_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMOGETGRP_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMOGETGRP_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMOGETGRP_ITEMGRPID As String = "ItemGroupID"
    Public Const T_PROMOGETGRP_ITEMGRPNAME As String = "ItemGroupName"
    Public Const T_PROMOGETGRP_UOM As String = "UOM"
    Public Const T_PROMOGETGRP_QTY As String = "Qty"
    Public Const T_PROMOGETGRP_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOGETGRP_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOBUNDLING"
    ''' <summary>
    ''' T_PromoBundling holds one "Amount" per DetailNo. The items in the bundle are in
    ''' T_PromoBundlingDetail, which shares "DetailNo" and "PromoNo" with it.
    ''' </summary>
    Public Const TB_T_PROMOBUNDLING As String = "T_PromoBundling"

    ''-- Field
    Public Const T_PROMOBUNDLING_DETAILNO As String = "DetailNo"
    Public Const T_PROMOBUNDLING_PROMONO As String = "PromoNo"
    Public Const T_PROMOBUNDLING_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMOBUNDLING_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMOBUNDLING_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMOBUNDLING_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMOBUNDLING_AMOUNT As String = "Amount"
    Public Const T_PROMOBUNDLING_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOBUNDLING_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOBUNDLINGDET"
    Public Const TB_T_PROMOBUNDLINGDET As String = "T_PromoBundlingDetail"

    ''-- Field
    Public Const T_PROMOBUNDLINGDET_DETAILNO As String = "DetailNo"
    Public Const T_PROMOBUNDLINGDET_PROMONO As String = "PromoNo"
    Public Const T_PROMOBUNDLINGDET_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMOBUNDLINGDET_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMOBUNDLINGDET_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMOBUNDLINGDET_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMOBUNDLINGDET_ITEMID As String = "ItemID"
    Public Const T_PROMOBUNDLINGDET_ITEMNAME As String = "ItemName"
    Public Const T_PROMOBUNDLINGDET_UOM As String = "UOM"
    Public Const T_PROMOBUNDLINGDET_QTY As String = "Qty"
    Public Const T_PROMOBUNDLINGDET_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOBUNDLINGDET_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOPURCHASE"
    ''' <summary>
    ''' T_PromoPurchase and T_PromoPurchaseSpecPrice have the same columns, except that the
    ''' SpecPrice table adds "Price".
    ''' </summary>
    Public Const TB_T_PROMOPUR As String = "T_PromoPurchase"

    ''-- Field
    Public Const T_PROMOPUR_DETAILNO As String = "DetailNo"
    Public Const T_PROMOPUR_PROMONO As String = "PromoNo"
    Public Const T_PROMOPUR_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMOPUR_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMOPUR_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMOPUR_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMOPUR_ITEMID As String = "ItemID"
    Public Const T_PROMOPUR_ITEMNAME As String = "ItemName"
    Public Const T_PROMOPUR_UOM As String = "UOM"
    Public Const T_PROMOPUR_QTY As String = "Qty"
    Public Const T_PROMOPUR_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOPUR_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOPURSPECPRICE"
    Public Const TB_T_PROMOPURSPECPRICE As String = "T_PromoPurchaseSpecPrice"

    ''-- Field
    Public Const T_PROMOPURSPECPRICE_DETAILNO As String = "DetailNo"
    Public Const T_PROMOPURSPECPRICE_PROMONO As String = "PromoNo"
    Public Const T_PROMOPURSPECPRICE_EFFDATEFROM As String = "EffectiveDateFrom"
    Public Const T_PROMOPURSPECPRICE_EFFDATETO As String = "EffectiveDateTo"
    Public Const T_PROMOPURSPECPRICE_EFFTIMEFROM As String = "EffectiveTimeFrom"
    Public Const T_PROMOPURSPECPRICE_EFFTIMETO As String = "EffectiveTimeTo"
    Public Const T_PROMOPURSPECPRICE_ITEMID As String = "ItemID"
    Public Const T_PROMOPURSPECPRICE_ITEMNAME As String = "ItemName"
    Public Const T_PROMOPURSPECPRICE_UOM As String = "UOM"
    Public Const T_PROMOPURSPECPRICE_QTY As String = "Qty"
    Public Const T_PROMOPURSPECPRICE_PRICE As String = "Price"
    Public Const T_PROMOPURSPECPRICE_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOPURSPECPRICE_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PROMOLIMIT"
    ''' <summary>
    ''' The limit tables pair a limit column with a count column: T_PromoLimit per promo,
    ''' T_PromoMemberLimit per promo and member, and T_PromoGroupMemberLimit per promo and group
    ''' member.
    ''' </summary>
    Public Const TB_T_PROMOLIMIT As String = "T_PromoLimit"

    ''-- Field
    Public Const T_PROMOLIMIT_PROMONO As String = "PromoNo"
    ''' <summary>
    ''' "PromoLimit" and "PromoCount" are paired on T_PromoLimit. The member and group member tables
    ''' use longer strings for their own limit and count columns.
    ''' </summary>
    Public Const T_PROMOLIMIT_LIMIT As String = "PromoLimit"
    Public Const T_PROMOLIMIT_COUNT As String = "PromoCount"
    Public Const T_PROMOLIMIT_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOLIMIT_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "V_PROMOLIMIT"
    ''' <summary>
    ''' vPromoLimit and vPromoMemberLimit are declared here with no column constants of their own.
    ''' </summary>
    Public Const V_PROMOLIMIT As String = "vPromoLimit"
#End Region

#Region "T_PROMOMBRLIMIT"
    Public Const TB_T_PROMOMBRLIMIT As String = "T_PromoMemberLimit"

    ''-- Field
    Public Const T_PROMOMBRLIMIT_PROMONO As String = "PromoNo"
    Public Const T_PROMOMBRLIMIT_MEMBERID As String = "MemberID"
    ''' <summary>
    ''' The member limit pair is "PromoMemberLimit" and "PromoMemberCount". The view
    ''' vPromoMemberDetail reports its count as "PromoCount", the same string as T_PROMOLIMIT_COUNT,
    ''' not "PromoMemberCount".
    ''' </summary>
    Public Const T_PROMOMBRLIMIT_LIMIT As String = "PromoMemberLimit"
    Public Const T_PROMOMBRLIMIT_COUNT As String = "PromoMemberCount"
    Public Const T_PROMOMBRLIMIT_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOMBRLIMIT_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "V_PROMOMBRLIMIT"
    Public Const V_PROMOMBRLIMIT As String = "vPromoMemberLimit"
#End Region

#Region "V_PROMOMBRDETAIL"
    Public Const V_PROMOMBRDETAIL As String = "vPromoMemberDetail"
    ''' <summary>
    ''' These T_-prefixed names go with the vPromoMemberDetail view named just above.
    ''' </summary>
    Public Const T_PROMOMBRDETAIL_PROMONO As String = "PromoNo"
    ''' <summary>
    ''' vPromoMemberDetail carries "BranchID", which T_PromoMemberLimit has no constant for.
    ''' Per-branch member counts can be read only from the view.
    ''' </summary>
    Public Const T_PROMOMBRDETAIL_MEMBERID As String = "MemberID"
    Public Const T_PROMOMBRDETAIL_BRANCHID As String = "BranchID"
    Public Const T_PROMOMBRDETAIL_COUNT As String = "PromoCount"
#End Region

#Region "T_PROMOGRPMLIMIT"
    Public Const TB_T_PROMOGRPMLIMIT As String = "T_PromoGroupMemberLimit"

    ''-- Field
    Public Const T_PROMOGRPMLIMIT_PROMONO As String = "PromoNo"
    ''' <summary>
    ''' The group member limit table uses "GroupMemberID", the same string as M_GroupMember's key.
    ''' Its limit and count strings are "PromoGroupMemberLimit" and "PromoGroupMemberCount".
    ''' </summary>
    Public Const T_PROMOGRPMLIMIT_GRPMID As String = "GroupMemberID"
    Public Const T_PROMOGRPMLIMIT_LIMIT As String = "PromoGroupMemberLimit"
    Public Const T_PROMOGRPMLIMIT_COUNT As String = "PromoGroupMemberCount"
    Public Const T_PROMOGRPMLIMIT_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOGRPMLIMIT_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "TB_T_PROMOCOUPONGRP"
    ''' <summary>
    ''' T_PromoCouponGroup links a promo by "PromoNo" to a "CouponGroupID", the key string of
    ''' M_CouponGroup.
    ''' </summary>
    Public Const TB_T_PROMOCOUPONGRP As String = "T_PromoCouponGroup"

    ''-- Field
    Public Const T_PROMOCOUPONGRP_PROMONO As String = "PromoNo"
    Public Const T_PROMOCOUPONGRP_GROUPID As String = "CouponGroupID"
    Public Const T_PROMOCOUPONGRP_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROMOCOUPONGRP_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_PO"
    Public Const TB_T_PO As String = "T_PO"

    ''-- Field
    Public Const T_PO_PONO As String = "PONo"
    ''' <summary>
    ''' T_PO holds three dates: "PODate", "ExpDate" and "DeliveryDate". T_SO has the same three
    ''' strings with "SODate".
    ''' </summary>
    Public Const T_PO_PODATE As String = "PODate"
    Public Const T_PO_EXPDATE As String = "ExpDate"
    Public Const T_PO_DELDATE As String = "DeliveryDate"
    Public Const T_PO_SUPPID As String = "SupplierID"
    ''' <summary>
    ''' The header has name columns ("SupplierName", "BranchName") beside the ID columns. T_GR,
    ''' T_PurchaseReturn, T_PInv and the sales headers do the same for their party and branch.
    ''' </summary>
    Public Const T_PO_SUPPNAME As String = "SupplierName"
    Public Const T_PO_BRANCHID As String = "BranchID"
    Public Const T_PO_BRANCHNAME As String = "BranchName"
    Public Const T_PO_DELADDR As String = "DelAddress"
    ''' <summary>
    ''' "StsFreeGoods" and "StsPartial" appear only on T_PO and T_SO.
    ''' </summary>
    Public Const T_PO_STSFREEGOODS As String = "StsFreeGoods"
    Public Const T_PO_STSPARTIAL As String = "StsPartial"
    Public Const T_PO_REMARK As String = "Remark"
    ''' <summary>
    ''' The header money columns run TotalTransaction, DiscRate, DiscAmount, DiscAmount1, TaxRate,
    ''' TaxAmount, FinalTotal. The return headers end in "FinalAmount" instead of "FinalTotal".
    ''' </summary>
    Public Const T_PO_TOTTRANS As String = "TotalTransaction"
    Public Const T_PO_DISCRATE As String = "DiscRate"
    ''' <summary>
    ''' DISCRATEAMT holds the column "DiscAmount" and DISCAMOUNT holds "DiscAmount1", so the
    ''' constant names and column strings do not line up. Pick by the column string. The same
    ''' pairing repeats in T_GR, T_PRET, T_PINVGR, T_PINVPRET, T_SO, T_DO, T_SRET, T_SINVDO and
    ''' T_SINVSRET.
    ''' </summary>
    Public Const T_PO_DISCRATEAMT As String = "DiscAmount"
    Public Const T_PO_DISCAMOUNT As String = "DiscAmount1"
    Public Const T_PO_TAXRATE As String = "TaxRate"
    Public Const T_PO_TAXAMOUNT As String = "TaxAmount"
    Public Const T_PO_FINALTOTAL As String = "FinalTotal"
    ''' <summary>
    ''' T_PO has "StsActive" and "StsPosted", each with its own user and date pair
    ''' ("PostedUser"/"PostedDate"), plus a closing pair ("ClosedUser"/"ClosedDate") that only T_PO
    ''' and T_SO carry.
    ''' </summary>
    Public Const T_PO_STSACTIVE As String = "StsActive"
    Public Const T_PO_STSPOSTED As String = "StsPosted"
    Public Const T_PO_ENTRYUSER As String = "EntryUser"
    Public Const T_PO_ENTRYDATE As String = "EntryDate"
    Public Const T_PO_UPDATEUSER As String = "UpdateUser"
    Public Const T_PO_UPDATEDATE As String = "UpdateDate"
    Public Const T_PO_POSTEDUSER As String = "PostedUser"
    Public Const T_PO_POSTEDDATE As String = "PostedDate"
    Public Const T_PO_CLOSEDUSER As String = "ClosedUser"
    Public Const T_PO_CLOSEDDATE As String = "ClosedDate"
#End Region

#Region "T_PODET"
    ''' <summary>
    ''' On T_PODetail, the DISCAMOUNT constant holds "DiscAmount", which on the T_PO header is the
    ''' DISCRATEAMT string. Detail lines also have two rates, "DiscRate1" and "DiscRate2", in place
    ''' of the header's single "DiscRate".
    ''' </summary>
    Public Const TB_T_PODET As String = "T_PODetail"

    ''-- Field
    Public Const T_PODET_ID As String = "ID"
    Public Const T_PODET_PONO As String = "PONo"
    Public Const T_PODET_ITEMID As String = "ItemID"
    Public Const T_PODET_ITEMNAME As String = "ItemName"
    Public Const T_PODET_UOM As String = "UOM"
    Public Const T_PODET_QTY As String = "Qty"
    Public Const T_PODET_PRICE As String = "Price"
    Public Const T_PODET_DISCRATE1 As String = "DiscRate1"
    Public Const T_PODET_DISCRATE2 As String = "DiscRate2"
    Public Const T_PODET_DISCAMOUNT As String = "DiscAmount"
    Public Const T_PODET_SUBTOTAL As String = "SubTotal"
#End Region

#Region "V_PODET"
    ''' <summary>
    ''' BaseUOM, BaseQty and Factor are named only on the view, not on T_PODetail.
    ''' </summary>
    Public Const V_PODET As String = "vPODetail"

    ''-- Field
    Public Const V_PODET_BASEUOM As String = "BaseUOM"
    Public Const V_PODET_BASEQTY As String = "BaseQty"
    Public Const V_PODET_FACTOR As String = "Factor"
#End Region

#Region "T_GR"
    ''' <summary>
    ''' T_GR points back to its order through "PONo" and "PODate", the T_PO strings.
    ''' </summary>
    Public Const TB_T_GR As String = "T_GR"

    ''-- Field
    Public Const T_GR_GRNO As String = "GRNo"
    Public Const T_GR_GRDATE As String = "GRDate"
    Public Const T_GR_SUPPID As String = "SupplierID"
    Public Const T_GR_SUPPNAME As String = "SupplierName"
    Public Const T_GR_BRANCHID As String = "BranchID"
    Public Const T_GR_BRANCHNAME As String = "BranchName"
    Public Const T_GR_PONO As String = "PONo"
    Public Const T_GR_PODATE As String = "PODate"
    ''' <summary>
    ''' "RefNo", "DeliveryBy", "VehicleNo" and "ReceiveBy" are the receipt's delivery columns.
    ''' T_PInvGR repeats them with the same strings, though its constant for "DeliveryBy" is named
    ''' DELIVERYBY, not DELIVERBY.
    ''' </summary>
    Public Const T_GR_REFNO As String = "RefNo"
    Public Const T_GR_DELIVERBY As String = "DeliveryBy"
    Public Const T_GR_VEHICLENO As String = "VehicleNo"
    Public Const T_GR_RECEIVEBY As String = "ReceiveBy"
    Public Const T_GR_REMARK As String = "Remark"
    Public Const T_GR_TOTTRANS As String = "TotalTransaction"
    Public Const T_GR_DISCRATE As String = "DiscRate"
    Public Const T_GR_DISCRATEAMT As String = "DiscAmount"
    Public Const T_GR_DISCAMOUNT As String = "DiscAmount1"
    Public Const T_GR_TAXRATE As String = "TaxRate"
    Public Const T_GR_TAXAMOUNT As String = "TaxAmount"
    Public Const T_GR_FINALTOTAL As String = "FinalTotal"
    Public Const T_GR_STSACTIVE As String = "StsActive"
    ''' <summary>
    ''' "StsPReturn" and "StsPInv" are separate status flags on T_GR. T_PurchaseReturn has "StsPInv"
    ''' too.
    ''' </summary>
    Public Const T_GR_STSPRETURN As String = "StsPReturn"
    Public Const T_GR_STSPINV As String = "StsPInv"
    Public Const T_GR_STSPOSTED As String = "StsPosted"
    Public Const T_GR_ENTRYUSER As String = "EntryUser"
    Public Const T_GR_ENTRYDATE As String = "EntryDate"
    Public Const T_GR_UPDATEUSER As String = "UpdateUser"
    Public Const T_GR_UPDATEDATE As String = "UpdateDate"
    Public Const T_GR_POSTEDUSER As String = "PostedUser"
    Public Const T_GR_POSTEDDATE As String = "PostedDate"
    ''' <summary>
    ''' The column string is "Consigment", the same spelling as the constant name. Search for that
    ''' exact spelling. "ConsBeginDate" and "ConsEndDate" follow it.
    ''' </summary>
    Public Const T_GR_CONSIGMENT As String = "Consigment"
    Public Const T_GR_CONSBEGINDATE As String = "ConsBeginDate"
    Public Const T_GR_CONSENDDATE As String = "ConsEndDate"
#End Region

#Region "T_GRDET"
    ''' <summary>
    ''' T_GRDetail has the same column strings as T_PODetail, except that its number column is
    ''' "GRNo".
    ''' </summary>
    Public Const TB_T_GRDET As String = "T_GRDetail"

    ''-- Field
    Public Const T_GRDET_ID As String = "ID"
    Public Const T_GRDET_GRNO As String = "GRNo"
    Public Const T_GRDET_ITEMID As String = "ItemID"
    Public Const T_GRDET_ITEMNAME As String = "ItemName"
    Public Const T_GRDET_UOM As String = "UOM"
    Public Const T_GRDET_QTY As String = "Qty"
    Public Const T_GRDET_PRICE As String = "Price"
    Public Const T_GRDET_DISCRATE1 As String = "DiscRate1"
    Public Const T_GRDET_DISCRATE2 As String = "DiscRate2"
    Public Const T_GRDET_DISCAMOUNT As String = "DiscAmount"
    Public Const T_GRDET_SUBTOTAL As String = "SubTotal"
#End Region

#Region "V_GRDET"
    Public Const V_GRDET As String = "vGRDetail"

    ''-- Field
    Public Const V_GRDET_BASEUOM As String = "BaseUOM"
    Public Const V_GRDET_BASEQTY As String = "BaseQty"
    Public Const V_GRDET_FACTOR As String = "Factor"
    ''' <summary>
    ''' These are declared in the vGRDetail region but use the T_GRDET prefix, and they carry the
    ''' "SLocID" and "ExpireDate" strings.
    ''' </summary>
    Public Const T_GRDET_SLOCID As String = "SLocID"
    Public Const T_GRDET_EXPDATE As String = "ExpireDate"
#End Region

#Region "V_RPTGRDETCONS"
    ''' <summary>
    ''' vRptGRDetailCons is declared with no column constants of its own.
    ''' </summary>
    Public Const V_RPTGRDETCONS As String = "vRptGRDetailCons"
#End Region

#Region "T_GRDETCONS"
    ''' <summary>
    ''' Unlike T_GRDetail, each line here carries its own BranchID and BranchName.
    ''' </summary>
    Public Const TB_T_GRDETCONS As String = "T_GRDetailCons"

    ''' <summary>
    ''' T_GRDetailCons has no "-- Field" marker, unlike most regions. Its lines have "Price" and
    ''' "SubTotal" but no discount columns.
    ''' </summary>
    Public Const T_GRDETCONS_ID As String = "ID"
    Public Const T_GRDETCONS_GRNO As String = "GRNo"
    Public Const T_GRDETCONS_ITEMID As String = "ItemID"
    Public Const T_GRDETCONS_ITEMNAME As String = "ItemName"
    Public Const T_GRDETCONS_UOM As String = "UOM"
    Public Const T_GRDETCONS_QTY As String = "Qty"
    Public Const T_GRDETCONS_PRICE As String = "Price"
    Public Const T_GRDETCONS_SUBTOTAL As String = "SubTotal"
    Public Const T_GRDETCONS_BRANCHID As String = "BranchID"
    Public Const T_GRDETCONS_BRANCHNAME As String = "BranchName"

#End Region

#Region "T_PRET"
    Public Const TB_T_PRET As String = "T_PurchaseReturn"

    ''-- Field
    Public Const T_PRET_PRETNO As String = "PRetNo"
    Public Const T_PRET_PRETDATE As String = "PRetDate"
    Public Const T_PRET_SUPPID As String = "SupplierID"
    Public Const T_PRET_SUPPNAME As String = "SupplierName"
    Public Const T_PRET_BRANCHID As String = "BranchID"
    Public Const T_PRET_BRANCHNAME As String = "BranchName"
    ''' <summary>
    ''' A purchase return records the receipt it comes from by "GRNo" and "GRDate", the T_GR
    ''' strings.
    ''' </summary>
    Public Const T_PRET_GRNO As String = "GRNo"
    Public Const T_PRET_GRDATE As String = "GRDate"
    Public Const T_PRET_TOTTRANS As String = "TotalTransaction"
    Public Const T_PRET_DISCRATE As String = "DiscRate"
    Public Const T_PRET_DISCRATEAMT As String = "DiscAmount"
    Public Const T_PRET_DISCAMOUNT As String = "DiscAmount1"
    Public Const T_PRET_TAXRATE As String = "TaxRate"
    Public Const T_PRET_TAXAMOUNT As String = "TaxAmount"
    ''' <summary>
    ''' T_PurchaseReturn and T_SalesReturn end in "FinalAmount", while PO, GR, SO and DO end in
    ''' "FinalTotal". A shared helper needs the right constant for each.
    ''' </summary>
    Public Const T_PRET_FINALAMOUNT As String = "FinalAmount"
    Public Const T_PRET_REMARK As String = "Remark"
    Public Const T_PRET_STSACTIVE As String = "StsActive"
    Public Const T_PRET_STSPINV As String = "StsPInv"
    Public Const T_PRET_STSPOSTED As String = "StsPosted"
    Public Const T_PRET_ENTRYUSER As String = "EntryUser"
    Public Const T_PRET_ENTRYDATE As String = "EntryDate"
    Public Const T_PRET_UPDATEUSER As String = "UpdateUser"
    Public Const T_PRET_UPDATEDATE As String = "UpdateDate"
    Public Const T_PRET_POSTEDUSER As String = "PostedUser"
    Public Const T_PRET_POSTEDDATE As String = "PostedDate"
#End Region

#Region "T_PRETDET"
    ''' <summary>
    ''' Return detail lines have a single "DiscRate", and their line total is "DetailAmount" rather
    ''' than "SubTotal". They also carry "SLocID" and "ExpireDate", which T_PODetail and T_GRDetail
    ''' do not.
    ''' </summary>
    Public Const TB_T_PRETDET As String = "T_PurchaseReturnDetail"

    ''-- Field
    Public Const T_PRETDET_ID As String = "ID"
    Public Const T_PRETDET_PRETNO As String = "PRetNo"
    Public Const T_PRETDET_ITEMID As String = "ItemID"
    Public Const T_PRETDET_ITEMNAME As String = "ItemName"
    Public Const T_PRETDET_UOM As String = "UOM"
    Public Const T_PRETDET_QTY As String = "Qty"
    Public Const T_PRETDET_PRICE As String = "Price"
    Public Const T_PRETDET_DISCRATE As String = "DiscRate"
    Public Const T_PRETDET_DISCAMOUNT As String = "DiscAmount"
    Public Const T_PRETDET_DETAMOUNT As String = "DetailAmount"
    Public Const T_PRETDET_SLOCID As String = "SLocID"
    Public Const T_PRETDET_EXPDATE As String = "ExpireDate"
#End Region

#Region "T_PINV"
    Public Const TB_T_PINV As String = "T_PInv"

    ''-- Field
    Public Const T_PINV_PINVNO As String = "PInvNo"
    Public Const T_PINV_PINVDATE As String = "PInvDate"
    Public Const T_PINV_SUPPID As String = "SupplierID"
    Public Const T_PINV_SUPPNAME As String = "SupplierName"
    Public Const T_PINV_BRANCHID As String = "BranchID"
    Public Const T_PINV_BRANCHNAME As String = "BranchName"
    ''' <summary>
    ''' T_PINV_NOINVSUPP holds "NoInvSupplier1", with a trailing 1 that the constant name lacks.
    ''' "NoInvTax" has no digit.
    ''' </summary>
    Public Const T_PINV_NOINVSUPP As String = "NoInvSupplier1"
    Public Const T_PINV_NOINVTAX As String = "NoInvTax"
    ''' <summary>
    ''' The purchase invoice keeps separate totals for receipts ("TotalTransactionGR") and returns
    ''' ("TotalTransactionPRet"), and separate final amounts for the invoice, the DN and the overall
    ''' figure.
    ''' </summary>
    Public Const T_PINV_TOTALTRANSGR As String = "TotalTransactionGR"
    Public Const T_PINV_TOTALTRANSPRET As String = "TotalTransactionPRet"
    ''' <summary>
    ''' The three mailer columns and "BankCharge" exist only on T_PInv. "BankID" matches M_BANK_ID
    ''' exactly.
    ''' </summary>
    Public Const T_PINV_MAILERREFNO As String = "MailerRefNo"
    Public Const T_PINV_MAILERBILLNO As String = "MailerBillNo"
    Public Const T_PINV_MAILERCHARGE As String = "MailerCharge"
    Public Const T_PINV_BANKID As String = "BankID"
    Public Const T_PINV_BANKCHARGE As String = "BankCharge"
    Public Const T_PINV_FINALAMTPINV As String = "FinalAmountPInv"
    Public Const T_PINV_FINALAMTDN As String = "FinalAmountDN"
    Public Const T_PINV_FINALAMOUNT As String = "FinalAmount"
    Public Const T_PINV_REMARK As String = "Remark"
    Public Const T_PINV_STSPOSTED As String = "StsPosted"
    Public Const T_PINV_ENTRYUSER As String = "EntryUser"
    Public Const T_PINV_ENTRYDATE As String = "EntryDate"
    Public Const T_PINV_UPDATEUSER As String = "UpdateUser"
    Public Const T_PINV_UPDATEDATE As String = "UpdateDate"
    Public Const T_PINV_POSTEDUSER As String = "PostedUser"
    Public Const T_PINV_POSTEDDATE As String = "PostedDate"
    ''' <summary>
    ''' "TermOfPayment" is the same string as M_SUPPLIER_TOP.
    ''' </summary>
    Public Const T_PINV_TOP As String = "TermOfPayment"
    Public Const T_PINV_DISCRATE As String = "DiscRate"
    ''' <summary>
    ''' In T_PInv, DISCAMOUNT holds "DiscAmount", while in the PO, GR, SO, DO and return headers
    ''' DISCAMOUNT holds "DiscAmount1". Code shared across these tables cannot use one constant name
    ''' for both.
    ''' </summary>
    Public Const T_PINV_DISCAMOUNT As String = "DiscAmount"
    Public Const T_PINV_TAXRATE As String = "TaxRate"
    Public Const T_PINV_TAXAMOUNT As String = "TaxAmount"
    ''' <summary>
    ''' "PPHRate" and "PPHAmount" appear only on T_PInv. No other header has a column with either
    ''' string.
    ''' </summary>
    Public Const T_PINV_PPHRATE As String = "PPHRate"
    Public Const T_PINV_PPHAMOUNT As String = "PPHAmount"
#End Region

#Region "T_PINVGR"
    ''' <summary>
    ''' T_PInvGR has no "-- Field" marker. Each row carries a receipt's header values ("GRNo",
    ''' "GRDate", totals and discounts) under the purchase invoice's "PInvNo", and "ID" is its own
    ''' row column.
    ''' </summary>
    Public Const TB_T_PINVGR As String = "T_PInvGR"

    Public Const T_PINVGR_ID As String = "ID"
    Public Const T_PINVGR_PINVNO As String = "PInvNo"
    Public Const T_PINVGR_GRNO As String = "GRNo"
    Public Const T_PINVGR_GRDATE As String = "GRDate"
    Public Const T_PINVGR_BRANCHID As String = "BranchID"
    Public Const T_PINVGR_BRANCHNAME As String = "BranchName"
    Public Const T_PINVGR_REFNO As String = "RefNo"
    Public Const T_PINVGR_DELIVERYBY As String = "DeliveryBy"
    Public Const T_PINVGR_VEHICLENO As String = "VehicleNo"
    Public Const T_PINVGR_RECEIVEBY As String = "ReceiveBy"
    Public Const T_PINVGR_REMARK As String = "Remark"
    ''' <summary>
    ''' "StsTaxInclude" appears only on T_PInvGR.
    ''' </summary>
    Public Const T_PINVGR_STSTAXINCLUDE As String = "StsTaxInclude"
    Public Const T_PINVGR_TOTTRANS As String = "TotalTransaction"
    Public Const T_PINVGR_DISCRATE As String = "DiscRate"
    Public Const T_PINVGR_DISCRATEAMT As String = "DiscAmount"
    Public Const T_PINVGR_DISCAMOUNT As String = "DiscAmount1"
    Public Const T_PINVGR_TAXRATE As String = "TaxRate"
    Public Const T_PINVGR_TAXAMOUNT As String = "TaxAmount"
    Public Const T_PINVGR_FINALTOTAL As String = "FinalTotal"
#End Region

#Region "T_PINVGRDET"
    ''' <summary>
    ''' The T_PInvGRDetail line total is "Total", while the T_GRDetail line it mirrors uses
    ''' "SubTotal". Both carry "DiscRate1", "DiscRate2" and "DiscAmount".
    ''' </summary>
    Public Const TB_T_PINVGRDET As String = "T_PInvGRDetail"

    Public Const T_PINVGRDET_ID As String = "ID"
    Public Const T_PINVGRDET_PINVNO As String = "PInvNo"
    Public Const T_PINVGRDET_GRNO As String = "GRNo"
    Public Const T_PINVGRDET_ITEMID As String = "ItemID"
    Public Const T_PINVGRDET_ITEMNAME As String = "ItemName"
    Public Const T_PINVGRDET_UOM As String = "UOM"
    Public Const T_PINVGRDET_QTY As String = "Qty"
    Public Const T_PINVGRDET_PRICE As String = "Price"
    Public Const T_PINVGRDET_DISCRATE1 As String = "DiscRate1"
    Public Const T_PINVGRDET_DISCRATE2 As String = "DiscRate2"
    Public Const T_PINVGRDET_DISCAMOUNT As String = "DiscAmount"
    Public Const T_PINVGRDET_TOTAL As String = "Total"
#End Region

#Region "T_PINVPRET"
    ''' <summary>
    ''' T_PInvReturn carries the return's value as "Amount", where T_PInvGR uses "TotalTransaction".
    ''' The discount, tax and "FinalTotal" columns follow the same pattern as T_PInvGR.
    ''' </summary>
    Public Const TB_T_PINVPRET As String = "T_PInvReturn"

    Public Const T_PINVPRET_ID As String = "ID"
    Public Const T_PINVPRET_PINVNO As String = "PInvNo"
    Public Const T_PINVPRET_PRETNO As String = "PRetNo"
    Public Const T_PINVPRET_PRETDATE As String = "PRetDate"
    Public Const T_PINVPRET_BRANCHID As String = "BranchID"
    Public Const T_PINVPRET_BRANCHNAME As String = "BranchName"
    Public Const T_PINVPRET_GRNO As String = "GRNo"
    Public Const T_PINVPRET_GRDATE As String = "GRDate"
    Public Const T_PINVPRET_REMARK As String = "Remark"
    Public Const T_PINVPRET_AMOUNT As String = "Amount"
    Public Const T_PINVPRET_DISCRATE As String = "DiscRate"
    Public Const T_PINVPRET_DISCRATEAMT As String = "DiscAmount"
    Public Const T_PINVPRET_DISCAMOUNT As String = "DiscAmount1"
    Public Const T_PINVPRET_TAXRATE As String = "TaxRate"
    Public Const T_PINVPRET_TAXAMOUNT As String = "TaxAmount"
    Public Const T_PINVPRET_FINALTOTAL As String = "FinalTotal"
#End Region

#Region "T_PINVPRETDET"
    ''' <summary>
    ''' T_PInvReturnDetail keys a line by "PInvNo" and "PRetNo" and totals it in "Total", with a
    ''' single "DiscRate".
    ''' </summary>
    Public Const TB_T_PINVPRETDET As String = "T_PInvReturnDetail"

    Public Const T_PINVPRETDET_ID As String = "ID"
    Public Const T_PINVPRETDET_PINVNO As String = "PInvNo"
    Public Const T_PINVPRETDET_PRETNO As String = "PRetNo"
    Public Const T_PINVPRETDET_ITEMID As String = "ItemID"
    Public Const T_PINVPRETDET_ITEMNAME As String = "ItemName"
    Public Const T_PINVPRETDET_UOM As String = "UOM"
    Public Const T_PINVPRETDET_QTY As String = "Qty"
    Public Const T_PINVPRETDET_PRICE As String = "Price"
    Public Const T_PINVPRETDET_DISCRATE As String = "DiscRate"
    Public Const T_PINVPRETDET_DISCAMOUNT As String = "DiscAmount"
    Public Const T_PINVPRETDET_TOTAL As String = "Total"
#End Region

#Region "T_DN"
    Public Const TB_T_DN As String = "T_DN"

    ''-- Field
    Public Const T_DN_DNNO As String = "DNNo"
    Public Const T_DN_DNDATE As String = "DNDate"
    Public Const T_DN_SUPPID As String = "SupplierID"
    Public Const T_DN_SUPPNAME As String = "SupplierName"
    ''' <summary>
    ''' T_DN refers to its purchase invoice by "PInvNo" and "PInvDate", the T_PInv strings, and has
    ''' one "Amount" column.
    ''' </summary>
    Public Const T_DN_PINVNO As String = "PInvNo"
    Public Const T_DN_PINVDATE As String = "PInvDate"
    Public Const T_DN_AMOUNT As String = "Amount"
    Public Const T_DN_REMARK As String = "Remark"
    Public Const T_DN_STSPOSTED As String = "StsPosted"
    Public Const T_DN_ENTRYUSER As String = "EntryUser"
    Public Const T_DN_ENTRYDATE As String = "EntryDate"
    Public Const T_DN_UPDATEUSER As String = "UpdateUser"
    Public Const T_DN_UPDATEDATE As String = "UpdateDate"
    Public Const T_DN_POSTEDUSER As String = "PostedUser"
    Public Const T_DN_POSTEDDATE As String = "PostedDate"
#End Region

#Region "TB_T_SO"
    ''' <summary>
    ''' T_SO mirrors T_PO, with "CustomerID"/"CustomerName" in place of the supplier columns, plus
    ''' "SalesmanID" and "SalesmanName".
    ''' </summary>
    Public Const TB_T_SO As String = "T_SO"

    ''-- Field
    Public Const T_SO_SONO As String = "SONo"
    Public Const T_SO_SODATE As String = "SODate"
    Public Const T_SO_EXPDATE As String = "ExpDate"
    Public Const T_SO_DELDATE As String = "DeliveryDate"
    Public Const T_SO_CUSTID As String = "CustomerID"
    Public Const T_SO_CUSTNAME As String = "CustomerName"
    Public Const T_SO_BRANCHID As String = "BranchID"
    Public Const T_SO_BRANCHNAME As String = "BranchName"
    Public Const T_SO_SALESMANID As String = "SalesmanID"
    Public Const T_SO_SALESMANNAME As String = "SalesmanName"
    Public Const T_SO_DELADDR As String = "DelAddress"
    Public Const T_SO_STSFREEGOODS As String = "StsFreeGoods"
    Public Const T_SO_STSPARTIAL As String = "StsPartial"
    Public Const T_SO_REMARK As String = "Remark"
    Public Const T_SO_TOTTRANS As String = "TotalTransaction"
    Public Const T_SO_DISCRATE As String = "DiscRate"
    Public Const T_SO_DISCRATEAMT As String = "DiscAmount"
    Public Const T_SO_DISCAMOUNT As String = "DiscAmount1"
    Public Const T_SO_TAXRATE As String = "TaxRate"
    Public Const T_SO_TAXAMOUNT As String = "TaxAmount"
    Public Const T_SO_FINALTOTAL As String = "FinalTotal"
    Public Const T_SO_STSACTIVE As String = "StsActive"
    Public Const T_SO_STSPOSTED As String = "StsPosted"
    Public Const T_SO_ENTRYUSER As String = "EntryUser"
    Public Const T_SO_ENTRYDATE As String = "EntryDate"
    Public Const T_SO_UPDATEUSER As String = "UpdateUser"
    Public Const T_SO_UPDATEDATE As String = "UpdateDate"
    Public Const T_SO_POSTEDUSER As String = "PostedUser"
    Public Const T_SO_POSTEDDATE As String = "PostedDate"
    Public Const T_SO_CLOSEDUSER As String = "ClosedUser"
    Public Const T_SO_CLOSEDDATE As String = "ClosedDate"
#End Region

#Region "T_SODET"
    ''' <summary>
    ''' T_SODetail has the same column strings as T_PODetail, except for "SONo".
    ''' </summary>
    Public Const TB_T_SODET As String = "T_SODetail"

    ''-- Field
    Public Const T_SODET_ID As String = "ID"
    Public Const T_SODET_SONO As String = "SONo"
    Public Const T_SODET_ITEMID As String = "ItemID"
    Public Const T_SODET_ITEMNAME As String = "ItemName"
    Public Const T_SODET_UOM As String = "UOM"
    Public Const T_SODET_QTY As String = "Qty"
    Public Const T_SODET_PRICE As String = "Price"
    Public Const T_SODET_DISCRATE1 As String = "DiscRate1"
    Public Const T_SODET_DISCRATE2 As String = "DiscRate2"
    Public Const T_SODET_DISCAMOUNT As String = "DiscAmount"
    Public Const T_SODET_SUBTOTAL As String = "SubTotal"
#End Region

#Region "V_SODET"
    Public Const V_SODET As String = "vSODetail"

    ''-- Field
    Public Const V_SODET_BASEUOM As String = "BaseUOM"
    Public Const V_SODET_BASEQTY As String = "BaseQty"
    Public Const V_SODET_FACTOR As String = "Factor"
#End Region

#Region "T_DO"
    Public Const TB_T_DO As String = "T_DO"

    ''-- Field
    Public Const T_DO_DONO As String = "DONo"
    Public Const T_DO_DODATE As String = "DODate"
    Public Const T_DO_CUSTID As String = "CustomerID"
    Public Const T_DO_CUSTNAME As String = "CustomerName"
    Public Const T_DO_BRANCHID As String = "BranchID"
    Public Const T_DO_BRANCHNAME As String = "BranchName"
    ''' <summary>
    ''' A delivery order points to its sales order through "SONo" and "SODate".
    ''' </summary>
    Public Const T_DO_SONO As String = "SONo"
    Public Const T_DO_SODATE As String = "SODate"
    Public Const T_DO_REFNO As String = "RefNo"
    Public Const T_DO_DELIVERBY As String = "DeliveryBy"
    Public Const T_DO_VEHICLENO As String = "VehicleNo"
    Public Const T_DO_REMARK As String = "Remark"
    Public Const T_DO_TOTTRANS As String = "TotalTransaction"
    Public Const T_DO_DISCRATE As String = "DiscRate"
    Public Const T_DO_DISCRATEAMT As String = "DiscAmount"
    Public Const T_DO_DISCAMOUNT As String = "DiscAmount1"
    Public Const T_DO_TAXRATE As String = "TaxRate"
    Public Const T_DO_TAXAMOUNT As String = "TaxAmount"
    Public Const T_DO_FINALTOTAL As String = "FinalTotal"
    Public Const T_DO_STSACTIVE As String = "StsActive"
    ''' <summary>
    ''' "StsSReturn" and "StsSInv" are the sales-side counterparts of T_GR's "StsPReturn" and
    ''' "StsPInv".
    ''' </summary>
    Public Const T_DO_STSSRETURN As String = "StsSReturn"
    Public Const T_DO_STSSINV As String = "StsSInv"
    Public Const T_DO_STSPOSTED As String = "StsPosted"
    Public Const T_DO_ENTRYUSER As String = "EntryUser"
    Public Const T_DO_ENTRYDATE As String = "EntryDate"
    Public Const T_DO_UPDATEUSER As String = "UpdateUser"
    Public Const T_DO_UPDATEDATE As String = "UpdateDate"
    Public Const T_DO_POSTEDUSER As String = "PostedUser"
    Public Const T_DO_POSTEDDATE As String = "PostedDate"
#End Region

#Region "T_DODET"
    ''' <summary>
    ''' T_DODetail adds "SLocID", "ExpireDate" and "COGS" to the columns that T_SODetail has. Its
    ''' other strings are the same.
    ''' </summary>
    Public Const TB_T_DODET As String = "T_DODetail"

    ''-- Field
    Public Const T_DODET_ID As String = "ID"
    Public Const T_DODET_DONO As String = "DONo"
    Public Const T_DODET_ITEMID As String = "ItemID"
    Public Const T_DODET_ITEMNAME As String = "ItemName"
    Public Const T_DODET_UOM As String = "UOM"
    Public Const T_DODET_QTY As String = "Qty"
    Public Const T_DODET_PRICE As String = "Price"
    Public Const T_DODET_DISCRATE1 As String = "DiscRate1"
    Public Const T_DODET_DISCRATE2 As String = "DiscRate2"
    Public Const T_DODET_DISCAMOUNT As String = "DiscAmount"
    Public Const T_DODET_SUBTOTAL As String = "SubTotal"
    Public Const T_DODET_SLOCID As String = "SLocID"
    Public Const T_DODET_EXPDATE As String = "ExpireDate"
    Public Const T_DODET_COGS As String = "COGS"
#End Region

#Region "V_DODET"
    Public Const V_DODET As String = "vDODetail"

    ''-- Field
    Public Const V_DODET_BASEUOM As String = "BaseUOM"
    Public Const V_DODET_BASEQTY As String = "BaseQty"
    Public Const V_DODET_FACTOR As String = "Factor"
#End Region

#Region "T_SRET"
    Public Const TB_T_SRET As String = "T_SalesReturn"

    ''-- Field
    Public Const T_SRET_SRETNO As String = "SRetNo"
    Public Const T_SRET_SRETDATE As String = "SRetDate"
    Public Const T_SRET_CUSTID As String = "CustomerID"
    Public Const T_SRET_CUSTNAME As String = "CustomerName"
    Public Const T_SRET_BRANCHID As String = "BranchID"
    Public Const T_SRET_BRANCHNAME As String = "BranchName"
    ''' <summary>
    ''' A sales return records its delivery order by "DONo" and "DODate".
    ''' </summary>
    Public Const T_SRET_DONO As String = "DONo"
    Public Const T_SRET_DODATE As String = "DODate"
    Public Const T_SRET_TOTTRANS As String = "TotalTransaction"
    Public Const T_SRET_DISCRATE As String = "DiscRate"
    Public Const T_SRET_DISCRATEAMT As String = "DiscAmount"
    Public Const T_SRET_DISCAMOUNT As String = "DiscAmount1"
    Public Const T_SRET_TAXRATE As String = "TaxRate"
    Public Const T_SRET_TAXAMOUNT As String = "TaxAmount"
    Public Const T_SRET_FINALAMOUNT As String = "FinalAmount"
    Public Const T_SRET_REMARK As String = "Remark"
    Public Const T_SRET_STSACTIVE As String = "StsActive"
    Public Const T_SRET_STSSINV As String = "StsSInv"
    Public Const T_SRET_STSPOSTED As String = "StsPosted"
    Public Const T_SRET_ENTRYUSER As String = "EntryUser"
    Public Const T_SRET_ENTRYDATE As String = "EntryDate"
    Public Const T_SRET_UPDATEUSER As String = "UpdateUser"
    Public Const T_SRET_UPDATEDATE As String = "UpdateDate"
    Public Const T_SRET_POSTEDUSER As String = "PostedUser"
    Public Const T_SRET_POSTEDDATE As String = "PostedDate"
#End Region

#Region "T_SRETDET"
    ''' <summary>
    ''' T_SalesReturnDetail carries "COGS", which T_PurchaseReturnDetail has no constant for.
    ''' Otherwise the two detail tables share their strings.
    ''' </summary>
    Public Const TB_T_SRETDET As String = "T_SalesReturnDetail"

    ''-- Field
    Public Const T_SRETDET_ID As String = "ID"
    Public Const T_SRETDET_SRETNO As String = "SRetNo"
    Public Const T_SRETDET_ITEMID As String = "ItemID"
    Public Const T_SRETDET_ITEMNAME As String = "ItemName"
    Public Const T_SRETDET_UOM As String = "UOM"
    Public Const T_SRETDET_QTY As String = "Qty"
    Public Const T_SRETDET_PRICE As String = "Price"
    Public Const T_SRETDET_DISCRATE As String = "DiscRate"
    Public Const T_SRETDET_DISCAMOUNT As String = "DiscAmount"
    Public Const T_SRETDET_DETAMOUNT As String = "DetailAmount"
    Public Const T_SRETDET_SLOCID As String = "SLocID"
    Public Const T_SRETDET_EXPDATE As String = "ExpireDate"
    Public Const T_SRETDET_COGS As String = "COGS"
#End Region

#Region "T_SINV"
    ''' <summary>
    ''' T_SInv has "DueDate" and "DeliveryFee", which T_PInv does not. Unlike T_PInv, it has
    ''' "TaxRate" and "TaxAmount" but no discount or PPH columns.
    ''' </summary>
    Public Const TB_T_SINV As String = "T_SInv"

    ''-- Field
    Public Const T_SINV_SINVNO As String = "SInvNo"
    Public Const T_SINV_SINVDATE As String = "SInvDate"
    Public Const T_SINV_DUEDATE As String = "DueDate"
    Public Const T_SINV_CUSTID As String = "CustomerID"
    Public Const T_SINV_CUSTNAME As String = "CustomerName"
    Public Const T_SINV_BRANCHID As String = "BranchID"
    Public Const T_SINV_BRANCHNAME As String = "BranchName"
    Public Const T_SINV_TOTALTRANSDO As String = "TotalTransactionDO"
    Public Const T_SINV_TOTALTRANSSRET As String = "TotalTransactionSRet"
    Public Const T_SINV_DELIVERYFEE As String = "DeliveryFee"
    ''' <summary>
    ''' The sales invoice has "FinalAmountSInv", "FinalAmountCN" and "FinalAmount", matching the
    ''' purchase invoice's Inv, note and overall pattern.
    ''' </summary>
    Public Const T_SINV_FINALAMTSINV As String = "FinalAmountSInv"
    Public Const T_SINV_FINALAMTCN As String = "FinalAmountCN"
    Public Const T_SINV_FINALAMOUNT As String = "FinalAmount"
    Public Const T_SINV_REMARK As String = "Remark"
    Public Const T_SINV_STSPOSTED As String = "StsPosted"
    Public Const T_SINV_ENTRYUSER As String = "EntryUser"
    Public Const T_SINV_ENTRYDATE As String = "EntryDate"
    Public Const T_SINV_UPDATEUSER As String = "UpdateUser"
    Public Const T_SINV_UPDATEDATE As String = "UpdateDate"
    Public Const T_SINV_POSTEDUSER As String = "PostedUser"
    Public Const T_SINV_POSTEDDATE As String = "PostedDate"
    Public Const T_SINV_TAXRATE As String = "TaxRate"
    Public Const T_SINV_TAXAMOUNT As String = "TaxAmount"
#End Region

#Region "T_SINVDO"
    ''' <summary>
    ''' T_SInvDO has no blank line or "-- Field" marker after its table constant. It mirrors
    ''' T_PInvGR, with "SInvNo" and "DONo".
    ''' </summary>
    Public Const TB_T_SINVDO As String = "T_SInvDO"
    Public Const T_SINVDO_ID As String = "ID"
    Public Const T_SINVDO_SINVNO As String = "SInvNo"
    Public Const T_SINVDO_DONO As String = "DONo"
    Public Const T_SINVDO_DODATE As String = "DODate"
    Public Const T_SINVDO_REFNO As String = "RefNo"
    Public Const T_SINVDO_DELIVERYBY As String = "DeliveryBy"
    Public Const T_SINVDO_VEHICLENO As String = "VehicleNo"
    Public Const T_SINVDO_REMARK As String = "Remark"
    Public Const T_SINVDO_TOTTRANS As String = "TotalTransaction"
    Public Const T_SINVDO_DISCRATE As String = "DiscRate"
    Public Const T_SINVDO_DISCRATEAMT As String = "DiscAmount"
    Public Const T_SINVDO_DISCAMOUNT As String = "DiscAmount1"
    Public Const T_SINVDO_TAXRATE As String = "TaxRate"
    Public Const T_SINVDO_TAXAMOUNT As String = "TaxAmount"
    Public Const T_SINVDO_FINALTOTAL As String = "FinalTotal"
#End Region

#Region "T_SINVDODET"
    ''' <summary>
    ''' T_SInvDODetail totals each line in "Total", like T_PInvGRDetail.
    ''' </summary>
    Public Const TB_T_SINVDODET As String = "T_SInvDODetail"

    ''-- Field
    Public Const T_SINVDODET_ID As String = "ID"
    Public Const T_SINVDODET_SINVNO As String = "SInvNo"
    Public Const T_SINVDODET_DONO As String = "DONo"
    Public Const T_SINVDODET_ITEMID As String = "ItemID"
    Public Const T_SINVDODET_ITEMNAME As String = "ItemName"
    Public Const T_SINVDODET_UOM As String = "UOM"
    Public Const T_SINVDODET_QTY As String = "Qty"
    Public Const T_SINVDODET_PRICE As String = "Price"
    Public Const T_SINVDODET_DISCRATE1 As String = "DiscRate1"
    Public Const T_SINVDODET_DISCRATE2 As String = "DiscRate2"
    Public Const T_SINVDODET_DISCAMOUNT As String = "DiscAmount"
    Public Const T_SINVDODET_TOTAL As String = "Total"
#End Region

#Region "T_SINVSRET"
    ''' <summary>
    ''' T_SInvReturn records both "SRetNo"/"SRetDate" and "DONo"/"DODate" for the return, and
    ''' carries its value in "Amount".
    ''' </summary>
    Public Const TB_T_SINVSRET As String = "T_SInvReturn"

    ''-- Field
    Public Const T_SINVSRET_ID As String = "ID"
    Public Const T_SINVSRET_SINVNO As String = "SInvNo"
    Public Const T_SINVSRET_SRETNO As String = "SRetNo"
    Public Const T_SINVSRET_SRETDATE As String = "SRetDate"
    Public Const T_SINVSRET_DONO As String = "DONo"
    Public Const T_SINVSRET_DODATE As String = "DODate"
    Public Const T_SINVSRET_REMARK As String = "Remark"
    Public Const T_SINVSRET_AMOUNT As String = "Amount"
    Public Const T_SINVSRET_DISCRATE As String = "DiscRate"
    Public Const T_SINVSRET_DISCRATEAMT As String = "DiscAmount"
    Public Const T_SINVSRET_DISCAMOUNT As String = "DiscAmount1"
    Public Const T_SINVSRET_TAXRATE As String = "TaxRate"
    Public Const T_SINVSRET_TAXAMOUNT As String = "TaxAmount"
    Public Const T_SINVSRET_FINALTOTAL As String = "FinalTotal"
#End Region

#Region "T_SINVSRETDET"
    Public Const TB_T_SINVSRETDET As String = "T_SInvReturnDetail"

    ''-- Field
    Public Const T_SINVSRETDET_ID As String = "ID"
    Public Const T_SINVSRETDET_SINVNO As String = "SInvNo"
    Public Const T_SINVSRETDET_SRETNO As String = "SRetNo"
    Public Const T_SINVSRETDET_ITEMID As String = "ItemID"
    Public Const T_SINVSRETDET_ITEMNAME As String = "ItemName"
    Public Const T_SINVSRETDET_UOM As String = "UOM"
    Public Const T_SINVSRETDET_QTY As String = "Qty"
    Public Const T_SINVSRETDET_PRICE As String = "Price"
    Public Const T_SINVSRETDET_DISCRATE As String = "DiscRate"
    Public Const T_SINVSRETDET_DISCAMOUNT As String = "DiscAmount"
    Public Const T_SINVSRETDET_TOTAL As String = "Total"
#End Region

#Region "T_CN"
    ''' <summary>
    ''' T_CN mirrors T_DN on the sales side, with "CustomerID", "CustomerName", "SInvNo" and
    ''' "SInvDate".
    ''' </summary>
    Public Const TB_T_CN As String = "T_CN"

    ''-- Field
    Public Const T_CN_CNNO As String = "CNNo"
    Public Const T_CN_CNDATE As String = "CNDate"
    Public Const T_CN_CUSTID As String = "CustomerID"
    Public Const T_CN_CUSTNAME As String = "CustomerName"
    Public Const T_CN_SINVNO As String = "SInvNo"
    Public Const T_CN_SINVDATE As String = "SInvDate"
    Public Const T_CN_AMOUNT As String = "Amount"
    Public Const T_CN_REMARK As String = "Remark"
    Public Const T_CN_STSPOSTED As String = "StsPosted"
    Public Const T_CN_ENTRYUSER As String = "EntryUser"
    Public Const T_CN_ENTRYDATE As String = "EntryDate"
    Public Const T_CN_UPDATEUSER As String = "UpdateUser"
    Public Const T_CN_UPDATEDATE As String = "UpdateDate"
    Public Const T_CN_POSTEDUSER As String = "PostedUser"
    Public Const T_CN_POSTEDDATE As String = "PostedDate"
#End Region

#Region "T_WASTE"
    Public Const TB_T_WASTE As String = "T_Waste"

    ''-- Field
    Public Const T_WASTE_NO As String = "WasteNo"
    ''' <summary>
    ''' T_WASTE_NO holds "WasteNo". T_Waste and T_OwnUse have the same shape: number, date, branch,
    ''' "Total", "Remark", "StsPosted" and audit columns.
    ''' </summary>
    Public Const T_WASTE_WASTEDATE As String = "WasteDate"
    Public Const T_WASTE_BRANCHID As String = "BranchID"
    Public Const T_WASTE_BRANCHNAME As String = "BranchName"
    Public Const T_WASTE_TOTAL As String = "Total"
    Public Const T_WASTE_REMARK As String = "Remark"
    Public Const T_WASTE_STSPOSTED As String = "StsPosted"
    Public Const T_WASTE_ENTRYUSER As String = "EntryUser"
    Public Const T_WASTE_ENTRYDATE As String = "EntryDate"
    Public Const T_WASTE_UPDATEUSER As String = "UpdateUser"
    Public Const T_WASTE_UPDATEDATE As String = "UpdateDate"
    Public Const T_WASTE_POSTEDUSER As String = "PostedUser"
    Public Const T_WASTE_POSTEDDATE As String = "PostedDate"
#End Region

#Region "T_WASTEDET"
    ''' <summary>
    ''' T_WasteDetail lines carry "COGS", "Qty", "SubTotal", "SLocID" and "ExpireDate" but no
    ''' "Price". T_OwnUseDetail is the same.
    ''' </summary>
    Public Const TB_T_WASTEDET As String = "T_WasteDetail"

    ''-- Field
    Public Const T_WASTEDET_ID As String = "ID"
    Public Const T_WASTEDET_NO As String = "WasteNo"
    Public Const T_WASTEDET_ITEMID As String = "ItemID"
    Public Const T_WASTEDET_ITEMNAME As String = "ItemName"
    Public Const T_WASTEDET_UOM As String = "UOM"
    Public Const T_WASTEDET_COGS As String = "COGS"
    Public Const T_WASTEDET_QTY As String = "Qty"
    Public Const T_WASTEDET_SUBTOTAL As String = "SubTotal"
    Public Const T_WASTEDET_SLOCID As String = "SLocID"
    Public Const T_WASTEDET_EXPDATE As String = "ExpireDate"
#End Region

#Region "T_OWNUSE"
    Public Const TB_T_OWNUSE As String = "T_OwnUse"

    ''-- Field
    Public Const T_OWNUSE_NO As String = "OwnUseNo"
    Public Const T_OWNUSE_OWNUSEDATE As String = "OwnUseDate"
    Public Const T_OWNUSE_BRANCHID As String = "BranchID"
    Public Const T_OWNUSE_BRANCHNAME As String = "BranchName"
    Public Const T_OWNUSE_TOTAL As String = "Total"
    Public Const T_OWNUSE_REMARK As String = "Remark"
    Public Const T_OWNUSE_STSPOSTED As String = "StsPosted"
    Public Const T_OWNUSE_ENTRYUSER As String = "EntryUser"
    Public Const T_OWNUSE_ENTRYDATE As String = "EntryDate"
    Public Const T_OWNUSE_UPDATEUSER As String = "UpdateUser"
    Public Const T_OWNUSE_UPDATEDATE As String = "UpdateDate"
    Public Const T_OWNUSE_POSTEDUSER As String = "PostedUser"
    Public Const T_OWNUSE_POSTEDDATE As String = "PostedDate"
#End Region

#Region "T_OWNUSEDET"
    Public Const TB_T_OWNUSEDET As String = "T_OwnUseDetail"

    ''-- Field
    Public Const T_OWNUSEDET_ID As String = "ID"
    Public Const T_OWNUSEDET_NO As String = "OwnUseNo"
    Public Const T_OWNUSEDET_ITEMID As String = "ItemID"
    Public Const T_OWNUSEDET_ITEMNAME As String = "ItemName"
    Public Const T_OWNUSEDET_UOM As String = "UOM"
    Public Const T_OWNUSEDET_COGS As String = "COGS"
    Public Const T_OWNUSEDET_QTY As String = "Qty"
    Public Const T_OWNUSEDET_SUBTOTAL As String = "SubTotal"
    Public Const T_OWNUSEDET_SLOCID As String = "SLocID"
    Public Const T_OWNUSEDET_EXPDATE As String = "ExpireDate"
#End Region

#Region "T_TRANSFER"
    ''' <summary>
    ''' T_Transfer has paired sending and receiving branch columns. It refers to a request by
    ''' "PBNo", and the request header T_PermintaanBarang refers back by "TransNo", the string of
    ''' T_TRANSFER_NO.
    ''' </summary>
    Public Const TB_T_TRANSFER As String = "T_Transfer"

    ''-- Field
    Public Const T_TRANSFER_NO As String = "TransNo"
    Public Const T_TRANSFER_DATE As String = "TransDate"
    Public Const T_TRANSFER_BRANCHIDKIRIM As String = "BranchIDKirim"
    Public Const T_TRANSFER_BRANCHNAMEKIRIM As String = "BranchNameKirim"
    Public Const T_TRANSFER_PBNO As String = "PBNo"
    Public Const T_TRANSFER_DELIVERY As String = "DeliveryBy"
    Public Const T_TRANSFER_VEHICLENO As String = "VehicleNo"
    Public Const T_TRANSFER_AMOUNT As String = "Amount"
    Public Const T_TRANSFER_REMARK As String = "Remark"
    ''' <summary>
    ''' The receiving date column is "TransTerimaDate", not built from "TransDate" with a suffix.
    ''' </summary>
    Public Const T_TRANSFER_DATETERIMA As String = "TransTerimaDate"
    Public Const T_TRANSFER_BRANCHIDTERIMA As String = "BranchIDTerima"
    Public Const T_TRANSFER_BRANCHNAMETERIMA As String = "BranchNameTerima"
    Public Const T_TRANSFER_RECEIVE As String = "ReceiveBy"
    Public Const T_TRANSFER_STSPOSTED As String = "StsPosted"
    Public Const T_TRANSFER_ENTRYUSER As String = "EntryUser"
    Public Const T_TRANSFER_ENTRYDATE As String = "EntryDate"
    Public Const T_TRANSFER_UPDATEUSER As String = "UpdateUser"
    Public Const T_TRANSFER_UPDATEDATE As String = "UpdateDate"
    Public Const T_TRANSFER_POSTEDUSER As String = "PostedUser"
    Public Const T_TRANSFER_POSTEDDATE As String = "PostedDate"
    ''' <summary>
    ''' T_Transfer carries approve and cancel flags, each with a user and date pair. "ApproveUser"
    ''' and "ApproveDate" are also on R_Transaction.
    ''' </summary>
    Public Const T_TRANSFER_STSAPPROVE As String = "StsApprove"
    Public Const T_TRANSFER_STSCANCEL As String = "StsCancel"
    Public Const T_TRANSFER_APPROVEUSER As String = "ApproveUser"
    Public Const T_TRANSFER_APPROVEDATE As String = "ApproveDate"
    Public Const T_TRANSFER_CANCELUSER As String = "CancelUser"
    Public Const T_TRANSFER_CANCELDATE As String = "CancelDate"
#End Region

#Region "T_TRANSFERDET"
    ''' <summary>
    ''' T_TransferDetail keeps two storage location columns, "SLocIDKirim" and "SLocIDTerima", in
    ''' place of the single "SLocID" other detail tables use.
    ''' </summary>
    Public Const TB_T_TRANSFERDET As String = "T_TransferDetail"

    ''-- Field
    Public Const T_TRANSFERDET_ID As String = "ID"
    Public Const T_TRANSFERDET_NO As String = "TransNo"
    Public Const T_TRANSFERDET_ITEMID As String = "ItemID"
    Public Const T_TRANSFERDET_ITEMNAME As String = "ItemName"
    Public Const T_TRANSFERDET_UOM As String = "UOM"
    Public Const T_TRANSFERDET_QTY As String = "Qty"
    Public Const T_TRANSFERDET_COGS As String = "COGS"
    Public Const T_TRANSFERDET_SUBTOTAL As String = "SubTotal"
    Public Const T_TRANSFERDET_SLOCIDKIRIM As String = "SLocIDKirim"
    Public Const T_TRANSFERDET_SLOCIDTERIMA As String = "SLocIDTerima"
    Public Const T_TRANSFERDET_EXPDATE As String = "ExpireDate"
#End Region

#Region "T_CANVAS"
    ''' <summary>
    ''' Unlike most headers, T_Canvassing has its own "ID" column besides "CanvassingNo". It has
    ''' both receiving ("BranchIDReceive") and sending ("BranchIDSend") branch columns.
    ''' </summary>
    Public Const TB_T_CANVAS As String = "T_Canvassing"

    ''-- Field
    Public Const T_CANVAS_ID As String = "ID"
    Public Const T_CANVAS_NO As String = "CanvassingNo"
    Public Const T_CANVAS_DATE As String = "CanvassingDate"
    Public Const T_CANVAS_BRANCHIDRECEIVE As String = "BranchIDReceive"
    Public Const T_CANVAS_BRANCHNAMERECEIVE As String = "BranchNameReceive"
    Public Const T_CANVAS_RECEIVE As String = "ReceiveBy"
    Public Const T_CANVAS_DELIVERY As String = "DeliveryBy"
    Public Const T_CANVAS_VEHICLENO As String = "VehicleNo"
    Public Const T_CANVAS_AMOUNT As String = "Amount"
    Public Const T_CANVAS_REMARK As String = "Remark"
    Public Const T_CANVAS_STSPOSTED As String = "StsPosted"
    Public Const T_CANVAS_SENDDATE As String = "CanvassingSendDate"
    Public Const T_CANVAS_BRANCHIDSEND As String = "BranchIDSend"
    Public Const T_CANVAS_BRANCHNAMESEND As String = "BranchNameSend"
    Public Const T_CANVAS_ENTRYUSER As String = "EntryUser"
    Public Const T_CANVAS_ENTRYDATE As String = "EntryDate"
    Public Const T_CANVAS_UPDATEUSER As String = "UpdateUser"
    Public Const T_CANVAS_UPDATEDATE As String = "UpdateDate"
    Public Const T_CANVAS_POSTEDUSER As String = "PostedUser"
    Public Const T_CANVAS_POSTEDDATE As String = "PostedDate"
    ''' <summary>
    ''' "ExportedFileNo" and "UploadDateTime" appear on the canvassing tables, M_Footer,
    ''' M_FooterDetail and I_ItemExpired. "ExportedFileNo2" appears only on T_Canvassing and
    ''' T_CanvassingDetail.
    ''' </summary>
    Public Const T_CANVAS_EXPORTEDFILENO As String = "ExportedFileNo"
    Public Const T_CANVAS_UPLOADDATETIME As String = "UploadDateTime"
    Public Const T_CANVAS_EXPORTEDFILENO2 As String = "ExportedFileNo2"
    Public Const T_CANVAS_EXPORTEDSENDFILENO As String = "ExportedSendFileNo"
    ''' <summary>
    ''' The constant name says EXPORTEDSEND, but the column string is "ImportedSendDateTime".
    ''' </summary>
    Public Const T_CANVAS_EXPORTEDSENDDATETIME As String = "ImportedSendDateTime"
    ''' <summary>
    ''' "CanvassingLoadNo" is the key string of T_CanvassingLoad, and the same string is on
    ''' T_CanvassingLoadDetail and T_CanvassingLoadBranch.
    ''' </summary>
    Public Const T_CANVAS_CANVASLOADNO As String = "CanvassingLoadNo"

#End Region

#Region "T_CANVASDET"
    ''' <summary>
    ''' T_CanvassingDetail carries the export and upload columns per line, as well as "SLocID" and
    ''' "ExpireDate".
    ''' </summary>
    Public Const TB_T_CANVASDET As String = "T_CanvassingDetail"

    ''-- Field
    Public Const T_CANVASDET_ID As String = "ID"
    Public Const T_CANVASDET_NO As String = "CanvassingNo"
    Public Const T_CANVASDET_ITEMID As String = "ItemID"
    Public Const T_CANVASDET_ITEMNAME As String = "ItemName"
    Public Const T_CANVASDET_UOM As String = "UOM"
    Public Const T_CANVASDET_QTY As String = "Qty"
    Public Const T_CANVASDET_COGS As String = "COGS"
    Public Const T_CANVASDET_SUBTOTAL As String = "SubTotal"
    Public Const T_CANVASDET_EXPORTEDFILENO As String = "ExportedFileNo"
    Public Const T_CANVASDET_UPLOADDATETIME As String = "UploadDateTime"
    Public Const T_CANVASDET_EXPORTEDFILENO2 As String = "ExportedFileNo2"
    ''' <summary>
    ''' This constant is named T_CANVASDET_SLOCI, not ending in SLOCID, but it holds "SLocID". Use
    ''' the name as spelled.
    ''' </summary>
    Public Const T_CANVASDET_SLOCI As String = "SLocID"
    Public Const T_CANVASDET_EXPDATE As String = "ExpireDate"

#End Region

#Region "T_CANVASLOAD"
    Public Const TB_T_CANVASLOAD As String = "T_CanvassingLoad"

    ''-- Field
    Public Const T_CANVASLOAD_NO As String = "CanvassingLoadNo"
    ''' <summary>
    ''' The date constant is written T_CANVASLOAD_Date in mixed case, while the rest of the region
    ''' is upper case. Visual Basic resolves either spelling to the same identifier.
    ''' </summary>
    Public Const T_CANVASLOAD_Date As String = "CanvassingLoadDate"
    ''' <summary>
    ''' On T_CanvassingLoad the sending-branch column is "BranchIDKirim", while the matching
    ''' constant on T_Canvassing holds "BranchIDSend".
    ''' </summary>
    Public Const T_CANVASLOAD_BRANCHIDSEND As String = "BranchIDKirim"
    Public Const T_CANVASLOAD_BRANCHNAMESEND As String = "BranchNameKirim"
    ''' <summary>
    ''' The vehicle constant here is T_CANVASLOAD_VEHICLE, while other regions use VEHICLENO. The
    ''' string is the same "VehicleNo".
    ''' </summary>
    Public Const T_CANVASLOAD_DELIVERY As String = "DeliveryBy"
    Public Const T_CANVASLOAD_VEHICLE As String = "VehicleNo"
    Public Const T_CANVASLOAD_AMOUNT As String = "Amount"
    Public Const T_CANVASLOAD_REMARK As String = "Remark"
    Public Const T_CANVASLOAD_STSPOSTED As String = "StsPosted"
    Public Const T_CANVASLOAD_ENTRYUSER As String = "EntryUser"
    Public Const T_CANVASLOAD_ENTRYDATE As String = "EntryDate"
    Public Const T_CANVASLOAD_UPDATEUSER As String = "UpdateUser"
    Public Const T_CANVASLOAD_UPDATEDATE As String = "UpdateDate"
    Public Const T_CANVASLOAD_POSTEDUSER As String = "PostedUser"
    Public Const T_CANVASLOAD_POSTEDDATE As String = "PostedDate"
    Public Const T_CANVASLOAD_EXPORTEDFILENO As String = "ExportedFileNo"
    Public Const T_CANVASLOAD_UPLOADDATETIME As String = "UploadDateTime"
#End Region

#Region "T_CANVASLOADDET"
    ''' <summary>
    ''' T_CanvassingLoadDetail has no "-- Field" marker. Its lines carry "COGS" and "SubTotal" but
    ''' no SLocID or ExpireDate constants.
    ''' </summary>
    Public Const TB_T_CANVASLOADDET As String = "T_CanvassingLoadDetail"
    Public Const T_CANVASLOADDET_ID As String = "ID"
    Public Const T_CANVASLOADDET_NO As String = "CanvassingLoadNo"
    Public Const T_CANVASLOADDET_ITEMID As String = "ItemID"
    Public Const T_CANVASLOADDET_ITEMNAME As String = "ItemName"
    Public Const T_CANVASLOADDET_UOM As String = "UOM"
    Public Const T_CANVASLOADDET_QTY As String = "Qty"
    Public Const T_CANVASLOADDET_COGS As String = "COGS"
    Public Const T_CANVASLOADDET_SUBTOTAL As String = "SubTotal"
    Public Const T_CANVASLOADDET_EXPORTEDFILENO As String = "ExportedFileNo"
    Public Const T_CANVASLOADDET_UPLOADDATETIME As String = "UploadDateTime"
#End Region

#Region "T_CANVASLOADBRANCH"
    ''' <summary>
    ''' T_CanvassingLoadBranch pairs a load number with a receiving branch and carries its own
    ''' export and upload columns.
    ''' </summary>
    Public Const TB_T_CANVASLOADBRANCH As String = "T_CanvassingLoadBranch"
    Public Const T_CANVASLOADBRANCH_ID As String = "ID"
    Public Const T_CANVASLOADBRANCH_NO As String = "CanvassingLoadNo"
    ''' <summary>
    ''' The BRANCHID constant here holds "BranchIDReceive", the same string as
    ''' T_CANVAS_BRANCHIDRECEIVE.
    ''' </summary>
    Public Const T_CANVASLOADBRANCH_BRANCHID As String = "BranchIDReceive"
    Public Const T_CANVASLOADBRANCH_EXPORTEDFILENO As String = "ExportedFileNo"
    Public Const T_CANVASLOADBRANCH_UPLOADDATETIME As String = "UploadDateTime"
#End Region

#Region "T_PB"
    Public Const TB_T_PB As String = "T_PermintaanBarang"

    ''-- Field
    Public Const T_PB_PBNO As String = "PBNo"
    Public Const T_PB_PBDATE As String = "PBDate"
    ''' <summary>
    ''' T_PermintaanBarang uses "FromBranchID"/"ToBranchID", while T_Transfer uses the Kirim and
    ''' Terima branch strings. The request and transfer headers cannot share branch constants.
    ''' </summary>
    Public Const T_PB_FROMBRANCHID As String = "FromBranchID"
    Public Const T_PB_FROMBRANCHNAME As String = "FromBranchName"
    Public Const T_PB_TOBRANCHID As String = "ToBranchID"
    Public Const T_PB_TOBRANCHNAME As String = "ToBranchName"
    Public Const T_PB_TOTAL As String = "Total"
    Public Const T_PB_REMARK As String = "Remark"
    Public Const T_PB_TRANSNO As String = "TransNo"
    Public Const T_PB_STSPOSTED As String = "StsPosted"
    ''' <summary>
    ''' "StsTransfer" is a status flag beside "StsPosted". Both headers also hold the other
    ''' document's number.
    ''' </summary>
    Public Const T_PB_STSTRANSFER As String = "StsTransfer"
    Public Const T_PB_ENTRYUSER As String = "EntryUser"
    Public Const T_PB_ENTRYDATE As String = "EntryDate"
    Public Const T_PB_UPDATEUSER As String = "UpdateUser"
    Public Const T_PB_UPDATEDATE As String = "UpdateDate"
    Public Const T_PB_POSTEDUSER As String = "PostedUser"
    Public Const T_PB_POSTEDDATE As String = "PostedDate"
#End Region

#Region "T_PBDET"
    ''' <summary>
    ''' T_PermintaanBarangDetail has no "UOM" or price column. Each line carries "AvgDay",
    ''' "LeadTime", "SCD", "SOH" and "Qty", the same strings as T_PickingList.
    ''' </summary>
    Public Const TB_T_PBDET As String = "T_PermintaanBarangDetail"

    ''-- Field
    Public Const T_PBDET_ID As String = "ID"
    Public Const T_PBDET_PBNO As String = "PBNo"
    Public Const T_PBDET_ITEMID As String = "ItemID"
    Public Const T_PBDET_ITEMNAME As String = "ItemName"
    Public Const T_PBDET_AVGDAY As String = "AvgDay"
    Public Const T_PBDET_LEADTIME As String = "LeadTime"
    Public Const T_PBDET_SCD As String = "SCD"
    Public Const T_PBDET_SOH As String = "SOH"
    Public Const T_PBDET_QTY As String = "Qty"
#End Region

#Region "T_PROD"
    ''' <summary>
    ''' T_Production keeps the produced item on the header ("ItemId" with a lower-case d, "Qty",
    ''' "UOM", "COGS"). The source items go on T_ProductionDetail.
    ''' </summary>
    Public Const TB_T_PROD As String = "T_Production"

    ''-- Field
    Public Const T_PROD_PRODNO As String = "ProdNo"
    Public Const T_PROD_PRODDATE As String = "ProdDate"
    Public Const T_PROD_BRANCHID As String = "BranchID"
    Public Const T_PROD_BRANCHNAME As String = "BranchName"
    Public Const T_PROD_ITEMID As String = "ItemId"
    Public Const T_PROD_ITEMNAME As String = "ItemName"
    Public Const T_PROD_QTY As String = "Qty"
    Public Const T_PROD_UOM As String = "UOM"
    Public Const T_PROD_COGS As String = "COGS"
    Public Const T_PROD_REMARK As String = "Remark"
    Public Const T_PROD_STSPOSTED As String = "StsPosted"
    Public Const T_PROD_ENTRYUSER As String = "EntryUser"
    Public Const T_PROD_ENTRYDATE As String = "EntryDate"
    Public Const T_PROD_UPDATEUSER As String = "UpdateUser"
    Public Const T_PROD_UPDATEDATE As String = "UpdateDate"
    Public Const T_PROD_POSTEDUSER As String = "PostedUser"
    Public Const T_PROD_POSTEDDATE As String = "PostedDate"
#End Region

#Region "T_PRODDET"
    Public Const TB_T_PRODDET As String = "T_ProductionDetail"

    ''-- Field
    Public Const T_PRODDET_ID As String = "ID"
    Public Const T_PRODDET_PRODNO As String = "ProdNo"
    ''' <summary>
    ''' Detail lines name the consumed item with "ItemIDSource" and "ItemNameSource", and keep both
    ''' "BaseQty" and "Qty". These are the same strings as S_POSBOM.
    ''' </summary>
    Public Const T_PRODDET_ITEMIDSOURCE As String = "ItemIDSource"
    Public Const T_PRODDET_ITEMNAMESOURCE As String = "ItemNameSource"
    Public Const T_PRODDET_UOM As String = "UOM"
    Public Const T_PRODDET_BASEQTY As String = "BaseQty"
    Public Const T_PRODDET_QTY As String = "Qty"
    Public Const T_PRODDET_COGS As String = "COGS"
    Public Const T_PRODDET_SLOCID As String = "SLocID"
    Public Const T_PRODDET_EXPDATE As String = "ExpireDate"
#End Region

#Region "T_RECONCILE"
    Public Const TB_T_RECONCILE As String = "T_Reconcile"

    ''-- Field
    Public Const T_RECONCILE_NO As String = "ReconcileNo"
    ''' <summary>
    ''' T_Reconcile keeps both "ReconcileDate" and "ReconcileDateTime", the way S_POS keeps a date
    ''' and a date-time.
    ''' </summary>
    Public Const T_RECONCILE_DATE As String = "ReconcileDate"
    Public Const T_RECONCILE_DATETIME As String = "ReconcileDateTime"
    Public Const T_RECONCILE_BRANCHID As String = "BranchID"
    Public Const T_RECONCILE_BRANCHNAME As String = "BranchName"
    Public Const T_RECONCILE_TOTAL As String = "Total"
    Public Const T_RECONCILE_REMARK As String = "Remark"
    Public Const T_RECONCILE_STSPOSTED As String = "StsPosted"
    Public Const T_RECONCILE_ENTRYUSER As String = "EntryUser"
    Public Const T_RECONCILE_ENTRYDATE As String = "EntryDate"
    Public Const T_RECONCILE_UPDATEUSER As String = "UpdateUser"
    Public Const T_RECONCILE_UPDATEDATE As String = "UpdateDate"
    Public Const T_RECONCILE_POSTEDUSER As String = "PostedUser"
    Public Const T_RECONCILE_POSTEDDATE As String = "PostedDate"
#End Region

#Region "T_RECONCILEDET"
    Public Const TB_T_RECONCILEDET As String = "T_ReconcileDetail"

    ''-- Field
    Public Const T_RECONCILEDET_ID As String = "ID"
    Public Const T_RECONCILEDET_NO As String = "ReconcileNo"
    Public Const T_RECONCILEDET_ITEMID As String = "ItemID"
    Public Const T_RECONCILEDET_ITEMNAME As String = "ItemName"
    Public Const T_RECONCILEDET_UOM As String = "UOM"
    Public Const T_RECONCILEDET_QTY As String = "Qty"
    Public Const T_RECONCILEDET_COGS As String = "COGS"
    ''' <summary>
    ''' A reconcile line has "Qty"/"COGS" and "QtyAfter"/"COGSAfter", plus "QtyDiff". "QtyAfter" and
    ''' "COGSAfter" are the same strings as on R_StockMovement.
    ''' </summary>
    Public Const T_RECONCILEDET_QTYAFT As String = "QtyAfter"
    Public Const T_RECONCILEDET_COGSAFT As String = "COGSAfter"
    Public Const T_RECONCILEDET_QTYDIFF As String = "QtyDiff"
    Public Const T_RECONCILEDET_SUBTOTAL As String = "SubTotal"
    Public Const T_RECONCILEDET_SLOCID As String = "SLocID"
    Public Const T_RECONCILEDET_EXPDATE As String = "ExpireDate"
#End Region

#Region "R_REPORT"
    ''' <summary>
    ''' R_Report lists reports with "ReportView", "ReportGrp" and "ReportOrder" beside the id and
    ''' name.
    ''' </summary>
    Public Const TB_R_REPORT As String = "R_Report"

    ''-- Field
    Public Const R_REPORT_RPTID As String = "ReportId"
    Public Const R_REPORT_RPTNAME As String = "ReportName"
    Public Const R_REPORT_RPTVIEW As String = "ReportView"
    Public Const R_REPORT_RPTGRP As String = "ReportGrp"
    Public Const R_REPORT_RPTORDER As String = "ReportOrder"
#End Region

#Region "R_STKDTL"
    Public Const TB_R_STKDTL As String = "R_StockDetail"

    ''-- Field
    Public Const R_STKDTL_ID As String = "StockDetailID"
    ''' <summary>
    ''' R_StockDetail uses "BranchID" and "ItemID" with capital Ds, and its quantity columns are
    ''' "QtyAfter", "QtyAvailable" and "QtyLock".
    ''' </summary>
    Public Const R_STKDTL_BRANCHID As String = "BranchID"
    Public Const R_STKDTL_BRANCHNAME As String = "BranchName"
    ''' <summary>
    ''' Here the string is "SLOCID" in upper case, while the other stock and detail constants use
    ''' "SLocID".
    ''' </summary>
    Public Const R_STKDTL_SLOCID As String = "SLOCID"
    Public Const R_STKDTL_ITEMID As String = "ItemID"
    Public Const R_STKDTL_ITEMNAME As String = "ItemName"
    Public Const R_STKDTL_EXPDATE As String = "ExpireDate"
    Public Const R_STKDTL_QTYAFT As String = "QtyAfter"
    Public Const R_STKDTL_QTYAVA As String = "QtyAvailable"
    Public Const R_STKDTL_QTYLOCK As String = "QtyLock"
    Public Const R_STKDTL_COGS As String = "COGS"
#End Region

#Region "R_STKMOVE"
    Public Const TB_R_STKMOVE As String = "R_StockMovement"

    ''-- Field
    Public Const R_STKMOVE_ID As String = "StockMovementID"
    ''' <summary>
    ''' R_StockMovement records "TransactionNo", "TransactionType", a date, a date-time and
    ''' "DocumentDate". R_Transaction has the same five strings.
    ''' </summary>
    Public Const R_STKMOVE_TRNNO As String = "TransactionNo"
    Public Const R_STKMOVE_TRNDATE As String = "TransactionDate"
    Public Const R_STKMOVE_TRNDATETIME As String = "TransactionDateTime"
    Public Const R_STKMOVE_DOCDATE As String = "DocumentDate"
    Public Const R_STKMOVE_TRNTYPE As String = "TransactionType"
    Public Const R_STKMOVE_BRANCHID As String = "BranchID"
    Public Const R_STKMOVE_BRANCHNAME As String = "BranchName"
    Public Const R_STKMOVE_ITEMID As String = "ItemID"
    Public Const R_STKMOVE_ITEMNAME As String = "ItemName"
    ''' <summary>
    ''' Each movement row keeps before, change and after values for quantity ("QtyBefore", "Qty",
    ''' "QtyAfter") and for cost ("COGSBefore", "COGS", "COGSAfter").
    ''' </summary>
    Public Const R_STKMOVE_QTYBFR As String = "QtyBefore"
    Public Const R_STKMOVE_QTY As String = "Qty"
    Public Const R_STKMOVE_QTYAFT As String = "QtyAfter"
    Public Const R_STKMOVE_COGSBFR As String = "COGSBefore"
    Public Const R_STKMOVE_COGS As String = "COGS"
    Public Const R_STKMOVE_COGSAFT As String = "COGSAfter"
    Public Const R_STKMOVE_SLSPRICE As String = "SalesPrice"
    Public Const R_STKMOVE_REMARK As String = "Remark"
    ''' <summary>
    ''' R_StockMovement uses "Posted" and "PostedDateTime", while document headers use "StsPosted"
    ''' and "PostedDate". "PostedUser" is the same on both.
    ''' </summary>
    Public Const R_STKMOVE_POSTED As String = "Posted"
    Public Const R_STKMOVE_POSTEDUSER As String = "PostedUser"
    Public Const R_STKMOVE_POSTEDDATETIME As String = "PostedDateTime"
    Public Const R_STKMOVE_QTYLOCK As String = "QtyLock"
    Public Const R_STKMOVE_QTYAVAILABLE As String = "QtyAvailable"
    Public Const R_STKMOVE_BOM As String = "BOM"
    ''' <summary>
    ''' "QtyDoc", "UOMDoc" and "COGSDoc" are separate columns from "Qty" and "COGS". The R_STKMOVE_
    ''' prefix on the view columns further down does not make them R_StockMovement columns.
    ''' </summary>
    Public Const R_STKMOVE_QTYDOC As String = "QtyDoc"
    Public Const R_STKMOVE_UOMDOC As String = "UOMDoc"
    Public Const R_STKMOVE_COGSDOC As String = "COGSDoc"
#End Region

#Region "R_STKOH"
    ''' <summary>
    ''' StockMovementID here uses the same string as R_STKMOVE_ID, and the transaction columns match
    ''' R_StockMovement's strings.
    ''' </summary>
    Public Const TB_R_STKOH As String = "R_StockOnHand"

    ''-- Field
    Public Const R_STKOH_ID As String = "StockOnHandID"
    Public Const R_STKOH_STKDATE As String = "StockDate"
    Public Const R_STKOH_BRANCHID As String = "BranchID"
    Public Const R_STKOH_BRANCHNAME As String = "BranchName"
    ''' <summary>
    ''' R_StockOnHand uses "SLocID", while R_StockDetail's column is "SLOCID".
    ''' </summary>
    Public Const R_STKOH_SLOCID As String = "SLocID"
    Public Const R_STKOH_ITEMID As String = "ItemID"
    Public Const R_STKOH_ITEMNAME As String = "ItemName"
    Public Const R_STKOH_QTYAFT As String = "QtyAfter"
    Public Const R_STKOH_QTYLOCK As String = "QtyLock"
    Public Const R_STKOH_QTYAVAILABLE As String = "QtyAvailable"
    Public Const R_STKOH_COGS As String = "COGS"
    Public Const R_STKOH_EXPDATE As String = "ExpireDate"
    Public Const R_STKOH_REMARK As String = "Remark"
    Public Const R_STKOH_STKMOVEID As String = "StockMovementID"
    Public Const R_STKOH_TRNNO As String = "TransactionNo"
    Public Const R_STKOH_TRNDATE As String = "TransactionDate"
    Public Const R_STKOH_TRNDATETIME As String = "TransactionDateTime"
    Public Const R_STKOH_TRNTYPE As String = "TransactionType"
#End Region

#Region "V_STKCARD"
    ''' <summary>
    ''' vStockCard is declared here with no column constants of its own.
    ''' </summary>
    Public Const V_STKCARD As String = "vStockCard"
#End Region

#Region "V_STKCARD2"
    Public Const V_STKCARD2 As String = "vStockCard2"

    ''-- Field
    Public Const R_STKMOVE_QTYBEGIN As String = "QtyBegin"
    ''' <summary>
    ''' The four constants from QTYBEGIN to QTYINTR carry the R_STKMOVE_ prefix but sit in the
    ''' vStockCard2 region. Their strings ("QtyBegin", "QtyMovement", "QtyReceived", "QtyInTransit")
    ''' have no constants in the R_StockMovement region.
    ''' </summary>
    Public Const R_STKMOVE_QTYMOVE As String = "QtyMovement"
    Public Const R_STKMOVE_QTYRECVD As String = "QtyReceived"
    Public Const R_STKMOVE_QTYINTR As String = "QtyInTransit"
#End Region

#Region "R_TRANS"
    ''' <summary>
    ''' R_Transaction holds the transaction-level columns that R_StockMovement repeats per row, and
    ''' adds "ApproveUser" and "ApproveDate".
    ''' </summary>
    Public Const TB_R_TRANS As String = "R_Transaction"

    ''-- Field
    Public Const R_TRANS_TRNNO As String = "TransactionNo"
    Public Const R_TRANS_TRNDATE As String = "TransactionDate"
    Public Const R_TRANS_TRNDATETIME As String = "TransactionDateTime"
    Public Const R_TRANS_DOCDATE As String = "DocumentDate"
    Public Const R_TRANS_TRNTYPE As String = "TransactionType"
    Public Const R_TRANS_BRANCHID As String = "BranchID"
    Public Const R_TRANS_BRANCHNAME As String = "BranchName"
    Public Const R_TRANS_REMARK As String = "Remark"
    Public Const R_TRANS_APPROVEUSER As String = "ApproveUser"
    Public Const R_TRANS_APPROVEDATE As String = "ApproveDate"
#End Region

#Region "T_BPPPRODUCT"
    Public Const TB_T_BPPPRODUCT As String = "T_BPPProduct"

    ''-- Field
    Public Const T_BPPPRODUCT_TYPE As String = "BPPType"
    ''' <summary>
    ''' T_BPPProduct's product column is "Product", while the detail and shift tables store
    ''' "BPPProduct". "BPPType" is also the string of T_BPPPAYMENT_TYPE.
    ''' </summary>
    Public Const T_BPPPRODUCT_PRODUCT As String = "Product"
    Public Const T_BPPPRODUCT_ITEMID As String = "ItemID"
    Public Const T_BPPPRODUCT_MARGIN As String = "Margin"
    Public Const T_BPPPRODUCT_UPDATEUSER As String = "UpdateUser"
    Public Const T_BPPPRODUCT_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_BPPPAYMENT"
    ''' <summary>
    ''' T_BPPPayment has both an "ID" and a "GUID" column, two reference columns "Ref" and "Ref2",
    ''' and "CustID", not the "CustomerID" string the sales headers use.
    ''' </summary>
    Public Const TB_T_BPPPAYMENT As String = "T_BPPPayment"

    Public Const T_BPPPAYMENT_ID As String = "ID"
    Public Const T_BPPPAYMENT_GUID As String = "GUID"
    Public Const T_BPPPAYMENT_TYPE As String = "BPPType"
    ''' <summary>
    ''' "Ref" and "Ref2" are unlike the "RefNo" string most tables use, so helpers written for RefNo
    ''' will not match them.
    ''' </summary>
    Public Const T_BPPPAYMENT_REF As String = "Ref"
    Public Const T_BPPPAYMENT_REF2 As String = "Ref2"
    Public Const T_BPPPAYMENT_AMOUNT As String = "Amount"
    Public Const T_BPPPAYMENT_BRANCHID As String = "BranchID"
    Public Const T_BPPPAYMENT_REQUESTDATE As String = "RequestDate"
    Public Const T_BPPPAYMENT_USERID As String = "UserID"
    Public Const T_BPPPAYMENT_STATUS As String = "Status"
    Public Const T_BPPPAYMENT_POSNO As String = "POSNo"
    Public Const T_BPPPAYMENT_POSDATE As String = "POSDate"
    Public Const T_BPPPAYMENT_CUSTID As String = "CustID"
    Public Const T_BPPPAYMENT_PASSENGER As String = "Passenger"
#End Region

#Region "O_ISMARTLOG"
    ''' <summary>
    ''' On the voucher log, "VoucherSN" and "VoucherDate" are the same strings as on the top-up
    ''' table, and "CashierNo" is the O_Option string, not "CashierID".
    ''' </summary>
    Public Const TB_O_ISMARTLOG As String = "O_IsmartLog"

    ''-- Field
    Public Const O_ISMARTLOG_ACTIONTYPE As String = "ActionType"
    Public Const O_ISMARTLOG_RESPONSECODE As String = "ResponseCode"
    Public Const O_ISMARTLOG_RESPONSEMESSAGE As String = "ResponseMessage"
    Public Const O_ISMARTLOG_CASHIERNO As String = "CashierNo"
    Public Const O_ISMARTLOG_REQUESTUSER As String = "RequestUser"
    Public Const O_ISMARTLOG_REQUESTDATE As String = "RequestDate"
    Public Const O_ISMARTLOG_VOUCHERSN As String = "VoucherSN"
    Public Const O_ISMARTLOG_VOUCHERDATE As String = "VoucherDate"
#End Region

#Region "M_ISMARTITEM"
    ''' <summary>
    ''' The item list for this service keys rows by "Product" and "Type" and uses "StsActive", not
    ''' "Active". "VoucherType" here differs from the top-up table's "VType".
    ''' </summary>
    Public Const TB_M_ISMARTITEM As String = "M_IsmartItem"

    Public Const M_ISMARTITEM_PRODUCT As String = "Product"
    Public Const M_ISMARTITEM_TYPE As String = "Type"
    Public Const M_ISMARTITEM_VTYPE As String = "VoucherType"
    Public Const M_ISMARTITEM_VTYPEDESC As String = "VoucherTypeDesc"
    Public Const M_ISMARTITEM_AMOUNT As String = "Amount"
    Public Const M_ISMARTITEM_ITEMID As String = "ItemID"
    Public Const M_ISMARTITEM_STSACTIVE As String = "StsActive"
    Public Const M_ISMARTITEM_ENTRYUSER As String = "EntryUser"
    Public Const M_ISMARTITEM_ENTRYDATE As String = "EntryDate"
    Public Const M_ISMARTITEM_UPDATEUSER As String = "UpdateUser"
    Public Const M_ISMARTITEM_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_TopUpIsmart"
    Public Const TB_T_TOPUPISMART As String = "T_TopUpIsmart"

    ''-- Field
    Public Const T_TOPUPISMART_TOPUPNO As String = "TopUpNo"
    ''' <summary>
    ''' The top-up table keeps "POSNo", "CashierID" and "UserID" with the same strings as S_POS,
    ''' along with "Operator", "VType", "Amount" and "HPNo".
    ''' </summary>
    Public Const T_TOPUPISMART_TOPUPDATE As String = "TopUpDate"
    Public Const T_TOPUPISMART_BRANCHID As String = "BranchID"
    Public Const T_TOPUPISMART_POSNO As String = "POSNo"
    Public Const T_TOPUPISMART_CASHIERID As String = "CashierID"
    Public Const T_TOPUPISMART_USERID As String = "UserID"
    Public Const T_TOPUPISMART_OPERATOR As String = "Operator"
    Public Const T_TOPUPISMART_VTYPE As String = "VType"
    Public Const T_TOPUPISMART_AMOUNT As String = "Amount"
    Public Const T_TOPUPISMART_HPNO As String = "HPNo"
    Public Const T_TOPUPISMART_VOUCHERSN As String = "VoucherSN"
    Public Const T_TOPUPISMART_VOUCHERDATE As String = "VoucherDate"
#End Region

#Region "M_Monitoring"
    ''' <summary>
    ''' Despite the TB_ prefix, the target is vBranchPing, named like the v-prefixed views in this
    ''' module. The M_-prefixed columns below belong to it, not to any M_ table.
    ''' </summary>
    Public Const TB_M_Monitoring As String = "vBranchPing"
    ''' <summary>
    ''' M_BranchID holds "BranchId", the same string as M_BRANCH_ID, and M_TVID holds "TVID", the
    ''' same as X_DEVICE_TVID. These short M_ names are visible throughout the namespace like every
    ''' other member of this module.
    ''' </summary>
    Public Const M_BranchID As String = "BranchId"
    Public Const M_BranchName As String = "BranchName"
    Public Const M_Status As String = "Status"
    Public Const M_LastPing As String = "LastPing"
    Public Const M_POSVer As String = "POSVer"
    Public Const M_ImexVer As String = "ImExVer"
    Public Const M_UpdSQL As String = "UpdSQL"
    ''' <summary>
    ''' "POSVer", "ImExVer" and "UpdSQL" appear only on vBranchPing. The ImExVer string has a
    ''' capital E that the constant name M_ImexVer lacks.
    ''' </summary>
    Public Const M_TVID As String = "TVID"
#End Region

#Region "T_SETORAN"
    Public Const TB_T_SETORAN As String = "T_SetoranTunai"
    Public Const T_SETORAN_NO As String = "SetoranTunaiNo"
    Public Const T_SETORAN_DATE As String = "SetoranTunaiDate"
    ''' <summary>
    ''' T_SetoranTunai uses "BranchId", while its detail table uses "BranchID". The capitals differ
    ''' between header and detail.
    ''' </summary>
    Public Const T_SETORAN_BRANCHID As String = "BranchId"
    Public Const T_SETORAN_STARTDATE As String = "StartDate"
    Public Const T_SETORAN_ENDDATE As String = "EndDate"
    ''' <summary>
    ''' The three Nominal columns are not spelled like their NOM constant names, and
    ''' T_SETORAN_NOMKURANG's string is longer than its name suggests. Search by the stored string.
    ''' </summary>
    Public Const T_SETORAN_NOMTERIMA As String = "NominalTerima"
    Public Const T_SETORAN_NOMSETOR As String = "NominalSetoran"
    Public Const T_SETORAN_NOMKURANG As String = "NominalKekurangan"
    ''' <summary>
    ''' "VirtualAccount", "NomorBukti" and "PickupServiceId" appear only on T_SetoranTunai.
    ''' </summary>
    Public Const T_SETORAN_VA As String = "VirtualAccount"
    Public Const T_SETORAN_BUKTI As String = "NomorBukti"
    Public Const T_SETORAN_PICKUP As String = "PickupServiceId"
    Public Const T_SETORAN_MEMO As String = "Memo"
    Public Const T_SETORAN_STSPOSTED As String = "StsPosted"
    Public Const T_SETORAN_ENTRYUSER As String = "EntryUser"
    Public Const T_SETORAN_ENTRYDATE As String = "EntryDate"
    Public Const T_SETORAN_UPDATEUSER As String = "UpdateUser"
    Public Const T_SETORAN_UPDATEDATE As String = "UpdateDate"
    Public Const T_SETORAN_POSTEDUSER As String = "PostedUser"
    Public Const T_SETORAN_POSTEDDATE As String = "PostedDate"

#End Region

#Region "T_SETORANDET"
    Public Const TB_T_SETORANDET As String = "T_SetoranTunaiDetail"
    ''' <summary>
    ''' Each T_SetoranTunaiDetail row has its own "ID", a "Tipe", a "RefNo" and a "Nominal", plus
    ''' the branch, shift date and shift triple.
    ''' </summary>
    Public Const T_SETORANDET_ID As String = "ID"
    Public Const T_SETORANDET_SETORANNO As String = "SetoranTunaiNo"
    Public Const T_SETORANDET_TIPE As String = "Tipe"
    Public Const T_SETORANDET_REFNO As String = "RefNo"
    Public Const T_SETORANDET_BRANCHID As String = "BranchID"
    Public Const T_SETORANDET_SHIFTDATE As String = "ShiftDate"
    Public Const T_SETORANDET_SHIFTID As String = "ShiftID"
    Public Const T_SETORANDET_NOMINAL As String = "Nominal"
#End Region

#Region "BPP & PPOB"
#Region "T_BPP_Master"
    ''' <summary>
    ''' These values are labels, not table or column names. Each is a distinct string, so an
    ''' equality test against one never matches another.
    ''' </summary>
    Public Const T_BPP_ISMART As String = "ISMART TOPUP"
    ''' <summary>
    ''' T_BPP_POSPAY holds the long label and T_BPP_POSPAY_CODE the short one. Use whichever matches
    ''' the text being compared.
    ''' </summary>
    Public Const T_BPP_POSPAY As String = "POS PAY (PAKET POS)"
    ''' <summary>
    ''' The short code has no space, while the long label above it has a space between the same two
    ''' words. A Contains or StartsWith test with the code string against the long label is false,
    ''' so each must be compared against its own kind of text.
    ''' </summary>
    Public Const T_BPP_POSPAY_CODE As String = "POSPAY"
    Public Const T_BPP_RZ As String = "RUMAHZAKAT"
    ''' <summary>
    ''' T_BPP_CITILINK uses a space, while T_BPP_CITILINKPAY uses an underscore and no space.
    ''' </summary>
    Public Const T_BPP_CITILINK As String = "CITILINK PAYMENT"
    ''' <summary>
    ''' The two labels differ only in a space versus an underscore. An equality test against one
    ''' never matches the other.
    ''' </summary>
    Public Const T_BPP_CITILINKPAY As String = "CITILINK_PAYMENT"
    ''' <summary>
    ''' T_BPP_WATERBOOM is "VOUCHER WATERBOM" and T_BPP_WATERBOM is "WATERBOM". The names differ by
    ''' one letter, and the values are not interchangeable.
    ''' </summary>
    Public Const T_BPP_WATERBOOM As String = "VOUCHER WATERBOM"
    ''' <summary>
    ''' This label is the tail of the longer label just above. An EndsWith or Contains test against
    ''' it is true for both, so only an equality test tells them apart.
    ''' </summary>
    Public Const T_BPP_WATERBOM As String = "WATERBOM"
    ''' <summary>
    ''' The three labels starting here share the same first word. A StartsWith test on that word
    ''' matches all three, while equality picks out one.
    ''' </summary>
    Public Const T_BPP_RZQURBAN1 As String = "SUPERQURBAN KAMBING"
    Public Const T_BPP_RZQURBAN2 As String = "SUPERQURBAN SAPI 1/7"
    Public Const T_BPP_RZQURBAN3 As String = "SUPERQURBAN SAPI 1 EKOR"
    Public Const T_BPP_OTOMONTIR As String = "OTOMONTIR"
    Public Const T_BPP_CMS As String = "MULTI PAYMENT"
    ''' <summary>
    ''' This label is the previous one followed by a space and three more characters. StartsWith
    ''' against the shorter label is true for both, so test the longer label first or use equality.
    ''' </summary>
    Public Const T_BPP_CMSH2H As String = "MULTI PAYMENT H2H"
    Public Const T_BPP_EVOUCHER As String = "E-VOUCHER BBM"
    ''' <summary>
    ''' Each denomination is its own label, and comparing against T_BPP_EVOUCHER matches none of
    ''' these three.
    ''' </summary>
    Public Const T_BPP_EVOUCHER_25 As String = "E-VOUCHER BBM RP. 25.000"
    ''' <summary>
    ''' A StartsWith test against the plain voucher label is true for all three denomination labels.
    ''' Telling the denominations apart needs equality or a test on the amount text at the end.
    ''' </summary>
    Public Const T_BPP_EVOUCHER_50 As String = "E-VOUCHER BBM RP. 50.000"
    Public Const T_BPP_EVOUCHER_100 As String = "E-VOUCHER BBM RP. 100.000"
#End Region

#Region "T_BBP"
    ''' <summary>
    ''' S_BPP mirrors S_POS's header columns, using "BPPNo", "BPPDate" and "BPPDateTime". It has no
    ''' member, service charge, PB1 or coupon columns.
    ''' </summary>
    Public Const TB_S_BPP As String = "S_BPP"

    Public Const S_BPP_BPPNO As String = "BPPNo"
    Public Const S_BPP_STS As String = "Sts"
    Public Const S_BPP_BRANCHID As String = "BranchId"
    Public Const S_BPP_BPPDATE As String = "BPPDate"
    Public Const S_BPP_BPPDATETIME As String = "BPPDateTime"
    Public Const S_BPP_CASHIERID As String = "CashierID"
    Public Const S_BPP_SHIFTID As String = "ShiftID"
    Public Const S_BPP_USERID As String = "UserID"
    Public Const S_BPP_REMARK As String = "Remark"
    Public Const S_BPP_TOTDISCAMOUNT As String = "TotalDiscountAmount"
    Public Const S_BPP_TOTTAXAMOUNT As String = "TotalTaxAmount"
    Public Const S_BPP_TOTTRANSAMOUNT As String = "TotalTransaction"
    Public Const S_BPP_TOTSTRUCT As String = "TotalStruct"
    Public Const S_BPP_EXTRACHARGE As String = "ExtraCharge"
    Public Const S_BPP_PAYMENT As String = "Payment"
    Public Const S_BPP_CHANGE As String = "Change"
    Public Const S_BPP_TRANSCOUNT As String = "TransactionCount"
#End Region

#Region "T_BBPDetail"
    ''' <summary>
    ''' S_BPPDetail replaces ItemID and ItemName with "BPPProduct" and "BPPDescription". It has no
    ''' UOM, COGS, SLocID or ExpireDate constants.
    ''' </summary>
    Public Const TB_S_BPPDET As String = "S_BPPDetail"

    ''-- Field
    Public Const S_BPPDET_ID As String = "ID"
    Public Const S_BPPDET_BPPNO As String = "BPPNo"
    Public Const S_BPPDET_BPPDATE As String = "BPPDate"
    Public Const S_BPPDET_PRODUCT As String = "BPPProduct"
    Public Const S_BPPDET_DESC As String = "BPPDescription"
    Public Const S_BPPDET_QTY As String = "Qty"
    Public Const S_BPPDET_PRICE As String = "Price"
    Public Const S_BPPDET_TAXRATE As String = "TaxRate"
    Public Const S_BPPDET_TAXAMOUNT As String = "TaxAmount"
    Public Const S_BPPDET_DISCOUNT As String = "Discount"
    Public Const S_BPPDET_SUBTOTAL As String = "Subtotal"
#End Region

#Region "T_BBPPOSPAY"
    ''' <summary>
    ''' S_BPPPaymentMethod has the same column strings as S_POSPaymentMethod, except that "BPPNo"
    ''' and "BPPDate" replace "POSNo" and "POSDate".
    ''' </summary>
    Public Const TB_S_BPPPAY As String = "S_BPPPaymentMethod"

    ''-- Field
    Public Const S_BPPPAY_ID As String = "ID"
    Public Const S_BPPPAY_BPPNO As String = "BPPNo"
    Public Const S_BPPPAY_BPPDATE As String = "BPPDate"
    Public Const S_BPPPAY_PAYMENTMETHOD As String = "PaymentMethod"
    Public Const S_BPPPAY_REFNO As String = "RefNo"
    Public Const S_BPPPAY_EDCID As String = "EDCId"
    Public Const S_BPPPAY_CARDNO As String = "CardNo"
    Public Const S_BPPPAY_CARDTYPE As String = "CardType"
    Public Const S_BPPPAY_VERIFYNO As String = "VerifyNo"
    Public Const S_BPPPAY_AMOUNT As String = "Amount"
    Public Const S_BPPPAY_EXTRACHARGERATE As String = "ExtraChargeRate"
    Public Const S_BPPPAY_EXTRACHARGEAMT As String = "ExtraChargeAmount"
    Public Const S_BPPPAY_TOTALAMOUNT As String = "TotalAmount"
#End Region

#Region "T_BPPPRODUCTITEM"
    ''' <summary>
    ''' T_BPPProductItem has only two column constants, "ProductItemId" and "ProductItemName".
    ''' Neither matches "BPPProduct" or "Product".
    ''' </summary>
    Public Const TB_T_BPPPRODUCTITEM As String = "T_BPPProductItem"
    Public Const T_BPPPRODUCTITEM_PRODUCTITEMID As String = "ProductItemId"
    Public Const T_BPPPRODUCTITEM_PRODUCTITEMNAME As String = "ProductItemName"
#End Region

#End Region

#Region "M_COUPON"
    ''' <summary>
    ''' M_CouponGroup has the usual Entry and Update audit pairs. Its key "CouponGroupID" is the
    ''' string used on M_Coupon, S_POS, S_POSHistory and T_PromoCouponGroup.
    ''' </summary>
    Public Const TB_M_COUPONGRP As String = "M_CouponGroup"

    Public Const M_COUPONGRP_ID As String = "CouponGroupID"
    Public Const M_COUPONGRP_NAME As String = "CouponGroupName"
    Public Const M_COUPONGRP_ENTRYUSER As String = "EntryUser"
    Public Const M_COUPONGRP_ENTRYDATE As String = "EntryDate"
    Public Const M_COUPONGRP_UPDATEUSER As String = "UpdateUser"
    Public Const M_COUPONGRP_UPDATEDATE As String = "UpdateDate"

    ''' <summary>
    ''' CouponGroupID here is the same string used by S_POS, S_POSHistory and T_PromoCouponGroup.
    ''' </summary>
    Public Const TB_M_COUPON As String = "M_Coupon"

    Public Const M_COUPON_NO As String = "CouponNo"
    Public Const M_COUPON_GROUPID As String = "CouponGroupID"
    Public Const M_COUPON_CREATEDATE As String = "CreateDate"
    ''' <summary>
    ''' M_Coupon has "CreateDate" and "ExpireDate" as well as the EntryDate audit column.
    ''' "ExpireDate" is the same string the stock detail tables use for a batch expiry.
    ''' </summary>
    Public Const M_COUPON_EXPIREDATE As String = "ExpireDate"
    ''' <summary>
    ''' "POSNo", "POSDate" and "BranchID" on M_Coupon are the S_POS strings, except that S_POS's
    ''' branch column is "BranchId".
    ''' </summary>
    Public Const M_COUPON_POSNO As String = "POSNo"
    Public Const M_COUPON_POSDATE As String = "POSDate"
    Public Const M_COUPON_BRANCHID As String = "BranchID"
    Public Const M_COUPON_ENTRYUSER As String = "EntryUser"
    Public Const M_COUPON_ENTRYDATE As String = "EntryDate"
    Public Const M_COUPON_UPDATEUSER As String = "UpdateUser"
    Public Const M_COUPON_UPDATEDATE As String = "UpdateDate"
    ''' <summary>
    ''' "Multiple" appears only on M_Coupon.
    ''' </summary>
    Public Const M_COUPON_MULTIPLE As String = "Multiple"
#End Region

#Region "M_PriceChange"
    ''' <summary>
    ''' The constant carries the M_ prefix, but the table is T_PriceChange. The same holds for
    ''' TB_M_PRICECHANGEDET.
    ''' </summary>
    Public Const TB_M_PRICECHANGE As String = "T_PriceChange"

    Public Const M_PRICECHANGE_NO As String = "PriceChangeNo"
    Public Const M_PRICECHANGE_DATE As String = "PriceChangeDate"
    ''' <summary>
    ''' T_PriceChange has a single "EffectiveDate", while the promo tables split validity into
    ''' "EffectiveDateFrom"/"EffectiveDateTo" and time columns.
    ''' </summary>
    Public Const M_PRICECHANGE_EFFECTIVEDATE As String = "EffectiveDate"
    Public Const M_PRICECHANGE_ENTRYUSER As String = "EntryUser"
    Public Const M_PRICECHANGE_ENTRYDATE As String = "EntryDate"
    Public Const M_PRICECHANGE_UPDATEUSER As String = "UpdateUser"
    Public Const M_PRICECHANGE_UPDATEDATE As String = "UpdateDate"
    Public Const M_PRICECHANGE_STSPOSTED As String = "StsPosted"
    Public Const M_PRICECHANGE_POSTEDUSER As String = "PostedUser"
    Public Const M_PRICECHANGE_POSTEDDATE As String = "PostedDate"
#End Region

#Region "MPriceList"
    ''' <summary>
    ''' Same string as TB_M_SUPPPRICELIST. Both constants name the M_PriceList table, so a change to
    ''' one must be made to the other or they will point at different tables.
    ''' </summary>
    Public Const TB_M_PRICELIST As String = "M_PriceList"
#End Region

#Region "T_PriceChangeDetail"
    ''' <summary>
    ''' T_PriceChangeDetail's ID constant holds "PriceId", and its zone column is "ZoneId" with a
    ''' lower-case d, unlike "ZoneID" on M_Zone, I_ItemZone and T_Promo.
    ''' </summary>
    Public Const TB_M_PRICECHANGEDET As String = "T_PriceChangeDetail"

    Public Const M_PRICECHANGEDET_ID As String = "PriceId"
    Public Const M_PRICECHANGEDET_NO As String = "PriceChangeNo"
    Public Const M_PRICECHANGEDET_ITEMID As String = "ItemId"
    Public Const M_PRICECHANGEDET_ZONEID As String = "ZoneId"
    ''' <summary>
    ''' The detail price column is "SellingPrice", the same string as on I_ItemDetail and
    ''' I_ItemZone.
    ''' </summary>
    Public Const M_PRICECHANGEDET_PRICE As String = "SellingPrice"
#End Region

#Region "M_Footer"
    ''' <summary>
    ''' M_Footer has "StartDate", "EndDate" and "ContentFooter" with only the Update audit pair,
    ''' plus the export and upload columns also used by the canvassing tables.
    ''' </summary>
    Public Const TB_M_FOOTER As String = "M_Footer"

    Public Const M_FOOTER_ID As String = "FooterId"
    Public Const M_FOOTER_STARTDATE As String = "StartDate"
    Public Const M_FOOTER_ENDDATE As String = "EndDate"
    Public Const M_FOOTER_CONTENT As String = "ContentFooter"
    Public Const M_FOOTER_UPDATEUSER As String = "UpdateUser"
    Public Const M_FOOTER_UPDATEDATE As String = "UpdateDate"
    Public Const M_FOOTER_EXPORTEDFILENO As String = "ExportedFileNo"
    Public Const M_FOOTER_UPLOADDATETIME As String = "UploadDateTime"
#End Region

#Region "M_FooterDetail"
    Public Const TB_M_FOOTERDET As String = "M_FooterDetail"

    ''' <summary>
    ''' M_FooterDetail links a "FooterId" to a "BranchId" and carries its own copy of the export and
    ''' upload columns.
    ''' </summary>
    Public Const M_FOOTERDET_ID As String = "FooterId"
    Public Const M_FOOTERDET_BRANCHID As String = "BranchId"
    Public Const M_FOOTERDET_EXPORTEDFILENO As String = "ExportedFileNo"
    Public Const M_FOOTERDET_UPLOADDATETIME As String = "UploadDateTime"
#End Region

#Region "T_ClosingPeriod"
    Public Const TB_T_CLOSINGPERIOD As String = "T_ClosingPeriod"

    ''' <summary>
    ''' "ClosingPeriod" is also the string of T_SHIFT_CLOSINGPERIOD.
    ''' </summary>
    Public Const T_CLOSINGPERIOD_CLOSINGPERIOD As String = "ClosingPeriod"
    Public Const T_CLOSINGPERIOD_REMARK As String = "Remark"
    ''' <summary>
    ''' T_ClosingPeriod keeps a Posted pair as well as the Entry and Update audit pairs, in the
    ''' order written here.
    ''' </summary>
    Public Const T_CLOSINGPERIOD_STSPOSTED As String = "StsPosted"
    Public Const T_CLOSINGPERIOD_ENTRYUSER As String = "EntryUser"
    Public Const T_CLOSINGPERIOD_ENTRYDATE As String = "EntryDate"
    Public Const T_CLOSINGPERIOD_POSTEDUSER As String = "PostedUser"
    Public Const T_CLOSINGPERIOD_POSTEDDATE As String = "PostedDate"
    Public Const T_CLOSINGPERIOD_UPDATEUSER As String = "UpdateUser"
    Public Const T_CLOSINGPERIOD_UPDATEDATE As String = "UpdateDate"
#End Region

#Region "T_ListSOH"
    ''' <summary>
    ''' The T_ListSOH constant names mix case (T_ListSOH_ItemID and so on), while most regions use
    ''' all capitals. Visual Basic identifiers are not case-sensitive, so a new constant differing
    ''' only in case would clash with an existing one.
    ''' </summary>
    Public Const TB_T_ListSOH As String = "T_ListSOH"

    Public Const T_ListSOH_ID As String = "ID"
    Public Const T_ListSOH_BranchID As String = "BranchID"
    Public Const T_ListSOH_BranchName As String = "BranchName"
    Public Const T_ListSOH_ItemID As String = "ItemId"
    Public Const T_ListSOH_ItemName As String = "ItemName"
    Public Const T_ListSOH_CategoryName As String = "CategoryName"
    Public Const T_ListSOH_ItemType As String = "ItemType"
    Public Const T_ListSOH_BaseUOM As String = "BaseUOM"
    Public Const T_ListSOH_QtyAfter As String = "QtyAfter"
    Public Const T_ListSOH_QtyAva As String = "QtyAvailable"
    Public Const T_ListSOH_QtyLock As String = "QtyLock"
    ''' <summary>
    ''' T_ListSOH stores "COGSAfter", while R_StockOnHand stores "COGS". "QtyAfter", "QtyAvailable"
    ''' and "QtyLock" use the same strings on both.
    ''' </summary>
    Public Const T_ListSOH_COGSAfter As String = "COGSAfter"
    Public Const T_ListSOH_StockDate As String = "StockDate"
    ''' <summary>
    ''' "StockDateTime" appears only on T_ListSOH. R_StockOnHand has only "StockDate".
    ''' </summary>
    Public Const T_ListSOH_StockDateTime As String = "StockDateTime"
#End Region

#Region "T_ViewPL"
    ''' <summary>
    ''' T_PickingList uses the same column strings as T_PermintaanBarangDetail: PBNo, ItemID,
    ''' ItemName, AvgDay, LeadTime, SCD, SOH and Qty.
    ''' </summary>
    Public Const TB_T_PL As String = "T_PickingList"

    ''' <summary>
    ''' T_PickingList has its own "ID" column. T_PermintaanBarangDetail's ID constant also holds
    ''' "ID".
    ''' </summary>
    Public Const T_PL_ID As String = "ID"
    Public Const T_PL_PBNO As String = "PBNo"
    Public Const T_PL_ITEMID As String = "ItemID"
    Public Const T_PL_ITEMNAME As String = "ItemName"
    Public Const T_PL_AVGDAY As String = "AvgDay"
    Public Const T_PL_LEADTIME As String = "LeadTime"
    Public Const T_PL_SCD As String = "SCD"
    Public Const T_PL_SOH As String = "SOH"
    Public Const T_PL_QTY As String = "Qty"

#End Region

#Region "I_ItemExpired"
    ''' <summary>
    ''' The constant is TB_M_ITEMEXP, but the table is I_ItemExpired. Its expiry column "ExpireDate"
    ''' is the same string as on the stock and detail tables.
    ''' </summary>
    Public Const TB_M_ITEMEXP As String = "I_ItemExpired"

    Public Const M_ITEMEXP_ID As String = "ID"
    Public Const M_ITEMEXP_ITEMID As String = "ItemId"
    Public Const M_ITEMEXP_ITEMNAME As String = "ItemName"
    Public Const M_ITEMEXP_EXPDATE As String = "ExpireDate"
    Public Const M_ITEMEXP_BRANCHID As String = "BranchID"
    Public Const M_ITEMEXP_ENTRYUSER As String = "EntryUser"
    Public Const M_ITEMEXP_ENTRYDATE As String = "EntryDate"
    Public Const M_ITEMEXP_UPDATEUSER As String = "UpdateUser"
    Public Const M_ITEMEXP_UPDATEDATE As String = "UpdateDate"
    Public Const M_ITEMEXP_EXPORTEDFILENO As String = "ExportedFileNo"
    Public Const M_ITEMEXP_UPLOADDATETIME As String = "UploadDateTime"
#End Region

    ''' <summary>
    ''' M_Sloc and M_SupplierArea are declared outside any #Region block.
    ''' </summary>
    Public Const TB_M_SLOC As String = "M_Sloc"

    ''' <summary>
    ''' M_SLOC_ID holds "SlocID" with a lower-case l. Most tables use "SLocID", and R_StockDetail
    ''' uses "SLOCID", so the same location column appears with three different capitalisations.
    ''' </summary>
    Public Const M_SLOC_ID As String = "SlocID"
    Public Const M_SLOC_NAME As String = "SlocName"

    ''' <summary>
    ''' M_SupplierArea has a single column constant, "Active".
    ''' </summary>
    Public Const TB_M_SUPPLIERAREA As String = "M_SupplierArea"

    Public Const M_SUPPLIERAREA_ACTIVE As String = "Active"

    ''' <summary>
    ''' These have no table prefix and sit outside any region. Apart from PRETNO2, their strings
    ''' appear nowhere else in this module.
    ''' </summary>
    Public Const SNAME As String = "SName"
    ''' <summary>
    ''' PRETNO2 resolves to "PRetNo", the same string as T_PRET_PRETNO. PRETDATE2 is "PRetDate2" and
    ''' does not match T_PRET_PRETDATE.
    ''' </summary>
    Public Const PRETNO2 As String = "PRetNo"
    Public Const PRETDATE2 As String = "PRetDate2"
    ''' <summary>
    ''' NRITEMNAME, NRQTY, NRPRICE and NRTOTAL share the NR prefix with NRDOCNO in the NotaRetur
    ''' region below, but are declared outside it and outside the T_NR_ naming.
    ''' </summary>
    Public Const NRITEMNAME As String = "NRItemName"
    Public Const NRQTY As String = "NRQty"
    Public Const NRPRICE As String = "NRPrice"
    Public Const NRTOTAL As String = "NRTotal"

#Region "NotaRetur"
    ''' <summary>
    ''' TB_T_NOTARETUR and TB_T_NOTARETURDETAIL are declared back to back, with no separate column
    ''' block for the detail table.
    ''' </summary>
    Public Const TB_T_NOTARETUR As String = "T_NotaRetur"
    ''' <summary>
    ''' One region names both T_NotaRetur and T_NotaReturDetail. The T_NR_ constants do not say
    ''' which of the two each column belongs to.
    ''' </summary>
    Public Const TB_T_NOTARETURDETAIL As String = "T_NotaReturDetail"

    ''' <summary>
    ''' NRDOCNO has no T_NR_ prefix even though it sits with the nota retur columns.
    ''' </summary>
    Public Const NRDOCNO As String = "NRDocNo"
    ''' <summary>
    ''' "FakturNo" and "NotaReturNo" both appear only here. "SupplierId" further down uses a
    ''' lower-case d, matching M_SUPPLIER_ID but not T_PO's "SupplierID".
    ''' </summary>
    Public Const T_NR_FAKTURNO As String = "FakturNo"
    Public Const T_NR_NOTARETURNO As String = "NotaReturNo"
    Public Const T_NR_NOTARETURDATE As String = "NotaReturDate"
    Public Const T_NR_SUPPLIERID As String = "SupplierId"
    Public Const T_NR_AMOUNT As String = "Amount"
    Public Const T_NR_PPN As String = "PPN"
    Public Const T_NR_CREATEDATE As String = "CreateDate"
    ''' <summary>
    ''' The audit columns here are CreateBy/CreateDate and UpdateBy/UpdateDate, not the
    ''' EntryUser/UpdateUser pair most tables use. Shared audit-field code will not match these
    ''' names.
    ''' </summary>
    Public Const T_NR_CREATEBY As String = "CreateBy"
    ''' <summary>
    ''' T_NR_POSTED holds "Posted", like R_StockMovement, not the "StsPosted" used by document
    ''' headers. "NRID" and "Status" also appear here.
    ''' </summary>
    Public Const T_NR_POSTED As String = "Posted"
    Public Const T_NR_NRID As String = "NRID"
    Public Const T_NR_STATUS As String = "Status"
    Public Const T_NR_UPDATEDATE As String = "UpdateDate"
    ''' <summary>
    ''' "UpdateBy" appears only on the nota retur tables. Everywhere else the updater column is
    ''' "UpdateUser", while "UpdateDate" is the same string here as elsewhere.
    ''' </summary>
    Public Const T_NR_UPDATEBY As String = "UpdateBy"


#End Region

End Module
