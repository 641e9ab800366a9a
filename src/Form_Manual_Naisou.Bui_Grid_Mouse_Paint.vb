' Handles the editing, right-click menu, row insertion and row-number painting for several
' DataGridView controls on the form. Grids 104 and 105 run the same cell-end-edit pipeline. It
' fills "*" cells from the row above, derives column 5 through Set_Kutai_keisuu, refreshes through
' Set_KoumokuToList_mas, checks text lengths, and finally recalculates with Calc_Keisan. Grids 101
' to 105 share ContextMenuStrip100, and its insert command picks the target grid from
' TabControl1.SelectedIndex rather than from the grid that was clicked. Each CellPainting handler
' replaces the default row header drawing with a 1-based row number.
Imports Es_Pro_2017.Module_Sharing_Addition

Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after a cell in grid 104 leaves edit mode. The steps run in a fixed order: fill "*"
    ''' cells from above, derive column 5, refresh the item list, warn about lengths, then
    ''' recalculate. The recalculation comes last so that Calc_Keisan sees the values copied or
    ''' derived earlier in this call.
    ''' </summary>
    Private Sub DataGridView104_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView104.CellEndEdit
        ' The grid, the event arguments and this handler itself are passed to Edit_On_New_Row.
        ' When it returns True, none of the copying, derivation, checks or recalculation below run
        ' for this edit.
        If Edit_On_New_Row(DataGridView104, e, AddressOf DataGridView104_CellEndEdit) Then Exit Sub

        ' Row 0 has no row above it to copy from, so a "*" typed there is left as it is.
        If DataGridView104.CurrentCellAddress.Y > 0 Then

            ' Column 0 acts as the row's key, so a "*" here means "repeat the whole row above". A
            ' "*" in any other column means "repeat just this cell".
            If DataGridView104.CurrentCellAddress.X = 0 Then
                ' Only the first character is tested, so "*abc" also triggers the copy, and the
                ' whole cell is then overwritten.
                If Mid(DataGridView104(DataGridView104.CurrentCellAddress.X, DataGridView104.CurrentCellAddress.Y).Value, 1, 1) = "*" Then

                    ' Copies columns 0 through HiroiGrid_Col_n inclusive from the row above.
                    ' Column 0 is copied first, so the "*" itself is replaced by the upper row's
                    ' key.
                    For yy As Short = 0 To HiroiGrid_Col_n Step 1
                        ' By the time yy reaches 4, column 0 already holds the upper row's value.
                        ' Column 4 is therefore skipped only when the row above has a blank column
                        ' 0. For example, if the row above has "" in column 0, columns 0 to 3 and
                        ' 5 onward are copied, and the current row keeps its own column 4.
                        If Len(Trim(DataGridView104(0, DataGridView104.CurrentCellAddress.Y).Value)) <= 0 And yy = 4 Then Continue For
                        ' The same row and column index is read from the row above, so cell values
                        ' are carried over position for position.
                        DataGridView104(yy, DataGridView104.CurrentCellAddress.Y).Value = DataGridView104(yy, DataGridView104.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            Else
                ' Single-cell form of the "*" shortcut: only the edited cell takes the value of
                ' the cell directly above it.
                If Mid(DataGridView104(DataGridView104.CurrentCellAddress.X, DataGridView104.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                    DataGridView104(DataGridView104.CurrentCellAddress.X, DataGridView104.CurrentCellAddress.Y).Value = DataGridView104(DataGridView104.CurrentCellAddress.X, DataGridView104.CurrentCellAddress.Y - 1).Value
                End If
            End If
        End If

        ' The derivation runs only for rows with a non-blank column 0. Rows with a blank column 0
        ' go to the length checks further down instead.
        If Len(Trim(DataGridView104(0, DataGridView104.CurrentCellAddress.Y).Value)) > 0 Then
            Dim boki1 As String = ""
            ' Passes the trimmed values of columns 0 to 4 of the current row, plus boki1 starting
            ' as an empty string.
            Set_Kutai_keisuu(Trim(DataGridView104(0, DataGridView104.CurrentCellAddress.Y).Value),
                             Trim(DataGridView104(1, DataGridView104.CurrentCellAddress.Y).Value),
                             Trim(DataGridView104(2, DataGridView104.CurrentCellAddress.Y).Value), Trim(DataGridView104(3, DataGridView104.CurrentCellAddress.Y).Value), Trim(DataGridView104(4, DataGridView104.CurrentCellAddress.Y).Value), boki1)
            ' Column 5 is written only when boki1 comes back non-blank, so an empty result leaves
            ' whatever column 5 already held.
            If Len(Trim(boki1)) > 0 Then DataGridView104(5, DataGridView104.CurrentCellAddress.Y).Value = boki1
        End If
        ' Called after every edit that gets past the early exit, whatever the row holds, so it
        ' runs after any "*" copy and column 5 update above.
        Set_KoumokuToList_mas()

        ' These length checks apply only to rows with a blank column 0. The limits differ by
        ' column: 26 for column 2, 65 for column 3 and 4 for column 4.
        If Len(Trim(DataGridView104(0, DataGridView104.CurrentCellAddress.Y).Value)) <= 0 Then
            If DataGridView104.CurrentCellAddress.X = 2 Then ' コメント欄長さ計算 
                ' The count from LenB is compared against the limit quoted in the message. The
                ' message only informs the user, and the over-long value stays in the cell.
                Dim moji As Short = LenB(Trim(DataGridView104(2, DataGridView104.CurrentCellAddress.Y).Value))
                If moji > 26 Then
                    smsg = "解説が半角<" & moji & ">文字です。max半角<26>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf DataGridView104.CurrentCellAddress.X = 3 Then
                ' For column 3, a value over 65 gets the same kind of warning. A value of zero or
                ' less clears the dependent cells instead.
                Dim moji As Short = LenB(Trim(DataGridView104(3, DataGridView104.CurrentCellAddress.Y).Value))
                If moji > 65 Then
                    smsg = "計算式が半角<" & moji & ">文字です。max半角<65>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf moji <= 0 Then
                    ' An empty column 3 clears columns 4, 5 and 6 of the same row, so no values
                    ' linked to an empty formula remain.
                    DataGridView104(4, DataGridView104.CurrentCellAddress.Y).Value = ""
                    DataGridView104(5, DataGridView104.CurrentCellAddress.Y).Value = ""
                    DataGridView104(6, DataGridView104.CurrentCellAddress.Y).Value = ""
                End If
            ElseIf DataGridView104.CurrentCellAddress.X = 4 Then
                ' Column 4 allows at most 4. As with the other columns, exceeding the limit only
                ' shows a message.
                Dim moji As Short = LenB(Trim(DataGridView104(4, DataGridView104.CurrentCellAddress.Y).Value))
                If moji > 4 Then
                    smsg = "代入変数が半角<" & moji & ">文字です。max半角<4>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
        ' Runs after every edit that gets past the early exit, including ones that triggered a
        ' warning, so a value that is too long is still used in the calculation.
        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' Same pipeline as DataGridView104_CellEndEdit, applied to grid 105. Any change to the copy
    ''' rules, column numbers or length limits has to be made in both handlers to keep the two grids
    ''' consistent.
    ''' </summary>
    Private Sub DataGridView105_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView105.CellEndEdit
        If Edit_On_New_Row(DataGridView105, e, AddressOf DataGridView105_CellEndEdit) Then Exit Sub
        If DataGridView105.CurrentCellAddress.Y > 0 Then

            If DataGridView105.CurrentCellAddress.X = 0 Then
                If Mid(DataGridView105(DataGridView105.CurrentCellAddress.X, DataGridView105.CurrentCellAddress.Y).Value, 1, 1) = "*" Then

                    ' Same whole-row copy as grid 104. It also uses HiroiGrid_Col_n, so both grids
                    ' must have at least that many columns.
                    For yy As Short = 0 To HiroiGrid_Col_n Step 1
                        If Len(Trim(DataGridView105(0, DataGridView105.CurrentCellAddress.Y).Value)) <= 0 And yy = 4 Then Continue For
                        DataGridView105(yy, DataGridView105.CurrentCellAddress.Y).Value = DataGridView105(yy, DataGridView105.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            Else
                If Mid(DataGridView105(DataGridView105.CurrentCellAddress.X, DataGridView105.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                    DataGridView105(DataGridView105.CurrentCellAddress.X, DataGridView105.CurrentCellAddress.Y).Value = DataGridView105(DataGridView105.CurrentCellAddress.X, DataGridView105.CurrentCellAddress.Y - 1).Value
                End If
            End If
        End If

        If Len(Trim(DataGridView105(0, DataGridView105.CurrentCellAddress.Y).Value)) > 0 Then
            Dim boki1 As String = ""
            ' Columns 0 to 4 feed Set_Kutai_keisuu in the same order as for grid 104.
            Set_Kutai_keisuu(Trim(DataGridView105(0, DataGridView105.CurrentCellAddress.Y).Value),
                             Trim(DataGridView105(1, DataGridView105.CurrentCellAddress.Y).Value),
                             Trim(DataGridView105(2, DataGridView105.CurrentCellAddress.Y).Value), Trim(DataGridView105(3, DataGridView105.CurrentCellAddress.Y).Value), Trim(DataGridView105(4, DataGridView105.CurrentCellAddress.Y).Value), boki1)
            If Len(Trim(boki1)) > 0 Then DataGridView105(5, DataGridView105.CurrentCellAddress.Y).Value = boki1
        End If
        Set_KoumokuToList_mas()
        ' Same blank-key length checks and empty-formula clearing as grid 104.
        If Len(Trim(DataGridView105(0, DataGridView105.CurrentCellAddress.Y).Value)) <= 0 Then
            If DataGridView105.CurrentCellAddress.X = 2 Then ' コメント欄長さ計算 
                Dim moji As Short = LenB(Trim(DataGridView105(2, DataGridView105.CurrentCellAddress.Y).Value))
                If moji > 26 Then
                    smsg = "解説が半角<" & moji & ">文字です。max半角<26>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf DataGridView105.CurrentCellAddress.X = 3 Then
                Dim moji As Short = LenB(Trim(DataGridView105(3, DataGridView105.CurrentCellAddress.Y).Value))
                If moji > 65 Then
                    smsg = "計算式が半角<" & moji & ">文字です。max半角<65>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf moji <= 0 Then
                    DataGridView105(4, DataGridView105.CurrentCellAddress.Y).Value = ""
                    DataGridView105(5, DataGridView105.CurrentCellAddress.Y).Value = ""
                    DataGridView105(6, DataGridView105.CurrentCellAddress.Y).Value = ""
                End If
            ElseIf DataGridView105.CurrentCellAddress.X = 4 Then
                Dim moji As Short = LenB(Trim(DataGridView105(4, DataGridView105.CurrentCellAddress.Y).Value))
                If moji > 4 Then
                    smsg = "代入変数が半角<" & moji & ">文字です。max半角<4>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' Opens the shared row context menu on right-click over grid 101. The four items are enabled
    ''' only when at least one cell is selected.
    ''' </summary>
    Private Sub DataGridView101_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView101.MouseUp
        ' Integer division scales the MouseButtons flag down. Right (&H200000) gives 2, Left
        ' (&H100000) gives 1, and Middle (&H400000) gives 4.
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' Only a right-button release opens the menu. Other buttons do nothing.
        If button = 2 Then '右クリックのとき
            ' Control.MousePosition is in screen coordinates, which is what
            ' ContextMenuStrip.Show(Point) expects, so no conversion from grid coordinates is
            ' needed.
            Dim Pointer As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            ' Counts selected cells rather than rows, so one selected cell enables all four items.
            If DataGridView101.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True

            End If

            ' The same ContextMenuStrip100 instance is shown for grids 101 to 105. Its commands do
            ' not know which grid opened it.
            ContextMenuStrip100.Show(Pointer)
        Else

        End If

    End Sub

    ''' <summary>
    ''' Same right-click behaviour as grid 101, but the enabled state comes from grid 102's
    ''' selection.
    ''' </summary>
    Private Sub DataGridView102_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView102.MouseUp
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If button = 2 Then '右クリックのとき
            Dim Pointer As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            If DataGridView102.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True

            End If

            ContextMenuStrip100.Show(Pointer)
        Else

        End If

    End Sub

    ''' <summary>
    ''' Same right-click behaviour, with the enabled state taken from grid 103.
    ''' </summary>
    Private Sub DataGridView103_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView103.MouseUp
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If button = 2 Then '右クリックのとき
            Dim Pointer As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            If DataGridView103.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True

            End If

            ContextMenuStrip100.Show(Pointer)
        Else

        End If

    End Sub

    ''' <summary>
    ''' Same right-click behaviour, with the enabled state taken from grid 104.
    ''' </summary>
    Private Sub DataGridView104_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView104.MouseUp
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If button = 2 Then '右クリックのとき
            Dim Pointer As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            If DataGridView104.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True

            End If

            ContextMenuStrip100.Show(Pointer)
        Else

        End If

    End Sub

    ''' <summary>
    ''' Same right-click behaviour, with the enabled state taken from grid 105.
    ''' </summary>
    Private Sub DataGridView105_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView105.MouseUp
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If button = 2 Then '右クリックのとき
            Dim Pointer As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            If DataGridView105.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True

            End If

            ContextMenuStrip100.Show(Pointer)
        Else

        End If

    End Sub

    ''' <summary>
    ''' Draws 1-based row numbers in grid 101's row headers in place of the default header content.
    ''' </summary>
    Private Sub DataGridView101_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView101.CellPainting
        ' A column index of -1 marks the row header, and a row index of -1 marks the column header
        ' row. Together these conditions exclude the top-left corner and the column headers.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            ' Paints the default background, border and selection state first, so the number is
            ' drawn on top of a normal-looking header.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim indexRect As Rectangle = e.CellBounds
            ' Shrinks the rectangle by 2 pixels on every side. For example, a 40x22 header gives a
            ' 36x18 text area, which keeps right-aligned digits off the border.
            indexRect.Inflate(-2, -2)

            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                            (e.RowIndex + 1).ToString(),
                            e.CellStyle.Font, indexRect,
                            e.CellStyle.ForeColor,
                            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            ' Marks the cell as painted, so the grid does not repaint the default header over the
            ' number.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same row-number painting as grid 101, applied to grid 102.
    ''' </summary>
    Private Sub DataGridView102_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView102.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                            (e.RowIndex + 1).ToString(),
                            e.CellStyle.Font, indexRect,
                            e.CellStyle.ForeColor,
                            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same row-number painting, applied to grid 103.
    ''' </summary>
    Private Sub DataGridView103_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView103.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                            (e.RowIndex + 1).ToString(),
                            e.CellStyle.Font, indexRect,
                            e.CellStyle.ForeColor,
                            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same row-number painting, applied to grid 104.
    ''' </summary>
    Private Sub DataGridView104_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView104.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                            (e.RowIndex + 1).ToString(),
                            e.CellStyle.Font, indexRect,
                            e.CellStyle.ForeColor,
                            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same row-number painting, applied to grid 105.
    ''' </summary>
    Private Sub DataGridView105_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView105.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                            (e.RowIndex + 1).ToString(),
                            e.CellStyle.Font, indexRect,
                            e.CellStyle.ForeColor,
                            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same row-number painting, applied to grid 301.
    ''' </summary>
    Private Sub DataGridView301_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                            (e.RowIndex + 1).ToString(),
                            e.CellStyle.Font, indexRect,
                            e.CellStyle.ForeColor,
                            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' After any cell in grid 401 is edited, the grid's colouring is refreshed before Put_401 runs.
    ''' No row or column checks are made here, unlike grids 104 and 105.
    ''' </summary>
    Private Sub DataGridView401_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView401.CellEndEdit
        Set_DataGridview401_Color()
        Put_401()
    End Sub

    ''' <summary>
    ''' Same row-number painting, applied to grid 401.
    ''' </summary>
    Private Sub DataGridView401_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView401.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                            (e.RowIndex + 1).ToString(),
                            e.CellStyle.Font, indexRect,
                            e.CellStyle.ForeColor,
                            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same row-number painting, applied to grid 501.
    ''' </summary>
    Private Sub DataGridView501_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView501.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                            (e.RowIndex + 1).ToString(),
                            e.CellStyle.Font, indexRect,
                            e.CellStyle.ForeColor,
                            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Inserts an empty row above the current row of the grid on the selected tab. The grid is
    ''' chosen by tab index, not by which grid opened the menu.
    ''' </summary>
    Private Sub 行追加100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加100ToolStripMenuItem.Click
        ' Tabs 0 to 4 map to grids 101 to 105 in order. Any other tab index falls through the
        ' Select Case, and nothing is inserted.
        Select Case TabControl1.SelectedIndex
            Case 0
                ' Rows.Insert at the current row's index places the new row there and pushes the
                ' current row down by one. It depends on CurrentCell being set on that grid.
                DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
            Case 1
                DataGridView102.Rows.Insert(DataGridView102.CurrentCell.RowIndex)
            Case 2
                DataGridView103.Rows.Insert(DataGridView103.CurrentCell.RowIndex)
            Case 3
                DataGridView104.Rows.Insert(DataGridView104.CurrentCell.RowIndex)
            Case 4
                DataGridView105.Rows.Insert(DataGridView105.CurrentCell.RowIndex)

        End Select

    End Sub

End Class
