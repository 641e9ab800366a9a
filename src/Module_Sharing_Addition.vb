' Holds the module-wide tables that the estimating screens share, fills them from data files under
' Data_Dir, and evaluates the calculation lines users type. The list loaders reset their arrays to
' one empty slot, read the file once to count matching rows, reallocate, rewind with Seek and read
' again to fill, so the upper bound is usually the row count minus one. Masters that are missing
' or empty under Data_Dir are first copied from Master_Dir, and some loaders fall back to built-in
' lists. The calculation routines split a line into tokens in Youso, replace variables and member
' codes with numbers, resolve parentheses and @ counts, then pass the text to Calculation_Line.
' Some routines need others to run first: Get_Con_zai_Z needs Get_rc_vol_Z, Get_Genkyou_Gl_Lvl and
' Get_Zettai_Lvl need the level tables, and Get_Wal_Lst_Count needs Get_Wpl_Lst_Count.
Option Explicit On
Imports System.Text
''' <summary>
''' Every member is Public and module-level, so any form can read or overwrite these tables at any
''' time. A loader's ReDim replaces the whole array and drops what was there before, so a screen
''' holding an index from an earlier load must not reuse it after a reload.
''' </summary>
Module Module_Sharing_Addition

#Region "追加定義変数"

    '■追加登録項目の変数定義  (2018.09.04)
    Public Add_kbn_n As Integer                         'ｶﾞｲﾄﾞ Count
    Public Add_kbn_nam() As String                      'ｶﾞｲﾄﾞ名称
    Public tek_Data_nam() As String                     '適用データー名
    Public Tat_Data_nam As String                       '立体ﾃﾞｰﾀｰ名
    Public Rckobetu_n As Integer
    Public Rckobetu_nam() As String
    Public Rckobetu_Data_nam() As String                '適用データー名 
    Public Rcichiren_n As Integer
    Public Rcichiren_nam() As String
    Public Rcichiren_Data_nam() As String                '適用データー名 
    Public Skobetu_n As Integer
    Public Skobetu_nam() As String
    Public Skobetu_Data_nam() As String                '適用データー名 
    Public Sichiren_n As Integer
    Public Sichiren_nam() As String
    Public Sichiren_Data_nam() As String                '適用データー名 
    '■追加登録項目の変数定義  (2018.09.04)


    Public Add_Manual_StartingArgument As Short         '自己起動関数 (-1:追加登録画面立ち上げ)
    Public Add_Koumoku_Function As String               '台帳ｶｽﾀﾑ入力項目定義

    ''' <summary>
    ''' mas_Koj_kbn_n is the upper bound shared by the ten parallel mas_Koj_kbn_* arrays below.
    ''' Index j in each array holds one column of the same row of mas_Koj_kbn.dat, so all ten arrays
    ''' must always be resized together.
    ''' </summary>
    Public mas_Koj_kbn_n As Integer                     '工事区分名称
    Public mas_Koj_kbn_nam() As String
    Public mas_Koj_kbn_ken() As String
    Public mas_Koj_kbn_nob() As String
    Public mas_Koj_kbn_meisyou() As String  '工事名称
    Public mas_Koj_kbn_basyo() As String  '工事場所
    Public mas_Koj_kbn_youto() As String  '用途
    Public mas_Koj_kbn_kouzou() As String  '構造
    Public mas_Koj_kbn_xspan() As String  'Xｽﾊﾟﾝ数
    Public mas_Koj_kbn_yspan() As String  'Yｽﾊﾟﾝ数
    Public mas_Koj_kbn_zspan() As String  'ｽﾊﾟﾝ数
    ''' <summary>
    ''' Upper bound of the three parallel mas_Koj_syu_* arrays. Get_Koj_Syu_master fills them from
    ''' the first three columns of the rows whose first column is not blank.
    ''' </summary>
    Public mas_Koj_syu_n As Integer
    Public mas_Koj_syu_nam() As String                  '工事種別名称
    Public mas_Koj_syu_kbn() As String                  '工事種別区分
    Public mas_Koj_syu_kig() As String                  '工種帳票出力器機
    Public mas_Bui_n As Integer                         '躯体部位
    ''' <summary>
    ''' Largest number of rows found for any one of the five 第n部位 groups in Get_Bui_nam_master. It
    ''' is used as the second upper bound of mas_Bui_nam, so the biggest group also leaves one spare
    ''' empty slot at its end.
    ''' </summary>
    Public mas_Bui_nam_count As Integer                 '躯体部位最大数
    Public mas_Bui_bui() As String                      '躯体部位名称 部位名称
    ''' <summary>
    ''' Indexed (group, entry), with group 0 for 第１部位 through group 4 for 第５部位. mas_Bui_bui(group)
    ''' holds that group's heading from column 2, and when rows disagree the last row read wins.
    ''' </summary>
    Public mas_Bui_nam(,) As String                     '躯体部位名称 (1) ＲＣ躯体部位
    ''' <summary>
    ''' mas_rcBui_n is the last row index of mas_rcBui_nam(row, column). When the file is read,
    ''' columns 0 to 2 come from file columns 1 to 3 of the ＲＣ rows. The same layout applies to the
    ''' steel pair below.
    ''' </summary>
    Public mas_rcBui_n As Integer                       '躯体部位名称・RC 躯体部位
    Public mas_rcBui_nam(,) As String                       '躯体部位名称・RC 部位名称
    Public mas_sBui_n As Integer                        '躯体部位名称・鉄骨 躯体部位
    Public mas_sBui_nam(,) As String                        '躯体部位名称・鉄骨 部位名称
    ''' <summary>
    ''' Last row index of mas_Tan_nam(row, 0..8), which holds nine columns per unit row.
    ''' Get_Tani_master counts from -1, so after counting, -1 means the file had no usable row.
    ''' </summary>
    Public mas_Tan_n As Integer                         '単位
    Public mas_Tan_nam(,) As String                        '単位
    Public mas_Barzai_n As Integer
    Public mas_Barzai_nam() As String                   '鉄筋材種名

    ''' <summary>
    ''' Last index of the parallel arrays mas_koz_file and mas_koz_name, set in Set_SKutai_master.
    ''' Entry i pairs a steel shape file with its display name. Index 16 is the その他 file that
    ''' standard rows are appended to.
    ''' </summary>
    Public mas_koz_n As Short
    Public mas_koz_file() As String, mas_koz_name() As String

    Public DaihenGrid_Col_n As Short
    Public DaihenGrid_Select_n As Integer
    Public DaihenGrid_Select_y(,) As String
    Public HiroiGrid_Select_n As Integer
    Public HiroiGrid_Select_y(,) As String
    Public HiroiGrid_Col_n As Short
    Public DataGridview1_Copy_No As String
    Public RckutaiGrid_Select_n As Integer
    Public RckutaiGrid_Select_y(,) As String
    Public RckutaiGrid_Col_n As Short
    Public SougouGrid_Select_n As Integer
    Public SougouGrid_Select_y(,) As String
    Public SougouGrid_Col_n As Short

    ''' <summary>
    ''' Last index of rc_vol_Z_nam and rc_vol_Z_men. These list every level name in file order,
    ''' including the extra column-1 name a row may carry. rc_vol_Z_n indexes rc_vol_Z_snm and
    ''' rc_vol_Z_spn, with one entry per row that has a column-0 name. The declared single slot lets
    ''' the array be read before Get_rc_vol_Z has run.
    ''' </summary>
    Public rc_vol_Z_nam_n As Integer
    Public rc_vol_Z_nam(0) As String
    Public rc_vol_Z_n As Integer
    Public rc_vol_Z_spn() As Double
    Public rc_vol_Z_snm() As String
    Public rc_vol_Z_men() As String
    ''' <summary>
    ''' rc_sGl_nam names the level the design GL is referred to. rc_sGl_lvl and rc_gGl_lvl are the
    ''' design and existing GL values read from rc_vol_gl.dat, and Genkyou_Gl_lvl is derived from
    ''' all three by Get_Genkyou_Gl_Lvl.
    ''' </summary>
    Public rc_sGl_nam As String
    Public rc_sGl_lvl As Double
    Public rc_gGl_lvl As Double
    Public Genkyou_Gl_lvl As Double
    Public rc_vol_X_n As Integer
    Public rc_vol_X_nam() As String
    Public rc_vol_X_spn() As Double
    Public rc_vol_Y_n As Integer
    Public rc_vol_Y_nam() As String
    Public rc_vol_Y_spn() As Double
    ''' <summary>
    ''' Get_rc_vol_XY sets all four of these bounds to 10000.0 and does not change them afterwards.
    ''' Span_sum_x, Span_sum_y and Span_sum_z hold the sums of the span column of their files.
    ''' </summary>
    Public min_Ryo_x As Double
    Public max_Ryo_x As Double
    Public min_Ryo_y As Double
    Public max_Ryo_y As Double
    Public Span_sum_z As Double
    Public Span_sum_x As Double
    Public Span_sum_y As Double
    ''' <summary>
    ''' Per-span arrays sized to rc_vol_X_n or rc_vol_Y_n. Get_rc_vol_XY sets the Frm values of
    ''' every span it reads to 100.0. The Ryo values are only reallocated there, so they hold zeros.
    ''' </summary>
    Public Ryo_max_x() As Double
    Public Ryo_min_x() As Double
    Public Frm_max_x() As Double
    Public Frm_min_x() As Double
    Public Ryo_max_y() As Double
    Public Ryo_min_y() As Double
    Public Frm_max_y() As Double
    Public Frm_min_y() As Double

    ''' <summary>
    ''' Last record index of the parallel Fnd_* arrays. Get_Fnd_Lst_Count creates one record for
    ''' each 部材符号 line of the foundation list file.
    ''' </summary>
    Public Fnd_n As Integer
    Public Fnd_fu() As String
    Public Fnd_bb() As String
    Public Fnd_dd() As String
    Public Fnd_dh() As String
    Public Fnd_df() As String
    Public Fnd_bh() As String
    Public Col_n As Integer
    Public Col_fu() As String
    Public Col_bb() As String
    Public Col_dd() As String
    Public Col_ste_x() As String
    Public Col_ste_y() As String
    ''' <summary>
    ''' Last record index shared by the seven Gir_* arrays, with one record per 部材符号 line of the
    ''' girder list. Get_Gir_Lst_Count fills the other fields from the keyword lines that follow
    ''' each symbol line.
    ''' </summary>
    Public Gir_n As Integer
    Public Gir_fu(0) As String
    Public Gir_bb() As String
    Public Gir_dd() As String
    Public Gir_sy() As String
    Public Gir_kz() As String
    Public Gir_fg() As String
    Public Gir_ste() As String
    Public Gmas_n As Integer
    Public Gmas_fu(0) As String
    Public Gmas_bb() As String
    Public Gmas_dd() As String
    Public Gmas_ll() As String
    Public Gmas_ps() As String
    Public Flo_n As Integer
    Public Flo_fu() As String
    Public Flo_kz() As String
    Public Slb_n As Integer
    Public Slb_fu(0) As String
    Public Slb_at() As String
    Public Cig_n As Integer
    Public Cig_fu() As String
    Public Cig_nm() As String
    ''' <summary>
    ''' Last index of Wpl_fu and Wpl_at. Get_Wal_Lst_Count searches Wpl_fu from 0 to Wpl_n to find
    ''' the thickness of each wall's plate.
    ''' </summary>
    Public Wpl_n As Integer
    ' One blank entry, as for Gir_fu: under Mono a screen enters its 壁 grid before Load reads the list.
    Public Wpl_fu(0) As String
    Public Wpl_at() As String
    ''' <summary>
    ''' Last record index of Wal_fu, Wal_Wfu and Wal_Wat. Wal_Wat is not read from the wall file; it
    ''' is copied from Wpl_at by matching the plate symbol.
    ''' </summary>
    Public Wal_n As Integer
    Public Wal_fu() As String
    Public Wal_Wfu() As String
    Public Wal_Wat() As String

    ''' <summary>
    ''' rc_stc_Z_zai holds the whole raw 捨ｺﾝｸﾘｰﾄ line of Concrete_pos.dat. rc_con_Z_zai(i) holds the
    ''' raw line whose first column equals rc_vol_Z_nam(i). The lines are kept unsplit, so any
    ''' reader must split them again.
    ''' </summary>
    Public rc_stc_Z_zai As String
    Public rc_con_Z_zai() As String

    '鉄筋
    Public steelBar_za_gn As Integer                                'SD20以上 個数-1
    Public steelBar_za_rn As Integer                                'SD20以上 項目個数
    ''' <summary>
    ''' Indexed (column, row). SteelBar_teicyaku loops over rows 0 to steelBar_za_gn, matches column
    ''' 4 against the nominal bar size and takes the grade name from column 3.
    ''' </summary>
    Public steelBar_za_kyo(,) As String                             'SD20以上 項目
    Public steelBar_te_gn As Integer                                '定着長 個数-1
    Public steelBar_te_rn As Integer                                '定着長 項目個数
    ''' <summary>
    ''' Indexed (column, row). Columns 0 and 1 bound a row's concrete strength range. Columns 2 to
    ''' 21 hold the L1, L2, L2h, La and Lb multiples in blocks of five for SD295A/SD295, SD345,
    ''' SD390 and SD490. Column 22 is L3 for beams and stairs, 23 is L3h, 24 is the floor L3
    ''' multiple, and 25 is the floor length that multiple is compared with.
    ''' </summary>
    Public steelBar_te(,) As String                                 '定着長
    Public steelBar_fu_gn As Integer
    Public steelBar_fu_rn As Integer
    Public steelBar_fu(,) As String

    '鉄骨製品
    Public Steel_kat_zai As String
    Public Steel_box_zai As String
    Public Steel_pip_zai As String
    Public Steel_kei_zai As String
    Public Steel_pl_zai As String
    Public Steel_htb_zai As String
    Public Steel_ank_zai As String
    Public Bolt_jis_M12 As String
    Public Bolt_jis_M16 As String
    Public Bolt_jis_M20 As String
    Public Bolt_jis_M22 As String
    Public Bolt_jis_M24 As String
    Public Bolt_s10t_M12 As String
    Public Bolt_s10t_M16 As String
    Public Bolt_s10t_M20 As String
    Public Bolt_s10t_M22 As String
    Public Bolt_s10t_M24 As String
    Public Bolt_M12 As String
    Public Bolt_M16 As String
    Public Bolt_M20 As String
    Public Bolt_M22 As String
    Public Bolt_M24 As String
    Public Bolt_def_mekki As String
    Public Gpl_def_clr As String
    Public Gpl_def_you As String
    Public Gpl_ret_e_M12 As String
    Public Gpl_ret_e_M16 As String
    Public Gpl_ret_e_M20 As String
    Public Gpl_ret_e_M22 As String
    Public Gpl_ret_e_M24 As String
    Public Gpl_ret_p_M12 As String
    Public Gpl_ret_p_M16 As String
    Public Gpl_ret_p_M20 As String
    Public Gpl_ret_p_M22 As String
    Public Gpl_ret_p_M24 As String
    Public Gpl_dan_e_M12 As String
    Public Gpl_dan_e_M16 As String
    Public Gpl_dan_e_M20 As String
    Public Gpl_dan_e_M22 As String
    Public Gpl_dan_e_M24 As String
    Public Gpl_dan_p_M12 As String
    Public Gpl_dan_p_M16 As String
    Public Gpl_dan_p_M20 As String
    Public Gpl_dan_p_M22 As String
    Public Gpl_dan_p_M24 As String
    ''' <summary>
    ''' Last index of Yousetu_Kig_nam. Set_SKutai_master fixes it at 17, which gives eighteen weld
    ''' symbols.
    ''' </summary>
    Public Yousetu_Kig_n As Integer
    Public Yousetu_Kig_nam() As String
    Public Steel_Zai_n As Integer
    Public Steel_Zai_nam() As String
    Public Steel_Zai_syu() As String

    ''' <summary>
    ''' Last index of Standard_kouhan_atu, the plate thicknesses parsed from the 標準鋼板 rows of
    ''' mas_koz_PL.dat. It stays 0, with a single entry of 0, when the file has no such row.
    ''' </summary>
    Public Standard_kouhan_n As Integer
    Public Standard_kouhan_atu() As Double
    ''' <summary>
    ''' Calculation_Line3 scans indices 0 to mat_Hen_n - 1. A token equal to mat_Hen_nam(i) is
    ''' replaced by mat_Hen_kek(i), and mat_Hen_tan(i) can supply the unit.
    ''' </summary>
    Public mat_Hen_n As Integer
    Public mat_Hen_nam() As String
    Public mat_Hen_kek() As String
    Public mat_Hen_tan() As String

    ''' <summary>
    ''' In Calculation_Line2, Habagi_H is subtracted from a member's H0 for the .HH code, and H0 is
    ''' subtracted from Tenjyo_H for the .TH code.
    ''' </summary>
    Public Habagi_H As Double
    Public Tenjyo_H As Double
    Public pit_x As Double
    Public pit_y As Double
    Public pit_z As Double

    ''' <summary>
    ''' Shared token buffer. Youso_Bunkai2 fills Youso(0..y_n), and the calculation routines read
    ''' and rewrite it in place. A routine that calls another calculation routine while still using
    ''' the tokens would lose them.
    ''' </summary>
    Public Youso() As String
    Public y_n As Integer
    Public steelBar_fkl() As String = New String(1) {}              'ｶﾝﾏ区切り
    ''' <summary>
    ''' Module fields are initialized in declaration order, so the two arrays below get dai_Hen_n +
    ''' 1 = 501 slots. Calculation_Line2 and Calculation_Line_Rckutai scan only indices 0 to
    ''' dai_Hen_n - 1, so a name stored at index 500 is never substituted.
    ''' </summary>
    Public dai_Hen_n As Integer = 500                               '代入変数最大数
    Public dai_Hen_kek(dai_Hen_n) As Double
    Public dai_Hen_nam(dai_Hen_n) As String

#End Region

