''' <summary>
''' Computes reinforced-concrete column take-off quantities from a line-based input file.
''' Calc_Rc_Col reads the file and fills the module-level fields with one record per 区分番号 header.
''' When the next header or the end of file closes a record whose work division matches, it calls
''' RC_Col. RC_Col finds the members above and below through the shared Col_, Gir_, Fnd_ and Wpl_
''' lists and derives the clear height and end lengths; it then prints concrete, formwork and bar
''' lines through Output_Line and books totals through Out_Bui_Syuukei. Data_Clr must run between
''' records, because detail lines only overwrite the fields they carry. Set_Bar_Data copies the
''' shared Col_ bar data before Col_Ele_Get for a neighbour replaces it, while Calc_Bar_Renzoku and
''' Calc_Panel work only on their arguments.
''' </summary>
Module Module_Calc_Rc_Col
    '
    '   ＲＣ積算－－－柱
    '

    Private err_string As String = "" '入力チェックＥＲＲメッセージ

    Private no As String = ""      '区分番号
    ''' <summary>
    ''' sou1 and sou2 are layer names that RC_Col looks up in rc_vol_Z_nam. Both must be non-blank
    ''' and both must be found, and the index of sou1 must not exceed that of sou2; otherwise the
    ''' record is reported and not computed.
    ''' </summary>
    Private sou1 As String = ""    '算入層1
    Private sou2 As String = ""    '算入層2
    Private com As String = ""    'コメント
    ''' <summary>
    ''' bai is kept as the text read. Each quantity is multiplied by Val(bai), so a blank or
    ''' non-numeric value makes the multiplied totals 0, while RSet prints the raw text.
    ''' </summary>
    Private bai As String = ""    '倍数
    ''' <summary>
    ''' kbn is compared, trimmed, with the koj_kbn argument of Calc_Rc_Col, and only a record that
    ''' matches is computed.
    ''' </summary>
    Private kbn As String = ""    '工事区分
    Private koz As String = ""    '構造
    ''' <summary>
    ''' fug is the column code from the 柱配置 line. RC_Col requires it in Col_fu and loads its section
    ''' and bar data through Col_Ele_Get.
    ''' </summary>
    Private fug As String = ""    '柱 配置

    ''' <summary>
    ''' kaidaka is read only when calc contains 基本ｽﾊﾟﾝ; there Val(kaidaka)/1000 replaces the
    ''' top-layer level lav2.
    ''' </summary>
    Private kaidaka As String = ""      '柱の階高
    ''' <summary>
    ''' calc selects the height method. If it contains 内法長さ, the clear span uch and the end lengths
    ''' puh and pdh are used as read from the 直接入力値 line; otherwise RC_Col derives them from storey
    ''' heights and the beams at both ends.
    ''' </summary>
    Private calc As String = ""      '柱の計算基準

    ''' <summary>
    ''' uch is in metres. When calc does not contain 内法長さ, it is replaced by UH_in - DH_lv, and
    ''' RC_Col stops the record if it ends up zero or negative.
    ''' </summary>
    Private uch As Double     '内法スパン

    ''' <summary>
    ''' puh and pdh are the lengths above and below the clear span, in metres. puh is added to uch
    ''' for the concrete length unless the top member is a beam, and both feed the bar anchorage and
    ''' panel hoop lengths.
    ''' </summary>
    Private puh As Double     '柱上部内法長さ
    Private pdh As Double     '柱下部内法長さ

    ''' <summary>
    ''' cgl is the starting height for the below-GL concrete quantity, before RC_Col clamps it to
    ''' the part of the column below Genkyou_Gl_lvl.
    ''' </summary>
    Private cgl As Double      '躯体増GL(被り拾い)
    ''' <summary>
    ''' A k_h greater than 0 adds a foundation pass (j = 1) in RC_Col. When the foot member is a
    ''' foundation, k_h is recomputed as DH_lv minus f_z.
    ''' </summary>
    Private k_h As Double     'FGL-TOS(基礎天端まで)
    Private fgl As Double      '基準高さよりのFGL

    ''' <summary>
    ''' u_fu and d_fu are the codes of the members at the top and at the foot. RC_Col looks each up
    ''' as a column first, then as a beam, and d_fu also as a foundation. u_lv and d_lv are level
    ''' offsets added to the computed end heights.
    ''' </summary>
    Private u_fu As String   '上部接続部材
    Private u_lv As Double    '上部接続部材のレベル
    Private d_fu As String   '下部接続部材
    Private d_lv As Double    '下部接続部材のレベル

    ''' <summary>
    ''' max = 3 gives each placement array four slots, index 0 to 3, matching the four beam or wall
    ''' entries read from one input line.
    ''' </summary>
    Private Const max As Short = 3    '柱補助配置最大数(0-3

    ''' <summary>
    ''' The symbol and level arrays are filled from the 柱頭梁配置 and 柱脚梁配置 lines. RC_Col looks up width
    ''' and depth in Gir_bb and Gir_dd by matching the symbol against Gir_fu; both stay 0 when
    ''' nothing matches.
    ''' </summary>
    Private g_f_u(max) As String   '柱梁上部配置
    Private g_b_u(max) As Double   '柱梁上部配置幅
    Private g_d_u(max) As Double   '柱梁上部配置せい
    Private g_l_u(max) As Double   '柱梁上部配置レベル

    Private g_f_d(max) As String   '柱梁下部配置
    Private g_b_d(max) As Double   '柱梁下部配置幅
    Private g_d_d(max) As Double   '柱梁下部配置せい
    Private g_l_d(max) As Double   '柱梁下部配置レベル

    ''' <summary>
    ''' wfu and w_h come from the 壁配置 line. w_t is taken from Wpl_at by matching wfu against Wpl_fu,
    ''' and a wall with a thickness but no height gets uch as its height.
    ''' </summary>
    Private wfu(max) As String  '壁上部配置符号
    Private w_t(max) As Double  '壁上部配置厚み
    Private w_h(max) As Double  '壁上部配置高さ

    ''' <summary>
    ''' f_z, i_z and j_z are absolute levels in metres from the 柱絶対座標値 line. In the derived-height
    ''' path RC_Col overwrites i_z and j_z with DH_lv and UH_lv, and overwrites f_z with the
    ''' foundation level when the foot is a foundation.
    ''' </summary>
    Private f_z As Double        '柱脚高さ
    Private i_z As Double        '柱脚高さ 外法1(立上り面)
    Private j_z As Double        '柱頭高さ
    '
    '  算定 - RC - 柱
    '
    '    [ 入力ファイル ]  RC_Col_k.dat : 拾出情報（区分番号） 
    '
    Private Bar_k As String = ""       '主筋径    
    Private Bar_z As String = ""       '主筋材料
    ''' <summary>
    ''' The bar fields from Bar_k through Dhp_y are refilled by Set_Bar_Data on every pass and are
    ''' not touched by Data_Clr. For Bar_x and Bar_y, index 0 is the head-side count and index 1 the
    ''' base-side count, as RC_Col uses them for k_xno1 and k_yno1.
    ''' </summary>
    Private Bar_x(1) As String      '主筋本数X
    Private Bar_y(1) As String      '主筋本数Y
    Private Bar_jnt_kei As String   '鉄筋継手形状    ←→ update add
    Private Bar_tei_kei As String   '鉄筋定着形状    ←→ update add
    Private Bar_top_kei As String   '頭部定着形状    ←→ update add

    ''' <summary>
    ''' Hop_ index 0 and 1 are the two hoop zones. When all six fields agree, RC_Col outputs one
    ''' zone over the full clear span instead of two halves.
    ''' </summary>
    Private Hop_k(1) As String      'HOOP径
    Private Hop_z(1) As String      'HOOP材料
    Private Hop_x(1) As String      'HOOP配筋X
    Private Hop_y(1) As String      'HOOP配筋Y
    Private Hop_p(1) As String      'HOOP配筋間隔
    Private Hop_t(1) As String      'HOOPタイプ   ←→ update add

    ''' <summary>
    ''' Pan_ index 0 is used for the panel hoops of the shaft pass over puh, and index 1 for the
    ''' hoops of the foundation pass.
    ''' </summary>
    Private Pan_k(1) As String      'ﾊﾟﾈﾙ径
    Private Pan_z(1) As String      'ﾊﾟﾈﾙ材料
    Private Pan_x(1) As String      'ﾊﾟﾈﾙ配筋X
    Private Pan_y(1) As String      'ﾊﾟﾈﾙ配筋Y
    Private Pan_p(1) As String      'ﾊﾟﾈﾙ配筋間隔
    Private Pan_t(1) As String      'ﾊﾟﾈﾙタイプ   ←→ update add

    Private Bar2_k As String = ""       '第2主筋径    ←→ update add
    Private Bar2_z As String = ""       '第2主筋材料  ←→ update add
    Private Bar2_x As String = ""       '第2主筋本数X ←→ update add
    Private Bar2_y As String = ""       '第2主筋本数Y ←→ update add
    Private Bar2_jnt_kei As String = ""   '鉄筋継手形状    ←→ update add
    Private Bar2_tei_kei As String = ""   '鉄筋定着形状    ←→ update add
    Private Bar2_top_kei As String   '頭部定着形状    ←→ update add

    ''' <summary>
    ''' The auxiliary-bar count is 2 * (Hoj_x + Hoj_y), with no corner deduction. Hoj_tei_keiU and
    ''' Hoj_tei_keiD are passed to Calc_Bar_Length to get the top and bottom anchorage lengths.
    ''' </summary>
    Private Hoj_k As String = ""       '柱補助筋径
    Private Hoj_z As String = ""       '柱補助筋材料
    Private Hoj_x As String = ""       '柱補助筋本数X
    Private Hoj_y As String = ""       '柱補助筋本数Y
    Private Hoj_jnt_kei As String = ""   '鉄筋継手形状    ←→ update add
    Private Hoj_tei_keiU As String = ""   '上部定着形状  ←→ update add
    Private Hoj_tei_keiD As String = ""   '下部定着形状  ←→ update add

    ''' <summary>
    ''' Sin_kx and Sin_ky are in millimetres. Twice each value is taken off Dx and Dy when the
    ''' cage-bar widths for core bars are printed.
    ''' </summary>
    Private Sin_k As String = ""       '柱芯鉄筋径
    Private Sin_z As String = ""       '柱芯鉄筋材料
    Private Sin_x As String = ""       '柱芯鉄筋本数X
    Private Sin_y As String = ""       '柱芯鉄筋本数Y
    Private Sin_kx As String = ""      'スペースX
    Private Sin_ky As String = ""      'スペースY
    Private Sin_jnt_kei As String = ""   '鉄筋継手形状    ←→ update add
    Private Sin_tei_kei As String = ""   '鉄筋定着形状    ←→ update add
    Private Sin_top_kei As String   '頭部定着形状

    Private Dhp_t As String = ""       'ﾀﾞｲﾔHOOPタイプ
    Private Dhp_k As String = ""       'ﾀﾞｲﾔHOOP径
    Private Dhp_z As String = ""       'ﾀﾞｲﾔHOOP材料
    Private Dhp_p As String = ""       'ﾀﾞｲﾔHOOP間隔
    Private Dhp_x As String = ""      'X方向本数
    Private Dhp_y As String = ""      'Y方向本数

    '*****************************************
    '   上部により情報定義(扱いは下部と同じ)
    '*****************************************
    ''  柱情報
    Private up_Col_fu As String = ""       '上部柱 符号
    ''' <summary>
    ''' up_Col_dx and up_Col_dy hold the upper column's size text in millimetres. They are compared
    ''' with Dx and Dy to decide on extra panel hoops, and are read only while up_Col_fu is
    ''' non-blank.
    ''' </summary>
    Private up_Col_dx As String = ""       '上部柱 Dx寸法
    Private up_Col_dy As String = ""       '上部柱 Dy寸法
    ''  
    Private up_Bar_k As String = ""       '上部主筋径
    ''' <summary>
    ''' The up_ fields are cleared on every Set_Bar_Data call and filled only when an upper column
    ''' code is given, so blank values mean there is no continuing column above.
    ''' </summary>
    Private up_Bar_x(1) As String      '上部主筋本数X
    Private up_Bar_y(1) As String      '上部主筋本数Y
    Private up_Hop_k(1) As String      '上部HOOP径
    Private up_Hop_x(1) As String      '上部HOOP配筋X
    Private up_Hop_y(1) As String      '上部HOOP配筋Y
    Private up_Hop_p(1) As String      '上部HOOP配筋間隔
    Private up_Pan_k(1) As String      '上部ﾊﾟﾈﾙ径
    Private up_Pan_x(1) As String      '上部ﾊﾟﾈﾙ配筋X
    Private up_Pan_y(1) As String      '上部ﾊﾟﾈﾙ配筋Y
    Private up_Pan_p(1) As String      '上部ﾊﾟﾈﾙ配筋間隔
    Private up_Bar2_k As String = ""       '上部第2主筋径    ←→ update add
    Private up_Bar2_x As String = ""       '上部第2主筋本数X ←→ update add
    Private up_Bar2_y As String = ""       '上部第2主筋本数Y ←→ update add
    Private up_Hoj_k As String = ""       '上部柱補助筋径
    Private up_Hoj_x As String = ""       '上部柱補助筋本数X
    Private up_Hoj_y As String = ""       '上部柱補助筋本数Y
    Private up_Sin_k As String = ""       '上部柱芯鉄筋径
    Private up_Sin_x As String = ""       '上部柱芯鉄筋本数X
    Private up_Sin_y As String = ""       '上部柱芯鉄筋本数Y
    Private up_Sin_kx As String = ""      '上部スペースX
    Private up_Sin_ky As String = ""      '上部スペースY

    '*****************************************
    '  下部により情報定義
    '*****************************************
    Private dn_Bar_k As String = ""       '下部主筋径
    ''' <summary>
    ''' The dn_ fields mirror the up_ fields for the column below, and they decide how many bars
    ''' continue downward.
    ''' </summary>
    Private dn_Bar_x(1) As String      '下部主筋本数X
    Private dn_Bar_y(1) As String      '下部主筋本数Y
    Private dn_Hop_k(1) As String      '下部HOOP径
    Private dn_Hop_x(1) As String      '下部HOOP配筋X
    Private dn_Hop_y(1) As String      '下部HOOP配筋Y
    Private dn_Hop_p(1) As String      '下部HOOP配筋間隔
    Private dn_Pan_k(1) As String      '下部ﾊﾟﾈﾙ径
    Private dn_Pan_x(1) As String      '下部ﾊﾟﾈﾙ配筋X
    Private dn_Pan_y(1) As String      '下部ﾊﾟﾈﾙ配筋Y
    Private dn_Pan_p(1) As String      '下部ﾊﾟﾈﾙ配筋間隔
    Private dn_Bar2_k As String = ""       '下部第2主筋径    ←→ update add
    Private dn_Bar2_x As String = ""       '下部第2主筋本数X ←→ update add
    Private dn_Bar2_y As String = ""       '下部第2主筋本数Y ←→ update add
    Private dn_Hoj_k As String = ""       '下部柱補助筋径
    Private dn_Hoj_x As String = ""       '下部柱補助筋本数X
    Private dn_Hoj_y As String = ""       '下部柱補助筋本数Y
    Private dn_Sin_k As String = ""       '下部柱芯鉄筋径
    Private dn_Sin_x As String = ""       '下部柱芯鉄筋本数X
    Private dn_Sin_y As String = ""       '下部柱芯鉄筋本数Y
    Private dn_Sin_kx As String = ""      '下部スペースX
    Private dn_Sin_ky As String = ""      '下部スペースY

    ''' <summary>
    ''' Reads the take-off file at inp_path line by line and passes each finished record to RC_Col.
    ''' In_case must be 一連 or 個別, koj_kbn selects which records are computed, and err_path is
    ''' deleted first and then recreated for the error report.
    ''' </summary>
    Public Sub Calc_Rc_Col(ByVal In_case As String, ByVal koj_kbn As String, ByVal inp_path As String, ByVal err_path As String)
        Dim buf As String               ' 入力バッファー
        Dim data() As Object            ' 行データ

        '
        If Len(In_case) <= 0 Then Exit Sub
        '	出力ファイルが存在する場合は削除する
        If Len(Dir(err_path)) > 0 Then Kill(err_path)
        '   入力ファイルが存在しない場合は処理終了
        If Len(Dir(inp_path)) <= 0 Then Exit Sub
        ' A missing or empty input file ends the run after the old error report has already been
        ' deleted, so no stale report is left behind.
        If FileLen(inp_path) <= 0 Then Exit Sub
        ' Opening for output creates the report file or truncates an existing one.
        FileOpen(131, err_path, OpenMode.Output)
        Dim koj_kbn_title As String = ""
        '2012-11-28
        If Len(Trim(koj_kbn)) > 0 Then
            ' koj_kbn is cut to 20 characters with FixStr and trimmed before it goes into the
            ' title; a blank division leaves this part out.
            koj_kbn_title = "≪ " & Trim(FixStr(koj_kbn, 20)) & " ≫"
        End If
        '   Err Rep ﾀｲﾄﾙ
        If In_case = "一連" Then
            ' The title uses Rcichiren_nam(1) or Rckobetu_nam(1) depending on In_case. Any other
            ' In_case value ends the run before the input file is opened.
            err_string = "■■■" & koj_kbn_title & Rcichiren_nam(1) & "ｴﾗｰﾒｯｾｰｼﾞ"
        ElseIf In_case = "個別" Then
            err_string = "■■■" & koj_kbn_title & Rckobetu_nam(1) & "ｴﾗｰﾒｯｾｰｼﾞ"
        Else
            Exit Sub
        End If


        ' Every message in this module is written with PrintLine and added to List_err. Assigning
        ' the index returned by Items.Add makes the new entry the selected one.
        PrintLine(111, err_string)
        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)


        FileOpen(1, inp_path, OpenMode.Input)
        ' data has 41 elements, 0 to 40. Line_Analysis_IO fills it from one line, and the branches
        ' below read fixed positions from it.
        Dim data_n As Integer = 40
        ReDim data(data_n)

        ' fl_Ketugou_st blocks every detail line until the next header. It is set for records
        ' marked × in field 4 and for records of another work division.
        Dim fl_Ketugou_st As Boolean = False        '内部結合開始フラグ   '2013-07-21
        ' fl_Title says the record now held passed the header checks and must be computed when the
        ' next header or the end of file arrives.
        Dim fl_Title As Boolean = False        '処理対象フラグ   '2013-07-21

        While Not EOF(1)

            ' 行データの取り込み
            buf = LineInput(1)
            ' Re-dimensioning for each line clears the values left by the previous line, so
            ' positions missing from a short line read as Nothing rather than as old data.
            ReDim data(data_n)
            Line_Analysis_IO(buf, data, data_n)


            '  区分番号行
            If InStr(1, buf, "区分番号") Then
                ' InStr returns a 1-based position or 0, and If treats any non-zero position as
                ' True. A new header closes the previous record, so RC_Col must run here before
                ' Data_Clr wipes the fields it reads.
                If fl_Title Then  '2013-07-21
                    '---------------------------------
                    '   Rc-柱の処理
                    '---------------------------------
                    Call RC_Col(In_case)
                End If
                fl_Title = False
                Data_Clr()

                ' no is stored before the skip checks, so the warnings about this header can name
                ' it.
                no = data(2)
                fl_Ketugou_st = False
                '公共工事項目Espro形式指定の場合 Start
                If Len(Trim(data(4))) > 0 Then  '2012-11-28
                    ' Only the first character of field 4 is tested. A × marks a record to skip,
                    ' and fl_Title stays False, so the record is never computed.
                    If Mid(data(4), 1, 1) = "×" Then
                        fl_Ketugou_st = True  '内部結合開始フラグ '2013-07-21
                        Continue While
                    End If
                End If
                '公共工事項目Espro形式指定の場合 End

                If Len(Trim(data(3))) <= 0 Then
                    ' A blank member code gives a warning but leaves fl_Ketugou_st False, so the
                    ' detail lines still load into the fields. Because fl_Title is False, they are
                    ' discarded at the next header.
                    err_string = "war: 部材符号が空白です。◆" & "" & no
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                    Continue While
                End If
                com = data(4)
                sou1 = data(5)
                sou2 = data(6)
                bai = data(7)
                kbn = data(8)
                ' A record from another work division is skipped in the same way. fl_Title marks
                ' the record now held as one to compute.
                If Trim(koj_kbn) <> Trim(kbn) Then
                    fl_Ketugou_st = True  '内部結合開始フラグ '2013-07-21
                    Continue While
                Else
                    fl_Title = True  '2013-07-21
                End If

            ElseIf Not fl_Ketugou_st And InStr(buf, "柱配置") Then
                ' Not applied to a Boolean gives True, which converts to -1, and -1 And any
                ' non-zero InStr position is non-zero, so the bitwise And works as a logical test.
                ' Only the first matching branch runs for a line. A 柱頭梁配置 or 柱脚梁配置 line does not
                ' contain the substring 柱配置, so it is not caught here.
                fug = data(2)
                kaidaka = data(3)
                calc = data(4)

            ElseIf Not fl_Ketugou_st And InStr(buf, "直接入力値") Then
                ' Millimetre inputs become metres; for example, 3250 gives 3.25 before Trim_Keta
                ' with 2. These six values are used as given only when calc contains 内法長さ.
                uch = Trim_Keta(Val(data(2)) / 1000, 2)
                puh = Trim_Keta(Val(data(3)) / 1000, 2)
                pdh = Trim_Keta(Val(data(4)) / 1000, 2)
                cgl = Trim_Keta(Val(data(5)) / 1000, 2)
                k_h = Trim_Keta(Val(data(6)) / 1000, 2)
                fgl = Trim_Keta(Val(data(7)) / 1000, 2)
            ElseIf Not fl_Ketugou_st And InStr(buf, "柱絶対座標値") Then
                ' These absolute levels are divided by 1000 but not passed through Trim_Keta.
                i_z = Val(data(2)) / 1000
                j_z = Val(data(3)) / 1000
                f_z = Val(data(4)) / 1000
            ElseIf Not fl_Ketugou_st And InStr(buf, "柱頭接続部材") Then
                u_fu = data(2)
                u_lv = Trim_Keta(Val(data(3)) / 1000, 2)
            ElseIf Not fl_Ketugou_st And InStr(buf, "柱脚接続部材") Then
                d_fu = data(2)
                d_lv = Trim_Keta(Val(data(3)) / 1000, 2)
            ElseIf Not fl_Ketugou_st And InStr(1, buf, "柱頭梁配置") Then
                ' Each 柱頭梁配置 line carries four symbol and level pairs in fields 2 to 9. Blank
                ' symbols are skipped later by Calc_Panel and by the width lookup.
                g_f_u(0) = data(2)
                g_l_u(0) = Trim_Keta(Val(data(3)) / 1000, 3)
                g_f_u(1) = data(4)
                g_l_u(1) = Trim_Keta(Val(data(5)) / 1000, 3)
                g_f_u(2) = data(6)
                g_l_u(2) = Trim_Keta(Val(data(7)) / 1000, 3)
                g_f_u(3) = data(8)
                g_l_u(3) = Trim_Keta(Val(data(9)) / 1000, 3)
            ElseIf Not fl_Ketugou_st And InStr(1, buf, "柱脚梁配置") Then
                g_f_d(0) = data(2)
                g_l_d(0) = Trim_Keta(Val(data(3)) / 1000, 3)
                g_f_d(1) = data(4)
                g_l_d(1) = Trim_Keta(Val(data(5)) / 1000, 3)
                g_f_d(2) = data(6)
                g_l_d(2) = Trim_Keta(Val(data(7)) / 1000, 2)
                g_f_d(3) = data(8)
                g_l_d(3) = Trim_Keta(Val(data(9)) / 1000, 2)
            ElseIf Not fl_Ketugou_st And InStr(1, buf, "壁配置") Then
                ' Wall entries are four fields apart, with the symbol at 2, 6, 10, 14 and the
                ' height at 4, 8, 12, 16; the fields between them are not read here.
                wfu(0) = data(2)
                w_h(0) = Trim_Keta(Val(data(4)) / 1000, 2)
                wfu(1) = data(6)
                w_h(1) = Trim_Keta(Val(data(8)) / 1000, 2)
                wfu(2) = data(10)
                w_h(2) = Trim_Keta(Val(data(12)) / 1000, 2)
                wfu(3) = data(14)
                w_h(3) = Trim_Keta(Val(data(16)) / 1000, 2)
            End If

        End While
        ' The last record has no following header, so it is computed here if it passed the checks.
        If fl_Title Then  '2013-07-21
            '---------------------------------
            '   Rc-柱の処理
            '---------------------------------
            Call RC_Col(In_case)
        End If
        FileClose(1)
        FileClose(131)
    End Sub
    ''' <summary>
    ''' Resets the record fields before a new header's details are read. The bar fields are left
    ''' alone because Set_Bar_Data reloads them. f_z, i_z and j_z keep their values until an 柱絶対座標値
    ''' line or RC_Col sets them.
    ''' </summary>
    Private Sub Data_Clr()
        no = ""      '区分番号
        sou1 = ""
        sou2 = ""
        com = ""
        bai = ""
        kbn = ""
        fug = ""
        kaidaka = ""
        calc = ""

        uch = 0     '内法スパン
        puh = 0     '柱上部内法長さ
        pdh = 0     '柱下部内法長さ
        cgl = 0      '躯体増GL(被り拾い)
        k_h = 0     'FGL-TOS(基礎天端まで)
        fgl = 0      '基準高さよりのFGL
        u_fu = ""   '上部接続部材
        u_lv = 0    '上部接続部材のレベル
        d_fu = ""   '下部接続部材
        d_lv = 0    '下部接続部材のレベル
        ' ReDim without Preserve gives new four-slot arrays of empty strings and zeros. RC_Col
        ' relies on this to treat unmatched beams and walls as having width, depth and thickness
        ' 0.
        ReDim g_f_u(max)   '梁 符号
        ReDim g_b_u(max)   '幅
        ReDim g_d_u(max)   'せい
        ReDim g_l_u(max)   'レベル
        ReDim g_f_d(max)   '梁 符号
        ReDim g_b_d(max)   '幅
        ReDim g_d_d(max)   'せい
        ReDim g_l_d(max)   'レベル
        ReDim wfu(max)  '壁上部配置符号
        ReDim w_t(max)  '壁上部配置厚み
        ReDim w_h(max)  '壁上部配置高さ
    End Sub
    ''' <summary>
    ''' Computes one column record from the module fields. It finds the members at both ends, checks
    ''' the layers and derives the clear height. Then, for the foundation pass if there is one and
    ''' for the shaft pass, it outputs concrete, formwork, main bars and hoops, followed once by
    ''' auxiliary bars and diagonal hoops. A failed check prints a message and ends the record.
    ''' </summary>
    Private Sub RC_Col(ByVal In_case As String)
        Dim i As Integer
        Dim v1_no As Integer    '1-99:算入層1
        Dim v2_no As Integer    '1-99:算入層2

        Dim fl_find As Boolean
        Dim CHK_UH As Double     '上部梁せい
        Dim CHK_DH As Double     '下部部材せい   '2013-04-23
        Dim Sita_lv As Double    '下部接続部材のレベル
        Dim Kiso_df As Double    '基礎の深さ
        Dim UH_lv As Double      '柱頭高さ
        Dim UH_in As Double      '柱頭内法高さ
        Dim DH_lv As Double      '柱脚高さ

        err_string = ""
        Dim C_or_B As String = ""       '上部部材区分
        Dim C_or_B2 As String = ""      '下部部材区分

        If Len(Trim(u_fu)) > 0 Then
            '
            ' ----- 上部部材が柱の場合(柱符号を探す)-
            '
            For i = 0 To Col_n
                ' Col_fu is searched first, and a hit jumps past the beam search, so a code
                ' present in both lists counts as a column. Only a beam hit sets CHK_UH, the beam
                ' depth in metres.
                If u_fu = Col_fu(i) Then
                    C_or_B = "柱"
                    GoTo fugUezuke
                End If
            Next i
            For i = 0 To Gir_n
                If u_fu = Gir_fu(i) Then
                    C_or_B = "梁"
                    CHK_UH = Trim_Keta(Val(Gir_dd(i)) / 1000, 3)
                    Exit For
                End If
            Next i
        End If
' Reached from a column hit or after the beam search. C_or_B stays empty when u_fu is blank or
' matches nothing, and the end levels then come from the top beams alone.
fugUezuke:
        Dim Kui_kcv As Double = 0         '杭頭高さ
        Dim Kiso_bh As Double = 0         '基礎の高さ
        Dim Ashio_flg As Boolean = False  '2013-12-16
        Dim Ahi_flg As Boolean = False  '2014-01-28
        If Len(Trim(d_fu)) > 0 Then
            '
            ' ----- 下部部材が柱の場合(柱符号を探す)-
            '
            For i = 0 To Col_n
                ' The bottom member is looked up in the order column, beam, foundation. The first
                ' match decides C_or_B2, CHK_DH and Sita_lv, which then set how DH_lv and pdh are
                ' derived.
                If d_fu = Col_fu(i) Then
                    C_or_B2 = "柱"
                    CHK_DH = Trim_Keta(Val(Col_dd(i)) / 1000, 3)
                    ' A column below adds no level offset, while a beam below uses d_lv.
                    Sita_lv = 0
                    GoTo fugSitazuke
                End If
            Next i

            '
            ' ----- 下部部材が梁の場合(梁符号を探す)-
            '
            For i = 0 To Gir_n
                If d_fu = Gir_fu(i) Then
                    C_or_B2 = "梁"
                    CHK_DH = Trim_Keta(Val(Gir_dd(i)) / 1000, 3)
                    Sita_lv = d_lv
                    ' A beam marked 基礎梁 sets Ashio_flg. That flag forces the foundation pass and
                    ' makes that pass skip concrete and formwork and go straight to bars.
                    If Gir_fg(i) = "基礎梁" Then
                        Ashio_flg = True    '2013-12-16
                    End If
                    GoTo fugSitazuke
                End If
            Next i

            '
            ' ----- 下部部材が基礎の場合(基礎符号を探す)-  'Add 2012/06/04
            '
            For i = 0 To Fnd_n
                If d_fu = Fnd_fu(i) Then
                    C_or_B2 = "基礎"
                    CHK_DH = Trim_Keta(Val(Fnd_dh(i)) / 1000, 3)
                    ' Foundation depth and height are converted from millimetres to metres.
                    ' Kiso_bh later shortens the bar length of the foundation pass.
                    Kiso_df = Trim_Keta(Val(Fnd_df(i)) / 1000, 3)

                    '+++ 2013-02-08
                    Kiso_bh = Trim_Keta(Val(Fnd_bh(i)) / 1000, 3)
                    '--- 2013-02-08
                    Call Fnd_Ele_Get(d_fu)

                    ' Fnd_Ele_Get is called first so that Fnd_Ktyp and Fnd_kcv describe this
                    ' foundation. For a pile type, Kui_kcv is later subtracted from pdh. It is 0
                    ' when the foundation has a height; otherwise it is Fnd_kcv, or Fj_kui_nom
                    ' when Fnd_kcv is blank, divided by 1000.
                    If InStr(1, Fnd_Ktyp, "杭") Then
                        '+++ 2013-02-08
                        If Kiso_bh > 0 Then
                            Kui_kcv = 0
                        Else
                            '--- 2013-02-08
                            If Len(Trim(Fnd_kcv)) > 0 Then
                                Kui_kcv = Val(Fnd_kcv) / 1000
                            Else
                                Kui_kcv = Val(Fj_kui_nom) / 1000
                            End If
                        End If
                    End If
                    ' Ahi_flg is set for every matched foundation and, like Ashio_flg, forces the
                    ' foundation pass.
                    Ahi_flg = True      '2012-01-28
                    Exit For
                End If
            Next i
        End If      'Add 2012/06/04
fugSitazuke:

        '配置梁上部情報取得
        For i = 0 To max
            ' Width and depth of each top beam come from the first Gir_fu match. They give the
            ' blockout level in Calc_Panel and the beam-end formwork deductions.
            If Len(Trim(g_f_u(i))) > 0 Then
                For GC As Short = 0 To Gir_n
                    If g_f_u(i) = Gir_fu(GC) Then
                        g_b_u(i) = Trim_Keta(Val(Gir_bb(GC)) / 1000, 2)
                        g_d_u(i) = Trim_Keta(Val(Gir_dd(GC)) / 1000, 2)    '2013-01-31
                        Exit For
                    End If
                Next GC
            End If
        Next i
        '配置梁下部情報取得
        For i = 0 To max
            If Len(Trim(g_f_d(i))) > 0 Then
                For GC As Short = 0 To Gir_n
                    If g_f_d(i) = Gir_fu(GC) Then
                        g_b_d(i) = Trim_Keta(Val(Gir_bb(GC)) / 1000, 2)
                        g_d_d(i) = Trim_Keta(Val(Gir_dd(GC)) / 1000, 2)    '2013-01-31
                        Exit For
                    End If
                Next GC
            End If
        Next i
        ' Wall thickness is taken from Wpl_at in metres. A wall whose code is not found keeps
        ' thickness 0 and is left out of the wall-end deductions.
        For i = 0 To max
            If Len(Trim(wfu(i))) > 0 Then
                For Wc As Short = 0 To Wpl_n
                    If wfu(i) = Wpl_fu(Wc) Then
                        w_t(i) = Trim_Keta(Val(Wpl_at(Wc)) / 1000, 2)
                        Exit For
                    End If
                Next
            End If
        Next
        '
        '   入力データのCHECK
        '   1)  算入層の範囲チェック
        '
        If Not Len(Trim(sou1)) > 0 Then
            ' Both layer names must be present, and a blank one ends the record before any lookup.
            err_string = "err: 算入層1が空白です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If
        If Not Len(Trim(sou2)) > 0 Then
            err_string = "err: 算入層2が空白です。◆区分:" & no & "  符号:" & fug
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Exit Sub
        End If

        '
        '   ---   算入層範囲取得
        '
        v1_no = -1
        ' -1 marks a layer name that was not found, since valid indexes start at 0.
        v2_no = -1
        '
        For i = 0 To rc_vol_Z_nam_n
            If sou1 = rc_vol_Z_nam(i) Then
                v1_no = i
                Exit For
            End If
        Next i

        ' From here on, the error branches do not exit. The rest of the method sits in the final
        ' Else, so a failed check just reaches End Sub.
        If v1_no < 0 Then
            err_string = "err: 算入層1が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou1
            PrintLine(111, err_string)
            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
        Else

            For i = 0 To rc_vol_Z_nam_n
                If sou2 = rc_vol_Z_nam(i) Then
                    v2_no = i
                    Exit For
                End If
            Next i
            If v2_no < 0 Then
                err_string = "err: 算入層2が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & sou2
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            ElseIf v2_no < v1_no Then
                ' Layer 1 must not come after layer 2 in rc_vol_Z_nam order; for example, sou1 at
                ' index 3 with sou2 at index 1 is rejected.
                err_string = "err: 算入層の順が逆転しています。層名1≦層名2の順で入力してください。 " & "◆区分:" & no & "  符号:" & fug & "  層名1:" & sou1 & "  層名2:" & sou2
                PrintLine(111, err_string)
                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
            Else
                '
                '   当該柱符号の確認
                '
                For i = 0 To (Col_n)
                    ' The column itself must exist in Col_fu; fl_find starts as False from its
                    ' Dim.
                    If fug = Col_fu(i) Then
                        fl_find = True
                        Exit For
                    End If
                Next
                If fl_find = False Then
                    err_string = "err: 当該柱部材符号が未定義です。◆区分:" & no & "  符号:" & fug
                    PrintLine(111, err_string)
                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                Else
                    Dim Ue_fug As String = ""         '上部柱符号
                    Dim Sita_fug As String = ""       '下部柱符号

                    ' Ue_fug and Sita_fug are set only when the member at that end is a column.
                    ' They go to Set_Bar_Data, which loads that neighbour's bars to decide
                    ' continuity.
                    If C_or_B = "柱" Then
                        If Len(Trim(u_fu)) > 0 Then
                            '有る場合
                            For i = 0 To (Col_n)
                                If u_fu = Col_fu(i) Then
                                    Ue_fug = u_fu
                                    fl_find = True
                                    Exit For
                                End If
                            Next
                            If fl_find = False Then
                                err_string = "err: 上階柱部材符号が未定義です。◆区分:" & no & "  符号:" & u_fu
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit Sub
                            End If
                        End If                    'Add 12/01/26
                    End If                    'Add 12/01/26
                    If C_or_B2 = "柱" Then
                        If Len(Trim(d_fu)) > 0 Then
                            '有る場合
                            For i = 0 To (Col_n)
                                If d_fu = Col_fu(i) Then
                                    Sita_fug = d_fu
                                    fl_find = True
                                    Exit For
                                End If
                            Next
                            If fl_find = False Then
                                err_string = "err: 下階柱部材符号が未定義です。◆区分:" & no & "  符号:" & d_fu
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit Sub
                            End If
                        End If                    'Add 12/01/26
                    End If                    'Add 12/01/26

                    Dim prf_Flg As String = ""
                    Dim GLH As Double = rc_sGl_lvl / 1000 '
                    Dim FGLH As Double = rc_gGl_lvl / 1000 '
                    ' In the 内法長さ case, uch, puh and pdh are used exactly as read. The Else branch
                    ' derives them from storey heights and the end members.
                    If InStr(1, calc, "内法長さ") Then
                        '内法長の場合
                    Else
                        '芯間の場合
                        Dim VSz_x() As Double
                        ' VSz_x(i) holds the storey height below layer i. Index 0 stays 0 and the
                        ' spans are shifted by one, so spans of 4000 and 3500 give VSz_x = 0, 4.0,
                        ' 3.5.
                        ReDim VSz_x(rc_vol_Z_n)
                        For i = 1 To rc_vol_Z_n
                            VSz_x(i) = rc_vol_Z_spn(i - 1) / 1000             '層間高さ
                        Next i

                        Dim VSz_a() As Double
                        Dim Boofer As Double
                        Dim Trim_Stf As Boolean
                        Dim lav1 As Double, lav2 As Double
                        ReDim VSz_a(rc_vol_Z_n)
                        '
                        '------------------------------------
                        '   階の高さ積み上げ計算
                        '------------------------------------
                        VSz_a(0) = 0
                        ' Running sum of the storey heights: with the spans above, VSz_a becomes
                        ' 0, 4.0, 7.5.
                        For i = 1 To rc_vol_Z_n
                            VSz_a(i) = Trim_Keta(VSz_a(i - 1) + VSz_x(i), 3)
                        Next i
                        '
                        ' ------  GL層を原点にする
                        '
                        For i = 0 To rc_vol_Z_n
                            ' The layer whose rc_vol_Z_snm equals rc_sGl_nam becomes level 0; with
                            ' GL at index 1 the levels become -4.0, 0, 3.5. If no layer matches,
                            ' Boofer stays 0 and nothing shifts.
                            If rc_vol_Z_snm(i) = Module_Sharing_Addition.rc_sGl_nam Then
                                Boofer = VSz_a(i)
                                Exit For
                            End If
                        Next i
                        For i = 0 To rc_vol_Z_n
                            VSz_a(i) -= Boofer
                        Next i

                        '
                        Trim_Stf = False
                        ' lav1 and lav2 become the levels of layers sou1 and sou2, matched here
                        ' through rc_vol_Z_snm. The scan stops at sou2, and from sou1 onward
                        ' Boofer adds the storey heights.
                        For i = 0 To rc_vol_Z_n
                            If sou1 = rc_vol_Z_snm(i) Then
                                lav1 = VSz_a(i)
                                Trim_Stf = True
                            ElseIf sou2 = rc_vol_Z_snm(i) Then
                                lav2 = VSz_a(i)
                                Exit For
                            End If
                            If Trim_Stf Then Boofer += VSz_x(i)
                        Next i
                        ' With 基本ｽﾊﾟﾝ, the top level comes from kaidaka instead of from layer
                        ' sou2.
                        If InStr(1, calc, "基本ｽﾊﾟﾝ") Then
                            lav2 = Val(kaidaka) / 1000      '2012/11/28
                        Else
                            uch = Boofer
                        End If
                        '
                        '   上部計算
                        '
                        Dim Up_t As Double
                        Dim Up_u As Double
                        Dim Up_d As Double
                        ' Calc_Panel returns, relative to the layer, the highest beam top, the
                        ' lowest beam top and the highest beam bottom of the top beams. Adding
                        ' lav2 turns them into levels measured from GL.
                        Call Calc_Panel(g_f_u(0), g_d_u(0), g_l_u(0), g_f_u(1), g_d_u(1), g_l_u(1), g_f_u(2), g_d_u(2), g_l_u(2), g_f_u(3), g_d_u(3), g_l_u(3), Up_t, Up_u, Up_d)

                        Up_t += lav2
                        Up_u += lav2
                        Up_d += lav2
                        '
                        '   下部計算
                        '
                        Dim Dn_t As Double = 0
                        Dim Dn_u As Double = 0
                        Dim Dn_d As Double = 0
                        ' The same is done for the beams at the foot, made absolute with lav1.
                        Call Calc_Panel(g_f_d(0), g_d_d(0), g_l_d(0), g_f_d(1), g_d_d(1), g_l_d(1), g_f_d(2), g_d_d(2), g_l_d(2), g_f_d(3), g_d_d(3), g_l_d(3), Dn_t, Dn_u, Dn_d)
                        Dn_t += lav1
                        Dn_u += lav1
                        Dn_d += lav1


                        ' Sets the top level UH_lv and the top of the clear span UH_in by top
                        ' member; for a beam, UH_in is UH_lv less the beam depth. Example: lav2 =
                        ' 3.5, one top beam at level 0 with depth 0.8 and u_lv = 0 give Up_u =
                        ' 3.5, UH_lv = 3.5 and UH_in = 2.7. With no top member, UH_lv uses the
                        ' highest beam top.
                        If InStr(1, C_or_B, "柱") Then
                            UH_lv = Up_u + u_lv
                            UH_in = Up_d + u_lv
                        ElseIf InStr(1, C_or_B, "梁") Then
                            UH_lv = Up_u + u_lv   '+++ 2013-02-20
                            UH_in = UH_lv - CHK_UH
                        Else
                            UH_lv = Up_t + u_lv
                            UH_in = Up_d + u_lv
                        End If
                        If InStr(1, C_or_B2, "基礎") Then
                            DH_lv = Dn_u
                        Else             'Add 2012/06/04
                            DH_lv = Dn_u + Kiso_df
                        End If

                        ' G_Dh is the top of whatever lies below the clear span, taken from the
                        ' highest foot-beam bottom unless the bottom member sets it. For a beam
                        ' below, DH_lv = lav1 + Sita_lv and G_Dh = DH_lv - CHK_DH; for a
                        ' foundation, G_Dh = Kiso_df + lav1.
                        Dim G_Dh As Double = Dn_d     'G_Dh=下部部材 上端高さ
                        If InStr(1, C_or_B2, "梁") Then
                            DH_lv = lav1 + Sita_lv
                            G_Dh = DH_lv - CHK_DH
                        ElseIf InStr(1, C_or_B2, "基礎") Then
                            DH_lv = Dn_u
                            G_Dh = Kiso_df + lav1
                        Else             'Add 2012/06/04
                            DH_lv = Dn_u + Sita_lv      '+++ Fix 2013-04-23
                        End If

                        ' For a foundation foot, f_z is the foundation level and k_h becomes DH_lv
                        ' - f_z. Example: lav1 = 0, Kiso_df = -1.5, CHK_DH = 1.0 and DH_lv = 0
                        ' give f_z = -0.5 and k_h = 0.5, so the foundation pass runs.
                        If InStr(1, C_or_B2, "基礎") Then
                            f_z = lav1 + Kiso_df + CHK_DH
                            k_h = (f_z - DH_lv) * -1

                        End If
                        i_z = DH_lv
                        j_z = UH_lv
                        ' puh is the beam depth when a beam is above; otherwise it is the gap
                        ' UH_lv - UH_in. pdh is DH_lv - G_Dh less any pile offset; a 0.8 beam
                        ' below at level 0 with lav1 = 0 gives DH_lv = 0, G_Dh = -0.8 and pdh =
                        ' 0.8.
                        If InStr(1, C_or_B, "梁") Then
                            puh = CHK_UH
                        Else
                            puh = UH_lv - UH_in
                        End If
                        pdh = DH_lv - G_Dh - Kui_kcv

                    End If


                    ' In the derived case the clear height is UH_in - DH_lv, so UH_in = 2.7 and
                    ' DH_lv = 0 give uch = 2.7.
                    If InStr(1, calc, "内法長さ") Then
                        '内法長の場合
                    Else
                        '芯間の場合
                        uch = UH_in - DH_lv
                    End If
                    ' A clear height of zero or less stops the record before any output is
                    ' written.
                    If uch <= 0 Then
                        err_string = "err: 内法長さ<" & Format(uch, "0.000") & ">ｾﾞﾛ以下です。◆区分:" & no & "  符号:" & fug
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit Sub
                    End If

                    '---------------------------------------
                    '---  壁の高さ未設定時は内法長さ
                    '---------------------------------------
                    For i = 0 To max
                        ' Walls with a thickness but no height take the clear height, so their end
                        ' deduction becomes thickness * uch.
                        If w_t(i) > 0 Then
                            If w_h(i) <= 0 Then w_h(i) = uch
                        End If
                    Next
                    '---------------------------------------------
                    '----  柱要素取得
                    '---------------------------------------------
                    Call Col_Ele_Get(fug, "", fug)

                    ' Col_Ele_Get loads this column into the shared Col_ fields. Col_Koz, Dx and
                    ' Dy are read right after it, and Set_Bar_Data reads the rest.
                    If Col_Koz = "SRC" Then
                        Src_Flg = True
                    Else
                        Src_Flg = False
                    End If
                    ' Section sizes come from index 0, in millimetres. Dx must be positive, and a
                    ' Dy of zero or less marks a round column of diameter Dx.
                    Dim Dx As Double = Val(Col_Rc_Bb(0)) / 1000
                    Dim Dy As Double = Val(Col_Rc_Dd(0)) / 1000
                    Dim diaflag As Boolean = False         '断面タイプFalse:角 True:丸
                    If Dx <= 0 Then
                        err_string = "err: Dx寸法が<ｾﾞﾛ>以下です。処理中止。◆区分:" & no & "  符号:" & fug
                        PrintLine(111, err_string)
                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                        Exit Sub
                    Else
                        If Dy <= 0 Then diaflag = True
                    End If
                    '---------------------------------------
                    '---  算入層処理        Start
                    '---------------------------------------
                    Dim kk As Integer          'Rc柱-算入層No

                    ' The loop runs exactly once, for kk = v2_no. The foot layer is v1_no, and
                    ' both names go into the header line.
                    For kk = v2_no To v2_no
                        '---------------------------------------
                        '---  躯体処理
                        '---------------------------------------- Start 12/01/24
                        Call Output_Line(Dbl_Line)     '罫線出力

                        ' The header block is printed once per record, before the foundation and
                        ' shaft passes. It names the top and bottom members only when they are
                        ' set.
                        If In_case = "一連" Or In_case = "個別" Then
                            prf_Flg = " 区分No." & no
                            prf_Flg &= "   符号:" & fug
                            prf_Flg &= "   柱脚層:" & rc_vol_Z_nam(v1_no) & "　柱頭層:" & rc_vol_Z_nam(kk)
                            prf_Flg &= "   倍数:" & bai
                            prf_Flg &= "   [ " & com & " ]"
                            Call Output_Line(prf_Flg)

                            Call Output_Line(Top_Line)     '罫線出力
                            prf_Flg = " 　　                     "
                            If Len(Trim(u_fu)) > 0 Then
                                prf_Flg &= "上部部材:" & u_fu & "　　"
                            End If
                            If Len(Trim(d_fu)) > 0 Then
                                prf_Flg &= "下部部材:" & d_fu
                            End If
                            If Len(Trim(prf_Flg)) > 0 Then
                                Call Output_Line(prf_Flg)     '罫線出力
                                Call Output_Line(Top_Line)     '罫線出力
                            End If
                        Else
                            prf_Flg = ""
                        End If

                        keisen_Flg = False
                        Dim koz_rom As String = "" '集計区分
                        ' ckflg = 1 adds a foundation pass when k_h > 0, or when a foundation beam
                        ' or a foundation is below. The j loop then runs j = 1 (foundation) before
                        ' j = 0 (shaft).
                        Dim ckflg As Integer = 0 '基礎部処理のflg
                        If k_h > 0 Then ckflg = 1      '躯体配置のflg
                        If Ashio_flg Or Ahi_flg Then ckflg = 1      'Add 2013-12-16
                        ' kiso_len carries the bar length of the foundation pass into the neumas
                        ' total of the shaft pass, and it is set after each bar group.
                        Dim kiso_len As Double = 0     '基礎部の鉄筋長さ
                        Dim j As Integer
                        Dim Fc_kei As Double = 0       'コンクリート強度(補助筋用)
                        For j = ckflg To 0 Step -1
                            Dim cdx As Double = Dx
                            Dim cdy As Double = Dy
                            Dim cuh As Double = 0 '柱長さ
                            ' The concrete length is uch alone under a beam; otherwise it is uch +
                            ' puh, so the top joint is included.
                            If C_or_B = "梁" Then  'Add 2012/01/23
                                cuh = uch
                            Else                    'Add 2012/01/23
                                cuh = uch + puh       'Add 2012/01/23
                            End If                  'Add 2012/01/23
                            '---------------------------------------------
                            '---  躯体項目
                            '---------------------------------------------
                            Dim title As String = "躯体"
                            Dim grp As String = ""              '材料の組合せ　'12/02/22
                            Dim u_cv As String = rc_vol_Z_nam(v1_no)
                            Dim d_cv As String = rc_vol_Z_nam(kk)
                            Dim zeKcv As String = d_cv
                            Dim zam_kou As Double = cgl
                            koz_rom = "コンクリート" 'Add 12/01/24
                            ' In the foundation pass the section grows by Cj_kis_mas on each side,
                            ' so Dx 0.6 with 50 becomes 0.7. The zone name gets (基礎), the concrete
                            ' comes from Col_Fcon and the length is k_h. With Ashio_flg, or with a
                            ' zero length and Ahi_flg, concrete and formwork are skipped.
                            If j = 1 Then
                                If Len(Trim(Cj_kis_mas)) > 0 Then
                                    cdx += Val(Cj_kis_mas) / 1000 * 2
                                    cdy += Val(Cj_kis_mas) / 1000 * 2
                                End If
                                zeKcv = u_cv & "(基礎)"
                                grp = Col_Fcon
                                cuh = k_h
                                If Ashio_flg Then
                                    GoTo Dox_Set
                                ElseIf cuh <= 0 And Ahi_flg Then
                                    GoTo Dox_Set
                                End If
                            End If
                            ' A length of zero or less here stops the whole record, including any
                            ' pass still to come.
                            If cuh <= 0 Then
                                err_string = "err: 柱長さが<ｾﾞﾛ>以下です。◆区分:" & no & "  符号:" & fug
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit Sub
                            End If
                            '
                            Dim CL_No As Integer = 40
                            Dim Input_Ele(CL_No) As Object
                            ' Without a foundation concrete group, the concrete spec comes from
                            ' the rc_con_Z_zai entry whose first field equals the zone name.
                            ' Fields 3, 5, 6 and 7 of that entry are joined with _.
                            If Not Len(Trim(grp)) > 0 Then
                                fl_find = False
                                For i = 0 To rc_vol_Z_nam_n
                                    ReDim Input_Ele(CL_No)
                                    Line_Analysis_IO(rc_con_Z_zai(i), Input_Ele, CL_No)
                                    '
                                    If Input_Ele(0) = zeKcv Then
                                        grp = Input_Ele(3) & "_" & "_" & Input_Ele(5) & "_" & Input_Ele(6) & "_" & Input_Ele(7) '材料の組合せ　''12/02/22
                                        fl_find = True
                                        Exit For
                                    End If
                                Next
                                '
                                If Not fl_find Then
                                    err_string = "err: 算入層のｺﾝｸﾘｰﾄ強度が未定義です。◆区分:" & no & "  符号:" & fug & "  層名:" & zeKcv
                                    PrintLine(111, err_string)
                                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                    Exit Sub
                                End If
                            End If
                            ' The joined string is split again. Elements 0, 2 and 3 are used as
                            ' grade, slump and aggregate, and the slump goes to Get_Mas_con_Fc for
                            ' the strength.
                            ReDim Input_Ele(CL_No)
                            Line_Analysis_IO_anderBar(grp, Input_Ele, CL_No)
                            Dim Kgrade As String = Input_Ele(0)
                            Dim Cslump As String = Input_Ele(2)
                            Dim Caggr As String = Input_Ele(3)
                            Dim Con_Fc As Double = 0        'コンクリート強度
                            ' A non-blank err_string after Get_Mas_con_Fc stops the record.
                            Call Get_Mas_con_Fc(Cslump, Con_Fc, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                Exit Sub
                            End If
                            Dim zaimei As String = FixStr(Kgrade, 8) & " " & FixStr(Cslump, 4) & " " & FixStr(Caggr, 3)
                            Dim kumiawase As String = ""        '計算式
                            Dim hankei As Double = 0            '断面積
                            Dim Keisuu As String = ""            'add 2013/02/27
                            Dim Sekizumikaracol As Double = 0        '周長 2013-02-20
                            Dim SumConcre As String = ""
                            Dim SumConcre_bai As String = ""

                            ' Round section: area = D²/4 * 3.14 and perimeter = D * 3.14, so D =
                            ' 0.6 gives 0.2826 m² and 1.884 m. A rectangular 0.6 x 0.8 section
                            ' gives 0.48 m² and a perimeter of 2.8 m.
                            If diaflag Then
                                '丸柱
                                hankei = cdx * cdx / 4 * 3.14
                                kumiawase = RSet(Format(cdx / 2, "0.000"), 6) & " *" & RSet(Format(cdx / 2, "0.000"), 6) & " * 3.14 *"
                                Sekizumikaracol = cdx * 3.14        '2013-02-20
                                Keisuu = RSet(Format(cdx, "0.000"), 7) & " * 3.14        "
                            Else
                                hankei = cdx * cdy
                                kumiawase = RSet(Format(cdx, "0.000"), 7) & " *" & RSet(Format(cdy, "0.000"), 7) & "      *"
                                Sekizumikaracol = 2 * cdx + 2 * cdy        '2013-02-20
                                Keisuu = "(" & RSet(Format(cdx, "0.000"), 7) & " +" & RSet(Format(cdy, "0.000"), 7) & " )* 2"
                            End If
                            If keisen_Flg Then Call Output_Line(Fuk_Line)           '罫線処理flg
                            ' The volume is rounded to two decimals before the multiplier is
                            ' applied: 0.48 * 3.2 = 1.536 becomes 1.54, and bai = 2 gives 3.08.
                            SumConcre = Format(hankei * cuh, "0.00")
                            SumConcre_bai = Format(Val(SumConcre) * Val(bai), "0.00")
                            Dim Fccaption As String = "躯体"
                            prf_Flg = "  " & FixStr(Fccaption, 6) & " " & zaimei & ": " & FixStr(kumiawase, 23) & RSet(Format(cuh, "0.00"), 6)
                            prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(SumConcre_bai, 8) & " m3"

                            Dim zam_lom As String = ""
                            Dim zam_lom_bai As String = ""
                            Dim Fkl As Double = UH_lv
                            Dim Fkl2 As Double = DH_lv
                            ' zam_kou, the height below GL, starts as cgl. If the segment's lower
                            ' end (f_z in the foundation pass, i_z in the shaft pass) is below
                            ' Genkyou_Gl_lvl, it becomes the depth below GL. It is then capped at
                            ' the segment height, so i_z = -0.3, GL 0 and j_z = 3.5 give 0.3.
                            If j = 1 Then
                                If f_z < Genkyou_Gl_lvl * 0.001 Then
                                    zam_kou = Genkyou_Gl_lvl * 0.001 - f_z
                                End If
                                If zam_kou > i_z - f_z Then
                                    zam_kou = i_z - f_z
                                End If
                            Else
                                If i_z < Genkyou_Gl_lvl * 0.001 Then
                                    zam_kou = Genkyou_Gl_lvl * 0.001 - i_z
                                End If
                                If zam_kou > j_z - i_z Then
                                    zam_kou = j_z - i_z
                                End If
                            End If
                            ' The below-GL part is appended to the concrete line, and booked as
                            ' earthwork, only when it is positive.
                            If zam_kou > 0 Then
                                zam_lom = Format(hankei * zam_kou, "0.00")
                                zam_lom_bai = Format(zam_lom * Val(bai), "0.00")
                                prf_Flg = prf_Flg & "    GL下" & FixStr("ｺﾝｸﾘｰﾄ", 6) & "：" & FixStr(kumiawase, 23) & RSet(Format(zam_kou, "0.00"), 6)
                                prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(zam_lom_bai, 8) & " m3"
                            End If
                            Call Output_Line(prf_Flg)

                            Call Out_Bui_Syuukei(zeKcv, "柱", koz_rom, Kgrade, "", Cslump, Caggr, "m3", SumConcre_bai, "2", "")     '2013-02-16
                            If Val(zam_lom_bai) > 0.0 Then
                                Call Out_Bui_Syuukei(zeKcv, "柱", "土工", "GL下数量", "", "ｺﾝｸﾘｰﾄ", "", "m3", zam_lom_bai, "2", "")     '2013-02-16
                            End If
                            ' Fc_kei keeps the strength of the last pass that ran, and the
                            ' auxiliary-bar lengths after the loop use it.
                            Fc_kei = Con_Fc
                            '
                            '    ＊型枠
                            '
                            If InStr(1, Rc_Calc_wak, "拾わない") Then GoTo Dox_Set
                            ' Formwork is reached only when Rc_Calc_wak does not contain 拾わない;
                            ' otherwise the pass jumps to the bar section.
                            If keisen_Flg Then Call Output_Line(Fuk_Line) '罫線処理flg
                            koz_rom = "型枠"

                            Dim Wak_zai As String = "普通型枠"
                            Dim pos As String = "上部"
                            Dim Warlv1 As String = ""
                            ' The form spec string gives the material, the position and one
                            ' further field at elements 0, 2 and 3. Without a spec, the defaults
                            ' 普通型枠 and 上部 or 基礎部 apply.
                            Dim FWak As String = Col_Cwak 'Rc柱-躯体型枠
                            If j = 1 Then
                                pos = "基礎部"
                                FWak = Col_Fwak 'Rc柱-基礎型枠
                            End If
                            If Len(Trim(FWak)) > 0 Then
                                ReDim Input_Ele(CL_No)
                                Line_Analysis_IO_anderBar(FWak, Input_Ele, CL_No)
                                Wak_zai = Input_Ele(0)
                                pos = Input_Ele(2)
                                Warlv1 = Input_Ele(3)
                            End If
                            '   2012/11/30

                            If diaflag Then Wak_zai = "曲面型枠"
                            ' A round column has just had Wak_zai set to 曲面型枠, whatever the spec
                            ' said.
                            Dim zaimeiPos As String = FixStr(Wak_zai, 8) & " " & FixStr(pos, 8)
                            ' Form area = perimeter * length, for example 2.8 * 3.5 = 9.80 m²,
                            ' which is then multiplied by bai.
                            Dim WakasiKra As String = Format(Sekizumikaracol * cuh, "0.00")
                            Dim WakasiKra_bai As String = Format(Val(WakasiKra) * Val(bai), "0.00")
                            title = "躯体"
                            prf_Flg = "  " & FixStr(title, 6) & " " & zaimeiPos & ":" & Keisuu & " *" & RSet(Format(cuh, "0.00"), 6)
                            prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(WakasiKra_bai, 8) & " m2"
                            Call Output_Line(prf_Flg)

                            Call Out_Bui_Syuukei(zeKcv, "柱", koz_rom, Wak_zai, "", pos, Warlv1, "m2", WakasiKra_bai, "2", "")      '2013-02-16
                            '――――――――――――――――――――――――――――――
                            '	梁小口型枠処理   2012/02/08
                            '――――――――――――――――――――――――――――――
                            For i = 0 To max
                                ' Each top beam end is deducted only when its area exceeds 1.0 m²;
                                ' 0.6 x 1.8 gives -1.08 m². In the foundation pass the test uses
                                ' width * k_h, but the amount deducted is still width * depth.
                                Dim zam_wak As Double = g_b_u(i) * g_d_u(i)
                                If j = 1 Then
                                    zam_wak = g_b_u(i) * k_h
                                End If
                                If zam_wak > 1.0 Then
                                    Keisuu = RSet(Format(g_b_u(i) * -1, "0.000"), 7) & " *" & RSet(Format(g_d_u(i), "0.000"), 7)
                                    WakasiKra = Format(g_b_u(i) * -1 * g_d_u(i), "0.00")
                                    WakasiKra_bai = Format(Val(WakasiKra) * Val(bai), "0.00")
                                    title = "梁小口"
                                    prf_Flg = "  " & FixStr(title, 6) & " " & zaimeiPos & ": " & Keisuu & FixStr(" ", 14)
                                    prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(WakasiKra_bai, 8) & " m2 "
                                    Call Output_Line(prf_Flg)

                                    Call Out_Bui_Syuukei(zeKcv, "柱", koz_rom, Wak_zai, "", pos, Warlv1, "m2", WakasiKra_bai, "2", "")      '2013-02-16
                                End If
                            Next
                            ' Wall-end deductions apply only in the shaft pass, with the same 1.0
                            ' m² threshold applied to thickness * height.
                            If j = 0 Then           '2012/11/26
                                For i = 0 To max
                                    Dim zam_wak As Double = w_t(i) * w_h(i)
                                    If zam_wak > 1.0 Then
                                        Keisuu = RSet(Format(w_t(i) * -1, "0.000"), 7) & " *" & RSet(Format(w_h(i), "0.000"), 7)
                                        WakasiKra = Format(w_t(i) * -1 * w_h(i), "0.00")
                                        WakasiKra_bai = Format(Val(WakasiKra) * Val(bai), "0.00")
                                        title = "壁小口"
                                        prf_Flg = "  " & FixStr(title, 6) & " " & zaimeiPos & ": " & Keisuu & FixStr(" ", 13)
                                        prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(WakasiKra_bai, 8) & " m2 "
                                        Call Output_Line(prf_Flg)

                                        Call Out_Bui_Syuukei(zeKcv, "柱", koz_rom, Wak_zai, "", pos, Warlv1, "m2", WakasiKra_bai, "2", "")      '2013-02-16
                                    End If
                                Next
                            End If


' Start of the bar section, reached either in sequence or by a jump when concrete or formwork is
' skipped.
Dox_Set:
                            '
                            '    ＊鉄筋
                            '
                            If InStr(1, Rc_Calc_bar, "拾わない") Then Continue For
                            ' Reached only if Rc_Calc_bar does not contain 拾わない; otherwise the
                            ' rest of this pass is skipped.
                            If keisen_Flg Then Call Output_Line(Fuk_Line) '罫線処理flg

                            Dim fZei As String = ""             '鉄筋材料
                            Dim J_pit As String = ""            '継手形状
                            Dim Kgum As String = "柱"            'Rc柱-継手計算区分
                            Dim J_len As String = ""            '継手長
                            Dim Bar_syu As String = "異形鉄筋"

                            Dim Knkaku As Integer = 0            '柱頭部HOOP追加数 'Add 12/01/26
                            ' When Cj_hop_dan has a number before 巻, Knkaku is that number less
                            ' one, so 3巻 gives 2. These extra panel hoops are added when the upper
                            ' column's section differs.
                            If InStr(1, Cj_hop_dan, "巻") > 1 Then Knkaku = Val(Mid(Cj_hop_dan, 1, InStr(1, Cj_hop_dan, "巻") - 1)) - 1
                            Dim Uch_b As Double = uch             '主筋算定範囲内法
                            ' A clear length of zero or less only gives a warning and is set to 0,
                            ' so bars are still output.
                            If Uch_b <= 0 Then
                                err_string = "war: 柱鉄筋内法長さが<ｾﾞﾛ>以下です。◆区分:" & no & "  符号:" & fug
                                Uch_b = 0
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            End If
                            Dim Puh_b As Double = puh             '取込上部判定内法
                            Dim Pdh_b As Double = pdh             '取込下部判定内法

                            err_string = ""
                            Dim Bum_Col As String = Ue_fug
                            Dim Linsitu As String = Sita_fug             '
                            ' When there is a foundation pass, that pass treats this column as the
                            ' one above it, with nothing below. Its bar length is pdh - Kiso_bh,
                            ' so 1.2 - 0.3 gives 0.9. The shaft pass treats this column as the one
                            ' below, so its bars continue into the foundation. Pdh_b is 0 in both
                            ' passes.
                            If k_h > 0 Or Ashio_flg Or Ahi_flg Then           '基礎部のflg   'Add 2013-12-16
                                If j = 1 Then
                                    Bum_Col = fug
                                    Linsitu = ""
                                    Uch_b = Val(pdh) - Kiso_bh '2013-09-03
                                    Puh_b = 0              '2013-09-03
                                    Pdh_b = 0              '2013-09-03
                                Else
                                    Bum_Col = Ue_fug
                                    Linsitu = fug
                                    Uch_b = uch
                                    Puh_b = puh             '2013-09-03
                                    Pdh_b = 0              '2013-09-03
                                End If
                            End If
                            ' Reloads this column's bar data and the bar data of the neighbours
                            ' for the pass; the neighbours decide how many bars continue up and
                            ' down.
                            Call Set_Bar_Data(Bum_Col, Linsitu)

                            '	柱筋
                            Dim jj As Integer
                            ' jj = 0 is main bars, 1 second main bars and 2 core bars. Each group
                            ' brings its own diameter, material, counts and joint and anchorage
                            ' shapes.
                            For jj = 0 To 2
                                Dim kag_len As String = ""          '頭部定着長さ
                                Dim t_bar As String = ""            '柱 上部定着長さ
                                Dim u_bar As String = ""            '柱 下部定着長さ
                                Dim jnt_len As String = ""          '継手長さ
                                Dim d_bar As String = ""            '
                                koz_rom = "鉄筋"
                                Dim k_typ As String = ""            '鉄筋径
                                Dim syu_kei As Double = 0           '鉄筋単位重量
                                Dim k_Hno As Integer = 0            '柱 全主筋本数
                                Dim k_xno As Integer = 0            '柱 柱頭側主筋本数
                                Dim k_yno As Integer = 0            '柱 柱脚側主筋本数
                                Dim k_xno1 As Integer = 0           '柱 柱頭側主筋本数(当層)
                                Dim k_yno1 As Integer = 0           '柱 柱脚側主筋本数(当層)
                                'Add 2013-07-11
                                Dim u_kHno As Integer = 0            '柱 全主筋本数　上部
                                Dim d_kHno As Integer = 0            '柱 全主筋本数　下部
                                Dim u_bar_String As String = ""
                                Dim d_bar_String As String = ""
                                Dim u_Formt As String = ""            '継手形状
                                Dim u_teic As String = ""            '定着形状
                                Dim k_bar As String = ""            '頭部定着形状
                                Dim fl_Uwazyo As Boolean = False
                                'Add 2013-07-11

                                Select Case jj
                                    Case 0
                                        '	１．柱筋
                                        k_typ = Bar_k '主筋径
                                        fZei = Bar_z '主筋材料
                                        ' Perimeter count with each corner counted once: x = 4, y
                                        ' = 4 gives 2 * (4 + 4) - 4 = 12. The neighbour totals use
                                        ' the upper column's base side and the lower column's head
                                        ' side.
                                        k_xno1 = CInt(2 * (Val(Bar_x(0)) + Val(Bar_y(0))) - 4)
                                        k_yno1 = CInt(2 * (Val(Bar_x(1)) + Val(Bar_y(1))) - 4)
                                        k_xno = k_xno1
                                        k_yno = k_yno1
                                        'Add 2013-07-11
                                        u_kHno = CInt(2 * (Val(up_Bar_x(1)) + Val(up_Bar_y(1))) - 4)              '柱 全主筋本数　上部
                                        d_kHno = CInt(2 * (Val(dn_Bar_x(0)) + Val(dn_Bar_y(0))) - 4)              '柱 全主筋本数　下部
                                        u_bar_String = up_Bar_k
                                        d_bar_String = dn_Bar_k
                                        u_Formt = Bar_jnt_kei
                                        u_teic = Bar_tei_kei
                                        k_bar = Bar_top_kei
                                        'Add 2013-07-11
                                    Case 1
                                        '	１．１柱第2主筋
                                        k_typ = Bar2_k
                                        fZei = Bar2_z
                                        ' Second main bars use 2 * (x + y), with no corner
                                        ' deduction, and the same count at top and bottom.
                                        k_xno = CInt(2 * (Val(Bar2_x) + Val(Bar2_y)))    '2013-07-17
                                        k_yno = k_xno
                                        k_xno1 = k_xno
                                        k_yno1 = k_yno
                                        'Add 2013-07-11
                                        u_kHno = CInt(2 * (Val(up_Bar2_x) + Val(up_Bar2_y)))              '柱 全主筋本数　上部
                                        d_kHno = CInt(2 * (Val(dn_Bar2_x) + Val(dn_Bar2_y)))              '柱 全主筋本数　下部
                                        u_bar_String = up_Bar2_k
                                        d_bar_String = dn_Bar2_k
                                        u_Formt = Bar2_jnt_kei
                                        u_teic = Bar2_tei_kei
                                        k_bar = Bar2_top_kei
                                        'Add 2013-07-11
                                    Case 2
                                        '	２．柱芯鉄筋
                                        k_typ = Sin_k
                                        fZei = Sin_z
                                        k_xno = CInt(2 * (Val(Sin_x) + Val(Sin_y)) - 4)    '2013-09-04 "- 4"追加
                                        k_yno = k_xno
                                        k_xno1 = k_xno
                                        k_yno1 = k_yno
                                        'Add 2013-07-11
                                        u_kHno = CInt(2 * (Val(up_Sin_x) + Val(up_Sin_y)) - 4)              '柱 全主筋本数　上部
                                        d_kHno = CInt(2 * (Val(dn_Sin_x) + Val(dn_Sin_y)) - 4)              '柱 全主筋本数　下部
                                        u_bar_String = up_Sin_k
                                        d_bar_String = dn_Sin_k
                                        u_Formt = Sin_jnt_kei
                                        u_teic = Sin_tei_kei
                                        k_bar = Sin_top_kei
                                        'Add 2013-07-11
                                End Select

                                ' No main bars at all is an error that ends the jj loop, while
                                ' group 1 or 2 with no bars is skipped silently.
                                If k_xno + k_yno <= 0 Then
                                    If jj = 0 Then
                                        'Add 2012/03/26
                                        err_string = "err: 柱主筋本数<ｾﾞﾛ>以下です。◆区分:" & no & "  符号:" & fug & "  層名:" & zeKcv
                                        PrintLine(111, err_string)
                                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                        Exit For
                                    End If
                                Else
                                    ' Bar_k must be at least two characters long after trimming.
                                    ' If not, jj = 0 ends the bar loop, and jj = 1 or 2 moves on
                                    ' to the next group.
                                    If Not Len(Trim(Bar_k)) > 1 Then
                                        'Add 2012/01/06
                                        If jj = 0 Then
                                            err_string = "err: 柱主筋径<" & Bar_k & ">不適当です。◆区分:" & no & "  符号:" & fug & "  層名:" & zeKcv
                                            PrintLine(111, err_string)
                                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                            Exit For
                                        End If
                                        If jj = 1 Then
                                            err_string = "err: 柱第二主筋径<" & Bar_k & ">不適当です。◆区分:" & no & "  符号:" & fug & "  層名:" & zeKcv
                                            PrintLine(111, err_string)
                                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                            Continue For
                                        End If
                                        If jj = 2 Then
                                            err_string = "err: 柱芯鉄筋径<" & Bar_k & ">不適当です。◆区分:" & no & "  符号:" & fug & "  層名:" & zeKcv
                                            PrintLine(111, err_string)
                                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                            Continue For
                                        End If
                                    End If

                                    ' A blank material is filled from the first steelBar_za_kyo
                                    ' row whose column 4 equals the diameter: material from column
                                    ' 3, joint type from column 6. J_pit is declared once per
                                    ' pass, so a value found for one group stays for the next.
                                    If Not Len(Trim(fZei)) > 0 Then
                                        For i = 0 To steelBar_za_gn
                                            If steelBar_za_kyo(4, i) = k_typ Then
                                                fZei = steelBar_za_kyo(3, i)
                                                J_pit = steelBar_za_kyo(6, i)         '継手形状
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    ' When no joint type is found, a lap splice is assumed.
                                    If Not Len(Trim(J_pit)) > 0 Then
                                        J_pit = "重ね継手"  '2012/11/28
                                    End If
                                    ' The unit-weight lookup must succeed; an error ends the
                                    ' record.
                                    Call Get_Mas_Bar_kei(k_typ, syu_kei, err_string)
                                    If Len(Trim(err_string)) > 0 Then
                                        PrintLine(111, err_string)
                                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                        Exit Sub
                                    End If
                                    ' Stl_C gets one count per group from Calc_Bar_Renzoku, eight
                                    ' in all.
                                    Dim Stl_C(7) As Integer         '柱鉄筋本数

                                    Dim wFlg As Boolean = False             '2013-02-27
                                    Dim SflA As Boolean = False       'Add 2014-03-11

                                    ' In the foundation pass, or when a foundation beam or
                                    ' foundation is below, the head-side count and the
                                    ' upward-continuing count are taken from the base side. The
                                    ' shaft pass then restores both local counts.
                                    If j = 1 Or Ashio_flg Or Ahi_flg Then            '2013-12-16
                                        k_xno = k_yno
                                        u_kHno = k_yno         'Add 2013-07-11
                                    End If
                                    If j = 0 Then
                                        k_xno = k_xno1
                                        k_yno = k_yno1
                                    End If

                                    ' No column above means the top end needs anchorage handling
                                    ' (fl_Uwazyo) and no bars continue upward. No column below
                                    ' means no bars continue downward.
                                    If Not Len(Trim(Bum_Col)) > 0 Then
                                        fl_Uwazyo = True
                                        u_kHno = 0         'Add 2013-07-11
                                    End If
                                    If Not Len(Trim(Linsitu)) > 0 Then
                                        d_kHno = 0         'Add 2013-07-11
                                    End If

                                    ' If Cj_jnt_ik1 contains しない, bars count as continuous only
                                    ' when the neighbour has the same diameter. Otherwise a
                                    ' neighbour one size up or down also counts: D25 continues
                                    ' into D22, D25 or D29, but not into D32. Sizes missing from
                                    ' the Select Case keep their counts.
                                    If InStr(1, Cj_jnt_ik1, "しない") Then

                                        If k_typ <> u_bar_String Then       'Add 2013-07-11
                                            u_kHno = 0       'Add 2013-07-11
                                        End If       'Add 2013-07-11

                                        If k_typ <> d_bar_String Then       'Add 2013-07-11
                                            d_kHno = 0           'Add 2013-07-11
                                        End If                       'Add 2013-07-11
                                    Else
                                        Select Case k_typ

                                            Case "D19" 'Add 2014-03-11       
                                                If u_bar_String = k_typ Or u_bar_String = "D22" Then   'Add 2013-07-11
                                                Else
                                                    u_kHno = 0           'Add 2013-07-11
                                                End If
                                                If d_bar_String = k_typ Or d_bar_String = "D22" Then       'Add 2013-07-11
                                                Else
                                                    d_kHno = 0           'Add 2013-07-11
                                                End If

                                            Case "D22" 'Add 2014-03-11       
                                                If u_bar_String = k_typ Or u_bar_String = "D19" Or u_bar_String = "D25" Then   'Add 2013-07-11
                                                Else
                                                    u_kHno = 0           'Add 2013-07-11
                                                End If
                                                If d_bar_String = k_typ Or d_bar_String = "D19" Or d_bar_String = "D25" Then       'Add 2013-07-11
                                                Else
                                                    d_kHno = 0           'Add 2013-07-11
                                                End If

                                            Case "D25" 'Add 2014-03-11       
                                                If u_bar_String = k_typ Or u_bar_String = "D22" Or u_bar_String = "D29" Then   'Add 2013-07-11
                                                Else
                                                    u_kHno = 0           'Add 2013-07-11
                                                End If
                                                If d_bar_String = k_typ Or d_bar_String = "D22" Or d_bar_String = "D29" Then       'Add 2013-07-11
                                                Else
                                                    d_kHno = 0           'Add 2013-07-11
                                                End If

                                            Case "D29" 'Add 2014-03-11       
                                                If u_bar_String = k_typ Or u_bar_String = "D25" Or u_bar_String = "D32" Then   'Add 2013-07-11
                                                Else
                                                    u_kHno = 0           'Add 2013-07-11
                                                End If
                                                If d_bar_String = k_typ Or d_bar_String = "D25" Or d_bar_String = "D32" Then       'Add 2013-07-11
                                                Else
                                                    d_kHno = 0           'Add 2013-07-11
                                                End If

                                            Case "D32" 'Add 2014-03-11       
                                                If u_bar_String = k_typ Or u_bar_String = "D29" Or u_bar_String = "D35" Then   'Add 2013-07-11
                                                Else
                                                    u_kHno = 0           'Add 2013-07-11
                                                End If
                                                If d_bar_String = k_typ Or d_bar_String = "D29" Or d_bar_String = "D35" Then       'Add 2013-07-11
                                                Else
                                                    d_kHno = 0           'Add 2013-07-11
                                                End If

                                            Case "D35" 'Add 2014-03-11       
                                                If u_bar_String = k_typ Or u_bar_String = "D32" Or u_bar_String = "D38" Then   'Add 2013-07-11
                                                Else
                                                    u_kHno = 0           'Add 2013-07-11
                                                End If
                                                If d_bar_String = k_typ Or d_bar_String = "D32" Or d_bar_String = "D38" Then       'Add 2013-07-11
                                                Else
                                                    d_kHno = 0           'Add 2013-07-11
                                                End If

                                            Case "D38" 'Add 2014-03-11       
                                                If u_bar_String = k_typ Or u_bar_String = "D35" Or u_bar_String = "D41" Then   'Add 2013-07-11
                                                Else
                                                    u_kHno = 0           'Add 2013-07-11
                                                End If
                                                If d_bar_String = k_typ Or d_bar_String = "D35" Or d_bar_String = "D41" Then       'Add 2013-07-11
                                                Else
                                                    d_kHno = 0           'Add 2013-07-11
                                                End If

                                            Case "D41" 'Add 2014-03-11       
                                                If u_bar_String = k_typ Or u_bar_String = "D38" Then   'Add 2013-07-11
                                                Else
                                                    u_kHno = 0           'Add 2013-07-11
                                                End If
                                                If d_bar_String = k_typ Or d_bar_String = "D38" Then       'Add 2013-07-11
                                                Else
                                                    d_kHno = 0           'Add 2013-07-11
                                                End If
                                        End Select

                                    End If

                                    ' With a foundation pass, the foundation pass has all bars
                                    ' continuing up into the shaft and no top anchorage. The shaft
                                    ' pass has all base-side bars continuing down, and its upward
                                    ' count is recomputed from the upper column's main bars.
                                    If k_h > 0 Or Ashio_flg Or Ahi_flg Then            '基礎部のflg
                                        If j = 1 Then
                                            fl_Uwazyo = False          'Add 2013-07-11
                                            u_kHno = k_xno           'Add 2013-07-11
                                        ElseIf j = 0 Then
                                            d_kHno = k_yno           'Add 2013-07-11
                                            u_kHno = CInt(2 * (Val(up_Bar_x(1)) + Val(up_Bar_y(1))) - 4)              '柱 全主筋本数　上部   Add 2014-06-27
                                        End If
                                    End If
                                    ' Calc_Bar_Renzoku splits the bars into eight groups by which
                                    ' ends continue and writes the counts into Stl_C.
                                    Call Calc_Bar_Renzoku(u_kHno, k_xno, k_yno, d_kHno, Stl_C)   'Add 2013-07-11
                                    Dim b_pit2 As String = ""
                                    ' Three candidate top anchorage lengths come from Cj_bar_te1
                                    ' to te3. t_bar takes the largest of the first and of the
                                    ' other two plus Puh_b: 1.0, 0.5 + 0.8 and 0.3 + 0.8 give 1.3.
                                    ' u_bar is built the same way with Pdh_b.
                                    Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_bar_te1, Kgum, Con_Fc, b_pit2, err_string)
                                    Dim b_eg1 As String = ""
                                    Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_bar_te2, Kgum, Con_Fc, b_eg1, err_string)
                                    Dim b_eg2 As String = ""
                                    Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_bar_te3, Kgum, Con_Fc, b_eg2, err_string)
                                    'Add 2013-04-21
                                    t_bar = CStr(Math.Max(Math.Max(Val(b_pit2), Val(b_eg1) + Puh_b), Val(b_eg2) + Puh_b))
                                    u_bar = CStr(Math.Max(Math.Max(Val(b_pit2), Val(b_eg1) + Val(Pdh_b)), Val(b_eg2) + Pdh_b))

                                    ' For a beam or a foundation below, the bottom anchorage is
                                    ' recalculated from Cj_bar_bs1 and bs2. If the first exceeds
                                    ' the second plus Uch_b, u_bar is the first less Uch_b (5.0 -
                                    ' 3.0 = 2.0 with bs2 = 0.5); otherwise it is the second.
                                    If C_or_B2 = "梁" Then
                                        Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_bar_bs1, Kgum, Con_Fc, b_pit2, err_string)
                                        Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_bar_bs2, Kgum, Con_Fc, b_eg1, err_string)
                                        u_bar = CStr(Math.Max(Val(b_pit2), Val(b_eg1) + Val(pdh)))
                                        If Val(b_pit2) > Val(b_eg1) + Uch_b Then   'Add 2012/03/03
                                            u_bar = CStr(Val(b_pit2) - Uch_b)
                                        Else
                                            u_bar = CStr(Val(b_eg1))
                                        End If
                                    ElseIf C_or_B2 = "基礎" Then
                                        '2013-04-23 追加
                                        Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_bar_bs1, Kgum, Con_Fc, b_pit2, err_string)
                                        Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_bar_bs2, Kgum, Con_Fc, b_eg1, err_string)
                                        If Val(b_pit2) > Val(b_eg1) + Uch_b Then   'Add 2012/03/03
                                            u_bar = CStr(Val(b_pit2) - Uch_b)
                                        Else
                                            u_bar = CStr(Val(b_eg1))
                                        End If
                                    End If
                                    Dim b_eg3 As String = ""
                                    ' b_BC, the anchorage for bars that end inside the column, is
                                    ' the larger of the Cj_bar_te21 length and, when Cj_bar_te22
                                    ' is D', the larger section side.
                                    Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_bar_te21, Kgum, Con_Fc, b_eg3, err_string)
                                    Dim b_BC2 As String = ""
                                    If Cj_bar_te22 = "D'" Then
                                        b_BC2 = CStr(Math.Max(Dx, Dy))
                                    End If
                                    Dim b_BC As String = ""    '定着長さ
                                    b_BC = CStr(Math.Max(Val(b_eg3), Val(b_BC2)))
                                    Dim f_hoop As String = ""      '鉄筋形状
                                    Dim u_hoop As String = ""      '鉄筋長さ
                                    ' These flags and kag_val are declared once per bar group and
                                    ' are not reset inside the loop over Stl_C, so a flag set for
                                    ' one sub-group stays set for the next.
                                    Dim Fuk_Flg As Boolean = False    '2013-11-26
                                    Dim huk_aFlg As Boolean = False    '2013-11-12
                                    Dim kak_Flg As Boolean = False    '2013-11-12
                                    Dim huk_bFlg As Boolean = False    '2013-11-12
                                    Dim kag_val As Double = 0

                                    ' Groups from Calc_Bar_Renzoku: 0 continues both ways, 1 is
                                    ' anchored at the top, 2 at the bottom, 3 at both ends. Groups
                                    ' 4 to 7 run half the clear length and end inside the column
                                    ' with b_BC. Shiki is the extra length at the top and hitou
                                    ' the extra at the bottom.
                                    For i = 0 To 7
                                        Dim Shiki As String = ""       '上部定着長さ
                                        Dim hitou As String = ""       '下部定着長さ
                                        If Stl_C(i) > 0 Then
                                            Select Case i
                                                Case 0
                                                    f_hoop = "────"  '2013-05-02
                                                    u_hoop = Format(Uch_b, "0.00")
                                                    Shiki = CStr(Puh_b)    '上部取込判定内法
                                                    hitou = ""
                                                Case 1
                                                    f_hoop = "┌───"  '2013-05-02
                                                    u_hoop = Format(Uch_b, "0.00")
                                                    Shiki = t_bar
                                                    hitou = ""
                                                Case 2
                                                    f_hoop = "───┐"  '2013-05-02
                                                    u_hoop = Format(Uch_b, "0.00")
                                                    Shiki = CStr(Puh_b)    '上部取込判定内法
                                                    hitou = u_bar
                                                Case 3
                                                    f_hoop = "┌──┐"
                                                    u_hoop = Format(Uch_b, "0.00")
                                                    Shiki = t_bar
                                                    hitou = u_bar
                                                Case 4
                                                    f_hoop = "──　　"  '2013-05-02
                                                    u_hoop = Format(Val(Uch_b) / 2, "0.00")
                                                    Shiki = CStr(Puh_b)    '上部取込判定内法
                                                    hitou = b_BC
                                                Case 5
                                                    f_hoop = "┌─　　"
                                                    u_hoop = Format(Val(Uch_b) / 2, "0.00")
                                                    Shiki = t_bar
                                                    hitou = b_BC
                                                Case 6
                                                    f_hoop = "　　──"  '2013-05-02
                                                    u_hoop = Format(Val(Uch_b) / 2, "0.00")
                                                    Shiki = b_BC
                                                    hitou = ""
                                                Case 7
                                                    f_hoop = "　　─┐"
                                                    u_hoop = Format(Val(Uch_b) / 2, "0.00")
                                                    Shiki = b_BC
                                                    hitou = u_bar
                                            End Select
                                            Dim Atu_Flg As Boolean = False
                                            Dim Atu_kei As String = ""
                                            Dim s_mas_rev As Double = 1  '2012-10-12
                                            ' The offset for a size change is 1, or Cj_jnt_ik3 in
                                            ' millimetres converted to metres.
                                            If Len(Trim(Cj_jnt_ik3)) > 0 Then
                                                s_mas_rev = Val(Cj_jnt_ik3) / 1000
                                            End If

                                            Dim zaik As String
                                            Dim neremas As Double         '継手箇所数
                                            Dim neumas As Double          '鉄筋全長
                                            Dim Jnt_kei As String
                                            Dim teiU_Flg As Boolean
                                            Dim teiD_Flg As Boolean
                                            ' When Cj_jnt_ik1 contains する and the neighbour's
                                            ' diameter differs, bars continuing up are lengthened
                                            ' by the offset. Bars continuing down are shortened
                                            ' and marked as pressure welded, with the lighter bar
                                            ' named first in zaik. Uch_b 3.0 with offset 1 gives
                                            ' 4.00 going up or 2.00 going down.
                                            If InStr(1, Cj_jnt_ik1, "する") Then
                                                If i = 0 Or i = 2 Or i = 4 Then
                                                    If k_typ <> u_bar_String Then u_hoop = Format(Val(Uch_b) + s_mas_rev, "0.00")
                                                End If
                                                If i = 0 Or i = 1 Or i = 6 Then   '2013-09-10
                                                    If k_typ <> d_bar_String Then  '2013-09-10
                                                        u_hoop = Format(Val(Uch_b) - s_mas_rev, "0.00")
                                                        Atu_Flg = True
                                                        Dim dn_syu_kei As Double = 0
                                                        Call Get_Mas_Bar_kei(d_bar_String, dn_syu_kei, err_string)
                                                        If syu_kei < dn_syu_kei Then
                                                            Atu_kei = k_typ & "+" & d_bar_String
                                                        Else
                                                            Atu_kei = d_bar_String & "+" & k_typ
                                                        End If
                                                    End If       '2013-09-10
                                                End If
                                            End If

                                            zaik = k_typ '2014-04-10
                                            neremas = 0
                                            ' The total bar length, including the foundation-pass
                                            ' length carried in kiso_len, goes to
                                            ' Calc_Bar_Joint_kasyo. Its result comes back in
                                            ' neremas, which starts at 0.
                                            neumas = Val(u_hoop) + Val(Shiki) + Val(hitou) + kiso_len
                                            Call Calc_Bar_Joint_kasyo(Kgum, syu_kei, neumas, neremas)
                                            ' The joint type is J_pit, then pressure welding when
                                            ' sizes change, then Cj_jnt_kei if J_pit is blank. A
                                            ' joint shape from the column data overrides all of
                                            ' these.
                                            Jnt_kei = J_pit    'Add 12/01/27
                                            If Atu_Flg Then
                                                Jnt_kei = "圧接継手"
                                                zaik = Atu_kei
                                            End If

                                            If Len(Trim(Cj_jnt_kei)) > 0 And Len(Trim(J_pit)) <= 0 Then
                                                Jnt_kei = Cj_jnt_kei
                                            End If
                                            If Len(Trim(u_Formt)) > 0 Then
                                                Jnt_kei = u_Formt
                                            End If
                                            ' Each full-length bar gets at least one joint.
                                            ' Half-length groups and the foundation pass get none.
                                            If neremas <= 0 Then
                                                neremas = 1  '1本当り 'Add 12/02/14  柱継手数量
                                            End If
                                            If i >= 4 Then
                                                neremas = 0
                                            End If
                                            If j = 1 Then
                                                Jnt_kei = ""
                                                neremas = 0
                                            End If
                                            ' A lap splice is turned into a length, neremas times
                                            ' the Cj_jnt_len lap, and the joint count is then
                                            ' cleared.
                                            If InStr(1, Jnt_kei, "重ね") > 0 Then  'Add 15/01/13
                                                Dim J_mas As String = "" 'Add 15/01/13
                                                Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_jnt_len, Kgum, Con_Fc, J_mas, err_string)
                                                jnt_len = CStr(Trim_Keta(neremas * Val(J_mas), 2))    '12/03/10
                                                neremas = 0
                                            End If


                                            ' With no column above, k_bar decides the top end. 機械
                                            ' uses puh plus a mechanical anchor. Otherwise, if puh
                                            ' is shorter than the Cj_kag_jy1 length or k_bar says
                                            ' ｶｺﾞ, U-shaped cage bars are used, with the
                                            ' Cj_kag_jy2 length as the top extra. ﾌｯｸ forces
                                            ' hooks, and なし clears everything and uses puh.
                                            If fl_Uwazyo Then               'Add 2013-07-11
                                                If InStr(1, k_bar, "機械") Then                           'Add 2013-07-11
                                                    kak_Flg = True                                     'Add 2013-07-11
                                                    Shiki = CStr(puh)                            'Add 2013-07-11
                                                Else
                                                    huk_aFlg = True    '2013-10-04
                                                    kag_len = ""
                                                    Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_kag_jy1, Kgum, Con_Fc, kag_len, err_string)
                                                    If puh < Val(kag_len) Then                          'Add 2013-07-11
                                                        huk_bFlg = True    '2013-10-04
                                                    End If
                                                    If InStr(1, k_bar, "ｶｺﾞ") Then                                   'Add 2013-07-11
                                                        huk_bFlg = True    '2013-10-04
                                                    End If
                                                    If InStr(1, k_bar, "ﾌｯｸ") Then                           'Add 2013-07-11
                                                        huk_bFlg = False    '2013-10-04
                                                        huk_aFlg = True    '2013-10-04
                                                    End If
                                                    If huk_bFlg Then
                                                        huk_aFlg = False    '2013-10-04
                                                        kag_len = ""
                                                        Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_kag_jy2, Kgum, Con_Fc, kag_len, err_string)
                                                        kag_val = Val(kag_len)
                                                        Shiki = CStr(kag_val)
                                                    End If
                                                    If InStr(1, k_bar, "なし") Then
                                                        huk_aFlg = False    '2013-10-04
                                                        kak_Flg = False    '2013-10-04
                                                        huk_bFlg = False    '2013-10-04
                                                        Shiki = CStr(puh)                            'Add 2013-07-11
                                                    End If
                                                End If
                                            End If

                                            ' In the shaft pass, bottom-anchored groups 2, 3 and 7
                                            ' use pdh as the bottom extra. They also get a
                                            ' mechanical anchor item when the anchorage shape
                                            ' contains 機械.
                                            teiU_Flg = False
                                            teiD_Flg = False
                                            If j = 0 Then
                                                If i = 2 Or i = 3 Or i = 7 Then
                                                    If InStr(1, u_teic, "機械") Then
                                                        hitou = CStr(pdh)
                                                        teiD_Flg = True
                                                    End If
                                                End If
                                            End If

                                            ' Groups 6 and 7 have no top end in this column, so
                                            ' they skip the top treatment.
                                            If fl_Uwazyo And Not (i = 6) And Not (i = 7) Then
                                                If huk_aFlg Then
                                                    '   フック付き
                                                    Dim Fuk_len As String = ""
                                                    Dim Fuk_cnt As Integer
                                                    ' The hook length is computed only for the
                                                    ' top-anchored groups 1, 3 and 5. It is puh plus the
                                                    ' 180-degree hook length from Set_Bar_Fuk and
                                                    ' Calc_Bar_Length, and an error ends the record.
                                                    If i = 1 Or i = 3 Or i = 5 Then
                                                        Dim Fuk_Kei As String = ""
                                                        Dim Fuk_mas As String = ""
                                                        Call Set_Bar_Fuk(k_typ, syu_kei, fZei, "180", "", Fuk_Kei, err_string)
                                                        Call Calc_Bar_Length(k_typ, fZei, syu_kei, Fuk_Kei, Kgum, Con_Fc, Fuk_mas, err_string)
                                                        If Len(Trim(err_string)) > 0 Then
                                                            PrintLine(111, err_string)
                                                            Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                                            Exit Sub
                                                        End If
                                                        Fuk_len = CStr(Val(puh) + Val(Fuk_mas))
                                                    End If
                                                    ' 四隅 puts hooks on the four corner bars only and
                                                    ' plain puh on the rest, so 12 bars give 4 hooked
                                                    ' and 8 plain. 全てﾌｯｸ付 hooks every bar.
                                                    If InStr(1, Cj_fuk_jyo, "四隅") Then
                                                        Shiki = Fuk_len
                                                        Fuk_cnt = 4
                                                        Call Bar_Output(Kgum, zeKcv, f_hoop, k_typ, fZei, Shiki, u_hoop, hitou, jnt_len, Fuk_cnt, Jnt_kei, zaik, neremas, bai)
                                                        If teiD_Flg Then
                                                            If i = 2 Or i = 3 Or i = 7 Then Call Bar_Output_Kikai_Teicyaku(Kgum, zeKcv, "機械定着", k_typ, Fuk_cnt, bai)
                                                        End If
                                                        If Stl_C(i) > 4 Then
                                                            Shiki = CStr(puh)
                                                            Fuk_cnt = Stl_C(i) - 4
                                                            Call Bar_Output(Kgum, zeKcv, f_hoop, k_typ, fZei, Shiki, u_hoop, hitou, jnt_len, Fuk_cnt, Jnt_kei, zaik, neremas, bai)
                                                        End If
                                                        If teiD_Flg Then
                                                            If i = 2 Or i = 3 Or i = 7 Then Call Bar_Output_Kikai_Teicyaku(Kgum, zeKcv, "機械定着", k_typ, Stl_C(i) - 4, bai)
                                                        End If
                                                    ElseIf InStr(1, Cj_fuk_jyo, "全てﾌｯｸ付") Then
                                                        Shiki = Fuk_len
                                                        Call Bar_Output(Kgum, zeKcv, f_hoop, k_typ, fZei, Shiki, u_hoop, hitou, jnt_len, Stl_C(i), Jnt_kei, zaik, neremas, bai)
                                                        If teiD_Flg Then
                                                            If i = 2 Or i = 3 Or i = 7 Then Call Bar_Output_Kikai_Teicyaku(Kgum, zeKcv, "機械定着", k_typ, Stl_C(i), bai)
                                                        End If
                                                    Else
                                                        Call Bar_Output(Kgum, zeKcv, f_hoop, k_typ, fZei, Shiki, u_hoop, hitou, jnt_len, Stl_C(i), Jnt_kei, zaik, neremas, bai)
                                                        If teiD_Flg Then
                                                            If i = 2 Or i = 3 Or i = 7 Then Call Bar_Output_Kikai_Teicyaku(Kgum, zeKcv, "機械定着", k_typ, Stl_C(i), bai)
                                                        End If
                                                    End If
                                                ElseIf kak_Flg Then
                                                    '   機械式定着
                                                    Call Bar_Output(Kgum, zeKcv, f_hoop, k_typ, fZei, Shiki, u_hoop, hitou, jnt_len, Stl_C(i), Jnt_kei, zaik, neremas, bai)
                                                    ' Mechanical anchorage adds one anchor item per bar,
                                                    ' on top of the bar itself.
                                                    Call Bar_Output_Kikai_Teicyaku(Kgum, zeKcv, "機械定着", k_typ, Stl_C(i), bai)
                                                    If teiD_Flg Then
                                                        If i = 2 Or i = 3 Or i = 7 Then Call Bar_Output_Kikai_Teicyaku(Kgum, zeKcv, "機械定着", k_typ, Stl_C(i), bai)
                                                    End If
                                                ElseIf huk_bFlg Then
                                                    '   カゴ筋
                                                    Call Bar_Output(Kgum, zeKcv, f_hoop, k_typ, fZei, Shiki, u_hoop, hitou, jnt_len, Stl_C(i), Jnt_kei, zaik, neremas, bai)
                                                    ' For cage bars, the main bars are output first,
                                                    ' then U bars with legs of puh - kag_val + the
                                                    ' Cj_kag_jy3 length spanning Dx and Dy. Main bars
                                                    ' with x = 4 and y = 5 give 4 along Dx and 3 along
                                                    ' Dy, because the corners are already counted. Core
                                                    ' bars span Dx and Dy less twice the core spacing.
                                                    kag_len = ""
                                                    Call Calc_Bar_Length(k_typ, fZei, syu_kei, Cj_kag_jy3, Kgum, Con_Fc, kag_len, err_string)
                                                    Dim kag_mas As String = Format(puh - kag_val + Val(kag_len), "0.00")
                                                    Dim kag_hon As String = ""
                                                    Select Case jj
                                                        Case 0
                                                            kag_hon = Bar_x(0)
                                                            Call Bar_Output(Kgum, zeKcv, "┌┐", k_typ, fZei, kag_mas, Format(Dx, "0.000"), kag_mas, "", CInt(kag_hon), "", "", 0, bai)
                                                            kag_hon = CStr(Val(Bar_y(0)) - 2)
                                                            If Val(kag_hon) > 0 Then Call Bar_Output(Kgum, zeKcv, "┌┐", k_typ, fZei, kag_mas, Format(Dy, "0.000"), kag_mas, "", CInt(kag_hon), "", "", 0, bai)
                                                        Case 1
                                                            kag_hon = Bar2_x
                                                            Call Bar_Output(Kgum, zeKcv, "┌┐", k_typ, fZei, kag_mas, Format(Dx, "0.000"), kag_mas, "", CInt(kag_hon), "", "", 0, bai)
                                                            kag_hon = Bar2_y
                                                            If Val(kag_hon) > 0 Then Call Bar_Output(Kgum, zeKcv, "┌┐", k_typ, fZei, kag_mas, Format(Dy, "0.000"), kag_mas, "", CInt(kag_hon), "", "", 0, bai)
                                                        Case 2
                                                            kag_hon = Sin_x
                                                            Call Bar_Output(Kgum, zeKcv, "┌┐", k_typ, fZei, kag_mas, Format(Dx - Val(Sin_kx) / 1000 * 2, "0.000"), kag_mas, "", CInt(kag_hon), "", "", 0, bai)
                                                            kag_hon = CStr(Val(Sin_y) - 2)
                                                            If Val(kag_hon) > 0 Then Call Bar_Output(Kgum, zeKcv, "┌┐", k_typ, fZei, kag_mas, Format(Dy - Val(Sin_ky) / 1000 * 2, "0.000"), kag_mas, "", CInt(kag_hon), "", "", 0, bai)
                                                    End Select
                                                Else
                                                    Call Bar_Output(Kgum, zeKcv, f_hoop, k_typ, fZei, Shiki, u_hoop, hitou, jnt_len, Stl_C(i), Jnt_kei, zaik, neremas, bai)
                                                End If
                                            Else
                                                ' With a column above, or for groups 6 and 7, the
                                                ' top-anchored groups get puh and a mechanical
                                                ' anchor item when the anchorage shape contains 機械.
                                                If i = 1 Or i = 3 Or i = 5 Then
                                                    If InStr(1, u_teic, "機械") Then
                                                        Shiki = CStr(puh)
                                                        teiU_Flg = True
                                                    End If
                                                End If
                                                Call Bar_Output(Kgum, zeKcv, f_hoop, k_typ, fZei, Shiki, u_hoop, hitou, jnt_len, Stl_C(i), Jnt_kei, zaik, neremas, bai)
                                                If teiU_Flg Then Call Bar_Output_Kikai_Teicyaku(Kgum, zeKcv, "機械定着", k_typ, Stl_C(i), bai)
                                                If teiD_Flg Then Call Bar_Output_Kikai_Teicyaku(Kgum, zeKcv, "機械定着", k_typ, Stl_C(i), bai)
                                            End If
                                            ' kiso_len keeps the foundation-pass length of the
                                            ' last group processed, and the shaft pass adds it to
                                            ' its joint-count length; otherwise it is 0.
                                            If k_h > 0 And j = 1 Then
                                                kiso_len = Val(Shiki) + Val(u_hoop) + Val(hitou)
                                            Else
                                                kiso_len = 0
                                            End If
                                        End If
                                    Next
                                    If Bar_k <> up_Bar_k Then u_kHno = 0
                                    If Bar_k <> dn_Bar_k Then d_kHno = 0
                                End If
                            Next jj
                            '
                            '   HOOP
                            '
                            Dim hp_k As String = ""        'HOOP径
                            Dim hp_kei As Double = 0
                            Dim hp_z As String = ""        'HOOP材料
                            Dim hp_t As String = ""        'HOOPタイプ
                            Dim hp_x As Integer = 0        'X方向本数
                            Dim hp_y As Integer = 0        'Y方向本数
                            Dim hp_n As Integer = 0        '組数
                            Dim hp_dx As Double = 0
                            Dim hp_dy As Double = 0
                            Dim hp_dz As Double = 0
                            Dim hp_p As Double = 0         'ピッチ
                            ' Hoops in the foundation pass use the panel spec at index 1, over
                            ' Uch_b. Pit2Hon takes the pitch in metres and the length, and its
                            ' result is the number of sets.
                            If j = 1 Then
                                hp_k = Pan_k(1)
                                hp_z = Pan_z(1)
                                hp_t = Pan_t(1)
                                ' Blank panel leg counts are read as 0, as for the panel hoops
                                ' above ground.
                                hp_x = CInt(Val(Pan_x(1)))
                                hp_y = CInt(Val(Pan_y(1)))
                                hp_dx = Dx
                                hp_dy = Dy
                                hp_p = Val(Pan_p(1)) * 0.001
                                Dim pn_len As Double = Val(Uch_b)
                                hp_n = Pit2Hon(hp_p, pn_len)
                                ' A blank hoop material is filled from steelBar_za_kyo, in the
                                ' same way as for the main bars.
                                If Not Len(Trim(hp_z)) > 0 Then
                                    For i = 0 To steelBar_za_gn
                                        If steelBar_za_kyo(4, i) = hp_k Then
                                            hp_z = steelBar_za_kyo(3, i)
                                            Exit For
                                        End If
                                    Next
                                End If
                                Call Bar_Output_hoop("柱", zeKcv, "HOOP", hp_k, hp_z, hp_t, hp_x, hp_y, hp_n, hp_dx, hp_dy, hp_p, diaflag, bai)
                            Else
                                ' In the shaft pass, hp_c 0 and 1 are the two hoop zones, each
                                ' over half the clear length. They are merged into one zone over
                                ' the full length when all six specs match. hp_c 2 is the panel
                                ' hoop over puh.
                                Dim hp_same As Boolean = False      '柱頭・柱脚のHOOPが同一
                                If Hop_k(0) = Hop_k(1) And Hop_z(0) = Hop_z(1) And Hop_x(0) = Hop_x(1) And Hop_y(0) = Hop_y(1) And Hop_p(0) = Hop_p(1) And Hop_t(0) = Hop_t(1) Then hp_same = True
                                Dim hp_nam As String = ""
                                Dim hp_len As Double
                                For hp_c As Integer = 0 To 2
                                    If hp_same And hp_c = 1 Then
                                    Else
                                        Select Case hp_c
                                            Case 0, 1
                                                hp_k = Hop_k(hp_c)
                                                hp_z = Hop_z(hp_c)
                                                hp_t = Hop_t(hp_c)
                                                hp_x = CInt(Hop_x(hp_c))
                                                hp_y = CInt(Hop_y(hp_c))
                                                hp_dx = Dx
                                                hp_dy = Dy
                                                hp_p = Val(Hop_p(hp_c)) * 0.001
                                                If hp_same Then
                                                    hp_len = Val(Uch_b)
                                                Else
                                                    hp_len = Val(Uch_b) / 2
                                                End If
                                                hp_nam = "HOOP"
                                            Case 2
                                                hp_k = Pan_k(0)
                                                hp_z = Pan_z(0)
                                                hp_t = Pan_t(0)
                                                hp_x = CInt(Val(Pan_x(0)))
                                                hp_y = CInt(Val(Pan_y(0)))
                                                hp_dx = Dx
                                                hp_dy = Dy
                                                hp_p = Val(Pan_p(0)) * 0.001
                                                hp_len = puh
                                                hp_nam = "ﾊﾟﾈﾙHOOP"
                                        End Select
                                        ' Each zone uses one set less than Pit2Hon's result.
                                        hp_n = Pit2Hon(hp_p, hp_len) - 1
                                        If hp_c = 2 Then
                                            ' When there is a column above whose Dx or Dy differs
                                            ' from this column's (for example 700 mm against 0.6
                                            ' m), Knkaku extra panel hoops are added.
                                            If Len(Trim(up_Col_fu)) > 0 And Knkaku > 0 Then
                                                If Not (Val(up_Col_dx) / 1000 = Dx) Or Not (Val(up_Col_dy) / 1000 = Dy) Then hp_n += Knkaku
                                            End If
                                        End If
                                        If Not Len(Trim(hp_z)) > 0 Then
                                            For i = 0 To steelBar_za_gn
                                                If steelBar_za_kyo(4, i) = hp_k Then
                                                    hp_z = steelBar_za_kyo(3, i)
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                        Call Bar_Output_hoop("柱", zeKcv, hp_nam, hp_k, hp_z, hp_t, hp_x, hp_y, hp_n, hp_dx, hp_dy, hp_p, diaflag, bai)
                                    End If
                                Next
                            End If
                        Next
                        '
                        '      躯体処理 End
                        '
                        If InStr(1, Rc_Calc_bar, "拾わない") Then Continue For
                        '
                        '   補助筋
                        '
                        Dim hj_z As String = Hoj_z          '補助筋材料
                        ' This point is reached only if Rc_Calc_bar does not contain 拾わない, so that
                        ' setting also skips auxiliary bars and diagonal hoops.
                        Dim hj_jnt As String = ""           '継手形状
                        Dim hj_kei As Double = 0            '鉄筋単位重量
                        Dim hj_teiU As String = ""          '上部定着長さ
                        Dim hj_teiD As String = ""          '下部定着長さ
                        ' hj_n = 2 * (x + y), and a count of zero skips the auxiliary bars with no
                        ' message.
                        Dim hj_n As Integer = CInt(2 * (Val(Hoj_x) + Val(Hoj_y)))
                        If Not hj_n > 0 Then
                        Else
                            If Not Len(Trim(Hoj_k)) > 1 Then
                                err_string = "err: 柱補助筋径<" & Bar_k & ">不適当です。◆区分:" & no & "  符号:" & fug & "  層名:" & rc_vol_Z_nam(kk)
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Else
                                If Not Len(Trim(Hoj_z)) > 0 Then
                                    For i = 0 To steelBar_za_gn
                                        If steelBar_za_kyo(4, i) = Hoj_k Then
                                            hj_z = steelBar_za_kyo(3, i)
                                            hj_jnt = steelBar_za_kyo(6, i)
                                            Exit For
                                        End If
                                    Next
                                End If
                                If Not Len(Trim(hj_jnt)) > 0 Then hj_jnt = "重ね継手"
                                ' A failed weight lookup leaves the kk loop, so the diagonal hoops
                                ' are skipped as well.
                                Call Get_Mas_Bar_kei(Hoj_k, hj_kei, err_string)
                                If Len(Trim(err_string)) > 0 Then
                                    PrintLine(111, err_string)
                                    Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                    Exit For
                                End If
                                ' The top and bottom anchorage lengths use Fc_kei, the strength
                                ' from the last pass.
                                Call Calc_Bar_Length(Hoj_k, hj_z, hj_kei, Hoj_tei_keiU, "柱", Fc_kei, hj_teiU, err_string)
                                Call Calc_Bar_Length(Hoj_k, hj_z, hj_kei, Hoj_tei_keiD, "柱", Fc_kei, hj_teiD, err_string)
                                Dim hj_rev As Double = 1
                                Dim hj_len As Double = uch + Val(hj_teiU) / 1000 + Val(hj_teiD) / 1000
                                Dim hj_jsu As Integer = 0
                                Dim hj_jlen As String = ""
                                If Len(Trim(Hoj_jnt_kei)) > 0 Then hj_jnt = Hoj_jnt_kei
                                ' A joint type containing 圧接 gives one joint per bar and no lap
                                ' length. Any other type is looked up as a length, and an error
                                ' jumps past the auxiliary-bar output.
                                If InStr(1, hj_jnt, "圧接") Then
                                    hj_jsu = 1
                                    hj_jnt = "圧接継手"
                                ElseIf Len(Trim(hj_jnt)) > 0 Then
                                    Call Calc_Bar_Length(Hoj_k, hj_z, hj_kei, hj_jnt, "柱", Fc_kei, hj_jlen, err_string)
                                    If Len(Trim(err_string)) > 0 Then
                                        PrintLine(111, err_string)
                                        Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                                        GoTo Hoj_Set
                                    End If
                                    hj_jlen = CStr(Val(hj_jlen) * hj_rev)
                                End If
                                ' Auxiliary bars are booked under the top layer name
                                ' rc_vol_Z_nam(kk), not the pass zone name, with uch as their
                                ' length.
                                Call Bar_Output("柱", rc_vol_Z_nam(kk), "補助筋", Hoj_k, hj_z, hj_teiU, CStr(uch), hj_teiD, hj_jlen, hj_n, hj_jnt, Hoj_k, hj_jsu, bai)
                            End If
                        End If
Hoj_Set:
                        '
                        '   ダイヤHOOP
                        '
                        If Dhp_t = "×" Then
                        ElseIf Dhp_t = "＋" Then
                        Else
                            ' Any type other than × or ＋ is replaced with the default Cj_hop_da1.
                            Dhp_t = Cj_hop_da1
                        End If
                        Dim Dhp_str As String = ""
                        ' The diagonal-hoop spec is diameter@pitch built from the column data when
                        ' the diameter has at least two characters and a pitch is given. Otherwise
                        ' Cj_hop_da2 is used.
                        If Len(Trim(Dhp_k)) > 1 And Len(Trim(Dhp_p)) > 0 Then
                            Dhp_str = Trim(Dhp_k) & "@" & Trim(Dhp_p)
                        Else
                            Dhp_str = Cj_hop_da2
                        End If
                        ' A type containing なし, or a blank type, means no diagonal hoops.
                        If InStr(1, Dhp_t, "なし") Or Len(Trim(Dhp_t)) <= 0 Then
                        Else
                            If Not Len(Trim(Dhp_str)) > 0 Then Continue For
                            ' The spec must have text before @; otherwise the kk loop ends.
                            If Not InStr(1, Dhp_str, "@") > 1 Then Continue For
                            Dim dh_k As String = ""         '径
                            Dim dh_kei As Double = 0        '単位重量
                            Dim dh_z As String = ""         '材料
                            Dim dh_p As Double = 0          'ピッチ
                            ' D13@300 splits into diameter D13 and pitch 0.3 m. A pitch of 0 or
                            ' less ends the loop.
                            dh_k = Trim(Mid(Dhp_str, 1, InStr(1, Dhp_str, "@") - 1))
                            Call Get_Mas_Bar_kei(dh_k, dh_kei, err_string)
                            If Len(Trim(err_string)) > 0 Then
                                PrintLine(111, err_string)
                                Form_Operation_execution.List_err.SelectedIndex = Form_Operation_execution.List_err.Items.Add(err_string)
                            Else
                                dh_p = Val(Trim(Mid(Dhp_str, InStr(1, Dhp_str, "@") + 1))) / 1000
                                If dh_p <= 0 Then Continue For
                                If Not Len(Trim(Dhp_z)) > 0 Then
                                    For i = 0 To steelBar_za_gn
                                        If steelBar_za_kyo(4, i) = dh_k Then
                                            dh_z = steelBar_za_kyo(3, i)
                                            Exit For
                                        End If
                                    Next
                                Else
                                    dh_z = Trim(Dhp_z)
                                End If
                                ' The number of diagonal sets comes from the pitch over the clear
                                ' height uch.
                                Dim dh_n As Integer = Pit2Hon(dh_p, uch)
                                Dim dh_lx As Double = 0
                                Dim dh_ly As Double = 0
                                Dim dh_cx As Integer = 1
                                Dim dh_cy As Integer = 1
                                ' The × type has one diagonal each way: √(Dx² + Dy²) for a
                                ' rectangle, so 0.6 by 0.8 gives 1.0, or Dx for a round column.
                                If InStr(1, Dhp_t, "×") Then
                                    If diaflag Then
                                        dh_lx = Trim_Keta(Val(Dx), 2)
                                    Else
                                        dh_lx = Trim_Keta(Math.Sqrt(Dx ^ 2 + Dy ^ 2), 3)
                                    End If
                                    dh_ly = dh_lx
                                ElseIf InStr(1, Dhp_t, "＋") Then
                                    If diaflag Then
                                        dh_lx = Trim_Keta(Val(Dx), 2)
                                        dh_ly = dh_lx
                                    Else
                                        dh_lx = Trim_Keta(Val(Dx), 2)
                                        dh_ly = Trim_Keta(Val(Dy), 2)
                                    End If
                                    If Val(Hop_x(0)) > 2 Then dh_cx = 0
                                    If Val(Hop_y(0)) > 2 Then dh_cy = 0
                                    If Val(Dhp_x) > 0 Then dh_cx = CInt(Val(Dhp_x))
                                    If Val(Dhp_y) > 0 Then dh_cy = CInt(Val(Dhp_y))
                                End If
                                prf_Flg = "  " & FixStr("ﾀﾞｲﾔHOOP", 8) & " " & FixStr(dh_k, 8) & " " & FixStr(dh_z, 6) & ":"
                                prf_Flg &= "(  " & RSet(Format(dh_lx, "0.00"), 5) & " *" & RSet(CStr(dh_cx), 2) & "      +" & RSet(Format(dh_ly, "0.00"), 5) & " *" & RSet(CStr(dh_cy), 2) & "        ) *" & RSet(CStr(dh_n), 4)
                                ' Length = (lx * cx + ly * cy) * n: 0.6 and 0.8 with one of each
                                ' and n = 10 give 14.00 m, and bai 2 gives 28.00 m.
                                Dim dh_mas As String = Format(Trim_Keta((dh_lx * dh_cx + dh_ly * dh_cy) * dh_n, 2), "0.00")
                                Dim dh_mas_bai As String = Format(Val(dh_mas) * Val(bai), "0.00")
                                prf_Flg &= " *" & RSet(bai, 3) & " =" & RSet(dh_mas_bai, 8) & " m"
                                ' A zero length is neither printed nor booked.
                                If Not Val(dh_mas) = 0 Then
                                    Call Output_Line(prf_Flg)
                                    Call Out_Bui_Syuukei(rc_vol_Z_nam(kk), "柱", "鉄筋", "異形鉄筋", dh_z, dh_k, "", "m", dh_mas_bai, "2", "鉄筋数量")
                                End If
                            End If
                        End If
                    Next kk
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Splits one column's bars into groups by which ends continue. un and dn are the counts
    ''' carried into the columns above and below (0 when not continuous); tn and bn are the
    ''' head-side and base-side counts here. The steps run in order on the reduced counts and write
    ''' p(0) to p(7). The array reference is passed, so the caller's Stl_C receives the counts.
    ''' OverN_Max fills the Math.Min slots of counts that don't apply.
    ''' </summary>
    Private Sub Calc_Bar_Renzoku(ByVal un As Integer, ByVal tn As Integer, ByVal bn As Integer, ByVal dn As Integer, ByVal p() As Integer)
        '
        '   片面継手 - 主筋連続データ
        '
        Dim OverN_Max As Integer = 10000     'Rc柱主筋本数設定 OverN_Max
        '  上_下tn:dn
        '   x   x
        If un > 0 And tn > 0 And bn > 0 And dn > 0 Then     '
            ' Group 0 covers bars that continue both upward and downward. Example: un=12, tn=16,
            ' bn=16, dn=12 gives p(0)=12 and leaves un=0, tn=4, bn=4, dn=0. The group 3 step then
            ' gives p(3)=4, meaning four bars anchored at both ends.
            p(0) = Math.Min(Math.Min(un, tn), Math.Min(bn, dn))
            un = un - p(0)
            tn = tn - p(0)
            bn = bn - p(0)
            dn = dn - p(0)
        End If
        '  上_下tn:dn
        '       x   x
        If un <= 0 And tn > 0 And bn > 0 And dn > 0 Then     '
            ' Group 1 has no bars continuing above but bars continuing below. un = 0, tn = 12, bn
            ' = 16, dn = 16 gives p(1) = 12 and leaves bn = 4, dn = 4 for the group 6 step.
            p(1) = Math.Min(Math.Min(OverN_Max, tn), Math.Min(bn, dn))
            tn = tn - p(1)
            bn = bn - p(1)
            dn = dn - p(1)
        End If
        '  上_下tn:dn
        '   x   x   x
        If un > 0 And tn > 0 And bn > 0 And dn <= 0 Then     '
            ' Group 2 has bars continuing above but not below. un = 16, tn = 16, bn = 12, dn = 0
            ' gives p(2) = 12 and leaves un = 4, tn = 4, bn = 0 for group 4.
            p(2) = Math.Min(Math.Min(un, tn), Math.Min(bn, OverN_Max))
            un = un - p(2)
            tn = tn - p(2)
            bn = bn - p(2)
        End If
        '  上_下tn:dn
        '       x   x   x
        If un <= 0 And tn > 0 And bn > 0 And dn <= 0 Then     '
            ' Group 3 has bars at both top and bottom here that continue neither way.
            p(3) = Math.Min(Math.Min(OverN_Max, tn), Math.Min(bn, OverN_Max))
            tn = tn - p(3)
            bn = bn - p(3)
        End If
        '  上_下tn:dn
        '   x   x
        If un > 0 And tn > 0 And bn <= 0 Then     '
            ' Group 4 is on the head side only and continues above; these bars run half the clear
            ' length.
            p(4) = Math.Min(Math.Min(un, tn), Math.Min(OverN_Max, OverN_Max))
            un = un - p(4)
            tn = tn - p(4)
        End If
        '  上_下tn:dn
        '       x
        If un <= 0 And tn > 0 And bn <= 0 Then     '
            ' Group 5 is on the head side only and continues nowhere.
            p(5) = tn
            tn = tn - p(5)
        End If

        '  上_下tn:dn
        '           x   x
        If tn <= 0 And bn > 0 And dn > 0 Then     '
            ' Group 6 is on the base side only and continues below.
            p(6) = Math.Min(Math.Min(OverN_Max, OverN_Max), Math.Min(bn, dn))
            bn = bn - p(6)
            dn = dn - p(6)
        End If
        '  上_下tn:dn
        '           x
        If tn <= 0 And bn > 0 And dn <= 0 Then     '
            ' Group 7 is on the base side only and continues nowhere. Counts still left after this
            ' step are placed in no group.
            p(7) = bn
            bn = bn - p(7)
        End If
    End Sub
    ''' <summary>
    ''' Copies the shared Col_ bar data into this module's fields, then loads the columns above and
    ''' below. Col_Ele_Get for a neighbour replaces the shared Col_ fields, so this column's values
    ''' must be copied first, and a later reader of Col_ sees the last neighbour loaded. The ByRef
    ''' arguments are not changed.
    ''' </summary>
    Private Sub Set_Bar_Data(ByRef up_C_fug As String, ByRef dn_C_fug As String)
        '
        '   配筋情報設定
        '
        koz = Col_Koz
        Bar_k = Col_Bar_k
        Bar_z = Col_Bar_z
        For i As Short = 0 To 1
            Bar_x(i) = Col_Bar_x(i)
            Bar_y(i) = Col_Bar_y(i)
            Hop_k(i) = Col_Hop_k(i)
            Hop_z(i) = Col_Hop_z(i)
            Hop_x(i) = Col_Hop_x(i)
            Hop_y(i) = Col_Hop_y(i)
            Hop_p(i) = Col_Hop_p(i)
            Hop_t(i) = Col_Hop_t(i)   'Add 12/01/30
            Pan_k(i) = Col_Pan_k(i)
            Pan_z(i) = Col_Pan_z(i)
            Pan_x(i) = Col_Pan_x(i)
            Pan_y(i) = Col_Pan_y(i)
            Pan_p(i) = Col_Pan_p(i)
            Pan_t(i) = Col_Pan_t(i)   'Add 12/01/30
        Next i
        Bar_jnt_kei = Col_Bar_jnt   'Add 12/01/27
        Bar_tei_kei = Col_Bar_tei   'Add 12/01/27
        Bar_top_kei = Col_Bar_kag   'Add 12/01/27
        Bar2_k = Col_Bar2_k   'Add 12/01/27
        Bar2_z = Col_Bar2_z   'Add 12/01/30
        Bar2_x = Col_Bar2_x   'Add 12/01/27
        Bar2_y = Col_Bar2_y   'Add 12/01/27
        Bar2_jnt_kei = Col_Bar2_jnt   'Add 12/01/27
        Bar2_tei_kei = Col_Bar2_tei   'Add 12/01/27
        Bar2_top_kei = Col_Bar2_kag   'Add 12/01/27
        Hoj_k = Col_Hoj_k
        Hoj_z = Col_Hoj_z
        Hoj_x = Col_Hoj_x
        Hoj_y = Col_Hoj_y
        Hoj_jnt_kei = Col_Hoj_jnt   'Add 12/01/27
        Hoj_tei_keiU = Col_Hoj_teiU   'Add 12/01/27
        Hoj_tei_keiD = Col_Hoj_teiD   'Add 12/01/27
        Sin_k = Col_Sin_k
        Sin_z = Col_Sin_z
        Sin_x = Col_Sin_x
        Sin_y = Col_Sin_y
        Sin_kx = Col_Sin_kx
        Sin_ky = Col_Sin_ky
        Sin_jnt_kei = Col_Sin_jnt   'Add 12/01/27
        Sin_tei_kei = Col_Sin_tei   'Add 12/01/27
        Sin_top_kei = Col_Sin_kag   'Add 12/01/27
        Dhp_t = Col_Dhp_typ
        Dhp_k = Col_Dhp_k
        Dhp_z = Col_Dhp_z
        Dhp_p = Col_Dhp_p
        Dhp_x = Col_Dhp_xn
        Dhp_y = Col_Dhp_yn


        '*****************************************
        '   上部 情報設定
        '*****************************************
        up_Col_fu = ""      '上部柱 符号
        ' The upper fields are cleared before each load, so a blank code leaves no neighbour data
        ' from an earlier call.
        up_Bar_k = ""       '主筋径    
        up_Bar2_k = ""       '第2主筋径    ←→ update add
        up_Bar2_x = ""       '第2主筋本数X ←→ update add
        up_Bar2_y = ""       '第2主筋本数Y ←→ update add
        up_Hoj_k = ""       '柱補助筋径
        up_Hoj_x = ""       '柱補助筋本数X
        up_Hoj_y = ""       '柱補助筋本数Y
        up_Sin_k = ""       '柱芯鉄筋径
        up_Sin_x = ""       '柱芯鉄筋本数X
        up_Sin_y = ""       '柱芯鉄筋本数Y
        up_Sin_kx = ""      'スペースX
        up_Sin_ky = ""      'スペースY

        For i As Short = 0 To 1
            up_Bar_x(i) = ""
            up_Bar_y(i) = ""
            up_Hop_k(i) = ""
            up_Hop_x(i) = ""
            up_Hop_y(i) = ""
            up_Hop_p(i) = ""
            up_Pan_k(i) = ""
            up_Pan_x(i) = ""
            up_Pan_y(i) = ""
            up_Pan_p(i) = ""
        Next i

        If Len(Trim(up_C_fug)) > 0 Then
            Call Col_Ele_Get(up_C_fug, "", up_C_fug)
            '	主筋径
            up_Bar_k = Col_Bar_k
            ' The upper column's code and, just after it, its sizes from index 1 of Col_Rc_Bb and
            ' Col_Rc_Dd are kept for the panel hoop check.
            up_Col_fu = up_C_fug
            '	Dx Size
            up_Col_dx = Col_Rc_Bb(1)
            '	Dy Size
            up_Col_dy = Col_Rc_Dd(1)
            '
            For i As Short = 0 To 1
                up_Bar_x(i) = Col_Bar_x(i)              '主筋本数X
                up_Bar_y(i) = Col_Bar_y(i)              '主筋本数Y
                up_Hop_k(i) = Col_Hop_k(i)              'HOOP径
                up_Hop_x(i) = Col_Hop_x(i)              'HOOP配筋X
                up_Hop_y(i) = Col_Hop_y(i)              'HOOP配筋Y
                up_Hop_p(i) = Col_Hop_p(i)              'HOOP配筋間隔
                up_Pan_k(i) = Col_Pan_k(i)              'ﾊﾟﾈﾙ径
                up_Pan_x(i) = Col_Pan_x(i)              'ﾊﾟﾈﾙ配筋X
                up_Pan_y(i) = Col_Pan_y(i)              'ﾊﾟﾈﾙ配筋Y
                up_Pan_p(i) = Col_Pan_p(i)              'ﾊﾟﾈﾙ配筋間隔
            Next i
            up_Bar2_k = Col_Bar2_k
            up_Bar2_x = Col_Bar2_x
            up_Bar2_y = Col_Bar2_y
            up_Hoj_k = Col_Hoj_k
            up_Hoj_x = Col_Hoj_x
            up_Hoj_y = Col_Hoj_y
            up_Sin_k = Col_Sin_k
            up_Sin_x = Col_Sin_x
            up_Sin_y = Col_Sin_y
            up_Sin_kx = Col_Sin_kx
            up_Sin_ky = Col_Sin_ky
        End If

        '*****************************************
        '   下部 データークリヤー
        '*****************************************

        dn_Bar_k = ""       '主筋径    
        dn_Bar2_k = ""       '第2主筋径    ←→ update add
        dn_Bar2_x = ""       '第2主筋本数X ←→ update add
        dn_Bar2_y = ""       '第2主筋本数Y ←→ update add
        dn_Hoj_k = ""       '柱補助筋径
        dn_Hoj_x = ""       '柱補助筋本数X
        dn_Hoj_y = ""       '柱補助筋本数Y
        dn_Sin_k = ""       '柱芯鉄筋径
        dn_Sin_x = ""       '柱芯鉄筋本数X
        dn_Sin_y = ""       '柱芯鉄筋本数Y
        dn_Sin_kx = ""      'スペースX
        dn_Sin_ky = ""      'スペースY

        For i As Short = 0 To 1
            dn_Bar_x(i) = ""
            dn_Bar_y(i) = ""
            dn_Hop_k(i) = ""
            dn_Hop_x(i) = ""
            dn_Hop_y(i) = ""
            dn_Hop_p(i) = ""
            dn_Pan_k(i) = ""
            dn_Pan_x(i) = ""
            dn_Pan_y(i) = ""
            dn_Pan_p(i) = ""
        Next i

        '*****************************************
        '   下部 情報設定
        '*****************************************

        If Len(Trim(dn_C_fug)) > 0 Then
            ' The lower column is loaded last, so its data is what remains in the shared Col_
            ' fields.
            Call Col_Ele_Get(dn_C_fug, "", dn_C_fug)
            '	主筋径
            dn_Bar_k = Col_Bar_k

            For i As Short = 0 To 1
                dn_Bar_x(i) = Col_Bar_x(i)              '主筋本数X
                dn_Bar_y(i) = Col_Bar_y(i)              '主筋本数Y
                dn_Hop_k(i) = Col_Hop_k(i)              'HOOP径
                dn_Hop_x(i) = Col_Hop_x(i)              'HOOP配筋X
                dn_Hop_y(i) = Col_Hop_y(i)              'HOOP配筋Y
                dn_Hop_p(i) = Col_Hop_p(i)              'HOOP配筋間隔
                dn_Pan_k(i) = Col_Pan_k(i)              'ﾊﾟﾈﾙ径
                dn_Pan_x(i) = Col_Pan_x(i)              'ﾊﾟﾈﾙ配筋X
                dn_Pan_y(i) = Col_Pan_y(i)              'ﾊﾟﾈﾙ配筋Y
                dn_Pan_p(i) = Col_Pan_p(i)              'ﾊﾟﾈﾙ配筋間隔
            Next i
            dn_Bar2_k = Col_Bar2_k
            dn_Bar2_x = Col_Bar2_x
            dn_Bar2_y = Col_Bar2_y
            dn_Hoj_k = Col_Hoj_k
            dn_Hoj_x = Col_Hoj_x
            dn_Hoj_y = Col_Hoj_y
            dn_Sin_k = Col_Sin_k
            dn_Sin_x = Col_Sin_x
            dn_Sin_y = Col_Sin_y
            dn_Sin_kx = Col_Sin_kx
            dn_Sin_ky = Col_Sin_ky
        End If
    End Sub
    '-------------------------------------------------------
    '   パネルレベル計算
    '   双方が梁の場合
    '   ┌─┐　　┌─┐
    '   │　│　　│　│
    '   └─┴──┴─┘
    ' 
    '   周囲に立上りとブロックアウトがある場合
    '   　　┌─┐
    '   　　│ 　│　│ブロックアウト
    '   　　└─┴──
    '
    '   周囲に立上りがある場合
    '   　　　　　┌─┐
    '   　　　　　│　│　│　　　　　　
    '   　　┌──┬──
    '   │立上り
    '-------------------------------------------------------
    Public Sub Calc_Panel(ByVal fu0 As String, ByVal gd0 As String, ByVal lv0 As String, ByVal fu1 As String, ByVal gd1 As Double, ByVal lv1 As Double, ByVal fu2 As String, ByVal gd2 As Double, ByVal lv2 As Double, ByVal fu3 As String, ByVal gd3 As Double, ByVal lv3 As Double, ByRef t_l As Double, ByRef u_l As Double, ByRef d_l As Double)
        '
        t_l = 0
        ' For up to four beams meeting a column end, finds the highest beam top t_l, the lowest
        ' beam top u_l and the highest beam bottom d_l, relative to the layer level. All three
        ' stay 0 when no beam is given.
        u_l = 0
        d_l = 0
        ' Non-blank entries are packed to the front in their order, so the branches below only
        ' need to count them and a blank slot between filled ones is skipped.
        Dim pn_f(3) As String
        Dim pn_d(3) As Double
        Dim pn_l(3) As Double
        Dim ix As Short = 0
        If Len(Trim(fu0)) > 0 Then
            pn_f(ix) = fu0
            pn_d(ix) = gd0
            pn_l(ix) = lv0
            ix += 1
        End If
        If Len(Trim(fu1)) > 0 Then
            pn_f(ix) = fu1
            pn_d(ix) = gd1
            pn_l(ix) = lv1
            ix += 1
        End If
        If Len(Trim(fu2)) > 0 Then
            pn_f(ix) = fu2
            pn_d(ix) = gd2
            pn_l(ix) = lv2
            ix += 1
        End If
        If Len(Trim(fu3)) > 0 Then
            pn_f(ix) = fu3
            pn_d(ix) = gd3
            pn_l(ix) = lv3
        End If
        '
        ' 	上部が全てある場合
        '
        If Len(Trim(pn_f(0))) > 0 And Len(Trim(pn_f(1))) > 0 And Len(Trim(pn_f(2))) > 0 And Len(Trim(pn_f(3))) > 0 Then
            '    上部の大きい値
            t_l = Math.Max(Math.Max(pn_l(0), pn_l(1)), Math.Max(pn_l(2), pn_l(3)))
            '
            '   下部Levelの小さい値
            u_l = Math.Min(Math.Min(pn_l(0), pn_l(1)), Math.Min(pn_l(2), pn_l(3)))
            '
            '   ブロックアウトの大きい値
            d_l = Math.Max(Math.Max(pn_l(0) - pn_d(0), pn_l(1) - pn_d(1)), Math.Max(pn_l(2) - pn_d(2), pn_l(3) - pn_d(3)))
            '
            ' 	上部が一つ無い場合
            '
        ElseIf Len(Trim(pn_f(0))) > 0 And Len(Trim(pn_f(1))) > 0 And Len(Trim(pn_f(2))) > 0 Then
            '    上部の大きい値
            t_l = Math.Max(Math.Max(pn_l(0), pn_l(1)), pn_l(2))
            '
            '   下部Levelの小さい値
            u_l = Math.Min(Math.Min(pn_l(0), pn_l(1)), pn_l(2))
            '
            '   ブロックアウトの大きい値
            d_l = Math.Max(Math.Max(pn_l(0) - pn_d(0), pn_l(1) - pn_d(1)), pn_l(2) - pn_d(2))
            '
            ' 	上部が二つ無い場合
            '
        ElseIf Len(Trim(pn_f(0))) > 0 And Len(Trim(pn_f(1))) > 0 Then
            '  上部の大きい値
            t_l = Math.Max(pn_l(0), pn_l(1))
            '
            '   下部Levelの小さい値
            u_l = Math.Min(pn_l(0), pn_l(1))
            '
            '   ブロックアウトの大きい値
            d_l = Math.Max(pn_l(0) - pn_d(0), pn_l(1) - pn_d(1))
            '
            ' 	上部が三つ無い場合(上部は一つ有る場合)
            '
        ElseIf Len(Trim(pn_f(0))) > 0 Then
            ' With one beam, both tops are its level and the bottom is its level less its depth,
            ' so level 0 and depth 0.8 give 0, 0 and -0.8. With two beams at 0 and -0.1 and depths
            ' 0.8 and 0.6, the two-beam branch gives 0, -0.1 and -0.7.
            t_l = pn_l(0)
            u_l = pn_l(0)
            d_l = pn_l(0) - pn_d(0)
        End If
    End Sub

End Module
