' Manages one form's calculation-sheet layout grid (DataGridView_kei), two helper grids filled
' from list-box clicks, and the row editing of DataGridView11. The layout is loaded by keyword
' lines from a data file, or a fixed default layout is built when that file is missing or empty.
' Copy, delete and paste of DataGridView11 rows share the SougouGrid_Select_y buffer and
' SougouGrid_Select_n count, so Ctrl+C or Delete must fill them before Ctrl+V can insert anything;
' deleting and pasting then call Calc_keisan. The 処分費 button adds disposal-cost rows derived from
' 発生材 rows, and the remaining handlers keep Date_Print_Flg and the deletion-category list in step
' with the controls.
Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

#Region "計算書書式データ取得"
    '*****************************************************************************
    '　　機能：計算書書式データ取得
    '*****************************************************************************
    Private Sub Get_keisan_Data()
        Dim f_name As String
        Dim tensaku As Boolean

        ' The layout is read only when the file exists and has content; Dir returns an empty
        ' string for a missing file, so either check leaves tensaku False and the default layout
        ' is used instead.
        f_name = Data_Dir & "\計算書式.dat"
        tensaku = True
        If Len(Dir(f_name, FileAttribute.Normal)) <= 0 Then
            ''ファイルが存在しない
            tensaku = False
        ElseIf FileLen(f_name) <= 0 Then
            ''ファイルに内容が無い
            tensaku = False
        End If

        If tensaku = False Then ''ファイルが無い場合
            ' Default layout is 10 columns by 6 rows; the grid size is taken back from the two
            ' text boxes through Val, so the boxes and the grid always agree in this path.
            kei_Ret.Text = 10
            kei_Dan.Text = 6
            DataGridView_kei.ColumnCount = Val(kei_Ret.Text)
            DataGridView_kei.RowCount = Val(kei_Dan.Text)
            ComboBox_kugiri_moj2.Text = "TAB"

            DataGridView_kei.Item(0, 0).Value = "TopNo"
            DataGridView_kei.Item(1, 0).Value = "Top名称"
            DataGridView_kei.Item(2, 0).Value = "Top階"
            DataGridView_kei.Item(3, 0).Value = "Top倍数"

            DataGridView_kei.Item(1, 1).Value = "固定変数名"
            DataGridView_kei.Item(2, 1).Value = "固定変数式"
            DataGridView_kei.Item(3, 1).Value = "固定変数値"
            DataGridView_kei.Item(4, 1).Value = "固定変数ｺﾒﾝﾄ"

            DataGridView_kei.Item(1, 2).Value = "SubNo"
            DataGridView_kei.Item(2, 2).Value = "Sub部位"

            DataGridView_kei.Item(1, 3).Value = "部位"
            DataGridView_kei.Item(2, 3).Value = "工種"
            DataGridView_kei.Item(3, 3).Value = "項目"
            DataGridView_kei.Item(4, 3).Value = "摘要"
            DataGridView_kei.Item(5, 3).Value = "単位"
            DataGridView_kei.Item(6, 3).Value = "係数"

            DataGridView_kei.Item(2, 4).Value = "ｺﾒﾝﾄ"
            DataGridView_kei.Item(3, 4).Value = "拾い式"
            DataGridView_kei.Item(4, 4).Value = "行結果"
            DataGridView_kei.Item(5, 4).Value = "行変数"

            DataGridView_kei.Item(4, 5).Value = "小計"
            DataGridView_kei.Item(5, 5).Value = "変数"
            DataGridView_kei.Item(6, 5).Value = "倍数"
            DataGridView_kei.Item(7, 5).Value = "計"
            DataGridView_kei.Item(8, 5).Value = "単位"

            ' Returning here skips the reading code, which would otherwise open a file that is
            ' absent or empty.
            Exit Sub
        End If

        Dim n, ret As Integer
        Dim max_n As Short
        max_n = 20
        ' buff has slots 0 to 20; the ReDim on each line clears values left by the previous line,
        ' so a short line cannot inherit stale fields.
        Dim buff(max_n) As Object
        Dim in_buff, b3 As String
        ''データ読込
        FileOpen(111, f_name, OpenMode.Input)
        ' File number 111 is fixed; the Finally block closes it even when a line fails to parse or
        ' a grid assignment throws.
        Try
        Do Until EOF(111)
            in_buff = LineInput(111)
            ReDim buff(max_n)
            Call Line_Analysis_IO(in_buff, buff, max_n)
            ' buff(1) holds the keyword and buff(2) onward its values, e.g. a 名称 line with column
            ' 3, row 2 and a text puts that text in cell (3, 2).
            b3 = buff(1)
            If b3 = "列数" Then    ''列数
                kei_Ret.Text = buff(2)
            ElseIf b3 = "段数" Then    ''段数
                kei_Dan.Text = buff(2)
            ElseIf b3 = "区切" Then    ''区切
                ComboBox_kugiri_moj2.Text = buff(2)
            ElseIf b3 = "列幅" Then    ''列幅
                ' Widths are applied for as many columns as kei_Ret currently holds, so a 列数 line
                ' must come before the 列幅 line; column n takes its width from buff(2 + n).
                For n = 0 To Val(kei_Ret.Text) - 1
                    DataGridView_kei.Columns(n).Width = Val(buff(2 + n))
                Next
            ElseIf b3 = "名称" Then    ''名称
                Dim r, t As Integer
                r = Val(buff(2))    ''列
                t = Val(buff(3))    ''段
                ' Cells outside the current column and row counts are ignored silently rather than
                ' raising an error.
                If r >= 0 And r < Val(kei_Ret.Text) Then
                    If t >= 0 And t < Val(kei_Dan.Text) Then
                        DataGridView_kei.Item(r, t).Value = buff(4)
                    End If
                End If
            ElseIf b3 = "ファイル名" Then    ''ファイル名
                kei_File_name = buff(2)
            End If
        Loop
        Finally
            FileClose(111)
        End Try
    End Sub