#Region "積算用マスター読込"

    ''' <summary>
    ''' Loads mas_Koj_kbn.dat from Data_Dir only; it is not copied from Master_Dir, and a missing or
    ''' empty file leaves every array with one empty slot. A row counts when any of its first three
    ''' columns is filled. When every counted row has a name in column 0, slot 0 is reserved for a
    ''' blank choice: three such rows give upper bound 3, with the blank at 0 and the rows at 1 to
    ''' 3. If any counted row lacks a name, no blank slot is added and the bound is 2.
    ''' </summary>
    Public Sub Get_Koj_Kbn_master()
        Dim f_path As String

        f_path = Data_Dir & "\mas_Koj_Kbn.dat"  '変更データーマスター

        mas_Koj_kbn_n = 0
        ReDim mas_Koj_kbn_nam(mas_Koj_kbn_n)
        ReDim mas_Koj_kbn_ken(mas_Koj_kbn_n)
        ReDim mas_Koj_kbn_nob(mas_Koj_kbn_n)
        ReDim mas_Koj_kbn_meisyou(mas_Koj_kbn_n)
        ReDim mas_Koj_kbn_basyo(mas_Koj_kbn_n)
        ReDim mas_Koj_kbn_youto(mas_Koj_kbn_n)
        ReDim mas_Koj_kbn_kouzou(mas_Koj_kbn_n)
        ReDim mas_Koj_kbn_xspan(mas_Koj_kbn_n)
        ReDim mas_Koj_kbn_yspan(mas_Koj_kbn_n)
        ReDim mas_Koj_kbn_zspan(mas_Koj_kbn_n)

        ' Dir returns an empty string when no file matches, so a zero length means the master does
        ' not exist.
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub    'マスター無し
        If FileLen(f_path) <= 0 Then Exit Sub               'マスターサイズ 0 

        ' File number 201 is fixed and reused by most loaders in this module, so each loader must
        ' close it before another one opens it.
        FileOpen(201, f_path, OpenMode.Input)

        Dim AllArgc As Short = 15
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String = ""
        Dim j As Short
        Dim Empty_Flag As Boolean = False

        ' The first pass only counts rows; the arrays are sized after it, so the second pass never
        ' has to grow them.
        While Not EOF(201)
            line = LineInput(201)

            ReDim ipAllArgv(AllArgc)
            Line_Analysis_IO(line, ipAllArgv, AllArgc)

            If Len(Trim(ipAllArgv(0))) > 0 Or Len(Trim(ipAllArgv(1))) > 0 Or Len(Trim(ipAllArgv(2))) > 0 Then
                mas_Koj_kbn_n = mas_Koj_kbn_n + 1       '総レコード数

                If Len(Trim(ipAllArgv(0))) <= 0 Then
                    Empty_Flag = True
                End If
            End If
        End While

        ' The count becomes an upper bound by subtracting one. When no unnamed row was seen, one
        ' is added back to make room for the leading blank slot.
        If mas_Koj_kbn_n > 0 Then
            mas_Koj_kbn_n = mas_Koj_kbn_n - 1

            If Empty_Flag = False Then
                mas_Koj_kbn_n = mas_Koj_kbn_n + 1
            End If

            ReDim mas_Koj_kbn_nam(mas_Koj_kbn_n)            '総レコード数(ﾌﾞﾗﾝｸ含む), 0スタートにつき-1 
            ReDim mas_Koj_kbn_ken(mas_Koj_kbn_n)
            ReDim mas_Koj_kbn_nob(mas_Koj_kbn_n)
            ReDim mas_Koj_kbn_meisyou(mas_Koj_kbn_n)
            ReDim mas_Koj_kbn_basyo(mas_Koj_kbn_n)
            ReDim mas_Koj_kbn_youto(mas_Koj_kbn_n)
            ReDim mas_Koj_kbn_kouzou(mas_Koj_kbn_n)
            ReDim mas_Koj_kbn_xspan(mas_Koj_kbn_n)
            ReDim mas_Koj_kbn_yspan(mas_Koj_kbn_n)
            ReDim mas_Koj_kbn_zspan(mas_Koj_kbn_n)
        End If

        ' Seeking to byte position 1 rewinds the input, so the second pass reads the same lines
        ' again. The two-pass loaders below rewind the same way.
        Seek(201, 1)          '先頭から1行目　結果..... 1始まり
        j = 0                       '全体レコード 0始まり

        ' When there is no unnamed row, slot 0 gets a single space as its name and its 工事名称 so it
        ' shows as a blank choice, and j starts filling at 1.
        If Empty_Flag = False Then
            mas_Koj_kbn_nam(j) = " "
            mas_Koj_kbn_meisyou(j) = " "
            j = j + 1
        End If

        While Not EOF(201)
            line = LineInput(201)

            ReDim ipAllArgv(AllArgc)
            Line_Analysis_IO(line, ipAllArgv, AllArgc)

            ' This uses the same test as the counting pass, so the rows filled match the rows
            ' counted and j stays within the upper bound.
            If Len(Trim(ipAllArgv(0))) > 0 Or Len(Trim(ipAllArgv(1))) > 0 Or Len(Trim(ipAllArgv(2))) > 0 Then
                mas_Koj_kbn_nam(j) = ipAllArgv(0)
                mas_Koj_kbn_ken(j) = ipAllArgv(1)
                mas_Koj_kbn_nob(j) = ipAllArgv(2)
                mas_Koj_kbn_meisyou(j) = ipAllArgv(3)
                mas_Koj_kbn_basyo(j) = ipAllArgv(4)
                mas_Koj_kbn_youto(j) = ipAllArgv(5)
                mas_Koj_kbn_kouzou(j) = ipAllArgv(6)
                mas_Koj_kbn_xspan(j) = ipAllArgv(7)
                mas_Koj_kbn_yspan(j) = ipAllArgv(8)
                mas_Koj_kbn_zspan(j) = ipAllArgv(9)
                j = j + 1
            End If
        End While
        FileClose(201)

    End Sub

    ''' <summary>
    ''' Loads the work-type master into mas_Koj_syu_nam, _kbn and _kig from its first three columns.
    ''' The Data_Dir copy is used when it is present and non-empty; otherwise the Master_Dir file is
    ''' first copied into Data_Dir, so later edits go to the Data_Dir file. Rows with a blank first
    ''' column are skipped in both passes. If no row qualifies, each array keeps its single empty
    ''' slot and mas_Koj_syu_n stays 0.
    ''' </summary>
    Public Sub Get_Koj_Syu_master(ByVal ret_String As String)
        Dim f_path As String
        Dim Data_flg As Boolean

        mas_Koj_syu_n = 0
        ReDim mas_Koj_syu_nam(mas_Koj_syu_n)
        ReDim mas_Koj_syu_kbn(mas_Koj_syu_n)
        ReDim mas_Koj_syu_kig(mas_Koj_syu_n)

        f_path = Data_Dir & "\mas_Koj_Syu.dat"  '変更データーマスター

        Data_flg = False
        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then
                Data_flg = True                                 '変更データマスター有り
            End If
        End If

        ret_String = ""
        If Data_flg = False Then
            Dim f_path2 As String
            f_path2 = Master_Dir & "\mas_Koj_Syu.dat"
            If Len(Dir(f_path2, vbNormal)) <= 0 Then            '変更マスター無し
                ret_String = "工種ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"  '変更マスター無し
                Exit Sub
            End If

            If FileLen(f_path2) <= 0 Then
                ret_String = "工種ﾏｽﾀｰのｻｲｽﾞが 0以下です！"    'サイズ 0
                Exit Sub
            End If

            ' FileCopy overwrites any empty Data_Dir file of the same name; the read below then
            ' uses this fresh copy.
            FileCopy(f_path2, f_path)
        End If

        If Len(Dir(f_path, vbNormal)) > 0 Then                  'データー有り
            If FileLen(f_path) > 0 Then                         'データーサイズ 0

                FileOpen(201, f_path, OpenMode.Input)

                Dim AllArgc As Short = 10
                Dim ipAllArgv(AllArgc) As Object
                Dim line As String = ""
                Dim j As Short

                While Not EOF(201)
                    line = LineInput(201)

                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    If Len(Trim(ipAllArgv(0))) > 0 Then
                        mas_Koj_syu_n = mas_Koj_syu_n + 1
                    End If
                End While

                If mas_Koj_syu_n > 0 Then
                    mas_Koj_syu_n = mas_Koj_syu_n - 1           '総レコード数,0スタートにつき-1

                    ReDim mas_Koj_syu_nam(mas_Koj_syu_n)            '総レコード数
                    ReDim mas_Koj_syu_kbn(mas_Koj_syu_n)
                    ReDim mas_Koj_syu_kig(mas_Koj_syu_n)

                    Seek(201, 1)          '先頭から1行目　結果..... 1始まり

                    j = 0                       '全体レコード 0始まり
                    While Not EOF(201)
                        line = LineInput(201)

                        ReDim ipAllArgv(AllArgc)
                        Line_Analysis_IO(line, ipAllArgv, AllArgc)

                        If Len(Trim(ipAllArgv(0))) > 0 Then
                            mas_Koj_syu_nam(j) = ipAllArgv(0)
                            mas_Koj_syu_kbn(j) = ipAllArgv(1)
                            mas_Koj_syu_kig(j) = ipAllArgv(2)
                            j = j + 1
                        End If
                    End While
                End If
                FileClose(201)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads mas_Bui_nam.dat, after the same Data_Dir and Master_Dir copy rule, and keeps only rows
    ''' whose column 0 equals In_no. Column 1 selects one of five groups, 第１部位 to 第５部位, stored at
    ''' first index 0 to 4. Column 2 is the group heading and column 3 one entry. Rows with any
    ''' other group text are ignored. Example: for In_no 2 with two 第１部位 rows and three 第３部位 rows,
    ''' mas_Bui_nam_count is 3 and the entries land at (0,0), (0,1), (2,0), (2,1) and (2,2).
    ''' </summary>
    Public Sub Get_Bui_nam_master(ByVal In_no As Integer, ByVal ret_String As String)
        Dim Data_flg As Boolean
        Dim f_path As String
        Dim f_path2 As String

        f_path = Data_Dir & "\mas_Bui_nam.dat"  '変更データーマスター

        Data_flg = False
        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then
                Data_flg = True                                 '変更データマスター有り
            End If
        End If

        ret_String = ""
        If Data_flg = False Then
            f_path2 = Master_Dir & "\mas_Bui_nam.dat"
            If Len(Dir(f_path2, vbNormal)) <= 0 Then            '変更マスター無し
                ret_String = "部位ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"  '変更マスター無し
                Exit Sub
            End If

            If FileLen(f_path2) <= 0 Then
                ret_String = "部位ﾏｽﾀｰのｻｲｽﾞが 0以下です！"    'サイズ 0
                Exit Sub
            End If

            FileCopy(f_path2, f_path)
        End If

        FileOpen(201, f_path, OpenMode.Input)
        Dim AllArgc As Short = 20
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String = ""

        mas_Bui_nam_count = 0

        Dim count0bui As Integer = 0
        Dim count1bui As Integer = 0
        Dim count2bui As Integer = 0
        Dim count3bui As Integer = 0
        Dim count4bui As Integer = 0

        While Not EOF(201)
            line = LineInput(201)

            ReDim ipAllArgv(AllArgc)
            Line_Analysis_IO(line, ipAllArgv, AllArgc)

            ' Val reads the leading number of the column, so "2 " and "2abc" both match 2, and a
            ' non-numeric column reads as 0.
            If Val(ipAllArgv(0)) = In_no Then

                Select Case CStr(ipAllArgv(1))
                    Case "第１部位"
                        count0bui += 1
                    Case "第２部位"
                        count1bui += 1
                    Case "第３部位"
                        count2bui += 1
                    Case "第４部位"
                        count3bui += 1
                    Case "第５部位"
                        count4bui += 1
                End Select
            End If
        End While

        ' The three Max calls pick the largest of the five group counts.
        mas_Bui_nam_count = Math.Max(mas_Bui_nam_count, Math.Max(count0bui, count1bui))
        mas_Bui_nam_count = Math.Max(mas_Bui_nam_count, Math.Max(count2bui, count3bui))
        mas_Bui_nam_count = Math.Max(mas_Bui_nam_count, count4bui)

        ' The first dimension uses mas_Bui_n. The fill below writes group indices up to 4, so
        ' mas_Bui_n must be at least 4 when this runs.
        ReDim mas_Bui_bui(mas_Bui_n)
        ReDim mas_Bui_nam(mas_Bui_n, mas_Bui_nam_count)

        count0bui = 0
        count1bui = 0
        count2bui = 0
        count3bui = 0
        count4bui = 0

        Seek(201, 1)          '先頭から1行目　結果..... 1始まり

        While Not EOF(201)
            line = LineInput(201)

            ReDim ipAllArgv(AllArgc)
            Line_Analysis_IO(line, ipAllArgv, AllArgc)

            If Val(ipAllArgv(0)) = In_no Then

                Select Case CStr(ipAllArgv(1))
                    Case "第１部位"
                        mas_Bui_bui(0) = ipAllArgv(2)
                        mas_Bui_nam(0, count0bui) = ipAllArgv(3)
                        count0bui += 1
                    Case "第２部位"
                        mas_Bui_bui(1) = ipAllArgv(2)
                        mas_Bui_nam(1, count1bui) = ipAllArgv(3)
                        count1bui += 1
                    Case "第３部位"
                        mas_Bui_bui(2) = ipAllArgv(2)
                        mas_Bui_nam(2, count2bui) = ipAllArgv(3)
                        count2bui += 1
                    Case "第４部位"
                        mas_Bui_bui(3) = ipAllArgv(2)
                        mas_Bui_nam(3, count3bui) = ipAllArgv(3)
                        count3bui += 1
                    Case "第５部位"
                        mas_Bui_bui(4) = ipAllArgv(2)
                        mas_Bui_nam(4, count4bui) = ipAllArgv(3)
                        count4bui += 1

                End Select
            End If


        End While

        FileClose(201)

    End Sub

    ''' <summary>
    ''' Returns, through ByRef ret_String, the trimmed column 3 of the first row of mas_Bui_nam.dat
    ''' whose column 0 is 8, or a copy error message. The initial その他積算 is replaced by an empty
    ''' string before the file is read, so a file with no row 8 gives an empty result. As a side
    ''' effect, mas_Bui_nam_count is set to 0.
    ''' </summary>
    Public Sub Get_Bui_Else_nam_master(ByRef ret_String As String)
        Dim Data_flg As Boolean
        Dim f_path As String
        Dim f_path2 As String

        ret_String = "その他積算"

        f_path = Data_Dir & "\mas_Bui_nam.dat"  '変更データーマスター

        Data_flg = False
        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then
                Data_flg = True                                 '変更データマスター有り
            End If
        End If

        ret_String = ""
        If Data_flg = False Then
            f_path2 = Master_Dir & "\mas_Bui_nam.dat"
            If Len(Dir(f_path2, vbNormal)) <= 0 Then            '変更マスター無し
                ret_String = "部位ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"  '変更マスター無し
                Exit Sub
            End If

            If FileLen(f_path2) <= 0 Then
                ret_String = "部位ﾏｽﾀｰのｻｲｽﾞが 0以下です！"    'サイズ 0
                Exit Sub
            End If

            FileCopy(f_path2, f_path)
        End If

        FileOpen(201, f_path, OpenMode.Input)
        Dim AllArgc As Short = 20
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String = ""

        mas_Bui_nam_count = 0

        Dim count0bui As Integer = 0
        Dim count1bui As Integer = 0
        Dim count2bui As Integer = 0
        Dim count3bui As Integer = 0
        Dim count4bui As Integer = 0

        While Not EOF(201)
            line = LineInput(201)

            ReDim ipAllArgv(AllArgc)
            Line_Analysis_IO(line, ipAllArgv, AllArgc)

            ' Exit While stops at the first match, so any later rows whose column 0 is also 8 are
            ' ignored.
            If Val(ipAllArgv(0)) = 8 Then
                ret_String = Trim(ipAllArgv(3))
                Exit While
            End If
        End While

        FileClose(201)

    End Sub

    ''' <summary>
    ''' Fills mas_rcBui_nam and mas_sBui_nam from the rows of mas_Bui_Nam_Kutai.dat whose column 0
    ''' is the full-width ＲＣ or 鉄骨 and whose column 1 is filled. Columns 1 to 3 go to row columns 0
    ''' to 2. When the file is not read, built-in lists of 14 RC parts and 10 steel parts are used
    ''' instead.
    ''' </summary>
    Public Sub Get_Bui_master_Kutai()
        Dim ret_String As String
        Dim Data_flg As Boolean
        Dim f_path As String
        Dim f_path2 As String

        f_path = Data_Dir & "\mas_Bui_Nam_Kutai.dat"  '変更データーマスター
        Data_flg = False
        ' The routine returns at once when the Data_Dir file does not exist at all. So the
        ' Master_Dir copy below runs only for a Data_Dir file that exists but is empty, and in the
        ' no-file case the arrays keep their earlier contents and no built-in list is set.
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub

        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then
                Data_flg = True                                 '変更データマスター有り
            End If
        End If

        ret_String = ""
        If Data_flg = False Then
            f_path2 = Master_Dir & "\mas_Bui_Nam_Kutai.dat"
            If Len(Dir(f_path2, vbNormal)) <= 0 Then            '変更マスター無し
                ret_String = "躯体部位名称ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"  '変更マスター無し
            Else
                If FileLen(f_path2) <= 0 Then
                    ret_String = "躯体部位ﾏｽﾀｰのｻｲｽﾞが 0以下です！"    'サイズ 0
                Else
                    FileCopy(f_path2, f_path)
                End If
            End If
        End If

        ' Data_flg is reused here and now means the file was actually read; it decides below
        ' whether the built-in lists are loaded.
        Data_flg = False
        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then

                FileOpen(201, f_path, OpenMode.Input)

                Dim AllArgc As Short = 10
                Dim ipAllArgv(AllArgc) As Object
                Dim line As String = ""

                mas_rcBui_n = 0
                mas_sBui_n = 0
                ReDim mas_rcBui_nam(mas_rcBui_n, 2)
                ReDim mas_sBui_nam(mas_sBui_n, 2)

                While Not EOF(201)
                    line = LineInput(201)

                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    If ipAllArgv(0) = "ＲＣ" Then
                        If Len(Trim(ipAllArgv(1))) > 0 Then
                            mas_rcBui_n += 1
                        End If
                    ElseIf ipAllArgv(0) = "鉄骨" Then
                        If Len(Trim(ipAllArgv(1))) > 0 Then
                            mas_sBui_n += 1
                        End If
                    End If

                End While

                ' A zero count stays 0, so with no ＲＣ rows mas_rcBui_n is 0 and row 0 stays empty,
                ' which is the same upper bound as for one row.
                If mas_rcBui_n > 0 Then
                    mas_rcBui_n = mas_rcBui_n - 1

                End If

                If mas_sBui_n > 0 Then
                    mas_sBui_n = mas_sBui_n - 1
                End If

                ReDim mas_rcBui_nam(mas_rcBui_n, 2)
                ReDim mas_sBui_nam(mas_sBui_n, 2)
                Seek(201, 1)          '先頭から1行目　結果..... 1始まり
                Data_flg = True
                Dim j_rc As Short = 0
                Dim j_s As Short = 0
                While Not EOF(201)
                    line = LineInput(201)

                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    If ipAllArgv(0) = "ＲＣ" Then
                        If Len(Trim(ipAllArgv(1))) > 0 Then
                            mas_rcBui_nam(j_rc, 0) = ipAllArgv(1)
                            mas_rcBui_nam(j_rc, 1) = ipAllArgv(2)
                            mas_rcBui_nam(j_rc, 2) = ipAllArgv(3)
                            j_rc += 1
                        End If
                    ElseIf ipAllArgv(0) = "鉄骨" Then
                        If Len(Trim(ipAllArgv(1))) > 0 Then
                            mas_sBui_nam(j_s, 0) = ipAllArgv(1)
                            mas_sBui_nam(j_s, 1) = ipAllArgv(2)
                            mas_sBui_nam(j_s, 2) = ipAllArgv(3)
                            j_s += 1
                        End If
                    End If

                End While
                FileClose(201)
            End If
        End If

        ' The built-in lists fill only column 0, the part name. mas_rcBui_nam gets columns 0 and 1
        ' and mas_sBui_nam gets 0 to 10, so every other cell stays Nothing.
        If Data_flg = False Then
            mas_rcBui_n = 13
            ReDim mas_rcBui_nam(mas_rcBui_n, 1)
            mas_rcBui_nam(0, 0) = "独立基礎"
            mas_rcBui_nam(1, 0) = "布基礎"
            mas_rcBui_nam(2, 0) = "基礎梁"
            mas_rcBui_nam(3, 0) = "底盤"
            mas_rcBui_nam(4, 0) = "柱"
            mas_rcBui_nam(5, 0) = "大梁"
            mas_rcBui_nam(6, 0) = "片持梁"
            mas_rcBui_nam(7, 0) = "小梁"
            mas_rcBui_nam(8, 0) = "床"
            mas_rcBui_nam(9, 0) = "片持床"
            mas_rcBui_nam(10, 0) = "壁"
            mas_rcBui_nam(11, 0) = "階段"
            mas_rcBui_nam(12, 0) = "雑"
            mas_rcBui_nam(13, 0) = "杭"

            mas_sBui_n = 9
            ReDim mas_sBui_nam(mas_sBui_n, 10)
            mas_sBui_nam(0, 0) = "柱"
            mas_sBui_nam(1, 0) = "大梁"
            mas_sBui_nam(2, 0) = "片持梁"
            mas_sBui_nam(3, 0) = "小梁"
            mas_sBui_nam(4, 0) = "ﾌﾞﾚｰｽ"
            mas_sBui_nam(5, 0) = "床"
            mas_sBui_nam(6, 0) = "階段"
            mas_sBui_nam(7, 0) = "母屋"
            mas_sBui_nam(8, 0) = "胴縁"
            mas_sBui_nam(9, 0) = "雑"
        End If

    End Sub

    ''' <summary>
    ''' ret_bui starts as In_bui. Only In_ksy "RC" scans rows 0 to mas_rcBui_n of mas_rcBui_nam,
    ''' comparing trimmed part names and then looking for 単独 in column 1.
    ''' </summary>
    Public Sub Serch_Kutai_Buinam(ByVal In_ksy As String, ByVal In_bui As String, ByRef ret_bui As String)
        Dim i As Short

        ret_bui = In_bui
        Select Case In_ksy
            Case "RC"
                For i = 0 To mas_rcBui_n
                    If Trim(mas_rcBui_nam(i, 0)) = Trim(In_bui) Then
                        If InStr(1, mas_rcBui_nam(i, 1), "単独") <> 0 Then

                        End If
                    End If
                Next

            Case Else


        End Select
    End Sub

    ''' <summary>
    ''' Loads unit rows from mas_Tan_nam.dat into mas_Tan_nam, nine columns per row, skipping rows
    ''' with a blank first column. Tan_rec is a Short that starts at zero and advances per stored
    ''' row. A master missing from both folders returns before the fallback. So the 11 built-in
    ''' units, m to ｾｯﾄ in column 0, apply only when the file holds no row with a filled first
    ''' column.
    ''' </summary>
    Public Sub Get_Tani_master()
        Dim ret_tmp As String
        Dim Data_flg As Boolean
        Dim f_path As String
        Dim f_path2 As String
        Dim Tan_rec As Short

        f_path = Data_Dir & "\mas_Tan_nam.dat"  '変更データーマスター

        Data_flg = False
        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then
                Data_flg = True                                 '変更データマスター有り
            End If
        End If

        ret_tmp = ""
        If Data_flg = False Then

            f_path2 = Master_Dir & "\mas_Tan_nam.dat"
            If Len(Dir(f_path2, vbNormal)) <= 0 Then            '変更マスター無し
                ret_tmp = "単位ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"  '変更マスター無し
                Exit Sub
            End If

            If FileLen(f_path2) <= 0 Then
                ret_tmp = "単位ﾏｽﾀｰのｻｲｽﾞが 0以下です！"    'サイズ 0
                Exit Sub
            End If

            FileCopy(f_path2, f_path)
        End If
        Data_flg = False

        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then                         'データーサイズ 0

                FileOpen(201, f_path, OpenMode.Input)

                Dim AllArgc1 As Short = 10
                Dim ipAllArgv1(AllArgc1) As Object
                Dim line1 As String = ""
                Dim i As Short

                ' Counting starts at -1 so that after the pass mas_Tan_n is already the last
                ' index; -1 means no usable row was found.
                mas_Tan_n = -1
                While Not EOF(201)
                    line1 = LineInput(201)

                    ReDim ipAllArgv1(AllArgc1)
                    Line_Analysis_IO(line1, ipAllArgv1, AllArgc1)

                    If Len(Trim(ipAllArgv1(0))) > 0 Then
                        mas_Tan_n = mas_Tan_n + 1                  '総トレース数
                    End If
                End While

                If mas_Tan_n >= 0 Then
                    Seek(201, 1)         '先頭から1行目　結果..... 1始まり
                    Data_flg = True

                    ReDim mas_Tan_nam(mas_Tan_n, 8)                  '総レコード数, 9項目
                    While Not EOF(201)
                        line1 = LineInput(201)

                        ReDim ipAllArgv1(AllArgc1)
                        Line_Analysis_IO(line1, ipAllArgv1, AllArgc1)

                        If Len(Trim(ipAllArgv1(0))) > 0 Then
                            ' Columns 0 to 8 are copied whatever their content; the split array
                            ' has room up to AllArgc, which is 10.
                            For i = 0 To 8
                                mas_Tan_nam(Tan_rec, i) = ipAllArgv1(i)
                            Next
                            Tan_rec = Tan_rec + 1        '$ﾚｺｰﾄﾞ数の更新
                        End If

                    End While

                End If

                FileClose(201)
            End If
        End If
        If Data_flg = False Then
            mas_Tan_n = 10
            ReDim mas_Tan_nam(mas_Tan_n, 8)               'データー(ﾌｧｲル数)
            mas_Tan_nam(0, 0) = "m"
            mas_Tan_nam(1, 0) = "m2"
            mas_Tan_nam(2, 0) = "m3"
            mas_Tan_nam(3, 0) = "t"
            mas_Tan_nam(4, 0) = "kg"
            mas_Tan_nam(5, 0) = "か所"
            mas_Tan_nam(6, 0) = "本"
            mas_Tan_nam(7, 0) = "個"
            mas_Tan_nam(8, 0) = "式"
            mas_Tan_nam(9, 0) = "組"
            mas_Tan_nam(10, 0) = "ｾｯﾄ"
        End If
    End Sub

