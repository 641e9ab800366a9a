Imports System
Imports System.IO.Stream
Imports System.Array
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.Serialization.Formatters.Binary

Partial Module Module_Calc_Rc_Ichiren
    '-------------------------------------------------
    ' Module_Ichiren_Alloc
    '                           ＲＣ構造（一連） 柱連、基礎連の設定
    '-------------------------------------------------
    '-----< テーブル内容 >--------------------------------------------------
    ' 注）DB_Position データをコピーする

    '-----< テーブル内容 >--------------------------------------------------

    '-----< テーブル内容 >--------------------------------------------------
    ' 注１）DB_Position データをコピーする

    '-----< テーブル内容 >--------------------------------------------------

    ' *** 追加 ***
    '-----< Ｃｏｌ 設定 > 20160311---------------------------------------------------------------
    '   仕様について　　　Include_No_Find で面積が0以上のＣｏｌ仮想Noをセットフラグ１とする
    '                    　接合部、結合部チェックは　Ｃｏｌ数(cel_vol_nam.cel_voln)とカウントする
    '   前提条件　Col_Db_Count  > Ｃｏｌ Cel_Count のカウントのメンバカウント
    '             m_fug         > 柱情報 Col_Pos_Db(Col_Db_Count) の符号
    '  
    '     現在情報 No 柱：>  Col_Pos_Db(Col_Db_Count).pos_no
    '                                  .pos_m_x :m_xkbm  柱 X位置メンバ (杭位置の計算)
    '                                  .pos_m_y :m_ykbm  柱 Y位置メンバ (杭位置の計算)
    '                                  .pos_ab :ab       柱 辺の長さし 長辺（仮定）
    '                                  .pos_ac :ac       柱 辺の長さ  短辺（仮定）
    '                                                又は                   0:丸柱
    '                                            :d       柱 径数
    '     杭情報   >  Pil_or_Ftg_Db (k).ix                           Ｘ位置メンバ(計算) 
    '                                   .iy                           Ｙ位置メンバ(計算) 
    '                                    lx LenX
    '                                    ly LenY
    '          フラグデータ１　カウント 
    '              >               .nflg   ON=1                                     
    '
    '    (対象     m_ki2(k).m_koz = Koz_Name_Ftg  '杭 m_ki2
    '     Col_No  => xx =  Col_Pos_Db(i1).ix             i 12.11.27
    '              =>  yy =  Col_Pos_Db(i1).iy                         jj 12.11.27 
    '     FTG_No  => hx = m_ki2(k).ix                            k12.11.27
    '              => hy = m_ki2(k).iy                            ll 12.11.27)
    '----------------------------------------------------------------------------------
    '----< テーブルの内容 >-----------------------------------------------------------------------------------
    '    Col_Calc_Db( ).
    '             柱情報       koz : 部材
    '             積算情報     kai : 階名称
    '                                           gui :ＧＵＩ
    '                                           bui : Col_Pos_Db(i_s).bui           '部位
    '                                           fug : Col_Pos_Db(i_s).fug           '符号 01
    '             積算情報     idk  :         0 '柱脚 Col_Pos_Db(Col_Db_Count).m_zcnm   レベル名
    '             積算情報     idn                 Col_Pos_Db(Col_Db_Count).pos_no    仮想Ｎｏ
    '                                               m_rkzan.x 　　           X通り
    '                                               m_rkzan.y                   Y通り
    '                                               m_rkzan.w                   レベル
    '                                               m_rkzan.it1               0=柱脚位置 1=柱頭位置
    '             積算情報    cnst : m_rkzan.wnum                    0:自動生成柱 flg='0'
    '                                                                                    1:手動生成柱 flg='1'
    '             積算情報     rotat : rad値                                    柱軸回転 Col_Pos_Db(Col_Db_Count).wcn
    '                                                   m_fug       符号
    '                                                                  柱情報           ab :Col_Pos_Db(Col_Db_Count).pos_ab :ab         柱 辺の長さし 長辺（仮定）
    '                                                                                       ac :Col_Pos_Db(Col_Db_Count).pos_ac :ac         柱 辺の長さ  短辺（仮定）
    '                                                                                                       又は                                                     0:丸柱
    '                                                                                           :d :Col_Pos_Db(Col_Db_Count).pos_d :d          柱 径数
    '                                                             ix :Col_Pos_Db(Col_Db_Count).ix :pos_m_x     柱 X位置メンバ (杭位置の計算)
    '                                                             iy :Col_Pos_Db(Col_Db_Count).iy :pos_m_y     柱 Y位置メンバ (杭位置の計算)
    '             積算情報      num(0 : Col_Pos_Db(Col_Db_Count).m_koz

    '-----------------------------------------------------------------------------------------------------------
    Private Sub Set_Calc_Db_Position_Col()
        ' ① Ｃｏｌ
        '   スタート時
        Dim iz As Integer      'Z
        Dim i As Integer

        '' マイナス値セット
        Col_Calc_Count = -1

        ''↓ＣＯｌ配列数データカウント
        ' Col_Db_Count :m_ti
        For i = 0 To Col_Db_Count                                   '図上のＣｏｌ数
            ' Only entries with a non-blank fug get a row, and Trim with Len treats Nothing and
            ' all-space text as blank. For example, Col_Db_Count = 4 with two blank fug gives
            ' Col_Calc_Count = 2, so rows 0 to 2.
            If Len(Trim(Col_Pos_Db(i).fug)) > 0 Then
                Col_Calc_Count = Col_Calc_Count + 1
            End If
        Next i
        ' With no usable entry the table still gets one row at index 0, so later loops over 0 To
        ' Col_Calc_Count read a row left as ReDim made it.
        If Col_Calc_Count < 0 Then Col_Calc_Count = 0
        ReDim Col_Calc_Db(Col_Calc_Count)
        '-----------------------------------------------------------
        Dim m_si() As Boolean
        ' m_si is indexed like Col_Pos_Db, not like Col_Calc_Db, so it holds Col_Db_Count + 1
        ' flags. Blank entries stay False but are skipped by the fug test.
        ReDim m_si(Col_Db_Count)
        Dim it, jt As Integer
        Dim L_No As Integer = 0

        ' Rows come out in loop order: Y line, then X line, then level, then position index. For
        ' example, with Y lines Y1 and Y2 and X lines X1 to X3, every column on Y1 comes before
        ' any on Y2, and on Y1 the X1 columns come first. za_Y, za_X and za_Z need at least
        ' rc_vol_Y_n + 1, rc_vol_X_n + 1 and rc_vol_Z_n + 1 entries.
        For it = 0 To rc_vol_Y_n                               'Ｙの通り数
            For jt = 0 To rc_vol_X_n                             'Ｘの通り数
                For iz = 0 To rc_vol_Z_n                      '階数
                    ' One grid cell can collect several entries, for example columns at the same
                    ' point but with different kai. They keep their Col_Pos_Db order.
                    For i = 0 To Col_Db_Count
                        If Len(Trim(Col_Pos_Db(i).fug)) <= 0 Then Continue For
                        '同じ通り名があったらカウントする
                        If za_X(jt) = Col_Pos_Db(i).ix And za_Y(it) = Col_Pos_Db(i).iy And za_Z(iz) = Col_Pos_Db(i).iz Then
                            ' m_si marks entries already placed, so the pass after the grid loops
                            ' writes only entries whose ix, iy and iz fell on no grid cell. An
                            ' entry that matches one cell is written once here and skipped later,
                            ' which keeps L_No within the rows sized above.
                            m_si(i) = True
                            Dim m_ro As Double = 0   '角度
                            Dim m_yox As String = ""  'LX任意
                            Dim m_yoy As String = ""  'LY任意
                            With Col_Calc_Db(L_No)
                                ' fug is stored with kai in front, and that combined name is what
                                ' Serch_Col_BD receives and what foundations take as cfu.
                                ' Foundation rows keep their own fug bare.
                                .fug = Col_Pos_Db(i).kai & Col_Pos_Db(i).fug '符号
                                .kai = Col_Pos_Db(i).kai                     ' 階
                                .koz = Col_Pos_Db(i).koz                     '構造
                                .bui = Col_Pos_Db(i).bui                     '部位
                                .ix = Col_Pos_Db(i).ix                       'X位置
                                .iy = Col_Pos_Db(i).iy                       'Y位置
                                .iz = Col_Pos_Db(i).iz                       'レベル
                                .jx = Col_Pos_Db(i).jx                       'X位置
                                .jy = Col_Pos_Db(i).jy                       'Y位置
                                .jz = Col_Pos_Db(i).jz                       'レベル
                                .lx = Col_Pos_Db(i).lx                       'X長さ
                                .ly = Col_Pos_Db(i).ly                       'Y長さ
                                m_ro = Col_Pos_Db(i).ro                             '角度
                                m_yox = Col_Pos_Db(i).yox
                                m_yoy = Col_Pos_Db(i).yoy
                                ' 高さ(jz) 範囲表示 jz:-1 or Blank →jzstr
                                Include_z_pos(.iz, .znm1)               ' 柱脚 モデルZ位置 文字列を返す
                                Include_z_pos(.jz, .znm2)               ' 柱頭 モデルZ位置 文字列を返す
                                .ynm = rc_vol_Y_nam(it)                  'Yの通り名
                                .xnm = rc_vol_X_nam(jt)                  'Xの通り名
                                ' Serch_Col_BD must run before Calc_yori, because it fills bb and
                                ' dd, which Calc_yori receives for lx and ly. Here Calc_yori is
                                ' called even when yox or yoy is blank, while the foundation code
                                ' copies the column length in that case.
                                Serch_Col_BD(.fug, m_ro, .bb, .dd)      'ＢＤの計算
                                Calc_yori(m_yox, Col_Calc_Db(L_No).bb, .lx)             'LX長さ
                                Calc_yori(m_yoy, Col_Calc_Db(L_No).dd, .ly)             'LY長さ
                                ' Reinforcement data is copied only in this grid pass. Rows
                                ' written by the pass after the loops keep these fields as ReDim
                                ' left them.
                                .wkfu0 = Col_Pos_Db(i).wfu0             '上端を表示する筋１符号
                                ' Val reads the leading number and gives 0 when there is none. For
                                ' example, "25" gives 25, "13本" gives 13 and "D25" gives 0.
                                .wkat0 = Val(Col_Pos_Db(i).wat0)        '上端を表示する筋１径
                                .wkhh0 = Val(Col_Pos_Db(i).whh0)        '上端を表示する筋１Ａ筋本数

                                .wkfu1 = Col_Pos_Db(i).wfu1             '上端を表示する筋１符号
                                .wkat1 = Val(Col_Pos_Db(i).wat1)        '上端を表示する筋１径
                                .wkhh1 = Val(Col_Pos_Db(i).whh1)        '上端を表示する筋１Ａ筋本数

                                .wkfu2 = Col_Pos_Db(i).wfu2             '上端を表示する筋１符号
                                .wkat2 = Val(Col_Pos_Db(i).wat2)        '上端を表示する筋１径
                                .wkhh2 = Val(Col_Pos_Db(i).whh2)        '上端を表示する筋１Ａ筋本数

                                .wkfu3 = Col_Pos_Db(i).wfu3             '上端を表示する筋１符号
                                .wkat3 = Val(Col_Pos_Db(i).wat3)        '上端を表示する筋１径
                                .wkhh3 = Val(Col_Pos_Db(i).whh3)        '上端を表示する筋１Ａ筋本数

                                L_No = L_No + 1
                            End With
                        End If
                    Next i
                Next iz
            Next jt
        Next it

        ' その他の仮想部材　Noがあれば
        For i = 0 To Col_Db_Count
            If Len(Trim(Col_Pos_Db(i).fug)) <= 0 Then Continue For
            If m_si(i) = False Then
                'itにないが配列にデータがある場合
                Dim m_ro As Double = 0   '角度
                Dim m_yox As String = ""  'LX任意
                Dim m_yoy As String = ""  'LY任意
                With Col_Calc_Db(L_No)
                    .fug = Col_Pos_Db(i).kai & Col_Pos_Db(i).fug 'Ｃｏｌ符号
                    .kai = Col_Pos_Db(i).kai                     '階
                    .koz = Col_Pos_Db(i).koz                     '構造
                    .bui = Col_Pos_Db(i).bui                     '部位
                    .ix = Col_Pos_Db(i).ix                       'X位置
                    .iy = Col_Pos_Db(i).iy                       'Y位置
                    .iz = Col_Pos_Db(i).iz                       'レベル
                    .jx = Col_Pos_Db(i).jx                       'X位置
                    .jy = Col_Pos_Db(i).jy                       'Y位置
                    .jz = Col_Pos_Db(i).jz                       'レベル
                    .lx = Col_Pos_Db(i).lx                       'X長さ
                    .ly = Col_Pos_Db(i).ly                       'Y長さ
                    m_ro = Col_Pos_Db(i).ro                             '角度
                    m_yox = Col_Pos_Db(i).yox
                    m_yoy = Col_Pos_Db(i).yoy

                    ' 高さ(jz) 範囲表示 jz:-1 or Blank →jzstr
                    Include_z_pos(.iz, .znm1)               ' 柱脚 モデルZ位置 文字列を返す
                    Include_z_pos(.jz, .znm2)               ' 柱頭 モデルZ位置 文字列を返す

                    ' This entry matched no grid cell, so no grid name applies, and the name is
                    ' built from the raw coordinate instead. For example, iy = 3 gives "Y 3".
                    .ynm = "Y " & Col_Pos_Db(i).iy                 'Yの通り名
                    .xnm = "X " & Col_Pos_Db(i).ix                  'Xの通り名

                    Serch_Col_BD(.fug, m_ro, .bb, .dd)               'ＢＤの計算
                    Calc_yori(m_yox, Col_Calc_Db(L_No).bb, .lx)            'LX長さ
                    Calc_yori(m_yoy, Col_Calc_Db(L_No).dd, .ly)            'LY長さ
                    L_No = L_No + 1
                End With
            End If
        Next
    End Sub

    ' *** 追加 ***
    '-----< Ｆｔｇ 設定 > 20160311---------------------------------------------------------------
    '   仕様について　　　Include_No_Find で面積が0以上のＣｏｌ・Ｆｔｇ仮想Noをセットフラグ１とする
    '                    　接合部、結合部チェックは　Ｃｏｌ・Ｆｔｇ数(cel_vol_nam.cel_voln)とカウントする
    '   前提条件　Fnd_Db_Count  > Ｃｏｌ Cel_Count のカウントのメンバカウント
    '             m_fug         > 柱情報 Col_Pos_Db(Col_Db_Count) の符号
    '  
    '     現在情報 No 基礎：>  Fnd_Pos_Db(Fnd_Db_Count).pos_no
    '                                  .pos_m_x :m_xkbm  基礎 X位置メンバ (杭位置の計算)
    '                                  .pos_m_y :m_ykbm  基礎 Y位置メンバ (杭位置の計算)
    '                                  .pos_ab :ab       基礎 辺の長さし 長辺（仮定）
    '                                  .pos_ac :ac       基礎 辺の長さ  短辺（仮定）
    '                                                又は                   0:丸柱
    '                                            :d       基礎 径数
    '     杭情報   >  Pil_or_Ftg_Db (k).ix                           Ｘ位置メンバ(計算) 
    '                                   .iy                           Ｙ位置メンバ(計算) 
    '                                    lx LenX
    '                                    ly LenY
    '          フラグデータ１　カウント 
    '              >               .nflg   ON=1                                     
    '
    '    (対象     m_ki2(k).m_koz = Koz_Name_Ftg  '杭 m_ki2
    '     Col_No  => xx =  Col_Pos_Db(i1).ix             i 12.11.27
    '              =>  yy =  Col_Pos_Db(i1).iy                         jj 12.11.27 
    '     FTG_No  => hx = m_ki2(k).ix                            k12.11.27
    '              => hy = m_ki2(k).iy                            ll 12.11.27)
    '----------------------------------------------------------------------------------
    '----< テーブルの内容 >-----------------------------------------------------------------------------------
    '    Fnd_Calc_Db( ).
    '             基礎情報       fug : 部材符号
    '                                         fugo :符号に対する他の符号を付与する
    '                                         gui :ＧＵＩ
    '             積算情報    idn : Col_Pos_Db(Col_Db_Count).pos_no   仮想部材番号
    '                                        xnm :対応するフラグを探す      X通り
    '                                        ynm :対応するフラグを探す      Y通り
    '                                        znm :対応するフラグを探す      レベル
    '                                        m_fug = Fnd_Pos_Db(Fnd_Db_Count).fug   符号
    '             積算情報    m_rc : Fnd_Pos_Db(Fnd_Db_Count).m_koz   構造種類
    '             積算情報    m_cx : Fnd_Pos_Db(Fnd_Db_Count).m_x_pos  X位置
    '             積算情報    m_cy : Fnd_Pos_Db(Fnd_Db_Count).m_y_pos   Y位置
    '             積算情報    m_cz : Fnd_Pos_Db(Fnd_Db_Count).m_z_pos   高さレベル位置
    '             積算情報    m_bb : Fnd_Pos_Db(Fnd_Db_Count).ab       辺長
    '             積算情報    m_dd : Fnd_Pos_Db(Fnd_Db_Count).ac       辺長
    '             積算情報    kai : Fnd_Pos_Db(Fnd_Db_Count).m_kai      基礎の下の階名
    '             積算情報    dd : Fnd_Pos_Db(Fnd_Db_Count).m_kbm      位置メンバー
    '             積算情報    jtg : Fnd_Pos_Db(Fnd_Db_Count).m_ftg      フーチング有無  01.09.11 Ｆｔｇ枠
    ' ①   基礎1
    '             積算情報    etc : Fnd_Pos_Db(Fnd_Db_Count).m_ct1      基礎天端モデル高さレベル位置

    '             積算情報    m_mc : Fnd_Pos_Db(Fnd_Db_Count).m_loa     位置の負荷計算
    '             積算情報    m_zk : Fnd_Pos_Db(Fnd_Db_Count).ro        角度
    '             積算情報    m_kyori : ボルト１〜４列まで Fnd_Pos_Db(i1).m_alig(nn) & Fnd_Pos_Db(i1).m_boln
    '             積算情報    num(0 : Fnd_Pos_Db(Fnd_Db_Count).m_lv1    面積

    Private Sub Set_Calc_Db_Position_Fnd()
        ' ② ＦＴｇ
        '   スタート時
        Dim iz As Integer      'Z
        Dim i As Integer
        Dim m As Integer

        '' マイナス値セット
        Fnd_Calc_Count = -1

        ''↓Ｆｎｄ配列数データカウント
        ' Fnd_Db_Count
        For i = 0 To Fnd_Db_Count                                 '図上のＦｎｄ数
            ' This follows the column counting rule. Fnd_Calc_Count ends one below the number of
            ' non-blank fug entries and is raised to 0 when there are none.
            If Len(Trim(Fnd_Pos_Db(i).fug)) > 0 Then
                Fnd_Calc_Count = Fnd_Calc_Count + 1
            End If
        Next i
        If Fnd_Calc_Count < 0 Then Fnd_Calc_Count = 0
        ReDim Fnd_Calc_Db(Fnd_Calc_Count)
        '-----------------------------------------------------------
        Dim d_si() As Boolean
        ReDim d_si(Fnd_Db_Count)
        Dim it, jt As Integer
        Dim L_No As Integer = 0

        For it = 0 To rc_vol_Y_n                               'Ｙの通り数
            For jt = 0 To rc_vol_X_n                             'Ｘの通り数
                For iz = 0 To rc_vol_Z_n                      '階数
                    For i = 0 To Fnd_Db_Count
                        If Len(Trim(Fnd_Pos_Db(i).fug)) <= 0 Then Continue For
                        '同じ通り名があったらカウントする
                        If za_X(jt) = Fnd_Pos_Db(i).ix And za_Y(it) = Fnd_Pos_Db(i).iy And za_Z(iz) = Fnd_Pos_Db(i).iz Then
                            ' d_si is indexed like Fnd_Pos_Db and serves the same purpose as m_si.
                            ' It keeps the second pass from writing a foundation twice.
                            d_si(i) = True
                            Dim m_ro As Double = 0     '角度
                            Dim m_yox As String = ""    'LX任意
                            Dim m_yoy As String = ""    'LY任意
                            With Fnd_Calc_Db(L_No)
                                .fug = Fnd_Pos_Db(i).fug                        '符号
                                .kai = Fnd_Pos_Db(i).kai                        '階
                                .ix = Fnd_Pos_Db(i).ix                          'X位置
                                .iy = Fnd_Pos_Db(i).iy                          'Y位置
                                .iz = Fnd_Pos_Db(i).iz                          'レベル
                                .lx = Fnd_Pos_Db(i).lx                          'X長さ
                                .ly = Fnd_Pos_Db(i).ly                          'Y長さ
                                .lv = Fnd_Pos_Db(i).lv                          'ｚ高さ
                                .ro = Fnd_Pos_Db(i).ro                          '角度
                                m_yox = Fnd_Pos_Db(i).yox
                                m_yoy = Fnd_Pos_Db(i).yoy

                                Include_z_pos(.iz, .znm)
                                .ynm = rc_vol_Y_nam(it)
                                .xnm = rc_vol_X_nam(jt)

                                ' bx and by set here are what Calc_yori reads below, so this call
                                ' must stay ahead of the column search.
                                Serch_Fnd_BD(.fug, .ro, .bx, .by, .bz)      'ＢＤの計算

                                'まず、同じ位置の柱の符号を探す
                                Dim sflg As Boolean = False
                                ' sflg keeps its "= False" because a local declared inside a loop
                                ' body without an initializer keeps its value from the previous
                                ' pass. Without it, a foundation with no column could reuse the
                                ' previous foundation's match. s_No has no initializer, but it is
                                ' read only when sflg is True, and every path that sets sflg sets
                                ' s_No first.
                                Dim s_No As Integer
                                ' Col_Calc_Db must already hold the column table, so
                                ' Set_Calc_Db_Position_Col has to run before this method. The
                                ' match needs ix, iy and iz all equal, and .cfu takes the column's
                                ' kai-prefixed fug, not the bare one.
                                For m = 0 To Col_Calc_Count
                                    If .ix = Col_Calc_Db(m).ix And .iy = Col_Calc_Db(m).iy And .iz = Col_Calc_Db(m).iz Then
                                        .cfu = Col_Calc_Db(m).fug               '柱符号
                                        s_No = m
                                        sflg = True
                                        Exit For
                                    End If
                                Next
                                '同じ位置の基礎柱も検索する
                                For m = 0 To Col_Calc_Count
                                    ' This second pass runs after the plain match, so where
                                    ' several columns share the point, the first one marked 基礎柱
                                    ' replaces the first column of any kind. If none is marked
                                    ' 基礎柱, the result of the first pass stands.
                                    If .ix = Col_Calc_Db(m).ix And .iy = Col_Calc_Db(m).iy And
                                       .iz = Col_Calc_Db(m).iz And Col_Calc_Db(m).bui = "基礎柱" Then
                                        .cfu = Col_Calc_Db(m).fug               '柱符号
                                        s_No = m
                                        sflg = True
                                        Exit For
                                    End If
                                Next
                                'もし、柱が見つかっていれば長さを引き継ぐ
                                If sflg = True Then
                                    ' With a column found, a blank yox copies the column's
                                    ' finished lx, and a filled yox goes to Calc_yori with the
                                    ' foundation's own bx. With no column at the point, lx and ly
                                    ' keep the values copied from Fnd_Pos_Db.
                                    If Len(Trim(m_yox)) <= 0 Then
                                        .lx = Col_Calc_Db(s_No).lx         'LX長さ
                                    Else
                                        Calc_yori(m_yox, .bx, .lx)              'LX長さ
                                    End If
                                    If Len(Trim(m_yoy)) <= 0 Then
                                        .ly = Col_Calc_Db(s_No).ly         'LY長さ
                                    Else
                                        Calc_yori(m_yoy, .by, .ly)              'LY長さ
                                    End If
                                End If
                                ' L_No advances only for written rows, so after both passes it
                                ' equals the number of non-blank foundation entries.
                                L_No = L_No + 1
                            End With
                        End If
                    Next i
                Next iz
            Next jt
        Next it

        ' その他の仮想部材　Noがあれば
        For i = 0 To Fnd_Db_Count
            If Len(Trim(Fnd_Pos_Db(i).fug)) <= 0 Then Continue For
            If d_si(i) = False Then
                'itにないが配列にデータがある場合
                Dim m_yox As String = "" 'LX任意
                Dim m_yoy As String = "" 'LY任意
                With Fnd_Calc_Db(L_No)
                    .fug = Fnd_Pos_Db(i).fug                        '符号
                    .kai = Fnd_Pos_Db(i).kai                        '階
                    .ix = Fnd_Pos_Db(i).ix                          'X位置
                    .iy = Fnd_Pos_Db(i).iy                          'Y位置
                    .iz = Fnd_Pos_Db(i).iz                          'レベル
                    .lx = Fnd_Pos_Db(i).lx                          'X長さ
                    .ly = Fnd_Pos_Db(i).ly                          'Y長さ
                    .lv = Fnd_Pos_Db(i).lv                          'ｚ高さ
                    .ro = Fnd_Pos_Db(i).ro                          '角度
                    m_yox = Fnd_Pos_Db(i).yox
                    m_yoy = Fnd_Pos_Db(i).yoy

                    Include_z_pos(.iz, .znm)
                    .ynm = "Y " & Fnd_Pos_Db(i).iy
                    .xnm = "X " & Fnd_Pos_Db(i).ix

                    Serch_Fnd_BD(.fug, .ro, .bx, .by, .bz)              'ＢＤの計算

                    If Len(Trim(m_yox)) <= 0 Then
                        ' Unlike the grid pass, this search takes the first column at the point
                        ' with no 基礎柱 preference. The lx and ly searches run separately but stop
                        ' at the same first match, so both come from one column.
                        For m = 0 To Col_Calc_Count
                            If .ix = Col_Calc_Db(m).ix And .iy = Col_Calc_Db(m).iy And .iz = Col_Calc_Db(m).iz Then
                                .lx = Col_Calc_Db(m).lx                     'LX長さ
                                Exit For
                            End If
                        Next
                    Else
                        Calc_yori(m_yox, .bx, .lx)                          'LX長さ
                    End If

                    If Len(Trim(m_yoy)) <= 0 Then
                        For m = 0 To Col_Calc_Count
                            If .ix = Col_Calc_Db(m).ix And .iy = Col_Calc_Db(m).iy And .iz = Col_Calc_Db(m).iz Then
                                .ly = Col_Calc_Db(m).ly                     'LY長さ
                                Exit For
                            End If
                        Next
                    Else
                        Calc_yori(m_yoy, .by, .ly)                          'LY長さ
                    End If

                    L_No = L_No + 1
                End With
            End If
        Next
    End Sub

End Module