#End Region

#Region "左上データGrid設定"
    '*****************************************************************************
    '　　機能：左上データGrid設定
    '*****************************************************************************
    Private Sub ListBox_uch_Click(sender As Object, e As EventArgs) Handles ListBox_uch.Click
        ' A click that leaves no item selected does nothing.
        If ListBox_uch.SelectedIndex < 0 Then
            Exit Sub
        End If
        Dim sv_word As String
        sv_word = Trim(ListBox_uch.Items(ListBox_uch.SelectedIndex))
        Label_uch_mes.Text = "★"
        ' CurrentCellAddress is (-1, -1) when the grid has no current cell, so the item is not
        ' pasted and a warning replaces the ★ marker.
        If DataGridView_uch.CurrentCellAddress.X < 0 Or DataGridView_uch.CurrentCellAddress.Y < 0 Then
            Label_uch_mes.Text = "★貼付け位置が不正です。　貼付け前に場所をクリックしてください"
        Else
            DataGridView_uch.Item(DataGridView_uch.CurrentCellAddress.X, DataGridView_uch.CurrentCellAddress.Y).Value = sv_word
        End If
    End Sub
#End Region

#Region "Cal 計算書項目 クリック時 Event"
    '*****************************************************************************
    '　　機能：データ源Grid設定
    '*****************************************************************************
    Private Sub ListBox_kei_Click(sender As Object, e As EventArgs) Handles ListBox_kei.Click
        If ListBox_kei.SelectedIndex < 0 Then
            Exit Sub
        End If
        Dim sv_word As String
        sv_word = Trim(ListBox_kei.Items(ListBox_kei.SelectedIndex))
        Label_kei_mes.Text = "★"
        ' Same paste rule as the upper-left grid: the trimmed item goes into the current cell, or
        ' a warning is shown when there is none.
        If DataGridView_kei.CurrentCellAddress.X < 0 Or DataGridView_kei.CurrentCellAddress.Y < 0 Then
            Label_kei_mes.Text = "★貼付け位置が不正です。　貼付け前に場所をクリックしてください"
        Else
            ''セルに値を設定する処理・・・
            If Mid(sv_word, 1, 2) = "--" Then
                ' Items starting with "--" are never pasted; the message label keeps the plain ★
                ' marker.
                Exit Sub
            End If
            DataGridView_kei.Item(DataGridView_kei.CurrentCellAddress.X, DataGridView_kei.CurrentCellAddress.Y).Value = sv_word
        End If
    End Sub
