Partial Public Class clsMaster


#Region "--- Member ---"

    '-----------------------------------------------------------------------------------
    ' Module    : INSERT_MEMBER
    ' Type      : Function
    ' Date      : 28/03/2014
    ' Purpose   : INSERT M_Member
    '-----------------------------------------------------------------------------------
    Public Function INSERT_MEMBER(ByVal pi_dsData As DataSet) As Boolean
        ' Collects one INSERT per source row into this single string, so every row goes to the
        ' database in one da_ExecSQL call rather than one call per row.
        Dim strSQL As String = ""
        Try
            ' Only the first table of the DataSet is read. A DataSet with no tables throws here,
            ' and the Catch below turns that into a message box and a False result.
            Dim dt As DataTable = pi_dsData.Tables(0)
            ' With zero rows the loop is skipped, strSQL stays empty, and that empty text is still
            ' passed to da_ExecSQL.
            If dt.Rows.Count > 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' SQL_DELI goes in front of every statement except the first, because strSQL
                    ' is still empty only on the first pass. For example, three rows give
                    ' INSERT(row 0), SQL_DELI, INSERT(row 1), SQL_DELI, INSERT(row 2): three
                    ' statements with two separators. The column list and the VALUES list must
                    ' keep the same order. Each row must contain every named column, or Item
                    ' throws and the whole batch is abandoned before anything is executed.
                    strSQL &= IIf(strSQL = "", "", SQL_DELI) & _
                              " INSERT INTO " & "M_Member" & "(" & _
                                  "MemberID" & ", " & _
                                  "MemberName" & ", " & _
                                  "BarcodeNo" & ", " & _
                                  "GroupMemberID" & ", " & _
                                  "RegisterDate" & ", " & _
                                  "ExpDate" & ", " & _
                                  "BirthDate" & ", " & _
                                  "KTPNo" & ", " & _
                                  "Address" & ", " & _
                                  "Phone" & ", " & _
                                  "Mobile" & ", " & _
                                  "Email" & ", " & _
                                  "DiscountRate" & ", " & _
                                  "Plafond" & ", " & _
                                  "CountPoint" & ", " & _
                                  "Deposit" & ", " & _
                                  "Credit" & ", " & _
                                  "Active" & ", " & _
                                  "EntryUser" & ", " & _
                                  "EntryDate" & ") VALUES (" & _
                                  pc_StrToSQL(dt.Rows(i).Item("MemberID")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("MemberName")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("BarcodeNo")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("GroupMemberID")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("RegisterDate")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("ExpDate")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("BirthDate")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("KTPNo")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("Address")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("Phone")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("Mobile")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("Email")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("DiscountRate")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("Plafond")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("CountPoint")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("Deposit")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("Credit")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("Active")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("EntryUser")) & ", " & _
                                  pc_StrToSQL(dt.Rows(i).Item("EntryDate")) & ")"
                Next
            End If
            ' This only clears the local reference. The table itself stays in the caller's
            ' DataSet.
            dt = Nothing

            ' The result comes straight from da_ExecSQL, so True or False here reflects the whole
            ' batch of statements, not any single row.
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            ' Errors are reported to the user here rather than rethrown, so callers only ever see
            ' False and must not expect an exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    '-----------------------------------------------------------------------------------
    ' Module    : UPDATE_MEMBER
    ' Type      : Function
    ' Date      : 28/03/2014
    ' Purpose   : UPDATE M_Member
    '-----------------------------------------------------------------------------------
    Public Function UPDATE_MEMBER(ByVal pi_dsData As DataSet) As Boolean
        Dim strSQL As String = ""
        Try
            ' Only the first row of the first table is used. Any further rows in the table are
            ' ignored by this update.
            Dim dt As DataTable = pi_dsData.Tables(0)
            If dt.Rows.Count > 0 Then
                ' MemberID is used only as the WHERE key and is never in the SET list, so this
                ' method cannot change a member's ID. The row must carry UpdateUser and
                ' UpdateDate, not EntryUser and EntryDate, and the entry audit columns in the
                ' table are left untouched.
                strSQL = "UPDATE M_Member " & _
                          "SET " & _
                          "MemberName=" & pc_StrToSQL(dt.Rows(0).Item("MemberName")) & ", " & _
                          "BarcodeNo=" & pc_StrToSQL(dt.Rows(0).Item("BarcodeNo")) & ", " & _
                          "GroupMemberID=" & pc_StrToSQL(dt.Rows(0).Item("GroupMemberID")) & ", " & _
                          "RegisterDate=" & pc_StrToSQL(dt.Rows(0).Item("RegisterDate")) & ", " & _
                          "ExpDate=" & pc_StrToSQL(dt.Rows(0).Item("ExpDate")) & ", " & _
                          "BirthDate=" & pc_StrToSQL(dt.Rows(0).Item("BirthDate")) & ", " & _
                          "KTPNo=" & pc_StrToSQL(dt.Rows(0).Item("KTPNo")) & ", " & _
                          "Address=" & pc_StrToSQL(dt.Rows(0).Item("Address")) & ", " & _
                          "Phone=" & pc_StrToSQL(dt.Rows(0).Item("Phone")) & ", " & _
                          "Mobile=" & pc_StrToSQL(dt.Rows(0).Item("Mobile")) & ", " & _
                          "Email=" & pc_StrToSQL(dt.Rows(0).Item("Email")) & ", " & _
                          "DiscountRate=" & pc_StrToSQL(dt.Rows(0).Item("DiscountRate")) & ", " & _
                          "Plafond=" & pc_StrToSQL(dt.Rows(0).Item("Plafond")) & ", " & _
                          "CountPoint=" & pc_StrToSQL(dt.Rows(0).Item("CountPoint")) & ", " & _
                          "Deposit=" & pc_StrToSQL(dt.Rows(0).Item("Deposit")) & ", " & _
                          "Credit=" & pc_StrToSQL(dt.Rows(0).Item("Credit")) & ", " & _
                          "Active=" & pc_StrToSQL(dt.Rows(0).Item("Active")) & ", " & _
                          "UpdateUser=" & pc_StrToSQL(dt.Rows(0).Item("UpdateUser")) & ", " & _
                          "UpdateDate=" & pc_StrToSQL(dt.Rows(0).Item("UpdateDate")) & " " & _
                          "WHERE MemberID=" & pc_StrToSQL(dt.Rows(0).Item("MemberID"))
            End If
            ' Clears only the local variable, exactly as in INSERT_MEMBER.
            dt = Nothing

            ' With an empty table the UPDATE is never built, and the empty strSQL is handed to
            ' da_ExecSQL as it is.
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    '-----------------------------------------------------------------------------------
    ' Module    : DELETE_MEMBER
    ' Type      : Function
    ' Date      : 28/03/2014
    ' Purpose   : DELETE M_Member
    '-----------------------------------------------------------------------------------
    Public Function DELETE_MEMBER(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""
        Try
            ' Deletes whichever rows match the single MemberID passed in. The ID goes through the
            ' same pc_StrToSQL conversion that the insert and update use for their values.
            strSQL = "DELETE FROM M_Member WHERE" & " MemberID=" & pc_StrToSQL(pi_strID)
            ' As with the other two methods, the Boolean result is whatever da_ExecSQL returns for
            ' this one statement.
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            ' Any failure is shown in a message box and reported to the caller only as False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

End Class
