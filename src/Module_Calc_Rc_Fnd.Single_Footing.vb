Option Strict Off
Option Explicit On

Imports System.Math

Partial Module Module_Calc_Rc_Fnd
    '------------------------------------------------------------------------------
    '   単体基礎計算
    '------------------------------------------------------------------------------
    Private Sub Rc_Fnd(ByVal In_case As String)
        ' i indexes the layer, element, column, beam and concrete tables, and ii walks the four
        ' beam slots and the bar master table. Both are Short, so every table bound they loop to
        ' must stay within the Short range.
        Dim i, ii As Short
        ' l is the layer index for the main loop from i_sou to i_eso, and rc_vol_Z_nam(l) names
        ' the layer under which every quantity of that pass is filed.
        Dim l As Integer
        Dim gir_ok As Boolean

        '-- 基礎算入層１と２のチェック ----
        If Len(Trim(sou1)) <= 0 Then
            ' Each validation error follows the same pattern: build a message naming the division
            ' number no and the footing symbol, write it to file number 111, add it to List_err,
            ' then leave. Nothing has yet been printed to the quantity sheet, so a rejected
            ' footing leaves no partial output.
            err_string = "err: 基礎算入層が空白です。" & "◆区分:" & no & "  符号:" & fug
            ' PrintLine needs file number 111 to be open already, so the caller must open the
            ' error file before calling Rc_Fnd.
            PrintLine(111, err_string)
            ' The index returned by Add is made the selection, so the newest error is the one
            ' highlighted in the list.
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            ' Leaving here also skips every later check, so only the first problem found for a row
            ' is reported.
            Exit Sub
        End If
        ' A blank second layer means only the first layer is counted.
        If Len(Trim(sou2)) <= 0 Then
            ' sou2 is not declared in this Sub, so the copied name stays in place after it
            ' returns.
            sou2 = sou1
        End If

        ' ok is the one match flag for every lookup in this Sub and is reset before each search.
        ' Later it also decides whether the fill item is written.
        Dim ok As Boolean = False
        ok = False
        ' rc_vol_Z_nam_n is the last index, not a count, so the bound is inclusive.
        For i = 0 To rc_vol_Z_nam_n
            ' The comparison uses sou1 as stored, not trimmed, so a name with stray spaces fails
            ' here even though it passed the blank test above.
            If sou1 = rc_vol_Z_nam(i) Then
                ok = True
                Exit For
            End If
        Next
        If ok = False Then
            err_string = "err: 基礎算入層1が未定義です。" & "◆区分:" & no & "  符号:" & fug & "  層名:" & sou1
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If
        ok = False
        For i = 0 To rc_vol_Z_nam_n
            If sou1 = rc_vol_Z_nam(i) Then
                ok = True
                Exit For
            End If
        Next
        If ok = False Then
            err_string = "err: 基礎算入層1が未定義です。" & "◆区分:" & no & "  符号:" & fug & "  層名:" & sou1
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        '-- 基礎符号のチェック ----
        ok = False
        ' Fnd_n is the last index of Fnd_fu, so the bound is inclusive, as with the layer table.
        For i = 0 To Fnd_n
            If fug = Fnd_fu(i) Then
                '----部材仮定データセット:一般読込み--
                Module_Sharing_Ele_Fnd.Fnd_Ele_Get(fug)
                '#3.3.8 拾わないデータによる集計省略　20110119
                If InStr(1, Fnd_dammy, "拾わない") <> 0 Then Exit Sub
                ' A footing marked "拾わない" leaves the Sub silently before ok is set. Nothing is
                ' printed or filed for it.
                ok = True
                ' The first matching symbol wins, and a later duplicate in Fnd_fu is never loaded.
                Exit For
            End If
        Next
        If ok = False Then
            ' Reached only when no symbol matched. A symbol that matched but was marked "拾わない" has
            ' already left without reaching this message.
            err_string = "err: 基礎部材符号が未定義です。" & "◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        '-----厚さのチェック----
        Dim d_cigen As Double
        ' A depth given on the row (fdf) takes precedence over the element's Fnd_fdf. Both are
        ' converted from mm to m.
        If Len(Trim(fdf)) > 0 Then
            ' Val reads only the leading number, so a depth of "-1500" gives -1.5, and text that
            ' is not numeric gives 0.
            d_cigen = Val(fdf) * 0.001
        Else
            d_cigen = Val(Fnd_fdf) * 0.001
        End If
        '-----打ち分けのチェック----
        If InStr(1, Fnd_Ktyp, "杭") <> 0 Then
            ' stc_t, sai_t and cig_w are shared with the rest of the module. When Fnd_Ktyp
            ' contains neither "杭" nor "直接", none of the three is set here. Each then keeps the
            ' value left by the previous footing, unless an override below replaces it.
            stc_t = Val(Fj_kui_stt) / 1000  '捨コンクリート厚さ
            sai_t = Val(Fj_kui_cit) / 1000  '砕石地業
            ' cig_w must be set before the plan sizes are built below and before Calc_menseki
            ' runs, because both add it to the footing size.
            cig_w = Val(Fj_kui_ciw) / 1000
        ElseIf InStr(1, Fnd_Ktyp, "直接") <> 0 Then
            stc_t = Val(Fj_cyo_stt) / 1000  '捨コンクリート厚さ
            sai_t = Val(Fj_cyo_cit) / 1000  '砕石地業
            cig_w = Val(Fj_cyo_ciw) / 1000
        End If
        '#3.0.9.3 上書き入力の参照(捨コンクリート)
        If Len(Trim(Fnd_stc)) > 0 Then stc_t = Val(Fnd_stc) / 1000
        '#3.0.9.3 上書き入力の参照(砕石地業)
        If Len(Trim(Fnd_sai)) > 0 Then sai_t = Val(Fnd_sai) / 1000
        '#3.0.9.3 上書き入力の参照
        If Len(Trim(Fnd_dew)) > 0 Then cig_w = Val(Fnd_dew) / 1000

        ' c_dx and c_dy are only replaced by positive values. A column symbol at 110 overrides
        ' them again with the column section.
        If Val(Fnd_cdx) > 0 Then
            ' When Fnd_cdx is blank or zero, c_dx is not assigned in this Sub and keeps its
            ' earlier value, which then feeds the haunch volume and the column.
            c_dx = Val(Fnd_cdx) / 1000
        End If
        If Val(Fnd_cdy) > 0 Then
            c_dy = Val(Fnd_cdy) / 1000
        End If

        '-符号ありのとき柱幅取得--------------
        If Len(Trim(cfu)) > 0 Then
            ok = False
            ' Col_n is the last index of Col_fu, so the loop bound is inclusive.
            For i = 0 To Col_n
                If cfu = Col_fu(i) Then
                    '----部材仮定データセット:一般読込み--
                    Module_Sharing_Ele_Col.Col_Ele_Get(Col_fu(i), "", Col_fu(i))
                    ' Only entry 0 of the column section arrays is used. Both sizes are converted
                    ' from mm to m, so 600 becomes 0.6.
                    c_dx = Val(Col_Rc_Bb(0)) * 0.001
                    c_dy = Val(Col_Rc_Dd(0)) * 0.001
                    ok = True
                    Exit For
                End If
            Next
            ' A column symbol that is given but not found stops the whole footing. A blank symbol
            ' only leaves the column sizes as they were.
            If ok = False Then
                err_string = "err: 柱部材符号が未定義です。" & "◆区分:" & no & "  符号:" & cfu
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit Sub
            End If
            ' Fnd_Cnam is set only for a footing column. When it stays empty, the whole column
            ' part of each layer is skipped at 1373.
            If InStr(1, Col_Bui, "基礎柱") <> 0 Then
                ' When cfu is blank this whole block is skipped, and Fnd_Cnam keeps whatever it
                ' held before.
                Fnd_Cnam = cfu
            Else
                Fnd_Cnam = ""
            End If
        End If
        '-符号ありのとき柱幅取得 End --------------

        Dim bd_typ As Boolean = False
        '-- 天端幅が柱幅より小さいとき --20110212
        If c_dx > 0 And c_dy <= 0 Then
            ' With only a width, the depth is copied from it and bd_typ is set. The column then
            ' takes the round formulas: area d²/4 × 3.14, curved formwork and the round hoop path.
            ' For example, c_dx 0.6 and c_dy 0 give c_dy 0.6 and a round column of diameter 0.6.
            c_dy = c_dx
            bd_typ = True
        End If

        '-- 梁符号のチェック ----
        For ii = 0 To 3
            ' gnm holds up to four beam symbols, and blank slots are skipped. gbb and gdd are not
            ' cleared here, so a blank slot keeps whatever sizes it held before.
            If Len(Trim(gnm(ii))) > 0 Then
                ok = False
                For i = 0 To Gir_n
                    ' The first matching beam is loaded, and its width and depth are taken from
                    ' entry 0 in mm. For example, 500 and 1200 give 0.5 and 1.2.
                    If gnm(ii) = Gir_fu(i) Then
                        Module_Sharing_Ele_Gir.Gir_Ele_Get(Gir_fu(i), "", Gir_fu(i), gir_ok)
                        gbb(ii) = Val(Gir_Rc_Bb(0)) * 0.001
                        gdd(ii) = Val(Gir_Rc_Dd(0)) * 0.001
                        ok = True
                        Exit For
                    End If
                Next
                If ok = False Then
                    err_string = "err: 梁部材符号が未定義です。" & "◆区分:" & no & "  符号:" & gnm(ii)
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    ' One unknown beam symbol stops the footing even when the other slots are
                    ' valid.
                    Exit Sub
                End If
            End If
        Next

        Dim gno As String
        Dim i_sou, i_eso As Short

        ' gno is the line buffer for every printed row below and is rebuilt for each item.
        gno = ""
        ' This Sub only clears keisen_Flg. The separator lines guarded by it are written only if
        ' it is True when they are reached.
        keisen_Flg = False
        i_sou = 0 : i_eso = 0
        ok = False
        ' i_sou and i_eso become the start and end of the layer loop, so both must be valid
        ' indexes into rc_vol_Z_nam.
        For i = 0 To rc_vol_Z_nam_n
            If sou1 = rc_vol_Z_nam(i) Then
                i_sou = i
                ok = True
                Exit For
            End If
        Next
        If ok = False Then
            err_string = "err: 算入層名称１が未定義です。" & "◆区分:" & no & "  符号:" & fug & "  層名:" & sou1
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If
        ok = False
        For i = 0 To rc_vol_Z_nam_n
            If sou2 = rc_vol_Z_nam(i) Then
                i_eso = i
                ok = True
                Exit For
            End If
        Next
        If ok = False Then
            err_string = "err: 算入層名称２が未定義です。" & "◆区分:" & no & "  符号:" & fug & "  層名:" & sou2
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If
        ' Equal indexes are allowed and give a single layer. Only a reversed pair is rejected,
        ' because the layer loop counts upward.
        If i_eso < i_sou Then
            ' For example, sou1 at index 3 and sou2 at index 1 form a reversed pair, and nothing
            ' is output for the footing.
            err_string = "err: 算入層名称１と２の順番が逆転しています。" & "◆区分:" & no & "  符号:" & fug & "  層名:" & sou1 & "＞層名:" & sou2
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        ' knm, mnm and knx are the plan x, plan y and thickness as 3-decimal text. mxh, myh and
        ' mxs, mys are the once and twice widened sizes.
        Dim knm, mnm, knx, mxh, myh, mxs, mys As String
        Dim ms, bs, ss As Double
        Dim zxh, zsh As String
        Dim fos, bxh, sxh As String
        Dim mla, mlb As Double
        Dim zyu, zzu As String

        '-- 初期化
        knm = "" : mnm = "" : knx = Format(Val(Fnd_fds) / 1000, "0.000") : mxh = "" : myh = "" : mxs = "" : mys = "" : ms = 0 : bs = 0 : ss = 0 : zxh = "" : zsh = ""
        '-- 一般ベースに展開
        knm = Format(Val(Fnd_flx) / 1000, "0.000") : mnm = Format(Val(Fnd_fly) / 1000, "0.000") : mxh = Format(Val(knm) + (cig_w * 2), "0.000") : myh = Format(Val(mnm) + (cig_w * 2), "0.000")
        ' Plan sizes go from mm to m and are kept as 3-decimal strings, because the same text is
        ' printed and read back with Val. The rounding therefore also applies to the quantities.
        ' mxh/myh add cig_w on each side for lean concrete and gravel, and mxs/mys add it twice on
        ' each side. For example, 2000 x 1500 with cig_w 0.1 gives 2.000 x 1.500, 2.200 x 1.700
        ' and 2.400 x 1.900.
        mxs = Format(Val(knm) + (cig_w * 4), "0.000") : mys = Format(Val(mnm) + (cig_w * 4), "0.000")
        ' fos, bxh and sxh hold the printed area formulas, and zyu and zzu the printed perimeter
        ' formulas. mla and mlb are the perimeters used for formwork.
        fos = "" : bxh = "" : sxh = "" : mla = 0 : mlb = 0 : zyu = "" : zzu = ""
        '-- 面積計算
        If InStr(1, Fnd_Ftyp, "四角") <> 0 Then '-- 四角の時
            ' ms is the footing plan area, bs is the widened area used for lean concrete, gravel
            ' and formed rapple, and ss is the doubly widened area used for rapple without
            ' formwork. With the sizes above they are 3.00, 3.74 and 4.56.
            ms = Val(knm) * Val(mnm) : bs = Val(mxh) * Val(myh) : ss = Val(mxs) * Val(mys)
            ' Each size is padded to 7 characters with RSet, so the figures line up in the printed
            ' columns, e.g. "  2.000 *  1.500".
            fos = RSet(knm, 7) & " *" & RSet(mnm, 7) : bxh = RSet(mxh, 7) & " *" & RSet(myh, 7) : sxh = RSet(mxs, 7) & " *" & RSet(mys, 7)
            ' For a 2.000 × 1.500 footing with cig_w 0.1, mla is (2.0 + 1.5) × 2 = 7.0 and mlb is
            ' (2.2 + 1.7) × 2 = 7.8.
            mla = Val(knm) * 2 + Val(mnm) * 2 : mlb = Val(mxh) * 2 + Val(myh) * 2
            zyu = "(" & RSet(knm, 7) & " +" & RSet(mnm, 7) & " )* 2" : zzu = "(" & RSet(mxh, 7) & " +" & RSet(myh, 7) & " )* 2"
            ' zxh and zsh are strings, and the Double is converted to plain text, so 2.000 becomes
            ' "2". They are the bar spans that the reinforcement section reads back with CDbl and
            ' Val.
            zxh = Val(knm) : zsh = Val(mnm)
        Else
            Dim rust, yust, bust, bglst, blst As String
            rust = "" : yust = "" : bust = "" : bglst = "" : blst = ""
            ' For shapes other than rectangles, the areas, perimeters and the zxh/zsh bar spans
            ' are read back from the arguments as text. The labels carry "(周長)", which the
            ' formwork lines test to choose their column padding.
            Calc_menseki(rust, yust, bust, bglst, blst, zxh, zsh)
            ' Val of the returned text gives the rounded values, so "3.000" gives 3.
            ms = Val(rust) : bs = Val(yust) : ss = Val(bust)
            mla = Val(bglst) : mlb = Val(blst)
            fos = RSet(rust, 7) & FixStr("(底面積)", 9) : bxh = RSet(yust, 7) & FixStr("(底面積)", 9) : sxh = RSet(bust, 7) & FixStr("(底面積)", 9)
            zyu = RSet(bglst, 8) & FixStr("(周長)", 9) : zzu = RSet(blst, 8) & FixStr("(周長)", 9)
        End If

        ' ug_row is the highest index of the parse buffer and is passed to each parser as its
        ' limit.
        Dim ug_row As Integer = 40
        ' The array holds 41 slots (0 to 40). Every parse is preceded by ReDim, so fields from an
        ' earlier line cannot linger.
        Dim data(ug_row) As Object
        Dim bui As String
        Dim suu, gl As String

        ' Each layer from sou1 to sou2 gets the full set of quantities, filed under that layer's
        ' name. An empty sou2 was set to sou1, so that case runs once.
        For l = i_sou To i_eso
            Dim sou_nam As String = rc_vol_Z_nam(l)
            ' bui_kbn is the filing category. It changes as the work moves through gravel, fill,
            ' formwork and bars, and is set back to コンクリート at the start of each layer.
            Dim bui_kbn As String = "コンクリート"
            ' Working on the copy s_fcon leaves Fnd_Fcon unchanged, so a blank spec is looked up
            ' again for each layer.
            Dim s_fcon As String = Fnd_Fcon

            '#################################################################
            '### 基礎算入層の集計部位毎にコンクリート強度を取得する。 ######
            '#################################################################
            If Len(Trim(s_fcon)) <= 0 Then     '仮定書き込みが空白のとき
                ok = False
                ' This lookup runs over rc_con_Z_zai with the index range of the layer names, so
                ' both tables must hold one row per layer up to rc_vol_Z_nam_n. A row matches when
                ' its first field equals the current layer name.
                For i = 0 To rc_vol_Z_nam_n
                    ' Line_Analysis_IO splits one row of rc_con_Z_zai into data. data(0) is
                    ' compared with the layer name, and fields 3, 5, 6 and 7 are joined into the
                    ' concrete spec.
                    ReDim data(ug_row)
                    Call Line_Analysis_IO(rc_con_Z_zai(i), data, ug_row)
                    If data(0) = rc_vol_Z_nam(l) Then
                        ' When Fnd_Fcon is blank the spec is rebuilt as "d3__d5_d6_d7", so the
                        ' underscore split at 298 gives data(0) = field 3, data(1) = "", data(2) =
                        ' field 5 and data(3) = field 6. Keep the doubled underscore or mtyp, mkg
                        ' and mkn shift by one place.
                        s_fcon = data(3) & "_" & "_" & data(5) & "_" & data(6) & "_" & data(7)
                        ' The first row for the layer wins.
                        ok = True
                        Exit For
                    End If
                Next
                If ok = False Then
                    err_string = "err: 基礎算入層のｺﾝｸﾘｰﾄ強度が未定義です。" & "◆区分:" & no & "  符号:" & fug & "  層名:" & rc_vol_Z_nam(l)
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    ' Exit For on any error abandons the remaining layers of this footing, but the
                    ' Sub still returns normally. The error has already gone to file 111 and the
                    ' list.
                    Exit For
                End If
            End If

            '#################################################################
            If Len(Trim(rc_stc_Z_zai)) <= 0 Then
                ' This check runs for every layer whether or not lean concrete is used, so a blank
                ' rc_stc_Z_zai stops all output for the footing.
                err_string = "err: 基礎算入層の捨ｺﾝｸﾘｰﾄ強度が未定義です。"
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If
            '#################################################################

            Dim bui_fcon As String
            Dim mtyp, mkg, mkn As String
            Dim si_fc As Double

            '-- 見出し行 ----
            Output_Line(Dbl_Line)
            ' A heading is written only for the "一連" and "個別" cases. Otherwise a blank line is
            ' output in its place.
            If In_case = "一連" Or In_case = "個別" Then
                ' The heading joins the division, symbol, pile type and shape, layer name,
                ' multiplier bai and the remark com on one line.
                gno = " 区分No." & no
                gno = gno & "   符号:" & fug
                gno = gno & "   形式:" & Fnd_Ktyp & "/" & Fnd_Ftyp
                gno = gno & "   層:" & rc_vol_Z_nam(l)
                gno = gno & "   倍数:" & bai
                gno = gno & "   [ " & com & " ]"
            Else
                gno = ""
            End If
            ' Output_Line is called even when gno is blank, so every layer block has the same
            ' number of heading lines.
            Output_Line(gno)
            Output_Line(Top_Line)
            bui = ""
            '-- コンクリート
            ReDim data(ug_row)
            ' The underscore parser gives the type in data(0), the grade key in data(2) and the
            ' name in data(3). data(1) is skipped.
            Call Line_Analysis_IO_anderBar(s_fcon, data, ug_row)
            mtyp = data(0)
            mkg = data(2)
            mkn = data(3)
            si_fc = 0
            ' mkg is the key for the strength lookup, and si_fc is then passed to every bar length
            ' calculation below. A non-blank err_string after the call ends the layer loop.
            Call Get_Mas_con_Fc(mkg, si_fc, err_string)
            If Len(Trim(err_string)) > 0 Then
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If
            ' FixStr fixes the type, grade and name to 6, 4 and 3 characters, so the material
            ' columns stay aligned across lines.
            bui_fcon = FixStr(mtyp, 6) & " " & FixStr(mkg, 4) & " " & FixStr(mkn, 3)
            ' Each line is rounded to 0.01 before multiplying by bai, so filed totals match the
            ' printed lines. For example, ms 3.0 and knx 0.5 give 1.50, and bai 2 gives 3.00.
            suu = Format(ms * Val(knx), "0.00")
            ' suu and gl are both strings. gl, the volume times bai, is the amount filed for the
            ' concrete item.
            gl = Format(Val(suu) * Val(bai), "0.00")
            bui = "躯体"
            gno = "  " & FixStr(bui, 6) & " " & bui_fcon & ": " & fos & " *" & RSet(knx, 12)
            gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3"

            '- GL下集計 ---'20130110
            Dim cww As String
            Dim s_kg, s_hb As String
            Dim bbb, bb_hz, bb_sum As Double
            Dim gl_cnt As Integer
            ' cww is the base step height Fnd_fdb in m as 3-decimal text. It is "0.000" when there
            ' is no step.
            cww = Format(Val(Fnd_fdb) / 1000, "0.000")
            s_kg = "" : s_hb = ""
            ' bbb starts as the full body thickness and is narrowed to the GL-below share next.
            bbb = Val(knx)
            ' This makes d_cigen relative to ground level, working in metres from the mm values
            ' rc_sGl_lvl and rc_gGl_lvl. For example, rc_sGl_lvl 0, d_cigen -1.500 and rc_gGl_lvl
            ' 300 give -1.800. Every GL-below split, fill and rapple height after this line uses
            ' the shifted value.
            If l = i_sou Then d_cigen = ((rc_sGl_lvl / 1000) + d_cigen) - (rc_gGl_lvl / 1000)
            ' bb_hz is the height from the footing bottom to the top of the base step. For
            ' example, knx 0.5 and cww 0.3 give 0.8.
            bb_hz = Val(knx) + Val(cww)
            bb_sum = bb_hz + d_cigen
            ' This picks how much of the footing body lies below GL. With knx 0.5 and no base
            ' step, d_cigen -0.3 gives bb_sum 0.2, so bbb is 0.3. d_cigen -0.8 gives bb_sum -0.3,
            ' so bbb is the whole 0.5 (bb_hz less the step).
            If bb_sum <= 0 Then
                ' Subtracting the step height leaves the body thickness, so the whole body counts
                ' as below GL.
                bbb = bb_hz - (Val(Fnd_fdb) / 1000)
            ElseIf bb_sum > 0 Then
                ' Here part of the body reaches above GL, and the depth |d_cigen| is the share
                ' below it.
                bbb = Abs(d_cigen)
            End If

            '### 土間が根入以浅の時は、その分の体積は控除しない
            ok = False
            ' A bottom at or above GL means no GL-below share for the body. ok is reused from here
            ' on as the flag that allows the fill item at 645, so nothing between here and there
            ' may reset it.
            If d_cigen >= 0 Then
                bbb = 0
                ok = True
            End If

            ' ms × bbb is rounded before multiplying by bai, as on the main line. For example, 3.0
            ' × 0.3 = 0.90, and bai 2 gives 1.80.
            If bbb > 0 Then
                s_kg = Format(ms * bbb, "0.00")
                s_hb = Format(CDbl(s_kg) * Val(bai), "0.00")
                gno = gno & "    GL下 " & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & fos & " *" & RSet(Format(bbb, "0.000"), 11)
                gno = gno & " *" & RSet(bai, 3) & " =" & RSet(s_hb, 8) & " m3"
            Else
                gl_cnt = 0
            End If
            ' The GL-below figure, when there is one, is appended to the same printed line as the
            ' volume.
            Output_Line(gno)

            ' The body volume is filed under the layer as 独立基礎, in the current category, with the
            ' material fields from the concrete spec.
            Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, mtyp, "", mkg, mkn, "m3", gl, "2", "")
            ' s_hb stays "" when nothing lies below GL. Val("") is 0, so no GL-below entry is
            ' filed.
            If Val(s_hb) > 0 Then
                Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", s_hb, "2", "")
            End If

            '-ベース
            If Val(Fnd_fdb) > 0 Then
                ' The base step uses the same plan area ms. For example, 3.0 × 0.300 gives 0.90
                ' m3.
                suu = Format(ms * Val(cww), "0.00")
                gl = Format(Val(suu) * Val(bai), "0.00")
                bui = "B形"
                gno = "  " & FixStr(bui, 6) & " " & bui_fcon & ": " & fos & " *" & RSet(cww, 12)
                gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3"

                '- GL下集計 ---'20130110
                s_kg = "" : s_hb = "" : bbb = 0
                ' The base step's GL-below height is existing GL (mm to m) minus d_cigen, capped
                ' at the step height cww. For example, GL 0, d_cigen -0.8 and cww 0.3 give 0.3.
                If d_cigen < Genkyou_Gl_lvl * 0.001 Then
                    ' Unlike the body, the base step is measured against existing GL
                    ' Genkyou_Gl_lvl, converted from mm.
                    bbb = (Genkyou_Gl_lvl * 0.001) - d_cigen
                End If
                ' The cap keeps the share within the step, so a step wholly below GL gets its full
                ' height cww.
                If bbb > Val(cww) Then
                    bbb = Val(cww)
                End If
                If bbb > 0 Then
                    s_kg = Format(ms * bbb, "0.00")
                    s_hb = Format(CDbl(s_kg) * Val(bai), "0.00")
                    gno = gno & "    GL下 " & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & fos & " *" & RSet(Format(bbb, "0.000"), 11)
                    gno = gno & " *" & RSet(bai, 3) & " =" & RSet(s_hb, 8) & " m3"
                End If
                Output_Line(gno)

                Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, mtyp, "", mkg, mkn, "m3", gl, "2", "")
                If Val(s_hb) > 0 Then
                    Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", s_hb, "2", "")
                End If
            End If

            '-- ハンチ
            Dim hon As Boolean = False
            ' A haunch exists only when Fnd_fdk exceeds Fnd_fds. hon then adds a note under the
            ' formwork.
            If Val(Fnd_fdk) > Val(Fnd_fds) Then
                ' For example, Fnd_fdk 800 and Fnd_fds 500 give a haunch height of 0.3.
                Dim hunchi_h As Double = (Val(Fnd_fdk) - Val(Fnd_fds)) / 1000
                hon = True
                ' The haunch volume uses the prismoidal formula h/6{(2a+a')b+(2a'+a)b'}, with the
                ' footing plan a, b and the column size a' = c_dx, b' = c_dy. For example, a = b =
                ' 2.0, a' = b' = 0.6 and h = 0.3 give 0.05 × (9.2 + 1.92) = 0.556, printed as
                ' 0.56.
                suu = Format(hunchi_h / 6 * (((2 * Val(knm) + c_dx) * Val(mnm)) + ((2 * c_dx + Val(knm)) * c_dy)), "0.00")
                gl = Format(Val(suu) * Val(bai), "0.00")
                bui = "ﾊﾝﾁ"
                ' The printed line shows the formula text rather than the figures, padded to 29
                ' characters.
                gno = "  " & FixStr(bui, 6) & " " & bui_fcon & ":   " & FixStr("h2/6{(2a+a')b+(2a'+a)b'}", 29)
                gno = gno & "*" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3"

                '- GL下集計 ---'20130110
                s_kg = "" : s_hb = "" : bbb = 0
                ' bbb is how far existing GL lies above the haunch base (fds + d_cigen), capped at
                ' the haunch height. When it reaches the full height, the whole haunch volume is
                ' filed as GL-below.
                If Val(Fnd_fds) * 0.001 + d_cigen < Genkyou_Gl_lvl * 0.001 Then
                    bbb = (Genkyou_Gl_lvl * 0.001) - ((Val(Fnd_fds) * 0.001) + d_cigen)
                End If
                ' Capping with >= makes bbb exactly equal to hunchi_h, so the equality test that
                ' follows catches every haunch lying fully below GL.
                If bbb >= hunchi_h Then
                    bbb = hunchi_h
                End If
                If bbb = hunchi_h Then
                    ' gl already includes bai, so the full share is copied rather than multiplied
                    ' again.
                    s_hb = Format(Val(gl), "0.00")
                    gno = gno & "    GL下 " & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & RSet(s_hb, 7) & FixStr(" ", 27)
                    gno = gno & " =" & RSet(s_hb, 8) & " m3"
                ElseIf bbb > 0 Then
                    ' For a partial share, the haunch volume is scaled by bbb /
                    ' hunchi_h. For example, h 0.3 and bbb 0.1 give 0.333 of gl.
                    s_hb = Format(Val(gl) * (bbb / hunchi_h), "0.00")
                    ' The printed line shows the haunch total, the ratio to three decimals and the
                    ' result.
                    gno = gno & "    GL下 " & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & RSet(gl, 7) & RSet("*", 11) & RSet(Format(bbb / hunchi_h, "0.000"), 11)
                    gno = gno & "      =" & RSet(s_hb, 8) & " m3"
                End If
                Output_Line(gno)

                Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, mtyp, "", mkg, mkn, "m3", gl, "2", "")
                If Val(s_hb) > 0 Then
                    Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", s_hb, "2", "")
                End If
            End If

            '-杭径・杭本数
            Dim stp, dno As String
            ' sai_h is the pile diameter used to deduct piles from lean concrete and gravel.
            ' bar_da is the pile count.
            Dim sai_h As Double
            Dim bar_da As Integer
            ' sbd, stp and btn collect the trench-bottom area and its label text. They are reset
            ' for each layer just below.
            Dim sbd As Boolean
            Dim btn As Double

            sai_h = 0

            If InStr(1, Fnd_Ktyp, "杭") <> 0 Then
                ' The diameter is read only for pile footings. For any other type sai_h stays 0,
                ' and no pile deduction is made.
                sai_h = Val(Fnd_kku) / 1000
                ' Piles narrower than 0.6 m are not deducted from lean concrete or gravel. For
                ' example, 500 mm gives 0.5, which becomes 0. A pile count of zero or less also
                ' turns the deduction off.
                If sai_h < 0.6 Then
                    sai_h = 0
                End If
            End If

            ' CInt rounds to the nearest integer and sends halves to the even value, so 2.5 gives
            ' 2 piles.
            bar_da = CInt(Val(Fnd_k_n))
            If bar_da <= 0 Then
                sai_h = 0
            End If
            sbd = False
            stp = ""
            btn = 0

            '-捨てコン
            If stc_t > 0 And ms > 0 Then
                Dim stc_mtyp, stc_mkg, stc_mkn As String
                ReDim data(ug_row)
                ' Unlike the underscore specs, the lean concrete row is split with
                ' Line_Analysis_IO. Its type, grade and name are fields 3, 5 and 6.
                Call Line_Analysis_IO(rc_stc_Z_zai, data, ug_row)
                stc_mtyp = data(3) : stc_mkg = data(5) : stc_mkn = data(6)
                dno = FixStr(stc_mtyp, 6) & " " & FixStr(stc_mkg, 4) & " " & FixStr(stc_mkn, 3)
                ' Lean concrete uses the widened area bs. For example, 3.74 × 0.050 = 0.187,
                ' printed as 0.19.
                suu = Format(bs * stc_t, "0.00")
                gl = Format(Val(suu) * Val(bai), "0.00")
                bui = ""
                gno = "  " & FixStr(bui, 6) & " " & dno & ": " & bxh & " *" & RSet(Format(stc_t, "0.000"), 12)
                gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3"

                '- GL下集計 ---'20130110
                s_kg = "" : s_hb = "" : bbb = 0
                ' The lean concrete bottom lies at d_cigen - stc_t, and whatever lies below zero
                ' counts. For example, d_cigen -0.02 and stc_t 0.05 give 0.07, which is capped to
                ' 0.05.
                If (d_cigen - stc_t) < 0 Then
                    bbb = ((d_cigen - stc_t) * -1)
                End If
                If bbb >= stc_t Then
                    bbb = stc_t
                End If
                If bbb > 0 Then
                    s_kg = Format(bs * bbb, "0.00")
                    s_hb = Format(CDbl(s_kg) * Val(bai), "0.00")
                    gno = gno & "    GL下 " & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & bxh & " *" & RSet(Format(bbb, "0.000"), 11)
                    gno = gno & " *" & RSet(bai, 3) & " =" & RSet(s_hb, 8) & " m3"
                    ' sbd, stp and btn record the last item with a GL-below share. Lean concrete,
                    ' gravel and rapple are worked in that order, so the trench-bottom area at 668
                    ' is that of the deepest such item.
                    sbd = True
                    stp = bxh : btn = bs
                End If
                Output_Line(gno)

                ' A non-blank Fj_stc_kbn that differs from the current category redirects the lean
                ' concrete into that category.
                If Len(Trim(Fj_stc_kbn)) > 0 And bui_kbn <> Fj_stc_kbn Then
                    Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", Fj_stc_kbn, stc_mtyp, "", stc_mkg, stc_mkn, "m3", gl, "2", "")
                Else
                    Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, stc_mtyp, "", stc_mkg, stc_mkn, "m3", gl, "2", "")
                End If
                If Val(s_hb) > 0 Then
                    Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", s_hb, "2", "")
                End If

                '-杭減
                If sai_h > 0 Then
                    Dim kui_r As String
                    ' r is rounded to 3 decimals before it is squared, so the printed and computed
                    ' values agree.
                    kui_r = Format(sai_h / 2, "0.000")
                    fos = RSet(kui_r & "^2", 9) & " *" & RSet(" 3.14 * " & bar_da, 9)
                    ' Pile deduction is r² × 3.14 × piles × thickness × -1, with r already rounded
                    ' to 3 decimals. For example, diameter 0.8 gives r 0.400, and 2 piles with
                    ' stc_t 0.05 give -0.05024, which rounds to -0.05.
                    suu = Format(Val(kui_r) * Val(kui_r) * 3.14 * bar_da * stc_t * -1, "0.00")
                    gl = Format(Val(suu) * Val(bai), "0.00")
                    bui = "杭減"
                    gno = "  " & FixStr(bui, 6) & " " & dno & ": " & fos & " *" & RSet(Format(stc_t * -1, "0.000"), 8)
                    gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3"
                    s_kg = "" : s_hb = ""
                    ' The GL-below share of the pile deduction is stc_t + d_cigen. When that is
                    ' zero or less, the whole thickness is used instead.
                    bbb = stc_t + d_cigen
                    If bbb <= 0 Then bbb = Val(stc_t)
                    If bbb > 0 Then
                        s_kg = Format(Val(kui_r) * Val(kui_r) * 3.14 * bar_da * bbb * -1, "0.00")
                        s_hb = Format(CDbl(s_kg) * Val(bai), "0.00")
                        gno = gno & "    GL下 " & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & fos & " *" & RSet(Format(bbb * -1, "0.000"), 7)
                        gno = gno & " *" & RSet(bai, 3) & " =" & RSet(s_hb, 8) & " m3"
                    End If
                    ' The deduction line is printed and filed like the lean concrete itself, with
                    ' the same category choice, so the filed totals come out net of piles.
                    Output_Line(gno)
                    If Len(Trim(Fj_stc_kbn)) > 0 And bui_kbn <> Fj_stc_kbn Then
                        Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", Fj_stc_kbn, stc_mtyp, "", stc_mkg, stc_mkn, "m3", gl, "2", "")
                    Else
                        Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, stc_mtyp, "", stc_mkg, stc_mkn, "m3", gl, "2", "")
                    End If
                    ' Pile deductions are negative, so this test and the one at 573 use <> 0. A >
                    ' 0 test like the others would never file them.
                    If Val(s_hb) <> 0 Then
                        Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", s_hb, "2", "")
                    End If
                End If
            End If

            '-砕石
            bui_kbn = "地業"
            ' Gravel items are filed under 地業, and its pile deduction at 572 always stays in that
            ' category. bui_kbn returns to コンクリート for the rapple.
            If sai_t > 0 And ms > 0 Then
                ' Gravel uses fixed material labels rather than a parsed spec.
                Dim sai_mtyp As String = "砕石地業"
                Dim sai_mkg As String = "基礎下"
                Dim sai_mkn As String = ""
                dno = FixStr(sai_mtyp, 6) & " " & FixStr(sai_mkg, 4) & " " & FixStr(sai_mkn, 3)
                ' gno first holds the material part. The padded label and multiplier are wrapped
                ' around it a few lines later.
                gno = dno & ": " & bxh & " *" & RSet(Format(sai_t, "0.000"), 12)
                ' Gravel also uses the widened area bs. For example, 3.74 × 0.100 = 0.374, printed
                ' as 0.37.
                suu = Format(bs * sai_t, "0.00")
                gl = Format(Val(suu) * Val(bai), "0.00")
                bui = ""
                gno = "  " & FixStr(bui, 6) & " " & gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3"

                '- GL下集計 ---'20130110
                s_kg = "" : s_hb = "" : bbb = 0
                ' The gravel bottom sits at d_cigen - stc_t - sai_t. Its GL-below share is the
                ' distance from existing GL, capped at sai_t.
                If (d_cigen - stc_t - sai_t) < Genkyou_Gl_lvl * 0.001 Then
                    bbb = (Genkyou_Gl_lvl * 0.001) - ((d_cigen - stc_t - sai_t))
                End If
                ' For example, existing GL 0, d_cigen -0.5, stc_t 0.05 and sai_t 0.1 put the
                ' gravel bottom at -0.65. bbb is then 0.65, capped to 0.1.
                If bbb >= sai_t Then
                    bbb = sai_t
                End If
                If bbb > 0 Then
                    s_kg = Format(bs * bbb, "0.00")
                    s_hb = Format(CDbl(s_kg) * Val(bai), "0.00")
                    gno = gno & "    GL下 " & FixStr("地業", 6) & "：" & bxh & " *" & RSet(Format(bbb, "0.000"), 11)
                    gno = gno & " *" & RSet(bai, 3) & " =" & RSet(s_hb, 8) & " m3"
                    ' A gravel share below GL replaces any lean concrete entry for the trench
                    ' bottom, because it is recorded later.
                    sbd = True
                    stp = bxh : btn = bs
                End If
                Output_Line(gno)

                Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, sai_mtyp, "", sai_mkg, sai_mkn, "m3", gl, "2", "")
                If Val(s_hb) > 0 Then
                    Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", "土工", "GL下数量", "", "地業", "", "m3", s_hb, "2", "")
                End If

                '-杭減
                If sai_h > 0 Then
                    Dim kui_r As String
                    kui_r = Format(sai_h / 2, "0.000")
                    fos = RSet(kui_r & "^2", 9) & " *" & RSet("3.14 * " & bar_da, 9)
                    suu = Format(Val(kui_r) * Val(kui_r) * 3.14 * bar_da * sai_t * -1, "0.00")
                    gl = Format(Val(suu) * Val(bai), "0.00")
                    bui = "杭減"
                    gno = "  " & FixStr(bui, 6) & " " & dno & ": " & fos & " *" & RSet(Format(sai_t * -1, "0.000"), 8)
                    gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3"
                    s_kg = "" : s_hb = ""
                    ' The rule is the same as for lean concrete: the share is sai_t + d_cigen, or
                    ' the full sai_t when that is not positive.
                    bbb = sai_t + d_cigen
                    If bbb <= 0 Then bbb = Val(sai_t)
                    If bbb > 0 Then
                        s_kg = Format(Val(kui_r) * Val(kui_r) * 3.14 * bar_da * bbb * -1, "0.00")
                        s_hb = Format(CDbl(s_kg) * Val(bai), "0.00")
                        gno = gno & "    GL下 " & FixStr("地業", 6) & "：" & fos & " *" & RSet(Format(bbb * -1, "0.000"), 7)
                        gno = gno & " *" & RSet(bai, 3) & " =" & RSet(s_hb, 8) & " m3"
                    End If
                    Output_Line(gno)
                    ' The gravel pile deduction is filed under 地業 with no redirect.
                    Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, sai_mtyp, "", sai_mkg, sai_mkn, "m3", gl, "2", "")
                    If Val(s_hb) <> 0 Then
                        Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", "土工", "GL下数量", "", "地業", "", "m3", s_hb, "2", "")
                    End If
                End If
            End If

            '-ラップル
            bui_kbn = "コンクリート"
            ' rapl and rap_k start afresh for each layer. rap_k is reused later as the rapple
            ' formwork height.
            Dim rapl As Boolean = False
            Dim rap_k As Double = 0
            If InStr(1, Fnd_Cig, "ﾗｯﾌﾟﾙ") <> 0 Then
                ' A blank or zero support level Fnd_kai means no rapple, even when Fnd_Cig asks
                ' for one.
                If Val(Fnd_kai) <> 0 Then
                    ' Rapple thickness runs from the support level Fnd_kai down to the gravel
                    ' bottom, all in metres. A negative result is reported and stops the remaining
                    ' layers of this footing.
                    rap_k = (Val(Fnd_kai) / 1000) - Val((rc_sGl_lvl / 1000)) + rc_gGl_lvl / 1000 + d_cigen - stc_t - sai_t
                    If rap_k < 0 Then
                        err_string = "err: ﾗｯﾌﾟﾙ基礎厚がﾏｲﾅｽ値です。" & "◆区分:" & no & "  符号:" & fug & "  H=" & rap_k
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    Dim rap_mtyp, rap_mkg, rap_mkn As String
                    ReDim data(ug_row)
                    ' The rapple spec uses the underscore format, with type, grade and name at 0,
                    ' 2 and 3.
                    Call Line_Analysis_IO_anderBar(Fnd_Rcon, data, ug_row)
                    rap_mtyp = data(0)
                    rap_mkg = data(2)
                    rap_mkn = data(3)
                    dno = FixStr(rap_mtyp, 6) & " " & FixStr(rap_mkg, 4) & " " & FixStr(rap_mkn, 3)

                    Dim bui_hz As Double = 0
                    Dim bui_ekn As String = ""
                    Dim gls_gl As Double = 0
                    ' "型枠無" means rapple poured without formwork: it takes the doubly widened area
                    ' ss and gets no formwork item. Otherwise it takes bs and sets rapl, so its
                    ' formwork is added at 746.
                    If InStr(1, Fnd_Wrap, "型枠無") <> 0 Then
                        bui_ekn = sxh : bui_hz = ss
                    Else
                        bui_ekn = bxh : bui_hz = bs : rapl = True
                    End If
                    gno = dno & ": " & bui_ekn & " *" & RSet(Format(rap_k, "0.000"), 12)
                    ' The volume is the chosen area times rap_k. For example, bs 3.74 and rap_k
                    ' 0.8 give 2.99.
                    suu = Format(bui_hz * rap_k, "0.00")
                    gl = Format(Val(suu) * Val(bai), "0.00")
                    bui = "ﾗｯﾌﾟﾙ"
                    gno = "  " & FixStr(bui, 6) & " " & gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3"

                    gls_gl = (Val(Fnd_kai) / 1000) + rc_gGl_lvl
                    '- GL下集計 ---'20130110
                    s_kg = "" : s_hb = "" : bbb = 0
                    ' The rapple bottom lies rap_k below the gravel bottom. Its depth below
                    ' existing GL, capped at rap_k, is the GL-below share.
                    If (d_cigen - stc_t - sai_t) - Val(rap_k) < Genkyou_Gl_lvl * 0.001 Then
                        bbb = (Genkyou_Gl_lvl * 0.001) - ((d_cigen - stc_t - sai_t) - Val(rap_k))
                    End If
                    If bbb >= Val(rap_k) Then
                        bbb = Val(rap_k)
                    End If
                    If bbb > 0 Then
                        s_kg = Format(bui_hz * bbb, "0.00")
                        s_hb = Format(CDbl(s_kg) * Val(bai), "0.00")
                        gno = gno & "    GL下 " & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & bui_ekn & " *" & RSet(Format(bbb, "0.000"), 11)
                        gno = gno & " *" & RSet(bai, 3) & " =" & RSet(s_hb, 8) & " m3"
                        ' Because rapple is recorded last, its share becomes the trench-bottom
                        ' entry whenever it has one.
                        sbd = True
                        stp = bui_ekn : btn = bui_hz
                    End If
                    Output_Line(gno)

                    ' As with lean concrete, a given Fj_rap_kbn redirects the rapple into that
                    ' category.
                    If Len(Trim(Fj_rap_kbn)) > 0 And bui_kbn <> Fj_rap_kbn Then
                        Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", Fj_rap_kbn, rap_mtyp, "", rap_mkg, rap_mkn, "m3", gl, "2", "")
                    Else
                        Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, rap_mtyp, "", rap_mkg, rap_mkn, "m3", gl, "2", "")
                    End If
                    If Val(s_hb) > 0 Then
                        Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", s_hb, "2", "")
                    End If
                End If
            End If

            '盛土
            If ok Then
                ' The fill height is what remains above zero of the shifted footing bottom less
                ' lean concrete and gravel. For example, d_cigen 0.3, stc_t 0.05 and sai_t 0.1
                ' give 0.15, and ms 3.0 gives 0.45 m3.
                Dim mt_h As Double = ((d_cigen) - stc_t) - sai_t
                If mt_h > 0 Then
                    Dim mt_bui, mt_zai, mt_kn As String
                    ' bui_kbn holds 土工 only until the formwork section or the next layer resets
                    ' it.
                    bui_kbn = "土工" : mt_bui = "盛土" : mt_zai = "総量" : mt_kn = ""
                    dno = FixStr(mt_bui, 6) & " " & FixStr(mt_zai, 4) & " " & FixStr(mt_kn, 3)

                    s_kg = Format(ms * mt_h, "0.00")
                    s_hb = Format(CDbl(s_kg) * Val(bai), "0.00")
                    gno = "  " & FixStr("土工", 6) & " " & dno & ": " & fos & " *" & RSet(Format(mt_h, "0.000"), 11)
                    gno = gno & " *" & RSet(bai, 3) & " =" & RSet(s_hb, 8) & " m3"
                    Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, mt_bui, "", mt_zai, mt_kn, "m3", s_hb, "2", "")

                    Call Output_Line(gno)
                End If
            End If
            '-床付面積 杭基礎の場合は基礎伏せ共通数量(1幅)よりマイナスされるため再整理 20130110
            If InStr(1, Fnd_Ktyp, "杭") <> 0 Then
                ' When the pile or direct setting is "拾わない", sbd is cleared and the trench-bottom
                ' line is suppressed.
                If Fj_kui_tok = "拾わない" Then sbd = False
            ElseIf InStr(1, Fnd_Ktyp, "直接") <> 0 Then
                If Fj_cyo_tok = "拾わない" Then sbd = False
            End If

            ' A trench-bottom area is only written when some item had a GL-below share and its
            ' area is positive.
            If sbd = True And btn > 0 Then
                ' btn is the area of the last item with a GL-below share. For example, bs 3.74
                ' gives 3.74 m2 before bai.
                suu = Format(btn, "0.00")
                gl = Format(Val(suu) * Val(bai), "0.00")
                gno = FixStr(" ", 78) & "床付け" & FixStr(" ", 5) & "：" & stp & "  " & RSet(" ", 11)
                gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m2"
                Output_Line(gno)
                Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", "土工", "床付け", "", "つぼ･布堀部", "", "m2", gl, "2", "")
            End If

            '-躯体,ラップルの型枠取得
            Dim fwak, fhin, fwak_n, fwak_t As String
            Dim knx_gl, knx_mgl As Double
            ' These are the defaults when Fnd_Fwak is blank. fwak, fhin and fwak_n also carry into
            ' the column formwork when Col_Fwak is blank.
            fwak = "普通型枠" : fhin = "基礎部" : fwak_n = ""
            ' The empty Then branch means "拾わない" in Rc_Calc_wak skips all footing and rapple
            ' formwork. The column formwork has its own test.
            If InStr(1, Rc_Calc_wak, "拾わない") <> 0 Then  '20130107
            Else
                If keisen_Flg Then Output_Line(Fuk_Line)
                bui_kbn = "型枠"
                If Len(Trim(Fnd_Fwak)) > 0 Then
                    ReDim data(ug_row)
                    ' Type, part and name come from fields 0, 2 and 3 of the underscore spec.
                    Call Line_Analysis_IO_anderBar(Fnd_Fwak, data, ug_row)
                    fwak = data(0) : fhin = data(2) : fwak_n = data(3)
                End If
                fwak_t = FixStr(fwak, 8) & " " & FixStr(fhin, 6)
                ' Side formwork is the perimeter times the thickness. For example, a perimeter of
                ' 7.0 and knx 0.5 give 3.50 m2.
                suu = Format(mla * Val(knx), "0.00")
                gl = Format(Val(suu) * Val(bai), "0.00")
                bui = "躯体"
                ' Perimeters from the shape routine already carry a label, so the thickness is
                ' padded wider to keep the columns aligned.
                If InStr(1, zyu, "周長") <> 0 Then
                    gno = "  " & FixStr(bui, 6) & " " & fwak_t & ":" & zyu & " *" & RSet(knx, 12)
                Else
                    gno = "  " & FixStr(bui, 6) & " " & fwak_t & ":" & zyu & " *" & RSet(knx, 7)
                End If
                gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m2"
                Output_Line(gno)
                ' Side formwork is filed with the type and part taken from Fnd_Fwak or from the
                ' defaults.
                Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, fwak, "", fhin, fwak_n, "m2", gl, "2", "")

                If hon Then
                    ' Only a note is printed for a haunch, and no sloped-form quantity is filed.
                    gno = "  " & FixStr("ﾊﾝﾁ", 6) & " " & FixStr(" ", 69) & "※基礎上面勾配型枠は計算されません。別途判定の上考慮の事。"
                    Output_Line(gno)
                End If

                ' As with d_cigen, the row value fdf wins over Fnd_fdf, but here it is taken
                ' unshifted, added to rc_sGl_lvl and converted to m. knx_mgl is that level less
                ' the footing thickness, so -1500, 0 and 500 give -1.5 and -2.0.
                knx_gl = (Val(If(Len(Trim(fdf)) > 0, fdf, Fnd_fdf)) + rc_sGl_lvl) / 1000
                knx_mgl = knx_gl - Val(Fnd_fds) / 1000
                For ii = 0 To 3
                    ' Only beams whose width times depth exceeds 1 are checked. For example, 0.6 ×
                    ' 1.8 = 1.08 passes, while 0.5 × 1.2 = 0.6 does not.
                    If gbb(ii) * gdd(ii) > 1 Then
                        ' f_pi is the beam depth less glv. When it does not exceed knx_mgl, no
                        ' deduction is made.
                        Dim f_pi As Double = gdd(ii) - glv(ii)
                        If f_pi > knx_mgl Then
                            ' a_pi is the part of f_pi beyond knx_mgl, passed through Trim_Keta
                            ' with 2 digits.
                            Dim a_pi As Double = Trim_Keta(f_pi - knx_mgl, 2)
                            Dim a_glb As Double = gbb(ii) * a_pi
                            ' When the deduction would reach the whole beam section, the full beam
                            ' depth is used.
                            If a_glb >= gbb(ii) * gdd(ii) Then   '高さ全体
                                a_pi = gdd(ii)
                            End If
                            Dim a_suu As String = (RSet(Format(gbb(ii) * -1, "0.000"), 7) & " *" & RSet(Format(a_pi, "0.000"), 7))
                            ' The beam end is a negative formwork area, width times a_pi times -1,
                            ' so it lowers the filed formwork total.
                            suu = Format(gbb(ii) * -1 * a_pi, "0.00")
                            gl = Format(Val(suu) * Val(bai), "0.00")
                            bui = "梁小口"
                            gno = "  " & FixStr(bui, 6) & " " & fwak_t & ": " & a_suu & FixStr(" ", 14)
                            gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m2    [" & gnm(ii) & " 天端＝" & Format(glv(ii), "0.000") & "]"
                            Output_Line(gno)
                            Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, fwak, "", fhin, fwak_n, "m2", gl, "2", "")
                        End If
                    End If
                Next
                If Val(Fnd_fdb) > 0 Then
                    fwak_t = FixStr(fwak, 8) & " " & FixStr(fhin, 6)
                    ' The base step side form is the same perimeter times the step height. For
                    ' example, 7.0 × 0.3 gives 2.10 m2.
                    suu = Format(mla * Val(cww), "0.00")
                    gl = Format(Val(suu) * Val(bai), "0.00")
                    bui = "B形"
                    If InStr(1, zyu, "周長") <> 0 Then
                        gno = "  " & FixStr(bui, 6) & " " & fwak_t & ":" & zyu & " *" & RSet(cww, 12)
                    Else
                        gno = "  " & FixStr(bui, 6) & " " & fwak_t & ":" & zyu & " *" & RSet(cww, 7)
                    End If
                    gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m2"
                    Output_Line(gno)
                    Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, fwak, "", fhin, fwak_n, "m2", gl, "2", "")
                End If

                '-ラップル型枠
                If rapl Then
                    Dim fwakr, fhinr, fwakr_n, fwakr_t As String
                    fwakr = "普通型枠" : fhinr = "基礎部" : fwakr_n = ""
                    ' Without Fnd_Rwak, the rapple formwork uses the default type and part.
                    If Len(Trim(Fnd_Rwak)) > 0 Then
                        ReDim data(ug_row)
                        Call Line_Analysis_IO_anderBar(Fnd_Rwak, data, ug_row)
                        fwakr = data(0) : fhinr = data(2) : fwakr_n = data(3)
                    End If
                    fwakr_t = FixStr(fwakr, 8) & " " & FixStr(fhinr, 6)

                    ' Rapple formwork uses the widened perimeter mlb. For example, 7.8 × 0.8 gives
                    ' 6.24 m2.
                    suu = Format(mlb * rap_k, "0.00")
                    gl = Format(Val(suu) * Val(bai), "0.00")

                    bui = "ﾗｯﾌﾟﾙ"
                    If InStr(1, zzu, "周長") <> 0 Then
                        gno = "  " & FixStr(bui, 6) & " " & fwakr_t & ":" & zzu & " *" & RSet(Format(rap_k, "0.000"), 12)
                    Else
                        gno = "  " & FixStr(bui, 6) & " " & fwakr_t & ":" & zzu & " *" & RSet(Format(rap_k, "0.000"), 7)
                    End If
                    gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m2"
                    Output_Line(gno)
                    If Len(Trim(Fj_rap_kbn)) > 0 And bui_kbn <> Fj_rap_kbn Then
                        Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", Fj_rap_kbn, fwakr, "", fhinr, fwakr_n, "m2", gl, "2", "")
                    Else
                        Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, fwakr, "", fhinr, fwakr_n, "m2", gl, "2", "")
                    End If
                End If
            End If
            '
            '-- 鉄筋 -------------------------------------------------------
            '
            Dim bkn, bal, bn, bt, bih As String
            Dim b_len, b_left, b_right, b_joint, b_hgt As String
            Dim b_hon As Integer
            Dim bgi, ritu, b_all As Double
            Dim bg1 As String
            ' phi and hkz_fk_df have no initializer. A Dim inside a loop body keeps its value from
            ' the previous pass, so both carry over between layers unless they are set again.
            Dim phi, hkz_fk_df As Double
            ' bn is the member kind passed to every bar routine below.
            bal = "" : bn = "独立基礎" : bt = "" : bih = "異形鉄筋"
            ' As with formwork, "拾わない" in Rc_Calc_bar skips all footing bars. The column bars test
            ' it again separately.
            If InStr(1, Rc_Calc_bar, "拾わない") <> 0 Then  '20130107
            Else
                If keisen_Flg Then Output_Line(Fuk_Line)
                ' err_string is cleared so that a stale message from an earlier step cannot end
                ' the bar loop.
                err_string = ""
                Dim b_tookeiA, b_tookeiB, b_tmolA, b_fuk, h_tookei, b_jnt_kei, b_jnt_len, h_jnt_kei, h_jnt_len As String
                b_len = "" : b_left = "" : b_right = "" : b_joint = "" : b_hgt = ""
                b_tookeiA = "" : b_tookeiB = "" : b_tmolA = "" : b_fuk = "" : h_tookei = "" : b_jnt_kei = "" : b_jnt_len = "" : h_jnt_kei = "" : h_jnt_len = ""

                ' Anchorage and joint settings come from the pile or the direct-footing group. If
                ' the type matches neither, they stay blank and those steps are skipped.
                If InStr(1, Fnd_Ktyp, "杭") <> 0 Then
                    ' The nine settings are taken as one group, so pile and direct settings are
                    ' never mixed for one footing.
                    b_tookeiA = Fj_kui_bt1
                    b_tookeiB = Fj_kui_bt2
                    b_tmolA = Fj_kui_bt3
                    b_fuk = Fj_kui_fuk
                    h_tookei = Fj_kui_ht1
                    b_jnt_kei = Fj_kui_bjt
                    b_jnt_len = Fj_kui_bjl
                    h_jnt_kei = Fj_kui_hjt
                    h_jnt_len = Fj_kui_hjl
                ElseIf InStr(1, Fnd_Ktyp, "直接") <> 0 Then
                    b_tookeiA = Fj_cyo_bt1
                    b_tookeiB = Fj_cyo_bt2
                    b_tmolA = Fj_cyo_bt3
                    b_fuk = Fj_cyo_fuk
                    h_tookei = Fj_cyo_ht1
                    b_jnt_kei = Fj_cyo_bjt
                    b_jnt_len = Fj_cyo_bjl
                    h_jnt_kei = Fj_cyo_hjt
                    h_jnt_len = Fj_cyo_hjl
                End If

                '-- ベースX方向 ----
                bui_kbn = "鉄筋"
                bkn = ""
                phi = 0
                b_hon = 0
                bkn = Fnd_bkx
                bal = ""
                ' A bar size of one character or less counts as no bar, and that direction is
                ' skipped without an error.
                If Len(Trim(bkn)) <= 1 Then
                Else
                    ' steelBar_za_gn is the last column index of steelBar_za_kyo, so the bound is
                    ' inclusive.
                    For ii = 0 To steelBar_za_gn
                        ' Row 4 of steelBar_za_kyo holds the bar size key and row 3 the grade. A
                        ' grade entered on the element (Fnd_bzx) replaces the looked-up grade.
                        If steelBar_za_kyo(4, ii) = bkn Then
                            bal = steelBar_za_kyo(3, ii)
                            Exit For
                        End If
                    Next
                    If Len(Trim(Fnd_bzx)) > 0 Then bal = Fnd_bzx
                    ' A size missing from the master, with no grade entered, ends the layer loop,
                    ' because Exit For here leaves For l.
                    If Len(Trim(bal)) <= 0 Then
                        err_string = "err: ﾍﾞｰｽ筋(X)<" & bkn & ">材種ﾏｽﾀｰに見あたらず。" & "◆区分:" & no & "  基礎符号:" & Fnd_Bfu
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    ' phi is the diameter looked up for bkn. The length and joint routines below
                    ' take it.
                    Call Get_Mas_Bar_kei(bkn, phi, err_string)
                    If Len(Trim(err_string)) > 0 Then
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    ' An explicit bar count wins. Without one, the count comes from the pitch
                    ' across zsh, because X bars are spaced along Y.
                    b_hon = CInt(Val(Fnd_bnx))
                    ' A pitch applies only when no count was entered. For example, Fnd_bnx "8" is
                    ' used as is even when Fnd_bpx is set.
                    If Val(Fnd_bpx) > 0 And b_hon <= 0 Then
                        b_hon = Pit2Hon(Val(Fnd_bpx) / 1000, Val(zsh))
                    End If
                    '-- 端部筋
                    If Len(Trim(b_tookeiA)) > 0 And b_hon >= 2 Then
                        ' Calc_Bar_Length turns an anchorage spec into a length in b_len, using
                        ' the size, grade, diameter, member kind and si_fc.
                        Calc_Bar_Length(bkn, bal, phi, b_tookeiA, bn, si_fc, b_len, err_string)
                        If Len(Trim(err_string)) > 0 Then
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit For
                        End If
                        b_left = b_len
                        b_right = b_left
                        ' Fnd_btl and Fnd_btr override the left and right ends separately, so one
                        ' end can keep the general anchorage.
                        If Len(Trim(Fnd_btl)) > 0 Then
                            Calc_Bar_Length(bkn, bal, phi, Fnd_btl, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_left = b_len
                        End If
                        If Len(Trim(Fnd_btr)) > 0 Then
                            Calc_Bar_Length(bkn, bal, phi, Fnd_btr, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_right = b_len
                        End If
                        If InStr(1, b_fuk, "拾う") <> 0 Then
                            ' A hook length is filled in only for an end that came out as zero,
                            ' and only when hooks are to be counted.
                            If Val(b_left) = 0 Or Val(b_right) = 0 Then
                                Dim fuk_len As String = ""
                                ' The spec for a 180 degree hook comes back in fuk_len and is
                                ' converted to a length like any anchorage spec.
                                Call Set_Bar_Fuk(bkn, phi, bal, "180", "", fuk_len, err_string)
                                If Len(Trim(err_string)) > 0 Then
                                    PrintLine(111, err_string)
                                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                    Exit For
                                End If
                                Calc_Bar_Length(bkn, bal, phi, fuk_len, bn, si_fc, b_len, err_string)
                                If Len(Trim(err_string)) > 0 Then
                                    PrintLine(111, err_string)
                                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                    Exit For
                                End If
                                If Val(b_left) = 0 Then b_left = Format(Val(b_len), "0.00")
                                If Val(b_right) = 0 Then b_right = Format(Val(b_len), "0.00")
                            End If
                        End If
                        bg1 = bkn
                        ritu = 0
                        ' b_all is the total bar length, the span plus both ends. For example, 2.0
                        ' + 0.4 + 0.4 = 2.8.
                        b_all = CDbl(zxh) + Val(b_left) + Val(b_right)
                        ' ritu receives the joint count for the total length b_all. A lap joint
                        ' multiplies the lap length by it, while a pressure weld passes it on as
                        ' bgi.
                        Calc_Bar_Joint_kasyo(bn, phi, b_all, ritu)
                        ' The end pair is filed with a count of 2 and a weld count of 0.
                        Bar_Output(bn, rc_vol_Z_nam(l), "下端-X", bkn, bal, b_left, zxh, b_right, b_joint, 2, "", bg1, 0, bai)
                        ' For example, 10 bars give 2 end bars here and 8 general bars next.
                        b_hon = b_hon - 2
                    End If
                    If b_hon > 0 Then
                        ' Without b_tookeiB, b_left and b_right stay as they were, blank on the
                        ' first pass, unless an override or the hook step fills them.
                        If Len(Trim(b_tookeiB)) > 0 Then
                            Calc_Bar_Length(Fnd_bkx, bal, phi, b_tookeiB, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_left = b_len
                            b_right = b_left
                            If Len(Trim(b_tmolA)) > 0 Then
                                ' The b_tmolA length goes into b_left first, so b_len still holds
                                ' the b_tookeiB length for the sum below.
                                Calc_Bar_Length(Fnd_bkx, bal, phi, b_tmolA, bn, si_fc, b_left, err_string)
                                If Len(Trim(err_string)) > 0 Then
                                    PrintLine(111, err_string)
                                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                    Exit For
                                End If
                                ' With b_tmolA set, the extra length is added to the b_tookeiB
                                ' anchorage on both ends.
                                b_left = Format(Val(b_left) + Val(b_len), "0.00")
                                b_right = b_left
                            End If
                        End If
                        If Len(Trim(Fnd_btl)) > 0 Then
                            Calc_Bar_Length(bkn, bal, phi, Fnd_btl, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_left = b_len
                        End If
                        If Len(Trim(Fnd_btr)) > 0 Then
                            Calc_Bar_Length(bkn, bal, phi, Fnd_btr, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_right = b_len
                        End If
                        If InStr(1, b_fuk, "拾う") <> 0 Then
                            If Val(b_left) = 0 Or Val(b_right) = 0 Then
                                Dim fuk_len As String = ""
                                Call Set_Bar_Fuk(bkn, phi, bal, "180", "", fuk_len, err_string)
                                If Len(Trim(err_string)) > 0 Then
                                    PrintLine(111, err_string)
                                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                    Exit For
                                End If
                                ' A blank hook spec skips the conversion, so the zero ends stay as
                                ' they are.
                                If Len(Trim(fuk_len)) > 0 Then
                                    Calc_Bar_Length(bkn, bal, phi, fuk_len, bn, si_fc, b_len, err_string)
                                    If Len(Trim(err_string)) > 0 Then
                                        PrintLine(111, err_string)
                                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                        Exit For
                                    End If
                                    If Val(b_left) = 0 Then b_left = Format(Val(b_len), "0.00")
                                    If Val(b_right) = 0 Then b_right = Format(Val(b_len), "0.00")
                                End If
                            End If
                        End If
                        bgi = 0
                        bg1 = bkn
                        ritu = 0
                        ' b_all goes through Trim_Keta with 2 digits before the joint count is
                        ' found.
                        b_all = Trim_Keta(CDbl(zxh) + Val(b_left) + Val(b_right), 2)
                        Calc_Bar_Joint_kasyo(bn, phi, b_all, ritu)
                        ' b_joint is a String, so assigning 0 makes it "0". That is what is filed
                        ' when no lap applies.
                        b_joint = 0
                        If InStr(1, b_jnt_kei, "重ね") <> 0 Then
                            Calc_Bar_Length(bkn, bal, phi, b_jnt_len, bn, si_fc, b_joint, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            ' For example, a lap length of 0.8 with ritu 2 gives a joint length of
                            ' 1.6.
                            b_joint = b_joint * ritu
                        ElseIf InStr(1, b_jnt_kei, "圧接") <> 0 Then
                            bgi = ritu
                        End If
                        ' The remaining bars are filed with their count b_hon and the weld count
                        ' bgi.
                        Bar_Output(bn, rc_vol_Z_nam(l), "下端-X", bkn, bal, b_left, zxh, b_right, b_joint, b_hon, bkn, bg1, bgi, bai)
                    End If
                End If

                '-- ベースY方向 ----
                b_len = "" : b_left = "" : b_right = "" : b_joint = "" : b_hgt = ""
                ' The Y direction has no end-bar pair. Every Y bar takes the b_tookeiB path, with
                ' Fnd_btd and Fnd_btu as the end overrides.
                bkn = Fnd_bky
                bal = ""
                If Len(Trim(bkn)) <= 1 Then
                Else
                    For ii = 0 To steelBar_za_gn
                        If steelBar_za_kyo(4, ii) = bkn Then
                            bal = steelBar_za_kyo(3, ii)
                            Exit For
                        End If
                    Next
                    If Len(Trim(Fnd_bzy)) > 0 Then bal = Fnd_bzy
                    If Len(Trim(bal)) <= 0 Then
                        err_string = "err: ﾍﾞｰｽ筋(Y)<" & bkn & ">材種ﾏｽﾀｰに見あたらず。" & "◆区分:" & no & "  基礎符号:" & Fnd_Bfu
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    Call Get_Mas_Bar_kei(bkn, phi, err_string)
                    If Len(Trim(err_string)) > 0 Then
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    b_hon = CInt(Val(Fnd_bny))
                    If Val(Fnd_bpy) > 0 And b_hon <= 0 Then
                        ' The Y bar count from pitch is spread across zxh.
                        b_hon = Pit2Hon(Val(Fnd_bpy) / 1000, Val(zxh))
                    End If
                    If b_hon > 0 Then
                        If Len(Trim(b_tookeiB)) > 0 Then
                            Calc_Bar_Length(Fnd_bky, bal, phi, b_tookeiB, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_left = b_len
                            b_right = b_left
                            If Len(Trim(b_tmolA)) > 0 Then
                                Calc_Bar_Length(Fnd_bky, bal, phi, b_tmolA, bn, si_fc, b_left, err_string)
                                If Len(Trim(err_string)) > 0 Then
                                    PrintLine(111, err_string)
                                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                    Exit For
                                End If
                                b_left = Format(Val(b_left) + Val(b_len), "0.00")
                                b_right = b_left
                            End If
                        End If
                        If Len(Trim(Fnd_btd)) > 0 Then
                            Calc_Bar_Length(bkn, bal, phi, Fnd_btd, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_left = b_len
                        End If
                        If Len(Trim(Fnd_btu)) > 0 Then
                            Calc_Bar_Length(bkn, bal, phi, Fnd_btu, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_right = b_len
                        End If
                        If InStr(1, b_fuk, "拾う") <> 0 Then
                            If Val(b_left) = 0 Or Val(b_right) = 0 Then
                                Dim fuk_len As String = ""
                                Call Set_Bar_Fuk(bkn, phi, bal, "180", "", fuk_len, err_string)
                                If Len(Trim(err_string)) > 0 Then
                                    PrintLine(111, err_string)
                                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                    Exit For
                                End If
                                If Len(Trim(fuk_len)) > 0 Then
                                    Calc_Bar_Length(bkn, bal, phi, fuk_len, bn, si_fc, b_len, err_string)
                                    If Len(Trim(err_string)) > 0 Then
                                        PrintLine(111, err_string)
                                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                        Exit For
                                    End If
                                    If Val(b_left) = 0 Then b_left = Format(Val(b_len), "0.00")
                                    If Val(b_right) = 0 Then b_right = Format(Val(b_len), "0.00")
                                End If
                            End If
                        End If
                        bgi = 0
                        bg1 = bkn
                        ritu = 0
                        ' Y bars run along zsh, so their total length starts from zsh.
                        b_all = Trim_Keta(CDbl(zsh) + Val(b_left) + Val(b_right), 2)
                        Calc_Bar_Joint_kasyo(bn, phi, b_all, ritu)
                        b_joint = 0
                        If InStr(1, b_jnt_kei, "重ね") <> 0 Then
                            Calc_Bar_Length(bkn, bal, phi, b_jnt_len, bn, si_fc, b_joint, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_joint = b_joint * ritu
                        ElseIf InStr(1, b_jnt_kei, "圧接") <> 0 Then
                            bgi = ritu
                        End If
                        Bar_Output(bn, rc_vol_Z_nam(l), "下端-Y", bkn, bal, b_left, zsh, b_right, b_joint, b_hon, bkn, bg1, bgi, bai)
                    End If
                End If

                '-- ハカマ筋X ----------------
                If Len(Trim(Fnd_hkx)) <= 1 Then
                Else
                    '#3.0.9.8 直接基礎の帽子部かぶり厚設定変更処理 20100416
                    hkz_fk_df = Val(Fj_kui_nom) / 1000
                    ' Cover for the hakama legs starts from Fj_kui_nom, becomes Fnd_kcv when that
                    ' is positive on a pile footing, and becomes 0 for a direct footing. The value
                    ' set here is also used for the column bar embedment and the column hoop
                    ' height.
                    If InStr(1, Fnd_Ktyp, "杭") <> 0 Then
                        If Val(Fnd_kcv) > 0 Then
                            hkz_fk_df = Val(Fnd_kcv) / 1000
                        End If
                    ElseIf InStr(1, Fnd_Ktyp, "直接") <> 0 Then
                        hkz_fk_df = 0
                    End If

                    b_len = "" : b_left = "" : b_right = "" : b_joint = "" : b_hgt = ""
                    bkn = Fnd_hkx
                    bal = ""
                    For ii = 0 To steelBar_za_gn
                        If steelBar_za_kyo(4, ii) = bkn Then
                            bal = steelBar_za_kyo(3, ii)
                            Exit For
                        End If
                    Next
                    If Len(Trim(Fnd_hzx)) > 0 Then bal = Fnd_hzx
                    If Len(Trim(bal)) <= 0 Then
                        err_string = "err: ﾊｶﾏ筋(X)<" & bkn & ">材種ﾏｽﾀｰに見あたらず。" & "◆区分:" & no & "  基礎符号:" & Fnd_Bfu
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    Call Get_Mas_Bar_kei(bkn, phi, err_string)
                    If Len(Trim(err_string)) > 0 Then
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    ' As with the base bars, an entered count wins over the pitch. X hakama bars
                    ' are spaced along zsh.
                    b_hon = CInt(Val(Fnd_hnx))
                    If Val(Fnd_hpx) > 0 And b_hon <= 0 Then
                        b_hon = Pit2Hon(Val(Fnd_hpx) / 1000, Val(zsh))
                    End If
                    If b_hon > 0 Then
                        If Len(Trim(h_tookei)) > 0 Then
                            Calc_Bar_Length(Fnd_hkx, bal, phi, h_tookei, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_left = b_len
                            b_right = b_left
                        End If
                        ' Each leg is the anchorage plus the footing thickness. Cover is
                        ' subtracted only when there is no base step, and both legs are equal.
                        If Val(Fnd_fdb) > 0 Then
                            ' For example, anchorage 0.4 and Fnd_fds 500 give a leg of 0.9.
                            ' Without a base step and with 0.1 cover, the leg is 0.8.
                            b_left = Val(b_left) + Val(Fnd_fds) / 1000
                        Else
                            b_left = Val(b_left) + Val(Fnd_fds) / 1000 - hkz_fk_df
                        End If
                        b_right = b_left
                        bgi = 0
                        bg1 = bkn
                        ritu = 0
                        b_all = Trim_Keta(CDbl(zxh) + Val(b_left) + Val(b_right), 2)
                        Calc_Bar_Joint_kasyo(bn, phi, b_all, ritu)
                        b_joint = 0
                        If InStr(1, h_jnt_kei, "重ね") <> 0 Then
                            Calc_Bar_Length(bkn, bal, phi, h_jnt_len, bn, si_fc, b_joint, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_joint = b_joint * ritu
                        ElseIf InStr(1, b_jnt_kei, "圧接") <> 0 Then
                            bgi = ritu
                        End If
                        ' X hakama bars are filed with span zxh, the count b_hon and a weld count
                        ' argument of 0.
                        Bar_Output(bn, rc_vol_Z_nam(l), "ﾊｶﾏ-X", bkn, bal, b_left, zxh, b_right, b_joint, b_hon, "", bg1, 0, bai)
                    End If
                End If

                '-- ハカマ筋Y ----------------
                If Len(Trim(Fnd_hky)) <= 1 Then
                Else
                    b_len = "" : b_left = "" : b_right = "" : b_joint = "" : b_hgt = ""
                    bkn = Fnd_hky
                    bal = ""
                    For ii = 0 To steelBar_za_gn
                        If steelBar_za_kyo(4, ii) = bkn Then
                            bal = steelBar_za_kyo(3, ii)
                            Exit For
                        End If
                    Next
                    If Len(Trim(Fnd_hzy)) > 0 Then bal = Fnd_hzy
                    If Len(Trim(bal)) <= 0 Then
                        err_string = "err: ﾊｶﾏ筋(Y)<" & bkn & ">材種ﾏｽﾀｰに見あたらず。" & "◆区分:" & no & "  基礎符号:" & Fnd_Bfu
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    Call Get_Mas_Bar_kei(bkn, phi, err_string)
                    If Len(Trim(err_string)) > 0 Then
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    b_hon = CInt(Val(Fnd_hny))
                    If Val(Fnd_hpy) > 0 And b_hon <= 0 Then
                        ' Y hakama bars are spaced along zxh and run along zsh.
                        b_hon = Pit2Hon(Val(Fnd_hpy) / 1000, Val(zxh))
                    End If
                    If b_hon > 0 Then
                        If Len(Trim(h_tookei)) > 0 Then
                            Calc_Bar_Length(Fnd_hky, bal, phi, h_tookei, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_left = b_len
                            b_right = b_left
                        End If
                        If Val(Fnd_fdb) > 0 Then
                            b_left = Val(b_left) + Val(Fnd_fds) / 1000
                        Else
                            b_left = Val(b_left) + Val(Fnd_fds) / 1000 - hkz_fk_df
                        End If
                        b_right = b_left
                        bgi = 0
                        bg1 = bkn
                        ritu = 0
                        b_all = Trim_Keta(CDbl(zsh) + Val(b_left) + Val(b_right), 2)
                        Calc_Bar_Joint_kasyo(bn, phi, b_all, ritu)
                        b_joint = 0
                        If InStr(1, h_jnt_kei, "重ね") <> 0 Then
                            Calc_Bar_Length(bkn, bal, phi, h_jnt_len, bn, si_fc, b_joint, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            b_joint = b_joint * ritu
                        ElseIf InStr(1, b_jnt_kei, "圧接") <> 0 Then
                            bgi = ritu
                        End If
                        Bar_Output(bn, rc_vol_Z_nam(l), "ﾊｶﾏ-Y", bkn, bal, b_left, zsh, b_right, b_joint, b_hon, "", bg1, 0, bai)
                    End If
                End If

                '-- ハカマ筋Z ----------------
                If Len(Trim(Fnd_hkz)) <= 1 Then
                Else
                    b_len = "" : b_left = "" : b_right = "" : b_joint = "" : b_hgt = ""
                    bkn = Fnd_hkz
                    bal = ""
                    For ii = 0 To steelBar_za_gn
                        If steelBar_za_kyo(4, ii) = bkn Then
                            bal = steelBar_za_kyo(3, ii)
                            Exit For
                        End If
                    Next
                    If Len(Trim(Fnd_hzz)) > 0 Then bal = Fnd_hzz
                    If Len(Trim(bal)) <= 0 Then
                        err_string = "err: ﾊｶﾏ筋(Z)<" & bkn & ">材種ﾏｽﾀｰに見あたらず。" & "◆区分:" & no & "  基礎符号:" & Fnd_Bfu
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    Call Get_Mas_Bar_kei(bkn, phi, err_string)
                    If Len(Trim(err_string)) > 0 Then
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit For
                    End If
                    b_hon = CInt(Val(Fnd_hnz))
                    If Val(Fnd_hpz) > 0 And b_hon <= 0 Then
                        ' The Z count is taken from the pitch over the footing thickness, less
                        ' two.
                        b_hon = Pit2Hon(Val(Fnd_hpz) / 1000, Val(Fnd_fds) / 1000) - 2
                    End If
                    If b_hon > 0 Then
                        bgi = 0
                        bg1 = bkn
                        ritu = 0
                        ' Z hakama bars run around the footing, so the perimeter mla is both their
                        ' length and the basis of the joint count.
                        b_all = mla
                        Calc_Bar_Joint_kasyo(bn, phi, b_all, ritu)
                        b_joint = 0
                        If InStr(1, h_jnt_kei, "重ね") <> 0 Then
                            Calc_Bar_Length(bkn, bal, phi, h_jnt_len, bn, si_fc, b_joint, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                ' Here a joint error leaves the whole Sub, whereas the other bar
                                ' errors leave only the layer loop.
                                Exit Sub
                            End If
                            b_joint = b_joint * ritu
                        ElseIf InStr(1, b_jnt_kei, "圧接") <> 0 Then
                            bgi = ritu
                        End If
                        ' b_left and b_right were cleared at 1238, so Z bars are output with the
                        ' perimeter mla as their only length.
                        Bar_Output(bn, rc_vol_Z_nam(l), "ﾊｶﾏ-Z", bkn, bal, b_left, Format(mla, "0.00"), b_right, b_joint, b_hon, "", bg1, 0, bai)
                    End If
                End If

                '-------------------------------------------
                '--  B形の鉄筋----------------
                If Val(Fnd_fdb) > 0 Then
                    Dim bkh_kei As String = ""
                    Dim bkh_pit As String = ""
                    Dim pit As Double = 0

                    ' Base-step bars come only from the pile setting, written as size@pitch. For
                    ' example, "D13@200" gives "D13" and a 0.2 m pitch. Without "@" the size stays
                    ' blank and the step at 1307 is skipped.
                    If Len(Trim(Fj_kui_bkh)) > 0 Then   '杭のとき入力
                        If InStr(1, Fj_kui_bkh, "@") <> 0 Then
                            bkh_kei = Trim(Mid(Fj_kui_bkh, 1, (InStr(1, Fj_kui_bkh, "@") - 1)))
                            bkh_pit = Trim(Mid(Fj_kui_bkh, (InStr(1, Fj_kui_bkh, "@") + 1)))
                            pit = Val(bkh_pit) / 1000
                        End If
                    End If

                    ' Without a parsed size, bkn is blank and the lookup normally finds no grade,
                    ' so the base step bars are skipped.
                    bkn = bkh_kei
                    bal = ""

                    For ii = 0 To steelBar_za_gn
                        If steelBar_za_kyo(4, ii) = bkn Then
                            bal = steelBar_za_kyo(3, ii)
                            Exit For
                        End If
                    Next
                    '20131120
                    If Len(Trim(bal)) > 0 And pit > 0 Then
                        ' This point is reached only when both a grade and a positive pitch exist.
                        ' No error is reported when either is missing.
                        b_len = "" : b_left = "" : b_right = "" : b_joint = "" : b_hgt = ""

                        Call Get_Mas_Bar_kei(bkh_kei, phi, err_string)
                        If Len(Trim(err_string)) > 0 Then
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit For
                        End If

                        ' Without Fj_kui_bkt, no base step bars are output even when a size and
                        ' pitch are given.
                        If Len(Trim(Fj_kui_bkt)) > 0 Then
                            Calc_Bar_Length(bkh_kei, bal, phi, Fj_kui_bkt, bn, si_fc, b_len, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit For
                            End If
                            ' The leg length is the step height plus anchorage. The bar count is
                            ' found from the pitch over the span at right angles.
                            b_left = Val(cww) + CDbl(b_len)
                            b_right = b_left
                            Dim ptti As Integer = 0
                            ' Calc_Pitchi returns in ptti the bar count for span zsh at the parsed
                            ' pitch, since the X bars are spaced along Y.
                            Calc_Pitchi(Val(zsh), pit, ptti)
                            bgi = 0
                            bg1 = bkn
                            ritu = 0
                            b_all = Trim_Keta(CDbl(zxh) + Val(b_left) + Val(b_right), 2)
                            Calc_Bar_Joint_kasyo(bn, phi, b_all, ritu)
                            b_joint = 0
                            If InStr(1, h_jnt_kei, "重ね") <> 0 Then
                                Calc_Bar_Length(bkn, bal, phi, h_jnt_len, bn, si_fc, b_joint, err_string)
                                If Len(Trim(err_string)) > 0 Then
                                    PrintLine(111, err_string)
                                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                    Exit For
                                End If
                                b_joint = b_joint * ritu
                            ElseIf InStr(1, b_jnt_kei, "圧接") <> 0 Then
                                bgi = ritu
                            End If
                            ' The X step bars are filed with the count from the pitch, not an
                            ' entered count.
                            Bar_Output(bn, rc_vol_Z_nam(l), "B形-X", bkn, bal, b_left, zxh, b_right, b_joint, ptti, "", bg1, 0, bai)

                            ptti = 0
                            ' The Y bars reuse b_left and b_right from the X bars and take their
                            ' count from zxh.
                            Calc_Pitchi(Val(zxh), pit, ptti)
                            bgi = 0
                            ritu = 0
                            b_all = Trim_Keta(CDbl(zsh) + Val(b_left) + Val(b_right), 2)
                            Calc_Bar_Joint_kasyo(bn, phi, b_all, ritu)
                            b_joint = 0
                            If InStr(1, h_jnt_kei, "重ね") <> 0 Then
                                Calc_Bar_Length(bkn, bal, phi, h_jnt_len, bn, si_fc, b_joint, err_string)
                                If Len(Trim(err_string)) > 0 Then
                                    PrintLine(111, err_string)
                                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                    Exit For
                                End If
                                b_joint = b_joint * ritu
                            ElseIf InStr(1, b_jnt_kei, "圧接") <> 0 Then
                                bgi = ritu
                            End If
                            Bar_Output(bn, rc_vol_Z_nam(l), "B形-Y", bkn, bal, b_left, zsh, b_right, b_joint, ptti, "", bg1, 0, bai)
                        End If
                    End If
                End If

            End If

            '柱
            If Len(Trim(Fnd_Cnam)) <= 0 Then GoTo fnd_next
            ' The column element is loaded again for every layer, so the Col_ values used below
            ' belong to Fnd_Cnam.
            Call Col_Ele_Get(Fnd_Cnam, "", Fnd_Cnam)
            '拾わないデータによる集計省略　20110119
            If InStr(1, Col_dammy, "拾わない") <> 0 Then GoTo fnd_next
            ' The column part runs only when the column element or Fnd_Ctyp contains "基礎柱".
            If InStr(1, Col_Bui, "基礎柱") = 0 AndAlso InStr(1, Fnd_Ctyp, "基礎柱") = 0 Then GoTo fnd_next
            ' Both column sizes must be positive. For a round column, c_dy was copied from c_dx
            ' earlier.
            If c_dx <= 0 Or c_dy <= 0 Then GoTo fnd_next

            '-柱 ------------------------------------------------------------
            Fnd_c_h = Col_Fc_lvl

            Dim c_cig_h As Double
            c_cig_h = 0
            ' Column height is (-fdf - fdk - fdb + Fnd_c_h) / 1000, rounded to 2 digits. For
            ' example, fdf -1500, fdk 500, fdb 0 and Fnd_c_h -100 give 0.90.
            c_cig_h = Trim_Keta((((-1 * Val(If(Len(Trim(fdf)) > 0, fdf, Fnd_fdf))) - Val(Fnd_fdk) - Val(Fnd_fdb)) + Val(Fnd_c_h)) / 1000, 2)
            ' For example, fdf -1500 with Fnd_fdk 1600 gives a negative height, and the whole
            ' column part of this layer is skipped.
            If c_cig_h <= 0 Then
                '高さマイナス数量は集計しない
                GoTo fnd_next
            End If

            ' c_kmx and c_kmy add Cj_kis_mas on each side, so 0.6 with 25 mm gives 0.65. The
            ' widened size drives the volume, the formwork and the round formulas.
            Dim c_kmx As Double = c_dx, c_kmy As Double = c_dy
            '型枠と主筋に使用
            If Len(Trim(Cj_kis_mas)) > 0 Then       '片幅加算の時
                c_kmx = c_dx + (Val(Cj_kis_mas) / 1000 * 2)
                c_kmy = c_dy + (Val(Cj_kis_mas) / 1000 * 2)
            End If

            '柱のコンクリート強度取得
            bui_kbn = "コンクリート"
            ' When Fnd_Ccon is blank, the column keeps the footing concrete spec and bui_fcon of
            ' this layer.
            If Len(Trim(Fnd_Ccon)) > 0 Then
                ReDim data(ug_row)
                Call Line_Analysis_IO_anderBar(Fnd_Ccon, data, ug_row)
                mtyp = data(0) : mkg = data(2) : mkn = data(3)
                bui_fcon = FixStr(mtyp, 6) & " " & FixStr(mkg, 4) & " " & FixStr(mkn, 3)
            End If

            ' When Fnd_Ccon is blank, mkg is still this layer's footing grade, so the footing
            ' strength is looked up again.
            si_fc = 0
            Call Get_Mas_con_Fc(mkg, si_fc, err_string)
            If Len(Trim(err_string)) > 0 Then
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If

            Dim v_flg2 As Double = 0, s_ms$ = ""
            Dim mVal As Double = 0, d_msk As String = ""

            If bd_typ Then
                ' A round column uses area d²/4 × 3.14 and circumference d × 3.14. For example, d
                ' 0.6 gives 0.2826 m2 and 1.884 m.
                v_flg2 = (c_kmx * c_kmx) / 4 * 3.14
                s_ms$ = RSet(Format(c_kmx / 2, "0.000"), 6) & " *" & RSet(Format(c_kmx / 2, "0.000"), 6) & " * 3.14 *"
                ' The round formwork measure is the circumference. Its text is padded to the width
                ' of the rectangular text.
                mVal = c_kmx * 3.14 : d_msk = RSet(Format(c_kmx, "0.000"), 7) & " * 3.14        "
            Else
                ' For example, 0.65 × 0.65 gives 0.4225 m2 and a perimeter of 2.6.
                v_flg2 = c_kmx * c_kmy
                s_ms$ = RSet(Format(c_kmx, "0.000"), 7) & " *" & RSet(Format(c_kmy, "0.000"), 7) & " *"
                mVal = (2 * c_kmx) + (2 * c_kmy) : d_msk = "(" & RSet(Format(c_kmx, "0.000"), 7) & " +" & RSet(Format(c_kmy, "0.000"), 7) & " )* 2"
            End If

            If keisen_Flg Then Output_Line(Fuk_Line)

            '--柱根入れコンクリート 20100413
            suu = Format(v_flg2 * c_cig_h, "0.00")
            ' As elsewhere, the volume is rounded to 0.01 before bai is applied.
            gl = Format(Val(suu) * Val(bai), "0.00")

            bui = "基礎柱"
            gno = "  " & FixStr(bui, 6) & " " & bui_fcon & ": " & FixStr(s_ms$, 23) & RSet(Format(c_cig_h, "0.00"), 6)
            gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3"

            '- GL下集計 ---'20130110
            s_kg = "" : s_hb = ""
            ' The GL-below height for the column is the depth of the footing top below GL, capped
            ' at the column height.
            bbb = (d_cigen + ((Val(Fnd_fdk) + Val(Fnd_fdb)) / 1000)) * (-1)
            ' For example, d_cigen -1.8 with Fnd_fdk 500 and no step gives 1.3, which is capped to
            ' a column height of 0.9.
            If c_cig_h <= bbb Then
                bbb = c_cig_h
            End If
            If bbb > 0 Then
                s_kg = Format(v_flg2 * bbb, "0.00")
                s_hb = Format(CDbl(s_kg) * Val(bai), "0.00")
                gno = gno & "    GL下 " & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & FixStr(s_ms$, 23) & RSet(Format(bbb, "0.00"), 6)
                gno = gno & " *" & RSet(bai, 3) & " =" & RSet(s_hb, 8) & " m3"
            End If
            Output_Line(gno)

            ' Column quantities are filed under 柱, not 独立基礎.
            Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "柱", bui_kbn, mtyp, "", mkg, mkn, "m3", gl, "2", "")
            If Val(s_hb) > 0 Then
                Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "柱", "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", s_hb, "2", "")
            End If

            '-型枠 ----------------------------------------------------------
            If InStr(1, Rc_Calc_wak, "拾わない") <> 0 Then  '20100416
            Else
                If keisen_Flg Then Output_Line(Fuk_Line)
                bui_kbn = "型枠"
                Dim col_wak As String
                ' Without Col_Fwak, fwak, fhin and fwak_n keep the footing formwork values set
                ' above.
                col_wak = Col_Fwak
                If Len(Trim(col_wak)) > 0 Then
                    ReDim data(ug_row)
                    Call Line_Analysis_IO_anderBar(col_wak, data, ug_row)
                    fwak = data(0) : fhin = data(2) : fwak_n = data(3)
                End If
                ' A round section always uses 曲面型枠, even when Col_Fwak names another form.
                If bd_typ Then '断面が円のとき
                    fwak = "曲面型枠" : fhin = "基礎部" : fwak_n = ""
                End If
                fwak_t = FixStr(fwak, 8) & " " & FixStr(fhin, 6)
                ' For example, a perimeter of 2.6 and a height of 0.9 give 2.34 m2.
                suu = Format(mVal * c_cig_h, "0.00")
                gl = Format(Val(suu) * Val(bai), "0.00")
                bui = "基礎柱"
                gno = "  " & FixStr(bui, 6) & " " & fwak_t & ":" & d_msk & " *" & RSet(Format(c_cig_h, "0.00"), 6)
                gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m2"
                Output_Line(gno)
                Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "柱", bui_kbn, fwak, "", fhin, fwak_n, "m2", gl, "2", "")

                '- 柱スリを除く基礎部分計算 20110122
                Dim skn_gl, skn_kgl As Double
                ' skn_gl is the footing level as computed for the footing formwork, and skn_kgl
                ' subtracts Fnd_fdk and Fnd_fdb from it.
                skn_gl = (Val(If(Len(Trim(fdf)) > 0, fdf, Fnd_fdf)) + rc_sGl_lvl) / 1000 : skn_kgl = skn_gl - Val(Fnd_fdk) / 1000 - Val(Fnd_fdb) / 1000
                Dim cnst_mgl As Double = rc_sGl_lvl - (Val(Fnd_c_h) / 1000)
                For ii = 0 To 3
                    If gbb(ii) * gdd(ii) > 1 Then
                        Dim f_pi As Double = 0, f_thi As Double = gdd(ii) - glv(ii)
                        ' When skn_kgl reaches f_thi, the full beam depth is deducted. Otherwise
                        ' the depth less the overlap f_thi - skn_kgl is deducted. For example, gdd
                        ' 1.2, f_thi 0.2 and skn_kgl -0.3 give 0.7.
                        If skn_kgl >= f_thi Then
                            f_pi = gdd(ii)
                        Else
                            f_pi = gdd(ii) - (f_thi - skn_kgl)
                        End If
                        If f_pi > 0 Then
                            Dim a_glb As Double = gbb(ii) * f_pi
                            Dim a_suu As String = (RSet(Format(gbb(ii) * -1, "0.000"), 7) & " *" & RSet(Format(f_pi, "0.000"), 7))
                            suu = Format(gbb(ii) * -1 * f_pi, "0.00")
                            gl = Format(Val(suu) * Val(bai), "0.00")
                            bui = "梁小口"
                            gno = "  " & FixStr(bui, 6) & " " & fwak_t & ": " & a_suu & FixStr(" ", 14)
                            gno = gno & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m2    [" & gnm(ii) & " 天端＝" & Format(glv(ii), "0.000") & "]"
                            Output_Line(gno)
                            ' These beam-end deductions are filed under 独立基礎, even though they
                            ' come from the column part.
                            Call Out_Bui_Syuukei(rc_vol_Z_nam(l), "独立基礎", bui_kbn, fwak, "", fhin, fwak_n, "m2", gl, "2", "")
                        End If
                    End If
                Next
            End If

            '- 鉄筋  ------------- 20111224 変更
            If InStr(1, Rc_Calc_bar, "拾わない") <> 0 Then GoTo fnd_next  '20100416
            If keisen_Flg Then Output_Line(Fuk_Line)

            bkn = Col_Bar_k
            bal = ""
            ' A blank column bar size is an error here, whereas for the base bars it only skips
            ' the direction.
            If Len(Trim(bkn)) <= 1 Then
                err_string = "err: 柱主筋径未入力。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If
            For ii = 0 To steelBar_za_gn
                If steelBar_za_kyo(4, ii) = bkn Then
                    bal = steelBar_za_kyo(3, ii)
                    Exit For
                End If
            Next
            ' A grade on the column element replaces the one from the master.
            If Len(Trim(Col_Bar_z)) > 0 Then
                bal = Col_Bar_z
            End If
            If Len(Trim(bal)) <= 0 Then
                err_string = "err: 柱主筋<" & bkn & ">材種ﾏｽﾀｰに見あたらず。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If
            Call Get_Mas_Bar_kei(bkn, phi, err_string)
            If Len(Trim(err_string)) > 0 Then
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If
            ' Main bars per face in X and Y are doubled and the four corners, which are counted
            ' twice, are removed. For example, 4 and 4 give 12. A round column uses the X count as
            ' its total.
            b_hon = CInt(Val(Col_Bar_x(0)) * 2 + Val(Col_Bar_y(0)) * 2 - 4)
            If bd_typ Then b_hon = CInt(Val(Col_Bar_x(0)))
            ' For example, 2 per face in X and Y give 2×2 + 2×2 − 4 = 4, the smallest count
            ' accepted.
            If b_hon < 4 Then
                err_string = "err: 柱主筋本数が<4本>未満です。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If
            b_len = "" : b_left = "" : b_right = "" : b_joint = "" : b_hgt = ""
            Dim fuk_l As String
            fuk_l = ""
            ' b_hgt holds the column height as text and is the middle length of each main bar.
            b_hgt = c_cig_h
            Dim s_ste As String
            s_ste = si_fc
            If Len(Trim(Fnd_Ccon)) > 0 Then s_ste = Fnd_Ccon
            '異形
            If InStr(1, Cj_fuk_jyo, "ﾌｯｸ付") <> 0 Then
                ' With "ﾌｯｸ付" in Cj_fuk_jyo, fuk_l receives a 180 degree hook length. The corner
                ' bars take it as their top end, and so do all bars under "全てﾌｯｸ付".
                Dim d_bar As String = ""
                Call Set_Bar_Fuk(bkn, phi, bal, "180", "", d_bar, err_string)
                If Len(Trim(err_string)) > 0 Then
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit For
                End If
                Call Calc_Bar_Length(bkn, bal, phi, d_bar, bn, si_fc, b_len, err_string)
                If Len(Trim(err_string)) > 0 Then
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit For
                End If
                fuk_l = Format(Val(b_len), "0.00")
            Else
                b_left = "0.00"
            End If

            Dim kk_bmi As String = ""
            Dim kk_jkei As String = ""
            ' kk_bmi was just set to "", so this lookup always runs. It also picks up the joint
            ' type from row 6, and "重ね継手" applies when that row is blank.
            If Len(Trim(kk_bmi)) <= 0 Then
                For ii = 0 To steelBar_za_gn
                    If steelBar_za_kyo(4, ii) = bkn Then
                        kk_bmi = steelBar_za_kyo(3, ii)
                        kk_jkei = steelBar_za_kyo(6, ii)
                        Exit For
                    End If
                Next
            End If

            If Len(Trim(kk_jkei)) <= 0 Then kk_jkei = "重ね継手"

            ' The embedment into the footing is the thickness less cover, plus Cj_bar_bs2. It is
            ' raised to at least the Cj_bar_bs1 anchorage length. For example, 500 mm thickness,
            ' 0.1 cover and 50 mm give 0.45.
            b_right = Format(((Val(Fnd_fdk) + Val(Fnd_fdb)) / 1000) - hkz_fk_df + (Val(Cj_bar_bs2) / 1000), "0.00")

            Dim s_bs1 As String = ""
            Call Calc_Bar_Length(bkn, kk_bmi, phi, Cj_bar_bs1, bn, si_fc, s_bs1, err_string)
            ' s_bs1 is found with the master grade kk_bmi, and the embedment is raised to it when
            ' shorter.
            If Val(b_right) < Val(s_bs1) Then b_right = s_bs1

            Dim col_h As Double
            ' col_h is the height used to count hoops: the column plus the footing thickness less
            ' cover.
            col_h = c_cig_h + ((Val(Fnd_fdk) + Val(Fnd_fdb)) / 1000) - hkz_fk_df
            ' This call works out the Cj_bar_bs1 length again with the grade bal. An error from it
            ' ends the layer loop.
            Call Calc_Bar_Length(bkn, bal, phi, Cj_bar_bs1, bn, si_fc, b_len, err_string)
            If Len(Trim(err_string)) > 0 Then
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If

            Dim joint_kei As String = kk_jkei
            ' A joint type on Cj_jnt_kei replaces the one from the master and is passed to
            ' Bar_Output as the joint label.
            If Len(Trim(Cj_jnt_kei)) > 0 Then joint_kei = Cj_jnt_kei

            Dim bgs As Double
            ' The four corner bars include the hook length. A single joint is added only when
            ' their total length exceeds 7.
            If InStr(1, Cj_fuk_jyo, "四隅のみ") <> 0 Then    'フック付⇒四隅筋 20120115
                bgi = 0 : bg1 = bkn : ritu = 0 : bgs = 0
                ' For example, a hook of 0.3, a height of 0.9 and an embedment of 0.45 give 1.65,
                ' which needs no joint.
                bgs = Val(fuk_l) + Val(b_hgt) + Val(b_right)
                b_joint = 0
                If bgs > 7 Then
                    If InStr(1, Cj_jnt_kei, "重ね") <> 0 Then
                        Calc_Bar_Length(bkn, bal, phi, Cj_jnt_len, bn, si_fc, b_joint, err_string)
                        If Len(Trim(err_string)) > 0 Then
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit For
                        End If
                        ' Multiplying by 1 files exactly one lap length for each bar.
                        b_joint = b_joint * 1
                    ElseIf InStr(1, Cj_jnt_kei, "圧接") <> 0 Then
                        bgi = 1
                    End If
                End If

                Bar_Output("柱", rc_vol_Z_nam(l), "主筋隅", bkn, bal, fuk_l, b_hgt, b_right, b_joint, 4, joint_kei, bg1, bgi, bai)
                ' For example, 12 bars give 4 corner bars and 8 others.
                b_hon = b_hon - 4
            End If

            If b_hon > 0 Then
                bgi = 0 : bg1 = bkn : ritu = 0 : bgs = 0
                ' For example, a height of 0.9 and an embedment of 0.45 give 1.35.
                bgs = Val(b_hgt) + Val(b_right)
                b_joint = 0
                ' Other bars keep the hook length only under "全てﾌｯｸ付". Their joint test leaves the
                ' hook out.
                If InStr(1, Cj_fuk_jyo, "全てﾌｯｸ付") <> 0 Then      'フック付⇒全て 20120115
                Else
                    fuk_l = 0
                End If

                If bgs > 7 Then
                    If InStr(1, Cj_jnt_kei, "重ね") <> 0 Then
                        Calc_Bar_Length(bkn, bal, phi, Cj_jnt_len, bn, si_fc, b_joint, err_string)
                        If Len(Trim(err_string)) > 0 Then
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit For
                        End If
                        b_joint = b_joint * 1
                    ElseIf InStr(1, Cj_jnt_kei, "圧接") <> 0 Then
                        bgi = 1
                    End If
                End If

                ' The other bars are filed with the same joint type and the reduced count.
                Bar_Output("柱", rc_vol_Z_nam(l), "主筋", bkn, bal, fuk_l, b_hgt, b_right, b_joint, b_hon, joint_kei, bg1, bgi, bai)
            End If

            '・柱TOP.HOOP筋
            '　20120327 String 変更
            Dim thopk As Integer = 0
            ' thopk and thopd are the TOP hoop set count and size, and stay 0 and blank when
            ' neither field holds "-D".
            Dim thopd As String = ""
            ' TOP hoops are written as count-Dsize. For example, "2-D13" gives 2 and "D13". The
            ' column's Col_Fc_thp is read second, so it wins over Fnd_Thop.
            If InStr(1, Fnd_Thop, "-D") <> 0 Then
                ' Val reads the count before the first "-", and Mid takes the size from the first
                ' "D", so "2-D13" gives 2 and "D13".
                thopk = CInt(Val(Mid(Fnd_Thop, 1, (InStr(1, Fnd_Thop, "-") - 1))))
                thopd = Mid(Fnd_Thop, InStr(1, Fnd_Thop, "D"))
            End If
            If InStr(1, Col_Fc_thp, "-D") <> 0 Then
                thopk = CInt(Val(Mid(Col_Fc_thp, 1, (InStr(1, Col_Fc_thp, "-") - 1))))
                thopd = Mid(Col_Fc_thp, InStr(1, Col_Fc_thp, "D"))
            End If
            If thopk > 0 Then
                bkn = thopd : bal = ""
                ' A size of one character or less is an error for TOP hoops.
                If Len(Trim(thopd)) <= 1 Then
                    err_string = "err: 柱TOP.HOOP径未入力。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit For
                End If
                For ii = 0 To steelBar_za_gn
                    If steelBar_za_kyo(4, ii) = thopd Then
                        bal = steelBar_za_kyo(3, ii)
                        Exit For
                    End If
                Next
                If Len(Trim(bal)) <= 0 Then
                    err_string = "err: 柱TOP.HOOP筋<" & bkn & ">材種ﾏｽﾀｰに見あたらず。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit For
                End If
                ' TOP hoops are filed with 2 legs each way, thopk sets and a pitch of "0", using
                ' the unwidened c_dx and c_dy.
                Call Bar_Output_hoop("柱", rc_vol_Z_nam(l), "TOP.HOP", bkn, bal, Col_Pan_t(1), 2, 2, thopk, c_dx, c_dy, "0", bd_typ, bai)
            End If

            '・柱HOOP筋
            bkn = Col_Pan_k(1) : bal = ""
            If Len(Trim(bkn)) <= 1 Then
                err_string = "err: 柱HOOP径未入力。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If
            For ii = 0 To steelBar_za_gn
                If steelBar_za_kyo(4, ii) = bkn Then
                    bal = steelBar_za_kyo(3, ii)
                    Exit For
                End If
            Next
            ' A grade on the column replaces the master grade for the hoops.
            If Len(Trim(Col_Pan_z(1))) > 0 Then bal = Col_Pan_z(1)
            If Len(Trim(bal)) <= 0 Then
                err_string = "err: 柱HOOP筋<" & bkn & ">材種ﾏｽﾀｰに見あたらず。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If
            Call Get_Mas_Bar_kei(bkn, phi, err_string)
            If Len(Trim(err_string)) > 0 Then
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If

            ' Assigning a Double to an Integer rounds to the nearest even number, so 3.5 becomes 4
            ' and 2.5 becomes 2.
            Dim pans As Integer = Val(Col_Pan_x(1)) '少数点の時　例=3.5
            Dim pang As Integer = Val(Col_Pan_y(1)) '例=3.5
            ' For example, Col_Pan_x "1.5" rounds to 2 and passes, while "1.4" gives 1 and stops
            ' the layers.
            If pans < 2 Then
                err_string = "err: 柱HOOP-<X>本数が<2本>未満です。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If
            ' A round column has no Y count check.
            If bd_typ = False Then
                If pang < 2 Then
                    err_string = "err: 柱HOOP-<Y>本数が<2本>未満です。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Exit For
                End If
            End If

            '20130120-1
            Dim h_pit As Double
            h_pit = Val(Col_Pan_p(1)) / 1000
            ' A blank or zero pitch is an error, because the hoop count is derived from it.
            If h_pit <= 0 Then
                err_string = "err: 柱HOOP<＠>が<ｾﾞﾛ>以下です。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Exit For
            End If

            Dim h_pit2 As Integer = 0
            ' Calc_Pitchi gives h_pit2, the hoop count for col_h at the pitch h_pit.
            Call Calc_Pitchi(col_h, h_pit, h_pit2)
            ' Hoops are counted from col_h over the pitch, and one is dropped when TOP hoops are
            ' present.
            If thopk > 0 Then h_pit2 = h_pit2 - 1

            ' The main hoops are filed with the leg counts pans and pang, the count h_pit2 and the
            ' pitch h_pit.
            Call Bar_Output_hoop("柱", rc_vol_Z_nam(l), "HOOP", bkn, bal, Col_Pan_t(1), pans, pang, h_pit2, c_dx, c_dy, h_pit, bd_typ, bai)

            ' The diagonal hoop fields are copied into the shared Dhp_ values, so those hold this
            ' column's settings after the call.
            Dhp_t = Col_Dhp_typ : Dhp_k = Col_Dhp_k : Dhp_z = Col_Dhp_z : Dhp_p = Col_Dhp_p
            Dhp_x = Col_Dhp_xn : Dhp_y = Col_Dhp_yn
            ' Any diagonal hoop type other than "×" or "＋" is replaced by the default Cj_hop_da1.
            If Dhp_t <> "×" Then
                If Dhp_t <> "＋" Then
                    Dhp_t = Cj_hop_da1
                End If
            End If

            Dim dhp_da2 As String = ""
            ' A size of two characters or more together with a pitch builds the spec, so "D10" and
            ' "300" give "D10@300". Otherwise Cj_hop_da2 is used.
            If Len(Trim(Dhp_k)) > 1 And Len(Trim(Dhp_p)) > 0 Then
                dhp_da2 = Trim(Dhp_k) & "@" & Trim(Dhp_p)
            Else
                dhp_da2 = Cj_hop_da2
            End If

            '-ダイヤ柱HOOP筋
            If InStr(1, Dhp_t, "なし") Or Len(Trim(Dhp_t)) <= 0 Then
                '当てはまる物なし
            Else
                If Len(Trim(dhp_da2)) <= 0 Then
                    '当てはまる物なし
                Else
                    ' A "@" in the first position does not count, because a size must come before
                    ' it.
                    If InStr(1, dhp_da2, "@") > 1 Then
                        'HOOPダイヤ筋
                        Dim dhp_pit As String
                        ' bkn, bal, dhp_pit and h_kas are reset so that an earlier size cannot
                        ' leak into this parse.
                        Dim h_kas As Double
                        bkn = "" : bal = "" : dhp_pit = "" : h_kas = 0

                        If Len(Trim(dhp_da2)) > 0 Then
                            If InStr(1, dhp_da2, "@") <> 0 Then
                                ' The text before "@" is the size and the text after it the pitch
                                ' in mm, so "D10@300" gives "D10" and 0.3.
                                bkn = Trim(Mid(dhp_da2, 1, (InStr(1, dhp_da2, "@") - 1)))
                                dhp_pit = Trim(Mid(dhp_da2, (InStr(1, dhp_da2, "@") + 1)))
                                h_kas = Val(dhp_pit) / 1000
                            End If
                        End If
                        For ii = 0 To steelBar_za_gn
                            If steelBar_za_kyo(4, ii) = bkn Then
                                bal = steelBar_za_kyo(3, ii)
                                Exit For
                            End If
                        Next
                        If Len(Trim(bal)) <= 0 Then
                            err_string = "err: 柱ﾀﾞｲﾔHOOP筋<" & bkn & ">材種ﾏｽﾀｰに見あたらず。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit For
                        End If
                        ' A diagonal pitch of zero or less stops the layer loop.
                        If h_kas <= 0 Then
                            err_string = "err: 柱ﾀﾞｲﾔHOOP<＠>が<ｾﾞﾛ>以下です。" & "◆区分:" & no & "  柱符号:" & Fnd_Cnam
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit For
                        End If

                        b_len = "" : b_left = "" : b_right = "" : b_joint = "" : b_hgt = ""
                        Call Get_Mas_Bar_kei(bkn, phi, err_string)
                        If Len(Trim(err_string)) > 0 Then
                            PrintLine(111, err_string)
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Exit For
                        End If
                        h_pit2 = 0
                        ' The diagonal hoop count uses the same height col_h as the main hoops, at
                        ' its own pitch.
                        Call Calc_Pitchi(col_h, h_kas, h_pit2)
                        Dim s_x As Double = 0, s_y As Double = 0
                        pans = 0 : pang = 0
                        ' "＋" or a round column takes the counts from Dhp_x and Dhp_y. "×" uses
                        ' one bar each way. Its length √(dx² + dy²) is used only to decide whether
                        ' to output, and is about 0.849 for 0.6 × 0.6 before Trim_Keta.
                        If InStr(1, Dhp_t, "＋") Or bd_typ Then
                            ' The "＋" counts come from the text in Dhp_x and Dhp_y, converted by
                            ' CInt.
                            pans = CInt(Dhp_x) : pang = CInt(Dhp_y)
                            s_x = c_dx : s_y = c_dy
                        ElseIf InStr(1, Dhp_t, "×") <> 0 Then
                            '"×"のとき
                            pans = 1 : pang = 1
                            s_x = Trim_Keta(Math.Sqrt(Math.Pow(c_dx, 2) + Math.Pow(c_dy, 2)), 2)
                            s_y = s_x
                        End If
                        ' bd_typ is forced False for the call so the diagonal hoops take the
                        ' rectangular path, then restored, because later layers read it.
                        Dim bd_org As Boolean = bd_typ
                        If bd_typ Then bd_typ = False
                        If s_x > 0 Then
                            ' When neither "＋" nor "×" matches and the column is not round, s_x
                            ' stays 0 and no diagonal hoops are filed.
                            Call Bar_Output_hoop("柱", rc_vol_Z_nam(l), "D.HOOP", bkn, bal, Col_Pan_t(1), pans, pang, h_pit2, c_dx, c_dy, h_pit, bd_typ, bai)
                        End If
                        bd_typ = bd_org
                    End If
                End If
            End If
' Every GoTo in the column part lands here, so skipping the column still moves on to the next
' layer rather than leaving the Sub.
fnd_next:
        Next l
    End Sub

End Module
