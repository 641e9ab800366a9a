' Fills the quantity column of the check-list grids from matching data, and prints the check
' sheet. The matching handler looks up each grid row's three key columns in a per-tab matching
' file. For every matching line it sums quantities from a per-item sorted temp file, or from the
' 建具ﾁｪｯｸｼｰﾄ_ temp file when the sorted file gives nothing, and writes the total into column 3. The
' print handler checks that the check-list data file exists and is not empty, asks for
' confirmation and then calls Print_Out. Print_Out selects A4 landscape, resets the shared page
' and row counters, and prints once the print dialog is accepted.
Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

    Private Sub Button_matchi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_matchi.Click

        Dim Tabpage_sentaku As Integer
        Dim matchi_Nam As String
        Dim kouji_kbn_str As String
        Dim dataread_flg As Boolean
        Dim date_file As String
        Dim CHK1_flg As Boolean
        ' The selected tab decides which of DataGridView1 to DataGridView7 and which tab_Nam entry
        ' the rest of the handler uses.
        Tabpage_sentaku = TabPage.SelectedIndex

        ' Only indexes 0 to 6 are mapped to a grid below, so index 7 returns before any file is
        ' touched.
        If Tabpage_sentaku = 7 Then Exit Sub

        kouji_kbn_str = Koj_Kbn_file

        ' The underscore is added only when a value is present. For example, "A" gives
        ' "Check_List_<kind>_A_matchi_<tab>.dat".
        If Len(kouji_kbn_str) > 0 Then kouji_kbn_str = kouji_kbn_str & "_"

        ' For example, kind K, no work division and tab name T give
        ' Data_Dir\Check_List_K_matchi_T.dat.
        date_file = Data_Dir & "\Check_List_" & Koj_kind & "_" & kouji_kbn_str & "matchi_" & tab_Nam(Tabpage_sentaku) & ".dat"

        dataread_flg = True

        ' A missing file and a zero-length file are both treated as having no matching data.
        If Len(Dir(date_file, vbNormal)) > 0 Then
            If FileLen(date_file) > 0 Then
                dataread_flg = True
            Else
                dataread_flg = False
            End If
        Else
            dataread_flg = False

        End If

        If dataread_flg = False Then
            ans1 = MessageBox.Show("【" & tab_Nam(Tabpage_sentaku) & "】ﾏｯﾁﾝｸﾞﾃﾞｰﾀがありません。" & vbCrLf & _
                                   "処理中止します。", Taitol, MessageBoxButtons.OK, _
                                   MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The same fixed name appears in both prompts, whichever tab is selected.
        matchi_Nam = "直接仮設"
        CHK1_flg = False
        smsg = "【" & matchi_Nam & "】ﾏｯﾁﾝｸﾞに則って総合まとめ数量を読込みます。" & vbCrLf & "よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Loading goes ahead only when both prompts get Yes. No or Cancel at either one ends with
        ' the cancel message.
        If ans = MsgBoxResult.Yes Then
            ans1 = MessageBox.Show("表示データは上書きされます。" & vbCrLf & "実行しますか？", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans1 = MsgBoxResult.Yes Then
                CHK1_flg = True
            End If
        End If

        If CHK1_flg = False Then
            ans1 = MessageBox.Show("【" & matchi_Nam & "】ﾏｯﾁﾝｸﾞ読込を中止します。", Taitol, MessageBoxButtons.OK, _
                                   MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Syu, Syousai As String
        Dim Hinmei, Seihin_No As String
        Dim attibute As String
        Dim aite_Koumoku, aite_Syu, aite_Syousai As String
        Dim Suryou As String
        Dim Suryou_file_flg As Double
        Dim Suu_Val As Double
        Dim i As Integer
        Dim Gyou_Cnt As Integer
        Dim Data_Load_Str As String
        Dim obj() As Object = Nothing
        Dim obj1() As Object = Nothing
        Dim Max_Cnt, Max_gyo As Short
        Dim Max_gyo1 As Short
        Dim Data_Load_Str1 As String


        ' File number 1 stays open for the whole row loop and is rewound for each row, so the
        ' matching file is scanned once per grid row. Number 11 is reused for each inner file,
        ' which is opened and closed per matching line.
        FileOpen(1, date_file, OpenMode.Input)
        Max_gyo = 50
        ReDim obj(Max_gyo)
        Gyou_Cnt = 0
        ' Gyou_Cnt is RowCount - 1, and the loop below runs 0 To Gyou_Cnt, so it visits every row
        ' including the last one.
        Select Case Tabpage_sentaku
            Case 0
                Gyou_Cnt = DataGridView1.RowCount - 1
            Case 1
                Gyou_Cnt = DataGridView2.RowCount - 1
            Case 2
                Gyou_Cnt = DataGridView3.RowCount - 1
            Case 3
                Gyou_Cnt = DataGridView4.RowCount - 1
            Case 4
                Gyou_Cnt = DataGridView5.RowCount - 1
            Case 5
                Gyou_Cnt = DataGridView6.RowCount - 1
            Case 6
                Gyou_Cnt = DataGridView7.RowCount - 1
        End Select


        ' Columns 0 to 2 of each row form the key that is compared with fields 1 to 3 of each
        ' matching line.
        For i = 0 To Gyou_Cnt
            Select Case Tabpage_sentaku
                Case 0
                    aite_Koumoku = DataGridView1.Item(0, i).Value
                    aite_Syu = DataGridView1.Item(1, i).Value
                    aite_Syousai = DataGridView1.Item(2, i).Value
                Case 1
                    aite_Koumoku = DataGridView2.Item(0, i).Value
                    aite_Syu = DataGridView2.Item(1, i).Value
                    aite_Syousai = DataGridView2.Item(2, i).Value
                Case 2
                    aite_Koumoku = DataGridView3.Item(0, i).Value
                    aite_Syu = DataGridView3.Item(1, i).Value
                    aite_Syousai = DataGridView3.Item(2, i).Value
                Case 3
                    aite_Koumoku = DataGridView4.Item(0, i).Value
                    aite_Syu = DataGridView4.Item(1, i).Value
                    aite_Syousai = DataGridView4.Item(2, i).Value
                Case 4
                    aite_Koumoku = DataGridView5.Item(0, i).Value
                    aite_Syu = DataGridView5.Item(1, i).Value
                    aite_Syousai = DataGridView5.Item(2, i).Value
                Case 5
                    aite_Koumoku = DataGridView6.Item(0, i).Value
                    aite_Syu = DataGridView6.Item(1, i).Value
                    aite_Syousai = DataGridView6.Item(2, i).Value
                Case 6
                    aite_Koumoku = DataGridView7.Item(0, i).Value
                    aite_Syu = DataGridView7.Item(1, i).Value
                    aite_Syousai = DataGridView7.Item(2, i).Value
            End Select

            ' The total and the found flag are reset for each row, so sums never carry over from
            ' one row to the next.
            Suu_Val = 0.0#
            Suryou_file_flg = 0.0#
            Seek(1, 1)
            Do Until EOF(1)
                Data_Load_Str = LineInput(1)
                ' obj is cleared before each split, so fields left over from a longer earlier line
                ' cannot leak into this one.
                ReDim obj(Max_gyo)
                Line_Analysis_IO(Data_Load_Str, obj, Max_gyo)
                ' Several matching lines can match one row, and each of them adds to the same
                ' total.
                If aite_Koumoku = obj(1) _
                    And aite_Syu = obj(2) _
                    And aite_Syousai = obj(3) Then
                    Hinmei = obj(4)
                    Seihin_No = obj(5)
                    Syu = obj(6)
                    Syousai = obj(7)
                    attibute = obj(8)
                    ' Field 9 is not read. Field 10 is the multiplier applied to the sorted-file
                    ' quantities below.
                    Suryou = obj(10)

                    kouji_kbn_str = Koj_Kbn_file

                    If Len(kouji_kbn_str) > 0 Then kouji_kbn_str = kouji_kbn_str & "_"

                    ' The sorted file sits under Temp and is named after the item in field 4, with
                    ' the same optional work-division prefix as the matching file.
                    date_file = Data_Dir & "\Temp\" & kouji_kbn_str & Hinmei & "_Sort.dat"

                    If Len(Dir(date_file, vbNormal)) > 0 Then
                        If FileLen(date_file) > 0 Then
                            FileOpen(11, date_file, OpenMode.Input)
                            Max_gyo1 = 50
                            ReDim obj1(Max_gyo1)
                            Seek(11, 1)
                            Do Until EOF(11)
                                Data_Load_Str1 = LineInput(11)
                                ReDim obj1(Max_gyo1)
                                Line_Analysis_IO(Data_Load_Str1, obj1, Max_gyo1)
                                ' A sorted line matches on product number, type, detail and
                                ' attribute in fields 0, 1, 2 and 4. Field 3 holds its quantity.
                                If Seihin_No = obj1(0) _
                                    And Syu = obj1(1) _
                                    And Syousai = obj1(2) _
                                    And attibute = obj1(4) Then
                                    ' A positive multiplier scales the quantity: 3.5 with
                                    ' multiplier 2 adds 7, while 3.5 with multiplier 0 adds 3.5
                                    ' unchanged. CDbl needs numeric text here, whereas Val reads
                                    ' non-numeric text as 0.
                                    If CDbl(Suryou) > 0.0# Then
                                        Suu_Val += Val(Del_Kanma(obj1(3))) * Val(Suryou)
                                    Else
                                        Suu_Val += Val(Del_Kanma(obj1(3)))
                                    End If
                                    ' -1 is the numeric True, and it stays set for the rest of
                                    ' this grid row.
                                    Suryou_file_flg = -1.0#
                                End If
                            Loop
                            FileClose(11)
                        End If
                    End If
                    Dim Data_File, Data_Load_Str_kenn As String
                    ' Not on the Double flag gives -1 (true) for 0 and 0 for -1. The fallback file
                    ' is therefore read only while no match has been found for this row, counting
                    ' matches from earlier matching lines too. Unlike the paths above, this name
                    ' always puts "_" before Koj_Kbn_file, even when it is empty.
                    If Not Suryou_file_flg Then
                        Data_File = Data_Dir & "\Temp\" & "建具ﾁｪｯｸｼｰﾄ_" & Koj_Kbn_file & ".dat"
                        If Len(Dir(Data_File, vbNormal)) > 0 Then
                            If FileLen(Data_File) > 0 Then
                                FileOpen(11, Data_File, OpenMode.Input)
                                Max_Cnt = 10
                                ReDim obj1(Max_Cnt)
                                Seek(11, 1)
                                Do Until EOF(11)
                                    Data_Load_Str_kenn = LineInput(11)
                                    ReDim obj1(Max_Cnt)
                                    Line_Analysis_IO(Data_Load_Str_kenn, obj1, Max_Cnt)
                                    ' The fallback key is item, product number, type, detail and
                                    ' attribute in fields 0 to 4. The quantity in field 5 is added
                                    ' without the multiplier.
                                    If Hinmei = obj1(0) _
                                        And Seihin_No = obj1(1) _
                                        And Syu = obj1(2) _
                                        And Syousai = obj1(3) _
                                        And attibute = obj1(4) Then
                                        Suu_Val += Val(Del_Kanma(obj1(5)))
                                        Suryou_file_flg = -1.0#
                                    End If
                                Loop
                                FileClose(11)
                            End If
                        End If
                    End If
                End If
            Loop

            ' A row with no match in either file keeps its current column-3 value and is not set
            ' to 0.0. The "0.0" format gives one decimal place, so a total of 7 is written as
            ' "7.0".
            If Suryou_file_flg <> 0.0# Then
                Select Case Tabpage_sentaku
                    Case 0
                        DataGridView1.Item(3, i).Value = Format(Suu_Val, "0.0")
                    Case 1
                        DataGridView2.Item(3, i).Value = Format(Suu_Val, "0.0")
                    Case 2
                        DataGridView3.Item(3, i).Value = Format(Suu_Val, "0.0")
                    Case 3
                        DataGridView4.Item(3, i).Value = Format(Suu_Val, "0.0")
                    Case 4
                        DataGridView5.Item(3, i).Value = Format(Suu_Val, "0.0")
                    Case 5
                        DataGridView6.Item(3, i).Value = Format(Suu_Val, "0.0")
                    Case 6
                        DataGridView7.Item(3, i).Value = Format(Suu_Val, "0.0")
                End Select

            End If

        Next

        FileClose(1)

        ' Both calls run once, after every row has been filled, so they see the new column-3
        ' values.
        Calc_Keisan()
        Put_Data()

    End Sub

    Private Sub Button_prn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_prn.Click

        ' Put_Data runs before the output file is checked below.
        Put_Data()

        Dim Strstr As String
        Strstr = ""


        ' The suffix comes from the trimmed combo text. Blank text gives Check_List_<kind>.dat
        ' with no suffix.
        If Len(Trim(ComboBox_koujikubun.Text)) = 0 Then
            Strstr = Data_Dir & "\Check_List_" & Koj_kind & ".dat"
        Else
            Strstr = Data_Dir & "\Check_List_" & Koj_kind & "_" & Trim(ComboBox_koujikubun.Text) & ".dat"
        End If


        ' A missing file and an empty file both stop with the same no-data message.
        If Len(Dir(Strstr, vbNormal)) > 0 Then
            If FileLen(Strstr) > 0 Then

            Else
                ans1 = MessageBox.Show("出力データがありません。" & vbCrLf & "処理中止します。", Taitol, MessageBoxButtons.OK, _
                                       MessageBoxIcon.Information)
                Exit Sub

            End If
        Else
            ans1 = MessageBox.Show("出力データがありません。" & vbCrLf & "処理中止します。", Taitol, MessageBoxButtons.OK, _
                                        MessageBoxIcon.Information)
            Exit Sub

        End If

        If Len(Trim(ComboBox_koujikubun.Text)) = 0 Then
            smsg = "チェックシートを出力します。" & vbCrLf & "よろしいですか？"
        Else
            smsg = "【" & Trim(ComboBox_koujikubun.Text) & "】チェックシートを出力します。" & vbCrLf & "よろしいですか？"
        End If

        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans <> MsgBoxResult.Yes Then
            ans1 = MessageBox.Show("出力を中止します。", Taitol, MessageBoxButtons.OK, _
                                   MessageBoxIcon.Information)
            Exit Sub
        End If
        ' PrintOut_Positon is reset to 0 before each print run.
        PrintOut_Positon = 0
        Call Print_Out()

    End Sub

    Private Sub Print_Out()
        '印刷（出力）処理
        Dim ps As System.Drawing.Printing.PaperSize
        ' This local Boolean hides the form-level ans used by the other handlers. Here it only
        ' records whether an A4 size was found.
        Dim ans As Boolean

        Put_Data()

        'ページ番号カウント初期
        curPageNumber = 0
        meisyou_Count = 0
        Current_Gyou = 0

        Dim pkA4 As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4


        ans = False
        ' Every A4 entry the printer reports is assigned, so the last one listed wins. Mono reports
        ' the sizes of a CUPS printer as Custom, so A4 is also matched by its name.
        For Each ps In PrintDocument1.PrinterSettings.PaperSizes

            If ps.Kind = pkA4 Or ps.PaperName = "A4" Then
                ' A4サイズをプリンタがサポートする場合
                PrintDocument1.DefaultPageSettings.PaperSize = ps
                ' A4サイズを、デフォルト設定に設定する
                ans = True
            End If
        Next ps

        ' When the printer reports no A4 size, the method returns without a message and nothing is
        ' printed.
        If ans = False Then Exit Sub

        '横方向に印字
        PrintDocument1.DefaultPageSettings.Landscape = True

        ' These flags and grid positions are reset so that each new job starts from the first grid
        ' and row.
        Begin_page_Flg = True
        Top_page_Flg = True
        Current_DataGridview_Pos = 0
        Current_DataGridview_Gyo = 0

        PrintPreviewDialog1.Document = PrintDocument1

        ' Printing starts only when the print dialog returns OK, and cancelling prints nothing.
        ' The preview dialog is given the document but is not shown here.
        If (Me.PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
            Me.PrintDocument1.Print()

        End If

    End Sub
End Class
