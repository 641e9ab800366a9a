''' <summary>
''' Keeps a concrete master table in a 12-column grid, loading it from mas_Concrete.dat under
''' Data_Dir when the form opens and writing it back when the form closes. On load, the names of
''' work types whose category contains "RC" are gathered into wk_ksy_nam, and the unit master is
''' read; both feed List_mas, which Set_List_master refills with the choices for the column of each
''' cell entered. Clicking a list entry writes it into the cell last recorded by CellEnter. Row copy
''' and row delete both fill DataGrid301_Select_y, which paste then inserts at the current row. Two
''' buttons copy the working file to or from the same-named file under Master_Dir.
''' </summary>
Public Class Form_Mas_Concrete
    Dim Taitol As String = "ｺﾝｸﾘｰﾄ"
    Dim ans As MsgBoxResult
    Dim smsg As String = ""
    Dim kek As Double
    Dim smst As String
    Dim Data_path As String
    ''' <summary>
    ''' The RC work-type count. After Load, wk_ksy_nam has wk_ksy_n + 1 slots and only the first
    ''' wk_ksy_n are filled, so the last slot stays empty and Set_List_master skips it as blank.
    ''' </summary>
    Dim wk_ksy_n As Integer           '工種数（工区分が区割のみ)
    Dim wk_ksy_nam() As String        '工種名
    ''' <summary>
    ''' This is the last column index, not a count: every loop runs 0 To 11 over 12 columns, and
    ''' each saved line holds 12 fields.
    ''' </summary>
    Dim Grid301_Col_n As Int16 = 11

    '　コピー、貼付
    Dim DataGrid301_Select_n As Integer
    ''' <summary>
    ''' Indexed (column, row). It is filled by row copy or row delete, then read by paste, and
    ''' DataGrid301_Select_n says how many of its rows are valid.
    ''' </summary>
    Dim DataGrid301_Select_y(,) As String

    ''' <summary>
    ''' Set on CellEnter. List_mas_Click writes to this cell, and CellEndEdit reads the Y value.
    ''' </summary>
    Dim DataGrid301_Cell_X As Integer               'CellEnter  X
    Dim DataGrid301_Cell_Y As Integer               'CellEnter  Y
    Private Sub Form_Mas_Concrete_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim ii As Int16

        Me.Visible = True

        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"

        '全角・半角入力モード
        Me.ImeMode = ImeMode.Off

        ' Paired with Menu_Rock_Off in FormClosed.
        Call Menu_Rock_On()

        Data_path = Data_Dir & "\mas_Concrete.dat"

        Call Set_DataGrid_Format()

        '工種マスターより、工区分情報を取得する
        Dim err_msg As String = ""
        Call Get_Koj_Syu_master(err_msg)
        If Len(Trim(err_msg)) > 0 Then
            smsg = err_msg & "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Returning here skips loading the data file, so the grid stays empty; FormClosed
            ' still runs Put_Data, which rewrites the file from whatever the grid then holds.
            Return
        End If

        '工種
        wk_ksy_n = 0
        ReDim wk_ksy_nam(wk_ksy_n)

        '工種
        For ii = 0 To CShort(mas_Koj_syu_n)
            ' Two passes are used: the first counts matches to size the array, and the second
            ' fills it. For example, if the categories are "RC", "S" and "RC2", then wk_ksy_n = 2
            ' and names land in slots 0 and 1.
            If InStr(1, mas_Koj_syu_kbn(ii), "RC") <> 0 Then
                wk_ksy_n += 1
            End If
        Next
        ReDim wk_ksy_nam(wk_ksy_n)

        Dim ksy_nn As Int16 = 0
        For ii = 0 To CShort(mas_Koj_syu_n)
            If InStr(1, mas_Koj_syu_kbn(ii), "RC") <> 0 Then
                wk_ksy_nam(ksy_nn) = mas_Koj_syu_nam(ii)
                ksy_nn += 1
            End If
        Next

        '単位マスターよりセットする
        Call Get_Tani_master()

        ' Runs after Set_DataGrid_Format, so the formatted columns already exist when the rows are
        ' added.
        Call Get_Data()
    End Sub

    Private Sub Form_Mas_Concrete_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Saves on every close, with no prompt, overwriting the working file.
        Call Put_Data()
        Call Menu_Rock_Off()

    End Sub

    ''' <summary>
    ''' Each line is split by Line_Analysis_IO into a 16-slot buffer; only fields 0 to 11 reach the
    ''' grid. Lines with a blank first field are dropped, the same rule Put_Data uses, so a save
    ''' followed by a load keeps the same rows.
    ''' </summary>
    Private Sub Get_Data()
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FileOpen(1, Data_path, OpenMode.Input)
                Dim i, j As Int16
                i = 15          'max = 30
                Dim buff(i) As Object
                Dim rbuf As String = ""
                Dim r_cnt As Int32 = 0

                ' Clearing first lets Button_Master_Get reload in place instead of appending.
                DataGridView301.Rows.Clear()

                Do Until EOF(1)
                    rbuf = LineInput(1)
                    ' Re-dimensioning for each line clears the last line's fields, so a short line
                    ' does not inherit stale values.
                    ReDim buff(i)
                    Call Line_Analysis_IO(rbuf, buff, i)
                    If Len(Trim(CStr(buff(0)))) > 0 Then
                        DataGridView301.Rows.Add()
                        For j = 0 To Grid301_Col_n
                            DataGridView301(j, r_cnt).Value = buff(j)
                        Next
                        ' r_cnt counts only the rows added, so it always points at the row just
                        ' created.
                        r_cnt += 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes one line per row whose column 0 is not blank, joining the 12 trimmed cells with
    ''' Ele_k. The blank new-row line is therefore never saved.
    ''' </summary>
    Private Sub Put_Data()
        FileOpen(101, Data_path, OpenMode.Output)
        Dim rbuf = ""
        Dim i, j As Int16

        For i = 0 To (DataGridView301.RowCount - 1)
            If Len(Trim(CStr(DataGridView301(0, i).Value))) > 0 Then
                rbuf = Trim(CStr(DataGridView301(0, i).Value))
                For j = 1 To Grid301_Col_n
                    rbuf = rbuf & Ele_k & Trim(CStr(DataGridView301(j, i).Value))
                Next
                PrintLine(101, rbuf)
            End If
        Next
        FileClose(101)
    End Sub
    Private Sub Set_DataGrid_Format()

        Dim i As Int16
        For i = 0 To Grid301_Col_n
            ' Sorting is disabled on every column, so row order stays exactly as it is saved and
            ' as it is pasted.
            DataGridView301.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView301.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        DataGridView301.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView301.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView301.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView301.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView301.Columns(3).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView301.Columns(6).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(7).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView301.Columns(8).DefaultCellStyle.BackColor = Color.LightGray

        DataGridView301.Columns(9).DefaultCellStyle.BackColor = Color.LightGray

        DataGridView301.Columns(10).DefaultCellStyle.BackColor = Color.LightCyan
    End Sub

    ''' <summary>
    ''' Typing "*" in column 0 of any row but the first copies all 12 cells of the row above into
    ''' it, replacing the "*" as well. For example, "*" in row 4 turns row 4 into a duplicate of row
    ''' 3.
    ''' </summary>
    Private Sub DataGridView301_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEndEdit
        If Edit_On_New_Row(DataGridView301, e, AddressOf DataGridView301_CellEndEdit) Then Exit Sub

        Dim i, ii As Int16

        If DataGridView301.CurrentCellAddress.Y > 0 Then
            If DataGridView301.CurrentCellAddress.X = 0 Then
                ' The test uses the row saved at CellEnter, while the copy writes to the current
                ' row.
                If Trim(CStr(DataGridView301(0, DataGrid301_Cell_Y).Value)) = "*" Then
                    For i = 0 To Grid301_Col_n
                        DataGridView301(i, DataGridView301.CurrentCellAddress.Y).Value = DataGridView301(i, DataGridView301.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub DataGridView301_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting
        ' A negative column index with a non-negative row index marks a row header. Each header is
        ' painted with its 1-based row number, right-aligned and inset 2 pixels, and Handled stops
        ' the default drawing.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim idxRect As Rectangle = e.CellBounds
            idxRect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, e.CellStyle.Font, idxRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub

    Private Sub 行追加301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加301ToolStripMenuItem.Click
        Dim sidx As Integer

        sidx = DataGridView301.CurrentCell.RowIndex
        ' Inserts a blank row above the current one.
        DataGridView301.Rows.Insert(sidx)
    End Sub

    Private Sub 行コピー301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        Dim i, y, cnt As Int16

        DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)

        ' The second dimension gets one more slot than the number of selected rows.
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)

        cnt = 0
        ' cnt follows the order in which SelectedRows enumerates the rows, and paste works from
        ' that order.
        For Each Xroww As DataGridViewRow In DataGridView301.SelectedRows
            For i = 0 To Grid301_Col_n
                DataGrid301_Select_y(i, cnt) = CType(DataGridView301(i, Xroww.Index).Value, String)
            Next
            cnt += 1
        Next

    End Sub

    Private Sub 行貼付け301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け301ToolStripMenuItem.Click

        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then

            Dim ii, i As Int16
            Dim sidx As Integer = 0

            sidx = DataGridView301.CurrentCell.RowIndex
            ' Rows are inserted from the last stored one down to the first, each placed below the
            ' one before it. With sidx = 5 and two stored rows, row 5 gets entry 1 and row 6 gets
            ' entry 0.
            For ii = CShort((DataGrid301_Select_n - 1)) To 0 Step -1
                DataGridView301.Rows.Insert(sidx)
                For i = 0 To Grid301_Col_n
                    DataGridView301(i, sidx).Value = DataGrid301_Select_y(i, ii)
                Next
                sidx += 1
            Next

        ElseIf ans = MsgBoxResult.No Then
            Return
        End If
    End Sub

    Private Sub 行削除301ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除301ToolStripMenuItem.Click

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes deletes; No and Cancel both leave the grid untouched.
        If ans = MsgBoxResult.Yes Then

            Dim i As Int32

            DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)

            ' Deleted rows are stored in the copy buffer, so a later paste can put them back.
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)

            Dim ii As Int32 = 0
            ' Errors inside the loop are skipped, and the loop moves on to the next row.
            On Error Resume Next
            For Each Xroww As DataGridViewRow In DataGridView301.SelectedRows
                If Xroww.IsNewRow Then Continue For
                For i = 0 To Grid301_Col_n
                    DataGrid301_Select_y(i, ii) = CType(DataGridView301(i, Xroww.Index).Value, String)
                Next
                ii += 1
                DataGridView301.Rows.Remove(DataGridView301.Rows(Xroww.Index))
            Next
            ' Uses the number actually stored, which excludes the new-row line, so paste only
            ' reads filled slots.
            DataGrid301_Select_n = ii

        ElseIf ans = MsgBoxResult.No Then
            Return
        End If
    End Sub

    Private Sub DataGridView301_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView301.MouseUp
        Dim Index As Int16
        Dim Shift1 As Int16
        Dim p1 As Point

        ' MouseButtons.Right is &H200000, so this division gives 2 only for the right button.
        Index = CInt(eventArgs.Button) \ &H100000
        Shift1 = CInt(System.Windows.Forms.Control.ModifierKeys) \ &H10000

        If Index = 2 Then
            p1 = System.Windows.Forms.Control.MousePosition
            ' The four menu items are enabled only when at least one cell is selected.
            If DataGridView301.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加301ToolStripMenuItem.Enabled = False
                行コピー301ToolStripMenuItem.Enabled = False
                行貼付け301ToolStripMenuItem.Enabled = False
                行削除301ToolStripMenuItem.Enabled = False
            Else
                行追加301ToolStripMenuItem.Enabled = True
                行コピー301ToolStripMenuItem.Enabled = True
                行貼付け301ToolStripMenuItem.Enabled = True
                行削除301ToolStripMenuItem.Enabled = True
            End If
            ' The menu opens at the mouse position on the screen.
            ContextMenuStrip301.Show(p1)
        End If
    End Sub

    Private Sub DataGridView301_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        '全角・半角入力モード
        DataGridView301.ImeMode = ImeMode.Off

        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y

        ' Each cell entered refills the pick list for its column.
        Call Set_List_master()
    End Sub

    Private Sub DataGridView301_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView301.KeyDown
        Dim sidx As Integer

        If e.KeyData = Keys.Insert Then
            sidx = DataGridView301.CurrentCell.RowIndex
            DataGridView301.Rows.Insert(sidx)
        ElseIf e.KeyCode = Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Columns 3, 4, 5, 7, 8 and 9 leave the list empty. Column 1 lists the RC work types, and
    ''' column 6 lists column 0 of the unit master.
    ''' </summary>
    Private Sub Set_List_master()
        Dim ii As Int16 = 0
        List_mas.Sorted = False
        'マスターの内容を取得
        List_mas.Items.Clear()
        Select Case DataGridView301.CurrentCellAddress.X
            Case 0      '区分
                List_mas.Items.Add("ｺﾝｸﾘｰﾄ")
                List_mas.Items.Add("手間")
                List_mas.Items.Add("材工")
                List_mas.Items.Add("その他")
            Case 1      '工種     　'地業岩区分が「ｺﾝｸﾘｰﾄ」である工種
                For ii = 0 To CShort(wk_ksy_n)
                    If Len(Trim(wk_ksy_nam(ii))) > 0 Then
                        List_mas.Items.Add(wk_ksy_nam(ii))
                    End If
                Next
            Case 2      '項目
                List_mas.Items.Add("捨ｺﾝｸﾘｰﾄ")
                List_mas.Items.Add("土間ｺﾝｸﾘｰﾄ")
                List_mas.Items.Add("基礎ｺﾝｸﾘｰﾄ")
                List_mas.Items.Add("上部ｺﾝｸﾘｰﾄ")
                List_mas.Items.Add("軽量ｺﾝｸﾘｰﾄ")
                List_mas.Items.Add("無収縮ﾓﾙﾀﾙ")

            Case 6      '単位
                For ii = 0 To CShort(mas_Tan_n)
                    If Len(Trim(mas_Tan_nam(ii, 0))) > 0 Then
                        List_mas.Items.Add(mas_Tan_nam(ii, 0))
                    End If
                Next
            Case 10     '鉄筋
                List_mas.Items.Add("有筋")
                List_mas.Items.Add("無筋")
            Case 11
                List_mas.Items.Add("ｺﾝｸﾘｰﾄ数量")
            Case 3
            Case 4
            Case 5
        End Select
    End Sub

    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click
        Dim ListX As Integer = List_mas.SelectedIndex

        ' SelectedIndex is -1 when no entry is selected, so nothing is written.
        If ListX < 0 Then Exit Sub
        DataGridView301(DataGrid301_Cell_X, DataGrid301_Cell_Y).Value = Trim(CStr(List_mas.Items(ListX)))
    End Sub

    Private Sub Button_Master_Put_Click(sender As Object, e As EventArgs) Handles Button_Master_Put.Click
        Dim msg As String
        Dim ansx As MsgBoxResult
        Dim Copy_Path As String = Master_Dir & "\mas_Concrete.dat"

        ' RowCount includes the grid's new-row line when one is shown, so 1 means there are no
        ' data rows.
        If DataGridView301.RowCount <= 1 Then
            msg = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            ansx = MessageBox.Show(msg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        msg = "既存の<ｺﾝｸﾘｰﾄﾏｽﾀｰ>を上書きします。よろしいですか？"
        ansx = MessageBox.Show(msg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ansx = MsgBoxResult.Yes Then

            ' Saving first means the shared master gets the grid as it is now, not the last saved
            ' copy.
            Call Put_Data()
            FileCopy(Data_path, Copy_Path)

        ElseIf ansx = MsgBoxResult.No Then
            Return
        End If
    End Sub

    Private Sub Button_Master_Get_Click(sender As Object, e As EventArgs) Handles Button_Master_Get.Click

        Dim msg As String
        Dim ansx As MsgBoxResult
        Dim Copy_Path As String = Master_Dir & "\mas_Concrete.dat"


        If Len(Dir(Copy_Path)) <= 0 Then
            msg = "<ｺﾝｸﾘｰﾄﾏｽﾀｰ>が見当たりません。処理中止します。"
            ansx = MessageBox.Show(msg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        msg = "<ｺﾝｸﾘｰﾄﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
        ansx = MessageBox.Show(msg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ansx = MsgBoxResult.Yes Then

            ' The shared master overwrites the working file, and Get_Data then clears and reloads
            ' the grid from it.
            FileCopy(Copy_Path, Data_path)
            Call Get_Data()


        ElseIf ansx = MsgBoxResult.No Then
            Return
        End If

    End Sub

    ''' <summary>
    ''' The parameters have no type, so they take any Object and are passed on to MsgBox with an OK
    ''' button.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

End Class
