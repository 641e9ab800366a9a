''' <summary>
''' Edits a concrete placement list for the current data directory: one fixed levelling-concrete row
''' in DataGridView1 and a free list of rows in DataGridView301, read from Concrete_pos.dat on open
''' and written back on close. Load formats the grids, checks the RC master through
''' Module_Sharing_Addition, collects the material lines of mas_Concrete.dat into Kom_nam and then
''' fills the grids; FormClosed saves only if that load ran. Entering a cell sets DataGrid_pos,
''' which decides what List_mas offers (materials, or work types from rc_vol_Z_nam for column 0 of
''' the lower grid) and where a clicked entry is copied. A context menu on the lower grid inserts,
''' copies, pastes and deletes rows through a shared buffer.
''' </summary>
Public Class Form_Con_Pos_Add
    ''' <summary>
    ''' Caption prefix for the form title and for each MessageBox.Show call in this form.
    ''' </summary>
    Dim Taitol As String = "ｺﾝｸﾘｰﾄ配置"

    ''' <summary>
    ''' Shared scratch for prompts: smsg holds the text and ans the reply, reused by every handler
    ''' that asks the user something.
    ''' </summary>
    Dim ans As Microsoft.VisualBasic.MsgBoxResult
    Dim smsg As String = ""
    Dim kek As Double
    Dim smst As String

    Dim Data_path As String
    ''' <summary>
    ''' Number of "材料" lines found in mas_Concrete.dat; Kom_nam is sized Kom_n + 1, so its last slot
    ''' stays empty.
    ''' </summary>
    Dim Kom_n As Integer
    Dim Kom_nam(0) As String
    ''' <summary>
    ''' Which grid area holds the current cell: "1" for the levelling grid, "301" for the lower
    ''' grid, "301-0" for its first column. Set_List_master and List_mas_Click branch on it, and any
    ''' other value makes both do nothing.
    ''' </summary>
    Dim DataGrid_pos As String
    Dim Data_loaded As Boolean = False

    ''' <summary>
    ''' Highest column index, not a count: loops run 0 to 11, so the levelling grid needs 12
    ''' columns.
    ''' </summary>
    Dim Grid1_Col_n As Short = 11
    Dim Grid1_Row_n As Short = 1
    Dim DataGrid1_Cell_X As Integer
    Dim DataGrid1_Cell_Y As Integer

    ''' <summary>
    ''' Likewise a highest index, so the lower grid needs 13 columns, 0 to 12.
    ''' </summary>
    Dim Grid301_Col_n As Short = 12
    ''' <summary>
    ''' Row buffer shared by copy, delete and paste: the number of rows and their cell values
    ''' indexed (column, row). Delete fills it too, so removed rows can be pasted back.
    ''' </summary>
    Dim DataGrid301_Select_n As Integer
    Dim DataGrid301_Select_y(,) As String
    ''' <summary>
    ''' Position of the last cell entered in the lower grid; List_mas_Click writes picked materials
    ''' into row DataGrid301_Cell_Y.
    ''' </summary>
    Dim DataGrid301_Cell_X As Integer
    Dim DataGrid301_Cell_Y As Integer
    '
    Private Sub Form_Mas_Concrete_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Visible = True
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off

        ' Balanced by the Menu_Rock_Off call in FormClosed.
        Menu_Rock_On()

        Data_path = Data_Dir + "\" + "Concrete_pos.dat"
        ' Must run before Get_Data, because it adds the single row of DataGridView1 that the
        ' levelling line is read into.
        Set_DataGrid_Format()

        ' RC数量マスター読込み
        Dim errnam As String = ""
        ' A non-empty errnam names the failing master; then nothing else loads, the grids stay
        ' empty and Data_loaded stays False.
        Call Module_Sharing_Addition.Set_RcKutai_master(errnam)
        If Len(Trim(errnam)) > 0 Then
            smsg = errnam + " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Call Module_Sharing_Addition.Get_rc_vol_Z()
            ' 
            Call Get_Koumoku_master()
            ' データﾌｧｲル読込み
            Call Get_Data()
            Data_loaded = True
        End If
    End Sub
    ' 113 終了時処理
    Private Sub Form_Mas_Concrete_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' データﾌｧｲル出力 (only when Load read it in, so a master error leaves the file as it was)
        If Data_loaded Then Call Put_Data()

        Menu_Rock_Off()
    End Sub
    '                                                                                                              
    Private Sub Get_Koumoku_master()

        ' Two passes over mas_Concrete.dat: the first only counts lines whose first field is "材料",
        ' the second stores those lines whole. Example: three such lines give Kom_n = 3,
        ' Kom_nam(0) to (2) filled and Kom_nam(3) left Nothing, which Set_List_master skips as
        ' blank. A missing or empty file leaves one blank slot.
        Kom_n = 0
        ReDim Kom_nam(Kom_n)
        Dim InpBuf As String = ""

        Dim f_path As String = Data_Dir + "\" + "mas_Concrete.dat"
        Dim ff As Integer
        If Len(Dir(f_path)) > 0 AndAlso FileLen(f_path) > 0 Then
            FileOpen(1, f_path, OpenMode.Input)
            While Not EOF(1)
                InpBuf = LineInput(1)
                If Len(Trim(InpBuf)) > 0 Then
                    Dim cnt_max As Short = 20
                    Dim cnt_Line(cnt_max) As Object
                    Line_Analysis_IO(InpBuf, cnt_Line, cnt_max)
                    If cnt_Line(0) = "材料" Then
                        Kom_n += 1
                    End If
                End If
            End While
            FileClose(1)
        End If

        ReDim Kom_nam(Kom_n)
        ff = 0
        If Len(Dir(f_path)) > 0 AndAlso FileLen(f_path) > 0 Then
            FileOpen(1, f_path, OpenMode.Input)
            While Not EOF(1)
                InpBuf = LineInput(1)
                If Len(Trim(InpBuf)) > 0 Then
                    Dim max As Short = 20
                    Dim Line(max) As Object
                    ReDim Line(max)
                    Line_Analysis_IO(InpBuf, Line, max)
                    If Line(0) = "材料" Then
                        ' The raw line is kept, not its fields; List_mas shows it as is and
                        ' List_mas_Click splits it again when it is picked.
                        Kom_nam(ff) = InpBuf
                        ff += 1
                    End If
                End If
            End While
            FileClose(1)
        End If

        DataGridView1.CurrentCell = Nothing
        DataGridView301.CurrentCell = Nothing

    End Sub
    Private Sub Get_Data()
        ' A missing or zero-length file leaves both grids as Set_DataGrid_Format made them.
        If Len(Dir(Data_path)) > 0 AndAlso FileLen(Data_path) > 0 Then
            FileOpen(1, Data_path, OpenMode.Input)
            Dim Max As Short = 15
            Dim Line(Max) As Object
            Dim InpBuf As String = ""
            Dim ff As Integer = 0
            While Not EOF(1)
                InpBuf = LineInput(1)
                ReDim Line(Max)
                Line_Analysis_IO(InpBuf, Line, Max)
                ' Lines with a blank first field are skipped and do not advance ff.
                If Len(Trim(CStr(Line(0)))) > 0 Then
                    ' The levelling line goes to row ff of DataGridView1, which has only row 0, so
                    ' it must come before every other line; Put_Data writes it first. Its fields 1
                    ' to 12 fill columns 0 to 11, dropping the tag in field 0.
                    If Line(0) = "捨ｺﾝｸﾘｰﾄ" Then
                        For i As Short = 0 To Grid1_Col_n
                            DataGridView1(i, ff).Value = Line(i + 1)
                        Next
                    Else
                        ' Every other line gets a new row whose index matches ff because the lower
                        ' grid starts empty; fields 0 to 12 fill columns 0 to 12 as Put_Data wrote
                        ' them.
                        DataGridView301.Rows.Add()
                        For i As Short = 0 To Grid301_Col_n
                            DataGridView301(i, ff).Value = Line(i)
                        Next
                        ff += 1
                    End If
                End If
            End While
            FileClose(1)
        End If

        DataGridView1.CurrentCell = Nothing
        DataGridView301.CurrentCell = Nothing

    End Sub
    Private Sub Put_Data()

        ' Output mode replaces the whole file on each close with the current grid contents.
        FileOpen(101, Data_path, OpenMode.Output)
        Dim ss As String = ""

        ' ff is not assigned before this use and so is 0, the only row of DataGridView1.
        Dim ff As Short
        ' The levelling line is written only when column 0 has text, which picking a material
        ' through List_mas supplies as the "材料" tag. The line is the tag 捨ｺﾝｸﾘｰﾄ followed by the
        ' 12 trimmed cells, each preceded by Ele_k.
        If Len(Trim(DataGridView1(0, ff).Value)) > 0 Then
            ss = "捨ｺﾝｸﾘｰﾄ"
            For i As Short = 0 To Grid1_Col_n
                ss += Ele_k + Trim(DataGridView1(i, ff).Value)
            Next
            PrintLine(101, ss)
        End If

        ' A row is written only if its column 0 has text, so the grid's blank new row and rows
        ' without a work type are dropped; the rest give column 0 then columns 1 to 12, each
        ' preceded by Ele_k.
        For ff = 0 To DataGridView301.RowCount - 1
            If Len(Trim(DataGridView301(0, ff).Value)) > 0 Then
                ss = Trim(DataGridView301(0, ff).Value)
                For i As Short = 1 To Grid301_Col_n
                    ss += Ele_k + Trim(DataGridView301(i, ff).Value)
                Next
                PrintLine(101, ss)
            End If
        Next
        FileClose(101)

    End Sub
    ''' <summary>
    ''' Sorting is disabled on every column of both grids, so rows stay in the order they were
    ''' entered and saved.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim i As Short
        ' データグリッド列幅設定
        For i = 0 To Grid1_Col_n
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        '
        ' The levelling grid is one real row, so the values Get_Data and List_mas set on it are kept.
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.Rows.Add()
        DataGridView1.Rows(0).HeaderCell.Value = "捨ｺﾝｸﾘｰﾄ"
        ' Alignment and colours only; no data depends on them.
        DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '
        ' 背景色
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView1.Columns(3).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(6).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView1.Columns(7).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView1.Columns(8).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(9).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(10).DefaultCellStyle.BackColor = Color.LightGray
        '
        ' データグリッド列幅設定 
        For i = 0 To Grid301_Col_n
            DataGridView301.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView301.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        '
        DataGridView301.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView301.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' 背景色
        DataGridView301.Columns(0).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(2).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(3).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView301.Columns(4).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView301.Columns(7).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(8).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView301.Columns(9).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView301.Columns(10).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView301.Columns(11).DefaultCellStyle.BackColor = Color.LightGray


    End Sub
    '   行頭の番号入力
    Private Sub DataGridView301_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting
        ' ColumnIndex below 0 is the row header and RowIndex 0 or more leaves out the column
        ' header row, so only row headers are redrawn.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim r As Rectangle = e.CellBounds
            r.Inflate(-2, -2)
            ' Draws the 1-based row number right-aligned inside the header shrunk 2 pixels per
            ' side; e.Handled = True stops the default drawing from covering it.
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, r, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If
    End Sub
    Private Sub 行追加301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加301ToolStripMenuItem.Click
        ' Inserts a blank row at the current row, pushing that row and all below it down one.
        DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
    End Sub
    Private Sub 行コピー301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        ' Copy only records values and changes nothing in the grid. The ReDim gives
        ' DataGrid301_Select_n + 1 row slots, the last of which stays unused.
        DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
        Dim ff, i As Short
        ff = 0
        For Each r As DataGridViewRow In DataGridView301.SelectedRows
            For i = 0 To Grid301_Col_n
                DataGrid301_Select_y(i, ff) = DataGridView301(i, r.Index).Value
            Next
            ff += 1
        Next
    End Sub
    Private Sub 行貼付け301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け301ToolStripMenuItem.Click
        '
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Only Yes pastes; No and Cancel both leave the grid unchanged.
            If ans = MsgBoxResult.Yes Then
                Dim i, ss As Short
                Dim ff As Integer
                ff = 0
                ff = DataGridView301.CurrentCell.RowIndex
                ' Buffer entries are inserted from last to first while the insert point moves
                ' down, so their order is reversed. Example: buffer A, B, C pasted at row 5 gives
                ' rows 5, 6, 7 = C, B, A, and the old row 5 moves to 8.
                For ss = DataGrid301_Select_n - 1 To 0 Step -1
                    DataGridView301.Rows.Insert(ff)
                    For i = 0 To Grid301_Col_n
                        DataGridView301(i, ff).Value = DataGrid301_Select_y(i, ss)
                    Next
                    ff += 1
                Next
            ElseIf ans = MsgBoxResult.No Then
                Exit Sub
            End If
            '
        End If
    End Sub
    Private Sub 行削除301ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除301ToolStripMenuItem.Click
        '
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Selected rows are saved in the copy buffer before removal, so a delete acts as a cut
            ' that 行貼付け can paste back.
            DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
            Dim ff, i As Integer
            ff = 0
            ' From here any runtime error skips to the next statement instead of stopping, so a
            ' row that cannot be removed stays while its values are still buffered.
            On Error Resume Next  ' データグリッドのボーダー削除に有り
            For Each r As DataGridViewRow In DataGridView301.SelectedRows
                For i = 0 To Grid301_Col_n
                    DataGrid301_Select_y(i, ff) = DataGridView301(i, r.Index).Value
                Next
                ff += 1
                DataGridView301.Rows.Remove(DataGridView301.Rows(r.Index))
            Next
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
        '
    End Sub
    Private Sub DataGridView301_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView301.MouseUp
        ' Integer division of the MouseButtons value: Right is &H200000, giving 2, and Left gives
        ' 1. m scales the modifier keys the same way.
        Dim b As Short = eventArgs.Button \ &H100000
        Dim m As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If b = 2 Then
            Dim e As System.Drawing.Point = System.Windows.Forms.Control.MousePosition   ' マウスポインタの位置を取得
            ' The menu items are enabled only when some cell is selected; paste is then enabled
            ' even with an empty buffer, and its handler reports that case.
            Dim s As Integer = DataGridView301.GetCellCount(DataGridViewElementStates.Selected)
            If s <= 0 Then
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
            ' Control.MousePosition is in screen coordinates, which ContextMenuStrip.Show(Point)
            ' expects.
            ContextMenuStrip301.Show(e)
        End If
    End Sub
    '
    Private Sub DataGridView301_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y
        DataGrid_pos = "301"
        ' Column 0 holds the work type, so it gets its own list; every other column offers
        ' materials.
        If DataGridView301.CurrentCellAddress.X = 0 Then
            DataGrid_pos = "301-0"  ' 層名
        End If
        ' The list is rebuilt on every cell entry, including when List_mas_Click moves the current
        ' cell.
        Call Set_List_master()
    End Sub
    '
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        DataGrid_pos = "1"
        Call Set_List_master()
    End Sub
    ' コンボボックスにリスト抜きだし
    Private Sub Set_List_master()
        Dim ff As Short = 0
        List_mas.Sorted = False
        List_mas.Items.Clear()
        ' "301" and "1" share the material list; "301-0" lists the non-blank entries of
        ' rc_vol_Z_nam from 0 to rc_vol_Z_nam_n; any other value leaves the list empty.
        Select Case DataGrid_pos
            Case "301"              ' コンクリート材料
                GoTo kousyu301
            Case "301-0"            ' 工種
                For ff = 0 To rc_vol_Z_nam_n
                    If Len(Trim(rc_vol_Z_nam(ff))) > 0 Then
                        List_mas.Items.Add(rc_vol_Z_nam(ff))
                    End If
                Next
            Case "1"              ' コンクリート材料
                GoTo kousyu301
            Case Else
                Exit Sub
        End Select

        ' Stops "301-0" from falling into the material label below.
        Exit Sub
        '
