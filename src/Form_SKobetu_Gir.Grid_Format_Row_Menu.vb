' Formats the form's two grids and runs a right-click menu on the main grid that inserts, copies,
' pastes, cuts and switches rows on or off. Copy writes the current row, the beam-setting controls
' and each DataGridView101 row with any non-blank cell into Top_Copy_element_r.tmp, one tagged
' line per section joined by Ele_k; it also copies the row's own temp data file. Paste reads that
' file twice: first to count section tags, then, after confirmation and Clr_Text, to refill
' controls and grids by tag. The field order written by copy must match the InPt indexes read by
' paste. Paste, cut and toggle all finish by calling Put_Data.
Partial Public Class Form_SKobetu_Gir
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Alignment and colour setup for both grids; every column index used here must exist, so call
    ''' it only after the columns are created.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        With DataGridView1
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen

            .Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
            .Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
            .Columns(5).DefaultCellStyle.BackColor = Color.LightCyan

            Dim Col_no As Short
            ' The loop runs to Grid1_Col_n inclusive, so Grid1_Col_n must be the last column
            ' index, not the column count, or Columns() goes out of range.
            For Col_no = 0 To Grid1_Col_n
                .Columns(Col_no).SortMode = DataGridViewColumnSortMode.NotSortable  '並べ替え禁止
                .Columns(Col_no).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
        End With
        With DataGridView101
            Dim Col_no As Short
            For Col_no = 0 To Grid101_Col_n
                .Columns(Col_no).SortMode = DataGridViewColumnSortMode.NotSortable  '並べ替え禁止
                .Columns(Col_no).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '座屈
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '塗装有無
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '塗装面積
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '目切込量
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '目切の有無


            .ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon
            ' These colours are also hard-coded elsewhere; keep them in step with any change here.
            .Columns(1).DefaultCellStyle.BackColor = Color.LightGreen '座屈長さ
            .Columns(2).DefaultCellStyle.BackColor = Color.LightCyan '座屈長さ
            .Columns(6).DefaultCellStyle.BackColor = Color.LightYellow '座屈
            .Columns(8).DefaultCellStyle.BackColor = Color.LightCyan
            .Columns(9).DefaultCellStyle.BackColor = Color.LightYellow '塗装面積
            .Columns(10).DefaultCellStyle.BackColor = Color.LightYellow '左目切込量
        End With
    End Sub

    Private Sub DataGridView1_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        ' MouseButtons flags sit in the high bits, so integer division by &H100000 maps Left
        ' (&H100000) to 1, Right (&H200000) to 2 and Middle (&H400000) to 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then 'マウスの右ボタンをクリックした場合
            ' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show(Point)
            ' expects, so the menu opens at the pointer.
            Dim p As Point = MousePosition
            ContextMenuStrip1.Show(p)
        End If

    End Sub


    '追加
    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem.Click
        ' Inserts a blank row at the current row's index and pushes the current row down; this
        ' needs a current cell.
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
    End Sub

    '一時ファイルのコピー
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        Dim row As Short, col As Short
        Dim dat_Ok As Boolean = False
        ' Column 1 of the current row must be non-blank before anything is copied; column 0, the
        ' section number, is checked separately below.
        If Len(Trim(DataGridView1(1, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
            dat_Ok = True
        End If
        If dat_Ok = False Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが空白です。 処理中止。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Stored in the shared field so the section number of the copy source stays available
        ' after this handler ends.
        DataGridview1_Copy_No = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)


        If Len(Trim(DataGridview1_Copy_No)) <= 0 Then Exit Sub
        Dim Fnam_damp, Fnam_copy, file_nam_r, file_nam_w, buf_txt As String

        ' Set_Ident_Code turns the section number into the file-name part; the per-row data file
        ' is copied only when Dir finds it and its length is above zero.
        Fnam_damp = Data_Dir & "\Temp" & Taitol & "_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp" '-----データが保存されているファイル
        Fnam_copy = Data_Dir & "\Temp" & "\" & "Top_Copy_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp" '------コピーファイル

        'データファイルが存在していて、サイズがあれば”コピー”をする
        If Len(Dir(Fnam_damp, FileAttribute.Normal)) > 0 Then
            If FileLen(Fnam_damp) > 0 Then 'サイズ.>0
                FileCopy(Fnam_damp, Fnam_copy)
            End If
        End If


        '梁配置、継手、部材長、仕口、支点、オプション
        file_nam_r = "Top_Copy_element_r.tmp"
        ' Every output line starts with the section number and Ele_k, then a tag. The paste
        ' handler reads field 1 as the tag and field k+2 as the k-th value. For example, row "A1"
        ' gives "A1", Ele_k, "区分番号", Ele_k, col0, Ele_k, col1, and so on.
        Dim yuka_id_no As String = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Dim prt_mesage As String = ""

        Dim col_num As Short
        ' Output mode truncates the file, so each copy replaces the previous clipboard contents.
        FileOpen(11, file_nam_r, OpenMode.Output)
        If Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then Exit Sub
        prt_mesage = yuka_id_no & "区分番号"
        ' The header line carries every column 0..Grid1_Col_n of the current row; paste restores
        ' columns 1 onward from it.
        For col_num = 0 To Grid1_Col_n
            prt_mesage = prt_mesage & Ele_k & DataGridView1(col_num, DataGridView1.CurrentCellAddress.Y).Value
        Next
        PrintLine(11, prt_mesage)


        '梁配置
        prt_mesage = yuka_id_no & "梁配置"
        ' Field order matters: paste maps Combo_calc to InPt(2) through spn_siki at InPt(10).
        prt_mesage = prt_mesage & Ele_k & Combo_calc.Text & Ele_k & Combo_hou.Text & Ele_k & Combo_pos.Text & Ele_k & Combo_yoko.Text
        prt_mesage = prt_mesage & Ele_k & gfu.Text & Ele_k & inam.Text & Ele_k & spnl.Text & Ele_k & jnam.Text & Ele_k & spn_siki.Text
        PrintLine(11, prt_mesage)

        '継手
        prt_mesage = yuka_id_no & "梁継手"
        ' Paste expects jntL, jntR, jntlL, jntlR, Combo_jntL, Combo_jntR at InPt(2)..InPt(7).
        prt_mesage = prt_mesage & Ele_k & jntL.Text & Ele_k & jntR.Text
        prt_mesage = prt_mesage & Ele_k & jntlL.Text & Ele_k & jntlR.Text
        prt_mesage = prt_mesage & Ele_k & Combo_jntL.Text & Ele_k & Combo_jntR.Text
        PrintLine(11, prt_mesage)

        '部材長
        prt_mesage = yuka_id_no & "梁部材長"
        prt_mesage = prt_mesage & Ele_k & Edge_il.Text & Ele_k & Center_l.Text & Ele_k & Edge_jl.Text
        PrintLine(11, prt_mesage)

        '仕口
        prt_mesage = yuka_id_no & "梁仕口"
        prt_mesage = prt_mesage & Ele_k & sigL.Text & Ele_k & sigR.Text
        prt_mesage = prt_mesage & Ele_k & Combo_sigL.Text & Ele_k & Combo_sigR.Text
        PrintLine(11, prt_mesage)

        '支点
        prt_mesage = yuka_id_no & "支点配置"
        prt_mesage = prt_mesage & Ele_k & cfuL.Text & Ele_k & cyoL.Text & Ele_k & croL.Text
        prt_mesage = prt_mesage & Ele_k & cfuR.Text & Ele_k & cyoR.Text & Ele_k & croR.Text
        PrintLine(11, prt_mesage)

        '「オプション」
        prt_mesage = yuka_id_no & "オプション"
        ' The 16 values here land at InPt(2)..InPt(16) on paste, so an added control needs a
        ' matching line there.
        prt_mesage = prt_mesage & Ele_k & jnt_nL.Text & Ele_k & jnt_nR.Text
        prt_mesage = prt_mesage & Ele_k & You_Fu_i.Text & Ele_k & You_Fd_i.Text & Ele_k & You_W_i.Text
        prt_mesage = prt_mesage & Ele_k & You_Fu_j.Text & Ele_k & You_Fd_j.Text & Ele_k & You_W_j.Text
        prt_mesage = prt_mesage & Ele_k & sabi_Kom.Text & Ele_k & sabi_Pos.Text
        prt_mesage = prt_mesage & Ele_k & taika_Kom.Text & Ele_k & taika_Pos.Text & Ele_k & taika_Clr.Text & Ele_k & taika_Ten.Text
        prt_mesage = prt_mesage & Ele_k & mekki_Kom.Text

        PrintLine(11, prt_mesage)

        ' ------------------------------------　2017/02/07　-------------------
        '「手計算」
        For row = 0 To (DataGridView101.RowCount - 1)


            prt_mesage = yuka_id_no & "手計算"
            Dim dat_Ok2 As Boolean = False
            ' A row is written only if at least one cell has non-blank text; the scan stops at the
            ' first one found.
            For col_num = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101(col_num, row).Value)) > 0 Then
                    dat_Ok2 = True
                    Exit For
                End If
            Next
            ' The empty branch skips all-blank rows, so only rows with content produce 手計算 lines.
            If dat_Ok2 = False Then
            Else
                For col_num = 0 To Grid101_Col_n
                    prt_mesage = prt_mesage & Ele_k & DataGridView101(col_num, row).Value
                Next
                PrintLine(11, prt_mesage)

            End If
        Next
        FileClose(11)

    End Sub

    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim InPt() As Object
        Dim file_name As String

        ' OrElse short-circuits, so when no row is current (Y = -1) the cell lookup is never
        ' attempted.
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        file_name = "Top_Copy_element_r.tmp"

        ' Dir returns an empty string when the file is absent, so a length of zero means nothing
        ' has been copied yet.
        If Len(Dir(file_name, FileAttribute.Normal)) <= 0 Then
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If FileLen(file_name) <= 0 Then
            smsg = "コピー元がサイズｾﾞﾛです。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        FileOpen(201, file_name, OpenMode.Input)
        Dim IoMax, IoIdx As Short
        Dim Line_Data, InP_Loc, Load_Kbn As String


        ' InPt is re-dimensioned to 0..40 before each parse so that fields from a longer previous
        ' line do not carry over. The highest fixed index used is 16, and 手計算 lines need
        ' Grid101_Col_n + 2 to stay within 40.
        IoMax = 40
        ReDim InPt(IoMax)
        Line_Data = ""
        InP_Loc = ""
        Load_Kbn = ""

        Dim row As Integer = 0
        Dim loc_cnt As Integer = 0
        ' First pass only counts 区分番号 and 梁配置 lines. Fewer than two in total means the file lacks
        ' the header or the beam section, and the paste is abandoned.
        Do Until EOF(201)
            Line_Data = LineInput(201)
            ReDim InPt(IoMax)
            Line_Analysis_IO(Line_Data, InPt, IoMax)
            InP_Loc = InPt(1)
            Select Case InP_Loc '区分
                Case "区分番号"
                    loc_cnt = loc_cnt + 1 '区分の数
                Case "梁配置"
                    loc_cnt = loc_cnt + 1 '梁配置の数
            End Select
        Loop
        If loc_cnt < 2 Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが<空白>です。 処理中止します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If

        ' Rewinds to byte 1 so the first line can be read again for the confirmation prompt.
        Seek(201, 1)

        Line_Data = LineInput(201)
        ReDim InPt(IoMax)
        Line_Analysis_IO(Line_Data, InPt, IoMax)
        InP_Loc = InPt(1)
        ' Under the copy layout, InPt(4) is column 2 of the source row; it names what will be
        ' pasted.
        smsg = "< " & InPt(4) & " >を上書き貼付けます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Both No and Cancel abort; only Yes continues to clearing and loading.
        If ans <> vbYes Then
            ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If

        Clr_Text("0")
        ' Clr_Text runs first, then the file is rewound again for the full load pass.
        Seek(201, 1)

        Do Until EOF(201)
            Line_Data = LineInput(201)
            ReDim InPt(IoMax)
            Line_Analysis_IO(Line_Data, InPt, IoMax)
            InP_Loc = InPt(1)
            Load_Kbn = InPt(2)
            Select Case InP_Loc '区分

                Case "区分番号"
                    ' Starts at column 1, so the target row keeps its own section number in column
                    ' 0 while columns 1..Grid1_Col_n come from InPt(3) onward. The row written is
                    ' DataGrid1_Cell_Y, which must already point at the target row.
                    For IoIdx = 1 To Grid1_Col_n
                        DataGridView1(IoIdx, DataGrid1_Cell_Y).Value = InPt(IoIdx + 2)
                    Next
                    ' This is overwritten by the 梁配置 line's InPt(6), because copy writes that line
                    ' after the header.
                    gfu.Text = InPt(3)


                Case "梁配置"
                    Combo_calc.Text = InPt(2)
                    Combo_hou.Text = InPt(3)
                    Combo_pos.Text = InPt(4)
                    Combo_yoko.Text = InPt(5)
                    gfu.Text = InPt(6)
                    inam.Text = InPt(7)
                    spnl.Text = InPt(8)
                    jnam.Text = InPt(9)
                    spn_siki.Text = InPt(10)
                Case "梁継手"
                    jntL.Text = InPt(2)
                    jntR.Text = InPt(3)
                    jntlL.Text = InPt(4)
                    jntlR.Text = InPt(5)
                    Combo_jntL.Text = InPt(6)
                    Combo_jntR.Text = InPt(7)

                Case "梁部材長"
                    Edge_il.Text = InPt(2)
                    Center_l.Text = InPt(3)
                    Edge_jl.Text = InPt(4)


                Case "梁仕口"
                    sigL.Text = InPt(2)
                    sigR.Text = InPt(3)
                    Combo_sigL.Text = InPt(4)
                    Combo_sigR.Text = InPt(5)


                Case "支点配置"
                    cfuL.Text = InPt(2)
                    cyoL.Text = InPt(3)
                    croL.Text = InPt(4)
                    cfuR.Text = InPt(5)
                    cyoR.Text = InPt(6)
                    croR.Text = InPt(7)


                Case "オプション"
                    jnt_nL.Text = InPt(2)
                    jnt_nR.Text = InPt(3)
                    You_Fu_i.Text = InPt(4)
                    You_Fd_i.Text = InPt(5)
                    You_W_i.Text = InPt(6)
                    You_Fu_j.Text = InPt(7)
                    You_Fd_j.Text = InPt(8)
                    You_W_j.Text = InPt(9)

                    sabi_Kom.Text = InPt(10)
                    sabi_Pos.Text = InPt(11)
                    taika_Kom.Text = InPt(12)
                    taika_Pos.Text = InPt(13)
                    taika_Clr.Text = InPt(14)
                    taika_Ten.Text = InPt(15)
                    mekki_Kom.Text = InPt(16)

                Case "手計算"
                    ' Each 手計算 line adds a row, and the counter starts at 0, so the first such
                    ' line fills row 0, the next row 1, and so on.
                    DataGridView101.Rows.Add()
                    For IoIdx = 0 To Grid101_Col_n
                        DataGridView101(IoIdx, row).Value = InPt(IoIdx + 2)
                    Next
                    row = row + 1
            End Select
        Loop
        FileClose(201)
        ' Put_Data runs after all fields are loaded, so it sees the complete pasted state.
        Put_Data()


    End Sub

    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim DelLnam As String
        If DataGridView1.CurrentCellAddress.Y < 0 Then '切取行が無い場合
            smsg = "切取行が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The prompt shows columns 0 and 1 of the row joined by two spaces.
            DelLnam = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) & "  " & Trim(DataGridView1(1, DataGridView1.CurrentCellAddress.Y).Value)
            smsg = "< " & DelLnam & " >を切取ります。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' The grid's uncommitted new row cannot be removed, so Yes on that row removes
            ' nothing. Put_Data still runs after any answer.
            If ans = vbYes AndAlso Not DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).IsNewRow Then
                DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y))
            ElseIf ans = vbNo Then
            End If
            Put_Data()
        End If
    End Sub

    Private Sub OnoffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnoffToolStripMenuItem.Click
        Dim DR As DataGridViewRow, row As Integer
        ' Only selected rows with non-blank column 2 are switched. A leading "×" in column 2 marks
        ' a row as off; toggling adds it or strips it.
        For Each DR In DataGridView1.SelectedRows
            ' The current cell is moved to each row before that row's Put_Data call below.
            DataGridView1.CurrentCell = DataGridView1(0, DR.Index) '選択セルをクリックする
            If Len(Trim(DataGridView1(2, DR.Index).Value)) > 0 Then
                If Mid(DataGridView1(2, DR.Index).Value, 1, 1) = "×" Then
                    ' Example: "×ABC" becomes "ABC". A bare "×" (trimmed length 1) becomes an
                    ' empty string rather than a Mid call on a single character.
                    If Len(Trim(DataGridView1(2, DR.Index).Value)) > 1 Then
                        DataGridView1(2, DR.Index).Value = Mid(DataGridView1(2, DR.Index).Value, 2)
                    Else
                        DataGridView1(2, DR.Index).Value = ""
                    End If
                    ' Restores the column colours set in Set_DataGrid_Format: 0 green, 1 yellow, 5
                    ' cyan, all others white.
                    For col = 0 To Grid1_Col_n
                        If col = 0 Then
                            DataGridView1(col, DR.Index).Style.BackColor = Color.LightGreen
                        ElseIf col = 1 Then
                            DataGridView1(col, DR.Index).Style.BackColor = Color.LightYellow
                        ElseIf col = 5 Then
                            DataGridView1(col, DR.Index).Style.BackColor = Color.LightCyan
                        Else
                            DataGridView1(col, DR.Index).Style.BackColor = Color.White
                        End If
                    Next
                Else
                    DataGridView1(2, DR.Index).Value = "×" & DataGridView1(2, DR.Index).Value
                    ' A row switched off is shaded light gray across every column.
                    For col = 0 To Grid1_Col_n
                        DataGridView1(col, DR.Index).Style.BackColor = Color.LightGray
                    Next
                End If
                Put_Data()
            End If
        Next

    End Sub

End Class
