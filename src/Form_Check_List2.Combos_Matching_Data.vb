' Keeps the check-list form's tab grids and the matching grid in step with their data files.
' Picking a category sets Koj_Kbn_file and Check_File_path, and reloads the sheet. Koj_Kbn_file
' also prefixes the matching file path and the Temp sort files read here. Naming a matching set
' builds Matchi_File_path and loads that file into the matching grid, and Get_Sort looks up each
' row's quantity in its list's sort file. The summary grid shows one sort file at a time.
' Button_sougou copies a summary row into the selected matching row, and Put_Data_matchi writes
' the grid back after edits.
Option Strict Off
Option Explicit On
Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Deletes the selected rows of the current tab's grid after a Yes/No/Cancel prompt, copying
    ''' each row's cell values into Grid_Select_y before it is removed.
    ''' </summary>
    Private Sub 行削除ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除ToolStripMenuItem.Click
        Dim sitei As Integer
        Dim i As Integer
        Dim tmp_Sen As Integer
        Dim col_n As Integer

        sitei = TabPage.SelectedIndex

        ' Tabs 0 to 6 map to DataGridView1 to DataGridView7 and tab 7 to the matching grid; an
        ' index outside 0..tab_n leaves without prompting.
        If sitei < 0 Or sitei > tab_n Then
            Exit Sub
        End If
        tmp_Sen = 0
        col_n = Grid_Col_n

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Select Case sitei
                Case 0
                    Grid_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 1
                    Grid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 2
                    Grid_Select_n = DataGridView3.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 3
                    Grid_Select_n = DataGridView4.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 4
                    Grid_Select_n = DataGridView5.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 5
                    Grid_Select_n = DataGridView6.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 6
                    Grid_Select_n = DataGridView7.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 7
                    Grid_Select_n = DataGridView_matching.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    ' The matching grid has its own column count, so its rows are copied over
                    ' Grid_matching_Col_n columns instead of Grid_Col_n.
                    col_n = Grid_matching_Col_n
            End Select

            ' Sized from the selection count taken above: with three rows selected on tab 0,
            ' Grid_Select_y gets bounds (Grid_Col_n, 3) and the rows land in slots 0, 1 and 2 in
            ' the order SelectedRows yields them.
            ReDim Grid_Select_y(col_n, Grid_Select_n)
            Select Case sitei
                Case 0
                    ' On Error Resume Next stays in force for the rest of the procedure, so a
                    ' failed read or removal moves on to the next statement instead of raising.
                    On Error Resume Next
                    For Each row As DataGridViewRow In DataGridView1.SelectedRows
                        For i = 0 To col_n
                            Grid_Select_y(i, tmp_Sen) = DataGridView1.Item(i, row.Index).Value
                        Next
                        ' tmp_Sen is the slot for the next saved row; it counts rows copied, not
                        ' grid indices.
                        tmp_Sen = tmp_Sen + 1
                        DataGridView1.Rows.Remove(DataGridView1.Rows(row.Index))
                    Next
                Case 1
                    On Error Resume Next
                    For Each row As DataGridViewRow In DataGridView2.SelectedRows
                        For i = 0 To col_n
                            Grid_Select_y(i, tmp_Sen) = DataGridView2.Item(i, row.Index).Value
                        Next
                        tmp_Sen = tmp_Sen + 1
                        DataGridView2.Rows.Remove(DataGridView2.Rows(row.Index))
                    Next
                Case 2
                    On Error Resume Next
                    For Each row As DataGridViewRow In DataGridView3.SelectedRows
                        For i = 0 To col_n
                            Grid_Select_y(i, tmp_Sen) = DataGridView3.Item(i, row.Index).Value
                        Next
                        tmp_Sen = tmp_Sen + 1
                        DataGridView3.Rows.Remove(DataGridView3.Rows(row.Index))
                    Next
                Case 3
                    On Error Resume Next
                    For Each row As DataGridViewRow In DataGridView4.SelectedRows
                        For i = 0 To col_n
                            Grid_Select_y(i, tmp_Sen) = DataGridView4.Item(i, row.Index).Value
                        Next
                        tmp_Sen = tmp_Sen + 1
                        DataGridView4.Rows.Remove(DataGridView4.Rows(row.Index))
                    Next
                Case 4
                    On Error Resume Next
                    For Each row As DataGridViewRow In DataGridView5.SelectedRows
                        For i = 0 To col_n
                            Grid_Select_y(i, tmp_Sen) = DataGridView5.Item(i, row.Index).Value
                        Next
                        tmp_Sen = tmp_Sen + 1
                        DataGridView5.Rows.Remove(DataGridView5.Rows(row.Index))
                    Next
                Case 5
                    On Error Resume Next
                    For Each row As DataGridViewRow In DataGridView6.SelectedRows
                        For i = 0 To col_n
                            Grid_Select_y(i, tmp_Sen) = DataGridView6.Item(i, row.Index).Value
                        Next
                        tmp_Sen = tmp_Sen + 1
                        DataGridView6.Rows.Remove(DataGridView6.Rows(row.Index))
                    Next
                Case 6
                    On Error Resume Next
                    For Each row As DataGridViewRow In DataGridView7.SelectedRows
                        For i = 0 To col_n
                            Grid_Select_y(i, tmp_Sen) = DataGridView7.Item(i, row.Index).Value
                        Next
                        tmp_Sen = tmp_Sen + 1
                        DataGridView7.Rows.Remove(DataGridView7.Rows(row.Index))
                    Next

                Case 7
                    On Error Resume Next
                    For Each row As DataGridViewRow In DataGridView_matching.SelectedRows
                        For i = 0 To col_n
                            Grid_Select_y(i, tmp_Sen) = DataGridView_matching.Item(i, row.Index).Value
                        Next
                        tmp_Sen = tmp_Sen + 1
                        DataGridView_matching.Rows.Remove(DataGridView_matching.Rows(row.Index))
                    Next
            End Select

        ElseIf ans = MsgBoxResult.No Then
            GoTo label_row_del
        End If
