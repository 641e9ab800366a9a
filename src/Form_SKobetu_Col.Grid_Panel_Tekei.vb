' Event handlers for two grids on the form, DataGridView2 and DataGridView101. Row edits share one
' copy buffer per grid: DataGrid2_Select_y/DataGrid2_Select_n and
' HiroiGrid_Select_y/HiroiGrid_Select_n. Ctrl+C, the copy menu item and every delete fill the
' buffer, and Ctrl+V or the paste menu item insert its rows above the current row. DataGridView2
' edits finish in Put_Data, and CellValueChanged fills columns 2, 3 and 15 to 17 from column
' values and form-level fields. DataGridView101 edits and keyboard pastes or deletes finish in
' Calc_Keisan_Tekei. Both grids paint 1-based row numbers in their row headers and open a context
' menu on right click.
Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------
    '-----------------------------------------------------------------------------------
    '
#Region "DataGridView2_CellValueChanged"
    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object,
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        'パネル周長（寸法１，幅厚取り込み)---------------------------------------
        Dim IC As Boolean
        Dim Fig_bw As Double
        ' Mono raises CellValueChanged again when a cell written below is given the value it already
        ' holds (.NET does not), which would call this without end; the nested calls are skipped.
        Static Changing As Boolean
        ' Every exit path below must set Changing back to False first, or the static stays True
        ' and all later cell changes in this grid are ignored.
        If Changing Then Exit Sub
        Changing = True

        ' The row is e.RowIndex, the row of the changed cell, so every value read and written
        ' here belongs to that row. A header text change (row -1, raised by .NET) has no row.
        If e.RowIndex < 0 Then Changing = False : Exit Sub
        ' Gir_Ele_Get runs only when column 1 holds non-blank text, and it receives that trimmed
        ' text plus two empty strings and IC. Its results are then picked by the column-0 letter.
        If Len(Trim(DataGridView2(1, e.RowIndex).Value)) > 0 Then
            Call Gir_Ele_Get(Trim(DataGridView2(1, e.RowIndex).Value), "", "", IC)
            '通しﾀﾞｲﾔならH,B共に *2（部材の種類が''梁''のときのみ取り込み）---------------------
            Select Case Trim(DataGridView2(0, e.RowIndex).Value)
                ' "L" and "D" take index 2 of Gir_Ste_koz and Gir_Ste_zaf, while "R" and "U" take
                ' index 0. Any other letter leaves columns 2 and 3 unchanged.
                Case "L", "D"
                    DataGridView2(2, e.RowIndex).Value = Gir_Ste_koz(2)
                    DataGridView2(3, e.RowIndex).Value = Gir_Ste_zaf(2)
                Case "R", "U"
                    DataGridView2(2, e.RowIndex).Value = Gir_Ste_koz(0)
                    DataGridView2(3, e.RowIndex).Value = Gir_Ste_zaf(0)
            End Select
        End If
        'パネル幅計算(自動)
        If InStr(1, Combo_Pan_Auto.Text, "手動") <> 0 Then Changing = False : Exit Sub
        Call Set_Col_data()
        ' Fig_bw is Panel_dew_ww0, or Panel_dew_ww1 once Col_Flange_t reaches Panel_dew_jyo (equal
        ' counts as reached). Set_Col_data is called first, so the Col_* values read here are the
        ' ones it leaves.
        Fig_bw = Panel_dew_ww0          'パネル幅   S16.11.24
        If Col_Flange_t >= Panel_dew_jyo Then
            Fig_bw = Panel_dew_ww1
        End If
        'パネル'ﾀﾞｲﾔ位置寸法１（H)（通しﾀﾞｲﾔなら）--------------------------------------
        Select Case Trim(DataGridView2(13, e.RowIndex).Value)
            ' Columns 16 and 17 come out as the column sizes widened by Fig_bw on both sides. With
            ' Col_Bx 300 and Fig_bw 25, column 16 becomes 300 + 50 = 350.
            Case "通しﾀﾞｲﾔ"
                Dim wx As Double
                Dim wy As Double
                wx = Col_Bx - Col_Flange_t * 2
                wy = Col_By - Col_Flange_t * 2
                wx = Col_Bx + Fig_bw * 2
                wy = Col_By + Fig_bw * 2
                DataGridView2(16, e.RowIndex).Value = wx
                DataGridView2(17, e.RowIndex).Value = wy
                DataGridView2(15, e.RowIndex).Value = Scj_dai_soto_zai    'S13.04.23
            Case "内ﾀﾞｲﾔ"
                ' Col_Menber containing "H" chooses this branch, and any other text falls to the
                ' Else branch.
                If InStr(1, Col_Menber, "H") <> 0 Then          'H形鋼のとき
                    Dim wx As Double
                    Dim wy As Double
                    ' For example, Col_Bx 300 and Col_Web_t 10 pass (300 − 10) / 2 = 145 to
                    ' Trim_Keta with 0.
                    wx = Trim_Keta((Col_Bx - Col_Web_t) / 2, 0)
                    wy = Col_By - Col_Flange_t * 2
                    DataGridView2(16, e.RowIndex).Value = wx
                    DataGridView2(17, e.RowIndex).Value = wy
                Else                                            '角形鋼のとき
                    Dim wx As Double
                    Dim wy As Double
                    ' The width minus both flange thicknesses. With Col_Bx 300 and Col_Flange_t 22
                    ' this gives 300 − 44 = 256.
                    wx = Col_Bx - Col_Flange_t * 2
                    wy = Col_By - Col_Flange_t * 2
                    DataGridView2(16, e.RowIndex).Value = wx
                    DataGridView2(17, e.RowIndex).Value = wy
                End If
                DataGridView2(15, e.RowIndex).Value = Scj_dai_uch_zai     'S13.04.23
        End Select
        Changing = False
    End Sub
