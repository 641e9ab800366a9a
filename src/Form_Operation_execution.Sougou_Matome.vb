' Runs the selected operations after confirmation, and writes a combined summary report. The
' button handler copies eight checkbox states into Check_box_c and refuses to run when none is
' ticked. It then asks for confirmation, calls OperationGo and refreshes shared state. A helper
' maps a unit string to its canonical entry in the unit master table. The summary routine picks a
' file-name prefix from a combo box, opens the report as file 101 and writes a cover. It then
' reads each work type's sorted temp file, if present, as file 1 and writes one headed,
' fixed-width section per file.
Option Explicit On
Option Strict Off
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OperationGo runs only on an explicit Yes; No and Cancel both end with the same cancel
    ''' notice.
    ''' </summary>
    Private Sub Button_OperationGo_Click(sender As System.Object, e As System.EventArgs) Handles Button_OperationGo.Click
        Dim i As Short
        Dim Flg_select As Boolean   '処理する　フラグ
        Flg_select = False
        ReDim Check_box_c(7)
        Check_box_c(0) = CheckBox_c1.Checked
        Check_box_c(1) = CheckBox_c2.Checked
        Check_box_c(2) = CheckBox_c3.Checked
        Check_box_c(3) = CheckBox_c4.Checked
        Check_box_c(4) = CheckBox_c5.Checked
        Check_box_c(5) = CheckBox_c6.Checked
        Check_box_c(6) = CheckBox_c7.Checked
        Check_box_c(7) = CheckBox_c8.Checked
        ' Scans from index 0 up to Check_box_n(0) and stops at the first ticked box, so only
        ' entries within that bound count as a selection.
        For i = 0 To Check_box_n(0)
            If Check_box_c(i) Then
                Flg_select = True
                Exit For
            End If
        Next
        If Flg_select = False Then
            smsg = "演算☑指定されたものがありません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)  '20170512ADD
            Exit Sub
        End If
        smsg = "<指定された演算を実行します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Call OperationGo()
            '2017/9/28追加 -----ここから
            ''再表示
            Set_Grobal_Hensuu()
            ' Runs only after OperationGo returns; the shared variables are set before the output
            ' data is checked.
            Check_OutputData()
            '2017/9/28追加 -----ここまで

        ElseIf ans = MsgBoxResult.No Then
            smsg = "処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)  '20170512ADD
        Else
            smsg = "処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)  '20170512ADD
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------------
    ' 関数名  ：　Exchange_Unit
    ' 機能    ：　テキストボックスに入力されているのが単位であるかを調べまとめて単位に変える
    Private Sub Exchange_Unit(ByRef In_moj As String,
                              ByRef Out_moj As String,
                              ByRef Ret_Flg As Boolean)
        Dim i, j As Integer
        ' Ret_Flg reports only whether a substitution happened, and Out_moj starts as the
        ' untouched input, so every early exit returns the input unchanged.
        Ret_Flg = False
        Out_moj = In_moj

        ' Blank or whitespace-only input returns at once with Ret_Flg False.
        If Len(Trim$(In_moj)) <= 0 Then
            Exit Sub
        End If

        '１．直接単位に一致する場合
        For i = 0 To mas_Tan_n
            ' Canonical names in column 0 are checked across all rows first, so a string that is
            ' both a canonical name and an alias is kept as typed and never flagged.
            If Trim$(In_moj) = Trim$(mas_Tan_nam(i, 0)) Then
                '一致する場合、入力のまま
                Out_moj = In_moj
                Return
            End If
        Next i
        '２．置き換える単位と一致する場合
        For i = 0 To mas_Tan_n
            ' Columns 1 to 8 hold alternative spellings; e.g. if row 2 has A in column 0 and B in
            ' column 5, input " B " gives Out_moj A and Ret_Flg True.
            For j = 1 To 8
                If Trim$(In_moj) = Trim$(mas_Tan_nam(i, j)) Then
                    '２．置き換える単位と一致する場合、単位マスターの０からとってくる
                    Ret_Flg = True
                    ' The replacement is the trimmed canonical name, whereas a column-0 match
                    ' returns the input with its original spaces.
                    Out_moj = Trim$(mas_Tan_nam(i, 0))
                    Return
                End If
            Next j
        Next i

    End Sub

    ''' <summary>
    ''' Each work type gets a section only when its sorted data file exists, is non-empty and yields
    ''' at least one qualifying row.
    ''' </summary>
    Private Sub Make_Sougou_matome()
        '内訳書１２種類の補助科目の総合まとめを出力する

        Dim Flg_Data_On As Boolean
        Dim i As Short
        Dim Data1() As Object
        Dim Kosuu As Short
        Dim bSikiri_Output_Flg As Boolean
        Dim iBuf As String
        Dim WK_Output_Name As String
        Dim Data_File As String
        Dim Buk_idx As Integer  '2005/3/15追加
        Dim l_idx As Integer    '
        Output_Titl = "総合まとめ"
        Page_Count = 0
        Line_Count = 0
        Kosuu = 20
        ' Data1 gets Kosuu + 1 = 21 slots; Line_Analysis_IO fills it and the row code reads
        ' indexes 0 to 9.
        ReDim Data1(Kosuu)
        ' Stays True until the first section header is written, so the tab separator before a
        ' header is skipped for the first section only.
        bSikiri_Output_Flg = True
        ' '工事区分ファイル名作成
        '工事区分番号を優先して、工事区分名を工事区分ファイルから求める。
        If VB.Len(Trim$(ComboBox_MatomeKoj.Text)) > 0 Then
            ' The combo text plus an underscore prefixes both the report name and the temp input
            ' names; an empty selection gives no prefix and blank category names.
            Koj_Kbn_file = Trim$(ComboBox_MatomeKoj.Text) + "_"
            Koj_Kbn_nam = Trim$(ComboBox_MatomeKoj.Text)
            For l_idx = 0 To mas_Koj_kbn_n
                ' If no master name matches, Koj_Kbn_mei keeps the value it held before.
                If Trim$(mas_Koj_kbn_nam(l_idx)) = Trim$(Koj_Kbn_nam) Then
                    Koj_Kbn_mei = Calc_Koj_Kbn_meisyou(l_idx)

                    Exit For
                End If
            Next
        Else
            Koj_Kbn_file = ""
            Koj_Kbn_nam = ""
            Koj_Kbn_mei = ""
        End If
        WK_Output_Name = Data_Dir & "\Output\" & Koj_Kbn_file & "総合まとめ.txt"
        ' Output mode recreates the report file; handle 101 stays open until the final FileClose.
        FileOpen(101, WK_Output_Name, OpenMode.Output, OpenAccess.Default)
        '2005/3/15追加ここから
        '工種マスター
        Buk_idx = 0
        ' When no name matches, Buk_idx stays 0 and Buk_kenci and Buk_nobe keep earlier values.
        For i = 0 To CShort(Calc_Koj_Kbn_n)
            If Trim$(Calc_Koj_Kbn_nam(i)) = Trim$(ComboBox_MatomeKoj.Text) Then
                Buk_kenci = mas_Koj_kbn_ken(i)
                Buk_nobe = mas_Koj_kbn_nob(i)
                Buk_idx = i
                GoTo loop1
            End If
        Next
        '2005/3/15追加
