''' <summary>
''' Lets the user pick a steel material kind from a combo box, then edit, reload and save that
''' kind's rows as comma-split text in a twelve-column grid. The kind name maps to a file name
''' through the parallel arrays mas_koz_name and mas_koz_file; the working copy lives under Data_Dir
''' and a second copy under Master_Dir. ComboBox_syu_TextChanged records the kind shown in old_kozai
''' and sets Data_path. Put_Data writes to the file for old_kozai, and the master-folder buttons
''' copy between Data_Path and the Master_Dir file. Grid cell edits draw on a pick list that
''' Set_List_master refills for the column of each entered cell, and a right-click menu copies,
''' pastes, inserts and deletes rows through a shared row buffer.
''' </summary>
Public Class Form_Mas_Steel_Kata
    Private Taitol As String = "鉄骨"
    Private ans As MsgBoxResult
    Private smsg As String = ""
    Private kek As Double
    Private smst As String
    Private Data_path As String
    Private wk_ksy_n As Integer                     '工種数
    Private wk_ksy_nam() As String                  '工種 name
    ''' <summary>
    ''' Highest column index, not a count: every loop runs 0 To Grid301_Col_n, so 12 columns (0..11)
    ''' are read, written and copied.
    ''' </summary>
    Private Grid301_Col_n As Short = 11             'ｸﾞﾘｯﾄﾞのｶﾗﾑ数
    Private DataGrid301_Select_n As Integer         '選択行数
    ''' <summary>
    ''' Row buffer indexed (column, row), filled by copy or delete and read by paste; it is
    ''' dimensioned one row larger than DataGrid301_Select_n, and only the first
    ''' DataGrid301_Select_n rows are used.
    ''' </summary>
    Private DataGrid301_Select_y(,) As String       '選択行

    Private DataGrid301_Cell_X As Integer           'ｸﾞﾘｯﾄﾞｾﾙのｶﾚﾝﾄのX
    Private DataGrid301_Cell_Y As Integer           'ｸﾞﾘｯﾄﾞｾﾙのｶﾚﾝﾄのY
    ''' <summary>
    ''' Kept separate from ComboBox_syu.Text because when the combo text changes, the grid still
    ''' holds the previous kind, and Put_Data must write it to that kind's file.
    ''' </summary>
    Private old_kozai As String = ""                'マスター内容更新時の旧鋼材名


    Private Sub Form_Mas_SteelBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim smsg2 As String
        Dim koj_n As Short

        Me.Visible = True
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off                             '日本語入力固定
        ' Menu_Rock_Off in FormClosed is its counterpart, so both calls stay paired across the
        ' form's lifetime.
        Menu_Rock_On()

        smsg2 = ""
        ' A non-blank message returned in smsg2 is treated as failure and ends the load before the
        ' combo box or grid is set up.
        Call Set_SKutai_master(smsg2)
        If Len(Trim(smsg2)) > 0 Then
            smsg = smsg2 & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The loop includes index mas_koz_n, so the name arrays are read as holding mas_koz_n + 1
        ' entries.
        For koj_n = 0 To mas_koz_n
            ComboBox_syu.Items.Add(mas_koz_name(koj_n))
        Next koj_n
        Call Set_DataGrid_Format()

        Call Get_Koj_Syu_master(smsg2)
        If Len(Trim(smsg2)) > 0 Then
            smsg = smsg2 & "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Two passes: the first counts work kinds whose class text contains "S", the second copies
        ' their names. With 3 matches the array gets indices 0..3, index 3 stays empty, and
        ' Set_List_master skips it by its blank check.
        wk_ksy_n = 0
        ReDim wk_ksy_nam(wk_ksy_n)
        For koj_n = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(koj_n), "S") Then
                wk_ksy_n += 1
            End If
        Next koj_n

        ReDim wk_ksy_nam(wk_ksy_n)
        Dim nn As Short = 0
        For koj_n = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(koj_n), "S") Then
                wk_ksy_nam(nn) = mas_Koj_syu_nam(koj_n)
                nn += 1
            End If
        Next

        Call Get_Tani_master()
    End Sub

    Private Sub Form_Mas_SteelBar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' A count of 1 is treated as no data (Button_Master_Put reports it as 0 rows), so the
        ' prompt appears only when at least one row beyond the trailing entry row exists; only Yes
        ' saves.
        If DataGridView301.RowCount > 1 Then
            smsg = "表示データを保存します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol,
                                   MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                Call Put_Data()
            End If
        End If
        Menu_Rock_Off()
    End Sub

    ''' <summary>
    ''' Loads the file for the kind currently shown in the combo box into the grid; it returns
    ''' silently if the name has no match or the file is missing or empty.
    ''' </summary>
    Private Sub Get_Data()
        Dim FileNumber As Integer
        Dim logic As Boolean = False
        '
        For geng As Short = 0 To mas_koz_n
            If Trim(ComboBox_syu.Text) = mas_koz_name(geng) Then
                Data_path = Data_Dir & "\" & mas_koz_file(geng)
                logic = True
                Exit For
            End If
        Next
        If Not logic Then Exit Sub
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                ' A fixed file number; Put_Data uses 101.
                FileNumber = 1
                '
                FileOpen(FileNumber, Data_path, OpenMode.Input)
                '
                Dim max_col As Short = 30                       'ｶﾗﾑMAX
                Dim data_in(max_col) As Object                  'ﾃﾞｰﾀ Maxｶﾗﾑ
                Dim data_inp As String = ""                     'ﾃﾞｰﾀ ｲﾝﾌﾟｯﾄ ﾊﾞｯﾌｧｰ
                Dim i As Integer = 0
                Dim kan As Short

                DataGridView301.Rows.Clear()
                While Not EOF(FileNumber)
                    data_inp = LineInput(FileNumber)
                    ReDim data_in(max_col)
                    ' Line_Analysis_IO splits the line at commas into data_in, with room for up to
                    ' 31 values; only the first 12 reach the grid.
                    Call Line_Analysis_IO(data_inp, data_in, max_col)  'ｶﾝﾏ毎　分割　有

                    ' Lines whose first value is blank are skipped, and i counts only rows
                    ' actually added. File lines "A,…", ",…", "B,…" become grid rows 0 and 1.
                    If Len(Trim(data_in(0))) > 0 Then
                        '
                        DataGridView301.Rows.Add()
                        For kan = 0 To Grid301_Col_n
                            DataGridView301.Item(kan, i).Value = data_in(kan)
                        Next
                        i += 1
                    End If
                End While
                FileClose(FileNumber)
            End If
        End If
        '
    End Sub


    ''' <summary>
    ''' Overwrites the data file of the kind held in old_kozai with one line per grid row, joining
    ''' the 12 trimmed cell values with Ele_k. Rows with a blank first cell, including the trailing
    ''' entry row, are not written. Data_path is left pointing at the written file, and
    ''' Button_Master_Put copies from it.
    ''' </summary>
    Private Sub Put_Data()
        Dim FileNumber As Integer
        Dim logic As Boolean = False
        Dim i As Short
        Dim nn As Short
        Dim Put_bufa As String

        '
        If Not Len(Trim(old_kozai)) > 0 Then
            smsg = "鋼材名が空白です"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        '
        For geng As Short = 0 To mas_koz_n
            If Trim(old_kozai) = mas_koz_name(geng) Then
                Data_path = Data_Dir & "\" & mas_koz_file(geng)
                logic = True
                Exit For
            End If
        Next
        If Not logic Then Exit Sub

        FileNumber = 101

        ' OpenMode.Output replaces the whole file, so rows that were deleted in the grid disappear
        ' from it.
        FileOpen(FileNumber, Data_path, OpenMode.Output)
        Put_bufa = ""
        For i = 0 To DataGridView301.RowCount - 1
            If Len(Trim(DataGridView301.Item(0, i).Value)) > 0 Then
                Put_bufa = Trim(DataGridView301.Item(0, i).Value)
                For nn = 1 To Grid301_Col_n
                    Put_bufa = Put_bufa & Ele_k & Trim(DataGridView301.Item(nn, i).Value)
                Next
                PrintLine(FileNumber, Put_bufa)
            End If
        Next
        FileClose(FileNumber)

    End Sub


    Private Sub ComboBox_syu_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_syu.TextChanged
        Dim logic As Boolean = False
        Dim geng As Short

        ' Offers to save the previous kind's rows before the switch. Cancel puts the old text back
        ' with the handler detached, so restoring the text does not raise this event again.
        If DataGridView301.RowCount > 1 Then
            smsg = "表示データを保存します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol,
                                   MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                Call Put_Data()
            ElseIf ans = MsgBoxResult.Cancel Then
                RemoveHandler ComboBox_syu.TextChanged, AddressOf ComboBox_syu_TextChanged
                ComboBox_syu.Text = old_kozai
                AddHandler ComboBox_syu.TextChanged, AddressOf ComboBox_syu_TextChanged
                Exit Sub
            End If
        End If
        ' From here on the grid belongs to the new kind, so old_kozai must be updated before any
        ' later Put_Data call.
        old_kozai = Trim(ComboBox_syu.Text)
        DataGridView301.Rows.Clear()
        ' The kind name picks the headers of columns 7 to 9 by substring, and the first match
        ' wins. Plate kinds get per-m2 units, bolts only a loss column, "その他" none, and any other
        ' kind per-metre units.
        If InStr(1, ComboBox_syu.Text, "鋼板") Then
            DataGridView301.Columns(7).HeaderText = "重量(kg/m2)"
            DataGridView301.Columns(8).HeaderText = "ﾛｽ(%)"
            DataGridView301.Columns(9).HeaderText = "塗装(m2/m2)"
        ElseIf InStr(1, ComboBox_syu.Text, "ﾎﾞﾙﾄ") Then
            DataGridView301.Columns(7).HeaderText = ""
            DataGridView301.Columns(8).HeaderText = "ﾛｽ(%)"
            DataGridView301.Columns(9).HeaderText = ""
        ElseIf InStr(1, ComboBox_syu.Text, "その他") Then
            DataGridView301.Columns(7).HeaderText = ""
            DataGridView301.Columns(8).HeaderText = ""
            DataGridView301.Columns(9).HeaderText = ""

        Else
            DataGridView301.Columns(7).HeaderText = "重量(kg/m)"
            DataGridView301.Columns(8).HeaderText = "ﾛｽ(%)"
            DataGridView301.Columns(9).HeaderText = "塗装(m2/m)"
        End If

        '
        logic = False
        Data_path = ""

        ' Only Data_path is set here; the grid stays empty until Button_Get or Button_Master_Get
        ' calls Get_Data.
        For geng = 0 To mas_koz_n
            If Trim(ComboBox_syu.Text) = mas_koz_name(geng) Then
                Data_path = Data_Dir & "\" & mas_koz_file(geng)
                logic = True
                Exit For
            End If
        Next
        If Not logic Then Exit Sub
    End Sub


    ''' <summary>
    ''' Sorting is switched off on every column, so row order on screen stays the order Put_Data
    ''' writes back. Column 6 is centred, and columns 7 to 9 are right-aligned as numeric cells.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim kan As Short
        '
        For kan = 0 To Grid301_Col_n
            DataGridView301.Columns(kan).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView301.Columns(kan).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next kan
        '
        DataGridView301.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan

        For kan = 6 To 6
            DataGridView301.Columns(kan).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView301.Columns(kan).DefaultCellStyle.BackColor = Color.LightYellow
        Next
        For kan = 7 To 9
            DataGridView301.Columns(kan).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView301.Columns(kan).DefaultCellStyle.BackColor = Color.LightCyan
        Next

    End Sub


    Private Sub DataGridView301_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEndEdit
        ' When Edit_On_New_Row returns True, the rest of this handler is skipped.
        If Edit_On_New_Row(DataGridView301, e, AddressOf DataGridView301_CellEndEdit) Then Exit Sub
        Dim kan As Short
        If DataGridView301.CurrentCellAddress.Y > 0 Then
            If DataGridView301.CurrentCellAddress.X = 0 Then
                ' Typing "*" in column 0 of any row below the first copies all 12 cells of the row
                ' above into that row, replacing the "*". The check reads the row recorded on
                ' CellEnter; the copy target is the current row.
                If Trim(DataGridView301.Item(0, DataGrid301_Cell_Y).Value) = "*" Then
                    For kan = 0 To Grid301_Col_n
                        DataGridView301.Item(kan, DataGridView301.CurrentCellAddress.Y).Value = DataGridView301.Item(kan, DataGridView301.CurrentCellAddress.Y - 1).Value
                    Next kan
                End If
            End If
        End If
    End Sub

    Private Sub DataGridView301_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView301.KeyDown
        ' Insert puts a blank row above the current row; Enter is swallowed and sent as Tab, so
        ' the cursor moves right instead of down.
        If e.KeyData = Keys.Insert Then '①
            DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
        ElseIf e.KeyCode = Keys.Enter Then '②
            e.Handled = True               '②
            SendKeys.Send("{TAB}")         '②
        End If
    End Sub

    Private Sub DataGridView301_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting
        ' Only row header cells (column index -1) are painted here: the default painting runs
        ' first, then the 1-based row number is drawn right-aligned inside a 2-pixel inset.
        ' Handled stops the grid from painting the cell again over the number.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rect As Rectangle = e.CellBounds
            rect.Inflate(-2, -2)
            '行番号を描画
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(),
                e.CellStyle.Font, rect, e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True

        End If
    End Sub

    Private Sub 行追加301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加301ToolStripMenuItem.Click
        Dim ret As Integer
        ret = DataGridView301.CurrentCell.RowIndex
        DataGridView301.Rows.Insert(ret)

    End Sub

    Private Sub 行コピー301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        Dim n As Short = 0
        Dim k As Short
        '
        DataGrid301_Select_n = Me.DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
        n = 0
        For Each r As DataGridViewRow In Me.DataGridView301.SelectedRows
            For k = 0 To Grid301_Col_n
                DataGrid301_Select_y(k, n) = DataGridView301.Item(k, r.Index).Value
            Next k
            n += 1
        Next r
        '
    End Sub

    Private Sub 行貼付け301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け301ToolStripMenuItem.Click
        Dim pn As Short
        Dim kan As Short
        Dim cn As Integer = 0
        '
        '
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol,
                               MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            cn = 0
            cn = DataGridView301.CurrentCell.RowIndex           '指定行
            '
            For pn = DataGrid301_Select_n - 1 To 0 Step -1
                DataGridView301.Rows.Insert(cn)
                For kan = 0 To Grid301_Col_n
                    DataGridView301.Item(kan, cn).Value = DataGrid301_Select_y(kan, pn)
                Next kan
                cn = cn + 1
            Next pn
            '
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
        '
    End Sub

    Private Sub 行削除301ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除301ToolStripMenuItem.Click
        Dim kan As Integer
        Dim cn As Integer
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        '
        If ans = MsgBoxResult.Yes Then
            ' Deleted rows are also stored in the paste buffer, so a delete followed by paste
            ' works as a cut.
            DataGrid301_Select_n = Me.DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
            cn = 0
            ' With errors resumed, a row whose removal fails (for example the trailing entry row)
            ' does not advance cn. Its buffer slot is then overwritten by the next row, and
            ' DataGrid301_Select_n ends up counting only rows actually removed.
            On Error Resume Next
            For Each r As DataGridViewRow In Me.DataGridView301.SelectedRows
                For kan = 0 To Grid301_Col_n
                    DataGrid301_Select_y(kan, cn) = DataGridView301.Item(kan, r.Index).Value
                Next kan
                Err.Clear()
                DataGridView301.Rows.Remove(DataGridView301.Rows(r.Index))
                If Err.Number = 0 Then cn += 1
            Next r
            DataGrid301_Select_n = cn
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

    Private Sub DataGridView301_MouseUp( _
            ByVal eventSender As System.Object, _
            ByVal eventArgs As System.Windows.Forms.MouseEventArgs _
        ) Handles DataGridView301.MouseUp
        ' Integer division turns the MouseButtons value into 1 for left and 2 for right (Right is
        ' &H200000).
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000 ' ShiftConstants と比較するための値を取得します。
        If Button = 2 Then                                                  '右クリック

            Dim loc As Point = Control.MousePosition

            ' The four menu items are enabled only while at least one cell is selected.
            ' Control.MousePosition is in screen coordinates, which is what ContextMenuStrip.Show
            ' expects.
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

            ContextMenuStrip301.Show(loc)                           'ポップアップメニューの表示位置を指定
        End If

    End Sub

    Private Sub DataGridView301_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        DataGridView301.ImeMode = Windows.Forms.ImeMode.Off                             '日本語入力固定
        ' The cell position is stored because List_mas_Click writes back to it after the click on
        ' the list box.
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y

        Call Set_List_master()
    End Sub


    ''' <summary>
    ''' Refills the pick list for the current grid column. Column 0 offers fixed row types, 1 the
    ''' "S" work kinds built in Load, 2 the current kind plus a fixed entry, 6 the first field of
    ''' each unit-master row, and 9 and 10 fixed entries; every other column leaves the list empty.
    ''' </summary>
    Private Sub Set_List_master()
        Dim naib_n As Short = 0

        List_mas.Sorted = False
        List_mas.Items.Clear()
        Select Case DataGridView301.CurrentCellAddress.X
            Case 0
                List_mas.Items.Add("鋼材")
                List_mas.Items.Add("材工")
                List_mas.Items.Add("手間")
                List_mas.Items.Add("その他")

            Case 1
                For naib_n = 0 To wk_ksy_n
                    If Len(Trim(wk_ksy_nam(naib_n))) > 0 Then
                        List_mas.Items.Add(wk_ksy_nam(naib_n))
                    End If
                Next naib_n
            Case 2
                List_mas.Items.Add(ComboBox_syu.Text)
                List_mas.Items.Add("鉄筋圧接")
            Case 3
            Case 4
            Case 5
            Case 6
                For naib_n = 0 To mas_Tan_n
                    If Len(Trim(mas_Tan_nam(naib_n, 0))) > 0 Then
                        List_mas.Items.Add(mas_Tan_nam(naib_n, 0))
                    End If
                Next naib_n
            Case 9
                List_mas.Items.Add("軽量材")

            Case 10
                List_mas.Items.Add("既製品柱脚")
                List_mas.Items.Add("既製品仕口")
                List_mas.Items.Add("鉄骨数量")
        End Select

    End Sub

    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click
        ' A click that selects no item does nothing; otherwise the trimmed item text goes into the
        ' cell recorded on CellEnter.
        If List_mas.SelectedIndex < 0 Then Exit Sub
        '
        DataGridView301.Item(DataGrid301_Cell_X, DataGrid301_Cell_Y).Value = Trim(List_mas.Items(List_mas.SelectedIndex))
    End Sub

    ''' <summary>
    ''' Saves the grid, then copies the saved Data_Dir file over the same-named file in Master_Dir.
    ''' The master path comes from the combo text, while Put_Data saves the file of old_kozai, which
    ''' is normally the same kind after TextChanged.
    ''' </summary>
    Private Sub Button_Master_Put_Click(sender As Object, e As EventArgs) Handles Button_Master_Put.Click

        Dim str As String
        Dim ans As MsgBoxResult
        Dim logic As Boolean = False
        Dim Kada_path As String = ""
        '
        For geng As Short = 0 To mas_koz_n
            If Trim(ComboBox_syu.Text) = mas_koz_name(geng) Then
                Kada_path = Master_Dir & "\" & mas_koz_file(geng)
                logic = True
                Exit For
            End If
        Next
        If Not logic Then Exit Sub
        '
        If DataGridView301.RowCount <= 1 Then
            str = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            ans = MessageBox.Show(str, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        str = Trim(ComboBox_syu.Text) & "をﾏｽﾀｰﾌｫﾙﾀﾞｰに上書きします。よろしいですか？"
        ans = MessageBox.Show(str, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ans = MsgBoxResult.Yes Then
            Call Put_Data()
            FileCopy(Data_path, Kada_path)
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
        '
    End Sub

    ''' <summary>
    ''' Replaces the working data file with the Master_Dir copy and reloads the grid from it.
    ''' Data_path here is the value set when the kind was last selected.
    ''' </summary>
    Private Sub Button_Master_Get_Click(sender As Object, e As EventArgs) Handles Button_Master_Get.Click

        Dim str As String
        Dim ans As MsgBoxResult
        Dim logic As Boolean = False
        Dim Kada_path As String = ""
        '
        For geng As Short = 0 To mas_koz_n
            If Trim(ComboBox_syu.Text) = mas_koz_name(geng) Then
                Kada_path = Master_Dir & "\" & mas_koz_file(geng)
                logic = True
                Exit For
            End If
        Next
        If Not logic Then Exit Sub

        ' Dir returns an empty string for a missing file, so that case aborts with a message
        ' before FileCopy could fail.
        If Not Len(Dir(Kada_path)) > 0 Then
            str = Trim(ComboBox_syu.Text) & "ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません。処理中止します。"
            ans = MessageBox.Show(str, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        str = Trim(ComboBox_syu.Text) & "をﾏｽﾀｰﾌｫﾙﾀﾞｰから読込みます。よろしいですか？　"
        ans = MessageBox.Show(str, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            FileCopy(Kada_path, Data_path)
            DataGridView301.Rows.Clear()
            Call Get_Data()
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
        '
    End Sub

    ''' <summary>
    ''' MsgBox wrapper that shows the message with the given title and only the default button.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, , taitl)
    End Sub

    ''' <summary>
    ''' Saves the grid first when it holds data rows, then clears and reloads the current kind, so a
    ''' reload does not lose unsaved edits.
    ''' </summary>
    Private Sub Button_Get_Click(sender As Object, e As EventArgs) Handles Button_Get.Click
        smsg = Trim(ComboBox_syu.Text) & "を読込みます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            If DataGridView301.RowCount > 1 Then
                Call Put_Data()
            End If
            DataGridView301.Rows.Clear()
            Call Get_Data()
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' After a confirmed save the grid is cleared; the rows stay in the file and come back through
    ''' Button_Get.
    ''' </summary>
    Private Sub Button_Put_Click(sender As Object, e As EventArgs) Handles Button_Put.Click
        smsg = Trim(ComboBox_syu.Text) & "を保存します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Call Put_Data()
            DataGridView301.Rows.Clear()
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub
End Class
