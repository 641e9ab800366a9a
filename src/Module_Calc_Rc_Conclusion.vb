' Totals RC quantity summaries per part onto the rows of the RC master files and writes a
' part-by-part listing. Get_rc_Bui_Syuukei_master runs first. It reads each RC work category's
' master file twice: once to count rows and size the module arrays, then once to fill them,
' expanding every bar-quantity row into one row per bar material. If a 躯体 category exists, it then
' copies the other categories' rows into that category's column. Calc_Rc_Conclusion matches each
' summary record to a part and a master row and adds its quantity to one of three accumulators.
' These accumulators share the (row, column, part) shape and are zeroed by every master rebuild.
Option Strict Off
Option Explicit On
Module Module_Calc_Rc_Conclusion

    'RC集計マスター用
    Dim rc_mas_ksy_n As Integer   '工事種別数
    ''' <summary>
    ''' After the master is built, rc_mas_ksy_n is the upper bound of the RC columns. rc_mas_kom_n
    ''' is a row bound sized from the sum of all files' rows, so a 躯体 column holding every other
    ''' file's rows still fits.
    ''' </summary>
    Dim rc_mas_kom_n As Integer   'コンポーネント数
    Dim rc_mas_ksy() As String          '工事種別名
    Dim rc_mas_nam(,) As String          '要素名
    ''' <summary>
    ''' The three accumulators are indexed (master row, RC column, part): 手拾 quantities go to
    ''' rc_mas_tek_kek, 個別 to rc_mas_kob_kek and 一連 to rc_mas_ich_kek.
    ''' </summary>
    Dim rc_mas_tek_kek(,,) As Double      '入力要素
    Dim rc_mas_kob_kek(,,) As Double      '工事用命令
    Dim rc_mas_ich_kek(,,) As Double      '位置ｼｰﾄ用命令
    ''' <summary>
    ''' Holds the master lines that contain ｺﾝｸﾘｰﾄ数量, 型枠数量 or 鉄筋数量, in file order. rc_mas_chk_nnn is
    ''' the count used to size it.
    ''' </summary>
    Dim rc_mas_chk_kom() As String      'チェック項目

    Dim rc_mas_chk_nnn As Integer

    ''' <summary>
    ''' Builds the RC 部位集計表 of the current work division (Koj_Kbn_file, set by the caller): the
    ''' summary records of the RC一連 and RC個別 runs and of the RC hand take-off
    ''' (Temp\&lt;kbn&gt;RC一連_集計.tmp, RC個別_集計.tmp, ＲＣ_手拾_集計.tmp) are totalled on the RC master
    ''' rows per part, and Temp\&lt;kbn&gt;ＲＣ_部位集計表.txt lists per part each row with a quantity: the
    ''' 一連, 個別 and 手拾 columns, their total and, for bars, the weight from the master's kg/m. A
    ''' record with a part or a row not in the masters goes to the error list. koj_kbn is not used.
    ''' </summary>
    Public Sub Calc_Rc_Conclusion(ByVal koj_kbn As Integer)
        Dim max_ss As Short = 20
        Dim rec(max_ss) As Object
        Dim mas(max_ss) As Object

        ' Rebuilding the master also re-dimensions the accumulators, so every call starts from
        ' zero totals.
        Call Get_rc_Bui_Syuukei_master()
        ' The master rows, split once into their fields.
        Dim mas_f(rc_mas_kom_n, rc_mas_ksy_n) As Object
        For j As Integer = 0 To rc_mas_ksy_n
            For i As Integer = 0 To rc_mas_kom_n
                If Len(rc_mas_nam(i, j)) <= 0 Then Continue For
                ' A fresh array for each row is required because mas_f stores the array reference;
                ' reusing one array would make every entry show the last row parsed.
                ReDim mas(max_ss)
                Line_Analysis_IO(rc_mas_nam(i, j), mas, max_ss)
                mas_f(i, j) = mas
            Next i
        Next j

        ' s selects the source: 0 is the 一連 summary, 1 the 個別 summary, 2 the hand take-off. A
        ' missing file is simply skipped.
        For s As Integer = 0 To 2
            Dim sWork As String = Data_Dir & "\Temp\" & Koj_Kbn_file & "RC一連_集計.tmp"
            If s = 1 Then sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & "RC個別_集計.tmp"
            If s = 2 Then sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(0) & "_手拾_集計.tmp"
            If Len(Dir(sWork)) <= 0 Then Continue For
            FileOpen(1, sWork, OpenMode.Input)
            Do While Not EOF(1)
                Dim line As String = LineInput(1)
                ' Re-dimensioning per line keeps fields of a longer previous line from leaking
                ' into a shorter one.
                ReDim rec(max_ss)
                Line_Analysis_IO(line, rec, max_ss)
                ' Summary fields: 層|部位|工種|項目|材料|摘要1|摘要2|単位|数量|桁|備考.
                Dim b As Integer = -1
                ' The part is the first mas_rcBui_nam entry whose trimmed name equals field 1. b
                ' stays -1 when none matches.
                For i As Integer = 0 To mas_rcBui_n
                    If Trim(mas_rcBui_nam(i, 0)) = Trim(rec(1)) Then b = i : Exit For
                Next i
                Dim c As Integer = -1
                Dim r As Integer = -1
                ' Columns are scanned in order and the first hit wins. A 躯体 column ignores the
                ' trade, so a record matching fields 3 to 6 of a 躯体 row is counted there if that
                ' column comes before its own trade's column.
                For j As Integer = 0 To rc_mas_ksy_n
                    For i As Integer = 0 To rc_mas_kom_n
                        If mas_f(i, j) Is Nothing Then Continue For
                        mas = mas_f(i, j)
                        ' A 躯体 trade holds the rows of every RC master under its own name.
                        If (mas(1) = rec(2) Or InStr(1, rc_mas_ksy(j), "躯体") > 0) And mas(2) = rec(3) And mas(3) = rec(4) And mas(4) = rec(5) And mas(5) = rec(6) Then
                            c = j : r = i : Exit For
                        End If
                    Next i
                    If c >= 0 Then Exit For
                Next j
                ' An unmatched part or row is logged to file 111 and to the error list, then the
                ' record is dropped. Setting SelectedIndex to the index returned by Add selects
                ' the newest message.
                If b < 0 Or c < 0 Then
                    Dim msg As String = "war: ＲＣ集計ﾏｽﾀｰに無い項目です。集計しません。 ◆" & line
                    PrintLine(111, msg)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(msg)
                    Continue Do
                End If
                ' Val takes the numeric prefix of field 8, so a blank quantity adds 0. Example:
                ' two 一連 records of 1.5 and 2.25 for the same row and part leave 3.75 in
                ' rc_mas_ich_kek.
                Select Case s
                    Case 0 : rc_mas_ich_kek(r, c, b) += Val(rec(8))
                    Case 1 : rc_mas_kob_kek(r, c, b) += Val(rec(8))
                    Case 2 : rc_mas_tek_kek(r, c, b) += Val(rec(8))
                End Select
            Loop
            FileClose(1)
        Next s

        Output_Titl = "部位集計表"
        hiroi_Kbn_nam = Add_kbn_nam(0)
        ' Line and page counters are reset before the first Output_Line of the listing.
        Line_Count = 0
        Page_Count = 0
        FileOpen(101, Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(0) & "_部位集計表.txt", OpenMode.Output)
        For b As Integer = 0 To mas_rcBui_n
            ' The part heading is printed lazily, so a part with no non-zero row produces no
            ' output at all.
            Dim first As Boolean = True
            For c As Integer = 0 To rc_mas_ksy_n
                For r As Integer = 0 To rc_mas_kom_n
                    Dim gk As Double = rc_mas_ich_kek(r, c, b) + rc_mas_kob_kek(r, c, b) + rc_mas_tek_kek(r, c, b)
                    ' Only the sum is tested, so a row whose columns cancel (for example +3 in 一連
                    ' and -3 in 手拾) is also omitted.
                    If gk = 0 Then Continue For
                    If first Then
                        Call Output_Line(Dbl_Line)
                        Call Output_Line(" ■" & mas_rcBui_nam(b, 0))
                        Call Output_Line(Top_Line)
                        first = False
                    End If
                    ' Any row with a non-zero total was matched earlier, so mas_f(r, c) holds its
                    ' parsed fields here.
                    mas = mas_f(r, c)
                    Dim tan As String = mas(6)
                    Dim wei As String = ""
                    ' Bars are taken off in m; the master row's unit t gives their weight.
                    If Trim(mas(6)) = "t" Then
                        tan = "m"
                        ' Weight is the total length times field 8, divided by 1000. Example: 120
                        ' m with field 8 of 0.995 gives 119.4, printed as 0.119 t.
                        wei = RSet(Format(gk * Val(mas(8)) / 1000, "0.000"), 10) & " t"
                    End If
                    Call Output_Line("  " & FixStr(mas(1), 12) & FixStr(mas(2), 14) & FixStr(mas(3), 8) & FixStr(mas(4), 10) & FixStr(mas(5), 8) &
                                     " 一連" & RSet(Format(rc_mas_ich_kek(r, c, b), "0.00"), 10) & " 個別" & RSet(Format(rc_mas_kob_kek(r, c, b), "0.00"), 10) &
                                     " 手拾" & RSet(Format(rc_mas_tek_kek(r, c, b), "0.00"), 10) & " 計" & RSet(Format(gk, "0.00"), 11) & " " & FixStr(tan, 4) & wei)
                Next r
            Next c
        Next b
        ' The closing double line is written even when no part printed anything.
        Call Output_Line(Dbl_Line)
        FileClose(101)
    End Sub
    '----------------------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------------
    '
    '       サブルーチン名   :  Get_rc_Bui_Syuukei_master
    '
    '       機能             :  RC系躯体項目の集計マスターを生成
    '
    '-----------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------------
    Private Sub Get_rc_Bui_Syuukei_master()
        Dim i As Integer
        Dim File_Name As String = ""
        Dim Read_Data As String = ""

        Dim ii As Integer

        'コンポーネント数を調べる
        rc_mas_ksy_n = 0
        rc_mas_kom_n = 0

        ReDim rc_mas_ksy(rc_mas_ksy_n)
        ReDim rc_mas_nam(rc_mas_kom_n, rc_mas_ksy_n)
        ReDim rc_mas_ich_kek(rc_mas_kom_n, rc_mas_ksy_n, mas_rcBui_n)
        ReDim rc_mas_kob_kek(rc_mas_kom_n, rc_mas_ksy_n, mas_rcBui_n)
        ReDim rc_mas_tek_kek(rc_mas_kom_n, rc_mas_ksy_n, mas_rcBui_n)

        rc_mas_chk_nnn = 0
        ReDim rc_mas_chk_kom(rc_mas_chk_nnn)

        For i = 0 To mas_Koj_syu_n

            If InStr(1, mas_Koj_syu_kbn(i), "RC") Then

                rc_mas_ksy_n = rc_mas_ksy_n + 1
                ii = 0
                ' In this counting pass File_Name is not cleared, so a category that matches none
                ' of these names counts the previous file again.
                If InStr(1, mas_Koj_syu_nam(i), "土工") Then
                    File_Name = Data_Dir & "\mas_Dokouji.dat"

                ElseIf InStr(1, mas_Koj_syu_nam(i), "地業") Then
                    File_Name = Data_Dir & "\mas_Chigyou.dat"

                ElseIf InStr(1, mas_Koj_syu_nam(i), "鉄筋") Then
                    File_Name = Data_Dir & "\mas_SteelBar.dat"

                ElseIf InStr(1, mas_Koj_syu_nam(i), "コンクリート") Then
                    File_Name = Data_Dir & "\mas_Concrete.dat"

                ElseIf InStr(1, mas_Koj_syu_nam(i), "型枠") Or InStr(1, mas_Koj_syu_nam(i), "左官") Then
                    File_Name = Data_Dir & "\mas_Katawaku.dat"

                End If

                '----データーを読込む
                If Len(Dir(File_Name)) > 0 Then

                    If FileLen(File_Name) > 0 Then
                        FileOpen(1, File_Name, OpenMode.Input)

                        While Not EOF(1)

                            Read_Data = LineInput(1)

                            If Len(Trim(Read_Data)) > 0 Then
                                rc_mas_kom_n = rc_mas_kom_n + 1
                                If InStr(1, Read_Data, "ｺﾝｸﾘｰﾄ数量") Then
                                    rc_mas_chk_nnn = rc_mas_chk_nnn + 1
                                ElseIf InStr(1, Read_Data, "型枠数量") Then
                                    rc_mas_chk_nnn = rc_mas_chk_nnn + 1
                                ElseIf InStr(1, Read_Data, "鉄筋数量") Then
                                    rc_mas_chk_nnn = rc_mas_chk_nnn + 1
                                End If
                                ' A 鉄筋数量 line in the steel-bar master later becomes one row per
                                ' bar material (mas_Barzai_n + 1). One row is already counted, so
                                ' mas_Barzai_n more are added.
                                If InStr(1, mas_Koj_syu_nam(i), "鉄筋") Then
                                    Dim max_ss As Short = 20
                                    Dim pos_ss(max_ss) As Object
                                    Line_Analysis_IO(Read_Data, pos_ss, max_ss)
                                    If pos_ss(11) = "鉄筋数量" Then
                                        rc_mas_kom_n = rc_mas_kom_n + mas_Barzai_n
                                    End If
                                End If
                            End If
                        End While

                        FileClose(1)
                    End If
                End If

            End If
        Next

        ' Converts the category count to an upper bound, with zero staying zero. rc_mas_kom_n is
        ' kept as a count and used directly as the row bound.
        If rc_mas_ksy_n > 0 Then rc_mas_ksy_n = rc_mas_ksy_n - 1
        ReDim rc_mas_ksy(rc_mas_ksy_n)
        ReDim rc_mas_nam(rc_mas_kom_n, rc_mas_ksy_n)
        ReDim rc_mas_ich_kek(rc_mas_kom_n, rc_mas_ksy_n, mas_rcBui_n)
        ReDim rc_mas_kob_kek(rc_mas_kom_n, rc_mas_ksy_n, mas_rcBui_n)
        ReDim rc_mas_tek_kek(rc_mas_kom_n, rc_mas_ksy_n, mas_rcBui_n)
        ReDim rc_mas_chk_kom(rc_mas_chk_nnn)

        Dim iii As Integer
        Dim jjj As Integer
        Dim tab_pos As Boolean
        Dim kutai_ksy_pos As Short
        Dim kutai_ksy_nam As String
        Dim oya_no As Short
        Dim j As Integer
        ' iii indexes rc_mas_chk_kom, j is the current column, and tab_pos records whether a 躯体
        ' category was seen.
        iii = 0
        tab_pos = False
        kutai_ksy_pos = 0
        kutai_ksy_nam = ""
        oya_no = 0
        j = 0
        For i = 0 To mas_Koj_syu_n

            If InStr(1, mas_Koj_syu_kbn(i), "RC") Then
                ' Rows restart at 0 for each column.
                jjj = 0
                File_Name = ""
                If InStr(1, mas_Koj_syu_nam(i), "土工") Then
                    File_Name = Data_Dir & "\mas_Dokouji.dat"

                ElseIf InStr(1, mas_Koj_syu_nam(i), "地業") Then
                    File_Name = Data_Dir & "\mas_Chigyou.dat"

                ElseIf InStr(1, mas_Koj_syu_nam(i), "鉄筋") Then
                    File_Name = Data_Dir & "\mas_SteelBar.dat"

                ElseIf InStr(1, mas_Koj_syu_nam(i), "コンクリート") Then
                    File_Name = Data_Dir & "\mas_Concrete.dat"
                ElseIf InStr(1, mas_Koj_syu_nam(i), "型枠") Then
                    File_Name = Data_Dir & "\mas_Katawaku.dat"

                ElseIf InStr(1, mas_Koj_syu_nam(i), "躯体") Then
                    ' A frame category reads no file of its own. Its name, slot and index are
                    ' recorded here and its slot is reserved, and its column is filled after this
                    ' loop from the other RC files.
                    kutai_ksy_nam = mas_Koj_syu_nam(i)
                    kutai_ksy_pos = j
                    oya_no = i
                    File_Name = ""
                    tab_pos = True
                    j = j + 1
                End If
                If Len(File_Name) > 0 Then
                    '----データーを読込む
                    If Len(Dir(File_Name)) > 0 Then
                        If FileLen(File_Name) > 0 Then
                            ' The column name is set only when the file exists and is non-empty,
                            ' matching when j advances.
                            rc_mas_ksy(j) = mas_Koj_syu_nam(i)
                            FileOpen(1, File_Name, OpenMode.Input)

                            While Not EOF(1)


                                Read_Data = LineInput(1)

                                If Len(Trim(Read_Data)) > 0 Then

                                    Dim chg_data_flg As Boolean
                                    ' The explicit reset matters because a VB local declared
                                    ' inside a loop keeps its value between iterations.
                                    chg_data_flg = False

                                    Dim max_ss As Short = 20
                                    Dim pos_ss(max_ss) As Object
                                    If InStr(1, Read_Data, "ｺﾝｸﾘｰﾄ数量") Then
                                        rc_mas_chk_kom(iii) = Read_Data
                                        iii = iii + 1
                                    ElseIf InStr(1, Read_Data, "型枠数量") Then
                                        rc_mas_chk_kom(iii) = Read_Data
                                        iii = iii + 1
                                    ElseIf InStr(1, Read_Data, "鉄筋数量") Then
                                        rc_mas_chk_kom(iii) = Read_Data
                                        iii = iii + 1
                                    End If
                                    If InStr(1, mas_Koj_syu_nam(i), "鉄筋") Then
                                        Line_Analysis_IO(Read_Data, pos_ss, max_ss)
                                        ' Field 11 marks a bar-quantity line. Such a line is not
                                        ' stored itself but expanded below.
                                        If pos_ss(11) = "鉄筋数量" Then
                                            chg_data_flg = True
                                        End If
                                    End If

                                    If chg_data_flg = False Then
                                        rc_mas_nam(jjj, j) = Read_Data
                                        jjj = jjj + 1

                                    Else

                                        ' Each expanded row copies the line's fields with field 3
                                        ' replaced by one bar material name. Example: with
                                        ' mas_Barzai_n = 2, one 鉄筋数量 line yields three rows.
                                        For iiii As Integer = 0 To mas_Barzai_n
                                            rc_mas_nam(jjj, j) = CStr(pos_ss(0) & Ele_k & pos_ss(1) & Ele_k & pos_ss(2) & Ele_k & mas_Barzai_nam(iiii) & Ele_k & pos_ss(4) & Ele_k & pos_ss(5) & Ele_k & pos_ss(6) & Ele_k & pos_ss(7) & Ele_k & pos_ss(8) & Ele_k & pos_ss(9) & Ele_k & pos_ss(10) & Ele_k & pos_ss(11))
                                            jjj = jjj + 1
                                        Next
                                    End If

                                End If
                            End While

                            FileClose(1)
                            ' j advances when a file was actually read or a frame slot is reserved,
                            ' so columns are packed over categories that have data rather than
                            ' following mas_Koj_syu_n indices.
                            j = j + 1
                        End If
                    End If
                End If

            End If
        Next

        Dim tab_max As Integer
        tab_max = 0
        ' Third pass: the 躯体 column receives every non-blank line of every other RC category's
        ' file, with field 1 set to the 躯体 name. This makes the trade match in Calc_Rc_Conclusion
        ' succeed for this column.
        If tab_pos Then
            rc_mas_ksy(kutai_ksy_pos) = kutai_ksy_nam
            For i = 0 To mas_Koj_syu_n
                If InStr(1, mas_Koj_syu_kbn(i), "RC") Then
                    File_Name = ""
                    ' The 躯体 category itself is skipped, since it has no file of its own.
                    If i <> oya_no Then
                        If InStr(1, mas_Koj_syu_nam(i), "土工") Then
                            File_Name = Data_Dir & "\mas_Dokouji.dat"

                        ElseIf InStr(1, mas_Koj_syu_nam(i), "地業") Then
                            File_Name = Data_Dir & "\mas_Chigyou.dat"

                        ElseIf InStr(1, mas_Koj_syu_nam(i), "鉄筋") Then
                            File_Name = Data_Dir & "\mas_SteelBar.dat"

                        ElseIf InStr(1, mas_Koj_syu_nam(i), "コンクリート") Then
                            File_Name = Data_Dir & "\mas_Concrete.dat"
                        ElseIf InStr(1, mas_Koj_syu_nam(i), "型枠") Then
                            File_Name = Data_Dir & "\mas_Katawaku.dat"


                        End If
                        If Len(File_Name) > 0 Then
                            '----データーを読込む
                            If Len(Dir(File_Name)) > 0 Then
                                If FileLen(File_Name) > 0 Then


                                    FileOpen(1, File_Name, OpenMode.Input)
                                    While Not EOF(1)
                                        Read_Data = LineInput(1)
                                        If Len(Trim(Read_Data)) > 0 Then
                                            Dim max_ss As Short = 20
                                            Dim pos_ss(max_ss) As Object
                                            Line_Analysis_IO(Read_Data, pos_ss, max_ss)

                                            ' Lines are copied unexpanded here, so a 鉄筋数量 line
                                            ' appears once in this column rather than once per bar
                                            ' material.
                                            Read_Data = CType(pos_ss(0) & Ele_k & kutai_ksy_nam & Ele_k & pos_ss(2) & Ele_k & pos_ss(3) & Ele_k & pos_ss(4) & Ele_k & pos_ss(5) & Ele_k & pos_ss(6) & Ele_k & pos_ss(7) & Ele_k & pos_ss(8) & Ele_k & pos_ss(9) & Ele_k & pos_ss(10) & Ele_k & pos_ss(11), String)

                                            ' tab_max fills the 躯体 column continuously across all
                                            ' files. Its final value stays within the row bound
                                            ' set by the counting pass.
                                            rc_mas_nam(tab_max, kutai_ksy_pos) = Read_Data
                                            tab_max = tab_max + 1
                                        End If
                                    End While

                                    FileClose(1)
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub
End Module
