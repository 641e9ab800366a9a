' Handles the grid's context-menu commands and cell events on this form. Paste reads a saved
' record from a temporary text file over the current row and its side text boxes, and cut removes
' the current row. On/Off toggles rows between normal and "×"-marked grey, and a painting hook
' draws row numbers. Form-level state links the events: CellEnter records the row position and the
' key held on entry (DataGrid1_Cell_Y, check_Top_no), and paste and CellEndEdit read them later.
' Most handlers finish by calling Put_Data.
Option Strict Off
Option Explicit On
Partial Public Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form

#Region " Event "

    '***********************************************************
    '*　イベント　：貼り付け
    '*　備考　　　：切取ったデー゙ターを貼り付ける
    '***********************************************************
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim fname As String
        Dim nn As Short
        Dim tok(20) As Object
        Dim Wstr1 As String, Wstr2 As String, wkey As String
        Dim i As Short
        Dim ush As Integer, p_hane_L As Integer, p_hane_U As Integer, kaid As Integer
        Dim Wk_code As Integer

        'コピー用切取データを上書貼付

        '貼付現状態を確認
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '切取一時データがあるかを確認
        fname = "Top_Copy_element_r.tmp"
        ' Dir is given a bare file name, so the temporary file is looked up relative to the
        ' process's current directory.
        If Len(Dir(fname)) <= 0 Then
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        '***一時データの内容が不正なケースの処理***
        'コピーデーターを読込
        If FileLen(fname) <= 0 Then
            smsg = "コピー元がサイズｾﾞﾛです。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'データチェック
        FileOpen(201, fname, OpenMode.Input)
        nn = 20
        ReDim tok(nn)
        Wstr1 = "" : wkey = "" : Wstr2 = ""
        ush = 0 : p_hane_L = 0 : p_hane_U = 0 : kaid = 0 : Wk_code = 0
        ' First pass only counts lines keyed 区分番号 or 柱配置; other keys jump straight to J1000
        ' without counting.
        Do Until EOF(201)
            Wstr1 = LineInput(201)
            ReDim tok(nn)
            Call Line_Analysis_IO(Wstr1, tok, nn)
            wkey = tok(1) 'キー項目
            If wkey = "区分番号" Then Wk_code = Wk_code + 1 : GoTo J1000
            If wkey <> "柱配置" Then GoTo J1000
            Wk_code = Wk_code + 1
