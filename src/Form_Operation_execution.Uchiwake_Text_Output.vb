' Exports sorted breakdown data to a delimited text file whose layout comes from the
' DataGridView_uch template, and saves and restores that template and the DataGridView_kei
' template in .dat files under Data_Dir. Button_Output_csv_Click walks every category and type
' index, reads each non-empty Temp *_Sort.dat file, and writes as many lines per record as the
' template has rows, placing fields under cells labelled 部位, 項目, 摘要, 数量 and 単位. The TextChanged
' handlers keep each grid's row and column counts in step with its count boxes, and
' Get_uchwake_Data relies on that when it sets those boxes. File number 111 is used by the export
' and by all three settings routines, so none may run while another holds it open.
Imports System.Runtime.InteropServices

Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes the export only when the dialog returns OK; cancelling leaves uch_File_name and any
    ''' existing output untouched.
    ''' </summary>
    Private Sub Button_Output_csv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Output_csv.Click

        Dim sfd As New SaveFileDialog
        ' The suggested name is Data_Nam plus ".txt", so a Data_Nam of "X" proposes X.txt in My
        ' Documents.
        sfd.FileName = Data_Nam & ".txt"
        'はじめのファイル名を指定する
        'はじめに表示されるフォルダを指定する
        '-------------------------------------------------------------------
        '- マイドキュメントを指定
        '-------------------------------------------------------------------
        sfd.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)

        '[ファイルの種類]に表示される選択肢を指定する
        '指定しないとすべてのファイルが表示される
        sfd.Filter = "テキストファイル(*.txt;*.txt)|*.txt;*.txt|すべてのファイル(*.*)|*.*"

        '[ファイルの種類]ではじめに選択されるものを指定する
        sfd.FilterIndex = 2
        '2番目の「すべてのファイル」が選択されているようにする
        'タイトルを設定する
        sfd.Title = "保存先のファイルを選択してください"
        '例）「Excel 見積書 保存先指定」
        'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
        sfd.RestoreDirectory = True
        '既に存在するファイル名を指定したとき警告する
        'デフォルトでTrueなので指定する必要はない
        sfd.OverwritePrompt = True
        '存在しないパスが指定されたとき警告を表示する
        'デフォルトでTrueなので指定する必要はない
        sfd.CheckPathExists = True

        If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'OKボタンがクリックされたとき
            uch_File_name = sfd.FileName


            ' Output mode creates or truncates the chosen file, and number 111 stays open until
            ' the FileClose after both loops finish.
            FileOpen(111, uch_File_name, OpenMode.Output)

            '区切文字設定
            Dim k_moji As String
            ' "TAB" is the only keyword turned into a control character; any other entry, such as
            ' ",", is used literally after trimming, and a blank entry joins columns with nothing
            ' between them.
            Select Case Trim(ComboBox_kugiri_moj.Text)
                Case "TAB"
                    k_moji = vbTab
                Case Else
                    k_moji = Trim(ComboBox_kugiri_moj.Text)
            End Select

            Dim k_n, so_n As Integer
            ' Both loops run from 0 to the upper bound inclusive, so every category index is
            ' paired with every type index.
            For k_n = 0 To Calc_Koj_Kbn_n
                Dim seisihi, uchw_file As String
                ' A non-blank category name gets a trailing underscore, so category "A" and type
                ' "B" give Temp\A_B_Sort.dat, while a blank category gives Temp\B_Sort.dat.
                seisihi = Trim(mas_Koj_kbn_nam(k_n))
                If Len(Trim(seisihi)) > 0 Then
                    seisihi = seisihi & "_"
                End If
                '種別部コード,種別部コード名,CALTA名
                For so_n = 0 To mas_Koj_syu_n
                    uchw_file = Data_Dir & "\Temp\" & seisihi & mas_Koj_syu_nam(so_n) & "_Sort.dat"
                    '同一オペレータ内の工種が存在する場合
                    If Len(Dir(uchw_file)) > 0 Then

                        ' Zero-length files are skipped as well, so a type with no data gets no
                        ' header lines in the output.
                        If FileLen(uchw_file) > 0 Then

                            '内訳書データ取込
                            'カンマ パラメータ 
                            Dim comq As Short
                            Dim pline() As Object

                            '選択された工種ヘッダー部出力
                            Dim d_r, d_c As Short
                            Dim sTr As String
                            ' The header block is written once per source file, one output line
                            ' per template row, only when the type-header box is checked.
                            If CheckBox_uch_kousyu.Checked Then
                                For d_r = 0 To Val(uch_Dan.Text) - 1
                                    sTr = ""
                                    Dim koumoku_frontfg As Boolean = True
                                    For d_c = 0 To Val(uch_Ret.Text) - 1
                                        If koumoku_frontfg = True Then
                                            sTr = ""
                                        Else
                                            sTr = sTr & k_moji
                                        End If
                                        ' The category name and a delimiter are put in front of
                                        ' whatever delimiters have accumulated, then the type name
                                        ' is added. With the default template, row 0 becomes
                                        ' category, TAB, TAB, type, TAB, TAB, TAB; rows without a
                                        ' 項目 cell are just the delimiters.
                                        If InStr(1, DataGridView_uch.Item(d_c, d_r).Value, "項目") <> 0 Then
                                            sTr = Trim(mas_Koj_kbn_nam(k_n)) & k_moji & sTr & mas_Koj_syu_nam(so_n)
                                            koumoku_frontfg = False
                                        Else
                                            sTr = sTr
                                            koumoku_frontfg = False
                                        End If
                                    Next d_c
                                    PrintLine(111, sTr)
                                Next d_r
                            End If
                            'データ出力
                            FileOpen(1, uchw_file, OpenMode.Input)
                            ' pline has 21 slots (0 to 20), enough for the field indexes 0 to 6
                            ' read below.
                            comq = 20
                            ReDim pline(comq)
                            ' Positions channel 1 at its first byte before the read loop.
                            Seek(1, 1)
                            Do While Not EOF(1)
                                Dim tLine As String
                                tLine = LineInput(1)
                                ' ReDim without Preserve empties the array, so fields from a
                                ' shorter line never carry over from the previous record.
                                ReDim pline(comq)
                                Call Line_Analysis_IO(tLine, pline, comq)
                                ' The raw line is checked before any skip. A line holding both 以降
                                ' and しない ends this source file: it is closed here and Continue
                                ' For moves to the next type, bypassing the FileClose after the
                                ' loop.
                                If (InStr(1, tLine, "以降") > 0 And InStr(1, tLine, "しない") > 0) Then
                                    FileClose(1)
                                    Continue For
                                ElseIf InStr(1, pline(0), "参考") Then
                                    Continue Do
                                Else
                                    ' A record with a blank quantity is dropped unless field 6
                                    ' marks it as ｺﾒﾝﾄ, so comment rows survive without a
                                    ' quantity.
                                    If (Len(Trim(pline(3))) <= 0 And InStr(1, pline(6), "ｺﾒﾝﾄ") <= 0) Then
                                        Continue Do
                                    End If

                                    Dim d_r2, d_c2 As Short

                                    'データ分割

                                    Dim d_data0, d_data0ex, d_data1, d_data1ex, d_data2, d_data2ex As String
                                    ' Field 1 (item) and field 2 (summary) may each hold up to
                                    ' three parts separated by "//", which are spread over
                                    ' template rows 0, 1 and 2.
                                    d_data0ex = "" : d_data1 = "" : d_data1ex = "" : d_data2 = "" : d_data2ex = "" '改行も含む
                                    d_data0 = pline(1)
                                    d_data1 = pline(2)

                                    Dim intPtr As Integer
                                    ' Item split: "A//B//C" gives d_data0 "A", d_data0ex "B" and
                                    ' d_data1ex "C"; only two splits are made, so "A//B//C//D"
                                    ' leaves "C//D" in d_data1ex.
                                    intPtr = InStr(1, d_data0, "//")
                                    If intPtr > 0 Then
                                        d_data0ex = Mid(d_data0, intPtr + Len("//"))
                                        d_data0 = Mid(d_data0, 1, intPtr - 1)

                                        Dim intPtr2 As Integer
                                        intPtr2 = InStr(1, d_data0ex, "//")
                                        If intPtr2 > 0 Then
                                            d_data1ex = Mid(d_data0ex, intPtr2 + Len("//"))
                                            d_data0ex = Mid(d_data0ex, 1, intPtr2 - 1)
                                        End If
                                    End If
                                    ' Summary split works the same way: "P//Q//R" gives d_data1
                                    ' "P", d_data2 "Q" and d_data2ex "R".
                                    intPtr = InStr(1, d_data1, "//")
                                    If intPtr > 0 Then
                                        d_data2 = Mid(d_data1, intPtr + Len("//"))
                                        d_data1 = Mid(d_data1, 1, intPtr - 1)

                                        Dim intPtr2 As Integer
                                        intPtr2 = InStr(1, d_data2, "//")
                                        If intPtr2 > 0 Then
                                            d_data2ex = Mid(d_data2, intPtr2 + Len("//"))
                                            d_data2 = Mid(d_data2, 1, intPtr2 - 1)
                                        End If
                                    End If

                                    ' These hold the column index where the 項目 and 摘要 labels were
                                    ' found; -1 matches no column until a label has been seen.
                                    Dim d_bunkatu1c As Integer = -1 'データ分割数 行用(列の数)
                                    Dim d_bunkatu2c As Integer = -1 'データ分割数 行用(列の数)

                                    ' Rows are visited in ascending order, so a label found in row
                                    ' 0 sets its column before rows 1 and 2 place the continuation
                                    ' parts under it.
                                    For d_r2 = 0 To (Val(uch_Dan.Text) - 1)
                                        sTr = ""
                                        Dim koumoku_frontfg2 As Boolean = True
                                        For d_c2 = 0 To Val(uch_Ret.Text) - 1
                                            If koumoku_frontfg2 = True Then
                                                ' Unlike header rows, each data line starts with one
                                                ' delimiter, so every data line has one more leading
                                                ' column than the headers.
                                                sTr = k_moji & ""
                                            Else
                                                sTr = sTr & k_moji
                                            End If
                                            ' Row 1 receives the second "//" part of the item and
                                            ' summary, row 2 the third, each under the column
                                            ' recorded for its label.
                                            If d_r2 = 1 Then
                                                If d_c2 = d_bunkatu1c And Len(d_data0ex) > 0 Then
                                                    sTr = sTr & d_data0ex
                                                    koumoku_frontfg2 = False
                                                End If
                                                If d_c2 = d_bunkatu2c And Len(d_data2) > 0 Then
                                                    sTr = sTr & d_data2
                                                    koumoku_frontfg2 = False
                                                End If
                                            ElseIf d_r2 = 2 Then
                                                If d_c2 = d_bunkatu1c And Len(d_data1ex) > 0 Then
                                                    sTr = sTr & d_data1ex
                                                    koumoku_frontfg2 = False
                                                End If
                                                If d_c2 = d_bunkatu2c And Len(d_data2ex) > 0 Then
                                                    sTr = sTr & d_data2ex
                                                    koumoku_frontfg2 = False
                                                End If
                                            End If


                                            ' Each template cell is matched by substring, so a
                                            ' cell reading "項目名" also counts as 項目; the labels are
                                            ' tested in this order and the first match wins.
                                            If InStr(1, DataGridView_uch.Item(d_c2, d_r2).Value, "部位") <> 0 Then
                                                ' Comment records leave the 部位 column empty; other
                                                ' records put field 0 there.
                                                If InStr(1, pline(6), "ｺﾒﾝﾄ") <> 0 Then
                                                    sTr = sTr & ""
                                                    koumoku_frontfg2 = False
                                                Else
                                                    sTr = sTr & pline(0)
                                                    koumoku_frontfg2 = False
                                                End If
                                            ElseIf InStr(1, DataGridView_uch.Item(d_c2, d_r2).Value, "項目") <> 0 Then
                                                ' With the comment box checked, a comment record
                                                ' shows field 0 under 項目 instead of the first item
                                                ' part.
                                                If InStr(1, pline(6), "ｺﾒﾝﾄ") And CheckBox_uch_comento.Checked = True Then
                                                    sTr = sTr & pline(0)
                                                    koumoku_frontfg2 = False
                                                Else
                                                    sTr = sTr & d_data0
                                                    koumoku_frontfg2 = False
                                                End If
                                                d_bunkatu1c = d_c2
                                            ElseIf InStr(1, DataGridView_uch.Item(d_c2, d_r2).Value, "摘要") <> 0 Then
                                                sTr = sTr & d_data1
                                                koumoku_frontfg2 = False
                                                d_bunkatu2c = d_c2
                                            ElseIf InStr(1, DataGridView_uch.Item(d_c2, d_r2).Value, "数量") <> 0 Then
                                                ' Quantity comes from field 3 and unit from field 4,
                                                ' unchanged.
                                                sTr = sTr & pline(3)
                                                koumoku_frontfg2 = False
                                            ElseIf InStr(1, DataGridView_uch.Item(d_c2, d_r2).Value, "単位") <> 0 Then
                                                sTr = sTr & pline(4)
                                                koumoku_frontfg2 = False
                                            Else
                                                sTr = sTr
                                                koumoku_frontfg2 = False
                                            End If
                                        Next d_c2
                                        ' One output line per template row, so a 3-row template
                                        ' turns each kept record into three lines.
                                        PrintLine(111, sTr)
                                    Next d_r2


                                End If
                            Loop
                            FileClose(1)
                        End If
                    End If
                Next so_n
            Next k_n

            ' Reached only after every category and type has been processed; the message box
            ' confirms completion.
            FileClose(111)

            smsg = "テキスト出力を終了しました"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If


    End Sub
    ''' <summary>
    ''' Rebuilds the export template's columns whenever the column count box changes.
    ''' </summary>
    Private Sub Uch_Ret_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uch_Ret.TextChanged

        ' Resetting the label first clears any earlier error once the entry becomes valid.
        Label_uch_mes.Text = "★"

        If Len(Trim(uch_Ret.Text)) <= 0 Then
            Label_uch_mes.Text = "★列数が空白です。　NG! "
            Exit Sub
        End If
        ' Val returns 0 for non-numeric text such as "abc", so that case shows this message and
        ' leaves the grid unchanged.
        If Val(uch_Ret.Text) <= 0 Then
            Label_uch_mes.Text = "★列数がﾏｲﾅｽです。　NG! "
            Exit Sub
        End If
        ' Val gives a Double that is rounded on assignment, so "3.7" yields 4 columns.
        DataGridView_uch.ColumnCount = Val(uch_Ret.Text)

        Dim i As Integer
        ' Every column, including ones added just now, is centred.
        For i = 0 To Val(uch_Ret.Text) - 1
            DataGridView_uch.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub

    ''' <summary>
    ''' Same checks and resizing as Uch_Ret_TextChanged, applied to the calculation template grid.
    ''' </summary>
    Private Sub Kei_Ret_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kei_Ret.TextChanged

        Label_kei_mes.Text = "★"

        If Len(Trim(kei_Ret.Text)) <= 0 Then
            Label_kei_mes.Text = "★列数が空白です。　NG! "
            Exit Sub
        End If
        If Val(kei_Ret.Text) <= 0 Then
            Label_kei_mes.Text = "★列数がﾏｲﾅｽです。　NG! "
            Exit Sub
        End If
        DataGridView_kei.ColumnCount = Val(kei_Ret.Text)

        Dim i As Integer
        For i = 0 To Val(kei_Ret.Text) - 1
            DataGridView_kei.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub

    ''' <summary>
    ''' Sets the export template's row count, which is also the number of output lines per record
    ''' and per header block.
    ''' </summary>
    Private Sub Uch_Dan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uch_Dan.TextChanged

        Label_uch_mes.Text = "★"

        If Len(Trim(uch_Dan.Text)) <= 0 Then
            Label_uch_mes.Text = "★段数が空白です。　NG! "
            Exit Sub
        End If
        If Val(uch_Dan.Text) <= 0 Then
            Label_uch_mes.Text = "★段数がﾏｲﾅｽです。　NG! "
            Exit Sub
        End If
        DataGridView_uch.RowCount = Val(uch_Dan.Text)

    End Sub

    ''' <summary>
    ''' Row-count counterpart for the calculation template grid.
    ''' </summary>
    Private Sub Keih_Dan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kei_Dan.TextChanged

        Label_kei_mes.Text = "★"

        If Len(Trim(kei_Dan.Text)) <= 0 Then
            Label_kei_mes.Text = "★段数が空白です。　NG! "
            Exit Sub
        End If
        If Val(kei_Dan.Text) <= 0 Then
            Label_kei_mes.Text = "★段数がﾏｲﾅｽです。　NG! "
            Exit Sub
        End If
        DataGridView_kei.RowCount = Val(kei_Dan.Text)

    End Sub



    ''' <summary>
    ''' Saves the export template as "内訳書式|key|value" lines that Get_uchwake_Data reads back by key.
    ''' </summary>
    Private Sub Put_uchwake_Data()

        Dim dat_file As String = Data_Dir & "\内訳書式.dat"
        FileOpen(111, dat_file, OpenMode.Output)

        Dim intWork As String = ""
        ' Column and row counts are written first, because on reload the width and label entries
        ' are sized and bounds-checked against them.
        intWork = "内訳書式|列数|" & uch_Ret.Text
        PrintLine(111, intWork)
        intWork = "内訳書式|段数|" & uch_Dan.Text
        PrintLine(111, intWork)
        intWork = "内訳書式|区切|" & ComboBox_kugiri_moj.Text
        PrintLine(111, intWork)
        ' Concatenating a Boolean writes True or False, which Get_uchwake_Data assigns straight
        ' back to the check boxes.
        intWork = "内訳書式|ｺﾒﾝﾄ|" & CheckBox_uch_comento.Checked
        PrintLine(111, intWork)
        intWork = "内訳書式|工種|" & CheckBox_uch_kousyu.Checked
        PrintLine(111, intWork)

        intWork = "内訳書式|列幅"

        Dim ccw As Short
        ' All widths go on one line in column order; the reader takes them from field 2 onward.
        For ccw = 0 To DataGridView_uch.ColumnCount - 1
            intWork = intWork & Ele_k & DataGridView_uch.Columns(ccw).Width
        Next
        PrintLine(111, intWork)


        Dim rrw As Short
        ' Only non-blank cells are saved, each as column, row and text, so blank cells come back
        ' empty.
        For rrw = 0 To DataGridView_uch.RowCount - 1
            For ccw = 0 To DataGridView_uch.ColumnCount - 1
                If Len(Trim(DataGridView_uch.Item(ccw, rrw).Value)) > 0 Then
                    intWork = "内訳書式|名称"
                    intWork = intWork & Ele_k & ccw & Ele_k & rrw & Ele_k & DataGridView_uch.Item(ccw, rrw).Value

                    PrintLine(111, intWork)
                End If

            Next

        Next

        intWork = "内訳書式|ファイル名|" & uch_File_name
        PrintLine(111, intWork)


        FileClose(111)

    End Sub

    ''' <summary>
    ''' Saves the calculation template the same way into its own file; it has no comment or
    ''' type-header flags.
    ''' </summary>
    Private Sub Put_keisan_Data()

        Dim dat_file As String = Data_Dir & "\計算書式.dat"
        FileOpen(111, dat_file, OpenMode.Output)

        Dim intWork As String = ""
        intWork = "計算書式|列数|" & kei_Ret.Text
        PrintLine(111, intWork)
        intWork = "計算書式|段数|" & kei_Dan.Text
        PrintLine(111, intWork)
        intWork = "計算書式|区切|" & ComboBox_kugiri_moj2.Text
        PrintLine(111, intWork)

        intWork = "計算書式|列幅"

        Dim ccw As Short
        For ccw = 0 To DataGridView_kei.ColumnCount - 1
            intWork = intWork & Ele_k & DataGridView_kei.Columns(ccw).Width
        Next
        PrintLine(111, intWork)


        Dim rrw As Short
        For rrw = 0 To DataGridView_kei.RowCount - 1
            For ccw = 0 To DataGridView_kei.ColumnCount - 1
                If Len(Trim(DataGridView_kei.Item(ccw, rrw).Value)) > 0 Then
                    intWork = "計算書式|名称"
                    intWork = intWork & Ele_k & ccw & Ele_k & rrw & Ele_k & DataGridView_kei.Item(ccw, rrw).Value

                    PrintLine(111, intWork)
                End If

            Next

        Next

        ' The stored file name is the one chosen in the export dialog, shared with the export
        ' template.
        intWork = "計算書式|ファイル名|" & uch_File_name
        PrintLine(111, intWork)


        FileClose(111)

    End Sub

    ''' <summary>
    ''' Loads the export template, or installs a default 5-column, 3-row layout when the settings
    ''' file is missing or empty.
    ''' </summary>
    Private Sub Get_uchwake_Data()

        Dim dat_file As String = Data_Dir & "\内訳書式.dat"
        Dim fl_flg As Boolean = True
        If Len(Dir(dat_file)) <= 0 Then
            fl_flg = False
        Else
            If FileLen(dat_file) <= 0 Then
                fl_flg = False
            End If
        End If

        If fl_flg = False Then
            ' Setting the text fires Uch_Ret_TextChanged and Uch_Dan_TextChanged, which resize the
            ' grid; the explicit counts below set the same values again.
            uch_Ret.Text = 5
            uch_Dan.Text = 3
            DataGridView_uch.ColumnCount = Val(uch_Ret.Text)
            DataGridView_uch.RowCount = Val(uch_Dan.Text)
            ComboBox_kugiri_moj.Text = "TAB"

            DataGridView_uch.Columns(0).Width = 50
            DataGridView_uch.Columns(1).Width = 150
            DataGridView_uch.Columns(2).Width = 150
            DataGridView_uch.Columns(3).Width = 70
            DataGridView_uch.Columns(4).Width = 70

            ' Row 0 receives the default labels, leaving column 0 unlabelled for the leading
            ' delimiter of data lines.
            DataGridView_uch.Item(1, 0).Value = "項目"
            DataGridView_uch.Item(2, 0).Value = "摘要"
            DataGridView_uch.Item(3, 0).Value = "数量"
            DataGridView_uch.Item(4, 0).Value = "単位"

            Exit Sub
        End If

        FileOpen(111, dat_file, OpenMode.Input)
        ' Finally closes file 111 even if a line fails to convert, so the next save can reopen
        ' that number.
        Try

        Dim q As Short
        Dim pline() As Object

        q = 20
        ReDim pline(q)

        Do While Not EOF(111)
            Dim tLine As String

            tLine = LineInput(111)
            ReDim pline(q)
            Call Line_Analysis_IO(tLine, pline, q)

            ' Field 0 (the 内訳書式 tag) is not checked; field 1 picks the setting and later fields
            ' carry its values.
            Select Case CStr(pline(1))
                Case "列数"
                    '列数
                    uch_Ret.Text = pline(2)
                Case "段数"
                    uch_Dan.Text = pline(2)
                Case "区切"
                    ComboBox_kugiri_moj.Text = pline(2)

                Case "ｺﾒﾝﾄ"
                    CheckBox_uch_comento.Checked = pline(2)
                Case "工種"
                    CheckBox_uch_kousyu.Checked = pline(2)

                Case "列幅"
                    Dim itop, iend As Integer
                    ' Widths are applied for the current column count.
                    iend = Val(uch_Ret.Text) - 1
                    For itop = 0 To iend
                        DataGridView_uch.Columns(itop).Width = Val(pline(2 + itop))
                    Next


                Case "名称"
                    Dim icol, irow As Integer
                    icol = Val(pline(2))
                    irow = Val(pline(3))
                    ' Labels outside the current grid size are ignored instead of failing.
                    If icol >= 0 And icol < Val(uch_Ret.Text) Then
                        If irow >= 0 And irow < Val(uch_Dan.Text) Then
                            DataGridView_uch.Item(icol, irow).Value = pline(4)
                        End If
                    End If
                Case "ファイル名"

                    uch_File_name = pline(2)
            End Select

        Loop

        Finally
            FileClose(111)
        End Try

    End Sub

End Class
