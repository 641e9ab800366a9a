' Backs two editable grids with row context menus and a text-file round trip. Get_401 loads the
' file named in the selected DataGridView301 row into DataGridView401, and Put_401 writes the grid
' back to the same path. Both therefore depend on DataGrid301_Cell_Y still pointing at that row.
' Paste and delete on grid 401 recolor the rows and then call Put_401, so those edits are written
' out whenever its checks pass; the matching grid 501 handlers change only the grid. Copied or
' deleted rows wait in form-level arrays for the paste handlers, and all dialogs share the smsg
' and ans fields.
Option Explicit On
Imports System
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces DataGridView401 with the lines of the file whose name sits in column 0 of the
    ''' selected DataGridView301 row, resolved against Label_Common_dir. It returns early, without
    ''' recoloring, when no row is selected, the name is blank or the answer is not Yes. A missing
    ''' file skips the load but still recolors the old rows.
    ''' </summary>
    Private Sub Get_401()
        If DataGrid301_Cell_Y < 0 Then Exit Sub
        If Len(Trim(DataGridView301(0, DataGrid301_Cell_Y).Value)) <= 0 Then Exit Sub
        smsg = "<" & Trim(DataGridView301(0, DataGrid301_Cell_Y).Value) & ">を読み込みます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans <> MsgBoxResult.Yes Then Exit Sub

        If DataGrid301_Cell_Y > -1 And DataGrid301_Cell_Y <= DataGridView301.RowCount - 1 Then
            If Len(DataGridView301(0, DataGrid301_Cell_Y).Value) > 0 Then
                Dim Full_Path As String = Label_Common_dir.Text & "\" & Trim(DataGridView301(0, DataGrid301_Cell_Y).Value)
                If Len(Dir(Full_Path)) > 0 Then
                    ' File number 1 stays in use until FileClose after the loop, so nothing else
                    ' may open number 1 in between.
                    FileOpen(1, Full_Path, OpenMode.Input)     '入力用のファイルを開く
                    DataGridView401.Rows.Clear()
                    ' Col_n of 10 gives Array_y indices 0 to 10, which is eleven fields per line,
                    ' and the same count is handed to Line_Analysis_IO.
                    Dim Col_n As Short = 10
                    Dim Array_y(Col_n) As Object
                    Dim Line_Work As String = ""
                    Dim Grid_Col_n As Short = 0
                    Dim Grid_ID As String = ""
                    Dim Grid_RowID As Integer = 0
                    Do Until EOF(1) '"End Of File"「EOF(ファイル番号)」
                        Line_Work = LineInput(1) 'テキストファイルから1行読む
                        ' ReDim without Preserve resets every slot to Nothing, so a short line
                        ' cannot inherit fields left over from the line before.
                        ReDim Array_y(Col_n)
                        Call Line_Analysis_IO(Line_Work, Array_y, Col_n) 'カンマで区切る
                        Grid_ID = Array_y(0)
                        ' Lines with a blank first field are skipped, and Grid_RowID advances only
                        ' for added rows. File lines A, blank, B therefore become grid rows 0 and
                        ' 1 with no gap.
                        If Len(Trim(Grid_ID)) > 0 Then
                            DataGridView401.Rows.Add()
                            ' Copies columns 0 to Fukugou_Col_n; Array_y only holds indices 0 to
                            ' 10.
                            For Grid_Col_n = 0 To Fukugou_Col_n
                                DataGridView401.Item(Grid_Col_n, Grid_RowID).Value = Array_y(Grid_Col_n)
                            Next
                            Grid_RowID = Grid_RowID + 1
                        End If
                    Loop
                    FileClose(1)                           'ファイルを閉じる
                End If
            End If
        End If
        Call Set_DataGridview401_Color()
    End Sub
    ''' <summary>
    ''' Overwrites the selected DataGridView301 file with one line per DataGridView401 row whose
    ''' first cell is not blank. Each line joins the trimmed columns 0 to Fukugou_Col_n with Ele_k.
    ''' OpenMode.Output truncates the file, so a grid with one row or fewer is refused rather than
    ''' written.
    ''' </summary>
    Private Sub Put_401()
        If DataGridView401.RowCount <= 1 Then
            smsg = "<表示がｾﾞﾛ件なので、事故防止上、書き込みは行いません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            If DataGrid301_Cell_Y > -1 And DataGrid301_Cell_Y <= DataGridView301.RowCount - 1 Then
                If Len(DataGridView301(0, DataGrid301_Cell_Y).Value) > 0 Then
                    Dim Full_Path As String = Label_Common_dir.Text & "\" & Trim(DataGridView301(0, DataGrid301_Cell_Y).Value)
                    FileOpen(101, Full_Path, OpenMode.Output)     '出力用のファイルを開く
                    Dim iY As Short = 0
                    Dim Col_n As Short = 0
                    For iY = 0 To DataGridView401.RowCount - 1
                        If Len(Trim(DataGridView401.Item(0, iY).Value)) > 0 Then
                            ' This local smsg shadows the form-level field inside the block, so
                            ' building the output line leaves dialog text alone. Cells A, " 1 "
                            ' and an empty cell give A, Ele_k, 1, Ele_k, keeping the trailing
                            ' separator.
                            Dim smsg As String = Trim(DataGridView401.Item(0, iY).Value)
                            For Col_n = 1 To Fukugou_Col_n
                                smsg = smsg & Ele_k & Trim(DataGridView401.Item(Col_n, iY).Value)
                            Next
                            PrintLine(101, smsg)
                        End If
                    Next
                    FileClose(101)                           'ファイルを閉じる
                End If
            End If
        End If
    End Sub
    Private Sub 行追加401ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加401ToolStripMenuItem.Click
        ' Inserts a blank row above the current row without saving. CurrentCell must be set;
        ' MouseUp enables this item only while some cell is selected.
        DataGridView401.Rows.Insert(DataGridView401.CurrentCell.RowIndex)
        Call Set_DataGridview401_Color()
    End Sub

    Private Sub 行コピー401ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー401ToolStripMenuItem.Click

        ' The buffers are sized with one spare slot in the row dimension, indices 0 to the
        ' selection count. Both DataGrid401_Select_y and HiroiGrid_Select_y receive the same
        ' values from columns 0 to Grid401_Col_n.
        DataGrid401_Select_n = DataGridView401.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid401_Select_y(Grid401_Col_n, DataGrid401_Select_n)
        HiroiGrid_Select_n = DataGrid401_Select_n
        ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
        Dim Col_n As Short = 0
        Dim Select_n As Short = 0
        For Each down_row As DataGridViewRow In DataGridView401.SelectedRows
            For Col_n = 0 To Grid401_Col_n
                DataGrid401_Select_y(Col_n, Select_n) = DataGridView401.Item(Col_n, down_row.Index).Value
            Next
            For Col_n = 0 To Grid401_Col_n
                HiroiGrid_Select_y(Col_n, Select_n) = DataGridView401.Item(Col_n, down_row.Index).Value
            Next
            Select_n = Select_n + 1
        Next

    End Sub

    ''' <summary>
    ''' Inserts the buffered rows at the current row, then recolors and saves through Put_401.
    ''' </summary>
    Private Sub 行貼付け401ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け401ToolStripMenuItem.Click
        If DataGrid401_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                Dim Col_n As Short = 0
                Dim Row_n As Short = 0
                Dim Insert_RowID As Integer = 0
                Insert_RowID = DataGridView401.CurrentCell.RowIndex
                ' Walking the buffer backwards while the insert point moves down reverses the
                ' stored order. With three buffered rows 0, 1, 2 and the current row at 5, rows 5,
                ' 6 and 7 receive buffer rows 2, 1 and 0.
                For Row_n = DataGrid401_Select_n - 1 To 0 Step -1
                    DataGridView401.Rows.Insert(Insert_RowID)
                    For Col_n = 0 To Grid401_Col_n
                        DataGridView401(Col_n, Insert_RowID).Value = DataGrid401_Select_y(Col_n, Row_n)
                    Next
                    Insert_RowID = Insert_RowID + 1
                Next
            ElseIf ans = MsgBoxResult.No Then
            End If
            ' This jump is reached for Yes, No and Cancel alike once the buffer holds rows, so
            ' recoloring and the file rewrite happen even when nothing was pasted. Only the
            ' empty-buffer branch leaves through Exit Sub.
            GoTo L_Last
        End If
        Exit Sub
L_Last:
        Call Set_DataGridview401_Color()
        Call Put_401()
    End Sub

    ''' <summary>
    ''' Before removing the selected rows, copies them into DataGrid401_Select_y and sets
    ''' DataGrid401_Select_n, so the paste menu can put deleted rows back.
    ''' </summary>
    Private Sub 行削除401ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除401ToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DataGrid401_Select_n = DataGridView401.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid401_Select_y(Grid401_Col_n, DataGrid401_Select_n)
            Dim Col_n As Integer
            Dim Row_n As Integer = 0
            ' From here any runtime error in the loop is ignored and execution continues with the
            ' next statement.
            On Error Resume Next
            For Each down_row As DataGridViewRow In DataGridView401.SelectedRows
                For Col_n = 0 To Grid401_Col_n
                    DataGrid401_Select_y(Col_n, Row_n) = DataGridView401.Item(Col_n, down_row.Index).Value
                Next
                Row_n = Row_n + 1
                DataGridView401.Rows.Remove(DataGridView401.Rows(down_row.Index))
            Next
        ElseIf ans = MsgBoxResult.No Then
        End If
        ' Runs whatever the answer was, so the file is rewritten from the grid even after No or
        ' Cancel.
        Call Set_DataGridview401_Color()
        Call Put_401()
    End Sub
    Private Sub DataGridView401_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView401.MouseUp
        ' MouseButtons.Right is &H200000, and integer division by &H100000 turns it into 2; the
        ' left button gives 1.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = ModifierKeys \ &H10000
        If Button = 2 Then '右ボタン
            Dim pos As Point
            pos = MousePosition
            ' Menu items are enabled only when at least one cell is selected, and the menu opens
            ' at the screen cursor position in either case.
            If DataGridView401.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加401ToolStripMenuItem.Enabled = True
                行コピー401ToolStripMenuItem.Enabled = True
                行貼付け401ToolStripMenuItem.Enabled = True
                行削除401ToolStripMenuItem.Enabled = True
            Else
                行追加401ToolStripMenuItem.Enabled = False
                行コピー401ToolStripMenuItem.Enabled = False
                行貼付け401ToolStripMenuItem.Enabled = False
                行削除401ToolStripMenuItem.Enabled = False
            End If
            ContextMenuStrip401.Show(pos)
        Else
        End If
    End Sub
    Private Sub DataGridView401_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView401.CellEnter
        ' Keeps the form-level X and Y fields in step with the current cell for code that reads
        ' them later.
        DataGrid401_Cell_X = DataGridView401.CurrentCellAddress.X
        DataGrid401_Cell_Y = DataGridView401.CurrentCellAddress.Y
    End Sub
    Private Sub Set_DataGridview401_Color()
        Dim iY As Short
        For iY = 0 To DataGridView401.RowCount - 1
            ' Trim runs before the test, so " *abc" turns green like "*abc", while "a*" does not.
            ' Every row is reset each pass, which clears stale highlights after inserts or
            ' deletes.
            If Len(Trim(DataGridView401.Item(0, iY).Value)) > 0 And Mid(Trim(DataGridView401.Item(0, iY).Value), 1, 1) = "*" Then
                DataGridView401.Rows(iY).DefaultCellStyle.BackColor = Color.LightGreen '行の背景色を設定
            Else
                DataGridView401.Rows(iY).DefaultCellStyle.BackColor = SystemColors.Window '行の背景色を設定
            End If
        Next
    End Sub
    'DataGridView501**************************************************************************

    Private Sub 行追加501ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加501ToolStripMenuItem.Click
        ' Unlike grid 401, inserting here neither recolors nor writes any file.
        DataGridView501.Rows.Insert(DataGridView501.CurrentCell.RowIndex)
    End Sub

    Private Sub 行コピー501ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー501ToolStripMenuItem.Click

        ' Fills only DataGrid501_Select_y, with the same spare-slot sizing as the grid 401 copy.
        DataGrid501_Select_n = DataGridView501.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid501_Select_y(Grid501_Col_n, DataGrid501_Select_n)
        Dim Col_n As Short = 0
        Dim Select_n As Short = 0
        For Each down_row As DataGridViewRow In DataGridView501.SelectedRows
            For Col_n = 0 To Grid501_Col_n
                DataGrid501_Select_y(Col_n, Select_n) = DataGridView501.Item(Col_n, down_row.Index).Value
            Next
            Select_n = Select_n + 1
        Next

    End Sub

    Private Sub 行貼付け501ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け501ToolStripMenuItem.Click
        If DataGrid501_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                Dim Col_n As Short = 0
                Dim Row_n As Short = 0
                Dim Insert_RowID As Integer = 0
                Insert_RowID = DataGridView501.CurrentCell.RowIndex
                ' Same reversed placement as the grid 401 paste: the last buffered row lands at
                ' the current row.
                For Row_n = DataGrid501_Select_n - 1 To 0 Step -1
                    DataGridView501.Rows.Insert(Insert_RowID)
                    For Col_n = 0 To Grid501_Col_n
                        DataGridView501(Col_n, Insert_RowID).Value = DataGrid501_Select_y(Col_n, Row_n)
                    Next
                    Insert_RowID = Insert_RowID + 1
                Next
            ElseIf ans = MsgBoxResult.No Then
                ' Cancel falls past this branch to the end anyway, so No and Cancel both leave the
                ' grid unchanged.
                Exit Sub
            End If
        End If

    End Sub

    Private Sub 行削除501ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除501ToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Deleted rows are kept in DataGrid501_Select_y, so pasting can restore them.
            DataGrid501_Select_n = DataGridView501.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid501_Select_y(Grid501_Col_n, DataGrid501_Select_n)
            Dim Col_n As Integer
            Dim Row_n As Integer = 0
            On Error Resume Next
            For Each down_row As DataGridViewRow In DataGridView501.SelectedRows
                For Col_n = 0 To Grid501_Col_n
                    DataGrid501_Select_y(Col_n, Row_n) = DataGridView501.Item(Col_n, down_row.Index).Value
                Next
                Row_n = Row_n + 1
                DataGridView501.Rows.Remove(DataGridView501.Rows(down_row.Index))
            Next
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Loads data named in column 0 of the current DataGridView501 row, looked up under Data_Dir.
    ''' </summary>
    Private Sub データ読込みToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles データ読込みToolStripMenuItem.Click
        Dim Select_name As String = ""
        Select_name = Trim(DataGridView501.Rows(DataGridView501.CurrentCellAddress.Y).Cells(0).Value)
        If Len(Select_name) <= 0 Then
            smsg = "選択行が空白です。処理中止。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        Else
            Dim full_path As String = Data_Dir & "\" & Select_name
            Dim Ar_Read_len As Boolean = True

            If Len(Dir(full_path)) <= 0 Then
                smsg = full_path & "ﾃﾞｰﾀが見あたりません。処理中止。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                ' Get_Select_Data is called only for a file that exists and is longer than zero
                ' bytes. It receives the bare name, not full_path.
                If FileLen(full_path) <= 0 Then
                    smsg = full_path & "ﾃﾞｰﾀｻｲｽﾞがｾﾞﾛです。処理中止。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Else
                    Call Get_Select_Data(Select_name)

                End If
            End If
        End If
    End Sub
    Private Sub DataGridView501_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView501.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = ModifierKeys \ &H10000
        If Button = 2 Then '右ボタン
            Dim pos As Point
            pos = MousePosition
            If DataGridView501.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加501ToolStripMenuItem.Enabled = True
                行コピー501ToolStripMenuItem.Enabled = True
                行貼付け501ToolStripMenuItem.Enabled = True
                行削除501ToolStripMenuItem.Enabled = True
                データ読込みToolStripMenuItem.Enabled = True
            Else
                行追加501ToolStripMenuItem.Enabled = False
                行コピー501ToolStripMenuItem.Enabled = False
                行貼付け501ToolStripMenuItem.Enabled = False
                行削除501ToolStripMenuItem.Enabled = False
                データ読込みToolStripMenuItem.Enabled = False
            End If
            ContextMenuStrip501.Show(pos)
        Else
        End If
    End Sub
    Private Sub DataGridView501_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView501.CellEnter
        DataGrid501_Cell_X = DataGridView501.CurrentCellAddress.X
        DataGrid501_Cell_Y = DataGridView501.CurrentCellAddress.Y
    End Sub
    Private Sub DataGridView501_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView501.CellClick
        ' Every click rebuilds the shared Data_path from Temp_Path_name_Header, whichever cell was
        ' clicked. It only warns when that file is missing or empty and loads nothing.
        Data_path = Data_Dir & "\" & Temp_Path_name_Header & ".dat"

        If Len(Dir(Data_path)) <= 0 Then
            smsg = Temp_Path_name_Header & ".datﾃﾞｰﾀが見あたりません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            If FileLen(Data_path) <= 0 Then
                smsg = Temp_Path_name_Header & ".datﾃﾞｰﾀｻｲｽﾞがｾﾞﾛです。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves and redisplays data without asking the user. It acts on whatever ans was left by the
    ''' last dialog, so a caller must set ans to Yes just before calling.
    ''' </summary>
    Private Sub Put_Select_Data()
        If DataGridView1.RowCount <= 0 Then
            smsg = "ﾃﾞｰﾀがｾﾞﾛ件です。処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' Reached only when DataGridView1 has rows. No and any other leftover answer both end with
        ' the same cancel message.
        If ans = MsgBoxResult.Yes Then
            Call Put_data() ''データをキャッシュへ保管
            Call Connection_Data() 'キャッシュデータを画面へ表示
        ElseIf ans = MsgBoxResult.No Then
            smsg = "処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        Else
            smsg = "処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' Shown only after Put_data and Connection_Data have both returned.
        smsg = Temp_Path_name_Header & ".datを保存しました"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

    End Sub
End Class
