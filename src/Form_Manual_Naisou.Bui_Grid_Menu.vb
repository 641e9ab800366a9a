' Handles the copy, paste and delete commands of a row context menu for five DataGridViews, one
' per tab of TabControl1, and each command acts only on the grid of the selected tab. Copy fills
' the form-level buffer HiroiGrid_Select_y (and DataGrid401_Select_y) with the selected rows and
' stores their count in HiroiGrid_Select_n. Paste reads that buffer and count back and inserts the
' rows above the current row, so a copy or delete must run before it. Delete refills the same
' buffer with the rows it removes, so a paste after a delete re-inserts them. Paste and delete
' both end by calling Calc_Keisan to recompute the grid.
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the selected rows of the active tab's grid into the shared buffers, but only if at
    ''' least one of those rows has non-blank text in some column from 0 to HiroiGrid_Col_n.
    ''' </summary>
    Private Sub 行コピー100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー100ToolStripMenuItem.Click
        '選択行をコピーバッファに… !ｸﾞﾘｯﾄﾞ!

        Dim i As Short
        ' j is the buffer column index. It counts up by one for each selected row copied.
        Dim j As Short = 0

        ' Set to True as soon as one non-blank cell is found in any selected row.
        Dim a As Boolean = False
        ' First pass only scans for content. Nothing is written to the buffers here, so a rejected
        ' copy leaves the previous buffer and count unchanged for later pastes.
        Select Case TabControl1.SelectedIndex
            Case 0
                For Each DataGridViewItem1 As DataGridViewRow In DataGridView101.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        ' A cell counts as blank when its trimmed text has length 0. The inner
                        ' Exit For stops at the first filled cell.
                        If Len(Trim(DataGridView101(i, DataGridViewItem1.Index).Value)) > 0 Then
                            a = True
                            Exit For
                        End If
                    Next
                    ' Leaves the row loop once content is found, because one filled cell is enough
                    ' to allow the copy.
                    If a Then Exit For
                Next
            Case 1
                For Each DataGridViewItem2 As DataGridViewRow In DataGridView102.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        If Len(Trim(DataGridView102(i, DataGridViewItem2.Index).Value)) > 0 Then
                            a = True
                            Exit For
                        End If
                    Next
                    If a Then Exit For
                Next
            Case 2
                For Each DataGridViewItem3 As DataGridViewRow In DataGridView103.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        If Len(Trim(DataGridView103(i, DataGridViewItem3.Index).Value)) > 0 Then
                            a = True
                            Exit For
                        End If
                    Next
                    If a Then Exit For
                Next
            Case 3
                For Each DataGridViewItem4 As DataGridViewRow In DataGridView104.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        If Len(Trim(DataGridView104(i, DataGridViewItem4.Index).Value)) > 0 Then
                            a = True
                            Exit For
                        End If
                    Next
                    If a Then Exit For
                Next
                ' The fourth tab runs the blank check inside its own case as well. It shows the
                ' same message and exit as the common check that follows.
                If a = False Then
                    ans = MessageBox.Show("ｺﾋﾟｰ元が空白です。 処理を中止します。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Case 4
                For Each DataGridViewItem5 As DataGridViewRow In DataGridView105.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        If Len(Trim(DataGridView105(i, DataGridViewItem5.Index).Value)) > 0 Then
                            a = True
                            Exit For
                        End If
                    Next
                    If a Then Exit For
                Next
        End Select

        ' Every selected row is blank, or no row is selected. The copy is cancelled here, before
        ' the buffers are resized.
        If a = False Then
            ans = MessageBox.Show("ｺﾋﾟｰ元が空白です。 処理を中止します。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Counts the selected rows. This count is the number of buffer entries that paste will
        ' later insert.
        Select Case TabControl1.SelectedIndex
            Case 0
                HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 1
                HiroiGrid_Select_n = DataGridView102.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 2
                HiroiGrid_Select_n = DataGridView103.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 3
                HiroiGrid_Select_n = DataGridView104.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 4
                HiroiGrid_Select_n = DataGridView105.Rows.GetRowCount(DataGridViewElementStates.Selected)
        End Select

        ' ReDim discards the old buffer contents. Its second bound is the row count, so indices
        ' run 0..n, one more than the n rows filled.
        ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
        DataGrid401_Select_n = HiroiGrid_Select_n
        ' The second buffer is sized by Grid401_Col_n columns but holds the same rows in the same
        ' order.
        ReDim DataGrid401_Select_y(Grid401_Col_n, DataGrid401_Select_n)
        Select Case TabControl1.SelectedIndex
            Case 0
                '選択行をコピーバッファに !グリッド!

                For Each DataGridViewItem As DataGridViewRow In DataGridView101.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        ' Rows are stored in the order SelectedRows enumerates them, and paste
                        ' later walks that same order backwards.
                        HiroiGrid_Select_y(i, j) = DataGridView101(i, DataGridViewItem.Index).Value
                    Next

                    ' Fills the second buffer from the same grid cells, reading columns 0 to
                    ' Grid401_Col_n.
                    For i = 0 To Grid401_Col_n
                        DataGrid401_Select_y(i, j) = DataGridView101(i, DataGridViewItem.Index).Value
                    Next
                    ' When column 0 of the source row is blank, column 4 of the HiroiGrid buffer
                    ' copy is cleared, so a pasted row gets no value there. DataGrid401_Select_y
                    ' keeps the original value.
                    If Len(Trim(DataGridView101(0, DataGridViewItem.Index).Value)) > 0 Then

                    Else
                        HiroiGrid_Select_y(4, j) = ""
                    End If
                    j = j + 1
                Next DataGridViewItem

            Case 1

                For Each DataGridViewItem As DataGridViewRow In DataGridView102.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView102(i, DataGridViewItem.Index).Value
                    Next
                    For i = 0 To Grid401_Col_n
                        DataGrid401_Select_y(i, j) = DataGridView102(i, DataGridViewItem.Index).Value
                    Next
                    If Len(Trim(DataGridView102(0, DataGridViewItem.Index).Value)) > 0 Then

                    Else
                        HiroiGrid_Select_y(4, j) = ""
                    End If
                    j = j + 1
                Next
            Case 2

                For Each DataGridViewItem As DataGridViewRow In DataGridView103.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView103(i, DataGridViewItem.Index).Value
                    Next
                    For i = 0 To Grid401_Col_n
                        DataGrid401_Select_y(i, j) = DataGridView103(i, DataGridViewItem.Index).Value
                    Next

                    If Len(Trim(DataGridView103(0, DataGridViewItem.Index).Value)) > 0 Then

                    Else
                        HiroiGrid_Select_y(4, j) = ""
                    End If
                    j = j + 1
                Next

            Case 3

                For Each DataGridViewItem As DataGridViewRow In DataGridView104.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView104(i, DataGridViewItem.Index).Value
                    Next
                    For i = 0 To Grid401_Col_n
                        DataGrid401_Select_y(i, j) = DataGridView104(i, DataGridViewItem.Index).Value
                    Next

                    If Len(Trim(DataGridView104(0, DataGridViewItem.Index).Value)) > 0 Then

                    Else
                        HiroiGrid_Select_y(4, j) = ""
                    End If
                    j = j + 1
                Next

            Case 4

                For Each DataGridViewItem As DataGridViewRow In DataGridView105.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView105(i, DataGridViewItem.Index).Value
                    Next
                    For i = 0 To Grid401_Col_n
                        DataGrid401_Select_y(i, j) = DataGridView105(i, DataGridViewItem.Index).Value
                    Next

                    If Len(Trim(DataGridView105(0, DataGridViewItem.Index).Value)) > 0 Then

                    Else
                        HiroiGrid_Select_y(4, j) = ""
                    End If
                    j = j + 1
                Next

        End Select

    End Sub

    ''' <summary>
    ''' Inserts each buffered row into the active tab's grid above the row holding the current cell,
    ''' then recalculates.
    ''' </summary>
    Private Sub 行貼付け101ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け100ToolStripMenuItem.Click
        Dim i, j As Short

        ' A zero count means nothing has been copied or deleted yet. Paste stops before touching
        ' CurrentCell.
        If HiroiGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' ig is the insertion index. It starts at the current cell's row.
        Dim ig As Integer = 0
        Select Case TabControl1.SelectedIndex
            Case 0
                ig = DataGridView101.CurrentCell.RowIndex
            Case 1
                ig = DataGridView102.CurrentCell.RowIndex
            Case 2
                ig = DataGridView103.CurrentCell.RowIndex
            Case 3
                ig = DataGridView104.CurrentCell.RowIndex
            Case 4
                ig = DataGridView105.CurrentCell.RowIndex
        End Select
        '＊＊カレント位置行の上に貼り付ける＊＊
        For j = HiroiGrid_Select_n - 1 To 0 Step -1
            '行がずれない様に、貼り付け終了行から処理を行う。
            Select Case TabControl1.SelectedIndex
                Case 0
                    ' Rows.Insert(ig) adds one empty row at ig and pushes the current row and
                    ' everything below it down by one. Only columns 0 to HiroiGrid_Col_n are then
                    ' filled from the buffer.
                    DataGridView101.Rows.Insert(ig)
                    For i = 0 To HiroiGrid_Col_n
                        DataGridView101(i, ig).Value = HiroiGrid_Select_y(i, j)
                    Next i
                Case 1
                    DataGridView102.Rows.Insert(ig)
                    For i = 0 To HiroiGrid_Col_n
                        DataGridView102(i, ig).Value = HiroiGrid_Select_y(i, j)
                    Next i
                Case 2
                    DataGridView103.Rows.Insert(ig)
                    For i = 0 To HiroiGrid_Col_n
                        DataGridView103(i, ig).Value = HiroiGrid_Select_y(i, j)
                    Next i
                Case 3
                    DataGridView104.Rows.Insert(ig)
                    For i = 0 To HiroiGrid_Col_n
                        DataGridView104(i, ig).Value = HiroiGrid_Select_y(i, j)
                    Next i
                Case 4
                    DataGridView105.Rows.Insert(ig)
                    For i = 0 To HiroiGrid_Col_n
                        DataGridView105(i, ig).Value = HiroiGrid_Select_y(i, j)
                    Next i
            End Select
            ' Example with current row 5 and two buffered rows: buffer row 1 is inserted at 5,
            ' then buffer row 0 at 6, and the original row ends up at 7. All pasted rows land
            ' above it, in reverse buffer order.
            ig = ig + 1
        Next j
        '連鎖計算
        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' Deletes the selected rows of the active tab's grid after confirmation. Before removing each
    ''' row, it saves it into HiroiGrid_Select_y.
    ''' </summary>
    Private Sub 行削除100ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除100ToolStripMenuItem.Click
        '行削除

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes continues. No and Cancel both leave the grid and buffers untouched.
        If ans = MsgBoxResult.Yes Then
        Else
            Exit Sub
        End If

        Select Case TabControl1.SelectedIndex
            Case 0
                ' Overwrites the count left by any earlier copy, so the next paste uses the
                ' deleted rows.
                HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 1
                HiroiGrid_Select_n = DataGridView102.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 2
                HiroiGrid_Select_n = DataGridView103.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 3
                HiroiGrid_Select_n = DataGridView104.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 4
                HiroiGrid_Select_n = DataGridView105.Rows.GetRowCount(DataGridViewElementStates.Selected)
        End Select

        ' The buffer is reset here as in copy. DataGrid401_Select_y is not refilled, so it still
        ' holds the last copied rows.
        ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)

        ' j counts the rows saved so far and is the buffer column each row is written to.
        Dim i, j As Integer : j = 0

        Select Case TabControl1.SelectedIndex
            Case 0
                ' On Error Resume Next makes any error inside the loop skip to the next statement.
                ' The delete keeps going instead of stopping with a message.
                On Error Resume Next
                For Each DataGridViewItem As DataGridViewRow In DataGridView101.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView101(i, DataGridViewItem.Index).Value
                    Next
                    j = j + 1
                    ' The row is removed only after its values are saved and j is advanced, so
                    ' each deleted row has its own buffer entry.
                    DataGridView101.Rows.Remove(DataGridView101.Rows.Item(DataGridViewItem.Index))
                Next
            Case 1
                On Error Resume Next
                For Each DataGridViewItem As DataGridViewRow In DataGridView102.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView102(i, DataGridViewItem.Index).Value
                    Next
                    j = j + 1
                    DataGridView102.Rows.Remove(DataGridView102.Rows.Item(DataGridViewItem.Index))
                Next
            Case 2
                On Error Resume Next
                For Each DataGridViewItem As DataGridViewRow In DataGridView103.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView103(i, DataGridViewItem.Index).Value
                    Next
                    j = j + 1
                    DataGridView103.Rows.Remove(DataGridView103.Rows.Item(DataGridViewItem.Index))
                Next

            Case 3
                On Error Resume Next
                For Each DataGridViewItem As DataGridViewRow In DataGridView104.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView104(i, DataGridViewItem.Index).Value
                    Next
                    j = j + 1
                    DataGridView104.Rows.Remove(DataGridView104.Rows.Item(DataGridViewItem.Index))
                Next
            Case 4
                On Error Resume Next
                For Each DataGridViewItem As DataGridViewRow In DataGridView105.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView105(i, DataGridViewItem.Index).Value
                    Next
                    j = j + 1
                    DataGridView105.Rows.Remove(DataGridView105.Rows.Item(DataGridViewItem.Index))
                Next

        End Select


        '連鎖計算
        Calc_Keisan()

    End Sub

End Class
