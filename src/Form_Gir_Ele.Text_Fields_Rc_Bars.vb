' Handles keyboard entry for a chain of text boxes on Form_Gir_Ele. Each KeyDown handler sends
' Down and Enter to a fixed next box, sends Up and Left (Left only with the caret at position 0)
' to an earlier box, sends Home to bfu, and closes the form on End. Enter handlers select the
' current text, and in rows 1 and 2 they fill a blank box from its row-0 counterpart unless
' Combo_rc_syu holds a value that turns this off. Leave handlers replace a value that starts with
' "*" by the row-0 value and clear bar-type boxes that hold one character or less. The Leave
' handlers of dd2, hnc, bar_k and the up, dn and stp count boxes then call Draw_Pict1_Gir_Ele.
' Handlers pass values to each other only through the controls' Text, so row 0 must be filled
' before rows 1 and 2 can borrow from it.
Partial Friend Class Form_Gir_Ele
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The same key map is used by every KeyDown handler in this form: End closes the form, Home
    ''' jumps to bfu, Up goes to a fixed earlier box, and Down or Enter goes to a fixed next box.
    ''' Left moves back only when the caret is already at position 0, so inside the text Left still
    ''' moves the caret normally. Here Up and Left lead to bb2 and Down leads to hnc_l.
    ''' </summary>
    Private Sub Dd2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dd2.KeyDown
        ' KeyCode holds the key without its modifier bits, so Shift+Enter or Ctrl+Down still match
        ' the Enter and Down cases below.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier flags sit above bit 16 of KeyData (Shift &H10000, Control &H20000, Alt
        ' &H40000). Integer division by &H10000 leaves 1, 2, 4 or their sum. For example,
        ' Shift+Enter is &H1000D, which gives 1.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bb2.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                hnc_l.Focus()
            Case System.Windows.Forms.Keys.Left
                ' This check stops Left from jumping fields while the user is still moving through
                ' the digits of dd2.
                If dd2.SelectionStart = 0 Then bb2.Focus()
        End Select
    End Sub

    Private Sub Dd2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd2.Leave
        ' Draw_Pict1_Gir_Ele runs each time dd2 loses focus, whether or not its text changed.
        Call Draw_Pict1_Gir_Ele()
    End Sub
    Private Sub Dd2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd2.TextChanged
    End Sub

    Private Sub Hnc_l_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hnc_l.Enter
        ' Selecting everything on entry means the first keystroke replaces the old value instead
        ' of appending to it.
        hnc_l.SelectAll()
    End Sub

    Private Sub Hnc_l_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hnc_l.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                dd2.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' hnc_l goes forward to hnc_r, which prefills itself from hnc_l on entry.
                hnc_r.Focus()
            Case System.Windows.Forms.Keys.Left
                If hnc_l.SelectionStart = 0 Then dd2.Focus()
        End Select

    End Sub

    Private Sub Hnc_l_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hnc_l.Leave
        Call Draw_Pict1_Gir_Ele()
    End Sub
    Private Sub Hnc_l_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hnc_l.TextChanged
    End Sub

    Private Sub Hnc_r_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hnc_r.Enter

        ' Unless Combo_rc_syu is exactly "全断面" after trimming, a blank hnc_r borrows hnc_l's
        ' value. A box that holds only spaces counts as blank. For example, with hnc_l "300" and
        ' hnc_r empty, hnc_r becomes "300" and is selected. With "全断面", hnc_r stays as it is.
        If Trim(Combo_rc_syu.Text) = "全断面" Then
        Else
            If Len(Trim(hnc_r.Text)) > 0 Then
            Else
                hnc_r.Text = hnc_l.Text
            End If
        End If
        ' The selection is made after the prefill, so a copied value is highlighted and can be
        ' overwritten at once.
        hnc_r.SelectAll()
    End Sub

    Private Sub Hnc_r_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hnc_r.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                ' Up from hnc_r skips back to dd2, while Left at position 0 steps only to hnc_l.
                dd2.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                bar_k.Focus()
            Case System.Windows.Forms.Keys.Left
                If hnc_r.SelectionStart = 0 Then hnc_l.Focus()
        End Select

    End Sub

    Private Sub Hnc_r_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hnc_r.Leave

        If Len(Trim(hnc_r.Text)) > 0 Then
            ' Only the first raw character is tested, so "*" and "*5" are both replaced entirely
            ' by hnc_l's text, but " *" with a leading space is kept. The trimmed length check
            ' above lets an all-blank box pass through unchanged.
            If Mid(hnc_r.Text, 1, 1) = "*" Then
                hnc_r.Text = hnc_l.Text
            End If
        End If
        ' The "*" substitution happens first, so any read of hnc_r by Draw_Pict1_Gir_Ele sees the
        ' copied value and not the marker.
        Call Draw_Pict1_Gir_Ele()
    End Sub
    Private Sub Hnc_r_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hnc_r.TextChanged
    End Sub

    Private Sub Bar_k_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bar_k.Enter
        ' A value longer than one character after trimming is kept. An empty box or a lone
        ' character is replaced by "D". For example, "" becomes "D" and "D13" stays "D13".
        If Len(Trim(bar_k.Text)) > 1 Then

        Else
            bar_k.Text = "D"
        End If
        ' Starting the selection at 1 leaves the leading letter unselected. With "D13", the
        ' selection covers "13", so typing a new size keeps the "D" prefix.
        bar_k.SelectionStart = 1
        bar_k.SelectionLength = Len(bar_k.Text)
        bar_k.Focus()
    End Sub

    Private Sub Bar_k_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bar_k.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                ' Up from bar_k returns to hnc_l rather than hnc_r.
                hnc_l.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                up_n0.Focus()
            Case System.Windows.Forms.Keys.Left
                If bar_k.SelectionStart = 0 Then hnc_l.Focus()
        End Select
    End Sub
    Private Sub Bar_k_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bar_k.Leave
        ' This undoes the default from Bar_k_Enter. If the user tabs through without typing, the
        ' lone "D" (or any single character) is cleared, so only a letter followed by something
        ' survives.
        If Len(Trim(bar_k.Text)) > 1 Then

        Else
            bar_k.Text = ""
        End If

        Call Draw_Pict1_Gir_Ele()
    End Sub

    ''' <summary>
    ''' The up and dn boxes of row 0 only select on entry. They are the source that rows 1 and 2
    ''' copy from.
    ''' </summary>
    Private Sub Up_n0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles up_n0.Enter
        up_n0.SelectAll()
    End Sub


    Private Sub Up_n0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles up_n0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                bar_k.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' Row 0 runs up_n0 then dn_n0, and dn_n0 then continues to up_n1.
                dn_n0.Focus()
            Case System.Windows.Forms.Keys.Left
                If up_n0.SelectionStart = 0 Then bar_k.Focus()
        End Select

    End Sub

    Private Sub Up_n0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles up_n0.Leave
        ' Draw_Pict1_Gir_Ele is called on leaving each up and dn box, so a change in any row
        ' triggers it immediately.
        Call Draw_Pict1_Gir_Ele()
    End Sub
    Private Sub Up_n0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles up_n0.TextChanged
    End Sub

    Private Sub Dn_n0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dn_n0.Enter
        dn_n0.SelectAll()
    End Sub

    Private Sub Dn_n0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dn_n0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                up_n0.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' The main path skips the yol_i pair. Among these handlers, only yol_i_dn moves
                ' focus into yol_i_up.
                up_n1.Focus()
            Case System.Windows.Forms.Keys.Left
                If dn_n0.SelectionStart = 0 Then up_n0.Focus()
        End Select

    End Sub

    Private Sub Dn_n0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dn_n0.Leave
        Call Draw_Pict1_Gir_Ele()
    End Sub
    Private Sub Dn_n0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dn_n0.TextChanged
    End Sub

    ''' <summary>
    ''' The yol_i, yol_c and yol_j pairs only select their text on entry. They have no prefill, no
    ''' "*" substitution and no Draw_Pict1_Gir_Ele call on leave.
    ''' </summary>
    Private Sub Yol_i_up_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yol_i_up.Enter
        yol_i_up.SelectAll()
    End Sub

    Private Sub Yol_i_up_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yol_i_up.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                ' From yol_i_up, Up and Left go back to up_n0, the box this pair sits beside.
                up_n0.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                yol_i_dn.Focus()
            Case System.Windows.Forms.Keys.Left
                If yol_i_up.SelectionStart = 0 Then up_n0.Focus()
        End Select


    End Sub

    Private Sub Yol_i_up_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yol_i_up.Leave
    End Sub

    Private Sub Yol_i_dn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yol_i_dn.Enter
        yol_i_dn.SelectAll()
    End Sub

    Private Sub Yol_i_dn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yol_i_dn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                yol_i_up.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' yol_i_dn rejoins the main path at up_n1, the same place dn_n0 leads.
                up_n1.Focus()
            Case System.Windows.Forms.Keys.Left
                If yol_i_dn.SelectionStart = 0 Then yol_i_up.Focus()
        End Select

    End Sub

    Private Sub Yol_i_dn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yol_i_dn.Leave
    End Sub
    Private Sub Up_n1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles up_n1.Enter

        ' Row 1 follows the same rule as hnc_r. Only "全断面" suppresses the copy, and a blank up_n1
        ' takes up_n0's text.
        If Trim(Combo_rc_syu.Text) = "全断面" Then
        Else
            If Len(Trim(up_n1.Text)) > 0 Then
            Else
                ' For example, with up_n0 "4" and up_n1 blank, entering up_n1 shows "4" selected.
                up_n1.Text = up_n0.Text
            End If
        End If

        up_n1.SelectAll()
    End Sub

    Private Sub Up_n1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles up_n1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                ' Up from up_n1 goes to up_n0, passing over dn_n0.
                up_n0.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                dn_n1.Focus()
            Case System.Windows.Forms.Keys.Left
                If up_n1.SelectionStart = 0 Then up_n0.Focus()
        End Select

    End Sub

    Private Sub Up_n1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles up_n1.Leave

        If Len(Trim(up_n1.Text)) > 0 Then
            ' A leading "*" means "same as row 0", so the text is replaced by up_n0 and not left
            ' as a literal star.
            If Mid(up_n1.Text, 1, 1) = "*" Then
                up_n1.Text = up_n0.Text
            End If
        End If
        ' Draw_Pict1_Gir_Ele is called after the marker is resolved.
        Call Draw_Pict1_Gir_Ele()
    End Sub

    Private Sub Dn_n1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dn_n1.Enter

        If Trim(Combo_rc_syu.Text) = "全断面" Then

        Else

            If Len(Trim(dn_n1.Text)) > 0 Then
            Else
                ' dn_n1 borrows from dn_n0, its own row-0 counterpart, not from up_n1.
                dn_n1.Text = dn_n0.Text
            End If
        End If
        dn_n1.SelectAll()
    End Sub

    Private Sub Dn_n1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dn_n1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                up_n1.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' dn_n1 goes on to up_n2, skipping the yol_c pair, as row 0 skips yol_i.
                up_n2.Focus()
            Case System.Windows.Forms.Keys.Left
                If dn_n1.SelectionStart = 0 Then up_n1.Focus()
        End Select

    End Sub

    Private Sub Dn_n1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dn_n1.Leave
        If Len(Trim(dn_n1.Text)) > 0 Then
            If Mid(dn_n1.Text, 1, 1) = "*" Then
                ' "*" in dn_n1 resolves to dn_n0's text.
                dn_n1.Text = dn_n0.Text
            End If
        End If
        Call Draw_Pict1_Gir_Ele()
    End Sub

    ''' <summary>
    ''' The yol_c pair branches from up_n1 and rejoins the path at up_n2.
    ''' </summary>
    Private Sub Yol_c_up_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yol_c_up.Enter
        yol_c_up.SelectAll()
    End Sub

    Private Sub Yol_c_up_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yol_c_up.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                up_n1.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                yol_c_dn.Focus()
            Case System.Windows.Forms.Keys.Left
                ' Left at position 0 in yol_c_up returns to up_n1.
                If yol_c_up.SelectionStart = 0 Then up_n1.Focus()
        End Select

    End Sub

    Private Sub Yol_c_up_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yol_c_up.Leave
    End Sub

    Private Sub Yol_c_dn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yol_c_dn.Enter
        yol_c_dn.SelectAll()
    End Sub

    Private Sub Yol_c_dn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yol_c_dn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                yol_c_up.Focus()
            ' After yol_c_dn, Down and Enter go to up_n2, the first field of section 2.
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                up_n2.Focus()
            Case System.Windows.Forms.Keys.Left
                If yol_c_dn.SelectionStart = 0 Then yol_c_up.Focus()
        End Select

    End Sub

    Private Sub Yol_c_dn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yol_c_dn.Leave
    End Sub
    Private Sub Up_n2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles up_n2.Enter

        ' Row 2 is left alone for three Combo_rc_syu values: "全断面", "両端･中央" and "基端･先端". For any
        ' other value, a blank up_n2 copies up_n0, the row-0 box, not up_n1. For example, with
        ' "両端･中央" a blank up_n2 stays blank.
        If Trim(Combo_rc_syu.Text) = "全断面" Or Trim(Combo_rc_syu.Text) = "両端･中央" Or Trim(Combo_rc_syu.Text) = "基端･先端" Then
        Else
            If Len(Trim(up_n2.Text)) > 0 Then
            Else
                ' The source is up_n0, so the row-1 value never reaches row 2 by this path.
                up_n2.Text = up_n0.Text
            End If
        End If
        up_n2.SelectAll()
    End Sub

    Private Sub Up_n2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles up_n2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                ' Up from up_n2 goes to up_n1.
                up_n1.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                dn_n2.Focus()
            Case System.Windows.Forms.Keys.Left
                If up_n2.SelectionStart = 0 Then up_n1.Focus()
        End Select

    End Sub

    Private Sub Up_n2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles up_n2.Leave
        If Len(Trim(up_n2.Text)) > 0 Then
            If Mid(up_n2.Text, 1, 1) = "*" Then
                ' "*" in row 2 also resolves to row 0, here up_n0.
                up_n2.Text = up_n0.Text
            End If
        End If
        Call Draw_Pict1_Gir_Ele()
    End Sub

    Private Sub Dn_n2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dn_n2.Enter
        ' dn_n2 uses the same three-value rule as up_n2 and borrows from dn_n0.
        If Trim(Combo_rc_syu.Text) = "全断面" Or Trim(Combo_rc_syu.Text) = "両端･中央" Or Trim(Combo_rc_syu.Text) = "基端･先端" Then
        Else
            If Len(Trim(dn_n2.Text)) > 0 Then
            Else
                dn_n2.Text = dn_n0.Text
            End If
        End If
        dn_n2.SelectAll()
    End Sub

    Private Sub Dn_n2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dn_n2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                up_n2.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' dn_n2 ends the up and dn rows and moves on to the first stp box.
                stp_n0.Focus()
            Case System.Windows.Forms.Keys.Left
                If dn_n2.SelectionStart = 0 Then up_n2.Focus()
        End Select
    End Sub

    Private Sub Dn_n2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dn_n2.Leave

        If Len(Trim(dn_n2.Text)) > 0 Then
            If Mid(dn_n2.Text, 1, 1) = "*" Then
                ' "*" becomes dn_n0's text before Draw_Pict1_Gir_Ele runs.
                dn_n2.Text = dn_n0.Text
            End If
        End If
        Call Draw_Pict1_Gir_Ele()
    End Sub

    ''' <summary>
    ''' The yol_j pair branches from up_n2 and returns to the main path at stp_n0.
    ''' </summary>
    Private Sub Yol_j_up_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yol_j_up.Enter
        yol_j_up.SelectAll()
    End Sub

    Private Sub Yol_j_up_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yol_j_up.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                up_n2.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                yol_j_dn.Focus()
            Case System.Windows.Forms.Keys.Left
                If yol_j_up.SelectionStart = 0 Then up_n2.Focus()
        End Select
    End Sub

    Private Sub Yol_j_up_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yol_j_up.Leave
    End Sub

    Private Sub Yol_j_dn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles yol_j_dn.Enter
        yol_j_dn.SelectAll()
    End Sub

    Private Sub Yol_j_dn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles yol_j_dn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                yol_j_up.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' yol_j_dn joins the path at stp_n0, the same box dn_n2 leads to.
                stp_n0.Focus()
            Case System.Windows.Forms.Keys.Left
                If yol_j_dn.SelectionStart = 0 Then yol_j_up.Focus()
        End Select
    End Sub

    Private Sub Yol_j_dn_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yol_j_dn.Leave
    End Sub
    ''' <summary>
    ''' The stp rows each hold three boxes (count, material and spacing), and row 0 supplies the
    ''' defaults for rows 1 and 2.
    ''' </summary>
    Private Sub Stp_n0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_n0.Enter
        stp_n0.SelectAll()
    End Sub

    Private Sub Stp_n0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_n0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                ' Up from stp_n0 goes to dn_n0, whereas Down reaches stp_n0 from dn_n2 or
                ' yol_j_dn.
                dn_n0.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                stp_k0.Focus()
            Case System.Windows.Forms.Keys.Left
                If stp_n0.SelectionStart = 0 Then dn_n0.Focus()
        End Select


    End Sub

    Private Sub Stp_n0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stp_n0.Leave
        ' Of the stp boxes, only the count boxes stp_n0, stp_n1 and stp_n2 call Draw_Pict1_Gir_Ele
        ' on leave.
        Call Draw_Pict1_Gir_Ele()
    End Sub
    Private Sub Stp_n0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_n0.TextChanged
    End Sub

    Private Sub Stp_k0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_k0.Enter
        '材質
        If Len(Trim(stp_k0.Text)) > 1 Then

        Else
            ' As with bar_k, an empty or one-character value becomes "D". Stp_k0_Leave has no
            ' clearing step, so a lone "D" stays after leaving.
            stp_k0.Text = "D"
        End If
        ' The selection skips the first letter, so typing a size after "D" keeps the prefix.
        stp_k0.SelectionStart = 1
        stp_k0.SelectionLength = Len(stp_k0.Text)
        stp_k0.Focus()
    End Sub

    Private Sub Stp_k0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_k0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                stp_n0.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' stp_k0 goes forward to stp_p0, completing row 0.
                stp_p0.Focus()
            Case System.Windows.Forms.Keys.Left
                If stp_k0.SelectionStart = 0 Then stp_n0.Focus()
        End Select


    End Sub

    Private Sub Stp_k0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stp_k0.Leave
    End Sub
    Private Sub Stp_k0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_k0.TextChanged
        ' Every change to stp_k0, including the "D" set in Stp_k0_Enter, is mirrored at once into
        ' d_stp0. For example, typing "D16" leaves d_stp0 as "D16".
        d_stp0.Text = stp_k0.Text
    End Sub

    Private Sub Stp_p0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_p0.Enter
        stp_p0.SelectAll()

    End Sub

    Private Sub Stp_p0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_p0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                stp_k0.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' After stp_p0, the path enters row 1 at stp_n1.
                stp_n1.Focus()
            Case System.Windows.Forms.Keys.Left
                If stp_p0.SelectionStart = 0 Then stp_k0.Focus()
        End Select


    End Sub

    Private Sub Stp_p0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stp_p0.Leave
    End Sub
    Private Sub Stp_p0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_p0.TextChanged
    End Sub

    Private Sub Stp_n1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_n1.Enter

        ' A blank stp_n1 copies stp_n0 unless Combo_rc_syu is "全断面".
        If Trim(Combo_rc_syu.Text) = "全断面" Then
        Else
            If Len(Trim(stp_n1.Text)) > 0 Then
            Else
                stp_n1.Text = stp_n0.Text
            End If
        End If
        stp_n1.SelectAll()
    End Sub

    Private Sub Stp_n1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_n1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                ' Up from stp_n1 goes back to stp_p0, the last box of row 0.
                stp_p0.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                stp_k1.Focus()
            Case System.Windows.Forms.Keys.Left
                If stp_n1.SelectionStart = 0 Then stp_p0.Focus()
        End Select

    End Sub

    Private Sub Stp_n1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stp_n1.Leave

        If Len(Trim(stp_n1.Text)) > 0 Then
            '数量
            If Mid(stp_n1.Text, 1, 1) = "*" Then
                ' "*" in the count box copies all three row-0 values at once. For example, with
                ' stp_n0 "2", stp_k0 "D13" and stp_p0 "150", typing "*" gives row 1 the values 2,
                ' D13 and 150. Because stp_k1 and stp_p1 get text here before they take focus,
                ' their Enter handlers find them non-blank and leave them alone.
                stp_n1.Text = stp_n0.Text
                stp_k1.Text = stp_k0.Text
                stp_p1.Text = stp_p0.Text
            End If
        End If
        ' This call comes after all three copies, so the whole row is already in place.
        Call Draw_Pict1_Gir_Ele()
    End Sub
    Private Sub Stp_n1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_n1.TextChanged
    End Sub

    Private Sub Stp_k1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_k1.Enter

        ' A blank stp_k1 copies stp_k0 unless the combo is "全断面". There is no "D" default here, so
        ' the box stays empty when the copy is suppressed or when stp_k0 itself is blank.
        If Trim(Combo_rc_syu.Text) = "全断面" Then
        Else
            If Len(Trim(stp_k1.Text)) > 0 Then
            Else
                stp_k1.Text = stp_k0.Text
            End If
        End If

        ' As in Stp_k0_Enter, the leading letter stays outside the selection.
        stp_k1.SelectionStart = 1
        stp_k1.SelectionLength = Len(stp_k1.Text)
        stp_k1.Focus()

    End Sub

    Private Sub Stp_k1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_k1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                stp_n1.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                stp_p1.Focus()
            Case System.Windows.Forms.Keys.Left
                If stp_k1.SelectionStart = 0 Then stp_n1.Focus()
        End Select


    End Sub

    Private Sub Stp_k1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stp_k1.Leave

        '材質
        If Len(Trim(stp_k1.Text)) > 0 Then
            ' The "*" is resolved first, so the length check below sees the copied value.
            If Mid(stp_k1.Text, 1, 1) = "*" Then
                stp_k1.Text = stp_k0.Text
            End If
        End If

        ' Order matters here. A lone "*" is one character, so running this check first would clear
        ' it instead of copying stp_k0. If stp_k0 is itself one character, for example "D", the
        ' copied "D" is cleared here as well.
        If Len(Trim(stp_k1.Text)) > 1 Then
        Else
            stp_k1.Text = ""
        End If
    End Sub

    Private Sub Stp_p1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_p1.Enter
        ' A blank stp_p1 copies stp_p0 unless the combo is "全断面".
        If Trim(Combo_rc_syu.Text) = "全断面" Then
        Else
            If Len(Trim(stp_p1.Text)) > 0 Then
            Else
                stp_p1.Text = stp_p0.Text
            End If
        End If

        stp_p1.SelectAll()
    End Sub

    Private Sub Stp_p1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_p1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                stp_k1.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                stp_n2.Focus()
            Case System.Windows.Forms.Keys.Left
                If stp_p1.SelectionStart = 0 Then stp_k1.Focus()
        End Select


    End Sub

    Private Sub Stp_p1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stp_p1.Leave
        '鉄筋中心間隔
        If Len(Trim(stp_p1.Text)) > 0 Then
            ' "*" resolves to stp_p0. No Draw_Pict1_Gir_Ele call follows, and a blank box is kept
            ' as it is.
            If Mid(stp_p1.Text, 1, 1) = "*" Then
                stp_p1.Text = stp_p0.Text
            End If
        Else
        End If
    End Sub

    Private Sub Stp_n2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_n2.Enter
        ' Row 2 of the stp boxes uses the same three combo values as up_n2 and dn_n2 to suppress
        ' copying from row 0.
        If Trim(Combo_rc_syu.Text) = "全断面" Or Trim(Combo_rc_syu.Text) = "両端･中央" Or Trim(Combo_rc_syu.Text) = "基端･先端" Then
        Else
            If Len(Trim(stp_n2.Text)) > 0 Then
            Else
                stp_n2.Text = stp_n0.Text
            End If
        End If
        stp_n2.SelectAll()
    End Sub

    Private Sub Stp_n2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_n2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                stp_p1.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                stp_k2.Focus()
            Case System.Windows.Forms.Keys.Left
                If stp_n2.SelectionStart = 0 Then stp_p1.Focus()
        End Select

    End Sub

    Private Sub Stp_n2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stp_n2.Leave

        If Len(Trim(stp_n2.Text)) > 0 Then
            '数量
            If Mid(stp_n2.Text, 1, 1) = "*" Then
                ' "*" in stp_n2 copies the row-0 trio (stp_n0, stp_k0, stp_p0), not row 1. This
                ' pre-fills stp_k2 and stp_p2 before they are visited.
                stp_n2.Text = stp_n0.Text
                stp_k2.Text = stp_k0.Text
                stp_p2.Text = stp_p0.Text
            End If
        Else
        End If
        Call Draw_Pict1_Gir_Ele()
    End Sub
    Private Sub Stp_n2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_n2.TextChanged
    End Sub

    Private Sub Stp_k2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_k2.Enter
        ' stp_k2 borrows stp_k0 under the three-value rule, again with no "D" default.
        If Trim(Combo_rc_syu.Text) = "全断面" Or Trim(Combo_rc_syu.Text) = "両端･中央" Or Trim(Combo_rc_syu.Text) = "基端･先端" Then
        Else
            If Len(Trim(stp_k2.Text)) > 0 Then
            Else
                stp_k2.Text = stp_k0.Text
            End If
        End If

        ' The selection starts after the first letter, so only the size part is overwritten.
        stp_k2.SelectionStart = 1
        stp_k2.SelectionLength = Len(stp_k2.Text)
        stp_k2.Focus()
    End Sub

    Private Sub Stp_k2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_k2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                stp_n2.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                stp_p2.Focus()
            Case System.Windows.Forms.Keys.Left
                If stp_k2.SelectionStart = 0 Then stp_n2.Focus()
        End Select

    End Sub

    Private Sub Stp_k2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stp_k2.Leave
        '材質
        If Len(Trim(stp_k2.Text)) > 0 Then
            If Mid(stp_k2.Text, 1, 1) = "*" Then
                stp_k2.Text = stp_k0.Text
            End If
        End If
        ' As in Stp_k1_Leave, this check runs after the "*" copy. A result of one character or
        ' less, such as a lone "D", is cleared.
        If Len(Trim(stp_k2.Text)) > 1 Then

        Else
            stp_k2.Text = ""
        End If
    End Sub

    Private Sub Stp_p2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_p2.Enter
        ' stp_p2 borrows stp_p0 under the same three-value rule.
        If Trim(Combo_rc_syu.Text) = "全断面" Or Trim(Combo_rc_syu.Text) = "両端･中央" Or Trim(Combo_rc_syu.Text) = "基端･先端" Then
        Else
            If Len(Trim(stp_p2.Text)) > 0 Then
            Else
                stp_p2.Text = stp_p0.Text
            End If
        End If
        stp_p2.SelectAll()

    End Sub

    Private Sub Stp_p2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_p2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.End
                Me.Close()
            Case System.Windows.Forms.Keys.Home
                Me.bfu.Focus()
            Case System.Windows.Forms.Keys.Up
                stp_k2.Focus()
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' Down or Enter from stp_p2 leaves these stp boxes and moves to har_k.
                har_k.Focus()
            Case System.Windows.Forms.Keys.Left
                If stp_p2.SelectionStart = 0 Then stp_k2.Focus()
        End Select

    End Sub

    Private Sub Stp_p2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stp_p2.Leave

        '鉄筋中心間隔
        If Len(Trim(stp_p2.Text)) > 0 Then
            ' A "*" is replaced by stp_p0's text. The spacing boxes are never cleared for being
            ' short.
            If Mid(stp_p2.Text, 1, 1) = "*" Then
                stp_p2.Text = stp_p0.Text
            End If
        End If

    End Sub


End Class
