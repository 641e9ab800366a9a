' Writes a fixed-order text dump of steel member definitions: columns, column bases, beams,
' joints, connections and erection pieces. Each section reads one list file under Data_Dir and
' prints it through Output_Line. A missing or empty list file skips its whole section. File number
' 1 is reused, so each section closes it before the next one opens it. The first three sections
' run a *_Ele_Development routine on their file, keep only lines holding the member-code text, and
' print from form-level fields loaded by a *_Ele_Get call; the last three print straight from the
' parsed Ste_Buf slots. A section's title and headings print once, just before its first record,
' and the dump closes with a double rule and a tab line written to file number 101.
Partial Public Class Form_Operation_execution
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The last step writes with PrintLine to file number 101, so that file number must already be
    ''' open when this runs, or that call raises an error after every section has been printed.
    ''' </summary>
    Private Sub Output_S_Elemento()
        ' Shared by all six sections as a "heading not yet printed" flag. It is set True before
        ' each loop and cleared after the first record prints the heading block.
        Dim Col_Lst_flg As Boolean
        Dim G_b As Boolean
        Dim buf As String
        Dim Input_adr As String
        Dim Name_buf As String
        ' Filled by Line_Analysis_IO. Its Object elements are concatenated and passed to RSet,
        ' which relies on implicit conversion to String.
        Dim Ste_Buf() As Object
        Dim Wtemp As String
        ' Both start as empty strings and are only passed on, to Col_Ele_Get and Gir_Ele_Get.
        Dim jdgi_path As String
        Dim pcj_path As String
        ' Holds the second rib plate text of a column base, which prints on its own continuation
        ' line under the record.
        Dim rib_title As String
        ' Zai_wk builds one column cell at a time; Zai_wk1 to Zai_wk4 hold the pieces of
        ' Bpl_std_nam after it is split on "___".
        Dim Zai_wk As String
        Dim Zai_wk1 As String
        Dim Zai_wk2 As String
        Dim Zai_wk3 As String
        Dim Zai_wk4 As String
        '
        '
        '**************************
        '出力ﾀｲﾄﾙｾｯﾄ
        '**************************
        hiroi_Kbn_nam = "S部材定義"
        ' These two form-level fields are set before any Output_Line call in this method.
        Output_Titl = "ﾃﾞｰﾀﾀﾞﾝﾌﾟ"
        '
        buf = ""
        Input_adr = ""
        ' ReDim with upper bound 30 gives 31 slots, indices 0 to 30. The highest slot read in this
        ' method is 23, in the joint section.
        Dim IB_Num As Short = 30                                                        '処理IB数=30
        ReDim Ste_Buf(IB_Num)
        Name_buf = ""
        Wtemp = ""
        jdgi_path = ""
        pcj_path = ""
        '
        rib_title = "   "
        '
        '
        '**************************
        '柱部材定義データ出力
        '**************************
        Input_adr = Data_Dir & "\" & Col_Ele_Lst_path
        '
        If Len(Dir(Input_adr, FileAttribute.Normal)) <= 0 Then GoTo Jmp_loop2          'Ex No.1 Add
        ' Dir returns an empty string when no normal file matches, so together with this
        ' zero-length test, a missing or empty list jumps to Jmp_loop2. That jump bypasses
        ' FileOpen, FileClose and the temp-file cleanup for this section.
        If FileLen(Input_adr) <= 0 Then GoTo Jmp_loop2                                  'Ex No.1 Add
        '
        '************************
        '柱部材データ展開
        '************************
        Col_Ele_Development(Input_adr)
        '
        FileOpen(1, Input_adr, OpenMode.Input)
        ' Re-armed so this section's heading prints once, on its first accepted record.
        Col_Lst_flg = True
        '
        Do While Not EOF(1)
            '
            Wtemp = LineInput(1)
            ' Lines without the member-code text never reach the heading block, so a file with no
            ' such line prints only the blank closing line for this section.
            If InStr(1, Wtemp, "部材符号") = 0 Then GoTo Jmp1_loop2                      '部材符号が現れて初めて確定
            '
            ReDim Ste_Buf(IB_Num)
            Call Line_Analysis_IO(Wtemp, Ste_Buf, IB_Num)                               'Line_Analysisの変更
            ' Only Ste_Buf(0) is passed on. The row below is printed from the form-level Col_*
            ' fields, not from Ste_Buf.
            Call Col_Ele_Get(Ste_Buf(0), jdgi_path, pcj_path)
            '
            If Col_Lst_flg = True Then
                Call Output_Line(Dbl_Line)
                buf = " ■柱部材定義　　　" '柱頭定着部は別途記述
                ' The "unless noted" prefix is added only when at least one default steel material
                ' is non-blank; each non-blank default then adds its own bracketed note.
                If Len(Trim(Steel_kat_zai)) > 0 Or Len(Trim(Steel_box_zai)) > 0 Or Len(Trim(Steel_pip_zai)) > 0 Then buf = buf + "※特記無き限り,"
                If Len(Trim(Steel_kat_zai)) > 0 Then buf = buf + "　形鋼は[" + Trim(Steel_kat_zai) + "]"
                If Len(Trim(Steel_box_zai)) > 0 Then buf = buf + "  角形鋼管は[" + Trim(Steel_box_zai) + "]"
                If Len(Trim(Steel_pip_zai)) > 0 Then buf = buf + "  鋼管は[" + Trim(Steel_pip_zai) + "]"
                Call Output_Line(buf)
                Call Output_Line(Top_Line)
                ' The padding widths in these heading pieces are meant to line up with the FixStr
                ' widths used in the data rows below.
                buf = "   部材符号" + FixStr(" ", 5)
                buf = buf + "断面(X)" + FixStr(" ", 16)
                buf = buf + "材種" + FixStr(" ", 15)
                buf = buf + "断面(Y)" + FixStr(" ", 16)
                buf = buf + "材種" + FixStr(" ", 17)
                buf = buf + "柱脚"
                Call Output_Line(buf)
                Call Output_Line(Top_Line)
                Col_Lst_flg = False
            End If
            '
            If Trim(Col_Koz) = "RC" Then GoTo Jmp1_loop2
            '
            buf = " ・" + FixStr(Col_Bfu, 10)
            ' Only index 0 of the Col_Ste_* arrays is printed, for both the X and the Y section.
            buf = buf + FixStr(Col_Ste_kzx(0), 19)
            If Len(Trim(Col_Ste_zfx(0))) > 0 Or Len(Trim(Col_Ste_zwx(0))) > 0 Then
                ' The flange/web material pair is shown when either one is non-blank.
                buf = buf + " [" + FixStr(Col_Ste_zfx(0), 7) + "/" + FixStr(Col_Ste_zwx(0), 7) + "]"
            Else
                ' This filler has the same character count as the bracketed pair (2+7+1+7+1 = 18
                ' with FixStr width 7), so the Y columns keep their place.
                buf = buf + "  " + FixStr(" ", 7) + " " + FixStr(" ", 7) + " "
            End If
            buf = buf + FixStr(" ", 5)
            buf = buf + FixStr(Col_Ste_kzy(0), 19)
            If Len(Trim(Col_Ste_zfy(0))) > 0 Or Len(Trim(Col_Ste_zwy(0))) > 0 Then
                buf = buf + " [" + FixStr(Col_Ste_zfy(0), 7) + "/" + FixStr(Col_Ste_zwy(0), 7) + "]"
            Else
                buf = buf + "  " + FixStr(" ", 7) + " " + FixStr(" ", 7) + " "
            End If
            buf = buf + FixStr(" ", 10)
            ' Col_Bpl_nam is appended unpadded as the last field of the row.
            buf = buf + Col_Bpl_nam
            Call Output_Line(buf)
            '
