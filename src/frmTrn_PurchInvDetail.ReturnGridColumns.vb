Partial Public Class frmTrn_PurchInvDetail

    ''' <summary>
    ''' Column positions of the purchase return grid dg3, in the designer's column order (the same
    ''' indices GetPRetInfo writes by number).
    ''' </summary>
    Private Enum GCol3
        No = 0
        iPRetNo = 1
        PRetDate = 2
        iBranchID = 3
        BranchName = 4
        iGRNo = 5
        GRDate = 6
        Remark = 7
        TotalTransc = 8
        iDiscRate = 9
        iDiscAmount = 10
        iDiscAmount1 = 11
        iTaxRate = 12
        iTaxAmount = 13
        iFinalAmount = 14
    End Enum

End Class
