' Runs the wall-member editor: a list of member numbers next to text fields and two grids, one for
' openings and one for slits. Moving to another member by click or Up/Down key first saves the
' member on screen through Put_data. Put_data writes that member to its own temp file, then
' rebuilds the data file at Data_path by joining the temp files of all listed members in list
' order. Loading calls Wal_Ele_Get and then Set_Ele_Text, which clears the form and refills it
' from the Wal_ fields. The lookups here read an entry's member number back from its first 10
' characters. A right-click menu copies one member's number and pastes its data onto the member
' being edited.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Wal_Ele
    Inherits System.Windows.Forms.Form

#Region "表示書式設定"

    '-----------------------------------------------------------------------------------------------
    '	機能		:	グリッドの表示書式を設定する
    '	引数		:	なし	
    '	戻り値		:	なし
    '-----------------------------------------------------------------------------------------------
    Private Sub Set_DataGrid_Format()

        ' Each bound column O_Column, k_Column1, k_Column2, S_Column1, S_Column8 and S_Column11
        ' must exist under that name, because each one is looked up by name and replaced by a
        ' combo column that has the same DataPropertyName.
        Dim i As Short
        Dim Cmb As DataGridViewComboBoxColumn
        Dim Cmb_Col As DataGridViewComboBoxColumn

        '**開口配置グリッドの設定
        DataGridView_Opn.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Opn.Columns(2).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView_Opn.Columns(3).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView_Opn.Columns(4).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Opn.Columns(5).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Opn.Columns(11).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Opn.Columns(12).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Opn.Columns(13).DefaultCellStyle.BackColor = Color.LightYellow

        Cmb = New DataGridViewComboBoxColumn
        With Cmb
            ' The single-space item gives the combo a blank choice next to the named shapes.
            .Items.Add(" ")
            .Items.Add("扉窓")
            .Items.Add("窓扉")
            .Items.Add("窓扉窓")
            .Items.Add("扉窓扉")
            .DataPropertyName = "O_Column"
        End With
        ' Inserting at the old column's index and then removing the old column puts the combo in
        ' the same position, and DataPropertyName keeps the binding. The widths set by index below
        ' rely on this.
        ' Mono gives the grid a current cell in its new row before Load; without clearing it the
        ' column swaps below leave that row short of cells.
        DataGridView_Opn.CurrentCell = Nothing
        DataGridView_Opn.Columns.Insert(DataGridView_Opn.Columns("O_Column").Index, Cmb)
        DataGridView_Opn.Columns.Remove("O_Column")
        Cmb.Name = "形状"
        ' Column 1 is where the shape combo now sits, the same column Set_Ele_Text fills from
        ' Wal_Opn_typ.
        DataGridView_Opn.Columns(1).Width = 70


        Cmb = New DataGridViewComboBoxColumn
        With Cmb
            .Items.Add(" ")
            .Items.Add("天端")
            .DataPropertyName = "k_Column1"
        End With
        DataGridView_Opn.Columns.Insert(DataGridView_Opn.Columns("k_Column1").Index, Cmb)
        DataGridView_Opn.Columns.Remove("k_Column1")
        Cmb.Name = "小口型枠横"
        ' Indexes 14 and 15 hold the two 小口型枠 combos; Set_Ele_Text writes Wal_Opn_ko_yoko and
        ' Wal_Opn_ko_tate into the same indexes.
        DataGridView_Opn.Columns(14).Width = 80

        Cmb = New DataGridViewComboBoxColumn
        With Cmb
            .Items.Add(" ")
            .Items.Add("片側")
            .Items.Add("両側")
            .DataPropertyName = "k_Column2"
        End With
        DataGridView_Opn.Columns.Insert(DataGridView_Opn.Columns("k_Column2").Index, Cmb)
        DataGridView_Opn.Columns.Remove("k_Column2")
        Cmb.Name = "小口型枠縦"
        DataGridView_Opn.Columns(15).Width = 80

        '**スリット配置グリッドの設定
        DataGridView_Srt.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Srt.Columns(1).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView_Srt.Columns(2).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Srt.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView_Srt.Columns(6).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Srt.Columns(7).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Srt.Columns(8).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Srt.Columns(9).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView_Srt.Columns(10).DefaultCellStyle.BackColor = SystemColors.Info
        DataGridView_Srt.Columns(11).DefaultCellStyle.BackColor = SystemColors.Info

        Cmb = New DataGridViewComboBoxColumn
        With Cmb
            .Items.Add(" ")
            .Items.Add("鉛直")
            .Items.Add("水平")
            .DataPropertyName = "S_Column1"
        End With
        ' Cleared for the same reason as the opening grid's current cell, before this grid's first
        ' column swap.
        DataGridView_Srt.CurrentCell = Nothing
        DataGridView_Srt.Columns.Insert(DataGridView_Srt.Columns("S_Column1").Index, Cmb)
        DataGridView_Srt.Columns.Remove("S_Column1")
        Cmb.Name = "鉛直･水平"
        DataGridView_Srt.Columns(1).Width = 70

        ' Grid_Opn_Col_n serves as the last column index here and when rows are saved. Turning off
        ' sorting keeps rows in the order they were entered, and Wal_Data_Put writes them in that
        ' order.
        For i = 0 To Grid_Opn_Col_n
            DataGridView_Opn.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView_Opn.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Only columns 0 to 13 are centered, so the combos at 14 and 15 and column 16 keep the
        ' default alignment.
        For i = 0 To 13
            DataGridView_Opn.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Cmb_Col = New DataGridViewComboBoxColumn
        With Cmb_Col
            .Items.Add(" ")
            .Items.Add("拾う")
            .Items.Add("拾わない")
            .DataPropertyName = "S_Column8"
        End With
        ' Same swap as above, through a separate variable. The new combo takes S_Column8's place
        ' and is then sized as column 9.
        DataGridView_Srt.Columns.Insert(DataGridView_Srt.Columns("S_Column8").Index, Cmb_Col)
        DataGridView_Srt.Columns.Remove("S_Column8")
        Cmb_Col.Name = "差筋か所"
        DataGridView_Srt.Columns(9).Width = 70


        Cmb = New DataGridViewComboBoxColumn
        With Cmb
            .Items.Add(" ")
            .Items.Add("亜鉛ﾒｯｷ品")
            .Items.Add("ｴﾎﾟｷｼ樹脂品")
            .DataPropertyName = "S_Column11"
        End With
        DataGridView_Srt.Columns.Insert(DataGridView_Srt.Columns("S_Column11").Index, Cmb)
        DataGridView_Srt.Columns.Remove("S_Column11")
        Cmb.Name = "差筋仕様"
        ' Column 12 is the 差筋仕様 combo, the index Set_Ele_Text fills from Wal_Srt_sa.
        DataGridView_Srt.Columns(12).Width = 100


        For i = 0 To Grid_Srt_Col_n
            DataGridView_Srt.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView_Srt.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Centering skips column 0 and the last column, Grid_Srt_Col_n.
        For i = 1 To Grid_Srt_Col_n - 1
            DataGridView_Srt.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub

