' Reads a text input of steel column data block by block and passes each block whose work division
' matches the caller's to S_Col. The input is read three times, rewinding between passes. The
' first two passes find the largest number of panel-zone rows and hand-calculation rows in any one
' block, so the shared arrays are sized once. The third pass fills the module-level fields. Each
' block opens with a line containing 区分番号; at that line the previous block goes to S_Col if it
' matched, then Data_Clr wipes the fields before the new header is read. Messages go to the form's
' error list and are written with PrintLine to file number 111.
Partial Module Module_Calc_S_Col
    ''' <summary>
    ''' Header fields of the current block, filled from the 区分番号 line (no, fug, com, sou1, sou2,
    ''' bai) and the 柱配置 line (Calc, bui, inam); they hold only the current block's values because
    ''' Data_Clr resets them at every 区分番号 line.
    ''' </summary>
    Dim no, fug, com, sou1, sou2, bai, Calc, bui, inam As String
    Dim spn As Double

    Dim jnam As String
    Dim siki As String
    Dim bpl_nam As String                                                       '柱脚ﾗﾝｸ
    Dim bpl_lvl As String                                                       '柱脚ﾚﾍﾞﾙ
    Dim jnt_nam As String                                                       '継手ﾗﾝｸ
    Dim jnt_lvl As String                                                       '継手ﾚﾍﾞﾙ
    ''' <summary>
    ''' Index 0 and 1 hold the two values from the 柱部材長 line; after parsing, index 1 holds their
    ''' difference whenever index 0 is positive.
    ''' </summary>
    Dim boz_Length(1) As Double                                                 '部材長
    Dim sig_nam(1) As String                                                    '鉄骨コード
    Dim sig_schifuna(1) As String                                               '母断面
    Dim crs_Bu(1) As String                                                     '部位
    Dim crs_Lv(1) As String                                                     'レベル
    Dim crs_Ro(1) As String                                                     '芯
    Dim col_Sabi_Kom As String
    Dim col_Sabi_Tek0 As String
    Dim col_Sabi_Tek1 As String
    Dim col_Sabi_Tan As String
    Dim col_Sabi_Pos As String
    Dim col_Taika_Kom As String
    Dim col_Taika_Tek0 As String
    Dim col_Taika_Tek1 As String
    Dim col_Taika_Atu As String
    Dim col_Taika_Tan As String
    Dim col_Taika_Clr As String
    Dim col_Taika_Pos As String
    Dim col_Mekki_Kom As String

    Dim els_mekki_tan As String

    Dim Ndc_nam, Ndc_kom, Ndc_te1, Ndc_te2, Ndc_hhh, Ndc_wei As String
    Dim Ndc_plt, Ndc_plb, Ndc_pld, Ndc_plz, Ndc_eee As String
    Dim Ndc_flg As Boolean
    ''' <summary>
    ''' The initializer runs when the module is first used, so the path takes Data_Dir's value at
    ''' that moment.
    ''' </summary>
    Dim Data_path_Ndc As String = Data_Dir & "\Ste_Ndc_Lst.dat"

    ''' <summary>
    ''' Upper bound for every Pan_ array: the largest count of ﾊﾟﾈﾙｿﾞｰﾝ lines in any single block,
    ''' found in the first counting pass, so each array has Pan_count + 1 slots.
    ''' </summary>
    Dim Pan_count As Integer = 0
    Dim Pan_hou() As String                                                     '鉄骨芯
    Dim Pan_gfu() As String                                                     '芯符号
    Dim Pan_boz() As String                                                     '部材
    Dim Pan_syu() As String                                                     '種類
    Dim Pan_lll() As String                                                     'ﾗﾝｸ
    Dim Pan_lvl() As String                                                     'ﾚﾍﾞﾙ
    Dim Pan_sab() As String                                                     '鉄骨下
    Dim Pan_sap() As String                                                     '鉄骨下ﾌﾟﾚｰﾄ
    Dim Pan_tai() As String                                                     '鉄筋
    Dim Pan_tap() As String                                                     '鉄筋ﾌﾟﾚｰﾄ
    Dim Pan_taa() As String                                                     '鉄筋ｱﾝｶｰ
    Dim Pan_tat() As String                                                     '鉄筋ﾀﾞﾎﾞｼﾙ
    Dim Pan_mek() As String                                                     '免震備考
    Dim Pan_typ() As String                                                     'パネルﾀｲﾌﾟ
    Dim Pan_plt() As String                                                     'ﾌﾟﾚｰﾄ厚
    Dim Pan_psy() As String                                                     'ﾌﾟﾚｰﾄ種類
    Dim Pan_p_x() As String                                                     'ﾌﾟﾗｸﾞ座標+X
    Dim Pan_p_y() As String                                                     'ﾌﾟﾗｸﾞ座標+Y
    Dim Pan_plv() As String                                                     'ﾌﾟﾚｰﾄﾚﾍﾞﾙ
    Dim Pan_off() As String                                                     '+X,-X,+Y,-Y
    ''' <summary>
    ''' Set from Pan_plv divided by 1000 when a panel row's offset is exactly "top"; with several
    ''' such rows in a block the last one wins.
    ''' </summary>
    Dim Top_Pan_lvl As Double                                                   '最上端のﾊﾟﾈﾙﾚﾍﾞﾙ
    ''' <summary>
    ''' Same role as Pan_count for the Tkei_ arrays, counting lines that contain 手計算; the trailing
    ''' numbers on the fields below equal the wrd index each is filled from, plus one.
    ''' </summary>
    Dim Tkei_count As Integer = 0
    Dim Tkei_kbn() As String                                                    '区分            3
    Dim Tkei_ksy() As String                                                    '記号            4
    Dim Tkei_kou() As String                                                    '項              5
    Dim Tkei_syu() As String                                                    '種類            6
    Dim Tkei_te1() As String                                                    '手計算1         7
    Dim Tkei_te2() As String                                                    '手計算2         8
    Dim Tkei_tan() As String                                                    '単位            9
    Dim Tkei_sik() As String                                                    'fck             10
    Dim Tkei_hen() As String                                                    'Φ6.5            11
    Dim Tkei_kek() As String                                                    '個数            12
    Dim Tkei_keb() As String                                                    '間隔            13
    Dim Tkei_ket() As String                                                    '手計算タイプ    14
    Dim Tkei_kai() As String                                                    '階段開口        15

    Dim err_string As String = ""
    ''' <summary>
    ''' Work division from wrd(8) of the current header, compared with the caller's koj_kbn.
    ''' </summary>
    Dim kbn As String = ""

    ''' <summary>
    ''' In_case picks the title source and is passed on to S_Col; 個別 selects Skobetu_nam(0),
    ''' anything else Sichiren_nam(0). koj_kbn is the work division a block must carry to be
    ''' processed. Returns at once when In_case is empty; after deleting any old err_path file, it
    ''' also returns when inp_path is missing or zero length.
    ''' </summary>
    Sub Calc_S_Col(ByVal In_case As String, ByVal koj_kbn As String, ByVal inp_path As String, ByVal err_path As String)
        Dim koj_kbn_chk As Boolean
        If Len(In_case) <= 0 Then Exit Sub
        If Len(Dir(err_path)) > 0 Then Kill(err_path)
        If Len(Dir(inp_path)) <= 0 Then Exit Sub
        If FileLen(inp_path) <= 0 Then Exit Sub
        ' Both file 131 and file 1 are closed in the Finally block, so they are released even if
        ' parsing throws; the early exits above run before either is opened.
        FileOpen(131, err_path, OpenMode.Output)
        Try
        Dim kbn_mei As String = ""
        ' A blank koj_kbn leaves kbn_mei empty, so the title has no division label.
        If Len(Trim(koj_kbn)) > 0 Then kbn_mei = "≪ " & Trim(FixStr(koj_kbn, 20)) & " ≫"
        If In_case = "個別" Then
            err_string = "■■■" & kbn_mei & Skobetu_nam(0) & " ｴﾗｰﾒｯｾｰｼﾞ"
        Else
            err_string = "■■■" & kbn_mei & Sichiren_nam(0) & " ｴﾗｰﾒｯｾｰｼﾞ"
        End If
        PrintLine(111, err_string)
        ' Items.Add returns the new item's index, so assigning it to SelectedIndex selects the
        ' message just added.
        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)


        ' The unit is kg only when the shared weight unit is exactly "kg"; any other value,
        ' including empty, gives "t".
        If Sels_wei_tan = "kg" Then
            els_mekki_tan = Sels_wei_tan
        Else
            els_mekki_tan = "t"
        End If


        FileOpen(1, inp_path, OpenMode.Input)
        Dim i_max As Integer = 40                                               'データの最大入力数
        ' Below, wrd(1) is compared with the row keyword and values are taken from wrd(2) upward,
        ' up to wrd(21) for panel rows, within the 41 slots that i_max = 40 gives.
        Dim wrd(i_max) As Object                                                'データの入力文字列配列

        ' This first ReDim only gives the arrays a defined size; they are resized again once the
        ' rows are counted.
        Pan_count = 0                                                           'ｶｳﾝﾀｰｸﾘｱ
        ReDim Pan_hou(Pan_count)                                                '鉄骨芯
        ReDim Pan_gfu(Pan_count)                                                '芯符号
        ReDim Pan_boz(Pan_count)                                                '部材
        ReDim Pan_syu(Pan_count)                                                '種類
        ReDim Pan_lll(Pan_count)                                                'ﾗﾝｸ
        ReDim Pan_lvl(Pan_count)                                                'ﾚﾍﾞﾙ
        ReDim Pan_sab(Pan_count)                                                '鉄骨下
        ReDim Pan_sap(Pan_count)                                                '鉄骨下ﾌﾟﾚｰﾄ
        ReDim Pan_tai(Pan_count)                                                '鉄筋
        ReDim Pan_tap(Pan_count)                                                '鉄筋ﾌﾟﾚｰﾄ
        ReDim Pan_taa(Pan_count)                                                '鉄筋ｱﾝｶｰ
        ReDim Pan_tat(Pan_count)                                                '鉄筋ﾀﾞﾎﾞｼﾙ
        ReDim Pan_mek(Pan_count)                                                '免震備考
        ReDim Pan_typ(Pan_count)                                                'パネルﾀｲﾌﾟ
        ReDim Pan_plt(Pan_count)                                                'ﾌﾟﾚｰﾄ厚
        ReDim Pan_psy(Pan_count)                                                'ﾌﾟﾚｰﾄ種類
        ReDim Pan_p_x(Pan_count)                                                'ﾌﾟﾗｸﾞ座標+X
        ReDim Pan_p_y(Pan_count)                                                'ﾌﾟﾗｸﾞ座標+Y
        ReDim Pan_plv(Pan_count)                                                'ﾌﾟﾚｰﾄﾚﾍﾞﾙ
        ReDim Pan_off(Pan_count)                                                '+X,-X,+Y,-Y

        Dim cnt As Integer
        ' First pass: count the lines containing ﾊﾟﾈﾙｿﾞｰﾝ in each block and keep the maximum. For
        ' blocks with 2, 5 and 3 such lines, Pan_count ends at 5 and each array gets indices 0 to
        ' 5.
        Seek(1, 1)
        cnt = 0
        While Not EOF(1)
            Dim one_line As String = LineInput(1)
            If InStr(1, one_line, "区分番号") <> 0 Then
                ' A 区分番号 line closes the previous block's count; the Math.Max after the loop
                ' covers the last block, which has no closing header.
                Pan_count = Math.Max(Pan_count, cnt)
                cnt = 0
            End If
            If InStr(1, one_line, "ﾊﾟﾈﾙｿﾞｰﾝ") <> 0 Then cnt += 1
        End While
        Pan_count = Math.Max(Pan_count, cnt)
        ' Pan_count starts at 0 and only grows through Math.Max, so this test always holds.
        If Pan_count >= 0 Then
            ReDim Pan_hou(Pan_count)                                            '鉄骨芯
            ReDim Pan_gfu(Pan_count)                                            '芯符号
            ReDim Pan_boz(Pan_count)                                            '部材
            ReDim Pan_syu(Pan_count)                                            '種類
            ReDim Pan_lll(Pan_count)                                            'ﾗﾝｸ
            ReDim Pan_lvl(Pan_count)                                            'ﾚﾍﾞﾙ
            ReDim Pan_sab(Pan_count)                                            '鉄骨下
            ReDim Pan_sap(Pan_count)                                            '鉄骨下ﾌﾟﾚｰﾄ
            ReDim Pan_tai(Pan_count)                                            '鉄筋
            ReDim Pan_tap(Pan_count)                                            '鉄筋ﾌﾟﾚｰﾄ
            ReDim Pan_taa(Pan_count)                                            '鉄筋ｱﾝｶｰ
            ReDim Pan_tat(Pan_count)                                            '鉄筋ﾀﾞﾎﾞｼﾙ
            ReDim Pan_mek(Pan_count)                                            '免震備考
            ReDim Pan_typ(Pan_count)                                            'パネルﾀｲﾌﾟ
            ReDim Pan_plt(Pan_count)                                            'ﾌﾟﾚｰﾄ厚
            ReDim Pan_psy(Pan_count)                                            'ﾌﾟﾚｰﾄ種類
            ReDim Pan_p_x(Pan_count)                                            'ﾌﾟﾗｸﾞ座標+X
            ReDim Pan_p_y(Pan_count)                                            'ﾌﾟﾗｸﾞ座標+Y
            ReDim Pan_plv(Pan_count)                                            'ﾌﾟﾚｰﾄﾚﾍﾞﾙ
            ReDim Pan_off(Pan_count)                                            '+X,-X,+Y,-Y
        End If

        Tkei_count = 0
        ReDim Tkei_kbn(Tkei_count)
        ReDim Tkei_ksy(Tkei_count)
        ReDim Tkei_kou(Tkei_count)
        ReDim Tkei_syu(Tkei_count)
        ReDim Tkei_te1(Tkei_count)
        ReDim Tkei_te2(Tkei_count)
        ReDim Tkei_tan(Tkei_count)
        ReDim Tkei_sik(Tkei_count)
        ReDim Tkei_hen(Tkei_count)
        ReDim Tkei_kek(Tkei_count)
        ReDim Tkei_keb(Tkei_count)
        ReDim Tkei_ket(Tkei_count)
        ReDim Tkei_kai(Tkei_count)

        ' Second pass, same scheme for lines containing 手計算. Counting uses a plain substring test,
        ' while filling below puts each line into the first matching ElseIf branch. A line counted
        ' here may therefore be stored elsewhere, and the arrays come out at least as large as
        ' needed.
        Seek(1, 1)
        cnt = 0
        While Not EOF(1)
            Dim one_line As String = LineInput(1)
            If InStr(1, one_line, "区分番号") <> 0 Then
                Tkei_count = Math.Max(Tkei_count, cnt)
                cnt = 0
            End If

            If InStr(1, one_line, "手計算") <> 0 Then
                cnt += 1
            End If
        End While
        Tkei_count = Math.Max(Tkei_count, cnt)
        If Tkei_count >= 0 Then
            ReDim Tkei_kbn(Tkei_count)
            ReDim Tkei_ksy(Tkei_count)
            ReDim Tkei_kou(Tkei_count)
            ReDim Tkei_syu(Tkei_count)
            ReDim Tkei_te1(Tkei_count)
            ReDim Tkei_te2(Tkei_count)
            ReDim Tkei_tan(Tkei_count)
            ReDim Tkei_sik(Tkei_count)
            ReDim Tkei_hen(Tkei_count)
            ReDim Tkei_kek(Tkei_count)
            ReDim Tkei_keb(Tkei_count)
            ReDim Tkei_ket(Tkei_count)
            ReDim Tkei_kai(Tkei_count)
        End If
        Dim pan_idx As Integer = 0
        Dim tkei_idx As Integer = 0

        ' Third pass fills the fields. koj_kbn_chk True means the current block is being skipped.
        ' in_match True means its header matched koj_kbn, and the block must go to S_Col when the
        ' next header or end of file is reached.
        Seek(1, 1)
        koj_kbn_chk = False
        Dim in_match As Boolean = False

        While Not EOF(1)
            Dim one_line As String = LineInput(1)
            ' wrd is reallocated for each line so no value carries over from the previous line;
            ' i_max then takes whatever i_s holds after Line_Analysis_IO, which sizes wrd for the
            ' next line.
            ReDim wrd(i_max)
            Dim i_s As Short = CShort(i_max)
            Line_Analysis_IO(one_line, wrd, i_s)
            i_max = i_s

            If InStr(1, one_line, "区分番号") <> 0 Then
                ' Flush before clearing: S_Col must see the previous block's data before Data_Clr
                ' wipes it and the new header overwrites no, fug and the rest.
                If in_match Then Call S_Col(In_case)
                Call Data_Clr()
                in_match = False
                no = wrd(2)
                koj_kbn_chk = False
                If Len(Trim(wrd(4))) > 0 Then
                    ' A fourth field (later stored as com) starting with × skips the block. The
                    ' header is not stored, in_match stays False, and every detail line is ignored
                    ' until the next header.
                    If Mid(wrd(4), 1, 1) = "×" Then
                        koj_kbn_chk = True
                        GoTo gg
                    End If
                End If
                ' A blank member code only logs a warning. koj_kbn_chk stays False, so detail
                ' lines still fill the fields, but in_match stays False, so S_Col is not called
                ' for this block.
                If Len(Trim(wrd(3))) <= 0 Then
                    err_string = "war: 部材符号が空白です。" & "◆" & no
                    PrintLine(111, err_string)
                    pan_idx = 0
                    tkei_idx = 0
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Else
                    fug = wrd(3) : com = wrd(4) : sou1 = wrd(5) : sou2 = wrd(6) : bai = wrd(7) : kbn = wrd(8)
                    pan_idx = 0
                    tkei_idx = 0
                    ' The comparison is trimmed, so " 01" and "01 " match. A mismatch sets
                    ' koj_kbn_chk, so the block's detail lines are skipped and it never reaches
                    ' S_Col.
                    If Trim(koj_kbn) <> Trim(kbn) Then
                        koj_kbn_chk = True                                      '工事区分が一致しない場合
                    Else
                        in_match = True
                    End If
                End If
            ElseIf koj_kbn_chk = False And InStr(1, one_line, "柱配置") <> 0 Then
                Calc = wrd(2)                                                   '計算区分記号
                bui = wrd(3)                                                    '部位
                inam = wrd(5)                                                   '階名称
                ' Divided by 1000, so an input of 4500 gives 4.5.
                spn = Val(wrd(6)) / 1000.0#                                     'スパン
                jnam = wrd(7)                                                   '字上名称
                siki = wrd(8)                                                   '設計基準強度
            ElseIf koj_kbn_chk = False And InStr(1, one_line, "柱脚") <> 0 And wrd(1) = "柱脚" Then
                bpl_nam = wrd(2)
                ' bpl_lvl, jnt_lvl and crs_Lv are strings, so the scaled number is stored as its
                ' text form; for example, 1250 becomes "1.25".
                bpl_lvl = Val(wrd(3)) / 1000.0
            ElseIf koj_kbn_chk = False And InStr(1, one_line, "柱継手") <> 0 And wrd(1) = "柱継手" Then
                jnt_nam = wrd(2)
                jnt_lvl = Val(wrd(3)) / 1000.0
            ElseIf koj_kbn_chk = False And InStr(1, one_line, "柱部材長") <> 0 And wrd(1) = "柱部材長" Then
                boz_Length(0) = Val(wrd(2)) / 1000.0
                boz_Length(1) = Val(wrd(3)) / 1000.0
                ' Index 1 becomes the difference: inputs 500 and 3500 give 0.5 and 3.0. When the
                ' first value is 0 or less, the second is kept as read.
                If boz_Length(0) > 0 Then
                    boz_Length(1) -= boz_Length(0)
                End If
            ElseIf koj_kbn_chk = False And InStr(1, one_line, "柱仕口") <> 0 Then
                sig_nam(0) = wrd(2)
                sig_nam(1) = wrd(3)
                sig_schifuna(0) = wrd(4)
                sig_schifuna(1) = wrd(5)
            ElseIf koj_kbn_chk = False And InStr(1, one_line, "支点配置") <> 0 Then
                crs_Bu(0) = wrd(2)
                crs_Lv(0) = Val(wrd(3)) / 1000.0
                crs_Ro(0) = wrd(4)
                crs_Bu(1) = wrd(5)
                crs_Lv(1) = Val(wrd(6)) / 1000.0
                crs_Ro(1) = wrd(7)
            ElseIf koj_kbn_chk = False And InStr(1, one_line, "オプション") <> 0 Then
                ' Only these six option fields come from the input; col_Sabi_Tek0, col_Sabi_Tek1,
                ' col_Sabi_Tan, col_Taika_Tek0, col_Taika_Tek1, col_Taika_Atu and col_Taika_Tan
                ' are not set anywhere in this parse.
                col_Sabi_Kom = wrd(2)
                col_Sabi_Pos = wrd(3)
                col_Taika_Kom = wrd(4)
                col_Taika_Pos = wrd(5)
                col_Taika_Clr = wrd(6)
                col_Mekki_Kom = wrd(7)
            ElseIf koj_kbn_chk = False And InStr(1, one_line, "ﾊﾟﾈﾙｿﾞｰﾝ") <> 0 Then
                ' pan_idx was reset to 0 at the block header. It stays within 0..Pan_count because
                ' the first pass counted at least this many panel lines in the block.
                Pan_hou(pan_idx) = wrd(2)
                Pan_gfu(pan_idx) = wrd(3)
                Pan_boz(pan_idx) = wrd(4)
                Pan_syu(pan_idx) = wrd(5)
                Pan_lll(pan_idx) = wrd(6)
                Pan_lvl(pan_idx) = wrd(7)
                Pan_sab(pan_idx) = wrd(8)
                Pan_sap(pan_idx) = wrd(9)
                Pan_tai(pan_idx) = wrd(10)
                Pan_tap(pan_idx) = wrd(11)
                Pan_taa(pan_idx) = wrd(12)
                Pan_tat(pan_idx) = wrd(13)
                Pan_mek(pan_idx) = wrd(14)
                Pan_typ(pan_idx) = wrd(15)
                Pan_plt(pan_idx) = wrd(16)
                Pan_psy(pan_idx) = wrd(17)
                Pan_p_x(pan_idx) = wrd(18)
                Pan_p_y(pan_idx) = wrd(19)
                Pan_plv(pan_idx) = wrd(20)
                Pan_off(pan_idx) = wrd(21)
                If Pan_off(pan_idx) = "top" Then
                    Top_Pan_lvl = Val(Pan_plv(pan_idx)) / 1000.0
                End If
                pan_idx += 1
            ElseIf koj_kbn_chk = False And InStr(1, one_line, "手計算") <> 0 Then
                ' tkei_idx follows the same rule as pan_idx, bounded by Tkei_count from the second
                ' pass.
                Tkei_kbn(tkei_idx) = wrd(2)
                Tkei_ksy(tkei_idx) = wrd(3)
                Tkei_kou(tkei_idx) = wrd(4)
                Tkei_syu(tkei_idx) = wrd(5)
                Tkei_te1(tkei_idx) = wrd(6)
                Tkei_te2(tkei_idx) = wrd(7)
                Tkei_tan(tkei_idx) = wrd(8)
                Tkei_sik(tkei_idx) = wrd(9)
                Tkei_hen(tkei_idx) = wrd(10)
                Tkei_kek(tkei_idx) = wrd(11)
                Tkei_keb(tkei_idx) = wrd(12)
                Tkei_ket(tkei_idx) = wrd(13)
                Tkei_kai(tkei_idx) = wrd(14)
                tkei_idx += 1
            End If
