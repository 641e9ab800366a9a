' Handles data entry on this form: a grid of rows keyed by column 0, a pick list (List_mas) and a
' ring of ten text boxes. Entering a grid cell or certain text boxes sets the shared
' master_Position and refills List_mas through Set_List_master. Clicking a list entry writes it
' back to the grid cell or text box that master_Position names, on the row saved in
' DataGrid1_Cell_Y by the last CellEnter. So master_Position must be set before the list is filled
' or clicked. Nearly every edit, toggle and text-box Leave ends in Put_Data, and a leading "×" in
' column 2 marks a row as switched off and paints it gray.
Partial Public Class Form_RcKobetu_Fnd
    Inherits System.Windows.Forms.Form

#Region "マウス右クリック使用準備"

    ''' <summary>
    ''' For each selected row with a non-blank column 2, toggles a leading "×" and recolors the row,
    ''' then calls Put_Data once for that row. For example, "A" becomes "×A" and the row turns gray,
    ''' "×A" becomes "A", and a lone "×" becomes "". Rows whose column 2 is blank are skipped and
    ''' not saved.
    ''' </summary>
    Private Sub OnoffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnoffToolStripMenuItem.Click

        Dim R_Cell As DataGridViewRow
        Dim y As Integer

        For Each R_Cell In DataGridView1.SelectedRows

            ' Making the row current raises CellEnter, which updates DataGrid1_Cell_X/Y and
            ' check_Top_no, and leaves CurrentCellAddress on this row while Put_Data runs.
            DataGridView1.CurrentCell = DataGridView1(0, R_Cell.Index)
            If Len(Trim(DataGridView1(2, R_Cell.Index).Value)) > 0 Then
                If Mid(DataGridView1(2, R_Cell.Index).Value, 1, 1) = "×" Then
                    If Len(Trim(DataGridView1(2, R_Cell.Index).Value)) > 1 Then
                        DataGridView1(2, R_Cell.Index).Value = Mid(DataGridView1(2, R_Cell.Index).Value, 2)
                    Else
                        DataGridView1(2, R_Cell.Index).Value = ""
                    End If
                    ' Restores the normal scheme, the same one CellEndEdit applies: column 0
                    ' LightGreen, 1 LightYellow, 5 LightCyan, all others White. Grid1_Col_n is an
                    ' inclusive bound, so it must be the last valid column index.
                    For y = 0 To Grid1_Col_n
                        If y = 0 Then
                            DataGridView1(y, R_Cell.Index).Style.BackColor = Color.LightGreen

                        ElseIf y = 1 Then
                            DataGridView1(y, R_Cell.Index).Style.BackColor = Color.LightYellow
                        ElseIf y = 5 Then
                            DataGridView1(y, R_Cell.Index).Style.BackColor = Color.LightCyan
                        Else
                            DataGridView1(y, R_Cell.Index).Style.BackColor = Color.White
                        End If
                    Next

                Else

                    DataGridView1(2, R_Cell.Index).Value = "×" & DataGridView1(2, R_Cell.Index).Value
                    For y = 0 To Grid1_Col_n

                        DataGridView1(y, R_Cell.Index).Style.BackColor = Color.LightGray

                    Next

                End If
                Put_Data()
            End If
        Next
    End Sub

#End Region