kousyu301:
        For ff = 0 To Kom_n
            If Len(Trim(Kom_nam(ff))) > 0 Then
                List_mas.Items.Add(Kom_nam(ff))
            End If
        Next
        Exit Sub
    End Sub
    ' マスターを指定位置にコピー 
    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click
        If List_mas.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' The item is split into fields the same way as the data file, so a material line yields
        ' its "材料" tag in field 0 followed by its values.
        Dim InpBuf As String = Trim(CStr(List_mas.Items(List_mas.SelectedIndex)))
        If Len(Trim(InpBuf)) <= 0 Then
            Exit Sub
        End If
        Dim Max As Short = 15
        Dim Line(Max) As Object
        ReDim Line(Max)
        Line_Analysis_IO(InpBuf, Line, Max)

        Dim ff As Short = 0

        Select Case DataGrid_pos
            Case "1"              ' コンクリート材料
                GoTo kousyu1
            Case "301"              ' コンクリート材料
                GoTo kousyu301
            Case "301-0"  ' 工事項目
                GoTo kousyukubun
            Case Else
                Exit Sub
        End Select
        '
kousyu1:
        ' Fields 0 to 11 go to columns 0 to 11 of the single row, so column 0 receives the "材料"
        ' tag.
        For ff = 0 To Grid1_Col_n
            DataGridView1(ff, 0).Value = Line(ff)
        Next
        Exit Sub
        '