#End Region

#Region "DataGridView_uch セルに行番号設定"
    '*****************************************************************************
    '　　機能：DataGridView_uch セルに行番号設定
    '*****************************************************************************
    Private Sub DataGridView_uch_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView_uch.CellPainting
        '行ヘッダーのセルかどうかを調べる
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セル全体を描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '文字の間隔を空かす
            Dim bgb As Rectangle = e.CellBounds
            ' A negative column index means the row header, and a non-negative row index excludes
            ' the top-left corner; the header is painted in full, then the one-based row number is
            ' drawn right-aligned 2 pixels inside its border, and Handled stops the default
            ' painting from covering it.
            bgb.Inflate(-2, -2)
            '行番号を描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(),
                e.CellStyle.Font, bgb, e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            'セルの描画に成功したことを知らせる
            e.Handled = True
        End If
    End Sub
#End Region

#Region "DataGridView_kei セルに行番号設定"
    '*****************************************************************************
    '　　機能：DataGridView_kei セルに行番号設定
    '*****************************************************************************
    Private Sub DataGridView_kei_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView_kei.CellPainting
        '行ヘッダーのセルかどうかを調べる
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セル全体を描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '文字の間隔を空かす
            Dim bgb As Rectangle = e.CellBounds
            ' Same row-header numbering as the upper-left grid, so row index 0 shows as 1.
            bgb.Inflate(-2, -2)
            '行番号を描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(),
                e.CellStyle.Font, bgb, e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            'セルの描画に成功したことを知らせる
            e.Handled = True
        End If
    End Sub
#End Region

#Region "DataGridView11鍵"
    '*****************************************************************************
    '　　機能：DataGridView11鍵入力
    '　　引数：　sender As Object, e As System.Windows.Forms.KeyEventArgs
    '*****************************************************************************
    Private Sub DataGridView11_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView11.KeyDown
        ' Delete first copies the selected rows into the shared buffer, so a following Ctrl+V can
        ' reinsert them, then removes them; the buffer is sized by SougouGrid_Col_n as it stands,
        ' while values are copied for columns 0 to DataGrid11_Col_n.
        If e.KeyCode = Keys.Delete Then     ''DEL
            SougouGrid_Select_n = Me.DataGridView11.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim SougouGrid_Select_y(SougouGrid_Col_n, SougouGrid_Select_n)
            Dim i, cj As Integer
            cj = 0
            For Each row As DataGridViewRow In DataGridView11.SelectedRows
                For i = 0 To DataGrid11_Col_n
                    SougouGrid_Select_y(i, cj) = Me.DataGridView11(i, row.Index).Value
                Next
                cj = cj + 1
                ' From here on, runtime errors in this handler are skipped instead of stopping it.
                On Error Resume Next
                ' The grid's last row is never removed, even when it is selected.
                If row.Index < DataGridView11.RowCount - 1 Then
                    DataGridView11.Rows.Remove(DataGridView11.Rows(row.Index))
                End If
            Next
            ' Totals are recalculated after the rows are gone.
            Call Calc_keisan()
        ElseIf e.KeyCode = Keys.C Then    ''comd-c
            If e.Control Then
                ' Ctrl+C fixes the buffer width at 16 columns (0 to 15) and copies the selected
                ' rows without changing the grid.
                SougouGrid_Col_n = 15   ''列数（0開始）（レイアウトした結果）
                SougouGrid_Select_n = Me.DataGridView11.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim SougouGrid_Select_y(SougouGrid_Col_n, SougouGrid_Select_n)
                Dim i, cj As Integer
                cj = 0
                For Each row As DataGridViewRow In DataGridView11.SelectedRows
                    For i = 0 To DataGrid11_Col_n
                        SougouGrid_Select_y(i, cj) = Me.DataGridView11(i, row.Index).Value
                    Next
                    cj = cj + 1
                Next
            End If
        ElseIf e.KeyCode = Keys.V Then    ''comd-V
            If e.Control Then
                ' Pasting needs rows buffered by an earlier Ctrl+C or Delete; otherwise only a
                ' notice is shown.
                If SougouGrid_Select_n <= 0 Then
                    smsg = "<コピー元の行>が指定されていません。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Dim m, i As Short
                If ans = MsgBoxResult.Yes Then  '挿入（下へ下げる）
                    Dim cj As Integer
                    cj = 0
                    cj = DataGridView11.CurrentCell.RowIndex    '貼付け行決定
                    ' Buffered rows are inserted from the highest buffer index down, each one
                    ' below the last, e.g. with two rows and current row 5, buffer row 1 goes to
                    ' 5, buffer row 0 to 6, and the old row 5 moves to 7.
                    For m = SougouGrid_Select_n - 1 To 0 Step -1
                        DataGridView11.Rows.Insert(cj)
                        For i = 0 To DataGrid11_Col_n   '転記する
                            DataGridView11(i, cj).Value = SougouGrid_Select_y(i, m)
                        Next
                        cj = cj + 1
                    Next
                ElseIf ans = MsgBoxResult.No Then   ''廃止
                    '処理中止（入れないことにする）
                End If
                ' Calc_keisan runs whether the answer was Yes, No or Cancel.
                Call Calc_keisan()
            End If
        ElseIf e.KeyData = Keys.Insert Then   '挿入（下へ下げる）
            ' KeyData matches only Insert without modifier keys; a blank row goes in at the
            ' current row and pushes it down.
            DataGridView11.Rows.Insert(DataGridView11.CurrentCell.RowIndex)
        End If
    End Sub
