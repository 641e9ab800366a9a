' Scans the data folders under Data_Dir to decide which execution check boxes on the form may be
' enabled, and prepares the intermediate files the calculation reads. Check_InputData walks each
' category's _InputList.dat, merges the marked source files into one Temp\..._Calc.tmp per
' category while checking category and work-type names against the master lists, and keeps two
' rotating backups of each source. It then enables CheckBox_c1 to c8 by which merged files are
' non-empty, deletes result files for categories without input, rebuilds the S-filtered _sDB files
' and sets input_Rcichiren_Flg and input_Sichiren_Flg. Check_OutputData enables CheckBox_p0 to p10
' by which result files are non-empty. Most existence tests need Dir to find the file and FileLen
' to be above zero, so a zero-length file counts as absent.
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form


    '****************************************************
    'ファイルＯＰＥＮ組込み
    '****************************************************
    Private Sub Check_InputData()

        ' Upper bound 150 gives slots 0 to 150 for the fields Line_Analysis_IO fills from one list
        ' line; the same bound is passed to it on every call.
        Dim m_n As Short = 150
        Dim TemList(m_n) As Object
        Dim FLine As String = ""
        Dim i, j As Integer

        ' Both path arrays get one slot per category, 0 to Add_kbn_n; they are filled only after
        ' the check loop, and both end up holding the same merged Calc.tmp paths.
        ReDim input_Data_path(Add_kbn_n)
        ReDim input_Temp_path(Add_kbn_n) '2014/12/09　標準単価組替え

        '2014/12/09　標準単価組替え
        '**************************************************
        '**************プリプリチェック開始****************
        Dim input_path(Add_kbn_n) As String
        ' TemList2 gets the same 0 to 150 range for the fields of each source data line.
        Dim m_n2 As Short = 150
        Dim TemList2(m_n2) As Object

        ' Setting SelectedIndex to the index returned by Items.Add scrolls the list to the newest
        ' message; every log line in this file uses this pattern.
        List_err.SelectedIndex = List_err.Items.Add("○○○ ﾌﾟﾘﾌﾟﾘﾁｪｯｸ (Start) 区分ﾏｽﾀｰ・工種ﾏｽﾀｰﾁｪｯｸ ")

        For i = 0 To Add_kbn_n

            ' One merged file per category, named from tek_Data_nam(i); opening it with
            ' OpenMode.Output creates or empties it, so it exists even when the category has no
            ' list, and only its length later shows whether there was input.
            input_path(i) = Data_Dir & "\Temp\" & tek_Data_nam(i) & "_Calc.tmp" '2014/12/09　標準単価組替え
            Try
            FileOpen(101, input_path(i), OpenMode.Output)

            ' The list file names the source files, one per row: field 0 is a path relative to
            ' Data_Dir and field 1 is the selection mark.
            Dim LinkFile1 As String = Data_Dir & "\" & Add_kbn_nam(i) & "_InputList.dat"

            ' Dir returns an empty string when nothing matches, so a non-zero length means the
            ' file exists; FileLen then skips zero-length lists.
            If VB.Len(Dir(LinkFile1)) > 0 Then
                If FileLen(LinkFile1) > 0 Then


                    FileOpen(1, LinkFile1, OpenMode.Input)

                    Do Until EOF(1) = True
                        FLine = LineInput(1)

                        ' Re-dimensioning without Preserve clears the array for each row, so
                        ' fields left over from a longer previous row are not read.
                        ReDim TemList(m_n)
                        Call Line_Analysis_IO(FLine, TemList, m_n)

                        If VB.Len(Trim(TemList(0))) > 0 Then

                            ' Only rows marked ○ in field 1 are merged and checked; other rows are
                            ' ignored.
                            If Trim(TemList(1)) = "○" Then

                                ' A leading backslash is dropped because Data_Dir and a backslash
                                ' are put in front below; e.g. \Sub\a.dat becomes
                                ' Data_Dir\Sub\a.dat, not Data_Dir\\Sub\a.dat.
                                If Mid(TemList(0), 1, 1) = "\" Then
                                    TemList(0) = Mid(TemList(0), 2)
                                End If

                                Dim LinkFile2 As String = Data_Dir & "\" & Trim(TemList(0))

                                ' A listed file that is missing or empty is skipped without a
                                ' message: nothing is merged, checked or backed up for it.
                                If VB.Len(Dir(LinkFile2)) > 0 Then
                                    If FileLen(LinkFile2) > 0 Then

                                        FileOpen(2, LinkFile2, OpenMode.Input)

                                        Do Until EOF(2) = True

                                            Dim LLine As String = LineInput(2)
                                            ' Each source line is copied unchanged into the merged
                                            ' file before it is checked, so a failed check only
                                            ' adds a log message and never drops the line.
                                            PrintLine(101, LLine)

                                            ReDim TemList2(m_n2)
                                            Call Line_Analysis_IO(LLine, TemList2, m_n2)

                                            ' Field 0 is the row number used in messages and field
                                            ' 1 the row kind; only rows of kind 区分番号 or 部位 are
                                            ' checked.
                                            Dim NoSyu As String = TemList2(0)
                                            Dim NoKbn As String = TemList2(1)

                                            '以降に内容(2行目で処理する)

                                            If i <= 1 Then

                                                ' For categories 0 and 1 the category name sits in
                                                ' field 8; a blank name is not checked at all.
                                                If NoKbn = "区分番号" Then
                                                    Dim pre_hantei_flg As Boolean = False
                                                    If VB.Len(Trim(TemList2(8))) > 0 Then
                                                        ' Exact linear search of the category master from 0
                                                        ' to mas_Koj_kbn_n; the first match ends the search.
                                                        For j = 0 To mas_Koj_kbn_n
                                                            If TemList2(8) = mas_Koj_kbn_nam(j) Then
                                                                pre_hantei_flg = True
                                                                Exit For
                                                            End If
                                                        Next
                                                        ' An unknown name is only logged with the name, the
                                                        ' list name and the row number; processing goes on
                                                        ' and the row stays in the merged file.
                                                        If Not (pre_hantei_flg) Then
                                                            Dim err_txt As String = "・区分：" & TemList2(8) & " 工事区分ﾏｽﾀｰに見当たりません → " & Add_kbn_nam(i) & " → No." & NoSyu
                                                            List_err.SelectedIndex = List_err.Items.Add(err_txt)
                                                        End If
                                                    End If
                                                End If

                                            Else

                                                ' Categories from index 2 upward take the category
                                                ' name from field 6 instead, and also check the work
                                                ' type on 部位 rows.
                                                If NoKbn = "区分番号" Then
                                                    Dim pre_hantei_flg As Boolean = False
                                                    If VB.Len(Trim(TemList2(6))) > 0 Then
                                                        For j = 0 To mas_Koj_kbn_n
                                                            If TemList2(6) = mas_Koj_kbn_nam(j) Then
                                                                pre_hantei_flg = True
                                                                Exit For
                                                            End If
                                                        Next
                                                        If Not (pre_hantei_flg) Then
                                                            Dim err_txt As String = "・区分：" & TemList2(6) & " 工事区分ﾏｽﾀｰに見当たりません → " & Add_kbn_nam(i) & " → No." & NoSyu
                                                            List_err.SelectedIndex = List_err.Items.Add(err_txt)
                                                        End If
                                                    End If
                                                ElseIf NoKbn = "部位" Then
                                                    ' On 部位 rows field 3 holds the part and field 4 the
                                                    ' work type.
                                                    Dim buii_str As String = TemList2(3)
                                                    Dim koj_syu_str As String = TemList2(4)

                                                    '20180706
                                                    Dim HantFlag_Larus1 As Boolean = False
                                                    Dim HantFlag_Larus2 As Boolean = False
                                                    Dim chk_n2 As String

                                                    ' InStr returns the bracket position or 0, and
                                                    ' converting it to Boolean turns any position into
                                                    ' True; a part containing both 【 and 】 is left out
                                                    ' of the work-type check.
                                                    HantFlag_Larus1 = InStr(1, buii_str, "【", CompareMethod.Binary)
                                                    HantFlag_Larus2 = InStr(1, buii_str, "】", CompareMethod.Binary)
                                                    If HantFlag_Larus1 And HantFlag_Larus2 Then
                                                        '処理なし
                                                        chk_n2 = ""
                                                    Else

                                                        ' Both part and work type must be non-empty; e.g. a
                                                        ' row with a part but a blank work type is not
                                                        ' checked.
                                                        If VB.Len(TemList2(3)) > 0 And VB.Len(TemList2(4)) > 0 Then  '20180201　//工事部位と工事種別に記載がある場合に判定

                                                            Dim pre_hantei_flg As Boolean = False

                                                            ' Exact search of the work-type master from 0 to
                                                            ' mas_Koj_syu_n; if nothing matches, the work type
                                                            ' is logged as missing.
                                                            For j = 0 To mas_Koj_syu_n
                                                                If TemList2(4) = mas_Koj_syu_nam(j) Then
                                                                    pre_hantei_flg = True
                                                                    Exit For
                                                                End If
                                                            Next

                                                            If Not (pre_hantei_flg) Then
                                                                Dim err_txt As String = "・工種：" & TemList2(4) & " 工種ﾏｽﾀｰに見当たりません → " & Add_kbn_nam(i) & " → No." & NoSyu
                                                                List_err.SelectedIndex = List_err.Items.Add(err_txt)
                                                            End If
                                                        End If
                                                    End If

                                                End If
                                            End If

                                        Loop
                                        ' Handle 2 has to be released here, because the next
                                        ' marked row opens its source file under the same number.
                                        FileClose(2)


                                        '標準単価をコピペ
                                        Dim File_tan_cpy1 As String = TemList(0)

                                        ' Each source file has two backup slots in Data_Dir\Temp,
                                        ' named by putting 【バックアップ１】 or 【バックアップ２】 in front of the
                                        ' path from the list.
                                        Dim LinkFile_tan_cpy2 As String = Data_Dir & "\Temp\【バックアップ１】" & File_tan_cpy1
                                        Dim LinkFile_tan_cpy3 As String = Data_Dir & "\Temp\【バックアップ２】" & File_tan_cpy1

                                        ' The slot chosen keeps the newest existing backup: with
                                        ' neither slot present slot 1 is written, with one present
                                        ' the other is filled, and with both present the one with
                                        ' the older last-write time is overwritten.
                                        If VB.Len(Dir(LinkFile_tan_cpy2)) <= 0 And VB.Len(Dir(LinkFile_tan_cpy3)) <= 0 Then
                                            FileCopy(LinkFile2, LinkFile_tan_cpy2)
                                        ElseIf VB.Len(Dir(LinkFile_tan_cpy2)) > 0 And VB.Len(Dir(LinkFile_tan_cpy3)) <= 0 Then
                                            FileCopy(LinkFile2, LinkFile_tan_cpy3)
                                        ElseIf VB.Len(Dir(LinkFile_tan_cpy2)) <= 0 And VB.Len(Dir(LinkFile_tan_cpy3)) > 0 Then
                                            FileCopy(LinkFile2, LinkFile_tan_cpy2)
                                        ElseIf VB.Len(Dir(LinkFile_tan_cpy2)) > 0 And VB.Len(Dir(LinkFile_tan_cpy3)) > 0 Then


                                            Dim File_dat_lastupdate_y1 As DateTime = System.IO.File.GetLastWriteTime(LinkFile_tan_cpy2)
                                            Dim File_dat_lastupdate_y2 As DateTime = System.IO.File.GetLastWriteTime(LinkFile_tan_cpy3)

                                            '更新「遅い」＜「新しい」
                                            If File_dat_lastupdate_y1 < File_dat_lastupdate_y2 Then
                                                FileCopy(LinkFile2, LinkFile_tan_cpy2)
                                            Else '更新「早い」=「新しい」
                                                FileCopy(LinkFile2, LinkFile_tan_cpy3)
                                            End If
                                        End If

                                    End If
                                End If
                            End If
                        End If
                    Loop
                    FileClose(1)

                End If
            End If
            FileClose(101)
            Finally
                ' The Finally closes handles 1, 2 and 101 even when a read or copy throws; with no
                ' Catch, the exception still leaves the method after that.
                FileClose(1, 2, 101)
            End Try
        Next

        List_err.SelectedIndex = List_err.Items.Add("○○○ ﾌﾟﾘﾌﾟﾘﾁｪｯｸ (End  ) 区分ﾏｽﾀｰ・工種ﾏｽﾀｰﾁｪｯｸ ")

        '**************プリプリチェック終了****************
        '**************************************************

        For i = 0 To Add_kbn_n

            ' Both arrays point at the merged Calc.tmp files, so anything reading input_Data_path
            ' or input_Temp_path reads the merged content written above.
            input_Data_path(i) = input_path(i)
            input_Temp_path(i) = input_path(i)
        Next

        ' All eight input boxes start disabled; each is enabled again only by a non-empty merged
        ' file or by the database and individual-price checks further down.
        CheckBox_c1.Enabled = False
        CheckBox_c2.Enabled = False
        CheckBox_c3.Enabled = False
        CheckBox_c4.Enabled = False
        CheckBox_c5.Enabled = False
        CheckBox_c6.Enabled = False
        CheckBox_c7.Enabled = False
        CheckBox_c8.Enabled = False

        For i = 0 To Add_kbn_n
            Dim No_Input_Flg As Boolean = True

            ' After the loop above each merged file exists, so its length is what decides.
            If VB.Len(Dir(input_path(i))) > 0 Then
                If FileLen(input_path(i)) > 0 Then
                    No_Input_Flg = False
                    ' Category i maps to CheckBox_c(i+1); a non-empty category above 7 enables no
                    ' box but still skips the deletion below.
                    Select Case i
                        Case 0
                            CheckBox_c1.Enabled = True
                        Case 1
                            CheckBox_c2.Enabled = True
                        Case 2
                            CheckBox_c3.Enabled = True
                        Case 3
                            CheckBox_c4.Enabled = True
                        Case 4
                            CheckBox_c5.Enabled = True
                        Case 5
                            CheckBox_c6.Enabled = True
                        Case 6
                            CheckBox_c7.Enabled = True
                        Case 7
                            CheckBox_c8.Enabled = True
                    End Select
                End If
            End If

            ' A category without merged input may still have result files; these are deleted
            ' unless one of the jumps to fin1 below keeps them.
            If No_Input_Flg Then

                '2015/04/27　ファイル存在ﾁｪｯｸ
                If i = 0 Or i = 1 Then

                    ' For categories 0 and 1, a non-empty Col, Gir or Fnd position file counts as
                    ' input, and GoTo fin1 moves on to the next category without deleting
                    ' anything.
                    Dim LinkFile9 As String = ""

                    For j = 0 To 2

                        Select Case j
                            Case 0
                                LinkFile9 = Data_Dir & "\" & "Col_Pos_DB.dat"
                            Case 1
                                LinkFile9 = Data_Dir & "\" & "Gir_Pos_DB.dat"
                            Case 2
                                LinkFile9 = Data_Dir & "\" & "Fnd_Pos_DB.dat"
                        End Select

                        If VB.Len(Dir(LinkFile9)) > 0 Then
                            If FileLen(LinkFile9) > 0 Then
                                GoTo fin1
                            End If
                        End If
                    Next

                    ' A non-empty input_Rckobetu_Data_path file also counts as input here and
                    ' enables CheckBox_c1, even when i is 1.
                    For j = 0 To Rckobetu_n
                        If VB.Len(Dir(input_Rckobetu_Data_path(j))) > 0 Then
                            If FileLen(input_Rckobetu_Data_path(j)) > 0 Then
                                CheckBox_c1.Enabled = True
                                GoTo fin1
                            End If
                        End If
                    Next

                End If

                '11/27　確認アドレス
                For j = 0 To Calc_Koj_Kbn_n

                    Dim File_Address_path As String = ""


                    ' The result name is the trimmed Calc_Koj_Kbn_nam entry plus an underscore
                    ' when not blank, then the category name; e.g. entries A and B give
                    ' Output\A_B_積算書.txt, a blank entry gives Output\B_積算書.txt.
                    Dim fina As String = Trim(Calc_Koj_Kbn_nam(j)) '2014/12/10
                    If VB.Len(fina) > 0 Then
                        fina = fina & "_"
                    End If


                    fina = fina & Add_kbn_nam(i) '2014/12/10

                    File_Address_path = Data_Dir & "\Output\" & fina & "_積算書.txt" '2014/12/10

                    If VB.Len(Dir(File_Address_path)) > 0 Then
                        If FileLen(File_Address_path) > 0 Then

                            List_err.SelectedIndex = List_err.Items.Add("・未使用Outputﾌｧｲﾙ削除しました:" & File_Address_path)

                            ' Only non-empty files are deleted, each with a log line;
                            ' Check_OutputData looks for results under a similar name, so a
                            ' deleted file leaves its CheckBox_p box disabled when that method
                            ' runs later.
                            FileSystem.Kill(File_Address_path)
                        End If
                    End If
                Next

            End If

            '2018/02/20　End