#Region "鉄筋材種読込 (mas_SteelBar_zai.dat)　"
    ''' <summary>
    ''' Loads bar grade names from column 0 of mas_SteelBar_zai.dat into mas_Barzai_nam. As in
    ''' Get_Tani_master, the count starts at -1, and a master missing from both folders returns
    ''' before the fallback. So the seven built-in grades, SD295A to SD295, are used only when the
    ''' file has no row with a filled first column.
    ''' </summary>
    Public Sub Get_Barzai_master(ByVal ret_string As String)

        Dim Data_flg As Boolean
        Dim f_path As String
        Dim f_path2 As String
        Dim Barzai_rec As Short

        f_path = Data_Dir & "\mas_SteelBar_zai.dat"  '変更データーマスター

        Data_flg = False
        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then
                Data_flg = True                                 '変更データマスター有り
            End If
        End If

        ret_string = ""
        If Data_flg = False Then
            f_path2 = Master_Dir & "\mas_SteelBar_zai.dat"
            If Len(Dir(f_path2, vbNormal)) <= 0 Then            '変更マスター無し
                ret_string = "鉄筋材種ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"  '変更マスター無し
                Exit Sub
            End If

            If FileLen(f_path2) <= 0 Then
                ret_string = "鉄筋材種ﾏｽﾀｰのｻｲｽﾞが 0以下です！"    'サイズ 0
                Exit Sub
            End If

            FileCopy(f_path2, f_path)
        End If
        Data_flg = False

        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then                         'データーサイズ 0

                FileOpen(201, f_path, OpenMode.Input)

                Dim AllArgc1 As Short = 10
                Dim ipAllArgv1(AllArgc1) As Object
                Dim line1 As String = ""

                mas_Barzai_n = -1
                While Not EOF(201)
                    line1 = LineInput(201)

                    ReDim ipAllArgv1(AllArgc1)
                    Line_Analysis_IO(line1, ipAllArgv1, AllArgc1)

                    If Len(Trim(ipAllArgv1(0))) > 0 Then
                        mas_Barzai_n = mas_Barzai_n + 1                  '総トレース数
                    End If
                End While

                If mas_Barzai_n >= 0 Then
                    Seek(201, 1)         '先頭から1行目　結果..... 1始まり
                    Data_flg = True

                    ReDim mas_Barzai_nam(mas_Barzai_n)                  '総レコード数, 1項目
                    While Not EOF(201)
                        line1 = LineInput(201)

                        ReDim ipAllArgv1(AllArgc1)
                        Line_Analysis_IO(line1, ipAllArgv1, AllArgc1)

                        If Len(Trim(ipAllArgv1(0))) > 0 Then
                            mas_Barzai_nam(Barzai_rec) = ipAllArgv1(0)
                            Barzai_rec = Barzai_rec + 1        '$ﾚｺｰﾄﾞ数の更新
                        End If
                    End While
                End If

                FileClose(201)
            End If
        End If
        If Data_flg = False Then
            mas_Barzai_n = 6
            ReDim mas_Barzai_nam(mas_Barzai_n)               'データー 7項目
            mas_Barzai_nam(0) = "SD295A"
            mas_Barzai_nam(1) = "SD345"
            mas_Barzai_nam(2) = "SD390"
            mas_Barzai_nam(3) = "SD490"
            mas_Barzai_nam(4) = "KSS785"
            mas_Barzai_nam(5) = "SBPD1275"
            mas_Barzai_nam(6) = "SD295"

        End If
    End Sub
#End Region

    ''' <summary>
    ''' Collects the thicknesses of the rows marked 標準鋼板 in column 10 of mas_koz_PL.dat. The
    ''' thickness is the number after PL- in column 4, so PL-9 gives 9 and PL-12 gives 12. Nothing
    ''' is copied from Master_Dir, and with no file the array is one slot holding 0.
    ''' </summary>
    Public Sub Get_Standard_kouhan()
        Standard_kouhan_n = 0                          '標準鋼板のレコード数
        ReDim Standard_kouhan_atu(Standard_kouhan_n)

        Dim f_path As String
        f_path = Data_Dir & "\mas_koz_PL.dat"
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub

        If FileLen(f_path) <= 0 Then Exit Sub                                           'ﾌｧｲﾙ容量 0 

        Dim AllArgc As Short = 30
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String
        Dim i As Integer

        line = ""
        i = 0
        FileOpen(201, f_path, OpenMode.Input)
        While Not EOF(201)
            line = LineInput(201)

            ReDim ipAllArgv(AllArgc)
            Line_Analysis_IO(line, ipAllArgv, AllArgc)

            If Trim(ipAllArgv(10)) = "標準鋼板" Then
                i = i + 1
            End If

        End While
        ' The array is sized from all 標準鋼板 rows, but only rows whose column 4 contains PL- and is
        ' longer than three characters are stored, so any other 標準鋼板 rows leave trailing zeros.
        If i > 0 Then Standard_kouhan_n = i - 1
        ReDim Standard_kouhan_atu(Standard_kouhan_n)

        Seek(201, 1)          '先頭から1行目　結果..... 1始まり
        Dim j As Integer
        j = 0
        While Not EOF(201)
            line = LineInput(201)

            ReDim ipAllArgv(AllArgc)
            Line_Analysis_IO(line, ipAllArgv, AllArgc)
            If Trim(ipAllArgv(10)) = "標準鋼板" Then
                ' InStr gives a position, and And combines it with the Boolean bitwise. A nonzero
                ' result counts as true, so PL- anywhere in the column qualifies.
                If InStr(1, ipAllArgv(4), "PL-") And Len(ipAllArgv(4)) > 3 Then
                    ' Mid takes the text just after PL-, and Val reads its leading number, so
                    ' PL-4.5x gives 4.5 and a missing number gives 0.
                    Standard_kouhan_atu(j) = Val(Mid(ipAllArgv(4), InStr(1, ipAllArgv(4), "PL-") + 3))
                    j = j + 1
                End If
            End If
        End While
        FileClose(201)
    End Sub

    ''' <summary>
    ''' Makes sure seven RC masters exist in Data_Dir. Each missing or empty one is copied from
    ''' Master_Dir in the order 土工, 地業, 鉄筋, ｺﾝｸﾘｰﾄ, 型枠, 鉄筋材種, 躯体部位名称, and the routine stops at the
    ''' first one the master folder lacks. It then rewrites mas_SteelBar.dat so that it contains a
    ''' 鉄筋加工組立 row in t. Nothing happens at all when Data_Dir has no Temp folder.
    ''' </summary>
    Public Sub Set_RcKutai_master(ByVal ret_String As String)
        Dim f_path As String
        Dim f_path2 As String
        Dim filenam As String = ""
        Dim mas_nam As String = ""
        Dim data_chk_flg As Boolean            '追加登録の処理しないにつきFalse
        Dim InputBuff As String = ""
        Dim i As Short

        Dim Temp_dir As String                  'Set_Dir_Temp
        Temp_dir = Data_Dir & "\Temp"                           '作業ﾌｫﾙﾀﾞｰへのSetting ファイル名

        If System.IO.Directory.Exists(Temp_dir) = True Then
        Else
            Exit Sub
        End If

        For i = 0 To 6
            Select Case i
                Case 0
                    mas_nam = "土工"
                    filenam = "\mas_Dokouji.dat"
                Case 1
                    mas_nam = "地業"
                    filenam = "\mas_Chigyou.dat"
                Case 2
                    mas_nam = "鉄筋"             'ここから追加情報
                    filenam = "\mas_SteelBar.dat"
                Case 3
                    mas_nam = "ｺﾝｸﾘｰﾄ"             'ここから追加情報
                    filenam = "\mas_Concrete.dat"
                Case 4
                    mas_nam = "型枠"
                    filenam = "\mas_Katawaku.dat"
                Case 5
                    mas_nam = "鉄筋材種"
                    filenam = "\mas_SteelBar_zai.dat"
                Case 6
                    mas_nam = "躯体部位名称"
                    filenam = "\mas_Bui_Nam_Kutai.dat"
            End Select

            f_path = Data_Dir & filenam                                                'ファイル名

            data_chk_flg = False
            If Len(Dir(f_path, vbNormal)) > 0 Then                              'データーの有無
                If FileLen(f_path) > 0 Then                                     'データサイズ OK
                    data_chk_flg = True
                End If
            End If

            ret_String = ""
            If data_chk_flg = False Then
                f_path2 = Master_Dir & filenam
                If Len(Dir(f_path2, vbNormal)) <= 0 Then            '初期ﾏｽﾀｰ無し
                    ret_String = mas_nam & "ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"
                    ' Exit Sub here leaves the masters after this one uncopied and skips the 鉄筋
                    ' row check.
                    Exit Sub
                End If
                If FileLen(f_path2) <= 0 Then
                    ret_String = mas_nam & "ﾏｽﾀｰのｻｲｽﾞが 0以下です！"    'サイズ 0
                    Exit Sub
                End If
                FileCopy(f_path2, f_path)
            End If
        Next

        '----鉄筋 ---
        f_path = Data_Dir & "\mas_SteelBar.dat"
        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then
                FileOpen(11, f_path, OpenMode.Input)
                ' The work file lives in Data_Dir\Temp, which is why the routine stops early when
                ' that folder is missing.
                Dim F_path_Work As String = Data_Dir & "\Temp\mas_Temp.tmp"             '一次ﾌｧｲﾙ
                FileOpen(12, F_path_Work, OpenMode.Output)

                Dim line As String = ""
                Dim AllArgc As Short = 20
                Dim ipAllArgv(AllArgc) As Object
                Dim flg As Boolean = False

                ' Every line is copied unchanged to the work file. The test only records whether a
                ' 鉄筋加工組立 row with blank columns 3 to 5 and unit t already exists, so running the
                ' routine again adds no duplicate row.
                While Not EOF(11)
                    line = LineInput(11)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    If ipAllArgv(2) = "鉄筋加工組立" And Len(ipAllArgv(3)) <= 0 And Len(ipAllArgv(4)) <= 0 And Len(ipAllArgv(5)) <= 0 And ipAllArgv(6) = "t" Then
                        flg = True
                    End If
                    PrintLine(12, line)
                End While

                Dim line_write As String = ""
                If flg = False Then
                    ' The new row is appended after the last copied line. Its fields are 加工, 鉄筋,
                    ' the item name, three blanks, t, then empty fields.
                    line_write = "加工|鉄筋|鉄筋加工組立||||t|||||"                         '配置物理記号登録
                    PrintLine(12, line_write)
                End If

                FileClose(11)
                FileClose(12)

                ' Closing file 12 first flushes the work file. The original is replaced only when
                ' the work file is non-empty, and then the work file is deleted.
                If FileLen(F_path_Work) > 0 Then
                    FileCopy(F_path_Work, f_path)
                    Kill(F_path_Work)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the fixed weld symbol list and the list of 17 steel shape masters. It copies each
    ''' missing or empty shape master, and then the 材種 master, from Master_Dir into Data_Dir, and
    ''' appends five standard rows to the その他 master when they are absent. The first master missing
    ''' from Master_Dir stops the routine with a message in ret_String. A copy error jumps to
    ''' Error01.
    ''' </summary>
    Public Sub Set_SKutai_master(ByRef ret_String As String)

        Dim f_path As String
        Dim f_path2 As String
        Dim filenam As String = ""
        Dim mas_nam As String = ""
        Dim data_chk_flg As Boolean            '追加登録の処理しないにつきFalse
        Dim InputBuff As String = ""
        Dim i As Short

        Dim Temp_dir As String                  'Set_Dir_Temp
        Temp_dir = Data_Dir & "\Temp"                           '作業ﾌｫﾙﾀﾞｰへのSetting ファイル名

        If System.IO.Directory.Exists(Temp_dir) = True Then
        Else
            Exit Sub
        End If

        Yousetu_Kig_n = 17
        ReDim Yousetu_Kig_nam(Yousetu_Kig_n)

        Yousetu_Kig_nam(0) = "HB1"
        Yousetu_Kig_nam(1) = "AB1"
        Yousetu_Kig_nam(2) = "HB2"
        Yousetu_Kig_nam(3) = "AB2"
        Yousetu_Kig_nam(4) = "HT1"
        Yousetu_Kig_nam(5) = "AT1"
        Yousetu_Kig_nam(6) = "HT2"
        Yousetu_Kig_nam(7) = "AT2"

        Yousetu_Kig_nam(8) = "HL1"
        Yousetu_Kig_nam(9) = "AL1"
        Yousetu_Kig_nam(10) = "HL2"
        Yousetu_Kig_nam(11) = "AL2"

        Yousetu_Kig_nam(12) = "F2"

        Yousetu_Kig_nam(13) = "P1"
        Yousetu_Kig_nam(14) = "P2"

        Yousetu_Kig_nam(15) = "FL1"
        Yousetu_Kig_nam(16) = "FL2"
        Yousetu_Kig_nam(17) = "FL3"

        ' mas_koz_file(i) and mas_koz_name(i) must stay aligned: the name is used in the message
        ' for the file at the same index, and index 16 is read again below as the その他 file.
        mas_koz_n = 16
        ReDim mas_koz_file(mas_koz_n)
        ReDim mas_koz_name(mas_koz_n)

        mas_koz_file(0) = "mas_koz_H.dat"
        mas_koz_file(1) = "mas_koz_CT.dat"
        mas_koz_file(2) = "mas_koz_L.dat"
        mas_koz_file(3) = "mas_koz_[.dat"
        mas_koz_file(4) = "mas_koz_I.dat"
        mas_koz_file(5) = "mas_koz_FB.dat"
        mas_koz_file(6) = "mas_koz_M.dat"
        mas_koz_file(7) = "mas_koz_C.dat"
        mas_koz_file(8) = "mas_koz_SH.dat"
        mas_koz_file(9) = "mas_koz_ST.dat"
        mas_koz_file(10) = "mas_koz_BH.dat"
        mas_koz_file(11) = "mas_koz_BT.dat"
        mas_koz_file(12) = "mas_koz_Box.dat"
        mas_koz_file(13) = "mas_koz_Pip.dat"
        mas_koz_file(14) = "mas_koz_PL.dat"
        mas_koz_file(15) = "mas_koz_Bolt.dat"
        mas_koz_file(16) = "mas_koz_Else.dat"

        mas_koz_name(0) = "H形鋼"
        mas_koz_name(1) = "CT形鋼"
        mas_koz_name(2) = "山形鋼"
        mas_koz_name(3) = "溝形鋼"
        mas_koz_name(4) = "I形鋼"
        mas_koz_name(5) = "平鋼"
        mas_koz_name(6) = "丸鋼"
        mas_koz_name(7) = "ﾘｯﾌﾟ溝形鋼"
        mas_koz_name(8) = "外法H形鋼"
        mas_koz_name(9) = "外法CT形鋼"
        mas_koz_name(10) = "BH鋼"
        mas_koz_name(11) = "BT鋼"
        mas_koz_name(12) = "角形鋼管"
        mas_koz_name(13) = "鋼管"
        mas_koz_name(14) = "鋼板"
        mas_koz_name(15) = "ﾎﾞﾙﾄ"
        mas_koz_name(16) = "その他"

        For i = 0 To mas_koz_n
            f_path = Data_Dir & "\" & mas_koz_file(i)                                                'ファイル名

            data_chk_flg = False
            If Len(Dir(f_path, vbNormal)) > 0 Then                              'データーの有無
                If FileLen(f_path) > 0 Then                                     'データサイズ OK
                    data_chk_flg = True
                End If
            End If

            ' ret_String is cleared on every pass, so it holds a message only when the pass that
            ' set it returned at once.
            ret_String = ""
            If data_chk_flg = False Then
                f_path2 = Master_Dir & "\" & mas_koz_file(i)
                mas_nam = mas_koz_name(i)
                If Len(Dir(f_path2, vbNormal)) <= 0 Then            '初期ﾏｽﾀｰ無し
                    ret_String = mas_nam & "ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"
                    Exit Sub
                End If
                If FileLen(f_path2) <= 0 Then
                    ret_String = mas_nam & "ﾏｽﾀｰのｻｲｽﾞが 0以下です！"    'サイズ 0
                    Exit Sub
                End If
                ' The error handler is armed just before the first copy and stays active for the
                ' rest of the routine, including the その他 rewrite and the 材種 copy.
                On Error GoTo Error01
                FileCopy(f_path2, f_path)
            End If
        Next

        '-----「その他」データに、工種マスターにあって、データーにない工種データー追加-----
        f_path = Data_Dir & "\" & mas_koz_file(16)
        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then
                FileOpen(11, f_path, OpenMode.Input)
                Dim F_path_Work As String = Data_Dir & "\Temp\mas_Temp.tmp"             '一次ﾌｧｲﾙ
                FileOpen(12, F_path_Work, OpenMode.Output)

                Dim line As String = ""
                Dim AllArgc As Short = 20
                Dim ipAllArgv(AllArgc) As Object
                Dim flg As Boolean = False

                Dim flg2kus As Boolean = False
                Dim flg3kus As Boolean = False
                Dim flg4kus As Boolean = False
                Dim flg5kus As Boolean = False

                While Not EOF(11)
                    line = LineInput(11)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    ' Five flags record which standard rows already exist: 鉄骨加工組立 and 軽量鉄骨加工･取付 in
                    ' t, and ﾎﾞﾙﾄ取付 rows in 本 with HTB ﾄﾙｼｱ形, HTB JIS形 or 普通ﾎﾞﾙﾄ in column 4. Each
                    ' missing row is appended once after the copied lines.
                    If ipAllArgv(2) = "鉄骨加工組立" And Len(ipAllArgv(3)) <= 0 And Len(ipAllArgv(4)) <= 0 And Len(ipAllArgv(5)) <= 0 And ipAllArgv(6) = "t" Then
                        flg = True
                    ElseIf ipAllArgv(2) = "軽量鉄骨加工･取付" And Len(ipAllArgv(3)) <= 0 And Len(ipAllArgv(4)) <= 0 And Len(ipAllArgv(5)) <= 0 And ipAllArgv(6) = "t" Then
                        flg2kus = True
                    ElseIf ipAllArgv(2) = "ﾎﾞﾙﾄ取付" And Len(ipAllArgv(3)) <= 0 And ipAllArgv(4) = "HTB ﾄﾙｼｱ形" And Len(ipAllArgv(5)) <= 0 And ipAllArgv(6) = "本" Then
                        flg3kus = True
                    ElseIf ipAllArgv(2) = "ﾎﾞﾙﾄ取付" And Len(ipAllArgv(3)) <= 0 And ipAllArgv(4) = "HTB JIS形" And Len(ipAllArgv(5)) <= 0 And ipAllArgv(6) = "本" Then
                        flg4kus = True
                    ElseIf ipAllArgv(2) = "ﾎﾞﾙﾄ取付" And Len(ipAllArgv(3)) <= 0 And ipAllArgv(4) = "普通ﾎﾞﾙﾄ" And Len(ipAllArgv(5)) <= 0 And ipAllArgv(6) = "本" Then
                        flg5kus = True
                    End If
                    PrintLine(12, line)
                End While

                Dim line_write As String = ""
                If flg = False Then
                    line_write = "その他|鉄骨|鉄骨加工組立||||t|||||"
                    PrintLine(12, line_write)
                End If

                If flg2kus = False Then
                    line_write = "その他|鉄骨|軽量鉄骨加工･取付||||t|||||"
                    PrintLine(12, line_write)
                End If

                If flg3kus = False Then
                    line_write = "その他|鉄骨|ﾎﾞﾙﾄ取付||HTB ﾄﾙｼｱ形||本|||||"
                    PrintLine(12, line_write)
                End If

                If flg4kus = False Then
                    line_write = "その他|鉄骨|ﾎﾞﾙﾄ取付||HTB JIS形||本|||||"
                    PrintLine(12, line_write)
                End If

                If flg5kus = False Then
                    line_write = "その他|鉄骨|ﾎﾞﾙﾄ取付||普通ﾎﾞﾙﾄ||本|||||"
                    PrintLine(12, line_write)
                End If

                FileClose(11)
                FileClose(12)

                If FileLen(F_path_Work) > 0 Then
                    FileCopy(F_path_Work, f_path)
                    Kill(F_path_Work)
                End If
            End If
        End If

        ' Copies mas_Steel_Zsyu.dat under the same rule as the shape masters; the loop runs once,
        ' for Case 0.
        For i = 0 To 0
            Select Case i
                Case 0
                    mas_nam = "材種"
                    filenam = "\mas_Steel_Zsyu.dat"
            End Select

            f_path = Data_Dir & filenam                                                'ファイル名

            data_chk_flg = False
            If Len(Dir(f_path, vbNormal)) > 0 Then                              'データーの有無
                If FileLen(f_path) > 0 Then                                     'データサイズ OK
                    data_chk_flg = True
                End If
            End If

            ret_String = ""
            If data_chk_flg = False Then
                f_path2 = Master_Dir & filenam
                If Len(Dir(f_path2, vbNormal)) <= 0 Then            '初期ﾏｽﾀｰ無し
                    ret_String = mas_nam & "ﾏｽﾀｰがﾏｽﾀｰﾌｫﾙﾀﾞｰに見当たりません！"
                    Exit Sub
                End If
                If FileLen(f_path2) <= 0 Then
                    ret_String = mas_nam & "ﾏｽﾀｰのｻｲｽﾞが 0以下です！"    'サイズ 0
                    Exit Sub
                End If
                On Error GoTo Error01
                FileCopy(f_path2, f_path)
            End If
        Next

        Exit Sub

