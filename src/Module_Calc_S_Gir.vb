' Takes off the steel quantities of one beam record held in module-level fields. S_Gir first
' checks layer names, clear length, member, joint and connection names and support members; at the
' first failure it writes the message with PrintLine to file 111, adds it to List_err and returns.
' It then derives the clear length from the span and support offsets and reloads the beam with
' Gir_Ele_Get. Next it takes off, in order, the i-end/centre/j-end segments, joints, connections,
' rigid ends, bolt touch-up paint, plating totals, studs and special items. Each quantity becomes
' a report line via Output_Line and is posted once per layer from i_z1 to i_z2 via
' Out_sBui_Syuukei.
Imports VB = Microsoft.VisualBasic

Partial Module Module_Calc_S_Gir
    '------------------------     S_Gir       -------------------------------------'
    Private Sub S_Gir(ByVal In_case As String)
        Dim sup_gir_flg As Boolean
        Dim gir_get_flg As Boolean
        Dim koz_kbn As String = ""
        ' err_string is module-level and is also passed to the section and weld helpers, so it is
        ' cleared here to keep a message from an earlier record from showing up in this one.
        err_string = ""
        Dim i, j As Short
        Dim fg_f As Boolean = False
        ' sect_max sizes the field arrays rebuilt for each list-file line, giving indexes 0 to 40;
        ' the joint and connection takeoffs read fields up to index 23.
        Dim sect_max As Integer = 40
        ' Index 0 is the i-end support and index 1 the j-end support; each is set True only when
        ' that support symbol is found among the column symbols, and the connection takeoff reads
        ' it to decide whether a plate can be full or partial.
        Dim S_column_base(1) As Boolean
        S_column_base(0) = False
        S_column_base(1) = False
        ' Each check in this block reports the same way: PrintLine writes the message to file 111,
        ' which must already be open, and Items.Add returns the new index, which is assigned to
        ' SelectedIndex so the latest error is selected. The routine then exits, so nothing for
        ' this record is output or posted.
        If VB.Len(Trim(sou1)) <= 0 Then
            err_string = "err: 算入層1が空白です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If
        If VB.Len(Trim(sou2)) <= 0 Then
            err_string = "err: 算入層2が空白です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If
        ' i_z1 and i_z2 start at -1 so that "not found" can be told apart from a match at index 0.
        Dim i_z1, i_z2 As Integer
        i_z1 = -1 : i_z2 = -1
        ' Linear search over rc_vol_Z_nam up to and including rc_vol_Z_nam_n, which is treated as
        ' the last valid index; the first exact match wins, so a name listed twice resolves to its
        ' first position.
        For i = 0 To rc_vol_Z_nam_n
            If sou1 = rc_vol_Z_nam(i) Then i_z1 = i : Exit For
        Next i
        If i_z1 < 0 Then
            err_string = "err: 算入層1が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou1
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If
        For i = 0 To rc_vol_Z_nam_n
            If sou2 = rc_vol_Z_nam(i) Then i_z2 = i : Exit For
        Next i
        If i_z2 < 0 Then
            err_string = "err: 算入層2が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou2
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        ' i_z1..i_z2 later bound every posting loop, so a reversed pair would post nothing at all;
        ' for example sou1 at index 3 and sou2 at index 1 is rejected here, while equal indexes
        ' are allowed and post to one layer.
        If i_z2 < i_z1 Then
            err_string = "err: 算入層の順が逆転しています。層名1≦層名2の順で入力してください。 ◆区分:" & no & "  符号:" & fug & "  層名1:" & sou1 & "  層名2:" & sou2
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        ' This checks the centre length as entered. The band calculation further down can
        ' overwrite boz_Length(1) unless Calc contains "内法長さ", but a record with a non-positive
        ' entered value never gets that far.
        If boz_Length(1) <= 0 Then
            err_string = "err: 内法長さが<ｾﾞﾛ>以下です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        ' fug must appear in Gir_fu(0..Gir_n). fg_f is reused afterwards for the support-member
        ' searches, which reset it before each use.
        For i = 0 To Gir_n
            If fug = Gir_fu(i) Then fg_f = True : Exit For
        Next i
        '   部材符号不在に失敗/////////////////////////////////////////////////////;
        If fg_f = False Then
            err_string = "err: 当該梁部材符号が未定義です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        If VB.Trim(koz_kbn) = "RC" Then
            err_string = "err: 当該梁部材は純RC造です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        ' The same joint list path is used twice: here only to confirm that every named joint
        ' exists, and again in the joint takeoff to read each joint's fields.
        Dim file_n As String = Data_Dir & "\" & "Ste_Jnt_Lst.dat"
        '   継手項目の確認/////////////////////////////////////////////////////;

        If VB.Len(Trim(jnt_nam(0))) > 0 Or VB.Len(Trim(jnt_nam(1))) > 0 Or VB.Len(Trim(jnt_nam(2))) > 0 Then
            ' Joint_fil_flg stays False unless the list file both exists and is non-empty, so the
            ' missing-list error below fires whenever at least one of jnt_nam(0..2) is filled but
            ' the file cannot be used.
            Dim Joint_fil_flg As Boolean = False
            ' Dir returns an empty string when no file matches the path, so a positive length
            ' means the file exists. FileLen then rejects a zero-byte file, which would otherwise
            ' hit EOF at once and report every joint name as not found.
            If VB.Len(Dir(file_n, vbNormal)) > 0 Then
                If FileLen(file_n) > 0 Then
                    FileOpen(201, file_n, OpenMode.Input)
                    Joint_fil_flg = True
                    Dim Lin_var_max As Short = 30
                    Dim var(Lin_var_max) As Object
                    Dim lin As String = ""
                    Dim f_f As Boolean = False
                    For i = 0 To 2
                        If VB.Len(Trim(jnt_nam(i))) = 0 Then
                        Else
                            f_f = False
                            ' Seek(201, 1) moves back to the first byte before each name is
                            ' searched. Without it, a search for the second name would start where
                            ' the first search stopped and could miss lines that appear earlier in
                            ' the file.
                            Seek(201, 1)
                            Do Until EOF(201)
                                lin = LineInput(201)
                                var = New Object(sect_max) {}
                                ' Line_Analysis_IO splits the line into var, and the match is an
                                ' exact string comparison of field 1 with the trimmed joint name,
                                ' so surrounding spaces in the name do not matter but any other
                                ' difference does.
                                Call Line_Analysis_IO(lin, var, Lin_var_max)
                                If var(1) = Trim(jnt_nam(i)) Then
                                    f_f = True
                                    Exit Do
                                End If
                            Loop
                            If f_f = False Then
                                ' Buff chooses the end label in the message: index 1 gets the j
                                ' label and every other index gets the i label.
                                Dim Buff As String = "ｉ" : If i = 1 Then Buff = "ｊ"
                                err_string = "err: " & Buff & "端 継手符号が見あたりません。◆区分:" & no & "  符号:" & fug & "  継手:" + jnt_nam(i)
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                ' Channel 201 is closed before leaving because every list scan in
                                ' this routine reuses that channel number, and the next FileOpen
                                ' on 201 would fail if it were still open.
                                FileClose(201) : Exit Sub
                            End If
                        End If
                    Next i
                    FileClose(201)
                End If
            End If
            ' This is reached only when a joint name was given, so a beam with all three jnt_nam
            ' entries blank never needs the joint list file to exist.
            If Joint_fil_flg = False Then
                err_string = "err: 梁継手リストが見あたりません。処理中止"
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit Sub
            End If
        End If

        ' The connection list is checked in the same way as the joint list, but only for two
        ' names: sig_nam(0) for the i end and sig_nam(1) for the j end.
        Dim file_p As String = Data_Dir & "\" & "Ste_Pin_Lst.dat"
        '   仕口項目の確認/////////////////////////////////////////////////////;

        If VB.Len(Trim(sig_nam(0))) > 0 Or VB.Len(Trim(sig_nam(1))) > 0 Then
            Dim P_Obj_fil_flg As Boolean = False
            If VB.Len(Dir(file_p, vbNormal)) > 0 Then
                If FileLen(file_p) > 0 Then
                    '   仕口項目ﾌｧｲﾙが存在
                    FileOpen(201, file_p, OpenMode.Input)
                    P_Obj_fil_flg = True
                    Dim Lin_var_max As Short = 30
                    Dim var(sect_max) As Object
                    Dim lin As String = ""
                    Dim f_f As Boolean = False
                    For i = 0 To 1
                        If VB.Len(Trim(sig_nam(i))) = 0 Then
                        Else
                            ' f_f is reset for each name, so a match found for the i end cannot
                            ' carry over to the j end.
                            f_f = False
                            Seek(201, 1) '読込位置を復元
                            Do Until EOF(201)
                                lin = LineInput(201)
                                var = New Object(Lin_var_max) {}
                                Call Line_Analysis_IO(lin, var, Lin_var_max)
                                If var(1) = Trim(sig_nam(i)) Then
                                    f_f = True
                                    Exit Do
                                End If
                            Loop
                            ' "剛接" and "なし" are accepted even when the list has no line for them.
                            ' "剛接" is handled later by the rigid-end welding block, and "なし" is
                            ' skipped by the connection takeoff.
                            If Trim(sig_nam(i)) = "剛接" Or Trim(sig_nam(i)) = "なし" Then f_f = True
                            If f_f = False Then
                                Dim Buff As String = "ｉ" : If i = 1 Then Buff = "ｊ"
                                err_string = "err: " & Buff & "端 仕口符号が見あたりません。◆区分:" & no & "  符号:" & fug & "  仕口:" + sig_nam(i)
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                FileClose(201) : Exit Sub
                            End If
                        End If
                    Next i
                    FileClose(201)
                End If
            End If
            If P_Obj_fil_flg = False Then
                err_string = "err: 仕口手リストが見あたりません。処理中止"
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit Sub
            End If
        End If
        '   支点部材の確認　i端
        If VB.Len(Trim(crs_Bu(0))) > 0 Then
            ' A non-blank i-end support symbol is searched among the column symbols first and then
            ' among the beam symbols. A column match also sets S_column_base(0). A blank symbol
            ' skips this check, and that end later gets no offset and no width.
            fg_f = False
            For i = 0 To Col_n
                If crs_Bu(0) = Col_fu(i) Then fg_f = True : S_column_base(0) = True : Exit For
            Next i
            If fg_f = False Then '支点が柱でない場合は梁を探す
                For i = 0 To Gir_n
                    If crs_Bu(0) = Gir_fu(i) Then fg_f = True : Exit For
                Next i
            End If
            If fg_f = False Then
                err_string = "err: i端支点部材符号が＜柱・梁＞いづれにも未定義です。◆区分:" & no & "  符号:" & crs_Bu(0)
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit Sub
            End If
        End If
        '   支点部材の確認　j端
        If VB.Len(Trim(crs_Bu(1))) > 0 Then
            ' The j-end support is checked the same way as the i end, setting S_column_base(1) on
            ' a column match.
            fg_f = False
            For i = 0 To Col_n
                If crs_Bu(1) = Col_fu(i) Then fg_f = True : S_column_base(1) = True : Exit For
            Next i
            If fg_f = False Then '支点が柱でない場合は梁を探す
                For i = 0 To Gir_n
                    If crs_Bu(1) = Gir_fu(i) Then fg_f = True : Exit For
                Next i
            End If
            If fg_f = False Then
                err_string = "err: j端支点部材符号が＜柱・梁＞いづれにも未定義です。◆区分:" & no & "  符号:" & crs_Bu(1)
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit Sub
            End If
        End If
        '*******************************************************************************************************'
        Dim end_sp As String = ""
        ' Spn_wk holds the summed span in metres; the grid span tables are divided by 1000 as they
        ' are added, so they are held in millimetres.
        Dim Spn_wk As Double
        '   内法距離の計算/////////////////////////////////////////////////////;
        If InStr(1, Calc, "基本ｽﾊﾟﾝ") <> 0 Then GoTo Lngth_Calc_end  '基本ｽﾊﾟﾝの場合
        If InStr(1, Calc, "内法長さ") <> 0 Then GoTo Lngth_Calc_end 'そのままの場合
        ' The span is rebuilt here from scratch, so spn ends up 0 when either grid name is blank
        ' or hou is neither "X" nor "Y".
        Spn_wk = 0
        If VB.Len(Trim(inam)) > 0 And VB.Len(Trim(jnam)) > 0 Then
            Dim F_S_plus As Boolean = False
            ' The grid table is chosen by hou. The loop starts the sum at the inam entry and then
            ' adds each following entry's span until the entry named jnam, whose own span is not
            ' added. Example: names A, B, C with spans 6000, 7000, 8000, inam A and jnam C: A sets
            ' 6.0, B adds 7.0, C exits, giving 13.0 m. If inam is not found the sum stays 0; if
            ' jnam is not found, every span after inam is added.
            Select Case Trim(hou)
                '   内法　基本スパンの計算/////////////////////////'
                Case "X"
                    For i = 0 To rc_vol_X_n
                        If Trim(inam) = rc_vol_X_nam(i) Then
                            Spn_wk = rc_vol_X_spn(i) / 1000
                            F_S_plus = True
                        Else
                            If Trim(jnam) = rc_vol_X_nam(i) Then Exit For
                            If F_S_plus Then Spn_wk = Spn_wk + rc_vol_X_spn(i) / 1000
                        End If
                    Next i
                Case "Y"
                    For i = 0 To rc_vol_Y_n
                        If Trim(inam) = rc_vol_Y_nam(i) Then
                            Spn_wk = rc_vol_Y_spn(i) / 1000
                            F_S_plus = True
                        Else
                            If Trim(jnam) = rc_vol_Y_nam(i) Then Exit For
                            If F_S_plus Then Spn_wk = Spn_wk + rc_vol_Y_spn(i) / 1000
                        End If
                    Next i
            End Select
        End If
        ' spn is module-level, so this overwrite is what the band calculation reads through db_ken
        ' and what later records see unless they also rebuild it.
        spn = Spn_wk
