''' <summary>
''' Reads the Col, Gir and Flo position records, reorders them into working arrays, and writes two
''' line-based text files. The first, at input_Sichiren_Data_path(0), holds Col lines with their
''' "ﾊﾟﾈﾙｿﾞｰﾝ" entries; the second, at input_Sichiren_Data_path(1), holds Gir lines followed by Cbe
''' lines. Calc_S_Ichiren builds the cumulative grid arrays, calls Get_Db_Position_Data and
''' Sort_Db_Position_Data, then writes both files. The sort places records in grid order, links each
''' Col and Gir record to the members at its ends, and expands each Flo record's lines into Cbe
''' records. All state lives in module-level arrays, so these steps must run in this order.
''' </summary>
Module Module_Calc_S_Ichiren
    ''' <summary>
    ''' Index 0 is the Col output file and index 1 the Gir/Cbe output file, both written by
    ''' Calc_S_Ichiren. The Temp path at each index is only deleted there, when present and
    ''' non-empty; this module never writes it.
    ''' </summary>
    Public input_Sichiren_Data_path() As String
    Public input_Sichiren_Temp_path() As String

    ''' <summary>
    ''' Cumulative grid coordinates built at the start of Calc_S_Ichiren: entry 0 is 0 and entry j
    ''' adds span j - 1. The Set_Calc_Db_Position routines compare record coordinates with these
    ''' values by exact equality to decide grid order and grid names.
    ''' </summary>
    Private za_X() As Integer
    Private za_Y() As Integer
    Private za_Z() As Integer

    ''' <summary>
    ''' The Col, Gir and Flo counts hold the last valid index, not a number of records. The Set
    ''' routines start each at -1, add one per record with a non-blank mark, and raise it to 0 if
    ''' still negative. An empty source therefore still gives one blank slot, and every loop runs
    ''' From 0 To count.
    ''' </summary>
    Private Col_Calc_sDb() As Col_Calc_sDb_Lst
    Private Col_Calc_sCount As Integer
    Private Gir_Calc_sDb() As Gir_Calc_sDb_Lst
    Private Gir_Calc_sCount As Integer
    Private Flo_Calc_sDb() As Flo_Calc_sDb_Lst
    Private Flo_Calc_sCount As Integer
    ''' <summary>
    ''' Cbe_Calc_sCount grows in Sort_Db_Position_Data by one per grid index in each Flo line range,
    ''' and Cbe_Calc_sDb is then sized from it.
    ''' </summary>
    Private Cbe_Calc_sDb() As Cbe_Calc_sDb_Lst
    Private Cbe_Calc_sCount As Integer

    ''' <summary>
    ''' Division counts and per-Flo arrays are resized from Flo_Bun_x and Flo_Bun_y each time a Flo
    ''' record is expanded, so they describe only the most recent one.
    ''' </summary>
    Private Flo_Local_bun_x As Integer
    Private Flo_Local_bun_y As Integer
    Private Flo_Local_x() As Double
    Private Flo_Local_y() As Double

    ''' <summary>
    ''' Scratch list for the Flo record being expanded, rebuilt each time. Slots 0 to 3 hold its
    ''' four edges (two along X, two along Y). Slots from 4 up hold the generated lines, in the same
    ''' order as their Cbe records. Serch_Cbe_kansyou searches these slots, and Local_cbe_n is the
    ''' highest index.
    ''' </summary>
    Private Local_cbe_n As Integer
    Private Local_Cbe_fu() As String
    Private Local_Cbe_ho() As String
    Private Local_Cbe_bb() As Double
    Private Local_Cbe_lv() As Double
    Private Local_Cbe_ix() As Double
    Private Local_Cbe_iy() As Double
    Private Local_Cbe_jx() As Double
    Private Local_Cbe_jy() As Double
    Private Local_Cbe_if() As String
    Private Local_Cbe_jf() As String
    Private Local_Cbe_ib() As Double
    Private Local_Cbe_jb() As Double

    ''' <summary>
    ''' Writes nothing unless at least one of the four position files under Data_Dir exists with
    ''' non-zero length. Otherwise it builds the grid, loads and sorts the data, then writes the Col
    ''' file and the Gir/Cbe file in turn. Both files use file number 12, so the first must be
    ''' closed before the second opens; the Finally block closes it even when a write fails.
    ''' </summary>
    Public Sub Calc_S_Ichiren()
        Dim wFile As String = ""
        Dim wfg As Boolean = False

        ' Dir$ tests whether the file exists and FileLen skips empty files; any single qualifying
        ' file sets wfg.
        wFile = Data_Dir & "\" & Grd_Pos_DB_path
        If Len(Dir$(wFile)) > 0 Then
            If FileLen(wFile) > 0 Then
                wfg = True
            End If
        End If
        wFile = Data_Dir & "\" & Col_Pos_sDB_path
        If Len(Dir$(wFile)) > 0 Then
            If FileLen(wFile) > 0 Then
                wfg = True
            End If
        End If
        wFile = Data_Dir & "\" & Gir_Pos_sDB_path
        If Len(Dir$(wFile)) > 0 Then
            If FileLen(wFile) > 0 Then
                wfg = True
            End If
        End If
        wFile = Data_Dir & "\" & Flo_Pos_sDB_path
        If Len(Dir$(wFile)) > 0 Then
            If FileLen(wFile) > 0 Then
                wfg = True
            End If
        End If

        If wfg = False Then
            Exit Sub
        End If

        Dim i, j As Integer
        Dim td0 As String = ""
        Dim td1 As String = ""
        ' za_X gets rc_vol_X_n + 1 entries, one per grid line. Example: spans 6000 and 7000 with
        ' rc_vol_X_n = 2 give 0, 6000, 13000. Y and Z are built the same way.
        ReDim za_X(rc_vol_X_n)
        za_X(0) = 0
        For j = 1 To rc_vol_X_n
            za_X(j) = za_X(j - 1) + rc_vol_X_spn(j - 1)
        Next
        ReDim za_Y(rc_vol_Y_n)
        za_Y(0) = 0
        For j = 1 To rc_vol_Y_n
            za_Y(j) = za_Y(j - 1) + rc_vol_Y_spn(j - 1)
        Next
        ReDim za_Z(rc_vol_Z_n)
        za_Z(0) = 0
        For j = 1 To rc_vol_Z_n
            za_Z(j) = za_Z(j - 1) + rc_vol_Z_spn(j - 1)
        Next


        ' The za_ arrays must exist before this point. Sort_Db_Position_Data and its Set routines
        ' read them together with Col_Pos_sDb, Gir_Pos_sDb and Flo_Pos_Db.
        Get_Db_Position_Data()
        Sort_Db_Position_Data()

        i = 0
        ' Old output is removed only when it exists and is non-empty; FileOpen in Output mode
        ' below replaces the data file in any case.
        If Len(Dir$(input_Sichiren_Data_path(i))) > 0 Then
            If FileLen(input_Sichiren_Data_path(i)) > 0 Then Kill(input_Sichiren_Data_path(i))
        End If
        If Len(Dir$(input_Sichiren_Temp_path(i))) > 0 Then
            If FileLen(input_Sichiren_Temp_path(i)) > 0 Then Kill(input_Sichiren_Temp_path(i))
        End If

        ' A negative count jumps to the Gir file. The Set routine raises the count to at least 0,
        ' so this loop runs and blank slots are filtered by their mark instead.
        If Col_Calc_sCount < 0 Then GoTo Ole_Cclose

        ' Each qualifying Col record writes a fixed series of lines, all starting with td0: "C_"
        ' plus the 1-based slot index and an Ele_k. Ele_k sits between every pair of fields, and
        ' empty fields are kept as consecutive separators, so each field keeps its position.
        FileOpen(12, input_Sichiren_Data_path(i), OpenMode.Output)
        Try
        For j = 0 To Col_Calc_sCount
            With Col_Calc_sDb(j)
                ' Skipped slots still use up an index, so C_ numbers follow the array position,
                ' not a running count.
                If Len(Trim$(.fug)) <= 0 Then Continue For

                ' Col_Bui is read right after Col_Ele_Get for this mark; a value of "基礎柱" means
                ' the record writes no lines.
                Call Col_Ele_Get(.fug, "", "")
                If Col_Bui = "基礎柱" Then Continue For

                Dim gka As Boolean
                Dim rlm, rta As Double

                ' rlm is the largest lv among Gir records that have a mark, have dm False, and
                ' have either end at this record's j-end point; it is 0 when none is found. The
                ' seed -1000000 only starts Math.Max.
                gka = False
                rlm = -1000000
                For k = 0 To Gir_Calc_sCount
                    If Len(Trim$(Gir_Calc_sDb(k).fug)) > 0 And Gir_Calc_sDb(k).dm = False Then
                        If Gir_Calc_sDb(k).jz = .jz And Gir_Calc_sDb(k).jx = .jx And Gir_Calc_sDb(k).jy = .jy Then
                            rlm = Math.Max(rlm, Gir_Calc_sDb(k).lv)
                            gka = True
                        End If
                        If Gir_Calc_sDb(k).iz = .jz And Gir_Calc_sDb(k).ix = .jx And Gir_Calc_sDb(k).iy = .jy Then
                            rlm = Math.Max(rlm, Gir_Calc_sDb(k).lv)
                            gka = True
                        End If
                    End If
                Next
                If gka = False Then rlm = 0

                ' rta repeats the search at z = iz, still with the plan point jx, jy; it is 0 when
                ' nothing matches.
                gka = False
                rta = -1000000
                For k = 0 To Gir_Calc_sCount
                    If Len(Trim$(Gir_Calc_sDb(k).fug)) > 0 And Gir_Calc_sDb(k).dm = False Then
                        If Gir_Calc_sDb(k).jz = .iz And Gir_Calc_sDb(k).jx = .jx And Gir_Calc_sDb(k).jy = .jy Then
                            rta = Math.Max(rta, Gir_Calc_sDb(k).lv)
                            gka = True
                        End If
                        If Gir_Calc_sDb(k).iz = .iz And Gir_Calc_sDb(k).ix = .jx And Gir_Calc_sDb(k).iy = .jy Then
                            rta = Math.Max(rta, Gir_Calc_sDb(k).lv)
                            gka = True
                        End If
                    End If
                Next
                If gka = False Then rta = 0
                ' Length = |jz - iz| + rlm - rta - Val(bpl_lv), assigned to an Integer so any
                ' fraction is rounded. Example: iz 0, jz 3500, rlm -50, rta 0 and bpl_lv "100"
                ' give 3500 - 50 - 0 - 100 = 3350.
                Dim tl As Integer = Math.Abs(.jz - .iz) + rlm - rta - Val(.bpl_lv)

                td0 = "C_" & j + 1 & Ele_k

                ' First line: "区分番号", the C_ name again, the mark, a location text (the iz name
                ' with the Y and X grid names), the iz and jz names, and a trailing "1".
                td1 = td0 & "区分番号" & Ele_k & "C_" & j + 1
                td1 = td1 & Ele_k & .fug
                td1 = td1 & Ele_k & .znm1 & " / " & .ynm & " / " & .xnm
                td1 = td1 & Ele_k & .znm1 & Ele_k & .znm2
                td1 = td1 & Ele_k & "1"
                PrintLine(12, td1)

                ' tl appears here between the two names and again in the "柱部材長" line.
                td1 = td0 & "柱配置"
                td1 = td1 & Ele_k & "内法長さ"
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k & .fug
                td1 = td1 & Ele_k & .znm1 & Ele_k & CStr(tl) & Ele_k & .znm2 & Ele_k
                PrintLine(12, td1)

                td1 = td0 & "柱脚"
                td1 = td1 & Ele_k & .bpl_fu
                td1 = td1 & Ele_k & .bpl_lv
                PrintLine(12, td1)

                td1 = td0 & "柱継手"
                td1 = td1 & Ele_k & .jnt_L
                td1 = td1 & Ele_k & .jnl_L
                PrintLine(12, td1)

                td1 = td0 & "柱部材長"
                td1 = td1 & Ele_k & .jnl_L
                td1 = td1 & Ele_k & CStr(tl)
                PrintLine(12, td1)

                td1 = td0 & "柱仕口"
                td1 = td1 & Ele_k & .sig_L
                td1 = td1 & Ele_k & .sig_R
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                PrintLine(12, td1)

                ' Six empty fields; the Gir version of this line fills the same six positions with
                ' the members found at its ends.
                td1 = td0 & "支点配置"
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                PrintLine(12, td1)

                ' Buffers for up to ten Gir records meeting this Col record at its j-end z, one
                ' slot per index 0 to 9. nsu is the last filled slot and starts at -1. Slot k is
                ' later paired with the k-th ptp..pps group.
                Dim tlf(9) As String
                Dim tef(9) As String
                Dim tk1(9) As String
                Dim tk1tl(9) As String
                Dim tk2(9) As String
                Dim tk2kz(9) As String
                Dim thy(9) As String
                Dim thy_pos(9) As String
                Dim ttai(9) As String
                Dim ttai_pos(9) As String
                Dim ttai_kbn(9) As String
                Dim ttai_tenpu(9) As String
                Dim ttyo_hyo(9) As String

                Dim nsu As Integer = -1

                ' A Gir record qualifies when either end's z equals this jz. The first branch
                ' needs its i-end plan point at jx, jy and a blank sig_L; otherwise the second
                ' branch needs its j-end plan point there and a blank sig_R. A non-blank sig at
                ' the touching end means no slot.
                For k = 0 To Gir_Calc_sCount
                    If Gir_Calc_sDb(k).jz = .jz Or Gir_Calc_sDb(k).iz = .jz Then
                        If Gir_Calc_sDb(k).ix = .jx And Gir_Calc_sDb(k).iy = .jy And Len(Trim$(Gir_Calc_sDb(k).sig_L)) <= 0 Then

                            ' nsu0 lets a mark that is not in Gir_fu be detected. A slot is
                            ' claimed only inside the matching branch, and Continue For skips the
                            ' direction step when none was claimed.
                            Dim nsu0 As Integer = nsu
                            For l = 0 To Gir_n
                                If Gir_Calc_sDb(k).fug = Gir_fu(l) Then
                                    nsu = nsu + 1
                                    tef(nsu) = Gir_fu(l)
                                    ' Index 0 of Gir_Ste_koz and Gir_Ste_zaf is read right after
                                    ' Gir_Ele_Get for this mark; the j-end branch reads index 2
                                    ' instead.
                                    Call Gir_Ele_Get(tef(nsu), "", "", False)
                                    tk1(nsu) = Gir_Ste_koz(0)
                                    tk1tl(nsu) = Gir_Ste_zaf(0)

                                    ' hyo is split by keyword: "塗装" fills thy and thy_pos, "めっき"
                                    ' goes to ttyo_hyo, and "なし" puts "なし" in thy. Text with none
                                    ' of these leaves the three slots as Nothing, which
                                    ' concatenates as an empty field.
                                    If InStr(1, Gir_Calc_sDb(k).hyo, "塗装") <> 0 Then
                                        thy(nsu) = Gir_Calc_sDb(k).hyo
                                        thy_pos(nsu) = Gir_Calc_sDb(k).hyo_pos
                                        ttyo_hyo(nsu) = ""
                                    ElseIf InStr(1, Gir_Calc_sDb(k).hyo, "めっき") <> 0 Then
                                        thy(nsu) = ""
                                        thy_pos(nsu) = ""
                                        ttyo_hyo(nsu) = Gir_Calc_sDb(k).hyo
                                    ElseIf InStr(1, Gir_Calc_sDb(k).hyo, "なし") <> 0 Then
                                        thy(nsu) = "なし"
                                        thy_pos(nsu) = ""
                                        ttyo_hyo(nsu) = ""
                                    End If
                                    ' tai, tai_pos and tai_ten are copied unchanged; defaults for
                                    ' blank ones are chosen later, per slot.
                                    ttai(nsu) = Gir_Calc_sDb(k).tai
                                    ttai_pos(nsu) = Gir_Calc_sDb(k).tai_pos
                                    ttai_tenpu(nsu) = Gir_Calc_sDb(k).tai_ten
                                    Exit For
                                End If
                            Next l

                            If nsu = nsu0 Then Continue For
                            ' gr is the plan slope dy/dx as a Double. |gr| ≤ 1 labels the record R
                            ' or L by the sign of dx, otherwise U or D by the sign of dy. Example:
                            ' i (0,0) and j (6000,1000) give gr 0.1667 and, since jx > ix, "R". ix
                            ' = jx gives an infinite or NaN gr, which fails the range test and
                            ' takes the U/D branch.
                            Dim gr As Double = (Gir_Calc_sDb(k).iy - Gir_Calc_sDb(k).jy) / (Gir_Calc_sDb(k).ix - Gir_Calc_sDb(k).jx)
                            If gr >= -1.0 And gr <= 1.0 Then
                                If Gir_Calc_sDb(k).jx > Gir_Calc_sDb(k).ix Then
                                    tlf(nsu) = "R"
                                    ' For R, tk2 takes jnl_L. When that is blank and there is no
                                    ' jnt value (Gir_Ste_jnt(0), else jnt_L; text containing "なし"
                                    ' counts as none), tk2 becomes a computed length. It is the
                                    ' distance from the Gir j-end to this Col j-end, minus lx and
                                    ' half of dd. Example: 6000 - 0 - 400/2 = 5800.
                                    tk2(nsu) = Gir_Calc_sDb(k).jnl_L

                                    Dim wjt As String
                                    wjt = Gir_Ste_jnt(0)
                                    If Len(Trim$(wjt)) <= 0 Then wjt = Trim$(Gir_Calc_sDb(k).jnt_L)
                                    If InStr(1, wjt, "なし") <> 0 Then wjt = ""
                                    If Len(Trim$(tk2(nsu))) <= 0 And Len(Trim$(wjt)) <= 0 Then
                                        Dim jri As Double
                                        Call Calc_3DB_point_Dist(Gir_Calc_sDb(k).jx, Gir_Calc_sDb(k).jy, Gir_Calc_sDb(k).jz, .jx, .jy, .jz, jri)
                                        jri = jri - .lx - .dd / 2
                                        tk2(nsu) = CStr(jri)
                                    End If
                                Else
                                    ' L takes jnl_R with no computed fallback; a blank result is
                                    ' replaced by Sgj_jnt_len in the output pass.
                                    tlf(nsu) = "L"
                                    tk2(nsu) = Gir_Calc_sDb(k).jnl_R
                                End If
                            Else
                                If Gir_Calc_sDb(k).jy > Gir_Calc_sDb(k).iy Then
                                    ' U repeats the R rule with ly in place of lx.
                                    tlf(nsu) = "U"
                                    tk2(nsu) = Gir_Calc_sDb(k).jnl_L

                                    Dim wjt As String
                                    wjt = Gir_Ste_jnt(0)
                                    If Len(Trim$(wjt)) <= 0 Then wjt = Trim$(Gir_Calc_sDb(k).jnt_L)
                                    If InStr(1, wjt, "なし") <> 0 Then wjt = ""
                                    If Len(Trim$(tk2(nsu))) <= 0 And Len(Trim$(wjt)) <= 0 Then
                                        Dim jri As Double
                                        Call Calc_3DB_point_Dist(Gir_Calc_sDb(k).jx, Gir_Calc_sDb(k).jy, Gir_Calc_sDb(k).jz, .jx, .jy, .jz, jri)
                                        jri = jri - .ly - .dd / 2
                                        tk2(nsu) = CStr(jri)
                                    End If
                                Else
                                    tlf(nsu) = "D"
                                    tk2(nsu) = Gir_Calc_sDb(k).jnl_R
                                End If
                            End If

                            ' tk2kz holds the Gir lv as text.
                            tk2kz(nsu) = Gir_Calc_sDb(k).lv

                        ElseIf Gir_Calc_sDb(k).jx = .jx And Gir_Calc_sDb(k).jy = .jy And Len(Trim$(Gir_Calc_sDb(k).sig_R)) <= 0 Then
                            ' Mirror of the first branch for a Gir record whose j-end sits at this
                            ' point. It reads index 2 of Gir_Ste_koz and Gir_Ste_zaf, and takes
                            ' the direction from i relative to j because the record now extends
                            ' away from its j-end.
                            Dim nsu0 As Integer = nsu


                            For l = 0 To Gir_n
                                If Gir_Calc_sDb(k).fug = Gir_fu(l) Then
                                    nsu = nsu + 1
                                    tef(nsu) = Gir_fu(l)
                                    Call Gir_Ele_Get(tef(nsu), "", "", False)
                                    tk1(nsu) = Gir_Ste_koz(2)
                                    tk1tl(nsu) = Gir_Ste_zaf(2)

                                    If InStr(1, Gir_Calc_sDb(k).hyo, "塗装") <> 0 Then
                                        thy(nsu) = Gir_Calc_sDb(k).hyo
                                        thy_pos(nsu) = Gir_Calc_sDb(k).hyo_pos
                                        ttyo_hyo(nsu) = ""
                                    ElseIf InStr(1, Gir_Calc_sDb(k).hyo, "めっき") <> 0 Then
                                        thy(nsu) = ""
                                        thy_pos(nsu) = ""
                                        ttyo_hyo(nsu) = Gir_Calc_sDb(k).hyo
                                    ElseIf InStr(1, Gir_Calc_sDb(k).hyo, "なし") <> 0 Then
                                        thy(nsu) = "なし"
                                        thy_pos(nsu) = ""
                                        ttyo_hyo(nsu) = ""
                                    End If
                                    ttai(nsu) = Gir_Calc_sDb(k).tai
                                    ttai_pos(nsu) = Gir_Calc_sDb(k).tai_pos
                                    ttai_tenpu(nsu) = Gir_Calc_sDb(k).tai_ten
                                    Exit For
                                End If
                            Next l

                            If nsu = nsu0 Then Continue For
                            Dim gr As Double = (Gir_Calc_sDb(k).iy - Gir_Calc_sDb(k).jy) / (Gir_Calc_sDb(k).ix - Gir_Calc_sDb(k).jx)
                            If gr >= -1.0 And gr <= 1.0 Then
                                ' Here R (ix > jx) takes jnl_L without a fallback. L takes jnl_R;
                                ' when that and the jnt value (Gir_Ste_jnt(1), else jnt_R) are
                                ' blank, it uses the distance from the Gir i-end to this point,
                                ' plus lx, minus half of dd. Example: 6000 + 0 - 200 = 5800.
                                If Gir_Calc_sDb(k).ix > Gir_Calc_sDb(k).jx Then
                                    tlf(nsu) = "R"
                                    tk2(nsu) = Gir_Calc_sDb(k).jnl_L
                                Else
                                    tlf(nsu) = "L"
                                    tk2(nsu) = Gir_Calc_sDb(k).jnl_R

                                    Dim wjt As String
                                    wjt = Gir_Ste_jnt(1)
                                    If Len(Trim$(wjt)) <= 0 Then wjt = Trim$(Gir_Calc_sDb(k).jnt_R)
                                    If InStr(1, wjt, "なし") <> 0 Then wjt = ""
                                    If Len(Trim$(tk2(nsu))) <= 0 And Len(Trim$(wjt)) <= 0 Then
                                        Dim jri As Double
                                        Call Calc_3DB_point_Dist(Gir_Calc_sDb(k).ix, Gir_Calc_sDb(k).iy, Gir_Calc_sDb(k).iz, .jx, .jy, .jz, jri)
                                        jri = jri + .lx - .dd / 2
                                        tk2(nsu) = CStr(jri)
                                    End If
                                End If
                            Else
                                ' U when iy > jy, D otherwise; the D fallback adds ly instead of
                                ' lx.
                                If Gir_Calc_sDb(k).iy > Gir_Calc_sDb(k).jy Then
                                    tlf(nsu) = "U"
                                    tk2(nsu) = Gir_Calc_sDb(k).jnl_L
                                Else
                                    tlf(nsu) = "D"
                                    tk2(nsu) = Gir_Calc_sDb(k).jnl_R

                                    Dim wjt As String
                                    wjt = Gir_Ste_jnt(1)
                                    If Len(Trim$(wjt)) <= 0 Then wjt = Trim$(Gir_Calc_sDb(k).jnt_R)
                                    If InStr(1, wjt, "なし") <> 0 Then wjt = ""
                                    If Len(Trim$(tk2(nsu))) <= 0 And Len(Trim$(wjt)) <= 0 Then
                                        Dim jri As Double
                                        Call Calc_3DB_point_Dist(Gir_Calc_sDb(k).ix, Gir_Calc_sDb(k).iy, Gir_Calc_sDb(k).iz, .jx, .jy, .jz, jri)
                                        jri = jri + .ly - .dd / 2
                                        tk2(nsu) = CStr(jri)
                                    End If
                                End If
                            End If

                            tk2kz(nsu) = Gir_Calc_sDb(k).lv

                        End If
                    End If
                Next

                ' Output pass over all ten slots. Each slot is paired with the k-th ptp..pps group
                ' and its option values are computed, but only slots with a mark or Val(pdxK) > 0
                ' are written.
                Dim wt, tt1, tt2, tt3, tt4, tt5, tt6 As String

                For k = 0 To 9
                    wt = "" : tt1 = "" : tt2 = "" : tt3 = "" : tt4 = "" : tt5 = "" : tt6 = ""
                    ' wt and tt1 to tt6 take group k in the order ptp, pat, psy, pdx, pdy, plv,
                    ' pps, and end the "ﾊﾟﾈﾙｿﾞｰﾝ" line in that order.
                    Select Case k
                        Case 0
                            wt = .ptp0
                            tt1 = .pat0
                            tt2 = .psy0
                            tt3 = .pdx0
                            tt4 = .pdy0
                            tt5 = .plv0
                            tt6 = .pps0
                        Case 1
                            wt = .ptp1
                            tt1 = .pat1
                            tt2 = .psy1
                            tt3 = .pdx1
                            tt4 = .pdy1
                            tt5 = .plv1
                            tt6 = .pps1
                        Case 2
                            wt = .ptp2
                            tt1 = .pat2
                            tt2 = .psy2
                            tt3 = .pdx2
                            tt4 = .pdy2
                            tt5 = .plv2
                            tt6 = .pps2
                        Case 3
                            wt = .ptp3
                            tt1 = .pat3
                            tt2 = .psy3
                            tt3 = .pdx3
                            tt4 = .pdy3
                            tt5 = .plv3
                            tt6 = .pps3
                        Case 4
                            wt = .ptp4
                            tt1 = .pat4
                            tt2 = .psy4
                            tt3 = .pdx4
                            tt4 = .pdy4
                            tt5 = .plv4
                            tt6 = .pps4
                        Case 5
                            wt = .ptp5
                            tt1 = .pat5
                            tt2 = .psy5
                            tt3 = .pdx5
                            tt4 = .pdy5
                            tt5 = .plv5
                            tt6 = .pps5
                        Case 6
                            wt = .ptp6
                            tt1 = .pat6
                            tt2 = .psy6
                            tt3 = .pdx6
                            tt4 = .pdy6
                            tt5 = .plv6
                            tt6 = .pps6
                        Case 7
                            wt = .ptp7
                            tt1 = .pat7
                            tt2 = .psy7
                            tt3 = .pdx7
                            tt4 = .pdy7
                            tt5 = .plv7
                            tt6 = .pps7
                        Case 8
                            wt = .ptp8
                            tt1 = .pat8
                            tt2 = .psy8
                            tt3 = .pdx8
                            tt4 = .pdy8
                            tt5 = .plv8
                            tt6 = .pps8
                        Case 9
                            wt = .ptp9
                            tt1 = .pat9
                            tt2 = .psy9
                            tt3 = .pdx9
                            tt4 = .pdy9
                            tt5 = .plv9
                            tt6 = .pps9
                    End Select

                    ' A slot with a mark but no tk2 gets the shared default Sgj_jnt_len.
                    If Len(Trim$(tef(k))) > 0 And Len(Trim$(tk2(k))) <= 0 Then
                        tk2(k) = Sgj_jnt_len
                    End If

                    ' skz and skzp: Scj_hyo_jy1 containing "防錆" supplies the default pair with
                    ' Scj_hyo_jy2. The record's hyo replaces it when hyo contains "防錆", or gives
                    ' "なし" and an empty position when hyo contains "なし".
                    Dim skz, skzp As String
                    skz = "" : skzp = ""
                    If InStr(1, Scj_hyo_jy1, "防錆") <> 0 Then skz = Scj_hyo_jy1 : skzp = Scj_hyo_jy2
                    If InStr(1, .hyo, "防錆") <> 0 Then
                        skz = .hyo : skzp = .hyo_pos
                    ElseIf InStr(1, .hyo, "なし") <> 0 Then
                        skz = "なし" : skzp = ""
                    End If

                    ' Net result of the two blocks below: hyo containing "めっき" gives hyo, and hyo
                    ' containing "なし" gives empty. Otherwise the result is Scj_hyo_jy1 when it
                    ' contains "めっき", else empty. The second block applies hyo again after the
                    ' shared default, so the record's own text wins.
                    Dim skm As String
                    skm = ""
                    If InStr(1, .hyo, "めっき") <> 0 Then
                        skm = .hyo
                    ElseIf InStr(1, .hyo, "なし") <> 0 Then
                        skm = ""
                    End If
                    If InStr(1, Scj_hyo_jy1, "めっき") <> 0 Then skm = Scj_hyo_jy1
                    If InStr(1, .hyo, "めっき") <> 0 Then
                        skm = .hyo
                    ElseIf InStr(1, .hyo, "なし") <> 0 Then
                        skm = ""
                    End If

                    Dim sTk, sTt, sTp, sTy As String
                    sTk = "" : sTt = "" : sTp = "" : sTy = ""
                    ' sTk and sTp start from Get_S_Taika_Condition for "柱" with the jz name. tai
                    ' containing "耐火" replaces sTk, and tai containing "なし" makes it "なし". A given
                    ' tai_pos replaces sTp whenever sTk ends non-blank.
                    Call Get_S_Taika_Condition("柱", .znm2, sTk, sTt, sTp, sTy)

                    If InStr(1, .tai, "耐火") <> 0 Then
                        sTk = .tai
                    ElseIf InStr(1, .tai, "なし") <> 0 Then
                        sTk = "なし"
                    End If
                    If Len(Trim$(sTk)) > 0 Then
                        If Len(Trim$(.tai_pos)) > 0 Then sTp = .tai_pos
                    End If

                    ' A slot with no thy takes thy_pos from Sgj_hyo_jy2 when Sgj_hyo_jy1 contains
                    ' "防錆".
                    If Len(Trim$(thy(k))) <= 0 Then
                        If InStr(1, Sgj_hyo_jy1, "防錆") <> 0 Then thy_pos(k) = Sgj_hyo_jy2
                    End If

                    Dim gTk, gTt, gTp As String
                    Dim gTy As String
                    gTk = "" : gTt = "" : gTp = "" : gTy = ""
                    ' gTk and gTp come from Get_S_Taika_Condition for "梁" with the same name, and
                    ' only stand in for blank slot values.
                    Call Get_S_Taika_Condition("梁", .znm2, gTk, gTt, gTp, gTy)

                    ' Net rule: gtaik is the slot's tai when given, else gTk. gtaip is the slot's
                    ' tai_pos when given, else gTp. When gtaik is "なし", the position is empty.
                    Dim gtaik As String
                    gtaik = ""
                    If Len(Trim$(ttai(k))) <= 0 Then
                        gtaik = gTk
                    Else
                        gtaik = Trim$(ttai(k))
                    End If
                    Dim gtaip As String
                    gtaip = ""
                    If Len(Trim$(ttai_pos(k))) <= 0 Then
                        gtaip = gTp
                    End If

                    If Trim$(gtaik) = "なし" Then
                        gtaik = "なし"
                        gtaip = ""
                    Else
                        If Len(Trim$(ttai_pos(k))) > 0 Then
                            gtaip = Trim$(ttai_pos(k))
                        End If
                    End If

                    ' The "オプション" line is written once, just before slot 0's line, and only when
                    ' slot 0 itself qualifies. A record whose slot 0 has no mark and Val(pdx0) ≤ 0
                    ' gets no option line, even if later slots are written.
                    If Len(Trim$(tef(k))) > 0 Or Val(tt3) > 0 Then
                        If k = 0 Then
                            td1 = td0 & "オプション"
                            td1 = td1 & Ele_k & skz
                            td1 = td1 & Ele_k & skzp
                            td1 = td1 & Ele_k & sTk
                            td1 = td1 & Ele_k & sTp
                            td1 = td1 & Ele_k & Sgj_tai_jy3
                            td1 = td1 & Ele_k & skm
                            PrintLine(12, td1)
                        End If

                        ' Fields: direction label, mark, the two Gir_Ste values, tk2, tk2kz, thy,
                        ' thy_pos, gtaik, gtaip, ttai_kbn, ttai_tenpu and ttyo_hyo, then the seven
                        ' group-k fields.
                        td1 = td0 & "ﾊﾟﾈﾙｿﾞｰﾝ"
                        td1 = td1 & Ele_k & tlf(k)
                        td1 = td1 & Ele_k & tef(k)
                        td1 = td1 & Ele_k & tk1(k)
                        td1 = td1 & Ele_k & tk1tl(k)
                        td1 = td1 & Ele_k & tk2(k)
                        td1 = td1 & Ele_k & tk2kz(k)
                        td1 = td1 & Ele_k & thy(k)
                        td1 = td1 & Ele_k & thy_pos(k)
                        td1 = td1 & Ele_k & gtaik
                        td1 = td1 & Ele_k & gtaip
                        td1 = td1 & Ele_k & ttai_kbn(k)
                        td1 = td1 & Ele_k & ttai_tenpu(k)
                        td1 = td1 & Ele_k & ttyo_hyo(k)

                        td1 = td1 & Ele_k & wt
                        td1 = td1 & Ele_k & tt1
                        td1 = td1 & Ele_k & tt2
                        td1 = td1 & Ele_k & tt3
                        td1 = td1 & Ele_k & tt4
                        td1 = td1 & Ele_k & tt5
                        td1 = td1 & Ele_k & tt6
                        PrintLine(12, td1)
                    End If
                Next

            End With
        Next
        Finally
            FileClose(12)
        End Try

Ole_Cclose:

        ' Second file: Gir lines ("G_") followed by Cbe lines ("B_"), both through file number 12.
        i = 1
        If Len(Dir$(input_Sichiren_Data_path(i))) > 0 Then
            If FileLen(input_Sichiren_Data_path(i)) > 0 Then Kill(input_Sichiren_Data_path(i))
        End If
        If Len(Dir$(input_Sichiren_Temp_path(i))) > 0 Then
            If FileLen(input_Sichiren_Temp_path(i)) > 0 Then Kill(input_Sichiren_Temp_path(i))
        End If

        If Gir_Calc_sCount < 0 And Cbe_Calc_sCount < 0 Then GoTo Ole_gclose
        FileOpen(12, input_Sichiren_Data_path(i), OpenMode.Output)
        For j = 0 To Gir_Calc_sCount
            With Gir_Calc_sDb(j)
                ' Slots with a blank mark or with dm set (Gir_sy type "ﾀﾞﾐｰ" in Serch_sGir_BD) are
                ' skipped; G_ numbers still follow the array position.
                If Len(Trim$(.fug)) <= 0 Then Continue For
                If .dm Then Continue For

                Dim ty1, ty2 As String
                Dim zt1, zt2 As String

                ' ty1 and ty2 start at "なし", then take Gir_Ste_jnt(0)/(1) after Gir_Ele_Get, then
                ' the record's jnt_L/jnt_R; each later source wins when non-blank. zt1 and zt2 are
                ' the end marks found by Sort_Db_Position_Data.
                ty1 = "なし" : ty2 = "なし"
                zt1 = Trim$(.col_ld) : zt2 = Trim$(.col_rd)

                Call Gir_Ele_Get(.fug, "", "", False)

                If Len(Trim$(Gir_Ste_jnt(0))) > 0 Then ty1 = Trim$(Gir_Ste_jnt(0))
                If Len(Trim$(Gir_Ste_jnt(1))) > 0 Then ty2 = Trim$(Gir_Ste_jnt(1))
                If Len(Trim$(.jnt_L)) > 0 Then ty1 = Trim$(.jnt_L)
                If Len(Trim$(.jnt_R)) > 0 Then ty2 = Trim$(.jnt_R)

                Dim kz1, kz2 As String
                ' kz1 and kz2 default to Sgj_jnt_len and take jnl_L/jnl_R when given. An end whose
                ' ty is "なし" ends with both ty and kz empty.
                kz1 = Sgj_jnt_len : kz2 = Sgj_jnt_len
                If Len(Trim$(Gir_Calc_sDb(j).jnl_L)) > 0 Then kz1 = .jnl_L
                If Len(Trim$(Gir_Calc_sDb(j).jnl_R)) > 0 Then kz2 = .jnl_R
                If ty1 = "なし" Then ty1 = "" : kz1 = ""
                If ty2 = "なし" Then ty2 = "" : kz2 = ""

                Dim ts1, ts2 As String
                ' ts1 and ts2 come from Gir_Ste_sig unless sig_L/sig_R is given.
                ts1 = Trim$(Gir_Ste_sig(0)) : ts2 = Trim$(Gir_Ste_sig(1))
                If Len(Trim$(.sig_L)) > 0 Then ts1 = Trim$(.sig_L)
                If Len(Trim$(.sig_R)) > 0 Then ts2 = Trim$(.sig_R)
                ' pos rule, per the table below. Both ends with a ts and no ty gives "中央材のみ" and
                ' clears both kz. Otherwise, an i-end with a ts and no ty gives "中央材+ｉ端" and
                ' clears kz1; otherwise the same at the j-end gives "中央材+ｊ端". Example: ts1 set,
                ' ty1 empty, ts2 empty, ty2 set gives "中央材+ｉ端".
                Dim pos As String : pos = "中央材のみ"
                '0              1                2     
                'base      中央材のみ         全域     
                '             中央材+i端      ｉ端
                '                       中央材+j端      ｊ端 
                '                                   中央材+両端    両端
                If Len(Trim$(ts1)) > 0 And Len(Trim$(ty1)) <= 0 And Len(Trim$(ts2)) > 0 And Len(Trim$(ty2)) <= 0 Then
                    kz1 = "" : kz2 = ""
                    pos = "中央材のみ"

                ElseIf Len(Trim$(ts1)) > 0 And Len(Trim$(ty1)) <= 0 Then
                    kz1 = ""
                    pos = "中央材+ｉ端"
                ElseIf Len(Trim$(ts2)) > 0 And Len(Trim$(ty2)) <= 0 Then
                    kz2 = ""
                    pos = "中央材+ｊ端"
                End If

                ' Still "中央材のみ": each end mark is classified with Serch_sCol_sGir. A "梁" mark with
                ' a ty at that end clears that kz and sets the i or j variant, with the j end
                ' overriding the i end. Both ends "梁" with ty at both ends gives "中央材+両端". A "柱"
                ' or unknown mark changes nothing.
                If pos = "中央材のみ" Then
                    Dim w1 As String : w1 = ""
                    If Len(zt1) > 0 Then
                        Call Serch_sCol_sGir(zt1, w1)
                        If w1 = "柱" Or w1 = "" Then
                        ElseIf w1 = "梁" Then
                            If Len(Trim$(ty1)) > 0 Then
                                kz1 = "" : pos = "中央材+ｉ端"
                            End If
                        End If
                    End If
                    Dim w2 As String : w2 = ""
                    If Len(zt2) > 0 Then
                        Call Serch_sCol_sGir(zt2, w2)
                        If w2 = "柱" Or w2 = "" Then
                        ElseIf w2 = "梁" Then
                            If Len(Trim$(ty2)) > 0 Then
                                kz2 = "" : pos = "中央材+ｊ端"
                            End If
                        End If
                    End If
                    If w1 = "梁" And w2 = "梁" Then
                        If Len(Trim$(ty1)) > 0 And Len(Trim$(ty2)) > 0 Then
                            kz1 = "" : kz2 = "" : pos = "中央材+両端"
                        End If
                    End If
                End If

                ' A record with no ty and no ts at either end is not written.
                If Len(Trim$(ty1)) <= 0 And Len(Trim$(ty2)) <= 0 Then
                    If Len(Trim$(ts1)) <= 0 And Len(Trim$(ts2)) <= 0 Then
                        Continue For
                    End If
                End If

                ' td0 for these lines is "G_" plus the 1-based slot index and an Ele_k.
                td0 = "G_" & j + 1 & Ele_k

                td1 = td0 & "区分番号" & Ele_k & "G_" & j + 1
                td1 = td1 & Ele_k & .fug
                ' An X record lists the Y grid name before the X name, other records the X name
                ' first, followed by the direction in brackets.
                If .hou = "X" Then
                    td1 = td1 & Ele_k & .znm & " / " & .ynm & " / " & .xnm & " (" & .hou & "方向)"
                Else
                    td1 = td1 & Ele_k & .znm & " / " & .xnm & " / " & .ynm & " (" & .hou & "方向)"
                End If
                td1 = td1 & Ele_k & .znm & Ele_k & .znm
                td1 = td1 & Ele_k & "1"
                PrintLine(12, td1)

                td1 = td0 & "梁配置"
                td1 = td1 & Ele_k & "基本ｽﾊﾟﾝ直接入力"
                td1 = td1 & Ele_k & .hou
                td1 = td1 & Ele_k & pos

                ' A ro of exactly 90 or 270 adds "横使い"; any other value leaves the field empty.
                If .ro = 90 Or .ro = 270 Then
                    td1 = td1 & Ele_k & "横使い"
                Else
                    td1 = td1 & Ele_k
                End If

                td1 = td1 & Ele_k & .fug
                Dim tzs1, tzs2 As String
                tzs1 = "" : tzs2 = ""
                ' The ends are written as the coordinate along the direction with its axis letter,
                ' with dis between them. Example: an X record from ix 0 to jx 6000 at a single z
                ' writes "X 0", "6000", "X 6000".
                If .hou = "X" Then
                    tzs1 = "X " & CStr(.ix)
                    tzs2 = "X " & CStr(.jx)
                Else
                    tzs1 = "Y " & CStr(.iy)
                    tzs2 = "Y " & CStr(.jy)
                End If
                td1 = td1 & Ele_k & tzs1 & Ele_k & CStr(.dis) & Ele_k & tzs2

                PrintLine(12, td1)

                ' ty1, ty2, kz1, kz2 are taken after the pos rule, so a cleared kz prints as an
                ' empty field.
                td1 = td0 & "梁継手"
                td1 = td1 & Ele_k & ty1
                td1 = td1 & Ele_k & ty2
                td1 = td1 & Ele_k & kz1
                td1 = td1 & Ele_k & kz2
                ' Both reference fields are the fixed text "部材面から"; jnt_C and jnt_Cn follow
                ' unchanged.
                td1 = td1 & Ele_k & "部材面から"
                td1 = td1 & Ele_k & "部材面から"

                td1 = td1 & Ele_k & .jnt_C
                td1 = td1 & Ele_k & .jnt_Cn
                PrintLine(12, td1)

                td1 = td0 & "梁部材長"
                td1 = td1 & Ele_k & kz1
                td1 = td1 & Ele_k & CStr(.dis)
                td1 = td1 & Ele_k & kz2
                PrintLine(12, td1)

                ' An end gets "裏ｽﾁﾌﾅ拾わない" when Sort_Db_Position_Data found a same-direction Gir
                ' record there (gfu_L/gfu_R), otherwise "裏ｽﾁﾌﾅ拾う".
                Dim ty1f, ty2f As String
                ty1f = "裏ｽﾁﾌﾅ拾う"
                ty2f = "裏ｽﾁﾌﾅ拾う"
                If Len(Trim$(.gfu_L)) > 0 Then ty1f = "裏ｽﾁﾌﾅ拾わない"
                If Len(Trim$(.gfu_R)) > 0 Then ty2f = "裏ｽﾁﾌﾅ拾わない"
                td1 = td0 & "梁仕口"
                td1 = td1 & Ele_k & ts1
                td1 = td1 & Ele_k & ts2
                td1 = td1 & Ele_k & ty1f
                td1 = td1 & Ele_k & ty2f
                PrintLine(12, td1)

                ' End-member line: the i-end mark, col_ly and col_lr, then the same for the j-end.
                ' An end found through Serch_Gir_Cross has no col_lr, which prints as empty.
                td1 = td0 & "支点配置"
                td1 = td1 & Ele_k & .col_ld
                td1 = td1 & Ele_k & .col_ly
                td1 = td1 & Ele_k & .col_lr
                td1 = td1 & Ele_k & .col_rd
                td1 = td1 & Ele_k & .col_ry
                td1 = td1 & Ele_k & .col_rr
                PrintLine(12, td1)

                Dim tyo As String
                Dim tyo_hyo As String
                Dim taik, taip, taipn As String
                Dim tytp, tttp As String

                Dim kfk As String
                ' kfk rule below: InStr on a blank hyo returns 0, so the first condition reduces
                ' to hyo being non-blank. That case copies hyo and hyo_pos, with tytp "なし". A
                ' blank hyo uses Sgj_hyo_jy1 and Sgj_hyo_jy2 only when Sgj_hyo_jy1 contains "防錆".
                kfk = ""
                tyo = ""
                tyo_hyo = ""
                taik = ""
                taip = ""
                taipn = ""
                tytp = ""
                tttp = ""

                'kfk
                '塗装・防錆、　　めっき、　　なし
                If Len(Trim$(.hyo)) > 0 Or InStr(1, .hyo, "防錆") Then
                    kfk = .hyo : tyo_hyo = .hyo_pos
                    tytp = "なし"
                ElseIf Len(Trim$(.hyo)) <= 0 Then
                    If InStr(1, Sgj_hyo_jy1, "防錆") <> 0 Then
                        kfk = Sgj_hyo_jy1 : tyo_hyo = Sgj_hyo_jy2
                        tytp = "なし"
                    End If
                End If

                ' hyo containing "めっき" then replaces kfk with "なし" and moves hyo to tytp; hyo
                ' containing "なし" only sets tytp.
                If InStr(1, .hyo, "めっき") <> 0 Then
                    kfk = "なし" : tyo_hyo = ""
                    tytp = .hyo
                ElseIf InStr(1, .hyo, "なし") <> 0 Then
                    tytp = "なし"
                End If

                ' taik, taipn and tyo start from Get_S_Taika_Condition for "梁" with the znm name.
                ' tai containing "耐火" replaces taik, and tai containing "なし" clears taik and
                ' taipn. A given tai_pos then replaces taipn while taik is non-blank.
                Call Get_S_Taika_Condition("梁", .znm, taik, taip, taipn, tyo)

                '柱の条件で無くて、部材個別で耐火指定あり
                If InStr(1, .tai, "耐火") <> 0 Then
                    taik = .tai
                ElseIf InStr(1, .tai, "なし") <> 0 Then
                    taik = ""
                    taipn = ""
                End If
                '柱の条件で無くて、部材個別で耐火位置指定あり
                If Len(Trim$(taik)) > 0 Then
                    If Len(Trim$(.tai_pos)) > 0 Then
                        taipn = .tai_pos
                    End If
                End If

                ' tttp takes tai_ten only when it contains "耐火"; otherwise it stays empty.
                If InStr(1, .tai_ten, "耐火") <> 0 Then
                    tttp = .tai_ten
                ElseIf InStr(1, .tai, "なし") <> 0 Then
                    tttp = ""
                End If

                ' Two empty fields, the L and R groups of Fu, Fd and wb, then kfk, tyo_hyo, taik,
                ' taipn, tyo, tttp and tytp.
                td1 = td0 & "オプション"
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k & .Fu_L
                td1 = td1 & Ele_k & .Fd_L
                td1 = td1 & Ele_k & .wb_L
                td1 = td1 & Ele_k & .Fu_R
                td1 = td1 & Ele_k & .Fd_R
                td1 = td1 & Ele_k & .wb_R
                td1 = td1 & Ele_k & kfk
                td1 = td1 & Ele_k & tyo_hyo
                td1 = td1 & Ele_k & taik
                td1 = td1 & Ele_k & taipn
                td1 = td1 & Ele_k & tyo
                td1 = td1 & Ele_k & tttp
                td1 = td1 & Ele_k & tytp
                PrintLine(12, td1)

            End With
        Next

        ' Cbe records come from the Flo expansion in Sort_Db_Position_Data; B_ numbers follow
        ' their array position.
        If Cbe_Calc_sCount < 0 Then GoTo Ole_gclose
        For j = 0 To Cbe_Calc_sCount
            With Cbe_Calc_sDb(j)
                If Len(Trim$(.fug)) <= 0 Then Continue For

                td0 = "B_" & j + 1 & Ele_k

                td1 = td0 & "区分番号" & Ele_k & "B_" & j + 1
                td1 = td1 & Ele_k & .fug
                ' The location adds the Flo mark, the mark, the direction, and the i-end plan
                ' coordinates rounded with Math.Round, which rounds halves to even: 2500.5 becomes
                ' 2500.
                td1 = td1 & Ele_k & .znm & " / " & .ynm & " / " & .xnm & "   床組符号 " & .flo & "   梁符号 " & .fug & "   (" & .hou & "方向)" _
                    & "   X座標 " & CStr(Math.Round(.ix, 0)) & " Y座標 " & CStr(Math.Round(.iy, 0))
                td1 = td1 & Ele_k & .znm & Ele_k & .znm
                td1 = td1 & Ele_k & "1"
                PrintLine(12, td1)

                Dim ty1, ty2 As String

                ty1 = "" : ty2 = ""
                ' ty1 and ty2 come from Gir_Ste_jnt after Gir_Ele_Get, replaced by jnt_L/jnt_R
                ' when given. There is no "なし" default here, so blank stays blank.
                Call Gir_Ele_Get(.fug, "", "", False)
                ty1 = Trim$(Gir_Ste_jnt(0))
                ty2 = Trim$(Gir_Ste_jnt(1))
                If Len(Trim$(.jnt_L)) > 0 Then ty1 = Trim$(.jnt_L)
                If Len(Trim$(.jnt_R)) > 0 Then ty2 = Trim$(.jnt_R)

                Dim kz1, kz2 As String
                kz1 = Sgj_jnt_len
                kz2 = Sgj_jnt_len
                If Len(Trim$(.jnl_L)) > 0 Then kz1 = .jnl_L
                If Len(Trim$(.jnl_R)) > 0 Then kz2 = .jnl_R

                If ty1 = "なし" Then ty1 = "" : kz1 = ""
                If ty2 = "なし" Then ty2 = "" : kz1 = ""

                Dim ts1, ts2 As String
                ' ts1 and ts2 come from Gir_Ste_sig unless sig_fu_i/sig_fu_j was set from the Flo
                ' line.
                ts1 = Trim$(Gir_Ste_sig(0))
                ts2 = Trim$(Gir_Ste_sig(1))
                If Len(Trim$(.sig_fu_i)) > 0 Then ts1 = Trim$(.sig_fu_i)
                If Len(Trim$(.sig_fu_j)) > 0 Then ts2 = Trim$(.sig_fu_j)
                ' With "剛接" and a ty at that end, kz gains half the crossing bb found by
                ' Serch_Cbe_kansyou. Example: kz1 "500" and crs_bb_i 200 give 600.
                If ts1 = "剛接" Then
                    If Len(Trim$(ty1)) > 0 Then
                        kz1 = Val(kz1) + (.crs_bb_i / 2)
                    End If
                End If
                If ts2 = "剛接" Then
                    If Len(Trim$(ty2)) > 0 Then
                        kz2 = Val(kz2) + (.crs_bb_j / 2)
                    End If
                End If

                Dim pos As String : pos = "中央材のみ"
                pos = "全域"
                ' pos is "全域" and both kz are set to 0 for every Cbe record, so the joint and
                ' length lines below write 0 at both ends.
                kz1 = 0 : kz2 = 0
                td1 = td0 & "梁配置"
                td1 = td1 & Ele_k & "基本ｽﾊﾟﾝ直接入力"
                td1 = td1 & Ele_k & .hou
                td1 = td1 & Ele_k & pos
                td1 = td1 & Ele_k

                td1 = td1 & Ele_k & .fug
                Dim tzs1, tzs2 As String
                tzs1 = "" : tzs2 = ""
                If .hou = "X" Then
                    tzs1 = "X " & CStr(.ix)
                    tzs2 = "X " & CStr(.jx)
                Else
                    tzs1 = "Y " & CStr(.iy)
                    tzs2 = "Y " & CStr(.jy)
                End If
                Dim dis As Double
                ' Length is the plan distance between the ends, scaled by the floor slope factor
                ' when that is non-zero. Example: 6000 * 1.0541 ≈ 6324.6.
                Call Calc_3DB_point_Dist(.ix, .iy, .iz, .jx, .jy, .iz, dis)
                If .slope <> 0 Then dis *= .slope
                td1 = td1 & Ele_k & tzs1 & Ele_k & CStr(dis) & Ele_k & tzs2
                PrintLine(12, td1)

                td1 = td0 & "梁継手"
                td1 = td1 & Ele_k & ty1
                td1 = td1 & Ele_k & ty2
                td1 = td1 & Ele_k & kz1
                td1 = td1 & Ele_k & kz2
                td1 = td1 & Ele_k & "部材面から"
                td1 = td1 & Ele_k & "部材面から"
                PrintLine(12, td1)

                td1 = td0 & "梁部材長"
                td1 = td1 & Ele_k & kz1
                td1 = td1 & Ele_k & CStr(dis)
                td1 = td1 & Ele_k & kz2
                PrintLine(12, td1)

                Dim ty1f, ty2f As String
                ty1f = "裏ｽﾁﾌﾅ拾う"
                ty2f = "裏ｽﾁﾌﾅ拾う"
                ' The flags use ren_fu_i/ren_fu_j, which are either given on the Flo line or found
                ' by the band search at the end of Sort_Db_Position_Data.
                If Len(Trim$(.ren_fu_i)) > 0 Then ty1f = "裏ｽﾁﾌﾅ拾わない"
                If Len(Trim$(.ren_fu_j)) > 0 Then ty2f = "裏ｽﾁﾌﾅ拾わない"
                td1 = td0 & "梁仕口"
                td1 = td1 & Ele_k & ts1
                td1 = td1 & Ele_k & ts2
                td1 = td1 & Ele_k & ty1f
                td1 = td1 & Ele_k & ty2f
                PrintLine(12, td1)

                ' End-member line: the crossing marks from Serch_Cbe_kansyou, emptied at an end
                ' that has a ty; the other four fields stay empty.
                Dim z1, z2 As String
                z1 = .crs_fu_i
                z2 = .crs_fu_j
                If Len(Trim$(ty1)) > 0 Then z1 = ""
                If Len(Trim$(ty2)) > 0 Then z2 = ""
                td1 = td0 & "支点配置"
                td1 = td1 & Ele_k & z1
                td1 = td1 & Ele_k & ""
                td1 = td1 & Ele_k & ""
                td1 = td1 & Ele_k & z2
                td1 = td1 & Ele_k & ""
                td1 = td1 & Ele_k & ""
                PrintLine(12, td1)

                Dim tyo As String
                Dim tyo_hyo As String
                Dim taik, taip, taipn As String
                Dim tytp, tttp As String

                Dim kfk As String
                kfk = ""
                tyo = ""
                tyo_hyo = ""
                taik = ""
                taip = ""
                taipn = ""
                tytp = ""
                tttp = ""

                'kfk
                '塗装・防錆、　　めっき、　　なし
                If Len(Trim$(.hyo)) > 0 Or InStr(1, .hyo, "防錆") Then
                    kfk = .hyo : tyo_hyo = .hyo_pos
                    tytp = "なし"
                ElseIf Len(Trim$(.hyo)) <= 0 Then
                    If InStr(1, Sgj_hyo_jy1, "防錆") <> 0 Then
                        kfk = Sgj_hyo_jy1 : tyo_hyo = Sgj_hyo_jy2
                        tytp = "なし"
                    End If
                End If

                If InStr(1, .hyo, "めっき") <> 0 Then
                    kfk = "なし" : tyo_hyo = ""
                    tytp = .hyo
                ElseIf InStr(1, .hyo, "なし") <> 0 Then
                    tytp = "なし"
                End If

                ' The kfk and tytp rules above match the G_ lines, but the tai rules differ. Here
                ' tai containing "なし" sets taik to "なし" instead of clearing it, and tttp takes any
                ' non-blank tai_ten.
                Call Get_S_Taika_Condition("梁", .znm, taik, taip, taipn, tyo)

                '柱の条件で無くて、部材個別で耐火指定あり
                If InStr(1, .tai, "耐火") <> 0 Then
                    taik = .tai
                ElseIf InStr(1, .tai, "なし") <> 0 Then
                    taik = "なし"
                    taipn = ""
                End If
                '柱の条件で無くて、部材個別で耐火位置指定あり
                If Len(Trim$(taik)) > 0 Then
                    If Len(Trim$(.tai_pos)) > 0 Then
                        taipn = .tai_pos
                    End If
                End If

                If Len(Trim$(.tai_ten)) > 0 Then
                    tttp = .tai_ten
                End If

                ' Eight empty fields, matching the two blanks and six Fu/Fd/wb fields of the G_
                ' line, then the same seven values.
                td1 = td0 & "オプション"
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k
                td1 = td1 & Ele_k & kfk
                td1 = td1 & Ele_k & tyo_hyo
                td1 = td1 & Ele_k & taik
                td1 = td1 & Ele_k & taipn
                td1 = td1 & Ele_k & tyo
                td1 = td1 & Ele_k & tttp
                td1 = td1 & Ele_k & tytp
                PrintLine(12, td1)

            End With
        Next
        ' Closes the Gir/Cbe file after both loops.
        FileClose(12)

Ole_gclose:

    End Sub

    ''' <summary>
    ''' Builds the working arrays and their links in a fixed order. Col, Gir and Flo placement comes
    ''' first. Col and Gir end links come next, since each reads both arrays. The Flo edge lookups
    ''' read Gir_Calc_sDb. Cbe records are created per Flo record and finally linked to each other.
    ''' </summary>
    Private Sub Sort_Db_Position_Data()
        Call Set_Calc_Db_Position_Col()
        Call Set_Calc_Db_Position_Gir()
        Call Set_Calc_Db_Position_Flo()

        Dim i, j, k As Integer
        Dim wfg As Boolean

        ' Col i-end link: a Col record whose j-end equals this i-end gives ds "柱" and its mark.
        ' Otherwise, the first Gir record through this i-end at that z (Serch_Col_Gir) gives ds
        ' "梁", its mark, and its lv in dv. Matches use exact coordinate equality.
        For i = 0 To Col_Calc_sCount
            With Col_Calc_sDb(i)
                wfg = False
                If wfg = False Then
                    For j = 0 To Col_Calc_sCount
                        If .ix = Col_Calc_sDb(j).jx And .iy = Col_Calc_sDb(j).jy And .iz = Col_Calc_sDb(j).jz Then
                            .ds = "柱" : .df = Col_Calc_sDb(j).fug : wfg = True
                            Exit For
                        End If
                    Next
                End If

                If wfg = False Then
                    Dim wf As Integer
                    wf = -1
                    Call Serch_Col_Gir(.ix, .iy, .iz, wf)
                    If wf >= 0 Then
                        .ds = "梁" : .df = Gir_Calc_sDb(wf).fug : .dv = Gir_Calc_sDb(wf).lv
                    End If
                End If

                ' Col j-end link: a Col record whose i-end equals this j-end gives us "柱" and its
                ' mark.
                For j = 0 To Col_Calc_sCount
                    If .jx = Col_Calc_sDb(j).ix And .jy = Col_Calc_sDb(j).iy And .jz = Col_Calc_sDb(j).iz Then
                        .us = "柱" : .uf = Col_Calc_sDb(j).fug
                        Exit For
                    End If
                Next
            End With
        Next

        ' The member at a Gir i-end is, in order of preference: a Col record whose j-end equals
        ' it, a Col record whose i-end equals it, or an other-direction Gir record through the
        ' point (Serch_Gir_Cross). col_ly is "C" plus the Col lx for direction X, else its ly;
        ' col_lr is its ro as text.
        For i = 0 To Gir_Calc_sCount
            With Gir_Calc_sDb(i)
                Dim gfg, rfg As Boolean
                wfg = False
                gfg = False : rfg = False
                For j = 0 To Col_Calc_sCount
                    With Col_Calc_sDb(j)
                        If .jx = Gir_Calc_sDb(i).ix And .jy = Gir_Calc_sDb(i).iy And .jz = Gir_Calc_sDb(i).iz Then
                            Gir_Calc_sDb(i).col_ld = .fug
                            If Gir_Calc_sDb(i).hou = "X" Then
                                Gir_Calc_sDb(i).col_ly = "C" & CStr(.lx)
                            Else
                                Gir_Calc_sDb(i).col_ly = "C" & CStr(.ly)
                            End If
                            Gir_Calc_sDb(i).col_lr = CStr(.ro)
                            wfg = True

                            Exit For
                        End If
                    End With
                Next
                If wfg = False Then
                    For j = 0 To Col_Calc_sCount
                        With Col_Calc_sDb(j)
                            If .ix = Gir_Calc_sDb(i).ix And .iy = Gir_Calc_sDb(i).iy And .iz = Gir_Calc_sDb(i).iz Then
                                Gir_Calc_sDb(i).col_ld = .fug
                                If Gir_Calc_sDb(i).hou = "X" Then
                                    Gir_Calc_sDb(i).col_ly = "C" & CStr(.lx)
                                Else
                                    Gir_Calc_sDb(i).col_ly = "C" & CStr(.ly)
                                End If
                                Gir_Calc_sDb(i).col_lr = CStr(.ro)
                                wfg = True
                                Exit For
                            End If
                        End With
                    Next
                End If

                ' Only an end found through Serch_Gir_Cross sets gfg, which enables the
                ' same-direction search below.
                If wfg = False Then
                    Call Serch_Gir_Cross(i, "L", Gir_Calc_sDb(i).col_ld, Gir_Calc_sDb(i).col_ly)

                    If Len(Trim$(Gir_Calc_sDb(i).col_ld)) > 0 Then
                        gfg = True
                    End If
                End If

                ' j-end: the same three steps, filling col_rd, col_ry, col_rr and rfg.
                wfg = False
                For j = 0 To Col_Calc_sCount
                    With Col_Calc_sDb(j)
                        If .jx = Gir_Calc_sDb(i).jx And .jy = Gir_Calc_sDb(i).jy And .jz = Gir_Calc_sDb(i).jz Then
                            Gir_Calc_sDb(i).col_rd = .fug
                            If Gir_Calc_sDb(i).hou = "X" Then
                                Gir_Calc_sDb(i).col_ry = "C" & CStr(.lx)
                            Else
                                Gir_Calc_sDb(i).col_ry = "C" & CStr(.ly)
                            End If
                            Gir_Calc_sDb(i).col_rr = CStr(.ro)
                            wfg = True
                            Exit For
                        End If
                    End With
                Next
                If wfg = False Then
                    For j = 0 To Col_Calc_sCount
                        With Col_Calc_sDb(j)
                            If .ix = Gir_Calc_sDb(i).jx And .iy = Gir_Calc_sDb(i).jy And .iz = Gir_Calc_sDb(i).jz Then
                                Gir_Calc_sDb(i).col_rd = .fug
                                If Gir_Calc_sDb(i).hou = "X" Then
                                    Gir_Calc_sDb(i).col_ry = "C" & CStr(.lx)
                                Else
                                    Gir_Calc_sDb(i).col_ry = "C" & CStr(.ly)
                                End If
                                Gir_Calc_sDb(i).col_rr = CStr(.ro)
                                wfg = True
                                Exit For
                            End If
                        End With
                    Next
                End If

                If wfg = False Then
                    Call Serch_Gir_Cross(i, "R", Gir_Calc_sDb(i).col_rd, Gir_Calc_sDb(i).col_ry)
                    If Len(Trim$(Gir_Calc_sDb(i).col_rd)) > 0 Then
                        rfg = True
                    End If
                End If

                ' The search looks for another Gir record with dm False and the same direction,
                ' whose j-end (or, failing that, whose i-end) coincides with this i-end. Its mark
                ' goes to gfu_L, which switches the G_ flag for that end.
                If gfg = True Then
                    wfg = False
                    With Gir_Calc_sDb(i)
                        For j = 0 To Gir_Calc_sCount
                            If i <> j And Gir_Calc_sDb(j).dm = False Then
                                If .ix = Gir_Calc_sDb(j).jx And .iy = Gir_Calc_sDb(j).jy And .iz = Gir_Calc_sDb(j).jz And .hou = Gir_Calc_sDb(j).hou Then
                                    .gfu_L = Gir_Calc_sDb(j).fug
                                    wfg = True
                                    Exit For
                                End If
                            End If
                        Next

                        If wfg = False Then
                            For j = 0 To Gir_Calc_sCount
                                If i <> j And Gir_Calc_sDb(j).dm = False Then
                                    If .ix = Gir_Calc_sDb(j).ix And .iy = Gir_Calc_sDb(j).iy And .iz = Gir_Calc_sDb(j).iz And .hou = Gir_Calc_sDb(j).hou Then
                                        .gfu_L = Gir_Calc_sDb(j).fug
                                        wfg = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    End With
                End If

                ' Same search at the j-end: a same-direction record whose j-end, else i-end,
                ' coincides with this j-end fills gfu_R.
                If rfg = True Then
                    wfg = False
                    With Gir_Calc_sDb(i)
                        For j = 0 To Gir_Calc_sCount
                            If i <> j And Gir_Calc_sDb(j).dm = False Then
                                If .jx = Gir_Calc_sDb(j).jx And .jy = Gir_Calc_sDb(j).jy And .jz = Gir_Calc_sDb(j).jz And .hou = Gir_Calc_sDb(j).hou Then
                                    .gfu_R = Gir_Calc_sDb(j).fug
                                    wfg = True
                                    Exit For
                                End If
                            End If
                        Next

                        If wfg = False Then
                            For j = 0 To Gir_Calc_sCount
                                If i <> j And Gir_Calc_sDb(j).dm = False Then
                                    If .jx = Gir_Calc_sDb(j).ix And .jy = Gir_Calc_sDb(j).iy And .jz = Gir_Calc_sDb(j).iz And .hou = Gir_Calc_sDb(j).hou Then
                                        .gfu_R = Gir_Calc_sDb(j).fug
                                        wfg = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    End With
                End If

                ' dis is the 3D end-to-end distance printed on the G_ lines. Example: (0,0,3000)
                ' to (6000,0,3000) gives 6000.
                Call Calc_3DB_point_Dist(.ix, .iy, .iz, .jx, .jy, .jz, .dis)
            End With
        Next

        ' The first Flo pass only sizes Cbe_Calc_sDb. It covers each Flo record with Flo_S_Flg set
        ' after Flo_Ele_Get. Each line with a mark and two range fields longer than one character
        ' adds one slot per index between the numbers after their first character.
        For i = 0 To Flo_Calc_sCount
            With Flo_Calc_sDb(i)
                Call Flo_Ele_Get(.fug)

                If Flo_S_Flg = False Then Continue For

                For k = 0 To Flo_Cbe_n
                    If Len(Trim$(Flo_Cbe_fu(k))) > 0 And Len(Trim$(Flo_Cbe_fr1(k))) > 1 And Len(Trim$(Flo_Cbe_fr2(k))) > 1 Then

                        Dim jix, jiy As Integer
                        ' Example: "X2" and "X4" give 2 and 4 and add three slots; "X4" and "X2"
                        ' are swapped and also add three.
                        jix = Val(Mid$(Flo_Cbe_fr1(k), 2))
                        jiy = Val(Mid$(Flo_Cbe_fr2(k), 2))
                        If jix > jiy Then
                            Dim gi As Integer
                            gi = jix
                            jix = jiy
                            jiy = gi
                        End If

                        For l As Integer = jix To jiy
                            Cbe_Calc_sCount = Cbe_Calc_sCount + 1
                        Next

                    End If
                Next
            End With
        Next
        ' Raised to 0 so ReDim always creates at least one slot.
        If Cbe_Calc_sCount < 0 Then Cbe_Calc_sCount = 0
        ReDim Cbe_Calc_sDb(Cbe_Calc_sCount)

        ' ncnt is the next free Cbe slot across all Flo records. bucst_cnt keeps where the current
        ' record's Cbe entries begin, so the crossing search at its end walks the same entries.
        Dim ncnt, zcnt As Integer
        ncnt = 0 : zcnt = 0
        For i = 0 To Flo_Calc_sCount
            With Flo_Calc_sDb(i)
                Dim bucst_cnt As Integer
                bucst_cnt = ncnt
                Dim fi As String = ""
                Dim fj As String = ""
                Dim qi As String = ""
                Dim qj As String = ""
                Dim fv_ix As Double = 0
                Dim fv_jx As Double = 0
                Dim qv_iy As Double = 0
                Dim qv_jy As Double = 0
                Dim fix As Double = 0
                Dim fjx As Double = 0
                Dim qiy As Double = 0
                Dim qjy As Double = 0
                ' Edge Gir records are those with znm equal to this kai. fi is an X record
                ' starting at corner 1, else one ending at corner 2; fj starts at corner 4, else
                ' ends at corner 3. Each takes the bb and lx of the last match. The fallback runs
                ' only while the bb found is still 0 or less.
                For k = 0 To Gir_Calc_sCount
                    If .kai = Gir_Calc_sDb(k).znm Then
                        If Flo_Calc_sDb(i).x1 = Gir_Calc_sDb(k).ix And Flo_Calc_sDb(i).y1 = Gir_Calc_sDb(k).iy And Gir_Calc_sDb(k).hou = "X" Then
                            fi = Gir_Calc_sDb(k).fug : fv_ix = Gir_Calc_sDb(k).bb : fix = Gir_Calc_sDb(k).lx
                        End If
                    End If
                Next
                If fv_ix <= 0 Then
                    For k = 0 To Gir_Calc_sCount
                        If .kai = Gir_Calc_sDb(k).znm Then
                            If .x2 = Gir_Calc_sDb(k).jx And .y2 = Gir_Calc_sDb(k).jy And Gir_Calc_sDb(k).hou = "X" Then
                                fi = Gir_Calc_sDb(k).fug : fv_ix = Gir_Calc_sDb(k).bb : fix = Gir_Calc_sDb(k).lx
                            End If
                        End If
                    Next
                End If
                For k = 0 To Gir_Calc_sCount
                    If .kai = Gir_Calc_sDb(k).znm Then
                        If .x4 = Gir_Calc_sDb(k).ix And .y4 = Gir_Calc_sDb(k).iy And Gir_Calc_sDb(k).hou = "X" Then
                            fj = Gir_Calc_sDb(k).fug : fv_jx = Gir_Calc_sDb(k).bb : fjx = Gir_Calc_sDb(k).lx
                        End If
                    End If
                Next
                If fv_jx <= 0 Then
                    For k = 0 To Gir_Calc_sCount
                        If .kai = Gir_Calc_sDb(k).znm Then
                            If .x3 = Gir_Calc_sDb(k).jx And .y3 = Gir_Calc_sDb(k).jy And Gir_Calc_sDb(k).hou = "X" Then
                                fj = Gir_Calc_sDb(k).fug : fv_jx = Gir_Calc_sDb(k).bb : fjx = Gir_Calc_sDb(k).lx
                            End If
                        End If
                    Next
                End If
                ' qi is a Y record starting at corner 1, else one ending at corner 4; qj starts at
                ' corner 2, else ends at corner 3.
                For k = 0 To Gir_Calc_sCount
                    If .kai = Gir_Calc_sDb(k).znm Then
                        If .x1 = Gir_Calc_sDb(k).ix And .y1 = Gir_Calc_sDb(k).iy And Gir_Calc_sDb(k).hou = "Y" Then
                            qi = Gir_Calc_sDb(k).fug : qv_iy = Gir_Calc_sDb(k).bb : qiy = Gir_Calc_sDb(k).lx
                        End If
                    End If
                Next
                If qv_iy <= 0 Then
                    For k = 0 To Gir_Calc_sCount
                        If .kai = Gir_Calc_sDb(k).znm Then
                            If .x4 = Gir_Calc_sDb(k).jx And .y4 = Gir_Calc_sDb(k).jy And Gir_Calc_sDb(k).hou = "Y" Then
                                qi = Gir_Calc_sDb(k).fug : qv_iy = Gir_Calc_sDb(k).bb : qiy = Gir_Calc_sDb(k).lx
                            End If
                        End If
                    Next
                End If
                For k = 0 To Gir_Calc_sCount
                    If .kai = Gir_Calc_sDb(k).znm Then
                        If .x2 = Gir_Calc_sDb(k).ix And .y2 = Gir_Calc_sDb(k).iy And Gir_Calc_sDb(k).hou = "Y" Then
                            qj = Gir_Calc_sDb(k).fug : qv_jy = Gir_Calc_sDb(k).bb : qjy = Gir_Calc_sDb(k).lx
                        End If
                    End If
                Next
                If qv_jy <= 0 Then
                    For k = 0 To Gir_Calc_sCount
                        If .kai = Gir_Calc_sDb(k).znm Then
                            If .x3 = Gir_Calc_sDb(k).jx And .y3 = Gir_Calc_sDb(k).jy And Gir_Calc_sDb(k).hou = "Y" Then
                                qj = Gir_Calc_sDb(k).fug : qv_jy = Gir_Calc_sDb(k).bb : qjy = Gir_Calc_sDb(k).lx
                            End If
                        End If
                    Next
                End If
                ' jx1 and jx2 average the x of the corners on each Y edge and add that edge's lx;
                ' jy1 and jy2 do the same for y with the X edges. Example: x1 = x4 = 0 and qiy 100
                ' give jx1 = 100.
                Flo_Calc_sDb(i).jx1 = (.x1 + qiy + (.x4 + qiy)) / 2
                Flo_Calc_sDb(i).jx2 = (.x2 + qjy + (.x3 + qjy)) / 2
                Flo_Calc_sDb(i).jy1 = (.y1 + fix + (.y2 + fix)) / 2
                Flo_Calc_sDb(i).jy2 = (.y4 + fjx + (.y3 + fjx)) / 2
                ' wx is the mean length of the two X edges, adjusted by the lx difference and
                ' reduced by half of each Y edge's bb; wy works the same way. Example: edges of
                ' 6000, no lx, and bb 200 and 200 give wx = 6000 - 200 = 5800.
                Dim wfu As Double = (Math.Abs(.x2 - .x1) + Math.Abs(.x3 - .x4)) / 2
                Dim wqu As Double = (Math.Abs(.y4 - .y1) + Math.Abs(.y3 - .y2)) / 2
                Flo_Calc_sDb(i).wx = wfu + (qjy - qiy) - (qv_iy / 2 + qv_jy / 2)
                Flo_Calc_sDb(i).wy = wqu + (fjx - fix) - (fv_ix / 2 + fv_jx / 2)

                ' Flo_Ele_Get is called again for this mark before the shared Flo_ values are
                ' read, because the first pass called it for every record in turn. Records without
                ' Flo_S_Flg, or with a division count of 0 or less, get no lines, though their
                ' jx1..wy values are already set.
                Call Flo_Ele_Get(.fug)
                If Flo_S_Flg = False Then Continue For
                If Flo_Bun_x <= 0 Or Flo_Bun_y <= 0 Then Continue For

                ' ipx and ipy hold the local grid lines, Flo_Bun_x + 1 and Flo_Bun_y + 1 entries.
                Dim ipx(Flo_Bun_x) As Double  '通り芯を指定する場合に使用
                Dim ipy(Flo_Bun_y) As Double  '通り芯を指定する場合に使用
                Dim slx As Double   '空山 基準長さX
                Dim sly As Double   '空山 基準長さY

                slx = Math.Abs(Flo_Calc_sDb(i).jx2 - Flo_Calc_sDb(i).jx1)
                sly = Math.Abs(Flo_Calc_sDb(i).jy2 - Flo_Calc_sDb(i).jy1)

                ' Local grid along X: with no spacing in Flo_Kyo_x(0), the span from jx1 to jx2 is
                ' split into Flo_Bun_x equal parts. Example: jx1 100, jx2 6100 and Flo_Bun_x 3
                ' give 100, 2100, 4100, 6100.
                If Val(Flo_Kyo_x(0)) <= 0 Then
                    ipx(0) = Flo_Calc_sDb(i).jx1
                    For j = 1 To Flo_Bun_x
                        ipx(j) = ipx(j - 1) + slx / Flo_Bun_x
                    Next j
                Else
                    ' With spacings, inner lines accumulate from corner x1. Entry 0 is then reset
                    ' to jx1, and the last entry is set to jx2 through j, which the finished For
                    ' loop leaves at Flo_Bun_x. Example: x1 0, spacings 2000 and 2000, Flo_Bun_x 3
                    ' give jx1, 2000, 4000, jx2.
                    ipx(0) = Flo_Calc_sDb(i).x1
                    For j = 1 To Flo_Bun_x - 1
                        ipx(j) = ipx(j - 1) + Val(Flo_Kyo_x(j - 1))
                    Next
                    ipx(0) = Flo_Calc_sDb(i).jx1
                    ipx(j) = Flo_Calc_sDb(i).jx2
                End If
                ' Y follows the same two rules with Flo_Kyo_y, y1, jy1 and jy2.
                If Val(Flo_Kyo_y(0)) <= 0 Then
                    ipy(0) = Flo_Calc_sDb(i).jy1
                    For j = 1 To Flo_Bun_y
                        ipy(j) = ipy(j - 1) + sly / Flo_Bun_y
                    Next
                Else
                    ipy(0) = Flo_Calc_sDb(i).y1
                    For j = 1 To Flo_Bun_y - 1
                        ipy(j) = ipy(j - 1) + Val(Flo_Kyo_y(j - 1))
                    Next
                    ipy(0) = Flo_Calc_sDb(i).jy1
                    ipy(j) = Flo_Calc_sDb(i).jy2
                End If

                Flo_Local_bun_x = Flo_Bun_x
                Flo_Local_bun_y = Flo_Bun_y
                ReDim Flo_Local_x(Flo_Local_bun_x)
                ReDim Flo_Local_y(Flo_Local_bun_y)

                ' Room for every segment of the local grid: Flo_Bun_x*(Flo_Bun_y+1) +
                ' Flo_Bun_y*(Flo_Bun_x+1). Example: 2 by 3 divisions give 8 + 9 = 17, so the
                ' arrays run 0 to 17.
                Local_cbe_n = Flo_Bun_x * (Flo_Bun_y + 1) + Flo_Bun_y * (Flo_Bun_x + 1)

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

                ' Slots 0 to 3 are the outer lines. The X lines sit at ipy(0) and ipy(Flo_Bun_y)
                ' with the fi and fj bb; the Y lines sit at ipx(0) and ipx(Flo_Bun_x) with the qi
                ' and qj bb. They serve only as crossing candidates and get no Cbe record.
                Dim m1 As Integer = 0   '両端をX方向、梁幅そのもの．
                Local_Cbe_fu(m1) = fi : Local_Cbe_ho(m1) = "X"
                Local_Cbe_bb(m1) = fv_ix
                Local_Cbe_ix(m1) = ipx(0) : Local_Cbe_iy(m1) = ipy(0)
                Local_Cbe_jx(m1) = ipx(Flo_Bun_x) : Local_Cbe_jy(m1) = ipy(0)

                m1 = m1 + 1
                Local_Cbe_fu(m1) = fj : Local_Cbe_ho(m1) = "X"
                Local_Cbe_bb(m1) = fv_jx
                Local_Cbe_ix(m1) = ipx(0) : Local_Cbe_iy(m1) = ipy(Flo_Bun_y)
                Local_Cbe_jx(m1) = ipx(Flo_Bun_x) : Local_Cbe_jy(m1) = ipy(Flo_Bun_y)

                m1 = m1 + 1
                Local_Cbe_fu(m1) = qi : Local_Cbe_ho(m1) = "Y"
                Local_Cbe_bb(m1) = qv_iy
                Local_Cbe_ix(m1) = ipx(0) : Local_Cbe_iy(m1) = ipy(0)
                Local_Cbe_jx(m1) = ipx(0) : Local_Cbe_jy(m1) = ipy(Flo_Bun_y)

                m1 = m1 + 1
                Local_Cbe_fu(m1) = qj : Local_Cbe_ho(m1) = "Y"
                Local_Cbe_bb(m1) = qv_jy
                Local_Cbe_ix(m1) = ipx(Flo_Bun_x) : Local_Cbe_iy(m1) = ipy(0)
                Local_Cbe_jx(m1) = ipx(Flo_Bun_x) : Local_Cbe_jy(m1) = ipy(Flo_Bun_y)

                m1 = m1 + 1
                ' Each line needs tif and tjf as an axis letter plus a number from 2 to that
                ' axis's Bun + 1, and tik and tjk numbered 1 to kmax. Any failure sets smsg and
                ' the line is skipped. smsg is reset first, so one bad line does not block the
                ' next.
                For k = 0 To Flo_Cbe_n
                    Dim tfu, tif, tjf, tik, tjk As String

                    tfu = Trim$(Flo_Cbe_fu(k))
                    tif = Trim$(Flo_Cbe_fr1(k))
                    tjf = Trim$(Flo_Cbe_fr2(k))
                    tik = Trim$(Flo_Cbe_jk1(k))
                    tjk = Trim$(Flo_Cbe_jk2(k))

                    If tfu.Length <= 0 Then Continue For
                    If tif.Length <= 1 Or tjf.Length <= 1 Or tik.Length <= 1 Or tjk.Length <= 1 Then Continue For

                    smsg = ""
                    Dim jh1, jh2 As Integer
                    If Mid(tif, 1, 1) = "X" Then
                        ' The number after the axis letter is read. Index 1 is the boundary line
                        ' and is rejected, as is anything above Bun+1.
                        jh1 = CInt(Val(Mid(tif, 2)))
                        If jh1 <= 1 Or jh1 > Flo_Bun_x + 1 Then
                            smsg = "<" & tif & ">には梁は配置できません。処理中止"
                        End If

                    ElseIf Mid(tif, 1, 1) = "Y" Then
                        jh2 = CInt(Val(Mid(tif, 2)))
                        If jh2 <= 1 Or jh2 > Flo_Bun_y + 1 Then
                            smsg = "<" & tif & ">には梁は配置できません。処理中止"
                        End If
                    Else
                        smsg = "<" & tif & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                    End If
                    Dim sh1, sh2 As Integer
                    If Mid(tjf, 1, 1) = "X" Then
                        sh1 = CInt(Val(Mid(tjf, 2)))
                        If sh1 <= 1 Or sh1 > Flo_Bun_x + 1 Then
                            smsg = "<" & tjf & ">には梁は配置できません。処理中止"
                        End If
                    ElseIf Mid(tjf, 1, 1) = "Y" Then
                        sh2 = CInt(Val(Mid(tjf, 2)))
                        If sh2 <= 1 Or sh2 > Flo_Bun_y + 1 Then
                            smsg = "<" & tjf & ">には梁は配置できません。処理中止"
                        End If
                    Else
                        smsg = "<" & tjf & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                    End If
                    Dim kmax As Integer
                    ' kmax counts the lines of the other axis: a line on an X grid runs along Y,
                    ' so its range is checked against Flo_Bun_y + 1. Example: Flo_Bun_y 3 allows
                    ' Y1 to Y4.
                    If Mid(tif, 1, 1) = "X" Then kmax = Flo_Bun_y + 1 Else kmax = Flo_Bun_x + 1
                    If Val(Mid(tik, 2)) < 1 Or Val(Mid(tik, 2)) > kmax Or Val(Mid(tjk, 2)) < 1 Or Val(Mid(tjk, 2)) > kmax Then
                        smsg = "<" & tik & "-" & tjk & ">には梁は配置できません。処理中止"
                    End If

                    If Len(smsg) > 0 Then
                        Continue For
                    End If

                    If tfu.Length > 0 Then

                        Dim if1, jf1, if2, jf2 As Integer

                        ' Grid lines if1 to if2 each get one Cbe record, running from line jf1 to
                        ' line jf2 of the other axis. The numbers are 1-based, hence the -1 when
                        ' indexing ipx and ipy.
                        If tif.Length > 1 Then if1 = CInt(Val(Mid(tif, 2))) : if2 = if1
                        If tjf.Length > 1 Then if2 = CInt(Val(Mid(tjf, 2)))
                        If tik.Length > 1 Then jf1 = CInt(Val(Mid(tik, 2)))
                        If tjk.Length > 1 Then jf2 = CInt(Mid(tjk, 2))

                        For ka As Integer = if1 To if2
                            ' On an X grid line the record runs in Y at x = ipx(ka-1) and takes
                            ' slope_y. Example: "X2", "X3", "Y1", "Y4" with 3 by 3 divisions
                            ' create two records, at ipx(1) and ipx(2), each from ipy(0) to
                            ' ipy(3).
                            If Mid(tif, 1, 1) = "X" Then
                                Cbe_Calc_sDb(ncnt).hou = "Y"
                                Cbe_Calc_sDb(ncnt).ix = ipx(ka - 1)
                                Cbe_Calc_sDb(ncnt).iy = ipy(jf1 - 1)
                                Cbe_Calc_sDb(ncnt).jx = ipx(ka - 1)
                                Cbe_Calc_sDb(ncnt).jy = ipy(jf2 - 1)
                                Cbe_Calc_sDb(ncnt).slope = Flo_Calc_sDb(i).slope_y
                            ElseIf Mid(tif, 1, 1) = "Y" Then
                                ' On a Y grid line the record runs in X at y = ipy(ka-1) and takes
                                ' slope_x.
                                Cbe_Calc_sDb(ncnt).hou = "X"
                                Cbe_Calc_sDb(ncnt).ix = ipx(jf1 - 1)
                                Cbe_Calc_sDb(ncnt).iy = ipy(ka - 1)
                                Cbe_Calc_sDb(ncnt).jx = ipx(jf2 - 1)
                                Cbe_Calc_sDb(ncnt).jy = ipy(ka - 1)
                                Cbe_Calc_sDb(ncnt).slope = Flo_Calc_sDb(i).slope_x
                            End If
                            ' bb comes from Serch_sGir_BD with ro 0, lv from Flo_Cbe_lvl, and iz
                            ' and jz from the Flo corner 1 and 2 z. Each optional field is copied
                            ' only when non-blank.
                            Cbe_Calc_sDb(ncnt).fug = Flo_Cbe_fu(k)
                            Cbe_Calc_sDb(ncnt).kai = Flo_Calc_sDb(i).kai
                            Dim bb_ As Integer
                            Dim dd_ As Integer
                            Dim dm_ As Boolean
                            Call Serch_sGir_BD(Cbe_Calc_sDb(ncnt).fug, 0, bb_, dd_, dm_)
                            Cbe_Calc_sDb(ncnt).bb = CDbl(bb_)
                            Cbe_Calc_sDb(ncnt).lv = Val(Flo_Cbe_lvl(k))
                            Cbe_Calc_sDb(ncnt).iz = Flo_Calc_sDb(i).z1
                            Cbe_Calc_sDb(ncnt).jz = Flo_Calc_sDb(i).z2
                            Cbe_Calc_sDb(ncnt).ren_fu_i = Flo_Cbe_fui(k)
                            Cbe_Calc_sDb(ncnt).ren_fu_j = Flo_Cbe_fuj(k)
                            Cbe_Calc_sDb(ncnt).flo = Flo_Calc_sDb(i).fug
                            Cbe_Calc_sDb(ncnt).xnm = Flo_Calc_sDb(i).xnm
                            Cbe_Calc_sDb(ncnt).ynm = Flo_Calc_sDb(i).ynm
                            Cbe_Calc_sDb(ncnt).znm = Flo_Calc_sDb(i).znm
                            If Len(Trim$(Flo_Cbe_sig_L(k))) > 0 Then Cbe_Calc_sDb(ncnt).sig_fu_i = Trim$(Flo_Cbe_sig_L(k))
                            If Len(Trim$(Flo_Cbe_sig_R(k))) > 0 Then Cbe_Calc_sDb(ncnt).sig_fu_j = Trim$(Flo_Cbe_sig_R(k))

                            If Len(Trim$(Flo_Cbe_hyo(k))) > 0 Then Cbe_Calc_sDb(ncnt).hyo = Trim$(Flo_Cbe_hyo(k))
                            If Len(Trim$(Flo_Cbe_hyo_pos(k))) > 0 Then Cbe_Calc_sDb(ncnt).hyo_pos = Trim$(Flo_Cbe_hyo_pos(k))
                            If Len(Trim$(Flo_Cbe_tai(k))) > 0 Then Cbe_Calc_sDb(ncnt).tai = Trim$(Flo_Cbe_tai(k))
                            If Len(Trim$(Flo_Cbe_tai_pos(k))) > 0 Then Cbe_Calc_sDb(ncnt).tai_pos = Trim$(Flo_Cbe_tai_pos(k))
                            If Len(Trim$(Flo_Cbe_tai_ten(k))) > 0 Then Cbe_Calc_sDb(ncnt).tai_ten = Trim$(Flo_Cbe_tai_ten(k))
                            If Len(Trim$(Flo_Cbe_jnt_L(k))) > 0 Then Cbe_Calc_sDb(ncnt).jnt_L = Trim$(Flo_Cbe_jnt_L(k))
                            If Len(Trim$(Flo_Cbe_jnl_L(k))) > 0 Then Cbe_Calc_sDb(ncnt).jnl_L = Trim$(Flo_Cbe_jnl_L(k))
                            If Len(Trim$(Flo_Cbe_jnt_R(k))) > 0 Then Cbe_Calc_sDb(ncnt).jnt_R = Trim$(Flo_Cbe_jnt_R(k))
                            If Len(Trim$(Flo_Cbe_jnl_R(k))) > 0 Then Cbe_Calc_sDb(ncnt).jnl_R = Trim$(Flo_Cbe_jnl_R(k))

                            ' The new record is mirrored into the next local slot, keeping slot
                            ' order and Cbe order in step for the crossing search below.
                            Local_Cbe_fu(m1) = Cbe_Calc_sDb(ncnt).fug
                            Local_Cbe_ho(m1) = Cbe_Calc_sDb(ncnt).hou
                            Local_Cbe_bb(m1) = Cbe_Calc_sDb(ncnt).bb
                            Local_Cbe_lv(m1) = Cbe_Calc_sDb(ncnt).lv
                            Local_Cbe_ix(m1) = Cbe_Calc_sDb(ncnt).ix
                            Local_Cbe_iy(m1) = Cbe_Calc_sDb(ncnt).iy
                            Local_Cbe_jx(m1) = Cbe_Calc_sDb(ncnt).jx
                            Local_Cbe_jy(m1) = Cbe_Calc_sDb(ncnt).jy

                            ncnt = ncnt + 1
                            m1 = m1 + 1
                        Next
                    End If

                Next k

                ' Walks slots 4 onward and advances j only on filled slots, so j tracks this Flo
                ' record's Cbe entries from bucst_cnt. Serch_Cbe_kansyou returns, for each end,
                ' the first other-direction local line through it, outer lines included, with its
                ' mark and bb.
                j = bucst_cnt
                For m1 = 4 To Local_cbe_n
                    If Len(Trim$(Local_Cbe_fu(m1))) > 0 Then
                        Call Serch_Cbe_kansyou(m1, Local_Cbe_ho(m1), Local_Cbe_ix(m1), Local_Cbe_iy(m1), Local_Cbe_jx(m1), Local_Cbe_jy(m1), Cbe_Calc_sDb(j).crs_fu_i, Cbe_Calc_sDb(j).crs_bb_i, Cbe_Calc_sDb(j).crs_fu_j, Cbe_Calc_sDb(j).crs_bb_j)
                        j = j + 1
                    End If
                Next
            End With

        Next

        ' Gj_ren_kob_cbe written as "a/b" gives the ratio a/b; without a slash, or with b = 0, the
        ' ratio stays 1.0. Example: "1/2" gives 0.5.
        Dim wb, lb As Double
        Dim wrb As Double = 1.0
        If InStr(1, Gj_ren_kob_cbe, "/") <> 0 Then
            wb = Val(Mid$(Gj_ren_kob_cbe, 1, InStr(1, Gj_ren_kob_cbe, "/") - 1))
            lb = Val(Mid$(Gj_ren_kob_cbe, InStr(1, Gj_ren_kob_cbe, "/") + 1))
            If lb <> 0 Then wrb = (wb / lb)
        End If

        ' ren links between Cbe records. An end with a given ren mark keeps it and takes this
        ' record's own lv. Otherwise the search uses the first other record with the same kai and
        ' direction whose i-end or j-end lies in a band around this end. The band is crs_bb times
        ' the ratio across the direction, and zero along it.
        For i = 0 To Cbe_Calc_sCount
            With Cbe_Calc_sDb(i)
                If Len(Trim$(.fug)) <= 0 Then Continue For
                Dim wfg1, wfg2 As Boolean
                If Len(Trim$(.ren_fu_i)) > 0 Then
                    .ren_lv_i = .lv
                Else
                    wfg1 = False
                    For j = 0 To Cbe_Calc_sCount
                        If i = j Then Continue For
                        If Len(Trim$(Cbe_Calc_sDb(j).fug)) <= 0 Then Continue For
                        If Cbe_Calc_sDb(i).kai <> Cbe_Calc_sDb(j).kai Then Continue For
                        If .hou <> Cbe_Calc_sDb(j).hou Then Continue For
                        Dim crs As Double
                        ' Example for direction X: crs_bb_i 200 and ratio 0.5 give ±100 in y.
                        ' Another record's end at (3000, 2000) matches this i-end at (3000, 2050),
                        ' but not at (3001, 2000), since x must match exactly.
                        crs = .crs_bb_i * wrb
                        Dim xi1, yi1, xj1, yj1, xi2, yi2, xj2, yj2 As Double
                        If .hou = "X" Then
                            xi1 = Cbe_Calc_sDb(j).ix : yi1 = Cbe_Calc_sDb(j).iy - crs
                            xi2 = Cbe_Calc_sDb(j).ix : yi2 = Cbe_Calc_sDb(j).iy + crs
                            xj1 = Cbe_Calc_sDb(j).jx : yj1 = Cbe_Calc_sDb(j).jy - crs
                            xj2 = Cbe_Calc_sDb(j).jx : yj2 = Cbe_Calc_sDb(j).jy + crs
                        Else
                            xi1 = Cbe_Calc_sDb(j).ix - crs : yi1 = Cbe_Calc_sDb(j).iy
                            xi2 = Cbe_Calc_sDb(j).ix + crs : yi2 = Cbe_Calc_sDb(j).iy
                            xj1 = Cbe_Calc_sDb(j).jx - crs : yj1 = Cbe_Calc_sDb(j).jy
                            xj2 = Cbe_Calc_sDb(j).jx + crs : yj2 = Cbe_Calc_sDb(j).jy
                        End If
                        If .ix >= xi1 And .ix <= xi2 And .iy >= yi1 And .iy <= yi2 Then
                            .ren_fu_i = Cbe_Calc_sDb(j).fug : .ren_lv_i = Cbe_Calc_sDb(j).lv
                            wfg1 = True
                            Exit For
                        End If
                        If .ix >= xj1 And .ix <= xj2 And .iy >= yj1 And .iy <= yj2 Then
                            .ren_fu_i = Cbe_Calc_sDb(j).fug : .ren_lv_i = Cbe_Calc_sDb(j).lv
                            wfg1 = True
                            Exit For
                        End If
                    Next
                End If

                ' The j-end repeats the search with crs_bb_j and this j-end.
                wfg2 = False
                If Len(Trim$(.ren_fu_j)) > 0 Then
                    .ren_lv_j = .lv
                Else
                    For j = 0 To Cbe_Calc_sCount
                        If i = j Then Continue For
                        If Len(Trim$(Cbe_Calc_sDb(j).fug)) <= 0 Then Continue For
                        If Cbe_Calc_sDb(i).kai <> Cbe_Calc_sDb(j).kai Then Continue For
                        If .hou <> Cbe_Calc_sDb(j).hou Then Continue For
                        Dim crs As Double
                        crs = .crs_bb_j * wrb
                        Dim xi1, yi1, xj1, yj1, xi2, yi2, xj2, yj2 As Double
                        If .hou = "X" Then
                            xi1 = Cbe_Calc_sDb(j).ix : yi1 = Cbe_Calc_sDb(j).iy - crs
                            xi2 = Cbe_Calc_sDb(j).ix : yi2 = Cbe_Calc_sDb(j).iy + crs
                            xj1 = Cbe_Calc_sDb(j).jx : yj1 = Cbe_Calc_sDb(j).jy - crs
                            xj2 = Cbe_Calc_sDb(j).jx : yj2 = Cbe_Calc_sDb(j).jy + crs
                        Else
                            xi1 = Cbe_Calc_sDb(j).ix - crs : yi1 = Cbe_Calc_sDb(j).iy
                            xi2 = Cbe_Calc_sDb(j).ix + crs : yi2 = Cbe_Calc_sDb(j).iy
                            xj1 = Cbe_Calc_sDb(j).jx - crs : yj1 = Cbe_Calc_sDb(j).jy
                            xj2 = Cbe_Calc_sDb(j).jx + crs : yj2 = Cbe_Calc_sDb(j).jy
                        End If
                        If .jx >= xi1 And .jx <= xi2 And .jy >= yi1 And .jy <= yi2 Then
                            .ren_fu_j = Cbe_Calc_sDb(j).fug : .ren_lv_j = Cbe_Calc_sDb(j).lv
                            wfg2 = True
                            Exit For
                        End If
                        If .jx >= xj1 And .jx <= xj2 And .jy >= yj1 And .jy <= yj2 Then
                            .ren_fu_j = Cbe_Calc_sDb(j).fug : .ren_lv_j = Cbe_Calc_sDb(j).lv
                            wfg2 = True
                            Exit For
                        End If
                    Next
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Finds an other-direction Gir record whose plan segment contains the pos end of record no
    ''' ("L" is the i-end, "R" the j-end) and whose z range spans that end's z. Returns its mark in
    ''' cfu and "C" plus its lx in cyo, or two empty strings. The first match in array order wins;
    ''' any other pos finds nothing.
    ''' </summary>
    Private Sub Serch_Gir_Cross(ByVal no As Integer, ByVal pos As String, ByRef cfu As String, ByRef cyo As String)
        Dim zi, zj, zz As Double
        cfu = "" : cyo = ""
        Dim ho As String
        ho = Gir_Calc_sDb(no).hou
        Dim i As Integer
        Select Case pos
            Case "L"
                zi = Gir_Calc_sDb(no).ix : zj = Gir_Calc_sDb(no).iy : zz = Gir_Calc_sDb(no).iz
            Case "R"
                zi = Gir_Calc_sDb(no).jx : zj = Gir_Calc_sDb(no).jy : zz = Gir_Calc_sDb(no).jz
        End Select
        For i = 0 To Gir_Calc_sCount
            If i = no Then Continue For
            With Gir_Calc_sDb(i)
                If ho = .hou Then Continue For  ' 方向が同じなら対象外

                Dim zkc, zta As Double
                zkc = Math.Max(.iz, .jz) : zta = Math.Min(.iz, .jz)
                Select Case pos
                    Case "L"
                        ' The end's z must lie within the candidate's end z values, inclusive.
                        If zz > zkc Or zz < zta Then Continue For
                    Case "R"
                        If zz > zkc Or zz < zta Then Continue For
                    Case Else
                        Continue For
                End Select

                Dim ox, oy, jx, jy As Double
                Dim cor, iro, jro As Double
                ox = .ix : oy = .iy
                jx = .jx : jy = .jy
                ' Point-on-segment test, also used by Serch_Cbe_kansyou and Serch_Col_Gir. The dot
                ' product equals the product of the lengths only when both vectors point the same
                ' way, and cor >= iro keeps the point no farther than the far end. Equality is
                ' exact floating point. Example: segment (0,0)-(6000,0) with point (2000,0) gives
                ' 12000000 on both sides; (2000,10) fails; the start point itself passes.
                cor = Math.Sqrt((jx - ox) ^ 2 + (jy - oy) ^ 2)
                iro = Math.Sqrt((zi - ox) ^ 2 + (zj - oy) ^ 2)
                jro = (jx - ox) * (zi - ox) + (jy - oy) * (zj - oy)
                If jro = cor * iro And cor >= iro Then
                    cfu = .fug
                    cyo = "C" & CStr(.lx)
                    Exit For
                End If
            End With
        Next

    End Sub
    ''' <summary>
    ''' For local line no, finds the first other-direction local line containing its i-end (x2, y2)
    ''' and the first containing its j-end (x12, y12). Returns their marks and bb, or empty and 0
    ''' when none. Uses the same exact point-on-segment test as Serch_Gir_Cross.
    ''' </summary>
    Private Sub Serch_Cbe_kansyou(ByVal no As Integer, ho As String, x2 As Double, y2 As Double, x12 As Double, y12 As Double, ByRef ifu As String, ByRef ibb As Double, ByRef jfu As String, ByRef jbb As Double)
        ifu = "" : ibb = 0
        jfu = "" : jbb = 0
        Dim i As Integer
        For i = 0 To Local_cbe_n
            If i = no Then Continue For
            If ho = Local_Cbe_ho(i) Then Continue For  ' 方向が同じなら対象外
            Dim ox, oy, jx, jy As Double
            Dim cor, iro, jro As Double
            ox = Local_Cbe_ix(i) : oy = Local_Cbe_iy(i)
            jx = Local_Cbe_jx(i) : jy = Local_Cbe_jy(i)
            cor = Math.Sqrt((jx - ox) ^ 2 + (jy - oy) ^ 2)
            iro = Math.Sqrt((x2 - ox) ^ 2 + (y2 - oy) ^ 2)
            jro = (jx - ox) * (x2 - ox) + (jy - oy) * (y2 - oy)

            If jro = cor * iro And cor >= iro Then
                ifu = Local_Cbe_fu(i) : ibb = Local_Cbe_bb(i)
                Exit For
            End If
        Next
        For i = 0 To Local_cbe_n
            If i = no Then Continue For
            If ho = Local_Cbe_ho(i) Then Continue For  ' 方向が同じなら対象外
            Dim ox, oy, jx, jy As Double
            Dim cor, iro, jro As Double
            ox = Local_Cbe_ix(i) : oy = Local_Cbe_iy(i)
            jx = Local_Cbe_jx(i) : jy = Local_Cbe_jy(i)
            cor = Math.Sqrt((jx - ox) ^ 2 + (jy - oy) ^ 2)
            iro = Math.Sqrt((x12 - ox) ^ 2 + (y12 - oy) ^ 2)
            jro = (jx - ox) * (x12 - ox) + (jy - oy) * (y12 - oy)

            If jro = cor * iro And cor >= iro Then
                jfu = Local_Cbe_fu(i) : jbb = Local_Cbe_bb(i)
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns in pos the index of the first Gir record with either end at z = z2 whose plan
    ''' segment contains (x2, y2), or -1. Direction and dm are not checked.
    ''' </summary>
    Private Sub Serch_Col_Gir(ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double, ByRef pos As Integer)
        pos = -1
        For i = 0 To Gir_Calc_sCount
            Dim fix, fiy, fiz As Double
            Dim fjx, fjy, fjz As Double
            fix = Gir_Calc_sDb(i).ix : fiy = Gir_Calc_sDb(i).iy : fiz = Gir_Calc_sDb(i).iz
            fjx = Gir_Calc_sDb(i).jx : fjy = Gir_Calc_sDb(i).jy : fjz = Gir_Calc_sDb(i).jz

            If z2 = fiz Or z2 = fjz Then
                Dim cor, iro, jro As Double
                cor = Math.Sqrt((fjx - fix) ^ 2 + (fjy - fiy) ^ 2)
                iro = Math.Sqrt((x2 - fix) ^ 2 + (y2 - fiy) ^ 2)
                jro = (fjx - fix) * (x2 - fix) + (fjy - fiy) * (y2 - fiy)

                If jro = cor * iro And cor >= iro Then
                    pos = i
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Maps a coordinate to a grid name. For X or Y, the first za_ entry equal to in_za gives the
    ''' rc_vol_ name; otherwise the result is the axis letter and number, such as "X3500". Z goes to
    ''' Include_z_pos, and any other in_hou leaves ret_nam unchanged.
    ''' </summary>
    Private Sub Serch_jiku_nam(ByVal in_hou As String, ByVal in_za As Integer, ByRef ret_nam As String)
        Dim ari As Boolean
        ari = False

        Select Case in_hou
            Case "X"
                For i = 0 To rc_vol_X_n
                    If in_za = za_X(i) Then
                        ret_nam = rc_vol_X_nam(i) : ari = True : Exit For
                    End If
                Next
                If ari = False Then
                    ret_nam = "X" & CStr(in_za)
                End If
            Case "Y"
                For i = 0 To rc_vol_Y_n
                    If in_za = za_Y(i) Then
                        ret_nam = rc_vol_Y_nam(i) : ari = True : Exit For
                    End If
                Next
                If ari = False Then
                    ret_nam = "Y" & CStr(in_za)
                End If
            Case "Z"
                Call Include_z_pos(in_za, ret_nam)
        End Select

    End Sub

    ''' <summary>
    ''' Turns a one-letter-plus-number text into a position using bb: L gives bb/2 + n, R gives n -
    ''' bb/2, C gives n. Example: bb 200 with "L50" gives 150, and "R50" gives -50. Empty text or
    ''' another letter leaves ret_pos as passed in; a bare letter reads as 0.
    ''' </summary>
    Private Sub Calc_yori(ByVal tp As String, ByVal bb As Double, ByRef ret_pos As Double)
        Dim zz As Double = 0.0
        Dim tf As String = ""

        If Len(tp) > 0 Then
            tf = Mid$(tp, 1, 1)
            If Len(tp) >= 1 Then zz = Val(Mid$(tp, 2))

            Select Case tf
                Case "L"
                    ret_pos = bb / 2 + zz
                Case "R"
                    ret_pos = zz - bb / 2
                Case "C"
                    ret_pos = zz
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Labels a plan segment by its Atan2 angle in degrees: within 45 of the X axis either way is
    ''' "X", else "Y". Example: (1000, 500) is about 26.6 and gives X; (500, 1000) is about 63.4 and
    ''' gives Y; (-1000, 0) is 180 and gives X. A zero-length segment gives 0 and X.
    ''' </summary>
    Private Sub Calc_houkou(ByVal ix As Double, ByVal iy As Double, ByVal jx As Double, ByVal jy As Double, ByRef hou As String, ByRef rad As Double)
        Dim zx, zy As Double
        zx = jx - ix : zy = jy - iy

        rad = Math.Atan2(zy, zx) * (180 / Math.PI)
        If Math.Abs(rad) <= 45 Or Math.Abs(rad) >= 135 Then
            hou = "X"
        Else
            hou = "Y"
        End If

    End Sub

    ''' <summary>
    ''' Finds the first Gir_fu entry equal to the mark and splits its Gir_ste text with
    ''' Get_Steel_Element. Returns kod(1) as ret_B and kod(0) as ret_D, swapped when |in_ro| is 90
    ''' or 270. ret_dm is True when Gir_sy is "ﾀﾞﾐｰ". With no match, ret_B and ret_D stay as passed
    ''' in and ret_dm is False.
    ''' </summary>
    Public Sub Serch_sGir_BD(ByVal in_fug As String, ByVal in_ro As Integer, ByRef ret_B As Integer, ByRef ret_D As Integer, ByRef ret_dm As Boolean)
        ret_dm = False

        For i = 0 To Gir_n
            If in_fug = Gir_fu(i) Then
                Dim sym As String = ""
                Dim kod(6) As String
                Call Get_Steel_Element(Gir_ste(i), sym, kod)
                ret_B = Val(kod(1))
                ret_D = Val(kod(0))

                If Gir_sy(i) = "ﾀﾞﾐｰ" Then
                    ret_dm = True
                End If
                If Math.Abs(in_ro) = 90 Or Math.Abs(in_ro) = 270 Then
                    ret_B = Val(kod(0))
                    ret_D = Val(kod(1))
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds the first Col_fu entry equal to the mark and reads Col_ste_x when non-blank, else
    ''' Col_ste_y. From Col_ste_x, "H" gives ret_B kod(0) and ret_D kod(1), "□" gives kod(1) and
    ''' kod(0), and "○" uses kod(0) for both. From Col_ste_y, "H" and "□" both give kod(1) and
    ''' kod(0). An |in_ro| of 90 or 270 then swaps the pair.
    ''' </summary>
    Public Sub Serch_sCol_BD(ByVal in_fug As String, ByVal in_ro As Integer, ByRef ret_B As Integer, ByRef ret_D As Integer)

        For i = 0 To Col_n
            If in_fug = Col_fu(i) Then
                Dim sym As String = ""
                Dim kod(6) As String
                Dim Col_HoukoY As String = ""
                If Len(Trim$(Col_ste_x(i))) > 0 Then
                    Call Get_Steel_Element(Col_ste_x(i), sym, kod)
                    Col_HoukoY = "X"
                ElseIf Len(Trim$(Col_ste_y(i))) > 0 Then
                    Call Get_Steel_Element(Col_ste_y(i), sym, kod)
                    Col_HoukoY = "Y"
                End If
                If Col_HoukoY = "X" Then
                    If InStr(1, sym, "H") <> 0 Then
                        ret_B = Val(kod(0))
                        ret_D = Val(kod(1))
                    ElseIf InStr(1, sym, "□") <> 0 Then
                        ret_B = Val(kod(1))
                        ret_D = Val(kod(0))
                    ElseIf InStr(1, sym, "○") <> 0 Then
                        ret_B = Val(kod(0))
                        ret_D = Val(kod(0))
                    End If
                ElseIf Col_HoukoY = "Y" Then
                    If InStr(1, sym, "H") <> 0 Then
                        ret_B = Val(kod(1))
                        ret_D = Val(kod(0))
                    ElseIf InStr(1, sym, "□") <> 0 Then
                        ret_B = Val(kod(1))
                        ret_D = Val(kod(0))
                    ElseIf InStr(1, sym, "○") <> 0 Then
                        ret_B = Val(kod(0))
                        ret_D = Val(kod(0))
                    End If
                End If

                If Math.Abs(in_ro) = 90 Or Math.Abs(in_ro) = 270 Then
                    Dim zn As Integer
                    zn = Val(ret_B)
                    ret_B = ret_D
                    ret_D = zn
                End If

                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns "梁" when the mark is in Gir_fu, else "柱" when it is in Col_fu, else empty. A mark in
    ''' both lists gives "梁" because Gir_fu is checked first.
    ''' </summary>
    Private Sub Serch_sCol_sGir(ByVal in_fug As String, ByRef ret_syu As String)

        ret_syu = ""
        For i = 0 To Gir_n
            If in_fug = Gir_fu(i) Then
                ret_syu = "梁" : Exit Sub
            End If
        Next
        For i = 0 To Col_n
            If in_fug = Col_fu(i) Then
                ret_syu = "柱"
                Exit For
            End If
        Next
    End Sub

    '3次元距離を求める
    Private Sub Calc_3DB_point_Dist(ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double, ByRef ds As Double)

        ' Example: (0,0,0) to (3000,4000,0) gives 5000.
        ds = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2 + (z2 - z1) ^ 2)

    End Sub

    ''' <summary>
    ''' Copies Col_Pos_sDb records with a mark into Col_Calc_sDb, ordered by Y grid line, X grid
    ''' line, z name, then source order. A record is placed when its ix and iy equal grid
    ''' coordinates and the Include_z_pos name of its iz equals rc_vol_Z_nam(k + 1). The rest follow
    ''' in source order with names built from raw coordinates. fug gets the kai prefix in both
    ''' cases.
    ''' </summary>
    Private Sub Set_Calc_Db_Position_Col()

        Col_Calc_sCount = -1
        For i As Integer = 0 To Col_sDb_Count
            Dim wfg As Boolean
            wfg = False
            If Len(Trim$(Col_Pos_sDb(i).fug)) > 0 Then wfg = True
            If wfg = True Then
                Col_Calc_sCount = Col_Calc_sCount + 1
            End If
        Next
        If Col_Calc_sCount < 0 Then Col_Calc_sCount = 0
        ReDim Col_Calc_sDb(Col_Calc_sCount)

        Dim zno, wka, wta As Integer
        zno = 0
        Dim ripos() As Boolean
        ' ripos is indexed by source position and marks records already placed, so the second pass
        ' only appends the rest.
        ReDim ripos(Col_sDb_Count)
        For wka = 0 To rc_vol_Y_n
            For wta = 0 To rc_vol_X_n
                Dim j As Integer
                For k As Integer = 0 To rc_vol_Z_n
                    For j = 0 To Col_sDb_Count
                        If Len(Trim$(Col_Pos_sDb(j).fug)) <= 0 Then Continue For
                        Dim zz As String
                        zz = ""
                        Call Include_z_pos(Col_Pos_sDb(j).iz, zz)
                        If za_X(wta) = Col_Pos_sDb(j).ix And za_Y(wka) = Col_Pos_sDb(j).iy And rc_vol_Z_nam(k + 1) = zz Then
                            ripos(j) = True
                            Dim bl As Double
                            Dim tk2, tk3 As String
                            bl = 0.0
                            tk2 = "" : tk3 = ""

                            With Col_Calc_sDb(zno)
                                .fug = Col_Pos_sDb(j).kai & Col_Pos_sDb(j).fug : .kai = Col_Pos_sDb(j).kai
                                .ix = Col_Pos_sDb(j).ix : .iy = Col_Pos_sDb(j).iy : .iz = Col_Pos_sDb(j).iz
                                .jx = Col_Pos_sDb(j).jx : .jy = Col_Pos_sDb(j).jy : .jz = Col_Pos_sDb(j).jz
                                .lx = Col_Pos_sDb(j).lx : .ly = Col_Pos_sDb(j).ly : .ro = Col_Pos_sDb(j).ro
                                .yox = Col_Pos_sDb(j).yox : .yoy = Col_Pos_sDb(j).yoy


                                Call Include_z_pos(.iz, .znm1) : Call Include_z_pos(.jz, .znm2)
                                .ynm = rc_vol_Y_nam(wka) : .xnm = rc_vol_X_nam(wta)

                                ' tk2 and tk3 are empty, so both Calc_yori calls leave lx and ly
                                ' as copied from the source. Serch_sCol_BD runs with the prefixed
                                ' mark and ro.
                                Call Serch_sCol_BD(.fug, .ro, .bb, .dd)
                                Call Calc_yori(tk2, .bb, .lx)
                                Call Calc_yori(tk3, .dd, .ly)
                                .hyo = Col_Pos_sDb(j).hyo : .hyo_pos = Col_Pos_sDb(j).hyo_pos
                                .tai = Col_Pos_sDb(j).tai : .tai_pos = Col_Pos_sDb(j).tai_pos
                                .sig_L = Col_Pos_sDb(j).sig_L : .jnt_L = Col_Pos_sDb(j).jnt_L : .jnl_L = Col_Pos_sDb(j).jnl_L
                                .sig_R = Col_Pos_sDb(j).sig_R
                                .bpl_fu = Col_Pos_sDb(j).bpl_fu : .bpl_lv = Col_Pos_sDb(j).bpl_lv
                                .ptp0 = Col_Pos_sDb(j).ptp0 : .pat0 = Col_Pos_sDb(j).pat0 : .psy0 = Col_Pos_sDb(j).psy0 : .pdx0 = Col_Pos_sDb(j).pdx0 : .pdy0 = Col_Pos_sDb(j).pdy0 : .plv0 = Col_Pos_sDb(j).plv0 : .pps0 = Col_Pos_sDb(j).pps0
                                .ptp1 = Col_Pos_sDb(j).ptp1 : .pat1 = Col_Pos_sDb(j).pat1 : .psy1 = Col_Pos_sDb(j).psy1 : .pdx1 = Col_Pos_sDb(j).pdx1 : .pdy1 = Col_Pos_sDb(j).pdy1 : .plv1 = Col_Pos_sDb(j).plv1 : .pps1 = Col_Pos_sDb(j).pps1
                                .ptp2 = Col_Pos_sDb(j).ptp2 : .pat2 = Col_Pos_sDb(j).pat2 : .psy2 = Col_Pos_sDb(j).psy2 : .pdx2 = Col_Pos_sDb(j).pdx2 : .pdy2 = Col_Pos_sDb(j).pdy2 : .plv2 = Col_Pos_sDb(j).plv2 : .pps2 = Col_Pos_sDb(j).pps2
                                .ptp3 = Col_Pos_sDb(j).ptp3 : .pat3 = Col_Pos_sDb(j).pat3 : .psy3 = Col_Pos_sDb(j).psy3 : .pdx3 = Col_Pos_sDb(j).pdx3 : .pdy3 = Col_Pos_sDb(j).pdy3 : .plv3 = Col_Pos_sDb(j).plv3 : .pps3 = Col_Pos_sDb(j).pps3
                                .ptp4 = Col_Pos_sDb(j).ptp4 : .pat4 = Col_Pos_sDb(j).pat4 : .psy4 = Col_Pos_sDb(j).psy4 : .pdx4 = Col_Pos_sDb(j).pdx4 : .pdy4 = Col_Pos_sDb(j).pdy4 : .plv4 = Col_Pos_sDb(j).plv4 : .pps4 = Col_Pos_sDb(j).pps4
                                .ptp5 = Col_Pos_sDb(j).ptp5 : .pat5 = Col_Pos_sDb(j).pat5 : .psy5 = Col_Pos_sDb(j).psy5 : .pdx5 = Col_Pos_sDb(j).pdx5 : .pdy5 = Col_Pos_sDb(j).pdy5 : .plv5 = Col_Pos_sDb(j).plv5 : .pps5 = Col_Pos_sDb(j).pps5
                                .ptp6 = Col_Pos_sDb(j).ptp6 : .pat6 = Col_Pos_sDb(j).pat6 : .psy6 = Col_Pos_sDb(j).psy6 : .pdx6 = Col_Pos_sDb(j).pdx6 : .pdy6 = Col_Pos_sDb(j).pdy6 : .plv6 = Col_Pos_sDb(j).plv6 : .pps6 = Col_Pos_sDb(j).pps6
                                .ptp7 = Col_Pos_sDb(j).ptp7 : .pat7 = Col_Pos_sDb(j).pat7 : .psy7 = Col_Pos_sDb(j).psy7 : .pdx7 = Col_Pos_sDb(j).pdx7 : .pdy7 = Col_Pos_sDb(j).pdy7 : .plv7 = Col_Pos_sDb(j).plv7 : .pps7 = Col_Pos_sDb(j).pps7
                                .ptp8 = Col_Pos_sDb(j).ptp8 : .pat8 = Col_Pos_sDb(j).pat8 : .psy8 = Col_Pos_sDb(j).psy8 : .pdx8 = Col_Pos_sDb(j).pdx8 : .pdy8 = Col_Pos_sDb(j).pdy8 : .plv8 = Col_Pos_sDb(j).plv8 : .pps8 = Col_Pos_sDb(j).pps8
                                .ptp9 = Col_Pos_sDb(j).ptp9 : .pat9 = Col_Pos_sDb(j).pat9 : .psy9 = Col_Pos_sDb(j).psy9 : .pdx9 = Col_Pos_sDb(j).pdx9 : .pdy9 = Col_Pos_sDb(j).pdy9 : .plv9 = Col_Pos_sDb(j).plv9 : .pps9 = Col_Pos_sDb(j).pps9
                            End With
                            zno = zno + 1
                        End If
                    Next
                Next
            Next
        Next

        ' Second pass: records that no grid position claimed are appended from slot zno in source
        ' order.
        For j = 0 To Col_sDb_Count
            If Len(Trim$(Col_Pos_sDb(j).fug)) <= 0 Then Continue For
            If ripos(j) = False Then
                Dim bl As Double
                Dim tk2, tk3 As String
                bl = 0.0
                tk2 = "" : tk3 = ""
                With Col_Calc_sDb(zno)
                    .fug = Col_Pos_sDb(j).kai & Col_Pos_sDb(j).fug : .kai = Col_Pos_sDb(j).kai
                    .ix = Col_Pos_sDb(j).ix : .iy = Col_Pos_sDb(j).iy : .iz = Col_Pos_sDb(j).iz
                    .jx = Col_Pos_sDb(j).jx : .jy = Col_Pos_sDb(j).jy : .jz = Col_Pos_sDb(j).jz
                    .lx = Col_Pos_sDb(j).lx : .ly = Col_Pos_sDb(j).ly : .ro = Col_Pos_sDb(j).ro
                    .yox = Col_Pos_sDb(j).yox : .yoy = Col_Pos_sDb(j).yoy

                    Call Include_z_pos(.iz, .znm1) : Call Include_z_pos(.jz, .znm2)
                    ' Off-grid names are "Y " or "X " followed by the raw coordinate.
                    .ynm = "Y " & Col_Pos_sDb(j).iy : .xnm = "X " & Col_Pos_sDb(j).ix

                    Call Serch_sCol_BD(.fug, .ro, .bb, .dd)
                    Call Calc_yori(tk2, .bb, .lx)
                    Call Calc_yori(tk3, .dd, .ly)
                    .hyo = Col_Pos_sDb(j).hyo : .hyo_pos = Col_Pos_sDb(j).hyo_pos
                    .tai = Col_Pos_sDb(j).tai : .tai_pos = Col_Pos_sDb(j).tai_pos
                    .sig_L = Col_Pos_sDb(j).sig_L : .jnt_L = Col_Pos_sDb(j).jnt_L : .jnl_L = Col_Pos_sDb(j).jnl_L
                    .sig_R = Col_Pos_sDb(j).sig_R
                    .bpl_fu = Col_Pos_sDb(j).bpl_fu : .bpl_lv = Col_Pos_sDb(j).bpl_lv
                    .ptp0 = Col_Pos_sDb(j).ptp0 : .pat0 = Col_Pos_sDb(j).pat0 : .psy0 = Col_Pos_sDb(j).psy0 : .pdx0 = Col_Pos_sDb(j).pdx0 : .pdy0 = Col_Pos_sDb(j).pdy0 : .plv0 = Col_Pos_sDb(j).plv0 : .pps0 = Col_Pos_sDb(j).pps0
                    .ptp1 = Col_Pos_sDb(j).ptp1 : .pat1 = Col_Pos_sDb(j).pat1 : .psy1 = Col_Pos_sDb(j).psy1 : .pdx1 = Col_Pos_sDb(j).pdx1 : .pdy1 = Col_Pos_sDb(j).pdy1 : .plv1 = Col_Pos_sDb(j).plv1 : .pps1 = Col_Pos_sDb(j).pps1
                    .ptp2 = Col_Pos_sDb(j).ptp2 : .pat2 = Col_Pos_sDb(j).pat2 : .psy2 = Col_Pos_sDb(j).psy2 : .pdx2 = Col_Pos_sDb(j).pdx2 : .pdy2 = Col_Pos_sDb(j).pdy2 : .plv2 = Col_Pos_sDb(j).plv2 : .pps2 = Col_Pos_sDb(j).pps2
                    .ptp3 = Col_Pos_sDb(j).ptp3 : .pat3 = Col_Pos_sDb(j).pat3 : .psy3 = Col_Pos_sDb(j).psy3 : .pdx3 = Col_Pos_sDb(j).pdx3 : .pdy3 = Col_Pos_sDb(j).pdy3 : .plv3 = Col_Pos_sDb(j).plv3 : .pps3 = Col_Pos_sDb(j).pps3
                    .ptp4 = Col_Pos_sDb(j).ptp4 : .pat4 = Col_Pos_sDb(j).pat4 : .psy4 = Col_Pos_sDb(j).psy4 : .pdx4 = Col_Pos_sDb(j).pdx4 : .pdy4 = Col_Pos_sDb(j).pdy4 : .plv4 = Col_Pos_sDb(j).plv4 : .pps4 = Col_Pos_sDb(j).pps4
                    .ptp5 = Col_Pos_sDb(j).ptp5 : .pat5 = Col_Pos_sDb(j).pat5 : .psy5 = Col_Pos_sDb(j).psy5 : .pdx5 = Col_Pos_sDb(j).pdx5 : .pdy5 = Col_Pos_sDb(j).pdy5 : .plv5 = Col_Pos_sDb(j).plv5 : .pps5 = Col_Pos_sDb(j).pps5
                    .ptp6 = Col_Pos_sDb(j).ptp6 : .pat6 = Col_Pos_sDb(j).pat6 : .psy6 = Col_Pos_sDb(j).psy6 : .pdx6 = Col_Pos_sDb(j).pdx6 : .pdy6 = Col_Pos_sDb(j).pdy6 : .plv6 = Col_Pos_sDb(j).plv6 : .pps6 = Col_Pos_sDb(j).pps6
                    .ptp7 = Col_Pos_sDb(j).ptp7 : .pat7 = Col_Pos_sDb(j).pat7 : .psy7 = Col_Pos_sDb(j).psy7 : .pdx7 = Col_Pos_sDb(j).pdx7 : .pdy7 = Col_Pos_sDb(j).pdy7 : .plv7 = Col_Pos_sDb(j).plv7 : .pps7 = Col_Pos_sDb(j).pps7
                    .ptp8 = Col_Pos_sDb(j).ptp8 : .pat8 = Col_Pos_sDb(j).pat8 : .psy8 = Col_Pos_sDb(j).psy8 : .pdx8 = Col_Pos_sDb(j).pdx8 : .pdy8 = Col_Pos_sDb(j).pdy8 : .plv8 = Col_Pos_sDb(j).plv8 : .pps8 = Col_Pos_sDb(j).pps8
                    .ptp9 = Col_Pos_sDb(j).ptp9 : .pat9 = Col_Pos_sDb(j).pat9 : .psy9 = Col_Pos_sDb(j).psy9 : .pdx9 = Col_Pos_sDb(j).pdx9 : .pdy9 = Col_Pos_sDb(j).pdy9 : .plv9 = Col_Pos_sDb(j).plv9 : .pps9 = Col_Pos_sDb(j).pps9
                End With
                zno = zno + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies Gir_Pos_sDb records with a mark into Gir_Calc_sDb in three passes: X-direction
    ''' records on the grid, then Y-direction records on the grid, then the rest in source order
    ''' with raw-coordinate names. The grid passes order by Z area, X grid line, Y grid line, then
    ''' source order. The direction comes from Calc_houkou on the plan ends.
    ''' </summary>
    Private Sub Set_Calc_Db_Position_Gir()

        Gir_Calc_sCount = -1
        For i As Integer = 0 To Gir_sDb_Count
            Dim wfg As Boolean
            wfg = False
            If Len(Trim$(Gir_Pos_sDb(i).fug)) > 0 Then wfg = True
            If wfg = True Then
                Gir_Calc_sCount = Gir_Calc_sCount + 1
            End If
        Next
        If Gir_Calc_sCount < 0 Then Gir_Calc_sCount = 0
        ReDim Gir_Calc_sDb(Gir_Calc_sCount)

        Dim zno, zka As Integer
        zno = 0
        Dim ripos() As Boolean
        ReDim ripos(Gir_sDb_Count)
        For zka = 0 To rc_vol_Z_n
            For wta = 0 To rc_vol_X_n
                Dim j As Integer
                Dim ztp, ztt As Double
                Dim zkp As Integer
                For wka = 0 To rc_vol_Y_n
                    For j = 0 To Gir_sDb_Count
                        If Len(Trim$(Gir_Pos_sDb(j).fug)) <= 0 Then Continue For

                        ' A record belongs to area zka when its iz is above ztp and at most ztt,
                        ' as returned by Include_z_Area.
                        Call Include_z_Area(rc_vol_Z_snm(zka), ztp, ztt, zkp)
                        Dim wrtp As Boolean

                        wrtp = False
                        If za_X(wta) = Gir_Pos_sDb(j).ix And za_Y(wka) = Gir_Pos_sDb(j).iy Then
                            If Gir_Pos_sDb(j).iz > ztp And Gir_Pos_sDb(j).iz <= ztt Then
                                wrtp = True
                            End If
                        End If
                        If wrtp = True Then
                            Dim houk As String
                            Dim ro As Double
                            houk = "" : ro = 0.0
                            Call Calc_houkou(Gir_Pos_sDb(j).ix, Gir_Pos_sDb(j).iy, Gir_Pos_sDb(j).jx, Gir_Pos_sDb(j).jy, houk, ro)
                            ' Only X records are taken here; Y records stay unmarked for the next
                            ' pass.
                            If houk = "X" Then
                                ripos(j) = True
                            Else
                                Continue For
                            End If

                            Dim wro As Double
                            Dim tk3, tk4 As String
                            wro = 0.0
                            tk3 = "" : tk4 = ""
                            With Gir_Calc_sDb(zno)
                                .fug = Gir_Pos_sDb(j).kai & Gir_Pos_sDb(j).fug : .kai = Gir_Pos_sDb(j).kai
                                .ix = Gir_Pos_sDb(j).ix : .iy = Gir_Pos_sDb(j).iy : .iz = Gir_Pos_sDb(j).iz
                                .jx = Gir_Pos_sDb(j).jx : .jy = Gir_Pos_sDb(j).jy : .jz = Gir_Pos_sDb(j).jz
                                .lx = Gir_Pos_sDb(j).lx : .lv = Gir_Pos_sDb(j).lv : .ro = Gir_Pos_sDb(j).ro
                                tk3 = Gir_Pos_sDb(j).yox
                                Call Include_z_pos(.iz, .znm)
                                .hyo = Gir_Pos_sDb(j).hyo : .hyo_pos = Gir_Pos_sDb(j).hyo_pos
                                .tai = Gir_Pos_sDb(j).tai : .tai_pos = Gir_Pos_sDb(j).tai_pos : .tai_ten = Gir_Pos_sDb(j).tai_ten
                                .sig_L = Gir_Pos_sDb(j).sig_L : .jnt_L = Gir_Pos_sDb(j).jnt_L : .jnl_L = Gir_Pos_sDb(j).jnl_L
                                .sig_R = Gir_Pos_sDb(j).sig_R : .jnt_R = Gir_Pos_sDb(j).jnt_R : .jnl_R = Gir_Pos_sDb(j).jnl_R
                                .Fu_L = Gir_Pos_sDb(j).Fu_L : .Fd_L = Gir_Pos_sDb(j).Fd_L : .wb_L = Gir_Pos_sDb(j).wb_L
                                .Fu_R = Gir_Pos_sDb(j).Fu_R : .Fd_R = Gir_Pos_sDb(j).Fd_R : .wb_R = Gir_Pos_sDb(j).wb_R
                                .ynm = rc_vol_Y_nam(wka) : .xnm = rc_vol_X_nam(wta) : .hou = houk
                                ' wro stays 0, so Serch_sGir_BD never swaps ret_B and ret_D here.
                                ' A blank yox text sets lx to 0; otherwise Calc_yori converts it
                                ' with bb.
                                Call Serch_sGir_BD(.fug, CInt(wro), .bb, .dd, .dm)

                                If Len(Trim$(tk3)) <= 0 Then
                                    .lx = 0.0
                                Else
                                    Call Calc_yori(tk3, .bb, .lx)
                                End If
                                .jnt_C = Gir_Pos_sDb(j).jnt_C : .jnt_Cn = Gir_Pos_sDb(j).jnt_Cn
                            End With
                            zno = zno + 1
                        End If
                    Next
                Next
            Next
        Next

        For zka = 0 To rc_vol_Z_n
            For wta = 0 To rc_vol_X_n
                Dim j As Integer
                Dim ztp, ztt As Double
                Dim zkp As Integer
                For wka = 0 To rc_vol_Y_n
                    For j = 0 To Gir_sDb_Count
                        ' Records placed in the X pass are skipped here.
                        If ripos(j) = True Then Continue For
                        If Len(Trim$(Gir_Pos_sDb(j).fug)) <= 0 Then Continue For

                        Call Include_z_Area(rc_vol_Z_snm(zka), ztp, ztt, zkp)
                        Dim wrtp As Boolean

                        wrtp = False
                        If za_X(wta) = Gir_Pos_sDb(j).ix And za_Y(wka) = Gir_Pos_sDb(j).iy Then
                            If Gir_Pos_sDb(j).iz > ztp And Gir_Pos_sDb(j).iz <= ztt Then
                                wrtp = True
                            End If
                        End If
                        If wrtp = True Then
                            Dim houk As String
                            Dim ro As Double
                            houk = "" : ro = 0.0
                            Call Calc_houkou(Gir_Pos_sDb(j).ix, Gir_Pos_sDb(j).iy, Gir_Pos_sDb(j).jx, Gir_Pos_sDb(j).jy, houk, ro)
                            If houk = "Y" Then
                                ripos(j) = True
                            Else
                                Continue For
                            End If

                            Dim wro As Double
                            Dim tk3, tk4 As String
                            Dim iw1 As Integer
                            Dim iw2 As Integer

                            wro = 0.0
                            tk3 = "" : tk4 = ""
                            With Gir_Calc_sDb(zno)
                                .fug = Gir_Pos_sDb(j).kai & Gir_Pos_sDb(j).fug : .kai = Gir_Pos_sDb(j).kai
                                .ix = Gir_Pos_sDb(j).ix : .iy = Gir_Pos_sDb(j).iy : .iz = Gir_Pos_sDb(j).iz
                                .jx = Gir_Pos_sDb(j).jx : .jy = Gir_Pos_sDb(j).jy : .jz = Gir_Pos_sDb(j).jz
                                .lx = Gir_Pos_sDb(j).lx : .lv = Gir_Pos_sDb(j).lv : .ro = Gir_Pos_sDb(j).ro
                                tk3 = Gir_Pos_sDb(j).yox

                                Call Include_z_pos(.iz, .znm)
                                .hyo = Gir_Pos_sDb(j).hyo : .hyo_pos = Gir_Pos_sDb(j).hyo_pos
                                .tai = Gir_Pos_sDb(j).tai : .tai_pos = Gir_Pos_sDb(j).tai_pos : .tai_ten = Gir_Pos_sDb(j).tai_ten
                                .sig_L = Gir_Pos_sDb(j).sig_L : .jnt_L = Gir_Pos_sDb(j).jnt_L : .jnl_L = Gir_Pos_sDb(j).jnl_L
                                .sig_R = Gir_Pos_sDb(j).sig_R : .jnt_R = Gir_Pos_sDb(j).jnt_R : .jnl_R = Gir_Pos_sDb(j).jnl_R
                                .Fu_L = Gir_Pos_sDb(j).Fu_L : .Fd_L = Gir_Pos_sDb(j).Fd_L : .wb_L = Gir_Pos_sDb(j).wb_L
                                .Fu_R = Gir_Pos_sDb(j).Fu_R : .Fd_R = Gir_Pos_sDb(j).Fd_R : .wb_R = Gir_Pos_sDb(j).wb_R
                                .ynm = rc_vol_Y_nam(wka) : .xnm = rc_vol_X_nam(wta) : .hou = houk

                                .jnt_C = Gir_Pos_sDb(j).jnt_C : .jnt_Cn = Gir_Pos_sDb(j).jnt_Cn
                                ' iw2 receives ret_B and iw1 receives ret_D, so bb and dd end up
                                ' as in the X pass.
                                Call Serch_sGir_BD(.fug, CInt(wro), iw2, iw1, .dm)
                                .dd = iw1 : .bb = iw2

                                If Len(Trim$(tk3)) <= 0 Then
                                    .lx = 0.0
                                Else
                                    Call Calc_yori(tk3, .bb, .lx)
                                End If
                            End With
                            zno = zno + 1
                        End If
                    Next
                Next
            Next
        Next

        For j = 0 To Gir_sDb_Count
            If Len(Trim$(Gir_Pos_sDb(j).fug)) <= 0 Then Continue For
            If ripos(j) = False Then
                Dim houk As String
                Dim ro As Double
                houk = ""
                ro = 0.0
                Call Calc_houkou(Gir_Pos_sDb(j).ix, Gir_Pos_sDb(j).iy, Gir_Pos_sDb(j).jx, Gir_Pos_sDb(j).jy, houk, ro)

                Dim wro As Double
                Dim tk3, tk4 As String
                Dim iw1 As Integer, iw2 As Integer

                wro = 0
                tk3 = "" : tk4 = "" : iw1 = 0 : iw2 = 0

                With Gir_Calc_sDb(zno)
                    .fug = Gir_Pos_sDb(j).kai & Gir_Pos_sDb(j).fug : .kai = Gir_Pos_sDb(j).kai
                    .ix = Gir_Pos_sDb(j).ix : .iy = Gir_Pos_sDb(j).iy : .iz = Gir_Pos_sDb(j).iz
                    .jx = Gir_Pos_sDb(j).jx : .jy = Gir_Pos_sDb(j).jy : .jz = Gir_Pos_sDb(j).jz
                    .lx = Gir_Pos_sDb(j).lx : .lv = Gir_Pos_sDb(j).lv : .ro = Gir_Pos_sDb(j).ro
                    tk3 = Gir_Pos_sDb(j).yox

                    Call Include_z_pos(.iz, .znm)
                    .hyo = Gir_Pos_sDb(j).hyo : .hyo_pos = Gir_Pos_sDb(j).hyo_pos
                    .tai = Gir_Pos_sDb(j).tai : .tai_pos = Gir_Pos_sDb(j).tai_pos : .tai_ten = Gir_Pos_sDb(j).tai_ten
                    .sig_L = Gir_Pos_sDb(j).sig_L : .jnt_L = Gir_Pos_sDb(j).jnt_L : .jnl_L = Gir_Pos_sDb(j).jnl_L
                    .sig_R = Gir_Pos_sDb(j).sig_R : .jnt_R = Gir_Pos_sDb(j).jnt_R : .jnl_R = Gir_Pos_sDb(j).jnl_R
                    .Fu_L = Gir_Pos_sDb(j).Fu_L : .Fd_L = Gir_Pos_sDb(j).Fd_L : .wb_L = Gir_Pos_sDb(j).wb_L
                    .Fu_R = Gir_Pos_sDb(j).Fu_R : .Fd_R = Gir_Pos_sDb(j).Fd_R : .wb_R = Gir_Pos_sDb(j).wb_R
                    ' Remaining records get raw-coordinate names and the Calc_houkou direction.
                    .ynm = "Y " & Gir_Pos_sDb(j).iy : .xnm = "X " & Gir_Pos_sDb(j).ix : .hou = houk
                    ripos(j) = True

                    Call Serch_sGir_BD(.fug, CInt(wro), .bb, .dd, .dm)

                    If Len(Trim$(tk3)) <= 0 Then
                        .lx = 0.0
                    Else
                        Call Calc_yori(tk3, .bb, .lx)
                    End If
                    .jnt_C = Gir_Pos_sDb(j).jnt_C
                    .jnt_Cn = Gir_Pos_sDb(j).jnt_Cn
                End With
                zno = zno + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies Flo_Pos_Db records with a mark into Flo_Calc_sDb, matching on corner 1. The order is
    ''' z name (rc_vol_Z_nam 1 to rc_vol_Z_n + 1), Y grid line, X grid line, then source order; the
    ''' rest follow with raw-coordinate names. Each record also gets its Include_z_pos name as kai,
    ''' plus two slope factors.
    ''' </summary>
    Private Sub Set_Calc_Db_Position_Flo()

        Flo_Calc_sCount = -1
        For i As Integer = 0 To Flo_Db_Count
            Dim wfg As Boolean
            wfg = False
            If Len(Trim$(Flo_Pos_Db(i).fug)) > 0 Then wfg = True
            If wfg = True Then
                Flo_Calc_sCount = Flo_Calc_sCount + 1
            End If
        Next
        If Flo_Calc_sCount < 0 Then Flo_Calc_sCount = 0
        ReDim Flo_Calc_sDb(Flo_Calc_sCount)

        Dim zno, wka, wta As Integer
        zno = 0
        Dim ripos() As Boolean
        ReDim ripos(Flo_Db_Count)
        For zka = 1 To rc_vol_Z_n + 1
            For wka = 0 To rc_vol_Y_n
                For wta = 0 To rc_vol_X_n
                    Dim j As Integer
                    For j = 0 To Flo_Db_Count
                        If Len(Trim$(Flo_Pos_Db(j).fug)) <= 0 Then Continue For
                        Dim zz As String
                        zz = ""
                        Call Include_z_pos(Flo_Pos_Db(j).z1, zz)
                        If za_X(wta) = Flo_Pos_Db(j).x1 And za_Y(wka) = Flo_Pos_Db(j).y1 And rc_vol_Z_nam(zka) = zz Then
                            ripos(j) = True
                            With Flo_Calc_sDb(zno)
                                .fug = Flo_Pos_Db(j).fug
                                Dim kai As String
                                kai = "" : Call Include_z_pos(Flo_Pos_Db(j).z1, kai) : .kai = kai
                                .z1 = Flo_Pos_Db(j).z1
                                .x1 = Flo_Pos_Db(j).x1 : .y1 = Flo_Pos_Db(j).y1
                                .z2 = Flo_Pos_Db(j).z2
                                .x2 = Flo_Pos_Db(j).x2 : .y2 = Flo_Pos_Db(j).y2
                                .z3 = Flo_Pos_Db(j).z3
                                .x3 = Flo_Pos_Db(j).x3 : .y3 = Flo_Pos_Db(j).y3
                                .z4 = Flo_Pos_Db(j).z4
                                .x4 = Flo_Pos_Db(j).x4 : .y4 = Flo_Pos_Db(j).y4
                                .lv = Flo_Pos_Db(j).lv
                                .sx = Flo_Pos_Db(j).sx : .sy = Flo_Pos_Db(j).sy
                                .ox = Flo_Pos_Db(j).wx : .oy = Flo_Pos_Db(j).wy
                                ' slope_x is the true length over the plan length along corners 1
                                ' to 2 when their z differ, else 1.0; slope_y uses corners 1 and
                                ' 4. Example: dx 4000 and dz 3000 give 5000 / 4000 = 1.25.
                                If Not (.z1 = .z2) Then
                                    .slope_x = Math.Sqrt((.x2 - .x1) ^ 2 + (.z2 - .z1) ^ 2) / Math.Abs(.x2 - .x1)
                                Else
                                    .slope_x = 1.0
                                End If
                                If Not (.z1 = .z4) Then
                                    .slope_y = Math.Sqrt((.y4 - .y1) ^ 2 + (.z4 - .z1) ^ 2) / Math.Abs(.y4 - .y1)
                                Else
                                    .slope_y = 1.0
                                End If
                                ' Only one factor is kept: the larger stays and the other is reset
                                ' to 1.0, with slope_x reset when they are equal. Example: 1.25
                                ' and 1.0 keep slope_x 1.25 and slope_y 1.0.
                                If .slope_x > 0.0 And .slope_y > 0.0 Then
                                    If (.slope_x > .slope_y) Then
                                        .slope_y = 1.0
                                    Else
                                        .slope_x = 1.0
                                    End If
                                End If

                                Call Include_z_pos(.z1, .znm) : .ynm = rc_vol_Y_nam(wka) : .xnm = rc_vol_X_nam(wta)
                                zno = zno + 1
                            End With
                        End If
                    Next
                Next
            Next
        Next

        For j = 0 To Flo_Db_Count
            If Len(Trim$(Flo_Pos_Db(j).fug)) <= 0 Then Continue For
            If ripos(j) = False Then
                With Flo_Calc_sDb(zno)
                    .fug = Flo_Pos_Db(j).fug
                    Dim kai As String
                    kai = "" : Call Include_z_pos(Flo_Pos_Db(j).z1, kai) : .kai = kai
                    .z1 = Flo_Pos_Db(j).z1
                    .x1 = Flo_Pos_Db(j).x1 : .y1 = Flo_Pos_Db(j).y1
                    .z2 = Flo_Pos_Db(j).z2
                    .x2 = Flo_Pos_Db(j).x2 : .y2 = Flo_Pos_Db(j).y2
                    .z3 = Flo_Pos_Db(j).z3
                    .x3 = Flo_Pos_Db(j).x3 : .y3 = Flo_Pos_Db(j).y3
                    .z4 = Flo_Pos_Db(j).z4
                    .x4 = Flo_Pos_Db(j).x4 : .y4 = Flo_Pos_Db(j).y4
                    .lv = Flo_Pos_Db(j).lv
                    .sx = Flo_Pos_Db(j).sx : .sy = Flo_Pos_Db(j).sy
                    .ox = Flo_Pos_Db(j).wx : .oy = Flo_Pos_Db(j).wy
                    If Not (.z1 = .z2) Then
                        .slope_x = Math.Sqrt((.x2 - .x1) ^ 2 + (.z2 - .z1) ^ 2) / Math.Abs(.x2 - .x1)
                    Else
                        .slope_x = 1.0
                    End If
                    If Not (.z1 = .z4) Then
                        .slope_y = Math.Sqrt((.y4 - .y1) ^ 2 + (.z4 - .z1) ^ 2) / Math.Abs(.y4 - .y1)
                    Else
                        .slope_y = 1.0
                    End If
                    If .slope_x > 0.0 And .slope_y > 0.0 Then
                        If (.slope_x > .slope_y) Then
                            .slope_y = 1.0
                        Else
                            .slope_x = 1.0
                        End If
                    End If

                    Call Include_z_pos(.z1, .znm) : .ynm = "Y " & Flo_Pos_Db(j).y1 : .xnm = "X " & Flo_Pos_Db(j).x1
                    zno = zno + 1
                End With
            End If
        Next

    End Sub

    ''' <summary>
    ''' One record generated from a Flo line and written as a B_ line. Its ends are local grid
    ''' points, iz and jz come from the Flo corners 1 and 2, and slope scales the printed length.
    ''' </summary>
    Public Structure Cbe_Calc_sDb_Lst
        Dim fug As String
        Dim kai As String
        Dim ix, iy, iz As Double
        Dim jx, jy, jz As Double
        Dim lx, lv As Double
        Dim bb, dd As Double
        Dim hou As String
        Dim sig_fu_i As String
        Dim sig_fu_j As String
        ''' <summary>
        ''' Mark and bb of the first other-direction local line through each end, from
        ''' Serch_Cbe_kansyou. The bb also scales the ren search band and the "剛接" kz adjustment.
        ''' </summary>
        Dim crs_fu_i As String
        Dim crs_fu_j As String
        Dim crs_bb_i As Double
        Dim crs_bb_j As Double
        ''' <summary>
        ''' ren partner at each end and its lv: either given on the Flo line (with this record's own
        ''' lv) or found by the band search.
        ''' </summary>
        Dim ren_fu_i As String
        Dim ren_fu_j As String
        Dim ren_lv_i As Double
        Dim ren_lv_j As Double
        Dim slope As Double
        Dim znm, ynm, xnm As String
        Dim mas_fu, mas_hh As String
        Dim flo, hyo, hyo_pos As String
        Dim tai, tai_pos, tai_ten As String
        Dim sig_L As String
        Dim jnt_L As String
        Dim jnl_L As String
        Dim sig_R As String
        Dim jnt_R As String
        Dim jnl_R As String

    End Structure
    ''' <summary>
    ''' One record placed by Set_Calc_Db_Position_Col, with fug carrying the kai prefix. The link
    ''' fields are filled in Sort_Db_Position_Data, and the ten ptp..pps groups feed the "ﾊﾟﾈﾙｿﾞｰﾝ"
    ''' lines.
    ''' </summary>
    Public Structure Col_Calc_sDb_Lst
        Dim fug As String
        Dim kai As String
        Dim ix, iy, iz As Double
        Dim jx, jy, jz As Double
        Dim lx, ly As Double
        Dim ro As Integer
        Dim bb, dd As Double
        ''' <summary>
        ''' Set to "柱" and the mark of a record that starts at this record's j-end.
        ''' </summary>
        Dim us, uf As String
        ''' <summary>
        ''' Set to "柱" or "梁" and the mark of the member found at this record's i-end; dv holds that
        ''' Gir lv.
        ''' </summary>
        Dim ds, df As String
        Dim dv As Double
        Dim znm1, znm2, ynm, xnm As String
        Dim yox, yoy As String
        Dim koz, bui As String
        Dim hyo, hyo_pos As String
        Dim tai, tai_pos As String
        Dim sig_L, jnt_L, jnl_L, sig_R As String
        Dim bpl_fu, bpl_lv As String
        ''' <summary>
        ''' Groups 0 to 9: group k ends slot k's "ﾊﾟﾈﾙｿﾞｰﾝ" line, and Val(pdxK) &gt; 0 also lets a
        ''' slot without a mark be written.
        ''' </summary>
        Dim ptp0, pat0, psy0, pdx0, pdy0, plv0, pps0 As String
        Dim ptp1, pat1, psy1, pdx1, pdy1, plv1, pps1 As String
        Dim ptp2, pat2, psy2, pdx2, pdy2, plv2, pps2 As String
        Dim ptp3, pat3, psy3, pdx3, pdy3, plv3, pps3 As String
        Dim ptp4, pat4, psy4, pdx4, pdy4, plv4, pps4 As String
        Dim ptp5, pat5, psy5, pdx5, pdy5, plv5, pps5 As String
        Dim ptp6, pat6, psy6, pdx6, pdy6, plv6, pps6 As String
        Dim ptp7, pat7, psy7, pdx7, pdy7, plv7, pps7 As String
        Dim ptp8, pat8, psy8, pdx8, pdy8, plv8, pps8 As String
        Dim ptp9, pat9, psy9, pdx9, pdy9, plv9, pps9 As String
    End Structure
    ''' <summary>
    ''' One record placed by Set_Calc_Db_Position_Flo. Corners 1-2 and 4-3 form the X edges, and 1-4
    ''' and 2-3 the Y edges. jx1 to jy2 bound the inner frame, and wx, wy are the clear lengths
    ''' computed in Sort_Db_Position_Data.
    ''' </summary>
    Public Structure Flo_Calc_sDb_Lst
        Dim fug As String
        Dim kai As String
        Dim z1, x1, y1 As Double
        Dim z2, x2, y2 As Double
        Dim z3, x3, y3 As Double
        Dim z4, x4, y4 As Double
        Dim lv As String
        Dim sx, sy As Double
        ''' <summary>
        ''' Set by Set_Calc_Db_Position_Flo; only the larger of the two stays above 1.0.
        ''' </summary>
        Dim slope_x, slope_y As Double
        Dim jx1, jy1 As Double
        Dim jx2, jy2 As Double
        Dim ox, oy As Double
        Dim wx, wy As Double
        Dim znm, ynm, xnm As String
    End Structure

    ''' <summary>
    ''' One record placed by Set_Calc_Db_Position_Gir, with fug carrying the kai prefix. dm is True
    ''' for the "ﾀﾞﾐｰ" type, which makes the rlm/rta searches and the G_ output skip the record.
    ''' col_*, gfu_* and dis are filled in Sort_Db_Position_Data.
    ''' </summary>
    Public Structure Gir_Calc_sDb_Lst
        Dim fug As String
        Dim kai As String
        Dim dm As Boolean
        Dim ix, iy, iz As Double
        Dim jx, jy, jz As Double
        Dim lx, lv, ro As Double
        Dim b_L As String
        Dim b_C As String
        Dim b_R As String
        Dim bb, dd, dis As Double
        Dim l_L As String
        Dim l_C As String
        Dim l_R As String
        Dim hou, yox As String
        ''' <summary>
        ''' Members at the i-end (col_l*) and j-end (col_r*): mark, "C" plus the lx or ly used, and
        ''' ro as text.
        ''' </summary>
        Dim col_ld As String
        Dim col_rd As String
        Dim col_ly As String
        Dim col_ry As String
        Dim col_lr As String
        Dim col_rr As String

        Dim hyo As String
        Dim hyo_pos As String
        Dim tai As String
        Dim tai_pos As String
        Dim tai_ten As String
        Dim sig_L As String
        Dim jnt_L As String
        Dim jnl_L As String
        Dim sig_R As String
        Dim jnt_R As String
        Dim jnl_R As String
        Dim sig_ele_L As String
        Dim jnt_ele_L As String
        Dim sig_ele_R As String
        Dim jnt_ele_R As String
        Dim Fu_L As String
        Dim Fd_L As String
        Dim wb_L As String
        Dim Fu_R As String
        Dim Fd_R As String
        Dim wb_R As String
        ''' <summary>
        ''' Mark of a same-direction Gir record sharing the i-end or j-end, searched only when that
        ''' end was found through Serch_Gir_Cross.
        ''' </summary>
        Dim gfu_L As String
        Dim gfu_R As String
        Dim znm, ynm, xnm As String

        Dim jnt_C As String
        Dim jnt_Cn As String
    End Structure
End Module
