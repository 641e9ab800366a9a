' Holds the program's shared RC and steel take-off settings as public module fields and loads them
' from two condition files found under Data_Dir. Get_Rc_Condition and Get_S_Condition first write
' default text into most of their fields. Then, if the file exists and is not empty, they read it
' line by line through Line_Analysis_IO and overwrite the fields picked by the first two columns
' of each row. Get_S_Condition also sizes and fills the fire-protection arrays and S_tai_Count,
' which Get_S_Taika_Condition searches, so it must run before any lookup. Both readers use file
' number 1, so they must run one after the other.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic ' この行は VB6 の直接移行サポート用にさせて頂いています。
''' <summary>
''' Module members are shared, so each field is one process-wide value, and calling a reader again
''' replaces what every other caller sees.
''' </summary>
Module Module_Sharing_Condition
    '*****************************************************************************
    '
    ' 機能概要:  Rc_Condition.dat / S_Condition.dat に関する宣言・処理
    '
    '*****************************************************************************
    ' RC基礎条件 = 以下定義 Fj_xxx ###########################
#Region "< RC基礎条件 定義宣言 >"
    ''' <summary>
    ''' Each Fj_kui_ field takes column 2 and its Fj_cyo_ partner takes column 3 of the same 基礎条件
    ''' row in Get_Rc_Condition; the (杭) and (B径基礎) keys fill only the Fj_kui_ side.
    ''' </summary>
    Public Fj_kui_bt1 As String              '杭アンカー長（下端筋）
    Public Fj_kui_bt2 As String              '                （端部筋水平定着）
    Public Fj_kui_bt3 As String              '                （鉛直筋端部折曲げ）
    Public Fj_kui_bjt As String              '                （継手形式）
    Public Fj_kui_bjl As String              '                （継手長）

    Public Fj_kui_fuk As String              'ベース先端フック

    Public Fj_kui_ht1 As String              '杭アンカー長（上端筋）
    Public Fj_kui_hjt As String              '           （継手形式）
    Public Fj_kui_hjl As String              '           （継手長）

    Public Fj_kui_stt As String              '地業：捨コン厚
    Public Fj_kui_cit As String              '   　：砕石地業厚
    Public Fj_kui_ciw As String              ' 　　：地業出幅
    Public Fj_kui_stk As String              ' 　　：捨コン型枠
    ''' <summary>
    ''' Fj_stc_kbn and Fj_rap_kbn have no Fj_cyo_ partner and are read from column 2 only.
    ''' </summary>
    Public Fj_stc_kbn As String             ' 　　：捨コン区分
    Public Fj_rap_kbn As String              ' 　　：ラップルコンクリート区分

    Public Fj_kui_nom As String              '杭頭のみこみ

    Public Fj_kui_bkh As String              'B径基礎補強筋

    Public Fj_kui_bkt As String              'B径基礎補強筋定着

    Public Fj_kui_tok As String              '床付け

    ''' <summary>
    ''' Fj_cyo_bt1 to bt3 and Fj_cyo_ht1 default to empty text, unlike their Fj_kui_ partners, so
    ''' they stay empty unless column 3 of their row supplies a value.
    ''' </summary>
    Public Fj_cyo_bt1 As String              '杭アンカー長（下端筋）
    Public Fj_cyo_bt2 As String              '                （端部筋水平定着）
    Public Fj_cyo_bt3 As String              '                （鉛直筋端部折曲げ）
    Public Fj_cyo_bjt As String              '                （継手形式）
    Public Fj_cyo_bjl As String              '                （継手長）

    Public Fj_cyo_fuk As String              'ベース先端フック

    Public Fj_cyo_ht1 As String              '杭アンカー長（上端筋）
    Public Fj_cyo_hjt As String              '           （継手形式）
    Public Fj_cyo_hjl As String              '           （継手長）

    Public Fj_cyo_stt As String              '地業：捨コン厚
    Public Fj_cyo_cit As String              '   　：砕石地業厚
    Public Fj_cyo_ciw As String              ' 　　：地業出幅
    Public Fj_cyo_stk As String              ' 　　：捨コン型枠

    Public Fj_cyo_tok As String              '床付け

    Public Fj_mas_jyo As String              '増打ち処理

    ''' <summary>
    ''' Sets with suffix 0, 1 and 2 are filled from the (増打ち)(条件１), (条件２) and (条件３) rows, columns 2
    ''' to 13; the suffix 2 set defaults to all empty text.
    ''' </summary>
    Public Fj_mas_mh0 As String              '増打ち(無筋となる増し打ち高さ)
    Public Fj_mas_ho0 As String              '(補強筋)
    Public Fj_mas_hotu0 As String            '(主筋定着)上端
    Public Fj_mas_hotd0 As String             '下端
    Public Fj_mas_hoty0 As String            '横切筋定着
    Public Fj_mas_tatp0 As String            '柱露出B径定着長
    Public Fj_mas_ta0 As String              ' 　　〃　　　  　　　 　(7)
    Public Fj_mas_tatu0 As String            '柱露出A径定着長
    Public Fj_mas_tatd0 As String            ' 　　〃　　　  　　　 　
    Public Fj_mas_yotp0 As String            '梁横筋(定型)定着長
    Public Fj_mas_yo0 As String              ' 　　　〃　　　　定着長
    Public Fj_mas_yot0 As String             ' 　　　〃　　　　継手長(標準)

    Public Fj_mas_mh1 As String              '増打ち(無筋となる増し打ち高さ)
    Public Fj_mas_ho1 As String              '(補強筋)
    Public Fj_mas_hotu1 As String            '(主筋定着)上端
    Public Fj_mas_hotd1 As String             '下端
    Public Fj_mas_hoty1 As String            '横切筋定着
    Public Fj_mas_tatp1 As String            '柱露出B径定着長
    Public Fj_mas_ta1 As String              ' 　　〃　　　  　　　 　(7)
    Public Fj_mas_tatu1 As String            '柱露出A径定着長
    Public Fj_mas_tatd1 As String            ' 　　〃　　　  　　　 　
    Public Fj_mas_yotp1 As String            '梁横筋(定型)定着長
    Public Fj_mas_yo1 As String              ' 　　〃　　　  　　　 　
    Public Fj_mas_yot1 As String             ' 　　　〃　　　　継手長(標準)

    Public Fj_mas_mh2 As String              '増打ち(無筋となる増し打ち高さ)
    Public Fj_mas_ho2 As String              '(補強筋)
    Public Fj_mas_hotu2 As String            '(主筋定着)上端
    Public Fj_mas_hotd2 As String             '下端
    Public Fj_mas_hoty2 As String            '横切筋定着
    Public Fj_mas_tatp2 As String            '柱露出B径定着長
    Public Fj_mas_ta2 As String              ' 　　〃　　　  　　　 　(7)
    Public Fj_mas_tatu2 As String            '柱露出A径定着長
    Public Fj_mas_tatd2 As String            ' 　　〃　　　  　　　 　
    Public Fj_mas_yotp2 As String            '梁横筋(定型)定着長
    Public Fj_mas_yo2 As String              ' 　　〃　　　  　　　 　
    Public Fj_mas_yot2 As String             ' 　　　〃　　　　継手長(標準)
#End Region
    ''' <summary>
    ''' Cj_ fields come from 柱条件 rows; each key fills its fields from consecutive columns starting
    ''' at column 2, in the order the fields are declared.
    ''' </summary>
    Public Cj_fuk_jyo As String              '鉄筋拾い方

    Public Cj_kag_jy1 As String              '(梁下端鉄筋)
    Public Cj_kag_jy2 As String
    Public Cj_kag_jy3 As String
    Public Cj_jnt_kei As String              '継手形式
    Public Cj_jnt_len As String              '継手長
    Public Cj_jnt_ik1 As String              '異径圧接
    Public Cj_jnt_ik2 As String              ' 　　
    Public Cj_jnt_ik3 As String              ' 　　

    Public Cj_bar_ren As String              '主筋連続部勾配
    Public Cj_bar_te1 As String              '主筋定着
    Public Cj_bar_te2 As String              '　　　〃
    Public Cj_bar_te3 As String              '　　　〃　フック代
    Public Cj_bar_te21 As String              '(1/2)定着
    Public Cj_bar_te22 As String              '　　　〃
    Public Cj_bar_bs1 As String              '柱脚定着
    Public Cj_bar_bs2 As String              '　　　〃

    Public Cj_hop_dan As String              '段差Hoop
    Public Cj_hop_nak As String              '中子Hoop
    Public Cj_hop_nak2 As String              '　　　   （有の時の形態)
    Public Cj_hop_da1 As String              'ダイヤ筋
    Public Cj_hop_da2 As String              '　　　   A'
    Public Cj_hop_pan As String              'パネル
    Public Cj_hps_yol As String              '杭頭部・端部（Hoop）余長
    Public Cj_hps_jtl As String              '　　　　〃　　　継手長
    Public Cj_hps_jtl2 As String              '　　　　〃　　　継手　位置（2角,4角）
    Public Cj_hps_kak As String              '　　　　〃　　　前加工単位
    Public Cj_hpk_yol As String              '杭頭部・端部（Hoop）余長
    Public Cj_hpk_jtl As String              '　　　　〃　　　継手長
    Public Cj_hpk_jtl2 As String              '　　　　〃　　　継手　位置（2角,4角）
    Public Cj_hpk_kak As String              '　　　　〃　　　前加工単位
    Public Cj_kis_mas As String              '杭計算用マスキング

#Region "< 梁条件 定義宣言 >"
    ''' <summary>
    ''' Each 梁条件 setting is held three times: _gir takes column 2, _can column 3 and _cbe column 4
    ''' of the same row.
    ''' </summary>
    Public Gj_tei_up_gir As String           '主筋定着長（上端）
    Public Gj_tei_up_can As String
    Public Gj_tei_up_cbe As String
    Public Gj_tei_dn_gir As String           '主筋定着長（下端）
    Public Gj_tei_dn_can As String
    Public Gj_tei_dn_cbe As String
    Public Gj_sig_h1_gir As String           '仕口内水平定着（上端）①
    Public Gj_sig_h1_can As String
    Public Gj_sig_h1_cbe As String
    Public Gj_sig_h2_gir As String           '水平定着（上端）②
    Public Gj_sig_h2_can As String
    Public Gj_sig_h2_cbe As String
    Public Gj_sig_hd_gir As String           '水平定着（下端）
    Public Gj_sig_hd_can As String
    Public Gj_sig_hd_cbe As String
    Public Gj_sig_v1_gir As String           'テール長（一般）
    Public Gj_sig_v1_can As String
    Public Gj_sig_v1_cbe As String
    Public Gj_sig_v2_gir As String           'テール長（最上階上端）
    Public Gj_sig_v2_can As String
    Public Gj_sig_v2_cbe As String
    Public Gj_ctl_end_gir As String          'カットオフ筋余長　端部
    Public Gj_ctl_end_can As String
    Public Gj_ctl_end_cbe As String
    Public Gj_ctl_cnt_gir As String          'カットオフ筋余長　中央
    Public Gj_ctl_cnt_can As String
    Public Gj_ctl_cnt_cbe As String
    Public Gj_jnt_kei_gir As String          '主筋継手形式
    Public Gj_jnt_kei_can As String
    Public Gj_jnt_kei_cbe As String
    Public Gj_jnt_ike_gir As String          'Ｄ１６以上主筋異径圧接
    Public Gj_jnt_ike_can As String
    Public Gj_jnt_ike_cbe As String
    Public Gj_ren_kob_gir As String          '主筋が連続する勾配
    Public Gj_ren_kob_can As String
    Public Gj_ren_kob_cbe As String
    Public Gj_stp_dan_gir As String          '段差部HOOP
    Public Gj_stp_dan_can As String
    Public Gj_stp_dan_cbe As String
    Public Gj_stp_nak_gir As String          '中子HOOP
    Public Gj_stp_nak_can As String
    Public Gj_stp_nak_cbe As String
    Public Gj_tei_har_gir As String          '腹筋定着長
    Public Gj_tei_har_can As String
    Public Gj_tei_har_cbe As String
    Public Gj_jnt_har_gir As String          '腹筋継手長
    Public Gj_jnt_har_can As String
    Public Gj_jnt_har_cbe As String
    Public Gj_hab_kei_gir As String          '幅止筋径
    Public Gj_hab_kei_can As String
    Public Gj_hab_kei_cbe As String
    Public Gj_hab_pit_gir As String          '幅止筋ピッチ
    Public Gj_hab_pit_can As String
    Public Gj_hab_pit_cbe As String
    Public Gj_stc_atu_gir As String          '地業　捨コン厚
    Public Gj_stc_atu_can As String
    Public Gj_stc_atu_cbe As String
    Public Gj_sai_atu_gir As String          '　　　砕石
    Public Gj_sai_atu_can As String
    Public Gj_sai_atu_cbe As String
    Public Gj_chi_dew_gir As String          '地業出幅
    Public Gj_chi_dew_can As String
    Public Gj_chi_dew_cbe As String
    Public Gj_mas_h_gir As String            '増打ち無筋とする高さ
    Public Gj_mas_h_can As String
    Public Gj_mas_h_cbe As String
    Public Gj_tok_gir As String              '床付け
    Public Gj_tok_can As String
    Public Gj_tok_cbe As String
#End Region
#Region "< ｽﾗﾌﾞ条件 定義宣言 >"
    ''' <summary>
    ''' The slab variants _slb, _can and _f_s come from columns 2 to 4 of one ｽﾗﾌﾞ条件 row; 梁条件
    ''' rows read before any ｽﾗﾌﾞ条件 row reset most of them to their defaults.
    ''' </summary>
    Public Sj_tei_up_slb As String           '主筋定着長（上端）
    Public Sj_tei_up_can As String
    Public Sj_tei_up_f_s As String
    Public Sj_sig_up_slb As String           '水平投影着（上端）
    Public Sj_sig_up_can As String
    Public Sj_sig_up_f_s As String
    Public Sj_tel_up_slb As String           'テール長（上端）
    Public Sj_tel_up_can As String
    Public Sj_tel_up_f_s As String
    Public Sj_tei_dn_slb As String           '主筋定着長（下端）
    Public Sj_tei_dn_can As String
    Public Sj_tei_dn_f_s As String
    ''' <summary>
    ''' Sj_sig_dn_f_s and Sj_tel_dn_f_s have no _slb or _can partner; their rows give them only
    ''' column 4.
    ''' </summary>
    Public Sj_sig_dn_f_s As String
    Public Sj_tel_dn_f_s As String
    Public Sj_jtl_slb As String              '重ね継手長
    Public Sj_jtl_can As String
    Public Sj_jtl_f_s As String
    Public Sj_uke_slb As String              '受け筋
    Public Sj_uke_can As String
    Public Sj_uke_f_s As String
    ''' <summary>
    ''' Read only from column 3 of the 片持ｽﾗﾌﾞ受筋 row; it also returns to D16 on each 梁条件 row that
    ''' comes before the first ｽﾗﾌﾞ条件 row.
    ''' </summary>
    Public Sj_uke_can2 As String              '缶ﾞ角
    ''' <summary>
    ''' Sj_tok_, Sj_kuu_ and Sj_bar_ fields get their defaults once per Get_Rc_Condition call and
    ''' change only through ｽﾗﾌﾞ条件 rows.
    ''' </summary>
    Public Sj_tok_slb As String             '床付け
    Public Sj_tok_can As String
    Public Sj_tok_f_s As String
    Public Sj_kuu_slb As String              '空ｍ3
    Public Sj_kuu_can As String
    Public Sj_kuu_f_s As String
    Public Sj_bar_slb As String              '鉄筋加工別途集計
    Public Sj_bar_can As String
    Public Sj_bar_f_s As String
#End Region
#Region "< 壁条件 定義宣言 >"
    ''' <summary>
    ''' Base wall names take column 2 of a 壁条件 row; the _tai, _dat and _and variants take columns 3,
    ''' 4 and 5.
    ''' </summary>
    Public Wj_tei_tate As String             '縦筋定着長
    Public Wj_tei_yoko As String             '横筋定着長
    Public Wj_jnt_kei As String              '継手形式
    Public Wj_jnt_len As String              '継手長
    Public Wj_tei_kai As String              '開口補強筋定着長
    Public Wj_bar_not As String              '縁端無筋距離
    Public Wj_futa_typ As String             '蓋筋構成形態
    Public Wj_futa_tei As String             '端部定着
    Public Wj_srt_t1 As String              '鉛直スｒッ
    Public Wj_srt_t2 As String              '鉛直スｒッ
    Public Wj_srt_y1 As String              '下端ｽﾘｯﾄ
    ''' <summary>
    ''' The _tai, _dat and _and fields get no default in Get_Rc_Condition, so they keep their
    ''' earlier value, or Nothing on first use, unless a 壁条件 row sets them; Wj_jnt_kei has no _and
    ''' field.
    ''' </summary>
    Public Wj_tei_tate_tai As String             '縦筋定着長
    Public Wj_tei_yoko_tai As String             '横筋定着長
    Public Wj_jnt_kei_tai As String              '継手形式
    Public Wj_jnt_len_tai As String              '継手長
    Public Wj_tei_kai_tai As String              '開口補強筋定着長
    Public Wj_tei_tate_dat As String
    Public Wj_tei_yoko_dat As String
    Public Wj_jnt_kei_dat As String
    Public Wj_jnt_len_dat As String
    Public Wj_tei_kai_dat As String
    Public Wj_tei_tate_and As String
    Public Wj_tei_yoko_and As String
    Public Wj_jnt_len_and As String
    Public Wj_tei_kai_and As String
