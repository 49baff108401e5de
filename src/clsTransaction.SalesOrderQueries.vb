Imports System.Data.SqlClient
Imports System.ServiceModel
Imports Newtonsoft.Json

Partial Public Class clsTransaction

#Region "DN"
    ''' <summary>
    ''' Builds SQL text by joining strings for changes to T_DN rows and for sales-order lookups,
    ''' passing each value through pc_StrToSQL and handing the finished text to da_ExecSQL for
    ''' writes or to da_GetDS for reads. The write methods return the Boolean from da_ExecSQL, and
    ''' the read methods return the DataSet from da_GetDS. Every method catches any exception, shows
    ''' its message in a critical MsgBox and returns False or Nothing, so callers must check those
    ''' results instead of catching. The lookup methods share one filter pattern: each non-blank
    ''' argument adds a condition, AND is put in front only once the filter already holds text, and
    ''' WHERE is added only when the filter is not empty.
    ''' </summary>
    Public Function UPDATE_DN(ByVal pi_dsData As DataSet) As Boolean

        Dim strSQL As String = ""
        Try
            With pi_dsData.Tables(0)
                ' Only the first row of the first table is read, and any further rows are ignored.
                ' With no rows, strSQL stays empty and is passed to da_ExecSQL unchanged.
                If .Rows.Count > 0 Then
                    strSQL = "UPDATE T_DN SET DNDate=" & pc_StrToSQL(.Rows(0)("DNDate")) & ", " & _
                                "SupplierID=" & pc_StrToSQL(.Rows(0)("SupplierID")) & ", " & _
                                "SupplierName=" & pc_StrToSQL(.Rows(0)("SupplierName")) & ", " & _
                                "PInvNo=" & pc_StrToSQL(.Rows(0)("PInvNo")) & ", " & _
                                "PInvDate=" & pc_StrToSQL(.Rows(0)("PInvDate")) & ", " & _
                                "Amount=" & pc_StrToSQL(.Rows(0)("Amount")) & ", " & _
                                "Remark=" & pc_StrToSQL(.Rows(0)("Remark")) & ", " & _
                                "StsPosted=" & pc_StrToSQL(.Rows(0)("StsPosted")) & ", "

                    ' A posted note also stamps PostedUser and PostedDate. An unposted one writes
                    ' only the update stamp, so any earlier posting values in the row are left as
                    ' they were.
                    If .Rows(0)("StsPosted") = 1 Then
                        strSQL = strSQL & "UpdateUser=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " & _
                                 "UpdateDate=" & pc_StrToSQL(.Rows(0)("UpdateDate")) & ", " & _
                                 "PostedUser=" & pc_StrToSQL(.Rows(0)("PostedUser")) & ", " & _
                                 "PostedDate=" & pc_StrToSQL(.Rows(0)("PostedDate"))
                    Else
                        strSQL = strSQL & "UpdateUser=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " & _
                         "UpdateDate=" & pc_StrToSQL(.Rows(0)("UpdateDate"))
                    End If

                    strSQL = strSQL & " WHERE DNNo=" & pc_StrToSQL(.Rows(0)("DNNo"))

                    If .Rows(0)("StsPosted") = 1 Then
                        ' strSQL is never empty at this point, so SQL_DELI always separates the
                        ' two statements and both go to da_ExecSQL as one call. For example, with
                        ' FinalAmountPInv 1000 and Amount 150, the T_PInv row gets FinalAmountDN
                        ' 150 and FinalAmount 850. FinalAmount is always recomputed from
                        ' FinalAmountPInv, so repeating the update gives the same result.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " UPDATE " & "T_PInv" & " SET " & _
                                          "FinalAmountDN" & "=" & pc_StrToSQL(.Rows(0)("Amount")) & ", " & _
                                          "FinalAmount" & "=" & "FinalAmountPInv" & " - " & pc_StrToSQL(.Rows(0)("Amount")) & _
                                   " WHERE " & "PInvNo" & "=" & pc_StrToSQL(.Rows(0)("PInvNo"))
                    End If

                End If
            End With

            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Refuses with False when the note is posted, and deletes it otherwise. False is also returned
    ''' on an error, so the caller cannot tell a refusal from a failure.
    ''' </summary>
    Public Function DELETE_DN(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""
        Dim dsTmp As DataSet
        Try

            strSQL = "SELECT * FROM T_DN WHERE DNNo=" & pc_StrToSQL(pi_strID) & " AND StsPosted= 1"
            dsTmp = da_GetDS(strSQL)

            ' Any matching posted row blocks the delete before any write is built.
            If dsTmp.Tables(0).Rows.Count > 0 Then
                dsTmp = Nothing
                Return False
            End If


            dsTmp = Nothing
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_DN" & " WHERE " & "DNNo" & "=" & pc_StrToSQL(pi_strID)

            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

#Region "SO"
    ''' <summary>
    ''' Every filter is optional. Called with no arguments, IsDate("") is false for both dates and
    ''' every string is blank, so all of T_SO is returned.
    ''' </summary>
    Public Function GET_SO1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", _
                               Optional ByVal pi_strSONo As String = "", _
                               Optional ByVal pi_strCustomerID As String = "", _
                               Optional ByVal pi_strBranchID As String = "", _
                               Optional ByVal pi_strStsActive As String = "", _
                               Optional ByVal pi_strCari As String = "", _
                               Optional ByVal pi_strStsPosted As String = "") As DataSet


        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Try

            ' When both dates are valid and equal, an equality test is used; otherwise the range
            ' includes both ends. The range is not reordered, so passing the later date first
            ' selects nothing.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strFilter = "SODate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strFilter = "SODate>=" & pc_StrToSQL(pi_dtDate1) & " AND SODate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                ' When only one argument is a valid date, that one day is matched, whichever
                ' position it was passed in.
                If IsDate(pi_dtDate1) Then
                    strFilter = "SODate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strFilter = "SODate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            If Trim(pi_strSONo) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & _
                            "SONo" & "=" & pc_StrToSQL(pi_strSONo)
            End If

            If Trim(pi_strCustomerID) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & _
                            "CustomerID" & "=" & pc_StrToSQL(pi_strCustomerID)
            End If

            If Trim(pi_strBranchID) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & _
                            "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            If Trim(pi_strStsActive) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & _
                            "StsActive" & "=" & pc_StrToSQL(pi_strStsActive)
            End If

            ' The free-text term is matched anywhere inside SONo, CustomerName or BranchName. The
            ' parentheses keep these ORs inside the single AND term, so they cannot widen the
            ' other filters.
            If Trim(pi_strCari) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & _
                            "(" & "SONo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                            " OR " & "CustomerName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                            " OR " & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                            ")"
            End If

            If Trim(pi_strStsPosted) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & _
                            "StsPosted" & "=" & pc_StrToSQL(pi_strStsPosted)
            End If

            ' Without any filter, the query returns the whole table.
            strSQL = "SELECT * FROM T_SO" & IIf(strFilter = "", "", " WHERE " & strFilter)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads sales-order detail lines from the vSODetail view, filtered by order number and/or
    ''' item. With both arguments blank, it returns every line.
    ''' </summary>
    Public Function GET_SO2(Optional ByVal pi_strSONo As String = "", _
                               Optional ByVal pi_strItemID As String = "") As DataSet

        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Try
            If Trim(pi_strSONo) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & _
                            "SONo" & "=" & pc_StrToSQL(pi_strSONo)
            End If

            If Trim(pi_strItemID) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & _
                            "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            strSQL = "SELECT * FROM vSODetail" & IIf(strFilter = "", "", " WHERE " & strFilter)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the detail lines of an order that still have quantity left to deliver. QTYDO is the
    ''' quantity already on DO documents, and QTYSISA is Qty minus QTYDO.
    ''' </summary>
    Public Function GET_SO2_DO(Optional ByVal pi_strSONo As String = "", _
                               Optional ByVal pi_strItemID As String = "", _
                               Optional ByVal pi_strBarcodeNo As String = "") As DataSet

        Dim strSQL As String = ""
        Dim strSQL1 As String = ""
        Dim strFilter As String = ""
        Try
            If Trim(pi_strSONo) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a." & "SONo" & "=" & pc_StrToSQL(pi_strSONo)
            End If
            ' When both an item and a barcode are given, they form one OR group, so a line matches
            ' either one. When only one is given, that one alone is required.
            If Trim(pi_strItemID) <> "" And Trim(pi_strBarcodeNo) <> "" Then
                strFilter = strFilter & IIf(strFilter = "", "", " AND ") & _
                            " (a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID) & _
                            " OR c." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & _
                            " OR c." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & _
                            " OR c." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & _
                            ")"

            Else
                If Trim(pi_strItemID) <> "" Then
                    strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
                End If
                If Trim(pi_strBarcodeNo) <> "" Then
                    strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " (c." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) & _
                                " OR c." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) & _
                                " OR c." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & _
                                ")"

                End If
            End If

            ' This condition is always added, so fully delivered lines drop out. The expression is
            ' repeated here rather than naming QTYSISA, because WHERE cannot refer to a SELECT
            ' alias. For example, Qty 10 with 7 already delivered gives 3 and the line is kept,
            ' while 10 delivered gives 0 and the line is dropped.
            strFilter = strFilter & IIf(strFilter = "", "", " AND ") & "a." & "Qty" & " - CASE WHEN b.QTYDO IS NULL THEN 0 ELSE b.QTYDO END > 0"
            ' Sums the delivered quantity per ItemID over the T_DODetail lines whose DO belongs to
            ' this order. The sum is keyed on pi_strSONo even when the outer SONo filter is blank.
            strSQL1 = "SELECT a.ItemID, SUM(a.Qty) AS QTYDO " & _
                      "FROM T_DODetail a " & _
                      "LEFT JOIN T_DO b ON a.DONo= b.DONo "
            strSQL1 = strSQL1 & "WHERE b.SONo=" & pc_StrToSQL(pi_strSONo) & " "
            strSQL1 = strSQL1 & "GROUP BY a.ItemID"

            ' The LEFT JOIN keeps lines that have no delivery yet, and the CASE turns their NULL
            ' QTYDO into 0. The item table is joined only so that its three barcode columns can be
            ' matched. Because strFilter is never empty here, the WHERE clause is always present.
            strSQL = "SELECT a.*,CASE WHEN b.QTYDO IS NULL THEN 0 ELSE b.QTYDO END AS QTYDO, a.Qty - CASE WHEN b.QTYDO IS NULL THEN 0 ELSE b.QTYDO END AS QTYSISA FROM vSODetail a " & _
                        "LEFT JOIN (" & strSQL1 & ") b ON a." & "ItemID" & "= b." & "ItemID" & " " & _
                        "LEFT JOIN " & "I_Item" & " c ON a." & "ItemID" & "= c." & "ItemId" & _
                        IIf(strFilter = "", "", " WHERE " & strFilter)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region

End Class
