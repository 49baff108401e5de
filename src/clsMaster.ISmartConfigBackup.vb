' Data-access helpers build SQL text by concatenating column names with values passed through
' pc_StrToSQL, then hand it to da_GetDS for queries or da_ExecSQL / da_ExecSQLNoTrans for
' commands. They cover voucher items and their amounts, current footers, key/value settings in the
' Config table, a database backup, product lookups and region searches. Optional filters are
' collected into one string joined with AND and appended after WHERE only when non-empty. Most
' failures show a message box and return Nothing or False, so callers must check the result;
' GET_CONFIG_STR instead returns an empty string silently.
Imports System.Data.SqlClient
Imports System.Management
Imports Newtonsoft.Json
Imports System.Security.Cryptography

Partial Public Class clsMaster


#Region "I_iSmartItem"

    Public Function GET_ISMARTVTYPE(Optional pi_strIsmartProduct As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Try
            ' A blank or whitespace-only product adds no condition. Because the StsActive
            ' condition below is always appended, the query always has a WHERE clause.
            If Trim(pi_strIsmartProduct) <> "" Then strFilter += IIf(strFilter = "", "", " AND ") & "Product" & "=" & pc_StrToSQL(pi_strIsmartProduct)

            strFilter += IIf(strFilter = "", "", " AND ") & "StsActive" & "= 1"

            ' DISTINCT gives one row per voucher type and description pair, however many amounts
            ' exist for it.
            strSQL = "SELECT DISTINCT VoucherType, VoucherTypeDesc FROM M_IsmartItem" & IIf(strFilter = "", "", " WHERE " & strFilter) & " ORDER BY " & "VoucherType"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function GET_ISMARTAMOUNT(Optional pi_strIsmartProduct As String = "", Optional pi_strIsmartVType As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Try
            ' The " AND s." separator only prefixes later conditions, so the first condition added
            ' carries no alias. With only product "X" given, the filter reads Product=... AND
            ' s.StsActive= 1 AND i.Active= 1 and so on.
            If Trim(pi_strIsmartProduct) <> "" Then strFilter += IIf(strFilter = "", "", " AND s.") & "Product" & "=" & pc_StrToSQL(pi_strIsmartProduct)
            If Trim(pi_strIsmartVType) <> "" Then strFilter += IIf(strFilter = "", "", " AND s.") & "VoucherType" & "=" & pc_StrToSQL(pi_strIsmartVType)

            strFilter += IIf(strFilter = "", "", " AND s.") & "StsActive" & "= 1 AND i." & "Active" & "= 1 AND i." & "StsSO" & "= 1 AND i." & "StatusItem" & "=" & pc_StrToSQL("SERVICE")

            ' The inner join to I_ItemDetail on the current G_strBranchID drops any amount whose
            ' item has no detail row for this branch. The joined item must also be active,
            ' sellable (StsSO) and of status SERVICE.
            strSQL = "SELECT DISTINCT s.Amount FROM M_IsmartItem s JOIN I_Item i ON i.ItemId = s.ItemID JOIN I_ItemDetail d ON d.ItemId = i.ItemId AND d.BranchID=" & pc_StrToSQL(G_strBranchID) & IIf(strFilter = "", "", " WHERE " & strFilter) & " ORDER BY s." & "Amount"

            Debug.Print(strSQL)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' All rows of the first table are sent as one batch. Each row must have every column named
    ''' below, or Item throws and the method returns False after a message box.
    ''' </summary>
    Public Function INSERT_ISMARTITEM(pi_dsData As DataSet) As Boolean
        Dim strSQL As String = ""
        Try
            Dim dtbData1 As DataTable = pi_dsData.Tables(0)

            If dtbData1.Rows.Count > 0 Then
                For N As Integer = 0 To dtbData1.Rows.Count - 1
                    ' Statements are separated by SQL_DELI so the whole set goes to da_ExecSQL in
                    ' a single call. With an empty table, strSQL stays empty and that empty string
                    ' is still executed.
                    strSQL += IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_IsmartItem" & "(" &
                            "Product" & ", " &
                            "Type" & ", " &
                            "VoucherType" & ", " &
                            "VoucherTypeDesc" & ", " &
                            "Amount" & ", " &
                            "ItemID" & ", " &
                            "StsActive" & ", " &
                            "EntryUser" & ", " &
                            "EntryDate" & ") VALUES (" &
                        pc_StrToSQL(dtbData1.Rows(N).Item("Product")) & ", " &
                        pc_StrToSQL(dtbData1.Rows(N).Item("Type")) & ", " &
                        pc_StrToSQL(dtbData1.Rows(N).Item("VoucherType")) & ", " &
                        pc_StrToSQL(dtbData1.Rows(N).Item("VoucherTypeDesc")) & ", " &
                        pc_StrToSQL(dtbData1.Rows(N).Item("Amount")) & ", " &
                        pc_StrToSQL(dtbData1.Rows(N).Item("ItemID")) & ", " &
                        pc_StrToSQL(dtbData1.Rows(N).Item("StsActive")) & ", " &
                        pc_StrToSQL(dtbData1.Rows(N).Item("EntryUser")) & ", " &
                        pc_StrToSQL(dtbData1.Rows(N).Item("EntryDate")) & ")"
                Next
            End If
            dtbData1 = Nothing
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only the first row of the first table is used; any further rows are ignored.
    ''' </summary>
    Public Function UPDATE_ISMARTITEM(pi_dsData As DataSet) As Boolean
        Dim strSQL As String = ""
        Try
            Dim dtbData1 As DataTable = pi_dsData.Tables(0)

            If dtbData1.Rows.Count > 0 Then
                strSQL = "UPDATE M_IsmartItem" &
                        " SET " & "Type" & "=" & pc_StrToSQL(dtbData1.Rows(0).Item("Type")) & ", " &
                                "VoucherTypeDesc" & "=" & pc_StrToSQL(dtbData1.Rows(0).Item("VoucherTypeDesc")) & ", " &
                                "ItemID" & "=" & pc_StrToSQL(dtbData1.Rows(0).Item("ItemID")) & ", " &
                                "StsActive" & "=" & pc_StrToSQL(dtbData1.Rows(0).Item("StsActive")) & ", " &
                                "UpdateUser" & "=" & pc_StrToSQL(dtbData1.Rows(0).Item("UpdateUser")) & ", " &
                                "UpdateDate" & "=" & pc_StrToSQL(dtbData1.Rows(0).Item("UpdateDate")) &
                        " WHERE Product" & "=" & pc_StrToSQL(dtbData1.Rows(0).Item("Product")) &
                        " AND VoucherType" & "=" & pc_StrToSQL(dtbData1.Rows(0).Item("VoucherType")) &
                        " AND Amount" & "=" & pc_StrToSQL(dtbData1.Rows(0).Item("Amount"))

            End If
            dtbData1 = Nothing
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The record is matched by the same three-part key that UPDATE_ISMARTITEM uses. The Double
    ''' amount goes through pc_StrToSQL like the text values.
    ''' </summary>
    Public Function DELETE_ISMARTITEM(pi_strProduct As String, pi_strvType As String, pi_dblAmount As Double) As Boolean
        Dim strSQL As String = ""
        Try
            strSQL = "DELETE FROM M_IsmartItem" & _
                    " WHERE Product" & "=" & pc_StrToSQL(pi_strProduct) & _
                    " AND VoucherType" & "=" & pc_StrToSQL(pi_strvType) & _
                    " AND Amount" & "=" & pc_StrToSQL(pi_dblAmount)

            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

#Region "M_Footer"

#Region "GET_FOOTER"

    Public Function GET_FOOTER(Optional pi_strBranchId As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        ' This condition is ANDed with the fixed G_strBranchID condition below. A branch different
        ' from G_strBranchID therefore returns no rows rather than that other branch's footers.
        If pi_strBranchId <> "" Then strFilter += "BranchId" & "=" & pc_StrToSQL(pi_strBranchId)
        Try

            ' Only footers whose StartDate to EndDate range contains today's server date are
            ' returned. Header and detail columns come back side by side, one row per detail line.
            strSQL = " SELECT * FROM M_Footer a JOIN M_FooterDetail b ON a.FooterId = b.FooterId" & _
                    " WHERE CONVERT(DATE, GETDATE()) BETWEEN StartDate AND EndDate AND BranchId = " & pc_StrToSQL(G_strBranchID) & IIf(strFilter = "", "", " AND " & strFilter)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region

#End Region

#Region "CONFIG"

    Public Function GET_CONFIG_STR(pi_strItem As String) As String
        Dim strSQL As String = ""
        Try

            strSQL = "SELECT Value FROM Config WHERE Item=" & pc_StrToSQL(pi_strItem)
            Dim objDs As DataSet = da_GetDS(strSQL)
            Dim dtbTemp As DataTable = objDs.Tables(0)
            If dtbTemp.Rows.Count > 0 Then
                For N As Integer = 0 To dtbTemp.Rows.Count - 1
                    ' Returns on the first pass, so only the first matching row's Value is used.
                    Return dtbTemp.Rows(N).Item("Value")
                Next
            End If
            dtbTemp = Nothing
            Return ""
        Catch ex As Exception
            ' Errors are swallowed without a message, so a failed read looks the same as a missing
            ' item. An item stored with an empty value also looks missing.
            Return ""
        End Try
    End Function

    Public Function SET_CONFIG_STR(pi_strItem As String, pi_strValue As String) As Boolean
        Dim strSQL As String = ""

        Try
            Dim strTemp As String = GET_CONFIG_STR(pi_strItem)
            ' An empty result is taken to mean the item does not exist yet. In that case an insert
            ' is tried first, and its failure, for example from an existing row with an empty
            ' value, is ignored.
            If strTemp = "" Then
                Try
                    strSQL = "INSERT INTO Config(Item,Value) VALUES (" & pc_StrToSQL(pi_strItem) & "," & pc_StrToSQL(pi_strValue) & ")"
                    da_ExecSQL(strSQL)
                Catch ex As Exception

                End Try
            End If

            ' The update always runs, even right after the insert. The returned success therefore
            ' reflects this statement and not the insert.
            strSQL = "UPDATE Config SET Value=" & pc_StrToSQL(pi_strValue) & " WHERE Item=" & pc_StrToSQL(pi_strItem)
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

#Region "BACKUP DATABASE"

    Public Function BACKUP_DB(pi_strPath As String) As Boolean
        Dim strSQL As String = ""
        Try
            strSQL = "BACKUP DATABASE " & G_strDatabaseNm & " TO DISK = " & pc_StrToSQL(pi_strPath)
            ' SQL Server does not allow BACKUP DATABASE inside a user transaction, hence the
            ' non-transactional executor. The path is resolved on the database server's file
            ' system, not the client's.
            Return da_ExecSQLNoTrans(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region


#Region "T_BPPProduct"

    Public Function GET_BPPPRODUCT(Optional pi_strProduct As String = "", Optional pi_strItemId As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Try
            If Trim(pi_strProduct) <> "" Then strFilter += IIf(strFilter = "", "", " AND ") & " a." & "Product" & "=" & pc_StrToSQL(pi_strProduct)
            If Trim(pi_strItemId) <> "" Then strFilter += IIf(strFilter = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemId)
            ' With both filters blank, every product row is returned, sorted by Product.
            strSQL = "SELECT a.*  FROM T_BPPProduct a" & IIf(strFilter = "", "", " WHERE " & strFilter) & " ORDER BY a." & "Product"
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region


#Region "REGION"

#Region "GET_REGION01"

    ''' <summary>
    ''' The Cari parameters do substring searches, while pi_strRegionID must match exactly. All
    ''' supplied filters are combined with AND.
    ''' </summary>
    Public Function GET_REGION01(Optional pi_strRegionID As String = "", Optional pi_strCariRegionID As String = "", Optional pi_strCariRegionName As String = "", Optional pi_strCariRegionIDAndName As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFilter As String = ""
        Try
            If Trim(pi_strRegionID) <> "" Then strFilter += IIf(strFilter = "", "", " AND ") & "a.RegionID" & "=" & pc_StrToSQL(pi_strRegionID)
            ' Wrapping the text in % makes "JA" match any RegionID that contains "JA" anywhere.
            If Trim(pi_strCariRegionID) <> "" Then strFilter += IIf(strFilter = "", "", " AND ") & "a.RegionID" & " LIKE " & pc_StrToSQL("%" + pi_strCariRegionID + "%")
            If Trim(pi_strCariRegionName) <> "" Then strFilter += IIf(strFilter = "", "", " AND ") & "a.RegionName" & " LIKE " & pc_StrToSQL("%" + pi_strCariRegionName + "%")
            ' The parentheses keep the OR local, so this single term matches on either ID or name
            ' without loosening the other filters.
            If Trim(pi_strCariRegionIDAndName) <> "" Then strFilter += IIf(strFilter = "", "", " AND ") & "(" & "a.RegionID" & " LIKE " & pc_StrToSQL("%" + pi_strCariRegionIDAndName + "%") & " OR " & "a.RegionName" & " LIKE " & pc_StrToSQL("%" + pi_strCariRegionIDAndName + "%") & ")"

            ' The inner joins return one row per branch. Regions with no sub-region or branch are
            ' left out, and the same region appears once for each of its branches.
            strSQL = "SELECT * FROM M_Region a " &
                     "JOIN M_SubRegion b ON a.RegionID = b.RegionID " &
                     "JOIN M_Branch c ON b.SubRegionID = c.SubRegionID" & IIf(strFilter = "", "", " WHERE " & strFilter)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region


#End Region

End Class
