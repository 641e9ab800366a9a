' Handles the editing events of three grids (DataGridView1, DataGridView2, DataGridView101) and
' the Futai text box on Form_Manual_Rc. Entering a DataGridView1 row sets Top_select from its
' column 0, and both other grids refuse cell entry while Top_select is blank. Cell-enter handlers
' record the cell position in form-level fields, switch the IME per column and set
' master_Position, then call Set_List_master or fill List_mas directly. Edits, pastes and
' deletions usually end in Calc_Keisan. Copy, delete and paste on DataGridView2 share the buffer
' DaihenGrid_Select_y and count DaihenGrid_Select_n, and on DataGridView101 they share
' RckutaiGrid_Select_y and RckutaiGrid_Select_n; copy or delete fills the buffer and paste reads
' it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        ' Saves the entered cell's column and row; the IME switch below branches on the saved
        ' column.
        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y

        ' Keeps column 0 as it was on entry so that CellEndEdit can tell whether an existing
        ' number was changed; VB Trim turns an empty cell (Nothing) into "".
        check_Top_no = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)

        If Not (VB.Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0) Then

            Clr_Text("0")

        End If

        ' A new row calls Clr_Text("1") as well, after the blank-column-0 call above with "0".
        If DataGridView1.CurrentRow.IsNewRow = True Then
            Clr_Text("1")
        End If

        ' The IME mode is set on the whole grid, so any column not listed keeps whatever mode the
        ' previously entered column set.
        Select Case DataGrid1_Cell_X
            Case 0, 3, 4, 5

                DataGridView1.ImeMode = Windows.Forms.ImeMode.Off
            Case 2
                DataGridView1.ImeMode = Windows.Forms.ImeMode.Hiragana
            Case Else

        End Select

        ' Top_select is the gate tested by DataGridView2_CellEnter and DataGridView101_CellEnter;
        ' a blank column 0 here locks those grids.
        Top_select = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)

        If VB.Len(Trim(Top_select)) > 0 Then



            ' Manual_Kutai_Get runs only for a non-blank column 0, with an empty second argument.
            Manual_Kutai_Get(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value), "")


        End If

        ' The master_Position codes read "grid-column", so "1-6" means grid 1, column 6. Other
        ' columns leave master_Position and the list as they were.
        If DataGridView1.CurrentCellAddress.X = 6 Then

            master_Position = "1-6"
            Set_List_master()

        ElseIf DataGridView1.CurrentCellAddress.X = 3 Then

            master_Position = "1-3"
            Set_List_master()

        ElseIf DataGridView1.CurrentCellAddress.X = 4 Then

            master_Position = "1-4"
            Set_List_master()

        End If


    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim i, te As Int16
        ' Stops before any validation when Edit_On_New_Row returns True; the handler passes its
        ' own address to it.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub

        ' Column 0 edits are checked in a fixed order: blank, then changed, then duplicate. The
        ' first two exit before the row colouring and Calc_Keisan.
        If DataGridView1.CurrentCellAddress.X = 0 Then

            If Not (VB.Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0) Then

                ans = MessageBox.Show("区分番号が空白です <warning!>", Taitol, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

                ' Clearing check_Top_no means the next edit of this cell is treated as a first
                ' entry, with no changed-number check.
                check_Top_no = ""

                Exit Sub
            End If

            ' The changed-number rule applies only when the row already held a number on entry.
            ' For example, if the row held "A1" and "B2" is typed, StrComp is nonzero and the cell
            ' is put back to "A1".
            If VB.Len(Trim(check_Top_no)) > 0 And VB.Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then

                If VB.StrComp(Trim(check_Top_no), Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <> 0 Then

                    ans = MessageBox.Show("既に入力済の区分番号は変更できません <warning! " & DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

                    DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value = check_Top_no

                    Exit Sub
                End If

            End If


            ' Compares the trimmed value with column 0 of every other row, including the new row.
            ' At the first match the cell is blanked and Exit For leaves, so the handler still
            ' goes on to recolour and recalculate.
            For i = 0 To DataGridView1.RowCount - 1
                If i <> DataGridView1.CurrentCellAddress.Y Then

                    If VB.StrComp(Trim(DataGridView1(0, CInt(i)).Value), Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) = 0 Then

                        ans = MessageBox.Show("区分番号が重複しています <warning! " & DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

                        DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value = ""

                        check_Top_no = ""
                        Clr_Text(0)

                        Exit For
                    End If


                End If
            Next

        ElseIf DataGridView1.CurrentCellAddress.X = 4 Then

            ' Column 4 is filled from column 3 only when column 3 is non-blank and column 4 is
            ' exactly "*". Mid with start 1 and no length returns the whole string, so "*5" does
            ' not match. Example: column 3 "12.5" and column 4 "*" gives column 4 "12.5".
            If VB.Len(Trim(DataGridView1(3, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then

                If VB.StrComp(VB.Mid(DataGridView1(4, DataGridView1.CurrentCellAddress.Y).Value, 1), "*") = 0 Then


                    DataGridView1(4, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1(3, DataGridView1.CurrentCellAddress.Y).Value
                End If
            End If


        End If

        '行ｶﾗｰ処理

        If VB.StrComp(VB.Mid(DataGridView1(2, DataGridView1.CurrentCellAddress.Y).Value, 1, 1), "×") = 0 Then

            ' A row whose column 2 begins with "×" is shown light gray in every column from 0
            ' through Grid1_Col_n.
            For te = 0 To Grid1_Col_n
                DataGridView1(te, DataGridView1.CurrentCellAddress.Y).Style.BackColor = System.Drawing.Color.LightGray
            Next

        Else

            ' Any other row is reset to white, and then columns 0 and 5 get their own highlight
            ' colours.
            For te = 0 To Grid1_Col_n
                DataGridView1(te, DataGridView1.CurrentCellAddress.Y).Style.BackColor = System.Drawing.Color.White
            Next
            DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Style.BackColor = System.Drawing.Color.LightGreen

            DataGridView1(5, DataGridView1.CurrentCellAddress.Y).Style.BackColor = System.Drawing.Color.LightCyan

        End If


        ' Reached after every column 0 edit that was not rejected (a duplicate included) and after
        ' edits in other columns.
        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' Draws each row header normally and then writes the 1-based row number over it, so row index
    ''' 0 shows "1".
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        '行ヘッダである時
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            '行ヘッダの描画を行う
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '描画する境界長方形
            Dim indexRect As Rectangle = e.CellBounds

            ' A negative Inflate shrinks the rectangle by 2 pixels on each side, so the
            ' right-aligned number clears the header border.
            indexRect.Inflate(-2, -2)

            'インデックスを描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            ' Marking the event handled keeps the grid from painting the header again over the
            ' drawn number.
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        ' Mono enters the grid's first cell while it creates the window, before Load names the files.
        If Temp_Path_name_Header = "" Then Exit Sub


        ' The blank check comes before the position is stored, so DataGrid2_Cell_X/Y, List_mas and
        ' master_Position keep their earlier values when entry is refused.
        If Not (VB.Len(Trim(Top_select)) > 0) Then

            smsg = "<Top No>が空白です"


            ans = MessageBox.Show(smsg, Taitol, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)

            Exit Sub
        End If


        DataGrid2_Cell_X = DataGridView2.CurrentCellAddress.X
        DataGrid2_Cell_Y = DataGridView2.CurrentCellAddress.Y


        Select Case DataGrid2_Cell_X
            Case 0, 1, 2, 3

                DataGridView2.ImeMode = Windows.Forms.ImeMode.Off
            Case Else

        End Select

        ' Unlike DataGridView1, this grid clears the list and master_Position on every entry. Only
        ' column 3 gets three fixed choices and the code "2-3".
        List_mas.Items.Clear()
        master_Position = ""

        If DataGrid2_Cell_X = 3 Then


            List_mas.Items.Add("3")
            List_mas.Items.Add("切上0")
            List_mas.Items.Add("切捨0")
            master_Position = "2-3"

        End If

    End Sub

    Private Sub DataGridView2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit


        ' With koteihensuu_Area on, the splitter is set to 20 pixels per row plus two rows of
        ' margin; 5 rows gives (5+2)*20 = 140.
        If koteihensuu_Area = True And DataGridView2.RowCount > 0 Then
            SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20

        End If

        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' Draws the same 1-based row numbers in the row headers as DataGridView1_CellPainting.
    ''' </summary>
    Private Sub DataGridView2_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting
        '行ヘッダである時
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            '行ヘッダの描画を行う
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '描画する境界長方形
            Dim indexRect As Rectangle = e.CellBounds

            indexRect.Inflate(-2, -2)

            'インデックスを描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyDown
        Dim i, j As Int16

        If e.KeyCode = Windows.Forms.Keys.Enter Then    'Rキーのコード

            ' Handled stops the grid's own Enter move, and the queued TAB moves to the next cell
            ' instead.
            e.Handled = True

            SendKeys.Send("{TAB}")

        End If
        'Delete =46

        If e.KeyCode = System.Windows.Forms.Keys.Delete Then

            ' Delete first copies the selected rows into the paste buffer, so a later Ctrl+V can
            ' put them back. The buffer is indexed (column, row), and ReDim without Preserve
            ' discards the previous copy.
            DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)

            ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)
            j = 0

            For Each DR As DataGridViewRow In DataGridView2.SelectedRows

                For i = 0 To DaihenGrid_Col_n

                    DaihenGrid_Select_y(i, j) = DataGridView2(i, DR.Index).Value

                Next i
                j = j + 1

            Next

            ' From here on, errors raised by the removals are skipped and execution continues with
            ' the next statement.
            On Error Resume Next

            For Each DR As DataGridViewRow In DataGridView2.SelectedRows

                DataGridView2.Rows.Remove(DataGridView2.Rows(DR.Index))

            Next

            Calc_Keisan()

        ElseIf e.KeyCode = Windows.Forms.Keys.C Then

            If e.Control = True Then
                ' Ctrl+C fills the same buffer as Delete but removes nothing.
                DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)

                ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)
                j = 0

                For Each DR As DataGridViewRow In DataGridView2.SelectedRows

                    For i = 0 To DaihenGrid_Col_n

                        DaihenGrid_Select_y(i, j) = DataGridView2(i, DR.Index).Value

                    Next i
                    j = j + 1

                Next

            End If

        ElseIf e.KeyCode = Windows.Forms.Keys.V Then

            If e.Control = True Then

                ' With an empty buffer, the paste does nothing and shows no message.
                If DaihenGrid_Select_n <= 0 Then Exit Sub

                Dim i_2, j_2 As Int16
                Dim Rc_Current As Integer

                Rc_Current = Me.DataGridView2.CurrentCell.RowIndex

                ' Reads the buffer from its last row to its first, inserting each one and then
                ' stepping down. With two buffered rows and the current row 5, buffer row 1 lands
                ' at 5, buffer row 0 at 6, and the old row 5 moves to 7.
                For j_2 = DaihenGrid_Select_n - 1 To 0 Step -1

                    Me.DataGridView2.Rows.Insert(Rc_Current)

                    For i_2 = 0 To DaihenGrid_Col_n

                        Me.DataGridView2(i_2, Rc_Current).Value = DaihenGrid_Select_y(i_2, j_2)

                    Next i_2
                    Rc_Current = Rc_Current + 1

                Next j_2

                If koteihensuu_Area = True And DataGridView2.RowCount > 0 Then
                    SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20

                End If

                Calc_Keisan()

            End If

        ElseIf e.KeyData = System.Windows.Forms.Keys.Insert Then
            ' Insert adds a blank row above the current one and does not touch the buffer or run
            ' Calc_Keisan.
            Me.DataGridView2.Rows.Insert(Me.DataGridView2.CurrentCell.RowIndex)

        Else
        End If


    End Sub

    Private Sub DataGridView2_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView2.MouseUp

        ' Integer division maps MouseButtons.Right (&H200000) to 2 and Left (&H100000) to 1.
        ' Likewise ModifierKeys Shift, Control and Alt map to 1, 2 and 4.
        Dim button As Short = eventArgs.Button \ &H100000
        Dim shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If button = 2 Then

            ' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show(Point)
            ' expects.
            Dim Point1 As Point = System.Windows.Forms.Control.MousePosition

            '一つも選択されてなかったらメニューからコピー機能を削除する
            If Me.DataGridView2.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                '行追加
                '行コピー
                '行貼付け
                '行削除
                Me.行追加2ToolStripMenuItem.Enabled = False
                Me.行コピー2ToolStripMenuItem.Enabled = False
                Me.行貼付け2ToolStripMenuItem.Enabled = False
                Me.行削除2ToolStripMenuItem.Enabled = False
            Else
                Me.行追加2ToolStripMenuItem.Enabled = True
                Me.行コピー2ToolStripMenuItem.Enabled = True
                Me.行貼付け2ToolStripMenuItem.Enabled = True
                Me.行削除2ToolStripMenuItem.Enabled = True
            End If



            ' The menu opens on every right-button release. The selected-cell count only decides
            ' whether its four items are enabled.
            ContextMenuStrip2.Show(Point1)

        End If


    End Sub

    Private Sub 行追加2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加2ToolStripMenuItem.Click

        ' Adds a blank row above the current row, the same as the Insert key.
        DataGridView2.Rows.Insert(DataGridView2.CurrentCell.RowIndex)


    End Sub

    Private Sub 行コピー2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピー2ToolStripMenuItem.Click
        Dim j_2, i_2 As Int16
        j_2 = 0
        ' data_nasi starts False and becomes True as soon as any selected row has a non-blank cell
        ' in columns 0 through DaihenGrid_Col_n.
        Dim data_nasi As Boolean = False

        For Each DR As DataGridViewRow In DataGridView2.SelectedRows

            For i_2 = 0 To DaihenGrid_Col_n

                If VB.Len(Trim(DataGridView2(i_2, DR.Index).Value)) > 0 Then

                    data_nasi = True
                    Exit For

                End If
            Next i_2

            If data_nasi = True Then Exit For

        Next

        ' When every selected cell is blank, the existing buffer is left untouched, so an earlier
        ' copy can still be pasted.
        If data_nasi = False Then
            ans = MessageBox.Show("ｺﾋﾟｰ元が空白です。 処理を中止します。", Taitol, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

            Exit Sub
        End If


        ' The buffer is filled only after the non-blank check has passed.
        DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)


        ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)
        j_2 = 0

        For Each DR As DataGridViewRow In DataGridView2.SelectedRows

            For i_2 = 0 To DaihenGrid_Col_n

                DaihenGrid_Select_y(i_2, j_2) = DataGridView2(i_2, DR.Index).Value

            Next i_2
            j_2 = j_2 + 1

        Next

    End Sub

    Private Sub 行貼付け2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付け2ToolStripMenuItem.Click
        Dim i_2, j_2 As Int16

        If DaihenGrid_Select_n <= 0 Then

            smsg = "<コピー元の行>が指定されていません。"

            ans = MessageBox.Show(smsg, Taitol, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"

        ans = MessageBox.Show(smsg, Taitol, System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Question)

        ' Only Yes inserts rows. No and Cancel still go on to the splitter resize and Calc_Keisan
        ' below.
        If ans = MsgBoxResult.Yes Then

            Dim Rc_Current As Integer

            Rc_Current = Me.DataGridView2.CurrentCell.RowIndex

            ' Inserts the buffered rows the same way as Ctrl+V, in reverse buffer order, starting
            ' above the current row.
            For j_2 = DaihenGrid_Select_n - 1 To 0 Step -1

                Me.DataGridView2.Rows.Insert(Rc_Current)

                For i_2 = 0 To DaihenGrid_Col_n

                    Me.DataGridView2(i_2, Rc_Current).Value = DaihenGrid_Select_y(i_2, j_2)

                Next i_2
                Rc_Current = Rc_Current + 1

            Next j_2

        ElseIf ans = MsgBoxResult.No Then

        End If

        If koteihensuu_Area = True And DataGridView2.RowCount > 0 Then
            SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20

        End If

        Calc_Keisan()


    End Sub


    Private Sub 行削除2ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除2ToolStripMenuItem.Click
        Dim i, j As Int16

        smsg = "<選択行>を削除します。よろしいですか？"

        ans = MessageBox.Show(smsg, Taitol, System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Question)

        ' On Yes, the removed rows are first saved to the paste buffer, as with the Delete key.
        If ans = MsgBoxResult.Yes Then

            DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)


            ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)
            j = 0

            For Each DR As DataGridViewRow In DataGridView2.SelectedRows

                For i = 0 To DaihenGrid_Col_n

                    DaihenGrid_Select_y(i, j) = DataGridView2(i, DR.Index).Value

                Next i
                j = j + 1

            Next

            On Error Resume Next

            For Each DR As DataGridViewRow In DataGridView2.SelectedRows

                DataGridView2.Rows.Remove(DataGridView2.Rows(DR.Index))

            Next

        ElseIf ans = MsgBoxResult.No Then

        End If


        ' Runs whatever the answer was, including No and Cancel.
        Calc_Keisan()

    End Sub

    Private Sub Futai_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Futai.Enter
        ' Selecting all the text on entry means typing replaces the whole value.
        Futai.SelectAll()
    End Sub

    Private Sub Futai_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Futai.KeyDown

        Dim Key As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case Key

            ' The End key closes the whole form from this box.
            Case Keys.End
                Me.Close()

            Case Keys.Up

                DataGridView2.Focus()

            ' Down and Return both move on to DataGridView101, and Up goes back to DataGridView2.
            Case Keys.Down, Keys.Return

                DataGridView101.Focus()

            Case Keys.Left

                ' Left leaves for DataGridView2 only when the caret is already at the start, so
                ' inside the text it still moves the caret.
                If Futai.SelectionStart = 0 Then
                    DataGridView2.Focus()
                End If

            Case Else

        End Select


    End Sub


    Private Sub Futai_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Futai.Leave

        ' The local smsg hides the form-level smsg that the other handlers use, so this message
        ' does not replace theirs.
        Dim smsg As String

        ' The notice appears on every leave while the box is non-blank, not only when its value
        ' changes.
        If VB.Len(Trim(Futai.Text)) > 0 Then

            smsg = "附帯工事が指定されました" & VB.vbCrLf & "項目入力時に附帯工事名が自動的に付加されます" _
            & VB.vbCrLf & VB.vbCrLf & "鉄筋加工組立は自動計算されません。" & VB.vbCrLf & "選択BOXから計算行にｾｯﾄし、重量は WEI を利用して下さい"

            ans = MessageBox.Show(smsg, Taitol, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

        End If


        ' Put_data runs on every leave, whether or not the box is blank.
        Put_data()


    End Sub
    Private Sub DataGridView101_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEnter
        ' Mono enters the grid's first cell while it creates the window, before Load names the files.
        If Temp_Path_name_Header = "" Then Exit Sub

        If Not (VB.Len(Trim(Top_select)) > 0) Then

            smsg = "<Top No>が空白です"
            ans = MessageBox.Show(smsg, Taitol, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)

            Exit Sub
        End If

        ' As in DataGridView2, the position is stored only after the Top_select check passes.
        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y

        Select Case DataGrid101_Cell_X
            Case 6, 7, 8, 9, 10


                DataGridView101.ImeMode = Windows.Forms.ImeMode.Off
            Case 11
                DataGridView101.ImeMode = Windows.Forms.ImeMode.Hiragana
            Case Else

        End Select

        ' master_Position is cleared on each entry and set to "3-2" only for column 2. Unlike
        ' DataGridView1, Set_List_master is called for every column.
        master_Position = ""

        If DataGridView101.CurrentCellAddress.X = 2 Then

            master_Position = "3-2"
        End If

        Set_List_master()
    End Sub

    Private Sub DataGridView101_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView101.KeyDown
        Dim i, j As Int32

        If e.KeyCode = Windows.Forms.Keys.Enter Then    'Rキーのコード

            e.Handled = True

            SendKeys.Send("{TAB}")

        End If
        'Delete =46

        If e.KeyCode = System.Windows.Forms.Keys.Delete Then

            ' Counting, copying and removing happen only while TabControl1 is on tab 0. On other
            ' tabs, RckutaiGrid_Select_n keeps its old value.
            If TabControl1.SelectedIndex <> 0 Then

            Else
                RckutaiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            End If
            ' This ReDim runs on every tab, so on a tab other than 0 the buffer is emptied while
            ' the count stays as it was.
            ReDim RckutaiGrid_Select_y(RckutaiGrid_Col_n, RckutaiGrid_Select_n)
            j = 0

            If TabControl1.SelectedIndex <> 0 Then

            Else
                For Each DR As DataGridViewRow In DataGridView101.SelectedRows

                    For i = 0 To Grid101_Col_n

                        ' Delete keeps every column, including column 7, which Ctrl+C leaves out.
                        RckutaiGrid_Select_y(i, j) = DataGridView101(i, DR.Index).Value

                    Next i
                    j = j + 1

                Next

                On Error Resume Next

                For Each DR As DataGridViewRow In DataGridView101.SelectedRows

                    DataGridView101.Rows.Remove(DataGridView101.Rows(DR.Index))

                Next
            End If

            Calc_Keisan()

        ElseIf e.KeyCode = Windows.Forms.Keys.C Then

            If e.Control = True Then

                If TabControl1.SelectedIndex <> 0 Then

                Else
                    RckutaiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
                End If

                ' As with Delete, the buffer is emptied on any tab before the tab check, and
                ' Ctrl+C then stops on tabs other than 0.
                ReDim RckutaiGrid_Select_y(RckutaiGrid_Col_n, RckutaiGrid_Select_n)
                j = 0

                If TabControl1.SelectedIndex <> 0 Then

                    Exit Sub
                Else

                End If

                For Each DR As DataGridViewRow In DataGridView101.SelectedRows

                    For i = 0 To Grid101_Col_n
                        '段数は除く
                        If i <> 7 Then
                            ' Column 7 is skipped, so it stays Nothing in the buffer and pasted
                            ' rows get an empty column 7.
                            RckutaiGrid_Select_y(i, j) = DataGridView101(i, DR.Index).Value
                        End If

                    Next i
                    j = j + 1

                Next

            End If

        ElseIf e.KeyCode = Windows.Forms.Keys.V Then

            If e.Control = True Then

                ' Unlike DataGridView2's Ctrl+V, an empty buffer here shows a message.
                If RckutaiGrid_Select_n <= 0 Then

                    smsg = "<コピー元の行>が指定されていません。"

                    ans = MessageBox.Show(smsg, Taitol, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                    Exit Sub
                End If

                Dim i_2, j_2 As Int16
                Dim Rc_Current2 As Integer

                ' On tabs other than 0, the insert position stays 0 and the loop below only
                ' advances it without inserting.
                Rc_Current2 = 0
                If TabControl1.SelectedIndex <> 0 Then

                Else

                    Rc_Current2 = Me.DataGridView101.CurrentCell.RowIndex

                End If

                ' On tab 0, rows go in from the last buffered row to the first, starting at the
                ' current row, so the block lands above it in reverse buffer order.
                For j_2 = RckutaiGrid_Select_n - 1 To 0 Step -1
                    If TabControl1.SelectedIndex <> 0 Then

                    Else
                        Me.DataGridView101.Rows.Insert(Rc_Current2)

                        For i_2 = 0 To Grid101_Col_n

                            Me.DataGridView101(i_2, Rc_Current2).Value = RckutaiGrid_Select_y(i_2, j_2)

                        Next i_2
                    End If
                    Rc_Current2 = Rc_Current2 + 1

                Next j_2

                Calc_Keisan()

            End If

        ElseIf e.KeyData = System.Windows.Forms.Keys.Insert Then
            ' Adds a blank row above the current row; the buffer is left as it was and Calc_Keisan
            ' is not called.
            Me.DataGridView101.Rows.Insert(Me.DataGridView101.CurrentCell.RowIndex)

        Else
        End If


    End Sub

End Class