loop1:
        Output_Cover("総合まとめ", Buk_idx)             '2005/3/15追加
        '１２種類の内訳書のデータ読み込み
        ' 計上行出力
        PrintLine(101, VB.vbTab)
        hiroi_Kbn_nam = ""
        ' Page and line counters are reset after the cover, so the body starts its own count.
        Page_Count = 0
        Line_Count = 0
        For i = 0 To mas_Koj_syu_n
            Flg_Data_On = False
            'まず該当のデータファイルが存在するかチェックする

            Data_File = Data_Dir & "\Temp\" & Koj_Kbn_file & mas_Koj_syu_nam(i) & "_Sort.dat"

            Dim Flg_File_Exist As Boolean  'ファイル有無のフラグ
            ' A Dim without an initializer inside a loop keeps its value from the previous pass,
            ' so this reset is needed for each work type.
            Flg_File_Exist = False

            If VB.Len(Dir(Data_File)) > 0 Then
                If FileLen(Data_File) > 0 Then
                    Flg_File_Exist = True
                End If
            End If

            'ない場合は★付きのファイルを調べる
            If Flg_File_Exist = False Then
                ' The ★-prefixed name is tried only when the plain file is missing or zero bytes.
                Data_File = Data_Dir & "\Temp\" & Koj_Kbn_file & "★" & mas_Koj_syu_nam(i) & "_Sort.dat"
                If VB.Len(Dir(Data_File)) > 0 Then
                    If FileLen(Data_File) > 0 Then
                        Flg_File_Exist = True
                    End If
                End If
            End If

            'ファイルが存在する時のみ処理する。
            '20160726_Upd_Start_ファイル存在しない場合、次のｆｏｒへ行くように修正
            If Not Flg_File_Exist Then
                ' The skip happens before FileOpen(1), so FileClose(1) at the loop end is reached
                ' only for opened files.
                Continue For
            End If
            '20160726_Upd_End

            '行ごとの必要項目を解析してデータ出力
            FileOpen(1, Data_File, OpenMode.Input)
            ' Declared with an initializer, so it is True again for each file and each section
            ' gets its own header.
            Dim first_Bflg As Boolean = True    '項目見出し出力
            Do While Not EOF(1)
                iBuf = LineInput(1)
                If Len(Trim(iBuf)) <= 0 Then Continue Do
                ' ReDim clears every slot, so fields from the previous line cannot carry into this
                ' one.
                ReDim Data1(Kosuu)
                Line_Analysis_IO(iBuf, Data1, Kosuu)

                '工事数量、合計がある場合、又は区分がある場合
                If Len(Trim(Data1(5))) > 0 Or
                    Len(Trim(Data1(8))) > 0 Or
                    Len(Trim(Data1(6))) > 0 Then
                    ' Rows with no construction quantity, total or division were dropped by the
                    ' condition above.
                    Dim iBuf2 As String = ""

                    If first_Bflg Then   '見出し未出力なら見出し出力
                        ' With the form-feed box unchecked, a tab line separates this section from
                        ' an earlier one; with it checked, none is added here.
                        If Not CheckBox_Formfeed_p.Checked Then   '入力処理内訳・明細は常に改行(1ページ1頁）
                            If Not bSikiri_Output_Flg Then     '前に出力分がないなら
                                PrintLine(101, VB.vbTab)
                            End If
                        End If
                        Output_Line(Dbl_Line)
                        iBuf2 = iBuf2 & "● " & mas_Koj_syu_nam(i)
                        Output_Line(iBuf2)
                        Output_Line(Top_Line)
                        iBuf2 = "　"
                        iBuf2 = iBuf2 & FixStr("部位", 10)
                        iBuf2 = iBuf2 & FixStr("項目", 30)           '--3行統合時2行に変更:2017.06.02追加
                        iBuf2 = iBuf2 & FixStr("摘要", 36)     '--3行統合時2行に変更:2017.06.02追加
                        iBuf2 = iBuf2 & FixStr("内訳数量", 20)
                        iBuf2 = iBuf2 & FixStr("合計", 5)
                        iBuf2 = iBuf2 & FixStr("区分", 7)
                        iBuf2 = iBuf2 & FixStr("部位(計算式)", 22)
                        iBuf2 = iBuf2 & FixStr("計", 4)
                        iBuf2 = iBuf2 & FixStr("変数", 4)        '--3行統合時2行に変更:2017.06.02追加

                        Output_Line(iBuf2)

                        first_Bflg = False

                        '（Change）'20190704
                        bSikiri_Output_Flg = False '区切り出力フラグ

                    End If
                    iBuf2 = "　"
                    ' Comment rows and rows with a quantity in Data1(3) get a Top_Line rule and
                    ' show the part name; other rows leave that 10-character column blank.
                    If Trim(Data1(6)) = "ｺﾒﾝﾄ行" Then
                        '2005/3/15追加
                        Output_Line(Top_Line)
                        iBuf2 = iBuf2 & FixStr(Data1(0), 10)       'Data1(0):部位
                        '-----------
                    ElseIf Len(Trim(Data1(3))) > 0 Then
                        '2005/3/15追加
                        Output_Line(Top_Line)
                        iBuf2 = iBuf2 & FixStr(Data1(0), 10)       'Data1(0):部位
                    Else
                        iBuf2 = iBuf2 & FixStr(" ", 10)       'Data1(0):部位
                        '-----------
                    End If
                    Dim wstr As String = ""
                    Change_Dbl_Slash(Data1(1), wstr)
                    iBuf2 = iBuf2 & FixStr(wstr, 30)            'Data1(1):項目--3行統合時2行に変更:2017.06.02修正
                    Change_Dbl_Slash(Data1(2), wstr)
                    iBuf2 = iBuf2 & FixStr(wstr, 32)            'Data1(2):摘要--3行統合時2行に変更:2017.06.02修正

                    'デモ版対応
                    If Run_mode = "ﾃﾞﾓ版" Then
                        ' In demo mode the quantity, construction quantity and total are masked
                        ' with a fixed placeholder; other columns print normally.
                        iBuf2 = iBuf2 & RSet("***.*", 11)           'Data1(3):数量
                    Else
                        iBuf2 = iBuf2 & RSet(Data1(3), 11)           'Data1(3):数量
                    End If

                    iBuf2 = iBuf2 & " "
                    iBuf2 = iBuf2 & FixStr(Data1(4), 6)         'Data1(4):単位
                    'デモ版対応
                    If Run_mode = "ﾃﾞﾓ版" Then
                        iBuf2 = iBuf2 & RSet("***.*", 10)                             'Data1(5):工事数量
                    Else
                        iBuf2 = iBuf2 & RSet(Data1(5), 10)                             'Data1(5):工事数量
                    End If

                    iBuf2 = iBuf2 & " "
                    If Trim(Data1(6)) = "ｺﾒﾝﾄ行" Then         'Modi ココから
                        iBuf2 = iBuf2 & FixStr(" ", 7)          'Data1(6):区分
                    Else
                        ' Calculation rows omit the 7-character division column and widen the
                        ' formula column from 15 to 22, so 7 + 15 = 22 keeps later columns
                        ' aligned.
                        If Data1(6) <> "計算行" Then      'Modi ココまで
                            iBuf2 = iBuf2 & FixStr(Data1(6), 7)          'Data1(6):区分
                        End If
                    End If
                    If Data1(6) = "計算行" Then      'Modi ココから
                        iBuf2 = iBuf2 & FixStr(Data1(7), 22)         'Data1(7):部位(計算式)--3行統合時2行に変更:2017.06.02修正
                    Else
                        iBuf2 = iBuf2 & FixStr(Data1(7), 15)          'Data1(7):部位(計算式)
                    End If               'Modi ココまで
                    'デモ版対応
                    If Run_mode = "ﾃﾞﾓ版" Then
                        iBuf2 = iBuf2 & RSet("***.*", 10)           'Data1(8):合計
                    Else
                        iBuf2 = iBuf2 & RSet(Data1(8), 10)           'Data1(8):合計
                    End If

                    iBuf2 = iBuf2 & " " & FixStr(Data1(9), 5)                             'Data1(9):変数
                    Output_Line(iBuf2)
                    ' Marks that this file produced output, so the section gets its closing rule.
                    Flg_Data_On = True
                End If
            Loop
            ' Each section with output ends with Dbl_Line; only without form feed is Line_Count
            ' cleared, restarting the count for the next section.
            If Not CheckBox_Formfeed_p.Checked Then  '入力処理改行ありチェックボックス
                If Flg_Data_On = True Then
                    Output_Line(Dbl_Line)
                    Line_Count = 0      '行数クリア 'Add.ﾍﾟｰｼﾞ不定のため(1)
                End If
            Else
                If Flg_Data_On = True Then              '20190329ADD
                    Output_Line(Dbl_Line)
                End If
            End If
            FileClose(1)
        Next
        ' The report is closed once, after every work type has been processed.
        FileClose(101)
    End Sub
End Class
