''' <summary>
''' Holds one slab element's attributes in module-wide string fields and moves them to and from
''' per-member temporary text files under Data_Dir\Temp, named Slb_Ele_ plus Set_Ident_Code of the
''' member code. Slb_Ele_Development splits a combined data file into those per-member files.
''' Slb_Ele_Get clears the fields and reloads them from one file, and Slb_Ele_Put writes the current
''' fields back as labelled lines. Each line is the member code, Ele_k, a label, then values joined
''' by Ele_k, so the labels and field order in Put and Get must stay in step. The fields are shared
''' state: a caller loads or sets them first, then calls Put.
''' </summary>
Module Module_Sharing_Ele_Slb

    '// スラブ要素リスト
    Public Slb_Ele_Lst_path As String = "Slb_Ele_Lst.dat"     ' スラブ情報ファイル

    '---------------------------------------------------------------------------
    ' [機能]        stb_data_put サブルーチンで使用する変数名
    '---------------------------------------------------------------------------
    Public Slb_Bfu As String
    ''' <summary>
    ''' Slb_Bfu, declared just above, is the member code that prefixes every line Slb_Ele_Put
    ''' writes. Slb_Ele_Clr leaves it alone, and within this module only Slb_Ele_Get assigns it.
    ''' </summary>
    Public Slb_Sfu As String

    ''' <summary>
    ''' Written on the 構造タイプ and 配筋タイプ lines; the two at fields together form the 厚 line, at0 before
    ''' at1.
    ''' </summary>
    Public Slb_Rc_Koz As String
    Public Slb_Rc_Typ As String
    Public Slb_Rc_at0 As String
    Public Slb_Rc_at1 As String

    ''' <summary>
    ''' Each row of three goes onto one bar line (短辺/長辺, 上端/下端) in the declared order. Put's
    ''' concatenation and Get's buf(2) to buf(4) mapping must use the same sequence.
    ''' </summary>
    Public Slb_Bar_tuk0, Slb_Bar_tuk1, Slb_Bar_tup As String
    Public Slb_Bar_tdk0, Slb_Bar_tdk1, Slb_Bar_tdp As String
    Public Slb_Bar_cuk0, Slb_Bar_cuk1, Slb_Bar_cup As String
    Public Slb_Bar_cdk0, Slb_Bar_cdk1, Slb_Bar_cdp As String

    ''' <summary>
    ''' Pairs for the four 材種 lines, read back from buf(2) and buf(3).
    ''' </summary>
    Public Slb_Bar_zxu1, Slb_Bar_zxu2 As String
    Public Slb_Bar_zxd1, Slb_Bar_zxd2 As String
    Public Slb_Bar_zyu1, Slb_Bar_zyu2 As String
    Public Slb_Bar_zyd1, Slb_Bar_zyd2 As String

    ''' <summary>
    ''' Two joint values plus one jtl value for each 継手 line, restored from buf(2) to buf(4).
    ''' </summary>
    Public Slb_Bar_jt_tu0, Slb_Bar_jt_tu1, Slb_Bar_jtl_tu As String
    Public Slb_Bar_jt_td0, Slb_Bar_jt_td1, Slb_Bar_jtl_td As String
    Public Slb_Bar_jt_cu0, Slb_Bar_jt_cu1, Slb_Bar_jtl_cu As String
    Public Slb_Bar_jt_cd0, Slb_Bar_jt_cd1, Slb_Bar_jtl_cd As String

    ''' <summary>
    ''' Five values each for the CS補強 先端 and 基端 lines, which use buf(2) through buf(6).
    ''' </summary>
    Public Slb_Bar_sho_n, Slb_Bar_sho_k, Slb_Bar_sho_z, Slb_Bar_sho_jt, Slb_Bar_sho_jtl As String
    Public Slb_Bar_kho_n, Slb_Bar_kho_k, Slb_Bar_kho_z, Slb_Bar_kho_jt, Slb_Bar_kho_jtl As String

    Public Slb_Zcon As String
    Public Slb_Zwak As String

    '---------------------------------------------------------------------------
    ' [機能]        スラブ要素用 stb_data_clr  データクリア
    ' [引数][in]    なし
    ' [戻値]        なし
    ' [備考]        2017.12.31
    '---------------------------------------------------------------------------
    Public Sub Slb_Ele_Clr()

        ' Slb_Bfu is not reset here, so it keeps the last member code until Slb_Ele_Get or a
        ' caller overwrites it.
        Slb_Sfu = ""

        Slb_Rc_Koz = ""
        Slb_Rc_Typ = ""
        Slb_Rc_at0 = ""
        Slb_Rc_at1 = ""

        Slb_Bar_tuk0 = ""
        Slb_Bar_tuk1 = ""
        Slb_Bar_tup = ""

        Slb_Bar_tdk0 = ""
        Slb_Bar_tdk1 = ""
        Slb_Bar_tdp = ""

        Slb_Bar_cuk0 = ""
        Slb_Bar_cuk1 = ""
        Slb_Bar_cup = ""

        Slb_Bar_cdk0 = ""
        Slb_Bar_cdk1 = ""
        Slb_Bar_cdp = ""

        Slb_Bar_zxu1 = ""
        Slb_Bar_zxu2 = ""
        Slb_Bar_zxd1 = ""
        Slb_Bar_zxd2 = ""
        Slb_Bar_zyu1 = ""
        Slb_Bar_zyu2 = ""
        Slb_Bar_zyd1 = ""
        Slb_Bar_zyd2 = ""

        Slb_Bar_jt_tu0 = ""
        Slb_Bar_jt_tu1 = ""
        Slb_Bar_jtl_tu = ""
        Slb_Bar_jt_td0 = ""
        Slb_Bar_jt_td1 = ""
        Slb_Bar_jtl_td = ""
        Slb_Bar_jt_cu0 = ""
        Slb_Bar_jt_cu1 = ""
        Slb_Bar_jtl_cu = ""
        Slb_Bar_jt_cd0 = ""
        Slb_Bar_jt_cd1 = ""
        Slb_Bar_jtl_cd = ""

        Slb_Bar_sho_n = ""
        Slb_Bar_sho_k = ""
        Slb_Bar_sho_z = ""
        Slb_Bar_sho_jt = ""
        Slb_Bar_sho_jtl = ""
        Slb_Bar_kho_n = ""
        Slb_Bar_kho_k = ""
        Slb_Bar_kho_z = ""
        Slb_Bar_kho_jt = ""
        Slb_Bar_kho_jtl = ""

        Slb_Zcon = ""
        Slb_Zwak = ""

    End Sub

    '---------------------------------------------------------------------------
    ' [機能]        スラブ要素用 選択された要素の capt(14) を保存するファイル群を作成
    ' [引数][in]    In_path     : データファイル保存場所
    ' [戻値]        なし
    ' [備考]        2017.12.31
    '---------------------------------------------------------------------------
    Public Sub Slb_Ele_Development(ByVal In_path As String)

        Dim stn As String
        Dim temp_bfu As String
        Dim idn As String = ""
        Dim new_file_path As String

        ' Dir$ returns an empty string when the path does not exist, and a zero-length file is
        ' skipped as well, so neither case creates any temp file.
        If Len(Dir$(In_path)) > 0 Then
            If FileLen(In_path) > 0 Then
                ' The source is read on file number 1 and each output is written on number 201.
                ' Both numbers are fixed, so neither may already be open elsewhere when this runs.
                FileOpen(1, In_path, OpenMode.Input)
                Try
                While Not EOF(1)                           ' EOF(end of file)
                    stn = LineInput(1)
                    ' InStr returns 0 when Ele_k is absent, so lines without the separator are
                    ' ignored entirely.
                    If InStr(1, stn, Ele_k, vbBinaryCompare) Then
                        temp_bfu = ""
                        ' Takes the text before the first separator as the member code, e.g. "S1"
                        ' from a line that starts with "S1" & Ele_k.
                        temp_bfu = Mid$(stn, 1, InStr(1, stn, Ele_k, vbBinaryCompare) - 1)
                        ' Lines whose code part is blank are dropped, so an empty code never opens
                        ' a file.
                        If Len(Trim(temp_bfu)) > 0 Then
                            ' A line containing 部材符号 starts a new member. The previous output file
                            ' is closed, and a new one is created for this code, beginning with
                            ' this header line.
                            If InStr(1, stn, "部材符号", vbBinaryCompare) Then
                                ' idn is empty only before the first header, so the first header
                                ' has no file to close.
                                If idn.Length > 0 Then
                                    FileClose(201)
                                End If
                                idn = temp_bfu
                                ' Uses the same naming as Slb_Ele_Put and Slb_Ele_Get, so the
                                ' files written here are the ones Get later reads.
                                new_file_path = Data_Dir & "\Temp\Slb_Ele_" & Set_Ident_Code(idn) & ".tmp"
                                FileOpen(201, new_file_path, OpenMode.Output)
                                PrintLine(201, stn)
                            Else
                                ' Other lines are copied only when their code matches the current
                                ' header's code exactly, without trimming. For example, while idn
                                ' is "S1", a line for "S2" that appears before any S2 header is
                                ' discarded.
                                If temp_bfu = idn Then
                                    PrintLine(201, stn)
                                End If
                            End If
                        End If
                    End If
                End While
                Finally
                ' Runs even when reading throws, so both handles are released.
                FileClose(201)
                FileClose(1)
                End Try
            End If
        End If

    End Sub

    '---------------------------------------------------------------------------
    ' [機能]        スラブ要素用 stb_data_put サブルーチン
    ' [引数][in]    In_fug      : 部材符号
    ' [戻値]        なし
    ' [備考]        2017.12.31
    '---------------------------------------------------------------------------
    Public Sub Slb_Ele_Put(ByVal In_fug As String)

        Dim l_fug As String                                         ' 部材符号（文字）
        Dim dst_file_path As String                                 ' 書き込みファイル名（パス付き）
        Dim dst As String                                           ' 編集文字

        ' A blank member code writes nothing and leaves any existing file untouched.
        If Len(Trim$(In_fug)) <= 0 Then Exit Sub

        ' The line prefix comes from Slb_Bfu, while the file name comes from In_fug. Slb_Bfu must
        ' therefore hold the same code, as it does after Slb_Ele_Get, or the file will carry lines
        ' under a different code.
        l_fug = Trim$(Slb_Bfu) & Ele_k

        dst_file_path = Data_Dir & "\Temp\Slb_Ele_" & Set_Ident_Code(In_fug) & ".tmp"
        ' Output mode replaces any existing file, so each call rewrites the whole record.
        FileOpen(11, dst_file_path, OpenMode.Output)

        ' The header line has the label but no trailing separator or value; Slb_Ele_Development
        ' relies on it to start each member's file.
        dst = l_fug & "部材符号"
        PrintLine(11, dst)                                  ' 部材符号

        dst = l_fug & "作図符号" & Ele_k & Slb_Sfu
        PrintLine(11, dst)

        '// 構造タイプ
        dst = l_fug & "構造タイプ" & Ele_k & Slb_Rc_Koz
        PrintLine(11, dst)
        '// 配筋タイプ
        dst = l_fug & "配筋タイプ" & Ele_k & Slb_Rc_Typ
        PrintLine(11, dst)

        ' Empty fields still produce their separators, so each line keeps a fixed number of
        ' positions. For example, the 厚 line always has two value slots.
        dst = l_fug & "厚" & Ele_k & Slb_Rc_at0 & Ele_k & Slb_Rc_at1
        PrintLine(11, dst)

        dst = l_fug & "短辺（上端）" & Ele_k & Slb_Bar_tuk0 & Ele_k & Slb_Bar_tuk1 & Ele_k & Slb_Bar_tup
        PrintLine(11, dst)
        dst = l_fug & "短辺（下端）" & Ele_k & Slb_Bar_tdk0 & Ele_k & Slb_Bar_tdk1 & Ele_k & Slb_Bar_tdp
        PrintLine(11, dst)
        dst = l_fug & "長辺（上端）" & Ele_k & Slb_Bar_cuk0 & Ele_k & Slb_Bar_cuk1 & Ele_k & Slb_Bar_cup
        PrintLine(11, dst)
        dst = l_fug & "長辺（下端）" & Ele_k & Slb_Bar_cdk0 & Ele_k & Slb_Bar_cdk1 & Ele_k & Slb_Bar_cdp
        PrintLine(11, dst)

        dst = l_fug & "短辺材種（上端）" & Ele_k & Slb_Bar_zxu1 & Ele_k & Slb_Bar_zxu2
        PrintLine(11, dst)
        dst = l_fug & "短辺材種（下端）" & Ele_k & Slb_Bar_zxd1 & Ele_k & Slb_Bar_zxd2
        PrintLine(11, dst)
        dst = l_fug & "長辺材種（上端）" & Ele_k & Slb_Bar_zyu1 & Ele_k & Slb_Bar_zyu2
        PrintLine(11, dst)
        dst = l_fug & "長辺材種（下端）" & Ele_k & Slb_Bar_zyd1 & Ele_k & Slb_Bar_zyd2
        PrintLine(11, dst)

        dst = l_fug & "短辺継手（上端）" & Ele_k & Slb_Bar_jt_tu0 & Ele_k & Slb_Bar_jt_tu1 & Ele_k & Slb_Bar_jtl_tu
        PrintLine(11, dst)
        dst = l_fug & "短辺継手（下端）" & Ele_k & Slb_Bar_jt_td0 & Ele_k & Slb_Bar_jt_td1 & Ele_k & Slb_Bar_jtl_td
        PrintLine(11, dst)
        dst = l_fug & "長辺継手（上端）" & Ele_k & Slb_Bar_jt_cu0 & Ele_k & Slb_Bar_jt_cu1 & Ele_k & Slb_Bar_jtl_cu
        PrintLine(11, dst)
        dst = l_fug & "長辺継手（下端）" & Ele_k & Slb_Bar_jt_cd0 & Ele_k & Slb_Bar_jt_cd1 & Ele_k & Slb_Bar_jtl_cd
        PrintLine(11, dst)

        dst = l_fug & "CS補強（先端）" & Ele_k & Slb_Bar_sho_n & Ele_k & Slb_Bar_sho_k _
            & Ele_k & Slb_Bar_sho_z & Ele_k & Slb_Bar_sho_jt & Ele_k & Slb_Bar_sho_jtl
        PrintLine(11, dst)
        dst = l_fug & "CS補強（基端）" & Ele_k & Slb_Bar_kho_n & Ele_k & Slb_Bar_kho_k _
            & Ele_k & Slb_Bar_kho_z & Ele_k & Slb_Bar_kho_jt & Ele_k & Slb_Bar_kho_jtl
        PrintLine(11, dst)

        ' Slb_Ele_Get matches lines by label rather than by position, so the order of lines here
        ' does not matter to it.
        dst = l_fug & "材料" & Ele_k & Slb_Zcon & Ele_k & Slb_Zwak
        PrintLine(11, dst)

        FileClose(11)

    End Sub

    '---------------------------------------------------------------------------
    ' [機能]        スラブ要素用 stb_data_get サブルーチン
    ' [引数][in]    In_Bfu      : 部材種類（ｼﾝﾎﾞﾙ名）
    ' [戻値]        なし
    ' [備考]        2017.12.31
    '---------------------------------------------------------------------------
    Public Sub Slb_Ele_Get(ByVal In_Bfu As String)

        Dim l_fug As String                                         ' 部材符号（文字）
        Dim tmp As String                                           ' 編集文字

        Dim src_file_path As String                                 ' 読込みファイル名（パス付き）
        Dim [iS] As Short
        Dim buf() As Object                                         ' 項目数＋１の要素数
        Dim stn As String                                           ' 行の文字列
        Dim itm_key As String

        ' Clearing first means that a label missing from the file, or an early exit below, leaves
        ' that field empty instead of holding the previous member's value.
        Call Slb_Ele_Clr()

        If Len(Trim$(In_Bfu)) <= 0 Then        ' 検索名無し？
            Exit Sub
        End If

        src_file_path = Data_Dir & "\Temp\Slb_Ele_" & Set_Ident_Code(In_Bfu) & ".tmp"

        ' A missing or empty file returns with all fields cleared and Slb_Bfu unchanged, because
        ' Slb_Bfu is set only after these checks.
        If Len(Dir$(src_file_path)) <= 0 Then      ' ファイル有り？
            Exit Sub
        End If
        If FileLen(src_file_path) <= 0 Then        ' ゼロバイト（空のファイル）？
            Exit Sub
        End If

        ' Uses file number 11, the same number as Slb_Ele_Put, so the two cannot run nested.
        FileOpen(11, src_file_path, OpenMode.Input)               ' ファイルのオープン

        ' buf gets indices 0 to 10, and the widest record needs up to index 6.
        [iS] = 10
        ReDim buf([iS])
        stn = ""
        itm_key = ""
        Slb_Bfu = In_Bfu

        While Not EOF(11)  ' EOF(end of file)
            stn = LineInput(11)
            ' Re-dimensioning for each line discards the previous line's values, so a short line
            ' cannot pass stale fields into higher indexes.
            ReDim buf([iS])
            Line_Analysis_IO(stn, buf, [iS])
            ' Line_Analysis_IO fills buf from the line. buf(1) is taken as the label and buf(2)
            ' onward as its values, in the order Slb_Ele_Put writes them.
            itm_key = buf(1)
            ' Labels not listed here, including the 部材符号 header, fall through and are ignored.
            Select Case itm_key

                Case "作図符号"
                    Slb_Sfu = buf(2)

                Case "構造タイプ"
                    Slb_Rc_Koz = buf(2)
                Case "配筋タイプ"
                    Slb_Rc_Typ = buf(2)

                Case "厚"
                    Slb_Rc_at0 = buf(2)
                    Slb_Rc_at1 = buf(3)

                Case "短辺（上端）"
                    Slb_Bar_tuk0 = buf(2)
                    Slb_Bar_tuk1 = buf(3)
                    Slb_Bar_tup = buf(4)
                Case "短辺（下端）"
                    Slb_Bar_tdk0 = buf(2)
                    Slb_Bar_tdk1 = buf(3)
                    Slb_Bar_tdp = buf(4)
                Case "長辺（上端）"
                    Slb_Bar_cuk0 = buf(2)
                    Slb_Bar_cuk1 = buf(3)
                    Slb_Bar_cup = buf(4)
                Case "長辺（下端）"
                    Slb_Bar_cdk0 = buf(2)
                    Slb_Bar_cdk1 = buf(3)
                    Slb_Bar_cdp = buf(4)

                Case "短辺材種（上端）"
                    Slb_Bar_zxu1 = buf(2)
                    Slb_Bar_zxu2 = buf(3)
                Case "短辺材種（下端）"
                    Slb_Bar_zxd1 = buf(2)
                    Slb_Bar_zxd2 = buf(3)
                Case "長辺材種（上端）"
                    Slb_Bar_zyu1 = buf(2)
                    Slb_Bar_zyu2 = buf(3)
                Case "長辺材種（下端）"
                    Slb_Bar_zyd1 = buf(2)
                    Slb_Bar_zyd2 = buf(3)

                Case "短辺継手（上端）"
                    Slb_Bar_jt_tu0 = buf(2)
                    Slb_Bar_jt_tu1 = buf(3)
                    Slb_Bar_jtl_tu = buf(4)
                Case "短辺継手（下端）"
                    Slb_Bar_jt_td0 = buf(2)
                    Slb_Bar_jt_td1 = buf(3)
                    Slb_Bar_jtl_td = buf(4)
                Case "長辺継手（上端）"
                    Slb_Bar_jt_cu0 = buf(2)
                    Slb_Bar_jt_cu1 = buf(3)
                    Slb_Bar_jtl_cu = buf(4)
                Case "長辺継手（下端）"
                    Slb_Bar_jt_cd0 = buf(2)
                    Slb_Bar_jt_cd1 = buf(3)
                    Slb_Bar_jtl_cd = buf(4)

                Case "CS補強（先端）"
                    Slb_Bar_sho_n = buf(2)
                    Slb_Bar_sho_k = buf(3)
                    Slb_Bar_sho_z = buf(4)
                    Slb_Bar_sho_jt = buf(5)
                    Slb_Bar_sho_jtl = buf(6)
                Case "CS補強（基端）"
                    Slb_Bar_kho_n = buf(2)
                    Slb_Bar_kho_k = buf(3)
                    Slb_Bar_kho_z = buf(4)
                    Slb_Bar_kho_jt = buf(5)
                    Slb_Bar_kho_jtl = buf(6)

                Case "材料"
                    Slb_Zcon = buf(2)
                    Slb_Zwak = buf(3)

            End Select
        End While
        FileClose(11)

    End Sub


End Module