Lngth_Calc_end:
        Dim i_Len, j_Len As Double '支点材の寄り量
        Dim i_Zai, j_Zai As Double '支点部材の成
        ' All four are zeroed so that an end with no support symbol, or with an invalid offset
        ' letter, adds nothing to the band deductions.
        i_Len = 0 : j_Len = 0 : i_Zai = 0 : j_Zai = 0
        Dim crs_koz(1), crs_hou(1) As String
        ' j = 0 works on the i-end support and j = 1 on the j-end support. Each pass finds the
        ' support's section, picks the dimension that lies along this beam, and applies the L/C/R
        ' offset to it.
        For j = 0 To 1
            ' These locals are declared inside the loop and reset on every pass, so the section
            ' values from the i-end support cannot leak into the j-end pass.
            Dim ix_y As Double = 0 : Dim jx_y As Double = 0 : Dim kzx As Double = 0 : Dim kzy As Double = 0
            Dim koz_dsp As String = ""
            Dim fugu As String = Trim(fug) : Dim b_kzx As Double = 0 : Dim b_kzy As Double = 0 : Dim flg As Boolean = False
            Dim Syk2 As Double = 0 : Dim kzufd As String = ""
            Dim Buff As String = ""
            Dim Buff_db As Double = 0
            If j = 0 Then
                ' crs_Ro is taken as an absolute numeric value, so -90 and 90 act the same, and
                ' crs_Yo is kept as text for the offset parse below.
                fugu = Trim(crs_Bu(0)) : Syk2 = Math.Abs(Val(crs_Ro(0))) : kzufd = Trim(crs_Yo(0))
            Else
                fugu = Trim(crs_Bu(1)) : Syk2 = Math.Abs(Val(crs_Ro(1))) : kzufd = Trim(crs_Yo(1))
            End If
            ' With a blank support symbol the whole block is skipped, leaving i_Len/i_Zai or
            ' j_Len/j_Zai at 0.
            If VB.Len(fugu) > 0 Then
                Dim kozn As String = ""
                For i = 0 To Col_n
                    If fugu = Col_fu(i) Then
                        ' Col_Ele_Get loads the column's steel sections into Col_Ste_kzx and
                        ' Col_Ste_kzy. When Col_Ste_kzy(0) is non-blank it replaces Col_Ste_kzx(0)
                        ' as the section that is measured.
                        Call Col_Ele_Get(fugu, "", "")
                        kozn = Col_Ste_kzx(0)
                        If VB.Len(Trim(Col_Ste_kzy(0))) > 0 Then kozn = Col_Ste_kzy(0)
                        Call Calc_Koz_Section(kozn, koz_dsp, ix_y, jx_y, kzx, kzy, err_string)
                        crs_koz(j) = kozn
                        ' When the Y section is used, its two dimensions are swapped into b_kzx
                        ' and b_kzy and crs_hou is set to "Y"; otherwise crs_hou is "X". crs_koz
                        ' and crs_hou are read again by the connection and rigid-end takeoffs,
                        ' which compare crs_hou with hou.
                        If VB.Len(Trim(Col_Ste_kzy(0))) > 0 Then
                            b_kzx = jx_y : b_kzy = ix_y : crs_hou(j) = "Y"
                        Else
                            b_kzx = ix_y : b_kzy = jx_y : crs_hou(j) = "X"
                        End If
                        flg = True
                        Exit For
                    End If
                Next i
                ' Column supports get a rotation correction. For an X beam, a rotation of 90 or
                ' 270 switches to the other dimension. For a Y beam, every other rotation,
                ' including 0, switches. Example: hou "Y" with Syk2 0 makes b_kzx take b_kzy.
                If flg Then
                    '   柱の向きが梁方向と異なる場合の矯正
                    Select Case Trim(hou)
                        Case "X"
                            If Syk2 = 90 Or Syk2 = 270 Then b_kzx = b_kzy
                        Case "Y"
                            If Syk2 = 90 Or Syk2 = 270 Then
                            Else
                                b_kzx = b_kzy
                            End If
                    End Select
                Else
                    '    梁部材の場合
                    For i = 0 To Gir_n
                        If fugu = Gir_fu(i) Then
                            ' For a beam support, Gir_Ele_Get overwrites the shared Gir_Ste_*
                            ' arrays with that beam's data. This is why the current beam is loaded
                            ' again by Gir_Ele_Get(fug, ...) before any segment is taken off. The
                            ' centre section Gir_Ste_koz(1) is preferred when it is non-blank.
                            Call Gir_Ele_Get(fugu, "", "", gir_get_flg)
                            kozn = Gir_Ste_koz(0)
                            If VB.Len(Trim(Gir_Ste_koz(1))) > 0 Then kozn = Gir_Ste_koz(1)
                            Call Calc_Koz_Section(kozn, koz_dsp, ix_y, jx_y, kzx, kzy, err_string)
                            crs_koz(j) = kozn
                            b_kzx = jx_y
                            ' For a supporting beam, jx_y is used by default and ix_y when the
                            ' support is rotated 90 or 270; no crs_hou is recorded for beam
                            ' supports.
                            If Syk2 = 90 Or Syk2 = 270 Then b_kzx = ix_y
                            Exit For
                        End If
                    Next i
                End If
                ' The offset text defaults to centre ("C") with no eccentricity. Its first
                ' character must be L, C or R, and any further characters are read with Val as an
                ' eccentricity in millimetres and converted to metres.
                Buff = "C" : Buff_db = 0
                If VB.Len(kzufd) > 0 Then
                    Buff = VB.Mid(kzufd, 1, 1)
                    If Buff <> "L" And Buff <> "C" And Buff <> "R" Then
                        If j = 0 Then
                            err_string = "err: i端寄り指定が不正。頭文字は L ,C ,R のみ ◆区分:" & no & "  符号:" & fug
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            PrintLine(111, err_string)
                        Else
                            err_string = "err: j端寄り指定が不正。頭文字は L ,C ,R のみ ◆区分:" & no & "  符号:" & fug
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            PrintLine(111, err_string)
                        End If
                        ' Continue For skips only this end: its offset and width stay 0 and the
                        ' routine carries on, unlike the other checks, which abort the record.
                        Continue For
                    End If
                    If VB.Len(kzufd) > 1 Then Buff_db = Val(VB.Mid(kzufd, 2)) / 1000 '偏心量
                End If
                Dim B_x_kzx As Double = 0
                ' L adds half the support width to the eccentricity, R subtracts it, and C uses
                ' the eccentricity alone. Example: b_kzx 0.4 with "L50" gives 0.05 + 0.2 = 0.25,
                ' and with "R50" gives 0.05 - 0.2 = -0.15.
                Select Case Buff
                    Case "L" : B_x_kzx = Buff_db + b_kzx / 2
                    Case "C" : B_x_kzx = Buff_db
                    Case "R" : B_x_kzx = Buff_db - b_kzx / 2
                End Select
                ' Only the j index chooses the target, so the i-end support always feeds
                ' i_Len/i_Zai and the j-end support feeds j_Len/j_Zai.
                If j = 0 Then
                    i_Len = B_x_kzx : i_Zai = b_kzx
                Else
                    j_Len = B_x_kzx : j_Zai = b_kzx
                End If
            End If
        Next j

        '   梁材長の整定桁数は3桁
        If VB.InStr(1, Calc, "内法長さ") <> 0 Then GoTo Band_Calc_end
        ' d and e start from the entered i-end and j-end lengths and are replaced only when a
        ' jnt_Jyoken keyword matches.
        Dim db_ken As Double = spn
        Dim j_Len2, i_Len2, d, e As Double
        j_Len2 = 0 : i_Len2 = 0
        d = boz_Length(0)
        e = boz_Length(2)
        ' The keyword in jnt_Jyoken(0) sets how the i-end length is measured. j_Len2 becomes the
        ' i-side amount taken off the span, and d the new i-end segment length. "基準": whole
        ' entered length, d reduced by the offset and half the width. "部材芯": length plus offset, d
        ' reduced by half the width. "部材面": length plus offset plus half the width, d unchanged.
        ' No keyword: only offset plus half the width.
        If VB.InStr(1, jnt_Jyoken(0), "基準") <> 0 Then
            j_Len2 = boz_Length(0)
            d = boz_Length(0) - i_Len - i_Zai / 2 '長さの入替
        ElseIf VB.InStr(1, jnt_Jyoken(0), "部材芯") <> 0 Then
            j_Len2 = boz_Length(0) + i_Len
            d = boz_Length(0) - i_Zai / 2   '長さの入替
        ElseIf VB.InStr(1, jnt_Jyoken(0), "部材面") <> 0 Then
            j_Len2 = boz_Length(0) + i_Len + i_Zai / 2
            d = boz_Length(0)
        Else
            j_Len2 = i_Len + i_Zai / 2
        End If

        ' The j side mirrors the i side with the sign of j_Len reversed. "基準" deducts the entered
        ' length and sets e = length + j_Len - j_Zai/2. "部材芯" deducts length - j_Len. "部材面"
        ' deducts length - j_Len + j_Zai/2 and keeps e. No keyword deducts j_Zai/2 - j_Len.
        If VB.InStr(1, jnt_Jyoken(1), "基準") <> 0 Then
            i_Len2 = boz_Length(2)
            e = boz_Length(2) + j_Len - j_Zai / 2
        ElseIf VB.InStr(1, jnt_Jyoken(1), "部材芯") <> 0 Then
            i_Len2 = boz_Length(2) - j_Len
            e = boz_Length(2) - j_Zai / 2
        ElseIf VB.InStr(1, jnt_Jyoken(1), "部材面") <> 0 Then
            i_Len2 = boz_Length(2) - j_Len + j_Zai / 2
            e = boz_Length(2)
        Else
            i_Len2 = j_Zai / 2 - j_Len
        End If

        ' Worked example: span 8.0 m, both ends "部材面" with entered lengths 1.0, zero offsets and
        ' support widths 0.4. Each side deducts 1.0 + 0.2 = 1.2, so the centre becomes 8.0 - 2.4 =
        ' 5.6 m and both ends stay 1.0. With no keywords, the centre becomes 8.0 - 0.2 - 0.2 =
        ' 7.6. Trim_Keta is given 3 for the digits.
        boz_Length(1) = Trim_Keta(db_ken - j_Len2 - i_Len2, 3)
        boz_Length(0) = d
        boz_Length(2) = e
