Option Strict Off
Option Explicit On

Partial Module Module_Calc_Rc_Ichiren
    'データーを配置ごと、梁は左右上下双方の配置で分断した位置に敷き並べ準備
    Private Sub Sort_Db_Position_Data()
        ' All later loops read the *_Calc_Db arrays and their counts filled by these five calls,
        ' so they must run first. Each count is used as an inclusive upper bound, so an array with
        ' one entry has count 0.
        Set_Calc_Db_Position_Col()
        Set_Calc_Db_Position_Fnd()
        Set_Calc_Db_Position_Gir()
        Set_Calc_Db_Position_Flo()
        Set_Calc_Db_Position_Wal()

        '******** 配置データごとに配置関係、寸法、幅などをデータから収集
        Dim ai, bi, ci As Integer
        ' dx is reused by the four neighbour-beam searches as the absolute difference between two
        ' beams' lx values. A difference above 100 means the touching beam is not linked.
        Dim dx As Double

        '----------------------------- 柱
        For ai = 0 To Col_Calc_Count
            ' Finds what the column bottom rests on, in priority order: a foundation at the same
            ' point, then another column whose top is at this bottom, then a beam. The first match
            ' wins and the later searches are skipped.
            With Col_Calc_Db(ai)
                ' Declared with an initializer inside the loop, so it starts False for every
                ' column. It is the one flag that lets the column and beam searches below run only
                ' while nothing has been found yet.
                Dim fnd_up As Boolean = False
                For bi = 0 To Fnd_Calc_Count
                    ' Support points are matched by exact equality of all three coordinates, with
                    ' no tolerance. A foundation whose point differs from the column bottom by any
                    ' amount is not found.
                    If .ix = Fnd_Calc_Db(bi).ix And .iy = Fnd_Calc_Db(bi).iy And .iz = Fnd_Calc_Db(bi).iz Then
                        ' ds names the kind of support under the column and df the name of that
                        ' support. The column and beam branches below write the same pair.
                        .ds = "基礎" : .df = Fnd_Calc_Db(bi).fug
                        ' Exit For stops at the first foundation, so when several foundations
                        ' share one point only the earliest in the array is used.
                        fnd_up = True : Exit For
                    End If
                Next
                If Not fnd_up Then
                    For bi = 0 To Col_Calc_Count
                        ' A column whose top (j end) sits on this column's bottom (i end) is the
                        ' one below it, and its name goes into df.
                        If .ix = Col_Calc_Db(bi).jx And .iy = Col_Calc_Db(bi).jy And .iz = Col_Calc_Db(bi).jz Then
                            .ds = "柱" : .df = Col_Calc_Db(bi).fug : fnd_up = True : Exit For
                        End If
                    Next
                End If
                If Not fnd_up Then
                    ' -1 marks no beam. Gir_Calc_Db is indexed only when the value is zero or more
                    ' after Serch_Col_Gir returns.
                    Dim gir_dw As Integer = -1
                    ' The beam level (dv) is recorded only in this last case. When a foundation or
                    ' column is found, dv keeps whatever it held before.
                    Serch_Col_Gir(.ix, .iy, .iz, gir_dw)        'まず下端が梁の上であるかを確認／下端と梁位置
                    If gir_dw >= 0 Then
                        .ds = "梁"
                        .df = Gir_Calc_Db(gir_dw).fug
                        ' dv takes the supporting beam's level lv, so a column standing on a beam
                        ' carries that beam's level offset.
                        .dv = Gir_Calc_Db(gir_dw).lv
                    End If
                End If

                '----------------------------上端に柱があるか確認
                For bi = 0 To Col_Calc_Count
                    ' The column above is the one whose bottom (i end) equals this column's top (j
                    ' end). Without one, us and uf keep whatever they held before.
                    If .jx = Col_Calc_Db(bi).ix And .jy = Col_Calc_Db(bi).iy And .jz = Col_Calc_Db(bi).iz Then
                        .us = "柱" : .uf = Col_Calc_Db(bi).fug : Exit For
                    End If
                Next
                '--------------------------X1-Y1-Z1-------------------
                Dim kabe1 As Integer
                ' kabe1 counts the wall slots filled on the x1-x4 side. At 0, wfu1/wat1 are filled
                ' next, and at 1, wfu2/wat2. The loop stops once the second is written, so a third
                ' matching wall is never recorded.
                kabe1 = 0
                For bi = 0 To Wal_Calc_Count
                    ' A wall touches this column on its first side when the wall's x1 corner is
                    ' the column bottom and its x4 corner is the column top, so the wall edge runs
                    ' the full height of the column.
                    If .ix = Wal_Calc_Db(bi).x1 And .iy = Wal_Calc_Db(bi).y1 _
                    And .iz = Wal_Calc_Db(bi).z1 And .jx = Wal_Calc_Db(bi).x4 And .jy = Wal_Calc_Db(bi).y4 _
                    And .jz = Wal_Calc_Db(bi).z4 Then
                        ' Wal_Typ and the side widths are tested right after this call for the
                        ' wall named by fug, so the call must come before the type tests for each
                        ' matching wall.
                        Module_Sharing_Ele_Wal.Wal_Ele_Get(Wal_Calc_Db(bi).fug)
                        ' Only the wall types tested here fill a slot. For 袖壁 the slot is filled
                        ' only when the left side width is positive, so such a wall neither fills
                        ' a slot nor uses one up.
                        If Wal_Typ = "独立壁" Then
                            '------------------------壁単独柱算定では関連なし
                        ElseIf Wal_Typ = "袖壁" Then
                            ' Val turns a blank or non-numeric width into 0. Such a side counts as
                            ' absent, the same as a zero or negative width.
                            If Val(Wal_Sde_L) <= 0 Then
                                '--------------------------左側袖壁がない！
                            Else
                                If kabe1 = 0 Then
                                    ' wfu takes the wall's wpl and wat takes its wat. Slot numbers
                                    ' follow the order in which walls appear in Wal_Calc_Db, not
                                    ' any geometry.
                                    .wfu1 = Wal_Calc_Db(bi).wpl
                                    .wat1 = Wal_Calc_Db(bi).wat
                                    kabe1 = kabe1 + 1
                                ElseIf kabe1 = 1 Then
                                    .wfu2 = Wal_Calc_Db(bi).wpl
                                    .wat2 = Wal_Calc_Db(bi).wat
                                    Exit For
                                End If
                            End If
                        ElseIf Wal_Typ = "全面壁" Then
                            ' A 全面壁 fills a slot with no side-width test.
                            If kabe1 = 0 Then
                                .wfu1 = Wal_Calc_Db(bi).wpl
                                .wat1 = Wal_Calc_Db(bi).wat
                                kabe1 = kabe1 + 1
                            ElseIf kabe1 = 1 Then
                                .wfu2 = Wal_Calc_Db(bi).wpl
                                .wat2 = Wal_Calc_Db(bi).wat
                                Exit For
                            End If
                        End If
                    End If
                Next
                '--------------------------X2-Y2-Z2-----------------
                Dim kabe2 As Integer
                ' kabe2 does for the x2-x3 side what kabe1 did for x1-x4, filling slot 3 and then
                ' slot 4.
                kabe2 = 0
                For bi = 0 To Wal_Calc_Count
                    ' Second side: the wall's x2 corner is the column bottom and its x3 corner is
                    ' the column top.
                    If .ix = Wal_Calc_Db(bi).x2 And .iy = Wal_Calc_Db(bi).y2 _
                    And .iz = Wal_Calc_Db(bi).z2 And .jx = Wal_Calc_Db(bi).x3 And .jy = Wal_Calc_Db(bi).y3 _
                    And .jz = Wal_Calc_Db(bi).z3 Then
                        ' Called again for each matching wall, because the previous call left the
                        ' previous wall's values in Wal_Typ and the side widths.
                        Module_Sharing_Ele_Wal.Wal_Ele_Get(Wal_Calc_Db(bi).fug)
                        If Wal_Typ = "独立壁" Then
                            '------------------------壁単独柱算定では関連なし
                        ElseIf Wal_Typ = "袖壁" Then
                            ' This side is tested with Wal_Sde_R, not Wal_Sde_L.
                            If Val(Wal_Sde_R) <= 0 Then
                                '--------------------------右側袖壁がない！
                            Else
                                ' Slot 3 is filled first and slot 4 second, then the loop exits,
                                ' as on the first side.
                                If kabe2 = 0 Then
                                    .wfu3 = Wal_Calc_Db(bi).wpl
                                    .wat3 = Wal_Calc_Db(bi).wat
                                    kabe2 = kabe2 + 1
                                ElseIf kabe2 = 1 Then
                                    .wfu4 = Wal_Calc_Db(bi).wpl
                                    .wat4 = Wal_Calc_Db(bi).wat
                                    Exit For
                                End If
                            End If
                        ElseIf Wal_Typ = "全面壁" Then
                            If kabe2 = 0 Then
                                .wfu3 = Wal_Calc_Db(bi).wpl
                                .wat3 = Wal_Calc_Db(bi).wat
                                kabe2 = kabe2 + 1
                            ElseIf kabe2 = 1 Then
                                .wfu4 = Wal_Calc_Db(bi).wpl
                                .wat4 = Wal_Calc_Db(bi).wat
                                Exit For
                            End If
                        End If
                    End If
                Next
            End With
        Next

        '----------------------基礎の配置寸法をもとめて	--------------------------
        For ai = 0 To Fnd_Calc_Count
            ' For each foundation, records the column standing on it and the visible beams that
            ' meet it from each of the four directions. Each search keeps only the first match in
            ' array order.
            With Fnd_Calc_Db(ai)
                ' Columns with koz "S" are passed over, so cfu holds the first non-S column at the
                ' foundation point. It stays unchanged when there is none.
                For bi = 0 To Col_Calc_Count
                    ' A column stands on this foundation when its bottom (i end) is at the
                    ' foundation point.
                    If .ix = Col_Calc_Db(bi).ix And .iy = Col_Calc_Db(bi).iy _
                    And .iz = Col_Calc_Db(bi).iz Then
                        If Col_Calc_Db(bi).koz = "S" Then
                            '---S部分は外して処理
                        Else
                            .cfu = Col_Calc_Db(bi).fug
                            Exit For
                        End If
                    End If
                Next
                '---左X梁を探し出す
                For bi = 0 To Gir_Calc_Count
                    ' An X beam whose i end starts at the foundation is stored in the R fields,
                    ' whatever the heading says. The next loop stores an X beam whose j end
                    ' arrives there in the L fields.
                    If Gir_Calc_Db(bi).hou = "X" And Gir_Calc_Db(bi).dm = False Then    'Gir_Calc_Db(bi).dm=falseは非表示でないという意味
                        If .ix = Gir_Calc_Db(bi).ix And .iy = Gir_Calc_Db(bi).iy _
                        And .iz = Gir_Calc_Db(bi).iz Then
                            .gfu_R = Gir_Calc_Db(bi).fug
                            .glv_R = Gir_Calc_Db(bi).lv
                            Exit For
                        End If
                    End If
                Next
                '----右の梁を探し出す
                For bi = 0 To Gir_Calc_Count
                    ' An X beam whose j end stops at the foundation goes into gfu_L and glv_L.
                    If Gir_Calc_Db(bi).hou = "X" And Gir_Calc_Db(bi).dm = False Then
                        If .ix = Gir_Calc_Db(bi).jx And .iy = Gir_Calc_Db(bi).jy _
                        And .iz = Gir_Calc_Db(bi).jz Then
                            .gfu_L = Gir_Calc_Db(bi).fug
                            .glv_L = Gir_Calc_Db(bi).lv
                            Exit For
                        End If
                    End If
                Next
                '-----上側の梁
                For bi = 0 To Gir_Calc_Count
                    ' Y beams follow the same pattern. A Y beam with its i end at the foundation
                    ' fills the U fields here, and one with its j end there fills the D fields in
                    ' the next loop.
                    If Gir_Calc_Db(bi).hou = "Y" And Gir_Calc_Db(bi).dm = False Then
                        If .ix = Gir_Calc_Db(bi).ix And .iy = Gir_Calc_Db(bi).iy _
                        And .iz = Gir_Calc_Db(bi).iz Then
                            .gfu_U = Gir_Calc_Db(bi).fug
                            .glv_U = Gir_Calc_Db(bi).lv
                            Exit For
                        End If
                    End If
                Next
                '-----下側の梁を探し出す
                For bi = 0 To Gir_Calc_Count
                    If Gir_Calc_Db(bi).hou = "Y" And Gir_Calc_Db(bi).dm = False Then
                        If .ix = Gir_Calc_Db(bi).jx And .iy = Gir_Calc_Db(bi).jy _
                        And .iz = Gir_Calc_Db(bi).jz Then
                            .gfu_D = Gir_Calc_Db(bi).fug
                            .glv_D = Gir_Calc_Db(bi).lv
                            Exit For
                        End If
                    End If
                Next
            End With
        Next

        '----Lを延長して交差（隣接梁との使用抑止位置、つまり梁長さ幅調整位置－＞交差点の分離）小梁等の接続点にも適用
        '1）単に一つにするのではなく、上端線、下端線2本合わせて３つの位置をもとめる
        Dim dw_cross As Double
        ' Tolerance on the difference of two slope ratios (tangents), used by both the plan and
        ' elevation tests below. For example, a straight beam has tan 0 and a neighbour rising 100
        ' over 500 has tan 0.2. The difference 0.2 is more than 1/6 (about 0.167), so that
        ' neighbour is unlinked.
        dw_cross = 1 / 6
        ' dw_cross is handed to Calculation_Line only when Gj_ren_kob_gir holds text. The angle
        ' tests below read dw_cross after this call.
        If Len(Trim(Gj_ren_kob_gir)) > 0 Then Call Calculation_Line(Gj_ren_kob_gir, dw_cross, "")

        '  ------------------------------------　梁長さに交差（蹴上・蹴込み）などの影響を反映
        Dim sche, schs As Boolean
        ' schng and chgng hold the Gir_Calc_Db indexes of the left and right neighbours. They
        ' start at 0 and mean something only while schs or chgs is True.
        Dim schng, chgng As Integer
        ' scan_kaku and gir_kaku hold the Atan2 angles, in radians, of the left and right
        ' neighbours. Only their tangents are compared.
        Dim scan_kaku, gir_kaku As Double
        ' For each beam, this loop records the columns and foundations at both ends and finds the
        ' same-direction beam continuing it at each end. It then unlinks neighbours whose slope
        ' differs too much and records the wall below the beam.
        For ai = 0 To Gir_Calc_Count
            With Gir_Calc_Db(ai)
                '    -共通点の柱芯を記録	
                For bi = 0 To Col_Calc_Count
                    ' col_lu is the column whose bottom is at the beam's i end, which is the
                    ' column above that end. col_ru below does the same at the j end.
                    If .ix = Col_Calc_Db(bi).ix And .iy = Col_Calc_Db(bi).iy And .iz = Col_Calc_Db(bi).iz Then
                        .col_lu = Col_Calc_Db(bi).fug : Exit For
                    End If
                Next
                For bi = 0 To Col_Calc_Count
                    If .jx = Col_Calc_Db(bi).ix And .jy = Col_Calc_Db(bi).iy And .jz = Col_Calc_Db(bi).iz Then
                        .col_ru = Col_Calc_Db(bi).fug : Exit For
                    End If
                Next
                ' The three left-end column searches share sche. Once it is True, the fallback is
                ' skipped and Serch_Gir_Cross is not called.
                sche = False
                ' ld prefers a column whose top is at the i end, the column below, and falls back
                ' to one whose bottom is there.
                For bi = 0 To Col_Calc_Count
                    ' A column whose top (j end) is at the beam's i end is the column below that
                    ' end of the beam.
                    If .ix = Col_Calc_Db(bi).jx And .iy = Col_Calc_Db(bi).jy And .iz = Col_Calc_Db(bi).jz Then
                        .col_ld = Col_Calc_Db(bi).fug
                        ' col_ly records the column offset along the beam's axis as text prefixed
                        ' with C: lx for an X beam, ly for a Y beam. For example, lx -250 gives
                        ' C-250.
                        If .hou = "X" Then
                            .col_ly = "C" & Col_Calc_Db(bi).lx
                        Else
                            .col_ly = "C" & Col_Calc_Db(bi).ly
                        End If
                        sche = True : Exit For
                    End If
                Next
                If Not sche Then
                    For bi = 0 To Col_Calc_Count
                        If .ix = Col_Calc_Db(bi).ix And .iy = Col_Calc_Db(bi).iy And .iz = Col_Calc_Db(bi).iz Then
                            .col_ld = Col_Calc_Db(bi).fug
                            If .hou = "X" Then
                                .col_ly = "C" & Col_Calc_Db(bi).lx
                            Else
                                .col_ly = "C" & Col_Calc_Db(bi).ly
                            End If
                            sche = True : Exit For
                        End If
                    Next
                End If
                ' This loop runs even after a match above. A 基礎柱 at the i end therefore always
                ' overrides the earlier choice of ld and ly.
                For bi = 0 To Col_Calc_Count
                    If .ix = Col_Calc_Db(bi).ix And .iy = Col_Calc_Db(bi).iy And .iz = Col_Calc_Db(bi).iz _
                        And Col_Calc_Db(bi).bui = "基礎柱" Then
                        .col_ld = Col_Calc_Db(bi).fug
                        If .hou = "X" Then
                            .col_ly = "C" & Col_Calc_Db(bi).lx
                        Else
                            .col_ly = "C" & Col_Calc_Db(bi).ly
                        End If
                        sche = True : Exit For
                    End If
                Next
                '最大径間長は柱芯間で設定開始しているので、
                If Not sche Then Serch_Gir_Cross(ai, "L", .col_ld, .col_ly)

                ' sche is reset so the right end is searched without regard to what the left end
                ' found.
                sche = False
                For bi = 0 To Col_Calc_Count
                    ' On the right side the first search matches a column top with the beam j end,
                    ' and the second matches a column bottom.
                    If .jx = Col_Calc_Db(bi).jx And .jy = Col_Calc_Db(bi).jy And .jz = Col_Calc_Db(bi).jz Then
                        .col_rd = Col_Calc_Db(bi).fug
                        If .hou = "X" Then
                            .col_ry = "C" & Col_Calc_Db(bi).lx
                        Else
                            .col_ry = "C" & Col_Calc_Db(bi).ly
                        End If
                        sche = True : Exit For
                    End If
                Next
                ' Fallback: a column whose bottom (i end) is at the beam's j end, which is the
                ' column above.
                If Not sche Then
                    For bi = 0 To Col_Calc_Count
                        If .jx = Col_Calc_Db(bi).ix And .jy = Col_Calc_Db(bi).iy And .jz = Col_Calc_Db(bi).iz Then
                            .col_rd = Col_Calc_Db(bi).fug
                            If .hou = "X" Then
                                .col_ry = "C" & Col_Calc_Db(bi).lx
                            Else
                                .col_ry = "C" & Col_Calc_Db(bi).ly
                            End If
                            sche = True : Exit For
                        End If
                    Next
                End If
                ' As on the left, a 基礎柱 at the j end overrides any earlier right-end choice, and
                ' its match also keeps Serch_Gir_Cross from running.
                For bi = 0 To Col_Calc_Count
                    If .jx = Col_Calc_Db(bi).ix And .jy = Col_Calc_Db(bi).iy And .jz = Col_Calc_Db(bi).iz _
                        And Col_Calc_Db(bi).bui = "基礎柱" Then
                        .col_rd = Col_Calc_Db(bi).fug
                        If .hou = "X" Then
                            .col_ry = "C" & Col_Calc_Db(bi).lx
                        Else
                            .col_ry = "C" & Col_Calc_Db(bi).ly
                        End If
                        sche = True : Exit For
                    End If
                Next
                '最大径間長は柱芯間で設定開始しているので、
                If Not sche Then Serch_Gir_Cross(ai, "R", .col_rd, .col_ry)
                '     -共通点の基礎芯を記録
                For bi = 0 To Fnd_Calc_Count
                    ' A foundation at the beam's i end supplies its name, its level, its offset
                    ' along the beam axis prefixed with C, and its rotation ro. The first such
                    ' foundation wins.
                    If .ix = Fnd_Calc_Db(bi).ix And .iy = Fnd_Calc_Db(bi).iy And .iz = Fnd_Calc_Db(bi).iz Then
                        .fnd_l = Fnd_Calc_Db(bi).fug
                        .fnd_lv = Fnd_Calc_Db(bi).lv
                        If .hou = "X" Then
                            .fnd_ly = "C" & Fnd_Calc_Db(bi).lx
                        Else
                            .fnd_ly = "C" & Fnd_Calc_Db(bi).ly
                        End If
                        ' fnd_lr keeps the foundation's ro value unchanged.
                        .fnd_lr = Fnd_Calc_Db(bi).ro

                        ' When no lower column was found but an upper one was, ld takes the upper
                        ' column's name. This happens only at ends that sit on a foundation.
                        If Len(Trim(.col_ld)) <= 0 And Len(Trim(.col_lu)) > 0 Then
                            .col_ld = .col_lu
                            .col_ly = .col_ly
                        End If
                        Exit For
                    End If
                Next
                For bi = 0 To Fnd_Calc_Count
                    ' The same record is made for a foundation at the beam's j end, including the
                    ' fallback of col_rd to the upper column col_ru.
                    If .jx = Fnd_Calc_Db(bi).ix And .jy = Fnd_Calc_Db(bi).iy And .jz = Fnd_Calc_Db(bi).iz Then
                        .fnd_r = Fnd_Calc_Db(bi).fug
                        .fnd_rv = Fnd_Calc_Db(bi).lv
                        If .hou = "X" Then
                            .fnd_ry = "C" & Fnd_Calc_Db(bi).lx
                        Else
                            .fnd_ry = "C" & Fnd_Calc_Db(bi).ly
                        End If
                        .fnd_rr = Fnd_Calc_Db(bi).ro

                        If Len(Trim(.col_rd)) <= 0 And Len(Trim(.col_ru)) > 0 Then
                            .col_rd = .col_ru
                            .col_ry = .col_ry
                        End If
                        Exit For
                    End If
                Next

                '  - -左側隣接梁を探し出す
                schs = False
                ' schs and schng are reset for each beam, so a neighbour found for an earlier beam
                ' cannot carry over.
                schng = 0
                For bi = 0 To Gir_Calc_Count
                    If ai <> bi And Not Gir_Calc_Db(bi).dm Then      'もし自分自身を探し、それは飛ばす　非表示も外す、主筋　ないしもやは再登録
                        ' First choice for the left neighbour: a same-direction beam whose j end
                        ' meets this beam's i end. It runs the same way and ends where this one
                        ' starts.
                        If .ix = Gir_Calc_Db(bi).jx And .iy = Gir_Calc_Db(bi).jy And .iz = Gir_Calc_Db(bi).jz _
                        And .hou = Gir_Calc_Db(bi).hou Then     'X-Xどおし　Y-Yどおし

                            ' For example, lx 0 against a neighbour's lx 150 gives dx 150, which
                            ' exceeds 100, so the neighbour is not linked. Exit For still runs on
                            ' that coordinate match, so the scan stops there, and the reversed
                            ' search below runs because schs stayed False.
                            dx = Math.Abs(.lx - Gir_Calc_Db(bi).lx)
                            'lx>LX2つの距離が1ｍ以上は無関係と判断
                            If dx > 100 Then

                            Else
                                .gfu_L = Gir_Calc_Db(bi).fug
                                ' glv_L takes the neighbour's lv. Both fields are cleared later if
                                ' a slope test unlinks the neighbour.
                                .glv_L = Gir_Calc_Db(bi).lv
                                schng = bi
                                schs = True
                            End If
                            Exit For
                        End If
                    End If
                Next
                If Not schs Then
                    ' Fallback: a same-direction beam whose i end is also at this beam's i end, so
                    ' it runs the opposite way from the shared point.
                    For bi = 0 To Gir_Calc_Count    '基本的に逆向きではおかしい
                        If ai <> bi And Not Gir_Calc_Db(bi).dm Then
                            If .ix = Gir_Calc_Db(bi).ix And .iy = Gir_Calc_Db(bi).iy And .iz = Gir_Calc_Db(bi).iz _
                            And .hou = Gir_Calc_Db(bi).hou Then     'X-Xどおし　Y-Yどおし

                                dx = Math.Abs(.lx - Gir_Calc_Db(bi).lx)
                                'lx>LX2つの距離が1ｍ以上は無関係と判断
                                If dx > 100 Then

                                Else
                                    .gfu_L = Gir_Calc_Db(bi).fug
                                    .glv_L = Gir_Calc_Db(bi).lv
                                    schng = bi
                                    schs = True
                                End If
                                Exit For
                            End If
                        End If
                    Next
                End If
                ' - -右側隣接梁を探し出す
                Dim chgs As Boolean
                ' Right neighbour: the same rules applied to the j end. The first search matches a
                ' neighbour's j end, and the fallback matches its i end.
                chgs = False
                ' chgng is reset to 0 for each beam, like schng.
                chgng = 0
                For bi = 0 To Gir_Calc_Count
                    If ai <> bi And Not Gir_Calc_Db(bi).dm Then      'もし自分自身を探し、それは飛ばす　非表示も外す、主筋　ないしもやは再登録
                        If .jx = Gir_Calc_Db(bi).jx And .jy = Gir_Calc_Db(bi).jy And .jz = Gir_Calc_Db(bi).jz _
                        And .hou = Gir_Calc_Db(bi).hou Then     'X-Xどおし　Y-Yどおし

                            ' The same limit of 100 on the lx difference applies. A far match
                            ' still ends this loop and leaves chgs False, so the fallback runs.
                            dx = Math.Abs(.lx - Gir_Calc_Db(bi).lx)
                            'lx>LX2つの距離が1ｍ以上は無関係と判断
                            If dx > 100 Then

                            Else
                                ' The right neighbour's name and level are stored here and cleared
                                ' later if a slope test unlinks it.
                                .gfu_R = Gir_Calc_Db(bi).fug
                                .glv_R = Gir_Calc_Db(bi).lv
                                chgng = bi
                                chgs = True
                            End If
                            Exit For
                        End If
                    End If
                Next
                If Not chgs Then
                    For bi = 0 To Gir_Calc_Count    '基本的に逆向きではおかしい
                        If ai <> bi And Not Gir_Calc_Db(bi).dm Then
                            If .jx = Gir_Calc_Db(bi).ix And .jy = Gir_Calc_Db(bi).iy And .jz = Gir_Calc_Db(bi).iz _
                            And .hou = Gir_Calc_Db(bi).hou Then     'X-Xどおし　Y-Yどおし

                                dx = Math.Abs(.lx - Gir_Calc_Db(bi).lx)
                                'lx>LX2つの距離が1ｍ以上は無関係と判断
                                If dx > 100 Then

                                Else
                                    .gfu_R = Gir_Calc_Db(bi).fug
                                    .glv_R = Gir_Calc_Db(bi).lv
                                    chgng = bi
                                    chgs = True
                                End If
                                Exit For
                            End If
                        End If
                    Next
                End If
                ' The distance between the beam's two end points comes back in .dis, which the
                ' zero-length test just below reads.
                Call Calc_3DB_point_Dist(.ix, .iy, .iz, .jx, .jy, .jz, .dis)
                '傾斜地の場合（奇数階）－傾斜で交差の橋渡ししている場合は欠如　ないし微修正を要する
                Dim sc_kaku As Double
                Dim gir_kaku0, gir_kaku1, gir_kaku2 As Double
                ' These angle holders are reset for each beam, so values from the previous beam
                ' are never compared.
                sc_kaku = 0 : scan_kaku = 0 : gir_kaku = 0
                ' A zero-length beam, or one with no neighbour found, skips both angle tests. The
                ' wall search at 1130 still runs for it.
                If .dis <= 0 Then

                    GoTo 1130
                End If
                gir_kaku0 = 0 : gir_kaku1 = 0 : gir_kaku2 = 0
                If schs = False And chgs = False Then GoTo 1130
                ' For an X beam the arguments are (dy, dx), so the tangent is dy/dx, the plan offset
                ' per unit along X; for a Y beam they are (dx, dy), giving dx/dy. A reversed
                ' neighbour gives the same tangent, so direction of input does not matter.
                sc_kaku = If(.hou = "X", Math.Atan2(.jy - .iy, .jx - .ix), Math.Atan2(.jx - .ix, .jy - .iy))    '角度の生成（三角関数）	
                ' gir_kaku0 is this beam's plan tangent. For example, an X beam from (0,0) to
                ' (6000,300) gives Atan2(300,6000), a tangent of 0.05. A beam with no run along
                ' its own axis gives ±90 degrees, and its very large tangent then exceeds dw_cross
                ' against any neighbour of ordinary slope.
                gir_kaku0 = Math.Tan(sc_kaku)
                If schs Then
                    ' The left neighbour's tangent uses the same argument order as this beam,
                    ' chosen by this beam's hou. That is also the neighbour's hou, because the
                    ' search required equal hou.
                    scan_kaku = If(.hou = "X", Math.Atan2(Gir_Calc_Db(schng).jy - Gir_Calc_Db(schng).iy, Gir_Calc_Db(schng).jx - Gir_Calc_Db(schng).ix), Math.Atan2(Gir_Calc_Db(schng).jx - Gir_Calc_Db(schng).ix, Gir_Calc_Db(schng).jy - Gir_Calc_Db(schng).iy))
                    gir_kaku1 = Math.Tan(scan_kaku)
                    ' A neighbour whose plan slope differs by more than dw_cross is unlinked. Its
                    ' name and level are cleared and it takes no part in the elevation test.
                    If Math.Abs(gir_kaku0 - gir_kaku1) > dw_cross Then
                        '角度が15度以上に	
                        .gfu_L = "" : .glv_L = 0 : schs = False
                    End If
                End If
                If chgs Then
                    ' The right neighbour's plan tangent is computed exactly as the left one was.
                    gir_kaku = If(.hou = "X", Math.Atan2(Gir_Calc_Db(chgng).jy - Gir_Calc_Db(chgng).iy, Gir_Calc_Db(chgng).jx - Gir_Calc_Db(chgng).ix), Math.Atan2(Gir_Calc_Db(chgng).jx - Gir_Calc_Db(chgng).ix, Gir_Calc_Db(chgng).jy - Gir_Calc_Db(chgng).iy))
                    gir_kaku2 = Math.Tan(gir_kaku)
                    If Math.Abs(gir_kaku0 - gir_kaku2) > dw_cross Then
                        '角度が15度以上に	
                        .gfu_R = "" : .glv_R = 0 : chgs = False
                    End If
                End If

                'もし傾斜であれば、Y軸ではなく、Z軸で本梁とスラブ芯の交差位置を決定
                If .hou = "X" Then
                    ' Elevation test: the tangent is rise over run along the beam axis. For
                    ' example, iz 0 and jz 300 over a run of 6000 give 0.05, and a flat beam gives
                    ' 0.
                    sc_kaku = Math.Atan2(.jz - .iz, .jx - .ix)    '角度の生成（三角関数）	
                Else
                    sc_kaku = Math.Atan2(.jz - .iz, .jy - .iy)    '角度の生成（三角関数）	
                End If
                gir_kaku0 = Math.Tan(sc_kaku)
                Dim dx_gir As Double
                dx_gir = 0
                ' Only a neighbour still linked after the plan test is checked here, because the
                ' plan test sets schs to False when it unlinks one.
                If schs Then
                    If .hou = "X" Then
                        scan_kaku = Math.Atan2(Gir_Calc_Db(schng).jz - Gir_Calc_Db(schng).iz, Gir_Calc_Db(schng).jx - Gir_Calc_Db(schng).ix)
                    Else

                        scan_kaku = Math.Atan2(Gir_Calc_Db(schng).jz - Gir_Calc_Db(schng).iz, Gir_Calc_Db(schng).jy - Gir_Calc_Db(schng).iy)
                    End If
                    gir_kaku1 = Math.Tan(scan_kaku)
                    ' For example, this beam at 0.05 and a neighbour at 0.3 differ by 0.25. That
                    ' is more than dw_cross at its default of 1/6, so the link is cleared.
                    dx_gir = Math.Abs(gir_kaku0 - gir_kaku1)
                    If dx_gir > dw_cross Then
                        '角度が15度以上に	
                        .gfu_L = "" : .glv_L = 0 : schs = False
                    End If
                End If
                ' The right neighbour gets the same elevation test, using chgng.
                If chgs Then
                    If .hou = "X" Then
                        gir_kaku = Math.Atan2(Gir_Calc_Db(chgng).jz - Gir_Calc_Db(chgng).iz, Gir_Calc_Db(chgng).jx - Gir_Calc_Db(chgng).ix)
                    Else

                        gir_kaku = Math.Atan2(Gir_Calc_Db(chgng).jz - Gir_Calc_Db(chgng).iz, Gir_Calc_Db(chgng).jy - Gir_Calc_Db(chgng).iy)
                    End If
                    gir_kaku2 = Math.Tan(gir_kaku)
                    dx_gir = Math.Abs(gir_kaku0 - gir_kaku2)
                    If dx_gir > dw_cross Then
                        '角度が15度以上に	
                        .gfu_R = "" : .glv_R = 0 : chgs = False
                    End If
                End If
1130:
                '-------------------袖壁の上部の筋である同じ軸上に連続するのか、外れているのかを確認
                sche = False
                ' Looks for a wall in the same direction whose x4 corner is at the beam i end. A
                ' 垂腰壁 with no upper side width still ends the search with no data, so the j-end
                ' search below does not run.
                For bi = 0 To Wal_Calc_Count
                    ' A wall lies under the beam when it runs in the same direction and its x4
                    ' corner is at the beam's i end. Only 垂腰壁 and 全面壁 are handled, and any other
                    ' type lets the loop continue.
                    If .hou = Wal_Calc_Db(bi).hou And .ix = Wal_Calc_Db(bi).x4 And .iy = Wal_Calc_Db(bi).y4 _
                    And .iz = Wal_Calc_Db(bi).z4 Then
                        Module_Sharing_Ele_Wal.Wal_Ele_Get(Wal_Calc_Db(bi).fug)
                        If Wal_Typ = "垂腰壁" Then
                            If Val(Wal_Sde_U) <= 0 Then
                                '----------------------上側袖壁がない！
                            Else
                                ' wpl_fu and wpl_at take the wall's wpl and wat.
                                .wpl_fu = Wal_Calc_Db(bi).wpl
                                .wpl_at = Wal_Calc_Db(bi).wat
                            End If
                            sche = True : Exit For
                        ElseIf Wal_Typ = "全面壁" Then
                            ' A 全面壁 records its wpl and wat with no side-width test and ends the
                            ' search.
                            .wpl_fu = Wal_Calc_Db(bi).wpl
                            .wpl_at = Wal_Calc_Db(bi).wat
                            sche = True : Exit For
                        End If
                    End If
                Next
                If Not sche Then
                    ' Fallback from the j end. Here a 垂腰壁 with no upper side does not stop the
                    ' loop, so a later wall can still match.
                    For bi = 0 To Wal_Calc_Count
                        ' Fallback match: the wall's x3 corner is at the beam's j end.
                        If .hou = Wal_Calc_Db(bi).hou And .jx = Wal_Calc_Db(bi).x3 And .jy = Wal_Calc_Db(bi).y3 _
                        And .jz = Wal_Calc_Db(bi).z3 Then
                            Module_Sharing_Ele_Wal.Wal_Ele_Get(Wal_Calc_Db(bi).fug)
                            If Wal_Typ = "垂腰壁" Then
                                If Val(Wal_Sde_U) <= 0 Then
                                    '----------------------上側袖壁がない！
                                Else
                                    .wpl_fu = Wal_Calc_Db(bi).wpl
                                    .wpl_at = Wal_Calc_Db(bi).wat
                                    Exit For
                                End If
                            ElseIf Wal_Typ = "全面壁" Then
                                .wpl_fu = Wal_Calc_Db(bi).wpl
                                .wpl_at = Wal_Calc_Db(bi).wat
                                Exit For
                            End If
                        End If
                    Next
                End If
            End With
        Next '<----XX-ai----	
        '=================================================


        '----------------壁面端部の柱芯間距離(lz）を求める =========================
        '----------------壁面のある通りの梁まで距離を求める=====================
        Dim fdw As Boolean
        ' For each wall, this loop recomputes its length lx from the columns at its ends and links
        ' the beams above and below it by corner. It then rebuilds iz, jz and lz from those beams.
        For ai = 0 To Wal_Calc_Count
            With Wal_Calc_Db(ai)
                '-------------------------L壁が想定居場所から梁ではなく前提柱下端に変化した場合に対応-------
                Dim px1, px2 As Double
                px1 = 0 : px2 = 0
                ' lx is rebuilt from column centres. With no column at an end, the raw wall corner
                ' coordinate (x or y by direction) is used instead.
                .lx = 0
                If .hou = "X" Then
                    ' The defaults are the raw corner coordinates along the wall's axis. They stay
                    ' in use when no column is found at that end.
                    px1 = .x1 : px2 = .x2
                Else
                    px1 = .y1 : px2 = .y2
                End If
                'x面など軸方向に左側に柱がある場合１
                fdw = False
                For bi = 0 To Col_Calc_Count
                    ' A column is taken at the first corner only when it has a name and its bottom
                    ' is at the wall's x1 corner. The first such column wins.
                    If Len(Trim(Col_Calc_Db(bi).fug)) > 0 And .x1 = Col_Calc_Db(bi).ix And .y1 = Col_Calc_Db(bi).iy And .z1 = Col_Calc_Db(bi).iz Then
                        .cfu_L = Col_Calc_Db(bi).fug
                        Dim toz_l, toz_r As Double
                        toz_l = 0 : toz_r = 0
                        If .hou = "X" Then
                            .cyo_L = "C" & Col_Calc_Db(bi).lx
                            ' For an X wall the column's x position, its lx offset and its width
                            ' bb are used. The Y branch below uses y, ly and dd instead.
                            px1 = Col_Calc_Db(bi).ix
                            toz_l = Col_Calc_Db(bi).lx
                            toz_r = Col_Calc_Db(bi).bb
                            fdw = True
                        ElseIf .hou = "Y" Then
                            .cyo_L = "C" & Col_Calc_Db(bi).ly
                            px1 = Col_Calc_Db(bi).iy
                            toz_l = Col_Calc_Db(bi).ly
                            toz_r = Col_Calc_Db(bi).dd
                            fdw = True

                        End If
                        ' cro_L keeps the column rotation, which decides just below whether the
                        ' other plan dimension is used.
                        .cro_L = Col_Calc_Db(bi).ro
                        ' In a column turned 90 or 270 degrees its depth and width swap across the
                        ' wall axis, so dd replaces bb for an X wall, and bb replaces dd for a Y
                        ' wall.
                        If .cro_L = 90 Or .cro_L = -90 Or .cro_L = 270 Or .cro_L = -270 Then
                            ' For example, a column turned 90 degrees with bb 500 and dd 600 on an
                            ' X wall uses 600 as its width.
                            If .hou = "X" Then toz_r = Col_Calc_Db(bi).dd
                            If .hou = "Y" Then toz_r = Col_Calc_Db(bi).bb
                        End If
                        ' Column position plus its offset plus half its width. For example, ix
                        ' 1000, lx -250 and bb 500 give 1000 - 250 + 250 = 1000.
                        px1 = px1 + toz_l + toz_r / 2   '----柱芯位置に寸法の半分を移動-----------
                        Exit For
                    End If
                Next

                'x面などで右に柱がある場合 
                fdw = False
                For bi = 0 To Col_Calc_Count
                    If Len(Trim(Col_Calc_Db(bi).fug)) > 0 And .x2 = Col_Calc_Db(bi).ix And .y2 = Col_Calc_Db(bi).iy And .z2 = Col_Calc_Db(bi).iz Then
                        .cfu_R = Col_Calc_Db(bi).fug
                        Dim toz_l, toz_r As Double
                        toz_l = 0 : toz_r = 0
                        If .hou = "X" Then
                            .cyo_R = "C" & Col_Calc_Db(bi).lx
                            ' For example, a column at ix 7000 with lx 0 and bb 500 gives px2 =
                            ' 7000 + 0 - 250 = 6750. With px1 at 1000 from the left end, lx
                            ' becomes 5750.
                            px2 = Col_Calc_Db(bi).ix
                            toz_l = Col_Calc_Db(bi).lx
                            toz_r = Col_Calc_Db(bi).bb
                            fdw = True
                        ElseIf .hou = "Y" Then
                            .cyo_R = "C" & Col_Calc_Db(bi).ly
                            px2 = Col_Calc_Db(bi).iy
                            toz_l = Col_Calc_Db(bi).ly
                            toz_r = Col_Calc_Db(bi).dd
                            fdw = True
                        End If
                        .cro_R = Col_Calc_Db(bi).ro
                        If .cro_R = 90 Or .cro_R = -90 Or .cro_R = 270 Or .cro_R = -270 Then
                            If .hou = "X" Then toz_r = Col_Calc_Db(bi).dd
                            If .hou = "Y" Then toz_r = Col_Calc_Db(bi).bb
                        End If
                        ' On the right end half the width is subtracted rather than added.
                        px2 = px2 + toz_l - toz_r / 2   '----柱芯位置に寸法の半分を移動-----------

                        Exit For
                    End If
                Next
                ' Abs keeps lx non-negative whichever end lies further along the axis.
                .lx = Math.Abs(px2 - px1)

                ' lz is cleared first and set only at the end, from the rebuilt iz and jz.
                .lz = 0
                Dim fu_u0, fu_u1 As Double
                ' Defaults are the wall's own top corners. They are replaced by the underside of a
                ' same-direction beam above: beam iz + lv - dd.
                fu_u0 = .z4 : fu_u1 = .z3
                ' These flags record which top corners found a beam. They drive the copy of one
                ' end's level to the other further down.
                Dim fu_u_dw, fu_u_dw1 As Boolean
                fu_u_dw = False : fu_u_dw1 = False
                ' Beam above at the wall's x4 corner: same direction, named, and with its i end
                ' exactly at x4, y4, z4. The first such beam wins.
                For bi = 0 To Gir_Calc_Count
                    If .hou = Gir_Calc_Db(bi).hou Then  '同じX方向、Y方向梁に限る

                        If Len(Trim(Gir_Calc_Db(bi).fug)) > 0 And .x4 = Gir_Calc_Db(bi).ix And .y4 = Gir_Calc_Db(bi).iy And .z4 = Gir_Calc_Db(bi).iz Then
                            .gfu_U = Gir_Calc_Db(bi).fug
                            .glv_U = Gir_Calc_Db(bi).lv
                            .gir_dd_u = Gir_Calc_Db(bi).dd
                            ' For example, iz 3000, lv 0 and dd 600 give an underside of 2400.
                            fu_u0 = Gir_Calc_Db(bi).iz + Gir_Calc_Db(bi).lv - Gir_Calc_Db(bi).dd
                            fu_u_dw = True
                            Exit For
                        End If
                    End If
                Next
                For bi = 0 To Gir_Calc_Count
                    If .hou = Gir_Calc_Db(bi).hou Then  '同じX方向、Y方向梁に限る

                        ' At the wall's x3 corner, a beam qualifies when its j end is at x3, y3,
                        ' z3. If both corners find beams, this beam's name, lv and dd overwrite
                        ' the ones found at x4.
                        If Len(Trim(Gir_Calc_Db(bi).fug)) > 0 And .x3 = Gir_Calc_Db(bi).jx And .y3 = Gir_Calc_Db(bi).jy And .z3 = Gir_Calc_Db(bi).jz Then
                            .gfu_U = Gir_Calc_Db(bi).fug
                            .glv_U = Gir_Calc_Db(bi).lv
                            .gir_dd_u = Gir_Calc_Db(bi).dd
                            fu_u1 = Gir_Calc_Db(bi).jz + Gir_Calc_Db(bi).lv - Gir_Calc_Db(bi).dd
                            fu_u_dw1 = True
                            Exit For
                        End If
                    End If
                Next
                Dim fu_d0, fu_d1 As Double
                ' The bottom levels default to the wall's bottom corners z1 and z2. Each is
                ' replaced by the top of a same-direction beam found below at that corner.
                fu_d0 = .z1 : fu_d1 = .z2
                Dim fu_d_dw, fu_d_dw1 As Boolean
                fu_d_dw = False : fu_d_dw1 = False
                For bi = 0 To Gir_Calc_Count
                    If .hou = Gir_Calc_Db(bi).hou Then  '同じX方向、Y方向梁に限る

                        ' Beam below at the wall's x1 corner: its i end must be exactly at x1, y1,
                        ' z1.
                        If Len(Trim(Gir_Calc_Db(bi).fug)) > 0 And .x1 = Gir_Calc_Db(bi).ix And .y1 = Gir_Calc_Db(bi).iy And .z1 = Gir_Calc_Db(bi).iz Then
                            .gfu_D = Gir_Calc_Db(bi).fug
                            .glv_D = Gir_Calc_Db(bi).lv
                            .gir_dd_d = Gir_Calc_Db(bi).dd

                            ' The bottom level is the top of the same-direction beam below (iz +
                            ' lv) plus mas_hh. For example, iz 0, lv 0 and mas_hh 150 give 150.
                            fu_d0 = Gir_Calc_Db(bi).iz + Gir_Calc_Db(bi).lv

                            ' mas_fu and mas_hh are copied from the beam below. When both bottom
                            ' corners find beams, the values from the x2 corner, set next, are
                            ' kept.
                            .mas_fu = Gir_Calc_Db(bi).mas_fu
                            .mas_hh = Gir_Calc_Db(bi).mas_hh
                            fu_d0 = fu_d0 + .mas_hh

                            fu_d_dw = True
                            Exit For

                        End If
                    End If
                Next
                For bi = 0 To Gir_Calc_Count
                    If .hou = Gir_Calc_Db(bi).hou Then  '同じX方向、Y方向梁に限る

                        ' At the wall's x2 corner, a beam qualifies when its j end is at x2, y2,
                        ' z2.
                        If Len(Trim(Gir_Calc_Db(bi).fug)) > 0 And .x2 = Gir_Calc_Db(bi).jx And .y2 = Gir_Calc_Db(bi).jy And .z2 = Gir_Calc_Db(bi).jz Then
                            .gfu_D = Gir_Calc_Db(bi).fug
                            .glv_D = Gir_Calc_Db(bi).lv

                            .gir_dd_d = Gir_Calc_Db(bi).dd

                            fu_d1 = Gir_Calc_Db(bi).jz + Gir_Calc_Db(bi).lv

                            .mas_fu = Gir_Calc_Db(bi).mas_fu
                            .mas_hh = Gir_Calc_Db(bi).mas_hh
                            fu_d1 = fu_d1 + .mas_hh

                            fu_d_dw1 = True
                            Exit For
                        End If
                    End If
                Next


                ' When a beam was found at only one end, its level is copied to the other end.
                ' Without this the average below would mix a beam level with a raw wall corner.
                If fu_u_dw = False And fu_u_dw1 = True Then
                    fu_u0 = fu_u1
                ElseIf fu_u_dw = True And fu_u_dw1 = False Then
                    fu_u1 = fu_u0
                End If
                If fu_d_dw = False And fu_d_dw1 = True Then
                    fu_d0 = fu_d1
                ElseIf fu_d_dw = True And fu_d_dw1 = False Then
                    fu_d1 = fu_d0
                End If


                ' iz and jz become mid-length averages, and lz is the clear height. For example,
                ' bottoms 0 and 0 and tops 2400 and 2400 give lz = 2400.
                .iz = (fu_d0 + fu_d1) / 2
                .jz = (fu_u0 + fu_u1) / 2
                ' When no beam is found at any corner, the levels are averages of z1/z2 and z4/z3,
                ' so lz is the wall's own mean height.
                .lz = .jz - .iz
            End With
        Next	'<------壁面端部の柱芯間距離(lz）を求める =========================

        '梁をメインにこの上に水平にある小梁端部位置を探す－ここでの狙いは交差点の部分分解
        Dim ig1 As Integer  '配置小梁
        ' This first floor pass only counts the beam and slab entries that the second pass may
        ' write, so Cbe_Calc_Db and Slb_Calc_Db can be sized before any entry is filled.
        For ai = 0 To Flo_Calc_Count
            With Flo_Calc_Db(ai)    'スラブに関して
                ' The Flo_Cbe_* and Flo_Slb_* arrays and counts read in this pass are the ones
                ' left by this call for the floor named fug.
                Call Flo_Ele_Get(.fug)
                '-----------上下に梁があってそれが飛び地になっている場合_想定線上に新たに梁を設定し隣接梁との間に思い概念－－－－－－-
                For ci = 0 To Flo_Cbe_n
                    ' A line is counted only when it has a name and both range references are
                    ' longer than one character, such as X2 and X4.
                    If Len(Trim(Flo_Cbe_fu(ci))) > 0 And Len(Trim(Flo_Cbe_fr1(ci))) > 1 And Len(Trim(Flo_Cbe_fr2(ci))) > 1 Then
                        '----------ｘ・Y第何のみ要素を取得-------
                        Dim isu1, isu2, isu3 As Integer     'isu1はスラブラインの最初、isu2はスラブラインの終了
                        ' Val(Mid(..., 2)) drops the axis letter, so "X3" gives 3. The swap below
                        ' makes the range ascending.
                        isu1 = Val(Mid(Flo_Cbe_fr1(ci), 2))
                        isu2 = Val(Mid(Flo_Cbe_fr2(ci), 2))
                        If isu1 > isu2 Then
                            isu3 = isu1
                            isu1 = isu2
                            isu2 = isu3
                        End If
                        Dim sg2, sg3 As Integer
                        sg2 = isu1 : sg3 = isu2
                        ' One count per axis number from isu1 to isu2 inclusive. For example, X2
                        ' to X4 adds 3. ig1 only drives the loop.
                        For ig1 = sg2 To sg3

                            ' The second pass writes one entry per line index but skips lines that
                            ' fail its extra checks. This count can therefore exceed what is
                            ' written, and the leftover slots keep a blank fug, which the later
                            ' loops skip.
                            Cbe_Calc_Count = Cbe_Calc_Count + 1  'データー更新
                        Next
                    End If
                Next	'<----配置要素ごとの検討完了

                '-----------上下に梁があってそれが飛び地になっている場合-------------
                '==スラブに関して,データー更新をするのではなくデータのみ更新
                For ci = 0 To Flo_Slb_n
                    If Len(Trim(Flo_Slb_fu(ci))) > 0 And Len(Trim(Flo_Slb_x1(ci))) > 1 And Len(Trim(Flo_Slb_x2(ci))) > 1 Then
                        ' One slab slot is counted per listed slab with a name and both x
                        ' references. The second pass also checks the y references and the ranges,
                        ' so some slots may stay empty.
                        Slb_Calc_Count = Slb_Calc_Count + 1 'データー更新
                    End If
                Next	'<----配置要素ごとの検討完了
            End With	'<------スラブに関して
        Next 'ai
        '----------------------------------------------------------------------------------
        '*****************************************************
        If Cbe_Calc_Count < 0 Then Cbe_Calc_Count = 0
        ' ReDim without Preserve discards earlier contents. Indexes run 0 to Cbe_Calc_Count, which
        ' matches the inclusive loops below.
        ReDim Cbe_Calc_Db(Cbe_Calc_Count)       '梁サイズ再設定	
        Dim cbe_nn As Integer
        ' cbe_nn is the next free slot in Cbe_Calc_Db. It is not reset per floor, so all floors
        ' write one after another into the same array.
        cbe_nn = 0

        If Slb_Calc_Count < 0 Then Slb_Calc_Count = 0
        ' The slab array is sized the same way, also without Preserve.
        ReDim Slb_Calc_Db(Slb_Calc_Count)       'スラブサイズ再設定
        Dim slb_nn As Integer
        ' slb_nn is the next free slab slot and runs across floors, like cbe_nn.
        slb_nn = 0
        '****************************************************
        '*****************************************
        For ai = 0 To Flo_Calc_Count
            ' flo_gx1 and flo_gx2 name X beams found at corners 1 and 4, with corners 2 and 3 as
            ' fallbacks. flo_gy1 and flo_gy2 name Y beams at corners 1 and 2, with corners 4 and 3
            ' as fallbacks. bb holds each beam's width and dd its lx. All are reset per floor, so
            ' a floor with no beams gets zeros.
            Dim flo_gx1, flo_gx2, flo_gy1, flo_gy2 As String
            Dim flo_bb1, flo_bb2, flo_bb3, flo_bb4 As Double
            Dim flo_dd1, flo_dd2, flo_dd3, flo_dd4 As Double
            flo_gx1 = "" : flo_gx2 = "" : flo_gy1 = "" : flo_gy2 = ""
            flo_bb1 = 0 : flo_bb2 = 0 : flo_bb3 = 0 : flo_bb4 = 0
            flo_dd1 = 0 : flo_dd2 = 0 : flo_dd3 = 0 : flo_dd4 = 0

            Dim skm1, skm2 As Integer
            ' skm1 marks where this floor's beam entries begin in Cbe_Calc_Db. The crossing loop
            ' after the division lines walks from there.
            skm1 = cbe_nn : skm2 = slb_nn
            With Flo_Calc_Db(ai)    '-------スラブと梁の２元処理（スラブの大きさ段入りなどから梁生成を行う）------

                '----------------------外周梁生成
                '-------------------上側梁左

                For bi = 0 To Gir_Calc_Count
                    ' There is no Exit For here, so when several X beams start at corner 1, the
                    ' last one in the array wins.
                    If .x1 = Gir_Calc_Db(bi).ix And .y1 = Gir_Calc_Db(bi).iy And .z1 = Gir_Calc_Db(bi).iz _
                        And Gir_Calc_Db(bi).hou = "X" Then
                        flo_gx1 = Gir_Calc_Db(bi).fug : flo_bb1 = Gir_Calc_Db(bi).bb : flo_dd1 = Gir_Calc_Db(bi).lx
                    End If
                Next
                'X-X-Z点名の梁より小梁の配置点＝小梁交点を読み込み（小梁下端の梁の主筋が大梁をこえてしまう可能性のため）
                If flo_bb1 <= 0 Then
                    ' Runs only when no width was found: an X beam whose j end is at corner 2.
                    For bi = 0 To Gir_Calc_Count
                        If .x2 = Gir_Calc_Db(bi).jx And .y2 = Gir_Calc_Db(bi).jy And .z2 = Gir_Calc_Db(bi).jz _
                            And Gir_Calc_Db(bi).hou = "X" Then
                            flo_gx1 = Gir_Calc_Db(bi).fug : flo_bb1 = Gir_Calc_Db(bi).bb : flo_dd1 = Gir_Calc_Db(bi).lx
                        End If
                    Next
                End If
                '				自分自身の小梁点を見つける .x4など
                For bi = 0 To Gir_Calc_Count
                    ' X beam on the far y edge: its i end is at corner 4, with a j end at corner 3
                    ' as the fallback.
                    If .x4 = Gir_Calc_Db(bi).ix And .y4 = Gir_Calc_Db(bi).iy And .z4 = Gir_Calc_Db(bi).iz _
                        And Gir_Calc_Db(bi).hou = "X" Then
                        flo_gx2 = Gir_Calc_Db(bi).fug : flo_bb2 = Gir_Calc_Db(bi).bb : flo_dd2 = Gir_Calc_Db(bi).lx
                    End If
                Next
                If flo_bb2 <= 0 Then
                    For bi = 0 To Gir_Calc_Count
                        If .x3 = Gir_Calc_Db(bi).jx And .y3 = Gir_Calc_Db(bi).jy And .z3 = Gir_Calc_Db(bi).jz _
                            And Gir_Calc_Db(bi).hou = "X" Then
                            flo_gx2 = Gir_Calc_Db(bi).fug : flo_bb2 = Gir_Calc_Db(bi).bb : flo_dd2 = Gir_Calc_Db(bi).lx
                        End If
                    Next

                End If
                ' Y beam on the x1 edge: its i end is at corner 1, or else its j end is at corner
                ' 4.
                For bi = 0 To Gir_Calc_Count
                    If .x1 = Gir_Calc_Db(bi).ix And .y1 = Gir_Calc_Db(bi).iy And .z1 = Gir_Calc_Db(bi).iz _
                        And Gir_Calc_Db(bi).hou = "Y" Then
                        flo_gy1 = Gir_Calc_Db(bi).fug : flo_bb3 = Gir_Calc_Db(bi).bb : flo_dd3 = Gir_Calc_Db(bi).lx
                    End If
                Next
                If flo_bb3 <= 0 Then
                    For bi = 0 To Gir_Calc_Count
                        If .x4 = Gir_Calc_Db(bi).jx And .y4 = Gir_Calc_Db(bi).jy And .z4 = Gir_Calc_Db(bi).jz _
                            And Gir_Calc_Db(bi).hou = "Y" Then
                            flo_gy1 = Gir_Calc_Db(bi).fug : flo_bb3 = Gir_Calc_Db(bi).bb : flo_dd3 = Gir_Calc_Db(bi).lx
                        End If
                    Next
                End If
                ' Y beam on the x2 edge: its i end is at corner 2, or else its j end is at corner
                ' 3.
                For bi = 0 To Gir_Calc_Count
                    If .x2 = Gir_Calc_Db(bi).ix And .y2 = Gir_Calc_Db(bi).iy And .z2 = Gir_Calc_Db(bi).iz _
                        And (Gir_Calc_Db(bi).hou = "Y") Then
                        flo_gy2 = Gir_Calc_Db(bi).fug : flo_bb4 = Gir_Calc_Db(bi).bb : flo_dd4 = Gir_Calc_Db(bi).lx
                    End If
                Next
                If flo_bb4 <= 0 Then
                    For bi = 0 To Gir_Calc_Count
                        If .x3 = Gir_Calc_Db(bi).jx And .y3 = Gir_Calc_Db(bi).jy And .z3 = Gir_Calc_Db(bi).jz _
                            And (Gir_Calc_Db(bi).hou = "Y") Then
                            flo_gy2 = Gir_Calc_Db(bi).fug : flo_bb4 = Gir_Calc_Db(bi).bb : flo_dd4 = Gir_Calc_Db(bi).lx
                        End If
                    Next
                End If
                '	管理上の配置位置　小梁交差点位置反映（但しこれは自己を生成するためのベースであり、最終調整として、梁芯から小梁までの長さの計算を行う必要あり）		
                .jx1 = (.x1 + flo_dd3 + (.x4 + flo_dd3)) / 2
                ' jx2 is the mean of x2 and x3, shifted by the lx of the Y beam on the x2 edge.
                ' For example, x2 6000, x3 6200 and flo_dd4 50 give 6150. jx1, jy1 and jy2 are
                ' built the same way.
                .jx2 = (.x2 + flo_dd4 + (.x3 + flo_dd4)) / 2
                .jy1 = (.y1 + flo_dd1 + (.y2 + flo_dd1)) / 2
                .jy2 = (.y4 + flo_dd2 + (.y3 + flo_dd2)) / 2


                Dim flo_x_lx, flo_y_ly As Double
                ' Averaging opposite edges gives one span for a non-rectangular panel.
                flo_x_lx = (Math.Abs(.x2 - .x1) + Math.Abs(.x3 - .x4)) / 2
                flo_y_ly = (Math.Abs(.y4 - .y1) + Math.Abs(.y3 - .y2)) / 2
                ' Clear width: centre span plus the offset difference, minus half of each side
                ' beam's width. For example, span 6000, offsets 0 and widths 400 and 400 give wx =
                ' 5600.
                .wx = flo_x_lx + (flo_dd4 - flo_dd3) - (flo_bb3 / 2 + flo_bb4 / 2)
                ' wy is the same as wx for the y direction, using the X beams found at corners 1
                ' and 4.
                .wy = flo_y_ly + (flo_dd2 - flo_dd1) - (flo_bb1 / 2 + flo_bb2 / 2)


                '-----------------------------------------------
                'これにより小梁分です外側前提位置が生成
                'これをベースに、分割情報梁生成間隔情報を加えて本生成を行う
                '管理上の配置位置　分割情報梁生成間隔情報を加える	

                Call Flo_Ele_Get(.fug)
                ' A floor with no division in either direction produces no beams or slabs. Its
                ' slots from the sizing pass stay empty.
                If Flo_Bun_x <= 0 Or Flo_Bun_y <= 0 Then Continue For
                '---------分割配列からx,y（点x,yを求める）--------------
                Dim ckbx(Flo_Bun_x), ckby(Flo_Bun_y) As Double
                '---------------X座標の建設----------------
                Dim bunx, buny As Double
                ' bunx and buny are the spans between the adjusted edge lines. They are used only
                ' for equal spacing.
                bunx = Math.Abs(.jx2 - .jx1) : buny = Math.Abs(.jy2 - .jy1)
                ' A blank or zero first pitch means equal spacing. For example, 6000 split into 3
                ' gives 2000 steps from jx1.
                If Val(Flo_Kyo_x(0)) <= 0 Then 'xは均等
                    ckbx(0) = .jx1
                    For bi = 1 To Flo_Bun_x
                        ' Equal spacing always steps upward from jx1 by bunx / Flo_Bun_x.
                        ckbx(bi) = ckbx(bi - 1) + bunx / (Flo_Bun_x)
                    Next
                Else
                    '---xは異なる---------------------------
                    ckbx(0) = .x1
                    ' Custom pitches are added one per division. After the loop bi equals
                    ' Flo_Bun_x, so the first and last lines are pinned to jx1 and jx2 whatever
                    ' the pitches sum to.
                    For bi = 1 To Flo_Bun_x - 1
                        ' Interior lines build on x1, not jx1. For example, x1 0 with pitches 2000
                        ' and 1500 and three divisions gives interior lines at 2000 and 3500.
                        ckbx(bi) = ckbx(bi - 1) + Val(Flo_Kyo_x(bi - 1))
                    Next
                    ckbx(0) = .jx1 : ckbx(bi) = .jx2
                End If

                '-------------ｙ座標の作成-----------------
                If Val(Flo_Kyo_y(0)) <= 0 Then	'yは均等
                    ckby(0) = .jy1
                    For bi = 1 To Flo_Bun_y
                        ckby(bi) = ckby(bi - 1) + buny / (Flo_Bun_y)
                    Next
                Else
                    '-------yは異なる--------------------------
                    ckby(0) = .y1
                    For bi = 1 To Flo_Bun_y - 1
                        ' Custom y pitches also build on y1, and the last line is pinned to jy2
                        ' just below.
                        ckby(bi) = ckby(bi - 1) + Val(Flo_Kyo_y(bi - 1))
                    Next
                    ckby(0) = .jy1 : ckby(bi) = .jy2
                End If
                '****************本番　配列操作を行う*************************
                '    ---------一旦、仕分け用配列を生成-----------
                Flo_Local_bun_x = Flo_Bun_x
                Flo_Local_bun_y = Flo_Bun_y
                ReDim Flo_Local_x(Flo_Local_bun_x), Flo_Local_y(Flo_Local_bun_y)

                ' Number of grid segments: Bx·(By+1) along X plus By·(Bx+1) along Y. For example,
                ' Bx 2 and By 3 give 8 + 9 = 17, with indices 0 to 17 after ReDim.
                Local_cbe_n = Flo_Bun_x * (Flo_Bun_y + 1) + Flo_Bun_y * (Flo_Bun_x + 1)			'xx=?のときx-x-0-0(デフォルトは外周線-０)方向i->Jを追加	
                ' ReDim clears these arrays for each floor. Slots after the last one written keep
                ' blank names, and the crossing loop skips them.
                ReDim Local_Cbe_fu(Local_cbe_n)
                ReDim Local_Cbe_ho(Local_cbe_n)
                ReDim Local_Cbe_bb(Local_cbe_n)
                ReDim Local_Cbe_lv(Local_cbe_n)
                ReDim Local_Cbe_ix(Local_cbe_n)
                ReDim Local_Cbe_iy(Local_cbe_n)
                ReDim Local_Cbe_jx(Local_cbe_n)
                ReDim Local_Cbe_jy(Local_cbe_n)
                ReDim Local_Cbe_if(Local_cbe_n)
                ReDim Local_Cbe_jf(Local_cbe_n)

                ReDim Local_Cbe_ib(Local_cbe_n)
                ReDim Local_Cbe_jb(Local_cbe_n)

                '    ---------外周の梁配列を生成生成-----------
                Dim fxn As Integer
                ' Indices 0 to 3 always hold the four perimeter beams, in order: x1 edge, x2 edge,
                ' y1 edge, y2 edge. Division beams start at index 4.
                fxn = 0
                ' fxn is the next free slot in the Local_Cbe_* arrays. It restarts at 0 for every
                ' floor.
                Local_Cbe_fu(fxn) = flo_gx1 : Local_Cbe_ho(fxn) = "X"
                Local_Cbe_bb(fxn) = flo_bb1
                ' The perimeter beam at the first y line runs the full grid along X, from ckbx(0)
                ' to ckbx(Flo_Bun_x).
                Local_Cbe_ix(fxn) = ckbx(0) : Local_Cbe_iy(fxn) = ckby(0)
                Local_Cbe_jx(fxn) = ckbx(Flo_Bun_x) : Local_Cbe_jy(fxn) = ckby(0)
                fxn = fxn + 1

                Local_Cbe_fu(fxn) = flo_gx2 : Local_Cbe_ho(fxn) = "X"
                Local_Cbe_bb(fxn) = flo_bb2
                Local_Cbe_ix(fxn) = ckbx(0) : Local_Cbe_iy(fxn) = ckby(Flo_Bun_y)
                Local_Cbe_jx(fxn) = ckbx(Flo_Bun_x) : Local_Cbe_jy(fxn) = ckby(Flo_Bun_y)
                fxn = fxn + 1

                ' The Y perimeter beams run from the first y line to the last, at the first and
                ' last x lines.
                Local_Cbe_fu(fxn) = flo_gy1 : Local_Cbe_ho(fxn) = "Y"
                Local_Cbe_bb(fxn) = flo_bb3
                Local_Cbe_ix(fxn) = ckbx(0) : Local_Cbe_iy(fxn) = ckby(0)
                Local_Cbe_jx(fxn) = ckbx(0) : Local_Cbe_jy(fxn) = ckby(Flo_Bun_y)
                fxn = fxn + 1

                Local_Cbe_fu(fxn) = flo_gy2 : Local_Cbe_ho(fxn) = "Y"
                Local_Cbe_bb(fxn) = flo_bb4
                Local_Cbe_ix(fxn) = ckbx(Flo_Bun_x) : Local_Cbe_iy(fxn) = ckby(0)
                Local_Cbe_jx(fxn) = ckbx(Flo_Bun_x) : Local_Cbe_jy(fxn) = ckby(Flo_Bun_y)
                fxn = fxn + 1
                '    ---------分割線で生成-----------
                For bi = 0 To Flo_Cbe_n
                    Dim flof, flor1, flor2, flok1, flok2 As String
                    ' Values are trimmed before the length checks, so padding alone counts as
                    ' missing.
                    flof = Trim(Flo_Cbe_fu(bi))
                    flor1 = Trim(Flo_Cbe_fr1(bi))
                    flor2 = Trim(Flo_Cbe_fr2(bi))
                    flok1 = Trim(Flo_Cbe_jk1(bi))
                    flok2 = Trim(Flo_Cbe_jk2(bi))
                    ' GoTo 198 jumps to this loop's Next, which skips the line.
                    If flof.Length <= 0 Then GoTo 198
                    ' A line needs a name and four axis references of at least two characters
                    ' each, or it is skipped without a message.
                    If flor1.Length <= 1 Or flor2.Length <= 1 Or flok1.Length <= 1 Or flok2.Length <= 1 Then GoTo 198
                    ' smsg is cleared for each line. Each failing check below overwrites it, so
                    ' only the last failure's text remains.
                    smsg = ""


                    '-------------ラインの基点が予定と分割分が異なる場合（面積影響）の配慮-----------
                    If Mid(flor1, 1, 1) = "X" Then
                        Dim ix As Integer
                        ' For example, with Flo_Bun_x 3 the grid has lines X1 to X4. X1 is
                        ' rejected, and X2, X3 and X4 are accepted.
                        ix = CInt(Val(Mid(flor1, 2)))
                        ' The number after the axis letter is checked. Beam lines must
                        ' be numbered 2 to divisions + 1.
                        If ix <= 1 Or ix > Flo_Bun_x + 1 Then
                            smsg = "<" & flor1 & ">には梁は配置できません。処理中止"
                        End If
                    ElseIf Mid(flor1, 1, 1) = "Y" Then
                        Dim ix As Integer
                        ix = CInt(Val(Mid(flor1, 2)))
                        If ix <= 1 Or ix > Flo_Bun_y + 1 Then
                            smsg = "<" & flor1 & ">には梁は配置できません。処理中止"
                        End If
                    Else
                        ' Any first letter other than X or Y is rejected.
                        smsg = "<" & flor1 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                    End If

                    ' The end reference is checked by its own letter, separately from the start.
                    If Mid(flor2, 1, 1) = "X" Then
                        Dim ix As Integer
                        ix = CInt(Val(Mid(flor2, 2)))
                        If ix <= 1 Or ix > Flo_Bun_x + 1 Then
                            smsg = "<" & flor2 & ">には梁は配置できません。処理中止"
                        End If
                    ElseIf Mid(flor2, 1, 1) = "Y" Then
                        Dim ix As Integer
                        ix = CInt(Val(Mid(flor2, 2)))
                        If ix <= 1 Or ix > Flo_Bun_y + 1 Then
                            smsg = "<" & flor2 & ">には梁は配置できません。処理中止"
                        End If
                    Else
                        smsg = "<" & flor2 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                    End If
                    Dim kmax As Integer
                    ' The end references run along the perpendicular grid. For an X line they are
                    ' y indexes from 1 to Flo_Bun_y + 1, so 1 to 4 when Flo_Bun_y is 3. Only the
                    ' number after the first character is checked, not the letter.
                    If Mid(flor1, 1, 1) = "X" Then kmax = Flo_Bun_y + 1 Else kmax = Flo_Bun_x + 1
                    If Val(Mid(flok1, 2)) < 1 Or Val(Mid(flok1, 2)) > kmax Or Val(Mid(flok2, 2)) < 1 Or Val(Mid(flok2, 2)) > kmax Then
                        smsg = "<" & flok1 & "-" & flok2 & ">には梁は配置できません。処理中止"
                    End If
                    ' Any message skips the whole line, so none of its beams are written.
                    If Len(smsg) > 0 Then GoTo 198
                    '-------------------------------------------------------------------------
                    Dim ikr1, ikr2, ikk1, ikk2 As Integer
                    ' Always true here, since blank names were sent to 198 above.
                    If flof.Length > 0 Then
                        '    -------------開始-終了点を変数に------------
                        '    ---------x,yを分ける----以降ローカルx-yです-----
                        If flor1.Length > 1 Then
                            ikr1 = Val(Mid(flor1, 2))
                            ikr2 = ikr1
                        End If
                        ' flor2 sets the last line index. flok1 and flok2 give the grid indexes
                        ' where each beam starts and ends.
                        If flor2.Length > 1 Then ikr2 = Val(Mid(flor2, 2))

                        If flok1.Length > 1 Then ikk1 = Val(Mid(flok1, 2))
                        If flok2.Length > 1 Then ikk2 = CInt(Mid(flok2, 2))
                        '    ----------------同一スラブで分割梁存在-----------------------------------
                        Dim ikj As Integer
                        ' One beam is written per line index from ikr1 to ikr2. A line named on X
                        ' produces Y-direction beams running from grid ikk1 to ikk2.
                        For ikj = ikr1 To ikr2
                            ' Only flor1's first letter decides the beam direction.
                            If Mid(flor1, 1, 1) = "X" Then     '------梁はx軸方向と直行Y軸方向に発生するのでその判別
                                '    ---直行方向の梁分割決定
                                Cbe_Calc_Db(cbe_nn).hou = "Y"
                                ' Axis numbers start at 1 and grid arrays at 0, so "X2" selects
                                ' ckbx(1).
                                Cbe_Calc_Db(cbe_nn).ix = ckbx(ikj - 1) : Cbe_Calc_Db(cbe_nn).iy = ckby(ikk1 - 1)
                                ' For example, X2 with Y1 to Y3 on an equal 2000 grid starting at
                                ' 0 gives a Y beam at x 2000 running from y 0 to 4000.
                                Cbe_Calc_Db(cbe_nn).jx = ckbx(ikj - 1) : Cbe_Calc_Db(cbe_nn).jy = ckby(ikk2 - 1)
                                ' An X-named line makes Y beams, so they take the floor's slope_y.
                                ' Y-named lines take slope_x.
                                Cbe_Calc_Db(cbe_nn).slope = .slope_y
                            ElseIf Mid(flor1, 1, 1) = "Y" Then
                                '    ---直行方向の梁分割決定
                                Cbe_Calc_Db(cbe_nn).hou = "X"
                                Cbe_Calc_Db(cbe_nn).ix = ckbx(ikk1 - 1) : Cbe_Calc_Db(cbe_nn).iy = ckby(ikj - 1)
                                Cbe_Calc_Db(cbe_nn).jx = ckbx(ikk2 - 1) : Cbe_Calc_Db(cbe_nn).jy = ckby(ikj - 1)
                                Cbe_Calc_Db(cbe_nn).slope = .slope_x
                            End If
                            '-------------ローカル要素-梁/小梁用データに変換する------------------
                            Cbe_Calc_Db(cbe_nn).fug = Flo_Cbe_fu(bi) : Cbe_Calc_Db(cbe_nn).kai = .kai
                            Dim scd_dw, scd_hs As Integer
                            Dim scd_gh As Boolean
                            ' Only scd_dw is used after this call, as the beam width bb. scd_hs
                            ' and scd_gh are not read in this routine.
                            Call Serch_Gir_BD(Cbe_Calc_Db(cbe_nn).fug, 0, scd_dw, scd_hs, scd_gh)     '（但し断面欠損がある場合（通常バツ、ただし大梁のバツと重なった場合、小梁の工事は適用されないので
                            Cbe_Calc_Db(cbe_nn).bb = scd_dw
                            '------小梁位置確定と小梁の芯間距離の決定	
                            If Len(Trim(Flo_Cbe_lvl(bi))) > 0 Then
                                ' With an explicit level, lv is that level and iz and jz stay at
                                ' the floor corner levels z1 and z2. Without one, the floor's lv
                                ' is both stored and added to z1 and z2.
                                Cbe_Calc_Db(cbe_nn).lv = Val(Flo_Cbe_lvl(bi))
                                Cbe_Calc_Db(cbe_nn).iz = .z1
                                Cbe_Calc_Db(cbe_nn).jz = .z2
                            Else
                                Cbe_Calc_Db(cbe_nn).lv = Flo_Calc_Db(ai).lv
                                Cbe_Calc_Db(cbe_nn).iz = .z1 + Flo_Calc_Db(ai).lv
                                Cbe_Calc_Db(cbe_nn).jz = .z2 + Flo_Calc_Db(ai).lv
                            End If

                            '--------段型設定		
                            '---------高さを読み替え0.12.12/4-------------
                            Cbe_Calc_Db(cbe_nn).mas_fu = Flo_Gms_fu(bi)
                            ' mas_hh is set only for beams that have a mas_fu name from
                            ' Flo_Gms_fu.
                            If Len(Trim(Cbe_Calc_Db(cbe_nn).mas_fu)) > 0 Then
                                ' A level text containing "H" gives the height directly from its
                                ' second character on. Otherwise the height is the given level, or
                                ' the floor level when blank, minus the beam level, and only
                                ' positive results are kept.
                                If InStr(1, Flo_Gms_lvl(bi), "H") <> 0 Then
                                    '---------------高さ設定----------------
                                    If Len(Trim(Flo_Gms_lvl(bi))) > 1 Then Cbe_Calc_Db(cbe_nn).mas_hh = Mid(Flo_Gms_lvl(bi), 2)
                                Else
                                    If Len(Trim(Flo_Gms_lvl(bi))) > 0 Then
                                        Dim mashh As Double
                                        ' For example, level text 300 against a beam lv of 100
                                        ' gives 200. Text 50 against lv 100 gives -50, and mas_hh
                                        ' is left as it was.
                                        mashh = Val(Flo_Gms_lvl(bi)) - Cbe_Calc_Db(cbe_nn).lv
                                        If mashh > 0 Then
                                            Cbe_Calc_Db(cbe_nn).mas_hh = mashh
                                        End If

                                    Else
                                        Dim mashh As Double
                                        ' When the beam's lv was itself taken from the floor's lv,
                                        ' this difference is 0 and nothing is stored.
                                        mashh = .lv - Cbe_Calc_Db(cbe_nn).lv
                                        If mashh > 0 Then
                                            Cbe_Calc_Db(cbe_nn).mas_hh = mashh
                                        End If
                                    End If
                                End If

                            End If
                            '-----------------------梁記録------------------

                            Cbe_Calc_Db(cbe_nn).ren_fu_i = Flo_Cbe_fui(bi)
                            ' ren_fu_i and ren_fu_j come straight from the floor data. When they
                            ' are filled, the continuation loop keeps them and searches only for
                            ' ends left blank.
                            Cbe_Calc_Db(cbe_nn).ren_fu_j = Flo_Cbe_fuj(bi)
                            ' flo and the xnm, ynm and znm names tie the beam to its floor. znm is
                            ' compared later when slabs are linked.
                            Cbe_Calc_Db(cbe_nn).flo = .fug
                            Cbe_Calc_Db(cbe_nn).xnm = .xnm
                            Cbe_Calc_Db(cbe_nn).ynm = .ynm
                            Cbe_Calc_Db(cbe_nn).znm = .znm

                            '---------------------データー転移---------------
                            Local_Cbe_fu(fxn) = Cbe_Calc_Db(cbe_nn).fug : Local_Cbe_ho(fxn) = Cbe_Calc_Db(cbe_nn).hou
                            Local_Cbe_bb(fxn) = Cbe_Calc_Db(cbe_nn).bb : Local_Cbe_lv(fxn) = Cbe_Calc_Db(cbe_nn).lv
                            Local_Cbe_ix(fxn) = Cbe_Calc_Db(cbe_nn).ix : Local_Cbe_iy(fxn) = Cbe_Calc_Db(cbe_nn).iy
                            Local_Cbe_jx(fxn) = Cbe_Calc_Db(cbe_nn).jx : Local_Cbe_jy(fxn) = Cbe_Calc_Db(cbe_nn).jy
                            ' cbe_nn advances across floors and fxn only within this floor. Both
                            ' move once per written beam.
                            cbe_nn = cbe_nn + 1 '梁数量更新
                            fxn = fxn + 1
                        Next
                    End If	'<------1ラインごとの処理
198:
                Next
                '-------既存要素による梁の上下比較----Local での梁下端位置を確認 ----------
                ci = skm1
                ' Perimeter slots 0 to 3 are skipped. Every local slot written above has a name,
                ' because lines with blank names were skipped, so stepping ci once per named slot
                ' keeps ci on the matching Cbe_Calc_Db entry.
                For bi = 4 To Local_cbe_n
                    If Len(Trim(Local_Cbe_fu(bi))) > 0 Then   '-----分割ではなく梁が存在しない場合は検討除外	
                        ' The last four arguments are that entry's crossing fields. crs_bb_i and
                        ' crs_bb_j are later scaled into the tolerance band of the continuation
                        ' search.
                        Call Serch_Cbe_kansyou(bi, Local_Cbe_ho(bi), Local_Cbe_ix(bi), Local_Cbe_iy(bi), Local_Cbe_jx(bi), Local_Cbe_jy(bi), Cbe_Calc_Db(ci).crs_fu_i, Cbe_Calc_Db(ci).crs_bb_i, Cbe_Calc_Db(ci).crs_fu_j, Cbe_Calc_Db(ci).crs_bb_j)
                        ci = ci + 1
                    End If
                Next
                '----小梁の配置場所	'先に得られている座標計算から寸法を求める---------------------〇〇flo_slab
                For bi = 0 To Flo_Slb_n
                    Dim flof, slbx1, slbx2, slby1, slby2 As String
                    flof = Trim(Flo_Slb_fu(bi))
                    slbx1 = Trim(Flo_Slb_x1(bi))
                    slbx2 = Trim(Flo_Slb_x2(bi))
                    slby1 = Trim(Flo_Slb_y1(bi))
                    slby2 = Trim(Flo_Slb_y2(bi))
                    ' GoTo 831 jumps to this loop's Next, which skips the slab without using a
                    ' slot.
                    If flof.Length <= 0 Then GoTo 831
                    ' Each slab needs all four local axis references, or it is skipped without a
                    ' message.
                    If slbx1.Length <= 1 Or slbx2.Length <= 1 Or slby1.Length <= 1 Or slby2.Length <= 1 Then GoTo 831

                    smsg = ""
                    '----------------------------------x
                    If Mid(slbx1, 1, 1) = "X" Then
                        Dim ix As Integer
                        ix = CInt(Val(Mid(slbx1, 2)))
                        If ix <= 0 Or ix > Flo_Bun_x + 1 Then
                            smsg = "<" & slbx1 & ">にはスラブは配置できません。処理中止"
                        End If
                    Else
                        ' The x references must start with X and the y references with Y. A wrong
                        ' letter gives the axis-name message.
                        smsg = "<" & slbx1 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                    End If
                    '----------------------------------x
                    If Mid(slbx2, 1, 1) = "X" Then
                        Dim ix As Integer
                        ix = CInt(Val(Mid(slbx2, 2)))
                        If ix <= 0 Or ix > Flo_Bun_x + 1 Then
                            smsg = "<" & slbx2 & ">にはスラブは配置できません。処理中止"
                        End If
                    Else
                        smsg = "<" & slbx2 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                    End If
                    '----------------------------------y
                    If Mid(slby1, 1, 1) = "Y" Then
                        Dim ix As Integer
                        ix = CInt(Val(Mid(slby1, 2)))
                        If ix <= 0 Or ix > Flo_Bun_y + 1 Then
                            smsg = "<" & slby1 & ">にはスラブは配置できません。処理中止"
                        End If
                    Else
                        smsg = "<" & slby1 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                    End If
                    '----------------------------------y
                    If Mid(slby2, 1, 1) = "Y" Then
                        Dim ix As Integer
                        ix = CInt(Val(Mid(slby2, 2)))
                        If ix <= 0 Or ix > Flo_Bun_y + 1 Then
                            smsg = "<" & slby2 & ">にはスラブは配置できません。処理中止"
                        End If
                    Else
                        smsg = "<" & slby2 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                    End If
                    ' Any message skips the slab, so slb_nn is not advanced.
                    If Len(smsg) > 0 Then GoTo 831

                    Dim ikr1, ikr2, iky1, iky2 As Integer
                    If slbx1.Length > 1 Then
                        ikr1 = Val(Mid(slbx1, 2))
                        ikr2 = ikr1
                    End If
                    ' slbx2 sets the last x line and slby1 and slby2 the y lines. They are parsed
                    ' like the beam references.
                    If slbx2.Length > 1 Then ikr2 = Val(Mid(slbx2, 2))
                    If slby1.Length > 1 Then iky1 = Val(Mid(slby1, 2))
                    If slby2.Length > 1 Then iky2 = CInt(Mid(slby2, 2))

                    ' The name, kai and the slab attributes are copied unchanged from the floor
                    ' data.
                    Slb_Calc_Db(slb_nn).fug = Flo_Slb_fu(bi)

                    Slb_Calc_Db(slb_nn).kai = .kai
                    Slb_Calc_Db(slb_nn).sas = Flo_Slb_sas(bi)
                    Slb_Calc_Db(slb_nn).glv = Flo_Slb_glv(bi)
                    Slb_Calc_Db(slb_nn).kuv = Flo_Slb_kuv(bi)
                    Slb_Calc_Db(slb_nn).cig = Flo_Slb_cig(bi)
                    ' Corner order: 1 and 2 run along x at y1, and 3 and 4 along x at the other y
                    ' line. ox and oy below rely on this order.
                    Slb_Calc_Db(slb_nn).x1 = ckbx(ikr1 - 1) : Slb_Calc_Db(slb_nn).y1 = ckby(iky1 - 1)
                    ' For example, X1 to X3 and Y1 to Y2 on an equal 2000 grid from 0 give corners
                    ' (0,0), (4000,0), (4000,2000) and (0,2000).
                    Slb_Calc_Db(slb_nn).x2 = ckbx(ikr2 - 1) : Slb_Calc_Db(slb_nn).y2 = ckby(iky1 - 1)
                    Slb_Calc_Db(slb_nn).x3 = ckbx(ikr2 - 1) : Slb_Calc_Db(slb_nn).y3 = ckby(iky2 - 1)
                    Slb_Calc_Db(slb_nn).x4 = ckbx(ikr1 - 1) : Slb_Calc_Db(slb_nn).y4 = ckby(iky2 - 1)

                    ' Unlike beams, an explicit slab level is added to the floor corner level.
                    If Len(Trim(Flo_Slb_lvl(bi))) > 0 Then
                        Slb_Calc_Db(slb_nn).lv = Val(Flo_Slb_lvl(bi))
                        Slb_Calc_Db(slb_nn).z1 = .z1 + Val(Flo_Slb_lvl(bi))
                    Else
                        ' Without an explicit level, the floor's lv is used the same way.
                        Slb_Calc_Db(slb_nn).lv = Flo_Calc_Db(ai).lv
                        Slb_Calc_Db(slb_nn).z1 = .z1 + Flo_Calc_Db(ai).lv
                    End If
                    ' ox and oy are the centre spans between corners 1 and 2 and between corners 1
                    ' and 4. The example above gives 4000 and 2000.
                    Slb_Calc_Db(slb_nn).ox = Math.Abs(Slb_Calc_Db(slb_nn).x2 - Slb_Calc_Db(slb_nn).x1)
                    Slb_Calc_Db(slb_nn).oy = Math.Abs(Slb_Calc_Db(slb_nn).y4 - Slb_Calc_Db(slb_nn).y1)

                    Slb_Calc_Db(slb_nn).flo = .fug
                    Slb_Calc_Db(slb_nn).xnm = .xnm
                    Slb_Calc_Db(slb_nn).ynm = .ynm
                    Slb_Calc_Db(slb_nn).znm = .znm

                    ' Slb_Rc_Koz and Slb_Rc_at0 are read right after this call for the slab's
                    ' name, so the call must come first.
                    Call Slb_Ele_Get(Slb_Calc_Db(slb_nn).fug)

                    ' The slab is flagged tei when its structure text from Slb_Ele_Get contains
                    ' 底盤.
                    If InStr(1, Slb_Rc_Koz, "底盤") <> 0 Then
                        Slb_Calc_Db(slb_nn).tei = True
                    Else
                        Slb_Calc_Db(slb_nn).tei = False
                    End If


                    ' Val turns the thickness text into a number, and non-numeric text gives 0.
                    Slb_Calc_Db(slb_nn).atu = Val(Slb_Rc_at0)
                    '------------------------小梁の配置スパン今計算したと同じと想定障害物逃げラインとしてもスパンを切る---------------------
                    '4辺右左	
                    Dim lft1, lft2, rgt1, rgt2 As Double
                    lft1 = 0 : lft2 = 0 : rgt1 = 0 : rgt2 = 0
                    ' The widths of the beams found along the slab edges come back in lft and rgt.
                    ' Half of each is taken off the centre span.
                    Call Serch_Slb_Cbe("X", Slb_Calc_Db(slb_nn).x1, Slb_Calc_Db(slb_nn).y1, lft1)
                    ' The X-direction search at corner 4 gives lft2. The two Y-direction searches
                    ' at corners 1 and 2 give rgt1 and rgt2.
                    Call Serch_Slb_Cbe("X", Slb_Calc_Db(slb_nn).x4, Slb_Calc_Db(slb_nn).y4, lft2)
                    Call Serch_Slb_Cbe("Y", Slb_Calc_Db(slb_nn).x1, Slb_Calc_Db(slb_nn).y1, rgt1)
                    Call Serch_Slb_Cbe("Y", Slb_Calc_Db(slb_nn).x2, Slb_Calc_Db(slb_nn).y2, rgt2)

                    ' For example, ox 4000 with Y-edge beams 300 wide on both sides gives wx 3700.
                    Slb_Calc_Db(slb_nn).wx = Slb_Calc_Db(slb_nn).ox - rgt1 / 2 - rgt2 / 2	'上下で幅が異なる場合（台形）幅の小さい方が小梁筋長さを抑える
                    Slb_Calc_Db(slb_nn).wy = Slb_Calc_Db(slb_nn).oy - lft1 / 2 - lft2 / 2

                    ' A positive slope factor lengthens the clear width along that axis. Zero or
                    ' negative leaves it unchanged.
                    If .slope_x > 0 Then Slb_Calc_Db(slb_nn).wx = Slb_Calc_Db(slb_nn).wx * .slope_x
                    If .slope_y > 0 Then Slb_Calc_Db(slb_nn).wy = Slb_Calc_Db(slb_nn).wy * .slope_y
                    ' slb_nn advances only for slabs that passed every check.
                    slb_nn = slb_nn + 1
831:
                Next
            End With
        Next '*****床包囲=外周梁、中梁、梁との接続確認を完了*******

        '-------------一般同一寸法梁と見た場合-----------
        '束ね梁と間柱と小梁に挟まれた部位の調整----------
        '梁径間別の交差点芯調整(梁サイズに合わせて軸芯を変える）
        Dim dd_cbe_t As Double
        ' Crossing tolerance factor, read from Gj_ren_kob_cbe as "a/b". For example, "1/2" gives
        ' 0.5. Without a slash, or when b is 0, the factor stays 1.
        dd_cbe_t = 1
        If InStr(1, Gj_ren_kob_cbe, "/") <> 0 Then
            Dim ln_cbe_1, ln_cbe_2 As Double
            ln_cbe_1 = Val(Mid(Gj_ren_kob_cbe, 1, InStr(1, Gj_ren_kob_cbe, "/") - 1))
            ln_cbe_2 = Val(Mid(Gj_ren_kob_cbe, InStr(1, Gj_ren_kob_cbe, "/") + 1))
            If ln_cbe_2 <> 0 Then dd_cbe_t = ln_cbe_1 / ln_cbe_2
        End If
        ' Runs over the beams written for every floor. Each end without a ren_fu is linked to a
        ' same-height, same-direction beam whose end lies within the tolerance band.
        For ai = 0 To Cbe_Calc_Count
            With Cbe_Calc_Db(ai)
                ' Slots the generation pass left unwritten have blank names and are skipped.
                If Len(Trim(.fug)) <= 0 Then Continue For
                '--------下梁の上階（束ね）に梁型配置-------------
                If Len(Trim(.ren_fu_i)) > 0 Then
                    ' A continuation already named from the floor data is kept, and its level is
                    ' taken as this beam's own lv.
                    .ren_lv_i = .lv
                Else
                    Dim fd As Boolean
                    Dim cbe_toz As Double
                    Dim ix_min, iy_min, jx_min, jy_min As Double
                    Dim ix_max, iy_max, jx_max, jy_max As Double
                    fd = False
                    For bi = 0 To Cbe_Calc_Count
                        If bi <> ai Then
                            If Len(Trim(Cbe_Calc_Db(bi).fug)) <= 0 Then GoTo 840
                            ' Only a beam at the same height and in the same direction can
                            ' continue this one.
                            If .iz <> Cbe_Calc_Db(bi).iz Then GoTo 840
                            If .hou <> Cbe_Calc_Db(bi).hou Then GoTo 840
                            ' For example, crs_bb_i 300 and a factor of 0.5 give a band of 150. An
                            ' X beam whose i end is at x 2000, y 5100 matches another whose i end
                            ' is at x 2000, y 5000, since 5100 lies within 4850 to 5150. The x
                            ' values must be exactly equal.
                            cbe_toz = .crs_bb_i
                            cbe_toz = cbe_toz * dd_cbe_t
                            ' For X beams the tolerance band lies across y only, and for Y beams
                            ' across x only. An end matches when it falls inside crs_bb times the
                            ' factor of either end of the other beam.
                            If .hou = "X" Then
                                ix_min = Cbe_Calc_Db(bi).ix : iy_min = Cbe_Calc_Db(bi).iy - cbe_toz
                                ix_max = Cbe_Calc_Db(bi).ix : iy_max = Cbe_Calc_Db(bi).iy + cbe_toz
                                jx_min = Cbe_Calc_Db(bi).jx : jy_min = Cbe_Calc_Db(bi).jy - cbe_toz
                                jx_max = Cbe_Calc_Db(bi).jx : jy_max = Cbe_Calc_Db(bi).jy + cbe_toz
                            Else
                                ix_min = Cbe_Calc_Db(bi).ix - cbe_toz : iy_min = Cbe_Calc_Db(bi).iy
                                ix_max = Cbe_Calc_Db(bi).ix + cbe_toz : iy_max = Cbe_Calc_Db(bi).iy
                                jx_min = Cbe_Calc_Db(bi).jx - cbe_toz : jy_min = Cbe_Calc_Db(bi).jy
                                jx_max = Cbe_Calc_Db(bi).jx + cbe_toz : jy_max = Cbe_Calc_Db(bi).jy
                            End If
                            If .ix >= ix_min And .ix <= ix_max Then
                                If .iy >= iy_min And .iy <= iy_max Then
                                    ' The first matching beam in array order wins, and its name
                                    ' and level are recorded for this i end.
                                    .ren_fu_i = Cbe_Calc_Db(bi).fug
                                    .ren_lv_i = Cbe_Calc_Db(bi).lv
                                    fd = True : Exit For
                                End If
                            End If
                            ' The i end is also tried against the other beam's j end before the
                            ' next beam is tried.
                            If .ix >= jx_min And .ix <= jx_max Then
                                If .iy >= jy_min And .iy <= jy_max Then
                                    .ren_fu_i = Cbe_Calc_Db(bi).fug
                                    .ren_lv_i = Cbe_Calc_Db(bi).lv
                                    fd = True : Exit For
                                End If
                            End If
                        End If
840:
                    Next	'<---比較ループ
                End If
                '--------下梁の上階（束ね）に梁型配置-------------
                If Len(Trim(.ren_fu_j)) > 0 Then
                    ' The j end follows the same rule, using crs_bb_j.
                    .ren_lv_j = .lv
                Else
                    Dim fd As Boolean
                    Dim cbe_toz As Double
                    Dim ix_min, iy_min, jx_min, jy_min As Double
                    Dim ix_max, iy_max, jx_max, jy_max As Double
                    fd = False
                    For bi = 0 To Cbe_Calc_Count
                        If bi <> ai Then
                            If Len(Trim(Cbe_Calc_Db(bi).fug)) <= 0 Then GoTo 890
                            If .iz <> Cbe_Calc_Db(bi).iz Then GoTo 890
                            If .hou <> Cbe_Calc_Db(bi).hou Then GoTo 890
                            cbe_toz = .crs_bb_j
                            cbe_toz = cbe_toz * dd_cbe_t
                            If .hou = "X" Then
                                ix_min = Cbe_Calc_Db(bi).ix : iy_min = Cbe_Calc_Db(bi).iy - cbe_toz
                                ix_max = Cbe_Calc_Db(bi).ix : iy_max = Cbe_Calc_Db(bi).iy + cbe_toz
                                jx_min = Cbe_Calc_Db(bi).jx : jy_min = Cbe_Calc_Db(bi).jy - cbe_toz
                                jx_max = Cbe_Calc_Db(bi).jx : jy_max = Cbe_Calc_Db(bi).jy + cbe_toz
                            Else
                                ix_min = Cbe_Calc_Db(bi).ix - cbe_toz : iy_min = Cbe_Calc_Db(bi).iy
                                ix_max = Cbe_Calc_Db(bi).ix + cbe_toz : iy_max = Cbe_Calc_Db(bi).iy
                                jx_min = Cbe_Calc_Db(bi).jx - cbe_toz : jy_min = Cbe_Calc_Db(bi).jy
                                jx_max = Cbe_Calc_Db(bi).jx + cbe_toz : jy_max = Cbe_Calc_Db(bi).jy
                            End If
                            ' The j end is tested against both ends of the other beam, the i end
                            ' first.
                            If .jx >= ix_min And .jx <= ix_max Then
                                If .jy >= iy_min And .jy <= iy_max Then
                                    .ren_fu_j = Cbe_Calc_Db(bi).fug
                                    .ren_lv_j = Cbe_Calc_Db(bi).lv
                                    fd = True : Exit For
                                End If
                            End If
                            If .jx >= jx_min And .jx <= jx_max Then
                                If .jy >= jy_min And .jy <= jy_max Then
                                    .ren_fu_j = Cbe_Calc_Db(bi).fug
                                    .ren_lv_j = Cbe_Calc_Db(bi).lv
                                    fd = True : Exit For
                                End If
                            End If
                        End If
890:
                    Next	'<---比較ループ
                End If
            End With
        Next	'<----梁に要素を付与　propertyset

        '----------------小梁に接するスラブを記録-------------
        For ai = 0 To Cbe_Calc_Count
            ' Links each generated beam to the slabs on its two sides by matching slab corners
            ' with the beam's ends.
            With Cbe_Calc_Db(ai)
                If Len(Trim(.fug)) <= 0 Then Continue For
                ' An X beam is linked on side 1 to a slab whose x4/y4 corner is at the beam i end,
                ' or whose x3/y3 corner is at its j end. Side 2 uses the x1/y1 and x2/y2 corners.
                If .hou = "X" Then
                    For bi = 0 To Slb_Calc_Count
                        If Len(Trim(Slb_Calc_Db(bi).fug)) <= 0 Then Continue For
                        ' Slabs are matched only within the same znm. The first hit per side wins.
                        If Trim(.znm) <> Trim(Slb_Calc_Db(bi).znm) Then Continue For
                        If .ix = Slb_Calc_Db(bi).x4 And .iy = Slb_Calc_Db(bi).y4 Then
                            .slb_fu1 = Slb_Calc_Db(bi).fug
                            ' CInt rounds the slab thickness to a whole number.
                            .slb_at1 = CInt(Slb_Calc_Db(bi).atu)
                            .slb_lv1 = Slb_Calc_Db(bi).lv
                            Exit For
                        End If
                        ' Each slab is tried with the i-end corner and then the j-end corner
                        ' before the next slab is tried.
                        If .jx = Slb_Calc_Db(bi).x3 And .jy = Slb_Calc_Db(bi).y3 Then
                            .slb_fu1 = Slb_Calc_Db(bi).fug
                            .slb_at1 = CInt(Slb_Calc_Db(bi).atu)
                            .slb_lv1 = Slb_Calc_Db(bi).lv
                            Exit For
                        End If
                    Next
                    For bi = 0 To Slb_Calc_Count
                        If Len(Trim(Slb_Calc_Db(bi).fug)) <= 0 Then Continue For
                        If Trim(.znm) <> Trim(Slb_Calc_Db(bi).znm) Then Continue For
                        If .ix = Slb_Calc_Db(bi).x1 And .iy = Slb_Calc_Db(bi).y1 Then
                            .slb_fu2 = Slb_Calc_Db(bi).fug
                            .slb_at2 = CInt(Slb_Calc_Db(bi).atu)
                            .slb_lv2 = Slb_Calc_Db(bi).lv
                            Exit For
                        End If
                        If .jx = Slb_Calc_Db(bi).x2 And .jy = Slb_Calc_Db(bi).y2 Then
                            .slb_fu2 = Slb_Calc_Db(bi).fug
                            .slb_at2 = CInt(Slb_Calc_Db(bi).atu)
                            .slb_lv2 = Slb_Calc_Db(bi).lv
                            Exit For
                        End If
                    Next
                ' Y beams use different corners: x2/x3 for side 1 and x1/x4 for side 2.
                ElseIf .hou = "Y" Then
                    For bi = 0 To Slb_Calc_Count
                        If Len(Trim(Slb_Calc_Db(bi).fug)) <= 0 Then Continue For
                        If Trim(.znm) <> Trim(Slb_Calc_Db(bi).znm) Then Continue For
                        ' For a Y beam, side 1 is a slab whose corner 2 is at the beam's i end or
                        ' whose corner 3 is at its j end.
                        If .ix = Slb_Calc_Db(bi).x2 And .iy = Slb_Calc_Db(bi).y2 Then
                            .slb_fu1 = Slb_Calc_Db(bi).fug
                            .slb_at1 = CInt(Slb_Calc_Db(bi).atu)
                            .slb_lv1 = Slb_Calc_Db(bi).lv
                            Exit For
                        End If
                        If .jx = Slb_Calc_Db(bi).x3 And .jy = Slb_Calc_Db(bi).y3 Then
                            .slb_fu1 = Slb_Calc_Db(bi).fug
                            .slb_at1 = CInt(Slb_Calc_Db(bi).atu)
                            .slb_lv1 = Slb_Calc_Db(bi).lv
                            Exit For
                        End If
                    Next
                    For bi = 0 To Slb_Calc_Count
                        If Len(Trim(Slb_Calc_Db(bi).fug)) <= 0 Then Continue For
                        If Trim(.znm) <> Trim(Slb_Calc_Db(bi).znm) Then Continue For
                        ' Side 2 is a slab whose corner 1 is at the beam's i end or whose corner 4
                        ' is at its j end.
                        If .ix = Slb_Calc_Db(bi).x1 And .iy = Slb_Calc_Db(bi).y1 Then
                            .slb_fu2 = Slb_Calc_Db(bi).fug
                            .slb_at2 = CInt(Slb_Calc_Db(bi).atu)
                            .slb_lv2 = Slb_Calc_Db(bi).lv
                            Exit For
                        End If
                        If .jx = Slb_Calc_Db(bi).x4 And .jy = Slb_Calc_Db(bi).y4 Then
                            .slb_fu2 = Slb_Calc_Db(bi).fug
                            .slb_at2 = CInt(Slb_Calc_Db(bi).atu)
                            .slb_lv2 = Slb_Calc_Db(bi).lv
                            Exit For
                        End If
                    Next
                End If
            End With
        Next

        '----------------梁に接するスラブを記録-------------
        For ai = 0 To Gir_Calc_Count
            With Gir_Calc_Db(ai)
                Dim fd_1 As Boolean = False
                Dim fd_2 As Boolean = False
                Dim fd_3 As Boolean = False
                Dim fd_4 As Boolean = False
                ' Each beam's contacting slab names, thicknesses and levels are filled by
                ' Serch_Gir_Flo.
                Call Serch_Gir_Flo(ai, .hou, .slb_fu1, .slb_at1, .slb_lv1, .slb_fu2, .slb_at2, .slb_lv2)
            End With
        Next
    End Sub
End Module
