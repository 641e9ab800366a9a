''' <summary>
''' Edits a three-column list of steel material types kept in a working file under Data_Dir, loading
''' it into DataGridView101 when the form opens and writing it back when the form closes. Each file
''' line is split into fields by Line_Analysis_IO and written back joined with Ele_k, and rows whose
''' first column is blank are skipped in both directions. A right-click menu and the Insert key add,
''' copy, paste and delete rows, and copied rows wait in a form-level array until they are pasted.
''' Two buttons copy the working file to or from a file of the same name under Master_Dir, each
''' after a confirmation.
''' </summary>
Public Class Form_Mas_Steel_Zsyu
    Dim Taitol As String = "鉄骨材種"
    Dim Data_path As String
    ''' <summary>
    ''' Holds the last column index, not the column count, so every loop from 0 to Grid101_Col_n
    ''' covers three columns.
    ''' </summary>
    Dim Grid101_Col_n As Int16 = 2
    Dim DataGrid101_Select_n As Integer
    ''' <summary>
    ''' The first index is the column and the second is the row. ReDim sizes it from the
    ''' selected-row count, copy and delete fill it, and paste reads it back.
    ''' </summary>
    Dim DataGrid101_Select_y(,) As String ' DataGridView のSelect　Y（行）

    ''' <summary>
    ''' Set on every CellEnter. CellEndEdit reads the Y value to check the first cell of the edited
    ''' row.
    ''' </summary>
    Dim DataGrid101_Cell_X As Integer
    Dim DataGrid101_Cell_Y As Integer


    Private Sub Form_Mas_Kojkbn_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Visible = True
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off
        '
        Menu_Rock_On()
        '
        Data_path = Data_Dir & "\" & "mas_Steel_Zsyu.dat"

        Call Set_DataGrid_Format()
        Call Get_Master_Data()
    End Sub
    Private Sub Set_DataGrid_Format()
        Dim i As Int16
        For i = 0 To Grid101_Col_n
            DataGridView101.Columns(i).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            DataGridView101.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
    End Sub
    Private Sub Get_Master_Data()
        ' A missing or zero-length file leaves the grid as designed, because the rows are not
        ' cleared until the file is known to have content.
        If Len(Dir(Data_path)) <= 0 Then Exit Sub
        If FileLen(Data_path) <= 0 Then Exit Sub
        '
        Dim FNum As Integer
        FNum = 201
        FileOpen(FNum, Data_path, OpenMode.Input)
        '
        Dim Read_Max As Int16
        Read_Max = 10
        ' Has eleven slots, 0 to Read_Max, but only the first three reach the grid.
        Dim Read_Data(Read_Max) As Object
        Dim Get_txt As String = ""
        Dim i As Int16
        Dim Row_Index As Integer = 0

        DataGridView101.Rows.Clear()
        Do Until EOF(FNum)
            Get_txt = LineInput(FNum)
            ' Reallocating for each line clears the previous values, so a short line yields
            ' Nothing in the missing fields instead of values left over from the line before.
            ReDim Read_Data(Read_Max)
            Call Line_Analysis_IO(Get_txt, Read_Data, Read_Max)
            ' Lines with a blank first field are dropped without adding a row, so Row_Index keeps
            ' matching the index of the last row actually added.
            If Len(Trim(Read_Data(0))) > 0 Then
                Call DataGridView101.Rows.Add()
                For i = 0 To Grid101_Col_n
                    ' The grid was cleared before the loop, so the row just added always has index
                    ' Row_Index.
                    DataGridView101.Item(i, Row_Index).Value = Read_Data(i)
                Next
                Row_Index = Row_Index + 1
            End If
        Loop
        FileClose(FNum)
    End Sub
    Private Sub Put_Master_Data()
        Dim FNum As Integer
        FNum = 101
        ' Output mode truncates the file, so the grid contents replace everything previously
        ' saved.
        FileOpen(FNum, Data_path, OpenMode.Output)
        '
        Dim Out_text As String = ""
        Dim X As Int16
        For X = 0 To DataGridView101.RowCount - 1
            ' Skips rows with an empty first cell, including a row whose value is Nothing, because
            ' Trim of Nothing gives an empty string in VB.
            If Len(Trim(DataGridView101.Item(0, X).Value)) <= 0 Then GoTo Next_X
            Out_text = DataGridView101.Item(0, X).Value
            Dim i As Int16
            For i = 1 To Grid101_Col_n
                ' Builds one line per row. For example, cells "A", "B" and "C" become "A" & Ele_k
                ' & "B" & Ele_k & "C".
                Out_text = Out_text & Ele_k & DataGridView101.Item(i, X).Value
            Next
            PrintLine(FNum, Out_text)
Next_X:
        Next
        FileClose(FNum)
    End Sub

    Private Sub Form_Mas_Kojkbn_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing always saves the grid to the working file. Menu_Rock_Off pairs with the
        ' Menu_Rock_On call made in Load.
        Put_Master_Data()
        Menu_Rock_Off()
    End Sub
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub
    Private Sub DataGridView101_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEnter
        DataGridView101.ImeMode = Windows.Forms.ImeMode.Off

        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y
    End Sub
    Private Sub DataGridView101_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' When Edit_On_New_Row returns True, this handler does nothing further.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub
        ' Row 0 has no row above to copy from, and only edits in the first column are considered.
        If DataGridView101.CurrentCellAddress.Y <= 0 Then Exit Sub
        If DataGridView101.CurrentCellAddress.X <> 0 Then Exit Sub
        ' Typing "*" in the first cell replaces all three columns of that row with the values of
        ' the row directly above it.
        If Trim(DataGridView101.Item(0, DataGrid101_Cell_Y).Value) = "*" Then
            Dim i As Int16
            For i = 0 To Grid101_Col_n
                DataGridView101.Item(i, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101(i, DataGridView101.CurrentCellAddress.Y - 1).Value
            Next
        End If
    End Sub
    Private Sub DataGridView101_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView101.MouseUp
        ' With MouseButtons.Left at 1048576 and Right at 2097152, integer division gives 2 for the
        ' right button.
        Dim Get_Mouse_Botan As Int16 = eventArgs.Button \ 1048576
        Dim Get_Key_Botan As Int16 = Control.ModifierKeys \ 65536
        If Get_Mouse_Botan <> 2 Then Exit Sub '右クリック以外は抜ける

        Dim pos As System.Drawing.Point = System.Windows.Forms.Control.MousePosition
        ' The four row commands are enabled only when at least one cell is selected.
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
        ContextMenuStrip1.Show(pos)
    End Sub
    Private Sub 行追加ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行追加ToolStripMenuItem.Click
        DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
    End Sub
    Private Sub 行コピーToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行コピーToolStripMenuItem.Click
        ' Counts whole selected rows only, so a selection made of cells alone gives zero, and a
        ' later paste then reports that there is no source.
        DataGrid101_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' VB array bounds are inclusive, so the buffer has one spare row slot beyond the selected
        ' count.
        ReDim DataGrid101_Select_y(Grid101_Col_n, DataGrid101_Select_n)

        Dim Row_Cnt As Int16
        Row_Cnt = 0
        For Each Get_Grid101 As DataGridViewRow In DataGridView101.SelectedRows
            Dim i As Int16
            For i = 0 To Grid101_Col_n
                DataGrid101_Select_y(i, Row_Cnt) = DataGridView101.Item(i, Get_Grid101.Index).Value
            Next
            Row_Cnt = Row_Cnt + 1
        Next
    End Sub

    Private Sub 行貼付けToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行貼付けToolStripMenuItem.Click
        Dim message As String
        Dim result As MsgBoxResult

        ' Zero means nothing has been copied yet, or the last delete removed no rows.
        If DataGrid101_Select_n <= 0 Then
            message = "<コピー元の行>が指定されていません。"
            result = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            message = "<コピー行>を貼付(挿入)します。よろしいですか？"
            result = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        End If

        ' Only Yes pastes. No and Cancel both exit.
        If result = MsgBoxResult.Yes Then
            Dim Now_Index As Integer = DataGridView101.CurrentCell.RowIndex
            Dim i, j As Int16
            ' Reads the buffer backwards while inserting downward. For example, with two entries
            ' and the current row at 5, entry 1 lands at row 5 and entry 0 at row 6.
            For j = DataGrid101_Select_n - 1 To 0 Step -1

                DataGridView101.Rows.Insert(Now_Index)
                For i = 0 To Grid101_Col_n
                    DataGridView101.Item(i, Now_Index).Value = DataGrid101_Select_y(i, j)
                Next
                Now_Index = Now_Index + 1
            Next
        ElseIf result = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
    Private Sub 行削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行削除ToolStripMenuItem.Click
        Dim message As String
        Dim result As MsgBoxResult

        message = "<選択行>を削除します。よろしいですか？"
        result = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If result <> MsgBoxResult.Yes Then Exit Sub
        ' Delete also fills the copy buffer with the removed rows, so a following paste puts them
        ' back, which makes it work as a cut.
        DataGrid101_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid101_Select_y(Grid101_Col_n, DataGrid101_Select_n)

        Dim Row_Cnt As Int16
        Row_Cnt = 0

        If result = MsgBoxResult.Yes Then
            ' A Remove that raises an error is skipped, and Row_Cnt counts only rows actually
            ' removed. The next row's values then overwrite the buffer slot of the row that
            ' failed.
            On Error Resume Next
            Dim row As DataGridViewRow
            For Each row In DataGridView101.SelectedRows
                Dim i As Int16
                For i = 0 To Grid101_Col_n
                    DataGrid101_Select_y(i, Row_Cnt) = DataGridView101.Item(i, row.Index).Value
                Next
                Err.Clear()
                DataGridView101.Rows.Remove(DataGridView101.Rows.Item(row.Index))
                If Err.Number = 0 Then Row_Cnt = Row_Cnt + 1
            Next
            ' Paste later uses this count of removed rows, not the number of rows that were
            ' selected.
            DataGrid101_Select_n = Row_Cnt
        ElseIf result = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
    Private Sub Button_Master_Put_Click(sender As System.Object, e As System.EventArgs) Handles Button_Master_Put.Click
        Dim message As String
        Dim result As MsgBoxResult
        '
        Dim Data_path_master As String = Master_Dir & "\" & "mas_Steel_Zsyu.dat"
        ' A grid with a RowCount of one or less is reported as having zero rows and nothing is
        ' written.
        If DataGridView101.RowCount <= 1 Then
            message = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            result = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '
        message = "既存の<工事区分ﾏｽﾀｰ>を上書きします。よろしいですか？"
        result = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If result = MsgBoxResult.Yes Then
            ' The working file is saved first, so the master receives the grid's current contents.
            ' FileCopy then overwrites the master file.
            Call Put_Master_Data()
            FileCopy(Data_path, Data_path_master)
        ElseIf result = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Button_Master_Get_Click(sender As System.Object, e As System.EventArgs) Handles Button_Master_Get.Click
        Dim message As String
        Dim result As MsgBoxResult
        '
        Dim Data_path_master As String = Master_Dir & "\" & "mas_Steel_Zsyu.dat"
        If Len(Dir(Data_path_master)) <= 0 Then
            message = "<工事区分ﾏｽﾀｰ>が見当たりません。処理中止します。"
            result = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '
        message = "<工事区分ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
        result = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If result = MsgBoxResult.Yes Then
            ' The master overwrites the working file before reloading. Because the reload clears
            ' the grid only when the file has content, an empty master leaves the current rows on
            ' screen.
            FileCopy(Data_path_master, Data_path)
            Call Get_Master_Data()
        ElseIf result = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
    Private Sub DataGridView101_KeyDown(ByVal sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView101.KeyDown
        ' KeyData equals Keys.Insert only when no modifier key is held. A blank row is inserted
        ' above the current one.
        If e.KeyData = Keys.Insert Then
            DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
        ElseIf e.KeyCode = Keys.Return Then
            ' Enter is suppressed and replaced by a Tab, so the cursor moves to the next cell
            ' instead of the next row.
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
End Class
