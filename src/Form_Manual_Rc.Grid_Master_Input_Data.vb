' Maintains master tables and data files from one form. Two buttons load one of five master files,
' chosen by radio button, into DataGridView301 and write that grid back. DataGridView501 lists
' data-file names and has a right-click menu to insert, copy, paste and delete rows. Copy and
' delete fill the shared DataGrid501_Select_y buffer and DataGrid501_Select_n count, and paste
' reinserts what the last of them stored. CellEnter records the current row in DataGrid501_Cell_Y,
' and the click, load and save handlers read the file name from column 0 of that row into the
' shared Temp_Path_name_Header and Data_path.
Option Strict Off
Option Explicit On

Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

    '==============
    '==== ﾏｽﾀｰ表示
    '==============
    Private Sub Button_Mas_Get_Click(
            ByVal sender As System.Object,  ByVal e As System.EventArgs) _
     Handles Button_Mas_Get.Click

        ' Master_path and Pic_index come from whichever of the five radio buttons is checked first
        ' in this chain, and Pic_index later picks the column headings for that master kind.
        Dim Master_path As String = ""
        Dim Pic_index As Short = 0

        '=== ファイル存在チェック

        If RadioButton31.Checked = True Then
            Master_path = Data_Dir & "\mas_Dokouji.dat"
            Pic_index = 1
        ElseIf RadioButton32.Checked = True Then
            Master_path = Data_Dir & "\mas_Chigyou.dat"
            Pic_index = 2
        ElseIf RadioButton33.Checked = True Then
            Master_path = Data_Dir & "\mas_SteelBar.dat"
            Pic_index = 3
        ElseIf RadioButton34.Checked = True Then
            Master_path = Data_Dir & "\mas_Concrete.dat"
            Pic_index = 4
        ElseIf RadioButton35.Checked = True Then
            Master_path = Data_Dir & "\mas_Katawaku.dat"
            Pic_index = 5
        Else
            smsg = "<ﾏｽﾀｰの種類>が選択されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Dir returns an empty string when no file matches, so a length of zero means the master
        ' file is missing.
        If Len(Dir(Master_path)) <= 0 Then
            smsg = "<" & Master_path & ">が見あたりません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' An empty file is rejected before the grid is cleared, so the rows already shown are
        ' kept.
        If FileLen(Master_path) <= 0 Then
            smsg = "<" & Master_path & ">ﾌｧｲﾙｻｲｽﾞがｾﾞﾛです。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<" & Master_path & ">を読込みます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' MessageBox.Show returns a DialogResult, and with Option Strict Off it compares with
        ' MsgBoxResult.Yes because both use the value 6. Only Yes clears the grid and goes on; No
        ' and Cancel both leave it untouched.
        If ans = MsgBoxResult.Yes Then
            DataGridView301.Rows.Clear()
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If


        '===<<<ｷｰと自動入力部>>>>>
        DataGridView301.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan

        ' Columns 6 to 9 are centred and shaded like column 1, and these styles are set again on
        ' every load.
        For i As Short = 6 To 9
            DataGridView301.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView301.Columns(i).DefaultCellStyle.BackColor = Color.LightYellow
        Next i

        ' Only the headings of columns 3 and 7 to 11 change with the master kind, and the data is
        ' read the same way for every kind. For steel bar (3) they read material kind, diameter,
        ' weight, loss, summary category and labour rate, while kinds 1 and 2 mark most of them
        ' unused and column 8 as a memo.
        Select Case Pic_index
            Case 1, 2
                DataGridView301.Columns(3).HeaderText = "未使用"   '材種類
                DataGridView301.Columns(7).HeaderText = "未使用"   '重量　型枠面積
                DataGridView301.Columns(8).HeaderText = "メモ"    '重量　鉄筋量
                DataGridView301.Columns(9).HeaderText = "未使用"    '重量　生ｺﾝｸﾘ量
                DataGridView301.Columns(10).HeaderText = "未使用"    '重量　ｺﾝｸﾘ量
                DataGridView301.Columns(11).HeaderText = "未使用"   '歩掛
            Case 3
                DataGridView301.Columns(3).HeaderText = "材種"   '材種類
                DataGridView301.Columns(7).HeaderText = "径"   '重量　型枠面積
                DataGridView301.Columns(8).HeaderText = "重量"    '重量　鉄筋量
                DataGridView301.Columns(9).HeaderText = "ロス"    '重量　生ｺﾝｸﾘ量
                DataGridView301.Columns(10).HeaderText = "集計区分"    '重量　ｺﾝｸﾘ量
                DataGridView301.Columns(11).HeaderText = "歩掛"   '歩掛
            Case 4
                DataGridView301.Columns(3).HeaderText = "未使用"   '材種類
                DataGridView301.Columns(7).HeaderText = "強度"   '重量　型枠面積
                DataGridView301.Columns(8).HeaderText = "未使用"    '重量　鉄筋量
                DataGridView301.Columns(9).HeaderText = "未使用"    '重量　生ｺﾝｸﾘ量
                DataGridView301.Columns(10).HeaderText = "未使用"    '重量　ｺﾝｸﾘ量
                DataGridView301.Columns(11).HeaderText = "歩掛"   '歩掛
            Case 5
                DataGridView301.Columns(3).HeaderText = "未使用"   '材種類
                DataGridView301.Columns(7).HeaderText = "型枠運搬"   '重量　型枠面積
                DataGridView301.Columns(8).HeaderText = "未使用"    '重量　鉄筋量
                DataGridView301.Columns(9).HeaderText = "未使用"    '重量　生ｺﾝｸﾘ量
                DataGridView301.Columns(10).HeaderText = "未使用"    '重量　ｺﾝｸﾘ量
                DataGridView301.Columns(11).HeaderText = "歩掛"   '歩掛
        End Select

        '=== 読込み処理
        FileOpen(1, Master_path, OpenMode.Input)

        ' Line_Analysis_IO fills address with fields 0 to 15 of one line, so MAX_ARY_COL1 is the
        ' top index, not the field count.
        Dim MAX_ARY_COL1 As Short = 15  '= 配列要素数 -1
        Dim address(MAX_ARY_COL1) As Object
        Dim temp As String = ""
        Dim i1 As Integer = 0
        Do Until EOF(1)
            temp = LineInput(1)
            ' A fresh array for each line means a short line cannot inherit fields left over from
            ' the line before.
            ReDim address(MAX_ARY_COL1)
            Line_Analysis_IO(temp, address, MAX_ARY_COL1)

            ' Lines with a blank first field are skipped, and i1 counts only the rows added.
            ' Because the grid was cleared before the loop, i1 is the index of the row just added.
            ' For example, lines A, blank, B give rows 0 and 1.
            If Len(Trim(CType(address(0), String))) > 0 Then
                DataGridView301.Rows.Add()
                ' Only columns 0 through Grid301_Col_n are copied, and any fields past that index
                ' are dropped.
                For i As Short = 0 To Grid301_Col_n
                    DataGridView301(i, i1).Value = address(i)
                Next
                i1 += 1
            End If
        Loop
        FileClose(1)

    End Sub

    '=====================
    '<ﾏｽﾀｰ保存更新>
    '=====================
    Private Sub Button_Mas_Put_Click(
            ByVal sender As System.Object,  ByVal e As System.EventArgs) _
     Handles Button_Mas_Put.Click

        ' This is checked before the master kind, so a grid with one row or fewer stops here
        ' without any prompt.
        If DataGridView301.RowCount <= 1 Then
            smsg = "<ﾃﾞｰﾀ数>がｾﾞﾛなので処理中止"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim Master_path As String = ""
        Dim Pic_index As Short = 0

        If RadioButton31.Checked = True Then
            Master_path = Data_Dir & "\mas_Dokouji.dat"
            Pic_index = 1
        ElseIf RadioButton32.Checked = True Then
            Master_path = Data_Dir & "\mas_Chigyou.dat"
            Pic_index = 2
        ElseIf RadioButton33.Checked = True Then
            Master_path = Data_Dir & "\mas_SteelBar.dat"
            Pic_index = 3
        ElseIf RadioButton34.Checked = True Then
            Master_path = Data_Dir & "\mas_Concrete.dat"
            Pic_index = 4
        ElseIf RadioButton35.Checked = True Then
            Master_path = Data_Dir & "\mas_Katawaku.dat"
            Pic_index = 5
        Else
            smsg = "<ﾏｽﾀｰの種類>が選択されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<" & Master_path & ">を保存・更新します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Output mode replaces the whole file with the grid contents.
            FileOpen(101, Master_path, OpenMode.Output)
            Dim Line_Data As String = ""
            For i As Short = 0 To DataGridView301.RowCount - 1
                ' Rows whose first column is blank are not written. This matches the load, which
                ' skips such lines.
                If Len(Trim(CType(DataGridView301(0, i).Value, String))) > 0 Then
                    Line_Data = Trim(CType(DataGridView301(0, i).Value, String))
                    For j As Short = 1 To Grid301_Col_n
                        ' After column 0, each field is trimmed and joined with Ele_k. For
                        ' example, cells "A", " 10 " and "" give "A" & Ele_k & "10" & Ele_k.
                        Line_Data = Line_Data & Ele_k & Trim(CType(DataGridView301(j, i).Value, String))
                    Next
                    PrintLine(101, Line_Data)
                End If
            Next
            FileClose(101)
            ' The file is closed first, so Get_Koumoku_master runs after the new contents are on
            ' disk.
            Get_Koumoku_master()

            smsg = "<ﾏｽﾀｰを保存・更新しました>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

    ' ============ 行追加クリック
    Private Sub 行追加501ToolStripMenuItem_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
     Handles 行追加501ToolStripMenuItem.Click
        ' Inserts an empty row at the current cell's index and pushes that row down. It needs a
        ' current cell, and MouseUp enables this item only while cells are selected.
        DataGridView501.Rows.Insert(DataGridView501.CurrentCell.RowIndex, New Object() {})
    End Sub

    ' ============ 行コピー クリック
    Private Sub 行コピー501ToolStripMenuItem_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
     Handles 行コピー501ToolStripMenuItem.Click

        ' Counts fully selected rows only. If just some cells are selected, the count is zero and
        ' paste refuses.
        DataGrid501_Select_n = DataGridView501.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' The buffer is indexed (column, row), and an upper bound of n leaves one spare row slot.
        ReDim DataGrid501_Select_y(Grid501_Col_n, DataGrid501_Select_n)

        Dim iii As Short = 0
        For Each r As DataGridViewRow In DataGridView501.SelectedRows
            For j As Short = 0 To Grid501_Col_n
                ' Values are stored as strings, in the order SelectedRows enumerates them.
                DataGrid501_Select_y(j, iii) = CType(DataGridView501(j, r.Index).Value, String)
            Next
            iii = iii + 1
        Next

    End Sub

    ' ============= 行貼付け クリック
    Private Sub 行貼付け501ToolStripMenuItem_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
     Handles 行貼付け501ToolStripMenuItem.Click

        ' The count comes from the last copy or delete and stays zero until one of them finds a
        ' selected row.
        If DataGrid501_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If

        Dim TNS_select As Integer = 0    '選択Row
        TNS_select = DataGridView501.CurrentCell.RowIndex

        Dim iii As Short = 0

        ' The buffer is walked from last to first, and each entry is inserted at TNS_select, which
        ' then steps down. With two buffered rows and the current row at 5, buffer row 1 lands at
        ' 5 and buffer row 0 at 6. Rows below the insertion point move down.
        For iii = DataGrid501_Select_n - 1 To 0 Step -1
            DataGridView501.Rows.Insert(TNS_select, New Object() {})
            For j As Short = 0 To Grid501_Col_n
                DataGridView501(j, TNS_select).Value = DataGrid501_Select_y(j, iii)
            Next
            TNS_select += 1
        Next

    End Sub

    ' ============= 行削除クリック
    Private Sub 行削除501ToolStripMenuItem1_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
     Handles 行削除501ToolStripMenuItem.Click

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Rows are copied into the same buffer as copy before they are removed, so paste can
            ' put deleted rows back.
            DataGrid501_Select_n = DataGridView501.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid501_Select_y(Grid501_Col_n, DataGrid501_Select_n)
            Dim ii As Integer = 0
            Dim jj As Integer
            ' From here to the end of the handler, a failing statement is skipped and execution
            ' goes on, so one row's error does not stop the loop or the count update.
            On Error Resume Next
            For Each r As DataGridViewRow In DataGridView501.SelectedRows
                ' The new-row placeholder is neither stored nor removed.
                If r.IsNewRow Then Continue For
                For jj = 0 To Grid501_Col_n
                    DataGrid501_Select_y(jj, ii) = CType(DataGridView501(jj, r.Index).Value, String)
                Next
                ii += 1
                DataGridView501.Rows.Remove(DataGridView501.Rows(r.Index))
            Next
            ' The count is reset to the rows actually stored, so paste ignores the spare slot.
            DataGrid501_Select_n = ii

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

    '====<<< ﾏｽﾀｰEvent >>>=========================================================

    '  ='****************************************************************
    '  '機能：　メニュー表示
    '  '入力：　マウス座標
    '  '出力：　なし
    '  '備考：　使用ｸﾗｽ  DataGridView501
    '  '       コンテクストメニュー表示
    '  ' **************************************************************
    Private Sub DataGridView501_MouseUp(
            ByVal eventSender As System.Object,
            ByVal eventArgs As System.Windows.Forms.MouseEventArgs) _
     Handles DataGridView501.MouseUp

        Dim mouse_button As Short
        Dim mouse_shift As Short

        ' MouseButtons.Right is &H200000 and Left is &H100000, so integer division gives 2 for
        ' right and 1 for left. Only case 2 opens the menu.
        mouse_button = CType(eventArgs.Button \ &H100000, Short)
        ' Shift, Control and Alt are &H10000, &H20000 and &H40000, so this gives 1, 2 and 4,
        ' summed when keys are combined.
        mouse_shift = CType(System.Windows.Forms.Control.ModifierKeys \ &H10000, Short)

        Select Case mouse_button
        Case 2
            Dim p As Point
            p = Control.MousePosition

            ' All four items are enabled or disabled together, depending on whether any cell is
            ' selected.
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
            ' Control.MousePosition is in screen coordinates, which is what Show(Point) takes.
            ContextMenuStrip501.Show(p)
        End Select
    End Sub

    Private Sub DataGridView501_CellEnter(
            ByVal sender As System.Object,  ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
     Handles DataGridView501.CellEnter

        ' The click, load and save handlers read the row from DataGrid501_Cell_Y rather than from
        ' CurrentCell, so it must be set here first.
        DataGrid501_Cell_X = DataGridView501.CurrentCellAddress.X
        DataGrid501_Cell_Y = DataGridView501.CurrentCellAddress.Y
    End Sub

    '===== ﾏｽﾀｰｸﾘｯｸEvent==========
    Private Sub DataGridView501_CellClick(
            ByVal sender As System.Object,  ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
     Handles DataGridView501.CellClick

        ' The name is the column 0 text up to the first ".dat". For example, "kouji1.dat" gives
        ' "kouji1" and "a.dat.bak" gives "a". Text without ".dat" is trimmed instead, but the cut
        ' text is not trimmed.
        If InStr(1, CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String), ".dat") <> 0 Then
            Temp_Path_name_Header = Mid(CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String), _
            1, InStr(1, CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String), ".dat") - 1)
        Else
            Temp_Path_name_Header = Trim(CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String))
        End If

        ' The name is appended directly to Data_Dir, without the backslash the master paths add.
        ' Temp_Path_name_Header and Data_path stay set for the load and save buttons.
        Data_path = Data_Dir & Temp_Path_name_Header & ".dat"
        ' This handler only warns about a missing or empty file and loads nothing.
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

    ' <ﾃﾞｰﾀ><<<ﾃﾞｰﾀ保存>>>
    Private Sub Button_inputData_Put_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
     Handles Button_inputData_Put.Click

        ' The header must already be set by an earlier click or load. It is checked before the
        ' row's name is read again.
        If Len(Trim(Temp_Path_name_Header)) <= 0 Then
            smsg = "ﾃﾞｰﾀ名が空白です。処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If DataGridView1.RowCount <= 0 Then
            smsg = "ﾃﾞｰﾀがｾﾞﾛ件です。処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The name is read again from the recorded row and replaces the header, so the saved name
        ' follows the row last entered. Data_path is not rebuilt here and keeps the value from the
        ' last click or load.
        If Len(Trim(CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String))) <= 0 Then
            smsg = "ﾃﾞｰﾀ名が空白です。処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If InStr(1, CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String), ".dat") <> 0 Then
            Temp_Path_name_Header = Mid(CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String), _
            1, InStr(1, CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String), ".dat") - 1)
        Else
            Temp_Path_name_Header = Trim(CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String))
        End If

        smsg = Temp_Path_name_Header & ".datを保存します。OK？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Put_data runs only after the header has been refreshed and Yes has been chosen.
            Call Put_data()

        ElseIf ans = MsgBoxResult.No Then
            ' No and Cancel both stop with the same message, and the success message is skipped.
            smsg = "処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            smsg = "処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = Temp_Path_name_Header & ".datを保存しました"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button_inputData_Get_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
     Handles Button_inputData_Get.Click

        ' Derives the name the same way as CellClick, including the untrimmed cut before ".dat".
        If InStr(1, CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String), ".dat") <> 0 Then
            Temp_Path_name_Header = Mid(CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String), _
             1, InStr(1, CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String), ".dat") - 1)
        Else
            Temp_Path_name_Header = Trim(CType(DataGridView501(0, DataGrid501_Cell_Y).Value, String))
        End If

        If Len(Trim(Temp_Path_name_Header)) <= 0 Then
            smsg = "ﾃﾞｰﾀ名が空白です。処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The path is built before the checks, so Data_path is updated even if the user cancels
        ' later.
        Data_path = Data_Dir & Temp_Path_name_Header & ".dat"
        Dim flg As Boolean = True
        ' For a missing file, Yes is taken as starting a new file. flg is then set to False so the
        ' load below is skipped.
        If Len(Dir(Data_path)) <= 0 Then
            smsg = Temp_Path_name_Header & ".datﾃﾞｰﾀが見あたりません。新規作成されます"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
            ElseIf ans = MsgBoxResult.No Then
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            flg = False
        End If

        ' AndAlso keeps FileLen from running on a file already found missing, since FileLen raises
        ' an error when no file exists.
        If flg = True AndAlso FileLen(Data_path) <= 0 Then
            smsg = Temp_Path_name_Header & ".datﾃﾞｰﾀｻｲｽﾞがｾﾞﾛです。新規作成されます"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
            ElseIf ans = MsgBoxResult.No Then
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            flg = False
        End If

        ' flg is still True only when the file exists and has content.
        If flg = True Then
            smsg = Temp_Path_name_Header & ".datを呼び出します。OK？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                '【用途】指定したオブジェクトの文字列をクリア関数
                Call Clr_Text(0)
                ' DataGridView1 is cleared after Clr_Text and before Start_DataGridview1 runs.
                DataGridView1.Rows.Clear()
                Call Start_DataGridview1()
                ' Reads column 0 of DataGridView1's current row after Start_DataGridview1. When it
                ' is not blank, it is passed to Manual_Kutai_Get with an empty second argument.
                Top_select = Trim(CType(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value, String))
                If Len(Trim(Top_select)) > 0 Then
                    Call Manual_Kutai_Get(Trim(CType(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value, String)), "")

                End If
            ElseIf ans = MsgBoxResult.No Then
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            '【用途】指定したオブジェクトの文字列をクリア関数
            Call Clr_Text(0)
        End If

    End Sub
End Class
