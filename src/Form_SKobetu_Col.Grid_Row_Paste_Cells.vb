' Drives the row grid of the column-section form: pasting a copied record set from a temp file
' into the current row and the entry controls, cutting a row, toggling a "×" off-mark in column 2,
' checking section numbers, and numbering row headers. CellEnter keeps the shared state:
' DataGrid1_Cell_X/Y, check_Top_no and master_nam/master_pos. Paste writes to the row in
' DataGrid1_Cell_Y, and CellEndEdit compares the edited number against check_Top_no. Paste reads
' its file twice. The first pass only checks the record count. After a rewind, the second pass
' sends each line to a grid or control according to its first field. Most handlers that change
' data end by calling Put_Data.
Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each line is split by Line_Analysis_IO into wrt_data. Element 1 is read as the record kind
    ''' and the following elements as its values, so a record's fields begin at index 2 (or 3 for
    ''' the grid-row record).
    ''' </summary>
    Private Sub 貼付けToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim Data_File As String
        Dim Items_n As Int16
        Dim itm As Int16
        Dim wrt_data() As Object
        Dim top_char As String
        Dim Temp_char As String
        Dim Temp_char1 As String
        Dim col_no As Integer
        Dim bm_col_no As Integer
        Dim secd_card As Integer

        '--- Grid1内現在行　●------------------
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '----- コピーデータの実在チェック ------------------
        Data_File = "Top_Copy_element_r.tmp"    '●
        If Len(Dir(Data_File)) <= 0 Then
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '----- コピーデータの実在チェック ------------------
        If FileLen(Data_File) <= 0 Then
            smsg = "コピー元がサイズｾﾞﾛです。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '----- コピープロファイルデータ取り込み ------------------
        FileOpen(201, Data_File, OpenMode.Input) ' ●'
        ' wrt_data runs from 0 to 40. Every field index used below, including Grid1_Col_n + 2,
        ' must stay within this bound.
        Items_n = 40            '●データの項目数　初期値
        ReDim wrt_data(Items_n)
        top_char = ""                   '区分　初期化
        Temp_char = ""
        Temp_char1 = ""
        col_no = 0
        bm_col_no = 0
        secd_card = 0
        ' The first pass only counts header records. For example, one "区分番号" line plus one "柱配置"
        ' line gives secd_card = 2 and the paste goes on. A file with only one of them gives 1 and
        ' the paste stops. Both kinds add to the same counter, so two lines of one kind also pass.
        Do While Not EOF(201)
            top_char = LineInput(201)
            ReDim wrt_data(Items_n)
            Call Line_Analysis_IO(top_char, wrt_data, Items_n)
            Temp_char = wrt_data(1)
            If Temp_char = "区分番号" Then
                secd_card = secd_card + 1
                ' The jump only skips the second comparison, because the line was already counted.
                GoTo Next_Line
            End If
            If Temp_char = "柱配置" Then
                secd_card = secd_card + 1
                GoTo Next_Line
            End If
Next_Line:
        Loop
        If secd_card < 2 Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが<空白>です。 処理中止します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If

        ' Seek to byte 1 rewinds the file, so this reads the first line again. Its field 4 is
        ' shown in the overwrite prompt.
        Seek(201, 1)                    '----- TOP_Card初レコード読み取り ------------------
        top_char = LineInput(201)
        ReDim wrt_data(Items_n)
        Call Line_Analysis_IO(top_char, wrt_data, Items_n)

        Temp_char = wrt_data(1)
        smsg = "< " & wrt_data(4) & " >を上書き貼付けます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Both No and Cancel stop the paste here, before anything on screen has changed.
        If ans <> MsgBoxResult.Yes Then
            ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If
        ' The entry area is cleared before the fill, so any field with no matching record in the
        ' file stays blank.
        Call Clr_Text("0")    '----- DataEntry Clear ------------------
        ' A second rewind makes the fill loop process the first line too.
        Seek(201, 1)
        Do While Not EOF(201)
            top_char = LineInput(201)     '●
            ReDim wrt_data(Items_n)
            Call Line_Analysis_IO(top_char, wrt_data, Items_n)
            Temp_char = wrt_data(1)
            Temp_char1 = wrt_data(2)

            Select Case Temp_char
                Case "区分番号"
                    ' Grid columns 1..Grid1_Col_n take fields 3 onward (column 1 gets
                    ' wrt_data(3)). Column 0 is not written, so the target row keeps its own
                    ' section number.
                    For itm = 1 To Grid1_Col_n                     '●柱共通計
                        DataGridView1.Item(itm, DataGrid1_Cell_Y).Value = wrt_data(itm + 2)
                    Next
                    ' cfu gets the same field as grid column 1. A later "柱配置" line overwrites cfu
                    ' with that record's field 4.
                    cfu.Text = wrt_data(3)
                Case "柱配置"       '----- データエントリー　区分柱配置 ------------------
                    Combo_calc.Text = wrt_data(2)
                    Combo_pos.Text = wrt_data(3)
                    cfu.Text = wrt_data(4)                      '●部分符号
                    inam.Text = wrt_data(5)
                    spnl.Text = wrt_data(6)
                    jnam.Text = wrt_data(7)
                    spn_siki.Text = wrt_data(8)'基準位置
                Case "柱脚"         '----- データエントリー  区分柱脚 ------------------
                    bpl_nam.Text = wrt_data(2)
                    bpl_lvl.Text = wrt_data(3)
                Case "柱継手"           '----- データエントリー  区分柱継手 ------------------
                    jnt.Text = wrt_data(2)
                    jnt_Lvl.Text = wrt_data(3)
                Case "柱部材長"         '----- データエントリー  柱部材長 ------------------
                    Edge_il.Text = wrt_data(2)  'Ⅰ-Ⅱ心間距離●
                    Center_l.Text = wrt_data(3) '中心間軸間
                Case "柱仕口"       '----- データエントリー  柱仕口 ------------------
                    sig_i.Text = wrt_data(2)    '仕口位置 "i"
                    sig_j.Text = wrt_data(3)    '仕口位置 "j"
                    Combo_sig_i.Text = wrt_data(4)  '下仕口 "i"
                    Combo_sig_j.Text = wrt_data(5)  '下仕口 "j"
                Case "支点配置"
                    buz_i.Text = wrt_data(2)
                    lvl_i.Text = wrt_data(3)
                    Combo_yoko_i.Text = wrt_data(4)
                    buz_j.Text = wrt_data(5)
                    lvl_j.Text = wrt_data(6)
                    Combo_yoko_j.Text = wrt_data(7)
                Case "オプション"           '----- データエントリー ELEMENT-r選択 ------------------
                    sabi_kom.Text = wrt_data(2)
                    sabi_pos.Text = wrt_data(3)
                    taika_Kom.Text = wrt_data(4)
                    taika_pos.Text = wrt_data(5)
                    taika_Clr.Text = wrt_data(6)
                    mekki_Kom.Text = wrt_data(7)
                Case "ﾊﾟﾈﾙ条件"
                    Combo_Pan_Calc.Text = wrt_data(2)
                    Combo_Pan_Auto.Text = wrt_data(3)
                Case "ﾊﾟﾈﾙｿﾞｰﾝ"
                    ' Each zone line adds a row. col_no counts zone lines from 0 and is the row
                    ' index written to, so the first line fills row 0 with fields 2 onward.
                    DataGridView2.Rows.Add()
                    For itm = 0 To Grid2_Col_n                     '●柱共通計
                        DataGridView2.Item(itm, col_no).Value = wrt_data(itm + 2)
                    Next
                    col_no = col_no + 1
                Case "手計算"           '----- データエントリー ELEMENT-r選択 ------------------
                    ' Same pattern as the panel zones: bm_col_no counts manual-calculation lines
                    ' and selects the DataGridView101 row.
                    DataGridView101.Rows.Add()
                    For itm = 0 To Grid101_Col_n                     '●柱共通計
                        DataGridView101.Item(itm, bm_col_no).Value = wrt_data(itm + 2)
                    Next
                    bm_col_no = bm_col_no + 1
            End Select
        Loop
        FileClose(201)
        ' Saves the pasted state after the file is closed.
        Call Put_Data()                                 '●
    End Sub

    ''' <summary>
    ''' The prompt names the row by column 0 and column 1 joined with two spaces. Yes removes the
    ''' row. No, Cancel and Yes all end at Put_Data, so the jump to label_n has the same effect as
    ''' falling through.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim Data_File As String

        '--- 不正行選択 ------------------
        If DataGridView1.CurrentCellAddress.Y < 0 Then           '●
            smsg = "切取行が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Data_File = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & "  " & Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)

            '--- 選択行確認
            smsg = "< " & Data_File & " >を切取ります。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' The grid's new-row placeholder cannot be removed with Rows.Remove, so Yes on that
            ' row removes nothing.
            If ans = MsgBoxResult.Yes AndAlso Not DataGridView1.Rows.Item(DataGridView1.CurrentCellAddress.Y).IsNewRow Then
                DataGridView1.Rows.Remove(DataGridView1.Rows.Item(DataGridView1.CurrentCellAddress.Y))
            ElseIf ans = MsgBoxResult.No Then
                GoTo label_n
            End If
        End If
label_n:                                 '●
        Call Put_Data()                                 '●
    End Sub

    ''' <summary>
    ''' For each selected row with a non-blank column 2, the "×" prefix is toggled. "A1" becomes
    ''' "×A1" and the row turns gray. "×A1" goes back to "A1" with the normal colors, and a lone "×"
    ''' becomes "". Rows whose column 2 is blank are skipped without saving.
    ''' </summary>
    Private Sub OnoffToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnoffToolStripMenuItem.Click
        Dim itm As Int32
        Dim rw As System.Windows.Forms.DataGridViewRow

        '--- Grid1内現在行　　For Each
        For Each rw In DataGridView1.SelectedRows
            ' Setting CurrentCell raises CellEnter for that row, which updates DataGrid1_Cell_X/Y
            ' and the entry area before the row is changed.
            DataGridView1.CurrentCell = DataGridView1(0, rw.Index)
            '--- 符号に●以降文字　有り
            If Len(Trim(DataGridView1.Item(2, rw.Index).Value)) > 0 Then
                '--- 最初の1文字 "×あり"
                If Mid(DataGridView1.Item(2, rw.Index).Value, 1, 1) = "×" Then
                    '--- "×"削除
                    If Len(Trim(DataGridView1.Item(2, rw.Index).Value)) > 1 Then
                        DataGridView1.Item(2, rw.Index).Value = Mid(DataGridView1.Item(2, rw.Index).Value, 2)
                    Else
                        DataGridView1.Item(2, rw.Index).Value = ""
                    End If
                    ' Column 0 green, 1 yellow, 5 cyan and all others white. This matches the
                    ' scheme CellEndEdit applies to rows that are not marked off.
                    For itm = 0 To Grid1_Col_n '●柱共通計
                        If itm = 0 Then
                            DataGridView1.Item(itm, rw.Index).Style.BackColor = Color.LightGreen
                        ElseIf itm = 1 Then
                            DataGridView1.Item(itm, rw.Index).Style.BackColor = Color.LightYellow
                        ElseIf itm = 5 Then
                            DataGridView1.Item(itm, rw.Index).Style.BackColor = Color.LightCyan
                        Else
                            DataGridView1.Item(itm, rw.Index).Style.BackColor = Color.White
                        End If
                    Next
                Else
                    '--- 最初の1文字
                    DataGridView1.Item(2, rw.Index).Value = "×" & DataGridView1.Item(2, rw.Index).Value
                    For itm = 0 To Grid1_Col_n
                        DataGridView1.Item(itm, rw.Index).Style.BackColor = Color.LightGray
                    Next
                End If
                ' Put_Data runs once for each toggled row, not once after the loop.
                Call Put_Data()                                 '●
            End If
        Next

    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' These fields record where the cursor is. Paste, master lookup and CellEndEdit read them
        ' later.
        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X     '●
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y     '●
        ' The number the row had on entry. CellEndEdit uses it to refuse a change to a number that
        ' was already entered.
        check_Top_no = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)

        '--- Data Entry Clear
        If Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            Call Clr_Text("0")                '----- データエントリー・エリアClear ------------------
        End If
        If DataGridView1.CurrentRow.IsNewRow Then   '新入力行
            Call Clr_Text("1")
        End If
        Select Case DataGrid1_Cell_X
            Case 0     '●
                ' Columns 0 and 5 take codes, so the input method is switched off there.
                DataGridView1.ImeMode = Windows.Forms.ImeMode.Off
            Case 5     '●  "プレハブ番号"
                DataGridView1.ImeMode = Windows.Forms.ImeMode.Off
        End Select
        Top_select = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)
        ' Section data is loaded only when the row already has a number, so empty rows being typed
        ' skip it.
        If Len(Trim(Top_select)) > 0 Then   '------- 入力時以外 -------
            Call Manual_Kutai_Get(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value), "") '----- どこのコントロールでも現在Collum
        End If

        ' master_nam picks the master list for columns 1, 3, 4 and 6 and is blank for other
        ' columns. It is set before Set_List_master, and master_pos is set after it.
        master_nam = ""             '------- "区分柱符号","工事区分","層名1","層名2の場合　--------
        If DataGridView1.CurrentCellAddress.X = 1 Then
            master_nam = "区分柱符号"
        ElseIf DataGridView1.CurrentCellAddress.X = 6 Then          'Int = 6"工事区分"
            master_nam = "工事区分"
        ElseIf DataGridView1.CurrentCellAddress.X = 3 Then          'Int = 3"層名1"
            master_nam = "層名1"
        ElseIf DataGridView1.CurrentCellAddress.X = 4 Then          'Int = 4"層名2"
            master_nam = "層名2"
        End If
        Call Set_List_master()                                      '----- マスターよりデータ取り込み ------------------
        master_pos = DataGrid1_Cell_Y

        ' On entering column 4 when column 3 is filled and column 4 is blank, column 3 is copied
        ' across and saved. For example, 層名1 "3F" gives 層名2 "3F".
        If DataGridView1.CurrentCellAddress.X = 4 Then
            If Len(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If Len(Trim(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                    DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value
                    Call Put_Data()                                 '●
                End If
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' Handled before any checks: when Edit_On_New_Row returns True, none of the rules below
        ' run for this edit.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
        Dim itm As Int16
        Dim Kutai_rw As Int16

        '====  取込 区分 ====
        '⇒　区分番号重複チェックプログラム関連 ⇒　"区分番号"未入力でデータ入力は不可
        If DataGridView1.CurrentCellAddress.X = 0 Then
            If Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                ans = MessageBox.Show("区分番号が空白です <warning!>", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                check_Top_no = ""
                Exit Sub
            Else
                If Len(Trim(check_Top_no)) > 0 And Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                    If Trim(check_Top_no) = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                        '応急
                    Else
                        ans = MessageBox.Show("既に入力済の区分番号は変更できません <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value = check_Top_no  '初期値復帰
                        Exit Sub
                    End If
                End If
            End If
            '----- 内容下層空白 ------------------
            Dim Y As Int16
            ' The scan covers every row, including the new-input row. The current value is
            ' non-blank here, so empty rows never count as duplicates.
            Y = DataGridView1.RowCount - 1
            For Kutai_rw = 0 To Y      '●
                If Kutai_rw <> DataGridView1.CurrentCellAddress.Y Then
                    If Trim(DataGridView1(0, Kutai_rw).Value) = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                        ans = MessageBox.Show("区分番号が重複しています <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        ' After a duplicate is cleared, the loop exits but the handler still goes
                        ' on to recolor and save.
                        DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value = ""  '●
                        check_Top_no = ""
                        Call Clr_Text(0)  '●
                        Exit For
                    End If
                End If
            Next
        ElseIf DataGridView1.CurrentCellAddress.X = 1 Then     '※No=1:諸元ﾌｧｲﾙ「符号」項目にて符号集計実行
            '--- 符号コピー●
            cfu.Text = Trim(DataGridView1(1, DataGridView1.CurrentCellAddress.Y).Value)       '●
            Label_Cx.Text = cfu.Text        '●
            Call Set_Col_data()                             '●
            master_nam = "区分柱符号"
            master_pos = DataGridView1.CurrentCellAddress.Y   'データグリッド2マスタデータ参照 "区分柱符号"入力●
        End If
        '--- "×"付シーケンスNoのレコードONOFF表示
        If Mid(DataGridView1.Item(2, DataGridView1.CurrentCellAddress.Y).Value, 1, 1) = "×" Then
            For itm = 0 To Grid1_Col_n '●柱共通計
                DataGridView1.Item(itm, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGray
            Next
        Else
            For itm = 0 To Grid1_Col_n
                DataGridView1.Item(itm, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.White
            Next
            DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGreen
            DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightYellow
            DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightCyan
        End If
        Call Put_Data()                                 '●
    End Sub

    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Only row header cells (column -1) of data rows qualify. The column header row has
        ' RowIndex -1 and keeps its default painting.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            ' The header background is painted first, so the number is drawn on top of it.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim textRect As Rectangle = e.CellBounds
            ' The text box is inset 2 pixels on each side, so the number does not touch the
            ' border.
            textRect.Inflate(-2, -2)

            ' Rows are shown numbered from 1: RowIndex 0 is drawn as "1", right-aligned and
            ' vertically centered.
            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, textRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Handled stops the grid from painting the header again over the drawn number.
            e.Handled = True
        End If
    End Sub
End Class
