' Draws, on the picture box Pict1, two column cross-sections stacked vertically, one for index 0
' and one for index 1, each scaled from the dimension and bar-count text fields on TabPage1 and
' the steel-shape fields on TabPage3. The single procedure first rewrites the derived total-count
' fields. It then picks one scale that fits both sections' bb/dd sizes into the picture, and for
' each section draws a circular or rectangular concrete outline with its inner steel lines and bar
' circles, then an "S" or "SRC" steel shape on top when Combo_Koz selects one. Steel field texts
' pass through Get_Steel_Element, which supplies the shape code and size array used for drawing,
' and the possibly rewritten text is stored back in the field. Drawing goes straight to a Graphics
' from CreateGraphics, so it is not kept when the control repaints and the procedure has to be
' called again to redraw.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Friend Class Form_Col_Ele
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Takes no arguments and returns nothing: every input is read from form controls by name.
    ''' Besides drawing, it writes the text of ban0, ban1, b2an, hj_an and sn_an, and it empties
    ''' byn0, byn1, b2yn, hj_yn and sn_yn when the matching depth field is zero or blank. Missing or
    ''' non-numeric fields read as 0 through Val.
    ''' </summary>
    Private Sub Draw_Pict1_Col_Ele()
        Dim P_width, P_hight As Double
        Dim Pict_height2, Pict_width2 As Double
        Dim D_height, D_width As Double
        Dim D_height_max, D_width_max As Double
        Dim x(1), y(1) As Double
        Dim c As Short
        Dim D_scales As Double
        Dim Con_scales As Double
        Dim Scales As Double
        Dim X0, Y0 As Double
        ' Pixel positions are Integer; with Option Strict Off each Double assigned to them is
        ' rounded to the nearest whole number (halves to even), so the spacings computed below
        ' lose their fractions.
        Dim xx, yy As Integer
        Dim radius As Integer
        Dim D_offset As Double
        Dim Pict1Pen, Steel_pen, Steel_Pen_h, Hidden_Pen, pn_pen As Pen
        Dim Pen_Main_Stell As Pen
        Dim col_strip_pen As Pen
        Dim hj_pen As Pen
        Dim I, K As Short
        P_width = Pict1.Size.Width
        P_hight = Pict1.Size.Height
        ' A sixth of the picture width is kept as margin on each side. Each section gets the full
        ' width and half the height, so the usable box is two thirds of the width by half the
        ' height less a third of the width; for a 600 by 800 picture that is 400 by 200. The
        ' height budget shrinks as the width grows, so a wide, short picture leaves little or no
        ' room.
        D_offset = P_width * (1 / 6)
        D_width_max = P_width - D_offset * 2
        D_height_max = P_hight / 2 - D_offset * 2

        ' ban0 gets the total bar count of section 0. With no depth (dd0 zero or blank) the
        ' section is circular, the count is just bxn0, and byn0 is emptied. Otherwise bars run
        ' along all four sides and each corner bar is shared by a column and a row, so four are
        ' subtracted: bxn0 = 4 and byn0 = 3 give 2 × (4 + 3) − 4 = 10.
        ban0.Text = ""
        If Val(dd0.Text) <= 0 Then
            ban0.Text = Val(bxn0.Text)
            byn0.Text = ""
        Else
            ban0.Text = 2 * (Val(bxn0.Text) + Val(byn0.Text)) - 4
        End If

        ' Same count for section 1, decided by dd1.
        ban1.Text = ""
        If Val(dd1.Text) <= 0 Then
            ban1.Text = Val(bxn1.Text)
            byn1.Text = ""
        Else
            ban1.Text = 2 * (Val(bxn1.Text) + Val(byn1.Text)) - 4
        End If

        ' b2an, hj_an and sn_an below are all decided by dd0, whichever section is drawn. The b2
        ' and hj bars are placed strictly between the corners on each side, so no corner is shared
        ' and nothing is subtracted: b2xn = 2 and b2yn = 3 give 10.
        b2an.Text = "2"
        If Val(dd0.Text) <= 0 Then
            b2an.Text = Val(b2xn.Text)
            b2yn.Text = ""
        Else
            b2an.Text = 2 * (Val(b2xn.Text) + Val(b2yn.Text))
        End If


        ' Total for the hj bars, counted like b2an because they are also placed between the
        ' corners.
        hj_an.Text = "2"
        If Val(dd0.Text) <= 0 Then
            hj_an.Text = Val(hj_xn.Text)
            hj_yn.Text = ""
        Else
            hj_an.Text = 2 * (Val(hj_xn.Text) + Val(hj_yn.Text))
        End If


        ' The sn rows skip their first and last bar because the columns already hold the corners,
        ' so four are subtracted, as for ban0.
        sn_an.Text = ""
        If Val(dd0.Text) <= 0 Then
            sn_an.Text = Val(sn_xn.Text)
            sn_yn.Text = ""
        Else
            sn_an.Text = 2 * (Val(sn_xn.Text) + Val(sn_yn.Text)) - 4
        End If

        ' D_scales is the pixels-per-unit factor shared by both sections. It starts at 1, so
        ' drawings are never enlarged, and drops to the smallest ratio that fits either section's
        ' bb into the usable width and dd into the usable height. With limits 400 by 200 and bb0 =
        ' 800, dd0 = 600 the ratios are 0.5 and 0.333, so 0.333 is used. A zero or blank size
        ' against a positive limit divides to Infinity in Double arithmetic and so never lowers
        ' the scale, which is how a circular section with no dd is sized by its diameter alone.
        D_scales = 1
        For I = 0 To 1
            Scales = D_width_max / Val(TabPage1.Controls("bb" & CStr(I)).Text)
            If D_scales > Scales Then D_scales = Scales
            Scales = D_height_max / Val(TabPage1.Controls("dd" & CStr(I)).Text)
            If D_scales > Scales Then D_scales = Scales
        Next I

        ' The surface is cleared first so the previous drawing does not stay under the new one; it
        ' is disposed at the end together with the pens.
        Dim the_Pict As Graphics = Pict1.CreateGraphics()
        the_Pict.Clear(Pict1.BackColor)

        ' X0, Y0 is the centre of the current section: horizontally the picture centre, vertically
        ' the centre of the upper half. Every shape below is placed relative to this point, and it
        ' moves down by half the picture height after each section.
        Pict_width2 = P_width
        Pict_height2 = P_hight / 2
        X0 = Pict_width2 / 2
        Y0 = Pict_height2 / 2

        Dim ss As Integer

        Dim Box_1 As Double

        ' Box_1 is the inset, 40 input units scaled to pixels, from the outline to the inner steel
        ' line; the grid lines and the bxn/byn, b2 and hj bars are all measured from this inner
        ' line, so changing it moves all of them together.
        Box_1 = 40 * D_scales
        Dim b_k_size As Integer
        ' Bar circle diameter for bk0: the first character of bk0 is skipped, and the number after
        ' it is enlarged by 1.3 and scaled. For a remainder of 25 at scale 0.333 this is 10.8,
        ' stored as 11. The same size serves both sections.
        b_k_size = Val(Mid(bk0.Text, 2)) * 1.3 * D_scales

        ' Outline in black, inner steel lines in blue, bar circles in red, steel shape outlines in
        ' 2-pixel red, and steel webs or centre lines in 1-pixel red. The pens are disposed after
        ' the loop.
        Pict1Pen = New Pen(Color.Black, 1)
        Steel_pen = New Pen(Color.Blue, 1)
        Steel_Pen_h = New Pen(Color.Red, 1)
        Hidden_Pen = New Pen(Color.Purple, 1)
        Pen_Main_Stell = New Pen(Color.Red, 2)
        pn_pen = New Pen(Color.Red, 1)
        col_strip_pen = New Pen(Color.YellowGreen, 1)
        hj_pen = New Pen(Color.Orange, 1)

        ' Section 0 is drawn in the upper half and section 1 in the lower half; control names are
        ' formed by appending the index, as in bb0 and bb1.
        For I = 0 To 1

            ' Both sizes are converted to pixels with the shared scale. A positive width with no
            ' depth selects the circular drawing; every other case, including zero width, takes
            ' the rectangular path.
            D_width = Val(TabPage1.Controls("bb" & CStr(I)).Text) * D_scales
            D_height = Val(TabPage1.Controls("dd" & CStr(I)).Text) * D_scales
            '
            '  円形柱のとき
            '
            If D_width > 0 And D_height <= 0 Then
                ' DrawEllipse takes the top-left corner and the size of the bounding box, so the
                ' corner is the centre less half the diameter, and radius carries the full
                ' diameter.
                xx = X0 - D_width / 2
                yy = Y0 - D_width / 2
                radius = D_width
                the_Pict.DrawEllipse(Pict1Pen, xx, yy, radius, radius)

                ' Inner steel circle, inset by Box_1 on every side, so its diameter shrinks by
                ' twice Box_1.
                xx = X0 - D_width / 2 + Box_1
                yy = Y0 - D_width / 2 + Box_1
                radius = D_width - Box_1 * 2
                the_Pict.DrawEllipse(Steel_pen, xx, yy, radius, radius)

                ' Bars are drawn only when bk0 holds more than its first character, that is, has a
                ' size after it.
                If Len(Trim(bk0.Text)) > 1 Then

                    Dim bol_kei_ctr0 As String

                    bol_kei_ctr0 = Mid(bk0.Text, 2)
                    ' ss is the number of bars spaced evenly round the ring; zero or blank draws
                    ' none.
                    ss = Val(Trim(TabPage1.Controls("bxn" & CStr(I)).Text))

                    If ss > 0 Then
                        Dim r_ang, r_pitch, dxx, dyy, r0 As Double
                        Dim d_xx, d_yy As Double
                        ' The angle step is a full turn divided by ss. Starting at one step rather
                        ' than zero, the last bar lands at a full turn, the same place as zero, so
                        ' the ring closes. With ss = 8 the bars sit every 0.785 rad. Screen y
                        ' grows downward, so a growing angle moves clockwise on screen.
                        r_pitch = 2 * 3.141592 / ss
                        r_ang = r_pitch
                        dxx = X0
                        dyy = Y0

                        ' Ring radius that keeps each bar inside the steel circle and touching it:
                        ' half the diameter, less Box_1, less half the bar size. With a 200-pixel
                        ' diameter, Box_1 of 13 and bars of 11, the centres lie 81.5 pixels out.
                        r0 = D_width * 0.5 - Box_1 - b_k_size / 2
                        For c = 0 To ss - 1
                            d_xx = Cos(r_ang) * r0
                            d_yy = Sin(r_ang) * r0
                            ' Polar offset from the centre, then half the bar size back to reach
                            ' the bounding-box corner.
                            xx = d_xx + dxx - b_k_size / 2
                            yy = d_yy + dyy - b_k_size / 2
                            the_Pict.DrawEllipse(Steel_Pen_h, xx, yy, b_k_size, b_k_size)
                            r_ang = r_ang + r_pitch

                        Next c
                    End If
                End If

            Else
                '
                '  短形柱の時
                '


                Dim pp(0) As Rectangle

                ' Rectangle centred on X0, Y0; DrawRectangles takes an array, hence the
                ' one-element pp.
                pp(0) = New Rectangle(X0 - D_width / 2, Y0 - D_height / 2, D_width, D_height)
                the_Pict.DrawRectangles(Pict1Pen, pp)

                Dim pn_xn, pn_yn As Integer
                Dim pn_pitx As Integer
                Dim pn_x_size, pn_y_size As Integer
                ' Grid line counts come from this section's hp_xn and hp_yn. When Combo_Bui
                ' contains "基礎" (InStr gives a non-zero position, read as True), they are replaced
                ' by pn_xn1 and pn_yn1 for both sections.
                pn_xn = Val(TabPage1.Controls("hp_xn" & CStr(I)).Text)
                pn_yn = Val(TabPage1.Controls("hp_yn" & CStr(I)).Text)

                If InStr(1, Combo_Bui.Text, "基礎") Then
                    pn_xn = Val(TabPage1.Controls("pn_xn" & CStr(1)).Text)
                    pn_yn = Val(TabPage1.Controls("pn_yn" & CStr(1)).Text)
                End If

                ' Horizontal inner lines: pn_xn of them, each spanning the inner width, from the
                ' top inner edge down to the bottom one. With n lines the gap is the inner height
                ' over n − 1, so an inner height of 174 and 4 lines give lines at 0, 58, 116 and
                ' 174 below the top. One line sits at the top only; zero draws none. The gap is an
                ' Integer, so rounding can shift the last line slightly.
                xx = X0 - D_width / 2 + Box_1
                yy = Y0 - D_height / 2 + Box_1
                pn_y_size = D_width - Box_1 * 2
                If pn_xn > 1 Then
                    pn_pitx = (D_height - Box_1 * 2) / (pn_xn - 1)
                Else
                    pn_pitx = D_height - Box_1 * 2
                End If
                For c = 1 To pn_xn
                    the_Pict.DrawLine(Steel_pen, xx, yy, xx + pn_y_size, yy)
                    yy = yy + pn_pitx
                Next c

                ' Vertical inner lines, built the same way across the inner width from pn_yn,
                ' starting at the left inner edge.
                xx = X0 - D_width / 2 + Box_1
                yy = Y0 - D_height / 2 + Box_1
                pn_x_size = D_height - Box_1 * 2
                If pn_yn > 1 Then
                    pn_pitx = (D_width - Box_1 * 2) / (pn_yn - 1)
                Else
                    pn_pitx = D_width - Box_1 * 2
                End If
                For c = 1 To pn_yn
                    the_Pict.DrawLine(Steel_pen, xx, yy, xx, yy + pn_x_size)
                    xx = xx + pn_pitx
                Next c

                ' Perimeter bars sized by bk0: bxn gives the count in the left and right columns,
                ' byn the count in the top and bottom rows. The columns and rows pass through the
                ' same corner positions, which is why ban counts the corners once.
                If Len(Trim(bk0.Text)) > 1 Then
                    Dim bol_kei_ctr0 As String
                    Dim box_bk As Integer
                    Dim bol_st_x As Integer
                    Dim bol_pit_y, bol_st_y As Integer
                    Dim bol_pit_z As Integer
                    bol_kei_ctr0 = Mid(bk0.Text, 2)
                    box_bk = Val(Trim(TabPage1.Controls("bxn" & CStr(I)).Text))

                    If box_bk > 0 Then

                        ' The left column sits against the left inner line. The right column's x
                        ' is the right inner line less the bar size, so the circle stays inside.
                        ' The vertical span left for the bars is the inner height less one bar.
                        bol_st_x = X0 - D_width / 2 + Box_1
                        bol_pit_z = X0 + D_width / 2 - Box_1 - b_k_size
                        bol_st_y = Y0 - D_height / 2 + Box_1
                        bol_pit_y = D_height - Box_1 * 2 - b_k_size

                        ' All but the last pair are stepped by the gap, then the last pair is
                        ' placed directly at the bottom so Integer rounding of the gap cannot push
                        ' it off. With an inner height of 174, bars of 11 and bxn = 4 the gap is
                        ' 163 / 3 = 54.3, stored as 54, giving rows at 0, 54, 108 and then 163.
                        ' With bxn = 1 the loop is empty and only the bottom pair is drawn.
                        If box_bk > 1 Then bol_pit_y = (D_height - Box_1 * 2 - b_k_size) / (box_bk - 1)
                        For c = 1 To box_bk - 1

                            the_Pict.DrawEllipse(Steel_Pen_h, bol_st_x, bol_st_y, b_k_size, b_k_size)
                            the_Pict.DrawEllipse(Steel_Pen_h, bol_pit_z, bol_st_y, b_k_size, b_k_size)
                            bol_st_y = bol_st_y + bol_pit_y
                        Next c

                        bol_st_y = Y0 + D_height / 2 - Box_1 - b_k_size
                        the_Pict.DrawEllipse(Steel_Pen_h, bol_st_x, bol_st_y, b_k_size, b_k_size)
                        the_Pict.DrawEllipse(Steel_Pen_h, bol_pit_z, bol_st_y, b_k_size, b_k_size)
                    End If

                    ' Top and bottom rows from byn, using the same last-bar placement along x;
                    ' here bol_pit_z holds the bottom row's y and bol_pit_y the x gap.
                    box_bk = Val(Trim(TabPage1.Controls("byn" & CStr(I)).Text))
                    If box_bk > 0 Then
                        bol_st_x = X0 - D_width / 2 + Box_1
                        bol_st_y = Y0 - D_height / 2 + Box_1
                        bol_pit_z = Y0 + D_height / 2 - Box_1 - b_k_size
                        bol_pit_y = D_width - Box_1 * 2 - b_k_size
                        If box_bk > 1 Then bol_pit_y = (D_width - Box_1 * 2 - b_k_size) / (box_bk - 1)
                        For c = 1 To box_bk - 1
                            the_Pict.DrawEllipse(Steel_Pen_h, bol_st_x, bol_st_y, b_k_size, b_k_size)
                            the_Pict.DrawEllipse(Steel_Pen_h, bol_st_x, bol_pit_z, b_k_size, b_k_size)
                            bol_st_x = bol_st_x + bol_pit_y
                        Next c
                        bol_st_x = X0 + D_width / 2 - Box_1 - b_k_size
                        the_Pict.DrawEllipse(Steel_Pen_h, bol_st_x, bol_st_y, b_k_size, b_k_size)
                        the_Pict.DrawEllipse(Steel_Pen_h, bol_st_x, bol_pit_z, b_k_size, b_k_size)
                    End If

                End If

                '中スキン

                'mid skin X strip1
                If Len(Trim(bk2.Text)) > 1 Then
                    Dim bol_kei_ctr0 As String
                    Dim cnt_bol_hl As Integer
                    Dim bol_pit_x, bol_st_x As Integer
                    Dim bol_pit_y, bol_st_y As Integer
                    Dim bol_pit_z As Integer
                    Dim bol_l_b As Integer

                    ' bk2 bars are 1.5 times the scaled number after bk2's first character. Their
                    ' counts b2xn and b2yn carry no section index, so both sections use the same
                    ' values.
                    bol_l_b = Val(Mid(bk2.Text, 2)) * 1.5 * D_scales
                    bol_kei_ctr0 = Mid(bk2.Text, 2)

                    cnt_bol_hl = Val(b2xn.Text)
                    If cnt_bol_hl > 0 Then
                        ' Bars are placed strictly between the corners: the span is split into
                        ' count + 1 equal gaps and the first bar starts one gap below the top.
                        ' With a span of 162 and two bars the gap is 54, so the bars sit at 54 and
                        ' 108 and neither end is used.
                        bol_pit_y = (D_height - Box_1 * 2 - bol_l_b) / (cnt_bol_hl + 1)
                        bol_st_x = X0 - D_width / 2 + Box_1
                        bol_pit_z = X0 + D_width / 2 - Box_1 - bol_l_b
                        bol_st_y = Y0 - D_height / 2 + Box_1 + bol_pit_y

                        For c = 1 To cnt_bol_hl
                            the_Pict.DrawEllipse(Steel_Pen_h, bol_st_x, bol_st_y, bol_l_b, bol_l_b)
                            the_Pict.DrawEllipse(Steel_Pen_h, bol_pit_z, bol_st_y, bol_l_b, bol_l_b)
                            bol_st_y = bol_st_y + bol_pit_y
                        Next c
                    End If

                    'mid skin y strip2
                    cnt_bol_hl = Val(b2yn.Text)
                    If cnt_bol_hl > 0 Then
                        ' Same spacing along the top and bottom rows, starting one gap in from the
                        ' left; bol_pit_z now holds the bottom row's y.
                        bol_pit_x = (D_width - Box_1 * 2 - bol_l_b) / (cnt_bol_hl + 1)
                        bol_st_x = X0 - D_width / 2 + Box_1 + bol_pit_x
                        bol_st_y = Y0 - D_height / 2 + Box_1
                        bol_pit_z = Y0 + D_height / 2 - Box_1 - bol_l_b
                        For c = 1 To cnt_bol_hl
                            the_Pict.DrawEllipse(Steel_Pen_h, bol_st_x, bol_st_y, bol_l_b, bol_l_b)
                            the_Pict.DrawEllipse(Steel_Pen_h, bol_st_x, bol_pit_z, bol_l_b, bol_l_b)
                            bol_st_x = bol_st_x + bol_pit_x
                        Next c

                    End If
                End If


                Dim Hk_I_loop As Short
                Dim Hk_L_B As Integer
                Dim Hk_bk_kei As String
                Dim Hk_bolts, Hk_Pitch_y As Integer
                Dim Hk_st_x, Hk_st_y As Integer
                Dim Hk_end_y As Integer

                ' 芯の鉄筋山部

                If Len(Trim(hjk.Text)) > 1 Then

                    ' hjk bars follow the bk2 pattern: the size is 1.5 times the scaled number
                    ' after hjk's first character, and hj_xn and hj_yn are shared by both
                    ' sections.
                    Hk_L_B = Val(Mid(hjk.Text, 2)) * 1.5 * D_scales
                    Hk_bk_kei = Mid(hjk.Text, 2)

                    Hk_bolts = Val(hj_xn.Text)
                    If Hk_bolts > 0 Then
                        ' Again count + 1 gaps with the first bar one gap from the top, so the
                        ' corners stay empty; Hk_end_y holds the right column's x in this part.
                        Hk_Pitch_y = (D_height - Box_1 * 2 - Hk_L_B) / (Hk_bolts + 1)
                        Hk_st_x = X0 - D_width / 2 + Box_1
                        Hk_end_y = X0 + D_width / 2 - Box_1 - Hk_L_B
                        Hk_st_y = Y0 - D_height / 2 + Box_1 + Hk_Pitch_y
                        For Hk_I_loop = 1 To Hk_bolts
                            the_Pict.DrawEllipse(Steel_Pen_h, Hk_st_x, Hk_st_y, Hk_L_B, Hk_L_B)
                            the_Pict.DrawEllipse(Steel_Pen_h, Hk_end_y, Hk_st_y, Hk_L_B, Hk_L_B)
                            Hk_st_y = Hk_st_y + Hk_Pitch_y
                        Next Hk_I_loop
                    End If

                    Hk_bolts = Val(hj_yn.Text)
                    If Hk_bolts > 0 Then
                        ' Top and bottom rows; Hk_Pitch_y is the x gap and Hk_end_y the bottom
                        ' row's y here.
                        Hk_Pitch_y = (D_width - Box_1 * 2 - Hk_L_B) / (Hk_bolts + 1)
                        Hk_st_x = X0 - D_width / 2 + Box_1 + Hk_Pitch_y
                        Hk_st_y = Y0 - D_height / 2 + Box_1
                        Hk_end_y = Y0 + D_height / 2 - Box_1 - Hk_L_B
                        For Hk_I_loop = 1 To Hk_bolts
                            the_Pict.DrawEllipse(Steel_Pen_h, Hk_st_x, Hk_st_y, Hk_L_B, Hk_L_B)
                            the_Pict.DrawEllipse(Steel_Pen_h, Hk_st_x, Hk_end_y, Hk_L_B, Hk_L_B)
                            Hk_st_x = Hk_st_x + Hk_Pitch_y
                        Next Hk_I_loop
                    End If
                End If

                If Len(Trim(snk.Text)) > 1 Then
                    Dim Sn_I_loop As Short
                    Dim Sn_L_B, Sn_bk_x, Sn_bk_y As Integer
                    Dim Sn_bk_kei As String
                    Dim Sn_bolts, Sn_Pitch_y As Integer
                    Dim Sn_st_x, Sn_st_y As Integer
                    Dim Sn_end_y As Integer

                    ' sn bars are placed from the outline rather than from Box_1: sn_kx and sn_ky
                    ' are the scaled distances from the outer edge to the bar centres, and half
                    ' the bar size is taken off each centre to get the ellipse corner.
                    Sn_L_B = Val(Mid(snk.Text, 2)) * 1.5 * D_scales
                    Sn_bk_x = Val(sn_kx.Text) * D_scales
                    Sn_bk_y = Val(sn_ky.Text) * D_scales
                    Sn_bk_kei = Mid(snk.Text, 2)

                    '_x
                    Sn_bolts = Val(sn_xn.Text)
                    If Sn_bolts > 0 Then
                        ' Left and right columns run from the top centre to the bottom centre
                        ' inclusive, with count − 1 gaps. A single bar is drawn only at the top,
                        ' so no gap is needed then. With D_height 200, sn_ky 30 and four bars the
                        ' gap is 140 / 3 = 46.7, stored as 47.
                        If Sn_bolts > 1 Then Sn_Pitch_y = (D_height - Sn_bk_y * 2) / (Sn_bolts - 1)
                        Sn_st_x = X0 - D_width / 2 + Sn_bk_x - Sn_L_B / 2
                        Sn_end_y = X0 + D_width / 2 - Sn_bk_x - Sn_L_B / 2
                        Sn_st_y = Y0 - D_height / 2 + Sn_bk_y - Sn_L_B / 2
                        For Sn_I_loop = 1 To Sn_bolts
                            the_Pict.DrawEllipse(Steel_Pen_h, Sn_st_x, Sn_st_y, Sn_L_B, Sn_L_B)
                            the_Pict.DrawEllipse(Steel_Pen_h, Sn_end_y, Sn_st_y, Sn_L_B, Sn_L_B)
                            Sn_st_y = Sn_st_y + Sn_Pitch_y
                        Next Sn_I_loop
                    End If

                    '_y
                    Sn_bolts = Val(sn_yn.Text)
                    If Sn_bolts > 0 Then
                        ' Top and bottom rows skip both ends, because the columns already drew the
                        ' corner bars: the first bar starts one gap in and the loop runs count − 2
                        ' times. With two or fewer bars nothing is added here.
                        If Sn_bolts > 1 Then Sn_Pitch_y = (D_width - Sn_bk_x * 2) / (Sn_bolts - 1)
                        Sn_st_x = X0 - D_width / 2 + Sn_bk_x - Sn_L_B / 2 + Sn_Pitch_y
                        Sn_st_y = Y0 - D_height / 2 + Sn_bk_y - Sn_L_B / 2
                        Sn_end_y = Y0 + D_height / 2 - Sn_bk_y - Sn_L_B / 2
                        For Sn_I_loop = 2 To Sn_bolts - 1
                            the_Pict.DrawEllipse(Steel_Pen_h, Sn_st_x, Sn_st_y, Sn_L_B, Sn_L_B)
                            the_Pict.DrawEllipse(Steel_Pen_h, Sn_st_x, Sn_end_y, Sn_L_B, Sn_L_B)
                            Sn_st_x = Sn_st_x + Sn_Pitch_y
                        Next Sn_I_loop
                    End If
                End If

            End If

            Dim koz_str As String
            Dim steel_koz_s() As String
            Dim top_x(), top_y() As Integer
            Dim set_data As String
            ' Steel shapes are centred on the section centre unless the SRC offsets below move
            ' them.
            xx = X0
            yy = Y0
            ' For "S" the steel is drawn at its own scale. The section scale is saved in
            ' Con_scales, and D_scales restarts at 1 and is lowered to fit every steel size in
            ' bzx0, bzx1, bzy0 and bzy1 into the usable box, so the steel can appear at a
            ' different size from the concrete outline.
            If Combo_Koz.Text = "S" Then
                koz_str = ""
                ReDim steel_koz_s(6)
                Con_scales = D_scales
                D_scales = 1

                For K = 0 To 1
                    'x向き鉄骨
                    Dim tzx As Control
                    tzx = TabPage3.Controls.Item("bzx" & CStr(K))
                    set_data = tzx.Text
                    ' Get_Steel_Element fills the shape code and the size array from the field's
                    ' text; element 0 is used as the width and element 1 as the depth. set_data is
                    ' written back to the control after the call, so any change made to it there
                    ' shows in the field.
                    Get_Steel_Element(set_data, koz_str, steel_koz_s)
                    tzx.Text = set_data
                    Scales = D_width_max / Val(steel_koz_s(0))
                    If D_scales > Scales Then D_scales = Scales
                    Scales = D_height_max / Val(steel_koz_s(1))
                    If D_scales > Scales Then D_scales = Scales
                Next K
                'y向き鉄骨
                For K = 0 To 1
                    Dim tzy As Control
                    tzy = TabPage3.Controls.Item("bzy" & CStr(K))
                    set_data = tzy.Text
                    Get_Steel_Element(set_data, koz_str, steel_koz_s)
                    tzy.Text = set_data

                    Scales = D_width_max / Val(steel_koz_s(0))
                    If D_scales > Scales Then D_scales = Scales
                    Scales = D_height_max / Val(steel_koz_s(1))
                    If D_scales > Scales Then D_scales = Scales
                Next K

                ' Six vertices: two for each flange line and two for the web or centre line.
                ReDim top_x(5), top_y(5)
                ' x-direction steel of this section, drawn with its flanges vertical. The field is
                ' parsed again because steel_koz_s and koz_str still hold the last bzy values from
                ' the scale loop.
                If TabPage3.Controls.Item("bzx" & CStr(I)).Text.Length > 0 Then
                    With TabPage3.Controls.Item("bzx" & CStr(I))
                        set_data = .Text
                        Get_Steel_Element(set_data, koz_str, steel_koz_s)
                        .Text = set_data
                    End With
                    Dim Disp_steel_Dia, Disp_Steel_Width As Integer
                    Dim Disp_half_dia, Disp_half_width As Integer
                    ' Depth (element 1) and width (element 0) in pixels at the steel-only scale;
                    ' for width 200, depth 400 and scale 0.4 they are 80 and 160.
                    Disp_steel_Dia = CDbl(steel_koz_s(1)) * D_scales
                    Disp_Steel_Width = CDbl(steel_koz_s(0)) * D_scales
                    Disp_half_dia = Disp_steel_Dia / 2
                    Disp_half_width = Disp_Steel_Width / 2

                    Select Case koz_str
                        ' Two vertical flange lines at the centre ± half the width, each the full
                        ' depth long, joined by a web line across the width at the centre height.
                        ' With the numbers above, the flanges stand at x ± 40 from y − 80 to y +
                        ' 80.
                        Case "H-", "BH-", "I-"
                            '
                            '  h-
                            '
                            top_x(0) = xx - (Disp_Steel_Width / 2)
                            top_y(0) = yy - (Disp_steel_Dia / 2)
                            top_x(1) = top_x(0)
                            top_y(1) = top_y(0) + Disp_steel_Dia
                            top_x(2) = xx + (Disp_Steel_Width / 2)
                            top_y(2) = top_y(0)
                            top_x(3) = top_x(2)
                            top_y(3) = top_y(1)
                            top_x(4) = top_x(0)
                            top_y(4) = yy
                            top_x(5) = top_x(2)
                            top_y(5) = top_y(4)

                            the_Pict.DrawLine(Pen_Main_Stell, top_x(0), top_y(0), top_x(1), top_y(1))
                            the_Pict.DrawLine(Pen_Main_Stell, top_x(2), top_y(2), top_x(3), top_y(3))
                            the_Pict.DrawLine(pn_pen, top_x(4), top_y(4), top_x(5), top_y(5))

                        ' Channel: both vertical lines run only from the top down to the centre
                        ' height and are joined across the top, giving a shape open downward.
                        Case "[-"
                            '
                            '  [-
                            top_x(0) = xx - (Disp_Steel_Width / 2)
                            top_y(0) = yy - (Disp_steel_Dia / 2)
                            top_x(1) = top_x(0)
                            top_y(1) = top_y(0) + (Disp_steel_Dia / 2)
                            top_x(2) = xx + (Disp_Steel_Width / 2)
                            top_y(2) = top_y(0)
                            top_x(3) = top_x(2)
                            top_y(3) = top_y(1)
                            the_Pict.DrawLine(Pen_Main_Stell, top_x(0), top_y(0), top_x(1), top_y(1))
                            the_Pict.DrawLine(Pen_Main_Stell, top_x(2), top_y(2), top_x(3), top_y(3))
                            the_Pict.DrawLine(pn_pen, top_x(0), top_y(0), top_x(2), top_y(2))

                        ' Tee: one full-depth vertical line on the right, with the stem running
                        ' from the left edge to it at the centre height.
                        Case "CT-", "BT-"
                            '
                            '  CT-
                            top_x(0) = xx + (Disp_Steel_Width / 2)
                            top_y(0) = yy - (Disp_steel_Dia / 2)
                            top_x(1) = top_x(0)
                            top_y(1) = top_y(0) + Disp_steel_Dia
                            top_x(2) = xx - (Disp_Steel_Width / 2)
                            top_y(2) = yy
                            top_x(3) = top_x(0)
                            top_y(3) = top_y(2)
                            the_Pict.DrawLine(Pen_Main_Stell, top_x(0), top_y(0), top_x(1), top_y(1))
                            the_Pict.DrawLine(pn_pen, top_x(2), top_y(2), top_x(3), top_y(3))

                        ' The rectangle's horizontal size is the depth value and its vertical size
                        ' the width value, centred on the section.
                        Case "□-"
                            '
                            '   角型鉄骨▲▲
                            Dim pps(0) As Rectangle

                            pps(0) = New Rectangle(xx - Disp_steel_Dia / 2, yy - Disp_Steel_Width / 2, Disp_steel_Dia, Disp_Steel_Width)
                            the_Pict.DrawRectangles(Pen_Main_Stell, pps)
                        ' Round steel: a circle whose diameter is the width value.
                        Case "○-"
                            '
                            '  ○-
                            the_Pict.DrawEllipse(Pen_Main_Stell, xx - Disp_half_width, yy - Disp_half_width, Disp_Steel_Width, Disp_Steel_Width)

                    End Select
                End If

                ' y-direction steel, the same shapes turned a quarter turn so the flanges lie
                ' horizontal. Both members share the section centre, so filling bzx and bzy gives
                ' a cross.
                If TabPage3.Controls.Item("bzy" & CStr(I)).Text.Length > 0 Then

                    With TabPage3.Controls.Item("bzy" & CStr(I))
                        set_data = .Text
                        Get_Steel_Element(set_data, koz_str, steel_koz_s)
                        .Text = set_data
                    End With

                    Dim Disp_steel_Dia, Disp_Steel_Width As Integer
                    Dim Disp_half_dia, Disp_half_width As Integer
                    Disp_steel_Dia = CDbl(steel_koz_s(1)) * D_scales
                    Disp_Steel_Width = CDbl(steel_koz_s(0)) * D_scales
                    Disp_half_dia = Disp_steel_Dia / 2
                    Disp_half_width = Disp_Steel_Width / 2

                    Select Case koz_str
                        ' Flanges are horizontal lines of the depth's length at the centre ± half
                        ' the width; the web is vertical at the centre x.
                        Case "H-", "BH-", "I-"
                            '
                            '  h-
                            '
                            top_x(0) = xx - (Disp_steel_Dia / 2)
                            top_y(0) = yy - (Disp_Steel_Width / 2)

                            top_x(1) = xx + (Disp_steel_Dia / 2)
                            top_y(1) = top_y(0)

                            top_x(2) = top_x(0)
                            top_y(2) = top_y(0) + Disp_Steel_Width

                            top_x(3) = top_x(1)
                            top_y(3) = top_y(2)
                            top_x(4) = xx
                            top_y(4) = top_y(0)
                            top_x(5) = top_x(4)
                            top_y(5) = top_y(2)

                            the_Pict.DrawLine(Pen_Main_Stell, top_x(0), top_y(0), top_x(1), top_y(1))
                            the_Pict.DrawLine(Pen_Main_Stell, top_x(2), top_y(2), top_x(3), top_y(3))
                            the_Pict.DrawLine(pn_pen, top_x(4), top_y(4), top_x(5), top_y(5))

                        ' Channel turned: full-length top and bottom lines joined by the left
                        ' side, so it opens to the right.
                        Case "[-"
                            '
                            '  [-
                            top_x(0) = xx - (Disp_steel_Dia / 2)
                            top_y(0) = yy - (Disp_Steel_Width / 2)
                            top_x(1) = top_x(0) + Disp_steel_Dia
                            top_y(1) = top_y(0)
                            top_x(2) = top_x(0)
                            top_y(2) = top_y(0) + Disp_Steel_Width
                            top_x(3) = top_x(1)
                            top_y(3) = top_y(2)
                            the_Pict.DrawLine(Pen_Main_Stell, top_x(0), top_y(0), top_x(1), top_y(1))
                            the_Pict.DrawLine(Pen_Main_Stell, top_x(2), top_y(2), top_x(3), top_y(3))
                            the_Pict.DrawLine(pn_pen, top_x(0), top_y(0), top_x(2), top_y(2))

                        ' Tee turned: a horizontal flange along the top and a stem dropping the
                        ' full width from its middle.
                        Case "CT-", "BT-"
                            '
                            '  CT-
                            top_x(0) = xx - (Disp_steel_Dia / 2)
                            top_y(0) = yy - (Disp_Steel_Width / 2)
                            top_x(1) = top_x(0) + Disp_steel_Dia
                            top_y(1) = top_y(0)

                            top_x(2) = xx
                            top_y(2) = top_y(0)
                            top_x(3) = top_x(2)
                            top_y(3) = top_y(2) + Disp_Steel_Width

                            the_Pict.DrawLine(Pen_Main_Stell, top_x(0), top_y(0), top_x(1), top_y(1))
                            the_Pict.DrawLine(pn_pen, top_x(2), top_y(2), top_x(3), top_y(3))

                        Case "□-"
                            '
                            '   角型鉄骨▲▲
                            Dim pps(0) As Rectangle
                            pps(0) = New Rectangle(xx - Disp_steel_Dia / 2, yy - Disp_Steel_Width / 2, Disp_steel_Dia, Disp_Steel_Width)
                            the_Pict.DrawRectangles(Pen_Main_Stell, pps)
                        Case "○-"
                            '
                            '  ○-
                            the_Pict.DrawEllipse(Pen_Main_Stell, xx - Disp_half_width, yy - Disp_half_width, Disp_Steel_Width, Disp_Steel_Width)

                    End Select
                End If
                ' The section scale has to be restored before the next pass, since D_width and
                ' D_height of the lower section are computed from D_scales.
                D_scales = Con_scales

            ElseIf Combo_Koz.Text = "SRC" Then
                '
                '   SRC
                '
                Dim t_cp(3) As Integer
                Dim t_cp2(3) As Integer
                Dim cp_typ, zx_type As String
                cp_typ = ""
                zx_type = ""
                Dim res_data(6) As String
                Dim cp_x_pos, cp_y_pos, ss_x_pos, ss_y_pos As Integer
                Dim pict_x, pict_y As Integer
                Dim pict_steel_12_xx, pict_steel_12_yy As Integer
                ' For SRC the steel is drawn at the section scale, so it lines up with the
                ' outline. Positions start at the section centre; cvx/cvy give ss_x_pos and
                ' ss_y_pos and snx/sny give cp_x_pos and cp_y_pos, all scaled to pixels.
                pict_x = X0
                pict_y = Y0
                pict_steel_12_yy = Y0
                ss_x_pos = Val(TabPage3.Controls.Item("cvx" & CStr(I)).Text) * D_scales
                ss_y_pos = Val(TabPage3.Controls.Item("cvy" & CStr(I)).Text) * D_scales
                cp_x_pos = Val(TabPage3.Controls.Item("snx" & CStr(I)).Text) * D_scales
                cp_y_pos = Val(TabPage3.Controls.Item("sny" & CStr(I)).Text) * D_scales

                Dim temp_ss_w As Integer
                Dim temp_ss_h As Integer
                Dim temp_cp_w As Integer
                Dim temp_cp_h As Integer
                ' Sizes stay zero when a field is blank, so shapes that use them are drawn with
                ' zero extent in that direction.
                temp_ss_w = 0
                temp_ss_h = 0
                temp_cp_w = 0
                temp_cp_h = 0

                ' The bzx field gives the shape code cp_typ, which chooses the drawing below, and
                ' the sizes temp_cp_w from element 1 and temp_cp_h from element 0.
                If Len(Trim(TabPage3.Controls.Item("bzx" & CStr(I)).Text)) > 0 Then

                    With TabPage3.Controls.Item("bzx" & CStr(I))
                        set_data = .Text
                        Get_Steel_Element(set_data, cp_typ, res_data)
                        .Text = set_data
                    End With

                    temp_cp_w = CDbl(res_data(1)) * D_scales
                    temp_cp_h = CDbl(res_data(0)) * D_scales

                End If

                ' The bzy field gives the sizes temp_ss_w (element 1) and temp_ss_h (element 0)
                ' used for the y-direction member.
                If Len(Trim(TabPage3.Controls.Item("bzy" & CStr(I)).Text)) > 0 Then

                    With TabPage3.Controls.Item("bzy" & CStr(I))
                        set_data = .Text
                        Get_Steel_Element(set_data, zx_type, res_data)
                        .Text = set_data
                    End With
                    temp_ss_w = CDbl(res_data(1)) * D_scales
                    temp_ss_h = CDbl(res_data(0)) * D_scales
                End If
                ' Offset rule used in every branch: a positive x offset is measured right from the
                ' left edge, a negative one left from the right edge; a positive y offset is
                ' measured up from the bottom edge, a negative one down from the top edge; zero
                ' keeps the centre. With D_height 200 and Y0 100, cp_y_pos 30 gives y 170 and −30
                ' gives y 30.
                If cp_typ = "□-" Then
                    If cp_x_pos > 0 Then
                        pict_x = X0 - D_width / 2 + cp_x_pos
                    Else
                        If cp_x_pos < 0 Then
                            pict_x = X0 + D_width / 2 + cp_x_pos
                        End If
                    End If

                    If cp_y_pos > 0 Then
                        pict_y = Y0 + D_height / 2 - cp_y_pos
                    Else
                        If cp_y_pos < 0 Then
                            pict_y = Y0 - D_height / 2 - cp_y_pos
                        End If
                    End If

                    Dim pp(0) As Rectangle
                    ' Box steel: a rectangle centred on the offset point, temp_cp_w wide and
                    ' temp_cp_h tall.
                    pp(0) = New Rectangle(pict_x - temp_cp_w / 2, pict_y - temp_cp_h / 2, temp_cp_w, temp_cp_h)
                    the_Pict.DrawRectangles(Pen_Main_Stell, pp)
                Else
                    '
                    '   ○-
                    '
                    If cp_typ = "○-" Then
                        ' Round steel: the bounding-box corner is computed directly, so half the
                        ' diameter temp_cp_h is taken off each coordinate in every case.
                        pict_x = X0 - temp_cp_h / 2
                        pict_y = Y0 - temp_cp_h / 2

                        If cp_x_pos > 0 Then
                            pict_x = X0 - D_width / 2 + cp_x_pos - temp_cp_h / 2
                        Else
                            If cp_x_pos < 0 Then
                                pict_x = X0 + D_width / 2 + cp_x_pos - temp_cp_h / 2
                            End If
                        End If

                        If cp_y_pos > 0 Then
                            pict_y = Y0 + D_height / 2 - cp_y_pos - temp_cp_h / 2
                        Else
                            If cp_y_pos < 0 Then
                                pict_y = Y0 - D_height / 2 - cp_y_pos - temp_cp_h / 2
                            End If
                        End If

                        the_Pict.DrawEllipse(Pen_Main_Stell, pict_x, pict_y, temp_cp_h, temp_cp_h)
                    Else
                        ' With no arrangement chosen in Combo_src_typ, a filled bzy draws a single
                        ' y-direction member; bzy is tested before bzx, so with both filled only
                        ' this member appears.
                        If Len(Trim(Combo_src_typ.Text)) <= 0 And _
                            Len(Trim(TabPage3.Controls.Item("bzy" & CStr(I)).Text)) > 0 Then
                            '
                            '   h--
                            '
                            '    |
                            If cp_y_pos > 0 Then
                                ' The member's x comes from cp_y_pos, using the x rule from the
                                ' edges.
                                pict_x = X0 - D_width / 2 + cp_y_pos
                            Else
                                If cp_y_pos < 0 Then
                                    pict_x = X0 + D_width / 2 + cp_y_pos
                                End If
                            End If

                            ' pict_steel_12_yy is the lower flange line, and the upper one lies
                            ' temp_ss_h above it. A positive offset puts the lower flange that far
                            ' above the bottom edge; a negative one puts the upper flange that far
                            ' below the top edge, hence the added temp_ss_h; zero centres the
                            ' member. With D_height 200, Y0 100 and temp_ss_h 60, an offset of −20
                            ' gives 0 + 20 + 60 = 80, so the flanges sit at 20 and 80.
                            If ss_y_pos > 0 Then
                                pict_steel_12_yy = Y0 + D_height / 2 - ss_y_pos
                            Else
                                If ss_y_pos < 0 Then
                                    pict_steel_12_yy = Y0 - D_height / 2 - ss_y_pos + temp_ss_h
                                Else
                                    pict_steel_12_yy = Y0 + temp_ss_h / 2
                                End If
                            End If

                            t_cp(0) = pict_x - temp_ss_w / 2
                            t_cp(1) = t_cp(0) + temp_ss_w
                            t_cp(2) = pict_x + temp_cp_h

                            t_cp2(0) = pict_steel_12_yy - temp_ss_h
                            t_cp2(1) = pict_y - temp_cp_w / 2
                            t_cp2(2) = t_cp2(1) + temp_cp_w
                            t_cp2(3) = pict_steel_12_yy

                            ' Two horizontal flanges temp_ss_w wide centred on pict_x, with the
                            ' web line between them at pict_x.
                            the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(0), t_cp(1), t_cp2(0))
                            the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(3), t_cp(1), t_cp2(3))
                            the_Pict.DrawLine(pn_pen, pict_x, t_cp2(0), pict_x, t_cp2(3))
                        Else
                            ' Otherwise a filled bzx draws a single x-direction member with
                            ' vertical flanges.
                            If Len(Trim(Combo_src_typ.Text)) <= 0 And _
                                Len(Trim(TabPage3.Controls.Item("bzx" & CStr(I)).Text)) > 0 Then
                                '
                                '   H[
                                '
                                If cp_x_pos > 0 Then
                                    pict_y = Y0 + D_height / 2 - cp_x_pos
                                Else
                                    If cp_x_pos < 0 Then
                                        pict_y = Y0 - D_height / 2 - cp_x_pos
                                    End If
                                End If
                                ' pict_steel_12_xx is the left flange, and the right one lies
                                ' temp_cp_h further right. A negative offset puts the right flange
                                ' that far inside the right edge, hence the subtracted temp_cp_h;
                                ' zero centres the member.
                                If ss_x_pos > 0 Then
                                    pict_steel_12_xx = X0 - D_width / 2 + ss_x_pos
                                Else
                                    If ss_x_pos < 0 Then
                                        pict_steel_12_xx = X0 + D_width / 2 + ss_x_pos - temp_cp_h
                                    Else
                                        pict_steel_12_xx = X0 - temp_cp_h / 2
                                    End If
                                End If

                                t_cp(0) = pict_steel_12_xx
                                t_cp(1) = pict_x - temp_ss_w / 2
                                t_cp(2) = pict_x + temp_ss_w / 2
                                t_cp(3) = pict_steel_12_xx + temp_cp_h
                                t_cp2(0) = pict_y - temp_ss_h
                                t_cp2(1) = pict_y - temp_cp_w / 2
                                t_cp2(2) = t_cp2(1) + temp_cp_w
                                ' Vertical flanges temp_cp_w long centred on pict_y, joined by a
                                ' horizontal web at pict_y.
                                the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(1), t_cp(0), t_cp2(2))
                                the_Pict.DrawLine(Pen_Main_Stell, t_cp(3), t_cp2(1), t_cp(3), t_cp2(2))
                                the_Pict.DrawLine(pn_pen, t_cp(0), pict_y, t_cp(3), pict_y)

                            Else
                                ' y-direction member as in the single case, plus a branch to the
                                ' right: a vertical flange temp_cp_h right of pict_x at height
                                ' pict_y, joined to the main web by a horizontal line.
                                If Combo_src_typ.Text = "┣" Then
                                    '
                                    '  ┣
                                    '
                                    If cp_y_pos > 0 Then
                                        pict_x = X0 - D_width / 2 + cp_y_pos
                                    Else
                                        If cp_y_pos < 0 Then
                                            pict_x = X0 + D_width / 2 + cp_y_pos
                                        End If
                                    End If

                                    If cp_x_pos > 0 Then
                                        pict_y = Y0 + D_height / 2 - cp_x_pos
                                    Else
                                        If cp_x_pos < 0 Then
                                            pict_y = Y0 - D_height / 2 - cp_x_pos
                                        End If
                                    End If

                                    If ss_y_pos > 0 Then
                                        pict_steel_12_yy = Y0 + D_height / 2 - ss_y_pos
                                    Else
                                        If ss_y_pos < 0 Then
                                            pict_steel_12_yy = Y0 - D_height / 2 - ss_y_pos + temp_ss_h
                                        Else
                                            pict_steel_12_yy = Y0 + temp_ss_h / 2
                                        End If
                                    End If

                                    t_cp(0) = pict_x - temp_ss_w / 2
                                    t_cp(1) = t_cp(0) + temp_ss_w
                                    t_cp(2) = pict_x + temp_cp_h

                                    t_cp2(0) = pict_steel_12_yy - temp_ss_h
                                    t_cp2(1) = pict_y - temp_cp_w / 2
                                    t_cp2(2) = t_cp2(1) + temp_cp_w
                                    t_cp2(3) = pict_steel_12_yy

                                    the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(0), t_cp(1), t_cp2(0))
                                    the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(3), t_cp(1), t_cp2(3))
                                    the_Pict.DrawLine(pn_pen, pict_x, t_cp2(0), pict_x, t_cp2(3))

                                    the_Pict.DrawLine(Pen_Main_Stell, t_cp(2), t_cp2(1), t_cp(2), t_cp2(2))
                                    the_Pict.DrawLine(pn_pen, pict_x, pict_y, t_cp(2), pict_y)
                                Else
                                    ' Mirror of the previous case: the branch flange stands
                                    ' temp_cp_h left of pict_x.
                                    If Combo_src_typ.Text = "┫" Then
                                        If cp_y_pos > 0 Then
                                            pict_x = X0 - D_width / 2 + cp_y_pos
                                        Else
                                            If cp_y_pos < 0 Then
                                                pict_x = X0 + D_width / 2 + cp_y_pos
                                            End If
                                        End If
                                        If cp_x_pos > 0 Then
                                            pict_y = Y0 + D_height / 2 - cp_x_pos
                                        Else
                                            If cp_x_pos < 0 Then
                                                pict_y = Y0 - D_height / 2 - cp_x_pos
                                            End If
                                        End If

                                        If ss_y_pos > 0 Then
                                            pict_steel_12_yy = Y0 + D_height / 2 - ss_y_pos
                                        Else
                                            If ss_y_pos < 0 Then
                                                pict_steel_12_yy = Y0 - D_height / 2 - ss_y_pos + temp_ss_h
                                            Else
                                                pict_steel_12_yy = Y0 + temp_ss_h / 2
                                            End If
                                        End If

                                        t_cp(0) = pict_x - temp_cp_h
                                        t_cp(1) = pict_x - temp_ss_w / 2
                                        t_cp(2) = pict_x + temp_ss_w / 2

                                        t_cp2(0) = pict_steel_12_yy - temp_ss_h
                                        t_cp2(1) = pict_y - temp_cp_w / 2
                                        t_cp2(2) = t_cp2(1) + temp_cp_w
                                        t_cp2(3) = pict_steel_12_yy

                                        the_Pict.DrawLine(Pen_Main_Stell, t_cp(1), t_cp2(0), t_cp(2), t_cp2(0))
                                        the_Pict.DrawLine(Pen_Main_Stell, t_cp(1), t_cp2(3), t_cp(2), t_cp2(3))
                                        the_Pict.DrawLine(pn_pen, pict_x, t_cp2(0), pict_x, t_cp2(3))

                                        the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(1), t_cp(0), t_cp2(2))
                                        the_Pict.DrawLine(pn_pen, pict_x, pict_y, t_cp(0), pict_y)

                                    Else
                                        ' Full x-direction member as in the single case, plus a
                                        ' branch upward: a horizontal flange temp_ss_h above
                                        ' pict_y, centred on pict_x, joined to the x web by a
                                        ' vertical line.
                                        If Combo_src_typ.Text = "┻" Then
                                            If cp_x_pos > 0 Then
                                                pict_y = Y0 + D_height / 2 - cp_x_pos
                                            Else
                                                If cp_x_pos < 0 Then
                                                    pict_y = Y0 - D_height / 2 - cp_x_pos
                                                End If
                                            End If
                                            If cp_y_pos > 0 Then
                                                pict_x = X0 - D_width / 2 + cp_y_pos
                                            Else
                                                If cp_y_pos < 0 Then
                                                    pict_x = X0 + D_width / 2 + cp_y_pos
                                                End If
                                            End If
                                            If ss_x_pos > 0 Then
                                                pict_steel_12_xx = X0 - D_width / 2 + ss_x_pos
                                            Else
                                                If ss_x_pos < 0 Then
                                                    pict_steel_12_xx = X0 + D_width / 2 + ss_x_pos - temp_cp_h
                                                Else
                                                    pict_steel_12_xx = X0 - temp_cp_h / 2
                                                End If
                                            End If
                                            '
                                            ' X kitamono
                                            '
                                            t_cp(0) = pict_steel_12_xx
                                            t_cp(1) = pict_x - temp_ss_w / 2
                                            t_cp(2) = pict_x + temp_ss_w / 2
                                            t_cp(3) = pict_steel_12_xx + temp_cp_h

                                            '
                                            ' key
                                            '
                                            t_cp2(0) = pict_y - temp_ss_h
                                            t_cp2(1) = pict_y - temp_cp_w / 2
                                            t_cp2(2) = t_cp2(1) + temp_cp_w

                                            the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(1), t_cp(0), t_cp2(2))
                                            the_Pict.DrawLine(Pen_Main_Stell, t_cp(3), t_cp2(1), t_cp(3), t_cp2(2))
                                            the_Pict.DrawLine(pn_pen, t_cp(0), pict_y, t_cp(3), pict_y)

                                            the_Pict.DrawLine(Pen_Main_Stell, t_cp(1), t_cp2(0), t_cp(2), t_cp2(0))
                                            the_Pict.DrawLine(pn_pen, pict_x, t_cp2(0), pict_x, pict_y)
                                        Else
                                            ' As the previous case with the branch pointing down:
                                            ' the flange lies temp_ss_h below pict_y.
                                            If Combo_src_typ.Text = "┳" Then
                                                If cp_x_pos > 0 Then
                                                    pict_y = Y0 + D_height / 2 - cp_x_pos
                                                Else
                                                    If cp_x_pos < 0 Then
                                                        pict_y = Y0 - D_height / 2 - cp_x_pos
                                                    End If
                                                End If
                                                If cp_y_pos > 0 Then
                                                    pict_x = X0 - D_width / 2 + cp_y_pos
                                                Else
                                                    If cp_y_pos < 0 Then
                                                        pict_x = X0 + D_width / 2 + cp_y_pos
                                                    End If
                                                End If
                                                If ss_x_pos > 0 Then
                                                    pict_steel_12_xx = X0 - D_width / 2 + ss_x_pos
                                                Else
                                                    If ss_x_pos < 0 Then
                                                        pict_steel_12_xx = X0 + D_width / 2 + ss_x_pos - temp_cp_h
                                                    Else
                                                        pict_steel_12_xx = X0 - temp_cp_h / 2
                                                    End If
                                                End If
                                                '
                                                ' X kitamono
                                                '
                                                t_cp(0) = pict_steel_12_xx
                                                t_cp(1) = pict_x - temp_ss_w / 2
                                                t_cp(2) = pict_x + temp_ss_w / 2
                                                t_cp(3) = pict_steel_12_xx + temp_cp_h

                                                '
                                                ' key
                                                '
                                                t_cp2(0) = pict_y - temp_cp_w / 2
                                                t_cp2(1) = pict_y + temp_cp_w / 2
                                                t_cp2(2) = pict_y + temp_ss_h

                                                the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(0), t_cp(0), t_cp2(1))
                                                the_Pict.DrawLine(Pen_Main_Stell, t_cp(3), t_cp2(0), t_cp(3), t_cp2(1))
                                                the_Pict.DrawLine(pn_pen, t_cp(0), pict_y, t_cp(3), pict_y)

                                                the_Pict.DrawLine(Pen_Main_Stell, t_cp(1), t_cp2(2), t_cp(2), t_cp2(2))
                                                the_Pict.DrawLine(pn_pen, pict_x, pict_y, pict_x, t_cp2(2))

                                            Else
                                                ' Both members are drawn whole and placed
                                                ' independently, the x member from cp_x_pos and
                                                ' ss_x_pos and the y member from cp_y_pos and
                                                ' ss_y_pos, so they cross wherever those offsets put
                                                ' them. Any other non-blank arrangement text draws
                                                ' no steel.
                                                If Combo_src_typ.Text = "╋" Then
                                                    '
                                                    '  ╋
                                                    '
                                                    If cp_x_pos > 0 Then
                                                        pict_y = Y0 + D_height / 2 - cp_x_pos
                                                    Else
                                                        If cp_x_pos < 0 Then
                                                            pict_y = Y0 - D_height / 2 - cp_x_pos
                                                        End If
                                                    End If

                                                    If ss_x_pos > 0 Then
                                                        pict_steel_12_xx = X0 - D_width / 2 + ss_x_pos
                                                    Else
                                                        If ss_x_pos < 0 Then
                                                            pict_steel_12_xx = X0 + D_width / 2 + ss_x_pos - temp_cp_h
                                                        Else
                                                            pict_steel_12_xx = X0 - temp_cp_h / 2
                                                        End If
                                                    End If

                                                    t_cp(0) = pict_steel_12_xx
                                                    t_cp(1) = pict_steel_12_xx + temp_cp_h
                                                    t_cp2(0) = pict_y - temp_cp_w / 2
                                                    t_cp2(1) = pict_y + temp_cp_w / 2
                                                    the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(0), t_cp(0), t_cp2(1))
                                                    the_Pict.DrawLine(Pen_Main_Stell, t_cp(1), t_cp2(0), t_cp(1), t_cp2(1))
                                                    the_Pict.DrawLine(pn_pen, t_cp(0), pict_y, t_cp(1), pict_y)

                                                    If cp_y_pos > 0 Then
                                                        pict_x = X0 - D_width / 2 + cp_y_pos
                                                    Else
                                                        If cp_y_pos < 0 Then
                                                            pict_x = X0 + D_width / 2 + cp_y_pos
                                                        End If
                                                    End If

                                                    If ss_y_pos > 0 Then
                                                        pict_steel_12_yy = Y0 + D_height / 2 - ss_y_pos
                                                    Else
                                                        If ss_y_pos < 0 Then
                                                            pict_steel_12_yy = Y0 - D_height / 2 - ss_y_pos + temp_ss_h
                                                        Else
                                                            pict_steel_12_yy = Y0 + temp_ss_h / 2
                                                        End If
                                                    End If

                                                    t_cp(0) = pict_x - temp_ss_w / 2
                                                    t_cp(1) = pict_x + temp_ss_w / 2

                                                    t_cp2(0) = pict_steel_12_yy
                                                    t_cp2(1) = pict_steel_12_yy - temp_ss_h
                                                    the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(0), t_cp(1), t_cp2(0))
                                                    the_Pict.DrawLine(Pen_Main_Stell, t_cp(0), t_cp2(1), t_cp(1), t_cp2(1))
                                                    the_Pict.DrawLine(pn_pen, pict_x, t_cp2(0), pict_x, t_cp2(1))

                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If


                    End If
                End If
            End If
            ' Moves the centre down half the picture height for the next section.
            Y0 = Y0 + Pict_height2
        Next I
        ' The pens and the Graphics from CreateGraphics hold GDI+ resources, so they are released
        ' here at the end of each call.
        Pict1Pen.Dispose()
        Steel_pen.Dispose()
        Steel_Pen_h.Dispose()
        Hidden_Pen.Dispose()
        Pen_Main_Stell.Dispose()
        pn_pen.Dispose()
        col_strip_pen.Dispose()
        hj_pen.Dispose()
        the_Pict.Dispose()
    End Sub

End Class
