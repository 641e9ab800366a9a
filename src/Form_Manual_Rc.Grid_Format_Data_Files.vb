' Sets up this form's grids and moves its data between the grids and text files.
' Set_DataGrid_Format styles the grids, swaps two text columns for combo columns and writes
' Data_Dir into Label_Data_Dir, which Get_InputData_List checks before it loads the list file into
' DataGridView501. Get_InputData_List takes the current data file from the row marked "※", and
' Put_InputData_List writes that mark back for the selected row. Manual_Kutai_Put writes the
' current DataGridView1 row and its DataGridView2, Futai and DataGridView101 data to a temp file
' in which every line starts with the row's key. Manual_Kutai_Development splits a combined file
' back into one such temp file per key, and both build the file name from Data_Dir, "\Temp" and
' Temp_Path_name_Header. Get_Koumoku_master loads the lines of five master files into Kom_nam.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills DataGridView501 from the list file at Input_List_path and sets Temp_Path_name_Header,
    ''' Data_Path and the current-data label from the row marked "※". If nothing is loaded, it adds
    ''' a single default row instead.
    ''' </summary>
    Private Sub Get_InputData_List()

        Dim Local_Yi As Integer

        ' Default header, with a leading backslash, kept when no list row is marked. For example,
        ' a name "beam" gives "\beam" and Data_path Data_Dir & "\beam.dat".
        Temp_Path_name_Header = "\" & tek_Data_nam(Add_Position)    '仮ファイル名　＊＊\梁断面

        Data_path = Data_Dir & Temp_Path_name_Header & ".dat"    '仮パスファイル

        Local_Yi = 0

        Dim data_exist As Boolean

        ' Label_Data_Dir is filled by Set_DataGrid_Format. While it is blank, the list is not read
        ' and the default row below is used.
        If Len(Trim(Label_Data_Dir.Text)) <= 0 Then
            smsg = "入力データフォルダーが指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            data_exist = False

            'もしリストファイルがあれば、読み込む。
            If Len(Dir(Input_List_path)) > 0 Then
                ' An empty list file is treated like a missing one: data_exist stays False and the
                ' default row is added.
                If FileLen(Input_List_path) > 0 Then
                    FileOpen(1, Input_List_path, OpenMode.Input)
                    Dim n As Short = 5

                    Dim AryW(n) As Object
                    Dim MWI_char As String = ""

                    Dim II As Integer = 0
                    Do Until EOF(1)

                        MWI_char = LineInput(1)
                        ' AryW is reset for each line, so fields from an earlier, longer line
                        ' cannot carry over. The row is then taken from AryW(0) to AryW(3).
                        ReDim AryW(n)
                        Line_Analysis_IO(MWI_char, AryW, n)

                        ' Lines whose second field is blank are skipped without advancing II. This
                        ' keeps II equal to the index of the row that Rows.Add just appended,
                        ' assuming the grid started empty.
                        If Len(Trim(AryW(1))) > 0 Then
                            DataGridView501.Rows.Add()

                            DataGridView501.Item(0, II).Value = AryW(0)
                            DataGridView501.Item(1, II).Value = AryW(1)
                            DataGridView501.Item(2, II).Value = AryW(2)

                            ' Put_InputData_List writes "※" as the fourth field for the selected
                            ' row. If several lines carry it, the last one wins.
                            If AryW(3) = "※" Then

                                '選択ファイル
                                If InStr(1, DataGridView501.Item(0, II).Value, ".dat") <> 0 Then
                                    ' Strips ".dat" and everything after it. For example,
                                    ' "\beam.dat" gives the header "\beam" and Data_path Data_Dir
                                    ' & "\beam.dat". Without ".dat", the trimmed name is used
                                    ' whole.
                                    Temp_Path_name_Header = Mid(DataGridView501.Item(0, II).Value, 1, InStr(1, DataGridView501.Item(0, II).Value, ".dat") - 1)    '仮ファイル名　＊＊\梁断面
                                Else
                                    Temp_Path_name_Header = Trim(DataGridView501.Item(0, II).Value)
                                End If

                                Data_path = Data_Dir & Temp_Path_name_Header & ".dat"    '仮パスファイル


                                DataGridView501.CurrentCell = DataGridView501.Rows(II).Cells(0)

                                Label_Current_Data.Text = Temp_Path_name_Header & ".dat"


                                Local_Yi = II

                            End If

                            II = II + 1


                            data_exist = True

                        End If
                    Loop

                    FileClose(1)
                End If

            End If

        End If

        ' Covers a blank folder label, a missing or empty list file, and a file whose lines all
        ' have a blank second field.
        If data_exist = False Then

            DataGridView501.Rows.Add()

            DataGridView501.Item(0, 0).Value = Temp_Path_name_Header & ".dat"
            DataGridView501.Item(1, 0).Value = "○"
            DataGridView501.Item(2, 0).Value = "ﾃﾞﾌｫﾙﾄ"

            DataGridView501.CurrentCell = DataGridView501.Rows(0).Cells(0)

        End If

        ' Local_Yi stays 0 when no row was marked, so the first row is selected.
        DataGridView501.Rows(Local_Yi).Selected = True

        '選択中のデータ表示

        Label_Current_Data.Text = "現在選択中のﾃﾞｰﾀ：" & Temp_Path_name_Header & ".dat"


    End Sub

    ''' <summary>
    ''' Paints each tab itself: a dark-blue caption on a colour chosen by the selected index, or
    ''' gray on WhiteSmoke for unselected tabs.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem

        Dim targetTabCtrl As TabControl = DirectCast(sender, TabControl)
        Dim tabText As String = targetTabCtrl.TabPages(e.Index).Text
        Dim brText As Brush
        Dim brBack As Brush

        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ' 選択されているタブページ
            brText = Brushes.DarkBlue

            ' Index 0 gives yellow, 2 gives light green and 3 gives light blue. Index 1 and every
            ' index from 4 up fall through to light salmon.
            If TabControl1.SelectedIndex < 1 Then
                brBack = Brushes.Yellow
            ElseIf TabControl1.SelectedIndex = 2 Then
                brBack = Brushes.LightGreen
            ElseIf TabControl1.SelectedIndex = 3 Then
                brBack = Brushes.LightBlue
            Else
                brBack = Brushes.LightSalmon
            End If

        Else
            brText = Brushes.Gray
            brBack = Brushes.WhiteSmoke

        End If

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        e.Graphics.FillRectangle(brBack, e.Bounds)
        e.Graphics.DrawString(tabText, e.Font, brText, e.Bounds, sf)
        ' The StringFormat is created on each paint, so it is disposed here. The shared Brushes
        ' objects are not disposed.
        sf.Dispose()

    End Sub


    ''' <summary>
    ''' Puts the file picked in the dialog into the grid row DataGrid501_Cell_Y as "\name.dat" and
    ''' sets "○". A negative row index stops before the dialog opens.
    ''' </summary>
    Private Sub Button_inputData_List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_inputData_List.Click

        If DataGrid501_Cell_Y < 0 Then
            smsg = "行が選択されていません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim ii As Short

        OpenFileDialog501.FileName = ""
        OpenFileDialog501.InitialDirectory = Data_Dir

        OpenFileDialog501.Filter = "ﾃﾞｰﾀﾌｧｲﾙ(*.dat)|*.dat"

        If OpenFileDialog501.ShowDialog() = DialogResult.OK Then
            If OpenFileDialog501.FileName.Length > 0 Then
                ' Scans from the end for the last "\" or "/" to keep only the file name. For
                ' example, "C:\D\beam.dat" stores "\beam.dat", the same leading-backslash form
                ' Get_InputData_List turns into a header.
                For ii = OpenFileDialog501.FileName.Length To 1 Step -1
                    If Mid(OpenFileDialog501.FileName, ii, 1) = "\" Or Mid(OpenFileDialog501.FileName, ii, 1) = "/" Then
                        DataGridView501.Item(0, DataGrid501_Cell_Y).Value = "\" & Trim(Mid(OpenFileDialog501.FileName, ii + 1))
                        DataGridView501.Item(1, DataGrid501_Cell_Y).Value = "○"
                        Exit For
                    End If
                Next
            End If
        End If


        ' These checks run whether or not the dialog returned OK. After Cancel, FileName is still
        ' "" from the reset above, so the blank-name message appears. The grid row has already
        ' been changed by the time the missing-file and empty-file checks run.
        If Len(Trim(OpenFileDialog501.FileName)) <= 0 Then
            smsg = "読込ﾌｧｲﾙ名が空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf Len(Dir(OpenFileDialog501.FileName)) <= 0 Then
            smsg = "読込ﾌｧｲﾙ名が見あたりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf FileLen(OpenFileDialog501.FileName) <= 0 Then
            smsg = "読込ﾌｧｲﾙｻｲｽﾞが0以下です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub


    ''' <summary>
    ''' Two passes over the same five files: the first counts non-blank lines into Kom_n, and the
    ''' second fills Kom_nam with those lines. Missing or empty files are skipped in both passes, so
    ''' the counts match.
    ''' </summary>
    Private Sub Get_Koumoku_master()

        Dim i As Integer
        Kom_n = 0
        ReDim Kom_nam(Kom_n)

        Dim mas_file(4) As String
        Dim MWI_char As String
        MWI_char = ""

        'mas ノード　あらかじめ設定されている項目
        mas_file(0) = Data_Dir & "\mas_Dokouji.dat"
        mas_file(1) = Data_Dir & "\mas_Chigyou.dat"
        mas_file(2) = Data_Dir & "\mas_SteelBar.dat"
        mas_file(3) = Data_Dir & "\mas_Concrete.dat"
        mas_file(4) = Data_Dir & "\mas_Katawaku.dat"

        Dim jj As Short
        For jj = 0 To 4
            If Len(Dir(mas_file(jj))) > 0 Then

                If FileLen(mas_file(jj)) > 0 Then

                    FileOpen(1, mas_file(jj), OpenMode.Input)


                    Do Until EOF(1)

                        MWI_char = LineInput(1)

                        If Len(Trim(MWI_char)) > 0 Then
                            Kom_n += 1

                        End If

                    Loop

                    FileClose(1)
                End If

            End If
        Next

        ' ReDim takes an upper bound, so Kom_nam has Kom_n + 1 slots. For example, 3 and 2
        ' non-blank lines give Kom_n = 5 and fill indices 0 to 4, leaving index 5 unset. With no
        ' lines, only slot 0 exists.
        ReDim Kom_nam(Kom_n)

        i = 0

        For jj = 0 To 4

            If Len(Dir(mas_file(jj))) > 0 Then
                If FileLen(mas_file(jj)) > 0 Then

                    FileOpen(1, mas_file(jj), OpenMode.Input)

                    Do Until EOF(1)

                        MWI_char = LineInput(1)

                        If Len(Trim(MWI_char)) > 0 Then
                            Dim n As Short = 20

                            Dim AryW(n) As Object
                            ReDim AryW(n)
                            Line_Analysis_IO(MWI_char, AryW, n)

                            ' The whole line text is stored, not the fields in AryW.
                            Kom_nam(i) = MWI_char

                            i += 1

                        End If

                    Loop

                    FileClose(1)
                End If
            End If
        Next


    End Sub

    ''' <summary>
    ''' Sets sizes, alignment, colours and sort modes for DataGridView1, 2, 101, 201, 301 and 501.
    ''' It also swaps two text columns for combo columns and shows Data_Dir in Label_Data_Dir.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        '$DataGridView1
        '項目ﾀｲﾄﾙ部

        Dim ii As Short
        Dim jj As Short

        DataGridView1.RowCount = Grid1_Row_n

        'センタリング
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        'セルの背景色を設定する.
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan

        Dim hai_no As Short
        Dim Combo_My As New DataGridViewComboBoxColumn

        ' mas_rcBui_n is an inclusive upper index. Entries whose column 0 is blank are left out of
        ' the combo list.
        For hai_no = 0 To mas_rcBui_n
            If Len(Trim(mas_rcBui_nam(hai_no, 0))) > 0 Then
                Combo_My.Items.Add(mas_rcBui_nam(hai_no, 0))
            End If
        Next

        Combo_My.DataPropertyName = "Column1_2"
        ' The index must be read before Column1_2 is removed, so the combo column takes its place.
        ' Its name is set after the removal, so it becomes "部位".
        ' Mono gives the grid a current cell in its new row before Load; without clearing it the
        ' column swap below leaves that row short of cells.
        DataGridView1.CurrentCell = Nothing
        DataGridView1.Columns.Insert(DataGridView1.Columns("Column1_2").Index, Combo_My)
        DataGridView1.Columns.Remove("Column1_2")
        Combo_My.Name = "部位"
        DataGridView1.Columns(1).Width = 80

        '$DataGridView1
        For ii = 0 To Grid1_Col_n
            DataGridView1.Columns(ii).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(ii).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    'ヘッダセルテキストの表示位置

        Next

        '項目部2
        For ii = 0 To DaihenGrid_Col_n
            DataGridView2.Columns(ii).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView2.Columns(ii).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    'ヘッダセルテキストの表示位置

        Next

        DataGridView2.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        'セルの背景色を設定する.
        DataGridView2.ColumnHeadersDefaultCellStyle.BackColor = Color.LightCyan
        DataGridView2.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan


        '２段目
        For ii = 0 To Grid101_Col_n
            DataGridView101.Columns(ii).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView101.Columns(ii).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    'ヘッダセルテキストの表示位置
        Next
        DataGridView101.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView101.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView101.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView101.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView101.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        'セルの背景色を設定する.
        DataGridView101.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon
        DataGridView101.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView101.Columns(1).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView101.Columns(5).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView101.Columns(7).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView101.Columns(8).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView101.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow

        '検索置換
        DataGridView201.RowCount = Grid201_Row_n
        '$DataGridView201
        For ii = 0 To Search_Col_n
            DataGridView201.Columns(ii).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView201.Columns(ii).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    'ヘッダセルテキストの表示位置
        Next
        'センタリング
        DataGridView201.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        'セルの背景色を設定する.
        DataGridView201.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon

        ' Rows 0 and 1 are labelled directly, so Grid201_Row_n must be at least 2.
        DataGridView201.Rows(0).HeaderCell.Value = "検索"
        DataGridView201.Rows(1).HeaderCell.Value = "置換"

        '背景色クリア
        For ii = 0 To DataGridView201.RowCount - 1
            For jj = 0 To Search_Col_n
                DataGridView201.Item(jj, ii).Value = ""

                DataGridView201.Item(jj, ii).Style.BackColor = Color.LightGray
            Next

        Next


        '$DataGridView301
        For ii = 0 To Grid301_Col_n
            DataGridView301.Columns(ii).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView301.Columns(ii).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    'ヘッダセルテキストの表示位置
        Next

        For ii = 0 To Grid501_Col_n
            DataGridView501.Columns(ii).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView501.Columns(ii).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter    'ヘッダセルテキストの表示位置
        Next


        ' Same swap pattern as for Column1_2. The combo column takes Column501_2's index and then
        ' that column's place, and it offers "○", "×" or blank.
        Dim Combo501x_002 As New DataGridViewComboBoxColumn

        Combo501x_002.Items.Add("○")
        Combo501x_002.Items.Add("×")
        Combo501x_002.Items.Add("")

        Combo501x_002.DataPropertyName = "Column501_2"
        DataGridView501.Columns.Insert(DataGridView501.Columns("Column501_2").Index, Combo501x_002)
        DataGridView501.Columns.Remove("Column501_2")
        Combo501x_002.Name = "○/×"
        DataGridView501.Columns(1).Width = 50

        ' Get_InputData_List reads this label and skips loading while it is blank.
        Label_Data_Dir.Text = Data_Dir


    End Sub

    ''' <summary>
    ''' Reads In_path line by line and splits it by the key before the first Ele_k. Each "区分番号" line
    ''' starts a new temp file named from Data_Dir, "\Temp", Temp_Path_name_Header and
    ''' Set_Ident_Code of the key.
    ''' </summary>
    Private Sub Manual_Kutai_Development(ByVal In_path As String)
        '手入力区対分割

        Dim in_line As String
        Dim Local_before_num As String

        If Len(Dir(In_path)) > 0 Then

            If FileLen(In_path) > 0 Then

                FileOpen(11, In_path, OpenMode.Input)
                Try

                ' An empty previous key marks that no output file is open yet, so the first header
                ' line closes nothing.
                Local_before_num = ""

                Do Until EOF(11)

                    in_line = LineInput(11)

                    ' Lines without Ele_k, or whose key text is blank, are dropped.
                    If InStr(1, in_line, Ele_k) <> 0 Then
                        Dim Local_new_num As String
                        Local_new_num = ""
                        Local_new_num = Mid(in_line, 1, InStr(1, in_line, Ele_k) - 1)
                        If Len(Trim(Local_new_num)) > 0 Then
                            '新しい区対号
                            If InStr(1, in_line, "区分番号") <> 0 Then

                                ' Closes the previous key's file before channel 1 is reused for
                                ' the next key.
                                If Local_before_num.Length > 0 Then
                                    FileClose(1)
                                End If

                                Local_before_num = Local_new_num


                                Dim In_path2 As String
                                ' Same path that Manual_Kutai_Put writes. Example: Data_Dir "C:\D", header
                                ' "\beam" and code "X" give "C:\D\Temp\beam_X.tmp".
                                In_path2 = Data_Dir & "\Temp" & Temp_Path_name_Header & "_" & Set_Ident_Code(Local_before_num) & ".tmp"

                                ' OpenMode.Output replaces any earlier file for the same key.
                                FileOpen(1, In_path2, OpenMode.Output)


                                PrintLine(1, in_line)


                            Else

                                ' Other lines are copied only while their key matches the current
                                ' header. Lines before the first header, or carrying another key,
                                ' are dropped. For example, "A…区分番号", "A…拾い", "B…拾い" writes only
                                ' the first two lines, both to A's file.
                                If Local_new_num = Local_before_num Then
                                    PrintLine(1, in_line)
                                End If

                            End If

                        End If

                    End If

                Loop
                Finally
                ' Channels 1 and 11 are closed even if reading or writing fails. Channel 1 is also
                ' used by Get_InputData_List and Get_Koumoku_master, so none of them may run while
                ' this one holds it.
                FileClose(1)
                FileClose(11)
                End Try

            End If
        End If

    End Sub

    ''' <summary>
    ''' Saving is delegated entirely to Manual_Kutai_Put.
    ''' </summary>
    Private Sub Put_data()
        Call Manual_Kutai_Put()

    End Sub

    ''' <summary>
    ''' Overwrites the list file with one line per row of DataGridView501 that has a non-blank name.
    ''' Each line holds name, column 1, column 2 and "※" or blank, with Ele_k between them.
    ''' Get_InputData_List reads this format back.
    ''' </summary>
    Private Sub Put_InputData_List()
        Dim ii As Short
        Dim in_char As String

        FileOpen(101, Input_List_path, OpenMode.Output)
        in_char = ""


        For ii = 0 To DataGridView501.RowCount - 1

            ' Rows with a blank name are not saved. On reading, lines with a blank second field
            ' are skipped as well.
            If Len(Trim(DataGridView501.Item(0, ii).Value)) > 0 Then


                in_char = Trim(DataGridView501.Item(0, ii).Value)
                in_char = in_char & Ele_k & Trim(DataGridView501.Item(1, ii).Value)
                in_char = in_char & Ele_k & Trim(DataGridView501.Item(2, ii).Value)

                ' Row selection, not the current cell, decides which row gets "※" and so becomes
                ' the current data file on the next load.
                If DataGridView501.Rows(ii).Selected Then
                    in_char = in_char & Ele_k & "※"
                Else
                    in_char = in_char & Ele_k & ""
                End If

                PrintLine(101, in_char)
            End If

        Next

        FileClose(101)


    End Sub


    ''' <summary>
    ''' Writes the current DataGridView1 row and its related data to that row's temp file. Each line
    ''' starts with the trimmed key from column 0 and Ele_k, which is the prefix
    ''' Manual_Kutai_Development splits on.
    ''' </summary>
    Private Sub Manual_Kutai_Put()

        Dim MP_Y As Integer

        ' If the current row's key is blank, nothing is written and any existing temp file is left
        ' alone.
        MP_Y = DataGridView1.CurrentCellAddress.Y
        If Len(Trim(DataGridView1.Item(0, MP_Y).Value)) <= 0 Then
            Exit Sub
        End If


        Dim in_char As String
        in_char = Trim(DataGridView1.Item(0, MP_Y).Value)
        in_char = in_char & Ele_k


        Dim tempDataFile_path As String

        ' Builds the same path that Manual_Kutai_Development builds for a key. OpenMode.Output
        ' replaces the earlier contents.
        tempDataFile_path = Data_Dir & "\Temp" & Temp_Path_name_Header & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, MP_Y).Value)) & ".tmp"

        FileOpen(11, tempDataFile_path, OpenMode.Output)

        Dim ii As Short
        Dim Ci_NO_data As Short

        in_char = in_char & "区分番号"
        ' The header line repeats every DataGridView1 column from 0 to Grid1_Col_n, including the
        ' key again.
        For Ci_NO_data = 0 To Grid1_Col_n
                in_char = in_char & Ele_k & DataGridView1.Item(Ci_NO_data, MP_Y).Value
        Next

        PrintLine(11, in_char)

        'しまり度
        For ii = 0 To DataGridView2.RowCount - 1

            in_char = Trim(DataGridView1.Item(0, MP_Y).Value)
            in_char = in_char & Ele_k

            in_char = in_char & "固定変数"

            ' DataGridView2 rows whose first cell is blank are skipped.
            If Len(Trim(DataGridView2.Item(0, ii).Value)) > 0 Then
                For Ci_NO_data = 0 To DaihenGrid_Col_n
                        in_char = in_char & Ele_k & DataGridView2.Item(Ci_NO_data, ii).Value
                Next

                PrintLine(11, in_char)
            End If

        Next

        '附帯
        If Len(Trim(Futai.Text)) > 0 Then
            in_char = Trim(DataGridView1.Item(0, MP_Y).Value) & Ele_k & "附帯" & Ele_k & Trim(Futai.Text)
            PrintLine(11, in_char)

        End If

        '部材入力
        For ii = 0 To DataGridView101.RowCount - 1

            in_char = Trim(DataGridView1.Item(0, MP_Y).Value)
            in_char = in_char & Ele_k & "拾い"


            'ｾﾙ区対以外が可なっていればヌケ項目は許容される
            Dim Reko_ari As Boolean
            Dim Ci_NO As Short

            Reko_ari = False

            ' A DataGridView101 row is written if any cell is non-blank, so rows with gaps are
            ' kept and empty rows are dropped.
            For Ci_NO = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101.Item(Ci_NO, ii).Value)) > 0 Then
                    Reko_ari = True
                    Exit For
                End If
            Next


            If Reko_ari Then

                For Ci_NO = 0 To Grid101_Col_n
                        in_char = in_char & Ele_k & DataGridView101.Item(Ci_NO, ii).Value
                Next

                PrintLine(11, in_char)

            End If

        Next

        ' The file stays open until all four sections are written, so a failure partway leaves
        ' channel 11 open.
        FileClose(11)

    End Sub

End Class