#End Region
#Region "< RC条件 定義宣言 >"
    ''' <summary>
    ''' Empty text by default; only column 2 of the matching ＲＣ条件 row sets them.
    ''' </summary>
    Public Rc_Calc_wak As String             '型枠
    Public Rc_Calc_bar As String             '鉄筋
    Public Rc_Calc_sou_con As String             '集計コンクリ
    Public Rc_Calc_sou_wak As String             '集計型枠
#End Region
#Region "< S柱条件 定義宣言 >"
    ''' <summary>
    ''' Scj_ scalars get defaults in Get_S_Condition and are then overwritten from 鉄骨柱条件 rows,
    ''' starting at column 2.
    ''' </summary>
    Public Scj_you_f As String             '柱ー梁ダイヤ溶接
    Public Scj_you_w As String             '　柱ー梁ウェブ溶接
    Public Scj_dai_jyo As String             '通しダイヤ条件
    Public Scj_dai_max_atu As String             '　　　　出額
    Public Scj_dai_min_atu As String             '　　　　出額
    Public Scj_dai_uch_jy1 As String             '内ダイヤ条件＜
    Public Scj_dai_uch_jy2 As String             '　
    Public Scj_dai_uch_jy3 As String             '　
    Public Scj_dai_soto_jy0 As String             '通しダイヤ　　　　出額
    Public Scj_dai_soto_jy1 As String             '通しダイヤ　　　　出額
    Public Scj_dai_soto_jy2 As String             '通しダイヤ　　　　出額
    Public Scj_dai_soto_de1 As String             '通しダイヤ　　　　寸法
    Public Scj_dai_soto_dej As String             '通しダイヤ　　　　寸法
    Public Scj_dai_soto_de2 As String             '通しダイヤ　　　　寸法
    Public Scj_dai_soto_zai As String             '通しダイヤ　　　　材料
    Public Scj_dai_uch_you As String             '内ダイヤ喰上寸法
    Public Scj_dai_uch_zai As String             '内ダイヤ材料
    Public Scj_brc_bui As String             'ブラケット部位
    Public Scj_col_length As String             '柱実長計算
    Public Scj_hyo_jy1 As String             '柱表面処理
    Public Scj_hyo_jy2 As String             '  　　〃
    Public Scj_tai_jy1 As String             '柱耐火被覆
    Public Scj_tai_jy2 As String             '  　
    Public Scj_tai_jy3 As String             '  柱脚部被覆
    ''' <summary>
    ''' Gets no default and is set only from column 1 of a 耐火被覆面錆止 row.
    ''' </summary>
    Public Scj_tai_jy4 As String             '  面錆
