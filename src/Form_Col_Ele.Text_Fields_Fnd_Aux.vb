' Handles keyboard entry in the form's reinforcement, column-anchorage and wall input boxes, in
' the regions 側筋, 柱上筋, 柱定着 and 壁. Each box has up to three handlers. Enter selects its text and
' may first fill a blank box, either from a companion "0" box, a value derived from one, or a
' fixed prefix such as "D". KeyDown moves focus along a hand-wired chain: Down or Enter goes
' forward, Up goes back, Left goes back only from caret position 0, Home jumps to bfu and End
' closes the form. Leave either clears a box left holding only its prefix or calls
' Draw_Pict1_Col_Ele so that output reflects the value just edited. All state lives in the form's
' controls, so an Enter that seeds a value feeds the Leave and drawing steps that follow.
Option Strict Off
Option Explicit On

Partial Friend Class Form_Col_Ele
    Inherits System.Windows.Forms.Form
#Region "<<<  側筋  >>>"
    ''' <summary>
    ''' Fills a blank pn_p0 from hp_p0 scaled by Cj_hop_pan, then selects everything so the first
    ''' keystroke replaces the suggestion. Trim makes a box holding only spaces count as blank. If
    ''' hp_p0 is also blank, pn_p0 stays empty and only the selection happens.
    ''' </summary>
    Private Sub Pn_p0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_p0.Enter
        If Len(Trim(pn_p0.Text)) <= 0 Then
            If Len(Trim(hp_p0.Text)) > 0 Then
                ' Val reads the leading number of each operand, so hp_p0 "150" with Cj_hop_pan 2
                ' gives 300, written back as the text "300". Text that does not start with a digit
                ' yields 0, so the box shows "0". Option Strict Off lets the Double go into Text
                ' without an explicit conversion.
                pn_p0.Text = Val(hp_p0.Text) * Val(Cj_hop_pan)
            End If
        End If
        pn_p0.SelectAll()
    End Sub
    ''' <summary>
    ''' Down or Enter goes forward to ps1 and Up goes back to pn_yn0. Left only leaves when the
    ''' caret sits at position 0, so Left inside the text still moves the caret normally. End and
    ''' Home exit early because they close the form or move focus away entirely.
    ''' </summary>
    Private Sub Pn_p0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles pn_p0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps the modifier flags above bit 16, and integer division by &H10000 shifts
        ' them down. For example, Shift+Down is &H10028, which gives 1; Ctrl gives 2 and Alt gives
        ' 4, and these values add when combined.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then pn_yn0.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then ps1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If pn_p0.SelectionStart = 0 Then pn_yn0.Focus()
        End If
    End Sub
    ''' <summary>
    ''' When pn_p0 is left, a blank pn_p1 takes a copy of its text, so the later box starts with the
    ''' same value, including one computed in Pn_p0_Enter. A pn_p1 the user has already filled is
    ''' never overwritten.
    ''' </summary>
    Private Sub Pn_p0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_p0.Leave
        If Len(Trim(pn_p1.Text)) <= 0 Then
            pn_p1.Text = pn_p0.Text
        End If
    End Sub
    Private Sub Pn_p0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_p0.TextChanged

    End Sub
    ''' <summary>
    ''' Selecting all on entry means typing replaces the old value instead of appending to it.
    ''' </summary>
    Private Sub Ps1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ps1.Enter
        ps1.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left from ps1 go to pn_k0, not back to pn_p0, which is the box whose Down leads here.
    ''' Down or Enter continues to bb1, the first box of 柱上筋.
    ''' </summary>
    Private Sub Ps1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ps1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then pn_k0.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then bb1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If ps1.SelectionStart = 0 Then pn_k0.Focus()
        End If
    End Sub
    Private Sub Ps1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ps1.Leave

    End Sub
