Imports System.Data.SqlClient
Imports System
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource.CrystalReportSource
Imports CrystalDecisions.Windows
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Windows.Forms.CrystalReportViewer
Imports ADODB

Partial Public Class clsReport
    ''' <summary>
    ''' Builds, but does not run, a SELECT over a report view filtered by date, member name, member
    ''' group and branch. It returns the SQL text, or Nothing after an error message box. Each of
    ''' the three DataSets must have a first table with the named column. An empty table adds no
    ''' condition for that column, so all of its values pass.
    ''' </summary>
    Public Function GET_RPT_DATA6_STR(ByVal pi_strRptName As String, _
                                ByVal pi_dsMember As DataSet, ByVal pi_dsMemberGrp As DataSet, _
                                ByVal pi_dsBranch As DataSet, _
                                Optional ByVal pi_dtDate1 As Object = "", _
                                Optional ByVal pi_dtDate2 As Object = "", _
                                Optional ByVal pi_strInIdItemCats1 As String = "", _
                                Optional ByVal pi_strInIdItemCats2 As String = "", _
                                Optional ByVal pi_strInIdItems1 As String = "", _
                                Optional ByVal pi_strView As String = "") As String
        Dim L_strSQL As String = ""
        Dim L_strWhere As String = ""
        Try
            Dim L_blnContinue As Boolean
            ' Two valid dates give an inclusive range, or an exact match when they are equal. A
            ' single valid date, whichever one it is, gives an exact match on that day. With no
            ' valid date, the WHERE text stays empty at this point.
            L_blnContinue = IsDate(pi_dtDate1) And IsDate(pi_dtDate2)
            If L_blnContinue = True Then
                ' The two Object arguments are compared late-bound. Two equal dates give
                ' a.FilterDate=<date> rather than a range that starts and ends on the same day.
                If pi_dtDate1 = pi_dtDate2 Then
                    L_strWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    L_strWhere = "a.FilterDate>=" & pc_StrToSQL(pi_dtDate1) & _
                                    " AND a.FilterDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                ' This branch is reached only when at least one date failed IsDate. When the first
                ' date alone is valid, it is the one used.
                L_blnContinue = IsDate(pi_dtDate1)
                If L_blnContinue = True Then
                    L_strWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    L_blnContinue = IsDate(pi_dtDate2)
                    If L_blnContinue = True Then
                        L_strWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If
            Dim L_intRow As Integer
            With pi_dsMember.Tables(0)
                L_blnContinue = .Rows.Count > 0
                If L_blnContinue = True Then
                    ' The IIf prefix adds " AND " only when an earlier condition exists, so the
                    ' WHERE text never starts with AND, even when no date was given.
                    L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & "a.MemberName IN ("
                    ' Each value goes through pc_StrToSQL, and the separator is left off after the
                    ' last row. Two rows give IN (x, y) with no trailing comma.
                    For L_intRow = 0 To .Rows.Count - 1
                        L_strWhere = L_strWhere & _
                                     pc_StrToSQL(.Rows(L_intRow).Item("MemberName")) & _
                                     Iif(L_intRow = .Rows.Count - 1, _
                                     "", ", ")
                    Next
                    L_strWhere = L_strWhere & ")"
                End If
            End With
            ' This uses the same IN-list pattern as the member names, on the GroupMemberID column
            ' of the first table.
            With pi_dsMemberGrp.Tables(0)
                L_blnContinue = .Rows.Count > 0
                If L_blnContinue = True Then
                    L_blnContinue = .Rows.Count > 0
                    If L_blnContinue = True Then
                        L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & "a.GroupMemberID IN ("
                        For L_intRow = 0 To .Rows.Count - 1
                            L_strWhere = L_strWhere & _
                                         pc_StrToSQL(.Rows(L_intRow).Item("GroupMemberID")) & _
                                         Iif(L_intRow = .Rows.Count - 1, _
                                         "", ", ")
                        Next
                        L_strWhere = L_strWhere & ")"
                    End If
                End If
            End With
            ' The branch condition is appended last. With every filter present, the text reads
            ' date AND member AND group AND branch.
            With pi_dsBranch.Tables(0)
                L_blnContinue = .Rows.Count > 0
                If L_blnContinue = True Then
                    L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & "a.BranchId IN ("
                    For L_intRow = 0 To .Rows.Count - 1
                        L_strWhere = L_strWhere & _
                                     pc_StrToSQL(.Rows(L_intRow).Item("BranchId")) & _
                                     Iif(L_intRow = .Rows.Count - 1, _
                                     "", ", ")
                    Next
                    L_strWhere = L_strWhere & ")"
                End If
            End With

            ' An empty view name falls back to "vRpt" plus the report name, so report name Sales
            ' reads from vRptSales.
            If pi_strView = "" Then pi_strView = "vRpt" & pi_strRptName
            ' The raw date arguments appear as the FromDate and ToDate columns on every row,
            ' whether or not they passed IsDate, so a report can show the requested period. Rows
            ' are sorted by FilterDate.
            L_strSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & pc_StrToSQL(pi_dtDate2) & " ToDate, " & _
                       "a.* " & _
                       "FROM " & pi_strView & " a" & _
                       Iif(L_strWhere = "", "", " WHERE " & L_strWhere) & " ORDER BY FilterDate "

            GET_RPT_DATA6_STR = L_strSQL
        Catch ex As Exception
            ' On error it shows a message box and returns Nothing, so callers must check for
            ' Nothing before using the text.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_DATA6_STR = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs a filtered SELECT over a report view and returns the DataSet from da_GetDS, or Nothing
    ''' after an error message box. The filters are date, branch, and three optional pre-formatted
    ''' lists for ItemId, CategoryType and CategoryID.
    ''' </summary>
    Public Function GET_RPT_DATA7(ByVal pi_strRptName As String, _
                                  ByVal pi_dsBranchId As DataSet, _
                                  Optional ByVal pi_dtDate1 As Object = "", _
                                  Optional ByVal pi_dtDate2 As Object = "", _
                                  Optional ByVal pi_strInIdItemCats1 As String = "", _
                                  Optional ByVal pi_strInIdItemCats2 As String = "", _
                                  Optional ByVal pi_strInIdItems1 As String = "", _
                                  Optional ByVal pi_strView As String = "") As DataSet
        Dim L_strSQL As String = ""
        Dim L_strWhere As String = ""
        Try
            Dim L_blnContinue As Boolean
            ' These date rules match GET_RPT_DATA6_STR: an inclusive range, an exact match when
            ' the dates are equal, or the single valid date.
            L_blnContinue = IsDate(pi_dtDate1) And IsDate(pi_dtDate2)
            If L_blnContinue = True Then
                If pi_dtDate1 = pi_dtDate2 Then
                    L_strWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    L_strWhere = "a.FilterDate>=" & pc_StrToSQL(pi_dtDate1) & _
                                    " AND a.FilterDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                L_blnContinue = IsDate(pi_dtDate1)
                If L_blnContinue = True Then
                    L_strWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    L_blnContinue = IsDate(pi_dtDate2)
                    If L_blnContinue = True Then
                        L_strWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If
            Dim L_intRow As Integer
            With pi_dsBranchId.Tables(0)
                L_blnContinue = .Rows.Count > 0
                If L_blnContinue = True Then
                    L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & "a.BranchId IN ("
                    For L_intRow = 0 To .Rows.Count - 1
                        L_strWhere = L_strWhere & _
                                     pc_StrToSQL(.Rows(L_intRow).Item("BranchId")) & _
                                     Iif(L_intRow = .Rows.Count - 1, _
                                     "", ", ")
                    Next
                    L_strWhere = L_strWhere & ")"
                End If
            End With
            ' Each list argument is inserted verbatim between the parentheses, so it must already
            ' be comma-separated SQL values. For example, "3, 7" gives a.ItemId IN (3, 7). A blank
            ' or whitespace-only string adds nothing.
            L_blnContinue = Trim(pi_strInIdItems1) <> ""
            If L_blnContinue = True Then
                L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & " a." & "ItemId" & " IN (" & pi_strInIdItems1 & ")"
            End If
            L_blnContinue = Trim(pi_strInIdItemCats1) <> ""
            If L_blnContinue = True Then
                L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & " a." & "CategoryType" & " IN (" & pi_strInIdItemCats1 & ")"
            End If
            L_blnContinue = Trim(pi_strInIdItemCats2) <> ""
            If L_blnContinue = True Then
                L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & " a." & "CategoryID" & " IN (" & pi_strInIdItemCats2 & ")"
            End If
            If pi_strView = "" Then pi_strView = "vRpt" & pi_strRptName
            ' Unlike GET_RPT_DATA6_STR there is no ORDER BY here, so row order is left to the
            ' database. FromDate and ToDate again echo the raw arguments.
            L_strSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & pc_StrToSQL(pi_dtDate2) & " ToDate, " & _
                       "a.* " & _
                       "FROM " & pi_strView & " a" & _
                       Iif(L_strWhere = "", "", " WHERE " & L_strWhere)

            GET_RPT_DATA7 = da_GetDS(L_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_DATA7 = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Builds the same SELECT text as GET_RPT_DATA7 but does not run it. It returns the string, or
    ''' Nothing after an error message box. Any change to the filters in one of the two methods has
    ''' to be made in the other for them to stay alike.
    ''' </summary>
    Public Function GET_RPT_DATA7_STR(ByVal pi_strRptName As String, _
                                  ByVal pi_dsBranchId As DataSet, _
                                  Optional ByVal pi_dtDate1 As Object = "", _
                                  Optional ByVal pi_dtDate2 As Object = "", _
                                  Optional ByVal pi_strInIdItemCats1 As String = "", _
                                  Optional ByVal pi_strInIdItemCats2 As String = "", _
                                  Optional ByVal pi_strInIdItems1 As String = "", _
                                  Optional ByVal pi_strView As String = "") As String
        Dim L_strSQL As String = ""
        Dim L_strWhere As String = ""
        Try
            Dim L_blnContinue As Boolean
            L_blnContinue = IsDate(pi_dtDate1) And IsDate(pi_dtDate2)
            If L_blnContinue = True Then
                If pi_dtDate1 = pi_dtDate2 Then
                    L_strWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    L_strWhere = "a.FilterDate>=" & pc_StrToSQL(pi_dtDate1) & _
                                    " AND a.FilterDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                L_blnContinue = IsDate(pi_dtDate1)
                If L_blnContinue = True Then
                    L_strWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    L_blnContinue = IsDate(pi_dtDate2)
                    If L_blnContinue = True Then
                        L_strWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate2)
                    End If
                End If
            End If
            Dim L_intRow As Integer
            With pi_dsBranchId.Tables(0)
                L_blnContinue = .Rows.Count > 0
                If L_blnContinue = True Then
                    L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & "a.BranchId IN ("
                    For L_intRow = 0 To .Rows.Count - 1
                        L_strWhere = L_strWhere & _
                                     pc_StrToSQL(.Rows(L_intRow).Item("BranchId")) & _
                                     Iif(L_intRow = .Rows.Count - 1, _
                                     "", ", ")
                    Next
                    L_strWhere = L_strWhere & ")"
                End If
            End With
            ' The filters are appended in the order ItemId, CategoryType, CategoryID, each joined
            ' with AND after the date and branch conditions, as in GET_RPT_DATA7.
            L_blnContinue = Trim(pi_strInIdItems1) <> ""
            If L_blnContinue = True Then
                L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & " a." & "ItemId" & " IN (" & pi_strInIdItems1 & ")"
            End If
            L_blnContinue = Trim(pi_strInIdItemCats1) <> ""
            If L_blnContinue = True Then
                L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & " a." & "CategoryType" & " IN (" & pi_strInIdItemCats1 & ")"
            End If
            L_blnContinue = Trim(pi_strInIdItemCats2) <> ""
            If L_blnContinue = True Then
                L_strWhere = L_strWhere & Iif(L_strWhere = "", "", " AND ") & " a." & "CategoryID" & " IN (" & pi_strInIdItemCats2 & ")"
            End If
            If pi_strView = "" Then pi_strView = "vRpt" & pi_strRptName
            L_strSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & pc_StrToSQL(pi_dtDate2) & " ToDate, " & _
                       "a.* " & _
                       "FROM " & pi_strView & " a" & _
                       Iif(L_strWhere = "", "", " WHERE " & L_strWhere)

            GET_RPT_DATA7_STR = L_strSQL
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_DATA7_STR = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds an EXEC call rather than a SELECT. The procedure name defaults to "pRpt" plus the
    ''' report name. Its two positional arguments are the date and the shared G_strBranchID, so
    ''' report Stock gives EXEC pRptStock &lt;date&gt;, &lt;branch&gt;. The date is not checked with
    ''' IsDate.
    ''' </summary>
    Public Function GET_RPT_DATA8_STR(ByVal pi_strRptName As String, _
                                      Optional ByVal pi_dtDate1 As Object = "", _
                                      Optional ByVal pi_strView As String = "") As String
        Dim L_strSQL As String = ""
        Try
            If pi_strView = "" Then pi_strView = "pRpt" & pi_strRptName
            ' The text starts with a space because it is appended to an empty string.
            L_strSQL &= " EXEC " & pi_strView & " " & pc_StrToSQL(pi_dtDate1) & ", " & pc_StrToSQL(G_strBranchID) & ""

            GET_RPT_DATA8_STR = L_strSQL
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_DATA8_STR = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the item lines of one nota retur as a DataSet. The query is built only when ID, once
    ''' trimmed, parses as a Long. Otherwise the SQL text stays empty and is still passed to
    ''' da_GetDS.
    ''' </summary>
    Public Function GET_RPT_NOTARETUR(Optional ByVal ID As String = "") As DataSet
        Dim L_strSQL As String = ""
        Try
            Dim L_lngID As Long
            If Trim(ID) <> "" AndAlso Long.TryParse(Trim(ID), L_lngID) Then
                L_strSQL = "SELECT NRId, FakturNo, NotaReturNo, NotaReturDate, SupplierName, Address, LEFT(NPWP, 1) NPWP1, SUBSTRING(NPWP, 2, 1) NPWP2, SUBSTRING(NPWP, 3, 1) NPWP3, SUBSTRING(NPWP, 4, 1) NPWP4, SUBSTRING(NPWP, 5, 1) NPWP5, SUBSTRING(NPWP, 6, 1) NPWP6, SUBSTRING(NPWP, 7, 1) NPWP7, SUBSTRING(NPWP, 8, 1) NPWP8, SUBSTRING(NPWP, 9, 1) NPWP9, SUBSTRING(NPWP, 10, 1) NPWP10, SUBSTRING(NPWP, 11, 1) NPWP11, SUBSTRING(NPWP, 12, 1) NPWP12, SUBSTRING(NPWP, 13, 1) NPWP13, SUBSTRING(NPWP, 14, 1) NPWP14, RIGHT(NPWP, 1) NPWP15, ItemName, Qty, Price, Total" & _
                           " FROM ( " & _
                           "	SELECT a.NRId, FakturNo, NotaReturNo, NotaReturDate, SupplierName, c.Address, REPLACE(REPLACE(c.NPWPNo, '.', ''), '-','') NPWP , d.ItemName, d.Qty, d.Price, d.Total " & _
                           "	FROM T_NotaRetur a " & _
                           "	INNER JOIN M_Supplier c ON a.SupplierId = c.SupplierId " & _
                           "	INNER JOIN " & _
                           "	( " & _
                           "		SELECT a.NRId, b.ItemName, SUM(b.Qty) Qty, MAX(b.Price) Price, SUM(b.Qty * b.Price) Total " & _
                           " FROM T_PurchaseReturn a " & _
                           "		INNER JOIN	T_PurchaseReturnDetail b ON a.PRetNo = b.PRetNo " & _
                           "		WHERE NRID = " & ID & " " & _
                           "		GROUP BY a.NRId, b.ItemName " & _
                           "	) d ON a.NRId = d.NRId " & _
                           "	WHERE a.NRId = " & ID & _
                           " ) a "
            End If
            ' The result of da_GetDS is returned as is.
            GET_RPT_NOTARETUR = da_GetDS(L_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_NOTARETUR = Nothing
        End Try
    End Function
End Class
