' Builds SQL text for supplier deletion and for customer and customer-branch lookups, and hands it
' to da_GetDS or da_ExecSQL. Each query method adds a condition only for a filter argument that is
' not blank after trimming, joining conditions with AND and adding WHERE only when at least one
' exists. Every literal value goes through pc_StrToSQL before it is concatenated. On any exception
' the methods show the message in a critical message box and return False or Nothing, so callers
' must check the result before using it.
Imports System.Drawing.Printing

Partial Public Class clsMaster

#Region "SUPPLIER"
    ''' <summary>
    ''' Returns False without deleting anything when any T_PO row references the supplier. Otherwise
    ''' it sends the price-list, supplier and supplier-area deletes as one batch, separated by
    ''' SQL_DELI, and returns the result of da_ExecSQL.
    ''' </summary>
    Public Function DELETE_SUPPLIER(ByVal pi_strID As String) As Boolean
        Dim ls_sql As String = ""
        Try
            ls_sql = "SELECT * FROM " & "T_PO" & " WHERE " & "SupplierID" & "=" & pc_StrToSQL(pi_strID)
            Dim ds As DataSet = da_GetDS(ls_sql)
            ' An existing purchase order blocks the delete, so the supplier's rows are left in
            ' place.
            If ds.Tables(0).Rows.Count > 0 Then
                ds = Nothing
                Return False
            End If
            ds = Nothing
            ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & "DELETE FROM " & "M_PriceList" & " WHERE " & "SupplierID" & "=" & pc_StrToSQL(pi_strID)
            ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & "DELETE FROM " & "M_Supplier" & " WHERE " & "SupplierId" & "=" & pc_StrToSQL(pi_strID)
            ls_sql = ls_sql & IIf(ls_sql = "", "", SQL_DELI) & "DELETE FROM " & "M_SupplierArea" & " WHERE " & "SupplierId" & "=" & pc_StrToSQL(pi_strID)
            Return da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

#Region "Customer"
    ''' <summary>
    ''' The arguments that start with Cari add LIKE conditions with the value wrapped in %, so they
    ''' match anywhere in the column. The other arguments add exact matches. For example,
    ''' pi_strCustID "C01" with pi_strStsActv "1" yields SELECT * FROM M_Customer WHERE
    ''' CustomerId=... AND Active=..., and with all arguments blank it returns every customer.
    ''' </summary>
    Public Function GET_CUSTOMER(Optional ByVal pi_strCustID As String = "", Optional ByVal pi_strStsActv As String = "", Optional ByVal pi_strCariCustID As String = "", Optional ByVal pi_strCariCustName As String = "", Optional ByVal pi_strCariCustIDAndName As String = "", Optional ByVal pi_strCariPICName As String = "") As DataSet
        Dim ls_sql As String = ""
        Dim ls_sqlWhere As String = ""
        Try
            If Trim(pi_strCustID) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "CustomerId" & "=" & pc_StrToSQL(pi_strCustID)
            End If
            If Trim(pi_strStsActv) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "Active" & "=" & pc_StrToSQL(pi_strStsActv)
            End If
            If Trim(pi_strCariCustID) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "CustomerId" & " LIKE " & pc_StrToSQL("%" & pi_strCariCustID & "%")
            End If
            If Trim(pi_strCariCustName) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "CustomerName" & " LIKE " & pc_StrToSQL("%" & pi_strCariCustName & "%")
            End If
            ' Parentheses keep the OR inside a single AND term, so the other filters still apply
            ' to both alternatives.
            If Trim(pi_strCariCustIDAndName) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "(" & "CustomerId" & " LIKE " & pc_StrToSQL("%" & pi_strCariCustIDAndName & "%") & " OR " & "CustomerName" & " LIKE " & pc_StrToSQL("%" & pi_strCariCustIDAndName & "%") & ")"
            End If
            If Trim(pi_strCariPICName) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "PICName" & " LIKE " & pc_StrToSQL("%" & pi_strCariPICName & "%")
            End If
            ls_sql = "SELECT * FROM " & "M_Customer" & IIf(ls_sqlWhere = "", "", " WHERE " & ls_sqlWhere)
            Return da_GetDS(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' pi_strCari searches ID, name, PIC name and address together.
    ''' </summary>
    Public Function GET_CUSTOMER_SEARCH(Optional ByVal pi_strCustID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strStsActv As String = "", Optional ByVal pi_strCari As String = "") As DataSet
        Dim ls_sql As String = ""
        Dim ls_sqlWhere As String = ""
        Try
            If Trim(pi_strCustID) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "a" & "." & "CustomerId" & "=" & pc_StrToSQL(pi_strCustID)
            End If
            If Trim(pi_strBranchID) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "b" & "." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strStsActv) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "a" & "." & "Active" & "=" & pc_StrToSQL(pi_strStsActv)
            End If
            If Trim(pi_strCari) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "(" & "a" & "." & "CustomerId" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a" & "." & "CustomerName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a" & "." & "PICName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a" & "." & "Address" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If
            ' M_CustomerBranch is joined only when a branch filter is given, because only that
            ' condition refers to alias b. Without the join, a customer linked to several branches
            ' appears only once. With the filter on b.BranchId, customers that have no branch row
            ' are dropped.
            If Trim(pi_strBranchID) <> "" Then
                ls_sql = "SELECT a.* FROM " & "M_Customer a LEFT JOIN " & "M_CustomerBranch b ON a.CustomerId= b.CustomerId" & IIf(ls_sqlWhere = "", "", " WHERE " & ls_sqlWhere)
            Else
                ls_sql = "SELECT a.* FROM " & "M_Customer a" & IIf(ls_sqlWhere = "", "", " WHERE " & ls_sqlWhere)
            End If
            Return da_GetDS(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists every active branch rather than only the customer's branches. STS is 1 where the
    ''' branch is linked to the customer, so linked branches sort first and then all branches sort
    ''' by name.
    ''' </summary>
    Public Function GET_CUSTBRANCH(Optional ByVal pi_strCustID As String = "") As DataSet
        Dim ls_sql As String = ""
        Dim ls_sqlWhere As String = ""
        Try
            ' This condition is always present, so the query always has a WHERE clause and
            ' inactive branches are never returned.
            ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "a" & "." & "Active" & "= 1"

            ' The customer filter sits inside the subquery rather than in WHERE, so unlinked
            ' branches survive the LEFT JOIN with a NULL b.BranchId. For them, NULL <> '' is not
            ' true and the CASE falls to 0.
            ls_sql = "SELECT a.*,b.BranchId, CASE WHEN b.BranchId <> '' THEN 1 ELSE 0 END AS STS FROM M_Branch a LEFT JOIN (SELECT * FROM M_CustomerBranch WHERE CustomerId=" & pc_StrToSQL(pi_strCustID) & " ) b ON a.BranchId=b.BranchId" & IIf(ls_sqlWhere = "", "", " WHERE " & ls_sqlWhere) & " ORDER BY STS DESC, a.BranchName"
            Return da_GetDS(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Alias a is the link table M_CustomerBranch, so the customer and branch filters match its
    ''' columns. The active filter, however, checks the customer record b. Name, address and
    ''' branch-name columns come back NULL when the joined master row is missing.
    ''' </summary>
    Public Function GET_CUSTOMER_BRANCH(Optional ByVal pi_strCustID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strStsActv As String = "") As DataSet
        Dim ls_sql As String = ""
        Dim ls_sqlWhere As String = ""
        Try
            If Trim(pi_strCustID) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "a" & "." & "CustomerId" & "=" & pc_StrToSQL(pi_strCustID)
            End If
            If Trim(pi_strBranchID) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "a" & "." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strStsActv) <> "" Then
                ls_sqlWhere = ls_sqlWhere & IIf(ls_sqlWhere = "", "", " AND ") & "b" & "." & "Active" & "=" & pc_StrToSQL(pi_strStsActv)
            End If

            ls_sql = "SELECT DISTINCT a.*, b.CustomerName, b.Address, c.BranchName FROM M_CustomerBranch a LEFT JOIN M_Customer b ON a.CustomerId= b.CustomerId LEFT JOIN M_Branch c ON a.BranchId= c.BranchId" & IIf(ls_sqlWhere = "", "", " WHERE " & ls_sqlWhere)

            Return da_GetDS(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region

End Class
