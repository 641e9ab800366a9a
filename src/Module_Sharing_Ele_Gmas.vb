' Holds one beam member's reinforcement list in module-level strings and moves it between those
' fields and per-member temporary files. Gmas_Ele_Development splits a combined list file into one
' temporary file per member, starting a new file at each 部材符号 line. Gmas_Ele_Get loads one
' member's file into the fields, and Gmas_Ele_Put writes the fields back as nine tagged lines.
' Every written line is the member label, a tag and its values joined with Ele_k, and each file is
' named from Set_Ident_Code of the label under Data_Dir\Temp. All three routines use file number
' 11, so one must finish before another starts.
Option Strict Off
Option Explicit On

Module Module_Sharing_Ele_Gmas

    '以下データはイベントプロシージャ間で受け渡しを行うため、モジュールレベルで宣言する必要がある
    Public Gmas_Zero_Flg As Boolean

    '梁リスト変数
    Public Gmas_Bfu As String   '部分
    Public Gmas_Com As String   '記号
    Public Gmas_Kis As String   '形式
    Public Gmas_pos As String   '形状
    ''' <summary>
    ''' Values stay text throughout: Put writes them unchanged, and Get stores whatever text sits at
    ''' the matching position, so the field order in each record is the only link between the two.
    ''' </summary>
    Public Gmas_Www As String   'Ｂ
    Public Gmas_Ddd As String   'Ｄ
    Public Gmas_Slb As String   'snc '追加ver9　2008-07-03 
    Public Gmas_Lll As String   'Lng
    Public Gmas_Zcon As String  '主筋径
    Public Gmas_Zwak As String  '主筋の全本数

    ''' <summary>
    ''' The three 地業 values form one record, written and read in the order Stc, Sai, Dew.
    ''' </summary>
    Public Gmas_Cig_Stc As String   '配筋　地業捨コン　四辺間隔
    Public Gmas_Cig_Sai As String   '配筋　地業砂　四辺間隔
    Public Gmas_Cig_Dew As String   '配筋　地業砂　間隔

    ''' <summary>
    ''' The ten 補強筋 values make the longest record; Get reads them from buffer(2) to buffer(11),
    ''' inside the bound max_div of 15.
    ''' </summary>
    Public Gmas_Hok_k As String     '配筋　補強筋　径　　追加 Ver8  2009-09-28
    Public Gmas_Hok_z As String     '配筋　補強筋　SDｚｚＢ　　追加 Ver8  2009-09-28
    Public Gmas_Hok_p As String     '配筋　補強筋　ｐｐｐ@　　追加 Ver8  2009-09-28
    Public Gmas_Hok_n As String         '配筋　補強筋　本数
    Public Gmas_Hok_jnt As String       '配筋　補強筋　備考 ' 2014-01-16 2013/11append
    Public Gmas_Hok_jnl As String       '配筋　補強筋　継手情報   2018-06-29
    Public Gmas_Hok_teL_i As String       '配筋　補強筋　定着長i	 2018-06-29
    Public Gmas_Hok_teL_j As String       '配筋　補強筋　定着長j	 2018-06-29
    Public Gmas_Hok_teT_i As String       '配筋　補強筋　定着形(i端部) 2018-06-29
    Public Gmas_Hok_teT_j As String       '配筋　補強筋　定着形(j端部) 2018-06-29

    ''' <summary>
    ''' In the STP record the M/L type comes first, before diameter, grade and pitch.
    ''' </summary>
    Public Gmas_Stp_typ As String       '配筋　STP M or L
    Public Gmas_Stp_k As String     '配筋　STP　径　　追加 Ver8  2009-09-28
    Public Gmas_Stp_z As String     '配筋　STP　SDｚｚＢ　　追加 
    Public Gmas_Stp_p As String     '配筋　STP　ｐｐｐ@　　追加 
    Public Gmas_Stp_tei_boz As String         '配筋　STP　定着　	余長(主筋外面まで) ' 2014-01-16 2013/11append
    Public Gmas_Stp_tei_slb As String         '配筋　STP　定着　	余長(主筋外面まで) ' 2014-01-16 2013/11append

    Public Gmas_Har_k As String     '配筋　腹筋 径　　追加 Ver9  2010-07-20
    Public Gmas_Har_z As String     '配筋　腹筋 SDｚｚＢ　　追加 Ver9  2010-07-20
    Public Gmas_Har_p As String     '配筋　腹筋 ｐｐｐ@　　追加 Ver9  2010-07-20
    Public Gmas_Har_n As String     '配筋　腹筋　本数　備考　追加 Ver9  2010-07-20
    Public Gmas_Har_jnt As String       '配筋　腹筋　本数　備考　追加 Ver9  2010-07-20
    Public Gmas_Har_jnl As String       '配筋　腹筋　本数　備考　追加 Ver9  2010-07-20
    Public Gmas_Har_teL As String       '配筋　腹筋　本数　備考　追加 Ver9  2010-07-20

    Public Gmas_Hab_k As String     '幅止筋　追加 Ver9  2010-07-20
    Public Gmas_Hab_z As String     '幅止筋　追加 Ver9  2010-07-20
    Public Gmas_Hab_p As String     '幅止筋　追加 Ver9  2010-07-20
    Public Gmas_Hab_n As String     '幅止筋　追加 Ver9  2010-07-20


    Public Gmas_Ele_Lst_path As String = "Gmas_Ele_Lst.dat"


    ''' <summary>
    ''' Blanks every field for a new member. Gmas_Bfu and Gmas_Zero_Flg are not reset here, so they
    ''' keep their last values.
    ''' </summary>
    Sub Gmas_Ele_Clr()
        '2014-06-24 配筋の空白化　（注意）空白は入力なしを意味する
        Gmas_Com = ""
        Gmas_Zcon = "" : Gmas_Zwak = ""
        Gmas_Kis = ""
        Gmas_pos = ""
        Gmas_Cig_Stc = ""
        Gmas_Cig_Sai = ""
        Gmas_Cig_Dew = ""

        Gmas_Www = ""
        Gmas_Ddd = ""
        Gmas_Slb = ""
        Gmas_Lll = ""
        Gmas_Hok_k = ""
        Gmas_Hok_z = ""
        Gmas_Hok_p = ""
        Gmas_Hok_n = ""
        Gmas_Hok_jnt = ""
        Gmas_Hok_jnl = ""
        Gmas_Hok_teL_i = ""
        Gmas_Hok_teL_j = ""
        Gmas_Hok_teT_i = ""
        Gmas_Hok_teT_j = ""

        Gmas_Stp_typ = ""
        Gmas_Stp_k = ""
        Gmas_Stp_z = ""
        Gmas_Stp_p = ""
        Gmas_Stp_tei_boz = ""
        Gmas_Stp_tei_slb = ""

        Gmas_Har_k = ""
        Gmas_Har_z = ""
        Gmas_Har_p = ""
        Gmas_Har_n = ""
        Gmas_Har_jnt = ""
        Gmas_Har_jnl = ""
        Gmas_Har_teL = ""

        Gmas_Hab_k = ""
        Gmas_Hab_z = ""
        Gmas_Hab_p = ""
        Gmas_Hab_n = ""

    End Sub

    Sub Gmas_Ele_Development(In_path As String)
        '部材リストをグローバル　ディレクトリに該当階分を出力する
        Dim Io_buf As String
        Dim Fnam As String

        ' A missing or empty input returns before any temporary file is created, so per-member
        ' files from an earlier run stay as they were.
        If Len(Dir(In_path)) <= 0 Then Exit Sub
        If FileLen(In_path) <= 0 Then Exit Sub

        '一般的な梁リスト分解
        FileOpen(1, In_path, OpenMode.Input)
        Try
        Fnam = ""
        Do While EOF(1) = False
            Io_buf = LineInput(1)
            ' Lines without the Ele_k separator carry no member label and are skipped.
            If InStr(1, Io_buf, Ele_k) = 0 Then Continue Do
            Dim temp_bfu As String = ""
            ' The member label is the text before the first Ele_k; for "G1" & Ele_k & "部材符号" &
            ' ..., temp_bfu becomes "G1".
            temp_bfu = Mid(Io_buf, 1, InStr(1, Io_buf, Ele_k) - 1) '番号を得る
            ' Only the blank test trims; the later comparison uses the untrimmed label, so " G1"
            ' and "G1" count as different members.
            If Len(Trim(temp_bfu)) <= 0 Then Continue Do
            If InStr(1, Io_buf, "部材符号") = 0 Then
                ' Non-header lines are copied only when their label equals the member of the last
                ' header, so lines before the first 部材符号 line, or belonging to another member, are
                ' dropped.
                If temp_bfu = Fnam Then
                    PrintLine(11, Io_buf)
                End If
            Else '該当部分の先頭を見つけた場合名称の検査を行う
                ' Fnam is empty until the first header, so no handle is closed then. A second
                ' header with the same label reopens that member's file in Output mode, and the
                ' later block replaces the earlier one.
                If Fnam.Length > 0 Then
                    FileClose(11)
                End If
                Fnam = temp_bfu
                Dim Temp_file As String = Data_Dir & "\Temp\Gmas_Ele_" & Set_Ident_Code(Fnam) & ".tmp"
                FileOpen(11, Temp_file, OpenMode.Output)
                PrintLine(11, Io_buf)

            End If
        Loop
        Finally
        ' The Finally block closes both handles even if a read or write throws partway through.
        FileClose(11)
        FileClose(1)
        End Try


    End Sub


    ''' <summary>
    ''' The file name comes from In_fug, but the label inside every line comes from Gmas_Bfu. If
    ''' they differ, the file is found under In_fug, but Get then sets Gmas_Bfu from the stored
    ''' label.
    ''' </summary>
    Sub Gmas_Ele_Put(In_fug As String)
        '梁部材データPUT
        If Len(Trim(In_fug)) <= 0 Then Exit Sub

        Dim cha_bfu As String
        Dim Io_buf As String
        cha_bfu = Trim(Gmas_Bfu) & Ele_k

        Io_buf = ""
        Dim Temp_file As String
        Temp_file = Data_Dir & "\Temp\Gmas_Ele_" & Set_Ident_Code(In_fug) & ".tmp"
        ' Output mode replaces any earlier content of this member's file.
        FileOpen(11, Temp_file, OpenMode.Output)


        Io_buf = cha_bfu & "部材符号" & Ele_k & Gmas_Bfu & Ele_k & Gmas_Com
        PrintLine(11, Io_buf)
        Io_buf = cha_bfu & "形式" & Ele_k & Gmas_pos & Ele_k & Gmas_Kis
        PrintLine(11, Io_buf)
        ' D is written before B, the order Get reads back. With Gmas_Bfu "G1", Ddd "900" and Www
        ' "400", the line is G1, 断面, 900, 400, then slb and length, joined by Ele_k.
        Io_buf = cha_bfu & "断面" & Ele_k & Gmas_Ddd & Ele_k & Gmas_Www & Ele_k & Gmas_Slb & Ele_k & Gmas_Lll
        PrintLine(11, Io_buf)
        Io_buf = cha_bfu & "補強筋" & Ele_k & Gmas_Hok_k & Ele_k & Gmas_Hok_z & Ele_k & Gmas_Hok_p & Ele_k & Gmas_Hok_n & Ele_k & Gmas_Hok_jnt _
            & Ele_k & Gmas_Hok_jnl & Ele_k & Gmas_Hok_teL_i & Ele_k & Gmas_Hok_teL_j & Ele_k & Gmas_Hok_teT_i & Ele_k & Gmas_Hok_teT_j
        PrintLine(11, Io_buf)
        Io_buf = cha_bfu & "STP" & Ele_k & Gmas_Stp_typ & Ele_k & Gmas_Stp_k & Ele_k & Gmas_Stp_z & Ele_k & Gmas_Stp_p _
            & Ele_k & Gmas_Stp_tei_boz & Ele_k & Gmas_Stp_tei_slb
        PrintLine(11, Io_buf)

        Io_buf = cha_bfu & "腹筋" & Ele_k & Gmas_Har_k & Ele_k & Gmas_Har_z & Ele_k & Gmas_Har_p & Ele_k & Gmas_Har_n _
            & Ele_k & Gmas_Har_jnt & Ele_k & Gmas_Har_jnl & Ele_k & Gmas_Har_teL
        PrintLine(11, Io_buf)
        Io_buf = cha_bfu & "幅止筋" & Ele_k & Gmas_Hab_k & Ele_k & Gmas_Hab_z & Ele_k & Gmas_Hab_p & Ele_k & Gmas_Hab_n
        PrintLine(11, Io_buf)


        Io_buf = cha_bfu & "地業" & Ele_k & Gmas_Cig_Stc & Ele_k & Gmas_Cig_Sai & Ele_k & Gmas_Cig_Dew
        PrintLine(11, Io_buf)
        Io_buf = cha_bfu & "材料" & Ele_k & Gmas_Zcon & Ele_k & Gmas_Zwak
        PrintLine(11, Io_buf)


        FileClose(11)

    End Sub

    Sub Gmas_Ele_Get(In_Bfu As String) '  Ver.6  2008-12-21 修正
        '梁部材データGET 指定部分の値を抜き出す
        Gmas_Ele_Clr()

        Dim Io_buf As String
        If Len(Trim(In_Bfu)) <= 0 Then Exit Sub
        Dim Temp_file As String
        Temp_file = Data_Dir & "\Temp\Gmas_Ele_" & Set_Ident_Code(In_Bfu) & ".tmp"
        If Len(Dir(Temp_file)) <= 0 Then Exit Sub
        If FileLen(Temp_file) <= 0 Then Exit Sub

        FileOpen(11, Temp_file, OpenMode.Input)

        ' ## データ分解 用変数群
        Dim max_div As Short : max_div = 15
        ' With Option Strict Off, the Object elements convert implicitly when assigned to the
        ' String fields.
        Dim buffer(max_div) As Object
        Dim cha As String

        Io_buf = ""
        cha = ""
        Gmas_Bfu = In_Bfu
        Do While EOF(11) = False
            '読み込み
            Io_buf = LineInput(11)
            '分割 用配列
            ReDim buffer(max_div)
            'データを分解する
            Line_Analysis_IO(Io_buf, buffer, max_div)
            '先頭文字をセット
            cha = buffer(1)

            ' The tag is taken from buffer(1) and its values from buffer(2) on, matching the order
            ' Put writes after the label. Unknown tags are ignored, and if a tag repeats, the
            ' later line wins.
            Select Case cha
                Case "部材符号"
                    Gmas_Bfu = buffer(2)
                    Gmas_Com = buffer(3)
                Case "形式"
                    Gmas_pos = buffer(2)
                    Gmas_Kis = buffer(3)

                Case "断面"
                    Gmas_Ddd = buffer(2)
                    Gmas_Www = buffer(3)
                    Gmas_Slb = buffer(4)
                    Gmas_Lll = buffer(5)

                Case "補強筋"
                    Gmas_Hok_k = buffer(2)
                    Gmas_Hok_z = buffer(3)
                    Gmas_Hok_p = buffer(4)
                    Gmas_Hok_n = buffer(5)
                    Gmas_Hok_jnt = buffer(6) '2014-01-16 2013/11 >>
                    Gmas_Hok_jnl = buffer(7)
                    Gmas_Hok_teL_i = buffer(8)
                    Gmas_Hok_teL_j = buffer(9)
                    Gmas_Hok_teT_i = buffer(10)
                    Gmas_Hok_teT_j = buffer(11)

                Case "STP"
                    Gmas_Stp_typ = buffer(2)
                    Gmas_Stp_k = buffer(3)
                    Gmas_Stp_z = buffer(4)
                    Gmas_Stp_p = buffer(5)
                    Gmas_Stp_tei_boz = buffer(6) '2014-01-16 2013/11 >>
                    Gmas_Stp_tei_slb = buffer(7)

                Case "腹筋"
                    Gmas_Har_k = buffer(2)
                    Gmas_Har_z = buffer(3)
                    Gmas_Har_p = buffer(4)
                    Gmas_Har_n = buffer(5)
                    Gmas_Har_jnt = buffer(6)
                    Gmas_Har_jnl = buffer(7)
                    Gmas_Har_teL = buffer(8)

                Case "幅止筋"
                    Gmas_Hab_k = buffer(2)
                    Gmas_Hab_z = buffer(3)
                    Gmas_Hab_p = buffer(4)
                    Gmas_Hab_n = buffer(5)

                Case "地業"
                    Gmas_Cig_Stc = buffer(2)
                    Gmas_Cig_Sai = buffer(3)
                    Gmas_Cig_Dew = buffer(4)
                Case "材料"
                    Gmas_Zcon = buffer(2)
                    Gmas_Zwak = buffer(3)
            End Select
        Loop

        '初期値設定
        If Len(Trim(Gmas_Bfu)) > 0 Then
            ' The default 上端 applies only when a member label is set and no 形式 value was read.
            If Len(Trim(Gmas_pos)) <= 0 Then
                Gmas_pos = "上端"
            End If
        End If

        FileClose(11)

    End Sub

End Module
