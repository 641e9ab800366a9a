''' <summary>
''' Holds floor layout data in public module fields that the whole program shares, and fills those
''' fields from text files. Flo_Ele_Development splits one list file into per-member temp files
''' under Data_Dir\Temp, one for each group that starts with a 部材符号 line. Flo_Ele_Get then loads one
''' member's temp file into the fields, so Development has to run first. Beam (Cbe, Gms) and slab
''' (Slb) values live in parallel String arrays indexed by record number, and Flo_Kyo_n, Flo_Cbe_n
''' and Flo_Slb_n hold the record counts.
''' </summary>
Module Module_Sharing_Flo
    '共有領域
    Public Flo_Bfu As String
    ''' <summary>
    ''' Division counts, set with Val from fields 2 and 3 of the 分割数 record, so non-numeric text
    ''' becomes 0.
    ''' </summary>
    Public Flo_Bun_x As Integer
    Public Flo_Bun_y As Integer
    ''' <summary>
    ''' Set by converting field 4 of the 分割数 record to Boolean. Text such as "True" or "False"
    ''' converts, but other non-numeric text throws during loading.
    ''' </summary>
    Public Flo_S_Flg As Boolean
    Public Flo_Spn_x As String
    Public Flo_Spn_y As String
    ''' <summary>
    ''' Number of 分割距離 records loaded. Flo_Kyo_x and Flo_Kyo_y hold them at indices 0 to Flo_Kyo_n -
    ''' 1, and index Flo_Kyo_n is a spare slot left as Nothing.
    ''' </summary>
    Public Flo_Kyo_n As Integer
    Public Flo_Kyo_x() As String
    Public Flo_Kyo_y() As String
    ''' <summary>
    ''' Beam record count. Every Flo_Cbe_* array and both Flo_Gms_* arrays are parallel, so index i
    ''' in all of them describes the same 梁配置 line. Any resize or insert must change all of them
    ''' together.
    ''' </summary>
    Public Flo_Cbe_n As Integer
    Public Flo_Cbe_fu() As String
    Public Flo_Cbe_fr1() As String
    Public Flo_Cbe_fr2() As String
    Public Flo_Cbe_jk1() As String
    Public Flo_Cbe_jk2() As String
    Public Flo_Cbe_lvl() As String
    Public Flo_Gms_fu() As String
    Public Flo_Gms_lvl() As String
    Public Flo_Cbe_fui() As String
    Public Flo_Cbe_fuj() As String
    Public Flo_Cbe_sig_L() As String
    Public Flo_Cbe_sig_R() As String
    Public Flo_Cbe_hyo() As String
    Public Flo_Cbe_hyo_pos() As String
    Public Flo_Cbe_tai() As String
    Public Flo_Cbe_tai_pos() As String
    Public Flo_Cbe_tai_ten() As String
    Public Flo_Cbe_jnt_L() As String
    Public Flo_Cbe_jnt_R() As String
    Public Flo_Cbe_jnl_L() As String
    Public Flo_Cbe_jnl_R() As String
    ''' <summary>
    ''' Slab record count. The Flo_Slb_* arrays are parallel by index in the same way as the beam
    ''' arrays.
    ''' </summary>
    Public Flo_Slb_n As Integer
    Public Flo_Slb_fu() As String
    Public Flo_Slb_x1() As String
    Public Flo_Slb_x2() As String
    Public Flo_Slb_y1() As String
    Public Flo_Slb_y2() As String
    Public Flo_Slb_cig() As String
    Public Flo_Slb_lvl() As String
    Public Flo_Slb_sas() As String
    Public Flo_Slb_glv() As String
    Public Flo_Slb_kuv() As String

    Public Flo_Ele_Lst_path As String = "Flo_Ele_Lst.dat"

    ''' <summary>
    ''' Resets counts, flag and spans, and shrinks every array to a bound of 0. Each array then has
    ''' exactly one element, index 0, rather than being Nothing. Flo_Bfu is not touched here.
    ''' </summary>
    Public Sub Flo_Ele_Clr()

        Flo_Bun_x = 0   '[分割数]
        Flo_Bun_y = 0
        Flo_S_Flg = False
        Flo_Spn_x = ""  '[作図スパン]
        Flo_Spn_y = ""
        Flo_Kyo_n = 0   '[分割座標数]
        ReDim Flo_Kyo_x(Flo_Kyo_n)  '[分割座標]
        ReDim Flo_Kyo_y(Flo_Kyo_n)  '[分割座標]
        Flo_Cbe_n = 0   '[登録梁数]
        ReDim Flo_Cbe_fu(Flo_Cbe_n)
        ReDim Flo_Cbe_fr1(Flo_Cbe_n)
        ReDim Flo_Cbe_fr2(Flo_Cbe_n)
        ReDim Flo_Cbe_jk1(Flo_Cbe_n)
        ReDim Flo_Cbe_jk2(Flo_Cbe_n)
        ReDim Flo_Cbe_lvl(Flo_Cbe_n)
        ReDim Flo_Gms_fu(Flo_Cbe_n)
        ReDim Flo_Gms_lvl(Flo_Cbe_n)
        ReDim Flo_Cbe_fui(Flo_Cbe_n)
        ReDim Flo_Cbe_fuj(Flo_Cbe_n)
        ReDim Flo_Cbe_sig_L(Flo_Cbe_n)
        ReDim Flo_Cbe_sig_R(Flo_Cbe_n)
        ReDim Flo_Cbe_hyo(Flo_Cbe_n)
        ReDim Flo_Cbe_hyo_pos(Flo_Cbe_n)
        ReDim Flo_Cbe_tai(Flo_Cbe_n)
        ReDim Flo_Cbe_tai_pos(Flo_Cbe_n)
        ReDim Flo_Cbe_tai_ten(Flo_Cbe_n)
        ReDim Flo_Cbe_jnt_L(Flo_Cbe_n)
        ReDim Flo_Cbe_jnt_R(Flo_Cbe_n)
        ReDim Flo_Cbe_jnl_L(Flo_Cbe_n)
        ReDim Flo_Cbe_jnl_R(Flo_Cbe_n)
        Flo_Slb_n = 0   '[登録スラブ数]
        ReDim Flo_Slb_fu(Flo_Slb_n)
        ReDim Flo_Slb_x1(Flo_Slb_n)
        ReDim Flo_Slb_x2(Flo_Slb_n)
        ReDim Flo_Slb_y1(Flo_Slb_n)
        ReDim Flo_Slb_y2(Flo_Slb_n)
        ReDim Flo_Slb_cig(Flo_Slb_n)    '[区画ID]
        ReDim Flo_Slb_lvl(Flo_Slb_n)
        ReDim Flo_Slb_sas(Flo_Slb_n)
        ReDim Flo_Slb_glv(Flo_Slb_n)
        ReDim Flo_Slb_kuv(Flo_Slb_n)

    End Sub

    ''' <summary>
    ''' Copies lines of the list file into per-group temp files. A line counts only if it contains
    ''' Ele_k and the text before the first Ele_k is non-blank; that text is the group key. A line
    ''' that also contains 部材符号 starts a new group, and later lines with the same key go into that
    ''' group's file. Lines whose key differs from the current group are dropped, including any that
    ''' come before the first header.
    ''' </summary>
    Public Sub Flo_Ele_Development(ByVal In_path As String)

        'ファイル文字列[ Flo_Ele_Lst.dat ]を１行読込み
        'ファイル文字列[ 部材符号=梁 ]が存在すれば、文字列[ 梁 ]を読込む
        'ファイル文字列[ 部材符号=梁 ]から最初の[ , ]までの文字列を取り出す

        If Len(Dir(In_path)) > 0 AndAlso FileLen(In_path) > 0 Then

            ' Reached only when the file exists and is not empty. Otherwise existing temp files
            ' are left as they were.
            FileOpen(1, In_path, OpenMode.Input)
            Try

            Dim tmp_line_data As String

            ' Key of the group being written. While this is empty no temp file is open, and
            ' because tmp_ele is never blank at the comparison, no line can match it.
            Dim ck_ele As String = "" '　比較する為の初期値

            Do Until EOF(1)
                tmp_line_data = LineInput(1)
                If InStr(1, tmp_line_data, Ele_k) <> 0 Then
                    Dim tmp_ele As String = ""
                    ' Example: if Ele_k is first found at position 5, tmp_ele is characters 1 to
                    ' 4. If Ele_k starts the line, tmp_ele is empty and the line is skipped.
                    tmp_ele = Mid(tmp_line_data, 1, InStr(1, tmp_line_data, Ele_k) - 1)
                    If Len(Trim(tmp_ele)) > 0 Then
                        If InStr(1, tmp_line_data, "部材符号") <> 0 Then
                            ' Closes the previous group's file before file number 11 is reused.
                            If ck_ele.Length > 0 Then
                                FileClose(11)
                            End If
                            ck_ele = tmp_ele
                            ' The temp file name comes from Set_Ident_Code of the key, the same
                            ' naming that Flo_Ele_Get rebuilds from its argument.
                            Dim kek_no As String = Set_Ident_Code(ck_ele)
                            Dim DevTemp_path As String
                            DevTemp_path = Data_Dir & "\Temp\Flo_Ele_" & kek_no & ".tmp"
                            '文字列"部材符号=柱"を含む行を[ Flo_Ele_柱.Tmp ]へ作成
                            FileOpen(11, DevTemp_path, OpenMode.Output)
                            ' The FileOpen above uses Output mode, which recreates the file. A
                            ' second header with the same key therefore restarts that temp file,
                            ' and its earlier lines are lost.
                            PrintLine(11, tmp_line_data)
                        Else
                            ' A non-header line with a different key is ignored; it does not start
                            ' a new group.
                            If tmp_ele = ck_ele Then
                                '[ Flo_Ele_柱.Tmp ]へ作成
                                PrintLine(11, tmp_line_data)
                            End If
                        End If
                    End If
                End If
            Loop

            Finally
            ' Runs even when reading throws, so neither file number stays open.
            FileClose(11)

            FileClose(1)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Loads the temp file for member In_Bfu into the shared fields in two passes: the first counts
    ''' records to size the arrays, and the second fills them. The data is cleared first, so a blank
    ''' name or a missing or empty file leaves the cleared state.
    ''' </summary>
    Public Sub Flo_Ele_Get(ByVal In_Bfu As String)

        Flo_Ele_Clr()

        If Len(Trim(In_Bfu)) > 0 Then

            Dim In_path As String = Data_Dir & "\Temp\Flo_Ele_" & Set_Ident_Code(In_Bfu) & ".tmp"

            If Len(Dir(In_path)) > 0 Then

                If FileLen(In_path) > 0 Then

                    ' Upper bound for Line_data. The beam record reads up to index 22, which fits
                    ' within this bound.
                    Dim Line_Maxln As Short = 30

                    FileOpen(11, In_path, OpenMode.Input)
                    Try

                    Dim Line_data() As Object
                    ReDim Line_data(Line_Maxln)
                    Dim Line_buf As String = ""
                    Dim Line_kpt As String = ""

                    Dim tmp_Flo_Kyo_n As Integer = 0
                    Dim tmp_Flo_Cbe_n As Integer = 0
                    Dim tmp_Flo_Slb_n As Integer = 0

                    Do Until EOF(11)
                        Line_buf = LineInput(11)
                        ' Re-creating Line_data for each line stops fields of a longer earlier
                        ' line from carrying over into a shorter one.
                        ReDim Line_data(Line_Maxln)
                        Call Line_Analysis_IO(Line_buf, Line_data, Line_Maxln)
                        ' Index 1 holds the record keyword, and the values start at index 2.
                        Line_kpt = Line_data(1)
                        Select Case Line_kpt
                            Case "分割距離"
                                tmp_Flo_Kyo_n = tmp_Flo_Kyo_n + 1
                            Case "梁配置" '梁
                                tmp_Flo_Cbe_n = tmp_Flo_Cbe_n + 1
                            Case "スラブ配置" 'スラブ
                                tmp_Flo_Slb_n = tmp_Flo_Slb_n + 1
                        End Select
                    Loop

                    Flo_Kyo_n = tmp_Flo_Kyo_n
                    Flo_Cbe_n = tmp_Flo_Cbe_n
                    Flo_Slb_n = tmp_Flo_Slb_n

                    ' Each array is sized with its count as the upper bound, giving indices 0 to
                    ' count, while the second pass fills 0 to count - 1. Example: three 梁配置 lines
                    ' give Flo_Cbe_n = 3 and beam arrays with indices 0 to 3, where index 3 stays
                    ' Nothing.
                    ReDim Flo_Kyo_x(tmp_Flo_Kyo_n)
                    ReDim Flo_Kyo_y(tmp_Flo_Kyo_n)
                    ReDim Flo_Cbe_fu(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_fr1(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_fr2(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_jk1(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_jk2(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_lvl(tmp_Flo_Cbe_n)
                    ReDim Flo_Gms_fu(tmp_Flo_Cbe_n)
                    ReDim Flo_Gms_lvl(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_fui(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_fuj(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_sig_L(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_sig_R(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_hyo(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_hyo_pos(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_tai(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_tai_pos(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_tai_ten(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_jnt_L(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_jnt_R(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_jnl_L(tmp_Flo_Cbe_n)
                    ReDim Flo_Cbe_jnl_R(tmp_Flo_Cbe_n)
                    ReDim Flo_Slb_fu(tmp_Flo_Slb_n)
                    ReDim Flo_Slb_x1(tmp_Flo_Slb_n)
                    ReDim Flo_Slb_x2(tmp_Flo_Slb_n)
                    ReDim Flo_Slb_y1(tmp_Flo_Slb_n)
                    ReDim Flo_Slb_y2(tmp_Flo_Slb_n)
                    ReDim Flo_Slb_cig(tmp_Flo_Slb_n)
                    ReDim Flo_Slb_lvl(tmp_Flo_Slb_n)
                    ReDim Flo_Slb_sas(tmp_Flo_Slb_n)
                    ReDim Flo_Slb_glv(tmp_Flo_Slb_n)
                    ReDim Flo_Slb_kuv(tmp_Flo_Slb_n)

                    ' Flo_Bfu is set only after the file is found. Because Flo_Ele_Clr does not
                    ' reset it, a load that finds no file keeps the previous value.
                    Flo_Bfu = In_Bfu

                    ' Seeking to position 1 rewinds the file, which is still open, for the second
                    ' pass.
                    Seek(11, 1)  'ファイルの先頭へ

                    ' The counters are reused as write indices in the second pass.
                    tmp_Flo_Kyo_n = 0
                    tmp_Flo_Cbe_n = 0
                    tmp_Flo_Slb_n = 0

                    Do Until EOF(11)
                        Line_buf = LineInput(11)
                        ReDim Line_data(Line_Maxln)
                        Call Line_Analysis_IO(Line_buf, Line_data, Line_Maxln)
                        Line_kpt = Line_data(1)
                        Select Case Line_kpt
                            Case "分割数"
                                Flo_Bun_x = Val(Line_data(2))
                                Flo_Bun_y = Val(Line_data(3))
                                Flo_S_Flg = Line_data(4)
                            Case "作図スパン"
                                Flo_Spn_x = Line_data(2)
                                Flo_Spn_y = Line_data(3)
                            Case "分割距離"
                                ' Kept as text; unlike the division counts, these values are not
                                ' passed through Val.
                                Flo_Kyo_x(tmp_Flo_Kyo_n) = Line_data(2)
                                Flo_Kyo_y(tmp_Flo_Kyo_n) = Line_data(3)
                                tmp_Flo_Kyo_n = tmp_Flo_Kyo_n + 1
                            Case "梁配置" '梁
                                Flo_Cbe_fu(tmp_Flo_Cbe_n) = Line_data(2)
                                Flo_Cbe_fr1(tmp_Flo_Cbe_n) = Line_data(3)
                                Flo_Cbe_fr2(tmp_Flo_Cbe_n) = Line_data(4)
                                Flo_Cbe_jk1(tmp_Flo_Cbe_n) = Line_data(5)
                                Flo_Cbe_jk2(tmp_Flo_Cbe_n) = Line_data(6)
                                Flo_Cbe_lvl(tmp_Flo_Cbe_n) = Line_data(7)
                                Flo_Gms_fu(tmp_Flo_Cbe_n) = Line_data(8)
                                Flo_Gms_lvl(tmp_Flo_Cbe_n) = Line_data(9)
                                Flo_Cbe_fui(tmp_Flo_Cbe_n) = Line_data(10)
                                Flo_Cbe_fuj(tmp_Flo_Cbe_n) = Line_data(11)
                                Flo_Cbe_sig_L(tmp_Flo_Cbe_n) = Line_data(12)
                                Flo_Cbe_sig_R(tmp_Flo_Cbe_n) = Line_data(13)
                                Flo_Cbe_hyo(tmp_Flo_Cbe_n) = Line_data(14)
                                Flo_Cbe_hyo_pos(tmp_Flo_Cbe_n) = Line_data(15)
                                Flo_Cbe_tai(tmp_Flo_Cbe_n) = Line_data(16)
                                Flo_Cbe_tai_pos(tmp_Flo_Cbe_n) = Line_data(17)
                                Flo_Cbe_tai_ten(tmp_Flo_Cbe_n) = Line_data(18)
                                ' Fields 19 to 22 go to jnt_L, jnl_L, jnt_R and jnl_R in that
                                ' order. This is not the order in which the arrays are declared
                                ' and cleared.
                                Flo_Cbe_jnt_L(tmp_Flo_Cbe_n) = Line_data(19)
                                Flo_Cbe_jnl_L(tmp_Flo_Cbe_n) = Line_data(20)
                                Flo_Cbe_jnt_R(tmp_Flo_Cbe_n) = Line_data(21)
                                Flo_Cbe_jnl_R(tmp_Flo_Cbe_n) = Line_data(22)
                                tmp_Flo_Cbe_n = tmp_Flo_Cbe_n + 1
                            Case "スラブ配置" 'スラブ
                                Flo_Slb_fu(tmp_Flo_Slb_n) = Line_data(2)
                                Flo_Slb_x1(tmp_Flo_Slb_n) = Line_data(3)
                                Flo_Slb_x2(tmp_Flo_Slb_n) = Line_data(4)
                                Flo_Slb_y1(tmp_Flo_Slb_n) = Line_data(5)
                                Flo_Slb_y2(tmp_Flo_Slb_n) = Line_data(6)
                                Flo_Slb_cig(tmp_Flo_Slb_n) = Line_data(7)
                                Flo_Slb_lvl(tmp_Flo_Slb_n) = Line_data(8)
                                Flo_Slb_sas(tmp_Flo_Slb_n) = Line_data(9)
                                Flo_Slb_glv(tmp_Flo_Slb_n) = Line_data(10)
                                Flo_Slb_kuv(tmp_Flo_Slb_n) = Line_data(11)
                                tmp_Flo_Slb_n = tmp_Flo_Slb_n + 1
                        End Select
                    Loop

                    Finally
                    ' Closes the file whether parsing completes or throws.
                    FileClose(11)
                    End Try

                End If

            End If

        End If


    End Sub


End Module
