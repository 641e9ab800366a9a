' Handles the menus and grid events that copy, paste, delete and flag rows of the classification
' grid DataGridView1, together with the fixed-variable grid DataGridView2, the grid
' DataGridView101 and the Futai text box. Copy writes the current row and its dependent rows to a
' tagged text file, Top_Copy_element_s.tmp, and paste reads that file back onto the selected row
' after the user confirms. The CellEnter handlers store the current cell in form fields
' (DataGrid1_Cell_X/Y, check_Top_no, Top_select, master_Position), and CellEndEdit, paste and the
' list helpers read those fields later. A row must therefore be entered before it is edited or
' pasted onto. The edit and menu handlers keep row keys unique and unchanged, mark deleted rows
' with a leading × and matching colours, call Calc_Keisan after changes, and number the rows from
' 1 in the row headers.
Partial Public Class Form_Manual_Tekkotu
    Inherits Form


    ''' <summary>
    ''' コピー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピーToolStripMenuItem.Click

        Dim i As Short
        Dim j As Short
        Dim dataGrid2_aru As Boolean = False                        '(変数)グリット 中身の有無
        Dim Path_name_copy As String
        Dim Path_name_copy_r As String
        Dim t_f As String
        Dim Ele_Hensuuk As String
        Dim Ele_Hensuuz As String

        ' A DataGridView2 row counts as content only when its column 0 holds text. The
        ' DataGridView101 check below counts a row when any of its cells holds text.
        For i = 0 To DataGridView2.RowCount - 1
            If Len(Trim(DataGridView2(0, i).Value)) > 0 Then
                dataGrid2_aru = True
            End If
        Next i

        For i = 0 To DataGridView101.RowCount - 1
            For j = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101(j, i).Value)) > 0 Then
                    dataGrid2_aru = True
                    ' Exit For leaves only the column loop, so the row loop keeps scanning. This
                    ' costs only time, because the flag can only turn on.
                    Exit For
                End If
            Next j
        Next i

        ' Copying is refused when neither dependent grid holds any text, even if the
        ' classification row itself has values.
        If dataGrid2_aru = False Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが空白です。 処理中止。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        DataGridview1_Copy_No = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)
        ' A blank key on the current row ends the copy without a message and leaves the previous
        ' copy file as it was.
        If Len(Trim(DataGridview1_Copy_No)) <= 0 Then Exit Sub

        ' Both temp file names are built from the key through Set_Ident_Code. The row's existing
        ' temp file, if it is present and not empty, is duplicated under a Top_Copy_ name so it
        ' stays separate from the working file.
        Path_name_copy = Data_Dir & "\Temp" & Temp_Path_name_Header & "_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
        Path_name_copy_r = Data_Dir & "\Temp" & "\Top_Copy_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"

        If Len(Dir(Path_name_copy, FileAttribute.Normal)) > 0 Then                'ファイルがあるか
            If FileLen(Path_name_copy) > 0 Then                                         'ファイルの中身があるか
                FileCopy(Path_name_copy, Path_name_copy_r)
            End If
        End If

        ' This is a relative path, so it resolves against the process's current directory. The
        ' paste handler uses the same name.
        t_f = "Top_Copy_element_s.tmp"

        ' Each record line starts with the key followed by the Ele_k separator. The record tag
        ' comes next, then the cell values, each preceded by Ele_k.
        Ele_Hensuuk = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Ele_Hensuuz = ""
        FileOpen(11, t_f, OpenMode.Output)

        If Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then Exit Sub     'データあるか

        ' The first record is tagged 区分番号 and holds every column of the current row, including the
        ' key in column 0. Paste relies on this record coming first to build its confirmation
        ' prompt.
        Ele_Hensuuz = Ele_Hensuuk & "区分番号"

        For j = 0 To Grid1_Col_n
            Ele_Hensuuz = Ele_Hensuuz & Ele_k & DataGridView1(j, DataGridView1.CurrentCellAddress.Y).Value
        Next j
        PrintLine(11, Ele_Hensuuz)

        ' Only DataGridView2 rows with text in column 0 are written, and each is written with all
        ' columns up to DaihenGrid_Col_n. Rows that are blank in column 0 are dropped from the
        ' copy.
        For i = 0 To DataGridView2.RowCount - 1
            Ele_Hensuuz = Ele_Hensuuk & "固定変数"

            If Len(Trim(DataGridView2(0, i).Value)) > 0 Then                             '中身が有る行
                For j = 0 To DaihenGrid_Col_n
                    Ele_Hensuuz = Ele_Hensuuz & Ele_k & DataGridView2(j, i).Value
                Next j
                PrintLine(11, Ele_Hensuuz)
            End If
        Next i

        ' Futai is written as a single record only when its trimmed text is not empty. Paste then
        ' sets the text box from that record.
        If Len(Trim(Futai.Text)) > 0 Then
            Ele_Hensuuz = Ele_Hensuuk & "附帯" & Ele_k & Trim(Futai.Text)
            PrintLine(11, Ele_Hensuuz)
        End If

        ' A DataGridView101 row is written only if at least one cell has text. All of its columns
        ' up to Grid101_Col_n are then written, blanks included, so paste can map fields back by
        ' position.
        For i = 0 To DataGridView101.RowCount - 1
            Ele_Hensuuz = Ele_Hensuuk & "拾い"
            Dim Masuiri As Boolean = False                                             '中身が有る行
            For j = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101(j, i).Value)) > 0 Then
                    Masuiri = True
                    Exit For
                End If
            Next j

            If Masuiri = True Then
                For j = 0 To Grid101_Col_n
                    Ele_Hensuuz = Ele_Hensuuz & Ele_k & DataGridView101(j, i).Value
                Next j
                PrintLine(11, Ele_Hensuuz)
            End If
        Next i

        FileClose(11)
    End Sub

    ''' <summary>
    ''' 貼付け（既存データ上書き）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub 貼付けToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 貼付けToolStripMenuItem.Click

        Dim t_f As String
        Dim Line_str As String
        Dim Idata() As Object                                                       'ｱｲﾃﾑ [0〜]
        Dim Idata_max As Short
        Dim Nyuryoku As String
        Dim Read_d As String
        Dim Ltn_i As Short
        Dim Ltn_g_r As Integer                                                     '変数ｸﾞﾘｯﾄﾞ列
        Dim Ltn_101_r As Integer                                                        '拾いｸﾞﾘｯﾄﾞ列

        Dim Ltn As Short

        Dim j_rec As Integer

        ' The check runs in this order so the row index is tested before it is used. A negative Y
        ' means no row is current, and a blank key means there is no target row to paste onto.
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then  'データあるか
            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        t_f = "Top_Copy_element_s.tmp"

        If Len(Dir(t_f, FileAttribute.Normal)) <= 0 Then                            'ファイルがあるか
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If FileLen(t_f) <= 0 Then                                                   'ファイルの中身があるか
            smsg = "コピー元がサイズｾﾞﾛです。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The file is read twice. The first pass only counts lines whose tag is one of the four
        ' known record types, so a file holding only other tags is rejected before anything is
        ' cleared.
        FileOpen(201, t_f, OpenMode.Input)
        Idata_max = 20
        ReDim Idata(Idata_max)
        Line_str = ""
        Nyuryoku = ""
        Read_d = ""

        Ltn_i = 0                                                                   '固定変数
        Ltn_g_r = 0
        Ltn_101_r = 0

        j_rec = 0

        While Not EOF(201)
            Line_str = LineInput(201)
            ' Idata is reallocated before each parse so that fields from a longer earlier line
            ' cannot carry over into a shorter one.
            ReDim Idata(Idata_max)
            ' The indexes used below expect Idata(1) to hold the record tag and Idata(k + 2) to
            ' hold grid column k, which is the order the copy handler writes them in.
            Line_Analysis_IO(Line_str, Idata, Idata_max)
            Read_d = Idata(1)

            Select Case Read_d
                Case "区分番号"
                    j_rec = j_rec + 1
                Case "固定変数"
                    j_rec = j_rec + 1
                Case "附帯"
                    j_rec = j_rec + 1
                Case "拾い"
                    j_rec = j_rec + 1
            End Select

        End While

        '読み込みレコードが無い場合
        If j_rec <= 0 Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが<空白>です。 処理中止します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If

        ' Seek to position 1 rewinds to the start of the file. The first line is the 区分番号 record,
        ' and its Idata(4) is column 2 of the copied row, which is shown in the prompt.
        Seek(201, 1)
        Line_str = LineInput(201)

        ReDim Idata(Idata_max)
        Line_Analysis_IO(Line_str, Idata, Idata_max)

        Read_d = Idata(1)

        smsg = "< " & Idata(4) & " >を上書き貼付けます。よろしいですか？"

        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Any answer other than Yes, including Cancel or closing the dialog, stops the paste
        ' before anything is cleared.
        If ans <> MsgBoxResult.Yes Then
            ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If

        ' The clearing happens only after the user confirms. From this point the grids are
        ' refilled entirely from the file.
        Clr_Text(0)                                '各区分ｸﾘｱｰ

        ' The file is rewound again so the second pass also applies the 区分番号 record that was just
        ' read for the prompt.
        Seek(201, 1)

        While Not EOF(201)
            Line_str = LineInput(201)
            ReDim Idata(Idata_max)
            Line_Analysis_IO(Line_str, Idata, Idata_max)

            Read_d = Idata(1)
            Nyuryoku = Idata(2)

            Select Case Read_d

                Case "区分番号"
                    ' The row index comes from DataGrid1_Cell_Y, which CellEnter set. Columns 1 to
                    ' 6 take Idata(3) to Idata(8), and column 0 is left alone, so the target keeps
                    ' its own key. For example, copying row A1 onto row B2 keeps B2 as the key.
                    DataGridView1(1, DataGrid1_Cell_Y).Value = Idata(3)
                    DataGridView1(2, DataGrid1_Cell_Y).Value = Idata(4)
                    DataGridView1(3, DataGrid1_Cell_Y).Value = Idata(5)
                    DataGridView1(4, DataGrid1_Cell_Y).Value = Idata(6)
                    DataGridView1(5, DataGrid1_Cell_Y).Value = Idata(7)
                    DataGridView1(6, DataGrid1_Cell_Y).Value = Idata(8)

                Case "固定変数"
                    ' Each record appends a row and fills it at the running counter Ltn_g_r, so
                    ' the rows appear in file order.
                    DataGridView2.Rows.Add()
                    For Ltn = 0 To DaihenGrid_Col_n
                        DataGridView2(Ltn, Ltn_g_r).Value = Idata(Ltn + 2)
                    Next Ltn
                    Ltn_g_r = Ltn_g_r + 1

                Case "附帯"
                    Futai.Text = Idata(2)
                Case "拾い"
                    ' Rows here work the same way as in DataGridView2, using their own counter
                    ' Ltn_101_r and columns 0 to Grid101_Col_n.
                    DataGridView101.Rows.Add()
                    For Ltn = 0 To Grid101_Col_n
                        DataGridView101(Ltn, Ltn_101_r).Value = Idata(Ltn + 2)
                    Next
                    Ltn_101_r = Ltn_101_r + 1
            End Select

        End While

        FileClose(201)

        '固定変数グリット,"Splitter1"高さ
        If (koteihensuu_Area = True) And (DataGridView2.RowCount > 0) Then
            ' The splitter height grows by 20 pixels per row plus two rows of margin. For example,
            ' 3 rows gives (3 + 2) × 20 = 100.
            SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20            '2019 7/1
        End If

        ' Totals are recalculated once, after every pasted value is in place.
        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' 削除
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem.Click

        Dim Cut_Teki As String

        ' A negative Y means no cell is current, so there is no row to remove.
        If DataGridView1.CurrentCellAddress.Y < 0 Then                                                'カレント行が全行選択か
            smsg = "切取行が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Cut_Teki = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) & "  " & Trim(DataGridView1(1, DataGridView1.CurrentCellAddress.Y).Value)

        smsg = "< " & Cut_Teki & " >を切取ります。よろしいですか？"

        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes removes the row, and the uncommitted new row at the bottom is never removed. No
        ' and Cancel leave the grid as it was.
        If ans = MsgBoxResult.Yes AndAlso Not DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).IsNewRow Then
            DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y))                                     'カレント行を削除する
        ElseIf ans = MsgBoxResult.No Then
        End If
        ' Recalculation runs whatever the answer was.
        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' セルに入場時アクション（グリット内）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        ' These fields keep the position of the entered cell for later handlers. Paste writes into
        ' row DataGrid1_Cell_Y.
        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y
        ' The key as it stood on entry is kept, so CellEndEdit can tell an edited key from a new
        ' one.
        check_Top_no = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)

        If Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then   '区分Noがなければ グリットと関連テキストボックスをクリア
            Clr_Text("0")
        End If

        ' Entering the placeholder row also runs Clr_Text("1"), in addition to the blank-key
        ' clearing above, since that row's key is blank.
        If DataGridView1.CurrentRow.IsNewRow = True Then
            Clr_Text("1")
        End If

        ' Columns not listed keep whatever IME mode was set last.
        Select Case DataGrid1_Cell_X
            Case 0, 3, 4, 5                                                     'Top,間接部,間接部,面積
                DataGridView1.ImeMode = ImeMode.Off                             '英数入力  2019
            Case 2                                                              '名称
                DataGridView1.ImeMode = ImeMode.Hiragana                        'ひらがなモード
        End Select

        ' Manual_Kutai_Get loads data for the entered key only when the key is not blank.
        ' Top_select also gates editing in DataGridView2.
        Top_select = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)
        If Len(Trim(Top_select)) > 0 Then
            Manual_Kutai_Get(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value), "")
        End If

        ' Columns 6, 3 and 4 each tag master_Position with the grid and column before calling
        ' Set_List_master. Any other column leaves master_Position as it was.
        If DataGridView1.CurrentCellAddress.X = 6 Then                              'Col_Count =6
            master_Position = "1-6"
            Set_List_master()
            Exit Sub
        End If

        If DataGridView1.CurrentCellAddress.X = 3 Then                              'Col_Count =6
            master_Position = "1-3"
            Set_List_master()
            Exit Sub
        End If

        If DataGridView1.CurrentCellAddress.X = 4 Then                              'Col_Count =6
            master_Position = "1-4"
            Set_List_master()
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' セルアクション終了時（グリット内）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        Dim hh As Short
        ' Edit_On_New_Row can make the handler return before the checks below run.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub

        If DataGridView1.CurrentCellAddress.X = 0 Then                                              'カラムインデックス 0(Top No)入力チェック
            ' A blank key only produces a warning and clears check_Top_no. The row is kept and the
            ' colour and recalculation steps are skipped.
            If Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then      'データあるか
                ans = MessageBox.Show("区分番号が空白です <warning!>", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                check_Top_no = ""
                Exit Sub
            End If

            ' A key that was not blank when the cell was entered cannot be changed. The old value
            ' is written back. For example, entering "A1" and typing "A2" restores "A1".
            If Len(Trim(check_Top_no)) > 0 And Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If Trim(check_Top_no) <> Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) Then             'データあるか
                    ans = MessageBox.Show("既に入力済の区分番号は変更できません <warning! " & DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value = check_Top_no
                    Exit Sub
                End If
            End If

            Dim Row_n As Short
            Dim Dual_r As Boolean = False
            ' Each other row is compared after trimming, so " A1" matches "A1". On a duplicate,
            ' the new key is blanked, the dependent areas are cleared, and the first match ends
            ' the scan.
            For Row_n = 0 To DataGridView1.RowCount - 1
                If Row_n <> DataGridView1.CurrentCellAddress.Y Then
                    If Trim(DataGridView1(0, Row_n).Value) = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                        ans = MessageBox.Show("区分番号が重複しています <warning! " & DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value = ""
                        check_Top_no = ""
                        Clr_Text(0)
                        Exit For
                    End If
                End If
            Next
        Else
            '間接部＝面積なら、面積をコピーする。w 2019 4/12 

            If DataGridView1.CurrentCellAddress.X = 4 Then                              '間接部が入力された列か？
                If Len(Trim(DataGridView1(3, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                    ' Mid from position 1 with no length returns the whole value. The value of
                    ' column 3 is therefore copied into column 4 only when column 4 holds exactly
                    ' "*" and column 3 is not blank.
                    If Mid(DataGridView1(4, DataGridView1.CurrentCellAddress.Y).Value, 1) = "*" Then        '間接部が＊なら
                        DataGridView1(4, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1(3, DataGridView1.CurrentCellAddress.Y).Value  '間接部=面積（内容を転記）
                    End If
                End If
            End If
        End If

        '入力されたＴｏｐの名称が×（削除フラグ）ならスタイル　Backcolor  =LightGray
        If Mid(DataGridView1(2, DataGridView1.CurrentCellAddress.Y).Value, 1, 1) = "×" Then
            For hh = 0 To Grid1_Col_n
                DataGridView1(hh, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGray                                 '行全体
            Next hh
        Else
            For hh = 0 To Grid1_Col_n
                DataGridView1(hh, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.White                                 '行全体

            Next hh
            DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGreen                                     '区分のセル
            DataGridView1(5, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightCyan
        End If

        Calc_Keisan()
    End Sub

    ''' <summary>
    ''' 区分グリットの行番号表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Column index −1 is the row header. Only header cells of real rows are drawn here, and
        ' the column-header row (RowIndex −1) keeps its default painting.
        If (e.ColumnIndex < 0 And e.RowIndex >= 0) Then
            'セルの背景、境界線などを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描画する範囲を決定する
            Dim rect As Rectangle = e.CellBounds
            ' The text is inset by 2 pixels on each side so it does not touch the cell border. The
            ' number shown is RowIndex + 1, so the first row shows 1.
            rect.Inflate(-2, -2)

            '行番号を描画する
            '描画には TextRenderer.DrawText を使用している
            TextRenderer.DrawText(e.Graphics,
                (e.RowIndex + 1).ToString(),
                e.CellStyle.Font,
                rect,
                e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Marking the event handled stops the grid from painting the header again over the
            ' number.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 削除フラグのON_OFF
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub OnoffToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnoffToolStripMenuItem.Click

        Dim Ltn_n As Integer
        Dim Ltn_n1 As Integer

        ' Each selected row is toggled on its own. Rows whose column 2 is blank are skipped, so
        ' they can never be flagged.
        For Each itm As DataGridViewRow In DataGridView1.SelectedRows

            ' Making the row current first also raises CellEnter for it, which refreshes
            ' DataGrid1_Cell_Y and the other tracked fields before Put_data runs.
            DataGridView1.CurrentCell = DataGridView1(0, itm.Index)
            If Len(Trim(DataGridView1(2, itm.Index).Value)) > 0 Then                                          '2019 5/31
                If Mid(DataGridView1(2, itm.Index).Value, 1, 1) = "×" Then
                    ' Removing the flag drops the first character. For example, "×壁" becomes "壁",
                    ' and a value that is only "×" becomes empty.
                    If Len(Trim(DataGridView1(2, itm.Index).Value)) > 1 Then
                        DataGridView1(2, itm.Index).Value = Mid(DataGridView1(2, itm.Index).Value, 2)
                    Else
                        DataGridView1(2, itm.Index).Value = ""
                    End If
                    For Ltn_n = 0 To Grid1_Col_n
                        If Ltn_n = 0 Then
                            DataGridView1(Ltn_n, itm.Index).Style.BackColor = Color.LightGreen                                                                    'Col_Count =6
                        ElseIf Ltn_n = 5 Then
                            DataGridView1(Ltn_n, itm.Index).Style.BackColor = Color.LightCyan
                        Else
                            DataGridView1(Ltn_n, itm.Index).Style.BackColor = Color.White
                        End If
                    Next Ltn_n
                Else
                    ' Adding the flag puts × in front of the existing name and greys the whole
                    ' row, matching what CellEndEdit shows for a flagged row.
                    DataGridView1(2, itm.Index).Value = "×" & DataGridView1(2, itm.Index).Value
                    For Ltn_n1 = 0 To Grid1_Col_n
                        DataGridView1(Ltn_n1, itm.Index).Style.BackColor = Color.LightGray                                                                         '行全体
                    Next Ltn_n1
                End If
                Put_data()
            End If
        Next itm
    End Sub

    ''' <summary>
    ''' セル入場時のアクション
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DataGridView2_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        ' Mono enters the grid's first cell while it creates the window, before Load names the files.
        If Temp_Path_name_Header = "" Then Exit Sub

        ' The fixed-variable grid is editable only while a key is selected in DataGridView1. If
        ' not, the handler warns and leaves the cell fields unchanged.
        If Len(Trim(Top_select)) <= 0 Then
            smsg = "<Top No>が空白です"

            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Else
            DataGrid2_Cell_X = DataGridView2.CurrentCellAddress.X                                                               '2019 3/18
            DataGrid2_Cell_Y = DataGridView2.CurrentCellAddress.Y                                                               '2019 3/18

            Select Case DataGrid2_Cell_X
                Case 0 To 3
                    DataGridView2.ImeMode = ImeMode.Off                                            '英数入力  2004 6
            End Select

            ' The master list is emptied and master_Position reset on every entry, so only column
            ' 3 offers choices: "3", "切上0" and "切捨0".
            List_mas.Items.Clear()
            master_Position = ""

            If DataGrid2_Cell_X = 3 Then                                                                                    '2019 3/20
                List_mas.Items.Add("3")
                List_mas.Items.Add("切上0")
                List_mas.Items.Add("切捨0")
                master_Position = "2-3"
            End If
        End If

    End Sub

    ''' <summary>
    ''' セルアクション終了時（2段目）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DataGridView2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit


        ' The splitter is resized after each edit, in the same way as after a paste, so the grid
        ' height follows its row count: 20 pixels per row plus a 40 pixel margin.
        If (koteihensuu_Area = True) And (DataGridView2.RowCount > 0) Then
            SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20            '2019 7/1
        End If
        Calc_Keisan()
    End Sub

    ''' <summary>
    ''' 変数グリットの行番号表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DataGridView2_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting
        ' This draws the same 1-based row numbers in the row header as the DataGridView1 painting
        ' does.
        If (e.ColumnIndex < 0 And e.RowIndex >= 0) Then
            'セルの背景、境界線などを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描画する範囲を決定する
            Dim rect As Rectangle = e.CellBounds
            rect.Inflate(-2, -2)

            '行番号を描画する
            '描画には TextRenderer.DrawText を使用している
            TextRenderer.DrawText(e.Graphics,
                (e.RowIndex + 1).ToString(),
                e.CellStyle.Font,
                rect,
                e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Setting Handled stops the default header painting, which would otherwise hide the
            ' number.
            e.Handled = True
        End If
    End Sub

End Class