#End Region
#Region "< S梁条件 定義宣言 >"
    ''' <summary>
    ''' Sgj_you_fb and Sgj_you_ft come from columns 2 and 3 of the single ﾌﾗﾝｼﾞ溶接 row under 鉄骨梁条件.
    ''' </summary>
    Public Sgj_you_fb As String             '梁ーフランジwど溶接
    Public Sgj_you_ft As String
    Public Sgj_you_w As String             '　梁ーウェブ溶接
    Public Sgj_jnt_typ As String             '現場継手
    Public Sgj_jnt_len As String             '  　
    Public Sgj_hyo_jy1 As String             '柱表面処理
    Public Sgj_hyo_jy2 As String             '  　〃
    Public Sgj_tai_jy1 As String             '柱耐火被覆
    Public Sgj_tai_jy2 As String             '  　面クリア
    Public Sgj_tai_jy3 As String             '  柱脚部被覆
    ''' <summary>
    ''' Gets no default and is set only from column 1 of a 耐火被覆面錆止 row.
    ''' </summary>
    Public Sgj_tai_jy4 As String             '  面錆
#End Region
    ' 柱耐火被覆処理条件
    Public Scj_tai_znm() As String            ' 耐火被覆名称（螺旋鉄筋／帯筋／鉄骨）
    Public Scj_tai_kom() As String            ' 耐火被覆種別（有／なし）
    Public Scj_tai_kei() As String            ' 耐火被覆材料（セメント系／シリカカルシウム+矩形）
    Public Scj_tai_pos() As String            ' 耐火被覆処理範囲選択(全体／一部)
    Public Scj_tai_clr() As String            ' 耐火被覆面クリア(15mm、25mm、なし)
    ' 梁耐火被覆処理条件
    Public Sgj_tai_znm() As String            ' 耐火被覆名称(主筋／スタラップ)
    Public Sgj_tai_kom() As String            ' 耐火被覆種別（有／なし）
    Public Sgj_tai_kei() As String            ' 耐火被覆材料（セメント系／シリカカルシウム+矩形）
    Public Sgj_tai_pos() As String            ' 耐火被覆処理範囲選択(全体／一部)
    Public Sgj_tai_clr() As String            ' 耐火被覆面クリア(15mm、25mm、なし)
    '耐火範囲、被覆種別略称
    Public Sj_taika_sabi As String
    Public Sj_taika_cler As String
    ''' <summary>
    ''' Holds the last filled index of the 耐火被覆 arrays, not the number of rows: three rows give 2,
    ''' and both zero rows and one row give 0.
    ''' </summary>
    Public S_tai_Count As Integer
