''' <summary>
''' Holds a user-defined frame table as one row per entry in a six-column grid, loaded from
''' DB_user_Frame.dat under Data_Dir when the form opens and written back to it when the form
''' closes. Keyboard shortcuts and a right-click menu both work on a shared row buffer: copy and
''' delete fill DataGrid1_Select_y and DataGrid1_Select_n, and paste inserts from them.
''' Set_DataGrid_Format must run before loading, because it swaps Column1 for a combo column before
''' any row exists. Menu_Rock_On at load is paired with Menu_Rock_Off at close.
''' </summary>
Public Class Form_3DB_user_Frame
    Private Taitol As String = "ﾕｰｻﾞｰﾌﾚｰﾑ定義"
    Private Data_path As String
    Private Grid1_Col_n As Short = 5
    Private DataGrid1_Select_n As Integer
    Private DataGrid1_Select_y As String(,)
    Private DataGrid1_Cell_X As Integer
    Private DataGrid1_Cell_Y As Integer
    Private Sub Form_3DB_user_Frame_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Me.Visible = True
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        Menu_Rock_On()
        ' The same path is reused by FormClosed for saving, so loading and saving always target
        ' one file.
        Data_path = Data_Dir + "\" + "DB_user_Frame.dat"
        Call Set_DataGrid_Format()
        Call Start_DataGridview1()
    End Sub

    Private Sub Start_DataGridview1()
        ' Dir returns an empty string when the file is missing, and FileLen guards against an
        ' empty file; either case leaves the grid with no rows.
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FileOpen(1, Data_path, OpenMode.Input)
                Dim i As Short, n As Short = 10
                Dim str As String = New String("")
                Dim k As Integer = 0
                Dim ekijo(n) As Object
                Do While Not EOF(1)
                    str = LineInput(1)
                    ' ReDim clears ekijo for each line, so no value from a longer previous line
                    ' carries into a shorter one.
                    ReDim ekijo(n)
                    Call Line_Analysis_IO(str, ekijo, n)
                    ' A line whose first field is blank adds no row, and k counts only added rows.
                    ' For example, lines "A…", blank, "B…" fill grid rows 0 and 1.
                    If Len(Trim(ekijo(0))) > 0 Then
                        dataGridView1.Rows.Add()
                        ' Grid1_Col_n is 5, so fields 0 to 5 fill the six columns; any further
                        ' fields Line_Analysis_IO returns are ignored.
                        For i = 0 To Grid1_Col_n
                            dataGridView1(i, k).Value = ekijo(i)
                        Next
                        k = k + 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
    End Sub

    Private Sub Set_DataGrid_Format()
        ''# DataGridView1_複合タイプでの使用例

        ''-- A/ComboBoxタイプの列定義
        Dim coll As New DataGridViewComboBoxColumn
        coll.Items.Add("X軸")
        coll.Items.Add("Y軸")
        ' The combo column takes over Column1's binding name, and it is inserted at Column1's
        ' index before Column1 is removed, so the index lookup still finds the old column.
        coll.DataPropertyName = "Column1"
        ''-- B/列を削除し、挿入する
        dataGridView1.Columns.Insert(dataGridView1.Columns("Column1").Index, coll)
        dataGridView1.Columns.Remove("Column1")
        ''-- C/項目の設定
        coll.Name = "X軸/Y軸"
        dataGridView1.Columns(1).Width = 70
        ''-- NotSortable
        Dim i As Short
        ' Sorting is disabled on every column because the save writes rows in on-screen order; a
        ' user sort would otherwise reorder the file.
        For i = 0 To Grid1_Col_n
            dataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            dataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ''-- 文字列の右寄せ
        dataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        dataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightCyan
    End Sub

    Private Sub Form_3DB_user_Frame_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles MyBase.FormClosed
        Dim msg As String
        Dim ans As MsgBoxResult
        Dim dpl_flg As Boolean = False
        Dim i As Short, j As Short
        Dim str As String = New String("")
        ' Compares each first-column name against every other row. On the first match, GoTo leaves
        ' both loops with str still holding the duplicated name. If nothing matches, dpl_flg stays
        ' False and no warning appears.
        For i = 0 To dataGridView1.RowCount - 1
            str = Trim(dataGridView1(0, i).Value)
            For j = 0 To dataGridView1.RowCount - 1
                If Len(str) > 0 And Len(Trim(dataGridView1(0, j).Value)) > 0 Then
                    If i = j Then
                    ElseIf str = Trim(dataGridView1(0, j).Value) Then
                        dpl_flg = True
                        GoTo R3001
                    End If
                End If
            Next j
        Next i
