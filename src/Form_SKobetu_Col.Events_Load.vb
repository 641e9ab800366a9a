' Sets up the column entry form when it loads: it titles and maximizes the window, applies menu
' locks, loads master tables through shared routines, converts condition strings into numeric and
' text limits, reads five list files into shared name arrays, then fills the combo boxes and
' selects the first grid cell. The steps run in a fixed order. A master load that reports an error
' shows a message and leaves Load at once, so every later step, including grid setup, is skipped.
' Each list file is read twice on file number 201: once to count its records and size the array,
' then again after rewinding to fill it.
Option Strict Off
Option Explicit On

Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

    'Sharing Element

    Private Sub Form_Skobetu_Col_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        ' The caption joins Taitol, the data folder and the data name with full-width separators.
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        Menu_Rock_On()
        Menu_Rock_File(Me.Name)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Data_path = Data_Dir & "\" & "S個別柱_Input.dat"
        Get_Gir_Lst_Count()
        Get_Col_Lst_Count()
        Gir_Ele_Development(Data_Dir & "\" & Gir_Ele_Lst_path)
        Col_Ele_Development(Data_Dir & "\" & Col_Ele_Lst_path)
        Get_Koj_Kbn_master()
        Dim i, j As Short
        Dim ErrStr As String = ""
        Get_Koj_Syu_master(ErrStr)
        If (Len(Trim(ErrStr)) > 0) Then
            smsg = ErrStr & "工種ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Two passes over the work-type master: the first counts entries whose kbn contains "S",
        ' the second copies their names. The array is sized 0 to the count, so the last slot stays
        ' empty. For example, kbn values "S", "RS" and "R" give a count of 2, an array of 0..2,
        ' and fills at 0 and 1.
        wk_ksy_n = 0
        ReDim wk_ksy_nam(wk_ksy_n)
        For i = 0 To mas_Koj_syu_n
            If (InStr(1, mas_Koj_syu_kbn(i), "S") <> 0) Then
                wk_ksy_n += 1
            End If
        Next
        ReDim wk_ksy_nam(wk_ksy_n)
        j = 0
        For i = 0 To mas_Koj_syu_n
            If (InStr(1, mas_Koj_syu_kbn(i), "S") <> 0) Then
                wk_ksy_nam(j) = mas_Koj_syu_nam(i)
                j = j + 1
            End If
        Next
        ' ErrStr is cleared so that text left from the work-type check cannot trigger this check.
        ErrStr = ""
        Set_SKutai_master(ErrStr)
        If (Len(Trim(ErrStr)) > 0) Then
            smsg = ErrStr & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Copy_S_master()
        Get_Tani_master()
        ' This second call reuses ErrStr, which the check above found blank, and runs after
        ' Copy_S_master and Get_Tani_master.
        Set_SKutai_master(ErrStr)
        If (Len(Trim(ErrStr)) > 0) Then
            smsg = ErrStr & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Get_rc_vol_Z()
        Get_rc_vol_XY()
        ' This is only a warning: loading continues even when the first layer name is blank.
        If (Len(Trim(rc_vol_Z_nam(0))) <= 0) Then
            ans = MessageBox.Show("層名称が入力されていません。続行できません。", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        Get_Standard_kouhan()
        Get_Steel_pos_Add()
        Get_S_Condition()
        ' The test is "> 1" so that at least one character comes before the marker. For "50mm以上",
        ' InStr gives 3, Mid takes "50" and Val gives 50. If the marker is missing or comes first,
        ' Panel_dew_jyo keeps its earlier value. The same holds for each blank field below.
        If (InStr(1, Scj_dai_soto_dej, "mm以上", CompareMethod.Binary) > 1) Then
            Panel_dew_jyo = Val(Mid(Scj_dai_soto_dej, 1, InStr(1, Scj_dai_soto_dej, "mm以上", CompareMethod.Binary) - 1))
        End If
        If (Len(Trim(Scj_dai_soto_de2)) > 0) Then
            Panel_dew_ww1 = Val(Scj_dai_soto_de2)
        End If
        If (Len(Trim(Scj_dai_soto_de1)) > 0) Then
            Panel_dew_ww0 = Val(Scj_dai_soto_de1)
        End If
        ' The two parts are joined with one space, so if only one part is filled the result has a
        ' leading or trailing space.
        If (Len(Trim(Scj_dai_soto_jy0)) > 0 Or Len(Trim(Scj_dai_soto_jy2)) > 0) Then
            soto_Daiya_PL_jyo = Trim(Scj_dai_soto_jy0) & " " & Trim(Scj_dai_soto_jy2)
        End If
        If (Len(Trim(Scj_dai_uch_jy1)) > 0 Or Len(Trim(Scj_dai_uch_jy3)) > 0) Then
            uchi_Daiya_PL_jyo = Trim(Scj_dai_uch_jy1) & " " & Trim(Scj_dai_uch_jy3)
        End If
        If (Len(Trim(Scj_dai_max_atu)) > 0) Then
            ' Val reads only the leading number and CInt rounds it, so "12mm" gives 12.
            Daiya_PL_max_jyo = CInt(Val(Scj_dai_max_atu))
        End If
        If (Len(Trim(Scj_dai_min_atu)) > 0) Then
            Daiya_PL_min_jyo = CInt(Val(Scj_dai_min_atu))
        End If
        ' "3ｻｲｽﾞｱｯﾌﾟ" puts the marker at position 2, so Mid keeps "3" and the size-up step becomes
        ' 3.
        If (InStr(1, Scj_dai_soto_jy1, "ｻｲｽﾞｱｯﾌﾟ") > 1) Then
            Daiya_PL_siz_up_jyo = CInt(Val(Mid(Scj_dai_soto_jy1, 1, InStr(1, Scj_dai_soto_jy1, "ｻｲｽﾞｱｯﾌﾟ") - 1)))
        End If
        If (Len(Trim(Scj_dai_soto_zai)) > 0) Then
            Panel_soto_zai_jyo = Scj_dai_soto_zai
        End If
        If (Len(Trim(Scj_dai_uch_zai)) > 0) Then
            Panel_uchi_zai_jyo = Scj_dai_uch_zai
        End If
        Label_Bolt_syu.Text = "標準HTB：" & Steel_htb_zai
        Get_Steel_Zsyu_Add(ErrStr)
        If (Len(Trim(ErrStr)) > 0) Then
            smsg = ErrStr & " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'Sharing Element
        ReDim bplList_nam(bplList_n)
        Dim File_path_name As String = Data_Dir & "\" & Bpl_Ele_Lst_path
        If (Len(Dir(File_path_name)) > 0) Then
            If (FileLen(File_path_name) > 0) Then
                Dim Name_max_n As Short = 30
                Dim strRec(Name_max_n) As Object
                Dim Str_rec As String = ""
                Dim rec As Integer
                rec = 0
                ' File number 201 is shared by every list block below; each block closes it before
                ' the next one opens it.
                FileOpen(201, File_path_name, OpenMode.Input)
                Do Until EOF(201)
                    Str_rec = LineInput(201)
                    ' strRec is re-created for each line so that a short line cannot inherit
                    ' fields from the previous line.
                    ReDim strRec(Name_max_n)
                    Call Line_Analysis_IO(Str_rec, strRec, Name_max_n)
                    ' The count includes every line with a nonblank field 1, but the fill below
                    ' keeps only "母材" rows. With five counted lines and three "母材" rows, slots
                    ' 0..2 are filled and 3..4 stay empty.
                    If (Len(Trim(strRec(1))) > 0) Then rec = rec + 1
                Loop
                If (rec > 0) Then
                    bplList_n = (rec - 1)
                End If
                ReDim bplList_nam(bplList_n)
                ' Seek to byte 1 rewinds the file, so the second loop reads it again from the
                ' start.
                Seek(201, 1)
                i = 0
                Do Until EOF(201)
                    Str_rec = LineInput(201)
                    ReDim strRec(Name_max_n)
                    Call Line_Analysis_IO(Str_rec, strRec, Name_max_n)
                    If (strRec(1) = "母材") Then
                        ' Each entry is field 0 and field 2 joined with "___".
                        bplList_nam(i) = strRec(0) & "___" & strRec(2)
                        i = i + 1
                    End If
                Loop
                Call FileClose(201)
            End If
        End If

        ReDim jntList_nam(jntList_n)
        ' jnt_cnt is shared by the joint file and the Elp file, so Elp entries are written after
        ' the joint entries.
        Dim jnt_cnt As Integer = 0
        Dim File_path_name2 As String = Data_Dir & "\Ste_Jnt_Lst.dat"
        If (Len(Dir(File_path_name2)) > 0) Then
            If (FileLen(File_path_name2) > 0) Then
                Dim Name_max_n As Short = 30
                Dim strRec(Name_max_n) As Object
                Dim Str_rec As String = ""
                Dim rec As Integer
                rec = 0
                FileOpen(201, File_path_name2, OpenMode.Input)
                Do Until EOF(201)
                    Str_rec = LineInput(201)
                    ReDim strRec(Name_max_n)
                    Call Line_Analysis_IO(Str_rec, strRec, Name_max_n)
                    If (Len(Trim(strRec(1))) > 0) Then rec = rec + 1
                Loop
                If (rec > 0) Then
                    jntList_n = (rec - 1)
                End If
                ReDim jntList_nam(jntList_n)
                Seek(201, 1)
                Do Until EOF(201)
                    Str_rec = LineInput(201)
                    ReDim strRec(Name_max_n)
                    Call Line_Analysis_IO(Str_rec, strRec, Name_max_n)
                    If (Len(Trim(strRec(1))) > 0) Then
                        jntList_nam(jnt_cnt) = strRec(1) & "___" & strRec(2)
                        jnt_cnt += 1
                    End If
                Loop
                Call FileClose(201)
            End If
        End If
        Dim File_path_name3 As String = Data_Dir & "\Ste_Elp_Lst.dat"
        If (Len(Dir(File_path_name3)) > 0) Then
            If (FileLen(File_path_name3) > 0) Then
                Dim Name_max_n As Short = 30
                Dim strRec(Name_max_n) As Object
                Dim Str_rec As String = ""
                Dim rec As Integer
                rec = 0
                FileOpen(201, File_path_name3, OpenMode.Input)
                Do Until EOF(201)
                    Str_rec = LineInput(201)
                    ReDim strRec(Name_max_n)
                    Call Line_Analysis_IO(Str_rec, strRec, Name_max_n)
                    If (Len(Trim(strRec(1))) > 0) Then rec = rec + 1
                Loop
                If (rec > 0) Then
                    ' The Elp count is added to the joint size instead of replacing it. Four joint
                    ' records give jntList_n 3. Two Elp records raise it to 5, and ReDim Preserve
                    ' keeps slots 0..3 while jnt_cnt continues at 4 and 5. If the joint file is
                    ' absent, jnt_cnt starts at 0 and the slots after the Elp entries stay empty.
                    jntList_n += rec
                End If
                ReDim Preserve jntList_nam(jntList_n)
                Seek(201, 1)
                Do Until EOF(201)
                    Str_rec = LineInput(201)
                    ReDim strRec(Name_max_n)
                    Call Line_Analysis_IO(Str_rec, strRec, Name_max_n)
                    If (Len(Trim(strRec(1))) > 0) Then
                        jntList_nam(jnt_cnt) = strRec(1) & "___" & strRec(2)
                        jnt_cnt += 1
                    End If
                Loop
                Call FileClose(201)
            End If
        End If

        'Sig List
        ReDim sigList_nam(sigList_n)
        Dim File_path_name4 As String = Data_Dir & "\Ste_Pin_Lst.dat"
        If (Len(Dir(File_path_name4)) > 0) Then
            If (FileLen(File_path_name4) > 0) Then
                Dim Name_max_n As Short = 30
                Dim strRec(Name_max_n) As Object
                Dim Str_rec As String = ""
                Dim rec As Integer
                rec = 0
                FileOpen(201, File_path_name4, OpenMode.Input)
                Do Until EOF(201)
                    Str_rec = LineInput(201)
                    ReDim strRec(Name_max_n)
                    Call Line_Analysis_IO(Str_rec, strRec, Name_max_n)
                    If (Len(Trim(strRec(1))) > 0) Then rec = rec + 1
                Loop
                If (rec > 0) Then
                    sigList_n = (rec - 1)
                End If
                ReDim sigList_nam(sigList_n)
                Seek(201, 1)
                i = 0
                Do Until EOF(201)
                    Str_rec = LineInput(201)
                    ReDim strRec(Name_max_n)
                    Call Line_Analysis_IO(Str_rec, strRec, Name_max_n)
                    If (Len(Trim(strRec(1))) > 0) Then
                        ' Each pin entry is field 1 and field 2 joined with "___".
                        sigList_nam(i) = strRec(1) & "___" & strRec(2)
                        i = i + 1
                    End If
                Loop
                Call FileClose(201)
            End If
        End If
        'Else List
        else_n = 0
        ReDim else_nam(else_n)
        ReDim else_zok(else_n)
        Dim File_path_name5 As String = Data_Dir & "\mas_koz_Else.dat"
        If (Len(Dir(File_path_name5)) > 0) Then
            If (FileLen(File_path_name5) > 0) Then
                Dim Name_max_n As Short = 30
                Dim strRec(Name_max_n) As Object
                Dim Str_rec As String = ""
                Dim rec As Integer
                rec = 0
                FileOpen(201, File_path_name5, OpenMode.Input)
                Do Until EOF(201)
                    Str_rec = LineInput(201)
                    ReDim strRec(Name_max_n)
                    Call Line_Analysis_IO(Str_rec, strRec, Name_max_n)
                    If (Len(Trim(strRec(1))) > 0) Then rec = rec + 1
                Loop
                If (rec > 0) Then
                    else_n = (rec - 1)
                End If
                ReDim else_nam(else_n)
                ReDim else_zok(else_n)
                Seek(201, 1)
                i = 0
                Do Until EOF(201)
                    Str_rec = LineInput(201)
                    ReDim strRec(Name_max_n)
                    Call Line_Analysis_IO(Str_rec, strRec, Name_max_n)
                    If (Len(Trim(strRec(1))) > 0) Then
                        ' else_nam and else_zok are parallel: index i in both comes from the same
                        ' line. The name joins fields 2, 4, 5 and 6, and the attribute is field
                        ' 10.
                        else_nam(i) = strRec(2) & "___" & strRec(4) & "___" & strRec(5) & "___" & strRec(6)
                        else_zok(i) = strRec(10)
                        i = i + 1
                    End If
                Loop
                Call FileClose(201)
            End If
        End If

        ' The grid format is set before Start_DataGridview1 runs.
        Set_DataGrid_Format()
        Start_DataGridview1()
        Combo_calc.Items.Add("")
        Combo_calc.Items.Add("基本階高直接入力")
        Combo_calc.Items.Add("内法長さ直接入力")
        Combo_calc.Items.Add("自動")

        Combo_pos.Items.Add("全域")
        Combo_pos.Items.Add("継手上部")
        Combo_pos.Items.Add("継手下部")

        Combo_sig_i.Items.Add("")
        Combo_sig_i.Items.Add("裏ｽﾁﾌﾅ拾う")
        Combo_sig_j.Items.Add("")
        Combo_sig_j.Items.Add("裏ｽﾁﾌﾅ拾う")

        Combo_yoko_i.Items.Add("")
        Combo_yoko_i.Items.Add("横使い")
        Combo_yoko_j.Items.Add("")
        Combo_yoko_j.Items.Add("横使い")

        Combo_Pan_Auto.Items.Add("")
        Combo_Pan_Auto.Items.Add("自動")
        Combo_Pan_Auto.Items.Add("手動")

        Combo_Pan_Calc.Items.Add("")
        Combo_Pan_Calc.Items.Add("全て通しﾀﾞｲﾔ")
        Combo_Pan_Calc.Items.Add("外側通しﾀﾞｲﾔ,その他内ﾀﾞｲﾔ")
        ' The text is set after the items are added. It comes from the condition loaded by
        ' Get_S_Condition.
        Combo_Pan_Calc.Text = Scj_dai_jyo
        ' Holds the larger of the two grids' column counts.
        DataGrid_Col_max_n = Math.Max(Grid1_Col_n, Grid101_Col_n)
        ' Under Mono the grid's CellEnter ran before Load or as Load added the rows, before their temp
        ' files existed; the first cell is entered afresh so the input area shows its 区分 and closing
        ' saves it.
        DataGridView1.CurrentCell = Nothing
        ' The indexer takes column 0 and row 0, so the grid must hold at least one row and one
        ' column here, or it throws.
        DataGridView1.CurrentCell = DataGridView1(0, 0)
    End Sub

End Class
