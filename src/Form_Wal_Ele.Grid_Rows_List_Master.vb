' Handles row editing and master-list picking for two grids, DataGridView_Opn and
' DataGridView_Srt. Tool_pos ("Opn" or "Srt") picks which grid each context-menu action acts on.
' Copy and delete fill the shared buffer HiroiGrid_Select_y and its count HiroiGrid_Select_n, and
' paste inserts from that buffer, so a copy or delete must run before paste has anything to
' insert. Set_List_master fills List_mas from one of three master tables chosen by master_nam.
' List_mas_Click writes the picked entry, plus details looked up from the same tables or from a
' data file, into the current grid row. Paste, delete and each list click with a selection end by
' calling Put_data.
Partial Public Class Form_Wal_Ele
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the 1-based row number in each row header. A negative column index means the header
    ''' cell, and RowIndex &gt;= 0 leaves out the column-header row. The default parts are painted
    ''' first, then the text is right-aligned inside bounds shrunk by 2 pixels on each side. Handled
    ''' stops the grid from painting over it, so for RowIndex 0 the header shows "1".
    ''' </summary>
    Private Sub DataGridView_Opn_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView_Opn.CellPainting

        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rect As Rectangle = e.CellBounds
            rect.Inflate(-2, -2)
            TextRenderer.DrawText( _
                e.Graphics, _
                (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, _
                rect, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter _
            )
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same row-number header painting as for the Opn grid, applied to DataGridView_Srt.
    ''' </summary>
    Private Sub DataGridView_Srt_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView_Srt.CellPainting

        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rect As Rectangle = e.CellBounds
            rect.Inflate(-2, -2)
            TextRenderer.DrawText( _
                e.Graphics, _
                (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, _
                rect, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter _
            )
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Inserts one empty row at the current cell's row of the grid picked by Tool_pos, pushing that
    ''' row and those below it down by one. Any other Tool_pos value does nothing.
    ''' </summary>
    Private Sub 行追加100ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行追加100ToolStripMenuItem.Click

        Select Case Tool_pos
            Case "Opn"
                With DataGridView_Opn
                    .Rows.Insert(DataGridView_Opn.CurrentCell.RowIndex)
                End With
            Case "Srt"
                With DataGridView_Srt
                    .Rows.Insert(DataGridView_Srt.CurrentCell.RowIndex)
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Copies the selected rows of the grid picked by Tool_pos into the shared buffer without
    ''' changing the grid.
    ''' </summary>
    Private Sub 行コピー100ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行コピー100ToolStripMenuItem.Click

        Dim r As DataGridViewRow
        Dim colY As Short
        Dim rowY As Short

        Select Case Tool_pos
            Case "Opn"
                With DataGridView_Opn
                    ' The selected-row count sizes the buffer and tells paste how many buffer rows
                    ' to insert.
                    HiroiGrid_Select_n = .Rows.GetRowCount(DataGridViewElementStates.Selected)
                End With
            Case "Srt"
                With DataGridView_Srt
                    HiroiGrid_Select_n = .Rows.GetRowCount(DataGridViewElementStates.Selected)
                End With
        End Select

        ' The buffer is indexed (column, row) and sized by DataGrid_Col_max_n, which is used for
        ' both grids. ReDim without Preserve discards any earlier copy or delete.
        ReDim HiroiGrid_Select_y(DataGrid_Col_max_n, HiroiGrid_Select_n)

        rowY = 0
        Select Case Tool_pos
            Case "Opn"
                With DataGridView_Opn
                    ' Rows are stored in the order SelectedRows enumerates them, and every column
                    ' from 0 to Grid_Opn_Col_n inclusive is copied.
                    For Each r In .SelectedRows
                        For colY = 0 To Grid_Opn_Col_n
                            HiroiGrid_Select_y(colY, rowY) = .Item(colY, r.Index).Value
                        Next
                        rowY = rowY + 1
                    Next
                End With
            Case "Srt"
                With DataGridView_Srt
                    For Each r In .SelectedRows
                        For colY = 0 To Grid_Srt_Col_n
                            HiroiGrid_Select_y(colY, rowY) = .Item(colY, r.Index).Value
                        Next
                        rowY = rowY + 1
                    Next
                End With
        End Select
    End Sub

    Private Sub 行貼付け101ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行貼付け100ToolStripMenuItem.Click

        ' A count of zero or less means nothing has been copied or deleted yet, so the user is
        ' told and nothing is inserted.
        If HiroiGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, _
                                MessageBoxIcon.Question)

        ' Only Yes goes on; No and Cancel both leave the grid unchanged. The MessageBox result is
        ' compared with MsgBoxResult.Yes, which has the same numeric value as DialogResult.Yes.
        If ans = MsgBoxResult.Yes Then
            Dim ColY As Short
            Dim RowY As Integer

            RowY = 0
            Select Case Tool_pos
                Case "Opn"
                    ' Pasting starts at the current cell's row, and rows from there down are
                    ' pushed below the pasted block.
                    RowY = DataGridView_Opn.CurrentCell.RowIndex
                Case "Srt"
                    RowY = DataGridView_Srt.CurrentCell.RowIndex
            End Select

            ' Buffer rows are taken from last to first, each inserted at RowY, which then moves
            ' down one. With 3 buffered rows and a current row of 5, buffer row 2 lands at 5, row
            ' 1 at 6 and row 0 at 7, and the former row 5 ends at 8.
            For A As Short = HiroiGrid_Select_n - 1 To 0 Step -1
                Select Case Tool_pos
                    Case "Opn"
                        With DataGridView_Opn
                            .Rows.Insert(RowY)
                            For ColY = 0 To Grid_Opn_Col_n
                                .Item(ColY, RowY).Value = HiroiGrid_Select_y(ColY, A)
                            Next
                        End With
                    Case "Srt"
                        With DataGridView_Srt
                            .Rows.Insert(RowY)
                            For ColY = 0 To Grid_Srt_Col_n
                                .Item(ColY, RowY).Value = HiroiGrid_Select_y(ColY, A)
                            Next
                        End With
                End Select
                RowY = RowY + 1
            Next A

            Put_data()

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    Private Sub 行削除100ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行削除100ToolStripMenuItem.Click

        ' After confirmation, each selected row is saved into the buffer before it is removed, so
        ' a later paste can put the deleted rows back.
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, _
                                MessageBoxIcon.Question)

        If ans = MsgBoxResult.Yes Then
            Dim r As DataGridViewRow
            Dim colY As Integer
            Dim rowY As Integer

            Select Case Tool_pos
                Case "Opn"
                    With DataGridView_Opn
                        HiroiGrid_Select_n = .Rows.GetRowCount(DataGridViewElementStates.Selected)
                    End With
                Case "Srt"
                    With DataGridView_Srt
                        HiroiGrid_Select_n = .Rows.GetRowCount(DataGridViewElementStates.Selected)
                    End With
            End Select

            ReDim HiroiGrid_Select_y(DataGrid_Col_max_n, HiroiGrid_Select_n)

            rowY = 0

            Select Case Tool_pos
                Case "Opn"
                    With DataGridView_Opn
                        For Each r In .SelectedRows
                            ' The grid's new-row placeholder is skipped, so it is neither saved
                            ' nor counted.
                            If r.IsNewRow Then Continue For
                            For colY = 0 To Grid_Opn_Col_n
                                HiroiGrid_Select_y(colY, rowY) = .Item(colY, r.Index).Value
                            Next
                            rowY = rowY + 1
                            .Rows.Remove(.Rows(r.Index))
                        Next
                    End With
                Case "Srt"
                    With DataGridView_Srt
                        For Each r In .SelectedRows
                            If r.IsNewRow Then Continue For
                            For colY = 0 To Grid_Srt_Col_n
                                HiroiGrid_Select_y(colY, rowY) = .Item(colY, r.Index).Value
                            Next
                            rowY = rowY + 1
                            .Rows.Remove(.Rows(r.Index))
                        Next
                    End With
            End Select
            ' The count is reset to the rows actually saved, which is smaller than the selected
            ' count when the placeholder was selected. Paste then inserts only real rows.
            HiroiGrid_Select_n = rowY

            Put_data()

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds List_mas from the master table whose label occurs in master_nam, skipping entries
    ''' whose key trims to empty. The tests run in order, and the "壁ｽﾘｯﾄ" test must come before the
    ''' "壁" test because any name containing the first also contains the second.
    ''' </summary>
    Private Sub Set_List_master()
        Dim a As Short = 0
        Dim b As Integer = 99
        Dim wpl_lst_str As String = ""

        ' Sorting is turned off so list positions follow table order.
        List_mas.Sorted = False
        List_mas.Items.Clear()
        If InStr(1, master_nam, "建具記号") Then
            For a = 0 To Tategu_n
                If Len(Trim(Tategu_Kig(a))) > 0 Then
                    Dim tategu_kig_w, tategu_kei_w, tategu_w0_w, tategu_h0_w As String

                    ' The key is passed to FixStr with width 10, matching the 10 characters
                    ' List_mas_Click takes from the left of a picked item to recover the key.
                    tategu_kig_w = FixStr(Trim(Tategu_Kig(a)), 10)
                    If Len(Trim(Tategu_Kei(a))) <= 0 Then
                        tategu_kei_w = "　　　"
                    Else
                        tategu_kei_w = FixStr(Trim(Tategu_Kei(a)), 6)
                    End If
                    ' Sizes are scaled by 1000 before display: a stored 0.9 becomes 900, and text
                    ' Val cannot read becomes 0.
                    tategu_w0_w = FixStr(Val(Tategu_w0(a)) * 1000, 5)
                    tategu_h0_w = FixStr(Val(Tategu_h0(a)) * 1000, 5)

                    List_mas.Items.Add(tategu_kig_w & tategu_kei_w & " " & tategu_w0_w & "×" & tategu_h0_w)
                Else
                End If
            Next
        ElseIf InStr(1, master_nam, "壁ｽﾘｯﾄ") Then
            For a = 0 To srt_n
                If Len(Trim(srt_kom(a))) > 0 Then
                    ' Slit entries join four fields with "__". List_mas_Click builds the same
                    ' joined string from each data-file line to find the matching record.
                    wpl_lst_str = srt_kom(a) & "__" & srt_wpl(a) & "__" & srt_ich(a) & "__" & srt_www(a)
                    List_mas.Items.Add(wpl_lst_str)
                Else
                End If
            Next

        ElseIf InStr(1, master_nam, "壁") Then
            For a = 0 To Wpl_n
                If Len(Trim(Wpl_fu(a))) > 0 Then
                    Dim wpl_fu_w As String
                    Dim wpl_at_w As String
                    wpl_fu_w = FixStr(Trim(Wpl_fu(a)), 10)
                    wpl_at_w = FixStr(Trim(Wpl_at(a)), 4)

                    List_mas.Items.Add(wpl_fu_w & wpl_at_w)
                    ' List_no_Up is called with the current bfu, wpl and Combo_Typ text once for
                    ' each non-empty wall entry added.
                    List_no_Up(bfu.Text, wpl.Text, Combo_Typ.Text, "")
                Else
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Copies the picked master entry into its target: the whole trimmed item text for slits, or
    ''' the first 10 characters trimmed as the key for wall boards and opening symbols.
    ''' </summary>
    Private Sub List_mas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_mas.Click

        If List_mas.SelectedIndex < 0 Then Exit Sub

        Dim E_Master_KOU, E_Master_KEY As String
        Dim WRK_POS As Integer

        E_Master_KOU = Trim(List_mas.Items(List_mas.SelectedIndex))
        E_Master_KEY = Trim(Strings.Left(List_mas.Items(List_mas.SelectedIndex), 10))
        WRK_POS = List_mas.SelectedIndex

        ' The wall-board test is an exact match, unlike the InStr tests used when filling the
        ' list.
        If master_nam = "壁板" Then
            wpl.Text = E_Master_KEY
            List_no_Up(bfu.Text, wpl.Text, Combo_Typ.Text, "")
        ElseIf master_nam = "壁ｽﾘｯﾄ" Then
            ' When the current row is the new-row placeholder, a real row is added first. The
            ' stored row index is then set to the added row.
            If DataGridView_Srt.CurrentRow.IsNewRow Then
                Grid_Srt_Cell_Y = DataGridView_Srt.Rows.Add()
            End If
            DataGridView_Srt.Item(0, Grid_Srt_Cell_Y).Value = E_Master_KOU

            Dim wrk_str As String = ""
            Dim wrk_n As Short = 20
            Dim wrk_y(wrk_n) As Object
            Dim ElementDat As String = Data_Dir & "\" & "Srt_Ele_Lst.dat"
            ' The data file is read only when it exists and is not empty; otherwise only column 0
            ' is filled. Dir returns an empty string for a missing path.
            If Len(Dir(ElementDat)) > 0 Then
                If FileLen(ElementDat) > 0 Then
                    ' File number 1 is fixed, and FileClose(1) below releases it whether the loop
                    ' ends at end of file or at a match.
                    FileOpen(1, ElementDat, OpenMode.Input)

                    Do While Not EOF(1)
                        wrk_str = LineInput(1)
                        ReDim wrk_y(wrk_n)
                        Line_Analysis_IO(wrk_str, wrk_y, wrk_n)
                        ' A line matches when its first four fields, joined with "__", equal
                        ' column 0. Only the first matching line is used, and its fields 2 to 10
                        ' fill columns 1 and 5 to 12.
                        If (wrk_y(0) & "__" & wrk_y(1) & "__" & wrk_y(2) & "__" & wrk_y(3)) = _
                            DataGridView_Srt.Item(0, Grid_Srt_Cell_Y).Value Then

                            DataGridView_Srt.Item(1, Grid_Srt_Cell_Y).Value = wrk_y(2)
                            DataGridView_Srt.Item(5, Grid_Srt_Cell_Y).Value = wrk_y(3)
                            DataGridView_Srt.Item(6, Grid_Srt_Cell_Y).Value = wrk_y(4)
                            DataGridView_Srt.Item(7, Grid_Srt_Cell_Y).Value = wrk_y(5)
                            DataGridView_Srt.Item(8, Grid_Srt_Cell_Y).Value = wrk_y(6)
                            DataGridView_Srt.Item(9, Grid_Srt_Cell_Y).Value = wrk_y(7)
                            DataGridView_Srt.Item(10, Grid_Srt_Cell_Y).Value = wrk_y(8)
                            DataGridView_Srt.Item(11, Grid_Srt_Cell_Y).Value = wrk_y(9)
                            DataGridView_Srt.Item(12, Grid_Srt_Cell_Y).Value = wrk_y(10)
                            Exit Do
                        End If
                    Loop
                    FileClose(1)
                End If
            End If
        ElseIf InStr(1, master_nam, "建具記号") Then
            ' When the placeholder row is current, a real row is added and both Grid_Opn_Cell_Y
            ' and master_pos step back by one, never below 0. master_pos is the row that receives
            ' the values.
            If DataGridView_Opn.CurrentRow.IsNewRow Then
                DataGridView_Opn.Rows.Add()
                If Grid_Opn_Cell_Y > 0 Then
                    Grid_Opn_Cell_Y -= 1
                End If
                If master_pos > 0 Then
                    master_pos -= 1
                End If
            End If

            DataGridView_Opn.Item(0, master_pos).Value = E_Master_KEY

            ' Only the first symbol whose trimmed value equals the key is used. Each dimension is
            ' scaled by 1000 into columns 4 to 10, and a blank source leaves the cell as an empty
            ' string rather than 0.
            For i_nn As Short = 0 To Tategu_n
                If Trim(Tategu_Kig(i_nn)) = E_Master_KEY Then
                    If Len(Trim(Tategu_Kei(i_nn))) > 0 Then
                        DataGridView_Opn.Item(1, master_pos).Value = Tategu_Kei(i_nn)
                    Else
                        DataGridView_Opn.Item(1, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_w0(i_nn))) > 0 Then
                        DataGridView_Opn.Item(4, master_pos).Value = Val(Tategu_w0(i_nn)) * 1000
                    Else
                        DataGridView_Opn.Item(4, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_h0(i_nn))) > 0 Then
                        DataGridView_Opn.Item(5, master_pos).Value = Val(Tategu_h0(i_nn)) * 1000
                    Else
                        DataGridView_Opn.Item(5, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_kh(i_nn))) > 0 Then
                        DataGridView_Opn.Item(6, master_pos).Value = Val(Tategu_kh(i_nn)) * 1000
                    Else
                        DataGridView_Opn.Item(6, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_dw(i_nn))) > 0 Then
                        DataGridView_Opn.Item(7, master_pos).Value = Val(Tategu_dw(i_nn)) * 1000
                    Else
                        DataGridView_Opn.Item(7, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_dw2(i_nn))) > 0 Then
                        DataGridView_Opn.Item(8, master_pos).Value = Val(Tategu_dw2(i_nn)) * 1000
                    Else
                        DataGridView_Opn.Item(8, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_ww(i_nn))) > 0 Then
                        DataGridView_Opn.Item(9, master_pos).Value = Val(Tategu_ww(i_nn)) * 1000
                    Else
                        DataGridView_Opn.Item(9, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_wh(i_nn))) > 0 Then
                        DataGridView_Opn.Item(10, master_pos).Value = Val(Tategu_wh(i_nn)) * 1000
                    Else
                        DataGridView_Opn.Item(10, master_pos).Value = ""
                    End If
                    Exit For
                End If
            Next i_nn

        End If
        ' Put_data runs after every branch, including when master_nam matches none of them.
        Put_data()
    End Sub

End Class
