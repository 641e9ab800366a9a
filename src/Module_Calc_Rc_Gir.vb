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
    Private bui As String = ""    '集計部位(大梁・小梁・片持梁・基礎梁)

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
        Dim ash As Integer = 40
        Dim fl_Ketugou_st As Boolean = False        '対象外の区分
        Dim fl_Title As Boolean = False             '保持中の区分は処理対象
        While Not EOF(1)
            buf = LineInput(1)
            ReDim data(ash)
            Line_Analysis_IO(buf, data, ash)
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
                ReDim Preserve s_t(n), s_l(n), s_p(n)
                s_t(n) = Val(data(3)) / 1000
                s_l(n) = Val(data(4)) / 1000
                s_p(n) = data(7)
            End If
        End While
        If fl_Title Then Call RC_Gir(In_case)
        FileClose(1)
        FileClose(131)
    End Sub

    Private Sub Data_Clr()
        no = "" : sou1 = "" : sou2 = "" : com = "" : bai = "" : kbn = "" : fug = "" : calc = ""
        spn = 0 : uch = 0
        ReDim c_fu(1), c_w(1)
        s_t = New Double() {} : s_l = New Double() {} : s_p = New String() {}
    End Sub

    Private Sub Err_Out(ByVal msg As String)
        err_string = msg
        PrintLine(111, err_string)
        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
    End Sub

    ''' <summary>
    ''' Computes one beam record on every storey from sou1 to sou2: concrete b*D*L, side formwork
    ''' less the slabs framing in and soffit formwork (none on a foundation beam), top and bottom
    ''' main bars with their anchorage and joints, and stirrups. L is the clear length.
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
            Dim SumConcre_bai As String = Format(Val(Format(b * d * uch, "0.00")) * Val(bai), "0.00")
            prf_Flg = "  " & FixStr("躯体", 6) & " " & zaimei & ": " & RSet(Format(b, "0.000"), 7) & " *" & RSet(Format(d, "0.000"), 7) & " *" & RSet(Format(uch, "0.00"), 6)
            prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(SumConcre_bai, 8) & " m3"
            Call Output_Line(prf_Flg)
            Call Out_Bui_Syuukei(zeKcv, bui, "コンクリート", Kgrade, "", Cslump, Caggr, "m3", SumConcre_bai, "2", "")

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
                ' Sides: both faces over the full depth, less each slab's thickness over its length
                ' (the clear length when blank) on one face, or on both for 両側.
                Dim sok As Double = d * 2 * uch
                Dim ded As String = ""
                For i = 0 To s_t.Length - 1
                    Dim sl As Double = s_l(i)
                    If sl <= 0 Then sl = uch
                    Dim nf As Integer = 1
                    If InStr(1, s_p(i), "両側") Then nf = 2
                    sok -= s_t(i) * sl * nf
                    ded &= " -" & Format(s_t(i), "0.000") & "*" & Format(sl, "0.00") & "*" & nf
                Next i
                Dim Wak_bai As String = Format(Val(Format(sok, "0.00")) * Val(bai), "0.00")
                prf_Flg = "  " & FixStr("側面", 6) & " " & zaimeiPos & ": " & RSet(Format(d, "0.000"), 7) & " * 2 *" & RSet(Format(uch, "0.00"), 6) & ded
                prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(Wak_bai, 8) & " m2"
                Call Output_Line(prf_Flg)
                Call Out_Bui_Syuukei(zeKcv, bui, "型枠", Wak_zai, "", pos, Warlv1, "m2", Wak_bai, "2", "")
                If bui <> "基礎梁" Then
                    Wak_bai = Format(Val(Format(b * uch, "0.00")) * Val(bai), "0.00")
                    prf_Flg = "  " & FixStr("底面", 6) & " " & zaimeiPos & ": " & RSet(Format(b, "0.000"), 7) & " *" & RSet(Format(uch, "0.00"), 6)
                    prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(Wak_bai, 8) & " m2"
                    Call Output_Line(prf_Flg)
                    Call Out_Bui_Syuukei(zeKcv, bui, "型枠", Wak_zai, "", pos, Warlv1, "m2", Wak_bai, "2", "")
                End If
            End If

            '---  鉄筋
            If InStr(1, Rc_Calc_bar, "拾わない") Then Continue For
            If keisen_Flg Then Call Output_Line(Fuk_Line)
            Call Gir_Bar(zeKcv, Con_Fc)
            Call Gir_Stp(zeKcv, b, d)
        Next kk
    End Sub

    ''' <summary>
    ''' Main bars. The smallest count over the section positions runs the clear length plus the
    ''' anchorage into both supports; what a position has above that is a cut-off bar: a quarter of
    ''' the clear length plus one anchorage at an end (twice for 両端), half of it at the centre.
    ''' </summary>
    Private Sub Gir_Bar(ByVal zeKcv As String, ByVal Con_Fc As Double)
        Dim k As String = Gir_Bar_k
        If Len(Trim(k)) <= 1 Then
            Err_Out("err: 梁主筋径<" & k & ">不適当です。◆区分:" & no & "  符号:" & fug & "  層名:" & zeKcv)
            Exit Sub
        End If
        Dim z As String = Gir_Bar_z
        Dim J_pit As String = ""
        For i As Integer = 0 To steelBar_za_gn
            If steelBar_za_kyo(4, i) = k Then
                If Len(Trim(z)) <= 0 Then z = steelBar_za_kyo(3, i)
                J_pit = steelBar_za_kyo(6, i)
                Exit For
            End If
        Next
        If Len(Trim(J_pit)) <= 0 Then J_pit = Gj_jnt_kei_gir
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
        For ud As Integer = 0 To 1
            Dim raw() As String = Gir_Bar_up_n
            Dim tei As String = Gj_tei_up_gir
            Dim kom As String = "上端"
            If ud = 1 Then raw = Gir_Bar_dn_n : tei = Gj_tei_dn_gir : kom = "下端"
            Dim te As String = ""
            ' A blank anchorage code means none.
            If Len(Trim(tei)) > 0 Then
                Call Calc_Bar_Length(k, z, syu_kei, tei, "梁", Con_Fc, te, err_string)
                If Len(Trim(err_string)) > 0 Then Err_Out(err_string)
            End If
            Dim n_t As Integer = CInt(Val(raw(0)))
            For p As Integer = 1 To 2
                If Len(Trim(raw(p))) > 0 Then n_t = Math.Min(n_t, CInt(Val(raw(p))))
            Next p
            Dim neremas As Double = 0
            Dim jnt_len As String = ""
            Call Calc_Bar_Joint_kasyo("梁", syu_kei, uch + Val(te) * 2, neremas)
            Dim Jnt_kei As String = J_pit
            If InStr(1, Jnt_kei, "重ね") Then
                jnt_len = CStr(Trim_Keta(neremas * Val(J_mas), 2))
                neremas = 0
            End If
            Call Bar_Output_Gir(bui, zeKcv, kom & "筋", k, z, te, CStr(uch), te, jnt_len, n_t, Jnt_kei, k, neremas, bai)
            For p As Integer = 0 To 2
                Dim ex As Integer = CInt(Val(raw(p))) - n_t
                If ex > 0 Then
                    If p = 1 Then
                        Call Bar_Output_Gir(bui, zeKcv, kom & "中央", k, z, "", CStr(uch / 2), "", "", ex, "", k, 0, bai)
                    Else
                        If Gir_Rc_Ps(0) = "両端" Then ex *= 2
                        Call Bar_Output_Gir(bui, zeKcv, kom & "端部", k, z, te, CStr(uch / 4), "", "", ex, "", k, 0, bai)
                    End If
                End If
            Next p
        Next ud
    End Sub

    ''' <summary>
    ''' Stirrups over the clear length at the 端部 pitch, or, when the centre (position 1) differs,
    ''' half the length at each. Each stirrup is the section perimeter: width twice, depth once per
    ''' leg.
    ''' </summary>
    Private Sub Gir_Stp(ByVal zeKcv As String, ByVal b As Double, ByVal d As Double)
        Dim same As Boolean = Len(Trim(Gir_Stp_p(1))) <= 0 Or (Gir_Stp_k(1) = Gir_Stp_k(0) And Gir_Stp_p(1) = Gir_Stp_p(0) And Gir_Stp_n(1) = Gir_Stp_n(0))
        For c As Integer = 0 To 1
            If same And c = 1 Then Exit For
            Dim k As String = Gir_Stp_k(c)
            Dim z As String = Gir_Stp_z(c)
            Dim s_len As Double = uch
            If Not same Then s_len = uch / 2
            Dim ny As Integer = CInt(Val(Gir_Stp_n(c)))
            If ny <= 0 Then ny = 2
            Dim n As Integer = Pit2Hon(Val(Gir_Stp_p(c)) * 0.001, s_len)
            If Len(Trim(z)) <= 0 Then
                For i As Integer = 0 To steelBar_za_gn
                    If steelBar_za_kyo(4, i) = k Then z = steelBar_za_kyo(3, i) : Exit For
                Next
            End If
            Call Bar_Output_stp(bui, zeKcv, "STP", k, z, Gir_Stp_typ, 2, ny, n, b, d, Gj_stp_nak_gir, Gir_Stp_jnt, bai)
        Next c
    End Sub
End Module