' Reached by the On Error jump when a FileCopy fails. ans receives the dialog result, and the
' routine returns without finishing the steps that remain.
Error01:
        ans = MessageBox.Show("鉄骨ﾏｽﾀｰをｺﾋﾟｰしようとしましたが、＜" & Data_Dir & "＞には問題があります。" &
                        "作業フォルダー・物件フォルダーを再設定して一旦終了し再起動してください" _
                       , "起動時", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Reads rc_vol_z.dat into two level lists and rc_vol_gl.dat into the GL settings. Each row
    ''' with column 0 filled adds a span: its name goes to rc_vol_Z_snm, its height Val(column 2) to
    ''' rc_vol_Z_spn and to Span_sum_z. rc_vol_Z_nam takes column 1, when filled, before column 0 of
    ''' the same row. Example: rows "1F|GL|3.0" and "2F||3.5" give the names GL, 1F, 2F, the spans
    ''' 3.0 and 3.5, and a sum of 6.5.
    ''' </summary>
    Public Sub Get_rc_vol_Z()
        Dim f_path As String
        Dim f_path6 As String
        Dim Chk_disp As String
        Dim line As String
        Dim i As Integer
        Dim j As Integer
        Dim AllArgc As Short = 15
        Dim ipAllArgv(AllArgc) As Object
        f_path = Data_Dir & "\rc_vol_z.dat"
        f_path6 = Data_Dir & "\rc_vol_gl.dat"                               'GL-rc2

        rc_vol_Z_nam_n = 0                          'レベル_名称 [n+1]
        ReDim rc_vol_Z_nam(rc_vol_Z_nam_n)
        ReDim rc_vol_Z_men(rc_vol_Z_nam_n)

        rc_vol_Z_n = 0                          'レベル_高さ
        ReDim rc_vol_Z_spn(rc_vol_Z_n)
        ReDim rc_vol_Z_snm(rc_vol_Z_n)

        Span_sum_z = 0.0

        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then

                FileOpen(1, f_path, OpenMode.Input)

                line = ""
                '------------------------------------------------------------
                While Not EOF(1)
                    line = LineInput(1)

                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)
                    If Len(Trim(ipAllArgv(1))) > 0 Then         '2列目の確認
                        rc_vol_Z_nam_n += 1                     'レベル_ｽｽﾍﾟﾝ数　( [n+1]分 )　
                    End If
                    If Len(Trim(ipAllArgv(0))) > 0 Then         '1列目の確認
                        rc_vol_Z_nam_n += 1                     'レベル_ｽｽﾍﾟﾝ数　( [n+1]分 )　
                        rc_vol_Z_n += 1                         'レベル_ｽｽﾍﾟﾝ数　( [n]分 )　
                    End If
                End While
                ' The empty Then branch makes this subtract one only when the count is at least 1,
                ' turning the count into a last index; a count of 0 stays 0.
                If rc_vol_Z_nam_n < 1 Then Else rc_vol_Z_nam_n = rc_vol_Z_nam_n - 1
                ReDim rc_vol_Z_nam(rc_vol_Z_nam_n)          'レベル_名称 [n+1]
                ReDim rc_vol_Z_men(rc_vol_Z_nam_n)          'レベル_名称 [n+1]

                If rc_vol_Z_n < 1 Then Else rc_vol_Z_n = rc_vol_Z_n - 1
                ReDim rc_vol_Z_spn(rc_vol_Z_n)              'レベル_スパン 
                ReDim rc_vol_Z_snm(rc_vol_Z_n)              'レベル_スパン 

                i = 0                                       'id[n+1]
                j = 0                                       'id[n]
                Seek(1, 1)          '先頭から1行目　結果..... 1始まり
                While Not EOF(1)
                    line = LineInput(1)

                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    If Len(Trim(ipAllArgv(1))) > 0 Then          '2列目
                        rc_vol_Z_nam(i) = ipAllArgv(1)           'レベル_名称 [n+1]
                        ' Column 3 belongs to the whole row, so a row's extra column-1 name and
                        ' its column-0 name get the same rc_vol_Z_men value.
                        rc_vol_Z_men(i) = ipAllArgv(3)           'レベル_名称 [n+1]
                        i += 1
                    End If

                    If Len(Trim(ipAllArgv(0))) > 0 Then          '1列目
                        rc_vol_Z_nam(i) = ipAllArgv(0)           'レベル_名称 [n+1]
                        rc_vol_Z_men(i) = ipAllArgv(3)           'レベル_名称 [n+1]
                        i += 1

                        rc_vol_Z_snm(j) = ipAllArgv(0)           'レベル_名称[n]
                        ' Val reads the leading number, so a blank or text height counts as 0 but
                        ' still adds a span.
                        rc_vol_Z_spn(j) = Val(ipAllArgv(2))      'レベル_高さ [n]
                        Span_sum_z += rc_vol_Z_spn(j)            'ｽｽﾍﾟﾝ合計　(表示用)
                        j += 1
                    End If
                End While
                FileClose(1)
            End If
        End If
        '-------------'GL-rc2----　対象GL層名/設計GLﾚﾍﾞﾙ/現況GLﾚﾍﾞﾙ----
        rc_sGl_nam = ""
        rc_sGl_lvl = 0.0
        rc_gGl_lvl = 0.0

        If Len(Dir(f_path6, vbNormal)) > 0 Then
            If FileLen(f_path6) > 0 Then

                FileOpen(1, f_path6, OpenMode.Input)

                line = ""
                Dim j6 As Integer = 0
                While Not EOF(1)
                    line = LineInput(1)
                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)
                    If Len(Trim(ipAllArgv(0))) > 0 Then
                        Chk_disp = Trim(ipAllArgv(0))
                        ' Keys are matched on the trimmed column 0. Only the three listed keys are
                        ' used, and a repeated key keeps its last value.
                        Select Case Chk_disp
                            Case "対象GL層名"
                                rc_sGl_nam = ipAllArgv(1)
                            Case "設計GLﾚﾍﾞﾙ"
                                rc_sGl_lvl = Val(ipAllArgv(1))
                            Case "現況GLﾚﾍﾞﾙ"
                                rc_gGl_lvl = Val(ipAllArgv(1))

                        End Select
                    End If


                End While
                FileClose(1)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds the spans below the level named rc_sGl_nam, subtracts the design GL and adds the
    ''' existing GL. With spans 3.0, 3.5 and 4.0 for 1F, 2F and 3F and rc_sGl_nam 2F, the step at
    ''' i=1 adds 3.0 and matches. With rc_sGl_lvl 0.5 and rc_gGl_lvl 0.2 the result is 3.0 - 0.5 +
    ''' 0.2 = 2.7. A name that matches no level sums every span except the last, 6.5 here.
    ''' </summary>
    Public Sub Get_Genkyou_Gl_Lvl()
        Dim i As Short
        Dim Tmp_lvl As Double = 0

        Genkyou_Gl_lvl = 0.0

        For i = 0 To rc_vol_Z_n
            If i > 0 Then
                Tmp_lvl += rc_vol_Z_spn(i - 1)
            End If

            If rc_sGl_nam = rc_vol_Z_snm(i) Then
                Exit For
            End If
        Next

        Tmp_lvl = Tmp_lvl - rc_sGl_lvl
        Genkyou_Gl_lvl = Tmp_lvl + rc_gGl_lvl
    End Sub
    ''' <summary>
    ''' Returns in ret_lvl the sum of the spans of all levels below in_nam, using the same walk as
    ''' Get_Genkyou_Gl_Lvl without the GL terms. A blank name gives 0. With spans 3.0 and 3.5 for 1F
    ''' and 2F, 1F gives 0 and 2F gives 3.0.
    ''' </summary>
    Public Sub Get_Zettai_Lvl(ByVal in_nam As String, ByRef ret_lvl As Double)
        Dim i As Short

        ret_lvl = 0.0
        If Not Len(Trim(in_nam)) > 0 Then
            Exit Sub
        End If

        If InStr(1, in_nam, "(基礎)") <> 0 Then
            ' The name is cut at the first "(基礎", so 1F(基礎) is looked up as 1F. in_nam is ByVal,
            ' so the caller's string is unchanged.
            in_nam = Mid(in_nam, 1, InStr(1, in_nam, "(基礎") - 1)
        End If

        For i = 0 To rc_vol_Z_n
            If i > 0 Then
                ret_lvl = ret_lvl + rc_vol_Z_spn(i - 1)
            End If
            If in_nam = rc_vol_Z_snm(i) Then
                Exit For
            End If
        Next

    End Sub


    ''' <summary>
    ''' Reads the X and Y span files. Each row with column 0 filled gives a grid name and a span
    ''' Val(column 1), added to Span_sum_x or Span_sum_y. Both axes are reset first, so a missing
    ''' file leaves that axis with one empty span of 0.
    ''' </summary>
    Public Sub Get_rc_vol_XY()
        Dim f_path As String
        Dim f_path2 As String
        Dim line As String
        Dim j As Integer
        Dim AllArgc As Short = 15
        Dim ipAllArgv(AllArgc) As Object

        f_path = Data_Dir & "\rc_vol_x.dat"
        f_path2 = Data_Dir & "\rc_vol_y.dat"

        rc_vol_X_n = 0                          'X スパン数
        ReDim rc_vol_X_nam(rc_vol_X_n)
        ReDim rc_vol_X_spn(rc_vol_X_n)

        rc_vol_Y_n = 0                          'Y スパン数
        ReDim rc_vol_Y_nam(rc_vol_Y_n)
        ReDim rc_vol_Y_spn(rc_vol_Y_n)

        min_Ryo_x = 10000.0
        max_Ryo_x = 10000.0
        min_Ryo_y = 10000.0
        max_Ryo_y = 10000.0
        Span_sum_x = 0.0
        Span_sum_y = 0.0
        ReDim Ryo_max_x(rc_vol_X_n)
        ReDim Ryo_min_x(rc_vol_X_n)
        ReDim Frm_max_x(rc_vol_X_n)
        ReDim Frm_min_x(rc_vol_X_n)

        ReDim Ryo_max_y(rc_vol_Y_n)
        ReDim Ryo_min_y(rc_vol_Y_n)
        ReDim Frm_max_y(rc_vol_Y_n)
        ReDim Frm_min_y(rc_vol_Y_n)

        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then
                FileOpen(1, f_path, OpenMode.Input)

                line = ""
                '------------------------------------------------------------
                While Not EOF(1)
                    line = LineInput(1)

                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    If Len(Trim(ipAllArgv(0))) > 0 Then         '1列目の確認
                        rc_vol_X_n += 1                         'X スパン数　( [n+1]分 )　
                    End If
                End While
                ' The same count-to-last-index step as for the levels: four grid rows give
                ' rc_vol_X_n = 3.
                If rc_vol_X_n < 1 Then Else rc_vol_X_n = rc_vol_X_n - 1
                ReDim rc_vol_X_nam(rc_vol_X_n)
                ReDim rc_vol_X_spn(rc_vol_X_n)
                ReDim Ryo_max_x(rc_vol_X_n)
                ReDim Ryo_min_x(rc_vol_X_n)
                ReDim Frm_max_x(rc_vol_X_n)
                ReDim Frm_min_x(rc_vol_X_n)
                j = 0                                       'id[n]
                Seek(1, 1)          '先頭から1行目　結果..... 1始まり

                While Not EOF(1)
                    line = LineInput(1)

                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    If Len(Trim(ipAllArgv(0))) > 0 Then         '1列目
                        rc_vol_X_nam(j) = ipAllArgv(0)
                        rc_vol_X_spn(j) = Val(ipAllArgv(1))
                        Span_sum_x += rc_vol_X_spn(j)
                        ' Frm values of 100.0 are set only for spans actually read; with no file
                        ' the single slot keeps the 0 it got from ReDim.
                        Frm_max_x(j) = 100.0
                        Frm_min_x(j) = 100.0
                        j += 1
                    End If
                End While

                FileClose(1)
            End If
        End If

        If Len(Dir(f_path2, vbNormal)) > 0 Then
            If FileLen(f_path2) > 0 Then

                FileOpen(1, f_path2, OpenMode.Input)

                line = ""

                While Not EOF(1)
                    line = LineInput(1)
                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    If Len(Trim(ipAllArgv(0))) > 0 Then         '1列目の確認
                        rc_vol_Y_n += 1                         'Y スパン数　( [n+1]分 )　
                    End If
                End While
                If rc_vol_Y_n < 1 Then Else rc_vol_Y_n = rc_vol_Y_n - 1
                ReDim rc_vol_Y_nam(rc_vol_Y_n)
                ReDim rc_vol_Y_spn(rc_vol_Y_n)
                ReDim Ryo_max_y(rc_vol_Y_n)
                ReDim Ryo_min_y(rc_vol_Y_n)
                ReDim Frm_max_y(rc_vol_Y_n)
                ReDim Frm_min_y(rc_vol_Y_n)

                j = 0                                       'id[n]
                Seek(1, 1)          '先頭から1行目　結果..... 1始まり
                While Not EOF(1)
                    line = LineInput(1)

                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    If Len(Trim(ipAllArgv(0))) > 0 Then         '1列目
                        rc_vol_Y_nam(j) = ipAllArgv(0)
                        rc_vol_Y_spn(j) = Val(ipAllArgv(1))
                        Span_sum_y += rc_vol_Y_spn(j)
                        Frm_max_y(j) = 100.0
                        Frm_min_y(j) = 100.0
                        j += 1
                    End If
                End While
                FileClose(1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Matches each line of Concrete_pos.dat to a level by its column 0 and keeps the whole line.
    ''' rc_vol_Z_nam and rc_vol_Z_nam_n from Get_rc_vol_Z must therefore be current, because the
    ''' array is sized from them. The 捨ｺﾝｸﾘｰﾄ line goes to rc_stc_Z_zai. A name that matches no
    ''' level is dropped, and for a repeated name the later line wins.
    ''' </summary>
    Public Sub Get_Con_zai_Z()

        Dim f_path As String
        Dim i As Short
        Dim AllArgc As Short = 15
        Dim ipAllArgv(AllArgc) As Object

        ReDim rc_con_Z_zai(rc_vol_Z_nam_n)
        rc_stc_Z_zai = ""

        f_path = Data_Dir & "\Concrete_pos.dat"
        If Len(Dir(f_path, vbNormal)) > 0 Then
            If FileLen(f_path) > 0 Then

                FileOpen(1, f_path, OpenMode.Input)
                Dim line As String = ""
                '------------------------------------------------------------
                While Not EOF(1)
                    line = LineInput(1)
                    ReDim ipAllArgv(AllArgc)
                    Line_Analysis_IO(line, ipAllArgv, AllArgc)

                    If Len(Trim(ipAllArgv(0))) > 0 Then         '1列目の確認
                        If (ipAllArgv(0)) = "捨ｺﾝｸﾘｰﾄ" Then
                            rc_stc_Z_zai = line             '捨ｺﾝｸﾘｰﾄ(2020.06.01)
                        Else
                            For i = 0 To rc_vol_Z_nam_n
                                ' Exit For stops at the first level with that name, so if two
                                ' levels share a name only the first one gets the line.
                                If (ipAllArgv(0)) = rc_vol_Z_nam(i) Then
                                    rc_con_Z_zai(i) = line
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End While
                FileClose(1)
            End If
        End If


    End Sub

#End Region

#Region "係数・ピリオド処理"
    ''' <summary>
    ''' Normalizes one number typed as a coefficient. In_str is trimmed in place through ByRef, and
    ''' Ret_str gets the result. A leading period gets a zero, so .5 becomes 0.5. A longer value
    ''' that starts with 0 must have a period second: 05 sets err_mes, while 0.5 and 0 pass. Empty
    ''' input returns with Ret_str empty and no message.
    ''' </summary>
    Public Sub Check_keisuu_piriodo(ByRef In_str As String, ByRef Ret_str As String, ByRef err_mes As String)
        Dim suu As String
        Dim leng As Integer
        In_str = Trim(In_str)
        Ret_str = (In_str)
        err_mes = ""
        If Len(In_str) <= 0 Then
            Exit Sub
        End If

        suu = Mid(In_str, 1, 1)
        leng = Len(In_str)

        If suu = "." Then
            Ret_str = "0" & In_str

        ElseIf leng > 1 Then
            If suu = "0" Then
                If Mid(In_str, 2, 1) <> "." Then
                    err_mes = "数値の1文字目が<0>で、次に小数点がありません"
                End If
            Else

            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Counts the periods in In_str and sets err_mes once a second one is seen, so 1.2.3 is
    ''' rejected and 1.25 passes. It is meant for one token at a time, because a whole line such as
    ''' 1.2*3.4 also has two periods.
    ''' </summary>
    Public Sub Calculation_Line_dotchk(ByRef In_str As String, ByRef err_mes As String)
        Dim i As Integer
        Dim c_dot As Integer = 0
        err_mes = ""

        For i = 1 To Len(In_str)
            If Mid(In_str, i, 1) = "." Then
                c_dot = c_dot + 1
            End If
            If c_dot >= 2 Then
                err_mes = "1つの数値要素に、ﾋﾟﾘｵﾄﾞが2つ以上使われています"
                Exit For
            End If
        Next
    End Sub
#End Region
#Region "計算行処理"
    ''' <summary>
    ''' Evaluates a calculation line after substitution. It checks the format, splits the line into
    ''' Youso tokens, checks each token's number form and expands xxd bar sizes. If the line holds a
    ''' letter, @ or ^, it then replaces dai_Hen variables and member codes, computes powers,
    ''' resolves the innermost parentheses and the @ counts. Finally it calls Calculation_Line on
    ''' the rebuilt text. Ret_str is set only when a token started with a period.
    ''' </summary>
    Public Sub Calculation_Line2(ByRef In_str As String, ByRef In_barKei As Double, ByRef Out_ans As Double, ByRef Ret_str As String, ByRef err_mes As String)

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ret_str1 As String = ""
        Dim in_str2 As String = ""
        Dim out_str1 As String
        Dim OutStr1 As Double
        Dim out_sw As Boolean
        Dim youso_cnt_org As Integer
        Dim youso_org() As String
        Dim youso_sw As Boolean

        Ret_str = ""
        err_mes = ""
        ' Check_kihon_syosiki runs on the raw line before any splitting; any message it sets ends
        ' the routine with Out_ans unchanged.
        Check_kihon_syosiki(In_str, err_mes)
        If Len(Trim(err_mes)) > 0 Then Exit Sub

        ' The buffer gets 102 slots here, but Youso_Bunkai2 resizes it to twice the separator
        ' count, so after the call y_n is the real upper bound.
        y_n = 101      'Youso_nextへ変更の事
        ReDim Youso(y_n)

        Call Youso_Bunkai2(In_str)
        ' youso_org keeps the tokens as split, so Ret_str can show the line with zeros added
        ' before leading periods while Youso itself is overwritten by substitution.
        youso_cnt_org = y_n
        ReDim youso_org(youso_cnt_org)
        For i = 0 To youso_cnt_org
            youso_org(i) = Youso(i)
        Next

        youso_sw = False
        For i = 0 To y_n
            If Len(Youso(i)) > 0 Then

                '要素内にピリオドが２つ以上なら
                Call Calculation_Line_dotchk(Youso(i), err_mes)
                If Len(err_mes) > 0 Then
                    err_mes = "1つの数値要素に、ﾋﾟﾘｵﾄﾞが2つ以上使われています"
                    Exit Sub
                End If

                '要素の１文字目がピリオドなら
                If Mid(Youso(i), 1, 1) = "." Then
                    ' The zero is added only to the saved copy; Youso(i) keeps .5, and that is
                    ' what the rest of the routine evaluates.
                    youso_org(i) = "0" & Youso(i)
                    youso_sw = True
                End If
                '要素の１文字目が０なら     
                If Len(Youso(i)) > 1 Then
                    If Mid(Youso(i), 1, 1) = "0" Then
                        If Mid(Youso(i), 2, 1) <> "." Then
                            err_mes = "数値の1文字目が<0>で、次に小数点がありません"
                            Exit Sub
                        End If
                    End If
                End If
                Dim bar_kei_pos As Integer
                Dim tmp_txt As String
                ' A token like 25d means 25 bar diameters; with In_barKei 22 it becomes 25*0.022.
                ' It is rewritten only when In_barKei is positive and the part before the first d
                ' is numeric. Otherwise 25d stays as it is and is later reported as an undefined
                ' variable.
                bar_kei_pos = InStr(1, Youso(i), "d")
                If bar_kei_pos > 0 And In_barKei > 0 AndAlso IsNumeric(Mid(Youso(i), 1, bar_kei_pos - 1)) Then
                    tmp_txt = Mid(Youso(i), 1, bar_kei_pos - 1)
                    Youso(i) = tmp_txt & "*" & In_barKei / 1000
                End If
            End If
        Next
        '計算記号判定
        out_sw = False
        ' The @ and ^ tests look at the whole line, so the loop decides on its first pass for
        ' them, while a letter anywhere also sends the line to substitution. A line of plain
        ' digits and operators goes straight to Calculation_Line unchanged.
        For i = 1 To Len(In_str)
            If IsUpperLatin(Mid(In_str, i, 1).ToUpper) = True Then          '英文字は計算できない
                out_sw = True
                Exit For

            ElseIf InStr(1, In_str, "@") <> 0 Then
                out_sw = True
                Exit For

            ElseIf InStr(1, In_str, "^") <> 0 Then
                out_sw = True
                Exit For

            End If

        Next

        If out_sw = False Then
            in_str2 = In_str
        Else

            '代入変数判定 
            For i = 0 To dai_Hen_n - 1
                If Len(Trim(dai_Hen_nam(i))) > 0 Then
                    For j = 0 To y_n
                        If Len(Trim(Youso(j))) > 0 Then
                            If dai_Hen_nam(i) = Youso(j) Then
                                If InStr(1, Youso(j), "@") <> 0 Then
                                    Youso(j) = "@" & dai_Hen_kek(i)
                                Else
                                    Youso(j) = dai_Hen_kek(i)
                                End If
                            End If
                        End If
                    Next
                End If
            Next

            '躯体定数値置き換え処理
            Dim no_1 As Integer
            ' A member code is a symbol from Tategu_Kig, a period and a suffix, and each of the 14
            ' suffixes maps to a Tategu_* value. With Tategu_Kig(i) = AW1, the token AW1.W0
            ' becomes Tategu_w0(i). .H is H0, or 0 when H0 is 0.5 or less. .HH is H0 minus
            ' Habagi_H, and .TH is Tenjyo_H minus H0. A match needs the whole token, period
            ' included.
            For i = 0 To Tategu_n '躯体部位数　
                If Len(Trim(Tategu_Kig(i))) > 0 Then
                    Dim kyutai_chk As String = ""
                    Dim kyutai_id As String = ""
                    For no_1 = 0 To 13
                        Select Case no_1
                            Case 0
                                kyutai_chk = Tategu_Kig(i) & ".WW"
                                kyutai_id = Tategu_ww(i)
                            Case 1
                                kyutai_chk = Tategu_Kig(i) & ".WH"
                                kyutai_id = Tategu_wh(i)
                            Case 2
                                kyutai_chk = Tategu_Kig(i) & ".W0"
                                kyutai_id = Tategu_w0(i)
                            Case 3
                                kyutai_chk = Tategu_Kig(i) & ".W"
                                kyutai_id = Tategu_w(i)
                            Case 4
                                kyutai_chk = Tategu_Kig(i) & ".A0"
                                kyutai_id = Tategu_a0(i)
                            Case 5
                                kyutai_chk = Tategu_Kig(i) & ".A"
                                kyutai_id = Tategu_a(i)
                            Case 6
                                kyutai_chk = Tategu_Kig(i) & ".DW2"
                                kyutai_id = Tategu_dw2(i)
                            Case 7
                                kyutai_chk = Tategu_Kig(i) & ".DW"
                                kyutai_id = Tategu_dw(i)
                            Case 8
                                kyutai_chk = Tategu_Kig(i) & ".KH"
                                kyutai_id = Tategu_kh(i)
                            Case 9
                                kyutai_chk = Tategu_Kig(i) & ".L"
                                kyutai_id = Tategu_l(i)
                            Case 10
                                kyutai_chk = Tategu_Kig(i) & ".H0"
                                kyutai_id = Tategu_h0(i)
                            Case 11
                                kyutai_chk = Tategu_Kig(i) & ".H"
                                kyutai_id = Tategu_h0(i)
                                ' kyutai_id is a String, so this comparison and the subtractions
                                ' below convert the member value to a number, and the result is
                                ' stored back as text.
                                If kyutai_id <= 0.5 Then kyutai_id = 0
                            Case 12
                                kyutai_chk = Tategu_Kig(i) & ".HH"
                                kyutai_id = Tategu_h0(i) - Habagi_H
                                '↑看做しH幅(スジカイのないH)H-床幅（',rc-001'より）
                            Case 13
                                kyutai_chk = Tategu_Kig(i) & ".TH"
                                kyutai_id = Tenjyo_H - Tategu_h0(i)
                                '↑天井高hhバックアップ(？）（'rc-002'より）

                        End Select
                        For j = 0 To y_n                            'bfbk count y = bf.h0 => kyutai_id
                            If Len(Trim(Youso(j))) > 0 Then         'Youso count$
                                If kyutai_chk = Youso(j) Then
                                    Youso(j) = kyutai_id
                                End If
                            End If
                        Next
                    Next

                End If
            Next

            '@判定
            For i = 0 To y_n
                ' Tokens that still hold ^ are handed to Calc_Beki one at a time before the letter
                ' check.
                If Len(Trim(Youso(i))) > 0 Then

                    '＾　計算層作成
                    If InStr(1, Youso(i), "^") <> 0 Then                        '＾があるか判断
                        Call Calc_Beki(Youso(i))                    'べき乗計算
                    End If

                    ' Any non-empty token that still contains a Latin capital letter after
                    ' upper-casing, half- or full-width, is an unknown name. It stops the routine
                    ' with 未定義代入変数, for example a misspelled AW1.WX.
                    If Not InStr(1, Youso(i), "@") Then                         '@あるか?判定
                        out_sw = False
                        For k = 1 To Len(Youso(i))
                            If IsUpperLatin((Mid(Youso(i).ToUpper, k, 1))) = True Then          '文字列チェック
                                out_sw = True
                                Exit For
                            End If
                        Next

                        If out_sw = True Then
                            err_mes = "<ｴﾗｰ:" & Trim(Youso(i)) & "：未定義代入変数>"
                            Exit Sub
                        End If
                    End If
                End If
            Next

            ' Tokens are joined without spaces and empty ones are skipped, which gives the text
            ' that the parenthesis and @ steps work on.
            For i = 0 To y_n                                                  '　計算対象式
                If Len(Trim(Youso(i))) > 0 Then
                    in_str2 = in_str2 & Youso(i)
                End If
            Next

            '括弧開始位置返す()
            Dim kakko_flg As Boolean
            Dim start_kakko As Integer
            Dim end_kakko As Integer
            ' Each pass finds the first ) and the last ( before it, which is always an innermost
            ' pair, evaluates the contents with Calc_0 and splices the result in. Example:
            ' 2*(3+(4-1)) becomes 2*(3+3), then 2*6. The 10000-pass cap bounds the loop, for
            ' instance when a pair containing @ is left as it is.
            If InStr(1, in_str2, "(") <> 0 Then
                kakko_flg = True
                j = 0
                While kakko_flg = True
                    For i = 1 To Len(in_str2)
                        out_str1 = Mid(in_str2, i, 1)

                        If out_str1 = "(" Then
                            start_kakko = i
                        ElseIf out_str1 = ")" Then
                            end_kakko = i

                            Dim wrk_str1 As String = ""
                            Dim wrk_str3 As String = ""
                            Dim wrk_str4 As String = ""                             '括弧()内数式
                            Dim Out_Answer As Double
                            Dim kakko_err As Object = ""
                            wrk_str4 = Mid(in_str2, start_kakko + 1, end_kakko - start_kakko - 1)
                            If InStr(1, wrk_str4, "@") <= 0 Then                             '括弧内に@が含まれていない
                                ' Calc_0 reports through kakko_err, which is tested by length; any
                                ' message ends the routine with the error wrapped as 計算ﾙｰﾁﾝ.
                                Call Calc_0(Mid(in_str2, start_kakko + 1, end_kakko - start_kakko - 1), Out_Answer, kakko_err)
                                If Len(kakko_err) > 0 Then
                                    err_mes = "<ｴﾗｰ:" & Trim(kakko_err) & "：計算ﾙｰﾁﾝ>"
                                    Exit Sub
                                End If

                                ' Trim turns the Double result into text. The text on either side
                                ' is trimmed too, so spaces next to the parentheses disappear in
                                ' the spliced line.
                                wrk_str4 = Trim(Out_Answer)
                                If start_kakko > 1 Then
                                    wrk_str1 = Trim(Mid(in_str2, 1, start_kakko - 1))
                                End If
                                If end_kakko < Len(in_str2) Then
                                    wrk_str3 = Trim(Mid(in_str2, end_kakko + 1))
                                End If

                                Dim wrk_out As String
                                wrk_out = wrk_str1 & wrk_str4 & wrk_str3
                                in_str2 = wrk_out
                            End If
                            Exit For
                        End If
                    Next
                    If InStr(in_str2, "(") = 0 And InStr(in_str2, ")") = 0 Then
                        Exit While
                    End If
                    j = j + 1
                    If j > 10000 Then
                        Exit While
                    End If

                End While
            End If

            ' An @ token counts pieces, with the dividend two tokens before it, for example 6000
            ' and @200. The pair becomes the quotient rounded down plus 1, or plus 2 when the
            ' fractional part is 0.0999 or more. So 6000/200 = 30 gives 31, 6010/200 = 30.05 gives
            ' 31, and 6100/200 = 30.5 gives 32. The token between them is cleared.
            If InStr(1, in_str2, "@") <> 0 Then
                Dim i_cnt As Integer = 0
                Dim e_flg As Boolean = True
                e_flg = True

                While e_flg = True

                    ' The current text is split again on every pass, so positions refer to the
                    ' text after the previous replacement; each pass handles only the first @
                    ' token that has two tokens before it.
                    ReDim Youso(y_n)
                    Call Youso_Bunkai2(in_str2)

                    Dim div_num As Double
                    Dim div_org As Double
                    Dim ans_ss As String
                    Dim division_position As Integer           '@の値位置

                    div_org = 0.0
                    ans_ss = ""
                    division_position = 0
                    div_num = 0.0

                    '@割られる数検索
                    For i = 0 To y_n                                                  '　計算対象式

                        If InStr(1, Youso(i), "@") <> 0 Then
                            division_position = i
                            ans_ss = Youso(i)
                            div_num = Val(Mid(Youso(i), InStr(1, Youso(i), "@") + 1))
                            If i >= 2 Then
                                div_org = Val(Youso(i - 2))
                                Exit For
                            End If
                        End If
                    Next

                    ' division_position stays below 2 when no @ token has two tokens before it, as
                    ' with @200 at the start of a line, and that ends the routine with an error.
                    If division_position < 2 Then                       '@の相手値が１番目
                        err_mes = "<ｴﾗｰ:＠で割られる対象数値が特定できません：計算ﾙｰﾁﾝ>"
                        Exit Sub
                    End If

                    ' A divisor of 0 or less leaves the text unchanged, and the loop then repeats
                    ' until the 10000-pass cap.
                    If div_num > 0 Then '割る数が０でない

                        Dim div_int_val As Double
                        div_int_val = ToRoundDn(div_org / div_num, 0)               '小数点以下切捨て

                        Dim div_int_org As Double
                        Dim div_int_mod As Double
                        Dim div_int_low As Double
                        div_int_org = div_org / div_num
                        div_int_low = div_int_org - div_int_val
                        div_int_low += 0.0001
                        div_int_mod = ToRoundDn(div_int_low * 10, 0)
                        If div_int_mod > 0 Then                 'せいすう部有り
                            div_int_val += 2
                        Else                                    'せいすう部なし
                            div_int_val += 1
                        End If

                        ' The count is stored as text in the dividend's token, and the joined text
                        ' below carries it into the next pass.
                        Youso(division_position - 2) = div_int_val

                        Youso(division_position - 1) = ""
                        Youso(division_position) = ""
                        in_str2 = ""

                        For j = 0 To y_n                                                  '　計算対象式
                            If Len(Trim(Youso(j))) > 0 Then
                                in_str2 = in_str2 & Youso(j)
                            End If
                        Next
                    End If

                    If InStr(in_str2, "@") = 0 Then Exit While

                    i_cnt = i_cnt + 1
                    If i_cnt > 10000 Then Exit While
                End While
            End If

        End If
        ' Calculation_Line evaluates either the raw line or the rebuilt text, and its message,
        ' empty on success, replaces err_mes.
        Call Calculation_Line(in_str2, OutStr1, ret_str1)
        Out_ans = OutStr1
        err_mes = ret_str1

        ' Ret_str is built from all saved tokens, including the empty slack ones, which add
        ' nothing, so .5*2 gives 0.5*2.
        If youso_sw = True Then
            For i = 0 To youso_cnt_org
                Ret_str = Ret_str & youso_org(i)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Variant that uses the mat_Hen variable table. It has no xxd, member or per-token power
    ''' handling, and ^ alone does not send the line through substitution.
    ''' </summary>
    Public Sub Calculation_Line3(ByRef In_str As String, ByRef Out_ans As Double, ByRef ret_tan As String, ByRef err_mes As String) '計算行内蔵関数?(躯体記号必須) 

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ret_str1 As String = ""
        Dim in_str2 As String = ""
        Dim out_str1 As String
        Dim OutStr1 As Double
        Dim out_sw As Boolean
        err_mes = ""

        ' Same format check and splitting as Calculation_Line2, but only the two-period test is
        ' applied to the tokens; a leading period or a leading zero is neither checked nor fixed
        ' here.
        Check_kihon_syosiki(In_str, err_mes)
        If Len(Trim(err_mes)) > 0 Then Exit Sub

        y_n = 101
        ReDim Youso(y_n)
        Call Youso_Bunkai2(In_str)

        For i = 0 To y_n
            If Len(Youso(i)) > 0 Then

                '要素内にピリオドが２つ以上なら
                Call Calculation_Line_dotchk(Youso(i), err_mes)
                If Len(err_mes) > 0 Then
                    err_mes = "1つの数値要素に、ﾋﾟﾘｵﾄﾞが2つ以上使われています"
                    Exit Sub
                End If
            End If
        Next

        '計算記号判定
        out_sw = False
        For i = 1 To Len(In_str)
            If IsUpperLatin(Mid(In_str, i, 1).ToUpper) = True Then          '英文字は計算できない
                out_sw = True
                Exit For

            ElseIf InStr(1, In_str, "@") <> 0 Then
                out_sw = True
                Exit For

            End If

        Next

        If out_sw = False Then
            in_str2 = In_str
        Else

            '--------------------------------

            '代入変数判定
            For i = 0 To mat_Hen_n - 1
                If Len(Trim(mat_Hen_nam(i))) > 0 Then
                    For j = 0 To y_n
                        If Len(Trim(Youso(j))) > 0 Then
                            If mat_Hen_nam(i) = Youso(j) Then
                                If InStr(1, Youso(j), "@") <> 0 Then
                                    Youso(j) = "@" & mat_Hen_kek(i)
                                Else
                                    Youso(j) = mat_Hen_kek(i)
                                End If
                                If Len(Trim(ret_tan)) <= 0 And Len(Trim(mat_Hen_tan(i))) > 0 Then
                                    ret_tan = mat_Hen_tan(i)
                                End If
                            End If
                        End If
                    Next
                End If
            Next

            '@判定
            For i = 0 To y_n
                If Len(Trim(Youso(i))) > 0 Then

                    ' As in Calculation_Line2, any token still holding a Latin capital after
                    ' upper-casing stops with 未定義代入変数, since this routine has no member codes to
                    ' resolve.
                    If Not InStr(1, Youso(i), "@") Then                         '@あるか?判定
                        out_sw = False
                        For k = 1 To Len(Youso(i))
                            If IsUpperLatin((Mid(Youso(i).ToUpper, k, 1))) = True Then          '文字列チェック
                                out_sw = True
                                Exit For
                            End If
                        Next

                        If out_sw = True Then
                            err_mes = "<ｴﾗｰ:" & Trim(Youso(i)) & "：未定義代入変数>"
                            Exit Sub
                        End If
                    End If
                End If
            Next

            For i = 0 To y_n                                                  '　計算対象式
                If Len(Trim(Youso(i))) > 0 Then
                    in_str2 = in_str2 & Youso(i)
                End If
            Next

            '括弧開始位置返す()
            Dim kakko_flg As Boolean
            Dim start_kakko As Integer
            Dim end_kakko As Integer
            ' Parentheses and @ counts are resolved exactly as in Calculation_Line2, with the same
            ' 10000-pass caps.
            If InStr(1, in_str2, "(") <> 0 Then
                kakko_flg = True
                j = 0
                While kakko_flg = True
                    For i = 1 To Len(in_str2)
                        out_str1 = Mid(in_str2, i, 1)

                        If out_str1 = "(" Then
                            start_kakko = i

                        ElseIf out_str1 = ")" Then
                            end_kakko = i

                            Dim wrk_str1 As String = ""
                            Dim wrk_str3 As String = ""
                            Dim wrk_str4 As String = ""                             '括弧()内数式
                            Dim Out_Answer As Double
                            Dim kakko_err As Object = ""
                            wrk_str4 = Mid(in_str2, start_kakko + 1, end_kakko - start_kakko - 1)
                            If InStr(1, wrk_str4, "@") <= 0 Then                             '括弧内に@が含まれていない
                                Call Calc_0(Mid(in_str2, start_kakko + 1, end_kakko - start_kakko - 1), Out_Answer, kakko_err)
                                If Len(kakko_err) > 0 Then
                                    err_mes = "<ｴﾗｰ:" & Trim(kakko_err) & "：計算ﾙｰﾁﾝ>"
                                    Exit Sub
                                End If

                                wrk_str4 = Trim(Out_Answer)
                                If start_kakko > 1 Then
                                    wrk_str1 = Trim(Mid(in_str2, 1, start_kakko - 1))
                                End If
                                If end_kakko < Len(in_str2) Then
                                    wrk_str3 = Trim(Mid(in_str2, end_kakko + 1))
                                End If

                                Dim wrk_out As String
                                wrk_out = wrk_str1 & wrk_str4 & wrk_str3
                                in_str2 = wrk_out
                            End If
                            Exit For
                        End If
                    Next
                    If InStr(in_str2, "(") = 0 And InStr(in_str2, ")") = 0 Then
                        Exit While
                    End If
                    j = j + 1
                    If j > 10000 Then
                        Exit While
                    End If

                End While
            End If

            If InStr(1, in_str2, "@") <> 0 Then
                Dim i_cnt As Integer = 0
                Dim e_flg As Boolean = True
                e_flg = True

                While e_flg = True

                    ReDim Youso(y_n)
                    Call Youso_Bunkai2(in_str2)

                    Dim div_num As Double
                    Dim div_org As Double
                    Dim ans_ss As String
                    Dim division_position As Integer           '@の値位置

                    div_org = 0.0
                    ans_ss = ""
                    division_position = 0
                    div_num = 0.0

                    '@割られる数検索
                    For i = 0 To y_n                                                  '　計算対象式

                        If InStr(1, Youso(i), "@") <> 0 Then
                            division_position = i
                            ans_ss = Youso(i)
                            div_num = Val(Mid(Youso(i), InStr(1, Youso(i), "@") + 1))
                            If i >= 2 Then
                                div_org = Val(Youso(i - 2))
                                Exit For
                            End If
                        End If
                    Next

                    If division_position < 2 Then                       '@の相手値が１番目
                        err_mes = "<ｴﾗｰ:＠で割られる対象数値が特定できません：計算ﾙｰﾁﾝ>"
                        Exit Sub
                    End If

                    If div_num > 0 Then '割る数が０でない

                        Dim div_int_val As Double
                        div_int_val = ToRoundDn(div_org / div_num, 0)               '小数点以下切捨て

                        Dim div_int_org As Double
                        Dim div_int_mod As Double
                        Dim div_int_low As Double
                        div_int_org = div_org / div_num
                        div_int_low = div_int_org - div_int_val
                        div_int_low += 0.0001
                        div_int_mod = ToRoundDn(div_int_low * 10, 0)
                        If div_int_mod > 0 Then                 'せいすう部有り
                            div_int_val += 2
                        Else                                    'せいすう部なし
                            div_int_val += 1
                        End If

                        Youso(division_position - 2) = div_int_val

                        Youso(division_position - 1) = ""
                        Youso(division_position) = ""
                        in_str2 = ""

                        For j = 0 To y_n                                                  '　計算対象式
                            If Len(Trim(Youso(j))) > 0 Then
                                in_str2 = in_str2 & Youso(j)
                            End If
                        Next
                    End If

                    If InStr(in_str2, "@") = 0 Then Exit While

                    i_cnt = i_cnt + 1
                    If i_cnt > 10000 Then Exit While
                End While
            End If

        End If
        ' Out_ans and err_mes come from Calculation_Line; this variant writes no cleaned-up copy
        ' of the line.
        Call Calculation_Line(in_str2, OutStr1, ret_str1)
        Out_ans = OutStr1
        err_mes = ret_str1

    End Sub
    ''' <summary>
    ''' Variant of Calculation_Line2 for RC and steel bodies. A line containing Σ returns at once
    ''' with err_mes empty. For rc_s "RC", xxd tokens are sized with bar_dkei, and the anchorage
    ''' codes L1, L2, L3, L2h, L3h, La and Lb with SteelBar_teicyaku; both are formatted by
    ''' Beam_Adjustment to calc_keta. Member codes stop at .H0. Ret_str is appended to and never
    ''' cleared, so the caller should pass it empty.
    ''' </summary>
    Public Sub Calculation_Line_Rckutai(ByRef In_str As String, ByRef rc_s As String, ByRef In_bui As String, ByRef con_fc As Double, ByRef bar_skei As String, ByRef bar_dkei As Double, ByRef bar_kyoudo As String, ByRef calc_keta As String, ByRef Out_ans As Double, ByRef Ret_str As String, ByRef err_mes As String)
        'RC用計算行処理 rc_s=RC or S or 空白  In_bui=部位名
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ret_str1 As String = ""
        Dim in_str2 As String = ""
        Dim out_str1 As String
        Dim OutStr1 As Double
        Dim out_sw As Boolean
        Dim youso_cnt_org As Integer
        Dim youso_org() As String
        Dim youso_sw As Boolean
        err_mes = ""

        '-------- RC躯体　--------
        If InStr(1, In_str, "Σ") <> 0 Then
            Exit Sub
        End If

        Check_kihon_syosiki(In_str, err_mes)
        If Len(Trim(err_mes)) > 0 Then Exit Sub

        y_n = 101      'Youso_nextへ変更の事
        ReDim Youso(y_n)

        Call Youso_Bunkai2(In_str)
        youso_cnt_org = y_n
        ReDim youso_org(youso_cnt_org)
        For i = 0 To youso_cnt_org
            youso_org(i) = Youso(i)
        Next

        youso_sw = False
        For i = 0 To y_n
            If Len(Youso(i)) > 0 Then

                '要素内にピリオドが２つ以上なら
                Call Calculation_Line_dotchk(Youso(i), err_mes)
                If Len(err_mes) > 0 Then
                    err_mes = "1つの数値要素に、ﾋﾟﾘｵﾄﾞが2つ以上使われています"
                    Exit Sub
                End If

                '要素の１文字目がピリオドなら
                If Mid(Youso(i), 1, 1) = "." Then
                    youso_org(i) = "0" & Youso(i)
                    youso_sw = True
                End If
                '要素の１文字目が０なら     
                If Len(Youso(i)) > 1 Then
                    If Mid(Youso(i), 1, 1) = "0" Then
                        If Mid(Youso(i), 2, 1) <> "." Then
                            err_mes = "数値の1文字目が<0>で、次に小数点がありません"
                            Exit Sub
                        End If
                    End If
                End If

            End If
        Next
        '計算記号判定
        out_sw = False
        For i = 1 To Len(In_str)
            If IsUpperLatin(Mid(In_str, i, 1).ToUpper) = True Then          '英文字は計算できない
                out_sw = True
                Exit For

            ElseIf InStr(1, In_str, "@") <> 0 Then
                out_sw = True
                Exit For

            End If

        Next

        If out_sw = False Then
            in_str2 = In_str
        Else

            '躯体表示用寸法による計算処理
            If rc_s = "RC" Then
                'RC躯体の場合の鉄筋径ｘｘｄ対応　　　　　　　　　　　　　　'RC-020
                Dim bar_kei_pos As Short
                Dim bar_kei_out As Double
                Dim bar_kei_txt_in As String

                For i = 0 To y_n
                    If Len(Trim(Youso(i))) > 0 Then
                        '定着関連はSteelbar_teicyakuで
                        bar_kei_pos = InStr(1, Youso(i), "d")          'Youso(i)に"d"があれば
                        ' 25d with bar_dkei 22 gives 25*22/1000 = 0.55 before formatting to
                        ' calc_keta. Unlike Calculation_Line2, the token becomes the finished
                        ' number with no * inserted. A numeric part of 0 or less is an error.
                        If bar_kei_pos > 1 AndAlso IsNumeric(Mid(Youso(i), 1, bar_kei_pos - 1)) Then
                            bar_kei_out = Val(Mid(Youso(i), 1, bar_kei_pos - 1))
                            If bar_kei_out <= 0 Then
                                err_mes = ("xxd の計算において、鉄筋径が取得できません--> " & Youso(i) & " ")
                                Exit Sub
                            End If
                            '-切り捨て対策-計算ﾙｰﾁﾝに渡すﾃﾞｰﾀｰ桁数付加---
                            bar_kei_txt_in = ""
                            Call Beam_Adjustment(bar_kei_out * bar_dkei / 1000.0, calc_keta, bar_kei_txt_in)
                            '===切り捨て対策 end===
                            Youso(i) = bar_kei_txt_in
                        End If
                    End If
                Next

                For i = 0 To y_n
                    ' Anchorage tokens must match exactly, case included. SteelBar_teicyaku
                    ' returns either a fixed length in mm or a multiple of the bar diameter, and
                    ' the length wins when it is positive. Example: La with multiple 40 and
                    ' bar_dkei 22 becomes 40*22/1000 = 0.88 before formatting.
                    If Len(Trim(Youso(i))) > 0 Then                                 '定着L1 L2 L3 L2h L3h La Lbの変換
                        If Youso(i) = "L1" Or Youso(i) = "L2" Or Youso(i) = "L3" Or Youso(i) = "L2h" Or Youso(i) = "L3h" _
                            Or Youso(i) = "La" Or Youso(i) = "Lb" Then
                            Dim teicyaku_bai As Double
                            Dim teicyaku_len As Double
                            teicyaku_bai = 0.0
                            teicyaku_len = 0.0

                            ' bar_kyoudo is passed ByRef and is filled in by SteelBar_teicyaku
                            ' when it arrives empty, so later tokens on the same line, and the
                            ' caller, see the looked-up grade.
                            Call SteelBar_teicyaku(In_bui, Youso(i), con_fc, bar_skei, bar_dkei, bar_kyoudo, teicyaku_bai, teicyaku_len, err_mes)

                            If Len(Trim(err_mes)) > 0 Then Exit Sub         'ERR対応

                            Dim bar_kei_txt As String = ""
                            If teicyaku_len > 0 Then
                                Call Beam_Adjustment(teicyaku_len / 1000.0, calc_keta, bar_kei_txt)
                                Youso(i) = bar_kei_txt
                            Else
                                Call Beam_Adjustment(teicyaku_bai * bar_dkei / 1000.0, calc_keta, bar_kei_txt)
                                Youso(i) = bar_kei_txt
                            End If

                        End If
                    End If
                Next

            End If

            '代入変数判定 
            For i = 0 To dai_Hen_n - 1
                If Len(Trim(dai_Hen_nam(i))) > 0 Then
                    For j = 0 To y_n
                        If Len(Trim(Youso(j))) > 0 Then
                            If dai_Hen_nam(i) = Youso(j) Then
                                If InStr(1, Youso(j), "@") <> 0 Then
                                    Youso(j) = "@" & dai_Hen_kek(i)
                                Else
                                    Youso(j) = dai_Hen_kek(i)
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            '
            '躯体定数値置き換え処理
            Dim no_1 As Integer
            ' Only the first eleven suffixes, .WW to .H0, are replaced here; .H, .HH and .TH
            ' tokens stay as text.
            For i = 0 To Tategu_n '躯体部位数　
                If Len(Trim(Tategu_Kig(i))) > 0 Then
                    Dim kyutai_chk As String = ""
                    Dim kyutai_id As String = ""
                    For no_1 = 0 To 10
                        Select Case no_1
                            Case 0
                                kyutai_chk = Tategu_Kig(i) & ".WW"
                                kyutai_id = Tategu_ww(i)
                            Case 1
                                kyutai_chk = Tategu_Kig(i) & ".WH"
                                kyutai_id = Tategu_wh(i)
                            Case 2
                                kyutai_chk = Tategu_Kig(i) & ".W0"
                                kyutai_id = Tategu_w0(i)
                            Case 3
                                kyutai_chk = Tategu_Kig(i) & ".W"
                                kyutai_id = Tategu_w(i)
                            Case 4
                                kyutai_chk = Tategu_Kig(i) & ".A0"
                                kyutai_id = Tategu_a0(i)
                            Case 5
                                kyutai_chk = Tategu_Kig(i) & ".A"
                                kyutai_id = Tategu_a(i)
                            Case 6
                                kyutai_chk = Tategu_Kig(i) & ".DW2"
                                kyutai_id = Tategu_dw2(i)
                            Case 7
                                kyutai_chk = Tategu_Kig(i) & ".DW"
                                kyutai_id = Tategu_dw(i)
                            Case 8
                                kyutai_chk = Tategu_Kig(i) & ".KH"
                                kyutai_id = Tategu_kh(i)
                            Case 9
                                kyutai_chk = Tategu_Kig(i) & ".L"
                                kyutai_id = Tategu_l(i)
                            Case 10
                                kyutai_chk = Tategu_Kig(i) & ".H0"
                                kyutai_id = Tategu_h0(i)
                        End Select
                        For j = 0 To y_n                            'bfbk count y = bf.h0 => kyutai_id
                            If Len(Trim(Youso(j))) > 0 Then         'Youso count$
                                If kyutai_chk = Youso(j) Then
                                    Youso(j) = kyutai_id
                                End If
                            End If
                        Next
                    Next

                End If
            Next

            '@判定
            For i = 0 To y_n
                If Len(Trim(Youso(i))) > 0 Then

                    If Not InStr(1, Youso(i), "@") Then                         '@あるか?判定
                        out_sw = False
                        For k = 1 To Len(Youso(i))
                            ' Unlike the other two variants, characters are not upper-cased before
                            ' this test, so only capital letters stop the routine, and a leftover
                            ' lower-case name goes on to Calculation_Line.
                            If IsUpperLatin((Mid(Youso(i), k, 1))) = True Then          '文字列チェック
                                out_sw = True
                                Exit For
                            End If
                        Next

                        If out_sw = True Then
                            err_mes = "<ｴﾗｰ:" & Trim(Youso(i)) & "：未定義代入変数>"
                            Exit Sub
                        End If
                    End If
                End If
            Next

            For i = 0 To y_n                                                  '　計算対象式
                If Len(Trim(Youso(i))) > 0 Then
                    in_str2 = in_str2 & Youso(i)
                End If
            Next

            '括弧開始位置返す()
            Dim kakko_flg As Boolean
            Dim start_kakko As Integer
            Dim end_kakko As Integer
            If InStr(1, in_str2, "(") <> 0 Then
                kakko_flg = True
                j = 0
                While kakko_flg = True
                    For i = 1 To Len(in_str2)
                        out_str1 = Mid(in_str2, i, 1)

                        If out_str1 = "(" Then
                            start_kakko = i

                        ElseIf out_str1 = ")" Then
                            end_kakko = i

                            Dim wrk_str1 As String = ""
                            Dim wrk_str3 As String = ""
                            Dim wrk_str4 As String = ""                             '括弧()内数式
                            Dim Out_Answer As Double
                            Dim kakko_err As Object = ""
                            wrk_str4 = Mid(in_str2, start_kakko + 1, end_kakko - start_kakko - 1)
                            If InStr(1, wrk_str4, "@") <= 0 Then                             '括弧内に@が含まれていない
                                Call Calc_0(Mid(in_str2, start_kakko + 1, end_kakko - start_kakko - 1), Out_Answer, kakko_err)
                                If Len(kakko_err) > 0 Then
                                    err_mes = "<ｴﾗｰ:" & Trim(kakko_err) & "：計算ﾙｰﾁﾝ>"
                                    Exit Sub
                                End If

                                wrk_str4 = Trim(Out_Answer)
                                If start_kakko > 1 Then
                                    wrk_str1 = Trim(Mid(in_str2, 1, start_kakko - 1))
                                End If
                                If end_kakko < Len(in_str2) Then
                                    wrk_str3 = Trim(Mid(in_str2, end_kakko + 1))
                                End If

                                Dim wrk_out As String
                                wrk_out = wrk_str1 & wrk_str4 & wrk_str3
                                in_str2 = wrk_out
                            End If
                            Exit For
                        End If
                    Next
                    If InStr(in_str2, "(") = 0 And InStr(in_str2, ")") = 0 Then
                        Exit While
                    End If
                    j = j + 1
                    If j > 10000 Then
                        Exit While
                    End If

                End While
            End If

            If InStr(1, in_str2, "@") <> 0 Then
                Dim i_cnt As Integer = 0
                Dim e_flg As Boolean = True
                e_flg = True

                While e_flg = True

                    ReDim Youso(y_n)
                    Call Youso_Bunkai2(in_str2)

                    Dim div_num As Double
                    Dim div_org As Double
                    Dim ans_ss As String
                    Dim division_position As Integer           '@の値位置

                    div_org = 0.0
                    ans_ss = ""
                    division_position = 0
                    div_num = 0.0

                    '@割られる数検索
                    For i = 0 To y_n                                                  '　計算対象式

                        If InStr(1, Youso(i), "@") <> 0 Then
                            division_position = i
                            ans_ss = Youso(i)
                            div_num = Val(Mid(Youso(i), InStr(1, Youso(i), "@") + 1))
                            If i >= 2 Then
                                div_org = Val(Youso(i - 2))
                                Exit For
                            End If
                        End If
                    Next

                    If division_position < 2 Then                       '@の相手値が１番目
                        err_mes = "<ｴﾗｰ:＠で割られる対象数値が特定できません：計算ﾙｰﾁﾝ>"
                        Exit Sub
                    End If

                    If div_num > 0 Then '割る数が０でない

                        Dim div_int_val As Double
                        div_int_val = ToRoundDn(div_org / div_num, 0)               '小数点以下切捨て

                        Dim div_int_org As Double
                        Dim div_int_mod As Double
                        Dim div_int_low As Double
                        div_int_org = div_org / div_num
                        div_int_low = div_int_org - div_int_val
                        div_int_low += 0.0001
                        div_int_mod = ToRoundDn(div_int_low * 10, 0)
                        If div_int_mod > 0 Then                 'せいすう部有り
                            div_int_val += 2
                        Else                                    'せいすう部なし
                            div_int_val += 1
                        End If

                        Youso(division_position - 2) = div_int_val

                        Youso(division_position - 1) = ""
                        Youso(division_position) = ""
                        in_str2 = ""

                        For j = 0 To y_n                                                  '　計算対象式
                            If Len(Trim(Youso(j))) > 0 Then
                                in_str2 = in_str2 & Youso(j)
                            End If
                        Next
                    End If

                    If InStr(in_str2, "@") = 0 Then Exit While

                    i_cnt = i_cnt + 1
                    If i_cnt > 10000 Then Exit While
                End While
            End If

        End If
        Call Calculation_Line(in_str2, OutStr1, ret_str1)
        Out_ans = OutStr1
        err_mes = ret_str1

        If youso_sw = True Then
            For i = 0 To youso_cnt_org
                Ret_str = Ret_str & youso_org(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Looks up the anchorage multiple for code kig in steelBar_te. It checks, in order, that fc is
    ''' positive, that the bar diameter is positive, that the nominal size is longer than one
    ''' character, and that L3 is used only for parts whose name contains 梁, 床 or 階段. The first
    ''' steelBar_te row whose columns 0 and 1 enclose con_fc and that yields a value decides the
    ''' result.
    ''' </summary>
    Public Sub SteelBar_teicyaku(ByRef bui As String, ByRef kig As String, ByRef con_fc As Double, ByRef bar_skei As String, ByRef bar_dkei As Double, ByRef bar_kyoudo As String, ByRef ret_tei_bai As Double, ByRef ret_tei_len As Double, ByRef err_mes As String)
        err_mes = ""
        ret_tei_bai = 0.0
        ret_tei_len = 0.0

        If con_fc <= 0 Then
            err_mes = "ｺﾝｸﾘｰﾄFC<ｾﾞﾛ>以下です"
            Exit Sub
        End If
        If bar_dkei <= 0 Then
            err_mes = "鉄筋径<ｾﾞﾛ>以下です"
            Exit Sub
        End If
        If Len(Trim(bar_skei)) <= 1 Then
            err_mes = "鉄筋呼径<???>です"
            Exit Sub
        End If

        If InStr(1, kig, "L3") <> 0 Then
            If InStr(bui, "梁") <> 0 Then
            ElseIf InStr(bui, "床") <> 0 Then
            ElseIf InStr(bui, "階段") <> 0 Then
            Else
                err_mes = "梁･床･階段以外での<L3>は摘要外です"
                Exit Sub
            End If
        End If

        '鉄筋強度当てはめ
        Dim kyoudo_chi As Short = 0
        Dim kyoudo_flg As Boolean = False

        ' When bar_kyoudo is empty, the row whose column 4 equals bar_skei gives the grade from
        ' column 3, written back to the ByRef bar_kyoudo. An unknown size ends with 鉄筋材料未確定.
        If Len(Trim(bar_kyoudo)) <= 0 Then
            For kyoudo_chi = 0 To steelBar_za_gn
                If steelBar_za_kyo(4, kyoudo_chi) = bar_skei Then
                    bar_kyoudo = steelBar_za_kyo(3, kyoudo_chi)
                    kyoudo_flg = True
                    Exit For
                End If
            Next
        Else
            kyoudo_flg = True
        End If
        If kyoudo_flg = False Then
            err_mes = bar_skei & " 鉄筋材料未確定"
            Exit Sub
        End If

        kyoudo_flg = False
        For kyoudo_chi = 0 To steelBar_te_gn
            ' The range test is inclusive at both ends, so with rows covering 18 to 21 and 21 to
            ' 27, fc 21 matches the first row. The grade picks a block of five columns, in the
            ' order L1, L2, L2h, La, Lb: SD295A or SD295 use 2 to 6, SD345 7 to 11, SD390 12 to
            ' 16, SD490 17 to 21. Any other grade matches nothing, and the loop moves on to the
            ' next row.
            If con_fc >= Val(steelBar_te(0, kyoudo_chi)) And con_fc <= Val(steelBar_te(1, kyoudo_chi)) Then

                If kig = "L1" Or kig = "L2" Or kig = "L2h" Or kig = "La" Or kig = "Lb" Then
                    Select Case bar_kyoudo
                        Case "SD295A", "SD295"
                            If kig = "L1" Then
                                ret_tei_bai = Val(steelBar_te(2, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "L2" Then
                                ret_tei_bai = Val(steelBar_te(3, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "L2h" Then
                                ret_tei_bai = Val(steelBar_te(4, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "La" Then
                                ret_tei_bai = Val(steelBar_te(5, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "Lb" Then
                                ret_tei_bai = Val(steelBar_te(6, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            End If
                        Case "SD345"
                            If kig = "L1" Then
                                ret_tei_bai = Val(steelBar_te(7, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "L2" Then
                                ret_tei_bai = Val(steelBar_te(8, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "L2h" Then
                                ret_tei_bai = Val(steelBar_te(9, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "La" Then
                                ret_tei_bai = Val(steelBar_te(10, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "Lb" Then
                                ret_tei_bai = Val(steelBar_te(11, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            End If
                        Case "SD390"
                            If kig = "L1" Then
                                ret_tei_bai = Val(steelBar_te(12, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "L2" Then
                                ret_tei_bai = Val(steelBar_te(13, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "L2h" Then
                                ret_tei_bai = Val(steelBar_te(14, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "La" Then
                                ret_tei_bai = Val(steelBar_te(15, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "Lb" Then
                                ret_tei_bai = Val(steelBar_te(16, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            End If
                        Case "SD490"
                            If kig = "L1" Then
                                ret_tei_bai = Val(steelBar_te(17, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "L2" Then
                                ret_tei_bai = Val(steelBar_te(18, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "L2h" Then
                                ret_tei_bai = Val(steelBar_te(19, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "La" Then
                                ret_tei_bai = Val(steelBar_te(20, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            ElseIf kig = "Lb" Then
                                ret_tei_bai = Val(steelBar_te(21, kyoudo_chi))
                                kyoudo_flg = True
                                Exit For
                            End If
                    End Select
                Else
                    ' L3 and L3h are chosen by part name, checked as 梁, then 階段, then 床, so a name
                    ' holding both 梁 and 床 uses the beam column. L3h has no floor column, and for
                    ' a floor it matches nothing in this row.
                    If kig = "L3" And InStr(bui, "梁") Then
                        ret_tei_bai = Val(steelBar_te(22, kyoudo_chi))
                        kyoudo_flg = True
                        Exit For
                    ElseIf kig = "L3" And InStr(bui, "階段") Then
                        ret_tei_bai = Val(steelBar_te(22, kyoudo_chi))
                        kyoudo_flg = True
                        Exit For

                    ElseIf kig = "L3h" And InStr(bui, "梁") Then
                        ret_tei_bai = Val(steelBar_te(23, kyoudo_chi))
                        kyoudo_flg = True
                        Exit For
                    ElseIf kig = "L3h" And InStr(bui, "階段") Then
                        ret_tei_bai = Val(steelBar_te(23, kyoudo_chi))
                        kyoudo_flg = True
                        Exit For

                    ElseIf kig = "L3" And InStr(bui, "床") Then
                        ' Floor L3 compares the multiple times the diameter with the minimum
                        ' length in column 25. With 10 and 150, a 13 mm bar gives 130, so
                        ' ret_tei_len is 150; a 19 mm bar gives 190, so only the multiple is
                        ' returned. ret_tei_bai keeps the multiple in both cases, and callers use
                        ' ret_tei_len first when it is positive.
                        ret_tei_bai = Val(steelBar_te(24, kyoudo_chi))
                        Dim te_day As Double = Val(steelBar_te(24, kyoudo_chi)) * bar_dkei
                        If te_day > Val(steelBar_te(25, kyoudo_chi)) Then
                            ret_tei_bai = Val(steelBar_te(24, kyoudo_chi))
                        Else
                            ret_tei_len = Val(steelBar_te(25, kyoudo_chi))
                        End If
                        kyoudo_flg = True
                        Exit For
                    End If
                End If
            End If
        Next

        ' A multiple of 0 in the table is reported as an error even when a minimum length was
        ' found.
        If kyoudo_flg = False Then
            err_mes = "ｺﾝｸﾘｰﾄ強度と鉄筋強度の組合せより<L1,L2,L3>みあたらない"
            Exit Sub
        ElseIf ret_tei_bai = 0 Then
            err_mes = "ｺﾝｸﾘｰﾄ強度と鉄筋強度の組合せより<倍率(d)>がｾﾞﾛ"
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Splits in_data into Youso: each SP_kigou separator becomes its own token, and the text
    ''' between separators becomes one trimmed token. y_n is set to twice the separator count, an
    ''' upper bound with slack. 3+4*2 has two separators, so y_n is 4 and the tokens are 3, +, 4, *,
    ''' 2. (3+4) has three separators, so y_n is 6 and slots 0 to 4 are filled while 5 and 6 stay
    ''' empty. Without separators the whole text is Youso(0).
    ''' </summary>
    Public Sub Youso_Bunkai2(ByRef in_data As String)
        y_n = 0
        Dim j, i
        Dim tmp1, tmp2, tmp3, tmp4, tmp_Bunkai
        tmp1 = Len(in_data)
        For i = 1 To tmp1
            tmp2 = Mid(in_data, i, 1)
            For j = 0 To SP_kigou_n
                If SP_kigou(j) = tmp2 Then
                    tmp3 = 1
                    y_n = y_n + 1
                End If
            Next
        Next

        y_n = y_n * 2

        ReDim Youso(y_n)

        If y_n = 0 Then
            Youso(0) = in_data
        Else
            tmp_Bunkai = ""
            tmp4 = 0
            For i = 1 To tmp1
                tmp2 = Mid(in_data, i, 1)
                tmp3 = 0
                For j = 0 To SP_kigou_n
                    If tmp2 = SP_kigou(j) Then
                        If Len(tmp_Bunkai) > 0 Then
                            Youso(tmp4) = Trim(tmp_Bunkai)
                            tmp4 = tmp4 + 1
                            tmp_Bunkai = ""
                        End If
                        tmp3 = 1
                        Youso(tmp4) = Trim(tmp2)
                        tmp4 = tmp4 + 1
                        Exit For
                    Else
                        tmp3 = 0
                    End If
                Next
                ' A non-separator character, or the last character, is added to the buffer. The
                ' buffer is written out only when the last character is not a separator, so a
                ' trailing separator leaves nothing pending.
                If tmp3 = 0 Or i = tmp1 Then
                    tmp_Bunkai = tmp_Bunkai & tmp2
                End If
                If tmp3 = 0 And i = tmp1 Then
                    Youso(tmp4) = Trim(tmp_Bunkai)
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Formats In_suu as text with 0 to 6 decimals. In_keta is 切上 plus a count, which rounds with
    ''' ToRoundUp, or 切捨 plus a count, which uses ToRoundDn, or a plain count, which uses Trim_Keta.
    ''' Out_suu is set only by a matching case. Example: 切上3 uses ToRoundUp(In_suu, 3) with the
    ''' format 0.000. Text after the keyword that is not a number reads as 0 places.
    ''' </summary>
    Public Sub Beam_Adjustment(ByVal In_suu As Double, ByVal In_keta As String, ByRef Out_suu As String)
        Dim StrTemp As String
        Dim tmp_keta As Short

        '小数点以下桁数
        If InStr(1, In_keta, "切上") > 0 Then                               '切上
            tmp_keta = 0
            StrTemp = Mid(In_keta, InStr(1, In_keta, "切上") + 2)
            ' No digits after the keyword means 2 places, and 切上 is capped at 6 places. A negative
            ' count matches no case and leaves Out_suu as passed in. 切捨3 gives three places,
            ' "0.000".
            If Len(Trim(StrTemp)) <= 0 Then
                tmp_keta = 2
            ElseIf Val(StrTemp) > 6 Then
                tmp_keta = 6
            Else
                tmp_keta = Val(StrTemp)
            End If
            Select Case tmp_keta
                Case 0
                    Out_suu = Format(ToRoundUp(In_suu, 0), "0")
                Case 1
                    Out_suu = Format(ToRoundUp(In_suu, 1), "0.0")
                Case 2
                    Out_suu = Format(ToRoundUp(In_suu, 2), "0.00")
                Case 3
                    Out_suu = Format(ToRoundUp(In_suu, 3), "0.000")
                Case 4
                    Out_suu = Format(ToRoundUp(In_suu, 4), "0.0000")
                Case 5
                    Out_suu = Format(ToRoundUp(In_suu, 5), "0.00000")
                Case 6
                    Out_suu = Format(ToRoundUp(In_suu, 6), "0.000000")
            End Select
        ElseIf InStr(1, In_keta, "切捨") > 0 Then                           '切捨
            tmp_keta = 0
            StrTemp = Mid(In_keta, InStr(1, In_keta, "切捨") + 2)
            If Len(Trim(StrTemp)) <= 0 Then
                tmp_keta = 2
            ElseIf Val(StrTemp) > 6 Then
                tmp_keta = 6
            Else
                tmp_keta = Val(StrTemp)
            End If
            Select Case tmp_keta
                Case 0
                    Out_suu = Format(ToRoundDn(In_suu, 0), "0")
                Case 1
                    Out_suu = Format(ToRoundDn(In_suu, 1), "0.0")
                Case 2
                    Out_suu = Format(ToRoundDn(In_suu, 2), "0.00")
                Case 3
                    Out_suu = Format(ToRoundDn(In_suu, 3), "0.000")
                Case 4
                    Out_suu = Format(ToRoundDn(In_suu, 4), "0.0000")
                Case 5
                    Out_suu = Format(ToRoundDn(In_suu, 5), "0.00000")
                Case 6
                    Out_suu = Format(ToRoundDn(In_suu, 6), "0.000000")
            End Select
        Else                                                                            '通常
            ' A plain In_keta follows the same rules: blank means 2 places and anything above 6
            ' means 6, so 3 gives Trim_Keta(In_suu, 3) with the format 0.000.
            tmp_keta = 0
            If Len(Trim(In_keta)) <= 0 Then
                tmp_keta = 2
            ElseIf Val(In_keta) > 6 Then
                tmp_keta = 6
            Else
                tmp_keta = Val(In_keta)
            End If
            Select Case tmp_keta
                Case 0
                    Out_suu = Format(Trim_Keta(In_suu, 0), "0")
                Case 1
                    Out_suu = Format(Trim_Keta(In_suu, 1), "0.0")
                Case 2
                    Out_suu = Format(Trim_Keta(In_suu, 2), "0.00")
                Case 3
                    Out_suu = Format(Trim_Keta(In_suu, 3), "0.000")
                Case 4
                    Out_suu = Format(Trim_Keta(In_suu, 4), "0.0000")
                Case 5
                    Out_suu = Format(Trim_Keta(In_suu, 5), "0.00000")
                Case 6
                    Out_suu = Format(Trim_Keta(In_suu, 6), "0.000000")
            End Select
        End If
    End Sub

#End Region
    ''' <summary>
    ''' True for A to Z and for the full-width Ａ to Ｚ, U+FF21 to U+FF3A. Lower-case letters give
    ''' False, which is why most callers upper-case the character first.
    ''' </summary>
    Public Function IsUpperLatin(ByVal c As Char) As Boolean            '半角
        Return ("A"c <= c AndAlso c <= "Z"c) OrElse
           (&HFF21 <= AscW(c) AndAlso AscW(c) <= &HFF3A)        '全角
    End Function
    ''' <summary>
    ''' Returns Str cut or padded to exactly ByteCount bytes in Shift_JIS, for fixed-width text. A
    ''' blank Str becomes a space, and PadRight makes it at least ByteCount characters long, so at
    ''' least ByteCount bytes exist to decode. If the cut splits a two-byte character and the
    ''' decoded text re-encodes to more than ByteCount bytes, one byte less is decoded and a space
    ''' is appended.
    ''' </summary>
    Public Function FixStr(ByVal Str As String, ByVal ByteCount As Integer) As String
        '文字列の長さを調整する

        If Len(Trim(Str)) <= 0 Then Str = " "

        '指定されたbyte数にスペースを詰める
        Dim result As String = Str.PadRight(ByteCount)
        'Shift JISのバイト数返す
        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        'Shift JISでバイト列に
        Dim sjisBytes As Byte() = sjisEnc.GetBytes(result)
        'バイト列から文字列に戻す
        result = sjisEnc.GetString(sjisBytes, 0, ByteCount)
        If sjisEnc.GetByteCount(result) > ByteCount Then
            'マルチバイトの後半分が失われている場合は、前を一つ削って末尾をスペースにする
            result = sjisEnc.GetString(sjisBytes, 0, ByteCount - 1) &
                Space(1)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Counts Shift_JIS bytes: half-width characters count 1 and full-width ones 2, so A鉄 gives 3.
    ''' In VB, Nothing compares equal to an empty string, so it also returns 0.
    ''' </summary>
    Public Function LenB(ByVal stTarget As String) As Integer
        'Encoding を使用してバイト数を取得し返す
        '引数　対象となる文字列
        '戻り　バイト数

        '0文字なら 0 Byte を返す
        If stTarget = "" Then
            Return 0
        End If

        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function


    ''' <summary>
    ''' Builds one record per 部材符号 line of the foundation list, with column 0 of that line as the
    ''' symbol. A later 基礎形状 line fills the shape fields of the most recent record. Lines are
    ''' matched by substring anywhere in the line. A 基礎形状 line before the first 部材符号 line would use
    ''' index -1, so each record must start with its symbol line.
    ''' </summary>
    Public Sub Get_Fnd_Lst_Count()

        Fnd_n = 0
        ReDim Fnd_fu(Fnd_n)
        ReDim Fnd_bb(Fnd_n)
        ReDim Fnd_dd(Fnd_n)
        ReDim Fnd_dh(Fnd_n)
        ReDim Fnd_df(Fnd_n)
        ReDim Fnd_bh(Fnd_n)

        Dim f_path As String
        f_path = Data_Dir & "\" & Fnd_Ele_Lst_path
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub 'FND登録がまだ行われていない

        If FileLen(f_path) <= 0 Then Exit Sub 'FND登録がまだ行われていない

        '-----労務帳票での変換などに利用-------

        Dim AllArgc As Short = 20
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String

        line = ""
        FileOpen(201, f_path, OpenMode.Input)
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                Fnd_n = Fnd_n + 1
            Else
            End If
        End While
        ' The count becomes a last index, and j starts at -1 so that the first symbol line lands
        ' at index 0.
        If Fnd_n > 0 Then Fnd_n = Fnd_n - 1
        ReDim Fnd_fu(Fnd_n)
        ReDim Fnd_bb(Fnd_n)
        ReDim Fnd_dd(Fnd_n)
        ReDim Fnd_dh(Fnd_n)
        ReDim Fnd_df(Fnd_n)
        ReDim Fnd_bh(Fnd_n)
        Dim j As Integer    'FNDsu
        j = -1
        Seek(201, 1)          '先頭から1行目　結果..... 1始まり

        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                j = j + 1
                Fnd_fu(j) = ipAllArgv(0)
            End If
            If InStr(1, line, "基礎形状") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Fnd_bb(j) = ipAllArgv(2)
                Fnd_dd(j) = ipAllArgv(3)
                ' Fnd_dh adds columns 4 and 6 as numbers and stores the sum as text, so 800 and
                ' 200 give 1000; Fnd_bh keeps column 6 alone.
                Fnd_dh(j) = Val(ipAllArgv(4)) + Val(ipAllArgv(6))
                Fnd_df(j) = ipAllArgv(7)
                Fnd_bh(j) = ipAllArgv(6)
            End If
        End While
        FileClose(201)

    End Sub

    ''' <summary>
    ''' Uses the same two-pass record scheme for girders. RC梁幅 and RC梁背 lines give the width and
    ''' depth from column 2, a 梁種別 line gives columns 2 to 4, and an S母材 line gives the steel
    ''' section. One line may match several keywords and fill several fields.
    ''' </summary>
    Public Sub Get_Gir_Lst_Count()
        Gir_n = 0
        ReDim Gir_fu(Gir_n)
        ReDim Gir_bb(Gir_n)
        ReDim Gir_dd(Gir_n)
        ReDim Gir_sy(Gir_n)
        ReDim Gir_kz(Gir_n)
        ReDim Gir_fg(Gir_n)
        ReDim Gir_ste(Gir_n)

        Dim f_path As String
        f_path = Data_Dir & "\" & Gir_Ele_Lst_path
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub 'gir登録がまだ行われていない
        If FileLen(f_path) <= 0 Then Exit Sub 'gir登録がまだ行われていない

        '-----労務帳票での変換などに利用-------
        Dim AllArgc As Short = 20
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String

        line = ""
        FileOpen(201, f_path, OpenMode.Input)
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                Gir_n = Gir_n + 1
            Else
            End If
        End While
        If Gir_n > 0 Then Gir_n = Gir_n - 1
        ReDim Gir_fu(Gir_n)
        ReDim Gir_bb(Gir_n)
        ReDim Gir_dd(Gir_n)
        ReDim Gir_sy(Gir_n)
        ReDim Gir_kz(Gir_n)
        ReDim Gir_fg(Gir_n)
        ReDim Gir_ste(Gir_n)
        Dim j As Integer
        j = -1
        Seek(201, 1)          '先頭から1行目　結果..... 1始まり
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                j = j + 1
                Gir_fu(j) = ipAllArgv(0)
            End If
            If InStr(1, line, "RC梁幅") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Gir_bb(j) = ipAllArgv(2)
            End If
            If InStr(1, line, "RC梁背") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Gir_dd(j) = ipAllArgv(2)
            End If
            If InStr(1, line, "梁種別") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Gir_sy(j) = ipAllArgv(2)
                Gir_kz(j) = ipAllArgv(3)
                Gir_fg(j) = ipAllArgv(4)
            End If
            If InStr(1, line, "S母材") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                ' The steel section comes from column 3 if it is non-empty, else column 2, else
                ' column 4; when all three are empty the earlier value stays.
                If Len(ipAllArgv(3)) > 0 Then
                    Gir_ste(j) = ipAllArgv(3)
                ElseIf Len(ipAllArgv(2)) > 0 Then
                    Gir_ste(j) = ipAllArgv(2)
                ElseIf Len(ipAllArgv(4)) > 0 Then
                    Gir_ste(j) = ipAllArgv(4)
                End If
            End If
        End While
        FileClose(201)

    End Sub

    ''' <summary>
    ''' Same scheme for the Gmas list. A line containing 形式 sets Gmas_ps from column 2, and a line
    ''' containing 断面 sets the depth, width and length from columns 2, 3 and 5. Matching is by
    ''' substring, so the order of these tests does not matter when a line holds both words.
    ''' </summary>
    Public Sub Get_Gmas_Lst_Count()
        Gmas_n = 0
        ReDim Gmas_fu(Gmas_n)
        ReDim Gmas_bb(Gmas_n)
        ReDim Gmas_dd(Gmas_n)
        ReDim Gmas_ll(Gmas_n)
        ReDim Gmas_ps(Gmas_n)

        Dim f_path As String
        f_path = Data_Dir & "\" & Gmas_Ele_Lst_path
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub 'gmas登録がまだ行われていない
        If FileLen(f_path) <= 0 Then Exit Sub 'gmas登録がまだ行われていない


        '-----労務帳票での変換などに利用-------
        Dim AllArgc As Short = 25
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String

        line = ""
        FileOpen(201, f_path, OpenMode.Input)
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                Gmas_n = Gmas_n + 1
            Else
            End If
        End While
        If Gmas_n > 0 Then Gmas_n = Gmas_n - 1
        ReDim Gmas_fu(Gmas_n)
        ReDim Gmas_bb(Gmas_n)
        ReDim Gmas_dd(Gmas_n)
        ReDim Gmas_ll(Gmas_n)
        ReDim Gmas_ps(Gmas_n)
        Dim j As Integer
        j = -1
        Seek(201, 1)          '先頭から1行目　結果..... 1始まり

        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                j = j + 1
                Gmas_fu(j) = ipAllArgv(0)
            End If
            If InStr(1, line, "形式") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Gmas_ps(j) = ipAllArgv(2)
            End If
            If InStr(1, line, "断面") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Gmas_dd(j) = ipAllArgv(2)
                Gmas_bb(j) = ipAllArgv(3)
                Gmas_ll(j) = ipAllArgv(5)
            End If
        End While
        FileClose(201)
    End Sub
    ''' <summary>
    ''' Column records: RC柱幅 and RC柱背 lines give the width and depth from column 2, and an S母材 line
    ''' gives the X and Y steel sections from columns 2 and 4.
    ''' </summary>
    Public Sub Get_Col_Lst_Count()
        Col_n = 0
        ReDim Col_fu(Col_n)
        ReDim Col_bb(Col_n)
        ReDim Col_dd(Col_n)
        ReDim Col_ste_x(Col_n)
        ReDim Col_ste_y(Col_n)

        Dim f_path As String
        f_path = Data_Dir & "\" & Col_Ele_Lst_path
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub 'Col登録がまだ行われていない
        If FileLen(f_path) <= 0 Then Exit Sub 'Col登録がまだ行われていない

        '-----労務帳票での変換などに利用-------
        Dim AllArgc As Short = 20
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String
        line = ""
        FileOpen(201, f_path, OpenMode.Input)
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                Col_n = Col_n + 1
            Else
            End If
        End While
        If Col_n > 0 Then Col_n = Col_n - 1
        ReDim Col_fu(Col_n)
        ReDim Col_bb(Col_n)
        ReDim Col_dd(Col_n)
        ReDim Col_ste_x(Col_n)
        ReDim Col_ste_y(Col_n)
        Dim j As Integer
        j = -1
        Seek(201, 1)          '先頭から1行目　結果..... 1始まり
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                j = j + 1
                Col_fu(j) = ipAllArgv(0)
            End If
            If InStr(1, line, "RC柱幅") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Col_bb(j) = ipAllArgv(2)
            End If
            If InStr(1, line, "RC柱背") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Col_dd(j) = ipAllArgv(2)
            End If
            If InStr(1, line, "S母材") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Col_ste_x(j) = ipAllArgv(2)
                Col_ste_y(j) = ipAllArgv(4)
            End If
        End While
        FileClose(201)
    End Sub
    ''' <summary>
    ''' Floor records: a 分割数 line stores its column 4 in Flo_kz for the current symbol.
    ''' </summary>
    Public Sub Get_Flo_Lst_Count()
        Flo_n = 0
        ReDim Flo_fu(Flo_n)
        ReDim Flo_kz(Flo_n)
        Dim f_path As String
        f_path = Data_Dir & "\" & Flo_Ele_Lst_path
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub 'flo登録がまだ行われていない
        If FileLen(f_path) <= 0 Then Exit Sub 'flo登録がまだ行われていない

        '-----労務帳票での変換などに利用-------
        Dim AllArgc As Short = 20
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String
        line = ""
        FileOpen(201, f_path, OpenMode.Input)
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                Flo_n = Flo_n + 1
            Else
            End If
        End While
        If Flo_n > 0 Then Flo_n = Flo_n - 1
        ReDim Flo_fu(Flo_n)
        ReDim Flo_kz(Flo_n)
        Dim j As Integer
        j = -1
        Seek(201, 1)          '先頭から1行目　結果..... 1始まり
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                j = j + 1
                Flo_fu(j) = ipAllArgv(0)
            End If
            If InStr(1, line, "分割数") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Flo_kz(j) = ipAllArgv(4)
            End If
        End While
        FileClose(201)
    End Sub
    ''' <summary>
    ''' Slab records: any line containing 厚 sets Slb_at from column 2, including a symbol line whose
    ''' own text contains 厚.
    ''' </summary>
    Public Sub Get_Slb_Lst_Count()
        Slb_n = 0
        ReDim Slb_fu(Slb_n)
        ReDim Slb_at(Slb_n)
        Dim f_path As String
        f_path = Data_Dir & "\" & Slb_Ele_Lst_path
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub 'slb登録がまだ行われていない
        If FileLen(f_path) <= 0 Then Exit Sub 'slb登録がまだ行われていない

        '-----労務帳票での変換などに利用-------
        Dim AllArgc As Short = 20
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String
        line = ""
        FileOpen(201, f_path, OpenMode.Input)
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                Slb_n = Slb_n + 1
            Else
            End If
        End While
        If Slb_n > 0 Then Slb_n = Slb_n - 1
        ReDim Slb_fu(Slb_n)
        ReDim Slb_at(Slb_n)
        Dim j As Integer
        j = -1
        Seek(201, 1)          '先頭から1行目　結果..... 1始まり
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                j = j + 1
                Slb_fu(j) = ipAllArgv(0)
            End If
            If InStr(1, line, "厚") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Slb_at(j) = ipAllArgv(2)
            End If
        End While
        FileClose(201)
    End Sub
    ''' <summary>
    ''' Only symbol lines are used; column 2 of the same line gives the name.
    ''' </summary>
    Public Sub Get_Cig_Lst_Count()
        Cig_n = 0
        ReDim Cig_fu(Cig_n)
        ReDim Cig_nm(Cig_n)
        Dim f_path As String
        f_path = Data_Dir & "\" & Cig_Ele_Lst_path
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub 'Cig登録がまだ行われていない
        If FileLen(f_path) <= 0 Then Exit Sub 'Cig登録がまだ行われていない

        '-----労務帳票での変換などに利用-------
        Dim AllArgc As Short = 20
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String
        line = ""
        FileOpen(201, f_path, OpenMode.Input)
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                Cig_n = Cig_n + 1
            Else
            End If
        End While
        If Cig_n > 0 Then Cig_n = Cig_n - 1
        ReDim Cig_fu(Cig_n)
        ReDim Cig_nm(Cig_n)
        Dim j As Integer
        j = -1
        Seek(201, 1)          '先頭から1行目　結果..... 1始まり
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                j = j + 1
                Cig_fu(j) = ipAllArgv(0)
                Cig_nm(j) = ipAllArgv(2)
            End If
        End While
        FileClose(201)
    End Sub
    ''' <summary>
    ''' Wall plate records: a 壁厚 line gives the thickness in column 2. Get_Wal_Lst_Count reads these
    ''' lists, so this routine must run before it.
    ''' </summary>
    Public Sub Get_Wpl_Lst_Count()
        Wpl_n = 0
        ReDim Wpl_fu(Wpl_n)
        ReDim Wpl_at(Wpl_n)
        Dim f_path As String
        f_path = Data_Dir & "\" & Wpl_Ele_Lst_path
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub 'Wpl登録がまだ行われていない
        If FileLen(f_path) <= 0 Then Exit Sub 'Wpl登録がまだ行われていない

        '-----労務帳票での変換などに利用-------
        Dim AllArgc As Short = 20
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String
        line = ""
        FileOpen(201, f_path, OpenMode.Input)
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                Wpl_n = Wpl_n + 1
            Else
            End If
        End While
        If Wpl_n > 0 Then Wpl_n = Wpl_n - 1
        ReDim Wpl_fu(Wpl_n)
        ReDim Wpl_at(Wpl_n)
        Dim j As Integer
        j = -1
        Seek(201, 1)          '先頭から1行目　結果..... 1始まり
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                j = j + 1
                Wpl_fu(j) = ipAllArgv(0)
            End If
            If InStr(1, line, "壁厚") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Wpl_at(j) = ipAllArgv(2)
            End If
        End While
        FileClose(201)
    End Sub
    ''' <summary>
    ''' Wall records: a 壁板 line names the plate in column 2, and its thickness is looked up in
    ''' Wpl_fu, so Get_Wpl_Lst_Count must have run first. A plate with no match leaves Wal_Wat empty
    ''' for that wall.
    ''' </summary>
    Public Sub Get_Wal_Lst_Count()
        Wal_n = 0
        ReDim Wal_fu(Wal_n)
        ReDim Wal_Wfu(Wal_n)
        ReDim Wal_Wat(Wal_n)

        Dim f_path As String
        f_path = Data_Dir & "\" & Wal_Ele_Lst_path
        If Len(Dir(f_path, vbNormal)) <= 0 Then Exit Sub 'wal登録がまだ行われていない
        If FileLen(f_path) <= 0 Then Exit Sub 'wal登録がまだ行われていない

        '-----労務帳票での変換などに利用-------
        Dim AllArgc As Short = 20
        Dim ipAllArgv(AllArgc) As Object
        Dim line As String
        line = ""
        FileOpen(201, f_path, OpenMode.Input)
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                Wal_n = Wal_n + 1
            Else
            End If
        End While
        If Wal_n > 0 Then Wal_n = Wal_n - 1
        ReDim Wal_fu(Wal_n)
        ReDim Wal_Wfu(Wal_n)
        ReDim Wal_Wat(Wal_n)
        Dim j As Integer
        Dim k As Integer
        j = -1
        Seek(201, 1)          '先頭から1行目　結果..... 1始まり
        While Not EOF(201)
            line = LineInput(201)
            If InStr(1, line, "部材符号") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                j = j + 1
                Wal_fu(j) = ipAllArgv(0)
            End If
            If InStr(1, line, "壁板") <> 0 Then
                ReDim ipAllArgv(AllArgc)
                Line_Analysis_IO(line, ipAllArgv, AllArgc)
                Wal_Wfu(j) = ipAllArgv(2)
                ' The first Wpl_fu equal to the plate name wins, and the comparison is exact,
                ' spaces included.
                For k = 0 To Wpl_n
                    If Wal_Wfu(j) = Wpl_fu(k) Then
                        Wal_Wat(j) = Wpl_at(k)
                        Exit For
                    End If
                Next
            End If
        End While
        FileClose(201)
    End Sub

End Module
