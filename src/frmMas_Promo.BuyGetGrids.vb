' Manages two pairs of promotion grids that hold buy and get lines: one pair for single items (dg6
' with dg7) and one for item groups (dgBGB with dgBGG). The edit buttons copy a grid pair's rows
' into two DataSets, each with one table, and pass them in mode 2 to the matching detail form,
' which is shown only when its setup call returns True. The Grid...Add and Grid...Edit functions
' work the other way, replacing a grid pair's rows from such DataSets. In every grid, column 0 is
' a row number kept by the RowPrePaint handlers, and columns 1 to 4 hold ID, name, UOM and
' quantity; quantities are stored as "#,##0" text and read back with CDbl.
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class frmMas_Promo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Packs the current buy rows of dg6 and get rows of dg7 into two separate DataSets, whose
    ''' column names carry a Buy or Get suffix, so the detail form receives the whole pair at once.
    ''' Any error, such as a quantity cell whose text CDbl cannot parse, is shown in a message box
    ''' and the dialog is not opened.
    ''' </summary>
    Private Sub btn3_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3_Edit.Click
        Dim i As Integer
        Dim dsData As New DataSet
        Dim dsData2 As New DataSet

        Try
            ' Returns at once while the button is disabled, so nothing is built or shown.
            If btn3_Edit.Enabled = False Then Exit Sub

            ' Creates the single table that the rest of the method reaches by index 0.
            dsData.Tables.Add(0)
            With dsData.Tables(0)
                .Columns.Add("ItemIDBuy", System.Type.GetType("System.String"))
                .Columns.Add("ItemNameBuy", System.Type.GetType("System.String"))
                .Columns.Add("UOMBuy", System.Type.GetType("System.String"))
                .Columns.Add("QtyBuy", System.Type.GetType("System.Double"))

                ' Cells 1 to 4 map to ID, name, UOM and quantity; column 0 is skipped because it
                ' only holds the painted row number. Under a culture whose group separator is a
                ' comma, quantity text such as "1,200", written by GridBuyGet_Add, converts back
                ' to 1200 through CDbl.
                For i = 0 To dg6.RowCount - 1
                    .Rows.Add()
                    .Rows(i).Item("ItemIDBuy") = Trim(dg6.Item(1, i).Value)
                    .Rows(i).Item("ItemNameBuy") = Trim(dg6.Item(2, i).Value)
                    .Rows(i).Item("UOMBuy") = Trim(dg6.Item(3, i).Value)
                    .Rows(i).Item("QtyBuy") = CDbl(dg6.Item(4, i).Value)
                Next
            End With

            dsData2.Tables.Add(0)
            With dsData2.Tables(0)
                .Columns.Add("ItemIDGet", System.Type.GetType("System.String"))
                .Columns.Add("ItemNameGet", System.Type.GetType("System.String"))
                .Columns.Add("UOMGet", System.Type.GetType("System.String"))
                .Columns.Add("QtyGet", System.Type.GetType("System.Double"))

                For i = 0 To dg7.RowCount - 1
                    .Rows.Add()
                    .Rows(i).Item("ItemIDGet") = Trim(dg7.Item(1, i).Value)
                    .Rows(i).Item("ItemNameGet") = Trim(dg7.Item(2, i).Value)
                    .Rows(i).Item("UOMGet") = Trim(dg7.Item(3, i).Value)
                    .Rows(i).Item("QtyGet") = CDbl(dg7.Item(4, i).Value)
                Next
            End With

            ' Mode 2 is paired with the filled DataSets, in contrast to the mode 1 call with
            ' Nothing in btnBG_Add; a False result from SetFormBuyGet shows no dialog.
            With frmMas_PromoDetBuyGet

                'Load Value 

                If .SetFormBuyGet(2, dsData, dsData2) = True Then .ShowDialog()

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the item Buy/Get pair after confirmation. Nothing happens when dg6 is empty or when
    ''' the selected row's ID cell is blank after trimming.
    ''' </summary>
    Private Sub btn3_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3_Del.Click
        Dim lsItemID, lsItemName As String

        Try
            If dg6.RowCount <= 0 Then Exit Sub

            lsItemID = Trim(dg6.Item(1, dg6.CurrentRow.Index).Value)
            lsItemName = Trim(dg6.Item(2, dg6.CurrentRow.Index).Value)

            If Trim(lsItemID) = "" Then Exit Sub

            ' Confirming clears every row of both dg6 and dg7, not only the selected row, so the
            ' buy and get lists are removed together.
            If MsgBox("Are you sure To delete this Buy Get Item ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Buy Get Item") = MsgBoxResult.Yes Then
                dg6.Rows.Clear()
                dg7.Rows.Clear()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the rows of dg6 and dg7 from the buy table in pi_dsData and the get table in
    ''' pi_dsData2. When the buy table has no rows, neither grid is touched and the function still
    ''' returns True. It shows the error and returns False when a DataSet, its first table or a
    ''' named column is missing; if that happens partway, the grids keep the rows already written.
    ''' </summary>
    Public Function GridBuyGet_Add(ByVal pi_dsData As DataSet, ByVal pi_dsData2 As DataSet) As Boolean
        Dim i, j As Integer

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    dg6.Rows.Clear()
                    dg7.Rows.Clear()

                    For i = 0 To .Rows.Count - 1
                        dg6.Rows.Add()
                        dg6.Item(1, i).Value = Trim(.Rows(i).Item("ItemIDBuy"))
                        dg6.Item(2, i).Value = Trim(.Rows(i).Item("ItemNameBuy"))
                        dg6.Item(3, i).Value = Trim(.Rows(i).Item("UOMBuy"))
                        ' Quantities are rounded to whole numbers and grouped for display: 1234.6
                        ' becomes "1,235", and btn3_Edit later reads that text back with CDbl as
                        ' 1235.
                        dg6.Item(4, i).Value = Format(.Rows(i).Item("QtyBuy"), "#,##0")
                    Next

                    ' Get rows are written only inside the buy branch; an empty get table leaves
                    ' dg7 empty because it was cleared above.
                    With pi_dsData2.Tables(0)
                        If .Rows.Count > 0 Then

                            For j = 0 To .Rows.Count - 1
                                dg7.Rows.Add()
                                dg7.Item(1, j).Value = Trim(.Rows(j).Item("ItemIDGet"))
                                ' "ItemNameget" differs only in case from the column added in
                                ' btn3_Edit; DataTable column lookup by name falls back to a
                                ' case-insensitive match, so it resolves to ItemNameGet.
                                dg7.Item(2, j).Value = Trim(.Rows(j).Item("ItemNameget"))
                                dg7.Item(3, j).Value = Trim(.Rows(j).Item("UOMGet"))
                                dg7.Item(4, j).Value = Format(.Rows(j).Item("QtyGet"), "#,##0")
                            Next
                        End If
                    End With
                End If
            End With

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
            pi_dsData2 = Nothing
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Performs the same steps as GridBuyGet_Add, with the same results for empty tables and
    ''' failures.
    ''' </summary>
    Public Function GridBuyGet_Edit(ByVal pi_dsData As DataSet, ByVal pi_dsData2 As DataSet) As Boolean
        Dim i, j As Integer

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    dg6.Rows.Clear()
                    dg7.Rows.Clear()

                    For i = 0 To .Rows.Count - 1
                        dg6.Rows.Add()
                        dg6.Item(1, i).Value = Trim(.Rows(i).Item("ItemIDBuy"))
                        dg6.Item(2, i).Value = Trim(.Rows(i).Item("ItemNameBuy"))
                        dg6.Item(3, i).Value = Trim(.Rows(i).Item("UOMBuy"))
                        dg6.Item(4, i).Value = Format(.Rows(i).Item("QtyBuy"), "#,##0")
                    Next

                    With pi_dsData2.Tables(0)
                        If .Rows.Count > 0 Then


                            For j = 0 To .Rows.Count - 1
                                dg7.Rows.Add()
                                dg7.Item(1, j).Value = Trim(.Rows(j).Item("ItemIDGet"))
                                dg7.Item(2, j).Value = Trim(.Rows(j).Item("ItemNameget"))
                                dg7.Item(3, j).Value = Trim(.Rows(j).Item("UOMGet"))
                                dg7.Item(4, j).Value = Format(.Rows(j).Item("QtyGet"), "#,##0")
                            Next
                        End If
                    End With
                End If
            End With

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
            pi_dsData2 = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Keeps column 0 showing the 1-based position of each row, so numbering follows row inserts
    ''' and clears without extra code. The value is written only when its text differs; for example,
    ''' row index 2 gets 3. This avoids writing the cell on every paint. Negative row indexes are
    ''' skipped.
    ''' </summary>
    Private Sub dg6_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg6.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg6.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg6.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same row numbering to dg7.
    ''' </summary>
    Private Sub dg7_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg7.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dg7.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg7.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the group detail form in mode 1 with no data, the counterpart of the mode 2 call in
    ''' btnBG_Edit.
    ''' </summary>
    Private Sub btnBG_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBG_Add.Click
        Try

            With frmMas_PromoDetBuyGetGroup

                'Load Value 
                If .SetFormBuyGetGroup(1, Nothing, Nothing) = True Then .ShowDialog()

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors btn3_Edit for the item-group pair, reading dgBGB as buy rows and dgBGG as get rows
    ''' into tables whose ID and name columns use ItemGroup names.
    ''' </summary>
    Private Sub btnBG_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBG_Edit.Click
        Dim i As Integer
        Dim dsData As New DataSet
        Dim dsData2 As New DataSet

        Try
            If btnBG_Edit.Enabled = False Then Exit Sub

            dsData.Tables.Add(0)
            With dsData.Tables(0)
                .Columns.Add("ItemGroupIDBuy", System.Type.GetType("System.String"))
                .Columns.Add("ItemGroupNameBuy", System.Type.GetType("System.String"))
                .Columns.Add("UOMBuy", System.Type.GetType("System.String"))
                .Columns.Add("QtyBuy", System.Type.GetType("System.Double"))

                ' Uses the same cell layout as the item grids; a quantity cell that CDbl cannot
                ' convert ends the method in the catch block, and no dialog appears.
                For i = 0 To dgBGB.RowCount - 1
                    .Rows.Add()
                    .Rows(i).Item("ItemGroupIDBuy") = Trim(dgBGB.Item(1, i).Value)
                    .Rows(i).Item("ItemGroupNameBuy") = Trim(dgBGB.Item(2, i).Value)
                    .Rows(i).Item("UOMBuy") = Trim(dgBGB.Item(3, i).Value)
                    .Rows(i).Item("QtyBuy") = CDbl(dgBGB.Item(4, i).Value)
                Next
            End With

            dsData2.Tables.Add(0)
            With dsData2.Tables(0)
                .Columns.Add("ItemGroupIDGet", System.Type.GetType("System.String"))
                .Columns.Add("ItemGroupNameGet", System.Type.GetType("System.String"))
                .Columns.Add("UOMGet", System.Type.GetType("System.String"))
                .Columns.Add("QtyGet", System.Type.GetType("System.Double"))

                For i = 0 To dgBGG.RowCount - 1
                    .Rows.Add()
                    .Rows(i).Item("ItemGroupIDGet") = Trim(dgBGG.Item(1, i).Value)
                    .Rows(i).Item("ItemGroupNameGet") = Trim(dgBGG.Item(2, i).Value)
                    .Rows(i).Item("UOMGet") = Trim(dgBGG.Item(3, i).Value)
                    .Rows(i).Item("QtyGet") = CDbl(dgBGG.Item(4, i).Value)
                Next
            End With

            With frmMas_PromoDetBuyGetGroup

                'Load Value 

                If .SetFormBuyGetGroup(2, dsData, dsData2) = True Then .ShowDialog()

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors btn3_Del: exits when dgBGB is empty or when its current row has a blank group ID.
    ''' </summary>
    Private Sub btnBG_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBG_Del.Click
        Dim lsItemGroupID, lsItemGroupName As String

        Try
            If dgBGB.RowCount <= 0 Then Exit Sub

            lsItemGroupID = Trim(dgBGB.Item(1, dgBGB.CurrentRow.Index).Value)
            lsItemGroupName = Trim(dgBGB.Item(2, dgBGB.CurrentRow.Index).Value)

            If Trim(lsItemGroupID) = "" Then Exit Sub

            ' A Yes answer clears all rows of both dgBGB and dgBGG together.
            If MsgBox("Are you sure To delete this Buy Get Item Group ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Buy Get Item") = MsgBoxResult.Yes Then
                dgBGB.Rows.Clear()
                dgBGG.Rows.Clear()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Group counterpart of GridBuyGet_Add. It rebuilds dgBGB and dgBGG from tables with ItemGroup
    ''' column names, leaves both grids alone when the buy table is empty, and returns False after
    ''' showing any error.
    ''' </summary>
    Public Function GridBuyGetGrp_Add(ByVal pi_dsData As DataSet, ByVal pi_dsData2 As DataSet) As Boolean
        Dim i, j As Integer

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    dgBGB.Rows.Clear()
                    dgBGG.Rows.Clear()

                    For i = 0 To .Rows.Count - 1
                        dgBGB.Rows.Add()
                        dgBGB.Item(1, i).Value = Trim(.Rows(i).Item("ItemGroupIDBuy"))
                        dgBGB.Item(2, i).Value = Trim(.Rows(i).Item("ItemGroupNameBuy"))
                        dgBGB.Item(3, i).Value = Trim(.Rows(i).Item("UOMBuy"))
                        dgBGB.Item(4, i).Value = Format(.Rows(i).Item("QtyBuy"), "#,##0")
                    Next

                    With pi_dsData2.Tables(0)
                        If .Rows.Count > 0 Then

                            For j = 0 To .Rows.Count - 1
                                dgBGG.Rows.Add()
                                dgBGG.Item(1, j).Value = Trim(.Rows(j).Item("ItemGroupIDGet"))
                                ' "ItemGroupNameget" resolves to ItemGroupNameGet through the same
                                ' case-insensitive column lookup.
                                dgBGG.Item(2, j).Value = Trim(.Rows(j).Item("ItemGroupNameget"))
                                dgBGG.Item(3, j).Value = Trim(.Rows(j).Item("UOMGet"))
                                dgBGG.Item(4, j).Value = Format(.Rows(j).Item("QtyGet"), "#,##0")
                            Next
                        End If
                    End With
                End If
            End With

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
            pi_dsData2 = Nothing
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Performs the same steps, with the same results, as GridBuyGetGrp_Add.
    ''' </summary>
    Public Function GridBuyGetGrp_Edit(ByVal pi_dsData As DataSet, ByVal pi_dsData2 As DataSet) As Boolean
        Dim i, j As Integer

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    dgBGB.Rows.Clear()
                    dgBGG.Rows.Clear()

                    For i = 0 To .Rows.Count - 1
                        dgBGB.Rows.Add()
                        dgBGB.Item(1, i).Value = Trim(.Rows(i).Item("ItemGroupIDBuy"))
                        dgBGB.Item(2, i).Value = Trim(.Rows(i).Item("ItemGroupNameBuy"))
                        dgBGB.Item(3, i).Value = Trim(.Rows(i).Item("UOMBuy"))
                        dgBGB.Item(4, i).Value = Format(.Rows(i).Item("QtyBuy"), "#,##0")
                    Next

                    With pi_dsData2.Tables(0)
                        If .Rows.Count > 0 Then


                            For j = 0 To .Rows.Count - 1
                                dgBGG.Rows.Add()
                                dgBGG.Item(1, j).Value = Trim(.Rows(j).Item("ItemGroupIDGet"))
                                dgBGG.Item(2, j).Value = Trim(.Rows(j).Item("ItemGroupNameget"))
                                dgBGG.Item(3, j).Value = Trim(.Rows(j).Item("UOMGet"))
                                dgBGG.Item(4, j).Value = Format(.Rows(j).Item("QtyGet"), "#,##0")
                            Next
                        End If
                    End With
                End If
            End With

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            pi_dsData = Nothing
            pi_dsData2 = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Row numbering for dgBGB, as in dg6_RowPrePaint.
    ''' </summary>
    Private Sub dgBGB_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgBGB.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dgBGB.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dgBGB.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Row numbering for dgBGG, as in dg6_RowPrePaint.
    ''' </summary>
    Private Sub dgBGG_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgBGG.RowPrePaint
        Try
            If e.RowIndex < 0 Then Exit Sub
            If Convert.ToString(dgBGG.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dgBGG.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
