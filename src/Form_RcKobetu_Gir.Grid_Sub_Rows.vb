' Provides row-level copy, paste and delete for three DataGridViews on the form. The target grid
' is chosen by the string in Tool_pos ("Gmas", "Slb" or "Wal"). Copy and delete both rebuild a
' buffer held in Module_Sharing_Addition rather than on this form: HiroiGrid_Select_n holds the
' row count and HiroiGrid_Select_y holds cell values indexed (column, buffer row). Paste reads
' that buffer back and inserts it at the current cell's row, so a copy or delete must come first
' or paste has nothing to insert. Paste and delete then call Calc_Keisan followed by Put_Data, and
' the Delete key on any grid runs the same confirm-and-delete steps as the menu item.
Partial Public Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    Private Sub 行コピー100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー100ToolStripMenuItem.Click
        Dim i As Short, j As Short

        ' A Tool_pos value other than the three names leaves HiroiGrid_Select_n at its earlier
        ' value, yet the ReDim below still clears the buffer.
        Select Case Tool_pos
            Case "Gmas"
                ' GetRowCount with Selected counts every selected row, including the blank
                ' new-entry row if it is selected.
                Module_Sharing_Addition.HiroiGrid_Select_n = DataGridView_Gmas.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case "Slb"
                Module_Sharing_Addition.HiroiGrid_Select_n = DataGridView_Slb.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case "Wal"
                Module_Sharing_Addition.HiroiGrid_Select_n = DataGridView_Wal.Rows.GetRowCount(DataGridViewElementStates.Selected)
        End Select

        ' ReDim without Preserve discards any earlier buffer. Both bounds are inclusive, so with 3
        ' selected rows the second dimension spans 0 to 3 and only 0 to 2 are filled below.
        ReDim Module_Sharing_Addition.HiroiGrid_Select_y(DataGrid_Col_max_n, Module_Sharing_Addition.HiroiGrid_Select_n)
        j = 0

        Select Case Tool_pos
            Case "Gmas"
                ' Buffer row j follows the enumeration order of SelectedRows, and each row's cells
                ' are copied from column 0 through Grid_Gmas_Col_n inclusive.
                For Each row As DataGridViewRow In DataGridView_Gmas.SelectedRows
                    For i = 0 To Grid_Gmas_Col_n
                        Module_Sharing_Addition.HiroiGrid_Select_y(i, j) = DataGridView_Gmas(i, row.Index).Value
                    Next
                    j += 1
                Next
            Case "Slb"
                For Each row As DataGridViewRow In DataGridView_Slb.SelectedRows
                    For i = 0 To Grid_Slb_Col_n
                        Module_Sharing_Addition.HiroiGrid_Select_y(i, j) = DataGridView_Slb(i, row.Index).Value
                    Next
                    j += 1
                Next
            Case "Wal"
                For Each row As DataGridViewRow In DataGridView_Wal.SelectedRows
                    For i = 0 To Grid_Wal_Col_n
                        Module_Sharing_Addition.HiroiGrid_Select_y(i, j) = DataGridView_Wal(i, row.Index).Value
                    Next
                    j += 1
                Next
        End Select
    End Sub

    Private Sub 行貼付け101ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け100ToolStripMenuItem.Click
        ' A count of zero or less means nothing has been copied or deleted yet, so the buffer is
        ' read only when the count is positive.
        If Not (Module_Sharing_Addition.HiroiGrid_Select_n > 0) Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                Dim i As Short, j As Short
                Dim Row_n As Integer = 0

                Select Case Tool_pos
                    Case "Gmas"
                        ' Rows are inserted at the current cell's row, which pushes that row and
                        ' everything below it down.
                        Row_n = DataGridView_Gmas.CurrentCell.RowIndex
                    Case "Slb"
                        Row_n = DataGridView_Slb.CurrentCell.RowIndex
                    Case "Wal"
                        Row_n = DataGridView_Wal.CurrentCell.RowIndex
                End Select

                ' Walks the buffer from its last row to its first while the insert position moves
                ' down one each pass. With 3 buffered rows and Row_n = 5, buffer row 2 lands at 5,
                ' row 1 at 6 and row 0 at 7, and the old row 5 ends at 8, so rows appear in
                ' reverse buffer order.
                For j = Module_Sharing_Addition.HiroiGrid_Select_n - 1 To 0 Step -1
                    Select Case Tool_pos
                        Case "Gmas"
                            ' Rows.Insert adds an empty row at Row_n, and its cells are then
                            ' filled from the buffer one column at a time.
                            DataGridView_Gmas.Rows.Insert(Row_n)
                            For i = 0 To Grid_Gmas_Col_n
                                DataGridView_Gmas(i, Row_n).Value = Module_Sharing_Addition.HiroiGrid_Select_y(i, j)
                            Next
                        Case "Slb"
                            DataGridView_Slb.Rows.Insert(Row_n)
                            For i = 0 To Grid_Slb_Col_n
                                DataGridView_Slb(i, Row_n).Value = Module_Sharing_Addition.HiroiGrid_Select_y(i, j)
                            Next
                        Case "Wal"
                            DataGridView_Wal.Rows.Insert(Row_n)
                            For i = 0 To Grid_Wal_Col_n
                                DataGridView_Wal(i, Row_n).Value = Module_Sharing_Addition.HiroiGrid_Select_y(i, j)
                            Next
                    End Select
                    ' Steps past the row just inserted so that the next buffer row goes below it.
                    Row_n += 1
                Next
            End If

            ' These calls run whether or not the user confirmed, as long as the buffer count is
            ' positive.
            Calc_Keisan()
            Put_Data()
        End If
    End Sub

    Private Sub 行削除100ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除100ToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Dim i As Integer, j As Integer

            Select Case Tool_pos
                Case "Gmas"
                    Module_Sharing_Addition.HiroiGrid_Select_n = DataGridView_Gmas.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case "Slb"
                    Module_Sharing_Addition.HiroiGrid_Select_n = DataGridView_Slb.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case "Wal"
                    Module_Sharing_Addition.HiroiGrid_Select_n = DataGridView_Wal.Rows.GetRowCount(DataGridViewElementStates.Selected)
            End Select

            ' The deleted rows are copied into the shared buffer and replace whatever was copied
            ' before, so a later paste reinserts them much like a cut.
            ReDim Module_Sharing_Addition.HiroiGrid_Select_y(DataGrid_Col_max_n, Module_Sharing_Addition.HiroiGrid_Select_n)
            j = 0

            Select Case Tool_pos
                Case "Gmas"
                    ' Once executed, this stays in force to the end of the procedure. An error
                    ' here or in Calc_Keisan or Put_Data shows a message and then moves on to the
                    ' next statement.
                    On Error GoTo Del_Err
                    For Each row As DataGridViewRow In DataGridView_Gmas.SelectedRows
                        ' Skips the grid's blank new-entry row, so that row is neither buffered
                        ' nor removed and does not advance j.
                        If row.IsNewRow Then Continue For
                        For i = 0 To Grid_Gmas_Col_n
                            Module_Sharing_Addition.HiroiGrid_Select_y(i, j) = DataGridView_Gmas(i, row.Index).Value
                        Next
                        j += 1
                        ' The row is looked up again by its index in Rows and removed only after
                        ' its values are buffered.
                        DataGridView_Gmas.Rows.Remove(DataGridView_Gmas.Rows(row.Index))
                    Next
                Case "Slb"
                    On Error GoTo Del_Err
                    For Each row As DataGridViewRow In DataGridView_Slb.SelectedRows
                        If row.IsNewRow Then Continue For
                        For i = 0 To Grid_Slb_Col_n
                            Module_Sharing_Addition.HiroiGrid_Select_y(i, j) = DataGridView_Slb(i, row.Index).Value
                        Next
                        j += 1
                        DataGridView_Slb.Rows.Remove(DataGridView_Slb.Rows(row.Index))
                    Next
                Case "Wal"
                    On Error GoTo Del_Err
                    For Each row As DataGridViewRow In DataGridView_Wal.SelectedRows
                        If row.IsNewRow Then Continue For
                        For i = 0 To Grid_Wal_Col_n
                            Module_Sharing_Addition.HiroiGrid_Select_y(i, j) = DataGridView_Wal(i, row.Index).Value
                        Next
                        j += 1
                        DataGridView_Wal.Rows.Remove(DataGridView_Wal.Rows(row.Index))
                    Next
            End Select
        End If

        ' Runs whether the user answered Yes, No or Cancel.
        Calc_Keisan()
        Put_Data()
        Exit Sub
