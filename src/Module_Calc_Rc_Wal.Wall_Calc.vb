Partial Module Module_Calc_Rc_Wal
    ''' <summary>
    ''' In_case "個別" or "一連" prints a header line built from no, fug, sou3, bai and com before the
    ''' quantities. Any other value only leaves the header out; the take-off itself is the same.
    ''' </summary>
    Private Sub Rc_Wal(ByVal In_case As String)

        '		引　数： In_case : "個別"/"一連"
        '		説　明：RC壁（鉄筋コンクリート壁）内訳登録
        '
        Dim bar_hon As Integer
        Dim kai_tuff1, kai_tuff2 As Double
        Dim kai_hon As Integer
        Dim hoso_sig As Short

        ' err_string is cleared first because Rc_Wal_Err at the end reports err_mass only while
        ' err_string is still blank.
        err_string = ""
        Dim err_mass As String = ""
        Dim i, j As Short
        Dim Wpl_regist As Boolean = False

        ' temp2 is the field buffer for Line_Analysis_IO and Line_Analysis_IO_anderBar. With
        ' Sum_Max_no = 40 it has 41 slots, and it is re-dimensioned before each parse so fields
        ' from an earlier line never survive into the next one.
        Dim Sum_Max_no As Integer = 40
        Dim temp2(Sum_Max_no) As Object
        Dim wk_cal1, wk_cal2 As Object

        ' Every validation failure below follows one pattern. The message is written to file
        ' number 111 with PrintLine and added to List_err on Form_Operation_execution, where the
        ' new item is selected because Items.Add returns its index. The procedure then exits
        ' before any line for the wall is output.
        If Len(Trim(sou1)) <= 0 Then
            err_string = "err: 算入層1が空白です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            Exit Sub
        End If
        If Len(Trim(sou2)) <= 0 Then
            err_string = "err: 算入層2が空白です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            Exit Sub
        End If

        ' soup and soun start at -1, so a layer name missing from rc_vol_Z_nam leaves the sentinel
        ' in place and triggers the undefined-layer error. If a name appears twice, the first
        ' match wins.
        Dim soup As Integer = -1
        Dim soun As Integer = -1
        '   master_Rc_Vol
        For i = 0 To rc_vol_Z_nam_n
            If sou1 = rc_vol_Z_nam(i) Then soup = i : Exit For
        Next
        If soup < 0 Then
            err_string = "err: 算入層1が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou1
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            Exit Sub
        End If

        For i = 0 To rc_vol_Z_nam_n
            If sou2 = rc_vol_Z_nam(i) Then soun = i : Exit For
        Next
        If soun < 0 Then
            err_string = "err: 算入層2が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou2
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            Exit Sub
        End If

        ' Both layers exist but must be in table order; soup equal to soun is allowed. The message
        ' reports the two table indices, not the layer names.
        If soun < soup Then
            err_string = "err: 算入層の順が逆転しています。層名1≦層名2の順で入力してください。 ◆区分:" & no & "  符号:" & fug _
                & "  層名1:" & CStr(soup) & "  層名2:" & CStr(soun)
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            Exit Sub
        End If

        ' The direction must be exactly X or Y, because it later picks the grid table for the span
        ' and decides whether a column's b or d is used as its width.
        If hou = "X" Or hou = "Y" Then
        Else
            err_string = "err: 方向が<X><Y>のいづれでもない。 ◆区分:" & no & "  符号:" & fug & "  方向:" & hou
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            Exit Sub
        End If

        ' Master_Wpl(主要鉄筋壁）
        Wpl_Ele_Get(fug)
        ' Wpl_Ele_Get(fug) on the line above loads the Wpl_* values read from here on, so it has
        ' to run before any of them is used. Thickness arrives in mm as text, so "180" gives
        ' Rc_atu = 0.18 m; that value multiplies every concrete volume and sets every cap-bar and
        ' tie length.
        Dim Rc_atu As Double = Val(Wpl_Rc_atu) / 1000
        Dim Zcon As String = Wpl_Zcon   '「コンクリート強度」
        Dim Zwak As String = Wpl_Zwak   '「型枠種類」

        ' Master_Wpl
        For i = 0 To Wpl_n
            If fug = Wpl_fu(i) Then
                Wpl_regist = True
                Exit For
            End If
        Next

        If Not Wpl_regist Then
            err_string = "err: 当該壁符号が未定義です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            Exit Sub
        End If

        Dim soup_h As Double = 0
        Dim soun_h As Double = 0

        ' The four neighbour checks (left and right column, upper and lower girder) run only for
        ' non-blank marks and only log a message. An unknown mark never stops the take-off.
        If Len(Trim(cfuL)) > 0 Then
            Wpl_regist = False
            For i = 0 To Col_n
                If cfuL = Col_fu(i) Then
                    Wpl_regist = True
                    Exit For
                End If
            Next
            If Not Wpl_regist Then
                err_string = "err: 左側の柱部材符号が未定義です。◆区分:" & no & "  符号:" & cfuL
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            End If
        End If
        If Len(Trim(cfuR)) > 0 Then
            Wpl_regist = False
            For i = 0 To Col_n
                If cfuR = Col_fu(i) Then
                    Wpl_regist = True
                    Exit For
                End If
            Next
            If Not Wpl_regist Then
                err_string = "err: 右側の柱部材符号が未定義です。◆区分:" & no & "  符号:" & cfuR
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            End If
        End If
        If Len(Trim(gfuU)) > 0 Then
            Wpl_regist = False
            For i = 0 To Gir_n
                If gfuU = Gir_fu(i) Then
                    Wpl_regist = True
                    Exit For
                End If
            Next
            If Not Wpl_regist Then
                err_string = "err: 上側の梁部材符号が未定義です。◆区分:" & no & "  符号:" & gfuU
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            End If
        End If
        If Len(Trim(gfuD)) > 0 Then
            Wpl_regist = False
            For i = 0 To Gir_n
                If gfuD = Gir_fu(i) Then
                    Wpl_regist = True
                    Exit For
                End If
            Next
            If Not Wpl_regist Then
                err_string = "err: 下側の梁部材符号が未定義です。◆区分:" & no & "  符号:" & gfuD
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            End If
        End If

        Dim str_rep As String = ""
        Dim uch_w1 As Double = cwL
        Dim uch_w2 As Double = cwR
        Dim uch_h1 As Double = gdU

        ' Calc selects how the clear size is obtained. With 内法長さ the layer levels come straight
        ' from i_z and j_z, and uch_w and uch_h stay as set before the call. Otherwise the layer
        ' levels are rebuilt from the layer table, and unless Calc also contains 基本ｽﾊﾟﾝ, kai and
        ' spn are rebuilt as well.
        If InStr(1, Calc, "内法長さ") Then
            soup_h = i_z
            soun_h = j_z
        Else

            If InStr(1, Calc, "基本ｽﾊﾟﾝ") Then
            Else
                ' Storey height kai is the sum of the layer spans from the sou1 layer up to, but
                ' not including, the sou2 layer, converted from mm to m. With rc_vol_Z_snm holding
                ' 1F, 2F, 3F and spans 3500, 3200, 3000, sou1 = 1F and sou2 = 3F give kai = 3.5 +
                ' 3.2 = 6.7.
                Dim kai1 As Double = 0
                Wpl_regist = False
                For i = 0 To rc_vol_Z_n
                    If sou1 = rc_vol_Z_snm(i) Then
                        Wpl_regist = True
                    ElseIf sou2 = rc_vol_Z_snm(i) Then
                        Exit For
                    End If
                    If Wpl_regist Then
                        kai1 = kai1 + rc_vol_Z_spn(i) / 1000
                    End If
                Next
                kai = kai1
            End If

            ' soup_h takes the span stored one entry before the sou1 layer, and stays 0 when sou1
            ' is the first entry. soun_h adds the span of each layer visited while Wpl_regist is
            ' True, stopping at the sou2 layer. Both keep the table's own units, which the later
            ' adjustment treats as mm by adding level shifts multiplied by 1000.
            For i = 0 To rc_vol_Z_n
                If sou1 = rc_vol_Z_snm(i) Then
                    If i = 0 Then
                        ' 梁天端基準
                    Else
                        soup_h = rc_vol_Z_spn(i - 1)
                    End If
                    Wpl_regist = True
                ElseIf sou2 = rc_vol_Z_snm(i) Then
                    Exit For
                End If
                If Wpl_regist Then
                    soun_h = soun_h + rc_vol_Z_spn(i)
                End If
            Next

            If InStr(1, Calc, "基本ｽﾊﾟﾝ") Then
            Else
                ' The wall span spn comes from the grid table for the wall's direction: the span
                ' stored at grid inam, plus each following span, until grid jnam is reached,
                ' converted from mm to m. With names X1, X2, X3 and spans 6000, 7000, 5000, inam =
                ' X1 and jnam = X3 give 6 + 7 = 13. A blank inam or jnam gives spn = 0.
                Dim span As Double = 0
                If Len(Trim(inam)) > 0 And Len(Trim(jnam)) > 0 Then
                    Dim span_flg As Boolean = False
                    Select Case Trim(hou)
                        Case "X"
                            For i = 0 To rc_vol_X_n
                                If Trim(inam) = rc_vol_X_nam(i) Then
                                    span = rc_vol_X_spn(i) / 1000
                                    span_flg = True
                                Else
                                    If Trim(jnam) = rc_vol_X_nam(i) Then Exit For
                                    If span_flg Then span = span + rc_vol_X_spn(i) / 1000
                                End If
                            Next
                        Case "Y"
                            For i = 0 To rc_vol_Y_n
                                If Trim(inam) = rc_vol_Y_nam(i) Then
                                    span = rc_vol_Y_spn(i) / 1000
                                    span_flg = True
                                Else
                                    If Trim(jnam) = rc_vol_Y_nam(i) Then Exit For
                                    If span_flg Then span = span + rc_vol_Y_spn(i) / 1000
                                End If
                            Next
                    End Select
                End If
                spn = span
            End If
        End If

        ' pos_L and pos_R shift the wall ends according to how the left and right columns are
        ' aligned. They stay 0 when no column mark is given.
        Dim pos_L As Double = 0
        Dim pos_R As Double = 0

        ' Pass j = 0 handles the left column (cfuL, croL, cyoL, cwL) and pass j = 1 the right
        ' column (cfuR, croR, cyoR, cwR).
        For j = 0 To 1

            Dim trgp As String = ""
            Dim trgw As Double = 0
            Dim trgh As Double = 0
            Dim rgsign As Boolean = False
            Dim rgpos As Double = 0
            Dim rgLR As String = ""
            Dim Line_kei As String = ""
            Dim Line_ui As Double = 0

            If j = 0 Then
                '個別材
                trgp = Trim(cfuL)
                ' Only the magnitude of the column position is passed to Serch_Col_BD.
                rgpos = Math.Abs(Val(croL))
                rgLR = Trim(cyoL)
                trgw = Val(cwL)
            Else
                trgp = Trim(cfuR)
                rgpos = Math.Abs(Val(croR))
                rgLR = Trim(cyoR)
                trgw = Val(cwR)
            End If
            ' When a column mark exists, its size comes from Serch_Col_BD in mm. The face width
            ' across the wall is b for an X wall and d for a Y wall, and it replaces the cwL or
            ' cwR value read just above.
            If Len(trgp) > 0 Then
                Dim col_b As Integer = 0
                Dim col_d As Integer = 0

                Serch_Col_BD(trgp, rgpos, col_b, col_d)

                trgw = col_b / 1000

                If hou = "Y" Then
                    trgw = col_d / 1000
                End If
            End If

            If Len(trgp) > 0 Then

                Dim rgsgn As Boolean = False
                Line_kei = "C"
                Line_ui = 0

                ' cyoL or cyoR is the letter L, C or R, optionally followed by an offset in mm
                ' such as "R150"; blank means centred with no offset. Any other first letter is an
                ' error that ends the procedure.
                If Len(rgLR) > 0 Then
                    Line_kei = Mid(rgLR, 1, 1)
                    If Line_kei <> "L" And Line_kei <> "C" And Line_kei <> "R" Then
                        If j = 0 Then
                            err_string = "err: 左寄り指定が不正。頭文字は L ,C ,R のみ ◆区分:" & no & "  符号:" & fug
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
                        Else
                            err_string = "err: 右寄り指定が不正。頭文字は L ,C ,R のみ ◆区分:" & no & "  符号:" & fug
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
                        End If
                        Exit Sub
                    End If

                    If Len(rgLR) > 1 Then
                        Line_ui = Val(Mid(rgLR, 2)) / 1000 ' 「中心寄り」距離取得
                    End If
                End If

                ' hosei is how far the wall end moves: the offset plus half the column width for
                ' L, the offset alone for C, and the offset minus half the width for R. A 0.6 m
                ' column with "L100" gives 0.1 + 0.3 = 0.4; "R" alone gives -0.3.
                Dim hosei As Double = 0
                Select Case Line_kei
                    Case "L"
                        hosei = Line_ui + trgw / 2
                    Case "C"
                        hosei = Line_ui
                    Case "R"
                        hosei = Line_ui - trgw / 2
                End Select

                ' cwL and cwR are overwritten here with the looked-up widths, so the clear-width
                ' formula below uses the column size from Serch_Col_BD.
                If j = 0 Then
                    pos_L = hosei
                    cwL = trgw
                Else
                    pos_R = hosei
                    cwR = trgw
                End If
            End If
        Next

        If InStr(1, Calc, "内法長さ") Then
        Else
            ' The upper girder depth gdU is replaced by the depth from Serch_Gir_BD, converted
            ' from mm to m, unless gir_nf comes back True. gdU then feeds uch_h, soun_h and the
            ' top anchorage of storey-chained vertical bars.
            If Len(Trim(gfuU)) > 0 Then
                Dim gir_b As Integer = 0
                Dim gir_d As Integer = 0
                Dim gir_nf As Boolean = False
                Serch_Gir_BD(gfuU, 0, gir_b, gir_d, gir_nf)
                If Not gir_nf Then gdU = gir_d / 1000
            End If

            ' Clear width is the span, minus the left shift, plus the right shift, minus half of
            ' each column width. With spn 6.0, pos_L 0 for a centred 0.6 left column and pos_R 0.3
            ' for a 0.6 right column: uch_w = 6.0 - 0 + 0.3 - 0.3 - 0.3 = 5.7.
            uch_w = spn - pos_L + pos_R - cwL / 2 - cwR / 2
            ' Clear height is the storey height plus the upper level shift, less the girder depth,
            ' the lower level shift and gmah. With kai 3.5, glvU 0, gdU 0.7, glvD 0 and gmah 0.05:
            ' uch_h = 3.5 - 0.7 - 0.05 = 2.75.
            uch_h = kai + glvU - gdU
            uch_h = uch_h - glvD - gmah

            ' The layer levels receive the same shifts in mm, so the below-GL check can compare
            ' them with Genkyou_Gl_lvl in one unit.
            soup_h = soup_h + glvD * 1000 - gmah * 1000
            soun_h = soun_h + glvU * 1000 - gdU * 1000
        End If

        '	データをmaster_Bui	(部位集計）へ格納する。

        Output_Line(Dbl_Line)

        Dim fig As String = "躯体"
        Dim LR As String = "壁"
        ' sou3, the name of the upper counted layer, is the layer key for every Out_Bui_Syuukei
        ' call in this procedure and the search key for the layer's concrete grade.
        Dim sou3 As String = rc_vol_Z_nam(soun)
        Dim kei As String = ""

        ' The header is written only for 一連 or 個別. After this, str_rep is reused as the buffer for
        ' every output line.
        If In_case = "一連" Or In_case = "個別" Then
            str_rep = " 区分No." & no
            str_rep = str_rep & "   符号:" & fug
            str_rep = str_rep & "   層:" & sou3
            str_rep = str_rep & "   倍数:" & bai
            str_rep = str_rep & "   [ " & com & " ]"
            Output_Line(str_rep)
            Output_Line("  ")
        Else
            str_rep = ""
        End If

        ' keisen_Flg records whether a quantity line has just been written; the bar section prints
        ' Fuk_Line only when it is True.
        keisen_Flg = False

        '		戸当り控除

        Dim Tpe As String = "一般壁"
        ' Up to four wall pieces are measured. Index 0 is the whole wall for a plain wall, or the
        ' left wing; 1 is the right wing; 2 is the hanging strip above; 3 is the waist strip
        ' below.
        Dim uch_wk_w(3) As Double
        Dim uch_wk_h(3) As Double

        uch_wk_w(0) = uch_w
        uch_wk_h(0) = uch_h

        ' Any positive wing or strip size turns the wall into 袖垂腰壁. ReDim discards the whole-wall
        ' piece stored above, so piece 0 survives only when a left wing exists.
        If wlL > 0 Or wlR > 0 Or wlU > 0 Or wlD > 0 Then
            ReDim uch_wk_w(3)
            ReDim uch_wk_h(3)
            Tpe = "袖垂腰壁"
            If wlL > 0 Then
                uch_wk_w(0) = wlL
                uch_wk_h(0) = uch_h
            End If
            If wlR > 0 Then
                uch_wk_w(1) = wlR
                uch_wk_h(1) = uch_h
            End If
            If wlU > 0 Then
                uch_wk_w(2) = uch_w
                uch_wk_h(2) = wlU
            End If
            If wlD > 0 Then
                uch_wk_w(3) = uch_w
                uch_wk_h(3) = wlD
            End If

            ' Wing widths are taken off the upper and lower strips so the corners are not counted
            ' twice. With uch_w 5.0, uch_h 3.0, wlL 1.0 and wlU 0.5, the pieces are 1.0 x 3.0 and
            ' (5.0 - 1.0) x 0.5 = 4.0 x 0.5.
            If wlL > 0 And wlD > 0 Then
                uch_wk_w(3) = uch_wk_w(3) - wlL
            End If
            If wlL > 0 And wlU > 0 Then
                uch_wk_w(2) = uch_wk_w(2) - wlL
            End If
            If wlR > 0 And wlD > 0 Then
                uch_wk_w(3) = uch_wk_w(3) - wlR
            End If
            If wlR > 0 And wlU > 0 Then
                uch_wk_w(2) = uch_wk_w(2) - wlR
            End If
        End If

        ' l_h, r_h, l_w and r_w are the left, right, top and bottom edge lengths. The slit section
        ' uses them as default lengths: a vertical slit at L takes l_h, at R takes r_h, and a
        ' horizontal slit takes r_w.
        Dim l_h As Double = 0
        Dim r_h As Double = 0
        Dim l_w As Double = 0
        Dim r_w As Double = 0

        If InStr(1, Tpe, "一般壁") Then

            l_h = uch_wk_h(0)
            r_h = uch_wk_h(0)

            l_w = uch_wk_w(0)
            r_w = uch_wk_w(0)

        ElseIf InStr(1, Tpe, "袖垂腰壁") Then

            ' For a 袖垂腰壁 wall, an edge that has a wing runs the full clear height or width; an
            ' edge without one is the sum of the strip sizes on that side. With wlL 1.0, no right
            ' wing, wlU 0.5 and wlD 0.9: l_h = uch_h and r_h = 1.4.
            If wlL > 0 Then
                l_h = uch_h
            ElseIf wlU > 0 Or wlD > 0 Then
                l_h = wlU + wlD
            End If

            If wlR > 0 Then
                r_h = uch_h
            ElseIf wlU > 0 Or wlD > 0 Then
                r_h = wlU + wlD
            End If

            If wlU > 0 Then
                l_w = uch_w
            ElseIf wlL > 0 Or wlR > 0 Then
                l_w = wlL + wlR
            End If

            If wlD > 0 Then
                r_w = uch_w
            ElseIf wlL > 0 Or wlR > 0 Then
                r_w = wlL + wlR
            End If
        End If

        kei = "コンクリート"

        '		master_Bui → master_Bui2 へ名称変換を行う

        Dim wk_Fc As String = ""
        ' The layer's concrete grade is found by parsing each rc_con_Z_zai entry and matching
        ' field 0 against sou3. Fields 3, 5, 6 and 7 are then rejoined with underscores for the
        ' split below. The loop bound is rc_vol_Z_nam_n, the same count used for the layer names.
        Wpl_regist = False
        For i = 0 To rc_vol_Z_nam_n
            ReDim temp2(Sum_Max_no)
            Line_Analysis_IO(rc_con_Z_zai(i), temp2, Sum_Max_no)
            If temp2(0) = sou3 Then
                wk_Fc = temp2(3) & "_" & "_" & temp2(5) & "_" & temp2(6) & "_" & temp2(7)
                Wpl_regist = True
                Exit For
            End If
        Next
        ' A non-blank wall-specific grade Zcon overrides the layer grade. The wall is rejected
        ' only when neither exists.
        If Len(Trim(Zcon)) > 0 Then
            wk_Fc = Zcon
        ElseIf Wpl_regist = False Then
            err_string = "err: 算入層のｺﾝｸﾘｰﾄ強度が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou3
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            Exit Sub
        End If

        ReDim temp2(Sum_Max_no)
        ' Fields 0, 2 and 3 of the split grade string become fck, mark and slamp. They label the
        ' concrete lines and key the concrete totals.
        Line_Analysis_IO_anderBar(wk_Fc, temp2, Sum_Max_no)

        Dim fck As String = temp2(0)
        Dim mark As String = temp2(2)
        Dim slamp As String = temp2(3)
        Dim kachi_bkt As Double = 0
        ' Get_Mas_con_Fc returns kachi_bkt for mark, a value that every Calc_Bar_Length call below
        ' needs. A returned message sends control to Rc_Wal_Err, and nothing further is written.
        Get_Mas_con_Fc(mark, kachi_bkt, err_mass)
        If Len(Trim(err_mass)) > 0 Then
            err_string = err_mass
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
            GoTo Rc_Wal_Err
        End If

        ' ks1 is the fixed-width concrete label shared by the wall lines and the opening deduction
        ' lines.
        Dim ks1 As String = FixStr(fck, 8) & " " & FixStr(mark, 4) & " " & FixStr(slamp, 3)
        Dim kws1 As String = "普通型枠"
        Dim kws2 As String = "上部"
        Dim kws3 As String = ""
        ' Formwork defaults to 普通型枠 and 上部 with a blank third key. A wall-specific Zwak string
        ' replaces all three with its fields 0, 2 and 3. kws1 to kws3 key every formwork total,
        ' and kws2 and kws3 are later reused for slit labels, so the wall and opening formwork
        ' must be booked before the slits.
        If Len(Trim(Zwak)) > 0 Then
            ReDim temp2(Sum_Max_no)
            Line_Analysis_IO_anderBar(Zwak, temp2, Sum_Max_no)
            kws1 = temp2(0)
            kws2 = temp2(2)
            kws3 = temp2(3)
        End If

        Dim kws As String = FixStr(kws1, 8) & " " & FixStr(kws2, 9)

        '   2005.6.6
        Dim bari_p0 As Double = Val(Wpl_Bar_t_p) / 1000
        Dim yari_p0 As Double = Val(Wpl_Bar_y_p) / 1000
        Dim l_h_fg As Boolean = False
        Dim l_h_U_fg As Boolean = False
        Dim l_h_D_fg As Boolean = False
        Dim l_v_fg As Boolean = False
        Dim l_v_U_fg As Boolean = False
        Dim l_v_D_fg As Boolean = False

        ' A diameter counts as present only if it has more than one character. l_h_fg is set when
        ' both vertical diameters tk0 and tk1 exist, so the two alternate. l_h_D_fg is set when a
        ' second vertical set tk10 has a positive pitch, and l_h_U_fg when that set also
        ' alternates with tk11. l_v_fg, l_v_D_fg and l_v_U_fg apply the same tests to the
        ' horizontal fields.
        If Len(Trim(Wpl_Bar_tk0)) > 1 And Len(Trim(Wpl_Bar_tk1)) > 1 Then l_h_fg = True
        If Len(Trim(Wpl_Bar_tk10)) > 1 And Val(Wpl_Bar_t_p10) > 0 Then
            l_h_D_fg = True
            If Len(Trim(Wpl_Bar_tk11)) > 1 Then
                l_h_U_fg = True
            End If
        End If
        If Len(Trim(Wpl_Bar_yk0)) > 1 And Len(Trim(Wpl_Bar_yk1)) > 1 Then l_v_fg = True
        If Len(Trim(Wpl_Bar_yk10)) > 1 And Val(Wpl_Bar_y_p10) > 0 Then
            l_v_D_fg = True
            If Len(Trim(Wpl_Bar_yk11)) > 1 Then
                l_v_U_fg = True
            End If
        End If

        ' These are the default opening reinforcement values for j = 0 (vertical), 1 (horizontal)
        ' and 2 (diagonal): the count per place in bari_n and the diameter in bari_k. Each opening
        ' may override them with its own strings.
        Dim bari_n(2) As Integer
        Dim bari_k(2) As String
        bari_n(0) = Val(Wpl_Bar_ktn)
        bari_n(1) = Val(Wpl_Bar_kyn)
        bari_n(2) = Val(Wpl_Bar_knn)
        bari_k(0) = Wpl_Bar_ktk
        bari_k(1) = Wpl_Bar_kyk
        bari_k(2) = Wpl_Bar_knk

        '   接筋
        Dim w_kei As String = Wj_jnt_kei
        ' w_len is the lap spec used for opening deductions, waist bars, slit laps and opening
        ' reinforcement. w_kei only seeds zai.
        Dim w_len As String = Wj_jnt_len
        Dim w_fut As Boolean = False
        Dim w_tei As String = ""
        Dim str_rep2 As String = ""
        Dim str_rep3 As String = ""
        Dim str_rep4 As String = ""

        ' Cap bars at opening edges are taken off only for a double or staggered layout whose cap
        ' type contains 壁筋同径. In that case w_tei holds the cap anchorage spec.
        If Wpl_Rc_Typ = "ダブル" Or Wpl_Rc_Typ = "チドリ" Then
            If InStr(1, Wj_futa_typ, "壁筋同径") Then
                w_fut = True
                w_tei = Wj_futa_tei
            End If
        End If

        '   壁配筋を求める
        Dim wk_no As Integer
        ' Each pass measures one piece from uch_wk_w and uch_wk_h. Concrete, formwork and below-GL
        ' lines come first, then wall bars i = 0 to 9, then tie bars for double layouts.
        For wk_no = 0 To 3

            ' Unused pieces keep the 0 left by ReDim, so they are skipped here together with any
            ' piece whose corner subtraction left no width.
            If uch_wk_w(wk_no) <= 0 Or uch_wk_h(wk_no) <= 0 Then Continue For

            Dim SJ_Zai As String
            Dim SJ_atu As Double
            Dim Mo_tei1 As String

            ' Top_Line opens the block for each measured piece.
            Output_Line(Top_Line)

            kei = "コンクリート"

            Dim name As String = "躯体"
            Dim bunsi As Double = 0
            Dim wk_w As Double = uch_wk_w(wk_no)
            Dim wk_h As Double = uch_wk_h(wk_no)
            Dim bunbo As String = ""
            Dim kgk_val As Double = 0
            Dim kgk As String = ""

            '		躯体数量計算
            bunsi = Rc_atu

            ' Volume is thickness x width x height, cut to two decimals by Trim_Keta and then
            ' multiplied by bai. For 0.18 x 5.70 x 2.75 the raw product is 2.8215.
            bunbo = RSet(Format(bunsi, "0.000"), 6) & " *" & RSet(Format(wk_w, "0.00"), 6) & " *" & RSet(Format(wk_h, "0.00"), 6) & "  "
            wk_cal1 = bunsi * wk_w * wk_h
            wk_cal2 = 2
            kgk_val = Trim_Keta(wk_cal1, wk_cal2)
            kgk = Format(kgk_val * Val(bai), "0.00")

            str_rep = "  " & FixStr(fig, 6) & " " & ks1 & ": " & FixStr(bunbo, 24)
            str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(kgk, 8) & " m3"
            '		繰り返し躯体集計への集計
            Out_Bui_Syuukei(sou3, LR, kei, fck, "", mark, slamp, "m3", kgk, "2", "")

            ' When Rc_Calc_wak contains 拾わない, every formwork line is turned off, both here and for
            ' openings.
            If InStr(1, Rc_Calc_wak, "拾わない") Then
            Else

                keisen_Flg = False

                kei = "型枠"
                Dim bunbo2 As String = ""
                Dim kgk2_val As Double = 0
                Dim kgk2 As String = ""

                bunbo2 = " 2 * " & RSet(Format(wk_w, "0.00"), 6) _
                                    & " *" & RSet(Format(wk_h, "0.00"), 6) & " "

                ' Formwork counts both faces, 2 x width x height. For 5.70 x 2.75 that is 31.35 m2
                ' before bai.
                wk_cal1 = 2 * wk_w * wk_h
                wk_cal2 = 2
                kgk2_val = Trim_Keta(wk_cal1, wk_cal2)
                kgk2 = Format(kgk2_val * Val(bai), "0.00")
                str_rep = str_rep & "  " & FixStr(kei, 6) & " " & kws & ": " & FixStr(bunbo2, 23)
                str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(kgk2, 8) & " m2"

                '		繰り返し躯体集計への集計
                Out_Bui_Syuukei(sou3, LR, kei, kws1, "", kws2, kws3, "m2", kgk2, "2", "")
            End If

            Output_Line(str_rep)

            keisen_Flg = True

            '		GLより下の堀込み数量の計算
            Dim hosei_fg As Double = 0
            Dim hosei_name As String = ""
            Dim hosei_Sst As Double = 0
            Dim hosei_sum As String = ""
            ' Below-GL concrete: when the bottom level is under Genkyou_Gl_lvl, the buried depth
            ' is the difference in mm; when the top is under it as well, the whole piece height is
            ' used instead. A bottom at -1500 with GL 0 and the top above GL gives 1500 mm, that
            ' is 1.5 m, booked under 土工.
            If soup_h < Genkyou_Gl_lvl Then
                hosei_fg = Genkyou_Gl_lvl - soup_h
            End If
            If soun_h < Genkyou_Gl_lvl Then
                hosei_fg = wk_h * 1000
            End If
            If hosei_fg > 0 Then
                '		躯体数量計算
                bunsi = Rc_atu

                ' wk_h is overwritten with the buried depth; the wall volume line above has
                ' already used the full height.
                wk_h = hosei_fg / 1000

                hosei_name = RSet(Format(bunsi, "0.000"), 6) & " *" & RSet(Format(wk_w, "0.00"), 6) & " *" & RSet(Format(wk_h, "0.00"), 6) & "  "
                wk_cal1 = bunsi * wk_w * wk_h
                wk_cal2 = 2
                hosei_Sst = Trim_Keta(wk_cal1, wk_cal2)
                hosei_sum = Format(hosei_Sst * Val(bai), "0.00")

                If hosei_Sst <> 0 Then
                    str_rep = "         GL下ｺﾝｸﾘｰﾄ       : " & FixStr(hosei_name, 24)
                    str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(hosei_sum, 8) & " m3"
                    '		繰り返し躯体集計への集計
                    Out_Bui_Syuukei(sou3, LR, "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", hosei_sum, "2", "")

                    Output_Line(str_rep) '	 GL下コンクリート	 　:  m3
                    keisen_Flg = True
                End If
            End If

            ' When Rc_Calc_bar contains 拾わない, all bars and ties for the piece are skipped. The
            ' next piece, the opening concrete and formwork, and the slits are still processed.
            If InStr(1, Rc_Calc_bar, "拾わない") Then
                '	計算対象外のとき
                Continue For
            End If

            ' A Fuk_Line separates the bar lines from the quantity lines above whenever one has
            ' just been written.
            If keisen_Flg Then Output_Line(Fuk_Line)

            '   鉄筋の数量計算
            If Len(Trim(Wpl_Rc_Typ)) > 0 Then
                ''	壁配筋よりデータを求める
                If InStr(1, Wpl_Rc_Typ, "無筋") Then
                    ''	壁配筋：無筋の場合、次の壁へ
                Else
                    ' Bars are taken off only for a non-blank layout type that does not contain
                    ' 無筋.
                    SJ_Zai = ""
                    SJ_atu = 0
                    Mo_tei1 = ""

                    ' Anchorage and lap specs default to the general values. A type containing 耐震
                    ' or 土圧 swaps in its own non-blank specs and also enables the *_and specs,
                    ' whose lengths are compared with the base lengths further down.
                    Dim set_tate As String = Wj_tei_tate
                    Dim set_yoko As String = Wj_tei_yoko
                    Dim set_teniho As String = Wj_jnt_len
                    Dim w_tei_tate As String = ""
                    Dim w_tei_yoko As String = ""
                    Dim w_jnt_len As String = ""
                    Dim w_tei_kaii As String = ""

                    ' 定着長等共通入力文字情報の取得
                    If InStr(1, Wpl_Rc_Syu, "耐震") Then
                        If Len(Trim(Wj_tei_tate_tai)) > 0 Then set_tate = Wj_tei_tate_tai
                        If Len(Trim(Wj_tei_yoko_tai)) > 0 Then set_yoko = Wj_tei_yoko_tai
                        If Len(Trim(Wj_jnt_len_tai)) > 0 Then set_teniho = Wj_jnt_len_tai
                        w_tei_tate = Wj_tei_tate_and
                        w_tei_yoko = Wj_tei_yoko_and
                        w_jnt_len = Wj_jnt_len_and
                        w_tei_kaii = Wj_tei_kai_and
                    ElseIf InStr(1, Wpl_Rc_Syu, "土圧") Then
                        If Len(Trim(Wj_tei_tate_dat)) > 0 Then set_tate = Wj_tei_tate_dat
                        If Len(Trim(Wj_tei_yoko_dat)) > 0 Then set_yoko = Wj_tei_yoko_dat
                        If Len(Trim(Wj_jnt_len_dat)) > 0 Then set_teniho = Wj_jnt_len_dat
                        w_tei_tate = Wj_tei_tate_and
                        w_tei_yoko = Wj_tei_yoko_and
                        w_jnt_len = Wj_jnt_len_and
                        w_tei_kaii = Wj_tei_kai_and
                    End If

                    ' There are ten bar kinds per piece: 0 and 1 are main vertical and horizontal,
                    ' 2 and 3 the alternate diameters, 4 to 7 the same four for the second set,
                    ' and 8 and 9 the reinforcing bars ho_tk and ho_yk. Each vertical kind is
                    ' followed by its horizontal partner, and the pair is printed as one line when
                    ' the horizontal kind finishes.
                    For i = 0 To 9
                        Dim sourui As String = ""
                        Dim bar_kei As String = ""
                        Dim Rigth_Left As String = ""
                        Dim bar_piti As Double = 0
                        Dim name_kei As Double = 0
                        Dim bar_w As Double = 0
                        Dim setti_t1 As String = ""
                        Dim setti_t2 As String = ""
                        Dim setti_h As Double = 0
                        Dim setti_w As Double = 0
                        Dim hok_n As Integer = 0
                        Mo_tei1 = ""

                        Dim zai As String = ""
                        Dim bar_n As Short
                        Dim sota1 As String = ""
                        Dim sota2 As String = ""
                        Dim tuff1 As Double = 0
                        Dim tuff2 As Double = 0
                        Dim splitmes As Double = 0
                        Dim l_bar_ts As String = ""
                        Dim cal_hoso As Double = 0
                        Dim cal_l_bar_n As Double = 0
                        Dim bar_dia As Double = 0
                        Dim kgk_m As String = ""
                        Dim bunbo_m As String = ""
                        Dim str_s1 As String = ""
                        Dim str_s2 As String = ""
                        Dim str_s3 As String = ""
                        Dim str_s4 As String = ""

                        Select Case i

                            '		縦筋 ：４；	縦筋（上下定着）
                            Case 0, 4
                                sourui = "縦筋"
                                str_rep = ""
                                str_rep2 = ""
                                str_rep3 = ""
                                str_rep4 = ""

                                If i = 0 Then
                                    bar_kei = Wpl_Bar_tk0
                                    bar_piti = bari_p0
                                Else
                                    bar_kei = Wpl_Bar_tk10
                                    bar_piti = Val(Wpl_Bar_t_p10) / 1000
                                End If

                                ' A diameter of one character or less, or a non-positive pitch,
                                ' skips the take-off. Control still passes through Bar_Skip, so
                                ' cap bars and the pair's printing still run.
                                If Len(Trim(bar_kei)) <= 1 Or bar_piti <= 0 Then GoTo Bar_Skip

                                ' 定着長さの選定
                                setti_t1 = set_tate
                                setti_t2 = set_tate
                                ' In a 袖垂腰壁 wall, the hanging strip (piece 2) has no bottom
                                ' anchorage and the waist strip (piece 3) has no top anchorage.
                                ' "0" is passed to Calc_Bar_Length for the missing end.
                                If InStr(1, Tpe, "袖垂腰壁") Then
                                    Select Case wk_no
                                        Case 2  '       下定着なし
                                            setti_t1 = "0"
                                        Case 3  '       上定着なし
                                            setti_t2 = "0"
                                    End Select
                                End If

                                ' Vertical bars run the piece height plus gmah, except in the
                                ' hanging strip. setti_w, the piece width, is the length over
                                ' which they are spaced.
                                If wk_no <> 2 Then
                                    setti_h = uch_wk_h(wk_no) + gmah
                                Else
                                    setti_h = uch_wk_h(wk_no)
                                End If
                                setti_w = uch_wk_w(wk_no)

                            Case 1, 5
                                '	横筋（両端定着）
                                sourui = "横筋"
                                If i = 1 Then
                                    bar_kei = Wpl_Bar_yk0
                                    bar_piti = yari_p0
                                Else
                                    bar_kei = Wpl_Bar_yk10
                                    bar_piti = Val(Wpl_Bar_y_p10) / 1000
                                End If

                                If Len(Trim(bar_kei)) <= 1 Or bar_piti <= 0 Then GoTo Bar_Skip

                                '   両端納まり指定の取得
                                setti_t1 = set_yoko
                                setti_t2 = set_yoko
                                ' Each end of a horizontal bar can be overridden by ctL or ctR. In
                                ' a 袖垂腰壁 wall the left wing has no right-end anchorage and the
                                ' right wing no left-end anchorage. Horizontal bars run the piece
                                ' width and are spaced over its height.
                                If Len(Trim(ctL)) > 0 Then setti_t1 = ctL
                                If Len(Trim(ctR)) > 0 Then setti_t2 = ctR

                                If InStr(1, Tpe, "袖垂腰壁") Then
                                    Select Case wk_no
                                        Case 0  '	右定着なし
                                            setti_t2 = "0"
                                        Case 1  '	左定着なし
                                            setti_t1 = "0"
                                    End Select
                                End If
                                setti_h = uch_wk_w(wk_no)
                                setti_w = uch_wk_h(wk_no)

                                ' Padding of 70 spaces puts the horizontal entry in the right-hand
                                ' column when its vertical partner is absent, because the vertical
                                ' case has already cleared str_rep.
                                If i = 5 And Not l_h_D_fg Then str_rep = FixStr(" ", 70)

                            Case 2, 6
                                '		縦腰筋（上下定着）
                                sourui = "縦筋"
                                str_rep = ""
                                str_rep2 = ""
                                str_rep3 = ""
                                str_rep4 = ""

                                If i = 2 Then
                                    bar_kei = Wpl_Bar_tk1
                                    bar_piti = bari_p0
                                Else
                                    bar_kei = Wpl_Bar_tk11
                                    bar_piti = Val(Wpl_Bar_t_p10) / 1000
                                End If

                                If Len(Trim(bar_kei)) <= 1 Or bar_piti <= 0 Then GoTo Bar_Skip

                                ' 定着長さの選定
                                setti_t1 = set_tate
                                setti_t2 = set_tate
                                If InStr(1, Tpe, "袖垂腰壁") Then
                                    Select Case wk_no
                                        Case 2  '       下定着なし
                                            setti_t1 = "0"
                                        Case 3  '       上定着なし
                                            setti_t2 = "0"
                                    End Select
                                End If

                                If wk_no <> 2 Then
                                    setti_h = uch_wk_h(wk_no) + gmah
                                Else
                                    setti_h = uch_wk_h(wk_no)
                                End If
                                setti_w = uch_wk_w(wk_no)

                            Case 3, 7
                                '		横腰筋（両端定着）
                                sourui = "横筋"
                                If i = 3 Then
                                    bar_kei = Wpl_Bar_yk1
                                    bar_piti = yari_p0
                                Else
                                    bar_kei = Wpl_Bar_yk11
                                    bar_piti = Val(Wpl_Bar_y_p10) / 1000
                                End If

                                If Len(Trim(bar_kei)) <= 1 Or bar_piti <= 0 Then GoTo Bar_Skip

                                '   両端納まり指定の取得
                                setti_t1 = set_yoko
                                setti_t2 = set_yoko
                                If Len(Trim(ctL)) > 0 Then setti_t1 = ctL
                                If Len(Trim(ctR)) > 0 Then setti_t2 = ctR

                                If InStr(1, Tpe, "袖垂腰壁") Then
                                    Select Case wk_no
                                        Case 0
                                            setti_t2 = "0"
                                        Case 1
                                            setti_t1 = "0"
                                    End Select
                                End If

                                setti_h = uch_wk_w(wk_no)
                                setti_w = uch_wk_h(wk_no)

                                If i = 3 And Not l_h_fg Then str_rep = FixStr(" ", 70)
                                If i = 7 And Not l_h_U_fg Then str_rep = FixStr(" ", 70)

                            Case 8
                                '	縦補強筋（上下定着）
                                sourui = "縦補強"
                                str_rep = ""
                                bar_kei = ho_tk
                                ' CInt(ho_tn) is the fixed count of vertical reinforcing bars; a
                                ' zero count or a missing diameter skips them.
                                hok_n = CInt(ho_tn)
                                If Len(Trim(bar_kei)) <= 1 Or hok_n = 0 Then GoTo Bar_Skip
                                setti_t1 = set_tate
                                setti_t2 = set_tate
                                setti_h = uch_wk_h(wk_no) + gmah

                            Case 9
                                '		横補強筋（両端定着）
                                sourui = "横補強"
                                bar_kei = ho_yk
                                hok_n = CInt(ho_yn)
                                If Len(Trim(bar_kei)) <= 1 Or hok_n = 0 Then GoTo Bar_Skip
                                setti_t1 = set_yoko
                                setti_t2 = set_yoko
                                If Len(Trim(ctL)) > 0 Then setti_t1 = ctL
                                If Len(Trim(ctR)) > 0 Then setti_t2 = ctR
                                setti_h = uch_wk_w(wk_no)
                                ' The horizontal reinforcing entry is padded into the right-hand
                                ' column when no vertical reinforcing bars exist.
                                If ho_tn <= 0 Then str_rep = FixStr(" ", 70)

                        End Select

                        SJ_Zai = bar_kei
                        SJ_atu = 0
                        Mo_tei1 = ""
                        zai = w_kei
                        ' Get_Mas_Bar_kei returns SJ_atu, which is used below in metres as the bar
                        ' diameter (SJ_atu * 1000 is compared with 13). Mo_tei1 was cleared just
                        ' above, so the grade always comes from column 3 of the steelBar_za_kyo
                        ' row whose column 4 equals the diameter, and it stays blank when no row
                        ' matches.
                        Get_Mas_Bar_kei(bar_kei, SJ_atu, err_mass)

                        '   主筋の材径、また径が鉄筋親データにないとき
                        If Not Len(Trim(Mo_tei1)) > 0 Then
                            '		鉄筋（Master_bar)が未定義なりをチェック
                            For bar_n = 0 To steelBar_za_gn
                                If steelBar_za_kyo(4, bar_n) = bar_kei Then
                                    Mo_tei1 = steelBar_za_kyo(3, bar_n)
                                    Exit For
                                End If
                            Next
                        End If

                        ' zai starts from w_kei and falls back to column 6 of the matching
                        ' steelBar_za_kyo row only when w_kei is blank.
                        If Not Len(Trim(zai)) > 0 Then
                            For bar_n = 0 To steelBar_za_gn
                                If steelBar_za_kyo(4, bar_n) = bar_kei Then
                                    zai = steelBar_za_kyo(6, bar_n)
                                    Exit For
                                End If
                            Next
                        End If

                        sota1 = ""
                        sota2 = ""
                        ' Anchorage lengths for the two ends come from the end specs setti_t1 and
                        ' setti_t2 through Calc_Bar_Length, as numeric strings in the same metres
                        ' as setti_h.
                        Calc_Bar_Length(bar_kei, Mo_tei1, SJ_atu, setti_t1, "壁", kachi_bkt, sota1, err_mass)
                        Calc_Bar_Length(bar_kei, Mo_tei1, SJ_atu, setti_t2, "壁", kachi_bkt, sota2, err_mass)

                        '   2006.10.24 kt対応
                        If Len(Trim(w_tei_tate)) > 0 Then
                            ' When an alternative vertical spec is active, both ends are
                            ' recomputed from it and the longer value of each pair is kept. s1 and
                            ' s2 come from the same spec, so both ends receive the same
                            ' alternative length.
                            Select Case i
                                Case 0, 2, 4, 6, 8
                                    '   縦筋
                                    Dim s1 As String = ""
                                    Dim s2 As String = ""
                                    Calc_Bar_Length(bar_kei, Mo_tei1, SJ_atu, w_tei_tate, "壁", kachi_bkt, s1, err_mass)
                                    Calc_Bar_Length(bar_kei, Mo_tei1, SJ_atu, w_tei_tate, "壁", kachi_bkt, s2, err_mass)
                                    If Val(s1) > Val(sota1) Then sota1 = s1
                                    If Val(s2) > Val(sota2) Then sota2 = s2
                            End Select
                        End If

                        ' Horizontal kinds apply the same longer-of-two rule, using the
                        ' alternative horizontal spec.
                        If Len(Trim(w_tei_yoko)) > 0 Then
                            Select Case i
                                Case 1, 3, 5, 7, 9
                                    '   横筋
                                    Dim s1 As String = ""
                                    Dim s2 As String = ""
                                    Calc_Bar_Length(bar_kei, Mo_tei1, SJ_atu, w_tei_yoko, "壁", kachi_bkt, s1, err_mass)
                                    Calc_Bar_Length(bar_kei, Mo_tei1, SJ_atu, w_tei_yoko, "壁", kachi_bkt, s2, err_mass)
                                    If Val(s1) > Val(sota1) Then sota1 = s1
                                    If Val(s2) > Val(sota2) Then sota2 = s2
                            End Select
                        End If

                        tuff1 = 0
                        tuff2 = 0
                        tuff1 = Val(sota1)
                        tuff2 = Val(sota2)

                        splitmes = 0
                        ' The lap follows the same rule: the larger of the set_teniho and w_jnt_len
                        ' results is used.
                        l_bar_ts = ""
                        Calc_Bar_Length(bar_kei, Mo_tei1, SJ_atu, set_teniho, "壁", kachi_bkt, l_bar_ts, err_mass)
                        If Len(Trim(w_jnt_len)) > 0 Then
                            Dim s2 As String = ""
                            Calc_Bar_Length(bar_kei, Mo_tei1, SJ_atu, w_jnt_len, "壁", kachi_bkt, s2, err_mass)
                            If Val(s2) > Val(l_bar_ts) Then l_bar_ts = s2
                        End If
                        splitmes = Val(l_bar_ts)

                        ' Laps are counted from the full bar length and a stock length chosen by
                        ' diameter: 6 m for 13 mm and below, 7 m above that. A 13 mm bar of 0.4 +
                        ' 12.5 + 0.4 = 13.3 m gets Int(13.3 / 6) = 2 laps; a 0.4 + 2.8 + 0.4 = 3.6
                        ' m bar gets 0.
                        cal_hoso = tuff1 + setti_h + tuff2
                        cal_l_bar_n = 0
                        bar_dia = SJ_atu * 1000
                        If bar_dia <= 13 Then
                            cal_l_bar_n = Int(cal_hoso / 6)
                        Else
                            cal_l_bar_n = Int(cal_hoso / 7)
                        End If

                        ' Vertical bars get at least one lap per storey. The hanging strip gets
                        ' none added, and the waist strip gets one only when its height exceeds
                        ' one lap length.
                        If InStr(1, sourui, "縦") Then
                            If InStr(1, Tpe, "袖垂腰壁") And wk_no = 2 Then
                            ElseIf InStr(1, Tpe, "袖垂腰壁") And wk_no = 3 Then
                                If cal_l_bar_n <= 0 And uch_wk_h(wk_no) > splitmes Then
                                    cal_l_bar_n = 1
                                End If
                            Else
                                If cal_l_bar_n <= 0 Then
                                    cal_l_bar_n = 1
                                End If
                            End If
                        End If

                        ' The lap allowance is lap length times lap count, for example 0.52 x 2 =
                        ' 1.04.
                        splitmes = Val(l_bar_ts) * cal_l_bar_n

                        bar_hon = 0
                        If i < 8 Then
                            ' The bar count comes from Pit2Hon over the spacing length; a count of
                            ' zero skips the kind.
                            bar_hon = Pit2Hon(bar_piti, setti_w)
                            If Not bar_hon > 0 Then GoTo Bar_Skip

                            Dim hoso_flg As Short = 0
                            ' With alternating diameters each diameter carries half the bars. The
                            ' main kind (0, 1, 4, 5) takes bar_hon / 2 through Trim_Keta with no
                            ' decimals, and the alternate kind (2, 3, 6, 7) takes ToRoundDn of the
                            ' same half. Each pair is governed by its own flag: l_h_fg, l_h_U_fg,
                            ' l_v_fg or l_v_U_fg.
                            If i = 0 Or i = 2 Then
                                If l_h_fg Then
                                    If i = 0 Then hoso_flg = 1 Else hoso_flg = 2
                                End If
                            ElseIf i = 4 Or i = 6 Then
                                If l_h_U_fg Then
                                    If i = 4 Then hoso_flg = 1 Else hoso_flg = 2
                                End If
                            ElseIf i = 1 Or i = 3 Then
                                If l_v_fg Then
                                    If i = 1 Then hoso_flg = 1 Else hoso_flg = 2
                                End If
                            ElseIf i = 5 Or i = 7 Then
                                If l_v_U_fg Then
                                    If i = 5 Then hoso_flg = 1 Else hoso_flg = 2
                                End If
                            End If

                            If hoso_flg = 1 Then
                                wk_cal1 = bar_hon / 2
                                wk_cal2 = 0
                                bar_hon = Trim_Keta(wk_cal1, wk_cal2)
                            ElseIf hoso_flg = 2 Then
                                bar_hon = ToRoundDn(bar_hon / 2, 0)
                            End If

                            ' In a 袖垂腰壁 wall, one main vertical or horizontal bar is dropped when
                            ' reinforcing bars exist in that direction.
                            If InStr(1, Tpe, "袖垂腰壁") Then
                                If i = 0 Or i = 4 Then
                                    If ho_tn > 0 Then bar_hon = bar_hon - 1
                                ElseIf i = 1 Or i = 5 Then
                                    If ho_yn > 0 Then bar_hon = bar_hon - 1
                                End If
                            End If

                            ' A double or staggered layout doubles the count for both faces,
                            ' unless that direction has a second set (l_h_D_fg or l_v_D_fg), which
                            ' is counted by its own kinds 4 to 7.
                            If Wpl_Rc_Typ = "ダブル" Or Wpl_Rc_Typ = "チドリ" Then
                                If InStr(1, sourui, "縦筋") And Not l_h_D_fg Then bar_hon = bar_hon * 2
                                If InStr(1, sourui, "横筋") And Not l_v_D_fg Then bar_hon = bar_hon * 2
                            End If
                        Else
                            ' Reinforcing bars use their fixed count, with no pitch, halving or
                            ' doubling.
                            bar_hon = hok_n
                        End If

                        kgk_m = ""
                        str_rep = str_rep & "  " & FixStr(sourui, 6) & " " & FixStr(bar_kei, 3) & " " & FixStr(Mo_tei1, 7) & ":"
                        str_s1 = Format(tuff1, "0.00")
                        str_s2 = Format(tuff2, "0.00")
                        str_s3 = Format(setti_h, "0.00")
                        str_s4 = Format(splitmes, "0.00")
                        ' For reinforcing bars at the free end of a wing or strip, only the
                        ' printed anchorage strings are set to zero. The tuff1 and tuff2 values
                        ' used in the total below keep their computed values.
                        If InStr(1, Tpe, "袖垂腰壁") Then
                            If i = 8 Then
                                '   縦補強
                                Select Case wk_no
                                    Case 2
                                        str_s1 = "0.00"
                                    Case 3
                                        str_s2 = "0.00"
                                End Select
                            ElseIf i = 9 Then
                                '   横補強
                                Select Case wk_no
                                    Case 0
                                        str_s2 = "0.00"
                                    Case 1
                                        str_s1 = "0.00"
                                End Select
                            End If
                        End If

                        '   2011/01/27
                        If InStr(1, sourui, "縦筋") Then
                            ' For vertical bars chained over storeys (kinds 0, 2, 4 and 6, since
                            ' 縦補強 does not contain 縦筋), ew_rensou reshapes the ends. 最下層 replaces
                            ' the top anchorage with girder depth plus lap allowance; 中間層 does the
                            ' same and also drops the bottom anchorage and the lap; 最上層 drops the
                            ' bottom anchorage and the lap but keeps the top anchorage. Both the
                            ' printed strings and the summed values change.
                            If InStr(1, ew_rensou, "最下層") Then
                                str_s2 = CStr(gdU + CDbl(str_s4))
                                tuff2 = Val(str_s2)
                            ElseIf InStr(1, ew_rensou, "中間層") Then
                                str_s1 = Format(0, "0.00")
                                str_s2 = CStr(gdU + CDbl(str_s4))
                                str_s4 = Format(0, "0.00")
                                tuff2 = Val(str_s2)
                                tuff1 = Val(str_s1)
                                splitmes = Val(str_s4)
                            ElseIf InStr(1, ew_rensou, "最上層") Then
                                str_s1 = Format(0, "0.00")
                                str_s4 = Format(0, "0.00")
                                tuff1 = Val(str_s1)
                                splitmes = Val(str_s4)
                            End If
                        End If

                        str_rep = str_rep & "(" & RSet(str_s1, 5) & "+" & RSet(str_s3, 6) _
                             & "+" & RSet(str_s2, 5) & "+" & RSet(str_s4, 5) & ")*" & RSet(CStr(bar_hon), 4)

                        ' Total length is (bottom anchorage + length + lap allowance + top
                        ' anchorage) x count, cut to two decimals, then multiplied by bai. For
                        ' example, (0.40 + 2.80 + 0.52 + 0.40) x 20 = 82.4 m, and bai 2 gives
                        ' 164.80.
                        wk_cal1 = (tuff1 + setti_h + splitmes + tuff2) * Val(bar_hon)
                        wk_cal2 = 2
                        kgk_m = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                        bunbo_m = Format(Val(kgk_m) * Val(bai), "0.00")

                        str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(bunbo_m, 8) & " m "

                        '■繰り返し躯体集計への集計
                        Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", Mo_tei1, bar_kei, "", "m", bunbo_m, "2", "鉄筋数量")

