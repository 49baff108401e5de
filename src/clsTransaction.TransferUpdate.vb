' Writes changes to stock transfers (header rows in T_Transfer and item rows in T_TransferDetail)
' by building one SQL batch per call and handing it to da_ExecSQL. Every value goes through
' pc_StrToSQL before being concatenated, and statements are joined with SQL_DELI. The IIf(strSQL =
' "", "", SQL_DELI) pattern adds the delimiter only once text exists. Methods cover full edit,
' approval, cancellation, receipt with posting, and deletion. Each one catches its own exceptions,
' shows them in a message box, and returns False instead of rethrowing.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic

Partial Public Class clsTransaction
    ''' <summary>
    ''' Replaces the transfer as a whole: it updates the header, deletes all of its detail rows,
    ''' then reinserts every row from pi_dsDataDetail. The detail table is therefore always an exact
    ''' copy of the dataset. The stock-movement statements from INSERT_STOCKMOVEMENT2(dsPost,
    ''' dsPost2) go last in the same batch. The return value is da_ExecSQL's result for that batch.
    ''' </summary>
    Public Function UPDATE_TRANSFER(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, Optional ByVal dsPost As DataSet = Nothing, Optional ByVal dsPost2 As DataSet = Nothing) As Boolean
        Dim strSQL As String = "", mL_strPostedOK As String = ""
        Dim dtTemp As DataTable
        Dim i As Integer

        Try
            ' Only row 0 of the header table is read, so any extra rows in pi_dsData are ignored.
            dtTemp = pi_dsData.Tables(0)
            If dtTemp.Rows.Count > 0 Then
                strSQL = "UPDATE T_Transfer SET" & _
                        " TransDate=" & pc_StrToSQL(dtTemp.Rows(0).Item("TransDate")) & ", BranchIDKirim=" & pc_StrToSQL(dtTemp.Rows(0).Item("BranchIDKirim")) & _
                        ", BranchNameKirim=" & pc_StrToSQL(dtTemp.Rows(0).Item("BranchNameKirim")) & _
                        ", PBNo=" & pc_StrToSQL(dtTemp.Rows(0).Item("PBNo")) & ", DeliveryBy=" & pc_StrToSQL(dtTemp.Rows(0).Item("DeliveryBy")) & _
                        ", VehicleNo=" & pc_StrToSQL(dtTemp.Rows(0).Item("VehicleNo")) & ", Amount=" & pc_StrToSQL(dtTemp.Rows(0).Item("Amount")) & _
                        ", Remark=" & pc_StrToSQL(dtTemp.Rows(0).Item("Remark")) & ", TransTerimaDate=" & pc_StrToSQL(dtTemp.Rows(0).Item("TransTerimaDate")) & _
                        ", BranchIDTerima=" & pc_StrToSQL(dtTemp.Rows(0).Item("BranchIDTerima")) & ", BranchNameTerima=" & pc_StrToSQL(dtTemp.Rows(0).Item("BranchNameTerima")) & _
                        ", ReceiveBy=" & pc_StrToSQL(dtTemp.Rows(0).Item("ReceiveBy")) & ", StsPosted=" & pc_StrToSQL(dtTemp.Rows(0).Item("StsPosted")) & _
                        ", PostedUser=" & pc_StrToSQL(dtTemp.Rows(0).Item("PostedUser")) & ", PostedDate=" & pc_StrToSQL(dtTemp.Rows(0).Item("PostedDate")) & _
                        ", UpdateUser=" & pc_StrToSQL(dtTemp.Rows(0).Item("UpdateUser")) & ", UpdateDate=" & pc_StrToSQL(dtTemp.Rows(0).Item("UpdateDate")) & _
                        ", SlocID=" & pc_StrToSQL(dtTemp.Rows(0).Item("SlocID")) & _
                        " WHERE TransNo=" & pc_StrToSQL(dtTemp.Rows(0).Item("TransNo"))

                ' The delete is keyed on the header's TransNo. It must come after the UPDATE and
                ' before the INSERTs below, otherwise the freshly inserted lines would be wiped.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_TransferDetail" & " WHERE " & "TransNo" & "=" & pc_StrToSQL(dtTemp.Rows(0).Item("TransNo"))
                mL_strPostedOK = Trim(dtTemp.Rows(0).Item("StsPosted"))
            End If
            dtTemp = Nothing

            dtTemp = pi_dsDataDetail.Tables(0)
            If dtTemp.Rows.Count > 0 Then

                ' Each detail row becomes its own INSERT using that row's TransNo. For example,
                ' with a header and two rows the batch reads UPDATE, SQL_DELI, DELETE, SQL_DELI,
                ' INSERT, SQL_DELI, INSERT. If the header table was empty, strSQL is still ""
                ' here, so the first INSERT gets no leading delimiter.
                For i = 0 To dtTemp.Rows.Count - 1
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) _
                            & " INSERT INTO " & "T_TransferDetail" & "(" _
                            & "TransNo" & ", " _
                            & "ItemID" & ", " _
                            & "ItemName" & ", " _
                            & "UOM" & ", " _
                            & "Qty" & ", " _
                            & "COGS" & ", " _
                            & "SubTotal" & ", " _
                            & "ExpireDate" & _
                            ") VALUES (" _
                            & pc_StrToSQL(dtTemp.Rows(i).Item("TransNo")) & ", " _
                            & pc_StrToSQL(dtTemp.Rows(i).Item("ItemID")) & ", " _
                            & pc_StrToSQL(dtTemp.Rows(i).Item("ItemName")) & ", " _
                            & pc_StrToSQL(dtTemp.Rows(i).Item("UOM")) & ", " _
                            & pc_StrToSQL(dtTemp.Rows(i).Item("Qty")) & ", " _
                            & pc_StrToSQL(dtTemp.Rows(i).Item("COGS")) & ", " _
                            & pc_StrToSQL(dtTemp.Rows(i).Item("SubTotal")) & ", " _
                            & pc_StrToSQL(dtTemp.Rows(i).Item("ExpireDate")) & ")"
                Next
            End If
            dtTemp = Nothing
            ' The stock-movement text is appended unconditionally after the detail inserts, so it
            ' runs in the same da_ExecSQL call.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & INSERT_STOCKMOVEMENT2(dsPost, dsPost2)
            Return da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets only the approval columns of one transfer, using row 0 of pi_dsData; no detail or stock
    ''' rows are touched.
    ''' </summary>
    Public Function UPDATE_TRANSFER_APPROVE(ByVal pi_dsData As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim dtTemp As DataTable

        Try
            dtTemp = pi_dsData.Tables(0)
            If dtTemp.Rows.Count > 0 Then
                strSQL = "UPDATE T_Transfer SET" & _
                        " StsApprove=" & pc_StrToSQL(dtTemp.Rows(0).Item("StsApprove")) & _
                        ", ApproveUser=" & pc_StrToSQL(dtTemp.Rows(0).Item("ApproveUser")) & _
                        ", ApproveDate=" & pc_StrToSQL(dtTemp.Rows(0).Item("ApproveDate")) & _
                        " WHERE TransNo=" & pc_StrToSQL(dtTemp.Rows(0).Item("TransNo"))
            End If
            dtTemp = Nothing
            Return da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets only the cancel columns of one transfer, using row 0 of pi_dsData. It leaves detail
    ''' rows and stock unchanged.
    ''' </summary>
    Public Function UPDATE_TRANSFER_CANCEL(ByVal pi_dsData As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim dtTemp As DataTable

        Try
            dtTemp = pi_dsData.Tables(0)
            If dtTemp.Rows.Count > 0 Then
                strSQL = "UPDATE T_Transfer SET" & _
                        " StsCancel=" & pc_StrToSQL(dtTemp.Rows(0).Item("StsCancel")) & _
                        ", CancelUser=" & pc_StrToSQL(dtTemp.Rows(0).Item("CancelUser")) & _
                        ", CancelDate=" & pc_StrToSQL(dtTemp.Rows(0).Item("CancelDate")) & _
                        " WHERE TransNo=" & pc_StrToSQL(dtTemp.Rows(0).Item("TransNo"))
            End If
            dtTemp = Nothing
            Return da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Records receipt for every row in pi_dsData, not just the first. For each row it updates the
    ''' receive date and receiver, then calls PostTransferReceive for that TransNo with the current
    ''' G_strUserID. A single PostStockMovement2 call is added at the end of the batch.
    ''' </summary>
    Public Function UPDATE_TRANSFERRCV(ByVal pi_dsData As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim dtTemp As DataTable
        Dim i As Integer

        Try
            dtTemp = pi_dsData.Tables(0)
            If dtTemp.Rows.Count > 0 Then
                For i = 0 To dtTemp.Rows.Count - 1
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) _
                            & " UPDATE " & "T_Transfer" & " SET " _
                            & "TransTerimaDate" & "=" & pc_StrToSQL(dtTemp.Rows(i).Item("TransTerimaDate")) & ", " _
                            & "ReceiveBy" & "=" & pc_StrToSQL(dtTemp.Rows(i).Item("ReceiveBy")) & _
                            " WHERE " & "TransNo" & "=" & pc_StrToSQL(dtTemp.Rows(i).Item("TransNo"))

                    ' This EXEC is appended with only a leading space and no SQL_DELI, so it
                    ' directly follows the row's UPDATE. Two rows yield UPDATE EXEC, SQL_DELI,
                    ' UPDATE EXEC, SQL_DELI, EXEC PostStockMovement2.
                    strSQL = strSQL & " EXEC PostTransferReceive " & pc_StrToSQL(dtTemp.Rows(i).Item("TransNo")) & ", " & pc_StrToSQL(G_strUserID)

                Next
            End If
            dtTemp = Nothing

            ' This is added even when pi_dsData has no rows, in which case the batch contains only
            ' this EXEC.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " EXEC PostStockMovement2 " & pc_StrToSQL(G_strUserID)

            Return da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes a transfer by TransNo unless it is posted. It returns False without changing
    ''' anything when a row with StsPosted = 1 exists for that number.
    ''' </summary>
    Public Function DELETE_TRANSFER(ByVal pi_strID As String) As Boolean
        Dim mL_strSQL As String = ""
        Dim dsTemp As DataSet

        Try
            mL_strSQL = "SELECT * FROM T_Transfer" & " WHERE " _
                            & "TransNo" & "=" & pc_StrToSQL(pi_strID) & " AND " _
                            & "StsPosted" & "= 1"
            ' The SELECT is executed separately here only to test for a posted row. Any row found
            ' aborts the delete.
            dsTemp = da_GetDS(mL_strSQL)

            If dsTemp.Tables(0).Rows.Count > 0 Then
                dsTemp = Nothing
                Return False
            End If
            dsTemp = Nothing

            ' The request's StsTransfer flag is cleared before the transfer is deleted because the
            ' subquery reads PBNo from T_Transfer. Run after the final DELETE, it would match
            ' nothing and leave the request flagged.
            mL_strSQL = mL_strSQL & IIf(mL_strSQL = "", "", SQL_DELI) _
                           & " UPDATE " & "T_PermintaanBarang" & " SET " _
                           & "StsTransfer" & "= 0 FROM " _
                           & "(SELECT " & "PBNo" & " FROM " & "T_Transfer" & " WHERE " _
                           & "TransNo" & "=" & pc_StrToSQL(pi_strID) & ") AS a" _
                           & " WHERE " & "T_PermintaanBarang" & "." & "PBNo" & "= a." & "PBNo"

            ' Detail rows are removed before the header so that no T_TransferDetail rows remain
            ' for a TransNo whose header is gone.
            mL_strSQL = mL_strSQL & IIf(mL_strSQL = "", "", SQL_DELI) _
                               & "DELETE FROM " & "T_TransferDetail" & " WHERE " _
                               & "TransNo" & "=" & pc_StrToSQL(pi_strID)


            mL_strSQL = mL_strSQL & IIf(mL_strSQL = "", "", SQL_DELI) _
                                & "DELETE FROM " & "T_Transfer" & " WHERE " _
                                & "TransNo" & "=" & pc_StrToSQL(pi_strID)

            Return da_ExecSQL(mL_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

End Class
