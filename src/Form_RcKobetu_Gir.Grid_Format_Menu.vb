' Formats four grids for a building element form: the main grid, the 増打ち grid, the slab grid and
' the wall grid. It also gives the main grid a right-click menu to insert, copy, paste and cut
' rows. Copy serializes the current main-grid row, the beam and node text boxes, and the filled
' rows of the three sub-grids into Top_Copy_element_r.tmp, one labelled line per record with
' fields joined by Ele_k. Paste reads that file twice: once to check the labels, then to refill
' the controls after confirmation and Clr_Text("0"). It finishes with Put_Data. The two handlers
' share the file name and field positions, so the write order in copy and the Lstr indices in
' paste must change together.
Partial Public Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------------------
    '   Gridの表示形式設定
    '-----------------------------------------------------------------------------------------------
    Private Sub Set_DataGrid_Format()
        ' Every loop below runs up to an inclusive Col_n bound, so each grid needs at least Col_n
        ' + 1 columns or the indexer throws.
        Dim i As Short
        '--共通----------------------------------------------------
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '背景色
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen  'ヘッダー
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan

        '----------------------------------------------------
        For i = 0 To Grid1_Col_n
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable          'ソート不能
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    'ヘッダー中央揃え
        Next i
        '--増打ち--------------------------------------------------
        DataGridView_Gmas.Columns(1).DefaultCellStyle.BackColor = Color.LightGray           '背景色
        For i = 0 To Grid_Gmas_Col_n
            DataGridView_Gmas.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable                  'ソート不能
            DataGridView_Gmas.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    'ヘッダー中央揃え
            DataGridView_Gmas.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter    '横位置合わせ
        Next i

        '-------スラブ----------------------------------------------
        For i = 0 To Grid_Slb_Col_n
            DataGridView_Slb.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable          'ソート不能
            DataGridView_Slb.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    'ヘッダー中央揃え
        Next i
        ' The last slab column (index Grid_Slb_Col_n) is excluded here, so it keeps the grid's
        ' default cell alignment while its header is still centred.
        For i = 0 To Grid_Slb_Col_n - 1
            DataGridView_Slb.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '横位置合わせ
        Next i
        DataGridView_Slb.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow  '背景色
        DataGridView_Slb.Columns(5).DefaultCellStyle.BackColor = Color.LightYellow
        ' データグリットビューに列を追加する
        Dim comboCol As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn

        ' 選択肢の値をコンボボックスで設定するため、Itemsに追記
        comboCol.Items.Add(" ")  ' 値を追加
        comboCol.Items.Add("両側")  ' 値を追加
        comboCol.Items.Add("片側")  ' 値を追加
        ' Binding the combo to S_Column6 through DataPropertyName lets it take over the data of
        ' the text column it replaces; the " " item lets a blank value be shown and chosen.
        comboCol.DataPropertyName = "S_Column6"
        ' 置き換えを実施
        DataGridView_Slb.Columns.Insert(DataGridView_Slb.Columns("S_Column6").Index, comboCol)
        ' The combo is inserted at the old column's index before the old one is removed, so it
        ' ends up where S_Column6 was. The lookup by "S_Column6" finds the original column because
        ' the new one has no name yet.
        DataGridView_Slb.Columns.Remove("S_Column6")
        ' The name is given only after removal, so the two columns never share a name.
        comboCol.Name = "位置"
        DataGridView_Slb.Columns(5).Width = 70
        '-------壁------------------------------------------------
        For i = 0 To Grid_Wal_Col_n
            DataGridView_Wal.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable          'ソート不能
            DataGridView_Wal.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    'ヘッダー中央揃え
        Next i
        ' As with the slab grid, the last wall column keeps its default alignment.
        For i = 0 To Grid_Wal_Col_n - 1
            DataGridView_Wal.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '横位置合わせ
        Next i

        DataGridView_Wal.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow  '背景色

    End Sub

    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        ' MouseButtons.Left, Right and Middle are &H100000, &H200000 and &H400000, so integer
        ' division gives 1, 2 or 4. A right click yields 2.
        Dim Button As Short = eventArgs.Button \ &H100000          ' MOUSEﾎﾞﾀﾝ定数   Button/1048576
        ' Keys.Shift, Control and Alt are &H10000, &H20000 and &H40000, so this gives the
        ' VB6-style 1/2/4 modifier mask.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        ' Only the right button opens the menu; other buttons do nothing here.
        If Button = 2 Then
            'マウスの座標の取得
            Dim mp As System.Drawing.Point = System.Windows.Forms.Control.MousePosition
            ' マウスの座標を基にコンテキストメニュー表示
            ContextMenuStrip1.Show(mp)
        End If
    End Sub

    '--------------------------------------------------------------------
    '   コンテキストメニュー.行の追加   Row Index
    '--------------------------------------------------------------------
    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem.Click
        ' A blank row is inserted at the current row's index, pushing the current row down by one.
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
    End Sub

    '--------------------------------------------------------------------
    '   コンテキストメニュー.行のコピー
    '--------------------------------------------------------------------
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click

        Dim i As Short
        Dim mem_flag As Boolean
        Dim f_top0, f_top2 As String
        Dim sw1 As Short

        mem_flag = False
        ' Column 1 of the current row must hold text; Nothing or spaces trim to length 0 and stop
        ' the copy.
        If Len(Trim(CStr(DataGridView1(1, DataGridView1.CurrentCellAddress.Y).Value))) > 0 Then
            mem_flag = True
        End If
        If mem_flag = False Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが空白です。 処理中止。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '------------------------------------------------
        '   コピー元区分Noの取得と確認
        '------------------------------------------------
        DataGridview1_Copy_No = Trim(CStr(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value))
        If Len(Trim(DataGridview1_Copy_No)) <= 0 Then
            Exit Sub
        End If
        '------------------------------------------------
        '   コピー元の一時ファイルを複写
        '------------------------------------------------
        f_top0 = Data_Dir & "\Temp" & Taitol & "_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
        f_top2 = Data_Dir & "\Temp\" & "Top_Copy_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
        ' The per-number temp file is duplicated only when it exists and is non-empty; otherwise
        ' copying continues without it.
        If Len(Dir(f_top0, FileAttribute.Normal)) > 0 Then
            If FileLen(f_top0) > 0 Then
                FileCopy(f_top0, f_top2)
            End If
        End If
        '------------------------------------------------
        '   Gridデータの書込み　Top_Copy_element_r.tmp
        '------------------------------------------------
        Dim f_t1, g_temp, g_Temp_mem As String

        ' This is a relative path resolved against the current directory, so paste finds it only
        ' if the directory is unchanged.
        f_t1 = "Top_Copy_element_r.tmp"
        ' Every line starts with the copy number and separator, then a label. Paste reads the
        ' label back as Lstr(1) and the data from Lstr(2) on.
        g_temp = Trim(CStr(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) & Ele_k
        g_Temp_mem = ""
        ' OpenMode.Output truncates any earlier copy file.
        FileOpen(11, f_t1, OpenMode.Output)
        If Len(Trim(CStr(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value))) <= 0 Then
            Exit Sub
        End If
        '  区分番号
        g_Temp_mem = g_temp & "区分番号"
        ' Cells 0 to Grid1_Col_n follow the label, so cell k lands at field k+2. For example, cell
        ' 2 becomes Lstr(4), the value paste shows in its confirmation.
        For i = 0 To Grid1_Col_n
            g_Temp_mem = g_Temp_mem & Ele_k & DataGridView1(i, DataGridView1.CurrentCellAddress.Y).Value
        Next i
        PrintLine(11, g_Temp_mem)
        '  梁配置
        g_Temp_mem = g_temp & "梁配置"
        ' This order (calc, hou, gfu, glv, inam, spn, jnam) must match paste's reads of Lstr(2) to
        ' Lstr(8).
        g_Temp_mem = g_Temp_mem & Ele_k & Combo_calc.Text & Ele_k & Combo_hou.Text
        g_Temp_mem = g_Temp_mem & Ele_k & gfu.Text & Ele_k & glv.Text & Ele_k & inam.Text & Ele_k & spn.Text & Ele_k & jnam.Text
        PrintLine(11, g_Temp_mem)
        '  節点配置
        g_Temp_mem = g_temp & "節点配置"
        ' The node line carries 23 values in a fixed order, read back by paste as Lstr(2) to
        ' Lstr(24).
        g_Temp_mem = g_Temp_mem & Ele_k & cfuLu.Text & Ele_k & cfuRu.Text
        g_Temp_mem = g_Temp_mem & Ele_k & gfuL.Text & Ele_k & gfuR.Text & Ele_k & glvL.Text & Ele_k & glvR.Text
        g_Temp_mem = g_Temp_mem & Ele_k & cfuLd.Text & Ele_k & cfuRd.Text & Ele_k & cyoL.Text & Ele_k & cyoR.Text
        g_Temp_mem = g_Temp_mem & Ele_k & croL.Text & Ele_k & croR.Text & Ele_k & cwL.Text & Ele_k & uch.Text & Ele_k & cwR.Text
        g_Temp_mem = g_Temp_mem & Ele_k & ffuL.Text & Ele_k & ffuR.Text & Ele_k & flvL.Text & Ele_k & flvR.Text
        g_Temp_mem = g_Temp_mem & Ele_k & fyoL.Text & Ele_k & fyoR.Text & Ele_k & froL.Text & Ele_k & froR.Text
        PrintLine(11, g_Temp_mem)

        '  増打ち配置
        For i = 0 To DataGridView_Gmas.RowCount - 1   '行　Y
            ' A 増打ち row is written only when its column 0 has text; paste repeats this check on
            ' Lstr(2), the same column.
            If Len(Trim(CStr(DataGridView_Gmas(0, i).Value))) > 0 Then
                g_Temp_mem = g_temp & "増打ち配置"
                For sw1 = 0 To Grid_Gmas_Col_n
                    g_Temp_mem = g_Temp_mem & Ele_k & DataGridView_Gmas(sw1, i).Value
                Next sw1
                PrintLine(11, g_Temp_mem)
            End If
        Next i
        '  スラブ配置
        For i = 0 To DataGridView_Slb.RowCount - 1   '行　Y
            ' Slab and wall rows are written when column 1 or 2 has a value. Paste checks Lstr(3)
            ' and Lstr(4) again before adding a row.
            If Len(Trim(CStr(DataGridView_Slb(1, i).Value))) > 0 Or Len(Trim(CStr(DataGridView_Slb(2, i).Value))) > 0 Then
                g_Temp_mem = g_temp & "スラブ配置"
                For sw1 = 0 To Grid_Slb_Col_n
                    g_Temp_mem = g_Temp_mem & Ele_k & DataGridView_Slb(sw1, i).Value
                Next sw1
                PrintLine(11, g_Temp_mem)
            End If
        Next i

        '  壁配置
        For i = 0 To DataGridView_Wal.RowCount - 1   '行　Y
            If Len(Trim(CStr(DataGridView_Wal(1, i).Value))) > 0 Or Len(Trim(CStr(DataGridView_Wal(2, i).Value))) > 0 Then
                g_Temp_mem = g_temp & "壁配置"
                For sw1 = 0 To Grid_Wal_Col_n
                    g_Temp_mem = g_Temp_mem & Ele_k & DataGridView_Wal(sw1, i).Value
                Next sw1
                PrintLine(11, g_Temp_mem)
            End If
        Next i
        ' The copy file is closed only after all sections are written; paste expects them in this
        ' order.
        FileClose(11)
    End Sub

    '--------------------------------------------------------------------
    '   コンテキストメニュー.行の貼付け
    '--------------------------------------------------------------------
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click
        ' OrElse short-circuits, so row index -1 (no current cell) is never used to index the
        ' grid.
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim f_t1 As String
        f_t1 = "Top_Copy_element_r.tmp"
        ' Dir returns an empty string when the file is not in the current directory.
        If Len(Dir(f_t1, FileAttribute.Normal)) <= 0 Then
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If FileLen(f_t1) <= 0 Then
            smsg = "コピー元がサイズｾﾞﾛです。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim Nn As Short
        Dim Lstr() As Object
        Dim Line1, strs, Line_Top As String
        Dim j As Short, ii As Integer
        Dim ii2, ii3, ii4, ii5, ii6 As Integer

        FileOpen(201, f_t1, OpenMode.Input)
        '------------------------------------
        '   labelライン有をチェック
        '------------------------------------
        Nn = 40
        ReDim Lstr(Nn)
        Line1 = "" : strs = "" : Line_Top = ""
        ii = 0 : ii2 = 0 : ii3 = 0 : ii4 = 0 : ii5 = 0 : ii6 = 0
        Do Until EOF(201)  'Until   End Of File      
            Line1 = LineInput(201)
            ' Re-dimensioning for each line clears the previous line's fields, so a short line
            ' cannot inherit stale values.
            ReDim Lstr(Nn)
            Call Line_Analysis_IO(Line1, Lstr, Nn)
            strs = Lstr(1)
            ' The first pass only counts lines labelled 区分番号 or 梁配置; both branches add one to ii6,
            ' and all other labels are skipped.
            If strs <> "区分番号" Then
                If strs = "梁配置" Then
                    GoTo NEXT0
                Else
                    Continue Do
                End If
            End If
            ii6 = ii6 + 1
            Continue Do
NEXT0:
            ii6 = ii6 + 1
        Loop
        '----------------------------------------------------
        '   所定の labelデータが無い場合
        '----------------------------------------------------
        If ii6 < 2 Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが<空白>です。 処理中止します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            GoTo Exit_
        End If
        '----------------------------
        '   貼付け実行確認
        '----------------------------
        Seek(201, 1)
        Line1 = LineInput(201)
        ReDim Lstr(Nn)
        Call Line_Analysis_IO(Line1, Lstr, Nn)
        strs = Lstr(1)
        smsg = "< " & Lstr(4) & " >を上書き貼付けます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Both No and Cancel abort before anything on the form is changed.
        If ans <> MsgBoxResult.Yes Then
            ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            GoTo Exit_
        End If
        '----------------------------
        '   データの貼付け
        '----------------------------
        Call Clr_Text("0")
        ' The file is rewound a second time for the actual fill pass.
        Seek(201, 1)
        Do Until EOF(201)  'Until   End Of File      
            Line1 = LineInput(201)
            ReDim Lstr(Nn)
            Call Line_Analysis_IO(Line1, Lstr, Nn)
            strs = Lstr(1)
            Line_Top = Lstr(2)
            ' Each label jumps to its own block, and unknown labels are skipped. Every block ends
            ' with Continue Do, so the blocks never fall into one another.
            If strs <> "区分番号" Then
                If strs = "梁配置" Then
                    GoTo NEXT1
                End If
                If strs = "節点配置" Then
                    GoTo NEXT2
                End If
                If strs = "増打ち配置" Then
                    GoTo NEXT3
                End If
                If strs = "スラブ配置" Then
                    GoTo NEXT4
                End If
                If strs = "壁配置" Then
                    GoTo NEXT5
                Else
                    Continue Do
                End If
            End If
            '  区分番号
            For j = 1 To Grid1_Col_n
                DataGridView1(j, DataGrid1_Cell_Y).Value = Lstr(j + 2)
            Next j
            ' gfu first gets copied cell 1. The 梁配置 line comes later in the file, so its Lstr(4)
            ' then replaces this value.
            gfu.Text = Lstr(3)

            Continue Do
NEXT1:
            '  梁配置
            Combo_calc.Text = Lstr(2)
            Combo_hou.Text = Lstr(3)
            gfu.Text = Lstr(4) : glv.Text = Lstr(5) : inam.Text = Lstr(6) : spn.Text = Lstr(7) : jnam.Text = Lstr(8)

            Continue Do
NEXT2:
            '   節点配置
            cfuLu.Text = Lstr(2) : cfuRu.Text = Lstr(3)
            gfuL.Text = Lstr(4) : gfuR.Text = Lstr(5) : glvL.Text = Lstr(6) : glvR.Text = Lstr(7)
            cfuLd.Text = Lstr(8) : cfuRd.Text = Lstr(9) : cyoL.Text = Lstr(10) : cyoR.Text = Lstr(11)
            croL.Text = Lstr(12) : croR.Text = Lstr(13) : cwL.Text = Lstr(14) : uch.Text = Lstr(15) : cwR.Text = Lstr(16)
            ffuL.Text = Lstr(17) : ffuR.Text = Lstr(18) : flvL.Text = Lstr(19) : flvR.Text = Lstr(20)
            fyoL.Text = Lstr(21) : fyoR.Text = Lstr(22) : froL.Text = Lstr(23) : froR.Text = Lstr(24)
            Continue Do
' ii, ii4 and ii5 are separate row counters for the 増打ち, slab and wall grids. Each starts at 0 and
' advances only when a row is added.
NEXT3:
            '   増打ち配置
            If Len(Trim(CStr(Lstr(2)))) > 0 Then
                DataGridView_Gmas.Rows.Add()
                For j = 0 To Grid_Gmas_Col_n
                    DataGridView_Gmas(j, ii).Value = Lstr(j + 2)
                Next j
                ii = ii + 1
            End If
            Continue Do
NEXT4:
            '   スラブ配置
            If Len(Trim(CStr(Lstr(3)))) > 0 Or Len(Trim(CStr(Lstr(4)))) > 0 Then
                DataGridView_Slb.Rows.Add()
                For j = 0 To Grid_Slb_Col_n
                    DataGridView_Slb(j, ii4).Value = Lstr(j + 2)
                Next j
                ii4 = ii4 + 1
            End If

            Continue Do
NEXT5:
            '   壁配置
            If Len(Trim(CStr(Lstr(3)))) > 0 Or Len(Trim(CStr(Lstr(4)))) > 0 Then
                DataGridView_Wal.Rows.Add()
                For j = 0 To Grid_Wal_Col_n
                    DataGridView_Wal(j, ii5).Value = Lstr(j + 2)
                Next j
                ii5 = ii5 + 1
            End If
        Loop
        ' The input file is closed before Put_Data so the display refresh runs with the file
        ' released.
        FileClose(201)
        '----------------------------------
        '貼付けGridの表示 
        '----------------------------------
        Call Put_Data()
        Exit Sub
Exit_:
    End Sub

    '--------------------------------------------------------------------
    '   コンテキストメニュー.行の切取り  
    '--------------------------------------------------------------------
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim Ret As String
        ' The uncommitted new row cannot be removed from a DataGridView, so it is rejected along
        ' with the no-current-row case.
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).IsNewRow Then
            smsg = "切取行が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The prompt shows columns 0 and 1 of the row about to be removed.
        Ret = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) & "  " & Trim(DataGridView1(1, DataGridView1.CurrentCellAddress.Y).Value)
        smsg = "< " & Ret & " >を切取ります。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes removes the row; No and Cancel skip removal, but Put_Data still runs
        ' afterwards.
        If ans = MsgBoxResult.Yes Then
            '   切取実行　
            DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y))
        ElseIf ans = MsgBoxResult.No Then
            '   処理無し  
        End If
        '   確認
        Call Put_Data()
    End Sub


End Class
