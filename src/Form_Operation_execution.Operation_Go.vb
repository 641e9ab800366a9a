Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    '****************************************************
    '　☑項目の演算（工事区分毎・工種毎）
    '****************************************************
    Private Sub OperationGo()
        Dim i, j, k As Integer
        Dim kbn As String
        ' Every intermediate file of a run goes under Data_Dir\Temp, and the category prefix in
        ' Koj_Kbn_file keeps categories apart, for example Temp\A_RC一連_集計.tmp for category "A".
        Dim tmp As String = Data_Dir & "\Temp\"

        ' ReDim without Preserve empties every per-category path table, so no paths from an
        ' earlier run remain; row j is filled while category j is processed.
        ReDim Calc_Data_path(Calc_Koj_Kbn_n, Add_kbn_n)
        ReDim Calc_Rcichiren_Data_path(Calc_Koj_Kbn_n, Rcichiren_n)
        ReDim Calc_Rckobetu_Data_path(Calc_Koj_Kbn_n, Rckobetu_n)
        ReDim Calc_Sichiren_Data_path(Calc_Koj_Kbn_n, Sichiren_n)
        ReDim Calc_Skobetu_Data_path(Calc_Koj_Kbn_n, Skobetu_n)

        ' Errors from Eval_Hiroi are added to List_err during the run, so the list is emptied
        ' first.
        List_err.Items.Clear()
        '部材リストのTempへの展開（一連の生成が読む）とRC・S条件
        If Check_box_c(0) Then Call Get_Rc_Condition()
        If Check_box_c(1) Then Call Get_S_Condition()
        For i = 0 To 1
            If Check_box_c(i) Then Call Ele_Lst_Development(i)
        Next
        '一連入力データの生成（配置DBより）
        If Check_box_c(0) Then Call Calc_Rc_Ichiren()
        If Check_box_c(1) Then Call Calc_S_Ichiren()

        ' For each category index j, every checked trade runs the same chain: split the input,
        ' calculate into Temp, build Sort data and write the 積算書. The 工種 merge and the 複合リスト
        ' follow once all trades are done.
        For j = 0 To Calc_Koj_Kbn_n
            kbn = Trim(Calc_Koj_Kbn_nam(j))
            '特記なき工事区分は１回のみ
            If Len(kbn) <= 0 Then
                For k = 0 To j - 1
                    If Len(Trim(Calc_Koj_Kbn_nam(k))) <= 0 Then Exit For
                Next
                If k < j Then Continue For
            End If
            ' These fields are shared with the called methods. Eval_Hiroi puts Koj_Kbn_nam into
            ' its error text, and the Temp and Output file names below are built from
            ' Koj_Kbn_file, which stays empty for a blank category.
            Koj_Kbn_nam = kbn
            Koj_Kbn_file = ""
            If Len(kbn) > 0 Then Koj_Kbn_file = kbn & "_"
            Koj_Kbn_mei = Trim(Calc_Koj_Kbn_meisyou(j))
            Current_Kojkubun_no = j

            For i = 0 To Add_kbn_n
                ' Trades 0 and 1 take the RC and steel paths, and every higher index goes through
                ' Calc_Hiroi.
                If Not Check_box_c(i) Then Continue For
                Label_Operation.Text = Trim(kbn & " " & Add_kbn_nam(i)) & "･･･"
                ' Refresh repaints the label at once, because the whole run executes on the UI
                ' thread without returning to the message loop.
                Label_Operation.Refresh()
                '手拾い入力を工事区分で振り分け(RC,鉄骨=区分番号の9項目目, 他=7項目目)
                Calc_Data_path(j, i) = tmp & Koj_Kbn_file & tek_Data_nam(i) & ".tmp"
                ' Split_Koj_Kbn always creates its output file, leaving it empty when the input is
                ' missing, so later readers of that path can open it.
                Call Split_Koj_Kbn(input_Data_path(i), Calc_Data_path(j, i), IIf(i <= 1, 8, 6), kbn)
                '部材リストの展開はパス毎（前のパスの積算書の部材定義がTempの展開を消す）
                If i <= 1 Then Call Ele_Lst_Development(i)

                ' File 111 receives the calculation errors that Eval_Hiroi prints for this
                ' category and trade, so it stays open across the whole Select Case.
                FileOpen(111, err_mes_path(j, i), OpenMode.Output)
                Select Case i
                    Case 0
                        For k = 0 To Rcichiren_n
                            ' Every category reads the same 一連 and 個別 inputs, and the category
                            ' filter is applied by passing kbn to each calculation routine.
                            Calc_Rcichiren_Data_path(j, k) = input_Rcichiren_Data_path(k)
                            Calc_Rckobetu_Data_path(j, k) = input_Rckobetu_Data_path(k)
                        Next
                        ' Open_Meisai opens files 101 (明細) and 102 (集計) for the calculations that
                        ' follow. They are closed before the next Open_Meisai reuses those numbers
                        ' and before Make_Sort_Data reads the 集計 file.
                        Call Open_Meisai(tmp & Koj_Kbn_file & "RC一連")
                        Call Calc_Rc_Fnd("一連", kbn, Calc_Rcichiren_Data_path(j, 0), err_mes_Rcichiren_path(j, 0))
                        Call Calc_Rc_Col("一連", kbn, Calc_Rcichiren_Data_path(j, 1), err_mes_Rcichiren_path(j, 1))
                        Call Calc_Rc_Gir("一連", kbn, Calc_Rcichiren_Data_path(j, 2), err_mes_Rcichiren_path(j, 2))
                        Call Calc_Rc_Slb("一連", kbn, Calc_Rcichiren_Data_path(j, 3), err_mes_Rcichiren_path(j, 3))
                        Call Calc_Rc_Wal("一連", kbn, Calc_Rcichiren_Data_path(j, 4), err_mes_Rcichiren_path(j, 4))
                        FileClose(101, 102)
                        Call Open_Meisai(tmp & Koj_Kbn_file & "RC個別")
                        Call Calc_Rc_Fnd("個別", kbn, Calc_Rckobetu_Data_path(j, 0), err_mes_Rckobetu_path(j, 0))
                        Call Calc_Rc_Col("個別", kbn, Calc_Rckobetu_Data_path(j, 1), err_mes_Rckobetu_path(j, 1))
                        Call Calc_Rc_Gir("個別", kbn, Calc_Rckobetu_Data_path(j, 2), err_mes_Rckobetu_path(j, 2))
                        Call Calc_Rc_Slb("個別", kbn, Calc_Rckobetu_Data_path(j, 3), err_mes_Rckobetu_path(j, 3))
                        Call Calc_Rc_Wal("個別", kbn, Calc_Rckobetu_Data_path(j, 4), err_mes_Rckobetu_path(j, 4))
                        FileClose(101, 102)
                        Call Calc_Rc_Add(j)
                        Call Calc_Rc_Conclusion(j)
                    Case 1
                        For k = 0 To Sichiren_n
                            Calc_Sichiren_Data_path(j, k) = input_Sichiren_Data_path(k)
                            Calc_Skobetu_Data_path(j, k) = input_Skobetu_Data_path(k)
                        Next
                        Call Open_Meisai(tmp & Koj_Kbn_file & "S一連")
                        Call Calc_S_Col("一連", kbn, Calc_Sichiren_Data_path(j, 0), err_mes_Sichiren_path(j, 0))
                        Call Calc_S_Gir("一連", kbn, Calc_Sichiren_Data_path(j, 1), err_mes_Sichiren_path(j, 1))
                        FileClose(101, 102)
                        Call Open_Meisai(tmp & Koj_Kbn_file & "S個別")
                        Call Calc_S_Col("個別", kbn, Calc_Skobetu_Data_path(j, 0), err_mes_Skobetu_path(j, 0))
                        Call Calc_S_Gir("個別", kbn, Calc_Skobetu_Data_path(j, 1), err_mes_Skobetu_path(j, 1))
                        FileClose(101, 102)
                        Call Calc_Steel_Add(j)
                        Call Calc_S_Conclusion(j)
                    Case Else
                        ' Calc_Hiroi reads the category-split copy written above, not the raw
                        ' input file.
                        Call Calc_Hiroi(i, Calc_Data_path(j, i))
                End Select
                FileClose(111)

                ' The order matters: Make_Sort_Data turns the closed 集計 files into per-工種 Sort
                ' files, and Make_Sekisan then reads those Sort files for its 工種集計表.
                Call Make_Sort_Data(i)
                Call Make_Sekisan(i, j)
            Next

            '工種毎の総合まとめデータ
            For k = 0 To mas_Koj_syu_n
                ' This runs only after every trade of the category is done, because each merge
                ' reads every trade's <trade>_<工種>_Sort.dat.
                If Len(Trim(mas_Koj_syu_nam(k))) > 0 Then Call Make_Sort_Matome(Trim(mas_Koj_syu_nam(k)))
            Next
            Call Make_Fukugou_List()
        Next

        Label_Operation.Text = "演算終了"
    End Sub

    ''' <summary>
    ''' Splits the member lists that trade i (0 ＲＣ, 1 鉄骨) reads into Temp\<X>_Ele_<符号>.tmp for *_Ele_Get.
    ''' </summary>
    Private Sub Ele_Lst_Development(ByVal i As Integer)
        ' Column and girder lists are expanded for both trades. The Fnd, Slb, Wpl and Gmas lists
        ' are expanded only for i = 0, and the Bpl list only for any other i.
        Call Col_Ele_Development(Data_Dir & "\" & Col_Ele_Lst_path)
        Call Gir_Ele_Development(Data_Dir & "\" & Gir_Ele_Lst_path)
        If i = 0 Then
            Call Fnd_Ele_Development(Data_Dir & "\" & Fnd_Ele_Lst_path)
            Call Slb_Ele_Development(Data_Dir & "\" & Slb_Ele_Lst_path)
            Call Wpl_Ele_Development(Data_Dir & "\" & Wpl_Ele_Lst_path)
            Call Gmas_Ele_Development(Data_Dir & "\" & Gmas_Ele_Lst_path)
        Else
            Call Bpl_Ele_Development(Data_Dir & "\" & Bpl_Ele_Lst_path)
        End If
    End Sub

    ''' <summary>
    ''' Copies each 区分 of In_path whose 区分番号 line holds kbn at field kbn_pos into Out_path.
    ''' </summary>
    Private Sub Split_Koj_Kbn(ByVal In_path As String, ByVal Out_path As String, ByVal kbn_pos As Integer, ByVal kbn As String)
        Dim fld(20) As Object
        Dim buf As String
        ' on_flg starts False, so lines before the first 区分番号 line are dropped. After that, each
        ' 区分番号 line turns copying on or off for itself and for the lines that follow it.
        Dim on_flg As Boolean = False

        FileOpen(2, Out_path, OpenMode.Output)
        If Len(Dir(In_path)) > 0 Then
            FileOpen(1, In_path, OpenMode.Input)
            Do Until EOF(1)
                buf = LineInput(1)
                ' ReDim clears fld, so a short line cannot keep fields from the previous line. A
                ' missing field at kbn_pos compares as empty text.
                ReDim fld(20)
                Call Line_Analysis_IO(buf, fld, 20)
                If fld(1) = "区分番号" Then on_flg = (Trim(fld(kbn_pos)) = kbn)
                If on_flg Then PrintLine(2, buf)
            Loop
            FileClose(1)
        End If
        FileClose(2)
    End Sub

    Private Sub Open_Meisai(ByVal nam As String)
        ' Both files are recreated, and the line and page counters are reset to 0 for each new
        ' pair of files.
        FileOpen(101, nam & "_明細.txt", OpenMode.Output)
        FileOpen(102, nam & "_集計.tmp", OpenMode.Output)
        Line_Count = 0
        Page_Count = 0
        Output_Titl = "計算書"
    End Sub

    '****************************************************
    '　外装～その他の手拾い計算（区分･固定変数･部位･計算行）
    '****************************************************
    Private Sub Calc_Hiroi(ByVal i As Integer, ByVal inp As String)
        Dim fld(20) As Object
        Dim buf, tan, kai, bai, out_mes As String
        Dim siki As String = ""
        Dim s_kek As String = ""
        ' skip_flg starts True, so lines before the first 区分番号 are ignored. A 区分番号 whose name
        ' starts with × skips its whole block.
        Dim skip_flg As Boolean = True
        Dim item_on As Boolean = False
        Dim sub_n As Integer = 0
        Dim sum As Double
        Dim it(5) As String '部位,工種,項目,摘要,単位,係数

        hiroi_Kbn_nam = Add_kbn_nam(i) & "手拾"
        Call Open_Meisai(Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(i))
        ' The mat_Hen_* arrays hold the named results of the current 区分. They are emptied here and
        ' at every 区分番号 line, so names do not carry over from one 区分 to the next.
        mat_Hen_n = 0
        ReDim mat_Hen_nam(mat_Hen_n), mat_Hen_kek(mat_Hen_n), mat_Hen_tan(mat_Hen_n)
        kai = ""
        bai = ""

        FileOpen(1, inp, OpenMode.Input)
        ' One extra pass runs at EOF with an empty buf, so the total of the last pending item is
        ' still written before the loop exits.
        Do
            Dim eof_f As Boolean = EOF(1)
            buf = ""
            If Not eof_f Then buf = LineInput(1)
            ReDim fld(20)
            Call Line_Analysis_IO(buf, fld, 20)
            '前の項目の計
            If item_on And (eof_f Or fld(1) = "区分番号" Or (fld(1) = "部位" And Len(Trim(fld(3)) & Trim(fld(4))) > 0)) Then
                ' An item is closed by EOF, by a new 区分番号 or by a new item line (部位 with 部位 or 工種
                ' text). Its total is sum × coefficient × 倍数, for example 12.5 × 2 × 3 = 75,
                ' rounded by Beam_Adjustment at keta "3". siki is reused to hold the rounded plain
                ' sum.
                item_on = False
                s_kek = ""
                Beam_Adjustment(sum, "3", siki)
                Beam_Adjustment(sum * Val(it(5)) * Val(bai), "3", s_kek)
                out_mes = FixStr(" ", 96) & "計＝  " & RSet(siki, 10) & "  " & FixStr(" ", 4) & " " & RSet(bai, 4) & "  " & RSet(s_kek, 10) & it(4)
                Output_Line(out_mes)
                ' The item goes to 集計 file 102 only when its 項目 does not start with × and its 部位
                ' does not contain both 【 and 】. Its fields are layer, 部位, 工種, 項目, blank, 摘要,
                ' blank, unit and total, the layout Make_Sort_Data reads back.
                If Mid(it(2), 1, 1) <> "×" And Not (InStr(it(0), "【") > 0 And InStr(it(0), "】") > 0) Then
                    PrintLine(102, kai & Ele_k & it(0) & Ele_k & it(1) & Ele_k & it(2) & Ele_k & Ele_k & it(3) & Ele_k & Ele_k & it(4) & Ele_k & s_kek & Ele_k & Ele_k)
                End If
            End If
            If eof_f Then Exit Do

            Select Case fld(1)
                Case "区分番号"
                    skip_flg = (Mid(Trim(fld(3)), 1, 1) = "×")
                    If skip_flg Then Continue Do
                    kai = Trim(fld(4))
                    bai = Trim(fld(5))
                    ' A zero or non-numeric 倍数 becomes 1, so a blank multiplier never zeroes an
                    ' item total.
                    If Val(bai) = 0 Then bai = "1"
                    sub_n = 0
                    mat_Hen_n = 0
                    ReDim mat_Hen_nam(mat_Hen_n), mat_Hen_kek(mat_Hen_n), mat_Hen_tan(mat_Hen_n)
                    Output_Line(Dbl_Line)
                    Output_Line(" No." & FixStr(fld(2), 10) & " 名称:" & Trim(fld(3)) & " 階:" & kai & " 倍数:" & bai)
                    Output_Line(Sub_Line)
                Case "固定変数"
                    If skip_flg Then Continue Do
                    siki = Trim(fld(3))
                    ' The fixed variable's value is stored under the name in field 2 in the
                    ' mat_Hen_* arrays, and the evaluated value is printed after the formula.
                    Call Eval_Hiroi(siki, Trim(fld(2)), "", s_kek)
                    Output_Line("　固定変数: " & Trim(fld(2)) & "＝" & siki & "＝" & s_kek & "   " & Trim(fld(6)))
                Case "部位"
                    If skip_flg Then Continue Do
                    If Len(Trim(fld(3)) & Trim(fld(4))) > 0 Then
                        '項目行
                        it(0) = Trim(fld(3)) : it(1) = Trim(fld(4)) : it(2) = Trim(fld(5))
                        it(3) = Trim(fld(6)) : it(5) = Trim(fld(8))
                        tan = ""
                        Call Exchange_Unit(Trim(fld(7)), tan, False)
                        it(4) = tan
                        ' A zero or blank coefficient becomes 1, the same rule as for 倍数.
                        If Val(it(5)) = 0 Then it(5) = "1"
                        sub_n = sub_n + 1
                        sum = 0
                        item_on = True
                        Output_Line("■sub_No." & sub_n & " 部位" & it(0))
                        Output_Line(Sub_Line)
                        Output_Line("    " & FixStr(it(0), 11) & FixStr(it(1), 21) & FixStr(it(2), 31) & FixStr(it(3), 41) & FixStr(it(4), 6) & it(5))
                        Output_Line(Fuk_Line)
                    ElseIf item_on Then
                        '計算行（×:計算外, 計:小計表示のみ）
                        siki = Trim(fld(6))
                        s_kek = ""
                        ' A line starting with an apostrophe is also skipped, and skipped lines
                        ' are printed with an empty result. An evaluated result is stored under
                        ' the name in field 7 when one is given, with field 9 as its keta.
                        If Len(siki) > 0 And Mid(siki, 1, 1) <> "×" And Mid(siki, 1, 1) <> "計" And Mid(siki, 1, 1) <> "'" Then
                            Call Eval_Hiroi(siki, Trim(fld(7)), Trim(fld(9)), s_kek)
                            sum = sum + Val(s_kek)
                        End If
                        Output_Line(FixStr(" ", 8) & FixStr(fld(5), 27) & FixStr(siki, 65) & "= " & RSet(s_kek, 10) & "  " & Trim(fld(7)))
                    End If
            End Select
        Loop
        FileClose(1)
        Output_Line(Dbl_Line)
        FileClose(101, 102)
    End Sub

    ''' <summary>
    ''' Evaluates siki with the 区分's variables, stores the result under nam when given, and
    ''' writes a calculation error to the error list and file 111.
    ''' </summary>
    Private Sub Eval_Hiroi(ByVal siki As String, ByVal nam As String, ByVal keta As String, ByRef ret As String)
        Dim tan As String = ""
        ret = ""
        ' kek and smsg are form-level fields passed to Calculation_Line3, and a non-empty smsg
        ' after the call marks a failed formula.
        Calculation_Line3(siki, kek, tan, smsg)
        If Len(Trim(smsg)) > 0 Then
            smsg = "err: " & Koj_Kbn_nam & " 計算式<" & siki & "> " & smsg
            PrintLine(111, smsg)
            List_err.SelectedIndex = List_err.Items.Add(smsg)
            ' On error ret stays empty, so the caller adds Val("") = 0 to its sum and no variable
            ' is stored.
            Exit Sub
        End If
        ' An empty keta means 3 for Beam_Adjustment.
        If Len(keta) <= 0 Then keta = "3"
        Beam_Adjustment(kek, keta, ret)
        If Len(nam) > 0 Then
            ' The arrays grow to mat_Hen_n + 1 before index mat_Hen_n is written, so a spare last
            ' slot always remains. After a reset (mat_Hen_n = 0) the first name lands in slot 0
            ' and the upper bound becomes 1. mat_Hen_tan grows but is not filled here.
            ReDim Preserve mat_Hen_nam(mat_Hen_n + 1), mat_Hen_kek(mat_Hen_n + 1), mat_Hen_tan(mat_Hen_n + 1)
            mat_Hen_nam(mat_Hen_n) = nam
            mat_Hen_kek(mat_Hen_n) = ret
            mat_Hen_n = mat_Hen_n + 1
        End If
    End Sub

    '****************************************************
    '　集計ﾌｧｲﾙより種別･工種毎のSortﾃﾞｰﾀ(Temp\…<種別>_<工種>_Sort.dat)
    '****************************************************
    Private Sub Make_Sort_Data(ByVal i As Integer)
        Dim tmp As String = Data_Dir & "\Temp\" & Koj_Kbn_file
        Dim fil() As String
        Dim off As Integer = 0
        Dim fld(20) As Object
        Dim buf As String
        Dim k, f As Integer
        ' rows(k) is the sorted table for 工種 k and n(k) is its row count. Keeping one table per
        ' master 工種 lets a single pass over the files feed all of them.
        Dim rows(mas_Koj_syu_n)(,) As String
        Dim n(mas_Koj_syu_n) As Integer

        Select Case i
            Case 0
                ' RC and steel merge the 一連, 個別 and hand-pick 集計 files, while any other trade has
                ' only the 集計 file from Calc_Hiroi.
                fil = {tmp & "RC一連_集計.tmp", tmp & "RC個別_集計.tmp", tmp & Add_kbn_nam(0) & "_手拾_集計.tmp"}
            Case 1
                fil = {tmp & "S一連_集計.tmp", tmp & "S個別_集計.tmp", tmp & Add_kbn_nam(1) & "_手拾_集計.tmp"}
                ' Steel 集計 lines carry one extra column after 部位, so every later field index
                ' shifts by 1.
                off = 1
            Case Else
                fil = {tmp & Add_kbn_nam(i) & "_集計.tmp"}
        End Select

        For k = 0 To mas_Koj_syu_n
            ' Each table starts with one empty row slot, which Add_Sort_Row replaces on the first
            ' insert.
            ReDim rows(k)(DataGrid11_Col_n, 0)
        Next
        For f = 0 To UBound(fil)
            ' Missing files are skipped, so a group that produced no output does not stop the
            ' pass.
            If Len(Dir(fil(f))) <= 0 Then Continue For
            FileOpen(1, fil(f), OpenMode.Input)
            Do Until EOF(1)
                buf = LineInput(1)
                ReDim fld(20)
                Call Line_Analysis_IO(buf, fld, 20)
                '層|部位|工種|項目|材質|摘要1|摘要2|単位|数量 (鉄骨は部位の後にﾏｽ)
                For k = 0 To mas_Koj_syu_n
                    If Len(Trim(mas_Koj_syu_nam(k))) > 0 And Trim(fld(2 + off)) = Trim(mas_Koj_syu_nam(k)) Then
                        ' The 摘要 key joins the three fields after 項目 with spaces and then trims,
                        ' so "", "A", "" gives "A". The trade name is passed as the source that
                        ' goes into column 6.
                        Call Add_Sort_Row(rows(k), n(k), fld(1), fld(3 + off), Trim(Trim(fld(4 + off)) & " " & Trim(fld(5 + off)) & " " & Trim(fld(6 + off))), fld(7 + off), Val(Del_Kanma(fld(8 + off))), Add_kbn_nam(i))
                    End If
                Next
            Loop
            FileClose(1)
        Next
        For k = 0 To mas_Koj_syu_n
            ' Every named master 工種 gets a call, so an empty table deletes a Sort file left from
            ' an earlier run instead of keeping it.
            If Len(Trim(mas_Koj_syu_nam(k))) > 0 Then Call Put_Sort_File(tmp & Add_kbn_nam(i) & "_" & Trim(mas_Koj_syu_nam(k)) & "_Sort.dat", rows(k), n(k))
        Next
    End Sub

    ''' <summary>
    ''' Adds suu to the row of the same 部位/項目/摘要/単位, or inserts a new row so that rows stay in
    ''' 部位, 項目, 摘要, 単位 order. Units are first taken to the master's representative name.
    ''' </summary>
    Private Sub Add_Sort_Row(ByRef rows(,) As String, ByRef n As Integer, ByVal bui As String, ByVal kou As String, ByVal tek As String, ByVal tan As String, ByVal suu As Double, ByVal kbn As String)
        Dim r, c As Integer
        Dim key, key_r As String
        Dim tan2 As String = ""

        ' The unit is normalised first, so units that Exchange_Unit maps to the same name merge
        ' into one row.
        Call Exchange_Unit(Trim(tan), tan2, False)
        key = Trim(bui) & vbTab & Trim(kou) & vbTab & Trim(tek) & vbTab & tan2
        ' Rows stay in ascending ordinal order of the tab-joined key of columns 0, 1, 2 and 4. The
        ' scan stops at the first larger key, and if none is larger r ends at n, so the row is
        ' appended. A tab sorts below printable characters, so 部位 "A" comes before "AB".
        For r = 0 To n - 1
            key_r = rows(0, r) & vbTab & rows(1, r) & vbTab & rows(2, r) & vbTab & rows(4, r)
            If key_r = key Then
                ' A match adds suu to column 8 and copies the new total into column 5, so "10"
                ' plus 2.5 gives "12.5" in both columns.
                rows(8, r) = CStr(Val(rows(8, r)) + suu)
                rows(5, r) = rows(8, r)
                Exit Sub
            End If
            If String.CompareOrdinal(key, key_r) < 0 Then Exit For
        Next
        ' w has one more row than rows. Rows before r keep their index and rows from r onward move
        ' down by one, which leaves index r free.
        Dim w(DataGrid11_Col_n, n) As String
        For c = 0 To n - 1
            For k As Integer = 0 To DataGrid11_Col_n
                w(k, IIf(c < r, c, c + 1)) = rows(k, c)
            Next
        Next
        w(0, r) = Trim(bui) : w(1, r) = Trim(kou) : w(2, r) = Trim(tek) : w(4, r) = tan2
        ' Only columns 0, 1, 2, 4, 5, 6, 8 and 14 are filled, and the rest stay Nothing, which is
        ' written as empty text. Column 6 keeps the source of the first insert, because later
        ' merges do not change it.
        w(5, r) = CStr(suu) : w(6, r) = kbn : w(8, r) = CStr(suu) : w(14, r) = tan2
        rows = w
        n = n + 1
    End Sub

    Private Sub Put_Sort_File(ByVal fnam As String, ByRef rows(,) As String, ByVal n As Integer)
        Dim r, c As Integer
        Dim s As String
        ' With no rows the file is deleted rather than written empty, so readers that test it with
        ' Dir find nothing.
        If n <= 0 Then
            If Len(Dir(fnam)) > 0 Then Kill(fnam)
            Exit Sub
        End If
        FileOpen(101, fnam, OpenMode.Output)
        For r = 0 To n - 1
            s = rows(0, r)
            For c = 1 To DataGrid11_Col_n
                ' Columns are joined with Ele_k, the same separator Put_sougou_matome writes.
                s = s & Ele_k & rows(c, r)
            Next
            PrintLine(101, s)
        Next
        FileClose(101)
    End Sub

    '****************************************************
    '　工種毎の総合まとめ(Temp\…<工種>_Sort.dat)：全種別を集め、編集した計算行･ｺﾒﾝﾄ行を残して計算
    '****************************************************
    Private Sub Make_Sort_Matome(ByVal ksy As String)
        Dim tmp As String = Data_Dir & "\Temp\" & Koj_Kbn_file
        Dim fnam As String = tmp & ksy & "_Sort.dat"
        Dim fld(20) As Object
        Dim buf As String
        Dim rows(,) As String
        Dim n, i, c, m As Integer
        Dim keep As New List(Of Object())

        n = 0
        ' rows starts with one empty slot and n = 0. Add_Sort_Row then merges every trade's Sort
        ' file for this 工種, adding the quantities of rows with equal 部位, 項目, 摘要 and 単位 across
        ' trades.
        ReDim rows(DataGrid11_Col_n, 0)
        For i = 0 To Add_kbn_n
            Dim f As String = tmp & Add_kbn_nam(i) & "_" & ksy & "_Sort.dat"
            If Len(Dir(f)) <= 0 Then Continue For
            FileOpen(1, f, OpenMode.Input)
            Do Until EOF(1)
                buf = LineInput(1)
                ReDim fld(20)
                Call Line_Analysis_IO(buf, fld, 20)
                ' Columns 0, 1, 2, 4, 8 and 6 are read back in the layout Add_Sort_Row wrote.
                ' Column 6 carries the trade name into a newly inserted merged row.
                Call Add_Sort_Row(rows, n, fld(0), fld(1), fld(2), fld(4), Val(fld(8)), fld(6))
            Loop
            FileClose(1)
        Next
        ' Rows marked 計算行 or ｺﾒﾝﾄ行 in column 6 of the previous merged file are kept and appended
        ' after the fresh rows. This step is skipped when no trade rows exist.
        If n > 0 And Len(Dir(fnam)) > 0 Then
            FileOpen(1, fnam, OpenMode.Input)
            Do Until EOF(1)
                buf = LineInput(1)
                ReDim fld(20)
                Call Line_Analysis_IO(buf, fld, 20)
                ' Clone gives each kept row its own 21-slot array, apart from fld, which is
                ' replaced on the next line.
                If fld(6) = "計算行" Or fld(6) = "ｺﾒﾝﾄ行" Then keep.Add(fld.Clone())
            Loop
            FileClose(1)
        End If

        sort_ret_n = DataGrid11_Col_n
        ' sort_gyo_n is the last row index, so n = 2 with one kept row gives 2. When there is
        ' nothing at all it is -1: the arrays still get one slot, the copy loop does not run and
        ' Put_Sort_File deletes the file.
        sort_gyo_n = n + keep.Count - 1
        ReDim sort_org(sort_ret_n, Math.Max(sort_gyo_n, 0))
        ReDim sort_syo(sort_ret_n, Math.Max(sort_gyo_n, 0))
        For m = 0 To sort_gyo_n
            For c = 0 To sort_ret_n
                ' Fresh rows come first and kept rows after them, and sort_syo starts as a copy of
                ' sort_org. Kept rows have 21 slots, so sort_ret_n must not exceed 20.
                If m < n Then sort_org(c, m) = rows(c, m) Else sort_org(c, m) = keep(m - n)(c)
                sort_syo(c, m) = sort_org(c, m)
            Next
        Next
        If n > 0 Then Call Calc_Sort_keisan(ksy)
        ' Put_Sort_File writes sort_org as it stands after Calc_Sort_keisan, with n + keep.Count
        ' rows.
        Call Put_Sort_File(fnam, sort_org, n + keep.Count)
    End Sub

    '****************************************************
    '　積算書(Output\…<種別>_積算書.txt)
    '****************************************************
    Private Sub Make_Sekisan(ByVal i As Integer, ByVal j As Integer)
        Dim tmp As String = Data_Dir & "\Temp\" & Koj_Kbn_file
        Dim k As Integer

        ' File number 101 is free here because OperationGo closes the 明細 and 集計 files before
        ' calling this method.
        FileOpen(101, Data_Dir & "\Output\" & Koj_Kbn_file & Add_kbn_nam(i) & "_積算書.txt", OpenMode.Output)
        Select Case i
            Case 0
                Call Output_Cover_rc("ＲＣ部材定義", j)
                Call Output_Rc_Elemento()
                ' Copy_Sekisan skips missing or empty files, so a group with no output adds
                ' neither a cover nor any text.
                Call Copy_Sekisan("ＲＣ一連", tmp & "RC一連_明細.txt", j)
                Call Copy_Sekisan("ＲＣ個別", tmp & "RC個別_明細.txt", j)
            Case 1
                Call Output_Cover_rc("鉄骨部材定義", j)
                Call Output_S_Elemento()
                Call Copy_Sekisan("鉄骨一連", tmp & "S一連_明細.txt", j)
                Call Copy_Sekisan("鉄骨個別", tmp & "S個別_明細.txt", j)
        End Select
        If i <= 1 Then
            ' For RC and steel, the hand-pick 目次 and 明細 are appended without a cover. Any other
            ' trade gets a cover named after the trade.
            Call Copy_Sekisan("", tmp & Add_kbn_nam(i) & "_手拾_目次.txt", j)
            Call Copy_Sekisan("", tmp & Add_kbn_nam(i) & "_手拾_明細.txt", j)
        Else
            Call Copy_Sekisan(Add_kbn_nam(i), tmp & Add_kbn_nam(i) & "_明細.txt", j)
        End If
        Call Copy_Sekisan("", tmp & Add_kbn_nam(i) & "_部位集計表.txt", j)

        '工種集計表
        hiroi_Kbn_nam = Add_kbn_nam(i)
        ' Output_Titl and Line_Count are reset as in Open_Meisai, but Page_Count is not, so it
        ' keeps its value from the earlier output.
        Output_Titl = "工種集計表"
        Line_Count = 0
        Dim fld(20) As Object
        Dim f, buf As String
        For k = 0 To mas_Koj_syu_n
            f = tmp & Add_kbn_nam(i) & "_" & Trim(mas_Koj_syu_nam(k)) & "_Sort.dat"
            ' Only 工種 that have a Sort file appear, because Put_Sort_File deletes the empty ones.
            If Len(Dir(f)) <= 0 Then Continue For
            Output_Line(Dbl_Line)
            Output_Line("● " & mas_Koj_syu_nam(k))
            Output_Line(Top_Line)
            FileOpen(1, f, OpenMode.Input)
            Do Until EOF(1)
                buf = LineInput(1)
                ReDim fld(20)
                Call Line_Analysis_IO(buf, fld, 20)
                Dim s As String = ""
                ' Round_Processing receives quantity column 5, column 7, 項目 column 1 and unit
                ' column 14, and returns the display text in s.
                Round_Processing(fld(5), fld(7), fld(1), fld(14), s)
                'デモ版対応
                If Run_mode = "ﾃﾞﾓ版" Then s = "***.*"
                Output_Line("　" & FixStr(fld(0), 10) & FixStr(fld(1), 30) & FixStr(fld(2), 32) & RSet(s, 11) & " " & fld(4))
            Loop
            FileClose(1)
        Next
        Output_Line(Dbl_Line)
        FileClose(101)
    End Sub

    ''' <summary>
    ''' Appends a non-empty Temp text file to the open 積算書 (file 101), after a cover when a
    ''' cover name is given.
    ''' </summary>
    Private Sub Copy_Sekisan(ByVal cover As String, ByVal fnam As String, ByVal j As Integer)
        ' Both checks pass before the cover is written, so an empty file leaves no stray cover.
        If Len(Dir(fnam)) <= 0 Then Exit Sub
        If FileLen(fnam) <= 0 Then Exit Sub
        If Len(cover) > 0 Then Call Output_Cover_rc(cover, j)
        FileOpen(1, fnam, OpenMode.Input)
        Do Until EOF(1)
            PrintLine(101, LineInput(1))
        Loop
        FileClose(1)
    End Sub

    '****************************************************
    '　複合リスト(Output\…複合リスト.txt)：FukGou_List.datの○ﾌｧｲﾙの*複合行と構成行
    '****************************************************
    Private Sub Make_Fukugou_List()
        Dim lst As String = Data_Dir & "\FukGou_List.dat"
        Dim fld(10) As Object
        Dim buf As String
        ' Without FukGou_List.dat no 複合リスト is created for the category.
        If Len(Dir(lst)) <= 0 Then Exit Sub
        FileOpen(101, Data_Dir & "\Output\" & Koj_Kbn_file & "複合リスト.txt", OpenMode.Output)
        hiroi_Kbn_nam = ""
        Output_Titl = "複合リスト"
        Line_Count = 0
        Page_Count = 0
        FileOpen(1, lst, OpenMode.Input)
        Do Until EOF(1)
            ReDim fld(10)
            buf = LineInput(1)
            Call Line_Analysis_IO(buf, fld, 10)
            Dim f As String = Common_Dir & "\" & Trim(fld(0))
            ' Field 0 names a file in Common_Dir, and field 1 must contain ○ for that file to be
            ' listed. Blank names and missing files are skipped without a message.
            If InStr(fld(1), "○") <= 0 Or Len(Trim(fld(0))) <= 0 Then Continue Do
            If Len(Dir(f)) <= 0 Then Continue Do
            Output_Line(Dbl_Line)
            Output_Line("● " & Trim(fld(0)))
            ' File 2 is read while file 1 is still open, so the inner file number must differ from
            ' the outer one.
            FileOpen(2, f, OpenMode.Input)
            Do Until EOF(2)
                ReDim fld(10)
                buf = LineInput(2)
                Call Line_Analysis_IO(buf, fld, 10)
                ' A line whose field 0 contains *複合 starts a new block under Top_Line, showing
                ' fields 1 to 3. Other non-blank lines are printed whole, with each Ele_k turned
                ' into a full-width space.
                If InStr(fld(0), "*複合") > 0 Then
                    Output_Line(Top_Line)
                    Output_Line("　" & FixStr(fld(1), 30) & FixStr(fld(2), 36) & fld(3))
                ElseIf Len(Trim(buf)) > 0 Then
                    Output_Line("　　　" & Replace(buf, Ele_k, "　"))
                End If
            Loop
            FileClose(2)
        Loop
        FileClose(1)
        Output_Line(Dbl_Line)
        FileClose(101)
    End Sub

    '****************************************************
    '　総合まとめ編集：▲▼･Sort更新･ｾﾙ編集
    '****************************************************
    Private Sub Button_up_Click(sender As Object, e As EventArgs) Handles Button_up.Click
        Call Move_Row11(-1)
    End Sub

    Private Sub Button_dn_Click(sender As Object, e As EventArgs) Handles Button_dn.Click
        Call Move_Row11(1)
    End Sub

    Private Sub Move_Row11(ByVal d As Integer)
        ' Before moving, a current cell must exist, the target row must lie inside the grid and
        ' neither row may be the new-row placeholder.
        If DataGridView11.CurrentCell Is Nothing Then Exit Sub
        Dim r As Integer = DataGridView11.CurrentCell.RowIndex
        If r + d < 0 Or r + d > DataGridView11.RowCount - 1 Then Exit Sub
        If DataGridView11.Rows(r).IsNewRow Or DataGridView11.Rows(r + d).IsNewRow Then Exit Sub
        Dim c As Integer
        Dim w As Object
        ' Values are swapped cell by cell over columns 0 to DataGrid11_Col_n. The change reaches
        ' the Sort file only when Put_sougou_matome next runs.
        For c = 0 To DataGrid11_Col_n
            w = DataGridView11(c, r).Value
            DataGridView11(c, r).Value = DataGridView11(c, r + d).Value
            DataGridView11(c, r + d).Value = w
        Next
        ' The current cell follows the moved row and keeps its column, so repeated clicks keep
        ' moving the same row.
        DataGridView11.CurrentCell = DataGridView11(DataGridView11.CurrentCell.ColumnIndex, r + d)
    End Sub

    Private Sub Button_Sort_Click(sender As Object, e As EventArgs) Handles Button_Sort.Click
        ' The grid is recalculated first and then written back to the Sort file of the selected
        ' item.
        Call Calc_keisan()
        Call Put_sougou_matome()
    End Sub

    Private Sub DataGridView11_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView11.CellEndEdit
        ' When Edit_On_New_Row returns True, the handler stops without recalculating or saving.
        If Edit_On_New_Row(DataGridView11, e, AddressOf DataGridView11_CellEndEdit) Then Exit Sub
        Call Calc_keisan()
        Call Put_sougou_matome()
    End Sub

End Class
