' Edits foundation element definitions, each keyed by a code of up to ten characters that is shown
' at the start of each entry in List_no. Moving to another entry first saves the code on screen
' with Put_data, then loads the chosen code with Fnd_Ele_Get. That call fills the shared Fnd_*
' variables, which Set_Ele_Text copies into the controls before it reshades and redraws. A context
' menu copies, pastes and deletes entries, and asks for confirmation before a paste or a delete.
' Most field handlers share one key scheme: End closes the form, Home jumps to bfu, Up or Left at
' caret 0 steps back, and Down or Enter steps forward.
Partial Class Form_Fnd_Ele
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blanks the input controls. bfu is cleared only when Flg is 1: a reload passes 0 and keeps
    ''' the code being edited, while a delete passes 1 and wipes it too. Copy_fu is always cleared,
    ''' and back colours are not touched.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg)
        If Flg = 1 Then bfu.Text = ""
        Copy_fu.Text = ""
        sfu.Text = ""
        Combo_Ktyp.Text = ""
        Combo_dammy.Text = ""

        k_n.Text = ""
        Knam.Text = ""
        kku.Text = ""
        kcv.Text = ""
        Combo_Ftyp.Text = ""

        kpx.Text = ""
        kpy.Text = ""
        kel.Text = ""
        ker.Text = ""
        ked.Text = ""
        keu.Text = ""

        flx.Text = ""
        fly.Text = ""
        fdk.Text = ""
        fds.Text = ""
        fdb.Text = ""
        gll.Text = ""
        fdf.Text = ""


        btl.Text = ""
        btr.Text = ""
        btd.Text = ""
        btu.Text = ""

        ' Combo_Bhou gets "X" rather than an empty string as its cleared value. Set_Ele_Text then
        ' overwrites it with Fnd_Bhou.
        Combo_Bhou.Text = "X"
        bkx.Text = ""
        bnx.Text = ""
        bpx.Text = ""
        Combo_bzx.Text = ""
        bky.Text = ""
        bny.Text = ""
        bpy.Text = ""
        Combo_bzy.Text = ""

        hkx.Text = ""
        hnx.Text = ""
        hpx.Text = ""
        Combo_hzx.Text = ""
        hky.Text = ""
        hny.Text = ""
        hpy.Text = ""
        Combo_hzy.Text = ""
        hkz.Text = ""
        hnz.Text = ""
        hpz.Text = ""
        Combo_hzz.Text = ""

        Cnam.Text = ""
        cdx.Text = ""
        cdy.Text = ""
        cex.Text = ""
        cey.Text = ""
        c_h.Text = ""
        Combo_Ctyp.Text = ""
        thop.Text = ""
        Combo_Cig.Text = ""
        stc.Text = ""
        sai.Text = ""
        dew.Text = ""
        kai.Text = ""
        Combo_rap.Text = ""
        Fcon.Text = ""
        Fwak.Text = ""
        Ccon.Text = ""
        Cwak.Text = ""
        Rcon.Text = ""
        Rwak.Text = ""

    End Sub

    ''' <summary>
    ''' Shows the Fnd_* values, so callers must run Fnd_Ele_Get first; otherwise the form shows
    ''' whatever those variables last held. Copy_fu is not refilled, so it stays blank after the
    ''' clear.
    ''' </summary>
    Private Sub Set_Ele_Text()


        Dim ii
        ii = 0
        ' Passing 0 keeps bfu, so the code the caller set stays on screen while every other field
        ' is reset.
        Call Clr_Text(ii)


        ' bfu is never assigned here. During a paste or a Copy_fu load, the values of another code
        ' appear under the current code.
        sfu.Text = Fnd_Sfu
        Combo_Ktyp.Text = Fnd_Ktyp
        Combo_dammy.Text = Fnd_dammy
        Combo_Bhou.Text = Fnd_Bhou
        k_n.Text = Fnd_k_n
        Knam.Text = Fnd_knam
        kku.Text = Fnd_kku
        kcv.Text = Fnd_kcv
        Combo_Ftyp.Text = Fnd_Ftyp
        kpx.Text = Fnd_kpx
        kpy.Text = Fnd_kpy
        kel.Text = Fnd_kel
        ker.Text = Fnd_ker
        ked.Text = Fnd_ked
        keu.Text = Fnd_keu
        flx.Text = Fnd_flx
        fly.Text = Fnd_fly
        fdk.Text = Fnd_fdk
        fds.Text = Fnd_fds
        fdb.Text = Fnd_fdb
        gll.Text = Fnd_gll
        fdf.Text = Fnd_fdf

        bkx.Text = Fnd_bkx
        bnx.Text = Fnd_bnx
        bpx.Text = Fnd_bpx
        Combo_bzx.Text = Fnd_bzx
        bky.Text = Fnd_bky
        bny.Text = Fnd_bny
        bpy.Text = Fnd_bpy
        Combo_bzy.Text = Fnd_bzy

        hkx.Text = Fnd_hkx
        hnx.Text = Fnd_hnx
        hpx.Text = Fnd_hpx
        Combo_hzx.Text = Fnd_hzx
        hky.Text = Fnd_hky
        hny.Text = Fnd_hny
        hpy.Text = Fnd_hpy
        Combo_hzy.Text = Fnd_hzy
        hkz.Text = Fnd_hkz
        hnz.Text = Fnd_hnz
        hpz.Text = Fnd_hpz
        Combo_hzz.Text = Fnd_hzz

        btl.Text = Fnd_btl
        btr.Text = Fnd_btr
        btd.Text = Fnd_btd
        btu.Text = Fnd_btu

        Cnam.Text = Fnd_Cnam
        cdx.Text = Fnd_cdx
        cdy.Text = Fnd_cdy
        cex.Text = Fnd_cex
        cey.Text = Fnd_cey
        c_h.Text = Fnd_c_h
        Combo_Ctyp.Text = Fnd_Ctyp
        thop.Text = Fnd_Thop
        Combo_Cig.Text = Fnd_Cig
        stc.Text = Fnd_stc
        sai.Text = Fnd_sai
        dew.Text = Fnd_dew
        kai.Text = Fnd_kai
        Combo_rap.Text = Fnd_Wrap
        Fcon.Text = Fnd_Fcon
        Fwak.Text = Fnd_Fwak
        Ccon.Text = Fnd_Ccon
        Cwak.Text = Fnd_Cwak
        Rcon.Text = Fnd_Rcon
        Rwak.Text = Fnd_Rwak

        ' Shading must come after the fill because it reads Combo_Ktyp.Text. Drawing comes last so
        ' the picture reflects every loaded value.
        Call Set_Text_Shade()
        Call Draw_Pict1_Fnd_Ele()

    End Sub

    ''' <summary>
    ''' Greys the fields that don't apply to the foundation type. "直接基礎" (direct foundation) greys
    ''' the k-fields and whitens flx and fly, and "杭基礎" (pile foundation) does the reverse. Any
    ''' other text, including blank, changes nothing, so the shading left by the previous code
    ''' stays. Only BackColor changes; greyed fields stay editable.
    ''' </summary>
    Private Sub Set_Text_Shade()

        If Combo_Ktyp.Text = "直接基礎" Then
            k_n.BackColor = System.Drawing.Color.LightGray
            Knam.BackColor = System.Drawing.Color.LightGray
            kku.BackColor = System.Drawing.Color.LightGray
            kcv.BackColor = System.Drawing.Color.LightGray

            kpx.BackColor = System.Drawing.Color.LightGray
            kpy.BackColor = System.Drawing.Color.LightGray
            kel.BackColor = System.Drawing.Color.LightGray
            ker.BackColor = System.Drawing.Color.LightGray
            ked.BackColor = System.Drawing.Color.LightGray
            keu.BackColor = System.Drawing.Color.LightGray

            flx.BackColor = System.Drawing.Color.White
            fly.BackColor = System.Drawing.Color.White
        ElseIf Combo_Ktyp.Text = "杭基礎" Then
            k_n.BackColor = System.Drawing.Color.White
            Knam.BackColor = System.Drawing.Color.LightGray
            kku.BackColor = System.Drawing.Color.White
            kcv.BackColor = System.Drawing.Color.White

            kpx.BackColor = System.Drawing.Color.White
            kpy.BackColor = System.Drawing.Color.White
            kel.BackColor = System.Drawing.Color.White
            ker.BackColor = System.Drawing.Color.White
            ked.BackColor = System.Drawing.Color.White
            keu.BackColor = System.Drawing.Color.White

            flx.BackColor = System.Drawing.Color.LightGray
            fly.BackColor = System.Drawing.Color.LightGray

        End If

    End Sub

    ''' <summary>
    ''' Saves the on-screen code first, when bfu isn't blank, so edits survive the switch. The code
    ''' is the first ten characters of the clicked item, trimmed: an item starting "F1" followed by
    ''' spaces gives "F1".
    ''' </summary>
    Private Sub List_no_Click(sender As Object, e As EventArgs) Handles List_no.Click
        If Len(Trim(bfu.Text)) > 0 Then Call Put_data(0)

        ' Any error from here on, such as Items(-1) when the click lands on no entry, or one
        ' raised inside the called routines, jumps to L0 and ends silently. The save above has
        ' already run by then.
        On Error GoTo L0
        bfu.Text = Trim(Strings.Left(List_no.Items(List_no.SelectedIndex), 10))
        Fnd_Ele_Get(bfu.Text)

        Call Set_Ele_Text()
        ' Set_Ele_Text has already drawn, so the picture is drawn a second time here.
        Call Draw_Pict1_Fnd_Ele()

        Exit Sub
