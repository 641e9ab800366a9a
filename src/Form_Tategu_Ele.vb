''' <summary>
''' 開口リスト（建具）. Edits the fittings list 建具_List.dat (Tat_Data_nam) and its template kind
''' Tategu_kbn.dat, which Get_Tategu_Data and Make_Tategu_List read. One fitting a line, fields 0
''' to 21 in the readers' order; sizes are in m. Fields 12 to 17 are worked out from .W0 and .H0
''' when the list is saved.
''' </summary>
Public Class Form_Tategu_Ele
    ''' <summary>
    ''' Caption of the form and title of its message boxes.
    ''' </summary>
    Dim Taitol As String = "開口リスト（建具）"
    ''' <summary>
    ''' Both paths are set on load from Data_Dir; Put_Tategu_List overwrites both files on close.
    ''' </summary>
    Dim Data_path As String
    Dim Kbn_path As String
    ''' <summary>
    ''' This is the last column index, not the count. 21 means columns 0 to 21.
    ''' </summary>
    Dim Grid101_Col_n As Int16 = 21
    ''' <summary>
    ''' Row buffer: Select_n is the row count and Select_y holds (column, row) values; 行コピー and 行削除
    ''' fill it and 行貼付け reads it.
    ''' </summary>
    Dim DataGrid101_Select_n As Integer
    Dim DataGrid101_Select_y(,) As String ' DataGridView のSelect　Y（行）

    Private Sub Form_Tategu_Ele_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Visible = True
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off
        '
        Menu_Rock_On()
        '
        Data_path = Data_Dir & "\" & Tat_Data_nam & ".dat"
        Kbn_path = Data_Dir & "\" & Tategu_kbn_path

        ' Set_DataGrid_Format only sets titles on columns 0 to 21, so the grid must already have
        ' 22 columns before Get_Tategu_List fills them by index.
        Call Set_DataGrid_Format()
        Call Get_Tategu_List()
    End Sub
    Private Sub Set_DataGrid_Format()
        ' 22 names for columns 0 to 21, in file field order; .A0, .A, .L and .W hold the values
        ' that 面積式 and 周長式 give.
        Dim Head() As String = {"開口記号", "新設/既設", "工法", "形状", "員数", ".W0", ".H0", ".KH", ".DW", ".DW2", ".WW", ".WH", _
                                "面積式", ".A0", ".A", "周長式", ".L", ".W", "工事区分", "外部/内部", "外部箇所", "内部箇所"}
        Dim i As Int16
        For i = 0 To Grid101_Col_n
            DataGridView101.Columns(i).HeaderText = Head(i)
            DataGridView101.Columns(i).Width = 60
            DataGridView101.Columns(i).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            DataGridView101.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
    End Sub
    Private Sub Get_Tategu_List()
        ' As in Get_Tategu_Data, only the first line is the kind, and a missing or blank one is
        ' ローカル.
        Tategu_kbn = ""
        If Len(Dir(Kbn_path)) > 0 Then
            If FileLen(Kbn_path) > 0 Then
                FileOpen(201, Kbn_path, OpenMode.Input)
                Tategu_kbn = LineInput(201)
                FileClose(201)
            End If
        End If
        ' Any first line that contains グローバル selects it and anything else gives ローカル; on close the
        ' combo text is written back as the whole line.
        If InStr(1, Tategu_kbn, "グローバル") <> 0 Then
            ComboBox_kbn.Text = "グローバル"
        Else
            ComboBox_kbn.Text = "ローカル"
        End If

        ' A missing or empty file leaves the grid empty.
        If Len(Dir(Data_path)) <= 0 Then Exit Sub
        If FileLen(Data_path) <= 0 Then Exit Sub
        '
        Dim FNum As Integer
        FNum = 201
        FileOpen(FNum, Data_path, OpenMode.Input)
        '
        Dim Read_Max As Int16
        ' Fields 0 to 25 are parsed but only fields 0 to 21 reach the grid, and the list is
        ' written back from the grid, so fields past 21 are not kept after a close.
        Read_Max = 25
        Dim Read_Data(Read_Max) As Object
        Dim Get_txt As String = ""
        Dim i As Int16
        ' Counts the rows added, not the lines read, because lines without a symbol add no row.
        Dim Row_Index As Integer = 0

        ' Cleared first so that a reload does not append to rows already shown.
        DataGridView101.Rows.Clear()
        Do Until EOF(FNum)
            Get_txt = LineInput(FNum)
            ReDim Read_Data(Read_Max)
            Call Line_Analysis_IO(Get_txt, Read_Data, Read_Max)
            ' The readers skip lines without a symbol, and so does the list.
            If Len(Trim(Read_Data(0))) > 0 Then
                Call DataGridView101.Rows.Add()
                For i = 0 To Grid101_Col_n
                    DataGridView101.Item(i, Row_Index).Value = Read_Data(i)
                Next
                Row_Index = Row_Index + 1
            End If
        Loop
        FileClose(FNum)
    End Sub
    Private Sub Put_Tategu_List()
        Dim FNum As Integer
        FNum = 101
        ' The kind file is written first and holds only the combo text.
        FileOpen(FNum, Kbn_path, OpenMode.Output)
        PrintLine(FNum, ComboBox_kbn.Text)
        FileClose(FNum)

        ' File number 101 is reused once the kind file is closed.
        FileOpen(FNum, Data_path, OpenMode.Output)
        '
        Dim Out_text As String = ""
        Dim W0, H0, A0 As Double
        Dim X As Int16
        For X = 0 To DataGridView101.RowCount - 1
            ' Rows without a symbol, the new-entry row among them, are not written.
            If Len(Trim(DataGridView101.Item(0, X).Value)) <= 0 Then GoTo Next_X
            ' 面積式 .A0 .A 周長式 .L .W: .A is 0 for an area of 0.5 m2 or less and .W is 0 for a width
            ' of 0.5 m or less. W0 1.8 and H0 2.0 give 3.60, 3.60, 7.60 and 1.80.
            W0 = Val(DataGridView101.Item(5, X).Value)
            H0 = Val(DataGridView101.Item(6, X).Value)
            A0 = W0 * H0
            ' The derived cells are set in the grid as well as written to the file, so anything
            ' typed in columns 12 to 17 is replaced. Val reads a blank or non-numeric size as 0,
            ' which gives 0.00*0.00 and zeros throughout.
            DataGridView101.Item(12, X).Value = Format(W0, "0.00") & "*" & Format(H0, "0.00")
            DataGridView101.Item(13, X).Value = Format(A0, "0.00")
            DataGridView101.Item(14, X).Value = Format(IIf(A0 > 0.5, A0, 0), "0.00")
            DataGridView101.Item(15, X).Value = "2*(" & Format(W0, "0.00") & "+" & Format(H0, "0.00") & ")"
            DataGridView101.Item(16, X).Value = Format(2 * (W0 + H0), "0.00")
            DataGridView101.Item(17, X).Value = Format(IIf(W0 > 0.5, W0, 0), "0.00")
            ' Field 0 is the symbol, then Ele_k comes before each of fields 1 to 21; cells are not
            ' trimmed here, and an empty cell gives an empty field.
            Out_text = DataGridView101.Item(0, X).Value
            Dim i As Int16
            For i = 1 To Grid101_Col_n
                Out_text = Out_text & Ele_k & DataGridView101.Item(i, X).Value
            Next
            PrintLine(FNum, Out_text)
' Rows that are skipped jump here, to the end of the loop body.
Next_X:
        Next
        FileClose(FNum)
    End Sub

    Private Sub Form_Tategu_Ele_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' This runs on every close and overwrites both files with what the screen shows.
        Put_Tategu_List()
        ' Menu_Rock_Off runs only after both files are written, pairing with Menu_Rock_On in the
        ' load handler.
        Menu_Rock_Off()
    End Sub
    Private Sub DataGridView101_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView101.MouseUp
        ' MouseButtons.Right is 2097152, so the quotient is 2 only for the right button; the left
        ' button gives 1.
        Dim Get_Mouse_Botan As Int16 = eventArgs.Button \ 1048576
        Dim Get_Key_Botan As Int16 = Control.ModifierKeys \ 65536
        If Get_Mouse_Botan <> 2 Then Exit Sub '右クリック以外は抜ける

        Dim pos As System.Drawing.Point = System.Windows.Forms.Control.MousePosition
        ' One selected cell anywhere enables all four items; with none selected they are all
        ' disabled.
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
        ' The empty row goes above the current row; a current cell is expected, since the items
        ' are enabled only when there is a selection.
        DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
    End Sub
    Private Sub 行コピーToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行コピーToolStripMenuItem.Click
        ' Only whole selected rows are counted, so single selected cells leave the buffer empty,
        ' and 行貼付け then reports that there are no source rows.
        DataGrid101_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' Grid101_Col_n is the last column index, so the first bound covers all 22 columns; the
        ' second bound leaves one spare row slot.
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

        ' No column check is needed here, because the buffer always comes from this one grid.
        If DataGrid101_Select_n <= 0 Then
            message = "<コピー元の行>が指定されていません。"
            result = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            message = "<コピー行>を貼付(挿入)します。よろしいですか？"
            result = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        End If

        If result = MsgBoxResult.Yes Then
            Dim Now_Index As Integer = DataGridView101.CurrentCell.RowIndex
            Dim i, j As Int16
            ' The buffer is walked backwards while the insert point moves down, so the rows land
            ' in reverse order: entries A (0) and B (1) pasted at row 3 give B at 3 and A at 4.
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
        ' Deleted rows are copied into the buffer first, so 行貼付け can put them back, as after a
        ' cut.
        DataGrid101_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid101_Select_y(Grid101_Col_n, DataGrid101_Select_n)

        Dim Row_Cnt As Int16
        Row_Cnt = 0

        If result = MsgBoxResult.Yes Then
            ' Errors are passed over so that a row that cannot be removed, such as the new-entry
            ' row, does not stop the rest; Err.Clear before each removal lets Err.Number show
            ' whether that removal failed.
            On Error Resume Next
            Dim row As DataGridViewRow
            For Each row In DataGridView101.SelectedRows
                Dim i As Int16
                For i = 0 To Grid101_Col_n
                    DataGrid101_Select_y(i, Row_Cnt) = DataGridView101.Item(i, row.Index).Value
                Next
                Err.Clear()
                DataGridView101.Rows.Remove(DataGridView101.Rows.Item(row.Index))
                ' A row that failed to go leaves Row_Cnt unchanged, so the next row's values
                ' overwrite its slot in the buffer.
                If Err.Number = 0 Then Row_Cnt = Row_Cnt + 1
            Next
            ' The count becomes the number of rows actually removed, so a paste restores only
            ' those.
            DataGrid101_Select_n = Row_Cnt
        ElseIf result = MsgBoxResult.No Then
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
End Class
