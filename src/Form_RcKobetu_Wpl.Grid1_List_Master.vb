' Handles edits in the division grid, paints row numbers in its row headers, and fills and reads a
' shared pick list of master data. Set_List_master chooses which master arrays feed List_mas by
' matching substrings of master_nam. List_mas_Click reads master_nam again, mostly by exact name,
' to decide where the picked item goes: a cell of DataGridView1, DataGridView_Opn or
' DataGridView_Srt, or a text box. List text is built in fixed-width fields so the click handler
' can recover the symbol from its first 10 characters. Both handlers normally end by calling
' Put_Data.
Partial Public Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form

    ' -------------------------------------------
    ' Table1,2 Hit Cell 処理
    ' -------------------------------------------
    '----- Table変更時事前記録 
    '-------------------------------------------------
    ' 一覧表から  項目選択 
    '-------------------------------------------------

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' When Edit_On_New_Row returns True, the handler stops here, before any checks, coloring
        ' or Put_Data. It receives this handler's own address.
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
        Dim i As Short
        ' セルの入力終了の時に行う処理 入力せず移動のとき
        If DataGridView1.CurrentCellAddress.X = 0 Then
            ' Column 0 holds the division number. A blank value only warns and clears
            ' check_Top_no, and the handler exits without recoloring the row or calling Put_Data.
            If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                ans = (MessageBox.Show("区分番号が空白です <warning!>", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information))
                check_Top_no = ""
                Exit Sub
            End If
            ' check_Top_no is compared as the row's earlier number and written back on mismatch.
            ' For example, a row stored as "3" and edited to "5" shows the warning and gets "3"
            ' again.
            If Len(Trim(check_Top_no)) > 0 And Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If Trim(check_Top_no) <> Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                    ans = (MessageBox.Show("既に入力済の区分番号は変更できません <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information))
                    DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = check_Top_no '変更を即もとに戻す
                    Exit Sub
                End If
            End If
            Dim j As Short  '
            Dim sw_big As Boolean = False ' 前の値より大きい
            ' Every other row is compared after trimming. The first clash blanks this cell, clears
            ' check_Top_no and calls Clr_Text(0), but the row is still recolored and Put_Data
            ' still runs afterwards.
            For j = 0 To DataGridView1.RowCount - 1
                If j <> DataGridView1.CurrentCellAddress.Y Then
                    If Trim(DataGridView1.Item(0, j).Value) = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) Then
                        ans = (MessageBox.Show("区分番号が重複しています <warning! " & DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information))
                        DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value = ""
                        check_Top_no = ""
                        Clr_Text(0)
                        Exit For
                    End If
                End If
            Next
        ElseIf DataGridView1.CurrentCellAddress.X = 1 Then ' Label表示操作
            ' Column 1 is shown in Label_Wpl and passed on through Set_Wpl_Ele. master_nam and
            ' master_pos then record this grid row as the current "壁区分" record.
            Label_Wpl.Text = Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)
            Set_Wpl_Ele()  ' 寸法情報に表示
            master_nam = "壁区分"    'MouseクリックするRecord
            master_pos = DataGridView1.CurrentCellAddress.Y
        End If
        ' 行の要素設定
        If Mid(CStr(DataGridView1.Item(2, DataGridView1.CurrentCellAddress.Y).Value), 1, 1) = "×" Then
            ' A row whose column 2 starts with "×" has every column from 0 to Grid1_Col_n greyed.
            ' Otherwise the row is reset to white, and columns 0, 1 and 5 then get their own
            ' colors. Those colors must come after the white loop, or it would overwrite them.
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
        ' Reached for any column unless a blank or changed division number exited earlier.
        Call Put_Data() '入力データサーバー格納
    End Sub
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Only row header cells qualify. Their ColumnIndex is -1, and RowIndex -1 would be the
        ' top-left corner cell.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            ' The default parts are painted first, so the number is drawn over the normal header
            ' background and borders.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim indexRect As Rectangle = e.CellBounds
            ' Shrinking the bounds by 2 pixels on each side keeps the digits off the border. The
            ' number is 1-based, so row index 0 shows "1".
            indexRect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Without Handled, the grid would paint the header again over the drawn number.
            e.Handled = True
        End If
    End Sub

    '--------------------------------------------------
    ' 「壁区分」 Listの値をSeleclt Listからセット
    '--------------------------------------------------
    Private Sub Set_List_master()
        Dim i As Short
        Dim no As Integer = 99  ' 基準符号番号　初期値 
        Dim old_no As String = "" ' 
        ' With sorting off, items stay in the array order.
        List_mas.Sorted() = False
        List_mas.Items.Clear() ' Listの初期化

        Dim bf, df, bb As String ' 壁符号, 符合幅

        ' Branches test substrings of master_nam, so their order matters. "壁ｽﾘｯﾄ", "区分壁符号" and
        ' "壁区分" all contain "壁", so the "壁ｽﾘｯﾄ" branch must come before the generic "壁" branch to
        ' be reached. Names such as "上梁", "左柱", "層名1" or "ｉ端通り名" reach their branches in the same
        ' way.
        If InStr(1, master_nam, "増打") <> 0 Then
            For i = 0 To Gmas_n
                If Len(Trim(Gmas_fu(i))) > 0 Then  ' BsoKeyピックアップしてLIstで表示
                    ' Each entry starts with a 10-character symbol field, which List_mas_Click
                    ' cuts off again with Left. The " H=" marker lets it find the value that
                    ' follows.
                    bf = FixStr(Trim(Gmas_fu(i)), 10)
                    Dim hh As String = FixStr(Trim(Gmas_ps(i)), 4)
                    If Len(Trim(Gmas_ps(i))) <= 0 Then hh = "　　"
                    df = FixStr(Trim(Gmas_dd(i)), 4)
                    List_mas.Items.Add(bf & hh & " H=" & df)
                End If
            Next i
        ElseIf InStr(1, master_nam, "梁") <> 0 Or InStr(1, master_nam, "柱") <> 0 Then
            ' If master_nam contained both "梁" and "柱", beam entries would be listed first and
            ' column entries after them.
            If InStr(1, master_nam, "梁") <> 0 Then
                For i = 0 To Gir_n
                    If Len(Trim(Gir_fu(i))) > 0 Then  ' BsoKeyピックアップしてLIstで表示
                        bf = FixStr(Trim(Gir_fu(i)), 10)
                        bb = FixStr(Trim(Gir_bb(i)), 4)
                        df = FixStr(Trim(Gir_dd(i)), 4)
                        List_mas.Items.Add(bf & bb & "×" & df)
                    End If
                Next i
            End If
            If InStr(1, master_nam, "柱") <> 0 Then
                For i = 0 To Col_n
                    If Len(Trim(Col_fu(i))) > 0 Then  ' BsoKeyピックアップしてLIstで表示
                        bf = FixStr(Trim(Col_fu(i)), 10)
                        bb = FixStr(Trim(Col_bb(i)), 4)
                        df = FixStr(Trim(Col_dd(i)), 4)
                        List_mas.Items.Add(bf & bb & "×" & df)
                    End If
                Next i
            End If
        ElseIf InStr(1, master_nam, "層名") <> 0 Then
            For i = 0 To rc_vol_Z_n
                If Len(Trim(rc_vol_Z_snm(i))) > 0 Then  '層名のピックアップ
                    List_mas.Items.Add(rc_vol_Z_snm(i))
                End If
            Next i
        ElseIf InStr(1, master_nam, "通り名") <> 0 Then
            ' Combo_hou selects X or Y names, with X checked first. If the text contains neither
            ' letter, the list stays empty.
            If InStr(1, Combo_hou.Text, "X") <> 0 Then
                For i = 0 To rc_vol_X_n
                    If Len(Trim(rc_vol_X_nam(i))) > 0 Then  '通り名のピックアップ
                        List_mas.Items.Add(rc_vol_X_nam(i))
                    End If
                Next i
            ElseIf InStr(1, Combo_hou.Text, "Y") <> 0 Then
                For i = 0 To rc_vol_Y_n
                    If Len(Trim(rc_vol_Y_nam(i))) > 0 Then  '通り名のピックアップ
                        List_mas.Items.Add(rc_vol_Y_nam(i))
                    End If
                Next i
            End If
        ElseIf InStr(1, master_nam, "工事区分") <> 0 Then
            For i = 0 To mas_Koj_kbn_n
                If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then  '工事区分のピックアップ
                    If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then  '工事区分のピックアップ
                        List_mas.Items.Add(mas_Koj_kbn_nam(i))
                    End If
                End If
            Next i
        ElseIf InStr(1, master_nam, "建具記号") <> 0 Then
            Dim tate1 As String ' 
            Dim tate2 As String ' 
            Dim tate3 As String ' 
            ' The Tategu arrays are loaded here, before the loop below reads them.
            ' The row DataGridView1 last entered: under Mono this grid's CellEnter also comes before Load,
            ' when DataGridView1 has no current cell yet.
            Call Get_Tategu_Data(DataGridView1.Item(6, DataGrid1_Cell_Y).Value) ' 現在の建具記号のPageから始める
            ' Get_Tategu_Data has just filled the Tategu arrays, starting from column 6 of
            ' DataGridView1 at row DataGrid1_Cell_Y. List_mas_Click searches these same arrays, so
            ' the list must be built before an item is clicked.
            For i = 0 To Tategu_n
                If Len(Trim(Tategu_Kig(i))) > 0 Then
                    bf = FixStr(Trim(Tategu_Kig(i)), 10) '建具記号
                    If Len(Trim(Tategu_Kei(i))) <= 0 Then
                        tate1 = "　　　" ' 刻み
                    Else
                        tate1 = FixStr(Trim(Tategu_Kei(i)), 6) ' 刻み
                    End If
                    ' Values are scaled by 1000 for display, so a stored "0.8" shows as 800. Val
                    ' reads a blank or non-numeric value as 0.
                    tate2 = FixStr(Val(Tategu_w0(i)) * 1000, 5) ' 幅
                    tate3 = FixStr(Val(Tategu_h0(i)) * 1000, 5) ' 上り寸法 
                    List_mas.Items.Add(bf & tate1 & " " & tate2 & "×" & tate3)
                End If
            Next i
        ElseIf InStr(1, master_nam, "壁ｽﾘｯﾄ") <> 0 Then
            Dim tate1 As String ' 
            Dim tate2 As String ' 
            Dim tate3 As String ' 
            For i = 0 To srt_n
                If Len(Trim(srt_kom(i))) > 0 Then
                    ' The four fields are joined with "__". List_mas_Click rebuilds the same key
                    ' from each line of Srt_Ele_Lst.dat to find the matching record.
                    List_mas.Items.Add(srt_kom(i) & "__" & srt_wpl(i) & "__" & srt_ich(i) & "__" & srt_www(i))
                End If
            Next i
        ElseIf InStr(1, master_nam, "壁") <> 0 Then
            For i = 0 To Wpl_n
                If Len(Trim(Wpl_fu(i))) > 0 Then  ' BsoKeyピックアップしてLIstで表示
                    bf = FixStr(Trim(Wpl_fu(i)), 10)
                    bb = FixStr(Trim(Wpl_at(i)), 5)
                    List_mas.Items.Add(bf & bb)
                End If
            Next i
        End If
    End Sub

