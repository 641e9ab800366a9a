' Holds text helpers and the search/replace handler of a data-entry form. Bar_kei reads a bar
' diameter from a description, Yousetu_keisuu swaps a parenthesised welding expression for its
' computed value, and Line_Analysis_IO2 splits a colon-separated line into fields.
' Button_Serch_Click is the main path. It first calls Put_data and Connection_Data so the file at
' Data_path matches the screen. It then reads that file line by line and lists the 部位 lines that
' match the keys in row 0 of DataGridView201. In replace mode it writes every line, with row-2
' values substituted, to a work file, copies that file over Data_path and reloads the grid. Form
' state is shared across these steps through Top_select, smsg, ans, Taitol and List_Serch.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form
    '================================================================================
    '   内装仕上げ工事          Form_Load プロシージャ　 検索
    '           1999.07.14      Form_Load 変更
    '           2004.03.31      label35->4  ###074   Bar_kei 径の位置 + 1

    '   内装仕上
    '--------------------------------------------------------------------------------

#Region "溶接見積用 鉄筋径の取得"
    ''' <summary>
    ''' Takes the two characters after the first "D" of a text that contains both 鉄筋 and D, and
    ''' stores them in ret_kei through the implicit conversion to Double that Option Strict Off
    ''' allows. For example, "鉄筋D13" gives keta = 3 and length 5, and Mid from 4 for 2 gives "13",
    ''' so ret_kei = 13. If either word is missing, ret_kei keeps the value passed in, so callers
    ''' should preset it.
    ''' </summary>
    Private Sub Bar_kei(ByVal In_moj As String, ByRef ret_kei As Double)

        Dim j As Integer
        Dim keta As Integer


        If InStr(1, In_moj, "鉄筋", CompareMethod.Binary) > 0 And InStr(1, In_moj, "D", CompareMethod.Binary) > 0 Then
            j = Len(In_moj)

            keta = InStr(1, In_moj, "D", CompareMethod.Binary)
            ' The length test makes sure two characters follow the D. With "鉄筋D1" the length is 4
            ' and 4 < 5, so nothing is assigned.
            If j >= (keta + 2) Then
                ret_kei = VB.Mid(In_moj, keta + 1, 2)       '### 074
            Else
            End If

        Else

        End If

    End Sub
#End Region

#Region "溶接計算"

    ''' <summary>
    ''' Scans In_moj for a parenthesised group that contains a registered welding symbol and a
    ''' hyphen, and replaces that group with the value Calc_you_kei computes. ret_moj starts as a
    ''' copy of the input, so it comes back unchanged for blank input, for no matching group, or
    ''' when every calculation reports an error.
    ''' </summary>
    Private Sub Yousetu_keisuu(ByVal In_moj As String, ByRef ret_moj As String)

        Dim i As Short
        Dim kus_moj As String
        Dim j As Short
        Dim flg_ka1 As Boolean
        Dim flg_ka2 As Boolean
        Dim ita_kas As Short
        Dim ita_kae As Short

        ret_moj = In_moj
        If Len(Trim(In_moj)) <= 0 Then
            Exit Sub
        End If

        kus_moj = ""
        flg_ka1 = False
        flg_ka2 = False
        '1文字ずつ確認
        ita_kas = 0
        ita_kae = 0


        ' "(" clears the collected text and records its position, ")" records the end and marks
        ' the group complete, and the characters in between accumulate in kus_moj. Because kus_moj
        ' is cleared only at "(", a second "(" before ")" discards the text gathered so far.
        For i = 1 To Len(In_moj)
            Dim check_moj As String = ""
            check_moj = Mid(In_moj, i, 1)
            If check_moj = "(" Then     'かっこがあった
                flg_ka1 = True
                flg_ka2 = False
                kus_moj = ""
                ita_kas = i
            ElseIf check_moj = ")" Then
                flg_ka1 = False
                flg_ka2 = True          'かっこ内が設定されている
                ita_kae = i
            Else
                If flg_ka1 = True Then      'かっこ内
                    kus_moj = kus_moj & check_moj
                End If
            End If
            ' The group is evaluated in the same pass as its ")". Each entry of Yousetu_Kig_nam
            ' from 0 to Yousetu_Kig_n is tested as a substring, with a nonzero InStr treated as
            ' True. A group that contains no registered symbol is left as it stands.
            If flg_ka2 Then             '計算
                For j = 0 To Yousetu_Kig_n
                    If InStr(1, kus_moj, Yousetu_Kig_nam(j)) Then
                        Dim iti_x As Short
                        ' The first hyphen splits the group into the two operands for
                        ' Calc_you_kei. If there is no hyphen, a message is shown and the scan
                        ' goes on.
                        iti_x = InStr(1, kus_moj, "-")  '中にハイフンを含む
                        If iti_x > 0 Then
                            Dim Er_moj As String = ""
                            Dim ret_sisu As String = ""
                            Dim ret_kei As Double = 0
                            Dim Sisu_kea As String
                            Dim Sisu_keb As String
                            Sisu_kea = Mid(kus_moj, 1, iti_x - 1)
                            Sisu_keb = Mid(kus_moj, iti_x + 1)

                            ' Calc_you_kei returns the value in ret_kei and any error text in
                            ' Er_moj. Non-empty error text is shown, and the loop continues with
                            ' the next symbol or group.
                            Call Calc_you_kei(Sisu_kea, Sisu_keb, ret_kei, ret_sisu, Er_moj)
                            If Len(Trim(Er_moj)) > 0 Then
                                ans = MessageBox.Show(Er_moj, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                ' For example, with "abc(k-12)def", ita_kas = 4 and ita_kae = 9,
                                ' so the result is "abc" & "(3.50)" & "def" if ret_kei is 3.5.
                                ' Exit Sub means only the first group computed without error is
                                ' replaced.
                                ret_moj = Mid(In_moj, 1, ita_kas - 1) & "(" & Format(ret_kei, "0.00") & ")" & Mid(In_moj, ita_kae + 1)
                                Exit Sub
                            End If
                        Else
                            ans = MessageBox.Show("溶接記号に-ﾊｲﾌﾝがありません", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                Next

                ' Clearing the flag stops the same group from being evaluated again as the
                ' characters after ")" are read.
                flg_ka2 = False
            End If
        Next
    End Sub


#End Region

#Region "数量計算シートデータの抽出と分析"
    ''' <summary>
    ''' Splits a colon-separated line into Ele_e, one field per slot starting at 0. Ele_e is
    ''' recreated with bounds 0 to In_Ele_n, so slots beyond the last field stay Nothing. A blank
    ''' line, or one with no colon, returns with every slot Nothing and its text is not stored.
    ''' </summary>
    Private Sub Line_Analysis_IO2(ByRef in_Data As String, ByRef Ele_e() As Object, ByRef In_Ele_n As Short)
        '   2003.12.27    :を区切り文字とする、ラフ図対応
        Dim i As Integer            '###0020
        Dim keta_n As Integer
        Dim iti_m As Integer
        Dim moji As String
        Dim flg_moji As Boolean
        Dim edata As String

        edata = Trim(in_Data)
        ReDim Ele_e(In_Ele_n)
        keta_n = Len(edata)
        If keta_n <= 0 Then Exit Sub
        moji = ":"
        If InStr(1, edata, moji, CompareMethod.Binary) <= 0 Then Exit Sub

        iti_m = 0
        flg_moji = False
        ' Each field is trimmed when its closing colon is reached, but the last field has no colon
        ' after it and keeps its leading spaces. For example, "a : b: c" gives "a", "b" and " c".
        For i = 1 To keta_n
            If Mid(edata, i, 1) = moji Then
                Ele_e(iti_m) = Trim(Ele_e(iti_m))
                iti_m = iti_m + 1
                flg_moji = False
            Else
                Ele_e(iti_m) = Ele_e(iti_m) & Mid(edata, i, 1)
                flg_moji = True
            End If
        Next i
    End Sub

