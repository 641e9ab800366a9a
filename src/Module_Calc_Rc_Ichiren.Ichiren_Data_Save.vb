' Writes one takeoff input file per member kind, from the *_Calc_Db arrays for foundations,
' columns, girders with small beams, slabs and walls. It returns at once unless at least one of
' seven position database files in Data_Dir exists and is non-empty. Otherwise it builds
' cumulative grid coordinates, loads and sorts position data, then handles the kinds in a fixed
' order indexed 0 to 4 by now_bui. Each kind deletes its old data and temp files and, when its
' count is not negative, rewrites the data file through file number 12, closing it before the next
' kind opens that number again. Each record is a group of lines that all start with a key such as
' "C_3" plus ele_k, followed by a tag naming what the line holds; members with structure code S
' are left out.
Option Strict Off
Option Explicit On
Partial Module Module_Calc_Rc_Ichiren
    ''' <summary>
    ''' Takes no parameters and returns nothing. It reads module-level settings (Data_Dir, the path
    ''' arrays, grid spans, ground levels) and the *_Calc_Db arrays with their counts, and its only
    ''' results are the files on disk.
    ''' </summary>
    Public Sub Calc_Rc_Ichiren()
        Dim i As Integer
        Dim j As Integer
        Dim h_path As String = ""
        Dim data_line As String = ""
        Dim temp_line As String = ""

        Dim flg As Boolean = False


        ' flg becomes True when any one of the seven position database files exists with a length
        ' above zero. Dir returns an empty string for a missing path, so the Len test keeps
        ' FileLen from being called on a file that is not there.
        h_path = Data_Dir & "\" & Grd_Pos_DB_path
        If Len(Dir(h_path, FileAttribute.Normal)) > 0 Then
            If FileLen(h_path) > 0 Then flg = True
        End If
        h_path = Data_Dir & "\" & Col_Pos_DB_path
        If Len(Dir(h_path, FileAttribute.Normal)) > 0 Then
            If FileLen(h_path) > 0 Then flg = True
        End If
        h_path = Data_Dir & "\" & Gir_Pos_DB_path
        If Len(Dir(h_path, FileAttribute.Normal)) > 0 Then
            If FileLen(h_path) > 0 Then flg = True
        End If
        h_path = Data_Dir & "\" & Fnd_Pos_DB_path
        If Len(Dir(h_path, FileAttribute.Normal)) > 0 Then
            If FileLen(h_path) > 0 Then flg = True
        End If
        h_path = Data_Dir & "\" & Flo_Pos_DB_path
        If Len(Dir(h_path, FileAttribute.Normal)) > 0 Then
            If FileLen(h_path) > 0 Then flg = True
        End If
        h_path = Data_Dir & "\" & Wal_Pos_DB_path
        If Len(Dir(h_path, FileAttribute.Normal)) > 0 Then
            If FileLen(h_path) > 0 Then flg = True
        End If
        h_path = Data_Dir & "\" & Gmas_Pos_DB_path
        If Len(Dir(h_path, FileAttribute.Normal)) > 0 Then
            If FileLen(h_path) > 0 Then flg = True
        End If

        ' With all seven files missing or empty the routine returns before touching any output
        ' file, so output from an earlier run stays as it was.
        If flg = False Then Exit Sub

        Dim p1 As Double
        Dim p2 As Double
        Dim p3 As Double
        Dim p4 As Double
        Dim p5 As Double
        Dim p6 As Double
        Dim p7 As Double
        Dim p8 As Double
        Dim p9 As Double
        Dim p10 As Double

        Dim pp1 As Integer
        Dim pp2 As Integer
        Dim pp3 As Integer

        Dim bb As String = ""
        ' za_X, za_Y and za_Z hold running sums of the spans, so index i is the coordinate of
        ' gridline i measured from gridline 0. With rc_vol_X_n = 2 and spans 6000 and 7000, za_X
        ' becomes 0, 6000, 13000. Each spn array needs at least n entries starting at index 0.
        ReDim za_X(rc_vol_X_n)
        ReDim za_Y(rc_vol_Y_n)
        ReDim za_Z(rc_vol_Z_n)
        za_X(0) = 0
        For i = 1 To rc_vol_X_n
            za_X(i) = za_X(i - 1) + rc_vol_X_spn(i - 1)
        Next
        za_Y(0) = 0
        For i = 1 To rc_vol_Y_n
            za_Y(i) = za_Y(i - 1) + rc_vol_Y_spn(i - 1)
        Next
        za_Z(0) = 0
        For i = 1 To rc_vol_Z_n
            za_Z(i) = za_Z(i - 1) + rc_vol_Z_spn(i - 1)
        Next
        ' Get_Db_Position_Data runs before Sort_Db_Position_Data, and both run before any
        ' *_Calc_Db array or count is read below.
        Get_Db_Position_Data()
        Sort_Db_Position_Data()


        Dim now_bui = 0
        Dim getm1 As Integer
        Dim dx1 As Integer
        Dim dz1 As Integer
        Dim gir_flg As Boolean
        Dim cbe_flg As Boolean
        Dim span_len As Double

        '##################################################################################
        '         基礎・柱・梁の最終データ作成
        '##################################################################################
        now_bui = 0
        ' For each kind the old data file and temp file are deleted only when they exist with
        ' non-zero length; a zero-length file is left in place. The data file is then recreated
        ' empty by FileOpen in Output mode. This routine writes nothing to the temp file.
        If Len(Dir(Input_Rcichiren_Data_path(now_bui), FileAttribute.Normal)) > 0 Then
            If FileLen(Input_Rcichiren_Data_path(now_bui)) > 0 Then
                Kill(Input_Rcichiren_Data_path(now_bui))
            End If
        End If
        If Len(Dir(Input_Rcichiren_Temp_path(now_bui), FileAttribute.Normal)) > 0 Then
            If FileLen(Input_Rcichiren_Temp_path(now_bui)) > 0 Then
                Kill(Input_Rcichiren_Temp_path(now_bui))
            End If
        End If

        ' The empty branch means nothing to write. A negative count means no entries, so no data
        ' file is opened, and if the old one was deleted above, none exists afterwards.
        If Fnd_Calc_Count < 0 Then
        Else

            ' Every section reuses file number 12. This works only because each section calls
            ' FileClose(12) before the next FileOpen(12).
            FileOpen(12, Input_Rcichiren_Data_path(now_bui), OpenMode.Output)

            For i = 0 To Fnd_Calc_Count

                ' Entries with a blank sign are skipped, but numbering still follows the array
                ' index, so numbers can have gaps: a blank entry at index 1 gives F_1 and then
                ' F_3.
                With Fnd_Calc_Db(i)
                    If Len(Trim(.fug)) <= 0 Then
                        Continue For
                    End If

                    ' data_line is the record key: prefix, one-based index and the ele_k
                    ' separator. It starts every line of the record so that the lines can be
                    ' grouped again.
                    data_line = "F_" & (i + 1) & ele_k
                    ' The header line has the same shape for every kind: key, tag, prefixed
                    ' number, sign, a "Z / Y / X" location label, two level names (here both carry
                    ' the foundation marker) and a trailing field set to 1.
                    temp_line = data_line & "区分番号" & ele_k & "F_" & (i + 1)
                    temp_line = temp_line & ele_k & .fug
                    temp_line = temp_line & ele_k & .znm & " / " & .ynm & " / " & .xnm
                    temp_line = temp_line & ele_k & .znm & "(基礎)" & ele_k & .znm & "(基礎)"
                    temp_line = temp_line & ele_k & "1"
                    PrintLine(12, temp_line)

                    temp_line = data_line & "基礎配置"
                    temp_line = temp_line & ele_k & .fug
                    temp_line = temp_line & ele_k & CStr(.lv)
                    PrintLine(12, temp_line)

                    ' The column line holds the column sign followed by two empty fields.
                    temp_line = data_line & "柱配置"
                    temp_line = temp_line & ele_k & .cfu
                    temp_line = temp_line & ele_k & ele_k
                    PrintLine(12, temp_line)

                    temp_line = data_line & "梁配置"
                    ' Four beam entries in the order L, R, U, D, each written as sign, level and two
                    ' empty fields (width, depth), the layout the 個別基礎 screen writes.
                    temp_line = temp_line & ele_k & .gfu_L & ele_k & CStr(.glv_L) & "||"
                    temp_line = temp_line & ele_k & .gfu_R & ele_k & CStr(.glv_R) & "||"
                    temp_line = temp_line & ele_k & .gfu_U & ele_k & CStr(.glv_U) & "||"
                    temp_line = temp_line & ele_k & .gfu_D & ele_k & CStr(.glv_D) & "||"
                    PrintLine(12, temp_line)

                End With
            Next i

            FileClose(12)
        End If

        now_bui = 1
        If Len(Dir(Input_Rcichiren_Data_path(now_bui), FileAttribute.Normal)) > 0 Then
            If FileLen(Input_Rcichiren_Data_path(now_bui)) > 0 Then
                Kill(Input_Rcichiren_Data_path(now_bui))
            End If
        End If
        If Len(Dir(Input_Rcichiren_Temp_path(now_bui), FileAttribute.Normal)) > 0 Then
            If FileLen(Input_Rcichiren_Temp_path(now_bui)) > 0 Then
                Kill(Input_Rcichiren_Temp_path(now_bui))
            End If
        End If

        If Col_Calc_Count < 0 Then
        Else


            FileOpen(12, Input_Rcichiren_Data_path(now_bui), OpenMode.Output)

            ' For each column the loop scans the girder array eight times and the foundation array
            ' once, so the run time grows with columns times girders.
            For i = 0 To Col_Calc_Count

                With Col_Calc_Db(i)
                    If Len(Trim(.fug)) <= 0 Then
                        Continue For
                    End If

                    ' Col_Ele_Get sets the module-level Col_Bui and Col_Koz that the next two
                    ' checks read, so the call must stay before them. Foundation columns (基礎柱) and
                    ' members with code S get no record in this file.
                    Call Col_Ele_Get(.fug, "", "")
                    If Col_Bui = "基礎柱" Then
                        Continue For
                    End If

                    If Col_Koz = "S" Then Continue For


                    data_line = "C_" & (i + 1) & ele_k
                    temp_line = data_line & "区分番号" & ele_k & "C_" & (i + 1)
                    temp_line = temp_line & ele_k & .fug
                    temp_line = temp_line & ele_k & .znm1 & " / " & .ynm & " / " & .xnm
                    ' Unlike the foundation header, the two level fields here are separate values,
                    ' znm1 and znm2.
                    temp_line = temp_line & ele_k & .znm1 & ele_k & .znm2
                    temp_line = temp_line & ele_k & "1"
                    PrintLine(12, temp_line)

                    getm1 = CInt(.jz - .iz) 'm1 の面芯間距離を、i端とj端の差の距離として求める

                    ' CInt in getm1 rounds to the nearest integer and sends halves to the even
                    ' value, so a difference of 3500.5 is written as 3500 and 3501.5 as 3502.
                    temp_line = data_line & "柱配置"
                    temp_line = temp_line & ele_k & .fug
                    temp_line = temp_line & ele_k & CStr(getm1) & "|内法長さ直接入力"
                    PrintLine(12, temp_line)


                    ' Serch_Fnd_DDf is called with the bottom connection .df and the variables dz1
                    ' and dx1, which are read later for base offsets. When .ds equals the
                    ' foundation word, dx1 is then replaced by the level of the first non-blank
                    ' foundation whose ix, iy and iz equal the column's i-end. With no match, dx1
                    ' keeps the value it had.
                    Serch_Fnd_DDf(.df, dz1, dx1)


                    If .ds = "基礎" Then
                        For j = 0 To Fnd_Calc_Count
                            If Len(Trim(Fnd_Calc_Db(j).fug)) > 0 _
                            And Fnd_Calc_Db(j).ix = .ix _
                            And Fnd_Calc_Db(j).iy = .iy _
                            And Fnd_Calc_Db(j).iz = .iz Then

                                dx1 = Fnd_Calc_Db(j).lv
                                Exit For

                            End If
                        Next j
                    End If



                    ' These arrays are declared with bounds inside the loop body, so each column
                    ' starts with fresh ones: cflg4 all False, beam slots holding Nothing strings
                    ' and 0 doubles. cflg4 has one flag per girder entry and marks girders already
                    ' placed in a slot for this column, so one girder fills at most one slot
                    ' across the top and base sets.
                    Dim cflg4(Gir_Calc_Count) As Boolean
                    Dim gfu1(3) As String
                    Dim gdd1(3) As Double
                    Dim grlv1(3) As Double
                    Dim glvl1(3) As String
                    Dim vi1 = 0


                    ' Slots 0 and 1 take up to two non-blank, non-dummy girders whose j-end equals
                    ' the column top (jx, jy, jz). Slots 2 and 3 take up to two whose i-end equals
                    ' it. Each pass stops at its first match, and the flag check makes the second
                    ' pass of each pair find a different girder. Slots with no matching girder
                    ' stay empty.
                    For j = 0 To Gir_Calc_Count
                        If Len(Trim(Gir_Calc_Db(j).fug)) > 0 _
                        And Gir_Calc_Db(j).dm = False _
                        And Gir_Calc_Db(j).jx = .jx _
                        And Gir_Calc_Db(j).jy = .jy _
                        And Gir_Calc_Db(j).jz = .jz Then

                            gfu1(0) = Gir_Calc_Db(j).fug
                            glvl1(0) = Gir_Calc_Db(j).lv
                            grlv1(0) = Gir_Calc_Db(j).bb
                            gdd1(0) = Gir_Calc_Db(j).dd
                            cflg4(j) = True
                            Exit For

                        End If
                    Next j

                    For j = 0 To Gir_Calc_Count
                        If cflg4(j) = False Then
                            If Len(Trim(Gir_Calc_Db(j).fug)) > 0 _
                            And Gir_Calc_Db(j).dm = False _
                            And Gir_Calc_Db(j).jx = .jx _
                            And Gir_Calc_Db(j).jy = .jy _
                            And Gir_Calc_Db(j).jz = .jz Then

                                gfu1(1) = Gir_Calc_Db(j).fug
                                glvl1(1) = Gir_Calc_Db(j).lv
                                grlv1(1) = Gir_Calc_Db(j).bb
                                gdd1(1) = Gir_Calc_Db(j).dd
                                cflg4(j) = True
                                Exit For

                            End If
                        End If
                    Next j

                    For j = 0 To Gir_Calc_Count
                        If cflg4(j) = False Then
                            If Len(Trim(Gir_Calc_Db(j).fug)) > 0 _
                            And Gir_Calc_Db(j).dm = False _
                            And Gir_Calc_Db(j).ix = .jx _
                            And Gir_Calc_Db(j).iy = .jy _
                            And Gir_Calc_Db(j).iz = .jz Then

                                gfu1(2) = Gir_Calc_Db(j).fug
                                glvl1(2) = Gir_Calc_Db(j).lv
                                grlv1(2) = Gir_Calc_Db(j).bb
                                gdd1(2) = Gir_Calc_Db(j).dd
                                cflg4(j) = True
                                Exit For

                            End If
                        End If
                    Next j

                    For j = 0 To Gir_Calc_Count
                        If cflg4(j) = False Then
                            If Len(Trim(Gir_Calc_Db(j).fug)) > 0 _
                            And Gir_Calc_Db(j).dm = False _
                            And Gir_Calc_Db(j).ix = .jx _
                            And Gir_Calc_Db(j).iy = .jy _
                            And Gir_Calc_Db(j).iz = .jz Then

                                gfu1(3) = Gir_Calc_Db(j).fug
                                glvl1(3) = Gir_Calc_Db(j).lv
                                grlv1(3) = Gir_Calc_Db(j).bb
                                gdd1(3) = Gir_Calc_Db(j).dd
                                cflg4(j) = True
                                Exit For

                            End If
                        End If
                    Next j

                    ' The same slot scheme is applied at the column base (ix, iy, iz): slots 0 and
                    ' 1 for girders ending there, slots 2 and 3 for girders starting there. cflg4
                    ' is not reset, so a girder already placed at the top is not taken again here.
                    Dim gfu2(3) As String
                    Dim gdd2(3) As Double
                    Dim grlv2(3) As Double
                    Dim glvl2(3) As String

                    For j = 0 To Gir_Calc_Count
                        If cflg4(j) = False Then
                            If Len(Trim(Gir_Calc_Db(j).fug)) > 0 _
                            And Gir_Calc_Db(j).dm = False _
                            And Gir_Calc_Db(j).jx = .ix _
                            And Gir_Calc_Db(j).jy = .iy _
                            And Gir_Calc_Db(j).jz = .iz Then

                                gfu2(0) = Gir_Calc_Db(j).fug
                                glvl2(0) = Gir_Calc_Db(j).lv
                                grlv2(0) = Gir_Calc_Db(j).bb
                                gdd2(0) = Gir_Calc_Db(j).dd
                                cflg4(j) = True
                                Exit For
                            End If
                        End If
                    Next j
                    For j = 0 To Gir_Calc_Count
                        If cflg4(j) = False Then
                            If Len(Trim(Gir_Calc_Db(j).fug)) > 0 _
                            And Gir_Calc_Db(j).dm = False _
                            And Gir_Calc_Db(j).jx = .ix _
                            And Gir_Calc_Db(j).jy = .iy _
                            And Gir_Calc_Db(j).jz = .iz Then

                                gfu2(1) = Gir_Calc_Db(j).fug
                                glvl2(1) = Gir_Calc_Db(j).lv
                                grlv2(1) = Gir_Calc_Db(j).bb
                                gdd2(1) = Gir_Calc_Db(j).dd
                                cflg4(j) = True
                                Exit For
                            End If
                        End If
                    Next j
                    For j = 0 To Gir_Calc_Count
                        If cflg4(j) = False Then
                            If Len(Trim(Gir_Calc_Db(j).fug)) > 0 _
                            And Gir_Calc_Db(j).dm = False _
                            And Gir_Calc_Db(j).ix = .ix _
                            And Gir_Calc_Db(j).iy = .iy _
                            And Gir_Calc_Db(j).iz = .iz Then

                                gfu2(2) = Gir_Calc_Db(j).fug
                                glvl2(2) = Gir_Calc_Db(j).lv
                                grlv2(2) = Gir_Calc_Db(j).bb
                                gdd2(2) = Gir_Calc_Db(j).dd
                                cflg4(j) = True
                                Exit For
                            End If
                        End If
                    Next j
                    For j = 0 To Gir_Calc_Count
                        If cflg4(j) = False Then
                            If Len(Trim(Gir_Calc_Db(j).fug)) > 0 _
                            And Gir_Calc_Db(j).dm = False _
                            And Gir_Calc_Db(j).ix = .ix _
                            And Gir_Calc_Db(j).iy = .iy _
                            And Gir_Calc_Db(j).iz = .iz Then

                                gfu2(3) = Gir_Calc_Db(j).fug
                                glvl2(3) = Gir_Calc_Db(j).lv
                                grlv2(3) = Gir_Calc_Db(j).bb
                                gdd2(3) = Gir_Calc_Db(j).dd
                                cflg4(j) = True
                                Exit For
                            End If
                        End If
                    Next j

                    ' Calc_Panel is given the sign, dd and level of the four top girders together
                    ' with p1 to p3, which are then read and shifted by the column's top
                    ' coordinate jz. The base set goes through the same call with p4 to p6 zeroed
                    ' first, and those results are shifted by iz.
                    Call Calc_Panel(gfu1(0), gdd1(0), glvl1(0), _
                                    gfu1(1), gdd1(1), glvl1(1), _
                                    gfu1(2), gdd1(2), glvl1(2), _
                                    gfu1(3), gdd1(3), glvl1(3), _
                                    p1, p2, p3)
                    p1 += .jz
                    p2 += .jz
                    p3 += .jz

                    p4 = 0
                    p5 = 0
                    p6 = 0
                    Call Calc_Panel(gfu2(0), gdd2(0), glvl2(0), _
                                    gfu2(1), gdd2(1), glvl2(1), _
                                    gfu2(2), gdd2(2), glvl2(2), _
                                    gfu2(3), gdd2(3), glvl2(3), _
                                    p4, p5, p6)
                    p4 += .iz
                    p5 += .iz
                    p6 += .iz


                    ' When the upper connection text .us contains the column word, the top height
                    ' p7 takes p2; otherwise it takes p1. p8 takes p3 in both cases. With p1 =
                    ' 3500, p2 = 3300 and p3 = 2900, a column above gives p7 3300 and p8 2900.
                    If InStr(1, .us, "柱") <> 0 Then
                        p7 = p2
                        p8 = p3
                    Else

                        p7 = p1
                        p8 = p3

                    End If


                    If InStr(1, .ds, "基礎") <> 0 Then
                        p9 = p5
                    Else
                        p9 = p5 + dx1 + rc_sGl_lvl + rc_gGl_lvl
                    End If
                    p10 = p6

                    ' Every branch of this chain sets p9. The beam test comes before the
                    ' foundation test, so a .ds containing both words takes the beam branch. Beam
                    ' base: p9 = iz + dv and p10 = p9 - dz1, so iz 0, dv 600 and dz1 800 give 600
                    ' and -200. Foundation base: p9 = p5 and p10 = iz + dx1. Otherwise p9 = p5 and
                    ' p10 keeps p6.
                    If InStr(1, .ds, "梁") <> 0 Then
                        p9 = Col_Calc_Db(i).iz + .dv
                        p10 = p9 - dz1
                    ElseIf InStr(1, .ds, "基礎") <> 0 Then
                        p9 = p5
                        p10 = Col_Calc_Db(i).iz + dx1
                        Dim col_pos_jz As Double = Col_Pos_Db(i).jz
                    Else
                        p9 = p5

                    End If

                    Dim r7 As Integer
                    Dim r8 As Integer
                    Dim r9 As Integer
                    r7 = 0
                    r8 = 0
                    r9 = 0

                    ' r7 is how far p9 lies below zero after adding rc_sGl_lvl - rc_gGl_lvl;
                    ' otherwise it stays 0. With rc_sGl_lvl 0, rc_gGl_lvl 300 and p9 -200, the sum
                    ' is -500 and r7 is 500.
                    If rc_sGl_lvl - rc_gGl_lvl + p9 < 0 Then
                        r7 = CInt(Math.Abs(rc_sGl_lvl - rc_gGl_lvl + p9))
                    End If

                    Dim kbz4 As Double
                    kbz4 = 0

                    ' Only foundation-base columns get kbz4 = iz + dx1 + dz1 and r8 = p9 - kbz4,
                    ' written as the negated difference. When kbz4 is negative, r9 is the smaller
                    ' of |kbz4| and r8. With kbz4 -800 and p9 -200, r8 is 600; 800 is larger, so
                    ' r9 is 600. Other columns write kbz4, r8 and r9 as 0.
                    If InStr(1, .ds, "基礎") <> 0 Then
                        kbz4 = Col_Calc_Db(i).iz + dx1 + dz1

                        r8 = CInt((kbz4 - p9) * -1)

                        If kbz4 < 0 Then
                            If Math.Abs(kbz4) > r8 Then
                                r9 = r8
                            Else
                                r9 = CInt(Math.Abs(kbz4))
                            End If

                        End If

                    End If

                    pp1 = 0
                    pp2 = 0

                    ' pp1 is p7 - p8, pp2 is p9 - p10 and pp3 is p8 - p9, each rounded by CInt; a
                    ' difference beyond the Integer range throws OverflowException. With p7 3500,
                    ' p8 2900, p9 200 and p10 -400: pp1 600, pp2 600, pp3 2700.
                    pp1 = CInt(p7 - p8)
                    pp2 = CInt(p9 - p10)
                    pp3 = CInt(p8 - p9)

                    ' The field order on this line is pp3, pp1, pp2, r7, r8, r9, which is not the
                    ' order the values were computed in.
                    temp_line = data_line & "直接入力値"
                    temp_line = temp_line & ele_k & pp3
                    temp_line = temp_line & ele_k & pp1 & ele_k & pp2
                    temp_line = temp_line & ele_k & r7 & ele_k & r8 & ele_k & r9
                    PrintLine(12, temp_line)

                    ' The absolute values are written as base p9, top p7, then kbz4, which is 0
                    ' unless the base is a foundation.
                    temp_line = data_line & "柱絶対座標値"
                    temp_line = temp_line & ele_k & p9 & ele_k & p7 & ele_k & kbz4
                    PrintLine(12, temp_line)

                    temp_line = data_line & "柱頭接続部材"
                    temp_line = temp_line & ele_k & .uf
                    temp_line = temp_line & ele_k
                    PrintLine(12, temp_line)

                    ' These tests compare .ds for equality, while the height logic above used
                    ' InStr. A .ds that only contains one of the words gets its heights from that
                    ' branch but gets no 柱脚接続部材 line. The extra field holds dx1 for a foundation,
                    ' nothing for a column and dv for a beam.
                    If .ds = "基礎" Then
                        temp_line = data_line & "柱脚接続部材"
                        temp_line = temp_line & ele_k & .df
                        temp_line = temp_line & ele_k & dx1
                        PrintLine(12, temp_line)

                    ElseIf .ds = "柱" Then
                        temp_line = data_line & "柱脚接続部材"
                        temp_line = temp_line & ele_k & .df
                        temp_line = temp_line & ele_k
                        PrintLine(12, temp_line)
                    ElseIf .ds = "梁" Then
                        temp_line = data_line & "柱脚接続部材"
                        temp_line = temp_line & ele_k & .df
                        temp_line = temp_line & ele_k & .dv
                        PrintLine(12, temp_line)
                    End If

                    ' Each slot writes its sign and level. Empty slots give empty fields, so both
                    ' lines always hold four pairs in slot order.
                    temp_line = data_line & "柱頭梁配置"
                    temp_line = temp_line & ele_k & gfu1(0) & ele_k & glvl1(0)
                    temp_line = temp_line & ele_k & gfu1(1) & ele_k & glvl1(1)
                    temp_line = temp_line & ele_k & gfu1(2) & ele_k & glvl1(2)
                    temp_line = temp_line & ele_k & gfu1(3) & ele_k & glvl1(3)
                    PrintLine(12, temp_line)

                    temp_line = data_line & "柱脚梁配置"
                    temp_line = temp_line & ele_k & gfu2(0) & ele_k & glvl2(0)
                    temp_line = temp_line & ele_k & gfu2(1) & ele_k & glvl2(1)
                    temp_line = temp_line & ele_k & gfu2(2) & ele_k & glvl2(2)
                    temp_line = temp_line & ele_k & gfu2(3) & ele_k & glvl2(3)
                    PrintLine(12, temp_line)

                    ' Up to four wall entries are gathered in order: first the four wat fields,
                    ' then the wkat fields while fewer than four are held. Val of empty or
                    ' non-numeric text is 0, so such entries are skipped. wat entries carry an
                    ' empty height; wk entries carry their own wkhh. When all four wat entries are
                    ' filled, no wk entry is taken.
                    Dim wfu(3) As String
                    Dim wat(3) As String
                    Dim whh(3) As String
                    Dim mmt = 0
                    If Val(.wat1) > 0 Then
                        wfu(mmt) = .wfu1
                        wat(mmt) = .wat1
                        whh(mmt) = ""
                        mmt += 1
                    End If
                    If Val(.wat2) > 0 Then
                        wfu(mmt) = .wfu2
                        wat(mmt) = .wat2
                        whh(mmt) = ""
                        mmt += 1
                    End If
                    If Val(.wat3) > 0 Then
                        wfu(mmt) = .wfu3
                        wat(mmt) = .wat3
                        whh(mmt) = ""
                        mmt += 1
                    End If
                    If Val(.wat4) > 0 Then
                        wfu(mmt) = .wfu4
                        wat(mmt) = .wat4
                        whh(mmt) = ""
                        mmt += 1
                    End If

                    If Val(.wkat0) > 0 And mmt <= 3 Then
                        wfu(mmt) = .wkfu0
                        wat(mmt) = .wkat0
                        whh(mmt) = .wkhh0
                        mmt += 1
                    End If
                    If Val(.wkat1) > 0 And mmt <= 3 Then
                        wfu(mmt) = .wkfu1
                        wat(mmt) = .wkat1
                        whh(mmt) = .wkhh1
                        mmt += 1
                    End If
                    If Val(.wkat2) > 0 And mmt <= 3 Then
                        wfu(mmt) = .wkfu2
                        wat(mmt) = .wkat2
                        whh(mmt) = .wkhh2
                        mmt += 1
                    End If
                    If Val(.wkat3) > 0 And mmt <= 3 Then
                        wfu(mmt) = .wkfu3
                        wat(mmt) = .wkat3
                        whh(mmt) = .wkhh3
                    End If


                    ' Slots whose wat is blank, including slots never filled, are left out. Two
                    ' filled slots with signs A and B, values 150 and 200 and no heights give
                    ' "|A|150|||B|200||". On the 壁配置 line, bb follows the tag directly, with no
                    ' ele_k in between.
                    bb = ""
                    mmt = 0
                    Do

                        If Len(Trim(wat(mmt))) > 0 Then
                            bb = bb & "|" & wfu(mmt) & "|" & wat(mmt) & "|" & whh(mmt) & "|"
                        End If

                        mmt += 1
                    Loop Until mmt > 3

                    temp_line = data_line & "壁配置"
                    temp_line = temp_line & bb
                    PrintLine(12, temp_line)
                End With
            Next i

            FileClose(12)
        End If

        now_bui = 2
        If Len(Dir(Input_Rcichiren_Data_path(now_bui), FileAttribute.Normal)) > 0 Then
            If FileLen(Input_Rcichiren_Data_path(now_bui)) > 0 Then
                Kill(Input_Rcichiren_Data_path(now_bui))
            End If
        End If
        If Len(Dir(Input_Rcichiren_Temp_path(now_bui), FileAttribute.Normal)) > 0 Then
            If FileLen(Input_Rcichiren_Temp_path(now_bui)) > 0 Then
                Kill(Input_Rcichiren_Temp_path(now_bui))
            End If
        End If
        ' The girder file holds both girders and Cbe entries, so it is written when either count
        ' is zero or more. A negative count makes its loop run no times.
        If Gir_Calc_Count < 0 And Cbe_Calc_Count < 0 Then
        Else

            FileOpen(12, Input_Rcichiren_Data_path(now_bui), OpenMode.Output)

            For i = 0 To Gir_Calc_Count

                With Gir_Calc_Db(i)

                    If Len(Trim(.fug)) <= 0 Then
                        Continue For
                    End If
                    ' Entries flagged dm are skipped here, as they were when girders were matched
                    ' to columns.
                    If .dm = True Then
                        Continue For
                    End If

                    ' Gir_Ele_Get sets the module-level Gir_Koz that the next line tests, so the
                    ' call must come first.
                    Call Gir_Ele_Get(.fug, "", "", gir_flg)

                    If Gir_Koz = "S" Then Continue For

                    data_line = "G_" & (i + 1) & ele_k
                    temp_line = data_line & "区分番号" & ele_k & "G_" & (i + 1)
                    temp_line = temp_line & ele_k & .fug
                    ' For an X-direction girder the label gives the Y name before the X name. For
                    ' any other .hou the two names swap places.
                    If .hou = "X" Then
                        temp_line = temp_line & ele_k & .znm & " / " & .ynm & " / " & .xnm & " (" & .hou & "方向)"
                    Else

                        temp_line = temp_line & ele_k & .znm & " / " & .xnm & " / " & .ynm & " (" & .hou & "方向)"

                    End If
                    temp_line = temp_line & ele_k & .znm & ele_k & .znm
                    temp_line = temp_line & ele_k & "1"
                    PrintLine(12, temp_line)


                    temp_line = data_line & "梁配置"
                    temp_line = temp_line & ele_k & "基本ｽﾊﾟﾝ直接入力"
                    temp_line = temp_line & ele_k & .hou
                    temp_line = temp_line & ele_k & .fug
                    temp_line = temp_line & ele_k & CStr(.lv)

                    ' The start and end gridlines are written as the axis letter plus the i-end
                    ' and j-end coordinates on that axis, with .dis between them. Any .hou other
                    ' than "X" is treated as Y.
                    Dim o1 As String = ""
                    Dim o2 As String = ""
                    If .hou = "X" Then
                        o1 = "X " & .ix
                        o2 = "X " & .jx
                    Else
                        o1 = "Y " & .iy
                        o2 = "Y " & .jy
                    End If
                    temp_line = temp_line & ele_k & o1 & ele_k & .dis & ele_k & o2
                    PrintLine(12, temp_line)

                    temp_line = data_line & "梁絶対座標値"
                    temp_line = temp_line & ele_k & .ix & ele_k & .iy & ele_k & .jx & ele_k & .jy & ele_k & .iz & ele_k & .jz
                    PrintLine(12, temp_line)

                    ' Field positions on this line are set by the count of ele_k separators, so
                    ' empty fields, including the run of five before the foundation values, are
                    ' kept as separators.
                    temp_line = data_line & "節点配置"
                    temp_line = temp_line & ele_k & .col_lu & ele_k & .col_ru
                    temp_line = temp_line & ele_k & .gfu_L & ele_k & .gfu_R
                    temp_line = temp_line & ele_k & CStr(.glv_L) & ele_k & CStr(.glv_R)
                    temp_line = temp_line & ele_k & .col_ld & ele_k & .col_rd
                    temp_line = temp_line & ele_k & .col_ly & ele_k & .col_ry
                    temp_line = temp_line & ele_k & ele_k & ele_k & ele_k & ele_k
                    temp_line = temp_line & ele_k & .fnd_l & ele_k & .fnd_r & ele_k & CStr(.fnd_lv) & ele_k & CStr(.fnd_rv)
                    temp_line = temp_line & ele_k & .fnd_ly & ele_k & .fnd_ry & ele_k & CStr(.fnd_lr) & ele_k & CStr(.fnd_rr)
                    PrintLine(12, temp_line)

                    ' The mas_fu line always uses the 上端 position with an empty field before
                    ' mas_hh. Entries 0 to 2 below it carry their own m_pos, m_lvl, m_atu, m_www
                    ' and m_lll, and each is written only when its sign is not blank.
                    If Len(Trim(.mas_fu)) > 0 Then

                        temp_line = data_line & "増打ち配置"
                        temp_line = temp_line & ele_k & .mas_fu
                        temp_line = temp_line & ele_k & "上端"
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & CStr(.mas_hh) & ele_k & ele_k & ele_k
                        PrintLine(12, temp_line)

                    End If


                    If Len(Trim(.m_bfu0)) > 0 Then
                        temp_line = data_line & "増打ち配置"
                        temp_line = temp_line & ele_k & .m_bfu0
                        temp_line = temp_line & ele_k & .m_pos0
                        temp_line = temp_line & ele_k & .m_lvl0
                        temp_line = temp_line & ele_k & .m_atu0
                        temp_line = temp_line & ele_k & .m_www0
                        temp_line = temp_line & ele_k & .m_lll0
                        PrintLine(12, temp_line)
                    End If


                    If Len(Trim(.m_bfu1)) > 0 Then
                        temp_line = data_line & "増打ち配置"
                        temp_line = temp_line & ele_k & .m_bfu1
                        temp_line = temp_line & ele_k & .m_pos1
                        temp_line = temp_line & ele_k & .m_lvl1
                        temp_line = temp_line & ele_k & .m_atu1
                        temp_line = temp_line & ele_k & .m_www1
                        temp_line = temp_line & ele_k & .m_lll1
                        PrintLine(12, temp_line)
                    End If

                    If Len(Trim(.m_bfu2)) > 0 Then
                        temp_line = data_line & "増打ち配置"
                        temp_line = temp_line & ele_k & .m_bfu2
                        temp_line = temp_line & ele_k & .m_pos2
                        temp_line = temp_line & ele_k & .m_lvl2
                        temp_line = temp_line & ele_k & .m_atu2
                        temp_line = temp_line & ele_k & .m_www2
                        temp_line = temp_line & ele_k & .m_lll2
                        PrintLine(12, temp_line)
                    End If

                    '###############################################################################
                    '                  大梁のスラブ
                    '###############################################################################
                    If Len(Trim(.slb_at1)) > 0 Then

                        ' The slb entries are written when slb_at is not blank and are always
                        ' marked 片側. The three s_ entries below are tested on s_atu and put s_pos
                        ' in the last field instead.
                        temp_line = data_line & "スラブ配置"
                        temp_line = temp_line & ele_k & .slb_fu1
                        temp_line = temp_line & ele_k & CStr(.slb_at1)
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & CStr(.slb_lv1)
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & "片側"
                        PrintLine(12, temp_line)

                    End If
                    If Len(Trim(.slb_at2)) > 0 Then

                        temp_line = data_line & "スラブ配置"
                        temp_line = temp_line & ele_k & .slb_fu2
                        temp_line = temp_line & ele_k & CStr(.slb_at2)
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & CStr(.slb_lv2)
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & "片側"
                        PrintLine(12, temp_line)

                    End If

                    If Len(Trim(.s_atu0)) > 0 Then

                        temp_line = data_line & "スラブ配置"
                        temp_line = temp_line & ele_k & .s_bfu0
                        temp_line = temp_line & ele_k & .s_atu0
                        temp_line = temp_line & ele_k & .s_lll0
                        temp_line = temp_line & ele_k & .s_lvl0
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & .s_pos0
                        PrintLine(12, temp_line)

                    End If

                    If Len(Trim(.s_atu1)) > 0 Then

                        temp_line = data_line & "スラブ配置"
                        temp_line = temp_line & ele_k & .s_bfu1
                        temp_line = temp_line & ele_k & .s_atu1
                        temp_line = temp_line & ele_k & .s_lll1
                        temp_line = temp_line & ele_k & .s_lvl1
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & .s_pos1
                        PrintLine(12, temp_line)

                    End If

                    If Len(Trim(.s_atu2)) > 0 Then

                        temp_line = data_line & "スラブ配置"
                        temp_line = temp_line & ele_k & .s_bfu2
                        temp_line = temp_line & ele_k & .s_atu2
                        temp_line = temp_line & ele_k & .s_lll2
                        temp_line = temp_line & ele_k & .s_lvl2
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & .s_pos2
                        PrintLine(12, temp_line)

                    End If

                    '###################################################################
                    '            大梁耐震壁
                    '###################################################################

                    If .wpl_at > 0 Then
                        ' The wpl entry is written when wpl_at is above zero and ends with two
                        ' empty fields. Each w_ entry from 0 to 2 is written when its w_atu is not
                        ' blank and ends with one empty field.
                        temp_line = data_line & "壁配置"
                        temp_line = temp_line & ele_k & .wpl_fu
                        temp_line = temp_line & ele_k & CStr(.wpl_at)
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k
                        PrintLine(12, temp_line)
                    End If

                    If Len(Trim(.w_atu0)) > 0 Then

                        temp_line = data_line & "壁配置"
                        temp_line = temp_line & ele_k & .w_bfu0
                        temp_line = temp_line & ele_k & .w_atu0
                        temp_line = temp_line & ele_k & .w_lll0
                        temp_line = temp_line & ele_k
                        PrintLine(12, temp_line)

                    End If
                    If Len(Trim(.w_atu1)) > 0 Then

                        temp_line = data_line & "壁配置"
                        temp_line = temp_line & ele_k & .w_bfu1
                        temp_line = temp_line & ele_k & .w_atu1
                        temp_line = temp_line & ele_k & .w_lll1
                        temp_line = temp_line & ele_k
                        PrintLine(12, temp_line)

                    End If

                    If Len(Trim(.w_atu2)) > 0 Then

                        temp_line = data_line & "壁配置"
                        temp_line = temp_line & ele_k & .w_bfu2
                        temp_line = temp_line & ele_k & .w_atu2
                        temp_line = temp_line & ele_k & .w_lll2
                        temp_line = temp_line & ele_k
                        PrintLine(12, temp_line)

                    End If
                End With
            Next i

            ' Cbe entries use the B_ prefix and their own one-based index, so G_1 and B_1 can both
            ' appear in this file and are told apart by prefix. This loop has no dummy check.
            For i = 0 To Cbe_Calc_Count
                With Cbe_Calc_Db(i)

                    If Len(Trim(.fug)) <= 0 Then
                        Continue For
                    End If

                    Call Gir_Ele_Get(.fug, "", "", cbe_flg)

                    If Gir_Koz = "S" Then Continue For

                    data_line = "B_" & (i + 1) & ele_k
                    temp_line = data_line & "区分番号" & ele_k & "B_" & (i + 1)
                    temp_line = temp_line & ele_k & .fug
                    ' Format(.ix, "0") writes the coordinate rounded to a whole number, so 12345.6
                    ' appears as 12346.
                    temp_line = temp_line & ele_k & .znm & " / " & .ynm & " / " & .xnm & "   床組符号:" & .flo & "   梁符号:" & .fug & "   (" & .hou & "方向)   X座標:" & Format(.ix, "0") & " Y座標:" & Format(.iy, "0")
                    temp_line = temp_line & ele_k & .znm & ele_k & .znm
                    temp_line = temp_line & ele_k & "1"
                    PrintLine(12, temp_line)

                    temp_line = data_line & "梁配置"
                    temp_line = temp_line & ele_k & "基本ｽﾊﾟﾝ直接入力"
                    temp_line = temp_line & ele_k & .hou
                    temp_line = temp_line & ele_k & .fug
                    temp_line = temp_line & ele_k & CStr(.lv)

                    Dim o1 As String = ""
                    Dim o2 As String = ""
                    If .hou = "X" Then
                        o1 = "X " & .ix
                        o2 = "X " & .jx
                    Else
                        o1 = "Y " & .iy
                        o2 = "Y " & .jy
                    End If

                    ' span_len is the span length taken from both end points. A positive slope scales
                    ' it, so 5000 with slope 1.2 gives 6000. A slope of 0 or less leaves it
                    ' unscaled.
                    Calc_3DB_point_Dist(.ix, .iy, .iz, .jx, .jy, .iz, span_len)

                    If .slope > 0 Then
                        span_len *= .slope
                    End If

                    ' The distance is measured between (ix, iy, iz) and (jx, jy, iz), both at the
                    ' i-end height, so jz plays no part in span_len. The scaled length takes the
                    ' field where girder records write .dis.
                    temp_line = temp_line & ele_k & o1 & ele_k & CStr(span_len) & ele_k & o2
                    PrintLine(12, temp_line)

                    temp_line = data_line & "梁絶対座標値"
                    temp_line = temp_line & ele_k & .ix & ele_k & .iy & ele_k & .jx & ele_k & .jy & ele_k & .iz & ele_k & .jz
                    PrintLine(12, temp_line)

                    ' Compared with the girder joint line, the first two fields are empty, ren_fu
                    ' and ren_lv take the positions of gfu and glv, and crs_fu takes those of
                    ' col_ld and col_rd. The last field joins crs_bb_i and crs_bb_j with "||".
                    temp_line = data_line & "節点配置"
                    temp_line = temp_line & ele_k & ele_k
                    temp_line = temp_line & ele_k & .ren_fu_i & ele_k & .ren_fu_j
                    temp_line = temp_line & ele_k & CStr(.ren_lv_i) & ele_k & CStr(.ren_lv_j)
                    temp_line = temp_line & ele_k & .crs_fu_i & ele_k & .crs_fu_j
                    temp_line = temp_line & ele_k & ele_k
                    temp_line = temp_line & ele_k & ele_k
                    temp_line = temp_line & ele_k & CStr(.crs_bb_i) & "||" & CStr(.crs_bb_j)
                    PrintLine(12, temp_line)

                    If Len(Trim(.mas_fu)) > 0 Then

                        temp_line = data_line & "増打ち配置"
                        temp_line = temp_line & ele_k & .mas_fu
                        temp_line = temp_line & ele_k & "上端"
                        temp_line = temp_line & ele_k & "|" & .mas_hh
                        temp_line = temp_line & ele_k & ele_k & ele_k
                        PrintLine(12, temp_line)

                    End If

                    ' Here the slab entries are tested with a comparison above zero, and they use
                    ' the same one-sided layout as the girder loop.
                    If .slb_at1 > 0 Then

                        temp_line = data_line & "スラブ配置"
                        temp_line = temp_line & ele_k & .slb_fu1
                        temp_line = temp_line & ele_k & CStr(.slb_at1)
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & CStr(.slb_lv1)
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & "片側"
                        PrintLine(12, temp_line)

                    End If


                    If .slb_at2 > 0 Then
                        temp_line = data_line & "スラブ配置"
                        temp_line = temp_line & ele_k & .slb_fu2
                        temp_line = temp_line & ele_k & CStr(.slb_at2)
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & CStr(.slb_lv2)
                        temp_line = temp_line & ele_k
                        temp_line = temp_line & ele_k & "片側"
                        PrintLine(12, temp_line)
                    End If


                End With
            Next i

            FileClose(12)
        End If

        now_bui = 3
        If Len(Dir(Input_Rcichiren_Data_path(now_bui), FileAttribute.Normal)) > 0 Then
            If FileLen(Input_Rcichiren_Data_path(now_bui)) > 0 Then
                Kill(Input_Rcichiren_Data_path(now_bui))
            End If
        End If
        If Len(Dir(Input_Rcichiren_Temp_path(now_bui), FileAttribute.Normal)) > 0 Then
            If FileLen(Input_Rcichiren_Temp_path(now_bui)) > 0 Then
                Kill(Input_Rcichiren_Temp_path(now_bui))
            End If
        End If

        If Slb_Calc_Count < 0 Then
        Else

            FileOpen(12, Input_Rcichiren_Data_path(now_bui), OpenMode.Output)


            For i = 0 To Slb_Calc_Count

                With Slb_Calc_Db(i)


                    If Len(Trim(.fug)) <= 0 Then
                        Continue For
                    End If

                    ' Slab records use the S_ prefix. The label adds the floor sign and the slab's
                    ' x1 and y1, rounded to whole numbers.
                    data_line = "S_" & (i + 1) & ele_k

                    temp_line = data_line & "区分番号" & ele_k & "S_" & (i + 1)
                    temp_line = temp_line & ele_k & .fug

                    temp_line = temp_line & ele_k & .znm & " / " & .ynm & " / " & .xnm & "   床組符号:" & .flo & "   ｽﾗﾌﾞ符号:" & .fug & "   X座標:" & Format(.x1, "0") & " Y座標:" & Format(.y1, "0")

                    ' When .tei is True, both level fields get the foundation marker, matching the
                    ' foundation header.
                    If .tei = True Then
                        temp_line = temp_line & ele_k & .znm & "(基礎)" & ele_k & .znm & "(基礎)"
                    Else
                        temp_line = temp_line & ele_k & .znm & ele_k & .znm
                    End If

                    temp_line = temp_line & ele_k & "1"
                    PrintLine(12, temp_line)

                    ' wx and wy are written twice in a row, after a field holding "|||".
                    temp_line = data_line & "ｽﾗﾌﾞ配置"
                    temp_line = temp_line & ele_k & "内法長さ直接入力"
                    temp_line = temp_line & ele_k & CStr(.lv)
                    temp_line = temp_line & ele_k & .cig
                    temp_line = temp_line & ele_k & "|||"
                    temp_line = temp_line & ele_k & CStr(.wx) & ele_k & CStr(.wy)
                    temp_line = temp_line & ele_k & CStr(.wx) & ele_k & CStr(.wy)
                    temp_line = temp_line & ele_k & .sas
                    temp_line = temp_line & ele_k & .glv
                    temp_line = temp_line & ele_k & .kuv
                    PrintLine(12, temp_line)

                    temp_line = data_line & "ｽﾗﾌﾞ絶対座標値"
                    temp_line = temp_line & ele_k & CStr(.x1) & ele_k & CStr(.y1) & ele_k & CStr(.z1)
                    PrintLine(12, temp_line)


                    ' Slb_Ele_Get sets Slb_Rc_Koz, which is tested next. For a 片持床 type, the
                    ' edge-formwork line marks one side with 拾う: L when wx > wy, otherwise U, so
                    ' equal widths mark U. D and R are always empty.
                    Call Slb_Ele_Get(.fug)


                    If InStr(1, Slb_Rc_Koz, "片持床") <> 0 Then
                        Dim atu_w_U As String = ""
                        Dim atu_w_D As String = ""
                        Dim satu_w_L As String = ""
                        Dim satu_w_R As String = ""
                        If .wx > .wy Then
                            satu_w_L = "拾う"
                        Else
                            atu_w_U = "拾う"
                        End If
                        temp_line = data_line & "小口型枠" & ele_k & atu_w_U & ele_k & atu_w_D & ele_k & satu_w_L & ele_k & satu_w_R

                        PrintLine(12, temp_line)
                    End If

                End With

            Next i

            FileClose(12)
        End If

        now_bui = 4
        If Len(Dir(Input_Rcichiren_Data_path(now_bui), FileAttribute.Normal)) > 0 Then
            If FileLen(Input_Rcichiren_Data_path(now_bui)) > 0 Then
                Kill(Input_Rcichiren_Data_path(now_bui))
            End If
        End If
        If Len(Dir(Input_Rcichiren_Temp_path(now_bui), FileAttribute.Normal)) > 0 Then
            If FileLen(Input_Rcichiren_Temp_path(now_bui)) > 0 Then
                Kill(Input_Rcichiren_Temp_path(now_bui))
            End If
        End If
        If Wal_Calc_Count < 0 Then
        Else

            FileOpen(12, Input_Rcichiren_Data_path(now_bui), OpenMode.Output)


            For i = 0 To Wal_Calc_Count
                With Wal_Calc_Db(i)


                    If Len(Trim(.fug)) <= 0 Then
                        Continue For
                    End If

                    ' Wall records use the W_ prefix. The header's sign field is .wpl rather than
                    ' .fug, and .fug appears in the label. As with girders, the Y and X names swap
                    ' places for a direction other than X.
                    data_line = "W_" & (i + 1) & ele_k
                    temp_line = data_line & "区分番号" & ele_k & "W_" & (i + 1)
                    temp_line = temp_line & ele_k & .wpl
                    If .hou = "X" Then
                        temp_line = temp_line & ele_k & .znm1 & " / " & .ynm & " / " & .xnm & "   壁組符号:" & .fug & "   壁板符号:" & .wpl & "   X座標:" & Format(.x1, "0") & " Y座標:" & Format(.y1, "0")
                    Else

                        temp_line = temp_line & ele_k & .znm1 & " / " & .xnm & " / " & .ynm & "   壁組符号:" & .fug & "   壁板符号:" & .wpl & "   X座標:" & Format(.x1, "0") & " Y座標:" & Format(.y1, "0")

                    End If
                    temp_line = temp_line & ele_k & .znm1 & ele_k & .znm2
                    temp_line = temp_line & ele_k & "1"
                    PrintLine(12, temp_line)


                    temp_line = data_line & "壁配置"
                    temp_line = temp_line & ele_k & "内法長さ直接入力"
                    temp_line = temp_line & ele_k & .hou
                    Dim o1 As String = ""
                    Dim o2 As String = ""
                    Dim o3 As Double = 0

                    ' mi_m3 is the average of the two vertical edges, z4 - z1 and z3 - z2. o3 is
                    ' the average of the two edges along the wall direction, x1 to x2 and x4 to x3
                    ' (or the y values). Abs makes the corner order irrelevant. x1 0, x2 6000, x4
                    ' 100 and x3 6100 give o3 6000; edges of 3000 and 3200 give mi_m3 3100.
                    Dim mi_m3 As Double = (Math.Abs(.z4 - .z1) + Math.Abs(.z3 - .z2)) / 2
                    If .hou = "X" Then
                        o1 = "X " & .x1
                        o2 = "X " & .x2
                        o3 = (Math.Abs(.x2 - .x1) + Math.Abs(.x3 - .x4)) / 2
                    Else
                        o1 = "Y " & .y1
                        o2 = "Y " & .y2
                        o3 = (Math.Abs(.y2 - .y1) + Math.Abs(.y3 - .y4)) / 2
                    End If
                    temp_line = temp_line & ele_k & o1 & ele_k & CStr(o3) & ele_k & o2
                    temp_line = temp_line & ele_k & CStr(mi_m3) & ele_k & CStr(.lx) & ele_k & CStr(.lz)
                    temp_line = temp_line & ele_k & CStr(.iz) & ele_k & CStr(.jz)

                    PrintLine(12, temp_line)
                    '#############ｉ端柱


                    temp_line = data_line & "ｉ端柱配置"
                    ' Both end-column lines finish with ele_k, which leaves an empty last field.
                    temp_line = temp_line & ele_k & .cfu_L & ele_k & .cyo_L & ele_k & CStr(.cro_L) & ele_k
                    PrintLine(12, temp_line)

                    '#############ｊ端柱
                    temp_line = data_line & "ｊ端柱配置"
                    temp_line = temp_line & ele_k & .cfu_R & ele_k & .cyo_R & ele_k & CStr(.cro_R) & ele_k
                    PrintLine(12, temp_line)

                    '####################### 大梁配置(上端)
                    temp_line = data_line & "上部梁配置"
                    temp_line = temp_line & ele_k & .gfu_U & ele_k & CStr(.glv_U) & ele_k & CStr(.gir_dd_u)
                    PrintLine(12, temp_line)


                    '####################### 大梁配置(下端)
                    temp_line = data_line & "下部梁配置"
                    temp_line = temp_line & ele_k & .gfu_D & ele_k & CStr(.glv_D) & ele_k & CStr(.gir_dd_d)
                    PrintLine(12, temp_line)

                    '####################### 大梁増打

                    temp_line = data_line & "梁増打配置"
                    temp_line = temp_line & ele_k & .mas_fu & ele_k & CStr(.mas_hh)
                    PrintLine(12, temp_line)

                    ' Wal_Ele_Get sets the module-level wal_sde_*, Wal_Opn_*, Wal_Srt_*,
                    ' Wal_rensou and Wal_kai_tate values read below, so those lines reflect the
                    ' current wall's .fug. The lines above the call come from the Wal_Calc_Db
                    ' entry itself.
                    Call Wal_Ele_Get(.fug)

                    '####################### 袖・垂れ・腰壁
                    temp_line = data_line & "袖垂腰壁配置"
                    temp_line = temp_line & ele_k & wal_sde_L & ele_k & wal_sde_R & ele_k & wal_sde_U & ele_k & wal_sde_D
                    temp_line = temp_line & ele_k & wal_sde_thn & ele_k & wal_sde_thk & ele_k & wal_sde_yhn & ele_k & wal_sde_yhk & ele_k & wal_sde_futa
                    PrintLine(12, temp_line)

                    ' Opening slots run from 0 through Wal_Opn_n inclusive. A slot is written only
                    ' when its w0 text is not blank, as one line with sixteen values in fixed
                    ' order.
                    For j = 0 To Wal_Opn_n
                        If Len(Trim(Wal_Opn_w0(j))) > 0 Then
                            temp_line = data_line & "開口配置"
                            temp_line = temp_line & ele_k & Wal_Opn_tfu(j)
                            temp_line = temp_line & ele_k & Wal_Opn_typ(j)
                            temp_line = temp_line & ele_k & Wal_Opn_lr(j)
                            temp_line = temp_line & ele_k & Wal_Opn_ud(j)
                            temp_line = temp_line & ele_k & Wal_Opn_w0(j)
                            temp_line = temp_line & ele_k & Wal_Opn_h0(j)
                            temp_line = temp_line & ele_k & Wal_Opn_kh(j)
                            temp_line = temp_line & ele_k & Wal_Opn_dw(j)
                            temp_line = temp_line & ele_k & Wal_Opn_dw2(j)
                            temp_line = temp_line & ele_k & Wal_Opn_ww(j)
                            temp_line = temp_line & ele_k & Wal_Opn_wh(j)
                            temp_line = temp_line & ele_k & Wal_Opn_ht(j)
                            temp_line = temp_line & ele_k & Wal_Opn_hy(j)
                            temp_line = temp_line & ele_k & Wal_Opn_hn(j)
                            temp_line = temp_line & ele_k & Wal_Opn_ko_yoko(j)
                            temp_line = temp_line & ele_k & Wal_Opn_ko_tate(j)
                            PrintLine(12, temp_line)
                        End If
                    Next j

                    ' Slit slots run from 0 through Wal_Srt_n inclusive. A slot is written only
                    ' when its pos text is not blank, with thirteen values each.
                    For j = 0 To Wal_Srt_n
                        If Len(Trim(Wal_Srt_pos(j))) > 0 Then
                            temp_line = data_line & "スリット配置"
                            temp_line = temp_line & ele_k & Wal_Srt_fu(j)
                            temp_line = temp_line & ele_k & Wal_Srt_pos(j)
                            temp_line = temp_line & ele_k & Wal_Srt_dis(j)
                            temp_line = temp_line & ele_k & Wal_Srt_sta(j)
                            temp_line = temp_line & ele_k & Wal_Srt_l0(j)
                            temp_line = temp_line & ele_k & Wal_Srt_w0(j)
                            temp_line = temp_line & ele_k & Wal_Srt_sk(j)
                            temp_line = temp_line & ele_k & Wal_Srt_sp(j)
                            temp_line = temp_line & ele_k & Wal_Srt_sl(j)
                            temp_line = temp_line & ele_k & Wal_Srt_sn(j)
                            temp_line = temp_line & ele_k & Wal_Srt_hn(j)
                            temp_line = temp_line & ele_k & Wal_Srt_hk(j)
                            temp_line = temp_line & ele_k & Wal_Srt_sa(j)
                            PrintLine(12, temp_line)
                        End If
                    Next j
                    ' These two lines are written for every wall, even when their values are
                    ' empty.
                    temp_line = data_line & "連層耐震壁"
                    temp_line = temp_line & ele_k & Wal_rensou
                    PrintLine(12, temp_line)

                    temp_line = data_line & "開口補強縦筋"
                    temp_line = temp_line & ele_k & Wal_kai_tate
                    PrintLine(12, temp_line)


                End With

            Next i

            FileClose(12)

        End If


    End Sub

End Module
