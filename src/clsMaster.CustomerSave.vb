' Saves customer master data by building SQL text and handing it to da_ExecSQL in a single call
' per operation. Each method appends statements to one string, placing SQL_DELI between them, and
' returns the result of that call. Insert writes customer and branch rows. Update overwrites one
' customer and replaces its branch links by deleting them and inserting them again. Delete removes
' the branch links and then the customer. Any exception is shown in a critical message box and
' turns into a False result.
Imports QuadeTo.modProcess
Imports QuadeTo.modPublic
Imports QuadeTo.modDataAccess

Partial Public Class clsMaster

    ''' <summary>
    ''' Every row of the customer table and every row of the branch table becomes one INSERT. For
    ''' example, two customers and three branch links give five statements joined by four
    ''' delimiters. Both DataSets must have a first table whose rows hold the named columns;
    ''' otherwise Tables(0) or Item throws and the method returns False.
    ''' </summary>
    Public Function INSERT_CUSTOMER(ByVal pi_dsData As DataSet, ByVal pi_dsDataBranch As DataSet) As Boolean
        Dim strSQL As String = ""
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For intCount As Integer = 0 To .Rows.Count - 1
                        ' The IIf puts SQL_DELI only between statements, never before the first
                        ' one, so the joined text starts with a statement.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                        " INSERT INTO " & "M_Customer" & "(" & _
                        "CustomerId" & ", " & _
                        "CustomerName" & ", " & _
                        "RegisterDate" & ", " & _
                        "ContractDate" & ", " & _
                        "PICName" & ", " & _
                        "Address" & ", " & _
                        "Phone1" & ", " & _
                        "Phone2" & ", " & _
                        "Email1" & ", " & _
                        "Email2" & ", " & _
                        "Email3" & ", " & _
                        "Fax1" & ", " & _
                        "Fax2" & ", " & _
                        "Plafond" & ", " & _
                        "Remark" & ", " & _
                        "Active" & ", " & _
                        "EntryUser" & ", " & _
                        "EntryDate" & _
                        ") VALUES (" & _
                        pc_StrToSQL(.Rows(intCount).Item("CustomerId")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("CustomerName")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("RegisterDate")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("ContractDate")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("PICName")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Address")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Phone1")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Phone2")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Email1")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Email2")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Email3")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Fax1")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Fax2")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Plafond")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Remark")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("Active")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("EntryUser")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("EntryDate")) & _
                        ")"
                    Next
                End If
            End With

            ' Branch INSERTs are appended after all the customer INSERTs, so in the batch each
            ' customer row comes before its branch links.
            With pi_dsDataBranch.Tables(0)
                If .Rows.Count > 0 Then
                    For intCount As Integer = 0 To .Rows.Count - 1
                        ' Each branch row carries its own CustomerId, so the caller must fill it
                        ' to match a customer being inserted.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                        " INSERT INTO " & "M_CustomerBranch" & "(" & _
                        "CustomerId" & ", " & _
                        "BranchId" & ", " & _
                        "UpdateUser" & ", " & _
                        "UpdateDate" & _
                        ") VALUES (" & _
                        pc_StrToSQL(.Rows(intCount).Item("CustomerId")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("BranchId")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("UpdateUser")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("UpdateDate")) & _
                        ")"
                    Next
                End If
            End With

            ' If both tables are empty, the accumulated string is still empty when it is passed
            ' here, and whatever da_ExecSQL returns becomes the result.
            INSERT_CUSTOMER = da_ExecSQL(strSQL)
        Catch ex As Exception
            ' The error is reported to the user here rather than rethrown, so callers see only
            ' False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only row 0 of the customer table is used, and any further rows are ignored. Branch links are
    ''' replaced rather than compared: the DELETE clears every existing link for that CustomerId,
    ''' and the INSERTs that follow write the new set.
    ''' </summary>
    Public Function UPDATE_CUSTOMER(ByVal pi_dsData As DataSet, ByVal pi_dsDataBranch As DataSet) As Boolean
        Dim strSQL As String = ""
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' This UPDATE sets the customer details plus UpdateUser and UpdateDate on M_Customer.
                    strSQL = "UPDATE " & "M_Customer" & " SET " & _
                    "CustomerName" & "=" & pc_StrToSQL(.Rows(0).Item("CustomerName")) & ", " & _
                    "RegisterDate" & "=" & pc_StrToSQL(.Rows(0).Item("RegisterDate")) & ", " & _
                    "ContractDate" & "=" & pc_StrToSQL(.Rows(0).Item("ContractDate")) & ", " & _
                    "PICName" & "=" & pc_StrToSQL(.Rows(0).Item("PICName")) & ", " & _
                    "Address" & "=" & pc_StrToSQL(.Rows(0).Item("Address")) & ", " & _
                    "Phone1" & "=" & pc_StrToSQL(.Rows(0).Item("Phone1")) & ", " & _
                    "Phone2" & "=" & pc_StrToSQL(.Rows(0).Item("Phone2")) & ", " & _
                    "Email1" & "=" & pc_StrToSQL(.Rows(0).Item("Email1")) & ", " & _
                    "Email2" & "=" & pc_StrToSQL(.Rows(0).Item("Email2")) & ", " & _
                    "Email3" & "=" & pc_StrToSQL(.Rows(0).Item("Email3")) & ", " & _
                    "Fax1" & "=" & pc_StrToSQL(.Rows(0).Item("Fax1")) & ", " & _
                    "Fax2" & "=" & pc_StrToSQL(.Rows(0).Item("Fax2")) & ", " & _
                    "Plafond" & "=" & pc_StrToSQL(.Rows(0).Item("Plafond")) & ", " & _
                    "Remark" & "=" & pc_StrToSQL(.Rows(0).Item("Remark")) & ", " & _
                    "Active" & "=" & pc_StrToSQL(.Rows(0).Item("Active")) & ", " & _
                    "UpdateUser" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                    "UpdateDate" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & _
                    " WHERE " & "CustomerId" & "=" & pc_StrToSQL(.Rows(0).Item("CustomerId"))

                    ' strSQL already holds the UPDATE at this point, so the IIf always adds the
                    ' delimiter here.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                    " DELETE FROM " & "M_CustomerBranch" & _
                    " WHERE " & "CustomerId" & "=" & pc_StrToSQL(.Rows(0).Item("CustomerId"))
                End If
            End With
            ' These inserts must come after the DELETE above; in the reverse order the DELETE
            ' would also remove the links just inserted. When the customer table is empty, no
            ' UPDATE or DELETE is built, but these inserts are still appended.
            With pi_dsDataBranch.Tables(0)
                If .Rows.Count > 0 Then
                    For intCount As Integer = 0 To .Rows.Count - 1
                        ' Each inserted link takes its CustomerId from its own branch row, not
                        ' from the customer row. The caller must keep them equal, or the links
                        ' land on another customer.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                        " INSERT INTO " & "M_CustomerBranch" & "(" & _
                        "CustomerId" & ", " & _
                        "BranchId" & ", " & _
                        "UpdateUser" & ", " & _
                        "UpdateDate" & _
                        ") VALUES (" & _
                        pc_StrToSQL(.Rows(intCount).Item("CustomerId")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("BranchId")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("UpdateUser")) & ", " & _
                        pc_StrToSQL(.Rows(intCount).Item("UpdateDate")) & _
                        ")"
                    Next
                End If
            End With

            ' The batch holds the UPDATE, then the DELETE, then the INSERTs. Success or failure
            ' comes from da_ExecSQL.
            UPDATE_CUSTOMER = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes by CustomerId in two statements sent as one batch.
    ''' </summary>
    Public Function DELETE_CUSTOMER(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""
        Try
            ' strSQL is empty here, so no delimiter is prepended; the second statement receives
            ' the only delimiter.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
            "DELETE FROM " & "M_CustomerBranch" & _
            " WHERE " & "CustomerId" & "=" & pc_StrToSQL(pi_strID)
            ' The customer row is deleted after its branch links, so no link with this CustomerId
            ' is left behind.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
            "DELETE FROM " & "M_Customer" & _
            " WHERE " & "CustomerId" & "=" & pc_StrToSQL(pi_strID)
            DELETE_CUSTOMER = da_ExecSQL(strSQL)
        Catch ex As Exception
            ' As in the other methods, the message box reports the failure and False is returned
            ' instead of rethrowing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

End Class
