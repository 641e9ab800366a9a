''' <summary>
''' Keeps one girder element's attributes as module-wide strings and moves them between memory and
''' per-member temporary files named Gir_Ele_&lt;code&gt;.tmp under Data_Dir\Temp.
''' Gir_Ele_Development splits a combined list file into one such file per member. Gir_Ele_Put
''' writes the current field values into one of these files. Gir_Ele_Get clears the fields through
''' Gir_Ele_Clr and then refills them from a file, so the fields always describe the member that was
''' last loaded or set. Put writes each record as fields joined by Ele_k (member key, tag, values),
''' and Get must read each tag's values in the same order.
''' </summary>
Module Module_Sharing_Ele_Gir
    '梁要素(梁)-----------------------------------------------------
    Public Gir_Ele_Lst_path As String = "Gir_Ele_Lst.dat"        '梁要素リスト登録ファイル
    Public Gir_Zero_Flg As Boolean
    ''' <summary>
    ''' Gir_Ele_Get sets this from In_Bfu, and Gir_Ele_Put uses it as the leading field of every
    ''' line it writes. Gir_Ele_Clr does not reset it, so it keeps its last value between loads.
    ''' </summary>
    Public Gir_Bfu As String            '梁番符
    Public Gir_Sou As String            '層
    Public Gir_Fug As String            '符号
    Public Gir_Sfu As String            '作図符号
    Public Gir_G_b As String            '梁種別
    Public Gir_Koz As String            '工種符号
    Public Gir_Kis As String            '基礎符号
    Public Gir_Cig_Stc As String        'ｺﾝｸﾘｰﾄ工種基準強度
    Public Gir_Cig_Sai As String        '最大骨材径
    Public Gir_Cig_Dew As String        '打設厚さ
    Public Gir_Rc_Pos As String         'RC断面位置
    ''' <summary>
    ''' An upper bound of 2 gives three slots, 0 to 2. Gir_Ele_Put writes them, and Gir_Ele_Get
    ''' reads them back, as three consecutive fields on one line.
    ''' </summary>
    Public Gir_Rc_Ps(2) As String       'RC断面位置コード
    Public Gir_Rc_Bb(2) As String       '断面幅
    Public Gir_Rc_Dd(2) As String       '断面背
    ''' <summary>
    ''' An upper bound of 1 gives only two slots. Like the other (1) arrays, it is cleared by the
    ''' second loop in Gir_Ele_Clr and travels as two fields.
    ''' </summary>
    Public Gir_Rc_Hl(1) As String       '断面幅にたいするﾊﾝﾁの幅、高
    Public Gir_Bar_k As String          '主筋径
    Public Gir_Bar_z As String          '主筋材種
    Public Gir_Bar_dn_k As String
    Public Gir_Bar_dn_z As String
    Public Gir_Bar_jnt As String
    Public Gir_Bar_tei As String        '主筋継手種類
    ''' <summary>
    ''' The four joint codes and the four cut codes below travel on the single RC主筋補助２ line. They
    ''' are ordered start-top, start-bottom, end-top, end-bottom, which differs from the order
    ''' declared here.
    ''' </summary>
    Public Gir_Bar_tei_i_up As String   '主筋上端継手位置始端ｺｰﾄﾞ
    Public Gir_Bar_tei_i_dn As String   '主筋下端継手位置始端ｺｰﾄﾞ
    Public Gir_Bar_tei_j_up As String   '主筋上端継手位置終端ｺｰﾄﾞ
    Public Gir_Bar_tei_j_dn As String   '主筋下端継手位置終端ｺｰﾄﾞ
    Public Gir_Bar_cut_i_up As String   '主筋上端切断位置始端ｺｰﾄﾞ
    Public Gir_Bar_cut_i_dn As String   '主筋下端切断位置始端ｺｰﾄﾞ
    Public Gir_Bar_cut_j_up As String   '主筋上端切断位置終端ｺｰﾄﾞ
    Public Gir_Bar_cut_j_dn As String   '主筋下端切断位置終端ｺｰﾄﾞ
    Public Gir_Bar_up_n(2) As String    '主筋上本数
    Public Gir_Bar_yol_i_up As String   '主筋上余長始端
    Public Gir_Bar_yol_c_up As String   '主筋上余長中央
    Public Gir_Bar_yol_j_up As String   '主筋上余長終端
    Public Gir_Bar_dn_n(2) As String    '主筋下本数
    Public Gir_Bar_yol_i_dn As String   '主筋下余長始端
    Public Gir_Bar_yol_c_dn As String   '主筋下余長中央
    Public Gir_Bar_yol_j_dn As String   '主筋下余長終端
    Public Gir_Stp_k(2) As String       'STP径
    Public Gir_Stp_z(2) As String       'STP材種
    Public Gir_Stp_typ As String        'STP入口部の添筋ｺｰﾄﾞ
    Public Gir_Stp_jnt As String
    Public Gir_Stp_jntl As String
    Public Gir_Stp_n(2) As String       'STP本数
    Public Gir_Stp_p(2) As String       'STPﾋﾟｯﾁ
    Public Gir_Har_k As String          '腹筋径
    Public Gir_Har_z As String          '腹筋材種
    Public Gir_Har_t As String          '腹筋長さ調整ｺｰﾄﾞ
    Public Gir_Har_jnt As String
    Public Gir_Har_jntl As String
    Public Gir_Har_n(2) As String       '腹筋本数
    Public Gir_Hab_k As String          '幅止筋径
    Public Gir_Hab_z As String          '幅止筋材種
    Public Gir_Hab_n(2) As String       '幅止筋本数
    Public Gir_Hoj_k As String          '補助筋径
    Public Gir_Hoj_z As String          '補助筋材種
    Public Gir_Hoj_n As String          '補助筋本数
    Public Gir_Hoj_l As String          '補助筋長さ
    Public Gir_Hoj_jntl As String       '地中梁下端ｿｹｯﾄ補助継手長さ
    Public Gir_Hoj_teL As String        '補助筋左定着長さ
    Public Gir_Hoj_teR As String        '補助筋右定着長さ
    Public Gir_Zcon As String           'CONｽﾗﾝﾌﾟ
    Public Gir_Zwak As String           'ﾜｰｶﾋﾞﾘﾃｨ
    Public Gir_Gl As String             '捨て厚さ
    Public Gir_Toko As String           '砂利、砕石
    Public Gir_Ste_Pos As String        'S断面種類
    Public Gir_Ste_Ps(2) As String      'S位置
    Public Gir_Ste_koz(2) As String     'S母材
    Public Gir_Ste_zaf(2) As String     'Sﾌﾗﾝｼﾞ材種
    Public Gir_Ste_zaw(2) As String     'Sｳｴｯﾌﾞ材種
    Public Gir_Ste_jl(1) As String      'S継手長さ
    Public Gir_Ste_jnt(1) As String     'S継手種類
    Public Gir_Ste_sig(1) As String     'S仕口
    Public Gir_Ste_cov As String        'S被り材種
    Public Gir_Ste_sin As String        'S芯位置
    Public Gir_Std_kom As String        'ｽﾀｯﾄﾞ種類
    Public Gir_std_h As String          'ｽﾀｯﾄﾞ長さ
    Public Gir_std_ret As String        'ｽﾀｯﾄﾞ折り返し長さ
    Public Gir_std_pic As String        'ｽﾀｯﾄﾞ数
    '--------------------------------------------------------------
    Public Sub Gir_Ele_Clr()
        '----------------------------------------------------------
        Gir_Sou = ""
        ' Gir_Ele_Get calls this before reading. Any tag missing from a member file therefore
        ' comes back as an empty string instead of keeping the previous member's value.
        Gir_Fug = ""
        Gir_Sfu = ""
        Gir_G_b = ""
        Gir_Koz = ""
        Gir_Kis = ""
        Gir_Cig_Stc = ""        'ｺﾝｸﾘｰﾄ工種基準強度
        Gir_Cig_Sai = ""        '最大骨材径
        Gir_Cig_Dew = ""        '打設厚さ
        Gir_Rc_Pos = ""
        Gir_Bar_k = ""
        Gir_Bar_yol_i_up = ""
        Gir_Bar_yol_c_up = ""
        Gir_Bar_yol_j_up = ""
        Gir_Bar_z = ""
        Gir_Bar_yol_i_dn = ""
        Gir_Bar_yol_c_dn = ""
        Gir_Bar_yol_j_dn = ""
        Gir_Bar_jnt = ""
        Gir_Bar_tei = ""
        Gir_Bar_tei_i_up = "" : Gir_Bar_tei_j_up = "" : Gir_Bar_tei_i_dn = "" : Gir_Bar_tei_j_dn = ""
        Gir_Bar_cut_i_up = "" : Gir_Bar_cut_j_up = "" : Gir_Bar_cut_i_dn = "" : Gir_Bar_cut_j_dn = ""
        Gir_Stp_typ = "" : Gir_Stp_jnt = "" : Gir_Stp_jntl = ""
        ' A bound of 2 fits only the three-slot arrays. Indexing slot 2 of a two-slot array would
        ' throw, so those arrays get their own loop with bound 1 below.
        For i As Short = 0 To 2
            Gir_Rc_Ps(i) = ""
            Gir_Rc_Bb(i) = ""
            Gir_Rc_Dd(i) = ""
            Gir_Bar_up_n(i) = ""
            Gir_Bar_dn_n(i) = ""
            Gir_Stp_k(i) = ""
            Gir_Stp_z(i) = ""
            Gir_Stp_n(i) = ""
            Gir_Stp_p(i) = ""
            Gir_Ste_Ps(i) = ""
            Gir_Ste_koz(i) = ""
            Gir_Ste_zaf(i) = ""
            Gir_Ste_zaw(i) = ""
            Gir_Har_n(i) = ""
            Gir_Hab_n(i) = ""
        Next i
        Gir_Har_k = ""
        Gir_Har_z = ""
        Gir_Har_t = ""
        Gir_Har_jnt = "" : Gir_Har_jntl = ""
        Gir_Hab_k = ""
        Gir_Hab_z = ""
        Gir_Zcon = ""
        Gir_Zwak = ""
        Gir_Gl = ""
        Gir_Toko = ""
        '------------------------------------------
        For i As Short = 0 To 1
            ' These four arrays were declared with upper bound 1, so only slots 0 and 1 exist.
            Gir_Rc_Hl(i) = ""
            Gir_Ste_jl(i) = ""
            Gir_Ste_jnt(i) = ""
            Gir_Ste_sig(i) = ""
        Next i
        Gir_Ste_Pos = ""
        Gir_Ste_cov = ""
        Gir_Ste_sin = ""
        Gir_Std_kom = ""
        Gir_std_h = ""
        Gir_std_ret = ""
        Gir_std_pic = ""
        Gir_Hoj_k = ""          '補助筋径
        Gir_Hoj_z = ""          '補助筋材種
        Gir_Hoj_n = ""          '補助筋本数
        Gir_Hoj_l = ""          '補助筋長さ
        Gir_Hoj_jntl = ""       '地中梁下端ｿｹｯﾄ補助継手長さ
        Gir_Hoj_teL = ""        '補助筋左定着長さ
        Gir_Hoj_teR = ""        '補助筋右定着長さ
    End Sub
    ''' <summary>
    ''' Splits a list file into per-member temp files. A line containing 部材符号 opens a new file keyed
    ''' by the text before its first Ele_k, and later lines with the same key are appended to that
    ''' file. Lines with no Ele_k, a blank key, or a key other than the open member's are dropped. A
    ''' missing or zero-length input file does nothing.
    ''' </summary>
    Public Sub Gir_Ele_Development(ByVal In_path As String)
        Dim Tmp_element As String
        Dim Tmp_token As String = ""
        'ファイル存在
        If Len(Dir$(In_path)) > 0 Then
            'ファイルサイズチェック
            If FileLen(In_path) > 0 Then
                'ファイルオープン
                FileOpen(1, In_path, OpenMode.Input)
                ' Try begins after the input file is opened, so Finally only runs once file 1 is
                ' actually open.
                Try
                Do While Not EOF(1)
                    Tmp_element = LineInput(1)
                    'データ区切り存在
                    If InStr(1, Tmp_element, Ele_k) Then
                        ' For example, if Ele_k starts at position 5, then Mid$ with length 5 - 1
                        ' = 4 takes characters 1 to 4, which is the key before the first
                        ' delimiter.
                        Dim Tmp_sub As String = ""
                        'トークン
                        Tmp_sub = Mid$(Tmp_element, 1, InStr(1, Tmp_element, Ele_k) - 1)
                        'トークン存在
                        If Len(Trim$(Tmp_sub)) > 0 Then
                            '部材符号
                            If InStr(1, Tmp_element, "部材符号") Then
                                ' Any line containing 部材符号 starts a new member block. The previous
                                ' member's file is closed first.
                                If Tmp_token.Length > 0 Then
                                    FileClose(201)
                                End If
                                ' The test matches 部材符号 anywhere in the line, not only in the tag
                                ' field. If the same key starts a second block later,
                                ' OpenMode.Output truncates its file, so only the last block for
                                ' that key is kept.
                                Tmp_token = Tmp_sub
                                ' Gir_Ele_Put and Gir_Ele_Get build this same path from
                                ' Set_Ident_Code. All three must keep the pattern identical, or
                                ' Get will not find what was split or written.
                                Dim Tmp_File As String = Data_Dir & "\Temp\Gir_Ele_" & Set_Ident_Code(Tmp_token) & ".tmp"
                                FileOpen(201, Tmp_File, OpenMode.Output)
                                PrintLine(201, Tmp_element)
                            Else
                                ' Before the first 部材符号 line, Tmp_token is still empty while
                                ' Tmp_sub is non-blank. Such lines never match, so nothing is
                                ' printed to file 201 before it is opened.
                                If Tmp_sub = Tmp_token Then
                                    PrintLine(201, Tmp_element)
                                End If
                            End If
                        End If
                    End If
                Loop
                Finally
                ' Finally closes the member file and the input file even when a read or write
                ' throws. This frees numbers 201 and 1 for the next call.
                FileClose(201)
                FileClose(1)
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes all current fields as one file keyed by In_fug and replaces any file already there. A
    ''' blank In_fug writes nothing. The file name comes from In_fug, but each line's leading key is
    ''' Gir_Bfu, so the two can differ.
    ''' </summary>
    Public Sub Gir_Ele_Put(ByVal In_fug As String)
        Dim out_buf As String
        Dim Tmp_buf As String = ""
        Dim Out_file As String
        If Len(Trim$(In_fug)) > 0 Then
            ' out_buf ends with Ele_k, so each line has the form key, tag, values, with Ele_k
            ' between every pair. For example, the 作図符号 line has three fields: key, tag, Gir_Sfu.
            out_buf = Trim$(Gir_Bfu) & Ele_k
            Out_file = Data_Dir & "\Temp\Gir_Ele_" & Set_Ident_Code(In_fug) & ".tmp"
            ' Gir_Ele_Get also uses file number 11, so a Put and a Get must not have it open at
            ' the same time.
            FileOpen(11, Out_file, OpenMode.Output)
            '部材符号
            Tmp_buf = out_buf & "部材符号" & Ele_k & Gir_Sou & Ele_k & Gir_Fug
            PrintLine(11, Tmp_buf)
            '作図符号
            Tmp_buf = out_buf & "作図符号" & Ele_k & Gir_Sfu
            PrintLine(11, Tmp_buf)
            '梁種別
            Tmp_buf = out_buf & "梁種別" & Ele_k &
                      Gir_G_b & Ele_k & Gir_Koz & Ele_k & Gir_Kis
            PrintLine(11, Tmp_buf)
            'RC断面位置
            Tmp_buf = out_buf & "RC断面種類" & Ele_k & Gir_Rc_Pos
            PrintLine(11, Tmp_buf)
            '梁位置  
            Tmp_buf = out_buf & "RC位置" & Ele_k &
                      Gir_Rc_Ps(0) & Ele_k & Gir_Rc_Ps(1) & Ele_k & Gir_Rc_Ps(2)
            PrintLine(11, Tmp_buf)
            '梁幅
            Tmp_buf = out_buf & "RC梁幅" & Ele_k &
                      Gir_Rc_Bb(0) & Ele_k & Gir_Rc_Bb(1) & Ele_k & Gir_Rc_Bb(2)
            PrintLine(11, Tmp_buf)
            '梁背
            Tmp_buf = out_buf & "RC梁背" & Ele_k &
                      Gir_Rc_Dd(0) & Ele_k & Gir_Rc_Dd(1) & Ele_k & Gir_Rc_Dd(2)
            PrintLine(11, Tmp_buf)
            'ハンチ幅ハンチ背
            Tmp_buf = out_buf & "RCﾊﾝﾁ" & Ele_k &
                      Gir_Rc_Hl(0) & Ele_k & Gir_Rc_Hl(1)
            PrintLine(11, Tmp_buf)
            '主筋径
            Tmp_buf = out_buf & "RC主筋径" & Ele_k &
                      Gir_Bar_k
            PrintLine(11, Tmp_buf)
            '主筋補助１
            Tmp_buf = out_buf & "RC主筋補助１" & Ele_k &
                      Gir_Bar_z & Ele_k & Gir_Bar_jnt & Ele_k & Gir_Bar_tei
            PrintLine(11, Tmp_buf)
            '主筋補助２
            Tmp_buf = out_buf & "RC主筋補助２" & Ele_k &
                      Gir_Bar_tei_i_up & Ele_k &
                      Gir_Bar_tei_i_dn & Ele_k &
                      Gir_Bar_tei_j_up & Ele_k &
                      Gir_Bar_tei_j_dn & Ele_k &
                      Gir_Bar_cut_i_up & Ele_k &
                      Gir_Bar_cut_i_dn & Ele_k &
                      Gir_Bar_cut_j_up & Ele_k &
                      Gir_Bar_cut_j_dn
            ' This line carries eight values: the four joint codes, then the four cut codes. With
            ' the key and tag that makes ten fields, and Gir_Ele_Get reads the values as Tmp(2) to
            ' Tmp(9).
            PrintLine(11, Tmp_buf)

            '主筋上端本数
            Tmp_buf = out_buf & "RC主筋上端本数" & Ele_k &
                      Gir_Bar_up_n(0) & Ele_k & Gir_Bar_up_n(1) & Ele_k & Gir_Bar_up_n(2)
            PrintLine(11, Tmp_buf)
            '主筋上余長
            Tmp_buf = out_buf & "RC主筋上余長" & Ele_k &
                      Gir_Bar_yol_i_up & Ele_k &
                      Gir_Bar_yol_c_up & Ele_k &
                      Gir_Bar_yol_j_up
            PrintLine(11, Tmp_buf)
            '主筋下端本数
            Tmp_buf = out_buf & "RC主筋下端本数" & Ele_k &
                      Gir_Bar_dn_n(0) & Ele_k & Gir_Bar_dn_n(1) & Ele_k & Gir_Bar_dn_n(2)
            PrintLine(11, Tmp_buf)
            '主筋下余長
            Tmp_buf = out_buf & "RC主筋下余長" & Ele_k &
                      Gir_Bar_yol_i_dn & Ele_k &
                      Gir_Bar_yol_c_dn & Ele_k &
                      Gir_Bar_yol_j_dn
            PrintLine(11, Tmp_buf)
            'STP径
            Tmp_buf = out_buf & "RCSTP径" & Ele_k &
                      Gir_Stp_k(0) & Ele_k & Gir_Stp_k(1) & Ele_k & Gir_Stp_k(2)
            PrintLine(11, Tmp_buf)
            'STP材種
            Tmp_buf = out_buf & "RCSTP材種" & Ele_k &
                      Gir_Stp_z(0) & Ele_k & Gir_Stp_z(1) & Ele_k & Gir_Stp_z(2)
            PrintLine(11, Tmp_buf)
            'STP補助１
            Tmp_buf = out_buf & "RCSTP補助１" & Ele_k &
                      Gir_Stp_typ & Ele_k & Gir_Stp_jnt & Ele_k & Gir_Stp_jntl
            PrintLine(11, Tmp_buf)
            'STP本数
            Tmp_buf = out_buf & "RCSTP本数" & Ele_k &
                      Gir_Stp_n(0) & Ele_k & Gir_Stp_n(1) & Ele_k & Gir_Stp_n(2)
            PrintLine(11, Tmp_buf)
            'STPﾋﾟｯﾁ
            Tmp_buf = out_buf & "RCSTPﾋﾟｯﾁ" & Ele_k &
                      Gir_Stp_p(0) & Ele_k & Gir_Stp_p(1) & Ele_k & Gir_Stp_p(2)
            PrintLine(11, Tmp_buf)
            '腹筋径
            Tmp_buf = out_buf & "RC腹筋" & Ele_k &
                      Gir_Har_n(0) & Ele_k & Gir_Har_n(1) & Ele_k & Gir_Har_n(2) & Ele_k &
                      Gir_Har_k & Ele_k & Gir_Har_t & Ele_k & Gir_Har_z & Ele_k &
                      Gir_Har_jnt & Ele_k & Gir_Har_jntl
            ' The three counts come first, then diameter, length-adjust code and material.
            ' Gir_Har_t comes before Gir_Har_z here, and Get reads them as Tmp(6) and Tmp(7). This
            ' line also has ten fields in all.
            PrintLine(11, Tmp_buf)
            '幅止筋径
            Tmp_buf = out_buf & "RC幅止筋" & Ele_k &
                      Gir_Hab_n(0) & Ele_k & Gir_Hab_n(1) & Ele_k & Gir_Hab_n(2) & Ele_k &
                      Gir_Hab_k & Ele_k & Gir_Hab_z
            PrintLine(11, Tmp_buf)
            '補助筋径(R造補助筋)
            Tmp_buf = out_buf & "RC補助筋" & Ele_k &
                      Gir_Hoj_k & Ele_k & Gir_Hoj_z & Ele_k & Gir_Hoj_n & Ele_k &
                      Gir_Hoj_l & Ele_k & Gir_Hoj_jntl & Ele_k & Gir_Hoj_teL & Ele_k & Gir_Hoj_teR
            ' This line has seven values after the key and tag, so the last one, Gir_Hoj_teR, is
            ' read back as Tmp(8).
            PrintLine(11, Tmp_buf)

            '線要素 －－－－－－－－－－－－－－－－－－－
            'S断面位置
            Tmp_buf = out_buf & "S断面種類" & Ele_k & Gir_Ste_Pos
            ' Tag text must match the Case labels in Gir_Ele_Get character for character,
            ' including half-width katakana such as ﾌﾗﾝｼﾞ. A line whose tag does not match is
            ' ignored on reading.
            PrintLine(11, Tmp_buf)
            'S位置  
            Tmp_buf = out_buf & "S位置" & Ele_k &
                      Gir_Ste_Ps(0) & Ele_k & Gir_Ste_Ps(1) & Ele_k & Gir_Ste_Ps(2)
            PrintLine(11, Tmp_buf)
            'S母材
            Tmp_buf = out_buf & "S母材" & Ele_k &
                      Gir_Ste_koz(0) & Ele_k & Gir_Ste_koz(1) & Ele_k & Gir_Ste_koz(2)
            PrintLine(11, Tmp_buf)
            'Sﾌﾗﾝｼﾞ工種
            Tmp_buf = out_buf & "Sﾌﾗﾝｼﾞ工種" & Ele_k &
                      Gir_Ste_zaf(0) & Ele_k & Gir_Ste_zaf(1) & Ele_k & Gir_Ste_zaf(2)
            PrintLine(11, Tmp_buf)
            'Sｳｴｯﾌﾞ工種
            Tmp_buf = out_buf & "Sｳｴｯﾌﾞ工種" & Ele_k &
                      Gir_Ste_zaw(0) & Ele_k & Gir_Ste_zaw(1) & Ele_k & Gir_Ste_zaw(2)
            PrintLine(11, Tmp_buf)
            'S継手
            Tmp_buf = out_buf & "S継手" & Ele_k &
                      Gir_Ste_jnt(0) & Ele_k & Gir_Ste_jnt(1)
            ' The steel-section arrays with upper bound 1 write two values, and the ones with
            ' upper bound 2 above write three.
            PrintLine(11, Tmp_buf)
            'S仕口
            Tmp_buf = out_buf & "S仕口" & Ele_k &
                      Gir_Ste_sig(0) & Ele_k & Gir_Ste_sig(1)
            PrintLine(11, Tmp_buf)
            'S被り
            Tmp_buf = out_buf & "S被り" & Ele_k &
                      Gir_Ste_cov
            PrintLine(11, Tmp_buf)
            'S芯
            Tmp_buf = out_buf & "S芯" & Ele_k &
                      Gir_Ste_sin
            PrintLine(11, Tmp_buf)

            '地業
            Tmp_buf = out_buf & "地業" & Ele_k &
                      Gir_Cig_Stc & Ele_k & Gir_Cig_Sai & Ele_k &
                      Gir_Cig_Dew & Ele_k & Gir_Gl & Ele_k &
                      Gir_Toko
            ' The three concrete values come first, then Gir_Gl and Gir_Toko, so the reader takes
            ' Tmp(2) to Tmp(6) in the same order.
            PrintLine(11, Tmp_buf)
            '使用材料
            Tmp_buf = out_buf & "使用材料" & Ele_k &
                      Gir_Zcon & Ele_k & Gir_Zwak
            PrintLine(11, Tmp_buf)
            'ｽﾀｯﾄﾞ
            Tmp_buf = out_buf & "ｽﾀｯﾄﾞ" & Ele_k &
                      Gir_Std_kom & Ele_k & Gir_std_h & Ele_k & Gir_std_ret & Ele_k & Gir_std_pic
            PrintLine(11, Tmp_buf)
            ' The file is closed only here, after the last line. Every line above must be written
            ' before file 11 is released.
            FileClose(11)
        End If
    End Sub
    ''' <summary>
    ''' Clears the fields, then loads one member file. It tries the In_Bfu key first, then "0" &amp;
    ''' In_fug, then In_fug alone. zero is True only when the In_fug file is the one used. If In_Bfu
    ''' is blank or no usable file is found, the fields stay cleared.
    ''' </summary>
    Public Sub Gir_Ele_Get(ByVal In_Bfu As String, ByVal In_kai As String, ByVal In_fug As String, ByRef zero As Boolean)
        Dim All As Short
        Dim Tmp() As Object
        Dim This_File As String
        ' zero starts False, so a blank key and both early exits all report that no fallback was
        ' used.
        zero = False
        '要素クリア
        Gir_Ele_Clr()
        '梁番符空白判定
        If Len(Trim$(In_Bfu)) > 0 Then
            '階を加味した梁番号
            This_File = Data_Dir & "\Temp\Gir_Ele_" & Set_Ident_Code(In_Bfu) & ".tmp"
            'ファイルの存在チェック(この時点で存在しない場合はゼロ抜け)
            If Not Len(Dir$(This_File)) > 0 Then
                'ファイルの存在チェック
                'この時点で存在しない場合は床符号をゼロ抜け符号として扱う。
                This_File = Data_Dir & "\Temp\Gir_Ele_" & Set_Ident_Code("0" & In_fug) & ".tmp"
                ' This candidate must both exist and be non-empty. The first candidate, keyed by
                ' In_Bfu, was accepted on existence alone.
                If Len(Dir$(This_File)) > 0 AndAlso FileLen(This_File) > 0 Then
                    '存在すればOK
                Else
                    'ファイルの存在チェック
                    'この時点で存在しない場合は床符号をゼロ抜け符号として扱う。
                    This_File = Data_Dir & "\Temp\Gir_Ele_" & Set_Ident_Code(In_fug) & ".tmp"
                    ' Only this third candidate sets zero. An existing but empty file ends the
                    ' call with cleared fields, just like a missing one.
                    If Len(Dir$(This_File)) > 0 Then
                        If FileLen(This_File) > 0 Then
                            'ゼロ抜けフラグON
                            zero = True
                        Else
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                End If
            End If
            '各データ
            FileOpen(11, This_File, OpenMode.Input)
            ' The widest lines Gir_Ele_Put writes, RC主筋補助２ and RC腹筋, have ten fields and are read
            ' up to Tmp(9), which is within this upper bound of 10.
            All = 10
            ReDim Tmp(All)
            Dim Buff_Tmp As String = ""
            Dim Tmp_Token As String = ""
            ' Gir_Bfu takes In_Bfu even when a fallback file keyed by In_fug is loaded. A later
            ' Gir_Ele_Put therefore writes lines keyed by In_Bfu.
            Gir_Bfu = In_Bfu
            Do While Not EOF(11)
                Buff_Tmp = LineInput(11)
                ' ReDim without Preserve empties Tmp on every line. A shorter line cannot leave
                ' values from the previous line in its higher slots.
                ReDim Tmp(All)
                Call Line_Analysis_IO(Buff_Tmp, Tmp, All)
                ' Tmp(1) is the tag, the second field after the member key. Unknown tags fall
                ' through the Select Case and are ignored, and a tag that appears again later in
                ' the file overwrites the earlier values.
                Tmp_Token = Tmp(1)
                Select Case Tmp_Token
                    ' The 部材符号 line supplies the layer and the code in the order Gir_Ele_Put
                    ' writes them.
                    Case "部材符号"
                        Gir_Sou = Tmp(2)
                        Gir_Fug = Tmp(3)
                    Case "作図符号"
                        Gir_Sfu = Tmp(2)
                    Case "梁種別"
                        Gir_G_b = Tmp(2)
                        Gir_Koz = Tmp(3)
                        Gir_Kis = Tmp(4)
                    Case "RC断面種類"
                        Gir_Rc_Pos = Tmp(2)
                    Case "RC位置"
                        Gir_Rc_Ps(0) = Tmp(2)
                        Gir_Rc_Ps(1) = Tmp(3)
                        Gir_Rc_Ps(2) = Tmp(4)
                    Case "RC梁幅"
                        Gir_Rc_Bb(0) = Tmp(2)
                        Gir_Rc_Bb(1) = Tmp(3)
                        Gir_Rc_Bb(2) = Tmp(4)
                    Case "RC梁背"
                        Gir_Rc_Dd(0) = Tmp(2)
                        Gir_Rc_Dd(1) = Tmp(3)
                        Gir_Rc_Dd(2) = Tmp(4)
                    Case "RCﾊﾝﾁ"
                        Gir_Rc_Hl(0) = Tmp(2)
                        Gir_Rc_Hl(1) = Tmp(3)
                    Case "RC主筋径"
                        Gir_Bar_k = Tmp(2)
                    Case "RC主筋補助１"
                        Gir_Bar_z = Tmp(2)
                        Gir_Bar_jnt = Tmp(3)
                        Gir_Bar_tei = Tmp(4)
                    ' The order here must mirror the Put line exactly: joint codes start-top,
                    ' start-bottom, end-top, end-bottom, then the cut codes in the same order.
                    Case "RC主筋補助２"
                        Gir_Bar_tei_i_up = Tmp(2)
                        Gir_Bar_tei_i_dn = Tmp(3)
                        Gir_Bar_tei_j_up = Tmp(4)
                        Gir_Bar_tei_j_dn = Tmp(5)
                        Gir_Bar_cut_i_up = Tmp(6)
                        Gir_Bar_cut_i_dn = Tmp(7)
                        Gir_Bar_cut_j_up = Tmp(8)
                        Gir_Bar_cut_j_dn = Tmp(9)
                    Case "RC主筋上端本数"
                        Gir_Bar_up_n(0) = Tmp(2)
                        Gir_Bar_up_n(1) = Tmp(3)
                        Gir_Bar_up_n(2) = Tmp(4)
                    Case "RC主筋上余長"
                        Gir_Bar_yol_i_up = Tmp(2)
                        Gir_Bar_yol_c_up = Tmp(3)
                        Gir_Bar_yol_j_up = Tmp(4)
                    Case "RC主筋下端本数"
                        Gir_Bar_dn_n(0) = Tmp(2)
                        Gir_Bar_dn_n(1) = Tmp(3)
                        Gir_Bar_dn_n(2) = Tmp(4)
                    Case "RC主筋下余長"
                        Gir_Bar_yol_i_dn = Tmp(2)
                        Gir_Bar_yol_c_dn = Tmp(3)
                        Gir_Bar_yol_j_dn = Tmp(4)
                    Case "RCSTP径"
                        Gir_Stp_k(0) = Tmp(2)
                        Gir_Stp_k(1) = Tmp(3)
                        Gir_Stp_k(2) = Tmp(4)
                    Case "RCSTP材種"
                        Gir_Stp_z(0) = Tmp(2)
                        Gir_Stp_z(1) = Tmp(3)
                        Gir_Stp_z(2) = Tmp(4)
                    Case "RCSTP補助１"
                        Gir_Stp_typ = Tmp(2)
                        Gir_Stp_jnt = Tmp(3)
                        Gir_Stp_jntl = Tmp(4)
                    Case "RCSTP本数"
                        Gir_Stp_n(0) = Tmp(2)
                        Gir_Stp_n(1) = Tmp(3)
                        Gir_Stp_n(2) = Tmp(4)
                    Case "RCSTPﾋﾟｯﾁ"
                        Gir_Stp_p(0) = Tmp(2)
                        Gir_Stp_p(1) = Tmp(3)
                        Gir_Stp_p(2) = Tmp(4)
                    ' The counts come from slots 2 to 4, then diameter, adjust code, material and
                    ' the two joint values from slots 5 to 9, matching the ten-field line from
                    ' Put.
                    Case "RC腹筋"
                        Gir_Har_n(0) = Tmp(2)
                        Gir_Har_n(1) = Tmp(3)
                        Gir_Har_n(2) = Tmp(4)
                        Gir_Har_k = Tmp(5)
                        Gir_Har_t = Tmp(6)
                        Gir_Har_z = Tmp(7)
                        Gir_Har_jnt = Tmp(8)
                        Gir_Har_jntl = Tmp(9)
                    Case "RC幅止筋"
                        Gir_Hab_n(0) = Tmp(2)
                        Gir_Hab_n(1) = Tmp(3)
                        Gir_Hab_n(2) = Tmp(4)
                        Gir_Hab_k = Tmp(5)
                        Gir_Hab_z = Tmp(6)
                    Case "RC補助筋"
                        Gir_Hoj_k = Tmp(2)
                        Gir_Hoj_z = Tmp(3)
                        Gir_Hoj_n = Tmp(4)
                        Gir_Hoj_l = Tmp(5)
                        Gir_Hoj_jntl = Tmp(6)
                        Gir_Hoj_teL = Tmp(7)
                        Gir_Hoj_teR = Tmp(8)
                    Case "S断面種類"
                        Gir_Ste_Pos = Tmp(2)
                    Case "S位置"
                        Gir_Ste_Ps(0) = Tmp(2)
                        Gir_Ste_Ps(1) = Tmp(3)
                        Gir_Ste_Ps(2) = Tmp(4)
                    Case "S母材"
                        Gir_Ste_koz(0) = Tmp(2)
                        Gir_Ste_koz(1) = Tmp(3)
                        Gir_Ste_koz(2) = Tmp(4)
                    Case "Sﾌﾗﾝｼﾞ工種"
                        Gir_Ste_zaf(0) = Tmp(2)
                        Gir_Ste_zaf(1) = Tmp(3)
                        Gir_Ste_zaf(2) = Tmp(4)
                    Case "Sｳｴｯﾌﾞ工種"
                        Gir_Ste_zaw(0) = Tmp(2)
                        Gir_Ste_zaw(1) = Tmp(3)
                        Gir_Ste_zaw(2) = Tmp(4)
                    Case "S継手"
                        Gir_Ste_jnt(0) = Tmp(2)
                        Gir_Ste_jnt(1) = Tmp(3)
                    Case "S仕口"
                        Gir_Ste_sig(0) = Tmp(2)
                        Gir_Ste_sig(1) = Tmp(3)
                    Case "S被り"
                        Gir_Ste_cov = Tmp(2)
                    Case "S芯"
                        Gir_Ste_sin = Tmp(2)
                    Case "地業"
                        Gir_Cig_Stc = Tmp(2)        'ｺﾝｸﾘｰﾄ工種基準強度
                        Gir_Cig_Sai = Tmp(3)        '最大骨材径
                        Gir_Cig_Dew = Tmp(4)        '打設厚さ
                        ' These two values follow the three concrete values on the 地業 line, in the
                        ' same order Gir_Ele_Put writes them.
                        Gir_Gl = Tmp(5)
                        Gir_Toko = Tmp(6)
                    Case "使用材料"
                        Gir_Zcon = Tmp(2)
                        Gir_Zwak = Tmp(3)
                    Case "ｽﾀｯﾄﾞ"
                        Gir_Std_kom = Tmp(2)
                        Gir_std_h = Tmp(3)
                        Gir_std_ret = Tmp(4)
                        Gir_std_pic = Tmp(5)
                End Select
            Loop
            ' Closing here frees file number 11, which Gir_Ele_Put also uses.
            FileClose(11)
        End If
    End Sub
    '----------------------------------------------------------
End Module
