''' <summary>
''' Bulk-edits the coordinates held in the building position arrays. The grid DB points are shown as
''' z, x, y rows, each with an on/off switch, and one chosen axis value is replaced with another
''' across the grid, column, beam, foundation, floor, wall and beam-addition records. Load fills the
''' rows from Grd_Pos_Db, and the radio buttons pick the axis and shade its column. Button1 checks
''' the input, asks twice, then changes every checked part's records that sit at a switched-on row's
''' point, and updates the rows last. Nothing reaches disk until Button3 rewrites the file of each
''' checked part under Data_Dir; Button2 closes without writing.
''' </summary>
Public Class Form_DB_Position_Edit

    ''' <summary>
    ''' Caption text for the form; also the title of every message box the form shows.
    ''' </summary>
    Dim Taitol As String
    Dim Data_path As String
    ''' <summary>
    ''' Hold message box results; ans takes the first answer of each two-step confirmation and ans1
    ''' the second.
    ''' </summary>
    Dim ans, ans1, ans2 As MsgBoxResult
    Dim smsg As String = ""
    ''' <summary>
    ''' Highest column index, inclusive, used by the formatting loop: 0 to 3 covers the z, x and y
    ''' columns plus the switch column, so it must grow if a column is added.
    ''' </summary>
    Dim Grid1_Col_n As Short = 3

    ''' <summary>
    ''' Setup runs in a set order: load the position data, build the combo column, add the part
    ''' list, then add one row per grid point, so the switch column exists before any row is
    ''' created.
    ''' </summary>
    Private Sub Form_Manual_Kutai_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Taitol = "建物DB座標編集"
        Menu_Rock_On()
        Me.Visible = True
        ' Caption is the title, the data directory and the data name, so the user can see which
        ' data set a bulk edit will rewrite.
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        ' Turns the input method off for the form, so typing in the coordinate boxes starts as
        ' direct numeric entry.
        Me.ImeMode = System.Windows.Forms.ImeMode.Off

        ' Called before the rows are built, because the loop below reads Grd_Pos_Db up to
        ' Grd_Db_Count.
        Get_Db_Position_Data()
        ' Must come before rows are added: it swaps the switch column for a combo column, and rows
        ' added afterwards get combo cells in that position.
        Set_DataGrid_Format()

        ' Item order is a contract. Button1 and Button3 test GetItemChecked(0) to (6) to choose,
        ' in turn, the grid, column, beam, foundation, floor, wall and beam-addition arrays.
        ' Inserting or reordering an item changes which database each checkbox controls.
        CheckedListBox.Items.Add("グリッド")
        CheckedListBox.Items.Add("柱")
        CheckedListBox.Items.Add("梁")
        CheckedListBox.Items.Add("基礎")
        CheckedListBox.Items.Add("床組")
        CheckedListBox.Items.Add("壁組")
        CheckedListBox.Items.Add("梁増打")

        Dim i As Short
        ' Every part starts checked, so a bulk edit and a save cover all seven databases unless
        ' the user unchecks some.
        For i = 0 To CheckedListBox.Items.Count - 1
            CheckedListBox.SetItemChecked(i, True)
        Next

        ' The upper bound is inclusive, so index Grd_Db_Count itself is read. Records with an
        ' empty number are skipped and get no row. The switch cell of each new row is left unset,
        ' and the later "off" tests treat it as on.
        For i = 0 To Grd_Db_Count
            With Grd_Pos_Db(i)
                If Len(.no) > 0 Then
                    Dim r As Integer = DataGridView1.Rows.Add()
                    ' Rows show z first, then x, then y. The radio handlers, CellEndEdit and
                    ' Button1 all assume this order: column 0 is z, 1 is x, 2 is y, 3 is the
                    ' switch.
                    DataGridView1.Item(0, r).Value = .z
                    DataGridView1.Item(1, r).Value = .x
                    DataGridView1.Item(2, r).Value = .y
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Runs however the form closes (Button2, Button3 or the title bar), so Menu_Rock_Off always
    ''' pairs with the Menu_Rock_On call made at load.
    ''' </summary>
    Private Sub Form_Manual_Kutai_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Menu_Rock_Off()
    End Sub

    ''' <summary>
    ''' Replaces the designer column "Column1_4" with a drop-down of "", "on" and "off". It then
    ''' sets widths, alignment and the initial grey shading, and disables sorting.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim i As Short

        ' Only "off" excludes a row. An empty choice counts the same as "on" in both CellEndEdit
        ' and Button1.
        Dim Col As New DataGridViewComboBoxColumn
        Col.Items.Add("")
        Col.Items.Add("on")
        Col.Items.Add("off")

        Col.DataPropertyName = "Column1_4"
        ' The combo column is inserted at the old column's index before the old one is removed, so
        ' it lands at index 3, which the rest of the form addresses by number rather than by name.
        DataGridView1.Columns.Insert(DataGridView1.Columns("Column1_4").Index, Col)
        DataGridView1.Columns.Remove("Column1_4")
        Col.Name = "ｽｲｯﾁ"

        ' Sets the switch column's width to 100 so the drop-down text fits.
        DataGridView1.Columns(3).Width = 100

        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Grey marks a column that is not the edit axis. No radio button is selected at load, so
        ' all three coordinate columns start grey until one is chosen.
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.LightGray

        ' Sorting is turned off, so row positions stay in the order the grid database was loaded.
        For i = 0 To Grid1_Col_n
            'ソート機能を削除
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            'ヘッダーセルの中央揃え
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub

    ''' <summary>
    ''' After any cell edit, shades the selected axis column row by row: grey where the switch is
    ''' "off", white otherwise. This is display only; Button1 reads the switch value itself.
    ''' Cell-level Style overrides the column's DefaultCellStyle, so a row shaded here stays that
    ''' colour when a radio handler later recolours the column. If no axis is selected, nothing
    ''' changes.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim f As Integer

        For f = 0 To DataGridView1.RowCount - 1
            ' Value is an Object, so this is a loose comparison. An unset cell compares as an
            ' empty string and is not "off", so it takes the white branch.
            If DataGridView1.Item(3, f).Value = "off" Then
                If RadioButton_z.Checked = True Then
                    DataGridView1.Item(0, f).Style.BackColor = Color.LightGray
                ElseIf RadioButton_x.Checked = True Then
                    DataGridView1.Item(1, f).Style.BackColor = Color.LightGray
                ElseIf RadioButton_y.Checked = True Then
                    DataGridView1.Item(2, f).Style.BackColor = Color.LightGray
                End If
            Else
                ' Covers "on", the empty choice and unset cells, which all count as included rows.
                If RadioButton_z.Checked = True Then
                    DataGridView1.Item(0, f).Style.BackColor = Color.White
                ElseIf RadioButton_x.Checked = True Then
                    DataGridView1.Item(1, f).Style.BackColor = Color.White
                ElseIf RadioButton_y.Checked = True Then
                    DataGridView1.Item(2, f).Style.BackColor = Color.White
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number into each row header, since the grid shows none by itself.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' ColumnIndex below zero selects the row-header column, and RowIndex of at least zero
        ' leaves out the column-header row, which has index -1.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' Shrinks the text area by 2 pixels on every side, so a 40 by 22 header gives a 36 by
            ' 18 box and the number does not touch the border.
            indexRect.Inflate(-2, -2)
            '行番号を描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Choosing z makes column 0 the edit axis. The button turns lime, the other two go back to the
    ''' control colour, and only the z column is white.
    ''' </summary>
    Private Sub RadioButton_z_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton_z.CheckedChanged
        If RadioButton_z.Checked = True Then
            RadioButton_z.BackColor = Color.Lime
            RadioButton_x.BackColor = SystemColors.Control
            RadioButton_y.BackColor = SystemColors.Control
            ' This changes column defaults only. Cells that CellEndEdit already shaded keep their
            ' own colour, because cell styles take precedence.
            DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Same as the z handler, but for column 1 (x).
    ''' </summary>
    Private Sub RadioButton_x_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton_x.CheckedChanged
        If RadioButton_x.Checked = True Then
            RadioButton_x.BackColor = Color.Lime
            RadioButton_z.BackColor = SystemColors.Control
            RadioButton_y.BackColor = SystemColors.Control
            DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Same as the z handler, but for column 2 (y).
    ''' </summary>
    Private Sub RadioButton_y_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton_y.CheckedChanged
        If RadioButton_y.Checked = True Then
            RadioButton_y.BackColor = Color.Lime
            RadioButton_z.BackColor = SystemColors.Control
            RadioButton_x.BackColor = SystemColors.Control
            DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole text on entry, so typing a new value replaces the old one instead of being
    ''' added to it.
    ''' </summary>
    Private Sub Before_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Before.Enter
        Before.SelectAll()
    End Sub

    ''' <summary>
    ''' Up, Down and Enter all move to the After box, so the two boxes work as a two-field cycle.
    ''' </summary>
    Private Sub before_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Before.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = Keys.Up Then After.Focus()
        If KeyCode = Keys.Down Or KeyCode = Keys.Enter Then After.Focus()
        ' Left only jumps boxes when the caret is already at the start, so normal left movement
        ' inside the text still works.
        If KeyCode = Keys.Left Then
            If Before.SelectionStart = 0 Then After.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Selects all on entry, as the Before box does, so a new value overwrites the old one.
    ''' </summary>
    Private Sub After_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles After.Enter
        'フォーカス取得後に全選択
        After.SelectAll()
    End Sub

    ''' <summary>
    ''' Mirror of the Before box keys: Up, Down or Enter, or Left at the start of the text, moves
    ''' focus back to Before.
    ''' </summary>
    Private Sub After_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles After.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = Keys.Up Then Before.Focus()
        If KeyCode = Keys.Down Or KeyCode = Keys.Enter Then Before.Focus()
        If KeyCode = Keys.Left Then
            If After.SelectionStart = 0 Then Before.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs the bulk replacement in memory only. It checks that a part, an axis and both values are
    ''' given, and asks twice. Then, for each checked part, every record end or corner whose point
    ''' equals a switched-on row has its axis value changed from Before to After. The rows are
    ''' updated last. Button3 is what writes the files.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim f As Integer
        Dim h As Integer
        Dim i As Integer
        Dim j As Integer
        Dim Open_ok As Boolean = False
        Dim Execution_Flag As Boolean
        Dim Pitch_Flg As String

        ' At least one part must be checked; the loop stops at the first one found.
        For i = 0 To CheckedListBox.Items.Count - 1
            If CheckedListBox.GetItemChecked(i) = True Then
                Open_ok = True
                Exit For
            End If
        Next

        If Open_ok = False Then
            smsg = "<編集対象部位>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Axis letter taken from the radio buttons. It stays empty when none is selected, and the
        ' check below catches that.
        Pitch_Flg = ""
        If RadioButton_z.Checked = True Then Pitch_Flg = "z"
        If RadioButton_x.Checked = True Then Pitch_Flg = "x"
        If RadioButton_y.Checked = True Then Pitch_Flg = "y"

        If Len(Trim(Pitch_Flg)) <= 0 Then
            smsg = "<編集対象座標>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Only emptiness is checked here. Both boxes are later read with Val, which parses the
        ' leading number, so "3000mm" acts as 3000 and text with no leading digits acts as 0.
        If Len(Trim(Before.Text)) <= 0 Then
            smsg = "<編集前座標値>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Len(Trim(After.Text)) <= 0 Then
            smsg = "<編集後座標値>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Only Yes to both questions runs the replacement; No or Cancel at either step leads to
        ' the abort message. MessageBox returns a DialogResult, and comparing it with
        ' MsgBoxResult.Yes works because both enums give Yes the value 6.
        ans = MessageBox.Show("座標値を一括変換します。", Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        Execution_Flag = False
        If ans = MsgBoxResult.Yes Then
            ans1 = MessageBox.Show("元に戻せないけど････一括変換します？。", Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans1 = MsgBoxResult.Yes Then
                Execution_Flag = True
            End If
        End If

        If Execution_Flag = False Then
            smsg = "<座標値一括返還>を中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Each part's loop sets the bar from 1 up to RowCount, so the values stay inside this
        ' range. The bar restarts for every checked part.
        ProgressBar1.Minimum = 1
        ProgressBar1.Maximum = DataGridView1.RowCount

        j = 1
        '一括変換実行********************************************
        'グリッド****************************************************************
        If CheckedListBox.GetItemChecked(0) = True Then

            For f = 0 To DataGridView1.RowCount - 1

                Select Case Pitch_Flg
                    Case "z"
                        ' Rows set to "off" are skipped, so their points keep their values in
                        ' every part.
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Grd_Db_Count
                                With Grd_Pos_Db(h)
                                    ' A record matches only if z, x and y all equal the row's
                                    ' values exactly, after Val converts the cell text. A row
                                    ' showing 3000 matches a stored 3000 but not 3000.5.
                                    If .z = Val(DataGridView1.Item(0, f).Value) And .x = Val(DataGridView1.Item(1, f).Value) And .y = Val(DataGridView1.Item(2, f).Value) Then

                                        ' The Before test ensures only the chosen value is
                                        ' replaced. Example: x axis, Before 3000, After 3500. The
                                        ' row (0, 3000, 0) moves a matching record's x to 3500. A
                                        ' later row (0, 3500, 0) matches that record's point, but
                                        ' 3500 is not 3000, so it is left alone and nothing is
                                        ' changed twice.
                                        If .z = Val(Before.Text) Then
                                            .z = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                    Case "x"

                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Grd_Db_Count
                                With Grd_Pos_Db(h)
                                    If .z = Val(DataGridView1.Item(0, f).Value) And .x = Val(DataGridView1.Item(1, f).Value) And .y = Val(DataGridView1.Item(2, f).Value) Then

                                        If .x = Val(Before.Text) Then
                                            .x = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                    Case "y"

                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Grd_Db_Count
                                With Grd_Pos_Db(h)
                                    If .z = Val(DataGridView1.Item(0, f).Value) And .x = Val(DataGridView1.Item(1, f).Value) And .y = Val(DataGridView1.Item(2, f).Value) Then

                                        If .y = Val(Before.Text) Then
                                            .y = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If

                End Select

                ' Progress follows the row count: row f sets the value to f + 1.
                ProgressBar1.Value = j
                j = j + 1
            Next

        End If

        '柱****************************************************************
        If CheckedListBox.GetItemChecked(1) = True Then
            ' The counter is reset so this part's loop also runs the bar from 1 to RowCount.
            j = 1
            For f = 0 To DataGridView1.RowCount - 1

                Select Case Pitch_Flg
                    Case "z"

                        If DataGridView1.Item(3, f).Value <> "off" Then
                            ' Column section. The i-end and j-end are checked in separate passes,
                            ' so each end moves only if it sits on a switched-on row and its own
                            ' axis value equals Before.
                            For h = 0 To Col_Db_Count
                                With Col_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .iz = Val(Before.Text) Then
                                            .iz = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                            ' Example, z axis, Before 3000, After 3200: a column from (0, 3000, 0)
                            ' to (3000, 3000, 0) keeps its i-end, because that z is 0, and moves
                            ' its j-end z to 3200.
                            For h = 0 To Col_Db_Count
                                With Col_Pos_Db(h)
                                    If .jz = Val(DataGridView1.Item(0, f).Value) And .jx = Val(DataGridView1.Item(1, f).Value) And .jy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .jz = Val(Before.Text) Then
                                            .jz = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                    Case "x"

                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Col_Db_Count
                                With Col_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .ix = Val(Before.Text) Then
                                            .ix = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                            For h = 0 To Col_Db_Count
                                With Col_Pos_Db(h)
                                    If .jz = Val(DataGridView1.Item(0, f).Value) And .jx = Val(DataGridView1.Item(1, f).Value) And .jy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .jx = Val(Before.Text) Then
                                            .jx = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                    Case "y"

                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Col_Db_Count
                                With Col_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .iy = Val(Before.Text) Then
                                            .iy = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                            For h = 0 To Col_Db_Count
                                With Col_Pos_Db(h)
                                    If .jz = Val(DataGridView1.Item(0, f).Value) And .jx = Val(DataGridView1.Item(1, f).Value) And .jy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .jy = Val(Before.Text) Then
                                            .jy = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If

                End Select

                ProgressBar1.Value = j
                j = j + 1
            Next
        End If

        '梁****************************************************************
        If CheckedListBox.GetItemChecked(2) = True Then
            ' Beam section. Like the columns, it handles both the i-end and the j-end.
            j = 1
            For f = 0 To DataGridView1.RowCount - 1

                Select Case Pitch_Flg
                    Case "z"

                        If DataGridView1.Item(3, f).Value <> "off" Then
                            ' First pass: i-end coordinates against the row's point.
                            For h = 0 To Gir_Db_Count
                                With Gir_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .iz = Val(Before.Text) Then
                                            .iz = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                            ' Second pass: j-end coordinates against the same row.
                            For h = 0 To Gir_Db_Count
                                With Gir_Pos_Db(h)
                                    If .jz = Val(DataGridView1.Item(0, f).Value) And .jx = Val(DataGridView1.Item(1, f).Value) And .jy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .jz = Val(Before.Text) Then
                                            .jz = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                    Case "x"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Gir_Db_Count
                                With Gir_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .ix = Val(Before.Text) Then
                                            .ix = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                            For h = 0 To Gir_Db_Count
                                With Gir_Pos_Db(h)
                                    If .jz = Val(DataGridView1.Item(0, f).Value) And .jx = Val(DataGridView1.Item(1, f).Value) And .jy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .jx = Val(Before.Text) Then
                                            .jx = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                    Case "y"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Gir_Db_Count
                                With Gir_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .iy = Val(Before.Text) Then
                                            .iy = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                            For h = 0 To Gir_Db_Count
                                With Gir_Pos_Db(h)
                                    If .jz = Val(DataGridView1.Item(0, f).Value) And .jx = Val(DataGridView1.Item(1, f).Value) And .jy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .jy = Val(Before.Text) Then
                                            .jy = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                End Select

                ProgressBar1.Value = j
                j = j + 1
            Next
        End If

        '基礎****************************************************************
        If CheckedListBox.GetItemChecked(3) = True Then
            ' Foundation section. Only the i-end is stored, so each record has a single point to
            ' match.
            j = 1
            For f = 0 To DataGridView1.RowCount - 1

                Select Case Pitch_Flg
                    Case "z"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            ' One pass over all foundation records for each switched-on row.
                            For h = 0 To Fnd_Db_Count
                                With Fnd_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .iz = Val(Before.Text) Then
                                            .iz = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                    Case "x"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Fnd_Db_Count
                                With Fnd_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .ix = Val(Before.Text) Then
                                            .ix = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                    Case "y"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Fnd_Db_Count
                                With Fnd_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .iy = Val(Before.Text) Then
                                            .iy = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                End Select

                ProgressBar1.Value = j
                j = j + 1
            Next
        End If

        '床組****************************************************************
        If CheckedListBox.GetItemChecked(4) = True Then
            ' Floor section. Each of the four corners is matched and changed on its own, so a
            ' floor can have some corners moved and not others.
            j = 1
            For f = 0 To DataGridView1.RowCount - 1

                Select Case Pitch_Flg
                    Case "z"
                        If DataGridView1.Item(3, f).Value <> "off" Then

                            ' Corner 1 is matched through z1, x1 and y1.
                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z1 = Val(DataGridView1.Item(0, f).Value) And .x1 = Val(DataGridView1.Item(1, f).Value) And .y1 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .z1 = Val(Before.Text) Then
                                            .z1 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            ' Corner 2 is matched through z2, x2 and y2.
                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z2 = Val(DataGridView1.Item(0, f).Value) And .x2 = Val(DataGridView1.Item(1, f).Value) And .y2 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .z2 = Val(Before.Text) Then
                                            .z2 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            ' Corner 3 is matched through z3, x3 and y3.
                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z3 = Val(DataGridView1.Item(0, f).Value) And .x3 = Val(DataGridView1.Item(1, f).Value) And .y3 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .z3 = Val(Before.Text) Then
                                            .z3 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            ' Corner 4 is matched through z4, x4 and y4.
                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z4 = Val(DataGridView1.Item(0, f).Value) And .x4 = Val(DataGridView1.Item(1, f).Value) And .y4 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .z4 = Val(Before.Text) Then
                                            .z4 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                        End If

                    Case "x"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z1 = Val(DataGridView1.Item(0, f).Value) And .x1 = Val(DataGridView1.Item(1, f).Value) And .y1 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .x1 = Val(Before.Text) Then
                                            .x1 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z2 = Val(DataGridView1.Item(0, f).Value) And .x2 = Val(DataGridView1.Item(1, f).Value) And .y2 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .x2 = Val(Before.Text) Then
                                            .x2 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z3 = Val(DataGridView1.Item(0, f).Value) And .x3 = Val(DataGridView1.Item(1, f).Value) And .y3 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .x3 = Val(Before.Text) Then
                                            .x3 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z4 = Val(DataGridView1.Item(0, f).Value) And .x4 = Val(DataGridView1.Item(1, f).Value) And .y4 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .x4 = Val(Before.Text) Then
                                            .x4 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                        End If

                    Case "y"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z1 = Val(DataGridView1.Item(0, f).Value) And .x1 = Val(DataGridView1.Item(1, f).Value) And .y1 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .y1 = Val(Before.Text) Then
                                            .y1 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z2 = Val(DataGridView1.Item(0, f).Value) And .x2 = Val(DataGridView1.Item(1, f).Value) And .y2 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .y2 = Val(Before.Text) Then
                                            .y2 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z3 = Val(DataGridView1.Item(0, f).Value) And .x3 = Val(DataGridView1.Item(1, f).Value) And .y3 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .y3 = Val(Before.Text) Then
                                            .y3 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Flo_Db_Count
                                With Flo_Pos_Db(h)
                                    If .z4 = Val(DataGridView1.Item(0, f).Value) And .x4 = Val(DataGridView1.Item(1, f).Value) And .y4 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .y4 = Val(Before.Text) Then
                                            .y4 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                        End If
                End Select

                ProgressBar1.Value = j
                j = j + 1
            Next
        End If

        '壁組****************************************************************
        If CheckedListBox.GetItemChecked(5) = True Then
            ' Wall section. It follows the same four-corner scheme as the floors; the derived
            ' start point is reset from corner 1 when Button3 saves.
            j = 1
            For f = 0 To DataGridView1.RowCount - 1

                Select Case Pitch_Flg
                    Case "z"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            ' Corner 1 pass for walls.
                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z1 = Val(DataGridView1.Item(0, f).Value) And .x1 = Val(DataGridView1.Item(1, f).Value) And .y1 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .z1 = Val(Before.Text) Then
                                            .z1 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            ' Corner 2 pass for walls.
                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z2 = Val(DataGridView1.Item(0, f).Value) And .x2 = Val(DataGridView1.Item(1, f).Value) And .y2 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .z2 = Val(Before.Text) Then
                                            .z2 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            ' Corner 3 pass for walls.
                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z3 = Val(DataGridView1.Item(0, f).Value) And .x3 = Val(DataGridView1.Item(1, f).Value) And .y3 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .z3 = Val(Before.Text) Then
                                            .z3 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            ' Corner 4 pass for walls.
                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z4 = Val(DataGridView1.Item(0, f).Value) And .x4 = Val(DataGridView1.Item(1, f).Value) And .y4 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .z4 = Val(Before.Text) Then
                                            .z4 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                        End If

                    Case "x"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z1 = Val(DataGridView1.Item(0, f).Value) And .x1 = Val(DataGridView1.Item(1, f).Value) And .y1 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .x1 = Val(Before.Text) Then
                                            .x1 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z2 = Val(DataGridView1.Item(0, f).Value) And .x2 = Val(DataGridView1.Item(1, f).Value) And .y2 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .x2 = Val(Before.Text) Then
                                            .x2 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z3 = Val(DataGridView1.Item(0, f).Value) And .x3 = Val(DataGridView1.Item(1, f).Value) And .y3 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .x3 = Val(Before.Text) Then
                                            .x3 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z4 = Val(DataGridView1.Item(0, f).Value) And .x4 = Val(DataGridView1.Item(1, f).Value) And .y4 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .x4 = Val(Before.Text) Then
                                            .x4 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                        End If
                    Case "y"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z1 = Val(DataGridView1.Item(0, f).Value) And .x1 = Val(DataGridView1.Item(1, f).Value) And .y1 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .y1 = Val(Before.Text) Then
                                            .y1 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z2 = Val(DataGridView1.Item(0, f).Value) And .x2 = Val(DataGridView1.Item(1, f).Value) And .y2 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .y2 = Val(Before.Text) Then
                                            .y2 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z3 = Val(DataGridView1.Item(0, f).Value) And .x3 = Val(DataGridView1.Item(1, f).Value) And .y3 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .y3 = Val(Before.Text) Then
                                            .y3 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                            For h = 0 To Wal_Db_Count
                                With Wal_Pos_Db(h)
                                    If .z4 = Val(DataGridView1.Item(0, f).Value) And .x4 = Val(DataGridView1.Item(1, f).Value) And .y4 = Val(DataGridView1.Item(2, f).Value) Then

                                        If .y4 = Val(Before.Text) Then
                                            .y4 = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next

                        End If
                End Select

                ProgressBar1.Value = j
                j = j + 1
            Next
        End If

        '梁増打****************************************************************
        If CheckedListBox.GetItemChecked(6) = True Then
            ' Beam-addition section. Like the beams, it has i-end and j-end passes.
            j = 1
            For f = 0 To DataGridView1.RowCount - 1

                Select Case Pitch_Flg
                    Case "z"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            ' i-end pass for beam additions.
                            For h = 0 To Gmas_Db_Count
                                With Gmas_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .iz = Val(Before.Text) Then
                                            .iz = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                            ' j-end pass for beam additions.
                            For h = 0 To Gmas_Db_Count
                                With Gmas_Pos_Db(h)
                                    If .jz = Val(DataGridView1.Item(0, f).Value) And .jx = Val(DataGridView1.Item(1, f).Value) And .jy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .jz = Val(Before.Text) Then
                                            .jz = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                    Case "x"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Gmas_Db_Count
                                With Gmas_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .ix = Val(Before.Text) Then
                                            .ix = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                            For h = 0 To Gmas_Db_Count
                                With Gmas_Pos_Db(h)
                                    If .jz = Val(DataGridView1.Item(0, f).Value) And .jx = Val(DataGridView1.Item(1, f).Value) And .jy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .jx = Val(Before.Text) Then
                                            .jx = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                    Case "y"
                        If DataGridView1.Item(3, f).Value <> "off" Then
                            For h = 0 To Gmas_Db_Count
                                With Gmas_Pos_Db(h)
                                    If .iz = Val(DataGridView1.Item(0, f).Value) And .ix = Val(DataGridView1.Item(1, f).Value) And .iy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .iy = Val(Before.Text) Then
                                            .iy = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                            For h = 0 To Gmas_Db_Count
                                With Gmas_Pos_Db(h)
                                    If .jz = Val(DataGridView1.Item(0, f).Value) And .jx = Val(DataGridView1.Item(1, f).Value) And .jy = Val(DataGridView1.Item(2, f).Value) Then

                                        If .jy = Val(Before.Text) Then
                                            .jy = Val(After.Text)
                                        End If

                                    End If
                                End With
                            Next
                        End If
                End Select

                ProgressBar1.Value = j
                j = j + 1
            Next
        End If


        '区分線************************************************************
        j = 1
        ' The rows themselves are updated only after every part is done, so each part above
        ' compares against the original coordinates. If this step ran first, the rows would
        ' already show After and no record would match. It runs whether or not any particular part
        ' is checked.
        For f = 0 To DataGridView1.RowCount - 1
            Select Case Pitch_Flg
                Case "z"
                    If DataGridView1.Item(3, f).Value <> "off" Then
                        ' Like the parts, a row changes only if it is not "off" and its axis value
                        ' equals Before, so a second run with the same Before finds only rows that
                        ' were switched off.
                        If Val(DataGridView1.Item(0, f).Value) = Val(Before.Text) Then
                            ' Stores the After text exactly as typed, not its Val result. Later
                            ' comparisons read it back through Val.
                            DataGridView1.Item(0, f).Value = After.Text
                        End If
                    End If
                Case "x"
                    If DataGridView1.Item(3, f).Value <> "off" Then
                        If Val(DataGridView1.Item(1, f).Value) = Val(Before.Text) Then
                            DataGridView1.Item(1, f).Value = After.Text
                        End If
                    End If
                Case "y"
                    If DataGridView1.Item(3, f).Value <> "off" Then
                        If Val(DataGridView1.Item(2, f).Value) = Val(Before.Text) Then
                            DataGridView1.Item(2, f).Value = After.Text
                        End If
                    End If
            End Select


            ' Progress for the row update, again running from 1 to RowCount.
            ProgressBar1.Value = j
            j = j + 1
        Next

    End Sub

    ''' <summary>
    ''' Closes without writing anything to disk; FormClosed still releases the menu lock. Only Yes
    ''' closes the form; No and Cancel keep it open.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ans = MessageBox.Show("加えた変更を更新しないで終了します。よろしいですか？", Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes each checked part's array back to its file under Data_Dir, after two confirmations,
    ''' then closes the form. The checked state at save time decides which files are written: a part
    ''' edited and then unchecked is not saved.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As Integer
        Dim Fname As String = ""
        Dim Out_line As String = ""


        ans = MessageBox.Show("加えた変更を更新して終了します。よろしいですか？", Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ans1 = MessageBox.Show("DBの内容を書き換えます････実行しますか？。", Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' The empty Yes branch simply falls through to the writing below; any other answer to
            ' either question returns without writing.
            If ans1 = MsgBoxResult.Yes Then
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        'グリッド****************************************************************
        If CheckedListBox.GetItemChecked(0) = True Then
            ' The full path is the data directory, a backslash, and the part's file name.
            Fname = Data_Dir & "\" & Grd_Pos_DB_path
            ' OpenMode.Output creates or truncates the file, so its whole content is rebuilt from
            ' the array. File number 1 is reused by every section.
            FileOpen(1, Fname, OpenMode.Output)
            For f = 0 To Grd_Db_Count
                With Grd_Pos_Db(f)
                    ' Only records with a non-blank number are written; the rest are left out of
                    ' the file.
                    If Len(Trim(.no)) > 0 Then
                        ' The file order is number, x, y, z, each separated by Ele_k. This differs
                        ' from the on-screen z, x, y order.
                        Out_line = .no & Ele_k & .x & Ele_k & .y & Ele_k & .z
                        PrintLine(1, Out_line)
                    End If
                End With
            Next
            ' Closing here is required before the next section opens file number 1 again.
            FileClose(1)
        End If

        '柱****************************************************************
        If CheckedListBox.GetItemChecked(1) = True Then
            Fname = Data_Dir & "\" & Col_Pos_DB_path
            FileOpen(1, Fname, OpenMode.Output)
            For f = 0 To Col_Db_Count
                With Col_Pos_Db(f)
                    ' A record is kept if its key field is non-blank; records whose key is empty
                    ' or only spaces are dropped.
                    If Len(Trim(.fug)) > 0 Then
                        ' This field sequence is the column file's layout. The i-end x, y, z are
                        ' fields three to five and the j-end x, y, z are fields six to eight; the
                        ' rest is written back unchanged from the array.
                        Out_line = .fug & Ele_k & .kai & Ele_k & .ix & Ele_k & .iy & Ele_k & .iz & Ele_k & .jx & Ele_k & .jy & Ele_k & .jz & Ele_k & .lx & Ele_k & .ly & Ele_k & .ro & Ele_k & .yox & Ele_k & .yoy & Ele_k & .koz & Ele_k & .bui & Ele_k & .hyo & Ele_k & .hyo_pos & Ele_k & .tai & Ele_k & .tai_pos & Ele_k & .sig_L & Ele_k & .jnt_L & Ele_k & .jnl_L & Ele_k & .sig_R & Ele_k & .bpl_fu & Ele_k & .bpl_lv & Ele_k & .ptp0 & Ele_k & .pat0 & Ele_k & .psy0 & Ele_k & .pdx0 & Ele_k & .pdy0 & Ele_k & .plv0 & Ele_k & .pps0 & Ele_k & .ptp1 & Ele_k & .pat1 & Ele_k & .psy1 & Ele_k & .pdx1 & Ele_k & .pdy1 & Ele_k & .plv1 & Ele_k & .pps1 & Ele_k & .ptp2 & Ele_k & .pat2 & Ele_k & .psy2 & Ele_k & .pdx2 & Ele_k & .pdy2 & Ele_k & .plv2 & Ele_k & .pps2 & Ele_k & .ptp3 & Ele_k & .pat3 & Ele_k & .psy3 & Ele_k & .pdx3 & Ele_k & .pdy3 & Ele_k & .plv3 & Ele_k & .pps3 & Ele_k & .ptp4 & Ele_k & .pat4 & Ele_k & .psy4 & Ele_k & .pdx4 & Ele_k & .pdy4 & Ele_k & .plv4 & Ele_k & .pps4 & Ele_k & .ptp5 & Ele_k & .pat5 & Ele_k & .psy5 & Ele_k & .pdx5 & Ele_k & .pdy5 & Ele_k & .plv5 & Ele_k & .pps5 & Ele_k & .ptp6 & Ele_k & .pat6 & Ele_k & .psy6 & Ele_k & .pdx6 & Ele_k & .pdy6 & Ele_k & .plv6 & Ele_k & .pps6 & Ele_k & .ptp7 & Ele_k & .pat7 & Ele_k & .psy7 & Ele_k & .pdx7 & Ele_k & .pdy7 & Ele_k & .plv7 & Ele_k & .pps7 & Ele_k & .ptp8 & Ele_k & .pat8 & Ele_k & .psy8 & Ele_k & .pdx8 & Ele_k & .pdy8 & Ele_k & .plv8 & Ele_k & .pps8 & Ele_k & .ptp9 & Ele_k & .pat9 & Ele_k & .psy9 & Ele_k & .pdx9 & Ele_k & .pdy9 & Ele_k & .plv9 & Ele_k & .pps9
                        PrintLine(1, Out_line)
                    End If
                End With
            Next
            FileClose(1)
        End If

        '梁****************************************************************
        If CheckedListBox.GetItemChecked(2) = True Then
            ' Beam file. Same pattern as the columns, with a shorter record.
            Fname = Data_Dir & "\" & Gir_Pos_DB_path
            FileOpen(1, Fname, OpenMode.Output)
            For f = 0 To Gir_Db_Count
                With Gir_Pos_Db(f)
                    If Len(Trim(.fug)) > 0 Then
                        ' The i-end and j-end coordinates again take fields three to eight, in x,
                        ' y, z order.
                        Out_line = .fug & Ele_k & .kai & Ele_k & .ix & Ele_k & .iy & Ele_k & .iz & Ele_k & .jx & Ele_k & .jy & Ele_k & .jz & Ele_k & .lx & Ele_k & .lv & Ele_k & .ro & Ele_k & .ij & Ele_k & .jj & Ele_k & .yox & Ele_k & .yoz & Ele_k & .koz & Ele_k & .hyo & Ele_k & .hyo_pos & Ele_k & .tai & Ele_k & .tai_pos & Ele_k & .sig_L & Ele_k & .jnt_L & Ele_k & .jnl_L & Ele_k & .sig_R & Ele_k & .jnt_R & Ele_k & .jnl_R
                        PrintLine(1, Out_line)
                    End If
                End With
            Next
            FileClose(1)
        End If

        '基礎****************************************************************
        If CheckedListBox.GetItemChecked(3) = True Then
            ' Foundation file. Only the i-end point, as fields three to five.
            Fname = Data_Dir & "\" & Fnd_Pos_DB_path
            FileOpen(1, Fname, OpenMode.Output)
            For f = 0 To Fnd_Db_Count
                With Fnd_Pos_Db(f)
                    If Len(Trim(.fug)) > 0 Then
                        Out_line = .fug & Ele_k & .kai & Ele_k & .ix & Ele_k & .iy & Ele_k & .iz & Ele_k & .lx & Ele_k & .ly & Ele_k & .lv & Ele_k & .ro & Ele_k & .yox & Ele_k & .yoy
                        PrintLine(1, Out_line)
                    End If
                End With
            Next
            FileClose(1)
        End If

        '床組****************************************************************
        If CheckedListBox.GetItemChecked(4) = True Then
            ' Floor file. The widths are recomputed from the edited corners before each record is
            ' written.
            Fname = Data_Dir & "\" & Flo_Pos_DB_path
            FileOpen(1, Fname, OpenMode.Output)
            For f = 0 To Flo_Db_Count
                With Flo_Pos_Db(f)
                    If Len(Trim(.fug)) > 0 Then
                        ' Width in x is the mean of the two x spans. Corners x1 = 0, x2 = 3000, x3
                        ' = 3000 and x4 = 0 give (3000 + 3000) / 2 = 3000.
                        .wx = (.x2 - .x1 + (.x3 - .x4)) / 2
                        ' Width in y is the mean of the two y spans. y1 = 0, y2 = 0, y3 = 2000 and
                        ' y4 = 2000 give (2000 + 2000) / 2 = 2000.
                        .wy = (.y4 - .y1 + (.y3 - .y2)) / 2
                        ' Each corner is written as z, x, y, filling fields three to fourteen,
                        ' followed by sx, sy, the recomputed widths and lv.
                        Out_line = .fug & Ele_k & .kai & Ele_k & .z1 & Ele_k & .x1 & Ele_k & .y1 & Ele_k & .z2 & Ele_k & .x2 & Ele_k & .y2 & Ele_k & .z3 & Ele_k & .x3 & Ele_k & .y3 & Ele_k & .z4 & Ele_k & .x4 & Ele_k & .y4 & Ele_k & .sx & Ele_k & .sy & Ele_k & .wx & Ele_k & .wy & Ele_k & .lv
                        PrintLine(1, Out_line)
                    End If
                End With
            Next
            FileClose(1)
        End If

        '壁組****************************************************************
        If CheckedListBox.GetItemChecked(5) = True Then
            ' Wall file. The start point is refreshed from corner 1 before each record is written.
            Fname = Data_Dir & "\" & Wal_Pos_DB_path
            FileOpen(1, Fname, OpenMode.Output)
            For f = 0 To Wal_Db_Count
                With Wal_Pos_Db(f)
                    If Len(Trim(.fug)) > 0 Then
                        ' sx and sy copy corner 1, so a moved first corner also moves the stored
                        ' start point.
                        .sx = .x1
                        .sy = .y1
                        Out_line = .fug & Ele_k & .kai & Ele_k & .z1 & Ele_k & .x1 & Ele_k & .y1 & Ele_k & .z2 & Ele_k & .x2 & Ele_k & .y2 & Ele_k & .z3 & Ele_k & .x3 & Ele_k & .y3 & Ele_k & .z4 & Ele_k & .x4 & Ele_k & .y4 & Ele_k & .sx & Ele_k & .sy & Ele_k & .ll & Ele_k & .lh & Ele_k & .lx & Ele_k & .yox
                        PrintLine(1, Out_line)
                    End If
                End With
            Next
            FileClose(1)
        End If

        '梁増打****************************************************************
        If CheckedListBox.GetItemChecked(6) = True Then
            ' Beam-addition file. The i-end and j-end coordinates are followed by the remaining
            ' stored fields.
            Fname = Data_Dir & "\" & Gmas_Pos_DB_path
            FileOpen(1, Fname, OpenMode.Output)
            For f = 0 To Gmas_Db_Count
                With Gmas_Pos_Db(f)
                    If Len(Trim(.fug)) > 0 Then
                        Out_line = .fug & Ele_k & .kai & Ele_k & .ix & Ele_k & .iy & Ele_k & .iz & Ele_k & .jx & Ele_k & .jy & Ele_k & .jz & Ele_k & .sx & Ele_k & .ll & Ele_k & .lv & Ele_k & .hh
                        PrintLine(1, Out_line)
                    End If
                End With
            Next
            FileClose(1)
        End If

        ' Reached only after every checked file is written and closed. Closing raises FormClosed,
        ' which releases the menu lock.
        Me.Close()

    End Sub

End Class
