' Builds the girder calculation table Gir_Calc_Db from the girder position records in Gir_Pos_Db.
' Only records with a non-blank symbol are used. X-direction girders are written first, ordered by
' level, then Y grid line, then X grid line. Y-direction girders follow, ordered by level, then X
' line, then Y line. Any girder not yet placed, such as an inclined one, is appended in database
' order. A final pass matches each row against Gmas_Pos_Db by end coordinates to fill mas_fu and
' mas_hh, and the c_flg array links the passes by marking records already written.
Imports System.Data.OleDb
Partial Module Module_Calc_Rc_Ichiren
    '第四部 梁情報を作成する---------------------------------------------------------------------
    '梁データーベースから対象階梁の座標、断面情報を得る
    Private Sub Set_Calc_Db_Position_Gir()

        ' Gir_Calc_Count holds the last index, not a count, so it starts at -1 and one non-blank
        ' record gives 0.
        Gir_Calc_Count = -1

        Dim i, j, k, m, r_n As Integer
        Dim row_n As Integer = 0
        ' c_flg(i) becomes True once Gir_Pos_Db(i) has been written, or claimed, by an earlier
        ' pass, so later passes skip it.
        Dim c_flg() As Boolean

        ' Example: with Gir_Db_Count = 4 and symbols "G1", "", "G2", "G3", " ", three are
        ' non-blank after Trim, so Gir_Calc_Count ends at 2 and the arrays get indices 0 to 2.
        For i = 0 To Gir_Db_Count
            If Len(Trim(Gir_Pos_Db(i).fug)) > 0 Then
                Gir_Calc_Count = Gir_Calc_Count + 1
            End If
        Next i

        ' With no usable girders the count is raised to 0, so the arrays below still hold one
        ' element and the junction loop still visits index 0.
        If Gir_Calc_Count < 0 Then
            Gir_Calc_Count = 0
        End If

        ' Gmas_Calc_Db is sized to match Gir_Calc_Count but is not filled in this routine. Both
        ' ReDims discard any earlier contents.
        ReDim Gir_Calc_Db(Gir_Calc_Count)
        ReDim Gmas_Calc_Db(Gir_Calc_Count)
        ' row_n is the next free slot in Gir_Calc_Db and advances through all three passes.
        ReDim c_flg(Gir_Db_Count)

        'X方向
        r_n = rc_vol_Z_n
        ' The loop nesting sets the output order for X girders: each level m, then each Y line j,
        ' then each X line k, then every database record.
        For m = 0 To r_n
            Dim y_n As Integer = rc_vol_Y_n
            For j = 0 To y_n
                Dim x_n As Integer = rc_vol_X_n
                For k = 0 To x_n
                    For i = 0 To Gir_Db_Count
                        ' Blank-symbol records are skipped here because the array was sized by
                        ' counting only non-blank ones.
                        If Len(Trim(Gir_Pos_Db(i).fug)) <= 0 Then Continue For
                        Dim z_st, z_en As Double
                        Dim bz_typ As Integer
                        ' Include_z_Area fills z_st and z_en for the level name rc_vol_Z_snm(m). A
                        ' girder belongs to the level when its i-end height iz lies in the
                        ' half-open range above z_st and up to z_en.
                        Include_z_Area(rc_vol_Z_snm(m), z_st, z_en, bz_typ)

                        ' Only the i end is tested against the grid point (za_X(k), za_Y(j)), so
                        ' the j end may lie anywhere and the girder is listed once, at its start.
                        If za_X(k) = Gir_Pos_Db(i).ix And za_Y(j) = Gir_Pos_Db(i).iy And _
                            Gir_Pos_Db(i).iz > z_st And Gir_Pos_Db(i).iz <= z_en Then

                            Dim houkou As String = ""
                            Dim angle As Double = 0
                            ' Calc_houkou derives the direction label and angle from the plan
                            ' coordinates of both ends. The label is compared against "X" and "Y"
                            ' in the first two passes.
                            Call Calc_houkou(Gir_Pos_Db(i).ix, Gir_Pos_Db(i).iy, Gir_Pos_Db(i).jx, Gir_Pos_Db(i).jy, houkou, angle)

                            ' The record is flagged before it is copied. Records with any other
                            ' direction are left unflagged for the Y or inclined pass.
                            If houkou = "X" Then
                                c_flg(i) = True
                            Else
                                Continue For
                            End If

                            Dim bz_len As Double = 0
                            Dim lv_st As String = ""
                            Dim lv_en As String = ""

                            With Gir_Calc_Db(row_n)
                                ' The stored symbol is the floor prefix joined to the girder
                                ' symbol, and this combined key is what Serch_Gir_BD looks up
                                ' below.
                                .fug = Gir_Pos_Db(i).kai & Gir_Pos_Db(i).fug
                                .kai = Gir_Pos_Db(i).kai
                                .ix = Gir_Pos_Db(i).ix : .iy = Gir_Pos_Db(i).iy : .iz = Gir_Pos_Db(i).iz
                                .jx = Gir_Pos_Db(i).jx : .jy = Gir_Pos_Db(i).jy : .jz = Gir_Pos_Db(i).jz
                                ' lx is copied here but replaced further down, either by 0 or by
                                ' the result of Calc_yori.
                                .lx = Gir_Pos_Db(i).lx : .lv = Gir_Pos_Db(i).lv

                                ' ro is kept in bz_len and converted with CInt when it is passed
                                ' to Serch_Gir_BD, so a fractional value is rounded.
                                bz_len = Gir_Pos_Db(i).ro
                                lv_st = Gir_Pos_Db(i).yox

                                ' znm is taken from the girder's own iz, while ynm and xnm come
                                ' from the grid line names at the loop positions that matched.
                                Include_z_pos(.iz, .znm)
                                .ynm = rc_vol_Y_nam(j) : .xnm = rc_vol_X_nam(k)
                                .ang = angle
                                .hou = houkou

                                ' Serch_Gir_BD fills bb, dd and dm for the combined symbol. It
                                ' must run before Calc_yori, because that call reads .bb.
                                Serch_Gir_BD(.fug, CInt(bz_len), .bb, .dd, .dm)

                                ' A blank yox string sets lx to 0. Otherwise Calc_yori computes lx
                                ' from that string and the width just found.
                                If Len(Trim(lv_st)) <= 0 Then
                                    .lx = 0.0
                                Else
                                    Call Calc_yori(lv_st, .bb, .lx)
                                End If

                                ' The main bar (m_), s_ and w_ groups, with suffixes 0 to 2, are
                                ' copied unchanged from the position record.
                                .m_bfu0 = Gir_Pos_Db(i).m_bfu0
                                .m_pos0 = Gir_Pos_Db(i).m_pos0
                                .m_lvl0 = Gir_Pos_Db(i).m_lvl0
                                .m_atu0 = Gir_Pos_Db(i).m_atu0
                                .m_www0 = Gir_Pos_Db(i).m_www0
                                .m_lll0 = Gir_Pos_Db(i).m_lll0
                                .m_com0 = Gir_Pos_Db(i).m_com0

                                .m_bfu1 = Gir_Pos_Db(i).m_bfu1
                                .m_pos1 = Gir_Pos_Db(i).m_pos1
                                .m_lvl1 = Gir_Pos_Db(i).m_lvl1
                                .m_atu1 = Gir_Pos_Db(i).m_atu1
                                .m_www1 = Gir_Pos_Db(i).m_www1
                                .m_lll1 = Gir_Pos_Db(i).m_lll1
                                .m_com1 = Gir_Pos_Db(i).m_com1

                                .m_bfu2 = Gir_Pos_Db(i).m_bfu2
                                .m_pos2 = Gir_Pos_Db(i).m_pos2
                                .m_lvl2 = Gir_Pos_Db(i).m_lvl2
                                .m_atu2 = Gir_Pos_Db(i).m_atu2
                                .m_www2 = Gir_Pos_Db(i).m_www2
                                .m_lll2 = Gir_Pos_Db(i).m_lll2
                                .m_com2 = Gir_Pos_Db(i).m_com2

                                .s_bfu0 = Gir_Pos_Db(i).s_bfu0
                                .s_atu0 = Gir_Pos_Db(i).s_atu0
                                .s_lll0 = Gir_Pos_Db(i).s_lll0
                                .s_lvl0 = Gir_Pos_Db(i).s_lvl0
                                .s_men0 = Gir_Pos_Db(i).s_men0
                                .s_pos0 = Gir_Pos_Db(i).s_pos0
                                .s_com0 = Gir_Pos_Db(i).s_com0

                                .s_bfu1 = Gir_Pos_Db(i).s_bfu1
                                .s_atu1 = Gir_Pos_Db(i).s_atu1
                                .s_lll1 = Gir_Pos_Db(i).s_lll1
                                .s_lvl1 = Gir_Pos_Db(i).s_lvl1
                                .s_men1 = Gir_Pos_Db(i).s_men1
                                .s_pos1 = Gir_Pos_Db(i).s_pos1
                                .s_com1 = Gir_Pos_Db(i).s_com1

                                .s_bfu2 = Gir_Pos_Db(i).s_bfu2
                                .s_atu2 = Gir_Pos_Db(i).s_atu2
                                .s_lll2 = Gir_Pos_Db(i).s_lll2
                                .s_lvl2 = Gir_Pos_Db(i).s_lvl2
                                .s_men2 = Gir_Pos_Db(i).s_men2
                                .s_pos2 = Gir_Pos_Db(i).s_pos2
                                .s_com2 = Gir_Pos_Db(i).s_com2

                                .w_bfu0 = Gir_Pos_Db(i).w_bfu0
                                .w_atu0 = Gir_Pos_Db(i).w_atu0
                                .w_lll0 = Gir_Pos_Db(i).w_lll0
                                .w_men0 = Gir_Pos_Db(i).w_men0
                                .w_com0 = Gir_Pos_Db(i).w_com0

                                .w_bfu1 = Gir_Pos_Db(i).w_bfu1
                                .w_atu1 = Gir_Pos_Db(i).w_atu1
                                .w_lll1 = Gir_Pos_Db(i).w_lll1
                                .w_men1 = Gir_Pos_Db(i).w_men1
                                .w_com1 = Gir_Pos_Db(i).w_com1

                                .w_bfu2 = Gir_Pos_Db(i).w_bfu2
                                .w_atu2 = Gir_Pos_Db(i).w_atu2
                                .w_lll2 = Gir_Pos_Db(i).w_lll2
                                .w_men2 = Gir_Pos_Db(i).w_men2
                                .w_com2 = Gir_Pos_Db(i).w_com2

                            End With
                            ' row_n advances only for records that were written, so rows stay
                            ' packed with no gaps.
                            row_n = row_n + 1
                        End If
                    Next i
                Next k
            Next j
        Next m

        'Y方向
        r_n = rc_vol_Z_n

        ' The Y pass swaps the nesting to level, then X line k, then Y line j, so Y girders are
        ' grouped along each X line.
        For m = 0 To r_n

            Dim x_n As Integer = rc_vol_X_n
            For k = 0 To x_n
                Dim y_n As Integer = rc_vol_Y_n
                For j = 0 To y_n
                    For i = 0 To Gir_Db_Count

                        ' Records already written in the X pass are skipped, so a girder cannot
                        ' appear in both passes.
                        If c_flg(i) = True Then Continue For

                        If Len(Trim(Gir_Pos_Db(i).fug)) <= 0 Then Continue For
                        Dim z_st, z_en As Double
                        Dim bz_typ As Integer
                        Include_z_Area(rc_vol_Z_snm(m), z_st, z_en, bz_typ)

                        If za_X(k) = Gir_Pos_Db(i).ix And za_Y(j) = Gir_Pos_Db(i).iy And _
                            Gir_Pos_Db(i).iz > z_st And Gir_Pos_Db(i).iz <= z_en Then

                            Dim houkou As String = ""
                            Dim angle As Double = 0
                            Call Calc_houkou(Gir_Pos_Db(i).ix, Gir_Pos_Db(i).iy, Gir_Pos_Db(i).jx, Gir_Pos_Db(i).jy, houkou, angle)

                            ' Non-Y records stay unflagged and fall through to the inclined pass
                            ' below.
                            If houkou = "Y" Then
                                c_flg(i) = True
                            Else
                                Continue For
                            End If

                            Dim bz_len As Double = 0
                            Dim lv_st As String = ""

                            With Gir_Calc_Db(row_n)
                                .fug = Gir_Pos_Db(i).kai & Gir_Pos_Db(i).fug
                                .kai = Gir_Pos_Db(i).kai
                                .ix = Gir_Pos_Db(i).ix : .iy = Gir_Pos_Db(i).iy : .iz = Gir_Pos_Db(i).iz
                                .jx = Gir_Pos_Db(i).jx : .jy = Gir_Pos_Db(i).jy : .jz = Gir_Pos_Db(i).jz
                                .lx = Gir_Pos_Db(i).lx : .lv = Gir_Pos_Db(i).lv

                                bz_len = Gir_Pos_Db(i).ro
                                lv_st = Gir_Pos_Db(i).yox

                                ' Here the reinforcement fields are copied before the name and
                                ' section lookups, unlike the X pass. The order does not matter,
                                ' because Serch_Gir_BD and Calc_yori use only .fug, bz_len, lv_st
                                ' and .bb.
                                .m_bfu0 = Gir_Pos_Db(i).m_bfu0
                                .m_pos0 = Gir_Pos_Db(i).m_pos0
                                .m_lvl0 = Gir_Pos_Db(i).m_lvl0
                                .m_atu0 = Gir_Pos_Db(i).m_atu0
                                .m_www0 = Gir_Pos_Db(i).m_www0
                                .m_lll0 = Gir_Pos_Db(i).m_lll0
                                .m_com0 = Gir_Pos_Db(i).m_com0

                                .m_bfu1 = Gir_Pos_Db(i).m_bfu1
                                .m_pos1 = Gir_Pos_Db(i).m_pos1
                                .m_lvl1 = Gir_Pos_Db(i).m_lvl1
                                .m_atu1 = Gir_Pos_Db(i).m_atu1
                                .m_www1 = Gir_Pos_Db(i).m_www1
                                .m_lll1 = Gir_Pos_Db(i).m_lll1
                                .m_com1 = Gir_Pos_Db(i).m_com1

                                .m_bfu2 = Gir_Pos_Db(i).m_bfu2
                                .m_pos2 = Gir_Pos_Db(i).m_pos2
                                .m_lvl2 = Gir_Pos_Db(i).m_lvl2
                                .m_atu2 = Gir_Pos_Db(i).m_atu2
                                .m_www2 = Gir_Pos_Db(i).m_www2
                                .m_lll2 = Gir_Pos_Db(i).m_lll2
                                .m_com2 = Gir_Pos_Db(i).m_com2

                                .s_bfu0 = Gir_Pos_Db(i).s_bfu0
                                .s_atu0 = Gir_Pos_Db(i).s_atu0
                                .s_lll0 = Gir_Pos_Db(i).s_lll0
                                .s_lvl0 = Gir_Pos_Db(i).s_lvl0
                                .s_men0 = Gir_Pos_Db(i).s_men0
                                .s_pos0 = Gir_Pos_Db(i).s_pos0
                                .s_com0 = Gir_Pos_Db(i).s_com0

                                .s_bfu1 = Gir_Pos_Db(i).s_bfu1
                                .s_atu1 = Gir_Pos_Db(i).s_atu1
                                .s_lll1 = Gir_Pos_Db(i).s_lll1
                                .s_lvl1 = Gir_Pos_Db(i).s_lvl1
                                .s_men1 = Gir_Pos_Db(i).s_men1
                                .s_pos1 = Gir_Pos_Db(i).s_pos1
                                .s_com1 = Gir_Pos_Db(i).s_com1

                                .s_bfu2 = Gir_Pos_Db(i).s_bfu2
                                .s_atu2 = Gir_Pos_Db(i).s_atu2
                                .s_lll2 = Gir_Pos_Db(i).s_lll2
                                .s_lvl2 = Gir_Pos_Db(i).s_lvl2
                                .s_men2 = Gir_Pos_Db(i).s_men2
                                .s_pos2 = Gir_Pos_Db(i).s_pos2
                                .s_com2 = Gir_Pos_Db(i).s_com2

                                .w_bfu0 = Gir_Pos_Db(i).w_bfu0
                                .w_atu0 = Gir_Pos_Db(i).w_atu0
                                .w_lll0 = Gir_Pos_Db(i).w_lll0
                                .w_men0 = Gir_Pos_Db(i).w_men0
                                .w_com0 = Gir_Pos_Db(i).w_com0

                                .w_bfu1 = Gir_Pos_Db(i).w_bfu1
                                .w_atu1 = Gir_Pos_Db(i).w_atu1
                                .w_lll1 = Gir_Pos_Db(i).w_lll1
                                .w_men1 = Gir_Pos_Db(i).w_men1
                                .w_com1 = Gir_Pos_Db(i).w_com1

                                .w_bfu2 = Gir_Pos_Db(i).w_bfu2
                                .w_atu2 = Gir_Pos_Db(i).w_atu2
                                .w_lll2 = Gir_Pos_Db(i).w_lll2
                                .w_men2 = Gir_Pos_Db(i).w_men2
                                .w_com2 = Gir_Pos_Db(i).w_com2

                                Include_z_pos(.iz, .znm)
                                .ynm = rc_vol_Y_nam(j) : .xnm = rc_vol_X_nam(k)
                                .ang = angle
                                .hou = houkou

                                ' As in the X pass, .bb must be filled before Calc_yori reads it.
                                Serch_Gir_BD(.fug, CInt(bz_len), .bb, .dd, .dm)

                                If Len(Trim(lv_st)) <= 0 Then
                                    .lx = 0
                                Else
                                    Call Calc_yori(lv_st, .bb, .lx)
                                End If

                            End With
                            row_n = row_n + 1
                        End If
                    Next i
                Next j
            Next k
        Next m


        '4.12 斜め梁ｐボックスの作成
        For i = 0 To Gir_Db_Count
            ' Any non-blank record still unflagged reaches this pass. That includes Y-direction
            ' girders whose i end did not match a grid point and level, as well as records whose
            ' direction is neither X nor Y.
            If Len(Trim(Gir_Pos_Db(i).fug)) <= 0 Then Continue For
            If Not c_flg(i) = True Then
                Dim houkou As String = ""
                Dim angle As Double = 0
                ' The direction and angle are still computed and stored, although no direction
                ' test is applied in this pass.
                Call Calc_houkou(Gir_Pos_Db(i).ix, Gir_Pos_Db(i).iy, Gir_Pos_Db(i).jx, Gir_Pos_Db(i).jy, houkou, angle)
                Dim bz_len As Double = 0
                Dim lv_st As String = ""

                With Gir_Calc_Db(row_n)
                    .fug = Gir_Pos_Db(i).kai & Gir_Pos_Db(i).fug
                    .kai = Gir_Pos_Db(i).kai
                    .ix = Gir_Pos_Db(i).ix : .iy = Gir_Pos_Db(i).iy : .iz = Gir_Pos_Db(i).iz
                    .jx = Gir_Pos_Db(i).jx : .jy = Gir_Pos_Db(i).jy : .jz = Gir_Pos_Db(i).jz
                    .lx = Gir_Pos_Db(i).lx : .lv = Gir_Pos_Db(i).lv

                    bz_len = Gir_Pos_Db(i).ro
                    lv_st = Gir_Pos_Db(i).yox

                    .m_bfu0 = Gir_Pos_Db(i).m_bfu0
                    .m_pos0 = Gir_Pos_Db(i).m_pos0
                    .m_lvl0 = Gir_Pos_Db(i).m_lvl0
                    .m_atu0 = Gir_Pos_Db(i).m_atu0
                    .m_www0 = Gir_Pos_Db(i).m_www0
                    .m_lll0 = Gir_Pos_Db(i).m_lll0
                    .m_com0 = Gir_Pos_Db(i).m_com0

                    .m_bfu1 = Gir_Pos_Db(i).m_bfu1
                    .m_pos1 = Gir_Pos_Db(i).m_pos1
                    .m_lvl1 = Gir_Pos_Db(i).m_lvl1
                    .m_atu1 = Gir_Pos_Db(i).m_atu1
                    .m_www1 = Gir_Pos_Db(i).m_www1
                    .m_lll1 = Gir_Pos_Db(i).m_lll1
                    .m_com1 = Gir_Pos_Db(i).m_com1

                    .m_bfu2 = Gir_Pos_Db(i).m_bfu2
                    .m_pos2 = Gir_Pos_Db(i).m_pos2
                    .m_lvl2 = Gir_Pos_Db(i).m_lvl2
                    .m_atu2 = Gir_Pos_Db(i).m_atu2
                    .m_www2 = Gir_Pos_Db(i).m_www2
                    .m_lll2 = Gir_Pos_Db(i).m_lll2
                    .m_com2 = Gir_Pos_Db(i).m_com2

                    .s_bfu0 = Gir_Pos_Db(i).s_bfu0
                    .s_atu0 = Gir_Pos_Db(i).s_atu0
                    .s_lll0 = Gir_Pos_Db(i).s_lll0
                    .s_lvl0 = Gir_Pos_Db(i).s_lvl0
                    .s_men0 = Gir_Pos_Db(i).s_men0
                    .s_pos0 = Gir_Pos_Db(i).s_pos0
                    .s_com0 = Gir_Pos_Db(i).s_com0

                    .s_bfu1 = Gir_Pos_Db(i).s_bfu1
                    .s_atu1 = Gir_Pos_Db(i).s_atu1
                    .s_lll1 = Gir_Pos_Db(i).s_lll1
                    .s_lvl1 = Gir_Pos_Db(i).s_lvl1
                    .s_men1 = Gir_Pos_Db(i).s_men1
                    .s_pos1 = Gir_Pos_Db(i).s_pos1
                    .s_com1 = Gir_Pos_Db(i).s_com1

                    .s_bfu2 = Gir_Pos_Db(i).s_bfu2
                    .s_atu2 = Gir_Pos_Db(i).s_atu2
                    .s_lll2 = Gir_Pos_Db(i).s_lll2
                    .s_lvl2 = Gir_Pos_Db(i).s_lvl2
                    .s_men2 = Gir_Pos_Db(i).s_men2
                    .s_pos2 = Gir_Pos_Db(i).s_pos2
                    .s_com2 = Gir_Pos_Db(i).s_com2

                    .w_bfu0 = Gir_Pos_Db(i).w_bfu0
                    .w_atu0 = Gir_Pos_Db(i).w_atu0
                    .w_lll0 = Gir_Pos_Db(i).w_lll0
                    .w_men0 = Gir_Pos_Db(i).w_men0
                    .w_com0 = Gir_Pos_Db(i).w_com0

                    .w_bfu1 = Gir_Pos_Db(i).w_bfu1
                    .w_atu1 = Gir_Pos_Db(i).w_atu1
                    .w_lll1 = Gir_Pos_Db(i).w_lll1
                    .w_men1 = Gir_Pos_Db(i).w_men1
                    .w_com1 = Gir_Pos_Db(i).w_com1

                    .w_bfu2 = Gir_Pos_Db(i).w_bfu2
                    .w_atu2 = Gir_Pos_Db(i).w_atu2
                    .w_lll2 = Gir_Pos_Db(i).w_lll2
                    .w_men2 = Gir_Pos_Db(i).w_men2
                    .w_com2 = Gir_Pos_Db(i).w_com2

                    Include_z_pos(.iz, .znm)
                    ' No grid line name is matched here, so the names are built from the raw
                    ' coordinates. For example, iy = 3600 gives "Y 3600".
                    .ynm = "Y " & Gir_Pos_Db(i).iy
                    .xnm = "X " & Gir_Pos_Db(i).ix
                    .ang = angle
                    .hou = houkou

                    ' The flag is set for consistency with the other passes. This loop visits each
                    ' record only once either way.
                    c_flg(i) = True
                    Serch_Gir_BD(.fug, CInt(bz_len), .bb, .dd, .dm)

                    If Len(Trim(lv_st)) <= 0 Then
                        .lx = 0
                    Else
                        Call Calc_yori(lv_st, .bb, .lx)
                    End If

                End With
                row_n = row_n + 1
            End If
        Next i

        'Junction check
        For i = 0 To Gir_Calc_Count
            ' Each row is compared with every Gmas_Pos_Db entry. When several entries match, the
            ' last one that passes the filters decides mas_fu and mas_hh.
            With Gir_Calc_Db(i)
                For j = 0 To Gmas_Db_Count

                    Dim e_flg1 As Boolean = False
                    ' A match needs both ends to coincide in x, y and z with the entry's ends in
                    ' the same order.
                    If .ix = Gmas_Pos_Db(j).ix And .iy = Gmas_Pos_Db(j).iy And .iz = Gmas_Pos_Db(j).iz And _
                        .jx = Gmas_Pos_Db(j).jx And .jy = Gmas_Pos_Db(j).jy And .jz = Gmas_Pos_Db(j).jz Then
                        e_flg1 = True
                    End If

                    ' The reversed order also matches, so an entry drawn from j to i still links
                    ' to the girder.
                    If .ix = Gmas_Pos_Db(j).jx And .iy = Gmas_Pos_Db(j).jy And .iz = Gmas_Pos_Db(j).jz And _
                        .jx = Gmas_Pos_Db(j).ix And .jy = Gmas_Pos_Db(j).iy And .jz = Gmas_Pos_Db(j).iz Then
                        e_flg1 = True

                    End If

                    If e_flg1 = False Then Continue For

                    ' mas_fu is set before the position filter, so a rejected entry can still
                    ' leave its symbol on the row.
                    .mas_fu = Gmas_Pos_Db(j).fug
                    ' Gmas_Ele_Get loads Gmas_pos and Gmas_Ddd for this symbol, and the lines
                    ' below read them.
                    Call Gmas_Ele_Get(.mas_fu)
                    ' Entries whose position is "下端" or "横" leave mas_hh unchanged.
                    If Gmas_pos = "下端" Or Gmas_pos = "横" Then Continue For

                    ' A non-blank depth string gives the base value for mas_hh, and a non-blank
                    ' level below then replaces it.
                    If Len(Trim(Gmas_Ddd)) > 0 Then
                        .mas_hh = CDbl(Gmas_Ddd)
                    End If

                    If Len(Trim(CStr(Gmas_Pos_Db(j).lv))) > 0 Then
                        ' A level starting with "H" gives the height directly. For example, "H300"
                        ' goes through Val("300") and gives 300.
                        If Mid(CStr(Gmas_Pos_Db(j).lv), 1, 1) = "H" Then
                            .mas_hh = Val(Mid(CStr(Gmas_Pos_Db(j).lv), 2))
                        Else
                            ' Otherwise the height is the entry level minus the girder level. For
                            ' example, 50 and -20 give 70. Val returns 0 for text that does not
                            ' start with a number.
                            .mas_hh = Val(Gmas_Pos_Db(j).lv) - Val(.lv)
                        End If
                    End If
                Next j

            End With
        Next i

    End Sub

End Module
