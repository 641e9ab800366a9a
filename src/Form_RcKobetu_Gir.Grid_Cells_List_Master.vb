' Event handlers for the main grid DataGridView1 and the List_mas picker list: they mark rows as
' excluded with a leading "×" in column 2 and gray shading, keep column-0 numbers non-blank, fixed
' once entered and unique, and offer master entries in List_mas for the column being entered.
' CellEnter must run first, because it stores the shared fields that later handlers read:
' DataGrid1_Cell_X/Y, check_Top_no, master_nam and master_pos. Set_List_master fills the list from
' master arrays chosen by master_nam, and List_mas_Click writes the picked entry back to a grid
' cell, another grid or a text box. Accepted edits, toggles and picks end with Put_Data.
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches each selected row between excluded and included by adding or removing the "×"
    ''' prefix on column 2, then recolors the whole row and calls Put_Data. Rows whose column 2 is
    ''' blank are skipped.
    ''' </summary>
    Private Sub OnoffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnoffToolStripMenuItem.Click
        Dim r As DataGridViewRow
        Dim cols As Integer

        For Each r In Me.DataGridView1.SelectedRows
            ' Setting CurrentCell raises CellEnter for each row in turn, so the shared current-row
            ' fields are left pointing at the last row visited.
            Me.DataGridView1.CurrentCell = Me.DataGridView1(0, r.Index)

            If VB.Len(VB.Trim(DataGridView1.Item(2, r.Index).Value)) > 0 Then
                If VB.Mid(DataGridView1.Item(2, r.Index).Value, 1, 1) = "×" Then
                    ' Example: "×B1" becomes "B1", while a lone "×" becomes an empty string.
                    If VB.Len(VB.Trim(DataGridView1.Item(2, r.Index).Value)) > 1 Then
                        DataGridView1.Item(2, r.Index).Value = VB.Mid(DataGridView1.Item(2, r.Index).Value, 2)
                    Else
                        DataGridView1.Item(2, r.Index).Value = ""
                    End If

                    ' Restores the included-row colors: column 0 green, column 1 yellow, column 5
                    ' cyan, and white up to and including Grid1_Col_n.
                    For cols = 0 To Grid1_Col_n
                        If cols = 0 Then
                            DataGridView1.Item(cols, r.Index).Style.BackColor = Color.LightGreen
                        ElseIf cols = 1 Then
                            DataGridView1.Item(cols, r.Index).Style.BackColor = Color.LightYellow
                        ElseIf cols = 5 Then
                            DataGridView1.Item(cols, r.Index).Style.BackColor = Color.LightCyan
                        Else
                            DataGridView1.Item(cols, r.Index).Style.BackColor = Color.White
                        End If
                    Next
                Else
                    ' Example: "B1" becomes "×B1", and every column through Grid1_Col_n turns
                    ' gray.
                    DataGridView1.Item(2, r.Index).Value = "×" & DataGridView1.Item(2, r.Index).Value
                    For cols = 0 To Grid1_Col_n
                        DataGridView1.Item(cols, r.Index).Style.BackColor = Color.LightGray
                    Next
                End If
                Call Put_Data()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores the entered cell's position and column-0 value for the other handlers, then rebuilds
    ''' List_mas for the entered column.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        DataGrid1_Cell_X = Me.DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = Me.DataGridView1.CurrentCellAddress.Y

        ' Snapshot of the number before editing; CellEndEdit compares against it to block changes
        ' to a number that was already entered.
        check_Top_no = VB.Trim(DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value)

        ' On the new row column 0 is empty, so Clr_Text runs with "0" and then again with "1".
        If VB.Len(VB.Trim(DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then Call Clr_Text("0")

        If Me.DataGridView1.CurrentRow.IsNewRow Then
            Call Clr_Text("1")
        End If

        ' Only columns 0 and 5 turn IME off; entering any other column leaves ImeMode as it was.
        Select Case DataGrid1_Cell_X
            Case 0, 5
                DataGridView1.ImeMode = ImeMode.Off
        End Select

        Top_select = VB.Trim(DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value)
        If VB.Len(VB.Trim(Top_select)) > 0 Then Call Manual_Kutai_Get(VB.Trim(DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value), "")

        ' Columns other than 1, 3, 4 and 6 leave master_nam empty, so Set_List_master matches no
        ' branch and the list stays empty.
        master_nam = ""
        If Me.DataGridView1.CurrentCellAddress.X = 1 Then
            master_nam = "区分梁符号"
        ElseIf Me.DataGridView1.CurrentCellAddress.X = 6 Then
            master_nam = "工事区分"
        ElseIf Me.DataGridView1.CurrentCellAddress.X = 3 Then
            master_nam = "層名1"
        ElseIf Me.DataGridView1.CurrentCellAddress.X = 4 Then
            master_nam = "層名2"
        End If
        Call Set_List_master()
        master_pos = DataGrid1_Cell_Y

        ' Entering column 4 with column 3 filled and column 4 blank copies column 3 across.
        ' Example: "2F" and blank become "2F" and "2F".
        If Me.DataGridView1.CurrentCellAddress.X = 4 Then
            If VB.Len(VB.Trim(DataGridView1.Item(3, Me.DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If VB.Len(VB.Trim(DataGridView1.Item(4, Me.DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                    DataGridView1.Item(4, Me.DataGridView1.CurrentCellAddress.Y).Value = DataGridView1.Item(3, Me.DataGridView1.CurrentCellAddress.Y).Value
                    Call Put_Data()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Checks the edited row, recolors it from its "×" state and saves it with Put_Data; a rejected
    ''' column-0 value returns early and skips both steps.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
        Dim cols As Short

        If Me.DataGridView1.CurrentCellAddress.X = 0 Then
            ' A blank number is refused with a message, and the snapshot is cleared.
            If VB.Len(VB.Trim(DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                ans = MessageBox.Show("区分番号が空白です <warning!>", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                check_Top_no = ""
                Exit Sub
            End If

            ' Example: a cell entered as "A1" and edited to "A2" gets a warning and is put back to
            ' "A1".
            If VB.Len(VB.Trim(check_Top_no)) > 0 And VB.Len(VB.Trim(DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then

                If VB.Trim(check_Top_no) <> VB.Trim(DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value) Then
                    ans = MessageBox.Show("既に入力済の区分番号は変更できません <warning! " & DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value = check_Top_no
                    Exit Sub
                End If

            End If

            ' Compares the trimmed number with every other row, including the new row. On a match
            ' the cell and snapshot are cleared, but recoloring and Put_Data still run below.
            Dim j As Short
            Dim flg As Boolean = False
            For j = 0 To CShort(DataGridView1.RowCount - 1)
                If j <> Me.DataGridView1.CurrentCellAddress.Y Then
                    If VB.Trim(DataGridView1.Item(0, CInt(j)).Value) = VB.Trim(DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value) Then
                        ans = MessageBox.Show("区分番号が重複しています <warning! " & DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Value = ""
                        check_Top_no = ""
                        Call Clr_Text("0")
                        Exit For
                    End If
                End If
            Next
        ElseIf Me.DataGridView1.CurrentCellAddress.X = 1 Then
            ' A column-1 edit copies the symbol into gfu and Label_G and points master_nam and
            ' master_pos at this row.
            gfu.Text = VB.Trim(DataGridView1.Item(1, Me.DataGridView1.CurrentCellAddress.Y).Value)
            Label_G.Text = gfu.Text
            master_nam = "梁区分"
            master_pos = Me.DataGridView1.CurrentCellAddress.Y
        End If

        ' Recoloring runs for any edited column, so the row's shading always follows column 2's
        ' "×" prefix.
        If VB.Mid(DataGridView1.Item(2, Me.DataGridView1.CurrentCellAddress.Y).Value, 1, 1) = "×" Then
            For cols = 0 To Grid1_Col_n
                DataGridView1.Item(cols, Me.DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGray
            Next
        Else
            For cols = 0 To Grid1_Col_n
                DataGridView1.Item(cols, Me.DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.White
            Next
            DataGridView1.Item(0, Me.DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGreen
            DataGridView1.Item(1, Me.DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightYellow
            DataGridView1.Item(5, Me.DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightCyan

        End If

        Call Put_Data()
    End Sub

    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        '行ヘッダーに行番号を表示する
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            '背景を描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描画する範囲を決定する
            Dim rtl As Rectangle = e.CellBounds
            ' Shrinks the header cell by 2 pixels on each side before drawing the number, so a
            ' 40×22 header gives a 36×18 text area.
            rtl.Inflate(-2, -2)

            '行番号を描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, _
                rtl, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Refills List_mas from the master arrays chosen by substrings of master_nam and skips entries
    ''' whose symbol is blank.
    ''' </summary>
    Private Sub Set_List_master()
        Dim i As Short = 0
        Dim n As Integer = 99
        Dim cd As String = ""
        Dim fu, bb, dd, dh As String

        ' Sorting stays off so items keep master-array order, which List_mas_Click depends on when
        ' it maps a position back to an array index.
        List_mas.Sorted = False
        List_mas.Items.Clear()

        ' Branches are tested in order. A name containing both 梁 and 柱, such as 左節点梁柱, gets the
        ' girder entries followed by the column entries.
        If InStr(1, master_nam, "増打符号", CompareMethod.Binary) Then
            For i = 0 To Gmas_n

                If VB.Len(VB.Trim(Gmas_fu(i))) > 0 Then
                    fu = FixStr(VB.Trim(Gmas_fu(i)), 10)
                    dh = FixStr(VB.Trim(Gmas_ps(i)), 4)
                    If Not VB.Len(VB.Trim(Gmas_ps(i))) > 0 Then
                        ' A missing Gmas_ps value is replaced by two full-width spaces.
                        dh = "　　"
                    End If
                    bb = FixStr(VB.Trim(Gmas_bb(i)), 4)
                    dd = FixStr(VB.Trim(Gmas_dd(i)), 4)
                    ' Each item is the symbol, then the Gmas_ps part, then " W" with bb and " H"
                    ' with dd. List_mas_Click treats the first 10 characters as the symbol,
                    ' matching FixStr(..., 10) here.
                    List_mas.Items.Add(fu & dh & " W" & bb & " H" & dd)
                End If
            Next
        ElseIf InStr(1, master_nam, "梁", CompareMethod.Binary) Or InStr(1, master_nam, "柱", CompareMethod.Binary) Then
            '梁符号を追加
            If InStr(1, master_nam, "梁", CompareMethod.Binary) Then
                For i = 0 To Gir_n

                    If VB.Len(VB.Trim(Gir_fu(i))) > 0 Then
                        fu = FixStr(VB.Trim(Gir_fu(i)), 10)
                        bb = FixStr(VB.Trim(Gir_bb(i)), 4)
                        dd = FixStr(VB.Trim(Gir_dd(i)), 4)
                        List_mas.Items.Add(fu & bb & "×" & dd)
                    End If
                Next
            End If
            ' This is a separate If, not an ElseIf, so it adds the column entries after the girder
            ' entries when both substrings are present.
            If InStr(1, master_nam, "柱", CompareMethod.Binary) Then     '柱符号を追加
                For i = 0 To Col_n
                    If VB.Len(VB.Trim(Col_fu(i))) > 0 Then
                        fu = FixStr(VB.Trim(Col_fu(i)), 10)
                        bb = FixStr(VB.Trim(Col_bb(i)), 4)
                        dd = FixStr(VB.Trim(Col_dd(i)), 4)
                        List_mas.Items.Add(fu & bb & "×" & dd)
                    End If
                Next
            End If
        ElseIf InStr(1, master_nam, "層名", CompareMethod.Binary) Then
            ' Floor names are added as stored, without FixStr, and List_mas_Click uses the whole
            ' trimmed item for them.
            For i = 0 To rc_vol_Z_n
                If VB.Len(VB.Trim(rc_vol_Z_snm(i))) > 0 Then
                    List_mas.Items.Add(rc_vol_Z_snm(i))
                End If
            Next
        ElseIf InStr(1, master_nam, "通り名", CompareMethod.Binary) Then
            ' Axis names are listed only when Combo_calc reads 自動. An "X" in Combo_hou is checked
            ' before "Y", and blank names are not filtered out here.
            If Combo_calc.Text = "自動" Then
                If InStr(1, Combo_hou.Text, "X", CompareMethod.Binary) Then
                    For i = 0 To rc_vol_X_n
                        List_mas.Items.Add(rc_vol_X_nam(i))
                    Next
                ElseIf InStr(1, Combo_hou.Text, "Y", CompareMethod.Binary) Then
                    For i = 0 To rc_vol_Y_n
                        List_mas.Items.Add(rc_vol_Y_nam(i))
                    Next
                End If
            End If
        ElseIf InStr(1, master_nam, "工事区分", CompareMethod.Binary) Then
            For i = 0 To mas_Koj_kbn_n
                If VB.Len(VB.Trim(mas_Koj_kbn_nam(i))) > 0 Then
                    If VB.Len(VB.Trim(mas_Koj_kbn_nam(i))) > 0 Then
                        List_mas.Items.Add(mas_Koj_kbn_nam(i))
                    End If
                End If
            Next
        ElseIf InStr(1, master_nam, "基礎", CompareMethod.Binary) Then
            ' Foundation items join symbol, bb, dd and dh with "×" between the sizes.
            For i = 0 To Fnd_n
                If VB.Len(VB.Trim(Fnd_fu(i))) > 0 Then
                    fu = FixStr(VB.Trim(Fnd_fu(i)), 10)
                    bb = FixStr(VB.Trim(Fnd_bb(i)), 4)
                    dd = FixStr(VB.Trim(Fnd_dd(i)), 4)
                    dh = FixStr(VB.Trim(Fnd_dh(i)), 4)
                    List_mas.Items.Add(fu & bb & "×" & dd & "×" & dh)
                End If
            Next
        ElseIf InStr(1, master_nam, "スラブ", CompareMethod.Binary) Then
            ' Slab items, like the wall items below, hold the symbol followed by its at value.
            For i = 0 To Slb_n
                If VB.Len(VB.Trim(Slb_fu(i))) > 0 Then
                    fu = FixStr(VB.Trim(Slb_fu(i)), 10)
                    bb = FixStr(VB.Trim(Slb_at(i)), 4)
                    List_mas.Items.Add(fu & bb)
                End If
            Next
        ElseIf InStr(1, master_nam, "壁", CompareMethod.Binary) Then
            For i = 0 To Wpl_n
                If VB.Len(VB.Trim(Wpl_fu(i))) > 0 Then
                    fu = FixStr(VB.Trim(Wpl_fu(i)), 10)
                    bb = FixStr(VB.Trim(Wpl_at(i)), 4)
                    List_mas.Items.Add(fu & bb)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Applies the clicked list item to the target named by master_nam, then saves with Put_Data. A
    ''' blank item is ignored.
    ''' </summary>
    Private Sub List_mas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_mas.Click
        If List_mas.SelectedIndex < 0 Then Exit Sub
        Dim sect As String = VB.Trim(List_mas.Items(List_mas.SelectedIndex))
        ' sec2 is the symbol part only, while sect keeps the whole item for floor, axis and
        ' construction names.
        Dim sec2 As String = VB.Trim(VB.Left(List_mas.Items(List_mas.SelectedIndex), 10))
        ' The list position is turned back into the master array index by stepping over the
        ' blank entries that Set_List_master leaves out of the list.
        Dim inx As Integer = List_mas.SelectedIndex
        ' Example: Slb_fu = {"S1", "", "S3"} gives the list {S1, S3}. Clicking position 1 skips
        ' the blank at k=1 and sets inx to 2. Masters other than these three do not read inx.
        Dim pos As Integer = List_mas.SelectedIndex
        Dim mas_fu() As String = Nothing
        Dim mas_n As Integer
        If master_nam = "増打符号" Then
            mas_fu = Gmas_fu : mas_n = Gmas_n
        ElseIf InStr(1, master_nam, "スラブ", CompareMethod.Binary) Then
            mas_fu = Slb_fu : mas_n = Slb_n
        ElseIf InStr(1, master_nam, "壁", CompareMethod.Binary) Then
            mas_fu = Wpl_fu : mas_n = Wpl_n
        End If
        If mas_fu IsNot Nothing Then
            For k As Integer = 0 To mas_n
                If VB.Len(VB.Trim(mas_fu(k))) > 0 Then
                    If pos = 0 Then
                        inx = k
                        Exit For
                    End If
                    pos -= 1
                End If
            Next
        End If
        If VB.Len(VB.Trim(sect)) > 0 Then
            If master_nam = "増打符号" Then
                ' Picking while on the new row first adds a real row, and the stored row indexes
                ' are then set to the added row. Symbol rows are written at
                ' DataGrid_Gmas_Cell_Y, while slab and wall rows are written at master_pos.
                If DataGridView_Gmas.CurrentRow.IsNewRow Then
                    master_pos = Me.DataGridView_Gmas.Rows.Add()
                    DataGrid_Gmas_Cell_Y = master_pos
                End If
                DataGridView_Gmas.Item(0, Me.DataGrid_Gmas_Cell_Y).Value = sec2
                ' The Gmas values go to columns 1, 3, 4 and 5, with dd in column 3 and bb in
                ' column 4; column 2 is not written.
                DataGridView_Gmas.Item(1, Me.DataGrid_Gmas_Cell_Y).Value = Gmas_ps(inx)
                DataGridView_Gmas.Item(3, Me.DataGrid_Gmas_Cell_Y).Value = Gmas_dd(inx)
                DataGridView_Gmas.Item(4, Me.DataGrid_Gmas_Cell_Y).Value = Gmas_bb(inx)
                DataGridView_Gmas.Item(5, Me.DataGrid_Gmas_Cell_Y).Value = Gmas_ll(inx)
            ElseIf master_nam = "区分梁符号" Then
                ' Moving to column 2 raises CellEnter, which sets master_nam to an empty name and
                ' empties the list. The symbol is then written to column 1, and editing opens on
                ' column 2.
                Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(2, Me.DataGrid1_Cell_Y)
                DataGridView1.Item(1, Me.DataGrid1_Cell_Y).Value = sec2
                DataGridView1.BeginEdit(True)
                gfu.Text = sec2
            ElseIf master_nam = "拾い梁符号" Then
                gfu.Text = sec2
                Label_G.Text = sec2

            ElseIf master_nam = "層名1" Then
                ' Moving to column 4 raises CellEnter, which switches master_nam to 層名2 and
                ' refills the floor names, so the next pick fills column 4.
                Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(4, Me.DataGrid1_Cell_Y)
                DataGridView1.Item(3, Me.DataGrid1_Cell_Y).Value = sect
            ElseIf master_nam = "層名2" Then
                ' Moving to column 5 raises CellEnter and empties the list; editing then opens on
                ' column 5.
                Me.DataGridView1.CurrentCell = Me.DataGridView1.Item(5, Me.DataGrid1_Cell_Y)
                DataGridView1.Item(4, Me.DataGrid1_Cell_Y).Value = sect
                Me.DataGridView1.BeginEdit(True)

            ElseIf master_nam = "ｉ端通り名" Then
                ' Focus moves from inam to jnam and then to spn, so axis names can be picked in
                ' sequence.
                inam.Text = sect
                jnam.Focus()
            ElseIf master_nam = "ｊ端通り名" Then
                jnam.Text = sect
                spn.Focus()

            ElseIf master_nam = "工事区分" Then
                ' The construction kind is written to column 6 of the stored row, and the current
                ' cell does not move.
                DataGridView1.Item(6, Me.DataGrid1_Cell_Y).Value = sect

            ElseIf master_nam = "左端梁" Then
                ' The girder, column and foundation text boxes receive only the symbol part, not
                ' the sizes.
                gfuL.Text = sec2
            ElseIf master_nam = "右端梁" Then
                gfuR.Text = sec2

            ElseIf master_nam = "左節点梁柱" Then
                cfuLd.Text = sec2
            ElseIf master_nam = "右節点梁柱" Then
                cfuRd.Text = sec2
            ElseIf master_nam = "左節点基礎" Then
                ffuL.Text = sec2
            ElseIf master_nam = "右節点基礎" Then
                ffuR.Text = sec2

            ElseIf master_nam = "左上部柱" Then
                cfuLu.Text = sec2
            ElseIf master_nam = "右上部柱" Then
                cfuRu.Text = sec2

            ElseIf InStr(1, master_nam, "スラブ", CompareMethod.Binary) Then
                If DataGridView_Slb.CurrentRow.IsNewRow Then
                    master_pos = Me.DataGridView_Slb.Rows.Add()
                    DataGrid_Slb_Cell_Y = master_pos
                End If
                ' Slab and wall values go to columns 0 and 1 of the row at master_pos.
                DataGridView_Slb.Item(0, Me.master_pos).Value = sec2
                DataGridView_Slb.Item(1, Me.master_pos).Value = Slb_at(inx)
            ElseIf InStr(1, master_nam, "壁", CompareMethod.Binary) Then
                If DataGridView_Wal.CurrentRow.IsNewRow Then
                    master_pos = Me.DataGridView_Wal.Rows.Add()
                    DataGrid_Wal_Cell_Y = master_pos
                End If
                DataGridView_Wal.Item(0, Me.master_pos).Value = sec2
                DataGridView_Wal.Item(1, Me.master_pos).Value = Wpl_at(inx)
            End If
            ' Put_Data runs after every non-blank pick, including when no branch matched
            ' master_nam.
            Call Put_Data()
        End If
    End Sub

End Class
