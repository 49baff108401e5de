' Reads promotion detail tables into DataSets for the transaction class. Each public function
' builds a SELECT on one promotion table, optionally filtered by promotion number and by item or
' item-group ID, and passes the text to da_GetDS. Filters build up in STR_WHERE and are joined
' with AND, and only non-blank arguments add one, so a call with no arguments returns every row of
' the table. Every function sorts by a fixed column. On any exception the function shows a
' critical message box and returns Nothing, so callers must test for Nothing before using the
' result.
Imports System.Data.SqlClient
Imports ADODB

Partial Public Class clsTransaction



#Region "Promotion"
    ''' <summary>
    ''' Reads purchase-side item rows, sorted by ItemName rather than ItemID. For example, PromoNo
    ''' "P1" with no item gives a query on T_PromoItemBuy with a WHERE on PromoNo only, followed by
    ''' ORDER BY ItemName.
    ''' </summary>
    Public Function GET_PROMOBUY(Optional pi_strPromoNo As String = "", Optional pi_strItemID As String = "") As DataSet
        Dim STR_SQL As String = ""
        Dim STR_WHERE As String = ""
        Try
            ' Trim makes an argument of only spaces count as absent, so it adds no filter.
            If ((Trim(pi_strPromoNo) <> "")) Then
                ' The IIf puts " AND " in front only when a condition already exists, so the first
                ' condition never starts with a stray AND. The value is passed through pc_StrToSQL
                ' before it is appended.
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If ((Trim(pi_strItemID) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' The WHERE keyword is added only when at least one filter was built. An empty
            ' STR_WHERE yields a plain select of the whole table.
            STR_SQL = "SELECT * FROM T_PromoItemBuy" & IIf(STR_WHERE = "", "", " WHERE " & STR_WHERE) & " ORDER BY " & "ItemName"
            Return da_GetDS(STR_SQL)
        Catch ex As Exception
            ' Errors from building or running the query end up here, so the user sees the message
            ' and the caller gets no DataSet.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Assigning to the function name sets the return value, and the function then returns
            ' Nothing.
            GET_PROMOBUY = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same filter pattern as GET_PROMOBUY, but it reads T_PromoItemGet and orders by ItemID.
    ''' </summary>
    Public Function GET_PROMOGET(Optional pi_strPromoNo As String = "", Optional pi_strItemID As String = "") As DataSet
        Dim STR_SQL As String = ""
        Dim STR_WHERE As String = ""
        Try
            If ((Trim(pi_strPromoNo) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If ((Trim(pi_strItemID) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            STR_SQL = "SELECT * FROM T_PromoItemGet" & IIf(STR_WHERE = "", "", " WHERE " & STR_WHERE) & " ORDER BY " & "ItemID"
            Return da_GetDS(STR_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMOGET = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Group-level counterpart of GET_PROMOBUY. The second argument filters on ItemGroupID, and
    ''' rows are sorted by ItemGroupName.
    ''' </summary>
    Public Function GET_PROMOBUYGRP(Optional pi_strPromoNo As String = "", Optional pi_strItemGrpID As String = "") As DataSet
        Dim STR_SQL As String = ""
        Dim STR_WHERE As String = ""
        Try
            If ((Trim(pi_strPromoNo) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If ((Trim(pi_strItemGrpID) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "ItemGroupID" & "=" & pc_StrToSQL(pi_strItemGrpID)
            End If

            STR_SQL = "SELECT * FROM T_PromoItemGroupBuy" & IIf(STR_WHERE = "", "", " WHERE " & STR_WHERE) & " ORDER BY " & "ItemGroupName"
            Return da_GetDS(STR_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMOBUYGRP = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Group-level counterpart of GET_PROMOGET. It filters on ItemGroupID and sorts by ItemGroupID,
    ''' not by name.
    ''' </summary>
    Public Function GET_PROMOGETGRP(Optional pi_strPromoNo As String = "", Optional pi_strItemGrpID As String = "") As DataSet
        Dim STR_SQL As String = ""
        Dim STR_WHERE As String = ""
        Try
            If ((Trim(pi_strPromoNo) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If ((Trim(pi_strItemGrpID) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "ItemGroupID" & "=" & pc_StrToSQL(pi_strItemGrpID)
            End If

            STR_SQL = "SELECT * FROM T_PromoItemGroupGet" & IIf(STR_WHERE = "", "", " WHERE " & STR_WHERE) & " ORDER BY " & "ItemGroupID"
            Return da_GetDS(STR_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMOGETGRP = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Only the promotion number can be given. Called with no argument, it returns all bundling
    ''' rows ordered by PromoNo.
    ''' </summary>
    Public Function GET_PROMOBUNDLING(Optional pi_strPromoNo As String = "") As DataSet
        Dim STR_SQL As String = ""
        Dim STR_WHERE As String = ""
        Try
            If ((Trim(pi_strPromoNo) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If


            STR_SQL = "SELECT * FROM T_PromoBundling" & IIf(STR_WHERE = "", "", " WHERE " & STR_WHERE) & " ORDER BY " & "PromoNo"
            Return da_GetDS(STR_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMOBUNDLING = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads the bundle's item lines. The promotion and item filters can be combined or used alone,
    ''' and rows are sorted by ItemID.
    ''' </summary>
    Public Function GET_PROMOBUNDLINGDET(Optional pi_strPromoNo As String = "", Optional pi_strItemID As String = "") As DataSet
        Dim STR_SQL As String = ""
        Dim STR_WHERE As String = ""
        Try
            If ((Trim(pi_strPromoNo) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If


            If ((Trim(pi_strItemID) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If
            ' With both arguments blank, this returns every detail line of every bundle.
            STR_SQL = "SELECT * FROM T_PromoBundlingDetail" & IIf(STR_WHERE = "", "", " WHERE " & STR_WHERE) & " ORDER BY " & "ItemID"
            Return da_GetDS(STR_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMOBUNDLINGDET = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads purchase promotion rows by promotion and item, sorted by ItemID.
    ''' </summary>
    Public Function GET_PROMOPURCHASE(Optional pi_strPromoNo As String = "", Optional pi_strItemID As String = "") As DataSet
        Dim STR_SQL As String = ""
        Dim STR_WHERE As String = ""
        Try
            If ((Trim(pi_strPromoNo) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If ((Trim(pi_strItemID) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            STR_SQL = "SELECT * FROM T_PromoPurchase" & IIf(STR_WHERE = "", "", " WHERE " & STR_WHERE) & " ORDER BY " & "ItemID"
            Return da_GetDS(STR_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMOPURCHASE = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same query shape as GET_PROMOPURCHASE, but it reads T_PromoPurchaseSpecPrice.
    ''' </summary>
    Public Function GET_PROMOPURSPECPRICE(Optional pi_strPromoNo As String = "", Optional pi_strItemID As String = "") As DataSet
        Dim STR_SQL As String = ""
        Dim STR_WHERE As String = ""
        Try
            If ((Trim(pi_strPromoNo) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If ((Trim(pi_strItemID) <> "")) Then
                STR_WHERE = STR_WHERE & IIf(STR_WHERE = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            STR_SQL = "SELECT * FROM T_PromoPurchaseSpecPrice" & IIf(STR_WHERE = "", "", " WHERE " & STR_WHERE) & " ORDER BY " & "ItemID"
            Return da_GetDS(STR_SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' As in the other functions, Nothing here means the query failed, not that no rows
            ' matched.
            GET_PROMOPURSPECPRICE = Nothing
        End Try
    End Function
#End Region


End Class
