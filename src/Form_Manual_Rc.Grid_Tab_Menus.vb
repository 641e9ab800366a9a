' Handles row editing on the form's grids. Right-click menus on grids 101 and 301 insert, copy,
' paste and delete rows, and grid 201 receives pasted or cleared rows at a position its CellEnter
' handler records. Edits and on/off toggles on grid 101 are checked and followed by Calc_Keisan.
' Copy and delete fill a form-level buffer: RckutaiGrid_Select_y and its count for grid 101,
' DataGrid301_Select_y and its count for grid 301. A paste therefore works only after one of them
' has run. Row headers of three grids show one-based numbers, and five radio buttons turn yellow
' while checked.
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

#Region "・・・ﾀﾌﾞ101_ｽﾞﾗﾝ処理・・・"

    ''' <summary>
    ''' DataGridView101<行更新後>の処理 
    ''' セル更新後、所定の処理を実行します
    ''' </summary>
    Private Sub DataGridView101_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' When the helper Edit_On_New_Row returns True for this edit, the handler leaves at once,
        ' so none of the copying, length checks or recalculation below run.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub

        Dim Row_xi As Short
        Dim Col_yi As Short

        ' A value beginning with "*" copies from the row above, so the first row (index 0), which
        ' has no row above, is skipped. The position is taken from CurrentCellAddress rather than
        ' from e.
        If DataGridView101.CurrentCellAddress.Y > 0 Then
            If VB.Mid(DataGridView101.Item(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                ' In column 0 the whole row is filled from the row above, every column from 0 to
                ' Grid101_Col_n except column 7, which keeps its own value; e.g. "*" typed in
                ' column 0 of row 5 copies row 4 into row 5 apart from column 7.
                If DataGridView101.CurrentCellAddress.X = 0 Then
                    For Col_yi = 0 To Grid101_Col_n
                        If Col_yi = 7 Then
                        Else
                            DataGridView101.Item(Col_yi, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101.Item(Col_yi, DataGridView101.CurrentCellAddress.Y - 1).Value
                        End If
                    Next
                Else
                    ' In any other column only that one cell is replaced; "*" typed in column 3 of
                    ' row 5 becomes row 4's column 3 value.
                    DataGridView101.Item(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101.Item(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y - 1).Value
                End If
            End If
        End If

        ' The three length checks below only warn: the message box is informational and the value
        ' stays in the cell as typed. The length comes from LenB on the trimmed text and is
        ' compared with 40 for column 6, 3 for column 7 and 20 for column 11.
        If DataGridView101.CurrentCellAddress.X = 6 Then '<計算式>カラム
            Row_xi = LenB(Trim(DataGridView101.Item(6, DataGridView101.CurrentCellAddress.Y).Value))
            ' e.g. a trimmed formula measuring 42 shows the warning with 42 in the text, while one
            ' measuring exactly 40 passes silently.
            If Row_xi > 40 Then
                smsg = "計算式が半角<" & Row_xi & ">文字です。max半角<40>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        ElseIf DataGridView101.CurrentCellAddress.X = 7 Then '<代入変数>カラム
            Row_xi = LenB(Trim(DataGridView101.Item(7, DataGridView101.CurrentCellAddress.Y).Value))
            If Row_xi > 3 Then
                smsg = "代入変数が半角<" & Row_xi & ">文字です。max半角<3>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        ElseIf DataGridView101.CurrentCellAddress.X = 11 Then '<解説>カラム
            Row_xi = LenB(Trim(DataGridView101.Item(11, DataGridView101.CurrentCellAddress.Y).Value))
            If Row_xi > 20 Then
                smsg = "解説が半角<" & Row_xi & ">文字です。max半角<20>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' Calc_Keisan runs after every completed edit, whether or not a warning was shown or a row
        ' was copied above.
        Calc_Keisan()

    End Sub


    ''' <summary>
    ''' DataGridView101のマウスボタンを離した時の処理
    ''' </summary>
    Private Sub DataGridView101_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView101.MouseUp
        ' MouseButtons.Right is &H200000 and Left is &H100000, so integer division by &H100000
        ' gives 2 for a right click and 1 for a left click. The modifier value divided by &H10000
        ' gives 1 for Shift, 2 for Control and 4 for Alt; the menu logic below reads only btn.
        Dim btn As Short = eventArgs.Button \ &H100000   'マウスのボタンを調べる
        Dim velu As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If btn = 2 Then
            'マウス右クリック
            Dim pnt As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            ' All four menu items are enabled or disabled together from the count of selected
            ' cells, so with nothing selected the menu still opens but every item is disabled.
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

            ' The menu opens where the mouse is, since Control.MousePosition is in screen
            ' coordinates, as Show expects here.
            Me.ContextMenuStrip100.Show(pnt)

        End If
    End Sub


    ''' <summary>
    ''' 行ヘッダーに行番号を表示させる_DataGridView101 
    ''' 行ヘッダーに行番号を表示する
    ''' </summary>
    Private Sub DataGridView101_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView101.CellPainting
        ' A column index below zero means the row header cell, and a non-negative row index
        ' excludes the column header row, so only row headers are custom drawn.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            'RowHeaderCell に行番号を表示する場合
            '行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' Shrinks the drawing area by 2 pixels on every side so the number sits right-aligned
            ' inside the header border; row index 0 is drawn as "1".
            indexRect.Inflate(-2, -2)

            '行番号を描画する
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, _
                indexRect, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            '描画が完了したことを知らせる
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' 行ヘッダーに行番号を表示させる_DataGridView301 
    ''' 行ヘッダーに行番号を表示する
    ''' </summary>
    Private Sub DataGridView301_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting
        ' Same row-header numbering as grid 101: default painting first, then the one-based index
        ' drawn right-aligned, and Handled set so the grid does not paint the cell again over it.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            'RowHeaderCell に行番号を表示する場合
            '行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            '行番号を描画する
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, _
                indexRect, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            '描画が完了したことを知らせる
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' 行ヘッダーに行番号を表示させる_DataGridView501
    ''' 行ヘッダーに行番号を表示する
    ''' </summary>
    Private Sub DataGridView501_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView501.CellPainting
        ' Identical to the grid 101 and grid 301 handlers, so a change to the numbering style has
        ' to be made in all three.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            'RowHeaderCell に行番号を表示する場合
            '行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            '行番号を描画する
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, _
                indexRect, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            '描画が完了したことを知らせる
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Inserts a blank row at the current cell's row, pushing that row and the ones below it down
    ''' by one; on any tab other than index 0 the click does nothing.
    ''' </summary>
    Private Sub 行追加100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加100ToolStripMenuItem.Click

        Dim flag As Integer = TabControl1.SelectedIndex
        Select Case flag
            Case 0              'ﾀﾌﾞNO= 0(仮定断面入力)
                DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
        End Select

    End Sub

    ''' <summary>
    ''' Fills the grid 101 buffer with the selected rows for a later paste on grid 101 or grid 201.
    ''' Column 7 is never copied, so those buffer slots stay Nothing and pasted rows come out with
    ''' that column empty.
    ''' </summary>
    Private Sub 行コピー100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピー100ToolStripMenuItem.Click
        '行コピー
        Dim Col_yi As Short
        Dim S_Col_yi As Short = 0
        Dim C_flag As Boolean = False

        Dim flag As Integer = TabControl1.SelectedIndex
        Select Case flag
            Case 0              'ﾀﾌﾞNO= 0(仮定断面入力)

                ' Scans the selected rows for any cell whose trimmed text is non-empty; Exit For
                ' leaves only the column loop, but C_flag stays True once set.
                For Each Row_Data As DataGridViewRow In Me.DataGridView101.SelectedRows
                    For Col_yi = 0 To Grid101_Col_n
                        If Len(Trim(DataGridView101.Item(Col_yi, Row_Data.Index).Value)) > 0 Then
                            C_flag = True
                            Exit For            'Exit For & FOR NEXT文を抜ける
                        End If
                    Next
                Next

                ' When every selected cell is blank, or no row is selected, the handler stops here
                ' and the earlier buffer and count are left as they were.
                If C_flag = False Then
                    ans = MessageBox.Show("ｺﾋﾟｰ元が空白です。 処理を中止します。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

        End Select

        ' The count of selected rows becomes the buffer's row count; ReDim without Preserve then
        ' discards whatever an earlier copy or delete had stored.
        flag = TabControl1.SelectedIndex
        Select Case flag
            Case 0              'ﾀﾌﾞNO= 0(仮定断面入力)

                'Form_Manual_Rc<モジュール定義>
                RckutaiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)


        End Select

        'これは普遍
        ReDim RckutaiGrid_Select_y(RckutaiGrid_Col_n, RckutaiGrid_Select_n)

        flag = TabControl1.SelectedIndex
        Select Case flag
            Case 0              'ﾀﾌﾞNO= 0(仮定断面入力)

                ' Buffer slots are filled in the order SelectedRows enumerates, with S_Col_yi
                ' giving slot 0, 1, 2 and so on; the paste handlers read these slots from the last
                ' down to 0.
                For Each Row_Data As DataGridViewRow In Me.DataGridView101.SelectedRows
                    For Col_yi = 0 To Grid101_Col_n
                        If Col_yi <> 7 Then     '代入変数欄以外
                            RckutaiGrid_Select_y(Col_yi, S_Col_yi) = DataGridView101.Item(Col_yi, Row_Data.Index).Value
                        End If
                    Next
                    S_Col_yi = S_Col_yi + 1
                Next

        End Select

    End Sub

    ''' <summary>
    ''' 右クリック時の貼付けの処理 
    ''' </summary>
    Private Sub 行貼付け101ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付け100ToolStripMenuItem.Click

        ' A count of zero or less means no copy or delete has filled the buffer with rows, so the
        ' paste is refused with a message.
        Dim Row_X As Short

        '仮定断面入力(分布等)
        If RckutaiGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' On tab index 0 the insertion point is the current cell's row, and the buffered rows go
        ' in there without any confirmation.
        Dim Paste_row As Integer = 0    'InsertするRowIndex
        Dim flag As Integer = TabControl1.SelectedIndex
        Select Case flag
            Case 0              'ﾀﾌﾞNO= 0(仮定断面入力)
                Paste_row = DataGridView101.CurrentCell.RowIndex
        End Select

        Dim Array_Y As Short                'ｺﾋﾟｰ行indexｶｳﾝﾀｰyp 
        ' Slots are inserted from the last to the first while the insert position moves down one
        ' each time; e.g. three slots pasted at row 4 put slot 2 at row 4, slot 1 at row 5 and
        ' slot 0 at row 6, so the block appears in reverse buffer order.
        For Array_Y = RckutaiGrid_Select_n - 1 To 0 Step -1

            flag = TabControl1.SelectedIndex
            Select Case flag
                Case 0              'ﾀﾌﾞNO= 0(仮定断面入力)

                    '---------------------------------------------------------------------
                    '挿入（名前・位置）
                    DataGridView101.Rows.Insert(Paste_row)

                    ' Every column from 0 to Grid101_Col_n is written, so a slot left Nothing by
                    ' the copy handler leaves that column empty in the new row.
                    For Row_X = 0 To Grid101_Col_n
                        DataGridView101.Item(Row_X, Paste_row).Value = RckutaiGrid_Select_y(Row_X, Array_Y)
                    Next
                    '---------------------------------------------------------------------

            End Select
            Paste_row = Paste_row + 1
        Next

        '断面力の計算
        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' Works as a cut: the selected rows are saved into the same buffer the copy handler uses and
    ''' then removed, so a following paste can put them back elsewhere. Removal happens without
    ''' confirmation, and Calc_Keisan runs afterwards.
    ''' </summary>
    Private Sub 行削除100ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除100ToolStripMenuItem.Click
        Dim Row_xi As Integer

        Dim flag As Integer = TabControl1.SelectedIndex
        Select Case flag
            Case 0              'ﾀﾌﾞNO= 0(仮定断面入力)
                '---------------------------------------------------------------------
                RckutaiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
                '---------------------------------------------------------------------

        End Select

        '2010/08/17 一旦　ｺﾋﾟｰ(説明欄は空白で)
        ReDim RckutaiGrid_Select_y(RckutaiGrid_Col_n, RckutaiGrid_Select_n)

        Dim Col_xi As Integer
        Dim Row_yi As Integer = 0
        flag = TabControl1.SelectedIndex
        Select Case flag
            Case 0              'ﾀﾌﾞNO= 0(仮定断面入力)
                On Error GoTo 0
                ' The uncommitted new row at the bottom cannot be removed, so it is skipped and
                ' not counted; unlike copy, every column including 7 is saved.
                For Each Row_Data As DataGridViewRow In Me.DataGridView101.SelectedRows
                    If Row_Data.IsNewRow Then Continue For
                    'ｺﾋﾟｰ
                    For Col_xi = 0 To Grid101_Col_n
                        RckutaiGrid_Select_y(Col_xi, Row_yi) = DataGridView101.Item(Col_xi, Row_Data.Index).Value
                    Next
                    Row_yi = Row_yi + 1
                    '削除
                    DataGridView101.Rows.Remove(DataGridView101.Rows(Row_Data.Index))
                Next
                ' The count is reset to the rows actually saved, so a later paste inserts exactly
                ' those and not an empty slot reserved for a skipped new row.
                RckutaiGrid_Select_n = Row_yi
        End Select

        Calc_Keisan()


    End Sub

    ''' <summary>
    ''' Toggles each selected row of grid 101 between on and off by adding or removing a leading "×"
    ''' on its formula in column 6, and recolours the row to match.
    ''' </summary>
    Private Sub OnoffTool101StripMenuItem_Click(sender As Object, e As EventArgs) Handles onoff101ToolStripMenuItem.Click

        For Each Row_Data As DataGridViewRow In Me.DataGridView101.SelectedRows()

            ' Moving the current cell to column 0 of each row in turn leaves the last processed
            ' row current when the loop ends.
            DataGridView101.CurrentCell = DataGridView101.Item(0, Row_Data.Index())

            Dim col_xi As Integer

            ' A non-blank formula is toggled; a blank one is only switched off, since the ElseIf
            ' below covers exactly the remaining case.
            If Len(Trim(DataGridView101.Item(6, Row_Data.Index).Value)) > 0 Then
                '計算式ＯＮ/ＯＦＦ処理

                '当該行の先頭が"×"なら
                If VB.Mid(DataGridView101.Item(6, Row_Data.Index).Value, 1, 1) = "×" Then
                    '計算式先頭の"×"を除く
                    If Len(Trim(DataGridView101.Item(6, Row_Data.Index).Value)) > 1 Then
                        ' Drops only the first character, e.g. "×A+B" becomes "A+B"; a formula
                        ' that is just "×" becomes an empty string instead.
                        DataGridView101.Item(6, Row_Data.Index).Value = VB.Mid(DataGridView101.Item(6, Row_Data.Index).Value, 2)
                    Else
                        DataGridView101.Item(6, Row_Data.Index).Value = ""
                    End If
                    'OFF→ON
                    For col_xi = 0 To Grid101_Col_n
                        ' Switching on restores the per-column colours: column 0 light green,
                        ' columns 1 and 7 light cyan, columns 5, 8 and 9 light yellow, and every
                        ' other column white.
                        Select Case col_xi
                            Case 0
                                DataGridView101.Item(col_xi, Row_Data.Index).Style.BackColor = Color.LightGreen
                            Case 1, 7
                                DataGridView101.Item(col_xi, Row_Data.Index).Style.BackColor = Color.LightCyan
                            Case 5, 8, 9
                                DataGridView101.Item(col_xi, Row_Data.Index).Style.BackColor = Color.LightYellow
                            Case Else
                                DataGridView101.Item(col_xi, Row_Data.Index).Style.BackColor = Color.White
                        End Select
                    Next

                Else
                    '先頭に"×"を追加
                    DataGridView101.Item(6, Row_Data.Index).Value = "×" & DataGridView101.Item(6, Row_Data.Index).Value
                    'ON→OFF
                    For col_xi = 0 To Grid101_Col_n
                        ' Switching off greys every column of the row, e.g. "A+B" becomes "×A+B"
                        ' on a grey row.
                        DataGridView101.Item(col_xi, Row_Data.Index).Style.BackColor = Color.LightGray
                    Next

                End If

                ' Both switching on and switching off a non-blank formula recalculate and then
                ' call Put_data, once for each selected row.
                Calc_Keisan()
                Put_data()

            ElseIf Len(Trim(DataGridView101.Item(6, Row_Data.Index).Value)) = 0 Then
                '計算式が空白

                DataGridView101.Item(6, Row_Data.Index).Value = "×"
                'ON→OFF
                For col_xi = 0 To Grid101_Col_n
                    ' A blank formula becomes a lone "×" on a grey row; toggling it again takes
                    ' the first branch above and returns it to an empty, normally coloured row.
                    DataGridView101.Item(col_xi, Row_Data.Index).Style.BackColor = Color.LightGray
                Next

                ' Only Put_data runs in this case; Calc_Keisan is not called when a blank formula
                ' is switched off.
                Put_data()

            End If

        Next

    End Sub

#End Region

#Region "・・・ﾀﾌﾞ201_ｽﾞﾗﾝ記号・・・"

    ''' <summary>
    ''' Same right-click test as grid 101, but grid 201 offers only paste and clear, enabled
    ''' together while at least one cell is selected.
    ''' </summary>
    Private Sub DataGridView201_MouseUp(ByVal eventsender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView201.MouseUp

        Dim btn As Short = eventArgs.Button \ &H100000   'マウスのボタンを調べる
        Dim velu As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000


        If btn = 2 Then
            '右クリックだったら
            Dim pnt As System.Drawing.Point = System.Windows.Forms.Control.MousePosition
            If DataGridView201.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then

                行貼付201ToolStripMenuItem.Enabled = False
                行ｸﾘｱ201ToolStripMenuItem.Enabled = False
            Else
                行貼付201ToolStripMenuItem.Enabled = True
                行ｸﾘｱ201ToolStripMenuItem.Enabled = True
            End If

            'ContextMenuStrip201をポップアップ表示する
            Me.ContextMenuStrip201.Show(pnt)
        End If
    End Sub

    ''' <summary>
    ''' 201<貼付の処理 
    ''' </summary>
    Private Sub 行貼付201ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付201ToolStripMenuItem.Click
        ' Paste into grid 201 takes only the first buffered row (slot 0) of the grid 101 buffer,
        ' so a copy or delete on grid 101 has to come first.
        Dim Col_xi As Short

        If RckutaiGrid_Select_n <= 0 Then
            '仮定断面入力(分布等)
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The target row is DataGrid201_Cell_Y, kept current by the CellEnter handler, and only
        ' rows 0 and 1 are accepted; any other row is refused with a message.
        If DataGrid201_Cell_Y < 0 Or DataGrid201_Cell_Y > 1 Then

            '仮定断面入力(分布等)
            smsg = "<貼付行>が不正です。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        Else

            smsg = "<コピー行>を貼付ます。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' DialogResult.Yes and MsgBoxResult.Yes both have the value 6, so this comparison
            ' matches a Yes answer; Cancel falls through with nothing written, just like No.
            If ans = MsgBoxResult.Yes Then
                '検討組み合わせデータ
                For Col_xi = 0 To Search_Col_n - 1           '検討列
                    ' Columns 0 to Search_Col_n - 1 take the buffer columns with the same index,
                    ' and column Search_Col_n then takes the buffer's last column, Grid101_Col_n;
                    ' e.g. with Search_Col_n = 4, columns 0 to 3 copy buffer columns 0 to 3 and
                    ' column 4 gets column Grid101_Col_n.
                    DataGridView201.Item(Col_xi, DataGrid201_Cell_Y).Value = RckutaiGrid_Select_y(Col_xi, 0)
                Next
                '計画幅(検討反映)
                DataGridView201.Item(Search_Col_n, DataGrid201_Cell_Y).Value = RckutaiGrid_Select_y(Grid101_Col_n, 0)
            ElseIf ans = MsgBoxResult.No Then
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' 201<行のｸﾘｱ処理
    ''' </summary>
    Private Sub 行ｸﾘｱ付201ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行ｸﾘｱ201ToolStripMenuItem.Click
        Dim Col_xi As Short
        ' Clearing accepts the same rows as paste, 0 and 1 only, and asks for confirmation before
        ' touching them.
        If DataGrid201_Cell_Y < 0 Or DataGrid201_Cell_Y > 1 Then

            '仮定断面入力(分布等)
            smsg = "<ｸﾘｱ行>が不正です。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        Else

            smsg = "<行をｸﾘｱ>します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                ' The range includes Search_Col_n, so the clear also empties the column that paste
                ' fills from Grid101_Col_n.
                For Col_xi = 0 To Search_Col_n
                    DataGridView201.Item(Col_xi, DataGrid201_Cell_Y).Value = ""
                Next
            ElseIf ans = MsgBoxResult.No Then
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stores the cell address each time a cell becomes current; the paste and clear handlers read
    ''' only the row part, DataGrid201_Cell_Y.
    ''' </summary>
    Private Sub DataGridView201_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView201.CellEnter
        DataGrid201_Cell_X = DataGridView201.CurrentCellAddress.X
        DataGrid201_Cell_Y = DataGridView201.CurrentCellAddress.Y

    End Sub

#End Region

#Region "・・・ﾀﾌﾞ301_ｽﾞﾗﾝ使用鉄筋・・・"

    ''' <summary>
    ''' Same insert as on grid 101 but with no tab check: a blank row goes in at the current row.
    ''' </summary>
    Private Sub 行追加301ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加301ToolStripMenuItem.Click
        DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Unlike grid 101 there is no blank check and no column is skipped: every column of every
    ''' selected row goes into the grid 301 buffer, replacing what it held.
    ''' </summary>
    Private Sub 行コピー301ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        'ContextMenuStripクリック後に、最初に呼ばれる（行コピー）
        DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)

        Dim j As Short
        Dim S_Col_yi As Short = 0
        For Each Row_Data As DataGridViewRow In Me.DataGridView301.SelectedRows
            For j = 0 To Grid301_Col_n
                DataGrid301_Select_y(j, S_Col_yi) = DataGridView301.Item(j, Row_Data.Index).Value
            Next
            S_Col_yi = S_Col_yi + 1
        Next

    End Sub

    Private Sub 行貼付け301ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付け301ToolStripMenuItem.Click

        ' The grid 301 buffer is separate from the grid 101 one, so only a copy or delete on grid
        ' 301 makes a paste possible here.
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes inserts rows; No and Cancel both leave the grid untouched.
        If ans = MsgBoxResult.Yes Then

            Dim i As Short                              'ｶﾗﾑ数
            Dim j As Short                              'ｺﾋﾟｰ行indexｶｳﾝﾀｰyp
            Dim Paste_row As Integer = 0
            Paste_row = DataGridView301.CurrentCell.RowIndex

            ' Same reverse-slot insertion as on grid 101, e.g. two buffered slots pasted at row 3
            ' put slot 1 at row 3 and slot 0 at row 4; no recalculation follows on this grid.
            For j = DataGrid301_Select_n - 1 To 0 Step -1
                '---------------------------------------------------------------------
                '挿入（名前・位置）
                DataGridView301.Rows.Insert(Paste_row)
                For i = 0 To Grid301_Col_n
                    DataGridView301.Item(i, Paste_row).Value = DataGrid301_Select_y(i, j)
                Next
                Paste_row = Paste_row + 1
                '---------------------------------------------------------------------
            Next

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' A cut with confirmation: on Yes the selected rows are saved into the grid 301 buffer and
    ''' removed, while on No or Cancel nothing changes and the buffer keeps its earlier contents.
    ''' </summary>
    Private Sub 行削除301ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除301ToolStripMenuItem.Click

        Dim Row_xi As Integer

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ans = MsgBoxResult.Yes Then

            '---------------------------------------------------------------------
            DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
            '---------------------------------------------------------------------

            '2010/08/17 一旦　ｺﾋﾟｰ(説明欄は空白で)
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)

            Dim S_Col_yi As Integer = 0
            Dim Col_xi As Integer
            '---------------------------------------------------------------------
            On Error GoTo 0
            For Each Row_Data As DataGridViewRow In Me.DataGridView301.SelectedRows
                ' The new row is skipped and not counted, so DataGrid301_Select_n below ends as
                ' the number of rows saved and removed.
                If Row_Data.IsNewRow Then Continue For
                'ｺﾋﾟｰ
                For Col_xi = 0 To Grid301_Col_n
                    DataGrid301_Select_y(Col_xi, S_Col_yi) = DataGridView301.Item(Col_xi, Row_Data.Index).Value
                Next
                S_Col_yi = S_Col_yi + 1
                '削除
                DataGridView301.Rows.Remove(DataGridView301.Rows(Row_Data.Index))
            Next
            DataGrid301_Select_n = S_Col_yi
            '---------------------------------------------------------------------

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Grid 301 right-click menu; its four items are enabled together only while at least one cell
    ''' is selected.
    ''' </summary>
    Private Sub DataGridView301_MouseUp(ByVal eventsender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView301.MouseUp
        Dim btn As Short = eventArgs.Button \ &H100000   'マウスのボタンを調べる
        Dim velu As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If btn = 2 Then
            '右クリックだったら
            Dim pnt As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            If DataGridView301.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then

                行追加301ToolStripMenuItem.Enabled = False
                行コピー301ToolStripMenuItem.Enabled = False
                行貼付け301ToolStripMenuItem.Enabled = False
                行削除301ToolStripMenuItem.Enabled = False

            Else

                行追加301ToolStripMenuItem.Enabled = True
                行コピー301ToolStripMenuItem.Enabled = True
                行貼付け301ToolStripMenuItem.Enabled = True
                行削除301ToolStripMenuItem.Enabled = True

            End If

            'ContextMenuStrip301をポップアップ表示する
            Me.ContextMenuStrip301.Show(pnt)
        End If
    End Sub

    ''' <summary>
    ''' Records the current cell of grid 301 whenever it changes, in the same way as grid 201.
    ''' </summary>
    Private Sub DataGridView301_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y
    End Sub

#End Region

#Region "・・・ﾀﾌﾞ401_ﾄﾗｽがついたとき・のｺｰﾄﾞ"
    ''' <summary>
    ''' Each of the five radio buttons here turns yellow when checked; Color.Empty hands the back
    ''' colour back to its default, so an unchecked button loses the highlight.
    ''' </summary>
    Private Sub RadioButton31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton31.CheckedChanged
        If RadioButton31.Checked Then
            RadioButton31.BackColor = Color.Yellow
        Else
            RadioButton31.BackColor = Color.Empty
        End If
    End Sub

    Private Sub RadioButton32_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton32.CheckedChanged
        If RadioButton32.Checked Then
            RadioButton32.BackColor = Color.Yellow
        Else
            RadioButton32.BackColor = Color.Empty
        End If
    End Sub

    Private Sub RadioButton33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton33.CheckedChanged
        If RadioButton33.Checked Then
            RadioButton33.BackColor = Color.Yellow
        Else
            RadioButton33.BackColor = Color.Empty
        End If
    End Sub

    Private Sub RadioButton34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton34.CheckedChanged
        If RadioButton34.Checked Then
            RadioButton34.BackColor = Color.Yellow
        Else
            RadioButton34.BackColor = Color.Empty
        End If
    End Sub

    Private Sub RadioButton35_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton35.CheckedChanged
        If RadioButton35.Checked Then
            RadioButton35.BackColor = Color.Yellow
        Else
            RadioButton35.BackColor = Color.Empty
        End If
    End Sub

#End Region

End Class