' Both taken and skipped kinds arrive here, so the cap-bar step and the printing below run for
' every kind.
Bar_Skip:
                        ' Cap bars on the free edges of a 袖垂腰壁 wall are taken off when ho_futa
                        ' contains 拾う: the wings (pieces 0 and 1) cap their horizontal bars and
                        ' the strips (2 and 3) cap their vertical bars. Each cap is the thickness
                        ' plus two w_tei anchorages, one cap per two wall bars, so (0.30 + 0.18 +
                        ' 0.30) x 10 = 7.8 m for 20 bars.
                        If InStr(1, ho_futa, "拾う") Then
                            ''	補強筋蓋筋
                            If InStr(1, Tpe, "袖垂腰壁") Then
                                If Len(Trim(bar_kei)) > 1 Then
                                    If i < 8 Then
                                        Dim futa_on As Boolean = True
                                        Select Case wk_no
                                            Case 0, 1
                                                If InStr(1, sourui, "縦筋") Then futa_on = False
                                            Case 2, 3
                                                If InStr(1, sourui, "横筋") Then futa_on = False
                                        End Select

                                        If futa_on Then
                                            sota1 = ""
                                            Calc_Bar_Length(bar_kei, Mo_tei1, SJ_atu, w_tei, "壁", kachi_bkt, sota1, err_mass)
                                            tuff1 = Val(sota1)
                                            Dim ltl As String = Format(Rc_atu, "0.00")
                                            Dim h_n As String = CStr(Val(bar_hon) / 2)

                                            If InStr(1, sourui, "横") And Len(Trim(str_rep2)) <= 0 Then str_rep2 = FixStr(" ", 70)
                                            str_rep2 = str_rep2 & "  " & FixStr(sourui & "蓋", 6) & " " _
                                                     & FixStr(bar_kei, 3) & " " & FixStr(Mo_tei1, 7) & ":"

                                            str_rep2 = str_rep2 & "(" & RSet(Format(tuff1, "0.00"), 5) & "+" & RSet(ltl, 6) _
                                                    & "+" & RSet(Format(tuff1, "0.00"), 5) & "+" & RSet("0.00", 5) & ")*" _
                                                    & RSet(h_n, 4)

                                            wk_cal1 = (tuff1 + Rc_atu + tuff1) * Val(h_n)
                                            wk_cal2 = 2
                                            kgk_m = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")

                                            If Val(kgk_m) > 0 Then
                                                bunbo_m = Format(Val(kgk_m) * Val(bai), "0.00")

                                                str_rep2 = str_rep2 & " *" & RSet(bai, 3) & " =" & RSet(bunbo_m, 8) & " m "

                                                '■繰り返し躯体集計への集計
                                                Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", Mo_tei1, bar_kei, "", "m", bunbo_m, "2", "鉄筋数量")
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' Output happens only when the horizontal kind finishes, so each printed
                        ' line holds a vertical/horizontal pair, followed by its cap-bar line.
                        If InStr(1, sourui, "横") Then
                            If Len(Trim(str_rep)) > 0 Then Output_Line(str_rep)
                            If Len(Trim(str_rep2)) > 0 Then Output_Line(str_rep2)
                        End If
                    Next
                End If
            End If

            '   幅止筋
            If Wpl_Rc_Typ = "ダブル" Or Wpl_Rc_Typ = "チドリ" Then
                ' Tie bars (幅止筋) are taken off for double or staggered layouts. The counts across
                ' the width and the height are Pit2Hon minus one, set to zero when that side is no
                ' longer than the pitch, and each tie is one wall thickness long. With 7 x 4 ties
                ' at 0.18 m the line is 0.18 x 7 x 4 = 5.04 m.
                Dim hab_kei As String = Trim(Wpl_Bar_hbk)
                Dim hab_pit As Double = Val(Wpl_Bar_hbp) / 1000
                If Len(hab_kei) > 1 And hab_pit > 0 Then
                    Dim hab_nw As Integer = 0
                    Dim hab_nh As Integer = 0
                    hab_nw = Pit2Hon(hab_pit, uch_wk_w(wk_no)) - 1
                    hab_nh = Pit2Hon(hab_pit, uch_wk_h(wk_no)) - 1
                    If uch_wk_w(wk_no) <= hab_pit Then hab_nw = 0
                    If uch_wk_h(wk_no) <= hab_pit Then hab_nh = 0
                    If hab_nw > 0 And hab_nh > 0 Then
                        SJ_atu = 0
                        Mo_tei1 = ""
                        If Not Len(Trim(hab_kei)) > 1 Then
                        Else
                            Get_Mas_Bar_kei(hab_kei, SJ_atu, err_mass)
                            If Not Len(Trim(Mo_tei1)) > 0 Then
                                Dim hab_n As Short
                                For hab_n = 0 To steelBar_za_gn
                                    If steelBar_za_kyo(4, hab_n) = hab_kei Then
                                        Mo_tei1 = steelBar_za_kyo(3, hab_n)
                                        Exit For
                                    End If
                                Next
                            End If
                            str_rep = "  " & FixStr("幅止筋", 6) & " " & FixStr(hab_kei, 3) & " " & FixStr(Mo_tei1, 7) & ":"
                            Dim hab_s1 As String = Format(hab_nw, "0")
                            Dim hab_s2 As String = Format(hab_nh, "0")
                            Dim hab_s3 As String = Format(Rc_atu, "0.00")
                            str_rep = str_rep & "(" & RSet(hab_s3, 5) & " *" & RSet(hab_s1, 3) & " *" & RSet(hab_s2, 3) & " )"
                            wk_cal1 = Rc_atu * CDbl(hab_s1) * CDbl(hab_s2)
                            wk_cal2 = 2
                            Dim hab_kgk As String = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                            Dim hab_sum As String = Format(Val(hab_kgk) * Val(bai), "0.00")
                            str_rep = FixStr(str_rep, 52) & " *" & RSet(bai, 3) & " =" & RSet(hab_sum, 8) & " m"
                            Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", Mo_tei1, hab_kei, "", "m", hab_sum, "2", "鉄筋数量")
                            Output_Line(str_rep)
                        End If
                    End If
                End If
            End If
        Next

        ''	開口
        Dim boundary As Double = Val(Wj_bar_not) / 1000
        ' boundary, Wj_bar_not in metres, is the edge distance at or below which an opening or
        ' slit counts as touching the wall edge; it decides anchorages, reinforcement multipliers
        ' and slit lengths below. Mes_Clear makes the first opening print Top_Line and every later
        ' one print Fuk_Line.
        Dim Mes_Clear As Boolean = True

        ' Openings come from the Kai_* arrays indexed 0 to Kai_count, with sizes in metres. An
        ' entry with neither size positive is ignored.
        For i = 0 To Kai_count

            Dim kai_kei As String = ""
            Dim kai_atu As Double = 0
            Dim kai_Mo_tei1 As String = ""

            If Kai_w0(i) <= 0 And Kai_h0(i) <= 0 Then Continue For

            If Mes_Clear Then
                Output_Line(Top_Line)
                Mes_Clear = False
            Else
                Output_Line(Fuk_Line)
            End If

            Dim kai_men As Double = Kai_w0(i) * Kai_h0(i)

            ' Combined door and window types are not full rectangles, so the part beside the door
            ' under the window is subtracted. For w0 2.0, h0 2.1, dw 0.9 and wh 1.2: kai_men = 4.2
            ' - 1.1 x 0.9 = 3.21. 扉窓扉 subtracts both door widths, dw and dw2.
            If Kai_typ(i) = "扉窓" Or Kai_typ(i) = "窓扉" Or Kai_typ(i) = "窓扉窓" Then
                kai_men = Kai_w0(i) * Kai_h0(i) - (Kai_w0(i) - Kai_dw(i)) * (Kai_h0(i) - Kai_wh(i))
            ElseIf Kai_typ(i) = "扉窓扉" Then
                kai_men = Kai_w0(i) * Kai_h0(i) - (Kai_w0(i) - Kai_dw(i) - Kai_dw2(i)) * (Kai_h0(i) - Kai_wh(i))
            End If

            ' The 0.5 m2 limit skips only the concrete, formwork and reveal lines. The bar
            ' deductions and opening reinforcement below still run for small openings.
            If kai_men <= 0.5 Then
                '   開口面積が0.5㎡以下のものは省略
            Else
                kei = "コンクリート"

                Dim name1 As String = "躯体"
                Dim ltw As Double = Rc_atu
                Dim w1 As Double = Kai_w0(i)
                Dim h1 As Double = Kai_h0(i)
                Dim bunbo As String = ""
                Dim kgk_val As Double = 0
                Dim kgk2 As String = ""

                ' Deductions are negative: combined types use -thickness x area, plain openings
                ' use -thickness x w0 x h0. For 0.18 x 1.5 x 1.2 that is -0.324 before trimming.
                If Kai_typ(i) = "扉窓" Or Kai_typ(i) = "窓扉" Or Kai_typ(i) = "窓扉窓" Or Kai_typ(i) = "扉窓扉" Then
                    bunbo = RSet(Format(ltw * -1, "0.00"), 6) & " *" & RSet(Format(kai_men, "0.00"), 6) & "(面積)"
                    wk_cal1 = ltw * -1 * kai_men
                    wk_cal2 = 2
                    kgk_val = Trim_Keta(wk_cal1, wk_cal2)
                    kgk2 = Format(kgk_val * Val(bai), "0.00")
                Else
                    bunbo = RSet(Format(ltw * -1, "0.00"), 6) & " *" & RSet(Format(w1, "0.00"), 6) & " *" _
                                  & RSet(Format(h1, "0.00"), 6) & "  "
                    wk_cal1 = ltw * -1 * w1 * h1
                    wk_cal2 = 2
                    kgk_val = Trim_Keta(wk_cal1, wk_cal2)
                    kgk2 = Format(kgk_val * Val(bai), "0.00")
                End If

                ' Opening lines reuse ks1, fck, mark and slamp, so they book against the same
                ' concrete keys as the wall lines.
                str_rep = "  " & FixStr("開口減", 6) & " " & ks1 & ": " & FixStr(bunbo, 24)
                str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(kgk2, 8) & " m3"
                '■繰り返し躯体集計への集計
                Out_Bui_Syuukei(sou3, LR, kei, fck, "", mark, slamp, "m3", kgk2, "2", "")

                Dim bunbo2 As String = ""
                Dim kgk3_val As Double = 0
                Dim kgk3 As String = ""

                If InStr(1, Rc_Calc_wak, "拾わない") Then
                Else
                    keisen_Flg = False
                    kei = "型枠"
                    bunbo2 = ""
                    kgk3_val = 0
                    kgk3 = ""
                    If Kai_typ(i) = "扉窓" Or Kai_typ(i) = "窓扉" Or Kai_typ(i) = "窓扉窓" Or Kai_typ(i) = "扉窓扉" Then
                        ' Formwork removed on both faces is -2 x area, kept to three decimals for
                        ' combined types and two for plain rectangles.
                        bunbo2 = RSet("-2 *", 7) & RSet(Format(kai_men, "0.000"), 7) & "(面積)"
                        wk_cal1 = -2 * kai_men
                        wk_cal2 = 3
                        kgk3_val = Trim_Keta(wk_cal1, wk_cal2)
                        kgk3 = Format(kgk3_val * Val(bai), "0.00")
                    Else
                        bunbo2 = "-2 * " & RSet(Format(w1, "0.00"), 6) & " *" & RSet(Format(h1, "0.00"), 6) & " "
                        wk_cal1 = -2 * w1 * h1
                        wk_cal2 = 2
                        kgk3_val = Trim_Keta(wk_cal1, wk_cal2)
                        kgk3 = Format(kgk3_val * Val(bai), "0.00")
                    End If
                    str_rep = str_rep & "  " & FixStr(kei, 6) & " " & kws & ": " & FixStr(bunbo2, 23)
                    str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(kgk3, 8) & " m2"
                    Out_Bui_Syuukei(sou3, LR, kei, kws1, "", kws2, kws3, "m2", kgk3, "2", "")
                End If

                Output_Line(str_rep)

                ''	コンクリート開口の小口
                If InStr(1, Kai_ko_yoko(i), "天端") Then
                    ' Reveal formwork (小口) is positive. A 天端 entry adds thickness x opening width
                    ' once; a 側 entry adds thickness x opening height for one side (片) or both
                    ' sides (両). Reveals are booked with kei as it stands here, which is 型枠 only
                    ' when formwork was taken off above.
                    kai_men = Rc_atu * Kai_w0(i)
                    bunbo2 = " 1 * " & RSet(Format(Rc_atu, "0.00"), 6) & " *" & RSet(Format(Kai_w0(i), "0.00"), 6) & " "
                    wk_cal1 = 1 * kai_men
                    wk_cal2 = 3
                    kgk3_val = Trim_Keta(wk_cal1, wk_cal2)
                    kgk3 = Format(kgk3_val * Val(bai), "0.00")

                    str_rep = FixStr(" ", 66) & "  " & FixStr("天端小口", 10) & " " & kws & ": " & FixStr(bunbo2, 23)
                    str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(kgk3, 8) & " m2"

                    Out_Bui_Syuukei(sou3, LR, kei, kws1, "", kws2, kws3, "m2", kgk3, "2", "")

                    Output_Line(str_rep)
                End If

                If InStr(1, Kai_ko_tate(i), "側") Then
                    Dim Flg_ko As Integer = 0
                    If InStr(1, Kai_ko_tate(i), "片") Then
                        Flg_ko = 1
                    ElseIf InStr(1, Kai_ko_tate(i), "両") Then
                        Flg_ko = 2
                    End If
                    If Flg_ko > 0 Then
                        kai_men = Flg_ko * Rc_atu * Kai_h0(i)
                        bunbo2 = " " & RSet(Format(Flg_ko, "0"), 1) _
                            & " * " & RSet(Format(Rc_atu, "0.00"), 6) & " *" & RSet(Format(Kai_h0(i), "0.00"), 6) & " "
                        wk_cal1 = 1 * kai_men
                        wk_cal2 = 3
                        kgk3_val = Trim_Keta(wk_cal1, wk_cal2)
                        kgk3 = Format(kgk3_val * Val(bai), "0.00")

                        str_rep = FixStr(" ", 66) & "  " & FixStr("側面小口", 10) & " " & kws & ": " & FixStr(bunbo2, 23)
                        str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(kgk3, 8) & " m2"

                        Out_Bui_Syuukei(sou3, LR, kei, kws1, "", kws2, kws3, "m2", kgk3, "2", "")

                        Output_Line(str_rep)
                    End If
                End If
            End If

            ' The bar deductions need Rc_Calc_bar to allow bars; otherwise processing of this
            ' opening ends here.
            If InStr(1, Rc_Calc_bar, "拾わない") Then
                Continue For
            End If

            Output_Line("　")

            ' These are the opening's edge distances. By default the opening is centred, so each
            ' side gets half the spare width or height. Kai_LR "L600" fixes the left distance and
            ' derives the right one: with uch_w 5.7 and w0 1.5 this gives 0.6 and 3.6. Kai_UD
            ' works the same way, with U for the top and D for the bottom.
            Dim ltl_w As Double = (uch_w - Kai_w0(i)) / 2
            Dim ltr_w As Double = ltl_w

            Dim ltl_h As Double = (uch_h - Kai_h0(i)) / 2
            Dim ltr_h As Double = ltl_h

            If Len(Trim(Kai_LR(i))) > 1 Then
                If Mid(Kai_LR(i), 1, 1) = "L" Then
                    ltl_w = Val(Mid(Kai_LR(i), 2)) / 1000
                    ltr_w = uch_w - ltl_w - Kai_w0(i)
                ElseIf Mid(Kai_LR(i), 1, 1) = "R" Then
                    ltr_w = Val(Mid(Kai_LR(i), 2)) / 1000
                    ltl_w = uch_w - ltr_w - Kai_w0(i)
                End If
            End If
            If Len(Trim(Kai_UD(i))) > 1 Then
                If Mid(Kai_UD(i), 1, 1) = "U" Then
                    ltl_h = Val(Mid(Kai_UD(i), 2)) / 1000
                    ltr_h = uch_h - ltl_h - Kai_h0(i)
                ElseIf Mid(Kai_UD(i), 1, 1) = "D" Then
                    ltr_h = Val(Mid(Kai_UD(i), 2)) / 1000
                    ltl_h = uch_h - ltr_h - Kai_h0(i)
                End If
            End If

            '   開口による壁筋の控除
            For j = 0 To 7
                ' The deduction loop mirrors bar kinds 0 to 7 of the wall. Bars crossing the
                ' opening are removed with a negative count, and anchorages are included where an
                ' opening edge lies within boundary of the wall edge.
                Dim sourui As String = ""
                Dim bar_kei As String = ""
                Dim Rigth_Left As String = ""
                Dim bar_piti As Double = 0
                Dim keisan_masi As String = ""
                Dim w_str_k2 As String = ""
                Dim setti_t As Double = 0
                Dim setti_w As Double = 0
                Dim hanman As Double = 0
                Dim ko_cal As Double = 0
                kai_Mo_tei1 = ""
                Dim str_s1 As String = ""
                Dim str_s2 As String = ""
                Dim str_s3 As String = ""
                Dim str_s4 As String = ""
                Dim flg_konaka As Boolean = False

                Dim zai As String = ""
                Dim bar_n As Short
                Dim sota1 As String = ""
                Dim sota2 As String = ""
                Dim splitmes As Double = 0
                Dim l_bar_ts As String = ""
                Dim cal_hoso As Double = 0
                Dim cal_l_bar_n As Double = 0
                Dim bar_dia As Double = 0
                Dim kgk_m As String = ""
                Dim bunbo_m As String = ""

                ' flg_konaka marks combined door/window openings, whose waist part below the
                ' window is added back after each deduction.
                If Kai_typ(i) = "扉窓" Or Kai_typ(i) = "窓扉" Or Kai_typ(i) = "窓扉窓" Or Kai_typ(i) = "扉窓扉" Then
                    flg_konaka = True
                End If

                Select Case j
                    '		縦筋（上下定着）
                    Case 0, 4
                        sourui = "縦筋"
                        str_rep = ""
                        str_rep2 = ""
                        str_rep3 = ""
                        str_rep4 = ""

                        If j = 0 Then
                            bar_kei = Wpl_Bar_tk0
                            bar_piti = bari_p0
                        Else
                            bar_kei = Wpl_Bar_tk10
                            bar_piti = Val(Wpl_Bar_t_p10) / 1000
                        End If

                        If Len(Trim(bar_kei)) <= 1 Or bar_piti <= 0 Then GoTo Kai_Bar_Skip
                        ' The deducted length also includes the bottom anchorage when the
                        ' opening's lower edge is within boundary of the wall bottom, and the top
                        ' anchorage when its upper edge is within boundary of the wall top.
                        ' Otherwise the spec for that end stays blank.
                        If ltr_h <= boundary Then keisan_masi = Wj_tei_tate
                        If ltl_h <= boundary Then w_str_k2 = Wj_tei_tate
                        setti_t = Kai_h0(i)
                        setti_w = Kai_w0(i)
                        ' For combined types the waist is hanman high and ko_cal wide. Vertical
                        ' bars use hanman as their length and ko_cal as their spacing length.
                        If flg_konaka Then
                            hanman = Kai_h0(i) - Kai_wh(i)
                            ko_cal = Kai_w0(i) - Kai_dw(i) - Kai_dw2(i)
                        End If

                    Case 1, 5
                        '	横筋（両端定着）
                        sourui = "横筋"
                        If j = 1 Then
                            bar_kei = Wpl_Bar_yk0
                            bar_piti = yari_p0
                        Else
                            bar_kei = Wpl_Bar_yk10
                            bar_piti = Val(Wpl_Bar_y_p10) / 1000
                        End If

                        If Len(Trim(bar_kei)) <= 1 Or bar_piti <= 0 Then GoTo Kai_Bar_Skip
                        ' Horizontal bars take end anchorages the same way at the left and right
                        ' edges, with ctL and ctR overriding the general spec.
                        If ltl_w <= boundary Then
                            keisan_masi = Wj_tei_yoko
                            If Len(Trim(ctL)) > 0 Then keisan_masi = ctL
                        End If
                        If ltr_w <= boundary Then
                            w_str_k2 = Wj_tei_yoko
                            If Len(Trim(ctR)) > 0 Then w_str_k2 = ctR
                        End If
                        setti_t = Kai_w0(i)
                        setti_w = Kai_h0(i)
                        If flg_konaka Then
                            ' For horizontal bars the waist roles swap: ko_cal, the waist height,
                            ' is the spacing length, and hanman, the waist width, is the bar
                            ' length.
                            ko_cal = Kai_h0(i) - Kai_wh(i)
                            hanman = Kai_w0(i) - Kai_dw(i) - Kai_dw2(i)
                        End If
                        If j = 5 And Not l_h_D_fg Then str_rep = FixStr(" ", 70)

                    Case 2, 6
                        '		縦腰筋（上下定着）
                        sourui = "縦筋"
                        str_rep = ""
                        str_rep2 = ""
                        str_rep3 = ""
                        str_rep4 = ""

                        If j = 2 Then
                            bar_kei = Wpl_Bar_tk1
                            bar_piti = bari_p0
                        Else
                            bar_kei = Wpl_Bar_tk11
                            bar_piti = Val(Wpl_Bar_t_p10) / 1000
                        End If

                        If Len(Trim(bar_kei)) <= 1 Or bar_piti <= 0 Then GoTo Kai_Bar_Skip
                        If ltr_h <= boundary Then keisan_masi = Wj_tei_tate
                        If ltl_h <= boundary Then w_str_k2 = Wj_tei_tate
                        setti_t = Kai_h0(i)
                        setti_w = Kai_w0(i)
                        If flg_konaka Then
                            hanman = Kai_h0(i) - Kai_wh(i)
                            ko_cal = Kai_w0(i) - Kai_dw(i) - Kai_dw2(i)
                        End If

                    Case 3, 7
                        '		横腰筋（両端定着）
                        sourui = "横筋"
                        bar_kei = Wpl_Bar_yk1
                        bar_piti = yari_p0
                        If j = 3 Then
                            bar_kei = Wpl_Bar_yk1
                            bar_piti = yari_p0
                        Else
                            bar_kei = Wpl_Bar_yk11
                            bar_piti = Val(Wpl_Bar_y_p10) / 1000
                        End If

                        If Len(Trim(bar_kei)) <= 1 Or bar_piti <= 0 Then GoTo Kai_Bar_Skip
                        If ltl_w <= boundary Then
                            keisan_masi = Wj_tei_yoko
                            If Len(Trim(ctL)) > 0 Then keisan_masi = ctL
                        End If
                        If ltr_w <= boundary Then
                            w_str_k2 = Wj_tei_yoko
                            If Len(Trim(ctR)) > 0 Then w_str_k2 = ctR
                        End If

                        setti_t = Kai_w0(i)
                        setti_w = Kai_h0(i)
                        If flg_konaka Then
                            ko_cal = Kai_h0(i) - Kai_wh(i)
                            hanman = Kai_w0(i) - Kai_dw(i) - Kai_dw2(i)
                        End If
                        If j = 3 And Not l_h_fg Then str_rep = FixStr(" ", 70)
                        If j = 7 And Not l_h_U_fg Then str_rep = FixStr(" ", 70)

                End Select

                zai = w_kei

                Get_Mas_Bar_kei(bar_kei, kai_atu, err_mass)

                '   主筋の材径、また径が鉄筋親データにないとき
                If Not Len(Trim(kai_Mo_tei1)) > 0 Then
                    For bar_n = 0 To steelBar_za_gn
                        If steelBar_za_kyo(4, bar_n) = bar_kei Then
                            kai_Mo_tei1 = steelBar_za_kyo(3, bar_n)
                            Exit For
                        End If
                    Next
                End If

                If Not Len(Trim(zai)) > 0 Then
                    For bar_n = 0 To steelBar_za_gn
                        If steelBar_za_kyo(4, bar_n) = bar_kei Then
                            zai = steelBar_za_kyo(6, bar_n)
                            Exit For
                        End If
                    Next
                End If

                sota1 = ""
                sota2 = ""
                ' kai_atu and kai_Mo_tei1 come from the same diameter and grade lookups as the
                ' wall bars.
                Calc_Bar_Length(bar_kei, kai_Mo_tei1, kai_atu, keisan_masi, "壁", kachi_bkt, sota1, err_mass)
                Calc_Bar_Length(bar_kei, kai_Mo_tei1, kai_atu, w_str_k2, "壁", kachi_bkt, sota2, err_mass)
                kai_tuff1 = 0
                kai_tuff2 = 0
                kai_tuff1 = Val(sota1)
                kai_tuff2 = Val(sota2)
                splitmes = 0
                l_bar_ts = ""

                ' The lap for opening deductions comes from w_len alone.
                Calc_Bar_Length(bar_kei, kai_Mo_tei1, kai_atu, w_len, "壁", kachi_bkt, l_bar_ts, err_mass)
                splitmes = Val(l_bar_ts)
                cal_hoso = kai_tuff1 + setti_t + kai_tuff2
                cal_l_bar_n = 0

                bar_dia = kai_atu * 1000
                If bar_dia <= 13 Then
                    cal_l_bar_n = Int(cal_hoso / 6)
                Else
                    cal_l_bar_n = Int(cal_hoso / 7)
                End If
                ' Vertical deductions get a lap only when a bottom anchorage is being deducted,
                ' and they follow the same strip rules as the wall bars.
                If InStr(1, sourui, "縦") Then
                    If kai_tuff1 > 0 Then
                        If InStr(1, Tpe, "袖垂腰壁") And wk_no = 2 Then
                        ElseIf InStr(1, Tpe, "袖垂腰壁") And wk_no = 3 Then
                            If cal_l_bar_n <= 0 And uch_wk_h(wk_no) > splitmes Then
                                cal_l_bar_n = 1
                            End If
                        Else
                            If cal_l_bar_n <= 0 Then
                                cal_l_bar_n = 1
                            End If
                        End If
                    End If
                End If
                splitmes = Val(l_bar_ts) * cal_l_bar_n

                kai_hon = 0
                ' This counts the bars crossing the opening: pitch over the opening width for
                ' vertical bars or over its height for horizontal ones. The count is then halved
                ' for alternating diameters and doubled for double layouts, exactly as for the
                ' wall.
                kai_hon = Pit2Hon(bar_piti, setti_w)
                If Not kai_hon > 0 Then
                Else
                    hoso_sig = 0
                    If j = 0 Or j = 2 Then
                        If l_h_fg Then
                            If j = 0 Then hoso_sig = 1 Else hoso_sig = 2
                        End If
                    ElseIf j = 4 Or j = 6 Then
                        If l_h_U_fg Then
                            If j = 4 Then hoso_sig = 1 Else hoso_sig = 2
                        End If
                    ElseIf j = 1 Or j = 3 Then
                        If l_v_fg Then
                            If j = 1 Then hoso_sig = 1 Else hoso_sig = 2
                        End If
                    ElseIf j = 5 Or j = 7 Then
                        If l_v_U_fg Then
                            If j = 5 Then hoso_sig = 1 Else hoso_sig = 2
                        End If
                    End If

                    If hoso_sig = 1 Then
                        wk_cal1 = kai_hon / 2
                        wk_cal2 = 0
                        kai_hon = Trim_Keta(wk_cal1, wk_cal2)
                    ElseIf hoso_sig = 2 Then
                        kai_hon = ToRoundDn(kai_hon / 2, 0)
                    End If

                    If Wpl_Rc_Typ = "ダブル" Or Wpl_Rc_Typ = "チドリ" Then
                        If InStr(1, sourui, "縦筋") And Not l_h_D_fg Then kai_hon = kai_hon * 2
                        If InStr(1, sourui, "横筋") And Not l_v_D_fg Then kai_hon = kai_hon * 2
                    End If

                    kgk_m = ""
                    str_rep = str_rep & "  " & FixStr(sourui & "減", 6) & " " & FixStr(bar_kei, 3) & " " & FixStr(kai_Mo_tei1, 7) & ":"
                    str_s1 = Format(kai_tuff1, "0.00")
                    str_s2 = Format(kai_tuff2, "0.00")
                    str_s3 = Format(setti_t, "0.00")
                    str_s4 = Format(splitmes, "0.00")
                    ' The count is negated, so the length and every total booked for the opening
                    ' are deductions, for example (0 + 1.20 + 0 + 0) x -8 = -9.6 m.
                    kai_hon = kai_hon * -1
                    str_rep = str_rep & "(" & RSet(str_s1, 5) & "+" & RSet(str_s3, 6) _
                            & "+" & RSet(str_s2, 5) & "+" & RSet(str_s4, 5) & ")*" & RSet(CStr(kai_hon), 4)

                    wk_cal1 = (kai_tuff1 + setti_t + splitmes + kai_tuff2) * Val(kai_hon)
                    wk_cal2 = 2
                    kgk_m = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                    bunbo_m = Format(Val(kgk_m) * Val(bai), "0.00")

                    str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(bunbo_m, 8) & " m "

                    '■繰り返し躯体集計への集計
                    Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", kai_Mo_tei1, bar_kei, "", "m", bunbo_m, "2", "鉄筋数量")
                End If

