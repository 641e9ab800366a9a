''' <summary>
''' Edits a table of steel-bar line items in DataGridView301 and keeps it in mas_SteelBar.dat under
''' Data_Dir, with an option to swap it with the shared copy under Master_Dir. Load first checks the
''' work-type, unit and bar-material masters and builds a list of RC work types, then Get_Data fills
''' the grid; closing the form writes the grid back through Put_Data. CellEnter records the current
''' cell and Set_List_master fills List_mas with choices for that column, and List_mas_Click writes
''' the chosen text into the recorded cell. Menu items and keys insert, copy, paste and delete rows
''' through the shared buffer DataGrid301_Select_y. Grid301_Col_n bounds every column loop, so the
''' grid, the file and the buffer all use columns 0 to 11.
''' </summary>
Public Class Form_Mas_SteelBar
    Private Taitol As String = "鉄筋"
    'ボタン選択
    Dim ans As MsgBoxResult
    Dim smsg As String = ""
    Dim kek As Double
    Dim smst As String
    '--データーファイルパス--
    Dim Data_path As String
    '--工種集計用 <工種項目(RC)>--
    Dim wk_ksy_n As Int32     'レコード数
    ''' <summary>
    ''' Names of work types whose category contains "RC", offered as choices for column 1; wk_ksy_n
    ''' holds their count, and the array has one extra empty slot at that index.
    ''' </summary>
    Dim wk_ksy_nam() As String

    Private Sub Form_Mas_SteelBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' フォームの初期設定
        Me.Visible = True
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        '日本語入力不可
        Me.ImeMode = ImeMode.Off

        'メニューコントロール動作
        Call Menu_Rock_On()

        '----- データーの格納ファイルパス
        Data_path = Data_Dir + "\mas_SteelBar.dat"

        'DataGrid3のセットアップ
        Call Set_DataGrid_Format()

        'マスター参照
        '①工種
        Dim buf As String = ""
        ' The helper reports problems as text in buf, so non-empty text means the work-type master
        ' is unusable; the load stops here and Get_Data never runs.
        Call Get_Koj_Syu_master(buf)
        If Len(Trim(buf)) > 0 Then
            smsg = buf + "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            '工種(RC)
            wk_ksy_n = 0
            ' Counts first, then sizes the array. With 3 matching entries wk_ksy_n becomes 3 and
            ' slots 0 to 3 exist; slot 3 stays empty, and Set_List_master skips it with its blank
            ' check.
            ReDim wk_ksy_nam(wk_ksy_n)
            Dim i As Int16 = 0
            For i = 0 To mas_Koj_syu_n
                ' InStr returns the 1-based match position and 0 when there is no match, so any
                ' category holding "RC" anywhere in its text is counted.
                If InStr(1, mas_Koj_syu_kbn(i), "RC") Then wk_ksy_n += 1
            Next
            ReDim wk_ksy_nam(wk_ksy_n)
            Dim j As Int16 = 0
            ' The second pass must use the same test as the counting pass so that j never passes
            ' wk_ksy_n.
            For i = 0 To mas_Koj_syu_n
                If InStr(1, mas_Koj_syu_kbn(i), "RC") Then
                    wk_ksy_nam(j) = mas_Koj_syu_nam(i)
                    j += 1
                End If
            Next
        End If
        '②単位
        Call Get_Tani_master()
        '③鉄筋材
        buf = ""
        ' Same contract as the work-type check: a non-empty buf means a bar-material master
        ' problem, and loading stops.
        Call Get_Barzai_master(buf)
        If Len(buf) > 0 Then
            ans = MessageBox.Show(buf, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Runs only after all three masters are loaded, because Set_List_master later reads their
        ' arrays.
        Call Get_Data()
    End Sub
    Private Sub Form_Mas_SteelBar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the grid on every close, so edits persist without an explicit save button.
        Call Put_Data()
        'メニューコントロール解除
        Call Menu_Rock_Off()
    End Sub
    ''' <summary>
    ''' 前回までの入力データ復活(CSV)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Get_Data()
        Dim buf As String
        Dim datline() As Object
        Dim i, j As Int32
        Dim FP As Int16
        ' The line parser gets 16 slots (0 to 15), but only columns 0 to Grid301_Col_n are copied
        ' into the grid.
        Dim Data_Col_n As Int16 = 15
        ReDim datline(Data_Col_n)
        ' Dir returns an empty string when the file is missing. The grid is cleared only when the
        ' file exists and is non-empty, so otherwise the rows already shown stay.
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                FP = 1
                Dim wk1 As String = ""
                '見出し
                ReDim datline(Data_Col_n)
                Dim l_CHK As String = ""
                Dim ii As Int32 = 0
                '-----------------------------
                '-----はじめにクリア---------
                '-----------------------------
                DataGridView301.Rows.Clear()
                '-----------------------
                '-----データー表示-----
                '-----------------------
                FileOpen(FP, Data_path, OpenMode.Input, OpenAccess.Default)
                Do Until EOF(1)
                    wk1 = LineInput(1)
                    ReDim datline(Data_Col_n)
                    ' The parser refills datline for each line, and the ReDim before it makes sure
                    ' no field carries over from the previous line.
                    Call Line_Analysis_IO(wk1, datline, Data_Col_n)
                    ' A line whose first field is blank is skipped, which matches Put_Data, since
                    ' it writes only rows with a non-blank column 0.
                    If Len(Trim(datline(0))) > 0 Then
                        '明細
                        'Row 追加
                        DataGridView301.Rows.Add()
                        '明細セット
                        For j = 0 To Grid301_Col_n
                            ' ii counts only the rows actually added, so it stays the index of the
                            ' row that Rows.Add just appended even when lines are skipped.
                            DataGridView301.Item(j, ii).Value = datline(j)
                        Next
                        ii += 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 入力データー退避(CSV)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Put_Data()
        Dim i, j As Int16
        Dim wk_str As String = ""
        Dim FP As Int16 = 101
        ' Output mode recreates the file, so the file ends up holding exactly the rows written
        ' below.
        FileOpen(FP, Data_path, OpenMode.Output, OpenAccess.Default)
        wk_str = ""
        For i = 0 To DataGridView301.RowCount - 1
            ' Rows with a blank first column, including an empty trailing row, are not saved.
            If Len(Trim(DataGridView301.Item(0, i).Value)) > 0 Then
                wk_str = Trim(DataGridView301.Item(0, i).Value)
                For j = 1 To Grid301_Col_n
                    ' Fields are trimmed and joined with the Ele_k separator in column order 0 to
                    ' Grid301_Col_n, giving one text line per row.
                    wk_str = wk_str + Ele_k + Trim(DataGridView301.Item(j, i).Value)
                Next
                PrintLine(FP, wk_str)
            End If
        Next
        FileClose(FP)
    End Sub
    ''' <summary>
    ''' Highest column index in use. With 11 the grid, the saved lines and the copy buffer each have
    ''' 12 columns.
    ''' </summary>
    Dim Grid301_Col_n As Int16 = 11
    ''' <summary>
    ''' 入力テーブル設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_DataGrid_Format()
        Dim i As Int16
        With DataGridView301
            '各列の並び替え禁止
            For i = 0 To Grid301_Col_n
                ' Sorting is disabled so the on-screen order stays the saved order and the
                ' "previous row" used by the * copy in CellEndEdit is the row above in the file.
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            '背景色
            .Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
            .Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
            ' Columns 6 to 9 are centred and tinted alike, and column 6 gets its choices from the
            ' unit master.
            For i = 6 To 9
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(i).DefaultCellStyle.BackColor = Color.LightYellow
            Next
        End With
    End Sub
    '-------------------------------------------------
    'データ編集
    '-------------------------------------------------
    ''' <summary>
    ''' DataGrid301  セル編集終了        
    ''' <para>区分に * が入力されたら、前行の内容をコピー</para>
    ''' </summary>
    Private Sub DataGridView301_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEndEdit
        ' The helper receives this handler's own address. When it returns True the handler stops
        ' before the copy logic.
        If Edit_On_New_Row(DataGridView301, e, AddressOf DataGridView301_CellEndEdit) Then Exit Sub
        With DataGridView301
            '内容により編集内容コピー
            '区分に * 入力後 -->その前の行の内容 コピー
            If .CurrentCellAddress.Y > 0 Then
                If .CurrentCellAddress.X = 0 Then
                    ' The row tested comes from DataGrid301_Cell_Y, saved in CellEnter, while the
                    ' copy targets CurrentCellAddress.Y. Typing * into row 4, column 0 copies all
                    ' 12 cells of row 3 into row 4, which also replaces the * itself.
                    If Trim(.Item(0, DataGrid301_Cell_Y).Value) = "*" Then
                        For ii As Int16 = 0 To Grid301_Col_n
                            .Item(ii, .CurrentCellAddress.Y).Value = .Item(ii, .CurrentCellAddress.Y - 1).Value
                        Next
                    End If
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' DataGridView301      セル描画時に　行ヘッダーへ行No.を表示
    ''' </summary>
    Private Sub DataGridView301_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting
        ' A ColumnIndex below 0 means the row-header cell, and a RowIndex of 0 or more excludes
        ' the column-header row.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'Header列の描画
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rctHeader As Rectangle = e.CellBounds
            ' Shrinks the text box by 2 pixels on each side so the number does not touch the
            ' header border.
            rctHeader.Inflate(-2, -2)
            '行番号を描画
            TextRenderer.DrawText( _
                e.Graphics, (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, rctHeader, e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Marks the cell as painted so the default header painting does not draw over the
            ' number.
            e.Handled = True
        End If
    End Sub

    Private Sub 行追加301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加301ToolStripMenuItem.Click
        With DataGridView301
            ' Inserts a blank row above the current one, which pushes the current row down.
            .Rows.Insert(.CurrentCell.RowIndex)
        End With
    End Sub
    Dim DataGrid301_Select_n As Int32
    Dim DataGrid301_Select_y(,) As String
    Private Sub 行コピー301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        Dim j As Int16
        Dim i As Int16 = 0
        With DataGridView301
            ' The buffer is sized from the selected-row count, and that count also serves as the
            ' "has content" flag checked before pasting.
            DataGrid301_Select_n = .Rows.GetRowCount(DataGridViewElementStates.Selected)
            ' Dimensions are column by row, and the array has one spare row beyond the count.
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
            ' Rows are stored in the order SelectedRows enumerates them, and i is the buffer row.
            For Each r As DataGridViewRow In .SelectedRows
                For j = 0 To Grid301_Col_n
                    DataGrid301_Select_y(j, i) = .Item(j, r.Index).Value
                Next
                i += 1
            Next
        End With
    End Sub
    ''' <summary>
    ''' 行貼付(挿入)
    ''' </summary>
    Private Sub 行貼付け301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け301ToolStripMenuItem.Click
        ' Zero means nothing has been copied or cut yet in this session, because the field starts
        ' at 0.
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                ' はいがクリックされたときの処理 
                Dim i As Int16
                Dim row_ptr As Int32 = 0
                Dim j As Int16
                With DataGridView301
                    row_ptr = .CurrentCell.RowIndex
                    ' Walks the buffer backwards while inserting downwards. With 3 buffered rows
                    ' and the cursor on row 5, buffer rows 2, 1 and 0 land on grid rows 5, 6 and
                    ' 7.
                    For i = DataGrid301_Select_n - 1 To 0 Step -1
                        ' Each insert pushes the original current row further down, so the pasted
                        ' block ends up above it.
                        .Rows.Insert(row_ptr)
                        For j = 0 To Grid301_Col_n
                            .Item(j, row_ptr).Value = DataGrid301_Select_y(j, i)
                        Next
                        row_ptr += 1
                    Next
                End With
            ElseIf ans = MsgBoxResult.No Then
                ' いいえがクリックされたときの処理 
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' 行削除(切取)
    ''' </summary>
    Private Sub 行削除301ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除301ToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' はいがクリックされたときの処理 
            With DataGridView301
                ' Deletion refills the same buffer used by copy, so a later paste reinserts the
                ' deleted rows, giving cut-and-paste.
                DataGrid301_Select_n = .Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
                Dim i, j As Int32
                i = 0
                ' From here on, a runtime error in this procedure moves execution to the next
                ' statement instead of raising an exception.
                On Error Resume Next
                For Each r As DataGridViewRow In .SelectedRows
                    For j = 0 To Grid301_Col_n
                        DataGrid301_Select_y(j, i) = .Item(j, r.Index).Value
                    Next
                    i += 1
                    ' Each row is captured into the buffer before it is removed.
                    .Rows.Remove(.Rows(r.Index))
                Next
            End With
        ElseIf ans = MsgBoxResult.No Then
            ' いいえがクリックされたときの処理 
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' DataGrid301   マウスUp   右クリック　コンテキストメニュー表示
    ''' </summary>
    Private Sub DataGridView301_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView301.MouseUp

        ' MouseButtons.Right is &H200000 and Left is &H100000, so Button is 2 for a right-button
        ' release and 1 for a left one.
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        ' Integer division by &H10000 maps Shift to 1, Control to 2 and Alt to 4; held together,
        ' their values add.
        Dim Ctrl As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim mPosx As Single = CShort(eventArgs.X)
        Dim mPosy As Single = CShort(eventArgs.Y)

        If Button = 2 Then
            ' Screen coordinates are used because ContextMenuStrip.Show(Point) takes a screen
            ' position, not the grid-relative e.X and e.Y.
            Dim pos As Point = System.Windows.Forms.Control.MousePosition
            ' All four row commands are disabled when no cell is selected, but the menu is still
            ' shown.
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
            ' The menu opens on every right-button release over the grid, whatever the selection.
            ContextMenuStrip301.Show(pos)
        End If

    End Sub
    ''' <summary>
    ''' Column and row of the cell last entered. List_mas_Click writes into this cell, and
    ''' CellEndEdit and Set_List_master read the row from it.
    ''' </summary>
    Dim DataGrid301_Cell_X As Int32
    Dim DataGrid301_Cell_Y As Int32
    ''' <summary>
    ''' DataGidView301  CellEnter    Col,row退避用
    ''' </summary>
    Private Sub DataGridView301_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        ' Input method editing is switched off each time a cell is entered, which keeps typing in
        ' direct mode.
        DataGridView301.ImeMode = ImeMode.Off '日本語入力不能
        '変更可能項目の場合
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y
        '工種名称設定
        '区分名称設定
        Set_List_master()
    End Sub
    ''' <summary>
    ''' DataGrid301　キーDown
    ''' </summary>
    Private Sub DataGridView301_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView301.KeyDown
        With DataGridView301
            ' KeyData includes modifiers, so only a plain Insert, with no Shift, Ctrl or Alt,
            ' inserts a blank row above the current one.
            If e.KeyData = Keys.Insert Then
                .Rows.Insert(DataGridView301.CurrentCell.RowIndex)
            ElseIf e.KeyCode = Keys.Enter Then
                ' The Enter key is marked handled and Tab is sent instead, so Enter moves to the
                ' next cell rather than the next row.
                e.Handled = True
                SendKeys.Send("{TAB}") '---- ENTER ⇒ TAB
            End If
        End With
    End Sub

    ''' <summary>
    ''' マスターリスト表示
    ''' </summary>
    Private Sub Set_List_master()
        Dim i As Int16 = 0
        ' Sorting stays off so the choices appear in the order added, keeping the fixed lists in
        ' their written sequence.
        List_mas.Sorted = False
        List_mas.Items.Clear()
        ' Columns 7, 8 and 9 have no case, so the list stays empty for them.
        Select Case DataGridView301.CurrentCellAddress.X
            Case 0                            '区分
                List_mas.Items.Add("鉄筋")
                List_mas.Items.Add("材工")
                List_mas.Items.Add("手間")
                List_mas.Items.Add("その他")
            Case 1                            '工種
                '----- RC コード
                For i = 0 To wk_ksy_n
                    ' The blank check skips the extra empty slot at index wk_ksy_n.
                    If Len(Trim(wk_ksy_nam(i))) > 0 Then List_mas.Items.Add(wk_ksy_nam(i))
                Next
            Case 2                            '項目
                List_mas.Items.Add("異形鉄筋")
                List_mas.Items.Add("鉄筋圧接")
                List_mas.Items.Add("鉄筋溶接")
                List_mas.Items.Add("機械継手")
                List_mas.Items.Add("溶接金網")
                List_mas.Items.Add("梁貫通補強")
                List_mas.Items.Add("ｽﾘｰﾌﾞ補強")
                List_mas.Items.Add("高強度筋")
                List_mas.Items.Add("ｽﾊﾟｲﾗﾙ筋")
                List_mas.Items.Add("溶接閉鎖筋")
                List_mas.Items.Add("あと施工ｱﾝｶｰ")
            Case 3                            '材質
                '鉄筋材
                For i = 0 To mas_Barzai_n
                    If Len(Trim(mas_Barzai_nam(i))) > 0 Then List_mas.Items.Add(mas_Barzai_nam(i))
                Next
            Case 4                           '摘要
                ' The size choices depend on the item name already in column 2 of the same row. If
                ' column 2 is blank or unrecognised, the list stays empty.
                Select Case Trim(DataGridView301.Item(2, DataGrid301_Cell_Y).Value)           '項目
                    Case "異形鉄筋", "機械継手", "梁貫通補強", "ｽﾘｰﾌﾞ補強", "ｽﾊﾟｲﾗﾙ筋", "溶接閉鎖筋" 'D13,D16.・・・
                        List_mas.Items.Add("D10")
                        List_mas.Items.Add("D13")
                        List_mas.Items.Add("D16")
                        List_mas.Items.Add("D19")
                        List_mas.Items.Add("D22")
                        List_mas.Items.Add("D25")
                        List_mas.Items.Add("D29")
                        List_mas.Items.Add("D32")
                        List_mas.Items.Add("D35")
                        List_mas.Items.Add("D38")
                        List_mas.Items.Add("D41")
                    Case "鉄筋圧接"                    'D19,D22.・・・
                        List_mas.Items.Add("D19")
                        List_mas.Items.Add("D22")
                        List_mas.Items.Add("D25")
                        List_mas.Items.Add("D29")
                        List_mas.Items.Add("D32")
                        ' Pairs such as D19+D22 offer combinations of two adjacent sizes.
                        List_mas.Items.Add("D19+D22")
                        List_mas.Items.Add("D22+D25")
                        List_mas.Items.Add("D25+D29")
                        List_mas.Items.Add("D29+D32")
                    Case "鉄筋溶接"                    'D10,D13.・・・
                        List_mas.Items.Add("D10")
                        List_mas.Items.Add("D13")
                        List_mas.Items.Add("D16")
                    Case "溶接金網"                           'φ6-100*100.]
                        List_mas.Items.Add("φ6-100*100")
                        List_mas.Items.Add("φ6-150*150")
                        List_mas.Items.Add("D6-100*100")
                        List_mas.Items.Add("D6-150*150")
                    Case "高強度筋"                           'S10.S13.S16.
                        List_mas.Items.Add("S10")
                        List_mas.Items.Add("S13")
                        List_mas.Items.Add("S16")
                        List_mas.Items.Add("U6.4")
                        List_mas.Items.Add("U7.1")
                        List_mas.Items.Add("U9.0")
                        List_mas.Items.Add("U10.7")
                        List_mas.Items.Add("U12.6")
                    Case "あと施工ｱﾝｶｰ"                      '接着系、金属系
                        List_mas.Items.Add("接着系")
                        List_mas.Items.Add("金属系")
                End Select
            Case 5                                            '摘要
                ' Only the spiral and welded closed hoop items get shape choices in column 5;
                ' every other item leaves it empty.
                Select Case Trim(DataGridView301.Item(2, DataGrid301_Cell_Y).Value)           '項目
                    Case "ｽﾊﾟｲﾗﾙ筋", "溶接閉鎖筋"                        '溶接閉鎖筋
                        List_mas.Items.Add("角型")
                        List_mas.Items.Add("丸型")
                End Select
            Case 6                                            '単位
                '単位(m・t)
                For i = 0 To mas_Tan_n
                    ' Only the first column of the two-dimensional unit master is listed.
                    If Len(Trim(mas_Tan_nam(i, 0))) > 0 Then List_mas.Items.Add(mas_Tan_nam(i, 0))
                Next
            Case 10                                          '集計区分
                List_mas.Items.Add("異形鉄筋")
                List_mas.Items.Add("鉄筋継手")
                List_mas.Items.Add("鉄筋溶接")
                List_mas.Items.Add("溶接金網")
                List_mas.Items.Add("梁貫通補強")
                List_mas.Items.Add("ｽﾘｰﾌﾞ補強")
                List_mas.Items.Add("高強度筋")
                List_mas.Items.Add("ｽﾊﾟｲﾗﾙ筋")
                List_mas.Items.Add("溶接閉鎖筋")
                List_mas.Items.Add("あと施工ｱﾝｶｰ")
            Case 11                                          '歩掛に加える
                List_mas.Items.Add("鉄筋数量")
        End Select
    End Sub
    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click
        ' SelectedIndex is -1 when the click lands on no item, and nothing is written then.
        If List_mas.SelectedIndex >= 0 Then
            ' Writes into the cell recorded at CellEnter rather than the current cell, so the
            ' target is the cell last entered in the grid.
            DataGridView301.Item(DataGrid301_Cell_X, DataGrid301_Cell_Y).Value = Trim(List_mas.Items.Item(List_mas.SelectedIndex))
        End If
    End Sub
    ''' <summary>
    ''' マスターファイル(鉄筋)上書き
    ''' </summary>
    Private Sub Button_Master_Put_Click(sender As Object, e As EventArgs) Handles Button_Master_Put.Click
        Dim smsg As String
        Dim ans As MsgBoxResult
        Dim mas_Path As String = Master_Dir + "\mas_SteelBar.dat"
        ' A row count of 1 or less is treated as no data, and the master is left unchanged.
        If DataGridView301.RowCount <= 1 Then
            smsg = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            smsg = "既存の<鉄筋ﾏｽﾀｰ>を上書きします。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                ' はいがクリックされたときの処理 
                Call Put_Data()                         'データ格納
                FileCopy(Data_path, mas_Path)
            ElseIf ans = MsgBoxResult.No Then
                ' いいえがクリックされたときの処理 
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' マスターファイル(鉄筋)読込み
    ''' </summary>
    Private Sub Button_Master_Get_Click(sender As Object, e As EventArgs) Handles Button_Master_Get.Click
        Dim smsg As String
        Dim ans As MsgBoxResult
        Dim mas_Path As String = Master_Dir + "\mas_SteelBar.dat"
        If Len(Dir(mas_Path)) <= 0 Then
            smsg = "<鉄筋ﾏｽﾀｰ>が見当たりません。処理中止します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            smsg = "<鉄筋ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then
                ' はいがクリックされたときの処理 
                FileCopy(mas_Path, Data_path)
                'データ表示
                Call Get_Data()
            ElseIf ans = MsgBoxResult.No Then
                ' いいえがクリックされたときの処理 
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows an OK-only message box with the given text and title.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

End Class
