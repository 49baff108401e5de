''' <summary>
''' The globals that every form shares: the connection, the logged-in user and branch, the till
''' registration and the company details. frm_Splash and frm_Login fill them at the start.
''' </summary>
Module modPublic
    ''' <summary>Goes between the statements of one batch sent to the database.</summary>
    Public Const SQL_DELI As String = ";" & vbCrLf

    Public Enum FormModeEnum
        Enum_None
        Enum_Add
        Enum_Edit
        Enum_View
    End Enum

    Public Enum ProcessEnum
        Enum_Read
        Enum_Insert
        Enum_Update
        Enum_Delete
        Enum_Print
        Enum_Approve
        Enum_Special
    End Enum

    Public G_appVersion As String = ""
    Public G_strMyPath As String = ""
    Public G_strConn As String = ""
    Public G_strServerNm As String = ""
    Public G_strDatabaseNm As String = ""
    ''' <summary>The date that time-only values are put on.</summary>
    Public G_strTimeZero As String = "01-Jan-1900"

    Public G_strUserID As String = ""
    Public G_strUserNm As String = ""
    Public G_strBranchID As String = ""
    Public G_strBranchNm As String = ""
    Public G_isHeadOffice As Boolean
    Public G_isWarehouse As Boolean
    Public G_dblFreeTax As Double

    Public G_strCompanyName As String = ""
    Public G_strCompanyAddr As String = ""
    Public G_strCompanyTelp As String = ""
    Public G_strCompanyFax As String = ""

    Public G_strCashierNo As String = ""
    Public G_strPathLogoPOS As String = ""
    Public G_strPathLogoReceipt As String = ""
    Public G_strPathBackupDB As String = ""
    Public G_strPrinterCashier As String = ""
    Public G_strReceiptRowAfter As String = ""
    Public G_strReceiptRowBefore As String = ""
    Public G_strPortBCA As String = ""
    Public G_strPortMandiri As String = ""
    Public G_DrawerID As Long

    Public G_strTrnType As String = ""
    Public G_CouponID As String = ""
    Public G_CouponNo As String = ""
    Public G_CustID As String = ""
    Public G_MemberID As String = ""
    Public G_MemberName As String = ""
    Public G_MemberGroupID As String = ""
    Public G_MemberGroupName As String = ""
End Module
