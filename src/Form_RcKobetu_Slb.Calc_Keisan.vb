' Recomputes one slab row's dimensions on this form. It reads the selected grid row, looks up the
' widths of the beams on the four sides from the member tables and, in core-span mode, totals the
' span between two named grid lines. It then turns each beam's L/C/R alignment text into an offset
' and works out the inner lengths from the spans, offsets and half widths. Input problems are
' written to Label_mes or shown in a message box, but they do not stop the calculation. The
' results then go on to Rc_Kobetu_Slb_Put and Connection_Data.
Partial Public Class Form_RcKobetu_Slb
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Exits at once when sfu is empty; every other path ends by calling Rc_Kobetu_Slb_Put and then
    ''' Connection_Data.
    ''' </summary>
    Private Sub Calc_Keisan()
        Dim itm_sfu As String
        Dim smitm As String
        Dim bmitm As String
        Dim gir_mei As String

        itm_sfu = sfu.Text
        If Len(itm_sfu) <= 0 Then
            Exit Sub
        End If

        ' Columns 3, 4 and 5 of row DataGrid1_Cell_Y hold the two layer entries and the
        ' multiplier; each later check overwrites Label_mes, so only the last failing message
        ' shows, and none of them halts the method.
        smitm = Trim(DataGridView1(3, DataGrid1_Cell_Y).Value)
        bmitm = Trim(DataGridView1(4, DataGrid1_Cell_Y).Value)

        Label_mes.Text = ""
        If Len(smitm) <= 0 Then
            Label_mes.Text = "層1が未入力です"
        End If
        If Len(bmitm) <= 0 Then
            Label_mes.Text = "層2が未入力です"
        End If

        Dim s_bai As String
        s_bai = Trim(DataGridView1(5, DataGrid1_Cell_Y).Value)

        If Val(s_bai) <= 0 Then
            Label_mes.Text = "倍数がｾﾞﾛ以下です"
        End If

        '大梁断面番号
        Dim seii As Short
        Dim str_tmp As String
        Dim str_bb As String
        Dim ii As Short
        ' Visits the four sides in a fixed order of left, right, back and front; the offset loop
        ' below uses the same 0–3 index.
        For seii = 0 To 3
            str_tmp = ""
            str_bb = ""
            Select Case seii
                Case 0      '左
                    str_tmp = Trim(gfu_L.Text)
                    gbb_L.Text = ""
                Case 1      '右
                    str_tmp = Trim(gfu_R.Text)
                    gbb_R.Text = ""
                Case 2      '奥
                    str_tmp = Trim(gfu_U.Text)
                    gbb_U.Text = ""
                Case 3      '手前
                    str_tmp = Trim(gfu_D.Text)
                    gbb_D.Text = ""
            End Select
            If Len(str_tmp) > 0 Then
                Dim gazi_flg As Boolean = False
                ' Linear search of Gir_fu from 0 to Gir_n inclusive; the first matching name wins,
                ' and its Gir_bb entry, passed through Val, becomes the beam-width text.
                For ii = 0 To Gir_n
                    gir_mei = Gir_fu(ii)
                    If str_tmp = gir_mei Then
                        str_bb = Val(Gir_bb(ii))
                        gazi_flg = True
                        Exit For
                    End If
                Next
                ' An unknown beam name only raises a message box; the loop carries on with the
                ' width field blank, which later reads as width 0.
                If gazi_flg = False Then
                    smsg = "<" & str_tmp & ">部材定義に見あたりません。処理中止。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            Select Case seii
                Case 0      '左
                    gbb_L.Text = str_bb
                Case 1      '右
                    gbb_R.Text = str_bb
                Case 2      '奥
                    gbb_U.Text = str_bb
                Case 3      '手前
                    gbb_D.Text = str_bb
            End Select
