' Handles cell, paint, mouse and key events for several DataGridViews on this form, and keeps each
' grid's current cell address, the selected section number and the copy buffers in form-level
' fields that the helpers read. Entering a cell records its position, sets the IME mode for that
' column and sets master_Position before Set_List_master fills the pick list. Ending an edit
' validates the entry and then runs Calc_Keisan. Grid1 must be entered first, because its
' CellEnter sets Top_select; grids 2, 101 and 102 show a warning and skip their setup while it is
' blank. Row copy, paste and delete share 2-D buffers that persist between calls, so a delete can
' be followed by a paste.
Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    '//  +++++++++++++++++++ 内装 ++++++++++++++++++++++++++++++++++
    '//  +++++++++++++++++++ 内装 ++++++++++++++++++++++++++++++++++

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        '//  OOOOOO 防水、バルコニー防水、床・内壁、軒天等、 OOOOOO


        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        ' The X and Y fields keep the entered cell's position for the other handlers of this form
        ' after focus leaves the grid.
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y

        ' The section number as it was on entry; CellEndEdit compares the edited value with it to
        ' block clearing or changing a number that was already entered.
        check_Top_no = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)       ' 区分記号入力チェックの種を保存

        ' A blank section number clears the detail fields. The tab control is repainted only when
        ' Starting_Flg is False.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            Clr_Text("0")
            If Starting_Flg = False Then
                Me.TabControl1.Refresh()
            End If
        End If
        ' The placeholder new row at the bottom gets its own clearing mode ("1") on top of the
        ' blank-number clearing above.
        If DataGridView1.CurrentRow.IsNewRow Then
            Clr_Text("1")
        End If
        ' Top_select is the value that grids 2, 101 and 102 check on CellEnter; leaving it blank
        ' here stops their setup.
        Top_select = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)          ' 項目(内容）を保存
        ' The row index is remembered in old_DataGrid1_y, which other handlers of this form can
        ' read.
        old_DataGrid1_y = DataGridView1.CurrentCellAddress.Y
        If Len(Trim(Top_select)) > 0 Then
            ' Loads the stored details for this section number, with an empty second argument.
            Manual_Naisou_Get(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value), "")
        Else
            ' Reached when the trimmed number is blank, so the clearing above runs again in this
            ' case.
            Clr_Text(0)
        End If
        master_Position = ""
        ' Columns 0, 2 and 3 take alphanumeric input with the IME off. Column 1 takes the name
        ' with the IME on. Column 4 selects the 項目工事区分 master list. Any other column leaves
        ' master_Position empty.
        Select Case DataGrid1_Cell_X
            Case 0, 2, 3
                DataGridView1.ImeMode = ImeMode.Off
            Case 1
                DataGridView1.ImeMode = ImeMode.On
            Case 4
                master_Position = "項目工事区分"
                Set_List_master()
        End Select
        DataGridView1.Focus()
        ' Focus is set first, then the current cell is assigned again at its own address so the
        ' grid stays on the entered cell.
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells(DataGridView1.CurrentCellAddress.X)
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' When Edit_On_New_Row, which receives this handler's address, returns True, none of the
        ' validation, colouring or recalculation below runs.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub

        ' The section-number checks apply only when the edit ended in column 0.
        If DataGridView1.CurrentCellAddress.X = 0 Then
            '   入力された区分記号をチェックする

            '   区分番号入力チェック
            If Len(check_Top_no) > 0 And Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                ' A number that existed on entry may not be blanked; the old value from
                ' check_Top_no is written back and the handler stops without recalculating.
                ans = MessageBox.Show("既に入力されている区分番号を空白にはできません <warning!>", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = check_Top_no
                Exit Sub
            End If
            If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                ' The row had no number on entry and is still blank; the warning is shown and
                ' check_Top_no is reset.
                ans = MessageBox.Show("区分番号が空白です <warning!>", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                check_Top_no = ""
                Exit Sub
            End If

            ' Compares trimmed values, so "A1 " against "A1" passes, while changing "A1" to "A2"
            ' shows the warning and restores "A1".
            If Len(Trim(check_Top_no)) > 0 And Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then       ' 変更時
                If Not Trim(check_Top_no) = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                    ans = MessageBox.Show("既に入力済の区分番号は変更できません <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = check_Top_no
                    Exit Sub
                End If
            End If

            ' An Int16 counter limits the scan to 32767 rows.
            Dim i As Int16
            Dim bc As Boolean = False

            ' Every other row, including the new-row placeholder, is compared on trimmed column 0.
            ' A blank current value was rejected above, so a blank row cannot count as a
            ' duplicate.
            For i = 0 To DataGridView1.RowCount - 1
                If i <> DataGridView1.CurrentCellAddress.Y Then
                    If Trim(DataGridView1.Item(0, i).Value) = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) Then

                        ans = MessageBox.Show("区分番号が重複しています <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        ' On the first duplicate the cell, check_Top_no and the detail fields are
                        ' cleared, and the scan stops. Colouring and Calc_Keisan still run
                        ' afterwards.
                        DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = ""
                        check_Top_no = ""
                        Clr_Text(0)
                        Exit For                                            '//  （新項目）追加時      とりあえず
                    End If
                End If
            Next

        End If

        '   区分項目（名称）の入力状況を色識別
        If Len(Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
            ' Colouring depends on the name in column 1. When the name is blank, the row keeps its
            ' previous colours. A leading "×" greys every column from 0 to Grid1_Col_n.
            If Mid(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value, 1, 1) = "×" Then
                For i As Integer = 0 To Grid1_Col_n
                    DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGray
                Next
            Else
                ' Otherwise the row is first reset to the window colour, then column 0 is marked
                ' green and column 3 cyan.
                For i As Integer = 0 To Grid1_Col_n
                    DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Style.BackColor = SystemColors.Window
                Next
                DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGreen
                DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightCyan
            End If
        End If

        ' Recalculation runs after every edit end that reaches this point, including after a
        ' duplicate was cleared.
        Calc_Keisan()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Draws 1-based row numbers in the row header cells (ColumnIndex &lt; 0). The column header
    ''' row (RowIndex -1) is excluded, so it keeps its default painting.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        '------------------------------------------------------------------------------------
        ';解説
        '   DataGridView行のヘッダーに行Indexを表示します。
        '------------------------------------------------------------------------------------
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            ' The default parts are painted first so the background and borders stay; only the
            ' number is drawn on top.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim r As Rectangle = e.CellBounds
            ' Shrinking the bounds by 2 pixels on each side keeps the right-aligned number off the
            ' border. RowIndex 0 is drawn as "1".
            r.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
                                  e.CellStyle.Font, r, e.CellStyle.ForeColor, _
                                  TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Handled stops the grid from painting the header again over the number.
            e.Handled = True
        End If
    End Sub
    '//  +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    '//  OOOOOO 大項目工事（データーグリッドビュー） OOOOOO

    Private Sub DataGridView2_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        ' Mono enters the grid's first cell while it creates the window, before Load names the files.
        If Temp_Path_name_Header = "" Then Exit Sub

        ' Without a selected Grid1 section number, the warning is shown and the cell address, IME
        ' mode and pick list are left unchanged.
        If Len(Trim(Top_select)) <= 0 Then
            smsg = "<Top No>が空白です"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        DataGrid2_Cell_X = DataGridView2.CurrentCellAddress.X
        DataGrid2_Cell_Y = DataGridView2.CurrentCellAddress.Y

        ' The pick list is emptied on every entry; only column 3 fills it again.
        List_mas.Items.Clear()

        master_Position = ""
        Select Case DataGrid2_Cell_X
            Case 0, 1, 2
                DataGridView2.ImeMode = ImeMode.Off
            Case 3
                ' Column 3 offers three fixed choices, and master_Position "2-3" tells the list
                ' handler which grid and column the choice belongs to.
                List_mas.Items.Add("3")
                List_mas.Items.Add("切上0")
                List_mas.Items.Add("切捨0")
                master_Position = "2-3"
            Case Else
                DataGridView2.ImeMode = ImeMode.On
        End Select


    End Sub
    Private Sub DataGridView2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit

        If koteihensuu_Area = True And DataGridView2.RowCount > 0 Then
            ' The splitter follows the row count at 20 pixels a row plus two rows of margin, for
            ' example 5 rows give (5 + 2) * 20 = 140.
            Me.SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20
        End If

        ' Every edit end in this grid triggers recalculation.
        Calc_Keisan()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Same header numbering as Grid1: 1-based index, 2-pixel margin, Handled set.
    ''' </summary>
    Private Sub DataGridView2_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting
        '------------------------------------------------------------------------------------
        ';解説
        '   DataGridView行のヘッダーに行Indexを表示します。
        '------------------------------------------------------------------------------------
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim r As Rectangle = e.CellBounds
            r.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
                                  e.CellStyle.Font, r, e.CellStyle.ForeColor, _
                                  TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If

    End Sub
    Private Sub DataGridView2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView2.MouseUp
        ' Integer division by &H100000 turns MouseButtons.Right (&H200000) into 2 and Left
        ' (&H100000) into 1, so only a right click opens the menu.
        Dim Button As Int16 = eventArgs.Button \ &H100000                   ' 右クリック(2)の検出
        ' Dividing by &H10000 maps Shift to 1, Control to 2 and Alt to 4, and sums them when
        ' several are held.
        Dim Shift As Int16 = Control.ModifierKeys \ &H10000                 ' シフトキーと協同
        If Button = 2 Then
            ' MousePosition is in screen coordinates, which ContextMenuStrip.Show(Point) expects.
            Dim p As Point = System.Windows.Forms.Control.MousePosition     ' カーソルの座標を取得する
            ' All four row commands are enabled only when at least one cell is selected.
            If DataGridView2.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                '   貼付けﾒ ﾆｭｰ
                行追加2ToolStripMenuItem.Enabled = True
                行コピー2ToolStripMenuItem.Enabled = True
                行貼付け2ToolStripMenuItem.Enabled = True
                行削除2ToolStripMenuItem.Enabled = True
            Else                                                            '               セル選択がない場合
                行追加2ToolStripMenuItem.Enabled = False
                行コピー2ToolStripMenuItem.Enabled = False
                行貼付け2ToolStripMenuItem.Enabled = False
                行削除2ToolStripMenuItem.Enabled = False
            End If
            ContextMenuStrip2.Show(p)
        End If
    End Sub

    '       +++++++++++++++++++++++++++++++++++++++++++++
    '       ++++++++++           Context Menu   ++++++++
    '       +++++++++++++++++++++++++++++++++++++++++++++

    Private Sub 行追加2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加2ToolStripMenuItem.Click
        ' Inserts a blank row above the current row; this needs a current cell.
        DataGridView2.Rows.Insert(DataGridView2.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Copies the selected whole rows of Grid2 into DaihenGrid_Select_y for the paste command.
    ''' </summary>
    Private Sub 行コピー2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー2ToolStripMenuItem.Click

        Dim i As Int16
        Dim ccount As Int16 = 0
        With DataGridView2
            Dim hcol As Boolean = False
            ' Only SelectedRows are scanned, so a selection of single cells yields no rows and
            ' ends at the "blank source" message.
            For Each c As DataGridViewRow In .SelectedRows
                For i = 0 To DaihenGrid_Col_n
                    If Len(Trim(.Item(i, c.Index).Value)) > 0 Then
                        hcol = True
                        Exit For
                    End If
                Next
            Next
            If hcol = False Then
                ans = MessageBox.Show("ｺﾋﾟｰ元が空白です。 処理を中止します。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            ' ReDim to (DaihenGrid_Col_n, count) gives count + 1 row slots; rows fill slots 0 to
            ' count - 1 in SelectedRows order.
            DaihenGrid_Select_n = .Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)

            For Each c As DataGridViewRow In .SelectedRows
                For i = 0 To DaihenGrid_Col_n
                    DaihenGrid_Select_y(i, ccount) = .Item(i, c.Index).Value
                Next
                ccount += 1
            Next
        End With

    End Sub
    Private Sub 行貼付け2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け2ToolStripMenuItem.Click
        ' DaihenGrid_Select_n stays set after a copy or delete, so the same buffer can be pasted
        ' many times.
        If DaihenGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ' Only Yes pastes. No and Cancel skip the insert, but the splitter update and Calc_Keisan
        ' below still run.
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        Dim i, j As Int16
        If ans = MsgBoxResult.Yes Then
            Dim k As Integer
            k = DataGridView2.CurrentCell.RowIndex
            With DataGridView2
                ' Each row is inserted at k and k then moves down, so the buffer goes in reverse
                ' slot order; three buffered rows pasted at row 5 fill rows 5, 6 and 7 with slots
                ' 2, 1 and 0, and the old row 5 moves to 8.
                For j = DaihenGrid_Select_n - 1 To 0 Step -1
                    .Rows.Insert(k)
                    For i = 0 To DaihenGrid_Col_n
                        .Item(i, k).Value = DaihenGrid_Select_y(i, j)
                    Next
                    k += 1
                Next
            End With
        ElseIf ans = MsgBoxResult.No Then

        End If

        ' The splitter is resized here as in CellEndEdit, because rows may have been added.
        If koteihensuu_Area = True And DataGridView2.RowCount > 0 Then
            Me.SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20
        End If

        Calc_Keisan()
    End Sub
    ''' <summary>
    ''' Deletion keeps a copy of the removed rows in the same buffer the copy command uses, so the
    ''' paste command can put them back.
    ''' </summary>
    Private Sub 行削除2ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除2ToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' The buffer is refilled only after Yes; on No or Cancel the earlier copy is kept.
            DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)

            Dim i As Int16
            Dim ccount As Int16 = 0
            With DataGridView2
                For Each c As DataGridViewRow In .SelectedRows
                    For i = 0 To DaihenGrid_Col_n
                        DaihenGrid_Select_y(i, ccount) = .Item(i, c.Index).Value
                    Next
                    ccount += 1
                Next

                ' From here on, any error in removing a row is skipped and the loop goes on with
                ' the next selected row.
                On Error Resume Next

                For Each c As DataGridViewRow In .SelectedRows
                    .Rows.Remove(.Rows(c.Index))
                Next
            End With
        ElseIf ans = MsgBoxResult.No Then

        End If
        ' Recalculation also runs when the deletion was declined.
        Calc_Keisan()
    End Sub


    '   OOOOOOO  外装・屋根工事（データーグリッドビュー1）    OOOOOOOO
    '               +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub DataGridView101_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellEnter
        ' Mono enters the grid's first cell while it creates the window, before Load names the files.
        If Temp_Path_name_Header = "" Then Exit Sub

        ' Same Top_select gate as Grid2.
        If Len(Trim(Top_select)) <= 0 Then
            smsg = "<Top No>が空白です"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y

        ' IME rules: column 0 always on. On a row with blank column 0, only column 2 is on. On a
        ' filled row, only column 5 is off. For example, column 3 of a blank row gets the IME off.
        DataGridView101.ImeMode = ImeMode.Off
        If DataGrid101_Cell_X = 0 Then
            DataGridView101.ImeMode = ImeMode.On
        Else
            If Len(Trim(DataGridView101.Item(0, DataGridView101.CurrentCellAddress.Y).Value)) <= 0 Then
                If DataGrid101_Cell_X = 2 Then
                    DataGridView101.ImeMode = ImeMode.On
                Else
                    DataGridView101.ImeMode = ImeMode.Off
                End If
            Else
                If DataGrid101_Cell_X = 5 Then
                    DataGridView101.ImeMode = ImeMode.Off
                Else
                    DataGridView101.ImeMode = ImeMode.On
                End If
            End If
        End If


        '   工事区分使用     
        If DataGridView101.CurrentCellAddress.X = 8 Then
            master_Position = "項目工事区分"
        Else
            master_Position = ""
        End If

        ' The master_Position passed to Set_List_master is decided by this test: "計算式桁数B1" for
        ' column 6 on a row whose column 0 is blank, otherwise empty.
        If DataGrid101_Cell_X = 6 And Len(Trim(DataGridView101.Item(0, DataGridView101.CurrentCellAddress.Y).Value)) <= 0 Then
            master_Position = "計算式桁数B1"
        Else
            master_Position = ""
        End If

        ' Row positioning runs before the pick list is built and the column title is shown.
        DataGridView_Row_Position()

        Set_List_master()

        ' Clears any message left from an earlier cell.
        Label_mes.Text = ""

        '   DataGridViewの現在位置のタイトルを表示
        Set_DataGridView_Column_Taitol()

        Exit Sub

    End Sub

    '  OOOOOOO  外装・屋根工事（データーグリッドビュー2）  OOOOOOO

    Private Sub DataGridView102_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView102.CellEnter
        ' Mono enters the grid's first cell while it creates the window, before Load names the files.
        If Temp_Path_name_Header = "" Then Exit Sub

        ' Grid102 follows the same steps as Grid101. Only its position fields and the list key
        ' "計算式桁数B2" differ.
        If Len(Trim(Top_select)) <= 0 Then
            smsg = "<Top No>が空白です"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        DataGrid102_Cell_X = DataGridView102.CurrentCellAddress.X
        DataGrid102_Cell_Y = DataGridView102.CurrentCellAddress.Y

        ' IME rules are the same as Grid101's: column 0 on, column 2 only on blank rows, column 5
        ' off on filled rows.
        DataGridView102.ImeMode = ImeMode.Off
        If DataGrid102_Cell_X = 0 Then
            DataGridView102.ImeMode = ImeMode.On
        Else
            If Len(Trim(DataGridView102.Item(0, DataGridView102.CurrentCellAddress.Y).Value)) <= 0 Then
                If DataGrid102_Cell_X = 2 Then
                    DataGridView102.ImeMode = ImeMode.On
                Else
                    DataGridView102.ImeMode = ImeMode.Off
                End If
            Else
                If DataGrid102_Cell_X = 5 Then
                    DataGridView102.ImeMode = ImeMode.Off
                Else
                    DataGridView102.ImeMode = ImeMode.On
                End If
            End If
        End If

        '   工事区分使用     
        If DataGridView102.CurrentCellAddress.X = 8 Then
            master_Position = "項目工事区分"
        Else
            master_Position = ""
        End If

        If DataGrid102_Cell_X = 6 And Len(Trim(DataGridView102.Item(0, DataGridView102.CurrentCellAddress.Y).Value)) <= 0 Then
            ' Column 6 on a row with blank column 0 selects the B2 list; any other cell leaves
            ' master_Position empty.
            master_Position = "計算式桁数B2"
        Else
            master_Position = ""
        End If

        ' Same order as Grid101: row position, pick list, message cleared, column title.
        DataGridView_Row_Position()

        Set_List_master()

        Label_mes.Text = ""

        '   DataGridViewの現在位置のタイトルを表示
        Set_DataGridView_Column_Taitol()

        Exit Sub

    End Sub

    '   OOOOOOO  内装・天井・壁工事（データーグリッドビュー1）    OOOOOOOO
    '               +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub DataGridView105_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView105.KeyDown
        Dim i, j As Int16
        ' Enter is marked handled and sent as Tab, so the cursor moves right instead of down.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Delete Then             '   行削除
            ' Delete removes the selected whole rows after saving them in HiroiGrid_Select_y, so
            ' Ctrl+V can insert them again.
            HiroiGrid_Select_n = DataGridView105.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)

            Dim ccount As Int16 = 0
            With DataGridView105
                For Each c As DataGridViewRow In .SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, ccount) = .Item(i, c.Index).Value
                    Next
                    ccount += 1
                Next

                ' Errors in removing rows are skipped here as in the Grid2 delete command.
                On Error Resume Next

                For Each c As DataGridViewRow In .SelectedRows
                    .Rows.Remove(.Rows(c.Index))
                Next
            End With
            Calc_Keisan()
        ElseIf e.KeyCode = Keys.C Then
            If e.Control = True Then
                '   行コピー
                HiroiGrid_Select_n = DataGridView105.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ' Ctrl+C fills two buffers from the same rows: HiroiGrid_Select_y with
                ' HiroiGrid_Col_n + 1 columns and DataGrid401_Select_y with Grid401_Col_n + 1
                ' columns.
                ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
                DataGrid401_Select_n = HiroiGrid_Select_n
                ReDim DataGrid401_Select_y(Grid401_Col_n, DataGrid401_Select_n)

                Dim ccount As Int16 = 0
                With DataGridView105
                    For Each c As DataGridViewRow In .SelectedRows
                        For j = 0 To HiroiGrid_Col_n
                            HiroiGrid_Select_y(j, ccount) = .Item(j, c.Index).Value
                        Next
                        For i = 0 To Grid401_Col_n
                            DataGrid401_Select_y(i, ccount) = .Item(i, c.Index).Value
                        Next
                        ' For a row whose column 0 is blank, column 4 is emptied in the Hiroi
                        ' buffer only; the 401 buffer keeps the value.
                        If Len(Trim(.Item(0, c.Index).Value)) <= 0 Then
                            HiroiGrid_Select_y(4, ccount) = ""
                        End If
                        ccount += 1
                    Next
                End With
            End If
        ElseIf e.KeyCode = Keys.V Then
            If e.Control = True Then        ' 行貼付け
                ' Paste uses only the Hiroi buffer and inserts in reverse slot order from the
                ' current row, as the Grid2 paste does, with no confirmation.
                If HiroiGrid_Select_n <= 0 Then
                    smsg = "<コピー元の行>が指定されていません。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                Dim k As Integer
                k = 0
                k = DataGridView105.CurrentCell.RowIndex
                With DataGridView105
                    For j = HiroiGrid_Select_n - 1 To 0 Step -1
                        .Rows.Insert(k)
                        For i = 0 To HiroiGrid_Col_n
                            .Item(i, k).Value = HiroiGrid_Select_y(i, j)
                        Next
                        k += 1
                    Next
                End With
                Calc_Keisan()
            End If
        ElseIf e.KeyData = Keys.Insert Then
            ' KeyData includes modifiers, so only a plain Insert or F12 matches; Ctrl+Insert does
            ' not.
            DataGridView105.Rows.Insert(DataGridView105.CurrentCell.RowIndex)       '行挿入
        ElseIf e.KeyData = Keys.F12 Then         '    上に行複製
            ' Inserts a blank row at the current index, then puts "計" into column 3 of the row at
            ' index Y - 1 and recalculates; when the current row is at index 0 only the insert
            ' happens.
            DataGridView105.Rows.Insert(DataGridView105.CurrentCell.RowIndex)
            If DataGridView105.CurrentCellAddress.Y > 0 Then
                DataGridView105.Item(3, DataGridView105.CurrentCellAddress.Y - 1).Value = "計"
                Calc_Keisan()
            End If
        End If

    End Sub

End Class