' Empty handler target: errors are swallowed with no message and the form keeps whatever state it
' reached.
L0:

    End Sub

    ''' <summary>
    ''' Loads the neighbouring entry for Up and Down. Put_data runs even when the move is blocked at
    ''' the top or bottom, or when nothing is selected.
    ''' </summary>
    Private Sub List_no_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles List_no.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' 38 is Up, 40 Down, 37 Left, 36 Home, 35 End and 13 Enter. The same codes drive the
        ' field-to-field navigation below. As in Click, the code on screen is saved first.
        If (KeyCode = 38 Or KeyCode = 40) And Len(Trim(bfu.Text)) > 0 Then Call Put_data(0)
        ' KeyDown fires before the list box moves its selection, so SelectedIndex still points at
        ' the old entry and the code is read from the one above. With index 3, item 2 is loaded.
        If (KeyCode = 38) Then
            ' At index 0, or -1 when nothing is selected, Up loads nothing.
            If List_no.SelectedIndex > 0 Then
                bfu.Text = Trim(Strings.Left(List_no.Items(List_no.SelectedIndex - 1), 10))
                Fnd_Ele_Get(bfu.Text)

                Call Set_Ele_Text()

            End If
        End If
        If (KeyCode = 40) Then
            ' The bound stops at the last entry. An empty list gives -1 < -1, which is false, so
            ' nothing loads. With items present but none selected, -1 < Count - 1 holds and item 0
            ' is loaded.
            If List_no.SelectedIndex < List_no.Items.Count - 1 Then
                bfu.Text = Trim(Strings.Left(List_no.Items(List_no.SelectedIndex + 1), 10))
                Fnd_Ele_Get(bfu.Text)
                Call Set_Ele_Text()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Right-click opens ContextMenuStrip3, which holds the copy, paste and delete items handled
    ''' below.
    ''' </summary>
    Private Sub List_no_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles List_no.MouseUp
        ' Integer division turns the MouseButtons flag into a small number: Right is &H200000, and
        ' &H200000 \ &H100000 = 2, while Left gives 1. The ModifierKeys line works the same way,
        ' giving Shift 1, Control 2 and Alt 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then
            Dim toppoint As System.Drawing.Point = System.Windows.Forms.Control.MousePosition
            ' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show(Point)
            ' takes.
            ContextMenuStrip3.Show(toppoint)
        End If
    End Sub

    ''' <summary>
    ''' Records the selected entry's code in List_no_Copy_fu for a later paste. Nothing is pasted
    ''' here.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピーToolStripMenuItem.Click

        ' The trimmed item must be longer than ten characters. An entry holding only a code is not
        ' copied, and the previous copy source stays.
        If List_no.SelectedIndex >= 0 AndAlso Len(Trim(List_no.Items(List_no.SelectedIndex))) > 10 Then
            List_no_Copy_fu = Trim(Mid(List_no.Items(List_no.SelectedIndex), 1, 10))
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Only Yes acts; No and Cancel leave everything unchanged. The DialogResult is compared with
    ''' MsgBoxResult values, and both enumerations use 6 for Yes and 7 for No.
    ''' </summary>
    Private Sub 貼付けToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim msg As String
        Dim MsgTitle As String = "部材定義"
        Dim response As MsgBoxResult

        ' With no copy source set, an information message is shown and nothing is loaded.
        If Len(Trim(List_no_Copy_fu)) <= 0 Then
            msg = "コピー元が指定されていません。"
            response = MessageBox.Show(msg, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            msg = "< " & List_no_Copy_fu & " >を貼付けます。よろしいですか？"
            response = MessageBox.Show(msg, MsgTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        End If

        ' Cancel falls through both branches and, like No, changes nothing.
        If response = MsgBoxResult.Yes Then

            ' The copied code's data fills the controls while bfu keeps the current code, so the
            ' copy lands under the code being edited.
            Fnd_Ele_Get(List_no_Copy_fu)
            Call Set_Ele_Text()

            ' Passes the current code and the on-screen type, flx, fly, fdk and gll values with an
            ' empty last argument. bfu_Leave, Copy_fu_Leave and combo_ftyp_Leave use the same call
            ' shape.
            Call List_no_Up(bfu.Text, Combo_Ftyp.Text, flx.Text, fly.Text, fdk.Text, gll.Text, "")
            Call Set_Ele_Text()
        ElseIf response = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Deletes the entry selected in the list, not the code typed in bfu. It removes the entry's
    ''' temp file and list item, then clears every control.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim msg As String
        Dim MsgTitle As String = "部材定義"
        Dim response As MsgBoxResult
        Dim Dat_Code As String
        Dim File_Name As String
        ' The If guard avoids reading Items(-1) when nothing is selected; the empty code then
        ' triggers the message below.
        Dat_Code = If(List_no.SelectedIndex < 0, "", Trim(Strings.Left(List_no.Items(List_no.SelectedIndex), 10)))

        If Len(Trim(Dat_Code)) <= 0 Then
            msg = "削除符号が指定されていません。"
            response = MessageBox.Show(msg, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            msg = "< " & Dat_Code & " >を削除します。よろしいですか？"
            response = MessageBox.Show(msg, MsgTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        End If
        If response = MsgBoxResult.Yes Then
            ' Each code's definition is stored as Data_Dir\Temp\Fnd_Ele_<ident>.tmp. Dir returns an
            ' empty string when the file is absent, so Kill only runs when there is something to
            ' delete.
            File_Name = Data_Dir & "\Temp\" & "Fnd_Ele_" & Set_Ident_Code(Dat_Code) & ".tmp"
            If Len(Dir(File_Name)) > 0 Then Kill(File_Name)
            ' SelectedIndex is the index read before the dialog, since the message box doesn't
            ' change the selection.
            List_no.Items.RemoveAt(List_no.SelectedIndex)
            ' Flg 1 also blanks bfu. The Put_data calls in Click, KeyDown and bfu_Enter skip a
            ' blank bfu, so the deleted code isn't saved back.
            Call Clr_Text(1)
        ElseIf response = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Thin OK-only wrapper around MsgBox used by the bfu validation.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

    ''' <summary>
    ''' Returning to bfu saves the code on screen before a new one is typed. SelectAll lets typing
    ''' replace the old code at once.
    ''' </summary>
    Private Sub bfu_Enter(sender As Object, e As EventArgs) Handles bfu.Enter

        If Len(Trim(bfu.Text)) > 0 Then
            Call Put_data(0)

        End If

        bfu.SelectAll()
    End Sub

    Private Sub bfu_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles bfu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' End closes the form from any field that uses this scheme. Home here refocuses bfu
        ' itself, so it has no visible effect.
        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 40 Or KeyCode = 13 Then
            Copy_fu.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Blank input does nothing. Over ten characters shows a message and loads nothing, leaving the
    ''' text in place. Otherwise the code is loaded, shown with bfu kept, and passed to List_no_Up.
    ''' </summary>
    Private Sub bfu_Leave(eventSender As Object, eventArgs As EventArgs) Handles bfu.Leave
        Dim msg, MsgTitle
        MsgTitle = "区分入力"

        If Len(Trim(bfu.Text)) <= 0 Then
            Exit Sub
        End If

        ' Ten matches the width the list handlers cut back with Left(..., 10), so a longer code
        ' could not be recovered from its list entry.
        If Len(Trim(bfu.Text)) > 10 Then
            msg = "半角10文字を超えています"
            Call Msg_Box(msg, MsgTitle)
            Exit Sub
        End If

        ' A code with no stored data still goes through the same fill and List_no_Up call.
        Fnd_Ele_Get(bfu.Text)
        Call Set_Ele_Text()
        Call List_no_Up(bfu.Text, Combo_Ftyp.Text, flx.Text, fly.Text, fdk.Text, gll.Text, "")

    End Sub

    Private Sub Copy_fu_Enter(sender As Object, e As EventArgs) Handles Copy_fu.Enter
        Copy_fu.SelectAll()
    End Sub

    ''' <summary>
    ''' Up, and Left at caret 0, return to bfu; Down and Enter go on to Combo_Ktyp.
    ''' </summary>
    Private Sub Copy_fu_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Copy_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            bfu.Focus()
        End If

        If KeyCode = 40 Or KeyCode = 13 Then
            Combo_Ktyp.Focus()
        End If

        If KeyCode = 37 Then
            ' Left leaves the field only at the start of the text; elsewhere it just moves the
            ' caret.
            If Copy_fu.SelectionStart = 0 Then
                bfu.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the definition of the code typed into Copy_fu, shows it under the current bfu, and
    ''' passes it to List_no_Up under that code.
    ''' </summary>
    Private Sub Copy_fu_Leave(eventSender As Object, eventArgs As EventArgs) Handles Copy_fu.Leave
        If Len(Trim(Copy_fu.Text)) <= 0 Then Exit Sub

        ' Set_Ele_Text clears Copy_fu through Clr_Text, so leaving the field again does not repeat
        ' the copy.
        Fnd_Ele_Get(Copy_fu.Text)
        Call Set_Ele_Text()
        Call List_no_Up(bfu.Text, Combo_Ftyp.Text, flx.Text, fly.Text, fdk.Text, gll.Text, "")

    End Sub

    ''' <summary>
    ''' Down is not handled here and is left to the combo box; only Enter moves on to Combo_dammy.
    ''' </summary>
    Private Sub Combo_ktyp_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Combo_Ktyp.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Keys.Shift is &H10000, so the division gives the modifier bits: Shift+Tab (&H10009)
        ' gives 1.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            Copy_fu.Focus()
        End If

        If KeyCode = 13 Then
            Combo_dammy.Focus()
        End If
        If KeyCode = 37 Then
            If Combo_Ktyp.SelectionStart = 0 Then
                Copy_fu.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reshades after the type changes. Text matching neither type string leaves the current
    ''' shading as it is.
    ''' </summary>
    Private Sub Combo_ktyp_Leave(sender As Object, e As EventArgs) Handles Combo_Ktyp.Leave

        Call Set_Text_Shade()

    End Sub

    ''' <summary>
    ''' A blank Combo_dammy is given the default text "数量拾う" on entry, then selected for overwrite.
    ''' </summary>
    Private Sub Combo_dammy_Enter(sender As Object, e As EventArgs) Handles Combo_dammy.Enter
        If Len(Trim(Combo_dammy.Text)) <= 0 Then
            Combo_dammy.Text = "数量拾う"
        End If
        Combo_dammy.SelectAll()
    End Sub

    Private Sub Combo_dammy_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Combo_dammy.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            Combo_Ktyp.Focus()
        End If

        ' Enter goes to the first field of the visible tab: k_n on tab 0, Cnam on tab 1. On any
        ' other tab, focus stays.
        If KeyCode = 13 Then
            If TabControl1.SelectedIndex = 0 Then
                k_n.Focus()
            ElseIf TabControl1.SelectedIndex = 1 Then
                Cnam.Focus()
            End If

        End If
        If KeyCode = 37 Then
            If Combo_dammy.SelectionStart = 0 Then
                Combo_Ktyp.Focus()
            End If
        End If

    End Sub
    Private Sub Combo_dammy_Leave(sender As Object, e As EventArgs) Handles Combo_dammy.Leave

    End Sub

    Private Sub k_n_Enter(sender As Object, e As EventArgs) Handles k_n.Enter
        k_n.SelectAll()
    End Sub

    ''' <summary>
    ''' Up, and Left at caret 0, go to sfu rather than Combo_dammy, which sits before k_n in the
    ''' Enter order.
    ''' </summary>
    Private Sub k_n_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles k_n.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            sfu.Focus()
        End If

        If KeyCode = 40 Or KeyCode = 13 Then
            Knam.Focus()
        End If
        If KeyCode = 37 Then
            If k_n.SelectionStart = 0 Then
                sfu.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Redraws on leave so the picture follows the edited value. kku, kpx, kpy, kel, ker and ked do
    ''' the same.
    ''' </summary>
    Private Sub k_n_Leave(sender As Object, e As EventArgs) Handles k_n.Leave

        Call Draw_Pict1_Fnd_Ele()

    End Sub

    ''' <summary>
    ''' Master_Potision is set to "杭リスト" before Set_ListBox_Master is called, so the value is in
    ''' place when that routine runs.
    ''' </summary>
    Private Sub knam_Enter(sender As Object, e As EventArgs) Handles Knam.Enter

        Master_Potision = "杭リスト"
        Call Set_ListBox_Master()

        Knam.SelectAll()
    End Sub

    Private Sub knam_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Knam.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            k_n.Focus()
        End If

        If KeyCode = 40 Or KeyCode = 13 Then
            kku.Focus()
        End If

        If KeyCode = 37 Then
            If Knam.SelectionStart = 0 Then
                k_n.Focus()
            End If
        End If
    End Sub

    Private Sub knam_Leave(sender As Object, e As EventArgs) Handles Knam.Leave

    End Sub

    Private Sub kku_Enter(sender As Object, e As EventArgs) Handles kku.Enter
        kku.SelectAll()
    End Sub

    Private Sub kku_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles kku.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            Knam.Focus()
        End If

        If KeyCode = 40 Or KeyCode = 13 Then
            kcv.Focus()
        End If

        If KeyCode = 37 Then
            If kku.SelectionStart = 0 Then
                Knam.Focus()
            End If
        End If
    End Sub

    Private Sub kku_Leave(sender As Object, e As EventArgs) Handles kku.Leave

        Call Draw_Pict1_Fnd_Ele()

    End Sub

    ''' <summary>
    ''' A blank kcv is prefilled with Fj_kui_nom when the foundation type mentions "杭".
    ''' </summary>
    Private Sub kcv_Enter(sender As Object, e As EventArgs) Handles kcv.Enter
        ' InStr returns the position of "杭", for example 1 for "杭基礎", or 0 when it is absent. The
        ' prefill therefore happens for any Combo_Ktyp text containing that character, and not for
        ' "直接基礎".
        If Len(Trim(kcv.Text)) <= 0 And InStr(1, Combo_Ktyp.Text, "杭") Then
            kcv.Text = Fj_kui_nom
        End If
        kcv.SelectAll()
    End Sub

    Private Sub kcv_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles kcv.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            kku.Focus()
        End If


        If (KeyCode = 40 Or KeyCode = 13) Then
            Combo_Ftyp.Focus()
        End If
        If (KeyCode = 37) Then
            If kcv.SelectionStart = 0 Then
                kku.Focus()
            End If
        End If
    End Sub

    Private Sub kcv_Leave(sender As Object, e As EventArgs) Handles kcv.Leave
    End Sub

    ''' <summary>
    ''' Up is not handled and is left to the combo box. Left at caret 0 returns to kcv, and Enter
    ''' goes on to kpx.
    ''' </summary>
    Private Sub Combo_Ftyp_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Combo_Ftyp.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If


        If KeyCode = 13 Then
            kpx.Focus()
        End If
        If KeyCode = 37 Then
            If Combo_Ftyp.SelectionStart = 0 Then
                kcv.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaving the type combo passes the current values to List_no_Up and then redraws.
    ''' </summary>
    Private Sub combo_ftyp_Leave(sender As Object, e As EventArgs) Handles Combo_Ftyp.Leave

        Call List_no_Up(bfu.Text, Combo_Ftyp.Text, flx.Text, fly.Text, fdk.Text, gll.Text, "")
        Call Draw_Pict1_Fnd_Ele()

    End Sub

    Private Sub kpx_Enter(sender As Object, e As EventArgs) Handles kpx.Enter
        kpx.SelectAll()
    End Sub

    Private Sub kpx_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles kpx.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            Combo_Ftyp.Focus()
        End If

        If KeyCode = 40 Or KeyCode = 13 Then
            kpy.Focus()
        End If

        If KeyCode = 37 Then
            If kpx.SelectionStart = 0 Then
                Combo_Ftyp.Focus()
            End If
        End If

    End Sub

    Private Sub kpx_Leave(sender As Object, e As EventArgs) Handles kpx.Leave

        Call Draw_Pict1_Fnd_Ele()

    End Sub

    ''' <summary>
    ''' When k_n is above 1, a blank kpy defaults to kpx.
    ''' </summary>
    Private Sub kpy_Enter(sender As Object, e As EventArgs) Handles kpy.Enter
        ' Val reads the leading number: "2" gives 2 and a blank gives 0, so with one or no entry
        ' kpy stays blank.
        If Val(k_n.Text) > 1 Then
            If Len(Trim(kpy.Text)) <= 0 Then
                kpy.Text = kpx.Text
            End If
        End If
        kpy.SelectAll()
    End Sub

    Private Sub kpy_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles kpy.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            kpx.Focus()
        End If

        If KeyCode = 40 Or KeyCode = 13 Then
            kel.Focus()
        End If
        If KeyCode = 37 Then
            If kpy.SelectionStart = 0 Then
                kpx.Focus()
            End If
        End If

    End Sub

    Private Sub kpy_Leave(sender As Object, e As EventArgs) Handles kpy.Leave

        Call Draw_Pict1_Fnd_Ele()

    End Sub

    Private Sub kel_Enter(sender As Object, e As EventArgs) Handles kel.Enter
        kel.SelectAll()
    End Sub

    Private Sub kel_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles kel.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            kpy.Focus()
        End If

        If KeyCode = 40 Or KeyCode = 13 Then
            ker.Focus()
        End If
        If KeyCode = 37 Then
            If kel.SelectionStart = 0 Then
                kpy.Focus()
            End If
        End If
    End Sub

    Private Sub kel_Leave(sender As Object, e As EventArgs) Handles kel.Leave

        Call Draw_Pict1_Fnd_Ele()

    End Sub

    ''' <summary>
    ''' A blank ker defaults to kel.
    ''' </summary>
    Private Sub ker_Enter(sender As Object, e As EventArgs) Handles ker.Enter
        If Len(Trim(ker.Text)) <= 0 Then
            ker.Text = kel.Text
        End If
        ker.SelectAll()
    End Sub

    Private Sub ker_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles ker.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            kel.Focus()
        End If

        If KeyCode = 40 Or KeyCode = 13 Then
            ked.Focus()
        End If
        If KeyCode = 37 Then
            If ker.SelectionStart = 0 Then
                kel.Focus()
            End If
        End If
    End Sub

    Private Sub ker_Leave(sender As Object, e As EventArgs) Handles ker.Leave

        Call Draw_Pict1_Fnd_Ele()

    End Sub

    ''' <summary>
    ''' ked defaults to kel, not ker, so with kel "500" both ker and ked get 500.
    ''' </summary>
    Private Sub ked_Enter(sender As Object, e As EventArgs) Handles ked.Enter
        If Len(Trim(ked.Text)) <= 0 Then
            ked.Text = kel.Text
        End If
        ked.SelectAll()
    End Sub

    Private Sub ked_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles ked.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 35 Then
            Me.Close()
        End If

        If KeyCode = 36 Then
            bfu.Focus()
        End If

        If KeyCode = 38 Then
            ker.Focus()
        End If

        If KeyCode = 40 Or KeyCode = 13 Then
            keu.Focus()
        End If
        If KeyCode = 37 Then
            If ked.SelectionStart = 0 Then
                ker.Focus()
            End If
        End If
    End Sub

    Private Sub ked_Leave(sender As Object, e As EventArgs) Handles ked.Leave

        Call Draw_Pict1_Fnd_Ele()

    End Sub


    ''' <summary>
    ''' keu defaults to ked, which itself defaults from kel. Tabbing through blank fields carries
    ''' kel's value into all three.
    ''' </summary>
    Private Sub keu_Enter(sender As Object, e As EventArgs) Handles keu.Enter
        If Len(Trim(keu.Text)) <= 0 Then
            keu.Text = ked.Text
        End If
        keu.SelectAll()
    End Sub


End Class
