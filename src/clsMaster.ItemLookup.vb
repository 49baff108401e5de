' Provides item lookup for the master class. GET_ITEM turns whichever optional filters are
' non-blank into AND-joined conditions on the item table. It builds one SELECT that also pulls
' each item's category name and hands it to da_GetDS for the result set. Exact filters compare
' with =, search filters use LIKE with % on both sides, and barcode search checks three barcode
' columns. Each value passes through pc_StrToSQL before it is joined into the SQL text. Errors are
' shown in a message box and reach the caller as Nothing.
Imports Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.ServiceModel.Channels
Imports System.ServiceModel
Imports Newtonsoft.Json

Partial Public Class clsMaster

#Region "ITEM"
  ''' <summary>
  ''' Every parameter defaults to empty, and an empty or whitespace-only value means no filter; with
  ''' none set, all item rows are returned.
  ''' </summary>
  Public Function GET_ITEM(Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strStsActive As String = "", _
                           Optional ByVal pi_strStsBOM As String = "", Optional ByVal pi_strStsOpenPrice As String = "", _
                           Optional ByVal pi_strStsKonversi As String = "", Optional ByVal pi_strStsPPN As String = "", _
                           Optional ByVal pi_strCariItemID As String = "", Optional ByVal pi_strCariItemName As String = "", _
                           Optional ByVal pi_strCariItemIDAndName As String = "", Optional ByVal pi_strCariBarcode As String = "", _
                           Optional ByVal pi_strStsItem As String = "", Optional ByVal pi_strStsItemNon As String = "") As DataSet
    Dim ls_SQL As String = ""
    ' ls_ext collects the conditions, and the IIf adds AND only once ls_ext already holds one, so
    ' ItemID A1 plus Active 1 gives the ItemId test, then one AND, then the Active test.
    Dim ls_ext As String = ""
    Try
      ' Trim is used only for the blank test; the untrimmed value is what goes into the condition.
      If Trim(pi_strItemID) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " a." & "ItemId" & "=" & pc_StrToSQL(pi_strItemID)
      End If
      If Trim(pi_strStsActive) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " a." & "Active" & "=" & pc_StrToSQL(pi_strStsActive)
      End If

      If Trim(pi_strStsBOM) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " a." & "BOM" & "=" & pc_StrToSQL(pi_strStsBOM)
      End If

      If Trim(pi_strStsOpenPrice) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " a." & "OpenPrice" & "=" & pc_StrToSQL(pi_strStsOpenPrice)
      End If

      If Trim(pi_strStsKonversi) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " a." & "Konversi" & "=" & pc_StrToSQL(pi_strStsKonversi)
      End If

      If Trim(pi_strStsPPN) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " a." & "PPN" & "=" & pc_StrToSQL(pi_strStsPPN)
      End If
      If Trim(pi_strStsItem) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " a." & "StatusItem" & "=" & pc_StrToSQL(pi_strStsItem)
      End If
      ' This excludes one status with <>, and it can be combined with pi_strStsItem because each
      ' becomes its own AND condition.
      If Trim(pi_strStsItemNon) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " a." & "StatusItem" & "<>" & pc_StrToSQL(pi_strStsItemNon)
      End If

      If Trim(pi_strCariItemID) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " a." & "ItemId" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemID & "%")
      End If

      If Trim(pi_strCariItemName) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " a." & "ItemName" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemName & "%")
      End If

      If Trim(pi_strCariItemIDAndName) <> "" Then
        ' The OR is in parentheses so the ID-or-name match stays one condition and does not loosen
        ' the other AND filters.
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & "(a." & "ItemId" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemIDAndName & "%") & " OR a." & "ItemName" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemIDAndName & "%") & ")"
      End If

      If Trim(pi_strCariBarcode) <> "" Then
        ls_ext = ls_ext & IIf(ls_ext = "", "", " AND ") & " (a." & "Barcode1" & "=" & pc_StrToSQL(pi_strCariBarcode) & _
                    " OR a." & "Barcode2" & "=" & pc_StrToSQL(pi_strCariBarcode) & _
                    " OR a." & "Barcode3" & "=" & pc_StrToSQL(pi_strCariBarcode) & ")"
      End If

      ' LEFT JOIN keeps items whose CategoryId has no matching category row, and their
      ' CategoryName comes back null.
      ls_SQL = "SELECT a.*, b.CategoryName FROM I_Item a LEFT JOIN I_ItemCategory b ON a.CategoryId= b.CategoryID" & IIf(ls_ext = "", "", " WHERE " & ls_ext) & " ORDER BY a." & "ItemId"
      Return da_GetDS(ls_SQL)
    Catch ex As Exception
      ' Failures reach the caller only as a Nothing return, so callers must check for it before
      ' using the DataSet.
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

#End Region
End Class
