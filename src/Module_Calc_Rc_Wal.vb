' Reads a line-based input file of reinforced-concrete wall sections, gathers each section's wall,
' column, beam, opening and slit data into module-level fields, and passes each accepted section
' to Rc_Wal for calculation. Calc_Rc_Wal makes two counting passes over the file to size the
' opening and slit arrays to the largest count found in any section. It then loads the formwork
' and rebar masters with "Get" and makes a third pass that fills the fields, calling Rc_Wal
' whenever a new "区分番号" line closes an accepted section. Data_Clr resets the shared fields and
' arrays between sections, and the masters are written back with "Put" once both files are closed.
Partial Module Module_Calc_Rc_Wal

    ''' <summary>
    ''' Scalars for the current section's header and its wall, column and beam lines; Data_Clr
    ''' resets them whenever a new "区分番号" line starts a section.
    ''' </summary>
    Private no, fug, com, sou1, sou2, bai, Calc, hou, inam As String, spn As Double, jnam As String, kai, uch_w, uch_h As Double              '部材符号, 部材符号, 記号, 符号1, 符号2, 倍率, 記号, 方向, 躯体名, 設置ピッチ, 躯体名, 開口, 壁上内法長さ, 壁上内法長さ
    Private i_z, j_z As Double              '左右端の込み
    Private cfuL, cyoL, ctL, cfuR, cyoR, ctR As String              '符号, 寄り, 躯体名
    Private croL, cwL, croR, cwR As Double              '付加長さ', 幅
    Private gfuU, gtU, gfuD, gtD, gmas As String              '符号, 躯体名
    Private glvU, gdU, glvD, gmah As Double              'レベル, 下り, 増内法長さ
    Private wlL, wlR, wlU, wlD As Double              '左壁内法長さ, 右壁内法長さ, 上壁内法長さ, 下壁内法長さ
    Private ho_tn, ho_yn As Double              '本数, 間隔
    Private ho_tk, ho_yk, ho_futa As String              '径, 調整, 有無
    Private ew_rensou, kaikou_tate, kaikou_wak_yoko, kaikou_wak_tate As String

    ''' <summary>
    ''' Holds the header or warning text most recently written to file 111 and added to the error
    ''' list box.
    ''' </summary>
    Private err_string As String = ""
    ''' <summary>
    ''' Division code read from c(8) of the section header; the section is calculated only when it
    ''' equals the trimmed koj_kbn.
    ''' </summary>
    Private kbn As String = ""

    ''' <summary>
    ''' Opening data is kept in parallel arrays, one slot per "開口配置" line of the current section in
    ''' file order, all redimensioned with upper bound Kai_count.
    ''' </summary>
    Private Kai_fug() As String
    Private Kai_count As Integer = 0
    Private Kai_typ() As String
    Private Kai_LR() As String
    Private Kai_UD() As String
    Private Kai_w0() As Double
    Private Kai_h0() As Double
    Private Kai_kh() As Double
    Private Kai_dw() As Double
    Private Kai_dw2() As Double
    Private Kai_ww() As Double
    Private Kai_wh() As Double
    Private Kai_hkt() As String
    Private Kai_hky() As String
    Private Kai_hkn() As String
    Private Kai_ko_yoko() As String
    Private Kai_ko_tate() As String

    ''' <summary>
    ''' Slit data uses the same parallel-array scheme, with one slot per stored "スリット配置" line and
    ''' upper bound Srt_count.
    ''' </summary>
    Private Srt_count As Integer = 0
    Private Srt_fu() As String
    Private Srt_pos() As String
    Private Srt_LR() As String
    Private Srt_LL() As String
    Private Srt_ww() As String
    Private Srt_sk() As String
    Private Srt_sp() As Double
    Private Srt_sl() As Double
    Private Srt_sn() As String
    Private Srt_hn() As Double
    Private Srt_hk() As String
    Private Srt_sa() As String

    'メイン処理
    Public Sub Calc_Rc_Wal(ByVal In_case As String, ByVal koj_kbn As String, _
                            ByVal inp_path As String, ByVal err_path As String)
        '   引数　In_case   ：　個別又は一連

        If Len(In_case) <= 0 Then
            ' An empty In_case ends the routine before any file is touched.
            Exit Sub
        End If

        ' The old error file is deleted before the input is checked, so an early exit below leaves
        ' no messages from an earlier run.
        If Len(Dir(err_path, FileAttribute.Normal)) > 0 Then
            Kill(err_path)
        End If

        ' A missing input file or a zero-length one ends the routine before any file is opened.
        If Len(Dir(inp_path, FileAttribute.Normal)) <= 0 Then
            Exit Sub

        Else
            '入力データなし・・・ファイルは存在しますが、データがありません・・・
            If FileLen(inp_path) <= 0 Then
                Exit Sub
            End If
        End If

        'エラーデータファイルの作成
        FileOpen(131, err_path, OpenMode.Output)

        Dim bui_mei As String = ""
        If Len(Trim(koj_kbn)) > 0 Then
            ' koj_kbn is cut by FixStr to 20, trimmed and wrapped in ≪ ≫; when koj_kbn is blank,
            ' bui_mei stays empty in the header.
            bui_mei = "≪ " & Trim(FixStr(koj_kbn, 20)) & " ≫"
        End If

        ' In_case chooses entry 4 of Rcichiren_nam or Rckobetu_nam for the header; any value other
        ' than the two shown ends the routine here.
        If In_case = "一連" Then '一連の処理
            err_string = "■■■" & bui_mei & Rcichiren_nam(4) & "ｴﾗｰﾒｯｾｰｼﾞ"

        ElseIf In_case = "個別" Then '個別の処理
            err_string = "■■■" & bui_mei & Rckobetu_nam(4) & "ｴﾗｰﾒｯｾｰｼﾞ"

        Else
            Exit Sub
        End If
        PrintLine(111, err_string)
        ' Items.Add returns the index of the new entry, so assigning it to SelectedIndex selects
        ' the line just added.
        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)     'Listへの追加 02/04/15

        '分類毎に処理を行います。
        'データファイルのオープン
        FileOpen(1, inp_path, OpenMode.Input)

        ' MEISAI_BAN is the first upper bound for c; Line_Analysis_IO can change it through lin,
        ' and later lines use the new value.
        Dim MEISAI_BAN As Integer = 40
        Dim text As String, c(MEISAI_BAN) As Object

        Kai_count = 0
        '開口
        ReDim Kai_fug(Kai_count)
        ReDim Kai_typ(Kai_count)
        ReDim Kai_LR(Kai_count)
        ReDim Kai_UD(Kai_count)
        ReDim Kai_w0(Kai_count)
        ReDim Kai_h0(Kai_count)
        ReDim Kai_kh(Kai_count)
        ReDim Kai_dw(Kai_count)
        ReDim Kai_dw2(Kai_count)
        ReDim Kai_ww(Kai_count)
        ReDim Kai_wh(Kai_count)
        ReDim Kai_hkt(Kai_count)
        ReDim Kai_hky(Kai_count)
        ReDim Kai_hkn(Kai_count)
        ReDim Kai_ko_yoko(Kai_count)
        ReDim Kai_ko_tate(Kai_count)

        ' Seek(1, 1) rewinds file 1 to its first byte so each pass reads the whole file.
        Seek(1, 1)
        'スリ数を数えて
        Dim kai_rec As Integer
        ' kai_rec counts opening lines since the last "区分番号" and the largest count is kept; for
        ' sections with 2, 0 and 3 openings, Kai_count becomes 3 and the arrays get indices 0 to
        ' 3.
        kai_rec = 0
        Do Until EOF(1)
            text = LineInput(1)

            If InStr(1, text, "区分番号") <> 0 Then
                Kai_count = Math.Max(Kai_count, kai_rec)
                kai_rec = 0
            End If

            If InStr(1, text, "開口配置") <> 0 Then
                kai_rec = kai_rec + 1
            End If

        Loop
        ' The last section has no later "区分番号" line, so its count is taken after the loop.
        Kai_count = Math.Max(Kai_count, kai_rec)


    Kai_set: '開口配置でスリット配列数があった場合は追加

        If Kai_count < 0 Then
        Else
            ' ReDim without Preserve gives fresh, empty arrays of the counted size.
            ReDim Kai_fug(Kai_count)
            ReDim Kai_typ(Kai_count)
            ReDim Kai_LR(Kai_count)
            ReDim Kai_UD(Kai_count)
            ReDim Kai_w0(Kai_count)
            ReDim Kai_h0(Kai_count)
            ReDim Kai_kh(Kai_count)
            ReDim Kai_dw(Kai_count)
            ReDim Kai_dw2(Kai_count)
            ReDim Kai_ww(Kai_count)
            ReDim Kai_wh(Kai_count)
            ReDim Kai_hkt(Kai_count)
            ReDim Kai_hky(Kai_count)
            ReDim Kai_hkn(Kai_count)
            ReDim Kai_ko_yoko(Kai_count)
            ReDim Kai_ko_tate(Kai_count)
        End If

        Srt_count = 0
        'スリット
        ReDim Srt_fu(Srt_count)
        ReDim Srt_pos(Srt_count)
        ReDim Srt_LR(Srt_count)
        ReDim Srt_LL(Srt_count)
        ReDim Srt_ww(Srt_count)
        ReDim Srt_sk(Srt_count)
        ReDim Srt_sp(Srt_count)
        ReDim Srt_sl(Srt_count)
        ReDim Srt_sn(Srt_count)
        ReDim Srt_hn(Srt_count)
        ReDim Srt_hk(Srt_count)
        ReDim Srt_sa(Srt_count)

        'スリ数を数えて
        Dim Komoku As Integer = 0
        Dim srt_rec As Integer
        Seek(1, 1)
        ' Slit lines are counted per section in the same way as openings.
        srt_rec = 0
        Do Until EOF(1)
            text = LineInput(1)

            If InStr(1, text, "区分番号") <> 0 Then
                Srt_count = Math.Max(Srt_count, srt_rec)
                srt_rec = 0
            End If

            If InStr(1, text, "スリット配置") <> 0 Then
                ' Komoku is never reset, so it totals slit lines across all sections; for 2 and 3
                ' slit lines it ends at 5 and is passed to both master routines.
                Komoku = Komoku + 1
                srt_rec = srt_rec + 1
            End If

        Loop
        ' The count of the final section is taken here, as it has no closing header.
        Srt_count = Math.Max(Srt_count, srt_rec)


    srt_set: 'スリットマスター設定

        If Srt_count < 0 Then
        Else
            ReDim Srt_fu(Srt_count)
            ReDim Srt_pos(Srt_count)
            ReDim Srt_LR(Srt_count)
            ReDim Srt_LL(Srt_count)
            ReDim Srt_ww(Srt_count)
            ReDim Srt_sk(Srt_count)
            ReDim Srt_sp(Srt_count)
            ReDim Srt_sl(Srt_count)
            ReDim Srt_sn(Srt_count)
            ReDim Srt_hn(Srt_count)
            ReDim Srt_hk(Srt_count)
            ReDim Srt_sa(Srt_count)
        End If

        '標準枠サブルーチンマスター設定　Get指示

        Katawaku_master_MakeUp(Komoku, "Get")

        '標準鉄筋径サブルーチンマスター設定　Get指示
        Tekkin_master_MakeUp(Komoku, "Get")

        ' kai_n and srt_n are the next free slots in the opening and slit arrays.
        Dim kai_n As Integer = 0
        Dim srt_n As Integer = 0

        Seek(1, 1)
        ' flg_put becomes True only after a header whose division matches; flg_renew True makes
        ' every detail line be ignored until the next header.
        Dim flg_put As Boolean = False '棟に対する変更を行うかのフラグ
        Dim flg_renew As Boolean = False '棟指定の変更を行う為のフラグ
        Do Until EOF(1)
            text = LineInput(1)

            ' c is redimensioned for each line, so fields absent from a shorter line do not keep
            ' values from the previous one.
            ReDim c(MEISAI_BAN)
            Dim lin As Short = MEISAI_BAN
            Line_Analysis_IO(text, c, lin)
            MEISAI_BAN = lin

            '集計の処理は、kbn単位です。
            If InStr(1, text, "区分番号") <> 0 Then
                ' A header closes the previous section, so Rc_Wal must run before Data_Clr wipes
                ' that section's data.
                If flg_put = True Then Rc_Wal(In_case)
                flg_put = False
                Data_Clr()

                no = c(2) '区分番号
                flg_renew = False

                If Microsoft.VisualBasic.Len(Microsoft.VisualBasic.Trim(c(4))) > 0 Then
                    ' A "×" first character in c(4) marks the section as skipped; the GoTo also
                    ' bypasses the rest of the header handling, leaving flg_put False.
                    If Mid(c(4), 1, 1) = "×" Then
                        flg_renew = True 'この行以降は計算しない
                        GoTo Next_Line '棟が異なる時は計算しない
                    End If
                End If

                If Microsoft.VisualBasic.Len(Microsoft.VisualBasic.Trim(c(3))) <= 0 Then
                    ' With a blank 部材符号, flg_put stays False and flg_renew False, so the detail
                    ' lines are still read but Rc_Wal is never called for the section.
                    err_string = "war: 部材符号が空白です。" & "◆" & no
                    PrintLine(111, err_string)
                    kai_n = 0 : srt_n = 0
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Else
                    ' kai_n and srt_n restart at 0 so openings and slits are stored from index 0
                    ' for each section.
                    fug = c(3) : com = c(4) : sou1 = c(5) : sou2 = c(6) : bai = c(7) : kbn = c(8) : kai_n = 0 : srt_n = 0  '部材符号, 記号, 符号1, 符号2, 倍率,名称, 参考図Ｎｏ．,印字有無

                    ' Both sides are trimmed before comparing, so padding in either value does not
                    ' cause a mismatch.
                    If Trim(koj_kbn) <> Trim(kbn) Then
                        flg_renew = True
                    Else
                        flg_put = True '棟が一致した時に初めて変更を許可する
                    End If
                End If

            ElseIf flg_renew = False And InStr(1, text, "袖垂腰壁配置") <> 0 Then
                ' Lengths are divided by 1000 as read, so 2500 becomes 2.5; the count ho_tn and
                ' spacing ho_yn are kept as read.
                wlL = Val(c(2)) / 1000       '左壁内法長さ
                wlR = Val(c(3)) / 1000       '右壁内法長さ
                wlU = Val(c(4)) / 1000       '上壁内法長さ
                wlD = Val(c(5)) / 1000       '下壁内法長さ
                ho_tn = Val(c(6))               '本数
                ho_tk = c(7)             '径
                ho_yn = Val(c(8))             '間隔
                ho_yk = c(9)             '調整
                ho_futa = c(10)      '有無
                ' A blank 有無 field defaults to "拾う".
                If Microsoft.VisualBasic.Len(Microsoft.VisualBasic.Trim(ho_futa)) <= 0 Then
                    ho_futa = "拾う"
                End If

            ElseIf flg_renew = False And InStr(1, text, "壁配置") <> 0 Then
                ' This test must come after the "袖垂腰壁配置" branch because that keyword contains
                ' "壁配置"; in the other order those lines would be parsed here. i_z and j_z are kept
                ' unscaled.
                Calc = c(2) : hou = c(3) : inam = c(4) : spn = Val(c(5)) / 1000 : jnam = c(6) : kai = Val(c(7)) / 1000       '記号, 方向, 躯体名, 設置ピッチ, 躯体名, 開口
                uch_w = Val(c(8)) / 1000       '壁上内法長さ
                uch_h = Val(c(9)) / 1000       '壁上内法長さ
                i_z = Val(c(10))              '左端の込み
                j_z = Val(c(11))              '右端の込み

            ElseIf flg_renew = False And InStr(1, text, "ｉ端柱配置") <> 0 Then
                ' croL is stored as read while cwL is divided by 1000; the ｊ-end line below uses
                ' the same layout.
                cfuL = c(2) : cyoL = c(3) : croL = Val(c(4)) : cwL = Val(c(5)) / 1000 : ctL = c(6)    '符号, 寄り, 付加長さ', 幅, 躯体名

            ElseIf flg_renew = False And InStr(1, text, "ｊ端柱配置") <> 0 Then
                cfuR = c(2) : cyoR = c(3) : croR = Val(c(4)) : cwR = Val(c(5)) / 1000 : ctR = c(6)    '符号, 寄り, 付加長さ', 幅, 躯体名

            ElseIf flg_renew = False And InStr(1, text, "上部梁配置") <> 0 Then
                ' The upper beam line carries a 下り value gdU; the lower beam line has no such
                ' column, so its躯体名 is in c(4).
                gfuU = c(2) : glvU = Val(c(3)) / 1000 : gdU = Val(c(4)) / 1000 : gtU = c(5)       '符号, レベル, 下り, 躯体名

            ElseIf flg_renew = False And InStr(1, text, "下部梁配置") <> 0 Then
                gfuD = c(2) : glvD = Val(c(3)) / 1000 : gtD = c(4)       '符号, レベル, 躯体名

            ElseIf flg_renew = False And InStr(1, text, "梁増打配置") <> 0 Then
                ' Only one 増打 line is kept per section; a later one overwrites gmas and gmah.
                gmas = c(2) : gmah = Val(c(3)) / 1000      '符号, 増内法長さ

            ElseIf flg_renew = False And InStr(1, text, "開口配置") <> 0 Then
                ' The counting pass makes Kai_count at least the number of opening lines in any
                ' section, so kai_n stays within the arrays.
                Kai_fug(kai_n) = c(2) '符号　 配置順に保持
                Kai_typ(kai_n) = c(3) '型式　 配置順に保持
                Kai_LR(kai_n) = c(4) '左右　 配置順に保持
                Kai_UD(kai_n) = c(5) '上下　 配置順に保持
                Kai_w0(kai_n) = Val(c(6)) / 1000 '幅　　 配置順に保持
                Kai_h0(kai_n) = Val(c(7)) / 1000 '高さ　 配置順に保持
                Kai_kh(kai_n) = Val(c(8)) / 1000 '下端寸法 配置順に保持
                Kai_dw(kai_n) = Val(c(9)) / 1000 '度外視幅 配置順に保持
                Kai_dw2(kai_n) = Val(c(10)) / 1000 '度外視高さ 配置順に保持
                Kai_ww(kai_n) = Val(c(11)) / 1000 '補強幅 配置順に保持
                Kai_wh(kai_n) = Val(c(12)) / 1000 '補強高さ 配置順に保持
                Kai_hkt(kai_n) = c(13) '補強筋径天端 配置順に保持
                Kai_hky(kai_n) = c(14) '補強筋径脇 配置順に保持
                Kai_hkn(kai_n) = c(15) '補強筋径隅 配置順に保持
                Kai_ko_yoko(kai_n) = c(16) '小口補強横筋 配置順に保持
                Kai_ko_tate(kai_n) = c(17) '小口補強縦筋 配置順に保持

                kai_n = kai_n + 1
            ElseIf flg_renew = False And InStr(1, text, "連層耐震壁") <> 0 Then
                ' These single-value lines overwrite the field on each occurrence, so the last one
                ' in a section wins.
                ew_rensou = c(2)

            ElseIf flg_renew = False And InStr(1, text, "開口補強縦筋") <> 0 Then
                kaikou_tate = c(2)

            ElseIf flg_renew = False And InStr(1, text, "開口小口型枠") <> 0 Then
                kaikou_wak_yoko = c(2)
                kaikou_wak_tate = c(3)

            ElseIf flg_renew = False And InStr(1, text, "スリット配置") <> 0 Then
                ' The number of Ele_k characters in the raw line tells the two slit line layouts
                ' apart.
                Dim sri_ko As Integer = 0
                For nsr = 1 To Len(text)
                    If Mid(text, nsr, 1) = Ele_k Then
                        sri_ko = sri_ko + 1
                    End If
                Next

                ' With exactly 12 separators the line has no 符号 column: fields sit one place
                ' earlier, Srt_fu is blank, Srt_sa is not written, and a blank c(2) skips the line
                ' without advancing srt_n.
                If sri_ko = 12 Then
                    If Len(Trim(c(2))) > 0 Then
                        Srt_fu(srt_n) = ""
                        Srt_pos(srt_n) = c(2)
                        Srt_LR(srt_n) = c(3)
                        Srt_LL(srt_n) = c(4)
                        Srt_ww(srt_n) = c(5)
                        Srt_sk(srt_n) = c(6)
                        Srt_sp(srt_n) = Val(c(7)) / 1000
                        Srt_sl(srt_n) = Val(c(8)) / 1000
                        Srt_sn(srt_n) = c(9)
                        Srt_hn(srt_n) = Val(c(10))
                        Srt_hk(srt_n) = c(11)
                        srt_n = srt_n + 1
                    End If
                Else
                    ' In the longer layout 符号 is in c(2), c(5) is skipped, and Srt_sa comes from
                    ' c(14).
                    Srt_fu(srt_n) = c(2)
                    Srt_pos(srt_n) = c(3)
                    Srt_LR(srt_n) = c(4)
                    Srt_LL(srt_n) = c(6)
                    Srt_ww(srt_n) = c(7)
                    Srt_sk(srt_n) = c(8)
                    Srt_sp(srt_n) = Val(c(9)) / 1000
                    Srt_sl(srt_n) = Val(c(10)) / 1000
                    Srt_sn(srt_n) = c(11)
                    Srt_hn(srt_n) = Val(c(12))
                    Srt_hk(srt_n) = c(13)
                    Srt_sa(srt_n) = c(14)
                    srt_n = srt_n + 1
                End If

            End If

