' Builds SQL text for access-group maintenance and supplier lookups, and hands it to da_ExecSQL or
' da_GetDS. The access-group writers join several statements with SQL_DELI into one string, so a
' whole change goes to the database in a single call. The supplier readers add an AND clause for
' each non-blank optional filter and add WHERE only when at least one clause exists. Every method
' catches its own exceptions, shows them in a message box and returns False or Nothing instead of
' throwing, so callers must check the result.
Imports Microsoft.Office.Interop.Excel
Imports System.ServiceModel
Partial Public Class clsMaster

#Region "Employee"


#Region "Access Group"
    ''' <summary>
    ''' Replaces an access group's header and its whole detail set. Only the first row of pi_dsData
    ''' is read, and every row of pi_dsDataDetail becomes one INSERT. Returns whatever da_ExecSQL
    ''' reports for the combined batch.
    ''' </summary>
    Public Function UPDATE_ACCESSGRP(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim strSQL As String = ""

        Try
            With pi_dsData.Tables(0)
                ' With no header row, neither the UPDATE nor the DELETE is written, so only the
                ' inserts run and the old detail rows stay alongside them.
                If .Rows.Count > 0 Then
                    strSQL = "UPDATE M_AksesGroup SET " & _
                             "AccessGroupName=" & pc_StrToSQL(.Rows(0)("AccessGroupName")) & ", " & _
                             "UpdateUser=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " & _
                             "UpdateDate=" & pc_StrToSQL(.Rows(0)("UpdateDate")) & " " & _
                             "WHERE AccessGroupID=" & pc_StrToSQL(.Rows(0)("AccessGroupID"))

                    ' The old detail rows are deleted before any insert is appended; in the
                    ' opposite order the new rows would be removed as well. The key comes from the
                    ' header row, so details for other group IDs are not cleared.
                    strSQL = strSQL & _
                             IIf(strSQL = "", "", SQL_DELI) & _
                             " DELETE FROM " & tb_M_AksesGroupDetail & _
                             " WHERE " & tb_M_AksesGroupDetail_AccessGroupID & "=" & pc_StrToSQL(.Rows(0)("AccessGroupID"))
                End If
            End With

            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    ' Example: a header row plus three detail rows gives UPDATE, DELETE and three
                    ' INSERTs, five statements separated by SQL_DELI.
                    For i As Integer = 0 To .Rows.Count - 1
                        strSQL = strSQL & _
                                    IIf(strSQL = "", "", SQL_DELI) & _
                                    " INSERT INTO " & tb_M_AksesGroupDetail & _
                                       "(" & tb_M_AksesGroupDetail_AccessGroupID & ", " & _
                                             tb_M_AksesGroupDetail_FormName & ", " & _
                                             tb_M_AksesGroupDetail_AccessView & ", " & _
                                             tb_M_AksesGroupDetail_AccessInsert & ", " & _
                                             tb_M_AksesGroupDetail_AccessUpdate & ", " & _
                                             tb_M_AksesGroupDetail_AccessDelete & ", " & _
                                             tb_M_AksesGroupDetail_AccessPrint & ", " & _
                                             tb_M_AksesGroupDetail_AccessApprove & ", " & _
                                             tb_M_AksesGroupDetail_AccessSpecial & ", " & _
                                             tb_M_AksesGroupDetail_UpdateUser & ", " & _
                                             tb_M_AksesGroupDetail_UpdateDate & ") " & _
                                    "VALUES (" & pc_StrToSQL(.Rows(i)("AccessGroupID")) & ", " & _
                                                 pc_StrToSQL(.Rows(i)("FormName")) & ", " & _
                                                 pc_StrToSQL(.Rows(i)("AccessView")) & ", " & _
                                                 pc_StrToSQL(.Rows(i)("AccessInsert")) & ", " & _
                                                 pc_StrToSQL(.Rows(i)("AccessUpdate")) & ", " & _
                                                 pc_StrToSQL(.Rows(i)("AccessDelete")) & ", " & _
                                                 pc_StrToSQL(.Rows(i)("AccessPrint")) & ", " & _
                                                 pc_StrToSQL(.Rows(i)("AccessApprove")) & ", " & _
                                                 pc_StrToSQL(.Rows(i)("AccessSpecial")) & ", " & _
                                                 pc_StrToSQL(.Rows(i)("UpdateUser")) & ", " & _
                                                 pc_StrToSQL(.Rows(i)("UpdateDate")) & ")"
                    Next i
                End If
            End With

            ' When both tables are empty, strSQL is still empty here and is passed to da_ExecSQL
            ' as is.
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes an access group only when no user record refers to its code; otherwise returns False
    ''' without touching the database. False is also the result after an error, and only the error
    ''' case shows a message box.
    ''' </summary>
    Public Function DELETE_ACCESSGRP(ByVal pi_strID As String) As Boolean
        Dim dsTemp As DataSet
        Dim strSQL As String = ""

        Try
            strSQL = "SELECT * FROM " & TB_M_USERACCGRP & " WHERE " & tb_M_User_AksesGroupCode & "=" & pc_StrToSQL(pi_strID)
            dsTemp = da_GetDS(strSQL)

            ' Any matching user row blocks the delete.
            If dsTemp.Tables(0).Rows.Count > 0 Then
                dsTemp = Nothing
                Return False
            End If

            dsTemp = Nothing
            ' Detail rows are deleted before the header row within the same batch, so no detail is
            ' left pointing at a removed group.
            strSQL = "DELETE FROM " & tb_M_AksesGroupDetail & " WHERE " & tb_M_AksesGroupDetail_AccessGroupID & "=" & pc_StrToSQL(pi_strID)
            strSQL = strSQL & _
                     IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & tb_M_AksesGroup & _
                     " WHERE " & tb_M_AksesGroup_AccessGroupID & "=" & pc_StrToSQL(pi_strID)

            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