Jmp1_loop2:
        Loop                                                                            '!ファイルの終わり
        '
        buf = "　"
        ' A full-width space line closes the section; it prints even when no record was accepted.
        Call Output_Line(buf)
        '
        FileClose(1)
        '
        Name_buf = Data_Dir & "\Temp\Col_Ele_*.tmp"
        ' Kill with a wildcard removes every matching .tmp file in Data_Dir\Temp. The Dir check
        ' comes first because Kill raises an error when nothing matches.
        If Len(Dir(Name_buf, FileAttribute.Normal)) > 0 Then Kill(Name_buf)
        '
Jmp_loop2:
        '
        '**************************
        '柱脚部材定義データ出力
        '**************************
        Input_adr = Data_Dir & "\" & Bpl_Ele_Lst_path
        ' Same missing-or-empty skip as for the column list, here jumping past the whole
        ' column-base section.
        If Len(Dir(Input_adr, FileAttribute.Normal)) <= 0 Then GoTo Jmp_loop3          'Ex No.1 Add
        If FileLen(Input_adr) <= 0 Then GoTo Jmp_loop3                                  'Ex No.1 Add
        '
        '************************
        '柱脚部材データ展開
        '************************
        Bpl_Ele_Development(Input_adr)
        '
        FileOpen(1, Input_adr, OpenMode.Input)
        Col_Lst_flg = True
        '
        Do While Not EOF(1)
            '
            Wtemp = LineInput(1)
            If InStr(1, Wtemp, "部材符号") = 0 Then GoTo Jmp2_loop3                      '部材符号が現れて初めて確定
            '
            ReDim Ste_Buf(IB_Num)
            Call Line_Analysis_IO(Wtemp, Ste_Buf, IB_Num)                               'Line_Analysisの変更
            ' Unlike the column and beam calls, Bpl_Ele_Get takes only the member key; the row is
            ' printed from the Bpl_* fields.
            Call Bpl_Ele_Get(Ste_Buf(0))                                                '柱脚部材を呼び出す
            '
            rib_title = ""
            If Col_Lst_flg = True Then
                Call Output_Line(Dbl_Line)
                buf = " ■柱脚定義　　　"
                ' The heading note mentions only those of the plate and anchor-bolt defaults that
                ' are non-blank.
                If Len(Trim(Steel_pl_zai)) > 0 Or Len(Trim(Steel_ank_zai)) > 0 Then buf = buf + "※特記無き限り,"
                If Len(Trim(Steel_pl_zai)) > 0 Then buf = buf + "　鋼板は[" + Trim(Steel_pl_zai) + "]"
                If Len(Trim(Steel_ank_zai)) > 0 Then buf = buf + "  ｱﾝｶｰﾎﾞﾙﾄは[" + Trim(Steel_ank_zai) + "]"
                Call Output_Line(buf)
                Call Output_Line(Top_Line)
                buf = "   柱脚符号" + FixStr(" ", 5)
                buf = buf + "B.PL" + FixStr(" ", 30)
                buf = buf + "ｱﾝｶｰﾎﾞﾙﾄ" + FixStr(" ", 15)
                buf = buf + "ｱﾝｶｰ.PL" + FixStr(" ", 17)
                buf = buf + "Rib.PL" + FixStr(" ", 21)
                buf = buf + "ｽﾀｯﾄﾞﾎﾞﾙﾄ"
                Call Output_Line(buf)
                Call Output_Line(Top_Line)
                Col_Lst_flg = False
            End If
            '
            buf = " ・" + FixStr(Bpl_Bfu, 10)
            '
            If InStr(1, Bpl_syu, "既製品") <> 0 Then
                ' When Bpl_syu contains the ready-made-product text, the four Bpl_kisei_* fields
                ' replace the five built columns. " H=" is added only when Bpl_kisei_atu is
                ' non-blank.
                buf = buf + " " + Bpl_kisei_kom
                buf = buf + " " + Bpl_kisei_te1
                buf = buf + " " + Bpl_kisei_te2
                If Len(Trim(Bpl_kisei_atu)) > 0 Then buf = buf + " H=" + Bpl_kisei_atu
            Else
                '
                '
                Zai_wk = ""
                If Len(Trim(Bpl_PL_t)) > 0 Then
                    ' RSet right-aligns into a fixed width and keeps only the leftmost characters
                    ' when the text is longer. With t="25", x="450", y="450" the cell is "PL-25
                    ' 450*450".
                    Zai_wk = "PL-" + RSet(Bpl_PL_t, 2) + " " + RSet(Bpl_PL_x, 3) + "*" + RSet(Bpl_PL_y, 3)
                    ' The material bracket is tested with untrimmed Len, unlike the trimmed test
                    ' on the thickness above.
                    If Len(Bpl_PL_zai) > 0 Then Zai_wk = Zai_wk + " [" + Bpl_PL_zai + "]"
                Else
                    ' A blank thickness leaves a single space, which FixStr then widens to the
                    ' 35-wide column.
                    Zai_wk = " "
                End If
                buf = buf + " " + FixStr(Zai_wk, 35)
                '
                Zai_wk = ""
                If Len(Trim(Bpl_ank_n)) > 0 Then
                    ' With n="4", kei="24", l="600" the cell is " 4- 24 L= 600"; RSet adds the
                    ' leading spaces.
                    Zai_wk = RSet(Bpl_ank_n, 2) + "-" + RSet(Bpl_ank_kei, 3) + " L=" + RSet(Bpl_ank_l, 4)
                    If Len(Bpl_ank_zai) > 0 Then Zai_wk = Zai_wk + " [" + Bpl_ank_zai + "]"
                Else
                    Zai_wk = " "
                End If
                ' This cell has no separator in front of it, unlike the other cells in the row.
                buf = buf + FixStr(Zai_wk, 22)
                '
                Zai_wk = ""
                If Len(Trim(Bpl_apl_t)) > 0 Then
                    Zai_wk = "PL-" + RSet(Bpl_apl_t, 2) + " " + RSet(Bpl_apl_x, 3) + "*" + RSet(Bpl_apl_y, 3)
                    If Len(Bpl_apl_zai) > 0 Then Zai_wk = Zai_wk + " [" + Bpl_apl_zai + "]"
                Else
                    Zai_wk = " "
                End If
                buf = buf + "  " + FixStr(Zai_wk, 21)
                '
                Zai_wk = ""
                Zai_wk1 = ""
                If Len(Trim(Bpl_rib_plt0)) > 0 Then
                    ' The first rib set, with suffix 0, goes into the row.
                    Zai_wk = RSet(Bpl_rib_n0, 2) + "*PL-" + RSet(Bpl_rib_plt0, 2) + " " + RSet(Bpl_rib_pw0, 3) + "*" + RSet(Bpl_rib_ph0, 3)
                    If Len(Bpl_rib_zai0) > 0 Then Zai_wk = Zai_wk + " [" + Bpl_rib_zai0 + "]"
                Else
                    Zai_wk = " "
                End If
                If Len(Trim(Bpl_rib_plt1)) > 0 Then
                    ' The second rib set, with suffix 1, goes into rib_title and is printed on the
                    ' continuation line after the row.
                    rib_title = RSet(Bpl_rib_n1, 2) + "*PL-" + RSet(Bpl_rib_plt1, 2) + " " + RSet(Bpl_rib_pw1, 3) + "*" + RSet(Bpl_rib_ph1, 3)
                    If Len(Bpl_rib_zai1) > 0 Then rib_title = rib_title + " [" + Bpl_rib_zai1 + "]"
                End If
                buf = buf + "  " + FixStr(Zai_wk, 25)                                    'Ex No.1
                '
                Zai_wk = ""
                Zai_wk1 = ""
                Zai_wk2 = ""
                Zai_wk3 = ""
                Zai_wk4 = ""
                ' Splits on "___". For "A___B___C___D", Zai_wk2 becomes "A", Zai_wk3 becomes "B"
                ' and Zai_wk4 becomes "C"; with fewer separators the later pieces stay empty.
                If InStr(1, Bpl_std_nam, "___") <> 0 Then
                    Zai_wk2 = Mid(Bpl_std_nam, 1, InStr(1, Bpl_std_nam, "___") - 1)
                    Zai_wk1 = Mid(Bpl_std_nam, InStr(1, Bpl_std_nam, "___") + 3)
                    If InStr(1, Zai_wk1, "___") <> 0 Then
                        Zai_wk3 = Mid(Zai_wk1, 1, InStr(1, Zai_wk1, "___") - 1)
                        Zai_wk1 = Mid(Zai_wk1, InStr(1, Zai_wk1, "___") + 3)
                        If InStr(1, Zai_wk1, "___") <> 0 Then
                            Zai_wk4 = Mid(Zai_wk1, 1, InStr(1, Zai_wk1, "___") - 1)
                        End If
                    End If
                End If
                Zai_wk = ""
                Zai_wk = Zai_wk + Zai_wk3
                ' The stud cell is built from Zai_wk3 and Zai_wk4 only. Bpl_std_h is appended with
                ' no space, so Zai_wk3="B", Zai_wk4="C", h="100", n="4" gives "B C100 4本".
                Zai_wk = Zai_wk + " " + Zai_wk4
                If Len(Trim(Bpl_std_h)) > 0 Then Zai_wk = Zai_wk + Bpl_std_h
                If Len(Trim(Bpl_std_n)) > 0 Then Zai_wk = Zai_wk + " " + Bpl_std_n + "本"
                buf = buf + "  " + FixStr(Zai_wk, 20)
                '
            End If
            Call Output_Line(buf)
            '
            If Len(Trim(rib_title)) > 0 Then
                ' The continuation line is indented 96 spaces and carries only the second rib set.
                buf = FixStr(" ", 96) + rib_title
                Call Output_Line(buf)
            End If
            '
