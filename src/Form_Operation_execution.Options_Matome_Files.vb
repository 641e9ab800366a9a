' Lets the user pick a summary sheet from the sort files in the Temp folder under Data_Dir, edit
' its rows in DataGridView11 and write them back. It also reads calculation settings from
' Calc_Condition.dat and keeps the output and selection controls in step. Sougou_matome_Edit_set
' fills ListBox1 from the files that exist, Get_sougou_matome loads the selected file into the
' grid, and Put_sougou_matome overwrites that file from the grid. Label_Select holds the current
' selection and ComboBox_sougou the file-name prefix, and both must still name the open file when
' Put_sougou_matome runs. For that reason the list, key and tab handlers save before changing the
' selection, and the combo box saves on Enter, before its text can change.
Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets sort mode, alignment and background colour for the columns of DataGridView11; it
    ''' indexes columns up to 15 and up to DataGrid11_Col_n, so the grid must already hold that many
    ''' columns when this is called.
    ''' </summary>
    Private Sub Set_DataGrid_Format()

        ' Every column from 0 to DataGrid11_Col_n is made unsortable with a centred header, so a
        ' header click never reorders the rows that Put_sougou_matome writes back in grid order.
        For i As Integer = 0 To DataGrid11_Col_n
            DataGridView11.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView11.Columns.Item(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        DataGridView11.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView11.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView11.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView11.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView11.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Column 5 was centred just above; this later setting wins, so its cells end
        ' right-aligned.
        DataGridView11.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView11.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView11.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView11.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Columns 0 and 6 to 9 get fixed colours here; columns 11 onward are greyed by the loop
        ' below.
        DataGridView11.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView11.Columns(6).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView11.Columns(7).DefaultCellStyle.BackColor = Color.LightPink
        DataGridView11.Columns(8).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView11.Columns(9).DefaultCellStyle.BackColor = Color.LightPink

        ' This loop runs before the colours below. It never reaches columns 3, 5 or 10, so
        ' their colours stand as set below.
        For i As Integer = 11 To DataGrid11_Col_n
            DataGridView11.Columns(i).DefaultCellStyle.BackColor = Color.LightGray
        Next

        DataGridView11.Columns(3).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView11.Columns(5).DefaultCellStyle.BackColor = Color.LightBlue
        DataGridView11.Columns(10).DefaultCellStyle.BackColor = Color.LightGreen

    End Sub
    ''' <summary>
    ''' Rebuilds Round_Process, the print flags and the loss arrays, then fills them from
    ''' Calc_Condition.dat in Data_Dir. If the file is absent or empty, the method returns with
    ''' Round_Process(0) True, entries 1 to 6 False, the flags taken from the radio buttons and no
    ''' loss entries.
    ''' </summary>
    Private Sub Get_Calc_Condition()
        Dim i, j As Integer

        Dim fnam As String = Data_Dir & "\Calc_Condition.dat"
        ' Round_Process_n = 6 gives seven flags, indexes 0 to 6; index 0 is set True here and the
        ' file never overwrites it.
        Round_Process_n = 6

        ReDim Round_Process(Round_Process_n)
        Round_Process(0) = True

        ' Both flags are then taken from the radio buttons below, so these initial True values
        ' never survive.
        Date_Print_Flg = True
        version_Date_Print_Flg = True

        If RadioButton01.Checked = True Then
            Date_Print_Flg = True
        Else
            Date_Print_Flg = False
        End If
        ' Date_Print_nam is read before the file check, so it is set even when the file is
        ' missing.
        Date_Print_nam = Trim(out_d.Text)

        If RadioButton11.Checked = True Then
            version_Date_Print_Flg = True
        Else
            version_Date_Print_Flg = False
        End If
        'ロス名称
        ros_n = 6
        ' Seven slots each, 0 to 6; each ロス line in the file fills the next slot in turn.
        ReDim ros_nam(ros_n), ros_Value(ros_n), ros_memo(ros_n)

        Dim ii As Integer
        Const K_max As Short = 20

        Dim KK(K_max) As Object
        Dim iii As Integer = 0

        ' Dir returns an empty string when the file does not exist, so a length of 0 means
        ' missing; FileLen then rejects a zero-byte file.
        If Len(Dir(fnam)) <= 0 Then Exit Sub
        If FileLen(fnam) <= 0 Then Exit Sub

        ' File number 1 is used here and in Get_sougou_matome; it must not already be open when
        ' this runs.
        FileOpen(1, fnam, OpenMode.Input)
        j = 0

        Do While Not EOF(1)
            Dim line As String = LineInput(1)
            ' KK is re-created for each line, so fields from a longer earlier line cannot carry
            ' into a shorter one.
            ReDim KK(K_max)

            Line_Analysis_IO(line, KK, K_max)

            ' The first field picks the record type; lines with any other first field are ignored.
            Select Case CStr(KK(0))
                Case "内訳書"
                    ' Field 1 is not read; fields 2, 3, 5, 7, 9 and 11 go through CBool into
                    ' Round_Process 1 to 6, while fields 4, 6, 8 and 10 are kept as text for the
                    ' bar and steel scrap values.
                    Round_Process(1) = CBool(KK(2))
                    Round_Process(2) = CBool(KK(3))
                    bar_Scrap_ton = CStr(KK(4))
                    Round_Process(3) = CBool(KK(5))
                    bar_Scrap_kg = CStr(KK(6))

                    Round_Process(4) = CBool(KK(7))
                    ste_Scrap_ton = CStr(KK(8))
                    Round_Process(5) = CBool(KK(9))
                    ste_Scrap_kg = CStr(KK(10))

                    Round_Process(6) = CBool(KK(11))

                Case "ロス"
                    ' i is not assigned in this method, so it is 0 here and the name, value and
                    ' memo come from fields 1, 2 and 3.
                    ros_nam(iii) = CStr(KK(i + 1))
                    ros_Value(iii) = CStr(KK(i + 2))
                    ros_memo(iii) = CStr(KK(i + 3))
                    iii = iii + 1
            End Select
        Loop
        FileClose(1)
    End Sub
    ''' <summary>
    ''' When ticked, ticks and highlights each of CheckBox_c1 to CheckBox_c8 that is enabled; when
    ''' cleared, unticks them and removes the colour. Disabled boxes keep their state either way.
    ''' </summary>
    Private Sub CheckBox_AllOperation_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_AllOperation.CheckedChanged

        If CheckBox_AllOperation.Checked = True Then
            CheckBox_AllOperation.BackColor = Color.Aqua
            If CheckBox_c1.Enabled = True Then
                CheckBox_c1.Checked = True
                CheckBox_c1.BackColor = Color.Cyan
            End If
            If CheckBox_c2.Enabled = True Then
                CheckBox_c2.Checked = True
                CheckBox_c2.BackColor = Color.Cyan
            End If
            If CheckBox_c3.Enabled = True Then
                CheckBox_c3.Checked = True
                CheckBox_c3.BackColor = Color.Cyan
            End If
            If CheckBox_c4.Enabled = True Then
                CheckBox_c4.Checked = True
                CheckBox_c4.BackColor = Color.Cyan
            End If
            If CheckBox_c5.Enabled = True Then
                CheckBox_c5.Checked = True
                CheckBox_c5.BackColor = Color.Cyan
            End If
            If CheckBox_c6.Enabled = True Then
                CheckBox_c6.Checked = True
                CheckBox_c6.BackColor = Color.Cyan
            End If
            If CheckBox_c7.Enabled = True Then
                CheckBox_c7.Checked = True
                CheckBox_c7.BackColor = Color.Cyan
            End If
            If CheckBox_c8.Enabled = True Then
                CheckBox_c8.Checked = True
                CheckBox_c8.BackColor = Color.Cyan
            End If
        Else
            CheckBox_AllOperation.BackColor = Color.Empty
            If CheckBox_c1.Enabled = True Then
                CheckBox_c1.Checked = False
                CheckBox_c1.BackColor = Color.Empty
            End If
            If CheckBox_c2.Enabled = True Then
                CheckBox_c2.Checked = False
                CheckBox_c2.BackColor = Color.Empty
            End If
            If CheckBox_c3.Enabled = True Then
                CheckBox_c3.Checked = False
                CheckBox_c3.BackColor = Color.Empty
            End If
            If CheckBox_c4.Enabled = True Then
                CheckBox_c4.Checked = False
                CheckBox_c4.BackColor = Color.Empty
            End If
            If CheckBox_c5.Enabled = True Then
                CheckBox_c5.Checked = False
                CheckBox_c5.BackColor = Color.Empty
            End If
            If CheckBox_c6.Enabled = True Then
                CheckBox_c6.Checked = False
                CheckBox_c6.BackColor = Color.Empty
            End If
            If CheckBox_c7.Enabled = True Then
                CheckBox_c7.Checked = False
                CheckBox_c7.BackColor = Color.Empty
            End If
            If CheckBox_c8.Enabled = True Then
                CheckBox_c8.Checked = False
                CheckBox_c8.BackColor = Color.Empty
            End If
        End If

    End Sub
    ''' <summary>
    ''' WinForms raises DrawItem only when the tab control's DrawMode is owner-draw; the selected
    ''' tab is drawn dark blue on yellow, the others gray on white smoke.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem

        Dim tc As TabControl = CType(sender, TabControl)
        Dim s As String = tc.TabPages(e.Index).Text
        Dim fg, bg As Brush
        ' State is a bit set, so the Selected bit is masked out rather than the whole value
        ' compared.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            '選択されているとき
            fg = Brushes.DarkBlue
            bg = Brushes.Yellow
        Else
            fg = Brushes.Gray
            bg = Brushes.WhiteSmoke
        End If

        Dim sf As StringFormat = New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        e.Graphics.FillRectangle(bg, e.Bounds)
        ' With both alignments centred, the text sits in the middle of the tab bounds horizontally
        ' and vertically.
        e.Graphics.DrawString(s, e.Font, fg, CType(e.Bounds, RectangleF), sf)

    End Sub
    Private Sub CheckBox_Formfeed_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Formfeed.CheckedChanged

        If CheckBox_Formfeed.Checked = True Then
            CheckBox_Formfeed.BackColor = Color.Yellow
        Else
            CheckBox_Formfeed.BackColor = Color.Empty
        End If
    End Sub
    Private Sub CheckBox_Formfeed_p_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Formfeed_p.CheckedChanged

        If CheckBox_Formfeed_p.Checked = True Then
            CheckBox_Formfeed_p.BackColor = Color.Yellow
        Else
            CheckBox_Formfeed_p.BackColor = Color.Empty
        End If
    End Sub
    ''' <summary>
    ''' The three output buttons are kept exclusive by hand: the one turned on colours itself and
    ''' unchecks and uncolours the other two. Their own handlers then run but do nothing, since each
    ''' acts only when Checked is True.
    ''' </summary>
    Private Sub RadioButton_OutScreen_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_OutScreen.CheckedChanged
        If RadioButton_OutScreen.Checked = True Then
            RadioButton_OutScreen.BackColor = Color.Cyan
            RadioButton_OutPrinter.BackColor = Color.Empty
            RadioButton_OutPrinter.Checked = False
            RadioButton_OutCsv.BackColor = Color.Empty
            RadioButton_OutCsv.Checked = False

            GroupBox_Allpage.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Printer output is the only choice that enables GroupBox_Allpage.
    ''' </summary>
    Private Sub RadioButton_OutPrinter_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_OutPrinter.CheckedChanged

        If RadioButton_OutPrinter.Checked = True Then
            RadioButton_OutPrinter.BackColor = Color.Yellow
            GroupBox_Allpage.Enabled = True
            RadioButton_OutScreen.BackColor = Color.Empty
            RadioButton_OutScreen.Checked = False
            RadioButton_OutCsv.BackColor = Color.Empty
            RadioButton_OutCsv.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' CSV output, like screen output, disables GroupBox_Allpage.
    ''' </summary>
    Private Sub RadioButton_OutCsv_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_OutCsv.CheckedChanged

        If RadioButton_OutCsv.Checked = True Then
            RadioButton_OutCsv.BackColor = Color.GreenYellow
            RadioButton_OutPrinter.BackColor = Color.Empty
            RadioButton_OutPrinter.Checked = False
            RadioButton_OutScreen.BackColor = Color.Empty
            RadioButton_OutScreen.Checked = False
            GroupBox_Allpage.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Works as the CheckBox_AllOperation handler does, but over the eleven boxes CheckBox_p0 to
    ''' CheckBox_p10.
    ''' </summary>
    Private Sub CheckBox_AllOutput_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_AllOutput.CheckedChanged

        If CheckBox_AllOutput.Checked = True Then
            CheckBox_AllOutput.BackColor = Color.Aqua
            If CheckBox_p0.Enabled = True Then
                CheckBox_p0.Checked = True
                CheckBox_p0.BackColor = Color.Cyan
            End If
            If CheckBox_p1.Enabled = True Then
                CheckBox_p1.Checked = True
                CheckBox_p1.BackColor = Color.Cyan
            End If
            If CheckBox_p2.Enabled = True Then
                CheckBox_p2.Checked = True
                CheckBox_p2.BackColor = Color.Cyan
            End If
            If CheckBox_p3.Enabled = True Then
                CheckBox_p3.Checked = True
                CheckBox_p3.BackColor = Color.Cyan
            End If
            If CheckBox_p4.Enabled = True Then
                CheckBox_p4.Checked = True
                CheckBox_p4.BackColor = Color.Cyan
            End If
            If CheckBox_p5.Enabled = True Then
                CheckBox_p5.Checked = True
                CheckBox_p5.BackColor = Color.Cyan
            End If
            If CheckBox_p6.Enabled = True Then
                CheckBox_p6.Checked = True
                CheckBox_p6.BackColor = Color.Cyan
            End If
            If CheckBox_p7.Enabled = True Then
                CheckBox_p7.Checked = True
                CheckBox_p7.BackColor = Color.Cyan
            End If
            If CheckBox_p8.Enabled = True Then
                CheckBox_p8.Checked = True
                CheckBox_p8.BackColor = Color.Cyan
            End If
            If CheckBox_p9.Enabled = True Then
                CheckBox_p9.Checked = True
                CheckBox_p9.BackColor = Color.Cyan
            End If
            If CheckBox_p10.Enabled = True Then
                CheckBox_p10.Checked = True
                CheckBox_p10.BackColor = Color.Cyan
            End If
        Else
            CheckBox_AllOutput.BackColor = Color.Empty
            If CheckBox_p0.Enabled = True Then
                CheckBox_p0.Checked = False
                CheckBox_p0.BackColor = Color.Empty
            End If
            If CheckBox_p1.Enabled = True Then
                CheckBox_p1.Checked = False
                CheckBox_p1.BackColor = Color.Empty
            End If
            If CheckBox_p2.Enabled = True Then
                CheckBox_p2.Checked = False
                CheckBox_p2.BackColor = Color.Empty
            End If
            If CheckBox_p3.Enabled = True Then
                CheckBox_p3.Checked = False
                CheckBox_p3.BackColor = Color.Empty
            End If
            If CheckBox_p4.Enabled = True Then
                CheckBox_p4.Checked = False
                CheckBox_p4.BackColor = Color.Empty
            End If
            If CheckBox_p5.Enabled = True Then
                CheckBox_p5.Checked = False
                CheckBox_p5.BackColor = Color.Empty
            End If
            If CheckBox_p6.Enabled = True Then
                CheckBox_p6.Checked = False
                CheckBox_p6.BackColor = Color.Empty
            End If
            If CheckBox_p7.Enabled = True Then
                CheckBox_p7.Checked = False
                CheckBox_p7.BackColor = Color.Empty
            End If
            If CheckBox_p8.Enabled = True Then
                CheckBox_p8.Checked = False
                CheckBox_p8.BackColor = Color.Empty
            End If
            If CheckBox_p9.Enabled = True Then
                CheckBox_p9.Checked = False
                CheckBox_p9.BackColor = Color.Empty
            End If
            If CheckBox_p10.Enabled = True Then
                CheckBox_p10.Checked = False
                CheckBox_p10.BackColor = Color.Empty
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any open selection is saved first, then the list, grid and Label_Select are cleared, so
    ''' edits are kept and no old rows remain after a tab switch.
    ''' </summary>
    Private Sub TabControl1_Click(sender As System.Object, e As System.EventArgs) Handles TabControl1.Click
        If Len(Trim(Label_Select.Text)) > 0 Then
            Call Put_sougou_matome()
            ListBox1.Items.Clear()
            DataGridView11.Rows.Clear()
            Label_Select.Text = ""
        End If
        ' Only tab index 1 does work here: it rebuilds ListBox1 from the files for the current
        ' prefix; indexes 0 and 2 do nothing.
        Select Case Me.TabControl1.SelectedIndex
            Case 0
            Case 1
                If Len(Trim(Label_Select.Text)) > 0 Then Call Put_sougou_matome()

                Call Sougou_matome_Edit_set()

            Case 2
        End Select

        ' The progress bar goes back to 0 of 1000 and the status label is cleared on every tab
        ' click.
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 1000
        ProgressBar1.Value = 0
        Label_Operation.Text = ""
    End Sub
    ''' <summary>
    ''' Saving on Enter, before the user can change the text, writes to the file named with the old
    ''' prefix; once TextChanged fires, Sougou_matome_Edit_set clears Label_Select and the grid
    ''' without saving.
    ''' </summary>
    Private Sub ComboBox_sougou_Enter(sender As System.Object, e As System.EventArgs) Handles ComboBox_sougou.Enter
        If Len(Trim(Label_Select.Text)) > 0 Then Call Put_sougou_matome()
    End Sub
    ''' <summary>
    ''' Runs on each typed character as well as on a list choice, rebuilding the list each time for
    ''' the new prefix.
    ''' </summary>
    Private Sub ComboBox_sougou_TextChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_sougou.TextChanged, ComboBox_sougou.SelectedIndexChanged
        Call Sougou_matome_Edit_set()
    End Sub
    ''' <summary>
    ''' Clears the selection, list and grid, then for every master name adds the name to ListBox1 if
    ''' its sort file exists and is non-empty, and the ★-prefixed name if a ★ sort file exists. It
    ''' does not save first, so callers that may hold edits call Put_sougou_matome before it.
    ''' </summary>
    Private Sub Sougou_matome_Edit_set()
        Dim i, j, k As Integer

        Label_Select.Text = ""
        ListBox1.Items.Clear()
        DataGridView11.Rows.Clear()

        Koj_Kbn_file = ""
        If Len(Trim(ComboBox_sougou.Text)) > 0 Then Koj_Kbn_file = Trim(ComboBox_sougou.Text) & "_"

        For i = 0 To mas_Koj_syu_n
            ' Example: combo text "A" and master name "X" give Data_Dir\Temp\A_X_Sort.dat and
            ' A_★X_Sort.dat; an empty combo gives X_Sort.dat and ★X_Sort.dat.
            Dim fnam As String = Data_Dir & "\Temp\" & Koj_Kbn_file & mas_Koj_syu_nam(i) & "_Sort.dat"

            If Len(Dir(fnam)) > 0 AndAlso FileLen(fnam) > 0 Then
                Dim shitumei As String = mas_Koj_syu_nam(i)
                ' A blank master name is not listed even when a matching file exists.
                If Len(Trim(shitumei)) > 0 Then ListBox1.Items.Add(shitumei)
            End If
            '*********************************
            '総集計表
            Dim fnam1 As String = Data_Dir & "\Temp\" & Koj_Kbn_file & "★" & mas_Koj_syu_nam(i) & "_Sort.dat"

            If Len(Dir(fnam1)) > 0 AndAlso FileLen(fnam1) > 0 Then
                Dim shitumei1 As String = "★" & mas_Koj_syu_nam(i)
                If Len(Trim(shitumei1)) > 0 Then ListBox1.Items.Add(shitumei1)
            End If
        Next

    End Sub
    Private Sub ListBox1_Click(sender As System.Object, e As System.EventArgs) Handles ListBox1.Click
        If Len(Trim(Label_Select.Text)) > 0 Then Call Put_sougou_matome()

        '★選択している項目を取得
        If ListBox1.SelectedIndex >= 0 Then
            ' The item text, with any ★, becomes Label_Select, which Get_sougou_matome and
            ' Put_sougou_matome use to build the file name.
            Label_Select.Text = Trim(ListBox1.Items(ListBox1.SelectedIndex))
            Call Get_sougou_matome()
        End If

    End Sub
    Private Sub ListBox1_KeyDown(sender As Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles ListBox1.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)

        ' KeyDown runs before the list moves its own selection, so SelectedIndex still holds the
        ' old item and minus one names the item Up moves to; at index 0 nothing is loaded.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            If ListBox1.SelectedIndex > 0 Then
                ' The whole item text is kept as the selection.
                If Len(Trim(Label_Select.Text)) > 0 Then Call Put_sougou_matome()
                Label_Select.Text = Trim(ListBox1.Items(ListBox1.SelectedIndex - 1))
                Call Get_sougou_matome()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Then
            ' Example: with three items and index 2, the test 2 < 2 fails and nothing is loaded;
            ' with no selection, index -1, item 0 is loaded.
            If ListBox1.SelectedIndex < ListBox1.Items.Count - 1 Then
                If Len(Trim(Label_Select.Text)) > 0 Then Call Put_sougou_matome()
                Label_Select.Text = Trim(ListBox1.Items(ListBox1.SelectedIndex + 1))
                Call Get_sougou_matome()
            End If
        End If
    End Sub
    Private Sub ListBox1_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseUp
        ' MouseButtons.Left is &H100000 and Right is &H200000, so integer division gives 1 or 2,
        ' and 2 means the right button.
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)

        ' 右クリック時にコンテキストメニューを表示する
        If Button = 2 Then

            'マウスの位置を取得する
            Dim p As Point = Control.MousePosition
            ' Control.MousePosition is in screen coordinates, which is what Show(Point) takes, so
            ' the menu opens at the cursor.
            ContextMenuStrip101.Show(p)
        End If


    End Sub
    ''' <summary>
    ''' Asks for confirmation, then deletes the sort file of the selected list item, removes the
    ''' item and clears the grid. The path is built as in Get_sougou_matome, so a ★ item deletes its
    ''' ★ file.
    ''' </summary>
    Private Sub 行削除100ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行削除100ToolStripMenuItem.Click
        Dim msg, tit As String

        tit = "部材定義"

        Dim Line10 As String = ""
        If ListBox1.SelectedIndex >= 0 Then Line10 = Trim(ListBox1.Items(ListBox1.SelectedIndex))

        If Len(Trim(Line10)) <= 0 Then
            msg = "削除行が指定されていません。"
            Dim Ret As DialogResult = MessageBox.Show(msg, tit, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            msg = "< " & Line10 & " >を削除します。よろしいですか？"
        End If

        ' MessageBox returns a DialogResult, which VB converts to MsgBoxResult; Yes, No and Cancel
        ' carry the same numbers in both enums, so the comparisons below hold.
        Dim ret1 As MsgBoxResult = MessageBox.Show(msg, tit, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ret1 = MsgBoxResult.Yes Then
            '作業ﾌｧｲﾙの削除
            Dim FNAME As String = ""
            If Len(Trim(ComboBox_sougou.Text)) > 0 Then
                FNAME = Data_Dir & "\Temp\" & Trim(ComboBox_sougou.Text) & "_" & Line10 & "_Sort.dat"
            Else
                FNAME = Data_Dir & "\Temp\" & Line10 & "_Sort.dat"
            End If

            ' When the file is missing the user is told and the list item stays in place.
            If Len(Dir(FNAME)) > 0 Then
                Kill(FNAME)
            Else
                msg = "<" & FNAME & ">ﾌｧｲﾙが見あたりません。"
                ret1 = MessageBox.Show(msg, tit, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            'リストボックスの削除
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
            'データグリッドのクリア
            DataGridView11.Rows.Clear()
            Exit Sub
        ElseIf ret1 = MsgBoxResult.No Then
            Exit Sub
        ElseIf ret1 = MsgBoxResult.Cancel Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Clears DataGridView11, then adds one grid row per file line whose field 0 or field 6 is
    ''' non-empty, copying fields 0 to DataGrid11_Col_n into the columns. Calc_keisan is called at
    ''' the end whether or not a file was read.
    ''' </summary>
    Private Sub Get_sougou_matome()
        Dim kotei As String
        Dim i, j As Integer

        DataGridView11.Rows.Clear()

        If Len(Trim(Label_Select.Text)) <= 0 Then Exit Sub

        kotei = ""
        If Len(Trim(ComboBox_sougou.Text)) > 0 Then kotei = Trim(ComboBox_sougou.Text) & "_"
        Dim fnam As String = Data_Dir & "\Temp\" & kotei & Trim(Label_Select.Text) & "_Sort.dat"

        If Len(Dir(fnam)) > 0 AndAlso FileLen(fnam) > 0 Then

            FileOpen(1, fnam, OpenMode.Input)

            ' KK holds fields 0 to 20, so DataGrid11_Col_n must not exceed 20 or the copy loop
            ' indexes past it.
            Const K_max As Short = 20

            Dim KK(K_max) As Object
            Dim iii As Integer = 0

            ' Seek to position 1 starts reading at the first byte of the file.
            Seek(1, 1)
            Do While Not EOF(1)
                Dim line As String = LineInput(1)
                ReDim KK(K_max)

                Line_Analysis_IO(line, KK, K_max)

                ' Lines blank in both fields are skipped, so iii counts only added rows and
                ' matches the index of the row just added.
                If Len(Trim(KK(6))) > 0 Or Len(Trim(KK(0))) > 0 Then
                    DataGridView11.Rows.Add()
                    For k As Integer = 0 To DataGrid11_Col_n
                        DataGridView11.Item(k, iii).Value = KK(k)
                    Next
                    iii = iii + 1
                End If
            Loop
            FileClose(1)
        End If

        Call Calc_keisan()
    End Sub
    ''' <summary>
    ''' Overwrites the sort file named by the prefix and Label_Select with the grid rows, one line
    ''' each; OpenMode.Output empties the file first, so rows skipped here are gone from it. Nothing
    ''' is written when no item is selected.
    ''' </summary>
    Private Sub Put_sougou_matome()
        Dim kotei As String
        Dim i, j As Integer

        If Len(Trim(Label_Select.Text)) <= 0 Then Exit Sub

        kotei = ""
        If Len(Trim(ComboBox_sougou.Text)) > 0 Then kotei = Trim(ComboBox_sougou.Text) & "_"
        Dim fnam As String = Data_Dir & "\Temp\" & kotei & Trim(Label_Select.Text) & "_Sort.dat"

        ' File number 101 keeps this apart from number 1, used by the two readers.
        FileOpen(101, fnam, OpenMode.Output)

        For i = 0 To DataGridView11.RowCount - 1
            ' Rows with text in column 6 or column 0 are saved, matching what Get_sougou_matome
            ' loads.
            If Len(Trim(DataGridView11(6, i).Value)) > 0 Or Len(Trim(DataGridView11(0, i).Value)) > 0 Then
                Dim Wline As String = DataGridView11(0, i).Value
                For j = 1 To DataGrid11_Col_n
                    ' Example: with DataGrid11_Col_n = 15 each line holds 16 values, column 0
                    ' first, joined by 15 Ele_k separators.
                    Wline = Wline & Ele_k & DataGridView11(j, i).Value
                Next
                PrintLine(101, Wline)
            End If
        Next
        FileClose(101)

    End Sub
End Class