fin1:
        Next

        '2018/02/20　Start

        Dim LinkFile_Rc As String = ""
        ' The flag is reset first and set only when a position file is non-empty; the first hit
        ' enables CheckBox_c1 and ends the search.
        input_Rcichiren_Flg = False

        For i = 0 To Rcichiren_n

            Select Case i
                Case 0
                    LinkFile_Rc = Data_Dir & "\" & Col_Pos_DB_path
                Case 1
                    LinkFile_Rc = Data_Dir & "\" & Gir_Pos_DB_path
                Case 2
                    LinkFile_Rc = Data_Dir & "\" & Fnd_Pos_DB_path
                Case 3
                    LinkFile_Rc = Data_Dir & "\" & Flo_Pos_DB_path
                Case 4
                    LinkFile_Rc = Data_Dir & "\" & Wal_Pos_DB_path
            End Select
            If VB.Len(Dir(LinkFile_Rc)) > 0 Then
                If FileLen(LinkFile_Rc) > 0 Then
                    CheckBox_c1.Enabled = True
                    input_Rcichiren_Flg = True
                    Exit For
                End If
            End If
        Next

        '2018/08/24　個別単価のチェック

        For i = 0 To Rckobetu_n
            ' Any non-empty input_Rckobetu_Data_path file also enables CheckBox_c1, whatever the
            ' flag says.
            If VB.Len(Dir(input_Rckobetu_Data_path(i))) > 0 Then
                If FileLen(input_Rckobetu_Data_path(i)) > 0 Then
                    CheckBox_c1.Enabled = True
                    Exit For
                End If
            End If
        Next

        ' Each of the three blocks below opens its _sDB file for output first, so it is emptied
        ' even when the source is missing or empty, and then copies only the source lines marked
        ' S.
        Dim LinkFile_sDB As String = Data_Dir & "\" & Col_Pos_sDB_path
        Dim LinkFile_DB As String = Data_Dir & "\" & Col_Pos_DB_path

        FileOpen(101, LinkFile_sDB, OpenMode.Output)

        If VB.Len(Dir(LinkFile_DB)) > 0 Then
            If FileLen(LinkFile_DB) > 0 Then

                FileOpen(1, LinkFile_DB, OpenMode.Input)

                Do Until EOF(1) = True
                    FLine = LineInput(1)

                    ReDim TemList(m_n)
                    Call Line_Analysis_IO(FLine, TemList, m_n)

                    ' Col lines are kept when field 13 is S; the line is written exactly as read,
                    ' not rebuilt from its fields.
                    If TemList(13) = "S" Then
                        PrintLine(101, FLine)
                    End If
                Loop
                FileClose(1)
            End If
        End If

        FileClose(101)

        LinkFile_sDB = Data_Dir & "\" & Gir_Pos_sDB_path
        LinkFile_DB = Data_Dir & "\" & Gir_Pos_DB_path

        FileOpen(101, LinkFile_sDB, OpenMode.Output)

        If VB.Len(Dir(LinkFile_DB)) > 0 Then
            If FileLen(LinkFile_DB) > 0 Then

                FileOpen(1, LinkFile_DB, OpenMode.Input)

                Do Until EOF(1) = True
                    FLine = LineInput(1)

                    ReDim TemList(m_n)
                    Call Line_Analysis_IO(FLine, TemList, m_n)

                    ' Gir lines carry the S mark in field 15 instead.
                    If TemList(15) = "S" Then
                        PrintLine(101, FLine)
                    End If
                Loop
                FileClose(1)
            End If
        End If


        FileClose(101)

        LinkFile_sDB = Data_Dir & "\" & Flo_Pos_sDB_path
        LinkFile_DB = Data_Dir & "\" & Flo_Pos_DB_path

        FileOpen(101, LinkFile_sDB, OpenMode.Output)

        If VB.Len(Dir(LinkFile_DB)) > 0 Then
            If FileLen(LinkFile_DB) > 0 Then

                FileOpen(1, LinkFile_DB, OpenMode.Input)

                Do Until EOF(1) = True
                    FLine = LineInput(1)

                    ReDim TemList(m_n)
                    Call Line_Analysis_IO(FLine, TemList, m_n)

                    ' Flo lines have no mark of their own: field 0 is looked up in Flo_fu and the
                    ' line is kept when a matching Flo_kz entry is S. Reusing i works because the
                    ' loops over i above have finished.
                    If VB.Len(Trim(TemList(0))) > 0 Then

                        For i = 0 To Flo_n
                            If Trim(TemList(0)) = Flo_fu(i) Then
                                ' A match not marked S lets the search go on; the first match
                                ' marked S writes the line once and Exit For keeps it from being
                                ' written again.
                                If Flo_kz(i) = "S" Then
                                    PrintLine(101, FLine)
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Loop
                FileClose(1)
            End If
        End If

        FileClose(101)

        '2015/02/20 桝・中桟の追加実行
        '***************************************************************************
        Dim LinkFile_S As String = ""
        ' This check has to follow the rebuild above, because it reads the new Col and Gir _sDB
        ' files; the first non-empty one enables CheckBox_c2 and sets input_Sichiren_Flg.
        input_Sichiren_Flg = False

        For i = 0 To Sichiren_n

            Select Case i
                Case 0
                    LinkFile_S = Data_Dir & "\" & Col_Pos_sDB_path
                Case 1
                    LinkFile_S = Data_Dir & "\" & Gir_Pos_sDB_path
            End Select

            If VB.Len(Dir(LinkFile_S)) > 0 Then
                If FileLen(LinkFile_S) > 0 Then
                    CheckBox_c2.Enabled = True
                    input_Sichiren_Flg = True
                    Exit For
                End If
            End If
        Next

        '2015/04/30　個別単価のチェック

        For i = 0 To Skobetu_n
            ' Any non-empty input_Skobetu_Data_path file also enables CheckBox_c2, whatever the
            ' flag says.
            If VB.Len(Dir(input_Skobetu_Data_path(i))) > 0 Then
                If FileLen(input_Skobetu_Data_path(i)) > 0 Then
                    CheckBox_c2.Enabled = True
                    Exit For
                End If
            End If
        Next


        '***************************************************************************

    End Sub

    '****************************************************
    'ファイルＯＰＥＮ組込み
    '****************************************************
    Private Sub Check_OutputData()


        ' All eleven output boxes are disabled first, so after this call a box is enabled only if
        ' its file was found now.
        CheckBox_p0.Enabled = False
        CheckBox_p1.Enabled = False
        CheckBox_p2.Enabled = False
        CheckBox_p3.Enabled = False
        CheckBox_p4.Enabled = False
        CheckBox_p5.Enabled = False
        CheckBox_p6.Enabled = False
        CheckBox_p7.Enabled = False
        CheckBox_p8.Enabled = False
        CheckBox_p9.Enabled = False
        CheckBox_p10.Enabled = False

        Dim Pref As String = ""

        ' A non-blank ComboBox_MatomeKoj text becomes a name prefix; e.g. text X gives
        ' Output\X_B_積算書.txt for category B, and blank text gives Output\B_積算書.txt.
        If VB.Len(Trim(ComboBox_MatomeKoj.Text)) > 0 Then
            Pref = Trim(ComboBox_MatomeKoj.Text) & "_"
        End If

        Dim input_path As String = ""
        Dim i As Integer

        ' Check_box_n(0) bounds the category loop; index i enables CheckBox_p(i+1), and indexes
        ' above 7 enable nothing.
        For i = 0 To Check_box_n(0)
            input_path = Data_Dir & "\Output\" & Pref & Trim(Add_kbn_nam(i)) & "_積算書.txt"
            If VB.Len(Dir(input_path)) > 0 Then
                If FileLen(input_path) > 0 Then

                    Select Case i
                        Case 0
                            CheckBox_p1.Enabled = True
                        Case 1
                            CheckBox_p2.Enabled = True
                        Case 2
                            CheckBox_p3.Enabled = True
                        Case 3
                            CheckBox_p4.Enabled = True
                        Case 4
                            CheckBox_p5.Enabled = True
                        Case 5
                            CheckBox_p6.Enabled = True
                        Case 6
                            CheckBox_p7.Enabled = True
                        Case 7
                            CheckBox_p8.Enabled = True
                    End Select
                End If
            End If
        Next

        Dim pflg As Boolean = False

        ' One non-empty Temp\..._Sort.dat for any work type in mas_Koj_syu_nam, with the same
        ' prefix, is enough to enable CheckBox_p0.
        For i = 0 To mas_Koj_syu_n
            input_path = Data_Dir & "\Temp\" & Pref & mas_Koj_syu_nam(i) & "_Sort.dat"
            If VB.Len(Dir(input_path)) > 0 Then
                If FileLen(input_path) > 0 Then
                    pflg = True
                    Exit For
                End If
            End If
        Next

        If pflg Then

            CheckBox_p0.Enabled = True

        End If

        pflg = False

        ' CheckBox_p9 depends on the prefixed 建具変数リスト.txt in Output.
        input_path = Data_Dir & "\Output\" & Pref & "建具変数リスト.txt"
        If VB.Len(Dir(input_path)) > 0 Then
            If FileLen(input_path) > 0 Then
                CheckBox_p9.Enabled = True
            End If
        End If

        ' FukGou_List.dat is looked up directly in Data_Dir without the prefix, so CheckBox_p10
        ' does not depend on the combo box.
        input_path = Data_Dir & "\FukGou_List.dat"
        If VB.Len(Dir(input_path)) > 0 Then
            If FileLen(input_path) > 0 Then
                CheckBox_p10.Enabled = True
            End If
        End If

    End Sub


End Class
