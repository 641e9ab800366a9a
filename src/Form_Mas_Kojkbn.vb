' Maintains a grid of eleven columns per row, loaded from mas_Koj_Kbn.dat in Data_Dir when the
' form opens and written back to it when the form closes. Menu_Rock_On at load is paired with
' Menu_Rock_Off at close. Entering a cell fills some blank columns with default text, and
' finishing an edit in column 0 checks the name against mas_Koj_syu_nam. The context-menu copy,
' paste and delete handlers share one row buffer. Two buttons copy the file between Data_Dir and
' Master_Dir.
Option Explicit On

Public Class Form_Mas_Kojkbn


    Dim Taitol As String = "工事区分"
    Dim Data_path As String

    ''' <summary>
    ''' This is the last column index, not the column count, so every "0 To Grid101_Col_n" loop
    ''' covers 11 columns. The grid needs at least that many columns, or Set_DataGrid_Format and the
    ''' row loops go out of range.
    ''' </summary>
    Dim Grid101_Col_n As Int16 = 10

    'ｾﾙ移動記憶
    Dim DataGrid101_Select_n As Int32
    ''' <summary>
    ''' Buffer indexed (column, row), filled by row copy and row delete and read by paste.
    ''' DataGrid101_Select_n holds how many buffered rows paste should use.
    ''' </summary>
    Dim DataGrid101_Select_y(,) As String
    ''' <summary>
    ''' Set in CellEnter and read in CellEndEdit, so the end-of-edit checks act on the cell that was
    ''' last entered.
    ''' </summary>
    Dim DataGrid101_Cell_X As Int32
    Dim DataGrid101_Cell_Y As Int32

    Private Sub Form_Mas_Kojkbn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Visible = True
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off
        Call Menu_Rock_On()

        ' Set before Get_Master_Data runs, because that method and Put_Master_Data both depend on
        ' this path.
        Data_path = Data_Dir & "\mas_Koj_Kbn.dat"

        Call Set_DataGrid_Format()
        Call Get_Master_Data()

        Call Get_Buk_Gaiyou()

        Dim master_midi As String = ""
        Call Get_Koj_Syu_master(master_midi)

    End Sub

    ''' <summary>
    ''' Every column is made unsortable, so the grid keeps the order of rows in the file, and
    ''' Put_Master_Data writes them back in that same order.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim i As Int16
        For i = 0 To Grid101_Col_n
            DataGridView101.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView101.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        DataGridView101.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView101.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView101.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView101.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView101.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView101.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
    End Sub

    Private Sub Get_Master_Data()

        ' If the file is missing or empty, the grid is left untouched, because Rows.Clear is only
        ' reached past both checks.
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FileOpen(201, Data_path, OpenMode.Input)

                Dim y_max As Int16 = 10
                Dim Buff() As Object
                ReDim Buff(y_max)

                Dim rec_dat As String = ""
                Dim i As Int16
                Dim y As Int32 = 0

                DataGridView101.Rows.Clear()

                Do Until EOF(201)
                    rec_dat = LineInput(201)
                    ' Re-dimensioning for each line resets every element of Buff, so no value from
                    ' an earlier, longer line carries into a shorter one.
                    ReDim Buff(y_max)
                    Call Line_Analysis_IO(rec_dat, Buff, y_max)


                    ' A line is kept only when one of its first five fields is non-blank; a line
                    ' with data only in, say, column 7 is dropped. y counts kept lines only, so it
                    ' always indexes the row just added.
                    If Len(Trim(Buff(0))) > 0 Or Len(Trim(Buff(1))) > 0 Or Len(Trim(Buff(2))) > 0 _
                             Or Len(Trim(Buff(3))) > 0 Or Len(Trim(Buff(4))) > 0 Then
                        '編集


                        DataGridView101.Rows.Add()
                        For i = 0 To Grid101_Col_n
                            DataGridView101.Item(i, y).Value = Buff(i)
                        Next
                        y = y + 1

                    End If
                Loop

                FileClose(201)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Output mode truncates the file before writing. A row is written when one of its first four
    ''' columns is non-blank, so the empty new-entry row is skipped. Each line holds 11 values with
    ''' Ele_k between neighbours, which gives 10 separators per line.
    ''' </summary>
    Private Sub Put_Master_Data()

        FileOpen(101, Data_path, OpenMode.Output)
        Dim w_out As String = ""
        Dim y As Int16
        For y = 0 To DataGridView101.RowCount - 1

            If Len(Trim(DataGridView101(0, y).Value)) > 0 Or Len(Trim(DataGridView101(1, y).Value)) > 0 _
            Or Len(Trim(DataGridView101(2, y).Value)) > 0 Or Len(Trim(DataGridView101(3, y).Value)) > 0 Then

                w_out = DataGridView101(0, y).Value
                Dim i As Int16
                For i = 1 To Grid101_Col_n
                    w_out = w_out & Ele_k & DataGridView101(i, y).Value
                Next
                PrintLine(101, w_out)

            End If
        Next
        FileClose(101)

    End Sub

    ''' <summary>
    ''' Closing always saves the grid to Data_path without asking, then unlocks the menu.
    ''' </summary>
    Private Sub Form_Mas_Kojkbn_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Call Put_Master_Data()
        Call Menu_Rock_Off()

    End Sub

    Private Sub Msg_Box(ByRef message, ByRef taitl)
        Call MsgBox(message, , taitl)
    End Sub

    ''' <summary>
    ''' Insert with no modifier key adds a blank row above the current one. Enter is swallowed and
    ''' sent as Tab, so the cursor moves right instead of down.
    ''' </summary>
    Private Sub DataGridView101_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView101.KeyDown

        If e.KeyData = Keys.Insert Then
            Call DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
        ElseIf e.KeyCode = Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    ''' <summary>
    ''' The IME is turned off by default and turned on only for columns 0 and 3 to 6. Blank cells in
    ''' columns 3 to 6 get default text when entered. For example, with Data_Nam "A" and "B" in
    ''' column 0, column 3 becomes "A≪B≫". Columns 4, 5 and 6 take Buk_jyusyo, Buk_youto and
    ''' Buk_kouzou.
    ''' </summary>
    Private Sub DataGridView101_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEnter

        DataGridView101.ImeMode = Windows.Forms.ImeMode.Off

        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y

        Dim masNam As String = Trim(DataGridView101.Item(0, DataGrid101_Cell_Y).Value)

        DataGridView101.ImeMode = Windows.Forms.ImeMode.Off
        Select Case DataGrid101_Cell_X
            Case 0
                DataGridView101.ImeMode = Windows.Forms.ImeMode.On
            Case 3
                DataGridView101.ImeMode = Windows.Forms.ImeMode.On
                ' Column 3 is only filled when column 0 of the same row has a name.
                If Len(masNam) > 0 Then
                    If Len(Trim(DataGridView101.Item(DataGrid101_Cell_X, DataGrid101_Cell_Y).Value)) = 0 Then
                        DataGridView101.Item(DataGrid101_Cell_X, DataGrid101_Cell_Y).Value = Data_Nam & "≪" & masNam & "≫"
                    End If
                End If
            Case 4
                DataGridView101.ImeMode = Windows.Forms.ImeMode.On
                If Len(Trim(DataGridView101.Item(DataGrid101_Cell_X, DataGrid101_Cell_Y).Value)) = 0 Then
                    DataGridView101.Item(DataGrid101_Cell_X, DataGrid101_Cell_Y).Value = Buk_jyusyo
                End If
            Case 5
                DataGridView101.ImeMode = Windows.Forms.ImeMode.On
                If Len(Trim(DataGridView101.Item(DataGrid101_Cell_X, DataGrid101_Cell_Y).Value)) = 0 Then
                    DataGridView101.Item(DataGrid101_Cell_X, DataGrid101_Cell_Y).Value = Buk_youto
                End If
            Case 6
                DataGridView101.ImeMode = Windows.Forms.ImeMode.On
                If Len(Trim(DataGridView101.Item(DataGrid101_Cell_X, DataGrid101_Cell_Y).Value)) = 0 Then
                    DataGridView101.Item(DataGrid101_Cell_X, DataGrid101_Cell_Y).Value = Buk_kouzou

                End If


        End Select

    End Sub

    Private Sub DataGridView101_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' If Edit_On_New_Row returns True, none of the checks below run.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub

        Dim masNam As String = Trim(DataGridView101.Item(0, DataGrid101_Cell_Y).Value)
        Select Case DataGrid101_Cell_X
            Case 0
                '工事区分
                If Len(masNam) > 0 Then
                    ' The loop bound is inclusive, so entries 0 through mas_Koj_syu_n are
                    ' compared. A match only shows a message and keeps the typed value, and each
                    ' matching entry shows its own message.
                    For i As Int16 = 0 To mas_Koj_syu_n
                        If masNam = Trim(mas_Koj_syu_nam(i)) Then
                            ans = MessageBox.Show("工事区分名称エラー:<" & masNam & "> 工種名称と重複しています。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Next

                    ' This gives column 3 the same default as CellEnter, so the default also
                    ' appears when the user never enters column 3.
                    If Len(Trim(DataGridView101.Item(3, DataGrid101_Cell_Y).Value)) = 0 Then
                        DataGridView101.Item(3, DataGrid101_Cell_Y).Value = Data_Nam & "≪" & masNam & "≫"
                    End If

                End If

        End Select

        '変なコード
        If DataGridView101.CurrentCellAddress.Y > 0 Then
            If DataGridView101.CurrentCellAddress.X = 0 Then
                ' Typing "*" in column 0 of any row but the first copies all 11 values of the row
                ' above into the current row, replacing the "*" itself.
                If Trim(DataGridView101.Item(0, DataGrid101_Cell_Y).Value) = "*" Then
                    '上行反映
                    Dim i As Int16
                    For i = 0 To Grid101_Col_n
                        DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y).Value =
                            DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            End If
        End If

    End Sub

    Private Sub DataGridView101_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView101.MouseUp

        ' Integer division maps MouseButtons values onto small numbers: Left (&H100000) becomes 1
        ' and Right (&H200000) becomes 2. As a result, only a right-button release opens the menu.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Ctrl_Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = &H2S Then
            'マウス位置にコンテキストメニューを表示する
            Dim p As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            ' All four row commands are disabled when no cell is selected, but the menu is still
            ' shown.
            If DataGridView101.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加ToolStripMenuItem.Enabled = False
                行コピーToolStripMenuItem.Enabled = False
                行貼付けToolStripMenuItem.Enabled = False
                行削除ToolStripMenuItem.Enabled = False
            Else
                行追加ToolStripMenuItem.Enabled = True
                行コピーToolStripMenuItem.Enabled = True
                行貼付けToolStripMenuItem.Enabled = True
                行削除ToolStripMenuItem.Enabled = True
            End If

            ' MousePosition is in screen coordinates, which is what Show(Point) expects.
            Me.ContextMenuStrip1.Show(p)
        End If


    End Sub

    Private Sub 行追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加ToolStripMenuItem.Click
        ' Adds the same blank row above the current one as the Insert key does.
        DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)

    End Sub

    Private Sub 行コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピーToolStripMenuItem.Click

        ' Only fully selected rows are counted. If just some cells are selected, the count is 0
        ' and paste reports that nothing was copied.
        DataGrid101_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' The bounds are inclusive, so the array has one spare row beyond DataGrid101_Select_n.
        ReDim DataGrid101_Select_y(Grid101_Col_n, DataGrid101_Select_n)

        Dim r As Int16 = 0
        For Each objDataGridViewRow As DataGridViewRow In DataGridView101.SelectedRows
            For i As Int16 = 0 To Grid101_Col_n
                ' Rows are stored in the order SelectedRows enumerates them, and paste keeps that
                ' order.
                DataGrid101_Select_y(i, r) = DataGridView101.Rows(objDataGridViewRow.Index).Cells(i).Value
            Next
            r = r + 1

        Next

    End Sub

    Private Sub 行貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付けToolStripMenuItem.Click
        Dim ans As MsgBoxResult

        If DataGrid101_Select_n <= 0 Then
            Dim mes As String = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            Dim mes As String = "<コピー行>を貼付(挿入)します。よろしいですか？"
            ans = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If ans = MsgBoxResult.Yes Then
                Dim i As Int16
                Dim j As Int16
                Dim y As Int32
                y = DataGridView101.CurrentCell.RowIndex
                ' The buffer is read backwards while the insert point moves down. For example,
                ' with two buffered rows and the current row at 5, buffered row 1 goes to row 5
                ' and buffered row 0 goes to row 6. Cancel and No both leave the grid unchanged.
                For j = DataGrid101_Select_n - 1 To 0 Step -1
                    DataGridView101.Rows.Insert(y)
                    For i = 0 To Grid101_Col_n
                        DataGridView101.Item(i, y).Value = DataGrid101_Select_y(i, j)
                    Next
                    y = y + 1
                Next

            ElseIf ans = MsgBoxResult.No Then
                Exit Sub
            End If


        End If


    End Sub

    Private Sub 行削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除ToolStripMenuItem.Click

        Dim mes As String = "<選択行>を削除します。よろしいですか？"
        Dim ans As MsgBoxResult
        ans = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        Dim r As Int16 = 0
        If ans = MsgBoxResult.Yes Then
            DataGrid101_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ' Each deleted row is copied into the paste buffer before it is removed, so a delete
            ' followed by paste works like a cut and paste.
            ReDim DataGrid101_Select_y(Grid101_Col_n, DataGrid101_Select_n)
            On Error Resume Next

            For Each objDataGridViewRow As DataGridViewRow In DataGridView101.SelectedRows
                ' The new-entry row cannot be removed, so it is skipped and not buffered.
                If objDataGridViewRow.IsNewRow Then Continue For


                For i As Int16 = 0 To Grid101_Col_n
                    DataGrid101_Select_y(i, r) = DataGridView101.Rows(objDataGridViewRow.Index).Cells(i).Value
                Next
                r = r + 1

                DataGridView101.Rows.Remove(DataGridView101.Rows(objDataGridViewRow.Index))
            Next
            ' After the loop, the count matches the rows actually buffered, not the rows that were
            ' selected.
            DataGrid101_Select_n = r

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

    Private Sub Button_Master_Put_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Master_Put.Click
        Dim mes As String
        Dim ans As MsgBoxResult
        Dim master_path As String = Master_Dir & "\mas_Koj_Kbn.dat"

        ' A RowCount of 1 or less means the grid holds at most the empty new-entry row, so nothing
        ' is exported.
        If DataGridView101.RowCount <= 1 Then
            mes = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            ans = MessageBox.Show(mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            mes = "既存の<工事区分ﾏｽﾀｰ>を上書きします。よろしいですか？"
            ans = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If ans = MsgBoxResult.Yes Then
                ' The grid is saved first, so the copy sent to Master_Dir includes edits made in
                ' this session. The copy replaces the existing master file.
                Call Put_Master_Data()
                FileCopy(Data_path, master_path)


            ElseIf ans = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

    End Sub

    Private Sub Button_Master_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Master_Get.Click
        Dim mes As String
        Dim ans As MsgBoxResult
        Dim master_path As String = Master_Dir & "\mas_Koj_Kbn.dat"


        If Len(Dir(master_path)) <= 0 Then
            mes = "<工事区分ﾏｽﾀｰ>が見当たりません。処理中止します。"
            ans = MessageBox.Show(mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            mes = "<工事区分ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
            ans = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If ans = MsgBoxResult.Yes Then
                ' Data_path is overwritten before it is reloaded, so unsaved edits are lost. If
                ' the copied file is empty, Get_Master_Data leaves the grid as it was.
                FileCopy(master_path, Data_path)
                Get_Master_Data()

            ElseIf ans = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

    End Sub

End Class