' Target of the GoTo for skipped headers; the loop continues with the next line.
Next_Line:

        Loop

        ' The final section has no following header, so it is calculated here if it was accepted.
        If flg_put = True Then Rc_Wal(In_case)

        'ファイルのクローズ
        FileClose(1)

        'ファイルのクローズ
        FileClose(131)

        '標準枠サブルーチンマスター設定　Put指示
        Katawaku_master_MakeUp(Komoku, "Put")

        '標準鉄筋径サブルーチンマスター設定　Put指示
        Tekkin_master_MakeUp(Komoku, "Put")
    End Sub

    '使用変数の初期化
    Private Sub Data_Clr()
        ' Called at every section header, before the header's own fields are assigned.
        no = ""
        sou1 = ""
        sou2 = ""
        com = ""
        bai = ""
        kbn = ""

        fug = ""                    '部材符号
        Calc = ""                    '記号
        hou = ""                    '方向
        inam = ""                    '名称
        spn = 0                    '設置ピッチ
        jnam = ""                    '名称
        kai = 0                    '開口
        uch_w = 0                    '壁上内法長さ
        uch_h = 0                    '壁上内法長さ
        cfuL = ""                    '符号
        cyoL = ""                    '寄り
        croL = 0                    '付加長さ
        cwL = 0                    '幅
        ctL = ""                    '躯体名
        cfuR = ""                    '符号
        cyoR = ""                    '寄り
        croR = 0                    '付加長さ
        cwR = 0                    '幅
        ctR = ""                    '躯体名
        gfuU = ""                    '符号
        glvU = 0                    'レベル
        gdU = 0                    '下り
        gtU = ""                    '躯体名
        gfuD = ""                    '符号
        glvD = 0                    'レベル
        gtD = ""                    '躯体名
        gmas = ""                    '符号
        gmah = 0                    '増内法長さ
        wlL = 0                    '左壁内法長さ
        wlR = 0                    '右壁内法長さ
        wlU = 0                    '上壁内法長さ
        wlD = 0                    '下壁内法長さ
        ho_tn = 0                    '本数,
        ho_tk = ""                    '径
        ho_yn = 0                    '間隔
        ho_yk = ""                    '調整
        ho_futa = ""                    '拾う有無
        ew_rensou = ""
        kaikou_tate = ""

        '開口
        ReDim Kai_fug(Kai_count)
        ReDim Kai_typ(Kai_count)
        ReDim Kai_LR(Kai_count)
        ReDim Kai_UD(Kai_count)
        ReDim Kai_w0(Kai_count)
        ReDim Kai_h0(Kai_count)
        ReDim Kai_kh(Kai_count)
        ReDim Kai_dw(Kai_count)
        ReDim Kai_dw2(Kai_count)
        ReDim Kai_ww(Kai_count)
        ReDim Kai_wh(Kai_count)
        ReDim Kai_hkt(Kai_count)
        ReDim Kai_hky(Kai_count)
        ReDim Kai_hkn(Kai_count)
        ReDim Kai_ko_yoko(Kai_count)
        ReDim Kai_ko_tate(Kai_count)

        'スリット
        ReDim Srt_fu(Srt_count)
        ReDim Srt_pos(Srt_count)
        ReDim Srt_LR(Srt_count)
        ReDim Srt_LL(Srt_count)
        ReDim Srt_ww(Srt_count)
        ReDim Srt_sk(Srt_count)
        ReDim Srt_sp(Srt_count)
        ReDim Srt_sl(Srt_count)
        ReDim Srt_sn(Srt_count)
        ReDim Srt_hn(Srt_count)
        ReDim Srt_sa(Srt_count)

    End Sub
End Module
