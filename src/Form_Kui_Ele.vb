''' <summary>
''' Edits a list of pile member entries: each row of List_no holds a code built by FixStr, three
''' values joined by "-", and a type, while the fields below show the full entry for the code in
''' bfu. Load builds the rows from the list file, and afterwards data moves between the controls and
''' the shared Kui_* and kui_* variables through Put_data and Set_Ele_Text, with Kui_Ele_Put and
''' Kui_Ele_Get called with the code. Each Put_data ends in Connection_Data, which rebuilds the list
''' file by joining the per-code Kui_Ele_*.tmp files under Data_Dir\Temp in row order. Switching
''' rows, entering bfu and closing all save the entry on screen before another is loaded, and
''' closing deletes the temp files. Leaving a field redraws the cross-section preview in Pict1 and,
''' for the fields shown in a row, refreshes that row.
''' </summary>
Public Class Form_Kui_Ele
    ''' <summary>
    ''' Full path of the list file, set once in Load from Data_Dir and Kui_Ele_Lst_path; Load reads
    ''' it and Connection_Data replaces it.
    ''' </summary>
    Dim Data_path_Lst As String
    ''' <summary>
    ''' Code taken by the copy menu item and used as the source by paste; while it is empty, paste
    ''' only shows a notice.
    ''' </summary>
    Dim List_no_Copy_fu As String = ""
    ''' <summary>
    ''' Caption prefix; Load appends Data_Dir and Data_Nam after it.
    ''' </summary>
    Dim Taitol As String = "杭部材定義"

    Private Sub Form_Kui_Ele_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        Me.Text = Taitol & "／" & Data_Dir & "　　" & "≪" & Data_Nam & "≫"
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        ' Paired with Menu_Rock_Off in FormClosed.
        Call Menu_Rock_On()

        Data_path_Lst = Data_Dir & "\" & Kui_Ele_Lst_path

        ' Each parsed line yields its words in word_rw, indices 0 to 10.
        Dim word_max_rw As Short = 10
        Dim word_rw(word_max_rw) As Object
        Dim str_in As String = ""
        ' Dir returns an empty string for a missing file, so Len(Dir(...)) > 0 is the existence
        ' test; a missing or empty list file leaves List_no empty.
        If Len(Dir(Data_path_Lst)) > 0 Then
            If FileLen(Data_path_Lst) > 0 Then
                ' File number 1 is reused by Connection_Data, so it has to be closed before the
                ' first save.
                FileOpen(1, Data_path_Lst, OpenMode.Input)
                ' mei and typ carry over from line to line, so a record is built from the latest
                ' code line and type line read before its shape line; a record with no type line
                ' takes the previous record's type.
                Dim mei, typ As String : mei = "" : typ = ""
                Do Until (EOF(1))
                    str_in = LineInput(1)
                    ' The keyword is looked for anywhere in the line, so a line is recognised by
                    ' what it contains, not by where the keyword sits.
                    If InStr(1, str_in, "部材符号") <> 0 Then
                        ' Re-dimensioning clears the words of the previous parse, so a short line
                        ' can't leave old words behind in the higher slots.
                        ReDim word_rw(word_max_rw)
                        Call Line_Analysis_IO(str_in, word_rw, word_max_rw)
                        mei = word_rw(0)
                    End If
                    If InStr(1, str_in, "タイプ") <> 0 Then
                        ReDim word_rw(word_max_rw)
                        Call Line_Analysis_IO(str_in, word_rw, word_max_rw)
                        ' On a type line the type is the third word.
                        typ = word_rw(2)
                    End If
                    ' A shape line closes the record: its words 2 to 4 become the three row values
                    ' under mei. Example: a code line whose first word is P1, a type line whose
                    ' third word is PHC節杭 and a shape line with 600, 500 and 450 as words 2 to 4
                    ' give the row for P1 showing 600-500-450 and PHC節杭.
                    If InStr(1, str_in, "杭形状") <> 0 Then
                        ReDim word_rw(word_max_rw)
                        Call Line_Analysis_IO(str_in, word_rw, word_max_rw)
                        Call List_no_Up(mei, word_rw(2), word_rw(3), word_rw(4), typ)
                    End If
                Loop
                FileClose(1)
            End If
        End If
        ' Kui_Ele_Development gets the list file path after the rows are built, whether or not the
        ' file existed.
        Call Kui_Ele_Development(Data_path_Lst)

        ' These four names are what Set_Text_Shade looks for by substring, so renaming one here
        ' changes how its fields are shaded.
        Combo_Ktyp.Items.Add("PHC直管杭")
        Combo_Ktyp.Items.Add("PHC節杭")
        Combo_Ktyp.Items.Add("現場造成杭")
        Combo_Ktyp.Items.Add("鋼管杭")
    End Sub

    Private Sub Form_Ele_Kui_FormClosed(eventSender As Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim search_path As String
        ' The entry on screen is saved and the list file rebuilt first, because Connection_Data
        ' reads the temp files that the next step deletes.
        Call Put_data(0)

        ' The wildcard also matches Kui_Ele_Work.tmp, so every per-code file and any work file
        ' left behind are removed and the next Load starts from the list file alone.
        search_path = Data_Dir & "\Temp\Kui_Ele_*.tmp"
        If Len(Dir(search_path)) > 0 Then Kill(search_path)
        Call Menu_Rock_Off()
    End Sub

    ''' <summary>
    ''' Rebuilds the list file by joining the per-code temp files in the order of List_no's rows.
    ''' Rows whose first 10 characters are blank, and codes with no temp file or an empty one, add
    ''' nothing; blank lines inside a temp file are dropped.
    ''' </summary>
    Private Sub Connection_Data()
        Dim aa, ww_out As String : aa = ""
        Dim wo_out As String
        Dim ll, cnt As Integer
        wo_out = Data_Dir & "\Temp\Kui_Ele_Work.tmp"
        ' OpenMode.Output creates or truncates the work file, so each call starts from nothing.
        FileOpen(11, wo_out, OpenMode.Output)
        ' The rows are walked in display order, so the order of entries in the list file follows
        ' List_no.
        For ll = 0 To List_no.Items.Count - 1
            ' The code is the row's first 10 characters with any padding left in; it is passed to
            ' Set_Ident_Code untrimmed.
            Dim no As String = Strings.Left(List_no.Items(ll), 10)
            If Len(Strings.Trim(no)) > 0 Then
                ww_out = Data_Dir & "\Temp\Kui_Ele_" & Set_Ident_Code(no) & ".tmp"
                If Len(Dir(ww_out)) > 0 Then
                    If FileLen(ww_out) > 0 Then
                        ' File number 1 is free here because Load has closed it, while 11 stays
                        ' open for the whole loop.
                        FileOpen(1, ww_out, OpenMode.Input)
                        Do Until (EOF(1))
                            aa = LineInput(1)
                            If Len(Strings.Trim(aa)) > 0 Then
                                PrintLine(11, aa)
                            End If
                            cnt = cnt + 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next
        FileClose(11)

        ' A non-empty work file, or an empty list, replaces the list file. When the list has codes
        ' but no temp file has content, the old list file is kept as it was.
        If Len(Dir(wo_out)) > 0 Then
            If FileLen(wo_out) > 0 Or List_no.Items.Count = 0 Then
                If Len(Dir(Data_path_Lst)) > 0 Then Kill(Data_path_Lst)
                ' Rename raises an error when the target exists, which is why the old list file is
                ' deleted first.
                Rename(wo_out, Data_path_Lst)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds or updates the row for code fu, shows k1 to k3 and typ in it, and selects it. A blank
    ''' fu does nothing, which lets every Leave handler call it before a code has been entered.
    ''' </summary>
    Private Sub List_no_Up(ByRef fu As String, ByRef k1 As String, ByRef k2 As String, ByRef k3 As String, ByRef typ As String)
        If Len(Strings.Trim(fu)) <= 0 Then Exit Sub

        ' Every reader of a row takes the code as its first 10 characters, so ww has to be exactly
        ' 10 characters long for the codes to line up.
        Dim ww As String = FixStr(fu, 10)
        Dim k01 As String = FixStr(k1, 5)
        Dim k02 As String = FixStr(k2, 5)
        Dim k03 As String = FixStr(k3, 5)
        Dim i As Integer
        ' Linear scan over the rows; blank rows are skipped.
        For i = 0 To List_no.Items.Count - 1
            If Len(Trim(List_no.Items(i))) > 0 Then
                Dim txt As String : txt = ""
                ' A row of 10 characters or fewer after trimming is compared whole.
                If Len(Trim(List_no.Items(i))) > 10 Then
                    txt = Strings.Mid(List_no.Items(i), 1, 10)
                Else
                    txt = List_no.Items(i)
                End If

                ' Rows are matched against fu, so a code read twice by the loader replaces its row
                ' instead of adding a second one.
                If Strings.Trim(txt) = Strings.Trim(fu) Then
                    ' The row text is rebuilt from the arguments alone, so nothing from the old
                    ' row survives.
                    List_no.Items(i) = ww & k01 & "-" & k02 & "-" & k03 & " " & typ
                    ' Selecting the matched row keeps the list in step with the code being edited.
                    List_no.SelectedIndex = i
                    Exit Sub
                End If
            End If
        Next
        ' Runs only when fu is new and leaves bfu alone. Arguments passed ByRef from control Text
        ' properties are copied back into those properties when this Sub returns, so kku, kkc, kkd
        ' and Combo_Ktyp get their passed values again, while the other fields stay cleared.
        Call Clr_Text(0)
        ' Items.Add returns the index of the new row, so the added row becomes the selection.
        List_no.SelectedIndex = List_no.Items.Add(ww & k01 & "-" & k02 & "-" & k03 & " " & typ)
    End Sub

    ''' <summary>
    ''' Copies the entry on screen into the shared variables and hands them to Kui_Ele_Put under the
    ''' trimmed code, then rebuilds the list file through Connection_Data, so every save rewrites
    ''' the list file.
    ''' </summary>
    Private Sub Put_data(ByRef action As Object)
        ' Only the code is trimmed; every other value is stored exactly as typed.
        Kui_Bfu = Trim(bfu.Text)
        Kui_Sfu = sfu.Text

        ' The combo text is stored as typed, so it need not be one of the four items added in
        ' Load.
        Kui_Ktyp = Combo_Ktyp.Text


        kui_kku = kku.Text : kui_kkc = kkc.Text : kui_kkd = kkd.Text
        kui_kkf = kkf.Text : kui_kkh = kkh.Text : kui_klu = klu.Text : kui_klf = klf.Text
        kui_kkk = kkk.Text : kui_kkt = kkt.Text : kui_kkl = kkl.Text
        kui_akk = akk.Text : kui_akn = akn.Text

        kui_bku = bku.Text : kui_bnu = bnu.Text
        kui_bkc = bkc.Text : kui_bnc = bnc.Text
        kui_bkd = bkd.Text : kui_bnd = bnd.Text

        kui_hku = hku.Text : kui_hpu = hpu.Text : kui_hkc = hkc.Text : kui_hpc = hpc.Text
        kui_hkd = hkd.Text : kui_hpd = hpd.Text

        Kui_Ele_Put(Kui_Bfu)
        Call Connection_Data()
    End Sub
    ''' <summary>
    ''' Empties every entry field. bfu is cleared only when Flg is 1, as after a delete, so the code
    ''' on screen survives the Clr_Text(0) calls made while loading or adding.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg As Object)
        If Flg = 1 Then bfu.Text = ""
        Copy_fu.Text = ""
        sfu.Text = ""
        Combo_Ktyp.Text = ""
        kku.Text = "" : kkc.Text = "" : kkd.Text = "" : kkf.Text = ""
        kkh.Text = "" : klu.Text = "" : klf.Text = "" : kkk.Text = ""
        kkt.Text = "" : kkl.Text = ""
        akk.Text = "" : akn.Text = ""
        bku.Text = ""
        bnu.Text = "" : bkc.Text = "" : bnc.Text = "" : bkd.Text = "" : bnd.Text = "" : hku.Text = ""
        hpu.Text = "" : hkc.Text = "" : hpc.Text = ""
        hkd.Text = "" : hpd.Text = ""
    End Sub
    ''' <summary>
    ''' Fills the fields from the shared variables last set by Kui_Ele_Get, then shades and redraws.
    ''' Because the clearing keeps bfu, data can be shown under a code other than its own, as paste
    ''' and Copy_fu do; the clearing also empties Copy_fu.
    ''' </summary>
    Private Sub Set_Ele_Text()
        Call Clr_Text(0)

        sfu.Text = Kui_Sfu

        Combo_Ktyp.Text = Kui_Ktyp


        kku.Text = kui_kku : kkc.Text = kui_kkc : kkd.Text = kui_kkd : kkf.Text = kui_kkf
        kkh.Text = kui_kkh : klu.Text = kui_klu : klf.Text = kui_klf : kkk.Text = kui_kkk
        kkt.Text = kui_kkt : kkl.Text = kui_kkl
        akk.Text = kui_akk : akn.Text = kui_akn

        bku.Text = kui_bku : bnu.Text = kui_bnu
        bkc.Text = kui_bkc : bnc.Text = kui_bnc
        bkd.Text = kui_bkd : bnd.Text = kui_bnd

        hku.Text = kui_hku : hpu.Text = kui_hpu : hkc.Text = kui_hkc : hpc.Text = kui_hpc
        hkd.Text = kui_hkd : hpd.Text = kui_hpd
        ' Shading depends on the type just loaded, so it has to run after Combo_Ktyp is set.
        Call Set_Text_Shade()
        Draw_Pict1_Kui_Ele()
    End Sub
    ''' <summary>
    ''' Colours each field white or gray by pile type. Only BackColor changes, so gray fields still
    ''' take input. The type is found by substring, and text matching none of the four leaves the
    ''' previous colours. White fields: for 現場造成 all but kkf, kkh, klu and klf; for PHC直管 only kku;
    ''' for PHC節 kku, kkc, kkd, kkf, klu and klf; for 鋼管 kku and kkh.
    ''' </summary>
    Private Sub Set_Text_Shade()
        If InStr(1, Combo_Ktyp.Text, "現場造成") <> 0 Then
            kku.BackColor = Color.White : kkc.BackColor = Color.White : kkd.BackColor = Color.White
            kkf.BackColor = Color.Gray : kkh.BackColor = Color.Gray
            klu.BackColor = Color.Gray : klf.BackColor = Color.Gray
            kkk.BackColor = Color.White
            kkt.BackColor = Color.White : kkl.BackColor = Color.White
            akk.BackColor = Color.White : akn.BackColor = Color.White
            bnu.BackColor = Color.White
            bku.BackColor = Color.White : bnc.BackColor = Color.White : bkc.BackColor = Color.White
            bnd.BackColor = Color.White : bkd.BackColor = Color.White
            hku.BackColor = Color.White : hpu.BackColor = Color.White
            hkc.BackColor = Color.White : hpc.BackColor = Color.White
            hkd.BackColor = Color.White : hpd.BackColor = Color.White
        ElseIf InStr(1, Combo_Ktyp.Text, "PHC直管") <> 0 Then
            kku.BackColor = Color.White : kkc.BackColor = Color.Gray : kkd.BackColor = Color.Gray
            kkf.BackColor = Color.Gray : kkh.BackColor = Color.Gray
            klu.BackColor = Color.Gray : klf.BackColor = Color.Gray
            kkk.BackColor = Color.Gray
            kkt.BackColor = Color.Gray : kkl.BackColor = Color.Gray
            akk.BackColor = Color.Gray : akn.BackColor = Color.Gray
            bnu.BackColor = Color.Gray
            bku.BackColor = Color.Gray : bnc.BackColor = Color.Gray : bkc.BackColor = Color.Gray
            bnd.BackColor = Color.Gray : bkd.BackColor = Color.Gray
            hku.BackColor = Color.Gray : hpu.BackColor = Color.Gray
            hkc.BackColor = Color.Gray : hpc.BackColor = Color.Gray
            hkd.BackColor = Color.Gray : hpd.BackColor = Color.Gray
        ElseIf InStr(1, Combo_Ktyp.Text, "PHC節") <> 0 Then
            kku.BackColor = Color.White : kkc.BackColor = Color.White : kkd.BackColor = Color.White
            kkf.BackColor = Color.White : kkh.BackColor = Color.Gray
            klu.BackColor = Color.White : klf.BackColor = Color.White
            kkk.BackColor = Color.Gray
            kkt.BackColor = Color.Gray : kkl.BackColor = Color.Gray
            akk.BackColor = Color.Gray : akn.BackColor = Color.Gray
            bnu.BackColor = Color.Gray
            bku.BackColor = Color.Gray : bnc.BackColor = Color.Gray : bkc.BackColor = Color.Gray
            bnd.BackColor = Color.Gray : bkd.BackColor = Color.Gray
            hku.BackColor = Color.Gray : hpu.BackColor = Color.Gray
            hkc.BackColor = Color.Gray : hpc.BackColor = Color.Gray
            hkd.BackColor = Color.Gray : hpd.BackColor = Color.Gray
        ElseIf InStr(1, Combo_Ktyp.Text, "鋼管") <> 0 Then
            kku.BackColor = Color.White : kkc.BackColor = Color.Gray : kkd.BackColor = Color.Gray
            kkf.BackColor = Color.Gray : kkh.BackColor = Color.White
            klu.BackColor = Color.Gray : klf.BackColor = Color.Gray
            kkk.BackColor = Color.Gray
            kkt.BackColor = Color.Gray : kkl.BackColor = Color.Gray
            akk.BackColor = Color.Gray : akn.BackColor = Color.Gray
            bnu.BackColor = Color.Gray
            bku.BackColor = Color.Gray : bnc.BackColor = Color.Gray : bkc.BackColor = Color.Gray
            bnd.BackColor = Color.Gray : bkd.BackColor = Color.Gray
            hku.BackColor = Color.Gray : hpu.BackColor = Color.Gray
            hkc.BackColor = Color.Gray : hpc.BackColor = Color.Gray
            hkd.BackColor = Color.Gray : hpd.BackColor = Color.Gray
        End If

    End Sub
    Private Sub List_no_Click(sender As Object, e As EventArgs) Handles List_no.Click
        ' The entry being left is saved before the selected row is loaded; with bfu blank there is
        ' nothing to save.
        If Len(Strings.Trim(bfu.Text)) > 0 Then Call Put_data(0)
        ' With no selection there is nothing to load.
        If List_no.SelectedIndex < 0 Then Exit Sub
        ' The row's first 10 characters, trimmed, become the current code.
        bfu.Text = Strings.Trim(Strings.Left(List_no.Items(List_no.SelectedIndex), 10))
        Kui_Ele_Get(bfu.Text)
        Call Set_Ele_Text()
        Call Draw_Pict1_Kui_Ele()
    End Sub

    ''' <summary>
    ''' KeyDown arrives before the ListBox moves its selection, so SelectedIndex still points at the
    ''' old row and ±1 is the row being moved to. As in Click, the entry on screen is saved first.
    ''' </summary>
    Private Sub List_no_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' Only Up and Down save; other keys do nothing here.
        If (KeyCode = System.Windows.Forms.Keys.Up Or KeyCode = System.Windows.Forms.Keys.Down) And Len(Strings.Trim(bfu.Text)) > 0 Then Call Put_data(0)
        If KeyCode = System.Windows.Forms.Keys.Up Then
            ' At the first row Up has no row above it, and at the last row Down has none below, so
            ' the entry on screen stays as it is.
            If List_no.SelectedIndex > 0 Then
                bfu.Text = Strings.Trim(Strings.Left(List_no.Items(List_no.SelectedIndex - 1), 10))
                Kui_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Then
            If List_no.SelectedIndex < List_no.Items.Count - 1 Then
                bfu.Text = Strings.Trim(Strings.Left(List_no.Items(List_no.SelectedIndex + 1), 10))
                Kui_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If
        End If

    End Sub

    Private Sub List_no_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp
        ' MouseButtons.Left is &H100000 and Right is &H200000, so the integer division gives 1 for
        ' a left click and 2 for a right one.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        '右クリックされ、クリックされた場所にDropDownメニューを表示
        If Button = 2 Then
            Dim pos As System.Drawing.Point = System.Windows.Forms.Control.MousePosition
            ' Control.MousePosition is in screen coordinates, which is what
            ' ContextMenuStrip.Show(Point) expects.
            ContextMenuStrip3.Show(pos)
        End If

    End Sub

    Private Sub コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピーToolStripMenuItem.Click
        ' With no selection there is nothing to copy.
        If List_no.SelectedIndex < 0 Then Exit Sub
        ' The code is kept only when the trimmed row is longer than 10 characters, that is, when
        ' values follow the code; otherwise the earlier copy stays.
        If Len(Trim(List_no.Items(List_no.SelectedIndex))) > 10 Then
            List_no_Copy_fu = Trim(Strings.Mid(List_no.Items(List_no.SelectedIndex), 1, 10))
        End If
    End Sub

    Private Sub 貼付けToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim taitl As String = "部材定義"
        Dim msg As String
        Dim ret As MsgBoxResult

        ' Without a copied code only a notice is shown.
        If Len(Trim(List_no_Copy_fu)) <= 0 Then
            msg = "コピー元が指定されていません。"
            ret = MessageBox.Show(msg, taitl, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            msg = "< " & List_no_Copy_fu & " >を貼付けます。よろしいですか？"
            ret = MessageBox.Show(msg, taitl, System.Windows.Forms.MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            ' The source's data is loaded and shown under the current bfu, and the row for bfu is
            ' added or updated. The second Set_Ele_Text is needed because List_no_Up clears the
            ' fields when bfu is new; the shared variables still hold the source data, so it is
            ' shown again. Nothing is saved until the next Put_data.
            If ret = MsgBoxResult.Yes Then
                Kui_Ele_Get(List_no_Copy_fu)
                Call Set_Ele_Text()
                Call List_no_Up(bfu.Text, kku.Text, kkc.Text, kkd.Text, Combo_Ktyp.Text)
                Call Set_Ele_Text()
            ElseIf ret = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
    End Sub

    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim taitl As String = "部材定義"
        Dim msg As String
        Dim ret As MsgBoxResult

        If List_no.SelectedIndex < 0 Then Exit Sub
        Dim del_fu As String = Strings.Trim(Strings.Left(List_no.Items(List_no.SelectedIndex), 10))
        ' A row whose first 10 characters are blank has no code to delete.
        If Len(Strings.Trim(del_fu)) <= 0 Then
            msg = "削除符号が指定されていません。"
            ret = MessageBox.Show(msg, taitl, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            msg = "< " & del_fu & " >を削除します。よろしいですか？"
            ret = MessageBox.Show(msg, taitl, System.Windows.Forms.MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If ret = MsgBoxResult.Yes Then
                ' With its temp file and its row both gone, the next Connection_Data leaves this
                ' code out of the list file.
                Dim del_path As String = Data_Dir & "\Temp\Kui_Ele_" & Set_Ident_Code(del_fu) & ".tmp"
                If Len(Dir(del_path)) > 0 Then Kill(del_path)
                List_no.Items.RemoveAt(List_no.SelectedIndex)
                ' Clearing bfu as well stops the next row click or entry into bfu from saving the
                ' deleted entry back through Put_data.
                Call Clr_Text(1)
            ElseIf ret = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows message with a single OK button and taitl as the caption.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        Dim ret As MsgBoxResult : ret = MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub




    Private Sub bfu_Enter(sender As Object, e As EventArgs) Handles bfu.Enter
        ' Entering the code field saves the entry on screen under its code before the user types
        ' another one.
        If Len(Strings.Trim(bfu.Text)) > 0 Then Call Put_data(0)
        bfu.SelectAll()
    End Sub

    Private Sub bfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' End closes the form, which saves through FormClosed; the same key does this in every
        ' field below.
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        ' Down and Return move on to Copy_fu. All navigation uses Focus, so the Leave handler of
        ' the field being left runs on every move.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            Copy_fu.Focus()
        End If
    End Sub

    Private Sub bfu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bfu.Leave
        ' A blank code is ignored.
        If Len(Strings.Trim(bfu.Text)) <= 0 Then Exit Sub

        ' Over 10 characters only warns; the code is neither loaded nor listed, because a row
        ' holds 10 characters for it.
        If Len(Strings.Trim(bfu.Text)) > 10 Then
            Dim msg As String = "半角10文字を超えています"
            Dim taitl As String = "区分入力"
            Call Msg_Box(msg, taitl)
        Else
            ' Loads whatever Kui_Ele_Get returns for the code, shows it and adds or updates its
            ' row; for a new code List_no_Up clears the fields not passed to it.
            Kui_Ele_Get(bfu.Text)
            Call Set_Ele_Text()
            Call List_no_Up(bfu.Text, kku.Text, kkc.Text, kkd.Text, Combo_Ktyp.Text)
        End If

    End Sub
    Private Sub Copy_fu_Enter(sender As Object, e As EventArgs) Handles Copy_fu.Enter
        Copy_fu.SelectAll()
    End Sub

    Private Sub Copy_fu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Copy_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' Every field handler below follows one pattern: End closes, Home returns to bfu, Up goes
        ' to the previous field, Down and Return go to the next, and Left goes back only when the
        ' caret is already at the start.
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            sfu.Focus()
            Exit Sub
        End If
        ' With the caret inside the text, Left still moves the caret instead of leaving the field.
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If Copy_fu.SelectionStart = 0 Then bfu.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub Copy_fu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Copy_fu.Leave
        ' A blank Copy_fu means there is no copy source.
        If Len(Strings.Trim(Copy_fu.Text)) <= 0 Then Exit Sub

        ' The data of the code typed here is loaded and shown under bfu, and bfu's row is updated.
        ' Set_Ele_Text empties Copy_fu, so the source code doesn't stay on screen.
        Kui_Ele_Get(Copy_fu.Text)
        Call Set_Ele_Text()
        Call List_no_Up(bfu.Text, kku.Text, kkc.Text, kkd.Text, Combo_Ktyp.Text)
    End Sub

    Private Sub Sfu_Enter(sender As Object, e As EventArgs) Handles sfu.Enter
        ' A blank sfu starts as a copy of the code.
        If Len(Strings.Trim(sfu.Text)) <= 0 Then
            sfu.Text = bfu.Text
        End If

        sfu.SelectAll()
    End Sub
    Private Sub Sfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            Copy_fu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            Combo_Ktyp.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If sfu.SelectionStart = 0 Then
                Copy_fu.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub Sfu_Leave(sender As Object, e As EventArgs) Handles sfu.Leave

    End Sub
    Private Sub Combo_ktyp_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_Ktyp.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            sfu.Focus()
            Exit Sub
        End If
        ' Return goes to kku only while the first tab is selected; on any other tab focus stays
        ' put. Down isn't handled, so the ComboBox keeps its own Down behaviour.
        If KeyCode = System.Windows.Forms.Keys.Return Then
            If TabControl1.SelectedIndex = 0 Then
                kku.Focus()
            End If
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If Combo_Ktyp.SelectionStart = 0 Then
                sfu.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub Combo_ktyp_Leave(sender As Object, e As EventArgs) Handles Combo_Ktyp.Leave
        ' The type decides which fields are shaded and is shown at the end of the row, so both are
        ' refreshed.
        Call Set_Text_Shade()

        Call List_no_Up(bfu.Text, kku.Text, kkc.Text, kkd.Text, Combo_Ktyp.Text)
    End Sub


    Private Sub kku_Enter(sender As Object, e As EventArgs) Handles kku.Enter
        kku.SelectAll()
    End Sub

    Private Sub kku_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kku.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        ' Up and Left both lead back to sfu, passing over the combo.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            sfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            kkc.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If kku.SelectionStart = 0 Then
                sfu.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub kku_Leave(sender As Object, e As EventArgs) Handles kku.Leave
        ' kku, kkc and kkd are the three values shown in a row, so leaving any of them also
        ' refreshes the row.
        Call Draw_Pict1_Kui_Ele()

        Call List_no_Up(bfu.Text, kku.Text, kkc.Text, kkd.Text, Combo_Ktyp.Text)
    End Sub

    Private Sub kkc_Enter(sender As Object, e As EventArgs) Handles kkc.Enter
        ' A blank kkc starts as kku, and kkd likewise starts from kkc, so equal values need typing
        ' only once.
        If Len(Strings.Trim(kkc.Text)) <= 0 Then kkc.Text = kku.Text
        kkc.SelectAll()
    End Sub

    Private Sub kkc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kkc.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            kku.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            kkd.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If kkc.SelectionStart = 0 Then
                kku.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub kkc_Leave(sender As Object, e As EventArgs) Handles kkc.Leave
        Call Draw_Pict1_Kui_Ele()

        Call List_no_Up(bfu.Text, kku.Text, kkc.Text, kkd.Text, Combo_Ktyp.Text)
    End Sub
    Private Sub kkd_Enter(sender As Object, e As EventArgs) Handles kkd.Enter
        If Len(Strings.Trim(kkd.Text)) <= 0 Then kkd.Text = kkc.Text
        kkd.SelectAll()
    End Sub

    Private Sub kkd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kkd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            kkc.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            kkf.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If kkd.SelectionStart = 0 Then
                kkc.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub kkd_Leave(sender As Object, e As EventArgs) Handles kkd.Leave
        Call Draw_Pict1_Kui_Ele()

        Call List_no_Up(bfu.Text, kku.Text, kkc.Text, kkd.Text, Combo_Ktyp.Text)
    End Sub
    Private Sub kkf_Enter(sender As Object, e As EventArgs) Handles kkf.Enter
        kkf.SelectAll()
    End Sub

    Private Sub kkf_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kkf.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            kkd.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            kkh.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If kkf.SelectionStart = 0 Then
                kkd.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub kkf_Leave(sender As Object, e As EventArgs) Handles kkf.Leave
        ' kkf and kkh only change the drawing, so their Leave handlers leave the row alone.
        Call Draw_Pict1_Kui_Ele()
    End Sub
    Private Sub kkh_Enter(sender As Object, e As EventArgs) Handles kkh.Enter
        kkh.SelectAll()
    End Sub

    Private Sub kkh_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kkh.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            kkf.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            kkk.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If kkh.SelectionStart = 0 Then
                kkf.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub kkh_Leave(sender As Object, e As EventArgs) Handles kkh.Leave
        Call Draw_Pict1_Kui_Ele()
    End Sub

    Private Sub klu_Enter(sender As Object, e As EventArgs) Handles klu.Enter
        klu.SelectAll()
    End Sub

    Private Sub klu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles klu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        ' klu's Up and Left go to kku and klf's Down goes back to kku; of the handlers here, only
        ' klf's Up and Left move focus into klu.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            kku.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            klf.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If klu.SelectionStart = 0 Then
                kku.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub klu_Leave(sender As Object, e As EventArgs) Handles klu.Leave
        Call Draw_Pict1_Kui_Ele()
    End Sub
    Private Sub klf_Enter(sender As Object, e As EventArgs) Handles klf.Enter
        klf.SelectAll()
    End Sub

    Private Sub klf_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles klf.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            klu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            kku.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If klf.SelectionStart = 0 Then
                klu.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub klf_Leave(sender As Object, e As EventArgs) Handles klf.Leave
        Call Draw_Pict1_Kui_Ele()
    End Sub

    Private Sub kkk_Enter(sender As Object, e As EventArgs) Handles kkk.Enter
        kkk.SelectAll()
    End Sub

    Private Sub kkk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kkk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            kkh.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            kkt.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If kkk.SelectionStart = 0 Then
                kkh.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub kkk_Leave(sender As Object, e As EventArgs) Handles kkk.Leave
        Call Draw_Pict1_Kui_Ele()
    End Sub

    Private Sub kkt_Enter(sender As Object, e As EventArgs) Handles kkt.Enter
        kkt.SelectAll()
    End Sub

    Private Sub kkt_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kkt.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            kkk.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            kkl.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If kkt.SelectionStart = 0 Then
                kkk.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub kkt_Leave(sender As Object, e As EventArgs) Handles kkt.Leave

    End Sub

    Private Sub kkl_Enter(sender As Object, e As EventArgs) Handles kkl.Enter
        kkl.SelectAll()
    End Sub

    Private Sub kkl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles kkl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            kkt.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            akk.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If kkl.SelectionStart = 0 Then
                kkt.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub kkl_Leave(sender As Object, e As EventArgs) Handles kkl.Leave

    End Sub
    Private Sub akk_Enter(sender As Object, e As EventArgs) Handles akk.Enter
        ' akk holds a one-character prefix followed by a number. Text of at most one character is
        ' reset to "D", and the selection starts after the prefix, so typing replaces only the
        ' number. Example: an empty field becomes "D" with the caret after it, and typing 22 gives
        ' "D22".
        If Len(Strings.Trim(akk.Text)) <= 1 Then akk.Text = "D"
        akk.SelectionStart = 1
        akk.SelectionLength = Len(akk.Text)
        akk.Focus()
    End Sub

    Private Sub akk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles akk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        ' Up and Left go to kkk, passing over kkt and kkl.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            kkk.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            akn.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If akk.SelectionStart = 0 Then
                kkk.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub akk_Leave(sender As Object, e As EventArgs) Handles akk.Leave
        ' A field left holding only the prefix is emptied, so an unused "D" isn't kept; the
        ' drawing also treats one character as no bars.
        If Len(Strings.Trim(akk.Text)) <= 1 Then akk.Text = ""
        Call Draw_Pict1_Kui_Ele()
    End Sub


    Private Sub akn_Enter(sender As Object, e As EventArgs) Handles akn.Enter
        akn.SelectAll()
    End Sub

    Private Sub akn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles akn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            akk.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            bnu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If akn.SelectionStart = 0 Then
                akk.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub akn_Leave(sender As Object, e As EventArgs) Handles akn.Leave
        Call Draw_Pict1_Kui_Ele()
    End Sub

    Private Sub bnu_Enter(sender As Object, e As EventArgs) Handles bnu.Enter
        bnu.SelectAll()
    End Sub
    Private Sub bnu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bnu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        ' Up and Left go to akk, passing over akn.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            akk.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            bku.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If bnu.SelectionStart = 0 Then
                akk.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub bnu_Leave(sender As Object, e As EventArgs) Handles bnu.Leave
        Call Draw_Pict1_Kui_Ele()
    End Sub
    Private Sub bku_Enter(sender As Object, e As EventArgs) Handles bku.Enter
        ' Same prefix handling as akk: at most one character becomes "D", and the selection starts
        ' after it.
        If Len(Strings.Trim(bku.Text)) <= 1 Then bku.Text = "D"
        bku.SelectionStart = 1
        bku.SelectionLength = Len(bku.Text)
        bku.Focus()
    End Sub

    Private Sub bku_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bku.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            bnu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            bnc.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If bku.SelectionStart = 0 Then
                bnu.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub bku_Leave(sender As Object, e As EventArgs) Handles bku.Leave
        ' Only the prefix left means no value, so the field is emptied.
        If Len(Strings.Trim(bku.Text)) <= 1 Then bku.Text = ""
        Call Draw_Pict1_Kui_Ele()
    End Sub

    Private Sub bnc_Enter(sender As Object, e As EventArgs) Handles bnc.Enter
        ' A blank count starts as the one before it: bnc from bnu, and bnd from bnc.
        If Len(Strings.Trim(bnc.Text)) <= 0 Then bnc.Text = bnu.Text
        bnc.SelectAll()
    End Sub

    Private Sub bnc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bnc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            bnu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            bkc.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If bnc.SelectionStart = 0 Then
                bnu.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub bnc_Leave(sender As Object, e As EventArgs) Handles bnc.Leave
        Call Draw_Pict1_Kui_Ele()
    End Sub

    Private Sub bkc_Enter(sender As Object, e As EventArgs) Handles bkc.Enter

        ' Text of at most one character takes the whole text of bku, prefix included; bkd does the
        ' same from bkc.
        If Len(Strings.Trim(bkc.Text)) <= 1 Then bkc.Text = bku.Text
        bkc.SelectionStart = 1
        bkc.SelectionLength = Len(bkc.Text)
        bkc.Focus()
    End Sub

    Private Sub bkc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bkc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            bnc.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            bnd.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If bkc.SelectionStart = 0 Then
                bnc.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub bkc_Leave(sender As Object, e As EventArgs) Handles bkc.Leave
        If Len(Strings.Trim(bkc.Text)) <= 1 Then bkc.Text = ""
        Call Draw_Pict1_Kui_Ele()
    End Sub

    Private Sub bnd_Enter(sender As Object, e As EventArgs) Handles bnd.Enter
        If Len(Strings.Trim(bnd.Text)) <= 0 Then bnd.Text = bnc.Text
        bnd.SelectAll()
    End Sub

    Private Sub bnd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bnd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            bnc.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            bkd.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If bnd.SelectionStart = 0 Then
                bnc.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub bnd_Leave(sender As Object, e As EventArgs) Handles bnd.Leave
        Call Draw_Pict1_Kui_Ele()
    End Sub
    Private Sub bkd_Enter(sender As Object, e As EventArgs) Handles bkd.Enter
        If Len(Strings.Trim(bkd.Text)) <= 1 Then bkd.Text = bkc.Text
        bkd.SelectionStart = 1
        bkd.SelectionLength = Len(bkd.Text)
        bkd.Focus()
    End Sub

    Private Sub bkd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bkd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            bnd.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hku.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If bkd.SelectionStart = 0 Then
                bnd.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub bkd_Leave(sender As Object, e As EventArgs) Handles bkd.Leave
        If Len(Strings.Trim(bkd.Text)) <= 1 Then bkd.Text = ""
        Call Draw_Pict1_Kui_Ele()
    End Sub

    Private Sub hku_Enter(sender As Object, e As EventArgs) Handles hku.Enter
        ' Unlike akk and bku, only an empty field gets the prefix; a field that already holds one
        ' character keeps it.
        If Len(Strings.Trim(hku.Text)) <= 0 Then hku.Text = "D"

        hku.SelectionStart = 1
        hku.SelectionLength = Len(hku.Text)

        hku.Focus()
    End Sub

    Private Sub hku_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hku.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        ' Up and Left go to bnd, passing over bkd.
        If KeyCode = System.Windows.Forms.Keys.Up Then
            bnd.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hpu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hku.SelectionStart = 0 Then
                bnd.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub hku_Leave(sender As Object, e As EventArgs) Handles hku.Leave
        ' No redraw here: the drawing uses none of hku, hpu, hkc, hpc, hkd or hpd.
        If Len(Strings.Trim(hku.Text)) <= 1 Then hku.Text = ""
    End Sub
    Private Sub hpu_Enter(sender As Object, e As EventArgs) Handles hpu.Enter
        hpu.SelectAll()
    End Sub

    Private Sub hpu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hpu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            hku.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hkc.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hpu.SelectionStart = 0 Then
                hku.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub hpu_Leave(sender As Object, e As EventArgs) Handles hpu.Leave

    End Sub
    Private Sub hkc_Enter(sender As Object, e As EventArgs) Handles hkc.Enter
        If Len(Strings.Trim(hkc.Text)) <= 1 Then hkc.Text = hku.Text
        hkc.SelectionStart = 1
        hkc.SelectionLength = Len(hkc.Text)
        hkc.Focus()
    End Sub

    Private Sub hkc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hkc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            hku.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hpc.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hkc.SelectionStart = 0 Then
                hku.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub hkc_Leave(sender As Object, e As EventArgs) Handles hkc.Leave
        If Len(Strings.Trim(hkc.Text)) <= 1 Then hkc.Text = ""
    End Sub
    Private Sub hpc_Enter(sender As Object, e As EventArgs) Handles hpc.Enter
        ' Text of at most one character is replaced by hpu's.
        If Len(Strings.Trim(hpc.Text)) <= 1 Then hpc.Text = hpu.Text
        hpc.SelectAll()
    End Sub

    Private Sub hpc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hpc.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            hkc.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hkd.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hpc.SelectionStart = 0 Then
                hkc.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub hpc_Leave(sender As Object, e As EventArgs) Handles hpc.Leave

    End Sub
    Private Sub hkd_Enter(sender As Object, e As EventArgs) Handles hkd.Enter
        If Len(Strings.Trim(hkd.Text)) <= 1 Then hkd.Text = hkc.Text
        hkd.SelectionStart = 1
        hkd.SelectionLength = Len(hkd.Text)
        hkd.Focus()
    End Sub

    Private Sub hkd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hkd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            hkc.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hpd.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hkd.SelectionStart = 0 Then
                hkc.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub hkd_Leave(sender As Object, e As EventArgs) Handles hkd.Leave
        If Len(Strings.Trim(hkd.Text)) <= 1 Then hkd.Text = ""
    End Sub
    Private Sub hpd_Enter(sender As Object, e As EventArgs) Handles hpd.Enter
        If Len(Strings.Trim(hpd.Text)) <= 1 Then hpd.Text = hpc.Text
        ' Selection starts at 0 here, so the whole text, first character included, is selected.
        hpd.SelectionStart = 0
        hpd.SelectionLength = Len(hpd.Text)
        hpd.Focus()
    End Sub

    Private Sub hpd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hpd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '--
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Home Then
            bfu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then
            hkd.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            ' Down and Return wrap round to Copy_fu, closing the keyboard cycle.
            Copy_fu.Focus()
            Exit Sub
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hpd.SelectionStart = 0 Then
                hkd.Focus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws up to four cross-sections stacked in Pict1, one per quarter of its height: kkk in red
    ''' with bars around it, then kku, kkc and kkd in black, each with a magenta inner circle and
    ''' bars inside it. One scale, rd1, serves every circle, so sizes compare across rows.
    ''' </summary>
    Private Sub Draw_Pict1_Kui_Ele()
        Dim width, height, xc, yc, dia, gx, bfc, hei As Double
        Dim rd1, rr1, cr1, xx1, yy1, xx2, yy2 As Double

        Dim dd As Double
        Dim i, jj As Short

        width = Pict1.Size.Width
        height = Pict1.Size.Height

        ' A margin of a tenth of the width on each side.
        xc = width * 0.1

        dia = width - (xc * 2)
        ' gx is the room for a circle within one row: a quarter of the height less both margins.
        ' Example: a 200 by 800 Pict1 gives xc 20, dia 160 and gx 160.
        gx = height / 4 - (xc * 2)

        Dim yy(5) As Double
        ' Val reads blank or non-numeric text as 0, and a value of 0 or less takes no part in the
        ' scale and is not drawn.
        yy(0) = Val(kkk.Text) : yy(1) = Val(kku.Text) : yy(2) = Val(kkc.Text)
        yy(3) = Val(kkd.Text) : yy(4) = Val(kkf.Text) : yy(5) = Val(kkh.Text)

        ' Starting at 1 means the drawing only ever shrinks. rd1 ends as the smallest of dia/value
        ' and gx/value, which fits the largest value into both the width and one row. Example:
        ' with dia and gx at 160 and a largest value of 640, rd1 is 0.25.
        rd1 = 1

        For jj = 0 To 5
            If yy(jj) > 0 Then
                dd = dia / yy(jj)
                If dd < rd1 Then rd1 = dd
            End If
        Next

        For jj = 0 To 5
            If yy(jj) > 0 Then
                dd = gx / yy(jj)
                If dd < rd1 Then rd1 = dd
            End If
        Next

        ' CreateGraphics draws straight onto the control, so the picture lasts until the control
        ' repaints; the Leave handlers call this again after each change.
        Dim g As Graphics = Pict1.CreateGraphics()

        g.Clear(Pict1.BackColor)

        Dim myPen As New Pen(Color.Black, 1)
        Dim myPen1 As New Pen(Color.Blue, 1)
        Dim myPen2 As New Pen(Color.Magenta, 1)
        Dim myPen3 As New Pen(Color.Red, 2)

        '各段の径取り込み
        cr1 = width / 2
        ' Centre of the first row: margin plus half of gx, which is 20 + 80 = 100 in the example.
        rr1 = xc + gx / 2
        ' Inset of 80 scaled by rd1, so 20 pixels at rd1 0.25; it sets the gap between the kkc
        ' outline and the magenta circle.
        xx1 = 80 * rd1

        ' Entry jj of Dformula and of hougan gives the bar text and the bar count for row jj.
        Dim Dformula(4) As String
        Dformula(0) = akk.Text
        Dformula(1) = bku.Text
        Dformula(2) = bkc.Text
        Dformula(3) = bkd.Text

        Dim hougan(4) As Short
        hougan(0) = Val(akn.Text)
        hougan(1) = Val(bnu.Text)
        hougan(2) = Val(bnc.Text)
        hougan(3) = Val(bnd.Text)

        For jj = 0 To 3
            If yy(jj) > 0 Then
                ' Assigning to Integer rounds the scaled diameter to whole pixels.
                Dim cdia As Integer = yy(jj) * rd1

                ' Row 0, the kkk value, uses the red pen and places its bars outside the outline.
                If jj = 0 Then
                    g.DrawEllipse(myPen3, CInt(cr1 - cdia / 2), CInt(rr1 - cdia / 2), cdia, cdia)
                    If Len(Strings.Trim(Dformula(jj))) > 1 Then
                        ' The bar size is the number after the prefix, times 1.3 and rd1; Mid from
                        ' position 2 drops the prefix, so "D22" gives 22. A text of just the
                        ' prefix draws no bars, because of the length test above.
                        Dim Dimeter As Integer = Val(Strings.Mid(Dformula(jj), 2)) * 1.3 * rd1
                        If hougan(jj) > 0 Then
                            Dim pi2 As Double = 2 * 3.141592

                            ' Kaku divides the full turn into hougan equal steps, and the first
                            ' bar is one step round from the positive x axis, so four bars sit at
                            ' 90, 180, 270 and 360 degrees. y grows downward, so 90 degrees is
                            ' straight below the centre.
                            Dim Kaku As Double = pi2 / hougan(jj)
                            Dim Rockang As Double = Kaku
                            Dim X0 As Double = cr1
                            Dim Y0 As Double = rr1
                            ' Bar centres lie half a bar beyond the outline, so each bar touches
                            ' the circle from outside. Example: a value of 600 at rd1 0.25 has
                            ' radius 75; a D22 bar is 7 pixels, which gives cent_r 78.5.
                            Dim cent_r As Double = (yy(jj) / 2 * rd1 + Dimeter / 2)
                            For i = 0 To hougan(jj) - 1
                                Dim X1 As Double = System.Math.Cos(Rockang) * cent_r
                                Dim Y1 As Double = System.Math.Sin(Rockang) * cent_r
                                g.DrawEllipse(myPen1, CInt(X1 + X0 - Dimeter / 2), CInt(Y1 + Y0 - Dimeter / 2), Dimeter, Dimeter)
                                Rockang = Rockang + Kaku
                            Next i
                        End If
                    End If

                Else
                    ' Rows 1 to 3 use the black pen.
                    g.DrawEllipse(myPen, CInt(cr1 - cdia / 2), CInt(rr1 - cdia / 2), cdia, cdia)
                    If Len(Strings.Trim(Dformula(jj))) > 1 Then
                        Dim Dimeter As Integer = Val(Strings.Mid(Dformula(jj), 2)) * 1.3 * rd1
                        If hougan(jj) > 0 Then
                            Dim pi2 As Double = 2 * 3.141592

                            Dim Kaku As Double = pi2 / hougan(jj)
                            Dim Rockang As Double = Kaku
                            Dim X0 As Double = cr1
                            Dim Y0 As Double = rr1
                            ' In each of these rows the magenta circle and the bar ring are sized
                            ' from yy(2), the kkc value: the circle is that diameter less 2·xx1,
                            ' and bar centres lie half a bar inside it. Example: kkc 600 at rd1
                            ' 0.25 gives a 150 − 40 = 110 pixel circle and, for 7-pixel bars,
                            ' cent_r 75 − 20 − 3.5 = 51.5.
                            Dim cent_r As Double = (yy(2) / 2 * rd1 - xx1 - Dimeter / 2)
                            Dim tdia As Integer = yy(2) * rd1 - xx1 * 2
                            g.DrawEllipse(myPen2, CInt(cr1 - (yy(2) * rd1 - xx1 * 2) / 2), CInt(rr1 - (yy(2) * rd1 - xx1 * 2) / 2), tdia, tdia)
                            For i = 0 To hougan(jj) - 1
                                Dim X1 As Double = System.Math.Cos(Rockang) * cent_r
                                Dim Y1 As Double = System.Math.Sin(Rockang) * cent_r
                                g.DrawEllipse(myPen1, CInt(X1 + X0 - Dimeter / 2), CInt(Y1 + Y0 - Dimeter / 2), Dimeter, Dimeter)
                                Rockang = Rockang + Kaku
                            Next i
                        End If
                    End If
                End If

                ' In a single-line If every statement after Then is conditional, so the kkf circle
                ' is drawn in row 2 and the kkh circle in row 3, each only when its own value is
                ' above 0 and only when that row's value is above 0 as well.
                If jj = 2 And yy(4) > 0 Then cdia = yy(4) * rd1 : g.DrawEllipse(myPen, CInt(cr1 - cdia / 2), CInt(rr1 - cdia / 2), cdia, cdia)
                If jj = 3 And yy(5) > 0 Then cdia = yy(5) * rd1 : g.DrawEllipse(myPen, CInt(cr1 - cdia / 2), CInt(rr1 - cdia / 2), cdia, cdia)

            End If
            ' Each step down is gx + 2·xc, which equals a quarter of the height, so rows centre at
            ' 100, 300, 500 and 700 in the example. The step runs even for a row that is skipped,
            ' so each value keeps its own row.
            rr1 = rr1 + gx + (xc * 2)
        Next

        ' The pens and the Graphics from CreateGraphics are released on each call.
        myPen.Dispose() : myPen1.Dispose() : myPen2.Dispose() : myPen3.Dispose()
        g.Dispose()
    End Sub
End Class
