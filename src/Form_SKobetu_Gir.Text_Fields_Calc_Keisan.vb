' Drives part of a beam-entry form. The three text fields taika_Clr, taika_Ten and mekki_Kom each
' prepare themselves on Enter, move focus on arrow, Enter and End keys, and save through Put_Data
' on Leave. Calc_Keisan uses the current DataGridView1 row, looks up the left and right support
' members to get their widths, works out the span, the offsets and the clear length, then calls
' S_Kobetu_Gir_Put and Connection_Data. Keyboard handling on DataGridView101 copies, cuts, pastes
' and inserts rows through the HiroiGrid_Select_y buffer, which Delete, Ctrl+C and Ctrl+V share.
Partial Public Class Form_SKobetu_Gir
    Inherits System.Windows.Forms.Form

    Private Sub Taika_Clr_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles taika_Clr.Enter
        '入力規制（カレントスタイル）
        If Len(Trim(taika_Clr.Text)) <= 0 Then
            ' A blank or whitespace-only value becomes four spaces before SelectAll, and Leave
            ' trims those spaces off again.
            taika_Clr.Text = "    "
        End If
        taika_Clr.SelectAll()
        ' With an empty position no case in Set_Color matches, so only the Combo_pos highlights
        ' remain. master_nam is cleared here before Set_List_master runs, while the other two
        ' fields set a name.
        Call Set_Color("")
        master_nam = ""
        Call Set_List_master()
    End Sub

    ' KeyDown Event
    Private Sub Taika_Clr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles taika_Clr.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyCode holds the key without modifiers. Shift holds the modifier flags, which KeyData
        ' keeps above bit 16, so they are recovered by integer division by &H10000.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form at once, before any focus change is tried.
        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
            Exit Sub
        End If
        ' Up and Down or Enter do not exit, but the checks below only match Right or Left, so
        ' nothing else runs for them.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            taika_Pos.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            taika_Ten.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Right Then
            ' Right leaves the field only when the caret is at the end of the text, and Left only
            ' when it is at position 0. Otherwise the arrows still move the caret inside the text.
            If taika_Clr.SelectionStart = Len(taika_Clr.Text) Then
                taika_Ten.Focus()
                Exit Sub
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If taika_Clr.SelectionStart = 0 Then
                taika_Pos.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Taika_Clr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles taika_Clr.Leave
        ' Trimming first removes the padding added on Enter, so Put_Data gets the real value.
        taika_Clr.Text = Trim(taika_Clr.Text)
        Call Put_Data()
    End Sub

    Private Sub Taika_Ten_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles taika_Ten.Enter
        '入力規制（カレントスタイル）
        If Len(Trim(taika_Ten.Text)) <= 0 Then
            taika_Ten.Text = "    "
        End If
        taika_Ten.SelectAll()
        Call Set_Color("")
        ' Entering this field selects the "耐火天端" list for Set_List_master, after clearing label
        ' highlights.
        master_nam = "耐火天端"
        Call Set_List_master()
    End Sub

    ' KeyDown Event
    Private Sub Taika_Ten_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles taika_Ten.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            taika_Clr.Focus()
        End If
        ' Forward focus goes to mekki_Kom and backward focus to taika_Clr, which keeps the chain
        ' taika_Pos, taika_Clr, taika_Ten, mekki_Kom.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            mekki_Kom.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Right Then
            If taika_Ten.SelectionStart = Len(taika_Ten.Text) Then
                mekki_Kom.Focus()
                Exit Sub
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If taika_Ten.SelectionStart = 0 Then
                taika_Clr.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Taika_ten_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles taika_Ten.Leave
        taika_Ten.Text = Trim(taika_Ten.Text)
        Call Put_Data()
    End Sub

    Private Sub Mekki_Kom_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mekki_Kom.Enter
        '入力規制（カレントスタイル）
        If Len(Trim(mekki_Kom.Text)) <= 0 Then
            mekki_Kom.Text = "    "
        End If
        mekki_Kom.SelectAll()
        Call Set_Color("")
        ' This field loads the "亜鉛めっき" list through master_nam.
        master_nam = "亜鉛めっき"
        Call Set_List_master()
    End Sub

    ' KeyDown Event
    Private Sub Mekki_Kom_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mekki_Kom.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Call Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            taika_Ten.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            ' mekki_Kom is the last text field in the chain, so forward navigation goes on into
            ' DataGridView101.
            DataGridView101.Focus()
        End If

        If KeyCode = System.Windows.Forms.Keys.Right Then
            If mekki_Kom.SelectionStart = Len(mekki_Kom.Text) Then
                DataGridView101.Focus()
                Exit Sub
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If mekki_Kom.SelectionStart = 0 Then
                taika_Ten.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Mekki_Kom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mekki_Kom.Leave
        mekki_Kom.Text = Trim(mekki_Kom.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Every one of the twelve labels is reset to LightGray first, so only the highlights of the
    ''' current call remain. The Combo_pos substring checks run after the Select Case whatever
    ''' In_pos is, and more than one can apply, for example "両端" and "ｉ端" together. They test the
    ''' full-width "ｉ端" and "ｊ端", while the case labels use half-width "i端" and "j端".
    ''' </summary>
    Private Sub Set_Color(ByVal In_pos As String)
        Label_spn.BackColor = System.Drawing.Color.LightGray
        Label_i.BackColor = System.Drawing.Color.LightGray
        Label_j.BackColor = System.Drawing.Color.LightGray
        Label_jL.BackColor = System.Drawing.Color.LightGray
        Label_jLt.BackColor = System.Drawing.Color.LightGray
        Label_jR.BackColor = System.Drawing.Color.LightGray
        Label_jRt.BackColor = System.Drawing.Color.LightGray
        Label_G.BackColor = System.Drawing.Color.LightGray
        Label_Gl.BackColor = System.Drawing.Color.LightGray
        Label_Gr.BackColor = System.Drawing.Color.LightGray
        Label_Cld.BackColor = System.Drawing.Color.LightGray
        Label_Crd.BackColor = System.Drawing.Color.LightGray
        Select Case In_pos
            Case "スパン"
                Label_spn.BackColor = System.Drawing.Color.Blue
                Label_i.BackColor = System.Drawing.Color.Blue
                Label_j.BackColor = System.Drawing.Color.Blue
            Case "i端"
                Label_i.BackColor = System.Drawing.Color.Blue
            Case "j端"
                Label_j.BackColor = System.Drawing.Color.Blue
            Case "内法"
                Label_jLt.BackColor = System.Drawing.Color.Blue
                Label_jRt.BackColor = System.Drawing.Color.Blue
            Case "梁"
                Label_G.BackColor = System.Drawing.Color.LightGreen
            Case "i端継手長"
                Label_i.BackColor = System.Drawing.Color.Blue
                Label_jL.BackColor = System.Drawing.Color.Blue
                Label_jLt.BackColor = System.Drawing.Color.Blue
            Case "j端継手長"
                Label_j.BackColor = System.Drawing.Color.Blue
                Label_jR.BackColor = System.Drawing.Color.Blue
                Label_jRt.BackColor = System.Drawing.Color.Blue
            Case "i端支点"
                Label_Cld.BackColor = System.Drawing.Color.LightCyan
            Case "j端支点"
                Label_Crd.BackColor = System.Drawing.Color.LightCyan
        End Select
        If InStr(1, Combo_pos.Text, "中央") <> 0 Then
            Label_G.BackColor = System.Drawing.Color.LightGreen
        End If
        If InStr(1, Combo_pos.Text, "両端") <> 0 Then
            Label_Gl.BackColor = System.Drawing.Color.LightGreen
            Label_Gr.BackColor = System.Drawing.Color.LightGreen
        End If
        If InStr(1, Combo_pos.Text, "ｉ端") <> 0 Then
            Label_Gl.BackColor = System.Drawing.Color.LightGreen
        End If
        If InStr(1, Combo_pos.Text, "ｊ端") <> 0 Then
            Label_Gr.BackColor = System.Drawing.Color.LightGreen
        End If

    End Sub

    ''' <summary>
    ''' Nothing is calculated until gfu has text. The checks on the layer and multiplier cells only
    ''' set Label_mes, and each later check overwrites an earlier one, so only the last failing
    ''' check is shown and the calculation goes on anyway.
    ''' </summary>
    Private Sub Calc_Keisan()

        Dim flg_gir As Boolean
        Dim fu, kai1, kai2 As String

        fu = Trim(gfu.Text)
        If Len(fu) <= 0 Then
            Exit Sub
        End If
        ' Columns 3, 4 and 5 of row DataGrid1_Cell_Y hold the two layers and the multiplier.
        kai1 = Trim(DataGridView1.Item(3, DataGrid1_Cell_Y).Value)
        kai2 = Trim(DataGridView1.Item(4, DataGrid1_Cell_Y).Value)
        Label_mes.Text = ""
        If Len(kai1) <= 0 Then
            Label_mes.Text = "層1が未入力です"
        End If
        If Len(kai2) <= 0 Then
            Label_mes.Text = "層2が未入力です"
        End If
        Dim bai As String
        bai = Trim(DataGridView1.Item(5, DataGrid1_Cell_Y).Value)
        If Val(bai) <= 0 Then
            Label_mes.Text = "倍数がｾﾞﾛ以下です"
        End If

        'ここで柱を算定で使う
        Dim ii As Short
        ' The loop runs twice: ix 0 handles the left support through the cfuL, croL, cbuL and cwwL
        ' fields, and ix 1 handles the right through the R fields.
        Dim ix As Short  '0:i側柱　1:j側柱
        ix = 0
        Do
            Dim hu As String
            Dim flg As Boolean
            Dim dg As Double
            Dim kouzoKakez As Double
            Dim kouzoKakey As Double
            Dim kouzoKakezRc As Double  '小梁用
            Dim kouzoKakeyRc As Double  '小梁用
            Dim hakouzoKakezRc As Double '小梁用
            Dim hakouzoKakeyRc As Double  '小梁用
            Dim Koozoty As String
            Dim KsectionZokusei As String
            ' In VB.NET a local declared inside a loop without an initializer keeps its value from
            ' the previous pass, so every variable is reset here to stop left-side results leaking
            ' into the right side.
            hu = ""
            flg = False
            dg = 0
            kouzoKakez = 0
            kouzoKakey = 0
            kouzoKakezRc = 0
            kouzoKakeyRc = 0
            hakouzoKakezRc = 0
            hakouzoKakeyRc = 0
            Koozoty = ""
            KsectionZokusei = ""

            If ix = 0 Then
                hu = Trim(cfuL.Text)
                ' The rotation is taken as an absolute value, so -90 is treated like 90.
                dg = Math.Abs(Val(croL.Text))
            Else
                hu = Trim(cfuR.Text)
                dg = Math.Abs(Val(croR.Text))
            End If
            If Len(hu) > 0 Then

                Dim flgk As Boolean

                'ここに鉄骨柱
                flgk = False
                ' The column table Col_fu(0..Col_n) is searched first. On a match the section name
                ' comes from Col_Ste_kzx(0), or from Col_Ste_kzy(0) when that is non-blank.
                For ii = 0 To Col_n
                    If hu = Col_fu(ii) Then
                        Call Col_Ele_Get(hu, "", "")

                        Dim simei As String
                        simei = Col_Ste_kzx(0)
                        If Len(Trim(Col_Ste_kzy(0))) > 0 Then
                            simei = Col_Ste_kzy(0)
                        End If

                        Call Calc_Koz_Section(simei, Koozoty, kouzoKakezRc, kouzoKakeyRc, hakouzoKakezRc, hakouzoKakeyRc, KsectionZokusei)

                        If ix = 0 Then
                            cbuL.Text = simei
                        Else
                            cbuR.Text = simei
                        End If
                        ' Section sizes are scaled by 1000. With a kzy name the y and z sizes keep
                        ' their axes; otherwise they are swapped. Example: kzx only, with z 0.3
                        ' and y 0.5 returned, gives kouzoKakey 500 and kouzoKakez 300.
                        If Len(Trim(Col_Ste_kzy(0))) > 0 Then
                            kouzoKakey = kouzoKakeyRc * 1000
                            kouzoKakez = kouzoKakezRc * 1000
                        Else
                            kouzoKakey = kouzoKakezRc * 1000
                            kouzoKakez = kouzoKakeyRc * 1000
                        End If
                        flg = True
                        flgk = True
                        Exit For
                    End If
                Next ii

                ' Only a column match sets flg, so the direction adjustment applies to columns
                ' alone. For "X" a rotation of 90 or 270 uses kouzoKakez as the width; for "Y"
                ' every other rotation does.
                If flg = True Then
                    '柱の場合、向きは90を足せばいいかも
                    Select Case Trim(Combo_hou.Text)
                        Case "X"
                            If dg = 90 Or dg = 270 Then
                                kouzoKakey = kouzoKakez
                            End If
                        Case "Y"
                            If dg = 90 Or dg = 270 Then
                            Else
                                kouzoKakey = kouzoKakez
                            End If
                    End Select
                Else
                    '鉄骨梁
                    For ii = 0 To Gir_n
                        If hu = Gir_fu(ii) Then
                            Call Gir_Ele_Get(hu, "", "", flg_gir)

                            Dim simei As String
                            simei = Gir_Ste_koz(0)
                            If Len(Trim(Gir_Ste_koz(1))) > 0 Then
                                simei = Gir_Ste_koz(1)
                            End If

                            Call Calc_Koz_Section(simei, Koozoty, kouzoKakezRc, kouzoKakeyRc, hakouzoKakezRc, hakouzoKakeyRc, KsectionZokusei)

                            If ix = 0 Then
                                cbuL.Text = simei
                            Else
                                cbuR.Text = simei
                            End If
                            kouzoKakey = kouzoKakeyRc * 1000
                            If dg = 90 Or dg = 270 Then
                                kouzoKakey = kouzoKakezRc * 1000
                            End If
                            flgk = True
                            Exit For
                        End If
                    Next
                End If
                ' A member found in neither table shows a message and sets the width to 0. That 0
                ' is still written to the width field, and the loop goes on to the other side.
                If flgk = False Then
                    smsg = "<" & hu & ">" & "部材定義に見あたりません。処理中止。"
                    ans = MessageBox.Show(smsg, "",
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                    kouzoKakey = 0
                End If

                ' The width is stored as text, and the offset loop below reads it back with Val.
                If ix = 0 Then
                    cwwL.Text = kouzoKakey
                Else
                    cwwR.Text = kouzoKakey
                End If
            End If
            ix = ix + 1
        Loop While ix <= 1
        Dim f As Boolean
        Dim SPAN As Double
        f = False
        SPAN = 0
        ' The span expression is evaluated by Calculation_Line and rounded to a whole number; f
        ' records that a value exists. Math.Round defaults to banker's rounding, so 2.5 becomes 2.
        If Len(Trim(spn_siki.Text)) > 0 Then
            Dim answ As String = ""
            Call Calculation_Line(spn_siki.Text, SPAN, answ)
            SPAN = Math.Round(SPAN, 0)
            f = True
        End If
        ' Combo_calc picks the mode. "基本ｽﾊﾟﾝ" writes the span to spnl, and "内法長さ" writes it
        ' straight to Center_l as the clear length. Any other mode sums spans from the grid-line
        ' tables into spnl. The colours show which fields take input in each mode.
        If InStr(1, Combo_calc.Text, "基本ｽﾊﾟﾝ") <> 0 Then
            spnl.BackColor = System.Drawing.Color.White
            spn_siki.BackColor = System.Drawing.Color.White
            Center_l.BackColor = System.Drawing.Color.LightGray
            Edge_il.BackColor = System.Drawing.Color.LightGray
            Edge_jl.BackColor = System.Drawing.Color.LightGray
            If f = True Then
                spnl.Text = SPAN
            End If
        ElseIf InStr(1, Combo_calc.Text, "内法長さ") <> 0 Then
            spnl.BackColor = System.Drawing.Color.LightGray
            spn_siki.BackColor = System.Drawing.Color.White
            Center_l.BackColor = System.Drawing.Color.White
            Edge_il.BackColor = System.Drawing.Color.White
            Edge_jl.BackColor = System.Drawing.Color.White
            If f = True Then
                Center_l.Text = SPAN
            End If
        Else
            spnl.BackColor = System.Drawing.Color.LightYellow
            spn_siki.BackColor = System.Drawing.Color.LightGray
            Center_l.BackColor = System.Drawing.Color.LightGray
            Edge_il.BackColor = System.Drawing.Color.LightGray
            Edge_jl.BackColor = System.Drawing.Color.LightGray
            Dim iiii As Integer
            iiii = 0
            ' The span is 0 unless both grid-line names are filled in.
            If Len(Trim(inam.Text)) > 0 And Len(Trim(jnam.Text)) > 0 Then
                Dim f2 As Boolean
                f2 = False
                Select Case Trim(Combo_hou.Text)
                    Case "X"
                        ' The span of the inam row starts the sum, and every following row is
                        ' added until the jnam row, whose own span is not added. Example: names A,
                        ' B, C with spans 6000, 7000, 8000, inam A and jnam C give 6000 + 7000 =
                        ' 13000. If jnam comes first or inam is never found, the sum stays 0.
                        For ii = 0 To rc_vol_X_n

                            If Trim(inam.Text) = rc_vol_X_nam(ii) Then
                                iiii = rc_vol_X_spn(ii)
                                f2 = True
                            ElseIf Trim(jnam.Text) = rc_vol_X_nam(ii) Then
                                Exit For
                            Else
                                If f2 = True Then
                                    iiii = iiii + rc_vol_X_spn(ii)
                                End If
                            End If

                        Next
                    Case "Y"

                        For ii = 0 To rc_vol_Y_n
                            If Trim(inam.Text) = rc_vol_Y_nam(ii) Then
                                iiii = rc_vol_Y_spn(ii)
                                f2 = True
                            ElseIf Trim(jnam.Text) = rc_vol_Y_nam(ii) Then
                                Exit For
                            Else
                                If f2 = True Then
                                    iiii = iiii + rc_vol_Y_spn(ii)
                                End If
                            End If
                        Next

                End Select
            End If
            ' iiii is an Integer, so each table span is converted to a whole number as it is
            ' added.
            spnl.Text = iiii
        End If

        Dim sasie, sasje As Double
        sasie = 0
        sasje = 0

        ' The second pass works out each side's offset from the cyoL or cyoR text. The first
        ' letter must be L, C or R, and the rest is a number. A blank entry means C with offset 0.
        ix = 0
        Do
            Dim hu As String
            Dim flg As Boolean
            Dim dg As Double
            Dim kouzoKakez As Double
            Dim kouzoKakey As Double
            Dim itihuchi As String
            Dim shouti As String
            Dim dgs As Double

            hu = Trim(jntL.Text)
            kouzoKakez = 0
            kouzoKakey = 0
            flg = False
            dg = 0
            itihuchi = ""
            shouti = ""
            dgs = 0

            If ix = 0 Then
                hu = Trim(cfuL.Text)
                dg = Math.Abs(Val(croL.Text))
                itihuchi = Trim(cyoL.Text)
                kouzoKakez = Val(cwwL.Text)
            Else
                hu = Trim(cfuR.Text)
                dg = Math.Abs(Val(croR.Text))
                itihuchi = Trim(cyoR.Text)
                kouzoKakez = Val(cwwR.Text)
            End If

            If Len(hu) > 0 Then

                Dim saside As Boolean
                saside = False
                shouti = "C"
                dgs = 0
                If Len(itihuchi) > 0 Then
                    shouti = Mid(itihuchi, 1, 1)
                    ' A bad first letter sets an error message and jumps to Next_ix, so that
                    ' side's offset stays 0.
                    If shouti <> "L" And shouti <> "C" And shouti <> "R" Then
                        If ix = 0 Then
                            Label_Gir.Text = "左寄り指定が不正。頭文字は L ,C ,R のみ"
                        Else
                            Label_Gir.Text = "右寄り指定が不正。頭文字は L ,C ,R のみ"
                        End If
                        GoTo Next_ix
                    End If
                    If Len(itihuchi) > 1 Then
                        dgs = Val(Mid(itihuchi, 2))
                    End If
                End If
                Dim haitiku As Double
                haitiku = 0
                ' L adds half the width and R subtracts it, both passed through Trim_Keta.
                ' Example: "L50" with width 300 gives 50 + Trim_Keta(150, 0), while "R50" gives 50
                ' - Trim_Keta(150, 0).
                If shouti = "L" Then
                    haitiku = dgs + Trim_Keta(kouzoKakez / 2, 0)
                ElseIf shouti = "C" Then
                    haitiku = dgs
                ElseIf shouti = "R" Then
                    haitiku = dgs - Trim_Keta(kouzoKakez / 2, 0)
                End If
                If ix = 0 Then
                    sasie = haitiku
                Else
                    sasje = haitiku
                End If
            End If
Next_ix:
            ix = ix + 1
        Loop While ix <= 1

        ' In "内法長さ" mode Center_l has already been set from the expression, so the clear length is
        ' not derived from the span and the edge fields are left as they are.
        If InStr(1, Combo_calc.Text, "内法長さ") <> 0 Then
        Else
            Dim sp, sieji, sjeji As Double
            sp = Val(spnl.Text)
            sieji = 0
            sjeji = 0
            ' sieji is the distance from the left grid line to the start of the clear length, and
            ' Combo_jntL sets what jntlL is measured from. Example for "部材面": jntlL 100, sasie 200
            ' and cwwL 300 give sieji 100 + 200 + 150 = 450, with Edge_il 100. With no match,
            ' sieji is the offset plus half the width.
            If InStr(1, Combo_jntL.Text, "基準") <> 0 Then
                sieji = Val(jntlL.Text)
                Edge_il.Text = Val(jntlL.Text) - sasie - Val(cwwL.Text) / 2
            ElseIf InStr(1, Combo_jntL.Text, "部材芯") <> 0 Then
                sieji = Val(jntlL.Text) + sasie
                Edge_il.Text = Val(jntlL.Text) - Val(cwwL.Text) / 2
            ElseIf InStr(1, Combo_jntL.Text, "部材面") <> 0 Then
                sieji = Val(jntlL.Text) + sasie + Val(cwwL.Text) / 2
                Edge_il.Text = Val(jntlL.Text)
            Else
                sieji = sasie + Val(cwwL.Text) / 2
            End If

            ' The right side mirrors the left with the offset subtracted. Example with no match:
            ' cwwR 300 and sasje 50 give sjeji 150 - 50 = 100.
            If InStr(1, Combo_jntR.Text, "基準") <> 0 Then
                sjeji = Val(jntlR.Text)
                Edge_jl.Text = Val(jntlR.Text) + sasje - Val(cwwR.Text) / 2
            ElseIf InStr(1, Combo_jntR.Text, "部材芯") <> 0 Then
                sjeji = Val(jntlR.Text) - sasje
                Edge_jl.Text = Val(jntlR.Text) - Val(cwwR.Text) / 2
            ElseIf InStr(1, Combo_jntR.Text, "部材面") <> 0 Then
                sjeji = Val(jntlR.Text) - sasje + Val(cwwR.Text) / 2
                Edge_jl.Text = Val(jntlR.Text)
            Else
                sjeji = Val(cwwR.Text) / 2 - sasje
            End If

            ' Example: span 6000 with sieji 450 and sjeji 100 gives Trim_Keta(5450, 0).
            Center_l.Text = Trim_Keta(sp - sieji - sjeji, 0)
        End If

        ' Saving and Connection_Data run only after every width, span and length field above has
        ' been filled.
        Call S_Kobetu_Gir_Put()

        Call Connection_Data()

    End Sub

    Private Sub DataGridView101_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView101.KeyDown

        ' Enter is marked handled and sent on as Tab, so the grid moves to the next cell instead
        ' of the next row.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
            Exit Sub
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            Dim i, j As Integer
            ' Delete acts as a cut. Each selected row's values are copied into
            ' HiroiGrid_Select_y(column, row) before the row is removed, so Ctrl+V can paste them
            ' back. ReDim bounds are inclusive, so the buffer has one spare row slot.
            HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim HiroiGrid_Select_y(Grid101_Col_n, HiroiGrid_Select_n)
            i = 0
            ' From here to the end of the procedure, any runtime error is skipped silently.
            On Error Resume Next
            For Each Drow As DataGridViewRow In DataGridView101.SelectedRows
                For j = 0 To Grid101_Col_n
                    HiroiGrid_Select_y(j, i) = DataGridView101.Item(j, Drow.Index).Value
                Next
                i = i + 1
                DataGridView101.Rows.Remove(DataGridView101.Rows(Drow.Index))
            Next
            '再計算
            Call Calc_Keisan_Tekei()

            Exit Sub
        End If

        If e.KeyCode = System.Windows.Forms.Keys.C Then
            If e.Control = True Then
                Dim i, j As Short
                ' Ctrl+C fills the same shared buffer in the same way but keeps the rows.
                HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim HiroiGrid_Select_y(Grid101_Col_n, HiroiGrid_Select_n)
                i = 0

                For Each Drow As DataGridViewRow In DataGridView101.SelectedRows
                    For j = 0 To Grid101_Col_n
                        HiroiGrid_Select_y(j, i) = DataGridView101.Item(j, Drow.Index).Value
                    Next
                    i = i + 1
                Next
                Exit Sub
            End If
        End If

        If e.KeyCode = System.Windows.Forms.Keys.V Then
            If e.Control = True Then
                Dim j, i As Short
                ' Pasting needs a non-empty buffer. Rows go in at the current row, taken from the
                ' last buffer slot down to 0 while ik moves down. Example: buffer rows 0 and 1
                ' pasted at row 5 leave row 1 at 5 and row 0 at 6.
                If HiroiGrid_Select_n > 0 Then
                    Dim ik As Integer
                    ik = 0
                    ik = DataGridView101.CurrentCell.RowIndex
                    For i = HiroiGrid_Select_n - 1 To 0 Step -1
                        DataGridView101.Rows.Insert(ik)
                        For j = 0 To Grid101_Col_n
                            DataGridView101.Item(j, ik).Value = HiroiGrid_Select_y(j, i)
                        Next
                        ik = ik + 1
                    Next
                    '再計算
                    Call Calc_Keisan_Tekei()
                End If
                Exit Sub
            End If
        End If

        ' Comparing KeyData means Insert works only with no modifiers. It adds an empty row above
        ' the current one and runs no recalculation.
        If e.KeyData = System.Windows.Forms.Keys.Insert Then
            DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
            Exit Sub
        End If
    End Sub

End Class