Jmp2_loop3:
        Loop                                                                            '!ファイルの終わり
        '
        buf = "　"
        Call Output_Line(buf)
        '
        FileClose(1)
        '
        Name_buf = Data_Dir & "\Temp\Bpl_Ele_*.tmp"
        ' Same guarded wildcard delete as for the columns, here for the Bpl_Ele_*.tmp files.
        If Len(Dir(Name_buf, FileAttribute.Normal)) > 0 Then Kill(Name_buf)
        '
Jmp_loop3:
        '
        '*******************************************
        '梁部材定義データ出力
        '*******************************************
        Input_adr = Data_Dir & "\" & Gir_Ele_Lst_path
        ' A missing or empty beam list skips the beam section, its FileClose and its temp cleanup.
        If Len(Dir(Input_adr, FileAttribute.Normal)) <= 0 Then GoTo Jmp_loop4          'Ex No.1 Add
        If FileLen(Input_adr) <= 0 Then GoTo Jmp_loop4                                  'Ex No.1 Add
        '
        '************************
        '梁部材データ展開
        '************************
        Gir_Ele_Development(Input_adr)
        '
        FileOpen(1, Input_adr, OpenMode.Input)
        Col_Lst_flg = True
        '
        Do While Not EOF(1)
            '
            Wtemp = LineInput(1)
            If InStr(1, Wtemp, "部材符号") = 0 Then GoTo Jmp3_loop4                      '部材符号が現れて初めて確定
            '
            ReDim Ste_Buf(IB_Num)
            Call Line_Analysis_IO(Wtemp, Ste_Buf, IB_Num)                               'Line_Analysisの変更
            ' The beam row below is printed from the form-level Gir_* fields.
            Call Gir_Ele_Get(Ste_Buf(0), jdgi_path, pcj_path, G_b)                      '梁部材を呼び出す
            '
            If Col_Lst_flg = True Then
                Call Output_Line(Dbl_Line)
                buf = " ■梁部材定義　　　"
                ' Same default-material note as the column heading, reading the same Steel_*_zai
                ' fields.
                If Len(Trim(Steel_kat_zai)) > 0 Or Len(Trim(Steel_box_zai)) > 0 Or Len(Trim(Steel_pip_zai)) > 0 Then buf = buf + "※特記無き限り,"
                If Len(Trim(Steel_kat_zai)) > 0 Then buf = buf + "　形鋼は[" + Trim(Steel_kat_zai) + "]"
                If Len(Trim(Steel_box_zai)) > 0 Then buf = buf + "  角形鋼管は[" + Trim(Steel_box_zai) + "]"
                If Len(Trim(Steel_pip_zai)) > 0 Then buf = buf + "  鋼管は[" + Trim(Steel_pip_zai) + "]"
                Call Output_Line(buf)
                Call Output_Line(Top_Line)
                buf = "   部材符号" + FixStr(" ", 3)
                buf = buf + "種別" + FixStr(" ", 3)
                buf = buf + "位置" + FixStr(" ", 11)
                buf = buf + "断面" + FixStr(" ", 18)
                buf = buf + "材種" + FixStr(" ", 15)
                buf = buf + "継手" + FixStr(" ", 15)
                buf = buf + "仕口" + FixStr(" ", 13)
                buf = buf + "ｽﾀｯﾄﾞ"
                Call Output_Line(buf)
                Call Output_Line(Top_Line)
                Col_Lst_flg = False
            End If
            '
            If Trim(Gir_Koz) = "RC" Then GoTo Jmp3_loop4
            '
            buf = " ・" + FixStr(Gir_Bfu, 10)
            ' Each row starts with the member code and Gir_G_b; the RC test just above skips RC
            ' beams after the heading has printed.
            buf = buf + FixStr(Gir_G_b, 6)
            buf = buf + " " + FixStr(Gir_Ste_Ps(0), 14)
            buf = buf + " " + FixStr(Gir_Ste_koz(0), 15)
            If Len(Trim(Gir_Ste_zaf(0))) > 0 Or Len(Trim(Gir_Ste_zaw(0))) > 0 Then
                buf = buf + " [" + FixStr(Gir_Ste_zaf(0), 7) + "/" + FixStr(Gir_Ste_zaw(0), 7) + "]"
            Else
                buf = buf + "  " + FixStr(" ", 7) + " " + FixStr(" ", 7) + " "
            End If
            ' Joint and connection columns each print two entries, indices 0 and 1, joined by "-".
            buf = buf + FixStr(" ", 3) + FixStr(Gir_Ste_jnt(0), 8) + "-" + FixStr(Gir_Ste_jnt(1), 8)
            buf = buf + "  " + FixStr(Gir_Ste_sig(0), 8) + "-" + FixStr(Gir_Ste_sig(1), 8)
            ' The stud column is appended only when Gir_Std_kom is non-blank, so rows without
            ' studs end at the connection column.
            If Len(Trim(Gir_Std_kom)) > 0 Then
                buf = buf + "   " + FixStr(Gir_Std_kom, 8) + "-" + FixStr(Gir_std_h, 5) + " " + FixStr(Gir_std_ret, 1) + "列 @" + FixStr(Gir_std_pic, 4)
            End If
            Call Output_Line(buf)
            '
            If InStr(1, Gir_Ste_Pos, "全断面") <> 0 Then GoTo Jmp3_loop4
            ' Continuation rows leave the code and type columns blank.
            buf = "   " + FixStr(" ", 10)
            buf = buf + FixStr(" ", 6)
            buf = buf + " " + FixStr(Gir_Ste_Ps(1), 14)
            buf = buf + " " + FixStr(Gir_Ste_koz(1), 15)
            If Len(Trim(Gir_Ste_zaf(1))) > 0 Or Len(Trim(Gir_Ste_zaw(1))) > 0 Then
                buf = buf + " [" + FixStr(Gir_Ste_zaf(1), 7) + "/" + FixStr(Gir_Ste_zaw(1), 7) + "]"
            Else
                buf = buf + "  " + FixStr(" ", 7) + " " + FixStr(" ", 7) + " "
            End If
            Call Output_Line(buf)
            '
            If InStr(1, Gir_Ste_Pos, "全断面") <> 0 Or InStr(1, Gir_Ste_Pos, "両端") <> 0 Or InStr(1, Gir_Ste_Pos, "基端") <> 0 Then GoTo Jmp3_loop4
            buf = "   " + FixStr(" ", 10)
            buf = buf + FixStr(" ", 6)
            buf = buf + " " + FixStr(Gir_Ste_Ps(2), 14)
            buf = buf + " " + FixStr(Gir_Ste_koz(2), 15)
            If Len(Trim(Gir_Ste_zaf(2))) > 0 Or Len(Trim(Gir_Ste_zaw(2))) > 0 Then
                buf = buf + " [" + FixStr(Gir_Ste_zaf(2), 7) + "/" + FixStr(Gir_Ste_zaw(2), 7) + "]"
            Else
                buf = buf + "  " + FixStr(" ", 7) + " " + FixStr(" ", 7) + " "
            End If
            Call Output_Line(buf)
            '
