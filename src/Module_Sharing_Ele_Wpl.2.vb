''' <summary>
''' Keeps one wall element's settings and two master tables in shared module-level variables, and
''' moves them between memory and text files whose fields are joined by Ele_k. Wpl_Ele_Development
''' splits a combined element file into one temp file per member code. Wpl_Ele_Put writes the
''' current Wpl_ fields to such a temp file, and Wpl_Ele_Get clears the fields and reloads them from
''' one. Katawaku_master_MakeUp and Tekkin_master_MakeUp load or save their parallel arrays from
''' mas_Katawaku.dat and mas_SteelBar.dat under Data_Dir, chosen by the string "Get" or "Put".
''' Because this state is shared, callers edit the Wpl_ fields between Get and Put, and a master Put
''' depends on arrays sized by an earlier Get.
''' </summary>
Module Module_Sharing_Ele_Wpl


    '-- 壁マスター --
    Public master_Wak_n As Integer

    ''' <summary>
    ''' Parallel arrays indexed together: entry i of each array is one row of mas_Katawaku.dat.
    ''' These four hold columns 0 to 3 of the row, and master_Wak_n is the highest valid index, not
    ''' the row count.
    ''' </summary>
    Public master_Wak_bui() As String
    Public master_Wak_ksy() As String
    Public master_Wak_kou() As String
    Public master_Wak_zai() As String

    ''' <summary>
    ''' Columns 4 to 11 of the same row, in the order te1, te2, tan, p1 to p5, which is also the
    ''' order Put writes them back.
    ''' </summary>
    Public master_Wak_te1() As String
    Public master_Wak_te2() As String
    Public master_Wak_tan() As String
    Public master_Wak_p1() As String
    Public master_Wak_p2() As String
    Public master_Wak_p3() As String
    Public master_Wak_p4() As String
    Public master_Wak_p5() As String

    '-- 鉄筋マスター --
    Public master_Bar_n As Integer

    ''' <summary>
    ''' Same layout as the master_Wak_ arrays, but filled from mas_SteelBar.dat by
    ''' Tekkin_master_MakeUp, with master_Bar_n as the highest valid index.
    ''' </summary>
    Public master_Bar_bui() As String
    Public master_Bar_ksy() As String
    Public master_Bar_kou() As String
    Public master_Bar_zai() As String

    Public master_Bar_te1() As String
    Public master_Bar_te2() As String
    Public master_Bar_tan() As String
    Public master_Bar_p1() As String
    Public master_Bar_p2() As String
    Public master_Bar_p3() As String
    Public master_Bar_p4() As String
    Public master_Bar_p5() As String

    '-- 壁要素 --
    Public Wpl_Bfu As String '部材符号
    Public Wpl_Sfu As String '作図符号

    ''' <summary>
    ''' Wpl_Rc_Typ and Wpl_Rc_Pos share one file line ("配筋タイプ"), so Put and Get must keep them in
    ''' that field order.
    ''' </summary>
    Public Wpl_Rc_Typ As String '配筋タイプ
    Public Wpl_Rc_Syu As String '壁種別
    Public Wpl_Rc_Pos As String '位置

    Public Wpl_Rc_atu As String '壁厚

    ''' <summary>
    ''' The six 縦筋 values are written on one line in the order tk0, tk1, t_p, tk10, tk11, t_p10, and
    ''' Get reads them back from fields 2 to 7 in that order. The 横筋 values follow the same pattern.
    ''' </summary>
    Public Wpl_Bar_tk0 As String '縦筋
    Public Wpl_Bar_tk1 As String '複筋　かぶり
    Public Wpl_Bar_t_p As String '複筋　ピッチ
    Public Wpl_Bar_yk0 As String '横筋
    Public Wpl_Bar_yk1 As String '複筋　かぶり
    Public Wpl_Bar_y_p As String '複筋　ピッチ
    Public Wpl_Bar_tk10 As String '縦筋
    Public Wpl_Bar_tk11 As String '複筋　かぶり
    Public Wpl_Bar_t_p10 As String '複筋　ピッチ
    Public Wpl_Bar_yk10 As String '横筋
    Public Wpl_Bar_yk11 As String '複筋　かぶり
    Public Wpl_Bar_y_p10 As String '複筋　ピッチ

    ''' <summary>
    ''' Each of the following pairs is stored as two values after its label on a single line, first
    ''' value then second.
    ''' </summary>
    Public Wpl_Bar_hbk As String '幅止筋
    Public Wpl_Bar_hbp As String '幅止筋 間隔

    Public Wpl_Bar_ktn As String '縦補強筋
    Public Wpl_Bar_ktk As String '縦補強筋

    Public Wpl_Bar_kyn As String '横補強筋
    Public Wpl_Bar_kyk As String '横補強筋

    Public Wpl_Bar_knn As String '斜補強筋
    Public Wpl_Bar_knk As String '斜補強筋

    Public Wpl_Bar_kai As String '斜補強筋か所数

    ''' <summary>
    ''' Both are written after the label "材料", Zcon first.
    ''' </summary>
    Public Wpl_Zcon As String
    Public Wpl_Zwak As String

    Public Wpl_Ele_Lst_path As String = "Wpl_Ele_Lst.dat"


    ''' <summary>
    ''' Resets every element field except Wpl_Bfu to empty. Wpl_Ele_Get calls it first, so any item
    ''' missing from a temp file comes back as "" and does not keep the previous member's value.
    ''' </summary>
    Sub Wpl_Ele_Clr()
        Wpl_Sfu = "" '作図符号

        Wpl_Rc_Typ = "" '配筋タイプ
        Wpl_Rc_Syu = "" '壁種別
        Wpl_Rc_Pos = "" '位置 

        Wpl_Rc_atu = "" '壁厚 

        Wpl_Bar_tk0 = "" '縦筋
        Wpl_Bar_tk1 = "" '複筋　かぶり
        Wpl_Bar_t_p = "" '複筋　ピッチ
        Wpl_Bar_yk0 = "" '横筋　
        Wpl_Bar_yk1 = "" '複筋　かぶり
        Wpl_Bar_y_p = "" '複筋　ピッチ
        Wpl_Bar_tk10 = "" '縦筋
        Wpl_Bar_tk11 = "" '複筋　かぶり
        Wpl_Bar_t_p10 = "" '複筋　ピッチ
        Wpl_Bar_yk10 = "" '横筋　
        Wpl_Bar_yk11 = "" '複筋　かぶり
        Wpl_Bar_y_p10 = "" '複筋　ピッチ

        Wpl_Bar_hbk = "" '幅止筋
        Wpl_Bar_hbp = "" '幅止筋 間隔

        Wpl_Bar_ktn = "" '縦補強筋
        Wpl_Bar_ktk = "" '縦補強筋

        Wpl_Bar_kyn = "" '横補強筋
        Wpl_Bar_kyk = "" '横補強筋

        Wpl_Bar_knn = "" '斜補強筋
        Wpl_Bar_knk = "" '斜補強筋

        Wpl_Bar_kai = "" '斜補強筋か所数

        Wpl_Zcon = ""
        Wpl_Zwak = ""
    End Sub
    ''' <summary>
    ''' Splits one combined file into a temp file per member. Each line containing 部材符号 opens a new
    ''' output file named from the text before the first Ele_k. Later lines with that same leading
    ''' name are copied into it, and lines for other names are dropped. This is the inverse of Put's
    ''' header line, so a file built from several Put outputs splits back into the same per-member
    ''' files.
    ''' </summary>
    Sub Wpl_Ele_Development(In_path As String)

        Dim buf As String
        Dim Ffn As String

        ' An empty Ffn means no member header has been seen yet. Lines before the first header
        ' never match a non-blank gname, so they are skipped.
        Ffn = ""

        Dim gfname As String
        Dim gname As String

        If Len(Dir(In_path)) > 0 Then
            If FileLen(In_path) > 0 Then
                ' File number 1 is for input and 201 for the current member's output. Other code
                ' must not hold these numbers while this runs.
                FileOpen(1, In_path, OpenMode.Input)
                Try
                Do Until EOF(1)
                    buf = LineInput(1)
                    '------------------------------
                    If InStr(1, buf, Ele_k) <> 0 Then
                        gname = ""
                        '値の取得
                        gname = Mid(buf, 1, InStr(1, buf, Ele_k) - 1)
                        If Len(Trim(gname)) > 0 Then
                            ' The label is searched anywhere in the line, so any line containing
                            ' 部材符号 starts a new member file.
                            If InStr(1, buf, "部材符号") <> 0 Then
                                'ブレイク
                                If Ffn.Length > 0 Then
                                    FileClose(201)
                                End If
                                '新規
                                Ffn = gname
                                ' Uses the same Data_Dir\Temp\Wpl_Ele_ plus Set_Ident_Code plus
                                ' .tmp pattern as Put and Get. If these three disagree, Get will
                                ' not find the split files.
                                gfname = Data_Dir & "\Temp" + "\" + "Wpl_Ele_" + Set_Ident_Code(Ffn) & ".tmp"
                                ' OpenMode.Output truncates, so a member code that appears twice
                                ' keeps only the lines after its last header.
                                FileOpen(201, gfname, OpenMode.Output)
                                PrintLine(201, buf)
                            Else
                                '一致
                                If gname = Ffn Then
                                    PrintLine(201, buf)
                                End If
                            End If
                        End If
                    End If
                Loop
                Finally
                ' Closes both handles whether the loop finishes or throws.
                FileClose(201)
                FileClose(1)
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes the current Wpl_ fields to the temp file for In_fug. The file name comes from In_fug,
    ''' but every line starts with Trim(Wpl_Bfu) followed by Ele_k. A blank In_fug writes nothing.
    ''' File number 11 is used and closed before returning.
    ''' </summary>
    Sub Wpl_Ele_Put(In_fug As String)
        Dim key As String
        Dim buf As String
        Dim fname As String
        If Len(Trim(In_fug)) <= 0 Then Exit Sub

        ' Every line begins with this prefix. Wpl_Ele_Development relies on it to group lines by
        ' member code.
        key = Trim(Wpl_Bfu) + Ele_k

        buf = ""

        fname = Data_Dir & "\Temp" + "\" + "Wpl_Ele_" + Set_Ident_Code(In_fug) & ".tmp"
        FileOpen(11, fname, OpenMode.Output)

        ' The header line carries no value. Its 部材符号 text is what Wpl_Ele_Development looks for to
        ' start a new member file.
        buf = key & "部材符号"
        PrintLine(11, buf)
        buf = key & "作図符号" & Ele_k & Wpl_Sfu
        PrintLine(11, buf)

        ' Typ goes before Pos. Get reads them back as fields 2 and 3.
        buf = key & "配筋タイプ" & Ele_k & Wpl_Rc_Typ & Ele_k & Wpl_Rc_Pos
        PrintLine(11, buf)

        buf = key & "壁種別" & Ele_k & Wpl_Rc_Syu
        PrintLine(11, buf)


        buf = key & "壁厚" & Ele_k & Wpl_Rc_atu
        PrintLine(11, buf)

        ' Each line is laid out as member code, label, then values, with Ele_k between them. Get
        ' expects the label at field 1 and values from field 2 on.
        buf = key & "縦筋" & Ele_k & Wpl_Bar_tk0 & Ele_k & Wpl_Bar_tk1 & Ele_k & Wpl_Bar_t_p _
                & Ele_k & Wpl_Bar_tk10 & Ele_k & Wpl_Bar_tk11 & Ele_k & Wpl_Bar_t_p10
        PrintLine(11, buf)
        buf = key & "横筋" & Ele_k & Wpl_Bar_yk0 & Ele_k & Wpl_Bar_yk1 & Ele_k & Wpl_Bar_y_p _
                & Ele_k & Wpl_Bar_yk10 & Ele_k & Wpl_Bar_yk11 & Ele_k & Wpl_Bar_y_p10
        PrintLine(11, buf)

        buf = key & "幅止筋" & Ele_k & Wpl_Bar_hbk & Ele_k & Wpl_Bar_hbp
        PrintLine(11, buf)

        buf = key & "縦補強" & Ele_k & Wpl_Bar_ktn & Ele_k & Wpl_Bar_ktk
        PrintLine(11, buf)
        buf = key & "横補強" & Ele_k & Wpl_Bar_kyn & Ele_k & Wpl_Bar_kyk
        PrintLine(11, buf)
        buf = key & "斜補強" & Ele_k & Wpl_Bar_knn & Ele_k & Wpl_Bar_knk
        PrintLine(11, buf)
        buf = key & "斜補強か所" & Ele_k & Wpl_Bar_kai
        PrintLine(11, buf)

        buf = key & "材料" & Ele_k & Wpl_Zcon & Ele_k & Wpl_Zwak
        PrintLine(11, buf)

        FileClose(11)
    End Sub
    ''' <summary>
    ''' Loads one member's fields from its temp file. Fields are cleared first, so a blank code, a
    ''' missing file or an empty file all return with every field empty. Wpl_Bfu is set only when a
    ''' file is found.
    ''' </summary>
    Sub Wpl_Ele_Get(In_Bfu As String)
        Dim buf As String
        Dim gfname As String
        Dim gname As String

        Wpl_Ele_Clr()

        If Len(Trim(In_Bfu)) <= 0 Then Exit Sub
        '------------------------------
        gfname = Data_Dir & "\Temp" + "\" + "Wpl_Ele_" + Set_Ident_Code(In_Bfu) & ".tmp"
        If Len(Dir(gfname)) <= 0 Then Exit Sub
        If FileLen(gfname) <= 0 Then Exit Sub
        '------------------------------
        Dim B_MAX As Int16
        FileOpen(11, gfname, OpenMode.Input)

        ' Each line is split into buff(0) to buff(10). The deepest read is buff(7), for the
        ' six-value 縦筋 and 横筋 lines.
        B_MAX = 10
        Dim buff() As Object
        ReDim buff(B_MAX)

        buf = ""
        gname = ""

        Wpl_Bfu = In_Bfu

        Do Until EOF(11)
            '------------------------------
            buf = LineInput(11)
            ' The array is recreated for every line so that fields left over from a longer
            ' previous line are not read as values of a shorter one.
            ReDim buff(B_MAX)
            Line_Analysis_IO(buf, buff, B_MAX)

            ' Field 1 is the item label written by Put. The header line's label 部材符号 falls into
            ' Case Else, as do unknown labels, which are ignored.
            gname = CStr(buff(1))
            Select Case gname
                Case "作図符号"         '立面符号　用
                    Wpl_Sfu = CStr(buff(2))

                Case "配筋タイプ"      '配筋タイプ・位置
                    Wpl_Rc_Typ = CStr(buff(2))
                    Wpl_Rc_Pos = CStr(buff(3))

                Case "壁種別"           '壁種別
                    Wpl_Rc_Syu = CStr(buff(2))

                Case "壁厚"         '壁厚
                    Wpl_Rc_atu = CStr(buff(2))

                Case "縦筋"         '縦筋
                    Wpl_Bar_tk0 = CStr(buff(2))
                    Wpl_Bar_tk1 = CStr(buff(3))
                    Wpl_Bar_t_p = CStr(buff(4))
                    Wpl_Bar_tk10 = CStr(buff(5))
                    Wpl_Bar_tk11 = CStr(buff(6))
                    Wpl_Bar_t_p10 = CStr(buff(7))

                Case "横筋"         '横筋
                    Wpl_Bar_yk0 = CStr(buff(2))
                    Wpl_Bar_yk1 = CStr(buff(3))
                    Wpl_Bar_y_p = CStr(buff(4))
                    Wpl_Bar_yk10 = CStr(buff(5))
                    Wpl_Bar_yk11 = CStr(buff(6))
                    Wpl_Bar_y_p10 = CStr(buff(7))

                Case "幅止筋"        '幅止め筋
                    Wpl_Bar_hbk = CStr(buff(2))
                    Wpl_Bar_hbp = CStr(buff(3))

                Case "縦補強"         '縦補強筋
                    Wpl_Bar_ktn = CStr(buff(2))
                    Wpl_Bar_ktk = CStr(buff(3))

                Case "横補強"         '横補強筋
                    Wpl_Bar_kyn = CStr(buff(2))
                    Wpl_Bar_kyk = CStr(buff(3))

                Case "斜補強"         '斜補強筋
                    Wpl_Bar_knn = CStr(buff(2))
                    Wpl_Bar_knk = CStr(buff(3))

                Case "斜補強か所"         '補強筋か所数
                    Wpl_Bar_kai = CStr(buff(2))

                Case "材料"          '材料符号
                    Wpl_Zcon = CStr(buff(2))
                    Wpl_Zwak = CStr(buff(3))

                Case Else
            End Select
            '------------------------------
        Loop
        FileClose(11)
    End Sub
    ''' <summary>
    ''' With "Get", loads mas_Katawaku.dat into the master_Wak_ arrays and leaves in_Count extra
    ''' empty slots for new rows. With "Put", rewrites the file from those arrays. Any other in_pos
    ''' does nothing. File number 55 is used.
    ''' </summary>
    Sub Katawaku_master_MakeUp(ByVal in_Count As Integer, ByVal in_pos As String)
        Dim ggfname As String
        Dim ggname As String
        Dim gbuf As String
        '------------------------------
        ggfname = Data_Dir + "\" + "mas_Katawaku.dat"
        '---------------------------------

        ggname = in_pos
        Select Case ggname
            Case "Get"
                ' With no file, or an empty file, the arrays keep this single empty slot at index
                ' 0 and in_Count is not added.
                master_Wak_n = 0
                ReDim master_Wak_bui(master_Wak_n)

                ReDim master_Wak_ksy(master_Wak_n)

                ReDim master_Wak_kou(master_Wak_n)

                ReDim master_Wak_zai(master_Wak_n)

                ReDim master_Wak_te1(master_Wak_n)

                ReDim master_Wak_te2(master_Wak_n)

                ReDim master_Wak_tan(master_Wak_n)

                ReDim master_Wak_p1(master_Wak_n)
                ReDim master_Wak_p2(master_Wak_n)
                ReDim master_Wak_p3(master_Wak_n)
                ReDim master_Wak_p4(master_Wak_n)
                ReDim master_Wak_p5(master_Wak_n)

                '------------------------------
                If Len(Dir(ggfname)) > 0 Then
                    If FileLen(ggfname) > 0 Then
                        FileOpen(55, ggfname, OpenMode.Input)
                        Dim B_MAX As Int16 = 15
                        Dim buff() As Object
                        ReDim buff(B_MAX)
                        Dim buf As String
                        buf = ""

                        Dim cc As Integer
                        cc = 0

                        ' First pass only counts rows whose first field is non-blank, to size the
                        ' arrays before filling them.
                        Do Until EOF(55)
                            buf = LineInput(55)
                            ReDim buff(B_MAX)
                            Line_Analysis_IO(buf, buff, B_MAX)
                            '------------------------------
                            If Len(Trim(CStr(buff(0)))) > 0 Then
                                master_Wak_n += 1
                            End If
                        Loop

                        ' Example: 3 non-blank rows and in_Count 2 give master_Wak_n = 5, so
                        ' indexes 0 to 5 exist. Rows fill 0 to 2, and 3 to 5 stay empty for new
                        ' entries.
                        master_Wak_n += in_Count

                        ReDim master_Wak_bui(master_Wak_n)

                        ReDim master_Wak_ksy(master_Wak_n)

                        ReDim master_Wak_kou(master_Wak_n)

                        ReDim master_Wak_zai(master_Wak_n)

                        ReDim master_Wak_te1(master_Wak_n)

                        ReDim master_Wak_te2(master_Wak_n)

                        ReDim master_Wak_tan(master_Wak_n)

                        ReDim master_Wak_p1(master_Wak_n)
                        ReDim master_Wak_p2(master_Wak_n)
                        ReDim master_Wak_p3(master_Wak_n)
                        ReDim master_Wak_p4(master_Wak_n)
                        ReDim master_Wak_p5(master_Wak_n)

                        ' Rewinds to the start of the file so the second pass reads the same lines
                        ' again to fill the resized arrays.
                        Seek(55, 1)
                        Do Until EOF(55)
                            buf = LineInput(55)
                            ReDim buff(B_MAX)
                            Line_Analysis_IO(buf, buff, B_MAX)

                            '------------------------------
                            If Len(Trim(CStr(buff(0)))) > 0 Then
                                master_Wak_bui(cc) = CStr(buff(0))

                                master_Wak_ksy(cc) = CStr(buff(1))

                                master_Wak_kou(cc) = CStr(buff(2))

                                master_Wak_zai(cc) = CStr(buff(3))

                                master_Wak_te1(cc) = CStr(buff(4))

                                master_Wak_te2(cc) = CStr(buff(5))

                                master_Wak_tan(cc) = CStr(buff(6))

                                master_Wak_p1(cc) = CStr(buff(7))
                                master_Wak_p2(cc) = CStr(buff(8))
                                master_Wak_p3(cc) = CStr(buff(9))
                                master_Wak_p4(cc) = CStr(buff(10))
                                master_Wak_p5(cc) = CStr(buff(11))

                                cc += 1

                            End If
                        Loop

                        FileClose(55)

                    End If
                End If

            Case "Put"

                ' Output mode truncates the file, so any row skipped below is removed from the
                ' file. The arrays must already span index 0 to master_Wak_n, normally through a
                ' prior "Get".
                FileOpen(55, ggfname, OpenMode.Output)
                Dim S_cnt As Integer
                For S_cnt = 0 To master_Wak_n
                    ' A row is written only when its kou field (column 2) is non-blank. Unfilled
                    ' spare slots are skipped this way, as are loaded rows whose kou is blank.
                    If Len(Trim(master_Wak_kou(S_cnt))) > 0 Then

                        ' Twelve fields are joined with Ele_k and there is no separator after p5,
                        ' matching the column order that Get reads.
                        gbuf = master_Wak_bui(S_cnt) + Ele_k
                        gbuf += master_Wak_ksy(S_cnt) + Ele_k
                        gbuf += master_Wak_kou(S_cnt) + Ele_k
                        gbuf += master_Wak_zai(S_cnt) + Ele_k

                        gbuf += master_Wak_te1(S_cnt) + Ele_k
                        gbuf += master_Wak_te2(S_cnt) + Ele_k
                        gbuf += master_Wak_tan(S_cnt) + Ele_k

                        gbuf += master_Wak_p1(S_cnt) + Ele_k
                        gbuf += master_Wak_p2(S_cnt) + Ele_k

                        gbuf += master_Wak_p3(S_cnt) + Ele_k
                        gbuf += master_Wak_p4(S_cnt) + Ele_k

                        gbuf += master_Wak_p5(S_cnt)
                        PrintLine(55, gbuf)
                    End If
                Next S_cnt

                FileClose(55)

            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Same Get and Put logic as Katawaku_master_MakeUp, applied to mas_SteelBar.dat and the
    ''' master_Bar_ arrays, again on file number 55.
    ''' </summary>
    Sub Tekkin_master_MakeUp(ByVal in_Count As Integer, ByVal in_pos As String)
        Dim ggfname As String
        Dim ggname As String
        Dim gbuf As String
        '------------------------------
        ggfname = Data_Dir + "\" + "mas_SteelBar.dat"
        '---------------------------------

        ggname = in_pos
        Select Case ggname
            Case "Get"
                master_Bar_n = 0

                ReDim master_Bar_bui(master_Bar_n)

                ReDim master_Bar_ksy(master_Bar_n)

                ReDim master_Bar_kou(master_Bar_n)

                ReDim master_Bar_zai(master_Bar_n)

                ReDim master_Bar_te1(master_Bar_n)

                ReDim master_Bar_te2(master_Bar_n)

                ReDim master_Bar_tan(master_Bar_n)

                ReDim master_Bar_p1(master_Bar_n)
                ReDim master_Bar_p2(master_Bar_n)
                ReDim master_Bar_p3(master_Bar_n)
                ReDim master_Bar_p4(master_Bar_n)
                ReDim master_Bar_p5(master_Bar_n)

                '------------------------------
                If Len(Dir(ggfname)) > 0 Then
                    If FileLen(ggfname) > 0 Then
                        FileOpen(55, ggfname, OpenMode.Input)
                        Dim B_MAX As Int16 = 15
                        Dim buff() As Object
                        ReDim buff(B_MAX)
                        Dim buf As String
                        buf = ""

                        Dim cc As Integer
                        cc = 0

                        Do Until EOF(55)
                            buf = LineInput(55)
                            ReDim buff(B_MAX)
                            Line_Analysis_IO(buf, buff, B_MAX)
                            '------------------------------
                            If Len(Trim(CStr(buff(0)))) > 0 Then
                                master_Bar_n += 1
                            End If
                        Loop

                        ' The spare slots come from in_Count only when the file exists and is
                        ' non-empty. Otherwise master_Bar_n stays 0.
                        master_Bar_n += in_Count

                        ReDim master_Bar_bui(master_Bar_n)

                        ReDim master_Bar_ksy(master_Bar_n)

                        ReDim master_Bar_kou(master_Bar_n)

                        ReDim master_Bar_zai(master_Bar_n)

                        ReDim master_Bar_te1(master_Bar_n)

                        ReDim master_Bar_te2(master_Bar_n)

                        ReDim master_Bar_tan(master_Bar_n)

                        ReDim master_Bar_p1(master_Bar_n)
                        ReDim master_Bar_p2(master_Bar_n)
                        ReDim master_Bar_p3(master_Bar_n)
                        ReDim master_Bar_p4(master_Bar_n)
                        ReDim master_Bar_p5(master_Bar_n)

                        ' Rewinds for the second pass, which fills the arrays in file order
                        ' starting at index 0.
                        Seek(55, 1)
                        Do Until EOF(55)
                            buf = LineInput(55)
                            ReDim buff(B_MAX)
                            Line_Analysis_IO(buf, buff, B_MAX)
                            '------------------------------
                            If Len(Trim(CStr(buff(0)))) > 0 Then

                                master_Bar_bui(cc) = CStr(buff(0))

                                master_Bar_ksy(cc) = CStr(buff(1))

                                master_Bar_kou(cc) = CStr(buff(2))

                                master_Bar_zai(cc) = CStr(buff(3))

                                master_Bar_te1(cc) = CStr(buff(4))

                                master_Bar_te2(cc) = CStr(buff(5))

                                master_Bar_tan(cc) = CStr(buff(6))

                                master_Bar_p1(cc) = CStr(buff(7))
                                master_Bar_p2(cc) = CStr(buff(8))
                                master_Bar_p3(cc) = CStr(buff(9))
                                master_Bar_p4(cc) = CStr(buff(10))
                                master_Bar_p5(cc) = CStr(buff(11))
                                cc += 1
                            End If
                        Loop
                        FileClose(55)
                        '------------------------------
                    End If
                End If
            Case "Put"
                ' Rewrites the whole file. Only rows with a non-blank kou field survive, and the
                ' arrays must cover index 0 to master_Bar_n.
                FileOpen(55, ggfname, OpenMode.Output)
                Dim S_cnt As Integer
                For S_cnt = 0 To master_Bar_n
                    If Len(Trim(master_Bar_kou(S_cnt))) > 0 Then

                        gbuf = master_Bar_bui(S_cnt) + Ele_k
                        gbuf += master_Bar_ksy(S_cnt) + Ele_k
                        gbuf += master_Bar_kou(S_cnt) + Ele_k
                        gbuf += master_Bar_zai(S_cnt) + Ele_k

                        gbuf += master_Bar_te1(S_cnt) + Ele_k
                        gbuf += master_Bar_te2(S_cnt) + Ele_k
                        gbuf += master_Bar_tan(S_cnt) + Ele_k

                        gbuf += master_Bar_p1(S_cnt) + Ele_k
                        gbuf += master_Bar_p2(S_cnt) + Ele_k

                        gbuf += master_Bar_p3(S_cnt) + Ele_k
                        gbuf += master_Bar_p4(S_cnt) + Ele_k
                        gbuf += master_Bar_p5(S_cnt)

                        PrintLine(55, gbuf)
                    End If
                Next
                FileClose(55)
            Case Else
        End Select
    End Sub

End Module
