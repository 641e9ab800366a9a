Imports VB = Microsoft.VisualBasic

Partial Module Module_Calc_S_Col
    '------------------------     S_Col       -------------------------------------'
    Private Sub S_Col(ByVal In_case As String)
        ' Takes off one steel column, the way S_Gir takes off a beam: it checks the floors, the
        ' member mark, the joint, connection and base-plate names and the supports, then prints each
        ' quantity and posts it to every floor from sou1 (column foot) to sou2 (column head). Each
        ' failed check writes one line to file 111 and the error list, then leaves the sub.
        err_string = ""
        Dim i As Integer
        Dim fg_f As Boolean = False
        ' Both floor names must be filled in before they can be looked up; a blank one is logged
        ' and the column is skipped.
        If VB.Len(Trim(sou1)) <= 0 Then Call Col_Err("err: 算入層1が空白です。◆区分:" & no & "  符号:" & fug) : Exit Sub
        If VB.Len(Trim(sou2)) <= 0 Then Call Col_Err("err: 算入層2が空白です。◆区分:" & no & "  符号:" & fug) : Exit Sub
        Dim i_z1, i_z2 As Integer
        i_z1 = -1 : i_z2 = -1
        ' Searches floor names 0 to rc_vol_Z_nam_n inclusive and keeps the first match, so a
        ' duplicated name resolves to its lowest index.
        For i = 0 To rc_vol_Z_nam_n
            If sou1 = rc_vol_Z_nam(i) Then i_z1 = i : Exit For
        Next i
        If i_z1 < 0 Then Call Col_Err("err: 算入層1が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou1) : Exit Sub
        For i = 0 To rc_vol_Z_nam_n
            If sou2 = rc_vol_Z_nam(i) Then i_z2 = i : Exit For
        Next i
        If i_z2 < 0 Then Call Col_Err("err: 算入層2が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou2) : Exit Sub
        ' Equal indexes are allowed, so a column can sit on one floor. Every posting loop below
        ' runs i_z1 To i_z2, which posts nothing when the order is reversed, so reversed input is
        ' rejected here.
        If i_z2 < i_z1 Then
            Call Col_Err("err: 算入層の順が逆転しています。層名1≦層名2の順で入力してください。 ◆区分:" & no & "  符号:" & fug & "  層名1:" & sou1 & "  層名2:" & sou2)
            Exit Sub
        End If
        ' boz_Length(1) holds the part above the joint, or the whole column when there is none.
        If boz_Length(1) <= 0 Then Call Col_Err("err: 内法長さが<ｾﾞﾛ>以下です。◆区分:" & no & "  符号:" & fug) : Exit Sub
        For i = 0 To Col_n
            If fug = Col_fu(i) Then fg_f = True : Exit For
        Next i
        If fg_f = False Then Call Col_Err("err: 当該柱部材符号が未定義です。◆区分:" & no & "  符号:" & fug) : Exit Sub
        ' Col_Koz, checked next, and the Col_Ste_ sections and materials used throughout are read
        ' after this call, so it must stay ahead of them.
        Call Col_Ele_Get(fug, "", fug)
        If VB.Trim(Col_Koz) = "RC" Then Call Col_Err("err: 当該柱部材は純RC造です。◆区分:" & no & "  符号:" & fug) : Exit Sub

        ' The joint and connection names must be in their lists, as for beams.
        Dim file_n As String = Data_Dir & "\" & "Ste_Jnt_Lst.dat"
        Dim file_p As String = Data_Dir & "\" & "Ste_Pin_Lst.dat"
        Dim jnt_var() As Object = Nothing
        ' The joint list is searched only when a joint name is given. When it is blank, jnt_var
        ' stays Nothing and the 柱継手 block below is skipped by the same test.
        If VB.Len(Trim(jnt_nam)) > 0 Then
            If Not Col_List_Find(file_n, jnt_nam, jnt_var) Then Call Col_Err("err: 継手符号が見あたりません。◆区分:" & no & "  符号:" & fug & "  継手:" & jnt_nam) : Exit Sub
        End If
        ' Each slot stays Nothing when its name is blank, なし or 剛接, and the 仕口 loop uses that to
        ' skip the side.
        Dim sig_var(1) As Object
        For i = 0 To 1
            If VB.Len(Trim(sig_nam(i))) > 0 And Trim(sig_nam(i)) <> "なし" And Trim(sig_nam(i)) <> "剛接" Then
                If Not Col_List_Find(file_p, sig_nam(i), sig_var(i)) Then Call Col_Err("err: 仕口符号が見あたりません。◆区分:" & no & "  符号:" & fug & "  仕口:" & sig_nam(i)) : Exit Sub
            End If
        Next i
        ' A support must be a column or a beam.
        For i = 0 To 1
            ' A blank support name is not checked.
            If VB.Len(Trim(crs_Bu(i))) <= 0 Then Continue For
            fg_f = False
            ' A name found in either the column list or the beam list passes.
            For k As Integer = 0 To Col_n
                If crs_Bu(i) = Col_fu(k) Then fg_f = True : Exit For
            Next k
            For k As Integer = 0 To Gir_n
                If crs_Bu(i) = Gir_fu(k) Then fg_f = True : Exit For
            Next k
            If fg_f = False Then Call Col_Err("err: 支点部材符号が＜柱・梁＞いづれにも未定義です。◆区分:" & no & "  符号:" & crs_Bu(i)) : Exit Sub
        Next i
        ' The base plate is taken from the column's own list entry when the input leaves it blank.
        If VB.Len(Trim(bpl_nam)) <= 0 Then bpl_nam = Col_Bpl_nam
        If VB.Len(Trim(bpl_nam)) > 0 Then
            ' Not finding the base plate is detected by comparing the loaded Bpl_Bfu with the
            ' requested name after Bpl_Ele_Get.
            Call Bpl_Ele_Get(bpl_nam)
            If Bpl_Bfu <> bpl_nam Then Call Col_Err("err: 柱脚符号が見あたりません。◆区分:" & no & "  符号:" & fug & "  柱脚:" & bpl_nam) : Exit Sub
        End If

        '＝＝＝＝＝＝＜見出し＞＝＝＝＝＝＝＝'
        Dim end_sp As String
        Call Output_Line(Dbl_Line)
        ' Other call cases print only the double line and go straight to the quantities.
        If In_case = "個別" Or In_case = "一連" Then
            end_sp = " 区分No." & no & "   符号:" & fug & "   層: " & rc_vol_Z_nam(i_z1) & "～" & rc_vol_Z_nam(i_z2) & "   倍数: " & bai & "   [ " & com & " ]"
            Call Output_Line(end_sp)
            Call Output_Line("  ")
            If InStr(1, Calc, "内法") <> 0 Then
                ' Shows the total inner length in mm. For example, a lower part of 1.200 m and an
                ' upper part of 2.300 m print 3500.
                Call Output_Line(" 　　内法長さ計算式(mm) : " & siki & " ＝ " & (boz_Length(0) + boz_Length(1)) * 1000 & " (mm)")
                Call Output_Line("  ")
            End If
            end_sp = "   部材   下部: " & FixStr(Col_Ste_kzx(0) & " " & Col_Ste_kzy(0), 36) & "上部: " & FixStr(Col_Ste_kzx(1) & " " & Col_Ste_kzy(1), 34) & "◆拾い部位:" & bui
            Call Output_Line(end_sp)
            end_sp = FixStr(" ", 17) & "(" & RSet(Format(boz_Length(0), "0.000"), 6) & " m)" & FixStr(" ", 32) & "(" & RSet(Format(boz_Length(1), "0.000"), 6) & " m)"
            Call Output_Line(end_sp)
            Call Output_Line(Top_Line)
        End If

        Dim Mekki_gokei_sw As Boolean = False
        Dim Mekki_gokei As Double = 0
        ' Plating is on when the plating item is non-blank and does not contain なし. While it is
        ' on, every steel and plate weight below is summed into Mekki_gokei, and rust-proof paint
        ' is dropped.
        If VB.Len(Trim(col_Mekki_Kom)) > 0 And InStr(1, col_Mekki_Kom, "なし") = 0 Then Mekki_gokei_sw = True
        Dim tanka As Double = 0
        Dim Koz_dsp As String = ""
        Dim Koz_H, Koz_B, Koz_tw, Koz_tf As Double

        '   柱材　下部(継手より下) 上部
        ' Piece 0 is below the joint and piece 1 above it. A blank 拾い部位 takes both.
        For p As Integer = 0 To 1
            ' For example, bui "下部" keeps only p = 0, bui "上部" keeps only p = 1, and blank or 全域
            ' keeps both.
            If boz_Length(p) <= 0 Then Continue For
            If VB.Len(Trim(bui)) > 0 And InStr(1, bui, "全域") = 0 Then
                If p = 0 And InStr(1, bui, "下部") = 0 Then Continue For
                If p = 1 And InStr(1, bui, "上部") = 0 Then Continue For
            End If
            ' X and Y sections are both taken (a cross-shaped column has both). A blank upper
            ' section repeats the lower one.
            For xy As Integer = 0 To 1
                Dim koz As String = Col_Ste_kzx(p) : Dim zai As String = Col_Ste_zfx(p)
                If xy = 1 Then koz = Col_Ste_kzy(p) : zai = Col_Ste_zfy(p)
                ' An upper piece with no section of its own reuses the lower section and material
                ' for the same direction.
                If VB.Len(Trim(koz)) <= 0 And p = 1 Then
                    koz = Col_Ste_kzx(0) : zai = Col_Ste_zfx(0)
                    If xy = 1 Then koz = Col_Ste_kzy(0) : zai = Col_Ste_zfy(0)
                End If
                ' A direction with no section, such as the Y side of a single H column, takes
                ' nothing.
                If VB.Len(Trim(koz)) <= 0 Then Continue For
                ' Koz_H, Koz_B, Koz_tw and Koz_tf come back in metres; the fireproofing code
                ' multiplies them by 1000 to get mm.
                Call Calc_Koz_Section(koz, Koz_dsp, Koz_H, Koz_B, Koz_tw, Koz_tf, err_string)
                Dim Koz_syu As String = Col_Koz_Syu(Koz_dsp)
                ' Only prefixes known to Col_Koz_Syu are allowed. Lines already printed for this
                ' column stay in the output when it stops here.
                If VB.Len(Koz_syu) <= 0 Then Call Col_Err("err: 適応外の鋼材です。◆区分:" & no & "  符号:" & fug & "  部材:" & koz) : Exit Sub
                Set_Zaisyu_s(Koz_syu, zai)
                ' Length times the multiplier, kept as a 3-decimal string because it is both
                ' printed and posted. For example, 3.500 m × 2 gives "7.000".
                Dim suryom As String = Format(boz_Length(p) * Val(bai), "0.000")
                tanka = 0 : Call Get_Kouzai_ton(Koz_syu, koz, zai, tanka)
                ' Each term is rounded to 3 decimals before it is added, so the plating total is a
                ' sum of rounded weights.
                If Mekki_gokei_sw Then Mekki_gokei += Math.Round(Val(suryom) * tanka, 3)
                end_sp = "  " & FixStr(IIf(p = 0, "下部", "上部"), 6) & "  " & FixStr("母材", 12) & ":" & FixStr(koz, 18) & "   [" & FixStr(zai, 10) & "]" &
                         "   " & RSet(Format(boz_Length(p), "0.000"), 7) & "  " & FixStr(" ", 17) & " * " & RSet(bai, 4) & " ＝" & RSet(suryom, 10) & " m " &
                         " (" & RSet(suryom, 7) & " *" & RSet(Format(tanka, "0.000"), 6) & "  ＝" & RSet(Format(Math.Round(Val(suryom) * tanka, 3), "0.000"), 7) & " " & els_mekki_tan
                Call Output_Line(end_sp)
                Call Col_Post(i_z1, i_z2, Koz_syu, Koz_syu, zai, koz, "", "m", suryom, "3")

                '      耐火被覆  (whole perimeter; the thickness is the number after 厚 in the 3rd part)
                Dim Taika_on As Boolean = False
                ' Col_Split always returns four parts, so tk(2) and tk(3) exist even for a blank
                ' or short item.
                Dim tk() As String = Col_Split(col_Taika_Kom)
                If InStr(1, col_Taika_Kom, "なし") = 0 And VB.Len(Trim(col_Taika_Kom)) > 0 Then
                    Dim t_h As Double = 0
                    ' Val reads digits up to the first non-numeric character, so a third part of
                    ' "厚25mm" gives t_h = 25.
                    If InStr(1, tk(2), "厚") > 0 Then t_h = Val(VB.Mid(tk(2), InStr(1, tk(2), "厚") + 1))
                    If VB.Len(Trim(tk(0))) <= 0 Or t_h <= 0 Then Call Col_Err("err: 耐火被覆の<項目>または<厚>が不正です。◆区分:" & no & "  符号:" & fug & "  " & col_Taika_Kom) : Exit Sub
                    ' H and B are turned to mm so the coating thickness, also in mm, can be added
                    ' to them.
                    Dim H_m As Double = Koz_H * 1000 : Dim B_m As Double = Koz_B * 1000
                    Dim db_gokei As Double
                    Select Case Koz_dsp
                        ' The H-section girth counts four flange faces and two web-height faces,
                        ' less the web thickness plus coating on both sides. For example, B 200, H
                        ' 400, tw 8, t 20 gives 220×4 + 420×2 − 28×2 = 1664 mm.
                        Case "H-", "I-", "SH-", "BH-" : db_gokei = (B_m + t_h) * 4 + (H_m + t_h) * 2 - (Koz_tw * 1000 + t_h) * 2
                        ' A round section uses the coated diameter times 3.14.
                        Case "○-" : db_gokei = (H_m + t_h) * 3.14
                        Case Else : db_gokei = (B_m + t_h) * 2 + (H_m + t_h) * 2
                    End Select
                    ' Back to metres, rounded: 1664 mm becomes 1.664.
                    db_gokei = Math.Round(db_gokei / 1000, 3)
                    ' Area is length × girth × multiplier. For example, 3.500 × 1.664 × 2 gives
                    ' "11.648".
                    Dim Taika_suryou As String = Format(boz_Length(p) * db_gokei * Val(bai), "0.000")
                    end_sp = "  " & FixStr(" ", 6) & "  " & FixStr(" ", 12) & ":" & FixStr(tk(0) & tk(1), 18) & "   [" & FixStr(tk(2), 10) & "]" &
                             "   " & RSet(Format(boz_Length(p), "0.000"), 7) & " * " & RSet(Format(db_gokei, "0.000"), 6) & "        " & " * " & RSet(bai, 4) & " ＝" & RSet(Taika_suryou, 10) & " " & tk(3)
                    Call Output_Line(end_sp)
                    Call Col_Post(i_z1, i_z2, "その他", tk(0), "", tk(1), tk(2), tk(3), Taika_suryou, "3")
                    Taika_on = True
                End If
                '      錆止め塗装 (none when plated, nor on fireproofed faces when Sj_taika_sabi says なし)
                Dim sb_kom As String = col_Sabi_Kom : Dim sb_pos As String = col_Sabi_Pos
                ' A blank paint item falls back to both Scj_hyo_jy1 and its face list Scj_hyo_jy2.
                If VB.Len(Trim(sb_kom)) <= 0 Then sb_kom = Scj_hyo_jy1 : sb_pos = Scj_hyo_jy2
                ' Paint is the last step for a section, so Continue For only ends this direction's
                ' work.
                If Mekki_gokei_sw Or InStr(1, sb_kom, "なし") <> 0 Or VB.Len(Trim(sb_kom)) <= 0 Then Continue For
                ' Taika_on is set only by this same section's fireproofing, so the skip applies
                ' section by section.
                If Taika_on And InStr(1, Sj_taika_sabi, "なし") <> 0 Then Continue For
                Dim db_u, db_l As Double
                Select Case Koz_dsp
                    ' For H, I, channel and built-up sections, the U and D faces each count one
                    ' flange width, and L and R each count flange width plus depth.
                    Case "H-", "I-", "[-", "SH-", "BH-" : db_u = Koz_B : db_l = Koz_B + Koz_H
                    ' For round and M sections each face is a quarter of the circumference, so
                    ' "UDLR" gives H × 3.14.
                    Case "○-", "M-" : db_u = Koz_H * 3.14 / 4 : db_l = db_u
                    Case Else : db_u = Koz_B : db_l = Koz_H
                End Select
                Dim sabi_men As Double = 0
                ' Each letter in the face list adds one face. For example, with B 0.2 and H 0.4 on
                ' an H-section, "UDLR" gives 0.2 + 0.2 + 0.6 + 0.6 = 1.6.
                If InStr(1, sb_pos, "U") <> 0 Then sabi_men += db_u
                If InStr(1, sb_pos, "D") <> 0 Then sabi_men += db_u
                If InStr(1, sb_pos, "L") <> 0 Then sabi_men += db_l
                If InStr(1, sb_pos, "R") <> 0 Then sabi_men += db_l
                sabi_men = Math.Round(sabi_men, 3)
                Dim Sabi_suryou As String = Format(boz_Length(p) * sabi_men * Val(bai), "0.000")
                ' A face list with none of U, D, L or R gives zero area, and nothing is printed or
                ' posted.
                If Val(Sabi_suryou) > 0 Then
                    Dim sb() As String = Col_Split(sb_kom)
                    end_sp = "  " & FixStr(" ", 6) & "  " & FixStr(" ", 12) & ":" & FixStr(sb(0), 18) & "   [" & FixStr(sb(1), 10) & "]" &
                             "   " & RSet(Format(boz_Length(p), "0.000"), 7) & " * " & RSet(Format(sabi_men, "0.000"), 6) & "        " & " * " & RSet(bai, 4) & " ＝" & RSet(Sabi_suryou, 10) & " " & sb(3) & " 塗装面: " & FixStr(sb_pos, 4)
                    Call Output_Line(end_sp)
                    Call Col_Post(i_z1, i_z2, "その他", sb(0), "", sb(1), sb(2), sb(3), Sabi_suryou, "3")
                End If
            Next xy
        Next p

        ' Plates below take the first section's dimensions (Koz_* of the lower X section).
        Call Calc_Koz_Section(Col_Ste_kzx(0), Koz_dsp, Koz_H, Koz_B, Koz_tw, Koz_tf, err_string)

        '   柱脚 (base plate, anchor bolts, anchor plate, rib plates, or a ready-made base)
        If VB.Len(Trim(bpl_nam)) > 0 Then
            Call Output_Line(Fuk_Line)
            Call Output_Line("  [ " & bpl_nam & " ]  ﾚﾍﾞﾙ: " & bpl_lvl)
            If InStr(1, Bpl_syu, "既製品") <> 0 Then
                ' One ready-made base per column, so the count is the multiplier rounded to a
                ' whole number.
                Dim ks As String = Format(Val(bai), "0")
                Call Output_Line("  " & FixStr("柱脚", 6) & "  " & FixStr("既製品", 12) & ":" & FixStr(Bpl_kisei_kom & " " & Bpl_kisei_te1, 18) & "   [" & FixStr(Bpl_kisei_te2, 10) & "]" & " * " & RSet(bai, 4) & " ＝" & RSet(ks, 10) & " か所")
                Call Col_Post(i_z1, i_z2, "その他", Bpl_kisei_kom, "", Bpl_kisei_te1, Bpl_kisei_te2, "か所", ks, "0")
            Else
                ' List sizes are in mm and are divided by 1000 for Col_Plate. Parts whose
                ' thickness or sizes are blank or zero are silently skipped there, so absent ribs
                ' print nothing.
                Call Col_Plate(i_z1, i_z2, "柱脚", "B.PL", Bpl_PL_t, Bpl_PL_zai, Val(Bpl_PL_x) / 1000, Val(Bpl_PL_y) / 1000, 1, Mekki_gokei_sw, Mekki_gokei)
                ' One anchor plate is taken per anchor bolt.
                Call Col_Plate(i_z1, i_z2, "", "ｱﾝｶｰPL", Bpl_apl_t, Bpl_apl_zai, Val(Bpl_apl_x) / 1000, Val(Bpl_apl_y) / 1000, Val(Bpl_ank_n), Mekki_gokei_sw, Mekki_gokei)
                Call Col_Plate(i_z1, i_z2, "", "Rib.PL", Bpl_rib_plt0, Bpl_rib_zai0, Val(Bpl_rib_pw0) / 1000, Val(Bpl_rib_ph0) / 1000, Val(Bpl_rib_n0), Mekki_gokei_sw, Mekki_gokei)
                Call Col_Plate(i_z1, i_z2, "", "Rib.PL", Bpl_rib_plt1, Bpl_rib_zai1, Val(Bpl_rib_pw1) / 1000, Val(Bpl_rib_ph1) / 1000, Val(Bpl_rib_n1), Mekki_gokei_sw, Mekki_gokei)
                If VB.Len(Trim(Bpl_ank_kei)) > 0 And Val(Bpl_ank_n) > 0 Then
                    Dim a_zai As String = Bpl_ank_zai
                    Set_Zaisyu_s("ｱﾝｶｰﾎﾞﾙﾄ", a_zai)
                    ' Bolts per column times the multiplier, as a whole number.
                    Dim a_sur As String = Format(Val(Bpl_ank_n) * Val(bai), "0")
                    Call Output_Line("  " & FixStr(" ", 6) & "  " & FixStr("ｱﾝｶｰﾎﾞﾙﾄ", 12) & ":" & FixStr(Bpl_ank_kei & " L=" & Bpl_ank_l, 18) & "   [" & FixStr(a_zai, 10) & "]" &
                                     "   " & RSet(Bpl_ank_n, 7) & FixStr(" ", 14) & " * " & RSet(bai, 4) & " ＝" & RSet(a_sur, 10) & " 本")
                    Call Col_Post(i_z1, i_z2, "ﾎﾞﾙﾄ", "ｱﾝｶｰﾎﾞﾙﾄ", a_zai, Bpl_ank_kei, "L=" & Bpl_ank_l, "本", a_sur, "0")
                End If
            End If
        End If

        '   柱継手 (list fields as for beams: 4-7 flange bolts, 8-15 flange plates, 16-19 web bolts, 20-23 web plate)
        If VB.Len(Trim(jnt_nam)) > 0 Then
            ' The number of flange splice plate sets follows the lower X section: one for a T,
            ' four for a box or pipe, and two otherwise.
            Dim Fl_n As Integer = 2
            If InStr(1, Col_Ste_kzx(0), "T-") <> 0 Then Fl_n = 1
            If InStr(1, Col_Ste_kzx(0), "□-") <> 0 Or InStr(1, Col_Ste_kzx(0), "○-") <> 0 Then Fl_n = 4
            Call Output_Line(Fuk_Line)
            Call Output_Line("  [ " & jnt_nam & " ]  ﾚﾍﾞﾙ: " & jnt_lvl)
            ' jnt_var is filled here because the same non-blank joint name passed the list check
            ' earlier.
            Dim Fo_zai As String = CStr(jnt_var(11)) : Dim Fi_zai As String = CStr(jnt_var(15)) : Dim W_zai As String = CStr(jnt_var(23))
            ' A blank outer plate material falls back to the column flange material. A blank inner
            ' one follows the outer, and a blank web plate uses the column web material.
            If VB.Len(Trim(Fo_zai)) <= 0 Then Fo_zai = Col_Ste_zfx(0)
            If VB.Len(Trim(Fi_zai)) <= 0 Then Fi_zai = Fo_zai
            If VB.Len(Trim(W_zai)) <= 0 Then W_zai = Col_Ste_zwx(0)
            Call Col_Plate(i_z1, i_z2, "継手", "継手(F)", CStr(jnt_var(8)), Fo_zai, Val(jnt_var(9)) / 1000, Val(jnt_var(10)) / 1000, Fl_n, Mekki_gokei_sw, Mekki_gokei)
            ' Inner flange plates are twice the flange count, one on each side of the web.
            Call Col_Plate(i_z1, i_z2, "", "継手(F)", CStr(jnt_var(12)), Fi_zai, Val(jnt_var(13)) / 1000, Val(jnt_var(14)) / 1000, Fl_n * 2, Mekki_gokei_sw, Mekki_gokei)
            ' Two web splice plates, one each side of the web.
            Call Col_Plate(i_z1, i_z2, "", "継手(W)", CStr(jnt_var(20)), W_zai, Val(jnt_var(21)) / 1000, Val(jnt_var(22)) / 1000, 2, Mekki_gokei_sw, Mekki_gokei)
            ' Bolt grip: outer + inner plate + flange, and web plate × 2 + web.
            Call Col_Bolt(i_z1, i_z2, "継手(F)", CStr(jnt_var(4)), CStr(jnt_var(5)), CStr(jnt_var(6)), CInt(Val(jnt_var(7))), jnt_var(8) & "+" & jnt_var(12) & "+" & CStr(Koz_tf * 1000), Mekki_gokei_sw)
            Call Col_Bolt(i_z1, i_z2, "継手(W)", CStr(jnt_var(16)), CStr(jnt_var(17)), CStr(jnt_var(18)), CInt(Val(jnt_var(19))), jnt_var(20) & "+" & jnt_var(20) & "+" & CStr(Koz_tw * 1000), Mekki_gokei_sw)
        End If

        '   仕口 (connection plate and its bolts; 裏ｽﾁﾌﾅ拾う adds the stiffener inside the column)
        For i = 0 To 1
            ' Nothing means the side has no connection (blank, なし or 剛接) or was not filled by the
            ' list search.
            If sig_var(i) Is Nothing Then Continue For
            Dim v() As Object = sig_var(i)
            ' Fields 4 to 21 of the matching list line are read, with mm sizes divided by 1000.
            Dim Gpl_typ As String = CStr(v(4)) : Dim Gpl_e As Double = Val(v(5)) / 1000
            Dim Gpl_t As String = CStr(v(6)) : Dim Gpl_zai As String = CStr(v(7))
            Dim Gb_size As String = CStr(v(10)) : Dim Gb_n As Integer = CInt(Val(v(11)))
            Dim Gb_ni As Integer = CInt(Val(v(12))) : Dim Gb_p1 As Double = Val(v(13)) / 1000 : Dim Gb_p2 As Double = Val(v(14)) / 1000
            Dim Gb_nj As Integer = CInt(Val(v(15))) : Dim Gb_e1 As Double = Val(v(16)) / 1000 : Dim Gb_e2 As Double = Val(v(17)) / 1000
            Dim Gpl_L As Double = Val(v(20)) / 1000 : Dim Gpl_B As Double = Val(v(21)) / 1000
            Call Set_Gpl_Data(Gpl_typ, Gb_size, Gb_n, Gpl_e, Gb_ni, Gb_p1, Gb_p2, Gb_nj, Gb_e1, Gb_e2, Gpl_L, Gpl_B)
            ' A blank plate material uses Steel_pl_zai.
            If VB.Len(Trim(Gpl_zai)) <= 0 Then Gpl_zai = Steel_pl_zai
            Call Output_Line(Fuk_Line)
            Call Output_Line("  [ " & sig_nam(i) & " ]  " & crs_Bu(i))
            ' A 挟み connection has a plate on each side, so two pieces are taken.
            Call Col_Plate(i_z1, i_z2, IIf(i = 0, "ｉ側", "ｊ側"), "仕口(Gpl)", Gpl_t, Gpl_zai, Gpl_L, Gpl_B, IIf(Gpl_typ = "挟み", 2, 1), Mekki_gokei_sw, Mekki_gokei)
            If InStr(1, sig_schifuna(i), "拾う") <> 0 Then
                Dim In_B As Double = 0 : Dim In_H As Double = 0
                ' The stiffener takes the inner width and height of the lower X section.
                Call Calc_Koz_Internal_Dimensions(Col_Ste_kzx(0), In_B, In_H, err_string)
                Call Col_Plate(i_z1, i_z2, "", "裏ｽﾁﾌﾅ", Gpl_t, Gpl_zai, In_B, In_H, 1, Mekki_gokei_sw, Mekki_gokei)
            End If
            Dim b_n As Integer = Gb_n : Dim b_sum As String = Gpl_t & "+" & Gpl_t
            ' A 挟み connection doubles the bolt count, and its grip becomes three plate
            ' thicknesses.
            If Gpl_typ = "挟み" Then b_n = Gb_n * 2 : b_sum = Gpl_t & "+" & Gpl_t & "+" & Gpl_t
            Call Col_Bolt(i_z1, i_z2, "仕口(Gpl)", CStr(v(8)), CStr(v(9)), Gb_size, b_n, b_sum, Mekki_gokei_sw)
        Next i

        '   ﾊﾟﾈﾙｿﾞｰﾝ (beam brackets by length; diaphragm plates X × Y, two pieces for 内ﾀﾞｲﾔ of an H column)
        Dim Pan_first As Boolean = True
        ' Rows 0 to Pan_count inclusive are scanned. A row with neither a section nor a plate
        ' thickness is skipped.
        For i = 0 To Pan_count
            If VB.Len(Trim(Pan_boz(i))) <= 0 And Val(Pan_plt(i)) <= 0 Then Continue For
            ' The separator is printed once, before the first used row only.
            If Pan_first Then Call Output_Line(Fuk_Line) : Pan_first = False
            ' A bracket needs both a section and a positive length in mm.
            If VB.Len(Trim(Pan_boz(i))) > 0 And Val(Pan_lll(i)) > 0 Then
                Dim b_dsp As String = "" : Dim bh, bb, btw, btf As Double
                Call Calc_Koz_Section(Pan_boz(i), b_dsp, bh, bb, btw, btf, err_string)
                Dim b_syu As String = Col_Koz_Syu(b_dsp)
                If VB.Len(b_syu) <= 0 Then Call Col_Err("err: 適応外の鋼材です。◆区分:" & no & "  符号:" & fug & "  部材:" & Pan_boz(i)) : Exit Sub
                Dim b_zai As String = Pan_syu(i)
                Set_Zaisyu_s(b_syu, b_zai)
                Dim b_L As Double = Val(Pan_lll(i)) / 1000
                Dim suryom As String = Format(b_L * Val(bai), "0.000")
                tanka = 0 : Call Get_Kouzai_ton(b_syu, Pan_boz(i), b_zai, tanka)
                ' The bracket weight joins the plating total the same way as the column pieces.
                If Mekki_gokei_sw Then Mekki_gokei += Math.Round(Val(suryom) * tanka, 3)
                Call Output_Line("  " & FixStr(Pan_hou(i) & " " & Pan_gfu(i), 6) & "  " & FixStr("ﾌﾞﾗｹｯﾄ", 12) & ":" & FixStr(Pan_boz(i), 18) & "   [" & FixStr(b_zai, 10) & "]" &
                                 "   " & RSet(Format(b_L, "0.000"), 7) & "  " & FixStr(" ", 17) & " * " & RSet(bai, 4) & " ＝" & RSet(suryom, 10) & " m ")
                Call Col_Post(i_z1, i_z2, b_syu, b_syu, b_zai, Pan_boz(i), "", "m", suryom, "3")
            End If
            If Val(Pan_plt(i)) > 0 Then
                Dim d_zai As String = Pan_psy(i)
                Set_Zaisyu_s("鋼板", d_zai)
                Dim d_n As Integer = 1
                ' The 内 diaphragm is doubled only on H, SH or BH lower sections, relying on the
                ' Koz_dsp reset above.
                If InStr(1, Pan_typ(i), "内") <> 0 And (Koz_dsp = "H-" Or Koz_dsp = "SH-" Or Koz_dsp = "BH-") Then d_n = 2
                Call Col_Plate(i_z1, i_z2, Pan_hou(i), Pan_typ(i), Pan_plt(i), d_zai, Val(Pan_p_x(i)) / 1000, Val(Pan_p_y(i)) / 1000, d_n, Mekki_gokei_sw, Mekki_gokei)
            End If
        Next i

        '   めっき (the weight of every piece above, posted as one item)
        If Mekki_gokei_sw And Mekki_gokei <> 0 Then
            Dim mk() As String = Col_Split(col_Mekki_Kom)
            Call Output_Line(Fuk_Line)
            ' The total is printed without length or multiplier, since bai was already applied to
            ' each summed piece.
            Call Output_Line("  " & FixStr(" ", 6) & "  " & FixStr("柱", 12) & ":" & FixStr(mk(0), 18) & "   [" & FixStr(mk(1), 10) & "]" & FixStr(" ", 33) & " ＝" & RSet(Format(Mekki_gokei, "0.000"), 10) & " " & mk(3))
            Call Col_Post(i_z1, i_z2, "その他", mk(0), "", mk(1), mk(2), mk(3), Format(Mekki_gokei, "0.000"), "3")
        End If

        '   特記項目 (hand-calculated lines, posted with their own result and digits)
        Dim Tkei_first As Boolean = True
        For i = 0 To Tkei_count
            ' A row needs an item name to count.
            If VB.Len(Trim(Tkei_kou(i))) <= 0 Then Continue For
            If Tkei_first Then Call Output_Line(Top_Line) : Tkei_first = False
            ' A blank kind is filled from Set_Zaisyu_s for the item, and it is written back into
            ' Tkei_syu(i) only when that result is non-blank.
            If VB.Len(Trim(Tkei_syu(i))) <= 0 Then
                Dim Tkei_zai As String = ""
                Set_Zaisyu_s(Tkei_kou(i), Tkei_zai)
                If VB.Len(Trim(Tkei_zai)) > 0 Then Tkei_syu(i) = Tkei_zai
            End If
            end_sp = "　" & " " & FixStr(Tkei_kou(i), 8) & " " & FixStr(Tkei_syu(i), 8) & " " & FixStr(Tkei_te1(i), 16) & " " & FixStr(Tkei_te2(i), 10) & " " & FixStr(Tkei_sik(i), 40) &
                     "=" & RSet(Tkei_kek(i), 10) & " *" & RSet(bai, 3) & "=" & RSet(Tkei_keb(i), 10) & " " & FixStr(Tkei_tan(i), 4) & " " & Tkei_kai(i)
            Call Output_Line(end_sp)
            ' Unlike Col_Post, these rows post their own class Tkei_kbn(i), their own result
            ' Tkei_keb(i) and their own digits Tkei_ket(i).
            For k As Integer = i_z1 To i_z2
                Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Col_G_b, Tkei_kbn(i), "鉄骨", Tkei_kou(i), Tkei_syu(i), Tkei_te1(i), Tkei_te2(i), Tkei_tan(i), Tkei_keb(i), Tkei_ket(i), "")
            Next k
        Next i
    End Sub

    ''' <summary>Writes one error line to file 111 and the error list.</summary>
    Private Sub Col_Err(ByVal msg As String)
        ' err_string keeps the last message, so it can still be seen after the early Exit Sub in
        ' S_Col.
        err_string = msg
        ' File number 111 must already be open for output when a check fails.
        PrintLine(111, err_string)
        ' Add returns the new row's index, and selecting it scrolls the list to the newest error.
        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
    End Sub

    ''' <summary>Posts one quantity to every floor from i_z1 to i_z2, under the column's 部位.</summary>
    Private Sub Col_Post(ByVal i_z1 As Integer, ByVal i_z2 As Integer, ByVal mas As String, ByVal kou As String, ByVal zai As String, ByVal te1 As String, ByVal te2 As String, ByVal tan As String, ByVal kek As String, ByVal ket As String)
        ' One identical posting per floor in range. A three-floor column therefore records the
        ' full quantity three times, once under each floor name.
        For k As Integer = i_z1 To i_z2
            Call Out_sBui_Syuukei(rc_vol_Z_nam(k), Col_G_b, mas, "鉄骨", kou, zai, te1, te2, tan, kek, ket, "")
        Next k
    End Sub

    ''' <summary>The mas_koz_name of a section prefix as Calc_Koz_Section returns it; blank when it
    ''' has none.</summary>
    Private Function Col_Koz_Syu(ByVal koz_dsp As String) As String
        ' The order of this array must match mas_koz_name. For example, "BH-" at index 10 returns
        ' mas_koz_name(10).
        Dim pre() As String = {"H-", "CT-", "L-", "[-", "I-", "FB-", "M-", "C-", "SH-", "ST-", "BH-", "BT-", "□-", "○-"}
        ' Matching is exact, so a prefix written differently from this list returns blank.
        Dim k As Integer = Array.IndexOf(pre, koz_dsp)
        If k < 0 Then Return ""
        Return mas_koz_name(k)
    End Function

    ''' <summary>Splits a ___-joined item (項目___摘要1___摘要2___単位) into four parts.</summary>
    Private Function Col_Split(ByVal s As String) As String()
        ' Appending "" makes a Nothing input split like an empty string.
        Dim r() As String = Split(s & "", "___")
        ' Pads a short item to four parts, and drops any part past the fourth.
        ReDim Preserve r(3)
        For k As Integer = 0 To 3
            If r(k) Is Nothing Then r(k) = ""
        Next k
        Return r
    End Function

    ''' <summary>Finds a name in column 1 of a list file (Ste_Jnt_Lst, Ste_Pin_Lst) and returns its
    ''' fields.</summary>
    Private Function Col_List_Find(ByVal file_n As String, ByVal nam As String, ByRef var As Object) As Boolean
        Col_List_Find = False
        ' Dir returns an empty string for a missing file, so the search fails without opening
        ' anything.
        If VB.Len(Dir(file_n, vbNormal)) <= 0 Then Exit Function
        If FileLen(file_n) <= 0 Then Exit Function
        ' File number 201 is opened and closed within this call and must not be in use elsewhere
        ' at that moment.
        FileOpen(201, file_n, OpenMode.Input)
        Dim n As Short = 30
        Do Until EOF(201)
            Dim lin As String = LineInput(201)
            ' A fresh 31-slot array is made for every line, so the array handed back belongs only
            ' to the matching line.
            Dim v(n) As Object
            Call Line_Analysis_IO(lin, v, n)
            ' Only field 1 is compared, against the trimmed name. With no match, var is left
            ' untouched, so the caller's Nothing stays.
            If v(1) = Trim(nam) Then var = v : Col_List_Find = True : Exit Do
        Loop
        FileClose(201)
    End Function

    ''' <summary>Prints and posts a plate: L × B (m) × pieces × bai in m2, with its weight.</summary>
    Private Sub Col_Plate(ByVal i_z1 As Integer, ByVal i_z2 As Integer, ByVal pos As String, ByVal nam As String, ByVal t As String, ByVal zai As String, ByVal L As Double, ByVal B As Double, ByVal n As Integer, ByVal Mekki_sw As Boolean, ByRef Mekki_gokei As Double)
        ' A blank thickness, a non-positive size or a non-positive count prints and posts nothing.
        If VB.Len(Trim(t)) <= 0 Or L <= 0 Or B <= 0 Or n <= 0 Then Exit Sub
        Set_Zaisyu_s("鋼板", zai)
        ' Area in m2 is L × B × pieces × multiplier. For example, 0.500 × 0.400 × 2 × 3 gives
        ' "1.200".
        Dim sur As String = Format(L * B * n * Val(bai), "0.000")
        ' The weight rate is looked up as plate "PL-" plus the thickness.
        Dim tanka As Double = 0 : Call Get_Kouzai_ton("鋼板", "PL-" & t, zai, tanka)
        If Mekki_sw Then Mekki_gokei += Math.Round(Val(sur) * tanka, 3)
        Call Output_Line("  " & FixStr(pos, 6) & "  " & FixStr(nam, 12) & ":" & FixStr("PL-" & t, 18) & "   [" & FixStr(zai, 10) & "]" &
                         "   " & RSet(Format(L, "0.000"), 7) & " * " & RSet(Format(B, "0.000"), 6) & " * " & RSet(CStr(n), 2) & "     * " & RSet(bai, 4) & " ＝" & RSet(sur, 10) & " m2" &
                         " (" & RSet(sur, 7) & " *" & RSet(Format(tanka, "0.000"), 6) & "  ＝" & RSet(Format(Val(sur) * tanka, "0.000"), 7) & " " & els_mekki_tan)
        Call Col_Post(i_z1, i_z2, "鋼板", "鋼板", zai, "PL-" & t, "", "m2", sur, "3")
    End Sub

    ''' <summary>Prints and posts high-strength bolts: count × bai sets, length from the grip.</summary>
    Private Sub Col_Bolt(ByVal i_z1 As Integer, ByVal i_z2 As Integer, ByVal nam As String, ByVal syu As String, ByVal zai As String, ByVal size As String, ByVal n As Integer, ByVal grip As String, ByVal Mekki_sw As Boolean)
        ' A blank size or a count of zero or less takes no bolts.
        If VB.Len(Trim(size)) <= 0 Or n <= 0 Then Exit Sub
        ' The default material is used only when the list gives none.
        If VB.Len(Trim(zai)) <= 0 Then Set_Zaisyu_s(syu, zai)
        ' When the column is plated, Bolt_def_mekki replaces any material whenever it is set.
        If Mekki_sw And VB.Len(Trim(Bolt_def_mekki)) > 0 Then zai = Bolt_def_mekki
        Dim b_L As Double = 0
        ' err_string is cleared before Calc_Bolt_Length is called.
        err_string = ""
        Call Calc_Bolt_Length(syu, size, zai, grip, b_L, err_string)
        ' Sets per column times the multiplier, as a whole number; the length is posted separately
        ' as "L=" text.
        Dim sur As String = Format(n * Val(bai), "0")
        Call Output_Line("  " & FixStr(" ", 6) & "  " & FixStr(nam, 12) & ":" & FixStr(syu & " " & size & " L=" & Format(b_L, "0"), 18) & "   [" & FixStr(zai, 10) & "]" &
                         "   " & RSet(CStr(n), 7) & FixStr(" ", 14) & " * " & RSet(bai, 4) & " ＝" & RSet(sur, 10) & " 組")
        Call Col_Post(i_z1, i_z2, "ﾎﾞﾙﾄ", syu, zai, size, "L=" & Format(b_L, "0"), "組", sur, "0")
    End Sub
End Module
