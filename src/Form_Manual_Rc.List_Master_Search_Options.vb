' Fills the List_mas pick list from master name arrays, writes the chosen entry back into a grid
' cell, and colours the search-option controls and the cells of DataGridView201. Set_List_master
' and List_mas_Click read the same state, master_Position, TabControl1's tab and the current
' column of DataGridView101, so a click maps to the same case that filled the list.
' Set_List_master must run before List_mas_Click. The radio buttons repaint whole rows of
' DataGridView201. Each checkbox repaints one column, painting White when checked and LightGray
' when unchecked.
Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds List_mas from scratch. Every source loop runs from 0 to its count field inclusive,
    ''' so each count is a last index and its array needs count+1 elements. Names that are empty or
    ''' only spaces are skipped. The loop index is a Short, so counts above 32767 would overflow it.
    ''' </summary>
    Private Sub Set_List_master()

        Dim str As String = ""
        Dim i As Short
        Dim Set_Sw As Boolean

        Fukugou_List_master_Flg = False
        Dim kugiri As Integer = 99

        '文章グリッドマスタ
        str = ""
        ' Turning sorting off keeps the entries in the same order as their source array.
        List_mas.Sorted = False                 '順不同
        List_mas.Items.Clear()

        ' Positions "1-3" and "1-4" offer the same name list.
        If master_Position = "1-3" Or master_Position = "1-4" Then
            i = 0
            While i <= rc_vol_Z_nam_n

                If Len(Trim(rc_vol_Z_nam(i))) > 0 Then
                    List_mas.Items.Add(rc_vol_Z_nam(i))
                End If
                i = i + 1
            End While

        ElseIf master_Position = "3-2" Then
            i = 0
            While i <= mas_Barzai_n
                If Len(Trim(mas_Barzai_nam(i))) > 0 Then
                    List_mas.Items.Add(mas_Barzai_nam(i))
                End If
                i = i + 1
            End While
        ElseIf master_Position = "1-6" Then
            i = 0
            While i <= mas_Koj_kbn_n
                If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then
                    If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then
                        List_mas.Items.Add(mas_Koj_kbn_nam(i))
                    End If
                End If
                i = i + 1
            End While

        Else
            ' The list was cleared above, so when no cell is selected it stays empty.
            If (DataGridView101.CurrentCellAddress.X < 0) Or (DataGridView101.CurrentCellAddress.Y < 0) Then Exit Sub
            ' Only the first tab fills the list from the grid column, and any other tab leaves it
            ' empty.
            If TabControl1.SelectedIndex = 0 Then
                Select Case DataGridView101.CurrentCellAddress.X

                    Case 0              '工事件名
                        i = 0
                        While i <= wk_ksy_n
                            If Len(Trim(wk_ksy_nam(i))) > 0 Then
                                List_mas.Items.Add(wk_ksy_nam(i))
                            End If
                            i = i + 1
                        End While

                    ' Each item line is parsed into fields, and it is listed only when field 1
                    ' matches column 0 of row DataGrid101_Cell_Y. For example, if that cell holds
                    ' "A", only lines whose field 1 is "A" appear. The filter uses
                    ' DataGrid101_Cell_Y, not the current cell's row, so that variable must
                    ' already point at the current row.
                    Case 1
                        i = 0
                        While i <= Kom_n                        '項目名称
                            If Len(Trim(Kom_nam(i))) > 0 Then
                                ' A bound of 20 gives a 21-slot array, indexes 0 to 20, for the
                                ' parsed fields.
                                Dim Max_num As Short = 20
                                Dim Code_ As Object() = New Object(Max_num) {}
                                Code_ = New Object(Max_num) {}
                                Line_Analysis_IO(Kom_nam(i), Code_, Max_num)
                                If Code_(1) = DataGridView101.Item(0, DataGrid101_Cell_Y).Value Then    '工種名と一致するか
                                    List_mas.Items.Add(Kom_nam(i))
                                End If
                            End If
                            i = i + 1
                        End While

                    ' Column 10 gets a fixed set of three choices instead of a master list.
                    Case 10
                        List_mas.Items.Add("3")
                        List_mas.Items.Add("切上0")
                        List_mas.Items.Add("切捨0")

                End Select
            End If


        End If

    End Sub

    ''' <summary>
    ''' Takes the selected entry trimmed and does nothing if there is no selection or the entry is
    ''' blank. The target cell depends on master_Position or, by default, on the current
    ''' DataGridView101 column, which mirrors the cases in Set_List_master. Calc_Keisan runs after
    ''' every entry that is accepted.
    ''' </summary>
    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click
        Dim str As String

        If List_mas.SelectedIndex < 0 Then Exit Sub
        str = Trim(List_mas.Items.Item(List_mas.SelectedIndex))
        If Len(Trim(str)) <= 0 Then Exit Sub

        ' For "1-3", focus moves to column 4 and column 3 receives the value, so the cursor lands
        ' on the next column.
        If master_Position = "1-3" Then
            '基礎配筋SETマスタ
            DataGridView1.CurrentCell = DataGridView1.Item(4, DataGrid1_Cell_Y)
            DataGridView1.Item(3, DataGrid1_Cell_Y).Value = str

        ElseIf master_Position = "1-4" Then
            '基礎長さ表
            DataGridView1.CurrentCell = DataGridView1.Item(5, DataGrid1_Cell_Y)
            ' For "1-4", the value goes into column 4 and column 5 is opened for editing.
            ' BeginEdit(True) selects that cell's existing text.
            DataGridView1.Item(4, DataGrid1_Cell_Y).Value = str
            DataGridView1.BeginEdit(True)                       '編集モード

        ElseIf master_Position = "1-6" Then
            '梁端形状
            DataGridView1.Item(6, DataGrid1_Cell_Y).Value = str

        ElseIf master_Position = "2-3" Then
            '一般注釈
            DataGridView2.Item(3, DataGrid2_Cell_Y).Value = str

        ElseIf master_Position = "3-2" Then
            '品質管理表
            DataGridView101.Item(2, DataGrid101_Cell_Y).Value = str
            ' After the value is written to column 2, focus moves on to column 3.
            DataGridView101.CurrentCell = DataGridView101.Item(3, DataGrid101_Cell_Y)

        Else
            ' Like Set_List_master, the default case only acts on the first tab.
            If TabControl1.SelectedIndex = 0 Then
                'ｸﾞﾘｯﾄﾞ１０１
                If DataGridView101.CurrentRow.IsNewRow = True Then
                    ' When the current row is the new-row placeholder, a real row is added and its
                    ' index becomes DataGrid101_Cell_Y. All writes below then go to that real row.
                    DataGrid101_Cell_Y = DataGridView101.Rows.Add()
                End If

                Select Case DataGridView101.CurrentCellAddress.X
                    Case 0
                        DataGridView101.Item(0, DataGrid101_Cell_Y).Value = str
                        DataGridView101.CurrentCell = DataGridView101.Item(1, DataGrid101_Cell_Y)
                    Case 1
                        Dim Max_num As Short = 20
                        Dim Code_() = New Object(Max_num) {}
                        Code_ = New Object(Max_num) {}
                        ' The selected line is split again with the same parser used to build the
                        ' list. Fields 2 to 6 fill columns 1 to 5, and field 11 fills column
                        ' Grid101_Col_n.
                        Line_Analysis_IO(str, Code_, Max_num)
                        DataGridView101.Item(1, DataGrid101_Cell_Y).Value = Code_(2)    '項目名
                        DataGridView101.Item(2, DataGrid101_Cell_Y).Value = Code_(3)    '数量
                        DataGridView101.Item(3, DataGrid101_Cell_Y).Value = Code_(4)    '単位
                        DataGridView101.Item(4, DataGrid101_Cell_Y).Value = Code_(5)    '施方
                        DataGridView101.Item(5, DataGrid101_Cell_Y).Value = Code_(6)    '積ｺｰﾄﾞ
                        DataGridView101.Item(Grid101_Col_n, DataGrid101_Cell_Y).Value = Code_(11)    '管理数量  (8)手入力数量
                        ' InStr returns the match position, and any non-zero position counts as
                        ' True. In the concrete case, field 10 is joined after a star, so fields
                        ' "X" and "Y" give "X★Y". The rebar case writes the same value already set
                        ' above.
                        If InStr(1, Code_(11), "鉄筋数量") Then
                            DataGridView101.Item(Grid101_Col_n, DataGrid101_Cell_Y).Value = Code_(11)    '管理数量  (8)手入力数量
                        ElseIf InStr(1, Code_(11), "ｺﾝｸﾘｰﾄ数量") Then
                            DataGridView101.Item(Grid101_Col_n, DataGrid101_Cell_Y).Value = Code_(11) & "★" & Code_(10)    '管理数量  (8)手入力数量
                        End If

                        ' Non-blank text from Futai is added in brackets to column 4. For example,
                        ' "A" with Futai "B" becomes "A (B)".
                        If Len(Trim(Futai.Text)) > 0 Then
                            DataGridView101.Item(4, DataGrid101_Cell_Y).Value = Trim(DataGridView101.Item(4, DataGrid101_Cell_Y).Value & " (" & Trim(Futai.Text) & ")")
                        End If
                        ' Focus moves to column 6 and editing opens so the user can continue
                        ' typing in that row.
                        DataGridView101.CurrentCell = DataGridView101.Item(6, DataGrid101_Cell_Y)
                        DataGridView101.BeginEdit(True)                       '編集モード
                    Case 10
                        DataGridView101.Item(10, DataGrid101_Cell_Y).Value = str
                End Select
            End If
        End If

        ' Runs even when no branch above wrote anything.
        Calc_Keisan()
    End Sub

    ''' <summary>
    ''' Cyan marks the checked button, and Color.Empty restores the default background.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            RadioButton1.BackColor = Color.Cyan
        Else
            RadioButton1.BackColor = Color.Empty
        End If

        ' CheckedChanged fires for both the button being unchecked and the one being checked, so
        ' RadioButton_Set2 can run twice in one switch. It paints only from the buttons that are
        ' checked, so the final colours stay the same.
        RadioButton_Set2()
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            RadioButton2.BackColor = Color.Cyan
        Else
            RadioButton2.BackColor = Color.Empty
        End If

        RadioButton_Set2()
    End Sub

    Private Sub RadioButton21_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton21.CheckedChanged
        If RadioButton21.Checked = True Then
            RadioButton21.BackColor = Color.Cyan
        Else
            RadioButton21.BackColor = Color.Empty
        End If

        RadioButton_Set2()
    End Sub

    Private Sub RadioButton22_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton22.CheckedChanged
        If RadioButton22.Checked = True Then
            RadioButton22.BackColor = Color.Cyan
        Else
            RadioButton22.BackColor = Color.Empty
        End If

        RadioButton_Set2()
    End Sub

    ''' <summary>
    ''' Clears every column checkbox, then repaints rows 0 and 1 of DataGridView201 across columns 0
    ''' to Search_Col_n. The colours come from the scope pair (21, 22) and the row pair (1, 2).
    ''' </summary>
    Private Sub RadioButton_Set2()
        Dim i As Short
        ' Does nothing while no button in either pair is checked.
        If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton21.Checked = False And RadioButton22.Checked = False Then Exit Sub
        ' Each change to Checked fires that checkbox's handler, which paints its column LightGray
        ' in both rows. This reset must come before the loops below, or it would overwrite their
        ' colours.
        Check_all.Checked = False
        Check_all.BackColor = Color.Empty
        Check_ksy.Checked = False
        Check_ksy.BackColor = Color.Empty
        Check_kou.Checked = False
        Check_kou.BackColor = Color.Empty
        Check_tek1.Checked = False
        Check_tek1.BackColor = Color.Empty
        Check_tek2.Checked = False
        Check_tek2.BackColor = Color.Empty
        Check_tan.Checked = False
        Check_tan.BackColor = Color.Empty
        Check_zai.Checked = False
        Check_zai.BackColor = Color.Empty
        Check_mem.Checked = False
        Check_mem.BackColor = Color.Empty

        'RadioButton21(検索範囲限定),22(検索全範囲)
        If RadioButton21.Checked Then
            'グルーピング
            If RadioButton1.Checked Then
                ' With limited scope and RadioButton1, row 0 is White and row 1 is LightGray. With
                ' RadioButton2, both rows are White.
                i = 0
                While i <= Search_Col_n
                    DataGridView201.Item(i, 0).Style.BackColor = Color.White
                    DataGridView201.Item(i, 1).Style.BackColor = Color.LightGray
                    i += 1
                End While
            ElseIf RadioButton2.Checked Then
                i = 0
                While i <= Search_Col_n
                    DataGridView201.Item(i, 0).Style.BackColor = Color.White
                    DataGridView201.Item(i, 1).Style.BackColor = Color.White
                    i += 1
                End While
            End If

        ElseIf RadioButton22.Checked Then
            ' With full scope, both rows are LightGray in every column.
            i = 0                                                       '全範囲
            While i <= Search_Col_n
                DataGridView201.Item(i, 0).Style.BackColor = Color.LightGray
                DataGridView201.Item(i, 1).Style.BackColor = Color.LightGray
                i += 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' These two buttons only change their own colour and do not touch the grid.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton11.CheckedChanged
        If RadioButton11.Checked = True Then
            RadioButton11.BackColor = Color.Cyan
        Else
            RadioButton11.BackColor = Color.Empty
        End If
    End Sub

    Private Sub RadioButton12_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton12.CheckedChanged
        If RadioButton12.Checked = True Then
            RadioButton12.BackColor = Color.Cyan
        Else
            RadioButton12.BackColor = Color.Empty
        End If
    End Sub


    ''' <summary>
    ''' Setting each child checkbox fires that child's handler, so this one switch also repaints
    ''' columns 0 to 6 of DataGridView201. Check_all itself turns Yellow, and its children turn
    ''' Cyan.
    ''' </summary>
    Private Sub Check_all_CheckedChanged(sender As Object, e As EventArgs) Handles Check_all.CheckedChanged

        If Check_all.Checked = True Then
            Check_all.BackColor = Color.Yellow

            Check_ksy.Checked = True
            Check_ksy.BackColor = Color.Cyan
            Check_kou.Checked = True
            Check_kou.BackColor = Color.Cyan
            Check_tek1.Checked = True
            Check_tek1.BackColor = Color.Cyan
            Check_tek2.Checked = True
            Check_tek2.BackColor = Color.Cyan
            Check_tan.Checked = True
            Check_tan.BackColor = Color.Cyan
            Check_zai.Checked = True
            Check_zai.BackColor = Color.Cyan
            Check_mem.Checked = True
            Check_mem.BackColor = Color.Cyan

        Else
            Check_all.BackColor = Color.Empty

            Check_ksy.Checked = False
            Check_ksy.BackColor = Color.Empty
            Check_kou.Checked = False
            Check_kou.BackColor = Color.Empty
            Check_tek1.Checked = False
            Check_tek1.BackColor = Color.Empty
            Check_tek2.Checked = False
            Check_tek2.BackColor = Color.Empty
            Check_tan.Checked = False
            Check_tan.BackColor = Color.Empty
            Check_zai.Checked = False
            Check_zai.BackColor = Color.Empty
            Check_mem.Checked = False
            Check_mem.BackColor = Color.Empty
        End If

    End Sub

    ''' <summary>
    ''' Column 0. When checked, row 0 is White and row 1 is White only while RadioButton2 is
    ''' checked, otherwise LightGray. When unchecked, both rows are LightGray. The column handlers
    ''' below follow the same rule.
    ''' </summary>
    Private Sub Check_ksy_CheckedChanged(sender As Object, e As EventArgs) Handles Check_ksy.CheckedChanged
        Dim n As Short
        n = 0

        If Check_ksy.Checked = True Then
            Check_ksy.BackColor = Color.Cyan
            DataGridView201.Item(n, 0).Style.BackColor = Color.White

            If RadioButton2.Checked Then
                DataGridView201.Item(n, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_ksy.BackColor = Color.Empty
            DataGridView201.Item(n, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Check_kou_CheckedChanged(sender As Object, e As EventArgs) Handles Check_kou.CheckedChanged
        Dim n As Short
        ' Column 1.
        n = 1

        If Check_kou.Checked = True Then
            Check_kou.BackColor = Color.Cyan
            DataGridView201.Item(n, 0).Style.BackColor = Color.White

            If RadioButton2.Checked Then
                DataGridView201.Item(n, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_kou.BackColor = Color.Empty
            DataGridView201.Item(n, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Check_zai_CheckedChanged(sender As Object, e As EventArgs) Handles Check_zai.CheckedChanged
        Dim n As Short
        ' Column 2. The column numbers follow this order, not the order in which the checkboxes
        ' are reset.
        n = 2

        If Check_zai.Checked = True Then
            Check_zai.BackColor = Color.Cyan
            DataGridView201.Item(n, 0).Style.BackColor = Color.White

            If RadioButton2.Checked Then
                DataGridView201.Item(n, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_zai.BackColor = Color.Empty
            DataGridView201.Item(n, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Check_tek1_CheckedChanged(sender As Object, e As EventArgs) Handles Check_tek1.CheckedChanged
        Dim n As Short
        ' Column 3.
        n = 3

        If Check_tek1.Checked = True Then
            Check_tek1.BackColor = Color.Cyan
            DataGridView201.Item(n, 0).Style.BackColor = Color.White

            If RadioButton2.Checked Then
                DataGridView201.Item(n, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_tek1.BackColor = Color.Empty
            DataGridView201.Item(n, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Check_tek2_CheckedChanged(sender As Object, e As EventArgs) Handles Check_tek2.CheckedChanged
        Dim n As Short
        ' Column 4.
        n = 4

        If Check_tek2.Checked = True Then
            Check_tek2.BackColor = Color.Cyan
            DataGridView201.Item(n, 0).Style.BackColor = Color.White

            If RadioButton2.Checked Then
                DataGridView201.Item(n, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_tek2.BackColor = Color.Empty
            DataGridView201.Item(n, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Check_tan_CheckedChanged(sender As Object, e As EventArgs) Handles Check_tan.CheckedChanged
        Dim n As Short
        ' Column 5.
        n = 5

        If Check_tan.Checked = True Then
            Check_tan.BackColor = Color.Cyan
            DataGridView201.Item(n, 0).Style.BackColor = Color.White

            If RadioButton2.Checked Then
                DataGridView201.Item(n, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_tan.BackColor = Color.Empty
            DataGridView201.Item(n, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Check_mem_CheckedChanged(sender As Object, e As EventArgs) Handles Check_mem.CheckedChanged
        Dim n As Short
        ' Column 6, the last column that any checkbox controls.
        n = 6

        If Check_mem.Checked = True Then
            Check_mem.BackColor = Color.Cyan
            DataGridView201.Item(n, 0).Style.BackColor = Color.White

            If RadioButton2.Checked Then
                DataGridView201.Item(n, 1).Style.BackColor = Color.White
            Else
                DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
            End If
        Else
            Check_mem.BackColor = Color.Empty
            DataGridView201.Item(n, 0).Style.BackColor = Color.LightGray
            DataGridView201.Item(n, 1).Style.BackColor = Color.LightGray
        End If
    End Sub

End Class
