' Deletes the selected rows from one of two grids after a Yes/No/Cancel confirmation, triggered
' from a menu item or the Delete key. The shared Tool_pos value, "Opn" or "Srt", picks the grid.
' Each row's cell values are copied into the shared array HiroiGrid_Select_y before the row is
' removed, and HiroiGrid_Select_n holds the selected-row count. Put_Data is called once all
' removals finish, and runtime errors jump to a label that shows the error text.
Option Strict Off
Option Explicit On

Partial Public Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form

    Private Sub 行削除100ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行削除100ToolStripMenuItem.Click

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Only Yes goes on; No and Cancel both leave without changing anything.
        If ans = MsgBoxResult.Yes Then

            Dim i As Integer, j As Integer

            Select Case Tool_pos
                Case "Opn"
                    HiroiGrid_Select_n = DataGridView_Opn.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case "Srt"
                    HiroiGrid_Select_n = DataGridView_Srt.Rows.GetRowCount(DataGridViewElementStates.Selected)
            End Select
            ' The first index is the column and the second is the row, and ReDim discards earlier
            ' contents. With 3 selected rows the row bound is 3, so slots 0 to 3 exist and j fills
            ' 0 to 2.
            ReDim HiroiGrid_Select_y(DataGrid_Col_max_n, HiroiGrid_Select_n)

            j = 0
            Select Case Tool_pos
                Case "Opn"
                    On Error GoTo Err_Del
                    For Each rows1 As DataGridViewRow In DataGridView_Opn.SelectedRows
                        ' The new-row placeholder can be selected but holds no data and cannot be
                        ' removed, so it is skipped and takes no slot in the array.
                        If rows1.IsNewRow Then Continue For
                        ' Copies columns 0 to Grid_Opn_Col_n, which relies on that count not
                        ' exceeding DataGrid_Col_max_n, the array's first bound.
                        For i = 0 To Grid_Opn_Col_n
                            HiroiGrid_Select_y(i, j) = DataGridView_Opn(i, rows1.Index).Value
                        Next i
                        j = j + 1
                        ' The row is removed right after its values are stored, so slot j follows
                        ' the order of SelectedRows.
                        DataGridView_Opn.Rows.Remove(DataGridView_Opn.Rows(rows1.Index))
                    Next rows1
                Case "Srt"
                    On Error GoTo Err_Del
                    For Each rows1 As DataGridViewRow In DataGridView_Srt.SelectedRows
                        If rows1.IsNewRow Then Continue For
                        For i = 0 To Grid_Srt_Col_n
                            HiroiGrid_Select_y(i, j) = DataGridView_Srt(i, rows1.Index).Value
                        Next i
                        j = j + 1
                        DataGridView_Srt.Rows.Remove(DataGridView_Srt.Rows(rows1.Index))
                    Next rows1
            End Select

            ' Reached only when every copy and removal succeeded; an error skips it, and rows
            ' already removed stay gone.
            Call Put_Data()

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Keeps the normal path from falling into the error handler below.
        Exit Sub
Err_Del:
        MessageBox.Show(Err.Description, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub


    ''' <summary>
    ''' The Delete key acts on the grid named by Tool_pos, not necessarily the grid that raised the
    ''' event.
    ''' </summary>
    Private Sub DataGridView_Opn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView_Opn.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call Del_DataGrid()
        End If
    End Sub
    Private Sub DataGridView_Srt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView_Srt.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call Del_DataGrid()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same confirmation, copy and removal steps as the menu handler, and both grids'
    ''' Delete key handlers share it.
    ''' </summary>
    Private Sub Del_DataGrid()

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ans = MsgBoxResult.Yes Then

            Dim i As Integer, j As Integer

            Select Case Tool_pos
                Case "Opn"
                    HiroiGrid_Select_n = DataGridView_Opn.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case "Srt"
                    HiroiGrid_Select_n = DataGridView_Srt.Rows.GetRowCount(DataGridViewElementStates.Selected)
            End Select
            ReDim HiroiGrid_Select_y(DataGrid_Col_max_n, HiroiGrid_Select_n)

            j = 0
            Select Case Tool_pos
                Case "Opn"
                    On Error GoTo Err_Del
                    For Each rows1 As DataGridViewRow In DataGridView_Opn.SelectedRows
                        If rows1.IsNewRow Then Continue For
                        For i = 0 To Grid_Opn_Col_n
                            HiroiGrid_Select_y(i, j) = DataGridView_Opn(i, rows1.Index).Value
                        Next i
                        j = j + 1
                        DataGridView_Opn.Rows.Remove(DataGridView_Opn.Rows(rows1.Index))
                    Next rows1
                Case "Srt"
                    On Error GoTo Err_Del
                    For Each rows1 As DataGridViewRow In DataGridView_Srt.SelectedRows
                        If rows1.IsNewRow Then Continue For
                        For i = 0 To Grid_Srt_Col_n
                            HiroiGrid_Select_y(i, j) = DataGridView_Srt(i, rows1.Index).Value
                        Next i
                        j = j + 1
                        DataGridView_Srt.Rows.Remove(DataGridView_Srt.Rows(rows1.Index))
                    Next rows1
            End Select

            Call Put_Data()

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
        Exit Sub
Err_Del:
        MessageBox.Show(Err.Description, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
