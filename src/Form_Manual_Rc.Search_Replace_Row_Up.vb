' Handles a record form's search-and-replace over a delimited input data file, its fallback
' copying of master data files, and moving selected grid rows up by one. The search handler checks
' the option groups and the criteria typed into row 0 of DataGridView201. It then scans Data_path
' line by line, lists matching 拾い lines in List_Serch and writes every non-blank line to a temp
' file. In replace mode, matched lines are rebuilt from row 1 of DataGridView201, and the temp
' file is copied back over Data_path. Both the search and the row move call Put_data, and the
' search reloads DataGridView1 afterwards and resets the shared Top_select.
Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The option groups are checked first, then the criteria, then up to three confirmations; any
    ''' failure shows a message and exits before a file is opened.
    ''' </summary>
    Private Sub Button_Serch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Serch.Click
        Dim Search_flag As Boolean = False
        ' RadioButton2 selects replace (see msg below), RadioButton21/22 choose whether every
        ' field or any one field must match, and RadioButton11/12 choose the current section or
        ' all sections.
        If (RadioButton1.Checked = False) And (RadioButton2.Checked = False) Then
            smsg = "<●検索･置換>を指定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf (RadioButton21.Checked = False) And (RadioButton22.Checked = False) Then
            smsg = "<●方法>を指定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf (RadioButton11.Checked = False) And (RadioButton12.Checked = False) Then
            smsg = "<●対象>を指定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' Current-section mode compares against Top_select, so a blank Top_select would leave
            ' nothing to match.
            If RadioButton11.Checked = True Then
                If Len(Trim(Top_select)) <= 0 Then
                    smsg = "<当該拾いのみ>を指定していますが、拾い区分No.が選択されていません"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            ' All-match mode does not look at the check boxes, because the scan compares every
            ' field anyway; it only needs DataGridView1 to have rows.
            If RadioButton21.Checked = True Then
                If DataGridView1.RowCount <= 0 Then
                    smsg = "<全件対象>を指定していますが、データ件数が<ｾﾞﾛ>以下です"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    Search_flag = True
                End If
            Else
                ' Any-match mode: each ticked box needs non-blank text in its column of row 0, in
                ' the order 工種, 項目, 材種, 摘要1, 摘要2, 単位, メモ (columns 0 to 6).
                If Check_ksy.Checked = True Then
                    If Len(Trim(DataGridView201(0, 0).Value)) > 0 Then
                        Search_flag = True
                    Else
                        smsg = "<工種>が指定されていますが、検索文字が未入力です"
                        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Check_kou.Checked = True Then
                    If Len(Trim(DataGridView201(1, 0).Value)) > 0 Then
                        Search_flag = True
                    Else
                        smsg = "<項目>が指定されていますが、検索文字が未入力です"
                        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Check_zai.Checked = True Then
                    If Len(Trim(DataGridView201(2, 0).Value)) > 0 Then
                        Search_flag = True
                    Else
                        smsg = "<材種>が指定されていますが、検索文字が未入力です"
                        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Check_tek1.Checked = True Then
                    If Len(Trim(DataGridView201(3, 0).Value)) > 0 Then
                        Search_flag = True
                    Else
                        smsg = "<摘要1>が指定されていますが、検索文字が未入力です"
                        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Check_tek2.Checked = True Then
                    If Len(Trim(DataGridView201(4, 0).Value)) > 0 Then
                        Search_flag = True
                    Else
                        smsg = "<摘要2>が指定されていますが、検索文字が未入力です"
                        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Check_tan.Checked = True Then
                    If Len(Trim(DataGridView201(5, 0).Value)) > 0 Then
                        Search_flag = True
                    Else
                        smsg = "<単位>が指定されていますが、検索文字が未入力です"
                        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Check_mem.Checked = True Then
                    If Len(Trim(DataGridView201(6, 0).Value)) > 0 Then
                        Search_flag = True
                    Else
                        smsg = "<メモ>が指定されていますが、検索文字が未入力です"
                        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            End If
            ' In any-match mode Search_flag is still False here when no box is ticked.
            If Search_flag = False Then
                smsg = "検索・置換指定がされていません"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim msg As String = "検索"
            If RadioButton2.Checked = True Then msg = "置換"

            smsg = "< 指定された検索項目を" & msg & " >します。よろしいですか？"
            ' A Yes is needed here, again for all-section mode, and again for replace; Cancel or
            ' No at any step stops with 処理中止します.
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            Dim res_flag As Boolean = False
            Dim Write_Flg As Boolean = False
            If ans = MsgBoxResult.Yes Then
                If RadioButton12.Checked = True Then
                    smsg = "■全件対象ですよ！"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    If ans = MsgBoxResult.Yes Then
                    Else
                        smsg = "処理中止します"
                        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If RadioButton2.Checked = True Then
                    smsg = "≪置換≫の後は戻せませんよ！実行しますか？"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    If ans = MsgBoxResult.Yes Then
                    Else
                        smsg = "処理中止します"
                        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            Else
                smsg = "処理中止します"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            ' Put_data and Connection_Data run before the file check, so the file scanned below
            ' includes the data being edited on the form.
            List_Serch.Items.Clear()  'リストボックスのクリア
            Call Put_data()
            Call Connection_Data()    ' 入力中のデータを入力データファイルへ

            '   最初にデータファイルのチェック
            Search_flag = False
            ' Dir gives an empty string for a missing file, so a missing file and a zero-length
            ' file both stop here.
            If Len(Dir(Data_path)) > 0 Then                 '入力データファイルがあるかのチェック
                If (FileLen(Data_path)) > 0 Then            '入力データファイルのファイル長チェック
                    Search_flag = True
                End If
            End If
            If Search_flag = False Then
                smsg = "入力ﾃﾞｰﾀが見あたりません"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' 拾い区分データファイルOPEN
            FileOpen(1, Data_path, OpenMode.Input)

            ' Every non-blank input line is written here, changed or not, so in replace mode this
            ' file becomes the complete new data file.
            Dim Serch_file As String = Data_Dir & "\Temp\Serch_Work.tmp"
            FileOpen(101, Serch_file, OpenMode.Output)

            ' Max_Clm = 20 gives Data_Array 21 slots, indexes 0 to 20, for Line_Analysis_IO to
            ' fill.
            Dim I As System.Int16
            Dim Max_Clm As System.Int16 = 20               ' 0～20まで 
            Dim Data_Array(Max_Clm) As Object
            Dim Line_Data As String = ""
            Dim Save_Data As String = ""
            Dim Sch_Kutai_No As String = ""
            ' Search values come from row 0 of DataGridView201; the replacement values used
            ' further down come from row 1 of the same columns.
            Dim Sch_Kousyu As String = Microsoft.VisualBasic.Trim(DataGridView201(0, 0).Value)
            Dim Sch_Kouku As String = Microsoft.VisualBasic.Trim(DataGridView201(1, 0).Value)
            Dim Sch_Zaishitu As String = Microsoft.VisualBasic.Trim(DataGridView201(2, 0).Value)
            Dim Sch_Tekiyou1 As String = Microsoft.VisualBasic.Trim(DataGridView201(3, 0).Value)
            Dim Sch_Tekiyou2 As String = Microsoft.VisualBasic.Trim(DataGridView201(4, 0).Value)
            Dim Sch_Tanni As String = Microsoft.VisualBasic.Trim(DataGridView201(5, 0).Value)
            Dim Sch_Memo As String = Microsoft.VisualBasic.Trim(DataGridView201(6, 0).Value)

            While Not EOF(1)
                Line_Data = LineInput(1)                    ' ファイルの内容を１行読込
                ' Blank lines are neither parsed nor written, so a replace drops them from the
                ' data file.
                If Len(Trim(Line_Data)) > 0 Then            ' 空行で無い場合の処理
                    Save_Data = Line_Data
                    ' A new array for each line keeps fields from a longer previous line from
                    ' carrying into a shorter one.
                    Data_Array = New Object(Max_Clm) {}
                    Line_Analysis_IO(Line_Data, Data_Array, Max_Clm)        ' DBデータを展開
                    ' Section header line: its number (field 2) applies to the 拾い lines that
                    ' follow. Lines before the first header keep an empty number, so in
                    ' current-section mode they never match.
                    If Data_Array(1) = "区分番号" Then
                        Sch_Kutai_No = CStr(Data_Array(2))
                        List_Serch.SelectedIndex = List_Serch.Items.Add(Microsoft.VisualBasic.Trim("■No." & Sch_Kutai_No & "--------------------------------------"))
                    End If
                    ' Only 拾い lines are compared; headers and other lines go to the temp file as
                    ' read.
                    If Data_Array(1) = "拾い" AndAlso (RadioButton11.Checked = False OrElse Microsoft.VisualBasic.Trim(Sch_Kutai_No) = Top_select) Then
                        Dim Kensaku(Search_Col_n) As Boolean
                        Dim Sch_wrk As String
                        Dim Col_i As System.Int16
                        For I = 0 To Search_Col_n
                            Kensaku(I) = False
                        Next
                        ' In all-match mode every field is compared whatever the ticks, so an
                        ' empty search box matches only an empty field. For example, with only 工種
                        ' = "X" entered, a line matches only if its 工種 is X and its other six
                        ' compared fields are blank.
                        If Check_ksy.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Data_Array(2)) = Sch_Kousyu Then
                                Kensaku(0) = True
                            End If
                        End If
                        If Check_kou.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Data_Array(3)) = Sch_Kouku Then
                                Kensaku(1) = True
                            End If
                        End If
                        If Check_zai.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Data_Array(4)) = Sch_Zaishitu Then
                                Kensaku(2) = True
                            End If
                        End If
                        If Check_tek1.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Data_Array(5)) = Sch_Tekiyou1 Then
                                Kensaku(3) = True
                            End If
                        End If
                        If Check_tek2.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Data_Array(6)) = Sch_Tekiyou2 Then
                                Kensaku(4) = True
                            End If
                        End If
                        If Check_tan.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Data_Array(7)) = Sch_Tanni Then
                                Kensaku(5) = True
                            End If
                        End If
                        If Check_mem.Checked = True Or RadioButton21.Checked = True Then
                            If Trim(Data_Array(15)) = Sch_Memo Then
                                Kensaku(6) = True
                            End If
                        End If
                        ' Display text for List_Serch: field 0, then fields 1 to
                        ' RckutaiGrid_Col_n, joined by "|".
                        Sch_wrk = Data_Array(0)
                        For Col_i = 1 To RckutaiGrid_Col_n
                            Sch_wrk = Sch_wrk & "|" & Microsoft.VisualBasic.Trim(Data_Array(Col_i))
                        Next

                        ' All-match mode needs every flag in Kensaku to be True.
                        If RadioButton21.Checked = True Then
                            Dim All_Data As Boolean = True
                            For I = 0 To Search_Col_n
                                If Kensaku(I) = False Then
                                    All_Data = False
                                    Exit For
                                End If
                            Next
                            If All_Data = True Then
                                If Len(Trim(Sch_wrk)) > 0 Then
                                    List_Serch.SelectedIndex = List_Serch.Items.Add(Sch_wrk)
                                End If
                                ' The rebuilt line keeps fields 0 and 1 and fields 8 to 14 as
                                ' read. It takes the compared fields and the memo from row 1, so
                                ' every one of them is overwritten, blanks included.
                                If RadioButton2.Checked = True Then
                                    Save_Data = Data_Array(0) & Ele_k & Data_Array(1)
                                    For I = 0 To Search_Col_n - 1
                                        Save_Data = Save_Data & Ele_k & Microsoft.VisualBasic.Trim(DataGridView201(I, 1).Value)
                                        Dim wrk As String = Microsoft.VisualBasic.Trim(DataGridView201(I, 1).Value)
                                    Next
                                    Save_Data = Save_Data & Ele_k & Data_Array(8) & Ele_k & Data_Array(9) & Ele_k & Data_Array(10)
                                    Save_Data = Save_Data & Ele_k & Data_Array(11) & Ele_k & Data_Array(12) & Ele_k & Data_Array(13) & Ele_k & Data_Array(14)
                                    Save_Data = Save_Data & Ele_k & Microsoft.VisualBasic.Trim(DataGridView201(Search_Col_n, 1).Value)
                                End If
                            End If
                        ElseIf RadioButton22.Checked = True Then
                            ' Any-match mode lists a line once, at its first matching field,
                            ' however many fields match.
                            Dim One_Data As Boolean = False
                            For I = 0 To Search_Col_n
                                If Kensaku(I) = True Then
                                    If Len(Trim(Sch_wrk)) > 0 Then
                                        List_Serch.SelectedIndex = List_Serch.Items.Add(Sch_wrk)
                                    End If
                                    One_Data = True
                                    Exit For
                                End If
                            Next
                            If One_Data = True Then
                                ' Any-match replacement overwrites only the fields whose own
                                ' comparison hit. Unmatched fields, the memo (field 15) too, keep
                                ' their current values.
                                If RadioButton2.Checked = True Then
                                    Save_Data = Data_Array(0) & Ele_k & Data_Array(1)
                                    For I = 0 To Search_Col_n - 1
                                        If Kensaku(I) = True Then
                                            Save_Data = Save_Data & Ele_k & Microsoft.VisualBasic.Trim(DataGridView201(I, 1).Value)
                                        Else
                                            Save_Data = Save_Data & Ele_k & Data_Array(I + 2)
                                        End If
                                    Next
                                    Save_Data = Save_Data & Ele_k & Data_Array(8) & Ele_k & Data_Array(9) & Ele_k & Data_Array(10)
                                    Save_Data = Save_Data & Ele_k & Data_Array(11) & Ele_k & Data_Array(12) & Ele_k & Data_Array(13) & Ele_k & Data_Array(14)
                                    If Kensaku(Search_Col_n) = True Then
                                        Save_Data = Save_Data & Ele_k & Microsoft.VisualBasic.Trim(DataGridView201(Search_Col_n, 1).Value)
                                    Else
                                        Save_Data = Save_Data & Ele_k & Data_Array(15)
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Save_Data still holds the line as read unless a replace rebuilt it above.
                    PrintLine(101, Save_Data)
                End If
            End While
            ' Both files are closed before the copy so the temp file is complete when it
            ' overwrites Data_path.
            FileClose(1)
            FileClose(101)

            ' In search mode the temp file is left as written and Data_path is not touched; a
            ' replace copies the temp file only if it exists and is non-empty.
            If RadioButton2.Checked = True Then
                If Len(Dir(Serch_file)) > 0 Then                 '入力データファイルがあるかのチェック
                    If (FileLen(Serch_file)) > 0 Then            '入力データファイルのファイル長チェック
                        FileCopy(Serch_file, Data_path)
                    End If
                End If
            End If

            ' The grid is rebuilt from the data, and Top_select is then taken again from column 0
            ' of the current row, so it can change after a search.
            DataGridView1.Rows.Clear()                          ' 行をクリアー

            Call Start_DataGridview1()

            Top_select = Microsoft.VisualBasic.Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
            If Len(Trim(Top_select)) > 0 Then
                Call Manual_Kutai_Get(Microsoft.VisualBasic.Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value), "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' For each of six master file names, fills in a missing or zero-length copy in Data_Dir from
    ''' Master_Dir. A data file that already has content is never overwritten.
    ''' </summary>
    Private Sub Copy_Rc_master()
        Dim smsg As String
        Dim ans As Microsoft.VisualBasic.MsgBoxResult
        Dim Master_file As String = ""
        Dim Data_file As String = ""
        Dim Wrk_file As String = ""
        For i As Integer = 0 To 5
            Select Case i
                Case 0
                    Wrk_file = "mas_Dokouji.dat"        '土工事マスター
                Case 1
                    Wrk_file = "mas_Chigyou.dat"        '地業工事単価版
                Case 2
                    Wrk_file = "mas_Concrete.dat"       'コンクリート単価版
                Case 3
                    Wrk_file = "mas_Katawaku.dat"       '型枠単価版
                Case 4
                    Wrk_file = "mas_SteelBar.dat"       '鉄筋工事
                Case 5
                    Wrk_file = "mas_Bui_Nam_Kutai.dat"  '部位別名称（拾い区分名及び部材名）
            End Select
            Master_file = Master_Dir & "\" & Wrk_file
            Data_file = Data_Dir & "\" & Wrk_file
            Dim Copy_Flg As Boolean = False
            If Len(Dir(Data_file)) <= 0 Then                '当該ファイルがない場合
                Copy_Flg = True
            Else                                            'ファイルがある場合のサイズチェック
                If FileLen(Data_file) <= 0 Then             'サイズ＝０の場合
                    Copy_Flg = True
                End If
            End If
            If Copy_Flg = True Then
                Dim Flg As Boolean = False
                If Len(Dir(Master_file)) <= 0 Then                  '当該ファイルがない場合
                    Flg = True
                Else                                                'ファイルがある場合のサイズチェック
                    If FileLen(Master_file) <= 0 Then               'サイズ＝０の場合
                        Flg = True
                    End If
                End If
                ' If the master copy is also missing or empty, a message is shown and only that
                ' file is skipped; the loop goes on with the rest.
                If Flg = True Then
                    smsg = "Master_Dirに<" & Wrk_file & ">が見当たりません。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Continue For
                Else
                    FileCopy(Master_file, Data_file)                '当該データファイルのコピー
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Moves the selected rows of DataGridView101 up by one. The selected rows are gathered as one
    ''' block just above the first selected row. For example, with rows A, B, C, D and C selected,
    ''' the result is A, C, B, D.
    ''' </summary>
    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        Dim I As Integer
        Dim IX As Integer = 0
        Dim Max_Grid As Integer = DataGridView101.RowCount - 1
        Dim Sel_Rows As Integer = 0
        Dim Save_Data(Grid101_Col_n, Sel_Rows) As String    ' グリッドデータ保存
        ' Sel_Rows is the selected count minus one, so it is -1 when nothing is selected and 0 for
        ' a single row.
        Sel_Rows = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
        If Sel_Rows < 0 Then
            smsg = "<選択行がありません>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' Only row 0 is really tested: at IX = 1 the loop exits. Moving up is refused when the
            ' top row is among the selected rows.
            For IX = 0 To Max_Grid
                If IX = 0 Then
                    If DataGridView101.Rows(IX).Selected = True Then
                        smsg = "<これより上には移動できません>"
                        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                Else
                    Exit For
                End If
            Next
            ' Save_Data now holds one column per selected row, in grid order; the earlier
            ' declaration was only a placeholder of size 0.
            ReDim Save_Data(Grid101_Col_n, Sel_Rows)            ' グリッドデータ保存
            ' Unselected rows go here; its size leaves one spare slot beyond what can be filled.
            Dim Save_Data1(Grid101_Col_n, DataGridView101.RowCount) As String    ' グリッドデータ保存１
            Dim First_Rec As Integer = -1
            Dim Sv_Rec As Integer = 0
            Dim Sv1_Rec As Integer = 0
            ' Splits the grid in order. With A, B, C, D and B and D selected, First_Rec = 1,
            ' Save_Data = B, D and Save_Data1 = A, C. Cell values pass through String arrays, so
            ' they come back as text.
            For IX = 0 To Max_Grid
                If DataGridView101.Rows(IX).Selected = True Then
                    If First_Rec < 0 Then
                        First_Rec = IX
                    End If
                    For I = 0 To Grid101_Col_n
                        Save_Data(I, Sv_Rec) = DataGridView101(I, IX).Value
                    Next
                    Sv_Rec = Sv_Rec + 1
                Else
                    For I = 0 To Grid101_Col_n
                        Save_Data1(I, Sv1_Rec) = DataGridView101(I, IX).Value
                    Next
                    Sv1_Rec = Sv1_Rec + 1
                End If
            Next

            ' 元に戻す処理
            Sv_Rec = 0
            Sv1_Rec = 0

            ' When IX reaches the row above the first selected one, the whole selected block is
            ' written from there. Then the next unselected row follows. In the B, D example, B and
            ' D land at rows 0 and 1, A at row 2 and C at row 3.
            For IX = 0 To Max_Grid
                If IX = First_Rec - 1 Then
                    For Sv_Rec = 0 To Sel_Rows
                        For I = 0 To Grid101_Col_n
                            DataGridView101(I, IX).Value = Save_Data(I, Sv_Rec)
                            DataGridView101.Rows(IX).Selected = True
                        Next
                        ' Raising IX inside the block also moves the outer loop on. The number of
                        ' rows written still equals the row count, since the selected and
                        ' unselected lists together hold every row.
                        IX = IX + 1
                    Next
                End If
                For I = 0 To Grid101_Col_n
                    DataGridView101(I, IX).Value = Save_Data1(I, Sv1_Rec)
                Next
                Sv1_Rec = Sv1_Rec + 1
                ' Only the block rows stay selected, so pressing the button again moves the same
                ' rows up once more.
                DataGridView101.Rows(IX).Selected = False
            Next
            ' Put_data runs after the rewrite, the same call the search handler makes before
            ' reading the data file.
            Call Put_data()
        End If
    End Sub
End Class
