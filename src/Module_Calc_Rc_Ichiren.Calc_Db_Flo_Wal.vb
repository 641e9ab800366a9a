' Flat record layouts for floors, columns, walls, slabs, foundations, girders and related members
' are declared here, and two routines fill the floor and wall calculation arrays from the shared
' position databases. Both routines count the non-blank source records to size the output array.
' They then walk the grid intersections held in za_Z, za_Y and za_X, copying each record whose
' first corner lies exactly on an intersection and marking it in a local used array. Finally they
' append every unmarked record, naming it from its raw coordinates. The output order is therefore
' grid records first, then off-grid records in source order. The grid arrays, the rc_vol counts
' and names, and the position databases must already be loaded before either routine runs.
Partial Module Module_Calc_Rc_Ichiren

#Region "抜き出し用"

    ' 部材配置時等の構造体
    Structure Flo_Calc_Db_Lst
        ''' <summary>
        ''' One floor entry built by Set_Calc_Db_Position_Flo; fug is the key used for the later
        ''' Flo_Ele_Get lookup, and records with a blank or space-only fug are never copied in.
        ''' </summary>
        Dim fug As String '符号
        Dim kai As String

        ''' <summary>
        ''' Point 1 is the corner compared against the grid intersections; points 1-2 give the X
        ''' slope and points 1-4 give the Y slope.
        ''' </summary>
        Dim z1 As Double
        Dim x1 As Double
        Dim y1 As Double

        Dim z2 As Double
        Dim x2 As Double
        Dim y2 As Double

        Dim z3 As Double
        Dim x3 As Double
        Dim y3 As Double

        Dim z4 As Double
        Dim x4 As Double
        Dim y4 As Double

        ''' <summary>
        ''' Kept as text: the routine stores CStr of the source level value rather than the number
        ''' itself.
        ''' </summary>
        Dim lv As String '天端
        Dim sx As Double 'スラブ始端延長
        Dim sy As Double 'スラブ終端延長

        ''' <summary>
        ''' Ratio of sloped length to horizontal run, or 0 when the edge is level; for example a
        ''' 4000 run rising 3000 gives 5000 / 4000 = 1.25.
        ''' </summary>
        Dim slope_x As Double '傾斜(X)
        Dim slope_y As Double '傾斜(Y)

        '境界
        Dim jx1 As Double
        Dim jy1 As Double
        Dim jx2 As Double
        Dim jy2 As Double

        ''' <summary>
        ''' Filled from the source record's wx and wy values.
        ''' </summary>
        Dim ox As Double '開口延長X
        Dim oy As Double '開口延長Y

        Dim wx As Double '開口幅X
        Dim wy As Double '開口幅Y

        ''' <summary>
        ''' slb_fu is the first slab code found for the floor's fug; slb_at is Val of that slab's
        ''' Slb_Rc_at0 text, so text that does not start with a number gives 0.
        ''' </summary>
        Dim slb_fu As String
        Dim slb_at As Double

        ''' <summary>
        ''' ynm and xnm hold grid names when point 1 sits on the grid, otherwise text such as "Y
        ''' 3500" built from the coordinate.
        ''' </summary>
        Dim znm As String '階名
        Dim ynm As String '通り芯名(Y)
        Dim xnm As String '通り芯名(X)
    End Structure

    ' 部材配置時等の構造体
    Structure Col_Calc_Db_Lst
        ''' <summary>
        ''' One column entry with its i and j ends, section size, four wall slots and four
        ''' reinforcement groups; the floor names come in pairs for the two ends.
        ''' </summary>
        Dim fug As String '符号
        Dim kai As String
        Dim koz As String '工事区分
        Dim bui As String 'RC認証不要フラグ

        Dim ix As Double
        Dim iy As Double
        Dim iz As Double


        Dim jx As Double
        Dim jy As Double
        Dim jz As Double

        Dim lx As Double
        Dim ly As Double

        Dim bb As Double
        Dim dd As Double

        Dim ro As Integer '中空率

        Dim us As String
        Dim uf As String

        Dim ds As String
        Dim df As String

        Dim dv As Double

        '壁面の情報
        Dim wfu1 As String
        Dim wat1 As Integer
        Dim wfu2 As String
        Dim wat2 As Integer
        Dim wfu3 As String
        Dim wat3 As Integer
        Dim wfu4 As String
        Dim wat4 As Integer

        Dim znm1 As String '階名
        Dim znm2 As String '階名
        Dim ynm As String '通り芯名(Y)
        Dim xnm As String '通り芯名(X)

        ''' <summary>
        ''' Four reinforcement groups numbered 0 to 3, each with a base code, a count and a width.
        ''' </summary>
        Dim wkfu0 As String '補強筋基準符号
        Dim wkat0 As Integer '補強筋配置数
        Dim wkhh0 As Integer '補強筋配置幅

        Dim wkfu1 As String '補強筋基準符号
        Dim wkat1 As Integer '補強筋配置数
        Dim wkhh1 As Integer '補強筋配置幅

        Dim wkfu2 As String '補強筋基準符号
        Dim wkat2 As Integer '補強筋配置数
        Dim wkhh2 As Integer '補強筋配置幅

        Dim wkfu3 As String '補強筋基準符号
        Dim wkat3 As Integer '補強筋配置数
        Dim wkhh3 As Integer '補強筋配置幅

    End Structure

    ' 部材配置時等の構造体
    Structure Wal_Calc_Db_Lst
        ''' <summary>
        ''' One wall entry built by Set_Calc_Db_Position_Wal; fug drives the Serch_Wal_BD lookup
        ''' that fills wpl and wat.
        ''' </summary>
        Dim fug As String '符号
        Dim kai As String

        ''' <summary>
        ''' Point 1 is matched against the grid and, together with point 2, gives the plan
        ''' direction; z1 and z3 supply the two floor names znm1 and znm2.
        ''' </summary>
        Dim z1 As Double
        Dim x1 As Double
        Dim y1 As Double

        Dim z2 As Double
        Dim x2 As Double
        Dim y2 As Double

        Dim z3 As Double
        Dim x3 As Double
        Dim y3 As Double

        Dim z4 As Double
        Dim x4 As Double
        Dim y4 As Double

        ''' <summary>
        ''' Both are passed to Serch_Wal_BD together with fug; this routine does not assign them
        ''' itself.
        ''' </summary>
        Dim wpl As String '壁勝見付
        Dim wat As Integer '壁取り合い

        ''' <summary>
        ''' Set from Calc_houkou using plan points 1 and 2; a hou of "X" or "Y" decides which grid
        ''' pass picks the wall.
        ''' </summary>
        Dim ang As Double '角度
        Dim hou As String '方向
        Dim znm1 As String '階名
        Dim znm2 As String '階名
        Dim ynm As String '通り芯名(Y)
        Dim xnm As String '通り芯名(X)

        ''' <summary>
        ''' Left and right column codes with their integer values; the gfu_U and gfu_D groups below
        ''' pair upper and lower girder codes with levels and depths.
        ''' </summary>
        Dim cfu_L As String
        Dim cyo_L As String
        Dim cro_L As Integer

        Dim cfu_R As String
        Dim cyo_R As String
        Dim cro_R As Integer

        Dim gfu_U As String
        Dim glv_U As Double
        Dim gir_dd_u As Integer

        Dim gfu_D As String
        Dim glv_D As Double
        Dim gir_dd_d As Integer

        Dim mas_fu As String
        Dim mas_hh As Double

        Dim lx As Double '壁長さX
        Dim lz As Double '壁長さz

        Dim iz As Double
        Dim jz As Double

        Dim rensou As String
        Dim kaitate As String
    End Structure

    ' 部材配置時等の構造体
    Structure Slb_Calc_Db_Lst
        ''' <summary>
        ''' One slab entry with four corners, level, opening extents and thickness; sas, glv and kuv
        ''' are held as text.
        ''' </summary>
        Dim fug As String '符号
        Dim kai As String

        Dim z1 As Double
        Dim x1 As Double
        Dim y1 As Double

        Dim z2 As Double
        Dim x2 As Double
        Dim y2 As Double

        Dim z3 As Double
        Dim x3 As Double
        Dim y3 As Double

        Dim z4 As Double
        Dim x4 As Double
        Dim y4 As Double

        Dim lv As Double 'レベル
        Dim cig As String '段差情報

        Dim ox As Double '開口延長X
        Dim oy As Double '開口延長Y
        Dim wx As Double '開口幅X
        Dim wy As Double '開口幅Y

        Dim tei As Boolean
        Dim atu As Double '厚み

        Dim flo As String '床
        Dim znm As String '階名
        Dim ynm As String '通り芯名(Y)
        Dim xnm As String '通り芯名(X)

        Dim sas As String '差異
        Dim glv As String '最大レベル
        Dim kuv As String '開口部の有無
    End Structure

    ' 部材配置時等の構造体
    Structure Fnd_Calc_Db_Lst
        ''' <summary>
        ''' One foundation entry keyed by fug, with an origin point, plan size, a rotation angle and
        ''' four neighbouring girder codes, each paired with its level.
        ''' </summary>
        Dim fug As String '符号
        Dim kai As String

        Dim ix As Double
        Dim iy As Double
        Dim iz As Double

        Dim lx As Double
        Dim ly As Double

        Dim lv As Double '天端レベル

        Dim bx As Double
        Dim by As Double
        Dim bz As Double

        Dim ro As Double '回転角度

        Dim cfu As String

        Dim gfu_L As String
        Dim glv_L As Double

        Dim gfu_R As String
        Dim glv_R As Double

        Dim gfu_U As String
        Dim glv_U As Double

        Dim gfu_D As String
        Dim glv_D As Double

        Dim znm As String '階名
        Dim ynm As String '通り芯名(Y)
        Dim xnm As String '通り芯名(X)
    End Structure

    ' 部材配置時等の構造体
    Structure Gir_Calc_Db_Lst
        ''' <summary>
        ''' One girder entry with i and j ends, section size and neighbouring column, foundation,
        ''' slab and wall references.
        ''' </summary>
        Dim fug As String '符号
        Dim kai As String

        ''' <summary>
        ''' Boolean flag that marks the girder as a dummy member.
        ''' </summary>
        Dim dm As Boolean 'dummy梁

        Dim ix As Double
        Dim iy As Double
        Dim iz As Double

        Dim jx As Double
        Dim jy As Double
        Dim jz As Double

        Dim lx As Double '梁長さ

        Dim lv As Double '天端
        Dim bb As Double
        Dim dd As Double

        Dim dis As Double '距離
        Dim ang As Double '角度
        Dim hou As String '方向

        ''' <summary>
        ''' Column codes at the left and right ends, in upper, lower and y-side variants.
        ''' </summary>
        Dim col_lu As String
        Dim col_ru As String

        Dim col_ld As String
        Dim col_rd As String

        Dim col_ly As String
        Dim col_ry As String

        ''' <summary>
        ''' Foundation codes at each end, with their levels, y-side codes and rotation values.
        ''' </summary>
        Dim fnd_l As String
        Dim fnd_r As String

        Dim fnd_lv As Double
        Dim fnd_rv As Double

        Dim fnd_ly As String
        Dim fnd_ry As String

        Dim fnd_lr As Double
        Dim fnd_rr As Double

        Dim gfu_L As String
        Dim gfu_R As String

        Dim glv_L As Double
        Dim glv_R As Double

        Dim znm As String '階名
        Dim ynm As String '通り芯名(Y)
        Dim xnm As String '通り芯名(X)

        Dim mas_fu As String
        Dim mas_hh As Double

        Dim slb_fu1 As String
        Dim slb_at1 As Integer
        Dim slb_lv1 As Double
        Dim slb_fu2 As String
        Dim slb_at2 As Integer
        Dim slb_lv2 As Double

        Dim wpl_fu As String
        Dim wpl_at As Integer
        Dim wpl_ll As Double

        '斜め筋
        Dim m_bfu0 As String
        ''' <summary>
        ''' Three slots numbered 0 to 2; every field in these groups is stored as String, so any
        ''' numeric use needs a conversion.
        ''' </summary>
        Dim m_pos0 As String
        Dim m_lvl0 As String
        Dim m_atu0 As String
        Dim m_www0 As String
        Dim m_lll0 As String
        Dim m_com0 As String

        Dim m_bfu1 As String
        Dim m_pos1 As String
        Dim m_lvl1 As String
        Dim m_atu1 As String
        Dim m_www1 As String
        Dim m_lll1 As String
        Dim m_com1 As String

        Dim m_bfu2 As String
        Dim m_pos2 As String
        Dim m_lvl2 As String
        Dim m_atu2 As String
        Dim m_www2 As String
        Dim m_lll2 As String
        Dim m_com2 As String

        'バーサポート
        Dim s_bfu0 As String
        ''' <summary>
        ''' Three support slots numbered 0 to 2, each with code, thickness, length, level, face,
        ''' position and comment text.
        ''' </summary>
        Dim s_atu0 As String
        Dim s_lll0 As String
        Dim s_lvl0 As String
        Dim s_men0 As String
        Dim s_pos0 As String
        Dim s_com0 As String

        Dim s_bfu1 As String
        Dim s_atu1 As String
        Dim s_lll1 As String
        Dim s_lvl1 As String
        Dim s_men1 As String
        Dim s_pos1 As String
        Dim s_com1 As String

        Dim s_bfu2 As String
        Dim s_atu2 As String
        Dim s_lll2 As String
        Dim s_lvl2 As String
        Dim s_men2 As String
        Dim s_pos2 As String
        Dim s_com2 As String

        'ハンチ
        Dim w_bfu0 As String
        ''' <summary>
        ''' Three slots numbered 0 to 2, each with code, thickness, length, face and comment text.
        ''' </summary>
        Dim w_atu0 As String
        Dim w_lll0 As String
        Dim w_men0 As String
        Dim w_com0 As String

        Dim w_bfu1 As String
        Dim w_atu1 As String
        Dim w_lll1 As String
        Dim w_men1 As String
        Dim w_com1 As String

        Dim w_bfu2 As String
        Dim w_atu2 As String
        Dim w_lll2 As String
        Dim w_men2 As String
        Dim w_com2 As String

    End Structure

    ''' <summary>
    ''' Short record with i and j ends, a start offset, a length, a level stored as text and a
    ''' height.
    ''' </summary>
    Structure Gmas_Calc_Db_Lst
        Dim fug As String '符号
        Dim kai As String

        Dim ix As Double
        Dim iy As Double
        Dim iz As Double

        Dim jx As Double
        Dim jy As Double
        Dim jz As Double

        Dim sx As Double
        Dim ll As Double
        Dim lv As String
        Dim hh As Double
    End Structure

    ' 部材配置時等の構造体
    Structure Cbe_Calc_Db_Lst
        ''' <summary>
        ''' One beam entry with i and j ends, crossing and continuing member codes at each end, a
        ''' slope, and up to two attached small beams.
        ''' </summary>
        Dim fug As String '符号
        Dim kai As String

        Dim ix As Double
        Dim iy As Double
        Dim iz As Double

        Dim jx As Double
        Dim jy As Double
        Dim jz As Double

        Dim lx As Double '梁長さ

        Dim lv As Double '天端
        Dim bb As Double
        Dim dd As Double

        Dim hou As String '方向

        Dim crs_fu_i As String
        Dim crs_fu_j As String

        Dim crs_bb_i As Double
        Dim crs_bb_j As Double

        Dim ren_fu_i As String
        Dim ren_fu_j As String

        Dim ren_lv_i As Double
        Dim ren_lv_j As Double
        Dim slope As Double

        Dim znm As String '階名
        Dim ynm As String '通り芯名(Y)
        Dim xnm As String '通り芯名(X)

        Dim mas_fu As String
        ''' <summary>
        ''' Stored as String here, while the Gir and Wal records hold mas_hh as Double.
        ''' </summary>
        Dim mas_hh As String

        Dim flo As String

        '当該基礎梁に配置され小梁１梁
        Dim slb_fu1 As String
        Dim slb_at1 As Integer
        Dim slb_lv1 As Double

        '当該基礎梁に配置され小梁２梁
        Dim slb_fu2 As String
        Dim slb_at2 As Integer
        Dim slb_lv2 As Double
    End Structure

#End Region

#Region "部材配置用"

#End Region
#Region "部材配置用"

#End Region

    ''' <summary>
    ''' Builds Flo_Calc_Db and Flo_Calc_Count from Flo_Pos_Db, placing grid-aligned floors first in
    ''' Z, Y, X order and off-grid floors after them.
    ''' </summary>
    Private Sub Set_Calc_Db_Position_Flo()
        ' Starts at -1 so the count of non-blank records becomes the last index; for example three
        ' non-blank records give 2, and ReDim (2) then gives three slots.
        Flo_Calc_Count = -1
        Dim i, zi, yi, xi As Integer
        Dim cnt As Integer = 0
        Dim used() As Boolean

        For i = 0 To Module_Sharing_DB_Position.Flo_Db_Count
            If Len(Trim(Module_Sharing_DB_Position.Flo_Pos_Db(i).fug)) > 0 Then Flo_Calc_Count = Flo_Calc_Count + 1
        Next
        ' With no non-blank records the value is clamped to 0, so ReDim still creates one slot and
        ' that slot stays empty.
        If Flo_Calc_Count < 0 Then Flo_Calc_Count = 0
        ReDim Flo_Calc_Db(Flo_Calc_Count)
        ' Sized by the source count so that used(i) lines up index for index with Flo_Pos_Db(i).
        ReDim used(Module_Sharing_DB_Position.Flo_Db_Count)

        ' Z is the outer loop, then Y, then X, so the output is ordered by level, then Y line,
        ' then X line; records on the same intersection keep their source order.
        For zi = 0 To Module_Sharing_Addition.rc_vol_Z_n
            For yi = 0 To Module_Sharing_Addition.rc_vol_Y_n
                For xi = 0 To Module_Sharing_Addition.rc_vol_X_n
                    For i = 0 To Module_Sharing_DB_Position.Flo_Db_Count
                        ' Blank records are skipped here as well, which keeps the number of writes
                        ' in line with the count used for the ReDim.
                        If Not Len(Trim(Module_Sharing_DB_Position.Flo_Pos_Db(i).fug)) > 0 Then
                            Continue For
                        End If
                        ' Exact Double equality on point 1 only; a corner that is slightly off an
                        ' intersection is left for the off-grid pass at the end.
                        If za_X(xi) = Module_Sharing_DB_Position.Flo_Pos_Db(i).x1 And za_Y(yi) = Module_Sharing_DB_Position.Flo_Pos_Db(i).y1 And za_Z(zi) = Module_Sharing_DB_Position.Flo_Pos_Db(i).z1 Then
                            used(i) = True
                            With Flo_Calc_Db(cnt)
                                .fug = Module_Sharing_DB_Position.Flo_Pos_Db(i).fug
                                .kai = Module_Sharing_DB_Position.Flo_Pos_Db(i).kai
                                .z1 = Module_Sharing_DB_Position.Flo_Pos_Db(i).z1
                                .x1 = Module_Sharing_DB_Position.Flo_Pos_Db(i).x1
                                .y1 = Module_Sharing_DB_Position.Flo_Pos_Db(i).y1
                                .z2 = Module_Sharing_DB_Position.Flo_Pos_Db(i).z2
                                .x2 = Module_Sharing_DB_Position.Flo_Pos_Db(i).x2
                                .y2 = Module_Sharing_DB_Position.Flo_Pos_Db(i).y2
                                .z3 = Module_Sharing_DB_Position.Flo_Pos_Db(i).z3
                                .x3 = Module_Sharing_DB_Position.Flo_Pos_Db(i).x3
                                .y3 = Module_Sharing_DB_Position.Flo_Pos_Db(i).y3
                                .z4 = Module_Sharing_DB_Position.Flo_Pos_Db(i).z4
                                .x4 = Module_Sharing_DB_Position.Flo_Pos_Db(i).x4
                                .y4 = Module_Sharing_DB_Position.Flo_Pos_Db(i).y4
                                .lv = CStr(Module_Sharing_DB_Position.Flo_Pos_Db(i).lv)
                                .sx = Module_Sharing_DB_Position.Flo_Pos_Db(i).sx
                                .sy = Module_Sharing_DB_Position.Flo_Pos_Db(i).sy
                                .ox = Module_Sharing_DB_Position.Flo_Pos_Db(i).wx
                                .oy = Module_Sharing_DB_Position.Flo_Pos_Db(i).wy
                                ' The slope is hypotenuse over run along points 1-2; when z1
                                ' equals z2 the field keeps its default of 0.
                                If Not .z1 = .z2 Then .slope_x = Math.Sqrt((.x2 - .x1) ^ 2 + (.z2 - .z1) ^ 2) / Math.Abs(.x2 - .x1)
                                If Not .z1 = .z4 Then .slope_y = Math.Sqrt((.y4 - .y1) ^ 2 + (.z4 - .z1) ^ 2) / Math.Abs(.y4 - .y1)
                                ' When both directions are sloped, only the larger ratio is kept
                                ' and the other is zeroed; for example 1.25 against 1.1 leaves
                                ' slope_x = 1.25 and slope_y = 0.
                                If .slope_x > 0 And .slope_y > 0 Then
                                    If .slope_x > .slope_y Then
                                        .slope_y = 0
                                    Else
                                        .slope_x = 0
                                    End If
                                End If
                                ' Passes z1 and the znm field of the current element.
                                Module_Sharing_DB_Position.Include_z_pos(.z1, .znm)
                                .ynm = Module_Sharing_Addition.rc_vol_Y_nam(yi)
                                .xnm = Module_Sharing_Addition.rc_vol_X_nam(xi)
                                ' cnt moves on here, but the With still targets the same element,
                                ' so the slab fields below land on the record just filled.
                                cnt = cnt + 1
                                ' The check of Flo_Slb_fu(0) on the next line relies on this call
                                ' having just been made with the current fug; if no slab code is
                                ' found, slb_fu and slb_at keep their defaults.
                                Module_Sharing_Flo.Flo_Ele_Get(.fug)
                                If Len(Trim(Module_Sharing_Flo.Flo_Slb_fu(0))) > 0 Then
                                    Module_Sharing_Ele_Slb.Slb_Ele_Get(Module_Sharing_Flo.Flo_Slb_fu(0))
                                    .slb_fu = Module_Sharing_Flo.Flo_Slb_fu(0)
                                    .slb_at = Val(Module_Sharing_Ele_Slb.Slb_Rc_at0)
                                End If
                            End With
                        End If
                    Next
                Next
            Next
        Next

        ' Appends every non-blank floor not matched to a grid point, in source order, after the
        ' grid-aligned ones.
        For i = 0 To Module_Sharing_DB_Position.Flo_Db_Count
            If Not Len(Trim(Module_Sharing_DB_Position.Flo_Pos_Db(i).fug)) > 0 Then
                Continue For
            End If
            If Not used(i) Then
                With Flo_Calc_Db(cnt)
                    .fug = Module_Sharing_DB_Position.Flo_Pos_Db(i).fug
                    .kai = Module_Sharing_DB_Position.Flo_Pos_Db(i).kai
                    .z1 = Module_Sharing_DB_Position.Flo_Pos_Db(i).z1
                    .x1 = Module_Sharing_DB_Position.Flo_Pos_Db(i).x1
                    .y1 = Module_Sharing_DB_Position.Flo_Pos_Db(i).y1
                    .z2 = Module_Sharing_DB_Position.Flo_Pos_Db(i).z2
                    .x2 = Module_Sharing_DB_Position.Flo_Pos_Db(i).x2
                    .y2 = Module_Sharing_DB_Position.Flo_Pos_Db(i).y2
                    .z3 = Module_Sharing_DB_Position.Flo_Pos_Db(i).z3
                    .x3 = Module_Sharing_DB_Position.Flo_Pos_Db(i).x3
                    .y3 = Module_Sharing_DB_Position.Flo_Pos_Db(i).y3
                    .z4 = Module_Sharing_DB_Position.Flo_Pos_Db(i).z4
                    .x4 = Module_Sharing_DB_Position.Flo_Pos_Db(i).x4
                    .y4 = Module_Sharing_DB_Position.Flo_Pos_Db(i).y4
                    .lv = CStr(Module_Sharing_DB_Position.Flo_Pos_Db(i).lv)
                    .sx = Module_Sharing_DB_Position.Flo_Pos_Db(i).sx
                    .sy = Module_Sharing_DB_Position.Flo_Pos_Db(i).sy
                    ' Unlike the grid pass, no slope is worked out here, so slope_x and slope_y
                    ' stay 0 for off-grid floors.
                    .ox = Module_Sharing_DB_Position.Flo_Pos_Db(i).wx
                    .oy = Module_Sharing_DB_Position.Flo_Pos_Db(i).wy
                    Module_Sharing_DB_Position.Include_z_pos(.z1, .znm)
                    ' With no grid name to use, the names come from point 1's coordinates; for
                    ' example y1 = 3500 gives "Y 3500".
                    .ynm = "Y " & CStr(Module_Sharing_DB_Position.Flo_Pos_Db(i).y1)
                    .xnm = "X " & CStr(Module_Sharing_DB_Position.Flo_Pos_Db(i).x1)
                    cnt = cnt + 1
                    ' The same lookup order as in the grid pass: Flo_Ele_Get first, then the slab
                    ' lookup only if the first slab code is non-blank.
                    Module_Sharing_Flo.Flo_Ele_Get(.fug)
                    If Len(Trim(Module_Sharing_Flo.Flo_Slb_fu(0))) > 0 Then
                        Module_Sharing_Ele_Slb.Slb_Ele_Get(Module_Sharing_Flo.Flo_Slb_fu(0))
                        .slb_fu = Module_Sharing_Flo.Flo_Slb_fu(0)
                        .slb_at = Val(Module_Sharing_Ele_Slb.Slb_Rc_at0)
                    End If
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds Wal_Calc_Db and Wal_Calc_Count from Wal_Pos_Db in three passes: X-direction walls on
    ''' the grid, Y-direction walls on the grid, then everything left over.
    ''' </summary>
    Private Sub Set_Calc_Db_Position_Wal()
        ' Counting and clamping work as in the floor routine: non-blank records give the last
        ' index, and an empty source still yields one slot.
        Wal_Calc_Count = -1
        Dim i, zi, yi, xi As Integer
        Dim cnt As Integer = 0
        Dim used() As Boolean

        For i = 0 To Module_Sharing_DB_Position.Wal_Db_Count
            If Len(Trim(Module_Sharing_DB_Position.Wal_Pos_Db(i).fug)) > 0 Then Wal_Calc_Count = Wal_Calc_Count + 1
        Next
        If Wal_Calc_Count < 0 Then Wal_Calc_Count = 0
        ReDim Wal_Calc_Db(Wal_Calc_Count)
        ReDim used(Module_Sharing_DB_Position.Wal_Db_Count)

        'X方向の壁
        For zi = 0 To Module_Sharing_Addition.rc_vol_Z_n
            ' Y is outside X in this pass, so X-direction walls come out grouped by Y line and
            ' then ordered along X.
            For yi = 0 To Module_Sharing_Addition.rc_vol_Y_n
                For xi = 0 To Module_Sharing_Addition.rc_vol_X_n
                    For i = 0 To Module_Sharing_DB_Position.Wal_Db_Count
                        If Not Len(Trim(Module_Sharing_DB_Position.Wal_Pos_Db(i).fug)) > 0 Then
                            Continue For
                        End If
                        ' A wall is a grid candidate only when its first corner exactly equals an
                        ' intersection; its direction is then taken from plan points 1 and 2.
                        If za_X(xi) = Module_Sharing_DB_Position.Wal_Pos_Db(i).x1 And za_Y(yi) = Module_Sharing_DB_Position.Wal_Pos_Db(i).y1 And za_Z(zi) = Module_Sharing_DB_Position.Wal_Pos_Db(i).z1 Then
                            Dim hou As String = ""
                            Dim ang As Double = 0
                            Calc_houkou(Module_Sharing_DB_Position.Wal_Pos_Db(i).x1, Module_Sharing_DB_Position.Wal_Pos_Db(i).y1, Module_Sharing_DB_Position.Wal_Pos_Db(i).x2, Module_Sharing_DB_Position.Wal_Pos_Db(i).y2, hou, ang)
                            ' A matched wall whose direction is not "X" is skipped without being
                            ' marked, so the Y pass or the off-grid pass can still take it.
                            If hou = "X" Then
                                used(i) = True
                            Else
                                Continue For
                            End If
                            With Wal_Calc_Db(cnt)
                                .fug = Module_Sharing_DB_Position.Wal_Pos_Db(i).fug
                                .kai = Module_Sharing_DB_Position.Wal_Pos_Db(i).kai
                                .z1 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z1
                                .x1 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x1
                                .y1 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y1
                                .z2 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z2
                                .x2 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x2
                                .y2 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y2
                                .z3 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z3
                                .x3 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x3
                                .y3 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y3
                                .z4 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z4
                                .x4 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x4
                                .y4 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y4
                                Module_Sharing_DB_Position.Include_z_pos(.z1, .znm1)
                                Module_Sharing_DB_Position.Include_z_pos(.z3, .znm2)
                                .ynm = Module_Sharing_Addition.rc_vol_Y_nam(yi)
                                .xnm = Module_Sharing_Addition.rc_vol_X_nam(xi)
                                .ang = ang
                                .hou = hou
                                ' The lookup is given the wall's fug together with its wpl and wat
                                ' fields.
                                Serch_Wal_BD(.fug, .wpl, .wat)
                                cnt = cnt + 1
                            End With
                        End If
                    Next
                Next
            Next
        Next

        'Y方向の壁
        For zi = 0 To Module_Sharing_Addition.rc_vol_Z_n
            ' X is the outer loop here, so Y-direction walls come out grouped by X line and then
            ' ordered along Y.
            For xi = 0 To Module_Sharing_Addition.rc_vol_X_n
                For yi = 0 To Module_Sharing_Addition.rc_vol_Y_n
                    For i = 0 To Module_Sharing_DB_Position.Wal_Db_Count
                        ' Skips walls already placed by the X pass, so a wall is never written
                        ' twice across the first two passes.
                        If used(i) Then
                            Continue For
                        End If
                        If Not Len(Trim(Module_Sharing_DB_Position.Wal_Pos_Db(i).fug)) > 0 Then
                            Continue For
                        End If
                        If za_X(xi) = Module_Sharing_DB_Position.Wal_Pos_Db(i).x1 And za_Y(yi) = Module_Sharing_DB_Position.Wal_Pos_Db(i).y1 And za_Z(zi) = Module_Sharing_DB_Position.Wal_Pos_Db(i).z1 Then
                            Dim hou As String = ""
                            Dim ang As Double = 0
                            Calc_houkou(Module_Sharing_DB_Position.Wal_Pos_Db(i).x1, Module_Sharing_DB_Position.Wal_Pos_Db(i).y1, Module_Sharing_DB_Position.Wal_Pos_Db(i).x2, Module_Sharing_DB_Position.Wal_Pos_Db(i).y2, hou, ang)
                            ' Only "Y" is accepted here; a wall whose hou is neither "X" nor "Y"
                            ' is never marked by either grid pass and ends up in the last pass.
                            If hou = "Y" Then
                                used(i) = True
                            Else
                                Continue For
                            End If
                            With Wal_Calc_Db(cnt)
                                .fug = Module_Sharing_DB_Position.Wal_Pos_Db(i).fug
                                .kai = Module_Sharing_DB_Position.Wal_Pos_Db(i).kai
                                .z1 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z1
                                .x1 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x1
                                .y1 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y1
                                .z2 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z2
                                .x2 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x2
                                .y2 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y2
                                .z3 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z3
                                .x3 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x3
                                .y3 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y3
                                .z4 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z4
                                .x4 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x4
                                .y4 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y4
                                Module_Sharing_DB_Position.Include_z_pos(.z1, .znm1)
                                Module_Sharing_DB_Position.Include_z_pos(.z3, .znm2)
                                .ynm = Module_Sharing_Addition.rc_vol_Y_nam(yi)
                                .xnm = Module_Sharing_Addition.rc_vol_X_nam(xi)
                                .ang = ang
                                .hou = hou
                                Serch_Wal_BD(.fug, .wpl, .wat)
                                cnt = cnt + 1
                            End With
                        End If
                    Next
                Next
            Next
        Next

        '通り芯上にない壁
        For i = 0 To Module_Sharing_DB_Position.Wal_Db_Count
            ' Catches walls whose first corner is off the grid, as well as grid walls with any
            ' direction other than "X" or "Y"; direction and angle are still worked out so hou and
            ' ang are filled in.
            If Not Len(Trim(Module_Sharing_DB_Position.Wal_Pos_Db(i).fug)) > 0 Then
                Continue For
            End If
            If Not used(i) Then
                Dim hou As String = ""
                Dim ang As Double = 0
                Calc_houkou(Module_Sharing_DB_Position.Wal_Pos_Db(i).x1, Module_Sharing_DB_Position.Wal_Pos_Db(i).y1, Module_Sharing_DB_Position.Wal_Pos_Db(i).x2, Module_Sharing_DB_Position.Wal_Pos_Db(i).y2, hou, ang)
                With Wal_Calc_Db(cnt)
                    .fug = Module_Sharing_DB_Position.Wal_Pos_Db(i).fug
                    .kai = Module_Sharing_DB_Position.Wal_Pos_Db(i).kai
                    .z1 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z1
                    .x1 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x1
                    .y1 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y1
                    .z2 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z2
                    .x2 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x2
                    .y2 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y2
                    .z3 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z3
                    .x3 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x3
                    .y3 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y3
                    .z4 = Module_Sharing_DB_Position.Wal_Pos_Db(i).z4
                    .x4 = Module_Sharing_DB_Position.Wal_Pos_Db(i).x4
                    .y4 = Module_Sharing_DB_Position.Wal_Pos_Db(i).y4
                    Module_Sharing_DB_Position.Include_z_pos(.z1, .znm1)
                    Module_Sharing_DB_Position.Include_z_pos(.z3, .znm2)
                    ' Names are built from point 1's coordinates; for example x1 = 7200 gives "X
                    ' 7200".
                    .ynm = "Y " & CStr(Module_Sharing_DB_Position.Wal_Pos_Db(i).y1)
                    .xnm = "X " & CStr(Module_Sharing_DB_Position.Wal_Pos_Db(i).x1)
                    .ang = ang
                    .hou = hou
                    ' Wall lookup as in the grid passes; cnt then moves on to the next free slot.
                    Serch_Wal_BD(.fug, .wpl, .wat)
                    cnt = cnt + 1
                End With
            End If
        Next
    End Sub

#Region "新しい計算用"

#End Region

End Module