#End Region

    Private Sub List_no_Up(ByRef fu As String, ByRef bx As String, ByRef by As String, ByRef In_mod As String)

        ' 作成日: 2012/09/14
        '(機能)一覧リスト更新
        '(引数)fu       :番号
        '     :bx       :種別
        '     :by       :高さ
        Dim i As Integer
        Dim tmp1 As String
        ' A blank or space-only number leaves the list untouched.
        If VB.Len(VB.Trim(fu)) <= 0 Then Exit Sub
        ' An entry is built as the number from FixStr(fu, 10), a space, bx, a space and by. The
        ' number part is sized to 10 because the lookups read it back as an entry's first 10
        ' characters.
        Dim wfu As String = FixStr(fu, 10)
        Dim wbx As String = FixStr(bx, 7)
        ' Linear search. An entry longer than 10 characters is cut to its first 10 before the
        ' trimmed comparison, so an entry whose first 10 characters trim to W1 matches fu = W1,
        ' whatever follows.
        For i = 0 To List_no.Items.Count - 1
            If VB.Len(VB.Trim(List_no.Items(i))) > 0 Then
                tmp1 = ""
                If VB.Len(VB.Trim(List_no.Items(i))) > 10 Then
                    tmp1 = VB.Mid(List_no.Items(i), 1, 10)
                Else
                    tmp1 = List_no.Items(i)
                End If
                ' The match is made against fu, so a number read twice while loading replaces
                ' its entry instead of adding a second one.
                If VB.Trim(tmp1) = VB.Trim(fu) Then
                    List_no.Items(i) = wfu & " " & wbx & " " & by
                    List_no.SelectedIndex = i
                    Exit Sub
                End If
            End If
        Next i
        ' Reached only when no entry matched. Clr_Text(0) empties the fields and grids but keeps
        ' bfu, so a caller that still needs the form must refill it afterwards, as the paste
        ' handler does.
        Call Clr_Text(0)
        ' In_mod = New appends without changing the selection. Any other value also selects the
        ' new entry, using the index that Items.Add returns.
        If In_mod = "New" Then
            List_no.Items.Add(wfu & " " & wbx & " " & by)
        Else
            List_no.SelectedIndex = List_no.Items.Add(wfu & " " & wbx & " " & by)
        End If
    End Sub

    Private Sub Put_data()

        ' 作成日: 2012/09/20
        Wal_Bfu = VB.Trim(Me.bfu.Text)
        ' The order matters: the member on screen is written to its own temp file first, so
        ' Connection_Data, which rebuilds the data file from every listed member's temp file,
        ' picks up the new values.
        Call Wal_Data_Put()
        Me.Pict1.Invalidate()
        Call Connection_Data()

    End Sub

    Private Sub Wal_Data_Put()

        ' 作成日: 2012/09/10
        Dim wrk1 As String
        Dim wrk2 As String
        Dim myFile As String
        Dim i As Short
        Dim j As Short
        ' Without a member number there is no file name to write to, so nothing is saved.
        If VB.Len(VB.Trim(Me.bfu.Text)) <= 0 Then Exit Sub
        ' Every record line starts with the member number and Ele_k, then a tag and its fields,
        ' all joined by Ele_k. For example, number W1 with wpl text 150 gives W1, Ele_k, 壁板,
        ' Ele_k, 150, Ele_k and the type text.
        wrk1 = VB.Trim(Me.bfu.Text) & Ele_k
        wrk2 = ""
        ' There is one temp file per member, named from Set_Ident_Code of the number.
        ' Connection_Data builds the same kind of name from each list entry to find the file
        ' again.
        myFile = Data_Dir & "\Temp\" & "Wal_Ele_" & _
                      Set_Ident_Code(VB.Trim(bfu.Text)) & ".tmp"
        ' Output mode replaces the file, so each save rewrites the member's whole set of records.
        FileOpen(11, myFile, OpenMode.Output)


        wrk2 = wrk1 & "部材符号" & Ele_k & VB.Trim(Me.bfu.Text)
        PrintLine(11, wrk2)
        wrk2 = wrk1 & "壁板" & Ele_k & VB.Trim(Me.wpl.Text) & Ele_k & VB.Trim(Me.Combo_Typ.Text)
        PrintLine(11, wrk2)
        ' The field order here is the record layout: left, right, lower and upper lengths, then
        ' thn, thk, yhn, yhk and Combo_futa.
        wrk2 = wrk1 & "垂腰袖壁" & Ele_k & VB.Trim(Me.sde_ll.Text) & Ele_k & VB.Trim(Me.sde_rl.Text) & Ele_k & VB.Trim(Me.sde_dl.Text) & Ele_k & VB.Trim(Me.sde_ul.Text)
        wrk2 = wrk2 & Ele_k & VB.Trim(Me.thn.Text) & Ele_k & VB.Trim(Me.thk.Text) & Ele_k & VB.Trim(Me.yhn.Text) & Ele_k & VB.Trim(Me.yhk.Text) & Ele_k & VB.Trim(Me.Combo_futa.Text)
        PrintLine(11, wrk2)
        wrk2 = wrk1 & "作図スパン" & Ele_k & VB.Trim(Me.spn_x.Text) & Ele_k & VB.Trim(Me.spn_z.Text)
        PrintLine(11, wrk2)
        ' An opening row is saved only when column 4 is non-blank, so a row left blank there is
        ' dropped. For each kept row, columns 0 to Grid_Opn_Col_n are written, and blank cells
        ' become empty fields.
        For j = 0 To DataGridView_Opn.RowCount - 1
            '**開口配置
            If VB.Len(VB.Trim(DataGridView_Opn.Item(4, j).Value)) > 0 Then
                wrk2 = wrk1 & "開口配置"
                For i = 0 To Grid_Opn_Col_n
                    wrk2 = wrk2 & Ele_k & DataGridView_Opn.Item(i, j).Value
                Next
                PrintLine(11, wrk2)
            End If
        Next

        ' Slit rows follow the same rule, keyed on column 1, the 鉛直･水平 combo.
        For j = 0 To DataGridView_Srt.RowCount - 1

            '**スリット配置
            If VB.Len(VB.Trim(DataGridView_Srt.Item(1, j).Value)) > 0 Then
                wrk2 = wrk1 & "スリット配置"
                For i = 0 To Grid_Srt_Col_n
                    wrk2 = wrk2 & Ele_k & DataGridView_Srt.Item(i, j).Value
                Next
                PrintLine(11, wrk2)
            End If
        Next

        wrk2 = wrk1 & "連層耐震壁" & Ele_k & VB.Trim(Me.Combo_rensou.Text)
        PrintLine(11, wrk2)
        wrk2 = wrk1 & "開口補強縦筋" & Ele_k & VB.Trim(Me.Combo_kai_tate.Text)
        PrintLine(11, wrk2)
        FileClose(11)

    End Sub
    Private Sub Connection_Data()

        ' 作成日: 2012/10/16
        Dim i As Integer
        Dim j As Integer
        Dim wrk1 As String
        Dim wrk2 As String
        Dim wrk3 As String
        Dim myDataFile As String
        wrk2 = ""
        ' Members are joined into a work file first, and the old data file is touched only after
        ' the join is complete.
        myDataFile = Data_Dir & "\Temp\" & "Wal_Ele_Work.tmp"
        FileOpen(11, myDataFile, OpenMode.Output)
        ' Entries are handled in list order, so the data file holds members in the order List_no
        ' shows them.
        For i = 0 To List_no.Items.Count - 1
            wrk1 = VB.Left(List_no.Items(i), 10)
            If VB.Len(VB.Trim(wrk1)) > 0 Then
                wrk3 = Data_Dir & "\Temp\" & "Wal_Ele_" & _
                              Set_Ident_Code(wrk1) & ".tmp"
                ' A member with no temp file, or an empty one, adds nothing. Blank lines inside a
                ' file are skipped as well.
                If VB.Len(Dir(wrk3, vbNormal)) > 0 Then
                    If FileLen(wrk3) > 0 Then
                        FileOpen(1, wrk3, OpenMode.Input)
                        Do While Not EOF(1)
                            wrk2 = LineInput(1)
                            If VB.Len(VB.Trim(wrk2)) > 0 Then
                                PrintLine(11, wrk2)
                            End If
                            j = j + 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next i
        FileClose(11)
        If VB.Len(Dir(myDataFile, vbNormal)) > 0 Then
            If FileLen(myDataFile) > 0 Or List_no.Items.Count = 0 Then
                ' Rename does not overwrite an existing file, so the old data file is deleted
                ' first. This runs when the merged file has content or the list is empty, so a
                ' list whose members have no data leaves the old data file in place.
                If VB.Len(Dir(Data_path, vbNormal)) > 0 Then Kill(Data_path)
                Rename(myDataFile, Data_path)
            End If
        End If
    End Sub

    Private Sub Clr_Text(ByRef Flg As Object)

        ' 作成日: 2012/09/10
        ' (機能) テキストをクリアする
        If Flg = 1 Then Me.bfu.Text = ""
        ' Only Flg = 1 also clears bfu, so Clr_Text(0) keeps the number the caller has just set.
        ' Combo_Typ keeps its text in both cases.
        Me.Copy_fu.Text = ""
        Me.wpl.Text = ""
        Me.sde_ll.Text = ""
        Me.sde_rl.Text = ""
        Me.sde_dl.Text = ""
        Me.sde_ul.Text = ""
        Me.thn.Text = ""
        Me.thk.Text = ""
        Me.yhn.Text = ""
        Me.yhk.Text = ""
        Me.Combo_rensou.Text = ""
        Me.Combo_kai_tate.Text = ""
        Me.spn_x.Text = ""
        Me.spn_z.Text = ""
        ' Rows.Clear followed by RowCount = 1 leaves a single blank row, and the stored
        ' current-cell positions go back to the top-left.
        DataGridView_Opn.Rows.Clear()
        Grid_Opn_Cell_X = 0
        Grid_Opn_Cell_Y = 0
        DataGridView_Opn.RowCount = 1
        DataGridView_Srt.Rows.Clear()
        Grid_Srt_Cell_X = 0
        Grid_Srt_Cell_Y = 0
        DataGridView_Srt.RowCount = 1
        ' The side-wall fields return to the Window colour; Set_Ele_Text greys some of them again
        ' according to the wall type.
        Me.sde_ll.BackColor = SystemColors.Window
        Me.sde_rl.BackColor = SystemColors.Window
        Me.thn.BackColor = SystemColors.Window
        Me.thk.BackColor = SystemColors.Window
        Me.sde_dl.BackColor = SystemColors.Window
        Me.sde_ul.BackColor = SystemColors.Window
        Me.yhn.BackColor = SystemColors.Window
        Me.yhk.BackColor = SystemColors.Window
        Me.Combo_futa.Text = ""
        Me.Pict1.Image = Nothing

    End Sub

    Private Sub Set_Ele_Text()

        ' 作成日: 2012/09/10
        Dim i As Integer
        ' Starts from a cleared form so nothing from the previous member remains. Every caller
        ' here calls Wal_Ele_Get before this, and the form is then filled from the Wal_ fields.
        Call Clr_Text(0)
        Me.wpl.Text = Wal_Wpl
        Me.Combo_Typ.Text = Wal_Typ
        Me.Combo_rensou.Text = Wal_rensou
        Me.Combo_kai_tate.Text = Wal_kai_tate
        Me.sde_ll.Text = Wal_Sde_L
        Me.sde_rl.Text = Wal_Sde_R
        Me.sde_dl.Text = Wal_Sde_D
        Me.sde_ul.Text = Wal_Sde_U
        Me.thn.Text = Wal_Sde_thn
        Me.thk.Text = Wal_Sde_thk
        Me.yhn.Text = Wal_Sde_yhn
        Me.yhk.Text = Wal_Sde_yhk
        Me.Combo_futa.Text = Wal_Sde_futa
        Me.spn_x.Text = Wal_Spn_x
        Me.spn_z.Text = Wal_Spn_z

        '****開口配置にデータを表示する
        For i = 0 To Wal_Opn_n
            ' Only openings with a non-blank Wal_Opn_w0 are shown. That value goes to column 4,
            ' the column Wal_Data_Put checks before saving a row.
            If VB.Len(VB.Trim(Wal_Opn_w0(i))) > 0 Then
                DataGridView_Opn.Rows.Add()
                DataGridView_Opn.Item(0, i).Value = Wal_Opn_tfu(i)
                DataGridView_Opn.Item(1, i).Value = Wal_Opn_typ(i)
                DataGridView_Opn.Item(2, i).Value = Wal_Opn_lr(i)
                DataGridView_Opn.Item(3, i).Value = Wal_Opn_ud(i)
                DataGridView_Opn.Item(4, i).Value = Wal_Opn_w0(i)
                DataGridView_Opn.Item(5, i).Value = Wal_Opn_h0(i)
                DataGridView_Opn.Item(6, i).Value = Wal_Opn_kh(i)
                DataGridView_Opn.Item(7, i).Value = Wal_Opn_dw(i)
                DataGridView_Opn.Item(8, i).Value = Wal_Opn_dw2(i)
                DataGridView_Opn.Item(9, i).Value = Wal_Opn_ww(i)
                DataGridView_Opn.Item(10, i).Value = Wal_Opn_wh(i)
                DataGridView_Opn.Item(11, i).Value = Wal_Opn_ht(i)
                DataGridView_Opn.Item(12, i).Value = Wal_Opn_hy(i)
                DataGridView_Opn.Item(13, i).Value = Wal_Opn_hn(i)
                DataGridView_Opn.Item(14, i).Value = Wal_Opn_ko_yoko(i)
                DataGridView_Opn.Item(15, i).Value = Wal_Opn_ko_tate(i)
                DataGridView_Opn.Item(16, i).Value = Wal_Opn_bik(i)
            End If
        Next

        '****スリット配置にデータを表示する
        For i = 0 To Wal_Srt_n
            ' Only slits with a non-blank Wal_Srt_pos are shown. That value lands in column 1,
            ' which matches the rule used when slits are saved.
            If VB.Len(VB.Trim(Wal_Srt_pos(i))) > 0 Then
                DataGridView_Srt.Rows.Add()
                DataGridView_Srt.Item(0, i).Value = Wal_Srt_fu(i)
                DataGridView_Srt.Item(1, i).Value = Wal_Srt_pos(i)
                DataGridView_Srt.Item(2, i).Value = Wal_Srt_dis(i)
                DataGridView_Srt.Item(3, i).Value = Wal_Srt_sta(i)
                DataGridView_Srt.Item(4, i).Value = Wal_Srt_l0(i)
                DataGridView_Srt.Item(5, i).Value = Wal_Srt_w0(i)
                DataGridView_Srt.Item(6, i).Value = Wal_Srt_sk(i)
                DataGridView_Srt.Item(7, i).Value = Wal_Srt_sp(i)
                DataGridView_Srt.Item(8, i).Value = Wal_Srt_sl(i)
                DataGridView_Srt.Item(9, i).Value = Wal_Srt_sn(i)
                DataGridView_Srt.Item(10, i).Value = Wal_Srt_hn(i)
                DataGridView_Srt.Item(11, i).Value = Wal_Srt_hk(i)
                DataGridView_Srt.Item(12, i).Value = Wal_Srt_sa(i)
            End If
        Next
        ' The wall type decides which side-wall fields look editable. A type containing 全面 greys
        ' all four; 袖 or 独立 leaves left and right white; 垂 leaves lower and upper white. The first
        ' test that matches wins, so a type with both 袖 and 垂 is treated as 袖. A type matching
        ' none keeps the colours Clr_Text set.
        If InStr(1, Me.Combo_Typ.Text, "全面") <> 0 Then
            Me.sde_ll.BackColor = SystemColors.Control
            Me.sde_rl.BackColor = SystemColors.Control
            Me.sde_dl.BackColor = SystemColors.Control
            Me.sde_ul.BackColor = SystemColors.Control
        ElseIf InStr(1, Me.Combo_Typ.Text, "袖") Or InStr(1, Me.Combo_Typ.Text, "独立") Then
            Me.sde_ll.BackColor = SystemColors.Window
            Me.sde_rl.BackColor = SystemColors.Window
            Me.sde_dl.BackColor = SystemColors.Control
            Me.sde_ul.BackColor = SystemColors.Control
        ElseIf InStr(1, Me.Combo_Typ.Text, "垂") Then
            Me.sde_ll.BackColor = SystemColors.Control
            Me.sde_rl.BackColor = SystemColors.Control
            Me.sde_dl.BackColor = SystemColors.Window
            Me.sde_ul.BackColor = SystemColors.Window
        End If
        Me.Pict1.Invalidate()

    End Sub

    Private Sub List_no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_no.Click

        ' 作成日: 2009/11/17
        ' (機能) リスト№クリック時の処理
        If VB.Len(VB.Trim(Me.bfu.Text)) > 0 Then Call Put_data()
        ' The member on screen was saved before this check, so a click that selects nothing still
        ' saves. Otherwise the selected entry's first 10 characters, trimmed, become the number
        ' that is loaded and shown.
        If List_no.SelectedIndex < 0 Then Exit Sub
        Me.bfu.Text = VB.Trim(VB.Left(Me.List_no.Items(Me.List_no.SelectedIndex), 10))
        Call Wal_Ele_Get(bfu.Text)
        Call Set_Ele_Text()

    End Sub
    Private Sub List_no_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown

        ' 作成日: 2012/09/10
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyDown fires before the selection moves, so the neighbouring item is loaded here.
        ' Like a click, the current member is saved first.
        If (KeyCode = System.Windows.Forms.Keys.Up Or KeyCode = System.Windows.Forms.Keys.Down) And VB.Len(VB.Trim(Me.bfu.Text)) > 0 Then Call Put_data()
        ' Up at the first item, or Down at the last, loads nothing, although the save above has
        ' already run.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            If Me.List_no.SelectedIndex > 0 Then
                Me.bfu.Text = VB.Trim(VB.Left(Me.List_no.Items(Me.List_no.SelectedIndex - 1), 10))
                Call Wal_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Then
            If Me.List_no.SelectedIndex < Me.List_no.Items.Count - 1 Then
                Me.bfu.Text = VB.Trim(VB.Left(Me.List_no.Items(Me.List_no.SelectedIndex + 1), 10))
                Call Wal_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If
        End If
    End Sub

    Private Sub List_no_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp

        ' 作成日: 2012/09/18
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim pos As Point
        ' Dividing a MouseButtons value by &H100000 gives Left 1, Right 2 and Middle 4. Right's 2
        ' equals MsgBoxResult.Cancel, so the menu opens only when the right button is released, at
        ' the pointer's screen position.
        If Button = VB.MsgBoxResult.Cancel Then
            pos = System.Windows.Forms.Control.MousePosition
            ContextMenuStrip3.Show(pos)
        End If
    End Sub
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click

        ' 作成日: 2012/09/18
        If List_no.SelectedIndex < 0 Then Exit Sub
        ' Only the number part is kept: the first 10 characters of a longer entry, or else the
        ' whole entry, trimmed either way. No data is read until paste.
        If VB.Len(VB.Trim(List_no.Items(List_no.SelectedIndex))) > 10 Then
            List_no_Copy_fu = VB.Trim(VB.Mid(List_no.Items(List_no.SelectedIndex), 1, 10))
        Else
            List_no_Copy_fu = VB.Trim(List_no.Items(List_no.SelectedIndex))
        End If

    End Sub
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click

        ' 作成日: 2012/09/18
        Dim strMsg As String
        Dim MsgTitle As String
        Dim Ans As Microsoft.VisualBasic.MsgBoxResult
        MsgTitle = "部材定義"
        ' If nothing has been copied, or the copy is blank, a notice is shown and nothing changes.
        If VB.Len(VB.Trim(List_no_Copy_fu)) <= 0 Then
            strMsg = "コピー元が指定されていません。"
            Ans = MessageBox.Show(strMsg, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        strMsg = "< " & List_no_Copy_fu & " >" & "を貼付けます。よろしいですか？"
        ' Yes, No and Cancel are offered, but only Yes pastes; the other two leave the form as it
        ' was.
        Ans = MessageBox.Show(strMsg, MsgTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        '貼付け処理YESのとき
        If Ans = MsgBoxResult.Yes Then
            ' Loads the copied member's data and shows it under the current number, because
            ' Set_Ele_Text leaves bfu unchanged.
            Call Wal_Ele_Get(List_no_Copy_fu)
            Call Set_Ele_Text()
            ' Updates or adds the list entry for the current number. When an entry is added,
            ' List_no_Up's Clr_Text(0) empties the form, which is why Set_Ele_Text runs again. The
            ' pasted values reach the temp file only when Put_data next runs.
            Call List_no_Up(bfu.Text, wpl.Text, Combo_Typ.Text, "")
            Call Set_Ele_Text()
        ElseIf Ans = MsgBoxResult.No Then
        End If

    End Sub
End Class
