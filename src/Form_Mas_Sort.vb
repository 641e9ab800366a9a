''' <summary>
''' Edits four two-column lists, one DataGridView per tab, each kept as a text file:
''' mas_Sort_matome, mas_Sort_koumoku, mas_Sort_tekiyou and mas_Sort_keisan. On load, each list is
''' read from its working file in Data_Dir. That file is first seeded from the same-named file in
''' Master_Dir when it is missing or empty, and built-in starter rows are used when nothing is read.
''' Rows are edited in the grids through a shared right-click menu, with a separate copy buffer per
''' grid for inserting, copying, pasting and cutting rows. Closing the form writes all four grids
''' back to their working files, and two buttons copy the selected tab's list between its working
''' file and its master file.
''' </summary>
Public Class Form_Mas_Sort
    ''' <summary>
    ''' Caption used as the start of the window title and for every message box this form shows.
    ''' </summary>
    Dim Taitol As String = "工事区分"
    'mas_Sort_matome.dat
    '         koumoku.dat
    '          tekiyou.dat
    '          keisan.dat
    Dim Data_path1 As String
    ''' <summary>
    ''' Mas_path1 to Mas_path4 are assigned at load, while the methods below build master paths from
    ''' Master_Dir themselves; Data_path1 to Data_path4 are the working files that Get_Master_Data
    ''' reads and Put_Master_Data overwrites.
    ''' </summary>
    Dim Mas_path1 As String
    ''' <summary>
    ''' Index of the last grid column used, so loading, saving, copying and the "*" fill all handle
    ''' columns 0 and 1; each of the four grids has its own copy of this value, all set to 1.
    ''' </summary>
    Dim Grid1_Col_n As Short = 1
    ''' <summary>
    ''' Number of rows held in DataGrid1_Select_y; row copy and row delete set it and row paste
    ''' reads it, and zero or less makes paste show a notice instead of inserting.
    ''' </summary>
    Dim DataGrid1_Select_n As Integer
    ''' <summary>
    ''' Copy buffer indexed as (column, row); it is ReDim'd to (Grid1_Col_n, DataGrid1_Select_n),
    ''' which leaves one spare row slot beyond the rows that are filled.
    ''' </summary>
    Dim DataGrid1_Select_y(,) As String
    ''' <summary>
    ''' Column and row of the cell last entered in DataGridView1, recorded by CellEnter; CellEndEdit
    ''' reads the row when checking for the "*" marker.
    ''' </summary>
    Dim DataGrid1_Cell_X As Integer
    Dim DataGrid1_Cell_Y As Integer

    ''' <summary>
    ''' The same group of path, column count, copy buffer and entered-cell fields is repeated for
    ''' DataGridView2, DataGridView3 and DataGridView4, and each grid's handlers use only their own
    ''' group.
    ''' </summary>
    Dim Data_path2 As String
    Dim Mas_path2 As String
    Dim Grid2_Col_n As Short = 1
    Dim DataGrid2_Select_n As Integer
    Dim DataGrid2_Select_y(,) As String
    Dim DataGrid2_Cell_X As Integer
    Dim DataGrid2_Cell_Y As Integer

    Dim Data_path3 As String
    Dim Mas_path3 As String
    Dim Grid3_Col_n As Short = 1
    Dim DataGrid3_Select_n As Integer
    Dim DataGrid3_Select_y(,) As String
    Dim DataGrid3_Cell_X As Integer
    Dim DataGrid3_Cell_Y As Integer

    Dim Data_path4 As String
    Dim Mas_path4 As String
    Dim Grid4_Col_n As Short = 1
    Dim DataGrid4_Select_n As Integer
    Dim DataGrid4_Select_y(,) As String
    Dim DataGrid4_Cell_X As Integer
    Dim DataGrid4_Cell_Y As Integer

    ''' <summary>
    ''' Builds the four working and master paths before the grids are filled, because
    ''' Get_Master_Data reads Data_path1 to Data_path4 and would otherwise work with empty paths.
    ''' </summary>
    Private Sub Form_Mas_Sort_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Visible = True
        ' The window title is the caption, then Data_Dir, then Data_Nam inside ≪ ≫ brackets.
        Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        ' Turns the input method editor off for the form; each grid turns it off again whenever
        ' one of its cells is entered.
        Me.ImeMode = System.Windows.Forms.ImeMode.Off

        ' Paired with Menu_Rock_Off in FormClosed, which runs only after the grids have been
        ' saved.
        Menu_Rock_On()

        ' Working files live in Data_Dir and masters in Master_Dir under the same file names, so
        ' moving a list either way is a copy between the two directories.
        Data_path1 = Data_Dir + "\" + "mas_Sort_matome.dat"
        Mas_path1 = Master_Dir + "\" + "mas_Sort_matome.dat"

        Data_path2 = Data_Dir + "\" + "mas_Sort_koumoku.dat"
        Mas_path2 = Master_Dir + "\" + "mas_Sort_koumoku.dat"

        Data_path3 = Data_Dir + "\" + "mas_Sort_tekiyou.dat"
        Mas_path3 = Master_Dir + "\" + "mas_Sort_tekiyou.dat"

        Data_path4 = Data_Dir + "\" + "mas_Sort_keisan.dat"
        Mas_path4 = Master_Dir + "\" + "mas_Sort_keisan.dat"

        ' Both steps index columns 0 to Grid_Col_n, so each designer grid needs at least two
        ' columns or Columns(i) throws an out-of-range error.
        Call Set_DataGrid_Format()
        Call Get_Master_Data()
    End Sub
    ''' <summary>
    ''' Makes every used column unsortable and centres its header. With sorting off, the on-screen
    ''' row order stays the order Put_Master_Data writes, because it saves rows top to bottom;
    ''' column 0 of each grid also gets a light cyan background.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim i As Short

        ' DataGrid1
        For i = 0 To Grid1_Col_n
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan

        ' DataGrid2
        For i = 0 To Grid2_Col_n
            DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView2.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        DataGridView2.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan

        ' DataGrid3
        For i = 0 To Grid3_Col_n
            DataGridView3.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView3.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        DataGridView3.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan

        ' DataGrid4
        For i = 0 To Grid4_Col_n
            DataGridView4.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView4.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        DataGridView4.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
    End Sub
    ''' <summary>
    ''' Loads all four grids in one pass per file, with index 0 to 3 mapping to DataGridView1 to
    ''' DataGridView4. Each pass seeds the working file from the master when the working file is
    ''' missing or empty, reads the working file into the grid, then falls back to starter rows if
    ''' no row was read. It runs at load and again from Button_Master_Get_Click, and each run
    ''' replaces the rows of every grid that has a readable file or a starter list.
    ''' </summary>
    Private Sub Get_Master_Data()
        Dim i As Short
        Dim Mas_path As String = ""
        Dim Data_path As String = ""
        ' i picks both the file pair here and the grid in the Select Case blocks below.
        For i = 0 To 3
            Select Case i
                Case 0
                    Mas_path = Master_Dir + "\" + "mas_Sort_matome.dat"
                    Data_path = Data_path1
                Case 1
                    Mas_path = Master_Dir + "\" + "mas_Sort_koumoku.dat"
                    Data_path = Data_path2
                Case 2
                    Mas_path = Master_Dir + "\" + "mas_Sort_tekiyou.dat"
                    Data_path = Data_path3
                Case 3
                    Mas_path = Master_Dir + "\" + "mas_Sort_keisan.dat"
                    Data_path = Data_path4
            End Select

            '最新のデータあり？
            Dim I_flg As Boolean = False     'データ有り？
            ' Dir returns an empty string when no matching file exists, so a non-empty result plus
            ' a non-zero FileLen means the working file exists and has content.
            If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
                If FileLen(Data_path) > 0 Then
                    I_flg = True
                End If
            End If
            'マスターデータあり？
            Dim I_mas As Boolean = False     'データ有り？
            ' The master is consulted only when the working file is missing or empty, so an edited
            ' working file is not replaced here; Button_Master_Get_Click forces that replacement
            ' by copying before it calls this method.
            If I_flg = False Then
                If Len(Dir(Mas_path, FileAttribute.Normal)) > 0 Then
                    If FileLen(Mas_path) > 0 Then
                        I_mas = True
                    End If
                End If
                If I_mas = True Then
                    'マスターのデータをデータ格納場所にコピー
                    FileCopy(Mas_path, Data_path)
                End If
            End If

            ' Becomes True only when at least one non-blank line has been turned into a row, and
            ' decides below whether the starter rows are added.
            Dim Read_flg As Boolean = False
            If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
                If FileLen(Data_path) > 0 Then
                    ' File number 201 is fixed, so it must be closed before the next pass of the
                    ' loop opens it again, since FileOpen on a number that is already open raises
                    ' an error.
                    FileOpen(201, Data_path, OpenMode.Input)

                    ' Ats gets 11 slots, 0 to 10, so a line with more fields than the grid has
                    ' columns still fits; only slots 0 to Grid_Col_n are copied into the grid, and
                    ' the rest are dropped.
                    Dim R_Cou As Short = 10
                    Dim Ats(R_Cou) As Object
                    Dim S_Dmy$ = ""

                    Dim j As Short
                    Dim R_CNT As Integer = 0
                    Select Case i
                        Case 0
                            ' Rows are cleared here when there is a file to read. With no file and
                            ' no master, they are cleared below before the defaults are added.
                            DataGridView1.Rows.Clear()
                        Case 1
                            DataGridView2.Rows.Clear()
                        Case 2
                            DataGridView3.Rows.Clear()
                        Case 3
                            DataGridView4.Rows.Clear()
                    End Select

                    Do Until EOF(201)
                        S_Dmy = LineInput(201)
                        ' ReDim without Preserve resets every slot to Nothing, so a short line
                        ' cannot inherit fields left over from the previous line.
                        ReDim Ats(R_Cou)
                        Call Line_Analysis_IO(S_Dmy, Ats, R_Cou)

                        ' A line whose slots 0 and 1 are both blank after trimming adds no row,
                        ' and R_CNT advances only when a row is added, so it matches the index of
                        ' the row just appended to the cleared grid. For example, three lines
                        ' where the middle one is blank give rows 0 and 1 from the first and third
                        ' lines.
                        If Len(Trim(Ats(0))) > 0 Or Len(Trim(Ats(1))) > 0 Then
                            Read_flg = True
                            Select Case i
                                Case 0
                                    DataGridView1.Rows.Add()
                                    For j = 0 To Grid1_Col_n
                                        DataGridView1(j, R_CNT).Value = Ats(j)
                                    Next j
                                Case 1
                                    DataGridView2.Rows.Add()
                                    For j = 0 To Grid2_Col_n
                                        DataGridView2(j, R_CNT).Value = Ats(j)
                                    Next j
                                Case 2
                                    DataGridView3.Rows.Add()
                                    For j = 0 To Grid3_Col_n
                                        DataGridView3(j, R_CNT).Value = Ats(j)
                                    Next j
                                Case 3
                                    DataGridView4.Rows.Add()
                                    For j = 0 To Grid4_Col_n
                                        DataGridView4(j, R_CNT).Value = Ats(j)
                                    Next j
                            End Select
                            R_CNT = R_CNT + 1
                        End If
                    Loop

                    ' Closing here frees number 201 for the next pass.
                    FileClose(201)
                End If
            End If
            ' Read_flg stays False when the working file is missing, empty or holds only blank
            ' lines; grids 1, 2 and 4 then get fixed starter rows.
            If Read_flg = False Then
                Select Case i
                    ' 25 rows, indexes 0 to 24, written by fixed index after the grid is cleared.
                    Case 0
                        DataGridView1.Rows.Clear()
                        DataGridView1.Rows.Add()
                        ' Only column 0 of each starter row is filled and column 1 stays empty,
                        ' but Put_Master_Data still saves these rows because column 0 is
                        ' non-blank.
                        DataGridView1(0, 0).Value = "全合算"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 1).Value = "全部位"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 2).Value = "全区分"

                        DataGridView1.Rows.Add()
                        DataGridView1(0, 3).Value = "手間"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 4).Value = "雑"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 5).Value = "材工"

                        DataGridView1.Rows.Add()
                        DataGridView1(0, 6).Value = "■■以下、行追加されます■■"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 7).Value = "(参考)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 8).Value = "(外部)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 9).Value = "(内部)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 10).Value = "(材料)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 11).Value = "(手間)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 12).Value = "(材工)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 13).Value = "(木製建具)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 14).Value = "(ｱﾙﾐ建具)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 15).Value = "(鋼製建具)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 16).Value = "(ｽﾃﾝﾚｽ建具)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 17).Value = "(ｼｬｯﾀｰ)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 18).Value = "(ｶﾞﾗｽ)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 19).Value = "(撤去)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 20).Value = "(改修)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 21).Value = "(補強)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 22).Value = "(積込･運搬)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 23).Value = "(処分費)"
                        DataGridView1.Rows.Add()
                        DataGridView1(0, 24).Value = "(税)"


                    ' Fourteen starter rows, indexes 0 to 13, are written by fixed index after the
                    ' grid is cleared.
                    Case 1
                        DataGridView2.Rows.Clear()
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 0).Value = "床付け"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 1).Value = "盛土"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 2).Value = "埋戻し"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 3).Value = "建設発生土"


                        DataGridView2.Rows.Add()
                        DataGridView2(0, 4).Value = "GL下数量の合計"

                        DataGridView2.Rows.Add()
                        DataGridView2(0, 5).Value = "鉄筋運搬"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 6).Value = "鉄筋ｽｸﾗｯﾌﾟ"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 7).Value = "型枠運搬"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 8).Value = "鉄骨建て方"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 9).Value = "鉄骨運搬"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 10).Value = "溶融亜鉛めっき"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 11).Value = "鉄骨ｽｸﾗｯﾌﾟ"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 12).Value = "処分費"
                        DataGridView2.Rows.Add()
                        DataGridView2(0, 13).Value = "産業廃棄物税"

                    ' DataGridView3 has no starter list in this Select Case. After a file of only
                    ' blank lines it stays empty from the clear above, and with no file at all its
                    ' existing rows are left as they were.
                    Case 3
                        ' Twelve starter rows, indexes 0 to 11, are stored in column 0 as plain
                        ' strings, exactly as written here.
                        DataGridView4.Rows.Clear()
                        DataGridView4.Rows.Add()
                        DataGridView4(0, 0).Value = "■■Σは式中に１個■■"
                        DataGridView4.Rows.Add()
                        DataGridView4(0, 1).Value = "(Σ(A:B)-C)*0.7"
                        DataGridView4.Rows.Add()
                        DataGridView4(0, 2).Value = "Σ(A+B)"
                        DataGridView4.Rows.Add()
                        DataGridView4(0, 3).Value = "A+B+C"
                        DataGridView4.Rows.Add()
                        DataGridView4(0, 4).Value = "Σ(A:B)*-1"

                        DataGridView4.Rows.Add()
                        DataGridView4(0, 5).Value = "Z1"
                        DataGridView4.Rows.Add()
                        DataGridView4(0, 6).Value = "Z2"
                        DataGridView4.Rows.Add()
                        DataGridView4(0, 7).Value = "Σ(Z1:Z2)"

                        DataGridView4.Rows.Add()
                        DataGridView4(0, 8).Value = "N"
                        DataGridView4.Rows.Add()
                        DataGridView4(0, 9).Value = "M"
                        DataGridView4.Rows.Add()
                        DataGridView4(0, 10).Value = "Z"
                        DataGridView4.Rows.Add()
                        DataGridView4(0, 11).Value = "N-Z"
                End Select
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Writes all four grids to their working files, one line per row, replacing each file's
    ''' contents while leaving the masters untouched. It is called from FormClosed, and by
    ''' Button_Master_Put_Click before that handler copies one working file to its master.
    ''' </summary>
    Private Sub Put_Master_Data()
        Dim i As Short
        Dim Data_path As String = ""
        For i = 0 To 3
            Select Case i
                Case 0
                    Data_path = Data_path1
                Case 1
                    Data_path = Data_path2
                Case 2
                    Data_path = Data_path3
                Case 3
                    Data_path = Data_path4
            End Select

            ' OpenMode.Output creates the file or truncates it, so rows deleted in the grid
            ' disappear from the file; number 101 is closed at the end of each pass before the
            ' next pass opens it again.
            FileOpen(101, Data_path, OpenMode.Output)
            Dim Wrt_data As String = ""
            Dim n As Short
            Select Case i
                Case 0
                    For n = 0 To DataGridView1.RowCount - 1
                        ' A row whose columns 0 and 1 are both blank is skipped, including a row
                        ' whose cells hold Nothing, since Trim of Nothing returns an empty string.
                        ' Each saved line is column 0 followed by Ele_k and column 1; for example,
                        ' a row with "手間" and "3" becomes "手間" & Ele_k & "3".
                        If Len(Trim(DataGridView1(0, n).Value)) > 0 Or Len(Trim(DataGridView1(1, n).Value)) > 0 Then
                            Wrt_data = DataGridView1(0, n).Value
                            For j As Short = 1 To Grid1_Col_n
                                ' Ele_k goes before every column after the first, so with
                                ' Grid_Col_n = 1 each line holds two fields and one separator.
                                Wrt_data = Wrt_data + Ele_k & DataGridView1(j, n).Value
                            Next j
                            ' PrintLine ends each record with a line break, so one grid row
                            ' becomes one line, which LineInput reads back one at a time in
                            ' Get_Master_Data.
                            PrintLine(101, Wrt_data)
                        End If
                    Next n
                Case 1
                    For n = 0 To DataGridView2.RowCount - 1
                        If Len(Trim(DataGridView2(0, n).Value)) > 0 Or Len(Trim(DataGridView2(1, n).Value)) > 0 Then
                            Wrt_data = DataGridView2(0, n).Value
                            For j As Short = 1 To Grid2_Col_n
                                Wrt_data = Wrt_data + Ele_k & DataGridView2(j, n).Value
                            Next j
                            PrintLine(101, Wrt_data)
                        End If
                    Next n
                Case 2
                    For n = 0 To DataGridView3.RowCount - 1
                        If Len(Trim(DataGridView3(0, n).Value)) > 0 Or Len(Trim(DataGridView3(1, n).Value)) > 0 Then
                            Wrt_data = DataGridView3(0, n).Value
                            For j As Short = 1 To Grid3_Col_n
                                Wrt_data = Wrt_data + Ele_k & DataGridView3(j, n).Value
                            Next j
                            PrintLine(101, Wrt_data)
                        End If
                    Next n
                Case 3
                    For n = 0 To DataGridView4.RowCount - 1
                        If Len(Trim(DataGridView4(0, n).Value)) > 0 Or Len(Trim(DataGridView4(1, n).Value)) > 0 Then
                            Wrt_data = DataGridView4(0, n).Value
                            For j As Short = 1 To Grid4_Col_n
                                Wrt_data = Wrt_data + Ele_k & DataGridView4(j, n).Value
                            Next j
                            PrintLine(101, Wrt_data)
                        End If
                    Next n
            End Select
            FileClose(101)
        Next i
    End Sub
    ''' <summary>
    ''' Saves every grid to its working file when the form closes, then calls Menu_Rock_Off; in this
    ''' form the master files change only through Button_Master_Put_Click.
    ''' </summary>
    Private Sub Form_Mas_Sort_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Call Put_Master_Data()
        Menu_Rock_Off()

    End Sub
    ''' <summary>
    ''' Wraps MsgBox with an OK button and the given caption.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

    ''' <summary>
    ''' Insert with no modifier keys (KeyData includes modifier flags) adds a blank row above the
    ''' current row. Enter is compared by KeyCode, so it matches with or without modifiers; it is
    ''' marked handled so the grid does not move down, and a Tab is sent instead to move to the next
    ''' cell. The handlers for the other three grids repeat this.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyData = Keys.Insert Then       'Insert key
            DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
        Else
            If e.KeyCode = Keys.Enter Then  '改行キー
                e.Handled = True
                SendKeys.Send("{TAB}") 'タブキーに置き換える
            End If
        End If
    End Sub
    Private Sub DataGridView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyDown
        If e.KeyData = Keys.Insert Then       'Insert key
            DataGridView2.Rows.Insert(DataGridView2.CurrentCell.RowIndex)
        Else
            If e.KeyCode = Keys.Enter Then  '改行キー
                e.Handled = True
                SendKeys.Send("{TAB}") 'タブキーに置き換える
            End If
        End If
    End Sub
    Private Sub DataGridView3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView3.KeyDown
        If e.KeyData = Keys.Insert Then       'Insert key
            DataGridView3.Rows.Insert(DataGridView3.CurrentCell.RowIndex)
        Else
            If e.KeyCode = Keys.Enter Then  '改行キー
                e.Handled = True
                SendKeys.Send("{TAB}") 'タブキーに置き換える
            End If
        End If
    End Sub
    Private Sub DataGridView4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView4.KeyDown
        If e.KeyData = Keys.Insert Then       'Insert key
            DataGridView4.Rows.Insert(DataGridView4.CurrentCell.RowIndex)
        Else
            If e.KeyCode = Keys.Enter Then  '改行キー
                e.Handled = True
                SendKeys.Send("{TAB}") 'タブキーに置き換える
            End If
        End If
    End Sub

    ''' <summary>
    ''' On each cell entry, turns the IME off and records the cell's column and row for CellEndEdit;
    ''' the handlers for grids 2 to 4 do the same with their own fields.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y
    End Sub
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        Me.DataGridView2.ImeMode = System.Windows.Forms.ImeMode.Off
        DataGrid2_Cell_X = DataGridView2.CurrentCellAddress.X
        DataGrid2_Cell_Y = DataGridView2.CurrentCellAddress.Y
    End Sub
    Private Sub DataGridView3_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellEnter
        Me.DataGridView3.ImeMode = System.Windows.Forms.ImeMode.Off
        DataGrid3_Cell_X = DataGridView3.CurrentCellAddress.X
        DataGrid3_Cell_Y = DataGridView3.CurrentCellAddress.Y
    End Sub
    Private Sub DataGridView4_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellEnter
        Me.DataGridView4.ImeMode = System.Windows.Forms.ImeMode.Off
        DataGrid4_Cell_X = DataGridView4.CurrentCellAddress.X
        DataGrid4_Cell_Y = DataGridView4.CurrentCellAddress.Y
    End Sub

    ''' <summary>
    ''' Edit_On_New_Row gets the grid, the event and this handler, and a True result ends the
    ''' handler. Otherwise, typing "*" (trimmed) in column 0 of any row below the first copies every
    ''' column from the row above, replacing the "*". For example, entering " * " in row 3 makes row
    ''' 3 a copy of row 2's columns 0 and 1. The row tested is the one recorded on CellEnter, and
    ''' the row written is the current cell's row.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
        If DataGridView1.CurrentCellAddress.Y > 0 Then
            If DataGridView1.CurrentCellAddress.X = 0 Then
                If Trim(DataGridView1.Item(0, DataGrid1_Cell_Y).Value) = "*" Then
                    For i As Short = 0 To Grid1_Col_n
                        DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y - 1).Value
                    Next i
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same "*" copy rule as DataGridView1_CellEndEdit, applied to DataGridView2 with Grid2_Col_n.
    ''' </summary>
    Private Sub DataGridView2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        If Edit_On_New_Row(DataGridView2, e, AddressOf DataGridView2_CellEndEdit) Then Exit Sub
        If DataGridView2.CurrentCellAddress.Y > 0 Then
            If DataGridView2.CurrentCellAddress.X = 0 Then
                If Trim(DataGridView2.Item(0, DataGrid2_Cell_Y).Value) = "*" Then
                    For i As Short = 0 To Grid2_Col_n
                        DataGridView2.Item(i, DataGridView2.CurrentCellAddress.Y).Value = DataGridView2.Item(i, DataGridView2.CurrentCellAddress.Y - 1).Value
                    Next i
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same "*" copy rule as DataGridView1_CellEndEdit, applied to DataGridView3 with Grid3_Col_n.
    ''' </summary>
    Private Sub DataGridView3_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellEndEdit
        If Edit_On_New_Row(DataGridView3, e, AddressOf DataGridView3_CellEndEdit) Then Exit Sub
        If DataGridView3.CurrentCellAddress.Y > 0 Then
            If DataGridView3.CurrentCellAddress.X = 0 Then
                If Trim(DataGridView3.Item(0, DataGrid3_Cell_Y).Value) = "*" Then
                    For i As Short = 0 To Grid3_Col_n
                        DataGridView3.Item(i, DataGridView3.CurrentCellAddress.Y).Value = DataGridView3.Item(i, DataGridView3.CurrentCellAddress.Y - 1).Value
                    Next i
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same "*" copy rule as DataGridView1_CellEndEdit, applied to DataGridView4 with Grid4_Col_n.
    ''' </summary>
    Private Sub DataGridView4_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellEndEdit
        If Edit_On_New_Row(DataGridView4, e, AddressOf DataGridView4_CellEndEdit) Then Exit Sub
        If DataGridView4.CurrentCellAddress.Y > 0 Then
            If DataGridView4.CurrentCellAddress.X = 0 Then
                If Trim(DataGridView4.Item(0, DataGrid4_Cell_Y).Value) = "*" Then
                    For i As Short = 0 To Grid4_Col_n
                        DataGridView4.Item(i, DataGridView4.CurrentCellAddress.Y).Value = DataGridView4.Item(i, DataGridView4.CurrentCellAddress.Y - 1).Value
                    Next i
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the right button opens the menu: MouseButtons.Right is &amp;H200000, so integer
    ''' division by &amp;H100000 gives 2, while Left (&amp;H100000) gives 1. ContextMenuStrip1 opens
    ''' at the cursor's screen position, and its four row items are enabled only when this grid has
    ''' at least one selected cell.
    ''' </summary>
    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then
            Dim p As New Point
            p = System.Windows.Forms.Control.MousePosition

            If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加ToolStripMenuItem.Enabled = True
                行コピーToolStripMenuItem.Enabled = True
                行貼付けToolStripMenuItem.Enabled = True
                行削除ToolStripMenuItem.Enabled = True
            Else
                行追加ToolStripMenuItem.Enabled = False
                行コピーToolStripMenuItem.Enabled = False
                行貼付けToolStripMenuItem.Enabled = False
                行削除ToolStripMenuItem.Enabled = False
            End If
            ContextMenuStrip1.Show(p)
        End If
    End Sub
    ''' <summary>
    ''' Same right-click logic as DataGridView1_MouseUp; the menu is shared, and its item handlers
    ''' pick the grid from TabControl1.SelectedIndex, not from the grid that was clicked.
    ''' </summary>
    Private Sub DataGridView2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView2.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then
            Dim p As New Point
            p = System.Windows.Forms.Control.MousePosition
            If DataGridView2.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加ToolStripMenuItem.Enabled = True
                行コピーToolStripMenuItem.Enabled = True
                行貼付けToolStripMenuItem.Enabled = True
                行削除ToolStripMenuItem.Enabled = True
            Else
                行追加ToolStripMenuItem.Enabled = False
                行コピーToolStripMenuItem.Enabled = False
                行貼付けToolStripMenuItem.Enabled = False
                行削除ToolStripMenuItem.Enabled = False
            End If
            ContextMenuStrip1.Show(p)
        End If
    End Sub
    ''' <summary>
    ''' Same right-click logic as DataGridView1_MouseUp, for DataGridView3.
    ''' </summary>
    Private Sub DataGridView3_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView3.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then
            Dim p As New Point
            p = System.Windows.Forms.Control.MousePosition
            If DataGridView3.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加ToolStripMenuItem.Enabled = True
                行コピーToolStripMenuItem.Enabled = True
                行貼付けToolStripMenuItem.Enabled = True
                行削除ToolStripMenuItem.Enabled = True
            Else
                行追加ToolStripMenuItem.Enabled = False
                行コピーToolStripMenuItem.Enabled = False
                行貼付けToolStripMenuItem.Enabled = False
                行削除ToolStripMenuItem.Enabled = False
            End If
            ContextMenuStrip1.Show(p)
        End If
    End Sub
    ''' <summary>
    ''' Same right-click logic as DataGridView1_MouseUp, for DataGridView4.
    ''' </summary>
    Private Sub DataGridView4_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView4.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then
            Dim p As New Point
            p = System.Windows.Forms.Control.MousePosition
            If DataGridView4.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加ToolStripMenuItem.Enabled = True
                行コピーToolStripMenuItem.Enabled = True
                行貼付けToolStripMenuItem.Enabled = True
                行削除ToolStripMenuItem.Enabled = True
            Else
                行追加ToolStripMenuItem.Enabled = False
                行コピーToolStripMenuItem.Enabled = False
                行貼付けToolStripMenuItem.Enabled = False
                行削除ToolStripMenuItem.Enabled = False
            End If
            ContextMenuStrip1.Show(p)
        End If
    End Sub

    ''' <summary>
    ''' Inserts a blank row above the current row of the grid picked by TabControl1.SelectedIndex,
    ''' with 0 to 3 mapping to DataGridView1 to DataGridView4; any other index does nothing.
    ''' </summary>
    Private Sub 行追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加ToolStripMenuItem.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
            Case 1
                DataGridView2.Rows.Insert(DataGridView2.CurrentCell.RowIndex)
            Case 2
                DataGridView3.Rows.Insert(DataGridView3.CurrentCell.RowIndex)
            Case 3
                DataGridView4.Rows.Insert(DataGridView4.CurrentCell.RowIndex)
        End Select
    End Sub

    ''' <summary>
    ''' Copies the selected rows of the selected tab's grid into that grid's buffer, for 行貼付け to
    ''' insert later, and leaves the grid unchanged. Rows are stored in the order SelectedRows
    ''' enumerates them, starting at slot 0.
    ''' </summary>
    Private Sub 行コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピーToolStripMenuItem.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                ' Counts whole selected rows only; if just cells are selected the count is 0, and
                ' a later paste then shows the no-source notice.
                DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ' Resizing discards the previous buffer contents even when no row is selected.
                ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)

                Dim J_Dmy As Short = 0
                For Each DG1 As DataGridViewRow In DataGridView1.SelectedRows
                    For i As Short = 0 To Grid1_Col_n
                        DataGrid1_Select_y(i, J_Dmy) = DataGridView1(i, DG1.Index).Value
                    Next i
                    J_Dmy = J_Dmy + 1
                Next
            Case 1
                DataGrid2_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim DataGrid2_Select_y(Grid2_Col_n, DataGrid2_Select_n)

                Dim J_Dmy As Short = 0
                For Each DG2 As DataGridViewRow In DataGridView2.SelectedRows
                    For i As Short = 0 To Grid2_Col_n
                        DataGrid2_Select_y(i, J_Dmy) = DataGridView2(i, DG2.Index).Value
                    Next i
                    J_Dmy = J_Dmy + 1
                Next
            Case 2
                DataGrid3_Select_n = DataGridView3.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim DataGrid3_Select_y(Grid3_Col_n, DataGrid3_Select_n)

                Dim J_Dmy As Short = 0
                For Each DG3 As DataGridViewRow In DataGridView3.SelectedRows
                    For i As Short = 0 To Grid3_Col_n
                        DataGrid3_Select_y(i, J_Dmy) = DataGridView3(i, DG3.Index).Value
                    Next i
                    J_Dmy = J_Dmy + 1
                Next
            Case 3
                DataGrid4_Select_n = DataGridView4.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim DataGrid4_Select_y(Grid4_Col_n, DataGrid4_Select_n)

                Dim J_Dmy As Short = 0
                For Each DG4 As DataGridViewRow In DataGridView4.SelectedRows
                    For i As Short = 0 To Grid4_Col_n
                        DataGrid4_Select_y(i, J_Dmy) = DataGridView4(i, DG4.Index).Value
                    Next i
                    J_Dmy = J_Dmy + 1
                Next
        End Select
    End Sub

    ''' <summary>
    ''' After a Yes/No/Cancel prompt, inserts the buffered rows above the current row of the
    ''' selected tab's grid; No and Cancel leave the grid unchanged. The buffer is not cleared
    ''' afterwards, so the same rows can be pasted again and again.
    ''' </summary>
    Private Sub 行貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付けToolStripMenuItem.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                'データ件数 
                If DataGrid1_Select_n <= 0 Then
                    Dim mes As String = "<コピー元の行>が指定されていません。"
                    Dim rtn As MsgBoxResult = MessageBox.Show(mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    Dim mes As String = "<コピー行>を貼付(挿入)します。よろしいですか？"
                    Dim rtn As MsgBoxResult = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    If rtn = MsgBoxResult.Yes Then
                        Dim j As Short
                        Dim R_CNT As Integer = DataGridView1.CurrentCell.RowIndex
                        ' The loop walks the buffer backwards while the insert point moves
                        ' forward, so the buffer order is reversed on screen. For example, slots 0
                        ' = A and 1 = B pasted at row 5 give row 5 = B and row 6 = A, and the old
                        ' row 5 moves to row 7.
                        For j = DataGrid1_Select_n - 1 To 0 Step -1
                            DataGridView1.Rows.Insert(R_CNT)
                            For i As Short = 0 To Grid1_Col_n
                                DataGridView1(i, R_CNT).Value = DataGrid1_Select_y(i, j)
                            Next i
                            R_CNT = R_CNT + 1
                        Next j
                    ElseIf rtn = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            Case 1
                'データ件数
                If DataGrid2_Select_n <= 0 Then
                    Dim mes As String = "<コピー元の行>が指定されていません。"
                    Dim rtn As MsgBoxResult = MessageBox.Show(mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    Dim mes As String = "<コピー行>を貼付(挿入)します。よろしいですか？"
                    Dim rtn As MsgBoxResult = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    If rtn = MsgBoxResult.Yes Then
                        Dim j As Short
                        Dim R_CNT As Integer = DataGridView2.CurrentCell.RowIndex
                        ' Same reversed insertion as the first tab: the last buffer slot lands on
                        ' the current row.
                        For j = DataGrid2_Select_n - 1 To 0 Step -1
                            DataGridView2.Rows.Insert(R_CNT)
                            For i As Short = 0 To Grid2_Col_n
                                DataGridView2(i, R_CNT).Value = DataGrid2_Select_y(i, j)
                            Next i
                            R_CNT = R_CNT + 1
                        Next j
                    ElseIf rtn = MsgBoxResult.No Then
                        Exit Sub
                    End If

                End If
            Case 2
                'データ件数
                If DataGrid3_Select_n <= 0 Then
                    Dim mes As String = "<コピー元の行>が指定されていません。"
                    Dim rtn As MsgBoxResult = MessageBox.Show(mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    Dim mes As String = "<コピー行>を貼付(挿入)します。よろしいですか？"
                    Dim rtn As MsgBoxResult = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    If rtn = MsgBoxResult.Yes Then
                        Dim j As Short
                        Dim R_CNT As Integer = DataGridView3.CurrentCell.RowIndex
                        For j = DataGrid3_Select_n - 1 To 0 Step -1
                            DataGridView3.Rows.Insert(R_CNT)
                            For i As Short = 0 To Grid1_Col_n
                                DataGridView3(i, R_CNT).Value = DataGrid3_Select_y(i, j)
                            Next i
                            R_CNT = R_CNT + 1
                        Next j
                    ElseIf rtn = MsgBoxResult.No Then
                        Exit Sub
                    End If

                End If
            Case 3
                'データ件数
                If DataGrid4_Select_n <= 0 Then
                    Dim mes As String = "<コピー元の行>が指定されていません。"
                    Dim rtn As MsgBoxResult = MessageBox.Show(mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    Dim mes As String = "<コピー行>を貼付(挿入)します。よろしいですか？"
                    Dim rtn As MsgBoxResult = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    If rtn = MsgBoxResult.Yes Then
                        Dim j As Short
                        Dim R_CNT As Integer = DataGridView4.CurrentCell.RowIndex
                        ' Same reversed insertion as the first tab, using DataGridView4's buffer.
                        For j = DataGrid4_Select_n - 1 To 0 Step -1
                            DataGridView4.Rows.Insert(R_CNT)
                            For i As Short = 0 To Grid4_Col_n
                                DataGridView4(i, R_CNT).Value = DataGrid4_Select_y(i, j)
                            Next i
                            R_CNT = R_CNT + 1
                        Next j
                    ElseIf rtn = MsgBoxResult.No Then
                        Exit Sub
                    End If

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then, for the selected tab, copies each selected row into that tab's
    ''' buffer and removes the row, so a later paste reinserts the deleted rows like a cut; No and
    ''' Cancel remove nothing.
    ''' </summary>
    Private Sub 行削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除ToolStripMenuItem.Click
        Dim mes As String = "<選択行>を削除します。よろしいですか？"
        ' The prompt comes before any selection check. If nothing is selected, Yes removes no rows
        ' and sets the buffer count to 0, which also empties that tab's paste source.
        Dim rtn As MsgBoxResult = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        Select Case TabControl1.SelectedIndex
            Case 0
                Dim J_Dmy As Short = 0
                If rtn = MsgBoxResult.Yes Then
                    DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)
                    ' Under On Error Resume Next, a Remove that fails leaves J_Dmy unchanged;
                    ' DataGridView refuses, for example, to remove the uncommitted new row. That
                    ' row's values are then overwritten in the buffer by the next row and it is
                    ' not counted.
                    On Error Resume Next
                    For Each DG1 As DataGridViewRow In DataGridView1.SelectedRows
                        For i As Short = 0 To Grid1_Col_n
                            DataGrid1_Select_y(i, J_Dmy) = DataGridView1(i, DG1.Index).Value
                        Next i
                        Err.Clear()
                        DataGridView1.Rows.Remove(DataGridView1.Rows(DG1.Index))
                        If Err.Number = 0 Then J_Dmy = J_Dmy + 1
                    Next
                    ' The buffer count becomes the number of rows actually removed; for example,
                    ' three selected rows with one failed removal give DataGrid1_Select_n = 2.
                    DataGrid1_Select_n = J_Dmy
                    If Err.Number Then
                        Exit Sub
                    End If
                ElseIf rtn = MsgBoxResult.No Then
                    Exit Sub
                End If
            Case 1
                Dim J_Dmy As Short = 0
                If rtn = MsgBoxResult.Yes Then
                    DataGrid2_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    ReDim DataGrid2_Select_y(Grid2_Col_n, DataGrid2_Select_n)
                    On Error Resume Next
                    For Each DG2 As DataGridViewRow In DataGridView2.SelectedRows
                        For i As Short = 0 To Grid2_Col_n
                            DataGrid2_Select_y(i, J_Dmy) = DataGridView2(i, DG2.Index).Value
                        Next i
                        Err.Clear()
                        DataGridView2.Rows.Remove(DataGridView2.Rows(DG2.Index))
                        If Err.Number = 0 Then J_Dmy = J_Dmy + 1
                    Next
                    DataGrid2_Select_n = J_Dmy
                    If Err.Number Then
                        Exit Sub
                    End If
                ElseIf rtn = MsgBoxResult.No Then
                    Exit Sub
                End If
            Case 2
                Dim J_Dmy As Short = 0
                If rtn = MsgBoxResult.Yes Then
                    DataGrid3_Select_n = DataGridView3.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    ReDim DataGrid3_Select_y(Grid3_Col_n, DataGrid3_Select_n)
                    On Error Resume Next
                    For Each DG3 As DataGridViewRow In DataGridView3.SelectedRows
                        For i As Short = 0 To Grid3_Col_n
                            DataGrid3_Select_y(i, J_Dmy) = DataGridView3(i, DG3.Index).Value
                        Next i
                        Err.Clear()
                        DataGridView3.Rows.Remove(DataGridView3.Rows(DG3.Index))
                        If Err.Number = 0 Then J_Dmy = J_Dmy + 1
                    Next
                    DataGrid3_Select_n = J_Dmy
                    If Err.Number Then
                        Exit Sub
                    End If
                ElseIf rtn = MsgBoxResult.No Then
                    Exit Sub
                End If
            Case 3
                Dim J_Dmy As Short = 0
                If rtn = MsgBoxResult.Yes Then
                    DataGrid4_Select_n = DataGridView4.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    ReDim DataGrid4_Select_y(Grid4_Col_n, DataGrid4_Select_n)
                    On Error Resume Next
                    For Each DG4 As DataGridViewRow In DataGridView4.SelectedRows
                        For i As Short = 0 To Grid4_Col_n
                            DataGrid4_Select_y(i, J_Dmy) = DataGridView4(i, DG4.Index).Value
                        Next i
                        Err.Clear()
                        DataGridView4.Rows.Remove(DataGridView4.Rows(DG4.Index))
                        If Err.Number = 0 Then J_Dmy = J_Dmy + 1
                    Next
                    DataGrid4_Select_n = J_Dmy
                    If Err.Number Then
                        Exit Sub
                    End If
                ElseIf rtn = MsgBoxResult.No Then
                    Exit Sub
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Saves all four grids to their working files, then copies only the selected tab's working
    ''' file over its master. It stops with a notice when the selected grid has one row or fewer,
    ''' and No or Cancel leave both files unchanged.
    ''' </summary>
    Private Sub Button_Master_Put_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Master_Put.Click
        Dim mes As String
        Dim rtn As MsgBoxResult
        Dim Mas_path As String = ""
        Dim Data_path As String = ""
        Dim Data_rows As Integer = 0
        Dim Data_tIn As String = ""
        Select Case TabControl1.SelectedIndex
            Case 0
                Mas_path = Master_Dir + "\" + "mas_Sort_matome.dat"
                Data_tIn = "Sort まとめ"
                Data_path = Data_path1
                Data_rows = DataGridView1.RowCount
            Case 1
                Mas_path = Master_Dir + "\" + "mas_Sort_koumoku.dat"
                Data_tIn = "Sort 項目"
                Data_path = Data_path2
                Data_rows = DataGridView2.RowCount
            Case 2
                Mas_path = Master_Dir + "\" + "mas_Sort_tekiyou.dat"
                Data_tIn = "Sort 摘要"
                Data_path = Data_path3
                Data_rows = DataGridView3.RowCount
            Case 3
                Mas_path = Master_Dir + "\" + "mas_Sort_keisan.dat"
                Data_tIn = "Sort 計算式"
                Data_path = Data_path4
                Data_rows = DataGridView4.RowCount
        End Select
        ' RowCount counts every row in the grid, blank ones included, so this check is on rows
        ' shown, not on rows Put_Master_Data would write.
        If Data_rows <= 1 Then
            mes = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            rtn = MessageBox.Show(mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        mes = "既存の<" + Data_tIn + "ﾏｽﾀｰ>を上書きします。よろしいですか？"
        rtn = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If rtn = MsgBoxResult.Yes Then
            ' Writing first makes the working file match the grid before FileCopy replaces the
            ' master with it.
            Call Put_Master_Data()
            'マスターにコピー
            FileCopy(Data_path, Mas_path)
        ElseIf rtn = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' After confirmation, replaces the selected tab's working file with its master and reloads.
    ''' Get_Master_Data re-reads all four working files, so unsaved edits on the other tabs are also
    ''' replaced by what their working files hold.
    ''' </summary>
    Private Sub Button_Master_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Master_Get.Click
        Dim mes As String
        Dim rtn As MsgBoxResult
        Dim Mas_path As String = ""
        Dim Data_path As String = ""
        Dim Data_tIn As String = ""

        Select Case TabControl1.SelectedIndex
            Case 0
                Mas_path = Master_Dir + "\" + "mas_Sort_matome.dat"
                Data_tIn = "Sort まとめ"
                Data_path = Data_path1
            Case 1
                Mas_path = Master_Dir + "\" + "mas_Sort_koumoku.dat"
                Data_tIn = "Sort 項目"
                Data_path = Data_path2
            Case 2
                Mas_path = Master_Dir + "\" + "mas_Sort_tekiyou.dat"
                Data_tIn = "Sort 摘要"
                Data_path = Data_path3
            Case 3
                Mas_path = Master_Dir + "\" + "mas_Sort_keisan.dat"
                Data_tIn = "Sort 計算式"
                Data_path = Data_path4
        End Select

        ' Mas_path stays empty when SelectedIndex is outside 0 to 3, such as -1 with no tab
        ' selected, and the handler then ends without a message.
        If Len(Trim(Mas_path)) <= 0 Then
            Exit Sub
        End If
        ' When Dir finds no master file, the notice names the list by Data_tIn and nothing is
        ' copied or reloaded.
        If Len(Dir(Mas_path, FileAttribute.Normal)) <= 0 Then
            mes = "<" + Data_tIn + "分ﾏｽﾀｰ>が見当たりません。処理中止します。"
            rtn = MessageBox.Show(mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        mes = "<" + Data_tIn + "ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
        rtn = MessageBox.Show(mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If rtn = MsgBoxResult.Yes Then
            'データ格納場所にコピー
            FileCopy(Mas_path, Data_path)
            Call Get_Master_Data()
        ElseIf rtn = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

End Class
