' Converts the report text file of each checked category into a CSV file whose columns follow the
' header names laid out in DataGridView_kei. OutCsv first finds which grid column holds each known
' header name. It then walks the report line by line, using Boolean mode flags to tell apart the
' top header, fixed-variable blocks, sub headings, and the detail, line and total rows under each
' sub. Each recognised line becomes one CSV row, with its values placed in the mapped columns and
' passed through CsvField. The top header rows and a completion banner for each file are echoed to
' List_err.
Imports Es_Pro_2017.Module_Sharing_Element_Add
Imports Es_Pro_2017.Module_Sharing_Function
Imports Es_Pro_2017.Module_Sharing_Addition
Imports Es_Pro_2017.Module_Calc_Output_Add

Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

#Region "分類毎csvファイル書込処理"
    ''' <summary>
    ''' Takes no arguments and works from form-level state (Check_box_p, Check_box_n, Data_Dir,
    ''' Koj_Kbn_file, Add_kbn_nam). It writes one CSV beside each report it finds.
    ''' </summary>
    Private Sub OutCsv()
        Dim i, j As Integer
        Dim f_nam, f_nam1, w_bufa As String
        f_nam = ""
        f_nam1 = ""
        w_bufa = ""

        ' ReDim without Preserve resets every element to False, so only boxes checked right now
        ' are marked. Indexes 0 to 10 match CheckBox_p0 to CheckBox_p10.
        ReDim Check_box_p(10)
        If CheckBox_p0.Checked = True Then Check_box_p(0) = True
        If CheckBox_p1.Checked = True Then Check_box_p(1) = True
        If CheckBox_p2.Checked = True Then Check_box_p(2) = True
        If CheckBox_p3.Checked = True Then Check_box_p(3) = True
        If CheckBox_p4.Checked = True Then Check_box_p(4) = True
        If CheckBox_p5.Checked = True Then Check_box_p(5) = True
        If CheckBox_p6.Checked = True Then Check_box_p(6) = True
        If CheckBox_p7.Checked = True Then Check_box_p(7) = True
        If CheckBox_p8.Checked = True Then Check_box_p(8) = True
        If CheckBox_p9.Checked = True Then Check_box_p(9) = True
        If CheckBox_p10.Checked = True Then Check_box_p(10) = True

        ' The list is cleared once for the whole run, so messages from every processed category
        ' pile up in it.
        List_err.Items.Clear()
        List_err.Refresh()

        ' Indexes 0, 9 and 10 are passed over even when checked. Category i takes its name from
        ' Add_kbn_nam(i - 1), so box 1 uses element 0.
        For i = 0 To Check_box_n(1)
            If Check_box_p(i) = False Then Continue For
            Select Case i
                Case 0, 9, 10
                    Continue For
                Case Else
                    ' The report and the CSV share one base name in the Output folder and differ
                    ' only in extension. Opening the CSV in Output mode below recreates it on each
                    ' run.
                    f_nam = Data_Dir & "\Output\" & Koj_Kbn_file & Add_kbn_nam(i - 1) & "_積算書.txt"
                    f_nam1 = Data_Dir & "\Output\" & Koj_Kbn_file & Add_kbn_nam(i - 1) & "_積算書.csv"
            End Select

            ' A missing report (Dir returns an empty string) or a zero-length one is skipped
            ' silently, and no banner is added for it.
            If Len(Dir(f_nam)) <= 0 Then Continue For
            If FileLen(f_nam) <= 0 Then Continue For

            Dim Top_no, Top_nam, Top_kai, Top_bai As Integer
            Dim Kei_no, Kei_nam, Kei_suchi, Kei_com As Integer
            Dim Sub_no, Sub_nam As Integer
            Dim Bui, Kouti, Koumoku, Tekiyou, Tani, Keisuu As Integer
            Dim Comment, Reki_siki, Gyou_kekka, Gyou_sql As Integer
            Dim Syoukei, Hensuu, Baisuu, Kei, Kasikei, Tani_syo As Integer
            Dim Max_col As Integer

            ' -1 marks a header name not found in the grid. Max_col is set from the grid column
            ' count once the search is done.
            Top_no = -1
            Top_nam = -1
            Top_kai = -1
            Top_bai = -1
            Kei_no = -1
            Kei_nam = -1
            Kei_suchi = -1
            Kei_com = -1
            Sub_no = -1
            Sub_nam = -1
            Bui = -1
            Kouti = -1
            Koumoku = -1
            Tekiyou = -1
            Tani = -1
            Keisuu = -1
            Comment = -1
            Reki_siki = -1
            Gyou_kekka = -1
            Gyou_sql = -1
            Syoukei = -1
            Hensuu = -1
            Baisuu = -1
            Kei = -1
            Kasikei = -1
            Tani_syo = -1
            Max_col = 0

            ' Grid rows 0 to 5 each hold the header names for one kind of report line: top header,
            ' fixed variable, sub heading, detail, line and total. The column j where a name
            ' appears becomes that field's CSV column. Val turns the count text into a number, so
            ' non-numeric text gives zero passes.
            For j = 0 To Val(kei_Ret.Text) - 1
                Select Case Trim(DataGridView_kei.Item(j, 0).Value)
                    Case "TopNo"
                        Top_no = j
                    Case "Top名称"
                        Top_nam = j
                    Case "Top階"
                        Top_kai = j
                    Case "Top倍数"
                        Top_bai = j
                End Select
            Next
            For j = 0 To Val(kei_Ret.Text) - 1
                Select Case Trim(DataGridView_kei.Item(j, 1).Value)
                    Case "固定変数名"
                        Kei_no = j
                    Case "固定変数式"
                        Kei_nam = j
                    Case "固定変数値"
                        Kei_suchi = j
                    Case "固定変数ｺﾒﾝﾄ"
                        Kei_com = j
                End Select
            Next
            For j = 0 To Val(kei_Ret.Text) - 1
                Select Case Trim(DataGridView_kei.Item(j, 2).Value)
                    Case "SubNo"
                        Sub_no = j
                    Case "Sub部位"
                        Sub_nam = j
                End Select
            Next
            For j = 0 To Val(kei_Ret.Text) - 1
                Select Case Trim(DataGridView_kei.Item(j, 3).Value)
                    Case "部位"
                        Bui = j
                    Case "工種"
                        Kouti = j
                    Case "項目"
                        Koumoku = j
                    Case "摘要"
                        Tekiyou = j
                    Case "単位"
                        Tani = j
                    Case "係数"
                        Keisuu = j
                End Select
            Next
            For j = 0 To Val(kei_Ret.Text) - 1
                Select Case Trim(DataGridView_kei.Item(j, 4).Value)
                    Case "ｺﾒﾝﾄ"
                        Comment = j
                    Case "拾い式"
                        Reki_siki = j
                    Case "行結果"
                        Gyou_kekka = j
                    Case "行変数"
                        Gyou_sql = j
                End Select
            Next
            For j = 0 To Val(kei_Ret.Text) - 1
                Select Case Trim(DataGridView_kei.Item(j, 5).Value)
                    Case "小計"
                        Syoukei = j
                    Case "変数"
                        Hensuu = j
                    Case "倍数"
                        Baisuu = j
                    Case "計"
                        Kei = j
                    ' 単位 is searched in row 3 and again here in row 5, so the detail unit and the
                    ' total unit can sit in different columns.
                    Case "単位"
                        Tani_syo = j
                End Select
            Next
            ' M_Cell is declared with this upper bound, so each row holds Max_col + 1 slots,
            ' numbered 0 to Max_col.
            Max_col = Val(kei_Ret.Text)
            ' Finally closes file numbers 1 and 11 even if parsing throws, so the next category
            ' can open them again.
            Try
            FileOpen(1, f_nam, OpenMode.Input)
            FileOpen(11, f_nam1, OpenMode.Output)
            ' Top0 turns on at the first top header and stays on. Syouk covers that header line
            ' only. Kei0 covers the fixed-variable block and Sub0 the sub heading. FlgB, FlgC and
            ' FlgD cover the detail, line and total rows, each handed on to the next by a
            ' separator line.
            Dim Top0, Kei0, Sub0, Hyou0, Syouk, FlgB, FlgC As Boolean
            Dim FlgD As Boolean
            Top0 = False
            Syouk = False
            Kei0 = False
            Sub0 = False
            FlgB = False
            FlgC = False
            FlgD = False
            Do Until EOF(1)
                'フィールドデータを1行読む
                w_bufa = LineInput(1)
                Dim Top_no1, Top_kai1, Top_nam1, Top_kai_bai1 As String
                Dim Kei_no1, Kei_kei1, Kei_sihen1, Kei_coment1 As String
                Dim Sub_no1, Sub1 As String
                Dim Bui2, Koumoku2, Tekiyou2, Tani2, Keisuu2 As String
                Dim Comment2, Gyou_kekka2, Reki_siki2, Gyou_sql2 As String
                Dim Syoukei2, Hensuu2, Baisuu2, Kei3, Tanisyou2 As String
                ' A Dim with bounds inside the loop builds a fresh array for every line, and
                ' Kei_cell restarts empty. A row therefore carries only the current line's fields,
                ' and every other column is blank. With Max_col = 20, a row has 21 fields, each
                ' followed by a comma.
                Dim M_Cell(Max_col) As String
                Dim Kei_cell As String
                Kei_cell = ""
                ' A line holding both 名称: and 倍数: is a top header. Every line before the first
                ' such header is ignored.
                If InStr(1, w_bufa, "名称:") > 0 And InStr(1, w_bufa, "倍数:") > 0 Then
                    Top0 = True
                    Syouk = True
                End If
                If Top0 = False Then
                    GoTo Next_K
                End If
                ' InStr results are used directly as conditions, so any match position above zero
                ' counts as True. Each line containing 固定変数 re-enters the fixed-variable block and
                ' cancels any sub processing.
                If InStr(1, w_bufa, "固定変数") Then
                    Syouk = False
                    Kei0 = True
                    Sub0 = False
                    FlgB = False
                    FlgC = False
                    FlgD = False

                End If
                If Kei0 Then
                    ' The full-width-space rule line closes the fixed-variable block and is not
                    ' written out.
                    If InStr(1, w_bufa, "　─────") Then
                        Kei0 = False
                        GoTo Next_K
                    End If
                End If
                ' A sub heading cancels the fixed-variable and row modes, and the same line is
                ' parsed further down as the sub row.
                If InStr(1, w_bufa, "■sub_No.") Then
                    Syouk = False
                    Kei0 = False
                    Sub0 = True
                    FlgB = False
                    FlgC = False
                    FlgD = False
                End If
                If Sub0 Then
                    ' The rule line under a sub heading switches to detail rows (FlgB) and is not
                    ' written out.
                    If InStr(1, w_bufa, "　─────") Then
                        Sub0 = False
                        FlgB = True
                        GoTo Next_K
                    End If
                End If
                If FlgB Then
                    ' The spaced dash line ends the detail rows and starts the line rows (FlgC).
                    If InStr(1, w_bufa, "　─ ─ ─ ─ ─ ─ ─") Then
                        FlgB = False
                        FlgC = True
                        GoTo Next_K
                    End If
                End If
                ' 計＝ is tested in every mode. It ends the line rows and marks this line as the
                ' total row, which is parsed further down.
                If InStr(1, w_bufa, "計＝") Then
                    FlgC = False
                    FlgD = True
                End If

                If Syouk Then
                    Dim Wcc, W1, W2, W3 As String
                    Wcc = "No."
                    W1 = "名称:"
                    W2 = "階:"
                    W3 = "倍数:"

                    Dim Wc, Ws, Ws1, Ws2 As Integer
                    Wc = Len(Wcc)
                    Ws = Len(W1)
                    Ws1 = Len(W2)
                    Ws2 = Len(W3)

                    Dim Wd, Wd1, Wd2, Wd3 As Integer
                    Wd = InStr(1, w_bufa, Wcc) + Wc
                    Wd1 = InStr(1, w_bufa, W1) + Ws
                    Wd2 = InStr(1, w_bufa, W2) + Ws1
                    Wd3 = InStr(1, w_bufa, W3) + Ws2

                    ' Example: "No.1 名称:本館 階:2 倍数:3" gives Wd = 4, Wd1 = 9, Wd2 = 14 and Wd3 = 19.
                    ' Number = Mid(4, 9 - 3 - 4 = 2) = "1", name = Mid(9, 3) = "本館", floor =
                    ' Mid(14, 2) = "2", multiple = "3".
                    Top_no1 = Trim(Mid(w_bufa, Wd, Wd1 - Ws - Wd))
                    If InStr(1, w_bufa, W2) Then
                        Top_kai1 = Trim(Mid(w_bufa, Wd2, Wd3 - Ws2 - Wd2))
                        Top_nam1 = Trim(Mid(w_bufa, Wd1, Wd2 - Ws1 - Wd1))
                        Top_kai_bai1 = Trim(Mid(w_bufa, Wd3))
                    Else
                        Top_kai1 = ""
                        Top_nam1 = Trim(Mid(w_bufa, Wd1, Wd3 - Ws2 - Wd1))
                        Top_kai_bai1 = Trim(Mid(w_bufa, Wd3))
                    End If
                    M_Cell(Top_no) = Top_no1
                    M_Cell(Top_nam) = Top_nam1
                    M_Cell(Top_kai) = Top_kai1
                    M_Cell(Top_bai) = Top_kai_bai1

                    For j = 0 To Max_col
                        Kei_cell = Kei_cell & CsvField(M_Cell(j)) & ","
                    Next j
                    PrintLine(11, Kei_cell)
                    ' Top header rows are the only data rows also added to List_err. Selecting
                    ' each new item keeps it in view.
                    List_err.SelectedIndex = List_err.Items.Add(Kei_cell)
                    Syouk = False
                    GoTo Next_K
                End If

                If Kei0 Then
                    Dim Wcc, W1, W2, W3 As String
                    Wcc = "固定変数:"
                    W1 = "＝"
                    W2 = "＝"
                    W3 = "   "

                    Dim Wc, Ws, Ws1, Ws2 As Integer
                    Wc = Len(Wcc)
                    Ws = Len(W1)
                    Ws1 = Len(W2)
                    Ws2 = Len(W3)

                    Dim Wd, Wd1, Wd2 As Integer
                    Wd = InStr(1, w_bufa, Wcc) + Wc
                    Wd1 = InStr(1, w_bufa, W1) + Ws
                    Dim w_bufb As String
                    ' w_bufb starts just after the first ＝, so Wd2 is a position inside w_bufb,
                    ' not w_bufa. Example: "固定変数:A＝B*2＝10 メモ" gives Wd = 6, Wd1 = 8 and w_bufb =
                    ' "B*2＝10 メモ", so Wd2 = 4 and W3b = "10 メモ".
                    w_bufb = Mid(w_bufa, Wd1)
                    Wd2 = InStr(1, w_bufb, W2)

                    Dim k_char As Integer
                    Dim W1b, W2b, W3b As String
                    Dim Fc1 As Boolean
                    W3b = Trim(Mid(w_bufb, Wd2 + Ws1))
                    Fc1 = False
                    W1b = ""
                    W2b = ""
                    k_char = Len(W3b)
                    ' Splits W3b at its first half-width space. Text before the space goes to W1b,
                    ' and the rest, starting at that space, goes to W2b. With no space, W2b stays
                    ' empty.
                    For j = 1 To k_char
                        If Mid(W3b, j, 1) = " " Then
                            Fc1 = True
                        End If
                        If Fc1 = False Then
                            W1b = W1b + Mid(W3b, j, 1)
                        End If
                        If Fc1 Then
                            W2b = W2b + Mid(W3b, j, 1)
                        End If
                    Next j
                    ' Continuing the example, the name is Mid(w_bufa, 6, 1) = "A" and the
                    ' expression is Mid(w_bufb, 1, 3) = "B*2".
                    Kei_no1 = Trim(Mid(w_bufa, Wd, Wd1 - Ws - Wd))
                    Kei_kei1 = Trim(Mid(w_bufb, 1, Wd2 - Ws1))
                    Kei_coment1 = Trim(W1b)
                    Kei_sihen1 = Trim(W2b)
                    ' Text before the first space ("10") fills the 固定変数値 column, and the remainder
                    ' ("メモ") fills 固定変数ｺﾒﾝﾄ, whatever the local names suggest.
                    M_Cell(Kei_no) = Kei_no1
                    M_Cell(Kei_nam) = Kei_kei1
                    M_Cell(Kei_suchi) = Kei_coment1
                    M_Cell(Kei_com) = Kei_sihen1

                    For j = 0 To Max_col
                        Kei_cell = Kei_cell & CsvField(M_Cell(j)) & ","
                    Next j
                    PrintLine(11, Kei_cell)

                    ' Kei0 stays on, so the lines that follow up to the rule line are each parsed
                    ' as another fixed variable.
                    GoTo Next_K
                End If

                If Sub0 Then
                    Dim Wcc, W1 As String
                    Wcc = "■sub_No."
                    W1 = "部位"
                    Dim Wc, Ws As Integer
                    Wc = Len(Wcc)
                    Ws = Len(W1)

                    Dim Wd, Wd1 As Integer
                    Wd = InStr(1, w_bufa, Wcc) + Wc
                    Wd1 = InStr(1, w_bufa, W1) + Ws

                    ' Example: "■sub_No.3 部位 壁" gives Wd = 9 and Wd1 = 13. The number is Mid(9, 13
                    ' - 2 - 9 = 2) = "3", and the part is Mid(13) = "壁".
                    Sub_no1 = Trim(Mid(w_bufa, Wd, Wd1 - Ws - Wd))
                    Sub1 = Trim(Mid(w_bufa, Wd1))
                    M_Cell(Sub_no) = Sub_no1
                    M_Cell(Sub_nam) = Sub1
                    For j = 0 To Max_col
                        Kei_cell = Kei_cell & CsvField(M_Cell(j)) & ","
                    Next j
                    PrintLine(11, Kei_cell)
                    GoTo Next_K
                End If

                If FlgB Then
                    Dim mojisu, buipos, koutipos, koumokupos, tekiyoPos, tanipos, enpos As Integer
                    Dim sH1 As String
                    ' Detail rows are cut at fixed positions using LenB and MidB. A line whose
                    ' LenB plus one is below 115 cannot reach the last field and is skipped, and
                    ' this also drops blank lines.
                    mojisu = LenB(w_bufa)
                    buipos = 5
                    koutipos = 16
                    koumokupos = 37
                    tekiyoPos = 68
                    tanipos = 109
                    enpos = 115

                    If mojisu + 1 < enpos Then
                        GoTo Next_K
                    End If

                    ' Positions 5-15, 16-36, 37-67, 68-108, 109-114 and 115 to the end fill 部位,
                    ' 工種, 項目, 摘要, 単位 and 係数, in that order. The local variable names are shifted
                    ' one place from the columns they fill.
                    Bui2 = Trim(MidB(w_bufa, buipos, koutipos - buipos))
                    Koumoku2 = Trim(MidB(w_bufa, koutipos, koumokupos - koutipos))
                    Tekiyou2 = Trim(MidB(w_bufa, koumokupos, tekiyoPos - koumokupos))
                    Tani2 = Trim(MidB(w_bufa, tekiyoPos, tanipos - tekiyoPos))
                    Keisuu2 = Trim(MidB(w_bufa, tanipos, enpos - tanipos))
                    ' The length mojisu - enpos + 1 runs the last field through the final position
                    ' of the line.
                    sH1 = Trim(MidB(w_bufa, enpos, mojisu - enpos + 1))

                    M_Cell(Bui) = Bui2
                    M_Cell(Kouti) = Koumoku2
                    M_Cell(Koumoku) = Tekiyou2
                    M_Cell(Tekiyou) = Tani2
                    M_Cell(Tani) = Keisuu2
                    M_Cell(Keisuu) = sH1

                    For j = 0 To Max_col
                        Kei_cell = Kei_cell & CsvField(M_Cell(j)) & ","
                    Next j
                    PrintLine(11, Kei_cell)
                    GoTo Next_K
                End If

                If FlgC Then
                    Dim mojisu, koumokupos, enpos, tanipos, kakindpos, kakikapos, enpos1 As Integer
                    mojisu = LenB(w_bufa)
                    koumokupos = 9
                    tanipos = 36
                    kakindpos = 101
                    kakikapos = 103
                    enpos = 113
                    enpos1 = 115

                    ' Line rows need the same minimum of 115 before they are sliced.
                    If mojisu + 1 < enpos1 Then
                        GoTo Next_K
                    End If
                    ' Positions 9-35, 36-100, 103-112 and 115 to the end give ｺﾒﾝﾄ, 拾い式, 行結果 and
                    ' 行変数. Positions 101-102 and 113-114 fall between fields and are dropped.
                    Comment2 = Trim(MidB(w_bufa, koumokupos, tanipos - koumokupos))
                    Reki_siki2 = Trim(MidB(w_bufa, tanipos, kakindpos - tanipos))
                    Gyou_kekka2 = Trim(MidB(w_bufa, kakikapos, enpos - kakikapos))
                    Gyou_sql2 = Trim(MidB(w_bufa, enpos1, mojisu - enpos1 + 1))
                    M_Cell(Comment) = Comment2
                    M_Cell(Reki_siki) = Reki_siki2
                    M_Cell(Gyou_kekka) = Gyou_kekka2
                    M_Cell(Gyou_sql) = Gyou_sql2

                    For j = 0 To Max_col
                        Kei_cell = Kei_cell & CsvField(M_Cell(j)) & ","
                    Next j
                    PrintLine(11, Kei_cell)
                    ' FlgC stays on, so every long-enough line up to the next 計＝ is written as a
                    ' line row.
                    GoTo Next_K
                End If

                If FlgD Then
                    Dim mojisu, koumokupos, kakikapos, tanipos, kakindpos, enpos As Integer
                    mojisu = LenB(w_bufa)
                    koumokupos = 103
                    kakikapos = 113
                    tanipos = 115
                    kakindpos = 119
                    enpos = 120
                    Dim enpos1, suuti1, suuti2 As Integer
                    enpos1 = 124
                    suuti1 = 126
                    suuti2 = 136

                    ' The length check comes before FlgD is cleared. A too-short line here leaves
                    ' the total pending, and the next long-enough line is parsed as the total
                    ' instead.
                    If mojisu + 1 < enpos Then
                        GoTo Next_K
                    End If
                    ' Positions 103-112, 115-118, 120-123, 126-135 and 136 to the end give 小計, 変数,
                    ' 倍数, 計 and the total's 単位.
                    Syoukei2 = Trim(MidB(w_bufa, koumokupos, kakikapos - koumokupos))
                    Hensuu2 = Trim(MidB(w_bufa, tanipos, kakindpos - tanipos))
                    Baisuu2 = Trim(MidB(w_bufa, enpos, enpos1 - enpos))
                    Kei3 = Trim(MidB(w_bufa, suuti1, suuti2 - suuti1))
                    Tanisyou2 = Trim(MidB(w_bufa, suuti2, mojisu - suuti2 + 1))
                    ' Anything from a ● marker onward is cut off the unit.
                    If InStr(1, Tanisyou2, "●") Then
                        Tanisyou2 = Trim(Mid(Tanisyou2, 1, InStr(1, Tanisyou2, "●") - 1))
                    End If

                    M_Cell(Syoukei) = Syoukei2
                    M_Cell(Hensuu) = Hensuu2
                    M_Cell(Baisuu) = Baisuu2
                    M_Cell(Kei) = Kei3
                    M_Cell(Tani_syo) = Tanisyou2

                    For j = 0 To Max_col
                        Kei_cell = Kei_cell & CsvField(M_Cell(j)) & ","
                    Next j
                    PrintLine(11, Kei_cell)
                    ' Once the total is written, no mode flag remains on. Lines are then dropped
                    ' until the next top header, 固定変数, ■sub_No. or 計＝ line.
                    FlgD = False
                Else
                    ' Any line not claimed by an active mode arrives here and is dropped.
                    GoTo Next_K
                End If
Next_K:
            Loop
            Finally
            FileClose(1)
            FileClose(11)
            End Try
            ' The banner is added once per converted file, after both of its files are closed.
            List_err.SelectedIndex = List_err.Items.Add("　")
            List_err.SelectedIndex = List_err.Items.Add("□□□□□□□□□□□□□□□□□□")
            List_err.SelectedIndex = List_err.Items.Add("□□□ 　　   csv出力　　　　 □□□")
            List_err.SelectedIndex = List_err.Items.Add("□□□ 　　終了しました　　　 □□□")
            List_err.SelectedIndex = List_err.Items.Add("□□□□□□□□□□□□□□□□□□")
            List_err.SelectedIndex = List_err.Items.Add("　")
        Next
    End Sub

    ''' <summary>
    ''' Quotes a value only when it contains a comma, doubling any quotes inside it: a,"b becomes
    ''' "a,""b". A value that has quotes but no comma is written unchanged.
    ''' </summary>
    Private Function CsvField(ByVal s As String) As String
        If InStr(1, s, ",") > 0 Then
            Return """" & Replace(s, """", """""") & """"
        End If
        Return s
    End Function
#End Region
End Class
