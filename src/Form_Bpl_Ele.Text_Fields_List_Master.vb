' Handles keyboard entry on the base-plate element form. On Enter each text field pads itself, and
' on Leave it trims itself and calls Put_data(0); arrow, Return, Home and End keys move focus
' between fields. On Enter a field also sets Master_Potision and Bui_Potision, two form-level
' strings that Set_ListBox_Master reads to fill ListBox_mas from a data file, a global name array
' or a fixed list. A click in ListBox_mas then uses Bui_Potision to choose which field receives
' the picked text and which field gets focus next, and it calls Put_data(0) again. Combo_master
' loads another list from a file chosen by name, and Combo_bpl_syu recolours the two groups of
' plate fields.
Partial Public Class Form_Bpl_Ele
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' rib_h0 is left out of the shared Leave handler at the end of the class, so this handler
    ''' alone trims it before Put_data(0) runs.
    ''' </summary>
    Private Sub Rib_h0_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles rib_h0.Leave
        rib_h0.Text = Trim(rib_h0.Text)
        Call Put_data(0)
    End Sub


    ''' <summary>
    ''' Blank text is replaced by four spaces and everything is selected, so the first keystroke
    ''' overwrites the padding; the Leave handler trims it off again. 材種 loads the steel grade file,
    ''' and RIB材種0 makes a list click write into rib_zai0 and then focus rib_t1.
    ''' </summary>
    Private Sub Rib_zai0_Enter(sender As System.Object, e As System.EventArgs) Handles rib_zai0.Enter
        If Len(Trim(rib_zai0.Text)) <= 0 Then rib_zai0.Text = "    "
        rib_zai0.SelectAll()
        Master_Potision = "材種"
        Bui_Potision = "RIB材種0"
        Set_ListBox_Master()
    End Sub

    ''' <summary>
    ''' End closes the form and Home jumps to bfu from any field; Up goes to the field before, and
    ''' Down or Return to the field after. Each key matches at most one of these separate If lines.
    ''' </summary>
    Private Sub Rib_zai0_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles rib_zai0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Up Then rib_h0.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then rib_n0.Focus()
        ' Left leaves the field only when the caret is already at the start, so inside the text it
        ' still moves the caret.
        If KeyCode = System.Windows.Forms.Keys.Left Then If rib_zai0.SelectionStart = 0 Then rib_h0.Focus()
    End Sub

    ''' <summary>
    ''' Trimming before Put_data(0) means the four-space padding added on Enter never reaches it.
    ''' </summary>
    Private Sub Rib_zai0_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles rib_zai0.Leave
        rib_zai0.Text = Trim(rib_zai0.Text)
        Call Put_data(0)
    End Sub


    ''' <summary>
    ''' An empty Master_Potision makes Set_ListBox_Master clear the list and return, because this
    ''' field has no master list.
    ''' </summary>
    Private Sub Rib_n0_Enter(sender As System.Object, e As System.EventArgs) Handles rib_n0.Enter
        If Len(Trim(rib_n0.Text)) <= 0 Then rib_n0.Text = "    "
        rib_n0.SelectAll()
        Master_Potision = ""
        Bui_Potision = ""
        Set_ListBox_Master()
    End Sub

    Private Sub Rib_n0_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles rib_n0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Up Then rib_zai0.Focus()
        ' Return acts like Down, so pressing Return after each entry walks rib_zai0, rib_n0 and
        ' then rib_t1.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then rib_t1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If rib_n0.SelectionStart = 0 Then rib_zai0.Focus()
    End Sub

    Private Sub Rib_n0_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles rib_n0.Leave
        rib_n0.Text = Trim(rib_n0.Text)
        Call Put_data(0)
    End Sub


    Private Sub Rib_t1_Enter(sender As System.Object, e As System.EventArgs) Handles rib_t1.Enter
        If Len(Trim(rib_t1.Text)) <= 0 Then rib_t1.Text = "    "
        rib_t1.SelectAll()
        Master_Potision = ""
        Bui_Potision = ""
        Set_ListBox_Master()
    End Sub

    Private Sub Rib_t1_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles rib_t1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        ' Up and Left go back to rib_t0, whose keys are handled by the shared Bpl_Fields_KeyDown.
        If KeyCode = System.Windows.Forms.Keys.Up Then rib_t0.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then rib_b1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If rib_t1.SelectionStart = 0 Then rib_t0.Focus()
    End Sub

    Private Sub Rib_t1_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles rib_t1.Leave
        rib_t1.Text = Trim(rib_t1.Text)
        Call Put_data(0)
    End Sub


    Private Sub Rib_b1_Enter(sender As System.Object, e As System.EventArgs) Handles rib_b1.Enter
        If Len(Trim(rib_b1.Text)) <= 0 Then rib_b1.Text = "    "
        rib_b1.SelectAll()
        Master_Potision = ""
        Bui_Potision = ""
        Set_ListBox_Master()
    End Sub

    Private Sub Rib_b1_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles rib_b1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Up Then rib_t1.Focus()
        ' rib_b1 sits between rib_t1 and rib_h1 in both directions, and Down or Return from here
        ' reaches rib_h1.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then rib_h1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If rib_b1.SelectionStart = 0 Then rib_t1.Focus()
    End Sub

    Private Sub Rib_b1_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles rib_b1.Leave
        rib_b1.Text = Trim(rib_b1.Text)
        Call Put_data(0)
    End Sub


    Private Sub Rib_h1_Enter(sender As System.Object, e As System.EventArgs) Handles rib_h1.Enter
        If Len(Trim(rib_h1.Text)) <= 0 Then rib_h1.Text = "    "
        rib_h1.SelectAll()
        Master_Potision = ""
        Bui_Potision = ""
        Set_ListBox_Master()
    End Sub

    Private Sub Rib_h1_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles rib_h1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Up Then rib_b1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then rib_zai1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If rib_h1.SelectionStart = 0 Then rib_b1.Focus()
    End Sub

    Private Sub Rib_h1_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles rib_h1.Leave
        rib_h1.Text = Trim(rib_h1.Text)
        Call Put_data(0)
    End Sub


    ''' <summary>
    ''' This is the same grade list as rib_zai0. Only Bui_Potision differs, so a list click lands in
    ''' rib_zai1 and moves on to std_nam.
    ''' </summary>
    Private Sub Rib_zai1_Enter(sender As System.Object, e As System.EventArgs) Handles rib_zai1.Enter
        If Len(Trim(rib_zai1.Text)) <= 0 Then rib_zai1.Text = "    "
        rib_zai1.SelectAll()
        Master_Potision = "材種"
        Bui_Potision = "RIB材種1"
        Set_ListBox_Master()
    End Sub

    Private Sub Rib_zai1_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles rib_zai1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Up Then rib_h1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then rib_n1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If rib_zai1.SelectionStart = 0 Then rib_h1.Focus()
    End Sub

    Private Sub Rib_zai1_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles rib_zai1.Leave
        rib_zai1.Text = Trim(rib_zai1.Text)
        Call Put_data(0)
    End Sub


    ''' <summary>
    ''' rib_n1 has no master list, so entering it leaves ListBox_mas empty.
    ''' </summary>
    Private Sub Rib_n1_Enter(sender As System.Object, e As System.EventArgs) Handles rib_n1.Enter
        If Len(Trim(rib_n1.Text)) <= 0 Then rib_n1.Text = "    "
        rib_n1.SelectAll()
        Master_Potision = ""
        Bui_Potision = ""
        Set_ListBox_Master()
    End Sub

    Private Sub Rib_n1_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles rib_n1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Up Then rib_zai1.Focus()
        ' Down or Return from rib_n1 leaves the rib group for the stud bolt name.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then std_nam.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If rib_n1.SelectionStart = 0 Then rib_zai1.Focus()
    End Sub

    Private Sub Rib_n1_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles rib_n1.Leave
        rib_n1.Text = Trim(rib_n1.Text)
        Call Put_data(0)
    End Sub

    ''' <summary>
    ''' ｽﾀｯﾄﾞﾎﾞﾙﾄ fills the list from std_Bolt_nam entries 0 to std_Bolt_n. A click writes the
    ''' chosen name here and moves to std_h.
    ''' </summary>
    Private Sub Std_nam_Enter(sender As System.Object, e As System.EventArgs) Handles std_nam.Enter
        If Len(Trim(std_nam.Text)) <= 0 Then std_nam.Text = "    "
        std_nam.SelectAll()
        Master_Potision = "ｽﾀｯﾄﾞﾎﾞﾙﾄ"
        Bui_Potision = "ｽﾀｯﾄﾞﾎﾞﾙﾄ"
        Set_ListBox_Master()
    End Sub

    Private Sub Std_nam_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles std_nam.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Up Then rib_t1.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then std_h.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If std_nam.SelectionStart = 0 Then rib_t1.Focus()
    End Sub

    Private Sub Std_nam_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles std_nam.Leave
        std_nam.Text = Trim(std_nam.Text)
        Call Put_data(0)
    End Sub

    Private Sub Std_h_Enter(sender As System.Object, e As System.EventArgs) Handles std_h.Enter
        ' std_h starts with the prefix H= instead of spaces. When only the prefix is present, the
        ' caret goes after it so the typed height follows it; otherwise the text is selected for
        ' overwrite. Master_Potision and Bui_Potision are not touched here, so the list keeps
        ' whatever the previous field loaded.
        If Len(Trim(std_h.Text)) <= 0 Then std_h.Text = "H="
        If std_h.Text = "H=" Then
            std_h.Select(Len(std_h.Text), 0)
        Else
            std_h.SelectAll()
        End If
    End Sub

    Private Sub Std_h_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles std_h.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Up Then std_nam.Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then std_n.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If std_h.SelectionStart = 0 Then std_nam.Focus()
    End Sub

    Private Sub Std_h_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles std_h.Leave
        std_h.Text = Trim(std_h.Text)
        ' A bare prefix counts as no entry, so an untouched field returns to empty before
        ' Put_data(0).
        If std_h.Text = "H=" Then std_h.Text = ""
        Call Put_data(0)
    End Sub


    ''' <summary>
    ''' Entering std_n sets both positions empty, which clears the list std_nam loaded.
    ''' </summary>
    Private Sub Std_n_Enter(sender As System.Object, e As System.EventArgs) Handles std_n.Enter
        If Len(Trim(std_n.Text)) <= 0 Then std_n.Text = "    "
        std_n.SelectAll()
        Master_Potision = ""
        Bui_Potision = ""
        Set_ListBox_Master()
    End Sub

    Private Sub Std_n_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles std_n.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Up Then std_h.Focus()
        ' Down or Return from std_n goes to bpl_moru, the last field before focus wraps to bfu.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then bpl_moru.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If std_n.SelectionStart = 0 Then std_h.Focus()
    End Sub

    Private Sub Std_n_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles std_n.Leave
        std_n.Text = Trim(std_n.Text)
        Call Put_data(0)
    End Sub


    ''' <summary>
    ''' Bui_Potision here is both the tag that filters the その他 list and the key ListBox_mas_Click
    ''' uses to write back into bpl_moru and then focus bfu.
    ''' </summary>
    Private Sub Bpl_moru_Enter(sender As System.Object, e As System.EventArgs) Handles bpl_moru.Enter
        If Len(Trim(bpl_moru.Text)) <= 0 Then bpl_moru.Text = "    "
        bpl_moru.SelectAll()
        Master_Potision = "その他"
        Bui_Potision = "ﾍﾞｰｽ下ﾓﾙﾀﾙ"
        Set_ListBox_Master()
    End Sub

    Private Sub Bpl_moru_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles bpl_moru.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Up Then std_nam.Focus()
        ' Down or Return here wraps round to bfu, the same field Home jumps to.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then bfu.Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If bpl_moru.SelectionStart = 0 Then std_nam.Focus()
    End Sub

    Private Sub Bpl_moru_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles bpl_moru.Leave
        bpl_moru.Text = Trim(bpl_moru.Text)
        Call Put_data(0)
    End Sub


    ''' <summary>
    ''' Fills ListBox_mas according to Master_Potision, always starting from a cleared list. An
    ''' empty value returns with the list empty, and a value no Case matches also leaves it empty.
    ''' </summary>
    Private Sub Set_ListBox_Master()
        '----< リストボックス取得 >----
        Dim i As Short

        i = 0
        ListBox_mas.Items.Clear()
        If Len(Trim(Master_Potision)) <= 0 Then Exit Sub


        Select Case Master_Potision
            Case "柱リスト"
                Dim lin_no As Short = 15
                Dim Wk_str(lin_no) As Object

                ' Col_n is the last index, so Col_n + 1 rows are added. After each Col_Ele_Get
                ' call the row reads Col_Bfu and the first Col_Ste_kzx and Col_Ste_kzy entries.
                ' The mark gets a FixStr width of 10, matching the 10 characters ListBox_mas_Click
                ' cuts from the front of a picked row.
                For i = 0 To Col_n
                    Call Col_Ele_Get(Col_fu(i), "", "")
                    ListBox_mas.Items.Add(FixStr(Col_Bfu, 10) & " " & FixStr(Col_Ste_kzx(0), 18) & " " & FixStr(Col_Ste_kzy(0), 18))
                Next i


            Case "材種"

                Combo_master.Text = ""
                Me.ListBox_mas.Items.Clear() '項目(ListItem)をクリア
                '------------------------------------------------------------------------------------------------------------
                'ローカル定数設定
                '------------------------------------------------------------------------------------------------------------
                Dim CT_Dir As String = Data_Dir & "\mas_Steel_Zsyu.dat"
                '------------------------------------------------------------------------------------------------------------
                'ローカル変数宣言
                '------------------------------------------------------------------------------------------------------------
                Dim LIN_Max As Short '最大行数
                '------------------------------------------------------------------------------------------------------------
                'メイン処理
                '------------------------------------------------------------------------------------------------------------
                If Len(Dir(CT_Dir)) > 0 Then                           '指定ディレクトリの指定パスが存在する
                    ' A missing file, for which Dir returns an empty name, or a zero-length file
                    ' returns before FileOpen and leaves the list cleared.
                    If FileLen(CT_Dir) <= 0 Then Exit Sub

                    Dim buf As String
                    Dim WK_BUN() As Object

                    ' File number 201 is fixed, so FileOpen fails if that number is already open
                    ' elsewhere.
                    FileOpen(201, CT_Dir, OpenMode.Input)
                    LIN_Max = 10
                    ReDim WK_BUN(LIN_Max)
                    buf = ""
                    Do Until EOF(201)
                        buf = LineInput(201)
                        ' Redimensioning for every line gives Line_Analysis_IO eleven empty slots
                        ' (0 to 10), so fields from a longer earlier line never carry into a
                        ' shorter one.
                        ReDim WK_BUN(LIN_Max)
                        Call Line_Analysis_IO(buf, WK_BUN, LIN_Max)
                        ' Only the first field is shown. A line whose first field is blank, such
                        ' as an empty line, adds nothing.
                        If Len(Trim(WK_BUN(0))) > 0 Then
                            ListBox_mas.Items.Add(WK_BUN(0))
                        End If
                    Loop
                    FileClose(201)
                End If


            Case "ｱﾝｶｰﾎﾞﾙﾄ"
                ' Indices run from 0 to ank_Bolt_n inclusive, one row per name.
                For i = 0 To ank_Bolt_n
                    ListBox_mas.Items.Add(ank_Bolt_nam(i))
                Next

            Case "ｽﾀｯﾄﾞﾎﾞﾙﾄ"
                For i = 0 To std_Bolt_n
                    ListBox_mas.Items.Add(std_Bolt_nam(i))
                Next

            Case "既製品"
                ' These four product names are fixed in code. A click puts the chosen one into
                ' Bpc_kom and moves to Bpc_te1.
                ListBox_mas.Items.Add("ﾍﾞｰｽﾊﾟｯｸ")
                ListBox_mas.Items.Add("ﾊｲﾍﾞｰｽ")
                ListBox_mas.Items.Add("ﾊｲﾍﾞｰｽNEO")
                ListBox_mas.Items.Add("ISﾍﾞｰｽ")

            Case "その他"
                For i = 0 To else_n
                    ' Only entries whose else_zok tag equals the current Bui_Potision are listed;
                    ' for bpl_moru that tag is ﾍﾞｰｽ下ﾓﾙﾀﾙ.
                    If else_zok(i) = Bui_Potision Then
                        ListBox_mas.Items.Add(else_nam(i))
                    End If
                Next
        End Select
    End Sub



    ''' <summary>
    ''' Picking a name in Combo_master replaces the list with rows from the file that mas_koz_file
    ''' pairs with that name. The search runs from index 0 to mas_koz_n and the first match wins; no
    ''' match leaves the list cleared.
    ''' </summary>
    Private Sub Combo_master_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo_master.SelectedIndexChanged
        Dim i As Short
        Dim kz_path As String = ""

        Me.ListBox_mas.Items.Clear() '項目(ListItem)をクリア
        Dim Selectok As Boolean = False

        For i = 0 To mas_koz_n
            If Trim(Combo_master.Text) = mas_koz_name(i) Then
                kz_path = Data_Dir & "\" & mas_koz_file(i)
                Selectok = True
                Exit For
            End If
        Next
        If (Selectok = False) Then Exit Sub

        If Len(Dir(kz_path)) > 0 Then                           '指定ディレクトリの指定パスが存在する
            ' As with the grade file, a missing or empty file returns with the list cleared.
            If FileLen(kz_path) <= 0 Then Exit Sub

            Const Fil_no As Short = 1
            Dim lin_no As Short = 15 '最大行数
            Dim kzf_str() As Object
            Dim loop_max As Integer = 0
            Dim buf As String

            FileOpen(Fil_no, kz_path, OpenMode.Input)
            ReDim kzf_str(lin_no)
            buf = ""
            While (Not EOF(Fil_no))
                buf = LineInput(Fil_no)
                ' Each line gets sixteen fresh slots (0 to 15). A row is kept when field 0 is
                ' non-blank, but the text shown is field 4.
                ReDim kzf_str(lin_no)
                Call Line_Analysis_IO(buf, kzf_str, lin_no)
                If Len(Trim(kzf_str(0))) > 0 Then
                    ListBox_mas.Items.Add(kzf_str(4))
                    loop_max += 1
                End If
            End While
            FileClose(Fil_no)
        End If
    End Sub

    ''' <summary>
    ''' Routes a picked row into the field named by Bui_Potision and moves focus on. The Select Case
    ''' uses Bui_Potision rather than Master_Potision because bpl_zai, ank_zai, ap_zai, rib_zai0 and
    ''' rib_zai1 all share the 材種 list, and only Bui_Potision tells them apart.
    ''' </summary>
    Private Sub ListBox_mas_Click(sender As System.Object, e As System.EventArgs) Handles ListBox_mas.Click
        ' SelectedIndex is -1 when the click lands on no row, and the handler then changes
        ' nothing.
        If (ListBox_mas.SelectedIndex < 0) Then Exit Sub
        ' Strdata is the whole row trimmed and is used by every case except 柱リスト. TokStr is the
        ' trimmed first 10 characters, which hold the column mark of a 柱リスト row.
        Dim Strdata As String = Trim(ListBox_mas.Items(ListBox_mas.SelectedIndex))
        Dim TokStr As String = Trim(Strings.Left(ListBox_mas.Items(ListBox_mas.SelectedIndex), 10))
        Dim Idx_no As Integer
        Idx_no = ListBox_mas.SelectedIndex
        Select Case Bui_Potision
            Case "柱リスト"
                Dim lin_no As Short = 15
                Dim Wk_str(lin_no) As Object

                ' After Col_Ele_Get, the first Col_Ste_kzx and Col_Ste_kzy entries are copied into
                ' bzx0 and bzy0, and List_no_Up then receives the current field texts.
                Call Col_Ele_Get(TokStr, "", "")
                col_fugou.Text = TokStr
                bzx0.Text = Col_Ste_kzx(0)
                bzy0.Text = Col_Ste_kzy(0)
                Call List_no_Up(bfu.Text, bpl_t.Text, bpl_bx.Text, bpl_by.Text, Bpc_kom.Text, Bpc_te1.Text, bzx0.Text, bzy0.Text, "")

            Case "既製品"
                Bpc_kom.Text = Strdata
                Bpc_te1.Focus()
            Case "BPL材種"       'BPL,ｱﾝｶｰﾌﾟﾚ,RIBPLの材種が重複
                bpl_zai.Text = Strdata
                ank_kei.Focus()
            Case "ｱﾝｶｰﾎﾞﾙﾄ"
                ank_kei.Text = Strdata
                ank_l.Focus()

            Case "ｱﾝｶｰﾎﾞﾙﾄ材種"
                ank_zai.Text = Strdata
                ap_t.Focus()

            Case "ｱﾝｶｰPL材種"
                ap_zai.Text = Strdata
                rib_t0.Focus()

            Case "RIB材種0"
                rib_zai0.Text = Strdata
                rib_t1.Focus()

            Case "RIB材種1"
                rib_zai1.Text = Strdata
                std_nam.Focus()

            Case "ｽﾀｯﾄﾞﾎﾞﾙﾄ"
                std_nam.Text = Strdata
                std_h.Focus()

            Case "ﾍﾞｰｽ下ﾓﾙﾀﾙ"
                bpl_moru.Text = Strdata
                bfu.Focus()

        End Select

        ' Clicking the list takes focus from the field, so its Leave handler already ran with the
        ' old text. Put_data(0) therefore runs again here, after the picked value has been
        ' written.
        Call Put_data(0)
    End Sub

    ' The fields below share one Enter, KeyDown and Leave, which do what the single-field
    ' handlers above do. Only the fields with a master list set Master_Potision and Bui_Potision.
    Private Sub Bpl_Fields_Enter(sender As System.Object, e As System.EventArgs) Handles Bpc_kom.Enter, Bpc_te1.Enter, Bpc_te2.Enter, Bpc_atu.Enter, Bpc_wei.Enter, bpl_t.Enter, bpl_bx.Enter, bpl_by.Enter, bpl_zai.Enter, ank_kei.Enter, ank_l.Enter, ank_n.Enter, ank_zai.Enter, ap_t.Enter, ap_bx.Enter, ap_by.Enter, ap_zai.Enter, rib_t0.Enter, rib_b0.Enter, rib_h0.Enter
        ' Both positions are reset first, so any field not named in the Select Case ends up with
        ' no master list and an empty ListBox_mas.
        Dim Fld As TextBox = sender
        If Len(Trim(Fld.Text)) <= 0 Then Fld.Text = "    "
        Fld.SelectAll()
        Master_Potision = ""
        Bui_Potision = ""
        ' Fld.Name is compared with the designer names, so renaming one of these five controls
        ' stops its list from loading. bpl_zai, ank_zai and ap_zai load the same 材種 list and
        ' differ only in Bui_Potision.
        Select Case Fld.Name
            Case "Bpc_kom" : Master_Potision = "既製品" : Bui_Potision = "既製品"
            Case "bpl_zai" : Master_Potision = "材種" : Bui_Potision = "BPL材種"
            Case "ank_kei" : Master_Potision = "ｱﾝｶｰﾎﾞﾙﾄ" : Bui_Potision = "ｱﾝｶｰﾎﾞﾙﾄ"
            Case "ank_zai" : Master_Potision = "材種" : Bui_Potision = "ｱﾝｶｰﾎﾞﾙﾄ材種"
            Case "ap_zai" : Master_Potision = "材種" : Bui_Potision = "ｱﾝｶｰPL材種"
        End Select
        Set_ListBox_Master()
    End Sub

    Private Sub Bpl_Fields_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Bpc_kom.KeyDown, Bpc_te1.KeyDown, Bpc_te2.KeyDown, Bpc_atu.KeyDown, Bpc_wei.KeyDown, bpl_t.KeyDown, bpl_bx.KeyDown, bpl_by.KeyDown, bpl_zai.KeyDown, ank_kei.KeyDown, ank_l.KeyDown, ank_n.KeyDown, ank_zai.KeyDown, ap_t.KeyDown, ap_bx.KeyDown, ap_by.KeyDown, ap_zai.KeyDown, rib_t0.KeyDown, rib_b0.KeyDown, rib_h0.KeyDown
        ' Up and Left go to the field before, Down and Return to the one after, in screen order.
        Dim Fields() As Control = {Combo_bpl_syu, Bpc_kom, Bpc_te1, Bpc_te2, Bpc_atu, Bpc_wei, bpl_t, bpl_bx, bpl_by, bpl_zai, ank_kei, ank_l, ank_n, ank_zai, ap_t, ap_bx, ap_by, ap_zai, rib_t0, rib_b0, rib_h0, rib_zai0}
        ' eventSender is never the first or last array entry, because Combo_bpl_syu and rib_zai0
        ' are not in the Handles list, so i - 1 and i + 1 stay inside the array. For example,
        ' bpl_zai is at index 9: Up goes to bpl_by at 8 and Down to ank_kei at 10. rib_h0 at 20
        ' steps down to rib_zai0.
        Dim i As Integer = Array.IndexOf(Fields, eventSender)
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.End Then Me.Close()
        If KeyCode = System.Windows.Forms.Keys.Home Then bfu.Focus()
        ' Up from Bpc_kom, at index 1, returns to the Combo_bpl_syu selector at index 0.
        If KeyCode = System.Windows.Forms.Keys.Up Then Fields(i - 1).Focus()
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then Fields(i + 1).Focus()
        If KeyCode = System.Windows.Forms.Keys.Left Then If CType(eventSender, TextBox).SelectionStart = 0 Then Fields(i - 1).Focus()
    End Sub

    ''' <summary>
    ''' rib_h0 is not in this Handles list; Rib_h0_Leave does the same trim and Put_data(0) for it,
    ''' so listing it here as well would run both handlers.
    ''' </summary>
    Private Sub Bpl_Fields_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles Bpc_kom.Leave, Bpc_te1.Leave, Bpc_te2.Leave, Bpc_atu.Leave, Bpc_wei.Leave, bpl_t.Leave, bpl_bx.Leave, bpl_by.Leave, bpl_zai.Leave, ank_kei.Leave, ank_l.Leave, ank_n.Leave, ank_zai.Leave, ap_t.Leave, ap_bx.Leave, ap_by.Leave, ap_zai.Leave, rib_t0.Leave, rib_b0.Leave
        Dim Fld As TextBox = eventSender
        Fld.Text = Trim(Fld.Text)
        Call Put_data(0)
    End Sub

    Private Sub Combo_Bpl_syu_TextChanged(sender As System.Object, e As System.EventArgs) Handles Combo_bpl_syu.TextChanged, Combo_bpl_syu.SelectedIndexChanged
        ' Window colour marks the section the type uses, and Control colour greys out the other.
        ' Text matching neither type leaves the colours unchanged.
        ' SelectedIndexChanged too, as Mono raises no TextChanged for a pick in a DropDownList.
        If Combo_bpl_syu.Text <> "在来工法" And Combo_bpl_syu.Text <> "既製品" Then Exit Sub
        ' The early exit above lets only the two exact strings through, so Zairai being False
        ' means 既製品.
        Dim Zairai As Boolean = (Combo_bpl_syu.Text = "在来工法")
        For Each Fld As Control In New Control() {bpl_t, bpl_bx, bpl_by, bpl_zai}
            Fld.BackColor = If(Zairai, SystemColors.Window, SystemColors.Control)
        Next
        For Each Fld As Control In New Control() {Bpc_kom, Bpc_te1, Bpc_te2, Bpc_atu, Bpc_wei}
            Fld.BackColor = If(Zairai, SystemColors.Control, SystemColors.Window)
        Next
    End Sub

End Class