#Region "DataGridView1イベント処理（データ入力方法）"

    ''' <summary>
    ''' Records the entered cell in DataGrid1_Cell_X/Y, which List_mas_Click uses as its target row.
    ''' It also keeps the key's value at entry in check_Top_no, which CellEndEdit compares against
    ''' to refuse a key change.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y
        check_Top_no = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)

        ' A blank key calls Clr_Text("0"), and the new row also calls Clr_Text("1"). A new row
        ' usually has a blank key, so both run in that order.
        If Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 = False Then
            Clr_Text("0")
        End If

        If DataGridView1.CurrentRow.IsNewRow = True Then
            Clr_Text("1")
        End If

        Select Case DataGrid1_Cell_X

            Case 0, 5

                ' Columns 0 and 5 get the IME switched off; the other columns leave ImeMode as it
                ' was.
                DataGridView1.ImeMode = ImeMode.Off

        End Select

        Top_select = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)

        If Len(Trim(Top_select)) > 0 Then
            ' Manual_Kutai_Get runs on every cell entry whose row has a non-blank key, with the
            ' trimmed key and an empty second argument.
            Manual_Kutai_Get(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value), "")
        End If
        '-----------------------------------------
        '品名選択のための定数設定
        '品名（基礎）"1-1"　品名（基礎梁）"1-3"  品名（柱）"2-1"　品名（梁）"3-1"〜"3-4"
        '-----------------------------------------

        If DataGridView1.CurrentCellAddress.X = 1 Then

            ' Columns map to list sources: 1 → "1-1", 6 → "1-6", 3 → "1-3", 4 → "1-4". Entering
            ' any other column keeps the previous master_Position and list contents.
            master_Position = "1-1"
            Set_List_master()

        ElseIf DataGridView1.CurrentCellAddress.X = 6 Then

            master_Position = "1-6"
            Set_List_master()

        ElseIf DataGridView1.CurrentCellAddress.X = 3 Then

            master_Position = "1-3"
            Set_List_master()

        ElseIf DataGridView1.CurrentCellAddress.X = 4 Then

            master_Position = "1-4"
            Set_List_master()

        End If

        If DataGridView1.CurrentCellAddress.X = 4 Then

            ' When column 4 is entered blank while column 3 has a value, column 3 is copied into
            ' it and saved. For example, column 3 "X" with an empty column 4 gives column 4 "X".
            If Len(Trim(DataGridView1(3, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then

                If Len(Trim(DataGridView1(4, DataGridView1.CurrentCellAddress.Y).Value)) > 0 = False Then

                    DataGridView1(4, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1(3, DataGridView1.CurrentCellAddress.Y).Value
                    Put_Data()

                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' When Edit_On_New_Row returns True the handler stops at once, with no validation, recoloring
    ''' or save.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
        Dim j As Int16

        ' Validates the key column in three steps: blank, changed and duplicate. The first two
        ' exit before the recoloring and Put_Data below.
        If DataGridView1.CurrentCellAddress.X = 0 Then

            '⛔区分番号未入力チェック
            If Not Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then

                ans = Windows.Forms.MessageBox.Show("区分番号が空白です <warning!>", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                ' Clearing check_Top_no means the next edit of this key is not treated as a change
                ' of an existing key.
                check_Top_no = ""
                Exit Sub

            End If
            '⛔区分番号変更チェック
            If Len(Trim(check_Top_no)) > 0 And Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then

                ' The trimmed new value is compared with the value captured at CellEnter. Entering
                ' "A1", leaving, then changing it to "A2" shows the warning and puts "A1" back.
                If Trim(check_Top_no) <> Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) Then

                    ans = Windows.Forms.MessageBox.Show("既に入力済の区分番号は変更できません <warning! " & DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value = check_Top_no
                    Exit Sub

                End If
            End If

            '⛔区分番号重複チェック!!
            Dim cnt_Top_no As Int16

            Dim flag As Boolean = False

            ' Scans every other row, including the new row if the grid shows one, using trimmed
            ' comparison. The Int16 counter overflows past 32767 rows. On a match the key is
            ' blanked and Clr_Text(0) runs, but unlike the checks above, execution falls through
            ' to recoloring and Put_Data.
            For cnt_Top_no = 0 To DataGridView1.RowCount - 1

                If cnt_Top_no <> DataGridView1.CurrentCellAddress.Y Then

                    If Trim(DataGridView1(0, cnt_Top_no).Value) = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) Then

                        ans = Windows.Forms.MessageBox.Show("区分番号が重複しています <warning! " & DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                        DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value = ""
                        check_Top_no = ""
                        Clr_Text(0)

                        Exit For

                    End If
                End If
            Next cnt_Top_no

        ElseIf DataGridView1.CurrentCellAddress.X = 1 Then


            ' A column 1 edit copies the trimmed value into ffu before Set_Fnd_Ele runs.
            ffu.Text = Trim(DataGridView1(1, DataGridView1.CurrentCellAddress.Y).Value)
            Set_Fnd_Ele()

        End If

        ' Recolors only the current row: gray when column 2 starts with "×", otherwise the normal
        ' scheme.
        If Mid(DataGridView1(2, DataGridView1.CurrentCellAddress.Y).Value, 1, 1) = "×" Then
            For j = 0 To Grid1_Col_n

                DataGridView1(j, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGray

            Next
        Else

            For j = 0 To Grid1_Col_n

                DataGridView1(j, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.White

            Next

            ' The key columns are set after the white fill, so the fill does not overwrite them.
            DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightGreen
            DataGridView1(1, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightYellow
            DataGridView1(5, DataGridView1.CurrentCellAddress.Y).Style.BackColor = Color.LightCyan


        End If
        Put_Data()

    End Sub
    ''' <summary>
    ''' Draws a 1-based row number in each data row's header (column index -1); the column header
    ''' row has RowIndex -1 and keeps default painting. For RowIndex 0, "1" is drawn right-aligned
    ''' and vertically centered in the header inset by 2 pixels. Handled = True stops the default
    ''' paint from drawing over it.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim r As New Rectangle(e.CellBounds.Left, e.CellBounds.Top, _
                e.CellBounds.Width, e.CellBounds.Height)
            r.Inflate(-2, -2)

            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, r, e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds List_mas from the master arrays chosen by master_Position. Each loop runs from 0 to
    ''' its count field inclusive and skips blank names. A position matching no branch leaves the
    ''' list empty.
    ''' </summary>
    Private Sub Set_List_master()  '品名ﾘｽﾄに品名を設定する()
        Dim i As Int16
        Dim master_No As Integer
        Dim Start_Position As String
        master_No = 99
        Start_Position = ""

        ' Sorting is turned off so entries keep array order.
        List_mas.Sorted = False

        List_mas.Items.Clear()

        If master_Position = "1-1" Then

            For i = 0 To Fnd_n

                If Len(Trim(Fnd_fu(i))) > 0 Then

                    ' Entries are built as code, a space, then width "×" depth, each passed
                    ' through FixStr. List_mas_Click reads the code back as the first ten
                    ' characters, the width requested here.
                    Dim F_No As String = FixStr(Fnd_fu(i), 10)
                    Dim B_No As String = FixStr(Fnd_bb(i), 4)
                    Dim D_No As String = FixStr(Fnd_dd(i), 4)

                    List_mas.Items.Add(F_No & " " & B_No & "×" & D_No)

                End If
            Next

        ElseIf master_Position = "1-3" Or master_Position = "1-4" Then

            ' "1-3" and "1-4" share the same name list; entries are added unformatted.
            For i = 0 To rc_vol_Z_nam_n

                If Len(Trim(rc_vol_Z_nam(i))) > 0 Then

                    List_mas.Items.Add(rc_vol_Z_nam(i))

                End If
            Next

        ElseIf master_Position = "1-6" Then

            ' The "1-6" list, used for grid column 6.
            For i = 0 To mas_Koj_kbn_n

                If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then


                    If Len(Trim(mas_Koj_kbn_nam(i))) > 0 Then

                        List_mas.Items.Add(mas_Koj_kbn_nam(i))


                    End If

                End If

            Next

        ElseIf master_Position = "2-1" Then

            ' The "2-1" list, set when cfu gains focus.
            For i = 0 To Col_n

                If Len(Trim(Col_fu(i))) > 0 Then

                    Dim F_No As String = FixStr(Col_fu(i), 10)
                    Dim B_No As String = FixStr(Col_bb(i), 4)
                    Dim D_No As String = FixStr(Col_dd(i), 4)

                    List_mas.Items.Add(F_No & " " & B_No & "×" & D_No)

                End If
            Next

        ElseIf Mid(master_Position, 1, 1) = "3" Then

            ' Any position starting with "3" (the four beam boxes) shows the same beam list.
            For i = 0 To Gir_n

                If Len(Trim(Gir_fu(i))) > 0 Then

                    Dim F_No As String = FixStr(Gir_fu(i), 10)
                    Dim B_No As String = FixStr(Gir_bb(i), 4)
                    Dim D_No As String = FixStr(Gir_dd(i), 4)

                    List_mas.Items.Add(F_No & " " & B_No & "×" & D_No)

                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Applies the clicked entry to the target that master_Position names, on row DataGrid1_Cell_Y
    ''' from the last CellEnter. Kouhin_Buffer is the whole trimmed entry. Shin_Buffer is the
    ''' trimmed first ten characters, but only when the entry is at least ten characters long;
    ''' otherwise it stays "".
    ''' </summary>
    Private Sub List_mas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_mas.Click
        Dim Kouhin_Buffer As String
        If List_mas.SelectedIndex < 0 Then Exit Sub
        Kouhin_Buffer = Trim(List_mas.Items(List_mas.SelectedIndex))

        Dim Shin_Buffer As String
        Shin_Buffer = ""

        If Not Len(Trim(Kouhin_Buffer)) < 10 Then

            Shin_Buffer = Trim(Mid(Kouhin_Buffer, 1, 10))

        End If
        If Len(Trim(Kouhin_Buffer)) > 0 Then

            If master_Position = "1-1" Then

                ' The current cell moves to column 2 first, then column 1 receives the code and
                ' column 2 opens for editing. Moving the cell raises CellEnter, which updates
                ' DataGrid1_Cell_X.
                DataGridView1.CurrentCell = DataGridView1(2, DataGrid1_Cell_Y)
                DataGridView1(1, DataGrid1_Cell_Y).Value = Shin_Buffer

                DataGridView1.BeginEdit(True)

                Set_Fnd_Ele()

            ElseIf master_Position = "1-3" Then
                ' The current cell moves to column 4 before column 3 is written. The CellEnter
                ' this raises sets master_Position to "1-4" and sees the old column 3 value for
                ' its copy into a blank column 4.
                DataGridView1.CurrentCell = DataGridView1(4, DataGrid1_Cell_Y)
                DataGridView1(3, DataGrid1_Cell_Y).Value = Kouhin_Buffer

                ' znam shows the chosen name with a "▽" prefix.
                znam.Text = "▽" & Kouhin_Buffer

            ElseIf master_Position = "1-4" Then
                ' Moving to column 5 raises CellEnter, which turns the IME off before editing
                ' starts.
                DataGridView1.CurrentCell = DataGridView1(5, DataGrid1_Cell_Y)
                DataGridView1(4, DataGrid1_Cell_Y).Value = Kouhin_Buffer

                DataGridView1.BeginEdit(True)
            ElseIf master_Position = "1-6" Then
                ' Column 6 is written in place; the current cell does not move and no edit starts.
                DataGridView1(6, DataGrid1_Cell_Y).Value = Kouhin_Buffer
            ElseIf master_Position = "2-1" Then

                ' For text-box targets, the code is written into the box and passed to its element
                ' setter right away, not only on Leave.
                cfu.Text = Shin_Buffer

                Set_Col_Ele(cfu.Text)

            ElseIf master_Position = "3-1" Then

                gfu_L.Text = Shin_Buffer
                Set_Gir_Ele(gfu_L.Text)

            ElseIf master_Position = "3-2" Then

                gfu_R.Text = Shin_Buffer
                Set_Gir_Ele(gfu_R.Text)

            ElseIf master_Position = "3-3" Then

                gfu_U.Text = Shin_Buffer
                Set_Gir_Ele(gfu_U.Text)

            ElseIf master_Position = "3-4" Then

                gfu_D.Text = Shin_Buffer
                Set_Gir_Ele(gfu_D.Text)
            End If
            ' Saves after any non-blank selection, whatever the target.
            Put_Data()

        End If

    End Sub


#End Region



#Region "Label名処理（データ入力方法）"

#Region "基礎ﾚﾍﾞﾙ"

    ''' <summary>
    ''' The first box of the ring. On entry, a blank or whitespace-only box is reset to four spaces
    ''' and all text is selected so typing replaces it. Every box in the ring does the same.
    ''' </summary>
    Private Sub Flv_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles flv.Enter

        Label_Color_Set("基礎ﾚﾍﾞﾙ")

        If Not Len(Trim(flv.Text)) > 0 Then

            flv.Text = "    "

        End If

        flv.SelectAll()

    End Sub


    ''' <summary>
    ''' Key codes: 35 End closes the form; 40 Down and 13 Enter move on to cfu; 39 Right moves only
    ''' when the caret is at the end of the text. Up and Left are not handled here.
    ''' </summary>
    Private Sub Flv_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles flv.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case 35 'END key
                Me.Close()
            Case 40, 13
                cfu.Focus()
            Case 39
                If flv.SelectionStart = Len(flv.Text) Then
                    cfu.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Each box saves on Leave.
    ''' </summary>
    Private Sub Flv_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles flv.Leave

        Put_Data()

    End Sub

#End Region

#Region "柱配筋（ｻｲｽﾞ）"

    ''' <summary>
    ''' Runs Data_Check and sets "2-1", so the list shows column entries, and a click writes the
    ''' code into cfu.
    ''' </summary>
    Private Sub Cfu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfu.Enter

        Label_Color_Set("柱")
        Data_Check()
        If Not Len(Trim(cfu.Text)) > 0 Then

            cfu.Text = "    "

        End If
        cfu.SelectAll()
        master_Position = "2-1"
        Set_List_master()
    End Sub

    ''' <summary>
    ''' 38 Up, or 37 Left with the caret at position 0, goes back to flv. Down, Enter, or Right at
    ''' the end goes on to gfu_L.
    ''' </summary>
    Private Sub Cfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case 35 'END key
                Me.Close()
            Case 38
                flv.Focus()
            Case 40, 13
                gfu_L.Focus()
            Case 39
                If cfu.SelectionStart = Len(cfu.Text) Then
                    gfu_L.Focus()
                End If
            Case 37
                If cfu.SelectionStart = 0 Then
                    flv.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Set_Col_Ele runs with the box text before Put_Data, so the save follows the element update.
    ''' </summary>
    Private Sub Cfu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfu.Leave
        Set_Col_Ele(cfu.Text)
        Put_Data()

    End Sub

#End Region

#Region "左梁配筋（上下）"

    ''' <summary>
    ''' Sets "3-1": the beam list appears and a click writes into gfu_L.
    ''' </summary>
    Private Sub Gfu_L_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfu_L.Enter


        Label_Color_Set("左梁")
        Data_Check()
        If Not Len(Trim(gfu_L.Text)) > 0 Then

            gfu_L.Text = "    "

        End If
        gfu_L.SelectAll()
        master_Position = "3-1"
        Set_List_master()


    End Sub

    ''' <summary>
    ''' Back to cfu; forward to glv_L.
    ''' </summary>
    Private Sub Gfu_L_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfu_L.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case 35 'END key
                Me.Close()
            Case 38
                cfu.Focus()
            Case 40, 13
                glv_L.Focus()
            Case 39
                If gfu_L.SelectionStart = Len(gfu_L.Text) Then
                    glv_L.Focus()
                End If
            Case 37
                If gfu_L.SelectionStart = 0 Then
                    cfu.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Set_Gir_Ele runs before the save, as for the other three beam boxes.
    ''' </summary>
    Private Sub Gfu_L_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfu_L.Leave
        Set_Gir_Ele(gfu_L.Text)
        Put_Data()

    End Sub

#End Region

#Region "左梁配筋（ｻｲｽﾞ）"

    ''' <summary>
    ''' master_Position is not changed here, so the list still targets gfu_L ("3-1") while this box
    ''' has focus.
    ''' </summary>
    Private Sub Glv_L_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glv_L.Enter

        Label_Color_Set("左梁")
        Data_Check()
        If Not Len(Trim(glv_L.Text)) > 0 Then

            glv_L.Text = "    "

        End If
        glv_L.SelectAll()
    End Sub

    ''' <summary>
    ''' Back to gfu_L; forward to gfu_R.
    ''' </summary>
    Private Sub Glv_L_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles glv_L.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case 35 'END key
                Me.Close()
            Case 38
                gfu_L.Focus()
            Case 40, 13
                gfu_R.Focus()
            Case 39
                If glv_L.SelectionStart = Len(glv_L.Text) Then
                    gfu_R.Focus()
                End If
            Case 37
                If glv_L.SelectionStart = 0 Then
                    gfu_L.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Saves only; no element update for this box.
    ''' </summary>
    Private Sub Glv_L_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles glv_L.Leave

        Put_Data()

    End Sub

#End Region

#Region "右梁配筋（上下）"

    ''' <summary>
    ''' Sets "3-2" so list clicks write into gfu_R.
    ''' </summary>
    Private Sub Gfu_R_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfu_R.Enter


        Label_Color_Set("右梁")
        Data_Check()
        If Not Len(Trim(gfu_R.Text)) > 0 Then

            gfu_R.Text = "    "

        End If
        gfu_R.SelectAll()
        master_Position = "3-2"
        Set_List_master()

    End Sub

    ''' <summary>
    ''' Back to gfu_L, skipping glv_L; forward to glv_R.
    ''' </summary>
    Private Sub Gfu_R_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfu_R.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case 35 'END key
                Me.Close()
            Case 38
                gfu_L.Focus()
            Case 40, 13
                glv_R.Focus()
            Case 39
                If gfu_R.SelectionStart = Len(gfu_R.Text) Then
                    glv_R.Focus()
                End If
            Case 37
                If gfu_R.SelectionStart = 0 Then
                    gfu_L.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Updates beam elements from gfu_R, then saves.
    ''' </summary>
    Private Sub Gfu_R_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfu_R.Leave
        Set_Gir_Ele(gfu_R.Text)
        Put_Data()

    End Sub

#End Region

#Region "右梁配筋（ｻｲｽﾞ）"

    ''' <summary>
    ''' Leaves master_Position at "3-2", so list clicks still go to gfu_R.
    ''' </summary>
    Private Sub Glv_R_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glv_R.Enter

        Label_Color_Set("右梁")
        Data_Check()
        If Not Len(Trim(glv_R.Text)) > 0 Then

            glv_R.Text = "    "

        End If
        glv_R.SelectAll()
    End Sub

    ''' <summary>
    ''' Back to gfu_R; forward to gfu_U.
    ''' </summary>
    Private Sub Glv_R_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles glv_R.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case 35 'END key
                Me.Close()
            Case 38
                gfu_R.Focus()
            Case 40, 13
                gfu_U.Focus()
            Case 39
                If glv_R.SelectionStart = Len(glv_R.Text) Then
                    gfu_U.Focus()
                End If
            Case 37
                If glv_R.SelectionStart = 0 Then
                    gfu_R.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Saves only.
    ''' </summary>
    Private Sub Glv_R_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles glv_R.Leave

        Put_Data()

    End Sub

#End Region

#Region "上梁配筋（上下）"

    ''' <summary>
    ''' Sets "3-3" so list clicks write into gfu_U.
    ''' </summary>
    Private Sub Gfu_U_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfu_U.Enter
        Label_Color_Set("上梁")
        Data_Check()
        If Not Len(Trim(gfu_U.Text)) > 0 Then

            gfu_U.Text = "    "

        End If
        gfu_U.SelectAll()
        master_Position = "3-3"
        Set_List_master()

    End Sub

    ''' <summary>
    ''' Back to gfu_R, skipping glv_R; forward to glv_U.
    ''' </summary>
    Private Sub Gfu_U_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfu_U.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case 35 'END key
                Me.Close()
            Case 38
                gfu_R.Focus()
            Case 40, 13
                glv_U.Focus()
            Case 39
                If gfu_U.SelectionStart = Len(gfu_U.Text) Then
                    glv_U.Focus()
                End If
            Case 37
                If gfu_U.SelectionStart = 0 Then
                    gfu_R.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Updates beam elements from gfu_U, then saves.
    ''' </summary>
    Private Sub Gfu_U_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfu_U.Leave
        Set_Gir_Ele(gfu_U.Text)
        Put_Data()

    End Sub

#End Region

#Region "上梁配筋（ｻｲｽﾞ）"

    ''' <summary>
    ''' Leaves master_Position at "3-3", so list clicks still go to gfu_U.
    ''' </summary>
    Private Sub Glv_U_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glv_U.Enter

        Label_Color_Set("上梁")
        Data_Check()
        If Not Len(Trim(glv_U.Text)) > 0 Then

            glv_U.Text = "    "

        End If
        glv_U.SelectAll()
    End Sub

    ''' <summary>
    ''' Back to gfu_U; forward to gfu_D.
    ''' </summary>
    Private Sub Glv_U_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles glv_U.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case 35 'END key
                Me.Close()
            Case 38
                gfu_U.Focus()
            Case 40, 13
                gfu_D.Focus()
            Case 39
                If glv_U.SelectionStart = Len(glv_U.Text) Then
                    gfu_D.Focus()
                End If
            Case 37
                If glv_U.SelectionStart = 0 Then
                    gfu_U.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Saves only.
    ''' </summary>
    Private Sub Glv_U_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles glv_U.Leave

        Put_Data()

    End Sub

#End Region

#Region "下梁配筋（上下）"

    ''' <summary>
    ''' Sets "3-4" so list clicks write into gfu_D.
    ''' </summary>
    Private Sub Gfu_D_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfu_D.Enter
        Label_Color_Set("下梁")
        Data_Check()
        If Not Len(Trim(gfu_D.Text)) > 0 Then

            gfu_D.Text = "    "

        End If
        gfu_D.SelectAll()
        master_Position = "3-4"
        Set_List_master()

    End Sub

    ''' <summary>
    ''' Back to gfu_U, skipping glv_U; forward to glv_D.
    ''' </summary>
    Private Sub Gfu_D_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfu_D.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case 35 'END key
                Me.Close()
            Case 38
                gfu_U.Focus()
            Case 40, 13
                glv_D.Focus()
            Case 39
                If gfu_D.SelectionStart = Len(gfu_D.Text) Then
                    glv_D.Focus()
                End If
            Case 37
                If gfu_D.SelectionStart = 0 Then
                    gfu_U.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Updates beam elements from gfu_D, then saves.
    ''' </summary>
    Private Sub Gfu_D_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gfu_D.Leave
        Set_Gir_Ele(gfu_D.Text)
        Put_Data()

    End Sub

#End Region

#Region "下梁配筋（ｻｲｽﾞ）"

    ''' <summary>
    ''' Leaves master_Position at "3-4", so list clicks still go to gfu_D.
    ''' </summary>
    Private Sub Glv_D_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glv_D.Enter

        Label_Color_Set("下梁")
        Data_Check()
        If Not Len(Trim(glv_D.Text)) > 0 Then

            glv_D.Text = "    "

        End If
        glv_D.SelectAll()
    End Sub

    ''' <summary>
    ''' Back to gfu_D; Down, Enter, or Right at the end wraps around to flv, closing the ring.
    ''' </summary>
    Private Sub Glv_D_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles glv_D.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case 35 'END key
                Me.Close()
            Case 38
                gfu_D.Focus()
            Case 40, 13
                flv.Focus()
            Case 39
                If glv_D.SelectionStart = Len(glv_D.Text) Then
                    flv.Focus()
                End If
            Case 37
                If glv_D.SelectionStart = 0 Then
                    gfu_D.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Saves only.
    ''' </summary>
    Private Sub Glv_D_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles glv_D.Leave

        Put_Data()

    End Sub

#End Region
#End Region


End Class