R3001:
        ' The warning does not stop the save, because the form is already closed when this event
        ' runs.
        If dpl_flg And Len(Trim(str)) > 0 Then
            msg = "< " + str + " > 通り名称が重複しています。このまま保存しますので、再度開いて重複符号を修正してください！"
            ans = MessageBox.Show(msg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        msg = "<ﾕｰｻﾞ定義ﾌﾚｰﾑ>を保存して終了します。よろしいですか？"
        ans = MessageBox.Show(msg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes writes the file; No and Cancel both reach the Else branch and leave the file as
        ' it was.
        If ans = MsgBoxResult.Yes Then
            FileOpen(101, Data_path, OpenMode.Output)
            Dim x_ax As String = New String("")
            For j = 0 To dataGridView1.RowCount - 1
                ' Rows with a blank first column are not written, which matches the load routine
                ' skipping such lines.
                If Len(Trim(dataGridView1(0, j).Value)) > 0 Then
                    x_ax = dataGridView1(0, j).Value
                    For i = 1 To Grid1_Col_n
                        ' Each line is column 0 followed by columns 1 to 5, each prefixed with
                        ' Ele_k. For example, "A" and five values give "A" plus five Ele_k-led
                        ' fields.
                        x_ax = x_ax + Ele_k & dataGridView1(i, j).Value
                    Next i
                    PrintLine(101, x_ax)
                End If
            Next j
            FileClose(101)
        Else
            msg = "<ﾕｰｻﾞ定義ﾌﾚｰﾑ>を保存しないで終了します。"
            ans = MessageBox.Show(msg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Runs after either branch, undoing the Menu_Rock_On call made in Load.
        Call Menu_Rock_Off()
    End Sub

    ''' <summary>
    ''' Shows an OK-only MsgBox with the given text and caption.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        '行ヘッダーに行番号を表示する
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '行番号を出力する (1を足して1からの開始にする)
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            ' Shrinking the bounds by 2 pixels keeps the number off the header border. RowIndex 0
            ' is drawn as "1".
            Dim shapeRect As Rectangle = e.CellBounds
            shapeRect.Inflate(-2, -2)
            TextRenderer.DrawText(
            e.Graphics,
            (e.RowIndex + 1).ToString(),
            e.CellStyle.Font,
            shapeRect,
            e.CellStyle.ForeColor,
            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Without this, the grid would paint its default header over the number just drawn.
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        Dim i As Short
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter is consumed and replaced with Tab, so the cursor moves to the next cell
            ' instead of the next row.
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Delete Then
            smsg = "<選択行>を削除します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                ''" 切取範囲作成
                DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ' The buffer has indexes 0 to 5 by 0 to the selected count, one more slot than
                ' needed. DataGrid1_Select_n is then reset to the rows actually copied.
                ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)
                Dim j As Short = 0
                On Error Resume Next
                Dim r As System.Windows.Forms.DataGridViewRow
                For Each r In DataGridView1.SelectedRows
                    ' The uncommitted new row cannot be removed, so it is neither buffered nor
                    ' counted.
                    If r.IsNewRow Then Continue For
                    For i = 0 To Grid1_Col_n
                        DataGrid1_Select_y(i, j) = DataGridView1(i, r.Index).Value
                    Next
                    j = j + 1
                    ' Removed rows stay in the buffer, so deleting works as a cut that Ctrl+V or
                    ' the paste menu can reinsert.
                    DataGridView1.Rows.Remove(DataGridView1.Rows.Item(r.Index))
                Next
                DataGrid1_Select_n = j
            ElseIf ans = MsgBoxResult.No Then
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.C Then
            If e.Control Then
                ' Ctrl+C only fills the buffer; the grid is unchanged.
                DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)
                Dim j As Short = 0
                Dim r As System.Windows.Forms.DataGridViewRow
                For Each r In DataGridView1.SelectedRows
                    For i = 0 To Grid1_Col_n
                        DataGrid1_Select_y(i, j) = DataGridView1(i, r.Index).Value
                    Next
                    j = j + 1
                Next
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.V Then
            If e.Control Then
                ' Paste needs a prior copy or delete, because DataGrid1_Select_n starts at 0.
                If DataGrid1_Select_n <= 0 Then
                    smsg = "<コピー元の行>が指定されていません。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ''" 貼付範囲
                Dim j As Short
                Dim ebase As Integer = DataGridView1.CurrentCell.RowIndex
                ' Each buffer entry is inserted at ebase, which then advances. With two entries
                ' and current row 3, entry 1 lands in row 3 and entry 0 in row 4.
                For j = DataGrid1_Select_n - 1 To 0 Step -1
                    ''" 挿入して領域を確保する
                    DataGridView1.Rows.Insert(ebase)
                    '' 貼付け
                    For i = 0 To Grid1_Col_n
                        DataGridView1(i, ebase).Value = DataGrid1_Select_y(i, j)
                    Next
                    ebase = ebase + 1
                Next
                Exit Sub
            End If
        ElseIf e.KeyData = Keys.Insert Then
            ''" 挿入して領域を確保する
            DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
        Else
        End If
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' The recorded row index is read later by CellEndEdit to find the edited cell.
        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y
        ' Column 0 and columns 4 to 17 turn the input method editor off. Other columns keep
        ' whatever mode was last set.
        If DataGrid1_Cell_X = 0 Then
            DataGridView1.ImeMode = ImeMode.Off
        End If
        If DataGrid1_Cell_X >= 4 And DataGrid1_Cell_X <= 17 Then
            DataGridView1.ImeMode = ImeMode.Off
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' If Edit_On_New_Row returns True, the rest of the handler is skipped.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
        Dim i As Short
        If DataGridView1.CurrentCellAddress.Y > 0 Then
            If DataGridView1.CurrentCellAddress.X = 0 Then
                ' Typing "*" in column 0 of any row but the first copies all six columns from the
                ' row above, so the "*" itself is overwritten.
                If Trim(DataGridView1(0, DataGrid1_Cell_Y).Value) = "*" Then
                    For i = 0 To Grid1_Col_n
                        DataGridView1(i, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1(i, DataGridView1.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub DataGridView1_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView1.MouseUp
        ' MouseButtons.Right is &H200000, so integer division gives 2; left gives 1. For key_stat,
        ' Shift, Control and Alt give 1, 2 and 4.
        Dim mouse_stat As Short = eventArgs.Button \ &H100000 '---- MOUSE_STAT
        Dim key_stat As Short = Control.ModifierKeys \ &H10000 '---- KEY_STAT
        ''" 右クリック
        If mouse_stat = 2 Then
            Dim p As Point = Control.MousePosition
            ' All four menu items are disabled unless at least one cell is selected, since each of
            ' them relies on a current or selected row.
            If Not DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加ToolStripMenuItem.Enabled = False
                行コピーToolStripMenuItem.Enabled = False
                行貼付けToolStripMenuItem.Enabled = False
                行削除ToolStripMenuItem.Enabled = False
            Else
                行追加ToolStripMenuItem.Enabled = True
                行コピーToolStripMenuItem.Enabled = True
                行貼付けToolStripMenuItem.Enabled = True
                行削除ToolStripMenuItem.Enabled = True
            End If
            ' Control.MousePosition is in screen coordinates, which is what
            ' ContextMenuStrip.Show(Point) expects.
            ContextMenuStrip2.Show(p)
        End If
    End Sub

    Private Sub 行追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加ToolStripMenuItem.Click
        ''" 挿入して領域を確保する
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
        Exit Sub
    End Sub

    Private Sub 行コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピーToolStripMenuItem.Click
        Dim i As Short
        ' Same capture as Ctrl+C, but the new row is not skipped here, so it is also copied if it
        ' is selected.
        DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)
        Dim j As Short = 0

        Dim r As System.Windows.Forms.DataGridViewRow
        For Each r In DataGridView1.SelectedRows
            For i = 0 To Grid1_Col_n
                DataGrid1_Select_y(i, j) = DataGridView1(i, r.Index).Value
            Next
            j = j + 1
        Next
    End Sub

    Private Sub 行貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付けToolStripMenuItem.Click
        Dim smsg As String
        Dim ans As MsgBoxResult
        Dim i As Short, j As Short
        If DataGrid1_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Unlike Ctrl+V, the menu paste asks for confirmation; Cancel and No both leave the grid
        ' unchanged.
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ''" 貼付範囲
            Dim ebase As Integer = DataGridView1.CurrentCell.RowIndex
            ' Insertion order is the same as Ctrl+V: the highest buffer index lands at the current
            ' row and later entries follow below it.
            For j = DataGrid1_Select_n - 1 To 0 Step -1
                ''" 挿入して領域を確保する
                DataGridView1.Rows.Insert(ebase)
                '' 貼付け
                For i = 0 To Grid1_Col_n
                    DataGridView1(i, ebase).Value = DataGrid1_Select_y(i, j)
                Next
                ebase = ebase + 1
            Next
            Exit Sub
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub 行削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除ToolStripMenuItem.Click
        Dim i As Short
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ans = MsgBoxResult.Yes Then
            ' Same cut as the Delete key. The selected rows go into the buffer before removal, and
            ' DataGrid1_Select_n ends as the number actually removed.
            DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)
            Dim j As Short = 0
            On Error Resume Next
            Dim r As System.Windows.Forms.DataGridViewRow
            For Each r In DataGridView1.SelectedRows
                If r.IsNewRow Then Continue For
                For i = 0 To Grid1_Col_n
                    DataGrid1_Select_y(i, j) = DataGridView1(i, r.Index).Value
                Next
                j = j + 1
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(r.Index))
            Next
            DataGrid1_Select_n = j
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
End Class