#End Region

#Region "検索実行"
    ''' <summary>
    ''' Validates the form's choices, asks for confirmation, then searches, or searches and
    ''' replaces, the 部位 lines of the data file, listing the hits in List_Serch.
    ''' </summary>
    Private Sub Button_Serch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Serch.Click
        Dim kens_flag As Boolean

        kens_flag = False

        ' The method is derived from the check boxes. When all seven are checked, RadioButton21 is
        ' set and every column must match. Otherwise RadioButton22 is set and any checked column
        ' that matches is enough. Cyan marks the chosen method.
        If Check_bui.Checked = True And Check_ksy.Checked = True _
            And Check_kou.Checked = True And Check_tek.Checked = True _
            And Check_tan.Checked = True And Check_kei.Checked = True _
            And Check_hta.Checked = True Then

            RadioButton21.Checked = True
            RadioButton21.BackColor = Color.Cyan
            RadioButton22.Checked = False
            RadioButton22.BackColor = Color.Empty
        Else
            RadioButton22.Checked = True
            RadioButton22.BackColor = Color.Cyan
            RadioButton21.Checked = False
            RadioButton21.BackColor = Color.Empty
        End If

        ' RadioButton1 and RadioButton2 choose search or replace. RadioButton11 and RadioButton12
        ' choose the current item only (Top_select) or all items.
        If RadioButton1.Checked = False And RadioButton2.Checked = False Then
            smsg = "<●検索･置換>を指定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If RadioButton21.Checked = False And RadioButton22.Checked = False Then
            smsg = "<●方法>を指定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If RadioButton11.Checked = False And RadioButton12.Checked = False Then
            smsg = "<●対象>を指定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If RadioButton11.Checked = True Then
            If Len(Trim(Top_select)) <= 0 Then
                smsg = "<当該拾いのみ>を指定していますが、拾い区分No.が選択されていません"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If


        ' In all-match mode the search texts are not checked, so an empty key matches only fields
        ' that are empty after trimming. In the other branch, each checked column needs text in
        ' row 0, where columns 0 to 6 are 部位, 工種, 項目, 摘要, 単位, 係数 and 拾い単位.
        If RadioButton21.Checked = True Then

            If DataGridView1.RowCount <= 0 Then
                smsg = "<全件対象>を指定していますが、データ件数が<ｾﾞﾛ>以下です"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            kens_flag = True
        Else
            '各項目の入力チェック
            If Check_bui.Checked = True Then
                If Len(Trim(DataGridView201(0, 0).Value)) > 0 Then
                    kens_flag = True
                Else
                    smsg = "<部位>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If Check_ksy.Checked = True Then
                If Len(Trim(DataGridView201(1, 0).Value)) > 0 Then
                    kens_flag = True
                Else
                    smsg = "<工種>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            If Check_kou.Checked = True Then
                If Len(Trim(DataGridView201(2, 0).Value)) > 0 Then
                    kens_flag = True
                Else
                    smsg = "<項目>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If Check_tek.Checked = True Then
                If Len(Trim(DataGridView201(3, 0).Value)) > 0 Then
                    kens_flag = True
                Else
                    smsg = "<摘要>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            If Check_tan.Checked = True Then
                If Len(Trim(DataGridView201(4, 0).Value)) > 0 Then
                    kens_flag = True
                Else
                    smsg = "<単位>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            If Check_kei.Checked = True Then
                If Len(Trim(DataGridView201(5, 0).Value)) > 0 Then
                    kens_flag = True
                Else
                    smsg = "<係数>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            If Check_hta.Checked = True Then
                If Len(Trim(DataGridView201(6, 0).Value)) > 0 Then
                    kens_flag = True
                Else
                    smsg = "<拾い単位>が指定されていますが、検索文字が未入力です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        End If

        ' This stays False only in any-match mode with no box checked.
        If kens_flag = False Then
            smsg = "検索・置換指定がされていません"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim henkan As String

        henkan = "検索"
        If RadioButton2.Checked = True Then
            henkan = "置換"
        End If

        smsg = "< 指定された検索項目を" & henkan & " >します。よろしいですか？"
        ' MessageBox returns a DialogResult, which is compared with MsgBoxResult.Yes; both Yes
        ' values are 6. Both No and Cancel end the run.
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)      'No 011
        Dim henkan_flg As Boolean = False
        Dim Ins As Boolean = False

        If ans = MsgBoxResult.Yes Then
            '全件対象チェック
            If RadioButton12.Checked = True Then
                smsg = "■全件対象ですよ！"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If ans = MsgBoxResult.Yes Then

                Else
                    smsg = "処理中止します"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)      'No 011
                    Exit Sub
                End If
            End If

            If RadioButton2.Checked = True Then
                smsg = "≪置換≫の後は戻せませんよ！実行しますか？"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If ans = MsgBoxResult.Yes Then
                Else
                    smsg = "処理中止します"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)      'No 011
                    Exit Sub
                End If
            End If

        Else
            Exit Sub

        End If

        ' The list is cleared first, so only this run's hits are shown.
        List_Serch.Items.Clear()



        ' The current input is written to Data_path before reading, so the search sees unsaved
        ' edits. After this, kens_flag is reused to mean that the data file exists and is not
        ' empty.
        Call Put_data()
        Call Connection_Data()  ' 入力中のデータを入力データファイルへ
        kens_flag = False
        If Len(Dir(Data_path)) > 0 Then
            If FileLen(Data_path) > 0 Then
                kens_flag = True
            End If
        End If

        If kens_flag = False Then
            smsg = "入力ﾃﾞｰﾀが見あたりません"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' File 1 is read and file 101 receives the rewritten lines. The Finally block closes
            ' both, even if reading or parsing throws.
            FileOpen(1, Data_path, OpenMode.Input)      '部品別
            Dim work_path As String
            work_path = Data_Dir & "\Temp\Serch_Work.tmp"
            Try
            FileOpen(101, work_path, OpenMode.Output)   'tempファイル
            Dim total_j As Short                        '項目数
            Dim data1 As String
            Dim Ele() As Object = Nothing
            Dim Pre_buf As String = ""
            Dim Cur_buf As String = ""
            Dim data_No As String = ""

            Dim key_Bui As String
            Dim key_ksy As String
            Dim key_kou As String
            Dim key_tek As String
            Dim key_tan As String
            Dim key_kei As String
            Dim key_hta As String

            ' total_j = 20 gives Ele slots 0 to 20. The ReDim on each line clears the previous
            ' line's fields.
            total_j = 20
            ReDim Ele(total_j)
            data1 = ""

            ' The keys are read once from row 0. Replacement values come from row 2 and are read
            ' for each matched line.
            key_Bui = Trim(DataGridView201(0, 0).Value)
            key_ksy = Trim(DataGridView201(1, 0).Value)
            key_kou = Trim(DataGridView201(2, 0).Value)
            key_tek = Trim(DataGridView201(3, 0).Value)
            key_tan = Trim(DataGridView201(4, 0).Value)
            key_kei = Trim(DataGridView201(5, 0).Value)
            key_hta = Trim(DataGridView201(6, 0).Value)

            ' Pre_buf starts as the raw line, so an unmatched line is copied unchanged. Blank
            ' lines are skipped and so are not written to the work file.
            Do While Not EOF(1)     '部品別
                data1 = LineInput(1)
                If Len(Trim(data1)) > 0 Then
                    Pre_buf = data1             '###2021*
                    ReDim Ele(total_j)
                    Call Line_Analysis_IO(data1, Ele, total_j)

                    ' A 区分番号 line starts a new item. Its Ele(2) is kept in data_No for the later
                    ' 部位 lines and for the current-item check, and a header is added to the list.
                    If Ele(1) = "区分番号" Then
                        data_No = Ele(2)
                        List_Serch.SelectedIndex = List_Serch.Items.Add(Trim("■No." & data_No & "--------------------------------------"))
                    End If
                    ' Only 部位 lines with a non-empty Ele(3) are candidates. In current-item mode,
                    ' data_No must also equal Top_select.
                    If Ele(1) = "部位" And Len(Trim(Ele(3))) > 0 And (RadioButton11.Checked = False Or Trim(data_No) = Top_select) Then        '部位行の場合

                        ' Ky_f(i) records whether search column i matches. Column i compares
                        ' Trim(Ele(i + 3)) with its key by exact equality, not by partial match,
                        ' and unchecked columns stay False in any-match mode.
                        Dim Ky_f(Search_Col_n) As Boolean               '入力されているか状況格納
                        Dim i As Short
                        For i = 0 To Search_Col_n
                            Ky_f(i) = False
                        Next

                        '***************** 検索データ・セットの時の禁則チェック
                        If Check_bui.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Ele(3)) = key_Bui Then
                                Ky_f(0) = True
                            End If
                        End If
                        If Check_ksy.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Ele(4)) = key_ksy Then
                                Ky_f(1) = True
                            End If
                        End If
                        If Check_kou.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Ele(5)) = key_kou Then
                                Ky_f(2) = True
                            End If
                        End If
                        If Check_tek.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Ele(6)) = key_tek Then
                                Ky_f(3) = True
                            End If
                        End If
                        If Check_tan.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Ele(7)) = key_tan Then
                                Ky_f(4) = True
                            End If
                        End If
                        If Check_kei.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Ele(8)) = key_kei Then
                                Ky_f(5) = True
                            End If
                        End If
                        If Check_hta.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Ele(9)) = key_hta Then
                                Ky_f(6) = True
                            End If
                        End If

                        ' Builds the display line: Ele(0), Ele_k, the 部位 name from mas_Bui_bui at
                        ' Val(Ele(2)), then fields 1 to HiroiGrid_Col_n joined by "|". A
                        ' non-numeric Ele(2) gives Val 0.
                        Cur_buf = Ele(0) & Ele_k & "【" & mas_Bui_bui(Val(Ele(2))) & "】"

                        For i = 1 To HiroiGrid_Col_n            '###2021 タイトル作成　繰返しは別物
                            Cur_buf = Cur_buf & "|" & Trim(Ele(i))
                        Next


                        ' In all-match mode the line is listed only when every Ky_f is True.
                        If RadioButton21.Checked = True Then

                            Dim GokakuB As Boolean              '検索項目の全てが合っている
                            GokakuB = True
                            For i = 0 To Search_Col_n
                                If Ky_f(i) = False Then
                                    GokakuB = False
                                    Exit For
                                End If
                            Next
                            If GokakuB = True Then

                                If Len(Trim(Cur_buf)) > 0 Then
                                    List_Serch.SelectedIndex = List_Serch.Items.Add(Cur_buf)
                                End If

                                ' The replacement line keeps Ele(0) to Ele(2), puts the row-2 text
                                ' into every search column, then adds Ele(10) to Ele(12), all
                                ' joined by Ele_k. The rebuilt line holds only these fields, with
                                ' no separator after Ele(12).
                                If RadioButton2.Checked = True Then
                                    Pre_buf = Ele(0) & Ele_k
                                    Pre_buf = Pre_buf & Ele(1) & Ele_k & Ele(2) & Ele_k

                                    For i = 0 To Search_Col_n
                                        Pre_buf = Pre_buf & Trim(DataGridView201(i, 2).Value) & Ele_k
                                        Dim xxx = Trim(DataGridView201(i, 2).Value)
                                    Next

                                    Pre_buf = Pre_buf & Ele(10) & Ele_k & Ele(11) & Ele_k & Ele(12)
                                End If

                            End If

                        ElseIf RadioButton22.Checked = True Then

                            ' The first True flag lists the line once and ends the loop, so a line
                            ' that matches several columns appears only once.
                            Dim GokakuB As Boolean
                            GokakuB = False
                            For i = 0 To Search_Col_n
                                If Ky_f(i) = True Then
                                    If Len(Trim(Cur_buf)) > 0 Then
                                        List_Serch.SelectedIndex = List_Serch.Items.Add(Cur_buf)
                                    End If

                                    GokakuB = True
                                    Exit For
                                End If
                            Next
                            If GokakuB = True Then

                                If RadioButton2.Checked = True Then
                                    Pre_buf = Ele(0) & Ele_k
                                    Pre_buf = Pre_buf & Ele(1) & Ele_k & Ele(2) & Ele_k

                                    ' Only the matched columns are replaced, and the others keep
                                    ' their original, untrimmed Ele(i + 3). For example, if 工種
                                    ' matches and 単位 does not, only Ele(4) becomes
                                    ' DataGridView201(1, 2).
                                    For i = 0 To Search_Col_n
                                        If Ky_f(i) = True Then
                                            Pre_buf = Pre_buf & Trim(DataGridView201(i, 2).Value) & Ele_k
                                        Else
                                            Pre_buf = Pre_buf & Ele(i + 3) & Ele_k
                                        End If
                                    Next

                                    Pre_buf = Pre_buf & Ele(10) & Ele_k & Ele(11) & Ele_k & Ele(12)
                                End If
                            End If
                        End If

                    End If

                    ' Each non-blank line is written, changed or not, so the work file is the
                    ' input without its blank lines.
                    PrintLine(101, Pre_buf)
                End If
            Loop
            Finally
            FileClose(1)
            FileClose(101)
            End Try

            ' Only replace mode copies the work file over Data_path; in search mode the work file
            ' is left as scratch. A missing or empty work file leaves the data file as it was.
            If RadioButton2.Checked = True Then
                If Len(Dir(work_path)) > 0 Then
                    If FileLen(work_path) > 0 Then
                        FileCopy(work_path, Data_path)

                        ' The grid is rebuilt from the rewritten file, and Top_select is taken
                        ' from column 0 of the current row. IME input is turned on only when
                        ' DataGrid1_Cell_X is 1.
                        DataGridView1.Rows.Clear()
                        Call Start_DataGridview1()

                        Top_select = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)
                        DataGridView1.ImeMode = ImeMode.Disable
                        If DataGrid1_Cell_X = 1 Then
                            DataGridView1.ImeMode = ImeMode.On
                        End If

                        If Len(Trim(Top_select)) > 0 Then
                            ' Reloads that item's details, so the form shows the replaced values.
                            Call Manual_Naisou_Get(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value), "")

                        End If
                    End If
                End If
            End If
        End If

    End Sub


#End Region

#Region "Enterキー KeyDown処理"

    ''' <summary>
    ''' Enter is marked handled and a Tab is sent, so Enter moves focus on as Tab does, in place of
    ''' the grid's own Enter handling.
    ''' </summary>
    Private Sub DataGridView401_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView401.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

#End Region



End Class
