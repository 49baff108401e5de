' Builds INSERT statements for zones, their branch links and their item links from three DataSets,
' then runs them through da_ExecSQLArr. Statements are joined with SQL_DELI into text held in a
' string array. All zone rows go in the first element. Branch rows and item rows each start in a
' new element, and a further element begins every 100 rows, counted across both tables.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Partial Public Class clsMaster

#Region "FUNGSI INSERT RECORD"

    Public Function INSERT_ZONE(ByVal pi_dsData As DataSet, ByVal pi_dsDataBranchZone As DataSet, ByVal pi_dsDataItemZone As DataSet) As Boolean
        Try
            Dim SQL() As String
            Dim _idx As Long = 0
            ' Counts branch and item rows together, starting at 1, so before row k the value is k.
            Dim _idxCommit As Long = 1
            ReDim Preserve SQL(_idx)

            'ZONE
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For nRow As Integer = 0 To .Rows.Count - 1
                        ' IIf adds SQL_DELI only when the element already holds text, so no
                        ' element starts with a delimiter.
                        SQL(_idx) = SQL(_idx) & IIf(SQL(_idx) = "", "", SQL_DELI) & " INSERT INTO " & "M_Zone" & "(" & _
                            "ZoneID" & ", " & _
"ZoneName" & ", " & _
"EntryUser" & ", " & _
"EntryDate" & ") VALUES (" & _
pc_StrToSQL(.Rows(nRow)("ZoneID")) & ", " & _
pc_StrToSQL(.Rows(nRow)("ZoneName")) & ", " & _
pc_StrToSQL(.Rows(nRow)("EntryUser")) & ", " & _
pc_StrToSQL(.Rows(nRow)("EntryDate")) & ")"

                    Next
                End If
            End With

            ' Zone statements stay alone in element 0; branch rows start in element 1.
            _idx += 1
            ReDim Preserve SQL(_idx)

            'BranchZone
            With pi_dsDataBranchZone.Tables(0)
                If .Rows.Count > 0 Then
                    For nRow As Integer = 0 To .Rows.Count - 1
                        ' With 250 branch rows, rows 1–99 go to element 1, rows 100–199 to element
                        ' 2, and rows 200–250 to element 3.
                        If _idxCommit Mod 100 = 0 Then _idx += 1 : ReDim Preserve SQL(_idx)
                        SQL(_idx) = SQL(_idx) & IIf(SQL(_idx) = "", "", SQL_DELI) & " INSERT INTO " & "M_BranchZone" & "(" & _
"BranchId" & ", " & _
"ZoneID" & ", " & _
"EntryUser" & ", " & _
"EntryDate" & ") VALUES (" & _
pc_StrToSQL(.Rows(nRow)("BranchId")) & ", " & _
pc_StrToSQL(.Rows(nRow)("ZoneID")) & ", " & _
pc_StrToSQL(.Rows(nRow)("EntryUser")) & ", " & _
pc_StrToSQL(.Rows(nRow)("EntryDate")) & ")"

                        _idxCommit += 1
                    Next
                End If
            End With

            ' Item rows always open a fresh element, while the shared counter carries on from the
            ' branch rows for later splits.
            _idx += 1
            ReDim Preserve SQL(_idx)

            'ItemZone
            With pi_dsDataItemZone.Tables(0)
                If .Rows.Count > 0 Then
                    For nRow As Integer = 0 To .Rows.Count - 1
                        If _idxCommit Mod 100 = 0 Then _idx += 1 : ReDim Preserve SQL(_idx)
                        SQL(_idx) = SQL(_idx) & IIf(SQL(_idx) = "", "", SQL_DELI) & " INSERT INTO " & "I_ItemZone" & "(" & _
"ItemId" & ", " & _
"ZoneID" & ", " & _
"SellingPrice" & ", " & _
"StsSO" & ", " & _
"StsPO" & ", " & _
"EntryUser" & ", " & _
"EntryDate" & ") VALUES (" & _
pc_StrToSQL(.Rows(nRow)("ItemId")) & ", " & _
pc_StrToSQL(.Rows(nRow)("ZoneID")) & ", " & _
pc_StrToSQL(.Rows(nRow)("SellingPrice")) & ", " & _
pc_StrToSQL(.Rows(nRow)("StsSO")) & ", " & _
pc_StrToSQL(.Rows(nRow)("StsPO")) & ", " & _
pc_StrToSQL(.Rows(nRow)("EntryUser")) & ", " & _
pc_StrToSQL(.Rows(nRow)("EntryDate")) & ")"

                        _idxCommit += 1
                    Next
                End If
            End With

            Return da_ExecSQLArr(SQL)
        Catch ex As Exception
            ' Any exception while building or executing shows a message box and returns False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

End Class
