Imports System.Data
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Management

Partial Public Class clsReport

#Region "    --- GET REPORT DATA ---     "

    ''' <summary>
    ''' Returns the DataSet from a stored procedure call. The procedure is pi_strView, or pRpt plus
    ''' pi_strRptName when that is blank, and it gets two arguments, pi_dtDate1 and the global
    ''' G_strBranchID, each passed through pc_StrToSQL. Errors show a message box and return
    ''' Nothing.
    ''' </summary>
    Public Function GET_RPT_DATA9(ByVal pi_strRptName As String, ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strView As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFltr As String = ""
        Try
            If (IsDate(pi_dtDate1) And IsDate(pi_dtDate2)) Then
                If (pi_dtDate1 = pi_dtDate2) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strFltr = "a.FilterDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.FilterDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    strFltr = strFltr & IIf(strFltr = "", "", " AND ") & "a.BranchId IN ("
                    For intCtr As Integer = 0 To .Rows.Count - 1
                        strFltr = strFltr & pc_StrToSQL(.Rows(intCtr)("BranchId")) & IIf(intCtr = .Rows.Count - 1, "", ", ")
                    Next
                    strFltr = strFltr & ")"
                End If
            End With
            ' For example, pi_strRptName Stock with no view given runs the procedure pRptStock.
            If pi_strView = "" Then pi_strView = "pRpt" & pi_strRptName

            ' Arguments go in this order: the first date, then the session branch G_strBranchID.
            strSQL = strSQL & " EXEC " & pi_strView & " " &
              pc_StrToSQL(pi_dtDate1) & ", " &
              pc_StrToSQL(G_strBranchID) & ""

            GET_RPT_DATA9 = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_DATA9 = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Builds a filtered SELECT over a report view and returns the text without running it, with
    ''' rows ordered by BranchId then FilterDate. A failure while building shows a message box and
    ''' returns Nothing.
    ''' </summary>
    Public Function GET_RPT_DATA4_STR(ByVal pi_strRptName As String, ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strView As String = "") As String
        Dim strSQL As String = ""
        Dim strFltr As String = ""
        Try
            ' The date rules used by the functions here work as follows. Both dates valid and
            ' equal give a.FilterDate=D. Both valid and different give an inclusive range from the
            ' first to the second. Only one valid gives that single day. Neither valid adds no
            ' date filter, which is what happens when the date arguments are left out.
            If (IsDate(pi_dtDate1) And IsDate(pi_dtDate2)) Then
                If (pi_dtDate1 = pi_dtDate2) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strFltr = "a.FilterDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.FilterDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    ' The IN list is added only when the table has rows, and is joined by AND to
                    ' any date test. Rows B1 and B2 give a.BranchId IN (pc_StrToSQL(B1),
                    ' pc_StrToSQL(B2)), with no comma after the last entry. An empty table leaves
                    ' branches unfiltered.
                    strFltr = strFltr & IIf(strFltr = "", "", " AND ") & "a.BranchId IN ("
                    For intCtr As Integer = 0 To .Rows.Count - 1
                        strFltr = strFltr & pc_StrToSQL(.Rows(intCtr)("BranchId")) & IIf(intCtr = .Rows.Count - 1, "", ", ")
                    Next
                    strFltr = strFltr & ")"
                End If
            End With
            ' A blank view name falls back to vRpt plus pi_strRptName.
            If pi_strView = "" Then pi_strView = "vRpt" & pi_strRptName
            ' FromDate and ToDate repeat the two date arguments as constant columns in every row,
            ' whether or not they passed IsDate.
            strSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & pc_StrToSQL(pi_dtDate2) & " ToDate, a.* " &
                      "FROM " & pi_strView & " a" &
                      IIf(strFltr = "", "", " WHERE " & strFltr) &
                      " ORDER BY a.BranchId, a.FilterDate "
            ' Only the text is returned; the caller has to run it.
            GET_RPT_DATA4_STR = strSQL
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_DATA4_STR = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Runs a filtered SELECT against a report view for item categories. Besides the date and
    ''' categoryId filters, the three string arguments are pasted into IN lists as given, without
    ''' pc_StrToSQL. Each must therefore already be valid SQL list text, such as 'A', 'B' for text
    ''' IDs.
    ''' </summary>
    Public Function GET_RPT_DATA5(ByVal pi_strRptName As String, ByVal pi_dsItemCat As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strInIdItemCats1 As String = "", Optional ByVal pi_strInIdItemCats2 As String = "", Optional ByVal pi_strInIdItems1 As String = "", Optional ByVal pi_strView As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFltr As String = ""
        Try
            If (IsDate(pi_dtDate1) And IsDate(pi_dtDate2)) Then
                If (pi_dtDate1 = pi_dtDate2) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strFltr = "a.FilterDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.FilterDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            ' The categoryId list from the DataSet and pi_strInIdItemCats2 on CategoryID are both
            ' ANDed in when given, so a row must satisfy both.
            With pi_dsItemCat.Tables(0)
                If .Rows.Count > 0 Then
                    strFltr = strFltr & IIf(strFltr = "", "", " AND ") & "a.categoryId IN ("
                    For intCtr As Integer = 0 To .Rows.Count - 1
                        strFltr = strFltr & pc_StrToSQL(.Rows(intCtr)("categoryId")) & IIf(intCtr = .Rows.Count - 1, "", ", ")
                    Next
                    strFltr = strFltr & ")"
                End If
            End With

            ' Each IN test is added only when its argument is not blank after Trim. The IIf
            ' supplies AND only when an earlier condition exists.
            If Trim(pi_strInIdItems1) <> "" Then strFltr = strFltr & IIf(strFltr = "", "", " AND ") & " a." & "ItemId" & " IN (" & pi_strInIdItems1 & ")"
            If Trim(pi_strInIdItemCats1) <> "" Then strFltr = strFltr & IIf(strFltr = "", "", " AND ") & " a." & "CategoryType" & " IN (" & pi_strInIdItemCats1 & ")"
            If Trim(pi_strInIdItemCats2) <> "" Then strFltr = strFltr & IIf(strFltr = "", "", " AND ") & " a." & "CategoryID" & " IN (" & pi_strInIdItemCats2 & ")"

            If pi_strView = "" Then pi_strView = "vRpt" & pi_strRptName
            ' No ORDER BY is added, so row order is left to the database.
            strSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & pc_StrToSQL(pi_dtDate2) & " ToDate, a.* " &
                      "FROM " & pi_strView & " a" &
                      IIf(strFltr = "", "", " WHERE " & strFltr)
            GET_RPT_DATA5 = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_DATA5 = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Runs a filtered SELECT for member reports. It ANDs the date filter with IN lists of
    ''' MemberName, GroupMemberID and BranchId taken from the three DataSets. Each list is skipped
    ''' when its table is empty, and a missing table or column ends in the Catch with Nothing
    ''' returned.
    ''' </summary>
    Public Function GET_RPT_DATA6(ByVal pi_strRptName As String, ByVal pi_dsMember As DataSet, ByVal pi_dsMemberGrp As DataSet, ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strInIdItemCats1 As String = "", Optional ByVal pi_strInIdItemCats2 As String = "", Optional ByVal pi_strInIdItems1 As String = "", Optional ByVal pi_strView As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strFltr As String = ""
        Try
            If (IsDate(pi_dtDate1) And IsDate(pi_dtDate2)) Then
                If (pi_dtDate1 = pi_dtDate2) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strFltr = "a.FilterDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.FilterDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strFltr = "a.FilterDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            ' Members are matched by name, not by ID, with each value passed through pc_StrToSQL.
            With pi_dsMember.Tables(0)
                If .Rows.Count > 0 Then
                    strFltr = strFltr & IIf(strFltr = "", "", " AND ") & "a.MemberName IN ("
                    For intCtr As Integer = 0 To .Rows.Count - 1
                        strFltr = strFltr & pc_StrToSQL(.Rows(intCtr)("MemberName")) & IIf(intCtr = .Rows.Count - 1, "", ", ")
                    Next
                    strFltr = strFltr & ")"
                End If
            End With
            With pi_dsMemberGrp.Tables(0)
                If .Rows.Count > 0 Then
                    If .Rows.Count > 0 Then
                        strFltr = strFltr & IIf(strFltr = "", "", " AND ") & "a.GroupMemberID IN ("
                        For intCtr As Integer = 0 To .Rows.Count - 1
                            strFltr = strFltr & pc_StrToSQL(.Rows(intCtr)("GroupMemberID")) & IIf(intCtr = .Rows.Count - 1, "", ", ")
                        Next
                        strFltr = strFltr & ")"
                    End If

                End If
            End With


            ' Branch IDs are added last, after the member and group lists, using the same comma
            ' rule.
            With pi_dsBranch.Tables(0)
                If .Rows.Count > 0 Then
                    strFltr = strFltr & IIf(strFltr = "", "", " AND ") & "a.BranchId IN ("
                    For intCtr As Integer = 0 To .Rows.Count - 1
                        strFltr = strFltr & pc_StrToSQL(.Rows(intCtr)("BranchId")) & IIf(intCtr = .Rows.Count - 1, "", ", ")
                    Next
                    strFltr = strFltr & ")"
                End If
            End With

            ' The view defaults to vRpt plus pi_strRptName. As in GET_RPT_DATA5, no ORDER BY is
            ' applied.
            If pi_strView = "" Then pi_strView = "vRpt" & pi_strRptName
            strSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & pc_StrToSQL(pi_dtDate2) & " ToDate, a.* " &
                      "FROM " & pi_strView & " a" &
                      IIf(strFltr = "", "", " WHERE " & strFltr)
            GET_RPT_DATA6 = da_GetDS(strSQL)

        Catch ex As Exception
            ' Errors are shown and Nothing is returned, so callers must check before reading
            ' tables.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_RPT_DATA6 = Nothing
        End Try

    End Function

#End Region


End Class