#End Region

#Region "発生材の処分費一括生成"
    '*****************************************************************************
    '　　機能：行で発生材の処分費を一括生成
    '*****************************************************************************
    Private Sub Button_syobun_Click(sender As Object, e As EventArgs) Handles Button_syobun.Click
        ' Both a selected work type in Label_Select and at least one grid row are required before
        ' asking.
        If Len(Trim(Label_Select.Text)) <= 0 Then
            smsg = "<工種が指定されていません。処理中止>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If DataGridView11.RowCount - 1 < 0 Then
            smsg = "<表示データがｾﾞﾛ件です。処理中止>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        smsg = "<発生材>項目より<処分費>を自動作成します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes continues; No reports the stop, and Cancel or closing the box exits silently.
        If ans = MsgBoxResult.Yes Then  '処理を行う
        ElseIf ans = MsgBoxResult.No Then
            smsg = "<処理中止>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Exit Sub
        End If

        '処分費の工種を発生材より作成
        Dim n As Integer
        Dim max_n As Integer
        ' max_n ends as the count of 発生材 rows minus one, which is the upper bound for kei_buff; -1
        ' means none were found and the method exits.
        max_n = -1

        For n = 0 To DataGridView11.RowCount - 1    ''行数取得
            ' A row counts when column 1 contains 発生材 anywhere; its trimmed column 2 value is
            ' collected next.
            If InStr(1, DataGridView11.Item(1, n).Value, "発生材") <> 0 Then
                max_n = max_n + 1   '発生材 件数　＞＞
            End If
        Next
        If max_n < 0 Then
            Exit Sub
        End If
        Dim kei_buff(max_n) As String
        Dim m As Integer

        m = 0
        For n = 0 To DataGridView11.RowCount - 1    ''行数取得
            If InStr(1, DataGridView11.Item(1, n).Value, "発生材") <> 0 Then
                kei_buff(m) = Trim(DataGridView11.Item(2, n).Value)
                m = m + 1
            End If
        Next
        ' Any existing 処分費 row whose column 2 matches a collected value blanks that entry, so it
        ' is not created again.
        For n = 0 To DataGridView11.RowCount - 1    ''行数取得
            If InStr(1, DataGridView11.Item(1, n).Value, "処分費") <> 0 Then
                '同じ工種が既にあれば作成しない
                For m = 0 To max_n
                    ' Duplicates among 発生材 rows are all kept, e.g. values A, B, A with an existing
                    ' 処分費 row B yield two new rows for A.
                    If Trim(DataGridView11.Item(2, n).Value) = kei_buff(m) Then
                        kei_buff(m) = ""
                    End If
                Next
            End If
        Next

        ''処分費行を作成（追加）
        Dim ee As Integer
        ' Each non-blank entry adds one row and writes into index ee, which starts at the row
        ' count before the first Add minus one and advances per row added.
        ee = DataGridView11.RowCount - 1    ''行数取得
        For m = 0 To max_n
            If Len(Trim(kei_buff(m))) <= 0 Then
            Else
                DataGridView11.Rows.Add()
                DataGridView11.Item(0, ee).Value = "計算行"
                DataGridView11.Item(1, ee).Value = "処分費"
                DataGridView11.Item(2, ee).Value = kei_buff(m)
                ' New rows get "計算行" in columns 0 and 6, 処分費 in column 1, the collected value in
                ' column 2 and the unit ｔ in column 4.
                DataGridView11.Item(4, ee).Value = "ｔ"
                DataGridView11.Item(6, ee).Value = "計算行"
                ee = ee + 1
            End If
        Next
    End Sub
