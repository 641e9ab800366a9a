' Formats the form's grids, saves two of them to delimited list files when the form closes, and
' splits a project file into one temp file per section. Set_DataGrid_Format has to run before the
' grids are filled: it swaps the bound columns Column301_2 and Column501_2 for combo box columns
' offering ○, × or blank, and the list writers later read those combo columns at index 1. On
' close, the handler saves data, writes the two lists, and, if DataGridView1 holds at most one row
' and the data file exists, asks before deleting the data file and its derived temp and output
' files. Manual_Naisou_Development routes each Ele_k-delimited line to the temp file opened by the
' latest "区分番号" line with the same leading field.
Imports System.Math

Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form


    '拾い一覧Grip用
    '検索一覧グリッド

    '複合条件一覧
    '入力データ一覧
    ''' <summary>
    ''' Each *_Col_n is the last column index, not a count. The loops run 0 To n inclusive and index
    ''' Columns directly, so a count would go out of range.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        ' Both counters are Short, so any row or column bound above 32767 would overflow them.
        Dim I, J As Short
        '一覧タブ
        DataGridView1.RowCount = Grid1_Row_n '拾い区分個数
        ' Columns 0, 2 and 3 are centered, and column 0 takes the header colour so it reads as a
        ' row-label column.
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' 一行目のスタイル(ヘッダーのスタイル)をセット
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(3).DefaultCellStyle.BackColor = Color.LightCyan

        ' The bound is inclusive. NotSortable stops a header click from reordering rows, so the
        ' row order stays as it was loaded.
        For I = 0 To Grid1_Col_n
            DataGridView1.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I

        '代表コード一覧タブ
        For I = 0 To DaihenGrid_Col_n
            DataGridView2.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView2.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I
        ' Only column 2 of this grid is right-aligned; columns 0 and 3 are centered like the
        ' header text.
        DataGridView2.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' 一行目のスタイル(ヘッダーのスタイル)をセット
        DataGridView2.ColumnHeadersDefaultCellStyle.BackColor = Color.LightCyan
        DataGridView2.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan

        '廣居一覧タブ
        For I = 0 To HiroiGrid_Col_n
            ' Grids 101 to 105 share HiroiGrid_Col_n and an identical layout: column 4 centered,
            ' columns 5 and 6 right-aligned, salmon header. A layout change to one should be made
            ' in all five.
            DataGridView101.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView101.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I
        DataGridView101.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView101.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView101.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' 一行目のスタイル(ヘッダーのスタイル)をセット
        DataGridView101.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon

        For I = 0 To HiroiGrid_Col_n
            DataGridView102.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView102.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I
        DataGridView102.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView102.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView102.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' 一行目のスタイル(ヘッダーのスタイル)をセット
        DataGridView102.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon

        For I = 0 To HiroiGrid_Col_n
            DataGridView103.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView103.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I
        DataGridView103.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView103.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView103.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' 一行目のスタイル(ヘッダーのスタイル)をセット
        DataGridView103.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon

        For I = 0 To HiroiGrid_Col_n
            DataGridView104.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView104.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I
        DataGridView104.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView104.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView104.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' 一行目のスタイル(ヘッダーのスタイル)をセット
        DataGridView104.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon

        For I = 0 To HiroiGrid_Col_n
            DataGridView105.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView105.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I
        DataGridView105.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView105.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView105.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' 一行目のスタイル(ヘッダーのスタイル)をセット
        DataGridView105.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon

        '検索タブ
        DataGridView201.RowCount = Grid201_Row_n '拾い区分個数
        ' Search_Col_n must be the last column index of DataGridView201, which needs at least
        ' seven columns because columns 4 to 6 are styled below.
        For I = 0 To Search_Col_n
            DataGridView201.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView201.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I
        DataGridView201.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView201.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView201.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' 一行目のスタイル(ヘッダーのスタイル)をセット
        DataGridView201.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon

        ' Row 0 is labelled as the search row and row 2 as the replace row, so Grid201_Row_n must
        ' be at least 3, or Rows(2) is out of range.
        DataGridView201.Rows(0).HeaderCell.Value = "検索"
        DataGridView201.Rows(2).HeaderCell.Value = "置換"
        ' Every cell is first cleared to an empty string and greyed, which also fills any rows
        ' beyond the third.
        For I = 0 To DataGridView201.RowCount - 1
            For J = 0 To Search_Col_n
                DataGridView201(J, I).Value = ""
                DataGridView201(J, I).Style.BackColor = Color.LightGray
            Next
        Next I
        ' This runs once and puts an arrow in every cell of row 1, so the grid reads top to bottom
        ' as search, arrow, replace.
        For I = 1 To 1
            For J = 0 To Search_Col_n
                DataGridView201(J, I).Value = "↓"
                DataGridView201(J, I).Style.BackColor = Color.LightGray
            Next
        Next I


        '複合名称タブ
        For I = 0 To Grid301_Col_n
            DataGridView301.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView301.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I

        ' 2列目にコンボボックスを追加する
        Dim field As New DataGridViewComboBoxColumn

        ' The blank item lets an empty bound value display. A combo cell whose value is not in
        ' Items raises the grid's DataError event.
        field.Items.Add("○")
        field.Items.Add("×")
        field.Items.Add("")

        ' どのデータプロパティを表示するか指定する
        field.DataPropertyName = "Column301_2"

        ' Column2の位置へ挿入する
        DataGridView301.Columns.Insert(DataGridView301.Columns("Column301_2").Index, field)

        ' Column2を非表示にする
        DataGridView301.Columns.Remove("Column301_2")
        ' The new column is inserted at the old column's index before the old one is removed, so
        ' it keeps that position. After the rename, lookups by "Column301_2" no longer find it.
        ' Columns(1) is the combo column only if Column301_2 was at index 1.
        field.Name = "○/×"
        DataGridView301.Columns(1).Width = 50

        ' Shows the shared directory currently in use.
        Label_Common_dir.Text = Common_Dir


        '複合一覧タブ
        For I = 0 To Fukugou_Col_n
            DataGridView401.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView401.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I
        ' Unlike grids 101 to 105, column 6 here is centered rather than right-aligned.
        DataGridView401.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView401.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView401.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        '入力データタブ
        For I = 0 To Grid501_Col_n
            DataGridView501.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView501.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next I

        ' 2列目にコンボボックスを追加する
        Dim field2 As New DataGridViewComboBoxColumn

        field2.Items.Add("○")
        field2.Items.Add("×")
        field2.Items.Add("")

        ' どのデータプロパティを表示するか指定する
        field2.DataPropertyName = "Column501_2"

        ' Column2の位置へ挿入する
        DataGridView501.CurrentCell = Nothing
        ' The current cell was cleared first, so the column swap does not have to move or commit
        ' an active cell in the column being replaced.
        DataGridView501.Columns.Insert(DataGridView501.Columns("Column501_2").Index, field2)

        ' Column2を非表示にする
        DataGridView501.Columns.Remove("Column501_2")

        ' Put_InputData_List reads this operation column by index 1, not by its new name.
        field2.Name = "演算"
        DataGridView501.Columns(1).Width = 60
        DataGridView501.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        ' Shows the data directory currently in use.
        Label_Data_Dir.Text = Data_Dir

    End Sub
    ''' <summary>
    ''' Runs after the form has closed, so the close cannot be cancelled. The order matters: data is
    ''' saved and Connection_Data runs before the two list files are rewritten, and Menu_Rock_Off
    ''' runs before any deletion prompt.
    ''' </summary>
    Private Sub Form_Manual_Naisou_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '前処理データの書き出し
        Call Put_data()

        Call Connection_Data()

        '複合条件、入力データの条件設定
        Call Put_Fukugou_List()
        Call Put_InputData_List()

        Call Menu_Rock_Off()

        ' A grid with one row or none is treated as having no entries. Dir returning a non-empty
        ' name means Data_path exists. Because this uses And, both sides are always evaluated.
        If DataGridView1.RowCount <= 1 And Len(Dir(Data_path)) > 0 Then
            smsg = "拾い区分が<ｾﾞﾛ件>です。入力ﾃﾞｰﾀ 計算結果など関連ﾌｧｲﾙを消去します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' No, Cancel and dismissing the box all keep the files. Return only ends this handler;
            ' the form stays closed.
            If ans <> MsgBoxResult.Yes Then
                ans = MessageBox.Show("関連ﾌｧｲﾙの消去せずに終了します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            Else

                If Len(Dir(Data_path)) > 0 Then
                    Kill(Data_path)
                End If

                ' ReDim discards earlier paths and keeps one error-file path per index of
                ' mas_Koj_kbn_nam, from 0 through mas_Koj_kbn_n.
                ReDim err_mes_path(mas_Koj_kbn_n, 0)
                Dim I As Integer
                For I = 0 To mas_Koj_kbn_n
                    Dim Kuiki_header As String = ""
                    ' A blank name gives no prefix, so the file names start directly with
                    ' Add_kbn_nam(Add_Position). A name "A" gives the prefix "A_".
                    If Len(Trim(mas_Koj_kbn_nam(I))) > 0 Then
                        Kuiki_header = Trim(mas_Koj_kbn_nam(I) & "_")
                    End If
                    err_mes_path(I, 0) = Data_Dir & "\Temp\" & Kuiki_header & Add_kbn_nam(Add_Position) & "_err.dat"
                    ' Unlike the other derived files, the .tmp name is built from tek_Data_nam
                    ' rather than Add_kbn_nam.
                    Dim Temp_path As String = Data_Dir & "\Temp\" & Kuiki_header & tek_Data_nam(Add_Position) & ".tmp"
                    If Len(Dir(Temp_path)) > 0 Then
                        Kill(Temp_path)
                    End If
                    Dim Temp_path_mok As String = Data_Dir & "\Temp\" & Kuiki_header & Add_kbn_nam(Add_Position) & "_目次.txt"
                    Dim Temp_path_mei As String = Data_Dir & "\Temp\" & Kuiki_header & Add_kbn_nam(Add_Position) & "_明細.txt"
                    If Len(Dir(Temp_path_mok)) > 0 Then
                        Kill(Temp_path_mok)
                    End If
                    If Len(Dir(Temp_path_mei)) > 0 Then
                        Kill(Temp_path_mei)
                    End If
                    Dim J As Integer = 0
                    Dim Temp_path_Buido_Tml As String
                    ' Deletes five numbered files, suffixes _0 through _4. Trim(Str(J)) removes
                    ' the leading space Str adds to positive numbers, so J = 0 yields
                    ' "_部位集計_0.tmp", not "_部位集計_ 0.tmp".
                    Do
                        Temp_path_Buido_Tml = Data_Dir & "\Temp\" & Kuiki_header & Add_kbn_nam(Add_Position) & "_部位集計_" & Trim(Str(J)) & ".tmp"
                        If Len(Dir(Temp_path_Buido_Tml)) > 0 Then
                            Kill(Temp_path_Buido_Tml)
                        End If
                        J = J + 1
                    Loop Until J > 4
                    Dim Temp_path_Buido_mei As String = Data_Dir & "\Temp\" & Kuiki_header & Add_kbn_nam(Add_Position) & "_部位集計表.txt"
                    If Len(Dir(Temp_path_Buido_mei)) > 0 Then
                        Kill(Temp_path_Buido_mei)
                    End If

                    Dim Temp_path_Koshu_Tml As String
                    Temp_path_Koshu_Tml = Data_Dir & "\Temp\" & Kuiki_header & Add_kbn_nam(Add_Position) & "_工種集計表.txt"
                    If Len(Dir(Temp_path_Koshu_Tml)) > 0 Then
                        Kill(Temp_path_Koshu_Tml)
                    End If
                    Dim Temp_path_Output_Sekisan As String
                    ' This file sits under Output, not Temp, unlike the files above.
                    Temp_path_Output_Sekisan = Data_Dir & "\Output\" & Kuiki_header & Add_kbn_nam(Add_Position) & "_積算書.txt"
                    If Len(Dir(Temp_path_Output_Sekisan)) > 0 Then
                        Kill(Temp_path_Output_Sekisan)
                    End If
                    Dim M As Integer
                    Dim Temp_path_Sort As String
                    ' For each entry from 0 through mas_Koj_syu_n, two sort files are removed: one
                    ' whose name includes the Add_kbn_nam segment and one without it.
                    For M = 0 To mas_Koj_syu_n
                        Temp_path_Sort = Data_Dir & "\Temp\" & Kuiki_header & Add_kbn_nam(Add_Position) & "_" & mas_Koj_syu_nam(M) & "_Sort.dat"
                        If Len(Dir(Temp_path_Sort)) > 0 Then
                            Kill(Temp_path_Sort)
                        End If
                        Dim Temp_path_Sort_Koji_Shu As String = Data_Dir & "\Temp\" & Kuiki_header & mas_Koj_syu_nam(M) & "_Sort.dat"
                        If Len(Dir(Temp_path_Sort_Koji_Shu)) > 0 Then
                            Kill(Temp_path_Sort_Koji_Shu)
                        End If
                    Next
                    ' The error file whose path was stored above is deleted last. err_mes_path
                    ' still holds all the paths after the loop ends.
                    If Len(Dir(err_mes_path(I, 0))) > 0 Then
                        Kill(err_mes_path(I, 0))
                    End If
                Next I
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads In_path through file number 11 and writes sections through file number 1. Only lines
    ''' that contain Ele_k and have a non-blank leading field are considered. A line containing
    ''' "区分番号" closes the previous output, opens (truncating)
    ''' Temp\&lt;Temp_Path_name_Header&gt;_&lt;Set_Ident_Code(field)&gt;.tmp and writes itself
    ''' there. Other lines are copied only when their leading field equals that section's field, so
    ''' lines before the first header are dropped: a non-blank field never equals the initial "".
    ''' </summary>
    Private Sub Manual_Naisou_Development(ByVal In_path As String)
        Dim Gen_data As String
        Dim Sech_data As String = ""
        '拾い用プロジェクトから、区分でdatに分けて出力---------------------------
        If Len(Dir(In_path)) > 0 Then
            ' An empty input file is skipped without opening any output.
            If FileLen(In_path) > 0 Then
                FileOpen(11, In_path, OpenMode.Input)
                Do Until EOF(11)
                    Gen_data = LineInput(11)
                    If InStr(1, Gen_data, Ele_k) <> 0 Then
                        Dim Head_data As String = ""
                        ' The leading field is everything before the first Ele_k. For "K01" &
                        ' Ele_k & "rest" it is "K01".
                        Head_data = Mid(Gen_data, 1, InStr(1, Gen_data, Ele_k) - 1)
                        If Len(Trim(Head_data)) > 0 Then
                            If InStr(1, Gen_data, "区分番号") <> 0 Then
                                '出力ファイルのオープン、クローズ
                                If Sech_data.Length > 0 Then
                                    ' Sech_data is non-empty only after a section file has been
                                    ' opened, so the first header has nothing to close.
                                    FileClose(1)
                                End If
                                Sech_data = Head_data
                                Dim Temp_path As String = Data_Dir & "\Temp\" & Temp_Path_name_Header & "_" & Set_Ident_Code(Sech_data) & ".tmp"
                                FileOpen(1, Temp_path, OpenMode.Output)
                                PrintLine(1, Gen_data)
                            Else
                                If Head_data = Sech_data Then
                                    PrintLine(1, Gen_data)
                                End If
                            End If
                        End If
                    End If

                Loop
                ' Closes the last section's output together with the input file.
                FileClose(1)
                FileClose(11)
            End If

        End If


    End Sub
    ''' <summary>
    ''' Overwrites Fukugou_List_path with one line per row whose column 0 is not blank, so the
    ''' grid's empty new row is skipped. Each line holds columns 0, 1 (the ○/× combo) and 2 joined
    ''' by Ele_k: a row ("X", "○", "Y") is written as "X" &amp; Ele_k &amp; "○" &amp; Ele_k &amp;
    ''' "Y". File number 101 is closed before Put_InputData_List reuses it.
    ''' </summary>
    Private Sub Put_Fukugou_List()
        FileOpen(101, Fukugou_List_path, OpenMode.Output)
        Dim Fukugou_data As String = ""
        Dim KoujiRow As Short
        For KoujiRow = 0 To DataGridView301.RowCount - 1
            '書き込み条件の設定
            If Len(Trim(DataGridView301(0, KoujiRow).Value)) > 0 Then
                Fukugou_data = Trim(DataGridView301(0, KoujiRow).Value)
                Fukugou_data = Fukugou_data & Ele_k & Trim(DataGridView301(1, KoujiRow).Value)
                Fukugou_data = Fukugou_data & Ele_k & Trim(DataGridView301(2, KoujiRow).Value)
                PrintLine(101, Fukugou_data)
            End If
        Next KoujiRow
        FileClose(101)

    End Sub
    ''' <summary>
    ''' Writes the same three fields per non-blank row to Input_List_path, plus a fourth field.
    ''' Every line ends with Ele_k and an optional mark.
    ''' </summary>
    Private Sub Put_InputData_List()
        '明細項目の保存---------------------------------------------------------
        FileOpen(101, Input_List_path, OpenMode.Output)
        Dim Input_data As String = ""
        Dim Input_Row As Short
        For Input_Row = 0 To DataGridView501.RowCount - 1
            '書き込み条件の設定
            If Len(Trim(DataGridView501(0, Input_Row).Value)) > 0 Then
                Input_data = Trim(DataGridView501(0, Input_Row).Value)
                Input_data = Input_data & Ele_k & Trim(DataGridView501(1, Input_Row).Value)
                Input_data = Input_data & Ele_k & Trim(DataGridView501(2, Input_Row).Value)
                Dim Chek_Deta_Nam As String = Trim(DataGridView501(0, Input_Row).Value)
                ' The row whose name equals the current header plus ".dat" gets "※" as its fourth
                ' field. With header "ABC", the row "ABC.dat" is marked; other rows end with an
                ' empty field after Ele_k.
                If Temp_Path_name_Header & ".dat" = Chek_Deta_Nam Then
                    Input_data = Input_data & Ele_k & "※"
                Else
                    Input_data = Input_data & Ele_k
                End If
                PrintLine(101, Input_data)
            End If
        Next Input_Row
        FileClose(101)

    End Sub


End Class
