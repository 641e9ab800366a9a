' Edits a three-column table of steel bar material entries stored in mas_SteelBar_zai.dat under
' Data_Dir. On load the grid is formatted and then filled from that file, and on close the grid is
' written back to it. Insert, copy, paste and delete run from the keyboard and a right-click menu.
' Copy and delete both fill the shared DataGrid101_Select_n count and DataGrid101_Select_y buffer,
' so paste inserts whatever the most recent of those two stored. Two buttons exchange the file
' with a same-named file under Master_Dir.
Imports VB = Microsoft.VisualBasic
Public Class Form_Mas_Bar_Zai

#Region "<グローバル変数定義>"

    Private Taitol As String = "鉄筋材種"
    Private Data_path As String
    ''' <summary>
    ''' Highest column index rather than a count: every loop runs 0 To 2, so it covers three
    ''' columns.
    ''' </summary>
    Private Grid101_Col_n As Int16 = 2
    ''' <summary>
    ''' Number of rows held in the buffer; a value of zero or less makes paste refuse.
    ''' </summary>
    Dim DataGrid101_Select_n As Integer
    ''' <summary>
    ''' Row buffer indexed as (column, row), written by copy and delete and read by paste.
    ''' </summary>
    Dim DataGrid101_Select_y(,) As String
    Dim DataGrid101_Cell_X As Integer
    ''' <summary>
    ''' Both are refreshed on every CellEnter; CellEndEdit reads the Y value.
    ''' </summary>
    Dim DataGrid101_Cell_Y As Integer

#End Region

#Region "<Form  Initial Proceccsing>"

    Private Sub Form_Mas_Bar_Zai_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        Call Menu_Rock_On()
        ' Must be set before Get_Master_Data runs, since the load reads this path and every later
        ' save writes to it.
        Data_path = Data_Dir & "\mas_SteelBar_zai.dat"

        ' Formatting runs first so the row fill finds the columns already configured.
        Call Set_DataGrid_Format()
        Call Get_Master_Data()
    End Sub

    '<Set_DataGrid101_Format>
    Private Sub Set_DataGrid_Format()
        Dim n As Int16
        With DataGridView101
            For n = 0 To Grid101_Col_n
                .Columns(n).SortMode = DataGridViewColumnSortMode.NotSortable '各列の自動ソートOFF
                .Columns(n).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next n
            .Columns(0).DefaultCellStyle().BackColor = Color.LightCyan

        End With
    End Sub

    Private Sub Get_Master_Data()

        Dim in_csv As String = ""
        Dim col_ As Int16
        Dim n As Integer = 0
        Dim Max_col As Int16 = 10
        Dim m(Max_col) As Object
        ' A missing file or a zero-length one leaves the grid untouched, because Rows.Clear is
        ' reached only after both checks pass.
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FileOpen(201, Data_path, OpenMode.Input)
                With DataGridView101
                    .Rows.Clear()
                    Do While EOF(201) = False
                        in_csv = LineInput(201)
                        ' Resetting m for each line stops fields from a longer earlier line from
                        ' leaking into a shorter one.
                        ReDim m(Max_col)
                        Call Line_Analysis_IO(in_csv, m, Max_col)
                        ' Lines whose first three fields are all blank are skipped, and n counts
                        ' only the rows that are added, so row n is always the row just added.
                        If Len(Trim(m(0))) > 0 Or
                            Len(Trim(m(1))) > 0 Or
                            Len(Trim(m(2))) > 0 Then
                            .Rows.Add()
                            For col_ = 0 To Grid101_Col_n
                                ' Only fields 0 to 2 reach the grid; any further fields up to
                                ' Max_col are dropped.
                                .Item(col_, n).Value = m(col_)
                            Next col_
                            n = n + 1
                        End If
                    Loop
                End With
                FileClose(201)
            End If
        End If
    End Sub

    Private Sub Put_Master_Data()
        Dim in_csv As String = ""
        Dim row_ As Int16
        Dim col_ As Int16
        ' Output mode truncates the file, so rows deleted from the grid also vanish from the file.
        FileOpen(101, Data_path, OpenMode.Output)
        With DataGridView101
            For row_ = 0 To .RowCount - 1
                ' Uses the same all-blank test as the load, so blank rows never survive a save and
                ' reload.
                If Len(Trim(.Item(0, row_).Value)) > 0 Or
                    Len(Trim(.Item(1, row_).Value)) > 0 Or
                    Len(Trim(.Item(2, row_).Value)) > 0 Then
                    in_csv = .Item(0, row_).Value
                    For col_ = 1 To Grid101_Col_n
                        ' Joins the cells with Ele_k, for example cells A, B, C become A, Ele_k,
                        ' B, Ele_k, C on one line.
                        in_csv = in_csv & Ele_k & .Item(col_, row_).Value
                    Next col_
                    PrintLine(101, in_csv)
                End If
            Next row_
        End With
        FileClose(101)
    End Sub
#End Region
    Private Sub Form_Mas_Bar_Zai_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Every close saves the grid before the menu lock is released, whether or not anything
        ' changed.
        Call Put_Master_Data()
        Call Menu_Rock_Off()
    End Sub

#Region "<Msg Box View>"
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, vbOKOnly, taitl)
    End Sub
#End Region

#Region "<DatagridView Mouse&KeyBord Control Process>"

    '-----< データグリッドビュー コントロール  関数  >-----------------------

#Region "<Grid101_Key_Down>"

    Private Sub DataGridView101_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView101.KeyDown
        If e.KeyData = Keys.Insert Then
            ' Insert adds an empty row above the current one, while Enter is swallowed and sent as
            ' Tab so the cursor moves across instead of down.
            DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
        Else
            If e.KeyCode = Keys.Return Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub
#End Region

#Region "<Grid101_CellEnter>"
    Private Sub DataGridView101_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEnter
        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y
    End Sub
#End Region

#Region "<Grid101_CellEndEdit>"

    Private Sub DataGridView101_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' When Edit_On_New_Row returns True, the rest of this handler is skipped.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub
        Dim Col_ As Int16
        ' Row 0 has no row above it, so the copy-down only applies from row 1 onward.
        If DataGridView101.CurrentCellAddress.Y > 0 Then
            If DataGridView101.CurrentCellAddress.X = 0 Then
                ' Typing "*" in the first column replaces all three cells of the row with the
                ' values of the row above, for example "*" in row 4 copies row 3.
                If Trim(DataGridView101.Item(0, DataGrid101_Cell_Y).Value) = "*" Then
                    For Col_ = 0 To Grid101_Col_n
                        DataGridView101.Item(Col_, DataGridView101.CurrentCellAddress.Y).Value =
                            DataGridView101.Item(Col_, DataGridView101.CurrentCellAddress.Y - 1).Value
                    Next Col_
                End If
            End If
        End If
    End Sub
#End Region

#Region "<Column_Sort>"

    Private Sub DataGridView101_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView101.MouseUp

        Dim _Button As Int16 = eventArgs.Button \ &H100000
        Dim _ModKey As Int16 = UserControl.ModifierKeys \ &H10000
        If _Button = 2 Then
            '右クリックが押された場合は、メニューを表示する
            Dim p As Point = MousePosition

            ' Counts selected cells, not rows, so selecting a single cell is enough to enable the
            ' row items.
            Dim iRowSelected As Integer = DataGridView101.GetCellCount(DataGridViewElementStates.Selected)
            If iRowSelected <= 0 Then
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
            ContextMenuStrip1.Show(p)
        End If
    End Sub
#End Region

    '<Grid101_MouseClick_Menu_Click_Process>
    Private Sub 行追加ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行追加ToolStripMenuItem.Click
        DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
    End Sub

    Private Sub 行コピーToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行コピーToolStripMenuItem.Click
        Dim i As Int16 = 0
        ' Only fully selected rows are counted; the ReDim upper bound is inclusive, so the buffer
        ' keeps one spare row slot.
        DataGrid101_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid101_Select_y(Grid101_Col_n, DataGrid101_Select_n)
        For Each dgvRow As DataGridViewRow In DataGridView101.SelectedRows
            For i1 As Int16 = 0 To Grid101_Col_n
                DataGrid101_Select_y(i1, i) = DataGridView101(i1, dgvRow.Index).Value
            Next
            i = i + 1
        Next
    End Sub

    Private Sub 行貼付けToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行貼付けToolStripMenuItem.Click
        Dim msg_k As String
        Dim result As MsgBoxResult
        Dim i As Int16
        Dim curr_ As Integer
        Dim ix As Int16
        If DataGrid101_Select_n <= 0 Then
            msg_k = "<コピー元の行>が指定されていません。"
            result = MessageBox.Show(msg_k, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            msg_k = "<コピー行>を貼付(挿入)します。よろしいですか？"
            result = MessageBox.Show(msg_k, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Cancel matches neither branch, so like No it leaves the grid unchanged.
            If result = MsgBoxResult.Yes Then
                curr_ = DataGridView101.CurrentCell.RowIndex
                ' The rows are inserted in reverse buffer order at a rising index: with two stored
                ' rows, slot 1 lands at the current row and slot 0 directly below it, pushing the
                ' original row down by two.
                For ix = (DataGrid101_Select_n - 1) To 0 Step (-1)
                    DataGridView101.Rows.Insert(curr_)
                    For i = 0 To Grid101_Col_n
                        DataGridView101(i, curr_).Value = DataGrid101_Select_y(i, ix)
                    Next i
                    curr_ = curr_ + 1
                Next ix
            ElseIf result = MsgBoxResult.No Then
                Exit Sub
            End If

        End If
    End Sub

    Private Sub 行削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行削除ToolStripMenuItem.Click
        Dim i As Int16
        Dim i1 As Int16
        Dim msg_k As String
        Dim result As MsgBoxResult
        msg_k = "<選択行>を削除します。よろしいですか？"
        result = MessageBox.Show(msg_k, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        i1 = 0
        If result = MsgBoxResult.Yes Then
            ' Deleted rows are also stored in the copy buffer, so they can be pasted back
            ' afterwards.
            DataGrid101_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid101_Select_y(Grid101_Col_n, DataGrid101_Select_n)
            On Error Resume Next    '2017/1/24 追加

            For Each dgvRow As DataGridViewRow In DataGridView101.SelectedRows
                ' The new-row placeholder is never stored or removed.
                If dgvRow.IsNewRow Then Continue For
                For i = 0 To Grid101_Col_n
                    DataGrid101_Select_y(i, i1) = DataGridView101(i, dgvRow.Index).Value
                Next
                i1 = i1 + 1
                DataGridView101.Rows.Remove(DataGridView101.Rows(dgvRow.Index))
            Next
            ' The count is set to the rows actually stored, which excludes a skipped new row.
            DataGrid101_Select_n = i1
        ElseIf result = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

#End Region

    Private Sub Button_Master_Put_Click(sender As Object, e As EventArgs) Handles Button_Master_Put.Click
        Dim msg_k As String
        Dim result As MsgBoxResult
        Dim Master_path As String = Master_Dir & "\mas_SteelBar_zai.dat"
        ' A grid with one row or fewer is treated as holding no data.
        If DataGridView101.RowCount <= 1 Then
            msg_k = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            result = MessageBox.Show(msg_k, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            msg_k = "既存の<鉄筋材種ﾏｽﾀｰ>を上書きします。よろしいですか？"
            result = MessageBox.Show(msg_k, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If result = MsgBoxResult.Yes Then
                ' Saving first means the master copy holds the current edits rather than the file
                ' as it was at load; FileCopy replaces any existing master file.
                Call Put_Master_Data()
                FileCopy(Data_path, Master_path)
            ElseIf result = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Button_Master_Get_Click(sender As Object, e As EventArgs) Handles Button_Master_Get.Click
        Dim msg_k As String
        Dim result As MsgBoxResult
        Dim Master_path As String = Master_Dir & "\mas_SteelBar_zai.dat"
        ' Dir returns an empty string when no file matches, so a missing master stops the import
        ' here.
        If Len(Dir(Master_path)) <= 0 Then
            msg_k = "<鉄筋材種ﾏｽﾀｰ>が見当たりません。処理中止します。"
            result = MessageBox.Show(msg_k, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            msg_k = "<鉄筋材種ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
            result = MessageBox.Show(msg_k, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If result = MsgBoxResult.Yes Then
                ' The local file is overwritten before reloading, so the edits on screen are lost
                ' once this step runs.
                FileCopy(Master_path, Data_path)
                Call Get_Master_Data()
            ElseIf result = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
    End Sub

End Class