#End Region


#Region "日付を入れる・入れないを設定処理"
    '*****************************************************************************
    '　　機能：日付を入れる・入れないを設定処理
    '*****************************************************************************
    Private Sub RadioButton01_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton01.CheckedChanged
        ' Checked button turns cyan; with RadioButton02 as its partner, Date_Print_Flg ends True
        ' when this one is checked and False when it is not.
        If RadioButton01.Checked = True Then
            RadioButton01.BackColor = Color.Cyan
            Date_Print_Flg = True
        Else
            RadioButton01.BackColor = Color.Transparent
            Date_Print_Flg = False
        End If
    End Sub

    Private Sub RadioButton02_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton02.CheckedChanged
        ' Mirror of RadioButton01: checking this button clears Date_Print_Flg, unchecking it sets
        ' the flag.
        If RadioButton02.Checked = True Then
            RadioButton02.BackColor = Color.Cyan
            Date_Print_Flg = False
        Else
            RadioButton02.BackColor = Color.Transparent
            Date_Print_Flg = True
        End If
    End Sub
#End Region

#Region "Kbn_Del_kekの選択時の処理"
    '*****************************************************************************
    '　　機能：Kbn_Del_kekの選択時の処理
    '*****************************************************************************
    Private Sub ComboBox_Del_kek_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Del_kek.SelectedIndexChanged
        ' The trimmed combo text is copied into the category box before the list is rebuilt, and
        ' focus returns to that box for editing.
        Del_Koj_Kbn.Text = Trim(ComboBox_Del_kek.Text)
        Call Set_List_Del_kbn(Del_Koj_Kbn.Text) ''選択した工事区分をリストに反映
        Del_Koj_Kbn.Focus()
    End Sub
#End Region

#Region "工事区分に文字を入力"
    '*****************************************************************************
    '　　機能：工事区分に文字を入力
    '*****************************************************************************
    Private Sub Del_Koj_kbn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Del_Koj_Kbn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Enter moves focus to List_Del_kek, which also fires the Leave handler below and so
        ' refreshes the list with the typed text.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            List_Del_kek.Focus()
        End If
    End Sub

    Private Sub Del_Koj_kbn_Leave(sender As Object, e As EventArgs) Handles Del_Koj_Kbn.Leave
        ' Any exit from the box, by Enter or by clicking elsewhere, reapplies the typed category.
        Call Set_List_Del_kbn(Del_Koj_Kbn.Text) ''選択した工事区分をリストに反映
    End Sub
#End Region

End Class
