' Works out, for the column row selected in DataGridView1, its clear height and the heights of the
' panel zones at its top and bottom, then fills the derived fields and saves them. The column's
' base and top levels come from the mode in Combo_calc: a span typed in kaidaka, a clear length
' typed in uch, or story levels built from the rc_vol_Z_ tables. Codes typed for the upper and
' lower members, the surrounding beams and the walls are looked up in the shared column, girder,
' foundation and wall tables to get depths, widths and levels. Calc_Panel turns the four beams at
' each end into panel levels, and these give the panel heights, ground cover and clear height.
Partial Public Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless the column code in cfu is non-blank.
    ''' </summary>
    Private Sub Calc_Keisan()

        Dim i As Short
        Dim buffer As String = Trim$(cfu.Text)
        If Len(buffer) > 0 Then

            Dim bln(0 To 1) As String

            bln(0) = Trim$(DataGridView1.Item(3, DataGrid1_Cell_Y).Value)
            bln(1) = Trim$(DataGridView1.Item(4, DataGrid1_Cell_Y).Value)
            ' These checks only set a message and do not stop the calculation. When several apply,
            ' the later one wins, so a non-positive multiplier hides a missing-story message.
            Label_mes.Text = ""
            If Len(bln(0)) <= 0 Then
                Label_mes.Text = "柱脚層が未入力です"
            End If

            If Len(bln(1)) <= 0 Then
                Label_mes.Text = "柱頭層が未入力です"
            End If

            Dim bas_mul As String = Trim$(DataGridView1.Item(5, DataGrid1_Cell_Y).Value)
            If Val(bas_mul) <= 0 Then
                Label_mes.Text = "倍数がｾﾞﾛ以下です"
            End If

            pan_uph.Text = ""
            pan_dnh.Text = ""
            fc_h.Text = ""

            Dim buf00 As String = Trim$(uch.Text)

            '柱脚柱頭階の把握
            '-------------------------------------------------------------------------------
            Dim sln0 As Integer  '実柱脚レベル
            Dim sln1 As Integer  '実柱頭レベル

            ' In span mode the base is 0 and the top is kaidaka. In clear-length mode uch is the
            ' input and sln0 and sln1 stay 0. Any other mode derives both levels from the story
            ' tables.
            If InStr(1, Combo_calc.Text, "基本ｽﾊﾟﾝ") <> 0 Then
                kaidaka.BackColor = Color.White
                uch.BackColor = Color.LightGray
                sln0 = 0
                sln1 = Val(kaidaka.Text)

            ElseIf InStr(1, Combo_calc.Text, "内法長さ") <> 0 Then
                kaidaka.BackColor = Color.LightGray
                uch.BackColor = Color.White

            Else

                ' gl_(i) is the running total of story spans, so spans 3000, 4000 and 3500 give 0,
                ' 3000, 7000 and 10500.
                Dim gl_ = New Integer(rc_vol_Z_n) {}
                gl_(0) = 0

                For i = 1 To rc_vol_Z_n
                    gl_(i) = gl_(i - 1) + rc_vol_Z_spn(i - 1)
                Next i

                ' Shifts the levels so the story named rc_sGl_nam sits at 0, then adds rc_sGl_lvl.
                ' If that name is at index 1 in the example, the levels become -3000, 0, 4000 and
                ' 7500 before the shift. If no name matches, only the shift applies.
                Dim gl_p As Integer = 0

                For i = 0 To rc_vol_Z_n
                    If rc_vol_Z_snm(i) = rc_sGl_nam Then
                        gl_p = gl_(i)
                        Exit For
                    End If

                Next i

                For i = 0 To rc_vol_Z_n
                    gl_(i) = gl_(i) - gl_p
                Next i

                For i = 0 To rc_vol_Z_n
                    gl_(i) += rc_sGl_lvl
                Next i

                gl_p = 0
                Dim fd As Boolean = False

                ' The base story sets sln0 and starts adding spans, and the top story sets sln1
                ' and ends the pass. If the top comes before the base, gl_p stays 0. Because of
                ' ElseIf, a top with the same name as the base never sets sln1.
                For i = 0 To rc_vol_Z_n
                    If bln(0) = rc_vol_Z_snm(i) Then
                        sln0 = gl_(i)
                        fd = True
                    ElseIf bln(1) = rc_vol_Z_snm(i) Then
                        sln1 = gl_(i)
                        Exit For
                    End If

                    ' gl_p sums the spans from the base up to just below the top. Base index 1 and
                    ' top index 3 give 4000 + 3500 = 7500, which is written to kaidaka.
                    If fd Then
                        gl_p += rc_vol_Z_spn(i)
                    End If
                Next i

                kaidaka.Text = CStr(gl_p)

            End If

            '-------------------------------------------------------------------------------
            Dim cfu_up As String = Trim$(Me.cfu_up.Text)
            Dim cfu_dn As String = Trim$(Me.cfu_dn.Text)
            Dim cfg_upTK As String = ""
            Dim cfg_dnTK As String = ""
            Dim cfu_upSC As Double = 0
            Dim cfu_dnSC As Double = 0
            Dim cfu_dnSC0 As Double = 0
            Dim cfu_dnSC1 As Double = 0
            Dim columnBasei As Double = 0

            ' Column codes are tried before girder codes, so a code in both tables counts as a
            ' column. Only a girder supplies a depth.
            If Len(Trim$(cfu_up)) > 0 Then

                For i = 0 To Col_n
                    If cfu_up = Col_fu(i) Then
                        cfg_upTK = "柱"
                        Exit For
                    End If
                Next i

                If Len(cfg_upTK) = 0 Then
                    For i = 0 To Gir_n
                        If cfu_up = Gir_fu(i) Then
                            cfg_upTK = "梁"
                            cfu_upSC = Val(Gir_dd(i))
                            Exit For
                        End If
                    Next i
                End If

            End If

            ' The first match wins among column, girder and foundation. A girder takes its level
            ' offset from dn_lvl. A foundation supplies its depth (Fnd_dh) and level (Fnd_df), and
            ' that level then overwrites dn_lvl.
            If Len(Trim$(cfu_dn)) > 0 Then

                For i = 0 To Col_n
                    If cfu_dn = Col_fu(i) Then
                        cfg_dnTK = "柱"
                        cfu_dnSC = Val(Col_dd(i))
                        cfu_dnSC1 = 0
                        Exit For
                    End If
                Next i

                If Len(cfg_dnTK) = 0 Then
                    For i = 0 To Gir_n
                        If cfu_dn = Gir_fu(i) Then
                            cfg_dnTK = "梁"
                            cfu_dnSC = Val(Gir_dd(i))
                            cfu_dnSC1 = Val(dn_lvl.Text)
                            Exit For
                        End If
                    Next i
                End If

                If Len(cfg_dnTK) = 0 Then
                    For i = 0 To Fnd_n
                        If cfu_dn = Fnd_fu(i) Then
                            cfg_dnTK = "基礎"
                            cfu_dnSC = Val(Fnd_dh(i))
                            cfu_dnSC0 = Val(Fnd_df(i))

                            ' After this call, Fnd_Ktyp, Fnd_kcv and Fj_kui_nom are read. For a
                            ' pile type, columnBasei is Fnd_kcv, or Fj_kui_nom when Fnd_kcv is
                            ' blank.
                            Fnd_Ele_Get(Me.cfu_dn.Text)
                            If InStr(1, Fnd_Ktyp, "杭") <> 0 Then
                                If Len(Trim$(Fnd_kcv)) > 0 Then
                                    columnBasei = Val(Fnd_kcv)
                                Else
                                    columnBasei = Val(Fj_kui_nom)
                                End If
                            End If

                            dn_lvl.Text = CStr(cfu_dnSC0)
                            Exit For
                        End If
                    Next i
                End If

            End If

            Dim gu_fu(3) As String
            Dim gu_bb(3) As Double
            Dim gu_dd(3) As Double
            Dim gu_lv(3) As Double
            gu_fu(0) = gu_fu_L.Text : gu_lv(0) = Val(gu_lv_L.Text)
            gu_fu(1) = gu_fu_R.Text : gu_lv(1) = Val(gu_lv_R.Text)
            gu_fu(2) = gu_fu_U.Text : gu_lv(2) = Val(gu_lv_U.Text)
            gu_fu(3) = gu_fu_D.Text : gu_lv(3) = Val(gu_lv_D.Text)

            ' A blank or unknown beam code leaves its depth at 0, but its level from the form is
            ' still passed to Calc_Panel.
            For i = 0 To 3
                If Len(Trim$(gu_fu(i))) > 0 Then   '符号が入っている時
                    For k As Short = 0 To Gir_n
                        If gu_fu(i) = Gir_fu(k) Then
                            gu_bb(i) = Val(Gir_bb(k))
                            gu_dd(i) = Val(Gir_dd(k))
                            Exit For
                        End If
                    Next k
                End If
            Next i


            Dim gd_fu(3) As String
            Dim gd_bb(3) As Double
            Dim gd_dd(3) As Double
            Dim gd_lv(3) As Double
            gd_fu(0) = gd_fu_L.Text : gd_lv(0) = Val(gd_lv_L.Text)
            gd_fu(1) = gd_fu_R.Text : gd_lv(1) = Val(gd_lv_R.Text)
            gd_fu(2) = gd_fu_U.Text : gd_lv(2) = Val(gd_lv_U.Text)
            gd_fu(3) = gd_fu_D.Text : gd_lv(3) = Val(gd_lv_D.Text)

            For i = 0 To 3
                If Len(Trim$(gd_fu(i))) > 0 Then   '符号が入っている時
                    For k As Short = 0 To Gir_n
                        If gd_fu(i) = Gir_fu(k) Then
                            gd_bb(i) = Val(Gir_bb(k))
                            gd_dd(i) = Val(Gir_dd(k))
                            Exit For
                        End If
                    Next k
                End If
            Next i

            Dim i0_up As Double
            Dim i0_dn As Double
            Dim i0_ct As Double
            Call Calc_Panel(gu_fu(0), gu_dd(0), gu_lv(0), gu_fu(1), gu_dd(1), gu_lv(1), gu_fu(2), gu_dd(2), gu_lv(2), gu_fu(3), gu_dd(3), gu_lv(3), i0_up, i0_dn, i0_ct)
            ' Adding sln1 treats Calc_Panel's results as offsets from the top story's level. The
            ' base results below are shifted by sln0 in the same way.
            i0_up += sln1
            i0_dn += sln1
            i0_ct += sln1

            Dim k0_up As Double = 0
            Dim k0_dn As Double = 0
            Dim k0_ct As Double = 0
            Call Calc_Panel(gd_fu(0), gd_dd(0), gd_lv(0), gd_fu(1), gd_dd(1), gd_lv(1), gd_fu(2), gd_dd(2), gd_lv(2), gd_fu(3), gd_dd(3), gd_lv(3), k0_up, k0_dn, k0_ct)
            k0_up += sln0
            k0_dn += sln0
            k0_ct += sln0

            Dim phg_up As Double     '上部梁芯レベル
            Dim phg_dn As Double

            ' Above a girder, the bottom of the upper panel is its top minus the girder depth, so
            ' 6000 - 700 gives 5300. up_lvl is added in every case.
            If InStr(1, cfg_upTK, "柱") <> 0 Then
                phg_up = i0_dn + Val(Me.up_lvl.Text)
                phg_dn = i0_ct + Val(Me.up_lvl.Text)
            ElseIf InStr(1, cfg_upTK, "梁") <> 0 Then
                phg_up = i0_dn + Val(Me.up_lvl.Text)
                phg_dn = phg_up - cfu_upSC
            Else
                phg_up = i0_up + Val(Me.up_lvl.Text)
                phg_dn = i0_ct + Val(Me.up_lvl.Text)
            End If

            Dim fnd_lv As Double
            If InStr(1, cfg_dnTK, "基礎") <> 0 Then
                fnd_lv = k0_dn
            Else
                fnd_lv = k0_dn + cfu_dnSC0 + rc_sGl_lvl + rc_gGl_lvl
            End If

            Dim hkh As Double '梁下
            hkh = k0_ct

            '梁2つ、基礎の場合

            If InStr(1, cfg_dnTK, "梁") <> 0 Then
                ' fnd_lv ends up as the lower end of the clear length, and hkh as the bottom of
                ' the lower panel. Under a girder, hkh is fnd_lv less the girder depth. Under any
                ' other non-foundation member, hkh keeps k0_ct.
                fnd_lv = sln0 + cfu_dnSC1
                hkh = fnd_lv - cfu_dnSC

            ElseIf InStr(1, cfg_dnTK, "基礎") <> 0 Then
                fnd_lv = k0_dn
                hkh = sln0 + cfu_dnSC0
            Else
                fnd_lv = k0_dn + cfu_dnSC1
            End If


            ' c_gl is how far fnd_lv lies below rc_gGl_lvl, or 0 if it does not. fnd_lv -800 with
            ' rc_gGl_lvl -300 gives 500.
            If fnd_lv - rc_gGl_lvl < 0 Then
                c_gl.Text = CStr(Math.Abs(fnd_lv - rc_gGl_lvl))
            Else
                c_gl.Text = CStr(0)
            End If


            If InStr(1, cfg_dnTK, "基礎") <> 0 Then
                Dim r1 As Double '差
                r1 = sln0 + cfu_dnSC0 + cfu_dnSC
                fc_h.Text = CStr((r1 - fnd_lv) * -1)
                ' fc_gl takes the smaller of |r1| and fc_h, so r1 -1500 with fc_h 1000 gives 1000.
                ' When r1 is 0 or more, fc_gl keeps its old text.
                If r1 < 0 Then
                    If Math.Abs(r1) > Val(fc_h.Text) Then
                        fc_gl.Text = fc_h.Text
                    Else
                        fc_gl.Text = CStr(Math.Abs(r1))
                    End If
                End If
            End If

            If InStr(1, cfg_upTK, "梁") <> 0 Then
                pan_uph.Text = CStr(cfu_upSC)
            Else
                pan_uph.Text = CStr(phg_up - phg_dn)
            End If

            ' columnBasei is non-zero only for a pile-type foundation.
            pan_dnh.Text = CStr(fnd_lv - hkh - columnBasei)

            ' Only clear-length mode keeps the uch the user typed.
            If InStr(1, Combo_calc.Text, "内法長さ") <> 0 Then
            Else
                uch.Text = CStr(phg_dn - fnd_lv)
            End If

            ' A non-positive clear length stops here, before the wall areas are worked out and
            ' before anything is saved.
            If Val(uch.Text) <= 0 Then
                Label_Col.Text = "err: 内法長さ<" & uch.Text & ">ｾﾞﾛ以下です。"
                Exit Sub
            End If

            For i = 0 To 3
                Dim wfu_top As String = ""
                Dim wat_tmp As String = ""
                Dim whh_top As String = ""
                Select Case i
                    Case 0 : wfu_top = wfu0.Text : whh_top = whh0.Text
                    Case 1 : wfu_top = wfu1.Text : whh_top = whh1.Text
                    Case 2 : wfu_top = wfu2.Text : whh_top = whh2.Text
                    Case 3 : wfu_top = wfu3.Text : whh_top = whh3.Text
                End Select

                If Len(Trim$(wfu_top)) > 0 Then  '符号が入っている時
                    For k As Short = 0 To Wpl_n
                        If wfu_top = Wpl_fu(k) Then
                            wat_tmp = Wpl_at(k)
                            Exit For
                        End If
                    Next k
                Else
                    ' A blank wall code clears the thickness, height and result fields for that
                    ' slot.
                    Select Case i
                        Case 0 : wat0.Text = "" : whh0.Text = "" : wme0.Text = ""
                        Case 1 : wat1.Text = "" : whh1.Text = "" : wme1.Text = ""
                        Case 2 : wat2.Text = "" : whh2.Text = "" : wme2.Text = ""
                        Case 3 : wat3.Text = "" : whh3.Text = "" : wme3.Text = ""
                    End Select
                End If

                ' Thickness and height are each divided by 1000 before they are multiplied, so 150
                ' and 2800 give 0.42. A code missing from Wpl_fu leaves wme unchanged.
                If Len(Trim$(wat_tmp)) > 0 And Len(Trim$(whh_top)) > 0 Then
                    Dim cwat As Double = Val(wat_tmp) / 1000             '幅
                    Dim chee As Double = Val(whh_top) / 1000             '成
                    Select Case i
                        Case 0 : wme0.Text = Format$(cwat * chee, "0.00")
                        Case 1 : wme1.Text = Format$(cwat * chee, "0.00")
                        Case 2 : wme2.Text = Format$(cwat * chee, "0.00")
                        Case 3 : wme3.Text = Format$(cwat * chee, "0.00")
                    End Select
                End If

            Next i

            Rc_Kobetu_Col_Put() 'データの書き込み
            Connection_Data()
        End If
    End Sub

End Class