#End Region

#Region "DataGridView2_KeyDown"
    Private Sub DataGridView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyDown
        'From DataGridView1_KeyDown
        '∴ENTERキーによる移動
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the grid's own Enter move, and the sent TAB moves to the next cell
            ' instead.
            e.Handled = True
            SendKeys.Send("{TAB}")
            Exit Sub
        End If
        'Delキーによる行削除
        If e.KeyCode = Keys.Delete Then
            'Delキー：行削除
            DataGrid2_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ' ReDim with an upper bound of DataGrid2_Select_n gives one more row slot than there
            ' are selected rows. Only slots 0 to n−1 are filled and read.
            ReDim DataGrid2_Select_y(Grid2_Col_n, DataGrid2_Select_n)
            Dim i, BS As Integer
            BS = 0
            ' With this set, an error raised while reading or removing a row skips that statement
            ' and the loop goes on, so the handler does not stop part way.
            On Error Resume Next
            For Each dr As DataGridViewRow In DataGridView2.SelectedRows
                For i = 0 To Grid2_Col_n
                    DataGrid2_Select_y(i, BS) = DataGridView2.Item(i, dr.Index).Value
                Next
                BS = BS + 1
                DataGridView2.Rows.Remove(DataGridView2.Rows(dr.Index))
            Next dr

            Exit Sub
        End If
        'Ctrl+C:コピー
        If e.KeyCode = Keys.C _
           AndAlso e.Control = True Then
            ' Ctrl+C only fills the buffer and leaves the grid unchanged. With no row selected the
            ' count is 0, and a later paste does nothing.
            DataGrid2_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid2_Select_y(Grid2_Col_n, DataGrid2_Select_n)
            Dim i As Short, j As Short, BS As Short
            BS = 0
            For Each dr As DataGridViewRow In DataGridView2.SelectedRows
                For i = 0 To Grid2_Col_n
                    DataGrid2_Select_y(i, BS) = DataGridView2.Item(i, dr.Index).Value
                Next
                BS = BS + 1
            Next dr
            Exit Sub
        End If
        'Ctrl+V:貼付け（文字列の書式設定）
        If e.KeyCode = Keys.V _
           AndAlso e.Control = True Then
            ' A count of 0 means nothing was copied, or the last copy or delete had no selected
            ' rows.
            If DataGrid2_Select_n <= 0 Then Exit Sub
            Dim ix, I1, BS As Integer
            BS = 0

            BS = DataGridView2.CurrentCell.RowIndex

            '選択行数分繰り返し（逆順読み込み:先に末尾追加して、以降次の末尾挿入基点のため）
            For I1 = DataGrid2_Select_n - 1 To 0 Step -1
                DataGridView2.Rows.Insert(BS)
                For ix = 0 To Grid2_Col_n
                    DataGridView2.Item(ix, BS).Value = DataGrid2_Select_y(ix, I1)
                Next
                BS = BS + 1
            Next
            Exit Sub
        End If
        'データの挿入
        If e.KeyData = Keys.Insert Then
            DataGridView2.Rows.Insert(DataGridView2.CurrentCell.RowIndex)
        Else

        End If
    End Sub
