Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Management
Imports System.Data.SqlClient
Imports Newtonsoft.Json


Partial Public Class clsReport

    ''' <summary>
    ''' Returns per-branch, per-item stock totals from R_StockDetail joined to I_Item and
    ''' I_ItemCategory, narrowed by branch, category, item and non-zero options and run through
    ''' da_GetDS. On error a message box is shown and Nothing is returned.
    ''' </summary>
    Function GET_RPT_STOCKDETAIL(ByVal pi_dtDate As Date, ByVal pi_dsBranch As DataSet, Optional ByVal pi_intRepType As Integer = 0, Optional ByVal pi_strInIdItemCats1 As String = "", Optional ByVal pi_strInIdItemCats2 As String = "", Optional ByVal pi_strInIdItems1 As String = "", Optional ByVal pi_blnNotZero As Boolean = False, Optional ByVal pi_blnBranch As Boolean = False, Optional ByVal pi_blnLst As Boolean = False) As DataSet
        Dim lo_clsMaster As New clsMaster
        Dim LstrSQL As String = ""
        Dim LstrSQLBranch As String = ""
        Dim LstrSQLItemCategory As String = ""
        Dim lstrSQLItem As String = ""
        Dim lstrSQLPeriod As String = ""
        Dim lstrWhere As String

        Dim lo_dtTable As System.Data.DataTable
        Dim i As Integer

        Dim ServerDate As DateTime
        ServerDate = pc_GetServerDateTime()
        Dim startyear, lastyear As Integer
        Dim licYear = Year(ServerDate)

        startyear = Year(pi_dtDate)
        lstrWhere = ""
        lastyear = startyear - 1

        Try

            'Branch
            If Not pi_blnBranch = True Then
                ' Reached only when pi_blnBranch is False. When it is True, the branch, category
                ' and item filters are all skipped and every branch and item is reported. An empty
                ' first table adds no branch condition.
                lo_dtTable = pi_dsBranch.Tables(0)
                If lo_dtTable.Rows.Count > 0 Then
                    LstrSQLBranch = LstrSQLBranch & IIf(LstrSQLBranch = "", "", " AND ") & "a." & "BranchID" & " IN("
                    For i = 0 To lo_dtTable.Rows.Count - 1
                        LstrSQLBranch = LstrSQLBranch & pc_StrToSQL(lo_dtTable.Rows(i).Item("BranchID")) & IIf(i = lo_dtTable.Rows.Count - 1, "", ", ")
                    Next
                    LstrSQLBranch = LstrSQLBranch & ")"
                End If
                lo_dtTable = Nothing
                ' Item Category
                If Not pi_blnLst = True Then

                    ' The category lists (skipped when pi_blnLst is True) and pi_strInIdItems1 are
                    ' pasted into IN (...) verbatim, so each must already be a comma-separated
                    ' list that is valid SQL. Blank values add nothing.
                    If Not Trim(pi_strInIdItemCats1) = "" Then
                        LstrSQLBranch = LstrSQLBranch & IIf(LstrSQLBranch = "", "", " AND ") & "c." & "CategoryType" & " in (" & pi_strInIdItemCats1 & ")"
                    End If

                    If Not Trim(pi_strInIdItemCats2) = "" Then
                        LstrSQLBranch = LstrSQLBranch & IIf(LstrSQLBranch = "", "", " AND ") & "c." & "CategoryID" & " in (" & pi_strInIdItemCats2 & ")"
                    End If

                End If

                'Item
                If Not Trim(pi_strInIdItems1) = "" Then
                    LstrSQLBranch = LstrSQLBranch & IIf(LstrSQLBranch = "", "", " AND ") & "a." & "ItemID" & " in (" & pi_strInIdItems1 & ")"
                End If


            End If

            ' Trim turns the Boolean into its string form, which converts back to Boolean for the
            ' If, so this tests pi_blnNotZero. The condition is applied to each detail row before
            ' summing, so zero-quantity rows are left out of the totals rather than zero totals
            ' being hidden.
            If Trim(pi_blnNotZero) Then
                LstrSQLBranch = LstrSQLBranch & IIf(LstrSQLBranch = "", "", " AND ") & "a." & "QtyAvailable" & " <> 0 "
            End If

            ' Quantities are summed and COGS is averaged without weighting over all detail rows of
            ' one branch and item. GROUP BY must list every non-aggregated SELECT column, so a new
            ' column has to be added in both places.
            LstrSQL = " SELECT " & "BranchID, BranchName" _
                    & ", a.ItemID" _
                    & ", a.ItemName" _
                    & ", c.CategoryName" _
                    & ", b.ItemType" _
                    & ", b.BaseUOM" _
                    & ", SUM(QtyAfter) QtyAfter" _
                    & ", SUM(QtyAvailable) QtyAvailable" _
                    & ", SUM(QtyLock) QtyLock" _
                    & ", AVG(COGS) COGSAfter" _
                    & " FROM R_StockDetail a" _
                    & " JOIN I_Item b ON a.ItemId = b.ItemID" _
                    & " JOIN I_ItemCategory c ON b.CategoryId = c.CategoryID" _
                    & IIf(LstrSQLBranch = "", "", " WHERE " & LstrSQLBranch) _
                    & " GROUP BY " & "BranchID" & ", " & "BranchName" _
                    & ", a." & "ItemID" _
                    & ", a." & "ItemName" _
                    & ", c." & "CategoryName" _
                    & ", b." & "ItemType" _
                    & ", b." & "BaseUOM"


            GET_RPT_STOCKDETAIL = da_GetDS(LstrSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_STOCKDETAIL = Nothing
        End Try
    End Function

End Class
