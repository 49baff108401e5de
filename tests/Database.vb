''' <summary>
''' Points the program's globals at the test database that .ci/run loads into the SQL Server
''' stand-in (src/Database/QuadeTo.sql on 127.0.0.1,14330, or QT_SERVER), logged in as the seeded user.
''' </summary>
Public Module Database
    Public Const BranchID As String = "B001"
    Public Const UserID As String = "ADMIN"

    Public Sub Connect()
        G_strConn = da_GetConnString(If(Environment.GetEnvironmentVariable("QT_SERVER"), "127.0.0.1,14330"), "sa", "sa", "QuadeTo")
        G_strDatabaseNm = "QuadeTo"
        G_strBranchID = BranchID
        G_strUserID = UserID
        G_strCashierNo = "01"
    End Sub

    ''' <summary>The first value of a query's first row, read through the program's own data access.</summary>
    Public Function Scalar(ByVal pi_strQuery As String) As Object
        Return da_GetDS3(pi_strQuery).Tables(0).Rows(0)(0)
    End Function
End Module
