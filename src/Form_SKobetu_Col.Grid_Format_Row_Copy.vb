' Resets the column-detail inputs, styles the form's three grids, splits a delimited data file
' into one temp file per record group, and writes the selected DataGridView1 row plus all detail
' inputs out as a copy record. Clr_Text empties inputs and grids, then calls Text_BackColor_Set so
' the field colors match the calculation mode. S_Kobetu_Col_Development and the copy handler build
' temp-file names the same way from Data_Dir, Taitol and Set_Ident_Code, so a row's split file is
' found again from its column 0 value. Set_DataGrid_Format swaps three DataGridView2 columns for
' combo-box columns, and the widths it sets by index assume those swaps. The copy handler runs
' from the right-click menu that DataGridView1_MouseUp opens.
Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any Flg other than "1" keeps the current row's key cell. All other inputs are emptied either
    ''' way.
    ''' </summary>
    Private Sub Clr_Text(Flg As String)
        '区分番号のクリア要求があれば
        If Flg = "1" Then
            ' DataGrid1_Cell_Y picks the row. Column 0 is the cell the copy handler later reads as
            ' that row's key.
            DataGridView1.Item(0, DataGrid1_Cell_Y).Value = ""
        End If

        ' The numeric flange and size values are zeroed together with the text inputs, so values
        ' from the previous record do not carry over.
        Col_Flange_t = 0
        Col_Bx = 0
        Col_By = 0

        Combo_calc.Text = ""
        Combo_pos.Text = ""

        spn_siki.Text = ""

        inam.Text = ""
        jnam.Text = ""
        spnl.Text = ""
        cfu.Text = ""

        jnt.Text = ""
        jnt_Lvl.Text = ""

        bpl_nam.Text = ""
        bpl_lvl.Text = ""

        buz_i.Text = ""
        lvl_i.Text = ""
        Label_Gi.Text = ""
        Combo_yoko_i.Text = ""

        buz_j.Text = ""
        lvl_j.Text = ""
        Label_Gj.Text = ""
        Combo_yoko_j.Text = ""

        sig_i.Text = ""
        Combo_sig_i.Text = ""
        sig_j.Text = ""
        Combo_sig_j.Text = ""

        Label_Cx.Text = ""
        Label_Cy.Text = ""

        Edge_il.Text = ""
        Center_l.Text = ""

        sabi_kom.Text = ""
        sabi_pos.Text = ""

        taika_Kom.Text = ""
        taika_pos.Text = ""
        taika_Clr.Text = ""
        mekki_Kom.Text = ""

        ' Unlike the text fields around it, the panel calculation combo goes back to the
        ' Scj_dai_jyo value rather than to blank.
        Combo_Pan_Calc.Text = Scj_dai_jyo
        Combo_Pan_Auto.Text = ""

        ' Rows.Clear followed by RowCount = 1 leaves a single empty row. The cell trackers go back
        ' to 0,0 so they cannot point past that row.
        DataGridView2.Rows.Clear()
        DataGrid2_Cell_X = 0
        DataGrid2_Cell_Y = 0
        DataGridView2.RowCount = 1

        DataGridView101.Rows.Clear()
        DataGrid101_Cell_X = 0
        DataGrid101_Cell_Y = 0
        DataGridView101.RowCount = 1


        ' These labels go back to the neutral LightGray.
        Label_kijyun_j.BackColor = Color.LightGray
        Label_i.BackColor = Color.LightGray
        Label_Cx.BackColor = Color.LightGray
        Label_Gj.BackColor = Color.LightGray
        Label_Gi.BackColor = Color.LightGray
        Label_Ci.BackColor = Color.LightGray

        ' Called last because it reads Combo_calc.Text, which was just blanked, so after a clear
        ' the non-manual color scheme always applies.
        Text_BackColor_Set()

    End Sub

    ''' <summary>
    ''' InStr returns 0 when "手動" is absent, which If treats as False. Any position, such as 1 for
    ''' text starting with it, counts as True. Manual mode greys out the five name, length and
    ''' support fields and makes Center_l a normal input. Otherwise those fields are highlighted and
    ''' Center_l is greyed.
    ''' </summary>
    Private Sub Text_BackColor_Set()

        If InStr(1, Combo_calc.Text, "手動") Then
            inam.BackColor = SystemColors.Control
            jnam.BackColor = SystemColors.Control
            spnl.BackColor = SystemColors.Control
            buz_j.BackColor = SystemColors.Control
            buz_i.BackColor = SystemColors.Control
            Center_l.BackColor = SystemColors.Window
        Else
            inam.BackColor = Color.LightYellow
            jnam.BackColor = Color.LightYellow
            spnl.BackColor = Color.LightYellow
            buz_j.BackColor = Color.LightCyan
            buz_i.BackColor = Color.LightCyan
            Center_l.BackColor = SystemColors.Control
        End If

    End Sub

    ''' <summary>
    ''' Does nothing when the file is missing or empty. Each "区分番号" line starts a new group whose
    ''' temp file is named from that line's key, and later lines with the same key are appended to
    ''' it.
    ''' </summary>
    Private Sub S_Kobetu_Col_Development(In_path As String)

        ' Dir returns an empty string for a missing path, so Len is 0 and the file is skipped.
        If Len(Dir(In_path)) > 0 Then
            If FileLen(In_path) > 0 Then

                FileOpen(11, In_path, OpenMode.Input)

                Dim wrt_S As String
                Dim Save_Ident_Code = ""
                Do Until EOF(11)

                    wrt_S = LineInput(11)

                    ' Lines without the Ele_k separator are ignored.
                    If InStr(1, wrt_S, Ele_k) Then

                        Dim Ident_Code As String = ""
                        ' The key is everything before the first Ele_k. For a line whose first
                        ' field is A1, Ident_Code is A1.
                        Ident_Code = Mid(wrt_S, 1, InStr(1, wrt_S, Ele_k) - 1)

                        ' Lines with a blank key are skipped.
                        If Len(Trim(Ident_Code)) > 0 Then
                            '名前がある????
                            If InStr(1, wrt_S, "区分番号") Then

                                ' Handle 1 is closed at each 区分番号 line, so every line up to the
                                ' next 区分番号 line goes to the same temp file.
                                If Save_Ident_Code.Length > 0 Then
                                    FileClose(1)
                                End If
                                ' Remembered so that the following lines are matched against this
                                ' group's key.
                                Save_Ident_Code = Ident_Code

                                Dim Tmp_S As String
                                Tmp_S = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Save_Ident_Code) & ".tmp"

                                FileOpen(1, Tmp_S, OpenMode.Output)
                                PrintLine(1, wrt_S)
                            Else
                                ' A line whose key differs from the current group is dropped.
                                ' Lines before the first "区分番号" line never match, because
                                ' Save_Ident_Code is still empty and the key is non-blank.
                                If Ident_Code = Save_Ident_Code Then
                                    PrintLine(1, wrt_S)
                                End If
                            End If
                        End If
                    End If
                Loop

                ' Closes the last group's temp file and the input.
                FileClose(1)
                FileClose(11)

            End If
        End If

    End Sub

    Private Sub Set_DataGrid_Format()

        Dim i As Short
        ''''''''''''''''''''''''''''''''''
        'DataGridVIew1について
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow

        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan


        ' The loop bound is inclusive, so it touches Grid1_Col_n + 1 columns.
        For i = 0 To Grid1_Col_n
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        ''''''''''''''''''''''''''''''''''
        'DataGridView2_Updateについて
        For i = 0 To Grid2_Col_n
            DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView2.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        DataGridView2.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView2.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView2.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView2.ColumnHeadersDefaultCellStyle.BackColor = Color.LightCyan
        DataGridView2.Columns(3).DefaultCellStyle.BackColor = Color.LightGray

        'ダイヤフラムタイプ
        Dim DtypeColumn As New DataGridViewComboBoxColumn
        ' The empty item is needed because a DataGridViewComboBoxCell raises a DataError for a
        ' value that is not in Items. With it, blank cells stay valid.
        DtypeColumn.Items.Add("通しﾀﾞｲﾔ")
        DtypeColumn.Items.Add("内ﾀﾞｲﾔ")
        DtypeColumn.Items.Add("")
        DtypeColumn.DataPropertyName = "Column12"

        ' The new column is inserted at the designer column's index and the old column is then
        ' removed, so the combo takes the same position and binds through the same
        ' DataPropertyName.
        DataGridView2.Columns.Insert(DataGridView2.Columns("DataGridView2Column12").Index, DtypeColumn)
        DataGridView2.Columns.Remove("DataGridView2Column12")

        DtypeColumn.Name = "ﾀﾞｲﾔﾀｲﾌﾟ"
        ' The width is set by index rather than through DtypeColumn, so it applies to whatever
        ' column sits at position 13 after the swap.
        DataGridView2.Columns(13).Width = 70

        '方向
        Dim DirColumn As New DataGridViewComboBoxColumn
        DirColumn.Items.Add("L")
        DirColumn.Items.Add("R")
        DirColumn.Items.Add("U")
        DirColumn.Items.Add("D")
        DirColumn.Items.Add("")
        DirColumn.DataPropertyName = "Column00"

        DataGridView2.Columns.Insert(DataGridView2.Columns("DataGridView2Column00").Index, DirColumn)
        DataGridView2.Columns.Remove("DataGridView2Column00")

        DirColumn.Name = "方向"
        ' Set by index, so it applies to position 0 after the direction column replaced the
        ' designer column.
        DataGridView2.Columns(0).Width = 50

        '算定
        Dim SanColumn As New DataGridViewComboBoxColumn
        SanColumn.Items.Add("top")
        SanColumn.Items.Add("down")
        SanColumn.Items.Add("off")
        SanColumn.Items.Add("on")
        SanColumn.Items.Add("")
        SanColumn.DataPropertyName = "Column18"

        DataGridView2.Columns.Insert(DataGridView2.Columns("DataGridView2Column18").Index, SanColumn)
        DataGridView2.Columns.Remove("DataGridView2Column18")

        SanColumn.Name = "算定"
        ' Set by index, so it applies to position 19 after the swap.
        DataGridView2.Columns(19).Width = 60

        ''''''''''''''''''''''''''''''''''
        'DataGridView101_Updateについて
        For i = 0 To Grid101_Col_n
            DataGridView101.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView101.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        DataGridView101.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView101.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView101.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView101.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView101.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView101.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon

        DataGridView101.Columns(1).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView101.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView101.Columns(6).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView101.Columns(8).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView101.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView101.Columns(10).DefaultCellStyle.BackColor = Color.LightYellow

    End Sub

    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp

        '右クリックの時のみ動作

        Dim Button As Short = eventArgs.Button \ &H100000
        ' MouseButtons.Right is &H200000, so integer division by &H100000 gives 2 for a right
        ' click and 1 for a left click.
        Dim State As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If Button = 2 Then
            Dim mp As Point = System.Windows.Forms.Control.MousePosition
            ' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show expects.
            ContextMenuStrip1.Show(mp)
        End If

    End Sub

    ''' <summary>
    ''' Inserts an empty row at the current row's index and pushes that row down.
    ''' </summary>
    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem.Click
        '行を挿入する
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
    End Sub

    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click

        Dim i As Short, j As Short

        Dim Data_Empty = False

        ' Data_Empty becomes True only when column 1 of the current row has text. The check below
        ' stops the copy while it is False.
        If Len(Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
            Data_Empty = True
        End If

        If Not Data_Empty Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが空白です。 処理中止。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Column 0 holds the row's key and is needed to build the temp-file names.
        DataGridview1_Copy_No = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
        If Not Len(Trim(DataGridview1_Copy_No)) > 0 Then
            Exit Sub
        End If


        ' Same name pattern as the temp files written when splitting the data file.
        Dim File_name As String = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
        ' Only the prefix differs from File_name: Top_Copy_ replaces Taitol.
        Dim Copy_file_name As String = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"

        ' The split file is copied only if it exists and is non-empty. Otherwise no Top_Copy_ file
        ' is produced for this key.
        If Len(Dir(File_name)) > 0 Then
            If FileLen(File_name) > 0 Then
                FileCopy(File_name, Copy_file_name)
            End If
        End If

        'Topフォームのデータをコピーし保存する。
        Dim file_entry As String = "Top_Copy_element_r.tmp"
        ' Every line written below starts with key plus Ele_k, the same layout
        ' S_Kobetu_Col_Development splits on.
        Dim tag_key As String = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Dim Data_S As String = ""

        FileOpen(11, file_entry, OpenMode.Output)

        '1行目
        If Not Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
            Exit Sub
        End If

        ' The first line carries "区分番号", so reading this file back would start a group for the
        ' key. It is followed by every DataGridView1 column of the current row. For columns A1, X
        ' and Y the line reads A1, 区分番号, A1, X, Y, joined by Ele_k.
        Data_S = tag_key & "区分番号"
        For j = 0 To Grid1_Col_n
            Data_S = Data_S & Ele_k & DataGridView1.Item(j, DataGridView1.CurrentCellAddress.Y).Value
        Next j
        PrintLine(11, Data_S)

        ' Field order fixes each value's position in the record. Reordering here changes what
        ' every position means to a reader of the file.
        Data_S = tag_key & "柱配置"
        Data_S = Data_S & Ele_k & Combo_calc.Text & Ele_k & Combo_pos.Text
        Data_S = Data_S & Ele_k & cfu.Text & Ele_k & inam.Text & Ele_k & spnl.Text & Ele_k & jnam.Text & Ele_k & spn_siki.Text
        PrintLine(11, Data_S)

        Data_S = tag_key & "柱脚"
        Data_S = Data_S & Ele_k & bpl_nam.Text & Ele_k & bpl_lvl.Text
        PrintLine(11, Data_S)

        Data_S = tag_key & "柱継手"
        Data_S = Data_S & Ele_k & jnt.Text
        Data_S = Data_S & Ele_k & jnt_Lvl.Text
        PrintLine(11, Data_S)

        Data_S = tag_key & "柱部材長"
        Data_S = Data_S & Ele_k & Edge_il.Text & Ele_k & Center_l.Text
        PrintLine(11, Data_S)

        Data_S = tag_key & "柱仕口"
        Data_S = Data_S & Ele_k & sig_i.Text & Ele_k & sig_j.Text
        Data_S = Data_S & Ele_k & Combo_sig_i.Text & Ele_k & Combo_sig_j.Text
        PrintLine(11, Data_S)

        ' Support data runs i-end first (member, level, lateral choice) and then the j-end in the
        ' same order.
        Data_S = tag_key & "支点配置"
        Data_S = Data_S & Ele_k & buz_i.Text & Ele_k & lvl_i.Text & Ele_k & Combo_yoko_i.Text
        Data_S = Data_S & Ele_k & buz_j.Text & Ele_k & lvl_j.Text & Ele_k & Combo_yoko_j.Text
        PrintLine(11, Data_S)

        Data_S = tag_key & "オプション"
        Data_S = Data_S & Ele_k & sabi_kom.Text & Ele_k & sabi_pos.Text
        Data_S = Data_S & Ele_k & taika_Kom.Text & Ele_k & taika_pos.Text & Ele_k & taika_Clr.Text
        Data_S = Data_S & Ele_k & mekki_Kom.Text
        PrintLine(11, Data_S)

        Data_S = tag_key & "ﾊﾟﾈﾙ条件"
        Data_S = Data_S & Ele_k & Combo_Pan_Calc.Text & Ele_k & Combo_Pan_Auto.Text
        PrintLine(11, Data_S)

        ' Data_S is reset for each row so prefixes do not accumulate. A row is written only if at
        ' least one cell has non-blank text, which also skips the new-row placeholder.
        For i = 0 To DataGridView2.RowCount - 1
            Data_S = tag_key & "ﾊﾟﾈﾙｿﾞｰﾝ"
            Dim Data_Bln = False

            For j = 0 To Grid2_Col_n
                If Len(Trim(DataGridView2.Item(j, i).Value)) > 0 Then
                    Data_Bln = True
                    Exit For
                End If
            Next j

            If Data_Bln Then
                For j = 0 To Grid2_Col_n
                    ' All columns are written, blanks included, so each field keeps its column
                    ' position.
                    Data_S = Data_S & Ele_k & DataGridView2.Item(j, i).Value
                Next j
                PrintLine(11, Data_S)
            End If
        Next i

        ' The hand-calculation grid follows the same rule: empty rows are skipped and kept rows
        ' are written in full.
        For i = 0 To DataGridView101.RowCount - 1
            Data_S = tag_key & "手計算"
            Dim Data_Bln = False

            For j = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101.Item(j, i).Value)) > 0 Then
                    Data_Bln = True
                    Exit For
                End If
            Next j

            If Data_Bln Then
                For j = 0 To Grid101_Col_n
                    Data_S = Data_S & Ele_k & DataGridView101.Item(j, i).Value
                Next j
                PrintLine(11, Data_S)
            End If
        Next i

        ' Closing handle 11 flushes the copy record to disk.
        FileClose(11)


    End Sub

End Class
