''' <summary>
''' Turns a code string and a numeric thickness string into one value: a sum of areas, built from
''' trig and tapered-strip formulas, divided by 21.78 and passed through Trim_Keta with 2.
''' Calc_you_kei is the only public entry. It parses the thickness, sets the module fields H and Pi,
''' and dispatches on the code to one private Calc_* routine, which writes its result back through
''' the ByRef k argument. Every Calc_* routine reads H or Pi or both from the module fields and
''' never sets them. They are only correct when reached through Calc_you_kei, which sets both fields
''' before the Select Case. Most Calc_* routines split the thickness into bands, and each band has
''' its own geometry constants.
''' </summary>
Module Module_Yousetu_Add
    ''' <summary>
    ''' Height term used by the Calc_* area formulas. Calc_you_kei picks it from the thickness band
    ''' before dispatching, and it keeps the last call's value between calls.
    ''' </summary>
    Dim H As Double
    ''' <summary>
    ''' Shared by every Calc_* routine for degree-to-radian conversion and circle-segment areas. It
    ''' stays zero until Calc_you_kei has run once.
    ''' </summary>
    Dim Pi As Double

    Public Sub Calc_you_kei(ByRef In_kg As String, _
                            ByRef In_pl As String, _
                            ByRef Out_ke As Double, _
                            ByRef Out_tp As String, _
                            ByRef err_mes As String)


        Dim tmppl As Double
        Dim tmp_ke As Double

        ' Clear all outputs first so callers never see values left over from an earlier call, even
        ' when the routine exits early below.
        Out_ke = 0
        err_mes = ""
        Out_tp = ""

        ' Val reads only the leading numeric part of the string. Text such as "abc" becomes 0 and
        ' is rejected by the <= 0 test two lines down, and "12mm" becomes 12.
        tmppl = Val(In_pl)
        ' An empty or all-blank code, or a zero or negative thickness, returns silently with
        ' Out_ke = 0 and no error message.
        If Len(Trim(In_kg)) <= 0 Then Exit Sub
        If Len(Trim(tmppl)) <= 0 Then Exit Sub
        If Val(tmppl) <= 0.0 Then Exit Sub

        ' The band of the thickness sets H, the value shared with the Calc_* routines. For
        ' example, 10 falls in (4, 12] and gives H = 2, while 25 gives H = 4.
        If tmppl <= 4.0 Then
            H = 1.0
        ElseIf tmppl > 4.0 And tmppl <= 12.0 Then
            H = 2.0
        ElseIf tmppl > 12.0 And tmppl <= 20.0 Then
            H = 3.0
        ElseIf tmppl > 20.0 Then
            H = 4.0
        Else
            err_mes = "余盛H不適合"
            Exit Sub
        End If

        ' Pi must be assigned before any Calc_* call, because those routines read the module field
        ' rather than a local.
        Pi = 3.14159265358979
        tmp_ke = 0

        ' The match is against In_kg as passed, with no trimming, so a code with surrounding
        ' spaces falls through every Case and leaves tmp_ke at 0.
        Select Case In_kg
            Case "HB1"
                Calc_HB1(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "AB1"
                Calc_AB1(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "HB2"
                Calc_HB2(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "AB2"
                Calc_AB2(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "HT1"
                Calc_HT1(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "AT1"
                Calc_AT1(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "HT2"
                Calc_HT2(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "AT2"
                Calc_AT2(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "HL1"
                Calc_HL1(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "AL1"
                Calc_AL1(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "HL2"
                Calc_HL2(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "AL2"
                Calc_AL2(tmppl, tmp_ke)
                Out_tp = "突合せ"
            Case "F2"
                Calc_F2(tmppl, tmp_ke)
            Case "P1"
                ' P1 accepts only 12 to 40 inclusive. Outside that range err_mes is set, Calc_P1
                ' is skipped, and Out_ke ends up as Trim_Keta(0, 2).
                If tmppl < 12.0 Or tmppl > 40.0 Then
                    err_mes = "PL厚不適合"
                Else
                    Calc_P1(tmppl, tmp_ke)
                End If
            Case "P2"
                ' P2 has a higher lower bound than P1, so it accepts 16 to 40 inclusive.
                If tmppl < 16.0 Or tmppl > 40.0 Then
                    err_mes = "PL厚不適合"
                Else
                    Calc_P2(tmppl, tmp_ke)
                End If
            Case "FL1"
                Calc_FL1(tmppl, tmp_ke)
            Case "FL2"
                Calc_FL2(tmppl, tmp_ke)
            Case "FL3"
                Calc_FL3(tmppl, tmp_ke)
        End Select

        ' Each Calc_* routine builds its value from Single locals and hands it back as a Double.
        ' That value, or 0 if no routine ran, is what gets trimmed here.
        Out_ke = Trim_Keta(tmp_ke, 2)


    End Sub

    ''' <summary>
    ''' Two regimes. Up to 6, the section is a t-by-t rectangle plus a triangle of height H. Above
    ''' 6, it is a 7-wide root of depth 2 plus a trapezoid that widens at 35 degrees, plus a cap
    ''' triangle on the top width m. With t = 4 and H = 1: A1 = 16, A2 = 2, k = 18/21.78 ≈ 0.826.
    ''' </summary>
    Private Sub Calc_HB1(ByRef t As Double, _
                         ByRef k As Double)

        Dim A1 As Single
        Dim A2 As Single

        Dim a As Single
        Dim [To] As Single
        Dim Theta As Single
        Dim m As Single


        If t <= 6.0 Then
            [To] = t
            A1 = [To] * t
            A2 = [To] * H / 2.0
            k = (A1 + A2) / 21.78
        Else
            [To] = 7.0
            Theta = 35.0

            Theta = Theta * Pi / 180.0
            a = 2.0
            ' m is the top width after the 35-degree taper over the t - a depth. With t = 10 and H
            ' = 2: m ≈ 7 + 8 × 0.7002 ≈ 12.60, A1 ≈ 14 + 19.60 × 8/2 = 92.40, A2 ≈ 12.60, k ≈
            ' 105.0/21.78 ≈ 4.82.
            m = [To] + (t - a) * Math.Tan(Theta)
            A1 = [To] * a + (m + [To]) * (t - a) / 2.0
            A2 = m * H / 2.0
            k = (A1 + A2) / 21.78
        End If

    End Sub

    ''' <summary>
    ''' Same structure as Calc_HB1. The differences are a fixed width of 6 up to t = 12, and a
    ''' 30-degree included angle split on both sides above that.
    ''' </summary>
    Private Sub Calc_AB1(ByRef t As Double, _
                         ByRef k As Double)

        Dim A1 As Single
        Dim A2 As Single

        Dim a As Single
        Dim [To] As Single
        Dim Theta As Single
        Dim m As Single


        ' With t = 10 and H = 2: A1 = 60, A2 = 6, k = 66/21.78 ≈ 3.03.
        If t <= 12.0 Then
            [To] = 6.0
            A1 = [To] * t
            A2 = [To] * H / 2.0
            k = (A1 + A2) / 21.78
        Else
            [To] = 6.0
            Theta = 30.0

            Theta = Theta * Pi / 180.0
            a = 2.0
            ' Theta/2 applied on both sides (2 × tan) widens the top symmetrically. Calc_HB1
            ' instead uses the full angle on one side.
            m = [To] + 2.0 * (t - a) * Math.Tan(Theta / 2.0)
            A1 = [To] * a + (m + [To]) * (t - a) / 2.0
            A2 = m * H / 2.0
            k = (A1 + A2) / 21.78
        End If

    End Sub

    ''' <summary>
    ''' Three thickness bands: up to 6, above 6 through 19, and above 19. Each is a sum of A1 (main
    ''' groove), A2 and A3 (triangles of height H on widths D2 and D3), and A4 (the opposite-side
    ''' region), divided by 21.78.
    ''' </summary>
    Private Sub Calc_HB2(ByRef t As Double, _
                         ByRef k As Double)

        Dim D0 As Single
        Dim D1 As Single
        Dim D2 As Single
        Dim D3 As Single


        Dim A1 As Single
        Dim A2 As Single
        Dim A3 As Single
        Dim A4 As Single


        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim d As Single


        Dim Theta0 As Single
        Dim Theta1 As Single
        Dim Theta2 As Single
        Dim Rad0 As Single
        Dim Rad1 As Single
        Dim Rad2 As Single

        Dim k1 As Single
        Dim k2 As Single
        Dim m As Single

        ' D0 is 0, so A1 vanishes. D3 equals D2, so A2 and A3 are equal. A4 is a circular sector
        ' of (180 - Theta0) degrees with radius a, plus two tangent triangles and a trapezoid over
        ' t - a - 1. With t = 6 and H = 2: b ≈ 8.83, D2 ≈ 9.76, A4 ≈ 34.91, k ≈ 54.43/21.78 ≈
        ' 2.50.
        If t <= 6.0 Then
            D0 = 0.0
            Theta0 = 50.0


            Rad0 = Theta0 * Pi / 180.0
            a = 4.0
            b = 2.0 * a / Math.Cos(Rad0 / 2.0)
            D2 = b + 2.0 * (t - a - 1.0) * Math.Tan(Rad0 / 2.0)
            D3 = D2
            A1 = D0 * t
            A2 = D3 * H / 2.0
            A3 = D2 * H / 2.0
            A4 = Pi * a ^ 2.0 * (180.0 - Theta0) / 360.0 + a ^ 2.0 * Math.Tan(Rad0 / 2.0) + (b + D2) * (t - a - 1.0) / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        ElseIf t > 6.0 And t <= 19.0 Then


            ' Middle band. A 45-degree taper opens over depth t - 2. The other side is a half
            ' circle of radius b on a c = 2b wide, 2-deep strip. b steps from 4 to 6 when t passes
            ' 9.
            D0 = 0.0

            Theta0 = 45.0
            Rad0 = Theta0 * Pi / 180.0
            a = 2.0

            If t <= 9.0 Then
                b = 4.0
            Else
                b = 6.0
            End If

            D2 = D0 + (t - a) * Math.Tan(Rad0)
            c = 2.0 * b
            A1 = (D2 + D0) * (t - a) / 2.0
            A2 = D2 * H / 2.0
            A3 = c * H / 2.0
            A4 = c * a + Pi * b ^ 2 / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78

        Else

            ' Thick band. The depth t - a is split two-thirds (k1, the 45-degree side) and
            ' one-third (k2, the side with the 50-degree rounded root).
            D0 = 0.0

            Theta0 = 45.0
            Theta1 = 60.0
            Theta2 = 50.0

            Rad0 = Theta0 * Pi / 180.0
            Rad1 = Theta1 * Pi / 180.0
            Rad2 = Theta2 * Pi / 180.0

            a = 2.0
            b = 6.0

            k1 = 2.0 * (t - a) / 3.0
            k2 = (t - a) / 3.0

            D2 = k1 * Math.Tan(Rad0) + D0
            d = 2 * b / Math.Cos(Rad2 / 2)

            ' m is the depth at which the 60-degree and 25-degree (half of Theta2) flank lines
            ' meet. It depends only on the constants, not on t, and comes to about 5.97.
            m = (b / Math.Cos(Rad2 / 2) + a * Math.Tan(Rad2 / 2) - D0 / 2) / (Math.Tan(Rad1) - Math.Tan(Rad2 / 2))

            ' With m ≈ 5.97 and k2 = (t - 2)/3, the first formula applies only for 19 < t < about
            ' 19.9. From t = 20 on, for example k2 ≈ 9.33 at t = 30, the split trapezoid with the
            ' extra (D1 + D3) strip is used.
            If m >= k2 Then
                D3 = 2 * (a + k2) * Math.Tan(Rad2 / 2) + d
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2 / 2) + (d + D3) * (a + k2) / 2
            Else
                D1 = 2 * (a + m) * Math.Tan(Rad2 / 2) + d
                D3 = b / Math.Cos(Rad2 / 2) + (a + k2) * Math.Tan(Rad2 / 2) + D0 / 2 + k2 * Math.Tan(Rad1)
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2 / 2) + (d + D1) * (a + m) / 2 + (D1 + D3) * (k2 - m) / 2
            End If

            ' Shared final assembly for both m cases. D3 comes from whichever branch ran above.
            A1 = (D2 + D0) * k1 / 2
            A2 = D2 * H / 2.0
            A3 = D3 * H / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        End If


    End Sub

    ''' <summary>
    ''' Same three-part structure as Calc_HB2, with band limits of 12 and 22 instead of 6 and 19.
    ''' The other constants differ: a is 6 in the upper bands, the depth offset is t - a - 2, and
    ''' 60-degree included angles are split in half.
    ''' </summary>
    Private Sub Calc_AB2(ByRef t As Double, _
                         ByRef k As Double)

        Dim D0 As Single
        Dim D1 As Single
        Dim D2 As Single
        Dim D3 As Single


        Dim A1 As Single
        Dim A2 As Single
        Dim A3 As Single
        Dim A4 As Single


        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim d As Single


        Dim Theta0 As Single
        Dim Theta1 As Single
        Dim Theta2 As Single
        Dim Rad0 As Single
        Dim Rad1 As Single
        Dim Rad2 As Single

        Dim k1 As Single
        Dim k2 As Single
        Dim m As Single

        If t <= 12.0 Then
            D0 = 0.0
            Theta0 = 50.0

            Rad0 = Theta0 * Pi / 180.0

            ' a steps from 4 to 6 when t passes 9. Both a and b depend on it.
            If t <= 9.0 Then
                a = 4.0
            Else
                a = 6.0
            End If

            b = 2.0 * a / Math.Cos(Rad0 / 2.0)
            D2 = b + 2.0 * (t - a - 2.0) * Math.Tan(Rad0 / 2.0)
            D3 = D2
            A1 = D0 * t
            A2 = D3 * H / 2.0
            A3 = D2 * H / 2.0
            A4 = Pi * a ^ 2.0 * (180.0 - Theta0) / 360.0 + a ^ 2.0 * Math.Tan(Rad0 / 2.0) + (b + D2) * (t - a - 2.0) / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        ElseIf t > 12.0 And t <= 22.0 Then


            ' Middle band. The main side uses a 60-degree included angle over depth t - 6. The
            ' other side is a 50-degree rounded root of radius 6 with fixed depth a = 6, so A4
            ' does not vary with t here.
            D0 = 0.0
            Theta0 = 60.0
            Theta1 = 50.0


            Rad0 = Theta0 * Pi / 180.0
            Rad1 = Theta1 * Pi / 180.0
            a = 6.0
            b = 6.0
            D2 = D0 + 2.0 * (t - a) * Math.Tan(Rad0 / 2.0)
            c = 2.0 * b / Math.Cos(Rad1 / 2.0)
            D3 = c + 2.0 * a * Math.Tan(Rad1 / 2.0)
            A1 = (D2 + D0) * (t - a) / 2.0
            A2 = D2 * H / 2.0
            A3 = D3 * H / 2.0
            A4 = Pi * b ^ 2 * (180.0 - Theta1) / 360.0 + b ^ 2 * Math.Tan(Rad1 / 2.0) + (c + D3) * a / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78

        Else

            D0 = 0.0

            Theta0 = 60.0
            Theta1 = 60.0
            Theta2 = 50.0

            Rad0 = Theta0 * Pi / 180.0
            Rad1 = Theta1 * Pi / 180.0
            Rad2 = Theta2 * Pi / 180.0

            a = 6.0
            b = 6.0

            ' Unlike Calc_HB2, the depth t - a is split evenly between the two sides.
            k1 = (t - a) / 2.0
            k2 = (t - a) / 2.0

            D2 = 2 * k1 * Math.Tan(Rad0 / 2) + D0
            d = 2 * b / Math.Cos(Rad2 / 2)

            ' m depends only on the constants. It is about 9.42/0.111 ≈ 85, so with k2 = (t - 6)/2
            ' the m >= k2 branch holds until t reaches roughly 175.
            m = (b / Math.Cos(Rad2 / 2) + a * Math.Tan(Rad2 / 2) - D0 / 2) / (Math.Tan(Rad1 / 2) - Math.Tan(Rad2 / 2))

            If m >= k2 Then
                D3 = 2 * (a + k2) * Math.Tan(Rad2 / 2) + d
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2 / 2) + (d + D3) * (a + k2) / 2
            Else
                D1 = 2 * (a + m) * Math.Tan(Rad2 / 2) + d
                D3 = 2 * k2 * Math.Tan(Rad2 / 2) + D0
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2 / 2) + (d + D1) * (a + m) / 2 + (D1 + D3) * (k2 - m) / 2
            End If

            A1 = (D2 + D0) * k1 / 2
            A2 = D2 * H / 2.0
            A3 = D3 * H / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        End If


    End Sub

    ''' <summary>
    ''' Single-regime version of the tapered formula in Calc_HB1. The cap triangle uses T1 instead
    ''' of H, so this routine does not read H. With t = 8: To = 7, T1 = 2, D1 ≈ 11.20, A1 ≈ 68.60,
    ''' A2 ≈ 11.20, k ≈ 3.66.
    ''' </summary>
    Private Sub Calc_HT1(ByRef t As Double, _
                         ByRef k As Double)

        Dim D1 As Single


        Dim A1 As Single
        Dim A2 As Single


        Dim [To] As Single


        If t <= 6.0 Then
            [To] = 6.0
        Else
            [To] = 7.0
        End If

        Dim T1 As Single
        Dim Theta1 As Single
        Dim a_1 As Single
        Theta1 = 35.0

        ' T1 is a quarter of the thickness, capped at 10, so the cap only engages for t > 40.
        T1 = t / 4.0
        If T1 > 10 Then T1 = 10.0

        Theta1 = Theta1 * Pi / 180.0
        a_1 = 2.0
        D1 = [To] + (t - a_1) * Math.Tan(Theta1)
        A1 = [To] * a_1 + (D1 + [To]) * (t - a_1) / 2.0
        A2 = D1 * T1 / 2.0
        k = (A1 + A2) / 21.78

    End Sub

    ''' <summary>
    ''' Identical arithmetic to Calc_HT1. Only the To switch point moves from 6 to 12.
    ''' </summary>
    Private Sub Calc_AT1(ByRef t As Double, _
                         ByRef k As Double)

        Dim D1 As Single


        Dim A1 As Single
        Dim A2 As Single


        Dim [To] As Single


        If t <= 12.0 Then
            [To] = 6.0
        Else
            [To] = 7.0
        End If

        Dim T1 As Single
        Dim Theta1 As Single
        Dim a_1 As Single
        Theta1 = 35.0

        T1 = t / 4.0
        If T1 > 10 Then T1 = 10.0

        Theta1 = Theta1 * Pi / 180.0
        a_1 = 2.0
        D1 = [To] + (t - a_1) * Math.Tan(Theta1)
        A1 = [To] * a_1 + (D1 + [To]) * (t - a_1) / 2.0
        A2 = D1 * T1 / 2.0
        k = (A1 + A2) / 21.78

    End Sub

    ''' <summary>
    ''' Three bands like Calc_HB2, but built with full angles (tan Rad) on one side instead of half
    ''' angles on both sides. All the triangle terms use T1 and never H, so this routine does not
    ''' depend on the module field H.
    ''' </summary>
    Private Sub Calc_HT2(ByRef t As Double, _
                         ByRef k As Double)

        Dim D0 As Single
        Dim D1 As Single
        Dim D2 As Single
        Dim D3 As Single

        Dim A1 As Single
        Dim A2 As Single
        Dim A3 As Single
        Dim A4 As Single

        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim c1 As Single

        Dim Theta0 As Single
        Dim Theta1 As Single
        Dim Theta2 As Single
        Dim Rad0 As Single
        Dim Rad1 As Single
        Dim Rad2 As Single
        Dim a_1 As Single

        Dim T1 As Single
        ' Computed once before the band split, because all three bands use it.
        T1 = t / 4.0
        If T1 > 10 Then T1 = 10.0


        ' Thin band. A 45-degree groove with a radius-4 rounded root over depth t - a - 1. The (a
        ' - D0) term adds a strip of width a over height T1 + t - a - 1.
        If t <= 6.0 Then
            D0 = 0.0
            Theta0 = 45.0


            Rad0 = Theta0 * Pi / 180.0
            a = 4.0
            D2 = D0 + a / Math.Cos(Rad0) + (t - a - 1.0) * Math.Tan(Rad0)
            D1 = D2
            A1 = D0 * t
            A2 = D1 * T1 / 2.0
            A3 = D2 * T1 / 2.0
            A4 = Pi * a ^ 2.0 * (180.0 - Theta0) / 360.0 + a ^ 2.0 * Math.Tan(Rad0) / 2.0 + (a - D0) * (T1 + t - a - 1) / 2.0 + (D2 + D0 + a / Math.Cos(Rad0)) * (t - a - 1.0) / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        ElseIf t > 6.0 And t <= 19.0 Then

            ' Middle band. Both sides use 45 degrees. b steps from 4 to 6 above t = 9, and the
            ' last A4 term is a b-wide strip over a_1 + T1.
            D0 = 0.0

            Theta0 = 45.0
            Rad0 = Theta0 * Pi / 180.0
            Theta1 = 45.0
            Rad1 = Theta1 * Pi / 180.0
            a_1 = 2.0

            If t <= 9.0 Then
                b = 4.0
            Else
                b = 6.0
            End If

            D1 = D0 + (t - a_1) * Math.Tan(Rad0)
            c = D0 + b / Math.Cos(Rad1)
            D2 = c + a_1 * Math.Tan(Rad1)
            A1 = (D1 + D0) * (t - a_1) / 2.0
            A2 = D1 * T1 / 2.0
            A3 = D2 * T1 / 2.0
            A4 = Pi * b ^ 2.0 * (180.0 - Theta1) / 360.0 + b ^ 2.0 * Math.Tan(Rad1) / 2.0 + (D2 + c) * a_1 / 2.0 + (b - D0) * (a_1 + T1) / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78

        Else

            D0 = 0.0
            Theta0 = 45.0
            Theta1 = 60.0
            Theta2 = 45.0
            Dim k1 As Single
            Dim k2 As Single


            Rad0 = Theta0 * Pi / 180.0
            Rad1 = Theta1 * Pi / 180.0
            Rad2 = Theta2 * Pi / 180.0

            a_1 = 2.0
            b = 6.0

            k1 = 2.0 * (t - a_1) / 3.0

            k2 = (t - a_1) / 3.0

            D1 = k1 * Math.Tan(Rad0) + D0
            c = b / Math.Cos(Rad2) + D0

            ' Here D2 is a crossover depth, not a width. It is constant at (8.485 + 2)/0.732 ≈
            ' 14.32, so with k2 = (t - 2)/3 the first branch holds up to t ≈ 45 and the second
            ' beyond.
            D2 = (b / Math.Cos(Rad2) + a_1 * Math.Tan(Rad2)) / (Math.Tan(Rad1) - Math.Tan(Rad2))

            ' The second branch splits the k2 depth at D2: a trapezoid up to c1, then one from c1
            ' to D3 on the 60-degree line.
            If D2 >= k2 Then
                D3 = (a_1 + k2) * Math.Tan(Rad2) + c
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2) / 2 + (D3 + c) * (a_1 + k2) / 2.0 + (b - D0) * (a_1 + k2) / 2.0
            Else
                c1 = (a_1 + D2) * Math.Tan(Rad2) + c
                D3 = D0 + k2 * Math.Tan(Rad1)
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2) / 2 + (c1 + c) * (a_1 + D2) / 2.0 + (c1 + D3) * (k2 - D2) / 2.0 + (b - D0) * (a_1 + k2) / 2.0
            End If


            A1 = (D1 + D0) * k1 / 2.0
            A2 = D1 * T1 / 2.0
            A3 = D3 * T1 / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        End If


    End Sub

    ''' <summary>
    ''' Same structure as Calc_HT2. The band limits become 12 and 22, a_1 becomes 6 in the upper
    ''' bands, the thin-band offset becomes t - a - 2, and the main side uses 60 degrees above t =
    ''' 12.
    ''' </summary>
    Private Sub Calc_AT2(ByRef t As Double, _
                         ByRef k As Double)

        Dim D0 As Single
        Dim D1 As Single
        Dim D2 As Single
        Dim D3 As Single

        Dim A1 As Single
        Dim A2 As Single
        Dim A3 As Single
        Dim A4 As Single

        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim c1 As Single

        Dim Theta0 As Single
        Dim Theta1 As Single
        Dim Theta2 As Single
        Dim Rad0 As Single
        Dim Rad1 As Single
        Dim Rad2 As Single
        Dim a_1 As Single

        Dim T1 As Single
        T1 = t / 4.0
        If T1 > 10 Then T1 = 10.0


        If t <= 12.0 Then
            D0 = 0.0
            Theta0 = 45.0


            Rad0 = Theta0 * Pi / 180.0
            ' a steps from 4 to 6 above t = 9, changing both the root radius and the depth offset.
            If t <= 9.0 Then
                a = 4.0
            Else
                a = 6.0
            End If

            D2 = D0 + a / Math.Cos(Rad0) + (t - a - 2.0) * Math.Tan(Rad0)
            D1 = D2
            A1 = D0 * t
            A2 = D1 * T1 / 2.0
            A3 = D2 * T1 / 2.0
            A4 = Pi * a ^ 2.0 * (180.0 - Theta0) / 360.0 + a ^ 2.0 * Math.Tan(Rad0) / 2.0 + (a - D0) * (T1 + t - a - 2.0) / 2.0 + (D2 + D0 + a / Math.Cos(Rad0)) * (t - a - 2.0) / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        ElseIf t > 12.0 And t <= 22.0 Then

            ' Middle band. The 60-degree main taper runs over t - 6. The 45-degree side has fixed
            ' depth a_1 = 6, so only A1, A2 and A3 grow with t.
            D0 = 0.0
            Theta0 = 60.0
            Rad0 = Theta0 * Pi / 180.0
            Theta1 = 45.0
            Rad1 = Theta1 * Pi / 180.0
            a_1 = 6.0
            b = 6.0

            D1 = D0 + (t - a_1) * Math.Tan(Rad0)
            c = D0 + b / Math.Cos(Rad1)
            D2 = c + a_1 * Math.Tan(Rad1)
            A1 = (D1 + D0) * (t - a_1) / 2.0
            A2 = D1 * T1 / 2.0
            A3 = D2 * T1 / 2.0
            A4 = Pi * b ^ 2.0 * (180.0 - Theta1) / 360.0 + b ^ 2.0 * Math.Tan(Rad1) / 2.0 + (D2 + c) * a_1 / 2.0 + (b - D0) * (a_1 + T1) / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78

        Else

            D0 = 0.0
            Theta0 = 60.0
            Theta1 = 60.0
            Theta2 = 45.0
            Dim k1 As Single, k2 As Single

            Rad0 = Theta0 * Pi / 180.0
            Rad1 = Theta1 * Pi / 180.0
            Rad2 = Theta2 * Pi / 180.0

            a_1 = 6.0
            b = 6.0

            k1 = (t - a_1) / 2.0
            k2 = (t - a_1) / 2.0

            D1 = k1 * Math.Tan(Rad0) + D0
            c = b / Math.Cos(Rad2) + D0

            ' The crossover depth is constant at (8.485 + 6)/0.732 ≈ 19.79. With k2 = (t - 6)/2
            ' the first branch holds up to t ≈ 45.6.
            D2 = (b / Math.Cos(Rad2) + a_1 * Math.Tan(Rad2)) / (Math.Tan(Rad1) - Math.Tan(Rad2))


            If D2 >= k2 Then
                D3 = (a_1 + k2) * Math.Tan(Rad2) + c
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2) / 2 + (D3 + c) * (a_1 + k2) / 2.0 + (b - D0) * (a_1 + k2) / 2.0
            Else
                c1 = (a_1 + D2) * Math.Tan(Rad2) + c
                D3 = D0 + k2 * Math.Tan(Rad1)
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2) / 2 + (c1 + c) * (a_1 + D2) / 2.0 + (c1 + D3) * (k2 - D2) / 2.0 + (b - D0) * (a_1 + k2) / 2.0
            End If

            A1 = (D1 + D0) * k1 / 2.0
            A2 = D1 * T1 / 2.0
            A3 = D3 * T1 / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        End If


    End Sub

    ''' <summary>
    ''' Same formulas and constants as Calc_HB1, giving the same k for the same t and H.
    ''' </summary>
    Private Sub Calc_HL1(ByRef t As Double, _
                         ByRef k As Double)

        Dim D1 As Single


        Dim A1 As Single
        Dim A2 As Single


        Dim a As Single


        Dim [To] As Single
        Dim Theta As Single


        If t <= 6.0 Then
            [To] = t
            A1 = [To] * t
            A2 = [To] * H / 2.0
            k = (A1 + A2) / 21.78
        Else
            [To] = 7.0
            Theta = 35.0

            Theta = Theta * Pi / 180.0
            a = 2.0
            D1 = [To] + (t - a) * Math.Tan(Theta)
            A1 = [To] * a + (D1 + [To]) * (t - a) / 2.0
            A2 = D1 * H / 2.0
            k = (A1 + A2) / 21.78
        End If

    End Sub

    ''' <summary>
    ''' Up to 12 it matches Calc_AB1 (width 6). Above 12 it uses Calc_HL1's 7-wide, full 35-degree
    ''' taper rather than Calc_AB1's split 30-degree one.
    ''' </summary>
    Private Sub Calc_AL1(ByRef t As Double, _
                         ByRef k As Double)

        Dim D1 As Single


        Dim A1 As Single
        Dim A2 As Single


        Dim a As Single


        Dim [To] As Single
        Dim Theta As Single


        If t <= 12.0 Then
            [To] = 6.0
            A1 = [To] * t
            A2 = [To] * H / 2.0
            k = (A1 + A2) / 21.78
        Else
            [To] = 7.0
            Theta = 35.0

            Theta = Theta * Pi / 180.0
            a = 2.0
            D1 = [To] + (t - a) * Math.Tan(Theta)
            A1 = [To] * a + (D1 + [To]) * (t - a) / 2.0
            A2 = D1 * H / 2.0
            k = (A1 + A2) / 21.78
        End If

    End Sub

    ''' <summary>
    ''' A hybrid of Calc_HB2 and Calc_HT2. The main-side cap triangle uses H, while the
    ''' opposite-side triangle uses T1, so both module field H and the thickness quarter feed the
    ''' result.
    ''' </summary>
    Private Sub Calc_HL2(ByRef t As Double, _
                         ByRef k As Double)

        Dim D0 As Single
        Dim D1 As Single
        Dim D2 As Single
        Dim D3 As Single

        Dim A1 As Single
        Dim A2 As Single
        Dim A3 As Single
        Dim A4 As Single

        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim c1 As Single

        Dim Theta0 As Single
        Dim Theta1 As Single
        Dim Theta2 As Single
        Dim Rad0 As Single
        Dim Rad1 As Single
        Dim Rad2 As Single
        Dim a_1 As Single

        Dim T1 As Single
        T1 = t / 4.0
        If T1 > 10 Then T1 = 10.0


        If t <= 6.0 Then
            D0 = 0.0
            Theta0 = 50.0


            Rad0 = Theta0 * Pi / 180.0
            a = 4.0
            b = 2.0 * a / Math.Cos(Rad0 / 2.0)
            D1 = b + 2.0 * (t - a - 1.0) * Math.Tan(Rad0 / 2.0)
            ' In the thin band the opposite-side width is half the main width D1, because D0 is 0.
            D2 = D1 / 2.0 + D0
            A1 = D0 * t
            A2 = D1 * H / 2.0
            A3 = D2 * T1 / 2.0
            A4 = Pi * a ^ 2.0 * (180.0 - Theta0) / 360.0 + a ^ 2.0 * Math.Tan(Rad0 / 2.0) + (D1 + b) * (t - a - 1.0) / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        ElseIf t > 6.0 And t <= 19.0 Then

            D0 = 0.0

            Theta0 = 45.0
            Rad0 = Theta0 * Pi / 180.0
            Theta1 = 45.0
            Rad1 = Theta1 * Pi / 180.0
            a_1 = 2.0

            If t <= 9.0 Then
                b = 4.0
            Else
                b = 6.0
            End If

            D1 = D0 + (t - a_1) * Math.Tan(Rad0)
            c = D0 + b / Math.Cos(Rad1)
            D2 = c + a_1 * Math.Tan(Rad1)
            A1 = (D1 + D0) * (t - a_1) / 2.0
            A2 = D1 * H / 2.0
            A3 = D2 * T1 / 2.0
            A4 = Pi * b ^ 2.0 * (180.0 - Theta1) / 360.0 + b ^ 2.0 * Math.Tan(Rad1) / 2.0 + (D2 + c) * a_1 / 2.0 + (b - D0) * (a_1 + T1) / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78

        Else

            D0 = 0.0
            Theta0 = 45.0
            Theta1 = 60.0
            Theta2 = 45.0
            Dim k1 As Single
            Dim k2 As Single


            Rad0 = Theta0 * Pi / 180.0
            Rad1 = Theta1 * Pi / 180.0
            Rad2 = Theta2 * Pi / 180.0

            a_1 = 2.0
            b = 6.0

            k1 = 2.0 * (t - a_1) / 3.0

            k2 = (t - a_1) / 3.0

            D1 = k1 * Math.Tan(Rad0) + D0
            c = b / Math.Cos(Rad2) + D0

            ' Same constant crossover as Calc_HT2, about 14.32, so branch selection matches
            ' Calc_HT2 for the same t.
            D2 = (b / Math.Cos(Rad2) + a_1 * Math.Tan(Rad2)) / (Math.Tan(Rad1) - Math.Tan(Rad2))

            If D2 >= k2 Then
                D3 = (a_1 + k2) * Math.Tan(Rad2) + c
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2) / 2 + (D3 + c) * (a_1 + k2) / 2.0 + (b - D0) * (a_1 + k2) / 2.0
            Else
                c1 = (a_1 + D2) * Math.Tan(Rad2) + c
                D3 = D0 + k2 * Math.Tan(Rad1)
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2) / 2 + (c1 + c) * (a_1 + D2) / 2.0 + (c1 + D3) * (k2 - D2) / 2.0 + (b - D0) * (a_1 + k2) / 2.0
            End If


            A1 = (D1 + D0) * k1 / 2.0
            A2 = D1 * H / 2.0
            A3 = D3 * T1 / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        End If


    End Sub

    ''' <summary>
    ''' Counterpart of Calc_HL2 with Calc_AT2-style constants. The middle band ends at 19 rather
    ''' than 22, and within it the main taper is 50 degrees over t - 6.
    ''' </summary>
    Private Sub Calc_AL2(ByRef t As Double, _
                         ByRef k As Double)

        Dim D0 As Single
        Dim D1 As Single
        Dim D2 As Single
        Dim D3 As Single

        Dim A1 As Single
        Dim A2 As Single
        Dim A3 As Single
        Dim A4 As Single

        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim c1 As Single

        Dim Theta0 As Single
        Dim Theta1 As Single
        Dim Theta2 As Single
        Dim Rad0 As Single
        Dim Rad1 As Single
        Dim Rad2 As Single
        Dim a_1 As Single

        Dim T1 As Single
        T1 = t / 4.0
        If T1 > 10 Then T1 = 10.0


        If t <= 12.0 Then
            D0 = 0.0
            Theta0 = 50.0


            Rad0 = Theta0 * Pi / 180.0
            ' a is 4 up to t = 9 and 6 above. The offset t - a - 2 sets the tapered depth.
            If t <= 9.0 Then
                a = 4.0
            Else
                a = 6.0
            End If

            b = 2.0 * a / Math.Cos(Rad0 / 2.0)
            D1 = b + 2.0 * (t - a - 2.0) * Math.Tan(Rad0 / 2.0)
            D2 = D1 / 2.0 + D0
            A1 = D0 * t
            A2 = D1 * H / 2.0
            A3 = D2 * T1 / 2.0
            A4 = Pi * a ^ 2.0 * (180.0 - Theta0) / 360.0 + a ^ 2.0 * Math.Tan(Rad0 / 2.0) + (D1 + b) * (t - a - 2.0) / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        ElseIf t > 12.0 And t <= 19.0 Then

            D0 = 0.0
            Theta0 = 50.0
            Rad0 = Theta0 * Pi / 180.0
            Theta1 = 45.0
            Rad1 = Theta1 * Pi / 180.0
            a_1 = 6.0
            b = 6.0

            D1 = D0 + (t - a_1) * Math.Tan(Rad0)
            c = D0 + b / Math.Cos(Rad1)
            D2 = c + a_1 * Math.Tan(Rad1)
            A1 = (D1 + D0) * (t - a_1) / 2.0
            A2 = D1 * H / 2.0
            A3 = D2 * T1 / 2.0
            A4 = Pi * b ^ 2.0 * (180.0 - Theta1) / 360.0 + b ^ 2.0 * Math.Tan(Rad1) / 2.0 + (D2 + c) * a_1 / 2.0 + (b - D0) * (a_1 + T1) / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78

        Else

            ' Thick band above 19. Its crossover depth of about 19.79 is the same as Calc_AT2's,
            ' with k2 = (t - 6)/2.
            D0 = 0.0
            Theta0 = 60.0
            Theta1 = 60.0
            Theta2 = 45.0
            Dim k1 As Single, k2 As Single

            Rad0 = Theta0 * Pi / 180.0
            Rad1 = Theta1 * Pi / 180.0
            Rad2 = Theta2 * Pi / 180.0

            a_1 = 6.0
            b = 6.0

            k1 = (t - a_1) / 2.0
            k2 = (t - a_1) / 2.0

            D1 = k1 * Math.Tan(Rad0) + D0
            c = b / Math.Cos(Rad2) + D0

            D2 = (b / Math.Cos(Rad2) + a_1 * Math.Tan(Rad2)) / (Math.Tan(Rad1) - Math.Tan(Rad2))


            If D2 >= k2 Then
                D3 = (a_1 + k2) * Math.Tan(Rad2) + c
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2) / 2 + (D3 + c) * (a_1 + k2) / 2.0 + (b - D0) * (a_1 + k2) / 2.0
            Else
                c1 = (a_1 + D2) * Math.Tan(Rad2) + c
                D3 = D0 + k2 * Math.Tan(Rad1)
                A4 = Pi * b ^ 2 * (180 - Theta2) / 360 + b ^ 2 * Math.Tan(Rad2) / 2 + (c1 + c) * (a_1 + D2) / 2.0 + (c1 + D3) * (k2 - D2) / 2.0 + (b - D0) * (a_1 + k2) / 2.0
            End If

            A1 = (D1 + D0) * k1 / 2.0
            A2 = D1 * H / 2.0
            A3 = D3 * T1 / 2.0
            k = (A1 + A2 + A3 + A4) / 21.78
        End If


    End Sub

    ''' <summary>
    ''' L comes from a stepped thickness table. At t = 16 both L and the formula change, which is
    ''' why the table drops from 12 to 10 at 17. With t = 10: L = 8, A1 = 32, k = 2.42 × 32/21.78 ≈
    ''' 3.56.
    ''' </summary>
    Private Sub Calc_F2(ByRef t As Double, _
                         ByRef k As Double)

        Dim A1 As Single
        Dim A2 As Single
        Dim A3 As Single

        Dim L As Single

        If t <= 4.0 Then
            L = 3.0
        ElseIf t <= 5.0 Then
            L = 4.0
        ElseIf t <= 7.0 Then
            L = 5.0
        ElseIf t <= 8.0 Then
            L = 6.0
        ElseIf t <= 9.0 Then
            L = 7.0
        ElseIf t <= 11.0 Then
            L = 8.0
        ElseIf t <= 12.0 Then
            L = 9.0
        ElseIf t <= 14.0 Then
            L = 10.0
        ElseIf t <= 15.0 Then
            L = 11.0
        ElseIf t <= 16.0 Then
            L = 12.0
        ElseIf t <= 17.0 Then
            L = 10.0
        ElseIf t <= 19.0 Then
            L = 11.0
        ElseIf t <= 20.0 Then
            L = 12.0
        ElseIf t <= 22.0 Then
            L = 13.0
        ElseIf t <= 24.0 Then
            L = 14.0
        ElseIf t <= 25.0 Then
            L = 15.0
        ElseIf t <= 27.0 Then
            L = 16.0
        ElseIf t <= 29.0 Then
            L = 17.0
        ElseIf t <= 31.0 Then
            L = 18.0
        ElseIf t <= 32.0 Then
            L = 19.0
        ElseIf t <= 34.0 Then
            L = 20.0
        ElseIf t <= 36.0 Then
            L = 21.0
        ElseIf t <= 38.0 Then
            L = 22.0
        ElseIf t <= 39.0 Then
            L = 23.0
        Else
            L = 24.0
        End If

        ' Up to 16, the area is a right isosceles triangle L²/2, scaled by 2.42. Above 16, it is
        ' two triangles on half of L with a 60-degree rise. For t = 20: L = 12, A3 = 6, tmp_To ≈
        ' 10.39, A1 = A2 ≈ 31.18, k ≈ 124.7/21.78 ≈ 5.73.
        If t <= 16.0 Then
            A1 = L ^ 2.0 / 2.0
            k = 2.42 * A1 / 21.78
        Else
            Dim Fo As Single
            Dim tmp_To As Single
            Dim tmp_pi_sita As Single

            Fo = 60.0
            tmp_pi_sita = Fo * Pi / 180.0

            A3 = L / 2.0
            tmp_To = A3 * Math.Tan(tmp_pi_sita)

            A1 = tmp_To * A3 / 2.0
            A2 = tmp_To * A3 / 2.0
            k = 2 * (A1 + A2) / 21.78
        End If

    End Sub

    ''' <summary>
    ''' To steps with thickness up to 40. The caller only passes 12 to 40, so every call lands in a
    ''' band. The result sums a 45-degree triangle on To, a triangle on the quarter-thickness, and a
    ''' 1.21-scaled square term. For t = 20: To = 13, A1 = 84.5, A2 = 32.5, A3 ≈ 15.13, k ≈ 6.07.
    ''' </summary>
    Private Sub Calc_P1(ByRef t As Double, _
                         ByRef k As Double)

        Dim A1 As Single
        Dim A2 As Single
        Dim A3 As Single
        Dim [To] As Single
        If t <= 12.0 Then
            [To] = 10.0
        ElseIf t <= 16.0 Then
            [To] = 11.0
        ElseIf t <= 19.0 Then
            [To] = 12.0
        ElseIf t <= 25.0 Then
            [To] = 13.0
        ElseIf t <= 28.0 Then
            [To] = 14.0
        ElseIf t <= 36.0 Then
            [To] = 15.0
        ElseIf t <= 40.0 Then
            [To] = 16.0
        End If
        Dim tmp_To As Single
        Dim tmp_pi_sita As Single

        Dim Fo As Single
        Fo = 45.0
        tmp_pi_sita = Fo * Pi / 180.0

        Dim tmp_pl As Single
        tmp_pl = t / 4.0
        If tmp_pl > 10 Then tmp_pl = 10.0

        ' tan 45° is 1, so tmp_To equals To up to Single rounding.
        tmp_To = Math.Tan(tmp_pi_sita) * [To]
        A1 = tmp_To * [To] / 2.0
        A2 = tmp_To * tmp_pl / 2.0
        A3 = 1.21 * (tmp_pl ^ 2) / 2.0
        k = (A1 + A2 + A3) / 21.78

    End Sub

    ''' <summary>
    ''' Half of the thickness minus a 2 root (X1) rises at 45 degrees. The triangle and its cap are
    ''' doubled for the two sides. For t = 20: X1 = 9, Y = 9, A1 = 40.5, tmp_pl = 5, A2 = 22.5, k =
    ''' 2 × 63/21.78 ≈ 5.79.
    ''' </summary>
    Private Sub Calc_P2(ByRef t As Double, _
                         ByRef k As Double)

        Dim A1 As Single
        Dim A2 As Single
        Dim A3 As Single
        Dim X1 As Single
        Dim Y As Single
        Dim tmp_pl As Single
        Dim Fo As Single
        Dim tmp_pi_sita As Single
        Dim tmp_L As Single

        Fo = 45.0
        tmp_pi_sita = Fo * Pi / 180.0

        tmp_pl = t / 4.0
        If tmp_pl > 10 Then tmp_pl = 10.0

        tmp_L = 2.0

        X1 = (t - tmp_L) / 2.0
        Y = Math.Tan(tmp_pi_sita) * X1
        A1 = Y * X1 / 2.0
        A2 = Y * tmp_pl / 2.0
        A3 = 1.21 * (tmp_pl ^ 2) / 2.0
        k = 2 * (A1 + A2) / 21.78


    End Sub

    ''' <summary>
    ''' A1 is half of the corner left when a quarter circle of radius t is cut from a t-by-t square,
    ''' and A2 is a quarter of t². With t = 10: A1 ≈ 10.73, A2 = 25, k ≈ 1.64.
    ''' </summary>
    Private Sub Calc_FL1(ByRef t As Double, _
                         ByRef k As Double)

        Dim A1 As Single
        Dim A2 As Single


        A1 = ((t ^ 2.0) / 2.0) * (1.0 - (Pi / 4.0))
        A2 = (t ^ 2.0) / 4.0
        k = (A1 + A2) / 21.78

    End Sub

    ''' <summary>
    ''' The full square-minus-quarter-circle corner, plus a t-by-H strip, so the result depends on
    ''' the H set by Calc_you_kei. With t = 10 and H = 2: A1 ≈ 21.46, A2 = 20, k ≈ 1.90.
    ''' </summary>
    Private Sub Calc_FL2(ByRef t As Double, _
                         ByRef k As Double)

        Dim A1 As Single
        Dim A2 As Single


        A1 = (t ^ 2.0) * (1.0 - (Pi / 4.0))
        A2 = t * H
        k = (A1 + A2) / 21.78

    End Sub

    ''' <summary>
    ''' A2 is twice the square-minus-quarter-circle corner with side 2t. A1 is a triangle of base 4t
    ''' and height W = L - t.
    ''' </summary>
    Private Sub Calc_FL3(ByRef t As Double, _
                         ByRef k As Double)

        Dim A1 As Single
        Dim A2 As Single
        Dim L As Single
        Dim e As Single
        Dim W As Single


        e = t * 4.0
        L = t
        ' L is at least 3, so W is positive only when t < 3. From t = 3 on, A1 is 0. With t = 2: e
        ' = 8, W = 1, A1 = 4, A2 ≈ 6.87, k ≈ 0.50.
        If L < 3.0 Then L = 3.0
        W = L - t
        A1 = e * W / 2
        ' (2t)² - (π/4)(2t)² is the corner left outside a quarter circle of radius 2t. With t = 10
        ' it is about 85.84, so A2 ≈ 171.7 and k ≈ 7.88.
        A2 = ((2.0 * t) ^ 2.0 - ((Pi / 4.0) * (2.0 * t) ^ 2.0)) * 2.0
        k = (A1 + A2) / 21.78


    End Sub
End Module
