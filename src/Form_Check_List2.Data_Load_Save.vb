' Loads and saves the contents of seven check-list grids from and to a delimited text file at
' Check_File_path, and looks up two category values from the work-category combo box. Get_Data
' clears the form, reads each line, splits it with Line_Analysis_IO and routes it to a grid by the
' label in its first field. It then runs Calc_Keisan and calls Put_Data, which rewrites the same
' file from the grids. Each saved line is a label followed by the row's cells, each cell preceded
' by Ele_k, so a saved file can be read back into the same grids.
Partial Public Class Form_Check_List2
    Inherits Form

    '-------------------------------------------------------------------------------
    '	作 成 日　2012/07
    '-------------------------------------------------------------------------------
    Private Sub Get_Flo_menseki()
        Dim str_ken As Double
        Dim str_nob As Double
        Dim i As Integer
        ' Compares the trimmed combo text with Calc_Koj_Kbn_nam entries 0 through Calc_Koj_Kbn_n
        ' and stops at the first match. If nothing matches, Buk_kenci_kbn and Buk_nobe_kbn keep
        ' the values they already had.
        For i = 0 To Calc_Koj_Kbn_n
            If Trim(ComboBox_koujikubun.Text) = Trim(Calc_Koj_Kbn_nam(i)) Then
                ' The matching index is used in the parallel master arrays, and Val turns
                ' non-numeric text into 0 rather than raising an error.
                Buk_kenci_kbn = Val(mas_Koj_kbn_ken(i))
                Buk_nobe_kbn = Val(mas_Koj_kbn_nob(i))
                Exit Sub
            End If
        Next i
    End Sub

    '-------------------------------------------------------------------------------
    '	処理概要　データ入力
    '	作 成 日　2012/07
    '-------------------------------------------------------------------------------
    Private Sub Get_Data()
        ' With no path, the method returns before the clear below, so the grids keep their current
        ' contents.
        If Len(Check_File_path) = 0 Then
            Exit Sub
        End If

        ' The clear runs before the file check, so a missing or zero-length file leaves the grids
        ' empty rather than showing stale rows.
        Clr_Data("ALL")

        Dim b_file As Boolean
        b_file = False
        If Len(Dir(Check_File_path)) > 0 Then
            If FileLen(Check_File_path) > 0 Then
                b_file = True
            End If
        End If
        If b_file = False Then
            Exit Sub
        End If

        FileOpen(1, Check_File_path, OpenMode.Input)

        Dim i, j As Integer
        Dim Maxsu As Short = 50
        Dim Sagyo() As Object
        ReDim Sagyo(Maxsu)
        Dim Count As Integer
        Dim b_data As Boolean
        Dim ray_count, puts_count, kabe_count, tate_count, yuka_count, kabei_count, tenn_count As Integer
        Count = 0
        ray_count = 0
        puts_count = 0
        j = 0
        kabe_count = 0
        tate_count = 0
        yuka_count = 0
        kabei_count = 0
        tenn_count = 0
        Seek(1, 1)
        Do Until EOF(1)
            Dim buf As String
            buf = LineInput(1)
            ' The array is redimensioned for every line so that fields from a longer earlier line
            ' cannot carry over. With Maxsu = 50, indexes 0 to 50 exist, so Grid_Col_n must be 49
            ' or less for Sagyo(i + 1) to stay in range.
            ReDim Sagyo(Maxsu)
            Call Line_Analysis_IO(buf, Sagyo, Maxsu)
            ' Field 0 is the section label, and lines with a blank label are skipped.
            If Len(Trim(Sagyo(0))) > 0 Then
                Dim nof_col As Integer
                nof_col = Grid_Col_n

                b_data = False
                ' A line is loaded only if at least one of cell fields 1 through Grid_Col_n + 1 is
                ' non-blank.
                For i = 0 To nof_col
                    If Len(Trim(Sagyo(i + 1))) > 0 Then
                        b_data = True
                        Exit For
                    End If
                Next

                If b_data Then
                    ' The literal label routes to DataGridView1, and tab_Nam(1) through tab_Nam(6)
                    ' route to DataGridView2 through DataGridView7. These are the same labels
                    ' Put_Data writes, and any other label is ignored.
                    Select Case CStr(Sagyo(0))
                        Case "直接仮設"
                            ' Each grid has its own counter, starting at 0, which serves as the
                            ' index of the row just appended. The indexes therefore line up only
                            ' when the grid was empty before loading; for example, after two such
                            ' lines ray_count is 2 and the third line fills row 2.
                            DataGridView1.Rows.Add()
                            For i = 0 To Grid_Col_n
                                DataGridView1(i, ray_count).Value = Sagyo(i + 1)
                            Next
                            ray_count += 1
                        Case tab_Nam(1)
                            DataGridView2.Rows.Add()
                            For i = 0 To Grid_Col_n
                                DataGridView2(i, puts_count).Value = Sagyo(i + 1)
                            Next
                            puts_count += 1
                        Case tab_Nam(2)
                            DataGridView3.Rows.Add()
                            For i = 0 To Grid_Col_n
                                DataGridView3(i, kabe_count).Value = Sagyo(i + 1)
                            Next
                            kabe_count += 1
                        Case tab_Nam(3)
                            DataGridView4.Rows.Add()
                            For i = 0 To Grid_Col_n
                                DataGridView4(i, tate_count).Value = Sagyo(i + 1)
                            Next
                            tate_count += 1
                        Case tab_Nam(4)
                            DataGridView5.Rows.Add()
                            For i = 0 To Grid_Col_n
                                DataGridView5(i, yuka_count).Value = Sagyo(i + 1)
                            Next
                            yuka_count += 1
                        Case tab_Nam(5)
                            DataGridView6.Rows.Add()
                            For i = 0 To Grid_Col_n
                                DataGridView6(i, kabei_count).Value = Sagyo(i + 1)
                            Next
                            kabei_count += 1
                        Case tab_Nam(6)
                            DataGridView7.Rows.Add()
                            For i = 0 To Grid_Col_n
                                DataGridView7(i, tenn_count).Value = Sagyo(i + 1)
                            Next
                            tenn_count += 1
                    End Select
                End If
            End If
        Loop
        FileClose(1)

        ' Calc_Keisan runs on the freshly loaded grids, and Put_Data then rewrites the file. Lines
        ' that were skipped or had unrecognised labels are therefore not carried into the
        ' rewritten file.
        Call Calc_Keisan()
        Call Put_Data()
    End Sub
    '-------------------------------------------------------------------------------
    '	処理概要　データ出力
    '	作 成 日　2012/07
    '-------------------------------------------------------------------------------
    Private Sub Put_Data()

        ' Without a path there is no file to write, so nothing is saved.
        If Len(Check_File_path) = 0 Then
            Exit Sub
        End If

        Dim Cnt As Integer

        ' Output mode replaces the whole file, so only the header line and the non-blank grid rows
        ' below survive.
        FileOpen(101, Check_File_path, OpenMode.Output)

        Dim i, j As Integer
        Dim str_sagyo As String
        Dim str_all As String
        Dim w01 As String
        str_sagyo = ""
        str_all = ""
        w01 = ""
        ' The header line starts with an empty field, because str_sagyo is still blank, followed
        ' by the literal label and the text of ComboBox_hantei.
        str_all = str_sagyo + Ele_k + "判定率" + Ele_k + ComboBox_hantei.Text
        PrintLine(101, str_all)

        str_sagyo = "直接仮設"
        Dim Col_ray As Integer
        Dim b_ray As Boolean
        ' Each row becomes one line: the label, then Ele_k before every cell in columns 0 to
        ' Grid_Col_n, which matches the positions Get_Data reads from Sagyo(i + 1). For example,
        ' with Grid_Col_n = 2 and cells A, blank, B, the line is the label, Ele_k, A, Ele_k,
        ' Ele_k, B.
        For j = 0 To DataGridView1.RowCount - 1
            str_all = str_sagyo
            b_ray = False
            Col_ray = Grid_Col_n

            For i = 0 To Col_ray
                ' Rows whose cells are all blank are not written, which keeps empty rows such as
                ' an untouched entry row out of the file.
                If Len(Trim(DataGridView1(i, j).Value)) > 0 Then b_ray = True
                str_all = str_all + Ele_k & DataGridView1(i, j).Value
            Next
            If b_ray Then PrintLine(101, str_all)
        Next


        ' The remaining grids follow the same pattern, each tagged with its tab_Nam entry so that
        ' Get_Data sends it back to the same grid.
        str_sagyo = tab_Nam(1)
        Dim Col_puts As Integer
        Dim b_puts As Boolean
        For j = 0 To DataGridView2.RowCount - 1
            str_all = str_sagyo
            b_puts = False
            Col_puts = Grid_Col_n

            For i = 0 To Col_puts
                If Len(Trim(DataGridView2(i, j).Value)) > 0 Then b_puts = True
                str_all = str_all + Ele_k & DataGridView2(i, j).Value
            Next
            If b_puts Then PrintLine(101, str_all)
        Next

        str_sagyo = tab_Nam(2)
        Dim Col_kabe As Integer
        Dim b_kabe As Boolean
        For j = 0 To DataGridView3.RowCount - 1
            str_all = str_sagyo
            b_kabe = False
            Col_kabe = Grid_Col_n

            For i = 0 To Col_kabe
                If Len(Trim(DataGridView3(i, j).Value)) > 0 Then b_kabe = True
                str_all = str_all + Ele_k & DataGridView3(i, j).Value
            Next
            If b_kabe Then PrintLine(101, str_all)
        Next

        str_sagyo = tab_Nam(3)
        Dim Col_tate As Integer
        Dim b_tate As Boolean
        For j = 0 To DataGridView4.RowCount - 1
            str_all = str_sagyo
            b_tate = False
            Col_tate = Grid_Col_n

            For i = 0 To Col_tate
                If Len(Trim(DataGridView4(i, j).Value)) > 0 Then b_tate = True
                str_all = str_all + Ele_k & DataGridView4(i, j).Value
            Next
            If b_tate Then PrintLine(101, str_all)
        Next

        str_sagyo = tab_Nam(4)
        Dim Col_yuka As Integer
        Dim b_yuka As Boolean
        For j = 0 To DataGridView5.RowCount - 1
            str_all = str_sagyo
            b_yuka = False
            Col_yuka = Grid_Col_n

            For i = 0 To Col_yuka
                If Len(Trim(DataGridView5(i, j).Value)) > 0 Then b_yuka = True
                str_all = str_all + Ele_k & DataGridView5(i, j).Value
            Next
            If b_yuka Then PrintLine(101, str_all)
        Next

        str_sagyo = tab_Nam(5)
        Dim Col_kabei As Integer
        Dim b_kabei As Boolean
        For j = 0 To DataGridView6.RowCount - 1
            str_all = str_sagyo
            b_kabei = False
            Col_kabei = Grid_Col_n

            For i = 0 To Col_kabei
                If Len(Trim(DataGridView6(i, j).Value)) > 0 Then b_kabei = True
                str_all = str_all + Ele_k & DataGridView6(i, j).Value
            Next
            If b_kabei Then PrintLine(101, str_all)
        Next

        str_sagyo = tab_Nam(6)
        For j = 0 To DataGridView7.RowCount - 1
            str_all = str_sagyo
            Dim b_tenn As Boolean = False
            Dim Col_tenn As Integer = Grid_Col_n

            For i = 0 To Col_tenn
                If Len(Trim(DataGridView7(i, j).Value)) > 0 Then b_tenn = True
                str_all = str_all + Ele_k & DataGridView7(i, j).Value
            Next
            If b_tenn Then PrintLine(101, str_all)
        Next

        ' The grids are written in a fixed order, but reading does not depend on that order
        ' because Get_Data routes each line by its label.
        FileClose(101)
    End Sub


End Class