Kai_Bar_Skip:
                '	蓋筋
                If w_fut Then
                    If Len(Trim(bar_kei)) > 1 Then
                        sota1 = ""
                        Calc_Bar_Length(bar_kei, kai_Mo_tei1, kai_atu, w_tei, "壁", kachi_bkt, sota1, err_mass)
                        kai_tuff1 = Val(sota1)
                        Dim ltl As String = Format(Rc_atu, "0.00")
                        ' Cap bars close the opening edges. h_n starts as half the deducted count
                        ' (kai_hon is negative, so the sign is flipped), becomes the full count
                        ' when neither end took an anchorage, and is 0 with no line when both ends
                        ' did. Only a positive total is booked.
                        Dim h_n As String = CStr(Val(kai_hon) / 2 * -1)
                        If Val(str_s1) > 0 And Val(str_s2) > 0 Then
                            h_n = CStr(0)
                        Else
                            If Val(str_s1) <= 0 And Val(str_s2) <= 0 Then h_n = CStr(Val(kai_hon) * -1)
                            If InStr(1, sourui, "横") And Len(Trim(str_rep2)) <= 0 Then str_rep2 = FixStr(" ", 70)
                            str_rep2 = str_rep2 & "  " & FixStr(sourui & "蓋", 6) & " " _
                                     & FixStr(bar_kei, 3) & " " & FixStr(kai_Mo_tei1, 7) & ":"
                            str_rep2 = str_rep2 & "(" & RSet(Format(kai_tuff1, "0.00"), 5) & "+" & RSet(ltl, 6) _
                                    & "+" & RSet(Format(kai_tuff1, "0.00"), 5) & "+" & RSet("0.00", 5) & ")*" _
                                    & RSet(h_n, 4)
                            wk_cal1 = (kai_tuff1 + Rc_atu + kai_tuff1) * Val(h_n)
                            wk_cal2 = 2
                            kgk_m = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                            If Val(kgk_m) > 0 Then
                                bunbo_m = Format(Val(kgk_m) * Val(bai), "0.00")
                                str_rep2 = str_rep2 & " *" & RSet(bai, 3) & " =" & RSet(bunbo_m, 8) & " m "
                                Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", kai_Mo_tei1, bar_kei, "", "m", bunbo_m, "2", "鉄筋数量")
                            End If
                        End If
                    End If
                End If

                ' The deduction pair and its cap line are printed after the horizontal kind, as
                ' for the wall bars.
                If InStr(1, sourui, "横") Then
                    If Len(Trim(str_rep)) > 0 Then Output_Line(str_rep)
                    If Len(Trim(str_rep2)) > 0 Then Output_Line(str_rep2)
                End If

                '   腰壁部分
                If hanman <= 0 Or ko_cal <= 0 Then
                Else
                    ' Waist add-back for combined openings: the bars removed across the waist are
                    ' put back with positive counts. Horizontal bars get no anchorage here;
                    ' vertical bars keep the bottom anchorage and get one lap when it is positive.
                    ' The count is Pit2Hon over ko_cal, halved using the hoso_sig of the last
                    ' deduction and doubled for double layouts.
                    kgk_m = ""
                    str_rep4 = str_rep4 & "  " & FixStr(sourui & "腰", 6) & " " & FixStr(bar_kei, 3) & " " & FixStr(kai_Mo_tei1, 7) & ":"
                    If InStr(1, sourui, "横") Then
                        kai_tuff1 = 0
                        kai_tuff2 = 0
                    End If
                    str_s1 = Format(kai_tuff1, "0.00")
                    str_s2 = Format(0, "0.00")
                    str_s3 = Format(hanman, "0.00")
                    cal_l_bar_n = 0
                    splitmes = 0
                    l_bar_ts = ""
                    Calc_Bar_Length(bar_kei, kai_Mo_tei1, kai_atu, w_len, "壁", kachi_bkt, l_bar_ts, err_mass)
                    splitmes = Val(l_bar_ts)
                    cal_hoso = kai_tuff1 + hanman + kai_tuff2
                    Dim koshi_dia As Double = kai_atu * 1000
                    If koshi_dia <= 13 Then
                        cal_l_bar_n = Int(cal_hoso / 6)
                    Else
                        cal_l_bar_n = Int(cal_hoso / 7)
                    End If
                    If InStr(1, sourui, "縦") Then
                        If kai_tuff1 > 0 Then cal_l_bar_n = 1
                    End If
                    splitmes = splitmes * cal_l_bar_n
                    str_s4 = Format(splitmes, "0.00")
                    kai_hon = Pit2Hon(bar_piti, ko_cal)
                    If hoso_sig = 1 Then
                        wk_cal1 = kai_hon / 2
                        wk_cal2 = 0
                        kai_hon = Trim_Keta(wk_cal1, wk_cal2)
                    ElseIf hoso_sig = 2 Then
                        kai_hon = ToRoundDn(kai_hon / 2, 0)
                    End If
                    If Wpl_Rc_Typ = "ダブル" Or Wpl_Rc_Typ = "チドリ" Then
                        If InStr(1, sourui, "縦筋") And Not l_h_D_fg Then kai_hon = kai_hon * 2
                        If InStr(1, sourui, "横筋") And Not l_v_D_fg Then kai_hon = kai_hon * 2
                    End If
                    str_rep4 = str_rep4 & "(" & RSet(str_s1, 5) & "+" & RSet(str_s3, 6) _
                            & "+" & RSet(str_s2, 5) & "+" & RSet(str_s4, 5) & ")*" & RSet(CStr(kai_hon), 4)
                    wk_cal1 = (kai_tuff1 + hanman + splitmes + kai_tuff2) * Val(kai_hon)
                    wk_cal2 = 2
                    kgk_m = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                    If Val(kgk_m) > 0 Then
                        bunbo_m = Format(Val(kgk_m) * Val(bai), "0.00")
                        str_rep4 = str_rep4 & " *" & RSet(bai, 3) & " =" & RSet(bunbo_m, 8) & " m "
                        Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", kai_Mo_tei1, bar_kei, "", "m", bunbo_m, "2", "鉄筋数量")
                    End If

                    If w_fut Then
                        If Len(Trim(bar_kei)) > 1 Then
                            sota1 = ""
                            Calc_Bar_Length(bar_kei, kai_Mo_tei1, kai_atu, w_tei, "壁", kachi_bkt, sota1, err_mass)
                            kai_tuff1 = Val(sota1)
                            Dim ltl As String = Format(Rc_atu, "0.00")
                            ' Waist cap bars are half the waist count, doubled for the horizontal
                            ' bars of 窓扉窓 and 扉窓扉.
                            Dim h_n As String = CStr(Val(kai_hon) / 2)
                            Dim futa_n As Integer = 1
                            If InStr(1, sourui, "横筋") Then
                                If Kai_typ(i) = "窓扉窓" Or Kai_typ(i) = "扉窓扉" Then futa_n = 2
                            End If
                            h_n = CStr(CDbl(h_n) * futa_n)
                            If InStr(1, sourui, "横") And Len(Trim(str_rep3)) <= 0 Then str_rep3 = FixStr(" ", 70)
                            str_rep3 = str_rep3 & "  " & FixStr(sourui & "蓋", 6) & " " _
                                     & FixStr(bar_kei, 3) & " " & FixStr(kai_Mo_tei1, 7) & ":"
                            str_rep3 = str_rep3 & "(" & RSet(Format(kai_tuff1, "0.00"), 5) & "+" & RSet(ltl, 6) _
                                    & "+" & RSet(Format(kai_tuff1, "0.00"), 5) & "+" & RSet("0.00", 5) & ")*" _
                                    & RSet(h_n, 4)
                            wk_cal1 = (kai_tuff1 + Rc_atu + kai_tuff1) * Val(h_n)
                            wk_cal2 = 2
                            kgk_m = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                            If Val(kgk_m) > 0 Then
                                bunbo_m = Format(Val(kgk_m) * Val(bai), "0.00")
                                str_rep3 = str_rep3 & " *" & RSet(bai, 3) & " =" & RSet(bunbo_m, 8) & " m "
                                Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", kai_Mo_tei1, bar_kei, "", "m", bunbo_m, "2", "鉄筋数量")
                            End If
                        End If
                    End If

                    ' Waist and cap lines are printed after the horizontal kind, with a blank line
                    ' before the waist line.
                    If InStr(1, sourui, "横") Then
                        If Len(Trim(str_rep4)) > 0 Then
                            Output_Line("  ")
                            Output_Line(str_rep4)
                        End If
                        If Len(Trim(str_rep3)) > 0 Then Output_Line(str_rep3)
                    End If
                End If
            Next

            '   開口補強筋
            Mes_Clear = True
            ' Opening reinforcement runs with j = 0 for vertical, 1 for horizontal and 2 for
            ' diagonal bars. hok_n bars of diameter hok_kei are placed at each of hok_m places,
            ' and Mes_Clear puts one blank line before the first printed bar of each opening.
            For j = 0 To 2
                Dim hok_name As String = ""
                Dim hok_n As Integer = bari_n(j)
                Dim hok_kei As String = bari_k(j)
                Dim hok_len As Double = 0
                Dim hok_m As Integer = 2
                Dim hok_zai As String = ""
                Dim hok_bar_n As Short
                Dim sota As String = ""
                Dim hok_tei As Double = 0
                Dim hok_jnt As Double = 0
                Dim jnt_s As String = ""
                Dim hok_all As Double = 0
                Dim hok_jn As Double = 0
                Dim hok_dia As Double = 0
                Dim hok_hon As Integer = 0
                Dim kgk_m As String = ""
                Dim bunbo_m As String = ""
                Dim str_s1 As String = ""
                Dim str_s2 As String = ""
                Dim str_s3 As String = ""
                Dim str_s4 As String = ""

                Select Case j
                    Case 0
                        hok_name = "補強縦"
                        hok_len = Kai_h0(i)
                        ' Vertical bars sit on both sides of the opening. A side within boundary
                        ' of the wall edge drops out, so hok_m ranges from 2 down to 0.
                        If ltl_w <= boundary Then hok_m = hok_m - 1
                        If ltr_w <= boundary Then hok_m = hok_m - 1
                        If Len(Trim(Kai_hkt(i))) > 0 Then
                            ' An override such as "2-D13" gives the count from the part before -D
                            ' and the diameter from D onward, here 2 and D13. A string without -D
                            ' after the first character, or a count of 0, keeps the defaults.
                            Dim pos_d As Integer = InStr(1, Kai_hkt(i), "-D")
                            If pos_d > 1 Then
                                Dim hk_n As Integer = 0
                                Dim hk_kei As String = ""
                                hk_n = CInt(Val(Mid(Kai_hkt(i), 1, pos_d - 1)))
                                hk_kei = Mid(Kai_hkt(i), pos_d + 1)
                                If hk_n > 0 Then
                                    hok_n = hk_n
                                    hok_kei = hk_kei
                                End If
                            End If
                        End If
                        str_rep = ""
                    Case 1
                        hok_name = "補強横"
                        hok_len = Kai_w0(i)
                        If ltl_h <= boundary Then hok_m = hok_m - 1
                        If ltr_h <= boundary Then hok_m = hok_m - 1
                        If Len(Trim(Kai_hky(i))) > 0 Then
                            Dim pos_d As Integer = InStr(1, Kai_hky(i), "-D")
                            If pos_d > 1 Then
                                Dim hk_n As Integer = 0
                                Dim hk_kei As String = ""
                                hk_n = CInt(Val(Mid(Kai_hky(i), 1, pos_d - 1)))
                                hk_kei = Mid(Kai_hky(i), pos_d + 1)
                                If hk_n > 0 Then
                                    hok_n = hk_n
                                    hok_kei = hk_kei
                                End If
                            End If
                        End If
                        str_rep = ""
                    Case 2
                        hok_name = "補強斜"
                        hok_len = 0
                        ' Diagonal bars sit at four corners. An opening touching two adjoining
                        ' wall edges leaves one corner; touching a single edge leaves two.
                        hok_m = 4
                        If ltl_w <= boundary And ltl_h <= boundary Then
                            hok_m = 1
                        ElseIf ltl_w <= boundary And ltr_h <= boundary Then
                            hok_m = 1
                        ElseIf ltr_w <= boundary And ltl_h <= boundary Then
                            hok_m = 1
                        ElseIf ltr_w <= boundary And ltr_h <= boundary Then
                            hok_m = 1
                        ElseIf ltl_w <= boundary Then
                            hok_m = 2
                        ElseIf ltr_w <= boundary Then
                            hok_m = 2
                        ElseIf ltl_h <= boundary Then
                            hok_m = 2
                        ElseIf ltr_h <= boundary Then
                            hok_m = 2
                        End If
                        If Len(Trim(Kai_hkn(i))) > 0 Then
                            Dim pos_d As Integer = InStr(1, Kai_hkn(i), "-D")
                            If pos_d > 1 Then
                                Dim hk_n As Integer = 0
                                Dim hk_kei As String = ""
                                hk_n = CInt(Val(Mid(Kai_hkn(i), 1, pos_d - 1)))
                                hk_kei = Mid(Kai_hkn(i), pos_d + 1)
                                If hk_n > 0 Then
                                    hok_n = hk_n
                                    hok_kei = hk_kei
                                End If
                            End If
                        End If
                        str_rep = ""
                End Select

                ' When diagonal bars have no count but Wpl_Bar_kai is set, the bar take-off is
                ' skipped and only the piece count further down is booked.
                If j = 2 And hok_n <= 0 And hok_m > 0 And Len(Trim(Wpl_Bar_kai)) > 0 Then
                Else
                    If hok_n <= 0 Or hok_m <= 0 Then GoTo Hok_Skip
                    kai_kei = hok_kei
                    kai_atu = 0
                    kai_Mo_tei1 = ""
                    hok_zai = ""
                    If Not Len(Trim(kai_kei)) > 1 Then GoTo Hok_Skip

                    If Mes_Clear Then
                        Output_Line("  ")
                        Mes_Clear = False
                    End If

                    Get_Mas_Bar_kei(kai_kei, kai_atu, err_mass)
                    If Not Len(Trim(kai_Mo_tei1)) > 0 Then
                        For hok_bar_n = 0 To steelBar_za_gn
                            If steelBar_za_kyo(4, hok_bar_n) = kai_kei Then
                                kai_Mo_tei1 = steelBar_za_kyo(3, hok_bar_n)
                                Exit For
                            End If
                        Next
                    End If
                    If Not Len(Trim(hok_zai)) > 0 Then
                        For hok_bar_n = 0 To steelBar_za_gn
                            If steelBar_za_kyo(4, hok_bar_n) = kai_kei Then
                                hok_zai = steelBar_za_kyo(6, hok_bar_n)
                                Exit For
                            End If
                        Next
                    End If

                    '	必要鉄筋データより基本、継手の長さを算出
                    sota = ""
                    ' An anchorage from Wj_tei_kai is added at both ends, laps are counted as for
                    ' wall bars, and the total is (2 x anchorage + length + laps) x hok_n x hok_m.
                    ' A 1.2 m high opening with 0.5 m anchorages and 2 bars on 2 sides gives (0.5
                    ' + 1.2 + 0.5) x 4 = 8.8 m. Diagonal bars have length 0, so they are two
                    ' anchorages long.
                    Calc_Bar_Length(kai_kei, kai_Mo_tei1, kai_atu, Wj_tei_kai, "壁", kachi_bkt, sota, err_mass)
                    hok_tei = Val(sota)
                    hok_jnt = 0
                    jnt_s = ""
                    Calc_Bar_Length(kai_kei, kai_Mo_tei1, kai_atu, w_len, "壁", kachi_bkt, jnt_s, err_mass)
                    hok_jnt = Val(jnt_s)
                    hok_all = hok_tei + hok_len + hok_tei
                    hok_jn = 0
                    hok_dia = kai_atu * 1000
                    If hok_dia <= 13 Then
                        hok_jn = Int(hok_all / 6)
                    Else
                        hok_jn = Int(hok_all / 7)
                    End If
                    ' When kaikou_tate contains 壁高, vertical reinforcing bars run the full clear
                    ' height with exactly one lap, instead of the opening height.
                    If j = 0 And InStr(1, kaikou_tate, "壁高") Then
                        hok_len = uch_h
                        hok_jn = 1
                    End If
                    hok_jnt = Val(jnt_s) * hok_jn

                    kgk_m = ""
                    str_rep = str_rep & "  " & FixStr(hok_name, 6) & " " & FixStr(kai_kei, 3) & " " & FixStr(kai_Mo_tei1, 7) & ":"
                    str_s1 = Format(hok_tei, "0.00")
                    str_s2 = Format(hok_tei, "0.00")
                    str_s3 = Format(hok_len, "0.00")
                    str_s4 = Format(hok_jnt, "0.00")
                    hok_hon = hok_n * hok_m
                    str_rep = str_rep & "(" & RSet(str_s1, 5) & "+" & RSet(str_s3, 6) _
                            & "+" & RSet(str_s2, 5) & "+" & RSet(str_s4, 5) & ")*" & RSet(CStr(hok_hon), 4)
                    wk_cal1 = (hok_tei + hok_len + hok_jnt + hok_tei) * Val(hok_hon)
                    wk_cal2 = 2
                    kgk_m = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                    bunbo_m = Format(Val(kgk_m) * Val(bai), "0.00")
                    str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(bunbo_m, 8) & " m "
                    '■繰り返し躯体集計への集計
                    Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", kai_Mo_tei1, kai_kei, "", "m", bunbo_m, "2", "鉄筋数量")
                    If Len(Trim(str_rep)) > 0 Then Output_Line(str_rep)

                    ' Combined openings get extra waist reinforcement. Vertical bars are koshi_h
                    ' long, at one place for 扉窓 and 窓扉 and two for the three-part types;
                    ' horizontal bars are koshi_w long with no anchorage; diagonal bars are one
                    ' anchorage long, with none for 扉窓扉. Kai_hkt and Kai_hkn override the place
                    ' counts through Val, so "2-D13" counts as 2.
                    If Kai_typ(i) = "扉窓" Or Kai_typ(i) = "窓扉" Or Kai_typ(i) = "窓扉窓" Or Kai_typ(i) = "扉窓扉" Then
                        Dim hok_ws As Double = 0
                        Dim koshi_w As Double = Kai_w0(i) - Kai_dw(i) - Kai_dw2(i)
                        Dim koshi_h As Double = Kai_h0(i) - Kai_wh(i)
                        ' A non-positive waist size jumps to Hok_Skip, which also passes over the
                        ' diagonal piece count.
                        If koshi_w <= 0 Or koshi_h <= 0 Then GoTo Hok_Skip
                        If hok_n > 0 Then
                            Select Case j
                                Case 0
                                    hok_name = "補腰縦"
                                    hok_len = koshi_h
                                    If Kai_typ(i) = "扉窓" Or Kai_typ(i) = "窓扉" Then
                                        hok_m = 1
                                    ElseIf Kai_typ(i) = "窓扉窓" Then
                                        hok_m = 2
                                    ElseIf Kai_typ(i) = "扉窓扉" Then
                                        hok_m = 2
                                    End If
                                    If Len(Trim(Kai_hkt(i))) > 0 Then hok_m = CInt(Val(Kai_hkt(i)))
                                    str_rep = ""
                                    hok_ws = 0
                                Case 1
                                    hok_name = "補腰横"
                                    hok_len = koshi_w
                                    hok_m = 1
                                    str_rep = ""
                                    hok_tei = 0
                                    hok_ws = 0
                                Case 2
                                    hok_name = "補腰斜"
                                    hok_len = 0
                                    If Kai_typ(i) = "扉窓" Or Kai_typ(i) = "窓扉" Then
                                        hok_m = 1
                                    ElseIf Kai_typ(i) = "窓扉窓" Then
                                        hok_m = 2
                                    ElseIf Kai_typ(i) = "扉窓扉" Then
                                        hok_m = 0
                                    End If
                                    If Len(Trim(Kai_hkn(i))) > 0 Then hok_m = CInt(Val(Kai_hkn(i)))
                                    str_rep = ""
                            End Select

                            If hok_n <= 0 Or hok_m <= 0 Then GoTo Hok_Skip
                            hok_hon = hok_n * hok_m
                            hok_jnt = 0
                            jnt_s = ""
                            Calc_Bar_Length(kai_kei, kai_Mo_tei1, kai_atu, w_len, "壁", kachi_bkt, jnt_s, err_mass)
                            hok_jnt = Val(jnt_s)
                            ' Only one anchorage enters the waist bar length, plus hok_ws, which
                            ' is 0 in every case.
                            hok_all = hok_tei + hok_len + hok_ws
                            hok_jn = 0
                            Dim koshi_dia As Double = kai_atu * 1000
                            If koshi_dia <= 13 Then
                                hok_jn = Int(hok_all / 6)
                            Else
                                hok_jn = Int(hok_all / 7)
                            End If
                            hok_jnt = Val(jnt_s) * hok_jn
                            str_s1 = Format(hok_tei, "0.00")
                            str_s2 = Format(hok_ws, "0.00")
                            str_s3 = Format(hok_len, "0.00")
                            str_s4 = Format(hok_jnt, "0.00")
                            kgk_m = ""
                            str_rep = "  " & FixStr(hok_name, 6) & " " & FixStr(kai_kei, 3) & " " & FixStr(kai_Mo_tei1, 7) & ":"
                            str_rep = str_rep & "(" & RSet(str_s1, 5) & "+" & RSet(str_s3, 6) _
                                    & "+" & RSet(str_s2, 5) & "+" & RSet(str_s4, 5) & ")*" & RSet(CStr(hok_hon), 4)
                            wk_cal1 = (hok_tei + hok_len + hok_jnt + hok_ws) * Val(hok_hon)
                            wk_cal2 = 2
                            kgk_m = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                            bunbo_m = Format(Val(kgk_m) * Val(bai), "0.00")
                            str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(bunbo_m, 8) & " m "
                            Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", kai_Mo_tei1, kai_kei, "", "m", bunbo_m, "2", "鉄筋数量")
                            If Len(Trim(str_rep)) > 0 Then Output_Line(str_rep)
                        End If
                    End If
                End If

                ' Diagonal piece count: Wpl_Bar_kai is split at double underscores into name, size
                ' and unit, and hok_m x bai places are booked under that name.
                If j = 2 And hok_m > 0 And Len(Trim(Wpl_Bar_kai)) > 0 Then
                    Dim kai_s1 As String = ""
                    Dim kai_s2 As String = ""
                    Dim kai_s3 As String = ""
                    Dim kai_src As String = Wpl_Bar_kai
                    If InStr(1, kai_src, "__") Then
                        kai_s1 = Mid(kai_src, 1, InStr(1, kai_src, "__") - 1)
                        kai_src = Mid(kai_src, InStr(1, kai_src, "__") + 2)
                        If InStr(1, kai_src, "__") Then
                            kai_s2 = Mid(kai_src, 1, InStr(1, kai_src, "__") - 1)
                            kai_s3 = Mid(kai_src, InStr(1, kai_src, "__") + 2)
                        End If
                    End If
                    Dim kai_sum As String = Format(hok_m * Val(bai), "0.00")
                    str_rep = "  " & FixStr(kai_s1 & " " & kai_s2, 18) & ":" & FixStr(" ", 36) & " =" & RSet(kai_sum, 8) & " か所"
                    Out_Bui_Syuukei(sou3, LR, "鉄筋", kai_s1, "", kai_s2, "", kai_s3, kai_sum, "", "")
                    If Len(Trim(str_rep)) > 0 Then Output_Line(str_rep)
                End If
