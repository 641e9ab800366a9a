' Handles data entry for a wall-element definition form: each field selects its text on entry,
' sets master_nam and calls Set_List_master to refresh the picker list, sends Home, End, arrow and
' Enter keys to neighbouring fields, and calls Put_data on leaving so the edited value is stored.
' The code field bfu, or the copy-source field Copy_fu, loads a definition on leave through
' Wal_Ele_Get and Set_Ele_Text, then rewrites the List_no line through List_no_Up. The opening and
' slit grids save the current cell in the shared fields Grid_Opn_Cell_X/Y, Grid_Srt_Cell_X/Y,
' Tool_pos and master_pos, show help for each column in their group box, and repaint Pict1 after
' edits. A list menu item deletes a saved definition file and its list line, and a right-click on
' either grid opens one shared row menu.
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form_Wal_Ele
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    'リストから削除
    '********************************************************************************
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim taitl As String = "部材定義"
        Dim message As String
        Dim kaku As MsgBoxResult

        Dim kigo As String = ""
        ' Each List_no line holds the member code in its first 10 characters, so the code is cut
        ' from there and trimmed. With no selection, SelectedIndex is -1 and kigo stays empty.
        If List_no.SelectedIndex >= 0 Then kigo = Trim(Strings.Left(List_no.Items(List_no.SelectedIndex), 10))

        ' One check covers both a missing selection and a blank code, so nothing is deleted or
        ' removed.
        If Len(Trim(kigo)) <= 0 Then
            message = "削除符号が指定されていません。"
            kaku = MessageBox.Show(message, taitl, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        message = "< " & kigo & " >を削除します。よろしいですか？"
        ' Only Yes acts below. No returns at once, and Cancel falls through to End Sub, so both
        ' leave the file and the list unchanged.
        kaku = MessageBox.Show(message, taitl, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If kaku = MsgBoxResult.Yes Then
            ' The saved definition is one file per code under Data_Dir\Temp, and the name is built
            ' from Set_Ident_Code(kigo). Dir is checked first because Kill raises an error when the
            ' file does not exist.
            Dim del_file As String = Data_Dir & "\Temp\" & "Wal_Ele_" & Set_Ident_Code(kigo) & ".tmp"
            If Len(Dir(del_file)) > 0 Then Kill(del_file)

            ' The list line is removed at the same SelectedIndex that supplied kigo, and only
            ' after the file step, so the file and the line for the confirmed code go together.
            List_no.Items.RemoveAt(List_no.SelectedIndex)
            Clr_Text(1)
        ElseIf kaku = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' This is an OK-only wrapper around MsgBox. Its ByRef Object parameters mean callers pass
    ''' Object variables, as Bfu_Leave does.
    ''' </summary>
    Private Sub Msg_Box(ByRef message As Object, ByRef taitl As Object)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

    '********************************************************************************
    'ｺｰﾄﾞ１ 符号
    '********************************************************************************
    Private Sub Bfu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bfu.Enter
        ' When the code field already holds a code, Put_data stores the current field values
        ' before the user starts changing the code. A blank code skips the store.
        If Len(Trim(bfu.Text)) > 0 Then Call Put_data()
        bfu.SelectAll()
    End Sub

    Private Sub Bfu_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bfu.KeyDown
        ' KeyCode is compared with raw key values: &H23 is End, &H24 Home, &H25 Left, &H26 Up,
        ' &H27 Right, &H28 Down and &HD Enter.
        Dim KeyCode As Short = eventArgs.KeyCode

        ' End closes the form, and Down or Enter moves on to the copy-source field. Any other key
        ' reaches the text box unchanged.
        Select Case KeyCode
            Case &H23 'とじる
                Me.Close()

            Case &H28, &HD '↓,改行
                Call Copy_fu.Focus() : Exit Sub
        End Select
    End Sub

    Private Sub Bfu_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles bfu.Leave
        ' A blank code loads nothing and leaves the list untouched.
        If Len(Trim(bfu.Text)) <= 0 Then Exit Sub
        Dim message As Object = "半角10文字を超えています"
        Dim taitl As Object = "区分入力"

        ' A code longer than 10 characters after trimming is rejected before any load, because the
        ' list keeps only 10 characters of each code. For example, "W1" passes, while an
        ' 11-character code shows the message and nothing changes.
        If Len(Trim(bfu.Text)) > 10 Then Call Msg_Box(message, taitl) : Exit Sub
        ' The load runs first with the untrimmed text, then Set_Ele_Text. List_no_Up reads wpl and
        ' Combo_Typ only after both calls, so the list line is built from the values they left in
        ' the fields.
        Call Wal_Ele_Get(bfu.Text)
        Call Set_Ele_Text()

        Call List_no_Up(bfu.Text, wpl.Text, Combo_Typ.Text, "")
    End Sub

    '********************************************************************************
    'ｺｰﾄﾞ２ 複写符号
    '********************************************************************************
    Private Sub Copy_fu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Copy_fu.Enter
        Copy_fu.SelectAll()
    End Sub
    Private Sub Copy_fu_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Copy_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' Home and Up return to the code field, Down or Enter go on to wpl, and End closes the
        ' form.
        Select Case KeyCode
            Case &H23 'とじる
                Me.Close()

            Case &H24 'はじめ

                Call bfu.Focus() : Exit Sub

            Case &H26 '↑
1:              Call bfu.Focus()

            Case &H28, &HD '↓,改行
3:              Call wpl.Focus() : Exit Sub

            Case &H25 '←
                ' Left leaves the field only when the caret is at the first character. Elsewhere
                ' it still moves the caret within the text.
                If Copy_fu.SelectionStart = 0 Then
2:                  Call bfu.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Copy_fu_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Copy_fu.Leave
        ' A blank copy source leaves without loading anything.
        If Len(Trim(Copy_fu.Text)) <= 0 Then Exit Sub
        Call Wal_Ele_Get(Copy_fu.Text)
        Call Set_Ele_Text()

        ' The definition is loaded by the copy-source code, but the list line uses bfu.Text. The
        ' copied values are therefore listed under the code being edited.
        Call List_no_Up(bfu.Text, wpl.Text, Combo_Typ.Text, "")
    End Sub

    '********************************************************************************
    'ｺｰﾄﾞ3 壁板
    '********************************************************************************
    Private Sub Wpl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles wpl.Enter
        wpl.SelectAll()
        ' master_nam is set before Set_List_master so that the picker list shows the "壁板" entries
        ' while this field has focus.
        master_nam = "壁板" : Call Set_List_master()
    End Sub
    Private Sub Wpl_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wpl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Home goes to the code field, Up or Left-at-start go back to the copy-source field, and
        ' Down or Enter go on to the type combo.
        Select Case KeyCode
            Case &H23 'とじる
                Me.Close()

            Case &H24 'はじめ
4:              Call bfu.Focus() : Exit Sub


            Case &H26 '↑

5:              Call Copy_fu.Focus() : Exit Sub

            Case &H28, &HD '↓, 改行

                Call Combo_Typ.Focus() : Exit Sub

            Case &H25 '←

                If wpl.SelectionStart = 0 Then
6:                  Call Copy_fu.Focus() : Exit Sub
                End If
        End Select
    End Sub

    Private Sub Wpl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles wpl.Leave
        ' The list line is refreshed first, then the blank size fields get their defaults.
        ' Put_data runs last, so the defaults are stored along with the rest.
        Call List_no_Up(bfu.Text, wpl.Text, Combo_Typ.Text, "")

        ' An empty width becomes 5000 and an empty height becomes 3000. A width the user has
        ' already typed is kept.
        If Len(Trim(spn_x.Text)) <= 0 Then spn_x.Text = "5000"
        If Len(Trim(spn_z.Text)) <= 0 Then spn_z.Text = "3000"

        Call Put_data() '大きさx,z
    End Sub

    '********************************************************************************
    'ｺｰﾄﾞ4 壁主用
    '********************************************************************************
    Private Sub Combo_Typ_Enter(ByVal sender As Object,
                           ByVal e As System.EventArgs) Handles Combo_Typ.Enter
        ' An empty master_nam makes Set_List_master switch off the picker selection used by the
        ' previous field.
        master_nam = "" : Call Set_List_master()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub Combo_Typ_KeyDown(ByVal eventSender As Object,
                           ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_Typ.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Left and Right are marked handled so the combo does not act on them. The Select below
        ' still sees Right as &H27.
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then eventArgs.Handled = True

        Select Case KeyCode
            Case &HD, &H27 '改行 →
                ' Enter or Right jumps according to the type text. Text containing "全面" goes to
                ' the opening grid. Text with "袖" or "独立" goes to the left end-bar field. Text
                ' with "垂" goes to the lower bar field. Any other text keeps focus here.
                If InStr(1, Combo_Typ.Text, "全面") Then
                    Call DataGridView_Opn.Focus() : Exit Sub
                ElseIf (InStr(1, Combo_Typ.Text, "袖") Or InStr(1, Combo_Typ.Text, "独立")) Then
                    Call sde_ll.Focus() : Exit Sub
                ElseIf InStr(1, Combo_Typ.Text, "垂") Then
                    Call sde_dl.Focus() : Exit Sub
                End If
        End Select
    End Sub

    Private Sub Combo_Typ_Leave(ByVal sender As Object,
                          ByVal e As System.EventArgs) Handles Combo_Typ.Leave

        ' The list line is refreshed with the new type before Put_data stores it.
        Call List_no_Up(bfu.Text, wpl.Text, Combo_Typ.Text, "")

        Call Put_data() '型式
    End Sub


    Private Sub Combo_Typ_TextChanged(ByVal sender As Object,
                                      ByVal e As System.EventArgs) Handles Combo_Typ.TextChanged

        ' The same three matches, in the same order as the key handler, choose the colours. Window
        ' marks the bar fields that matter for the chosen type, and Control greys the others. Text
        ' that matches none leaves the colours as they were.
        If InStr(1, Combo_Typ.Text, "全面") Then
            sde_ll.BackColor = SystemColors.Control
            sde_rl.BackColor = SystemColors.Control
            sde_dl.BackColor = SystemColors.Control
            sde_ul.BackColor = SystemColors.Control

        ElseIf (InStr(1, Combo_Typ.Text, "袖") Or InStr(1, Combo_Typ.Text, "独立")) Then
            sde_ll.BackColor = SystemColors.Window
            sde_rl.BackColor = SystemColors.Window
            sde_dl.BackColor = SystemColors.Control
            sde_ul.BackColor = SystemColors.Control

        ElseIf InStr(1, Combo_Typ.Text, "垂") Then
            sde_ll.BackColor = SystemColors.Control
            sde_rl.BackColor = SystemColors.Control
            sde_dl.BackColor = SystemColors.Window
            sde_ul.BackColor = SystemColors.Window
        End If
    End Sub
    '********************************************************************************
    'ｺｰﾄﾞ5 側端筋 左
    '********************************************************************************
    Private Sub Sde_ll_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sde_ll.Enter
        sde_ll.SelectAll()
        ' This field uses no picker list, so master_nam is cleared before the list is refreshed.
        master_nam = "" : Call Set_List_master()
    End Sub
    Private Sub Sde_ll_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sde_ll.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up or Left-at-start return to the type combo, Down or Enter go to the right end-bar
        ' field, Home goes to the code field and End closes the form.
        Select Case KeyCode
            Case &H23 'とじる
                Me.Close()

            Case &H24 'はじめ
7:              Call bfu.Focus() : Exit Sub

            Case &H26 '↑
                Call Combo_Typ.Focus() : Exit Sub

            Case &H28, &HD '↓,改行
8:              Call sde_rl.Focus() : Exit Sub

            Case &H25 '←
                If sde_ll.SelectionStart = 0 Then
9:                  Call Combo_Typ.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Sde_ll_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sde_ll.Leave
        ' Each bar field stores through the same Put_data call as soon as it loses focus.
        Call Put_data() '側端筋 左,右,下,上
    End Sub
    '********************************************************************************
    'ｺｰﾄﾞ6 側端筋 右
    '********************************************************************************
    Private Sub Sde_rl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sde_rl.Enter
        sde_rl.SelectAll()
        master_nam = "" : Call Set_List_master()
    End Sub
    Private Sub Sde_rl_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sde_rl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up or Left-at-start return to sde_ll, and Down or Enter go on to sde_dl.
        Select Case KeyCode
            Case &H23 'とじる

                Me.Close()

            Case &H24 'はじめ

11:             Call bfu.Focus() : Exit Sub

            Case &H26 '↑
                Call sde_ll.Focus() : Exit Sub

            Case &H28, &HD '↓,改行

                Call sde_dl.Focus() : Exit Sub

            Case &H25 '←

                If sde_rl.SelectionStart = 0 Then
12:                 Call sde_ll.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Sde_rl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sde_rl.Leave
        Call Put_data() '側端筋 左,右,下,上
    End Sub
    '********************************************************************************
    'ｺｰﾄﾞ7 側横筋 下
    '********************************************************************************
    Private Sub Sde_dl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sde_dl.Enter
        sde_dl.SelectAll()
        master_nam = "" : Call Set_List_master()
    End Sub
    Private Sub Sde_dl_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sde_dl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up and Left-at-start both return to sde_ll, not to sde_rl. Down or Enter go on to
        ' sde_ul.
        Select Case KeyCode
            Case &H23 'とじる
                Me.Close()

            Case &H24 'はじめ
13:             Call bfu.Focus() : Exit Sub

            Case &H26 '↑
                Call sde_ll.Focus() : Exit Sub

            Case &H28, &HD '↓,改行

                Call sde_ul.Focus() : Exit Sub

            Case &H25 '←

                If sde_dl.SelectionStart = 0 Then
14:                 Call sde_ll.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Sde_dl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sde_dl.Leave
        Call Put_data() '側横筋 下　上
    End Sub
    '********************************************************************************
    'ｺｰﾄﾞ8 側横筋 上
    '********************************************************************************
    Private Sub Sde_ul_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sde_ul.Enter
        sde_ul.SelectAll()
        master_nam = "" : Call Set_List_master()
    End Sub
    Private Sub Sde_ul_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sde_ul.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up or Left-at-start return to sde_dl, and Down or Enter move to the Combo_futa combo.
        Select Case KeyCode
            Case &H23 'とじる
                Me.Close()

            Case &H24 'はじめ
15:             Call bfu.Focus() : Exit Sub

            Case &H26 '↑
                Call sde_dl.Focus() : Exit Sub

            Case &H28, &HD '↓,改行

                Call Combo_futa.Focus() : Exit Sub

            Case &H25 '←

                If sde_ul.SelectionStart = 0 Then
16:                 Call sde_dl.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Sde_ul_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sde_ul.Leave
        Call Put_data() '内２側横筋 内２下　内２上
    End Sub
    '********************************************************************************
    'ｺｰﾄﾞ9 内２側面筋
    '********************************************************************************
    Private Sub Combo_futa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_futa.Enter

    End Sub
    Private Sub Combo_futa_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_futa.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' As in the type combo, Left and Right are marked handled so the combo does not act on
        ' them. Enter and Right both continue to thn. This handler acts on no other key.
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then eventArgs.Handled = True
        Select Case KeyCode
            Case &HD '改行
                Call thn.Focus() : Exit Sub
            Case &H27 '→
                Call thn.Focus() : Exit Sub
        End Select
    End Sub
    Private Sub Combo_futa_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_futa.Leave

        Call Put_data() '内２側面筋
    End Sub
    '********************************************************************************
    'ｺｰト10 内２面筋ﾋﾟｯﾁ縦
    '********************************************************************************
    Private Sub Thn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles thn.Enter
        thn.SelectAll()
        master_nam = "" : Call Set_List_master()
    End Sub
    Private Sub Thn_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles thn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up or Left-at-start return to Combo_futa, and Down or Enter go on to thk.
        Select Case KeyCode

            Case &H23 'とじる
                Me.Close()

            Case &H24 'はじめ
26:             Call bfu.Focus() : Exit Sub

            Case &H26 '↑
27:             Call Combo_futa.Focus() : Exit Sub

            Case &H28, &HD '↓,改行
28:             Call thk.Focus() : Exit Sub

            Case &H25 '←

                If thn.SelectionStart = 0 Then
29:                 Call Combo_futa.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Thn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles thn.Leave
        Call Put_data() '内２面筋 \ﾋﾟｯﾁ縦　ﾋﾟｯﾁ横
    End Sub
    '********************************************************************************
    'ｺｰト11 内２面筋ﾋﾟｯﾁ横
    '********************************************************************************
    Private Sub Thk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles thk.Enter
        ' The field is pre-filled with the bar prefix "D" when it holds one character or less. The
        ' selection then starts after that prefix, so typing "13" into an empty field gives "D13".
        If Len(Trim(thk.Text)) <= 1 Then thk.Text = "D"
        thk.SelectionStart = 1 : thk.SelectionLength = Len(thk.Text)
        thk.Focus() : master_nam = "" : Call Set_List_master()
    End Sub
    Private Sub Thk_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles thk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up or Left-at-start return to thn, and Down or Enter go on to yhn.
        Select Case KeyCode
            Case &H23 'とじる
                Me.Close()

            Case &H24 'はじめ
30:             Call bfu.Focus() : Exit Sub

            Case &H26 '↑
31:             Call thn.Focus() : Exit Sub

            Case &H28, &HD '↓,改行
32:             Call yhn.Focus() : Exit Sub

            Case &H25 '←

                If thk.SelectionStart = 0 Then
33:                 Call thn.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Thk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles thk.Leave
        ' A value of one character or less, such as a lone "D" prefix, is cleared before storing,
        ' so an untouched prefix is not saved. "D10" is kept as it is.
        If Len(Trim(thk.Text)) <= 1 Then thk.Text = ""
        Call Put_data() '内２面筋 \ピッチ縦　　　ピッチ横
    End Sub
    '********************************************************************************
    'ｺｰト12 内２面筋ピッチ縦
    '********************************************************************************
    Private Sub Yhn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yhn.Enter
        yhn.SelectAll()
        master_nam = "" : Call Set_List_master()
    End Sub
    Private Sub Yhn_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yhn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up returns to thn, but Left-at-start goes to sde_ul. Down or Enter go on to yhk.
        Select Case KeyCode
            Case &H23 'とじる
                Me.Close()
            Case &H24 'はじめ
34:             Call bfu.Focus() : Exit Sub

            Case &H26 '↑
35:             Call thn.Focus() : Exit Sub

            Case &H28, &HD '↓,改行
36:             Call yhk.Focus() : Exit Sub

            Case &H25 '←

                If yhn.SelectionStart = 0 Then
37:                 Call sde_ul.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Yhn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yhn.Leave
        Call Put_data() '内２面筋 \ﾋﾟｯﾁ縦　ﾋﾟｯﾁ横
    End Sub
    '********************************************************************************
    'ｺｰト13 内2面筋ピッチ横
    '********************************************************************************
    Private Sub Yhk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yhk.Enter
        ' This is the same "D" prefix handling as thk: a value of one character or less is reset
        ' to "D", and the selection starts after it.
        If Len(Trim(yhk.Text)) <= 1 Then yhk.Text = "D"
        yhk.SelectionStart = 1 : yhk.SelectionLength = Len(yhk.Text)
        yhk.Focus() : master_nam = "" : Call Set_List_master()
    End Sub
    Private Sub Yhk_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yhk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up or Left-at-start return to yhn, and Down or Enter leave the text fields for the
        ' opening grid.
        Select Case KeyCode

            Case &H23 'とじる
                Me.Close()

            Case &H24 'はじめ
39:             Call bfu.Focus() : Exit Sub

            Case &H26 '↑
40:             Call yhn.Focus() : Exit Sub

            Case &H28, &HD '↓,改行
41:             Call DataGridView_Opn.Focus() : Exit Sub

            Case &H25 '←

                If yhk.SelectionStart = 0 Then
42:                 Call yhn.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Yhk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yhk.Leave
        ' A lone prefix is cleared before Put_data, as in Thk_Leave.
        If Len(Trim(yhk.Text)) <= 1 Then yhk.Text = ""
        Call Put_data()
    End Sub
    '********************************************************************************
    'ｺｰド14 幅
    '********************************************************************************
    Private Sub Spn_x_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn_x.Enter
        spn_x.SelectAll()
    End Sub
    Private Sub Spn_x_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles spn_x.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up, Down, Enter and Left-at-start all go to spn_z, so the width and height fields form a
        ' two-field cycle.
        Select Case KeyCode
            Case &H23 'とじる
                Me.Close()

            Case &H24 'はじめ
46:             Call bfu.Focus() : Exit Sub

            Case &H26 '↑
47:             Call spn_z.Focus() : Exit Sub

            Case &H28, &HD '↓,改行
19:             Call spn_z.Focus() : Exit Sub

            Case &H25 '←

                If spn_x.SelectionStart = 0 Then
                    Call spn_z.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Spn_x_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn_x.Leave
        Call Put_data() '全幅,全高,上部腰高
    End Sub
    '********************************************************************************
    'ｺｰト15 高さ 全高
    '********************************************************************************
    Private Sub Spn_z_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn_z.Enter
        spn_z.SelectAll()
    End Sub
    Private Sub Spn_z_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles spn_z.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Every move key here leads back to spn_x, the other half of the width/height pair.
        Select Case KeyCode
            Case &H23 'とじる
                Me.Close()

            Case &H24 'はじめ
20:             Call bfu.Focus() : Exit Sub

            Case &H26 '↑
21:             Call spn_x.Focus() : Exit Sub

            Case &H28, &HD '↓,改行
22:             Call spn_x.Focus() : Exit Sub

            Case &H25 '←

                If spn_z.SelectionStart = 0 Then
23:                 Call spn_x.Focus() : Exit Sub
                End If
        End Select
    End Sub
    Private Sub Spn_z_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spn_z.Leave
        Call Put_data() '全幅,全高,上部腰高
    End Sub


    '********************************************************************************
    '******** DataGridView_Opn 開口配置（建具）                       *****************
    '********************************************************************************
    Private Sub DataGridView_Opn_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Opn.CellEnter

        ' The cell address goes into form-level fields because CellEndEdit and the picker list
        ' read them later. Tool_pos and master_pos record that the picker should act on this grid
        ' and row.
        Grid_Opn_Cell_X = DataGridView_Opn.CurrentCellAddress.X
        Grid_Opn_Cell_Y = DataGridView_Opn.CurrentCellAddress.Y
        Tool_pos = "Opn"
        master_pos = Grid_Opn_Cell_Y

        ' Each column index shows its own help text. Column 2 takes an L or R prefix and column 3
        ' a D or U prefix, followed by a distance.
        Select Case Grid_Opn_Cell_X
            Case 0 : GroupBox_Opn.Text = "○ 開口配置　★建具記号" : master_nam = "建具記号" : Call Set_List_master()
            Case 1 : GroupBox_Opn.Text = "○ 開口配置　★建具形状"
            Case 2 : GroupBox_Opn.Text = "○ 開口配置　★開口の左右の位置。L***で壁左端から開口左端までの距離。R***で壁右端から開口右端までの距離。"
            Case 3 : GroupBox_Opn.Text = "○ 開口配置　★開口の上下の位置。D***で壁下端から開口下端までの距離。U***で壁上端から開口上端までの距離。"
            Case 4 : GroupBox_Opn.Text = "○ 開口配置　★開口全幅。"
            Case 5 : GroupBox_Opn.Text = "○ 開口配置　★開口全高。"
            Case 6 : GroupBox_Opn.Text = "○ 開口配置　★開口腰高。"
            Case 7 : GroupBox_Opn.Text = "○ 開口配置　★開口扉幅。形状<扉窓 窓扉 窓扉窓 扉窓扉>のみ入力"
            Case 8 : GroupBox_Opn.Text = "○ 開口配置　★開口扉幅。形状<扉窓扉>のみ2枚目の扉幅入力"
            Case 9 : GroupBox_Opn.Text = "○ 開口配置　★開口窓幅。形状<窓扉窓>のみ1枚目の窓幅入力"
            Case 10 : GroupBox_Opn.Text = "○ 開口配置　★開口窓高。形状<扉窓 窓扉 窓扉窓 扉窓扉>のみ入力"
            Case 11 : GroupBox_Opn.Text = "○ 開口配置　★開口補強筋＜縦＞のか所数を指定。　省略時、自動計算"
            Case 12 : GroupBox_Opn.Text = "○ 開口配置　★開口補強筋＜横＞のか所数を指定。　省略時、自動計算"
            Case 13 : GroupBox_Opn.Text = "○ 開口配置　★開口補強筋＜斜＞のか所数を指定。　省略時、自動計算"
        End Select

        ' master_nam is set again after the Select so that only column 0 uses the "建具記号" list.
        ' Every other column clears it before the refresh.
        If Grid_Opn_Cell_X = 0 Then master_nam = "建具記号" Else master_nam = ""
        Call Set_List_master()
    End Sub
    Private Sub DataGridView_Opn_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Opn.CellEndEdit
        ' Edit_On_New_Row receives this handler's own address. When it returns True, the rest of
        ' the handler is skipped for this edit.
        If Edit_On_New_Row(DataGridView_Opn, e, AddressOf DataGridView_Opn_CellEndEdit) Then Exit Sub
        ' The two position columns are trimmed and upper-cased so a prefix typed in lower case
        ' matches, for example "l300" becomes "L300". The cell is taken from the address saved in
        ' CellEnter.
        If Grid_Opn_Cell_X = 2 Or Grid_Opn_Cell_X = 3 Then
            DataGridView_Opn(Grid_Opn_Cell_X, Grid_Opn_Cell_Y).Value = Trim(DataGridView_Opn(Grid_Opn_Cell_X, Grid_Opn_Cell_Y).Value).ToUpper
        End If
        ' The preview is redrawn after every committed edit so openings reflect the new values.
        Pict1.Invalidate()
    End Sub

    Private Sub DataGridView_Opn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView_Opn.KeyDown

        If e.KeyCode = Keys.End Then Me.Close()
        If e.KeyCode = Keys.Home Then Call bfu.Focus() : Exit Sub

        ' Enter is consumed and replaced with TAB, so Enter moves to the next cell across instead
        ' of down to the next row.
        If e.KeyCode = Keys.Return Then
            e.Handled = True : Call SendKeys.Send("{TAB}") : Exit Sub
        End If

        ' Invalidate only queues a repaint, so the preview is redrawn after the grid has handled
        ' the Delete key.
        If e.KeyCode = Keys.Delete Then
            Pict1.Invalidate()
        End If
    End Sub

    '********************************************************************************
    '******** DataGridView_Srt　 ｽﾘｯﾄ配置 　  　                      ****************
    '********************************************************************************
    Private Sub DataGridView_Srt_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Srt.CellEnter
        Grid_Srt_Cell_X = DataGridView_Srt.CurrentCellAddress.X : Grid_Srt_Cell_Y = DataGridView_Srt.CurrentCellAddress.Y
        ' master_nam is cleared first, so only column 0, set to "壁ｽﾘｯﾄ" below, gets a picker list.
        ' Set_List_master runs once after the Select.
        master_nam = "" : Tool_pos = "Srt" : master_pos = Grid_Srt_Cell_Y

        Select Case Grid_Srt_Cell_X
            Case 0 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★壁ｽﾘｯﾄを指定" : master_nam = "壁ｽﾘｯﾄ"
            Case 1 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★鉛直・水平を指定" '壁ｽﾘｯﾄ鉛直・水平
            Case 2 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★ｽﾘｯﾄの位置(L, R, D, D)+それぞれの面からの空きの間隔。"
            Case 3 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★ｽﾘｯﾄの開始位置(L, R, D, D)+それぞれからの距離。"
            Case 4 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★ｽﾘｯﾄ長さ。省略時：鉛直ｽﾘｯﾄは内法高。水平ｽﾘｯﾄは内法長を採用"
            Case 5 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★ｽﾘｯﾄ幅。　省略時：計算条件より、自動計算"
            Case 6 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★差筋があれば径"
                ' When the diameter cell is empty it is pre-filled with "D" and put into edit mode
                ' with its content selected. A cell that already has a value is left alone.
                If Len(Trim(DataGridView_Srt(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value)) <= 0 Then
                    DataGridView_Srt(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value = "D"
                    DataGridView_Srt.CurrentCell = DataGridView_Srt(Grid_Srt_Cell_X, Grid_Srt_Cell_Y)
                    DataGridView_Srt.BeginEdit(True)
                End If
            Case 7 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★差筋があればピッチ。"
            Case 8 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★差筋があれば1本あたりの鉄筋長。但し、ｽﾘｯﾄ幅は自動加算されます。"
            Case 9 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★差筋か所数、省略時拾わない"
            Case 10 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★補強筋があれば本数"
            Case 11 : GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★補強筋があれば径"
                ' The reinforcing-bar diameter column gets the same "D" pre-fill as column 6.
                If Len(Trim(DataGridView_Srt(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value)) <= 0 Then
                    DataGridView_Srt(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value = "D"
                    DataGridView_Srt.CurrentCell = DataGridView_Srt(Grid_Srt_Cell_X, Grid_Srt_Cell_Y)
                    DataGridView_Srt.BeginEdit(True)
                End If
        End Select
        Call Set_List_master()
    End Sub

    Private Sub DataGridView_Srt_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Srt.CellEndEdit
        If Edit_On_New_Row(DataGridView_Srt, e, AddressOf DataGridView_Srt_CellEndEdit) Then Exit Sub

        ' Typing "*" in column 0 of any row below the first copies every column, 0 through
        ' Grid_Srt_Col_n, from the row above. For example, "*" on row 3 makes row 3 a copy of row
        ' 2, and the "*" itself is overwritten by row 2's column 0.
        If DataGridView_Srt.CurrentCellAddress.X = 0 And DataGridView_Srt.CurrentCellAddress.Y > 0 Then

            If Trim(DataGridView_Srt(0, Grid_Srt_Cell_Y).Value) = "*" Then
                Dim cls As Short
                For cls = 0 To Grid_Srt_Col_n
                    DataGridView_Srt(cls, DataGridView_Srt.CurrentCellAddress.Y).Value = DataGridView_Srt(cls, DataGridView_Srt.CurrentCellAddress.Y - 1).Value
                Next
            End If
        End If

        ' The vertical/horizontal column is upper-cased so lower-case input is stored in capitals.
        If Grid_Srt_Cell_X = 1 Then
            DataGridView_Srt(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value = Trim(DataGridView_Srt(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value).ToUpper()
        End If

        Pict1.Invalidate()

    End Sub
    Private Sub DataGridView_Srt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView_Srt.KeyDown

        If e.KeyCode = Keys.End Then Me.Close()
        If e.KeyCode = Keys.Home Then Call bfu.Focus() : Exit Sub

        ' As in the opening grid, Enter is turned into TAB so input moves across the row.
        If e.KeyCode = Keys.Return Then
            e.Handled = True : Call SendKeys.Send("{TAB}") : Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            Pict1.Invalidate()
        End If
    End Sub


    '*************************************************
    '　　ContextMenu
    '*************************************************
    Private Sub DataGridView_Opn_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView_Opn.MouseUp
        ' MouseButtons flags sit above bit 20, so dividing by &H100000 gives 1 for Left (&H100000)
        ' and 2 for Right (&H200000).
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        ' Only a right-button release opens the menu.
        If Button <> 2 Then Exit Sub
        ' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show(Point)
        ' expects.
        Dim pos As Point = System.Windows.Forms.Control.MousePosition

        ' The four row commands are enabled only when at least one cell in this grid is selected.
        ' The same items serve both grids.
        If DataGridView_Opn.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            行追加100ToolStripMenuItem.Enabled = True
            行コピー100ToolStripMenuItem.Enabled = True
            行貼付け100ToolStripMenuItem.Enabled = True
            行削除100ToolStripMenuItem.Enabled = True
        Else
            行追加100ToolStripMenuItem.Enabled = False
            行コピー100ToolStripMenuItem.Enabled = False
            行貼付け100ToolStripMenuItem.Enabled = False
            行削除100ToolStripMenuItem.Enabled = False

        End If
        ContextMenuStrip_Grid.Show(pos)
    End Sub

    Private Sub DataGridView_Srt_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView_Srt.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button <> 2 Then Exit Sub
        Dim pos As Point = System.Windows.Forms.Control.MousePosition

        ' The same enable rule as the opening grid applies, but the count comes from the slit
        ' grid.
        If DataGridView_Srt.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            行追加100ToolStripMenuItem.Enabled = True
            行コピー100ToolStripMenuItem.Enabled = True
            行貼付け100ToolStripMenuItem.Enabled = True
            行削除100ToolStripMenuItem.Enabled = True
        Else
            行追加100ToolStripMenuItem.Enabled = False
            行コピー100ToolStripMenuItem.Enabled = False
            行貼付け100ToolStripMenuItem.Enabled = False
            行削除100ToolStripMenuItem.Enabled = False
        End If
        ' The shared grid menu opens at the mouse position.
        ContextMenuStrip_Grid.Show(pos)
    End Sub

End Class