label_row_del:
        ' Control reaches here on Yes, No and Cancel alike, so totals are recomputed, colours
        ' reapplied and data written after every prompt.
        Call Calc_Keisan()
        Call Set_Color()
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Leaving the judgement combo reparses the rate, recomputes and saves, so a typed rate takes
    ''' effect only once focus moves away.
    ''' </summary>
    Private Sub ComboBox_hantei_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_hantei.LostFocus
        Call Set_hantei_rit()
        Call Calc_Keisan()
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' Reads the number between "±" and "%" into han_rit: for "±5%" kakko_s is 1 and kakko_e is 3,
    ''' so Mid takes one character from position 2 and Val gives 5. Text lacking either sign leaves
    ''' han_rit as it was.
    ''' </summary>
    Private Sub Set_hantei_rit()
        Dim moji As String
        Dim i As Integer, kakko_s As Integer, kakko_e As Integer

        moji = Trim(ComboBox_hantei.Text)

        If InStr(1, moji, "±") = 0 Then

        ElseIf InStr(1, moji, "%") = 0 Then

        Else
            kakko_s = InStr(1, moji, "±")
            kakko_e = InStr(1, moji, "%")


            ' Val stops at the first character it cannot read as a number, so "±2.5%" gives 2.5.
            han_rit = Val(Mid(moji, kakko_s + 1, kakko_e - kakko_s - 1))


        End If

    End Sub

    Private Sub ComboBox_koujikubun_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_koujikubun.TextChanged, ComboBox_koujikubun.SelectedIndexChanged
        Dim moji As String

        ' Koj_Kbn_file is kept as the category prefix that the matching file path, the Temp sort
        ' files and the opening list file all build on.
        Koj_Kbn_file = Trim(ComboBox_koujikubun.Text)

        moji = Koj_Kbn_file
        If Len(moji) > 0 Then
            moji = "_" & moji
        End If

        ' A pick raises TextChanged and SelectedIndexChanged (under Mono only the latter when the item
        ' is picked again by way of the blank one), so the sheet of the 区分 shown is read once.
        If Check_File_path = Data_Dir & "\Check_List_" & Koj_kind & moji & ".dat" Then Exit Sub
        ' A blank category gives "Check_List_<kind>.dat" and category "A" gives "Check_List_<kind>_A.dat".
        Check_File_path = Data_Dir & "\Check_List_" & Koj_kind & moji & ".dat"

        ' Both reads follow the new Check_File_path assignment, so the early exit above also skips
        ' them when the path is unchanged.
        Call Get_Flo_menseki()

        Call Get_Data()

    End Sub

    ''' <summary>
    ''' Entering the combo saves the matching grid under the current Matchi_File_path before any
    ''' typing changes the path, so edits are written to the set they belong to.
    ''' </summary>
    Private Sub ComboBox_matchi_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_matchi.Enter
        Call Put_Data_matchi()
    End Sub

    ''' <summary>
    ''' Every finished cell edit rewrites the whole matching file.
    ''' </summary>
    Private Sub DataGridView_matching_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_matching.CellEndEdit
        Call Put_Data_matchi()
    End Sub
    ''' <summary>
    ''' Runs on every keystroke and on leaving the combo, so each partial name in turn becomes the
    ''' matching path and is loaded; a blank name exits and keeps the previous path.
    ''' </summary>
    Private Sub ComboBox_matchi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_matchi.TextChanged, ComboBox_matchi.LostFocus
        Dim moji As String

        If Len(Trim(ComboBox_matchi.Text)) <= 0 Then
            Exit Sub
        End If

        If Len(Trim(ComboBox_matchi.Text)) > 0 Then
            Button_MakeSheet.Enabled = True
        End If

        moji = Koj_Kbn_file
        If Len(moji) > 0 Then
            moji = moji & "_"
        End If
        ' Category "A" with name "X" gives "Check_List_<kind>_A_matchi_X.dat". With no category it
        ' gives "Check_List_<kind>_matchi_X.dat".
        Matchi_File_path = Data_Dir & "\Check_List_" & Koj_kind & "_" & moji & "matchi_" & Trim(ComboBox_matchi.Text) & ".dat"

        ' Check_Checksheet_Data runs before the matching file is loaded into the grid.
        Call Check_Checksheet_Data()

        Call Get_Data_matchi()
    End Sub
    Private Sub SplitContainer14_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer14.SplitterMoved

    End Sub

    ''' <summary>
    ''' Fills the summary grid from a file in Data_Dir\Temp chosen by the combo text; the grid is
    ''' cleared first, so a blank selection leaves it empty.
    ''' </summary>
    Private Sub ComboBox_sougou_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_sougou.TextChanged, ComboBox_sougou.LostFocus
        Dim moji As String
        Dim Sort_data As String = ""
        Dim Sort_moji As String

        DataGridView_sougou.Rows.Clear()

        moji = Trim(ComboBox_sougou.Text)
        If Len(Trim(moji)) <= 0 Then
            Exit Sub
        End If

        If moji = "開口リスト" Then
            ' Unlike the sort files, the underscore here is always added: with no category the
            ' file is "建具ﾁｪｯｸｼｰﾄ_.dat".
            Sort_data = Data_Dir & "\Temp\建具ﾁｪｯｸｼｰﾄ_" & Koj_Kbn_file & ".dat"

            ' A missing or zero-length file leaves the grid empty without an error.
            If Len(Dir(Sort_data, FileAttribute.Normal)) > 0 Then
                If FileLen(Sort_data) > 0 Then
                    FileOpen(1, Sort_data, OpenMode.Input)
                    Dim c_max1 As Short = 10
                    Dim csv_data1(c_max1) As Object
                    Dim yy As Integer = 0

                    Seek(1, 1)

                    While Not EOF(1)
                        Dim text1 = LineInput(1)
                        ReDim csv_data1(c_max1)
                        ' Line_Analysis_IO receives the line, csv_data1 and c_max1, and the fields
                        ' are read back from csv_data1; the ReDim just before it empties the
                        ' array, so no value carries over from a longer previous line.
                        Line_Analysis_IO(text1, csv_data1, c_max1)
                        Dim search_flg As Boolean = False
                        ' A line is shown only if one of fields 1 to Grid_sougou_Col_n + 1 has
                        ' text; field 0 alone does not count.
                        For j = 0 To Grid_sougou_Col_n
                            If Len(Trim(csv_data1(j + 1))) > 0 Then
                                search_flg = True
                                Exit For
                            End If
                        Next

                        If search_flg = True Then
                            DataGridView_sougou.Rows.Add()
                            ' Opening-list lines are copied as they stand, fields 0 to 5 into
                            ' columns 0 to 5.
                            DataGridView_sougou.Item(0, yy).Value = csv_data1(0)
                            DataGridView_sougou.Item(1, yy).Value = csv_data1(1)
                            DataGridView_sougou.Item(2, yy).Value = csv_data1(2)
                            DataGridView_sougou.Item(3, yy).Value = csv_data1(3)
                            DataGridView_sougou.Item(4, yy).Value = csv_data1(4)
                            DataGridView_sougou.Item(5, yy).Value = csv_data1(5)
                            yy = yy + 1
                        End If
                    End While
                    FileClose(1)
                End If
            End If
        Else
            Sort_moji = Koj_Kbn_file
            If Len(Sort_moji) > 0 Then
                Sort_moji = Sort_moji & "_"
            End If
            ' Category "A" and list "X" give Temp\A_X_Sort.dat, and no category gives
            ' Temp\X_Sort.dat, the same name Get_Sort builds from a matching row's column 3.
            Sort_data = Data_Dir & "\Temp\" & Sort_moji & moji & "_Sort.dat"

            If Len(Dir(Sort_data, FileAttribute.Normal)) > 0 Then
                If FileLen(Sort_data) > 0 Then
                    FileOpen(1, Sort_data, OpenMode.Input)
                    Dim c_max1 As Short = 50
                    Dim csv_data1(c_max1) As Object
                    Dim yy As Integer = 0

                    Seek(1, 1)

                    While Not EOF(1)
                        Dim text1 = LineInput(1)
                        ReDim csv_data1(c_max1)
                        Line_Analysis_IO(text1, csv_data1, c_max1)
                        Dim search_flg As Boolean = False
                        For j = 0 To Grid_sougou_Col_n
                            If Len(Trim(csv_data1(j + 1))) > 0 Then
                                search_flg = True
                                Exit For
                            End If
                        Next

                        If search_flg = True Then
                            DataGridView_sougou.Rows.Add()
                            ' Column 0 repeats the list name and fields 3 and 4 are swapped, so
                            ' columns 0 to 5 follow the matching grid's order from column 3: list
                            ' name, then the fields Get_Sort compares as bui, kom, tek and tan,
                            ' then the quantity field. Button_sougou relies on this when it copies
                            ' column i to matching column 3 + i.
                            DataGridView_sougou.Item(0, yy).Value = moji
                            DataGridView_sougou.Item(1, yy).Value = csv_data1(0)
                            DataGridView_sougou.Item(2, yy).Value = csv_data1(1)
                            DataGridView_sougou.Item(3, yy).Value = csv_data1(2)
                            DataGridView_sougou.Item(4, yy).Value = csv_data1(4)
                            DataGridView_sougou.Item(5, yy).Value = csv_data1(3)
                            ' Field 7 goes to column 6, which the Button_sougou copy reaches only
                            ' if Grid_sougou_Col_n is at least 7.
                            DataGridView_sougou.Item(6, yy).Value = csv_data1(7)
                            yy = yy + 1
                        End If
                    End While
                    FileClose(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads Matchi_File_path into the matching grid after Clr_Data is called for it, then fills
    ''' column 8 of each row from the Temp sort file of its list. A missing or empty file returns
    ''' right after Clr_Data.
    ''' </summary>
    Private Sub Get_Data_matchi()
        Dim c_max1 As Short
        Dim csv_data1() As Object
        Dim i As Integer, yy As Integer
        Dim grid_name As String = "マッチング"

        Call Clr_Data(grid_name)

        If Len(Dir(Matchi_File_path, FileAttribute.Normal)) <= 0 Then
            Exit Sub
        End If
        If FileLen(Matchi_File_path) <= 0 Then
            Exit Sub
        End If

        FileOpen(1, Matchi_File_path, OpenMode.Input)
        c_max1 = 50
        ReDim csv_data1(c_max1)
        yy = 0

        Seek(1, 1)

        While Not EOF(1)
            Dim text1 As String = LineInput(1)
            ReDim csv_data1(c_max1)
            Line_Analysis_IO(text1, csv_data1, c_max1)
            ' Field 0 carries the "マッチング" head that Put_Data_matchi writes, so lines without it
            ' are skipped, and the columns start at field 1.
            If Len(Trim(csv_data1(0))) > 0 Then
                Dim search_flg As Boolean = False
                For i = 0 To Grid_matching_Col_n
                    If Len(Trim(csv_data1(i + 1))) > 0 Then
                        search_flg = True
                        Exit For
                    End If
                Next

                ' yy advances only for kept rows, so skipped lines leave no gaps in the grid.
                If search_flg = True Then
                    DataGridView_matching.Rows.Add()
                    Dim ksy As String = ""
                    Dim bui As String = ""
                    Dim kom As String = ""
                    Dim tek As String = ""
                    Dim tan As String = ""
                    Dim suu As String = ""
                    Dim err_flg As Boolean = False
                    ' Columns 3 to 7 hold the list name, bui, kom, tek and tan; they are captured
                    ' for the lookup below.
                    For i = 0 To Grid_matching_Col_n
                        DataGridView_matching.Item(i, yy).Value = csv_data1(i + 1)
                        Select Case i
                            Case 3
                                ksy = DataGridView_matching.Item(i, yy).Value
                            Case 4
                                bui = DataGridView_matching.Item(i, yy).Value
                            Case 5
                                kom = DataGridView_matching.Item(i, yy).Value
                            Case 6
                                tek = DataGridView_matching.Item(i, yy).Value
                            Case 7
                                tan = DataGridView_matching.Item(i, yy).Value
                        End Select
                    Next

                    ' The lookup needs the list name, bui, kom and tan. tek may be blank and is
                    ' then matched against a blank field 2. A row lacking any of the four keeps
                    ' the column 8 value read from the file.
                    If Len(ksy) > 0 And Len(bui) > 0 And Len(kom) > 0 And Len(tan) > 0 Then
                        ' When the sort file is missing or empty, Get_Sort returns without
                        ' touching either flag, so err_flg stays False and column 8 is set to the
                        ' empty suu.
                        Call Get_Sort(ksy, bui, kom, tek, tan, suu, err_flg)
                        If err_flg = False Then
                            DataGridView_matching.Item(8, yy).Value = suu
                        Else
                            ' "****" marks a row whose keys match no line of an existing sort
                            ' file.
                            DataGridView_matching.Item(8, yy).Value = "****"
                        End If
                    End If
                    yy = yy + 1
                End If
            End If
        End While
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Finds the first line of the list's sort file whose fields 0, 1, 2 and 4 equal bui, kom, tek
    ''' and tan, and returns its field 3 in suu. err is True when the file was read with no match
    ''' and False on a match.
    ''' </summary>
    Private Sub Get_Sort(ByVal ksy As String, ByVal bui As String, ByVal kom As String, ByVal tek As String, ByVal tan As String, ByRef suu As String, ByRef err As Boolean)
        Dim Sort_moji As String
        Dim Sort_data As String

        Sort_moji = Koj_Kbn_file
        If Len(Sort_moji) > 0 Then
            Sort_moji = Sort_moji & "_"
        End If
        Sort_data = Data_Dir & "\Temp\" & Sort_moji & ksy & "_Sort.dat"

        If Len(Dir(Sort_data, FileAttribute.Normal)) <= 0 Then
            Exit Sub
        End If
        If FileLen(Sort_data) <= 0 Then
            Exit Sub
        End If

        ' File number 11 keeps this reader apart from number 1, which Get_Data_matchi holds open
        ' while calling here.
        FileOpen(11, Sort_data, OpenMode.Input)
        Dim c_max1 As Short = 50
        Dim csv_data1(c_max1) As Object

        ' err is set only after the file is opened, so the caller's value survives when the file
        ' is absent.
        err = True

        Seek(11, 1)

        While Not EOF(11)
            Dim text1 As String = LineInput(11)
            ReDim csv_data1(c_max1)
            Line_Analysis_IO(text1, csv_data1, c_max1)
            If bui = csv_data1(0) And kom = csv_data1(1) And tek = csv_data1(2) And tan = csv_data1(4) Then
                suu = csv_data1(3)
                err = False
                Exit While
            End If
        End While
        FileClose(11)
    End Sub

    ''' <summary>
    ''' Rewrites the matching file from the grid; an empty path writes nothing.
    ''' </summary>
    Private Sub Put_Data_matchi()
        If Len(Matchi_File_path) <= 0 Then
            Exit Sub
        End If

        ' OpenMode.Output truncates the file, so rows removed from the grid vanish from it.
        FileOpen(101, Matchi_File_path, OpenMode.Output)
        Dim y As Integer, x As Integer
        Dim text1 As String = ""
        Dim head As String = ""

        head = "マッチング"
        For y = 0 To DataGridView_matching.RowCount - 1
            text1 = head
            Dim data_flg As Boolean = False
            For x = 0 To Grid_matching_Col_n
                If Len(Trim(DataGridView_matching.Item(x, y).Value)) > 0 Then
                    data_flg = True
                End If
                ' Each line is the head followed by Ele_k and each cell in turn. For cells A,
                ' blank, B that gives "マッチング", Ele_k, "A", Ele_k, Ele_k, "B", and Get_Data_matchi
                ' reads field i + 1 back into column i.
                text1 = text1 & Ele_k & DataGridView_matching.Item(x, y).Value
            Next
            ' Rows with every cell blank are not written, so Get_Data_matchi never sees them.
            If data_flg Then
                PrintLine(101, text1)
            End If
        Next
        FileClose(101)
    End Sub

    ''' <summary>
    ''' Copies the selected summary row into the selected matching row from column 3 on, then saves;
    ''' a selected index outside either grid's rows stops the copy.
    ''' </summary>
    Private Sub Button_sougou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_sougou.Click
        Dim i As Integer

        If Grid_matching_Cell_Y < 0 Or Grid_matching_Cell_Y > DataGridView_matching.RowCount - 1 Then
            Exit Sub
        End If
        If Grid_sougou_Cell_Y < 0 Or Grid_sougou_Cell_Y > DataGridView_sougou.RowCount - 1 Then
            Exit Sub
        End If

        ' With Grid_sougou_Col_n of 6, summary columns 0 to 5 fill matching columns 3 to 8, and
        ' the quantity lands in column 8, where Get_Data_matchi puts the looked-up value.
        For i = 0 To Grid_sougou_Col_n - 1
            DataGridView_matching.Item(3 + i, Grid_matching_Cell_Y).Value = DataGridView_sougou.Item(0 + i, Grid_sougou_Cell_Y).Value
        Next

        Call Put_Data_matchi()
    End Sub
End Class
