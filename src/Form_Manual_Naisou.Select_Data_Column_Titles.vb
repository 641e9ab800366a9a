' Loads or starts a data file chosen by name, switches the column headers and help text of five
' data grids between two row layouts, and looks up a per-unit coefficient from master files.
' Get_Select_Data refuses to reload the open file and offers to save the current work. It then
' checks whether the file exists and has content, resets the grids, and either fills them from the
' file or marks a new file. DataGridView_Row_Position must run before
' Set_DataGridView_Column_Taitol, because it sets the shared Row_Position field that the second
' method reads. Both methods pick the grid from the selected tab index 0 to 4. Set_Kutai_keisuu
' scans a master file line by line and writes the first matching weight into its ByRef argument.
Option Strict Off
Option Explicit On

Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    '入力データのPathを取得
    Private Sub Get_Select_Data(ByVal In_nam As String)
        '現在作業中のデータ確認
        If Len(Trim(Me.Temp_Path_name_Header)) > 0 Then
            ' The match is exact text, so In_nam must carry the ".dat" suffix. With
            ' Temp_Path_name_Header "abc", passing "abc.dat" stops here, but passing "abc" falls
            ' to the save prompt below. Nothing runs when no file is open yet, because the header
            ' is empty.
            If Trim(Me.Temp_Path_name_Header) & ".dat" = In_nam Then
                smsg = "現在作業中と同じﾃﾞｰﾀ名が指定されました。処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub

            ElseIf Trim(Me.Temp_Path_name_Header) & ".dat" <> In_nam Then
                ' Only Yes continues, after Put_Select_Data saves the current work; No and Cancel
                ' both abort. Comparing the MessageBox result with MsgBoxResult.Yes works because
                ' both enums give Yes the value 6.
                smsg = "現在作業中のデータを保存してから指定データを読み込みます。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If ans = MsgBoxResult.Yes Then
                    Put_Select_Data()
                Else
                    smsg = "処理中止します。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub

                End If
            End If
        End If

        ' Cuts the name at the first ".dat" it finds, so "abc.dat" becomes "abc" and "a.dat.dat"
        ' becomes "a". The full path is then rebuilt with one suffix.
        If InStr(1, In_nam, ".dat") <> 0 Then
            In_nam = Mid(In_nam, 1, InStr(1, In_nam, ".dat") - 1)
        End If
        Dim Path As String = Module_Sharing_Element_Add.Data_Dir & "\" & In_nam & ".dat"

        ' New_file stays True only for an existing file with nonzero length. It turns False when
        ' the file is missing or empty and the user agrees to start a new one. From that point on,
        ' False selects the new-file branch.
        Dim New_file As Boolean
        New_file = True

        'ファイル存在チェック→なし＝新規作成
        If Len(Dir(Path)) <= 0 Then
            smsg = In_nam & ".datﾃﾞｰﾀが見あたりません。新規作成されます"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then

            Else
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub

            End If
            ' A missing file is only flagged here; nothing is written to disk in this method.
            New_file = False
        End If

        'ファイルサイズチェック→なし＝作成中強制終了と想定
        If New_file = True AndAlso FileLen(Path) <= 0 Then
            ' This is reached only for an existing file of length zero. The AndAlso above keeps
            ' FileLen from being called on a missing path, where it would throw.
            smsg = In_nam & ".datﾃﾞｰﾀｻｲｽﾞがｾﾞﾛです。新規作成されます"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then

            Else
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub

            End If
            ' An empty file is handled the same way as a missing one and is started as a new file.
            New_file = False
        End If

        ' An existing non-empty file still needs a final Yes; any other answer aborts before any
        ' state changes.
        If New_file = True Then
            smsg = In_nam & ".datを呼び出します。OK？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans = MsgBoxResult.Yes Then

            Else
                smsg = "処理中止します。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub

            End If
        End If

        ' The header and Data_path change only after every prompt has passed, so an abort at any
        ' earlier step leaves the open data and grids as they were.
        Temp_Path_name_Header = In_nam
        '作成jしたPath名を保存
        Me.Data_path = Module_Sharing_Element_Add.Data_Dir & "\" & Me.Temp_Path_name_Header & ".dat"
        ' The memory and all seven grids are emptied before loading, so rows from the previous
        ' file cannot mix with the new ones.
        Clr_Text(0)  'メモリのクリア
        DataGridView1.Rows.Clear()
        DataGridView2.Rows.Clear()
        DataGridView101.Rows.Clear()
        DataGridView102.Rows.Clear()
        DataGridView103.Rows.Clear()
        DataGridView104.Rows.Clear()
        DataGridView105.Rows.Clear()
        '選択行の選択状態解除
        DataGridView1.ClearSelection()

        Set_DataGridview100_Color() '100番台の色付け

        If New_file = True Then
            ' After Start_DataGridview1 fills DataGridView1, the first column of its current row
            ' gives the name passed to Manual_Naisou_Get.
            Start_DataGridview1()
            '並び替え順(Name asc)のtopの目次データを抽出
            Me.Top_select = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)
            ' If that cell is blank, no data is loaded and no message appears. The header and
            ' Data_path have already been switched to the new name.
            If Len(Trim(Me.Top_select)) > 0 Then
                Manual_Naisou_Get(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value), "")

                Me.Current_Data.Text = Me.Temp_Path_name_Header & ".dat"
                Me.TabControl1.TabPages(8).Text = "入力ﾃﾞｰﾀ 【 " & Me.Temp_Path_name_Header & " 】"
                smsg = Me.Temp_Path_name_Header & " を読み込みました。"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        Else
            ' The new-file branch leaves every grid empty and only updates the labels and tab 8's
            ' caption with the new name.
            Me.Current_Data.Text = Me.Temp_Path_name_Header & ".dat"
            Me.TabControl1.TabPages(8).Text = "入力ﾃﾞｰﾀ 【 " & Me.Temp_Path_name_Header & " 】"
            smsg = Me.Temp_Path_name_Header & " を新規作成します。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If


    End Sub

    ''' <summary>
    ''' Classifies the current row of the grid on the selected tab and stores "項目行" (item row) or
    ''' "計算行" (calculation row) in the shared Row_Position field, which
    ''' Set_DataGridView_Column_Taitol reads next.
    ''' </summary>
    Private Sub DataGridView_Row_Position()
        Dim mes As String
        Dim Current_Row As Integer
        Current_Row = 0

        mes = ""
        ' Tabs 0 to 4 map to DataGridView101 to 105. For any other tab, Current_Row stays 0 and
        ' mes stays empty, so the row is classed as an item row.
        Select Case Me.TabControl1.SelectedIndex
            Case 0
                Current_Row = DataGridView101.CurrentCellAddress.Y
                ' CurrentCellAddress.Y is -1 when the grid has no current cell; the guard skips
                ' reading a cell in that case.
                If Current_Row >= 0 Then
                    mes = DataGridView101(0, Current_Row).Value
                End If
            Case 1
                Current_Row = DataGridView102.CurrentCellAddress.Y
                If Current_Row >= 0 Then
                    mes = DataGridView102(0, Current_Row).Value
                End If
            Case 2
                Current_Row = DataGridView103.CurrentCellAddress.Y
                If Current_Row >= 0 Then
                    mes = DataGridView103(0, Current_Row).Value
                End If
            Case 3
                Current_Row = DataGridView104.CurrentCellAddress.Y
                If Current_Row >= 0 Then
                    mes = DataGridView104(0, Current_Row).Value
                End If
            Case 4
                Current_Row = DataGridView105.CurrentCellAddress.Y
                If Current_Row >= 0 Then
                    mes = DataGridView105(0, Current_Row).Value
                End If
        End Select

        Row_Position = ""
        ' Row 0 is always an item row. For example, row 3 with "屋根" in column 0 is an item row,
        ' row 3 with a blank column 0 is a calculation row, and row -1 (no current cell) leaves
        ' mes empty and is a calculation row. An empty cell value trims to an empty string, so it
        ' counts as no data.
        If Current_Row = 0 Or Len(Trim(mes)) > 0 Then   '行=0、または左端列にデータが含まれる場合、項目行
            Row_Position = "項目行"

        ElseIf Not Len(Trim(mes)) > 0 Then  '左端列にデータが含まれない場合、計算行
            Row_Position = "計算行"
        End If

    End Sub
    ''' <summary>
    ''' Relabels the ten columns of the grid on the selected tab to suit the row type in
    ''' Row_Position, then shows a hint for the current column in Label_mes. When Row_Position is
    ''' empty, nothing changes.
    ''' </summary>
    Private Sub Set_DataGridView_Column_Taitol()
        Dim Current_Cell As Integer

        '項目行の場合
        If Row_Position = "項目行" Then
            ' The five cases are identical apart from the grid, so a header change must be made in
            ' all five to keep the tabs consistent.
            Select Case Me.TabControl1.SelectedIndex
                Case 0
                    DataGridView101.Columns(0).HeaderText = "部位"
                    DataGridView101.Columns(1).HeaderText = "工種"
                    DataGridView101.Columns(2).HeaderText = "項目(×)"
                    DataGridView101.Columns(3).HeaderText = "摘要"
                    DataGridView101.Columns(4).HeaderText = "単位"
                    DataGridView101.Columns(5).HeaderText = "係数"
                    DataGridView101.Columns(6).HeaderText = "拾い単位"
                    DataGridView101.Columns(7).HeaderText = "warning!"
                    DataGridView101.Columns(8).HeaderText = "******"
                    DataGridView101.Columns(9).HeaderText = "メモ"
                    ' The salmon header colour marks the item-row layout, and sky blue marks the
                    ' calculation-row layout.
                    DataGridView101.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon
                    Current_Cell = DataGridView101.CurrentCellAddress.X
                Case 1
                    DataGridView102.Columns(0).HeaderText = "部位"
                    DataGridView102.Columns(1).HeaderText = "工種"
                    DataGridView102.Columns(2).HeaderText = "項目(×)"
                    DataGridView102.Columns(3).HeaderText = "摘要"
                    DataGridView102.Columns(4).HeaderText = "単位"
                    DataGridView102.Columns(5).HeaderText = "係数"
                    DataGridView102.Columns(6).HeaderText = "拾い単位"
                    DataGridView102.Columns(7).HeaderText = "warning!"
                    DataGridView102.Columns(8).HeaderText = "******"
                    DataGridView102.Columns(9).HeaderText = "メモ"
                    DataGridView102.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon
                    Current_Cell = DataGridView102.CurrentCellAddress.X
                Case 2
                    DataGridView103.Columns(0).HeaderText = "部位"
                    DataGridView103.Columns(1).HeaderText = "工種"
                    DataGridView103.Columns(2).HeaderText = "項目(×)"
                    DataGridView103.Columns(3).HeaderText = "摘要"
                    DataGridView103.Columns(4).HeaderText = "単位"
                    DataGridView103.Columns(5).HeaderText = "係数"
                    DataGridView103.Columns(6).HeaderText = "拾い単位"
                    DataGridView103.Columns(7).HeaderText = "warning!"
                    DataGridView103.Columns(8).HeaderText = "******"
                    DataGridView103.Columns(9).HeaderText = "メモ"
                    DataGridView103.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon
                    Current_Cell = DataGridView103.CurrentCellAddress.X
                Case 3
                    DataGridView104.Columns(0).HeaderText = "部位"
                    DataGridView104.Columns(1).HeaderText = "工種"
                    DataGridView104.Columns(2).HeaderText = "項目(×)"
                    DataGridView104.Columns(3).HeaderText = "摘要"
                    DataGridView104.Columns(4).HeaderText = "単位"
                    DataGridView104.Columns(5).HeaderText = "係数"
                    DataGridView104.Columns(6).HeaderText = "拾い単位"
                    DataGridView104.Columns(7).HeaderText = "warning!"
                    DataGridView104.Columns(8).HeaderText = "******"
                    DataGridView104.Columns(9).HeaderText = "メモ"
                    DataGridView104.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon
                    Current_Cell = DataGridView104.CurrentCellAddress.X
                Case 4
                    DataGridView105.Columns(0).HeaderText = "部位"
                    DataGridView105.Columns(1).HeaderText = "工種"
                    DataGridView105.Columns(2).HeaderText = "項目(×)"
                    DataGridView105.Columns(3).HeaderText = "摘要"
                    DataGridView105.Columns(4).HeaderText = "単位"
                    DataGridView105.Columns(5).HeaderText = "係数"
                    DataGridView105.Columns(6).HeaderText = "拾い単位"
                    DataGridView105.Columns(7).HeaderText = "warning!"
                    DataGridView105.Columns(8).HeaderText = "******"
                    DataGridView105.Columns(9).HeaderText = "メモ"
                    DataGridView105.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon
                    Current_Cell = DataGridView105.CurrentCellAddress.X
            End Select
            ' Current_Cell stays 0 when the tab index is outside 0 to 4, so the column 0 hint is
            ' shown then. A column index above 9 leaves Label_mes unchanged.
            Select Case Current_Cell
                Case 0
                    Label_mes.Text = "部位を入力。【】付で入力の場合、当該項目は集計されない。省略＝計算式行。"
                Case 1
                    Label_mes.Text = "工種を入力。"
                Case 2
                    Label_mes.Text = "項目を入力。先頭×で計算外"
                Case 3
                    Label_mes.Text = "摘要を入力。"
                Case 4
                    Label_mes.Text = "単位を入力。"
                Case 5
                    Label_mes.Text = "係数を入力。省略＝1"
                Case 6
                    Label_mes.Text = "拾いの単位を入力。複合仕上げの１行目のみ有効"
                Case 7
                    Label_mes.Text = "warningを表示します。"
                Case 8
                    ' The hint for column 8 describes a construction-division input, although its
                    ' header text in this layout is "******".
                    Label_mes.Text = "工事区分を入力。省略＝全体工事区分"
                Case 9
                    Label_mes.Text = "メモを入力。出力されない"
            End Select

        ElseIf Row_Position = "計算行" Then
            ' In the calculation-row layout, columns 0, 1 and 8 get blank headers, and column 3
            ' holds the formula.
            Select Case Me.TabControl1.SelectedIndex
                Case 0
                    DataGridView101.Columns(0).HeaderText = ""
                    DataGridView101.Columns(1).HeaderText = ""
                    DataGridView101.Columns(2).HeaderText = "コメント"
                    DataGridView101.Columns(3).HeaderText = "計算式(× or 計 or 計$)"
                    DataGridView101.Columns(4).HeaderText = "変数"
                    DataGridView101.Columns(5).HeaderText = "結果"
                    DataGridView101.Columns(6).HeaderText = "桁"
                    DataGridView101.Columns(7).HeaderText = "Warning"
                    DataGridView101.Columns(8).HeaderText = ""
                    DataGridView101.Columns(9).HeaderText = "メモ"
                    DataGridView101.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSkyBlue
                    Current_Cell = DataGridView101.CurrentCellAddress.X
                Case 1
                    DataGridView102.Columns(0).HeaderText = ""
                    DataGridView102.Columns(1).HeaderText = ""
                    DataGridView102.Columns(2).HeaderText = "コメント"
                    DataGridView102.Columns(3).HeaderText = "計算式(× or 計 or 計$)"
                    DataGridView102.Columns(4).HeaderText = "変数"
                    DataGridView102.Columns(5).HeaderText = "結果"
                    DataGridView102.Columns(6).HeaderText = "桁"
                    DataGridView102.Columns(7).HeaderText = "Warning"
                    DataGridView102.Columns(8).HeaderText = ""
                    DataGridView102.Columns(9).HeaderText = "メモ"
                    DataGridView102.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSkyBlue
                    Current_Cell = DataGridView102.CurrentCellAddress.X
                Case 2
                    DataGridView103.Columns(0).HeaderText = ""
                    DataGridView103.Columns(1).HeaderText = ""
                    DataGridView103.Columns(2).HeaderText = "コメント"
                    DataGridView103.Columns(3).HeaderText = "計算式(× or 計 or 計$)"
                    DataGridView103.Columns(4).HeaderText = "変数"
                    DataGridView103.Columns(5).HeaderText = "結果"
                    DataGridView103.Columns(6).HeaderText = "桁"
                    DataGridView103.Columns(7).HeaderText = "Warning"
                    DataGridView103.Columns(8).HeaderText = ""
                    DataGridView103.Columns(9).HeaderText = "メモ"
                    DataGridView103.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSkyBlue
                    Current_Cell = DataGridView103.CurrentCellAddress.X
                Case 3
                    DataGridView104.Columns(0).HeaderText = ""
                    DataGridView104.Columns(1).HeaderText = ""
                    DataGridView104.Columns(2).HeaderText = "コメント"
                    DataGridView104.Columns(3).HeaderText = "計算式(× or 計 or 計$)"
                    DataGridView104.Columns(4).HeaderText = "変数"
                    DataGridView104.Columns(5).HeaderText = "結果"
                    DataGridView104.Columns(6).HeaderText = "桁"
                    DataGridView104.Columns(7).HeaderText = "Warning"
                    DataGridView104.Columns(8).HeaderText = ""
                    DataGridView104.Columns(9).HeaderText = "メモ"
                    DataGridView104.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSkyBlue
                    Current_Cell = DataGridView104.CurrentCellAddress.X
                Case 4
                    DataGridView105.Columns(0).HeaderText = ""
                    DataGridView105.Columns(1).HeaderText = ""
                    DataGridView105.Columns(2).HeaderText = "コメント"
                    DataGridView105.Columns(3).HeaderText = "計算式(× or 計 or 計$)"
                    DataGridView105.Columns(4).HeaderText = "変数"
                    DataGridView105.Columns(5).HeaderText = "結果"
                    DataGridView105.Columns(6).HeaderText = "桁"
                    DataGridView105.Columns(7).HeaderText = "Warning"
                    DataGridView105.Columns(8).HeaderText = ""
                    DataGridView105.Columns(9).HeaderText = "メモ"
                    DataGridView105.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSkyBlue
                    Current_Cell = DataGridView105.CurrentCellAddress.X
            End Select
            Select Case Current_Cell
                Case 0
                    Label_mes.Text = "部位を入力すると項目行"
                Case 1
                    Label_mes.Text = "特になにも入れない。"
                Case 2
                    Label_mes.Text = "行のコメントを入力。"
                Case 3
                    ' The doubled quotes put literal quote marks around the prefixes ×, 計 and 計$
                    ' in the hint text.
                    Label_mes.Text = "計算式を入力。先頭""×""で計算外, ""計""で計を計算, ""計$""で計$集計の対象, Max半角65文字まで出力"
                Case 4
                    Label_mes.Text = "代入変数を入力。"
                Case 5
                    Label_mes.Text = "行計算結果。編集不可"
                Case 6
                    Label_mes.Text = "桁を入力。省略＝少数2位で四捨五入。切上,切捨を指定"
                Case 7
                    Label_mes.Text = "warningを表示します。"
                Case 8
                    Label_mes.Text = ""
                Case 9
                    Label_mes.Text = "メモを入力。出力されない"
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Fills kei with a weight looked up from a master file in Data_Dir, chosen by bui. It returns
    ''' early, leaving kei untouched, when bui, ksy, tan or both kom and tek are blank. kei is also
    ''' left unchanged when no line matches or when tan is neither "t" nor "kg".
    ''' </summary>
    Private Sub Set_Kutai_keisuu(ByVal bui As String, ByVal ksy As String, ByVal kom As String, ByVal tek As String, ByVal tan As String, ByRef kei As String)
        If Not Len(Trim(bui)) > 0 Then Exit Sub
        If Not Len(Trim(ksy)) > 0 Then Exit Sub
        If Not Len(Trim(kom) & Trim(tek)) > 0 Then Exit Sub
        If Not Len(Trim(tan)) > 0 Then Exit Sub
        ' Only values equal to ros_Nam(0), ros_Nam(2) or ros_Nam(3) do anything; any other bui
        ' leaves kei as it was.
        Select Case bui
            Case ros_Nam(0)
                Dim path As String = ""
                Dim Exist_file As Boolean = False
                Dim koz_str As String = ""
                ' kom and tek are joined with a space, so a size written in either field can be
                ' matched.
                koz_str = kom & " " & tek
                path = Module_Sharing_Element_Add.Data_Dir & "\mas_SteelBar.dat"
                ' A missing or zero-length master file ends the method quietly. The Dir check runs
                ' first, so FileLen is called only on a file that exists.
                If Len(Dir(path)) > 0 Then
                    If FileLen(path) > 0 Then Exist_file = True
                End If
                If Exist_file = False Then Exit Sub

                ' File number 101 is fixed. It must not be open elsewhere when this runs, and each
                ' branch closes it before leaving the Select.
                FileOpen(101, path, OpenMode.Input)
                While Not EOF(101) = True
                    Dim buffr As String = LineInput(101)
                    Dim mx As Short = 20
                    Dim works(mx) As Object
                    Call Line_Analysis_IO(buffr, works, mx)
                    ' A line matches when its field 4 appears anywhere inside koz_str, and the
                    ' first matching line wins. Field 8 is taken as the weight in kg.
                    If InStr(1, koz_str, works(4)) <> 0 Then
                        If tan = "t" Then
                            ' Dividing by 1000 turns kg into t. For example, a field of "2.47"
                            ' gives kei "0.00247" for tan "t", and "2.47" unchanged for tan "kg".
                            ' Val turns non-numeric text into 0.
                            kei = Val(works(8)) / 1000
                        ElseIf tan = "kg" Then
                            kei = works(8)
                        End If
                        Exit While
                    End If
                End While

                ' This is reached both after a match and at end of file, so the file is closed on
                ' both paths.
                FileClose(101)

            Case ros_Nam(2), ros_Nam(3)
                Dim path As String = ""
                Dim Exist_file As Boolean = False
                Dim koz_str As String = ""
                Dim koz_kind As Short = 0
                koz_str = kom & " " & tek
                ' Longer prefixes are tested before the shorter ones they contain. "SH-", "BH-"
                ' and "SH-"'s neighbour forms are tested before "H-", and "PL-" before "L-". So
                ' "SH-300×150" gives kind 8 instead of 0, and "PL-9" gives 14 instead of 2. Text
                ' with none of these prefixes ends the method.
                If InStr(1, koz_str, "SH-") <> 0 Then
                    koz_kind = 8
                ElseIf InStr(1, koz_str, "ST-") <> 0 Then
                    koz_kind = 9
                ElseIf InStr(1, koz_str, "BH-") <> 0 Then
                    koz_kind = 10
                ElseIf InStr(1, koz_str, "BT-") <> 0 Then
                    koz_kind = 11
                ElseIf InStr(1, koz_str, "H-") <> 0 Then
                    koz_kind = 0
                ElseIf InStr(1, koz_str, "PL-") <> 0 Then
                    koz_kind = 14
                ElseIf InStr(1, koz_str, "CT-") <> 0 Then
                    koz_kind = 1
                ElseIf InStr(1, koz_str, "L-") <> 0 Then
                    koz_kind = 2
                ElseIf InStr(1, koz_str, "[-") <> 0 Then
                    koz_kind = 3
                ElseIf InStr(1, koz_str, "I-") <> 0 Then
                    koz_kind = 4
                ElseIf InStr(1, koz_str, "FB-") <> 0 Then
                    koz_kind = 5
                ElseIf InStr(1, koz_str, "M-") <> 0 Then
                    koz_kind = 6
                ElseIf InStr(1, koz_str, "C-") <> 0 Then
                    koz_kind = 7
                ElseIf InStr(1, koz_str, "□-") <> 0 Then
                    koz_kind = 12
                ElseIf InStr(1, koz_str, "○-") <> 0 Then
                    koz_kind = 13
                Else
                    Exit Sub
                End If
                ' koz_kind is an index into mas_koz_file, which names the master file to read for
                ' this section kind.
                path = Module_Sharing_Element_Add.Data_Dir & "\" & mas_koz_file(koz_kind)
                If Len(Dir(path)) > 0 Then
                    If FileLen(path) > 0 Then Exist_file = True
                End If
                If Exist_file = False Then Exit Sub

                FileOpen(101, path, OpenMode.Input)
                While Not EOF(101) = True
                    Dim buffr As String = LineInput(101)
                    Dim mx As Short = 20
                    Dim works(mx) As Object
                    Call Line_Analysis_IO(buffr, works, mx)
                    ' Matching works as in the other branch, but the weight comes from field 7,
                    ' not field 8.
                    If InStr(1, koz_str, works(4)) <> 0 Then
                        Dim taly1 As String = works(7)

                        ' For kind 12 only, field 7 may hold two values split by "/". The part
                        ' before the slash is used unless "BCR" appears in kom or tek. For
                        ' example, "11.7/12.1" gives 11.7, or 12.1 when BCR is present. Without a
                        ' slash, the whole field is used.
                        If koz_kind = 12 Then
                            Dim lpp As Integer = InStr(1, works(7), "/")
                            If lpp > 0 Then
                                taly1 = Mid(works(7), 1, lpp - 1)
                                If InStr(1, koz_str, "BCR") <> 0 Then
                                    taly1 = Mid(works(7), lpp + 1)
                                End If
                            End If
                        End If

                        ' The unit handling is the same as in the first branch: "t" divides by
                        ' 1000, "kg" copies the text as is, and any other unit leaves kei
                        ' unchanged.
                        If tan = "t" Then
                            kei = Val(taly1) / 1000
                        ElseIf tan = "kg" Then
                            kei = taly1
                        End If
                        Exit While
                    End If
                End While

                ' The file is closed whether or not a line matched.
                FileClose(101)

        End Select

    End Sub

End Class