Hok_Skip:
            Next
        Next

        ''	構造スリット
        Dim srt_t1 As Double = Val(Wj_srt_t1)
        ' Slit settings: srt_t1 is the minimum vertical slit width in mm, srt_y1 the default
        ' horizontal width, and srt_rate the width-per-length ratio from an a/b string, so "1/100"
        ' gives 0.01. A missing or leading slash leaves the ratio at 0.
        Dim srt_y1 As Double = Val(Wj_srt_y1)
        Dim srt_rate As Double = 0
        Dim srt_name As String = ""
        If InStr(1, Wj_srt_t2, "/") Then
            If InStr(1, Wj_srt_t2, "/") > 1 Then
                Dim rate_s1 As String = Trim(Mid(Wj_srt_t2, 1, InStr(1, Wj_srt_t2, "/") - 1))
                Dim rate_s2 As String = Trim(Mid(Wj_srt_t2, InStr(1, Wj_srt_t2, "/") + 1))
                If Len(Trim(rate_s1)) > 0 And Len(Trim(rate_s2)) > 0 Then srt_rate = Val(rate_s1) / Val(rate_s2)
            End If
        End If

        ' Srt_Ele_Lst.dat in Data_Dir is opened once on file number 21 when it exists and is not
        ' empty. It is rescanned from the start for each slit and closed before the procedure ends
        ' normally.
        Dim srt_file As String = Data_Dir & "\Srt_Ele_Lst.dat"
        Dim srt_open As Boolean = False
        If Len(Dir(srt_file, FileAttribute.Normal)) > 0 Then
            If FileLen(srt_file) > 0 Then
                FileOpen(21, srt_file, OpenMode.Input)
                srt_open = True
            End If
        End If

        Mes_Clear = True
        ' Each slit entry Srt_fu(i) holds four keys joined by double underscores; blank entries
        ' are ignored.
        For i = 0 To Srt_count

            If Len(Trim(Srt_fu(i))) <= 0 Then Continue For

            Dim str_SL As String = ""
            Dim cui_Site As String = ""
            Dim hou_pit As String = ""
            Dim siji As String = ""
            Dim fu_w As String = ""

            Dim w_sua As Integer = InStr(1, Srt_fu(i), "__")
            If w_sua > 0 Then
                str_SL = Mid(Srt_fu(i), 1, w_sua - 1)
                fu_w = Mid(Srt_fu(i), w_sua + 2)
                Dim w_sub As Integer = InStr(1, fu_w, "__")
                If w_sub > 0 Then
                    cui_Site = Mid(fu_w, 1, w_sub - 1)
                    fu_w = Mid(fu_w, w_sub + 2)
                    Dim w_sub_rds As Integer = InStr(1, fu_w, "__")
                    If w_sub_rds > 0 Then
                        hou_pit = Mid(fu_w, 1, w_sub_rds - 1)
                        siji = Mid(fu_w, w_sub_rds + 2)
                    End If
                End If
            End If
            srt_name = cui_Site

            ' The first list line whose first four fields equal the keys fills only the slit
            ' fields that are blank or non-positive, converting mm values to m. The Srt_* arrays
            ' are written in place, so the filled values remain after the call.
            If srt_open Then
                Seek(21, 1)
                Do While Not EOF(21)
                    Dim lngn As String = LineInput(21)
                    ReDim temp2(Sum_Max_no)
                    Line_Analysis_IO(lngn, temp2, Sum_Max_no)
                    If (str_SL = temp2(0)) And (cui_Site = temp2(1)) And (hou_pit = temp2(2)) And (siji = temp2(3)) Then
                        If Not Len(Trim(Srt_pos(i))) > 0 Then Srt_pos(i) = temp2(2)
                        If Not Len(Trim(Srt_ww(i))) > 0 Then Srt_ww(i) = temp2(3)
                        If Not Len(Trim(Srt_sk(i))) > 0 Then Srt_sk(i) = temp2(4)
                        If Srt_sp(i) <= 0 Then Srt_sp(i) = Val(temp2(5)) / 1000
                        If Srt_sl(i) <= 0 Then Srt_sl(i) = Val(temp2(6)) / 1000
                        If Not Len(Trim(Srt_sn(i))) > 0 Then Srt_sn(i) = temp2(7)
                        If Srt_hn(i) <= 0 Then Srt_hn(i) = Val(temp2(8))
                        If Not Len(Trim(Srt_hk(i))) > 0 Then Srt_hk(i) = temp2(9)
                        Exit Do
                    End If
                Loop
            End If

            ' A slit that still has no position is skipped. Only 鉛直 and 水平 slits are measured; any
            ' other position continues with the next slit.
            If Not Len(Trim(Srt_pos(i))) > 0 Then Continue For

            Dim W_sun As Double = Val(Srt_LL(i)) / 1000
            Dim sunL_R As String = ""
            Dim sunL As Double = 0
            Dim sunU_D As String = ""
            Dim sunU As Double = 0

            ' Srt_LR gives the slit position as L or R plus an offset in mm for vertical slits, or
            ' D or U plus an offset for horizontal ones. An offset within boundary means the slit
            ' is at the wall edge.
            If InStr(1, Srt_LR(i), "L") Or InStr(1, Srt_LR(i), "R") Then
                ''Ｌ，Ｒ位置寄せ
                sunL_R = Mid(Srt_LR(i), 1, 1)
                If Len(Trim(Srt_LR(i))) > 1 Then
                    sunL = Val(Mid(Srt_LR(i), 2)) / 1000 ' 「中心寄り」距離取得
                End If
            ElseIf InStr(1, Srt_LR(i), "D") Or InStr(1, Srt_LR(i), "U") Then
                ''　上下定着
                sunU_D = Mid(Srt_LR(i), 1, 1)
                If Len(Trim(Srt_LR(i))) > 1 Then
                    sunU = Val(Mid(Srt_LR(i), 2)) / 1000 ' 「中心寄り」距離取得
                End If
            End If

            Dim slit_w As Double = 0

            ' Vertical slit length is Srt_LL in mm when given. Otherwise it is the left or right
            ' edge height, l_h or r_h, less the height of every opening on that side within
            ' boundary of the wall edge, provided the slit itself lies within boundary. A
            ' non-positive length skips the slit.
            If Trim(Srt_pos(i)) = "鉛直" Then
                If Not Len(Trim(Srt_LL(i))) > 0 Then
                    If sunL_R = "L" Then
                        W_sun = l_h
                    ElseIf sunL_R = "R" Then
                        W_sun = r_h
                    End If
                    If Len(Trim(sunL_R)) > 0 And sunL <= boundary Then
                        For j = 0 To Kai_count
                            If Kai_w0(j) <= 0 And Kai_h0(j) <= 0 Then Continue For
                            Dim sl_l As Double = (uch_w - Kai_w0(j)) / 2
                            Dim sl_r As Double = sl_l
                            If Len(Trim(Kai_LR(j))) > 1 Then
                                If Mid(Kai_LR(j), 1, 1) = "L" Then
                                    sl_l = Val(Mid(Kai_LR(j), 2)) / 1000
                                    sl_r = uch_w - sl_l - Kai_w0(j)
                                ElseIf Mid(Kai_LR(j), 1, 1) = "R" Then
                                    sl_r = Val(Mid(Kai_LR(j), 2)) / 1000
                                    sl_l = uch_w - sl_r - Kai_w0(j)
                                End If
                            End If
                            If sunL_R = "L" And sl_l <= boundary Then
                                W_sun = W_sun - Kai_h0(j)
                            ElseIf sunL_R = "R" And sl_r <= boundary Then
                                W_sun = W_sun - Kai_h0(j)
                            End If
                        Next
                    End If
                Else
                    W_sun = Val(Srt_LL(i)) / 1000
                End If
                If W_sun <= 0 Then Continue For

                If Mes_Clear Then
                    Output_Line(Top_Line)
                    Mes_Clear = False
                Else
                    Output_Line("  ")
                End If

                Dim sl_bunbo As String = ""
                Dim sl_val As Double = 0
                Dim sl_sum As String = ""
                Dim sl_ww As String = ""
                If Len(Trim(Srt_ww(i))) > 0 Then
                    sl_ww = Srt_ww(i)
                ElseIf Not Len(Trim(Srt_ww(i))) > 0 Then
                    ' An unset vertical width is the slit length in mm times srt_rate, rounded up
                    ' to a 5 mm step and raised to at least srt_t1. With a 2800 mm slit and rate
                    ' 0.01, 28 mm has sl_10 = 2 and sl_mod = 8, giving 30; 22 mm gives 25; 20 mm
                    ' stays 20.
                    Dim sl_mm As Double = W_sun * 1000 * srt_rate
                    Dim sl_10 As Integer = ToRoundDn(sl_mm / 10, 0)
                    Dim sl_mod As Integer = CInt(sl_mm - sl_10 * 10)
                    If sl_mod = 0 Then
                        sl_ww = CStr(sl_10 * 10)
                    ElseIf sl_mod < 5 Then
                        sl_ww = CStr(sl_10 * 10 + 5)
                    Else
                        sl_ww = CStr((sl_10 + 1) * 10)
                    End If
                    If Val(sl_ww) < srt_t1 Then sl_ww = CStr(srt_t1)
                End If
                sl_bunbo = "(" & RSet(Format(W_sun, "0.00"), 5) & " )"
                sl_sum = Format(W_sun * Val(bai), "0.00")
                ' kws2 and kws3 are reused as the slit name and the orientation-and-width label,
                ' such as 鉛直 幅30. They key the slit totals and the formwork master entry.
                kws2 = Trim(srt_name)
                kws3 = "鉛直 幅" & sl_ww
                slit_w = Val(sl_ww) / 1000
                str_rep = "  " & FixStr("ｽﾘｯﾄ", 6) & " " & FixStr(kws2, 6) & FixStr(kws3, 11) & ":" & FixStr(sl_bunbo, 25)
                str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(sl_sum, 8) & " m"
                Output_Line(str_rep)
                keisen_Flg = True
                Out_Bui_Syuukei(sou3, LR, "型枠", "構造ｽﾘｯﾄ", "", kws2, kws3, "m", sl_sum, "2", "")

                ' A slit formwork item not yet in master_Wak_* is appended right after the last
                ' non-blank row. wak_idx holds that row, so with an empty table the new item lands
                ' at index 1.
                Dim wak_idx As Integer = 0
                Dim wak_hit As Boolean = False
                Dim wak_n As Integer
                For wak_n = 0 To master_Wak_n
                    If Len(Trim(master_Wak_kou(wak_n))) > 0 Then
                        wak_idx = wak_n
                        If master_Wak_kou(wak_n) = "構造ｽﾘｯﾄ" And master_Wak_te1(wak_n) = kws2 And master_Wak_te2(wak_n) = kws3 Then
                            wak_hit = True
                            Exit For
                        End If
                    End If
                Next
                If Not wak_hit Then
                    master_Wak_bui(wak_idx + 1) = "材工"
                    master_Wak_ksy(wak_idx + 1) = "型枠"
                    master_Wak_kou(wak_idx + 1) = "構造ｽﾘｯﾄ"
                    master_Wak_zai(wak_idx + 1) = ""
                    master_Wak_te1(wak_idx + 1) = kws2
                    master_Wak_te2(wak_idx + 1) = kws3
                    master_Wak_tan(wak_idx + 1) = "m"
                    master_Wak_p1(wak_idx + 1) = ""
                    master_Wak_p2(wak_idx + 1) = ""
                    master_Wak_p3(wak_idx + 1) = ""
                    master_Wak_p4(wak_idx + 1) = ""
                    master_Wak_p5(wak_idx + 1) = ""
                End If

            ElseIf Trim(Srt_pos(i)) = "水平" Then
                ' Horizontal slit length is Srt_LL in mm when given. Otherwise it is the bottom
                ' edge length r_w, less the width of each opening whose lower or upper edge is
                ' within boundary; an opening near both edges is subtracted twice.
                If Not Len(Trim(Srt_LL(i))) > 0 Then
                    W_sun = r_w
                    For j = 0 To Kai_count
                        If Kai_w0(j) <= 0 And Kai_h0(j) <= 0 Then Continue For
                        Dim sl_u As Double = (uch_h - Kai_h0(j)) / 2
                        Dim sl_d As Double = sl_u
                        If Len(Trim(Kai_UD(j))) > 1 Then
                            If Mid(Kai_UD(j), 1, 1) = "U" Then
                                sl_u = Val(Mid(Kai_UD(j), 2)) / 1000
                                sl_d = uch_h - sl_u - Kai_h0(j)
                            ElseIf Mid(Kai_UD(j), 1, 1) = "D" Then
                                sl_d = Val(Mid(Kai_UD(j), 2)) / 1000
                                sl_u = uch_h - sl_d - Kai_h0(j)
                            End If
                        End If
                        If sl_d <= boundary Then W_sun = W_sun - Kai_w0(j)
                        If sl_u <= boundary Then W_sun = W_sun - Kai_w0(j)
                    Next
                Else
                    W_sun = Val(Srt_LL(i)) / 1000
                End If
                If W_sun <= 0 Then Continue For

                If Mes_Clear Then
                    Output_Line(Top_Line)
                    Mes_Clear = False
                Else
                    Output_Line("  ")
                End If

                Dim sl_bunbo As String = ""
                Dim sl_val As Double = 0
                Dim sl_sum As String = ""
                Dim sl_ww As String = ""
                If Len(Trim(Srt_ww(i))) > 0 Then
                    sl_ww = Srt_ww(i)
                ElseIf Not Len(Trim(Srt_ww(i))) > 0 Then
                    ' An unset horizontal width takes srt_y1 without rounding.
                    sl_ww = CStr(srt_y1)
                End If
                sl_bunbo = "(" & RSet(Format(W_sun, "0.00"), 5) & " )"
                sl_sum = Format(W_sun * Val(bai), "0.00")
                kws2 = srt_name
                kws3 = "水平 幅" & sl_ww
                slit_w = Val(sl_ww) / 1000
                str_rep = "  " & FixStr("ｽﾘｯﾄ", 6) & " " & FixStr(kws2, 6) & FixStr(kws3, 11) & ":" & FixStr(sl_bunbo, 25)
                str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(sl_sum, 8) & " m"
                Output_Line(str_rep)
                keisen_Flg = True
                Out_Bui_Syuukei(sou3, LR, "型枠", "構造ｽﾘｯﾄ", "", kws2, kws3, "m", sl_sum, "2", "")

                Dim wak_idx As Integer = 0
                Dim wak_hit As Boolean = False
                Dim wak_n As Integer
                For wak_n = 0 To master_Wak_n
                    If Len(Trim(master_Wak_kou(wak_n))) > 0 Then
                        wak_idx = wak_n
                        If master_Wak_kou(wak_n) = "構造ｽﾘｯﾄ" And master_Wak_te1(wak_n) = kws2 And master_Wak_te2(wak_n) = kws3 Then
                            wak_hit = True
                            Exit For
                        End If
                    End If
                Next
                If Not wak_hit Then
                    master_Wak_bui(wak_idx + 1) = "材工"
                    master_Wak_ksy(wak_idx + 1) = "型枠"
                    master_Wak_kou(wak_idx + 1) = "構造ｽﾘｯﾄ"
                    master_Wak_zai(wak_idx + 1) = ""
                    master_Wak_te1(wak_idx + 1) = kws2
                    master_Wak_te2(wak_idx + 1) = kws3
                    master_Wak_tan(wak_idx + 1) = "m"
                    master_Wak_p1(wak_idx + 1) = ""
                    master_Wak_p2(wak_idx + 1) = ""
                    master_Wak_p3(wak_idx + 1) = ""
                    master_Wak_p4(wak_idx + 1) = ""
                    master_Wak_p5(wak_idx + 1) = ""
                End If
            Else
                Continue For
            End If

            '   スリットによる壁筋の控除
            If Trim(Srt_pos(i)) = "鉛直" Then
                ' A vertical slit at the wall edge cuts the horizontal bars there, so one
                ' anchorage per crossing bar is deducted for the main diameter (j = 0) and, when
                ' alternating, for the second one (j = 1). The count is Pit2Hon over the slit
                ' length, halved for alternation, reduced by one in a 袖垂腰壁 wall with horizontal
                ' reinforcing bars, and doubled for double or staggered layouts.
                If sunL <= boundary Then
                    Dim sl_kei As String = ""
                    Dim sl_pit As Double = yari_p0
                    For j = 0 To 1
                        Select Case j
                            Case 0
                                sl_kei = Wpl_Bar_yk0
                                str_rep = ""
                            Case 1
                                ' Without alternation, j = 1 jumps straight to Srt_V_Skip, which
                                ' still prints the line built for j = 0.
                                If Not l_v_fg Then GoTo Srt_V_Skip
                                sl_kei = Wpl_Bar_yk1
                        End Select
                        Dim sl_hon As Integer = 0
                        If sl_pit > 0 Then
                            ' A non-positive pitch is logged and the bar is skipped; the take-off
                            ' continues.
                            sl_hon = Pit2Hon(sl_pit, W_sun)
                        Else
                            err_string = "err: 壁配筋 横筋ピッチが ｾﾞﾛ 以下です。◆区分:" & no & "  符号:" & fug
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
                            GoTo Srt_V_Skip
                        End If
                        If l_v_fg Then
                            If j = 0 Then
                                wk_cal1 = sl_hon / 2
                                wk_cal2 = 0
                                sl_hon = Trim_Keta(wk_cal1, wk_cal2)
                            Else
                                sl_hon = ToRoundDn(sl_hon / 2, 0)
                            End If
                        End If
                        If InStr(1, Tpe, "袖垂腰壁") Then
                            If sl_hon > 0 And ho_yn > 0 Then sl_hon = sl_hon - 1
                        End If
                        If Wpl_Rc_Typ = "ダブル" Or Wpl_Rc_Typ = "チドリ" Then sl_hon = sl_hon * 2
                        Dim sl_atu As Double = 0
                        Dim sl_Mo As String = ""
                        Get_Mas_Bar_kei(sl_kei, sl_atu, err_mass)
                        Dim sl_n As Short
                        If Not Len(Trim(sl_Mo)) > 0 Then
                            For sl_n = 0 To steelBar_za_gn
                                If steelBar_za_kyo(4, sl_n) = sl_kei Then
                                    sl_Mo = steelBar_za_kyo(3, sl_n)
                                    Exit For
                                End If
                            Next
                        End If
                        Dim sl_tei_s As String = ""
                        ' Slit anchorage uses Wj_tei_yoko directly, not the seismic or
                        ' earth-pressure variants, and ignores ctL and ctR.
                        Calc_Bar_Length(sl_kei, sl_Mo, sl_atu, Wj_tei_yoko, "壁", kachi_bkt, sl_tei_s, err_mass)
                        Dim sl_tei As Double = Val(sl_tei_s)
                        Dim sl_kgk As String = ""
                        If Len(Trim(sl_kei)) <= 1 Or sl_hon <= 0 Then
                        Else
                            str_rep = str_rep & "  " & FixStr("ｽﾘｯﾄ横定着減", 12) & " " & FixStr(sl_kei, 3) & " " & FixStr(sl_Mo, 7) & ":"
                            Dim sl_s As String = Format(sl_tei, "0.00")
                            sl_hon = sl_hon * -1
                            If Not Len(Trim(sl_kei)) > 1 Then GoTo Srt_V_Skip
                            str_rep = str_rep & "(" & RSet(sl_s, 5) & " )            *" & RSet(CStr(sl_hon), 4)
                            wk_cal1 = sl_tei * Val(sl_hon)
                            wk_cal2 = 2
                            sl_kgk = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                            Dim sl_sum2 As String = Format(Val(sl_kgk) * Val(bai), "0.00")
                            str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(sl_sum2, 8) & " m "
                            Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", sl_Mo, sl_kei, "", "m", sl_sum2, "2", "鉄筋数量")
                        End If