#Region "< メッキ単価 >"
    ''' <summary>
    ''' Sels_ fields get defaults in Get_S_Condition and are overwritten from 鉄骨その他条件 rows.
    ''' </summary>
    Public Sels_bh_hou As String        ' Ｈｉ－ボルト取付方法（'鋼板として拾う'or'鋼製下地材として拾う'）
    Public Sels_bh_you As String        ' Ｈｉ－ボルト種別
    Public Sels_mek_col As String       '柱　⇒仕上げ部材種別
    Public Sels_mek_gir As String       '大梁　⇒仕上げ部材種別
    Public Sels_mek_cbe As String       '小梁　⇒仕上げ部材種別
    Public Sels_mek_jpl As String       '継手ＰＬ　⇒仕上げ部材種別
    ''' <summary>
    ''' Sels_wei_tan is stored converted to lowercase half-width characters; Sels_wei_ket is stored
    ''' as read.
    ''' </summary>
    Public Sels_wei_tan As String       'メッキ重量単位／計算有効桁
    Public Sels_wei_ket As String       'メッキ重量単位／計算有効桁
    Public Sels_blt_flg As String        ' ボルト判定フラグ 
    Public Sels_blt_ipn As String        ' ボルト取付部補修（一般部）'
    Public Sels_blt_mek As String        ' ボルト取付部補修（メッキ部）'
#End Region
    '
    '   機能概要： Rc_Condition.datに関する処理
    Public Sub Get_Rc_Condition()
        'RC基礎条件Fj　###########################
        Fj_kui_bt1 = "L2" : Fj_kui_bt2 = "20d" : Fj_kui_bt3 = "5d"
        Fj_kui_bjt = "重ね継手" : Fj_kui_bjl = "L1"
        Fj_kui_fuk = "ﾌｯｸを拾う"
        Fj_kui_ht1 = "15d"
        Fj_kui_hjt = "重ね継手" : Fj_kui_hjl = "L1"
        Fj_kui_stt = "50" : Fj_kui_cit = "60" : Fj_kui_ciw = "100" : Fj_kui_stk = "拾わない" : Fj_stc_kbn = "地業" : Fj_rap_kbn = "地業"
        Fj_kui_nom = "100"
        Fj_kui_bkh = "D13@200" : Fj_kui_bkt = "L2"
        Fj_kui_tok = "拾う"

        Fj_cyo_bt1 = "" : Fj_cyo_bt2 = "" : Fj_cyo_bt3 = ""
        Fj_cyo_bjt = "重ね継手" : Fj_cyo_bjl = "L1"
        Fj_cyo_fuk = "ﾌｯｸを拾う"
        Fj_cyo_ht1 = ""
        Fj_cyo_hjt = "重ね継手" : Fj_cyo_hjl = "L1"
        Fj_cyo_stt = "50" : Fj_cyo_cit = "100" : Fj_cyo_ciw = "100" : Fj_cyo_stk = "拾わない"
        Fj_cyo_tok = "拾う"

        Fj_mas_jyo = "自動計算する"

        ' The 条件１ set starts with height 200 and the 条件２ set with 1000; the 条件３ set starts empty
        ' and stays empty unless its own row appears.
        Fj_mas_mh0 = "200" : Fj_mas_ho0 = "3-D16"
        Fj_mas_hotu0 = "L2" : Fj_mas_hotd0 = "L2h" : Fj_mas_hoty0 = "8d"
        Fj_mas_tatp0 = "梁STP同径同ﾋﾟｯﾁ" : Fj_mas_ta0 = "" : Fj_mas_tatu0 = "L2" : Fj_mas_tatd0 = "L2"
        Fj_mas_yotp0 = "なし" : Fj_mas_yo0 = "" : Fj_mas_yot0 = ""

        Fj_mas_mh1 = "1000" : Fj_mas_ho1 = "3-D16"
        Fj_mas_hotu1 = "L2" : Fj_mas_hotd1 = "L2h" : Fj_mas_hoty1 = "8d"
        Fj_mas_tatp1 = "梁STP同径同ﾋﾟｯﾁ" : Fj_mas_ta1 = "" : Fj_mas_tatu1 = "L2" : Fj_mas_tatd1 = "L2"
        Fj_mas_yotp1 = "梁STP同径同ﾋﾟｯﾁ" : Fj_mas_yo1 = "" : Fj_mas_yot1 = "L2"

        Fj_mas_mh2 = "" : Fj_mas_ho2 = ""
        Fj_mas_hotu2 = "" : Fj_mas_hotd2 = "" : Fj_mas_hoty2 = ""
        Fj_mas_tatp2 = "" : Fj_mas_ta2 = "" : Fj_mas_tatu2 = "" : Fj_mas_tatd2 = ""
        Fj_mas_yotp2 = "" : Fj_mas_yo2 = "" : Fj_mas_yot2 = ""

        Cj_fuk_jyo = "四隅のみﾌｯｸ付"

        Cj_kag_jy1 = "L2" : Cj_kag_jy2 = "10d" : Cj_kag_jy3 = "L1"
        Cj_jnt_kei = "圧接継手" : Cj_jnt_len = "L1"
        Cj_jnt_ik1 = "する" : Cj_jnt_ik2 = "1段落のみ" : Cj_jnt_ik3 = "1000"
        Cj_bar_ren = "1/6"
        Cj_bar_te1 = "L2" : Cj_bar_te2 = "15d" : Cj_bar_te3 = "400"
        Cj_bar_te21 = "15d" : Cj_bar_te22 = "D'"
        Cj_bar_bs1 = "L2" : Cj_bar_bs2 = "150"
        Cj_hop_dan = "2巻" : Cj_hop_nak = "1本掛け" : Cj_hop_nak2 = "HOOP形態に含める" : Cj_hop_da1 = "なし" : Cj_hop_da2 = "D10@500" : Cj_hop_pan = "1.0"
        Cj_hps_yol = "1.5巻" : Cj_hps_jtl = "100d" : Cj_hps_jtl2 = "2角以上" : Cj_hps_kak = "20巻"
        Cj_hpk_yol = "1.5巻" : Cj_hpk_jtl = "100d" : Cj_hpk_jtl2 = "2角以上" : Cj_hpk_kak = "20巻"

        Cj_kis_mas = "10"

        '### 梁定着筋長さ ###
        ' 柱柱 梁基礎 基礎梁 ｂ径基礎
        Gj_tei_up_gir = "L2" : Gj_tei_up_can = "L2" : Gj_tei_up_cbe = "L2"
        Gj_tei_dn_gir = "L2" : Gj_tei_dn_can = "L3" : Gj_tei_dn_cbe = "L3"
        Gj_sig_h1_gir = "La" : Gj_sig_h1_can = "La" : Gj_sig_h1_cbe = "Lb"
        Gj_sig_h2_gir = "3/4" : Gj_sig_h2_can = "3/4" : Gj_sig_h2_cbe = "3/4"
        Gj_sig_hd_gir = "La" : Gj_sig_hd_can = "L3h" : Gj_sig_hd_cbe = "L3h"
        Gj_sig_v1_gir = "8d" : Gj_sig_v1_can = "8d" : Gj_sig_v1_cbe = "8d"
        Gj_sig_v2_gir = "L2" : Gj_sig_v2_can = "8d" : Gj_sig_v2_cbe = "8d"
        Gj_ctl_end_gir = "15d" : Gj_ctl_end_can = "15d" : Gj_ctl_end_cbe = "15d"
        Gj_ctl_cnt_gir = "20d" : Gj_ctl_cnt_can = "20d" : Gj_ctl_cnt_cbe = "20d"
        Gj_jnt_kei_gir = "圧接継手" : Gj_jnt_kei_can = "圧接継手" : Gj_jnt_kei_cbe = "圧接継手"
        Gj_jnt_ike_gir = "しない" : Gj_jnt_ike_can = "しない" : Gj_jnt_ike_cbe = "しない"
        Gj_ren_kob_gir = "1/6" : Gj_ren_kob_can = "1/6" : Gj_ren_kob_cbe = "1/6"
        Gj_stp_dan_gir = "2巻" : Gj_stp_dan_can = "2巻" : Gj_stp_dan_cbe = "2巻"
        Gj_stp_nak_gir = "1本掛け" : Gj_stp_nak_can = "1本掛け" : Gj_stp_nak_cbe = "1本掛け"
        Gj_tei_har_gir = "30" : Gj_tei_har_can = "30" : Gj_tei_har_cbe = "30"
        Gj_jnt_har_gir = "150" : Gj_jnt_har_can = "150" : Gj_jnt_har_cbe = "150"
        Gj_hab_kei_gir = "D10" : Gj_hab_kei_can = "D10" : Gj_hab_kei_cbe = "D10"
        Gj_hab_pit_gir = "1000" : Gj_hab_pit_can = "1000" : Gj_hab_pit_cbe = "1000"
        Gj_stc_atu_gir = "50" : Gj_stc_atu_can = "50" : Gj_stc_atu_cbe = "50"
        Gj_sai_atu_gir = "60" : Gj_sai_atu_can = "60" : Gj_sai_atu_cbe = "60"
        Gj_chi_dew_gir = "100" : Gj_chi_dew_can = "100" : Gj_chi_dew_cbe = "100"
        Gj_mas_h_gir = "70未満" : Gj_mas_h_can = "70未満" : Gj_mas_h_cbe = "70未満"
        Gj_tok_gir = "拾う" : Gj_tok_can = "拾う" : Gj_tok_cbe = "拾う"

        'スラブ条件　####################################
        Sj_tei_up_slb = "L2" : Sj_tei_up_can = "L2" : Sj_tei_up_f_s = "L2"
        Sj_sig_up_slb = "Lb" : Sj_sig_up_can = "Lb" : Sj_sig_up_f_s = "Lb"
        Sj_tel_up_slb = "8d" : Sj_tel_up_can = "8d" : Sj_tel_up_f_s = "8d"
        Sj_tei_dn_slb = "L3" : Sj_tei_dn_can = "L3" : Sj_tei_dn_f_s = "L2"
        Sj_sig_dn_f_s = "1/1"
        Sj_tel_dn_f_s = "L2"
        Sj_jtl_slb = "L1" : Sj_jtl_can = "L1" : Sj_jtl_f_s = "L1"
        Sj_uke_slb = "D13" : Sj_uke_can = "D13" : Sj_uke_f_s = "D16" : Sj_uke_can2 = "D16"
        Sj_tok_slb = "拾わない" : Sj_tok_can = "拾わない" : Sj_tok_f_s = "拾う"
        Sj_kuu_slb = "拾わない" : Sj_kuu_can = "拾わない" : Sj_kuu_f_s = "拾う"
        Sj_bar_slb = "しない" : Sj_bar_can = "しない" : Sj_bar_f_s = "しない"

        '壁条件　########################################
        Wj_tei_tate = "L2" : Wj_tei_yoko = "L2" : Wj_jnt_kei = "重ね継手" : Wj_jnt_len = "L1"
        Wj_tei_kai = "L1" : Wj_bar_not = "50"
        Wj_futa_typ = "壁筋同径同ﾋﾟｯﾁ" : Wj_futa_tei = "L2"
        Wj_srt_t1 = "25" : Wj_srt_t2 = "1/100"
        Wj_srt_y1 = "15"
        'RC+S　########################################
        Rc_Calc_wak = "" : Rc_Calc_bar = "" : Rc_Calc_sou_con = "" : Rc_Calc_sou_wak = ""
        '

        Dim temp As String
        '''' IOパス名セット
        Dim In_Filename As String
        ' The file name is joined to Data_Dir with a backslash.
        In_Filename = Data_Dir & "\Rc_Condition.dat"
        ' Records whether any ｽﾗﾌﾞ条件 row has been met yet; once True it stays True for the rest of
        ' the read.
        Dim slb_read As Boolean = False

        ''''  入力換算ファイルの有無確認
        If Len(Dir(In_Filename, vbNormal)) <= 0 Then Exit Sub '？ファイルがない時
        ' A zero-length file also ends the routine before the file is opened, so neither early
        ' exit needs a FileClose.
        If FileLen(In_Filename) <= 0 Then Exit Sub

        ' 入力換算ファイルのオープン
        FileOpen(1, In_Filename, OpenMode.Input)
        ' Rows are applied in file order. When a key repeats, the later row wins, and a row whose
        ' first or second column matches no case changes nothing.
        Do While Not EOF(1)
            temp = LineInput(1)
            ' Blank and whitespace-only lines are skipped without being parsed.
            If Len(Trim(temp)) > 0 Then
                Dim l_cou As Short = 20 '項目の数
                Dim d1, d2 As String '項目１，２
                ' With l_cou = 20 the array has indices 0 to 20, which covers column 13, the
                ' highest column read in this routine.
                Dim l_data(l_cou) As Object '読込み項目*****
                ' Line_Analysis_IO fills l_data from the line; column 0 names the section, column
                ' 1 the setting, and values start at column 2.
                Line_Analysis_IO(temp, l_data, l_cou) '行の読込処理
                d1 = l_data(0) '先頭項目
                d2 = l_data(1) '先頭項目
                ' Keys must match the file text exactly, including half-width kana such as ﾍﾞｰｽ
                ' and the paired brackets.
                If d1 = "基礎条件" Then
                    Select Case d2
                        Case "(下端筋)(端部筋水平定着)"
                            Fj_kui_bt1 = l_data(2) '項目名
                            Fj_cyo_bt1 = l_data(3) '項目名
                        Case "(下端筋)(鉛直立上定着着)"
                            Fj_kui_bt2 = l_data(2) '項目名
                            Fj_cyo_bt2 = l_data(3) '項目名
                        Case "(下端筋)(鉛直筋端部折曲)"
                            Fj_kui_bt3 = l_data(2) '項目名
                            Fj_cyo_bt3 = l_data(3) '項目名
                        Case "(下端筋)(継手形式)"
                            Fj_kui_bjt = l_data(2) '項目名
                            Fj_cyo_bjt = l_data(3) '項目名
                        Case "(下端筋)(継手長)" : Fj_kui_bjl = l_data(2) : Fj_cyo_bjl = l_data(3)
                        Case "(下端筋)(ﾍﾞｰｽ先端ﾌｯｸ)" : Fj_kui_fuk = l_data(2) : Fj_cyo_fuk = l_data(3)
                        Case "(上端筋)(鉛直筋端部折曲)" : Fj_kui_ht1 = l_data(2) : Fj_cyo_ht1 = l_data(3)
                        Case "(上端筋)(継手形式)"
                            Fj_kui_hjt = l_data(2) : Fj_cyo_hjt = l_data(3)
                        Case "(上端筋)(継手長)" : Fj_kui_hjl = l_data(2) : Fj_cyo_hjl = l_data(3)
                        Case "(地業)(捨ｺﾝｸﾘｰﾄ厚)"
                            Fj_kui_stt = l_data(2) : Fj_cyo_stt = l_data(3)
                        Case "(地業)(砕石地業厚)" : Fj_kui_cit = l_data(2) : Fj_cyo_cit = l_data(3)
                        Case "(地業)(地業出幅)" : Fj_kui_ciw = l_data(2) : Fj_cyo_ciw = l_data(3)
                        Case "(地業)(捨ｺﾝｸﾘｰﾄ型枠)" : Fj_kui_stk = l_data(2) : Fj_cyo_stk = l_data(3)
                        Case "(地業)(捨ｺﾝｸﾘｰﾄ区分)" : Fj_stc_kbn = l_data(2)
                        Case "(地業)(ﾗｯﾌﾟﾙｺﾝｸﾘｰﾄ区分)" : Fj_rap_kbn = l_data(2)
                        Case "(杭)(杭頭のみこみ)" : Fj_kui_nom = l_data(2)
                        Case "(B径基礎)(補強筋)" : Fj_kui_bkh = l_data(2)
                        Case "(B径基礎)(補強筋定着)" : Fj_kui_bkt = l_data(2)
                        Case "(増打ち)(自動計算)" : Fj_mas_jyo = l_data(2)
                        Case "(床付け)"
                            Fj_kui_tok = l_data(2) : Fj_cyo_tok = l_data(3)
                        Case "(増打ち)(条件１)"
                            ' Columns 2 to 6 go to mh, ho, hotu, hotd and hoty in that order.
                            Fj_mas_mh0 = l_data(2) : Fj_mas_ho0 = l_data(3) : Fj_mas_hotu0 = l_data(4) : Fj_mas_hotd0 = l_data(5) : Fj_mas_hoty0 = l_data(6)
                            ' Column 9 goes to Fj_mas_tatu0; Fj_mas_tatd0 comes last, from column 13.
                            ' The same holds for the 条件２ and 条件３ rows.
                            Fj_mas_tatp0 = l_data(7) : Fj_mas_ta0 = l_data(8) : Fj_mas_tatu0 = l_data(9)
                            Fj_mas_yotp0 = l_data(10) : Fj_mas_yo0 = l_data(11) : Fj_mas_yot0 = l_data(12) : Fj_mas_tatd0 = l_data(13)
                        Case "(増打ち)(条件２)"
                            Fj_mas_mh1 = l_data(2) : Fj_mas_ho1 = l_data(3) : Fj_mas_hotu1 = l_data(4) : Fj_mas_hotd1 = l_data(5) : Fj_mas_hoty1 = l_data(6)
                            Fj_mas_tatp1 = l_data(7) : Fj_mas_ta1 = l_data(8) : Fj_mas_tatu1 = l_data(9)
                            Fj_mas_yotp1 = l_data(10) : Fj_mas_yo1 = l_data(11) : Fj_mas_yot1 = l_data(12) : Fj_mas_tatd1 = l_data(13)
                        Case "(増打ち)(条件３)"
                            Fj_mas_mh2 = l_data(2) : Fj_mas_ho2 = l_data(3) : Fj_mas_hotu2 = l_data(4) : Fj_mas_hotd2 = l_data(5) : Fj_mas_hoty2 = l_data(6)
                            Fj_mas_tatp2 = l_data(7) : Fj_mas_ta2 = l_data(8) : Fj_mas_tatu2 = l_data(9)
                            Fj_mas_yotp2 = l_data(10) : Fj_mas_yo2 = l_data(11) : Fj_mas_yot2 = l_data(12) : Fj_mas_tatd2 = l_data(13)

                    End Select

                ElseIf d1 = "柱条件" Then
                    Select Case d2
                        Case "●柱頭ﾌｯｸ" : Cj_fuk_jyo = l_data(2)
                        Case "●柱頭ｶｺﾞ筋条件＜" : Cj_kag_jy1 = l_data(2) : Cj_kag_jy2 = l_data(3) : Cj_kag_jy3 = l_data(4)
                        Case "●主筋継手形式" : Cj_jnt_kei = l_data(2) : Cj_jnt_len = l_data(3)
                        ' Column 3 of this row is never read; Cj_jnt_ik2 is always set back to
                        ' 1段落のみ.
                        Case "●異径圧接" : Cj_jnt_ik1 = l_data(2) : Cj_jnt_ik2 = "1段落のみ" : Cj_jnt_ik3 = l_data(4)
                        Case "●主筋連続e/D≦" : Cj_bar_ren = l_data(2)
                        Case "●主筋定着" : Cj_bar_te1 = l_data(2) : Cj_bar_te2 = l_data(3) : Cj_bar_te3 = l_data(4)
                        Case "●主筋(1/2)定着" : Cj_bar_te21 = l_data(2) : Cj_bar_te22 = l_data(3)
                        Case "●柱脚定着" : Cj_bar_bs1 = l_data(2) : Cj_bar_bs2 = l_data(3)
                        Case "●段差部HOOP" : Cj_hop_dan = l_data(2)
                        Case "●中子HOOP" : Cj_hop_nak = l_data(2) : Cj_hop_nak2 = l_data(3)
                        Case "●ﾀﾞｲﾔ筋" : Cj_hop_da1 = l_data(2) : Cj_hop_da2 = l_data(3)
                        Case "●ﾊﾟﾈﾙHOOP＠倍率" : Cj_hop_pan = l_data(2)
                        Case "●ｽﾊﾟｲﾗﾙ端部余巻" : Cj_hps_yol = l_data(2)
                        Case "●ｽﾊﾟｲﾗﾙ継手" : Cj_hps_jtl = l_data(2) : Cj_hps_jtl2 = l_data(3)
                        Case "●ｽﾊﾟｲﾗﾙ加工単位" : Cj_hps_kak = l_data(2)
                        Case "●ｽﾊﾟｲﾗﾙ(高強度)余巻" : Cj_hpk_yol = l_data(2)
                        Case "●ｽﾊﾟｲﾗﾙ(　〃　)継手" : Cj_hpk_jtl = l_data(2) : Cj_hpk_jtl2 = l_data(3)
                        Case "●ｽﾊﾟｲﾗﾙ(　〃　)単位" : Cj_hpk_kak = l_data(2)
                        Case "●基礎柱の増打厚（mm)" : Cj_kis_mas = l_data(2)
                    End Select

                ElseIf d1 = "梁条件" Then
                    Select Case d2
                        Case "●主筋定着長（上端）" : Gj_tei_up_gir = l_data(2) : Gj_tei_up_can = l_data(3) : Gj_tei_up_cbe = l_data(4)
                        Case "●　　　　　（下端）" : Gj_tei_dn_gir = l_data(2) : Gj_tei_dn_can = l_data(3) : Gj_tei_dn_cbe = l_data(4)
                        Case "●仕口内水平定着（上端）①" : Gj_sig_h1_gir = l_data(2) : Gj_sig_h1_can = l_data(3) : Gj_sig_h1_cbe = l_data(4)
                        Case "●　　　水平定着（上端）②" : Gj_sig_h2_gir = l_data(2) : Gj_sig_h2_can = l_data(3) : Gj_sig_h2_cbe = l_data(4)
                        Case "●　　　水平定着（下端）" : Gj_sig_hd_gir = l_data(2) : Gj_sig_hd_can = l_data(3) : Gj_sig_hd_cbe = l_data(4)
                        Case "●　　　テール長（一般）" : Gj_sig_v1_gir = l_data(2) : Gj_sig_v1_can = l_data(3) : Gj_sig_v1_cbe = l_data(4)
                        Case "●　　　テール長（最上階上端）" : Gj_sig_v2_gir = l_data(2) : Gj_sig_v2_can = l_data(3) : Gj_sig_v2_cbe = l_data(4)
                        Case "●ｶｯﾄｵﾌ筋余長（端部）" : Gj_ctl_end_gir = l_data(2) : Gj_ctl_end_can = l_data(3) : Gj_ctl_end_cbe = l_data(4)
                        Case "●　　　　　 （中央）" : Gj_ctl_cnt_gir = l_data(2) : Gj_ctl_cnt_can = l_data(3) : Gj_ctl_cnt_cbe = l_data(4)
                        Case "●主筋継手形式" : Gj_jnt_kei_gir = l_data(2) : Gj_jnt_kei_can = l_data(3) : Gj_jnt_kei_cbe = l_data(4)
                        Case "●主筋異径圧接" : Gj_jnt_ike_gir = l_data(2) : Gj_jnt_ike_can = l_data(3) : Gj_jnt_ike_cbe = l_data(4)
                        Case "●主筋が連続する勾配 e/D≦" : Gj_ren_kob_gir = l_data(2) : Gj_ren_kob_can = l_data(3) : Gj_ren_kob_cbe = l_data(4)
                        Case "●段差部ＳＴＰ" : Gj_stp_dan_gir = l_data(2) : Gj_stp_dan_can = l_data(3) : Gj_stp_dan_cbe = l_data(4)
                        Case "●ＳＴＰ中子筋" : Gj_stp_nak_gir = l_data(2) : Gj_stp_nak_can = l_data(3) : Gj_stp_nak_cbe = l_data(4)
                        Case "●腹筋定着長" : Gj_tei_har_gir = l_data(2) : Gj_tei_har_can = l_data(3) : Gj_tei_har_cbe = l_data(4)
                        Case "●　　継手長" : Gj_jnt_har_gir = l_data(2) : Gj_jnt_har_can = l_data(3) : Gj_jnt_har_cbe = l_data(4)
                        Case "●幅止筋径（吊筋共）" : Gj_hab_kei_gir = l_data(2) : Gj_hab_kei_can = l_data(3) : Gj_hab_kei_cbe = l_data(4)
                        Case "●幅止筋ピッチ（〃）" : Gj_hab_pit_gir = l_data(2) : Gj_hab_pit_can = l_data(3) : Gj_hab_pit_cbe = l_data(4)
                        Case "●地業厚（捨コン）" : Gj_stc_atu_gir = l_data(2) : Gj_stc_atu_can = l_data(3) : Gj_stc_atu_cbe = l_data(4)
                        Case "●　　　（砕石）" : Gj_sai_atu_gir = l_data(2) : Gj_sai_atu_can = l_data(3) : Gj_sai_atu_cbe = l_data(4)
                        Case "●地業出幅" : Gj_chi_dew_gir = l_data(2) : Gj_chi_dew_can = l_data(3) : Gj_chi_dew_cbe = l_data(4)
                        Case "●無筋とする増打ち高さ" : Gj_mas_h_gir = l_data(2) : Gj_mas_h_can = l_data(3) : Gj_mas_h_cbe = l_data(4)
                        Case "●床付け" : Gj_tok_gir = l_data(2) : Gj_tok_can = l_data(3) : Gj_tok_cbe = l_data(4)
                    End Select
                    'スラブ条件　####################################
                    If Not slb_read Then
                        Sj_tei_up_slb = "L2" : Sj_tei_up_can = "L2" : Sj_tei_up_f_s = "L2"
                        ' Until a ｽﾗﾌﾞ条件 row has been read, every 梁条件 row, whatever its key, puts
                        ' the slab settings on this line, the line above and the lines below back to
                        ' their defaults. Slab values already read from the file are kept.
                        ' Sj_tok, Sj_kuu and Sj_bar are not reset here.
                        Sj_sig_up_slb = "Lb" : Sj_sig_up_can = "Lb" : Sj_sig_up_f_s = "Lb"
                        Sj_tel_up_slb = "8d" : Sj_tel_up_can = "8d" : Sj_tel_up_f_s = "8d"
                        Sj_tei_dn_slb = "L3" : Sj_tei_dn_can = "L3" : Sj_tei_dn_f_s = "L2"
                        Sj_sig_dn_f_s = "1/1"
                        Sj_tel_dn_f_s = "L2"
                        Sj_jtl_slb = "L1" : Sj_jtl_can = "L1" : Sj_jtl_f_s = "L1"
                        Sj_uke_slb = "D13" : Sj_uke_can = "D13" : Sj_uke_f_s = "D16" : Sj_uke_can2 = "D16"
                    End If

                ElseIf d1 = "ｽﾗﾌﾞ条件" Then
                    ' Set before the key is checked, so even a ｽﾗﾌﾞ条件 row with an unrecognised key
                    ' stops the 梁条件 resets for the rest of the file.
                    slb_read = True
                    Select Case d2
                        Case "●（上端）主筋定着長" : Sj_tei_up_slb = l_data(2) : Sj_tei_up_can = l_data(3) : Sj_tei_up_f_s = l_data(4)
                        Case "●（上端）水平投影着" : Sj_sig_up_slb = l_data(2) : Sj_sig_up_can = l_data(3) : Sj_sig_up_f_s = l_data(4)
                        Case "●（上端）テール長" : Sj_tel_up_slb = l_data(2) : Sj_tel_up_can = l_data(3) : Sj_tel_up_f_s = l_data(4)
                        Case "●（下端）主筋定着長" : Sj_tei_dn_slb = l_data(2) : Sj_tei_dn_can = l_data(3) : Sj_tei_dn_f_s = l_data(4)
                        ' These two keys read only column 4; columns 2 and 3 of their rows are
                        ' ignored.
                        Case "●（下端）水平投影着" : Sj_sig_dn_f_s = l_data(4)
                        Case "●（下端）テール長" : Sj_tel_dn_f_s = l_data(4)
                        Case "●重ね継手長" : Sj_jtl_slb = l_data(2) : Sj_jtl_can = l_data(3) : Sj_jtl_f_s = l_data(4)
                        Case "●受け筋" : Sj_uke_slb = l_data(2) : Sj_uke_can = l_data(3) : Sj_uke_f_s = l_data(4)
                        ' Only column 3 is read for this key.
                        Case "●片持ｽﾗﾌﾞ受筋（出が1m超）" : Sj_uke_can2 = l_data(3)
                        Case "●床付け" : Sj_tok_slb = l_data(2) : Sj_tok_can = l_data(3) : Sj_tok_f_s = l_data(4)
                        Case "●空ｍ3" : Sj_kuu_slb = l_data(2) : Sj_kuu_can = l_data(3) : Sj_kuu_f_s = l_data(4)
                        Case "●鉄筋加工別途集計" : Sj_bar_slb = l_data(2) : Sj_bar_can = l_data(3) : Sj_bar_f_s = l_data(4)
                    End Select

                ElseIf d1 = "壁条件" Then
                    Select Case d2
                        ' ●継手形式 stops at column 4 because it has no _and field.
                        Case "●縦筋定着長" : Wj_tei_tate = l_data(2) : Wj_tei_tate_tai = l_data(3) : Wj_tei_tate_dat = l_data(4) : Wj_tei_tate_and = l_data(5)
                        Case "●横筋定着長" : Wj_tei_yoko = l_data(2) : Wj_tei_yoko_tai = l_data(3) : Wj_tei_yoko_dat = l_data(4) : Wj_tei_yoko_and = l_data(5)
                        Case "●継手形式" : Wj_jnt_kei = l_data(2) : Wj_jnt_kei_tai = l_data(3) : Wj_jnt_kei_dat = l_data(4)
                        Case "●継手長" : Wj_jnt_len = l_data(2) : Wj_jnt_len_tai = l_data(3) : Wj_jnt_len_dat = l_data(4) : Wj_jnt_len_and = l_data(5)
                        Case "●開口補強筋定着長" : Wj_tei_kai = l_data(2) : Wj_tei_kai_tai = l_data(3) : Wj_tei_kai_dat = l_data(4) : Wj_tei_kai_and = l_data(5)
                        ' Single-value wall keys use column 2, plus column 3 where the key has a
                        ' second field.
                        Case "●縁端無筋距離" : Wj_bar_not = l_data(2)
                        Case "●端部蓋筋(ﾀﾞﾌﾞﾙ配筋)" : Wj_futa_typ = l_data(2) : Wj_futa_tei = l_data(3)
                        Case "●鉛直ｽﾘｯﾄ" : Wj_srt_t1 = l_data(2) : Wj_srt_t2 = l_data(3)
                        Case "●下端ｽﾘｯﾄ" : Wj_srt_y1 = l_data(2)
                    End Select

                    'RC條件#####################################################################################################################################
                ElseIf d1 = "ＲＣ条件" Then
                    Select Case d2
                        Case "●型枠" : Rc_Calc_wak = l_data(2)
                        Case "●鉄筋" : Rc_Calc_bar = l_data(2)
                        Case "●集計ｺﾝｸﾘ" : Rc_Calc_sou_con = l_data(2)
                        Case "●集計型枠" : Rc_Calc_sou_wak = l_data(2)
                    End Select
                End If
            End If
        Loop
        '
        ' 終了処理
        FileClose(1)
        '
    End Sub

    ''' <summary>
    ''' Reads S_Condition.dat in the same way as Get_Rc_Condition: defaults first, then row-by-row
    ''' overrides. It also redimensions the fire-protection arrays and restarts the row counter on
    ''' every call, so entries from an earlier call are dropped, and it must run before
    ''' Get_S_Taika_Condition.
    ''' </summary>
    Public Sub Get_S_Condition()

        'S柱　ｊ条件　############################
        Scj_you_f = "HT1" : Scj_you_w = "F2"
        Scj_dai_jyo = "全て通しﾀﾞｲﾔ" : Scj_dai_max_atu = "40" : Scj_dai_min_atu = "19"
        Scj_dai_soto_jy0 = "梁ﾌﾗﾝｼﾞ厚以上" : Scj_dai_soto_jy1 = "2ｻｲｽﾞｱｯﾌﾟ" : Scj_dai_soto_jy2 = "柱ﾌﾗﾝｼﾞ厚以上"
        Scj_dai_soto_de1 = "25" : Scj_dai_soto_dej = "28mm以上" : Scj_dai_soto_de2 = "30"
        Scj_dai_soto_zai = "SN490C"
        Scj_dai_uch_jy1 = "梁ﾌﾗﾝｼﾞ厚以上" : Scj_dai_uch_jy2 = "2ｻｲｽﾞｱｯﾌﾟ" : Scj_dai_uch_jy3 = ""
        Scj_dai_uch_you = "HT1"
        Scj_dai_uch_zai = "SN490B"
        Scj_brc_bui = "梁定義で指定された部位"
        Scj_col_length = "通しPL,BPLの厚みを減する"
        Scj_hyo_jy1 = "鉄骨防錆塗装___工場塗装______m2" : Scj_hyo_jy2 = "LRUD"
        'S梁　ｊ条件　############################
        Sgj_you_fb = "HB1" : Sgj_you_ft = "HT1" : Sgj_you_w = "F2"
        Sgj_jnt_typ = "柱面から" : Sgj_jnt_len = "600"
        Sgj_hyo_jy1 = "鉄骨防錆塗装___工場塗装______m2" : Sgj_hyo_jy2 = "LRUD"
        'S耐火被覆条件
        ReDim Scj_tai_znm(Module_Sharing_Addition.rc_vol_Z_n) : ReDim Scj_tai_kom(Module_Sharing_Addition.rc_vol_Z_n) : ReDim Scj_tai_kei(Module_Sharing_Addition.rc_vol_Z_n) : ReDim Scj_tai_pos(Module_Sharing_Addition.rc_vol_Z_n)
        ReDim Scj_tai_clr(Module_Sharing_Addition.rc_vol_Z_n)
        ReDim Sgj_tai_znm(Module_Sharing_Addition.rc_vol_Z_n) : ReDim Sgj_tai_kom(Module_Sharing_Addition.rc_vol_Z_n) : ReDim Sgj_tai_kei(Module_Sharing_Addition.rc_vol_Z_n) : ReDim Sgj_tai_pos(Module_Sharing_Addition.rc_vol_Z_n)
        ReDim Sgj_tai_clr(Module_Sharing_Addition.rc_vol_Z_n)
        '
        Sj_taika_sabi = "被覆面に錆止めなし"
        Sj_taika_cler = "25"
        ' ii is the next free index in the fire-protection arrays and also the number of 耐火被覆 rows
        ' stored so far.
        Dim ii As Integer = 0
        S_tai_Count = 0
        '
        ' メッキ単価初期化
        Sels_bh_hou = "鋼板として拾う"
        Sels_bh_you = "F2"
        Sels_mek_col = "溶融亜鉛めっき___立方溶接体______t"
        Sels_mek_gir = "溶融亜鉛めっき___溶接体______t"
        Sels_mek_cbe = "溶融亜鉛めっき___溶接体______t"
        Sels_mek_jpl = "溶融亜鉛めっき___単体______t"
        Sels_wei_tan = "t"
        Sels_wei_ket = ""
        Sels_blt_flg = "拾わない"
        Sels_blt_ipn = "ﾎﾞﾙﾄ取付部補修___一般部______m2"
        Sels_blt_mek = "ﾎﾞﾙﾄ取付部補修___ﾒｯｷ部______m2"
        '
        '
        Dim temp As String
        '''' IOパス名セット
        Dim In_Filename As String
        In_Filename = Data_Dir & "\S_Condition.dat"
        ''''  入力換算ファイルの有無確認
        If Len(Dir(In_Filename, vbNormal)) <= 0 Then Exit Sub '？ファイルがない時
        If FileLen(In_Filename) <= 0 Then Exit Sub
        ' 入力換算ファイルのオープン
        FileOpen(1, In_Filename, OpenMode.Input)
        Do While Not EOF(1)
            temp = LineInput(1)
            If Len(Trim(temp)) > 0 Then
                Dim l_cou As Short = 20 '項目の数
                Dim d1, d2 As String '項目１，２
                Dim l_data(l_cou) As Object '読込み項目*****
                Line_Analysis_IO(temp, l_data, l_cou) '行の読込処理
                d1 = l_data(0) '先頭項目
                d2 = l_data(1) '先頭項目
                ' Under 鉄骨柱条件 and 鉄骨梁条件 the values start at column 2, as in the RC file.
                If d1 = "鉄骨柱条件" Then
                    Select Case d2
                        Case "ﾌﾗﾝｼﾞ溶接" : Scj_you_f = l_data(2)
                        Case "ｳｪﾌﾞ溶接" : Scj_you_w = l_data(2)
                        Case "ﾀﾞｲﾔﾌﾗﾑ条件" : Scj_dai_jyo = l_data(2) : Scj_dai_max_atu = l_data(3) : Scj_dai_min_atu = l_data(4)
                        Case "通しﾀﾞｲﾔ条件" : Scj_dai_soto_jy0 = l_data(2) : Scj_dai_soto_jy1 = l_data(3) : Scj_dai_soto_jy2 = l_data(4)
                        Case "通しﾀﾞｲﾔ出" : Scj_dai_soto_de1 = l_data(2) : Scj_dai_soto_dej = l_data(3) : Scj_dai_soto_de2 = l_data(4)
                        Case "通しﾀﾞｲﾔ材質" : Scj_dai_soto_zai = l_data(2)
                        Case "内ﾀﾞｲﾔ条件" : Scj_dai_uch_jy1 = l_data(2) : Scj_dai_uch_jy2 = l_data(3) : Scj_dai_uch_jy3 = l_data(4)
                        Case "内ﾀﾞｲﾔ溶接" : Scj_dai_uch_you = l_data(2)
                        Case "内ﾀﾞｲﾔ材質" : Scj_dai_uch_zai = l_data(2)
                        Case "ﾌﾞﾗｹｯﾄ部位" : Scj_brc_bui = l_data(2)
                        Case "柱実長計算" : Scj_col_length = l_data(2)
                        Case "柱表面処理" : Scj_hyo_jy1 = l_data(2) : Scj_hyo_jy2 = l_data(3)
                        ' The 柱耐火被覆 and 梁耐火被覆 keys are matched but change nothing; the coating
                        ' settings come from 耐火被覆 rows instead.
                        Case "柱耐火被覆"
                    End Select
                ElseIf d1 = "鉄骨梁条件" Then
                    Select Case d2
                        Case "ﾌﾗﾝｼﾞ溶接" : Sgj_you_fb = l_data(2) : Sgj_you_ft = l_data(3)
                        Case "ｳｪﾌﾞ溶接" : Sgj_you_w = l_data(2)
                        Case "現場継手" : Sgj_jnt_typ = l_data(2) : Sgj_jnt_len = l_data(3)
                        Case "梁表面処理" : Sgj_hyo_jy1 = l_data(2) : Sgj_hyo_jy2 = l_data(3)
                        Case "梁耐火被覆"
                    End Select
                ElseIf d1 = "鉄骨その他条件" Then
                    Select Case d2
                        Case "ﾋﾞﾙﾄ材条件" : Sels_bh_hou = l_data(2) : Sels_bh_you = l_data(3)
                        Case "亜鉛めっき（柱）" : Sels_mek_col = l_data(2)
                        Case "亜鉛めっき（大梁）" : Sels_mek_gir = l_data(2)
                        Case "亜鉛めっき（小梁）" : Sels_mek_cbe = l_data(2)
                        Case "亜鉛めっき（継手PL）" : Sels_mek_jpl = l_data(2)
                        Case "重量単位･計算有効桁" : Sels_wei_tan = l_data(2) : Sels_wei_ket = l_data(3)
                            ' Lowercase runs first, then Narrow: a full-width Ｔ becomes ｔ and then
                            ' half-width t.
                            Sels_wei_tan = StrConv(StrConv(Sels_wei_tan, VbStrConv.Lowercase), VbStrConv.Narrow) ' 両方満たす文字：半角小文字
                        Case "ﾎﾞﾙﾄ取付部補修" : Sels_blt_flg = l_data(2) : Sels_blt_ipn = l_data(3) : Sels_blt_mek = l_data(4)
                    End Select
                    '耐火被覆条件
                ElseIf d1 = "耐火被覆面錆止" Then
                    ' In this row the value sits in column 1, where other sections keep their key,
                    ' and the same column also feeds both tai_jy4 fields.
                    Sj_taika_sabi = l_data(1)
                    Sj_taika_cler = l_data(2)
                    Scj_tai_jy4 = l_data(1)
                    Sgj_tai_jy4 = l_data(1)
                ElseIf d1 = "耐火被覆" Then
                    '柱耐火被覆
                    Scj_tai_znm(ii) = l_data(1)
                    Scj_tai_kom(ii) = l_data(2)
                    Scj_tai_kei(ii) = l_data(3)
                    Scj_tai_pos(ii) = l_data(4)
                    Scj_tai_clr(ii) = l_data(5)
                    '梁耐火被覆
                    Sgj_tai_znm(ii) = l_data(1)
                    Sgj_tai_kom(ii) = l_data(6)
                    Sgj_tai_kei(ii) = l_data(7)
                    Sgj_tai_pos(ii) = l_data(8)
                    Sgj_tai_clr(ii) = l_data(9)
                    ii = ii + 1
                End If
            End If
        Loop
        ' Stores the last used index: three rows leave ii = 3 and S_tai_Count = 2, and with no
        ' rows the count stays 0.
        If ii > 0 Then S_tai_Count = ii - 1
        ' 終了処理
        FileClose(1)
    End Sub
    '
    '  被覆種別
    Public Sub Get_S_Taika_Condition(ByVal In_Bui As String, ByVal In_sou As String, ByRef tai_kom As String, ByRef tai_kei As String, ByRef tai_pos As String, ByRef tai_clr As String)
        '
        tai_kom = "なし"
        tai_kei = ""
        tai_pos = ""
        tai_clr = ""
        Dim ic As Integer
        ' Scans indices 0 to S_tai_Count, so Get_S_Condition must already have sized the arrays.
        ' With no rows read, index 0 is still visited and holds no name.
        For ic = 0 To S_tai_Count
            If In_Bui = "柱" Then
                If Trim(Scj_tai_znm(ic)) = Trim(In_sou) Then
                    tai_kom = Scj_tai_kom(ic)
                    tai_kei = Scj_tai_kei(ic)
                    tai_pos = Scj_tai_pos(ic)
                    tai_clr = Scj_tai_clr(ic)
                    ' The first match wins, so later rows with the same name are never returned.
                    Exit For
                End If
            ElseIf In_Bui = "梁" Then
                ' The name is compared against Scj_tai_znm here too; it holds the same names as
                ' Sgj_tai_znm, so the beam arrays are read at the same index.
                If Trim(Scj_tai_znm(ic)) = Trim(In_sou) Then
                    tai_kom = Sgj_tai_kom(ic)
                    tai_kei = Sgj_tai_kei(ic)
                    tai_pos = Sgj_tai_pos(ic)
                    tai_clr = Sgj_tai_clr(ic)
                    Exit For
                End If
            End If
        Next ic
        ' The fallback covers both matched and unmatched cases: a match with an empty clearance,
        ' or no match at all, returns Sj_taika_cler, which is 25 unless the file set it.
        If Not (Len(Trim(tai_clr)) > 0) Then tai_clr = Sj_taika_cler
        '
    End Sub
End Module 'Module_Sharing_Condition
