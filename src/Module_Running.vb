''' <summary>
''' Decides whether the program may run for a given user ID on this computer, and reports the
''' outcome through Out_Cod. Running_Condition first scans user_information.dat, which stores each
''' field as underscore-separated character codes: Chr_to_Asc builds that form and Asc_to_Chr reads
''' it back. The scan looks for the user's profile row and for a PC-name row that matches this
''' machine. If the file has no PC-name row for the ID, a fixed table of IDs and registered machine
''' names is checked instead. On most paths it then compares the expiry date and the caller's last
''' date with today, setting shared state such as User_nam, User_cod, Super_user, rmToday and
''' Function_Restriction along the way.
''' </summary>
Module Module_Running
    ''' <summary>
    ''' Filled from field 5 of the file's profile row, or set to "All Ok" by most table entries; it
    ''' is reset to "" at the start of every Running_Condition call, so it always reflects the
    ''' latest check.
    ''' </summary>
    Public Function_Restriction As String = ""

    ''' <summary>
    ''' Out_Cod is cleared to "" only when a PC-name row in the file matches this machine. It is "1"
    ''' for a known ID on an unlisted machine and "4" for an ID the table lacks; the date checks at
    ''' the end can overwrite it with "2" or "3". u_ID is compared as given with the file's raw
    ''' first field and with Set_Ident_Code results, without decoding.
    ''' </summary>
    Public Sub Running_Condition(ByRef Out_Cod As String, ByRef u_ID As String, ByRef Last_date As Date)
        mePc_nam = My.Computer.Name
        User_nam = "非正規ﾕｰｻﾞｰ"
        Form_Es_Pro_2017.TextBox_PC.Text = mePc_nam
        Function_Restriction = ""       ''2019.01.20
        Super_user = False
        ' Starts at "1" so that every path that does not explicitly clear or replace the code
        ' reports a failure.
        Out_Cod = "1"
        Dim moyu_file As String = "user_information.dat"
        Dim have_pc_name_1 As Boolean = False
        Dim line_count As Integer = 0
        Dim p_max As Short
        Dim q As Object()

        ' The name is relative, so the file is looked up in the current directory; a missing or
        ' empty file leaves have_pc_name_1 False and sends control to the fixed table.
        If Len(Dir(moyu_file, FileAttribute.Normal)) > 0 Then     ''ﾌｧｲﾙの有無チェック      ''2019.01
            If FileLen(moyu_file) > 0 Then                        ''ﾌｧｲﾙの有無チェック      ''2019.01

                FileOpen(1, moyu_file, OpenMode.Input)
                p_max = 20
                ReDim q(p_max)
                While Not EOF(1)
                    Dim inline4 As String = LineInput(1)
                    If Len(Trim(inline4)) > 0 Then      ''最後の行が空白なら処理をスキップする
                        ' q is recreated for each line so fields left over from a longer previous
                        ' line cannot leak into a shorter one.
                        ReDim q(p_max)
                        Call Line_Analysis_IO(inline4, q, p_max)
                        Dim huhu As String = ""
                        Dim uyuy As String = ""
                        ' Rows keep their fields encoded, so the row-kind marker is encoded with
                        ' Chr_to_Asc before comparing; a profile row holds the name in field 2,
                        ' the role in field 4, the restriction in field 5 and the expiry in field
                        ' 6.
                        If q(0) = u_ID And q(1) = Chr_to_Asc("ﾕｰｻﾞｰID") Then
                            User_cod = Asc_to_Chr(q(0))     ''ﾕｰｻﾞｰID
                            User_nam = Asc_to_Chr(q(2))     ''ﾕｰｻﾞーﾈｰﾑ
                            If Asc_to_Chr(q(4)) = "Super User" Then Super_user = True
                            Function_Restriction = Asc_to_Chr(q(5))
                            ' The decoded text is converted implicitly to the Date rmToday, which
                            ' the expiry check at the end uses.
                            rmToday = Asc_to_Chr(q(6))
                        End If
                        ' Any PC-name row for this ID, matching or not, sets have_pc_name_1, which
                        ' makes the file decisive and skips the fixed table entirely.
                        If q(0) = u_ID And q(1) = Chr_to_Asc("PCnam") Then
                            have_pc_name_1 = True
                            If Asc_to_Chr(q(2)) = mePc_nam Then
                                Out_Cod = ""
                                ' Scanning stops at the first matching PC-name row, so a profile
                                ' row placed after it in the file is never read and User_nam keeps
                                ' its placeholder.
                                Exit While
                            End If
                        End If
                    End If
                End While
                FileClose(1)
            End If
        End If
        If have_pc_name_1 = True Then
            ' Jumps to the Loop_bhj label at the end of the Else block, bypassing the table and
            ' continuing to the date checks.
            GoTo Loop_bhj          ''抜ける
        Else
            Dim uri As Integer = 0
            Dim Er_Dux As Boolean = False

            ' Reached only when the file held no PC-name row for this ID; each Case compares u_ID
            ' with Set_Ident_Code of a fixed code, loads that entry's machine names and looks for
            ' this computer among them.
            Select Case u_ID
                Case Set_Ident_Code("3d03t5bg")     ''3d03t5bg
                    Super_user = True               ''Super User権限チェック可
                    User_cod = "3d03t5bg"
                    have_Pc_name(0) = "ws-a01.example"
                    have_Pc_name(1) = "ws-a02.example"
                    have_Pc_name(2) = "ws-a03.example"
                    have_Pc_name(3) = "ws-a04.example"
                    have_Pc_name(4) = "ws-a05.example"
                    ' Scans indexes 0 through Pc_max of the shared have_Pc_name array; Er_Dux
                    ' becomes True at the first entry equal to this computer's name.
                    For uri = 0 To Pc_max
                        If have_Pc_name(uri) = mePc_nam Then Er_Dux = True : Exit For
                    Next
                    If Er_Dux = True Then
                        User_nam = "サンプル開発室"
                        rmToday = #12/31/2100#
                        Function_Restriction = "All Ok"
                    Else
                        ' A known ID on an unlisted machine returns "1" at once, without reaching
                        ' the date checks.
                        Out_Cod = "1"       ''番号が一致しない時 台帳の内容を選択入力させる
                        Exit Sub            ''抜ける
                    End If
                Case Set_Ident_Code("4d04t6bg")     ''4d04t6bg
                    User_cod = "4d04t6bg"
                    have_Pc_name(0) = "ws-b01.example"
                    have_Pc_name(1) = "ws-b02.example"
                    have_Pc_name(2) = "ws-b03.example"
                    have_Pc_name(3) = "ws-b04.example"
                    have_Pc_name(4) = "ws-b05.example"
                    have_Pc_name(5) = "ws-b06.example"
                    have_Pc_name(6) = "ws-b07.example"
                    For uri = 0 To Pc_max
                        If have_Pc_name(uri) = mePc_nam Then Er_Dux = True : Exit For
                    Next
                    If Er_Dux = True Then
                        User_nam = "サンプル顧客A"
                        rmToday = #12/31/2100#
                        Function_Restriction = "All Ok"
                    Else
                        Out_Cod = "1"
                        Exit Sub               ''抜ける
                    End If
                ' This entry, like the one for 9v18p59t, sets no Function_Restriction, so it keeps
                ' "" or whatever a profile row in the file supplied earlier in the scan.
                Case Set_Ident_Code("3d05t7bg")     ''3d05t7bg
                    User_cod = "3d05t7bg"
                    have_Pc_name(0) = "ws-c01.example"
                    For uri = 0 To Pc_max
                        If have_Pc_name(uri) = mePc_nam Then Er_Dux = True : Exit For
                    Next
                    If Er_Dux = True Then
                        User_nam = "サンプル顧客B"
                        rmToday = #12/31/2020#
                    Else
                        Out_Cod = "1"
                        Exit Sub               ''抜ける
                    End If
                Case Set_Ident_Code("5a78b6cd")     ''5a78b6cd
                    User_cod = "5a78b6cd"
                    have_Pc_name(0) = "ws-d01.example"
                    have_Pc_name(1) = "ws-d02.example"
                    have_Pc_name(2) = "ws-d03.example"
                    have_Pc_name(3) = "ws-d04.example"
                    have_Pc_name(4) = "ws-d05.example"
                    For uri = 0 To Pc_max
                        If have_Pc_name(uri) = mePc_nam Then Er_Dux = True : Exit For
                    Next
                    If Er_Dux = True Then
                        User_nam = "サンプル顧客C"
                        rmToday = #12/31/2022#
                        Function_Restriction = "All Ok"
                    Else
                        Out_Cod = "1"
                        Exit Sub               ''抜ける
                    End If
                Case Set_Ident_Code("6r32i7ce")     ''6r32i7ce 
                    Super_user = True               ''Super User権限チェック可
                    User_cod = "6r32i7ce"
                    have_Pc_name(0) = "ws-e01.example"
                    have_Pc_name(1) = "ws-e02.example"      '24-08-30
                    have_Pc_name(2) = "ws-e03.example"
                    have_Pc_name(3) = "ws-e04.example"
                    have_Pc_name(4) = "ws-e05.example"
                    have_Pc_name(5) = "ws-e06.example"
                    have_Pc_name(6) = "ws-e07.example"
                    have_Pc_name(7) = "ws-e08.example"
                    have_Pc_name(8) = "ws-e09.example"      '25-01-19
                    For uri = 0 To Pc_max
                        If have_Pc_name(uri) = mePc_nam Then Er_Dux = True : Exit For
                    Next
                    If Er_Dux = True Then
                        User_nam = "サンプル顧客D"
                        rmToday = #12/31/2100#
                        Function_Restriction = "All Ok"
                    Else
                        Out_Cod = "1"
                        Exit Sub               ''抜ける
                    End If
                Case Set_Ident_Code("6z89c7de")     ''6z89c7de         ''2018.06.13
                    User_cod = "6z89c7de"
                    have_Pc_name(0) = "ws-f01.example"
                    have_Pc_name(1) = "ws-f02.example"
                    have_Pc_name(2) = "ws-f03.example"
                    For uri = 0 To Pc_max
                        If have_Pc_name(uri) = mePc_nam Then Er_Dux = True : Exit For
                    Next
                    If Er_Dux = True Then
                        User_nam = "サンプル顧客E"
                        rmToday = #12/31/2022#
                        Function_Restriction = "All Ok"
                    Else
                        Out_Cod = "1"
                        Exit Sub               ''抜ける
                    End If

                Case Set_Ident_Code("7s43j8df")
                    User_cod = "7s43j8df"
                    have_Pc_name(0) = "ws-g01.example"      '2018.06.13
                    have_Pc_name(1) = "ws-g02.example"      ''2021.06.15
                    have_Pc_name(2) = "ws-g03.example"
                    have_Pc_name(3) = "ws-g04.example"
                    have_Pc_name(4) = "ws-g05.example"
                    For uri = 0 To Pc_max
                        If have_Pc_name(uri) = mePc_nam Then Er_Dux = True : Exit For
                    Next
                    If Er_Dux = True Then
                        User_nam = "サンプル顧客F"
                        rmToday = #12/31/2019#
                        Function_Restriction = "All Ok"
                    Else
                        Out_Cod = "1"
                        Exit Sub               ''抜ける
                    End If
                Case Set_Ident_Code("9v18p59t")           ''2022.08.10
                    User_cod = "9v18p59t"
                    have_Pc_name(0) = "ws-h01.example"
                    have_Pc_name(1) = "ws-h02.example"
                    have_Pc_name(2) = "ws-h03.example"
                    have_Pc_name(3) = "ws-h04.example"
                    have_Pc_name(4) = "ws-h05.example"      '2022/10/10
                    For uri = 0 To Pc_max
                        If have_Pc_name(uri) = mePc_nam Then Er_Dux = True : Exit For
                    Next
                    If Er_Dux = True Then
                        User_nam = " サンプル顧客G"
                        rmToday = #12/31/2019#
                    Else
                        Out_Cod = "1"
                        Exit Sub               ''抜ける
                    End If
                Case Set_Ident_Code("8k29q8eg")
                    User_cod = "8k29q8eg"
                    have_Pc_name(0) = "ws-i01.example"
                    have_Pc_name(1) = "ws-i02.example"
                    For uri = 0 To Pc_max
                        If have_Pc_name(uri) = mePc_nam Then Er_Dux = True : Exit For
                    Next
                    If Er_Dux = True Then
                        User_nam = "サンプル顧客H"
                        rmToday = #12/31/2032#
                        Function_Restriction = "All Ok"
                    Else
                        Out_Cod = "1"
                        Exit Sub               ''抜ける
                    End If
                ' An ID missing from the table returns "4" immediately; the expiry and last-date
                ' checks are skipped.
                Case Else
                    Out_Cod = "4"
                    Exit Sub
            End Select
Loop_bhj:
        End If      '//////Pc Name チェック終了//////
        Dim t_Day As Date        ''今日の日付
        t_Day = Date.Today

        ' Both comparisons are inclusive: running on the expiry day itself passes and the
        ' following day gives "2". A Last_date later than today, meaning the clock reads earlier
        ' than a previously recorded date, gives "3"; expiry is tested first, so "2" takes
        ' precedence.
        If t_Day <= rmToday Then
            If Last_date <= t_Day Then
            Else
                Out_Cod = "3"    ''時刻
            End If
        Else
            Out_Cod = "2"    ''Login 期限 超過
        End If
    End Sub

    ''' <summary>
    ''' Encodes each character as its Asc code, joined by "_" with no trailing separator, so "AB"
    ''' becomes "65_66". Empty or all-blank input returns "". Because the parameter is ByRef, the
    ''' Trim is written back to a variable the caller passes.
    ''' </summary>
    Private Function Chr_to_Asc(ByRef In_moj As String) As String
        Dim Bake As String
        Dim I As Integer
        Dim Bake_I As Integer

        Chr_to_Asc = ""
        In_moj = Trim(In_moj)       ''パスワードの前後の空白を除去
        If In_moj.Length > 0 Then ''文字列の長さ

            For I = 1 To In_moj.Length
                Bake = Mid(In_moj, I, 1)        ''１文字を取り出す
                Bake_I = Asc(Bake)           ''文字コード数字に変換
                ' The last code gets no "_" after it, which is what lets Asc_to_Chr treat the
                ' final character as the end of a code.
                If I = In_moj.Length Then
                    Chr_to_Asc &= Bake_I
                Else
                    Chr_to_Asc = Chr_to_Asc & Bake_I & "_"
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Reverses Chr_to_Asc: digits accumulate in Bake_asc until a "_" or the final character, then
    ''' Chr turns them into one character. Tracing "65_66": "6", "65", then "_" emits "A" and
    ''' resets; "6", then "66" at the last character emits "B", giving "AB". Empty input returns "".
    ''' </summary>
    Private Function Asc_to_Chr(ByRef In_moj As String) As String
        Dim Bake As String = ""
        Dim I As Integer
        Dim Bake_asc As String = ""

        Asc_to_Chr = ""
        In_moj = Trim(In_moj)       ''パスワードの前後の空白を除去

        If In_moj.Length > 0 Then ''文字列の長さ

            For I = 1 To In_moj.Length
                Bake = Mid(In_moj, I, 1)        ''１文字を取り出す
                If Bake = "_" Then
                    Asc_to_Chr = Asc_to_Chr & Chr(CInt(Bake_asc))
                    Bake_asc = ""
                ElseIf I = In_moj.Length Then
                    Bake_asc = Bake_asc & Bake
                    Asc_to_Chr = Asc_to_Chr & Chr(CInt(Bake_asc))

                Else
                    Bake_asc = Bake_asc & Bake
                End If
            Next
        End If
    End Function
End Module
