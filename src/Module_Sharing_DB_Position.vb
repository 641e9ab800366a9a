''' <summary>
''' Loads, queries and saves the building placement tables for grid points, columns, beams,
''' foundations, floors, walls and small beams, each kept in a module-level array of a fixed-layout
''' structure. Get_Db_Position_Data fills every array from its own one-record-per-line file under
''' Data_Dir, reading fields by fixed position from the values Line_Analysis_IO leaves in an object
''' array. Put_Db_Position_Data writes those same positions back in the same order, so any layout
''' change must be made in both routines. Get_Db_Pos_Start runs the load and then records, for each
''' part number 0 to 5, one past the last slot whose code is set; Get_Db_Pos_Item, Get_Db_Pos_Cnt
''' and Set_Db_Pos_Fug address the arrays by that same part number. Include_z_Area and Include_z_pos
''' map between story names and height bands built from the story spans. Every file this module
''' opens itself uses number 201, with 202 added while saving, so only one of these routines may
''' hold a file open at a time.
''' </summary>
Module Module_Sharing_DB_Position
    ''' <summary>
    ''' One column row. Only ix..jz, lx, ly and ro pass through Val; the other fields are kept as
    ''' read. The p fields come in ten groups of seven and the w fields in four groups of four, in
    ''' the line in this order.
    ''' </summary>
    Public Structure Col_Pos_Db_Lst
        ''' <summary>
        ''' Raw text from positions 0 and 1. Put_Db_Position_Data skips a row whose fug is blank,
        ''' and Get_Db_Pos_Item reports the two joined as kai &amp; fug.
        ''' </summary>
        Public fug, kai As String
        ''' <summary>
        ''' The i end comes from positions 2 to 4 and the j end from 5 to 7; Get_Db_Pos_Item hands
        ''' back ix, iy, iz, jx and jy.
        ''' </summary>
        Public ix, iy, iz As Double
        Public jx, jy, jz As Double
        ''' <summary>
        ''' lx and ly sit at positions 8 and 9, and ro follows at 10.
        ''' </summary>
        Public lx, ly As Double
        Public ro As Double
        ''' <summary>
        ''' Text from positions 11 to 13. Set_Db_Pos_Fug also writes koz from the element list, and
        ''' a koz equal to "S" makes Put_Db_Position_Data copy the row into Col_Pos_sDB.dat.
        ''' </summary>
        Public yox, yoy, koz As String
        ''' <summary>
        ''' bui at position 14 is overwritten by Set_Db_Pos_Fug with the list's value; hyo and
        ''' hyo_pos follow at 15 and 16.
        ''' </summary>
        Public bui, hyo, hyo_pos As String
        Public tai, tai_pos As String
        ''' <summary>
        ''' sig_L, jnt_L and jnl_L take positions 19 to 21 and sig_R takes 22, then bpl_fu and
        ''' bpl_lv take 23 and 24.
        ''' </summary>
        Public sig_L, jnt_L, jnl_L As String
        Public sig_R As String
        Public bpl_fu, bpl_lv As String
        ''' <summary>
        ''' Group 0 occupies positions 25 to 31 in the field order ptp, pat, psy, pdx, pdy, plv,
        ''' pps, and each later group starts seven positions further on.
        ''' </summary>
        Public ptp0, pat0, psy0, pdx0, pdy0, plv0, pps0 As String
        Public ptp1, pat1, psy1, pdx1, pdy1, plv1, pps1 As String
        Public ptp2, pat2, psy2, pdx2, pdy2, plv2, pps2 As String
        Public ptp3, pat3, psy3, pdx3, pdy3, plv3, pps3 As String
        Public ptp4, pat4, psy4, pdx4, pdy4, plv4, pps4 As String
        Public ptp5, pat5, psy5, pdx5, pdy5, plv5, pps5 As String
        Public ptp6, pat6, psy6, pdx6, pdy6, plv6, pps6 As String
        Public ptp7, pat7, psy7, pdx7, pdy7, plv7, pps7 As String
        Public ptp8, pat8, psy8, pdx8, pdy8, plv8, pps8 As String
        Public ptp9, pat9, psy9, pdx9, pdy9, plv9, pps9 As String
        ''' <summary>
        ''' These sixteen fields exist only in the full column record; Col_Pos_sDb_Lst ends at pps9.
        ''' </summary>
        Public wfu0, wat0, whh0, wme0 As String
        Public wfu1, wat1, whh1, wme1 As String
        Public wfu2, wat2, whh2, wme2 As String
        Public wfu3, wat3, whh3, wme3 As String
    End Structure

    ''' <summary>
    ''' The column record without the w groups, read from the same positions 0 to 94.
    ''' </summary>
    Public Structure Col_Pos_sDb_Lst
        ''' <summary>
        ''' Same positions 0 and 1 as the full record. Rows reach this table only from
        ''' Col_Pos_sDB.dat, which Put_Db_Position_Data fills with the columns whose koz is "S".
        ''' </summary>
        Public fug, kai As String
        Public ix, iy, iz As Double
        Public jx, jy, jz As Double
        Public lx, ly As Double
        Public ro As Double
        Public yox, yoy, koz As String
        Public bui, hyo, hyo_pos As String
        Public tai, tai_pos As String
        Public sig_L, jnt_L, jnl_L As String
        Public sig_R As String
        Public bpl_fu, bpl_lv As String
        Public ptp0, pat0, psy0, pdx0, pdy0, plv0, pps0 As String
        Public ptp1, pat1, psy1, pdx1, pdy1, plv1, pps1 As String
        Public ptp2, pat2, psy2, pdx2, pdy2, plv2, pps2 As String
        Public ptp3, pat3, psy3, pdx3, pdy3, plv3, pps3 As String
        Public ptp4, pat4, psy4, pdx4, pdy4, plv4, pps4 As String
        Public ptp5, pat5, psy5, pdx5, pdy5, plv5, pps5 As String
        Public ptp6, pat6, psy6, pdx6, pdy6, plv6, pps6 As String
        Public ptp7, pat7, psy7, pdx7, pdy7, plv7, pps7 As String
        Public ptp8, pat8, psy8, pdx8, pdy8, plv8, pps8 As String
        Public ptp9, pat9, psy9, pdx9, pdy9, plv9, pps9 As String
    End Structure

    ''' <summary>
    ''' Floor record with four corner points, each read z before x and y; lv is read last.
    ''' </summary>
    Public Structure Flo_Pos_Db_Lst
        ''' <summary>
        ''' fug at position 0 and kai at 1, as in every member record.
        ''' </summary>
        Public fug, kai As String
        ''' <summary>
        ''' Corner 1 takes positions 2 to 4. Corner k takes 3k-1 to 3k+1, so corner 4 ends at 13.
        ''' </summary>
        Public z1, x1, y1 As Double
        Public z2, x2, y2 As Double
        Public z3, x3, y3 As Double
        Public z4, x4, y4 As Double
        Public lv As Double
        ''' <summary>
        ''' sx and sy at positions 14 and 15, wx and wy at 16 and 17.
        ''' </summary>
        Public sx, sy As Double
        Public wx, wy As Double
    End Structure

    ''' <summary>
    ''' Same fields as Flo_Pos_Db_Lst, filled from the same positions.
    ''' </summary>
    Public Structure Flo_Pos_sDb_Lst
        ''' <summary>
        ''' Loaded from Flo_Pos_sDB.dat, which receives a floor line only when its trimmed fug
        ''' matches an Flo_fu entry whose Flo_kz is "S".
        ''' </summary>
        Public fug, kai As String
        Public z1, x1, y1 As Double
        Public z2, x2, y2 As Double
        Public z3, x3, y3 As Double
        Public z4, x4, y4 As Double
        Public lv As Double
        Public sx, sy As Double
        Public wx, wy As Double
    End Structure

    ''' <summary>
    ''' Foundation record with one point, read from positions 0 to 10 in declaration order.
    ''' </summary>
    Public Structure Fnd_Pos_Db_Lst
        ''' <summary>
        ''' Positions 0 and 1. Get_Db_Pos_Item returns fug alone for foundations, without kai.
        ''' </summary>
        Public fug, kai As String
        ''' <summary>
        ''' The only point, at positions 2 to 4. Get_Db_Pos_Item reports it as both ends.
        ''' </summary>
        Public ix, iy, iz As Double
        ''' <summary>
        ''' lx, ly and lv at positions 5 to 7 and ro at 8; yox and yoy follow as text at 9 and 10.
        ''' </summary>
        Public lx, ly, lv As Double
        Public ro As Double
        Public yox, yoy As String
    End Structure

    ''' <summary>
    ''' Beam record of 92 positions (0 to 91). ij and jj are Double here but String in
    ''' Gir_Pos_sDb_Lst.
    ''' </summary>
    Public Structure Gir_Pos_Db_Lst
        ''' <summary>
        ''' As with columns, Get_Db_Pos_Item joins kai &amp; fug for beams.
        ''' </summary>
        Public fug, kai As String
        ''' <summary>
        ''' The i end comes from positions 2 to 4 and the j end from 5 to 7.
        ''' </summary>
        Public ix, iy, iz As Double
        Public jx, jy, jz As Double
        ''' <summary>
        ''' lx, lv and ro come from positions 8 to 10, and ij and jj from 11 and 12, all through
        ''' Val.
        ''' </summary>
        Public lx, lv, ro, ij, jj As Double
        ''' <summary>
        ''' Text from positions 13 to 15. Set_Db_Pos_Fug also writes koz, and "S" sends the row to
        ''' Gir_Pos_sDB.dat on save.
        ''' </summary>
        Public yox, yoz, koz As String
        Public hyo, hyo_pos As String
        ''' <summary>
        ''' tai, tai_pos and tai_ten take positions 18 to 20; the L-side fields run 21 to 23 and the
        ''' R-side fields 24 to 26.
        ''' </summary>
        Public tai, tai_pos, tai_ten As String
        Public sig_L, jnt_L, jnl_L As String
        Public sig_R, jnt_R, jnl_R As String
        ''' <summary>
        ''' Fu_L, Fd_L and wb_L take positions 27 to 29, and Fu_R, Fd_R and wb_R take 30 to 32.
        ''' </summary>
        Public Fu_L, Fd_L, wb_L As String
        Public Fu_R, Fd_R, wb_R As String
        ''' <summary>
        ''' Each m group is read in the order bfu, pos, lvl, atu, www, lll, com, which differs from
        ''' the declaration split across two lines.
        ''' </summary>
        Public m_bfu0, m_pos0, m_lvl0 As String
        Public m_atu0, m_www0, m_lll0, m_com0 As String
        Public m_bfu1, m_pos1, m_lvl1 As String
        Public m_atu1, m_www1, m_lll1, m_com1 As String
        Public m_bfu2, m_pos2, m_lvl2 As String
        Public m_atu2, m_www2, m_lll2, m_com2 As String
        ''' <summary>
        ''' Each s group is read in the order bfu, atu, lll, lvl, men, pos, com, starting at
        ''' position 54 for group 0.
        ''' </summary>
        Public s_bfu0, s_atu0, s_lll0, s_lvl0, s_men0, s_pos0, s_com0 As String
        Public s_bfu1, s_atu1, s_lll1, s_lvl1, s_men1, s_pos1, s_com1 As String
        Public s_bfu2, s_atu2, s_lll2, s_lvl2, s_men2, s_pos2, s_com2 As String
        ''' <summary>
        ''' Each w group is read in the order bfu, atu, lll, men, com, starting at position 75 for
        ''' group 0.
        ''' </summary>
        Public w_bfu0, w_atu0, w_lll0, w_men0, w_com0 As String
        Public w_bfu1, w_atu1, w_lll1, w_men1, w_com1 As String
        Public w_bfu2, w_atu2, w_lll2, w_men2, w_com2 As String
        Public jnt_C, jnt_Cn As String
    End Structure

    ''' <summary>
    ''' The beam record without the m, s and w groups. jnt_C and jnt_Cn still come from positions 90
    ''' and 91.
    ''' </summary>
    Public Structure Gir_Pos_sDb_Lst
        Public fug, kai As String
        Public ix, iy, iz As Double
        Public jx, jy, jz As Double
        Public lx, lv, ro As Double
        Public ij, jj As String
        Public yox, yoz, koz As String
        Public hyo, hyo_pos As String
        Public tai, tai_pos, tai_ten As String
        Public sig_L, jnt_L, jnl_L As String
        Public sig_R, jnt_R, jnl_R As String
        Public Fu_L, Fd_L, wb_L As String
        Public Fu_R, Fd_R, wb_R As String
        Public jnt_C, jnt_Cn As String
    End Structure

    ''' <summary>
    ''' Small beam record. The file has hh before bb; lv goes through Val and an empty chk gives False.
    ''' </summary>
    Public Structure Gmas_Pos_Db_Lst
        ''' <summary>
        ''' fug and kai at positions 0 and 1. Get_Db_Pos_Item returns fug alone for this part.
        ''' </summary>
        Public fug, kai As String
        ''' <summary>
        ''' The i end comes from positions 2 to 4 and the j end from 5 to 7.
        ''' </summary>
        Public ix, iy, iz As Double
        Public jx, jy, jz As Double
        ''' <summary>
        ''' In the file the order is sx 8, ll 9, lv 10, hh 11 and bb 12.
        ''' </summary>
        Public sx, ll, lv, bb, hh As Double
        ''' <summary>
        ''' Position 13. Put_Db_Position_Data writes it as the text True or False, which CBool reads
        ''' back on the next load.
        ''' </summary>
        Public chk As Boolean
    End Structure

    ''' <summary>
    ''' Grid point; no is text holding the number Val read.
    ''' </summary>
    Public Structure Grd_Pos_Db_Lst
        ''' <summary>
        ''' Put_Db_Position_Data skips a slot whose no is blank, so slots that were never read are
        ''' not written.
        ''' </summary>
        Public no As String
        ''' <summary>
        ''' Positions 1 to 3, through Val.
        ''' </summary>
        Public x, y, z As Double
    End Structure

    ''' <summary>
    ''' Wall record with four corner points, each read z before x and y, then ll, lh, lx at 16 to 18
    ''' and yox at 19.
    ''' </summary>
    Public Structure Wal_Pos_Db_Lst
        ''' <summary>
        ''' fug at 0 and kai at 1. Get_Db_Pos_Item reports corners 1 and 2 for walls.
        ''' </summary>
        Public fug, kai As String
        ''' <summary>
        ''' Corner k takes positions 3k-1 to 3k+1, as in the floor record.
        ''' </summary>
        Public z1, x1, y1 As Double
        Public z2, x2, y2 As Double
        Public z3, x3, y3 As Double
        Public z4, x4, y4 As Double
        ''' <summary>
        ''' sx and sy come from positions 14 and 15.
        ''' </summary>
        Public sx, sy, ll, lh, lx As Double
        Public yox As String
    End Structure

    '==通り芯データベース==
    Public Grd_Pos_Db() As Grd_Pos_Db_Lst
    Public Grd_Click_Pos As Integer
    ''' <summary>
    ''' After loading, each *_Db_Count holds the upper bound its array was last ReDim'd to, not the
    ''' number of rows read. Slots past the last line read keep default values: Nothing for text and
    ''' 0 for numbers.
    ''' </summary>
    Public Grd_Db_Count As Integer
    Public Col_Pos_zno As Integer
    ''' <summary>
    ''' Set by Get_Db_Pos_Start to one past the highest column slot that has a code.
    ''' </summary>
    Public Col_Pos_Cnt As Integer
    '==柱部材データベース==
    Public Col_Pos_Db() As Col_Pos_Db_Lst
    ''' <summary>
    ''' Upper bound of Col_Pos_Db. Put_Db_Position_Data and Get_Db_Pos_Cnt walk slots 0 to this
    ''' value inclusive.
    ''' </summary>
    Public Col_Db_Count As Integer
    '==柱小口データベース==
    Public Col_Pos_sDb() As Col_Pos_sDb_Lst
    Public Col_sDb_Count As Integer
    Public Gir_Pos_zno As Integer
    ''' <summary>
    ''' Set by Get_Db_Pos_Start from part 1 and Gir_Db_Count.
    ''' </summary>
    Public Gir_Pos_Cnt As Integer
    Public Gir_Click_Pos As Integer
    '==梁部材データベース==
    Public Gir_Pos_Db() As Gir_Pos_Db_Lst
    ''' <summary>
    ''' Upper bound of Gir_Pos_Db, walked inclusively when saving and counting.
    ''' </summary>
    Public Gir_Db_Count As Integer
    '==梁小口データベース==
    Public Gir_Pos_sDb() As Gir_Pos_sDb_Lst
    Public Gir_sDb_Count As Integer
    Public Fnd_Click_Pos As Integer
    Public Fnd_Pos_zno As Integer
    ''' <summary>
    ''' Set by Get_Db_Pos_Start from part 2 and Fnd_Db_Count.
    ''' </summary>
    Public Fnd_Pos_Cnt As Integer
    '==基礎部材データベース==
    Public Fnd_Pos_Db() As Fnd_Pos_Db_Lst
    Public Fnd_Db_Count As Integer
    Public Flo_Click_Pos As Integer
    Public Flo_Pos_zno As Integer
    ''' <summary>
    ''' Set by Get_Db_Pos_Start from part 3 and Flo_Db_Count.
    ''' </summary>
    Public Flo_Pos_Cnt As Integer
    '==床部材データベース==
    Public Flo_Pos_Db() As Flo_Pos_Db_Lst
    Public Flo_Db_Count As Integer
    '==床部材データベース==
    Public Flo_Pos_sDb() As Flo_Pos_sDb_Lst
    Public Flo_sDb_Count As Integer
    '==壁部材データベース==
    Public Wal_Pos_Db() As Wal_Pos_Db_Lst
    Public Wal_Click_Pos As Integer
    Public Wal_Db_Count As Integer
    Public Wal_Pos_zno As Integer
    ''' <summary>
    ''' Set by Get_Db_Pos_Start from part 4 and Wal_Db_Count.
    ''' </summary>
    Public Wal_Pos_Cnt As Integer
    '==小梁データベース==
    Public Gmas_Pos_Db() As Gmas_Pos_Db_Lst
    Public Gmas_Click_Pos As Int16
    Public Gmas_Db_Count As Integer
    Public Gmas_Pos_zno As Int16
    ''' <summary>
    ''' Set by Get_Db_Pos_Start from part 5 and Gmas_Db_Count.
    ''' </summary>
    Public Gmas_Pos_Cnt As Integer
    '==通り芯データベース==
    Public Grd_Pos_DB_path As String = "Grd_Pos_DB.dat"
    '==柱部材データベース==
    Public Col_Pos_DB_path As String = "Col_Pos_DB.dat"
    '==柱小口データベース==
    Public Col_Pos_sDB_path As String = "Col_Pos_sDB.dat"
    '==梁部材データベース==
    Public Gir_Pos_DB_path As String = "Gir_Pos_DB.dat"
    '==梁小口データベース==
    Public Gir_Pos_sDB_path As String = "Gir_Pos_sDB.dat"
    '==基礎部材データベース==
    Public Fnd_Pos_DB_path As String = "Fnd_Pos_DB.dat"
    '==床部材データベース==
    Public Flo_Pos_DB_path As String = "Flo_Pos_DB.dat"
    ''' <summary>
    ''' Like the other paths, this is a bare file name that the loader joins to Data_Dir.
    ''' </summary>
    Public Flo_Pos_sDB_path As String = "Flo_Pos_sDB.dat"
    '==壁部材データベース==
    Public Wal_Pos_DB_path As String = "Wal_Pos_DB.dat"
    '==小梁部材データベース==
    Public Gmas_Pos_DB_path As String = "Gmas_Pos_DB.dat"

    ''' <summary>
    ''' Rebuilds every position table from its file under Data_Dir. Each table is first sized from
    ''' rc_vol_X_n, rc_vol_Y_n and rc_vol_Z_n and doubled. ReDim without Preserve drops what the
    ''' table held before, so a second call replaces the data rather than merging it. The grid table
    ''' gets (X+1)(Y+1)(Z+1)*2 as its upper bound; X=3, Y=2, Z=4 gives 4*3*5*2 = 120.
    ''' </summary>
    Public Sub Get_Db_Position_Data()
        ' Index of the next slot to fill. It advances only for non-blank lines, so it ends at most
        ' at cnt - 1, inside a bound that is never below cnt.
        Dim div As Short
        ' Records are read from c by fixed position, up to index 110 for the column record, so
        ' this bound must stay at or above 110.
        Dim member_data_max As Short = 150
        ' c has member_data_max + 1 = 151 slots, indices 0 to 150, and is reallocated before every
        ' line.
        Dim c(member_data_max) As Object
        Dim wr As String = ""
        Dim strm_path As String
        ' Non-blank line count from the counting pass. Each section resets it before that pass.
        Dim cnt As Integer
        ' There is no Catch, so a read or conversion error still reaches the caller. Sections
        ' after the failing one have not yet been ReDim'd, so their tables keep whatever they held
        ' before the call.
        Try

        '=====通り芯データベースのデータ取得======================================================================================
        Grd_Db_Count = ((rc_vol_X_n + 1) * (rc_vol_Y_n + 1) * (rc_vol_Z_n + 1)) * 2
        '-------------------------------------------------------------------------------------------
        ReDim Grd_Pos_Db(Grd_Db_Count)
        '-------------------------------------------------------------------------------------------
        '- Path設定
        '-------------------------------------------------------------------------------------------
        strm_path = Data_Dir & "\" & Grd_Pos_DB_path
        '-------------------------------------------------------------------------------------------
        '- 作成 check 作成時のファイルサイズを調べる
        '- ファイルサイズが 0 なら作成済はスルー 更新があればここで更新
        '-------------------------------------------------------------------------------------------
        If Len(Dir(strm_path)) > 0 Then
            ' Dir returns an empty string for a missing path, so the outer test means the file
            ' exists. This test skips a zero-length file, which leaves the table at its computed
            ' size with default values.
            If FileLen(strm_path) > 0 Then
                ' The first pass counts only non-blank lines, to decide whether the table needs to
                ' grow.
                cnt = 0
                ' File number 201 is shared by every section, so each section must close it before
                ' the next FileOpen.
                FileOpen(201, strm_path, OpenMode.Input)
                'データ数確認
                Do While Not EOF(201)
                    'wrは無用 以降同じ
                    wr = LineInput(201)
                    If (Len(Trim(wr)) > 0) Then
                        cnt = cnt + 1
                    End If
                Loop
                '------------------------------------------------------------
                'データ数に変更があればデータセットの拡張
                If Grd_Db_Count < cnt Then
                    ' The table is resized to twice the non-blank line count. For example, 130
                    ' lines against a computed 120 gives ReDim to 260, which is 261 slots. ReDim
                    ' without Preserve discards nothing useful here because no rows have been read
                    ' yet.
                    Grd_Db_Count = cnt * 2
                    ReDim Grd_Pos_Db(Grd_Db_Count)
                End If
                '------------------------------------------------------------
                Seek(201, 1)
                ' The Seek above rewinds to position 1, the start of the file. Without it EOF is
                ' already true after the counting pass and no row would load. div is a Short, so
                ' the increment after index 32,767 overflows.
                div = 0

                Do While Not EOF(201)
                    ' Every non-blank line in this pass takes the next slot. c is ReDim'd
                    ' first so the previous row's values are discarded before this line is parsed.
                    wr = LineInput(201) : ReDim c(member_data_max)

                    ' Trim strips leading and trailing spaces before parsing. A whitespace-only
                    ' line is still parsed but is dropped by the next test.
                    Line_Analysis_IO(Trim(wr), c, member_data_max)

                    ' Skipping before div moves keeps the slot index in step with the first pass's
                    ' count, so a blank line in the middle of the file leaves no empty slot.
                    If Len(Trim(wr)) = 0 Then Continue Do
                    With Grd_Pos_Db(div)
                        ' .no is a String but receives Val's number, so it holds that number's
                        ' text; "007" is stored as "7".
                        .no = Val(c(0))
                        ' Val reads only a leading number: "12.5m" gives 12.5, and text with no
                        ' leading number gives 0.
                        .x = Val(c(1))
                        .y = Val(c(2))
                        .z = Val(c(3))
                    End With

                    div = div + 1
                Loop
                ' Closed before the column section opens number 201 again.
                FileClose(201)
            End If
        End If

        '=====柱部材データベースのデータ取得======================================================================================
        '-------------------------------------------------------------------------------------------
        Col_Db_Count = ((rc_vol_X_n + 1) * (rc_vol_Y_n + 1) * (rc_vol_Z_n)) * 2
        ' Columns use (X+1)(Y+1)*Z*2 as the upper bound; X=3, Y=2, Z=4 gives 4*3*4*2 = 96.
        ReDim Col_Pos_Db(Col_Db_Count)
        '-------------------------------------------------------------------------------------------
        '- Path設定
        '-------------------------------------------------------------------------------------------
        strm_path = Data_Dir & "\" & Col_Pos_DB_path
        '-------------------------------------------------------------------------------------------
        '- 作成 check 作成時のファイルサイズを調べる
        '- ファイルサイズが 0 なら作成済はスルー 更新があればここで更新
        '-------------------------------------------------------------------------------------------
        If Len(Dir(strm_path)) > 0 Then
            ' A zero-length column file leaves all 97 slots of the X=3, Y=2, Z=4 example at their
            ' defaults.
            If FileLen(strm_path) > 0 Then
                cnt = 0
                FileOpen(201, strm_path, OpenMode.Input)
                'データ数確認
                Do While Not EOF(201)
                    'wrは無用 以降同じ
                    wr = LineInput(201)
                    If (Len(Trim(wr)) > 0) Then
                        cnt = cnt + 1
                    End If
                Loop
                '------------------------------------------------------------
                'データ数に変更があればデータセットの拡張
                If Col_Db_Count < cnt Then
                    ' With 60 non-blank lines the computed 96 is enough and no resize happens.
                    ' With 100 lines the bound becomes 200.
                    Col_Db_Count = cnt * 2
                    ReDim Col_Pos_Db(Col_Db_Count)
                End If
                '------------------------------------------------------------
                Seek(201, 1)
                div = 0
                Do While Not EOF(201)
                    wr = LineInput(201) : ReDim c(member_data_max)

                    Line_Analysis_IO(Trim(wr), c, member_data_max)

                    If Len(Trim(wr)) = 0 Then Continue Do
                    ' div equals the number of non-blank lines already stored, so the k-th data
                    ' line, counting from 0, lands in slot k whatever blank lines come before it.
                    With Col_Pos_Db(div)

                        ' fug and kai take the parsed values as they are, without Val or Trim;
                        ' Get_Db_Pos_Item trims the joined text later.
                        .fug = c(0)
                        .kai = c(1)
                        ' The numeric fields at positions 2 to 10 go through Val, which keeps a
                        ' leading number and ignores the rest.
                        .ix = Val(c(2))
                        .iy = Val(c(3))
                        .iz = Val(c(4))
                        .jx = Val(c(5))
                        .jy = Val(c(6))
                        .jz = Val(c(7))
                        .lx = Val(c(8))
                        .ly = Val(c(9))
                        .ro = Val(c(10))
                        ' Positions 11 to 24 are copied as text in declaration order.
                        .yox = c(11)
                        .yoy = c(12)
                        .koz = c(13)
                        .bui = c(14)
                        .hyo = c(15)
                        .hyo_pos = c(16)
                        .tai = c(17)
                        .tai_pos = c(18)
                        .sig_L = c(19)
                        .jnt_L = c(20)
                        .jnl_L = c(21)
                        .sig_R = c(22)
                        .bpl_fu = c(23)
                        .bpl_lv = c(24)
                        ' idx points one before each group of seven. Group k (0 to 9) therefore
                        ' reads positions 25+7k to 31+7k, and group 9 reads 88 to 94.
                        Dim idx As Short = 24
                        .ptp0 = c(idx + 1)
                        .pat0 = c(idx + 2)
                        .psy0 = c(idx + 3)
                        .pdx0 = c(idx + 4)
                        .pdy0 = c(idx + 5)
                        .plv0 = c(idx + 6)
                        .pps0 = c(idx + 7)
                        idx = idx + 7
                        .ptp1 = c(idx + 1)
                        .pat1 = c(idx + 2)
                        .psy1 = c(idx + 3)
                        .pdx1 = c(idx + 4)
                        .pdy1 = c(idx + 5)
                        .plv1 = c(idx + 6)
                        .pps1 = c(idx + 7)
                        idx = idx + 7
                        .ptp2 = c(idx + 1)
                        .pat2 = c(idx + 2)
                        .psy2 = c(idx + 3)
                        .pdx2 = c(idx + 4)
                        .pdy2 = c(idx + 5)
                        .plv2 = c(idx + 6)
                        .pps2 = c(idx + 7)
                        idx = idx + 7
                        .ptp3 = c(idx + 1)
                        .pat3 = c(idx + 2)
                        .psy3 = c(idx + 3)
                        .pdx3 = c(idx + 4)
                        .pdy3 = c(idx + 5)
                        .plv3 = c(idx + 6)
                        .pps3 = c(idx + 7)
                        idx = idx + 7
                        .ptp4 = c(idx + 1)
                        .pat4 = c(idx + 2)
                        .psy4 = c(idx + 3)
                        .pdx4 = c(idx + 4)
                        .pdy4 = c(idx + 5)
                        .plv4 = c(idx + 6)
                        .pps4 = c(idx + 7)
                        idx = idx + 7
                        .ptp5 = c(idx + 1)
                        .pat5 = c(idx + 2)
                        .psy5 = c(idx + 3)
                        .pdx5 = c(idx + 4)
                        .pdy5 = c(idx + 5)
                        .plv5 = c(idx + 6)
                        .pps5 = c(idx + 7)
                        idx = idx + 7
                        .ptp6 = c(idx + 1)
                        .pat6 = c(idx + 2)
                        .psy6 = c(idx + 3)
                        .pdx6 = c(idx + 4)
                        .pdy6 = c(idx + 5)
                        .plv6 = c(idx + 6)
                        .pps6 = c(idx + 7)
                        idx = idx + 7
                        .ptp7 = c(idx + 1)
                        .pat7 = c(idx + 2)
                        .psy7 = c(idx + 3)
                        .pdx7 = c(idx + 4)
                        .pdy7 = c(idx + 5)
                        .plv7 = c(idx + 6)
                        .pps7 = c(idx + 7)
                        idx = idx + 7
                        .ptp8 = c(idx + 1)
                        .pat8 = c(idx + 2)
                        .psy8 = c(idx + 3)
                        .pdx8 = c(idx + 4)
                        .pdy8 = c(idx + 5)
                        .plv8 = c(idx + 6)
                        .pps8 = c(idx + 7)
                        idx = idx + 7
                        .ptp9 = c(idx + 1)
                        .pat9 = c(idx + 2)
                        .psy9 = c(idx + 3)
                        .pdx9 = c(idx + 4)
                        .pdy9 = c(idx + 5)
                        .plv9 = c(idx + 6)
                        .pps9 = c(idx + 7)
                        idx = idx + 7
                        ' From here the groups are four wide, so idx advances by 4 instead of 7.
                        ' wfu0..wme0 read 95 to 98 and wfu3..wme3 read 107 to 110, the highest
                        ' position any reader uses.
                        .wfu0 = c(idx + 1)
                        .wat0 = c(idx + 2)
                        .whh0 = c(idx + 3)
                        .wme0 = c(idx + 4)

                        ' Group 1 reads positions 99 to 102 and group 2 reads 103 to 106.
                        idx = idx + 4
                        .wfu1 = c(idx + 1)
                        .wat1 = c(idx + 2)
                        .whh1 = c(idx + 3)
                        .wme1 = c(idx + 4)

                        idx = idx + 4
                        .wfu2 = c(idx + 1)
                        .wat2 = c(idx + 2)
                        .whh2 = c(idx + 3)
                        .wme2 = c(idx + 4)

                        idx = idx + 4
                        .wfu3 = c(idx + 1)
                        .wat3 = c(idx + 2)
                        .whh3 = c(idx + 3)
                        .wme3 = c(idx + 4)


                    End With
                    div = div + 1
                Loop
                FileClose(201)
            End If
        End If

        '=====柱小口データベースのデータ取得======================================================================================
        '-------------------------------------------------------------------------------------------
        Col_sDb_Count = ((rc_vol_X_n + 1) * (rc_vol_Y_n + 1) * (rc_vol_Z_n)) * 2
        ' Same size as the column table. The fields come from the same positions 0 to 94, without
        ' the w groups.
        ReDim Col_Pos_sDb(Col_sDb_Count)
        '-------------------------------------------------------------------------------------------
        '- Path設定
        '-------------------------------------------------------------------------------------------
        strm_path = Data_Dir & "\" & Col_Pos_sDB_path
        '-------------------------------------------------------------------------------------------
        '- 作成 check 作成時のファイルサイズを調べる
        '- ファイルサイズが 0 なら作成済はスルー 更新があればここで更新
        '-------------------------------------------------------------------------------------------
        If Len(Dir(strm_path)) > 0 Then
            ' Lines in Col_Pos_sDB.dat are whole column lines written by Put_Db_Position_Data, so
            ' positions 95 to 110 are present but not read here.
            If FileLen(strm_path) > 0 Then
                cnt = 0
                FileOpen(201, strm_path, OpenMode.Input)
                'データ数確認
                Do While Not EOF(201)
                    'wrは無用 以降同じ
                    wr = LineInput(201)
                    If (Len(Trim(wr)) > 0) Then
                        cnt = cnt + 1
                    End If
                Loop
                '------------------------------------------------------------
                'データ数に変更があればデータセットの拡張
                If Col_sDb_Count < cnt Then
                    ' The short table grows by its own line count, to twice that count,
                    ' independent of Col_Db_Count.
                    Col_sDb_Count = cnt * 2
                    ReDim Col_Pos_sDb(Col_sDb_Count)
                End If
                '------------------------------------------------------------
                Seek(201, 1)
                div = 0
                Do While Not EOF(201)
                    wr = LineInput(201) : ReDim c(member_data_max)

                    Line_Analysis_IO(Trim(wr), c, member_data_max)

                    If Len(Trim(wr)) = 0 Then Continue Do
                    ' Slots fill in file order. The file holds only the "S" rows of Col_Pos_Db, so
                    ' slot k here need not be slot k there.
                    With Col_Pos_sDb(div)

                        .fug = c(0)
                        .kai = c(1)
                        .ix = Val(c(2))
                        .iy = Val(c(3))
                        .iz = Val(c(4))
                        .jx = Val(c(5))
                        .jy = Val(c(6))
                        .jz = Val(c(7))
                        .lx = Val(c(8))
                        .ly = Val(c(9))
                        .ro = Val(c(10))
                        .yox = c(11)
                        .yoy = c(12)
                        .koz = c(13)
                        .bui = c(14)
                        .hyo = c(15)
                        .hyo_pos = c(16)
                        .tai = c(17)
                        .tai_pos = c(18)
                        .sig_L = c(19)
                        .jnt_L = c(20)
                        .jnl_L = c(21)
                        .sig_R = c(22)
                        .bpl_fu = c(23)
                        .bpl_lv = c(24)
                        Dim idx As Short = 24
                        .ptp0 = c(idx + 1)
                        .pat0 = c(idx + 2)
                        .psy0 = c(idx + 3)
                        .pdx0 = c(idx + 4)
                        .pdy0 = c(idx + 5)
                        .plv0 = c(idx + 6)
                        .pps0 = c(idx + 7)
                        idx = idx + 7
                        .ptp1 = c(idx + 1)
                        .pat1 = c(idx + 2)
                        .psy1 = c(idx + 3)
                        .pdx1 = c(idx + 4)
                        .pdy1 = c(idx + 5)
                        .plv1 = c(idx + 6)
                        .pps1 = c(idx + 7)
                        idx = idx + 7
                        .ptp2 = c(idx + 1)
                        .pat2 = c(idx + 2)
                        .psy2 = c(idx + 3)
                        .pdx2 = c(idx + 4)
                        .pdy2 = c(idx + 5)
                        .plv2 = c(idx + 6)
                        .pps2 = c(idx + 7)
                        idx = idx + 7
                        .ptp3 = c(idx + 1)
                        .pat3 = c(idx + 2)
                        .psy3 = c(idx + 3)
                        .pdx3 = c(idx + 4)
                        .pdy3 = c(idx + 5)
                        .plv3 = c(idx + 6)
                        .pps3 = c(idx + 7)
                        idx = idx + 7
                        .ptp4 = c(idx + 1)
                        .pat4 = c(idx + 2)
                        .psy4 = c(idx + 3)
                        .pdx4 = c(idx + 4)
                        .pdy4 = c(idx + 5)
                        .plv4 = c(idx + 6)
                        .pps4 = c(idx + 7)
                        idx = idx + 7
                        .ptp5 = c(idx + 1)
                        .pat5 = c(idx + 2)
                        .psy5 = c(idx + 3)
                        .pdx5 = c(idx + 4)
                        .pdy5 = c(idx + 5)
                        .plv5 = c(idx + 6)
                        .pps5 = c(idx + 7)
                        idx = idx + 7
                        .ptp6 = c(idx + 1)
                        .pat6 = c(idx + 2)
                        .psy6 = c(idx + 3)
                        .pdx6 = c(idx + 4)
                        .pdy6 = c(idx + 5)
                        .plv6 = c(idx + 6)
                        .pps6 = c(idx + 7)
                        idx = idx + 7
                        .ptp7 = c(idx + 1)
                        .pat7 = c(idx + 2)
                        .psy7 = c(idx + 3)
                        .pdx7 = c(idx + 4)
                        .pdy7 = c(idx + 5)
                        .plv7 = c(idx + 6)
                        .pps7 = c(idx + 7)
                        idx = idx + 7
                        .ptp8 = c(idx + 1)
                        .pat8 = c(idx + 2)
                        .psy8 = c(idx + 3)
                        .pdx8 = c(idx + 4)
                        .pdy8 = c(idx + 5)
                        .plv8 = c(idx + 6)
                        .pps8 = c(idx + 7)
                        idx = idx + 7
                        .ptp9 = c(idx + 1)
                        .pat9 = c(idx + 2)
                        .psy9 = c(idx + 3)
                        .pdx9 = c(idx + 4)
                        .pdy9 = c(idx + 5)
                        .plv9 = c(idx + 6)
                        .pps9 = c(idx + 7)
                    End With

                    div = div + 1
                Loop
                FileClose(201)
            End If
        End If

        '=====梁部材データベースのデータ取得======================================================================================
        '-------------------------------------------------------------------------------------------
        Gir_Db_Count = ((rc_vol_X_n * (rc_vol_Y_n + 1)) + (rc_vol_Y_n * (rc_vol_X_n + 1))) * (rc_vol_Z_n + 1) * 2
        ' Beams use (X(Y+1) + Y(X+1))*(Z+1)*2; X=3, Y=2, Z=4 gives (9+8)*5*2 = 170.
        ReDim Gir_Pos_Db(Gir_Db_Count)
        '-------------------------------------------------------------------------------------------
        '- Path設定
        '-------------------------------------------------------------------------------------------
        strm_path = Data_Dir & "\" & Gir_Pos_DB_path
        '-------------------------------------------------------------------------------------------
        '- 作成 check 作成時のファイルサイズを調べる
        '- ファイルサイズが 0 なら作成済はスルー 更新があればここで更新
        '-------------------------------------------------------------------------------------------
        If Len(Dir(strm_path)) > 0 Then
            ' Same two passes as the grid section: count non-blank lines, grow if needed, rewind,
            ' then read.
            If FileLen(strm_path) > 0 Then
                FileOpen(201, strm_path, OpenMode.Input)
                'データ数確認
                cnt = 0
                Do While Not EOF(201)
                    'wrは無用 以降同じ
                    wr = LineInput(201)
                    If (Len(Trim(wr)) > 0) Then
                        cnt = cnt + 1
                    End If
                Loop
                '------------------------------------------------------------
                'データ数に変更があればデータセットの拡張
                If Gir_Db_Count < cnt Then
                    ' The X=3, Y=2, Z=4 example gives a bound of 170. A file of 200 non-blank
                    ' lines raises it to 400.
                    Gir_Db_Count = cnt * 2
                    ReDim Gir_Pos_Db(Gir_Db_Count)
                End If
                '------------------------------------------------------------
                Seek(201, 1)
                div = 0

                Do While Not EOF(201)
                    wr = LineInput(201) : ReDim c(member_data_max)

                    Line_Analysis_IO(Trim(wr), c, member_data_max)

                    If Len(Trim(wr)) = 0 Then Continue Do
                    With Gir_Pos_Db(div)

                        ' fug, kai and the coordinates come from the same positions 0 to 10 as in
                        ' the column record; the two layouts part from position 11.
                        .fug = c(0)
                        .kai = c(1)
                        .ix = Val(c(2))
                        .iy = Val(c(3))
                        .iz = Val(c(4))
                        .jx = Val(c(5))
                        .jy = Val(c(6))
                        .jz = Val(c(7))
                        .lx = Val(c(8))
                        .lv = Val(c(9))
                        .ro = Val(c(10))
                        ' ij and jj are Double in this record but String in the short beam record.
                        .ij = Val(c(11))
                        .jj = Val(c(12))

                        ' Text fields at positions 13 to 32 are copied in declaration order.
                        .yox = c(13)
                        .yoz = c(14)
                        .koz = c(15)
                        .hyo = c(16)
                        .hyo_pos = c(17)
                        .tai = c(18)
                        .tai_pos = c(19)
                        .tai_ten = c(20)
                        .sig_L = c(21)
                        .jnt_L = c(22)
                        .jnl_L = c(23)
                        .sig_R = c(24)
                        .jnt_R = c(25)
                        .jnl_R = c(26)
                        .Fu_L = c(27)
                        .Fd_L = c(28)
                        .wb_L = c(29)
                        .Fu_R = c(30)
                        .Fd_R = c(31)
                        .wb_R = c(32)
                        ' Unlike the column reader, idx here is the position itself and is
                        ' advanced after each read. The fields run without gaps: three m groups of
                        ' seven (33 to 53), three s groups of seven (54 to 74), three w groups of
                        ' five (75 to 89), then jnt_C at 90 and jnt_Cn at 91.
                        Dim idx As Integer = 33
                        ' idx advances one step per field, so inserting a field anywhere in this
                        ' chain shifts every later position, jnt_C and jnt_Cn included, and the
                        ' writer must change to match.
                        .m_bfu0 = c(idx)
                        idx = idx + 1
                        .m_pos0 = c(idx)
                        idx = idx + 1
                        .m_lvl0 = c(idx)
                        idx = idx + 1
                        .m_atu0 = c(idx)
                        idx = idx + 1
                        .m_www0 = c(idx)
                        idx = idx + 1
                        .m_lll0 = c(idx)
                        idx = idx + 1
                        .m_com0 = c(idx)
                        idx = idx + 1
                        .m_bfu1 = c(idx)
                        idx = idx + 1
                        .m_pos1 = c(idx)
                        idx = idx + 1
                        .m_lvl1 = c(idx)
                        idx = idx + 1
                        .m_atu1 = c(idx)
                        idx = idx + 1
                        .m_www1 = c(idx)
                        idx = idx + 1
                        .m_lll1 = c(idx)
                        idx = idx + 1
                        .m_com1 = c(idx)
                        idx = idx + 1
                        .m_bfu2 = c(idx)
                        idx = idx + 1
                        .m_pos2 = c(idx)
                        idx = idx + 1
                        .m_lvl2 = c(idx)
                        idx = idx + 1
                        .m_atu2 = c(idx)
                        idx = idx + 1
                        .m_www2 = c(idx)
                        idx = idx + 1
                        .m_lll2 = c(idx)
                        idx = idx + 1
                        .m_com2 = c(idx)
                        idx = idx + 1
                        .s_bfu0 = c(idx)
                        idx = idx + 1
                        .s_atu0 = c(idx)
                        idx = idx + 1
                        .s_lll0 = c(idx)
                        idx = idx + 1
                        .s_lvl0 = c(idx)
                        idx = idx + 1
                        .s_men0 = c(idx)
                        idx = idx + 1
                        .s_pos0 = c(idx)
                        idx = idx + 1
                        .s_com0 = c(idx)
                        idx = idx + 1
                        .s_bfu1 = c(idx)
                        idx = idx + 1
                        .s_atu1 = c(idx)
                        idx = idx + 1
                        .s_lll1 = c(idx)
                        idx = idx + 1
                        .s_lvl1 = c(idx)
                        idx = idx + 1
                        .s_men1 = c(idx)
                        idx = idx + 1
                        .s_pos1 = c(idx)
                        idx = idx + 1
                        .s_com1 = c(idx)
                        idx = idx + 1
                        .s_bfu2 = c(idx)
                        idx = idx + 1
                        .s_atu2 = c(idx)
                        idx = idx + 1
                        .s_lll2 = c(idx)
                        idx = idx + 1
                        .s_lvl2 = c(idx)
                        idx = idx + 1
                        .s_men2 = c(idx)
                        idx = idx + 1
                        .s_pos2 = c(idx)
                        idx = idx + 1
                        .s_com2 = c(idx)
                        idx = idx + 1
                        .w_bfu0 = c(idx)
                        idx = idx + 1
                        .w_atu0 = c(idx)
                        idx = idx + 1
                        .w_lll0 = c(idx)
                        idx = idx + 1
                        .w_men0 = c(idx)
                        idx = idx + 1
                        .w_com0 = c(idx)
                        idx = idx + 1
                        .w_bfu1 = c(idx)
                        idx = idx + 1
                        .w_atu1 = c(idx)
                        idx = idx + 1
                        .w_lll1 = c(idx)
                        idx = idx + 1
                        .w_men1 = c(idx)
                        idx = idx + 1
                        .w_com1 = c(idx)
                        idx = idx + 1
                        .w_bfu2 = c(idx)
                        idx = idx + 1
                        .w_atu2 = c(idx)
                        idx = idx + 1
                        .w_lll2 = c(idx)
                        idx = idx + 1
                        .w_men2 = c(idx)
                        idx = idx + 1
                        .w_com2 = c(idx)
                        idx = idx + 1
                        ' idx is 90 here, after 57 single steps from 33.
                        .jnt_C = c(idx)

                        idx = idx + 1
                        .jnt_Cn = c(idx)

                    End With
                    div = div + 1
                Loop
                FileClose(201)
            End If
        End If

        '=====梁小口データベースのデータ取得======================================================================================
        '-------------------------------------------------------------------------------------------
        Gir_sDb_Count = ((rc_vol_X_n * (rc_vol_Y_n + 1)) + (rc_vol_Y_n * (rc_vol_X_n + 1))) * (rc_vol_Z_n + 1) * 2
        ' Same size formula as the beam table.
        ReDim Gir_Pos_sDb(Gir_sDb_Count)
        '-------------------------------------------------------------------------------------------
        '- Path設定
        '-------------------------------------------------------------------------------------------
        strm_path = Data_Dir & "\" & Gir_Pos_sDB_path
        '-------------------------------------------------------------------------------------------
        '- 作成 check 作成時のファイルサイズを調べる
        '- ファイルサイズが 0 なら作成済はスルー 更新があればここで更新
        '-------------------------------------------------------------------------------------------
        If Len(Dir(strm_path)) > 0 Then
            ' This file is readable only because Put_Db_Position_Data writes the full beam line
            ' for each "S" beam.
            If FileLen(strm_path) > 0 Then
                FileOpen(201, strm_path, OpenMode.Input)
                'データ数確認
                cnt = 0
                Do While Not EOF(201)
                    'wrは無用 以降同じ
                    wr = LineInput(201)
                    If (Len(Trim(wr)) > 0) Then
                        cnt = cnt + 1
                    End If
                Loop
                '------------------------------------------------------------
                'データ数に変更があればデータセットの拡張
                If Gir_sDb_Count < cnt Then
                    Gir_sDb_Count = cnt * 2
                    ReDim Gir_Pos_sDb(Gir_sDb_Count)
                End If
                '------------------------------------------------------------
                Seek(201, 1)
                div = 0

                Do While Not EOF(201)
                    wr = LineInput(201) : ReDim c(member_data_max)

                    Line_Analysis_IO(Trim(wr), c, member_data_max)

                    If Len(Trim(wr)) = 0 Then Continue Do
                    With Gir_Pos_sDb(div)

                        ' Positions 0 to 32 match the full beam record field for field.
                        .fug = c(0)
                        .kai = c(1)
                        .ix = Val(c(2))
                        .iy = Val(c(3))
                        .iz = Val(c(4))
                        .jx = Val(c(5))
                        .jy = Val(c(6))
                        .jz = Val(c(7))
                        .lx = Val(c(8))
                        .lv = Val(c(9))
                        .ro = Val(c(10))
                        ' ij and jj are String in this record, so they hold the text of the number
                        ' Val reads; "3.50" is stored as "3.5".
                        .ij = Val(c(11))
                        .jj = Val(c(12))

                        .yox = c(13)
                        .yoz = c(14)
                        .koz = c(15)
                        .hyo = c(16)
                        .hyo_pos = c(17)
                        .tai = c(18)
                        .tai_pos = c(19)
                        .tai_ten = c(20)
                        .sig_L = c(21)
                        .jnt_L = c(22)
                        .jnl_L = c(23)
                        .sig_R = c(24)
                        .jnt_R = c(25)
                        .jnl_R = c(26)
                        .Fu_L = c(27)
                        .Fd_L = c(28)
                        .wb_L = c(29)
                        .Fu_R = c(30)
                        .Fd_R = c(31)
                        .wb_R = c(32)
                        ' Positions 90 and 91 are where the full beam record keeps jnt_C and
                        ' jnt_Cn. Positions 33 to 89 are not read here, so lines in this file must
                        ' keep the full beam layout for these two fields to line up.
                        .jnt_C = c(90)
                        .jnt_Cn = c(91)

                    End With

                    div = div + 1
                Loop
                FileClose(201)
            End If
        End If

        '=====基礎部材データベースのデータ取得======================================================================================
        '--------------------------------------------------------------------------------------------------------------------------
        Fnd_Db_Count = (rc_vol_X_n + 1) * (rc_vol_Y_n + 1) * 2
        ' Foundations use (X+1)(Y+1)*2, with no story factor; X=3, Y=2 gives 24.
        ReDim Fnd_Pos_Db(Fnd_Db_Count)
        '-------------------------------------------------------------------------------------------
        '- Path設定
        '-------------------------------------------------------------------------------------------
        strm_path = Data_Dir & "\" & Fnd_Pos_DB_path
        '-------------------------------------------------------------------------------------------
        '- 作成 check 作成時のファイルサイズを調べる
        '- ファイルサイズが 0 なら作成済はスルー 更新があればここで更新
        '-------------------------------------------------------------------------------------------
        If Len(Dir(strm_path)) > 0 Then
            ' Foundations have no story factor, so a file longer than the example's 24 non-blank
            ' lines doubles the bound to twice its line count; 30 lines gives 60.
            If FileLen(strm_path) > 0 Then
                FileOpen(201, strm_path, OpenMode.Input)
                'データ数確認
                cnt = 0
                Do While Not EOF(201)
                    'wrは無用 以降同じ
                    wr = LineInput(201)
                    If (Len(Trim(wr)) > 0) Then
                        cnt = cnt + 1
                    End If
                Loop
                '------------------------------------------------------------
                'データ数に変更があればデータセットの拡張
                If Fnd_Db_Count < cnt Then
                    Fnd_Db_Count = cnt * 2
                    ReDim Fnd_Pos_Db(Fnd_Db_Count)
                End If
                '------------------------------------------------------------
                Seek(201, 1)
                div = 0

                Do While Not EOF(201)
                    wr = LineInput(201) : ReDim c(member_data_max)

                    Line_Analysis_IO(Trim(wr), c, member_data_max)

                    If Len(Trim(wr)) = 0 Then Continue Do
                    ' Only positions 0 to 10 are read; the rest of c stays at its reset value.
                    With Fnd_Pos_Db(div)
                        .fug = c(0)
                        .kai = c(1)
                        ' The single point and its lx, ly, lv and ro all pass through Val.
                        .ix = Val(c(2))
                        .iy = Val(c(3))
                        .iz = Val(c(4))
                        .lx = Val(c(5))
                        .ly = Val(c(6))
                        .lv = Val(c(7))
                        .ro = Val(c(8))
                        ' yox and yoy are copied as text from positions 9 and 10.
                        .yox = c(9)
                        .yoy = c(10)
                    End With
                    div = div + 1
                Loop
                FileClose(201)
            End If
        End If
        '=====床部材データベースのデータ取得======================================================================================
        '-------------------------------------------------------------------------------------------
        Flo_Db_Count = ((rc_vol_X_n * rc_vol_Y_n) * (rc_vol_Z_n + 1)) * 2
        ' Floors use X*Y*(Z+1)*2; X=3, Y=2, Z=4 gives 60.
        ReDim Flo_Pos_Db(Flo_Db_Count)
        '-------------------------------------------------------------------------------------------
        '- Path設定
        '-------------------------------------------------------------------------------------------
        strm_path = Data_Dir & "\" & Flo_Pos_DB_path
        '-------------------------------------------------------------------------------------------
        '- 作成 check 作成時のファイルサイズを調べる
        '- ファイルサイズが 0 なら作成済はスルー 更新があればここで更新
        '-------------------------------------------------------------------------------------------
        If Len(Dir(strm_path)) > 0 Then
            If FileLen(strm_path) > 0 Then
                FileOpen(201, strm_path, OpenMode.Input)
                'データ数確認
                cnt = 0
                Do While Not EOF(201)
                    'wrは無用 以降同じ
                    wr = LineInput(201)
                    If (Len(Trim(wr)) > 0) Then
                        cnt = cnt + 1
                    End If
                Loop
                '------------------------------------------------------------
                'データ数に変更があればデータセットの拡張
                If Flo_Db_Count < cnt Then
                    ' The example's computed bound is 60. A file of 70 lines raises it to 140.
                    Flo_Db_Count = cnt * 2
                    ReDim Flo_Pos_Db(Flo_Db_Count)
                End If
                '------------------------------------------------------------
                Seek(201, 1)
                div = 0
                Do While Not EOF(201)
                    wr = LineInput(201)
                    ReDim c(member_data_max)
                    Line_Analysis_IO(Trim(wr), c, member_data_max)
                    If Len(Trim(wr)) = 0 Then Continue Do
                    With Flo_Pos_Db(div)
                        ' CStr makes the text conversion explicit; the earlier sections assign
                        ' c(0) to the String field directly.
                        .fug = CStr(c(0))
                        .kai = CStr(c(1))
                        ' Each corner is read z first, then x and y.
                        .z1 = Val(c(2))
                        .x1 = Val(c(3))
                        .y1 = Val(c(4))
                        .z2 = Val(c(5))
                        .x2 = Val(c(6))
                        .y2 = Val(c(7))
                        .z3 = Val(c(8))
                        .x3 = Val(c(9))
                        .y3 = Val(c(10))
                        .z4 = Val(c(11))
                        .x4 = Val(c(12))
                        .y4 = Val(c(13))
                        ' sx, sy, wx and wy come from positions 14 to 17.
                        .sx = Val(c(14))
                        .sy = Val(c(15))
                        .wx = Val(c(16))
                        .wy = Val(c(17))
                        ' lv is the last field of the line, after wx and wy, even though the
                        ' structure declares it before sx.
                        .lv = Val(c(18))
                    End With
                    div = div + 1
                Loop
                FileClose(201)
            End If
        End If
        '=====床部材小口データベースのデータ取得======================================================================================
        '-------------------------------------------------------------------------------------------
        Flo_sDb_Count = ((rc_vol_X_n * rc_vol_Y_n) * (rc_vol_Z_n + 1)) * 2
        ' Same size and field positions as the floor table.
        ReDim Flo_Pos_sDb(Flo_sDb_Count)
        '-------------------------------------------------------------------------------------------
        strm_path = Data_Dir & "\" & Flo_Pos_sDB_path
        '-------------------------------------------------------------------------------------------
        If Len(Dir(strm_path)) > 0 Then
            ' Flo_Pos_sDB.dat is written only with floor lines whose trimmed code matches an
            ' Flo_fu entry marked "S" in Flo_kz.
            If FileLen(strm_path) > 0 Then
                FileOpen(201, strm_path, OpenMode.Input)
                'データ数確認
                cnt = 0
                Do While Not EOF(201)
                    'wrは無用 以降同じ
                    wr = LineInput(201)
                    If (Len(Trim(wr)) > 0) Then
                        cnt = cnt + 1
                    End If
                Loop
                '------------------------------------------------------------
                'データ数に変更があればデータセットの拡張
                If Flo_sDb_Count < cnt Then
                    Flo_sDb_Count = cnt * 2
                    ReDim Flo_Pos_sDb(Flo_sDb_Count)
                End If
                '------------------------------------------------------------
                Seek(201, 1)
                div = 0
                Do While Not EOF(201)
                    wr = LineInput(201)
                    ReDim c(member_data_max)
                    Line_Analysis_IO(Trim(wr), c, member_data_max)
                    If Len(Trim(wr)) = 0 Then Continue Do
                    ' Slot k holds the k-th non-blank line of the short file, which need not be
                    ' slot k of Flo_Pos_Db.
                    With Flo_Pos_sDb(div)
                        .fug = CStr(c(0))
                        .kai = CStr(c(1))
                        .z1 = Val(c(2))
                        .x1 = Val(c(3))
                        .y1 = Val(c(4))
                        .z2 = Val(c(5))
                        .x2 = Val(c(6))
                        .y2 = Val(c(7))
                        .z3 = Val(c(8))
                        .x3 = Val(c(9))
                        .y3 = Val(c(10))
                        .z4 = Val(c(11))
                        .x4 = Val(c(12))
                        .y4 = Val(c(13))
                        .sx = Val(c(14))
                        .sy = Val(c(15))
                        .wx = Val(c(16))
                        .wy = Val(c(17))
                        .lv = Val(c(18))
                    End With
                    div = div + 1
                Loop
                FileClose(201)
            End If
        End If
        '=====壁部材データベースのデータ取得======================================================================================
        '-------------------------------------------------------------------------------------------
        Wal_Db_Count = ((rc_vol_X_n * rc_vol_Y_n) * rc_vol_Z_n) * 2
        ' Walls use X*Y*Z*2; X=3, Y=2, Z=4 gives 48.
        ReDim Wal_Pos_Db(Wal_Db_Count)
        '-------------------------------------------------------------------------------------------
        '- Path設定
        '-------------------------------------------------------------------------------------------
        strm_path = Data_Dir & "\" & Wal_Pos_DB_path
        '-------------------------------------------------------------------------------------------
        '- 作成 check 作成時のファイルサイズを調べる
        '- ファイルサイズが 0 なら作成済はスルー 更新があればここで更新
        '-------------------------------------------------------------------------------------------
        If Len(Dir(strm_path)) > 0 Then
            If FileLen(strm_path) > 0 Then
                FileOpen(201, strm_path, OpenMode.Input)
                'データ数確認
                cnt = 0
                Do While Not EOF(201)
                    'wrは無用 以降同じ
                    wr = LineInput(201)
                    If (Len(Trim(wr)) > 0) Then
                        cnt = cnt + 1
                    End If
                Loop
                '------------------------------------------------------------
                'データ数に変更があればデータセットの拡張
                If Wal_Db_Count < cnt Then
                    ' With the example bound of 48, a file of 50 lines gives 100.
                    Wal_Db_Count = cnt * 2
                    ReDim Wal_Pos_Db(Wal_Db_Count)
                End If
                '------------------------------------------------------------
                Seek(201, 1)
                div = 0
                Do While Not EOF(201)
                    wr = LineInput(201)
                    ReDim c(member_data_max)
                    Line_Analysis_IO(Trim(wr), c, member_data_max)
                    If Len(Trim(wr)) = 0 Then Continue Do
                    With Wal_Pos_Db(div)
                        .fug = CStr(c(0))
                        .kai = CStr(c(1))
                        ' Corners are read z, x, y as in the floor record, from positions 2 to 13.
                        .z1 = Val(c(2))
                        .x1 = Val(c(3))
                        .y1 = Val(c(4))
                        .z2 = Val(c(5))
                        .x2 = Val(c(6))
                        .y2 = Val(c(7))
                        .z3 = Val(c(8))
                        .x3 = Val(c(9))
                        .y3 = Val(c(10))
                        .z4 = Val(c(11))
                        .x4 = Val(c(12))
                        .y4 = Val(c(13))
                        ' sx and sy at 14 and 15, then ll, lh and lx at 16 to 18, all through Val.
                        .sx = Val(c(14))
                        .sy = Val(c(15))
                        .ll = Val(c(16))
                        .lh = Val(c(17))
                        .lx = Val(c(18))
                        ' yox is the only text field after the coordinates.
                        .yox = c(19)
                    End With
                    div = div + 1
                Loop
                FileClose(201)
            End If
        End If

        '=====小梁部材データベースのデータ取得===============================================================================================================================
        Gmas_Db_Count = ((rc_vol_X_n * (rc_vol_Y_n + 1)) + (rc_vol_Y_n * (rc_vol_X_n + 1))) * (rc_vol_Z_n + 1) * 2
        ' Same size formula as the beam table, 170 for X=3, Y=2, Z=4.
        ReDim Gmas_Pos_Db(Gmas_Db_Count)
        '-------------------------------------------------------------------------------------------
        '- Path設定
        '-------------------------------------------------------------------------------------------
        strm_path = Data_Dir & "\" & Gmas_Pos_DB_path
        '-------------------------------------------------------------------------------------------
        '- 作成 check 作成時のファイルサイズを調べる
        '- ファイルサイズが 0 なら作成済はスルー 更新があればここで更新
        '-------------------------------------------------------------------------------------------
        If Len(Dir(strm_path)) > 0 Then
            If FileLen(strm_path) > 0 Then
                FileOpen(201, strm_path, OpenMode.Input)
                '-------------------------------------------
                'データ数確認
                cnt = 0
                Do While Not EOF(201)
                    wr = LineInput(201)
                    If (Len(Trim(wr)) > 0) Then
                        cnt = cnt + 1
                    End If
                Loop
                '-------------------------------------------
                'データ数に変更があればデータセットの拡張
                If Gmas_Db_Count < cnt Then
                    Gmas_Db_Count = cnt * 2
                    ReDim Gmas_Pos_Db(Gmas_Db_Count)
                End If
                '-------------------------------------------
                Seek(201, 1)
                div = 0
                Do While Not EOF(201)
                    wr = LineInput(201)
                    ReDim c(member_data_max)
                    Line_Analysis_IO(Trim(wr), c, member_data_max)

                    If Len(Trim(wr)) = 0 Then Continue Do
                    With Gmas_Pos_Db(div)
                        .fug = CStr(c(0))
                        .kai = CStr(c(1))
                        ' The i end comes from positions 2 to 4 and the j end from 5 to 7, then sx
                        ' and ll from 8 and 9.
                        .ix = Val(c(2))
                        .iy = Val(c(3))
                        .iz = Val(c(4))
                        .jx = Val(c(5))
                        .jy = Val(c(6))
                        .jz = Val(c(7))
                        .sx = Val(c(8))
                        .ll = Val(c(9))
                        ' lv goes through Val like the other numbers. chk relies on implicit
                        ' conversion: an empty field gives False, and other text that cannot
                        ' convert to Boolean throws InvalidCastException.
                        .lv = Val(c(10))
                        ' hh is read before bb, the reverse of their declaration order.
                        .hh = Val(c(11))
                        .bb = Val(c(12))
                        ' AndAlso stops before CBool when the trimmed field is empty, which is
                        ' what lets a blank field give False instead of failing.
                        .chk = Len(Trim(CStr(c(13)))) > 0 AndAlso CBool(c(13))
                    End With
                    div = div + 1
                Loop
                FileClose(201)
            End If
        End If
        Finally
            ' Runs on success and on any exception, so number 201 is released before the routine
            ' returns or throws.
            FileClose(201)
        End Try

    End Sub

    ''' <summary>
    ''' Finds the first story whose name in rc_vol_Z_snm equals znam. It returns that story's height
    ''' band in zd..zu and its 1-based number in no. Each band runs from halfway down the span below
    ''' the story level to halfway up the span above it. Story 0 reaches one full span below 0, and
    ''' the top story reaches one full span above its level. Example with rc_vol_Z_n = 2 and spans
    ''' 3000, 3500: story 0 is -3000..1500, story 1 is 1500..4750, story 2 is 4750..10000.
    ''' rc_vol_Z_spn and rc_vol_Z_snm must have indices 0 to rc_vol_Z_n. When no name matches, no is
    ''' left unchanged and zd, zu hold the top story's band.
    ''' </summary>
    Public Sub Include_z_Area(ByVal znam As String, ByRef zd As Double, ByRef zu As Double, ByRef no As Integer)

        Dim no_cnt As Integer
        ' Sum of the spans of the stories below no_cnt, with story 0 at level 0.
        Dim base_level As Double = 0

        ' Stories are tested bottom to top and the first name match wins, so a duplicate name
        ' higher up is never reached.
        For no_cnt = 0 To rc_vol_Z_n
            If no_cnt = 0 Then
                ' Story 0's lower bound is one full span below level 0, and it uses story 0's own
                ' span rather than a half span.
                zd = rc_vol_Z_spn(no_cnt) * -1
            Else
                ' Midpoint between the level below and this one: with spans 3000 and 3500, story 1
                ' at level 3000 gets 3000 - 1500 = 1500.
                zd = base_level - (rc_vol_Z_spn(no_cnt - 1) * 1 / 2)
            End If
            ' The no_cnt > 0 guard keeps a single-story model (rc_vol_Z_n = 0) from reading
            ' rc_vol_Z_spn(-1). That story then takes the half span above, like any story below
            ' the top.
            If no_cnt = rc_vol_Z_n And no_cnt > 0 Then
                ' The top story reaches one full span of the story below above its level: story 2
                ' at 6500, with 3500 below it, gives 10000.
                zu = base_level + (rc_vol_Z_spn(no_cnt - 1))
            Else
                ' Half of this story's own span above its level: story 0 with span 3000 gives 0 +
                ' 1500.
                zu = base_level + (rc_vol_Z_spn(no_cnt) * 1 / 2)
            End If
            If znam = rc_vol_Z_snm(no_cnt) Then
                ' Exit For leaves zd and zu at the matched story's band, which is why both are set
                ' before the name test.
                no = no_cnt + 1 : Exit For
            End If
            ' This runs after the name test, so at the top of each pass base_level is the sum of
            ' the spans below story no_cnt.
            base_level += rc_vol_Z_spn(no_cnt)
        Next no_cnt

    End Sub

    ''' <summary>
    ''' Names the story whose band contains height z, using the same bands as Include_z_Area. The
    ''' lower bound is exclusive and the upper bound inclusive, so a height exactly on a midpoint
    ''' belongs to the lower story. With the example spans, 1500 gives story 0 and 1500.1 gives
    ''' story 1. A height at or below the bottom bound, or above the top bound, leaves nam
    ''' unchanged.
    ''' </summary>
    Public Sub Include_z_pos(ByVal z As Double, ByRef nam As String)

        Dim z_base As Double = 0
        Dim zd, zu As Double
        Dim no_cnt As Integer

        ' Same band construction as Include_z_Area, rebuilt here so that z can be tested against
        ' each band in turn.
        For no_cnt = 0 To rc_vol_Z_n
            If no_cnt = 0 Then
                zd = rc_vol_Z_spn(no_cnt) * -1
            Else
                zd = z_base - (rc_vol_Z_spn(no_cnt - 1) * 1 / 2)
            End If
            If no_cnt = rc_vol_Z_n And no_cnt > 0 Then
                zu = z_base + (rc_vol_Z_spn(no_cnt - 1))
            Else
                zu = z_base + (rc_vol_Z_spn(no_cnt) * 1 / 2)
            End If
            ' The bands touch end to end, so at most one story matches and the loop stops at it.
            If z <= zu And z > zd Then
                nam = rc_vol_Z_snm(no_cnt) : Exit For
            End If
            ' Added after the test, so z_base is the next story's level when that story's band is
            ' built.
            z_base += rc_vol_Z_spn(no_cnt)
        Next no_cnt

    End Sub

    ''' <summary>
    ''' 部位番号 0 柱, 1 梁, 2 基礎, 3 床, 4 壁, 5 梁増打ち の名称と部材リストファイル。建物DB配置と建物DB部材編集が使う。
    ''' </summary>
    Public Db_Pos_Bui_nam() As String = {"柱", "梁", "基礎", "床", "壁", "梁増打ち"}
    ''' <summary>
    ''' The position in this array is the part number Get_Db_Pos_Lst uses. It must stay aligned with
    ''' the Select Case branches of Get_Db_Pos_Item and Set_Db_Pos_Fug, where 5 is the small beam
    ''' table.
    ''' </summary>
    Public Db_Pos_Lst_path() As String = {Col_Ele_Lst_path, Gir_Ele_Lst_path, Fnd_Ele_Lst_path, Flo_Ele_Lst_path, Wal_Ele_Lst_path, Gmas_Ele_Lst_path}

    ''' <summary>
    ''' 建物DB配置・建物DB部材編集の始め: 通り芯・層と配置データを読み、柱・梁の構造 (S) と部位を部材リストから
    ''' 引けるよう一時ファイルに展開し、部位ごとの配置件数を数える。
    ''' </summary>
    Public Sub Get_Db_Pos_Start()
        ' These run first because Get_Db_Position_Data sizes every table from rc_vol_X_n,
        ' rc_vol_Y_n and rc_vol_Z_n, which must already describe the current model.
        Get_rc_vol_XY()
        Get_rc_vol_Z()
        ' Loading ReDims every table, so any edits still in the arrays and not yet saved are lost
        ' here.
        Get_Db_Position_Data()
        ' Each list path is joined to Data_Dir the same way as the position files.
        Col_Ele_Development(Data_Dir & "\" & Col_Ele_Lst_path)
        Gir_Ele_Development(Data_Dir & "\" & Gir_Ele_Lst_path)
        ' Each count scans its table from slot 0 to the bound left in the matching *_Db_Count, so
        ' it must follow the load. Part numbers 0 to 5 follow the Select Case in Get_Db_Pos_Item.
        Col_Pos_Cnt = Get_Db_Pos_Cnt(0, Col_Db_Count)
        Gir_Pos_Cnt = Get_Db_Pos_Cnt(1, Gir_Db_Count)
        Fnd_Pos_Cnt = Get_Db_Pos_Cnt(2, Fnd_Db_Count)
        Flo_Pos_Cnt = Get_Db_Pos_Cnt(3, Flo_Db_Count)
        Wal_Pos_Cnt = Get_Db_Pos_Cnt(4, Wal_Db_Count)
        Gmas_Pos_Cnt = Get_Db_Pos_Cnt(5, Gmas_Db_Count)
    End Sub

    ''' <summary>
    ''' 部位 bui の部材リストから「部材符号」行の符号を順に返す。リストが無ければ空。
    ''' </summary>
    Public Function Get_Db_Pos_Lst(ByVal bui As Short) As List(Of String)
        ' A missing list file gives an empty list rather than Nothing.
        Dim ret As New List(Of String)
        ' Eleven slots, indices 0 to 10, matching the bound passed to Line_Analysis_IO.
        Dim c(10) As Object
        Dim wr As String
        ' A bui outside 0 to 5 throws IndexOutOfRangeException here, before any file is opened.
        Dim strm_path As String = Data_Dir & "\" & Db_Pos_Lst_path(bui)
        If Len(Dir(strm_path)) > 0 Then
            ' Number 201 is the same one the loader uses, so this must not run while another
            ' routine holds it open.
            FileOpen(201, strm_path, OpenMode.Input)
            Do While Not EOF(201)
                wr = LineInput(201)
                ' InStr finds the marker anywhere in the line, so the line qualifies even when the
                ' marker is not its first field.
                If InStr(1, wr, "部材符号") <> 0 Then
                    ' c is reset before parsing, so a short line cannot leave the previous line's
                    ' value in c(0).
                    ReDim c(10)
                    Line_Analysis_IO(wr, c, 10)
                    ' Only the first field is kept, trimmed. Codes are added in file order and
                    ' duplicates are kept.
                    If Len(Trim(c(0))) > 0 Then ret.Add(Trim(c(0)))
                End If
            Loop
            FileClose(201)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' 部位 bui の配置データ i の部材符号(リスト上の符号)と、i端・j端(床は対角)の座標を返す。
    ''' </summary>
    Public Sub Get_Db_Pos_Item(ByVal bui As Short, ByVal i As Integer, ByRef fug As String, ByRef x As Double, ByRef y As Double, ByRef z As Double, ByRef x2 As Double, ByRef y2 As Double)
        ' i must lie between 0 and the chosen table's bound, or the array access throws. A bui
        ' outside 0 to 5 matches no branch and leaves the outputs as the caller passed them, apart
        ' from the trim of fug.
        Select Case bui
            Case 0
                ' Columns and beams report kai & fug, so kai "2" and fug "C1" give "2C1", the same
                ' joined code that Set_Db_Pos_Fug compares against.
                With Col_Pos_Db(i) : fug = .kai & .fug : x = .ix : y = .iy : z = .iz : x2 = .jx : y2 = .jy : End With
            Case 1
                With Gir_Pos_Db(i) : fug = .kai & .fug : x = .ix : y = .iy : z = .iz : x2 = .jx : y2 = .jy : End With
            Case 2
                ' A foundation has a single point, so x2 and y2 repeat ix and iy.
                With Fnd_Pos_Db(i) : fug = .fug : x = .ix : y = .iy : z = .iz : x2 = .ix : y2 = .iy : End With
            Case 3
                ' Corners 1 and 3 are returned, and z comes from corner 1 only.
                With Flo_Pos_Db(i) : fug = .fug : x = .x1 : y = .y1 : z = .z1 : x2 = .x3 : y2 = .y3 : End With
            Case 4
                ' Walls report corners 1 and 2.
                With Wal_Pos_Db(i) : fug = .fug : x = .x1 : y = .y1 : z = .z1 : x2 = .x2 : y2 = .y2 : End With
            Case 5
                ' The small beam returns fug without kai, unlike the beam in case 1.
                With Gmas_Pos_Db(i) : fug = .fug : x = .ix : y = .iy : z = .iz : x2 = .jx : y2 = .jy : End With
        End Select
        ' Trim makes a slot holding only spaces count as empty in Get_Db_Pos_Cnt.
        fug = Trim(fug)
    End Sub

    ''' <summary>
    ''' 最後に使われている配置データの番号 + 1 (部位 bui、配列の上限 n)。ここから後ろに追加する。
    ''' </summary>
    Public Function Get_Db_Pos_Cnt(ByVal bui As Short, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim fug As String = ""
        Dim x, y, z, x2, y2 As Double
        ' An empty table, or one whose codes are all blank, returns 0.
        Get_Db_Pos_Cnt = 0
        ' Every slot is checked, so the result is the last used slot plus one, not the number of
        ' used slots: codes at 0, 2 and 5 give 6.
        For i = 0 To n
            Get_Db_Pos_Item(bui, i, fug, x, y, z, x2, y2)
            ' For columns and beams the tested text is kai & fug, so a slot with kai set and a
            ' blank fug still counts.
            If Len(fug) > 0 Then Get_Db_Pos_Cnt = i + 1
        Next
    End Function

    ''' <summary>
    ''' 部位 bui の配置データ i に部材符号 code を立てる。柱・梁は計算側が kai &amp; fug で部材を引くので、
    ''' リストの「部材符号」行の階・符号をとり (つないで code にならなければ kai 空・fug=code)、構造も写す。
    ''' code が空なら削除。
    ''' </summary>
    Public Sub Set_Db_Pos_Fug(ByVal bui As Short, ByVal i As Integer, ByVal kai As String, ByVal code As String)
        ' fug starts as the whole code. For parts 2 to 5 it is stored unchanged, together with the
        ' caller's kai.
        Dim fug As String = code
        Dim zero As Boolean
        Select Case bui
            Case 0
                ' The lookup is by the joined code. Afterwards the routine reads Col_Kai, Col_Fug,
                ' Col_Koz and Col_Bui.
                Col_Ele_Get(code, "", "")
                ' If the list's floor and code join back to code, they are stored split: Col_Kai
                ' "2" and Col_Fug "C1" with code "2C1" store kai "2" and fug "C1". Otherwise kai
                ' becomes empty and fug keeps the whole code, so Get_Db_Pos_Item still reports
                ' code.
                If Col_Kai & Col_Fug = code Then kai = Col_Kai : fug = Col_Fug Else kai = ""
                ' koz and bui are copied even when the split did not match, and on save koz
                ' decides whether the row also goes to Col_Pos_sDB.dat.
                Col_Pos_Db(i).kai = kai : Col_Pos_Db(i).fug = fug : Col_Pos_Db(i).koz = Col_Koz : Col_Pos_Db(i).bui = Col_Bui
            Case 1
                Gir_Ele_Get(code, "", "", zero)
                ' Same split for beams, with Gir_Sou as the floor part.
                If Gir_Sou & Gir_Fug = code Then kai = Gir_Sou : fug = Gir_Fug Else kai = ""
                ' Beams copy koz but not bui. An "S" koz sends the row to Gir_Pos_sDB.dat on save.
                Gir_Pos_Db(i).kai = kai : Gir_Pos_Db(i).fug = fug : Gir_Pos_Db(i).koz = Gir_Koz
            Case 2
                ' An empty code leaves fug empty, so Put_Db_Position_Data drops the row and
                ' Get_Db_Pos_Cnt no longer counts it.
                Fnd_Pos_Db(i).kai = kai : Fnd_Pos_Db(i).fug = fug
            Case 3
                Flo_Pos_Db(i).kai = kai : Flo_Pos_Db(i).fug = fug
            Case 4
                Wal_Pos_Db(i).kai = kai : Wal_Pos_Db(i).fug = fug
            Case 5
                Gmas_Pos_Db(i).kai = kai : Gmas_Pos_Db(i).fug = fug
        End Select
    End Sub

    ''' <summary>
    ''' 配置データを Get_Db_Position_Data が読む並びで書き出す。符号の空いた行は書かない。
    ''' 鉄骨の柱・梁(構造 S)と鉄骨床(Flo_kz S)は *_Pos_sDB.dat にも書く。
    ''' </summary>
    Public Sub Put_Db_Position_Data()
        Dim f As Integer
        ' Index into the floor list used when matching codes.
        Dim j As Integer
        Dim wr As String

        ' OpenMode.Output starts each file empty, so it ends up holding exactly the rows written
        ' here.
        FileOpen(201, Data_Dir & "\" & Grd_Pos_DB_path, OpenMode.Output)
        ' Only rows with text are written, and the gaps between them are not. After a save and
        ' reload the rows move to consecutive slots: rows in slots 0, 2 and 5 come back as 0, 1
        ' and 2.
        For f = 0 To Grd_Db_Count
            With Grd_Pos_Db(f)
                ' Ele_k separates the fields, and the order no, x, y, z is the order the loader
                ' reads at positions 0 to 3.
                If Len(Trim(.no)) > 0 Then PrintLine(201, .no & Ele_k & .x & Ele_k & .y & Ele_k & .z)
            End With
        Next
        FileClose(201)

        FileOpen(201, Data_Dir & "\" & Col_Pos_DB_path, OpenMode.Output)
        ' Both files are open together, so one pass over the table fills the full file and the
        ' short file.
        FileOpen(202, Data_Dir & "\" & Col_Pos_sDB_path, OpenMode.Output)
        For f = 0 To Col_Db_Count
            With Col_Pos_Db(f)
                If Len(Trim(.fug)) > 0 Then
                    ' The field order here is the column reader's positions 0 to 94; any change
                    ' must be made in both places.
                    wr = .fug & Ele_k & .kai & Ele_k & .ix & Ele_k & .iy & Ele_k & .iz & Ele_k & .jx & Ele_k & .jy & Ele_k & .jz & Ele_k & .lx & Ele_k & .ly & Ele_k & .ro & Ele_k & .yox & Ele_k & .yoy & Ele_k & .koz & Ele_k & .bui & Ele_k & .hyo & Ele_k & .hyo_pos & Ele_k & .tai & Ele_k & .tai_pos & Ele_k & .sig_L & Ele_k & .jnt_L & Ele_k & .jnl_L & Ele_k & .sig_R & Ele_k & .bpl_fu & Ele_k & .bpl_lv & Ele_k & .ptp0 & Ele_k & .pat0 & Ele_k & .psy0 & Ele_k & .pdx0 & Ele_k & .pdy0 & Ele_k & .plv0 & Ele_k & .pps0 & Ele_k & .ptp1 & Ele_k & .pat1 & Ele_k & .psy1 & Ele_k & .pdx1 & Ele_k & .pdy1 & Ele_k & .plv1 & Ele_k & .pps1 & Ele_k & .ptp2 & Ele_k & .pat2 & Ele_k & .psy2 & Ele_k & .pdx2 & Ele_k & .pdy2 & Ele_k & .plv2 & Ele_k & .pps2 & Ele_k & .ptp3 & Ele_k & .pat3 & Ele_k & .psy3 & Ele_k & .pdx3 & Ele_k & .pdy3 & Ele_k & .plv3 & Ele_k & .pps3 & Ele_k & .ptp4 & Ele_k & .pat4 & Ele_k & .psy4 & Ele_k & .pdx4 & Ele_k & .pdy4 & Ele_k & .plv4 & Ele_k & .pps4 & Ele_k & .ptp5 & Ele_k & .pat5 & Ele_k & .psy5 & Ele_k & .pdx5 & Ele_k & .pdy5 & Ele_k & .plv5 & Ele_k & .pps5 & Ele_k & .ptp6 & Ele_k & .pat6 & Ele_k & .psy6 & Ele_k & .pdx6 & Ele_k & .pdy6 & Ele_k & .plv6 & Ele_k & .pps6 & Ele_k & .ptp7 & Ele_k & .pat7 & Ele_k & .psy7 & Ele_k & .pdx7 & Ele_k & .pdy7 & Ele_k & .plv7 & Ele_k & .pps7 & Ele_k & .ptp8 & Ele_k & .pat8 & Ele_k & .psy8 & Ele_k & .pdx8 & Ele_k & .pdy8 & Ele_k & .plv8 & Ele_k & .pps8 & Ele_k & .ptp9 & Ele_k & .pat9 & Ele_k & .psy9 & Ele_k & .pdx9 & Ele_k & .pdy9 & Ele_k & .plv9 & Ele_k & .pps9
                    ' The w groups complete positions 95 to 110. Col_Pos_sDB.dat receives them
                    ' too, though its reader stops at 94.
                    wr = wr & Ele_k & .wfu0 & Ele_k & .wat0 & Ele_k & .whh0 & Ele_k & .wme0 & Ele_k & .wfu1 & Ele_k & .wat1 & Ele_k & .whh1 & Ele_k & .wme1 & Ele_k & .wfu2 & Ele_k & .wat2 & Ele_k & .whh2 & Ele_k & .wme2 & Ele_k & .wfu3 & Ele_k & .wat3 & Ele_k & .whh3 & Ele_k & .wme3
                    PrintLine(201, wr)
                    ' A row goes to the short file only when koz equals "S", and the same full
                    ' line is written to both files.
                    If .koz = "S" Then PrintLine(202, wr)
                End If
            End With
        Next
        FileClose(201)
        FileClose(202)

        FileOpen(201, Data_Dir & "\" & Gir_Pos_DB_path, OpenMode.Output)
        FileOpen(202, Data_Dir & "\" & Gir_Pos_sDB_path, OpenMode.Output)
        For f = 0 To Gir_Db_Count
            With Gir_Pos_Db(f)
                If Len(Trim(.fug)) > 0 Then
                    ' Positions 0 to 32 in reader order. ij and jj are Doubles here and are
                    ' written as their number text.
                    wr = .fug & Ele_k & .kai & Ele_k & .ix & Ele_k & .iy & Ele_k & .iz & Ele_k & .jx & Ele_k & .jy & Ele_k & .jz & Ele_k & .lx & Ele_k & .lv & Ele_k & .ro & Ele_k & .ij & Ele_k & .jj & Ele_k & .yox & Ele_k & .yoz & Ele_k & .koz & Ele_k & .hyo & Ele_k & .hyo_pos & Ele_k & .tai & Ele_k & .tai_pos & Ele_k & .tai_ten & Ele_k & .sig_L & Ele_k & .jnt_L & Ele_k & .jnl_L & Ele_k & .sig_R & Ele_k & .jnt_R & Ele_k & .jnl_R & Ele_k & .Fu_L & Ele_k & .Fd_L & Ele_k & .wb_L & Ele_k & .Fu_R & Ele_k & .Fd_R & Ele_k & .wb_R
                    wr = wr & Ele_k & .m_bfu0 & Ele_k & .m_pos0 & Ele_k & .m_lvl0 & Ele_k & .m_atu0 & Ele_k & .m_www0 & Ele_k & .m_lll0 & Ele_k & .m_com0 & Ele_k & .m_bfu1 & Ele_k & .m_pos1 & Ele_k & .m_lvl1 & Ele_k & .m_atu1 & Ele_k & .m_www1 & Ele_k & .m_lll1 & Ele_k & .m_com1 & Ele_k & .m_bfu2 & Ele_k & .m_pos2 & Ele_k & .m_lvl2 & Ele_k & .m_atu2 & Ele_k & .m_www2 & Ele_k & .m_lll2 & Ele_k & .m_com2
                    wr = wr & Ele_k & .s_bfu0 & Ele_k & .s_atu0 & Ele_k & .s_lll0 & Ele_k & .s_lvl0 & Ele_k & .s_men0 & Ele_k & .s_pos0 & Ele_k & .s_com0 & Ele_k & .s_bfu1 & Ele_k & .s_atu1 & Ele_k & .s_lll1 & Ele_k & .s_lvl1 & Ele_k & .s_men1 & Ele_k & .s_pos1 & Ele_k & .s_com1 & Ele_k & .s_bfu2 & Ele_k & .s_atu2 & Ele_k & .s_lll2 & Ele_k & .s_lvl2 & Ele_k & .s_men2 & Ele_k & .s_pos2 & Ele_k & .s_com2
                    ' jnt_C and jnt_Cn close the line at positions 90 and 91, the two fields the
                    ' short beam reader takes from beyond position 32.
                    wr = wr & Ele_k & .w_bfu0 & Ele_k & .w_atu0 & Ele_k & .w_lll0 & Ele_k & .w_men0 & Ele_k & .w_com0 & Ele_k & .w_bfu1 & Ele_k & .w_atu1 & Ele_k & .w_lll1 & Ele_k & .w_men1 & Ele_k & .w_com1 & Ele_k & .w_bfu2 & Ele_k & .w_atu2 & Ele_k & .w_lll2 & Ele_k & .w_men2 & Ele_k & .w_com2 & Ele_k & .jnt_C & Ele_k & .jnt_Cn
                    PrintLine(201, wr)
                    ' Beams marked "S" get the same full line in the short file, which keeps
                    ' positions 90 and 91 aligned for Gir_Pos_sDb.
                    If .koz = "S" Then PrintLine(202, wr)
                End If
            End With
        Next
        FileClose(201)
        FileClose(202)

        FileOpen(201, Data_Dir & "\" & Fnd_Pos_DB_path, OpenMode.Output)
        For f = 0 To Fnd_Db_Count
            With Fnd_Pos_Db(f)
                ' The order matches the foundation reader at positions 0 to 10.
                If Len(Trim(.fug)) > 0 Then PrintLine(201, .fug & Ele_k & .kai & Ele_k & .ix & Ele_k & .iy & Ele_k & .iz & Ele_k & .lx & Ele_k & .ly & Ele_k & .lv & Ele_k & .ro & Ele_k & .yox & Ele_k & .yoy)
            End With
        Next
        FileClose(201)

        ' Called before the floor loop, which then reads Flo_n, Flo_fu and Flo_kz.
        Get_Flo_Lst_Count()
        FileOpen(201, Data_Dir & "\" & Flo_Pos_DB_path, OpenMode.Output)
        FileOpen(202, Data_Dir & "\" & Flo_Pos_sDB_path, OpenMode.Output)
        For f = 0 To Flo_Db_Count
            With Flo_Pos_Db(f)
                If Len(Trim(.fug)) > 0 Then
                    ' lv is written last, at position 18, matching the floor reader.
                    wr = .fug & Ele_k & .kai & Ele_k & .z1 & Ele_k & .x1 & Ele_k & .y1 & Ele_k & .z2 & Ele_k & .x2 & Ele_k & .y2 & Ele_k & .z3 & Ele_k & .x3 & Ele_k & .y3 & Ele_k & .z4 & Ele_k & .x4 & Ele_k & .y4 & Ele_k & .sx & Ele_k & .sy & Ele_k & .wx & Ele_k & .wy & Ele_k & .lv
                    PrintLine(201, wr)
                    ' The list is scanned from 0 to Flo_n inclusive. Exit For after the first "S"
                    ' match writes the line to the short file once, even if the code appears more
                    ' than once.
                    For j = 0 To Flo_n
                        ' The code is trimmed before the comparison, while Flo_fu(j) is compared
                        ' as stored.
                        If Trim(.fug) = Flo_fu(j) And Flo_kz(j) = "S" Then PrintLine(202, wr) : Exit For
                    Next
                End If
            End With
        Next
        FileClose(201)
        FileClose(202)

        FileOpen(201, Data_Dir & "\" & Wal_Pos_DB_path, OpenMode.Output)
        For f = 0 To Wal_Db_Count
            With Wal_Pos_Db(f)
                ' The order matches the wall reader: corners at positions 2 to 13, then sx, sy,
                ' ll, lh and lx, and yox at 19.
                If Len(Trim(.fug)) > 0 Then PrintLine(201, .fug & Ele_k & .kai & Ele_k & .z1 & Ele_k & .x1 & Ele_k & .y1 & Ele_k & .z2 & Ele_k & .x2 & Ele_k & .y2 & Ele_k & .z3 & Ele_k & .x3 & Ele_k & .y3 & Ele_k & .z4 & Ele_k & .x4 & Ele_k & .y4 & Ele_k & .sx & Ele_k & .sy & Ele_k & .ll & Ele_k & .lh & Ele_k & .lx & Ele_k & .yox)
            End With
        Next
        FileClose(201)

        FileOpen(201, Data_Dir & "\" & Gmas_Pos_DB_path, OpenMode.Output)
        For f = 0 To Gmas_Db_Count
            With Gmas_Pos_Db(f)
                ' hh precedes bb to match the reader, and chk is written as the text True or
                ' False.
                If Len(Trim(.fug)) > 0 Then PrintLine(201, .fug & Ele_k & .kai & Ele_k & .ix & Ele_k & .iy & Ele_k & .iz & Ele_k & .jx & Ele_k & .jy & Ele_k & .jz & Ele_k & .sx & Ele_k & .ll & Ele_k & .lv & Ele_k & .hh & Ele_k & .bb & Ele_k & .chk)
            End With
        Next
        FileClose(201)
    End Sub

End Module
