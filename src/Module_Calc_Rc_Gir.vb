Module Module_Calc_Rc_Gir
    '
    '   ＲＣ積算－－－梁
    '

    Private err_string As String = "" '入力チェックＥＲＲメッセージ

    Private no As String = ""      '区分番号
    Private sou1 As String = ""    '算入層1
    Private sou2 As String = ""    '算入層2
    Private com As String = ""    'コメント
    Private bai As String = ""    '倍数
    Private kbn As String = ""    '工事区分
    Private fug As String = ""    '梁 符号
    Private calc As String = ""   '梁の計算基準
    Private spn As Double         '基本スパン
    Private uch As Double         '内法長さ
    Private c_fu(1) As String     '左右の支持部材(柱・梁)
    Private c_w(1) As Double      '左右の支持部材幅
    Private s_t() As Double = {}  'スラブ厚
    Private s_l() As Double = {}  'スラブ長さ
    Private s_p() As String = {}  'スラブ位置(両側/片側)
    Private s_v() As Double = {}  'スラブ天端ﾚﾍﾞﾙ(mm)
    Private bui As String = ""    '集計部位(大梁・小梁・片持梁・基礎梁)
    Private glv As Double         '梁天端ﾚﾍﾞﾙ(mm)
    Private m_r() As String = {}  '増打ち配置行
    Private w_t() As Double = {}  '壁厚
    Private w_l() As Double = {}  '壁長さ
    Private zl(2), sb(2), sd(2) As Double   '位置毎の区間長さ・梁幅・梁背

    ''' <summary>
    ''' Reads the pick-up file (RC個別梁_Input.dat or RC一連梁_Input.dat) record by record and computes
    ''' each beam whose work division matches koj_kbn, as Calc_Rc_Col does for columns. Report lines go
    ''' to file 101, summary records to 102 and errors to 111, which the caller must have open.
    ''' </summary>
    Public Sub Calc_Rc_Gir(ByVal In_case As String, ByVal koj_kbn As String, ByVal inp_path As String, ByVal err_path As String)
        Dim buf As String               ' 入力バッファー
        Dim data() As Object            ' 行データ

        If Len(In_case) <= 0 Then Exit Sub
        If Len(Dir(err_path)) > 0 Then Kill(err_path)
        If Len(Dir(inp_path)) <= 0 Then Exit Sub
        If FileLen(inp_path) <= 0 Then Exit Sub
        FileOpen(131, err_path, OpenMode.Output)
        Dim koj_kbn_title As String = ""
        If Len(Trim(koj_kbn)) > 0 Then koj_kbn_title = "≪ " & Trim(FixStr(koj_kbn, 20)) & " ≫"
        If In_case = "一連" Then
            Err_Out("■■■" & koj_kbn_title & Rcichiren_nam(2) & "ｴﾗｰﾒｯｾｰｼﾞ")
        ElseIf In_case = "個別" Then
            Err_Out("■■■" & koj_kbn_title & Rckobetu_nam(2) & "ｴﾗｰﾒｯｾｰｼﾞ")
        Else
            Exit Sub
        End If

        FileOpen(1, inp_path, OpenMode.Input)
        Dim data_n As Integer = 40
        Dim fl_Ketugou_st As Boolean = False        '対象外の区分
        Dim fl_Title As Boolean = False             '保持中の区分は処理対象
        While Not EOF(1)
            buf = LineInput(1)
            ReDim data(data_n)
            Line_Analysis_IO(buf, data, data_n)
            If InStr(1, buf, "区分番号") Then
                ' The record held in the fields is computed when the next header arrives.
                If fl_Title Then Call RC_Gir(In_case)
                fl_Title = False
                Data_Clr()
                no = data(2)
                fl_Ketugou_st = False
                If Mid(Trim(data(4)), 1, 1) = "×" Then
                    fl_Ketugou_st = True
                    Continue While
                End If
                If Len(Trim(data(3))) <= 0 Then
                    Err_Out("war: 部材符号が空白です。◆" & no)
                    fl_Ketugou_st = True
                    Continue While
                End If
                fug = data(3)
                com = data(4)
                sou1 = data(5)
                sou2 = data(6)
                bai = data(7)
                kbn = data(8)
                If Trim(koj_kbn) <> Trim(kbn) Then
                    fl_Ketugou_st = True
                Else
                    fl_Title = True
                End If
            ElseIf fl_Ketugou_st Then
            ElseIf InStr(buf, "梁配置") Then
                ' The symbol here overrides the one on the header line.
                calc = data(2)
                If Len(Trim(data(4))) > 0 Then fug = data(4)
                glv = Val(data(5))
                spn = Val(data(7)) / 1000
            ElseIf InStr(buf, "節点配置") Then
                ' Fields 8 and 9 hold the supporting members below the beam ends, 14 and 16 their
                ' widths and 15 the clear length the 個別 screen computed.
                c_fu(0) = data(8)
                c_fu(1) = data(9)
                c_w(0) = Val(data(14)) / 1000
                c_w(1) = Val(data(16)) / 1000
                If In_case = "個別" Then uch = Val(data(15)) / 1000
            ElseIf InStr(buf, "スラブ配置") Then
                Dim n As Integer = s_t.Length
                ' 符号, 厚, 長さ, 天端ﾚﾍﾞﾙ (mm; blank is the beam's, from the 梁配置 line before it).
                ReDim Preserve s_t(n), s_l(n), s_p(n), s_v(n)
                s_t(n) = Val(data(3)) / 1000
                s_l(n) = Val(data(4)) / 1000
                s_v(n) = glv
                If Len(Trim(data(5))) > 0 Then s_v(n) = Val(data(5))
                s_p(n) = data(7)
            ElseIf InStr(buf, "増打ち配置") Then
                ' 符号, 位置, 天端ﾚﾍﾞﾙ, 厚, 幅(背), 長さ (mm) as the 個別 screen and 一連 write them.
                ReDim Preserve m_r(m_r.Length)
                m_r(m_r.Length - 1) = buf
            ElseIf InStr(buf, "壁配置") Then
                ' 符号, 厚, 長さ (mm): a blank thickness is the wall list's, a blank length the clear length.
                Dim n As Integer = w_t.Length
                ReDim Preserve w_t(n), w_l(n)
                w_t(n) = Val(data(3)) / 1000
                w_l(n) = Val(data(4)) / 1000
                For i As Integer = 0 To Wpl_n
                    If w_t(n) <= 0 And Len(Trim(data(2))) > 0 And data(2) = Wpl_fu(i) Then w_t(n) = Val(Wpl_at(i)) / 1000
                Next i
            End If
        End While
        If fl_Title Then Call RC_Gir(In_case)
        FileClose(1)
        FileClose(131)
    End Sub

    Private Sub Data_Clr()
        no = "" : sou1 = "" : sou2 = "" : com = "" : bai = "" : kbn = "" : fug = "" : calc = ""
        spn = 0 : uch = 0 : glv = 0
        m_r = New String() {} : w_t = New Double() {} : w_l = New Double() {}
        ReDim c_fu(1), c_w(1)
        s_t = New Double() {} : s_l = New Double() {} : s_p = New String() {} : s_v = New Double() {}
    End Sub

    Private Sub Err_Out(ByVal msg As String)
        err_string = msg
        PrintLine(111, err_string)
        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
    End Sub

    ''' <summary>
    ''' Computes one beam record on every storey from sou1 to sou2: concrete b*D per section
    ''' position and haunch, its 増打ち and a foundation beam's GL下数量 and 地業, side formwork less
    ''' the slabs (within its depth) and walls framing in and soffit formwork (none on a foundation
    ''' beam), main bars with their anchorage, 機械定着, joints and cut-offs, stirrups with their
    ''' laps, 腹筋, 幅止筋 and 補助筋, then each 増打ち's own bars. L is the clear length.
    ''' </summary>
    Private Sub RC_Gir(ByVal In_case As String)
        Dim i As Integer
        Dim v1_no As Integer = -1
        Dim v2_no As Integer = -1
        If Len(Trim(sou1)) <= 0 Then
            Err_Out("err: 算入層1が空白です。◆区分:" & no & "  符号:" & fug)
            Exit Sub
        End If
        If Len(Trim(sou2)) <= 0 Then
            Err_Out("err: 算入層2が空白です。◆区分:" & no & "  符号:" & fug)
            Exit Sub
        End If
        For i = 0 To rc_vol_Z_nam_n
            If sou1 = rc_vol_Z_nam(i) And v1_no < 0 Then v1_no = i
            If sou2 = rc_vol_Z_nam(i) And v2_no < 0 Then v2_no = i
        Next i
        If v1_no < 0 Then
            Err_Out("err: 算入層1が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou1)
            Exit Sub
        End If
        If v2_no < 0 Then
            Err_Out("err: 算入層2が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou2)
            Exit Sub
        End If
        If v2_no < v1_no Then
            Err_Out("err: 算入層の順が逆転しています。層名1≦層名2の順で入力してください。 ◆区分:" & no & "  符号:" & fug & "  層名1:" & sou1 & "  層名2:" & sou2)
            Exit Sub
        End If
        Dim fl_find As Boolean = False
        For i = 0 To Gir_n
            If fug = Gir_fu(i) Then fl_find = True
        Next i
        If Not fl_find Then
            Err_Out("err: 当該梁部材符号が未定義です。◆区分:" & no & "  符号:" & fug)
            Exit Sub
        End If

        ' Without a clear length from the screen, the span is reduced by half of each support's
        ' width, taken from the column list or else the beam list. Example: 6.0 - 0.3 - 0.3 = 5.4.
        If InStr(1, calc, "内法長さ") = 0 And uch <= 0 Then
            For j As Integer = 0 To 1
                If c_w(j) <= 0 And Len(Trim(c_fu(j))) > 0 Then
                    For i = 0 To Col_n
                        If c_fu(j) = Col_fu(i) Then c_w(j) = Val(Col_bb(i)) / 1000 : Exit For
                    Next i
                    If c_w(j) <= 0 Then
                        For i = 0 To Gir_n
                            If c_fu(j) = Gir_fu(i) Then c_w(j) = Val(Gir_bb(i)) / 1000 : Exit For
                        Next i
                    End If
                End If
            Next j
            uch = spn - c_w(0) / 2 - c_w(1) / 2
        End If
        uch = Trim_Keta(uch, 3)
        If uch <= 0 Then
            Err_Out("err: 内法長さ<" & Format(uch, "0.000") & ">ｾﾞﾛ以下です。◆区分:" & no & "  符号:" & fug)
            Exit Sub
        End If

        Dim zero As Boolean
        Call Gir_Ele_Get(fug, "", fug, zero)
        Src_Flg = (Gir_Koz = "SRC")
        bui = Gir_G_b
        If Gir_Kis = "基礎梁" Then bui = "基礎梁"
        If Len(Trim(bui)) <= 0 Then bui = "大梁"
        Dim b As Double = Val(Gir_Rc_Bb(0)) / 1000
        Dim d As Double = Val(Gir_Rc_Dd(0)) / 1000
        If b <= 0 Or d <= 0 Then
            Err_Out("err: 梁幅・梁せいが<ｾﾞﾛ>以下です。処理中止。◆区分:" & no & "  符号:" & fug)
            Exit Sub
        End If

        ' Sections by position: 全断面 over the clear length L; two positions (両端･中央, 基端･先端)
        ' half of L each; three positions L/4 at each end and L/2 at the centre. A blank width or
        ' depth is that of the first position. Example: L 5.4 with 両端･中央 gives 2.70 + 2.70.
        Dim np As Integer = 0
        If Len(Trim(Gir_Rc_Ps(1))) > 0 And Trim(Gir_Rc_Ps(0)) <> "全断面" Then np = 1
        If np = 1 And Len(Trim(Gir_Rc_Ps(2))) > 0 Then np = 2
        For p As Integer = 0 To 2
            sb(p) = Val(Gir_Rc_Bb(p)) / 1000 : sd(p) = Val(Gir_Rc_Dd(p)) / 1000
            If sb(p) <= 0 Then sb(p) = b
            If sd(p) <= 0 Then sd(p) = d
            zl(p) = 0
        Next p
        zl(0) = uch
        If np >= 1 Then zl(0) = uch / 2 : zl(1) = uch / 2
        If np = 2 Then zl(0) = uch / 4 : zl(2) = uch / 4
        ' Haunch (ﾊﾝﾁ長 at the i and j ends; 両端 takes the i value at both): the end section is the
        ' face of a haunch that tapers to the centre section over its length. As Calc_Rc_Fnd adds
        ' its haunch to the body, the end zone takes the centre section and the haunch adds
        ' b*(De-Dc)*l/2. Example: 0.4*(0.9-0.7)*1.0/2 = 0.04 m3. None without a deeper end.
        Dim hl(1), hh(1) As Double
        Dim pe() As Integer = {0, 0}
        If np = 2 Then pe(1) = 2
        For e As Integer = 0 To 1
            If np > 0 Then hl(e) = Val(Gir_Rc_Hl(e)) / 1000
            If e = 1 And np = 1 Then hl(1) = 0
            If e = 1 And np = 1 And Trim(Gir_Rc_Ps(0)) = "両端" Then hl(1) = hl(0)
            hh(e) = sd(pe(e)) - sd(1)
            If hl(e) <= 0 Or hh(e) <= 0 Then hl(e) = 0 : hh(e) = 0
        Next e
        For e As Integer = 0 To 1
            If hl(e) > 0 Then sb(pe(e)) = sb(1) : sd(pe(e)) = sd(1)
        Next e

        ' 増打ち配置: the 梁増打ち member (list) gives its position (its 側面 is 横) and, where the row
        ' is blank, its thickness D, width B and length; a blank row thickness on top is its 天端ﾚﾍﾞﾙ
        ' less the beam's, then D; a blank width is the list's; a row or list width with a leading
        ' ＋/－ (+/-) widens or narrows the beam width (its depth for 横), and a blank one is that
        ' width; a blank length L. Example: +100 on 400.
        Dim m_n As Integer = -1
        Dim m_t(m_r.Length), m_w(m_r.Length), m_l(m_r.Length) As Double
        Dim m_p(m_r.Length), m_f(m_r.Length), m_c(m_r.Length), m_k(m_r.Length) As String
        For i = 0 To m_r.Length - 1
            Dim md(40) As Object
            Line_Analysis_IO(m_r(i), md, 40)
            Dim g As Integer = -1
            For j As Integer = 0 To Gmas_n
                If Len(Trim(md(2))) > 0 And md(2) = Gmas_fu(j) Then g = j : Exit For
            Next j
            If g < 0 Then
                Err_Out("err: 増打ち部材符号が未定義です。◆区分:" & no & "  符号:" & fug & "  増打符号:" & md(2))
                Continue For
            End If
            m_n += 1
            Call Gmas_Ele_Get(Gmas_fu(g))
            m_f(m_n) = Gmas_fu(g) : m_c(m_n) = Gmas_Zcon : m_k(m_n) = Gmas_Zwak
            m_p(m_n) = Gmas_ps(g)
            If Len(Trim(m_p(m_n))) <= 0 Then m_p(m_n) = md(3)
            If Len(Trim(m_p(m_n))) <= 0 Then m_p(m_n) = "上端"
            If m_p(m_n) = "側面" Then m_p(m_n) = "横"
            m_t(m_n) = Val(md(5)) / 1000
            If m_t(m_n) <= 0 And m_p(m_n) = "上端" And Len(Trim(md(4))) > 0 Then m_t(m_n) = (Val(md(4)) - glv) / 1000
            If m_t(m_n) <= 0 Then m_t(m_n) = Val(Gmas_dd(g)) / 1000
            For Each wb As String In {md(6), Gmas_bb(g)}
                wb = Replace(Replace(Trim(wb), "＋", "+"), "－", "-")
                m_w(m_n) = Val(wb) / 1000 + IIf(Left(wb, 1) = "+" Or Left(wb, 1) = "-", IIf(m_p(m_n) = "横", d, b), 0)
                If m_w(m_n) > 0 Then Exit For
            Next wb
            If m_w(m_n) <= 0 Then m_w(m_n) = IIf(m_p(m_n) = "横", d, b)
            m_l(m_n) = Val(md(7)) / 1000
            If m_l(m_n) <= 0 Then m_l(m_n) = Val(Gmas_ll(g)) / 1000
            If m_l(m_n) <= 0 Then m_l(m_n) = uch
            If m_t(m_n) <= 0 Then m_n -= 1
        Next i

        Dim CL_No As Integer = 40
        Dim Input_Ele(CL_No) As Object
        Dim prf_Flg As String
        For kk As Integer = v1_no To v2_no
            Dim zeKcv As String = rc_vol_Z_nam(kk)
            Call Output_Line(Dbl_Line)
            prf_Flg = " 区分No." & no & "   符号:" & fug & "   層:" & zeKcv & "   倍数:" & bai & "   [ " & com & " ]"
            Call Output_Line(prf_Flg)
            Call Output_Line(Top_Line)
            keisen_Flg = False

            '---  コンクリート
            Dim grp As String = Gir_Zcon
            If Len(Trim(grp)) <= 0 Then
                For i = 0 To rc_vol_Z_nam_n
                    ReDim Input_Ele(CL_No)
                    Line_Analysis_IO(rc_con_Z_zai(i), Input_Ele, CL_No)
                    If Input_Ele(0) = zeKcv Then
                        grp = Input_Ele(3) & "_" & "_" & Input_Ele(5) & "_" & Input_Ele(6) & "_" & Input_Ele(7)
                        Exit For
                    End If
                Next
                If Len(Trim(grp)) <= 0 Then
                    Err_Out("err: 算入層のｺﾝｸﾘｰﾄ強度が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & zeKcv)
                    Exit Sub
                End If
            End If
            ReDim Input_Ele(CL_No)
            Line_Analysis_IO_anderBar(grp, Input_Ele, CL_No)
            Dim Kgrade As String = Input_Ele(0)
            Dim Cslump As String = Input_Ele(2)
            Dim Caggr As String = Input_Ele(3)
            Dim Con_Fc As Double = 0
            Call Get_Mas_con_Fc(Cslump, Con_Fc, err_string)
            If Len(Trim(err_string)) > 0 Then
                Err_Out(err_string)
                Exit Sub
            End If
            Dim zaimei As String = FixStr(Kgrade, 8) & " " & FixStr(Cslump, 4) & " " & FixStr(Caggr, 3)
            For p As Integer = 0 To 2
                If zl(p) <= 0 Then Continue For
                Dim SumConcre_bai As String = Format(Val(Format(sb(p) * sd(p) * zl(p), "0.00")) * Val(bai), "0.00")
                prf_Flg = "  " & FixStr("躯体", 6) & " " & zaimei & ": " & RSet(Format(sb(p), "0.000"), 7) & " *" & RSet(Format(sd(p), "0.000"), 7) & " *" & RSet(Format(zl(p), "0.00"), 6)
                prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(SumConcre_bai, 8) & " m3"
                Call Output_Line(prf_Flg)
                Call Out_Bui_Syuukei(zeKcv, bui, "コンクリート", Kgrade, "", Cslump, Caggr, "m3", SumConcre_bai, "2", "")
            Next p
            For e As Integer = 0 To 1
                If hl(e) <= 0 Then Continue For
                Dim Hun_bai As String = Format(Val(Format(sb(1) * hh(e) * hl(e) / 2, "0.00")) * Val(bai), "0.00")
                prf_Flg = "  " & FixStr("ﾊﾝﾁ", 6) & " " & zaimei & ": " & RSet(Format(sb(1), "0.000"), 7) & " *" & RSet(Format(hh(e), "0.000"), 7) & " *" & RSet(Format(hl(e), "0.00"), 6) & " /2"
                prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(Hun_bai, 8) & " m3"
                Call Output_Line(prf_Flg)
                Call Out_Bui_Syuukei(zeKcv, bui, "コンクリート", Kgrade, "", Cslump, Caggr, "m3", Hun_bai, "2", "")
            Next e
            ' 増打ち in its own ｺﾝｸﾘｰﾄ材料 where the list gives it (read as Gir_Zcon), and its 地業.
            For i = 0 To m_n
                Dim mz() As Object = {Kgrade, "", Cslump, Caggr}
                If Len(Trim(m_c(i))) > 0 Then Line_Analysis_IO_anderBar(m_c(i), mz, CL_No)
                Dim Mas_bai As String = Format(Val(Format(m_t(i) * m_w(i) * m_l(i), "0.00")) * Val(bai), "0.00")
                prf_Flg = "  " & FixStr("増打", 6) & " " & FixStr(mz(0), 8) & " " & FixStr(mz(2), 4) & " " & FixStr(mz(3), 3) & ": " & RSet(Format(m_t(i), "0.000"), 7) & " *" & RSet(Format(m_w(i), "0.000"), 7) & " *" & RSet(Format(m_l(i), "0.00"), 6)
                prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(Mas_bai, 8) & " m3"
                Call Output_Line(prf_Flg)
                Call Out_Bui_Syuukei(zeKcv, bui, "コンクリート", mz(0), "", mz(2), mz(3), "m3", Mas_bai, "2", "")
                Call Gmas_Ele_Get(m_f(i))
                If Gmas_Kis = "基礎梁" Then Call Gir_Cig(zeKcv, "増打", IIf(m_p(i) = "横", m_t(i), m_w(i)), m_l(i), Gmas_Cig_Stc, Gmas_Cig_Sai, Gmas_Cig_Dew)
            Next i
            If bui = "基礎梁" And InStr(1, Gir_Gl, "算出する") > 0 Then Call Gir_Gl_Suu(zeKcv)
            If bui = "基礎梁" Then Call Gir_Cig(zeKcv, "", b, uch, Gir_Cig_Stc, Gir_Cig_Sai, Gir_Cig_Dew)

            '---  型枠
            If InStr(1, Rc_Calc_wak, "拾わない") = 0 Then
                If keisen_Flg Then Call Output_Line(Fuk_Line)
                Dim Wak_zai As String = "普通型枠"
                Dim pos As String = "上部"
                Dim Warlv1 As String = ""
                If bui = "基礎梁" Then pos = "基礎部"
                If Len(Trim(Gir_Zwak)) > 0 Then
                    ReDim Input_Ele(CL_No)
                    Line_Analysis_IO_anderBar(Gir_Zwak, Input_Ele, CL_No)
                    Wak_zai = Input_Ele(0)
                    pos = Input_Ele(2)
                    Warlv1 = Input_Ele(3)
                End If
                Dim zaimeiPos As String = FixStr(Wak_zai, 8) & " " & FixStr(pos, 8)
                ' Sides: both faces over the full depth, less each slab over its length (the clear
                ' length when blank) on one face, or on both for 両側: only the part of its thickness
                ' within the depth, each measured from its 天端ﾚﾍﾞﾙ. Example: beam at 0, D 700; a
                ' 150 slab at +100 deducts 0.05, at -100 0.15, at -650 0.05, at -700 none.
                Dim sok As Double = sd(0) * 2 * zl(0)
                Dim ded As String = ""
                For i = 0 To s_t.Length - 1
                    Dim sl As Double = s_l(i)
                    If sl <= 0 Then sl = uch
                    Dim nf As Integer = 1
                    If InStr(1, s_p(i), "両側") Then nf = 2
                    Dim st As Double = Trim_Keta((Math.Min(glv, s_v(i)) - Math.Max(glv - sd(0) * 1000, s_v(i) - s_t(i) * 1000)) / 1000, 3)
                    If st <= 0 Then Continue For
                    sok -= st * sl * nf
                    ded &= " -" & Format(st, "0.000") & "*" & Format(sl, "0.00") & "*" & nf
                Next i
                ' The other positions' sides follow on lines of their own.
                For p As Integer = 0 To 2
                    If zl(p) <= 0 Then Continue For
                    If p > 0 Then sok = sd(p) * 2 * zl(p) : ded = ""
                    Dim Wak_bai As String = Format(Val(Format(sok, "0.00")) * Val(bai), "0.00")
                    prf_Flg = "  " & FixStr("側面", 6) & " " & zaimeiPos & ": " & RSet(Format(sd(p), "0.000"), 7) & " * 2 *" & RSet(Format(zl(p), "0.00"), 6) & ded
                    prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(Wak_bai, 8) & " m2"
                    Call Output_Line(prf_Flg)
                    Call Out_Bui_Syuukei(zeKcv, bui, "型枠", Wak_zai, "", pos, Warlv1, "m2", Wak_bai, "2", "")
                Next p
                ' Haunch sides: two triangles (De-Dc)*l/2; its sloped soffit, as Calc_Rc_Fnd's
                ' sloped top, is left to the user with a note.
                For e As Integer = 0 To 1
                    If hl(e) <= 0 Then Continue For
                    Dim Hun_bai As String = Format(Val(Format(hh(e) * hl(e), "0.00")) * Val(bai), "0.00")
                    prf_Flg = "  " & FixStr("ﾊﾝﾁ", 6) & " " & zaimeiPos & ": " & RSet(Format(hh(e), "0.000"), 7) & " *" & RSet(Format(hl(e), "0.00"), 6) & " /2 * 2"
                    prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(Hun_bai, 8) & " m2"
                    Call Output_Line(prf_Flg)
                    Call Out_Bui_Syuukei(zeKcv, bui, "型枠", Wak_zai, "", pos, Warlv1, "m2", Hun_bai, "2", "")
                Next e
                If hl(0) + hl(1) > 0 Then Call Output_Line("  " & FixStr("ﾊﾝﾁ", 6) & " " & FixStr(" ", 69) & "※ﾊﾝﾁ下面勾配型枠は計算されません。別途判定の上考慮の事。")
                ' Walls framing in, as Calc_Rc_Col takes its 壁小口: thickness * length off the
                ' sides when above 1.0 m2 rounded to 0.00, as the 個別 screen marks it. Example:
                ' 0.2*5.4 = 1.08 is deducted; 0.15*5.4 = 0.81 and 0.251*4.0 = 1.004 (1.00) are not.
                For i = 0 To w_t.Length - 1
                    Dim wl As Double = w_l(i)
                    If wl <= 0 Then wl = uch
                    If Trim_Keta(w_t(i) * wl, 2) <= 1.0 Then Continue For
                    Dim Kab_bai As String = Format(Val(Format(w_t(i) * -1 * wl, "0.00")) * Val(bai), "0.00")
                    prf_Flg = "  " & FixStr("壁小口", 6) & " " & zaimeiPos & ": " & RSet(Format(w_t(i) * -1, "0.000"), 7) & " *" & RSet(Format(wl, "0.00"), 6)
                    prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(Kab_bai, 8) & " m2"
                    Call Output_Line(prf_Flg)
                    Call Out_Bui_Syuukei(zeKcv, bui, "型枠", Wak_zai, "", pos, Warlv1, "m2", Kab_bai, "2", "")
                Next i
                If bui <> "基礎梁" Then
                    For p As Integer = 0 To 2
                        If zl(p) <= 0 Then Continue For
                        Dim Wak_bai As String = Format(Val(Format(sb(p) * zl(p), "0.00")) * Val(bai), "0.00")
                        prf_Flg = "  " & FixStr("底面", 6) & " " & zaimeiPos & ": " & RSet(Format(sb(p), "0.000"), 7) & " *" & RSet(Format(zl(p), "0.00"), 6)
                        prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(Wak_bai, 8) & " m2"
                        Call Output_Line(prf_Flg)
                        Call Out_Bui_Syuukei(zeKcv, bui, "型枠", Wak_zai, "", pos, Warlv1, "m2", Wak_bai, "2", "")
                    Next p
                End If
                ' 増打ち: both faces of its thickness over its length (one, its underside, for 横), in
                ' its own 型枠材料 where the list gives it (read as Gir_Zwak).
                For i = 0 To m_n
                    Dim nf As Integer = 2
                    If m_p(i) = "横" Then nf = 1
                    Dim mw() As Object = {Wak_zai, "", pos, Warlv1}
                    If Len(Trim(m_k(i))) > 0 Then Line_Analysis_IO_anderBar(m_k(i), mw, CL_No)
                    Dim Mas_bai As String = Format(Val(Format(m_t(i) * nf * m_l(i), "0.00")) * Val(bai), "0.00")
                    prf_Flg = "  " & FixStr("増打", 6) & " " & FixStr(mw(0), 8) & " " & FixStr(mw(2), 8) & ": " & RSet(Format(m_t(i), "0.000"), 7) & " *" & RSet(nf, 2) & " *" & RSet(Format(m_l(i), "0.00"), 6)
                    prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(Mas_bai, 8) & " m2"
                    Call Output_Line(prf_Flg)
                    Call Out_Bui_Syuukei(zeKcv, bui, "型枠", mw(0), "", mw(2), mw(3), "m2", Mas_bai, "2", "")
                Next i
            End If

            '---  鉄筋
            If InStr(1, Rc_Calc_bar, "拾わない") Then Continue For
            If keisen_Flg Then Call Output_Line(Fuk_Line)
            Call Gir_Bar(zeKcv, Con_Fc)
            Call Gir_Stp(zeKcv, Con_Fc)
            Call Gir_Har(zeKcv, Con_Fc)
            Call Gir_Hab(zeKcv)
            Call Gir_Hoj(zeKcv, Con_Fc)
            For i = 0 To m_n
                Call Gmas_Bar(zeKcv, Con_Fc, m_f(i), m_t(i), m_w(i), m_l(i))
            Next i
        Next kk
    End Sub

    ''' <summary>
    ''' Main bars (the bottom ones in their own diameter and grade when the list gives them). The
    ''' smallest count over the section positions runs the clear length plus the anchorage at each
    ''' end: the list's 定着長指定 of that end, else the condition's code. What a position has above
    ''' that is a cut-off bar: at an end its anchorage plus L/4 and the 端部 extra length (twice for
    ''' 両端), at the centre L/2 plus the 中央 extra length at both ends. The list's 余長 (xxd, Lx)
    ''' replaces the condition's カットオフ筋余長; a plain mm there, or the end's ｶｯﾄｵﾌ全長,
    ''' replaces L/4 + 余長 (L/2 + 2*余長). Example: D22, L 5.4, 15d: 0.77 + 1.35 + 0.33 = 2.45.
    ''' With the list's 機械定着, as Calc_Rc_Col counts a column's, each anchored bar end is one
    ''' 機械定着 of the bar's diameter. Example: 4 through bars anchored at both ends give 8.
    ''' </summary>
    Private Sub Gir_Bar(ByVal zeKcv As String, ByVal Con_Fc As Double)
        For ud As Integer = 0 To 1
            Dim k As String = Gir_Bar_k
            Dim z As String = Gir_Bar_z
            If ud = 1 And Len(Trim(Gir_Bar_dn_k)) > 1 Then k = Gir_Bar_dn_k : z = ""
            If ud = 1 And Len(Trim(Gir_Bar_dn_z)) > 0 Then z = Gir_Bar_dn_z
            If Len(Trim(k)) <= 1 Then
                Err_Out("err: 梁主筋径<" & k & ">不適当です。◆区分:" & no & "  符号:" & fug & "  層名:" & zeKcv)
                Exit Sub
            End If
            Dim J_pit As String = ""
            For i As Integer = 0 To steelBar_za_gn
                If steelBar_za_kyo(4, i) = k Then
                    If Len(Trim(z)) <= 0 Then z = steelBar_za_kyo(3, i)
                    J_pit = steelBar_za_kyo(6, i)
                    Exit For
                End If
            Next
            If Len(Trim(J_pit)) <= 0 Then J_pit = Gj(Gj_jnt_kei_gir, Gj_jnt_kei_can, Gj_jnt_kei_cbe)
            If Len(Trim(J_pit)) <= 0 Then J_pit = "重ね継手"
            If Len(Trim(Gir_Bar_jnt)) > 0 Then J_pit = Gir_Bar_jnt
            Dim syu_kei As Double = 0
            Call Get_Mas_Bar_kei(k, syu_kei, err_string)
            Dim J_mas As String = ""
            If InStr(1, J_pit, "重ね") Then Call Calc_Bar_Length(k, z, syu_kei, "L1", "梁", Con_Fc, J_mas, err_string)
            If Len(Trim(err_string)) > 0 Then
                Err_Out(err_string)
                Exit Sub
            End If
            Dim raw() As String = Gir_Bar_up_n
            Dim tei As String = Gj(Gj_tei_up_gir, Gj_tei_up_can, Gj_tei_up_cbe)
            Dim kom As String = "上端"
            Dim t_ij() As String = {Gir_Bar_tei_i_up, Gir_Bar_tei_j_up}
            Dim c_ij() As String = {Gir_Bar_cut_i_up, Gir_Bar_cut_j_up}
            Dim yol() As String = {Gir_Bar_yol_i_up, Gir_Bar_yol_c_up, Gir_Bar_yol_j_up}
            If ud = 1 Then
                raw = Gir_Bar_dn_n : tei = Gj(Gj_tei_dn_gir, Gj_tei_dn_can, Gj_tei_dn_cbe) : kom = "下端"
                t_ij = {Gir_Bar_tei_i_dn, Gir_Bar_tei_j_dn}
                c_ij = {Gir_Bar_cut_i_dn, Gir_Bar_cut_j_dn}
                yol = {Gir_Bar_yol_i_dn, Gir_Bar_yol_c_dn, Gir_Bar_yol_j_dn}
            End If
            ' A blank anchorage code means none.
            Dim te(1) As String
            Dim n_te As Integer = 0
            For e As Integer = 0 To 1
                If Len(Trim(t_ij(e))) <= 0 Then t_ij(e) = tei
                te(e) = Bar_Len(k, z, syu_kei, t_ij(e), Con_Fc)
                If Val(te(e)) > 0 Then n_te += 1
            Next e
            Dim n_t As Integer = CInt(Val(raw(0)))
            For p As Integer = 1 To 2
                If Len(Trim(raw(p))) > 0 Then n_t = Math.Min(n_t, CInt(Val(raw(p))))
            Next p
            Dim neremas As Double = 0
            Dim jnt_len As String = ""
            Call Calc_Bar_Joint_kasyo("梁", syu_kei, uch + Val(te(0)) + Val(te(1)), neremas)
            Dim Jnt_kei As String = J_pit
            If InStr(1, Jnt_kei, "重ね") Then
                jnt_len = CStr(Trim_Keta(neremas * Val(J_mas), 2))
                neremas = 0
            End If
            Call Bar_Output_Gir(bui, zeKcv, kom & "筋", k, z, te(0), CStr(uch), te(1), jnt_len, n_t, Jnt_kei, k, neremas, bai)
            If InStr(1, Gir_Bar_tei, "機械") Then Call Bar_Output_Kikai_Teicyaku(bui, zeKcv, "機械定着", k, n_t * n_te, bai)
            For p As Integer = 0 To 2
                Dim ex As Integer = CInt(Val(raw(p))) - n_t
                If ex <= 0 Then Continue For
                Dim e As Integer = p \ 2
                Dim yo As String = yol(p)
                Dim ln As Double
                If p <> 1 And Val(c_ij(e)) > 0 Then
                    ln = Val(c_ij(e)) / 1000
                ElseIf Val(yo) > 0 And InStr(1, yo, "d") = 0 And Left(Trim(yo), 1) <> "L" Then
                    ln = Val(yo) / 1000
                Else
                    If Len(Trim(yo)) <= 0 And p = 1 Then yo = Gj(Gj_ctl_cnt_gir, Gj_ctl_cnt_can, Gj_ctl_cnt_cbe)
                    If Len(Trim(yo)) <= 0 Then yo = Gj(Gj_ctl_end_gir, Gj_ctl_end_can, Gj_ctl_end_cbe)
                    ln = uch / 4 + Val(Bar_Len(k, z, syu_kei, yo, Con_Fc))
                    If p = 1 Then ln = uch / 2 + Val(Bar_Len(k, z, syu_kei, yo, Con_Fc)) * 2
                End If
                If p = 1 Then
                    Call Bar_Output_Gir(bui, zeKcv, kom & "中央", k, z, "", CStr(ln), "", "", ex, "", k, 0, bai)
                Else
                    If Gir_Rc_Ps(0) = "両端" Then ex *= 2
                    Call Bar_Output_Gir(bui, zeKcv, kom & "端部", k, z, te(e), CStr(ln), "", "", ex, "", k, 0, bai)
                    If InStr(1, Gir_Bar_tei, "機械") And Val(te(e)) > 0 Then Call Bar_Output_Kikai_Teicyaku(bui, zeKcv, "機械定着", k, ex, bai)
                End If
            Next p
        Next ud
    End Sub

    ''' <summary>
    ''' Stirrups by position over its zone (the whole clear length when every position has the
    ''' same stirrups and section); a position with a blank pitch takes the first position's.
    ''' Each stirrup is that position's section perimeter: width twice, depth once per leg. A
    ''' lapped one (継手 重ね) takes the list's 重ね継手長 (code, xxd or mm) at each of its joints,
    ''' as many as Bar_Output_stp counts for a 機械 or 圧接 one: one per leg. Example: 28 stirrups
    ''' of 2 legs, 40d of D10: 56 * 0.40.
    ''' </summary>
    Private Sub Gir_Stp(ByVal zeKcv As String, ByVal Con_Fc As Double)
        Dim same As Boolean = True
        For c As Integer = 1 To 2
            If zl(c) > 0 And Len(Trim(Gir_Stp_p(c))) > 0 Then
                If Gir_Stp_k(c) <> Gir_Stp_k(0) Or Gir_Stp_p(c) <> Gir_Stp_p(0) Or Gir_Stp_n(c) <> Gir_Stp_n(0) Then same = False
            End If
            If zl(c) > 0 And (sb(c) <> sb(0) Or sd(c) <> sd(0)) Then same = False
        Next c
        For c As Integer = 0 To 2
            If same And c > 0 Then Exit For
            If zl(c) <= 0 Then Continue For
            Dim pc As Integer = c
            If Len(Trim(Gir_Stp_p(c))) <= 0 Then pc = 0
            Dim k As String = Gir_Stp_k(pc)
            Dim s_len As Double = zl(c)
            If same Then s_len = uch
            Dim ny As Integer = CInt(Val(Gir_Stp_n(pc)))
            If ny <= 0 Then ny = 2
            Dim n As Integer = Pit2Hon(Val(Gir_Stp_p(pc)) * 0.001, s_len)
            Dim z As String = Bar_Zai(k, Gir_Stp_z(pc))
            Call Bar_Output_stp(bui, zeKcv, "STP", k, z, Gir_Stp_typ, 2, ny, n, sb(c), sd(c), Gj(Gj_stp_nak_gir, Gj_stp_nak_can, Gj_stp_nak_cbe), Gir_Stp_jnt, bai)
            If InStr(1, Gir_Stp_jnt, "重ね") And Len(Trim(Gir_Stp_jntl)) > 0 Then
                Dim syu_kei As Double = 0
                Call Get_Mas_Bar_kei(k, syu_kei, err_string)
                Call Bar_Output_Gir(bui, zeKcv, "STP継手", k, z, "", "", "", Bar_Len(k, z, syu_kei, Gir_Stp_jntl, Con_Fc), n * ny, "", k, 0, bai)
            End If
        Next c
    End Sub

    ''' <summary>
    ''' 腹筋: the largest count over the positions runs the clear length with the 腹筋定着長 at both
    ''' ends (the list's 端部定着長 first) and joints as the main bars have them, a lap being the
    ''' 腹筋継手長 (the list's 重ね継手長 first), each a code, xxd or mm. Example: 2 bars, L 5.4,
    ''' the default 30 read as 30 mm: 2*(0.03+5.4+0.03); 30d of D10 would be 0.3.
    ''' </summary>
    Private Sub Gir_Har(ByVal zeKcv As String, ByVal Con_Fc As Double)
        Dim k As String = Gir_Har_k
        Dim n As Integer = 0
        For p As Integer = 0 To 2
            n = Math.Max(n, CInt(Val(Gir_Har_n(p))))
        Next p
        Dim tei As String = Gir_Har_t
        If Len(Trim(tei)) <= 0 Then tei = Gj(Gj_tei_har_gir, Gj_tei_har_can, Gj_tei_har_cbe)
        Dim jl As String = Gir_Har_jntl
        If Len(Trim(jl)) <= 0 Then jl = Gj(Gj_jnt_har_gir, Gj_jnt_har_can, Gj_jnt_har_cbe)
        Call Gir_Str(zeKcv, Con_Fc, "腹筋", k, Gir_Har_z, n, uch, tei, 0, tei, 0, Gir_Har_jnt, jl)
    End Sub

    ''' <summary>
    ''' 幅止筋 as Calc_Rc_Wal takes them: at each position its 段数 rows at the condition's pitch,
    ''' each Pit2Hon over the zone less one (none when the zone is not longer than the pitch), one
    ''' bar as long as the section width. The list's diameter comes before the condition's.
    ''' Example: 両端 zone 2.7 @1.0: (4 - 1) * 1 段 * 0.4.
    ''' </summary>
    Private Sub Gir_Hab(ByVal zeKcv As String)
        Dim k As String = Gir_Hab_k
        If Len(Trim(k)) <= 1 Then k = Gj(Gj_hab_kei_gir, Gj_hab_kei_can, Gj_hab_kei_cbe)
        Dim pit As Double = Val(Gj(Gj_hab_pit_gir, Gj_hab_pit_can, Gj_hab_pit_cbe)) / 1000
        If Len(Trim(k)) <= 1 Or pit <= 0 Then Exit Sub
        Dim z As String = Bar_Zai(k, Gir_Hab_z)
        For p As Integer = 0 To 2
            Dim dan As Integer = CInt(Val(Gir_Hab_n(p)))
            If dan <= 0 Or zl(p) <= pit Then Continue For
            Call Bar_Output_Gir(bui, zeKcv, "幅止筋", k, z, "", CStr(sb(p)), "", "", (Pit2Hon(pit, zl(p)) - 1) * dan, "", k, 0, bai)
        Next p
    End Sub

    ''' <summary>
    ''' 補助筋: its count over its 内法長 (the clear length when blank) with the left and right
    ''' anchorages and one lap of its 重ね継手長, each a code, xxd or mm.
    ''' </summary>
    Private Sub Gir_Hoj(ByVal zeKcv As String, ByVal Con_Fc As Double)
        Dim k As String = Gir_Hoj_k
        Dim n As Integer = CInt(Val(Gir_Hoj_n))
        If n <= 0 Or Len(Trim(k)) <= 1 Then Exit Sub
        Dim z As String = Bar_Zai(k, Gir_Hoj_z)
        Dim syu_kei As Double = 0
        Call Get_Mas_Bar_kei(k, syu_kei, err_string)
        Dim l As Double = Val(Gir_Hoj_l) / 1000
        If l <= 0 Then l = uch
        Call Bar_Output_Gir(bui, zeKcv, "補助筋", k, z, Bar_Len(k, z, syu_kei, Gir_Hoj_teL, Con_Fc), CStr(l), Bar_Len(k, z, syu_kei, Gir_Hoj_teR, Con_Fc),
                            Bar_Len(k, z, syu_kei, Gir_Hoj_jntl, Con_Fc), n, "", k, 0, bai)
    End Sub

    ''' <summary>
    ''' GL下数量 of a foundation beam whose list says 算出する, as Calc_Rc_Fnd takes a footing's:
    ''' the beam bottom, its 天端ﾚﾍﾞﾙ less the section depth moved by the 設計GL and 現況GL levels,
    ''' gives the part of each zone's section below GL (the whole depth when the top is below GL
    ''' too). Example: 天端 +200, D 0.9: bottom -0.7, 0.4 * 2.70 * 0.700 = 0.76 m3.
    ''' </summary>
    Private Sub Gir_Gl_Suu(ByVal zeKcv As String)
        For p As Integer = 0 To 2
            If zl(p) <= 0 Then Continue For
            Dim d_cigen As Double = ((rc_sGl_lvl + glv) / 1000 - sd(p)) - rc_gGl_lvl / 1000
            Dim bbb As Double = sd(p)
            If sd(p) + d_cigen > 0 Then bbb = Math.Abs(d_cigen)
            If d_cigen >= 0 Then bbb = 0
            If bbb <= 0 Then Continue For
            Dim s_hb As String = Format(Val(Format(sb(p) * zl(p) * bbb, "0.00")) * Val(bai), "0.00")
            Call Output_Line(FixStr(" ", 78) & "GL下 " & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & RSet(Format(sb(p), "0.000"), 7) & " *" & RSet(Format(zl(p), "0.00"), 7) & " *" & RSet(Format(bbb, "0.000"), 7) & " *" & RSet(bai, 3) & " =" & RSet(s_hb, 8) & " m3")
            If Val(s_hb) > 0 Then Call Out_Bui_Syuukei(zeKcv, bui, "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", s_hb, "2", "")
        Next p
    End Sub

    ''' <summary>
    ''' 地業 under a foundation beam, as Calc_Rc_Fnd takes it under a footing: 捨てコン and 砕石 over
    ''' the width b widened by the 地業出幅 on each side over the length l, the list's thicknesses
    ''' and 出幅 before the condition's; 床付け over that area unless the beam's list or the
    ''' condition says not to. A 梁増打ち member whose 基礎 is 基礎梁 takes its own the same way, over
    ''' its width (its thickness for 横). Example: (0.4 + 0.1*2) * 5.4 * 0.05 = 0.16 m3.
    ''' </summary>
    Private Sub Gir_Cig(ByVal zeKcv As String, ByVal kom As String, ByVal b As Double, ByVal l As Double, ByVal stc As String, ByVal sai As String, ByVal dew As String)
        Dim stc_t As Double = Val(IIf(Len(Trim(stc)) > 0, stc, Gj(Gj_stc_atu_gir, Gj_stc_atu_can, Gj_stc_atu_cbe))) / 1000
        Dim sai_t As Double = Val(IIf(Len(Trim(sai)) > 0, sai, Gj(Gj_sai_atu_gir, Gj_sai_atu_can, Gj_sai_atu_cbe))) / 1000
        Dim cig_w As Double = Val(IIf(Len(Trim(dew)) > 0, dew, Gj(Gj_chi_dew_gir, Gj_chi_dew_can, Gj_chi_dew_cbe))) / 1000
        Dim bs As Double = (b + cig_w * 2) * l
        Dim bxh As String = RSet(Format(b + cig_w * 2, "0.000"), 7) & " *" & RSet(Format(l, "0.00"), 7)
        If stc_t > 0 Then
            If Len(Trim(rc_stc_Z_zai)) <= 0 Then
                Err_Out("err: 基礎算入層の捨ｺﾝｸﾘｰﾄ強度が未定義です。◆区分:" & no & "  符号:" & fug)
            Else
                Dim data(40) As Object
                Call Line_Analysis_IO(rc_stc_Z_zai, data, 40)
                Dim gl As String = Format(Val(Format(bs * stc_t, "0.00")) * Val(bai), "0.00")
                Call Output_Line("  " & FixStr(kom, 6) & " " & FixStr(data(3), 8) & " " & FixStr(data(5), 4) & " " & FixStr(data(6), 3) & ": " & bxh & " *" & RSet(Format(stc_t, "0.000"), 7) & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3")
                Call Out_Bui_Syuukei(zeKcv, bui, IIf(Len(Trim(Fj_stc_kbn)) > 0, Fj_stc_kbn, "コンクリート"), data(3), "", data(5), data(6), "m3", gl, "2", "")
            End If
        End If
        If sai_t > 0 Then
            Dim gl As String = Format(Val(Format(bs * sai_t, "0.00")) * Val(bai), "0.00")
            Call Output_Line("  " & FixStr(kom, 6) & " " & FixStr("砕石地業", 8) & " " & FixStr("基礎下", 4) & " " & FixStr("", 3) & ": " & bxh & " *" & RSet(Format(sai_t, "0.000"), 7) & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m3")
            Call Out_Bui_Syuukei(zeKcv, bui, "地業", "砕石地業", "", "基礎下", "", "m3", gl, "2", "")
        End If
        If (stc_t > 0 Or sai_t > 0) And Gir_Toko <> "算出しない" And Gj(Gj_tok_gir, Gj_tok_can, Gj_tok_cbe) <> "拾わない" Then
            Dim gl As String = Format(Val(Format(bs, "0.00")) * Val(bai), "0.00")
            Call Output_Line(FixStr(" ", 78) & "床付け" & FixStr(" ", 5) & "：" & bxh & " *" & RSet(bai, 3) & " =" & RSet(gl, 8) & " m2")
            Call Out_Bui_Syuukei(zeKcv, bui, "土工", "床付け", "", "つぼ･布堀部", "", "m2", gl, "2", "")
        End If
    End Sub

    ''' <summary>
    ''' The 梁増打ち member's own bars over its length l, its section being its width w across (its
    ''' depth for 横) by its thickness t. 軸方向補強筋: its count, else Pit2Hon of its pitch over w,
    ''' with each end's 定着長 (plus t for 増打厚を加算). STP (by its 形状; diameter and pitch the
    ''' beam's first when blank) at Pit2Hon of its pitch over l: each leg t plus its 母材端 定着長, its
    ''' top w plus, for L types, its ｽﾗﾌﾞ端 定着長; ∩型 one top and two legs, L型 one of each, LL型
    ''' two L. 腹筋 (diameter the beam's when blank): its count, else per side Pit2Hon of its pitch
    ''' over t less both ends (as Calc_Rc_Fnd's ﾊｶﾏ筋 Z) on both sides, as the beam's 腹筋.
    ''' 幅止筋 (diameter the beam's when blank): its 段数, else as many as the 腹筋 rows, each row as
    ''' Gir_Hab over l, one tie as long as w. Example: ∩型 w 0.5, t 0.2, 300: 0.5 + (0.2+0.3)*2.
    ''' </summary>
    Private Sub Gmas_Bar(ByVal zeKcv As String, ByVal Con_Fc As Double, ByVal fu As String, ByVal t As Double, ByVal w As Double, ByVal l As Double)
        Call Gmas_Ele_Get(fu)
        Dim n As Integer = CInt(Val(Gmas_Hok_n))
        If n <= 0 Then n = Pit2Hon(Val(Gmas_Hok_p) / 1000, w)
        Call Gir_Str(zeKcv, Con_Fc, "増打補強", Gmas_Hok_k, Gmas_Hok_z, n, l, Gmas_Hok_teL_i, IIf(Gmas_Hok_teT_i = "増打厚を加算", t, 0), Gmas_Hok_teL_j, IIf(Gmas_Hok_teT_j = "増打厚を加算", t, 0), Gmas_Hok_jnt, Gmas_Hok_jnl)

        Dim k As String = Gmas_Stp_k
        If Len(Trim(k)) <= 1 Then k = Gir_Stp_k(0)
        Dim pit As String = Gmas_Stp_p
        If Len(Trim(pit)) <= 0 Then pit = Gir_Stp_p(0)
        If Len(Trim(Gmas_Stp_typ)) > 0 And Len(Trim(k)) > 1 Then
            Dim z As String = Bar_Zai(k, Gmas_Stp_z)
            Dim syu_kei As Double = 0
            Call Get_Mas_Bar_kei(k, syu_kei, err_string)
            Dim leg As Double = t + Val(Bar_Len(k, z, syu_kei, Gmas_Stp_tei_boz, Con_Fc))
            Dim top As Double = w
            Dim nx As Integer = 1
            Dim ny As Integer = 2
            If InStr(1, Gmas_Stp_typ, "L") Then top += Val(Bar_Len(k, z, syu_kei, Gmas_Stp_tei_slb, Con_Fc)) : ny = 1
            If Gmas_Stp_typ = "LL型" Then nx = 2 : ny = 2
            Call Bar_Output_stp(bui, zeKcv, "増打STP", k, z, Gmas_Stp_typ, nx, ny, Pit2Hon(Val(pit) / 1000, l), top, leg, "", "", bai)
        End If

        k = Gmas_Har_k
        If Len(Trim(k)) <= 1 Then k = Gir_Har_k
        n = CInt(Val(Gmas_Har_n))
        If n <= 0 Then n = (Pit2Hon(Val(Gmas_Har_p) / 1000, t) - 2) * 2
        Dim tei As String = Gmas_Har_teL
        If Len(Trim(tei)) <= 0 Then tei = Gj(Gj_tei_har_gir, Gj_tei_har_can, Gj_tei_har_cbe)
        Dim jl As String = Gmas_Har_jnl
        If Len(Trim(jl)) <= 0 Then jl = Gj(Gj_jnt_har_gir, Gj_jnt_har_can, Gj_jnt_har_cbe)
        Call Gir_Str(zeKcv, Con_Fc, "増打腹筋", k, Gmas_Har_z, n, l, tei, 0, tei, 0, Gmas_Har_jnt, jl)

        k = Gmas_Hab_k
        If Len(Trim(k)) <= 1 Then k = Gir_Hab_k
        If Len(Trim(k)) <= 1 Then k = Gj(Gj_hab_kei_gir, Gj_hab_kei_can, Gj_hab_kei_cbe)
        Dim hp As Double = Val(Gj(Gj_hab_pit_gir, Gj_hab_pit_can, Gj_hab_pit_cbe)) / 1000
        Dim dan As Integer = CInt(Val(Gmas_Hab_n))
        If dan <= 0 Then dan = Pit2Hon(Val(Gmas_Hab_p) / 1000, t) - 2
        If dan > 0 And hp > 0 And l > hp And Len(Trim(k)) > 1 Then
            Call Bar_Output_Gir(bui, zeKcv, "増打幅止", k, Bar_Zai(k, Gmas_Hab_z), "", CStr(w), "", "", (Pit2Hon(hp, l) - 1) * dan, "", k, 0, bai)
        End If
    End Sub

    ''' <summary>
    ''' n straight bars (the 腹筋, a 増打ち's) over the length l with the 定着長 (code, xxd or mm) of
    ''' each end plus a (m), and joints as the main bars have them: the list's 継手, else the bar
    ''' table's, else 重ね継手, a lap being jl at each joint.
    ''' </summary>
    Private Sub Gir_Str(ByVal zeKcv As String, ByVal Con_Fc As Double, ByVal kom As String, ByVal k As String, ByVal z As String, ByVal n As Integer,
                        ByVal l As Double, ByVal tL As String, ByVal aL As Double, ByVal tR As String, ByVal aR As Double, ByVal jnt As String, ByVal jl As String)
        If n <= 0 Or Len(Trim(k)) <= 1 Then Exit Sub
        z = Bar_Zai(k, z)
        Dim syu_kei As Double = 0
        Call Get_Mas_Bar_kei(k, syu_kei, err_string)
        Dim teL As String = CStr(Val(Bar_Len(k, z, syu_kei, tL, Con_Fc)) + aL)
        Dim teR As String = CStr(Val(Bar_Len(k, z, syu_kei, tR, Con_Fc)) + aR)
        Dim J_pit As String = jnt
        If Len(Trim(J_pit)) <= 0 Then
            For i As Integer = 0 To steelBar_za_gn
                If steelBar_za_kyo(4, i) = k Then J_pit = steelBar_za_kyo(6, i) : Exit For
            Next
        End If
        If Len(Trim(J_pit)) <= 0 Then J_pit = "重ね継手"
        Dim neremas As Double = 0
        Dim jnt_len As String = ""
        Call Calc_Bar_Joint_kasyo("梁", syu_kei, l + Val(teL) + Val(teR), neremas)
        If InStr(1, J_pit, "重ね") Then
            If neremas > 0 Then jnt_len = CStr(Trim_Keta(neremas * Val(Bar_Len(k, z, syu_kei, jl, Con_Fc)), 2))
            neremas = 0
        End If
        Call Bar_Output_Gir(bui, zeKcv, kom, k, z, teL, CStr(l), teR, jnt_len, n, J_pit, k, neremas, bai)
    End Sub

    ''' <summary>The 梁条件 column of this beam's kind: 片持梁, 小梁, else 大梁 (also 基礎梁).</summary>
    Private Function Gj(ByVal gir As String, ByVal can As String, ByVal cbe As String) As String
        If bui = "片持梁" Then Return can
        If bui = "小梁" Then Return cbe
        Return gir
    End Function

    ''' <summary>A length (code, xxd or mm) by Calc_Bar_Length, its error reported; blank gives "".</summary>
    Private Function Bar_Len(ByVal k As String, ByVal z As String, ByVal kei As Double, ByVal code As String, ByVal Con_Fc As Double) As String
        Dim r As String = ""
        If Len(Trim(code)) <= 0 Then Return ""
        Call Calc_Bar_Length(k, z, kei, code, "梁", Con_Fc, r, err_string)
        If Len(Trim(err_string)) > 0 Then Err_Out(err_string)
        Return r
    End Function

    ''' <summary>The grade given, else that of the bar material table for the diameter.</summary>
    Private Function Bar_Zai(ByVal k As String, ByVal z As String) As String
        If Len(Trim(z)) > 0 Then Return z
        For i As Integer = 0 To steelBar_za_gn
            If steelBar_za_kyo(4, i) = k Then Return steelBar_za_kyo(3, i)
        Next
        Return z
    End Function
End Module
