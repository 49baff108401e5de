Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Partial Public Class clsReport

    ''' <summary>
    ''' Builds a SELECT over a report view that is filtered by date, supplier, item and category,
    ''' then returns the rows that da_GetDS fetches for it. Each filter piece is joined with " AND "
    ''' only when _soWhere already holds text, so the first piece that applies never starts with
    ''' AND. Any exception, including a Nothing dataset or one with no tables, is shown in a message
    ''' box and the method returns Nothing, so callers must check the result.
    ''' </summary>
    Public Function GET_RPT_DATA2(
                    ByVal pi_strRptName As String,
                    ByVal pi_dsSupplier As DataSet,
            Optional ByVal pi_dtDate1 As Object = "",
            Optional ByVal pi_dtDate2 As Object = "",
            Optional ByVal pi_strInIdItemCats1 As String = "",
            Optional ByVal pi_strInIdItemCats2 As String = "",
            Optional ByVal pi_strInIdItems1 As String = "",
            Optional ByVal pi_strView As String = ""
        ) As DataSet

        Dim _sSQL As String = ""
        Dim _soWhere As String = ""

        Try

            'Date Range
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                ' Both arguments are Objects, so this comparison is late-bound. Equal dates give a
                ' single equality test, and different dates give an inclusive range from the first
                ' date to the second.
                If pi_dtDate1 = pi_dtDate2 Then
                    _soWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    _soWhere = "a.FilterDate>=" & pc_StrToSQL(pi_dtDate1) & " AND " & _
                            "a.FilterDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                ' When only one argument is a valid date, that date alone becomes an exact-match
                ' filter. When neither is a valid date, no date condition is added.
                If IsDate(pi_dtDate1) Then
                    _soWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    _soWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            'By Supplier
            With pi_dsSupplier.Tables(0)
                ' An empty supplier table adds no supplier condition, so rows for every supplier
                ' come back.
                If .Rows.Count > 0 Then
                    _soWhere = _soWhere & IIf(_soWhere = "", "", " AND ") & _
                                "a.SupplierId IN ("

                    ' A comma goes after every value except the last. For three rows, _i runs from
                    ' 0 to 2 and separators follow values 0 and 1, which gives "a.SupplierId IN
                    ' (x, y, z)".
                    For _i = 0 To .Rows.Count - 1
                        _soWhere = _soWhere & _
                            pc_StrToSQL(.Rows(_i)("SupplierId")) & _
                            IIf(_i = .Rows.Count - 1, "", ", ")
                    Next
                    _soWhere = _soWhere & ")"
                End If
            End With


            'By ItemId
            If Not Trim(pi_strInIdItems1) = "" Then
                ' The list is placed verbatim inside IN (...), so the caller must pass a
                ' comma-separated list that is already formatted as SQL. A string of only spaces
                ' counts as empty and is skipped.
                _soWhere = _soWhere & IIf(_soWhere = "", "", " AND ") & _
                                    " a." & "ItemId" & " IN (" & pi_strInIdItems1 & ")"
            End If

            ' The category lists follow the same rule. pi_strInIdItemCats1 filters CategoryType
            ' and pi_strInIdItemCats2 filters CategoryID.
            If Not Trim(pi_strInIdItemCats1) = "" Then
                _soWhere = _soWhere & IIf(_soWhere = "", "", " AND ") & _
                                    " a." & "CategoryType" & " IN (" & pi_strInIdItemCats1 & ")"
            End If

            If Not Trim(pi_strInIdItemCats2) = "" Then
                _soWhere = _soWhere & IIf(_soWhere = "", "", " AND ") & _
                                    " a." & "CategoryID" & " IN (" & pi_strInIdItemCats2 & ")"
            End If


            ' With no view given, the name comes from the report name. For example, pi_strRptName
            ' "Sales" reads from vRptSales.
            If pi_strView = "" Then
                pi_strView = "vRpt" & pi_strRptName
            End If

            ' Both date arguments are echoed as the constant columns FromDate and ToDate on every
            ' row. This happens even when the arguments were not valid dates and therefore
            ' filtered nothing.
            _sSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & _
                    pc_StrToSQL(pi_dtDate2) & " ToDate, a.* " & _
                    "FROM " & pi_strView & " a" & _
                     IIf(_soWhere = "", "", " WHERE " & _soWhere)


            Return da_GetDS(_sSQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Follows GET_RPT_DATA2 step for step but returns the SQL text instead of running it. The two
    ''' bodies must change together, or the text this returns will no longer match the data the
    ''' other method fetches.
    ''' </summary>
    Public Function GET_RPT_DATA2_STR(
                                          ByVal pi_strRptName As String,
                                          ByVal pi_dsSupplier As DataSet,
                                  Optional ByVal pi_dtDate1 As Object = "",
                                  Optional ByVal pi_dtDate2 As Object = "",
                                  Optional ByVal pi_strInIdItemCats1 As String = "",
                                  Optional ByVal pi_strInIdItemCats2 As String = "",
                                  Optional ByVal pi_strInIdItems1 As String = "",
                                  Optional ByVal pi_strView As String = ""
                              ) As String

        Dim _sSQL As String = ""
        Dim _soWhere As String = ""

        Try

            'Date Range
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    _soWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    _soWhere = "a.FilterDate>=" & pc_StrToSQL(pi_dtDate1) & " AND " & _
                            "a.FilterDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    _soWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    _soWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            'By Supplier
            With pi_dsSupplier.Tables(0)
                If .Rows.Count > 0 Then
                    _soWhere = _soWhere & IIf(_soWhere = "", "", " AND ") & _
                                "a.SupplierId IN ("

                    For _i = 0 To .Rows.Count - 1
                        _soWhere = _soWhere & _
                            pc_StrToSQL(.Rows(_i)("SupplierId")) & _
                            IIf(_i = .Rows.Count - 1, "", ", ")
                    Next
                    _soWhere = _soWhere & ")"
                End If
            End With


            'By ItemId
            If Not Trim(pi_strInIdItems1) = "" Then
                _soWhere = _soWhere & IIf(_soWhere = "", "", " AND ") & _
                                    " a." & "ItemId" & " IN (" & pi_strInIdItems1 & ")"
            End If

            If Not Trim(pi_strInIdItemCats1) = "" Then
                _soWhere = _soWhere & IIf(_soWhere = "", "", " AND ") & _
                                    " a." & "CategoryType" & " IN (" & pi_strInIdItemCats1 & ")"
            End If

            If Not Trim(pi_strInIdItemCats2) = "" Then
                _soWhere = _soWhere & IIf(_soWhere = "", "", " AND ") & _
                                    " a." & "CategoryID" & " IN (" & pi_strInIdItemCats2 & ")"
            End If


            If pi_strView = "" Then
                pi_strView = "vRpt" & pi_strRptName
            End If

            _sSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & _
                    pc_StrToSQL(pi_dtDate2) & " ToDate, a.* " & _
                    "FROM " & pi_strView & " a" & _
                     IIf(_soWhere = "", "", " WHERE " & _soWhere)


            Return _sSQL

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            ' As in GET_RPT_DATA2, an error shows a message and yields Nothing instead of text.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills a table variable of type tSupplierFilterTable with supplier ids and passes it, along
    ''' with the two dates, to a stored procedure. DECLARE, INSERT and EXEC are sent as one batch
    ''' through da_GetDS, because a T-SQL table variable exists only inside the batch that declares
    ''' it.
    ''' </summary>
    Public Function GET_RPT_DATA3(
                                          ByVal pi_strRptName As String,
                                          ByVal pi_dsSupplier As DataSet,
                                  Optional ByVal pi_dtDate1 As Object = "",
                                  Optional ByVal pi_dtDate2 As Object = "",
                                  Optional ByVal pi_strView As String = ""
                              ) As DataSet

        Dim _sSQL As String = ""

        Try

            ' Every piece starts with a space, so appending the pieces never runs keywords
            ' together.
            _sSQL = " DECLARE @SupplierFilterTable AS tSupplierFilterTable "

            _sSQL += " INSERT INTO @SupplierFilterTable "

            'By Supplier
            With pi_dsSupplier.Tables(0)
                If .Rows.Count > 0 Then


                    ' Each row becomes "SELECT x", and the selects are chained with UNION. For
                    ' example, two rows give " SELECT x UNION SELECT y". UNION removes duplicates,
                    ' so a SupplierId repeated in the dataset is inserted only once.
                    For _i = 0 To .Rows.Count - 1
                        _sSQL = _sSQL & " SELECT " & pc_StrToSQL(.Rows(_i)("SupplierId")) & IIf(_i = .Rows.Count - 1, "", " UNION ")
                    Next



                Else
                    ' An empty supplier table means every supplier. All SupplierId values from
                    ' M_Supplier are inserted, because the procedure always receives the table and
                    ' the table cannot simply be left out.
                    _sSQL += " SELECT SupplierId FROM M_Supplier"

                End If
            End With

            ' The default name uses the pRpt prefix and is run with EXEC, so it must name a stored
            ' procedure rather than a view.
            If pi_strView = "" Then
                pi_strView = "pRpt" & pi_strRptName
            End If

            ' The dates are passed by position with no IsDate check. The procedure's first two
            ' parameters must therefore be the from and to dates, and its third must accept the
            ' table.
            _sSQL += " EXEC " & pi_strView & " " & pc_StrToSQL(pi_dtDate1) & ", " & pc_StrToSQL(pi_dtDate2) & ", " & "@SupplierFilterTable"


            Return da_GetDS(_sSQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Builds exactly the batch that GET_RPT_DATA3 builds and returns it as text instead of
    ''' executing it. The two methods must be kept in step.
    ''' </summary>
    Public Function GET_RPT_DATA3_STR(
                                          ByVal pi_strRptName As String,
                                          ByVal pi_dsSupplier As DataSet,
                                  Optional ByVal pi_dtDate1 As Object = "",
                                  Optional ByVal pi_dtDate2 As Object = "",
                                  Optional ByVal pi_strView As String = ""
                              ) As String

        Dim _sSQL As String = ""

        Try

            _sSQL = " DECLARE @SupplierFilterTable AS tSupplierFilterTable "

            _sSQL += " INSERT INTO @SupplierFilterTable "

            'By Supplier
            With pi_dsSupplier.Tables(0)
                If .Rows.Count > 0 Then


                    For _i = 0 To .Rows.Count - 1
                        _sSQL = _sSQL & " SELECT " & pc_StrToSQL(.Rows(_i)("SupplierId")) & IIf(_i = .Rows.Count - 1, "", " UNION ")
                    Next



                Else
                    ' This is the same all-suppliers fallback as in GET_RPT_DATA3, so the batch
                    ' text is identical for an empty table.
                    _sSQL += " SELECT SupplierId FROM M_Supplier"

                End If
            End With

            If pi_strView = "" Then
                pi_strView = "pRpt" & pi_strRptName
            End If

            _sSQL += " EXEC " & pi_strView & " " & pc_StrToSQL(pi_dtDate1) & ", " & pc_StrToSQL(pi_dtDate2) & ", " & "@SupplierFilterTable"


            ' Returning the batch lets a caller inspect or run it elsewhere. It must still be run
            ' as a single batch for the table variable to exist.
            Return _sSQL

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Works like GET_RPT_DATA2, but filters on BranchId from the first table of pi_dsBranch and
    ''' takes no item or category lists.
    ''' </summary>
    Public Function GET_RPT_DATA4(
                                         ByVal pi_strRptName As String,
                                         ByVal pi_dsBranch As DataSet,
                                 Optional ByVal pi_dtDate1 As Object = "",
                                 Optional ByVal pi_dtDate2 As Object = "",
                                 Optional ByVal pi_strView As String = ""
                                              ) As DataSet

        Dim _sSQL As String = ""
        Dim _soWhere As String = ""

        Try

            'Date Range
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    _soWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    _soWhere = "a.FilterDate>=" & pc_StrToSQL(pi_dtDate1) & " AND " & _
                            "a.FilterDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    _soWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    _soWhere = "a.FilterDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            'By Branch
            With pi_dsBranch.Tables(0)
                ' An empty branch table adds no branch condition, so rows for every branch are
                ' returned.
                If .Rows.Count > 0 Then
                    _soWhere = _soWhere & IIf(_soWhere = "", "", " AND ") & _
                                "a.BranchId IN ("

                    ' The same separator rule applies: a single row gives "a.BranchId IN (x)" with
                    ' no trailing comma.
                    For _i = 0 To .Rows.Count - 1
                        _soWhere = _soWhere & _
                            pc_StrToSQL(.Rows(_i)("BranchId")) & _
                            IIf(_i = .Rows.Count - 1, "", ", ")
                    Next
                    _soWhere = _soWhere & ")"
                End If
            End With

            If pi_strView = "" Then
                pi_strView = "vRpt" & pi_strRptName
            End If

            ' FromDate and ToDate are echoed here exactly as in GET_RPT_DATA2, so reports built on
            ' either method get the same two leading columns.
            _sSQL = "SELECT " & pc_StrToSQL(pi_dtDate1) & " FromDate, " & _
                    pc_StrToSQL(pi_dtDate2) & " ToDate, a.* " & _
                    "FROM " & pi_strView & " a" & _
                     IIf(_soWhere = "", "", " WHERE " & _soWhere)


            Return da_GetDS(_sSQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class