Srt_V_Skip:
                        If j = 1 Then
                            If Len(Trim(str_rep)) > 0 Then Output_Line(str_rep)
                        End If
                    Next
                End If
            ElseIf Trim(Srt_pos(i)) = "水平" Then
                ' A horizontal slit first deducts one lap per vertical bar, but only for a D slit
                ' whose offset is shorter than the lap length. Jumping to Srt_H_Next bypasses the
                ' print step, which happens only at Srt_H_Skip when j = 1.
                Dim sl_kei As String = ""
                Dim sl_pit As Double = bari_p0
                For j = 0 To 1
                    Select Case j
                        Case 0
                            sl_kei = Wpl_Bar_tk0
                            str_rep = ""
                        Case 1
                            sl_kei = Wpl_Bar_tk1
                    End Select
                    Dim sl_hon As Integer = 0
                    If sl_pit > 0 Then
                        sl_hon = Pit2Hon(sl_pit, W_sun)
                    Else
                        err_string = "err: 壁配筋 横筋ピッチが ｾﾞﾛ 以下です。◆区分:" & no & "  符号:" & fug
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
                        GoTo Srt_H_Skip
                    End If
                    If l_h_fg Then
                        If j = 0 Then
                            wk_cal1 = sl_hon / 2
                            wk_cal2 = 0
                            sl_hon = Trim_Keta(wk_cal1, wk_cal2)
                        Else
                            sl_hon = ToRoundDn(sl_hon / 2, 0)
                        End If
                    End If
                    If Wpl_Rc_Typ = "ダブル" Or Wpl_Rc_Typ = "チドリ" Then sl_hon = sl_hon * 2
                    If Not Len(Trim(sl_kei)) > 1 Then
                    Else
                        Dim sl_atu As Double = 0
                        Dim sl_Mo As String = ""
                        Get_Mas_Bar_kei(sl_kei, sl_atu, err_mass)
                        Dim sl_n As Short
                        If Not Len(Trim(sl_Mo)) > 0 Then
                            For sl_n = 0 To steelBar_za_gn
                                If steelBar_za_kyo(4, sl_n) = sl_kei Then
                                    sl_Mo = steelBar_za_kyo(3, sl_n)
                                    Exit For
                                End If
                            Next
                        End If
                        Dim sl_jnt As Double = 0
                        Dim sl_jnt_s As String = ""
                        Calc_Bar_Length(sl_kei, sl_Mo, sl_atu, w_len, "壁", kachi_bkt, sl_jnt_s, err_mass)
                        sl_jnt = Val(sl_jnt_s)
                        If Not (sunU_D = "D" And sunU < sl_jnt) Then GoTo Srt_H_Next
                        Dim sl_kgk As String = ""
                        str_rep = str_rep & "  " & FixStr("ｽﾘｯﾄ縦継手減", 12) & " " & FixStr(sl_kei, 3) & " " & FixStr(sl_Mo, 7) & ":"
                        Dim sl_s As String = Format(sl_jnt, "0.00")
                        sl_hon = sl_hon * -1
                        str_rep = str_rep & "(" & RSet(sl_s, 5) & " )            *" & RSet(CStr(sl_hon), 4)
                        wk_cal1 = sl_jnt * Val(sl_hon)
                        wk_cal2 = 2
                        sl_kgk = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                        Dim sl_sum2 As String = Format(Val(sl_kgk) * Val(bai), "0.00")
                        str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(sl_sum2, 8) & " m "
                        Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", sl_Mo, sl_kei, "", "m", sl_sum2, "2", "鉄筋数量")
                    End If
