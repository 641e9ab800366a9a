' Copies entries picked in the List_mas list into grid cells and text boxes, and chains the form's
' input fields together with Enter, KeyDown and Leave handlers. The shared master_nam string links
' the two halves: a field's Enter handler sets it and calls Set_List_master, and a later List_mas
' click uses it to decide where the picked entry goes. Every Leave handler and every non-blank
' pick ends in Put_Data, so edits are passed on as soon as they are made. Grid writes go to the
' cached DataGrid1_Cell_Y, DataGrid2_Cell_Y and DataGrid101_Cell_Y row indexes rather than to each
' grid's current row. Data_Check checks the current DataGridView1 row and reports the first blank
' required column in a message box.
Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Copies the clicked List_mas entry to whatever target master_nam names. Two forms of the
	''' entry are used: yobi11 is the whole item trimmed, and yobi10 is only its first ten
	''' characters trimmed, so for the item "G1        note" yobi10 is "G1". Some branches compare
	''' master_nam for equality and others search it with InStr. For example, "直交梁j端" as set by
	''' Buz_j_Enter reaches the 直交梁 branch and then its j端 sub-branch.
	''' </summary>
	Private Sub List_mas_Click(eventSender As Object, eventArgs As EventArgs) Handles List_mas.Click

        ' A click on empty space leaves SelectedIndex at -1, and returning here keeps Items(-1)
        ' from being read.
        If List_mas.SelectedIndex < 0 Then Exit Sub
        Dim yobi11 As String
        Dim yobi10 As String
        yobi11 = Trim(List_mas.Items(List_mas.SelectedIndex))
        yobi10 = Trim(Microsoft.VisualBasic.Left(List_mas.Items(List_mas.SelectedIndex), 10))

        Dim i As Integer
        i = List_mas.SelectedIndex

        ' A blank or all-space entry does nothing, so Put_Data is not called for it either.
        If Len(Trim(yobi11)) > 0 Then
            ' In 手計算 mode the entry goes into DataGridView101, and which cells get filled depends
            ' on the column of the current cell.
            If master_nam = "手計算" Then
                ' The grid's placeholder new row cannot hold a picked value, so a real row is
                ' added first. The cached row index is then set to the added row, and every write
                ' in this Select uses that cached index rather than CurrentRow.
                If DataGridView101.CurrentRow.IsNewRow = True Then
                    DataGrid101_Cell_Y = DataGridView101.Rows.Add()
                End If

                ' Columns 0, 1 and 3 take the whole entry and step the current cell one column to
                ' the right. Column 2 is parsed into several columns. Any other column gets
                ' nothing written, but Put_Data still runs below.
                Select Case DataGridView101.CurrentCellAddress.X
                    Case 0
                        DataGridView101(0, DataGrid101_Cell_Y).Value = yobi11
                        DataGridView101.CurrentCell = DataGridView101(1, DataGrid101_Cell_Y)
                    ' Here the current cell moves before the value is written, but both statements
                    ' use DataGrid101_Cell_Y, so the order does not change which row is written.
                    Case 1
                        DataGridView101.CurrentCell = DataGridView101(2, DataGrid101_Cell_Y)
                        DataGridView101(1, DataGrid101_Cell_Y).Value = yobi11
                    Case 3
                        DataGridView101(3, DataGrid101_Cell_Y).Value = yobi11
                        DataGridView101.CurrentCell = DataGridView101(4, DataGrid101_Cell_Y)
                    Case 2
                        ' vData holds indexes 0 to 20, which is 21 slots. The ReDim gives a fresh
                        ' array of that size before Line_Analysis_IO fills it from the entry text.
                        Dim max_data As Short = 20
                        Dim vData(max_data) As Object
                        ReDim vData(max_data)
                        Line_Analysis_IO(yobi11, vData, max_data)
                        ' Parsed parts go to fixed columns: part 0 to column 2, part 1 to column
                        ' 4, part 3 to column 6 and part 4 to column 14. Part 2 is handled below
                        ' for column 5.
                        DataGridView101(2, DataGrid101_Cell_Y).Value = vData(0)
                        DataGridView101(4, DataGrid101_Cell_Y).Value = vData(1)
                        DataGridView101(6, DataGrid101_Cell_Y).Value = vData(3)
                        DataGridView101(14, DataGrid101_Cell_Y).Value = vData(4)
                        ' When part 2 is present it fills column 5 directly. Otherwise, for the
                        ' three bolt names in part 0, column 5 gets a bare "L=" prompt, or "H="
                        ' for ｽﾀｯﾄﾞﾎﾞﾙﾄ, but only if that prefix is not already in the cell. This
                        ' means an existing value such as "L=120" survives a second pick.
                        If (Len(Trim(vData(2))) > 0) Then
                            DataGridView101(5, DataGrid101_Cell_Y).Value = vData(2)

                        ElseIf vData(0) = "HTB" Or vData(0) = "普通ﾎﾞﾙﾄ" Or vData(0) = "ｱﾝｶｰﾎﾞﾙﾄ" Then
                            Dim lp As String = DataGridView101(5, DataGrid101_Cell_Y).Value
                            If InStr(1, DataGridView101(5, DataGrid101_Cell_Y).Value, "L=") <> 0 Then
                            Else
                                DataGridView101(5, DataGrid101_Cell_Y).Value = "L="
                            End If

                        ElseIf vData(0) = "ｽﾀｯﾄﾞﾎﾞﾙﾄ" Then
                            If InStr(1, DataGridView101(5, DataGrid101_Cell_Y).Value, "H=") <> 0 Then
                            Else
                                DataGridView101(5, DataGrid101_Cell_Y).Value = "H="
                            End If
                        End If
                        ' Focus ends on column 5 in edit mode. BeginEdit(True) selects the cell's
                        ' text, so typing replaces it, including a prefix that was just written.
                        DataGridView101.CurrentCell = DataGridView101(5, DataGrid101_Cell_Y)
                        DataGridView101.BeginEdit(True)
                End Select
            ElseIf master_nam = "区分柱符号" Then
                DataGridView1.CurrentCell = DataGridView1.Item(2, DataGrid1_Cell_Y)
                DataGridView1(1, DataGrid1_Cell_Y).Value = yobi10
                DataGridView1.BeginEdit(True)
                cfu.Text = yobi10
            ElseIf master_nam = "拾い柱符号" Then
                cfu.Text = yobi10
                Label_Cx.Text = yobi10
                Set_Col_data()
            ElseIf master_nam = "層名1" Then
                DataGridView1.CurrentCell = DataGridView1.Item(4, DataGrid1_Cell_Y)
                DataGridView1(3, DataGrid1_Cell_Y).Value = yobi11
                inam.Text = yobi11
            ElseIf master_nam = "層名2" Then
                DataGridView1.CurrentCell = DataGridView1.Item(5, DataGrid1_Cell_Y)
                DataGridView1(4, DataGrid1_Cell_Y).Value = yobi11
                jnam.Text = yobi11
                DataGridView1.BeginEdit(True)
            ElseIf master_nam = "工事区分" Then
                DataGridView1(6, DataGrid1_Cell_Y).Value = yobi11
            ElseIf InStr(1, master_nam, "直交梁") <> 0 Then
                If InStr(1, master_nam, "i端") <> 0 Then
                    buz_i.Text = yobi10
                    lvl_i.Focus()
                ElseIf InStr(1, master_nam, "j端") <> 0 Then
                    buz_j.Text = yobi10
                    lvl_j.Focus()
                End If
            ElseIf InStr(1, master_nam, "BPL") <> 0 Then
                Dim k As Integer
                k = InStr(1, List_mas.Items(List_mas.SelectedIndex), "__")
                If k > 1 Then
                    Dim nam As String
                    nam = Mid(List_mas.Items(List_mas.SelectedIndex), 1, k - 1)
                    bpl_nam.Text = nam
                    bpl_lvl.Focus()
                End If

            ElseIf InStr(1, master_nam, "継手") <> 0 Then
                Dim k As Integer
                k = InStr(1, List_mas.Items(List_mas.SelectedIndex), "__")
                If k > 1 Then
                    Dim nam As String
                    nam = Mid(List_mas.Items(List_mas.SelectedIndex), 1, k - 1)
                    jnt.Text = nam
                    jnt_Lvl.Focus()
                End If

            ElseIf InStr(1, master_nam, "仕口") <> 0 Then
                Dim k As Integer
                k = InStr(1, List_mas.Items(List_mas.SelectedIndex), "__")
                If k > 1 Then
                    Dim nam As String
                    nam = Mid(List_mas.Items(List_mas.SelectedIndex), 1, k - 1)
                    If InStr(1, master_nam, "i端") <> 0 Then
                        sig_i.Text = nam
                        Combo_sig_i.Focus()
                    ElseIf InStr(1, master_nam, "j端") <> 0 Then
                        sig_j.Text = nam
                        Combo_sig_j.Focus()
                    End If
                End If
            ElseIf master_nam = "錆止柱" Then
                sabi_kom.Text = yobi11
                sabi_pos.Focus()
            ElseIf master_nam = "被覆柱" Then
                taika_Kom.Text = yobi11
                taika_pos.Focus()
            ElseIf master_nam = "めっき柱" Then
                mekki_Kom.Text = yobi11
            ElseIf master_nam = "ﾌﾞﾗｹｯﾄ梁" Then
                DataGridView2(1, DataGrid2_Cell_Y).Value = yobi10
            ElseIf master_nam = "錆止梁" Then
                DataGridView2(6, DataGrid2_Cell_Y).Value = yobi11
            ElseIf master_nam = "被覆梁" Then
                DataGridView2(8, DataGrid2_Cell_Y).Value = yobi11
            ElseIf master_nam = "被覆天端" Then
                DataGridView2(11, DataGrid2_Cell_Y).Value = yobi11
            ElseIf master_nam = "めっき梁" Then
                DataGridView2(12, DataGrid2_Cell_Y).Value = yobi11
            ElseIf master_nam = "ﾊﾟﾈﾙ材種" Then
                DataGridView2(15, DataGrid2_Cell_Y).Value = yobi10
            End If
            ' Runs after every non-blank pick, even when master_nam matched none of the branches
            ' above.
            Put_Data()
        End If
    End Sub

    ''' <summary>
    ''' Checks the current DataGridView1 row and stops at the first problem, showing it in a message
    ''' box. It returns no value. Columns 0, 1, 3, 4 and 5 must be non-blank after trimming, checked
    ''' in that order, and column 2 is not checked.
    ''' </summary>
    Private Sub Data_Check()

        If DataGridView1.CurrentCellAddress.Y < 0 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

        ' With RowCount rows the last index is RowCount - 1, so a current cell on the last row
        ' counts as no selection. With 5 rows, row 4 fails here and rows 0 to 3 go on to the
        ' column checks.
        If DataGridView1.CurrentCellAddress.Y >= DataGridView1.RowCount - 1 Then
            smsg = "ﾃﾞｰﾀが選択されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Trim before Len means a cell holding only spaces counts as blank.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "区分No.が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Len(Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "部材符号が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        If Len(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "層1が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Len(Trim(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "層2が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Len(Trim(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "倍数が入力されていません"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub

    Private Sub Combo_calc_Enter(sender As Object, e As EventArgs) Handles Combo_calc.Enter
        Label_mes.Text = "★省略時　自動計算"
    End Sub

    ''' <summary>
    ''' All the KeyDown handlers here share one pattern: End closes the form, and arrow or Enter
    ''' keys move focus to a neighbouring field. In this combo, Left and Right are marked handled so
    ''' the combo does not act on them itself, and Enter or Right then moves on to Combo_pos.
    ''' </summary>
    Private Sub Combo_calc_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Combo_calc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else

            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Left) Or (eventArgs.KeyCode = System.Windows.Forms.Keys.Right) Then
                eventArgs.Handled = True
            End If

            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter) Then
                Combo_pos.Focus()
            End If
            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Right) Then
                Combo_pos.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each Leave handler calls Put_Data, so a field's value is passed on as soon as focus leaves
    ''' it.
    ''' </summary>
    Private Sub Combo_calc_Leave(sender As Object, e As EventArgs) Handles Combo_calc.Leave
        Put_Data()
    End Sub

    Private Sub Combo_calc_TextChanged(sender As Object, e As EventArgs) Handles Combo_calc.TextChanged

    End Sub

    Private Sub Combo_pos_Enter(sender As Object, e As EventArgs) Handles Combo_pos.Enter
        Label_Gir.Text = "★拾い方法の指定"
    End Sub

    ''' <summary>
    ''' Enter, Right and Left all move focus on to spn_siki, and Left and Right are first marked
    ''' handled so the combo ignores them.
    ''' </summary>
    Private Sub Combo_pos_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Combo_pos.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else

            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Left) Or (eventArgs.KeyCode = System.Windows.Forms.Keys.Right) Then
                eventArgs.Handled = True
            End If

            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter) Then
                spn_siki.Focus()
            End If
            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Right) Then
                spn_siki.Focus()
            End If
            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Left) Then
                spn_siki.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Set_Color gets the same "柱位置" key on leaving and on every text change.
    ''' </summary>
    Private Sub Combo_pos_Leave(sender As Object, e As EventArgs) Handles Combo_pos.Leave
        Set_Color("柱位置")
        Put_Data()
    End Sub

    Private Sub Combo_pos_TextChanged(sender As Object, e As EventArgs) Handles Combo_pos.TextChanged
        Set_Color("柱位置")
    End Sub

    ''' <summary>
    ''' A blank field gets four spaces and all its text is selected, so the first key typed replaces
    ''' them. The Leave handler trims the spaces off again, so a field left untouched ends up empty.
    ''' The same pattern is used by the other text fields below.
    ''' </summary>
    Private Sub Spn_siki_Enter(sender As Object, e As EventArgs) Handles spn_siki.Enter
        If Len(Trim(spn_siki.Text)) <= 0 Then
            spn_siki.Text = "    "
        End If
        spn_siki.SelectAll()
    End Sub

    ''' <summary>
    ''' Up, Down and Return move focus at once, but Right and Left only leave the box when the caret
    ''' is already at the end or the start. This lets them move the caret inside the text first. For
    ''' the text "1200" with the caret after the last 0, SelectionStart is 4, which equals Len, so
    ''' Right goes to spnl.
    ''' </summary>
    Private Sub Spn_siki_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles spn_siki.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If (KeyCode = System.Windows.Forms.Keys.Up) Then
                Combo_pos.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.Return) Then
                spnl.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Right) Then
                If spn_siki.SelectionStart = Len(spn_siki.Text) Then
                    spnl.Focus()
                End If
            End If
            If (KeyCode = System.Windows.Forms.Keys.Left) Then
                If spn_siki.SelectionStart = 0 Then
                    Combo_pos.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trimming before Put_Data removes the padding spaces added by the Enter handler.
    ''' </summary>
    Private Sub Spn_siki_Leave(sender As Object, e As EventArgs) Handles spn_siki.Leave
        spn_siki.Text = Trim(spn_siki.Text)
        Put_Data()
    End Sub

    Private Sub Spnl_Enter(sender As Object, e As EventArgs) Handles spnl.Enter
        If Len(Trim(spnl.Text)) <= 0 Then
            spnl.Text = "    "
        End If
        spnl.SelectAll()

        Set_Color("スパン")
        Label_Gir.Text = "★拾い対称の梁の通り間の長さ、省略可(自動計算しないなら)"
    End Sub

    ''' <summary>
    ''' Up from spnl goes to inam, while Left at the start of the caret goes back to spn_siki.
    ''' </summary>
    Private Sub Spnl_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles spnl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If (KeyCode = System.Windows.Forms.Keys.Up) Then
                inam.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.Return) Then
                Center_l.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Right) Then
                If spnl.SelectionStart = Len(spnl.Text) Then
                    Center_l.Focus()
                End If
            End If
            If (KeyCode = System.Windows.Forms.Keys.Left) Then
                If spnl.SelectionStart = 0 Then
                    spn_siki.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub Spnl_Leave(sender As Object, e As EventArgs) Handles spnl.Leave
        spnl.Text = Trim(spnl.Text)
        Put_Data()
    End Sub

    Private Sub Center_l_Enter(sender As Object, e As EventArgs) Handles Center_l.Enter
        If Len(Trim(Center_l.Text)) <= 0 Then
            Center_l.Text = "    "
        End If
        Center_l.SelectAll()
        Set_Color("内法")
        Label_Gir.Text = "★拾い対称の柱の内法長さ、必須"
    End Sub

    Private Sub Center_l_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Center_l.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If (KeyCode = System.Windows.Forms.Keys.Up) Then
                spnl.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.Return) Then
                jnt.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Right) Then
                ' Down and Return go to jnt, and so does Right at the end of the text.
                If Center_l.SelectionStart = Len(Center_l.Text) Then

                    jnt.Focus()
                End If
            End If
            If (KeyCode = System.Windows.Forms.Keys.Left) Then
                If Center_l.SelectionStart = 0 Then

                    spnl.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Center_l_Leave(sender As Object, e As EventArgs) Handles Center_l.Leave
        Center_l.Text = Trim(Center_l.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' Entering jnt sets master_nam to "継手" and reloads the list with Set_List_master. A later
    ''' List_mas click then writes the name before "__" into jnt and moves focus to jnt_Lvl.
    ''' </summary>
    Private Sub Jnt_Enter(sender As Object, e As EventArgs) Handles jnt.Enter
        If Len(Trim(jnt.Text)) <= 0 Then
            jnt.Text = "    "
        End If
        jnt.SelectAll()
        Set_Color("継手")
        Label_Gir.Text = "★ｉ端継手ﾘｽﾄを入力"
        master_nam = "継手"
        Set_List_master()
    End Sub

    Private Sub Jnt_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles jnt.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If (KeyCode = System.Windows.Forms.Keys.Up) Then
                Center_l.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.Return) Then
                jnt_Lvl.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Right) Then
                If jnt.SelectionStart = Len(jnt.Text) Then

                    jnt_Lvl.Focus()
                End If
            End If
            If (KeyCode = System.Windows.Forms.Keys.Left) Then
                If jnt.SelectionStart = 0 Then

                    Center_l.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the joint name is blank, its height jnt_Lvl and Edge_il are also cleared before
    ''' Put_Data, so no leftover values are passed on for a joint that no longer exists.
    ''' </summary>
    Private Sub Jnt_Leave(sender As Object, e As EventArgs) Handles jnt.Leave
        jnt.Text = Trim(jnt.Text)
        If Len(Trim(jnt.Text)) <= 0 Then
            jnt_Lvl.Text = ""
            Edge_il.Text = ""
        End If
        Put_Data()
    End Sub
    Private Sub Jnt_lvl_Enter(sender As Object, e As EventArgs) Handles jnt_Lvl.Enter
        If Len(Trim(jnt_Lvl.Text)) <= 0 Then
            jnt_Lvl.Text = "    "
        End If
        jnt_Lvl.SelectAll()
        Set_Color("継手")
        Label_Gir.Text = "★継手高さ入力"
    End Sub

    Private Sub Jnt_lvl_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles jnt_Lvl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If (KeyCode = System.Windows.Forms.Keys.Up) Then
                jnt.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.Return) Then
                Edge_il.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Right) Then
                If jnt_Lvl.SelectionStart = Len(jnt_Lvl.Text) Then

                    Edge_il.Focus()
                End If
            End If
            If (KeyCode = System.Windows.Forms.Keys.Left) Then
                If jnt_Lvl.SelectionStart = 0 Then

                    jnt.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub JntlL_Leave(sender As Object, e As EventArgs) Handles jnt_Lvl.Leave
        jnt_Lvl.Text = Trim(jnt_Lvl.Text)
        Put_Data()
    End Sub

    Private Sub Edge_il_Enter(sender As Object, e As EventArgs) Handles Edge_il.Enter
        If Len(Trim(Edge_il.Text)) <= 0 Then
            Edge_il.Text = "    "
        End If
        Edge_il.SelectAll()
        Set_Color("継手")
        Label_Gir.Text = "★継手下部の内法長さ"
    End Sub

    Private Sub Edge_il_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Edge_il.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If (KeyCode = System.Windows.Forms.Keys.Up) Then
                jnt_Lvl.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.Return) Then
                bpl_nam.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Right) Then
                If Edge_il.SelectionStart = Len(Edge_il.Text) Then

                    bpl_nam.Focus()
                End If
            End If
            If (KeyCode = System.Windows.Forms.Keys.Left) Then
                If Edge_il.SelectionStart = 0 Then

                    jnt_Lvl.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Edge_il_Leave(sender As Object, e As EventArgs) Handles Edge_il.Leave
        Edge_il.Text = Trim(Edge_il.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' Sets master_nam to "BPL" so List_mas clicks fill bpl_nam. Set_Color gets an empty key here.
    ''' </summary>
    Private Sub Bpl_nam_Enter(sender As Object, e As EventArgs) Handles bpl_nam.Enter
        If Len(Trim(bpl_nam.Text)) <= 0 Then
            bpl_nam.Text = "    "
        End If
        bpl_nam.SelectAll()
        Set_Color("")
        Label_Gir.Text = "★柱脚リスト"
        master_nam = "BPL"
        Set_List_master()
    End Sub

    Private Sub Bpl_nam_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles bpl_nam.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If (KeyCode = System.Windows.Forms.Keys.Up) Then
                Edge_il.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.Return) Then
                bpl_lvl.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Right) Then
                If bpl_nam.SelectionStart = Len(bpl_nam.Text) Then

                    bpl_lvl.Focus()
                End If
            End If
            If (KeyCode = System.Windows.Forms.Keys.Left) Then
                If bpl_nam.SelectionStart = 0 Then

                    Edge_il.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Bpl_nam_Leave(sender As Object, e As EventArgs) Handles bpl_nam.Leave
        bpl_nam.Text = Trim(bpl_nam.Text)
        Put_Data()
    End Sub

    Private Sub Bpl_lvl_Enter(sender As Object, e As EventArgs) Handles bpl_lvl.Enter
        If Len(Trim(bpl_lvl.Text)) <= 0 Then
            bpl_lvl.Text = "    "
        End If
        bpl_lvl.SelectAll()
        Set_Color("")
        Label_Gir.Text = "★BPL下端レベル"
    End Sub

    ''' <summary>
    ''' Down, Return, or Right at the end of the text leave the field chain and move to
    ''' DataGridView2.
    ''' </summary>
    Private Sub Bpl_lvl_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles bpl_lvl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If (KeyCode = System.Windows.Forms.Keys.Up) Then
                bpl_nam.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.Return) Then
                DataGridView2.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Right) Then
                If bpl_lvl.SelectionStart = Len(bpl_lvl.Text) Then

                    DataGridView2.Focus()
                End If
            End If
            If (KeyCode = System.Windows.Forms.Keys.Left) Then
                If bpl_lvl.SelectionStart = 0 Then
                    bpl_nam.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Bpl_lvl_Leave(sender As Object, e As EventArgs) Handles bpl_lvl.Leave
        bpl_lvl.Text = Trim(bpl_lvl.Text)
        Put_Data()
    End Sub

    ''' <summary>
    ''' Sets master_nam to "直交梁j端", so a List_mas pick writes the ten-character code into buz_j and
    ''' moves focus to lvl_j.
    ''' </summary>
    Private Sub Buz_j_Enter(sender As Object, e As EventArgs) Handles buz_j.Enter
        If Len(Trim(buz_j.Text)) <= 0 Then
            buz_j.Text = "    "
        End If
        buz_j.SelectAll()
        Label_Gir.Text = "★当該柱の頂部に取り付く梁符号"
        master_nam = "直交梁j端"
        Set_List_master()
    End Sub

    ''' <summary>
    ''' Up, and Left at the start of the caret, go to spn_siki.
    ''' </summary>
    Private Sub Buz_j_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles buz_j.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If (KeyCode = System.Windows.Forms.Keys.Up) Then
                spn_siki.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.Return) Then
                lvl_j.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Right) Then
                If buz_j.SelectionStart = Len(buz_j.Text) Then
                    lvl_j.Focus()
                End If
            End If
            If (KeyCode = System.Windows.Forms.Keys.Left) Then
                If buz_j.SelectionStart = 0 Then
                    spn_siki.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When buz_j is blank, the level, Label_Gj, the direction combo and both j端 仕口 fields are
    ''' cleared too, so Put_Data gets no j端 values without a beam code.
    ''' </summary>
    Private Sub Buz_j_Leave(sender As Object, e As EventArgs) Handles buz_j.Leave
        buz_j.Text = Trim(buz_j.Text)
        If Len(Trim(buz_j.Text)) <= 0 Then
            lvl_j.Text = ""
            Label_Gj.Text = ""
            Combo_yoko_j.Text = ""
            sig_j.Text = ""
            Combo_sig_j.Text = ""
        End If
        Put_Data()
    End Sub

    ''' <summary>
    ''' Setting master_nam to empty means a List_mas click made while here matches no branch and
    ''' only calls Put_Data.
    ''' </summary>
    Private Sub Lvl_j_Enter(sender As Object, e As EventArgs) Handles lvl_j.Enter
        If Len(Trim(lvl_j.Text)) <= 0 Then
            lvl_j.Text = "    "
        End If
        lvl_j.SelectAll()
        Label_Gir.Text = "★当該柱の頂部に取り付く梁の天端ﾚﾍﾞﾙ"
        master_nam = ""
        Set_List_master()
    End Sub

    Private Sub Lvl_j_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles lvl_j.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If (KeyCode = System.Windows.Forms.Keys.Up) Then
                buz_j.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Down) Or (KeyCode = System.Windows.Forms.Keys.Return) Then
                Combo_yoko_j.Focus()
            End If
            If (KeyCode = System.Windows.Forms.Keys.Right) Then
                If lvl_j.SelectionStart = Len(lvl_j.Text) Then
                    Combo_yoko_j.Focus()
                End If
            End If
            If (KeyCode = System.Windows.Forms.Keys.Left) Then
                If lvl_j.SelectionStart = 0 Then
                    buz_j.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Lvl_j_Leave(sender As Object, e As EventArgs) Handles lvl_j.Leave
        lvl_j.Text = Trim(lvl_j.Text)
        Put_Data()
    End Sub

    Private Sub Combo_yoko_j_Enter(sender As Object, e As EventArgs) Handles Combo_yoko_j.Enter
        Label_Gir.Text = "★当該柱の頂部に取り付く梁の向き"
    End Sub

    ''' <summary>
    ''' Left goes back to lvl_j, and Enter or Right goes forward to sig_j. Both arrows are marked
    ''' handled first so the combo does not act on them.
    ''' </summary>
    Private Sub Combo_yoko_j_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Combo_yoko_j.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else

            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Left) Or (eventArgs.KeyCode = System.Windows.Forms.Keys.Right) Then
                eventArgs.Handled = True
            End If

            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter) Then
                sig_j.Focus()
            End If
            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Right) Then
                sig_j.Focus()
            End If
            If (eventArgs.KeyCode = System.Windows.Forms.Keys.Left) Then
                lvl_j.Focus()
            End If
        End If
    End Sub

    Private Sub Combo_yoko_j_Leave(sender As Object, e As EventArgs) Handles Combo_yoko_j.Leave
        Put_Data()
    End Sub

    ''' <summary>
    ''' Pads a blank field with four spaces like the other fields. It sets master_nam to "仕口j端", so
    ''' a pick fills sig_j with the name before "__".
    ''' </summary>
    Private Sub Sig_j_Enter(sender As Object, e As EventArgs) Handles sig_j.Enter
        If Len(Trim(sig_j.Text)) <= 0 Then
            sig_j.Text = "    "
        End If

        Label_Gir.Text = "★当該梁のｉ端の仕口符号"
        master_nam = "仕口j端"
        Set_List_master()
    End Sub


End Class
