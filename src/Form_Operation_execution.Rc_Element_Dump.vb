' Prints a fixed-width dump of RC member definitions in five sections: foundation, column, girder,
' slab and wall. Each section runs only when its list file under Data_Dir exists and is not empty.
' The section then passes that file to its Development routine and reads it line by line on file
' number 1. Each line containing 部材符号 gives a key to the matching Get routine, and the rows are
' built from the module-level fields read after that call. When the section ends, file number 1 is
' closed and the section's temp files are deleted, so the next section can reuse that file number.
Imports System.Math
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

#Region "RC部材定義のデータダンプ　Sabun 2022 03 30"
    ''' <summary>
    ''' The sections are independent. A missing or empty list file skips only its own section. A
    ''' section whose file has no line containing 部材符号 prints neither a header nor rows. The closing
    ''' double line and tab line are written even when all five sections are skipped.
    ''' </summary>
    Private Sub Output_Rc_Elemento()
        'RC部材定義のデータダンプ
        Dim r_First As Boolean
        Dim strA As String, strE As String, Fnam As String
        Dim strF As String
        Dim Col_Max As Short
        Dim w_Arr() As Object
        Dim w_Koz As String, w_Kis As String
        Dim j As Integer
        Dim Fg_Kai As Boolean

        ' Both title fields are set before the first Output_Line call, and this routine does not
        ' change them again.
        hiroi_Kbn_nam = "RC部材定義"
        Output_Titl = "ﾃﾞｰﾀﾀﾞﾝﾌﾟ"

        strA = ""
        Fnam = ""
        ' With Col_Max = 30, each ReDim w_Arr(Col_Max) gives 31 elements, indices 0 to 30. The
        ' same bound is passed to Line_Analysis_IO on every parse.
        Col_Max = 30
        ReDim w_Arr(Col_Max)
        strE = ""
        w_Koz = ""
        w_Kis = ""
        strF = ""
        j = 0
        '------------------------------------------------------
        '       基礎部材定義
        '------------------------------------------------------
        Fnam = Data_Dir & "\" & Fnd_Ele_Lst_path
        ' Dir returns an empty string when nothing matches, so Len > 0 tests whether the file
        ' exists. FileLen > 0 then skips a zero-length file, so neither Development nor the read
        ' loop runs on it.
        If Len(Dir(Fnam)) > 0 Then
            If FileLen(Fnam) > 0 Then
                ' Fnd_Ele_Development gets the list file before it is opened for reading here. The
                ' per-line Fnd_Ele_Get calls below always come after it.
                Call Fnd_Ele_Development(Fnam)
                ' Every section reuses file number 1. Each section must therefore close it before
                ' the next FileOpen(1, ...), which would fail on a number that is still open.
                FileOpen(1, Fnam, OpenMode.Input)
                r_First = True                      'First record
                ' The line and page counters are reset only inside the foundation branch. Later
                ' sections keep counting from where the previous one stopped. When the foundation
                ' file is missing or empty, they are not reset here at all.
                Line_Count = 0
                Page_Count = 0

                Do Until EOF(1)
                    strE = LineInput(1)
                    ' Only lines containing 部材符号 produce output. All other lines are read and
                    ' passed over.
                    If InStr(1, strE, "部材符号") <> 0 Then
                        ' Redimensioning before each parse clears the previous line's fields, so a
                        ' shorter line cannot leave old values behind. Only w_Arr(0) is read
                        ' afterwards, as the member key.
                        ReDim w_Arr(Col_Max)
                        Call Line_Analysis_IO(strE, w_Arr, Col_Max)

                        ' The row below reads the Fnd_* fields, so this Get call must run for the
                        ' current key before the row is built.
                        Call Fnd_Ele_Get(w_Arr(0))         'Get Foundation Element
                        ' r_First makes the header appear once, just before the first matching
                        ' row. It is set back to True at the start of each section.
                        If r_First = True Then
                            Call Output_Line(Dbl_Line)
                            strA = " ■基礎部材定義"
                            Call Output_Line(strA)
                            Call Output_Line(Top_Line)
                            strA = "   部材符号" & FixStr(" ", 3)       'Empty string creation
                            strA = strA & "基礎形式" & FixStr(" ", 1)   'Empty string creation
                            strA = strA & "基礎形状" & FixStr(" ", 2)
                            strA = strA & "基礎寸法" & FixStr(" ", 3)
                            strA = strA & "基礎厚" & FixStr(" ", 4)
                            strA = strA & "GL下寸法" & FixStr(" ", 3)
                            strA = strA & "ベース筋" & FixStr(" ", 9)
                            strA = strA & "ハカマ筋"
                            Call Output_Line(strA)
                            Call Output_Line(Top_Line)
                            r_First = False
                        End If
                        strA = " ・" & FixStr(Fnd_Bfu, 10)
                        strA = strA & FixStr(Fnd_Ktyp, 8) & " " & FixStr(Fnd_Ftyp, 8)
                        ' RSet right-aligns each value in a 4-character field, padding on the left
                        ' and cutting longer text. This puts the six size values in fixed columns.
                        strA = strA & " " & RSet(Fnd_flx, 4) & " " & RSet(Fnd_fly, 4) & " " & RSet(Fnd_fdk, 4) & " " & RSet(Fnd_fds, 4) & " " & RSet(Fnd_fdb, 4) & " " & RSet(Fnd_gll, 4)
                        'Foundation bar
                        strA = strA & " " & RSet(Fnd_bnx, 2) & "-" & FixStr(Fnd_bkx, 3)       'Base bar_x
                        strA = strA & " " & RSet(Fnd_bny, 2) & "-" & FixStr(Fnd_bky, 3)       'Base bar_y
                        ' A hakama bar count that Val reads as zero or less, including blank or
                        ' non-numeric text, gives 7 blanks instead. That equals one separator, two
                        ' for the count, one hyphen and three for the kind, so later fields stay
                        ' aligned.
                        If Val(Fnd_hnx) > 0 Then
                            strA = strA & " " & RSet(Fnd_hnx, 2) & "-" & FixStr(Fnd_hkx, 3)   'Hakama bar_x
                        Else
                            strA = strA & FixStr(" ", 7)
                        End If
                        If Val(Fnd_hny) > 0 Then
                            strA = strA & " " & RSet(Fnd_hny, 2) & "-" & FixStr(Fnd_hky, 3)   'Hakama bar_y
                        Else
                            strA = strA & FixStr(" ", 7)
                        End If
                        If Val(Fnd_hnz) > 0 Then
                            strA = strA & " " & RSet(Fnd_hnz, 2) & "-" & FixStr(Fnd_hkz, 3)   'Hakama bar_z
                        Else
                            strA = strA & FixStr(" ", 7)
                        End If
                        Call Output_Line(strA)
                    End If
                Loop
                FileClose(1)
                strF = Data_Dir & "\Temp\Fnd_Ele_*.tmp"
                ' Dir with a wildcard returns the first match only. Kill takes the same wildcard
                ' and removes every matching file, so all Fnd_Ele_*.tmp files in Data_Dir\Temp are
                ' deleted once at least one exists.
                If Len(Dir(strF)) > 0 Then Kill(strF)
            End If
        End If
        '------------------------------------------------------
        '       柱部材定義
        '------------------------------------------------------
        Fnam = Data_Dir & "\" & Col_Ele_Lst_path
        If Len(Dir(Fnam)) > 0 Then
            If FileLen(Fnam) > 0 Then
                ' The column section follows the same order as the foundation section: Development
                ' first, then the per-line Get calls, then close and delete.
                Call Col_Ele_Development(Fnam)
                FileOpen(1, Fnam, OpenMode.Input)
                r_First = True                      'First record

                Do Until EOF(1)
                    strE = LineInput(1)
                    If InStr(1, strE, "部材符号") <> 0 Then
                        ReDim w_Arr(Col_Max)
                        Call Line_Analysis_IO(strE, w_Arr, Col_Max)

                        Call Col_Ele_Get(w_Arr(0), w_Koz, w_Kis)
                        If r_First = True Then
                            Call Output_Line(Dbl_Line)
                            strA = " ■柱部材定義"
                            Call Output_Line(strA)
                            Call Output_Line(Top_Line)
                            strA = "   部材符号" & FixStr(" ", 5)       'Empty string creation
                            strA = strA & "断面" & FixStr(" ", 4)      'Empty string creation *a
                            strA = strA & "主筋" & FixStr(" ", 5)      'Empty string creation
                            strA = strA & "HOOP" & FixStr(" ", 9)       'Empty string creation
                            strA = strA & "断面" & FixStr(" ", 4)      'Empty string creation *b
                            strA = strA & "主筋" & FixStr(" ", 5)      'Empty string creation
                            strA = strA & "HOOP" & FixStr(" ", 9)       'Empty string creation
                            strA = strA & "ﾊﾟﾈﾙｿﾞｰﾝ" & FixStr(" ", 6)
                            strA = strA & "芯鉄筋"
                            Call Output_Line(strA)
                            Call Output_Line(Top_Line)
                            r_First = False
                        End If
                        strA = " ・" & FixStr(Col_Bfu, 10)     'Colum Element Define Name
                        ' A member whose trimmed Col_Koz is "S" produces no row, because
                        ' Output_Line sits inside the Else branch. For such members only the
                        ' header can appear.
                        If Trim(Col_Koz) = "S" Then
                            '       S造柱では何もしない
                        Else
                            'Col_Rc_Bb * a
                            strA = strA & RSet(Col_Rc_Bb(0), 4) & "x" & RSet(Col_Rc_Dd(0), 4)

                            ' The main bar count is derived from the two per-side values, for
                            ' example x = 3 and y = 4 give 2*(3+4)-4 = 10.
                            j = CInt(2 * (Val(Col_Bar_x(0)) + Val(Col_Bar_y(0))) - 4)        'Main bar Count
                            strA = strA & " " & RSet(CStr(j), 2) & "-" & FixStr(Col_Bar_k, 3)      'Main bar
                            strA = strA & " " & FixStr(Col_Hop_x(0), 1) & FixStr(Col_Hop_y(0), 1) & "-" & FixStr(Col_Hop_k(0), 3) & "-@" & FixStr(Col_Hop_p(0), 4) '  Hoop
                            'Col_Rc_Bb * b
                            If Col_Rc_Ps(0) <> "全断面" Then
                                strA = strA & "  " & RSet(Col_Rc_Bb(1), 4) & "x" & RSet(Col_Rc_Dd(1), 4)

                                j = CInt(2 * (Val(Col_Bar_x(1)) + Val(Col_Bar_y(1))) - 4)        'Main bar Count
                                strA = strA & " " & RSet(CStr(j), 2) & "-" & FixStr(Col_Bar_k, 3)      'Main bar
                                strA = strA & " " & FixStr(Col_Hop_x(1), 1) & FixStr(Col_Hop_y(1), 1) & "-" & FixStr(Col_Hop_k(1), 3) & "-@" & FixStr(Col_Hop_p(1), 4)     'Hoop
                            Else
                                ' The 31 blanks equal the width of the second-section text from
                                ' the literals and width arguments above: 2+4+1+4, then 1+2+1+3,
                                ' then 1+1+1+1+3+2+4. This keeps the panel zone column in place.
                                strA = strA & FixStr(" ", 31)
                            End If
                            'Column PaneleZanne
                            strA = strA & "   " & FixStr(Col_Pan_x(0), 1) & FixStr(Col_Pan_y(0), 1) & "-" & FixStr(Col_Pan_k(0), 3) & "-@" & FixStr(Col_Pan_p(0), 4)
                            'col_Sint
                            j = CInt(2 * (Val(Col_Sin_x) + Val(Col_Sin_y)) - 4)         'sintetsu Count
                            ' The core bar count uses the same formula, and j > 0 drops empty
                            ' cases. Blank sizes give -4 and sizes 1 and 1 give 0, so both are
                            ' left out. Sizes 2 and 2 give 4, which is printed.
                            If j > 0 Then
                                strA = strA & "   " & RSet(CStr(j), 2) & "-" & FixStr(Col_Sin_k, 3) 'sintetsu
                            End If
                            Call Output_Line(strA)
                        End If
                    End If
                Loop
                FileClose(1)
                strF = Data_Dir & "\Temp\Col_Ele_*.tmp"
                If Len(Dir(strF)) > 0 Then Kill(strF)
            End If
        End If
        '------------------------------------------------------
        '       梁部材定義
        '------------------------------------------------------
        Fnam = Data_Dir & "\" & Gir_Ele_Lst_path
        If Len(Dir(Fnam)) > 0 Then
            If FileLen(Fnam) > 0 Then
                ' The girder section keeps the same order, but one member can produce up to three
                ' rows.
                Call Gir_Ele_Development(Fnam)
                FileOpen(1, Fnam, OpenMode.Input)
                r_First = True                      'First record

                Do Until EOF(1)
                    strE = LineInput(1)
                    If InStr(1, strE, "部材符号") <> 0 Then
                        ReDim w_Arr(Col_Max)
                        Call Line_Analysis_IO(strE, w_Arr, Col_Max)

                        Call Gir_Ele_Get(w_Arr(0), w_Koz, w_Kis, Fg_Kai)
                        If r_First = True Then
                            Call Output_Line(Dbl_Line)
                            strA = " ■梁部材定義"
                            Call Output_Line(strA)
                            Call Output_Line(Top_Line)
                            strA = "   部材符号" & FixStr(" ", 2)       'Empty string creation
                            strA = strA & "種類" & FixStr(" ", 4)      'Empty string creation
                            strA = strA & "種別" & FixStr(" ", 5)      'Empty string creation
                            strA = strA & "断面" & FixStr(" ", 6)      'Empty string creation
                            strA = strA & "上端主筋" & FixStr(" ", 3) 'Empty string creation
                            strA = strA & "下端主筋" & FixStr(" ", 6)  'Empty string creation
                            strA = strA & "STP" & FixStr(" ", 8)       'Empty string creation
                            strA = strA & "腹筋" & FixStr(" ", 5)      'Empty string creation
                            strA = strA & "幅止筋"
                            Call Output_Line(strA)
                            Call Output_Line(Top_Line)
                            r_First = False
                        End If

                        strA = " ・" & FixStr(Gir_Bfu, 10)
                        ' As with columns, a trimmed Gir_Koz of "S" produces no rows.
                        If Trim(Gir_Koz) = "S" Then
                        Else
                            ' The first row always uses index 0 for the section, main bars,
                            ' stirrups, web bars and tie bars.
                            strA = strA & FixStr(Gir_G_b, 6) & " " & FixStr(Gir_Kis, 6)     'Grp Kai
                            strA = strA & " " & RSet(Gir_Rc_Bb(0), 4) & "x" & RSet(Gir_Rc_Dd(0), 4)      'RC Section

                            'Gir_Bar_up_n(0)   A bar
                            strA = strA & "  " & RSet(Gir_Bar_up_n(0), 6) & "-" & FixStr(Gir_Bar_k, 3) 'Main bar
                            strA = strA & " " & RSet(Gir_Bar_dn_n(0), 6) & "-" & FixStr(Gir_Bar_k, 3) 'Main bar
                            strA = strA & "   " & RSet(Gir_Stp_n(0), 1) & "-" & FixStr(Gir_Stp_k(0), 3) & "-@" & FixStr(Gir_Stp_p(0), 4)

                            ' The web bar and tie bar fields print only when Val of the index 0
                            ' count is above zero. Otherwise "   " plus 6 blanks gives the same
                            ' width as "   " plus 2, a hyphen and 3.
                            If Val(Gir_Har_n(0)) > 0 Then
                                strA = strA & "   " & RSet(Gir_Har_n(0), 2) & "-" & FixStr(Gir_Har_k, 3)
                            Else
                                strA = strA & "   " & FixStr(" ", 6)
                            End If
                            If Val(Gir_Hab_n(0)) > 0 Then
                                strA = strA & "   " & RSet(Gir_Hab_n(0), 2) & "-" & FixStr(Gir_Hab_k, 3)
                            Else
                                strA = strA & "   " & FixStr(" ", 6)
                            End If
                            Call Output_Line(strA)
                            ' The row count follows Gir_Rc_Pos. 全断面 gives one row (index 0). 両端･中央
                            ' or 基端･先端 give two rows (indices 0 and 1). Any other value gives
                            ' three rows (indices 0, 1 and 2).
                            If Gir_Rc_Pos = "全断面" Then
                            Else

                                ' Continuation rows start with 26 blanks in place of the member
                                ' code, kind and grade columns, so their values sit under those of
                                ' the first row.
                                strA = FixStr(" ", 26)          '2 Line
                                'Gir_Rc_Bb(1) B section
                                If Gir_Rc_Bb(0) = Gir_Rc_Bb(1) And Gir_Rc_Dd(0) = Gir_Rc_Dd(1) Then
                                    strA = strA & " " & FixStr(" ", 9)
                                Else
                                    strA = strA & " " & RSet(Gir_Rc_Bb(1), 4) & "x" & RSet(Gir_Rc_Dd(1), 4)
                                End If
                                'Gir_Bar_up_n(1)   A bar
                                strA = strA & "  " & RSet(Gir_Bar_up_n(1), 6) & "-" & FixStr(Gir_Bar_k, 3) 'Main bar
                                strA = strA & " " & RSet(Gir_Bar_dn_n(1), 6) & "-" & FixStr(Gir_Bar_k, 3) 'Main bar
                                ' The stirrup field is blanked only when count, kind and pitch all
                                ' equal those of index 0. Its 11 blanks match 1+1+3+2+4.
                                If Gir_Stp_n(0) = Gir_Stp_n(1) And Gir_Stp_k(0) = Gir_Stp_k(1) And Gir_Stp_p(0) = Gir_Stp_p(1) Then
                                    strA = strA & "   " & FixStr(" ", 11)
                                Else
                                    strA = strA & "   " & RSet(Gir_Stp_n(1), 1) & "-" & FixStr(Gir_Stp_k(1), 3) & "-@" & FixStr(Gir_Stp_p(1), 4)
                                End If
                                ' This field is blank when the count equals that of index 0, or
                                ' when the index 0 count is zero or less. So an index 1 value
                                ' never prints if the first row had none.
                                If Gir_Har_n(0) = Gir_Har_n(1) Or Val(Gir_Har_n(0)) <= 0 Then
                                    strA = strA & "   " & FixStr(" ", 6)
                                Else
                                    strA = strA & "   " & RSet(Gir_Har_n(1), 2) & "-" & FixStr(Gir_Har_k, 3)
                                End If
                                If Gir_Hab_n(0) = Gir_Hab_n(1) Or Val(Gir_Hab_n(0)) <= 0 Then
                                    strA = strA & "   " & FixStr(" ", 6)
                                Else
                                    strA = strA & "   " & RSet(Gir_Hab_n(1), 2) & "-" & FixStr(Gir_Hab_k, 3)
                                End If
                                Call Output_Line(strA)
                            End If
                            ' A third row is built only for position kinds other than the three
                            ' listed.
                            If Gir_Rc_Pos = "全断面" Or Gir_Rc_Pos = "両端･中央" Or Gir_Rc_Pos = "基端･先端" Then
                            Else
                                strA = FixStr(" ", 26)
                                ' These are the same comparisons as on the second row, but made
                                ' against index 2.
                                If Gir_Rc_Bb(0) = Gir_Rc_Bb(2) And Gir_Rc_Dd(0) = Gir_Rc_Dd(2) Then
                                    strA = strA & " " & FixStr(" ", 9)
                                Else
                                    strA = strA & " " & RSet(Gir_Rc_Bb(2), 4) & "x" & RSet(Gir_Rc_Dd(2), 4)
                                End If
                                strA = strA & "  " & RSet(Gir_Bar_up_n(2), 6) & "-" & FixStr(Gir_Bar_k, 3) 'Main bar
                                strA = strA & " " & RSet(Gir_Bar_dn_n(2), 6) & "-" & FixStr(Gir_Bar_k, 3) 'Main bar
                                If Gir_Stp_n(0) = Gir_Stp_n(2) And Gir_Stp_k(0) = Gir_Stp_k(2) And Gir_Stp_p(0) = Gir_Stp_p(2) Then
                                    strA = strA & "   " & FixStr(" ", 11)
                                Else
                                    strA = strA & "   " & RSet(Gir_Stp_n(2), 1) & "-" & FixStr(Gir_Stp_k(2), 3) & "-@" & FixStr(Gir_Stp_p(2), 4)
                                End If
                                If Gir_Har_n(0) = Gir_Har_n(2) Or Val(Gir_Har_n(0)) <= 0 Then
                                    strA = strA & "   " & FixStr(" ", 6)
                                Else
                                    strA = strA & "   " & RSet(Gir_Har_n(2), 2) & "-" & FixStr(Gir_Har_k, 3)
                                End If
                                If Gir_Hab_n(0) = Gir_Hab_n(2) Or Val(Gir_Hab_n(0)) <= 0 Then
                                    strA = strA & "   " & FixStr(" ", 6)
                                Else
                                    strA = strA & "   " & RSet(Gir_Hab_n(2), 2) & "-" & FixStr(Gir_Hab_k, 3)
                                End If
                                Call Output_Line(strA)
                            End If
                        End If
                    End If
                Loop
                FileClose(1)
                strF = Data_Dir & "\Temp\Gir_Ele_*.tmp"
                If Len(Dir(strF)) > 0 Then Kill(strF)
            End If
        End If
        '------------------------------------------------------
        '       スラブ部材定義
        '------------------------------------------------------
        Fnam = Data_Dir & "\" & Slb_Ele_Lst_path
        If Len(Dir(Fnam)) > 0 Then
            If FileLen(Fnam) > 0 Then
                ' The slab section follows the same order. Each member gives exactly one row.
                Call Slb_Ele_Development(Fnam)
                FileOpen(1, Fnam, OpenMode.Input)
                r_First = True                      'First record

                Do Until EOF(1)
                    strE = LineInput(1)
                    If InStr(1, strE, "部材符号") <> 0 Then
                        ReDim w_Arr(Col_Max)
                        Call Line_Analysis_IO(strE, w_Arr, Col_Max)

                        Call Slb_Ele_Get(w_Arr(0))
                        If r_First = True Then
                            Call Output_Line(Dbl_Line)
                            strA = " ■スラブ部材定義"
                            Call Output_Line(strA)
                            Call Output_Line(Top_Line)
                            strA = "   部材符号" & FixStr(" ", 2)      'Empty string creation
                            strA = strA & "種類" & FixStr(" ", 3)      'Empty string creation
                            strA = strA & "配筋" & FixStr(" ", 5)      'Empty string creation
                            strA = strA & "断面" & FixStr(" ", 11)      'Empty string creation
                            strA = strA & "短辺方向" & FixStr(" ", 33)
                            strA = strA & "長辺方向"
                            Call Output_Line(strA)
                            Call Output_Line(Top_Line)
                            r_First = False
                        End If
                        strA = " ・" & FixStr(Slb_Bfu, 10)
                        strA = strA & FixStr(Slb_Rc_Koz, 6) & " " & FixStr(Slb_Rc_Typ, 8)
                        ' The two values joined by ～ sit under the 断面 heading.
                        strA = strA & " " & RSet(Slb_Rc_at0, 3) & "～" & RSet(Slb_Rc_at1, 3)
                        ' The two top and bottom groups here fall under 短辺方向. The two after the
                        ' five-space gap fall under 長辺方向, matching the header order.
                        strA = strA & "  上端 " & FixStr(Slb_Bar_tuk0, 3) & "･" & FixStr(Slb_Bar_tuk1, 3) & "@" & FixStr(Slb_Bar_tup, 3)
                        strA = strA & "  下端 " & FixStr(Slb_Bar_tdk0, 3) & "･" & FixStr(Slb_Bar_tdk1, 3) & "@" & FixStr(Slb_Bar_tdp, 3)
                        strA = strA & "     "
                        strA = strA & "  上端 " & FixStr(Slb_Bar_cuk0, 3) & "･" & FixStr(Slb_Bar_cuk1, 3) & "@" & FixStr(Slb_Bar_cup, 3)
                        strA = strA & "  下端 " & FixStr(Slb_Bar_cdk0, 3) & "･" & FixStr(Slb_Bar_cdk1, 3) & "@" & FixStr(Slb_Bar_cdp, 3)
                        Call Output_Line(strA)
                    End If
                Loop
                FileClose(1)
                strF = Data_Dir & "\Temp\Slb_Ele_*.tmp"
                If Len(Dir(strF)) > 0 Then Kill(strF)
            End If
        End If
        '------------------------------------------------------
        '       壁部材定義
        '------------------------------------------------------
        Fnam = Data_Dir & "\" & Wpl_Ele_Lst_path
        If Len(Dir(Fnam)) > 0 Then
            If FileLen(Fnam) > 0 Then
                ' The wall section follows the same order and also gives one row per member.
                Call Wpl_Ele_Development(Fnam)
                FileOpen(1, Fnam, OpenMode.Input)
                r_First = True                      'First record

                Do Until EOF(1)
                    strE = LineInput(1)
                    If InStr(1, strE, "部材符号") <> 0 Then
                        ReDim w_Arr(Col_Max)
                        Call Line_Analysis_IO(strE, w_Arr, Col_Max)

                        Call Wpl_Ele_Get(w_Arr(0))
                        If r_First = True Then
                            Call Output_Line(Dbl_Line)
                            strA = " ■壁部材定義"
                            Call Output_Line(strA)
                            Call Output_Line(Top_Line)
                            strA = "   部材符号" & FixStr(" ", 2)      'Empty string creation
                            strA = strA & "配筋" & FixStr(" ", 5)      'Empty string creation
                            strA = strA & "断面" & FixStr(" ", 6)      'Empty string creation
                            strA = strA & "縦筋" & FixStr(" ", 27)      'Empty string creation
                            strA = strA & "横筋" & FixStr(" ", 21)
                            strA = strA & "幅止筋" & FixStr(" ", 7)
                            strA = strA & "開口補強（縦/横/斜)"
                            Call Output_Line(strA)
                            Call Output_Line(Top_Line)
                            r_First = False
                        End If
                        strA = " ・" & FixStr(Wpl_Bfu, 10)
                        strA = strA & FixStr(Wpl_Rc_Typ, 8)
                        strA = strA & " " & RSet(Wpl_Rc_atu, 3)
                        strA = strA & "      "
                        strA = strA & FixStr(Wpl_Bar_tk0, 3) & "･" & FixStr(Wpl_Bar_tk1, 3) & "@" & FixStr(Wpl_Bar_t_p, 3)
                        ' The second vertical bar set prints only when its trimmed text is longer
                        ' than one character. An empty or one-character value gets 11 blanks,
                        ' matching 3+1+3+1+3.
                        If Len(Trim(Wpl_Bar_tk10)) > 1 Then
                            strA = strA & "  " & FixStr(Wpl_Bar_tk10, 3) & "･" & FixStr(Wpl_Bar_tk11, 3) & "@" & FixStr(Wpl_Bar_t_p10, 3)
                        Else
                            strA = strA & "  " & FixStr(" ", 11)
                        End If
                        strA = strA & "     "
                        strA = strA & "  " & FixStr(Wpl_Bar_yk0, 3) & "･" & FixStr(Wpl_Bar_yk1, 3) & "@" & FixStr(Wpl_Bar_y_p, 3)
                        ' The second horizontal bar set follows the same length test and blank
                        ' width as the vertical one above.
                        If Len(Trim(Wpl_Bar_yk10)) > 1 Then
                            strA = strA & "  " & FixStr(Wpl_Bar_yk10, 3) & "･" & FixStr(Wpl_Bar_yk11, 3) & "@" & FixStr(Wpl_Bar_y_p10, 3)
                        Else
                            strA = strA & "  " & FixStr(" ", 11)
                        End If
                        ' The tie bar field uses the same length test, and its 8 blanks match
                        ' 3+1+4.
                        If Len(Trim(Wpl_Bar_hbk)) > 1 Then
                            strA = strA & "  " & FixStr(Wpl_Bar_hbk, 3) & "@" & FixStr(Wpl_Bar_hbp, 4)
                        Else
                            strA = strA & "  " & FixStr(" ", 8)
                        End If
                        ' The opening reinforcement groups are vertical, horizontal and diagonal,
                        ' and each prints only when Val of its count is above zero. The blanks
                        ' keep the width: 2+6 matches 2+2+1+3, and 3+6 matches " / " plus 2+1+3.
                        If Val(Wpl_Bar_ktn) > 0 Then
                            strA = strA & "  " & RSet(Wpl_Bar_ktn, 2) & "-" & FixStr(Wpl_Bar_ktk, 3)
                        Else
                            strA = strA & "  " & FixStr(" ", 6)
                        End If
                        If Val(Wpl_Bar_kyn) > 0 Then
                            strA = strA & " / " & RSet(Wpl_Bar_kyn, 2) & "-" & FixStr(Wpl_Bar_kyk, 3)
                        Else
                            strA = strA & "   " & FixStr(" ", 6)
                        End If
                        If Val(Wpl_Bar_knn) > 0 Then
                            strA = strA & " / " & RSet(Wpl_Bar_knn, 2) & "-" & FixStr(Wpl_Bar_knk, 3)
                        Else
                            strA = strA & "   " & FixStr(" ", 6)
                        End If
                        Call Output_Line(strA)
                    End If
                Loop
                ' File number 1 is closed before the temp files are deleted. This leaves it free
                ' for any later FileOpen(1, ...).
                FileClose(1)
                strF = Data_Dir & "\Temp\Wpl_Ele_*.tmp"
                If Len(Dir(strF)) > 0 Then Kill(strF)
            End If
        End If

        ' The closing double line is written even when no section printed anything.
        Call Output_Line(Dbl_Line)
        ' PrintLine writes to file number 101, which this routine never opens. The caller must
        ' therefore have it open before this runs.
        PrintLine(101, ControlChars.Tab)

    End Sub
#End Region

End Class