#End Region

#Region "DataGridView2_CellEnter"
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        ' The stored address is the current cell, and other code in the class can read it after
        ' focus leaves the grid.
        DataGrid2_Cell_X = DataGridView2.CurrentCellAddress.X
        DataGrid2_Cell_Y = DataGridView2.CurrentCellAddress.Y
        ' master_nam is cleared first, so columns 7, 9, 10 and any column not listed call
        ' Set_List_master with an empty name.
        master_nam = ""
        Select Case DataGrid2_Cell_X
            Case 1 : master_nam = "ﾌﾞﾗｹｯﾄ梁"               'S13.04.23
            Case 6 : master_nam = "錆止梁"                  'S13.04.23
            Case 8 : master_nam = "被覆梁"                  'S13.04.23
            Case 11 : master_nam = "被覆天端"               'S13.04.23
            Case 12 : master_nam = "めっき梁"               'S13.04.23
            Case 15 : master_nam = "ﾊﾟﾈﾙ材種"              'S13.04.23
            Case 7
            Case 9
            Case 10
        End Select
        Call Set_List_master()
    End Sub
#End Region

#Region "DataGridView2_CellEndEdit"
    Private Sub DataGridView2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        ' If Edit_On_New_Row returns True, no step below runs, Put_Data included. It is given this
        ' handler's own address.
        If Edit_On_New_Row(DataGridView2, e, AddressOf DataGridView2_CellEndEdit) Then Exit Sub
        Dim i As Short
        'ブロック"*"
        If DataGridView2.CurrentCellAddress.Y > 0 Then
            ' Typing text that begins with "*" copies every column of the row above over this row,
            ' including the edited cell. The "*" itself is therefore replaced by the value above
            ' it.
            If Mid$(DataGridView2.Item(DataGridView2.CurrentCellAddress.X, DataGridView2.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                For i = 0 To Grid2_Col_n
                    DataGridView2.Item(i, DataGridView2.CurrentCellAddress.Y).Value = DataGridView2.Item(i, DataGridView2.CurrentCellAddress.Y - 1).Value
                Next
            End If
        End If
        'Ryu(マーキング在）S13.04.23
        If DataGridView2.CurrentCellAddress.X = 7 Or DataGridView2.CurrentCellAddress.X = 9 Then
            If Len(Trim(DataGridView2.Item(DataGridView2.CurrentCellAddress.X, DataGridView2.CurrentCellAddress.Y).Value)) > 0 Then
                DataGridView2.Item(DataGridView2.CurrentCellAddress.X, DataGridView2.CurrentCellAddress.Y).Value = Trim(DataGridView2.Item(DataGridView2.CurrentCellAddress.X, DataGridView2.CurrentCellAddress.Y).Value.ToUpper)
                If DataGridView2.Item(DataGridView2.CurrentCellAddress.X, DataGridView2.CurrentCellAddress.Y).Value = "1" Then
                    DataGridView2.Item(DataGridView2.CurrentCellAddress.X, DataGridView2.CurrentCellAddress.Y).Value = "LRUD"
                End If
            End If
        End If
        ' Put_Data runs after every edit that gets this far, whether or not a column rule above
        ' changed anything.
        Call Put_Data()
    End Sub
#End Region

#Region "DataGridView2_MouseUp"
    Private Sub DataGridView2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView2.MouseUp
        ' MouseButtons.Right is &H200000, and integer division by &H100000 turns it into 2. Left
        ' gives 1, so only a right click opens the menu.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000
        If Button = 2 Then
            Dim tgt_gp0 As Point = MousePosition           '絶対クリック位置（X,Y)

            ' With no selected cell, all four menu items are disabled, but the menu is still shown
            ' at the pointer.
            If DataGridView2.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then              '選択されているセルがない
                行追加2ToolStripMenuItem.Enabled = False
                行コピー2ToolStripMenuItem.Enabled = False
                行貼付2ToolStripMenuItem.Enabled = False
                行削除2ToolStripMenuItem.Enabled = False
            Else                                                                  '選択されている
                行追加2ToolStripMenuItem.Enabled = True
                行コピー2ToolStripMenuItem.Enabled = True
                行貼付2ToolStripMenuItem.Enabled = True
                行削除2ToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip2.Show(tgt_gp0)
        End If
    End Sub
#End Region

#Region "DataGridView2_CellPainting"
    '********************************************************
    '選択行(ロー）ヘッダーに数字をセット
    '********************************************************
    Private Sub DataGridView2_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting
        'From Edit_Grid_click
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            '行番号を描く範囲を決定する
            'e.AdvancedBorderStyle を使用すると、セルの境界線と重ならなくなる
            Dim indexRect As Rectangle = e.CellBounds
            ' The text rectangle is shrunk by 2 pixels on each side, so the right-aligned number
            ' stays clear of the border.
            indexRect.Inflate(-2, -2)
            '行番号を描画する
            TextRenderer.DrawText(CType(e.Graphics, IDeviceContext), (e.RowIndex + 1).ToString(),
                e.CellStyle.Font,
                indexRect,
                e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub
#End Region

#Region "行追加2ToolStripMenuItem_Click"
    Private Sub 行追加2ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行追加2ToolStripMenuItem.Click
        '選択行にデータの挿入
        DataGridView2.Rows.Insert(DataGridView2.CurrentCell.RowIndex)
    End Sub
#End Region

#Region "行コピー2ToolStripMenuItem_Click"
    Private Sub 行コピー2ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行コピー2ToolStripMenuItem.Click
        '選択行をコピー
        DataGrid2_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid2_Select_y(Grid2_Col_n, DataGrid2_Select_n)
        Dim i As Short, j As Short, BS As Short
        BS = 0
        For Each dr As DataGridViewRow In DataGridView2.SelectedRows
            For i = 0 To Grid2_Col_n
                DataGrid2_Select_y(i, BS) = DataGridView2.Item(i, dr.Index).Value
            Next
            BS = BS + 1
        Next dr
    End Sub
#End Region

#Region "行貼付2ToolStripMenuItem_Click"
    Private Sub 行貼付2ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行貼付2ToolStripMenuItem.Click
        'コピー行を選択行へ貼付け(挿入)
        If DataGrid2_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"                  '2010/02/08
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)    '2010/01/26
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' MessageBox.Show returns DialogResult.Yes, and it compares equal to MsgBoxResult.Yes
        ' because both have the value 6. No and Cancel both skip the insert.
        If ans = MsgBoxResult.Yes Then
            Dim i As Short, j As Short, BS As Integer
            BS = 0
            BS = DataGridView2.CurrentCell.RowIndex

            '選択行数分繰り返し（逆順読込：先に末尾追加して、以降次の末尾挿入基点のため）
            For j = DataGrid2_Select_n - 1 To 0 Step -1
                ' Rows are inserted in the same last-to-first order as the Ctrl+V paste, so both
                ' paths give the same row layout.
                DataGridView2.Rows.Insert(BS)
                For i = 0 To Grid2_Col_n
                    DataGridView2.Item(i, BS).Value = DataGrid2_Select_y(i, j)
                Next
                BS = BS + 1
            Next
        ElseIf ans = MsgBoxResult.No Then
            '追加なし
        End If
        ' Put_Data also runs after No or Cancel, when the grid has not changed.
        Call Put_Data()
    End Sub
#End Region

#Region "行削除2ToolStripMenuItem1_Click"
    Private Sub 行削除2ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 行削除2ToolStripMenuItem.Click
        '選択行の削除
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Deleted rows go into the copy buffer, as with the Delete key, and can be pasted back
        ' afterwards.
        If ans = MsgBoxResult.Yes Then
            DataGrid2_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid2_Select_y(Grid2_Col_n, DataGrid2_Select_n)
            Dim i, BS As Integer
            BS = 0
            On Error Resume Next
            For Each dr As DataGridViewRow In DataGridView2.SelectedRows
                For i = 0 To Grid2_Col_n
                    DataGrid2_Select_y(i, BS) = DataGridView2.Item(i, dr.Index).Value
                Next
                BS = BS + 1
                DataGridView2.Rows.Remove(DataGridView2.Rows(dr.Index))
            Next dr
        ElseIf ans = MsgBoxResult.No Then
            '追加なし
        End If
        ' This runs after any answer, including No and Cancel.
        Call Put_Data()
    End Sub
#End Region

#Region "DataGridView101_KeyDown"
    ''KeyDown
    '∴ENTERキーによる移動
    '∴Ctrl+C:コピー
    '∴Ctrl+V:貼付け（文字列の書式設定）
    '∴データの挿入
    '∴Delキーによる行削除
    Private Sub DataGridView101_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView101.KeyDown
        'From DataGridView1_KeyDown
        '∴ENTERキーによる移動
        If e.KeyCode = Keys.Enter Then
            ' This grid's handler mirrors DataGridView2_KeyDown but uses HiroiGrid_Select_y and
            ' HiroiGrid_Select_n. It also calls Calc_Keisan_Tekei after a delete or paste.
            e.Handled = True
            SendKeys.Send("{TAB}")
            Exit Sub
        End If
        'Delキーによる行削除
        If e.KeyCode = Keys.Delete Then
            'Delキー：行削除
            HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim HiroiGrid_Select_y(Grid101_Col_n, HiroiGrid_Select_n)
            Dim i, BS As Integer
            BS = 0
            On Error Resume Next
            For Each dr As DataGridViewRow In DataGridView101.SelectedRows
                For i = 0 To Grid101_Col_n
                    HiroiGrid_Select_y(i, BS) = DataGridView101.Item(i, dr.Index).Value
                Next
                BS = BS + 1
                DataGridView101.Rows.Remove(DataGridView101.Rows(dr.Index))
            Next dr

            ' Results are recalculated after the delete, so values that depended on the removed
            ' rows are refreshed.
            Call Calc_Keisan_Tekei()
            Exit Sub
        End If
        'Ctrl+C:コピー
        If e.KeyCode = Keys.C _
           AndAlso e.Control = True Then
            ' Ctrl+C only fills the buffer. No recalculation is needed, because the grid does not
            ' change.
            HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim HiroiGrid_Select_y(Grid101_Col_n, HiroiGrid_Select_n)
            Dim i As Short, j As Short, BS As Short
            BS = 0
            For Each dr As DataGridViewRow In DataGridView101.SelectedRows
                For i = 0 To Grid101_Col_n
                    HiroiGrid_Select_y(i, BS) = DataGridView101.Item(i, dr.Index).Value
                Next
                BS = BS + 1
            Next dr
            Exit Sub
        End If
        'Ctrl+V:貼付け（文字列の書式設定）
        If e.KeyCode = Keys.V _
           AndAlso e.Control = True Then
            ' A count of 0 means nothing was copied, or the last copy or delete had no selected
            ' rows.
            If HiroiGrid_Select_n <= 0 Then Exit Sub
            Dim ix, I1, BS As Integer
            BS = 0

            BS = DataGridView101.CurrentCell.RowIndex

            '選択行数分繰り返し（逆順読み込み:先に末尾追加して、以降次の末尾挿入基点のため）
            For I1 = HiroiGrid_Select_n - 1 To 0 Step -1
                DataGridView101.Rows.Insert(BS)
                For ix = 0 To Grid101_Col_n
                    DataGridView101.Item(ix, BS).Value = HiroiGrid_Select_y(ix, I1)
                Next
                BS = BS + 1
            Next
            ' Results are recalculated once after all pasted rows are in place, not once per row.
            Call Calc_Keisan_Tekei()
            Exit Sub
        End If
        'データの挿入
        If e.KeyData = Keys.Insert Then
            DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
        Else

        End If
    End Sub
#End Region

#Region "DataGridView101_CellEnter"
    Private Sub DataGridView101_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEnter
        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y
        'マスター参照ﾎﾟｯﾌﾟ用
        Select Case DataGrid101_Cell_X
            ' For columns 7 to 11 the grid's input method is switched off. Nothing in this handler
            ' switches it back for other columns.
            Case 7, 8, 9, 10, 11
                DataGridView101.ImeMode = ImeMode.Off
        End Select
        ' This grid always uses the same master name, whichever column is entered.
        master_nam = "手計算"                        '2013/04/08
        Call Set_List_master()

        'マスター参照ﾎﾟｯﾌﾟ用-----------------------------------------
        ' The row DataGridView1 last entered: under Mono this grid's CellEnter also comes before Load,
        ' when DataGridView1 has no current cell yet.
        Call Get_Tategu_Data(DataGridView1(6, DataGrid1_Cell_Y).Value)

    End Sub

#End Region

#Region "DataGridView101_CellEndEdit"
    ''' <summary>
    ''' If Edit_On_New_Row returns True, the handler stops before any checks and before
    ''' Calc_Keisan_Tekei.
    ''' </summary>
    Private Sub DataGridView101_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub
        Dim i As Short
        'ブロック"*"
        If DataGridView101.CurrentCellAddress.Y > 0 Then
            ' Typing text that begins with "*" from the second row down copies every column of the
            ' row above over this row, including the edited cell.
            If Mid$(DataGridView101.Item(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value, 1, 1) = "*" Then
                For i = 0 To Grid101_Col_n
                    DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y - 1).Value
                Next
            End If
        End If

            ' The bolt length step runs on every row, including the first.
            If DataGridView101.CurrentCellAddress.X = 5 Then
                Dim mg_m_1, xx, ss, mz, mg As String
                ' The bolt length is rewritten only if all of the following hold. Column 0 is
                ' "ﾎﾞﾙﾄ", and column 2 is "HTB" or "普通ﾎﾞﾙﾄ". Column 4 contains "M", and column 5
                ' contains both "L=" and "+".
                mg_m_1 = DataGridView101.Item(0, DataGridView101.CurrentCellAddress.Y).Value
                xx = DataGridView101.Item(2, DataGridView101.CurrentCellAddress.Y).Value
                ss = DataGridView101.Item(3, DataGridView101.CurrentCellAddress.Y).Value
                mz = DataGridView101.Item(4, DataGridView101.CurrentCellAddress.Y).Value
                mg = DataGridView101.Item(5, DataGridView101.CurrentCellAddress.Y).Value
                If mg_m_1 = "ﾎﾞﾙﾄ" Then
                    If xx = "HTB" Or xx = "普通ﾎﾞﾙﾄ" Then
                        ' A blank column 3 falls back to Steel_htb_zai, but only the local copy
                        ' passed to Calc_Bolt_Length changes. The cell stays blank.
                        If Len(Trim(ss)) <= 0 Then ss = Steel_htb_zai
                        If InStr(1, mz, "M") <> 0 Then
                            If InStr(1, mg, "L=") <> 0 Then
                                If InStr(1, mg, "+") <> 0 Then            ' 1+1, 1+1/2, 1+8/16は式化した後に計算
                                    Dim mg_m_3 As String
                                    Dim Mei_Gei_L As String
                                    Dim Blt_L As Double
                                    mg_m_3 = ""
                                    ' Only the text after "L=" is passed on. "L=1+1/2" sends
                                    ' "1+1/2".
                                    Mei_Gei_L = Mid(mg, InStr(1, mg, "L=") + 2)
                                    Blt_L = 0
                                    Call Calc_Bolt_Length(xx, mz, ss, Mei_Gei_L, Blt_L, mg_m_3)     'mg_m_3 : 算出詳細メッセージ
                                    ' An empty mg_m_3 means the length was worked out, so it is
                                    ' written back as "L=" plus the value. For a length of 55 the
                                    ' cell becomes "L=55". Trim removes the leading space Str adds
                                    ' to positive numbers.
                                    If Len(Trim(mg_m_3)) <= 0 Then
                                        DataGridView101.Item(5, DataGridView101.CurrentCellAddress.Y).Value = "L=" + Trim(Str(Blt_L))
                                    Else
                                        ' A non-empty mg_m_3 is shown to the user, and column 5
                                        ' keeps the text as typed.
                                        ans = MessageBox.Show(mg_m_3, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                    End If

                                End If
                            End If
                        End If
                    End If
                End If
            End If
        If DataGridView101.CurrentCellAddress.X = 7 Then             '計算式
            Dim wd_len As Short
            ' The column 7 text is measured with LenB after trimming. Above 40 a message shows the
            ' count and the limit, but the entry is kept.
            wd_len = LenB(Trim(DataGridView101.Item(7, DataGridView101.CurrentCellAddress.Y).Value))
            If wd_len > 40 Then
                smsg = "計算式が半角<" & wd_len & ">文字です。max半角<40>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)    '2010/01/26
            End If

        ElseIf DataGridView101.CurrentCellAddress.X = 8 Then         '代入変数
            Dim wd_len As Short
            ' The column 8 text is measured the same way, with a limit of 3. Longer text is only
            ' warned about and not rejected.
            wd_len = LenB(Trim(DataGridView101.Item(8, DataGridView101.CurrentCellAddress.Y).Value))
            If wd_len > 3 Then
                smsg = "代入変数が半角<" & wd_len & ">文字です。max半角<3>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)    '2010/01/26
            End If
        ElseIf DataGridView101.CurrentCellAddress.X = 12 Then         '解説
            Dim wd_len As Short
            ' The column 12 text is measured the same way, with a limit of 20. Longer text is only
            ' warned about and not rejected.
            wd_len = LenB(Trim(DataGridView101.Item(12, DataGridView101.CurrentCellAddress.Y).Value))
            If wd_len > 20 Then
                smsg = "解説が半角<" & wd_len & ">文字です。max半角<20>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)    '2010/01/26
            End If
        End If

        'データの反映（計算結果）
        Call Calc_Keisan_Tekei()
    End Sub
#End Region

#Region "DataGridView101_MouseUp"
    Private Sub DataGridView101_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView101.MouseUp
        ' A right click gives 2 here, as in the DataGridView2 handler. Left gives 1 and does not
        ' open the menu.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000
        If Button = 2 Then
            Dim tgt_gp0 As Point = MousePosition           '絶対クリック位置（X,Y)        '2010/06/10

            ' With no selected cell, all four menu items are disabled, but ContextMenuStrip_101 is
            ' still shown at the pointer.
            If DataGridView101.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then              '選択されているセルがない
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else                                                                  '選択されている
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip_101.Show(tgt_gp0)
        End If
    End Sub
#End Region

#Region "DataGridView101_CellPainting"
    '********************************************************
    '行ナンバー
    '********************************************************
    Private Sub DataGridView101_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView101.CellPainting
        'From Edit_Grid_click
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            '行番号を描く範囲を決定する
            'e.AdvancedBorderStyle を使用すると、セルの境界線と重ならなくなる
            Dim indexRect As Rectangle = e.CellBounds
            ' The text rectangle is shrunk by 2 pixels on each side, so the number stays clear of
            ' the border.
            indexRect.Inflate(-2, -2)
            '行番号を描画する
            TextRenderer.DrawText(CType(e.Graphics, IDeviceContext), (e.RowIndex + 1).ToString(),
                e.CellStyle.Font,
                indexRect,
                e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub
#End Region

#Region "行追加100ToolStripMenuItem_Click"
    Private Sub 行追加100ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行追加100ToolStripMenuItem.Click
        ' A blank row is inserted above the current row. Unlike the Delete and Ctrl+V paths, this
        ' does not call Calc_Keisan_Tekei.
        DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
    End Sub
#End Region

End Class
