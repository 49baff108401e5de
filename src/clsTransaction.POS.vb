Partial Public Class clsTransaction

#Region "POS"

    ''' <summary>
    ''' Adds to pi_b one INSERT per row of pi_dtData into pi_strTable, values as parameters. Only
    ''' the columns that the table has are written (helper columns such as NoU are left out), and
    ''' identity and null values are left to the database.
    ''' </summary>
    Private Sub POS_AddInserts(ByVal pi_b As clsSqlBatch, ByVal pi_strTable As String, ByVal pi_dtData As DataTable, _
                               Optional ByVal pi_strSkip As String = "")
        Dim ls_fields As String
        Dim ls_values As String
        Dim dtTemplate As DataTable = pc_GetDSTemplate(pi_strTable).Tables(0)

        For Each dr As DataRow In pi_dtData.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            ls_fields = ""
            ls_values = ""
            For Each col As DataColumn In dtTemplate.Columns
                If col.AutoIncrement Then Continue For
                If ("," & pi_strSkip & ",").Contains("," & col.ColumnName & ",") Then Continue For
                If Not pi_dtData.Columns.Contains(col.ColumnName) Then Continue For
                If IsDBNull(dr.Item(col.ColumnName)) Then Continue For
                ls_fields &= IIf(ls_fields = "", "", ", ") & col.ColumnName
                ls_values &= IIf(ls_values = "", "", ", ") & pi_b.P(dr.Item(col.ColumnName))
            Next
            pi_b.Add(" INSERT INTO " & pi_strTable & "(" & ls_fields & ") VALUES (" & ls_values & ")")
        Next
    End Sub

    ''' <summary>
    ''' Saves a finished sale (or a sales return) in one transaction: header, lines, payments,
    ''' promotions with their lines (linked by NoU), BOM usage, member ledger, and the posting rows
    ''' (R_Transaction, R_StockMovement). The open history rows under pi_strPOSNoH are closed.
    ''' </summary>
    Public Function INSERT_POS(ByVal pi_dsPOS As DataSet, ByVal pi_dsPOSDetail As DataSet, ByVal pi_dsPayment As DataSet, _
                               ByVal pi_dsPromo As DataSet, ByVal pi_dsPromoDetail As DataSet, ByVal pi_dsBOM As DataSet, _
                               ByVal pi_strPOSNoH As String, ByVal pi_dsMemberLedger As DataSet, _
                               ByVal pi_dsTransaction As DataSet, ByVal pi_dsMovement As DataSet) As Boolean
        Dim b As New clsSqlBatch
        Dim ls_POSNo As String
        Try
            ls_POSNo = Trim(pi_dsPOS.Tables(0).Rows(0).Item("POSNo"))

            POS_AddInserts(b, "S_POS", pi_dsPOS.Tables(0))
            POS_AddInserts(b, "S_POSDetail", pi_dsPOSDetail.Tables(0))
            POS_AddInserts(b, "S_POSPaymentMethod", pi_dsPayment.Tables(0))
            POS_AddInserts(b, "S_POSBOM", pi_dsBOM.Tables(0))
            POS_AddInserts(b, "T_MemberLedger", pi_dsMemberLedger.Tables(0))

            ' Each promotion header gets its identity ID; its detail rows (same NoU) carry that ID.
            If Not pi_dsPromo Is Nothing Then
                For Each drPromo As DataRow In pi_dsPromo.Tables(0).Rows
                    Dim dtOne As DataTable = pi_dsPromo.Tables(0).Clone
                    dtOne.ImportRow(drPromo)
                    dtOne.Rows(0).Item("POSNo") = ls_POSNo
                    POS_AddInserts(b, "S_POSPromo", dtOne, "ID")
                    If Not pi_dsPromoDetail Is Nothing And pi_dsPromo.Tables(0).Columns.Contains("NoU") Then
                        For Each drDet As DataRow In pi_dsPromoDetail.Tables(0).Rows
                            If pc_FixNull(drDet.Item("NoU"), 0) <> pc_FixNull(drPromo.Item("NoU"), 0) Then Continue For
                            b.Add(" INSERT INTO S_POSPromoDetail(ID, POSNo, PromoNo, ItemID, ItemName, UOM, Qty, DiscRate, Price)" & _
                                  " SELECT MAX(ID), " & b.P(ls_POSNo) & ", " & b.P(pc_FixNull(drDet.Item("PromoNo"), "")) & ", " & _
                                  b.P(pc_FixNull(drDet.Item("ItemID"), "")) & ", " & b.P(pc_FixNull(drDet.Item("ItemName"), "")) & ", " & _
                                  b.P(pc_FixNull(drDet.Item("UOM"), "")) & ", " & b.P(pc_FixNull(drDet.Item("Qty"), 0)) & ", " & _
                                  b.P(pc_FixNull(drDet.Item("DiscRate"), 0)) & ", " & b.P(pc_FixNull(drDet.Item("Price"), 0)) & _
                                  " FROM S_POSPromo WHERE POSNo=" & b.P(ls_POSNo))
                        Next
                    End If
                Next
            End If

            ' The posting rows are built by the given INSERT_STOCKMOVEMENT2.
            If Not pi_dsTransaction Is Nothing And Not pi_dsMovement Is Nothing Then
                b.Add(INSERT_STOCKMOVEMENT2(pi_dsTransaction, pi_dsMovement))
            End If

            If Trim(pi_strPOSNoH) <> "" Then
                b.Add(" UPDATE S_POSHistory SET Status=" & b.P("C") & " WHERE POSNo=" & b.P(pi_strPOSNoH))
            End If

            INSERT_POS = b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_POS = False
        End Try
    End Function