SKP_gir:
        Next
        ' Resets the colours so that only sides flagged invalid in this run end up red.
        gyo_L.BackColor = Color.White
        gyo_R.BackColor = Color.White
        gyo_U.BackColor = Color.White
        gyo_D.BackColor = Color.White


        '---基本ｽﾊﾟﾝの場合
        If InStr(1, Combo_calc.Text, "基本ｽﾊﾟﾝ") Then
            spnx.BackColor = Color.White
            spny.BackColor = Color.White
            uchx.BackColor = Color.LightGray
            uchy.BackColor = Color.LightGray
            GoTo SKP0
        End If

        '---内法長さの場合
        If InStr(1, Combo_calc.Text, "内法長さ") Then
            spnx.BackColor = Color.LightGray
            spny.BackColor = Color.LightGray
            uchx.BackColor = Color.White
            uchy.BackColor = Color.White

            spnx.Text = ""
            spny.Text = ""
            GoTo SKP0
        End If

        '---芯ｽﾊﾟﾝの場合
        spnx.BackColor = Color.LightYellow
        spny.BackColor = Color.LightYellow
        uchx.BackColor = Color.LightGray
        uchy.BackColor = Color.LightGray

        ' The running span total is held in an Integer.
        Dim tmp_dbl As Integer
        ' Span is the sum of rc_vol_X_spn from the start name's entry up to, but not including,
        ' the end name's entry. For example, names A, B, C with spans 6000, 7000, 8000 and xnm1=A,
        ' xnm2=C give 6000+7000 = 13000. The start row jumps past the end-name test, so equal
        ' names leave the field blank unless the name appears again; if the end name comes first,
        ' the result is 0.
        If Len(Trim(xnm1.Text)) > 0 And Len(Trim(xnm2.Text)) > 0 Then
            tmp_dbl = 0
            Dim nam_kaishi As Boolean = False
            Dim nam_owari As Boolean = False
            For seii = 0 To rc_vol_X_n
                If Trim(xnm1.Text) = rc_vol_X_nam(seii) Then
                    tmp_dbl = rc_vol_X_spn(seii)
                    nam_kaishi = True
                    GoTo SKP_xn2
                End If
                If Trim(xnm2.Text) = rc_vol_X_nam(seii) Then
                    nam_owari = True
                    Exit For
                End If
                If nam_kaishi = True Then
                    tmp_dbl = tmp_dbl + rc_vol_X_spn(seii)
                End If
SKP_xn2:
            Next
            If nam_owari = True Then
                spnx.Text = tmp_dbl
            Else
                spnx.Text = ""
            End If
        End If

        ' Same rule along Y, using ynm1/ynm2 and the rc_vol_Y tables.
        If Len(Trim(ynm1.Text)) > 0 And Len(Trim(ynm2.Text)) > 0 Then
            tmp_dbl = 0
            Dim nam_kaishi As Boolean = False
            Dim nam_owari As Boolean = False
            For seii = 0 To rc_vol_Y_n
                If Trim(ynm1.Text) = rc_vol_Y_nam(seii) Then
                    tmp_dbl = rc_vol_Y_spn(seii)
                    nam_kaishi = True
                    GoTo SKP_yn2
                End If
                If Trim(ynm2.Text) = rc_vol_Y_nam(seii) Then
                    nam_owari = True
                    Exit For
                End If
                If nam_kaishi = True Then
                    tmp_dbl = tmp_dbl + rc_vol_Y_spn(seii)
                End If
SKP_yn2:
            Next
            If nam_owari = True Then
                spny.Text = tmp_dbl
            Else
                spny.Text = ""
            End If
        End If