Srt_H_Skip:
                    If j = 1 Then
                        If Len(Trim(str_rep)) > 0 Then Output_Line(str_rep)
                    End If
Srt_H_Next:
                Next

                ' A horizontal slit within boundary of the wall top or bottom also deducts one
                ' vertical anchorage per bar, labelled 下 for a D slit and 上 otherwise. str_rep is
                ' cleared again at j = 0 of this pass.
                If sunU <= boundary Then
                    sl_kei = ""
                    sl_pit = bari_p0
                    For j = 0 To 1
                        Select Case j
                            Case 0
                                sl_kei = Wpl_Bar_tk0
                                str_rep = ""
                            Case 1
                                sl_kei = Wpl_Bar_tk1
                        End Select
                        Dim sl_hon As Integer = 0
                        If sl_pit > 0 Then
                            sl_hon = Pit2Hon(sl_pit, W_sun)
                        Else
                            err_string = "err: 壁配筋 横筋ピッチが ｾﾞﾛ 以下です。◆区分:" & no & "  符号:" & fug
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
                            GoTo Srt_U_Skip
                        End If
                        If l_h_fg Then
                            If j = 0 Then
                                wk_cal1 = sl_hon / 2
                                wk_cal2 = 0
                                sl_hon = Trim_Keta(wk_cal1, wk_cal2)
                            Else
                                sl_hon = ToRoundDn(sl_hon / 2, 0)
                            End If
                        End If
                        If Wpl_Rc_Typ = "ダブル" Or Wpl_Rc_Typ = "チドリ" Then sl_hon = sl_hon * 2
                        If Not Len(Trim(sl_kei)) > 1 Then
                        Else
                            Dim sl_atu As Double = 0
                            Dim sl_Mo As String = ""
                            Get_Mas_Bar_kei(sl_kei, sl_atu, err_mass)
                            Dim sl_n As Short
                            If Not Len(Trim(sl_Mo)) > 0 Then
                                For sl_n = 0 To steelBar_za_gn
                                    If steelBar_za_kyo(4, sl_n) = sl_kei Then
                                        sl_Mo = steelBar_za_kyo(3, sl_n)
                                        Exit For
                                    End If
                                Next
                            End If
                            Dim sl_tei_s As String = ""
                            Calc_Bar_Length(sl_kei, sl_Mo, sl_atu, Wj_tei_tate, "壁", kachi_bkt, sl_tei_s, err_mass)
                            Dim sl_tei As Double = Val(sl_tei_s)
                            Dim sl_kgk As String = ""
                            If sunU_D = "D" Then
                                str_rep = str_rep & "  " & FixStr("ｽﾘｯﾄ下定着減", 12) & " " & FixStr(sl_kei, 3) & " " & FixStr(sl_Mo, 7) & ":"
                            Else
                                str_rep = str_rep & "  " & FixStr("ｽﾘｯﾄ上定着減", 12) & " " & FixStr(sl_kei, 3) & " " & FixStr(sl_Mo, 7) & ":"
                            End If
                            Dim sl_s As String = Format(sl_tei, "0.00")
                            sl_hon = sl_hon * -1
                            str_rep = str_rep & "(" & RSet(sl_s, 5) & " )            *" & RSet(CStr(sl_hon), 4)
                            wk_cal1 = sl_tei * Val(sl_hon)
                            wk_cal2 = 2
                            sl_kgk = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                            Dim sl_sum2 As String = Format(Val(sl_kgk) * Val(bai), "0.00")
                            str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(sl_sum2, 8) & " m "
                            Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", sl_Mo, sl_kei, "", "m", sl_sum2, "2", "鉄筋数量")
                        End If
