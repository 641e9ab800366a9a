' Computes plan area, perimeter and a pair of x/y values for a footing whose shape is chosen by
' the type number in Fnd_k_n, and returns them as formatted strings through ByRef parameters.
' Dimensions come from module-level fields, divided by 1000, plus cig_w. Each shape starts as a
' rectangle; some types then subtract corner triangles whose legs follow from fixed angles. Each
' figure is computed for the bare size and for sizes widened by cig_w.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Partial Module Module_Calc_Rc_Fnd

    ''' <summary>
    ''' All seven outputs are overwritten. Nothing is read from them, so callers may pass any
    ''' strings.
    ''' </summary>
    Private Sub Calc_menseki _
        ( _
            ByRef menseki As String, _
            ByRef menseki2 As String, _
            ByRef menseki3 As String, _
            ByRef syuucyou As String, _
            ByRef syuucyou2 As String, _
            ByRef bar_x As String, ByRef bar_y As String _
        )
        '面積，周長計算用サブルーチン

        menseki = ""
        menseki2 = ""
        menseki3 = ""
        syuucyou = ""
        syuucyou2 = ""
        bar_x = ""
        bar_y = ""

        ' Declared as Object, so the arithmetic below is late-bound under Option Strict Off. A
        ' type number matched by no Case leaves every value at 0, which formats as "0.000" or
        ' "0.00".
        Dim area As Object
        Dim area_cig2 As Object
        Dim area_cig4 As Object
        Dim Syuucyou_len As Object
        Dim Syuucyou_cig2 As Object
        Dim bar_x_cen As Object
        Dim bar_y_cen As Object

        area = 0
        area_cig2 = 0
        area_cig4 = 0
        Syuucyou_len = 0
        Syuucyou_cig2 = 0
        bar_x_cen = 0
        bar_y_cen = 0

        ' Val gives 0 for text that does not start with a number, so a blank field yields a zero
        ' dimension rather than an error.
        Dim fx As Double = Val(Fnd_flx) / 1000 'r/flx かぶり含まない
        Dim fy As Double = Val(Fnd_fly) / 1000 'r/fly かぶり含まない
        Dim ex As Double = Val(Fnd_kel) / 1000 '主筋の長さず
        Dim ey As Double = Val(Fnd_ked) / 1000 '主筋の幅
        Dim ex_px As Double = Val(Fnd_kpx) / 1000 '主筋からの跳ね出し
        Dim ey_px As Double = Val(Fnd_kpy) / 1000 '主筋からの跳ね出し

        ' Flx2/Fly2 add cig_w on both sides, while ex_cig/ey_cig add it only once.
        Dim Flx2 As Double = fx + cig_w * 2 'r/flx かぶり含む
        Dim Fly2 As Double = fy + cig_w * 2 'r/fly かぶり含む
        Dim ex_cig As Double = ex + cig_w * 1 '主筋の長さ かぶり含む
        Dim ey_cig As Double = ey + cig_w * 1 '主筋の幅 かぶり含む

        ' The third variant adds cig_w four times to the outline and twice to ex/ey, and only its
        ' area is reported (menseki3).
        Dim fx2 As Double = fx + cig_w * 4 '1本足 r/flx かぶり含む
        Dim fy2 As Double = fy + cig_w * 4 '1本足 r/fly かぶり含む
        Dim ex_cig2 As Double = ex + cig_w * 2 '1本足主筋の長さ かぶり含む
        Dim ey_cig2 As Double = ey + cig_w * 2 '1本足主筋の幅 かぶり含む

        ' Angles below are given in degrees and turned into radians with pai/180.
        Dim pai As Double = 3.14159265

        Dim TYPE_No As Integer = Val(Fnd_k_n)

        Dim debug1 As Double = 0
        Dim debug2 As Double = 0

        Select Case Val(TYPE_No)
            ' Plain rectangle: the bar values are simply the full side lengths.
            Case 1, 4, 5, 6, 8, 9
                area = fx * fy
                area_cig2 = Flx2 * Fly2
                area_cig4 = fx2 * fy2
                Syuucyou_len = 2 * (fx + fy)
                Syuucyou_cig2 = 2 * (Flx2 + Fly2)
                bar_x_cen = fx
                bar_y_cen = fy

            Case 2
                area = fx * fy '長方形
                area_cig2 = Flx2 * Fly2
                area_cig4 = fx2 * fy2
                Syuucyou_len = 2 * (fx + fy)
                Syuucyou_cig2 = 2 * (Flx2 + Fly2)
                bar_x_cen = fx
                bar_y_cen = fy

                ' A corner triangle with legs debug1 and debug2 is cut off when Fnd_Ftyp contains
                ' the text. Tan(67.5°) ≈ 2.414, so debug1 ≈ fx − 1.414·ex. Example: fx = fy = 2,
                ' ex = ey = 1 gives legs 0.586, area 4 − 0.172 = 3.828, perimeter 8 − 1.172 +
                ' 0.828 = 7.657.
                If InStr(1, Fnd_Ftyp, "直角") Then
                    debug1 = fx - (ex + ex / Tan((67.5 * pai) / 180))
                    debug2 = fy - (ey + ey / Tan((67.5 * pai) / 180))
                    area = area - (debug1 * debug2 / 2)
                    Syuucyou_len = 2 * (fx + fy) - debug1 - debug2 + Sqrt(debug1 ^ 2 + debug2 ^ 2)
                    ' Works out to fx − debug1/3, and likewise for y.
                    bar_x_cen = fx - debug1 + debug1 * 2 / 3
                    bar_y_cen = fy - debug2 + debug2 * 2 / 3

                    ' Same cut repeated on the cover-widened outline.
                    debug1 = Flx2 - (ex_cig + ex_cig / Tan((67.5 * pai) / 180))
                    debug2 = Fly2 - (ey_cig + ey_cig / Tan((67.5 * pai) / 180))
                    area_cig2 = area_cig2 - (debug1 * debug2 / 2)
                    Syuucyou_cig2 = 2 * (Flx2 + Fly2) - debug1 - debug2 + Sqrt(debug1 ^ 2 + debug2 ^ 2)

                    ' Only the area is adjusted here, since this variant has no perimeter output.
                    debug1 = fx2 - (ex_cig2 + ex_cig2 / Tan((67.5 * pai) / 180))
                    debug2 = fy2 - (ey_cig2 + ey_cig2 / Tan((67.5 * pai) / 180))
                    area_cig4 = area_cig4 - (debug1 * debug2 / 2)

                End If

            Case 3
                area = fx * fy
                area_cig2 = Flx2 * Fly2
                area_cig4 = fx2 * fy2
                Syuucyou_len = 2 * (fx + fy)
                Syuucyou_cig2 = 2 * (Flx2 + Fly2)
                bar_x_cen = fx
                bar_y_cen = fy

                ' Tested before "直角", so text containing both takes this branch. Two mirrored
                ' triangles with legs debug1 and debug2 are removed, together area debug1·debug2.
                ' Tan(60°) ≈ 1.732 and Tan(75°) ≈ 3.732.
                If InStr(1, Fnd_Ftyp, "三角") Then
                    debug1 = fx / 2 - ey / Tan((60 * pai) / 180)
                    debug2 = fy - (ey + ex / Tan((75 * pai) / 180))
                    area = area - (debug1 * debug2)
                    Syuucyou_len = 2 * (fx + fy) - debug1 * 2 - debug2 * 2 + Sqrt(debug1 ^ 2 + debug2 ^ 2) * 2
                    ' Works out to fx − 2·debug1/3. The y value moves as in the single-cut case.
                    bar_x_cen = fx - debug1 * 2 + debug1 * 2 / 3 * 2
                    bar_y_cen = fy - debug2 + debug2 * 2 / 3

                    debug1 = Flx2 / 2 - ey_cig / Tan((60 * pai) / 180)
                    debug2 = Fly2 - (ey_cig + ex_cig / Tan((75 * pai) / 180))
                    area_cig2 = area_cig2 - (debug1 * debug2)
                    Syuucyou_cig2 = 2 * (Flx2 + Fly2) - debug1 * 2 - debug2 * 2 + Sqrt(debug1 ^ 2 + debug2 ^ 2) * 2

                    debug1 = fx2 / 2 - ey_cig2 / Tan((60 * pai) / 180)
                    debug2 = fy2 - (ey_cig2 + ex_cig2 / Tan((75 * pai) / 180))
                    area_cig4 = area_cig4 - (debug1 * debug2)

                ElseIf InStr(1, Fnd_Ftyp, "直角") Then
                    ' Same single-corner cut as in type 2.
                    debug1 = fx - (ex + ex / Tan((67.5 * pai) / 180))
                    debug2 = fy - (ey + ey / Tan((67.5 * pai) / 180))
                    area = area - (debug1 * debug2 / 2)
                    Syuucyou_len = 2 * (fx + fy) - debug1 - debug2 + Sqrt(debug1 ^ 2 + debug2 ^ 2)
                    bar_x_cen = fx - debug1 + debug1 * 2 / 3
                    bar_y_cen = fy - debug2 + debug2 * 2 / 3

                    debug1 = Flx2 - (ex_cig + ex_cig / Tan((67.5 * pai) / 180))
                    debug2 = Fly2 - (ey_cig + ey_cig / Tan((67.5 * pai) / 180))
                    area_cig2 = area_cig2 - (debug1 * debug2 / 2)
                    Syuucyou_cig2 = 2 * (Flx2 + Fly2) - debug1 - debug2 + Sqrt(debug1 ^ 2 + debug2 ^ 2)

                    debug1 = fx2 - (ex_cig2 + ex_cig2 / Tan((67.5 * pai) / 180))
                    debug2 = fy2 - (ey_cig2 + ey_cig2 / Tan((67.5 * pai) / 180))
                    area_cig4 = area_cig4 - (debug1 * debug2 / 2)

                End If

            ' Four triangles are removed, total area 2·debug1·debug2, and each replaces two legs
            ' with a hypotenuse in the perimeter. ex_px narrows the x leg by half its value. bar_y
            ' stays the full fy.
            Case 7
                area = fx * fy
                area_cig2 = Flx2 * Fly2
                area_cig4 = fx2 * fy2
                debug1 = fx / 2 - ex_px / 2 - ey / Tan((60 * pai) / 180)
                debug2 = fy / 2 - ex / Tan((75 * pai) / 180)
                area = area - (debug1 * debug2 * 2)
                Syuucyou_len = 2 * (fx + fy) - debug1 * 4 - debug2 * 4 + Sqrt(debug1 ^ 2 + debug2 ^ 2) * 4
                bar_x_cen = fx - debug1 * 2 + debug1 * 2 / 3 * 2
                bar_y_cen = fy
                debug1 = Flx2 / 2 - ex_px / 2 - ey_cig / Tan((60 * pai) / 180)
                debug2 = Fly2 / 2 - ex_cig / Tan((75 * pai) / 180)
                area_cig2 = area_cig2 - (debug1 * debug2 * 2)
                Syuucyou_cig2 = 2 * (Flx2 + Fly2) - debug1 * 4 - debug2 * 4 + Sqrt(debug1 ^ 2 + debug2 ^ 2) * 4

                debug1 = fx2 / 2 - ex_px / 2 - ey_cig2 / Tan((60 * pai) / 180)
                debug2 = fy2 / 2 - ex_cig2 / Tan((75 * pai) / 180)
                area_cig4 = area_cig4 - (debug1 * debug2 * 2)

        End Select

        ' Results pass through Trim_Keta (3 for areas and perimeters, 2 for the bar values). The
        ' "0.000" format keeps a leading zero and fixed decimals.
        menseki = Format(Trim_Keta(area, 3), "0.000")
        menseki2 = Format(Trim_Keta(area_cig2, 3), "0.000")
        menseki3 = Format(Trim_Keta(area_cig4, 3), "0.000")
        syuucyou = Format(Trim_Keta(Syuucyou_len, 3), "0.000")
        syuucyou2 = Format(Trim_Keta(Syuucyou_cig2, 3), "0.000")

        bar_x = Format(Trim_Keta(bar_x_cen, 2), "0.00")
        bar_y = Format(Trim_Keta(bar_y_cen, 2), "0.00")


    End Sub

End Module