Band_Calc_end:

        '＝＝＝＝＝＝＜梁部材の基本項目引込＞＝＝＝＝＝＝＝'
        Call Gir_Ele_Get(fug, "", fug, sup_gir_flg)
        ' The reload of the current beam just before this line restores Gir_Ste_* after any
        ' supporting-beam lookup. Dbl_Line then opens this record's block in the report.
        Call Output_Line(Dbl_Line)

        Dim sou1z, sou2z As String
        sou1z = rc_vol_Z_nam(i_z1) : sou2z = rc_vol_Z_nam(i_z2)
        ' The header is printed only for "個別" and "一連". With any other In_case value the
        ' quantities are still printed and posted, just without a header.
        If In_case = "個別" Or In_case = "一連" Then
            end_sp = " 区分No." & no & "   符号:" & fug & "   層: " & sou1z & "～" & sou2z & "   倍数: " & bai & "   [ " & com & " ]"
            Call Output_Line(end_sp)
            Call Output_Line("  ")
            Dim Bik_mm As String = ""
            ' The test looks for "内法", so it matches both "内法長さ" and any other Calc text
            ' containing it. The centre length is shown in mm by multiplying the metre value by
            ' 1000.
            If InStr(1, Calc, "内法") <> 0 Then Bik_mm = "内法長さ計算式(mm) : " & siki & " ＝ " & boz_Length(1) * 1000 & " (mm)"
            If VB.Len(Trim(Bik_mm)) > 0 Then
                end_sp = " 　　" & Bik_mm
                Call Output_Line(end_sp)
                Call Output_Line("  ")
            End If
            ' FixStr pads each section name to a fixed width and RSet right-aligns the numbers, so
            ' the section names and the lengths on the next line fall into the same three columns
            ' (i end, centre, j end).
            end_sp = "   部材   i端: " & FixStr(Gir_Ste_koz(0), 36) &
                                       "中央: " & FixStr(Gir_Ste_koz(1), 34) &
                                        "j端: " & FixStr(Gir_Ste_koz(2), 34)
            Call Output_Line(end_sp)
            end_sp = FixStr(" ", 17) & "(" & RSet(Format(boz_Length(0), "0.000"), 6) & " m)" &
                     FixStr(" ", 32) & "(" & RSet(Format(boz_Length(1), "0.000"), 6) & " m)" &
                     FixStr(" ", 31) & "(" & RSet(Format(boz_Length(2), "0.000"), 6) & " m)" & FixStr(" ", 5) & "◆拾い部位:" & bui
            Call Output_Line(end_sp)
            ' When the header is printed it ends with Top_Line, which separates it from the
            ' takeoff lines.
            Call Output_Line(Top_Line)
        Else
            end_sp = ""
        End If

        '   拾い加工＝＝＝＝＝＝＝'
        keisen_Flg = False : Dim Mekki_gokei_sw As Boolean = False : Dim Mekki_gokei As Double = 0 : Dim Mekki_gokei_j As Double = 0
        ' Plating is on when opt_Mekki_Kom is non-blank and does not contain "なし". While it is on,
        ' plated weights build up in Mekki_gokei (segments and connections) and Mekki_gokei_j
        ' (joint plates), rust paint is skipped, and bolt grades switch to Bolt_def_mekki.
        If VB.Len(Trim(opt_Mekki_Kom)) > 0 Then
            If InStr(1, opt_Mekki_Kom, "なし") <> 0 Then
            Else
                Mekki_gokei_sw = True '集計する
            End If
        End If
        ' The Kot_* fields keep the parts of the last fireproofing item that was taken off. The
        ' connection takeoff reuses them to fireproof in-support plates, so they stay blank if no
        ' segment was fireproofed.
        Dim Kot_nam1, Kot_nam2, Kot_yok3, Kot_tan As String
        Kot_nam1 = "" : Kot_nam2 = "" : Kot_yok3 = "" : Kot_tan = ""
        Dim Mekki_tanka As Double = 0
        Dim tan_k_a As String = ""
        ' Koz_H, Koz_B, Koz_tf and Koz_tw hold section sizes in mm for segments 0..2. They are
        ' filled for every segment, even one that is skipped, because the joint filler, bolt grip
        ' and end-weld calculations read them later.
        Dim Koz_syu(2) As String
        Dim Koz_H(2), Koz_B(2), Koz_tf(2), Koz_tw(2) As Double
        ' Span_henkou starts False so that the first segment taken off is printed without a
        ' leading blank line, and every later one gets a separator.
        Dim Span_henkou As Boolean = False
        '   梁材　i端 中央 j端
        For i = 0 To 2
            Dim Zai_co As Double = 0 : Dim b_zai_co As Double = 0 : Dim tw_zai_co As Double = 0 : Dim tf_zai_co As Double = 0
            Dim koz_dsp As String = ""
            ' Calc_Koz_Section returns sizes in metres, and they are scaled to millimetres here.
            ' koz_dsp receives the section prefix (such as "H-") that drives the material,
            ' fireproofing and paint choices.
            Call Calc_Koz_Section(Gir_Ste_koz(i), koz_dsp, Zai_co, b_zai_co, tw_zai_co, tf_zai_co, err_string) '鉄骨材断面定数の計算
            Koz_H(i) = Zai_co * 1000 : Koz_B(i) = b_zai_co * 1000
            Koz_tf(i) = tf_zai_co * 1000 : Koz_tw(i) = tw_zai_co * 1000
            ' A skipped segment jumps to Next_i_Mk, which still does the end welds for segments 0
            ' and 2, so end welds are taken even when the segment's own steel is not.
            If boz_Length(i) <= 0 Then GoTo Next_i_Mk '長さ<ｾﾞﾛ>
            If VB.Len(Trim(Gir_Ste_koz(i))) = 0 Then GoTo Next_i_Mk
            ' The i segment needs "+ｉ端" in bui, the centre needs "中央" or "全域", and the j segment
            ' needs "+ｊ端".
            Select Case i
                Case 0
                    If VB.InStr(1, bui, "+ｉ端") = 0 Then GoTo Next_i_Mk
                Case 1
                    If VB.InStr(1, bui, "中央") = 0 And VB.InStr(1, bui, "全域") = 0 Then GoTo Next_i_Mk
                Case 2
                    If VB.InStr(1, bui, "+ｊ端") = 0 Then GoTo Next_i_Mk
                Case Else
                    err_string = "err:  算定部位が指定されていません。◆区分:" & no & "  符号:" & fug & "  部材:" & Gir_Ste_koz(i)
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit Sub
            End Select
            If Span_henkou Then Call Output_Line("　　")
            Span_henkou = True
            '      鋼材の種別
            Dim SyukeiF As Boolean = False
            ' The section prefix picks the material category from mas_koz_name by a fixed index.
            ' Only "BH-" and "BT-" set SyukeiF, which allows the plate-by-plate takeoff. Any other
            ' prefix aborts the record.
            Select Case koz_dsp
                Case "H-"
                    Koz_syu(i) = mas_koz_name(0)
                Case "CT-"
                    Koz_syu(i) = mas_koz_name(1)
                Case "L-"
                    Koz_syu(i) = mas_koz_name(2)
                Case "[-"
                    Koz_syu(i) = mas_koz_name(3)
                Case "I-"
                    Koz_syu(i) = mas_koz_name(4)
                Case "FB-"
                    Koz_syu(i) = mas_koz_name(5)
                Case "M-"
                    Koz_syu(i) = mas_koz_name(6)
                Case "C-"
                    Koz_syu(i) = mas_koz_name(7)
                Case "SH-"
                    Koz_syu(i) = mas_koz_name(8)
                Case "ST-"
                    Koz_syu(i) = mas_koz_name(9)
                Case "BH-"
                    Koz_syu(i) = mas_koz_name(10)
                    SyukeiF = True
                Case "BT-"
                    Koz_syu(i) = mas_koz_name(11)
                    SyukeiF = True
                Case "□-"
                    Koz_syu(i) = mas_koz_name(12)
                Case "○-"
                    Koz_syu(i) = mas_koz_name(13)
                Case Else
                    err_string = "err: 適応外の鋼材です。◆区分:" & no & "  符号:" & fug & "  部材:" & Gir_Ste_koz(i)
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit Sub
            End Select
            ' Set_Zaisyu_s fills a blank flange or web grade from the category default through its
            ' second argument, so values entered in Gir_Ste_zaf/zaw are kept as they are.
            If VB.Len(Trim(Gir_Ste_zaf(i))) = 0 Then
                Set_Zaisyu_s(Koz_syu(i), Gir_Ste_zaf(i)) '種別
            End If
            If VB.Len(Trim(Gir_Ste_zaw(i))) = 0 Then
                Set_Zaisyu_s(Koz_syu(i), Gir_Ste_zaw(i)) '種別
            End If
            '   部材符号が引込まれ、鋼材種別が引込まれている

            Dim Syukei_unt_sel As String = ""
            ' This only sets the label in the first column of the report. It accepts "ｉ端" or "両端"
            ' for the ends, while the filter above requires "+ｉ端" or "+ｊ端" for the segment to be
            ' taken at all.
            Select Case i
                Case 0
                    If InStr(1, bui, "ｉ端") <> 0 Or InStr(1, bui, "両端") <> 0 Then Syukei_unt_sel = "ｉ端"
                Case 1
                    If InStr(1, bui, "中央") <> 0 Then Syukei_unt_sel = "中央"
                Case 2
                    If InStr(1, bui, "ｊ端") <> 0 Or InStr(1, bui, "両端") <> 0 Then Syukei_unt_sel = "ｊ端"
            End Select
            Dim Bh_hou_sel As String = Sels_bh_hou : Dim Bh_you_sel As String = Sels_bh_you
            ' A built-up section is taken off as plates when Sels_bh_hou contains "鋼板として拾う": the
            ' flange area, the web area and a factory weld length, instead of one length line.
            If SyukeiF And InStr(1, Bh_hou_sel, "鋼板として拾う") <> 0 Then
                ' all_sk1 is the flange count: 1 when the section name contains "BT" and 2
                ' otherwise. Example: a BH with B = 200 mm, length 2.0 m and bai 1 gives a flange
                ' area of 0.2 × 2.0 × 2 × 1 = 0.800 m2.
                Dim all_sk1 As Integer = 0 : If InStr(1, Gir_Ste_koz(i), "BT") <> 0 Then all_sk1 = 1 Else all_sk1 = 2
                If VB.Len(Trim(Gir_Ste_zaf(i))) = 0 Then Set_Zaisyu_s("鋼板", Gir_Ste_zaf(i))
                Dim suryom As String = Format(Koz_B(i) / 1000 * boz_Length(i) * all_sk1 * Val(bai), "0.000") '      面積ｍ2の計算
                ' Mekki_tanka is reset before the call so that a failed lookup shows and adds 0
                ' rather than the previous plate's value. It is looked up by plate thickness
                ' ("PL-" plus tf) and grade.
                Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & Koz_tf(i), Gir_Ste_zaf(i), Mekki_tanka)
                tan_k_a = " (" & RSet(suryom, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(suryom) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                ' Each addition is rounded to 3 decimals, so the plating total is the sum of
                ' rounded line products rather than a rounding of the whole.
                If Mekki_gokei_sw Then Mekki_gokei = Mekki_gokei + Math.Round(Val(suryom) * Mekki_tanka, 3)
                end_sp = "  " & FixStr(Syukei_unt_sel, 6) & "  " &
                            FixStr("母材(F)", 12) & ":" & FixStr("PL-" & Koz_tf(i), 18) & "   [" & FixStr(Gir_Ste_zaf(i), 10) & "]" &
                            "   " & RSet(Format(boz_Length(i), "0.000"), 7) &
                             " * " & RSet(Format(Koz_B(i) / 1000, "0.000"), 6) &
                             " * " & RSet(CStr(all_sk1), 2) &
                         "  " & FixStr(" ", 3) &
                             " * " & RSet(bai, 4) &
                             " ＝" & RSet(suryom, 10) & " m2" & tan_k_a
                Call Output_Line(end_sp)
                ' The same quantity is posted once for each layer from i_z1 to i_z2. For layers 2
                ' through 4 that means three identical postings, which is how a member spanning
                ' several layers is counted in each of them.
                For k As Integer = i_z1 To i_z2
                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板",
                                            Gir_Ste_zaf(i), "PL-" & Koz_tf(i), "", "m2", suryom, "3", "")
                Next k
                If VB.Len(Trim(Gir_Ste_zaw(i))) = 0 Then Set_Zaisyu_s("鋼板", Gir_Ste_zaw(i))
                ' Web depth is the height minus the flange thicknesses. Example: H 600, tf 22, two
                ' flanges gives (600 - 44)/1000 = 0.556 m, so a 2.0 m segment gives 1.112 m2.
                Dim db_sai_tk As Double = (Koz_H(i) - Koz_tf(i) * all_sk1) / 1000
                suryom = Format(db_sai_tk * boz_Length(i) * Val(bai), "0.000")
                Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & Koz_tw(i), Gir_Ste_zaw(i), Mekki_tanka)
                tan_k_a = " (" & RSet(suryom, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(suryom) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                If Mekki_gokei_sw Then Mekki_gokei = Mekki_gokei + Math.Round(Val(suryom) * Mekki_tanka, 3)
                end_sp = "  " & FixStr(Syukei_unt_sel, 6) & "  " &
                            FixStr("母材(W)", 12) & ":" & FixStr("PL-" & Koz_tw(i), 18) & "   [" & FixStr(Gir_Ste_zaw(i), 10) & "]" &
                            "   " & RSet(Format(boz_Length(i), "0.000"), 7) &
                             " * " & RSet(Format(db_sai_tk, "0.000"), 6) &
                             "   " & RSet(" ", 2) &
                         "  " & FixStr(" ", 3) &
                         " * " & RSet(bai, 4) &
                             " ＝" & RSet(suryom, 10) & " m2" & tan_k_a
                Call Output_Line(end_sp)
                For k As Integer = i_z1 To i_z2
                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板",
                                            Gir_Ste_zaw(i), "PL-" & Koz_tw(i), "", "m2", suryom, "3", "")
                Next k
                Dim you_clr As String = CStr(Koz_tw(i))
                Dim you_kbn As String = ""
                Dim youbur As Double
                ' Calc_you_kei turns the weld selection Bh_you_sel at web thickness you_clr into
                ' the factor youbur. The weld line is length × factor × flange count × bai, posted
                ' as "すみ肉6mm換算長".
                Call Calc_you_kei(Bh_you_sel, you_clr, youbur, you_kbn, err_string)
                suryom = Format(youbur * boz_Length(i) * all_sk1 * Val(bai), "0.000")
                end_sp = "  " & FixStr(" ", 6) & "  " &
                            FixStr(" ", 12) & ":" & FixStr("工場溶接", 18) & "   [" & FixStr(Bh_you_sel & "-" & you_clr, 10) & "]" &
                            "   " & RSet(Format(boz_Length(i), "0.000"), 7) &
                             " * " & RSet(Format(youbur, "0.00"), 6) &
                             " * " & RSet(CStr(all_sk1), 2) &
                         "  " & FixStr(" ", 3) &
                             " * " & RSet(bai, 4) &
                             " ＝" & RSet(suryom, 10) & " m"
                Call Output_Line(end_sp)
                For k As Integer = i_z1 To i_z2
                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接", "", "すみ肉6mm換算長", "工場", "m", suryom, "3", "")
                Next k
            Else
                '     一般の処理
                Dim suryom As String = Format(boz_Length(i) * Val(bai), "0.000")
                ' An ordinary section is taken off as length × bai in metres, and its unit value
                ' is looked up by category, section name and flange grade.
                Mekki_tanka = 0 : Call Get_Kouzai_ton(Koz_syu(i), Gir_Ste_koz(i), Gir_Ste_zaf(i), Mekki_tanka)
                '       集計出力
                tan_k_a = " (" & RSet(suryom, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Math.Round(Val(suryom) * Mekki_tanka, 3), "0.000"), 7) & " " & els_mekki_tan
                ' Plating for ordinary sections is added just like the built-up plates, so both
                ' end up in the same Mekki_gokei total.
                If Mekki_gokei_sw Then Mekki_gokei = Mekki_gokei + Math.Round(Val(suryom) * Mekki_tanka, 3)
                end_sp = "  " & FixStr(Syukei_unt_sel, 6) & "  " &
                            FixStr("母材", 12) & ":" & FixStr(Gir_Ste_koz(i), 18) & "   [" & FixStr(Gir_Ste_zaf(i), 10) & "]" &
                            "   " & RSet(Format(boz_Length(i), "0.000"), 7) &
                             "  " & FixStr(" ", 17) &
                             " * " & RSet(bai, 4) &
                             " ＝" & RSet(suryom, 10) & " m " & tan_k_a
                Call Output_Line(end_sp)

                For k As Integer = i_z1 To i_z2
                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, Koz_syu(i), "鉄骨", Koz_syu(i),
                                            Gir_Ste_zaf(i), Gir_Ste_koz(i), "", "m", suryom, "3", "")
                Next k
            End If
            '      耐火被覆
            Dim Taika_Mode As String = ""
            ' Koma_flg is set when the fireproofing text opt_taika_Ten contains "ｺﾏ"; the
            ' rust-paint block then keeps the top face out of the paint faces.
            Dim Koma_flg As Boolean
            ' "なし" in opt_taika_Kom skips fireproofing for this segment but still runs rust paint.
            If InStr(1, opt_taika_Kom, "なし") <> 0 Then GoTo Sabi_calc
            Dim Kom2 As String = "" : Dim Pos2 As String = "" : Dim You2 As String = "" : Dim ClrB2 As String = ""
            ' Defaults are fetched for beams at the top layer rc_vol_Z_nam(i_z2). Blank module
            ' fields opt_taika_Kom and opt_taika_Pos are filled from them and keep those values
            ' for later segments and later calls.
            Get_S_Taika_Condition("梁", rc_vol_Z_nam(i_z2), Kom2, Pos2, You2, ClrB2)
            If VB.Len(Trim(opt_taika_Kom)) <= 0 Then opt_taika_Kom = Kom2 '部材項目
            If VB.Len(Trim(opt_taika_Pos)) <= 0 Then opt_taika_Pos = You2 '耐火被覆面指定がない場合
            ' opt_taika_Clr is set to "40" on every pass, so the insulation thickness fiber is
            ' ClrB2 when that is positive and 40 otherwise.
            opt_taika_Clr = "40"
            Koma_flg = False
            ' Fireproofing is computed only when a face selection exists; without one Taika_Mode
            ' stays empty and nothing is output for it.
            If VB.Len(Trim(opt_taika_Pos)) > 0 Then
                Dim fiber As Double
                If Val(ClrB2) > 0 Then fiber = Val(ClrB2) Else fiber = Val(opt_taika_Clr) '断熱材厚
                If VB.Len(Trim(opt_taika_Kom)) <= 0 Then
                    err_string = "err: 耐火被覆の項目が未入力です。◆区分:" & no & "  符号:" & fug
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit Sub
                End If
                '   耐火被覆項目の分解
                Dim k1, k2, k3, k4, s2 As String
                Dim s_pos As Integer
                k1 = "" : k2 = "" : k3 = "" : k4 = ""
                ' opt_taika_Kom is split at each "___" into up to four parts. Example:
                ' "A___B___厚25___m2" gives k1 "A", k2 "B", k3 "厚25", k4 "m2". k4 is printed after
                ' the quantity and passed where other postings pass a unit. k1, k2 and k3 must all
                ' be non-blank.
                s2 = opt_taika_Kom
                s_pos = InStr(1, s2, "___")
                If s_pos > 0 Then
                    k1 = VB.Left(s2, s_pos - 1) : s2 = VB.Mid(s2, s_pos + 3) : s_pos = InStr(1, s2, "___")
                End If
                If s_pos > 0 Then
                    k2 = VB.Left(s2, s_pos - 1) : s2 = VB.Mid(s2, s_pos + 3) : s_pos = InStr(1, s2, "___")
                End If
                If s_pos > 0 Then k3 = VB.Left(s2, s_pos - 1) : k4 = VB.Mid(s2, s_pos + 3)
                If VB.Len(Trim(k1)) <= 0 Then
                    err_string = "err: 耐火被覆の<項目>が空白です。◆区分:" & no & "  符号:" & fug & "  " & opt_taika_Kom
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit Sub
                End If
                If VB.Len(Trim(k2)) <= 0 Then
                    err_string = "err: 耐火被覆の<摘要1>が空白です。◆区分:" & no & "  符号:" & fug & "  " & opt_taika_Kom
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit Sub
                End If
                If VB.Len(Trim(k3)) <= 0 Then
                    err_string = "err: 耐火被覆の<摘要2>が空白です。◆区分:" & no & "  符号:" & fug & "  " & opt_taika_Kom
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit Sub
                End If
                '  「耐火被覆厚」の取得
                Dim t_h As Double : t_h = 0
                ' The thickness is read with Val from the text after "厚". Val stops at the first
                ' non-numeric character, so "厚25" and "厚25mm" both give 25 (mm).
                s_pos = InStr(1, k3, "厚")
                If s_pos > 0 Then
                    t_h = Val(VB.Mid(k3, s_pos + 1))
                Else
                    err_string = "err: 耐火被覆の<摘要2>に<厚>の文字が無いので、厚みを特定できません。◆区分:" & no & "  符号:" & fug & "  " & opt_taika_Kom
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit Sub
                End If
                If t_h <= 0 Then
                    err_string = "err: 耐火被覆の<厚>が<ｾﾞﾛ以下>です。◆区分:" & no & "  符号:" & fug & "  " & opt_taika_Kom
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit Sub
                End If
                Dim db_gokei As Double = 0
                ' Taika_Mode is built in the fixed order L, R, U, D from the letters found, so
                ' "DUL" becomes "LUD". A combination with no Case below, such as "LR" or "UD",
                ' leaves the perimeter at 0.
                If InStr(1, opt_taika_Pos, "L") <> 0 Then Taika_Mode = "L"
                If InStr(1, opt_taika_Pos, "R") <> 0 Then Taika_Mode = Taika_Mode & "R"
                If InStr(1, opt_taika_Pos, "U") <> 0 Then Taika_Mode = Taika_Mode & "U"
                If InStr(1, opt_taika_Pos, "D") <> 0 Then Taika_Mode = Taika_Mode & "D"
                ' Perimeters are in millimetres, and each covered face is grown by the coating
                ' thickness. Example: H-400x200x8x13 with t_h 25 in "LRUD" gives (225)×4 + (425)×2
                ' - (33)×2 = 900 + 850 - 66 = 1684 mm.
                Select Case koz_dsp
                    Case "H-", "I-", "SH-", "BH-"
                        Select Case Taika_Mode
                            Case "LRUD" : db_gokei = (Koz_B(i) + t_h) * 4 + (Koz_H(i) + t_h) * 2 - (Koz_tw(i) + t_h) * 2
                            Case "LRD" : db_gokei = (Koz_B(i) + t_h) * 3 + (Koz_H(i) + t_h / 2) * 2 - (Koz_tw(i) + t_h) * 2
                            ' One-sided modes add fiber for the insulation face. Example: the same
                            ' H with fiber 40 in "LUD" gives (40 + 200 + 12.5)×2 + (200 - 8) + 425
                            ' = 505 + 192 + 425 = 1122 mm.
                            Case "LUD", "RUD" : db_gokei = (fiber + Koz_B(i) + t_h / 2) * 2 + (Koz_B(i) - Koz_tw(i)) + (Koz_H(i) + t_h)
                            Case "LD", "RD" : db_gokei = fiber + Koz_B(i) + t_h / 2 + (Koz_B(i) - Koz_tw(i)) + (Koz_H(i) + t_h / 2)
                        End Select
                    Case "[-"
                        Select Case Taika_Mode
                            Case "LRUD" : db_gokei = (Koz_B(i) + t_h) * 4 + (Koz_H(i) + t_h) * 2 - (Koz_tw(i) + t_h) * 2
                            Case "LRD" : db_gokei = (Koz_B(i) + t_h) * 3 + (Koz_H(i) + t_h / 2) * 2 - (Koz_tw(i) + t_h) * 2
                            Case "RUD" : db_gokei = (fiber + Koz_B(i) + t_h / 2) * 2 + (Koz_B(i) - Koz_tw(i)) * 2 + (Koz_H(i) + t_h)
                            Case "LUD" : db_gokei = (fiber + Koz_B(i) + t_h / 2) * 2 + (Koz_H(i) + t_h)
                            Case "RD" : db_gokei = fiber + Koz_B(i) + t_h / 2 + (Koz_B(i) - Koz_tw(i)) * 2 + (Koz_H(i) + t_h / 2)
                            Case "LD" : db_gokei = fiber + Koz_B(i) + t_h / 2 + (Koz_H(i) + t_h / 2)
                        End Select
                    Case "CT-", "ST-", "BT-"
                        Select Case Taika_Mode
                            Case "LRUD" : db_gokei = (Koz_B(i) + t_h) * 2 + (Koz_H(i) + t_h) * 2 - (Koz_tw(i) + t_h) * 1
                            Case "LRD" : db_gokei = (Koz_B(i) + t_h) * 1 + (Koz_H(i) + t_h / 2) * 2 - (Koz_tw(i) + t_h) * 1
                            Case "RUD", "LUD" : db_gokei = (fiber + Koz_B(i) + t_h / 2) * 2 + (Koz_H(i) + t_h)
                            Case "RD", "LD" : db_gokei = (fiber + Koz_B(i) + t_h / 2) * 1 + (Koz_H(i) + t_h / 2)
                        End Select
                    Case "L-" '山形鋼
                        Select Case Taika_Mode
                            Case "LRUD" : db_gokei = (Koz_B(i) + t_h) * 2 + (Koz_H(i) + t_h) * 2
                            Case "LRD" : db_gokei = (Koz_B(i) + t_h) * 1 + (Koz_H(i) + t_h / 2) * 2
                            Case "LUD", "RUD" : db_gokei = (fiber + Koz_B(i) + t_h / 2) * 2 + (Koz_H(i) + t_h)
                            Case "LD", "RD" : db_gokei = (fiber + Koz_B(i) + t_h / 2) * 1 + (Koz_H(i) + t_h / 2)
                        End Select
                    Case "C-" '溝形鋼
                        Select Case Taika_Mode
                            Case "LRUD" : db_gokei = (Koz_B(i) + t_h) * 4 + (Koz_H(i) + t_h) * 2 - (Koz_tf(i) + t_h) * 2 + Koz_tw(i) * 4
                            Case "LRD" : db_gokei = (Koz_B(i) + t_h) * 3 + (Koz_H(i) + t_h / 2) * 2 - (Koz_tf(i) + t_h) * 2 + Koz_tw(i) * 4
                            Case "LUD" : db_gokei = (fiber + Koz_B(i) + t_h / 2) * 2 + (Koz_H(i) + t_h)
                            Case "RUD" : db_gokei = (fiber + Koz_B(i) + t_h / 2) * 2 + (Koz_B(i) - Koz_tf(i)) * 2 + (Koz_H(i) + t_h) + Koz_tw(i) * 4
                            Case "LD" : db_gokei = fiber + Koz_B(i) + t_h / 2 + (Koz_H(i) + t_h / 2)
                            Case "RD" : db_gokei = fiber + Koz_B(i) + t_h / 2 + (Koz_B(i) - Koz_tf(i)) * 2 + (Koz_H(i) + t_h / 2) + Koz_tw(i) * 4
                        End Select
                    ' Round tubes use 3.14 × (H + t_h) whatever faces are selected.
                    Case "○-" : db_gokei = (Koz_H(i) + t_h) * 3.14
                    Case "□-" '角形鋼管
                        Select Case Taika_Mode
                            Case "LRUD" : db_gokei = (Koz_B(i) + t_h) * 2 + (Koz_H(i) + t_h) * 2
                            Case "LRD" : db_gokei = (Koz_B(i) + t_h) * 1 + (Koz_H(i) + t_h / 2) * 2
                            Case "LUD", "RUD" : db_gokei = (fiber + Koz_B(i) + t_h / 2) * 2 + (Koz_H(i) + t_h)
                            Case "LD", "RD" : db_gokei = fiber + Koz_B(i) + t_h / 2 + (Koz_H(i) + t_h / 2)
                        End Select
                    Case Else
                        err_string = "err: 耐火被覆の計算において、適応外の鋼材です。◆区分:" & no & "  符号:" & fug & "  部材:" & Gir_Ste_koz(i)
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit Sub
                End Select
                ' The perimeter is converted to metres and rounded to 3 decimals before it is
                ' multiplied, so the printed factor is the one actually used. Example: 1684 mm
                ' becomes 1.684.
                db_gokei = Math.Round(db_gokei / 1000, 3)
                Dim Taika_suryou As String = Format(boz_Length(i) * db_gokei * Val(bai), "0.000")
                end_sp = "  " & FixStr(" ", 6) & "  " &
                           FixStr(" ", 12) & ":" & FixStr(k1 & k2, 18) & "   [" & FixStr(k3, 10) & "]" &
                           "   " & RSet(Format(boz_Length(i), "0.000"), 7) &
                           " * " & RSet(Format(db_gokei, "0.000"), 6) &
                           "   " & RSet(" ", 2) &
                       "  " & FixStr(" ", 3) & " * " & RSet(bai, 4) &
                           " ＝" & RSet(Taika_suryou, 10) & " " & k4
                ' When "ｺﾏ" is present the line gets a note and Koma_flg is set; the note is
                ' printed on the line but is not part of the quantity.
                If VB.Len(Trim(opt_taika_Ten)) > 0 And InStr(1, opt_taika_Ten, "ｺﾏ") <> 0 Then
                    end_sp = end_sp & " 被覆面: " & FixStr(Taika_Mode, 4) & "+ｺﾏ詰め"
                    Koma_flg = True
                Else
                    end_sp = end_sp & " 被覆面: " & FixStr(Taika_Mode, 4)
                End If
                ' The Kot_* items are saved only when the default text Kom2 lacks "ｺﾏ", so the
                ' connection takeoff reuses the main fireproofing item and not a filling item.
                If InStr(1, Kom2, "ｺﾏ") = 0 And VB.Len(Trim(k1)) > 0 Then
                    Kot_nam1 = k1 : Kot_nam2 = k2 : Kot_yok3 = k3 : Kot_tan = k4
                End If

                Call Output_Line(end_sp)

                For k As Integer = i_z1 To i_z2
                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", k1, "", k2, k3, k4, Taika_suryou, "3", "")
                Next k

                ' The filling item is split the same way, but only k1, k2 and k4 are reassigned.
                ' Its quantity is just length × bai, posted with an empty third detail. A part
                ' that is missing from opt_taika_Ten keeps its fireproofing value.
                If VB.Len(Trim(opt_taika_Ten)) > 0 And InStr(1, opt_taika_Ten, "ｺﾏ") <> 0 Then 'ｺﾏ計算の事後処理
                    s2 = opt_taika_Ten
                    s_pos = InStr(1, s2, "___")
                    If s_pos > 0 Then k1 = VB.Left(s2, s_pos - 1) : s2 = VB.Mid(s2, s_pos + 3) : s_pos = InStr(1, s2, "___")
                    If s_pos > 0 Then k2 = VB.Left(s2, s_pos - 1) : s2 = VB.Mid(s2, s_pos + 3) : s_pos = InStr(1, s2, "___")
                    If s_pos > 0 Then k4 = VB.Mid(s2, s_pos + 3)
                    Dim k3_s As String = Format(boz_Length(i) * Val(bai), "0.000") '長さのみ
                    For k As Integer = i_z1 To i_z2
                        Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", k1, "", k2, "", k4, k3_s, "3", "")
                    Next k
                End If
            End If