Jmp3_loop4:
        Loop                                                                            '!ファイルの終わり
        ' Blank closing line for the beam section.
        buf = "　"
        Call Output_Line(buf)
        '
        FileClose(1)
        '
        Name_buf = Data_Dir & "\Temp\Gir_Ele_*.tmp"
        ' Guarded wildcard delete of the Gir_Ele_*.tmp files.
        If Len(Dir(Name_buf, FileAttribute.Normal)) > 0 Then Kill(Name_buf)
        '
Jmp_loop4:
        '
        ''-----------------------------------------------------------------------------
        '継手データの出力
        ''-----------------------------------------------------------------------------
        '
        '
        '**************************
        '継手定義出力
        '**************************
        Input_adr = Data_Dir & "\Ste_Jnt_Lst.dat"
        ' The joint list has a fixed file name under Data_Dir and no Development step.
        If Len(Dir(Input_adr, FileAttribute.Normal)) <= 0 Then GoTo Jmp_loop5          'Ex No.1 Add
        If FileLen(Input_adr) <= 0 Then GoTo Jmp_loop5                                  'Ex No.1 Add
        FileOpen(1, Input_adr, OpenMode.Input)
        Col_Lst_flg = True
        '
        Do While Not EOF(1)
            ' Every line counts as a record here: there is no member-code filter, no Get call, and
            ' the heading comes before the first line.
            Wtemp = LineInput(1)
            ReDim Ste_Buf(IB_Num)
            Call Line_Analysis_IO(Wtemp, Ste_Buf, IB_Num)                               'Line_Analysisの変更
            '
            If Col_Lst_flg = True Then
                Call Output_Line(Dbl_Line)
                buf = " ■継手定義　　　"
                buf = buf + "※特記無き限り,"
                buf = buf + "　鋼板は母材同等とする,"
                buf = buf + "　ﾎﾞﾙﾄ本数は継手1か所あたりの総本数を示す,"
                If Len(Trim(Steel_htb_zai)) > 0 Then buf = buf + "  HTBは[" + Trim(Steel_htb_zai) + "]"
                Call Output_Line(buf)
                Call Output_Line(Top_Line)
                buf = "   継手符号" + FixStr(" ", 3)
                buf = buf + "母材" + FixStr(" ", 12)
                buf = buf + "F.ﾎﾞﾙﾄ" + FixStr(" ", 14)
                buf = buf + "F.2SPL" + FixStr(" ", 15)
                buf = buf + "F.4SPL" + FixStr(" ", 18)
                buf = buf + "W.ﾎﾞﾙﾄ" + FixStr(" ", 13)
                buf = buf + "W.2-SPL"
                Call Output_Line(buf)
                Call Output_Line(Top_Line)
                Col_Lst_flg = False
            End If
            '
            buf = " ・" + FixStr(Ste_Buf(1), 10)
            buf = buf + FixStr(Ste_Buf(2), 17)
            'F.ﾎﾞﾙﾄ
            Zai_wk = ""
            ' Flange bolt cell: slot 4, slot 6, then slot 7 right-aligned to 2. For example "A",
            ' "B", "8" gives "A B- 8", with slot 5 as the bracketed material.
            Zai_wk = Ste_Buf(4) & " " & Ste_Buf(6) & "-" & RSet(Ste_Buf(7), 2)
            If Len(Ste_Buf(5)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(5) & "]"
            buf = buf + FixStr(Zai_wk, 19)
            'F.2SPL
            Zai_wk = ""
            ' Splice plate cells use slots in groups of four: count, thickness, length, then
            ' material. Slots "2", "9", "300" give " 2-  9* 300".
            Zai_wk = RSet(Ste_Buf(8), 2) + "-" + RSet(Ste_Buf(9), 3) + "*" + RSet(Ste_Buf(10), 4)
            If Len(Ste_Buf(11)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(11) & "]"
            buf = buf + FixStr(Zai_wk, 22)
            'F.4SPL
            Zai_wk = ""
            Zai_wk = RSet(Ste_Buf(12), 2) + "-" + RSet(Ste_Buf(13), 3) + "*" + RSet(Ste_Buf(14), 4)
            If Len(Ste_Buf(15)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(15) & "]"
            buf = buf + FixStr(Zai_wk, 21)
            ' Three extra spaces separate the flange group from the web group.
            buf = buf + "   "
            'W.ﾎﾞﾙﾄ
            Zai_wk = ""
            Zai_wk = Ste_Buf(16) & " " & Ste_Buf(18) & "-" & RSet(Ste_Buf(19), 2)
            If Len(Ste_Buf(17)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(17) & "]"
            buf = buf + FixStr(Zai_wk, 19)
            'W.2SPL
            Zai_wk = ""
            Zai_wk = RSet(Ste_Buf(20), 2) + "-" + RSet(Ste_Buf(21), 3) + "*" + RSet(Ste_Buf(22), 4)
            If Len(Ste_Buf(23)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(23) & "]"
            buf = buf + FixStr(Zai_wk, 21)
            Call Output_Line(buf)
            '
Jmp_Loop5_1:
        Loop                                                                            '!ファイルの終わり
        buf = "　"
        Call Output_Line(buf)
        ' Closed here so file number 1 is free for the connection section.
        FileClose(1)                                                                    'Ex No.1 Add
        '
Jmp_loop5:
        '*******************************
        '                            仕口定義データ出力
        '*******************************
        Input_adr = Data_Dir & "\Ste_Pin_Lst.dat"
        ' A missing or empty connection list skips straight to the erection-piece section.
        If Len(Dir(Input_adr, FileAttribute.Normal)) <= 0 Then GoTo Jmp_loop6          'Ex No.1 Add
        If FileLen(Input_adr) <= 0 Then GoTo Jmp_loop6                                  'Ex No.1 Add
        FileOpen(1, Input_adr, OpenMode.Input)
        Col_Lst_flg = True
        Do While Not EOF(1)
            Wtemp = LineInput(1)
            ReDim Ste_Buf(IB_Num)
            Call Line_Analysis_IO(Wtemp, Ste_Buf, IB_Num)                               'Line_Analysisの変更
            '
            If Col_Lst_flg = True Then
                Call Output_Line(Dbl_Line)
                buf = " ■仕口定義　　　"
                buf = buf + "※特記無き限り,"
                buf = buf + "　鋼板は母材同等とする,"
                buf = buf + "　ﾎﾞﾙﾄ本数は仕口1か所あたりの総本数を示す,"
                If Len(Trim(Steel_htb_zai)) > 0 Then buf = buf + "  HTBは[" + Trim(Steel_htb_zai) + "]"
                ' The clearance note is added only when Gpl_def_clr is non-blank.
                If Len(Trim(Gpl_def_clr)) > 0 Then buf = buf + "  ｸﾘｱﾗﾝｽは[" + Trim(Gpl_def_clr) + "]"
                Call Output_Line(buf)
                '
                Call Output_Line(Top_Line)
                buf = "   仕口符号" + FixStr(" ", 3)
                buf = buf + "母材" + FixStr(" ", 13)
                buf = buf + "形状" + FixStr(" ", 1)
                buf = buf + "ｸﾘｱ" + FixStr(" ", 1)
                buf = buf + "G.PL" + FixStr(" ", 12)
                buf = buf + "ﾎﾞﾙﾄ" + FixStr(" ", 16)
                buf = buf + "列数" + FixStr(" ", 1)
                buf = buf + "列e" + FixStr(" ", 1)
                buf = buf + "列@" + FixStr(" ", 2)
                buf = buf + "段数" + FixStr(" ", 1)
                buf = buf + "段e" + FixStr(" ", 1)
                buf = buf + "段@" + FixStr(" ", 2)
                buf = buf + "ｽﾁﾌﾅ" + FixStr(" ", 12)
                buf = buf + "G.PLｻｲｽﾞ"
                Call Output_Line(buf)
                '
                Call Output_Line(Top_Line)
                Col_Lst_flg = False
            End If
            '
            buf = " ・" + FixStr(Ste_Buf(1), 10)
            buf = buf + FixStr(Ste_Buf(2), 17)
            Zai_wk = ""
            ' Slots 4 and 5 fill the 4-wide shape column and the 2-wide clearance column.
            buf = buf + " " + FixStr(Ste_Buf(4), 4)
            buf = buf + " " + FixStr(Ste_Buf(5), 2)
            Zai_wk = "PL-" + RSet(Ste_Buf(6), 2)
            If Len(Ste_Buf(7)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(7) & "]"
            buf = buf + "  " + FixStr(Zai_wk, 15)
            Zai_wk = ""
            ' The bolt cell order differs from the joint section: slot 8, then slot 11
            ' right-aligned, then "-" and slot 10, with slot 9 as the material.
            Zai_wk = Ste_Buf(8) & " " & RSet(Ste_Buf(11), 2) & "-" & Ste_Buf(10)
            If Len(Ste_Buf(9)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(9) & "]"
            buf = buf + " " + FixStr(Zai_wk, 19)

            ' Slots 12 to 17 are right-aligned in turn under the column count, edge, pitch and row
            ' count, edge, pitch headings.
            buf = buf + " " + RSet(Ste_Buf(12), 2)
            buf = buf + "    " + RSet(Ste_Buf(13), 2)
            buf = buf + " " + RSet(Ste_Buf(14), 3)
            buf = buf + "   " + RSet(Ste_Buf(15), 2)
            buf = buf + "   " + RSet(Ste_Buf(16), 2)
            buf = buf + " " + RSet(Ste_Buf(17), 3)
            ' The stiffener cell is filled only when slot 18 is non-empty; otherwise a 14-wide
            ' blank keeps the size column in place.
            If Len(Ste_Buf(18)) > 0 Then
                Zai_wk = "PL-" + RSet(Ste_Buf(18), 2)
                If Len(Ste_Buf(19)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(19) & "]"
                buf = buf + "  " + FixStr(Zai_wk, 14)
            Else
                buf = buf + "  " + FixStr(" ", 14)
            End If
            ' The G.PL size reuses slot 6's thickness with slots 20 and 21. There is no else
            ' branch, so the row simply ends after the stiffener cell when slot 20 is empty.
            If Len(Ste_Buf(20)) > 0 Then
                Zai_wk = "PL-" + RSet(Ste_Buf(6), 2)
                Zai_wk = Zai_wk + " " + RSet(Ste_Buf(20), 3) + "*" + RSet(Ste_Buf(21), 3)
                buf = buf + "  " + FixStr(Zai_wk, 12)
            End If
            Call Output_Line(buf)
            '
Jmp_Loop6_1:
        Loop                                                                            '!ファイルの終わり
        buf = "　"
        Call Output_Line(buf)
        ' Frees file number 1 for the erection-piece list.
        FileClose(1)                                                                    'Ex No.1 Add
        '
Jmp_loop6:
        '*******************************
        'エレクションピース
        '*******************************
        Input_adr = Data_Dir & "\Ste_Elp_Lst.dat"
        ' A missing or empty erection-piece list jumps directly to the closing lines.
        If Len(Dir(Input_adr, FileAttribute.Normal)) <= 0 Then GoTo Jmp_Loop7          'Ex No.1 Add
        If FileLen(Input_adr) <= 0 Then GoTo Jmp_Loop7                                  'Ex No.1 Add
        '
        FileOpen(1, Input_adr, OpenMode.Input)
        Col_Lst_flg = True
        Do While Not EOF(1)
            Wtemp = LineInput(1)
            ReDim Ste_Buf(IB_Num)
            Call Line_Analysis_IO(Wtemp, Ste_Buf, IB_Num)                               'Line_Analysisの変更
            '
            If Col_Lst_flg = True Then
                Call Output_Line(Dbl_Line)
                buf = " ■ｴﾚｸｼｮﾝﾋﾟｰｽ定義　　　"
                buf = buf + "※特記無き限り,"
                buf = buf + "　鋼板は母材同等とする,"
                buf = buf + "　ﾎﾞﾙﾄ本数は仕口1か所あたりの総本数を示す,"
                If Len(Trim(Steel_htb_zai)) > 0 Then buf = buf + "  HTBは[" + Trim(Steel_htb_zai) + "]"
                Call Output_Line(buf)
                '
                Call Output_Line(Top_Line)
                ' The heading line reads the same joint-code text, and bolts are counted per
                ' connection as in the connection section.
                buf = "   継手符号" + FixStr(" ", 3)
                buf = buf + "母材" + FixStr(" ", 14)
                buf = buf + "GPL" + FixStr(" ", 22)
                buf = buf + "SPL" + FixStr(" ", 22)
                buf = buf + "ﾎﾞﾙﾄ"
                Call Output_Line(buf)
                '
                Call Output_Line(Top_Line)
                Col_Lst_flg = False
            End If
            '
            buf = " ・" + FixStr(Ste_Buf(1), 10)
            buf = buf + FixStr(Ste_Buf(2), 17)
            Zai_wk = ""
            ' GPL cell: thickness slot 4, then slots 6 and 7, with slot 5 as the material.
            Zai_wk = "PL-" + RSet(Ste_Buf(4), 2) + "*" + RSet(Ste_Buf(6), 3) + "*" + RSet(Ste_Buf(7), 3)
            If Len(Ste_Buf(5)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(5) & "]"
            buf = buf + "  " + FixStr(Zai_wk, 22)
            '
            Zai_wk = ""
            ' SPL cell: slot 8 right-aligned to 1 as a prefix, thickness slot 9, sizes 11 and 12,
            ' with slot 10 as the material.
            Zai_wk = RSet(Ste_Buf(8), 1) + "SPL-" + RSet(Ste_Buf(9), 2) + "*" + RSet(Ste_Buf(11), 3) + "*" + RSet(Ste_Buf(12), 3)
            If Len(Ste_Buf(10)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(10) & "]"
            buf = buf + "  " + FixStr(Zai_wk, 25)
            '
            Zai_wk = ""
            ' Bolt cell in the same order as the connection section: slots 13, 16, 15, with slot
            ' 14 as the material.
            Zai_wk = Ste_Buf(13) & " " & RSet(Ste_Buf(16), 2) & "-" & Ste_Buf(15)
            If Len(Ste_Buf(14)) > 0 Then Zai_wk = Zai_wk + " [" & Ste_Buf(14) & "]"
            buf = buf + " " + FixStr(Zai_wk, 19)
            ' Slot 17 ends the row, right-aligned to one character.
            buf = buf + "   " + RSet(Ste_Buf(17), 1) + "面"
            Call Output_Line(buf)
            '
Jmp_Loop7_1:
        Loop                                                                            '!ファイルの終わり
        buf = "　"
        Call Output_Line(buf)
        ' After this close, file number 1 is not reopened in this method.
        FileClose(1)                                                                    'Ex No.1 Add
        '
Jmp_Loop7:
        '*******************************
        '                        データダンプの閉じ
        '*******************************
        Call Output_Line(Dbl_Line)
        ' Reached even when every section was skipped, so the closing rule and tab line always end
        ' the dump.
        PrintLine(101, Chr(9))
        '
    End Sub

End Class
