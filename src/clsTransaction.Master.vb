Partial Public Class clsTransaction
    ' Save call of the promo master form (frmMas_Promo.SaveData), which no other part holds.

    ''' <summary>
    ''' Saves one promo in a single batch. pi_dsPromo holds one DataTable per database table, each
    ''' named after it; the table "T_Promo" carries the header row and every other table the rows
    ''' that belong to the promo. On edit the header is updated and the promo's rows in every
    ''' other given table are replaced.
    ''' </summary>
    Public Function SAVE_PROMO(ByVal pi_blnNew As Boolean, ByVal pi_dsPromo As DataSet) As Boolean
        Dim lo_strSQL As String = ""
        Dim lo_strSet As String
        Dim lo_strCols As String
        Dim lo_strVals As String
        Dim lo_strPromoNo As String
        Dim b As New clsSqlBatch

        Try
            With pi_dsPromo.Tables("T_Promo")
                lo_strPromoNo = .Rows(0).Item("PromoNo")
                If pi_blnNew Then
                    lo_strCols = "" : lo_strVals = ""
                    For Each lo_col As DataColumn In .Columns
                        lo_strCols = lo_strCols & IIf(lo_strCols = "", "", ", ") & lo_col.ColumnName
                        lo_strVals = lo_strVals & IIf(lo_strVals = "", "", ", ") & b.P(.Rows(0).Item(lo_col.ColumnName))
                    Next
                    lo_strSQL = " INSERT INTO T_Promo(" & lo_strCols & ") VALUES (" & lo_strVals & ")"
                Else
                    lo_strSet = ""
                    For Each lo_col As DataColumn In .Columns
                        Select Case lo_col.ColumnName
                            Case "PromoNo", "EntryUser", "EntryDate"
                            Case Else
                                lo_strSet = lo_strSet & IIf(lo_strSet = "", "", ", ") & lo_col.ColumnName & "=" & b.P(.Rows(0).Item(lo_col.ColumnName))
                        End Select
                    Next
                    lo_strSQL = " UPDATE T_Promo SET " & lo_strSet & " WHERE PromoNo=" & b.P(lo_strPromoNo)
                End If
            End With

            For Each lo_dt As DataTable In pi_dsPromo.Tables
                If lo_dt.TableName = "T_Promo" Then Continue For
                If Not pi_blnNew Then
                    lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & lo_dt.TableName & " WHERE PromoNo=" & b.P(lo_strPromoNo)
                End If
                For Each lo_row As DataRow In lo_dt.Rows
                    lo_strCols = "" : lo_strVals = ""
                    For Each lo_col As DataColumn In lo_dt.Columns
                        lo_strCols = lo_strCols & IIf(lo_strCols = "", "", ", ") & lo_col.ColumnName
                        lo_strVals = lo_strVals & IIf(lo_strVals = "", "", ", ") & b.P(lo_row.Item(lo_col.ColumnName))
                    Next
                    lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " INSERT INTO " & lo_dt.TableName & "(" & lo_strCols & ") VALUES (" & lo_strVals & ")"
                Next
            Next

            b.Add(lo_strSQL)
            Return b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

End Class