Sabi_calc:
            ' This label is also the target when fireproofing is skipped; "なし" in opt_sabi_Kom
            ' skips paint and goes straight to the end welds.
            If InStr(1, opt_sabi_Kom, "なし") <> 0 Then GoTo Next_i_Mk
            '++++   鉄骨錆止め塗装  梁のみの処理 ++++++++'
            If VB.Len(Trim(opt_sabi_Kom)) <= 0 Then opt_sabi_Kom = Sgj_hyo_jy1 : opt_sabi_Pos = Sgj_hyo_jy2
            If Mekki_gokei_sw Then GoTo Next_i_Mk 'めっきの場合は錆止め塗装を除外
            If VB.Len(Trim(opt_sabi_Kom)) <= 0 Then GoTo Next_i_Mk '錆止め項目無し
            Dim db_u, db_d, db_l, db_r As Double : db_u = 0 : db_d = 0 : db_l = 0 : db_r = 0
            Select Case koz_dsp
                ' Per-face paint widths are in mm: U is the top, D the bottom, and L and R the
                ' sides. For H-type sections each side counts B + H. Example: H-400x200 gives U =
                ' D = 200 and L = R = 600.
                Case "H-", "I-", "[-", "SH-", "BH-" : db_u = Koz_B(i) : db_d = db_u : db_l = Koz_B(i) + Koz_H(i) : db_r = db_l
                Case "CT-", "ST-", "BT-" : db_u = Koz_B(i) : db_d = 0 : db_l = Koz_B(i) / 2 + Koz_H(i) : db_r = db_l
                Case "L-" : db_u = Koz_B(i) : db_d = 0 : db_l = Koz_H(i) : db_r = Koz_B(i) + Koz_H(i)
                Case "FB-" : db_u = 0 : db_d = 0 : db_l = Koz_B(i) : db_r = db_l
                Case "C-" : db_u = Koz_B(i) : db_d = db_u : db_l = Koz_H(i) : db_r = Koz_H(i) + Koz_tf(i) * 4
                ' For round and "M-" sections each face is a quarter of 3.14 × H, so all four
                ' faces add up to the full circumference.
                Case "○-", "M-" : db_u = Koz_H(i) * 3.14 / 4 : db_d = db_u : db_l = db_u : db_r = db_u
                Case "□-" : db_u = Koz_B(i) : db_d = db_u : db_l = Koz_H(i) : db_r = db_l
                Case Else
                    err_string = "err: 錆止塗装の計算において、適応外の鋼材です。◆区分:" & no & "  符号:" & fug & "  部材:" & Gir_Ste_koz(i)
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit Sub
            End Select
            Dim sb1, sb2, sb3, sb4, sb_s As String
            Dim sb_pos As Integer
            sb1 = "" : sb2 = "" : sb3 = "" : sb4 = "" : sb_s = opt_sabi_Kom
            sb_pos = InStr(1, sb_s, "___")
            ' opt_sabi_Kom is split into sb1..sb4 in the same way as the fireproofing item; sb1
            ' and sb2 are printed and sb4 follows the quantity.
            If sb_pos > 0 Then sb1 = VB.Left(sb_s, sb_pos - 1) : sb_s = VB.Mid(sb_s, sb_pos + 3) : sb_pos = InStr(1, sb_s, "___")
            If sb_pos > 0 Then sb2 = VB.Left(sb_s, sb_pos - 1) : sb_s = VB.Mid(sb_s, sb_pos + 3) : sb_pos = InStr(1, sb_s, "___")
            If sb_pos > 0 Then sb3 = VB.Left(sb_s, sb_pos - 1) : sb4 = VB.Mid(sb_s, sb_pos + 3)
            ' When Sj_taika_sabi contains "なし", faces already fireproofed are dropped from
            ' painting, and the top face is dropped too when Koma_flg is set. Example: paint
            ' "LRUD" with fireproofing "LRD" leaves "U". With no fireproofing every selected face
            ' is kept.
            If InStr(1, Sj_taika_sabi, "なし") <> 0 Then
                '耐火被覆と塗装面の整合性
                Dim So_Pos As String = ""
                If InStr(1, opt_sabi_Pos, "L") <> 0 Then
                    If InStr(1, Taika_Mode, "L") <> 0 Then
                    Else
                        So_Pos = "L" '左側
                    End If
                End If
                If InStr(1, opt_sabi_Pos, "R") <> 0 Then
                    If InStr(1, Taika_Mode, "R") <> 0 Then
                    Else
                        So_Pos = So_Pos & "R" '右側
                    End If
                End If
                If InStr(1, opt_sabi_Pos, "U") <> 0 Then
                    If InStr(1, Taika_Mode, "U") Or Koma_flg Then
                    Else
                        So_Pos = So_Pos & "U" '上側
                    End If
                End If
                If InStr(1, opt_sabi_Pos, "D") <> 0 Then
                    If InStr(1, Taika_Mode, "D") <> 0 Then
                    Else
                        So_Pos = So_Pos & "D" '下側
                    End If
                End If
                ' opt_sabi_Pos is module-level, so the reduced face set stays in place for the
                ' next segment and for later records.
                opt_sabi_Pos = So_Pos
            End If
            Dim sabi_hf_men As Double = 0
            ' Summing the selected widths gives the paint perimeter. Example: H-400x200 with
            ' "LRUD" gives 200 + 200 + 600 + 600 = 1600 mm, i.e. 1.600 m, so a 5.6 m segment gives
            ' 8.960 m2.
            If InStr(1, opt_sabi_Pos, "U") <> 0 Then sabi_hf_men = sabi_hf_men + db_u
            If InStr(1, opt_sabi_Pos, "D") <> 0 Then sabi_hf_men = sabi_hf_men + db_d
            If InStr(1, opt_sabi_Pos, "L") <> 0 Then sabi_hf_men = sabi_hf_men + db_l
            If InStr(1, opt_sabi_Pos, "R") <> 0 Then sabi_hf_men = sabi_hf_men + db_r
            sabi_hf_men = Math.Round(sabi_hf_men / 1000, 3)
            Dim Sabi_suryou As String = Format(boz_Length(i) * sabi_hf_men * Val(bai), "0.000")
            ' A zero quantity, for example when every face was removed by the fireproofing
            ' overlap, prints and posts nothing.
            If Val(Sabi_suryou) > 0 Then
                end_sp = "  " & FixStr(" ", 6) & "  " &
                         FixStr(" ", 12) & ":" & FixStr(sb1, 18) & "   [" & FixStr(sb2, 10) & "]" &
                         "   " & RSet(Format(boz_Length(i), "0.000"), 7) &
                             " * " & RSet(Format(sabi_hf_men, "0.000"), 6) &
                             "   " & RSet(" ", 2) &
                         "  " & FixStr(" ", 3) &
                         " * " & RSet(bai, 4) &
                         " ＝" & RSet(Sabi_suryou, 10) & " " & sb4
                end_sp = end_sp & " 塗装面: " & FixStr(opt_sabi_Pos, 4)
                Call Output_Line(end_sp)
                For k As Integer = i_z1 To i_z2
                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", sb1, "", sb2, sb3, sb4, Sabi_suryou, "3", "")
                Next k
            End If
