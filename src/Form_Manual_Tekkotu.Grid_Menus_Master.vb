' Handles the menu commands and buttons for the form's grids. Grid 101 rows can be marked,
' inserted, copied, pasted and deleted. Grid 301 has the same row edits plus loading and saving a
' master file, and grid 501 has insert and copy. Copying or deleting on grid 101 fills the shared
' buffer Module_Sharing_Addition.RckutaiGrid_Select_y and its row count RckutaiGrid_Select_n,
' which the grid 101 and grid 201 paste handlers then read, so a copy or delete must come before
' either paste. Grids 301 and 501 use their own form-level buffers in the same way. CellEnter
' handlers record the current cell, and the grid 201 paste and clear commands act on that recorded
' row.
Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each selected row whose column 7 has text, this adds or removes a leading "×" mark and
    ''' recolours the row. Adding the mark paints every column gray, and removing it applies the
    ''' fixed per-column colours. For example, "A" becomes "×A" and "×A" goes back to "A". Rows with
    ''' a blank column 7 are skipped entirely and keep their colours.
    ''' </summary>
    Private Sub Onoff101ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Onoff101ToolStripMenuItem.Click
        'ｸﾞﾘｯﾄﾞ101の予約宣言
        For Each r As DataGridViewRow In DataGridView101.SelectedRows
            ' The current cell moves onto each processed row in turn, so after the loop it sits on
            ' the last selected row that was visited.
            DataGridView101.CurrentCell = DataGridView101.Item(0, r.Index)
            If Len(Trim(DataGridView101.Item(7, r.Index).Value)) > 0 Then
                If Mid(DataGridView101.Item(7, r.Index).Value, 1, 1) = "×" Then
                    ' The length test uses the trimmed value, so a "×" followed only by spaces
                    ' becomes an empty string instead of leaving the spaces behind.
                    If Len(Trim(DataGridView101.Item(7, r.Index).Value)) > 1 Then
                        DataGridView101.Item(7, r.Index).Value = Mid(DataGridView101.Item(7, r.Index).Value, 2)
                    Else
                        DataGridView101.Item(7, r.Index).Value = ""
                    End If
                    'ｸﾞﾘｯﾄﾞ101のカラー更新
                    For c As Int32 = 0 To Grid101_Col_n
                        ' Unmarking repaints the row from this fixed per-column table rather than
                        ' restoring any earlier per-cell colour, so other custom colours on the
                        ' row are replaced.
                        Select Case c
                            Case 1
                                DataGridView101.Item(c, r.Index).Style.BackColor = Color.LightGreen
                            Case 2, 8
                                DataGridView101.Item(c, r.Index).Style.BackColor = Color.LightCyan
                            Case Is = 6, 9, 10
                                DataGridView101.Item(c, r.Index).Style.BackColor = Color.LightYellow
                            Case Else
                                DataGridView101.Item(c, r.Index).Style.BackColor = Color.White
                        End Select
                    Next c
                Else
                    DataGridView101.Item(7, r.Index).Value = "×" & DataGridView101.Item(7, r.Index).Value
                    'ｸﾞﾘｯﾄﾞ101のカラー更新
                    For c As Int32 = 0 To Grid101_Col_n
                        DataGridView101.Item(c, r.Index).Style.BackColor = Color.LightGray
                    Next c
                End If
                ' Both calls run inside the row loop, so toggling N rows recalculates and writes N
                ' times, once after each row changes.
                Call Calc_Keisan() 'ｶﾗｰ別集計処理
                Call Put_data() 'ｸﾞﾘｯﾄﾞのﾃﾞｰﾀをﾌｧｲﾙに書き込む
            End If
        Next
    End Sub


    ''' <summary>
    ''' Draws a 1-based row number in each row header. A negative column index means the header
    ''' column, and RowIndex &gt;= 0 excludes the top-left corner cell. The default parts are
    ''' painted first, and then the number is drawn right-aligned inside bounds shrunk by 2 pixels.
    ''' Setting Handled stops the grid from painting over the number. For example, row index 0 shows
    ''' "1".
    ''' </summary>
    Private Sub DataGridView101_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView101.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rctHeader As Rectangle = e.CellBounds
            rctHeader.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, _
            rctHeader, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Draws the same 1-based row numbers in the row headers of grid 301.
    ''' </summary>
    Private Sub DataGridView301_CellPainting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rctHeader As Rectangle = e.CellBounds
            rctHeader.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, _
            rctHeader, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Draws the same 1-based row numbers in the row headers of grid 501.
    ''' </summary>
    Private Sub DataGridView501_CellPainting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView501.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rctHeader As Rectangle = e.CellBounds
            rctHeader.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, _
            rctHeader, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If
    End Sub

    '***************************************************************************************************
    Private Sub 行追加100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加100ToolStripMenuItem.Click
        ' Inserts one blank row at the current row's index, pushing that row down. This only
        ' happens while the first tab is selected, and it needs a current cell to exist.
        Select Case TabControl1.SelectedIndex
            Case 0
                DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex, 1)
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' 選択行列ｺﾋﾟー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 行コピー100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー100ToolStripMenuItem.Click
        ' Copies the selected rows of grid 101 into the shared buffer for a later paste into grid
        ' 101 or grid 201. Before copying, it refuses when every cell of every selected row is
        ' blank. Rows are stored in SelectedRows order, with k counting from 0.
        Dim j As Int16
        Dim k As Int16 = 0
        Dim Kaigyo_flg As Boolean = False
        Select Case TabControl1.SelectedIndex
            Case 0
                For Each r As DataGridViewRow In DataGridView101.SelectedRows
                    For j = 0 To Grid101_Col_n
                        ' The scan stops at the first non-blank cell in any selected row, and
                        ' Kaigyo_flg then breaks the outer loop too, so one row with content is
                        ' enough to accept the selection.
                        If Len(Trim(DataGridView101.Item(j, r.Index).Value)) > 0 Then  '空行はスキップする
                            Kaigyo_flg = True
                            Exit For
                        End If
                    Next
                    If Kaigyo_flg = True Then Exit For
                Next
                If Kaigyo_flg = False Then
                    ans = MessageBox.Show("ｺﾋﾟｰ元が空白です。" & " 処理を中止します。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
        End Select

        Select Case TabControl1.SelectedIndex
            Case 0  '含有表
                ' The count is only refreshed on the first tab; on other tabs the previous count
                ' remains while the buffer is still re-dimensioned.
                Module_Sharing_Addition.RckutaiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        End Select
        ' The buffer is sized RckutaiGrid_Col_n+1 columns by Select_n+1 rows, so RckutaiGrid_Col_n
        ' must be at least Grid101_Col_n for the copy loop to fit.
        ReDim Module_Sharing_Addition.RckutaiGrid_Select_y(Module_Sharing_Addition.RckutaiGrid_Col_n, Module_Sharing_Addition.RckutaiGrid_Select_n)
        Select Case TabControl1.SelectedIndex
            Case 0  '含有表
                For Each r As DataGridViewRow In DataGridView101.SelectedRows
                    For j = 0 To Grid101_Col_n
                        ' Column 8 is skipped, so its slot keeps whatever ReDim left there rather
                        ' than the row's value.
                        If j <> 8 Then  '内訳ｶﾗｰは除く 01.22
                            Module_Sharing_Addition.RckutaiGrid_Select_y(j, k) = DataGridView101.Item(j, r.Index).Value
                        End If
                    Next
                    k = k + 1
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Inserts the buffered rows at the current row of grid 101, with nothing asked of the user. It
    ''' then calls Calc_Keisan once after all rows are placed.
    ''' </summary>
    Private Sub 行貼付け101ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け100ToolStripMenuItem.Click
        Dim i, j As Int16

        If Not (Module_Sharing_Addition.RckutaiGrid_Select_n > 0) Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        Dim k As Int32 = 0
        Select Case TabControl1.SelectedIndex
            Case 0  '含有表
                k = DataGridView101.CurrentCell.RowIndex
        End Select

        ' Because the buffer is walked backwards while k moves down, the last buffered row lands
        ' on top. For example, with 2 buffered rows and current row 5, buffer row 1 goes to row 5,
        ' buffer row 0 goes to row 6, and the old row 5 ends up at row 7.
        For j = Module_Sharing_Addition.RckutaiGrid_Select_n - 1 To 0 Step -1
            Select Case TabControl1.SelectedIndex
                Case 0  '含有表
                    DataGridView101.Rows.Insert(k, 1)
                    For i = 0 To Grid101_Col_n
                        DataGridView101.Item(i, k).Value = Module_Sharing_Addition.RckutaiGrid_Select_y(i, j)
                    Next
            End Select
            k = k + 1
        Next j
        Call Calc_Keisan() 'ｶﾗｰ別集計処理
    End Sub
    ''' <summary>
    ''' This is a cut. After a Yes answer, each selected row is saved into the shared buffer and
    ''' then removed, so the deleted rows can be pasted back later. Both No and Cancel leave without
    ''' changes.
    ''' </summary>
    Private Sub 行削除100ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除100ToolStripMenuItem.Click
        Dim j As Int32
        Dim k As Int32 = 0

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans <> MsgBoxResult.Yes Then Exit Sub
        Select Case TabControl1.SelectedIndex
            Case 0  '含有表
                Module_Sharing_Addition.RckutaiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        End Select

        ReDim Module_Sharing_Addition.RckutaiGrid_Select_y(Module_Sharing_Addition.RckutaiGrid_Col_n, Module_Sharing_Addition.RckutaiGrid_Select_n) '内訳の最大数で再定義する

        Select Case TabControl1.SelectedIndex
            Case 0  '含有表
                ' From here on, a runtime error in the copy-and-remove loop does not stop the
                ' handler; execution continues with the next statement.
                On Error Resume Next
                For Each r As DataGridViewRow In DataGridView101.SelectedRows
                    For j = 0 To Grid101_Col_n
                        Module_Sharing_Addition.RckutaiGrid_Select_y(j, k) = DataGridView101.Item(j, r.Index).Value
                    Next
                    k = k + 1
                    DataGridView101.Rows.Remove(DataGridView101.Rows(r.Index))
                Next
        End Select
        Call Calc_Keisan() 'ｶﾗｰ別集計処理
    End Sub

    '***************************************************************************************************
    Private Sub DataGridView201_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView201.MouseUp
        ' The button value is divided by &H100000, so the Right button value &H200000 gives 2 and
        ' Left gives 1. Only a right-button release opens the menu. The menu appears at the screen
        ' mouse position, with paste and clear enabled only when at least one cell is selected.
        Dim eventButton As Int16 = eventArgs.Button \ &H100000
        Dim eventKeyboard As Int16 = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If eventButton = 2 Then
            Dim p As System.Drawing.Point = System.Windows.Forms.Control.MousePosition
            If DataGridView201.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                '行貼付け、行クリア装置 
                行貼付201ToolStripMenuItem.Enabled = False
                行ｸﾘｱ201ToolStripMenuItem.Enabled = False
            Else
                '行貼付け、行クリア装置
                行貼付201ToolStripMenuItem.Enabled = True
                行ｸﾘｱ201ToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip201.Show(p)
        End If
    End Sub

    ''' <summary>
    ''' Pastes only the first buffered row into the recorded row of grid 201, however many rows were
    ''' copied. Cells 0 to Search_Col_n-1 take the same buffer columns, and cell Search_Col_n takes
    ''' buffer column Grid101_Col_n. For example, with Search_Col_n = 3, cells 0–2 get buffer
    ''' columns 0–2 and cell 3 gets the last grid 101 column.
    ''' </summary>
    Private Sub 行貼付201ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付201ToolStripMenuItem.Click
        Dim i As Int16

        If Module_Sharing_Addition.RckutaiGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' Only rows 0 and 1 of grid 201 are accepted, and the row comes from the last CellEnter
        ' rather than from the selection.
        If DataGrid201_Cell_Y < 0 Or DataGrid201_Cell_Y > 1 Then
            smsg = "<貼付行>が不正です。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付ます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only a Yes answer writes anything; Cancel falls through and leaves the row unchanged.
        If ans = MsgBoxResult.Yes Then
            For i = 0 To Search_Col_n - 1
                DataGridView201.Item(i, DataGrid201_Cell_Y).Value = Module_Sharing_Addition.RckutaiGrid_Select_y(i, 0)
            Next i
            DataGridView201.Item(Search_Col_n, DataGrid201_Cell_Y).Value = Module_Sharing_Addition.RckutaiGrid_Select_y(Grid101_Col_n, 0)
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Blanks columns 0 through Search_Col_n of the recorded grid 201 row after a Yes answer. It
    ''' uses the same 0-or-1 row check as paste.
    ''' </summary>
    Private Sub 行ｸﾘｱ付201ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行ｸﾘｱ201ToolStripMenuItem.Click
        Dim i As Int16
        If DataGrid201_Cell_Y < 0 Or DataGrid201_Cell_Y > 1 Then
            smsg = "<ｸﾘｱ行>が不正です。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        smsg = "<行をｸﾘｱ>します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            For i = 0 To Search_Col_n
                DataGridView201.Item(i, DataGrid201_Cell_Y).Value = ""
            Next i
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Records the last entered cell so that the paste and clear menu items know which grid 201 row
    ''' to act on.
    ''' </summary>
    Private Sub DataGridView201_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView201.CellEnter
        DataGrid201_Cell_X = DataGridView201.CurrentCellAddress.X
        DataGrid201_Cell_Y = DataGridView201.CurrentCellAddress.Y
    End Sub

    ''' <summary>
    ''' Inserts one blank row at the current row of grid 301. The context menu disables this command
    ''' when nothing is selected.
    ''' </summary>
    Private Sub 行追加301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加301ToolStripMenuItem.Click
        DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex, 1)
    End Sub
    ''' <summary>
    ''' 選択行列ｺﾋﾟー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 行コピー301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        ' Copies every column of the selected grid 301 rows into DataGrid301_Select_y, in
        ' SelectedRows order. Unlike the grid 101 copy, it does not check for blank rows or skip
        ' any column.
        Dim i As Int16
        Dim j As Int16 = 0
        DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)

        For Each r As DataGridViewRow In DataGridView301.SelectedRows
            For i = 0 To Grid301_Col_n
                DataGrid301_Select_y(i, j) = DataGridView301.Item(i, r.Index).Value
            Next
            j = j + 1
        Next
    End Sub
    ''' <summary>
    ''' Inserts the buffered grid 301 rows at the current row after a Yes answer. Rows land in the
    ''' same reversed order as the grid 101 paste, and no recalculation follows.
    ''' </summary>
    Private Sub 行貼付け301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け301ToolStripMenuItem.Click
        Dim i, j As Int16
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Dim k As Int32 = 0

            k = DataGridView301.CurrentCell.RowIndex

            For j = DataGrid301_Select_n - 1 To 0 Step -1
                DataGridView301.Rows.Insert(k, 1)
                For i = 0 To Grid301_Col_n
                    DataGridView301.Item(i, k).Value = DataGrid301_Select_y(i, j)
                Next
                k = k + 1
            Next j
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This is a cut for grid 301 with the same save-then-remove pattern as grid 101. It runs only
    ''' on Yes, and Cancel simply reaches the end of the handler.
    ''' </summary>
    Private Sub 行削除301ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除301ToolStripMenuItem.Click
        Dim j As Int32
        Dim k As Int32 = 0
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
            On Error Resume Next
            For Each r As DataGridViewRow In DataGridView301.SelectedRows
                For j = 0 To Grid301_Col_n
                    DataGrid301_Select_y(j, k) = DataGridView301.Item(j, r.Index).Value
                Next
                k = k + 1
                DataGridView301.Rows.Remove(DataGridView301.Rows(r.Index))
            Next
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub
    '***************************************************************************************************
    Private Sub DataGridView301_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView301.MouseUp
        ' Uses the same right-button test as grid 201. With no selected cell, add, copy, paste and
        ' delete are all disabled, even when the buffer still holds rows.
        Dim eventButton As Int16 = eventArgs.Button \ &H100000
        Dim eventKeyboard As Int16 = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If eventButton = 2 Then
            Dim p As System.Drawing.Point = System.Windows.Forms.Control.MousePosition
            If DataGridView301.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                '行追加、行コピー、行貼付け、行クリア装置
                行追加301ToolStripMenuItem.Enabled = False
                行コピー301ToolStripMenuItem.Enabled = False
                行貼付け301ToolStripMenuItem.Enabled = False
                行削除301ToolStripMenuItem.Enabled = False
            Else
                '行追加、行コピー、行貼付け、行クリア装置
                行追加301ToolStripMenuItem.Enabled = True
                行コピー301ToolStripMenuItem.Enabled = True
                行貼付け301ToolStripMenuItem.Enabled = True
                行削除301ToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip301.Show(p)
        End If
    End Sub
    ''' <summary>
    ''' Keeps the column and row of the cell last entered in grid 301.
    ''' </summary>
    Private Sub DataGridView301_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y
    End Sub

    ''' <summary>
    ''' Loads the master file chosen in ComboBox_mas into grid 301. The combo text is matched
    ''' against mas_koz_name(0..mas_koz_n), and the matching mas_koz_file entry is joined to
    ''' Data_Dir. The file must exist and be non-empty, and the user must answer Yes, before the
    ''' grid is cleared and reloaded.
    ''' </summary>
    Private Sub Button_Mas_Get_Click(sender As Object, e As EventArgs) Handles Button_Mas_Get.Click
        Dim fname As String = ""
        Dim i As Int16 = 0
        Dim j, k As Int16

        If Len(Trim(ComboBox_mas.Text)) <= 0 Then
            smsg = "<ﾏｽﾀｰの種類>が選択されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        For j = 0 To Module_Sharing_Addition.mas_koz_n
            If Trim(ComboBox_mas.Text) = Module_Sharing_Addition.mas_koz_name(j) Then
                fname = Module_Sharing_Element_Add.Data_Dir & "\" & Module_Sharing_Addition.mas_koz_file(j)
                Exit For
            End If
        Next
        If Len(Dir(fname, FileAttribute.Normal)) <= 0 Then
            smsg = "<" & fname & ">が見あたりません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        If FileLen(fname) <= 0 Then
            smsg = "<" & fname & ">ﾌｧｲﾙｻｲｽﾞがｾﾞﾛです。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        smsg = "<" & fname & ">を読込みます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DataGridView301.Rows.Clear()
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If
        'ﾌｧｲﾙがあったらｸﾘｱし読込
        DataGridView301.Rows.Clear()
        ' File number 1 stays open for the whole read loop and is released by the FileClose at the
        ' end.
        FileOpen(1, fname, OpenMode.Input) 'OPEN10FILE

        Dim f_n_max As Int16 = 15
        Dim moji_buf(f_n_max) As Object
        Dim keta_Line As String = ""
        Dim Row_P As Int32 = 0

        ' Each line is split by Line_Analysis_IO into fields 0 to 15. Lines with a blank first
        ' field are skipped, and Row_P counts only the kept rows, so the grid has no gaps.
        ' Grid301_Col_n must not exceed 15.
        While Not (EOF(1))
            keta_Line = LineInput(1) '1行読込
            ' Re-dimensioning for each line clears the fields of the previous line, so a shorter
            ' line cannot inherit values from the line before it.
            ReDim moji_buf(f_n_max)
            Call Line_Analysis_IO(keta_Line, moji_buf, f_n_max)
            If Len(Trim(moji_buf(0))) > 0 Then
                ' Row_P equals the index of the row just added because the grid was cleared before
                ' reading began.
                DataGridView301.Rows.Add()
                '書き込み
                For k = 0 To Grid301_Col_n
                    DataGridView301.Item(k, Row_P).Value = moji_buf(k)
                Next
                Row_P = Row_P + 1
            End If
        End While
        FileClose(1) 'CLOSE10FILE
    End Sub

    ''' <summary>
    ''' Writes grid 301 back to the master file selected in ComboBox_mas. A grid with one row or
    ''' fewer is refused.
    ''' </summary>
    Private Sub Button_Mas_Put_Click(sender As Object, e As EventArgs) Handles Button_Mas_Put.Click
        Dim k, l As Int16

        If DataGridView301.RowCount <= 1 Then
            smsg = "<ﾃﾞｰﾀ数>がｾﾞﾛなので処理中止"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        If Len(Trim(ComboBox_mas.Text)) <= 0 Then
            smsg = "<ﾏｽﾀｰの種類>が選択されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        Dim fname As String = ""
        For l = 0 To Module_Sharing_Addition.mas_koz_n
            If Trim(ComboBox_mas.Text) = Module_Sharing_Addition.mas_koz_name(l) Then
                fname = Module_Sharing_Element_Add.Data_Dir & "\" & Module_Sharing_Addition.mas_koz_file(l)
                Exit For
            End If
        Next
        smsg = "<" & fname & ">を保存・更新します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Output mode replaces the whole file with the current grid contents.
            FileOpen(101, fname, OpenMode.Output) 'OPEN10
            Dim wline As String = ""
            For k = 0 To DataGridView301.RowCount - 1
                ' Each row with a non-blank column 0 becomes one line: column 0 first, then each
                ' further column preceded by Ele_k, every value trimmed. For example, if Ele_k
                ' were ",", the cells "A", " B " and an empty cell would give "A,B,".
                If Len(Trim(DataGridView301.Item(0, k).Value)) > 0 Then  '項番が空白チェック
                    wline = Trim(DataGridView301.Item(0, k).Value)
                    For l = 1 To Grid301_Col_n
                        wline = wline & Module_Sharing_Element_Add.Ele_k & Trim(DataGridView301.Item(l, k).Value)
                    Next l
                    PrintLine(101, wline) 'PRINT10FILE
                End If
            Next k
            FileClose(101) 'CLOSE10FILE
            smsg = "<ﾏｽﾀｰを保存・更新しました>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    '***************************************************************************************************
    Private Sub 行追加501ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加501ToolStripMenuItem.Click
        ' Inserts one blank row at the current row of grid 501, which requires a current cell.
        DataGridView501.Rows.Insert(DataGridView501.CurrentCell.RowIndex, 1)
    End Sub

    Private Sub 行コピー501ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー501ToolStripMenuItem.Click
        ' Copies every column of the selected grid 501 rows into DataGrid501_Select_y, with
        ' DataGrid501_Select_n holding the row count, in SelectedRows order.
        Dim i As Int16
        Dim j As Int16 = 0
        DataGrid501_Select_n = DataGridView501.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid501_Select_y(Grid501_Col_n, DataGrid501_Select_n)

        For Each r As DataGridViewRow In DataGridView501.SelectedRows
            For i = 0 To Grid501_Col_n
                DataGrid501_Select_y(i, j) = DataGridView501.Item(i, r.Index).Value
            Next
            j = j + 1
        Next

    End Sub

End Class
