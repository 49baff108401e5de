' Saves sales orders and looks up delivery orders by building SQL text from DataSet rows or
' parameters. The text goes to da_ExecSQL or da_GetDS as one string, with statements joined by
' SQL_DELI. UPDATE_SO rewrites the T_SO header and replaces the order's T_SODetail rows,
' UPDATE_SO_CLOSE marks an order inactive, DELETE_SO removes detail then header unless the order
' is posted, and GET_DO1 assembles an optional WHERE clause over T_DO. Each routine catches any
' exception, shows its message in a box, and returns False or Nothing instead of rethrowing.
Imports System.Data.SqlClient
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ServiceModel
Imports Newtonsoft.Json
Partial Public Class clsTransaction
    ''' <summary>
    ''' Only row 0 of pi_dsData is read as the order header, while every row of pi_dsDataDetail
    ''' becomes its own INSERT. The header UPDATE, detail DELETE and all INSERTs run as a single
    ''' batch string.
    ''' </summary>
    Function UPDATE_SO(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim lo_str As String = ""
        Dim lo_n As Integer
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    lo_str = "UPDATE T_SO SET " & _
                             "SODate=" & pc_StrToSQL(.Rows(0)("SODate")) & ", " & _
                             "ExpDate=" & pc_StrToSQL(.Rows(0)("ExpDate")) & ", " & _
                             "DeliveryDate=" & pc_StrToSQL(.Rows(0)("DeliveryDate")) & ", " & _
                             "CustomerID=" & pc_StrToSQL(.Rows(0)("CustomerID")) & ", " & _
                             "CustomerName=" & pc_StrToSQL(.Rows(0)("CustomerName")) & ", " & _
                             "BranchID=" & pc_StrToSQL(.Rows(0)("BranchID")) & ", " & _
                             "BranchName=" & pc_StrToSQL(.Rows(0)("BranchName")) & ", " & _
                             "DelAddress=" & pc_StrToSQL(.Rows(0)("DelAddress")) & ", " & _
                             "SalesmanID=" & pc_StrToSQL(.Rows(0)("SalesmanID")) & ", " & _
                             "SalesmanName=" & pc_StrToSQL(.Rows(0)("SalesmanName")) & ", " & _
                             "StsFreeGoods=" & pc_StrToSQL(.Rows(0)("StsFreeGoods")) & ", " & _
                             "StsPartial=" & pc_StrToSQL(.Rows(0)("StsPartial")) & ", " & _
                             "Remark=" & pc_StrToSQL(.Rows(0)("Remark")) & ", " & _
                             "TotalTransaction=" & pc_StrToSQL(.Rows(0)("TotalTransaction")) & ", " & _
                             "DiscRate=" & pc_StrToSQL(.Rows(0)("DiscRate")) & ", " & _
                             "DiscAmount=" & pc_StrToSQL(.Rows(0)("DiscAmount")) & ", " & _
                             "DiscAmount1=" & pc_StrToSQL(.Rows(0)("DiscAmount1")) & ", " & _
                             "TaxRate=" & pc_StrToSQL(.Rows(0)("TaxRate")) & ", " & _
                             "TaxAmount=" & pc_StrToSQL(.Rows(0)("TaxAmount")) & ", " & _
                             "FinalTotal=" & pc_StrToSQL(.Rows(0)("FinalTotal")) & ", " & _
                             "StsPosted=" & pc_StrToSQL(.Rows(0)("StsPosted")) & ", "

                    ' Posted user and date are written only when StsPosted is 1. Saving an
                    ' unposted order therefore leaves whatever PostedUser and PostedDate the row
                    ' already holds.
                    If .Rows(0)("StsPosted") = 1 Then
                        lo_str = lo_str & _
                                        "UpdateUser=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " & _
                                        "UpdateDate=" & pc_StrToSQL(.Rows(0)("UpdateDate")) & ", " & _
                                        "PostedUser=" & pc_StrToSQL(.Rows(0)("PostedUser")) & ", " & _
                                        "PostedDate=" & pc_StrToSQL(.Rows(0)("PostedDate"))
                    Else
                        lo_str = lo_str & _
                                        "UpdateUser=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " & _
                                        "UpdateDate=" & pc_StrToSQL(.Rows(0)("UpdateDate"))
                    End If
                    lo_str = lo_str & _
                                " WHERE SONo=" & pc_StrToSQL(.Rows(0)("SONo"))
                    ' The order's existing detail lines are deleted before the INSERTs that
                    ' follow, so the batch replaces the lines rather than appending to them.
                    ' lo_str is never empty at this point, so SQL_DELI is always inserted.
                    lo_str = lo_str & IIf(lo_str = "", "", SQL_DELI) & "DELETE FROM " & "T_SODetail" & _
                                      " WHERE " & "SONo" & "=" & pc_StrToSQL(.Rows(0)("SONo"))

                End If
            End With

            ' If the header table had no rows, lo_str is still empty here. The first INSERT then
            ' gets no leading SQL_DELI, and no DELETE runs before the inserts.
            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    ' With three detail rows, the loop appends three INSERTs, each preceded by
                    ' SQL_DELI when text already exists.
                    For lo_n = 0 To .Rows.Count - 1
                        lo_str = lo_str & IIf(lo_str = "", "", SQL_DELI) & " INSERT INTO " & "T_SODetail" & _
                                          "(" & "SONo" & ", " & "ItemID" & ", " & "ItemName" & ", " & "UOM" & ", " & "Qty" & ", " & _
                                          "Price" & ", " & "DiscRate1" & ", " & "DiscRate2" & ", " & "DiscAmount" & ", " & _
                                          "SubTotal" & _
                                          ") VALUES (" & _
                                          pc_StrToSQL(.Rows(lo_n)("SONo")) & ", " & pc_StrToSQL(.Rows(lo_n)("ItemID")) & ", " & pc_StrToSQL(.Rows(lo_n)("ItemName")) & ", " & pc_StrToSQL(.Rows(lo_n)("UOM")) & ", " & pc_StrToSQL(.Rows(lo_n)("Qty")) & ", " & _
                                          pc_StrToSQL(.Rows(lo_n)("Price")) & ", " & pc_StrToSQL(.Rows(lo_n)("DiscRate1")) & ", " & pc_StrToSQL(.Rows(lo_n)("DiscRate2")) & ", " & pc_StrToSQL(.Rows(lo_n)("DiscAmount")) & ", " & _
                                          pc_StrToSQL(.Rows(lo_n)("SubTotal")) & _
                                          ")"

                    Next
                End If
            End With

            ' The function's result is whatever da_ExecSQL reports for the whole concatenated
            ' batch.
            UPDATE_SO = da_ExecSQL(lo_str)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            UPDATE_SO = False
        End Try
    End Function
    Function UPDATE_SO_CLOSE(ByVal pi_strCloseUser As String, ByVal pi_strCloseDate As String, _
                             ByVal pi_strSONo As String) As Boolean
        Dim lo_str As String = ""
        Try

            ' StsActive is set to 0 and the close user and date are stored as passed. The posted
            ' state is not checked, so posted and unposted orders close the same way.
            lo_str = "UPDATE T_SO SET " & _
                             "StsActive= 0, " & _
                             "ClosedUser=" & pc_StrToSQL(pi_strCloseUser) & ", " & _
                             "ClosedDate=" & pc_StrToSQL(pi_strCloseDate) & _
                     " WHERE SONo=" & pc_StrToSQL(pi_strSONo)


            UPDATE_SO_CLOSE = da_ExecSQL(lo_str)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            UPDATE_SO_CLOSE = False
        End Try
    End Function
    Function DELETE_SO(ByVal pi_strID As String) As Boolean
        Dim lo_ds As DataSet
        Dim lo_str As String = ""
        Try
            ' A posted order is refused. If this lookup finds a row with StsPosted = 1, False is
            ' returned before any delete is built.
            lo_str = "SELECT * FROM T_SO" & _
                             " WHERE SONo=" & pc_StrToSQL(pi_strID) & _
                             " AND StsPosted= 1"
            lo_ds = da_GetDS(lo_str)
            If lo_ds.Tables(0).Rows.Count > 0 Then
                lo_ds = Nothing
                Return False
            End If

            lo_ds = Nothing
            ' Detail lines are deleted before the header, children first. These statements are
            ' appended to lo_str, which at this point still holds the SELECT text built above.
            lo_str = lo_str & IIf(lo_str = "", "", SQL_DELI) & "DELETE FROM " & "T_SODetail" & _
                              " WHERE " & "SONo" & "=" & pc_StrToSQL(pi_strID)
            lo_str = lo_str & IIf(lo_str = "", "", SQL_DELI) & "DELETE FROM " & "T_SO" & _
                              " WHERE " & "SONo" & "=" & pc_StrToSQL(pi_strID)

            DELETE_SO = da_ExecSQL(lo_str)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            DELETE_SO = False
        End Try
    End Function

    ''' <summary>
    ''' Every argument is optional, and a blank one adds no condition. With all arguments blank, the
    ''' query returns every T_DO row.
    ''' </summary>
    Function GET_DO1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "" _
                      , Optional pi_strDONo As String = "" _
                      , Optional pi_strPONo As String = "" _
                      , Optional pi_strCustID As String = "" _
                      , Optional pi_strBranchID As String = "" _
                      , Optional ByVal pi_strCari As String = "" _
                      , Optional pi_strStsActive As String = "" _
                      , Optional pi_strStsPReturn As String = "" _
                      , Optional pi_strStsPInv As String = "" _
                      , Optional pi_strStsPosted As String = "") As DataSet
        Dim lo_ds As DataSet
        Dim lo_str As String = ""
        Dim lo_where As String = ""
        Try
            ' When both dates are valid and differ, a range is built, for example dates d1 and d2
            ' give "DODate>=d1 AND DODate<=d2". Equal dates, or only one valid date, give an exact
            ' DODate match instead.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lo_where = "DODate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lo_where = "DODate>=" & pc_StrToSQL(pi_dtDate1) & _
                                " AND DODate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lo_where = "DODate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lo_where = "DODate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' Each filter is added only when its argument is non-blank after Trim, but the
            ' untrimmed value goes into the SQL. IIf adds " AND " only once a condition already
            ' exists, so the clause never starts with AND.
            If Not Trim(pi_strDONo) = "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "DONo" & "=" & pc_StrToSQL(pi_strDONo)
            End If
            If Not Trim(pi_strPONo) = "" Then
                ' The pi_strPONo argument is matched against the SONo column of T_DO.
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "SONo" & "=" & pc_StrToSQL(pi_strPONo)
            End If
            If Not Trim(pi_strCustID) = "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "CustomerID" & "=" & pc_StrToSQL(pi_strCustID)
            End If
            If Not Trim(pi_strBranchID) = "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            ' The free-text search wraps its value in % on both sides and ORs three columns inside
            ' parentheses. For example, "AB" matches any DONo, SONo or CustomerName containing AB,
            ' and the parentheses keep the OR group from loosening the other ANDed conditions.
            If Not Trim(pi_strCari) = "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "(" & _
                            "DONo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & _
                            "SONo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & _
                            "CustomerName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                            ")"
            End If

            If Not Trim(pi_strStsActive) = "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "StsActive" & "=" & pc_StrToSQL(pi_strStsActive)
            End If
            ' The Return and Inv status arguments filter the StsSReturn and StsSInv columns
            ' respectively.
            If Not Trim(pi_strStsPReturn) = "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "StsSReturn" & "=" & pc_StrToSQL(pi_strStsPReturn)
            End If
            If Not Trim(pi_strStsPInv) = "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "StsSInv" & "=" & pc_StrToSQL(pi_strStsPInv)
            End If

            If Not Trim(pi_strStsPosted) = "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "StsPosted" & "=" & pc_StrToSQL(pi_strStsPosted)
            End If
            ' " WHERE " is added only when at least one condition was built; otherwise the query
            ' is an unfiltered SELECT.
            lo_str = "SELECT * FROM " & "T_DO" & IIf(lo_where = "", "", " WHERE " & lo_where)

            GET_DO1 = da_GetDS(lo_str)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            ' On any exception the caller receives Nothing rather than an empty DataSet, so
            ' results must be checked before use.
            GET_DO1 = Nothing
        End Try
    End Function

End Class
