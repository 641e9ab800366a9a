' Drives part of a column-detail entry form: a list box of master entries (story names,
' construction categories, walls, columns, beams, foundations) is refilled whenever a field gains
' focus, and a click on an entry writes it back into the grid row or into the text box that asked
' for it. Each symbol box's Enter handler sets the shared master_nam and master_pos before calling
' Set_List_master, and List_mas_Click later reads the same two fields to decide where the picked
' text goes, so that order must hold. Arrow, Enter and End keys move focus along a fixed chain of
' boxes or close the form. Every Leave handler trims its box and calls Put_Data, and the beam
' level boxes carry their last non-blank value forward through wk_gu_Lvl.
Partial Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds List_mas from the master arrays chosen by substrings of master_nam, in array order.
    ''' Each entry starts with the symbol passed through FixStr at width 10; List_mas_Click cuts the
    ''' first 10 characters back out as the symbol, so the two widths must stay equal.
    ''' </summary>
    Private Sub Set_List_master()
        Dim i As Short
        Dim s As Integer
        Dim sz As String
        Dim bs As String
        Dim hs As String
        Dim ft As String
        s = 99
        sz = ""
        ' Sorting stays off so the list keeps the master arrays' order and the symbol sits at the
        ' front of each entry.
        List_mas.Sorted = False
        ' Cleared first, because each focus change replaces the whole list rather than adding to
        ' it.
        List_mas.Items.Clear()
        ' Story names, construction categories and walls are mutually exclusive here: only the
        ' first substring that matches is listed.
        If InStr(1, master_nam, "層名") <> 0 Then
            ' Bounds are inclusive, so rc_vol_Z_n is treated as the last valid index, not as a
            ' count.
            For i = 0 To rc_vol_Z_n
                ' Entries whose name is blank after trimming are skipped, so unused slots never
                ' show as empty lines.
                If Len(Trim(rc_vol_Z_snm(i))) > 0 Then
                    List_mas.Items.Add(rc_vol_Z_snm(i))
                End If
            Next
        ElseIf InStr(1, master_nam, "工事区分") <> 0 Then
            For i = 0 To mas_Koj_kbn_n
                If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then
                    If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then
                        List_mas.Items.Add(mas_Koj_kbn_nam(i))
                    End If
                End If
            Next
        ElseIf InStr(1, master_nam, "壁") <> 0 Then
            For i = 0 To Wpl_n
                If Len(Trim(Wpl_fu(i))) > 0 Then
                    ' A wall entry is its symbol at width 10 followed by the wall's second field
                    ' at width 5.
                    bs = FixStr(Trim(Wpl_fu(i)), 10)
                    hs = FixStr(Trim(Wpl_at(i)), 5)
                    List_mas.Items.Add(bs & hs)
                End If
            Next
        End If
        ' Column, beam and foundation tests are separate Ifs rather than ElseIf, so a combined
        ' value such as "柱梁基礎" lists all three groups one after another, and "柱梁" lists columns
        ' and then beams.
        If InStr(1, master_nam, "柱") <> 0 Then
            For i = 0 To Col_n
                If Len(Trim(Col_fu(i))) > 0 Then
                    bs = FixStr(Trim(Col_fu(i)), 10)
                    hs = FixStr(Trim(Col_bb(i)), 5)
                    ft = FixStr(Trim(Col_dd(i)), 5)
                    ' A column entry reads symbol, then the two size fields joined by "×"; only
                    ' the symbol part is ever copied back.
                    List_mas.Items.Add(bs & hs & "×" & ft)
                End If
            Next
        End If
        If InStr(1, master_nam, "梁") <> 0 Then
            For i = 0 To Gir_n
                If Len(Trim(Gir_fu(i))) > 0 Then
                    bs = FixStr(Trim(Gir_fu(i)), 10)
                    hs = FixStr(Trim(Gir_bb(i)), 5)
                    ft = FixStr(Trim(Gir_dd(i)), 5)
                    List_mas.Items.Add(bs & hs & "×" & ft)
                End If
            Next
        End If

        If InStr(1, master_nam, "基礎") <> 0 Then
            For i = 0 To Fnd_n
                If Len(Trim(Fnd_fu(i))) > 0 Then
                    bs = FixStr(Trim(Fnd_fu(i)), 10)
                    hs = FixStr(Trim(Fnd_dh(i)), 5)
                    ft = FixStr(Trim(Fnd_df(i)), 5)
                    ' Foundation entries join their two fields with "－" instead of "×", but the
                    ' symbol still fills the first 10 characters.
                    List_mas.Items.Add(bs & hs & "－" & ft)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies the clicked entry to its target. ws is the whole trimmed line and suits plain names;
    ''' ws10 is only the symbol part of a formatted entry. The grid branch depends on master_nam and
    ''' the text-box branch on master_pos, and both may run for one click. Put_Data runs last so the
    ''' new value is stored.
    ''' </summary>
    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click
        Dim ws As String
        Dim ws10 As String
        If List_mas.SelectedIndex >= 0 Then
            ws = Trim(List_mas.Items(List_mas.SelectedIndex))
            ' For a column entry, ws10 keeps the symbol and drops the size text that follows the
            ' first 10 characters.
            ws10 = Trim(Microsoft.VisualBasic.Left(List_mas.Items(List_mas.SelectedIndex), 10))

            If Len(Trim(ws)) > 0 Then
                ' These are exact comparisons, unlike the substring tests in Set_List_master, so
                ' values such as "柱梁" or "梁" write nothing to the grid and only the master_pos
                ' branch acts.
                If master_nam = "柱区分" Then
                    ' The current cell moves one column to the right before the value is written,
                    ' so the user continues in the next field; all grid writes go to row
                    ' DataGrid1_Cell_Y, which must already point at a valid row.
                    DataGridView1.CurrentCell = DataGridView1.Item(2, DataGrid1_Cell_Y)
                    DataGridView1.Item(1, DataGrid1_Cell_Y).Value = ws10
                    DataGridView1.BeginEdit(True)
                    cfu.Text = ws10
                ElseIf master_nam = "層名1" Then
                    DataGridView1.CurrentCell = DataGridView1.Item(4, DataGrid1_Cell_Y)
                    DataGridView1.Item(3, DataGrid1_Cell_Y).Value = ws
                    znm_dn.Text = "▽" & ws
                ElseIf master_nam = "層名2" Then
                    DataGridView1.CurrentCell = DataGridView1.Item(5, DataGrid1_Cell_Y)
                    DataGridView1.Item(4, DataGrid1_Cell_Y).Value = ws
                    znm_up.Text = "▽" & ws
                    DataGridView1.BeginEdit(True)
                ElseIf master_nam = "工事区分" Then
                    ' The construction category is written without moving the current cell or
                    ' starting an edit.
                    DataGridView1.Item(6, DataGrid1_Cell_Y).Value = ws
                End If
                ' master_pos names the box that opened the list. The symbol goes into that box and
                ' focus jumps to its paired level or attribute box, whose Enter handler then runs.
                Select Case master_pos
                    Case "上接続" : cfu_up.Text = ws10 : up_lvl.Focus()
                    Case "下接続" : cfu_dn.Text = ws10 : dn_lvl.Focus()
                    Case "上左梁" : gu_fu_L.Text = ws10 : gu_lv_L.Focus()
                    Case "上右梁" : gu_fu_R.Text = ws10 : gu_lv_R.Focus()
                    Case "上奥梁" : gu_fu_U.Text = ws10 : gu_lv_U.Focus()
                    Case "上前梁" : gu_fu_D.Text = ws10 : gu_lv_D.Focus()
                    Case "下左梁" : gd_fu_L.Text = ws10 : gd_lv_L.Focus()
                    Case "下右梁" : gd_fu_R.Text = ws10 : gd_lv_R.Focus()
                    Case "下奥梁" : gd_fu_U.Text = ws10 : gd_lv_U.Focus()
                    Case "下前梁" : gd_fu_D.Text = ws10 : gd_lv_D.Focus()
                    Case "壁0" : wfu0.Text = ws10 : wat0.Focus()
                    Case "壁1" : wfu1.Text = ws10 : wat1.Focus()
                    Case "壁2" : wfu2.Text = ws10 : wat2.Focus()
                    Case "壁3" : wfu3.Text = ws10 : wat3.Focus()
                End Select
                ' Stores the values just placed in the grid or text boxes.
                Put_Data()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the current grid row in a fixed order and stops at the first problem, showing a
    ''' single message. Column 2 and column 6 are not checked.
    ''' </summary>
    Private Sub Data_Check()
        If DataGridView1.CurrentCellAddress.Y < 0 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' A current row on the grid's last row also counts as no selection.
        If DataGridView1.CurrentCellAddress.Y >= DataGridView1.RowCount - 1 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' A cell holding Nothing trims to an empty string, so an empty cell fails the same way as
        ' one holding only spaces.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "区分No.が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        If Len(Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "部材符号が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        If Len(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "層1が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        If Len(Trim(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "層2が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        If Len(Trim(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "倍数が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
    End Sub
    Private Sub Combo_calc_Enter(sender As Object, e As EventArgs) Handles Combo_calc.Enter
        Label_Col.Text = "★「内法長さ直接入力」は内法長さ直接入力のこと。"
    End Sub

    Private Sub Combo_calc_Leave(sender As Object, e As EventArgs) Handles Combo_calc.Leave
        Put_Data()
    End Sub

    ''' <summary>
    ''' Background colours are recomputed on every text change, not only when focus leaves the box.
    ''' </summary>
    Private Sub Combo_calc_TextChanged(sender As Object, e As EventArgs) Handles Combo_calc.TextChanged
        Text_BackColor_Set()
    End Sub

    Private Sub Kaidaka_Enter(sender As Object, e As EventArgs) Handles kaidaka.Enter
        kaidaka.SelectAll()
    End Sub

    ''' <summary>
    ''' All the KeyDown handlers follow this pattern. End closes the form, and Up/Down or Enter step
    ''' to the previous or next box. Left and Right leave the box only when the caret is already at
    ''' the start or end, so inside the text they still move the caret.
    ''' </summary>
    Private Sub Kaidaka_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kaidaka.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Up Then Combo_calc.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If kaidaka.SelectionStart = 0 Then Combo_calc.Focus()
        ' From kaidaka, Down or Enter goes straight to cfu_dn, passing over cfu_up and up_lvl.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then cfu_dn.Focus()
        If KeyCode = System.Windows.Forms.Keys.Right Then If kaidaka.SelectionStart = Len(kaidaka.Text) Then cfu_dn.Focus()
    End Sub

    Private Sub Kaidaka_Leave(sender As Object, e As EventArgs) Handles kaidaka.Leave
        Put_Data()
    End Sub

    Private Sub Cfu_up_Enter(sender As Object, e As EventArgs) Handles cfu_up.Enter
        ' A blank box is given four spaces and then fully selected, so the first keystroke
        ' replaces them; the Leave handler trims them away again if nothing is typed.
        If Len(Trim(cfu_up.Text)) <= 0 Then cfu_up.Text = "    "
        cfu_up.SelectAll()
        Label_Color_Set("上柱")
        Label_Col.Text = "★上階の柱符号"
        ' "柱梁" makes Set_List_master list columns and then beams for the upper connection.
        master_nam = "柱梁"
        master_pos = "上接続"
        ' Must come after master_nam and master_pos are set, because both the list contents and
        ' the later click target depend on them.
        Set_List_master()
    End Sub

    Private Sub Cfu_up_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfu_up.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Up Then Combo_calc.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If cfu_up.SelectionStart = 0 Then Combo_calc.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then up_lvl.Focus()
        If KeyCode = System.Windows.Forms.Keys.Right Then If cfu_up.SelectionStart = Len(cfu_up.Text) Then up_lvl.Focus()
    End Sub

    Private Sub Cfu_up_Leave(sender As Object, e As EventArgs) Handles cfu_up.Leave
        cfu_up.Text = Trim(cfu_up.Text)
        ' Clearing the upper symbol also clears its level, so a level is never kept without a
        ' symbol.
        If Len(Trim(cfu_up.Text)) <= 0 Then up_lvl.Text = ""
        Put_Data()
    End Sub

    Private Sub Up_lvl_Enter(sender As Object, e As EventArgs) Handles up_lvl.Enter
        If Len(Trim(up_lvl.Text)) <= 0 Then up_lvl.Text = "    "
        up_lvl.SelectAll()
    End Sub

    Private Sub Up_lvl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles up_lvl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Up Then cfu_up.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If up_lvl.SelectionStart = 0 Then cfu_up.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then cfu_dn.Focus()
        If KeyCode = System.Windows.Forms.Keys.Right Then If up_lvl.SelectionStart = Len(up_lvl.Text) Then cfu_dn.Focus()
    End Sub

    Private Sub Up_lvl_Leave(sender As Object, e As EventArgs) Handles up_lvl.Leave
        up_lvl.Text = Trim(up_lvl.Text)
        Put_Data()
    End Sub

    Private Sub Cfu_dn_Enter(sender As Object, e As EventArgs) Handles cfu_dn.Enter
        If Len(Trim(cfu_dn.Text)) <= 0 Then cfu_dn.Text = "    "
        cfu_dn.SelectAll()
        Label_Color_Set("下柱")
        Label_Col.Text = "★下階の柱符号"
        ' The lower connection also offers foundations, since "柱梁基礎" matches all three separate
        ' tests in Set_List_master.
        master_nam = "柱梁基礎"
        master_pos = "下接続"
        Set_List_master()

    End Sub
    Private Sub Cfu_dn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfu_dn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Up Then up_lvl.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If cfu_dn.SelectionStart = 0 Then up_lvl.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then dn_lvl.Focus()
        If KeyCode = System.Windows.Forms.Keys.Right Then If cfu_dn.SelectionStart = Len(cfu_dn.Text) Then dn_lvl.Focus()
    End Sub
    Private Sub Cfu_dn_Leave(sender As Object, e As EventArgs) Handles cfu_dn.Leave
        ' Unlike cfu_up, blanking the lower symbol leaves dn_lvl unchanged.
        cfu_dn.Text = Trim(cfu_dn.Text)
        Put_Data()
    End Sub

    Private Sub Dn_lvl_Enter(sender As Object, e As EventArgs) Handles dn_lvl.Enter
        If Len(Trim(dn_lvl.Text)) <= 0 Then dn_lvl.Text = "    "
        dn_lvl.SelectAll()
    End Sub

    Private Sub Dn_lvl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dn_lvl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Up Then cfu_dn.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If dn_lvl.SelectionStart = 0 Then cfu_dn.Focus()
        ' After the lower level, focus passes to the upper-left beam symbol, the first box of the
        ' beam group.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then gu_fu_L.Focus()
        If KeyCode = System.Windows.Forms.Keys.Right Then If dn_lvl.SelectionStart = Len(dn_lvl.Text) Then gu_fu_L.Focus()
    End Sub

    Private Sub Dn_lvl_Leave(sender As Object, e As EventArgs) Handles dn_lvl.Leave
        dn_lvl.Text = Trim(dn_lvl.Text)
        Put_Data()
    End Sub

    Private Sub Gu_fu_L_Enter(sender As Object, e As EventArgs) Handles gu_fu_L.Enter
        If Len(Trim(gu_fu_L.Text)) <= 0 Then gu_fu_L.Text = "    "
        gu_fu_L.SelectAll()
        Label_Color_Set("上左梁")
        Label_Col.Text = "★上階の左に接続する梁符号"
        master_nam = "梁"
        master_pos = "上左梁"
        Set_List_master()
    End Sub

    Private Sub Gu_fu_L_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gu_fu_L.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        ' Up from the first beam symbol returns to cfu_up, not to dn_lvl, the box that Down
        ' arrived from.
        If KeyCode = System.Windows.Forms.Keys.Up Then cfu_up.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If gu_fu_L.SelectionStart = 0 Then cfu_up.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then gu_lv_L.Focus()
        If KeyCode = System.Windows.Forms.Keys.Right Then If gu_fu_L.SelectionStart = Len(gu_fu_L.Text) Then gu_lv_L.Focus()
    End Sub
    Private Sub Gu_fu_L_Leave(sender As Object, e As EventArgs) Handles gu_fu_L.Leave
        gu_fu_L.Text = Trim(gu_fu_L.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' Prepares the level box for the upper-left beam. The list box is not refilled here, so it
    ''' still shows the beams loaded by gu_fu_L.
    ''' </summary>
    Private Sub Gu_lv_L_Enter(sender As Object, e As EventArgs) Handles gu_lv_L.Enter

        ' With no beam symbol the level is wiped, so a level cannot stay behind for a missing
        ' beam.
        If Len(Trim(gu_fu_L.Text)) <= 0 Then
            gu_lv_L.Text = ""
        Else
            ' A blank level is prefilled from wk_gu_Lvl, the last non-blank beam level that was
            ' left. For example, leaving gu_lv_L with "3000" and then entering gu_lv_R, with a
            ' symbol set and a blank level, puts "3000" there.
            If Len(Trim(wk_gu_Lvl)) > 0 And Len(Trim(gu_lv_L.Text)) <= 0 Then
                gu_lv_L.Text = wk_gu_Lvl

            End If
        End If
        ' This runs after the prefill, so the four-space placeholder appears only when no carried
        ' value was available.
        If Len(Trim(gu_lv_L.Text)) <= 0 Then gu_lv_L.Text = "    "
        gu_lv_L.SelectAll()
        Label_Color_Set("上左梁")
        Label_Col.Text = "★上階の左に接続する梁の天端レベル"

    End Sub
    Private Sub Gu_lv_L_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gu_lv_L.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Up Then gu_fu_L.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If gu_lv_L.SelectionStart = 0 Then gu_fu_L.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then gu_fu_R.Focus()
        If KeyCode = System.Windows.Forms.Keys.Right Then If gu_lv_L.SelectionStart = Len(gu_lv_L.Text) Then gu_fu_R.Focus()
    End Sub
    Private Sub Gu_lv_L_Leave(sender As Object, e As EventArgs) Handles gu_lv_L.Leave
        gu_lv_L.Text = Trim(gu_lv_L.Text)
        ' Only non-blank levels update wk_gu_Lvl, so leaving an empty box keeps the earlier value
        ' available for the next beam.
        If Len(Trim(gu_lv_L.Text)) > 0 Then wk_gu_Lvl = gu_lv_L.Text
        Put_Data()
    End Sub

    Private Sub Gu_fu_R_Enter(sender As Object, e As EventArgs) Handles gu_fu_R.Enter
        If Len(Trim(gu_fu_R.Text)) <= 0 Then gu_fu_R.Text = "    "
        gu_fu_R.SelectAll()
        Label_Color_Set("上右梁")
        Label_Col.Text = "★上階の右に接続する梁符号"
        master_nam = "梁"
        master_pos = "上右梁"
        Set_List_master()
    End Sub
    Private Sub Gu_fu_R_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gu_fu_R.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Up Then gu_fu_L.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If gu_fu_R.SelectionStart = 0 Then gu_fu_L.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then gu_lv_R.Focus()
        If KeyCode = System.Windows.Forms.Keys.Right Then If gu_fu_R.SelectionStart = Len(gu_fu_R.Text) Then gu_lv_R.Focus()
    End Sub
    Private Sub Gu_fu_R_Leave(sender As Object, e As EventArgs) Handles gu_fu_R.Leave
        gu_fu_R.Text = Trim(gu_fu_R.Text)
        Put_Data()
    End Sub

    Private Sub Gu_lv_R_Enter(sender As Object, e As EventArgs) Handles gu_lv_R.Enter
        ' Same rule as the left beam: the level is cleared when the right beam has no symbol,
        ' otherwise filled from wk_gu_Lvl when it is blank.
        If Len(Trim(gu_fu_R.Text)) <= 0 Then
            gu_lv_R.Text = ""
        Else
            If Len(Trim(wk_gu_Lvl)) > 0 And Len(Trim(gu_lv_R.Text)) <= 0 Then
                gu_lv_R.Text = wk_gu_Lvl

            End If
        End If
        If Len(Trim(gu_lv_R.Text)) <= 0 Then gu_lv_R.Text = "    "
        gu_lv_R.SelectAll()
        Label_Color_Set("上右梁")
        Label_Col.Text = "★上階の右に接続する梁の天端レベル"
    End Sub
    Private Sub Gu_lv_R_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gu_lv_R.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Up Then gu_fu_R.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If gu_lv_R.SelectionStart = 0 Then gu_fu_R.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then gu_fu_U.Focus()
        If KeyCode = System.Windows.Forms.Keys.Right Then If gu_lv_R.SelectionStart = Len(gu_lv_R.Text) Then gu_fu_U.Focus()
    End Sub
    Private Sub Gu_lv_R_Leave(sender As Object, e As EventArgs) Handles gu_lv_R.Leave
        gu_lv_R.Text = Trim(gu_lv_R.Text)
        ' The right beam writes to the same wk_gu_Lvl as the left beam, so whichever level was
        ' left last is the one carried forward.
        If Len(Trim(gu_lv_R.Text)) > 0 Then wk_gu_Lvl = gu_lv_R.Text
        Put_Data()
    End Sub
    ''' <summary>
    ''' Sets master_pos to "上奥梁" so a list click fills gu_fu_U and moves focus to gu_lv_U.
    ''' </summary>
    Private Sub Gu_fu_U_Enter(sender As Object, e As EventArgs) Handles gu_fu_U.Enter
        If Len(Trim(gu_fu_U.Text)) <= 0 Then gu_fu_U.Text = "    "
        gu_fu_U.SelectAll()
        Label_Color_Set("上奥梁")
        Label_Col.Text = "★上階の奥に接続する梁符号"
        master_nam = "梁"
        master_pos = "上奥梁"
        Set_List_master()
    End Sub
    Private Sub Gu_fu_U_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gu_fu_U.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Up Then gu_fu_R.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If gu_fu_U.SelectionStart = 0 Then gu_fu_R.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then gu_lv_U.Focus()
        If KeyCode = System.Windows.Forms.Keys.Right Then If gu_fu_U.SelectionStart = Len(gu_fu_U.Text) Then gu_lv_U.Focus()
    End Sub
    ''' <summary>
    ''' Trims the symbol, which also removes the four-space placeholder from Enter, before Put_Data
    ''' stores it.
    ''' </summary>
    Private Sub Gu_fu_U_Leave(sender As Object, e As EventArgs) Handles gu_fu_U.Leave
        gu_fu_U.Text = Trim(gu_fu_U.Text)
        Put_Data()
    End Sub
End Class
