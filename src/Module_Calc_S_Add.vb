' Builds the hand take-off (手拾) calculation sheet for one construction section from its
' calculation data file. Calc_Steel_Add first checks whether any "附帯" line carries an attachment
' name. If one does, it walks the file again and appends rows to the per-item master files, so
' that each attachment name has its own master row. It then reads the file twice more: once to
' count sections and size the fixed-variable buffers, and once to write the detail sheet (file
' 101), per-layer aggregate rows (file 102) and a page index (file 2). The page index is then read
' back to print a table of contents after the cover page written by Output_Cover_s_tekeisan, and
' error lines go to file 111, which must already be open.
Option Strict Off
Option Explicit On

Module Module_Calc_S_Add

    Dim koz_zai_n As Integer
    Dim koz_zai_nam() As String
    Dim koz_max As Integer
    Dim koz_nam(,) As String
    Dim koz_kek(,,) As Double
    '<<<< H23.11 add >>>>
    Dim blt_n As Integer
    Dim blt_nam() As String
    Dim els_n As Integer
    Dim els_nam() As String
    Dim mas_ksy_n As Integer
    Dim mas_ksy() As String

    ''' <param name="koj_kbn">工事区分№</param>
    Public Sub Calc_Steel_Add(ByRef koj_kbn As Integer)

        ' Mas_No_Flg has two roles: in the master update it means "an exact master row already
        ' exists", and in the report pass it means "the current section is excluded with ×".
        Dim Mas_No_Flg As Boolean
        Dim max_col As Short = 20
        ' Input_Field has max_col + 1 = 21 slots (0 to 20); each parsed line gets a freshly
        ' ReDim'd, cleared array, so no fields from an earlier, longer line remain.
        Dim Input_Field(max_col) As Object

        Dim i As Integer
        Dim rec_count As Integer
        Dim str_buff As String
        Dim file_buf_1 As String
        Dim file_buf_2 As String
        Dim File_buf_3 As String
        Dim file_buf_4 As String
        Dim file_buf_5 As String
        Dim Input_Line As String
        Dim Err_Line As String
        Dim Err_Titl As String
        Dim Kotei_col As Integer

        Dim Max_rec_count As Integer

        Dim Set_Hiroi_Nam_Flg As Boolean

        Dim File_No As Integer
        Err_Line = ""
        File_buf_3 = ""
        file_buf_4 = ""
        Input_Line = ""
        str_buff = ""
        Set_Hiroi_Nam_Flg = False

        ' File_No only takes the value 1, so Calc_Data_path and Add_kbn_nam are consulted only for
        ' index 1; a missing or empty file jumps to next_file_1 and leaves Set_Hiroi_Nam_Flg
        ' False.
        For File_No = 1 To 1

            If Len(Dir(Calc_Data_path(koj_kbn, File_No), FileAttribute.Normal)) <= 0 Then
                GoTo next_file_1
                ' 計算データ無
            End If
            If FileLen(Calc_Data_path(koj_kbn, File_No)) <= 0 Then
                GoTo next_file_1
                ' 計算データ長さゼロ
            End If
            FileOpen(1, Calc_Data_path(koj_kbn, File_No), OpenMode.Input)

            Dim koj_kbn_tyu_nam As String
            koj_kbn_tyu_nam = ""

            ' This scan stops at the first "附帯" line whose field 2 is non-blank; "附帯" lines with a
            ' blank name let the scan continue, and Exit Do still reaches FileClose.
            Do Until EOF(1)
                Input_Line = LineInput(1)
                If InStr(1, Input_Line, "附帯", CompareMethod.Binary) = 0 Then
                Else
                    ReDim Input_Field(max_col)
                    '行をフィールドに分割
                    Call Line_Analysis_IO(Input_Line, Input_Field, max_col)
                    koj_kbn_tyu_nam = Trim(Input_Field(2))
                    If Len(koj_kbn_tyu_nam) > 0 Then
                        Set_Hiroi_Nam_Flg = True
                        Exit Do
                    End If
                End If
            Loop

            FileClose(1)

next_file_1:
        Next File_No
        ' With no named attachment anywhere, the master update is skipped and control goes
        ' straight to the report phase at RTN.
        If Set_Hiroi_Nam_Flg = False Then
            GoTo RTN
        End If
        For File_No = 1 To 1

            If Len(Dir(Calc_Data_path(koj_kbn, File_No), FileAttribute.Normal)) <= 0 Then
                Exit For
                ' 計算データ無
            End If

            If FileLen(Calc_Data_path(koj_kbn, File_No)) <= 0 Then
                Exit For
                ' 計算データ長さゼロ
            End If

            FileOpen(1, Calc_Data_path(koj_kbn, File_No), OpenMode.Input)

            ' Temporary file used to rebuild a master file with one extra row appended.
            file_buf_5 = Data_Dir & "\Temp\mas_Temp.tmp"

            Dim koj_kbn_tyu_nam As String
            koj_kbn_tyu_nam = ""

            Do Until EOF(1)
                Input_Line = LineInput(1)
                ' The attachment name applies only within the current section. Each 区分番号 line
                ' clears it, and a later 附帯 line sets it wrapped in parentheses, so field 2 "A"
                ' becomes "(A)", which is the form compared with master field 5.
                If InStr(1, Input_Line, "区分番号", CompareMethod.Binary) <> 0 Then koj_kbn_tyu_nam = ""
                If InStr(1, Input_Line, "附帯", CompareMethod.Binary) <> 0 Then
                    ReDim Input_Field(max_col)
                    '行をフィールドに分割
                    Call Line_Analysis_IO(Input_Line, Input_Field, max_col)
                    If Len(Trim(Input_Field(2))) > 0 Then koj_kbn_tyu_nam = "(" & Input_Field(2) & ")" Else koj_kbn_tyu_nam = ""
                End If
                ' Only 拾い lines inside a section with an active attachment name touch the masters.
                ' Field 2 selects master files by comparing it with every mas_koz_name entry from
                ' 0 to mas_koz_n inclusive, so each equal entry has its file processed.
                If Len(koj_kbn_tyu_nam) > 0 Then
                    If InStr(1, Input_Line, "拾い", CompareMethod.Binary) <> 0 Then
                        ReDim Input_Field(max_col)
                        '行をフィールドに分割
                        Call Line_Analysis_IO(Input_Line, Input_Field, max_col)
                        Dim uti_nam As String = Input_Field(2)
                        For i = 0 To mas_koz_n
                            If uti_nam = mas_koz_name(i) Then
                                file_buf_1 = Data_Dir & "\" & mas_koz_file(i)
                                ' A master file that is missing or empty is passed over without
                                ' any error line.
                                If Len(Dir(file_buf_1, FileAttribute.Normal)) <= 0 Then
                                    ' マスタデータ無
                                Else
                                    If FileLen(file_buf_1) <= 0 Then
                                        ' マスタデータ長さゼロ
                                    Else
                                        FileOpen(11, file_buf_1, OpenMode.Input)
                                        Mas_No_Flg = False
                                        Dim max_col_mas As Short = 20
                                        ' mas_Field_10 is re-created each time a master file is
                                        ' opened, so a candidate row cannot carry over between
                                        ' files; while its slot 0 is empty, Len gives 0 and no row
                                        ' is appended.
                                        Dim mas_Field_10(max_col_mas) As Object
                                        Do While Not EOF(11)
                                            Dim mas_Field(max_col_mas) As Object
                                            Dim mas_Input_Line As String = ""
                                            mas_Input_Line = LineInput(11)
                                            Call Line_Analysis_IO(mas_Input_Line, mas_Field, max_col_mas)

                                            ' A master row matches the take-off when its fields 2,
                                            ' 4 and 6 equal take-off fields 4, 6 and 8. If field 5
                                            ' also equals the attachment name, the row already
                                            ' exists and the scan stops. A row matching only the
                                            ' three fields becomes the candidate, with field 5
                                            ' replaced by the name; when several qualify, the last
                                            ' one read is kept.
                                            If mas_Field(2) = Input_Field(4) And mas_Field(4) = Input_Field(6) And mas_Field(5) = koj_kbn_tyu_nam And mas_Field(6) = Input_Field(8) Then
                                                Mas_No_Flg = True
                                            ElseIf mas_Field(2) = Input_Field(4) And mas_Field(4) = Input_Field(6) And mas_Field(6) = Input_Field(8) Then
                                                For j = 0 To max_col_mas
                                                    mas_Field_10(j) = mas_Field(j)
                                                Next j
                                                mas_Field_10(5) = koj_kbn_tyu_nam
                                            End If
                                            If Mas_No_Flg = True Then
                                                GoTo label60
                                            End If
                                        Loop
label60:
                                        FileClose(11)

                                        ' When no exact row exists but a candidate does, the
                                        ' master is copied line by line to the temporary file, and
                                        ' the candidate is added as fields 0 through 11 joined
                                        ' with Ele_k. The result is then copied back over the
                                        ' master and the temporary file is deleted.
                                        If Mas_No_Flg = False And Len(mas_Field_10(0)) > 0 Then
                                            FileOpen(11, file_buf_1, OpenMode.Input)
                                            FileOpen(12, file_buf_5, OpenMode.Output)
                                            Do While Not EOF(11)
                                                Input_Line = ""
                                                Input_Line = LineInput(11)
                                                PrintLine(12, Input_Line)
                                            Loop
                                            Input_Line = mas_Field_10(0)
                                            For j = 1 To 11
                                                Input_Line = Input_Line & Ele_k & mas_Field_10(j)
                                            Next j
                                            PrintLine(12, Input_Line)
                                            FileClose(11)
                                            FileClose(12)
                                            If FileLen(file_buf_5) > 0 Then
                                                FileCopy(file_buf_5, file_buf_1)
                                                Kill(file_buf_5)
                                            End If
                                        End If

                                    End If
                                End If
                            End If

                        Next i

                    End If
                End If
            Loop
            FileClose(1)
        Next File_No
' The report phase runs whether or not the master update took place.
RTN:

        For File_No = 1 To 1
            If Len(Dir(Calc_Data_path(koj_kbn, File_No), FileAttribute.Normal)) <= 0 Then
                Exit For
                ' 計算データ無
            End If
            If FileLen(Calc_Data_path(koj_kbn, File_No)) <= 0 Then
                Exit For
                ' 計算データ長さゼロ
            End If
            Form_Operation_execution.Label_Operation.Text = Trim(Koj_Kbn_nam & " " & Add_kbn_nam(File_No)) & "･･･"
            Dim Title_nam As String = ""
            If Len(Trim(Koj_Kbn_nam)) > 0 Then
                Title_nam = "≪ " & Koj_Kbn_nam & " ≫"
            End If
            ' The title is made of "■■■", the optional ≪Koj_Kbn_nam≫ block, Add_kbn_nam(1) and the
            ' error-message text. It heads this run's entries both in List_err and in file 111.
            Err_Titl = "■■■" & Title_nam & Trim(Add_kbn_nam(File_No)) & "ｴﾗｰﾒｯｾｰｼﾞ"
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(Err_Titl)
            PrintLine(111, Err_Titl)

            ' This first read only counts 区分番号 lines, giving rec_count for the progress bar, and
            ' finds Max_rec_count; nothing is written until the file is rewound.
            rec_count = 0
            Max_rec_count = 0
            Kotei_col = 0
            FileOpen(1, Calc_Data_path(koj_kbn, File_No), OpenMode.Input)
            Do Until EOF(1)
                Input_Line = LineInput(1)
                If InStr(1, Input_Line, "区分番号", CompareMethod.Binary) <> 0 Then
                    Kotei_col = 0
                    rec_count = rec_count + 1
                End If
                If InStr(1, Input_Line, "固定変数", CompareMethod.Binary) <> 0 Then

                    ReDim Input_Field(max_col)

                    '行をフィールドに分割
                    Call Line_Analysis_IO(Input_Line, Input_Field, max_col)

                    Kotei_col = Kotei_col + 1
                    ' Max_rec_count ends as the highest 固定変数 position within one section whose
                    ' field 2 is non-blank. The e_* arrays below take it as their
                    ' upper bound.
                    If Len(Trim(Input_Field(2))) > 0 Then
                        Max_rec_count = Math.Max(Max_rec_count, Kotei_col)
                    End If
                End If

            Loop
            Form_Operation_execution.ProgressBar1.Minimum = 1
            Form_Operation_execution.ProgressBar1.Maximum = rec_count
            ' rec_count_int starts at 1 and advances once per section that is not excluded, so the
            ' bar reaches rec_count only when no section is marked with ×.
            Dim rec_count_int As Integer = 1

            ' The title and counters are reset before the sheet is written; Page_Count is read at
            ' each section header to fill the page index.
            Output_Titl = "計算書"
            Line_Count = 0
            Page_Count = 0
            ' All three outputs sit under Data_Dir\Temp and are named Koj_Kbn_file &
            ' Add_kbn_nam(1) plus a suffix: 101 is the detail sheet, 102 the aggregate rows, and 2
            ' the page index that is read back for the contents.
            file_buf_1 = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(File_No) & "_手拾_明細.txt"
            FileOpen(101, file_buf_1, OpenMode.Output)
            file_buf_2 = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(File_No) & "_手拾_集計.tmp"
            FileOpen(102, file_buf_2, OpenMode.Output)
            File_buf_3 = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(File_No) & "_手拾_頁No.tmp"
            FileOpen(2, File_buf_3, OpenMode.Output)


            hiroi_Kbn_nam = Add_kbn_nam(File_No) & "手拾"
            Dim uuti_bai As String = ""
            Output_Flg = True

            ' These buffers get Max_rec_count + 1 slots, based on the counts from the first read,
            ' and are cleared again at every 区分番号 line.
            Dim e_name_nam(Max_rec_count) As String
            Dim e_range_nam(Max_rec_count) As String
            Dim e_value_nam(Max_rec_count) As String
            Dim e_keisuu_nam(Max_rec_count) As String
            Dim koteihensuu_nyuryokuHFlg As Boolean
            Dim e_count As Short = 0
            Dim e_name_maxlen As Short = 0
            Dim e_range_maxlen As Short = 0
            Dim e_value_maxlen As Short = 0

            Dim hiroi_kaisou_nam As String = ""
            Dim hiroi_kaisou_from_nam As String = ""
            Dim Hiroi_Bui As String = ""
            ' Seek(1, 1) rewinds the still-open data file; without it, EOF would already be true
            ' and the loop would write nothing.
            Seek(1, 1)
            Do Until EOF(1)
                Input_Line = LineInput(1)

                ' Blank lines, and lines whose field 0 is blank, are ignored by every branch
                ' below.
                If Len(Trim(Input_Line)) <= 0 Then
                    GoTo loopEnd
                End If

                ReDim Input_Field(max_col)
                '行をフィールドに分割
                Call Line_Analysis_IO(Input_Line, Input_Field, max_col)
                str_buff = Input_Field(0)
                If Len(Trim(str_buff)) <= 0 Then
                    GoTo loopEnd
                End If

                If Input_Field(1) = "区分番号" Then

                    ReDim e_name_nam(Max_rec_count)
                    ReDim e_range_nam(Max_rec_count)
                    ReDim e_value_nam(Max_rec_count)
                    ReDim e_keisuu_nam(Max_rec_count)
                    koteihensuu_nyuryokuHFlg = False
                    e_count = 0
                    e_name_maxlen = 0
                    e_range_maxlen = 0
                    e_value_maxlen = 0

                    ' A section whose field 4 begins with "×" is excluded. Mas_No_Flg stays True,
                    ' so every following line is skipped until the next 区分番号 line reassigns it.
                    If Trim(Mid(Trim(Input_Field(4)), 1, 1)) = "×" Then
                        Mas_No_Flg = True
                        GoTo label70
                    Else
                        Mas_No_Flg = False
                        Form_Operation_execution.Label_Operation.Text = Trim(Koj_Kbn_nam & " " & Add_kbn_nam(File_No)) & " (計算).." & rec_count_int
                        Form_Operation_execution.Label_Operation.Refresh()
                        Form_Operation_execution.ProgressBar1.Value = rec_count_int
                        rec_count_int += 1

                        '明細層出力追加
                        hiroi_kaisou_nam = Input_Field(5)
                        hiroi_kaisou_from_nam = Input_Field(6)

                        ' If the from-layer (field 5) is blank, an error line is logged and
                        ' rc_vol_Z_nam(0) is used. If the to-layer (field 6) is blank, it defaults
                        ' to the from-layer, giving a single-layer range.
                        If Len(Trim(hiroi_kaisou_nam)) <= 0 Then
                            Err_Line = "err:★★★ 層名が未入力です。応急処置<第1層>に参入◆S手拾い中:" & Input_Line
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(Err_Line)
                            PrintLine(111, Err_Line)
                            hiroi_kaisou_nam = rc_vol_Z_nam(0)
                        End If

                        If Len(Trim(hiroi_kaisou_from_nam)) <= 0 Then
                            hiroi_kaisou_from_nam = hiroi_kaisou_nam
                        End If
                        Hiroi_Bui = Input_Field(3)

                        ' The section header is Dbl_Line, then a description line (No., 部位,
                        ' location in [ ], layer range, multiplier, optional field 8 in 【】), then
                        ' Top_Line. The multiplier is kept in uuti_bai for every take-off line in
                        ' the section.
                        Call Output_Line(Dbl_Line)
                        str_buff = " No." & FixStr(Input_Field(2), 10)
                        str_buff = str_buff & "＜部位:" & FixStr(Input_Field(3), 8) & "＞"
                        str_buff = str_buff & " [ " & FixStr(Input_Field(4), 50) & " ]"
                        str_buff = str_buff & " 層:" & Input_Field(5) & "～" & Input_Field(6)
                        str_buff = str_buff & " 倍数:" & FixStr(Input_Field(7), 4)
                        uuti_bai = Input_Field(7)
                        If Len(Trim(Input_Field(8))) > 0 Then
                            str_buff = str_buff & " 【" & Input_Field(8) & "】"
                        End If
                        Call Output_Line(str_buff)
                        Call Output_Line(Top_Line)
                        ' The page-index row holds fields 2 to 7 joined with Ele_k, plus "P." and
                        ' Page_Count read after the header lines are output; for example, a
                        ' Page_Count of 3 gives "P.3".
                        Dim hirokD As String = Input_Field(2) & Ele_k & Input_Field(3) & Ele_k & Input_Field(4) & Ele_k & Input_Field(5) & Ele_k & Input_Field(6) & Ele_k & Input_Field(7) & Ele_k & "P." & Page_Count

                        PrintLine(2, hirokD)
                    End If
label70:
                End If

                If Mas_No_Flg Then
                    GoTo loopEnd
                End If

                ' A fixed variable takes its name from field 2, range from field 3, value from
                ' field 4 and coefficient from field 6. When range and value are equal, the value
                ' is blanked so it is not printed twice. The widest entry in each column sets that
                ' column's width.
                If Input_Field(1) = "固定変数" Then
                    If Len(Trim(Input_Field(2))) > 0 Then
                        e_name_nam(e_count) = Trim((Input_Field(2)))
                        e_range_nam(e_count) = Trim((Input_Field(3)))
                        e_value_nam(e_count) = Trim((Input_Field(4)))
                        e_keisuu_nam(e_count) = Trim((Input_Field(6)))
                        If Trim(Input_Field(3)) = Trim(Input_Field(4)) Then
                            e_value_nam(e_count) = ""
                        End If

                        e_name_maxlen = Math.Max(e_name_maxlen, Len(e_name_nam(e_count)))
                        e_range_maxlen = Math.Max(e_range_maxlen, Len(e_range_nam(e_count)))
                        e_value_maxlen = Math.Max(e_value_maxlen, Len(e_value_nam(e_count)))

                        koteihensuu_nyuryokuHFlg = True

                        e_count = e_count + 1
                    End If

                End If

                If Input_Field(1) = "拾い" Then

                    ' The collected variables are printed before the first 拾い line of the section,
                    ' and then the flag is cleared. Because e_count is not reset there, variables
                    ' added after that 拾い line cause the whole list, earlier entries included, to
                    ' print again before the next one.
                    If koteihensuu_nyuryokuHFlg Then
                        Dim kotei_titl As String = "　固定変数: "

                        For i = 0 To e_count - 1
                            str_buff = kotei_titl & FixStr(e_name_nam(i), e_name_maxlen)
                            str_buff = str_buff & " =" & FixStr(e_range_nam(i), e_range_maxlen)

                            If Len(Trim(e_value_nam(i))) <= 0 Then
                                ' A blank value keeps the columns aligned: two spaces stand in for
                                ' " =", and a blank RSet fills the value width.
                                str_buff = str_buff & "  " & RSet(" ", e_value_maxlen)
                            Else
                                str_buff = str_buff & " =" & RSet(e_value_nam(i), e_value_maxlen)
                            End If

                            str_buff = str_buff & "   " & e_keisuu_nam(i)

                            Call Output_Line(str_buff)

                        Next i
                        Call Output_Line(Fuk_Line)

                        koteihensuu_nyuryokuHFlg = False
                    End If

                    ' A take-off whose field 9 begins with "×" is dropped completely: it is
                    ' neither printed nor aggregated.
                    If Len(Trim(Input_Field(9))) > 0 Then
                        If Mid(Trim(Input_Field(9)), 1, 1) = "×" Then
                            GoTo loopEnd
                        End If
                    End If

                    ' file_buf_5 is reused here to hold field 16, which is passed to Set_Zaisyu_s
                    ' together with field 5 before the line is formatted.
                    file_buf_5 = Input_Field(16)

                    Call Set_Zaisyu_s(file_buf_5, Input_Field(5))


                    str_buff = " "
                    str_buff = str_buff & " " & FixStr(Input_Field(4), 8)
                    str_buff = str_buff & " " & FixStr(Input_Field(5), 8)
                    str_buff = str_buff & " " & FixStr(Input_Field(6), 16)
                    str_buff = str_buff & " " & FixStr(Input_Field(7), 10)
                    str_buff = str_buff & " " & FixStr(Input_Field(8), 4)
                    str_buff = str_buff & " " & FixStr(Input_Field(9), 40)

                    Dim Tekijou_Nado_nohiroi_Flg As Boolean = False

                    ' A take-off whose field 9 begins with an apostrophe prints only its text
                    ' columns (fields 4 to 9), with no quantity part and no aggregate rows.
                    If Mid(Input_Field(9), 1, 1) = "'" Then
                        Tekijou_Nado_nohiroi_Flg = True
                    End If

                    ' The quantity part is "=" field 10 (or blanks), "=" field 11, " *"
                    ' multiplier, "=" field 12, then field 14. For example, field 11 "12.5",
                    ' multiplier "2" and field 12 "25.0" give "=      12.5 *  2=      25.0",
                    ' because RSet right-aligns each value in widths 10, 3 and 10.
                    If Tekijou_Nado_nohiroi_Flg = False Then
                        If Len(Trim(Input_Field(10))) > 0 Then
                            str_buff = str_buff & "=" & FixStr(Input_Field(10), 3)
                        Else
                            str_buff = str_buff & " " & FixStr(" ", 3)
                        End If
                        str_buff = str_buff & "=" & RSet(Input_Field(11), 10)
                        str_buff = str_buff & " *" & RSet(uuti_bai, 3)
                        str_buff = str_buff & "=" & RSet(Input_Field(12), 10)

                        str_buff = str_buff & " " & Input_Field(14)
                    End If

                    Call Output_Line(str_buff)

                    If Tekijou_Nado_nohiroi_Flg Then
                        GoTo loopEnd
                    End If

                    Dim mas_kaisou_from_no As Short = 0
                    Dim mas_kaisou_from_to As Short = 0


                    ' Each layer name is looked up in rc_vol_Z_nam from 0 to rc_vol_Z_nam_n; the
                    ' last equal entry wins, and a name that is not found leaves its index at 0.
                    For i2 As Short = 0 To rc_vol_Z_nam_n
                        If rc_vol_Z_nam(i2) = hiroi_kaisou_nam Then
                            mas_kaisou_from_no = i2
                        End If

                        If rc_vol_Z_nam(i2) = hiroi_kaisou_from_nam Then
                            mas_kaisou_from_to = i2
                        End If

                    Next i2

                    ' One aggregate row is written per layer index from the from-index to the
                    ' to-index inclusive, so indices 2 and 4 give three rows, and a from-index
                    ' above the to-index gives none. Each row is the layer name, 部位, fields 2 to
                    ' 8, 12, 15 and 16, joined with Ele_k.
                    For i2 As Short = mas_kaisou_from_no To mas_kaisou_from_to
                        str_buff = rc_vol_Z_nam(i2)
                        str_buff = str_buff & Ele_k & Hiroi_Bui
                        str_buff = str_buff & Ele_k & Input_Field(2)
                        str_buff = str_buff & Ele_k & Input_Field(3)
                        str_buff = str_buff & Ele_k & Input_Field(4)
                        str_buff = str_buff & Ele_k & Input_Field(5)
                        str_buff = str_buff & Ele_k & Input_Field(6)
                        str_buff = str_buff & Ele_k & Input_Field(7)
                        str_buff = str_buff & Ele_k & Input_Field(8)
                        str_buff = str_buff & Ele_k & Input_Field(12)
                        str_buff = str_buff & Ele_k & Input_Field(15)
                        str_buff = str_buff & Ele_k & Input_Field(16)

                        PrintLine(102, str_buff)

                    Next i2
                End If

loopEnd:
            Loop
            ' The sheet is closed with Dbl_Line before the three output files are closed, so the
            ' page index can be reopened for reading.
            Call Output_Line(Dbl_Line)
            FileClose(101)
            FileClose(102)
            FileClose(2)

            ' The contents go to a new file on handle 101, with the title and counters reset, and
            ' the cover page written before any entries.
            Output_Titl = "目次"
            Line_Count = 0
            Page_Count = 0

            file_buf_4 = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(File_No) & "_手拾_目次.txt"
            FileOpen(101, file_buf_4, OpenMode.Output)
            Call Output_Cover_s_tekeisan("鉄骨手拾い")

            ' Page-index fields 0 to 6 follow the row written at each section header: No., 部位,
            ' name, from-layer, to-layer, multiplier and "P." page.
            FileOpen(2, File_buf_3, OpenMode.Input)

            Output_Flg = True
            Seek(2, 1)
            Do Until EOF(2)
                Input_Line = LineInput(2)

                If Len(Trim(Input_Line)) <= 0 Then
                    GoTo loopEnd_2
                End If

                ReDim Input_Field(max_col)
                Call Line_Analysis_IO(Input_Line, Input_Field, max_col)

                ' The column header is printed while Output_Flg is True; it is set True before
                ' this loop and cleared right after the header.
                If Output_Flg = True Then
                    Call Output_Line(Dbl_Line)
                    str_buff = "　　" & FixStr(("区分No"), 13)
                    str_buff = str_buff & FixStr(("部位"), 10)
                    str_buff = str_buff & FixStr(("拾い名称"), 50)
                    str_buff = str_buff & FixStr(("算入層"), 10)
                    str_buff = str_buff & FixStr(("～ 算入層"), 13)
                    str_buff = str_buff & FixStr(("倍数"), 5)
                    str_buff = str_buff & "  計算書頁"
                    Call Output_Line(str_buff)
                    Call Output_Line(Top_Line)
                    Output_Flg = False
                End If

                str_buff = "　　" & FixStr((Input_Field(0)), 13)
                str_buff = str_buff & FixStr((Input_Field(1)), 10)
                str_buff = str_buff & FixStr((Input_Field(2)), 50)
                str_buff = str_buff & FixStr((Input_Field(3)), 10)
                str_buff = str_buff & "～ " & FixStr((Input_Field(4)), 10)
                str_buff = str_buff & "× " & FixStr((Input_Field(5)), 5)
                str_buff = str_buff & "  " & Input_Field(6)

                Call Output_Line(str_buff)

                Call Output_Line(Top_Line)

loopEnd_2:
            Loop
            FileClose(101)

            ' The data file has stayed open through both reads and is closed only here, together
            ' with the page index.
            FileClose(1)
            FileClose(2)

        Next File_No
    End Sub

    ''' <summary>
    ''' Writes the cover page to file 101, which the caller must have open. Blank lines space out a
    ''' centred Data_Nam, an optional centred section name and the title In_pos &amp; " 数量算出書". Four
    ''' explanatory notes follow, indented 21 columns, then filler lines and right-aligned footer
    ''' lines.
    ''' </summary>
    Private Sub Output_Cover_s_tekeisan(ByVal In_pos As String)
        Dim In_data_line As Integer
        Dim i As Integer
        Dim str_buff As String
        Dim work_Cell As Integer

        ' In_data_line counts the lines written so that the filler loop further down can work out
        ' how many blank lines remain.
        In_data_line = 1
        For i = 0 To 30
            PrintLine(101, "  ")
            In_data_line = In_data_line + 1
        Next i
        ' Centring puts (137 - LenB(text)) / 2 spaces in front of the text; for a width of 38 this
        ' is 49.5, and CInt rounds half to even, giving 50.
        work_Cell = CInt((137 - LenB(Trim(Data_Nam))) / 2)
        str_buff = FixStr(" ", work_Cell) & Trim(Data_Nam)
        PrintLine(101, str_buff)
        In_data_line = In_data_line + 1
        For i = 0 To 1
            PrintLine(101, "  ")
        Next i
        If Len(Trim(Koj_Kbn_nam)) > 0 Then
            str_buff = "≪ " & Koj_Kbn_nam & " ≫"
            work_Cell = CInt((137 - LenB(Trim(str_buff))) / 2)
            str_buff = FixStr(" ", work_Cell) & str_buff

            PrintLine(101, str_buff)
            In_data_line = In_data_line + 1
        Else
            PrintLine(101, "  ")
            In_data_line = In_data_line + 1
        End If
        For i = 0 To 3
            PrintLine(101, "  ")
            In_data_line = In_data_line + 1
        Next i
        str_buff = In_pos & " 数量算出書"
        work_Cell = CInt((137 - LenB(str_buff)) / 2)
        str_buff = FixStr(" ", work_Cell) & str_buff
        PrintLine(101, str_buff)
        In_data_line = In_data_line + 1
        For i = 0 To 10
            PrintLine(101, "  ")
            In_data_line = In_data_line + 1
        Next i
        Dim i_margin As Integer = 0
        str_buff = "・ここでは、部位・算入層・倍数を指定し、項目・数量計算式も直接入力して積算しています"
        str_buff = FixStr(" ", 21 + i_margin) & str_buff

        PrintLine(101, str_buff)
        In_data_line = In_data_line + 1

        PrintLine(101, "  ")
        In_data_line = In_data_line + 1

        str_buff = "・主に、自動計算に馴染まない、もしくは、拾えない部分の拾いを入力しています"
        str_buff = FixStr(" ", 21 + i_margin) & str_buff

        PrintLine(101, str_buff)
        In_data_line = In_data_line + 1

        PrintLine(101, "  ")
        In_data_line = In_data_line + 1

        str_buff = "・数量計算書は、Noの行に出力されている、[  ]内に、通り記号などで拾った場所を表現しています"
        str_buff = FixStr(" ", 21 + i_margin) & str_buff

        PrintLine(101, str_buff)
        In_data_line = In_data_line + 1
        PrintLine(101, "  ")
        In_data_line = In_data_line + 1

        PrintLine(101, "  ")
        In_data_line = In_data_line + 1

        str_buff = "・計算結果は、アウトプット右肩表記(鉄骨 部位集計表 P.***)の「手拾」の列に集計されています"
        str_buff = FixStr(" ", 21 + i_margin) & str_buff

        PrintLine(101, str_buff)
        In_data_line = In_data_line + 1

        PrintLine(101, "  ")
        In_data_line = In_data_line + 1

        ' Blank lines are added until the counter reaches 100; the loop runs 101 - In_data_line
        ' times.
        For i = 0 To 100 - In_data_line
            PrintLine(101, "  ")
        Next i

        ' The date line is written only when Date_Print_Flg is set. It uses Date_Print_nam if that
        ' is non-blank, otherwise today's date, right-aligned in 130 columns by RSet.
        If Date_Print_Flg = True Then
            If Len(Trim(Date_Print_nam)) > 0 Then
                str_buff = RSet("Date " & Date_Print_nam, 130)
            Else
                Dim dt As Date = DateTime.Today
                str_buff = RSet("Date " & dt, 130)
            End If
            PrintLine(101, str_buff)
        End If


        ' When version_Date_Print_Flg is set, the last write time of the running executable is
        ' shown in brackets on the system line.
        If version_Date_Print_Flg = True Then
            Dim fileName = Application.ExecutablePath
            Dim dt As Date = IO.File.GetLastWriteTime(fileName)

            str_buff = RSet("System Es_Pro_2022 [" & dt & "]", 130)
        Else
            str_buff = RSet("System Es_Pro_2022 ", 130)

        End If
        PrintLine(101, str_buff)

        str_buff = RSet("by Example Systems", 130)
        PrintLine(101, str_buff)
        PrintLine(101, vbTab) '割付頁終端マーク

    End Sub

End Module
