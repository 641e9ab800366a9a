Partial Public Class Form_Rc_Condition
    Inherits System.Windows.Forms.Form

    '================================================
    '          基本条件読込
    '================================================
    Private Sub Get_Data()
        ' Copies the stored design conditions into the grids, text boxes and combo boxes.
        ' Get_Rc_Condition must run first so the shared condition values are filled before they
        ' are read. Otherwise each control would show whatever those values held before the read.
        ' DataGridView.Item takes the column index first and the row index second, so Item(1, 5)
        ' is column 1, row 5. Each grid must already have the rows and columns used here. An index
        ' outside them throws ArgumentOutOfRangeException, and every assignment after it in this
        ' method is skipped.
        Dim i As Integer

        '================================================
        '          基本条件読込
        '================================================
        Call Get_Rc_Condition()

        '========================================
        '           0:杭　条件
        '============================
        '部材情報(2)
        DataGridView_Fnd.Item(0, 0).Value = Fj_kui_bt1                        '根巻きコン.磁器付設置深さ構台上
        ' Column 0 of DataGridView_Fnd takes rows 0 through 18, so the grid needs at least 19
        ' rows. Setting a cell's Value raises the grid's CellValueChanged event, so any handler
        ' for it runs once per cell here.
        DataGridView_Fnd.Item(0, 1).Value = Fj_kui_bt2                        '根巻きコン.磁器付設置深さ構台下
        DataGridView_Fnd.Item(0, 2).Value = Fj_kui_bt3                        '根巻きコン.最外排杭心 桁高
        DataGridView_Fnd.Item(0, 3).Value = Fj_kui_bjt                        '根巻きコン.頭部 幅
        DataGridView_Fnd.Item(0, 4).Value = Fj_kui_bjl                        '根巻きコン.頭部 長さ
        DataGridView_Fnd.Item(0, 5).Value = Fj_kui_fuk                        '根巻きコン.フーチング厚
        DataGridView_Fnd.Item(0, 6).Value = Fj_kui_ht1                        '根巻きコン.杭天端(共通調整)
        DataGridView_Fnd.Item(0, 7).Value = Fj_kui_hjt                        '根巻きコン.杭間隔(短辺) 実数
        DataGridView_Fnd.Item(0, 8).Value = Fj_kui_hjl                        '根巻きコン.杭間隔(長辺) 実数
        DataGridView_Fnd.Item(0, 9).Value = Fj_kui_stt                        '根巻きコン.杭外端距離  (短辺)
        DataGridView_Fnd.Item(0, 10).Value = Fj_kui_cit                       '根巻きコン.杭中心距離  (短辺)
        DataGridView_Fnd.Item(0, 11).Value = Fj_kui_ciw                       '根巻きコン.杭芯距離    (短辺 外柱面)
        DataGridView_Fnd.Item(0, 12).Value = Fj_kui_stk                       '根巻きコン.杭外端距離  (短辺断面用)
        DataGridView_Fnd.Item(0, 13).Value = Fj_stc_kbn                       '根巻きコン.継手区分
        DataGridView_Fnd.Item(0, 14).Value = Fj_rap_kbn                       '根巻きコン.溶接区分
        DataGridView_Fnd.Item(0, 15).Value = Fj_kui_nom                       '根巻きコン.健全率 全面の錆の影響
        DataGridView_Fnd.Item(0, 16).Value = Fj_kui_bkh                       '根巻きコン.最外排杭心 磁器付設置面幅
        DataGridView_Fnd.Item(0, 17).Value = Fj_kui_bkt                       '根巻きコン.磁器付設置面幅 補正値
        DataGridView_Fnd.Item(0, 18).Value = Fj_kui_tok                       '根巻きコン.特殊鋼の有無
        '========================================
        '           0:杭　条件　地中梁
        '============================
        DataGridView_Fnd.Item(1, 0).Value = Fj_cyo_bt1                        '地中梁.杭天端(共通調整)
        ' Column 1 is written for rows 0 to 12 and row 18 only. Rows 13 to 17 of this column are
        ' left holding whatever they had before this call.
        DataGridView_Fnd.Item(1, 1).Value = Fj_cyo_bt2                        '地中梁.杭天端(共通調整)
        DataGridView_Fnd.Item(1, 2).Value = Fj_cyo_bt3                        '地中梁.最外排杭心 桁高
        DataGridView_Fnd.Item(1, 3).Value = Fj_cyo_bjt                        '地中梁.頭部 幅
        DataGridView_Fnd.Item(1, 4).Value = Fj_cyo_bjl                        '地中梁.頭部 長さ
        DataGridView_Fnd.Item(1, 5).Value = Fj_cyo_fuk                        '地中梁.フーチング厚
        DataGridView_Fnd.Item(1, 6).Value = Fj_cyo_ht1                        '地中梁.杭天端(共通調整)
        DataGridView_Fnd.Item(1, 7).Value = Fj_cyo_hjt                        '地中梁.杭間隔(短辺) '実数
        DataGridView_Fnd.Item(1, 8).Value = Fj_cyo_hjl                        '地中梁.杭間隔(長辺) '実数
        DataGridView_Fnd.Item(1, 9).Value = Fj_cyo_stt                        '地中梁.杭外端距離  (短辺)
        DataGridView_Fnd.Item(1, 10).Value = Fj_cyo_cit                       '地中梁.杭中心距離  (短辺)
        DataGridView_Fnd.Item(1, 11).Value = Fj_cyo_ciw                       '地中梁.杭芯距離    (短辺 外柱面)
        DataGridView_Fnd.Item(1, 12).Value = Fj_cyo_stk                       '地中梁.杭外端距離  (短辺断面用)
        DataGridView_Fnd.Item(1, 18).Value = Fj_cyo_tok                       '地中梁.特殊鋼の有無
        '==============================================================================
        '            0:杭 共通条件
        '==============================================================================
        '部材情報
        ComboBox_Fnd_mas.Text = Fj_mas_jyo
        '上フランジ
        mh0.Text = Fj_mas_mh0                                               'フランジ巾
        ' The suffix 0, 1 and 2 on the control and value names keeps the upper flange, web and
        ' lower flange apart. The frame combo box is set before these fields. Any handler on its
        ' change that writes into these boxes is therefore overwritten by the stored values that
        ' follow.
        ho0.Text = Fj_mas_ho0                                               'フランジ公称厚   mm
        hotu0.Text = Fj_mas_hotu0                                           'フランジ塗装面積 m2/m
        hotd0.Text = Fj_mas_hotd0                                           'フランジ塗装面積 m3/m
        hoty0.Text = Fj_mas_hoty0                                           'フランジ溶接長 m  片側面積
        ComboBox_tat0.Text = Fj_mas_tatp0                                   'スティフナー立体 片面塗装
        ta0.Text = Fj_mas_ta0                                               'スティフナー面積 m2/m
        tatu0.Text = Fj_mas_tatu0                                           'スティフナー片側塗装面積m2/m
        tatd0.Text = Fj_mas_tatd0                                           'スティフナー塗装体積 m3/m
        ComboBox_yok0.Text = Fj_mas_yotp0                                   'スティフナー溶接長 片面塗装
        yo0.Text = Fj_mas_yo0                                               'スティフナー溶接長
        yot0.Text = Fj_mas_yot0                                             'スティフナー溶接長 断面用
        '腹板
        mh1.Text = Fj_mas_mh1                                               '腹板 幅
        ho1.Text = Fj_mas_ho1                                               '腹板 公称厚
        hotu1.Text = Fj_mas_hotu1                                           '腹板 塗装面積
        hotd1.Text = Fj_mas_hotd1                                           '腹板 塗装体積
        hoty1.Text = Fj_mas_hoty1                                           '腹板 溶接長
        ComboBox_tat1.Text = Fj_mas_tatp1                                   'スティフナー立体 片面塗装
        ta1.Text = Fj_mas_ta1                                               'スティフナー面積 m2/m
        tatu1.Text = Fj_mas_tatu1                                           'スティフナー片側塗装面積m2/m
        tatd1.Text = Fj_mas_tatd1                                           'スティフナー塗装体積 m3/m
        ComboBox_yok1.Text = Fj_mas_yotp1                                   'スティフナー溶接長 片面塗装
        yo1.Text = Fj_mas_yo1                                               'スティフナー溶接長
        yot1.Text = Fj_mas_yot1                                             'スティフナー溶接長 断面用
        '下フランジ
        mh2.Text = Fj_mas_mh2                                               'フランジ巾
        ho2.Text = Fj_mas_ho2                                               'フランジ公称厚   mm
        hotu2.Text = Fj_mas_hotu2                                           'フランジ塗装面積 m2/m
        hotd2.Text = Fj_mas_hotd2                                           'フランジ塗装面積 m3/m
        hoty2.Text = Fj_mas_hoty2                                           'フランジ溶接長 m  片側面積
        ComboBox_tat2.Text = Fj_mas_tatp2                                   'スティフナー立体 片面塗装
        ta2.Text = Fj_mas_ta2                                               'スティフナー面積 m2/m
        tatu2.Text = Fj_mas_tatu2                                           'スティフナー片側塗装面積m2/m
        tatd2.Text = Fj_mas_tatd2                                           'スティフナー塗装体積 m3/m
        ComboBox_yok2.Text = Fj_mas_yotp2                                   'スティフナー溶接長 片面塗装
        yo2.Text = Fj_mas_yo2                                               'スティフナー溶接長
        yot2.Text = Fj_mas_yot2                                             'スティフナー溶接長 断面用

        '========================================
        '           1:コンクリ　条件
        '============================
        '部材情報
        i = 0
        ' i is the running row index into DataGridView_Col. Each block moves it down by one row
        ' before writing, so the order of the blocks fixes which row each value lands on.
        DataGridView_Col.Item(0, i).Value = Cj_fuk_jyo                      '部材情報     : 以下基礎杭から書き込む

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_kag_jy1                      '部材情報 : 構台杭材質
        DataGridView_Col.Item(1, i).Value = Cj_kag_jy2                      '部材情報 : 天端上護鋼管材質
        DataGridView_Col.Item(2, i).Value = Cj_kag_jy3                      '部材情報 : 天端面護鋼管材質

        ' The double step leaves row 2 unwritten. The jacket values go to row 3, because i is 1
        ' before these two lines and 3 after them.
        i = i + 1
        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_jnt_kei                      'ジャケットコンクリート : 径 m
        DataGridView_Col.Item(1, i).Value = Cj_jnt_len                      'ジャケットコンクリート : 奥行 m

        i = i + 1
        ' The same double step leaves row 4 unwritten, and the crack width values go to row 5.
        i = i + 1                                                       '[ひび割れ幅] ※Wsa 平面用
        DataGridView_Col.Item(0, i).Value = Cj_jnt_ik1                      '[ひび割れ幅] 段幅 (浮上がりなし
        DataGridView_Col.Item(1, i).Value = Cj_jnt_ik2                      '[ひび割れ幅] 段幅 (有　上がり側)
        DataGridView_Col.Item(2, i).Value = Cj_jnt_ik3                      '[ひび割れ幅] 段幅 (有　下がり側)

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_bar_ren                      '細骨材/粗骨材

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_bar_te1                      '帯鉄筋ピッチ S2     [m]  SI対応
        DataGridView_Col.Item(1, i).Value = Cj_bar_te2                      '帯鉄筋ピッチ S2     [m]  SI対応
        DataGridView_Col.Item(2, i).Value = Cj_bar_te3                      '帯鉄筋ピッチ S2     [m]  SI対応

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_bar_te21                      '帯鉄筋ピッチ S2     [m]  旧コード対応
        DataGridView_Col.Item(1, i).Value = Cj_bar_te22                      '帯鉄筋ピッチ S2     [m]  旧コード対応

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_bar_bs1                      'Bs方向配筋 せん断力負担比率  無筋１次工事     [  ]
        DataGridView_Col.Item(1, i).Value = Cj_bar_bs2                      'Bs方向配筋 せん断力負担比率  無筋２次工事     [  ]

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_hop_dan                      '補　強 段　数   [  ]

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_hop_nak                      '補　強 内径　Rb [m]  無補交　又は　１次工事
        DataGridView_Col.Item(1, i).Value = Cj_hop_nak2                     '補　強 内径　Rb [m]  ２次工事

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_hop_da1                      '補　強 脱調　Cb [m]  １次工事
        DataGridView_Col.Item(1, i).Value = Cj_hop_da2                      '補　強 脱調　Cb [m]  ２次工事

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_hop_pan                      '補強パンチングシヤー間隔 [m]

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_hps_yol                      '補強 パンチングシヤー Pys  溶接強度 [t/m2]

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_hps_jtl                      '補強 パンチングシヤー Pys  圧入率－２ [  ]
        DataGridView_Col.Item(1, i).Value = Cj_hps_jtl2                     '補強 パンチングシヤー Pys2 圧入率−３ [  ]

        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_hps_kak                      '補強 パンチングシヤー frs   係数    [  ]


        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_hpk_yol                      '補強 パンチングシヤー Pyk  溶接強度 [t/m2]
        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_hpk_jtl                      '補強 パンチングシヤー Pyk  圧入率－２ [  ]
        DataGridView_Col.Item(1, i).Value = Cj_hpk_jtl2                     '補強 パンチングシヤー Pyk2 圧入率−３ [  ]
        i = i + 1
        DataGridView_Col.Item(0, i).Value = Cj_hpk_kak                      '補強 パンチングシヤー frk  係数    [  ]

        i = i + 1
        ' This is row 20, the last one, so DataGridView_Col needs at least 21 rows and 3 columns.
        ' Adding or removing a step anywhere above shifts every later value to a different row.
        ' The grid's row layout has to change with it.
        DataGridView_Col.Item(0, i).Value = Cj_kis_mas                      '圧縮応力度 基礎杭マスター変換

        '==============================================================================
        '            2:梁 条件
        '==============================================================================
        '部材情報
        i = 0
        ' Columns 0, 1 and 2 take the values ending in _gir, _can and _cbe, in that order on every
        ' row. Rows run from 0 to 22, so DataGridView_Gir needs at least 23 rows and 3 columns.
        DataGridView_Gir.Item(0, i).Value = Gj_tei_up_gir                    '梁 幅            上
        DataGridView_Gir.Item(1, i).Value = Gj_tei_up_can                    '梁 幅            上
        DataGridView_Gir.Item(2, i).Value = Gj_tei_up_cbe                    '梁 幅            上

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_tei_dn_gir                    '梁 幅            下
        DataGridView_Gir.Item(1, i).Value = Gj_tei_dn_can                    '梁 幅            下
        DataGridView_Gir.Item(2, i).Value = Gj_tei_dn_cbe                    '梁 幅            下

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_sig_h1_gir                    'シヤープレート 高さ      基礎杭
        DataGridView_Gir.Item(1, i).Value = Gj_sig_h1_can                    'シヤープレート 高さ      基礎杭
        DataGridView_Gir.Item(2, i).Value = Gj_sig_h1_cbe                    'シヤープレート 高さ      基礎杭

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_sig_h2_gir                    'シヤープレート 高さ      地中梁  [m]
        DataGridView_Gir.Item(1, i).Value = Gj_sig_h2_can                    'シヤープレート 高さ      地中梁  [m]
        DataGridView_Gir.Item(2, i).Value = Gj_sig_h2_cbe                    'シヤープレート 高さ      地中梁  [m]

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_sig_hd_gir                    'シヤープレート 幅         [m]
        DataGridView_Gir.Item(1, i).Value = Gj_sig_hd_can                    'シヤープレート 幅         [m]
        DataGridView_Gir.Item(2, i).Value = Gj_sig_hd_cbe                    'シヤープレート 幅         [m]

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_sig_v1_gir                    'シヤープレート 設置長     基礎杭  [m]
        DataGridView_Gir.Item(1, i).Value = Gj_sig_v1_can                    'シヤープレート 設置長     基礎杭  [m]
        DataGridView_Gir.Item(2, i).Value = Gj_sig_v1_cbe                    'シヤープレート 設置長     基礎杭  [m]

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_sig_v2_gir                    'シヤープレート 設置長     地中梁  [m]
        DataGridView_Gir.Item(1, i).Value = Gj_sig_v2_can                    'シヤープレート 設置長     地中梁  [m]
        DataGridView_Gir.Item(2, i).Value = Gj_sig_v2_cbe                    'シヤープレート 設置長     地中梁  [m]

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_ctl_end_gir                    '　 hoj   小口    [m]
        DataGridView_Gir.Item(1, i).Value = Gj_ctl_end_can                    '　 hoj   小口    [m]
        DataGridView_Gir.Item(2, i).Value = Gj_ctl_end_cbe                    '　 hoj   小口    [m]

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_ctl_cnt_gir                    '　 hoj   中間    [m]
        DataGridView_Gir.Item(1, i).Value = Gj_ctl_cnt_can                    '　 hoj   中間    [m]
        DataGridView_Gir.Item(2, i).Value = Gj_ctl_cnt_cbe                    '　 hoj   中間    [m]

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_jnt_kei_gir                    '　D   外径     Cm
        DataGridView_Gir.Item(1, i).Value = Gj_jnt_kei_can                    '　D   外径     Cm
        DataGridView_Gir.Item(2, i).Value = Gj_jnt_kei_cbe                    '　D   外径     Cm

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_jnt_ike_gir                    '　D   内径     Cm
        DataGridView_Gir.Item(1, i).Value = Gj_jnt_ike_can                    '　D   内径     Cm
        DataGridView_Gir.Item(2, i).Value = Gj_jnt_ike_cbe                    '　D   内径     Cm

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_ren_kob_gir
        DataGridView_Gir.Item(1, i).Value = Gj_ren_kob_can
        DataGridView_Gir.Item(2, i).Value = Gj_ren_kob_cbe

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_stp_dan_gir                    '加振力 段数
        DataGridView_Gir.Item(1, i).Value = Gj_stp_dan_can                    '加振力 段数
        DataGridView_Gir.Item(2, i).Value = Gj_stp_dan_cbe                    '加振力 段数

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_stp_nak_gir                    '加振力 内径
        DataGridView_Gir.Item(1, i).Value = Gj_stp_nak_can                    '加振力 内径
        DataGridView_Gir.Item(2, i).Value = Gj_stp_nak_cbe                    '加振力 内径

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_tei_har_gir                    'Zar   [t]
        DataGridView_Gir.Item(1, i).Value = Gj_tei_har_can                    'Zar   [t]
        DataGridView_Gir.Item(2, i).Value = Gj_tei_har_cbe                    'Zar   [t]

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_jnt_har_gir                    'Zdr   [t/本]
        DataGridView_Gir.Item(1, i).Value = Gj_jnt_har_can                    'Zdr   [t/本]
        DataGridView_Gir.Item(2, i).Value = Gj_jnt_har_cbe                    'Zdr   [t/本]

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_hab_kei_gir                    '付着割裂係数
        DataGridView_Gir.Item(1, i).Value = Gj_hab_kei_can                    '付着割裂係数
        DataGridView_Gir.Item(2, i).Value = Gj_hab_kei_cbe                    '付着割裂係数

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_hab_pit_gir                    'ジャド ピッチ
        DataGridView_Gir.Item(1, i).Value = Gj_hab_pit_can                    'ジャド ピッチ
        DataGridView_Gir.Item(2, i).Value = Gj_hab_pit_cbe                    'ジャド ピッチ

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_stc_atu_gir                    'フランジ座屈  t/m2         計算用パラメータ
        DataGridView_Gir.Item(1, i).Value = Gj_stc_atu_can                    'フランジ座屈  t/m2         計算用パラメータ
        DataGridView_Gir.Item(2, i).Value = Gj_stc_atu_cbe                    'フランジ座屈  t/m2         計算用パラメータ

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_sai_atu_gir                    'フランジ座屈  t/m2         計算用パラメータ 柱
        DataGridView_Gir.Item(1, i).Value = Gj_sai_atu_can                    'フランジ座屈  t/m2         計算用パラメータ 柱
        DataGridView_Gir.Item(2, i).Value = Gj_sai_atu_cbe                    'フランジ座屈  t/m2         計算用パラメータ 柱

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_chi_dew_gir                    '地中梁 安全率         計算用パラメータ 柱
        DataGridView_Gir.Item(1, i).Value = Gj_chi_dew_can                    '地中梁 安全率         計算用パラメータ 柱
        DataGridView_Gir.Item(2, i).Value = Gj_chi_dew_cbe                    '地中梁 安全率         計算用パラメータ 柱

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_mas_h_gir
        DataGridView_Gir.Item(1, i).Value = Gj_mas_h_can
        DataGridView_Gir.Item(2, i).Value = Gj_mas_h_cbe

        i = i + 1
        DataGridView_Gir.Item(0, i).Value = Gj_tok_gir                    '鉄筋種類 RC梁,地中梁
        DataGridView_Gir.Item(1, i).Value = Gj_tok_can                    '鉄筋種類 RC梁,地中梁
        DataGridView_Gir.Item(2, i).Value = Gj_tok_cbe                    '鉄筋種類 RC梁,地中梁

        '==============================================================================
        '           3: すべり　条件
        '==============================================================================
        i = 0
        ' Columns 0, 1 and 2 take the values ending in _slb, _can and _f_s. Rows run from 0 to 11,
        ' so DataGridView_Slb needs at least 12 rows and 3 columns.
        DataGridView_Slb.Item(0, i).Value = Sj_tei_up_slb                 '　長　　 Zpj1d/Da1  スラブ上端
        DataGridView_Slb.Item(1, i).Value = Sj_tei_up_can                 '　長　　 Zpj1d/Da1  スラブ上端
        DataGridView_Slb.Item(2, i).Value = Sj_tei_up_f_s                 '　長　　 Zpj1d/Da1  スラブ上端

        i = i + 1
        DataGridView_Slb.Item(0, i).Value = Sj_sig_up_slb                 'せん断　 Zps1d/Da1  スラブ上端
        DataGridView_Slb.Item(1, i).Value = Sj_sig_up_can                 'せん断　 Zps1d/Da1  スラブ上端
        DataGridView_Slb.Item(2, i).Value = Sj_sig_up_f_s                 'せん断　 Zps1d/Da1  スラブ上端

        i = i + 1
        DataGridView_Slb.Item(0, i).Value = Sj_tel_up_slb                 '　長　　 Zpj10d/Da1 スラブ上端
        DataGridView_Slb.Item(1, i).Value = Sj_tel_up_can                 '　長　　 Zpj10d/Da1 スラブ上端
        DataGridView_Slb.Item(2, i).Value = Sj_tel_up_f_s                 '　長　　 Zpj10d/Da1 スラブ上端

        i = i + 1
        DataGridView_Slb.Item(0, i).Value = Sj_tei_dn_slb                 '　長　　 Zpj1d/Da1  スラブ下端
        DataGridView_Slb.Item(1, i).Value = Sj_tei_dn_can                 '　長　　 Zpj1d/Da1  スラブ下端
        DataGridView_Slb.Item(2, i).Value = Sj_tei_dn_f_s                 '　長　　 Zpj1d/Da1  スラブ下端

        i = i + 1
        ' Rows 4 and 5 take a value in column 2 only. Columns 0 and 1 of these rows are not
        ' written here.
        DataGridView_Slb.Item(2, i).Value = Sj_sig_dn_f_s                 'せん断　 Zps1d/Da1  スラブ下端

        i = i + 1
        DataGridView_Slb.Item(2, i).Value = Sj_tel_dn_f_s                 '　長　　 Zpj10d/Da1 スラブ下端

        i = i + 1
        DataGridView_Slb.Item(0, i).Value = Sj_jtl_slb                    '帯　　   Zpj1d/Da1  梁下端
        DataGridView_Slb.Item(1, i).Value = Sj_jtl_can                    '帯　　   Zpj1d/Da1  梁下端
        DataGridView_Slb.Item(2, i).Value = Sj_jtl_f_s                    '帯　　   Zpj1d/Da1  梁下端

        i = i + 1
        DataGridView_Slb.Item(0, i).Value = Sj_uke_slb                     '受圧係数側　rf     梁下端
        DataGridView_Slb.Item(1, i).Value = Sj_uke_can                     '受圧係数根　rf     梁下端
        DataGridView_Slb.Item(2, i).Value = Sj_uke_f_s                     '受圧係数　　rfs    梁下端

        i = i + 1
        ' Row 8 takes a value in column 1 only. Columns 0 and 2 of this row are not written here.
        DataGridView_Slb.Item(1, i).Value = Sj_uke_can2                    '受圧係数２  rf     梁下端

        i = i + 1
        DataGridView_Slb.Item(0, i).Value = Sj_tok_slb                    'すべり抵抗中心位置　台形　　SCPTのみ 1.0 :c点位置　上縁特殊鋼　Dr
        DataGridView_Slb.Item(1, i).Value = Sj_tok_can                    'すべり抵抗中心位置　台形　　杭基礎 0.3 : c点位置　上縁下　特殊鋼　Dr
        DataGridView_Slb.Item(2, i).Value = Sj_tok_f_s                    'すべり抵抗中心位置　台形　　1.0 : スラブ

        i = i + 1
        DataGridView_Slb.Item(0, i).Value = Sj_kuu_slb                     '空白地方面積比  αc1     SCPTのみ
        DataGridView_Slb.Item(1, i).Value = Sj_kuu_can                     '空白地方面積比  αc1      杭基礎用常時(地中梁)
        DataGridView_Slb.Item(2, i).Value = Sj_kuu_f_s                     '空白地方面積比  αc1      スラブ設計用

        i = i + 1
        ' Row 11 is the last row filled in this grid.
        DataGridView_Slb.Item(0, i).Value = Sj_bar_slb                    '空白　長期,帯筋，せん断の時の場合
        DataGridView_Slb.Item(1, i).Value = Sj_bar_can
        DataGridView_Slb.Item(2, i).Value = Sj_bar_f_s



        '==============================================================================
        '           4: 応力割裂　条件
        '==============================================================================
        i = 0
        ' Columns 0 to 3 take the base value and the values ending in _tai, _dat and _and. Rows
        ' run from 0 to 8, so DataGridView_Wpl needs at least 9 rows and 4 columns.
        DataGridView_Wpl.Item(0, i).Value = Wj_tei_tate                    'コンクリート定着長さ
        DataGridView_Wpl.Item(1, i).Value = Wj_tei_tate_tai                'コンクリート定着長さ
        DataGridView_Wpl.Item(2, i).Value = Wj_tei_tate_dat                'コンクリート定着長さ
        DataGridView_Wpl.Item(3, i).Value = Wj_tei_tate_and                'コンクリート定着長さ

        i = i + 1
        DataGridView_Wpl.Item(0, i).Value = Wj_tei_yoko                    'コンクリート定着長さ
        DataGridView_Wpl.Item(1, i).Value = Wj_tei_yoko_tai                'コンクリート定着長さ
        DataGridView_Wpl.Item(2, i).Value = Wj_tei_yoko_dat                'コンクリート定着長さ
        DataGridView_Wpl.Item(3, i).Value = Wj_tei_yoko_and                'コンクリート定着長さ

        i = i + 1
        ' Row 2 has no fourth value, so column 3 of this row is left as it was.
        DataGridView_Wpl.Item(0, i).Value = Wj_jnt_kei                     'ジャケットコンクリート厚さ
        DataGridView_Wpl.Item(1, i).Value = Wj_jnt_kei_tai                 'ジャケットコンクリート厚さ
        DataGridView_Wpl.Item(2, i).Value = Wj_jnt_kei_dat                 'ジャケットコンクリート厚さ

        i = i + 1
        DataGridView_Wpl.Item(0, i).Value = Wj_jnt_len                     'ジャケットコンクリート長さ
        DataGridView_Wpl.Item(1, i).Value = Wj_jnt_len_tai                 'ジャケットコンクリート長さ
        DataGridView_Wpl.Item(2, i).Value = Wj_jnt_len_dat                 'ジャケットコンクリート長さ
        DataGridView_Wpl.Item(3, i).Value = Wj_jnt_len_and                 'ジャケットコンクリート長さ

        i = i + 1
        DataGridView_Wpl.Item(0, i).Value = Wj_tei_kai                     'かぶり厚さ
        DataGridView_Wpl.Item(1, i).Value = Wj_tei_kai_tai                 'かぶり厚さ
        DataGridView_Wpl.Item(2, i).Value = Wj_tei_kai_dat                 'かぶり厚さ
        DataGridView_Wpl.Item(3, i).Value = Wj_tei_kai_and                 'かぶり厚さ

        i = i + 1
        ' From this row on, only the first one or two columns are written. The remaining cells of
        ' rows 5 to 8 are left as they were.
        DataGridView_Wpl.Item(0, i).Value = Wj_bar_not                     '空白　非連続帯筋ピッチ

        i = i + 1
        DataGridView_Wpl.Item(0, i).Value = Wj_futa_typ                    '楔定着タイプ
        DataGridView_Wpl.Item(1, i).Value = Wj_futa_tei                    '楔定着長さ

        i = i + 1
        DataGridView_Wpl.Item(0, i).Value = Wj_srt_t1                      '補強リブ位置ピッチ
        DataGridView_Wpl.Item(1, i).Value = Wj_srt_t2                      '補強リブ位置長さ

        i = i + 1
        DataGridView_Wpl.Item(0, i).Value = Wj_srt_y1                      'ベースプレートの基礎コン打継ぎ長さ

        '==============================================================================
        '           5: 共通　条件
        '==============================================================================
        Combo_Wak.Text = Rc_Calc_wak                                  '計算用パラメータ　杭・台
        ' The combo boxes here and above are set through Text rather than an index. The stored
        ' string is what is shown or matched against the list's items. Each assignment can raise
        ' the combo box's change events.
        Combo_Bar.Text = Rc_Calc_bar                                  '鉄筋　基準塩分浸透　水平・鉛直
        Combo_sou_con.Text = Rc_Calc_sou_con                         '２次コン組合せ　同時
        Combo_sou_wak.Text = Rc_Calc_sou_wak                         '２次コン組合せ　別々

    End Sub
End Class
