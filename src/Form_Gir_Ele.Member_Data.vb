' Moves beam element data between the form's input controls and the shared Gir_* fields, and keeps
' the List_no symbol list in step with it. Put_data reads every control into the Gir_* fields and
' passes the symbol from bfu to Gir_Ele_Put. Set_Ele_Text does the reverse: Clr_Text blanks the
' form first, then the fields are written back and Pict1 is redrawn. List_no_Click joins the two
' by saving the element still on screen, taking the new symbol from the first 10 characters of the
' clicked row, fetching it with Gir_Ele_Get and filling the form. List_no_Up writes a list row for
' a symbol, either replacing the row whose key matches or appending a new one.
Imports VB = Microsoft.VisualBasic

Partial Class Form_Gir_Ele
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the List_no row whose key equals fu and rewrites it as symbol, b0, d0 and hh, then
    ''' selects it; if no row matches, it clears the edit fields and appends a row, selecting it
    ''' unless In_mod is "New".
    ''' </summary>
    Private Sub List_no_Up(ByRef fu As String, ByRef b0 As String, ByRef d0 As String, ByRef hh As String,
                           ByRef In_mod As String)
        Dim wk As String
        Dim ptr As Integer
        Dim wfu As String
        Dim wb0 As String
        Dim wd0 As String

        ' A blank symbol changes nothing, so a row with an empty key is never written.
        If Len(Trim(fu)) <= 0 Then Exit Sub

        ' The symbol is padded to width 10, and b0 and d0 to width 4, so the row columns line up;
        ' List_no_Click later reads the key back from the same first 10 characters.
        wfu = FixStr(fu, 10)
        wb0 = FixStr(b0, 4)
        wd0 = FixStr(d0, 4)

        For ptr = 0 To List_no.Items.Count - 1
            ' Blank rows are skipped and can never match.
            If Len(Trim(List_no.Items(ptr))) <= 0 Then Continue For
            wk = ""
            ' The key is the first 10 characters of a longer row, or the whole row otherwise; both
            ' sides are trimmed before comparing, so padding does not affect the match.
            If Len(Trim(List_no.Items(ptr))) > 10 Then
                wk = Mid(List_no.Items(ptr), 1, 10)
            Else
                wk = List_no.Items(ptr)
            End If
            ' The row key is compared with fu.
            If Trim(wk) = Trim(fu) Then
                ' The b0–d0 separator is "x " when either value is present and two spaces when
                ' both are blank, e.g. b0 "300", d0 "600" gives "300 x 600" padded, while blanks
                ' give only spaces. Both separators are two characters long, so hh starts at the
                ' same column either way.
                If Len(Trim(b0)) <= 0 And Len(Trim(d0)) <= 0 Then
                    List_no.Items(ptr) = wfu & " " & wb0 & "  " & wd0 & " " & hh
                Else
                    List_no.Items(ptr) = wfu & " " & wb0 & "x " & wd0 & " " & hh
                End If
                ' Only the first matching row is updated; the routine leaves before Clr_Text, so
                ' the edit fields keep their contents.
                List_no.SelectedIndex = ptr
                Exit Sub
            End If
        Next ptr
        ' Reached only when no row matched; flag 0 blanks every edit field except the symbol box
        ' bfu.
        Call Clr_Text(0)
        ' In "New" mode the row is appended and the current selection is left alone; in any other
        ' mode the index returned by Items.Add becomes the selection.
        If In_mod = "New" Then
            If Len(Trim(b0)) <= 0 And Len(Trim(d0)) <= 0 Then
                List_no.Items.Add(wfu & " " & wb0 & "  " & wd0 & " " & hh)
            Else
                List_no.Items.Add(wfu & " " & wb0 & "x " & wd0 & " " & hh)
            End If
        Else
            If Len(Trim(b0)) <= 0 And Len(Trim(d0)) <= 0 Then
                List_no.SelectedIndex = List_no.Items.Add(wfu & " " & wb0 & "  " & wd0 & " " & hh)
            Else
                List_no.SelectedIndex = List_no.Items.Add(wfu & " " & wb0 & "x " & wd0 & " " & hh)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the whole edit form into the Gir_* fields and stores them under the symbol in bfu;
    ''' List_no_Click calls it before switching elements.
    ''' </summary>
    Private Sub Put_data(ByRef action)
        Dim ii As Integer
        Dim bb As String
        Dim dd As String
        Dim ps As String
        Dim Up_n As String
        Dim Dn_n As String
        Dim Stp_n As String
        Dim Stp_k As String
        Dim stp_p As String
        Dim stp_z As String
        Dim Har_n As String
        Dim Hab_n As String

        ' Most single values are trimmed, but Gir_Rc_Hl, the per-position arrays and the fields
        ' from stc down to std_pic are stored exactly as typed.
        Gir_Bfu = Trim(bfu.Text)     '符号
        Gir_Sou = Trim(sou.Text)     '階
        Gir_Fug = Trim(fug.Text)     '構造形式
        Gir_G_b = Trim(Combo_G_b.Text)    'g
        Gir_Koz = Trim(Combo_Koz.Text)  '主筋材質
        Gir_Kis = Trim(Combo_Kis.Text)  '基礎梁
        Gir_Rc_Pos = Trim(Combo_rc_syu.Text)  'RC断面位置

        ''トップバー
        Gir_Rc_Hl(0) = hnc_l.Text
        Gir_Rc_Hl(1) = hnc_r.Text

        ''バーサイズ
        Gir_Bar_k = Trim(bar_k.Text)     '複筋間隔
        Gir_Bar_z = Trim(Combo_bar_z.Text)    '幅固定/本数固定
        Gir_Bar_jnt = Trim(Combo_bar_j.Text)    '定着長さ用ジョイント
        Gir_Bar_tei = Trim(Combo_bar_t.Text)    '定着位置
        Gir_Bar_tei_i_up = Trim(bar_tei_i_up.Text)   '上端定着位置i
        Gir_Bar_tei_i_dn = Trim(bar_tei_i_dn.Text)   '下端定着位置i
        Gir_Bar_tei_j_up = Trim(bar_tei_j_up.Text)   '上端定着位置j
        Gir_Bar_tei_j_dn = Trim(bar_tei_j_dn.Text)   '下端定着位置j
        Gir_Bar_cut_i_up = Trim(bar_cut_i_up.Text)   '上端切断位置i
        Gir_Bar_cut_i_dn = Trim(bar_cut_i_dn.Text)   '下端切断位置i
        Gir_Bar_cut_j_up = Trim(bar_cut_j_up.Text)   '上端切断位置j
        Gir_Bar_cut_j_dn = Trim(bar_cut_j_dn.Text)   '下端切断位置j
        Gir_Bar_yol_i_up = Trim(yol_i_up.Text)      '先行筋本数上端i
        Gir_Bar_yol_c_up = Trim(yol_c_up.Text)      '先行筋本数上端c
        Gir_Bar_yol_j_up = Trim(yol_j_up.Text)      '先行筋本数上端j
        Gir_Bar_yol_i_dn = Trim(yol_i_dn.Text)      '先行筋本数下端i
        Gir_Bar_yol_c_dn = Trim(yol_c_dn.Text)      '先行筋本数下端c
        Gir_Bar_yol_j_dn = Trim(yol_j_dn.Text)      '先行筋本数下端j

        Gir_Bar_yol_i_up = Trim(yol_i_up.Text)      '補強本数上端i
        Gir_Bar_yol_c_up = Trim(yol_c_up.Text)      '補強本数上端c
        Gir_Bar_yol_j_up = Trim(yol_j_up.Text)      '補強本数上端j
        Gir_Bar_yol_i_dn = Trim(yol_i_dn.Text)      '補強本数下端i
        Gir_Bar_yol_c_dn = Trim(yol_c_dn.Text)      '補強本数下端c
        Gir_Bar_yol_j_dn = Trim(yol_j_dn.Text)      '補強本数下端j

        bb = "bb"
        dd = "dd"
        ps = "ps"      '複筋部材
        Up_n = "up_n"
        Dn_n = "dn_n"
        Stp_n = "stp_n"
        Stp_k = "stp_k"
        stp_p = "stp_p"   'シャープS/Z
        stp_z = "Combo_stp_z"   'シャープ部材
        Har_n = "har_n"
        Hab_n = "hab_n"
        ' Per-position controls are found by name on their tab page: prefix plus index, e.g. "bb"
        ' & 2 gives "bb2". The string indexer of Controls returns Nothing when no direct child has
        ' that name, and reading .Text then throws, so every name from 0 to 2 must exist on that
        ' page. Only Combo_stp_z0 to 2 sit on TabPage2.
        For ii = 0 To 2
            '複筋
            Gir_Rc_Ps(ii) = TabPage1.Controls(ps & ii).Text
            Gir_Rc_Bb(ii) = TabPage1.Controls(bb & ii).Text
            Gir_Rc_Dd(ii) = TabPage1.Controls(dd & ii).Text
            Gir_Bar_up_n(ii) = TabPage1.Controls(Up_n & ii).Text
            Gir_Bar_dn_n(ii) = TabPage1.Controls(Dn_n & ii).Text
            Gir_Stp_n(ii) = TabPage1.Controls(Stp_n & ii).Text
            Gir_Stp_k(ii) = TabPage1.Controls(Stp_k & ii).Text
            Gir_Stp_p(ii) = TabPage1.Controls(stp_p & ii).Text
            Gir_Har_n(ii) = TabPage1.Controls(Har_n & ii).Text
            Gir_Hab_n(ii) = TabPage1.Controls(Hab_n & ii).Text
            Gir_Stp_z(ii) = TabPage2.Controls(stp_z & ii).Text
        Next ii

        Gir_Stp_typ = Trim(Combo_stp_t.Text)  'シャープ設計タイプ
        Gir_Stp_jnt = Trim(Combo_stp_j.Text)  '結合筋種別
        Gir_Stp_jntl = Trim(stp_jnt_l.Text)   '結合筋長さ
        Gir_Har_k = Trim(har_k.Text)      'ハンチ間隔
        Gir_Har_t = Trim(har_t.Text)      'ハンチ梁成
        Gir_Har_z = Trim(Combo_har_z.Text)     'ハンチ形状
        Gir_Har_jnt = Trim(Combo_har_j.Text)     'ハンチ設定用ジョイント
        Gir_Har_jntl = Trim(har_jnt_l.Text)    'ハンチ設定用ジョイント長
        Gir_Hab_k = Trim(hab_k.Text)      '落し込み幅
        Gir_Hab_z = Trim(Combo_hab_z.Text)     '落し込み形状
        Gir_Hoj_k = Trim(hjk.Text)      '補助筋間隔
        Gir_Hoj_z = Trim(Combo_hoj_z.Text)     '補助筋結合筋種類
        Gir_Hoj_n = Trim(hjn.Text)      '補助筋間隔
        Gir_Hoj_l = Trim(hjl.Text)     '補助筋結合筋種類
        Gir_Hoj_jntl = Trim(hj_jnt_l.Text)     '補助筋結合筋種類
        Gir_Hoj_teL = Trim(hj_teL.Text)     '補助筋結合筋種類
        Gir_Hoj_teR = Trim(hj_teR.Text)     '補助筋結合筋種類

        Gir_Zcon = Trim(Zcon.Text)      '曲げ応力終局の剪断
        Gir_Zwak = Trim(Zwak.Text)      '曲げ応力弱軸の剪断

        Gir_Ste_Pos = Trim(Combo_Ste_syu.Text)    'SRC断面位置
        ' The prefix variables are reused for the steel section controls on TabPage3: ss, bz, zf
        ' and zw, each for positions 0 to 2.
        bb = "ss"
        dd = "bz"
        ps = "zf"      '鉄骨フランジ
        Up_n = "zw"      '鉄骨ウエブ
        For ii = 0 To 2
            Gir_Ste_Ps(ii) = TabPage3.Controls(bb & ii).Text
            Gir_Ste_koz(ii) = TabPage3.Controls(dd & ii).Text
            Gir_Ste_zaf(ii) = TabPage3.Controls(ps & ii).Text
            Gir_Ste_zaw(ii) = TabPage3.Controls(Up_n & ii).Text
        Next ii
        bb = "jt"      'ジョイント
        dd = "sg"      '断面係数変換係数
        ' Joint (jt) and coefficient (sg) entries exist only for indices 0 and 1.
        For ii = 0 To 1
            Gir_Ste_jnt(ii) = TabPage3.Controls(bb & ii).Text
            Gir_Ste_sig(ii) = TabPage3.Controls(dd & ii).Text
        Next ii
        Gir_Ste_cov = Trim(cov.Text)      'かぶり厚
        Gir_Ste_sin = Trim(sin.Text)      'シアコネクタ間隔

        Gir_Cig_Stc = stc.Text      'スタッド本数
        Gir_Cig_Sai = sai.Text      '最小間隔スタッド
        Gir_Cig_Dew = dew.Text      '最小間隔幅

        Gir_Gl = Combo_GL.Text      'GLの指定
        Gir_Toko = Combo_TOKO.Text      'トルクコントロールボルト

        Gir_Std_kom = std_kom.Text     '部材コメント
        Gir_std_h = std_h.Text     '部材Ｈ
        Gir_std_ret = std_ret.Text     '取りあい部材リスト
        Gir_std_pic = std_pic.Text    '部材形状文字列

        ' Gir_Ele_Put receives only the symbol; everything else is in the Gir_* fields set above,
        ' so those assignments have to come first. Connection_Data runs after the store.
        Gir_Ele_Put(Gir_Bfu)
        Call Connection_Data()

    End Sub

    ''' <summary>
    ''' Blanks every input control on the form and repaints Pict1; the symbol box bfu is cleared
    ''' only when Flg is 1.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg)
        Dim bb As String
        Dim Hh As String
        Dim ps As String      '複筋部材
        Dim Up_n As String
        Dim Dn_n As String
        Dim Stp_n As String
        Dim Stp_k As String
        Dim d_stp As String   '太径筋サイズT
        Dim stp_p As String   'シャープP
        Dim stp_z As String   'シャープ部材
        Dim Har_n As String
        Dim Hab_n As String
        Dim ii As Integer
        Pict1.Refresh()
        ' List_no_Up and Set_Ele_Text pass 0, so the symbol survives while the rest of the form is
        ' reset.
        If Flg = 1 Then bfu.Text = ""
        Copy_fu.Text = ""
        sou.Text = ""          '階
        fug.Text = ""          '構造形式
        Combo_G_b.Text = ""         'g
        Combo_Koz.Text = ""       '主筋材質
        Combo_Kis.Text = ""       '基礎梁
        Combo_rc_syu.Text = ""        'RC断面位置

        ''トップバー
        hnc_l.Text = ""
        hnc_r.Text = ""

        ''バーサイズ
        bar_k.Text = ""          '複筋間隔
        ' d_bar, d_har, d_hab and d_stp0 to 2 are cleared here, but Put_data never reads them and
        ' Set_Ele_Text never writes them. After an element loads they are always blank.
        d_bar.Text = ""
        Combo_bar_z.Text = ""         '幅固定/本数固定
        Combo_bar_j.Text = ""         '定着長さ用ジョイント
        Combo_bar_t.Text = ""         '定着位置
        bar_tei_i_up.Text = ""        '上端定着位置i
        bar_tei_i_dn.Text = ""        '下端定着位置i
        bar_tei_j_up.Text = ""        '上端定着位置j
        bar_tei_j_dn.Text = ""        '下端定着位置j
        bar_cut_i_up.Text = ""        '上端切断位置i
        bar_cut_i_dn.Text = ""        '下端切断位置i
        bar_cut_j_up.Text = ""        '上端切断位置j
        bar_cut_j_dn.Text = ""        '下端切断位置j
        yol_i_up.Text = ""        '上端先行筋本数i
        yol_c_up.Text = ""        '上端先行筋本数c
        yol_j_up.Text = ""        '上端先行筋本数j
        yol_i_dn.Text = ""        '下端先行筋本数i
        yol_c_dn.Text = ""        '下端先行筋本数c
        yol_j_dn.Text = ""        '下端先行筋本数j

        bb = "bb"
        Hh = "dd"
        ps = "ps"      '複筋部材
        Up_n = "up_n"
        Dn_n = "dn_n"
        Stp_n = "stp_n"
        Stp_k = "stp_k"
        d_stp = "d_stp"   '太径筋サイズT
        stp_p = "stp_p"   'シャープP
        stp_z = "Combo_stp_z"   'シャープ部材
        Har_n = "har_n"
        Hab_n = "hab_n"
        ' Uses the same name lookup as Put_data, so it carries the same rule: each control must be
        ' a direct child of the named tab page. The d_stp and Combo_stp_z controls are on
        ' TabPage2.
        For ii = 0 To 2
            '複筋
            TabPage1.Controls(ps & ii).Text = ""
            TabPage1.Controls(bb & ii).Text = ""
            TabPage1.Controls(Hh & ii).Text = ""
            TabPage1.Controls(Up_n & ii).Text = ""
            TabPage1.Controls(Dn_n & ii).Text = ""
            TabPage1.Controls(Stp_n & ii).Text = ""
            TabPage1.Controls(Stp_k & ii).Text = ""
            TabPage1.Controls(stp_p & ii).Text = ""
            TabPage1.Controls(Har_n & ii).Text = ""
            TabPage1.Controls(Hab_n & ii).Text = ""
            TabPage2.Controls(d_stp & ii).Text = ""
            TabPage2.Controls(stp_z & ii).Text = ""
        Next ii

        'ハンチ部
        Combo_stp_t.Text = ""    'シャープ設計タイプ
        Combo_stp_j.Text = ""    '結合筋種別
        stp_jnt_l.Text = ""     '結合筋長さ
        har_k.Text = ""      'ハンチ間隔
        d_har.Text = ""
        har_t.Text = ""      'ハンチ梁成
        Combo_har_z.Text = ""     'ハンチ形状
        Combo_har_j.Text = ""     'ハンチ設定用ジョイント
        har_jnt_l.Text = ""    'ハンチ設定用ジョイント長
        hab_k.Text = ""      '落し込み幅
        d_hab.Text = ""
        Combo_hab_z.Text = ""     '落し込み形状

        hjk.Text = ""      '補助筋間隔
        Combo_hoj_z.Text = ""     '補助筋結合筋種類
        hjn.Text = ""      '補助筋間隔
        hjl.Text = ""
        hj_jnt_l.Text = ""
        hj_teL.Text = ""
        hj_teR.Text = ""

        stc.Text = ""    'スタッド本数
        sai.Text = ""      '最小間隔スタッド
        dew.Text = ""      '最小間隔幅
        Combo_GL.Text = ""      'GLの指定
        Combo_TOKO.Text = ""      'トルクコントロールボルト

        Zcon.Text = ""      '曲げ応力終局の剪断
        Zwak.Text = ""      '曲げ応力弱軸の剪断

        Combo_Ste_syu.Text = ""    'SRC断面位置
        '2.鉄骨断面情報
        ss0.Text = ""
        ss1.Text = ""
        ss2.Text = ""
        bz0.Text = ""
        bz1.Text = ""
        bz2.Text = ""
        zf0.Text = ""
        zf1.Text = ""
        zf2.Text = ""
        zw0.Text = ""
        zw1.Text = ""
        zw2.Text = ""
        jt0.Text = ""
        jt1.Text = ""
        sg0.Text = ""
        sg1.Text = ""

        cov.Text = ""      'かぶり厚
        sin.Text = ""      'シアコネクタ間隔

        std_kom.Text = ""      '部材のコメント
        std_h.Text = ""        '部材の a/H
        std_ret.Text = ""      '取り合い部材
        std_pic.Text = ""      '部材の形状を表す記号
    End Sub
    ''' <summary>
    ''' Fills the form from the Gir_* fields and redraws the element; the caller sets bfu and loads
    ''' the fields first.
    ''' </summary>
    Private Sub Set_Ele_Text()

        Dim ii As Integer
        Dim bb As String
        Dim dd As String
        Dim ps As String
        Dim Up_n As String
        Dim Dn_n As String
        Dim Stp_n As String
        Dim Stp_k As String
        Dim stp_p As String

        ' Clearing first ensures that controls not loaded below, such as Copy_fu and the d_*
        ' boxes, show nothing left over from the previous element.
        Call Clr_Text(0)
        sou.Text = Gir_Sou     '階
        fug.Text = Gir_Fug     '構造形式
        Combo_G_b.Text = Gir_G_b    'g
        Combo_Koz.Text = Gir_Koz  '主筋材質
        Combo_Kis.Text = Gir_Kis  '基礎梁
        Combo_rc_syu.Text = Gir_Rc_Pos   'RC断面位置

        ''トップバー
        hnc_l.Text = Gir_Rc_Hl(0)
        hnc_r.Text = Gir_Rc_Hl(1)

        ''バーサイズ
        bar_k.Text = Gir_Bar_k      '複筋間隔
        Combo_bar_z.Text = Gir_Bar_z    '幅固定/本数固定
        Combo_bar_j.Text = Gir_Bar_jnt    '定着長さ用ジョイント
        Combo_bar_t.Text = Gir_Bar_tei    '定着位置
        bar_tei_i_up.Text = Gir_Bar_tei_i_up   '上端定着位置i
        bar_tei_i_dn.Text = Gir_Bar_tei_i_dn   '下端定着位置i
        bar_tei_j_up.Text = Gir_Bar_tei_j_up   '上端定着位置j
        bar_tei_j_dn.Text = Gir_Bar_tei_j_dn   '下端定着位置j
        bar_cut_i_up.Text = Gir_Bar_cut_i_up   '上端切断位置i
        bar_cut_i_dn.Text = Gir_Bar_cut_i_dn   '下端切断位置i
        bar_cut_j_up.Text = Gir_Bar_cut_j_up   '上端切断位置j
        bar_cut_j_dn.Text = Gir_Bar_cut_j_dn   '下端切断位置j
        yol_i_up.Text = Gir_Bar_yol_i_up      '先行筋本数上端i
        yol_c_up.Text = Gir_Bar_yol_c_up      '先行筋本数上端c
        yol_j_up.Text = Gir_Bar_yol_j_up      '先行筋本数上端j
        yol_i_dn.Text = Gir_Bar_yol_i_dn      '先行筋本数下端i
        yol_c_dn.Text = Gir_Bar_yol_c_dn      '先行筋本数下端c
        yol_j_dn.Text = Gir_Bar_yol_j_dn      '先行筋本数下端j

        bb = "bb"
        dd = "dd"
        ps = "ps"      '複筋部材
        Up_n = "up_n"
        Dn_n = "dn_n"
        Stp_n = "stp_n"
        Stp_k = "stp_k"
        stp_p = "stp_p"    'シャープP
        Dim stp_z As String = "Combo_stp_z"   'シャープ部材
        Dim Har_n As String = "har_n"
        Dim Hab_n As String = "hab_n"
        ' Mirrors the Put_data loop control for control, so a value read there is written back
        ' here into the same named control.
        For ii = 0 To 2
            '複筋
            TabPage1.Controls(ps & ii).Text = Gir_Rc_Ps(ii)
            TabPage1.Controls(bb & ii).Text = Gir_Rc_Bb(ii)
            TabPage1.Controls(dd & ii).Text = Gir_Rc_Dd(ii)
            TabPage1.Controls(Up_n & ii).Text = Gir_Bar_up_n(ii)
            TabPage1.Controls(Dn_n & ii).Text = Gir_Bar_dn_n(ii)
            TabPage1.Controls(Stp_n & ii).Text = Gir_Stp_n(ii)
            TabPage1.Controls(Stp_k & ii).Text = Gir_Stp_k(ii)
            TabPage1.Controls(stp_p & ii).Text = Gir_Stp_p(ii)
            TabPage1.Controls(Har_n & ii).Text = Gir_Har_n(ii)
            TabPage1.Controls(Hab_n & ii).Text = Gir_Hab_n(ii)
            TabPage2.Controls(stp_z & ii).Text = Gir_Stp_z(ii)
        Next ii

        Combo_stp_t.Text = Gir_Stp_typ   'シャープ設計タイプ
        Combo_stp_j.Text = Gir_Stp_jnt   '結合筋種別
        stp_jnt_l.Text = Gir_Stp_jntl    '結合筋長さ
        har_k.Text = Gir_Har_k     'ハンチ間隔
        har_t.Text = Gir_Har_t     'ハンチ梁成
        Combo_har_z.Text = Gir_Har_z    'ハンチ形状
        Combo_har_j.Text = Gir_Har_jnt    'ハンチ設定用ジョイント
        har_jnt_l.Text = Gir_Har_jntl   'ハンチ設定用ジョイント長
        hab_k.Text = Gir_Hab_k     '落し込み幅
        Combo_hab_z.Text = Gir_Hab_z    '落し込み形状
        hjk.Text = Gir_Hoj_k     '補助筋間隔
        Combo_hoj_z.Text = Gir_Hoj_z    '補助筋結合筋種類
        hjn.Text = Gir_Hoj_n     '補助筋間隔
        hjl.Text = Gir_Hoj_l    '補助筋結合筋長さ
        hj_jnt_l.Text = Gir_Hoj_jntl    '補助筋ジョイント長
        hj_teL.Text = Gir_Hoj_teL    '補助筋定着位置
        hj_teR.Text = Gir_Hoj_teR    '補助筋定着位置

        stc.Text = Gir_Cig_Stc    'スタッド本数
        sai.Text = Gir_Cig_Sai    '最小間隔スタッド
        dew.Text = Gir_Cig_Dew    '最小間隔幅
        Zcon.Text = Gir_Zcon   '曲げ応力終局の剪断
        Zwak.Text = Gir_Zwak   '曲げ応力弱軸の剪断
        Combo_GL.Text = Gir_Gl      'GLの指定
        Combo_TOKO.Text = Gir_Toko      'トルクコントロールボルト
        Combo_Ste_syu.Text = Gir_Ste_Pos      'SRC断面位置
        ss0.Text = Gir_Ste_Ps(0)
        ss1.Text = Gir_Ste_Ps(1)
        ss2.Text = Gir_Ste_Ps(2)
        bz0.Text = Gir_Ste_koz(0)
        bz1.Text = Gir_Ste_koz(1)
        bz2.Text = Gir_Ste_koz(2)
        zf0.Text = Gir_Ste_zaf(0)
        zf1.Text = Gir_Ste_zaf(1)
        zf2.Text = Gir_Ste_zaf(2)
        zw0.Text = Gir_Ste_zaw(0)
        zw1.Text = Gir_Ste_zaw(1)
        zw2.Text = Gir_Ste_zaw(2)
        jt0.Text = Gir_Ste_jnt(0)
        jt1.Text = Gir_Ste_jnt(1)
        sg0.Text = Gir_Ste_sig(0)
        sg1.Text = Gir_Ste_sig(1)

        cov.Text = Gir_Ste_cov    'かぶり厚
        sin.Text = Gir_Ste_sin    'シアコネクタ間隔
        std_kom.Text = Gir_Std_kom    '部材のコメント
        std_h.Text = Gir_std_h        '部材の a/H
        std_ret.Text = Gir_std_ret    '取り合い部材
        std_pic.Text = Gir_std_pic    '部材の形状を表す記号
        ' Drawing comes last, after every control holds the loaded element.
        Call Draw_Pict1_Gir_Ele()

    End Sub

    ''' <summary>
    ''' Handles a click on the symbol list by saving the shown element and then loading the selected
    ''' one.
    ''' </summary>
    Private Sub List_no_Click(sender As Object, e As EventArgs) Handles List_no.Click
        '部材の選択
        Dim ret As Boolean

        ' At this point bfu still holds the previous symbol, so the edits on screen are stored
        ' under that element before the fields are overwritten.
        If Len(Trim(bfu.Text)) > 0 Then Call Put_data(0)
        ' With no row selected, the save above has still happened but the form keeps its contents.
        If List_no.SelectedIndex < 0 Then Exit Sub
        ' The symbol is taken from the same first 10 characters that List_no_Up writes and matches
        ' as the row key.
        bfu.Text = Trim(VB.Left(List_no.Items(List_no.SelectedIndex), 10))
        ' The element is fetched by symbol alone, with the two other string arguments empty; ret
        ' is not examined here before the form is filled.
        Gir_Ele_Get(bfu.Text, "", "", ret)
        Call Set_Ele_Text()
        Call Draw_Pict1_Gir_Ele()
    End Sub
End Class