J1000:
        Loop
        ' A file with one 区分番号 line and one 柱配置 line gives Wk_code = 2 and passes; a file holding
        ' only the 区分番号 line gives 1 and is rejected.
        If Wk_code < 2 Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが<空白>です。 処理中止します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If
        ' Rewinds to the start so the next LineInput rereads the first record, which is expected
        ' to be the 区分番号 line whose tok(4) names the data in the prompt.
        Seek(201, 1) '←ポインタを１行目へ

        '***存在チェック***
        Wstr1 = LineInput(201)
        ReDim tok(nn)
        Call Line_Analysis_IO(Wstr1, tok, nn)
        wkey = tok(1) 'キー項目
        smsg = "< " & tok(4) & " >を上書き貼付けます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes continues; No and Cancel both abort and close the file.
        If ans <> MsgBoxResult.Yes Then
            ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Exit Sub
        End If

        'クリア
        Call Clr_Text(0)

        '△ポインターを１行目へ
        Seek(201, 1)
        ' Second pass applies each record by its key; keys that match no Case are skipped without
        ' error.
        Do Until EOF(201)
            Wstr1 = LineInput(201)
            ReDim tok(nn)
            Call Line_Analysis_IO(Wstr1, tok, nn)
            wkey = tok(1)
            Wstr2 = tok(2) '空白のケースあり
            Select Case wkey
                Case "区分番号"
                    ' Writes into row DataGrid1_Cell_Y as set by CellEnter, not the live current
                    ' cell; grid column i takes tok(i + 2), so column 1 gets tok(3), column 2 gets
                    ' tok(4), and so on.
                    For i = 1 To Grid1_Col_n
                        DataGridView1.Item(i, DataGrid1_Cell_Y).Value = tok(i + 2)
                    Next
                    cfu.Text = tok(3)
                    znm_dn.Text = "▽" & tok(5)
                    znm_up.Text = "▽" & tok(6)
                Case "柱配置"
                    ' cfu is also set in the 区分番号 branch, so whichever of these two lines comes
                    ' later in the file decides its final text.
                    cfu.Text = tok(2)
                    kaidaka.Text = tok(3)
                    Combo_calc.Text = tok(4)
                Case "直接入力値"
                    uch.Text = tok(2)
                    pan_uph.Text = tok(3)
                    pan_dnh.Text = tok(4)
                    c_gl.Text = tok(5)
                    fc_h.Text = tok(6)
                    fc_gl.Text = tok(7)
                Case "柱頭接続部材"
                    cfu_up.Text = tok(2)
                    up_lvl.Text = tok(3)
                Case "柱脚接続部材"
                    cfu_dn.Text = tok(2)
                    dn_lvl.Text = tok(3)
                Case "柱頭梁配置"
                    gu_fu_L.Text = tok(2)
                    gu_lv_L.Text = tok(3)
                    gu_fu_R.Text = tok(4)
                    gu_lv_R.Text = tok(5)
                    gu_fu_D.Text = tok(6)
                    gu_lv_D.Text = tok(7)
                    gu_fu_U.Text = tok(8)
                    gu_lv_U.Text = tok(9)
                    '柱頭基礎天端
                    If Len(Trim(gu_lv_L.Text)) > 0 Then wk_gu_Lvl = Trim(gu_lv_L.Text)
                    If Len(Trim(gu_lv_R.Text)) > 0 Then wk_gu_Lvl = Trim(gu_lv_R.Text)
                    If Len(Trim(gu_lv_U.Text)) > 0 Then wk_gu_Lvl = Trim(gu_lv_U.Text)
                    If Len(Trim(gu_lv_D.Text)) > 0 Then wk_gu_Lvl = Trim(gu_lv_D.Text)

                Case "柱脚梁配置"
                    gd_fu_L.Text = tok(2)
                    gd_lv_L.Text = tok(3)
                    gd_fu_R.Text = tok(4)
                    gd_lv_R.Text = tok(5)
                    gd_fu_D.Text = tok(6)
                    gd_lv_D.Text = tok(7)
                    gd_fu_U.Text = tok(8)
                    gd_lv_U.Text = tok(9)
                    '柱脚基礎天端
                    If Len(Trim(gd_lv_L.Text)) > 0 Then wk_gd_Lvl = Trim(gd_lv_L.Text)
                    If Len(Trim(gd_lv_R.Text)) > 0 Then wk_gd_Lvl = Trim(gd_lv_R.Text)
                    If Len(Trim(gd_lv_U.Text)) > 0 Then wk_gd_Lvl = Trim(gd_lv_U.Text)
                    If Len(Trim(gd_lv_D.Text)) > 0 Then wk_gd_Lvl = Trim(gd_lv_D.Text)

                Case "壁配置"
                    ' Four wall slots (0 to 3) each take four consecutive tokens, so slot n reads
                    ' tok(2 + 4n) to tok(5 + 4n), ending at tok(17).
                    wfu0.Text = tok(2) : wat0.Text = tok(3) : whh0.Text = tok(4) : wme0.Text = tok(5)
                    wfu1.Text = tok(6) : wat1.Text = tok(7) : whh1.Text = tok(8) : wme1.Text = tok(9)
                    wfu2.Text = tok(10) : wat2.Text = tok(11) : whh2.Text = tok(12) : wme2.Text = tok(13)
                    wfu3.Text = tok(14) : wat3.Text = tok(15) : whh3.Text = tok(16) : wme3.Text = tok(17)

            End Select
        Loop
        FileClose(201) '<<順ｱｸｾｽﾌｧｲﾙを閉じる>>
        Call Put_Data() '<<ﾃﾞｰﾀ書き込み>>


    End Sub
    '***********************************************************
    '*　イベント　：切取り
    '*　備考　　　：
    '***********************************************************
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        ' Builds the confirmation label from the trimmed column 0 and column 1 values joined by
        ' two spaces.
        Dim Kutai_err1_str As String

        'スパンに関するチェック
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).IsNewRow Then
            smsg = "切取行が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Kutai_err1_str = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & "  " & Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)

        smsg = "< " & Kutai_err1_str & " >を切取ります。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes removes the row; No jumps to J2000 and Cancel falls through to it, so Put_Data
        ' runs whatever the answer.
        If ans = MsgBoxResult.Yes Then 'はい
            DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y))
        ElseIf ans = MsgBoxResult.No Then
            GoTo J2000
        End If
