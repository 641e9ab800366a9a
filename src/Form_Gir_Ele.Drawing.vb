' Fills form fields from a click in the master list and redraws a three-panel cross-section
' preview on Pict1. ListBox_mas_Click sends the selected entry to a text box chosen by the shared
' fields Master_Potision and Ste_Combo_Pos, and in the "母材" case it calls Draw_Pict1_Gir_Ele
' straight away. The drawing routine splits Pict1 into three equal panels for indexes 0–2. It
' reads sizes and bar counts from numbered controls on TabPage1 and TabPage3 and scales them all
' by one shared factor, kka. It then draws the outline, stirrups, main and side bars, haunch
' lines, a steel section symbol and slab bands, and disposes its pens and Graphics at the end.
Imports System.Drawing.Drawing2D

Partial Class Form_Gir_Ele
    Inherits System.Windows.Forms.Form

#Region "変数宣言"

#End Region

    '素材ｸﾘｯｸ抜出
    Private Sub ListBox_mas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_mas.Click

        ' A click on empty list space leaves SelectedIndex at -1, and Items(-1) would throw, so
        ' the handler returns before reading anything.
        If ListBox_mas.SelectedIndex < 0 Then Exit Sub

        '母材ｸﾘｯｸ
        Select Case Master_Potision
            ' The target control is looked up by name, so Ste_Combo_Pos 1 writes into bz1 on
            ' TabPage3. After the text is set, the preview is redrawn so the new section symbol
            ' appears at once.
            Case "母材"
                TabPage3.Controls.Item("bz" & Ste_Combo_Pos).Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                TabPage3.Controls.Item("bz" & Ste_Combo_Pos).Select()
                Draw_Pict1_Gir_Ele()

            Case "鋼材"
                If Master_Potision = "母材X" Then
                    TabPage3.Controls.Item("bzx" & Ste_Combo_Pos).Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                    TabPage3.Controls.Item("bzx" & Ste_Combo_Pos).Select()
                ElseIf Master_Potision = "母材Y" Then
                    TabPage3.Controls.Item("bzy" & Ste_Combo_Pos).Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                    TabPage3.Controls.Item("bzy" & Ste_Combo_Pos).Select()
                End If

            ' Only positions 0, 1 and 2 have a matching field; any other Ste_Combo_Pos value
            ' leaves every box unchanged.
            Case "鋼種ﾌﾗﾝｼﾞ"
                If Ste_Combo_Pos = 0 Then
                    zf0.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ElseIf Ste_Combo_Pos = 1 Then
                    zf1.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ElseIf Ste_Combo_Pos = 2 Then
                    zf2.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                End If

            Case "鋼種ｳｴｯﾌﾞ"
                If Ste_Combo_Pos = 0 Then
                    zw0.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ElseIf Ste_Combo_Pos = 1 Then
                    zw1.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ElseIf Ste_Combo_Pos = 2 Then
                    zw2.Text = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                End If

            Case "継手"
                ' Only the text before the first "__" is copied. For "ABC__xyz", InStr returns 4
                ' and Mid(msg, 1, 3) gives "ABC". The k > 1 test skips entries with no separator
                ' (k = 0) and entries that start with it (k = 1).
                Dim msg As String = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Dim k As Integer = InStr(1, msg, "__")
                If k > 1 Then
                    Dim Steel_Mei As String = Mid(msg, 1, k - 1)
                    If Ste_Combo_Pos = 0 Then
                        jt0.Text = Steel_Mei
                    ElseIf Ste_Combo_Pos = 1 Then
                        jt1.Text = Steel_Mei
                    End If
                End If

            Case "仕口"
                ' Uses the same "__" split as the 継手 case, but writes into sg0 or sg1.
                Dim msg As String = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Dim k As Integer = InStr(1, msg, "__")
                If k > 1 Then
                    Dim Steel_Mei As String = Mid(msg, 1, k - 1)
                    If Ste_Combo_Pos = 0 Then
                        sg0.Text = Steel_Mei
                    ElseIf Ste_Combo_Pos = 1 Then
                        sg1.Text = Steel_Mei
                    End If
                End If

            Case "Zcon"
                Dim msg As String = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                ' Leading and trailing spaces of the list entry are trimmed before it is stored,
                ' which also applies to the Zwak and ｽﾀｯﾄﾞ cases.
                Zcon.Text = Trim(msg)
                Zwak.Focus()

            Case "Zwak"
                Dim msg As String = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                Zwak.Text = Trim(msg)

            Case "ｽﾀｯﾄﾞ"
                Dim msg As String = ListBox_mas.Items(ListBox_mas.SelectedIndex)
                std_kom.Text = Trim(msg)

        End Select

    End Sub

    '柱梁ｷｬﾝﾊﾞｽ描画
    Private Sub Draw_Pict1_Gir_Ele()

        '幅比例方式
        Dim haba_hirei, tka_hirei, Hirei As Double

        '上下端筋間隔
        Dim up_pit As Integer
        ' up_pit and dn_pit live outside the panel loop, so a pitch stays until a later row
        ' overwrites it. A row with one bar never reads it, because its stepping loop runs from 1
        ' to 0.
        Dim dn_pit As Integer

        '図面面積
        Dim Pict_width As Double
        Dim Pict_height As Double
        ' The size is read on every call, so the layout follows the current box. Example: for a
        ' 300×150 box, Yohaku is 25, haba_max is 300/3 − 50 = 50 and takasa is 100.
        Pict_width = Pict1.Size.Width
        Pict_height = Pict1.Size.Height

        '余白
        Dim Yohaku As Double = 1 / 6 * Pict_height
        '１断面あたりの描画可能寸法
        Dim haba_max As Double = Pict_width / 3 - Yohaku * 2
        Dim takasa As Double = Pict_height - Yohaku * 2

        Dim haba() As Double = New Double(2) {}        '横寸法配列
        Dim take() As Double = New Double(2) {}        '縦寸法配列

        Dim i As Short
        Dim k As Short
        Dim n As Short

        '縮小率（小さい方に合わせる）
        Dim kka As Double = 1
        ' kka starts at 1, so sections are shrunk and never enlarged, and the smallest width or
        ' height ratio over all three panels wins. The height includes the stc and sai
        ' thicknesses. Example: 50/400 and 100/(600+150+50) both give 0.125. A blank size makes
        ' Val return 0, the Double division gives Infinity, and that ratio never lowers kka.
        For i = 0 To 2
            Hirei = haba_max / Val(TabPage1.Controls("bb" & i).Text)
            If Hirei < kka Then kka = Hirei
            Hirei = takasa / (Val(TabPage1.Controls("dd" & i).Text) + Val(stc.Text) + Val(sai.Text))
            If Hirei < kka Then kka = Hirei
        Next

        Dim g As System.Drawing.Graphics = Pict1.CreateGraphics()
        ' Clearing to the back colour wipes the previous preview before all three panels are drawn
        ' again on the control surface.
        g.Clear(Pict1.BackColor)

        '１断面あたりの描画幅と中心
        Dim Pict_kukan As Double = Pict_width / 3
        ' x_cen starts in the middle of the first panel and moves on by Pict_kukan at the end of
        ' each pass, so panel i is centred at (i + 0.5) × Pict_width / 3.
        Dim x_cen As Double = Pict_kukan / 2
        Dim y_cen As Double = Pict_height / 2

        'かぶり
        Dim ghf_min As Double = 40 * kka
        '主筋径
        Dim bar_kei As Integer = CInt(Val(Mid(bar_k.Text, 2)) * 1.3 * kka)

        'ｼｬｰﾋﾟﾝｸﾞ設定（ペン設定）
        Dim pen_sol As New Pen(Color.Black, 1)                                  '黒一線
        Dim pen_S_mash As New Pen(Color.Blue, 1)                                '青ダッシュ細
        Dim pen_S_sol As New Pen(Color.Red, 1)                                  '赤一線細
        Dim pen_S_ichi As New Pen(Color.Purple, 1)                              '紫一点鎖線
        Dim pen_B_sol As New Pen(Color.Red, 2)                                  '赤一線太
        Dim pen_B_ichi As New Pen(Color.Red, 1)                                 '赤一点鎖線太
        Dim pen_S_shade As New Pen(Color.YellowGreen, 1)                        '薄緑一線細
        Dim pen_B_shade As New Pen(Color.Orange, 1)                             '薄橙一線細

        '全断面　両端、中央　基端、先端
        Dim BL_End As Integer = 2
        ' BL_End limits which panels get slab bands through i <= BL_End. A value of 0 means only
        ' the first panel, 1 means the first two, and the default 2 means all three.
        If InStr(1, Combo_rc_syu.Text, "全断面") <> 0 Then
            BL_End = 0
        ElseIf InStr(1, Combo_rc_syu.Text, "両端･中央") <> 0 Or InStr(1, Combo_rc_syu.Text, "基端･先端") <> 0 Then
            BL_End = 1
        End If

        For i = 0 To 2

            ' The outline and all bars are drawn only when both width and depth are positive. The
            ' steel symbol and slab parts below run for the panel either way.
            If Val(TabPage1.Controls("bb" & i).Text) > 0 And Val(TabPage1.Controls("dd" & i).Text) > 0 Then
                haba_hirei = Val(TabPage1.Controls("bb" & i).Text) * kka
                tka_hirei = Val(TabPage1.Controls("dd" & i).Text) * kka

                Dim rect1() As Rectangle = {New Rectangle(CInt(x_cen - haba_hirei / 2), CInt(y_cen - tka_hirei / 2), _
                CInt(haba_hirei), CInt(tka_hirei))}
                g.DrawRectangles(pen_sol, rect1)

                ' When stp_n is above 1, a closed stirrup is drawn inset by the cover. When it is
                ' exactly 1, one vertical line is drawn on the centre. Below 1, no stirrup is
                ' drawn.
                n = Val(TabPage1.Controls("stp_n" & i).Text)
                If n >= 1 Then
                    If n > 1 Then

                        Dim rect2() As Rectangle = {New Rectangle(CInt(x_cen - haba_hirei / 2 + ghf_min), _
                        CInt(y_cen - tka_hirei / 2 + ghf_min), CInt(haba_hirei - ghf_min * 2), CInt(tka_hirei - ghf_min * 2))}
                        g.DrawRectangles(pen_S_mash, rect2)
                    Else

                        '基礎梁１本筋
                        Dim x0 As Integer = CInt(x_cen)
                        Dim y0 As Integer = CInt(y_cen - tka_hirei / 2 + ghf_min)
                        Dim y1 As Integer = CInt(y_cen + tka_hirei / 2 - ghf_min)

                        g.DrawLine(pen_S_mash, x0, y0, x0, y1)
                    End If

                    ' For n legs, n − 2 extra vertical legs are spaced evenly across the inner
                    ' width. Example: with an inner width of 100 and n = 4, xp is 33.3 and lines
                    ' fall at about x0 + 33 and x0 + 67. x1 is rounded at each step, so small
                    ' errors add up.
                    If n > 2 Then
                        '中子筋
                        Dim x0 As Double = (x_cen - haba_hirei / 2 + ghf_min)
                        Dim xp As Double = (haba_hirei - ghf_min * 2) / (n - 1)
                        Dim x1 As Integer = CInt(x0 + xp)

                        Dim y0 As Integer = CInt(y_cen - tka_hirei / 2 + ghf_min)
                        Dim y1 As Integer = CInt(y0 + tka_hirei - ghf_min * 2)

                        For k = 3 To n
                            g.DrawLine(pen_S_mash, x1, y0, x1, y1)
                            x1 = CInt(x1 + xp)
                        Next
                    End If
                End If


                '------------------------主筋描画--------------------
                '上下端筋
                Dim linen As Integer = bar_k.Text.Length

                '主筋径が入っていれば描画
                If linen > 1 Then
                    '径数値
                    Dim k0 As String = Mid(bar_k.Text, 2)
                    ' Bars are drawn only if bar_k has at least two characters, one skipped prefix
                    ' character plus a diameter.
                    Dim wk_up_dan_n(2) As Integer
                    '本数計算
                    '上端筋本数
                    Dim up_dan_len As Integer = TabPage1.Controls("up_n" & i).Text.Length
                    If up_dan_len > 0 Then
                        ReDim wk_up_dan_n(2)
                        ' ReDim clears the three counts before every parse, so counts from another
                        ' panel or from the top bars can't leak in. Get_Bar_n receives the text
                        ' and the array, and elements 0–2 are then read as the bar counts of up to
                        ' three layers.
                        Get_Bar_n(TabPage1.Controls("up_n" & i).Text, wk_up_dan_n)
                        For k = 0 To 2
                            Dim x1 As Integer = CInt(x_cen - haba_hirei / 2 + ghf_min)
                            ' Each further layer k sits 1.75 bar diameters lower, measured from
                            ' the top cover line.
                            Dim y1 As Integer = CInt(y_cen - tka_hirei / 2 + ghf_min + bar_kei * 1.75 * k)
                            If wk_up_dan_n(k) > 0 Then
                                '間隔計算
                                If wk_up_dan_n(k) > 1 Then
                                    ' The pitch spreads the bars between the two covers. It is the
                                    ' inner width minus one diameter, divided by the number of
                                    ' gaps. Example: an inner width of 100, a diameter of 4 and 5
                                    ' bars give 96/4 = 24. The last bar is placed exactly at the
                                    ' right cover so rounding of the pitch can't shift it.
                                    up_pit = CInt((haba_hirei - ghf_min * 2 - bar_kei) / (wk_up_dan_n(k) - 1))
                                End If
                                '端から順に描画
                                For n = 1 To wk_up_dan_n(k) - 1
                                    g.DrawEllipse(pen_S_sol, x1, y1, bar_kei, bar_kei)
                                    x1 = x1 + up_pit
                                Next
                                '最後の１本を描く
                                Dim end_x1 As Integer = CInt(x_cen + haba_hirei / 2 - ghf_min - bar_kei)
                                g.DrawEllipse(pen_S_sol, end_x1, y1, bar_kei, bar_kei)
                            End If
                        Next
                    End If

                    '下端筋
                    up_dan_len = TabPage1.Controls("dn_n" & i).Text.Length
                    If up_dan_len > 0 Then
                        ReDim wk_up_dan_n(2)
                        Get_Bar_n(TabPage1.Controls("dn_n" & i).Text, wk_up_dan_n)
                        For k = 0 To 2
                            Dim x1 As Integer = CInt(x_cen - haba_hirei / 2 + ghf_min)
                            ' Bottom layers mirror the top ones, stacking upward from the bottom
                            ' cover. One diameter is subtracted because DrawEllipse takes the
                            ' top-left corner.
                            Dim y1 As Integer = CInt(y_cen + tka_hirei / 2 - ghf_min - bar_kei * 1.75 * k - bar_kei)
                            If wk_up_dan_n(k) > 0 Then
                                '間隔計算
                                If wk_up_dan_n(k) > 1 Then
                                    dn_pit = CInt((haba_hirei - ghf_min * 2 - bar_kei) / (wk_up_dan_n(k) - 1))
                                End If
                                '端から順に描画
                                For n = 1 To wk_up_dan_n(k) - 1
                                    g.DrawEllipse(pen_S_sol, x1, y1, bar_kei, bar_kei)
                                    x1 = x1 + dn_pit
                                Next
                                '最後の１本を描く
                                Dim end_x1 As Integer = CInt(x_cen + haba_hirei / 2 - ghf_min - bar_kei)
                                g.DrawEllipse(pen_S_sol, end_x1, y1, bar_kei, bar_kei)
                            End If
                        Next
                    End If
                End If

                '-----------------中ほど筋描画----------------
                n = Val(TabPage1.Controls("har_n" & i).Text) '列数
                ' har_n gives the number of side bars and har_k their diameter text, which is read
                ' the same way as bar_k.
                linen = har_k.Text.Length      '径数

                If n > 0 And linen > 1 Then
                    '径数値
                    Dim har_kei As Integer = CInt(Val(Mid(har_k.Text, 2)) * 1.3 * kka)

                    '片側腹筋
                    If Val(TabPage1.Controls("stp_n" & i).Text) = 1 Then
                        '腹筋間隔
                        Dim haba_gri As Double = (tka_hirei - ghf_min * 2 - bar_kei * 2) / (n + 1)
                        ' With a single-leg stirrup, the n side bars form one column just left of
                        ' the centre line. They are spaced through the depth between the top and
                        ' bottom bars with n + 1 equal gaps.
                        Dim x1 As Integer = CInt(x_cen - har_kei)
                        Dim y1 As Integer = CInt(y_cen - tka_hirei / 2 + ghf_min + bar_kei / 2 + haba_gri)
                        For k = 1 To n
                            g.DrawEllipse(pen_S_sol, x1, y1, har_kei, har_kei)
                            y1 = CInt(y1 + haba_gri)
                        Next
                    Else
                        '両側腹筋
                        '腹筋間隔
                        Dim haba_gri As Double = (tka_hirei - ghf_min * 2 - bar_kei * 2) / (n / 2 + 1)
                        ' Otherwise the bars are drawn in pairs at both inner faces, n/2 rows with
                        ' n/2 + 1 gaps. Example: for n = 4 and a clear depth of 90, the gap is 30
                        ' and two pairs are drawn.
                        Dim x1 As Integer = CInt(x_cen - haba_hirei / 2 + ghf_min)
                        Dim x2 As Integer = CInt(x_cen + haba_hirei / 2 - ghf_min - har_kei)
                        Dim y1 As Integer = CInt(y_cen - tka_hirei / 2 + ghf_min + bar_kei / 2 + haba_gri)
                        For k = 1 To n / 2
                            g.DrawEllipse(pen_S_sol, x1, y1, har_kei, har_kei)
                            g.DrawEllipse(pen_S_sol, x2, y1, har_kei, har_kei)
                            y1 = CInt(y1 + haba_gri)
                        Next
                    End If
                End If

                '------------ハンチ寸法描画-----------------------------------
                Dim Huto As Integer = CInt(Val(TabPage1.Controls("hab_n" & i).Text))

                ' Haunch lines need a positive hab_n count and a stp_n0 value above 1. They are
                ' horizontal lines across the inner width, spaced in Huto + 1 equal gaps like the
                ' side bars.
                If Huto > 0 And Val(stp_n0.Text) > 1 Then
                    'ハンチ間隔
                    Dim hanti_gri As Double = (tka_hirei - ghf_min * 2 - bar_kei * 2) / (Huto + 1)

                    Dim x1 As Integer = CInt(x_cen - haba_hirei / 2 + ghf_min)
                    Dim x2 As Integer = CInt(x_cen + haba_hirei / 2 - ghf_min)

                    Dim y1 As Integer = CInt(y_cen - tka_hirei / 2 + ghf_min + bar_kei / 2 + hanti_gri)

                    ' The dash style is set on the pen shared by every panel, so it stays in force
                    ' until the pen is disposed.
                    pen_S_ichi.DashStyle = DashStyle.Dash

                    For k = 1 To Huto
                        g.DrawLine(pen_S_ichi, x1, y1, x2, y1)
                        y1 = CInt(y1 + hanti_gri)
                    Next
                End If

            End If

            '-------------仕口部（柱)記号----------------------
            If TabPage3.Controls("bz" & i).Text.Length > 0 Then

                Dim msg As String = ""
                Dim oto() As String = New String(6) {}
                ' Get_Steel_Element splits the bz text into msg, the shape prefix matched below,
                ' and oto. oto(0), oto(1) and oto(2) are then used as section dimensions.
                Get_Steel_Element(TabPage3.Controls("bz" & i).Text, msg, oto)

                '縮小計算
                If Len(Trim(bb0.Text)) <= 0 And Val(oto(0)) <> 0 And Val(oto(1)) <> 0 Then
                    ' When bb0 is blank and the steel sizes are nonzero, kka is worked out again
                    ' from the steel section alone. The new value stays in use for later panels
                    ' and for the slab scaling.
                    kka = 1
                    For k = 0 To 2
                        '幅方向の縮小率計算
                        Hirei = haba_max / Val(oto(0))
                        '小さい方に合わせる
                        If Hirei < kka Then kka = Hirei
                        '縦方向の縮小率計算
                        Hirei = takasa / Val(oto(1))
                        '小さい方に合わせる
                        If Hirei < kka Then kka = Hirei
                    Next
                End If

                '縮小による計算
                Dim haba_syo As Integer = CInt(oto(1) * kka)
                ' haba_syo comes from oto(1) and haba_syo_dai from oto(0), and hon_x and hon_y are
                ' their halves. Example: 200 and 400 at kka 0.125 give 25 and 50. hon_x is
                ' CInt(12.5) = 12 by banker's rounding, and hon_y is 25.
                Dim haba_syo_dai As Integer = CInt(oto(0) * kka)

                '縮小後柱幅
                Dim haba_kolom As Integer = CInt(oto(2) * kka)

                'タブレット対応---柱記号端の調整---
                If msg = "○-" Then
                    ' For the ○- shape the width is made equal to the height, so the ellipse is
                    ' drawn as a circle.
                    haba_syo = haba_syo_dai
                End If

                'メイン描画
                Dim x0 As Integer = CInt(x_cen)
                Dim y0 As Integer = CInt(y_cen)

                ' A positive sin value puts the symbol centre that far in from the left face of
                ' the section, a negative one measures from the right face, and zero keeps the
                ' panel centre. Example: with x_cen 50, a width of 50 and e_x 10, x0 is 35.
                If haba_hirei > 0 Then
                    '柱芯偏心量
                    Dim e_x As Double = Val(sin.Text) * kka
                    If e_x > 0 Then
                        x0 = CInt(x_cen - haba_hirei / 2 + e_x)
                    ElseIf e_x < 0 Then
                        x0 = CInt(x_cen + haba_hirei / 2 + e_x)
                    End If
                End If
                If tka_hirei > 0 Then
                    '柱芯偏心量
                    Dim e_y As Double = Val(cov.Text) * kka
                    If e_y <> 0 Then
                        ' A nonzero cov value puts the symbol's top edge e_y below the section's
                        ' top face, because half the symbol height is added back to reach the
                        ' centre.
                        y0 = CInt(y_cen - tka_hirei / 2 + e_y + haba_syo_dai / 2)
                    End If
                End If

                Dim hon_x As Integer = CInt(haba_syo / 2)         '柱幅定義
                Dim hon_y As Integer = CInt(haba_syo_dai / 2)     '柱幅定義

                '柱描画
                Select Case msg
                    ' Each recognised prefix gets its own line set around (x0, y0). An unmatched
                    ' prefix draws nothing but still leaves the rest of the panel drawn.
                    Case "H-", "BH-", "I-"
                        g.DrawLine(pen_B_sol, x0 - hon_x, y0 - hon_y, x0 + hon_x, y0 - hon_y)
                        g.DrawLine(pen_B_sol, x0 - hon_x, y0 + hon_y, x0 + hon_x, y0 + hon_y)
                        g.DrawLine(pen_B_ichi, x0, y0 - hon_y, x0, y0 + hon_y)
                    Case "[-"
                        g.DrawLine(pen_B_sol, x0 - hon_x, y0 - hon_y, x0 + hon_x, y0 - hon_y)
                        g.DrawLine(pen_B_sol, x0 - hon_x, y0 + hon_y, x0 + hon_x, y0 + hon_y)
                        g.DrawLine(pen_B_ichi, x0 - hon_x, y0 - hon_y, x0 - hon_x, y0 + hon_y)
                    Case "L-"
                        g.DrawLine(pen_B_sol, x0 - hon_x, y0 - hon_y, x0 - hon_x, y0 + hon_y)
                        g.DrawLine(pen_B_sol, x0 - hon_x, y0 + hon_y, x0 + hon_x, y0 + hon_y)

                    Case "CT-", "BT-"
                        g.DrawLine(pen_B_sol, x0 - hon_x, y0 - hon_y, x0 + hon_x, y0 - hon_y)
                        g.DrawLine(pen_B_ichi, x0, y0 - hon_y, x0, y0 + hon_y)
                    Case "C-"
                        g.DrawLine(pen_B_ichi, x0 - hon_x, y0 - hon_y, x0 + hon_x, y0 - hon_y)
                        g.DrawLine(pen_B_ichi, x0 - hon_x, y0 + hon_y, x0 + hon_x, y0 + hon_y)
                        g.DrawLine(pen_B_ichi, x0 - hon_x, y0 - hon_y, x0 - hon_x, y0 + hon_y)
                        ' The two short lines at the right run inward from the corners, each
                        ' haba_kolom long, which is scaled from oto(2).
                        g.DrawLine(pen_B_ichi, x0 + hon_x, y0 - hon_y, x0 + hon_x, y0 - hon_y + haba_kolom)
                        g.DrawLine(pen_B_ichi, x0 + hon_x, y0 + hon_y, x0 + hon_x, y0 + hon_y - haba_kolom)
                    Case "L[-"
                        g.DrawLine(pen_B_ichi, x0 - hon_x, y0 - hon_y, x0 + hon_x, y0 - hon_y)
                        g.DrawLine(pen_B_ichi, x0 - hon_x, y0 + hon_y, x0 + hon_x, y0 + hon_y)
                        g.DrawLine(pen_B_ichi, x0 - hon_x, y0 - hon_y, x0 - hon_x, y0 + hon_y)
                    Case "□-"
                        ' The rectangle's top-left corner is worked out from the centre, so the
                        ' box is centred on (x0, y0) at full scaled size.
                        Dim rect3() As Rectangle = {New Rectangle(CInt(x0 - haba_syo / 2), y0 - hon_y, haba_syo, haba_syo_dai)}
                        g.DrawRectangles(pen_B_sol, rect3)
                    Case "○-"
                        g.DrawEllipse(pen_S_sol, x0 - hon_x, y0 - hon_y, haba_syo, haba_syo_dai)
                End Select

            End If


            '---------------ｽﾗﾌﾞ寸法描画---------------------------------
            If i <= BL_End Then
                Dim stc_atu As Integer = 0
                Dim sai_atu As Integer = 0
                Dim dew_atu As Integer = 0

                ' When Combo_Kis contains "基礎", the defaults come from the Gj_ values chosen by
                ' Combo_G_b. Any nonempty dew, stc or sai field then overrides its value.
                If InStr(1, Combo_Kis.Text, "基礎") <> 0 Then
                    Select Case Combo_G_b.Text
                        Case "大梁"
                            stc_atu = CInt(Val(Gj_stc_atu_gir))
                            sai_atu = CInt(Val(Gj_sai_atu_gir))
                            dew_atu = CInt(Val(Gj_chi_dew_gir))
                        Case "小梁"
                            stc_atu = CInt(Val(Gj_stc_atu_cbe))
                            sai_atu = CInt(Val(Gj_sai_atu_cbe))
                            dew_atu = CInt(Val(Gj_chi_dew_cbe))
                        Case "片持梁"
                            stc_atu = CInt(Val(Gj_stc_atu_can))
                            sai_atu = CInt(Val(Gj_sai_atu_can))
                            dew_atu = CInt(Val(Gj_chi_dew_can))
                    End Select
                End If
                If dew.Text.Length > 0 Then dew_atu = CInt(Val(dew.Text))
                If stc.Text.Length > 0 Then stc_atu = CInt(Val(stc.Text))
                If sai.Text.Length > 0 Then sai_atu = CInt(Val(sai.Text))

                'スケール変換（縮尺）
                Dim Stc_sl As Integer = CInt(stc_atu * kka)
                Dim Sai_Sl As Integer = CInt(sai_atu * kka)
                Dim dew_sl As Integer = CInt(dew_atu * kka)

                '上端スラブ幅
                If stc_atu > 0 Then
                    ' The first band starts at the bottom face of the section. It reaches dew_sl
                    ' beyond each side and is Stc_sl tall.
                    Dim rect5() As Rectangle = {New Rectangle(CInt(x_cen - haba_hirei / 2 - dew_sl), CInt(y_cen + tka_hirei / 2), _
                    CInt(haba_hirei + dew_sl * 2), Stc_sl)}
                    g.DrawRectangles(pen_S_shade, rect5)
                End If

                '下端スラブ幅
                If sai_atu > 0 Then
                    ' The second band is stacked directly under the first one, offset by Stc_sl.
                    Dim rect6() As Rectangle = {New Rectangle(CInt(x_cen - haba_hirei / 2 - dew_sl), CInt(y_cen + tka_hirei / 2 + Stc_sl), _
                    CInt(haba_hirei + dew_sl * 2), Sai_Sl)}
                    g.DrawRectangles(pen_B_shade, rect6)
                End If
            End If

            ' The panel centre moves even when a panel drew nothing, so every index keeps its own
            ' third of the box.
            x_cen += Pict_kukan
        Next

        ' All pens and the Graphics object are created anew on each call and released here, once
        ' all three panels have been drawn.
        pen_sol.Dispose()
        pen_S_mash.Dispose()
        pen_S_sol.Dispose()
        pen_S_ichi.Dispose()
        pen_B_sol.Dispose()
        pen_B_ichi.Dispose()
        pen_S_shade.Dispose()
        pen_B_shade.Dispose()
        g.Dispose()

    End Sub

End Class