#End Region

#Region "BPP"

    ''' <summary>
    ''' The lines of a bill payment, optionally of one product only.
    ''' </summary>
    Public Function GET_BPP2(Optional ByVal pi_strBPPNo As String = "", Optional ByVal pi_strBPPProduct As String = "") As DataSet
        Dim b As New clsSqlBatch
        Dim Fs_strQuery As String = ""

        Try
            If Trim(pi_strBPPNo) <> "" Then
                Fs_strQuery = Fs_strQuery & IIf(Fs_strQuery = "", "", " AND ") & " a." & "BPPNo" & "=" & b.P(pi_strBPPNo)
            End If
            If Trim(pi_strBPPProduct) <> "" Then
                Fs_strQuery = Fs_strQuery & IIf(Fs_strQuery = "", "", " AND ") & " a." & "BPPProduct" & "=" & b.P(pi_strBPPProduct)
            End If

            b.Add("SELECT a.* FROM S_BPPDetail a" & IIf(Fs_strQuery = "", "", " WHERE " & Fs_strQuery))
            GET_BPP2 = b.GetDS()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Saves a bill-payment refund or return (header, lines, payments) in one transaction and
    ''' marks the source bill (pi_dsSource, the original S_BPP header) as cancelled.
    ''' </summary>
    Public Function INSERT_BPP1(ByVal pi_dsBPP As DataSet, ByVal pi_dsBPPDetail As DataSet, ByVal pi_dsBPPPayment As DataSet, _
                                ByVal pi_dsSource As DataSet) As Boolean
        Dim b As New clsSqlBatch
        Try
            POS_AddInserts(b, "S_BPP", pi_dsBPP.Tables(0))
            POS_AddInserts(b, "S_BPPDetail", pi_dsBPPDetail.Tables(0))
            POS_AddInserts(b, "S_BPPPaymentMethod", pi_dsBPPPayment.Tables(0))
            If Not pi_dsSource Is Nothing Then
                For Each dr As DataRow In pi_dsSource.Tables(0).Rows
                    b.Add(" UPDATE S_BPP SET Sts=" & b.P("Ca") & " WHERE BPPNo=" & b.P(dr.Item("BPPNo")))
                Next
            End If
            INSERT_BPP1 = b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_BPP1 = False
        End Try
    End Function

#End Region

End Class
