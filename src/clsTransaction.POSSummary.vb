' Read-only queries that summarize point-of-sale records for reporting, each returning a DataSet
' from da_GetDS. Every method assembles a WHERE clause from whichever optional filters are
' non-blank, appends it to a fixed SELECT, and runs the query. The methods share no state and can
' be called in any order. On any exception a critical message box is shown and Nothing is
' returned, so callers must test for Nothing before using the result.
Partial Public Class clsTransaction
   ''' <summary>
   ''' Returns grand totals over the matching S_POS rows. A blank or whitespace-only filter is
   ''' skipped, and the date parameter is an Object that defaults to "", which IsDate rejects, so
   ''' omitting it means no date filter.
   ''' </summary>
   Public Function GET_POS_SUM(Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_dtDate As Object = "", _
                               Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierID As String = "", _
                               Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strSts As String = "") As DataSet
      Dim strSQL, strCriteria As String

      strCriteria = ""
      strSQL = ""

      Try

         ' The IIf inserts " AND " only once a condition already exists. For example, with only a
         ' date and branch given the criteria becomes "POSDate=<date> AND BranchId=<branch>", each
         ' value passed through pc_StrToSQL.
         If IsDate(pi_dtDate) = True Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "POSDate" & "=" & pc_StrToSQL(pi_dtDate)
         ' The test uses Trim, but the untrimmed value is what gets passed to pc_StrToSQL.
         If Trim(pi_strSts) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "Sts" & "=" & pc_StrToSQL(pi_strSts)

         If Trim(pi_strBranchID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
         If Trim(pi_strShiftNo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
         If Trim(pi_strCashierID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
         If Trim(pi_strUserID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)

         ' With no GROUP BY these aggregates always yield exactly one row. If no rows match,
         ' standard SQL makes every SUM NULL rather than zero.
         strSQL = " SELECT " & _
                  " SUM(TotalDiscountAmount) TotalDiscountAmount, " & _
                  " SUM(TotalTaxAmount) TotalTaxAmount, " & _
                  " SUM(TotalTransaction) TotalTransaction, " & _
                  " SUM(ServiceChargeAmount) ServiceChargeAmount, " & _
                  " SUM(PB1Amount) PB1Amount, " & _
                  " SUM(TotalStruct) TotalStruct, " & _
                  " SUM(ExtraCharge) ExtraCharge, " & _
                  " SUM(Payment) Payment, " & _
                  " SUM(Change) Change, " & _
                  " SUM(TransactionCount) TransactionCount " & _
                  " FROM S_POS" & IIf(strCriteria = "", "", " WHERE " & strCriteria)

         Return da_GetDS(strSQL)
      Catch ex As Exception
         ' Errors are shown to the user here instead of being rethrown, so the caller only sees
         ' Nothing.
         MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
         Return Nothing
      End Try

   End Function
   ''' <summary>
   ''' Breaks the matching transactions down by payment. The filters match GET_POS_SUM but are
   ''' prefixed with a. so they test the S_POS header columns, not the payment rows.
   ''' </summary>
   Public Function GET_POS_PAYMENT_SUM(Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_dtDate As Object = "", _
                        Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierID As String = "", _
                        Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strSts As String = "") As DataSet
      Dim strSQL, strCriteria As String

      strCriteria = ""
      strSQL = ""

      Try
         If IsDate(pi_dtDate) = True Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "POSDate" & "=" & pc_StrToSQL(pi_dtDate)
         If Trim(pi_strSts) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "Sts" & "=" & pc_StrToSQL(pi_strSts)
         If Trim(pi_strBranchID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
         If Trim(pi_strShiftNo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
         If Trim(pi_strCashierID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
         If Trim(pi_strUserID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "UserID" & "=" & pc_StrToSQL(pi_strUserID)

         ' One row comes back per distinct combination of method, EDC, card number, card type and
         ' verify number. For example, two cash payments of 10 and 15 with identical other fields
         ' collapse into one row with Amount 25.
         strSQL = " SELECT " & _
                  " b.PaymentMethod, " & _
                  " b.EDCId, " & _
                  " b.CardNo, " & _
                  " b.CardType, " & _
                  " b.VerifyNo, " & _
                  " SUM(b.Amount) Amount, " & _
                  " SUM(b.ExtraChargeAmount) ExtraChargeAmount, " & _
                  " SUM(b.TotalAmount) TotalAmount " & _
                  " FROM S_POS a " & _
                  " JOIN S_POSPaymentMethod b ON b.POSNo = a.POSNo" & IIf(strCriteria = "", "", " WHERE " & strCriteria) & _
                  " GROUP BY b." & "PaymentMethod" & ", b." & "EDCId" & ", " & _
                  " b." & "CardNo" & ", " & _
                  " b." & "CardType" & ", " & _
                  " b." & "VerifyNo"

         Return da_GetDS(strSQL)
      Catch ex As Exception
         MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
         Return Nothing
      End Try

   End Function
   ''' <summary>
   ''' Totals promo item quantities across the matching transactions, using the same header filters
   ''' on alias a.
   ''' </summary>
   Public Function GET_POS_PROMO_SUM(Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_dtDate As Object = "", _
                              Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierID As String = "", _
                              Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strSts As String = "") As DataSet

      Dim strSQL, strCriteria As String

      strCriteria = ""
      strSQL = ""

      Try
         If IsDate(pi_dtDate) = True Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "POSDate" & "=" & pc_StrToSQL(pi_dtDate)
         If Trim(pi_strSts) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "Sts" & "=" & pc_StrToSQL(pi_strSts)

         If Trim(pi_strBranchID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
         If Trim(pi_strShiftNo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
         If Trim(pi_strCashierID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
         If Trim(pi_strUserID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "UserID" & "=" & pc_StrToSQL(pi_strUserID)

         ' S_POSPromo c supplies no columns and only links each detail row b to its header through
         ' POSNo and ID. Rows that differ only in Price or DiscRate stay separate, so one item can
         ' appear more than once.
         strSQL = " SELECT " & _
                  " b.PromoNo, b.ItemID, " & _
                  " b.ItemName, " & _
                  " b.UOM, b.DiscRate, " & _
                  " b.Price, " & _
                  " SUM(b.Qty) Qty " & _
                  " FROM S_POS a " & _
                  " JOIN S_POSPromo c ON c.POSNo = a.POSNo JOIN S_POSPromoDetail b ON b.POSNo = c.POSNo AND b.ID = c.ID" & _
                  IIf(strCriteria = "", "", " WHERE " & strCriteria) & _
                  " GROUP BY b." & "PromoNo" & ", b." & "ItemID" & ", " & _
                  " b." & "ItemName" & ", " & _
                  " b." & "UOM" & ", b." & "DiscRate" & ", " & _
                  " b." & "Price"

         Return da_GetDS(strSQL)
      Catch ex As Exception
         MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
         Return Nothing
      End Try

   End Function
   ''' <summary>
   ''' Lists S_POSBOM rows for a transaction number and/or item. With both arguments blank there is
   ''' no WHERE clause and the whole table is returned.
   ''' </summary>
   Public Function GET_POSBOM(Optional ByVal pi_strPOSNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
      Dim strSQL, strCriteria As String

      strCriteria = ""
      strSQL = ""

      Try

         If Trim(pi_strPOSNo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "POSNo" & "=" & pc_StrToSQL(pi_strPOSNo)
         If Trim(pi_strItemID) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)

         strSQL = "SELECT * FROM S_POSBOM" & IIf(strCriteria = "", "", " WHERE " & strCriteria)

         Return da_GetDS(strSQL)
      Catch ex As Exception
         MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
         Return Nothing
      End Try

   End Function
   ''' <summary>
   ''' Returns promo detail rows with their promo name and type. The LEFT JOIN keeps detail rows
   ''' whose POSNo and ID have no S_POSPromo match, leaving PromoName and PromoType NULL.
   ''' </summary>
   Public Function GET_POSPROMO(Optional ByVal pi_strPOSNo As String = "") As DataSet


      Dim strSQL, strCriteria As String

      strCriteria = ""
      strSQL = ""

      Try
         ' Only one filter exists, but it uses the same concatenation pattern, so it yields either
         ' "" or " a.POSNo=<value>".
         If Trim(pi_strPOSNo) <> "" Then strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "POSNo" & "=" & pc_StrToSQL(pi_strPOSNo)
         strSQL = "SELECT a.*, b.PromoName, b.PromoType FROM S_POSPromoDetail a LEFT JOIN S_POSPromo b ON a.POSNo=b.POSNo AND a.ID=b.ID" & IIf(strCriteria = "", "", " WHERE " & strCriteria)

         Return da_GetDS(strSQL)
      Catch ex As Exception
         MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
         Return Nothing
      End Try


   End Function
End Class
