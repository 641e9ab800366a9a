' Drives the pick-list help for two condition grids on this form and writes a picked value back
' into the grid of the selected tab. Entering a cell of DataGridView_Slb or DataGridView_Wpl saves
' its column and row in form fields and switches the IME off. It then refills List_mas with
' suggested entries for that cell and puts a hint for it in Label_mes. Clicking an entry in
' List_mas copies its trimmed text into the grid that belongs to the selected tab, at the cell
' stored by that grid's last CellEnter. Changing tabs empties the list and the hint, so entries
' built for another tab's cell are not left to pick.
Partial Public Class Form_Rc_Condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the entered cell's position, then builds the choices by row and, for some rows, also
    ''' by column. For example, entering column 1 of row 3 lists L2 and L3. Rows 4, 5 and 8 offer an
    ''' entry only in column 2, so columns 0 and 1 of those rows get an empty list.
    ''' </summary>
    Private Sub DataGridView_Slb_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Slb.CellEnter


        ' CurrentCellAddress gives X as the column index and Y as the row index. List_mas_Click
        ' uses these saved values as the target cell when tab 4 is selected, so they must be set
        ' on every cell entry before any pick.
        DataGrid_Slb_Cell_X = DataGridView_Slb.CurrentCellAddress.X
        DataGrid_Slb_Cell_Y = DataGridView_Slb.CurrentCellAddress.Y

        ' Turning the IME off lets codes such as 40d or L2 be typed straight into the cell without
        ' going through the input method.
        DataGridView_Slb.ImeMode = ImeMode.Off    'IMEオフ

        '------------------------------
        List_mas.Items.Clear()

        ' The list was cleared just above, so a cell with no matching branch, such as row 12 or a
        ' column other than 0 to 2 in rows 0 to 8, shows an empty list, and clicking it then does
        ' nothing.
        If DataGrid_Slb_Cell_Y = 0 Then

            Select Case DataGrid_Slb_Cell_X
                Case 0, 1, 2
                    List_mas.Items.Add("L1")
                    List_mas.Items.Add("L2")
                    List_mas.Items.Add("L3")
            End Select

        ElseIf DataGrid_Slb_Cell_Y = 1 Then
            Select Case DataGrid_Slb_Cell_X
                Case 0, 1, 2

                    List_mas.Items.Add("Lb")

            End Select
        ElseIf DataGrid_Slb_Cell_Y = 2 Then
            Select Case DataGrid_Slb_Cell_X
                Case 0, 1, 2

                    List_mas.Items.Add("8d")

            End Select
        ElseIf DataGrid_Slb_Cell_Y = 3 Then

            Select Case DataGrid_Slb_Cell_X
                Case 0, 1, 2

                    List_mas.Items.Add("L2")
                    List_mas.Items.Add("L3")

            End Select
        ElseIf DataGrid_Slb_Cell_Y = 4 Then
            Select Case DataGrid_Slb_Cell_X
                Case 2

                    List_mas.Items.Add("1/1")

            End Select

        ElseIf DataGrid_Slb_Cell_Y = 5 Then
            Select Case DataGrid_Slb_Cell_X
                Case 2

                    List_mas.Items.Add("L2")

            End Select
        ElseIf DataGrid_Slb_Cell_Y = 6 Then
            Select Case DataGrid_Slb_Cell_X
                Case 0, 1, 2

                    List_mas.Items.Add("L1")

            End Select
        ElseIf DataGrid_Slb_Cell_Y = 7 Then

            Select Case DataGrid_Slb_Cell_X
                Case 0, 1, 2

                    List_mas.Items.Add("D13")
                    List_mas.Items.Add("D16")

            End Select

        ElseIf DataGrid_Slb_Cell_Y = 8 Then

            Select Case DataGrid_Slb_Cell_X
                Case 2

                    List_mas.Items.Add("D16")

            End Select
        ElseIf DataGrid_Slb_Cell_Y = 9 Or DataGrid_Slb_Cell_Y = 10 Then

            ' Rows 9 and 10 share one pair of entries and, unlike rows 0 to 8, offer them whatever
            ' the column.
            List_mas.Items.Add("拾う")
            List_mas.Items.Add("拾わない")

        ElseIf DataGrid_Slb_Cell_Y = 11 Then

            ' Row 11 gets list entries but has no case in the hint switch below, so its hint stays
            ' empty.
            List_mas.Items.Add("しない")
            List_mas.Items.Add("する")

        End If

        ' The hint is reset before the switch so that rows outside 0 to 10 show no text instead of
        ' the previous cell's hint. Unlike the list, the hint depends only on the row.
        Me.Label_mes.Text = ""
        Select Case DataGrid_Slb_Cell_Y
            Case 0
                Me.Label_mes.Text = "上端主筋の基本定着長を入力： <入力値>(計算条件)をListBOXから選択してください"

            Case 1
                Me.Label_mes.Text = "上端主筋の仕口内の水平定着長の最低長さ。La Lb係数にて指定"

            Case 2
                Me.Label_mes.Text = "上端主筋の仕口内のテール長。直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"
            Case 3
                Me.Label_mes.Text = "下端主筋の基本定着長を入力： <入力値>(計算条件)をListBOXから選択してください"

            Case 4
                Me.Label_mes.Text = "下端主筋の仕口内の水平定着長の最低長さ。仕口幅を分数比率にて指定"

            Case 5
                Me.Label_mes.Text = "下端主筋の仕口内のテール長。直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"
            Case 6
                Me.Label_mes.Text = "重ね継手長。直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            Case 7
                Me.Label_mes.Text = "受け筋径"
            Case 8
                Me.Label_mes.Text = "片持ちｽﾗﾌﾞの出が1ｍを超える場合の受け筋径"

            Case 9
                Me.Label_mes.Text = "地業があり、かつ、GL下数量が存在する場合"
            Case 10
                Me.Label_mes.Text = "スラブ（底盤）上端が、GL下の場合"
        End Select


    End Sub

    ''' <summary>
    ''' Unlike the slab handler, this one branches on the column first and the row second, for both
    ''' the list and the hint, because the same row carries different entries in columns 0 to 3. For
    ''' example, row 5 gives 50 in column 0 but 40d in column 1.
    ''' </summary>
    Private Sub DataGridView_Wpl_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Wpl.CellEnter

        DataGrid_Wpl_Cell_X = DataGridView_Wpl.CurrentCellAddress.X
        DataGrid_Wpl_Cell_Y = DataGridView_Wpl.CurrentCellAddress.Y

        DataGridView_Wpl.ImeMode = ImeMode.Off    'IMEオフ

        '------------------------------
        List_mas.Items.Clear()

        ' Column 0 and column 1 share rows 0 to 4 with column 2. Only columns 0 and 1 add rows 5
        ' and 6, and column 3 is handled separately below.
        If DataGrid_Wpl_Cell_X = 0 Then
            Select Case DataGrid_Wpl_Cell_Y
                Case 0, 1

                    List_mas.Items.Add("L2")
                    List_mas.Items.Add("L1")


                Case 2
                    List_mas.Items.Add("重ね継手")
                Case 3, 4

                    List_mas.Items.Add("L1")
                    List_mas.Items.Add("L2")
                Case 5
                    List_mas.Items.Add("50")
                ' Row 6 offers two entries in column 0 but three in column 1 (0, 250 and L2), so
                ' the list length changes with the column as well as the row.
                Case 6

                    List_mas.Items.Add("拾わない")
                    List_mas.Items.Add("壁筋同径同ﾋﾟｯﾁ")

            End Select
        ElseIf DataGrid_Wpl_Cell_X = 1 Then
            Select Case DataGrid_Wpl_Cell_Y
                Case 0, 1

                    List_mas.Items.Add("L2")
                    List_mas.Items.Add("L1")


                Case 2
                    List_mas.Items.Add("重ね継手")
                Case 3, 4

                    List_mas.Items.Add("L1")
                    List_mas.Items.Add("L2")
                Case 5
                    List_mas.Items.Add("40d")

                Case 6

                    List_mas.Items.Add("0")
                    List_mas.Items.Add("250")
                    List_mas.Items.Add("L2")

            End Select
        ElseIf DataGrid_Wpl_Cell_X = 2 Then

            Select Case DataGrid_Wpl_Cell_Y
                Case 0, 1

                    List_mas.Items.Add("L2")
                    List_mas.Items.Add("L1")


                Case 2
                    List_mas.Items.Add("重ね継手")
                Case 3, 4

                    List_mas.Items.Add("L1")
                    List_mas.Items.Add("L2")
            End Select
        ElseIf DataGrid_Wpl_Cell_X = 3 Then

            Select Case DataGrid_Wpl_Cell_Y
                Case 0, 1, 3, 4

                    ' Column 3 offers only 40d, and only for rows 0, 1, 3 and 4. Row 2 and rows
                    ' past 4 get an empty list there.
                    List_mas.Items.Add("40d")

            End Select

        End If


        '*****************************************************

        Me.Label_mes.Text = ""
        ' Rows 7 and 8 of column 0 have a hint but no list entries, so their values are typed as
        ' numbers. Any row or column not covered keeps the empty hint set just above.
        If DataGrid_Wpl_Cell_X = 0 Then
            If DataGrid_Wpl_Cell_Y = 0 Then

                Me.Label_mes.Text = "壁縦筋の定着長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            ElseIf DataGrid_Wpl_Cell_Y = 1 Then

                Me.Label_mes.Text = "壁横筋の定着長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"
            ElseIf DataGrid_Wpl_Cell_Y = 2 Then

                Me.Label_mes.Text = "壁筋継手形式：<入力値>(計算条件)をListBOXから選択してください。"

            ElseIf DataGrid_Wpl_Cell_Y = 3 Then


                Me.Label_mes.Text = "壁筋の継手長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            ElseIf DataGrid_Wpl_Cell_Y = 4 Then

                Me.Label_mes.Text = "開口補強筋の定着長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            ElseIf DataGrid_Wpl_Cell_Y = 5 Then

                Me.Label_mes.Text = "柱・梁と開口縁端距離が入力値以下の場合、開口補強筋を省略します。"

            ElseIf DataGrid_Wpl_Cell_Y = 6 Then

                Me.Label_mes.Text = "ダブル配筋の場合、開口周囲・縁端位置の蓋筋の拾い条件を指定します。<入力値>(計算条件)をListBOXから選択してください"


            ElseIf DataGrid_Wpl_Cell_Y = 7 Then

                Me.Label_mes.Text = "鉛直ｽﾘｯﾄの最低幅。数値入力"

            ElseIf DataGrid_Wpl_Cell_Y = 8 Then

                Me.Label_mes.Text = "下端ｽﾘｯﾄの最低幅。数値入力"
            End If


        ElseIf DataGrid_Wpl_Cell_X = 1 Then

            ' Column 1 has hints for rows 6 and 7 but none for row 5, even though row 5 does get a
            ' list entry.
            If DataGrid_Wpl_Cell_Y = 0 Then

                Me.Label_mes.Text = "壁縦筋（耐震壁）の定着長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            ElseIf DataGrid_Wpl_Cell_Y = 1 Then

                Me.Label_mes.Text = "壁横筋（耐震壁）の定着長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"
            ElseIf DataGrid_Wpl_Cell_Y = 2 Then

                Me.Label_mes.Text = "壁筋継手形式：<入力値>(計算条件)をListBOXから選択してください。"

            ElseIf DataGrid_Wpl_Cell_Y = 3 Then

                Me.Label_mes.Text = "壁筋（耐震壁）の継手長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            ElseIf DataGrid_Wpl_Cell_Y = 4 Then

                Me.Label_mes.Text = "開口補強筋（耐震壁）の定着長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            ElseIf DataGrid_Wpl_Cell_Y = 6 Then

                Me.Label_mes.Text = "蓋筋の定着長を指定します。<入力値>(計算条件)をListBOXから選択してください"

            ElseIf DataGrid_Wpl_Cell_Y = 7 Then

                Me.Label_mes.Text = "鉛直ｽﾘｯﾄの幅。　壁高さに対する比率。分数入力"

            End If

        ElseIf DataGrid_Wpl_Cell_X = 2 Then

            If DataGrid_Wpl_Cell_Y = 0 Then

                Me.Label_mes.Text = "壁縦筋（土圧壁）の定着長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            ElseIf DataGrid_Wpl_Cell_Y = 1 Then

                Me.Label_mes.Text = "壁横筋（土圧壁）の定着長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"
            ElseIf DataGrid_Wpl_Cell_Y = 2 Then

                Me.Label_mes.Text = "壁筋継手形式：<入力値>(計算条件)をListBOXから選択してください。"

            ElseIf DataGrid_Wpl_Cell_Y = 3 Then

                Me.Label_mes.Text = "壁筋（土圧壁）の継手長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            ElseIf DataGrid_Wpl_Cell_Y = 4 Then

                Me.Label_mes.Text = "開口補強筋（土圧壁）の定着長： 直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            End If

        ElseIf DataGrid_Wpl_Cell_X = 3 Then

            ' The column 3 hints use an arrow to point back to the conditions in the columns to
            ' the left. Like the list, they have no case for row 2.
            If DataGrid_Wpl_Cell_Y = 0 Then

                Me.Label_mes.Text = "壁縦筋（耐震壁・土圧壁）の定着長： ← の条件かつ  直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            ElseIf DataGrid_Wpl_Cell_Y = 1 Then

                Me.Label_mes.Text = "壁横筋（耐震壁・土圧壁）の定着長： ← の条件かつ  直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"


            ElseIf DataGrid_Wpl_Cell_Y = 3 Then

                Me.Label_mes.Text = "壁筋（耐震壁・土圧壁）の継手長： （耐震壁・土圧壁）の定着長： ← の条件かつ  直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            ElseIf DataGrid_Wpl_Cell_Y = 4 Then

                Me.Label_mes.Text = "開口補強筋（耐震壁・土圧壁）の定着長： （耐震壁・土圧壁）の定着長： ← の条件かつ  直接(mm) もしくは、鉄筋倍率 **d  L1.L2.L3等で指定"

            End If


        End If

    End Sub

    ''' <summary>
    ''' Clicking or changing a tab clears the hint and the list. Otherwise values offered for a cell in one grid
    ''' could be picked while another tab is showing and written into that tab's grid at its stored
    ''' cell.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click, TabControl1.SelectedIndexChanged
        Me.Label_mes.Text = ""
        List_mas.Items.Clear()
    End Sub

    Private Sub List_mas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_mas.Click


        ' A click on empty space, or on a list emptied by a tab change, leaves SelectedIndex at
        ' -1. Exiting here keeps Items from being indexed with it.
        If List_mas.SelectedIndex < 0 Then Exit Sub
        ' Trim removes surrounding spaces, so the grid receives the bare code, for example L2.
        Dim selected_item As String = Trim(List_mas.Items.Item(List_mas.SelectedIndex))

        ' The target grid is chosen by tab index: 0, 2, 3, 4 and 5 map to DataGridView_Fnd,
        ' DataGridView_Col, DataGridView_Gir, DataGridView_Slb and DataGridView_Wpl. Tab 1 or any
        ' other index writes nothing. Each branch relies on the cell coordinates its grid stored
        ' on its last cell entry.
        If Me.TabControl1.SelectedIndex = 0 Then

            DataGridView_Fnd.Item(DataGrid_Fnd_Cell_X, DataGrid_Fnd_Cell_Y).Value = selected_item

        ElseIf Me.TabControl1.SelectedIndex = 2 Then

            DataGridView_Col.Item(DataGrid_Col_Cell_X, DataGrid_Col_Cell_Y).Value = selected_item

        ElseIf Me.TabControl1.SelectedIndex = 3 Then

            DataGridView_Gir.Item(DataGrid_Gir_Cell_X, DataGrid_Gir_Cell_Y).Value = selected_item

        ElseIf Me.TabControl1.SelectedIndex = 4 Then

            ' For example, after entering column 1 of row 3 in DataGridView_Slb and clicking L3
            ' while tab 4 is shown, the cell at column 1, row 3 receives L3.
            DataGridView_Slb.Item(DataGrid_Slb_Cell_X, DataGrid_Slb_Cell_Y).Value = selected_item

        ElseIf Me.TabControl1.SelectedIndex = 5 Then

            ' This branch uses the coordinates saved by DataGridView_Wpl_CellEnter. If the user
            ' moves within that grid, the next cell entry overwrites them before another pick.
            DataGridView_Wpl.Item(DataGrid_Wpl_Cell_X, DataGrid_Wpl_Cell_Y).Value = selected_item

        End If

    End Sub


End Class
