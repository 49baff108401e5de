Imports System.Data.SqlClient
Imports ADODB
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.Serialization.Json
Imports System.ServiceModel
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Math
Partial Public Class clsTransaction

	''----------------------------------------------------------------------------------------------------------
	''Delivery Order
	''----------------------------------------------------------------------------------------------------------
	Public Function UPDATE_DO(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, Optional ByVal dsPost As DataSet = Nothing, Optional ByVal dsPost2 As DataSet = Nothing) As Boolean
		' strSQL collects every statement for the update, joined by SQL_DELI, so that a single
		' da_ExecSQL call at the end runs the header update, the detail rebuild and the stock
		' movement lines together.
		Dim strSQL As String = ""
		Try
			Dim dtTemp As DataTable
			Dim intcnt As Integer
			' Only the first row of the header table is read, and any further rows are ignored.
			' DONo is used only in the WHERE clause, so the document number itself is never
			' changed.
			dtTemp = pi_dsData.Tables(0)
			If dtTemp.Rows.Count > 0 Then
				''===================== update DO
				strSQL = "UPDATE T_DO SET " & _
				 "DODate=" & pc_StrToSQL(dtTemp.Rows(0).Item("DODate")) & ", " & _
				 "CustomerID=" & pc_StrToSQL(dtTemp.Rows(0).Item("CustomerID")) & ", " & _
				 "CustomerName=" & pc_StrToSQL(dtTemp.Rows(0).Item("CustomerName")) & ", " & _
				 "BranchID=" & pc_StrToSQL(dtTemp.Rows(0).Item("BranchID")) & ", " & _
				 "BranchName=" & pc_StrToSQL(dtTemp.Rows(0).Item("BranchName")) & ", " & _
				 "SONo=" & pc_StrToSQL(dtTemp.Rows(0).Item("SONo")) & ", " & _
				 "SODate=" & pc_StrToSQL(dtTemp.Rows(0).Item("SODate")) & ", " & _
				 "RefNo=" & pc_StrToSQL(dtTemp.Rows(0).Item("RefNo")) & ", " & _
				 "DeliveryBy=" & pc_StrToSQL(dtTemp.Rows(0).Item("DeliveryBy")) & ", " & _
				 "VehicleNo=" & pc_StrToSQL(dtTemp.Rows(0).Item("VehicleNo")) & ", " & _
				 "Remark=" & pc_StrToSQL(dtTemp.Rows(0).Item("Remark")) & ", " & _
				 "TotalTransaction=" & pc_StrToSQL(dtTemp.Rows(0).Item("TotalTransaction")) & ", " & _
				 "DiscRate=" & pc_StrToSQL(dtTemp.Rows(0).Item("DiscRate")) & ", " & _
				 "DiscAmount=" & pc_StrToSQL(dtTemp.Rows(0).Item("DiscAmount")) & ", " & _
				 "DiscAmount1=" & pc_StrToSQL(dtTemp.Rows(0).Item("DiscAmount1")) & ", " & _
				 "TaxRate=" & pc_StrToSQL(dtTemp.Rows(0).Item("TaxRate")) & ", " & _
				 "TaxAmount=" & pc_StrToSQL(dtTemp.Rows(0).Item("TaxAmount")) & ", " & _
				 "FinalTotal=" & pc_StrToSQL(dtTemp.Rows(0).Item("FinalTotal")) & ", " & _
				 "StsActive=" & pc_StrToSQL(dtTemp.Rows(0).Item("StsActive")) & ", " & _
				 "StsPosted=" & pc_StrToSQL(dtTemp.Rows(0).Item("StsPosted")) & ", " & _
				 "PostedUser=" & pc_StrToSQL(dtTemp.Rows(0).Item("PostedUser")) & ", " & _
				 "PostedDate=" & pc_StrToSQL(dtTemp.Rows(0).Item("PostedDate")) & ", " & _
				 "UpdateUser=" & pc_StrToSQL(dtTemp.Rows(0).Item("UpdateUser")) & ", " & _
				 "UpdateDate=" & pc_StrToSQL(dtTemp.Rows(0).Item("UpdateDate")) & ", " & _
				"SlocID=" & pc_StrToSQL(dtTemp.Rows(0).Item("SlocID"))
				strSQL &= " WHERE DONo=" & pc_StrToSQL(dtTemp.Rows(0).Item("DONo"))

				' The existing detail rows for this DO are deleted so that the loop below can
				' re-insert the full current set. If the header table has no rows, this DELETE is
				' not queued, and the inserts are added next to whatever detail rows already
				' exist.
				strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_DODetail" & " WHERE " & "DONo" & "=" & pc_StrToSQL(dtTemp.Rows(0).Item("DONo"))
			End If
			dtTemp = Nothing
			''============ DO Detail
			dtTemp = pi_dsDataDetail.Tables(0)
			If dtTemp.Rows.Count > 0 Then
				' Each detail row becomes its own INSERT statement. DONo comes from the detail row
				' itself, not from the header, so the caller has to fill it with the same number
				' used in the WHERE clause above.
				For intcnt = 0 To dtTemp.Rows.Count - 1
					strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_DODetail" & "(" & _
					 "DONo" & ", " & _
					 "ItemID" & ", " & _
					 "ItemName" & ", " & _
					 "UOM" & ", " & _
					 "Qty" & ", " & _
					 "Price" & ", " & _
					  "DiscRate1" & ", " & _
					   "DiscRate2" & ", " & _
					 "DiscAmount" & ", " & _
					 "SubTotal" & ", " & _
					 "COGS" & ") VALUES (" & _
					pc_StrToSQL(dtTemp.Rows(intcnt).Item("DONo")) & ", " & _
					 pc_StrToSQL(dtTemp.Rows(intcnt).Item("ItemID")) & ", " & _
					 pc_StrToSQL(dtTemp.Rows(intcnt).Item("ItemName")) & ", " & _
					 pc_StrToSQL(dtTemp.Rows(intcnt).Item("UOM")) & ", " & _
					 pc_StrToSQL(dtTemp.Rows(intcnt).Item("Qty")) & ", " & _
					 pc_StrToSQL(dtTemp.Rows(intcnt).Item("Price")) & ", " & _
					  pc_StrToSQL(dtTemp.Rows(intcnt).Item("DiscRate1")) & ", " & _
					   pc_StrToSQL(dtTemp.Rows(intcnt).Item("DiscRate2")) & ", " & _
					 pc_StrToSQL(dtTemp.Rows(intcnt).Item("DiscAmount")) & ", " & _
					 pc_StrToSQL(dtTemp.Rows(intcnt).Item("SubTotal")) & ", " & _
					pc_StrToSQL(dtTemp.Rows(intcnt).Item("COGS")) & ")"
				Next intcnt
			End If

			dtTemp = Nothing
			'======================================== POST tabel >> Std Dataset External Juga 
			strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & Me.INSERT_STOCKMOVEMENT2(dsPost, dsPost2)
			' The function's result is whatever da_ExecSQL returns for the whole combined batch.
			UPDATE_DO = da_ExecSQL(strSQL)
		Catch ex As Exception
			' An exception while building or running the batch is shown to the user in a message
			' box, and the function returns False.
			MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
			UPDATE_DO = False
		End Try
	End Function
	Public Function DELETE_DO(ByVal pi_strID As String) As Boolean
		Dim strSQL As String = ""
		Try
			' A DO whose StsPosted is 1 must not be deleted, so the code first checks whether this
			' DONo has already been posted.
			strSQL = "SELECT * FROM T_DO WHERE DONo=" & pc_StrToSQL(pi_strID) & " AND StsPosted= 1"
			Dim dsTemp As DataSet
			dsTemp = da_GetDS(strSQL)
			If dsTemp.Tables(0).Rows.Count > 0 Then
				dsTemp = Nothing
				' A posted DO gives False, the same result as a failed delete, so a caller cannot
				' tell the two cases apart.
				Return False
			End If
			dsTemp = Nothing
			' strSQL still holds the SELECT text from the check above. Because it is not empty,
			' SQL_DELI is added, and the batch sent to da_ExecSQL starts with that SELECT. The
			' detail rows are deleted before the header row.
			strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
			 "DELETE FROM " & "T_DODetail" & _
			 " WHERE " & "DONo" & "=" & pc_StrToSQL(pi_strID)
			strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
			 "DELETE FROM " & "T_DO" & _
			 " WHERE " & "DONo" & "=" & pc_StrToSQL(pi_strID)
			Return da_ExecSQL(strSQL)
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
			Return False
		End Try
	End Function
	'----------------------------------SALES RETURN-----------
	Public Function GET_SRET1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strSRETNo As String = "", _
		   Optional ByVal pi_strDONo As String = "", Optional ByVal pi_strCustomerID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strCari As String = "", _
		  Optional ByVal pi_strStsActive As String = "", Optional ByVal pi_strStsSInv As String = "", Optional ByVal pi_strStsPosted As String = "") As DataSet
		Dim strSQL As String = ""
		Dim strTemp As String = ""
		Try
			' Date filter rules. If both dates are valid and equal, it matches that one day. If
			' both are valid and differ, it is an inclusive range, for example dates 1 and 5 give
			' SRetDate>=1 AND SRetDate<=5. If only one date is valid, it matches that date
			' exactly. If neither is valid, no date filter is added.
			If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
				If pi_dtDate1 = pi_dtDate2 Then
					strTemp = "" & "SRetDate" & "=" & pc_StrToSQL((pi_dtDate1))
				Else
					strTemp = "" & _
					 "SRetDate" & ">=" & pc_StrToSQL((pi_dtDate1)) & " AND " & _
					 "SRetDate" & "<=" & pc_StrToSQL((pi_dtDate2))
				End If
			ElseIf IsDate(pi_dtDate1) Then
				strTemp = "" & "SRetDate" & "=" & pc_StrToSQL((pi_dtDate1))
			ElseIf IsDate(pi_dtDate2) Then
				strTemp = "" & "SRetDate" & "=" & pc_StrToSQL((pi_dtDate2))
			End If

			' A filter that is empty or only whitespace is skipped. Each filter that is used is
			' joined to the ones before it with AND, and the IIf adds no AND in front of the first
			' one.
			If Trim(pi_strSRETNo) <> "" Then
				strTemp = strTemp & _
				  IIf(strTemp = "", "", " AND ") & _
				 "SRetNo" & "=" & pc_StrToSQL(pi_strSRETNo)
			End If
			If Trim(pi_strDONo) <> "" Then
				strTemp = strTemp & _
				  IIf(strTemp = "", "", " AND ") & _
				 "DONo" & "=" & pc_StrToSQL(pi_strDONo)
			End If
			If Trim(pi_strCustomerID) <> "" Then
				strTemp = strTemp & _
				  IIf(strTemp = "", "", " AND ") & _
				 "CustomerID" & "=" & pc_StrToSQL(pi_strCustomerID)
			End If
			If Trim(pi_strBranchID) <> "" Then
				strTemp = strTemp & _
				  IIf(strTemp = "", "", " AND ") & _
				 "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
			End If

			' The search text is wrapped as %text% and matched against SRetNo, DONo and
			' CustomerName with OR. For example, "A1" matches any of the three columns containing
			' "A1". The parentheses keep these ORs from breaking out of the AND chain.
			If Trim(pi_strCari) <> "" Then
				strTemp = strTemp & _
				IIf(strTemp = "", "", " AND ") & _
				"(" & _
	   "SRetNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
				  " OR " & "DONo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
				  " OR " & "CustomerName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
				")"
			End If

			If Trim(pi_strStsActive) <> "" Then
				strTemp = strTemp & _
				IIf(strTemp = "", "", " AND ") & _
				 "StsActive" & "=" & pc_StrToSQL(pi_strStsActive)
			End If
			If Trim(pi_strStsSInv) <> "" Then
				strTemp = strTemp & _
				IIf(strTemp = "", "", " AND ") & _
				 "StsSInv" & "=" & pc_StrToSQL(pi_strStsSInv)
			End If
			If Trim(pi_strStsPosted) <> "" Then
				strTemp = strTemp & _
				IIf(strTemp = "", "", " AND ") & _
				 "StsPosted" & "=" & pc_StrToSQL(pi_strStsPosted)
			End If

			' If no filter is given, WHERE is left out and every row of T_SalesReturn is returned.
			strSQL = "" & _
			 "SELECT * FROM T_SalesReturn" & _
			 IIf(strTemp = "", "", " WHERE " & strTemp)
			Return da_GetDS(strSQL)
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
			' On error the method returns Nothing instead of an empty DataSet, so callers must
			' check for Nothing before reading Tables.
			Return Nothing
		End Try
	End Function
End Class