#End Region

#Region "Supplier"
    ''' <summary>
    ''' Every optional filter that is blank or only spaces is skipped, and the others are ANDed
    ''' together. The search parameters match anywhere in the column through surrounding %
    ''' wildcards, while pi_strSuppID and pi_strStsActv must match exactly.
    ''' </summary>
    Public Function GET_SUPPLIER(Optional ByVal pi_strSuppID As String = "", _
                              Optional ByVal pi_strStsActv As String = "", _
                              Optional ByVal pi_strCariSuppID As String = "", _
                              Optional ByVal pi_strCariSuppName As String = "", _
                              Optional ByVal pi_strCariSuppIDAndName As String = "", _
                              Optional ByVal pi_strCariPICName As String = "", _
                              Optional ByVal pi_blnOrderByName As Boolean = False) As DataSet
        Dim strSQL As String = ""
        Dim strSQLCriteria As String = ""

        Try
            ' Trim is used only for the blank test; the value placed in the SQL keeps its spaces.
            If Trim(pi_strSuppID) <> "" Then
                strSQLCriteria = strSQLCriteria & _
                                 IIf(strSQLCriteria = "", "", " AND ") & " a." & _
                                            tb_M_Supplier_SupplierId & "=" & pc_StrToSQL(pi_strSuppID)
            End If

            If Trim(pi_strStsActv) <> "" Then
                strSQLCriteria = strSQLCriteria & _
                                 IIf(strSQLCriteria = "", "", " AND ") & " a." & _
                                            tb_M_Supplier_Active & "=" & pc_StrToSQL(pi_strStsActv)
            End If

            If Trim(pi_strCariSuppID) <> "" Then
                strSQLCriteria = strSQLCriteria & _
                                 IIf(strSQLCriteria = "", "", " AND ") & " a." & _
                                            tb_M_Supplier_SupplierId & " LIKE " & pc_StrToSQL("%" & pi_strCariSuppID & "%")
            End If

            If Trim(pi_strCariSuppName) <> "" Then
                strSQLCriteria = strSQLCriteria & _
                                 IIf(strSQLCriteria = "", "", " AND ") & " a." & _
                                            tb_M_Supplier_SupplierName & " LIKE " & pc_StrToSQL("%" & pi_strCariSuppName & "%")
            End If

            ' The parentheses keep the OR inside this one clause. Example: pi_strStsActv "1" and
            ' pi_strCariSuppIDAndName "ab" give a WHERE of the active test AND (ID LIKE %ab% OR
            ' name LIKE %ab%), each value wrapped by pc_StrToSQL.
            If Trim(pi_strCariSuppIDAndName) <> "" Then
                strSQLCriteria = strSQLCriteria & _
                                 IIf(strSQLCriteria = "", "", " AND ") & "(a." & _
                                            tb_M_Supplier_SupplierId & " LIKE " & pc_StrToSQL("%" & pi_strCariSuppIDAndName & "%") & _
                                            " OR a." & _
                                            tb_M_Supplier_SupplierName & " LIKE " & pc_StrToSQL("%" & pi_strCariSuppIDAndName & "%") & ")"
            End If

            If Trim(pi_strCariPICName) <> "" Then
                strSQLCriteria = strSQLCriteria & _
                                 IIf(strSQLCriteria = "", "", " AND ") & " a." & _
                                            tb_M_Supplier_PICName & " LIKE " & pc_StrToSQL("%" & pi_strCariPICName & "%")
            End If

            ' LEFT JOIN keeps suppliers without a matching bank, with a null bank name. With no
            ' filter there is no WHERE, and every supplier is returned. Rows are ordered by name
            ' only when pi_blnOrderByName is True.
            strSQL = "SELECT a.*, b." & tb_M_Bank_BankName & _
                        " FROM " & tb_M_Supplier & " a LEFT JOIN M_Bank b ON a." & tb_M_Supplier_BankId & "=b." & tb_M_Bank_BankID & _
                        IIf(strSQLCriteria = "", "", " WHERE " & strSQLCriteria) & _
                        IIf(pi_blnOrderByName = True, " ORDER BY " & tb_M_Supplier_SupplierName, "")

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A lookup where one free-text value, pi_strCari, is matched against the supplier ID, name,
    ''' PIC name, address and sub-region name, alongside the same exact ID and active filters as
    ''' GET_SUPPLIER.
    ''' </summary>
    Public Function GET_SUPPLIER_SEARCH(Optional ByVal pi_strSuppID As String = "", _
                               Optional ByVal pi_strStsActv As String = "", _
                               Optional ByVal pi_strCari As String = "") As DataSet

        Dim strSQL As String = ""
        Dim strSQLCriteria As String = ""

        Try
            If Trim(pi_strSuppID) <> "" Then
                strSQLCriteria = strSQLCriteria & _
                                 IIf(strSQLCriteria = "", "", " AND ") & _
                                            tb_M_Supplier_SupplierId & "=" & pc_StrToSQL(pi_strSuppID)
            End If

            If Trim(pi_strStsActv) <> "" Then
                strSQLCriteria = strSQLCriteria & _
                                 IIf(strSQLCriteria = "", "", " AND ") & _
                                            tb_M_Supplier_Active & "=" & pc_StrToSQL(pi_strStsActv)
            End If

            ' The five LIKE tests are ORed inside parentheses, so a hit in any one column is
            ' enough while the other filters still apply.
            If Trim(pi_strCari) <> "" Then
                strSQLCriteria = strSQLCriteria & _
                                 IIf(strSQLCriteria = "", "", " AND ") & "(a." & _
                                            tb_M_Supplier_SupplierId & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                            " OR a." & _
                                            tb_M_Supplier_SupplierName & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                            " OR a." & _
                                            tb_M_Supplier_PICName & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                            " OR b." & _
                                            tb_M_SubRegion_SubRegionName & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                            " OR a." & _
                                            tb_M_Supplier_Address & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If

            ' Both joins are LEFT, so suppliers lacking a sub region or bank still appear, with
            ' those names null. No ORDER BY is added.
            strSQL = "SELECT a.*, b." & tb_M_SubRegion_SubRegionName & ", c." & tb_M_Bank_BankName & _
                        " FROM " & tb_M_Supplier & " a" & _
                        " LEFT JOIN " & tb_M_SubRegion & " b ON " & "a." & tb_M_Supplier_SubRegionID & "= b." & tb_M_SubRegion_SubRegionID & _
                        " LEFT JOIN " & tb_M_Bank & " c ON " & "a." & tb_M_Supplier_BankId & "= c." & tb_M_Bank_BankID & _
                        IIf(strSQLCriteria = "", "", " WHERE " & strSQLCriteria)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region

End Class
