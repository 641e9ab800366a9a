' Builds a steel tally summary grouped by part (部位). First it sets up row masters in module
' fields: grade names, and the category row names read from each category file. Bolt and その他 rows
' are then derived from the three tally temp files. Calc_S_Conclusion then adds each tally line's
' quantity into one of three 4-D arrays, one per source, indexed by category, grade, part and row.
' Last, it prints every nonzero cell. The three master routines must run in their fixed order
' before summing, because each one sizes or widens the shared arrays the next one fills.
Option Strict Off
Option Explicit On
Module Module_Calc_S_Conclusion

    ''' <summary>
    ''' Grade count. koz_zai_nam has koz_zai_n+1 slots, and the last one is left "" as the catch-all
    ''' grade for tally lines whose 材質 is not in the list.
    ''' </summary>
    Private koz_zai_n As Integer
    Private koz_zai_nam() As String
    ''' <summary>
    ''' Highest row index, used as the last dimension bound of koz_nam and of the three result
    ''' arrays. It only grows, first from the category files and then from the bolt and その他
    ''' candidates.
    ''' </summary>
    Private koz_max As Integer
    ''' <summary>
    ''' koz_nam(category, row) holds a raw master line that is split again with Line_Analysis_IO
    ''' wherever its fields are needed.
    ''' </summary>
    Private koz_nam(,) As String
    ''' <summary>
    ''' Results are indexed (category, grade, part, row). Calc_S_Conclusion adds the 一連 file into
    ''' ich, the 個別 file into kob and the 手拾 file into tke.
    ''' </summary>
    Private koz_ich_kek(,,,) As Double
    Private koz_kob_kek(,,,) As Double
    Private koz_tke_kek(,,,) As Double

    ''' <summary>
    ''' Lines from category index 15 are counted and stored here. The array gets upper bound blt_n,
    ''' so one slot past the last line stays empty.
    ''' </summary>
    Private blt_n As Integer
    Private blt_nam() As String

    ''' <summary>
    ''' Same as above for category index 16, the その他 lines.
    ''' </summary>
    Private els_n As Integer
    Private els_nam() As String

    ''' <summary>
    ''' Names of 工種 whose kind string contains "S".
    ''' </summary>
    Private mas_ksy_n As Integer
    Private mas_ksy() As String

#Region "S集計_master"

    Private Sub Get_s_Bui_Syuukei_master()

        Dim i As Integer = 0
        Dim sWork As String = ""
        Dim wLine As String = ""
        Dim wRec As String = ""

        '***** 部位、工種名称　取得  *****
        mas_ksy_n = 0
        ReDim mas_ksy(mas_ksy_n)
        Dim k As Integer
        ' Counting pass first, then a fill pass. For example, 3 matches leave mas_ksy_n = 2,
        ' giving indices 0..2. No matches leave bound 0 with one empty slot.
        For i = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(i), "S") <> 0 Then
                mas_ksy_n = mas_ksy_n + 1
            End If
        Next i
        If mas_ksy_n > 0 Then
            mas_ksy_n = mas_ksy_n - 1
        End If
        ReDim mas_ksy(mas_ksy_n)
        k = 0
        For i = 0 To mas_Koj_syu_n
            If InStr(1, mas_Koj_syu_kbn(i), "S") <> 0 Then
                mas_ksy(k) = mas_Koj_syu_nam(i)
                k = k + 1
            End If
        Next i

        '***** 品名種類　初期設定 *****
        koz_zai_n = 0
        ReDim koz_zai_nam(koz_zai_n)
        'ボルト・その他
        blt_n = 0
        ReDim blt_nam(blt_n)
        els_n = 0
        ReDim els_nam(els_n)

        '***** 材質種類　取得    *****
        Dim j As Integer
        ' After Get_Steel_Zsyu_Add, entries 0..Steel_Zai_n are copied. With Steel_Zai_n = 4,
        ' koz_zai_n becomes 5; slots 0..4 hold names and slot 5 gets "".
        Get_Steel_Zsyu_Add(wRec)
        koz_zai_n = Steel_Zai_n + 1
        ReDim koz_zai_nam(koz_zai_n)
        For i = 0 To koz_zai_n - 1
            koz_zai_nam(i) = Steel_Zai_nam(i)
        Next i
        koz_zai_nam(koz_zai_n) = ""

        '***** 集計行数　取得    *****
        Dim m As Integer
        j = 0
        m = 0
        koz_max = 0
        '先ず、初期設定行数で設定
        ReDim koz_nam(mas_koz_n, koz_max)
        ReDim koz_ich_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
        ReDim koz_kob_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
        ReDim koz_tke_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
        '次に、行数を集計する
        For i = 0 To mas_koz_n
            ' Only categories with a nonblank name are read, from Data_Dir plus mas_koz_file. A
            ' missing or zero-length file adds nothing.
            If Len(Trim(mas_koz_name(i))) > 0 Then
                '工種ファイル
                sWork = Data_Dir & "\" & mas_koz_file(i)
                j = 0
                'ファイルの存在チェック
                If Len(Dir(sWork, FileAttribute.Normal)) > 0 Then
                    '存在した場合
                    If FileLen(sWork) > 0 Then
                        'ファイルオープン (INPUT モード)
                        FileOpen(1, sWork, OpenMode.Input)
                        'ループ
                        Do Until EOF(1)
                            wLine = LineInput(1)
                            If Len(Trim(wLine)) > 0 Then
                                ' Indexes 15 and 16 only add to the bolt and その他 totals. Every
                                ' other category counts its own lines in j, and koz_max keeps the
                                ' largest count. For example, files of 7 and 12 lines give koz_max
                                ' 12, so rows 0..12 exist.
                                Select Case i
                                    Case 15 'ボルト
                                        blt_n = blt_n + 1
                                    Case 16 'その他
                                        els_n = els_n + 1
                                    Case Else
                                        j = j + 1
                                        koz_max = Math.Max(koz_max, j)
                                End Select
                            End If
                        Loop                        'ファイルクローズ
                        ' File number 1 is closed here so the next category can reuse it.
                        FileClose(1)
                    End If
                End If
            End If
        Next


        '***** 集計配列　初期設定 *****
        ReDim koz_nam(mas_koz_n, koz_max)
        ReDim koz_ich_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
        ReDim koz_kob_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
        ReDim koz_tke_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)

        ' A count of n gives indices 0..n here too, so both arrays keep one spare empty slot.
        ReDim blt_nam(blt_n)
        ReDim els_nam(els_n)

        '***** 品名種類　作成    *****
        m = 0
        k = 0
        ' This pass must skip exactly the same blank lines as the counting pass. Otherwise the
        ' indexes m, k and j could run past the sizes set above.
        For i = 0 To mas_koz_n
            If Len(Trim(mas_koz_name(i))) > 0 Then
                '工種ファイル
                sWork = Data_Dir & "\" & mas_koz_file(i)
                j = 0
                'ファイルの存在チェック
                If Len(Dir(sWork, FileAttribute.Normal)) > 0 Then
                    '存在した場合
                    If FileLen(sWork) > 0 Then
                        'ファイルオープン (INPUT モード)
                        FileOpen(1, sWork, OpenMode.Input)
                        'ループ
                        Do Until EOF(1)
                            wLine = LineInput(1)
                            If Len(Trim(wLine)) > 0 Then
                                Select Case i
                                    Case 15 'ボルト
                                        blt_nam(m) = Trim(wLine)
                                        m = m + 1
                                    Case 16 'その他
                                        els_nam(k) = Trim(wLine)
                                        k = k + 1
                                    Case Else
                                        ' The row index restarts at 0 for each category, and names
                                        ' are stored trimmed.
                                        koz_nam(i, j) = Trim(wLine)
                                        j = j + 1
                                End Select
                            End If
                        Loop                        'ファイルクローズ
                        FileClose(1)
                    End If
                End If
            End If
        Next

    End Sub

#End Region

#Region "ボルト_master"
    Private Sub ReBuild_Bolt_master()

        Dim ITEM_MAX As Short = 20

        Dim arr(ITEM_MAX) As Object
        Dim sWork As String = ""

        Dim blt_mmax As Integer = 0
        ' The three tally files are joined into one work file. ReBuild_Else_master rebuilds the
        ' same file, and output mode truncates it each time.
        Dim sFile As String = Data_Dir & "\Temp\" & "S集計_Else.tmp"
        FileOpen(2, sFile, OpenMode.Output)
        ' Sources that are missing or empty are skipped. sWork holds the path first and is then
        ' reused for each copied line.
        For j As Short = 0 To 2
            sWork = ""
            Select Case j
                Case 0
                    sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & "S一連_集計.tmp"
                Case 1
                    sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & "S個別_集計.tmp"
                Case 2
                    sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(1) & "_手拾_集計.tmp"
            End Select
            'ファイルの存在チェック
            If Len(Dir(sWork, FileAttribute.Normal)) > 0 Then
                '存在した場合
                If FileLen(sWork) > 0 Then
                    'ファイルオープン (INPUT モード)
                    FileOpen(201, sWork, OpenMode.Input)
                    Seek(201, 1)
                    'ループ
                    Do Until EOF(201)
                        sWork = LineInput(201)
                        PrintLine(2, sWork)
                    Loop
                    'ファイルクローズ
                    FileClose(201)
                End If
            End If
        Next j
        FileClose(2)

        ' Two read passes follow: the first counts lines whose field 2 (ﾏｽ) equals "ﾎﾞﾙﾄ", and the
        ' second stores them.
        FileOpen(2, sFile, OpenMode.Input)
        Seek(2, 1)
        '順次読込、ファイル終了まで繰り返し
        Do Until EOF(2)
            sWork = LineInput(2)
            ReDim arr(ITEM_MAX)
            Call Line_Analysis_IO(sWork, arr, ITEM_MAX)
            If arr(2) = "ﾎﾞﾙﾄ" Then
                blt_mmax = blt_mmax + 1
            End If
        Loop

        Dim blt_key((blt_mmax)) As String
        Dim blt_wrk((blt_mmax)) As String

        Dim jj As Integer = 0
        ' Seek to byte 1 rewinds the file, so the second pass sees the same lines in the same
        ' order as the count.
        Seek(2, 1)
        '順次読込、ファイル終了まで繰り返し
        Do Until EOF(2)
            sWork = LineInput(2)
            ReDim arr(ITEM_MAX)
            Call Line_Analysis_IO(sWork, arr, ITEM_MAX)
            If arr(2) = "ﾎﾞﾙﾄ" Then
                blt_key(jj) = sWork
                jj = jj + 1
            End If
        Loop

        Dim koz_cnt As Integer = 0

        Dim mCd As Integer
        Dim mArr() As Object
        Dim mKey As String
        Dim iCd As Integer

        Dim jCd As Integer
        Dim wKey As String
        Dim wbuf As String = ""

        ' The key for each bolt master line is its field 2 joined to field 4. This is compared
        ' with a tally line's 項目 (field 4) joined to 摘要1 (field 6). On a match, the candidate
        ' keeps the master fields but takes the tally's 摘要2 (field 7) as field 5, and field 3 is
        ' left empty.
        For mCd = 0 To blt_n
            If Len(Trim(blt_nam(mCd))) > 0 Then
                ReDim mArr(ITEM_MAX)
                Call Line_Analysis_IO(blt_nam(mCd), mArr, ITEM_MAX)
                mKey = mArr(2) & Ele_k & mArr(4)
                For iCd = 0 To blt_mmax
                    ReDim arr(ITEM_MAX)
                    Call Line_Analysis_IO(blt_key(iCd), arr, ITEM_MAX)
                    wKey = arr(4) & Ele_k & arr(6)
                    If mKey = wKey Then
                        '集計候補名称を作成する
                        wbuf = mArr(0) & Ele_k & mArr(1) & Ele_k & mArr(2) & Ele_k & Ele_k & mArr(4) & Ele_k & arr(7) & Ele_k & mArr(6) & Ele_k &
                        mArr(7) & Ele_k & mArr(8) & Ele_k & mArr(9) & Ele_k & mArr(10) & Ele_k & mArr(11)

                        '新規候補の確認
                        Dim wflag As Boolean = False
                        ' A linear search drops duplicates, so each master line plus 摘要2
                        ' combination is registered once however many tally lines match.
                        For jCd = 0 To UBound(blt_wrk)
                            If blt_wrk(jCd) = wbuf Then
                                '確認　新規候補と合致した場合
                                wflag = True
                                Exit For
                            End If
                        Next
                        'newの場合
                        If wflag = False Then
                            '新規品名候補の登録
                            If koz_cnt > UBound(blt_wrk) Then
                                ReDim Preserve blt_wrk(koz_cnt)
                            End If
                            blt_wrk(koz_cnt) = wbuf
                            koz_cnt = koz_cnt + 1
                        End If
                    End If
                Next iCd
            End If
        Next mCd
        FileClose(2)

        '集計行数の確認
        Dim mVal As Integer = 0
        '外部集計候補数
        For mCd = 0 To UBound(blt_wrk)
            If Len(Trim(blt_wrk(mCd))) > 0 Then
                mVal = mVal + 1
            End If
        Next mCd
        If mVal > koz_max Then
            koz_max = mVal
            ReDim Preserve koz_nam(mas_koz_n, koz_max)
            ReDim Preserve koz_ich_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
            ReDim Preserve koz_kob_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
            ReDim Preserve koz_tke_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
        End If

        '集計行マスタの設定
        For mCd = 0 To mVal - 1
            If Len(Trim(blt_wrk(mCd))) > 0 Then
                koz_nam(mas_koz_n - 1, mCd) = blt_wrk(mCd)
            End If
        Next mCd

    End Sub

#End Region

#Region "その他_master"
    Private Sub ReBuild_Else_master()

        Dim ITEM_MAX As Short = 20

        Dim arr(ITEM_MAX) As Object
        Dim sWork As String = ""

        Dim els_mmax As Integer = 0
        Dim sFile As String = Data_Dir & "\Temp\" & "S集計_Else.tmp"
        ' The same three tally files are rebuilt into the shared work file, as in
        ' ReBuild_Bolt_master.
        FileOpen(2, sFile, OpenMode.Output)
        For j As Short = 0 To 2
            sWork = ""
            Select Case j
                Case 0
                    sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & "S一連_集計.tmp"
                Case 1
                    sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & "S個別_集計.tmp"
                Case 2
                    sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(1) & "_手拾_集計.tmp"
            End Select
            'ファイルの存在チェック
            If Len(Dir(sWork, FileAttribute.Normal)) > 0 Then
                '存在した場合
                If FileLen(sWork) > 0 Then
                    'ファイルオープン (INPUT モード)
                    FileOpen(201, sWork, OpenMode.Input)
                    Seek(201, 1)
                    'ループ
                    Do Until EOF(201)
                        sWork = LineInput(201)
                        PrintLine(2, sWork)
                    Loop
                    'ファイルクローズ
                    FileClose(201)
                End If
            End If
        Next j
        FileClose(2)

        FileOpen(2, sFile, OpenMode.Input)
        ' Only lines whose field 2 equals "その他" are counted and then stored.
        Seek(2, 1)
        '順次読込、ファイル終了まで繰り返し
        Do Until EOF(2)
            sWork = LineInput(2)
            ReDim arr(ITEM_MAX)
            Call Line_Analysis_IO(sWork, arr, ITEM_MAX)
            If arr(2) = "その他" Then
                els_mmax = els_mmax + 1
            End If
        Loop

        Dim els_key(els_mmax) As String
        ' Candidate storage has fixed bound els_mmax*10 with no growth step, so koz_cnt must stay
        ' within it.
        Dim els_wrk(els_mmax * 10) As String

        Dim ii As Integer = 0
        Seek(2, 1)
        '順次読込、ファイル終了まで繰り返し
        Do Until EOF(2)
            sWork = LineInput(2)
            ReDim arr(ITEM_MAX)
            Call Line_Analysis_IO(sWork, arr, ITEM_MAX)
            If arr(2) = "その他" Then
                els_key(ii) = sWork
                ii = ii + 1
            End If
        Loop

        Dim koz_cnt As Integer = 0

        Dim mCd As Integer
        Dim mArr() As Object
        Dim mKey As String
        Dim iCd As Integer

        Dim jCd As Integer
        Dim wKey As String
        Dim wbuf As String = ""

        ' Unlike bolts, the key is the master's field 2 alone, compared with the tally's 項目 (field
        ' 4). The candidate takes both 摘要 fields (6 and 7) from the tally into positions 4 and 5.
        For mCd = 0 To els_n
            If Len(Trim(els_nam(mCd))) > 0 Then
                ReDim mArr(ITEM_MAX)
                Call Line_Analysis_IO(els_nam(mCd), mArr, ITEM_MAX)
                mKey = mArr(2)
                For iCd = 0 To els_mmax
                    ReDim arr(ITEM_MAX)
                    Call Line_Analysis_IO(els_key(iCd), arr, ITEM_MAX)
                    wKey = arr(4)
                    If mKey = wKey Then
                        '集計候補名称を作成する
                        wbuf = mArr(0) & Ele_k & mArr(1) & Ele_k & mArr(2) & Ele_k & Ele_k & arr(6) & Ele_k & arr(7) & Ele_k & mArr(6) & Ele_k &
                        mArr(7) & Ele_k & mArr(8) & Ele_k & mArr(9) & Ele_k & mArr(10) & Ele_k & mArr(11)

                        '新規候補の確認
                        Dim wflag As Boolean = False
                        For jCd = 0 To UBound(els_wrk)
                            If els_wrk(jCd) = wbuf Then
                                '確認　新規候補と合致した場合
                                wflag = True
                                Exit For
                            End If
                        Next
                        'newの場合
                        If wflag = False Then
                            '新規品名候補の登録
                            els_wrk(koz_cnt) = wbuf
                            koz_cnt = koz_cnt + 1
                        End If
                    End If
                Next iCd
            End If
        Next mCd
        FileClose(2)

        '集計行数の確認
        Dim mVal As Integer = 0
        '外部集計候補数
        For mCd = 0 To UBound(els_wrk)
            If Len(Trim(els_wrk(mCd))) > 0 Then
                mVal = mVal + 1
            End If
        Next mCd
        ' The widening rule matches the bolt case, so koz_max ends as the largest of the file
        ' counts and both candidate counts.
        If mVal > koz_max Then
            koz_max = mVal
            ReDim Preserve koz_nam(mas_koz_n, koz_max)
            ReDim Preserve koz_ich_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
            ReDim Preserve koz_kob_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
            ReDim Preserve koz_tke_kek(mas_koz_n, koz_zai_n, mas_sBui_n, koz_max)
        End If

        '集計行マスタの設定
        For mCd = 0 To mVal - 1
            If Len(Trim(els_wrk(mCd))) > 0 Then
                koz_nam(mas_koz_n, mCd) = els_wrk(mCd)
            End If
        Next mCd

    End Sub

#End Region

#Region "S集計"
    ''' <summary>
    ''' Builds the steel 部位集計表 of the current 工事区分 (Koj_Kbn_file): the 一連, 個別 and 手拾
    ''' tally files are summed by part, master row and grade, and each row is printed with its
    ''' total and its weight (quantity × the master's unit weight, column 7) into
    ''' Temp\&lt;Koj_Kbn_file&gt;&lt;Add_kbn_nam(1)&gt;_部位集計表.txt. The tallies must be written
    ''' first (Calc_S_Col, Calc_S_Gir, Calc_Steel_Add). koj_kbn is the caller's 工事区分 index.
    ''' </summary>
    Public Sub Calc_S_Conclusion(ByVal koj_kbn As Integer)
        Dim ITEM_MAX As Short = 20
        Dim arr(ITEM_MAX) As Object
        Dim sWork As String
        ' The master rows first; the bolt and その他 rows are then built from the tallies.
        Call Get_s_Bui_Syuukei_master()
        Call ReBuild_Bolt_master()
        Call ReBuild_Else_master()

        ' j picks both the source file and the target array: 0 is 一連, 1 is 個別 and any other value
        ' is 手拾.
        For j As Integer = 0 To 2
            Select Case j
                Case 0 : sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & "S一連_集計.tmp"
                Case 1 : sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & "S個別_集計.tmp"
                Case Else : sWork = Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(1) & "_手拾_集計.tmp"
            End Select
            ' A missing file is skipped. An empty file simply yields no lines.
            If Len(Dir(sWork, FileAttribute.Normal)) <= 0 Then Continue For
            FileOpen(201, sWork, OpenMode.Input)
            Do Until EOF(201)
                Dim wLine As String = LineInput(201)
                ReDim arr(ITEM_MAX)
                Call Line_Analysis_IO(wLine, arr, ITEM_MAX)
                ' Tally fields: 層|部位|ﾏｽ|記号|項目|材質|摘要1|摘要2|単位|数量|桁|備考.
                Dim b As Integer = -1
                For k As Integer = 0 To mas_sBui_n
                    If Trim(mas_sBui_nam(k, 0)) = Trim(arr(1)) Then b = k : Exit For
                Next k
                ' z defaults to koz_zai_n, the empty catch-all slot, so a line with an unknown 材質
                ' is still summed rather than rejected.
                Dim z As Integer = koz_zai_n
                For k As Integer = 0 To koz_zai_n - 1
                    If koz_zai_nam(k) = Trim(arr(5)) Then z = k : Exit For
                Next k
                ' Master rows are found by 摘要1 (section, PL-t); bolt and その他 rows by 項目 and
                ' both 摘要.
                Dim c As Integer = -1 : Dim r As Integer = -1
                ' Only the first category whose name equals ﾏｽ is searched; Exit For leaves
                ' whether or not a row matched. Categories below mas_koz_n - 1 match on master
                ' field 4 against 摘要1. The last two match fields 2, 4 and 5 against 項目, 摘要1 and
                ' 摘要2, which is the layout the two ReBuild routines give their candidates.
                For i As Integer = 0 To mas_koz_n
                    If mas_koz_name(i) <> Trim(arr(2)) Then Continue For
                    For k As Integer = 0 To koz_max
                        If Len(Trim(koz_nam(i, k))) <= 0 Then Continue For
                        Dim mArr(ITEM_MAX) As Object
                        Call Line_Analysis_IO(koz_nam(i, k), mArr, ITEM_MAX)
                        If i < mas_koz_n - 1 Then
                            If mArr(4) <> Trim(arr(6)) Then Continue For
                        ElseIf mArr(2) <> Trim(arr(4)) Or mArr(4) <> Trim(arr(6)) Or mArr(5) <> Trim(arr(7)) Then
                            Continue For
                        End If
                        c = i : r = k : Exit For
                    Next k
                    Exit For
                Next i
                ' c and r are set together, so checking c also covers r. Rejected lines are
                ' written to file 111, which must already be open, and to the error list, then
                ' skipped.
                If b < 0 Or c < 0 Then
                    Dim msg As String = "war: 鉄骨集計ﾏｽﾀｰに無い項目です。集計しません。 ◆" & wLine
                    PrintLine(111, msg)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(msg)
                    Continue Do
                End If
                ' Val returns 0 when the text has no leading number, so such a line matches but
                ' adds nothing.
                Dim v As Double = Val(Del_Kanma(CStr(arr(9))))
                Select Case j
                    Case 0 : koz_ich_kek(c, z, b, r) += v
                    Case 1 : koz_kob_kek(c, z, b, r) += v
                    Case Else : koz_tke_kek(c, z, b, r) += v
                End Select
            Loop
            FileClose(201)
        Next j

        ' Output: per part, the rows with a quantity, one column per source, the total and, for
        ' sections and plates, the weight.
        Output_Titl = "部位集計表"
        ' The title and counters are set before the first Output_Line call. File 101 stays open
        ' until the end of this routine.
        hiroi_Kbn_nam = Add_kbn_nam(1)
        Line_Count = 0
        Page_Count = 0
        FileOpen(101, Data_Dir & "\Temp\" & Koj_Kbn_file & Add_kbn_nam(1) & "_部位集計表.txt", OpenMode.Output)
        ' The loop order b, c, r, z groups output by part, then category, row and grade. The part
        ' header is printed only at the first nonzero cell, so a part whose cells are all zero
        ' prints nothing.
        For b As Integer = 0 To mas_sBui_n
            Dim first As Boolean = True
            For c As Integer = 0 To mas_koz_n
                For r As Integer = 0 To koz_max
                    For z As Integer = 0 To koz_zai_n
                        Dim gk As Double = koz_ich_kek(c, z, b, r) + koz_kob_kek(c, z, b, r) + koz_tke_kek(c, z, b, r)
                        ' Cells whose sources cancel to exactly 0 are skipped along with empty
                        ' ones.
                        If gk = 0 Then Continue For
                        If first Then
                            Call Output_Line(Dbl_Line)
                            Call Output_Line(" ■" & mas_sBui_nam(b, 0))
                            Call Output_Line(Top_Line)
                            first = False
                        End If
                        Dim mArr(ITEM_MAX) As Object
                        Call Line_Analysis_IO(koz_nam(c, r), mArr, ITEM_MAX)
                        Dim tan As String = CStr(mArr(6))
                        Dim wei As String = ""
                        ' Only categories below mas_koz_n - 1 get a weight: total times
                        ' Get_Kouzai_ton's unit value for category, field 4 and grade. The unit is
                        ' m, or m2 for category mas_koz_n - 2. For example, gk = 12.5 and t =
                        ' 0.0245 print 0.306. The suffix follows Sels_wei_tan, and no conversion
                        ' happens here. Bolt and その他 rows keep master field 6 as their unit and
                        ' show no weight.
                        If c < mas_koz_n - 1 Then
                            Dim t As Double = 0
                            Call Get_Kouzai_ton(mas_koz_name(c), CStr(mArr(4)), koz_zai_nam(z), t)
                            tan = IIf(c = mas_koz_n - 2, "m2", "m")
                            wei = RSet(Format(gk * t, "0.000"), 10) & IIf(Sels_wei_tan = "kg", " kg", " t")
                        End If
                        ' FixStr and RSet pad every field to a fixed width, so columns line up
                        ' across rows.
                        Call Output_Line("  " & FixStr(mArr(2), 14) & FixStr(mArr(4), 22) & FixStr(mArr(5), 12) & "[" & FixStr(koz_zai_nam(z), 8) & "]" &
                                         " 一連" & RSet(Format(koz_ich_kek(c, z, b, r), "0.000"), 10) & " 個別" & RSet(Format(koz_kob_kek(c, z, b, r), "0.000"), 10) &
                                         " 手拾" & RSet(Format(koz_tke_kek(c, z, b, r), "0.000"), 10) & " 計" & RSet(Format(gk, "0.000"), 11) & " " & FixStr(tan, 4) & wei)
                    Next z
                Next r
            Next c
        Next b
        ' The closing double rule is written once after all parts, even when no part had any
        ' lines.
        Call Output_Line(Dbl_Line)
        FileClose(101)
    End Sub
#End Region

End Module