kousyu301:
        ' Shifted by one so column 0, the work type, is kept: field 0 lands in column 1 and field
        ' 11 in column 12. Example: fields 材料, a, b give columns 1, 2, 3 = 材料, a, b.
        For ff = 1 To Grid301_Col_n
            DataGridView301(ff, DataGrid301_Cell_Y).Value = Line(ff - 1)
        Next
        '
        Exit Sub
        '
kousyukubun:
        ' A work type picked on the new row first adds a real row and targets its index.
        If DataGridView301.CurrentRow.IsNewRow Then
            DataGrid301_Cell_Y = DataGridView301.Rows.Add()
        End If
        ' The whole trimmed item text, not a split field, is stored as the work type.
        DataGridView301(0, DataGrid301_Cell_Y).Value = InpBuf
        ' Moving to column 1 fires CellEnter, which sets DataGrid_pos to "301" and switches the
        ' list to materials for the next pick.
        DataGridView301.CurrentCell = DataGridView301(1, DataGrid301_Cell_Y)
        '
        Exit Sub
    End Sub

    ''' <summary>
    ''' Shows message with an OK button and the given caption; neither argument is changed despite
    ''' ByRef.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)

        MsgBox(message, MsgBoxStyle.OkOnly, taitl)

    End Sub

End Class
