' Handles the closing of a manual input form, fills DataGridView1 with the saved pick-up rows,
' lists the input data files in DataGridView501, paints the tabs and lets the user pick a data
' file for a list row. On close, the data is written out first, and then the file at Data_path is
' read back so the checks see what was just saved. Get_InputData_List assigns
' Temp_Path_name_Header and Data_path, which Start_DataGridview1 and the close handler later read.
' The master arrays mas_Koj_kbn_nam and mas_Koj_syu_nam, together with Add_Position, build both
' the validation lookups and every temporary file path that gets deleted.
Partial Public Class Form_Manual_Tekkotu
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: save and list the data, warn about empty sections in the saved file,
    ''' warn about a category missing from the master, delete the per-add temp files, then offer to
    ''' delete all related files when nothing was picked.
    ''' </summary>
    Private Sub Form_Manual_Kutai_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim ii As Int16, jj As Int16, tmp As String
        Dim row_count As Integer

        Call Put_data() '入力データ整形出力

        '挿入データがなければDataPath消去一覧から削除
        Call Connection_Data()


        Call Put_InputData_List()


        'タイトル行を除いた件数のみ
        If (Len(Dir(Data_path)) > 0) Then
            If (FileLen(Data_path) > 0) Then
                FileOpen(1, Data_path, OpenMode.Input)
                ' chk_y stays True only while the last non-blank line was a section header; for
                ' example header A, header B, item warns about A only, because A was followed
                ' directly by another header.
                Dim chk_y As Boolean = False, chk_n As String = ""
                While EOF(1) = False
                    tmp = LineInput(1)
                    If (Len(Trim(tmp)) > 0) Then
                        ' A bound of 20 gives slots 0 to 20, and the ReDim clears values left over
                        ' from the previous line before it is parsed.
                        Dim kk As Int16 = 20, obj_tmp(kk) As Object
                        ReDim obj_tmp(kk)
                        Call Line_Analysis_IO(tmp, obj_tmp, kk)
                        If (obj_tmp(1) = "区分番号") Then
                            If (chk_y = True) Then
                                smsg = "区分番号＜" & chk_n & "＞。拾いがｾﾞﾛ件です！"
                                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            chk_y = True
                            ' Field 2 holds the section number shown in the warning.
                            chk_n = CStr(obj_tmp(2))
                        Else
                            chk_y = False
                        End If
                        row_count = row_count + 1
                    End If
                End While
                ' A header on the last non-blank line is never followed by another line, so it is
                ' checked once more after the loop.
                If (chk_y = True) Then
                    smsg = "区分番号＜" & chk_n & "＞。拾いがｾﾞﾛ件です！"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                FileClose(1)
            End If
        End If


        '工事区分がマスター未設定なら警告
        For ii = 0 To DataGridView1.RowCount - 1 Step 1
            ' Column 6 holds the construction category, and blank cells are not checked.
            If (Len(Trim(DataGridView1.Item(6, ii).Value)) > 0) Then
                Dim tmp_koj_kbn As String = Trim(DataGridView1.Item(6, ii).Value)
                Dim err_y As Boolean = False
                ' Searches indices 0 through mas_Koj_kbn_n inclusive; err_y ends True when a
                ' master name matches.
                For jj = 0 To mas_Koj_kbn_n Step 1
                    If (tmp_koj_kbn = Trim(mas_Koj_kbn_nam(jj))) Then
                        err_y = True
                        Exit For
                    End If
                Next
                If (err_y = False) Then
                    smsg = "区分番号＜" & Trim(DataGridView1.Item(0, ii).Value) & "＞【" & tmp_koj_kbn & "】工事区分がマスターにありません。" & vbCrLf & "集計漏れになります。" & vbCrLf & "演算する前に修正してください。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Stops at the first row whose category is not found, so at most one such
                    ' error is shown.
                    Exit For
                End If
            End If
        Next


        '追加工事単位のTempファイル削除
        tmp = Data_Dir & "\Temp" & Temp_Path_name_Header & "_*.tmp"
        ' With a wildcard pattern, Dir returns the first match, and Kill deletes every file
        ' matching the pattern.
        If (Len(Dir(tmp)) > 0) Then
            Kill(tmp)
        End If
        '集計表に登録する工事がゼロなら、以外一式消去する。誤って登録を開始したときに使用
        If (DataGridView1.RowCount = 1) Then '拾がゼロ
            smsg = "拾い区分が<ｾﾞﾛ件>です。入力ﾃﾞｰﾀ 計算結果など関連ﾌｧｲﾙを消去します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' No and Cancel both skip the deletion.
            If (ans <> MsgBoxResult.Yes) Then '消去処理中止
                ans = MessageBox.Show("関連ﾌｧｲﾙの消去せずに終了します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If (Len(Dir(Data_path)) > 0) Then
                    Kill(Data_path) '集計表作時作成する拾個所数を基にコンボボックス作成用ﾌｧｲﾙを消去
                End If

                ' Resizes the array to one error-file path per master category, dropping earlier
                ' contents.
                ReDim err_mes_path(mas_Koj_kbn_n, 0)


                For ii = 0 To mas_Koj_kbn_n Step 1
                    Dim add_str As String = ""
                    ' A blank master name gives no prefix; for example the name A gives A_, so the
                    ' error file becomes Data_Dir\Temp\A_ followed by the Add_kbn_nam entry and
                    ' _err.dat.
                    If (Len(Trim(mas_Koj_kbn_nam(ii))) > 0) Then
                        add_str = Trim(mas_Koj_kbn_nam(ii) & "_")
                    End If

                    err_mes_path(ii, 0) = Data_Dir & "\Temp\" & add_str & Add_kbn_nam(Add_Position) & "_err.dat"


                    Dim Temp_Data_path As String = Data_Dir & "\Temp\" & add_str & tek_Data_nam(Add_Position) & ".tmp" '計算用 工学直行で使用するTempデータファイル
                    Dim Content_path As String = Data_Dir & "\Temp\" & add_str & Add_kbn_nam(Add_Position) & "_目次.txt" '工種入力 目次データ一覧保存ファイル
                    Dim Page_path As String = Data_Dir & "\Temp\" & add_str & Add_kbn_nam(Add_Position) & "_頁No.tmp" '工種入力 頁Noデータ一覧保存ファイル

                    Dim Output_Temp As String = Data_Dir & "\Output\" & add_str & Add_kbn_nam(Add_Position) & "_明細.txt" '集計表(ｱｶｳﾝﾄﾝ方式) データファイル
                    If (Len(Dir(Temp_Data_path)) > 0) Then Kill(Temp_Data_path)
                    If (Len(Dir(Content_path)) > 0) Then Kill(Content_path)
                    If (Len(Dir(Page_path)) > 0) Then Kill(Page_path)
                    If (Len(Dir(Output_Temp)) > 0) Then Kill(Output_Temp)


                    ' Five part-summary temp files, numbered 0 to 4, exist per category.
                    For jj = 0 To 4 Step 1
                        ' Str puts a leading space before non-negative numbers, which Trim
                        ' removes. For example, jj = 3 gives "..._部位集計_3.tmp".
                        Dim Temp_path As String = Data_Dir & "\Temp\" & add_str & Add_kbn_nam(Add_Position) & "_部位集計_" & Trim(Str(jj)) & ".tmp"
                        If (Len(Dir(Temp_path)) > 0) Then Kill(Temp_path)
                    Next


                    '部位集計表
                    Dim Output_Temp1 As String = Data_Dir & "\Temp\" & add_str & Add_kbn_nam(Add_Position) & "_部位集計表.txt" '　印刷用　部位集計　集計表保存用
                    Dim Output_Temp2 As String = Data_Dir & "\Temp\" & add_str & Add_kbn_nam(Add_Position) & "_工種集計表.txt" '　印刷用　工種集計　集計表保存用
                    Dim Output_Temp3 As String = Data_Dir & "\Output\" & add_str & Add_kbn_nam(Add_Position) & "_積算書.txt" '　小計検証用　集計表保存用
                    If (Len(Dir(Output_Temp1)) > 0) Then Kill(Output_Temp1)
                    If (Len(Dir(Output_Temp2)) > 0) Then Kill(Output_Temp2)
                    If (Len(Dir(Output_Temp3)) > 0) Then Kill(Output_Temp3)


                    ' One sort file per work type in the master is deleted for this category.
                    For jj = 0 To mas_Koj_syu_n Step 1
                        Dim Temp_sort_path As String = Data_Dir & "\Temp\" & add_str & Add_kbn_nam(Add_Position) & "_" & mas_Koj_syu_nam(jj) & "_Sort.dat"
                        If (Len(Dir(Temp_sort_path)) > 0) Then Kill(Temp_sort_path)
                    Next
                    If (Len(Dir(err_mes_path(ii, 0))) > 0) Then Kill(err_mes_path(ii, 0))
                Next
            End If
        End If

        ' Runs whichever branch was taken above.
        Call Menu_Rock_Off() '入力データ有無別ボタン制御
    End Sub


    '登録済み拾ファイル出力 (piｿｰﾄ用) ﾃﾞｰﾀ初期表示用
    Private Sub Start_DataGridview1()
        Dim i, kk As Int16
        Dim n As Int16 = 20
        Dim obj_tmp(n) As Object
        Dim tmp As String = ""
        ' Only lines containing the section marker text become grid rows; i counts the rows added,
        ' not the file lines.
        If (Len(Dir(Data_path)) > 0) Then
            If (FileLen(Data_path) > 0) Then
                FileOpen(1, Data_path, OpenMode.Input)
                i = 0
                Do While EOF(1) = False
                    tmp = LineInput(1)
                    If (InStr(1, tmp, "区分番号") <> 0) Then
                        ReDim obj_tmp(n)
                        Call Line_Analysis_IO(tmp, obj_tmp, n)
                        ' A line whose field 0 is blank is skipped without advancing i, so grid
                        ' rows stay contiguous.
                        If (Len(Trim(obj_tmp(0))) > 0) Then
                            DataGridView1.Rows.Add()
                            ' Copies fields kk+2 into columns kk; for example Grid1_Col_n = 6
                            ' reads fields 2 to 8, which must stay within the 20-slot array.
                            For kk = 0 To Grid1_Col_n Step 1
                                DataGridView1.Item(kk, i).Value() = obj_tmp(kk + 2) '最初の2項をとばす(NO,🔷印）
                            Next

                            If (Mid$(DataGridView1.Item(2, i).Value, 1, 1) = "×") Then '拾い計測対象区分　印が"×"なら無効データ
                                For kk = 0 To Grid1_Col_n Step 1
                                    DataGridView1.Item(kk, i).Style.BackColor = Color.LightGray
                                Next
                            Else
                                For kk = 0 To Grid1_Col_n Step 1
                                    DataGridView1.Item(kk, i).Style.BackColor = Color.White
                                Next

                                ' Valid rows get column 0 and column 5 highlighted over the white
                                ' background.
                                DataGridView1.Item(0, i).Style.BackColor = Color.LightGreen
                                DataGridView1.Item(5, i).Style.BackColor = Color.LightCyan
                            End If

                            i = i + 1
                        End If
                    End If
                Loop
                FileClose(1)
            End If
        End If

        ' Called even when the data file is missing or empty.
        Call Manual_Kutai_Development(Data_path)
    End Sub


    ''' <summary>
    ''' Fills DataGridView501 from Input_List_path and sets which data file is current, falling back
    ''' to a single default row.
    ''' </summary>
    Private Sub Get_InputData_List()
        Dim ii As Integer = 0

        ' Default names taken from tek_Data_nam; they are replaced if a list row is marked as
        ' selected.
        Temp_Path_name_Header = "\" & tek_Data_nam(Add_Position)
        Data_path = Data_Dir & Temp_Path_name_Header & ".dat"

        Dim datatable_flg As Boolean
        If (Len(Trim(Label_Data_Dir.Text)) <= 0) Then
            smsg = "入力データフォルダーが指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            datatable_flg = False
            If (Len(Dir(Input_List_path)) > 0) Then
                If (FileLen(Input_List_path) > 0) Then
                    FileOpen(1, Input_List_path, OpenMode.Input)
                    ' A bound of 5 gives slots 0 to 5, and fields 0 to 3 are used.
                    Dim Input As Int16 = 5, obj_buf(Input) As Object
                    Dim tmp As String = "", i2 As Integer = 0
                    While EOF(1) = False
                        tmp = LineInput(1)
                        ReDim obj_buf(Input)
                        Call Line_Analysis_IO(tmp, obj_buf, Input)

                        ' Lines with a blank field 1 add no row and do not advance i2.
                        If (Len(Trim(obj_buf(1))) > 0) Then
                            DataGridView501.Rows.Add() '行追加()
                            DataGridView501.Item(0, i2).Value = obj_buf(0)
                            DataGridView501.Item(1, i2).Value = obj_buf(1)
                            DataGridView501.Item(2, i2).Value = obj_buf(2)


                            ' The mark in field 3 selects the current file; the name is cut before
                            ' .dat, so \abc.dat gives \abc, and a name without .dat is only
                            ' trimmed. If several rows are marked, the last one wins.
                            If (obj_buf(3) = "※") Then
                                If (InStr(1, DataGridView501.Item(0, i2).Value, ".dat") <> 0) Then
                                    Temp_Path_name_Header = Mid$(DataGridView501.Item(0, i2).Value, 1, InStr(1, DataGridView501.Item(0, i2).Value, ".dat") - 1)
                                Else
                                    Temp_Path_name_Header = Trim(DataGridView501.Item(0, i2).Value)
                                End If
                                Data_path = Data_Dir & Temp_Path_name_Header & ".dat"

                                'Grid1()選択位置との一致
                                DataGridView501.CurrentCell = DataGridView501.Rows(i2).Cells(0)
                                ' This text is overwritten below with a prefixed label.
                                Label_Current_Data.Text = Temp_Path_name_Header & ".dat"
                                ii = i2
                            End If
                            i2 = i2 + 1

                            datatable_flg = True
                        End If
                    End While
                    FileClose(1)
                End If
            End If
        End If '(Len(Trim(Label_Data_Dir.Text)) > 0) Then 

        ' Reached when the folder label is blank, the list file is missing or empty, or every line
        ' had a blank field 1; the single added row shows the current header name.
        If (datatable_flg = False) Then
            'メモ　「選択中のデータのみ行表示」という方式から、
            'メモ　「一覧表に掲載されたデータのみインポート」という方式にかわったので、一行表示選択の行追加
            DataGridView501.Rows.Add() '行追加()
            DataGridView501.Item(0, 0).Value = Temp_Path_name_Header & ".dat"
            DataGridView501.Item(1, 0).Value = "○"
            DataGridView501.Item(2, 0).Value = "ﾃﾞﾌｫﾙﾄ"


            'Grid1()選択位置との一致
            DataGridView501.CurrentCell = DataGridView501.Rows(0).Cells(0)
        End If

        ' ii is the index of the last marked row, or 0 when none was marked.
        DataGridView501.Rows(ii).Selected = True
        Label_Current_Data.Text = "現在選択中のﾃﾞｰﾀ：" & Temp_Path_name_Header & ".dat"

    End Sub


    ''' <summary>
    ''' Owner-drawn tab painting: TabControl raises DrawItem only when its DrawMode is owner-draw.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        'System.Windows.Forms.TabControl 型の変数へ変換
        Dim con As System.Windows.Forms.TabControl = CType(sender, System.Windows.Forms.TabControl)
        'タブに表示するテキストを取得
        Dim txt As String = con.TabPages(e.Index).Text

        Dim fore As Brush
        Dim back As Brush

        '対象のタブが選択されているか調べる
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            fore = Brushes.DarkBlue
            ' Only the selected tab reaches this branch, so SelectedIndex equals e.Index here: tab
            ' 0 is yellow, tab 2 green, tab 3 blue, and tab 1 or any tab from 4 upward salmon.
            If (TabControl1.SelectedIndex < 1) Then
                back = Brushes.Yellow
            Else

                If (TabControl1.SelectedIndex = 2) Then
                    back = Brushes.LightGreen
                ElseIf (TabControl1.SelectedIndex = 3) Then
                    back = Brushes.LightBlue
                Else
                    back = Brushes.LightSalmon
                End If
            End If
        Else
            '選択されていない時の色
            fore = Brushes.Gray
            back = Brushes.WhiteSmoke
        End If

        'Rectangleオブジェクトを取得
        Dim rect As Rectangle = e.Bounds

        'タブ名の書式を決定
        Dim sf As New StringFormat()
        ' Centers the caption both horizontally and vertically inside the tab bounds.
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        'タブに色を塗る
        e.Graphics.FillRectangle(back, rect)
        'タブに文字を描く
        e.Graphics.DrawString(txt, e.Font, fore, rect, sf)

    End Sub


    Private Sub Button_inputData_List_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_inputData_List.Click
        ' A negative DataGrid501_Cell_Y means no list row is selected.
        If (DataGrid501_Cell_Y < 0) Then
            smsg = "行が選択されていません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            OpenFileDialog501.FileName = "" '前に選択した時のデータを消去
            OpenFileDialog501.InitialDirectory = Data_Dir
            OpenFileDialog501.Filter = "ﾃﾞｰﾀﾌｧｲﾙ(*.dat)|*.dat"

            If (OpenFileDialog501.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                If (OpenFileDialog501.FileName.Length > 0) Then
                    Dim i As Int16
                    ' Scans backward for the last path separator, so C:\d\x.dat stores \x.dat, the
                    ' same leading-backslash form that is appended to Data_Dir elsewhere.
                    For i = OpenFileDialog501.FileName.Length To 1 Step -1
                        If (Mid$(OpenFileDialog501.FileName, i, 1) = "\" Or Mid$(OpenFileDialog501.FileName, i, 1) = "/") Then
                            DataGridView501.Item(0, DataGrid501_Cell_Y).Value = "\" & Trim(Mid$(OpenFileDialog501.FileName, i + 1))
                            DataGridView501.Item(1, DataGrid501_Cell_Y).Value = "○"
                            Exit For
                        End If
                    Next
                End If
            End If

            ' If the dialog was cancelled, FileName is still the blank set above, so the
            ' blank-name message appears.
            If (Len(Trim(OpenFileDialog501.FileName)) <= 0) Then
                smsg = "読込ﾌｧｲﾙ名が空白です。処理中止"
                ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If (Len(Dir(OpenFileDialog501.FileName)) <= 0) Then
                    smsg = "読込ﾌｧｲﾙ名が見あたりません。処理中止"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    If (FileLen(OpenFileDialog501.FileName) <= 0) Then
                        smsg = "読込ﾌｧｲﾙｻｲｽﾞが0以下です。処理中止"
                        ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else

                    End If
                End If
            End If
        End If
    End Sub


End Class