' Only the two end segments reach the weld block. You_n maps segment 0 to index 0 and segment 2 to
' index 1 of the opt_You_* arrays.
Next_i_Mk:
            '   梁端部の溶接
            If i <> 1 Then
                Dim You_n As Integer
                If i = 0 Then
                    You_n = 0
                ElseIf i = 2 Then
                    You_n = 1
                End If
                Dim You_cnt As Integer = 1
                If VB.Len(Trim(opt_You_Fu(You_n))) > 0 Then
                    ' When the top and bottom flange weld specs are the same, You_cnt is 2 and one
                    ' line covers both flanges. The bottom-flange block below then runs only when
                    ' You_cnt is still 1, so the weld is not counted twice.
                    If Trim(opt_You_Fu(You_n)) = Trim(opt_You_Fd(You_n)) Then You_cnt = 2
                    Dim Fu_t As String = CStr(Koz_tf(i))
                    Dim Fu_kbn As String = ""
                    Dim Fu_kei As Double
                    Call Calc_you_kei(opt_You_Fu(You_n), Fu_t, Fu_kei, Fu_kbn, err_string)
                    ' The flange weld is factor × flange width (m) × You_cnt × bai. Example: B
                    ' 200, factor 1.5, two flanges, bai 1 gives 0.600 m.
                    Dim Fu_sur As String = Format(Fu_kei * Koz_B(i) / 1000 * You_cnt * Val(bai), "0.000")
                    Dim Fu_tsuki As String = ""
                    Dim Fu_tsuki_f As Boolean = False
                    Dim Fu_kasyo As String = Format(You_cnt * Val(bai), "0")
                    ' A weld whose kind contains "突合" is also counted in places (You_cnt × bai,
                    ' formatted without decimals) and posted separately under "突合せ溶接部".
                    If InStr(1, Fu_kbn, "突合") <> 0 Then
                        Fu_tsuki_f = True
                        Fu_tsuki = "  突合せ:" & RSet(CStr(You_cnt), 2) & "  " & RSet(" ", 2) & " *" & RSet(bai, 2) & " ＝" & RSet(Fu_kasyo, 2) & " ｹ"
                    End If
                    end_sp = "  " & FixStr(" ", 6) & "  " &
                             FixStr(" ", 12) & ":" & FixStr("端部溶接(ﾌﾗﾝｼﾞ)", 18) & "   [" & FixStr(opt_You_Fu(You_n) & "-" & Fu_t, 10) & "]" &
                             "   " & RSet(Format(Koz_B(i) / 1000, "0.000"), 7) &
                             " * " & RSet(Format(Fu_kei, "0.00"), 6) &
                             " * " & RSet(CStr(You_cnt), 2) &
                             "  " & FixStr(" ", 3) &
                             " * " & RSet(bai, 4) &
                             " ＝" & RSet(Fu_sur, 10) & " m" & Fu_tsuki
                    Call Output_Line(end_sp)
                    For k As Integer = i_z1 To i_z2
                        Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接", "", "すみ肉6mm換算長", "工場", "m", Fu_sur, "3", "")
                    Next k
                    If Fu_tsuki_f Then
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接か所", "", "突合せ溶接部", "工場", "か所", Fu_kasyo, "0", "")
                        Next k
                    End If
                    Span_henkou = True
                End If
                ' The bottom flange uses the same flange thickness and width as the top; it is
                ' taken only when its spec differs from the top one.
                If VB.Len(Trim(opt_You_Fd(You_n))) > 0 And You_cnt = 1 Then
                    Dim Fd_t As String = CStr(Koz_tf(i))
                    Dim Fd_kbn As String = ""
                    Dim Fd_kei As Double
                    Call Calc_you_kei(opt_You_Fd(You_n), Fd_t, Fd_kei, Fd_kbn, err_string)
                    Dim Fd_sur As String = Format(Fd_kei * Koz_B(i) / 1000 * You_cnt * Val(bai), "0.000")
                    Dim Fd_tsuki As String = ""
                    Dim Fd_tsuki_f As Boolean = False
                    Dim Fd_kasyo As String = Format(You_cnt * Val(bai), "0")
                    If InStr(1, Fd_kbn, "突合") <> 0 Then
                        Fd_tsuki_f = True
                        Fd_tsuki = "  突合せ:" & RSet(CStr(You_cnt), 2) & "  " & RSet(" ", 2) & " *" & RSet(bai, 2) & " ＝" & RSet(Fd_kasyo, 2) & " ｹ"
                    End If
                    end_sp = "  " & FixStr(" ", 6) & "  " &
                             FixStr(" ", 12) & ":" & FixStr("端部溶接(ﾌﾗﾝｼﾞ)", 18) & "   [" & FixStr(opt_You_Fd(You_n) & "-" & Fd_t, 10) & "]" &
                             "   " & RSet(Format(Koz_B(i) / 1000, "0.000"), 7) &
                             " * " & RSet(Format(Fd_kei, "0.00"), 6) &
                             " * " & RSet(CStr(You_cnt), 2) &
                             "  " & FixStr(" ", 3) &
                             " * " & RSet(bai, 4) &
                             " ＝" & RSet(Fd_sur, 10) & " m" & Fd_tsuki
                    Call Output_Line(end_sp)
                    For k As Integer = i_z1 To i_z2
                        Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接", "", "すみ肉6mm換算長", "工場", "m", Fd_sur, "3", "")
                    Next k
                    If Fd_tsuki_f Then
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接か所", "", "突合せ溶接部", "工場", "か所", Fd_kasyo, "0", "")
                        Next k
                    End If
                    Span_henkou = True
                End If
                If VB.Len(Trim(opt_You_w(You_n))) > 0 Then
                    Dim W_t As String = CStr(Koz_tw(i))
                    Dim W_kbn As String = ""
                    Dim W_kei As Double
                    Call Calc_you_kei(opt_You_w(You_n), W_t, W_kei, W_kbn, err_string)
                    ' The web weld runs along the web depth H - 2tf and is counted once per end,
                    ' times bai.
                    Dim W_sur As String = Format(W_kei * (Koz_H(i) - Koz_tf(i) * 2) / 1000 * Val(bai), "0.000")
                    Dim W_tsuki As String = ""
                    Dim W_tsuki_f As Boolean = False
                    Dim W_kasyo As String = Format(1 * Val(bai), "0")
                    If InStr(1, W_kbn, "突合") <> 0 Then
                        W_tsuki_f = True
                        W_tsuki = "  突合せ:" & RSet("1", 2) & "  " & RSet(" ", 2) & " *" & RSet(bai, 2) & " ＝" & RSet(W_kasyo, 2) & " ｹ"
                    End If
                    end_sp = "  " & FixStr(" ", 6) & "  " &
                             FixStr(" ", 12) & ":" & FixStr("端部溶接(ｳｪｯﾌﾞ)", 18) & "   [" & FixStr(opt_You_w(You_n) & "-" & W_t, 10) & "]" &
                             "   " & RSet(Format((Koz_H(i) - Koz_tf(i) * 2) / 1000, "0.000"), 7) &
                             " * " & RSet(Format(W_kei, "0.00"), 6) &
                             " * " & RSet("1", 2) &
                             "  " & FixStr(" ", 3) &
                             " * " & RSet(bai, 4) &
                             " ＝" & RSet(W_sur, 10) & " m" & W_tsuki
                    Call Output_Line(end_sp)
                    For k As Integer = i_z1 To i_z2
                        Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接", "", "すみ肉6mm換算長", "工場", "m", W_sur, "3", "")
                    Next k
                    If W_tsuki_f Then
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接か所", "", "突合せ溶接部", "工場", "か所", W_kasyo, "0", "")
                        Next k
                    End If
                    Span_henkou = True
                End If
            End If
        Next i

        '   ボルト補修塗装の項目
        Dim Blt_k1, Blt_k2, Blt_k3, Blt_k4 As String
        ' Bolt touch-up paint is split into Blt_k1..Blt_k4 here but is output only at the end,
        ' after joint and connection plate areas have been added to Blt_men.
        Blt_k1 = "" : Blt_k2 = "" : Blt_k3 = "" : Blt_k4 = ""
        Dim Blt_men As Double = 0
        If blt_hosyuu_Flg Then
            Dim Blt_kom As String = ""
            ' With plating on, the bolt paint item comes from Sels_blt_mek, otherwise from
            ' Sels_blt_ipn.
            If Mekki_gokei_sw Then Blt_kom = Sels_blt_mek Else Blt_kom = Sels_blt_ipn
            If VB.Len(Trim(Sels_blt_ipn)) > 0 Then
                Dim b_pos As Integer = InStr(1, Blt_kom, "___")
                If b_pos > 0 Then Blt_k1 = VB.Left(Blt_kom, b_pos - 1) : Blt_kom = VB.Mid(Blt_kom, b_pos + 3) : b_pos = InStr(1, Blt_kom, "___")
                If b_pos > 0 Then Blt_k2 = VB.Left(Blt_kom, b_pos - 1) : Blt_kom = VB.Mid(Blt_kom, b_pos + 3) : b_pos = InStr(1, Blt_kom, "___")
                If b_pos > 0 Then Blt_k3 = VB.Left(Blt_kom, b_pos - 1) : Blt_k4 = VB.Mid(Blt_kom, b_pos + 3)
            End If
        End If

        '   継手の拾い/////////////////////////////////////////////////////;
        Dim Jnt_B_i, Jnt_B_j As Double
        ' The joint list is read again here for the takeoff. Jnt_B_i and Jnt_B_j collect splice
        ' plate widths that the stud takeoff subtracts from the segment length, and they stay 0
        ' when the file is missing.
        If VB.Len(Dir(file_n, vbNormal)) > 0 Then
            If FileLen(file_n) > 0 Then
                Jnt_B_i = 0 : Jnt_B_j = 0
                For i = 0 To 2
                    ' Index 0 is the i end, 1 the j end and 2 the centre; a blank name skips that
                    ' position.
                    If VB.Len(Trim(jnt_nam(i))) <= 0 Then Continue For
                    Dim jnt_pos As String = ""
                    Select Case i
                        Case 0 : jnt_pos = "ｉ端"
                        Case 1 : jnt_pos = "ｊ端"
                        Case 2 : jnt_pos = "中央"
                    End Select
                    ' If the i and j joints have the same name, the i pass counts 2 under the
                    ' label "i･j端" and the j pass is skipped. The centre count comes from
                    ' jnt_nnn_C, and opt_jntn adds extra joints at the ends. Example: both ends
                    ' "J1" with opt_jntn(0) = 1 gives 3.
                    Dim jnt_cnt As Integer = 1
                    If i = 0 Then
                        If Trim(jnt_nam(0)) = Trim(jnt_nam(1)) Then
                            jnt_cnt = jnt_cnt + 1
                            jnt_pos = "i･j端"
                        End If
                    ElseIf i = 1 Then
                        If Trim(jnt_nam(0)) = Trim(jnt_nam(1)) Then Continue For
                    ElseIf i = 2 Then
                        jnt_cnt = jnt_nnn_C
                    End If
                    If Not (i > 1) Then
                        If opt_jntn(i) > 0 Then jnt_cnt = jnt_cnt + opt_jntn(i)
                    End If
                    ' The file is opened and rewound again for each joint, and the loop stops on
                    ' the matching line. The earlier check confirmed that each named joint is in
                    ' the list, so var holds that joint's fields afterwards.
                    FileOpen(201, file_n, OpenMode.Input)
                    Dim Lin_var_max As Short = 30
                    Dim var(Lin_var_max) As Object
                    Dim lin As String = ""
                    Dim f_f As Boolean = False
                    Seek(201, 1)
                    Do Until EOF(201)
                        lin = LineInput(201)
                        var = New Object(sect_max) {}
                        Call Line_Analysis_IO(lin, var, Lin_var_max)
                        If var(1) = Trim(jnt_nam(i)) Then
                            f_f = True
                            Exit Do
                        End If
                    Loop
                    FileClose(201)
                    ' Field layout: 4–7 flange bolt type, grade, size and count; 8–11 outer flange
                    ' plate thickness, length, width and grade; 12–15 inner flange plate; 16–19
                    ' web bolts; 20–23 web plate. Lengths and widths are converted from mm to m.
                    Dim Fb_syu As String = CStr(var(4))
                    Dim Fb_zai As String = CStr(var(5))
                    Dim Fb_size As String = CStr(var(6))
                    Dim Fb_n As Integer = CInt(Val(var(7)))
                    Dim Fo_t As String = CStr(var(8))
                    Dim Fo_L As Double = Val(var(9)) / 1000
                    Dim Fo_B As Double = Val(var(10)) / 1000
                    Dim Fo_zai As String = CStr(var(11))
                    Dim Fi_t As String = CStr(var(12))
                    Dim Fi_L As Double = Val(var(13)) / 1000
                    Dim Fi_B As Double = Val(var(14)) / 1000
                    Dim Fi_zai As String = CStr(var(15))
                    Dim Wb_syu As String = CStr(var(16))
                    Dim Wb_zai As String = CStr(var(17))
                    Dim Wb_size As String = CStr(var(18))
                    Dim Wb_n As Integer = CInt(Val(var(19)))
                    Dim W_t As String = CStr(var(20))
                    Dim W_L As Double = Val(var(21)) / 1000
                    Dim W_B As Double = Val(var(22)) / 1000
                    Dim W_zai As String = CStr(var(23))
                    ' The i-end joint sets Jnt_B_i; the j-end and centre joints both write
                    ' Jnt_B_j, so the one processed later wins.
                    If i = 0 Then Jnt_B_i = Fo_B Else Jnt_B_j = Fo_B
                    ' Blank plate grades take the centre flange or web grade. A blank flange bolt
                    ' grade comes from Set_Zaisyu_s by bolt type, and a blank web bolt grade
                    ' copies the flange bolt grade. Plating then replaces both bolt grades with
                    ' Bolt_def_mekki.
                    If VB.Len(Trim(Fo_zai)) <= 0 Then
                        Fo_zai = Gir_Ste_zaf(1)
                        Fi_zai = Gir_Ste_zaf(1)
                    End If
                    If VB.Len(Trim(W_zai)) <= 0 Then W_zai = Gir_Ste_zaw(1)
                    If VB.Len(Trim(Fb_zai)) <= 0 Then Set_Zaisyu_s(Fb_syu, Fb_zai)
                    If VB.Len(Trim(Wb_zai)) <= 0 Then Wb_zai = Fb_zai
                    If Mekki_gokei_sw Then
                        Fb_zai = Bolt_def_mekki
                        Wb_zai = Bolt_def_mekki
                    End If
                    ' Two flanges are assumed unless the centre section name contains "T-", which
                    ' counts one.
                    Dim Fl_n As Integer = 2
                    If InStr(1, Gir_Ste_koz(1), "T-") <> 0 Then Fl_n = 1
                    Call Output_Line(Fuk_Line)
                    end_sp = "  [ " & jnt_nam(i) & " ]"
                    Call Output_Line(end_sp)
                    If VB.Len(Fo_t) > 0 Then
                        ' The outer plate area is L × B × flanges × joint count × bai. Example:
                        ' 0.5 × 0.2 × 2 × 2 × 1 gives 0.400 m2. The same area without bai is added
                        ' to Blt_men for bolt touch-up.
                        Dim Fo_sur As String = Format(Fo_L * Fo_B * Fl_n * jnt_cnt * Val(bai), "0.000")
                        Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & Fo_t, Fo_zai, Mekki_tanka)
                        tan_k_a = " (" & RSet(Fo_sur, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(Fo_sur) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                        If Mekki_gokei_sw Then Mekki_gokei_j = Mekki_gokei_j + Math.Round(Val(Fo_sur) * Mekki_tanka, 3)
                        If blt_hosyuu_Flg Then Blt_men = Blt_men + Fo_L * Fo_B * Fl_n * jnt_cnt
                        end_sp = "  " & FixStr(jnt_pos, 6) & "  " &
                                 FixStr("継手(F)", 12) & ":" & FixStr("PL-" & Fo_t, 18) & "   [" & FixStr(Fo_zai, 10) & "]" &
                                 "   " & RSet(Format(Fo_L, "0.000"), 7) &
                                 " * " & RSet(Format(Fo_B, "0.000"), 6) &
                                 " * " & RSet(CStr(Fl_n), 2) &
                                 " * " & RSet(CStr(jnt_cnt), 2) &
                                 " * " & RSet(bai, 4) &
                                 " ＝" & RSet(Fo_sur, 10) & " m2" & tan_k_a
                        Call Output_Line(end_sp)
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板", Fo_zai, "PL-" & Fo_t, "", "m2", Fo_sur, "3", "")
                        Next k
                    End If
                    If VB.Len(Fi_t) > 0 Then
                        ' Inner plates are counted two per flange, which is why the multiplier
                        ' printed on the line is Fl_n × 2.
                        Dim Fi_sur As String = Format(Fi_L * Fi_B * Fl_n * 2 * jnt_cnt * Val(bai), "0.000")
                        Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & Fi_t, Fi_zai, Mekki_tanka)
                        tan_k_a = " (" & RSet(Fi_sur, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(Fi_sur) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                        If Mekki_gokei_sw Then Mekki_gokei_j = Mekki_gokei_j + Math.Round(Val(Fi_sur) * Mekki_tanka, 3)
                        If blt_hosyuu_Flg Then Blt_men = Blt_men + Fi_L * Fi_B * Fl_n * 2 * jnt_cnt
                        end_sp = "  " & FixStr(jnt_pos, 6) & "  " &
                                 FixStr("継手(F)", 12) & ":" & FixStr("PL-" & Fi_t, 18) & "   [" & FixStr(Fi_zai, 10) & "]" &
                                 "   " & RSet(Format(Fi_L, "0.000"), 7) &
                                 " * " & RSet(Format(Fi_B, "0.000"), 6) &
                                 " * " & RSet(CStr(Fl_n * 2), 2) &
                                 " * " & RSet(CStr(jnt_cnt), 2) &
                                 " * " & RSet(bai, 4) &
                                 " ＝" & RSet(Fi_sur, 10) & " m2" & tan_k_a
                        Call Output_Line(end_sp)
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板", Fi_zai, "PL-" & Fi_t, "", "m2", Fi_sur, "3", "")
                        Next k
                    End If
                    If VB.Len(W_t) > 0 Then
                        ' Web splice plates are counted as two per joint, and a blank thickness
                        ' field skips them.
                        Dim W_sur As String = Format(W_L * W_B * 2 * jnt_cnt * Val(bai), "0.000")
                        Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & W_t, W_zai, Mekki_tanka)
                        tan_k_a = " (" & RSet(W_sur, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(W_sur) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                        If Mekki_gokei_sw Then Mekki_gokei_j = Mekki_gokei_j + Math.Round(Val(W_sur) * Mekki_tanka, 3)
                        If blt_hosyuu_Flg Then Blt_men = Blt_men + W_L * W_B * 2 * jnt_cnt
                        end_sp = "  " & FixStr(jnt_pos, 6) & "  " &
                                 FixStr("継手(W)", 12) & ":" & FixStr("PL-" & W_t, 18) & "   [" & FixStr(W_zai, 10) & "]" &
                                 "   " & RSet(Format(W_L, "0.000"), 7) &
                                 " * " & RSet(Format(W_B, "0.000"), 6) &
                                 " * " & RSet("2", 2) &
                                 " * " & RSet(CStr(jnt_cnt), 2) &
                                 " * " & RSet(bai, 4) &
                                 " ＝" & RSet(W_sur, 10) & " m2" & tan_k_a
                        Call Output_Line(end_sp)
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板", W_zai, "PL-" & W_t, "", "m2", W_sur, "3", "")
                        Next k
                    End If
                    '   ﾌｨﾗｰﾌﾟﾚｰﾄ　断面差
                    Dim Fil_tf, Fil_Hin, Fil_H, Fil_tw As Double
                    Fil_tf = 0 : Fil_Hin = 0 : Fil_H = 0 : Fil_tw = 0
                    ' Filler sizes are the differences between an end section and the centre
                    ' section: index 0 for the i joint, and index 2 for the j and centre joints.
                    ' Identical section names give zero, so no filler is taken.
                    If i = 0 Then
                        If Gir_Ste_koz(0) = Gir_Ste_koz(1) Then
                        Else
                            Fil_tf = Math.Abs(Koz_tf(0) - Koz_tf(1))
                            Fil_H = Math.Abs(Koz_H(0) - Koz_H(1))
                            Fil_Hin = Math.Abs(Koz_H(0) - Koz_tf(0) - (Koz_H(1) - Koz_tf(1)))
                            Fil_tw = Math.Abs(Koz_tw(0) - Koz_tw(1))
                        End If
                    Else
                        If Gir_Ste_koz(2) = Gir_Ste_koz(1) Then
                        Else
                            Fil_tf = Math.Abs(Koz_tf(2) - Koz_tf(1))
                            Fil_H = Math.Abs(Koz_H(2) - Koz_H(1))
                            Fil_Hin = Math.Abs(Koz_H(2) - Koz_tf(2) - (Koz_H(1) - Koz_tf(1)))
                            Fil_tw = Math.Abs(Koz_tw(2) - Koz_tw(1))
                        End If
                    End If
                    ' A difference above 1 mm needs a filler. Set_Filler_plate maps the difference
                    ' to a plate thickness and returns "NG" when it cannot, which aborts the
                    ' record. Example: flange thicknesses 22 and 16 give 6.
                    If Fil_tf > 1 And VB.Len(Fi_t) > 0 Then
                        Dim Fil_t As String = ""
                        Set_Filler_plate(CStr(Fil_tf), Fil_t)
                        If Fil_t = "NG" Then
                            err_string = "err: ﾌｨﾗｰPL 板厚差＜" & CStr(Fil_tf) & "mm＞適応外。処理中止 ◆区分:" & no & "  符号:" & fug & " 継手:" & jnt_nam(i)
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit Sub
                        End If
                        ' Filler area is half the inner plate width on each of two sides, i.e.
                        ' Fi_L × Fi_B/2 × 2 × joint count × bai.
                        Dim Fil_sur As String = Format(Fi_L * Fi_B / 2 * 2 * jnt_cnt * Val(bai), "0.000")
                        Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & Fil_t, Fi_zai, Mekki_tanka)
                        tan_k_a = " (" & RSet(Fil_sur, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(Fil_sur) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                        If Mekki_gokei_sw Then Mekki_gokei_j = Mekki_gokei_j + Math.Round(Val(Fil_sur) * Mekki_tanka, 3)
                        end_sp = "  " & FixStr(jnt_pos, 6) & "  " &
                                 FixStr("ﾌｨﾗｰ(F)", 12) & ":" & FixStr("PL-" & Fil_t, 18) & "   [" & FixStr(Fo_zai, 10) & "]" &
                                 "   " & RSet(Format(Fi_L, "0.000"), 7) &
                                 " * " & RSet(Format(Fi_B / 2, "0.000"), 6) &
                                 " * " & RSet("2", 2) &
                                 " * " & RSet(CStr(jnt_cnt), 2) &
                                 " * " & RSet(bai, 4) &
                                 " ＝" & RSet(Fil_sur, 10) & " m2" & tan_k_a
                        Call Output_Line(end_sp)
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板", Fi_zai, "PL-" & Fil_t, "", "m2", Fil_sur, "3", "")
                        Next k
                    End If
                    ' Fil_Hin compares H - tf of the two sections, so a height change shows up
                    ' here even when the flange thicknesses are equal.
                    If Fil_Hin > 1 And VB.Len(Fi_t) > 0 Then
                        Dim Fil_t As String = ""
                        Set_Filler_plate(CStr(Fil_Hin), Fil_t)
                        If Fil_t = "NG" Then
                            err_string = "err: ﾌｨﾗｰPL 板厚差＜" & CStr(Fil_Hin) & "mm＞適応外。処理中止 ◆区分:" & no & "  符号:" & fug & " 継手:" & jnt_nam(i)
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit Sub
                        End If
                        Dim Fil_sur As String = Format(Fi_L * Fi_B / 2 * 2 * jnt_cnt * Val(bai), "0.000")
                        Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & Fil_t, Fo_zai, Mekki_tanka)
                        tan_k_a = " (" & RSet(Fil_sur, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(Fil_sur) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                        If Mekki_gokei_sw Then Mekki_gokei_j = Mekki_gokei_j + Math.Round(Val(Fil_sur) * Mekki_tanka, 3)
                        end_sp = "  " & FixStr(jnt_pos, 6) & "  " &
                                 FixStr("ﾌｨﾗｰ(F)", 12) & ":" & FixStr("PL-" & Fil_t, 18) & "   [" & FixStr(Fi_zai, 10) & "]" &
                                 "   " & RSet(Format(Fi_L, "0.000"), 7) &
                                 " * " & RSet(Format(Fi_B / 2, "0.000"), 6) &
                                 " * " & RSet("2", 2) &
                                 " * " & RSet(CStr(jnt_cnt), 2) &
                                 " * " & RSet(bai, 4) &
                                 " ＝" & RSet(Fil_sur, 10) & " m2" & tan_k_a
                        Call Output_Line(end_sp)
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板", Fo_zai, "PL-" & Fil_t, "", "m2", Fil_sur, "3", "")
                        Next k
                    End If
                    ' The height-difference filler is sized from the outer plate and counted once,
                    ' Fo_L × Fo_B/2 × 1.
                    If Fil_H > 1 And VB.Len(Fo_t) > 0 Then
                        Dim Fil_t As String = ""
                        Set_Filler_plate(CStr(Fil_H), Fil_t)
                        If Fil_t = "NG" Then
                            err_string = "err: ﾌｨﾗｰPL 板厚差＜" & CStr(Fil_H) & "mm＞適応外。処理中止 ◆区分:" & no & "  符号:" & fug & " 継手:" & jnt_nam(i)
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit Sub
                        End If
                        Dim Fil_sur As String = Format(Fo_L * Fo_B / 2 * 1 * jnt_cnt * Val(bai), "0.000")
                        Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & Fil_t, Fo_zai, Mekki_tanka)
                        tan_k_a = " (" & RSet(Fil_sur, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(Fil_sur) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                        If Mekki_gokei_sw Then Mekki_gokei_j = Mekki_gokei_j + Math.Round(Val(Fil_sur) * Mekki_tanka, 3)
                        end_sp = "  " & FixStr(jnt_pos, 6) & "  " &
                                 FixStr("ﾌｨﾗｰ(F)", 12) & ":" & FixStr("PL-" & Fil_t, 18) & "   [" & FixStr(Fo_zai, 10) & "]" &
                                 "   " & RSet(Format(Fo_L, "0.000"), 7) &
                                 " * " & RSet(Format(Fo_B / 2, "0.000"), 6) &
                                 " * " & RSet("1", 2) &
                                 " * " & RSet(CStr(jnt_cnt), 2) &
                                 " * " & RSet(bai, 4) &
                                 " ＝" & RSet(Fil_sur, 10) & " m2" & tan_k_a
                        Call Output_Line(end_sp)
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板", Fo_zai, "PL-" & Fil_t, "", "m2", Fil_sur, "3", "")
                        Next k
                    End If
                    ' A web thickness difference above 1 mm with a web plate present gives a web
                    ' filler of W_L × W_B/2 counted once.
                    If Fil_tw > 1 And VB.Len(W_t) > 0 Then
                        Dim Fil_t As String = ""
                        Set_Filler_plate(CStr(Fil_tw), Fil_t)
                        If Fil_t = "NG" Then
                            err_string = "err: ﾌｨﾗｰPL 板厚差＜" & CStr(Fil_tw) & "mm＞適応外。処理中止 ◆区分:" & no & "  符号:" & fug & " 継手:" & jnt_nam(i)
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit Sub
                        End If
                        Dim Fil_sur As String = Format(W_L * W_B / 2 * 1 * jnt_cnt * Val(bai), "0.000")
                        Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & Fil_t, W_zai, Mekki_tanka)
                        tan_k_a = " (" & RSet(Fil_sur, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(Fil_sur) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                        If Mekki_gokei_sw Then Mekki_gokei_j = Mekki_gokei_j + Math.Round(Val(Fil_sur) * Mekki_tanka, 3)
                        end_sp = "  " & FixStr(jnt_pos, 6) & "  " &
                                 FixStr("ﾌｨﾗｰ(W)", 12) & ":" & FixStr("PL-" & Fil_t, 18) & "   [" & FixStr(W_zai, 10) & "]" &
                                 "   " & RSet(Format(W_L, "0.000"), 7) &
                                 " * " & RSet(Format(W_B / 2, "0.000"), 6) &
                                 " * " & RSet("1", 2) &
                                 " * " & RSet(CStr(jnt_cnt), 2) &
                                 " * " & RSet(bai, 4) &
                                 " ＝" & RSet(Fil_sur, 10) & " m2" & tan_k_a
                        Call Output_Line(end_sp)
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板", W_zai, "PL-" & Fil_t, "", "m2", Fil_sur, "3", "")
                        Next k
                    End If
                    '   高力ボルト(ﾌﾗﾝｼﾞ)
                    If VB.Len(Trim(Fb_size)) > 0 And Fb_n > 0 Then
                        ' Flange bolts count Fb_n × joint count × bai. The grip text joins the
                        ' outer plate, the inner plate and the thicker of the end and centre
                        ' flanges. Example: "12+12+22". Calc_Bolt_Length turns it into the bolt
                        ' length shown as L=.
                        Call Output_Line("　　")
                        Dim Fb_sur As String = Format(Fb_n * jnt_cnt * Val(bai), "0")
                        Dim Fb_tf As Double
                        If i = 0 Then Fb_tf = Koz_tf(0) Else Fb_tf = Koz_tf(2)
                        Dim Fb_sum As String = Fo_t & "+" & Fi_t & "+" & CStr(Math.Max(Fb_tf, Koz_tf(1)))
                        Dim Fb_L As Double = 0
                        If Mekki_gokei_sw Then
                            If VB.Len(Trim(Bolt_def_mekki)) > 0 Then Fb_zai = Bolt_def_mekki
                        End If
                        err_string = ""
                        Call Calc_Bolt_Length(Fb_syu, Fb_size, Fb_zai, Fb_sum, Fb_L, err_string)
                        end_sp = "  " & FixStr(jnt_pos, 6) & "  " &
                                 FixStr("継手(F)", 12) & ":" & FixStr(Fb_syu & " " & Fb_size & " L=" & Format(Fb_L, "0"), 18) & "   [" & FixStr(Fb_zai, 10) & "]" &
                                 "   " & RSet(Format(Fb_n, "0"), 7) &
                                 "   " & RSet(" ", 6) &
                                 "   " & RSet(" ", 2) &
                                 " * " & RSet(CStr(jnt_cnt), 2) &
                                 " * " & RSet(bai, 4) &
                                 " ＝" & RSet(Fb_sur, 10) & " 組"
                        Call Output_Line(end_sp)
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "ﾎﾞﾙﾄ", "鉄骨", Fb_syu, Fb_zai, Fb_size, "L=" & Format(Fb_L, "0"), "組", Fb_sur, "0", "")
                        Next k
                    End If
                    '   高力ボルト(ｳｪｯﾌﾞ)
                    If VB.Len(Trim(Wb_size)) > 0 And Wb_n > 0 Then
                        Dim Wb_sur As String = Format(Wb_n * jnt_cnt * Val(bai), "0")
                        Dim Wb_tw As Double
                        If i = 0 Then Wb_tw = Koz_tw(0) Else Wb_tw = Koz_tw(2)
                        ' The web bolt grip counts the web plate thickness twice (one plate on
                        ' each side) plus the thicker of the end and centre webs.
                        Dim Wb_sum As String = W_t & "+" & W_t & "+" & CStr(Math.Max(Wb_tw, Koz_tw(1)))
                        Dim Wb_L As Double = 0
                        If Mekki_gokei_sw Then
                            If VB.Len(Trim(Bolt_def_mekki)) > 0 Then Wb_zai = Bolt_def_mekki
                        End If
                        err_string = ""
                        Call Calc_Bolt_Length(Wb_syu, Wb_size, Wb_zai, Wb_sum, Wb_L, err_string)
                        end_sp = "  " & FixStr(jnt_pos, 6) & "  " &
                                 FixStr("継手(W)", 12) & ":" & FixStr(Wb_syu & " " & Wb_size & " L=" & Format(Wb_L, "0"), 18) & "   [" & FixStr(Wb_zai, 10) & "]" &
                                 "   " & RSet(Format(Wb_n, "0"), 7) &
                                 "   " & RSet(" ", 6) &
                                 "   " & RSet(" ", 2) &
                                 " * " & RSet(CStr(jnt_cnt), 2) &
                                 " * " & RSet(bai, 4) &
                                 " ＝" & RSet(Wb_sur, 10) & " 組"
                        Call Output_Line(end_sp)
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "ﾎﾞﾙﾄ", "鉄骨", Wb_syu, Wb_zai, Wb_size, "L=" & Format(Wb_L, "0"), "組", Wb_sur, "0", "")
                        Next k
                    End If
                Next i
            End If
        End If

        '   仕口の拾い/////////////////////////////////////////////////////;
        If VB.Len(Dir(file_p, vbNormal)) > 0 Then
            ' The connection takeoff needs the list file. Sig_cnt lives outside the loop because
            ' the i pass can set it to 2, which makes the j pass stop.
            If FileLen(file_p) > 0 Then
                Dim Sig_cnt As Integer = 1
                For i = 0 To 1
                    If VB.Len(Trim(sig_nam(i))) <= 0 Then Continue For
                    If Trim(sig_nam(i)) = "なし" Then Continue For
                    Dim sig_pos As String = ""
                    Select Case i
                        Case 0 : sig_pos = "ｉ端"
                        Case 1 : sig_pos = "ｊ端"
                    End Select
                    ' Both ends are merged only when the connection name, the support symbol and
                    ' the sig_schifuna setting all match; then the i pass counts 2 under "i･j端".
                    If i = 0 Then
                        If Trim(sig_nam(0)) = Trim(sig_nam(1)) And Trim(crs_Bu(0)) = Trim(crs_Bu(1)) And Trim(sig_schifuna(0)) = Trim(sig_schifuna(1)) Then
                            Sig_cnt = Sig_cnt + 1
                            sig_pos = "i･j端"
                        End If
                    Else
                        If Sig_cnt = 2 Then Exit For
                    End If
                    ' "剛接" ends read nothing from the list; they are handled by the rigid-end
                    ' welding block.
                    If Trim(sig_nam(i)) <> "剛接" Then
                        FileOpen(201, file_p, OpenMode.Input)
                        Dim Lin_var_max As Short = 30
                        Dim var(Lin_var_max) As Object
                        Dim lin As String = ""
                        Dim f_f As Boolean = False
                        Seek(201, 1)
                        Do Until EOF(201)
                            lin = LineInput(201)
                            var = New Object(sect_max) {}
                            Call Line_Analysis_IO(lin, var, Lin_var_max)
                            If var(1) = Trim(sig_nam(i)) Then
                                f_f = True
                                Exit Do
                            End If
                        Loop
                        FileClose(201)
                        ' Field layout: 4 plate type, 5 e, 6 thickness, 7 grade, 8–11 bolt type,
                        ' grade, size and count, 12–17 bolt layout values, 18–19 second plate
                        ' thickness and grade, 20–21 base plate length and width. Lengths are
                        ' converted from mm to m.
                        Dim Gpl_typ As String = CStr(var(4))
                        Dim Gpl_e As Double = Val(var(5)) / 1000
                        Dim Gpl_t As String = CStr(var(6))
                        Dim Gpl_zai As String = CStr(var(7))
                        Dim Gb_syu As String = CStr(var(8))
                        Dim Gb_zai As String = CStr(var(9))
                        Dim Gb_size As String = CStr(var(10))
                        Dim Gb_n As Integer = CInt(Val(var(11)))
                        Dim Gb_ni As Integer = CInt(Val(var(12)))
                        Dim Gb_p1 As Double = Val(var(13)) / 1000
                        Dim Gb_p2 As Double = Val(var(14)) / 1000
                        Dim Gb_nj As Integer = CInt(Val(var(15)))
                        Dim Gb_e1 As Double = Val(var(16)) / 1000
                        Dim Gb_e2 As Double = Val(var(17)) / 1000
                        Dim Gpl_t2 As String = CStr(var(18))
                        Dim Gpl_zai2 As String = CStr(var(19))
                        Dim Gpl_L0 As Double = Val(var(20)) / 1000
                        Dim Gpl_B0 As Double = Val(var(21)) / 1000
                        If VB.Len(Trim(Gpl_t2)) <= 0 Then Gpl_t2 = Gpl_t
                        If VB.Len(Trim(Gpl_zai2)) <= 0 Then Gpl_zai2 = Gpl_zai
                        Dim Gpl_L As Double = Gpl_L0
                        Dim Gpl_B As Double = Gpl_B0
                        ' Set_Gpl_Data receives the base length and width together with the bolt
                        ' layout and can replace Gpl_L and Gpl_B through its last two arguments.
                        Call Set_Gpl_Data(Gpl_typ, Gb_size, Gb_n, Gpl_e, Gb_ni, Gb_p1, Gb_p2, Gb_nj, Gb_e1, Gb_e2, Gpl_L, Gpl_B)
                        ' A blank plate grade falls back first to the centre web grade and then to
                        ' Steel_pl_zai.
                        If VB.Len(Trim(Gpl_zai)) <= 0 Then Gpl_zai = Gir_Ste_zaw(1)
                        If VB.Len(Trim(Gpl_zai)) <= 0 Then Gpl_zai = Steel_pl_zai
                        If VB.Len(Trim(Gb_zai)) <= 0 Then Set_Zaisyu_s(Gb_syu, Gb_zai)
                        If Mekki_gokei_sw Then Gb_zai = Bolt_def_mekki
                        Dim In_B As Double = 0
                        Dim In_H As Double = 0
                        ' In_B and In_H are the inner dimensions of the support section. The
                        ' in-support plates are sized from them, and they stay 0 when the support
                        ' has no recorded section.
                        If VB.Len(Trim(crs_koz(i))) > 0 Then Call Calc_Koz_Internal_Dimensions(crs_koz(i), In_B, In_H, err_string)
                        If VB.Len(Gpl_t) > 0 Then
                            Dim Sig_full As Boolean = False
                            Dim Jyaku As String = ""
                            ' For a column support of H type: in the same direction as the beam
                            ' the plate is full, unless yok contains "横使い", which makes it partial
                            ' and sets sig_schifuna to "拾う". In the other direction it is a
                            ' weak-axis case, "弱軸縦" or, with "横使い", "弱軸横".
                            If S_column_base(i) Then
                                If (InStr(1, crs_koz(i), "H-") Or InStr(1, crs_koz(i), "SH-") Or InStr(1, crs_koz(i), "BH-")) <> 0 Then
                                    If crs_hou(i) = hou Then
                                        If InStr(1, yok, "横使い") <> 0 Then
                                            Sig_full = False
                                            sig_schifuna(i) = "拾う"
                                        Else
                                            Sig_full = True
                                        End If
                                    Else
                                        Jyaku = "弱軸縦"
                                        If InStr(1, yok, "横使い") <> 0 Then Jyaku = "弱軸横"
                                    End If
                                End If
                            End If
                            ' Box, round, flat-bar and "M-" supports give a full plate whatever
                            ' the direction.
                            If (InStr(1, crs_koz(i), "□-") Or InStr(1, crs_koz(i), "○-") Or InStr(1, crs_koz(i), "FB-") Or InStr(1, crs_koz(i), "M-")) <> 0 Then Sig_full = True
                            Dim Gpl_n As Integer = 1
                            ' A partial plate of trapezoid type ("台形", "1" or blank) averages its
                            ' width with In_H. Example: 0.3 and 0.5 give 0.4. A "挟み" type counts
                            ' two plates. The "弱軸縦" case keeps both as they are.
                            If Sig_full Then
                            Else
                                If InStr(1, Jyaku, "弱軸縦") = 0 Then
                                    If Gpl_typ = "台形" Or Gpl_typ = "1" Or VB.Len(Trim(Gpl_typ)) <= 0 Then
                                        If In_H > 0 Then Gpl_B = (Gpl_B + In_H) / 2
                                    ElseIf Gpl_typ = "挟み" Then
                                        Gpl_n = 2
                                    End If
                                End If
                            End If
                            ' Plate area is L × B × plates × Sig_cnt × bai, posted as a "PL-"
                            ' plate of Gpl_t.
                            Dim sig_sur As String = Format(Gpl_L * Gpl_B * Gpl_n * Sig_cnt * Val(bai), "0.000")
                            Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & Gpl_t, Gpl_zai, Mekki_tanka)
                            tan_k_a = " (" & RSet(sig_sur, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(sig_sur) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                            If Mekki_gokei_sw Then Mekki_gokei = Mekki_gokei + Math.Round(Val(sig_sur) * Mekki_tanka, 3)
                            If blt_hosyuu_Flg Then Blt_men = Blt_men + Gpl_L * Gpl_B * Gpl_n * Sig_cnt
                            Call Output_Line(Fuk_Line)
                            end_sp = "  [ " & sig_nam(i) & " ]"
                            Call Output_Line(end_sp)
                            end_sp = "  " & FixStr(sig_pos, 6) & "  " &
                                     FixStr("仕口(Gpl)", 12) & ":" & FixStr("PL-" & Gpl_t, 18) & "   [" & FixStr(Gpl_zai, 10) & "]" &
                                     "   " & RSet(Format(Gpl_L, "0.000"), 7) &
                                     " * " & RSet(Format(Gpl_B, "0.000"), 6) &
                                     " * " & RSet(CStr(Gpl_n), 2) &
                                     " * " & RSet(CStr(Sig_cnt), 2) &
                                     " * " & RSet(bai, 4) &
                                     " ＝" & RSet(sig_sur, 10) & " m2" & tan_k_a
                            Call Output_Line(end_sp)
                            For k As Integer = i_z1 To i_z2
                                Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板", Gpl_zai, "PL-" & Gpl_t, "", "m2", sig_sur, "3", "")
                            Next k
                            Dim You_kei As Double = 0
                            Dim You_t As String = Gpl_t
                            Dim You_kbn As String = ""
                            Dim You_sel As String = Gpl_def_you
                            Dim You_L As Double = 0
                            ' A full plate with no weak-axis case gets only a weld along its
                            ' width, using the default weld Gpl_def_you.
                            If Sig_full And VB.Len(Trim(Jyaku)) <= 0 Then
                                You_kbn = ""
                                Call Calc_you_kei(You_sel, You_t, You_kei, You_kbn, err_string)
                                You_L = Gpl_B
                                sig_sur = Format(You_kei * You_L * Sig_cnt * Val(bai), "0.000")
                                end_sp = "  " & FixStr(" ", 6) & "  " &
                                         FixStr(" ", 12) & ":" & FixStr("Gpl溶接", 18) & "   [" & FixStr(You_sel & "-" & You_t, 10) & "]" &
                                         "   " & RSet(Format(You_L, "0.000"), 7) &
                                         " * " & RSet(Format(You_kei, "0.00"), 6) &
                                         "   " & RSet(" ", 2) &
                                         " * " & RSet(CStr(Sig_cnt), 2) &
                                         " * " & RSet(bai, 4) &
                                         " ＝" & RSet(sig_sur, 10) & " m"
                                Call Output_Line(end_sp)
                                For k As Integer = i_z1 To i_z2
                                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接", "", "すみ肉6mm換算長", "工場", "m", sig_sur, "3", "")
                                Next k
                            Else
                                '   支点内の仕口プレート
                                Dim Hiro_n As Short = 0
                                ' Hiro_n makes the loop run once, or twice when sig_schifuna
                                ' contains "拾う"; the second pass uses Gpl_t2 and Gpl_zai2. If both
                                ' plates have the same thickness and grade, In_n becomes 2 and the
                                ' loop stops after the first pass, counting both on one line.
                                If InStr(1, sig_schifuna(i), "拾う") <> 0 Then Hiro_n = Hiro_n + 1
                                Dim In_n As Integer = 1
                                For w_j As Short = 0 To Hiro_n
                                    Dim In_t As String = Gpl_t
                                    Dim In_zai As String = Gpl_zai
                                    If VB.Len(Trim(Gpl_t2)) <= 0 Then Gpl_t2 = Gpl_t
                                    If VB.Len(Trim(Gpl_zai2)) <= 0 Then Gpl_zai2 = Gpl_zai
                                    If w_j = 1 Then
                                        In_t = Gpl_t2
                                        In_zai = Gpl_zai2
                                    End If
                                    If InStr(1, sig_schifuna(i), "拾う") <> 0 Then
                                        If Gpl_t = Gpl_t2 And Gpl_zai = Gpl_zai2 Then In_n = In_n + 1
                                    End If
                                    ' In the "弱軸縦" case the plate width replaces In_H, so the
                                    ' in-support plate is sized by the connection plate.
                                    If InStr(1, Jyaku, "弱軸縦") <> 0 Then In_H = Gpl_B
                                    sig_sur = Format(In_B * In_H * In_n * Sig_cnt * Val(bai), "0.000")
                                    Mekki_tanka = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & In_t, In_zai, Mekki_tanka)
                                    tan_k_a = " (" & RSet(sig_sur, 7) & " *" & RSet(Format(Mekki_tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(sig_sur) * Mekki_tanka, "0.000"), 7) & " " & els_mekki_tan
                                    If Mekki_gokei_sw Then Mekki_gokei = Mekki_gokei + Math.Round(Val(sig_sur) * Mekki_tanka, 3)
                                    end_sp = "  " & FixStr(" ", 6) & "  " &
                                             FixStr("仕口(支点内)", 12) & ":" & FixStr("PL-" & In_t, 18) & "   [" & FixStr(In_zai, 10) & "]" &
                                             "   " & RSet(Format(In_B, "0.000"), 7) &
                                             " * " & RSet(Format(In_H, "0.000"), 6) &
                                             " * " & RSet(CStr(In_n), 2) &
                                             " * " & RSet(CStr(Sig_cnt), 2) &
                                             " * " & RSet(bai, 4) &
                                             " ＝" & RSet(sig_sur, 10) & " m2" & tan_k_a
                                    Call Output_Line(end_sp)
                                    For k As Integer = i_z1 To i_z2
                                        Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "鋼板", "鉄骨", "鋼板", In_zai, "PL-" & In_t, "", "m2", sig_sur, "3", "")
                                    Next k
                                    You_kei = 0
                                    You_t = In_t
                                    You_kbn = ""
                                    Call Calc_you_kei(You_sel, You_t, You_kei, You_kbn, err_string)
                                    ' The in-support plate weld length is two widths plus one
                                    ' height, In_B × 2 + In_H.
                                    You_L = In_B * 2 + In_H
                                    sig_sur = Format(You_kei * You_L * In_n * Sig_cnt * Val(bai), "0.000")
                                    end_sp = "  " & FixStr(" ", 6) & "  " &
                                             FixStr(" ", 12) & ":" & FixStr("Gpl溶接", 18) & "   [" & FixStr(You_sel & "-" & You_t, 10) & "]" &
                                             "   " & RSet(Format(You_L, "0.000"), 7) &
                                             " * " & RSet(Format(You_kei, "0.00"), 6) &
                                             " * " & RSet(CStr(In_n), 2) &
                                             " * " & RSet(CStr(Sig_cnt), 2) &
                                             " * " & RSet(bai, 4) &
                                             " ＝" & RSet(sig_sur, 10) & " m"
                                    Call Output_Line(end_sp)
                                    For k As Integer = i_z1 To i_z2
                                        Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接", "", "すみ肉6mm換算長", "工場", "m", sig_sur, "3", "")
                                    Next k
                                    ' The in-support plate surface is finished on both faces (In_n
                                    ' × 2). Plating adds nothing here; otherwise the saved
                                    ' fireproofing item is used, or factory rust paint when
                                    ' opt_sabi_Kom is non-blank and not "なし".
                                    If Mekki_gokei_sw Then
                                    ElseIf VB.Len(Trim(Kot_nam1)) > 0 Then
                                        sig_sur = Format(In_B * In_H * In_n * 2 * Sig_cnt * Val(bai), "0.000")
                                        end_sp = "  " & FixStr(" ", 6) & "  " &
                                                 FixStr(" ", 12) & ":" & FixStr(Kot_nam1 & Kot_nam2, 18) & "   [" & FixStr(Kot_yok3, 10) & "]" &
                                                 "   " & RSet(Format(In_B, "0.000"), 7) &
                                                 " * " & RSet(Format(In_H, "0.000"), 6) &
                                                 " * " & RSet(CStr(In_n * 2), 2) &
                                                 " * " & RSet(CStr(Sig_cnt), 2) &
                                                 " * " & RSet(bai, 4) &
                                                 " ＝" & RSet(sig_sur, 10) & " " & Kot_tan
                                        If Val(sig_sur) > 0 Then
                                            Call Output_Line(end_sp)
                                            For k As Integer = i_z1 To i_z2
                                                Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", Kot_nam1, "", Kot_nam2, Kot_yok3, Kot_tan, sig_sur, "3", "")
                                            Next k
                                        End If
                                    ElseIf VB.Len(Trim(opt_sabi_Kom)) > 0 Then
                                        If Trim(opt_sabi_Kom) <> "なし" Then
                                            sig_sur = Format(In_B * In_H * (In_n * 2) * Sig_cnt * Val(bai), "0.000")
                                            end_sp = "  " & FixStr(" ", 6) & "  " &
                                                     FixStr(" ", 12) & ":" & FixStr("防錆塗装", 18) & "   [" & FixStr("工場", 10) & "]" &
                                                     "   " & RSet(Format(In_B, "0.000"), 7) &
                                                     " * " & RSet(Format(In_H, "0.000"), 6) &
                                                     " * " & RSet(CStr(In_n * 2), 2) &
                                                     " * " & RSet(CStr(Sig_cnt), 2) &
                                                     " * " & RSet(bai, 4) &
                                                     " ＝" & RSet(sig_sur, 10) & " m2" &
                                                     " 塗装面: " & FixStr("LR", 4)
                                            Call Output_Line(end_sp)
                                            For k As Integer = i_z1 To i_z2
                                                Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨防錆塗装", "", "工場塗装", "", "m2", sig_sur, "3", "")
                                            Next k
                                        End If
                                    End If
                                    If In_n = 2 Then Exit For
                                Next w_j
                            End If
                        End If
                        '   仕口の高力ボルト
                        If VB.Len(Trim(Gb_size)) > 0 And Gb_n > 0 Then
                            Call Output_Line("　　")
                            Dim b_t As String = ""
                            ' Bolt grip adds the plate thickness to the beam web thickness at that
                            ' end: tw of segment 0 for the i end and of segment 2 for the j end.
                            If i = 0 Then
                                b_t = CStr(Koz_tw(0))
                            ElseIf i = 1 Then
                                b_t = CStr(Koz_tw(2))
                            End If
                            Dim b_sum As String = b_t & "+" & Gpl_t
                            Dim b_L As Double = 0
                            If Mekki_gokei_sw Then
                                If VB.Len(Trim(Bolt_def_mekki)) > 0 Then Gb_zai = Bolt_def_mekki
                            End If
                            Dim b_n As Integer = Gb_n
                            ' A "挟み" connection has plates on both sides, so the grip adds a
                            ' second plate thickness and the bolt count is doubled.
                            If Gpl_typ = "挟み" Then
                                b_sum = b_t & "+" & Gpl_t & "+" & Gpl_t
                                b_n = Gb_n * 2
                            End If
                            Dim b_sur As String = Format(b_n * Sig_cnt * Val(bai), "0")
                            err_string = ""
                            Call Calc_Bolt_Length(Gb_syu, Gb_size, Gb_zai, b_sum, b_L, err_string)
                            end_sp = "  " & FixStr(sig_pos, 6) & "  " &
                                     FixStr("仕口(Gpl)", 12) & ":" & FixStr(Gb_syu & " " & Gb_size & " L=" & Format(b_L, "0"), 18) & "   [" & FixStr(Gb_zai, 10) & "]" &
                                     "   " & RSet(Format(b_n, "0"), 7) &
                                     "   " & RSet(" ", 6) &
                                     "   " & RSet(" ", 2) &
                                     " * " & RSet(CStr(Sig_cnt), 2) &
                                     " * " & RSet(bai, 4) &
                                     " ＝" & RSet(b_sur, 10) & " 組"
                            Call Output_Line(end_sp)
                            For k As Integer = i_z1 To i_z2
                                Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "ﾎﾞﾙﾄ", "鉄骨", Gb_syu, Gb_zai, Gb_size, "L=" & Format(b_L, "0"), "組", b_sur, "0", "")
                            Next k
                        End If
                    End If
                Next i
            End If
        End If

        '   剛接端の溶接/////////////////////////////////////////////////////;
        For i = 0 To 1
            ' A rigid end is welded directly to the support. C_H, C_B, C_tw and C_tf are the
            ' support section sizes in metres, taken from the section recorded during the support
            ' lookup.
            If Trim(sig_nam(i)) = "剛接" Then
                Dim G_n As Integer = 1
                Dim C_H As Double = 0 : Dim C_B As Double = 0 : Dim C_tw As Double = 0 : Dim C_tf As Double = 0
                Dim C_dsp As String = ""
                Call Calc_Koz_Section(crs_koz(i), C_dsp, C_H, C_B, C_tw, C_tf, err_string)
                ' G_n becomes 2 when the beam depth in mm is at least the support depth, and then
                ' HB1 covers both flanges. With G_n 1 an extra HT1 line follows for the other
                ' flange.
                If Koz_H(i) >= C_H * 1000 Then G_n = 2
                Dim G_t As String = CStr(Koz_tf(i))
                Dim G_kbn As String = ""
                Dim G_kei As Double
                ' The flange weld is factor × flange width (m) × G_n × bai; butt-weld places are
                ' counted the same way as the end welds.
                Call Calc_you_kei("HB1", G_t, G_kei, G_kbn, err_string)
                Dim G_sur As String = Format(G_kei * Koz_B(i) / 1000 * G_n * Val(bai), "0.000")
                Dim G_tsuki As String = ""
                Dim G_tsuki_f As Boolean = False
                Dim G_kasyo As String = Format(G_n * Val(bai), "0")
                If InStr(1, G_kbn, "突合") <> 0 Then
                    G_tsuki_f = True
                    G_tsuki = "  突合せ:" & RSet(CStr(G_n), 2) & "  " & RSet(" ", 2) & " *" & RSet(bai, 2) & " ＝" & RSet(G_kasyo, 2) & " ｹ"
                End If
                Call Output_Line("  ")
                end_sp = "  " & FixStr("剛接端", 6) & "  " &
                         FixStr(" ", 12) & ":" & FixStr("端部溶接(ﾌﾗﾝｼﾞ)", 18) & "   [" & FixStr("HB1-" & G_t, 10) & "]" &
                         "   " & RSet(Format(Koz_B(i) / 1000, "0.000"), 7) &
                         " * " & RSet(Format(G_kei, "0.00"), 6) &
                         " * " & RSet(CStr(G_n), 2) &
                         "  " & FixStr(" ", 3) &
                         " * " & RSet(bai, 4) &
                         " ＝" & RSet(G_sur, 10) & " m" & G_tsuki
                Call Output_Line(end_sp)
                For k As Integer = i_z1 To i_z2
                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接", "", "すみ肉6mm換算長", "工場", "m", G_sur, "3", "")
                Next k
                If G_tsuki_f Then
                    For k As Integer = i_z1 To i_z2
                        Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接か所", "", "突合せ溶接部", "工場", "か所", G_kasyo, "0", "")
                    Next k
                End If
                Span_henkou = True
                If G_n = 1 Then
                    G_kei = 0
                    G_t = CStr(Koz_tf(i))
                    G_kbn = ""
                    Call Calc_you_kei("HT1", G_t, G_kei, G_kbn, err_string)
                    G_sur = Format(G_kei * Koz_B(i) / 1000 * G_n * Val(bai), "0.000")
                    G_tsuki = ""
                    G_tsuki_f = False
                    G_kasyo = Format(G_n * Val(bai), "0")
                    If InStr(1, G_kbn, "突合") <> 0 Then
                        G_tsuki_f = True
                        G_tsuki = "  突合せ:" & RSet(CStr(G_n), 2) & "  " & RSet(" ", 2) & " *" & RSet(bai, 2) & " ＝" & RSet(G_kasyo, 2) & " ｹ"
                    End If
                    end_sp = "  " & FixStr(" ", 6) & "  " &
                             FixStr(" ", 12) & ":" & FixStr("端部溶接(ﾌﾗﾝｼﾞ)", 18) & "   [" & FixStr("HT1-" & G_t, 10) & "]" &
                             "   " & RSet(Format(Koz_B(i) / 1000, "0.000"), 7) &
                             " * " & RSet(Format(G_kei, "0.00"), 6) &
                             " * " & RSet(CStr(G_n), 2) &
                             "  " & FixStr(" ", 3) &
                             " * " & RSet(bai, 4) &
                             " ＝" & RSet(G_sur, 10) & " m" & G_tsuki
                    Call Output_Line(end_sp)
                    For k As Integer = i_z1 To i_z2
                        Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接", "", "すみ肉6mm換算長", "工場", "m", G_sur, "3", "")
                    Next k
                    If G_tsuki_f Then
                        For k As Integer = i_z1 To i_z2
                            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接か所", "", "突合せ溶接部", "工場", "か所", G_kasyo, "0", "")
                        Next k
                    End If
                    Span_henkou = True
                End If
                G_kei = 0
                G_t = CStr(Koz_tw(i))
                G_kbn = ""
                Call Calc_you_kei("F2", G_t, G_kei, G_kbn, err_string)
                Dim G_L As Double = (Koz_H(i) - Koz_tf(i) * 2) / 1000
                ' The web weld runs along the web depth plus part of the support width: half of
                ' (C_B - C_tw) when G_n is 1, the whole of it when G_n is 2. Example: H 600, tf
                ' 22, C_B 0.4, C_tw 0.02 and G_n 1 give 0.556 + 0.19 = 0.746 m.
                If G_n = 1 Then G_L = G_L + (C_B - C_tw) / 2 Else G_L = G_L + C_B - C_tw
                G_sur = Format(G_kei * G_L * Val(bai), "0.000")
                G_tsuki = ""
                G_tsuki_f = False
                G_kasyo = Format(1 * Val(bai), "0")
                If InStr(1, G_kbn, "突合") <> 0 Then
                    G_tsuki_f = True
                    G_tsuki = "  突合せ:" & RSet("1", 2) & "  " & RSet(" ", 2) & " *" & RSet(bai, 2) & " ＝" & RSet(G_kasyo, 2) & " ｹ"
                End If
                end_sp = "  " & FixStr(" ", 6) & "  " &
                         FixStr(" ", 12) & ":" & FixStr("端部溶接(ｳｪｯﾌﾞ)", 18) & "   [" & FixStr("F2-" & G_t, 10) & "]" &
                         "   " & RSet(Format(G_L, "0.000"), 7) &
                         " * " & RSet(Format(G_kei, "0.00"), 6) &
                         " * " & RSet("1", 2) &
                         "  " & FixStr(" ", 3) &
                         " * " & RSet(bai, 4) &
                         " ＝" & RSet(G_sur, 10) & " m" & G_tsuki
                Call Output_Line(end_sp)
                For k As Integer = i_z1 To i_z2
                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接", "", "すみ肉6mm換算長", "工場", "m", G_sur, "3", "")
                Next k
                If G_tsuki_f Then
                    For k As Integer = i_z1 To i_z2
                        Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", "鉄骨溶接か所", "", "突合せ溶接部", "工場", "か所", G_kasyo, "0", "")
                    Next k
                End If
                Span_henkou = True
            End If
        Next i

        '   ボルト補修塗装
        If blt_hosyuu_Flg And Blt_men > 0 Then
            ' Blt_men collected joint and connection plate areas without bai, so bai is applied
            ' once here. Example: 0.8 m2 with bai 2 gives 1.600.
            Dim Blt_sur As String = Format(Blt_men * Val(bai), "0.000")
            Call Output_Line(Fuk_Line)
            end_sp = "  " & FixStr(" ", 6) & "  " &
                     FixStr(" ", 12) & ":" & FixStr(Blt_k1, 18) &
                     "    " & FixStr("  ", 14) &
                     "   " & FixStr(" ", 7) &
                     "   " & RSet(" ", 5) &
                     "  " & RSet(Format(Blt_men, "0.000"), 6) &
                     " * " & RSet(bai, 4) &
                     " ＝" & RSet(Blt_sur, 10) & " " & Blt_k4
            Call Output_Line(end_sp)
            For k As Integer = i_z1 To i_z2
                Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", Blt_k1, "", Blt_k2, Blt_k3, Blt_k4, Blt_sur, "3", "")
            Next k
        End If

        '   めっきの集計
        If Mekki_gokei_sw Then
            ' The beam/connection total uses the parts of opt_Mekki_Kom and the joint total uses
            ' Sels_mek_jpl. Mekki_out makes sure Fuk_Line is printed only once before whichever
            ' total comes first. A zero total prints nothing.
            Dim Mekki_out As Boolean = False
            If Not (Mekki_gokei = 0) Then
                Dim mk1, mk2, mk3, mk4, mk_s As String
                mk1 = "" : mk2 = "" : mk3 = "" : mk4 = ""
                mk_s = opt_Mekki_Kom
                Dim mk_pos As Integer = InStr(1, mk_s, "___")
                If mk_pos > 0 Then mk1 = VB.Left(mk_s, mk_pos - 1) : mk_s = VB.Mid(mk_s, mk_pos + 3) : mk_pos = InStr(1, mk_s, "___")
                If mk_pos > 0 Then mk2 = VB.Left(mk_s, mk_pos - 1) : mk_s = VB.Mid(mk_s, mk_pos + 3) : mk_pos = InStr(1, mk_s, "___")
                If mk_pos > 0 Then mk3 = VB.Left(mk_s, mk_pos - 1) : mk4 = VB.Mid(mk_s, mk_pos + 3)
                Call Output_Line(Fuk_Line)
                end_sp = "  " & FixStr(" ", 6) & "  " &
                         FixStr("梁", 12) & ":" & FixStr(mk1, 18) & "   [" & FixStr(mk2, 10) & "]" &
                         "   " & RSet(" ", 7) &
                         "   " & RSet(" ", 6) &
                         "   " & RSet(" ", 2) &
                         "  " & FixStr(" ", 3) &
                         "   " & RSet(" ", 4) &
                         " ＝" & RSet(Format(Mekki_gokei, "0.000"), 10) & " " & mk4
                Call Output_Line(end_sp)
                For k As Integer = i_z1 To i_z2
                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", mk1, "", mk2, mk3, mk4, Format(Mekki_gokei, "0.000"), "3", "")
                Next k
                Mekki_out = True
            End If
            If Not (Mekki_gokei_j = 0) Then
                Dim mj1, mj2, mj3, mj4, mj_s As String
                mj1 = "" : mj2 = "" : mj3 = "" : mj4 = ""
                mj_s = Sels_mek_jpl
                Dim mj_pos As Integer = InStr(1, mj_s, "___")
                If mj_pos > 0 Then mj1 = VB.Left(mj_s, mj_pos - 1) : mj_s = VB.Mid(mj_s, mj_pos + 3) : mj_pos = InStr(1, mj_s, "___")
                If mj_pos > 0 Then mj2 = VB.Left(mj_s, mj_pos - 1) : mj_s = VB.Mid(mj_s, mj_pos + 3) : mj_pos = InStr(1, mj_s, "___")
                If mj_pos > 0 Then mj3 = VB.Left(mj_s, mj_pos - 1) : mj4 = VB.Mid(mj_s, mj_pos + 3)
                If Not Mekki_out Then Call Output_Line(Fuk_Line)
                end_sp = "  " & FixStr(" ", 6) & "  " &
                         FixStr("梁", 12) & ":" & FixStr(mj1, 18) & "   [" & FixStr(mj2, 10) & "]" &
                         "   " & RSet(" ", 7) &
                         "   " & RSet(" ", 6) &
                         "   " & RSet(" ", 2) &
                         "  " & FixStr(" ", 3) &
                         "   " & RSet(" ", 4) &
                         " ＝" & RSet(Format(Mekki_gokei_j, "0.000"), 10) & " " & mj4
                Call Output_Line(end_sp)
                For k As Integer = i_z1 To i_z2
                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "その他", "鉄骨", mj1, "", mj2, mj3, mj4, Format(Mekki_gokei_j, "0.000"), "3", "")
                Next k
            End If
        End If

        '   スタッドボルト
        If VB.Len(Trim(Gir_Std_kom)) > 0 Then
            ' Studs need a height, a per-location count above 0 and a pitch above 0; otherwise the
            ' block is skipped.
            If VB.Len(Trim(Gir_std_h)) > 0 And Val(Gir_std_ret) > 0 And Val(Gir_std_pic) > 0 Then
                For i = 0 To 2
                    ' End segments are used only when bui contains "端", and one end is skipped
                    ' when bui names only the other end.
                    If i = 0 Or i = 2 Then
                        If InStr(1, bui, "端") <> 0 Then
                        Else
                            Continue For
                        End If
                        If i = 0 And InStr(1, bui, "ｊ端") <> 0 Or i = 2 And InStr(1, bui, "ｉ端") <> 0 Then Continue For
                    End If
                    Dim Std_hon As Integer = 0
                    Dim Std_ret As Integer = CInt(Val(Gir_std_ret))
                    If boz_Length(i) > 0 Then
                        ' Stud length is the segment length minus the splice plate widths saved
                        ' during the joint takeoff. Pit2Hon turns the pitch in metres and that
                        ' length into a stud count.
                        Dim Std_L As Double = boz_Length(i) - Jnt_B_i - Jnt_B_j
                        Dim Std_pit As Double = Val(Gir_std_pic) / 1000
                        Std_hon = Pit2Hon(Std_pit, Std_L)
                        If Std_hon > 0 Then
                            Dim Std_pos As String = ""
                            Select Case i
                                Case 0
                                    If InStr(1, bui, "ｉ端") <> 0 Or InStr(1, bui, "両端") <> 0 Then Std_pos = "ｉ端"
                                Case 1
                                    If InStr(1, bui, "中央") <> 0 Then Std_pos = "中央"
                                Case 2
                                    If InStr(1, bui, "ｊ端") <> 0 Or InStr(1, bui, "両端") <> 0 Then Std_pos = "ｊ端"
                            End Select
                            Dim Std_k1 As String = ""
                            Dim Std_k2 As String = ""
                            ' Gir_Std_kom is split once at "___". Without a separator Std_k1 stays
                            ' blank and nothing is output.
                            Dim Std_p As Integer = InStr(1, Gir_Std_kom, "___")
                            If Std_p > 0 Then
                                Std_k1 = VB.Left(Gir_Std_kom, Std_p - 1)
                                Std_k2 = VB.Mid(Gir_Std_kom, Std_p + 3)
                            End If
                            ' The quantity is studs × per-location count × bai, formatted as whole
                            ' numbers.
                            Dim Std_sur As String = Format(Std_hon * Std_ret * Val(bai), "0")
                            If VB.Len(Trim(Std_k1)) > 0 Then
                                Call Output_Line(Fuk_Line)
                                end_sp = "  " & FixStr(Std_pos, 6) & "  " &
                                         FixStr("ｽﾀｯﾄﾞﾎﾞﾙﾄ", 12) & ":" & FixStr(Std_k2, 18) & "   [" & FixStr(Gir_std_h, 10) & "]" &
                                         "   " & RSet(Format(Std_hon, "0"), 7) &
                                         "   " & RSet(" ", 6) &
                                         "   " & RSet(" ", 2) &
                                         " * " & RSet(CStr(Std_ret), 2) &
                                         " * " & RSet(bai, 4) &
                                         " ＝" & RSet(Std_sur, 10) & " 本"
                                Call Output_Line(end_sp)
                                For k As Integer = i_z1 To i_z2
                                    Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, "ﾎﾞﾙﾄ", "鉄骨", Std_k1, "", Std_k2, Gir_std_h, "本", Std_sur, "0", "")
                                Next k
                            End If
                        End If
                    End If
                Next i
            End If
        End If

        '   特記項目
        Dim Tkei_first As Boolean = True
        ' Special items run from 0 to Tkei_count. Blank items are skipped, and Top_Line is printed
        ' once before the first one shown.
        For i = 0 To Tkei_count
            If VB.Len(Trim(Tkei_kou(i))) <= 0 Then Continue For
            If Tkei_first Then
                Call Output_Line(Top_Line)
                Tkei_first = False
            End If
            Dim Tkei_zai As String = ""
            ' A blank grade is filled from Set_Zaisyu_s using the item name, and the result is
            ' written back into Tkei_syu.
            If VB.Len(Trim(Tkei_syu(i))) <= 0 Then
                Set_Zaisyu_s(Tkei_kou(i), Tkei_zai)
                If VB.Len(Trim(Tkei_zai)) > 0 Then Tkei_syu(i) = Tkei_zai
            End If
            end_sp = "　" & " " & FixStr(Tkei_kou(i), 8) &
                     " " & FixStr(Tkei_syu(i), 8) &
                     " " & FixStr(Tkei_te1(i), 16) &
                     " " & FixStr(Tkei_te2(i), 10) &
                     " " & FixStr(Tkei_sik(i), 40)
            If VB.Len(Trim(Tkei_hen(i))) > 0 Then
                end_sp = end_sp & "=" & FixStr(Tkei_hen(i), 3)
            Else
                end_sp = end_sp & " " & FixStr(" ", 3)
            End If
            ' The printed result Tkei_kek and the multiplied Tkei_keb come in as text and are not
            ' recomputed here. Tkei_keb is what gets posted, with Tkei_ket as the digits argument
            ' and Tkei_kbn as the category.
            end_sp = end_sp & "=" & RSet(Tkei_kek(i), 10) &
                     " *" & RSet(bai, 3) & "=" & RSet(Tkei_keb(i), 10) &
                     " " & FixStr(Tkei_tan(i), 4) &
                     " " & Tkei_kai(i)
            Call Output_Line(end_sp)
            For k As Integer = i_z1 To i_z2
                Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Gir_G_b, Tkei_kbn(i), "鉄骨", Tkei_kou(i), Tkei_syu(i), Tkei_te1(i), Tkei_te2(i), Tkei_tan(i), Tkei_keb(i), Tkei_ket(i), "")
            Next k
        Next i
    End Sub
End Module