Srt_U_Skip:
                        If j = 1 Then
                            If Len(Trim(str_rep)) > 0 Then Output_Line(str_rep)
                        End If
                    Next
                End If
            End If

            '   スリット補強筋
            If Srt_hn(i) > 0 And Len(Trim(Srt_hk(i))) > 0 Then
                ' Slit reinforcement: Srt_hn bars of Srt_hk run the slit length plus laps counted
                ' from that length alone, using 6 m or 7 m stock. A 13 mm bar along 7.0 m gets
                ' Int(7.0 / 6) = 1 lap.
                Dim sl_atu As Double = 0
                Dim sl_Mo As String = ""
                Get_Mas_Bar_kei(Srt_hk(i), sl_atu, err_mass)
                Dim sl_n As Short
                If Not Len(Trim(sl_Mo)) > 0 Then
                    For sl_n = 0 To steelBar_za_gn
                        If steelBar_za_kyo(4, sl_n) = Srt_hk(i) Then
                            sl_Mo = steelBar_za_kyo(3, sl_n)
                            Exit For
                        End If
                    Next
                End If
                Dim sl_jnt As Double = 0
                Dim sl_jnt_s As String = ""
                Calc_Bar_Length(Srt_hk(i), sl_Mo, sl_atu, w_len, "壁", kachi_bkt, sl_jnt_s, err_mass)
                sl_jnt = Val(sl_jnt_s)
                Dim sl_jn As Double = 0
                Dim sl_dia As Double = sl_atu * 1000
                If sl_dia <= 13 Then
                    sl_jn = Int(W_sun / 6)
                Else
                    sl_jn = Int(W_sun / 7)
                End If
                sl_jnt = Val(sl_jnt_s) * sl_jn
                Dim sl_kgk As String = ""
                str_rep = "  " & FixStr("ｽﾘｯﾄ補強筋", 12) & " " & FixStr(Srt_hk(i), 3) & " " & FixStr(sl_Mo, 7) & ":"
                str_rep = str_rep & "(" & RSet(Format(W_sun, "0.00"), 5) & " +" & RSet(Format(sl_jnt, "0.00"), 5) & " )     * " & RSet(CStr(Srt_hn(i)), 3)
                wk_cal1 = (W_sun + sl_jnt) * Val(Srt_hn(i))
                wk_cal2 = 2
                sl_kgk = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                Dim sl_sum2 As String = Format(Val(sl_kgk) * Val(bai), "0.00")
                str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(sl_sum2, 8) & " m "
                Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", sl_Mo, Srt_hk(i), "", "m", sl_sum2, "2", "鉄筋数量")
                Output_Line(str_rep)
            End If

            '   スリット差筋
            If Srt_sl(i) > 0 And Srt_sp(i) > 0 And Len(Trim(Srt_sk(i))) > 0 Then
                ' Slit dowels: Pit2Hon over the slit length at pitch Srt_sp gives the count, and
                ' each dowel is Srt_sl plus the slit width.
                Dim sl_atu As Double = 0
                Dim sl_Mo As String = ""
                Get_Mas_Bar_kei(Srt_sk(i), sl_atu, err_mass)
                Dim sl_n As Short
                If Not Len(Trim(sl_Mo)) > 0 Then
                    For sl_n = 0 To steelBar_za_gn
                        If steelBar_za_kyo(4, sl_n) = Srt_sk(i) Then
                            sl_Mo = steelBar_za_kyo(3, sl_n)
                            Exit For
                        End If
                    Next
                End If
                Dim sa_hon As Integer = Pit2Hon(Srt_sp(i), W_sun)
                Dim sl_kgk As String = ""
                str_rep = "  " & FixStr("ｽﾘｯﾄ差筋", 12) & " " & FixStr(Srt_sk(i), 3) & " " & FixStr(sl_Mo, 7) & ":"
                ' Srt_sl(i) is widened in place, so the shared array keeps the widened length
                ' after this call.
                Srt_sl(i) = Srt_sl(i) + slit_w
                Dim sa_len As String = Format(Srt_sl(i), "0.00")
                str_rep = str_rep & "(" & RSet(Format(Srt_sl(i), "0.00"), 5) & " )            * " & RSet(CStr(sa_hon), 3)
                wk_cal1 = Srt_sl(i) * Val(sa_hon)
                wk_cal2 = 2
                sl_kgk = Format(Trim_Keta(wk_cal1, wk_cal2), "0.00")
                If sa_hon > 0 Then
                    ' Unless Srt_sn contains 拾う, the dowels are booked as bar length. With 拾う they
                    ' are booked as pieces labelled by diameter and length in mm, such as "D13
                    ' L=430", and a new item is appended to master_Bar_* the same way as the slit
                    ' formwork.
                    If InStr(1, Srt_sn(i), "拾う") <= 0 Then
                        Dim sl_sum2 As String = Format(Val(sl_kgk) * Val(bai), "0.00")
                        str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(sl_sum2, 8) & " m "
                        Out_Bui_Syuukei(sou3, LR, "鉄筋", "異形鉄筋", sl_Mo, Srt_sk(i), "", "m", sl_sum2, "2", "鉄筋数量")
                    ElseIf InStr(1, Srt_sn(i), "拾う") Then
                        Dim sa_bunbo As String = "(" & RSet(Format(sa_hon, "0"), 5) & " )"
                        Dim sa_sum As String = Format(sa_hon * Val(bai), "0")
                        kws2 = Srt_sk(i) & " L=" & Format(Srt_sl(i) * 1000, "0")
                        kws3 = Srt_sa(i)
                        str_rep = "  " & FixStr("ｽﾘｯﾄ差筋", 12) & " " & FixStr(kws2, 12) & FixStr(kws3, 15) & ":" & FixStr(sa_bunbo, 25)
                        str_rep = str_rep & " *" & RSet(bai, 3) & " =" & RSet(sa_sum, 5) & " か所"
                        Out_Bui_Syuukei(sou3, LR, "鉄筋", "ｽﾘｯﾄ差筋", "", kws2, kws3, "か所", sa_sum, "2", "")
                        Dim bar_idx As Integer = 0
                        Dim bar_hit As Boolean = False
                        For sl_n = 0 To master_Bar_n
                            If Len(Trim(master_Bar_kou(sl_n))) > 0 Then
                                bar_idx = sl_n
                                If master_Bar_kou(sl_n) = "ｽﾘｯﾄ差筋" And master_Bar_te1(sl_n) = kws2 Then
                                    bar_hit = True
                                    Exit For
                                End If
                            End If
                        Next
                        If Not bar_hit Then
                            master_Bar_bui(bar_idx + 1) = "雑"
                            master_Bar_ksy(bar_idx + 1) = "鉄筋"
                            master_Bar_kou(bar_idx + 1) = "ｽﾘｯﾄ差筋"
                            master_Bar_zai(bar_idx + 1) = ""
                            master_Bar_te1(bar_idx + 1) = kws2
                            master_Bar_te2(bar_idx + 1) = kws3
                            master_Bar_tan(bar_idx + 1) = "か所"
                            master_Bar_p1(bar_idx + 1) = ""
                            master_Bar_p2(bar_idx + 1) = ""
                            master_Bar_p3(bar_idx + 1) = ""
                            master_Bar_p4(bar_idx + 1) = ""
                            master_Bar_p5(bar_idx + 1) = ""
                        End If
                    End If
                End If
                Output_Line(str_rep)
            End If
        Next

        ' The only jump to Rc_Wal_Err happens before the slit file is opened, so closing it here
        ' covers every path that opens it.
        If srt_open Then FileClose(21)
        Exit Sub

' Rc_Wal_Err prints err_mass only when err_string is blank, so a message already printed before
' the jump is not repeated.
Rc_Wal_Err:
        If Len(Trim(err_string)) <= 0 And Len(Trim(err_mass)) > 0 Then
            err_string = err_mass
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string) ' 2016/01/28 検索行設定
        End If

    End Sub

End Module
