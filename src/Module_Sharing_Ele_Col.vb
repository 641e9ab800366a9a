' Holds one column element's attributes as module-level strings and moves them between memory and
' per-mark temporary files under Data_Dir\Temp. Col_Ele_Development splits a source file into one
' Col_Ele_<code>.tmp per member mark. Col_Ele_Put writes the current fields out as one such file,
' and Col_Ele_Get clears the fields and refills them from one. Because the fields are shared
' state, a Get overwrites whatever a previous Get or an in-progress edit left there, and a Put
' writes whatever is present at the moment of the call. Each record is one line of Ele_k-separated
' values, led by a placement prefix and a record name.
Option Strict Off
Option Explicit On
Module Module_Sharing_Ele_Col
    '柱一般部登録
    Public Col_Ele_Lst_path As String = "Col_Ele_Lst.dat"

    Public Col_Kai As String
    Public Col_Fug As String '符号
    Public Col_Sfu As String '作図符号(配置階用)
    Public Col_G_b As String
    Public Col_Koz As String
    Public Col_Bui As String
    Public Col_dammy As String
    Public Col_Rc_Pos As String
    ''' <summary>
    ''' Each (1) array holds two entries, indices 0 and 1, which Col_Ele_Put writes and Col_Ele_Get
    ''' reads as adjacent values in a single record line.
    ''' </summary>
    Public Col_Rc_Ps(1) As String
    Public Col_Rc_Bb(1) As String
    Public Col_Rc_Dd(1) As String
    Public Col_Bar_k As String
    Public Col_Bar_z As String
    Public Col_Bar_x(1) As String
    Public Col_Bar_y(1) As String
    Public Col_Bar_jnt As String
    Public Col_Bar_tei As String
    Public Col_Bar_kag As String
    Public Col_Hop_k(1) As String
    Public Col_Hop_z(1) As String
    Public Col_Hop_x(1) As String
    Public Col_Hop_y(1) As String
    Public Col_Hop_p(1) As String
    Public Col_Hop_t(1) As String
    Public Col_Pan_k(1) As String
    Public Col_Pan_z(1) As String
    Public Col_Pan_x(1) As String
    Public Col_Pan_y(1) As String
    Public Col_Pan_p(1) As String
    Public Col_Pan_t(1) As String
    Public Col_Fc_lvl As String
    Public Col_Fc_thp As String
    Public Col_Bar2_k As String
    Public Col_Bar2_z As String
    Public Col_Bar2_x As String
    Public Col_Bar2_y As String
    Public Col_Bar2_jnt As String
    Public Col_Bar2_tei As String
    Public Col_Bar2_kag As String
    Public Col_Hoj_k As String
    Public Col_Hoj_z As String
    Public Col_Hoj_x As String
    Public Col_Hoj_y As String
    Public Col_Hoj_jnt As String
    Public Col_Hoj_teiU As String
    Public Col_Hoj_teiD As String
    Public Col_Sin_k As String
    Public Col_Sin_z As String
    Public Col_Sin_x As String
    Public Col_Sin_y As String
    Public Col_Sin_kx As String
    Public Col_Sin_ky As String
    Public Col_Sin_jnt As String
    Public Col_Sin_tei As String
    Public Col_Sin_kag As String
    Public Col_Ste_Pos As String
    Public Col_Ste_Ps(1) As String
    Public Col_Ste_kzx(1) As String
    Public Col_Ste_kzy(1) As String
    Public Col_Ste_zfx(1) As String
    Public Col_Ste_zfy(1) As String
    Public Col_Ste_zwx(1) As String
    Public Col_Ste_zwy(1) As String
    Public Col_Ste_cvx(1) As String
    Public Col_Ste_cvy(1) As String
    Public Col_Ste_snx(1) As String
    Public Col_Ste_sny(1) As String
    Public Col_Src_typ As String
    Public Col_Dhp_typ As String
    Public Col_Dhp_k As String
    Public Col_Dhp_z As String
    Public Col_Dhp_xn As String
    Public Col_Dhp_yn As String
    Public Col_Dhp_p As String
    Public Col_Ste_jtx As String
    Public Col_Ste_jty As String
    Public Col_Ste_jnl As String

    Public Col_Src_Bas As String
    Public Col_Bpl_nam As String
    Public Col_Bpl_lvl As String
    Public Col_Fcon As String
    Public Col_Fwak As String
    Public Col_FwakR As String
    Public Col_Ccon As String
    Public Col_Cwak As String
    Public Col_CwakR As String
    ''' <summary>
    ''' Col_Ele_Get sets this to True only when the data came from the file for the mark with a
    ''' leading "0". Col_Ele_Clr leaves it alone, and Col_Ele_Get resets it itself at the start.
    ''' </summary>
    Public Col_Zero_Flg As Boolean
    ''' <summary>
    ''' Leading part of every line Col_Ele_Put writes. Col_Ele_Clr does not reset it, and
    ''' Col_Ele_Get assigns it only after a file has been found, so an early exit leaves the
    ''' previous value in place.
    ''' </summary>
    Public Col_Bfu As String

    '柱一般部変数クリア
    Public Sub Col_Ele_Clr()
        ' Resets the element fields so a new load starts from blanks. Col_Ele_Get depends on this
        ' so that records missing from a file come out empty rather than carrying over from the
        ' last mark loaded.
        Col_Kai = ""
        Col_Fug = ""
        Col_Sfu = ""
        Col_G_b = ""
        Col_Koz = ""
        Col_Bui = ""
        Col_dammy = ""
        Col_Rc_Pos = ""
        Col_Bar_k = ""
        Col_Bar_z = ""
        ' Both slots of every two-entry array are blanked here. A new paired array must be added
        ' to this loop as well as to Put and Get.
        Dim i As Short
        For i = 0 To 1
            Col_Rc_Ps(i) = ""
            Col_Rc_Bb(i) = ""
            Col_Rc_Dd(i) = ""
            Col_Bar_x(i) = ""
            Col_Bar_y(i) = ""
            Col_Hop_k(i) = ""
            Col_Hop_z(i) = ""
            Col_Hop_x(i) = ""
            Col_Hop_y(i) = ""
            Col_Hop_p(i) = ""
            Col_Hop_t(i) = ""
            Col_Pan_k(i) = ""
            Col_Pan_z(i) = ""
            Col_Pan_x(i) = ""
            Col_Pan_y(i) = ""
            Col_Pan_p(i) = ""
            Col_Pan_t(i) = ""
            Col_Ste_Ps(i) = ""
            Col_Ste_kzx(i) = ""
            Col_Ste_kzy(i) = ""
            Col_Ste_zfx(i) = ""
            Col_Ste_zfy(i) = ""
            Col_Ste_zwx(i) = ""
            Col_Ste_zwy(i) = ""
            Col_Ste_cvx(i) = ""
            Col_Ste_cvy(i) = ""
            Col_Ste_snx(i) = ""
            Col_Ste_sny(i) = ""
        Next i
        Col_Fc_lvl = ""
        Col_Fc_thp = ""
        Col_Bar_jnt = ""
        Col_Bar_tei = ""
        Col_Bar_kag = ""
        Col_Bar2_k = ""
        Col_Bar2_z = ""
        Col_Bar2_x = ""
        Col_Bar2_y = ""
        Col_Bar2_jnt = ""
        Col_Bar2_tei = ""
        Col_Bar2_kag = ""
        Col_Hoj_k = ""
        Col_Hoj_z = ""
        Col_Hoj_x = ""
        Col_Hoj_y = ""
        Col_Hoj_jnt = ""
        Col_Hoj_teiU = ""
        Col_Hoj_teiD = ""
        Col_Sin_k = ""
        Col_Sin_z = ""
        Col_Sin_x = ""
        Col_Sin_y = ""
        Col_Sin_kx = ""
        Col_Sin_ky = ""
        Col_Sin_jnt = ""
        Col_Sin_tei = ""
        Col_Sin_kag = ""
        ' Unlike the other fields, the hoop type is reset to a single full-width space. After a
        ' clear it is therefore not zero-length, and Col_Ele_Put writes that space if nothing
        ' replaces it.
        Col_Dhp_typ = "　"
        Col_Dhp_k = ""
        Col_Dhp_z = ""
        Col_Dhp_p = ""
        Col_Dhp_xn = ""
        Col_Dhp_yn = ""
        Col_Ste_Pos = ""
        Col_Ste_jtx = ""
        Col_Ste_jty = ""
        Col_Ste_jnl = ""
        Col_Src_typ = ""
        Col_Src_Bas = ""
        Col_Bpl_nam = ""
        Col_Bpl_lvl = ""
        Col_Fcon = ""
        Col_Fwak = ""
        Col_FwakR = ""
        Col_Ccon = ""
        Col_Cwak = ""
        Col_CwakR = ""
    End Sub


    '柱一般部基ファイル2次開発
    '**************************************************
    '*	Col_Ele_Development(In_path)
    '*		In_path	: 入力パス
    '**************************************************
    Public Sub Col_Ele_Development(ByVal In_path As String)
        ' Splits the input file into one temp file per mark. Each block that starts with a 部材符号
        ' line goes to Col_Ele_<code>.tmp, where the code comes from Set_Ident_Code on the mark,
        ' ready for Col_Ele_Get.
        Dim data As String
        Dim Bkai As String
        Dim fug As String
        ' When the file is missing or empty nothing happens, and no temp files are created or
        ' changed.
        If Len(Dir(In_path, vbNormal)) > 0 Then
            If FileLen(In_path) > 0 Then
                FileOpen(11, In_path, OpenMode.Input)
                Try
                Bkai = ""
                ' Bkai holds the mark whose temp file is currently open on number 201. An empty
                ' value means none is open yet, so lines before the first 部材符号 line are dropped.
                Do While EOF(11) = False
                    data = LineInput(11)
                    ' Only lines containing the Ele_k separator are records; others, such as blank
                    ' lines, are skipped.
                    If InStr(1, data, Ele_k) <> 0 Then  'データの場合のみ
                        '区分
                        fug = ""
                        ' The mark is the text before the first separator. For a line built as 1C1
                        ' & Ele_k & 部材符号 & ..., InStr returns 4 and Mid takes the first 3
                        ' characters, 1C1.
                        fug = Mid(data, 1, InStr(1, data, Ele_k) - 1)
                        ' A line that starts with the separator, or with blanks only, has no mark
                        ' and is ignored.
                        If Len(Trim(fug)) > 0 Then
                            '柱一般部
                            If InStr(1, data, "部材符号") <> 0 Then
                                ' The previous mark's file is closed before number 201 is reopened.
                                If Bkai.Length > 0 Then
                                    FileClose(201)
                                End If
                                ' A line containing 部材符号 anywhere starts a new block. The
                                ' untrimmed prefix is kept, so later lines join this block only if
                                ' their prefix matches character for character, spaces included.
                                Bkai = fug
                                Dim path As String

                                ' The path must match what Col_Ele_Put and Col_Ele_Get build for
                                ' the same mark, since they find the file by this name alone.
                                path = Data_Dir & "\Temp\Col_Ele_" & Set_Ident_Code(Bkai) & ".tmp"
                                ' Output mode truncates. If the same mark has a second 部材符号 line
                                ' later in the input, its file is rewritten and only the last
                                ' block survives.
                                FileOpen(201, path, OpenMode.Output)

                                PrintLine(201, data)
                            Else
                                ' Lines for another mark that appear inside this block are dropped
                                ' rather than routed to their own file.
                                If fug = Bkai Then
                                    PrintLine(201, data)
                                End If
                            End If
                        End If
                    End If
                Loop
                Finally
                ' Both numbers are closed even when reading fails partway, so later FileOpen calls
                ' on 11 or 201 are not blocked by a file left open.
                FileClose(201)
                FileClose(11)
                End Try
            End If
        End If
    End Sub


    '柱一般部出力
    '**************************************************
    '*	Col_Ele_Put(In_fug)
    '*	機能：柱一般部を出力する
    '*		In_fug	: 符号
    '**************************************************
    Public Sub Col_Ele_Put(ByVal In_fug As String)
        ' Writes the current field values as a complete record set for In_fug, replacing any
        ' existing temp file for that mark. Every record line is written even when its fields are
        ' empty.
        Dim BasNam As String    'レコードの基本属性名
        Dim ObjNam As String    'オブジェクト
        Dim path As String      '一時ファイル
        Dim data As String      '一時ファイルデータ

        ' An empty mark writes nothing, so no file is created from an empty code.
        If Len(In_fug) <= 0 Then Exit Sub

        ' Every line starts with Col_Bfu, not In_fug, so the prefix comes from the last
        ' Col_Ele_Get or from the caller setting Col_Bfu beforehand. For example, with Col_Bfu of
        ' " 2C1 " each line begins 2C1 & Ele_k.
        BasNam = Trim(Col_Bfu) & Ele_k      '配置階

        'ファイルオープン
        ObjNam = ""
        path = Data_Dir & "\Temp\Col_Ele_" & Set_Ident_Code(In_fug) & ".tmp"
        ' Output mode replaces the whole file, so fields left blank here erase whatever the file
        ' held before.
        FileOpen(11, path, OpenMode.Output)

        '部材名称
        ObjNam = "部材符号"
        ' Field order in each line is the contract with Col_Ele_Get, which reads by position: the
        ' first value after the name lands in item(2), the next in item(3), and so on.
        data = BasNam & ObjNam & Ele_k & Col_Kai & Ele_k & Col_Fug
        PrintLine(11, data)

        '作図符号(配置階用)
        ObjNam = "作図符号"
        data = BasNam & ObjNam & Ele_k & Col_Sfu
        PrintLine(11, data)

        '柱種別
        ObjNam = "柱種別"
        data = BasNam & ObjNam & Ele_k & Col_G_b & Ele_k & Col_Koz & Ele_k & Col_Bui
        PrintLine(11, data)

        '柱ダミー
        ObjNam = "ダミー"
        data = BasNam & ObjNam & Ele_k & Col_dammy
        PrintLine(11, data)

        'RC断面種類
        ObjNam = "RC断面種類"
        data = BasNam & ObjNam & Ele_k & Col_Rc_Pos
        PrintLine(11, data)

        'RC位置
        ObjNam = "RC位置"
        data = BasNam & ObjNam & Ele_k & Col_Rc_Ps(0) & Ele_k & Col_Rc_Ps(1)
        PrintLine(11, data)

        'RC柱幅
        ObjNam = "RC柱幅"
        data = BasNam & ObjNam & Ele_k & Col_Rc_Bb(0) & Ele_k & Col_Rc_Bb(1)
        PrintLine(11, data)

        'RC柱背
        ObjNam = "RC柱背"
        data = BasNam & ObjNam & Ele_k & Col_Rc_Dd(0) & Ele_k & Col_Rc_Dd(1)
        PrintLine(11, data)

        'RC主筋径
        ObjNam = "RC主筋径"
        data = BasNam & ObjNam & Ele_k & Col_Bar_k & Ele_k & Col_Bar_z & Ele_k & Col_Bar_jnt & Ele_k & Col_Bar_tei & Ele_k & Col_Bar_kag
        PrintLine(11, data)

        'RC主筋X本数
        ObjNam = "RC主筋X本数"
        data = BasNam & ObjNam & Ele_k & Col_Bar_x(0) & Ele_k & Col_Bar_x(1)
        PrintLine(11, data)

        'RC主筋Y本数
        ObjNam = "RC主筋Y本数"
        data = BasNam & ObjNam & Ele_k & Col_Bar_y(0) & Ele_k & Col_Bar_y(1)
        PrintLine(11, data)

        'RCHOOP径
        ObjNam = "RCHOOP径"
        ' The paired hoop diameters are written as both k slots and then both z slots. The counts
        ' below instead interleave x and y per slot, and Col_Ele_Get reads each in the same
        ' interleaving.
        data = BasNam & ObjNam & Ele_k & Col_Hop_k(0) & Ele_k & Col_Hop_k(1) & Ele_k & Col_Hop_z(0) & Ele_k & Col_Hop_z(1)
        PrintLine(11, data)

        'RCHOOP本数
        ObjNam = "RCHOOP本数"
        data = BasNam & ObjNam & Ele_k & Col_Hop_x(0) & Ele_k & Col_Hop_y(0) & Ele_k & Col_Hop_x(1) & Ele_k & Col_Hop_y(1)
        PrintLine(11, data)

        'RCHOOPﾋﾟｯﾁ
        ObjNam = "RCHOOPﾋﾟｯﾁ"
        data = BasNam & ObjNam & Ele_k & Col_Hop_p(0) & Ele_k & Col_Hop_p(1)
        PrintLine(11, data)

        'RCHOOP形式
        ObjNam = "RCHOOP形式"
        data = BasNam & ObjNam & Ele_k & Col_Hop_t(0) & Ele_k & Col_Hop_t(1)
        PrintLine(11, data)

        'RCﾊﾟﾈﾙ径
        ObjNam = "RCﾊﾟﾈﾙ径"
        data = BasNam & ObjNam & Ele_k & Col_Pan_k(0) & Ele_k & Col_Pan_k(1) & Ele_k & Col_Pan_z(0) & Ele_k & Col_Pan_z(1)
        PrintLine(11, data)

        'RCﾊﾟﾈﾙ本数
        ObjNam = "RCﾊﾟﾈﾙ本数"
        data = BasNam & ObjNam & Ele_k & Col_Pan_x(0) & Ele_k & Col_Pan_y(0) & Ele_k & Col_Pan_x(1) & Ele_k & Col_Pan_y(1)
        PrintLine(11, data)

        'RCﾊﾟﾈﾙﾋﾟｯﾁ
        ObjNam = "RCﾊﾟﾈﾙﾋﾟｯﾁ"
        data = BasNam & ObjNam & Ele_k & Col_Pan_p(0) & Ele_k & Col_Pan_p(1)
        PrintLine(11, data)

        'RCﾊﾟﾈﾙ形式
        ObjNam = "RCﾊﾟﾈﾙ形式"
        data = BasNam & ObjNam & Ele_k & Col_Pan_t(0) & Ele_k & Col_Pan_t(1)
        PrintLine(11, data)

        'RC基礎柱天端ﾚﾍﾞﾙ
        ObjNam = "RC基礎柱天端ﾚﾍﾞﾙ"
        data = BasNam & ObjNam & Ele_k & Col_Fc_lvl & Ele_k & Col_Fc_thp
        PrintLine(11, data)

        'RC第二主筋
        ObjNam = "RC第二主筋"
        ' Here the count fields come before z, unlike the main bar line above, which puts z
        ' second. Get mirrors each order, so writer and reader must be changed together.
        data = BasNam & ObjNam & Ele_k & Col_Bar2_k & Ele_k & Col_Bar2_x & Ele_k & Col_Bar2_y & Ele_k & Col_Bar2_z & Ele_k & Col_Bar2_jnt & Ele_k & Col_Bar2_tei & Ele_k & Col_Bar2_kag
        PrintLine(11, data)

        'RC補助筋
        ObjNam = "RC補助筋"
        data = BasNam & ObjNam & Ele_k & Col_Hoj_k & Ele_k & Col_Hoj_x & Ele_k & Col_Hoj_y & Ele_k & Col_Hoj_z & Ele_k & Col_Hoj_jnt & Ele_k & Col_Hoj_teiU & Ele_k & Col_Hoj_teiD
        PrintLine(11, data)

        'RC芯筋
        ObjNam = "RC芯筋"
        data = BasNam & ObjNam & Ele_k & Col_Sin_k & Ele_k & Col_Sin_x & Ele_k & Col_Sin_y & Ele_k & Col_Sin_kx & Ele_k & Col_Sin_ky & Ele_k & Col_Sin_z & Ele_k & Col_Sin_jnt & Ele_k & Col_Sin_tei & Ele_k & Col_Sin_kag
        PrintLine(11, data)

        'ﾀﾞｲﾔﾌｰﾌﾟ
        ObjNam = "ﾀﾞｲﾔﾌｰﾌﾟ"
        ' Col_Dhp_typ goes first. After a clear with no load it is the single full-width space,
        ' not an empty value.
        data = BasNam & ObjNam & Ele_k & Col_Dhp_typ & Ele_k & Col_Dhp_k & Ele_k & Col_Dhp_z & Ele_k & Col_Dhp_p & Ele_k & Col_Dhp_xn & Ele_k & Col_Dhp_yn
        PrintLine(11, data)

        'S断面種類
        ObjNam = "S断面種類"
        ' Only Col_Ste_Pos is written here; Col_Src_typ goes out on the SRC line further down.
        data = BasNam & ObjNam & Ele_k & Col_Ste_Pos
        PrintLine(11, data)

        'S位置
        ObjNam = "S位置"
        data = BasNam & ObjNam & Ele_k & Col_Ste_Ps(0) & Ele_k & Col_Ste_Ps(1)
        PrintLine(11, data)

        'S母材
        ObjNam = "S母材"
        data = BasNam & ObjNam & Ele_k & Col_Ste_kzx(0) & Ele_k & Col_Ste_kzx(1) & Ele_k & Col_Ste_kzy(0) & Ele_k & Col_Ste_kzy(1)
        PrintLine(11, data)

        'Sﾌﾗﾝｼﾞ工種
        ObjNam = "Sﾌﾗﾝｼﾞ工種"
        data = BasNam & ObjNam & Ele_k & Col_Ste_zfx(0) & Ele_k & Col_Ste_zfx(1) & Ele_k & Col_Ste_zfy(0) & Ele_k & Col_Ste_zfy(1)
        PrintLine(11, data)

        'Sｳｴｯﾌﾞ工種
        ObjNam = "Sｳｴｯﾌﾞ工種"
        data = BasNam & ObjNam & Ele_k & Col_Ste_zwx(0) & Ele_k & Col_Ste_zwx(1) & Ele_k & Col_Ste_zwy(0) & Ele_k & Col_Ste_zwy(1)
        PrintLine(11, data)

        'S継手
        ObjNam = "S継手"
        data = BasNam & ObjNam & Ele_k & Col_Ste_jtx & Ele_k & Col_Ste_jty & Ele_k & Col_Ste_jnl
        PrintLine(11, data)

        'S被り
        ObjNam = "S被り"
        data = BasNam & ObjNam & Ele_k & Col_Ste_cvx(0) & Ele_k & Col_Ste_cvx(1) & Ele_k & Col_Ste_cvy(0) & Ele_k & Col_Ste_cvy(1)
        PrintLine(11, data)

        'S芯
        ObjNam = "S芯"
        data = BasNam & ObjNam & Ele_k & Col_Ste_snx(0) & Ele_k & Col_Ste_snx(1) & Ele_k & Col_Ste_sny(0) & Ele_k & Col_Ste_sny(1)
        PrintLine(11, data)

        'SRC
        ObjNam = "SRC"
        ' This line comes after S断面種類, so when Col_Ele_Get reads the file back, the Col_Src_typ
        ' value from this line wins.
        data = BasNam & ObjNam & Ele_k & Col_Src_typ & Ele_k & Col_Src_Bas
        PrintLine(11, data)
        'S柱脚
        ObjNam = "S柱脚"
        data = BasNam & ObjNam & Ele_k & Col_Bpl_nam & Ele_k & Col_Bpl_lvl
        PrintLine(11, data)
        '基礎材料
        ObjNam = "基礎材料"
        data = BasNam & ObjNam & Ele_k & Col_Fcon & Ele_k & Col_Fwak & Ele_k & Col_FwakR
        PrintLine(11, data)
        '上部材料
        ObjNam = "上部材料"
        data = BasNam & ObjNam & Ele_k & Col_Ccon & Ele_k & Col_Cwak & Ele_k & Col_CwakR
        PrintLine(11, data)

        FileClose(11)

    End Sub


    '柱一般部入力
    '**************************************************
    '*	Col_Ele_Get(In_Bfu, In_kai, In_fug)
    '*	機能：柱一般部を入力する
    '*		In_Bfu	: 符号
    '**************************************************
    Public Sub Col_Ele_Get(ByVal In_Bfu As String, ByVal In_kai As String, ByVal In_fug As String)
        ' Loads one mark into the module fields, clearing them first. The file looked up is the
        ' one for In_Bfu, else the one for "0" & In_fug, else the one for In_fug.
        Dim BasNam As String    'レコードの基本属性名
        Dim ObjNam As String    'オブジェクト
        Dim path As String      '一時ファイル
        Dim data As String      '一時ファイルデータ
        Dim item() As Object
        Dim iti As Short
        Dim dta As String
        Dim wrk As String


        ' The flag is cleared before any exit, so a failed lookup never reports the zero-prefixed
        ' file as loaded.
        Col_Zero_Flg = False
        Col_Ele_Clr()

        ' With a blank In_Bfu the fields stay cleared and no file is opened, even if a file exists
        ' for In_fug.
        If Len(Trim(In_Bfu)) <= 0 Then Exit Sub

        '符号名チェック(代表符号)
        dta = ""
        path = Data_Dir & "\Temp\Col_Ele_" & Set_Ident_Code(In_Bfu) & ".tmp"
        If Len(Dir(path, vbNormal)) <= 0 Then
            ' Fallback order matters. For example, if In_Bfu is 3C1 and has no file, an In_fug of
            ' C1 tries 0C1 first and tries C1 only if 0C1 is missing.
            path = Data_Dir & "\Temp\Col_Ele_" & Set_Ident_Code("0" & In_fug) & ".tmp"
            Col_Zero_Flg = True
            If Len(Dir(path, vbNormal)) <= 0 Then
                path = Data_Dir & "\Temp\Col_Ele_" & Set_Ident_Code(In_fug) & ".tmp"
                ' The flag is set back to False because the zero-prefixed file is not the one
                ' loaded, whether the plain mark's file is loaded or nothing is.
                Col_Zero_Flg = False
                ' Only this last candidate is checked for zero length. An empty file found by
                ' either earlier lookup is opened and simply yields no records, leaving the
                ' cleared values.
                If Len(Dir(path, vbNormal)) <= 0 Then Exit Sub
                If FileLen(path) <= 0 Then Exit Sub
            End If
        End If

        'ファイルオープン
        FileOpen(112, path, OpenMode.Input)

        ' item has indices 0 to 15, and the widest record read, RC芯筋, uses up to item(10).
        iti = 15
        ReDim item(iti)

        data = ""
        wrk = ""

        ' Col_Bfu is set only after a file is found; Col_Ele_Put later uses it as the line prefix.
        Col_Bfu = In_Bfu
        ObjNam = ""

        '線分要素取得
        Do While EOF(112) = False
            data = LineInput(112)
            ' ReDim without Preserve drops the previous line's values, so a short line cannot pick
            ' up fields left from the line before.
            ReDim item(iti)
            Call Line_Analysis_IO(data, item, iti)
            ' item(1) is the record name, which Col_Ele_Put writes just after the prefix. Lines
            ' with an unknown name fall through the Select and are ignored.
            wrk = CStr(item(1))
            Select Case wrk
                ' If a name appears twice in the file, the later line overwrites the values of the
                ' earlier one.
                Case "部材符号"
                    Col_Kai = CStr(item(2))
                    Col_Fug = CStr(item(3))
                Case "作図符号"
                    Col_Sfu = CStr(item(2))
                ' Col_Ele_Put does not write records named 配置階 or 符号, but they are accepted here
                ' and stored in Col_Sfu like 作図符号. Whichever of the three comes last wins.
                Case "配置階"
                    Col_Sfu = CStr(item(2))
                Case "符号"
                    Col_Sfu = CStr(item(2))
                Case "柱種別"
                    Col_G_b = CStr(item(2))
                    Col_Koz = CStr(item(3))
                    Col_Bui = CStr(item(4))
                Case "ダミー"
                    Col_dammy = CStr(item(2))
                Case "RC断面種類"
                    Col_Rc_Pos = CStr(item(2))
                Case "RC位置"
                    Col_Rc_Ps(0) = CStr(item(2))
                    Col_Rc_Ps(1) = CStr(item(3))
                Case "RC柱幅"
                    Col_Rc_Bb(0) = CStr(item(2))
                    Col_Rc_Bb(1) = CStr(item(3))
                Case "RC柱背"
                    Col_Rc_Dd(0) = CStr(item(2))
                    Col_Rc_Dd(1) = CStr(item(3))
                Case "RC主筋径"
                    Col_Bar_k = CStr(item(2))
                    Col_Bar_z = CStr(item(3))
                    Col_Bar_jnt = CStr(item(4))
                    Col_Bar_tei = CStr(item(5))
                    Col_Bar_kag = CStr(item(6))
                Case "RC主筋X本数"
                    Col_Bar_x(0) = CStr(item(2))
                    Col_Bar_x(1) = CStr(item(3))
                Case "RC主筋Y本数"
                    Col_Bar_y(0) = CStr(item(2))
                    Col_Bar_y(1) = CStr(item(3))
                Case "RCHOOP径"
                    Col_Hop_k(0) = CStr(item(2))
                    Col_Hop_k(1) = CStr(item(3))
                    Col_Hop_z(0) = CStr(item(4))
                    Col_Hop_z(1) = CStr(item(5))
                Case "RCHOOP本数"
                    Col_Hop_x(0) = CStr(item(2))
                    Col_Hop_y(0) = CStr(item(3))
                    Col_Hop_x(1) = CStr(item(4))
                    Col_Hop_y(1) = CStr(item(5))
                Case "RCHOOPﾋﾟｯﾁ"
                    Col_Hop_p(0) = CStr(item(2))
                    Col_Hop_p(1) = CStr(item(3))
                Case "RCHOOP形式"
                    Col_Hop_t(0) = CStr(item(2))
                    Col_Hop_t(1) = CStr(item(3))
                Case "RCﾊﾟﾈﾙ径"
                    Col_Pan_k(0) = CStr(item(2))
                    Col_Pan_k(1) = CStr(item(3))
                    Col_Pan_z(0) = CStr(item(4))
                    Col_Pan_z(1) = CStr(item(5))
                Case "RCﾊﾟﾈﾙ本数"
                    Col_Pan_x(0) = CStr(item(2))
                    Col_Pan_y(0) = CStr(item(3))
                    Col_Pan_x(1) = CStr(item(4))
                    Col_Pan_y(1) = CStr(item(5))
                Case "RCﾊﾟﾈﾙﾋﾟｯﾁ"
                    Col_Pan_p(0) = CStr(item(2))
                    Col_Pan_p(1) = CStr(item(3))
                Case "RCﾊﾟﾈﾙ形式"
                    Col_Pan_t(0) = CStr(item(2))
                    Col_Pan_t(1) = CStr(item(3))
                Case "RC基礎柱天端ﾚﾍﾞﾙ"
                    Col_Fc_lvl = CStr(item(2))
                    Col_Fc_thp = CStr(item(3))
                Case "RC第二主筋"
                    Col_Bar2_k = CStr(item(2))
                    Col_Bar2_x = CStr(item(3))
                    Col_Bar2_y = CStr(item(4))
                    Col_Bar2_z = CStr(item(5))
                    Col_Bar2_jnt = CStr(item(6))
                    Col_Bar2_tei = CStr(item(7))
                    Col_Bar2_kag = CStr(item(8))
                Case "RC補助筋"
                    Col_Hoj_k = CStr(item(2))
                    Col_Hoj_x = CStr(item(3))
                    Col_Hoj_y = CStr(item(4))
                    Col_Hoj_z = CStr(item(5))
                    Col_Hoj_jnt = CStr(item(6))
                    Col_Hoj_teiU = CStr(item(7))
                    Col_Hoj_teiD = CStr(item(8))
                Case "RC芯筋"
                    Col_Sin_k = CStr(item(2))
                    Col_Sin_x = CStr(item(3))
                    Col_Sin_y = CStr(item(4))
                    Col_Sin_kx = CStr(item(5))
                    Col_Sin_ky = CStr(item(6))
                    Col_Sin_z = CStr(item(7))
                    Col_Sin_jnt = CStr(item(8))
                    Col_Sin_tei = CStr(item(9))
                    Col_Sin_kag = CStr(item(10))
                Case "ﾀﾞｲﾔﾌｰﾌﾟ"
                    Col_Dhp_typ = CStr(item(2))
                    Col_Dhp_k = CStr(item(3))
                    Col_Dhp_z = CStr(item(4))
                    Col_Dhp_p = CStr(item(5))
                    Col_Dhp_xn = CStr(item(6))
                    Col_Dhp_yn = CStr(item(7))
                Case "S断面種類"
                    Col_Ste_Pos = CStr(item(2))
                    ' Col_Src_typ is also read from a third value here, though Col_Ele_Put writes
                    ' only one value on this line. The SRC line that follows in a file written by
                    ' Put sets it again.
                    Col_Src_typ = CStr(item(3))
                Case "S位置"
                    Col_Ste_Ps(0) = CStr(item(2))
                    Col_Ste_Ps(1) = CStr(item(3))
                Case "S母材"
                    Col_Ste_kzx(0) = CStr(item(2))
                    Col_Ste_kzx(1) = CStr(item(3))
                    Col_Ste_kzy(0) = CStr(item(4))
                    Col_Ste_kzy(1) = CStr(item(5))
                Case "Sﾌﾗﾝｼﾞ工種"
                    Col_Ste_zfx(0) = CStr(item(2))
                    Col_Ste_zfx(1) = CStr(item(3))
                    Col_Ste_zfy(0) = CStr(item(4))
                    Col_Ste_zfy(1) = CStr(item(5))
                Case "Sｳｴｯﾌﾞ工種"
                    Col_Ste_zwx(0) = CStr(item(2))
                    Col_Ste_zwx(1) = CStr(item(3))
                    Col_Ste_zwy(0) = CStr(item(4))
                    Col_Ste_zwy(1) = CStr(item(5))
                Case "S継手"
                    Col_Ste_jtx = CStr(item(2))
                    Col_Ste_jty = CStr(item(3))
                    Col_Ste_jnl = CStr(item(4))
                Case "S被り"
                    Col_Ste_cvx(0) = CStr(item(2))
                    Col_Ste_cvx(1) = CStr(item(3))
                    Col_Ste_cvy(0) = CStr(item(4))
                    Col_Ste_cvy(1) = CStr(item(5))
                Case "S芯"
                    Col_Ste_snx(0) = CStr(item(2))
                    Col_Ste_snx(1) = CStr(item(3))
                    Col_Ste_sny(0) = CStr(item(4))
                    Col_Ste_sny(1) = CStr(item(5))
                Case "SRC"
                    Col_Src_typ = CStr(item(2))
                    Col_Src_Bas = CStr(item(3))
                Case "S柱脚"
                    Col_Bpl_nam = CStr(item(2))
                    Col_Bpl_lvl = CStr(item(3))
                Case "基礎材料"
                    Col_Fcon = CStr(item(2))
                    Col_Fwak = CStr(item(3))
                    Col_FwakR = CStr(item(4))
                Case "上部材料"
                    Col_Ccon = CStr(item(2))
                    Col_Cwak = CStr(item(3))
                    Col_CwakR = CStr(item(4))
            End Select
        Loop

        ' The file is closed after the last line so the same path can be reopened, for example by
        ' Col_Ele_Put in Output mode.
        FileClose(112)
    End Sub

End Module
