''' <summary>
''' Builds the RC hand-pick quantity report for one work category from its calculation data file,
''' reading that file in three passes. A first scan checks for any filled annotation (附帯) line. If
''' one exists, a second pass appends annotated copies of matching entries to the category master
''' files through a temporary file. The last pass writes the detail report through Output_Line, a
''' per-layer summary file and a page index, then reads the page index back to print a cover and a
''' table of contents. Calc_Rc_Add calls Output_Cover_rc_tekeisan while channel 101 holds the
''' contents file.
''' </summary>
Module Module_Calc_Rc_Add

    Private rc_mas_ksy_n As Integer
    Private rc_mas_kom_n As Integer
    Private rc_mas_ksy() As String
    Private rc_mas_nam(,) As String
    Private rc_mas_kek(,) As Double

    '//////////////////////////////////////////////////////////////////////////////////////////////////////
    '関数        : Sub Calc_Rc_Add
    '機能        : ＲＣの計算
    '第１引数    : Ref   ＩＮ koj_kbn As Integer (工事区分)
    '返り値      : なし
    '機能説明    : 
    '備考        : 
    '//////////////////////////////////////////////////////////////////////////////////////////////////////

    Public Sub Calc_Rc_Add(ByRef koj_kbn As Integer)

        Dim skip_flg As Boolean                        '×指定の区分はスキップ

        '入力テキストファイル解析用
        Dim io_max As Short = 20
        ' Holds the fields that Line_Analysis_IO splits from one input line, indexes 0 to io_max
        ' (21 slots); it is re-dimensioned before each parse so no field carries over from the
        ' previous line.
        Dim io_buf(io_max) As Object

        Dim mo As Integer
        Dim i As Integer
        Dim z As Integer

        Dim err_mes As String = ""
        Dim TEX_WRI_page_output_path As String = ""
        Dim TEX_WRI_Mokuji_output_path As String = ""
        Dim io_line As String = ""
        Dim out_mes As String = ""
        Dim before_flg As Boolean = False              'フラグ(true/false)

        '附帯情報の有無を確認
        For mo = 0 To 0
            ' Dir returns an empty string for a missing file, so its length works as an existence
            ' test, and FileLen rules out an empty file before channel 1 is opened.
            If Len(Dir(Calc_Data_path(koj_kbn, mo), FileAttribute.Normal)) > 0 Then
                If FileLen(Calc_Data_path(koj_kbn, mo)) > 0 Then
                    FileOpen(1, Calc_Data_path(koj_kbn, mo), OpenMode.Input)
                    Dim fut_mei As String = ""
                    Do While Not EOF(1)
                        io_line = LineInput(1)
                        ' InStr returns the match position, so any nonzero result counts as true;
                        ' field 2 of a matching line holds the annotation text.
                        If InStr(1, io_line, "附帯", CompareMethod.Binary) Then
                            '２次元配列行数の文解析
                            ReDim io_buf(io_max)
                            Call Line_Analysis_IO(io_line, io_buf, io_max)

                            fut_mei = Trim(io_buf(2))
                            If Len(fut_mei) > 0 Then
                                ' One filled annotation anywhere in the file is enough to run the
                                ' master update below, so the scan stops at the first one.
                                before_flg = True
                                Exit Do
                            End If
                        End If
                    Loop
                    FileClose(1)
                End If
            End If
        Next mo

        'マスタへ附帯情報付きの名称を追加
        If before_flg Then
            For mo = 0 To 0
                If Len(Dir(Calc_Data_path(koj_kbn, mo), FileAttribute.Normal)) <= 0 Then
                    Exit For
                End If

                If FileLen(Calc_Data_path(koj_kbn, mo)) <= 0 Then
                    Exit For
                End If

                ' Second pass: each pick (拾い) line that follows a filled annotation in the same
                ' section may add an annotated entry to the master of its category.
                FileOpen(1, Calc_Data_path(koj_kbn, mo), OpenMode.Input)
                Dim temp_path As String = Data_Dir & "\Temp\mas_Temp.tmp"
                Dim fut_kakko As String = ""
                Do While Not EOF(1)
                    io_line = LineInput(1)
                    ' A new section number line clears the annotation, so an annotation only
                    ' applies to the pick lines after it within its own section.
                    If InStr(1, io_line, "区分番号", CompareMethod.Binary) Then fut_kakko = ""
                    If InStr(1, io_line, "附帯", CompareMethod.Binary) Then
                        ReDim io_buf(io_max)
                        Call Line_Analysis_IO(io_line, io_buf, io_max)
                        ' The annotation is wrapped in parentheses for use as a name suffix; for
                        ' example the annotation A becomes (A).
                        If Len(Trim(io_buf(2))) > 0 Then fut_kakko = "(" & io_buf(2) & ")" Else fut_kakko = ""
                    End If
                    If Len(fut_kakko) > 0 Then
                        If InStr(1, io_line, "拾い", CompareMethod.Binary) Then
                            ReDim io_buf(io_max)
                            Call Line_Analysis_IO(io_line, io_buf, io_max)
                            ' Field 2 of the pick line names the category; only an exact match
                            ' with one of the five names below selects a master file, and any
                            ' other value leaves every master untouched.
                            Dim hiroi_kbn As String = io_buf(2)
                            For kbn_n As Integer = 0 To 4
                                Dim kbn_nam As String = ""
                                Dim mas_path As String = ""
                                Select Case kbn_n
                                    Case 0
                                        kbn_nam = "土工"
                                        mas_path = Data_Dir & "\mas_Dokouji.dat"
                                    Case 1
                                        kbn_nam = "地業"
                                        mas_path = Data_Dir & "\mas_Chigyou.dat"
                                    Case 2
                                        kbn_nam = "鉄筋"
                                        mas_path = Data_Dir & "\mas_SteelBar.dat"
                                    Case 3
                                        kbn_nam = "コンクリート"
                                        mas_path = Data_Dir & "\mas_Concrete.dat"
                                    Case 4
                                        kbn_nam = "型枠"
                                        mas_path = Data_Dir & "\mas_Katawaku.dat"
                                End Select
                                If hiroi_kbn = kbn_nam Then
                                    If Len(Dir(mas_path, FileAttribute.Normal)) > 0 Then
                                        If FileLen(mas_path) > 0 Then
                                            FileOpen(11, mas_path, OpenMode.Input)
                                            Dim mas_ari As Boolean = False
                                            Dim mas_io_max As Short = 20
                                            ' mas_buf keeps the last master row that matched while
                                            ' ignoring the name, and is kept across the read loop
                                            ' so that row can be copied after the loop ends.
                                            Dim mas_buf(mas_io_max) As Object
                                            Do While Not EOF(11)
                                                Dim mas_io_buf(mas_io_max) As Object
                                                Dim mas_line As String = ""
                                                mas_line = LineInput(11)
                                                Call Line_Analysis_IO(mas_line, mas_io_buf, mas_io_max)
                                                ' Exact match: the master fields 2, 4, 5 and 6 equal
                                                ' the pick fields 3, 5, 6 (trimmed) and 7, so the
                                                ' entry already exists and nothing is added.
                                                If mas_io_buf(2) = io_buf(3) And mas_io_buf(4) = io_buf(5) And mas_io_buf(5) = Trim(io_buf(6)) And mas_io_buf(6) = io_buf(7) Then
                                                    mas_ari = True
                                                ElseIf mas_io_buf(2) = io_buf(3) And mas_io_buf(4) = io_buf(5) And mas_io_buf(6) = io_buf(7) Then
                                                    Dim cp As Integer
                                                    For cp = 0 To mas_io_max
                                                        mas_buf(cp) = mas_io_buf(cp)
                                                    Next cp
                                                    mas_buf(5) = Trim(mas_io_buf(5) & " " & fut_kakko)
                                                End If
                                                If mas_ari Then
                                                    Exit Do
                                                End If
                                            Loop
                                            FileClose(11)

                                            ' A new row is added only when no exact match was
                                            ' found and a partial match filled mas_buf(0).
                                            If Not mas_ari And Len(mas_buf(0)) > 0 Then
                                                FileOpen(11, mas_path, OpenMode.Input)
                                                ' The master is copied line by line into the
                                                ' temporary file, and the new row is written after
                                                ' the last line.
                                                FileOpen(12, temp_path, OpenMode.Output)
                                                Dim add_n As Integer
                                                Dim add_line As String
                                                Do While Not EOF(11)
                                                    Dim copy_line As String = ""
                                                    copy_line = LineInput(11)
                                                    PrintLine(12, copy_line)
                                                Loop
                                                add_line = mas_buf(0)
                                                ' Only fields 0 to 11 of the copied row are written,
                                                ' joined with Ele_k.
                                                For add_n = 1 To 11
                                                    add_line = add_line & Ele_k & mas_buf(add_n)
                                                Next add_n
                                                PrintLine(12, add_line)
                                                FileClose(11)
                                                FileClose(12)
                                                ' The temporary file replaces the master only when
                                                ' it has content, and it is deleted afterwards.
                                                If FileLen(temp_path) > 0 Then
                                                    FileCopy(temp_path, mas_path)
                                                    Kill(temp_path)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next kbn_n
                        End If
                    End If
                Loop
                FileClose(1)
            Next mo
        End If

        '手拾い計算書の出力
        For mo = 0 To 0
            ' With no data file, or an empty one, the whole routine returns here and writes no
            ' report.
            If Len(Dir(Calc_Data_path(koj_kbn, mo), FileAttribute.Normal)) <= 0 Then
                Exit Sub
            End If

            If FileLen(Calc_Data_path(koj_kbn, mo)) <= 0 Then
                Exit Sub
            End If

            '画面に表示
            Form_Operation_execution.Label_Operation.Text = Trim(Koj_Kbn_nam & " " & Add_kbn_nam(mo)) & "･･･"

            'ErrMessageの嵌め込み
            Dim kbn_mei As String = ""
            If Len(Trim(Koj_Kbn_nam)) > 0 Then kbn_mei = "≪ " & Koj_Kbn_nam & " ≫"
            err_mes = "■■■" & kbn_mei & Add_kbn_nam(mo) & "ｴﾗｰﾒｯｾｰｼﾞ"
            ' Channel 111 must already be open for the error log; this routine writes to it but
            ' never opens it.
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_mes)
            PrintLine(111, err_mes)

            '区分数と固定変数の最大数を取得
            Dim kbn_cnt As Integer = 0
            Dim kotei_max As Integer = 0
            Dim kotei_cnt As Integer = 0
            FileOpen(1, Calc_Data_path(koj_kbn, mo), OpenMode.Input)
            Do While Not EOF(1)
                io_line = LineInput(1)
                If InStr(1, io_line, "区分番号", CompareMethod.Binary) Then
                    kotei_cnt = 0
                    kbn_cnt = kbn_cnt + 1
                End If
                If InStr(1, io_line, "固定変数", CompareMethod.Binary) Then
                    ReDim io_buf(io_max)
                    Call Line_Analysis_IO(io_line, io_buf, io_max)
                    kotei_cnt = kotei_cnt + 1
                    ' kotei_cnt counts every fixed-variable line in the section, but kotei_max
                    ' takes its value only when the name is filled. It is therefore the position
                    ' of the last named line: lines a, blank, b give 3. The arrays below are sized
                    ' from it.
                    If Len(Trim(io_buf(2))) > 0 Then kotei_max = Math.Max(kotei_max, kotei_cnt)
                End If
            Loop

            Form_Operation_execution.ProgressBar1.Minimum = 1
            Form_Operation_execution.ProgressBar1.Maximum = kbn_cnt
            Dim disp_cnt As Integer = 1

            ' The title and the line and page counters are reset so the detail file starts its own
            ' page numbering.
            Output_Titl = "計算書"
            Line_Count = 0
            Page_Count = 0

            Dim TEX_WRI_meisai_output_path As String = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(mo) & "_手拾_明細.txt"
            FileOpen(101, TEX_WRI_meisai_output_path, OpenMode.Output)
            Dim TEX_WRI_syuukei_output_path As String = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(mo) & "_手拾_集計.tmp"
            FileOpen(102, TEX_WRI_syuukei_output_path, OpenMode.Output)
            TEX_WRI_page_output_path = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(mo) & "_手拾_頁No.tmp"
            ' The page index written on channel 2 during this pass is read back later to build the
            ' table of contents.
            FileOpen(2, TEX_WRI_page_output_path, OpenMode.Output)

            hiroi_Kbn_nam = Add_kbn_nam(mo) & "手拾"
            Dim baisuu As String = ""
            Output_Flg = True

            Dim kotei_nam(kotei_max) As String
            Dim kotei_siki(kotei_max) As String
            Dim kotei_val(kotei_max) As String
            Dim kotei_biko(kotei_max) As String
            Dim kotei_flg As Boolean = False
            Dim kotei_n As Short = 0
            Dim nam_len As Short = 0
            Dim siki_len As Short = 0
            Dim val_len As Short = 0
            Dim sta_sou As String = ""
            Dim end_sou As String = ""
            Dim buii As String = ""

            ' Rewinds channel 1, still open from the counting pass, so the same file is read a
            ' second time.
            Seek(1, 1)
            Do While Not EOF(1)
                io_line = LineInput(1)
                If Len(Trim(io_line)) > 0 Then
                    ReDim io_buf(io_max)
                    Call Line_Analysis_IO(io_line, io_buf, io_max)
                    Dim top_str As String = io_buf(0)
                    ' Any line whose first field is blank is ignored.
                    If Len(Trim(top_str)) <= 0 Then
                        Continue Do
                    End If

                    ' Each section number line clears the fixed-variable state, so fixed variables
                    ' never carry from one section to the next.
                    If io_buf(1) = "区分番号" Then
                        ReDim kotei_nam(kotei_max)
                        ReDim kotei_siki(kotei_max)
                        ReDim kotei_val(kotei_max)
                        ReDim kotei_biko(kotei_max)
                        kotei_flg = False
                        kotei_n = 0
                        nam_len = 0
                        siki_len = 0
                        val_len = 0
                        ' A section whose name (field 4) starts with × is skipped together with
                        ' all of its lines until the next section number line.
                        If Trim(Mid(Trim(io_buf(4)), 1, 1)) = "×" Then
                            skip_flg = True
                            Continue Do
                        End If
                        skip_flg = False

                        Form_Operation_execution.Label_Operation.Text = Trim(Koj_Kbn_nam & " " & Add_kbn_nam(mo)) & " (計算).." & disp_cnt
                        Form_Operation_execution.Label_Operation.Refresh()
                        Form_Operation_execution.ProgressBar1.Value = disp_cnt
                        disp_cnt = disp_cnt + 1

                        sta_sou = io_buf(5)
                        end_sou = io_buf(6)
                        If Len(Trim(sta_sou)) <= 0 Then
                            err_mes = "err:★★★ 層名が未入力です。応急処置<第1層>に参入◆RC手拾い中:" & io_line
                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_mes)
                            PrintLine(111, err_mes)
                            ' A missing start layer falls back to the first layer name and is
                            ' logged; a missing end layer then falls back to the start layer, so
                            ' the range holds a single layer.
                            sta_sou = rc_vol_Z_nam(0)
                        End If
                        If Len(Trim(end_sou)) <= 0 Then end_sou = sta_sou
                        buii = io_buf(3)

                        Output_Line(Dbl_Line)
                        out_mes = " No." & FixStr(io_buf(2), 10)
                        out_mes = out_mes & "＜部位:" & FixStr(io_buf(3), 8) & "＞"
                        out_mes = out_mes & " [ " & FixStr(io_buf(4), 50) & " ]"
                        out_mes = out_mes & " 層:" & io_buf(5) & "～" & io_buf(6)
                        out_mes = out_mes & " 倍数:" & FixStr(io_buf(7), 4)
                        baisuu = io_buf(7)
                        If Len(Trim(io_buf(8))) > 0 Then out_mes = out_mes & " 【" & io_buf(8) & "】"
                        Output_Line(out_mes)
                        Output_Line(Top_Line)

                        '頁No.の書込み
                        Dim page_line As String = io_buf(2) & Ele_k & io_buf(3) & Ele_k & io_buf(4) & Ele_k & io_buf(5) & Ele_k & io_buf(6) & Ele_k & io_buf(7) & Ele_k & "P." & Page_Count
                        PrintLine(2, page_line)
                    End If

                    If skip_flg Then
                        Continue Do
                    End If

                    If io_buf(1) = "固定変数" Then
                        If Len(Trim(io_buf(2))) > 0 Then
                            kotei_nam(kotei_n) = Trim(io_buf(2))
                            kotei_siki(kotei_n) = Trim(io_buf(3))
                            kotei_val(kotei_n) = Trim(io_buf(4))
                            kotei_biko(kotei_n) = Trim(io_buf(6))
                            ' When the formula and the value are the same text, the value is
                            ' blanked so the formula is printed only once.
                            If Trim(io_buf(3)) = Trim(io_buf(4)) Then kotei_val(kotei_n) = ""
                            ' The longest name, formula and value are tracked so the
                            ' fixed-variable list prints in aligned columns.
                            nam_len = Math.Max(nam_len, Len(kotei_nam(kotei_n)))
                            siki_len = Math.Max(siki_len, Len(kotei_siki(kotei_n)))
                            val_len = Math.Max(val_len, Len(kotei_val(kotei_n)))
                            kotei_flg = True
                            kotei_n = kotei_n + 1
                        End If
                    End If

                    If io_buf(1) = "拾い" Then
                        Dim rem_flg As Boolean
                        Dim sta_n As Short
                        Dim end_n As Short
                        Dim sou_n As Short
                        Dim kotei_title As String

                        ' The collected fixed variables are printed before the next pick line; a
                        ' fixed-variable line that comes after a pick sets the flag again, so the
                        ' whole list up to that point is printed again.
                        If kotei_flg Then
                            kotei_title = "　固定変数: "
                            For i = 0 To kotei_n - 1
                                out_mes = kotei_title & FixStr(kotei_nam(i), nam_len)
                                out_mes = out_mes & " =" & FixStr(kotei_siki(i), siki_len)
                                If Len(Trim(kotei_val(i))) <= 0 Then
                                    out_mes = out_mes & "  " & RSet(" ", val_len)
                                Else
                                    out_mes = out_mes & " =" & RSet(kotei_val(i), val_len)
                                End If
                                out_mes = out_mes & "   " & kotei_biko(i)
                                Output_Line(out_mes)
                            Next i
                            Output_Line(Fuk_Line)
                            kotei_flg = False
                        End If

                        ' A pick line whose field 8 starts with × is dropped: it is neither
                        ' printed nor summed.
                        If Len(Trim(io_buf(8))) > 0 AndAlso Mid(Trim(io_buf(8)), 1, 1) = "×" Then
                            Continue Do
                        End If

                        '鉄筋数量の径を補完
                        If InStr(1, io_buf(15), "鉄筋数量", CompareMethod.Binary) Then
                            If Len(Trim(io_buf(4))) <= 0 Then
                                For z = 0 To steelBar_za_gn
                                    If Trim(steelBar_za_kyo(1, z)) = io_buf(2) Then
                                        If Trim(steelBar_za_kyo(2, z)) = io_buf(3) Then
                                            If Trim(steelBar_za_kyo(4, z)) = io_buf(5) Then
                                                io_buf(4) = Trim(steelBar_za_kyo(3, z))
                                                Exit For
                                            End If
                                        End If
                                    End If
                                Next z
                            End If
                        End If

                        out_mes = "  " & FixStr(io_buf(2), 4)
                        out_mes = out_mes & " " & FixStr(io_buf(3), 14)
                        out_mes = out_mes & " " & FixStr(io_buf(4), 6)
                        out_mes = out_mes & " " & FixStr(io_buf(5), 8)
                        out_mes = out_mes & " " & FixStr(io_buf(6), 8)
                        out_mes = out_mes & " " & FixStr(io_buf(7), 4)
                        out_mes = out_mes & " " & FixStr(io_buf(8), 40)

                        rem_flg = False
                        ' A field 8 starting with an apostrophe marks a remark line, which is
                        ' printed without values and left out of the summary.
                        If Mid(io_buf(8), 1, 1) = "'" Then rem_flg = True
                        If Not rem_flg Then
                            If Len(Trim(io_buf(9))) > 0 Then
                                out_mes = out_mes & "=" & FixStr(io_buf(9), 3)
                            Else
                                out_mes = out_mes & " " & FixStr(" ", 3)
                            End If
                            out_mes = out_mes & "=" & RSet(io_buf(10), 10)
                            ' The multiplier and the field 11 result are printed side by side as
                            ' given; the routine does no arithmetic on them.
                            out_mes = out_mes & " *" & RSet(baisuu, 3) & "=" & RSet(io_buf(11), 10)
                            out_mes = out_mes & " " & io_buf(13)
                        End If
                        Output_Line(out_mes)

                        If rem_flg Then
                            Continue Do
                        End If

                        '算入層の範囲を取得
                        sta_n = 0
                        end_n = 0
                        For sou_n = 0 To rc_vol_Z_nam_n
                            If rc_vol_Z_nam(sou_n) = sta_sou Then sta_n = sou_n
                            If rc_vol_Z_nam(sou_n) = end_sou Then end_n = sou_n
                        Next sou_n

                        '集計ファイルへ書込み
                        For sou_n = sta_n To end_n
                            out_mes = rc_vol_Z_nam(sou_n)
                            out_mes = out_mes & Ele_k & buii
                            out_mes = out_mes & Ele_k & io_buf(2)
                            out_mes = out_mes & Ele_k & io_buf(3)
                            out_mes = out_mes & Ele_k & io_buf(4)
                            out_mes = out_mes & Ele_k & io_buf(5)
                            out_mes = out_mes & Ele_k & io_buf(6)
                            out_mes = out_mes & Ele_k & io_buf(7)
                            out_mes = out_mes & Ele_k & io_buf(11)
                            out_mes = out_mes & Ele_k & io_buf(14)
                            out_mes = out_mes & Ele_k & io_buf(15)
                            PrintLine(102, out_mes)
                        Next sou_n
                    End If
                End If
            Loop

            Output_Line(Dbl_Line)
            FileClose(101)
            FileClose(102)
            FileClose(2)

            '目次の出力
            Output_Titl = "目次"
            Line_Count = 0
            Page_Count = 0
            TEX_WRI_Mokuji_output_path = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(mo) & "_手拾_目次.txt"
            FileOpen(101, TEX_WRI_Mokuji_output_path, OpenMode.Output)

            ' The cover page is written to channel 101 before the contents table, so it comes
            ' first in the contents file.
            Output_Cover_rc_tekeisan("ＲＣ手拾い")

            FileOpen(2, TEX_WRI_page_output_path, OpenMode.Input)
            Output_Flg = True
            Seek(2, 1)
            Do While Not EOF(2)
                io_line = LineInput(2)
                If Len(Trim(io_line)) > 0 Then
                    ReDim io_buf(io_max)
                    Call Line_Analysis_IO(io_line, io_buf, io_max)
                    ' Output_Flg is used here as a first-row flag: the table heading is printed
                    ' once, before the first index entry.
                    If Output_Flg Then
                        Output_Line(Dbl_Line)
                        out_mes = "　　" & FixStr("区分No", 13)
                        out_mes &= FixStr("部位", 10)
                        out_mes &= FixStr("拾い名称", 50)
                        out_mes &= FixStr("算入層", 10)
                        out_mes &= FixStr("～ 算入層", 13)
                        out_mes &= FixStr("倍数", 5)
                        out_mes &= "  計算書頁"
                        Output_Line(out_mes)
                        Output_Line(Top_Line)
                        Output_Flg = False
                    End If
                    out_mes = "　　" & FixStr(io_buf(0), 13)
                    out_mes &= FixStr(io_buf(1), 10)
                    out_mes &= FixStr(io_buf(2), 50)
                    out_mes &= FixStr(io_buf(3), 10)
                    out_mes = out_mes & "～ " & FixStr(io_buf(4), 10)
                    out_mes = out_mes & "× " & FixStr(io_buf(5), 5)
                    out_mes = out_mes & "  " & io_buf(6)
                    Output_Line(out_mes)
                    Output_Line(Top_Line)
                End If
            Loop
            FileClose(101)
            ' Channel 1 is still open from the counting and detail passes, so it is closed here
            ' with the contents and page index files.
            FileClose(1)
            FileClose(2)
        Next mo

    End Sub
    ''' <summary>
    ''' Writes the cover page to channel 101, centring the data name, the category and the report
    ''' title on a 137-column line, followed by fixed notes and an optional date line and build time
    ''' line.
    ''' </summary>
    Private Sub Output_Cover_rc_tekeisan(ByVal In_pos As String)
        Dim Output_Count As Integer
        Dim i As Integer
        Dim out_mes As String

        Output_Count = 1

        For i = 0 To 30
            PrintLine(101, "  ")
            Output_Count = Output_Count + 1
        Next i

        '１
        i = (137 - Module_Sharing_Addition.LenB(Trim(Data_Nam))) / 2
        out_mes = FixStr(" ", i) & Trim(Data_Nam)
        PrintLine(101, out_mes)
        Output_Count = Output_Count + 1

        ' These two blank lines are not added to Output_Count.
        For i = 0 To 1
            PrintLine(101, "  ")
        Next i

        If Len(Trim(Koj_Kbn_nam)) > 0 Then
            out_mes = "≪ " & Koj_Kbn_nam & " ≫"
            i = (137 - Module_Sharing_Addition.LenB(Trim(out_mes))) / 2
            out_mes = FixStr(" ", i) & out_mes
            PrintLine(101, out_mes)
            Output_Count = Output_Count + 1
        Else
            PrintLine(101, "  ")
            Output_Count = Output_Count + 1
        End If

        For i = 0 To 3
            PrintLine(101, "  ")
            Output_Count = Output_Count + 1
        Next i

        out_mes = In_pos & " 数量算出書"
        i = (137 - Module_Sharing_Addition.LenB(out_mes)) / 2
        out_mes = FixStr(" ", i) & out_mes
        PrintLine(101, out_mes)
        Output_Count = Output_Count + 1

        For i = 0 To 10
            PrintLine(101, "  ")
            Output_Count = Output_Count + 1
        Next i

        out_mes = "・ここでは、部位・算入層・倍数を指定し、項目・数量計算式も直接入力して積算しています"
        out_mes = FixStr(" ", 21) & out_mes
        PrintLine(101, out_mes)
        Output_Count = Output_Count + 1

        PrintLine(101, "  ")
        Output_Count = Output_Count + 1

        out_mes = "・主に、自動計算に馴染まない、もしくは、拾えない部分の拾いを入力しています"
        out_mes = FixStr(" ", 21) & out_mes
        PrintLine(101, out_mes)
        Output_Count = Output_Count + 1

        PrintLine(101, "  ")
        Output_Count = Output_Count + 1

        out_mes = "・数量計算書は、Noの行に出力されている、[  ]内に、通り記号などで拾った場所を表現しています"
        out_mes = FixStr(" ", 21) & out_mes
        PrintLine(101, out_mes)
        Output_Count = Output_Count + 1

        PrintLine(101, "  ")
        Output_Count = Output_Count + 1

        PrintLine(101, "  ")
        Output_Count = Output_Count + 1

        out_mes = "・計算結果は、アウトプット右肩表記(ＲＣ 部位集計表 P.***)の「手拾」の列に集計されています"
        out_mes = FixStr(" ", 21) & out_mes
        PrintLine(101, out_mes)
        Output_Count = Output_Count + 1

        PrintLine(101, "  ")
        Output_Count = Output_Count + 1

        ' Pads with 101 minus Output_Count blank lines, 42 lines with the text above, so the
        ' closing lines sit at the same place on every cover.
        For i = 0 To (100 - Output_Count)
            PrintLine(101, "  ")
        Next i
        If Date_Print_Flg = True Then
            If Len(Trim(Date_Print_nam)) > 0 Then
                ' The date line is right-aligned to 130 columns; a stored date text takes
                ' precedence over today's date.
                out_mes = RSet("Date " & Date_Print_nam, 130)
            Else
                Dim today As Date = Date.Today
                out_mes = RSet("Date " & today, 130)
            End If
            PrintLine(101, out_mes)
        End If

        If version_Date_Print_Flg = True Then
            ' The build time shown is the last write time of the running executable file.
            Dim path As String = Application.ExecutablePath
            Dim updatetime As Date = System.IO.File.GetLastWriteTime(path)
            out_mes = RSet("System Es_Pro_2022 [" & updatetime & "]", 130)
        Else
            out_mes = RSet("System Es_Pro_2022 ", 130)
        End If

        PrintLine(101, out_mes)

        out_mes = RSet("by Sample Works", 130)
        PrintLine(101, out_mes)

        ' The cover ends with a line holding one tab character.
        PrintLine(101, ControlChars.Tab)

    End Sub

End Module
