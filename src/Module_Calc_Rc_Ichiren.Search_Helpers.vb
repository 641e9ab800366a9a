Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Module Module_Calc_Rc_Ichiren

    '----- キャッチした部材の交点床判定用変数

    '--- "L", "R"指定で方向及び符号が逆で並行する梁を検索
    Private Sub Serch_Gir_Cross(ByVal no As Integer, ByVal pos As String, ByRef cfu As String, ByRef cyo As String)
        ' Finds the first other beam that runs in a different direction and whose plan line holds
        ' one end of beam no; pos "L" tests the i end and "R" tests the j end. A match returns
        ' that beam's section code in cfu and "C" joined with its lx in cyo. With no match, or
        ' with a pos other than "L" or "R", both outputs stay empty.
        Dim i As Integer
        Dim ix As Double
        Dim iy As Double
        Dim iz As Double

        cfu = ""
        cyo = ""
        ' Beams whose direction string equals this one are skipped below, so only beams in another
        ' direction are candidates.
        Dim h As String = Gir_Calc_Db(no).hou

        ' For any other pos the coordinates stay 0, but the loop's Case Else then skips every beam
        ' anyway.
        Select Case pos
            Case "L"
                ix = Gir_Calc_Db(no).ix
                iy = Gir_Calc_Db(no).iy
                iz = Gir_Calc_Db(no).iz
            Case "R"
                ix = Gir_Calc_Db(no).jx
                iy = Gir_Calc_Db(no).jy
                iz = Gir_Calc_Db(no).jz
        End Select

        ' Gir_Calc_Count is treated as the last valid index, so the loop includes it, and the
        ' first match in index order wins.
        For i = 0 To Gir_Calc_Count
            If i = no Then Continue For
            With Gir_Calc_Db(i)
                If h = .hou Then Continue For
                Select Case pos
                    Case "L"
                        ' The level check pairs the tested end with the same end of the candidate:
                        ' the i end with iz for "L", and the j end with jz for "R".
                        If iz <> .iz Then Continue For
                    Case "R"
                        If iz <> .jz Then Continue For
                    Case Else
                        Continue For
                End Select

                Dim xx1, yy1, xx2, yy2 As Double
                xx1 = .ix
                yy1 = .iy
                xx2 = .jx
                yy2 = .jy
                Dim d12, d13, kaku As Double
                ' kaku is the dot product of the beam vector and the i-to-point vector, so kaku =
                ' d12 * d13 holds only when the point lies exactly on the ray from the beam's i
                ' end toward its j end. d12 >= d13 then keeps the point within the beam's length.
                ' The comparison is exact, so coordinates must match exactly; a point at the i end
                ' passes with both sides 0.
                d12 = Sqrt((xx2 - xx1) ^ 2 + (yy2 - yy1) ^ 2)
                d13 = Sqrt((ix - xx1) ^ 2 + (iy - yy1) ^ 2)
                kaku = (xx2 - xx1) * (ix - xx1) + (yy2 - yy1) * (iy - yy1)
                ' Worked case: a candidate from (0,0) to (10,0) and the point (4,0) give d12 = 10,
                ' d13 = 4 and kaku = 40 = 10 × 4, so it matches. The point (4,1) gives d13 ≈ 4.12,
                ' and 10 × 4.12 ≈ 41.2 is not 40, so it does not match.
                If kaku = d12 * d13 And d12 >= d13 Then
                    cfu = .fug
                    ' The & operator turns lx into text, so cyo is the letter C followed by that
                    ' value.
                    cyo = "C" & .lx
                    Exit For
                End If
            End With
        Next

    End Sub
    '---- キャッチした部材に最寄りの床を検索する．
    Private Sub Serch_Cbe_kansyou(ByVal no As Integer, ByVal ho As String, ByVal x2 As Double, ByVal y2 As Double, ByVal x12 As Double, ByVal y12 As Double, ByRef ifu As String, ByRef ibb As Double, ByRef jfu As String, ByRef jbb As Double)
        ' Runs two independent searches over the local wall list. The first finds the wall whose
        ' plan line holds (x2, y2) and returns its code and bb in ifu and ibb. The second does the
        ' same for (x12, y12) and fills jfu and jbb. Walls at index no, and walls whose direction
        ' equals ho, are skipped. A pass that finds nothing leaves its outputs at "" and 0.
        Dim i As Integer
        Dim ix, iy, jx, jy, d12, d13, kaku As Double

        ifu = "" : ibb = 0 : jfu = "" : jbb = 0

        ' Local_cbe_n is the last index and is included in the range; the first wall found ends
        ' this pass.
        For i = 0 To Local_cbe_n
            If i = no Then Continue For
            If ho = Local_Cbe_ho(i) Then Continue For

            ix = Local_Cbe_ix(i)
            iy = Local_Cbe_iy(i)
            jx = Local_Cbe_jx(i)
            jy = Local_Cbe_jy(i)
            d12 = Sqrt((jx - ix) ^ 2 + (jy - iy) ^ 2)
            d13 = Sqrt((x2 - ix) ^ 2 + (y2 - iy) ^ 2)
            kaku = (jx - ix) * (x2 - ix) + (jy - iy) * (y2 - iy)
            If kaku = d12 * d13 And d12 >= d13 Then
                ifu = Local_Cbe_fu(i)
                ibb = Local_Cbe_bb(i)
                Exit For
            End If
        Next
        ' This pass repeats the same test for the second point, so the wall found for the first
        ' point can also be returned here.
        For i = 0 To Local_cbe_n
            If i = no Then Continue For
            If ho = Local_Cbe_ho(i) Then Continue For

            Dim ix1, iy1, jx1, jy1, d121, d131, kaku1 As Double
            ix1 = Local_Cbe_ix(i)
            iy1 = Local_Cbe_iy(i)
            jx1 = Local_Cbe_jx(i)
            jy1 = Local_Cbe_jy(i)
            d121 = Sqrt((jx1 - ix1) ^ 2 + (jy1 - iy1) ^ 2)
            d131 = Sqrt((x12 - ix1) ^ 2 + (y12 - iy1) ^ 2)
            kaku1 = (jx1 - ix1) * (x12 - ix1) + (jy1 - iy1) * (y12 - iy1)
            If kaku1 = d121 * d131 And d121 >= d131 Then
                jfu = Local_Cbe_fu(i)
                jbb = Local_Cbe_bb(i)
                Exit For
            End If
        Next
    End Sub
    '---- ｺﾗﾑ上本から最寄りの梁を検索
    Private Sub Serch_Col_Gir(ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double, ByRef pos As Integer)
        ' Returns in pos the index of the first beam that has either end at height z2 and whose
        ' plan line holds (x2, y2), or -1 if no beam does.
        Dim i As Integer
        Dim ix, iy, iz, jx, jy, jz As Double
        Dim d12, d13, kaku As Double

        pos = -1

        For i = 0 To Gir_Calc_Count
            ix = Gir_Calc_Db(i).ix
            iy = Gir_Calc_Db(i).iy
            iz = Gir_Calc_Db(i).iz
            jx = Gir_Calc_Db(i).jx
            jy = Gir_Calc_Db(i).jy
            jz = Gir_Calc_Db(i).jz
            ' Either end may match, so a sloping beam is found from its lower level or from its
            ' upper level.
            If z2 = iz Or z2 = jz Then
                d12 = Sqrt((jx - ix) ^ 2 + (jy - iy) ^ 2)
                d13 = Sqrt((x2 - ix) ^ 2 + (y2 - iy) ^ 2)
                kaku = (jx - ix) * (x2 - ix) + (jy - iy) * (y2 - iy)
                ' Only x and y enter the on-line test; z2 serves only as the level filter above.
                If kaku = d12 * d13 And d12 >= d13 Then
                    pos = i
                    Exit For
                End If
            End If
        Next i

    End Sub
    '壁上階の梁を探す。
    Private Sub Serch_Wal_Gir(ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double, ByRef pos As Integer)
        ' Returns in pos the first beam index whose line holds the point, or -1 when none does.
        Dim i As Integer
        Dim ix, iy, iz, jx, jy, jz As Double
        Dim d12, d13, kaku As Double

        pos = -1

        ' This searches Gir_Pos_Db up to Gir_Db_Count, not the Gir_Calc_Db working set.
        For i = 0 To Gir_Db_Count
            ix = Gir_Pos_Db(i).ix
            iy = Gir_Pos_Db(i).iy
            iz = Gir_Pos_Db(i).iz
            jx = Gir_Pos_Db(i).jx
            jy = Gir_Pos_Db(i).jy
            jz = Gir_Pos_Db(i).jz
            d12 = Sqrt((jx - ix) ^ 2 + (jy - iy) ^ 2 + (jz - iz) ^ 2)
            d13 = Sqrt((x2 - ix) ^ 2 + (y2 - iy) ^ 2 + (z2 - iz) ^ 2)
            ' The lengths include z but the dot product does not, so equality generally requires
            ' the point and both beam ends to share one height.
            kaku = (jx - ix) * (x2 - ix) + (jy - iy) * (y2 - iy)
            If kaku = d12 * d13 And d12 >= d13 Then
                pos = i
                Exit For
            End If
        Next

    End Sub
    '---- 最寄床検索
    Private Sub Serch_Gir_Flo(ByVal gir_pos As Integer, ByVal hou As String, ByRef fug_L As String, ByRef atu_L As Integer, ByRef lvl_L As Double, ByRef fug_R As String, ByRef atu_R As Integer, ByRef lvl_R As Double)
        ' On X beams, the L side is tested against slab edge 4-3 and the R side against edge 1-2.
        ' On Y beams, the L side uses edge 2-3 and the R side uses edge 1-4. Only slabs whose z1
        ' equals the beam's iz are considered. In each pass the first matching slab wins.
        Dim a As Integer
        ' Fills the left and right slab code, thickness and level for beam gir_pos, each from the
        ' first matching slab on that side. hou selects which slab edges are tested, and it comes
        ' from the caller rather than from the beam record. Any hou other than "X" or "Y" leaves
        ' every output cleared.
        Dim ix, iy, jx, jy, iz, namX0 As Double
        Dim x1, y1, x2, y2, d12, d13, kaku, x3, y3 As Double

        fug_L = ""
        fug_R = ""
        atu_L = 0
        atu_R = 0
        lvl_L = 0
        lvl_R = 0

        ' A blank section code or a dummy beam returns the cleared outputs, so callers see no slab
        ' on either side.
        If Len(Trim(Gir_Calc_Db(gir_pos).fug)) <= 0 Then Exit Sub
        ' A beam marked dm gets no slab on either side.
        If Gir_Calc_Db(gir_pos).dm = True Then Exit Sub
        ix = Gir_Calc_Db(gir_pos).ix
        iy = Gir_Calc_Db(gir_pos).iy
        iz = Gir_Calc_Db(gir_pos).iz
        jx = Gir_Calc_Db(gir_pos).jx
        jy = Gir_Calc_Db(gir_pos).jy
        namX0 = Gir_Calc_Db(gir_pos).jz
        Select Case hou
            Case "X"
                '◆◆第１優先
                For a = 0 To Flo_Calc_Count
                    With Flo_Calc_Db(a)
                        If .z1 <> iz Then Continue For
                        ' In this pass x2 and y2 hold slab corner 4, which is the start of edge
                        ' 4-3, so the shared edge-test code can be reused.
                        x2 = .x4
                        y2 = .y4
                        x3 = .x3
                        y3 = .y3

                        ' This matches a shared corner: either the i end sits on the edge's first
                        ' corner or the j end sits on its second corner.
                        If ix = x2 And iy = y2 Then
                            fug_L = .slb_fu
                            atu_L = .slb_at
                            lvl_L = .lv
                            Exit For
                        ElseIf jx = x3 And jy = y3 Then
                            fug_L = .slb_fu
                            atu_L = .slb_at
                            lvl_L = .lv
                            Exit For
                        End If
                        ' Both beam ends must lie strictly inside the edge's bounding box before
                        ' the on-edge test is applied to the j end.
                        If ix > x2 And jx > x2 And ix < x3 And jx < x3 Then
                            If iy > y2 And jy > y2 And iy < y3 And jy < y3 Then
                                d12 = Sqrt((x3 - x2) ^ 2 + (y3 - y2) ^ 2)
                                d13 = Sqrt((jx - x2) ^ 2 + (jy - y2) ^ 2)
                                kaku = (x3 - x2) * (jx - x2) + (y3 - y2) * (jy - y2)
                                ' This is the same on-line test the other searches use, with
                                ' corner 4 as the start of the edge and the beam's j end as the
                                ' tested point.
                                If kaku = d12 * d13 And d12 >= d13 Then
                                    fug_L = .slb_fu
                                    atu_L = .slb_at
                                    lvl_L = .lv
                                    Exit For
                                End If
                            End If
                        End If
                    End With
                Next
                '◆◆第２優先
                For a = 0 To Flo_Calc_Count
                    With Flo_Calc_Db(a)
                        If .z1 <> iz Then Continue For
                        x1 = .x1
                        y1 = .y1
                        x2 = .x2
                        y2 = .y2
                        ' This is the same shared-corner match as in the first pass, tested
                        ' against corners 1 and 2.
                        If ix = x1 And iy = y1 Then
                            fug_R = .slb_fu
                            atu_R = .slb_at
                            lvl_R = .lv
                            Exit For
                        ElseIf jx = x2 And jy = y2 Then
                            fug_R = .slb_fu
                            atu_R = .slb_at
                            lvl_R = .lv
                            Exit For
                        End If
                        If ix > x1 And jx > x1 And ix < x2 And jx < x2 Then
                            If iy > y1 And jy > y1 And iy < y2 And jy < y2 Then
                                d12 = Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
                                d13 = Sqrt((jx - x1) ^ 2 + (jy - y1) ^ 2)
                                kaku = (x2 - x1) * (jx - x1) + (y2 - y1) * (jy - y1)
                                If kaku = d12 * d13 And d12 >= d13 Then
                                    fug_R = .slb_fu
                                    atu_R = .slb_at
                                    lvl_R = .lv
                                    Exit For
                                End If
                            End If
                        End If
                    End With
                Next
            Case "Y"
                '◆◆第１優先
                For a = 0 To Flo_Calc_Count
                    With Flo_Calc_Db(a)
                        If .z1 <> iz Then Continue For
                        x2 = .x2
                        y2 = .y2
                        x3 = .x3
                        y3 = .y3
                        If ix = x2 And iy = y2 Then
                            fug_L = .slb_fu
                            atu_L = .slb_at
                            lvl_L = .lv
                            Exit For
                        ElseIf jx = x3 And jy = y3 Then
                            fug_L = .slb_fu
                            atu_L = .slb_at
                            lvl_L = .lv
                            Exit For
                        End If
                        ' For Y beams the box is checked on y first and then on x; the combined
                        ' condition is the same as for X beams.
                        If iy > y2 And jy > y2 And iy < y3 And jy < y3 Then
                            If ix > x2 And jx > x2 And ix < x3 And jx < x3 Then
                                d12 = Sqrt((x3 - x2) ^ 2 + (y3 - y2) ^ 2)
                                d13 = Sqrt((jx - x2) ^ 2 + (jy - y2) ^ 2)
                                kaku = (x3 - x2) * (jx - x2) + (y3 - y2) * (jy - y2)
                                If kaku = d12 * d13 And d12 >= d13 Then
                                    fug_L = .slb_fu
                                    atu_L = .slb_at
                                    lvl_L = .lv
                                    Exit For
                                End If
                            End If
                        End If
                    End With
                Next
                '◆◆第２優先
                For a = 0 To Flo_Calc_Count
                    With Flo_Calc_Db(a)
                        If .z1 <> iz Then Continue For
                        ' x4 and y4 hold corner 4 as the far end of edge 1-4 in this pass.
                        Dim x4 As Double
                        Dim y4 As Double
                        x1 = .x1
                        y1 = .y1
                        x4 = .x4
                        y4 = .y4
                        If ix = x1 And iy = y1 Then
                            fug_R = .slb_fu
                            atu_R = .slb_at
                            lvl_R = .lv
                            Exit For
                        ElseIf jx = x4 And jy = y4 Then
                            fug_R = .slb_fu
                            atu_R = .slb_at
                            lvl_R = .lv
                            Exit For
                        End If
                        If iy > y1 And jy > y1 And iy < y4 And jy < y4 Then
                            If ix > x1 And jx > x1 And ix < x4 And jx < x4 Then
                                d12 = Sqrt((x4 - x1) ^ 2 + (y4 - y1) ^ 2)
                                d13 = Sqrt((jx - x1) ^ 2 + (jy - y1) ^ 2)
                                kaku = (x4 - x1) * (jx - x1) + (y4 - y1) * (jy - y1)
                                ' The tested point is again the beam's j end, checked against edge
                                ' 1-4 starting from corner 1.
                                If kaku = d12 * d13 And d12 >= d13 Then
                                    fug_R = .slb_fu
                                    atu_R = .slb_at
                                    lvl_R = .lv
                                    Exit For
                                End If
                            End If
                        End If
                    End With
                Next
        End Select

    End Sub
    '---- 横補強用剛性壁の壁芯に最寄の壁を探す
    Private Sub Serch_Slb_Cbe(ByVal h As String, ByVal x2 As Double, ByVal y2 As Double, ByRef bb As Double)
        ' Returns in bb the bb value of the first local wall whose direction equals h and whose
        ' plan line holds (x2, y2), or 0 when no wall matches. Unlike Serch_Cbe_kansyou, this
        ' search keeps walls of the same direction and skips the others.
        Dim i As Integer
        Dim ix, iy, jx, jy, d12, d13, kaku As Double

        bb = 0
        For i = 0 To Local_cbe_n
            If h <> Local_Cbe_ho(i) Then Continue For
            ix = Local_Cbe_ix(i)
            iy = Local_Cbe_iy(i)
            jx = Local_Cbe_jx(i)
            jy = Local_Cbe_jy(i)
            d12 = Sqrt((jx - ix) ^ 2 + (jy - iy) ^ 2)
            d13 = Sqrt((x2 - ix) ^ 2 + (y2 - iy) ^ 2)
            kaku = (jx - ix) * (x2 - ix) + (jy - iy) * (y2 - iy)
            If kaku = d12 * d13 And d12 >= d13 Then
                bb = Local_Cbe_bb(i)
                Exit For
            End If
        Next i

    End Sub
    '
    '通番通 要素の方向・座標のみ指定、座標が通り芯に合っていない場合の補正
    '専用サブルーチン
    Private Sub Serch_jiku_nam(ByVal in_hou As String, ByVal in_za As Integer, ByRef ret_nam As String)
        ' Maps the grid coordinate in_za on axis in_hou to its grid-line name by exact match
        ' against za_X, za_Y or za_Z. Without a match the name is the axis letter followed by the
        ' number, so in_za 3500 on X with no grid at 3500 gives "X3500". Any other in_hou leaves
        ' ret_nam as the caller passed it.
        Dim i As Integer
        Dim fg As Boolean

        ' fg records whether a grid matched, so the fallback name is set only when the loop ends
        ' without one.
        fg = False
        Select Case in_hou
            Case "X"
                ' rc_vol_X_n is the last index and is included; the first equal coordinate wins.
                For i = 0 To rc_vol_X_n
                    If in_za = za_X(i) Then
                        ret_nam = rc_vol_X_nam(i)
                        fg = True
                        Exit For
                    End If
                Next i
                If fg = False Then ret_nam = "X" & in_za
            Case "Y"
                For i = 0 To rc_vol_Y_n
                    If in_za = za_Y(i) Then
                        ret_nam = rc_vol_Y_nam(i)
                        fg = True
                        Exit For
                    End If
                Next i
                If fg = False Then ret_nam = "Y" & in_za
            Case "Z"
                For i = 0 To rc_vol_Z_n
                    If in_za = za_Z(i) Then
                        ' The Z axis takes its name from rc_vol_Z_snm, not from a _nam array.
                        ret_nam = rc_vol_Z_snm(i)
                        fg = True
                        Exit For
                    End If
                Next i
                If fg = False Then ret_nam = "Z" & in_za
        End Select

    End Sub

    '---- 壁梁の寄り芯の算定
    Private Sub Calc_yori(ByVal tp As String, ByVal bb As Double, ByRef ret_pos As Double)
        ' Derives the offset ret_pos from a code tp whose first letter is L, R or C and whose
        ' remaining text is a number, using the width bb. With bb 200, "L100" gives 200/2 + 100 =
        ' 200, "R100" gives 100 - 200/2 = 0, and "C50" gives 50.
        Dim dist As Double = 0
        Dim pos As String = ""

        ' An empty tp returns at once and leaves ret_pos as the caller passed it. A first letter
        ' other than L, R or C also leaves it unchanged.
        If Len(tp) <= 0 Then Exit Sub

        pos = Mid$(tp, 1, 1)
        If Len(tp) >= 1 Then
            ' Val reads up to the first non-numeric character, so "L" alone gives an offset of 0.
            dist = Val(Mid$(tp, 2))
        End If

        ' "L" and "R" shift by half of bb in opposite directions, while "C" applies the number
        ' alone.
        Select Case pos
            Case "L"
                ret_pos = bb / 2 + dist
            Case "R"
                ret_pos = dist - bb / 2
            Case "C"
                ret_pos = dist
        End Select

    End Sub
    ''' <summary>
    ''' rad is the member angle in degrees, from -180 to 180. For example, i(0,0) to j(1,1) gives
    ''' 45, which is "X"; j(0,1) gives 90, which is "Y". A zero-length member gives 0, which is "X".
    ''' </summary>
    Private Sub Calc_houkou(ByVal ix As Double, ByVal iy As Double, ByVal jx As Double, ByVal jy As Double, ByRef hou As String, ByRef rad As Double)
        Dim par_x As Double, par_y As Double

        par_x = jx - ix
        par_y = jy - iy
        ' Atan2 returns radians from -π to π, and the factor 180/π converts them to degrees.
        rad = Atan2(par_y, par_x) * (180 / PI)

        '---- x向
        If Abs(rad) <= 45 Or Abs(rad) >= 135 Then hou = "X" Else hou = "Y"
    End Sub

    '----- 符号から階と高さを数値で抽出する。
    '----- ★回転を含む。
    Public Sub Serch_Gir_BD(ByVal in_fug As String, ByVal in_ro As Integer, ByRef ret_B As Integer, ByRef ret_D As Integer, ByRef ret_dm As Boolean)
        ' Looks up beam section in_fug in the Gir tables and returns its width and depth as whole
        ' numbers. Val reads leading numeric text, so a non-numeric entry gives 0. Because Option
        ' Strict is Off, the Double result is converted implicitly to Integer. When the code is
        ' not found, ret_B and ret_D keep their incoming values, while ret_dm is still reset to
        ' False.
        Dim i As Integer
        ' ret_dm is cleared before the search, so a True left over from the caller never survives.
        ret_dm = False
        For i = 0 To Gir_n
            If in_fug = Gir_fu(i) Then
                ret_B = Val(Gir_bb(i))
                ret_D = Val(Gir_dd(i))
                If Gir_sy(i) = "ﾀﾞﾐｰ" Then ret_dm = True   '--- 平成17年追加
                ' A member rotated by 90 or 270 degrees, in either sign, has width and depth
                ' swapped. Other angles keep the table values.
                If Abs(in_ro) = 90 Or Abs(in_ro) = 270 Then
                    ' For example, Gir_bb "300" and Gir_dd "600" with in_ro -90 give ret_B 600 and
                    ' ret_D 300.
                    Dim bbb As Integer
                    bbb = ret_B
                    ret_B = Val(ret_D)
                    ret_D = bbb
                End If
                Exit For
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Looks up column section in_fug and returns its width and depth, applying the same rotation
    ''' swap as Serch_Gir_BD. Both outputs keep their incoming values when the code is not found.
    ''' </summary>
    Public Sub Serch_Col_BD(ByVal in_fug As String, ByVal in_ro As Integer, ByRef ret_B As Integer, ByRef ret_D As Integer)
        Dim i As Integer
        For i = 0 To Col_n
            If in_fug = Col_fu(i) Then
                ret_B = Val(Col_bb(i))
                ret_D = Val(Col_dd(i))
                ' A missing or zero depth with a positive width makes the column square, so Col_bb
                ' "500" with Col_dd "" gives 500 by 500.
                If Val(Col_dd(i)) <= 0 And Val(Col_bb(i)) > 0 Then ret_D = Val(Col_bb(i))
                ' The swap runs after the square fill, so a square result stays the same under
                ' rotation.
                If Abs(in_ro) = 90 Or Abs(in_ro) = 270 Then
                    Dim bbb As Integer
                    bbb = ret_B
                    ret_B = Val(ret_D)
                    ret_D = bbb
                End If
                Exit For
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Only width and depth are swapped for rotation; ret_Z is taken as-is from Fnd_dh. All outputs
    ''' are unchanged when in_fug is not found.
    ''' </summary>
    Private Sub Serch_Fnd_BD(ByVal in_fug As String, ByVal in_ro As Integer, ByRef ret_B As Integer, ByRef ret_D As Integer, ByRef ret_Z As Integer)
        Dim i As Integer
        For i = 0 To Fnd_n
            If in_fug = Fnd_fu(i) Then
                ' Fnd_bb and Fnd_dd are assigned directly, without going through Val as the Gir
                ' and Col lookups do.
                ret_B = Fnd_bb(i)
                ret_D = Fnd_dd(i)
                ret_Z = Fnd_dh(i)    '--- 地中梁の符号を追加
                If Abs(in_ro) = 90 Or Abs(in_ro) = 270 Then
                    Dim bbb As Integer
                    bbb = ret_B
                    ret_B = ret_D
                    ret_D = bbb
                End If
                Exit For
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Both outputs are unchanged when in_fug is not found.
    ''' </summary>
    Private Sub Serch_Fnd_DDf(ByVal in_fug As String, ByRef ret_D As Integer, ByRef ret_Df As Integer)
        Dim i As Integer
        For i = 0 To Fnd_n
            If in_fug = Fnd_fu(i) Then
                ' ret_D takes Fnd_dh, the same value that Serch_Fnd_BD returns as ret_Z, and not
                ' Fnd_dd.
                ret_D = Fnd_dh(i)
                ret_Df = Fnd_df(i)
                Exit For
            End If
        Next i

    End Sub
    '壁符号から、壁厚を求める。
    Private Sub Serch_Wal_BD(ByVal in_fug As String, ByRef ret_fug As String, ByRef ret_atu As Integer)
        ' Maps a wall code to its stored section code Wal_Wfu and its thickness, which is read
        ' with Val. Both outputs keep their incoming values when in_fug is not found.
        Dim i As Integer

        ' Wal_n is the last index, and the first matching entry wins, so later duplicates are
        ' never read.
        For i = 0 To Wal_n
            If in_fug = Wal_fu(i) Then
                ret_fug = Wal_Wfu(i)
                ret_atu = Val(Wal_Wat(i))
                Exit For
            End If
        Next i

    End Sub
    '三次元二点間の距離
    Private Sub Calc_3DB_point_Dist(ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double, ByRef ds As Double)

        ' Straight-line distance in space; for example, (0,0,0) to (3,4,12) gives Sqrt(9 + 16 +
        ' 144) = 13.
        ds = Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2 + (z2 - z1) ^ 2)

    End Sub


End Module
