' Each text box in the field chain gets three handlers that share one pattern. Enter puts four
' spaces into a blank box and selects everything, so typing replaces the placeholder. KeyDown
' closes the form on End, moves back on Up or Left, and moves forward on Down, Enter or Right.
' Leave trims the text and calls Put_Data, so each edit is handed on as soon as focus leaves the
' box. The forward order is wat2, whh2, wme2, wfu3, wat3, whh3, wme3, cfu_up, and separately
' pan_uph, uch, pan_dnh, c_gl, fc_h, fc_gl, cfu_up.
Option Strict Off
Option Explicit On

Partial Public Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Default rule: when wat2 already holds a value and whh2 is blank, whh2 is seeded from uch.
    ''' For example, with wat2 "150", whh2 "" and uch "200", entering whh2 shows "200" fully
    ''' selected.
    ''' </summary>
    Private Sub Whh2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles whh2.Enter
        If Len(Trim(wat2.Text)) > 0 And Len(Trim(whh2.Text)) <= 0 Then whh2.Text = uch.Text
        ' If uch was blank too, the seed is empty and this line still applies the four-space
        ' placeholder. Leave trims the placeholder away again.
        If Len(Trim(whh2.Text)) <= 0 Then whh2.Text = "    "
        whh2.SelectAll()
        ' Sets the Label_Col caption for the focused field. Wfu3_Enter uses a different caption
        ' from the other w-fields.
        Label_Col.Text = "★減する壁小口の厚み"
    End Sub

    ''' <summary>
    ''' Key codes follow Windows virtual keys: 13 is Enter, 37 is Left, 38 is Up, 39 is Right and 40
    ''' is Down. The checks are separate Ifs, not ElseIf, but only one key code arrives per event.
    ''' </summary>
    Private Sub Whh2_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles whh2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            ' Exit Sub after Close keeps the focus moves below from running while the form is
            ' closing.
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then wat2.Focus()
        ' Left leaves the box only when the caret is at position 0, so inside typed text it still
        ' moves the caret. Right Enter selects all, SelectionStart is 0, so the first Left press
        ' leaves at once.
        If KeyCode = 37 Then If whh2.SelectionStart = 0 Then wat2.Focus() '←キー
        If KeyCode = 40 Or KeyCode = 13 Then wme2.Focus()
        ' Right leaves only when the caret is past the last character. For example, in "1200" with
        ' the caret at 4, Right moves to wme2, and at 2 it just moves the caret.
        If KeyCode = 39 Then If whh2.SelectionStart = Len(whh2.Text) Then wme2.Focus() '→キー
    End Sub

    Private Sub Whh2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles whh2.Leave
        ' Trimming first turns an untouched four-space placeholder back into "", so Put_Data never
        ' receives the padding.
        whh2.Text = Trim(whh2.Text)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Has no default seeding, unlike whh2, so a blank box only gets the placeholder.
    ''' </summary>
    Private Sub Wme2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles wme2.Enter
        If Len(Trim(wme2.Text)) <= 0 Then wme2.Text = "    "
        wme2.SelectAll()
        Label_Col.Text = "★減する壁小口の厚み"
    End Sub

    Private Sub Wme2_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wme2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' wme2 sits between whh2 and wfu3 in the chain.
        If KeyCode = 38 Then whh2.Focus()
        If KeyCode = 37 Then If wme2.SelectionStart = 0 Then whh2.Focus() '←キー
        If KeyCode = 40 Or KeyCode = 13 Then wfu3.Focus()
        If KeyCode = 39 Then If wme2.SelectionStart = Len(wme2.Text) Then wfu3.Focus() '→キー
    End Sub

    Private Sub Wme2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles wme2.Leave
        wme2.Text = Trim(wme2.Text)
        Call Put_Data()
    End Sub


    ''' <summary>
    ''' The padding and selection work the same way as in the other Enter handlers.
    ''' </summary>
    Private Sub Wfu3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles wfu3.Enter
        If Len(Trim(wfu3.Text)) <= 0 Then wfu3.Text = "    "
        wfu3.SelectAll()
        Label_Col.Text = "★減する壁小口の符号"
        ' Of the handlers shown, only this one assigns master_nam and master_pos and then calls
        ' Set_List_master. Both values are set before the call.
        master_nam = "壁"
        master_pos = "壁3"
        Call Set_List_master()
    End Sub

    Private Sub Wfu3_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wfu3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' Backward navigation from wfu3 goes to wfu2, not to wme2, which is where wme2's forward
        ' move came from.
        If KeyCode = 38 Then wfu2.Focus()
        If KeyCode = 37 Then If wfu3.SelectionStart = 0 Then wfu2.Focus() '←キー
        If KeyCode = 40 Or KeyCode = 13 Then wat3.Focus()
        If KeyCode = 39 Then If wfu3.SelectionStart = Len(wfu3.Text) Then wat3.Focus() '→キー
    End Sub

    Private Sub Wfu3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles wfu3.Leave
        wfu3.Text = Trim(wfu3.Text)
        Call Put_Data()
    End Sub


    ''' <summary>
    ''' wat3's text decides whether whh3 is seeded from uch when whh3 is entered.
    ''' </summary>
    Private Sub Wat3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles wat3.Enter
        If Len(Trim(wat3.Text)) <= 0 Then wat3.Text = "    "
        wat3.SelectAll()
        Label_Col.Text = "★減する壁小口の厚み"
    End Sub

    Private Sub Wat3_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wat3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then wfu3.Focus()
        If KeyCode = 37 Then If wat3.SelectionStart = 0 Then wfu3.Focus() '←キー
        If KeyCode = 40 Or KeyCode = 13 Then whh3.Focus()
        If KeyCode = 39 Then If wat3.SelectionStart = Len(wat3.Text) Then whh3.Focus() '→キー
    End Sub

    Private Sub Wat3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles wat3.Leave
        ' Like the other Leave handlers, this trims and commits, even when the text did not
        ' change.
        wat3.Text = Trim(wat3.Text)
        Call Put_Data()
    End Sub


    ''' <summary>
    ''' Same seeding rule as Whh2_Enter, but keyed on wat3. A blank whh3 takes uch's text only when
    ''' wat3 is filled.
    ''' </summary>
    Private Sub Whh3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles whh3.Enter
        If Len(Trim(wat3.Text)) > 0 And Len(Trim(whh3.Text)) <= 0 Then whh3.Text = uch.Text
        ' Catches the case where the copied uch text was blank.
        If Len(Trim(whh3.Text)) <= 0 Then whh3.Text = "    "
        whh3.SelectAll()
        Label_Col.Text = "★減する壁小口の厚み"
    End Sub

    Private Sub Whh3_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles whh3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then wat3.Focus()
        If KeyCode = 37 Then If whh3.SelectionStart = 0 Then wat3.Focus() '←キー
        If KeyCode = 40 Or KeyCode = 13 Then wme3.Focus()
        If KeyCode = 39 Then If whh3.SelectionStart = Len(whh3.Text) Then wme3.Focus() '→キー
    End Sub

    Private Sub Whh3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles whh3.Leave
        whh3.Text = Trim(whh3.Text)
        Call Put_Data()
    End Sub


    Private Sub Wme3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles wme3.Enter
        If Len(Trim(wme3.Text)) <= 0 Then wme3.Text = "    "
        wme3.SelectAll()
        Label_Col.Text = "★減する壁小口の厚み"
    End Sub

    ''' <summary>
    ''' wme3 is the last box of the w-chain and hands focus forward to cfu_up.
    ''' </summary>
    Private Sub Wme3_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles wme3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then whh3.Focus()
        If KeyCode = 37 Then If wme3.SelectionStart = 0 Then whh3.Focus() '←キー
        ' Down, Enter and an end-of-text Right all move to cfu_up.
        If KeyCode = 40 Or KeyCode = 13 Then cfu_up.Focus()
        If KeyCode = 39 Then If wme3.SelectionStart = Len(wme3.Text) Then cfu_up.Focus() '→キー
    End Sub

    Private Sub Wme3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles wme3.Leave
        wme3.Text = Trim(wme3.Text)
        Call Put_Data()
    End Sub


    ''' <summary>
    ''' Unlike the w-fields, this Enter leaves Label_Col unchanged, so the caption set by the last
    ''' w-field stays visible.
    ''' </summary>
    Private Sub Pan_uph_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pan_uph.Enter
        If Len(Trim(pan_uph.Text)) <= 0 Then pan_uph.Text = "    "
        pan_uph.SelectAll()
    End Sub

    Private Sub Pan_uph_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles pan_uph.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        ' Backward navigation from pan_uph goes to cfu_up, the same target that wme3 and fc_gl
        ' move forward to.
        If KeyCode = 38 Then cfu_up.Focus()
        If KeyCode = 37 Then If pan_uph.SelectionStart = 0 Then cfu_up.Focus() '←キー
        If KeyCode = 40 Or KeyCode = 13 Then uch.Focus()
        If KeyCode = 39 Then If pan_uph.SelectionStart = Len(pan_uph.Text) Then uch.Focus() '→キー
    End Sub

    Private Sub Pan_uph_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pan_uph.Leave
        pan_uph.Text = Trim(pan_uph.Text)
        Call Put_Data()
    End Sub


    ''' <summary>
    ''' uch's current text is the default that Whh2_Enter and Whh3_Enter copy into a blank whh2 or
    ''' whh3.
    ''' </summary>
    Private Sub Uch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles uch.Enter
        If Len(Trim(uch.Text)) <= 0 Then uch.Text = "    "
        uch.SelectAll()
    End Sub

    Private Sub Uch_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles uch.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then pan_uph.Focus()
        If KeyCode = 37 Then If uch.SelectionStart = 0 Then pan_uph.Focus() '←キー
        If KeyCode = 40 Or KeyCode = 13 Then pan_dnh.Focus()
        If KeyCode = 39 Then If uch.SelectionStart = Len(uch.Text) Then pan_dnh.Focus() '→キー
    End Sub

    ''' <summary>
    ''' Because uch is trimmed here, a later copy into whh2 or whh3 carries no surrounding spaces.
    ''' An empty uch still leads to the placeholder there.
    ''' </summary>
    Private Sub Uch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles uch.Leave
        uch.Text = Trim(uch.Text)
        Call Put_Data()
    End Sub


    Private Sub Pan_dnh_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pan_dnh.Enter
        If Len(Trim(pan_dnh.Text)) <= 0 Then pan_dnh.Text = "    "
        pan_dnh.SelectAll()
    End Sub

    ''' <summary>
    ''' Same navigation pattern as the other fields, placed between uch and c_gl.
    ''' </summary>
    Private Sub Pan_dnh_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles pan_dnh.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then uch.Focus()
        If KeyCode = 37 Then If pan_dnh.SelectionStart = 0 Then uch.Focus() '←キー
        If KeyCode = 40 Or KeyCode = 13 Then c_gl.Focus()
        If KeyCode = 39 Then If pan_dnh.SelectionStart = Len(pan_dnh.Text) Then c_gl.Focus() '→キー
    End Sub

    ''' <summary>
    ''' Trim then Put_Data, in that order, as in every Leave handler here.
    ''' </summary>
    Private Sub Pan_dnh_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pan_dnh.Leave
        pan_dnh.Text = Trim(pan_dnh.Text)
        Call Put_Data()
    End Sub


    ''' <summary>
    ''' The placeholder only fills an empty or whitespace-only box. Existing text is kept and fully
    ''' selected.
    ''' </summary>
    Private Sub C_gl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_gl.Enter
        If Len(Trim(c_gl.Text)) <= 0 Then c_gl.Text = "    "
        c_gl.SelectAll()
    End Sub

    Private Sub C_gl_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles c_gl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then pan_dnh.Focus()
        If KeyCode = 37 Then If c_gl.SelectionStart = 0 Then pan_dnh.Focus() '←キー
        If KeyCode = 40 Or KeyCode = 13 Then fc_h.Focus()
        If KeyCode = 39 Then If c_gl.SelectionStart = Len(c_gl.Text) Then fc_h.Focus() '→キー
    End Sub

    ''' <summary>
    ''' Trim then commit, as in the other Leave handlers.
    ''' </summary>
    Private Sub C_gl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_gl.Leave
        c_gl.Text = Trim(c_gl.Text)
        Call Put_Data()
    End Sub


    ''' <summary>
    ''' fc_h follows c_gl and precedes fc_gl in the navigation chain.
    ''' </summary>
    Private Sub Fc_h_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fc_h.Enter
        If Len(Trim(fc_h.Text)) <= 0 Then fc_h.Text = "    "
        fc_h.SelectAll()
    End Sub

    Private Sub Fc_h_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fc_h.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then c_gl.Focus()
        If KeyCode = 37 Then If fc_h.SelectionStart = 0 Then c_gl.Focus() '←キー
        If KeyCode = 40 Or KeyCode = 13 Then fc_gl.Focus()
        If KeyCode = 39 Then If fc_h.SelectionStart = Len(fc_h.Text) Then fc_gl.Focus() '→キー
    End Sub

    ''' <summary>
    ''' Trim then commit, as in the other Leave handlers.
    ''' </summary>
    Private Sub Fc_h_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fc_h.Leave
        fc_h.Text = Trim(fc_h.Text)
        Call Put_Data()
    End Sub


    ''' <summary>
    ''' fc_gl is the last field of the pan/uch/c_gl/fc group.
    ''' </summary>
    Private Sub Fc_gl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fc_gl.Enter
        If Len(Trim(fc_gl.Text)) <= 0 Then fc_gl.Text = "    "
        fc_gl.SelectAll()
    End Sub

    Private Sub Fc_gl_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fc_gl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.End Then
            Close()
            Exit Sub
        End If
        If KeyCode = 38 Then fc_h.Focus()
        If KeyCode = 37 Then If fc_gl.SelectionStart = 0 Then fc_h.Focus() '←キー
        ' Moving forward past fc_gl goes to cfu_up, so this group leads back to where pan_uph's
        ' backward move points.
        If KeyCode = 40 Or KeyCode = 13 Then cfu_up.Focus()
        If KeyCode = 39 Then If fc_gl.SelectionStart = Len(fc_gl.Text) Then cfu_up.Focus() '→キー
    End Sub

    ''' <summary>
    ''' Leaving the last field commits it through Put_Data like every other field.
    ''' </summary>
    Private Sub Fc_gl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fc_gl.Leave
        fc_gl.Text = Trim(fc_gl.Text)
        Call Put_Data()
    End Sub

End Class
