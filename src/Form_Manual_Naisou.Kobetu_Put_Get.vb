' Saves and restores one entry of this form as a text temp file. Put_data writes the selected row
' of DataGridView1 and the non-blank rows of DataGridView2 and DataGridView101–105 as tagged lines
' joined with Ele_k. Manual_Naisou_Get reads such a file back into the grids. Connection_Data
' joins the temp files of every listed entry into the file at Data_path. Each temp file name is
' built from Data_Dir, Temp_Path_name_Header and Set_Ident_Code of the entry's key, so writer,
' joiner and reader must build the same name for the same key.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one temp file for the current row of DataGridView1. Every line holds the key, then a
    ''' tag, then cell values, so Manual_Naisou_Get can route each line to its grid by the second
    ''' field.
    ''' </summary>
    Private Sub Put_data() '個別ファイルの書き込み
        Dim Fname As String
        Dim work As String
        Dim index As Short
        Dim i_cn As Short
        Dim Mas_n As String
        Dim Mas_nam As String
        Dim Mas_nam_USE As Boolean
        Dim Data_path As String

        ' A negative Y means there is no current cell, so nothing is written.
        If DataGridView1.CurrentCellAddress.Y < 0 Then Exit Sub                                     '行頭で変換時にエラー回避
        ' This also skips the last row of the grid. For example, with 5 rows the method writes
        ' nothing when the current row is 4; rows 0 to 3 can be saved.
        If DataGridView1.Rows.Count <= DataGridView1.CurrentCellAddress.Y + 1 Then Exit Sub         '行末で変換時にエラー回避
        ' A row with a blank key in column 0 is not saved, since the key names the file and starts
        ' every line.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then Exit Sub

        ' Fname is the trimmed key plus the separator, so every line written starts as key, Ele_k,
        ' then the tag.
        Fname = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) + Ele_k

        work = ""

        ' Same name pattern as Connection_Data and the non-Copy branch of Manual_Naisou_Get; a
        ' change here must be matched there. Output mode replaces any earlier file for this key.
        Data_path = Data_Dir + "\Temp\" + Temp_Path_name_Header + "_" + Set_Ident_Code(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) + ".tmp"

        FileOpen(11, Data_path, OpenMode.Output)

        Mas_n = ""
        Mas_nam = ""
        Mas_nam_USE = False

        ' Header line holds the key, the tag 区分番号, then columns 0 through Grid1_Col_n of the
        ' current row. Column 0 repeats the key at field 2, which is why the reader takes columns
        ' 1 to 5 from fields 3 to 7.
        work = Fname + "区分番号"

        For index = 0 To Grid1_Col_n
            work = work + Ele_k & DataGridView1.Item(index, DataGridView1.CurrentCellAddress.Y).Value
        Next


        PrintLine(11, work)

        ' Rows of DataGridView2 are saved only when column 0 is non-blank. Each line carries
        ' DaihenGrid_Col_n+1 cells after the tag, and the reader takes them from field 2 onward.
        For i_cn = 0 To DataGridView2.RowCount - 1
            ' The line is rebuilt from Fname for every row, so cells never carry over from the row
            ' before.
            work = Fname + "固定変数"

            If Len(Trim(DataGridView2.Item(0, i_cn).Value)) > 0 Then

                For index = 0 To DaihenGrid_Col_n
                    work = work + Ele_k & DataGridView2.Item(index, i_cn).Value
                Next
                PrintLine(11, work)
            End If
        Next

        For i_cn = 0 To DataGridView101.RowCount - 1
            ' The digit after 部位 picks the target grid on load: 0 to 4 map to DataGridView101 to
            ' DataGridView105. Cells then start at field 3.
            work = Fname + "部位" + Ele_k + "0"

            Dim buf_moji As Boolean = False
            ' A row is kept if any of its HiroiGrid_Col_n+1 cells holds non-blank text; fully
            ' empty rows are dropped and do not come back on load.
            For index = 0 To HiroiGrid_Col_n
                If Len(Trim(DataGridView101.Item(index, i_cn).Value)) > 0 Then
                    buf_moji = True
                    Exit For
                End If
            Next

            If buf_moji = True Then

                For index = 0 To HiroiGrid_Col_n
                    work = work + Ele_k & DataGridView101.Item(index, i_cn).Value
                Next

                If Len(Trim(DataGridView101.Item(0, i_cn).Value)) > 0 And Len(Trim(DataGridView101.Item(1, i_cn).Value)) > 0 Then

                    Dim k_syu_flg As Boolean = False
                    Dim k_syu_find As String = Trim(DataGridView101.Item(1, i_cn).Value)

                    For index = 0 To mas_Koj_syu_n
                        If k_syu_find = mas_Koj_syu_nam(index) Then
                            k_syu_flg = True
                            Exit For
                        End If
                    Next

                    If k_syu_flg = False Then
                        Mas_nam_USE = True
                        Mas_nam = k_syu_find
                        Mas_n = Trim(DataGridView101.Item(0, i_cn).Value)
                    End If
                End If

                PrintLine(11, work)
            End If
        Next

        For i_cn = 0 To DataGridView102.RowCount - 1
            ' Same layout as the loop above, tagged with digit 1 for DataGridView102.
            work = Fname + "部位" + Ele_k + "1"

            Dim buf_moji As Boolean = False
            For index = 0 To HiroiGrid_Col_n
                If Len(Trim(DataGridView102.Item(index, i_cn).Value)) > 0 Then
                    buf_moji = True
                    Exit For
                End If
            Next

            If buf_moji = True Then
                For index = 0 To HiroiGrid_Col_n
                    work = work + Ele_k & DataGridView102.Item(index, i_cn).Value
                Next

                If Len(Trim(DataGridView102.Item(0, i_cn).Value)) > 0 And Len(Trim(DataGridView102.Item(1, i_cn).Value)) > 0 Then

                    Dim k_syu_flg As Boolean = False
                    Dim k_syu_find As String = Trim(DataGridView102.Item(1, i_cn).Value)

                    For index = 0 To mas_Koj_syu_n
                        If k_syu_find = mas_Koj_syu_nam(index) Then
                            k_syu_flg = True
                            Exit For
                        End If
                    Next

                    If k_syu_flg = False Then
                        Mas_nam_USE = True
                        Mas_nam = k_syu_find
                        Mas_n = Trim(DataGridView102.Item(0, i_cn).Value)
                    End If
                End If

                PrintLine(11, work)
            End If
        Next


        For i_cn = 0 To DataGridView103.RowCount - 1
            ' Same layout, tagged with digit 2 for DataGridView103.
            work = Fname + "部位" + Ele_k + "2"

            Dim buf_moji As Boolean = False
            For index = 0 To HiroiGrid_Col_n
                If Len(Trim(DataGridView103.Item(index, i_cn).Value)) > 0 Then
                    buf_moji = True
                    Exit For
                End If
            Next

            If buf_moji = True Then
                For index = 0 To HiroiGrid_Col_n
                    work = work + Ele_k & DataGridView103.Item(index, i_cn).Value
                Next

                If Len(Trim(DataGridView103.Item(0, i_cn).Value)) > 0 And Len(Trim(DataGridView103.Item(1, i_cn).Value)) > 0 Then

                    Dim k_syu_flg As Boolean = False
                    Dim k_syu_find As String = Trim(DataGridView103.Item(1, i_cn).Value)

                    For index = 0 To mas_Koj_syu_n
                        If k_syu_find = mas_Koj_syu_nam(index) Then
                            k_syu_flg = True
                            Exit For
                        End If
                    Next

                    If k_syu_flg = False Then
                        Mas_nam_USE = True
                        Mas_nam = k_syu_find
                        Mas_n = Trim(DataGridView103.Item(0, i_cn).Value)
                    End If
                End If

                PrintLine(11, work)
            End If
        Next

        For i_cn = 0 To DataGridView104.RowCount - 1
            ' DataGridView104 and DataGridView105 are written like the grids above, but without
            ' the lookup against mas_Koj_syu_nam.
            work = Fname + "部位" + Ele_k + "3"

            Dim buf_moji As Boolean = False
            For index = 0 To HiroiGrid_Col_n
                If Len(Trim(DataGridView104.Item(index, i_cn).Value)) > 0 Then
                    buf_moji = True
                    Exit For
                End If
            Next

            If buf_moji = True Then
                For index = 0 To HiroiGrid_Col_n
                    work = work + Ele_k & DataGridView104.Item(index, i_cn).Value
                Next

                PrintLine(11, work)
            End If
        Next

        For i_cn = 0 To DataGridView105.RowCount - 1
            work = Fname + "部位" + Ele_k + "4"

            Dim buf_moji As Boolean = False
            For index = 0 To HiroiGrid_Col_n
                If Len(Trim(DataGridView105.Item(index, i_cn).Value)) > 0 Then
                    buf_moji = True
                    Exit For
                End If
            Next

            If buf_moji = True Then
                For index = 0 To HiroiGrid_Col_n
                    work = work + Ele_k & DataGridView105.Item(index, i_cn).Value
                Next
                PrintLine(11, work)
            End If
        Next


        ' Closing here frees file number 11, which Connection_Data also opens; the two must not
        ' have it open at once.
        FileClose(11)
    End Sub
    ''' <summary>
    ''' Builds Manual_Naisou_Work.tmp from every non-blank line of each row's temp file, in the row
    ''' order of DataGridView1. It then swaps that file in for the one at Data_path.
    ''' </summary>
    Private Sub Connection_Data()
        'Temp生成データの取り込み

        Dim work As String = ""
        Dim Data_path_Work As String
        Dim i_cn As Integer
        Dim Counter As Integer
        Dim Temp_path As String
        Data_path_Work = Data_Dir + "\Temp\" + "Manual_Naisou_Work.tmp"

        FileOpen(11, Data_path_Work, OpenMode.Output)
        For i_cn = 0 To DataGridView1.RowCount - 1

            ' Rows with a blank key are skipped, matching Put_data, which never writes a file for
            ' them.
            If Len(Trim(DataGridView1.Item(0, i_cn).Value)) > 0 Then
                Temp_path = Data_Dir + "\Temp\" + Temp_Path_name_Header + "_" + Set_Ident_Code(Trim(DataGridView1.Item(0, i_cn).Value)) + ".tmp"
                ' Rows whose temp file is missing or zero length add nothing, for example a row
                ' never saved by Put_data.
                If Len(Dir(Temp_path)) > 0 Then
                    If FileLen(Temp_path) > 0 Then


                        FileOpen(1, Temp_path, OpenMode.Input)

                        Do Until EOF(1)
                            work = LineInput(1)
                            ' Blank or all-space lines are left out of the joined file.
                            If Len(Trim(work)) > 0 Then
                                PrintLine(11, work)
                            End If
                            Counter = Counter + 1
                        Loop
                        FileClose(1)
                    End If

                End If
            End If
        Next

        FileClose(11)
        ' The target is replaced only when the work file has content, so if no row had data the
        ' old file at Data_path stays. The old file is deleted first because Rename fails when the
        ' target already exists.
        If Len(Dir(Data_path_Work)) > 0 Then
            If FileLen(Data_path_Work) > 0 Then
                If Len(Dir(Data_path)) > 0 Then
                    Kill(Data_path)
                End If
                Rename(Data_path_Work, Data_path)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the temp file for key In_no into row DataGrid1_Cell_Y of DataGridView1 and into the
    ''' detail grids. With In_mod "Copy", it reads the Top_Copy_ file and keeps the key already in
    ''' column 0.
    ''' </summary>
    Private Sub Manual_Naisou_Get(ByVal In_no As String, ByVal In_mod As String)
        Dim Data_path_But As String = "" 'ローカル
        Dim Grid1_Col_n As Short

        Dim Read_data_chk_Max As Short
        Dim In_Data() As Object
        Dim File_read_line As String = ""
        Dim Split_Koumoku_1 As String = ""
        Dim Split_Koumoku_2 As String = ""
        Dim Index As Short = 0
        Dim DataGrid2_Add_cell As Integer
        Dim DataGrid101_Add_cell As Integer
        Dim DataGrid102_Add_cell As Integer
        Dim DataGrid103_Add_cell As Integer
        Dim DataGrid104_Add_cell As Integer
        Dim DataGrid105_Add_cell As Integer
        Dim buf_max_row As Integer

        ' A blank key does nothing at all; the grids are not even cleared.
        If Len(Trim(In_no)) <= 0 Then Exit Sub

        If In_mod = "Copy" Then
            Data_path_But = Data_Dir + "\Temp\" + "Top_Copy_" + Set_Ident_Code(In_no) + ".tmp"
        Else
            Data_path_But = Data_Dir + "\Temp\" + Temp_Path_name_Header + "_" + Set_Ident_Code(In_no) + ".tmp"
        End If
        '======================　Open
        Clr_Text(0)
        ' Clr_Text(0) has already run, so a missing or empty file leaves the detail grids empty
        ' and the label blank.
        If Len(Dir(Data_path_But)) <= 0 Then Exit Sub
        If FileLen(Data_path_But) <= 0 Then Exit Sub

        FileOpen(201, Data_path_But, OpenMode.Input)
        Read_data_chk_Max = 20
        ' Slots 0 to 20, so a line can supply at most 21 fields to the grids.
        ReDim In_Data(0 To Read_data_chk_Max)
        File_read_line = ""
        Split_Koumoku_1 = ""
        Split_Koumoku_2 = ""
        Index = 0
        DataGrid2_Add_cell = 0
        DataGrid101_Add_cell = 0
        DataGrid102_Add_cell = 0
        DataGrid103_Add_cell = 0
        DataGrid104_Add_cell = 0
        DataGrid105_Add_cell = 0

        Do Until EOF(201)
            File_read_line = LineInput(201)
            ' Re-creating the array for each line stops fields of a longer earlier line from
            ' carrying over into a shorter one.
            ReDim In_Data(0 To Read_data_chk_Max)
            Line_Analysis_IO(File_read_line, In_Data, Read_data_chk_Max)

            ' Field 1 is the tag. Field 2 is the grid digit on 部位 lines, matching the layout
            ' Put_data writes.
            Split_Koumoku_1 = In_Data(1)
            Split_Koumoku_2 = In_Data(2)

            Select Case Split_Koumoku_1
                Case "区分番号"
                    ' The key is written only for a non-empty mode other than Copy; an empty
                    ' In_mod also leaves column 0 as it is.
                    If Len(Trim(In_mod)) > 0 And Trim(In_mod) <> "Copy" Then
                        DataGridView1.Item(0, DataGrid1_Cell_Y).Value = In_Data(0)
                    End If
                    DataGridView1.Item(1, DataGrid1_Cell_Y).Value = In_Data(3)
                    DataGridView1.Item(2, DataGrid1_Cell_Y).Value = In_Data(4)
                    DataGridView1.Item(3, DataGrid1_Cell_Y).Value = In_Data(5)
                    DataGridView1.Item(4, DataGrid1_Cell_Y).Value = In_Data(6)
                    DataGridView1.Item(5, DataGrid1_Cell_Y).Value = In_Data(7)
                Case "固定変数"
                    ' Each Add_cell counter equals the index of the row just added, because
                    ' Clr_Text emptied the grids first. For example, the third 固定変数 line fills row
                    ' 2.
                    DataGridView2.Rows.Add()
                    For Index = 0 To DaihenGrid_Col_n
                        DataGridView2.Item(Index, DataGrid2_Add_cell).Value = In_Data(Index + 2)
                    Next
                    DataGrid2_Add_cell = DataGrid2_Add_cell + 1
                Case "部位"
                    Select Case Split_Koumoku_2
                        Case "0"
                            DataGridView101.Rows.Add()
                            For Index = 0 To HiroiGrid_Col_n
                                ' Offset 3 skips the key, the 部位 tag and the digit, so column 0
                                ' comes from field 3.
                                DataGridView101.Item(Index, DataGrid101_Add_cell).Value = In_Data(Index + 3)
                            Next
                            DataGrid101_Add_cell = DataGrid101_Add_cell + 1
                        Case "1"
                            DataGridView102.Rows.Add()
                            For Index = 0 To HiroiGrid_Col_n
                                DataGridView102.Item(Index, DataGrid102_Add_cell).Value = In_Data(Index + 3)
                            Next
                            DataGrid102_Add_cell = DataGrid102_Add_cell + 1
                        Case "2"
                            DataGridView103.Rows.Add()
                            For Index = 0 To HiroiGrid_Col_n
                                DataGridView103.Item(Index, DataGrid103_Add_cell).Value = In_Data(Index + 3)
                            Next
                            DataGrid103_Add_cell = DataGrid103_Add_cell + 1
                        Case "3"
                            DataGridView104.Rows.Add()
                            For Index = 0 To HiroiGrid_Col_n
                                DataGridView104.Item(Index, DataGrid104_Add_cell).Value = In_Data(Index + 3)
                            Next
                            DataGrid104_Add_cell = DataGrid104_Add_cell + 1
                        Case "4"
                            DataGridView105.Rows.Add()
                            For Index = 0 To HiroiGrid_Col_n
                                DataGridView105.Item(Index, DataGrid105_Add_cell).Value = In_Data(Index + 3)
                            Next
                            DataGrid105_Add_cell = DataGrid105_Add_cell + 1

                    End Select
            End Select
        Loop

        FileClose(201)

        ' The splitter gets 20 per row plus two rows of margin, from the larger of DataGridView2
        ' and DataGridView501. For example, 3 rows give (3+2)*20 = 100.
        buf_max_row = Math.Max(DataGridView2.RowCount, DataGridView501.RowCount)
        If koteihensuu_Area = True And buf_max_row > 0 Then
            Me.SplitContainer3.SplitterDistance = (buf_max_row + 2) * 20
        End If

        ' The label is built from the current row of DataGridView1, which is read after column 0
        ' may have been set above.
        Me.Top_nam_Label.Text = "■■■ " & Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & " : " & Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)

        ' Calc_Keisan runs only after the file is closed and all grids are filled.
        Call Calc_Keisan()
    End Sub
    ''' <summary>
    ''' Empties DataGridView2 and DataGridView101–105 and resets their stored cell positions to 0.
    ''' Any Flg other than 1 leaves the key in row DataGrid1_Cell_Y untouched.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg As Object)
        'Flg=1 種目及び回路番号を初期化(選択での呼び出しを過れば編集して保存した時点で削除になる)

        If Flg = 1 Then
            DataGridView1.Item(0, DataGrid1_Cell_Y).Value = ""
        End If
        Me.Top_nam_Label.Text = ""
        DataGridView2.Rows.Clear()
        DataGrid2_Cell_X = 0
        DataGrid2_Cell_Y = 0
        DataGridView101.Rows.Clear()
        DataGrid101_Cell_X = 0
        DataGrid101_Cell_Y = 0
        DataGridView102.Rows.Clear()
        DataGrid102_Cell_X = 0
        DataGrid102_Cell_Y = 0
        DataGridView103.Rows.Clear()
        DataGrid103_Cell_X = 0
        DataGrid103_Cell_Y = 0
        DataGridView104.Rows.Clear()
        DataGrid104_Cell_X = 0
        DataGrid104_Cell_Y = 0
        DataGridView105.Rows.Clear()
        DataGrid105_Cell_X = 0
        DataGrid105_Cell_Y = 0
    End Sub

    Private Sub DataGridView1_MouseUp(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp    '右クリックメニュー
        ' MouseButtons values are bit flags: Left is &H100000 and Right is &H200000. The integer
        ' division therefore gives 1 and 2 respectively.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000


        If Button = 2 Then
            ' MousePosition is in screen coordinates, which ContextMenuStrip.Show(Point) expects,
            ' so the menu opens at the cursor.
            Dim pos As Point = MousePosition
            ContextMenuStrip1.Show(pos)
        End If

    End Sub
    Private Sub 追加ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 追加ToolStripMenuItem.Click
        ' Inserts a blank row at the current row index, pushing the current row and those below it
        ' down by one; it needs a current cell.
        DataGridView1.Rows.Insert((DataGridView1.CurrentCell.RowIndex))
    End Sub
End Class
