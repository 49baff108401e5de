Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class clsMaster


    ''' <summary>
    ''' Returns supplier price list rows with the item name, base unit, and the supplier's Discount
    ''' and PPN. Each non-blank filter is ANDed in. The item name is matched as a substring, with
    ''' single quotes doubled by Replace instead of going through pc_StrToSQL.
    ''' </summary>
    Function GET_SUPPLIER_PRICELIST(Optional ByVal pi_strSuppID As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_dtDate As Object = "", Optional ByVal pi_strBranchID As Object = "", Optional ByVal pi_strStsPO As String = "", Optional ByVal pi_strItemName As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Try
            If Trim(pi_strSuppID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.SupplierID" & "=" & pc_StrToSQL(pi_strSuppID)
            If Trim(pi_strItemID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.ItemId" & "=" & pc_StrToSQL(pi_strItemID)
            If Trim(pi_strItemName) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "b.ItemName" & " LIKE '%" & Replace(pi_strItemName, "'", "''") & "%'"
            ' pi_dtDate defaults to an empty string, which IsDate rejects, so the date filter
            ' applies only when a real date is passed. It keeps rows whose StartDate-to-EndDate
            ' range includes that date, with both ends inclusive.
            If IsDate(pi_dtDate) Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " (" & "a.StartDate" & "<=" & pc_StrToSQL(pi_dtDate) & " AND a." & "EndDate" & ">=" & pc_StrToSQL(pi_dtDate) & ")"
            ' Filtering on d.BranchID in the WHERE clause drops rows with no I_ItemDetail match,
            ' so the LEFT JOIN acts like an inner join whenever a branch is given.
            If Trim(pi_strBranchID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "d." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            ' Val turns the text into a number before quoting, so "1" becomes 1 and non-numeric
            ' text becomes 0.
            If Trim(pi_strStsPO) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "b." & "StsPO" & "=" & pc_StrToSQL(Val(pi_strStsPO))
            ' DISTINCT collapses the repeated rows that the join to I_ItemDetail can produce for
            ' one price row; none of d's columns are selected, so those copies are identical.
            strSQL = "SELECT DISTINCT a.*, " & _
                         "b.ItemName, b.BaseUOM, c.Discount, c.PPN " & _
                       "FROM M_PriceList a " & _
                       "JOIN I_Item b ON a.ItemId= b.ItemId " & _
                       "JOIN M_Supplier c ON a.SupplierID= c.SupplierId " & _
                       "LEFT JOIN I_ItemDetail d ON a.ItemId= d.ItemId" & _
                                IIf(strFilter = "", "", " WHERE " & strFilter)
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query with the same filters as GET_SUPPLIER_PRICELIST, but reads from
    ''' M_PriceListAuto instead of M_PriceList.
    ''' </summary>
    Function GET_SUPPLIER_PRICELISTAUTO(Optional ByVal pi_strSuppID As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_dtDate As Object = "", Optional ByVal pi_strBranchID As Object = "", Optional ByVal pi_strStsPO As String = "", Optional ByVal pi_strItemName As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Try
            If Trim(pi_strSuppID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.SupplierID" & "=" & pc_StrToSQL(pi_strSuppID)
            If Trim(pi_strItemID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.ItemId" & "=" & pc_StrToSQL(pi_strItemID)
            If Trim(pi_strItemName) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "b.ItemName" & " LIKE '%" & Replace(pi_strItemName, "'", "''") & "%'"
            If IsDate(pi_dtDate) Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " (" & "a.StartDate" & "<=" & pc_StrToSQL(pi_dtDate) & " AND a." & "EndDate" & ">=" & pc_StrToSQL(pi_dtDate) & ")"
            If Trim(pi_strBranchID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "d." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            If Trim(pi_strStsPO) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "b." & "StsPO" & "=" & pc_StrToSQL(Val(pi_strStsPO))
            strSQL = "SELECT DISTINCT a.*, " & _
                         "b.ItemName, b.BaseUOM, c.Discount, c.PPN " & _
                       "FROM M_PriceListAuto a " & _
                       "JOIN I_Item b ON a.ItemId= b.ItemId " & _
                       "JOIN M_Supplier c ON a.SupplierID= c.SupplierId " & _
                       "LEFT JOIN I_ItemDetail d ON a.ItemId= d.ItemId" & _
                                IIf(strFilter = "", "", " WHERE " & strFilter)
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads vPriceList with left joins, so price rows without a matching item or supplier are kept
    ''' with an empty ItemName or Discount. This variant offers no item name or StsPO filters.
    ''' </summary>
    Function GET_SUPPLIER_PRICELIST2(Optional ByVal pi_strSuppID As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_dtDate As Object = "", Optional ByVal pi_strBranchID As Object = "", Optional ByVal pi_strStsPO As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Try
            If Trim(pi_strSuppID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.SupplierID" & "=" & pc_StrToSQL(pi_strSuppID)
            If Trim(pi_strItemID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.ItemId" & "=" & pc_StrToSQL(pi_strItemID)
            If IsDate(pi_dtDate) Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " (" & "a.StartDate" & "<=" & pc_StrToSQL(pi_dtDate) & " AND a." & "EndDate" & ">=" & pc_StrToSQL(pi_dtDate) & ")"
            If Trim(pi_strBranchID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "d." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            ' DISTINCT again removes the copies produced by several I_ItemDetail rows for the same
            ' item.
            strSQL = "SELECT DISTINCT a.*, " & _
                         "b.ItemName, c.Discount " & _
                       "FROM vPriceList a " & _
                       "LEFT JOIN I_Item b ON a.ItemId= b.ItemId " & _
                       "LEFT JOIN M_Supplier c ON a.SupplierID= c.SupplierId " & _
                       "LEFT JOIN I_ItemDetail d ON a.ItemId= d.ItemId" & _
                                IIf(strFilter = "", "", " WHERE " & strFilter)
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists each supplier that has at least one M_PriceList row, once, with its name and Active
    ''' flag, sorted by supplier id. The id and name filters match substrings.
    ''' </summary>
    Function GET_SUPPLIER_PRICELIST3(Optional ByVal pi_strSupplierID As String = "", Optional ByVal pi_strSupplierName As String = "", Optional ByVal pi_strSearch As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Try
            If Trim(pi_strSupplierID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a.SupplierId" & " LIKE '%" & Replace(pi_strSupplierID, "'", "''") & "%'"
            If Trim(pi_strSupplierName) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "b.SupplierName" & " LIKE '%" & Replace(pi_strSupplierName, "'", "''") & "%'"
            ' The free-text search matches either the id or the name; for "ab" it adds
            ' (a.SupplierId LIKE '%ab%' OR b.SupplierName LIKE '%ab%').
            If Trim(pi_strSearch) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "(a.SupplierId" & " LIKE '%" & Replace(pi_strSearch, "'", "''") & "%'" & " OR b." & "SupplierName" & " LIKE '%" & Replace(pi_strSearch, "'", "''") & "%')"
            strSQL = "SELECT DISTINCT a.SupplierId, b.SupplierName, b.Active FROM M_PriceList a JOIN M_Supplier b ON a.SupplierId = b.SupplierId" & IIf(strFilter = "", "", " WHERE " & strFilter) & " ORDER BY " & "SupplierId"
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class
