' Drives a pick list, List_mas, for the item grids DataGridView101 to DataGridView105 (one per tab
' of TabControl1) and for DataGridView1 and DataGridView2. Set_List_master fills the list from
' master arrays, fixed strings or files, choosing by master_Position, Row_Position and the current
' column. List_mas_Click then writes the picked text back into the grid cell the list was filled
' for and calls Calc_Keisan. Get_Fukugou_List_mas supplies the entries for "*複合" rows and raises
' Fukugou_List_master_Flg, which tells the click handler to spread one pick across several
' columns. Set_KoumokuToList_mas appends the current item row to the master file at
' mas_Koumoku_path unless an identical line is already there, and DataGrid101_Cell_Y to
' DataGrid105_Cell_Y serve throughout as the row being edited.
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the tracked row of the current tab's grid into the master file as one line, if that
    ''' line is not already stored. Nothing is saved when Add_Koumoku_Function contains "しない" or
    ''' when Row_Position is not "項目行".
    ''' </summary>
    Private Sub Set_KoumokuToList_mas()
        Dim k_name, k_s, k_T, k_size, k_Tani1, k_Tani2 As String

        If InStr(1, Add_Koumoku_Function, "しない") <> 0 Then Exit Sub
        If Row_Position <> "項目行" Then Exit Sub


        k_name = ""
        k_s = "" : k_T = "" : k_size = "" : k_Tani1 = "" : k_Tani2 = ""

        ' Columns 1 to 6 of the tracked row are read the same way for each of the five tabs. A tab
        ' index outside 0 to 4 leaves every field empty, so the length check below then skips the
        ' save.
        Select Case TabControl1.SelectedIndex
            Case 0
                k_name = DataGridView101.Item(1, DataGrid101_Cell_Y).Value
                k_s = DataGridView101.Item(2, DataGrid101_Cell_Y).Value
                k_T = DataGridView101.Item(3, DataGrid101_Cell_Y).Value
                k_size = DataGridView101.Item(4, DataGrid101_Cell_Y).Value
                k_Tani1 = DataGridView101.Item(5, DataGrid101_Cell_Y).Value
                k_Tani2 = DataGridView101.Item(6, DataGrid101_Cell_Y).Value
            Case 1
                k_name = DataGridView102.Item(1, DataGrid102_Cell_Y).Value
                k_s = DataGridView102.Item(2, DataGrid102_Cell_Y).Value
                k_T = DataGridView102.Item(3, DataGrid102_Cell_Y).Value
                k_size = DataGridView102.Item(4, DataGrid102_Cell_Y).Value
                k_Tani1 = DataGridView102.Item(5, DataGrid102_Cell_Y).Value
                k_Tani2 = DataGridView102.Item(6, DataGrid102_Cell_Y).Value
            Case 2
                k_name = DataGridView103.Item(1, DataGrid103_Cell_Y).Value
                k_s = DataGridView103.Item(2, DataGrid103_Cell_Y).Value
                k_T = DataGridView103.Item(3, DataGrid103_Cell_Y).Value
                k_size = DataGridView103.Item(4, DataGrid103_Cell_Y).Value
                k_Tani1 = DataGridView103.Item(5, DataGrid103_Cell_Y).Value
                k_Tani2 = DataGridView103.Item(6, DataGrid103_Cell_Y).Value
            Case 3
                k_name = DataGridView104.Item(1, DataGrid104_Cell_Y).Value
                k_s = DataGridView104.Item(2, DataGrid104_Cell_Y).Value
                k_T = DataGridView104.Item(3, DataGrid104_Cell_Y).Value
                k_size = DataGridView104.Item(4, DataGrid104_Cell_Y).Value
                k_Tani1 = DataGridView104.Item(5, DataGrid104_Cell_Y).Value
                k_Tani2 = DataGridView104.Item(6, DataGrid104_Cell_Y).Value
            Case 4
                k_name = DataGridView105.Item(1, DataGrid105_Cell_Y).Value
                k_s = DataGridView105.Item(2, DataGrid105_Cell_Y).Value
                k_T = DataGridView105.Item(3, DataGrid105_Cell_Y).Value
                k_size = DataGridView105.Item(4, DataGrid105_Cell_Y).Value
                k_Tani1 = DataGridView105.Item(5, DataGrid105_Cell_Y).Value
                k_Tani2 = DataGridView105.Item(6, DataGrid105_Cell_Y).Value
        End Select

        ' A row is saved only with a non-blank name, column 2 and size, while column 3 and both
        ' Tani fields may be blank. Empty cells count as length zero after Trim.
        If Len(Trim(k_name)) > 0 And Len(Trim(k_s)) > 0 And Len(Trim(k_size)) > 0 Then
            Dim mas_Line As String
            Dim mas_Koumoku_path_temp As String
            Dim Loop_Flg As Boolean

            ' The line starts with the tab index so the same item under different tabs stays
            ' distinct. For example, tab 2 with cells "A", "B", "", "C", "m", "" gives 2, A, B,
            ' (empty), C, m, (empty) joined by Ele_k.
            mas_Line = CStr(TabControl1.SelectedIndex) + Ele_k + k_name + Ele_k + k_s + Ele_k + k_T + Ele_k + k_size + Ele_k + k_Tani1 + Ele_k + k_Tani2
            mas_Koumoku_path_temp = Data_Dir + "\Temp\mas_Temp.tmp"

            ' The master file is rebuilt through a temp file: every existing line is copied across
            ' unchanged and the new line goes at the end, so the stored order is kept.
            FileOpen(101, mas_Koumoku_path_temp, OpenMode.Output)
            Loop_Flg = False
            If Len(Dir(mas_Koumoku_path, FileAttribute.Normal)) > 0 Then
                If FileLen(mas_Koumoku_path) > 0 Then
                    Dim Line_Data As String
                    ' Handle 1 reads the master file while handle 101 stays open writing the temp
                    ' file.
                    FileOpen(1, mas_Koumoku_path, OpenMode.Input)
                    Do Until EOF(1)
                        Line_Data = LineInput(1)
                        PrintLine(101, Line_Data)

                        ' The duplicate test trims only the stored line, not the new one. Copying
                        ' goes on to the end even after a match, so no stored line is dropped.
                        If mas_Line = Trim(Line_Data) Then Loop_Flg = True
                    Loop
                    FileClose(1)
                End If
            End If
            ' A missing or empty master file leaves the flag False, so the temp file then holds
            ' just the new line.
            If Loop_Flg = False Then PrintLine(101, mas_Line)

            FileClose(101)
            ' The temp file replaces the master only when it has content. Here it always holds
            ' either the copied lines or the new one.
            If Len(Dir(mas_Koumoku_path_temp, FileAttribute.Normal)) > 0 Then
                If FileLen(mas_Koumoku_path_temp) > 0 Then
                    FileCopy(mas_Koumoku_path_temp, mas_Koumoku_path)
                    Kill(mas_Koumoku_path_temp)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refills List_mas with the choices for the cell being edited. master_Position picks the
    ''' source first; otherwise the current tab, the current column and Row_Position decide.
    ''' List_mas_Click later reads the same state to know where a pick goes.
    ''' </summary>
    Private Sub Set_List_master()
        Dim x, listT As Short
        Dim k_col As Integer
        Dim k_Moto_name, k_name As String

        x = 0
        ' Work-type choices are every non-blank name in mas_Koj_kbn_nam from index 0 through
        ' mas_Koj_kbn_n inclusive.
        If master_Position = "項目工事区分" Then
            List_mas.Items.Clear()
            For x = 0 To mas_Koj_kbn_n
                If Len(Trim(mas_Koj_kbn_nam(x))) > 0 Then
                    List_mas.Items.Add(mas_Koj_kbn_nam(x))
                End If
            Next
        ElseIf InStr(1, master_Position, "計算式桁数") <> 0 Then

            ' Digit-setting choices are three fixed strings. A master_Position without "B" is
            ' replaced by "2-3", which List_mas_Click routes to column 3 of DataGridView2. One
            ' that contains "B" stays as it is, so the click can find B1 to B5 in it.
            List_mas.Items.Clear()

            List_mas.Items.Add("3")
            List_mas.Items.Add("切上0")
            List_mas.Items.Add("切捨0")
            If InStr(1, master_Position, "B") <> 0 Then

            Else
                master_Position = "2-3"
            End If
        Else

            ' The flag is cleared before each refill, so only Get_Fukugou_List_mas, when it adds
            ' entries, can turn on the multi-column pick. k_col starts at 99, so a tab outside 0
            ' to 4 matches no column case and the list is left empty.
            Fukugou_List_master_Flg = False
            k_col = 99
            k_Moto_name = ""
            k_name = ""
            Select Case TabControl1.SelectedIndex
                Case 0
                    ' With no current cell the list is left untouched. k_name comes from column 1
                    ' of the tracked row, while k_Moto_name comes from column 0 of the row holding
                    ' the current cell.
                    If DataGridView101.CurrentCellAddress.X < 0 Or DataGridView101.CurrentCellAddress.Y < 0 Then Exit Sub
                    k_col = DataGridView101.CurrentCellAddress.X
                    k_name = DataGridView101.Item(1, DataGrid101_Cell_Y).Value
                    k_Moto_name = DataGridView101.Item(0, DataGridView101.CurrentCellAddress.Y).Value
                Case 1
                    If DataGridView102.CurrentCellAddress.X < 0 Or DataGridView102.CurrentCellAddress.Y < 0 Then Exit Sub
                    k_col = DataGridView102.CurrentCellAddress.X
                    k_name = DataGridView102.Item(1, DataGrid102_Cell_Y).Value
                    k_Moto_name = DataGridView102.Item(0, DataGridView102.CurrentCellAddress.Y).Value
                Case 2
                    If DataGridView103.CurrentCellAddress.X < 0 Or DataGridView103.CurrentCellAddress.Y < 0 Then Exit Sub
                    k_col = DataGridView103.CurrentCellAddress.X
                    k_name = DataGridView103.Item(1, DataGrid103_Cell_Y).Value
                    k_Moto_name = DataGridView103.Item(0, DataGridView103.CurrentCellAddress.Y).Value
                Case 3
                    If DataGridView104.CurrentCellAddress.X < 0 Or DataGridView104.CurrentCellAddress.Y < 0 Then Exit Sub
                    k_col = DataGridView104.CurrentCellAddress.X
                    k_name = DataGridView104.Item(1, DataGrid104_Cell_Y).Value
                    k_Moto_name = DataGridView104.Item(0, DataGridView104.CurrentCellAddress.Y).Value
                Case 4
                    If DataGridView105.CurrentCellAddress.X < 0 Or DataGridView105.CurrentCellAddress.Y < 0 Then Exit Sub
                    k_col = DataGridView105.CurrentCellAddress.X
                    k_name = DataGridView105.Item(1, DataGrid105_Cell_Y).Value
                    k_Moto_name = DataGridView105.Item(0, DataGridView105.CurrentCellAddress.Y).Value
            End Select

            ' Sorted is turned off so entries keep the order in which they are added.
            List_mas.Sorted = False
            List_mas.Items.Clear()
            ' Column 0 lists the non-blank names in mas_Bui_nam for this tab, indices 0 through
            ' mas_Bui_nam_count.
            If k_col = 0 Then
                For x = 0 To mas_Bui_nam_count
                    If Len(Trim(mas_Bui_nam(TabControl1.SelectedIndex, x))) > 0 Then
                        List_mas.Items.Add(mas_Bui_nam(TabControl1.SelectedIndex, x))
                    End If
                Next
            Else
                ' On a "項目行" row, column 1 shows the "*複合" entries when column 0 holds "*複合" and
                ' the mas_Koj_syu_nam names otherwise. Column 2 hands the tab index and the column
                ' 1 name to Get_mas_Koumoku. Columns 3 and 5 get an empty list, and columns 4 and
                ' 6 share the first column of mas_Tan_nam.
                If Row_Position = "項目行" Then
                    Select Case k_col
                        Case 1
                            If Trim(k_Moto_name) = "*複合" Then
                                Get_Fukugou_List_mas(TabControl1.SelectedIndex)
                            Else
                                For x = 0 To mas_Koj_syu_n
                                    If Len(Trim(mas_Koj_syu_nam(x))) > 0 Then
                                        List_mas.Items.Add(mas_Koj_syu_nam(x))
                                    End If
                                Next
                            End If
                        Case 2

                            Get_mas_Koumoku(TabControl1.SelectedIndex, k_name)
                        Case 3

                        Case 4, 6
                            For x = 0 To mas_Tan_n
                                If Len(Trim(mas_Tan_nam(x, 0))) > 0 Then
                                    List_mas.Items.Add(mas_Tan_nam(x, 0))
                                End If
                            Next
                    End Select
                ElseIf Row_Position = "計算行" Then
                    Select Case k_col
                        Case 1
                        Case 2
                        Case 3
                            List_mas.Items.Add("計")
                            List_mas.Items.Add("計$")
                            For listT = 0 To dai_Hen_n - 1
                                If Len(Trim(dai_Hen_nam(listT))) > 0 Then List_mas.Items.Add(dai_Hen_nam(listT) & "＝" & dai_Hen_kek(listT))
                            Next
                    End Select
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the picked entry into the grid cell the list was filled for. The target is chosen
    ''' from the same master_Position, Fukugou_List_master_Flg and tab state that Set_List_master
    ''' used, and Calc_Keisan runs after the write.
    ''' </summary>
    Private Sub List_mas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_mas.Click
        Dim k_k As String
        Dim k_name_k, k_s_k, k_T_k, k_size_k, k_Tani1_k, k_Tani2_k As String

        k_name_k = ""
        k_s_k = "" : k_T_k = "" : k_size_k = "" : k_Tani1_k = "" : k_Tani2_k = ""

        If Me.List_mas.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' The picked text is trimmed before any write, so spaces around list entries never reach
        ' the grid.
        k_k = Trim(List_mas.Items(List_mas.SelectedIndex))

        ' "項目工事区分" writes to column 4 of DataGridView1 and "2-3" writes to column 3 of
        ' DataGridView2, each at its tracked row.
        If master_Position = "項目工事区分" Then
            DataGridView1.Item(4, DataGrid1_Cell_Y).Value = k_k
            Calc_Keisan()

        ElseIf master_Position = "2-3" Then

            DataGridView2.Item(3, DataGrid2_Cell_Y).Value = k_k
            Calc_Keisan()

        Else
            ' A digit setting goes to column 6 of the grid whose number follows "B"; for example,
            ' a master_Position containing "B3" writes to DataGridView103. One naming none of B1
            ' to B5 falls through to the item handling below.
            If InStr(1, master_Position, "計算式桁数") <> 0 Then

                If InStr(1, master_Position, "B1") <> 0 Then
                    DataGridView101.Item(6, DataGrid101_Cell_Y).Value = k_k
                    Calc_Keisan()
                    Exit Sub
                ElseIf InStr(1, master_Position, "B2") <> 0 Then
                    DataGridView102.Item(6, DataGrid102_Cell_Y).Value = k_k
                    Calc_Keisan()
                    Exit Sub
                ElseIf InStr(1, master_Position, "B3") <> 0 Then
                    DataGridView103.Item(6, DataGrid103_Cell_Y).Value = k_k
                    Calc_Keisan()
                    Exit Sub
                ElseIf InStr(1, master_Position, "B4") <> 0 Then
                    DataGridView104.Item(6, DataGrid104_Cell_Y).Value = k_k
                    Calc_Keisan()
                    Exit Sub
                ElseIf InStr(1, master_Position, "B5") <> 0 Then
                    DataGridView105.Item(6, DataGrid105_Cell_Y).Value = k_k
                    Calc_Keisan()
                    Exit Sub
                End If
            End If

            ' A "*複合" entry is split back into fields, and field i - 1 goes to column i for
            ' columns 1 through Fukugou_Col_n. Get_Fukugou_List_mas built the entry from stored
            ' fields 1 onward, so with Fukugou_Col_n at 6 the six parts land in columns 1 to 6. A
            ' blank pick writes nothing but still recalculates.
            If Fukugou_List_master_Flg = True Then
                If Len(Trim(k_k)) > 0 Then
                    Dim Koumoku_Ele_n, i As Short
                    Dim Koumoku_Details() As Object

                    Koumoku_Ele_n = 10
                    ReDim Koumoku_Details(Koumoku_Ele_n)
                    Line_Analysis_IO(k_k, Koumoku_Details, Koumoku_Ele_n)

                    Select Case TabControl1.SelectedIndex
                        Case 0
                            For i = 1 To Fukugou_Col_n
                                DataGridView101.Item(i, DataGrid101_Cell_Y).Value = Koumoku_Details(i - 1)
                            Next i
                        Case 1
                            For i = 1 To Fukugou_Col_n
                                DataGridView102.Item(i, DataGrid102_Cell_Y).Value = Koumoku_Details(i - 1)

                            Next i
                        Case 2
                            For i = 1 To Fukugou_Col_n
                                DataGridView103.Item(i, DataGrid103_Cell_Y).Value = Koumoku_Details(i - 1)

                            Next i
                        Case 3
                            For i = 1 To Fukugou_Col_n
                                DataGridView104.Item(i, DataGrid104_Cell_Y).Value = Koumoku_Details(i - 1)

                            Next i
                        Case 4
                            For i = 1 To Fukugou_Col_n
                                DataGridView105.Item(i, DataGrid105_Cell_Y).Value = Koumoku_Details(i - 1)

                            Next i
                    End Select
                End If
            Else
                ' For a plain pick, column 2 takes a master item whose parts, as set by
                ' Set_Koumoku, are written to columns 2 to 6. Any other column takes the text as
                ' it is. Focus then moves one column right while that stays below HiroiGrid_Col_n,
                ' ready for the next pick.
                Select Case TabControl1.SelectedIndex
                    Case 0
                        ' A pick on the new-row placeholder first adds a real row. The tracked row
                        ' index is then set to the added row before anything is written.
                        If DataGridView101.CurrentRow.IsNewRow Then
                            DataGrid101_Cell_Y = DataGridView101.Rows.Add()
                        End If
                        If DataGridView101.CurrentCellAddress.X = 2 Then
                            Set_Koumoku(k_k, k_name_k, k_s_k, k_T_k, k_Tani1_k, k_Tani2_k)
                            DataGridView101.Item(2, DataGrid101_Cell_Y).Value = k_name_k
                            DataGridView101.Item(3, DataGrid101_Cell_Y).Value = k_s_k
                            DataGridView101.Item(4, DataGrid101_Cell_Y).Value = k_T_k
                            DataGridView101.Item(5, DataGrid101_Cell_Y).Value = k_Tani1_k
                            DataGridView101.Item(6, DataGrid101_Cell_Y).Value = k_Tani2_k
                        Else
                            DataGridView101.Item(DataGridView101.CurrentCellAddress.X, DataGrid101_Cell_Y).Value = k_k
                        End If
                        If DataGridView101.CurrentCellAddress.X + 1 < HiroiGrid_Col_n Then DataGridView101.CurrentCell = DataGridView101(DataGridView101.CurrentCellAddress.X + 1, DataGrid101_Cell_Y)

                    Case 1
                        ' As on the first grid, a pick on the new-row placeholder adds a row and
                        ' moves DataGrid102_Cell_Y onto it before writing.
                        If DataGridView102.CurrentRow.IsNewRow Then
                            DataGrid102_Cell_Y = DataGridView102.Rows.Add()
                        End If
                        If DataGridView102.CurrentCellAddress.X = 2 Then
                            Set_Koumoku(k_k, k_name_k, k_s_k, k_T_k, k_Tani1_k, k_Tani2_k)
                            DataGridView102.Item(2, DataGrid102_Cell_Y).Value = k_name_k
                            DataGridView102.Item(3, DataGrid102_Cell_Y).Value = k_s_k
                            DataGridView102.Item(4, DataGrid102_Cell_Y).Value = k_T_k
                            DataGridView102.Item(5, DataGrid102_Cell_Y).Value = k_Tani1_k
                            DataGridView102.Item(6, DataGrid102_Cell_Y).Value = k_Tani2_k
                        Else
                            DataGridView102.Item(DataGridView102.CurrentCellAddress.X, DataGrid102_Cell_Y).Value = k_k
                        End If
                        If DataGridView102.CurrentCellAddress.X + 1 < HiroiGrid_Col_n Then DataGridView102.CurrentCell = DataGridView102(DataGridView102.CurrentCellAddress.X + 1, DataGrid102_Cell_Y)

                    Case 2
                        ' The same new-row step keeps DataGrid103_Cell_Y on the row that receives
                        ' the values.
                        If DataGridView103.CurrentRow.IsNewRow Then
                            DataGrid103_Cell_Y = DataGridView103.Rows.Add()
                        End If
                        If DataGridView103.CurrentCellAddress.X = 2 Then
                            Set_Koumoku(k_k, k_name_k, k_s_k, k_T_k, k_Tani1_k, k_Tani2_k)
                            DataGridView103.Item(2, DataGrid103_Cell_Y).Value = k_name_k
                            DataGridView103.Item(3, DataGrid103_Cell_Y).Value = k_s_k
                            DataGridView103.Item(4, DataGrid103_Cell_Y).Value = k_T_k
                            DataGridView103.Item(5, DataGrid103_Cell_Y).Value = k_Tani1_k
                            DataGridView103.Item(6, DataGrid103_Cell_Y).Value = k_Tani2_k
                        Else
                            DataGridView103.Item(DataGridView103.CurrentCellAddress.X, DataGrid103_Cell_Y).Value = k_k
                        End If
                        If DataGridView103.CurrentCellAddress.X + 1 < HiroiGrid_Col_n Then DataGridView103.CurrentCell = DataGridView103(DataGridView103.CurrentCellAddress.X + 1, DataGrid103_Cell_Y)

                    Case 3
                        ' The same new-row step keeps DataGrid104_Cell_Y on the row that receives
                        ' the values.
                        If DataGridView104.CurrentRow.IsNewRow Then
                            DataGrid104_Cell_Y = DataGridView104.Rows.Add()
                        End If
                        If DataGridView104.CurrentCellAddress.X = 2 Then
                            Set_Koumoku(k_k, k_name_k, k_s_k, k_T_k, k_Tani1_k, k_Tani2_k)
                            DataGridView104.Item(2, DataGrid104_Cell_Y).Value = k_name_k
                            DataGridView104.Item(3, DataGrid104_Cell_Y).Value = k_s_k
                            DataGridView104.Item(4, DataGrid104_Cell_Y).Value = k_T_k
                            DataGridView104.Item(5, DataGrid104_Cell_Y).Value = k_Tani1_k
                            DataGridView104.Item(6, DataGrid104_Cell_Y).Value = k_Tani2_k
                        Else
                            DataGridView104.Item(DataGridView104.CurrentCellAddress.X, DataGrid104_Cell_Y).Value = k_k
                        End If
                        If DataGridView104.CurrentCellAddress.X + 1 < HiroiGrid_Col_n Then DataGridView104.CurrentCell = DataGridView104(DataGridView104.CurrentCellAddress.X + 1, DataGrid104_Cell_Y)

                    Case 4
                        ' The same new-row step keeps DataGrid105_Cell_Y on the row that receives
                        ' the values.
                        If DataGridView105.CurrentRow.IsNewRow Then
                            DataGrid105_Cell_Y = DataGridView105.Rows.Add()
                        End If
                        If DataGridView105.CurrentCellAddress.X = 2 Then
                            Set_Koumoku(k_k, k_name_k, k_s_k, k_T_k, k_Tani1_k, k_Tani2_k)
                            DataGridView105.Item(2, DataGrid105_Cell_Y).Value = k_name_k
                            DataGridView105.Item(3, DataGrid105_Cell_Y).Value = k_s_k
                            DataGridView105.Item(4, DataGrid105_Cell_Y).Value = k_T_k
                            DataGridView105.Item(5, DataGrid105_Cell_Y).Value = k_Tani1_k
                            DataGridView105.Item(6, DataGrid105_Cell_Y).Value = k_Tani2_k
                        Else
                            DataGridView105.Item(DataGridView105.CurrentCellAddress.X, DataGrid105_Cell_Y).Value = k_k
                        End If
                        If DataGridView105.CurrentCellAddress.X + 1 < HiroiGrid_Col_n Then DataGridView105.CurrentCell = DataGridView105(DataGridView105.CurrentCellAddress.X + 1, DataGrid105_Cell_Y)

                End Select
            End If
            ' One recalculation covers both the multi-column write and the single-cell write.
            Calc_Keisan()

        End If

    End Sub

    ''' <summary>
    ''' Adds to List_mas each "*複合" row from the item files that the list file at Fukugou_List_path
    ''' enables for tab in_pos, and sets Fukugou_List_master_Flg when at least one entry is added. A
    ''' missing or empty list file adds nothing and leaves the flag as the caller set it.
    ''' </summary>
    Private Sub Get_Fukugou_List_mas(ByVal in_pos As Integer)
        Dim i, File_Ele_n As Short
        Dim File_Details() As Object
        Dim Line_Data, k_pos As String
        Dim Koumoku_Path As String
        Dim k_Koumoku_date As String

        If Len(Dir(Fukugou_List_path, FileAttribute.Normal)) > 0 Then
            If FileLen(Fukugou_List_path) > 0 Then

                FileOpen(1, Fukugou_List_path, OpenMode.Input)

                'ファイルの項目数
                File_Ele_n = 5
                ' Six slots, 0 to 5, hold the fields of one list-file line.
                ReDim File_Details(File_Ele_n)

                Line_Data = ""
                i = 0

                ' Tab numbers in the list file start at 1. in_pos + 1 is added as a number before
                ' conversion, so tab index 2 gives "_3".
                k_pos = "_" & Trim(in_pos + 1.ToString)

                Do Until EOF(1)
                    Line_Data = LineInput(1)
                    ' The field array is re-created for every line, so values from a longer
                    ' earlier line never carry over.
                    ReDim File_Details(File_Ele_n)
                    Line_Analysis_IO(Line_Data, File_Details, File_Ele_n)

                    If Len(Trim(File_Details(0))) > 0 Then
                        ' A line is used when field 0 contains the tab marker and field 1 contains
                        ' "○". Field 0 then also names the item file, which is looked up under
                        ' Common_Dir, and a line naming a file that does not exist is skipped.
                        If InStr(1, File_Details(0), k_pos) <> 0 Then
                            If InStr(1, File_Details(1), "○") <> 0 Then
                                Koumoku_Path = Common_Dir & "\" & Trim(File_Details(0))
                                If Len(Dir(Koumoku_Path, FileAttribute.Normal)) > 0 Then
                                    ' Handle 2 is used for the item file because handle 1 stays
                                    ' open on the list file until the outer loop ends.
                                    FileOpen(2, Koumoku_Path, OpenMode.Input)
                                    Do Until EOF(2)
                                        k_Koumoku_date = LineInput(2)
                                        Dim Koumoku_Details() As Object
                                        Dim Koumoku_Ele_n As Short
                                        Dim k_List As String

                                        Koumoku_Ele_n = 10
                                        ReDim Koumoku_Details(Koumoku_Ele_n)
                                        Line_Analysis_IO(k_Koumoku_date, Koumoku_Details, Koumoku_Ele_n)

                                        ' Only item lines whose field 0 contains "*複合" become
                                        ' entries: fields 1 through Fukugou_Col_n joined with
                                        ' Ele_k, the layout List_mas_Click splits apart again. For
                                        ' example, fields "A", "B", "C" with Fukugou_Col_n at 3
                                        ' give A, B, C joined by Ele_k.
                                        If InStr(1, Koumoku_Details(0), "*複合") <> 0 Then
                                            k_List = Koumoku_Details(1)
                                            For i = 2 To Fukugou_Col_n
                                                k_List = k_List & Ele_k & Koumoku_Details(i)
                                            Next
                                            List_mas.Items.Add(k_List)

                                            Fukugou_List_master_Flg = True
                                        End If
                                    Loop
                                    FileClose(2)
                                End If


                            End If
                        End If
                    End If
                Loop
                ' Both handles are closed before returning, so handle 1 is free again for
                ' Set_KoumokuToList_mas.
                FileClose(1)
            End If
        End If


    End Sub

End Class