#Region "ListBox "
    Private Sub List_mas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_mas.Click
        Dim sTmp As String
        Dim stmp2 As String
        Dim ydat As Integer
        ' With no item selected, SelectedIndex is -1, so nothing happens and Put_Data is not
        ' called.
        If List_mas.SelectedIndex < 0 Then Exit Sub
        sTmp = Trim(List_mas.Items(List_mas.SelectedIndex))
        ' stmp2 is the trimmed 10-character symbol field at the start of each item. sTmp is the
        ' whole trimmed item.
        stmp2 = Trim(Microsoft.VisualBasic.Left(List_mas.Items(List_mas.SelectedIndex), 10))
        ydat = List_mas.SelectedIndex
        ' Most names are compared exactly here, while Set_List_master matched them by substring.
        ' Only "建具記号" is matched by substring in both.
        If master_nam = "増打" Then
            mas_fu.Text = stmp2
            ' The height is the text after "H=", so an item ending in " H= 150" gives "150".
            mas_h.Text = Trim(Mid(sTmp, InStr(1, sTmp, "H=") + 2))
            mas_h.Focus()
        ElseIf master_nam = "区分壁符号" Then
            ' The current cell moves to column 2 before column 1 is written, so editing continues
            ' in the next column.
            DataGridView1.CurrentCell = DataGridView1.Item(2, DataGrid1_Cell_Y)
            DataGridView1.Item(1, DataGrid1_Cell_Y).Value = stmp2
            DataGridView1.BeginEdit(True)
            Label_Wpl.Text = stmp2
        ElseIf master_nam = "層名1" Then
            DataGridView1.CurrentCell = DataGridView1.Item(4, DataGrid1_Cell_Y)
            DataGridView1.Item(3, DataGrid1_Cell_Y).Value = sTmp
            ' Floor names are also shown with a "▽" mark in znm_dn and znm_up.
            znm_dn.Text = "▽" & sTmp
        ElseIf master_nam = "層名2" Then
            DataGridView1.CurrentCell = DataGridView1.Item(5, DataGrid1_Cell_Y)
            DataGridView1.Item(4, DataGrid1_Cell_Y).Value = sTmp
            znm_up.Text = "▽" & sTmp
            DataGridView1.BeginEdit(True)
        ElseIf master_nam = "ｉ端通り名" Then
            inam.Text = sTmp
            jnam.Focus()
        ElseIf master_nam = "ｊ端通り名" Then
            jnam.Text = sTmp
            spn.Focus()
        ElseIf master_nam = "工事区分" Then
            ' This branch only writes column 6 and leaves the current cell where it is.
            DataGridView1.Item(6, DataGrid1_Cell_Y).Value = sTmp
        ElseIf master_nam = "上梁" Then
            ' Beam and column picks take only the symbol part and move focus to the paired field.
            gfuU.Text = stmp2
            glvU.Focus()
        ElseIf master_nam = "下梁" Then
            gfuD.Text = stmp2
            glvD.Focus()
        ElseIf master_nam = "左柱" Then
            cfuL.Text = stmp2
            cyoL.Focus()
        ElseIf master_nam = "右柱" Then
            cfuR.Text = stmp2
            cyoR.Focus()
        ElseIf InStr(1, master_nam, "建具記号") <> 0 Then
            Dim i As Short  '
            ' A real row is added instead of writing into the new-row placeholder. The stored
            ' positions are then set to the added row.
            If DataGridView_Opn.CurrentRow.IsNewRow Then
                master_pos = DataGridView_Opn.Rows.Add() ' 行位置（追加行）
                Grid_Opn_Cell_Y = master_pos ' 行位置（追加行）
            End If
            ' The symbol is written even when no Tategu entry matches. In that case the other
            ' columns keep their previous values.
            DataGridView_Opn.Item(0, master_pos).Value = stmp2 '建具記号
            Dim Flg0 As Boolean = False
            ' Only the first entry whose trimmed symbol matches is copied. Numeric fields are
            ' scaled by 1000, as in the list text, and a blank source field clears its cell
            ' instead of writing 0.
            For i = 0 To Tategu_n
                If Trim(Tategu_Kig(i)) = stmp2 Then '　建具記号あり
                    Flg0 = True
                    If Len(Trim(Tategu_Kei(i))) > 0 Then ' 枠の位置 刻み
                        DataGridView_Opn.Item(1, master_pos).Value = Tategu_Kei(i)
                    Else
                        DataGridView_Opn.Item(1, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_w0(i))) > 0 Then   '　幅
                        DataGridView_Opn.Item(4, master_pos).Value = Val(Tategu_w0(i)) * 1000
                    Else
                        DataGridView_Opn.Item(4, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_h0(i))) > 0 Then  '　高さ
                        DataGridView_Opn.Item(5, master_pos).Value = Val(Tategu_h0(i)) * 1000
                    Else
                        DataGridView_Opn.Item(5, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_kh(i))) > 0 Then  '　高さ
                        DataGridView_Opn.Item(6, master_pos).Value = Val(Tategu_kh(i)) * 1000
                    Else
                        DataGridView_Opn.Item(6, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_dw(i))) > 0 Then
                        DataGridView_Opn.Item(7, master_pos).Value = Val(Tategu_dw(i)) * 1000
                    Else
                        DataGridView_Opn.Item(7, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_dw2(i))) > 0 Then
                        DataGridView_Opn.Item(8, master_pos).Value = Val(Tategu_dw2(i)) * 1000
                    Else
                        DataGridView_Opn.Item(8, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_ww(i))) > 0 Then  '幅
                        DataGridView_Opn.Item(9, master_pos).Value = Val(Tategu_ww(i)) * 1000
                    Else
                        DataGridView_Opn.Item(9, master_pos).Value = ""
                    End If
                    If Len(Trim(Tategu_wh(i))) > 0 Then  ' 高さ
                        DataGridView_Opn.Item(10, master_pos).Value = Val(Tategu_wh(i)) * 1000
                    Else
                        DataGridView_Opn.Item(10, master_pos).Value = ""
                    End If
                    Exit For
                End If
            Next i
        ElseIf master_nam = "壁ｽﾘｯﾄ" Then
            ' As for openings, a placeholder row is replaced by an added row, and Grid_Srt_Cell_Y
            ' moves to it.
            If DataGridView_Srt.CurrentRow.IsNewRow Then
                Grid_Srt_Cell_Y = DataGridView_Srt.Rows.Add() ' 行位置（追加行）
            End If
            ' Column 0 keeps the whole "__"-joined item, which is the key searched for in the file
            ' below.
            DataGridView_Srt.Item(0, Grid_Srt_Cell_Y).Value = sTmp ' 区分番号_区分壁_表
            Dim rec As String = ""
            Dim maxfild As Short = 20
            Dim field(maxfild) As Object
            Dim filenam As String = Data_Dir & "\Srt_Ele_Lst.dat"
            ' If the file is missing or empty, only column 0 is set.
            If Len(Dir(filenam)) > 0 Then
                If FileLen(filenam) > 0 Then
                    FileOpen(1, filenam, OpenMode.Input)
                    Do Until EOF(1)
                        rec = LineInput(1)  ' 1行入力 
                        ' A fresh buffer for each line keeps fields from a longer earlier line out
                        ' of a shorter one.
                        ReDim field(maxfild) ' 項目バッファ初期化()
                        Call Line_Analysis_IO(rec, field, maxfild) ' Data 分解->field()
                        ' Fields 0 to 3 joined with "__" must equal the key exactly. The first
                        ' matching line fills columns 1 and 5 to 11 from fields 2 to 9, and Exit
                        ' Do ends the scan before FileClose.
                        If field(0) & "__" & field(1) & "__" & field(2) & "__" & field(3) = DataGridView_Srt.Item(0, Grid_Srt_Cell_Y).Value Then
                            DataGridView_Srt.Item(1, Grid_Srt_Cell_Y).Value = field(2)
                            DataGridView_Srt.Item(5, Grid_Srt_Cell_Y).Value = field(3) '↓
                            DataGridView_Srt.Item(6, Grid_Srt_Cell_Y).Value = field(4) '幅
                            DataGridView_Srt.Item(7, Grid_Srt_Cell_Y).Value = field(5) '高さ上り寸法 
                            DataGridView_Srt.Item(8, Grid_Srt_Cell_Y).Value = field(6) '高さ下り寸法
                            DataGridView_Srt.Item(9, Grid_Srt_Cell_Y).Value = field(7) '幅壁面
                            DataGridView_Srt.Item(10, Grid_Srt_Cell_Y).Value = field(8) 'フレームの梁欠き高さ 
                            DataGridView_Srt.Item(11, Grid_Srt_Cell_Y).Value = field(9) ' 刻み
                            Exit Do
                        End If
                    Loop
                    FileClose(1)
                End If
            End If
        End If
        ' Runs after every branch, including a name that matched none of them.
        Call Put_Data() '入力データサーバー格納
    End Sub
#End Region


End Class