' Target of the GoTo from a × header, so such a header line goes straight to reading the next
' line.
gg:
        End While
        ' The last block has no following header, so it is flushed here if it matched.
        If in_match Then Call S_Col(In_case)

        Finally
            FileClose(1)
            FileClose(131)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the per-block state between blocks. ReDim without Preserve builds new arrays filled
    ''' with Nothing, sized by the counting passes, which drops the previous block's panel and
    ''' hand-calculation rows. col_Taika_Tek0, col_Taika_Tek1, col_Taika_Atu, col_Taika_Tan,
    ''' els_mekki_tan and the Ndc_ fields are not touched, so they keep whatever value they had.
    ''' </summary>
    Private Sub Data_Clr()                                                      'データクリア
        no = "" : fug = "" : com = "" : sou1 = "" : sou2 = "" : bai = "" : kbn = ""
        Calc = "" : bui = "" : inam = "" : spn = 0.0#
        jnam = "" : siki = ""
        ' bpl_lvl, jnt_lvl and crs_Lv are strings, so they are cleared to empty text, while spn
        ' and boz_Length are numbers and go to 0.
        bpl_nam = "" : bpl_lvl = ""
        jnt_nam = "" : jnt_lvl = ""
        boz_Length(0) = 0.0#
        boz_Length(1) = 0.0#
        sig_nam(0) = "" : sig_nam(1) = ""
        sig_schifuna(0) = "" : sig_schifuna(1) = ""

        crs_Bu(0) = "" : crs_Lv(0) = "" : crs_Ro(0) = ""
        crs_Bu(1) = "" : crs_Lv(1) = "" : crs_Ro(1) = ""

        col_Sabi_Kom = ""
        col_Sabi_Tek0 = ""
        col_Sabi_Tek1 = ""
        col_Sabi_Tan = ""
        col_Sabi_Pos = ""

        col_Taika_Kom = ""
        col_Taika_Pos = ""
        col_Taika_Clr = ""
        col_Mekki_Kom = ""

        ReDim Pan_hou(Pan_count)                                                '鉄骨芯
        ReDim Pan_gfu(Pan_count)                                                '芯符号
        ReDim Pan_boz(Pan_count)                                                '部材
        ReDim Pan_syu(Pan_count)                                                '種類
        ReDim Pan_lll(Pan_count)                                                'ﾗﾝｸ
        ReDim Pan_lvl(Pan_count)                                                'ﾚﾍﾞﾙ
        ReDim Pan_sab(Pan_count)                                                '鉄骨下
        ReDim Pan_sap(Pan_count)                                                '鉄骨下ﾌﾟﾚｰﾄ
        ReDim Pan_tai(Pan_count)                                                '鉄筋
        ReDim Pan_tap(Pan_count)                                                '鉄筋ﾌﾟﾚｰﾄ
        ReDim Pan_taa(Pan_count)                                                '鉄筋ｱﾝｶｰ
        ReDim Pan_tat(Pan_count)                                                '鉄筋ﾀﾞﾎﾞｼﾙ
        ReDim Pan_mek(Pan_count)                                                '免震備考
        ReDim Pan_typ(Pan_count)                                                'パネルﾀｲﾌﾟ
        ReDim Pan_plt(Pan_count)                                                'ﾌﾟﾚｰﾄ厚
        ReDim Pan_psy(Pan_count)                                                'ﾌﾟﾚｰﾄ種類
        ReDim Pan_p_x(Pan_count)                                                'ﾌﾟﾗｸﾞ座標+X
        ReDim Pan_p_y(Pan_count)                                                'ﾌﾟﾗｸﾞ座標+Y
        ReDim Pan_plv(Pan_count)                                                'ﾌﾟﾚｰﾄﾚﾍﾞﾙ
        ReDim Pan_off(Pan_count)                                                '+X,-X,+Y,-Y

        ' A block with no "top" panel row therefore leaves Top_Pan_lvl at 0.
        Top_Pan_lvl = 0.0#

        ReDim Tkei_kbn(Tkei_count)
        ReDim Tkei_ksy(Tkei_count)
        ReDim Tkei_kou(Tkei_count)
        ReDim Tkei_syu(Tkei_count)
        ReDim Tkei_te1(Tkei_count)
        ReDim Tkei_te2(Tkei_count)
        ReDim Tkei_tan(Tkei_count)
        ReDim Tkei_sik(Tkei_count)
        ReDim Tkei_hen(Tkei_count)
        ReDim Tkei_kek(Tkei_count)
        ReDim Tkei_keb(Tkei_count)
        ReDim Tkei_ket(Tkei_count)
        ReDim Tkei_kai(Tkei_count)

    End Sub

End Module