#End Region
#Region "<<<  柱上筋  >>>"


    ''' <summary>
    ''' A blank bb1 is seeded with bb0's text, so the user can accept that value with Enter or
    ''' overwrite it, since it is selected.
    ''' </summary>
    Private Sub Bb1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb1.Enter
        If Len(Trim(bb1.Text)) <= 0 Then bb1.Text = bb0.Text
        bb1.SelectAll()
    End Sub
    ''' <summary>
    ''' bb1 sits between ps1 (Up/Left) and dd1 (Down/Enter).
    ''' </summary>
    Private Sub Bb1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bb1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then ps1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then dd1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If bb1.SelectionStart = 0 Then ps1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Leaving bb1 calls Draw_Pict1_Col_Ele so its output picks up the edited value; most dimension
    ''' and count boxes below end the same way.
    ''' </summary>
    Private Sub Bb1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb1.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Bb1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bb1.TextChanged

    End Sub
    ''' <summary>
    ''' dd1 is seeded from dd0 exactly as bb1 is from bb0: only when it is blank after Trim.
    ''' </summary>
    Private Sub Dd1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd1.Enter
        If Len(Trim(dd1.Text)) <= 0 Then dd1.Text = dd0.Text
        dd1.SelectAll()
    End Sub
    ''' <summary>
    ''' dd1 goes back to bb1 and forward to bxn1.
    ''' </summary>
    Private Sub Dd1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dd1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then bb1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then bxn1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If dd1.SelectionStart = 0 Then bb1.Focus()
        End If
    End Sub
    Private Sub Dd1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd1.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Dd1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd1.TextChanged

    End Sub
    ''' <summary>
    ''' No seeding happens here, so a blank bxn1 stays blank and only the selection is applied.
    ''' </summary>
    Private Sub Bxn1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bxn1.Enter
        bxn1.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left from bxn1 return to bb1, passing over dd1; Down or Enter goes to byn1.
    ''' </summary>
    Private Sub Bxn1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bxn1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then bb1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then byn1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If bxn1.SelectionStart = 0 Then bb1.Focus()
        End If
    End Sub
    Private Sub Bxn1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bxn1.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Byn1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles byn1.Enter
        byn1.SelectAll()
    End Sub
    ''' <summary>
    ''' byn1 goes back to bxn1 and forward to hp_k1.
    ''' </summary>
    Private Sub Byn1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles byn1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then bxn1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then hp_k1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If byn1.SelectionStart = 0 Then bxn1.Focus()
        End If
    End Sub
    Private Sub Byn1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles byn1.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    ''' <summary>
    ''' The threshold is a length of 1, not 0, so a box holding only a single character such as "D"
    ''' counts as blank and is replaced by hp_k0's text. For example, "D" becomes hp_k0's value,
    ''' while "D10" is kept.
    ''' </summary>
    Private Sub Hp_k1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_k1.Enter
        If Len(Trim(hp_k1.Text)) <= 1 Then hp_k1.Text = hp_k0.Text
        ' The selection starts at index 1, so the first character stays unselected and typing
        ' replaces only what follows it. For example, "D13" selects "13", and typing 16 gives
        ' "D16".
        hp_k1.SelectionStart = 1
        hp_k1.SelectionLength = Len(hp_k1.Text)
        hp_k1.Focus()

    End Sub
    ''' <summary>
    ''' Up and Left from hp_k1 go to bxn1, not byn1, the box whose Down leads here; Down or Enter
    ''' goes to hp_xn1.
    ''' </summary>
    Private Sub Hp_k1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hp_k1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then bxn1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then hp_xn1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If hp_k1.SelectionStart = 0 Then bxn1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' This pairs with Hp_k1_Enter. If hp_k0 held just "D", entering copies "D" and leaving without
    ''' typing clears it again, so a bare one-character prefix is never kept.
    ''' </summary>
    Private Sub Hp_k1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_k1.Leave
        If Len(Trim(hp_k1.Text)) <= 1 Then hp_k1.Text = ""
    End Sub
    Private Sub Hp_xn1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_xn1.Enter
        hp_xn1.SelectAll()
    End Sub
    ''' <summary>
    ''' hp_xn1 goes back to hp_k1 and forward to hp_yn1.
    ''' </summary>
    Private Sub Hp_xn1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hp_xn1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then hp_k1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then hp_yn1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If hp_xn1.SelectionStart = 0 Then hp_k1.Focus()
        End If
    End Sub
    Private Sub Hp_xn1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_xn1.Leave
        If Combo_rc_syu.Text = "全断面" Then
            hp_xn1.Text = hp_xn1.Text
        End If
        ' Draw_Pict1_Col_Ele runs whatever Combo_rc_syu shows.
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Hp_xn1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_xn1.TextChanged

    End Sub
    Private Sub Hp_yn1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_yn1.Enter
        hp_yn1.SelectAll()
    End Sub
    ''' <summary>
    ''' hp_yn1 goes back to hp_xn1 and forward to hp_p1.
    ''' </summary>
    Private Sub Hp_yn1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hp_yn1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then hp_xn1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then hp_p1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If hp_yn1.SelectionStart = 0 Then hp_xn1.Focus()
        End If
    End Sub
    Private Sub Hp_yn1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_yn1.Leave
        If Combo_rc_syu.Text = "全断面" Then
            hp_yn1.Text = hp_yn1.Text
        End If
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Hp_yn1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_yn1.TextChanged

    End Sub
    Private Sub Hp_p1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_p1.Enter
        hp_p1.SelectAll()
    End Sub
    ''' <summary>
    ''' Down or Enter from hp_p1 moves on to pn_k1, the start of the pn_*1 group.
    ''' </summary>
    Private Sub Hp_p1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hp_p1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then hp_yn1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then pn_k1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If hp_p1.SelectionStart = 0 Then hp_yn1.Focus()
        End If
    End Sub
    Private Sub Hp_p1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_p1.Leave
        If Combo_rc_syu.Text = "全断面" Then
            hp_p1.Text = hp_p1.Text
        End If
    End Sub
    Private Sub Hp_p1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hp_p1.TextChanged

    End Sub
    ''' <summary>
    ''' Unlike hp_k1, a blank pn_k1 is seeded with the fixed prefix "D" rather than copied from a
    ''' "0" box. The caret is then placed after that prefix by the selection set below.
    ''' </summary>
    Private Sub Pn_k1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_k1.Enter
        If Len(Trim(pn_k1.Text)) <= 1 Then pn_k1.Text = "D"
        pn_k1.SelectionStart = 1
        pn_k1.SelectionLength = Len(pn_k1.Text)
        pn_k1.Focus()
    End Sub
    ''' <summary>
    ''' Up and Left from pn_k1 go to hp_k1, skipping hp_xn1, hp_yn1 and hp_p1; Down or Enter goes to
    ''' pn_xn1.
    ''' </summary>
    Private Sub Pn_k1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles pn_k1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then hp_k1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then pn_xn1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If pn_k1.SelectionStart = 0 Then hp_k1.Focus()
        End If

    End Sub
    ''' <summary>
    ''' This clears the "D" that Pn_k1_Enter inserted if nothing was typed after it. A box the user
    ''' only passes through therefore ends empty rather than holding "D".
    ''' </summary>
    Private Sub Pn_k1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_k1.Leave
        If Len(Trim(pn_k1.Text)) <= 1 Then pn_k1.Text = ""
        If Combo_rc_syu.Text = "全断面" Then
            pn_k1.Text = pn_k1.Text
        End If
    End Sub
    Private Sub Pn_k1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_k1.TextChanged

    End Sub
    Private Sub Pn_xn1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_xn1.Enter
        pn_xn1.SelectAll()
    End Sub
    ''' <summary>
    ''' pn_xn1 goes back to pn_k1 and forward to pn_yn1.
    ''' </summary>
    Private Sub Pn_xn1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles pn_xn1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then pn_k1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then pn_yn1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If pn_xn1.SelectionStart = 0 Then pn_k1.Focus()
        End If
    End Sub
    Private Sub Pn_xn1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_xn1.Leave
        If Combo_rc_syu.Text = "全断面" Then
            pn_xn1.Text = pn_xn1.Text
        End If
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Pn_xn1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_xn1.TextChanged

    End Sub
    Private Sub Pn_yn1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_yn1.Enter
        pn_yn1.SelectAll()
    End Sub
    ''' <summary>
    ''' pn_yn1 goes back to pn_xn1 and forward to pn_p1.
    ''' </summary>
    Private Sub Pn_yn1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles pn_yn1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then pn_xn1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then pn_p1.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If pn_yn1.SelectionStart = 0 Then pn_xn1.Focus()
        End If
    End Sub
    Private Sub Pn_yn1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_yn1.Leave
        If Combo_rc_syu.Text = "全断面" Then
            pn_yn1.Text = pn_yn1.Text
        End If
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Pn_yn1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_yn1.TextChanged

    End Sub
    Private Sub Pn_p1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_p1.Enter
        pn_p1.SelectAll()
    End Sub
    ''' <summary>
    ''' Down or Enter from pn_p1 leaves 柱上筋 for fc_lvl in 柱定着.
    ''' </summary>
    Private Sub Pn_p1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles pn_p1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then pn_yn1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then fc_lvl.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If pn_p1.SelectionStart = 0 Then pn_yn1.Focus()
        End If
    End Sub
    Private Sub Pn_p1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_p1.Leave
        If Combo_rc_syu.Text = "全断面" Then
            pn_p1.Text = pn_p1.Text
        End If
    End Sub
    Private Sub Pn_p1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pn_p1.TextChanged

    End Sub
#End Region
#Region "<<<  柱定着  >>>"

    ''' <summary>
    ''' fc_lvl has no seeding; entry only selects its text.
    ''' </summary>
    Private Sub Fc_lvl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fc_lvl.Enter
        fc_lvl.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left from fc_lvl return to pn_k1 rather than pn_p1; Down or Enter goes to fc_thop.
    ''' </summary>
    Private Sub Fc_lvl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fc_lvl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then pn_k1.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then fc_thop.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If fc_lvl.SelectionStart = 0 Then pn_k1.Focus()
        End If
    End Sub
    Private Sub Fc_lvl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fc_lvl.Leave

    End Sub
    ''' <summary>
    ''' "2-D13" is filled in only when Combo_Bui reads exactly "基礎柱" and fc_thop is blank. Any other
    ''' Combo_Bui text leaves the box blank, and existing text is never replaced.
    ''' </summary>
    Private Sub Fc_thop_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fc_thop.Enter
        If Combo_Bui.Text = "基礎柱" Then
            If Len(Trim(fc_thop.Text)) <= 0 Then fc_thop.Text = "2-D13"
        End If
        fc_thop.SelectAll()
    End Sub
    ''' <summary>
    ''' Down or Enter hands focus to Combo_rc_syu, which ends this chain; Up and Left go back to
    ''' fc_lvl.
    ''' </summary>
    Private Sub Fc_thop_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fc_thop.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then fc_lvl.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then Combo_rc_syu.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If fc_thop.SelectionStart = 0 Then fc_lvl.Focus()
        End If
    End Sub
    Private Sub Fc_thop_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fc_thop.Leave

    End Sub
#End Region
#Region "<<<  壁  >>>"

    ''' <summary>
    ''' These Bk21_* handlers are attached to bk2. They give it the same "D" prefix seeding and
    ''' caret placement as pn_k1, but Bk21_Leave only calls Draw_Pict1_Col_Ele, so a bare "D" stays
    ''' in the box after leaving.
    ''' </summary>
    Private Sub Bk21_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bk2.Enter
        If Len(Trim(bk2.Text)) <= 1 Then bk2.Text = "D"
        bk2.SelectionStart = 1
        bk2.SelectionLength = Len(bk2.Text)
        bk2.Focus()
    End Sub
    ''' <summary>
    ''' Up and Left from bk2 go to fug, which is the way out of the wall group backwards; Down or
    ''' Enter goes to b2xn.
    ''' </summary>
    Private Sub Bk21_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bk2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then fug.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then b2xn.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If bk2.SelectionStart = 0 Then fug.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Each wall box calls Draw_Pict1_Col_Ele on Leave, so every edit in this region reaches it
    ''' immediately.
    ''' </summary>
    Private Sub Bk21_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bk2.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Bk21_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bk2.TextChanged

    End Sub
    Private Sub Bxn21_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles b2xn.Enter
        b2xn.SelectAll()
    End Sub
    ''' <summary>
    ''' b2xn goes back to bk2 and forward to b2yn.
    ''' </summary>
    Private Sub Bxn21_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles b2xn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then bk2.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then b2yn.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If b2xn.SelectionStart = 0 Then bk2.Focus()
        End If
    End Sub
    Private Sub Bxn21_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles b2xn.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Bxn21_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles b2xn.TextChanged

    End Sub
    Private Sub Byn21_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles b2yn.Enter
        b2yn.SelectAll()
    End Sub
    ''' <summary>
    ''' b2yn goes back to b2xn and forward to hjk.
    ''' </summary>
    Private Sub Byn21_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles b2yn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then b2xn.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then hjk.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If b2yn.SelectionStart = 0 Then b2xn.Focus()
        End If
    End Sub
    Private Sub Byn21_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles b2yn.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Byn21_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles b2yn.TextChanged

    End Sub

    ''' <summary>
    ''' hjk uses the same rule as bk2: a blank or one-character box becomes "D", and the caret lands
    ''' after it with the rest selected.
    ''' </summary>
    Private Sub Hj_k_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hjk.Enter
        If Len(Trim(hjk.Text)) <= 1 Then hjk.Text = "D"
        hjk.SelectionStart = 1
        hjk.SelectionLength = Len(hjk.Text)
        hjk.Focus()

    End Sub
    ''' <summary>
    ''' Up and Left from hjk return to bk2, passing over b2xn and b2yn; Down or Enter goes to hj_xn.
    ''' </summary>
    Private Sub Hj_k_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hjk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then bk2.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then hj_xn.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If hjk.SelectionStart = 0 Then bk2.Focus()
        End If
    End Sub
    Private Sub Hj_k_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hjk.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Hj_k_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hjk.TextChanged

    End Sub
    Private Sub Hj_xn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_xn.Enter
        hj_xn.SelectAll()
    End Sub
    ''' <summary>
    ''' hj_xn goes back to hjk and forward to hj_yn.
    ''' </summary>
    Private Sub Hj_xn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hj_xn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then hjk.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then hj_yn.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If hj_xn.SelectionStart = 0 Then hjk.Focus()
        End If
    End Sub
    Private Sub Hj_xn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_xn.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Hj_xn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_xn.TextChanged

    End Sub
    Private Sub Hj_yn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_yn.Enter
        hj_yn.SelectAll()
    End Sub
    ''' <summary>
    ''' hj_yn goes back to hj_xn and forward to hoj_jnt.
    ''' </summary>
    Private Sub Hj_yn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hj_yn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then hj_xn.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then hoj_jnt.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If hj_yn.SelectionStart = 0 Then hj_xn.Focus()
        End If
    End Sub
    Private Sub Hj_yn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_yn.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Hj_yn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_yn.TextChanged

    End Sub



    Private Sub Hoj_jnt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoj_jnt.Enter
        hoj_jnt.SelectAll()
    End Sub
    ''' <summary>
    ''' hoj_jnt goes back to hj_yn and forward to hoj_teiU.
    ''' </summary>
    Private Sub Hoj_jnt_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hoj_jnt.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then hj_yn.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then hoj_teiU.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If hoj_jnt.SelectionStart = 0 Then hj_yn.Focus()
        End If
    End Sub
    Private Sub Hoj_jnt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoj_jnt.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Hoj_jnt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoj_jnt.TextChanged

    End Sub
    Private Sub Hoj_teiU_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoj_teiU.Enter
        hoj_teiU.SelectAll()
    End Sub
    ''' <summary>
    ''' hoj_teiU goes back to hoj_jnt and forward to hoj_teiD.
    ''' </summary>
    Private Sub Hoj_teiU_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hoj_teiU.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then hoj_jnt.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then hoj_teiD.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If hoj_teiU.SelectionStart = 0 Then hoj_jnt.Focus()
        End If
    End Sub
    Private Sub Hoj_teiU_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoj_teiU.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Hoj_teiU_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoj_teiU.TextChanged

    End Sub
    Private Sub Hoj_teiD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoj_teiD.Enter
        hoj_teiD.SelectAll()
    End Sub
    ''' <summary>
    ''' hoj_teiD goes back to hoj_teiU and forward to snk.
    ''' </summary>
    Private Sub Hoj_teiD_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hoj_teiD.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then hoj_teiU.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then snk.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If hoj_teiD.SelectionStart = 0 Then hoj_teiU.Focus()
        End If
    End Sub
    Private Sub Hoj_teiD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoj_teiD.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Hoj_teiD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hoj_teiD.TextChanged

    End Sub
    ''' <summary>
    ''' snk is seeded with the "D" prefix in the same way as hjk and bk2; its Leave does not clear a
    ''' bare prefix.
    ''' </summary>
    Private Sub Snk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles snk.Enter
        If Len(Trim(snk.Text)) <= 1 Then snk.Text = "D"
        snk.SelectionStart = 1
        snk.SelectionLength = Len(snk.Text)
        snk.Focus()
    End Sub
    ''' <summary>
    ''' Up and Left from snk return to hjk rather than hoj_teiD; Down or Enter goes to sn_xn.
    ''' </summary>
    Private Sub Snk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles snk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then hjk.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then sn_xn.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If snk.SelectionStart = 0 Then hjk.Focus()
        End If
    End Sub
    Private Sub Snk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles snk.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Snk_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles snk.TextChanged

    End Sub
    Private Sub Sn_xn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_xn.Enter
        sn_xn.SelectAll()
    End Sub
    ''' <summary>
    ''' sn_xn goes back to snk and forward to sn_yn.
    ''' </summary>
    Private Sub Sn_xn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sn_xn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then snk.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then sn_yn.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If sn_xn.SelectionStart = 0 Then snk.Focus()
        End If
    End Sub
    Private Sub Sn_xn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_xn.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Sn_xn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_xn.TextChanged

    End Sub
    Private Sub Sn_yn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_yn.Enter
        sn_yn.SelectAll()
    End Sub
    ''' <summary>
    ''' sn_yn goes back to sn_xn and forward to sn_kx.
    ''' </summary>
    Private Sub Sn_yn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sn_yn.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then sn_xn.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then sn_kx.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If sn_yn.SelectionStart = 0 Then sn_xn.Focus()
        End If
    End Sub
    Private Sub Sn_yn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_yn.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Sn_yn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_yn.TextChanged

    End Sub
    Private Sub Sn_kx_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_kx.Enter
        sn_kx.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left from sn_kx go to sn_xn, passing over sn_yn; Down or Enter goes to sn_ky.
    ''' </summary>
    Private Sub Sn_kx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sn_kx.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then sn_xn.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then sn_ky.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If sn_kx.SelectionStart = 0 Then sn_xn.Focus()
        End If
    End Sub
    Private Sub Sn_kx_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_kx.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Sn_kx_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_kx.TextChanged

    End Sub
    Private Sub Sn_ky_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_ky.Enter
        sn_ky.SelectAll()
    End Sub
    ''' <summary>
    ''' Down or Enter from sn_ky wraps around to bk2, so the wall boxes form a cycle that Down never
    ''' leaves; Up from bk2, Home and End are the keyed exits.
    ''' </summary>
    Private Sub Sn_ky_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sn_ky.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then sn_kx.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then bk2.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If sn_ky.SelectionStart = 0 Then sn_kx.Focus()
        End If
    End Sub
    Private Sub Sn_ky_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_ky.Leave
        Call Draw_Pict1_Col_Ele()
    End Sub
    Private Sub Sn_ky_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sn_ky.TextChanged

    End Sub

    ''' <summary>
    ''' Only Enter moves on from Combo_dh_typ; the arrow keys are not rerouted, so they stay with
    ''' the combo box's own handling.
    ''' </summary>
    Private Sub Combo_dh_typ_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_dh_typ.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 13 Then dhk.Focus() 'ENTER
    End Sub
    ''' <summary>
    ''' dhk is seeded with "D" and has its caret placed after it like the other prefix boxes; its
    ''' Leave handler does nothing, so the prefix remains.
    ''' </summary>
    Private Sub Dhk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dhk.Enter
        If Len(Trim(dhk.Text)) <= 1 Then dhk.Text = "D"
        dhk.SelectionStart = 1
        dhk.SelectionLength = Len(dhk.Text)
        dhk.Focus()
    End Sub
    ''' <summary>
    ''' dhk goes back to Combo_dh_typ and forward to Combo_dh_za.
    ''' </summary>
    Private Sub Dhk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dhk.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 38 Then Combo_dh_typ.Focus() 'UP
        If KeyCode = 40 Or KeyCode = 13 Then Combo_dh_za.Focus() 'DOWN,ENTER
        If KeyCode = 37 Then 'LEFT
            If dhk.SelectionStart = 0 Then Combo_dh_typ.Focus()
        End If
    End Sub
    Private Sub Dhk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dhk.Leave

    End Sub
    ''' <summary>
    ''' As with Combo_dh_typ, only Enter advances, here to dh_pi; the other arrow keys are left
    ''' alone.
    ''' </summary>
    Private Sub Combo_dh_za_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_dh_za.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 35 Then Close() : Exit Sub 'END
        If KeyCode = 36 Then bfu.Focus() : Exit Sub 'HOME
        If KeyCode = 13 Then dh_pi.Focus() 'ENTER

    End Sub
    ''' <summary>
    ''' A selection from 0 to the full length selects everything, the same result as SelectAll;
    ''' dh_pi gets no seeding.
    ''' </summary>
    Private Sub Dh_pi_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dh_pi.Enter
        dh_pi.SelectionStart = 0
        dh_pi.SelectionLength = Len(dh_pi.Text)
        dh_pi.Focus()

    End Sub


#End Region

End Class
