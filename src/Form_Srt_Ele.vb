' Loads a delimited list file from the data folder into a twelve-column DataGridView and lets the
' user edit it with pick lists, ditto rows, and row copy, paste, insert and delete. It writes the
' grid back to the same file when the form closes. Load sets the file path and swaps three text
' columns for combo box columns before filling rows, because filling assigns cells by column
' position. CellEnter records the cell and chooses what List_mas shows, and List_mas_Click writes
' the picked entry back to that recorded cell. The copy and delete handlers fill a shared row
' buffer that both paste handlers insert from.
Option Strict Off
Option Explicit On

Public Class Form_Srt_Ele

    ''' <summary>
    ''' Prefix for the window caption and the caption of every message box the form shows.
    ''' </summary>
    Private Taitol As String = "壁ｽﾘｯﾄ"

    ''' <summary>
    ''' Set once in Load and used both for reading at startup and for overwriting on close.
    ''' </summary>
    Dim Data_path As String
    ''' <summary>
    ''' Selects the pick list that Set_List_master builds and how List_mas_Click writes a choice
    ''' back; it stays empty for columns that have no list.
    ''' </summary>
    Dim master_nam As String = ""

    ''' <summary>
    ''' Index of the last grid column, so every load, save, copy and paste handles columns 0 through
    ''' 11, twelve values per row.
    ''' </summary>
    Dim Grid1_Col_n As Int16 = 11 '0ﾍﾞｰｽ
   
    ''' <summary>
    ''' Count of rows held in DataGrid1_Select_y; paste refuses to run while this is zero or less.
    ''' </summary>
    Dim DataGrid1_Select_n As Integer
    ''' <summary>
    ''' Row buffer indexed as (column, row), filled by copy and delete and read by paste.
    ''' </summary>
    Dim DataGrid1_Select_y(,) As String
    ''' <summary>
    ''' Cell recorded on CellEnter, so a list click still knows which cell to fill after focus has
    ''' moved to the list.
    ''' </summary>
    Dim DataGrid1_Cell_X As Integer
    Dim DataGrid1_Cell_Y As Integer

    Private Sub Form_Srt_Ele_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Visible = True

        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off

        ' Menu_Rock_Off is called when the form closes, so the two calls bracket this form's
        ' lifetime.
        Call Menu_Rock_On()

        ' Reading at load and writing at close both use this path, so edits replace the file's
        ' previous contents.
        Data_path = Data_Dir & "\" & "Srt_Ele_Lst.dat"

        ' Set_List_master later reads Wpl_n, Wpl_fu and Wpl_at when the wall-code list is shown.
        Call Get_Wpl_Lst_Count()

        ' Must run before the grid is filled, because the combo box columns replace designer
        ' columns and loading writes by column index.
        Call Set_DataGrid_Format()

        Call Start_DataGridview1()

    End Sub

    Private Sub Start_DataGridview1()

        Dim i2 As Int16
        Dim i1 As Int16
        ' 今回表示させたい内容をDataGridView1にセットする
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then

                Dim Wk_sd2 As Int16 = 20
                ' Holds indexes 0 to 20, which is more than the twelve fields copied into the
                ' grid.
                Dim input_data(Wk_sd2) As Object
                Dim Wk_Str As String = ""
                ' Grid row index, counted apart from file lines so that skipped lines leave no
                ' gaps.
                Dim iw1 As Int32 = 0

                FileOpen(1, Data_path, OpenMode.Input)
                Do Until EOF(1)
                    Wk_Str = LineInput(1)
                    ' Cleared for each line so fields from a longer previous line cannot carry
                    ' into a shorter one.
                    ReDim input_data(Wk_sd2)
                    Call Line_Analysis_IO(Wk_Str, input_data, Wk_sd2)
                    ' Lines whose first field is blank are skipped, matching the save step, which
                    ' writes only rows with a non-blank first column.
                    If Len(Trim(input_data(0))) > 0 Then
                        DataGridView1.Rows.Add()
                        For i2 = 0 To Grid1_Col_n
                            ' Values going into the combo box columns must match one of their
                            ' items, or the DataGridView raises its DataError event.
                            DataGridView1.Item(i2, iw1).Value = input_data(i2)
                        Next
                        iw1 = iw1 + 1
                    End If
                Loop
                FileClose(1)

            End If
        End If

    End Sub

    Private Sub Set_DataGrid_Format()

        Dim i2 As Int16

        'ｺﾝﾎﾞﾎﾞｯｸｽ追加（位置）
        Dim ComboboxColumn As New DataGridViewComboBoxColumn
        ComboboxColumn.Items.Add("鉛直")
        ComboboxColumn.Items.Add("水平")
        ComboboxColumn.DataPropertyName = "Column10" 'Columnのバインドを指定
        ' Inserting at the old column's index pushes the old column one place right, so removing
        ' it leaves the combo box column in the same position.
        DataGridView1.Columns.Insert(DataGridView1.Columns("Column10").Index, ComboboxColumn)
        DataGridView1.Columns.Remove("Column10")
        ComboboxColumn.Name = "位置" 'Columnにテキストを指定
        ' Widths are set by position, so these indexes follow the column order the designer
        ' defines.
        DataGridView1.Columns(2).Width = 70

        'ｺﾝﾎﾞﾎﾞｯｸｽ追加（〃か所）
        Dim ComboboxColumn2 As New DataGridViewComboBoxColumn
        ' The empty item lets the cell hold a blank value from the file or a new row.
        ComboboxColumn2.Items.Add("")
        ComboboxColumn2.Items.Add("拾う")
        ComboboxColumn2.Items.Add("拾わない")
        ComboboxColumn2.DataPropertyName = "Column6" 'Columnのバインドを指定
        DataGridView1.Columns.Insert(DataGridView1.Columns("Column6").Index, ComboboxColumn2)
        DataGridView1.Columns.Remove("Column6")
        ComboboxColumn2.Name = "〃か所" 'Columnにテキストを指定
        DataGridView1.Columns(7).Width = 70

        'ｺﾝﾎﾞﾎﾞｯｸｽ追加（差筋仕様）
        Dim ComboboxColumn3 As New DataGridViewComboBoxColumn
        ComboboxColumn3.DataPropertyName = "Column18" 'Columnのバインドを指定
        DataGridView1.Columns.Insert(DataGridView1.Columns("Column18").Index, ComboboxColumn3)
        DataGridView1.Columns.Remove("Column18")
        ComboboxColumn3.Name = "差筋仕様" 'Columnにテキストを指定
        ' Items added after insertion still appear, because the column object is the one the grid
        ' holds.
        DataGridView1.Columns(10).Width = 100
        ComboboxColumn3.Items.Add("")
        ComboboxColumn3.Items.Add("亜鉛ﾒｯｷ品")
        ComboboxColumn3.Items.Add("ｴﾎﾟｷｼ樹脂品")

        For i2 = 0 To Grid1_Col_n
            ' ヘッダーがクリックされても並び替えしない
            Me.DataGridView1.Columns(i2).SortMode = DataGridViewColumnSortMode.NotSortable
            ' ヘッダーセルのスペース調整（中央）
            Me.DataGridView1.Columns(i2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' 列のセル文字列位置の変更
        For i2 = 1 To Grid1_Col_n
            DataGridView1.Columns(i2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Columns 0 to 3 are the four fields joined into the duplicate-check key on close.
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView1.Columns(3).DefaultCellStyle.BackColor = Color.LightCyan

        ' Column 9 is the cell that CellEnter fills with "D" when it is empty.
        DataGridView1.Columns(8).DefaultCellStyle.BackColor = SystemColors.Info
        DataGridView1.Columns(9).DefaultCellStyle.BackColor = SystemColors.Info

    End Sub

    Private Sub Form_Srt_Ele_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Dim Msg As String
        Dim ans As MsgBoxResult

        Dim flg_kazu As Boolean = False
        Dim i2, i3 As Int16

        Dim Wk_str As String = ""

        ' Compares each row's key with every other row; for example, two rows holding X, W1 and
        ' the same position and fourth value both build the key "X_W1_鉛直_…" and are flagged.
        For i3 = 0 To DataGridView1.RowCount - 1
            Wk_str = Trim(DataGridView1.Item(0, i3).Value) & "_" & Trim(DataGridView1.Item(1, i3).Value) & "_" & Trim(DataGridView1.Item(2, i3).Value) & "_" & Trim(DataGridView1.Item(3, i3).Value)
            For i2 = 0 To DataGridView1.RowCount - 1
                ' The inner row must have a non-blank first column, so a blank row with key "___"
                ' can never match a filled row.
                If Len(Wk_str) > 0 And Len(Trim(DataGridView1.Item(0, i2).Value)) > 0 Then
                    If i3 <> i2 Then
                        If Wk_str = Trim(DataGridView1.Item(0, i2).Value) & "_" & Trim(DataGridView1.Item(1, i2).Value) & "_" & Trim(DataGridView1.Item(2, i2).Value) & "_" & Trim(DataGridView1.Item(3, i2).Value) Then
                            flg_kazu = True
                            ' Leaves both loops at the first matching pair, so only that key is
                            ' reported.
                            GoTo sin_loop1
                        End If
                    End If
                End If
            Next
        Next
sin_loop1:

        ' The warning is informational only; the grid is saved as it is in any case.
        If flg_kazu And Len(Trim(Wk_str)) > 0 Then
            Msg = "< " & Wk_str & " >" & " ｽﾘｯﾄ符号が重複しています。このまま保存しますので、再度開いて重複符号を修正してください！"
            ans = MessageBox.Show(Msg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Output mode truncates the file, so only the rows written below remain.
        FileOpen(101, Data_path, OpenMode.Output)

        Dim Wk_Line As String = ""

        For i2 = 0 To DataGridView1.RowCount - 1
            ' Rows with a blank first column, including the new-row placeholder, are dropped.
            If Len(Trim(DataGridView1.Item(0, i2).Value)) > 0 Then
                Wk_Line = DataGridView1.Item(0, i2).Value
                For i3 = 1 To Grid1_Col_n
                    ' Fields are joined with Ele_k, and Line_Analysis_IO splits each line back
                    ' into fields on load.
                    Wk_Line = Wk_Line & Ele_k & DataGridView1.Item(i3, i2).Value
                Next
                PrintLine(101, Wk_Line)
            End If
        Next
        FileClose(101)

        Call Menu_Rock_Off()

    End Sub

    Private Sub Msg_Box(ByRef message As Object, ByRef taitl As Object)

        ' Passes both arguments straight to MsgBox with default buttons.
        MsgBox(message, , taitl)

    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

        If e.KeyCode = Keys.Return Then

            e.Handled = True
            ' Enter moves to the next cell, as Tab does, instead of moving down a row, and Handled
            ' stops the grid's own Enter action.
            SendKeys.Send("{TAB}")

        End If

        If e.KeyCode = Keys.Delete Then

            smsg = "<選択行>を削除します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            Dim i2, i1 As Int16
            i1 = 0

            ' Cancel falls through to the end of the handler, so it behaves like No.
            If ans = vbYes Then

                DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ' The buffer's second dimension runs from 0 to the selected count, so there is one
                ' spare row slot.
                ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)
                On Error Resume Next
                For Each myRow As DataGridViewRow In DataGridView1.SelectedRows
                    ' The uncommitted new row cannot be removed, so it is neither stored nor
                    ' counted.
                    If myRow.IsNewRow Then Continue For
                    ' すべての選択列を削除
                    For i2 = 0 To Grid1_Col_n
                        ' Each deleted row is stored before removal, which makes the deletion a
                        ' cut that Ctrl+V or the paste menu can insert again.
                        DataGrid1_Select_y(i2, i1) = DataGridView1.Item(i2, myRow.Index).Value
                    Next i2
                    i1 = i1 + 1
                    DataGridView1.Rows.Remove(DataGridView1.Rows(myRow.Index))
                Next myRow
                ' Resets the count to the rows actually stored, leaving out the skipped new row.
                DataGrid1_Select_n = i1

            ElseIf ans = vbNo Then

                Exit Sub

            End If

        ElseIf e.KeyCode = Keys.C Then

            If e.Control Then

                DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)

                Dim i2, i1 As Int16
                i1 = 0
                For Each myRow As DataGridViewRow In DataGridView1.SelectedRows
                    For i2 = 0 To Grid1_Col_n
                        ' Ctrl+C copies only into this buffer and does not use the clipboard.
                        DataGrid1_Select_y(i2, i1) = DataGridView1.Item(i2, myRow.Index).Value
                    Next i2
                    i1 = i1 + 1
                Next myRow

            End If

        ElseIf e.KeyCode = Keys.V Then

            If e.Control Then

                If DataGrid1_Select_n <= 0 Then
                    smsg = "<コピー元の行>が指定されていません。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim i2, i1 As Int16
                Dim wk_r1 As Int32
                wk_r1 = DataGridView1.CurrentCell.RowIndex
                ' Inserts at the current row and moves down one each time, so buffered row n-1
                ' lands first. With three rows and current row 5, buffer rows 2, 1 and 0 go to
                ' rows 5, 6 and 7, and the old row 5 moves to row 8.
                For i1 = DataGrid1_Select_n - 1 To 0 Step -1
                    DataGridView1.Rows.Insert(wk_r1)
                    For i2 = 0 To Grid1_Col_n
                        DataGridView1.Item(i2, wk_r1).Value = DataGrid1_Select_y(i2, i1)
                    Next i2
                    wk_r1 = wk_r1 + 1
                Next

            End If

        ElseIf e.KeyData = Keys.Insert Then

            ' ○Insertキーは行追加として機能するため、ＤＧＶにさせない
            DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)

        End If

    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y
        ' Columns 0 and 1 get pick lists, and every other column empties the list.
        Select Case DataGrid1_Cell_X
            Case 0
                master_nam = "項目"
            Case 1
                master_nam = "壁符号"
            Case 9 '0ﾍﾞｰｽ
                master_nam = ""
                ' An empty column 9 is given "D" and opened for editing, so the user can accept it
                ' or type over it.
                If len(Trim(DataGridView1.Item(DataGrid1_Cell_X, DataGrid1_Cell_Y).Value)) <= 0 Then
                    DataGridView1.Item(DataGrid1_Cell_X, DataGrid1_Cell_Y).Value = "D"
                    DataGridView1.BeginEdit(True)
                End If
            Case Else
                master_nam = ""
        End Select

        Call Set_List_master()

    End Sub

    Private Sub Set_List_master()

        Dim i1 As Int16 = 0
        Dim i2 As Integer = 99
        Dim Wk_Str As String = ""

        ' The list is rebuilt on every cell entry, so it always matches the column just entered.
        List_mas.Items.Clear()

        Dim Wk_fu As String
        Dim Wk_at As String

        Select Case master_nam

            Case "項目"
                List_mas.Items.Add("構造ｽﾘｯﾄ")

            Case "壁符号"
                ' The bound is inclusive, so index Wpl_n itself is included, and blank codes are
                ' skipped.
                For i1 = 0 To Wpl_n
                    If Len(Trim(Wpl_fu(i1))) > 0 Then
                        ' The code is fixed to a width of 10 and the other value to 4, because
                        ' List_mas_Click later takes the first 10 characters as the code.
                        Wk_fu = FixStr(Trim(Wpl_fu(i1)), 10)
                        Wk_at = FixStr(Trim(Wpl_at(i1)), 4)
                        List_mas.Items.Add(Wk_fu & Wk_at)
                    End If
                Next

            Case Else

        End Select

    End Sub

    Private Sub List_mas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_mas.Click

        '選択されていない場合は-1になります
        If List_mas.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim Wk_Str As String
        Wk_Str = Trim(List_mas.Items(List_mas.SelectedIndex))

        Dim Wk_FuAt As String
        ' Only the first 10 characters, trimmed, are written for a wall code, which drops the
        ' appended Wpl_at part.
        Wk_FuAt = Trim(Microsoft.VisualBasic.Left(List_mas.Items(List_mas.SelectedIndex), 10))

        Dim i2 As Integer = List_mas.SelectedIndex

        Select Case master_nam
            Case "項目"

                ' A value cannot stay on the new-row placeholder, so a real row is added and the
                ' recorded row index moves to it.
                If DataGridView1.CurrentRow.IsNewRow Then
                    'Rowを追加
                    DataGrid1_Cell_Y = DataGridView1.Rows.Add()
                End If
                DataGridView1.Item(DataGrid1_Cell_X, DataGrid1_Cell_Y).Value = Wk_Str

            Case "壁符号"
                DataGridView1.Item(DataGrid1_Cell_X, DataGrid1_Cell_Y).Value = Wk_FuAt

            Case Else

        End Select

    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' When Edit_On_New_Row returns True this handler stops, so the ditto copy below is
        ' skipped.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub

        If DataGridView1.CurrentCellAddress.Y > 0 Then
            If DataGridView1.CurrentCellAddress.X = 0 Then
                ' Typing "*" in column 0 of any row after the first copies all twelve cells from
                ' the row above, including column 0, which replaces the "*".
                If Trim(DataGridView1.Item(0, DataGrid1_Cell_Y).Value) = "*" Then
                    Dim i2 As Int16
                    For i2 = 0 To Grid1_Col_n
                        DataGridView1.Item(i2, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1.Item(i2, DataGridView1.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            End If
        End If

    End Sub

    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As MouseEventArgs) Handles DataGridView1.MouseUp

        '右クリックされてなければ処理しない
        Dim MouseBtn As Int16 = eventArgs.Button \ &H100000
        ' Keys.Shift is &H10000, so this is 1 when Shift alone is held.
        Dim ShiftKeyNow As Int16 = Control.ModifierKeys \ &H10000
        If MouseBtn <> 2 Then Exit Sub

        ' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show expects.
        Dim point As Point = MousePosition

        ' With no selected cell, all four row actions are disabled because each one works on the
        ' current or selected rows.
        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
            Me.行追加ToolStripMenuItem.Enabled = False
            Me.行コピーToolStripMenuItem.Enabled = False
            Me.行貼付けToolStripMenuItem.Enabled = False
            Me.行削除ToolStripMenuItem.Enabled = False
        Else
            Me.行追加ToolStripMenuItem.Enabled = True
            Me.行コピーToolStripMenuItem.Enabled = True
            Me.行貼付けToolStripMenuItem.Enabled = True
            Me.行削除ToolStripMenuItem.Enabled = True
        End If

        Me.ContextMenuStrip2.Show(point)

    End Sub

    Private Sub 行追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加ToolStripMenuItem.Click

        ' Inserts a blank row above the current row, as the Insert key does.
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)

    End Sub

    Private Sub 行コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピーToolStripMenuItem.Click

        DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' Same buffer fill as Ctrl+C, so either copy can be pasted through either paste.
        ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)

        Dim i2, i1 As Int16
        i1 = 0
        For Each myRow As DataGridViewRow In DataGridView1.SelectedRows
            For i2 = 0 To Grid1_Col_n
                DataGrid1_Select_y(i2, i1) = DataGridView1.Item(i2, myRow.Index).Value
            Next i2
            i1 = i1 + 1
        Next myRow

    End Sub

    Private Sub 行貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付けToolStripMenuItem.Click

        Dim smsg As String
        Dim ans As MsgBoxResult

        ' Only the buffer count is checked, so a buffer left by an earlier copy or delete is
        ' pasted again.
        If DataGrid1_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"

        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = vbYes Then

            Dim i2, i1 As Int16
            Dim wk_r1 As Int32
            wk_r1 = DataGridView1.CurrentCell.RowIndex

            ' Same reverse-order insertion as Ctrl+V, but this path first asks for confirmation.
            For i1 = DataGrid1_Select_n - 1 To 0 Step -1
                DataGridView1.Rows.Insert(wk_r1)
                For i2 = 0 To Grid1_Col_n
                    DataGridView1.Item(i2, wk_r1).Value = DataGrid1_Select_y(i2, i1)
                Next
                wk_r1 = wk_r1 + 1
            Next i1

        ElseIf ans = vbNo Then
            Exit Sub
        End If

    End Sub

    Private Sub 行削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除ToolStripMenuItem.Click

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Any answer other than Yes leaves here, so the Yes branch below always runs.
        If ans <> vbYes Then Exit Sub

        DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)

        Dim i2, i1 As Int16
        i1 = 0

        If ans = vbYes Then

            On Error Resume Next
            For Each myRow As DataGridViewRow In DataGridView1.SelectedRows
                If myRow.IsNewRow Then Continue For
                ' すべての選択列を削除
                For i2 = 0 To Grid1_Col_n
                    DataGrid1_Select_y(i2, i1) = DataGridView1.Item(i2, myRow.Index).Value
                Next i2
                i1 = i1 + 1
                ' Rows are removed while the selection is being walked, and each row is stored
                ' first so it can be pasted back.
                DataGridView1.Rows.Remove(DataGridView1.Rows(myRow.Index))
            Next myRow
            DataGrid1_Select_n = i1

        ElseIf ans = vbNo Then

            Exit Sub

        End If

    End Sub

End Class