Del_Err:
        ' Err.Description is the message of the error that jumped here. Resume Next then continues
        ' with the statement after the failing one, such as the next row of the loop.
        MessageBox.Show(Err.Description, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Resume Next
    End Sub

    Private Sub DataGridView_Gmas_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView_Gmas.KeyDown
        ' Keys other than Delete are left to the grid.
        If e.KeyCode = Keys.Delete Then Del_DataGrid()
    End Sub

    Private Sub DataGridView_Slb_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView_Slb.KeyDown
        If e.KeyCode = Keys.Delete Then Del_DataGrid()
    End Sub

    Private Sub DataGridView_Wal_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView_Wal.KeyDown
        If e.KeyCode = Keys.Delete Then Del_DataGrid()
    End Sub

    ''' <summary>
    ''' Acts on the grid named by Tool_pos rather than the grid that raised KeyDown. The KeyDown
    ''' handlers do not set Tool_pos. After its own On Error line, errors are shown and then
    ''' skipped through Calc_Keisan and Put_Data as in the menu delete.
    ''' </summary>
    Private Sub Del_DataGrid()
        ' Repeats the steps of the menu delete handler, so a change to one should be matched in
        ' the other.
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Dim i As Integer, j As Integer

            Select Case Tool_pos
                Case "Gmas"
                    Module_Sharing_Addition.HiroiGrid_Select_n = DataGridView_Gmas.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case "Slb"
                    Module_Sharing_Addition.HiroiGrid_Select_n = DataGridView_Slb.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case "Wal"
                    Module_Sharing_Addition.HiroiGrid_Select_n = DataGridView_Wal.Rows.GetRowCount(DataGridViewElementStates.Selected)
            End Select

            ' As in the menu handler, the shared buffer is replaced before any row is removed.
            ReDim Module_Sharing_Addition.HiroiGrid_Select_y(DataGrid_Col_max_n, Module_Sharing_Addition.HiroiGrid_Select_n)
            j = 0

            Select Case Tool_pos
                Case "Gmas"
                    On Error GoTo Del_Err
                    For Each row As DataGridViewRow In DataGridView_Gmas.SelectedRows
                        If row.IsNewRow Then Continue For
                        For i = 0 To Grid_Gmas_Col_n
                            Module_Sharing_Addition.HiroiGrid_Select_y(i, j) = DataGridView_Gmas(i, row.Index).Value
                        Next
                        j += 1
                        DataGridView_Gmas.Rows.Remove(DataGridView_Gmas.Rows(row.Index))
                    Next
                Case "Slb"
                    On Error GoTo Del_Err
                    For Each row As DataGridViewRow In DataGridView_Slb.SelectedRows
                        If row.IsNewRow Then Continue For
                        For i = 0 To Grid_Slb_Col_n
                            Module_Sharing_Addition.HiroiGrid_Select_y(i, j) = DataGridView_Slb(i, row.Index).Value
                        Next
                        j += 1
                        DataGridView_Slb.Rows.Remove(DataGridView_Slb.Rows(row.Index))
                    Next
                Case "Wal"
                    On Error GoTo Del_Err
                    For Each row As DataGridViewRow In DataGridView_Wal.SelectedRows
                        If row.IsNewRow Then Continue For
                        For i = 0 To Grid_Wal_Col_n
                            Module_Sharing_Addition.HiroiGrid_Select_y(i, j) = DataGridView_Wal(i, row.Index).Value
                        Next
                        j += 1
                        DataGridView_Wal.Rows.Remove(DataGridView_Wal.Rows(row.Index))
                    Next
            End Select
        End If

        ' The recalculation runs even when the deletion is declined.
        Calc_Keisan()
        Put_Data()
        Exit Sub
Del_Err:
        MessageBox.Show(Err.Description, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Resume Next
    End Sub

End Class