SKP0:

        'この行でのはりの芯寸法を求める
        Dim l_dbl As Double = 0
        Dim r_dbl As Double = 0
        Dim u_dbl As Double = 0
        Dim d_dbl As Double = 0
        Dim tgyo As String
        Dim tbb_dbl As Double
        Dim txt_bui As String
        Dim gyotou As String
        Dim gyodif_dbl As Double
        Dim gyou_dbl As Double

        ' Second pass over the sides: turns each gyo_* alignment text into the offset of the
        ' beam's centre from the grid line; sides with no beam name or an invalid entry keep 0.
        For seii = 0 To 3
            str_tmp = ""
            tgyo = ""
            tbb_dbl = 0

            Select Case seii
                Case 0      '左
                    str_tmp = Trim(gfu_L.Text)      '大梁名称
                    tgyo = Trim(gyo_L.Text)         '通り芯
                    tbb_dbl = Val(gbb_L.Text)       '梁幅
                    txt_bui = "左側"
                Case 1      '右
                    str_tmp = Trim(gfu_R.Text)      '大梁名称
                    tgyo = Trim(gyo_R.Text)         '通り芯
                    tbb_dbl = Val(gbb_R.Text)       '梁幅
                    txt_bui = "右側"
                Case 2      '奥
                    str_tmp = Trim(gfu_U.Text)      '大梁名称
                    tgyo = Trim(gyo_U.Text)         '通り芯
                    tbb_dbl = Val(gbb_U.Text)       '梁幅
                    txt_bui = "奥側"
                Case 3      '手前
                    str_tmp = Trim(gfu_D.Text)      '大梁名称
                    tgyo = Trim(gyo_D.Text)         '通り芯
                    tbb_dbl = Val(gbb_D.Text)       '梁幅
                    txt_bui = "前側"
            End Select
            If Len(str_tmp) <= 0 Then
                GoTo SKP_gyo
            End If
            Dim Gazi_ok As Boolean = False
            ' Empty alignment text defaults to C with offset 0; otherwise the first character
            ' picks L, C or R, and the rest, read with Val, is the offset; any other first
            ' character marks the field red and skips that side.
            gyotou = "C"
            gyodif_dbl = 0

            If Len(tgyo) > 0 Then
                gyotou = Mid(tgyo, 1, 1)
                If gyotou <> "L" And gyotou <> "C" And gyotou <> "R" Then
                    Label_mes.Text = txt_bui & "梁の寄り指定が不正。頭文字は L ,C ,R のみ"
                    Select Case seii
                        Case 0      '左
                            gyo_L.BackColor = Color.Red
                        Case 1      '右
                            gyo_R.BackColor = Color.Red
                        Case 2      '奥
                            gyo_U.BackColor = Color.Red
                        Case 3      '手前
                            gyo_D.BackColor = Color.Red
                    End Select
                    GoTo SKP_gyo
                End If
            End If
            If Len(tgyo) > 1 Then
                gyodif_dbl = Val(Mid(tgyo, 2))
            End If

            gyou_dbl = 0
            '芯　左寄り　　　　　Ｌ
            If gyotou = "L" Then
                ' L adds half the beam width (passed through Trim_Keta with 0) to the offset, and
                ' R subtracts it; for example, width 400 and "L50" give 50 plus Trim_Keta(200, 0).
                gyou_dbl = gyodif_dbl + Trim_Keta(tbb_dbl / 2, 0)
                GoTo CALC
            End If
            '芯　中央　　　　　　Ｃ
            If gyotou = "C" Then
                gyou_dbl = gyodif_dbl
                GoTo CALC
            End If
            '芯　右寄り　　　　　Ｒ
            If gyotou = "R" Then
                gyou_dbl = gyodif_dbl - Trim_Keta(tbb_dbl / 2, 0)
                GoTo CALC
            End If
CALC:
            Select Case seii
                Case 0      '左
                    l_dbl = gyou_dbl
                Case 1      '右
                    r_dbl = gyou_dbl
                Case 2      '奥
                    u_dbl = gyou_dbl
                Case 3      '手前
                    d_dbl = gyou_dbl
            End Select
SKP_gyo:
        Next

        ' In inner-length mode, the inner lengths already in uchx/uchy are left as they are.
        If InStr(1, Combo_calc.Text, "内法長さ") Then
            '---内法長さの場合　柱芯からの内法長さを求める
            GoTo SKP_vole
        End If
        '青焼き上の内法スパン(1234)とみなす
        uchx.Text = Val(spnx.Text) - l_dbl + r_dbl - Val(gbb_L.Text) / 2 - Val(gbb_R.Text) / 2
        ' Y treats the front (D) side as the start and the back (U) side as the end, mirroring
        ' left and right in X.
        uchy.Text = Val(spny.Text) - d_dbl + u_dbl - Val(gbb_D.Text) / 2 - Val(gbb_U.Text) / 2
SKP_vole:
        ' Reached on every path past the sfu check, including inner-length mode.
        Rc_Kobetu_Slb_Put()
        Connection_Data()
    End Sub
End Class
