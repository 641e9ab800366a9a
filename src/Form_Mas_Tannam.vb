' Maintains a nine-column grid of representative unit names, stored as one delimited line per row
' in mas_Tan_nam.dat under Data_Dir, with a shared copy under Master_Dir. On load the local file
' is seeded from the master copy when it is missing or empty, then read into the grid by
' Get_Master_Data. The grid is written back by Put_Master_Data when the form closes and before the
' local file is pushed to the master folder. Copy, delete and paste share the DataGrid1_Select_y
' buffer and its row count DataGrid1_Select_n.
Imports Microsoft.VisualBasic
Public Class Form_Mas_Tannam
    Dim Taitol As String = "代表単位"

    Dim Data_path As String
    Dim DataGridVew_Position As Short
    ''' <summary>
    ''' Highest column index, not a count: each loop over 0 To Grid1_Col_n touches nine columns, 0
    ''' through 8.
    ''' </summary>
    Dim Grid1_Col_n As Short = 8
    Dim DataGrid1_Cell_X As Integer
    Dim DataGrid1_Cell_Y As Integer
    Dim DataGrid1_Select_n As Integer
    ''' <summary>
    ''' Copy buffer indexed (column, row), filled by copy or delete and read back by paste.
    ''' </summary>
    Dim DataGrid1_Select_y(,) As String

    Private Sub Form_Mas_DaihyoTan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim n As Short
        Dim Flg As Boolean
        Dim Mess As String

        Me.Visible = True

        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        Me.ImeMode = ImeMode.Off
        ' Paired with Menu_Rock_Off in FormClosed.
        Menu_Rock_On()

        Me.DataGridView1.Columns(0).Frozen = True

        For n = 0 To Grid1_Col_n
            Me.DataGridView1.Columns(n).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView1.Columns(n).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView1.Columns(n).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        Me.DataGridView1.Columns(0).HeaderText = "代表単位名称"
        Me.DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan

        Data_path = Data_Dir + "\mas_Tan_nam.dat"
        Flg = False
        ' The local file counts as usable only when it exists and is longer than zero bytes;
        ' otherwise it is replaced from the master folder below.
        If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
            If FileLen(Data_path) > 0 Then Flg = True
        End If

        Mess = ""
        If Flg = False Then
            Dim dp As String = Master_Dir + "\mas_Tan_nam.dat"
            If Len(Dir(dp, FileAttribute.Normal)) = 0 Then
                Mess = "単位ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"
                MessageBox.Show(Mess, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Leaving here skips Get_Master_Data, so the grid stays empty.
                Exit Sub
            End If
            If FileLen(dp) <= 0 Then
                Mess = "単位ﾏｽﾀｰのｻｲｽﾞが 0以下です！"
                MessageBox.Show(Mess, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            FileCopy(dp, Data_path)
        End If

        Get_Master_Data()

    End Sub

    '-------------------------------------------------------------------------------
    '　マスターデータを読込む
    '-------------------------------------------------------------------------------
    Private Sub Get_Master_Data()
        Dim URec() As Object
        Dim UCou As Short
        Dim UBuff As String
        Dim ReCou As Integer
        Dim n As Short

        If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FileOpen(201, Data_path, OpenMode.Input)

                ' URec is given 11 slots (0 to 10), more than the nine columns read back into the
                ' grid.
                UCou = 10
                ReDim URec(UCou)
                UBuff = ""
                ReCou = 0
                Me.DataGridView1.Rows.Clear()
                Do Until EOF(201)
                    UBuff = LineInput(201)
                    ReDim URec(UCou)
                    Line_Analysis_IO(UBuff, URec, UCou)
                    ' Lines whose first field is blank are skipped, so ReCou, not the file line
                    ' count, gives the grid row; for lines "A", blank, "B" the grid gets rows 0
                    ' and 1.
                    If Len(Trim(URec(0))) > 0 Then
                        Me.DataGridView1.Rows.Add()
                        For n = 0 To Grid1_Col_n
                            Me.DataGridView1(n, ReCou).Value = URec(n)
                        Next
                        ReCou += 1
                    End If
                Loop

                FileClose(201)
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　マスターデータを書込む
    '-------------------------------------------------------------------------------
    Private Sub Put_Master_Data()
        Dim n As Short
        Dim Ws As Short
        Dim WRec As String

        ' OpenMode.Output truncates the file, so the file ends up holding only the rows written by
        ' this loop.
        FileOpen(101, Data_path, OpenMode.Output)

        WRec = ""
        For n = 0 To Me.DataGridView1.RowCount - 1
            ' Rows with an empty first column are dropped, which also keeps blank rows out of the
            ' file.
            If Len(Trim(Me.DataGridView1(0, n).Value)) > 0 Then
                WRec = Me.DataGridView1(0, n).Value
                For Ws = 1 To Grid1_Col_n
                    ' Columns 1 to 8 are appended after column 0, each preceded by Ele_k, giving
                    ' nine fields per line to match what Get_Master_Data reads.
                    WRec = WRec & Ele_k & Me.DataGridView1(Ws, n).Value
                Next
                PrintLine(101, WRec)
            End If
        Next

        FileClose(101)

    End Sub

    Private Sub Form_Mas_DaihyoTan_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Saving on close makes every edit persist to the local file without an explicit save
        ' step.
        Put_Master_Data()
        Menu_Rock_Off()
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Me.DataGridView1.ImeMode = ImeMode.Off
        DataGrid1_Cell_X = Me.DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = Me.DataGridView1.CurrentCellAddress.Y
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' If Edit_On_New_Row returns True, the rest of this handler is skipped.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
        Dim n As Short

        ' Typing "*" in the first column of any row but the top one duplicates the row above; for
        ' example "*" on row 3 takes all nine values of row 2, overwriting the "*" itself.
        If Me.DataGridView1.CurrentCellAddress.Y > 0 Then
            If Me.DataGridView1.CurrentCellAddress.X = 0 Then
                If Trim(Me.DataGridView1(0, DataGrid1_Cell_Y).Value) = "*" Then
                    For n = 0 To Grid1_Col_n
                        Me.DataGridView1(n, Me.DataGridView1.CurrentCellAddress.Y).Value = Me.DataGridView1(n, Me.DataGridView1.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            End If
        End If

    End Sub

    Private Sub DataGridView1_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView1.MouseUp
        '押されたボタン
        Dim mButton As Short = CShort(eventArgs.Button \ &H100000)

        '同時に押されているキーは
        Dim Shift As Short = CShort(Control.ModifierKeys \ &H10000)

        If mButton = 2 Then
            'マウスポインタの位置にメニューを表示する
            Dim pos As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            ' Copy, paste and delete are enabled only when at least one cell is selected.
            If Me.DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                Me.コピーToolStripMenuItem1.Enabled = True
                Me.貼付けToolStripMenuItem1.Enabled = True
                Me.削除ToolStripMenuItem1.Enabled = True
            Else
                Me.コピーToolStripMenuItem1.Enabled = False
                Me.貼付けToolStripMenuItem1.Enabled = False
                Me.削除ToolStripMenuItem1.Enabled = False
            End If

            ContextMenuStrip1.Show(pos)
        End If

    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown

        ' Comparing KeyData rather than KeyCode means Insert with Shift or Ctrl held does not
        ' insert a row.
        If e.KeyData = Keys.Insert Then
            ' The new blank row goes above the current row, pushing it down.
            Me.DataGridView1.Rows.Insert(Me.DataGridView1.CurrentCell.RowIndex)
        ElseIf e.KeyCode = Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}") 'Enter時にカーソルを右に移動
        End If

    End Sub

    Private Sub 追加ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 追加ToolStripMenuItem1.Click

        Me.DataGridView1.Rows.Insert(Me.DataGridView1.CurrentCell.RowIndex)

    End Sub

    Private Sub コピーToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles コピーToolStripMenuItem1.Click
        Dim n As Short
        Dim Ws As Short
        Dim LRow As DataGridViewRow

        DataGrid1_Select_n = Me.DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' The buffer is dimensioned to the selected row count, and earlier buffer contents are
        ' discarded.
        ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)

        n = 0
        For Each LRow In Me.DataGridView1.SelectedRows
            For Ws = 0 To Grid1_Col_n
                DataGrid1_Select_y(Ws, n) = Me.DataGridView1(Ws, LRow.Index).Value
            Next
            n += 1
        Next

    End Sub

    Private Sub 貼付けToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 貼付けToolStripMenuItem1.Click
        Dim n As Integer
        Dim Ws As Short
        Dim Mess As String
        Dim ans As MsgBoxResult

        ' Zero means nothing has been copied or deleted yet.
        If DataGrid1_Select_n <= 0 Then
            Mess = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(Mess, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Mess = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(Mess, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Cancel falls through and, like No, changes nothing.
        If ans = MsgBoxResult.Yes Then

            n = Me.DataGridView1.CurrentCell.RowIndex
            ' Buffer rows are taken from last to first while the insert position moves down, so
            ' with three buffered rows the current row position receives row 2, then row 1, then
            ' row 0.
            For Ws = DataGrid1_Select_n - 1 To 0 Step -1
                Me.DataGridView1.Rows.Insert(n)
                For Ws2 As Short = 0 To Grid1_Col_n
                    Me.DataGridView1(Ws2, n).Value = DataGrid1_Select_y(Ws2, Ws)
                Next
                n += 1
            Next

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

    Private Sub 削除ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem1.Click
        Dim n As Short
        Dim Ws As Short
        Dim Mess As String
        Dim ans As MsgBoxResult
        Dim LRow As DataGridViewRow

        Mess = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(Mess, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' The buffer is resized only after Yes. Because ReDim without Preserve clears it, No or
        ' Cancel must leave the copy buffer untouched.
        If ans = MsgBoxResult.Yes Then

            DataGrid1_Select_n = Me.DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)
            n = 0

            ' Errors from removing a row are suppressed so the loop carries on with the remaining
            ' selected rows.
            On Error Resume Next

            For Each LRow In Me.DataGridView1.SelectedRows
                For Ws = 0 To Grid1_Col_n
                    DataGrid1_Select_y(Ws, n) = Me.DataGridView1(Ws, LRow.Index).Value
                Next
                Err.Clear()
                Me.DataGridView1.Rows.Remove(Me.DataGridView1.Rows.Item(LRow.Index))
                ' When a removal fails n is not advanced, so the next row overwrites that buffer
                ' slot, and only successfully removed rows remain available to paste.
                If Err.Number = 0 Then n += 1
            Next
            ' Deleting refills the buffer, so a delete followed by a paste moves the rows.
            DataGrid1_Select_n = n

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

        On Error GoTo 0


    End Sub

    Private Sub Button_Master_Put_Click(sender As Object, e As EventArgs) Handles Button_Master_Put.Click
        Dim dp As String = Master_Dir + "\mas_Tan_nam.dat"
        Dim Mess As String
        Dim ans As MsgBoxResult

        ' A count of one or less is treated as no data and the master copy is left alone.
        If Me.DataGridView1.RowCount <= 1 Then
            Mess = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            ans = MessageBox.Show(Mess, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Mess = "既存の<工事区分ﾏｽﾀｰ>を上書きします。よろしいですか？"
        ans = MessageBox.Show(Mess, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then

            ' The grid is saved first so the copy sent to the master folder includes unsaved
            ' edits.
            Put_Master_Data()
            FileCopy(Data_path, dp)

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

    Private Sub Button_Master_Get_Click(sender As Object, e As EventArgs) Handles Button_Master_Get.Click
        Dim dp As String = Master_Dir + "\mas_Tan_nam.dat"
        Dim Mess As String
        Dim ans As MsgBoxResult

        If Len(Dir(dp, FileAttribute.Normal)) = 0 Then
            Mess = "<工事区分ﾏｽﾀｰ>が見当たりません。処理中止します。"
            ans = MessageBox.Show(Mess, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Mess = "<工事区分ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
        ans = MessageBox.Show(Mess, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then

            ' The master copy overwrites the local file, then Get_Master_Data clears the grid and
            ' reloads it, discarding edits made since the last save.
            FileCopy(dp, Data_path)
            Get_Master_Data()

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

End Class
