' Drives keyboard entry for a run of wall input boxes and two grids on the form, handing the
' values to Put_Data whenever a box is left or a grid cell edit ends. Most text boxes follow one
' pattern: Enter puts a placeholder in a blank box and selects it, KeyDown moves focus to a
' neighbour box (End closes the form), and Leave tidies the text before Put_Data runs. Down and
' Enter lead from glvD through gtD, mas_fu, mas_h, wlU, wlD, wlL, wlR, thn, thk, yhn and yhk to
' Combo_futa. From there, Enter and Right lead to uch_w and then znm_dn. Set_Color and Label_Gir
' mark which part of the wall is being filled in. The grid CellEnter handlers store the current
' cell, Tool_pos, master_pos and master_nam in form fields that Set_List_master and the Srt
' CellEndEdit handler use afterwards.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user walk the form by keyboard. End closes the form, Up goes back to gfuD, and Down
    ''' or Enter goes forward to gtD. Left and Right cross to a neighbour only when the caret is at
    ''' the start or end of the text, so inside the text the arrows still move the caret.
    ''' </summary>
    Private Sub GlvD_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles glvD.KeyDown
        ' KeyCode has the modifier flags removed, so Shift+Up still counts as Up here.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The Keys modifier flags start at &H10000, so integer division keeps only the modifier
        ' bits: Shift gives 1, Control 2, Alt 4, and Ctrl+Shift gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.gfuD.Focus()
            End If
            ' 13 is the key code of Enter (Return), so Enter steps forward just as Down does.
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.gtD.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                ' After a full selection SelectionStart is 0, so in a box holding "12" the caret
                ' must first be moved to position 2 before Right jumps on. In an empty box, length
                ' 0 equals the start, so Right jumps at once.
                If Me.glvD.SelectionStart = Len(Me.glvD.Text) Then
                    Me.gtD.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                ' A full selection also starts at 0, so Left pressed right after entering a filled
                ' box leaves it immediately.
                If Me.glvD.SelectionStart = 0 Then
                    Me.gfuD.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub GlvD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles glvD.Leave
        ' Trimming undoes the four-space placeholder the Enter handlers write, so a box the user
        ' only passed through is empty again before Put_Data runs.
        Me.glvD.Text = VB.Trim(Me.glvD.Text)

        Call Put_Data()
    End Sub

    ''' <summary>
    ''' A blank box is filled with four spaces and the whole text is selected, so typing replaces
    ''' the contents. The label highlight and the hint line then show which part is being edited.
    ''' </summary>
    Private Sub GtD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gtD.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.gtD.Text)) <= 0 Then
            Me.gtD.Text = "    "
        End If
        Me.gtD.SelectAll()

        ' "下梁" maps to Label_Gd in Set_Color, which is painted LightCyan after the other seven
        ' labels are reset to gray.
        Call Set_Color("下梁")
        Label_Gir.Text = "★縦筋の下側の定着"
    End Sub

    Private Sub GtD_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gtD.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.glvD.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.mas_fu.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.gtD.SelectionStart = Len(Me.gtD.Text) Then
                    Me.mas_fu.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.gtD.SelectionStart = 0 Then
                    Me.glvD.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub GtD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gtD.Leave
        Me.gtD.Text = VB.Trim(Me.gtD.Text)

        Call Put_Data()
    End Sub

    Private Sub Mas_fu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mas_fu.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.mas_fu.Text)) <= 0 Then
            Me.mas_fu.Text = "    "
        End If
        Me.mas_fu.SelectAll()
        Call Set_Color("増打")
        Label_Gir.Text = "★梁増打符号"
        ' master_nam is assigned before Set_List_master runs, so that call already sees "増打". The
        ' mas_h Enter handler does not touch master_nam.
        master_nam = "増打"
        Call Set_List_master()
    End Sub

    Private Sub Mas_fu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mas_fu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.gfuD.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.mas_h.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.mas_fu.SelectionStart = Len(Me.mas_fu.Text) Then
                    Me.mas_h.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.mas_fu.SelectionStart = 0 Then
                    Me.gfuD.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Mas_fu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mas_fu.Leave
        Me.mas_fu.Text = VB.Trim(Me.mas_fu.Text)

        ' A blank code also wipes mas_h, so mas_h never keeps a value without a code beside it.
        ' Put_Data then runs once with both boxes already updated.
        If Len(Trim(Me.mas_fu.Text)) <= 0 Then
            Me.mas_h.Text = ""
        End If

        Call Put_Data()
    End Sub

    Private Sub Mas_h_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mas_h.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.mas_h.Text)) <= 0 Then
            Me.mas_h.Text = "    "
        End If
        Me.mas_h.SelectAll()
        ' Uses the same "増打" highlight and hint as mas_fu but does not refresh the master list.
        Call Set_Color("増打")
        Label_Gir.Text = "★梁増打符号"
    End Sub

    Private Sub Mas_h_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mas_h.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.mas_fu.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.wlU.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.mas_h.SelectionStart = Len(Me.mas_h.Text) Then
                    Me.wlU.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.mas_h.SelectionStart = 0 Then
                    Me.mas_fu.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Mas_h_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mas_h.Leave
        Me.mas_h.Text = VB.Trim(Me.mas_h.Text)

        Call Put_Data()
    End Sub

    ''' <summary>
    ''' There is no Set_Color call here, so whichever label was highlighted last stays highlighted
    ''' while wlU and the boxes after it are edited.
    ''' </summary>
    Private Sub WlU_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles wlU.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.wlU.Text)) <= 0 Then
            Me.wlU.Text = "    "
        End If
        Me.wlU.SelectAll()

    End Sub

    Private Sub WlU_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wlU.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                ' Up and Left from wlU go to cfuL rather than back to mas_h, even though Down from
                ' mas_h arrives here.
                Me.cfuL.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.wlD.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.wlU.SelectionStart = Len(Me.wlU.Text) Then
                    Me.wlD.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.wlU.SelectionStart = 0 Then
                    Me.cfuL.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub WlU_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles wlU.Leave
        Me.wlU.Text = VB.Trim(Me.wlU.Text)
        Call Put_Data()
    End Sub

    Private Sub WlD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles wlD.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.wlD.Text)) <= 0 Then
            Me.wlD.Text = "    "
        End If
        Me.wlD.SelectAll()
    End Sub

    Private Sub WlD_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wlD.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.wlU.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.wlL.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.wlD.SelectionStart = Len(Me.wlD.Text) Then
                    Me.wlL.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.wlD.SelectionStart = 0 Then
                    Me.wlU.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub WlD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles wlD.Leave
        Me.wlD.Text = VB.Trim(Me.wlD.Text)
        Call Put_Data()
    End Sub

    Private Sub WlL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles wlL.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.wlL.Text)) <= 0 Then
            Me.wlL.Text = "    "
        End If
        Me.wlL.SelectAll()
    End Sub

    Private Sub WlL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wlL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.wlD.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.wlR.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.wlL.SelectionStart = Len(Me.wlL.Text) Then
                    Me.wlR.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.wlL.SelectionStart = 0 Then
                    Me.wlD.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub WlL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles wlL.Leave
        Me.wlL.Text = VB.Trim(Me.wlL.Text)
        Call Put_Data()
    End Sub

    Private Sub WlR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles wlR.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.wlR.Text)) <= 0 Then
            Me.wlR.Text = "    "
        End If
        Me.wlR.SelectAll()
    End Sub

    Private Sub WlR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wlR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.wlL.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                ' wlR hands on to thn, the first of the two value-and-"D" pairs (thn/thk and
                ' yhn/yhk).
                Me.thn.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.wlR.SelectionStart = Len(Me.wlR.Text) Then
                    Me.thn.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.wlR.SelectionStart = 0 Then
                    Me.wlL.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub WlR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles wlR.Leave
        Me.wlR.Text = VB.Trim(Me.wlR.Text)
        Call Put_Data()
    End Sub

    Private Sub Thn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles thn.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.thn.Text)) <= 0 Then
            Me.thn.Text = "    "
        End If
        Me.thn.SelectAll()
    End Sub

    Private Sub Thn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles thn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.wlR.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.thk.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.thn.SelectionStart = Len(Me.thn.Text) Then
                    Me.thk.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.thn.SelectionStart = 0 Then
                    Me.wlR.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Thn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles thn.Leave
        Me.thn.Text = VB.Trim(Me.thn.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' The box holds a value behind a fixed leading "D". One character or fewer becomes "D", and
    ''' SelectionStart 1 puts the caret after it. Asking for the full length selects everything
    ''' after the D: for "D13" the selection is "13", while for a blank box nothing after "D" is
    ''' selected.
    ''' </summary>
    Private Sub Thk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles thk.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.thk.Text)) <= 1 Then
            Me.thk.Text = "D"
        End If
        Me.thk.SelectionStart = 1
        Me.thk.SelectionLength = Len(Me.thk.Text)
        Me.thk.Focus()
    End Sub

    Private Sub Thk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles thk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.thn.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.yhn.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.thk.SelectionStart = Len(Me.thk.Text) Then
                    Me.yhn.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                ' Enter leaves the caret at position 1, so Left does not jump straight back. The
                ' caret must first reach position 0, in front of the D.
                If Me.thk.SelectionStart = 0 Then
                    Me.thn.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Thk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles thk.Leave
        ' The text is not trimmed here. A trimmed length of 1 or less, such as the lone "D" from
        ' Enter or " D ", is cleared so an untouched box stores nothing. "D13" is kept as typed.
        If Len(Trim(Me.thk.Text)) <= 1 Then
            Me.thk.Text = ""
        End If

        Call Put_Data()
    End Sub

    Private Sub Yhn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yhn.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.yhn.Text)) <= 0 Then
            Me.yhn.Text = "    "
        End If
        Me.yhn.SelectAll()
    End Sub

    Private Sub Yhn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yhn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                ' Up and Left go to thn, passing over thk.
                Me.thn.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.yhk.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.yhn.SelectionStart = Len(Me.yhn.Text) Then
                    Me.yhk.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.yhn.SelectionStart = 0 Then
                    Me.thn.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Yhn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yhn.Leave
        Me.yhn.Text = VB.Trim(Me.yhn.Text)

        Call Put_Data()
    End Sub

    Private Sub Yhk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yhk.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.yhk.Text)) <= 1 Then
            ' Works like thk: a lone or missing "D" is restored and only the part after it is
            ' selected.
            Me.yhk.Text = "D"
        End If
        Me.yhk.SelectionStart = 1
        Me.yhk.SelectionLength = Len(Me.yhk.Text)
        Me.yhk.Focus()
    End Sub

    Private Sub Yhk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yhk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.yhn.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                ' Down, Enter or Right at the end of yhk leaves the text boxes for the combo box.
                Me.Combo_futa.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.yhk.SelectionStart = Len(Me.yhk.Text) Then
                    Me.Combo_futa.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.yhk.SelectionStart = 0 Then
                    Me.yhn.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Yhk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles yhk.Leave
        ' As in thk, a bare "D" or a blank value is cleared before Put_Data, and longer text is
        ' kept untrimmed.
        If Len(Trim(Me.yhk.Text)) <= 1 Then
            Me.yhk.Text = ""
        End If

        Call Put_Data()
    End Sub

    Private Sub Combo_futa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_futa.Enter

    End Sub

    Private Sub Combo_futa_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_futa.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Left and Right are marked handled before any other check, so the combo box does not
        ' change its item with them. Right and Enter then move to uch_w, and Left moves nowhere.
        ' Up and Down are not intercepted.
        If eventArgs.KeyCode = Keys.Left Or eventArgs.KeyCode = Keys.Right Then
            eventArgs.Handled = True
        End If
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                Me.uch_w.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                Me.uch_w.Focus()
            End If
        End If
    End Sub

    Private Sub Combo_futa_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_futa.Leave
        ' The combo value goes to Put_Data as it is, with no trimming.
        Call Put_Data()
    End Sub

    Private Sub Uch_w_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles uch_w.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.uch_w.Text)) <= 0 Then
            Me.uch_w.Text = "    "
        End If
        Me.uch_w.SelectAll()
        ' "内法" matches no Case in Set_Color, so all eight labels end up LightGray while this box
        ' has focus.
        Call Set_Color("内法")
        Label_Gir.Text = "★拾い対称の壁の内法長さ、必須"
    End Sub

    Private Sub Uch_w_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles uch_w.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.spn.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                ' Down and Enter go to znm_dn. uch_h is not on this path.
                Me.znm_dn.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.uch_w.SelectionStart = Len(Me.uch_w.Text) Then
                    Me.znm_dn.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.uch_w.SelectionStart = 0 Then
                    Me.spn.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Uch_w_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles uch_w.Leave
        Me.uch_w.Text = VB.Trim(Me.uch_w.Text)

        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Takes the same color reset and hint as uch_w. Up and Left return to uch_w; Down, Enter and
    ''' Right go on to gfuU.
    ''' </summary>
    Private Sub Uch_h_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles uch_h.Enter
        'ボックス内の文字列を選択状態にする
        If Len(Trim(Me.uch_h.Text)) <= 0 Then
            Me.uch_h.Text = "    "
        End If
        Me.uch_h.SelectAll()
        Call Set_Color("内法")
        Label_Gir.Text = "★拾い対称の壁の内法長さ、必須"
    End Sub

    Private Sub Uch_h_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles uch_h.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
        Else
            If KeyCode = System.Windows.Forms.Keys.Up Then
                Me.uch_w.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = 13 Then
                Me.gfuU.Focus()
            End If
            If KeyCode = System.Windows.Forms.Keys.Right Then
                If Me.uch_h.SelectionStart = Len(Me.uch_h.Text) Then
                    Me.gfuU.Focus()
                End If
            End If
            If KeyCode = System.Windows.Forms.Keys.Left Then
                If Me.uch_h.SelectionStart = 0 Then
                    Me.uch_w.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Uch_h_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles uch_h.Leave
        Me.uch_h.Text = VB.Trim(Me.uch_h.Text)

        Call Put_Data()
    End Sub

    Private Sub DataGridView_Opn_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Opn.CellEndEdit

        If DataGridView_Opn.CurrentCellAddress.X = 2 Then
            If Len(Trim(DataGridView_Opn.Item(2, DataGridView_Opn.CurrentCellAddress.Y).Value)) > 0 Then
                DataGridView_Opn.Item(2, DataGridView_Opn.CurrentCellAddress.Y).Value = Trim(DataGridView_Opn.Item(2, DataGridView_Opn.CurrentCellAddress.Y).Value.ToUpper)
            End If
        ElseIf DataGridView_Opn.CurrentCellAddress.X = 3 Then
            If Len(Trim(DataGridView_Opn.Item(3, DataGridView_Opn.CurrentCellAddress.Y).Value)) > 0 Then
                DataGridView_Opn.Item(3, DataGridView_Opn.CurrentCellAddress.Y).Value = Trim(DataGridView_Opn.Item(3, DataGridView_Opn.CurrentCellAddress.Y).Value.ToUpper)
            End If
        End If
        Call Put_Data()
    End Sub

    Private Sub DataGridView_Srt_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Srt.CellEndEdit
        If DataGridView_Srt.CurrentCellAddress.X = 1 Then
            ' The emptiness check reads the cell at Grid_Srt_Cell_X/Y stored by CellEnter, while
            ' the write uses CurrentCellAddress. Both name the same cell when the edit happened in
            ' the cell last entered. A column 1 position code is trimmed and uppercased.
            If Len(Trim(DataGridView_Srt.Item(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value)) > 0 Then
                DataGridView_Srt.Item(1, DataGridView_Srt.CurrentCellAddress.Y).Value = Trim(DataGridView_Srt.Item(1, DataGridView_Srt.CurrentCellAddress.Y).Value.ToUpper)
            End If
        End If
        ' Columns 4 and 9 are the diameter columns that CellEnter prefills with "D". A trimmed
        ' length of 1 or less, such as a lone "D", is cleared, while "D16" is kept.
        If DataGridView_Srt.CurrentCellAddress.X = 4 Or DataGridView_Srt.CurrentCellAddress.X = 9 Then
            If Not Len(Trim(DataGridView_Srt.Item(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value)) > 1 Then
                DataGridView_Srt.Item(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value = ""
            End If
        End If
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' Resets all eight labels to LightGray, then colors the one named by In_pos. The first three
    ''' names use Blue and the other five LightCyan. A name with no Case, such as "内法", leaves every
    ''' label gray.
    ''' </summary>
    Private Sub Set_Color(ByVal In_pos As String)
        Label_spn.BackColor = System.Drawing.Color.LightGray
        Label_i.BackColor = System.Drawing.Color.LightGray
        Label_j.BackColor = System.Drawing.Color.LightGray
        Label_Gd.BackColor = System.Drawing.Color.LightGray
        Label_Gu.BackColor = System.Drawing.Color.LightGray
        Label_Cl.BackColor = System.Drawing.Color.LightGray
        Label_Cr.BackColor = System.Drawing.Color.LightGray
        Label_Gmas.BackColor = System.Drawing.Color.LightGray
        Select Case In_pos
            Case Is = "スパン"
                Label_spn.BackColor = System.Drawing.Color.Blue
            Case Is = "i端"
                Label_i.BackColor = System.Drawing.Color.Blue
            Case Is = "j端"
                Label_j.BackColor = System.Drawing.Color.Blue
            Case Is = "下梁"
                Label_Gd.BackColor = System.Drawing.Color.LightCyan
            Case Is = "上梁"
                Label_Gu.BackColor = System.Drawing.Color.LightCyan
            Case Is = "左柱"
                Label_Cl.BackColor = System.Drawing.Color.LightCyan
            Case Is = "右柱"
                Label_Cr.BackColor = System.Drawing.Color.LightCyan
            Case Is = "増打"
                Label_Gmas.BackColor = System.Drawing.Color.LightCyan
        End Select
    End Sub

    Private Sub DataGridView_Opn_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Opn.CellEnter
        ' Stores the cell in the shared Grid_Opn_Cell_X/Y, sets Tool_pos to "Opn" and master_pos
        ' to the row, then shows a hint for the column in the group box title.
        Grid_Opn_Cell_X = DataGridView_Opn.CurrentCellAddress.X
        Grid_Opn_Cell_Y = DataGridView_Opn.CurrentCellAddress.Y
        Tool_pos = "Opn"
        master_pos = Grid_Opn_Cell_Y

        Select Case Grid_Opn_Cell_X
            ' Only column 0 changes master_nam and refreshes the master list; other columns leave
            ' both as they were. A column above 13 leaves the title unchanged.
            Case Is = 0
                GroupBox_Opn.Text = "○ 開口配置　★建具記号"
                master_nam = "建具記号"
                Call Set_List_master()
            Case Is = 1
                GroupBox_Opn.Text = "○ 開口配置　★建具形状"
            Case Is = 2
                GroupBox_Opn.Text = "○ 開口配置　★開口の左右の位置。L***で壁左端から開口左端までの距離。R***で壁右端から開口右端までの距離。"
            Case Is = 3
                GroupBox_Opn.Text = "○ 開口配置　★開口の上下の位置。D***で壁下端から開口下端までの距離。U***で壁上端から開口上端までの距離。"
            Case Is = 4
                GroupBox_Opn.Text = "○ 開口配置　★開口全幅。"
            Case Is = 5
                GroupBox_Opn.Text = "○ 開口配置　★開口全高。"
            Case Is = 6
                GroupBox_Opn.Text = "○ 開口配置　★開口腰高。"
            Case Is = 7
                GroupBox_Opn.Text = "○ 開口配置　★開口扉幅。形状<扉窓 窓扉 窓扉窓 扉窓扉>のみ入力"
            Case Is = 8
                GroupBox_Opn.Text = "○ 開口配置　★開口扉幅。形状<扉窓扉>のみ2枚目の扉幅入力"
            Case Is = 9
                GroupBox_Opn.Text = "○ 開口配置　★開口窓幅。形状<窓扉窓>のみ1枚目の窓幅入力"
            Case Is = 10
                GroupBox_Opn.Text = "○ 開口配置　★開口窓高。形状<扉窓 窓扉 窓扉窓 扉窓扉>のみ入力"
            Case Is = 11
                GroupBox_Opn.Text = "○ 開口配置　★開口補強筋＜縦＞のか所数を指定。　省略時、自動計算"
            Case Is = 12
                GroupBox_Opn.Text = "○ 開口配置　★開口補強筋＜横＞のか所数を指定。　省略時、自動計算"
            Case Is = 13
                GroupBox_Opn.Text = "○ 開口配置　★開口補強筋＜斜＞のか所数を指定。　省略時、自動計算"
        End Select
    End Sub

    Private Sub DataGridView_Srt_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Srt.CellEnter
        ' Stores the cell in Grid_Srt_Cell_X/Y, which the CellEndEdit handler reads back, and
        ' marks the grid as "Srt".
        Grid_Srt_Cell_X = DataGridView_Srt.CurrentCellAddress.X
        Grid_Srt_Cell_Y = DataGridView_Srt.CurrentCellAddress.Y
        Tool_pos = "Srt"
        ' master_nam is cleared first, so only column 0 leaves a name set when Set_List_master
        ' runs at the end.
        master_nam = ""
        master_pos = Grid_Srt_Cell_Y
        Select Case Grid_Srt_Cell_X
            Case Is = 0
                GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★鉛直／下端を指定"
                master_nam = "壁ｽﾘｯﾄ"
            Case Is = 1
                GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★ｽﾘｯﾄの左右上下の位置。L***で左端から,R***で右端から,D***で下端からの距離。"
            Case Is = 2
                GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★ｽﾘｯﾄ長さ。省略時：鉛直ｽﾘｯﾄは内法高。下端ｽﾘｯﾄは内法長を採用"
            Case Is = 3
                GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★ｽﾘｯﾄ幅。　省略時：計算条件より、自動計算"
            Case Is = 4
                GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★差筋があれば径"
                ' An empty diameter cell gets "D", becomes the current cell again, and opens in
                ' edit mode with its contents selected (BeginEdit(True)). CellEndEdit clears the
                ' cell again if nothing is added to the D.
                If Not Len(Trim(DataGridView_Srt.Item(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value)) > 0 Then
                    DataGridView_Srt.Item(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value = "D"
                    DataGridView_Srt.CurrentCell = DataGridView_Srt.Item(Grid_Srt_Cell_X, Grid_Srt_Cell_Y)
                    DataGridView_Srt.BeginEdit(True)
                End If
            Case Is = 5
                GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★差筋があればピッチ。"
            Case Is = 6
                GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★差筋があれば1本あたりの鉄筋長。但し、ｽﾘｯﾄ幅は自動加算されます。"
            Case Is = 7
                GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★差筋か所数、省略時拾わない"
            Case Is = 8
                GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★補強筋があれば本数"
            Case Is = 9
                GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置　★補強筋があれば径"
                ' Works the same way for the reinforcement diameter column: an empty cell is
                ' prefilled with "D" and opened for editing.
                If Not Len(Trim(DataGridView_Srt.Item(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value)) > 0 Then
                    DataGridView_Srt.Item(Grid_Srt_Cell_X, Grid_Srt_Cell_Y).Value = "D"
                    DataGridView_Srt.CurrentCell = DataGridView_Srt.Item(Grid_Srt_Cell_X, Grid_Srt_Cell_Y)
                    DataGridView_Srt.BeginEdit(True)
                End If
        End Select
        ' Unlike the opening grid, the list is refreshed for every column, with an empty
        ' master_nam for every column except 0.
        Call Set_List_master()
    End Sub

End Class
