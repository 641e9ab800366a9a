' Handles the input-data list grid DataGridView501, the save and load buttons for the .dat file
' that grid names, and the List_mas pick list that fills cells in the other grids. Right-clicking
' the list opens a context menu. Its delete item buffers the removed rows in DataGrid501_Select_y
' and DataGrid501_Select_n, and its paste item reinserts them. CellEnter stores the current row in
' DataGrid501_Cell_Y, which the click and button handlers read to find the file name in column 0,
' so a cell must have been entered before they run. Set_List_master fills List_mas from master
' arrays or a master file, chosen by master_Position and the current DataGridView101 column.
' List_mas_Click writes the picked text back by the same rules and then calls Calc_Keisan.
Imports VB = Microsoft.VisualBasic
Imports System.IO.File
Imports System.Security
Imports Es_Pro_2017.Module_Sharing_Addition
Imports Es_Pro_2017.Module_Sharing_Element_Add
Imports Es_Pro_2017.Module_Sharing_Function

Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form


    Private Sub 行貼付け501ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け501ToolStripMenuItem.Click
        ' The delete handler below fills this buffer and its count; with no buffered rows there is
        ' nothing to paste.
        If DataGrid501_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' No and Cancel both leave the grid unchanged, since nothing follows the If block.
        If ans = vbYes Then
            Dim wk_icol As Short = 0
            Dim wk_irow As Short = 0
            Dim wk_cell_y As Integer = 0
            wk_cell_y = DataGridView501.CurrentCell.RowIndex
            ' Buffered rows are read from the last index down while the insert position moves
            ' down, so they land in reverse buffer order. For example, with 3 rows buffered and
            ' the current row at 5, buffer row 2 goes to row 5, row 1 to row 6 and row 0 to row 7.
            For wk_irow = DataGrid501_Select_n - 1 To 0 Step -1
                DataGridView501.Rows.Insert(wk_cell_y)
                ' The column bound is inclusive, so Grid501_Col_n + 1 cells are copied per row.
                For wk_icol = 0 To Grid501_Col_n
                    DataGridView501.Item(wk_icol, wk_cell_y).Value = DataGrid501_Select_y(wk_icol, wk_irow)
                Next
                wk_cell_y = wk_cell_y + 1
            Next

        ElseIf ans = vbNo Then
            Exit Sub
        End If

    End Sub
    Private Sub 行削除501ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除501ToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ans = vbYes Then
            ' ReDim discards any earlier buffer, so a paste only restores the rows from the latest
            ' delete. The bound of DataGrid501_Select_n leaves one spare row slot.
            DataGrid501_Select_n = DataGridView501.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid501_Select_y(Grid501_Col_n, DataGrid501_Select_n)

            Dim icol As Integer
            Dim DataGrid501_Select_no As Integer = 0

            ' Any error raised in the loop below is skipped and execution moves on to the next
            ' statement.
            On Error Resume Next
            For Each selRow As DataGridViewRow In DataGridView501.SelectedRows
                For icol = 0 To Grid501_Col_n
                    ' Each row is copied before it is removed, so this delete acts as a cut that
                    ' the paste item can undo.
                    DataGrid501_Select_y(icol, DataGrid501_Select_no) = DataGridView501(icol, selRow.Index).Value
                Next icol
                DataGrid501_Select_no = DataGrid501_Select_no + 1
                DataGridView501.Rows.Remove(DataGridView501.Rows(selRow.Index))
            Next
        ElseIf ans = vbNo Then
            Exit Sub
        End If
    End Sub

    Private Sub DataGridView501_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView501.MouseUp
        ' Integer division maps MouseButtons values to small numbers: Left (&H100000) becomes 1
        ' and Right (&H200000) becomes 2. Only a right-button release reaches the menu.
        Dim wk_Button As Short = eventArgs.Button \ &H100000
        Dim wk_Modifier As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If wk_Button <> 2 Then Exit Sub

        Dim wk_pt As Point = System.Windows.Forms.Control.MousePosition

        ' All four row actions are enabled together when at least one cell is selected, and
        ' disabled together otherwise.
        If DataGridView501.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
            行追加501ToolStripMenuItem.Enabled = False
            行コピー501ToolStripMenuItem.Enabled = False
            行貼付け501ToolStripMenuItem.Enabled = False
            行削除501ToolStripMenuItem.Enabled = False
        Else
            行追加501ToolStripMenuItem.Enabled = True
            行コピー501ToolStripMenuItem.Enabled = True
            行貼付け501ToolStripMenuItem.Enabled = True
            行削除501ToolStripMenuItem.Enabled = True
        End If
        ' Control.MousePosition is in screen coordinates, which is what this Show overload
        ' expects.
        ContextMenuStrip501.Show(wk_pt)
    End Sub
    Private Sub DataGridView501_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView501.CellEnter
        ' These stored coordinates tell the click and button handlers which row names the data
        ' file.
        DataGrid501_Cell_X = DataGridView501.CurrentCellAddress.X
        DataGrid501_Cell_Y = DataGridView501.CurrentCellAddress.Y
    End Sub
    Private Sub DataGridView501_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView501.CellClick
        ' InStr returns the position of the first ".dat", and any nonzero value counts as true.
        ' For example, "abc.dat" gives 4, and Mid keeps the first 3 characters, "abc". A name
        ' without ".dat" is only trimmed.
        If InStr(1, DataGridView501(0, DataGrid501_Cell_Y).Value, ".dat") Then
            Temp_Path_name_Header = Mid(DataGridView501(0, DataGrid501_Cell_Y).Value, 1, InStr(1, DataGridView501(0, DataGrid501_Cell_Y).Value, ".dat") - 1)
        Else
            Temp_Path_name_Header = Trim(DataGridView501(0, DataGrid501_Cell_Y).Value)
        End If
        ' Data_Dir is joined directly with no separator, unlike the master file path in
        ' Set_List_master, which adds a backslash.
        Data_path = Data_Dir + Temp_Path_name_Header + ".dat"
        ' Dir returns an empty string when no file matches, so a length of zero means the file is
        ' missing. Only then is it safe to call FileLen.
        If Len(Dir(Data_path)) <= 0 Then
            smsg = Temp_Path_name_Header & ".datﾃﾞｰﾀが見あたりません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If FileLen(Data_path) <= 0 Then
            smsg = Temp_Path_name_Header & ".datﾃﾞｰﾀｻｲｽﾞがｾﾞﾛです。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub
    Private Sub Button_inputData_Put_Click(sender As Object, e As EventArgs) Handles Button_inputData_Put.Click
        If InStr(1, DataGridView501(0, DataGrid501_Cell_Y).Value, ".dat") Then
            Temp_Path_name_Header = Mid(DataGridView501(0, DataGrid501_Cell_Y).Value, 1, InStr(1, DataGridView501(0, DataGrid501_Cell_Y).Value, ".dat") - 1)
        Else
            Temp_Path_name_Header = Trim(DataGridView501(0, DataGrid501_Cell_Y).Value)
        End If

        ' A cell holding only spaces trims to an empty name and stops here.
        If Not (Len(Trim(Temp_Path_name_Header)) > 0) Then
            smsg = "ﾃﾞｰﾀ名が空白です。処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Saving reads from DataGridView1, not from this list, so an empty DataGridView1 blocks
        ' the save.
        If DataGridView1.RowCount <= 0 Then
            smsg = "ﾃﾞｰﾀがｾﾞﾛ件です。処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = Temp_Path_name_Header & ".datを保存します。OK？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Only Yes calls Put_data. No and Cancel show the same abort message and return.
        If ans = vbYes Then
            Put_data()
        ElseIf ans = vbNo Then
            smsg = "処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            smsg = "処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' This confirmation is shown whenever Put_data returns without raising an error.
        smsg = Temp_Path_name_Header & ".datを保存しました"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    Private Sub Button_inputData_Get_Click(sender As Object, e As EventArgs) Handles Button_inputData_Get.Click
        If InStr(1, DataGridView501(0, DataGrid501_Cell_Y).Value, ".dat") Then
            Temp_Path_name_Header = Mid(DataGridView501(0, DataGrid501_Cell_Y).Value, 1, InStr(1, DataGridView501(0, DataGrid501_Cell_Y).Value, ".dat") - 1)
        Else
            Temp_Path_name_Header = Trim(DataGridView501(0, DataGrid501_Cell_Y).Value)
        End If

        If Not (Len(Trim(Temp_Path_name_Header)) > 0) Then
            smsg = "ﾃﾞｰﾀ名が空白です。処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Data_path = Data_Dir + Temp_Path_name_Header + ".dat"
        ' To_do_flg stays True only when the file exists and is non-empty. Otherwise, after the
        ' user agrees, the handler goes on as a new-file start.
        Dim To_do_flg As Boolean = True

        If Len(Dir(Data_path)) <= 0 Then
            smsg = Temp_Path_name_Header & ".datﾃﾞｰﾀが見あたりません。新規作成されます"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' The empty Yes branch means the user agreed to start a new file, and execution falls
            ' through to clear To_do_flg.
            If ans = vbYes Then
            ElseIf ans = vbNo Then
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            To_do_flg = False
        End If

        ' AndAlso skips FileLen once the file has been found missing, because FileLen raises an
        ' error for a missing file.
        If To_do_flg = True AndAlso FileLen(Data_path) <= 0 Then
            smsg = Temp_Path_name_Header & ".datﾃﾞｰﾀｻｲｽﾞがｾﾞﾛです。新規作成されます"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = vbYes Then
            ElseIf ans = vbNo Then
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            To_do_flg = False
        End If

        ' Clr_Text runs on both the load path and the new-file path. On the new-file path the rows
        ' of DataGridView1 are left as they were.
        Clr_Text(0)

        If To_do_flg = True Then
            smsg = Temp_Path_name_Header & ".datを呼び出します。OK？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If ans = vbYes Then
                ' The rows are cleared first so that Start_DataGridview1 fills an empty grid.
                DataGridView1.Rows.Clear()
                Start_DataGridview1()
                ' After the reload, the first column of DataGridView1's current row is read.
                ' Manual_Kutai_Get runs only if that value is non-blank.
                Top_select = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
                If Len(Trim(Top_select)) > 0 Then Manual_Kutai_Get(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value), "")
            ElseIf ans = vbNo Then
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds List_mas for the cell being edited, unsorted. Entries keep their source order, and
    ''' blank names are skipped.
    ''' </summary>
    Private Sub Set_List_master()
        Dim wk_i As Short = 0
        Fukugou_List_master_Flg = False
        List_mas.Sorted = False
        List_mas.Items.Clear()
        Dim iwk_code As Integer
        Dim wk_find_code As String
        ' Positions "1-3" and "1-4" share one list. Any other position, including "2-3", falls to
        ' the DataGridView101 branch.
        If master_Position = "1-3" Or master_Position = "1-4" Then
            For wk_i = 0 To rc_vol_Z_nam_n
                ' The loop bound is inclusive, so index rc_vol_Z_nam_n is listed as well.
                If Len(Trim(rc_vol_Z_nam(wk_i))) <= 0 Then Continue For
                List_mas.Items.Add(rc_vol_Z_nam(wk_i))
            Next
        ElseIf master_Position = "1-6" Then
            For wk_i = 0 To mas_Koj_kbn_n
                If Len(Trim(mas_Koj_kbn_nam(wk_i))) <= 0 Then Continue For
                If Len(Trim(mas_Koj_kbn_nam(wk_i))) > 0 Then
                    List_mas.Items.Add(mas_Koj_kbn_nam(wk_i))
                End If
            Next
        Else
            ' Without a current cell in DataGridView101 the list stays empty, because it was
            ' already cleared. A tab other than the first also leaves it empty.
            If DataGridView101.CurrentCellAddress.X < 0 Or DataGridView101.CurrentCellAddress.Y < 0 Then Exit Sub
            iwk_code = 99
            wk_find_code = ""
            If TabControl1.SelectedIndex = 0 Then
                ' The current column picks the source list. Columns not named here leave the list
                ' empty.
                Select Case DataGridView101.CurrentCellAddress.X
                    Case 0
                        For wk_i = 0 To mas_koz_n
                            If Len(Trim(mas_koz_name(wk_i))) <= 0 Then Continue For
                            List_mas.Items.Add(mas_koz_name(wk_i))
                        Next
                    Case 1
                        For wk_i = 0 To wk_ksy_n
                            If Len(Trim(wk_ksy_nam(wk_i))) <= 0 Then Continue For
                            List_mas.Items.Add(wk_ksy_nam(wk_i))
                        Next
                    Case 3
                        For wk_i = 0 To Steel_Zai_n
                            If Len(Trim(Steel_Zai_nam(wk_i))) <= 0 Then Continue For
                            List_mas.Items.Add(Steel_Zai_nam(wk_i))
                        Next
                    Case 2
                        ' The trimmed column-0 value of the same row is compared exactly with
                        ' mas_koz_name, and the first match decides which file is read.
                        Dim wk As String = Trim(DataGridView101.Item(0, DataGridView101.CurrentCellAddress.Y).Value)
                        Dim wk_name As String = ""

                        For wk_i = 0 To mas_koz_n
                            If wk = mas_koz_name(wk_i) Then wk_name = Data_Dir + "\" + mas_koz_file(wk_i) : Exit For
                        Next
                        ' A name that has no matching entry, or whose file is missing or empty,
                        ' leaves the list empty.
                        If Len(Trim(wk_name)) > 0 Then
                            If Len(Dir(wk_name)) > 0 Then
                                If FileLen(wk_name) > 0 Then
                                    ' This uses file number 1, so that number must not be open
                                    ' elsewhere while this runs.
                                    FileOpen(1, wk_name, OpenMode.Input)
                                    Dim iwk_co As Short = 15
                                    Dim wk_Record(iwk_co) As Object
                                    Dim wk_kana As String = ""
                                    While EOF(1) <> True
                                        wk_kana = LineInput(1)
                                        ' ReDim before each line clears the fields, so a short
                                        ' line does not keep values from the previous one.
                                        ReDim wk_Record(iwk_co)
                                        Call Line_Analysis_IO(wk_kana, wk_Record, iwk_co)
                                        If Len(Trim(wk_Record(0))) > 0 Then
                                            ' List_mas_Click parses this text back with
                                            ' Line_Analysis_IO and writes its first five fields to
                                            ' columns 2, 4, 5, 6 and 14. The order of the pieces
                                            ' joined here with Ele_k decides which column each one
                                            ' lands in. Fields 3 and 4 are joined with no
                                            ' delimiter between them.
                                            Dim wk_sect_name As String = wk_Record(2) & Ele_k & wk_Record(3) & wk_Record(4) & Ele_k & wk_Record(5) & Ele_k & wk_Record(6) & Ele_k & wk_Record(7)
                                            If Len(Trim(wk_Record(11))) > 0 Then wk_sect_name = wk_sect_name & "★" & wk_Record(11)
                                            List_mas.Items.Add(wk_sect_name)
                                        End If
                                    End While
                                    FileClose(1)
                                End If
                            End If
                        End If
                    Case 11
                        ' Column 11 always gets these three fixed choices, whatever the master
                        ' data holds.
                        List_mas.Items.Add("3")
                        List_mas.Items.Add("切上0")
                        List_mas.Items.Add("切捨0")
                End Select
            End If
        End If
    End Sub

    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click
        ' Nothing happens with no selection or a blank item, so Calc_Keisan is skipped as well.
        If List_mas.SelectedIndex < 0 Then Exit Sub
        Dim wk_Value As String = Trim(List_mas.Items.Item(List_mas.SelectedIndex))
        If Not (Len(Trim(wk_Value)) > 0) Then Exit Sub

        If master_Position = "1-3" Then
            ' The current cell moves to the next column before the value is written. The target
            ' row comes from DataGrid1_Cell_Y, not from the current cell.
            DataGridView1.CurrentCell = DataGridView1.Item(4, DataGrid1_Cell_Y)
            DataGridView1.Item(3, DataGrid1_Cell_Y).Value = wk_Value
        ElseIf master_Position = "1-4" Then
            DataGridView1.CurrentCell = DataGridView1.Item(5, DataGrid1_Cell_Y)
            DataGridView1.Item(4, DataGrid1_Cell_Y).Value = wk_Value
            DataGridView1.BeginEdit(True)
        ElseIf master_Position = "1-6" Then
            DataGridView1.Item(6, DataGrid1_Cell_Y).Value = wk_Value
        ElseIf master_Position = "2-3" Then
            DataGridView2.Item(3, DataGrid2_Cell_Y).Value = wk_Value
        Else
            If TabControl1.SelectedIndex = 0 Then
                ' Rows.Add returns the index of the row it created, and the writes below go to
                ' that row instead of the placeholder new row.
                If DataGridView101.CurrentRow.IsNewRow Then
                    DataGrid101_Cell_Y = DataGridView101.Rows.Add()
                End If
                ' The column tests mirror those in Set_List_master, so each pick goes back to the
                ' column whose list it came from. Most cases then move the current cell one column
                ' to the right.
                Select Case DataGridView101.CurrentCellAddress.X
                    Case 0
                        DataGridView101.Item(0, DataGrid101_Cell_Y).Value = wk_Value
                        DataGridView101.CurrentCell = DataGridView101.Item(1, DataGrid101_Cell_Y)
                    Case 1
                        DataGridView101.Item(1, DataGrid101_Cell_Y).Value = wk_Value
                        DataGridView101.CurrentCell = DataGridView101.Item(2, DataGrid101_Cell_Y)
                    Case 3
                        DataGridView101.Item(3, DataGrid101_Cell_Y).Value = wk_Value
                        DataGridView101.CurrentCell = DataGridView101.Item(4, DataGrid101_Cell_Y)
                    Case 2
                        Dim iwk_co As Short = 20
                        Dim wk_Record(iwk_co) As Object
                        ReDim wk_Record(iwk_co)
                        ' The picked text holds the joined section pieces built in
                        ' Set_List_master.
                        Call Line_Analysis_IO(wk_Value, wk_Record, iwk_co)
                        DataGridView101.Item(2, DataGrid101_Cell_Y).Value = wk_Record(0)
                        DataGridView101.Item(4, DataGrid101_Cell_Y).Value = wk_Record(1)
                        DataGridView101.Item(5, DataGrid101_Cell_Y).Value = wk_Record(2)
                        DataGridView101.Item(6, DataGrid101_Cell_Y).Value = wk_Record(3)
                        DataGridView101.Item(14, DataGrid101_Cell_Y).Value = wk_Record(4)

                        ' Column 7 is the default next cell. The bolt cases below override it with
                        ' column 5.
                        DataGridView101.CurrentCell = DataGridView101.Item(7, DataGrid101_Cell_Y)
                        ' For the three names tested here, column 5 keeps its value if it already
                        ' contains "L=" and is replaced by "L=" if it does not. The name tested in
                        ' the next branch does the same with "H=".
                        If wk_Record(0) = "HTB" Or wk_Record(0) = "普通ﾎﾞﾙﾄ" Or wk_Record(0) = "ｱﾝｶｰﾎﾞﾙﾄ" Then
                            DataGridView101.CurrentCell = DataGridView101.Item(5, DataGrid101_Cell_Y)
                            Dim wk_value5 As String = DataGridView101.Item(5, DataGrid101_Cell_Y).Value
                            If InStr(1, DataGridView101.Item(5, DataGrid101_Cell_Y).Value, "L=") Then

                            Else
                                DataGridView101.Item(5, DataGrid101_Cell_Y).Value = "L="
                            End If
                        ElseIf wk_Record(0) = "ｽﾀｯﾄﾞﾎﾞﾙﾄ" Then
                            DataGridView101.CurrentCell = DataGridView101.Item(5, DataGrid101_Cell_Y)
                            If InStr(1, DataGridView101.Item(5, DataGrid101_Cell_Y).Value, "H=") Then

                            Else
                                DataGridView101.Item(5, DataGrid101_Cell_Y).Value = "H="
                            End If
                        End If
                        ' The Futai text is appended in parentheses. For example, column 5 "L="
                        ' with Futai "x" becomes "L= (x)".
                        If Len(Trim(Futai.Text)) > 0 Then
                            DataGridView101.Item(5, DataGrid101_Cell_Y).Value = Trim(DataGridView101.Item(5, DataGrid101_Cell_Y).Value & " (" & Trim(Futai.Text) & ")")
                        End If
                        ' Editing starts on whichever cell the steps above left as current: column
                        ' 5 for the bolt names, otherwise column 7.
                        DataGridView101.BeginEdit(True)
                    Case 11
                        DataGridView101.Item(11, DataGrid101_Cell_Y).Value = wk_Value
                End Select
            End If
        End If
        ' Every non-blank pick ends with a recalculation, whichever grid was written.
        Call Calc_Keisan()
    End Sub


    ''' <summary>
    ''' The checked button is shown in cyan and a cleared button goes back to the default colour.
    ''' RadioButton_Set2 then runs for either change.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            RadioButton1.BackColor = Color.Cyan
        Else
            RadioButton1.BackColor = Color.Empty
        End If
        Call RadioButton_Set2()
    End Sub

    ''' <summary>
    ''' When grouped buttons switch, the event fires on both the checked and the cleared button, so
    ''' RadioButton_Set2 can run twice per switch.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            RadioButton2.BackColor = Color.Cyan
        Else
            RadioButton2.BackColor = Color.Empty
        End If
        Call RadioButton_Set2()
    End Sub
    ''' <summary>
    ''' Uses the same highlight rule as RadioButton1, followed by RadioButton_Set2.
    ''' </summary>
    Private Sub RadioButton21_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton21.CheckedChanged
        If RadioButton21.Checked Then
            RadioButton21.BackColor = Color.Cyan
        Else
            RadioButton21.BackColor = Color.Empty
        End If
        Call RadioButton_Set2()
    End Sub

End Class
