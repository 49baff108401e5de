' Adds purchase-invoice deletion, debit-note lookup and debit-note insertion to the partial
' transaction class. Each method builds SQL text by concatenation, quoting every value through
' pc_StrToSQL. Reads go through da_GetDS. Writes join several statements with modPublic.SQL_DELI
' into one batch for a single da_ExecSQL call. Any exception is shown in a message box and turned
' into False or Nothing instead of being rethrown.
Imports QuadeTo.modPublic
Imports QuadeTo.modProcess
Imports QuadeTo.modDataAccess
Imports QuadeTo.modReport
Imports Newtonsoft.Json
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.ServiceModel
Imports System.Security.Cryptography

Partial Public Class clsTransaction
    ''' <summary>
    ''' Returns False without touching the database when the invoice is posted. Otherwise it returns
    ''' da_ExecSQL's result for the whole cleanup batch.
    ''' </summary>
    Public Function DELETE_PINV(pi_strID As String) As Boolean
        Dim ssql As String = ""
        Dim dsTmp As DataSet
        Try
            ' A posted invoice is one whose row has StsPosted = 1, and any such row blocks the
            ' delete.
            ssql = "SELECT * FROM " & "T_PInv" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(pi_strID) & " AND " & "StsPosted" & "= 1"
            dsTmp = da_GetDS(ssql)
            If dsTmp.Tables(0).Rows.Count > 0 Then
                dsTmp = Nothing
                Return False
            End If
            dsTmp = Nothing
            ' Resets StsPInv to 0 on each goods receipt linked to this invoice through T_PInvGR.
            ' The subquery reads T_PInvGR, so this statement must come before that table's rows
            ' are deleted further down the batch.
            ssql = ssql & IIf(ssql = "", "", modPublic.SQL_DELI) & " UPDATE " & "T_GR" & " SET " & "StsPInv" & "= 0 " & _
                   "FROM (SELECT " & "GRNo" & " " & _
                   "FROM " & "T_PInvGR" & " " & _
                   "WHERE " & "PInvNo" & "=" & pc_StrToSQL(pi_strID) & ") AS a" & " " & _
                   "WHERE " & "T_GR" & "." & "GRNo" & "= a." & "GRNo" & ""
            ' Resets StsPInv on each purchase return linked through T_PInvReturn. Like the
            ' goods-receipt update, it must run before T_PInvReturn is cleared.
            ssql = ssql & IIf(ssql = "", "", modPublic.SQL_DELI) & " UPDATE " & "T_PurchaseReturn" & " SET " & "StsPInv" & "= 0 " & _
                  "FROM (SELECT " & "PRetNo" & " " & _
                  "FROM " & "T_PInvReturn" & " " & _
                  "WHERE " & "PInvNo" & "=" & pc_StrToSQL(pi_strID) & ") AS a" & " " & _
                  "WHERE " & "T_PurchaseReturn" & "." & "PRetNo" & "= a." & "PRetNo" & ""
            ssql = ssql & IIf(ssql = "", "", modPublic.SQL_DELI) & "DELETE FROM " & "T_PInvGR" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(pi_strID)
            ssql = ssql & IIf(ssql = "", "", modPublic.SQL_DELI) & "DELETE FROM " & "T_PInvGRDetail" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(pi_strID)
            ssql = ssql & IIf(ssql = "", "", modPublic.SQL_DELI) & "DELETE FROM " & "T_PInvReturn" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(pi_strID)
            ssql = ssql & IIf(ssql = "", "", modPublic.SQL_DELI) & "DELETE FROM " & "T_PInvReturnDetail" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(pi_strID)
            ' The invoice header is removed last, after its link and detail rows.
            ssql = ssql & IIf(ssql = "", "", modPublic.SQL_DELI) & "DELETE FROM " & "T_PInv" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(pi_strID)
            Return da_ExecSQL(ssql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#Region "DEBIT NOTE"
    ''' <summary>
    ''' Each filter is added only when it holds a value, and all active filters are joined with AND;
    ''' with no filters every T_DN row is returned. Date arguments are Objects so callers can leave
    ''' them as "", which fails IsDate and is ignored.
    ''' </summary>
    Public Function GET_DN1(Optional ByVal pi_dtDate1 As Object = "", _
                            Optional ByVal pi_dtDate2 As Object = "", _
                            Optional ByVal pi_strDNNo As String = "", _
                            Optional ByVal pi_strPInvNo As String = "", _
                            Optional ByVal pi_strSupplierID As String = "", _
                            Optional ByVal pi_strCari As String = "") As DataSet
        Dim ssql As String = ""
        Dim sCriteria As String = ""
        Try
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                ' Equal dates give an exact match. Different dates give an inclusive range, so a
                ' first date of day 1 and a second of day 5 yields DNDate >= day 1 AND DNDate <=
                ' day 5.
                If pi_dtDate1 = pi_dtDate2 Then
                    sCriteria = "DNDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    sCriteria = "DNDate" & ">=" & pc_StrToSQL(pi_dtDate1) & _
                                " AND " & "DNDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                sCriteria = "DNDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                sCriteria = "DNDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            If Trim(pi_strDNNo) <> "" Then
                sCriteria = sCriteria & IIf(sCriteria = "", "", " AND ") & _
                            "DNNo" & "=" & pc_StrToSQL(pi_strDNNo)
            End If
            If Trim(pi_strPInvNo) <> "" Then
                sCriteria = sCriteria & IIf(sCriteria = "", "", " AND ") & _
                            "PInvNo" & "=" & pc_StrToSQL(pi_strPInvNo)
            End If
            If Trim(pi_strSupplierID) <> "" Then
                sCriteria = sCriteria & IIf(sCriteria = "", "", " AND ") & _
                            "SupplierID" & "=" & pc_StrToSQL(pi_strSupplierID)
            End If
            ' The free-text term is a substring match on the debit-note number, invoice number or
            ' supplier name. The parentheses keep the ORs from breaking out of the surrounding AND
            ' chain.
            If Trim(pi_strCari) <> "" Then
                sCriteria = sCriteria & IIf(sCriteria = "", "", " AND ") & _
                            "(" & "DNNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                            " OR " & "PInvNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                            " OR " & "SupplierName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If
            ssql = "SELECT * FROM " & "T_DN" & _
                   IIf(sCriteria = "", "", " WHERE " & sCriteria)
            Return da_GetDS(ssql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Builds one INSERT per row of the first table and runs them as one batch. The table must
    ''' carry every column read below, or the indexer throws and the method returns False.
    ''' </summary>
    Public Function INSERT_DN(pi_dsData As DataSet) As Boolean
        Dim ssql As String = ""
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        ssql = ssql & IIf(ssql = "", "", modPublic.SQL_DELI) & _
                               " INSERT INTO " & "T_DN" & _
                               "(" & "DNNo" & ", " & "DNDate" & ", " & "SupplierID" & ", " & "SupplierName" & ", " & "PInvNo" & ", " & _
                               "PInvDate" & ", " & "Amount" & ", " & "Remark" & ", " & "StsPosted" & ", " & "EntryUser" & ", " & "EntryDate" & ")" & _
                               " VALUES " & _
                               "(" & pc_StrToSQL(.Rows(i)("DNNo")) & ", " & pc_StrToSQL(.Rows(i)("DNDate")) & ", " & pc_StrToSQL(.Rows(i)("SupplierID")) & ", " & pc_StrToSQL(.Rows(i)("SupplierName")) & ", " & pc_StrToSQL(.Rows(i)("PInvNo")) & ", " & _
                                pc_StrToSQL(.Rows(i)("PInvDate")) & ", " & pc_StrToSQL(.Rows(i)("Amount")) & ", " & pc_StrToSQL(.Rows(i)("Remark")) & ", " & pc_StrToSQL(.Rows(i)("StsPosted")) & ", " & pc_StrToSQL(.Rows(i)("EntryUser")) & ", " & pc_StrToSQL(.Rows(i)("EntryDate")) & ")"
                    Next i
                End If
            End With
            ' The result is whatever da_ExecSQL reports for the whole batch.
            Return da_ExecSQL(ssql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

End Class
