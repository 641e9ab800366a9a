Partial Module Module_Calc_S_Gir
    ''' <summary>
    ''' Fields of the current 区分 block. The 区分番号 line fills no, fug, com, sou1, sou2, bai and kbn,
    ''' and the 梁配置 line fills the rest. Data_Clr blanks them all between blocks.
    ''' </summary>
    Dim no, fug, com, sou1, sou2, bai, Calc, bui, inam, jnam, hou, yok, siki As String
    Dim spn As Double
    Dim kbn As String = ""
    Dim err_string As String = ""
    ''' <summary>
    ''' Holds "kg" when Sels_wei_tan is "kg", and "t" for any other value. It is set once per call,
    ''' before any block is read.
    ''' </summary>
    Dim els_mekki_tan As String

    ''' <summary>
    ''' Joint names: index 0 is the i end, 1 the j end and 2 the centre joint, which is taken
    ''' jnt_nnn_C times. Segment lengths run 0 = i end, 1 = centre, 2 = j end.
    ''' </summary>
    Dim jnt_nam(2) As String                                                    '継手ﾗﾝｸ
    Dim jnt_Jyoken(1) As String                                                 '継手位置の基準
    Dim jnt_nnn_C As Integer                                                    '中央継手の数
    ''' <summary>
    ''' Stored in metres, because the input value is divided by 1000 when read.
    ''' </summary>
    Dim boz_Length(2) As Double                                                 '部材長
    Dim sig_nam(1) As String                                                    '仕口
    Dim sig_schifuna(1) As String                                               '裏ｽﾁﾌﾅ
    Dim crs_Bu(1) As String                                                     '支点部材
    Dim crs_Yo(1) As String                                                     '寄り
    Dim crs_Ro(1) As String                                                     '回転角

    Dim opt_jntn(1) As Integer                                                  '追加継手数
    Dim opt_You_Fu(1) As String                                                 '端部溶接 上ﾌﾗﾝｼﾞ
    Dim opt_You_Fd(1) As String                                                 '端部溶接 下ﾌﾗﾝｼﾞ
    Dim opt_You_w(1) As String                                                  '端部溶接 ｳｪｯﾌﾞ
    Dim opt_sabi_Kom, opt_sabi_Pos As String
    Dim opt_taika_Kom, opt_taika_Pos, opt_taika_Clr, opt_taika_Ten As String
    Dim opt_Mekki_Kom As String
    Dim blt_hosyuu_Flg As Boolean

    Dim Tkei_count As Integer = 0
    ''' <summary>
    ''' Each Tkei_ array holds one block's 手計算 lines, indexed by tkei_idx. Data_Clr recreates every
    ''' array with upper bound Tkei_count.
    ''' </summary>
    Dim Tkei_kbn() As String                                                    '区分
    Dim Tkei_ksy() As String                                                    '記号
    Dim Tkei_kou() As String                                                    '項
    Dim Tkei_syu() As String                                                    '種類
    Dim Tkei_te1() As String                                                    '手計算1
    Dim Tkei_te2() As String                                                    '手計算2
    Dim Tkei_tan() As String                                                    '単位
    Dim Tkei_sik() As String                                                    '式
    Dim Tkei_hen() As String                                                    '変数
    Dim Tkei_kek() As String                                                    '結果
    Dim Tkei_keb() As String                                                    '結果*倍
    Dim Tkei_ket() As String                                                    '桁
    Dim Tkei_kai() As String                                                    '解説

    ''' <summary>
    ''' Reads the beam input file (S個別梁 or S一連梁) and hands each 区分 block whose category
    ''' matches koj_kbn to S_Gir, like Calc_S_Col does for columns. A block whose name starts with
    ''' × is skipped.
    ''' </summary>
    Public Sub Calc_S_Gir(ByVal In_case As String, ByVal koj_kbn As String, ByVal inp_path As String, ByVal err_path As String)
        ' An empty case, a missing input file or a zero-length input file ends the call before
        ' anything is opened. The old error file is deleted before the input is checked.
        If Len(In_case) <= 0 Then Exit Sub
        If Len(Dir(err_path)) > 0 Then Kill(err_path)
        If Len(Dir(inp_path)) <= 0 Then Exit Sub
        If FileLen(inp_path) <= 0 Then Exit Sub
        FileOpen(131, err_path, OpenMode.Output)
        Dim kbn_mei As String = ""
        ' The category label is added only when koj_kbn is not blank.
        If Len(Trim(koj_kbn)) > 0 Then kbn_mei = "≪ " & Trim(FixStr(koj_kbn, 20)) & " ≫"
        ' Only "個別" selects Skobetu_nam(1). Any other case text takes Sichiren_nam(1).
        If In_case = "個別" Then
            err_string = "■■■" & kbn_mei & Skobetu_nam(1) & " ｴﾗｰﾒｯｾｰｼﾞ"
        Else
            err_string = "■■■" & kbn_mei & Sichiren_nam(1) & " ｴﾗｰﾒｯｾｰｼﾞ"
        End If
        PrintLine(111, err_string)
        ' Each message is added to the list and selected, so the newest one is highlighted.
        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)

        If Sels_wei_tan = "kg" Then els_mekki_tan = Sels_wei_tan Else els_mekki_tan = "t"
        ' ﾎﾞﾙﾄ取付部補修 of the S conditions: 拾う takes the touch-up paint of joint and connection
        ' plates.
        blt_hosyuu_Flg = (InStr(1, Sels_blt_flg, "拾う") <> 0)

        FileOpen(1, inp_path, OpenMode.Input)
        Dim i_max As Integer = 40
        Dim wrd(i_max) As Object
        ' Tkei_count becomes the largest number of 手計算 lines in one block.
        Dim cnt As Integer = 0
        Tkei_count = 0
        ' The first pass sizes the Tkei_ arrays. Every 区分番号 line closes a count. For example,
        ' blocks with 2 and then 5 手計算 lines give Tkei_count = 5. Lines before the first 区分番号
        ' count toward the first block.
        While Not EOF(1)
            Dim one_line As String = LineInput(1)
            If InStr(1, one_line, "区分番号") <> 0 Then Tkei_count = Math.Max(Tkei_count, cnt) : cnt = 0
            If InStr(1, one_line, "手計算") <> 0 Then cnt += 1
        End While
        Tkei_count = Math.Max(Tkei_count, cnt)

        ' Seek(1, 1) rewinds to the first byte, so the second pass rereads the same lines without
        ' reopening the file.
        Seek(1, 1)
        Dim koj_kbn_chk As Boolean = True
        Dim in_match As Boolean = False
        Dim tkei_idx As Integer = 0
        ' Data_Clr must follow the counting pass, because it sizes the arrays from Tkei_count.
        Call Data_Clr()
        While Not EOF(1)
            Dim one_line As String = LineInput(1)
            ' wrd is recreated for every line, so fields from a longer earlier line never carry
            ' over.
            ReDim wrd(i_max)
            Line_Analysis_IO(one_line, wrd, i_max)
            If InStr(1, one_line, "区分番号") <> 0 Then
                ' The previous block is calculated before Data_Clr wipes its fields; the last
                ' block is calculated after the loop.
                If in_match Then Call S_Gir(In_case)
                Call Data_Clr()
                in_match = False
                ' koj_kbn_chk stays True until this block's category matches. While it is True,
                ' the empty branch below swallows every detail line, including those of skipped ×
                ' blocks and blank-symbol blocks.
                koj_kbn_chk = True
                ' no is read before the skip checks, so the blank-symbol warning can name the
                ' block.
                no = wrd(2)
                If Mid(Trim(wrd(4)), 1, 1) = "×" Then Continue While
                If Len(Trim(wrd(3))) <= 0 Then
                    err_string = "war: 部材符号が空白です。" & "◆" & no
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Continue While
                End If
                fug = wrd(3) : com = wrd(4) : sou1 = wrd(5) : sou2 = wrd(6) : bai = wrd(7) : kbn = wrd(8)
                tkei_idx = 0
                ' The compare is on trimmed text, and a blank koj_kbn matches a blank kbn. A match
                ' enables detail parsing and marks the block for S_Gir.
                If Trim(koj_kbn) = Trim(kbn) Then koj_kbn_chk = False : in_match = True
            ElseIf koj_kbn_chk Then
            ElseIf wrd(1) = "梁配置" Then
                Calc = wrd(2) : hou = wrd(3) : bui = wrd(4) : yok = wrd(5)
                ' spn is converted from the file's units by dividing by 1000, so 6000 becomes 6.0.
                inam = wrd(7) : spn = Val(wrd(8)) / 1000.0# : jnam = wrd(9) : siki = wrd(10)
            ElseIf wrd(1) = "梁継手" Then
                jnt_nam(0) = wrd(2) : jnt_nam(1) = wrd(3)
                jnt_Jyoken(0) = wrd(6) : jnt_Jyoken(1) = wrd(7)
                ' Val returns 0 for non-numeric text, so a blank centre-joint count becomes 0.
                jnt_nam(2) = wrd(8) : jnt_nnn_C = CInt(Val(wrd(9)))
            ElseIf wrd(1) = "梁部材長" Then
                boz_Length(0) = Val(wrd(2)) / 1000.0#
                boz_Length(1) = Val(wrd(3)) / 1000.0#
                boz_Length(2) = Val(wrd(4)) / 1000.0#
            ElseIf wrd(1) = "梁仕口" Then
                sig_nam(0) = wrd(2) : sig_nam(1) = wrd(3)
                sig_schifuna(0) = wrd(4) : sig_schifuna(1) = wrd(5)
            ElseIf wrd(1) = "支点配置" Then
                crs_Bu(0) = wrd(2) : crs_Yo(0) = wrd(3) : crs_Ro(0) = wrd(4)
                crs_Bu(1) = wrd(5) : crs_Yo(1) = wrd(6) : crs_Ro(1) = wrd(7)
            ElseIf wrd(1) = "オプション" Then
                ' Added joint counts for the i end (index 0) and the j end (index 1). Non-numeric
                ' text reads as 0.
                opt_jntn(0) = CInt(Val(wrd(2))) : opt_jntn(1) = CInt(Val(wrd(3)))
                opt_You_Fu(0) = wrd(4) : opt_You_Fd(0) = wrd(5) : opt_You_w(0) = wrd(6)
                opt_You_Fu(1) = wrd(7) : opt_You_Fd(1) = wrd(8) : opt_You_w(1) = wrd(9)
                opt_sabi_Kom = wrd(10) : opt_sabi_Pos = wrd(11)
                opt_taika_Kom = wrd(12) : opt_taika_Pos = wrd(13) : opt_taika_Clr = wrd(14) : opt_taika_Ten = wrd(15)
                opt_Mekki_Kom = wrd(16)
            ElseIf wrd(1) = "手計算" Then
                ' tkei_idx restarts at 0 for each block. Because Tkei_count is the largest
                ' per-block count, the index stays within the arrays.
                Tkei_kbn(tkei_idx) = wrd(2) : Tkei_ksy(tkei_idx) = wrd(3) : Tkei_kou(tkei_idx) = wrd(4)
                Tkei_syu(tkei_idx) = wrd(5) : Tkei_te1(tkei_idx) = wrd(6) : Tkei_te2(tkei_idx) = wrd(7)
                Tkei_tan(tkei_idx) = wrd(8) : Tkei_sik(tkei_idx) = wrd(9) : Tkei_hen(tkei_idx) = wrd(10)
                Tkei_kek(tkei_idx) = wrd(11) : Tkei_keb(tkei_idx) = wrd(12) : Tkei_ket(tkei_idx) = wrd(13)
                Tkei_kai(tkei_idx) = wrd(14)
                tkei_idx += 1
            End If
        End While
        ' The last matching block has no following 区分番号 line to trigger its calculation, so it
        ' runs here.
        If in_match Then Call S_Gir(In_case)

        ' Both file numbers are released only after the final block is calculated.
        FileClose(1)
        FileClose(131)
    End Sub

    ''' <summary>
    ''' Resets one block's fields. It must run after S_Gir has used them.
    ''' </summary>
    Private Sub Data_Clr()
        ' Every scalar field returns to "" or 0, so a block that omits a line type does not
        ' inherit values from the previous block.
        no = "" : fug = "" : com = "" : sou1 = "" : sou2 = "" : bai = "" : kbn = ""
        Calc = "" : bui = "" : hou = "" : yok = "" : inam = "" : spn = 0.0# : jnam = "" : siki = ""
        For i As Integer = 0 To 2
            jnt_nam(i) = "" : boz_Length(i) = 0.0#
        Next i
        jnt_nnn_C = 0
        For i As Integer = 0 To 1
            jnt_Jyoken(i) = "" : sig_nam(i) = "" : sig_schifuna(i) = ""
            crs_Bu(i) = "" : crs_Yo(i) = "" : crs_Ro(i) = ""
            opt_jntn(i) = 0 : opt_You_Fu(i) = "" : opt_You_Fd(i) = "" : opt_You_w(i) = ""
        Next i
        opt_sabi_Kom = "" : opt_sabi_Pos = ""
        opt_taika_Kom = "" : opt_taika_Pos = "" : opt_taika_Clr = "" : opt_taika_Ten = ""
        opt_Mekki_Kom = ""
        ' ReDim without Preserve creates new arrays with Tkei_count + 1 slots, all Nothing rather
        ' than "". Slots past the block's own 手計算 lines stay Nothing.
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
