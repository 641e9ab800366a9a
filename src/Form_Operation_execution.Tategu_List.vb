' Builds, for each construction division, a fixed-width text list of opening (fitting) variables
' from one shared data file, followed by area and count totals. Make_Tategu_List first deletes
' older non-empty per-division data files. It then reads the whole master file once per division,
' keeping only records that belong to that division, or every record when Tategu_kbn marks global
' mode. Qualifying records are printed row by row through Output_Line and summed into new/existing
' × metal/wood × exterior/interior buckets. Summary blocks are printed from those sums, and the
' exterior and interior totals are also written as pipe-delimited lines to a per-division check
' file.
Partial Public Class Form_Operation_execution
    Inherits Form

#Region "    "
    ''' <summary>
    ''' Order matters: stale per-division files are removed before the master file is checked, so
    ''' they are gone even when the method exits early because there is no master data.
    ''' </summary>
    Private Sub Make_Tategu_List()

        '建具リスト作成
        Output_Titl = "開口変数リスト"
        hiroi_Kbn_nam = "" '領域を取得する区分

        Dim Debug_Flag As Boolean

        ' The loop bound is inclusive, so mas_Koj_kbn_n is the last valid index, not a count.
        For Ix1 As Integer = 0 To mas_Koj_kbn_n

            Dim Data_file As String

            Data_file = Data_Dir & "\" & Trim(mas_Koj_kbn_nam(Ix1)) & "_" & Tat_Data_nam & ".dat"

            ' Dir returns an empty string when nothing matches, so a zero length means the file
            ' does not exist.
            If Len(Dir(Data_file)) <> 0 Then
                ' Only files with content are deleted; an existing zero-length file is left in
                ' place.
                If FileLen(Data_file) > 0 Then
                    Kill(Data_file)
                End If
            End If

        Next Ix1

        ' Koj_Na receives the parsed fields of one record; an upper bound of 25 gives 26 slots,
        ' indexes 0 to 25, of which this method reads up to index 21.
        Dim Koj_Na() As Object
        Dim Max_Item As Short
        Max_Item = 25
        ReDim Koj_Na(Max_Item)
        Dim Chr_Buff As String
        Chr_Buff = Data_Dir & "\" & Tat_Data_nam & ".dat"
        ' With no master data file, or an empty one, the method ends here and writes no lists at
        ' all.
        If Len(Dir(Chr_Buff)) <= 0 Then
            Exit Sub
        End If
        If FileLen(Chr_Buff) <= 0 Then
            Exit Sub
        End If
        Get_Tategu_Data("")

        ' Each pass handles one division and produces its own output list and check file.
        For Ix1 As Integer = 0 To mas_Koj_kbn_n

            ' Paging and line counters are reset so each division's list starts fresh.
            Page_Count = 0
            Line_Count = 0

            Dim Tat_file As String
            Tat_file = "" 'グローバル
            Dim User_Region As Double
            ' Val yields 0 for blank or non-numeric text; a zero here turns off every percentage
            ' calculation below.
            User_Region = Val(mas_Koj_kbn_nob(Ix1))

            ' With a blank division name the prefix stays empty, so the list is written as plain
            ' "建具変数リスト.txt".
            If Len(Trim(mas_Koj_kbn_nam(Ix1))) > 0 Then
                Tat_file = Trim(mas_Koj_kbn_nam(Ix1)) & "_"
            End If

            ' Koj_Kbn_file, Koj_Kbn_nam and Koj_Kbn_mei are shared fields, overwritten for every
            ' division from the Calc_ arrays at the same index.
            If Len(Trim(Calc_Koj_Kbn_nam(Ix1))) > 0 Then
                Koj_Kbn_file = Trim(Calc_Koj_Kbn_nam(Ix1) & "_")
                Koj_Kbn_nam = Trim(Calc_Koj_Kbn_nam(Ix1))
                Koj_Kbn_mei = Trim(Calc_Koj_Kbn_meisyou(Ix1))
            Else
                Koj_Kbn_file = ""
                Koj_Kbn_nam = ""
                Koj_Kbn_mei = ""
            End If

            ' Debug_Flag records whether at least one record matched this division; it decides
            ' later whether the output files are kept.
            Debug_Flag = False

            Dim Tat_out As String

            Tat_out = Data_Dir & "\Output\" & Tat_file & "建具変数リスト.txt"

            ' Reopening handle 1 on every pass restarts reading at the top, so the master file is
            ' read once per division. All three handles are closed at the end of the pass so they
            ' can be opened again.
            FileOpen(1, Chr_Buff, OpenMode.Input)
            FileOpen(101, Tat_out, OpenMode.Output)

            Dim Temp_file As String
            ' The check file name uses the trimmed division name even when it is blank, giving a
            ' name ending in "_.dat".
            Temp_file = Data_Dir & "\Temp\建具ﾁｪｯｸｼｰﾄ_" & Trim(mas_Koj_kbn_nam(Ix1)) & ".dat"

            FileOpen(111, Temp_file, OpenMode.Output)

            Dim Midashi As String
            ' The column headings follow the padded widths used to build each record row below.
            Midashi = "開口記号   形状　  員数　.W0    .H0   .KH   .DW  .DW2   .WW   .WH  面積式                       .A0    .A    周長式                .L    .W"
            Dim Top_Flag As Boolean
            ' The intro block is printed once per division, at the first non-blank input line. It
            ' appears even if that line does not belong to the division.
            Top_Flag = True

            ' Eight area/count pairs, redeclared with initializers so they restart at zero for
            ' each division. Soto and Uti hold new exterior and interior work; S and U hold
            ' existing exterior and interior work.
            Dim W_Kinzoku_Soto_area As Double = 0, W_Kinzoku_Soto_kaisyou As Integer = 0
            Dim W_Mokusei_Soto_area As Double = 0, W_Mokusei_Soto_kaisyou As Integer = 0
            Dim W_Kinzoku_Uti_area As Double = 0, W_Kinzoku_Uti_kaisyou As Integer = 0
            Dim W_Mokusei_Uti_area As Double = 0, W_Mokusei_Uti_kaisyou As Integer = 0
            Dim W_Kinzoku_S_area As Double = 0, W_Kinzoku_S_kaisyou As Integer = 0
            Dim W_Mokusei_S_area As Double = 0, W_Mokusei_S_kaisyou As Integer = 0
            Dim W_Kinzoku_U_area As Double = 0, W_Kinzoku_U_kaisyou As Integer = 0
            Dim W_Mokusei_U_area As Double = 0, W_Mokusei_U_kaisyou As Integer = 0

            Dim Flow As String, W1_nam1 As String = "", W1_nam2 As String = ""

            Do While Not EOF(1)

                Dim SBuff As String
                Dim Macro_Title, Sinsetu_Kbn As String
                SBuff = LineInput(1)
                ' Blank lines are skipped entirely and do not trigger the intro block.
                If Len(Trim(SBuff)) <= 0 Then

                Else

                    W1_nam1 = ""

                    If Top_Flag Then
                        Output_Line(Dbl_Line)
                        W1_nam1 = "■ 開口（建具）変数リスト"
                        Output_Line(W1_nam1)

                        Output_Line(Top_Line)


                        W1_nam1 = "　・以下は、計算式中に用いられる開口変数の値の一覧です。【単位：ｍ、㎡】"
                        Output_Line(W1_nam1)
                        W1_nam1 = "　"
                        Output_Line(W1_nam1)
                        W1_nam1 = "　・開口記号+.W0は開口全体幅を，.H0は全体高，.DWは扉幅，.WWは窓幅，.WHは窓高，.KHは腰高寸法を代入します。"
                        Output_Line(W1_nam1)
                        W1_nam1 = "　"
                        Output_Line(W1_nam1)
                        W1_nam1 = "　・開口記号+.A0は建具面積を，.Lは周長を代入します。"
                        Output_Line(W1_nam1)
                        W1_nam1 = "　"
                        Output_Line(W1_nam1)
                        W1_nam1 = "　・開口記号+.Aは建具面積<0.5㎡>以下の場合，.Wは建具幅<0.5ｍ>以下の場合それぞれ<0.0>を代入します。"
                        Output_Line(W1_nam1)
                        W1_nam1 = "　"
                        Output_Line(W1_nam1)
                        W1_nam1 = "　"
                        Output_Line(W1_nam1)
                        Output_Line(Dbl_Line)
                        W1_nam1 = Midashi
                        Output_Line(W1_nam1)
                        Output_Line(Top_Line)
                        Top_Flag = False
                    End If

                    ' Re-dimensioning clears every slot, so a short record cannot inherit fields
                    ' left over from the previous line.
                    ReDim Koj_Na(Max_Item)
                    '１行データ分析
                    Line_Analysis_IO(SBuff, Koj_Na, Max_Item)

                    Dim T_Nam As String
                    T_Nam = Trim(mas_Koj_kbn_nam(Ix1)) '工事区分名
                    ' In global mode both the record's division field and the expected name are
                    ' set to empty, so the test below accepts any record that has an opening
                    ' symbol.
                    If InStr(1, Tategu_kbn, "グローバル") <> 0 Then
                        Koj_Na(18) = ""
                        T_Nam = ""
                    End If

                    ' A record qualifies only if its division field equals this division's name
                    ' and its opening symbol, field 0, is not blank.
                    If Trim(Koj_Na(18)) = T_Nam And Len(Trim(Koj_Na(0))) > 0 Then
                        Debug_Flag = True

                        ' A zero line count means nothing has advanced it since the reset at the
                        ' top of the pass, so the column heading is repeated before the first row.
                        If Line_Count = 0 Then
                            Output_Line(Dbl_Line)
                            W1_nam1 = Midashi
                            Output_Line(W1_nam1)
                            Output_Line(Top_Line)

                        End If

                        ' Text columns are padded with FixStr; numeric columns are right-aligned
                        ' with RSet to the width given after each field. Field 0 is the symbol, 3
                        ' the shape, 4 the count, 5 to 11 the dimensions, 12 and 15 the formulas,
                        ' 13, 14, 16 and 17 the values listed in the heading.
                        W1_nam1 = FixStr(Koj_Na(0), 11)
                        W1_nam1 = W1_nam1 & FixStr(Koj_Na(3), 6)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(4), 5)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(5), 7)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(6), 7)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(7), 6)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(8), 6)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(9), 6)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(10), 6)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(11), 6)

                        W1_nam1 = W1_nam1 & " "
                        W1_nam1 = W1_nam1 & FixStr(Koj_Na(12), 25)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(13), 7)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(14), 7)
                        W1_nam1 = W1_nam1 & "  "
                        W1_nam1 = W1_nam1 & FixStr(Koj_Na(15), 19)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(16), 7)
                        W1_nam1 = W1_nam1 & RSet(Koj_Na(17), 6)
                        Output_Line(W1_nam1)
                        Output_Line(Top_Line)

                        ' Field 2 selects metal or wood, field 1 selects new or existing, and
                        ' field 19 selects exterior or interior. Field 20 is the multiplier used
                        ' for exterior openings and field 21 the multiplier used for interior
                        ' ones.
                        Flow = Koj_Na(2)  '工法の取得
                        Dim Area_aa As Double
                        Area_aa = Val(Koj_Na(13))
                        Macro_Title = Koj_Na(19)
                        Sinsetu_Kbn = Koj_Na(1)
                        ' All three variables are Integer, so Val's Double result is rounded when
                        ' assigned, and non-numeric text becomes 0.
                        Dim Hukasa, Yosuu, Yosuu_K As Integer
                        Hukasa = Val(Koj_Na(20))
                        Yosuu = Val(Koj_Na(21))
                        Yosuu_K = Val(Koj_Na(4))

                        ' Records with a zero or negative area, field 13, are listed but add
                        ' nothing to any total, including the counts.
                        If Area_aa > 0 Then
                            If InStr(1, Sinsetu_Kbn, "新設") <> 0 Then
                                ' Metal is tested before wood, so a method text containing both
                                ' words counts as metal only. Text containing neither word is not
                                ' counted.
                                If InStr(1, Flow, "金属") <> 0 Then
                                    ' The exterior and interior tests are separate Ifs, not
                                    ' ElseIf, so a title containing both characters adds to both
                                    ' buckets. Example: area 2.5 and field 20 equal to 3 add 3
                                    ' openings and 7.5 m2 to new exterior metal.
                                    If InStr(1, Macro_Title, "外") <> 0 Then
                                        W_Kinzoku_Soto_kaisyou = W_Kinzoku_Soto_kaisyou + Hukasa
                                        W_Kinzoku_Soto_area = W_Kinzoku_Soto_area + (Area_aa * Hukasa)
                                    End If
                                    If InStr(1, Macro_Title, "内") <> 0 Then
                                        W_Kinzoku_Uti_kaisyou = W_Kinzoku_Uti_kaisyou + Yosuu
                                        W_Kinzoku_Uti_area = W_Kinzoku_Uti_area + (Area_aa * Yosuu)
                                    End If
                                ElseIf InStr(1, Flow, "木製") <> 0 Then
                                    If InStr(1, Macro_Title, "外") <> 0 Then
                                        W_Mokusei_Soto_kaisyou = W_Mokusei_Soto_kaisyou + Hukasa
                                        W_Mokusei_Soto_area = W_Mokusei_Soto_area + (Area_aa * Hukasa)
                                    End If
                                    If InStr(1, Macro_Title, "内") <> 0 Then
                                        W_Mokusei_Uti_kaisyou = W_Mokusei_Uti_kaisyou + Yosuu
                                        W_Mokusei_Uti_area = W_Mokusei_Uti_area + (Area_aa * Yosuu)
                                    End If
                                Else

                                End If
                            ElseIf InStr(1, Sinsetu_Kbn, "既設") <> 0 Then
                                If InStr(1, Flow, "金属") <> 0 Then
                                    If InStr(1, Macro_Title, "外") <> 0 Then
                                        W_Kinzoku_S_kaisyou = W_Kinzoku_S_kaisyou + Hukasa
                                        W_Kinzoku_S_area = W_Kinzoku_S_area + (Area_aa * Hukasa)
                                    End If
                                    If InStr(1, Macro_Title, "内") <> 0 Then
                                        W_Kinzoku_U_kaisyou = W_Kinzoku_U_kaisyou + Yosuu
                                        W_Kinzoku_U_area = W_Kinzoku_U_area + (Area_aa * Yosuu)
                                    End If
                                ElseIf InStr(1, Flow, "木製") <> 0 Then
                                    If InStr(1, Macro_Title, "外") <> 0 Then
                                        W_Mokusei_S_kaisyou = W_Mokusei_S_kaisyou + Hukasa
                                        W_Mokusei_S_area = W_Mokusei_S_area + (Area_aa * Hukasa)
                                    End If
                                    If InStr(1, Macro_Title, "内") <> 0 Then
                                        W_Mokusei_U_kaisyou = W_Mokusei_U_kaisyou + Yosuu
                                        W_Mokusei_U_area = W_Mokusei_U_area + (Area_aa * Yosuu)
                                    End If
                                Else

                                End If
                            Else
                            End If
                        End If

                    End If

                End If
            Loop
            ' Grand totals for the first summary block: new work versus existing work, each
            ' summing its four material/location buckets.
            Dim Sinsetu_area, Kisetu_area As Double
            Sinsetu_area = W_Kinzoku_Soto_area + W_Mokusei_Soto_area + W_Kinzoku_Uti_area + W_Mokusei_Uti_area
            Kisetu_area = W_Kinzoku_S_area + W_Mokusei_S_area + W_Kinzoku_U_area + W_Mokusei_U_area

            Dim Sinsetu_kaisyou, Kisetu_kaisyou As Integer
            Sinsetu_kaisyou = W_Kinzoku_Soto_kaisyou + W_Mokusei_Soto_kaisyou + W_Kinzoku_Uti_kaisyou + W_Mokusei_Uti_kaisyou
            Kisetu_kaisyou = W_Kinzoku_S_kaisyou + W_Mokusei_S_kaisyou + W_Kinzoku_U_kaisyou + W_Mokusei_U_kaisyou

            Dim Area_syou As Double = 0, Sisuu_syou As Integer = 0, Ritu_syou As Double = 0
            Dim Tmp1 As String = "", Tmp2 As String = "", Tmp3 As String = "", Tmp4 As String = ""
            Output_Line(Top_Line)
            Area_syou = Sinsetu_area + Kisetu_area
            Sisuu_syou = Sinsetu_kaisyou + Kisetu_kaisyou
            ' The percentage is the area share of the division's region value. Example: 12.34 m2
            ' over 500 gives 2.468 %, which rounds to 2.5.
            If User_Region <> 0 Then
                Ritu_syou = Math.Round((Area_syou / User_Region) * 100, 1)
            End If

            ' Each summary block is printed only when its area total is positive. A block with
            ' counts but no area cannot occur, because counts are added only together with area.
            If Area_syou > 0 Then

                W1_nam1 = FixStr(" ", 17) & "延面積比" & FixStr(" ", 26) & "新設 　　  既設"
                Output_Line(W1_nam1)

                W1_nam1 = "・ 開口面積合計 [" & RSet(Format(Ritu_syou, "0.0"), 5) & " %] ："

                ' A zero component is printed as blanks of the same width so later columns stay
                ' aligned. The first column has no plus sign.
                If Sinsetu_area <> 0 Then
                    Tmp1 = RSet(Format(Sinsetu_area, "0.00"), 9)
                Else
                    Tmp1 = FixStr(" ", 9)
                End If
                If Kisetu_area <> 0 Then
                    Tmp2 = "＋" & RSet(Format(Kisetu_area, "0.00"), 9)
                Else
                    ' The two spaces take the place of the full-width plus sign, so the blank cell
                    ' keeps the width of a filled one.
                    Tmp2 = "  " & FixStr(" ", 9)
                End If
                ' Example line: 7.50 new and 2.00 existing print a total of 9.50, then 7.50, then
                ' ＋2.00, each right-aligned in 9 characters.
                W1_nam1 = W1_nam1 & " " & RSet(Format(Area_syou, "0.00"), 9) & " (m2)＝ " & Tmp1 & Tmp2

                Output_Line(W1_nam1)

                Output_Line(" ")

                If Sinsetu_kaisyou <> 0 Then
                    Tmp1 = RSet(Format(Sinsetu_kaisyou, "0"), 9)
                Else
                    Tmp1 = FixStr(" ", 9)
                End If

                If Kisetu_kaisyou <> 0 Then
                    Tmp2 = "＋" & RSet(Format(Kisetu_kaisyou, "0"), 9)
                Else
                    Tmp2 = "  " & FixStr(" ", 9)
                End If

                ' The label is padded so the "：" lines up with the area line above, which has a
                ' bracketed percentage at the same place.
                W1_nam1 = "・ 開口か所合計  " & FixStr(" ", 5) & "    ："
                W1_nam1 = W1_nam1 & " " & RSet(Format(Sisuu_syou, "0"), 9) & " (ｹ) ＝ " & Tmp1 & Tmp2

                Output_Line(W1_nam1)
                Output_Line(Top_Line) '一番下

            End If



            ' The exterior block adds new and existing exterior buckets; it recomputes Area_syou,
            ' Sisuu_syou and Ritu_syou, replacing the grand-total values.
            Area_syou = W_Kinzoku_Soto_area + W_Mokusei_Soto_area + W_Kinzoku_S_area + W_Mokusei_S_area

            Sisuu_syou = W_Kinzoku_Soto_kaisyou + W_Mokusei_Soto_kaisyou + W_Kinzoku_S_kaisyou + W_Mokusei_S_kaisyou

            If User_Region <> 0 Then
                Ritu_syou = Math.Round((Area_syou / User_Region) * 100, 1)

            End If

            If Area_syou > 0 Then

                ' Column order on this line and the two that follow: new metal, new wood, existing
                ' metal, existing wood.
                W1_nam1 = FixStr(" ", 17) & "延面積比" & FixStr(" ", 22) & "新設金属　 新設木製   既設金属   既設木製"
                Output_Line(W1_nam1)


                If W_Kinzoku_Soto_area <> 0 Then

                    Tmp1 = RSet(Format(W_Kinzoku_Soto_area, "0.00"), 9)
                Else
                    Tmp1 = FixStr(" ", 9)
                End If

                If W_Mokusei_Soto_area <> 0 Then
                    Tmp2 = "＋" & RSet(Format(W_Mokusei_Soto_area, "0.00"), 9)
                Else
                    Tmp2 = "  " & FixStr(" ", 9)
                End If

                If W_Kinzoku_S_area <> 0 Then
                    Tmp3 = "＋" & RSet(Format(W_Kinzoku_S_area, "0.00"), 9)
                Else
                    Tmp3 = "  " & FixStr(" ", 9)
                End If

                If W_Mokusei_S_area <> 0 Then
                    Tmp4 = "＋" & RSet(Format(W_Mokusei_S_area, "0.00"), 9)
                Else
                    Tmp4 = "  " & FixStr(" ", 9)
                End If


                W1_nam1 = "・ 外部面積合計 [" & RSet(Format(Ritu_syou, "0.0"), 5) & " %] ："
                W1_nam1 = W1_nam1 & " " & RSet(Format(Area_syou, "0.00"), 9) & " (m2)＝ " & Tmp1 & Tmp2 & Tmp3 & Tmp4

                Output_Line(W1_nam1)


                Output_Line(" ")

                If W_Kinzoku_Soto_kaisyou <> 0 Then
                    Tmp1 = RSet(Format(W_Kinzoku_Soto_kaisyou, "0"), 9)
                Else
                    Tmp1 = FixStr(" ", 9)
                End If

                If W_Mokusei_Soto_kaisyou <> 0 Then
                    Tmp2 = "＋" & RSet(Format(W_Mokusei_Soto_kaisyou, "0"), 9)
                Else
                    Tmp2 = "  " & FixStr(" ", 9)
                End If

                If W_Kinzoku_S_kaisyou <> 0 Then
                    Tmp3 = "＋" & RSet(Format(W_Kinzoku_S_kaisyou, "0"), 9)
                Else
                    Tmp3 = "  " & FixStr(" ", 9)
                End If

                If W_Mokusei_S_kaisyou <> 0 Then
                    Tmp4 = "＋" & RSet(Format(W_Mokusei_S_kaisyou, "0"), 9)
                Else
                    Tmp4 = "  " & FixStr(" ", 9)
                End If

                W1_nam1 = "・ 外部か所合計  " & FixStr(" ", 5) & "    ："
                W1_nam1 = W1_nam1 & " " & RSet(Format(Sisuu_syou, "0"), 9) & " (ｹ) ＝ " & Tmp1 & Tmp2 & Tmp3 & Tmp4

                Output_Line(W1_nam1)


                Output_Line(Top_Line) '一番下

                ' Check-file lines use the fields location|new or
                ' existing|material|measure|unit|value. Each is written only for a nonzero value
                ' and only inside this positive-area block.
                If W_Kinzoku_Soto_area <> 0 Then
                    ' The Double is joined by default string conversion, so values are written
                    ' unrounded, not in the 0.00 form used on screen.
                    W1_nam2 = "外部建具|新設|金属製建具|面積|m2|" & W_Kinzoku_Soto_area
                    PrintLine(111, W1_nam2)
                End If

                If W_Kinzoku_Soto_kaisyou <> 0 Then
                    W1_nam2 = "外部建具|新設|金属製建具|員数|か所|" & W_Kinzoku_Soto_kaisyou
                    PrintLine(111, W1_nam2)
                End If

                If W_Kinzoku_S_area <> 0 Then
                    W1_nam2 = "外部建具|既設|金属製建具|面積|m2|" & W_Kinzoku_S_area
                    PrintLine(111, W1_nam2)
                End If

                If W_Kinzoku_S_kaisyou <> 0 Then
                    W1_nam2 = "外部建具|既設|金属製建具|員数|か所|" & W_Kinzoku_S_kaisyou
                    PrintLine(111, W1_nam2)
                End If

                If W_Mokusei_Soto_area <> 0 Then
                    W1_nam2 = "外部建具|新設|木製建具|面積|m2|" & W_Mokusei_Soto_area
                    PrintLine(111, W1_nam2)
                End If

                If W_Mokusei_Soto_kaisyou <> 0 Then
                    W1_nam2 = "外部建具|新設|木製建具|員数|か所|" & W_Mokusei_Soto_kaisyou
                    PrintLine(111, W1_nam2)
                End If

                If W_Mokusei_S_area <> 0 Then

                    W1_nam2 = "外部建具|既設|木製建具|面積|m2|" & W_Mokusei_S_area
                    PrintLine(111, W1_nam2)
                End If

                If W_Mokusei_S_kaisyou <> 0 Then

                    W1_nam2 = "外部建具|既設|木製建具|員数|か所|" & W_Mokusei_S_kaisyou
                    PrintLine(111, W1_nam2)
                End If


            End If


            ' The interior block mirrors the exterior block, using the Uti and U buckets, and
            ' writes its own check-file lines.
            Area_syou = W_Kinzoku_Uti_area + W_Mokusei_Uti_area + W_Kinzoku_U_area + W_Mokusei_U_area '内部総面積
            Sisuu_syou = W_Kinzoku_Uti_kaisyou + W_Mokusei_Uti_kaisyou + W_Kinzoku_U_kaisyou + W_Mokusei_U_kaisyou

            If User_Region <> 0 Then
                Ritu_syou = Math.Round((Area_syou / User_Region) * 100, 1)

            End If

            '書込み
            If Area_syou > 0 Then

                W1_nam1 = FixStr(" ", 17) & "延面積比" & FixStr(" ", 22) & "新設金属　 新設木製   既設金属   既設木製"
                Output_Line(W1_nam1)


                If W_Kinzoku_Uti_area <> 0 Then

                    Tmp1 = RSet(Format(W_Kinzoku_Uti_area, "0.00"), 9)
                Else
                    Tmp1 = FixStr(" ", 9)
                End If

                If W_Mokusei_Uti_area <> 0 Then
                    Tmp2 = "＋" & RSet(Format(W_Mokusei_Uti_area, "0.00"), 9)
                Else
                    Tmp2 = "  " & FixStr(" ", 9)
                End If

                If W_Kinzoku_U_area <> 0 Then
                    Tmp3 = "＋" & RSet(Format(W_Kinzoku_U_area, "0.00"), 9)
                Else
                    Tmp3 = "  " & FixStr(" ", 9)
                End If

                If W_Mokusei_U_area <> 0 Then
                    Tmp4 = "＋" & RSet(Format(W_Mokusei_U_area, "0.00"), 9)
                Else
                    Tmp4 = "  " & FixStr(" ", 9)
                End If

                W1_nam1 = "・ 内部面積合計 [" & RSet(Format(Ritu_syou, "0.0"), 5) & " %] ："
                W1_nam1 = W1_nam1 & " " & RSet(Format(Area_syou, "0.00"), 9) & " (m2)＝ " & Tmp1 & Tmp2 & Tmp3 & Tmp4

                Output_Line(W1_nam1)

                Output_Line(" ")

                If W_Kinzoku_Uti_kaisyou <> 0 Then
                    Tmp1 = RSet(Format(W_Kinzoku_Uti_kaisyou, "0"), 9)
                Else
                    Tmp1 = FixStr(" ", 9)
                End If

                If W_Mokusei_Uti_kaisyou <> 0 Then
                    Tmp2 = "＋" & RSet(Format(W_Mokusei_Uti_kaisyou, "0"), 9)
                Else
                    Tmp2 = "  " & FixStr(" ", 9)
                End If

                If W_Kinzoku_U_kaisyou <> 0 Then
                    Tmp3 = "＋" & RSet(Format(W_Kinzoku_U_kaisyou, "0"), 9)
                Else
                    Tmp3 = "  " & FixStr(" ", 9)
                End If

                If W_Mokusei_U_kaisyou <> 0 Then
                    Tmp4 = "＋" & RSet(Format(W_Mokusei_U_kaisyou, "0"), 9)
                Else
                    Tmp4 = "  " & FixStr(" ", 9)
                End If

                W1_nam1 = "・ 内部か所合計  " & FixStr(" ", 5) & "    ："
                W1_nam1 = W1_nam1 & " " & RSet(Format(Sisuu_syou, "0"), 9) & " (ｹ) ＝ " & Tmp1 & Tmp2 & Tmp3 & Tmp4

                Output_Line(W1_nam1)

                Output_Line(Top_Line) '一番下

                ' Interior check lines follow the same field layout and nonzero rule as the
                ' exterior ones.
                If W_Kinzoku_Uti_area <> 0 Then
                    W1_nam2 = "内部建具|新設|金属製建具|面積|m2|" & W_Kinzoku_Uti_area
                    PrintLine(111, W1_nam2)
                End If

                If W_Kinzoku_Uti_kaisyou <> 0 Then
                    W1_nam2 = "内部建具|新設|金属製建具|員数|か所|" & W_Kinzoku_Uti_kaisyou
                    PrintLine(111, W1_nam2)
                End If

                If W_Kinzoku_U_area <> 0 Then
                    W1_nam2 = "内部建具|既設|金属製建具|面積|m2|" & W_Kinzoku_U_area
                    PrintLine(111, W1_nam2)
                End If

                If W_Kinzoku_U_kaisyou <> 0 Then
                    W1_nam2 = "内部建具|既設|金属製建具|員数|か所|" & W_Kinzoku_U_kaisyou
                    PrintLine(111, W1_nam2)
                End If

                If W_Mokusei_Uti_area <> 0 Then
                    W1_nam2 = "内部建具|新設|木製建具|面積|m2|" & W_Mokusei_Uti_area
                    PrintLine(111, W1_nam2)
                End If

                If W_Mokusei_Uti_kaisyou <> 0 Then
                    W1_nam2 = "内部建具|新設|木製建具|員数|か所|" & W_Mokusei_Uti_kaisyou
                    PrintLine(111, W1_nam2)
                End If

                If W_Mokusei_U_area <> 0 Then

                    W1_nam2 = "内部建具|既設|木製建具|面積|m2|" & W_Mokusei_U_area
                    PrintLine(111, W1_nam2)
                End If

                If W_Mokusei_U_kaisyou <> 0 Then

                    W1_nam2 = "内部建具|既設|木製建具|員数|か所|" & W_Mokusei_U_kaisyou
                    PrintLine(111, W1_nam2)
                End If

            End If


            ' This block sums only the new-work buckets, split into exterior and interior by metal
            ' and wood.
            Area_syou = W_Kinzoku_Soto_area + W_Mokusei_Soto_area + W_Kinzoku_Uti_area + W_Mokusei_Uti_area
            Sisuu_syou = W_Kinzoku_Soto_kaisyou + W_Mokusei_Soto_kaisyou + W_Kinzoku_Uti_kaisyou + W_Mokusei_Uti_kaisyou

            If User_Region <> 0 Then
                Ritu_syou = Math.Round((Area_syou / User_Region) * 100, 1)
            End If
            If Area_syou > 0 Then
                ' Column order: exterior metal, exterior wood, interior metal, interior wood,
                ' matching Tmp1 to Tmp4 below.
                W1_nam1 = FixStr(" ", 17) & "延面積比" & FixStr(" ", 22) & "外部金属　 外部木製   内部金属   内部木製"
                Output_Line(W1_nam1)


                If W_Kinzoku_Soto_area <> 0 Then
                    Tmp1 = RSet(Format(W_Kinzoku_Soto_area, "0.00"), 9)
                Else
                    Tmp1 = FixStr(" ", 9)
                End If

                If W_Mokusei_Soto_area <> 0 Then
                    Tmp2 = "＋" & RSet(Format(W_Mokusei_Soto_area, "0.00"), 9)
                Else
                    Tmp2 = "  " & FixStr(" ", 9)
                End If

                If W_Kinzoku_Uti_area <> 0 Then
                    Tmp3 = "＋" & RSet(Format(W_Kinzoku_Uti_area, "0.00"), 9)
                Else
                    Tmp3 = "  " & FixStr(" ", 9)
                End If

                If W_Mokusei_Uti_area <> 0 Then
                    Tmp4 = "＋" & RSet(Format(W_Mokusei_Uti_area, "0.00"), 9)
                Else
                    Tmp4 = "  " & FixStr(" ", 9)
                End If

                W1_nam1 = "・ 新設面積合計 [" & RSet(Format(Ritu_syou, "0.0"), 5) & " %] ："
                W1_nam1 = W1_nam1 & " " & RSet(Format(Area_syou, "0.00"), 9) & " (m2)＝ " & Tmp1 & Tmp2 & Tmp3 & Tmp4

                Output_Line(W1_nam1)

                Output_Line(" ")

                If W_Kinzoku_Soto_kaisyou <> 0 Then
                    Tmp1 = RSet(Format(W_Kinzoku_Soto_kaisyou, "0"), 9)
                Else
                    Tmp1 = FixStr(" ", 9)
                End If

                If W_Mokusei_Soto_kaisyou <> 0 Then
                    Tmp2 = "＋" & RSet(Format(W_Mokusei_Soto_kaisyou, "0"), 9)
                Else
                    Tmp2 = "  " & FixStr(" ", 9)
                End If

                If W_Kinzoku_Uti_kaisyou <> 0 Then
                    Tmp3 = "＋" & RSet(Format(W_Kinzoku_Uti_kaisyou, "0"), 9)
                Else
                    Tmp3 = "  " & FixStr(" ", 9)
                End If

                If W_Mokusei_Uti_kaisyou <> 0 Then
                    Tmp4 = "＋" & RSet(Format(W_Mokusei_Uti_kaisyou, "0"), 9)
                Else
                    Tmp4 = "  " & FixStr(" ", 9)
                End If

                W1_nam1 = "・ 新設か所合計  " & FixStr(" ", 5) & "    ："
                W1_nam1 = W1_nam1 & " " & RSet(Format(Sisuu_syou, "0"), 9) & " (ｹ) ＝ " & Tmp1 & Tmp2 & Tmp3 & Tmp4

                Output_Line(W1_nam1)

                Output_Line(Top_Line) '一番下

            End If


            ' This block sums only the existing-work buckets. Its columns run S metal, S wood, U
            ' metal, U wood, printed under the same four headings as the new-work block.
            Area_syou = W_Kinzoku_S_area + W_Mokusei_S_area + W_Kinzoku_U_area + W_Mokusei_U_area
            Sisuu_syou = W_Kinzoku_S_kaisyou + W_Mokusei_S_kaisyou + W_Kinzoku_U_kaisyou + W_Mokusei_U_kaisyou

            If User_Region <> 0 Then
                Ritu_syou = Math.Round((Area_syou / User_Region) * 100, 1)
            End If

            If Area_syou > 0 Then
                W1_nam1 = FixStr(" ", 17) & "延面積比" & FixStr(" ", 22) & "外部金属　 外部木製   内部金属   内部木製"
                Output_Line(W1_nam1)


                If W_Kinzoku_S_area <> 0 Then
                    Tmp1 = RSet(Format(W_Kinzoku_S_area, "0.00"), 9)
                Else
                    Tmp1 = FixStr(" ", 9)
                End If

                If W_Mokusei_S_area <> 0 Then
                    Tmp2 = "＋" & RSet(Format(W_Mokusei_S_area, "0.00"), 9)
                Else
                    Tmp2 = "  " & FixStr(" ", 9)
                End If

                If W_Kinzoku_U_area <> 0 Then
                    Tmp3 = "＋" & RSet(Format(W_Kinzoku_U_area, "0.00"), 9)
                Else
                    Tmp3 = "  " & FixStr(" ", 9)
                End If

                If W_Mokusei_U_area <> 0 Then
                    Tmp4 = "＋" & RSet(Format(W_Mokusei_U_area, "0.00"), 9)
                Else
                    Tmp4 = "  " & FixStr(" ", 9)
                End If

                W1_nam1 = "・ 既設面積合計 [" & RSet(Format(Ritu_syou, "0.0"), 5) & " %] ："
                W1_nam1 = W1_nam1 & " " & RSet(Format(Area_syou, "0.00"), 9) & " (m2)＝ " & Tmp1 & Tmp2 & Tmp3 & Tmp4

                Output_Line(W1_nam1)

                Output_Line(" ")

                If W_Kinzoku_S_kaisyou <> 0 Then
                    Tmp1 = RSet(Format(W_Kinzoku_S_kaisyou, "0"), 9)
                Else
                    Tmp1 = FixStr(" ", 9)
                End If

                If W_Mokusei_S_kaisyou <> 0 Then
                    Tmp2 = "＋" & RSet(Format(W_Mokusei_S_kaisyou, "0"), 9)
                Else
                    Tmp2 = "  " & FixStr(" ", 9)
                End If

                If W_Kinzoku_U_kaisyou <> 0 Then
                    Tmp3 = "＋" & RSet(Format(W_Kinzoku_U_kaisyou, "0"), 9)
                Else
                    Tmp3 = "  " & FixStr(" ", 9)
                End If

                If W_Mokusei_U_kaisyou <> 0 Then
                    Tmp4 = "＋" & RSet(Format(W_Mokusei_U_kaisyou, "0"), 9)
                Else
                    Tmp4 = "  " & FixStr(" ", 9)
                End If

                W1_nam1 = "・ 既設か所合計  " & FixStr(" ", 5) & "    ："
                W1_nam1 = W1_nam1 & " " & RSet(Format(Sisuu_syou, "0"), 9) & " (ｹ) ＝ " & Tmp1 & Tmp2 & Tmp3 & Tmp4

                Output_Line(W1_nam1)
                Output_Line(Top_Line) '一番下

            End If

            ' When the form-feed box is unchecked and rows were written, the list is closed with a
            ' double line and a tab is written to handle 101; Line_Count is then reset.
            If CheckBox_Formfeed.Checked = False Then
                If Debug_Flag Then
                    Output_Line(Dbl_Line)

                    PrintLine(101, Chr(9))
                    Line_Count = 0
                End If
            End If
            ' All three handles are closed on every pass; handle 1 must be free before the next
            ' division reopens the master file.
            FileClose(1)
            FileClose(101)
            FileClose(111)
            ' If no record matched this division, its output list and check file are deleted, so
            ' only divisions with data keep files.
            If Debug_Flag = False Then

                If Len(Dir(Tat_out)) > 0 Then
                    Kill(Tat_out)
                End If
                If Len(Dir(Temp_file)) > 0 Then
                    Kill(Temp_file)
                End If
            End If


        Next Ix1 'グローバル+工事区分数分繰り返す

    End Sub

#End Region

End Class
