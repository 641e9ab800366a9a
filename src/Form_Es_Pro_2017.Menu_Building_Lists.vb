' Serves the main form's data menus. A combo box picks a DXF type, and a default character spacing
' is filled in only when none has been typed. Each dropdown menu resets its items' check marks
' when it opens. It then ticks an item when its data file under Data_Dir exists and is not empty.
' Each editor click handler refuses to run while the grid's last row is selected, and otherwise
' opens the matching editing form. All of this relies on shared form-level state (Data_Dir, the
' *_Ele_Lst_path names, DataGridView1, Taitol and ans), so Data_Dir and those names must be set
' before a menu is opened.
Partial Friend Class Form_Es_Pro_2017
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every selection change. The chosen text is always stored in Dxf_typ, but Dxf_mk is
    ''' filled in only when it is empty or holds only spaces, so a spacing the user typed survives a
    ''' change of type.
    ''' </summary>
    Private Sub Combo_Dxf_typ_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Combo_Dxf_typ.SelectedIndexChanged
        Dxf_typ = Combo_Dxf_typ.Text

        If Len(Trim(Dxf_mk.Text)) = 0 Then
            ' CompareMethod.Binary makes the search case-sensitive, so only an upper-case "JWW" or
            ' "JWC" in the type text picks a default. JWW is tested first, so text containing both
            ' gets "0".
            If InStr(1, Combo_Dxf_typ.Text, "JWW", CompareMethod.Binary) <> 0 Then
                Dxf_mk.Text = "0"
            ElseIf InStr(1, Combo_Dxf_typ.Text, "JWC", CompareMethod.Binary) <> 0 Then
                Dxf_mk.Text = "0.5"
            End If
            ' Val reads the box with a period as the decimal point, so "0.5" gives 0.5. If neither
            ' marker matched, the box stays blank and Val gives 0. When the box already held text,
            ' this handler leaves Dxf_moj_kankaku unchanged.
            Dxf_moj_kankaku = Val(Dxf_mk.Text)
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen text into Add_Koumoku_Function on every change, with no check for a blank
    ''' entry.
    ''' </summary>
    Private Sub Combo_Add_koumoku_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Combo_Add_Koumoku.SelectedIndexChanged
        Add_Koumoku_Function = Combo_Add_Koumoku.Text
    End Sub

    ''' <summary>
    ''' The untyped ByRef parameters are Object, so any value can be passed in. The dialog offers
    ''' only OK, and its result is discarded.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

    ''' <summary>
    ''' Recomputes the check marks each time this menu opens, so they reflect files written since
    ''' the last opening. Every item is cleared first, so a deleted or emptied file unchecks its
    ''' item.
    ''' </summary>
    Private Sub ToolStripMenuItem13_DropDownOpened(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem13.DropDownOpened
        Dim path_name As String = ""
        建物概要ToolStripMenuItem.Checked = False
        層編集ToolStripMenuItem.Checked = False
        ﾌﾚｰﾑ編集ToolStripMenuItem.Checked = False

        path_name = Data_Dir & "\Buk_Gaiyou.dat"
        Dim Exist As Boolean = False
        ' Dir with FileAttribute.Normal returns the file name when the file exists and an empty
        ' string otherwise. FileLen is called only after that test because it throws on a missing
        ' file, and a zero-byte file counts as absent.
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        建物概要ToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\rc_vol_z.dat"
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        層編集ToolStripMenuItem.Checked = Exist

        ' The frame item stands for two files: Exist is set from rc_vol_x.dat here and carried
        ' into the rc_vol_y.dat test below without being reset.
        path_name = Data_Dir & "\rc_vol_x.dat"
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If

        path_name = Data_Dir & "\rc_vol_y.dat"
        ' Once rc_vol_x.dat has counted, rc_vol_y.dat is not examined at all. For example, an
        ' empty x file with a 120-byte y file still gives a checked item.
        If Not Exist Then
            If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
                If FileLen(path_name) > 0 Then
                    Exist = True
                End If
            End If
        End If
        ﾌﾚｰﾑ編集ToolStripMenuItem.Checked = Exist

    End Sub

    ''' <summary>
    ''' Blocks opening when the grid's last row, index RowCount - 1, is among the selected rows.
    ''' With 5 rows, selecting row 4 (alone or with others) shows the notice and returns. With no
    ''' rows selected the loop does nothing and the form still opens.
    ''' </summary>
    Private Sub 建物概要ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 建物概要ToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        ' Show is modeless, so this handler returns at once and the main form stays usable while
        ' the editor is open.
        Form_Buk_Gaiyou.Show()
    End Sub

    ''' <summary>
    ''' Same last-row guard as above, then opens Form_Vol_z_Add; this item's check mark comes from
    ''' rc_vol_z.dat.
    ''' </summary>
    Private Sub 層編集ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 層編集ToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Vol_z_Add.Show()
    End Sub

    ''' <summary>
    ''' Same guard, then opens Form_Vol_xy_Add; this item's check mark comes from either
    ''' rc_vol_x.dat or rc_vol_y.dat.
    ''' </summary>
    Private Sub ﾌﾚｰﾑ編集ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ﾌﾚｰﾑ編集ToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Vol_xy_Add.Show()
    End Sub


    ''' <summary>
    ''' Uses the same open-time refresh as the menu above. Each of its six items is tied to exactly
    ''' one data file under Data_Dir.
    ''' </summary>
    Private Sub ToolStripMenuItem5_DropDownOpened(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem5.DropDownOpened
        Dim path_name As String = ""
        数値まるめロスToolStripMenuItem.Checked = False
        ｺﾝｸﾘｰﾄ材料ToolStripMenuItem.Checked = False
        鉄筋材料ToolStripMenuItem.Checked = False
        鉄骨材料ToolStripMenuItem.Checked = False

        ＲＣ部材条件ToolStripMenuItem.Checked = False
        鉄骨部材条件ToolStripMenuItem.Checked = False

        path_name = Data_Dir & "\Calc_Condition.dat"
        Dim Exist As Boolean = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        数値まるめロスToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\Concrete_pos.dat"
        ' Exist is reset before each test so a file found by an earlier block cannot check this
        ' item.
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        ｺﾝｸﾘｰﾄ材料ToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\SteelBar_zai.dat"
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        鉄筋材料ToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\Steel_zai.dat"
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        鉄骨材料ToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\Rc_Condition.dat"
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        ＲＣ部材条件ToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\S_Condition.dat"
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        鉄骨部材条件ToolStripMenuItem.Checked = Exist

    End Sub

    ''' <summary>
    ''' Guarded opening of Form_Calc_Add_Conditions; the item's check mark tracks
    ''' Calc_Condition.dat.
    ''' </summary>
    Private Sub 数値まるめロスToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 数値まるめロスToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Calc_Add_Conditions.Show()
    End Sub

    ''' <summary>
    ''' Guarded opening of Form_Con_Pos_Add; the check mark tracks Concrete_pos.dat.
    ''' </summary>
    Private Sub ｺﾝｸﾘｰﾄ材料ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ｺﾝｸﾘｰﾄ材料ToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Con_Pos_Add.Show()
    End Sub

    ''' <summary>
    ''' Guarded opening of Form_Bar_pos_Add; the check mark tracks SteelBar_zai.dat.
    ''' </summary>
    Private Sub 鉄筋材料ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 鉄筋材料ToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Bar_pos_Add.Show()
    End Sub

    ''' <summary>
    ''' Guarded opening of Form_Ste_pos_Add; the check mark tracks Steel_zai.dat.
    ''' </summary>
    Private Sub 鉄骨材料ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 鉄骨材料ToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Ste_pos_Add.Show()
    End Sub

    ''' <summary>
    ''' Guarded opening of Form_Rc_Condition; the check mark tracks Rc_Condition.dat.
    ''' </summary>
    Private Sub ＲＣ部材条件ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ＲＣ部材条件ToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Rc_Condition.Show()
    End Sub

    ''' <summary>
    ''' Guarded opening of Form_S_Condition; the check mark tracks S_Condition.dat.
    ''' </summary>
    Private Sub 鉄骨部材条件ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 鉄骨部材条件ToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_S_Condition.Show()
    End Sub

    ''' <summary>
    ''' Refreshes the member-list menu. Most paths are built from the *_Ele_Lst_path variables, so
    ''' each must hold a file name relative to Data_Dir before the menu opens. The wall slit and
    ''' steel joint files use fixed names.
    ''' </summary>
    Private Sub ToolStripMenuItem14_DropDownOpened(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem14.DropDownOpened
        Dim path_name As String = ""
        基礎リストToolStripMenuItem.Checked = False
        柱リストToolStripMenuItem.Checked = False
        梁リストToolStripMenuItem.Checked = False
        梁増打ちリストToolStripMenuItem.Checked = False
        壁リストToolStripMenuItem.Checked = False
        壁組ToolStripMenuItem.Checked = False
        スラブリストToolStripMenuItem.Checked = False
        床下地業ToolStripMenuItem.Checked = False
        床組ToolStripMenuItem.Checked = False
        鉄骨継手ToolStripMenuItem.Checked = False
        柱脚リストToolStripMenuItem.Checked = False


        ' A backslash is inserted between Data_Dir and the name, so the name must not begin with
        ' one of its own.
        path_name = Data_Dir & "\" & Fnd_Ele_Lst_path
        Dim Exist As Boolean = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        基礎リストToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\" & Col_Ele_Lst_path
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        柱リストToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\" & Gir_Ele_Lst_path
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        梁リストToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\" & Gmas_Ele_Lst_path
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        梁増打ちリストToolStripMenuItem.Checked = Exist


        path_name = Data_Dir & "\" & Wpl_Ele_Lst_path
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        壁リストToolStripMenuItem.Checked = Exist

        ' The wall slit item is not in the reset list above, but this block always assigns it, so
        ' it is still refreshed on every opening.
        path_name = Data_Dir & "\Srt_Ele_Lst.dat"
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        壁ｽﾘｯﾄToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\" & Wal_Ele_Lst_path
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        壁組ToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\" & Slb_Ele_Lst_path
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        スラブリストToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\" & Cig_Ele_Lst_path
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        床下地業ToolStripMenuItem.Checked = Exist

        path_name = Data_Dir & "\" & Flo_Ele_Lst_path
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        床組ToolStripMenuItem.Checked = Exist

        ' The steel joint item is checked when any one of Ste_Jnt_Lst.dat, Ste_Pin_Lst.dat or
        ' Ste_Elp_Lst.dat exists with data. Exist is reset only here, so the two tests that follow
        ' can turn it on but never off.
        path_name = Data_Dir & "\" & "Ste_Jnt_Lst.dat"
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If

        path_name = Data_Dir & "\" & "Ste_Pin_Lst.dat"
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If

        path_name = Data_Dir & "\" & "Ste_Elp_Lst.dat"
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        鉄骨継手ToolStripMenuItem.Checked = Exist

        ' Reset again so a joint file found above cannot check the column base item.
        path_name = Data_Dir & "\" & Bpl_Ele_Lst_path
        Exist = False
        If Len(Dir(path_name, FileAttribute.Normal)) > 0 Then
            If FileLen(path_name) > 0 Then
                Exist = True
            End If
        End If
        柱脚リストToolStripMenuItem.Checked = Exist

    End Sub

    ''' <summary>
    ''' Opens Form_Kui_Ele after the last-row guard; the dropdown handlers here set no check mark
    ''' for this item.
    ''' </summary>
    Private Sub ToolStripMenuItem22_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem22.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Kui_Ele.Show()
    End Sub

    ''' <summary>
    ''' Guarded opening of Form_Fnd_Ele; the check mark tracks the file named by Fnd_Ele_Lst_path.
    ''' </summary>
    Private Sub 基礎リストToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 基礎リストToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Fnd_Ele.Show()
    End Sub

    ''' <summary>
    ''' Guarded opening of Form_Col_Ele; the check mark tracks the file named by Col_Ele_Lst_path.
    ''' </summary>
    Private Sub 柱リストToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 柱リストToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Col_Ele.Show()
    End Sub

    ''' <summary>
    ''' The method name differs from the item it serves. The Handles clause binds it to the beam
    ''' list item, so renaming the method does not change the wiring, but renaming the menu item
    ''' does.
    ''' </summary>
    Private Sub 梁部材定義ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 梁リストToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Gir_Ele.Show()
    End Sub

    ''' <summary>
    ''' Also bound by its Handles clause, here to the beam add-on item. It opens Form_Gmas_Ele,
    ''' whose check mark follows Gmas_Ele_Lst_path.
    ''' </summary>
    Private Sub 梁増打ち部材定義ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 梁増打ちリストToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Gmas_Ele.Show()
    End Sub

    ''' <summary>
    ''' Bound to the slab list item despite its name. It opens Form_Slb_Ele, whose check mark
    ''' follows Slb_Ele_Lst_path.
    ''' </summary>
    Private Sub スラブ部材定義ToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles スラブリストToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Slb_Ele.Show()
    End Sub

    ''' <summary>
    ''' Guarded opening of Form_Cig_Ele; the check mark tracks the file named by Cig_Ele_Lst_path.
    ''' </summary>
    Private Sub 床下地業ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 床下地業ToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Cig_Ele.Show()
    End Sub

    ''' <summary>
    ''' Guarded opening of Form_Flo_Ele; the check mark tracks the file named by Flo_Ele_Lst_path.
    ''' </summary>
    Private Sub 床組ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 床組ToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Flo_Ele.Show()
    End Sub

    ''' <summary>
    ''' Bound to the wall list item despite its name. It opens Form_Wpl_Ele, whose check mark
    ''' follows Wpl_Ele_Lst_path.
    ''' </summary>
    Private Sub 壁板部材定義ToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles 壁リストToolStripMenuItem.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = row.Index Then
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        Form_Wpl_Ele.Show()
    End Sub

End Class
