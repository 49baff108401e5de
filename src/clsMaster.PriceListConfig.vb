Imports System.Data
Imports System.Data.SqlClient
Imports ADODB
Imports Microsoft.Office.Interop
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.ServiceModel
Imports Newtonsoft.Json

Partial Public Class clsMaster

    ''' <summary>
    ''' Returns supplier-area rows joined to their supplier, sub-region and region names, sorted by
    ''' SubRegionID. Both filters are optional, so calling with no arguments returns every row.
    ''' </summary>
    Public Function GET_SUPPLIERAREA(Optional ByVal pi_strSupplierID As String = "", _
                                     Optional ByVal pi_actv As Boolean = False) As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strCriteria As String = ""

        Try
            ' An empty ID adds no supplier filter. IIf inserts " AND " only when a criterion
            ' already exists, so the two filters combine in any mix.
            If pi_strSupplierID <> "" Then
                lc_strCriteria = lc_strCriteria & IIf(lc_strCriteria = "", "", " AND ") & "a." & "SupplierId" & " = " & pc_StrToSQL(pi_strSupplierID)
            End If

            ' False does not mean only inactive rows are returned; it means inactive rows are kept
            ' alongside active ones.
            If pi_actv = True Then
                lc_strCriteria = lc_strCriteria & IIf(lc_strCriteria = "", "", " AND ") & "a." & "Active" & " = 1"
            End If

            ' The inner JOINs drop any supplier-area row whose supplier, sub-region or region has
            ' no match. For example, ID "S01" with pi_actv True gives WHERE a.SupplierId =
            ' (pc_StrToSQL of "S01") AND a.Active = 1. With neither filter the WHERE clause is
            ' left out entirely.
            lc_strSQL = "SELECT a.SupplierId, " & _
                        "b.SupplierName, " & _
                        "a.SubRegionID, " & _
                        "c.SubRegionName, " & _
                        "a.RegionID, " & _
                        "d.RegionName, " & _
                        "a.Active " & _
                        "FROM M_SupplierArea a " & _
                        "JOIN M_Supplier b ON a.SupplierId = b.SupplierId " & _
                        "JOIN M_SubRegion c ON a.SubRegionID = c.SubRegionID " & _
                        "JOIN M_Region d ON a.RegionID = d.RegionID" & _
                        IIf(lc_strCriteria = "", "", " WHERE " & lc_strCriteria) & _
                        " ORDER BY a." & "SubRegionID"

            GET_SUPPLIERAREA = da_GetDS(lc_strSQL)
        Catch ex As Exception
            ' On any failure the message is shown to the user and Nothing is returned, so callers
            ' must test for Nothing before reading the tables.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_SUPPLIERAREA = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds one INSERT per row of the first table and runs them all in a single da_ExecSQL call,
    ''' with the statements joined by SQL_DELI.
    ''' </summary>
    Public Function INSERT_PRICELIST(ByVal pi_dsData As DataSet) As Boolean
        Dim lc_strSQL As String = ""
        Dim lc_dtData As DataTable

        Try
            ' A Nothing DataSet, a DataSet with no tables, or a missing column raises an
            ' exception. The Catch turns it into a message box and a False result.
            lc_dtData = pi_dsData.Tables(0)

            'Insert each row to M_PriceList table in SQL server
            If lc_dtData.Rows.Count() > 0 Then
                ' Every listed column must exist in the table. Each value goes through
                ' pc_StrToSQL, so how dates and numbers are written depends on that function. With
                ' three rows the batch is INSERT, SQL_DELI, INSERT, SQL_DELI, INSERT, with no
                ' leading delimiter.
                For i As Integer = 0 To lc_dtData.Rows.Count() - 1
                    lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) & _
                                " INSERT INTO " & _
                                "M_PriceList" & _
                                "(" & _
                                "SupplierID" & ", " & _
                                "ItemId" & ", " & _
                                "StartDate" & ", " & _
                                "EndDate" & ", " & _
                                "DiscountRate" & ", " & _
                                "Price" & ", " & _
                                "QtyMultiplyOrder" & ", " & _
                                "UOMOrder" & ", " & _
                                "UpdateUser" & ", " & _
                                "UpdateDate" & _
                                ") VALUES (" & _
                                pc_StrToSQL(lc_dtData.Rows(i).Item("SupplierID")) & ", " & _
                                pc_StrToSQL(lc_dtData.Rows(i).Item("ItemId")) & ", " & _
                                pc_StrToSQL(lc_dtData.Rows(i).Item("StartDate")) & ", " & _
                                pc_StrToSQL(lc_dtData.Rows(i).Item("EndDate")) & ", " & _
                                pc_StrToSQL(lc_dtData.Rows(i).Item("DiscountRate")) & ", " & _
                                pc_StrToSQL(lc_dtData.Rows(i).Item("Price")) & ", " & _
                                pc_StrToSQL(lc_dtData.Rows(i).Item("QtyMultiplyOrder")) & ", " & _
                                pc_StrToSQL(lc_dtData.Rows(i).Item("UOMOrder")) & ", " & _
                                pc_StrToSQL(lc_dtData.Rows(i).Item("UpdateUser")) & ", " & _
                                pc_StrToSQL(lc_dtData.Rows(i).Item("UpdateDate")) & ")"
                Next
            End If

            lc_dtData = Nothing

            ' With zero rows lc_strSQL is still empty, and that empty string is what da_ExecSQL
            ' receives.
            INSERT_PRICELIST = da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_PRICELIST = False
        End Try
    End Function

    ''' <summary>
    ''' Adds a Config entry keyed by pi_strID with Value fixed to '0'. UPDATE_CONFIG changes that
    ''' value later.
    ''' </summary>
    Public Function INSERT_CONFIG(ByVal pi_strID As String) As Boolean
        Dim lc_strSQL As String = ""

        Try
            lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) & _
                                " INSERT INTO " & _
                                "Config" & _
                                "(" & _
                                "Item" & ", " & _
                                "Value" & _
                                ") VALUES (" & _
                                pc_StrToSQL(pi_strID) & ", " & _
                                "'0'" & ")"

            INSERT_CONFIG = da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_CONFIG = False
        End Try
    End Function

    ''' <summary>
    ''' Sets Value on the Config row whose Item matches. If no row matches, the UPDATE changes
    ''' nothing, and the result depends only on what da_ExecSQL reports.
    ''' </summary>
    Public Function UPDATE_CONFIG(ByVal pi_strItem As String, ByVal pi_strValue As String) As Boolean
        Dim lc_strSQL As String = ""

        Try
            lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) & _
                        " UPDATE " & _
                        "Config" & _
                        " SET " & _
                        "Value" & " = " & pc_StrToSQL(pi_strValue) & _
                        " WHERE " & _
                        "Item" & " = " & pc_StrToSQL(pi_strItem)

            UPDATE_CONFIG = da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            ' Failures show a message box and return False, the same way as the other write
            ' methods.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_CONFIG = False
        End Try
    End Function

End Class