J2000:
        Call Put_Data()
    End Sub
    '***********************************************************
    '*　イベント　：Ｏｎ・Ｏｆｆ
    '*　備考　　　：
    '***********************************************************
    Private Sub OnoffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnoffToolStripMenuItem.Click
        Dim i As Integer
        'スプレットの選択された行を確認

        '指定された行範囲の全ての行を反転

        For Each row As DataGridViewRow In DataGridView1.SelectedRows

            ' Moving the current cell raises CellEnter for each selected row, which refreshes the
            ' shared position state and side fields before the toggle.
            DataGridView1.CurrentCell = DataGridView1.Item(0, row.Index)

            ' Rows with an empty column 2 are skipped entirely, with no toggle and no Put_Data.
            If Len(Trim(DataGridView1.Item(2, row.Index).Value)) > 0 Then
                ' A leading "×" in column 2 marks a disabled row; removing it turns "×ABC" into
                ' "ABC", and a lone "×" becomes an empty string.
                If Microsoft.VisualBasic.Left(DataGridView1.Item(2, row.Index).Value, 1) = "×" Then
                    If Len(Trim(DataGridView1.Item(2, row.Index).Value)) > 1 Then
                        DataGridView1.Item(2, row.Index).Value = Mid(DataGridView1.Item(2, row.Index).Value, 2)
                    Else
                        DataGridView1.Item(2, row.Index).Value = ""
                    End If
                    ' Restores the normal scheme of green key column 0, yellow column 1, cyan
                    ' column 5 and white elsewhere, the same colours CellEndEdit applies.
                    For i = 0 To Grid1_Col_n
                        If i = 0 Then
                            DataGridView1.Item(i, row.Index).Style.BackColor = Color.LightGreen
                        ElseIf i = 1 Then
                            DataGridView1.Item(i, row.Index).Style.BackColor = Color.LightYellow
                        ElseIf i = 5 Then
                            DataGridView1.Item(i, row.Index).Style.BackColor = Color.LightCyan
                        Else
                            DataGridView1.Item(i, row.Index).Style.BackColor = Color.White
                        End If
                    Next
                Else
                    'back colorを変更
                    DataGridView1.Item(2, row.Index).Value = "×" & DataGridView1.Item(2, row.Index).Value
                    For i = 0 To Grid1_Col_n
                        DataGridView1.Item(i, row.Index).Style.BackColor = Color.LightGray
                    Next
                End If
                '画面の再描画
                Call Put_Data()
            End If
        Next
    End Sub
    '***********************************************************
    '*　イベント　：セル選択
    '*　備考　　　：
    '***********************************************************
    Private Sub DataGridView1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        ' Cached position is what paste and the cell-end handler use as the target row.
        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y

        ' Key as it stood when the cell was entered; CellEndEdit compares the edited key against
        ' it to block renaming an existing key.
        check_Top_no = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)

        '現在のポイントの区分No有無を確認
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            Call Clr_Text(0)
        End If
        '新しい行を追加する率なら消去
        If DataGridView1.CurrentRow.IsNewRow Then
            ' Column 0 is blank on the placeholder new row, so Clr_Text(0) has already run just
            ' before Clr_Text(1) runs here.
            Call Clr_Text(1)
        End If

        Select Case DataGrid1_Cell_X
            ' Key column 0 and column 5 switch the input method off; other columns keep the grid's
            ' current IME setting.
            Case 0, 5
                DataGridView1.ImeMode = ImeMode.Off
            Case Else
        End Select

        'ここでスプレットと各サブテキストの連立
        Top_select = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
        ' Side fields are loaded only for rows that have a key; Manual_Kutai_Get gets the trimmed
        ' key and an empty string.
        If Len(Trim(Top_select)) > 0 Then
            Call Manual_Kutai_Get(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value), "")
        End If

        ' Chooses which master list Set_List_master shows from the column: 1, 6, 3 and 4 each have
        ' a name, and every other column clears it.
        master_nam = ""
        If DataGridView1.CurrentCellAddress.X = 1 Then
            master_nam = "柱区分"
        ElseIf DataGridView1.CurrentCellAddress.X = 6 Then
            master_nam = "工事区分"
        ElseIf DataGridView1.CurrentCellAddress.X = 3 Then
            master_nam = "層名1"
        ElseIf DataGridView1.CurrentCellAddress.X = 4 Then
            master_nam = "層名2"
        Else
        End If
        Call Set_List_master()

        master_pos = DataGrid1_Cell_Y


        '層名1,2の反映処理
        If DataGridView1.CurrentCellAddress.X = 4 Then
            If Len(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If Len(Trim(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                    DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value
                    Call Put_Data()
                End If
            End If
        End If

    End Sub
    '***********************************************************
    '*　イベント　：セル編集終了
    '*　備考　　　：
    '***********************************************************
    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' Hands this handler's own address to Edit_On_New_Row; when that helper returns True, none
        ' of the checks below run.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
        Dim i As Short
        Dim flg As Boolean

        If DataGridView1.CurrentCellAddress.X = 0 Then
            ' A blank key warns, forgets the entry key and exits before recolouring or Put_Data.
            If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then '空白
                ans = MessageBox.Show("区分番号が空白です <warning!>", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                check_Top_no = ""
                Exit Sub
            End If

            '重複チェック
            If Len(Trim(check_Top_no)) > 0 And Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If Trim(check_Top_no) <> Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) Then

                    ans = MessageBox.Show("既に入力済の区分番号は変更できません <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = check_Top_no
                    Exit Sub
                End If
            End If
            flg = False
            ' Scans every other row for the same trimmed key; the first match clears this row's
            ' key and side fields, then execution still goes on to recolouring and Put_Data.
            For i = 0 To DataGridView1.RowCount - 1
                If i <> DataGridView1.CurrentCellAddress.Y Then
                    If Trim(DataGridView1.Item(0, i).Value) = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                        ans = MessageBox.Show("区分番号が重複しています <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = ""
                        check_Top_no = ""
                        Call Clr_Text(0)
                        Exit For

                    End If
                End If
            Next

        ElseIf DataGridView1.CurrentCellAddress.X = 1 Then
            ' Editing column 1 copies its text into cfu and restores master_nam and
            ' DataGrid1_Cell_Y for that column.
            cfu.Text = Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)
            master_nam = "柱区分"
            DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y

        End If

        ' Recolours the edited row from the "×" prefix in column 2, using the same schemes as the
        ' On/Off command.
        If Mid(DataGridView1.Item(2, DataGridView1.CurrentCellAddress.Y).Value, 1, 1) = "×" Then
            'back colorを変更
            For i = 0 To Grid1_Col_n
                DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGray
            Next
        Else
            For i = 0 To Grid1_Col_n
                DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.White
            Next
            DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGreen
            DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightYellow
            DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightCyan

        End If
        '画面の再描画
        Call Put_Data()

    End Sub
    '***********************************************************
    '*　イベント　：グリッドの行番号表示
    '*　備考　　　：
    '***********************************************************
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        'RowHeaderCell以外は対象外   
        If e.ColumnIndex >= 0 OrElse e.RowIndex < 0 Then
            Return
        End If
        'RowHeaderセルを描画する   
        e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
        '行番号を描画する範囲を決定する   
        Dim indexRect As Rectangle = e.CellBounds
        ' Shrinks the text area by 2 pixels on each side so the number does not touch the header
        ' border.
        indexRect.Inflate(-2, -2)
        '行番号を描画する   
        TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(),
            e.CellStyle.Font, indexRect, e.CellStyle.ForeColor,
            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
        ' Marks the cell handled so the default painting does not run again over the drawn 1-based
        ' row number.
        e.Handled = True
    End Sub
#End Region

End Class
