' Handles keyboard entry for a chain of text boxes and combo boxes on Form_RcKobetu_Slb. For each
' control, the Enter handler marks the active area through Set_Color and readies the text to be
' typed over. The KeyDown handler moves focus, and the Leave handler tidies the text and then
' calls Put_Data. Focus steps forward through gfu_R, gyo_R, gfu_U, gyo_U, gfu_D and gyo_D, then
' four tei pairs each followed by a combo_wak box, then hxn1, hxk1, hxti1, hxtj1, hxn2, hxk2 and
' hxti2. The gfu and gyo Enter handlers write master_Position before calling Set_List_master or
' Set_Color, the tei and combo_wak handlers leave it as they find it, and the hx handlers clear
' it.
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_RcKobetu_Slb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Arrow keys move through the fields like a grid: Up goes to gfu_L, and Down or Return goes to
    ''' gyo_R. Right and Left only leave the box when the caret is already at the end or start of
    ''' the text, so inside the text they still move the caret as usual.
    ''' </summary>
    Private Sub Gfu_R_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfu_R.KeyDown
        ' KeyCode holds only the key itself, without the modifier bits that KeyData carries, so
        ' Shift+Down or Ctrl+Return still match the tests below.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' End closes the form and returns at once, so none of the focus moves below run for that
        ' key; every text-box and combo_wak KeyDown handler here starts with this same test.
        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            gfu_L.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            gyo_R.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            ' The test runs in KeyDown, before the box moves the caret. Example: with text "G1"
            ' and the caret at 2, equal to Len 2, Right moves on to gyo_R; with the caret at 1,
            ' the box keeps the key and the caret moves to 2.
            If gfu_R.SelectionStart = Len(gfu_R.Text) Then gyo_R.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If gfu_R.SelectionStart = 0 Then gfu_L.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Trims the text before Put_Data, so spaces typed around the symbol are not handed on. Unlike
    ''' the gyo boxes, this box does no upper-casing.
    ''' </summary>
    Private Sub Gfu_R_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gfu_R.Leave
        gfu_R.Text = Trim(gfu_R.Text)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' master_Position is set before Set_Color, so the colour call gets the right-side key. No
    ''' Set_List_master call is made here, unlike Gfu_U_Enter and Gfu_D_Enter.
    ''' </summary>
    Private Sub Gyo_R_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gyo_R.Enter
        master_Position = "梁符号右"
        Call Set_Color(master_Position)

        ' A blank box is filled with two full-width spaces and the whole text is then selected.
        ' Whether blank or not, the first keystroke replaces everything in the box.
        If Len(Trim(gyo_R.Text)) <= 0 Then gyo_R.Text = "　　"
        gyo_R.SelectAll()
    End Sub

    ''' <summary>
    ''' Same pattern as Gfu_R_KeyDown, with gfu_R behind and gfu_U ahead; Right and Left again only
    ''' leave the box at the text's ends.
    ''' </summary>
    Private Sub Gyo_R_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gyo_R.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            gfu_R.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            gfu_U.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If gyo_R.SelectionStart = Len(gyo_R.Text) Then gfu_U.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If gyo_R.SelectionStart = 0 Then gfu_R.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Upper-cases only when something other than spaces is present, then trims in every case.
    ''' Example: "g1 " is non-blank, so it becomes "G1 " and then "G1", which is what Put_Data sees.
    ''' </summary>
    Private Sub Gyo_R_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gyo_R.Leave
        If Len(Trim(gyo_R.Text)) > 0 Then gyo_R.Text = Trim(gyo_R.Text.ToUpper)
        gyo_R.Text = Trim(gyo_R.Text)
        Call Put_Data()

    End Sub


    ''' <summary>
    ''' The order is master_Position first, then Set_List_master, then Set_Color, so both calls run
    ''' with the upper key already in place; Gfu_D_Enter keeps the same order for the lower key.
    ''' </summary>
    Private Sub Gfu_U_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gfu_U.Enter
        master_Position = "梁符号上"

        Call Set_List_master()
        Call Set_Color(master_Position)

        ' Same fill-and-select as the other text boxes, so an empty box is typed over rather than
        ' appended to.
        If Len(Trim(gfu_U.Text)) <= 0 Then gfu_U.Text = "　　"
        gfu_U.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left both return to gfu_R rather than to gyo_R, the field just before this one in the
    ''' forward order; Down, Return and Right at the text's end go on to gyo_U.
    ''' </summary>
    Private Sub Gfu_U_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfu_U.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            gfu_R.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            gyo_U.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If gfu_U.SelectionStart = Len(gfu_U.Text) Then gyo_U.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If gfu_U.SelectionStart = 0 Then gfu_R.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Only trims, as Gfu_R_Leave does, then passes the result on through Put_Data.
    ''' </summary>
    Private Sub Gfu_U_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gfu_U.Leave
        gfu_U.Text = Trim(gfu_U.Text)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Shares the upper key with gfu_U but makes no Set_List_master call, so moving from gfu_U to
    ''' gyo_U only changes the colouring.
    ''' </summary>
    Private Sub Gyo_U_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gyo_U.Enter
        master_Position = "梁符号上"
        Call Set_Color(master_Position)

        If Len(Trim(gyo_U.Text)) <= 0 Then gyo_U.Text = "　　"
        gyo_U.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left go back to gfu_U; Down, Return and Right at the text's end go to gfu_D.
    ''' </summary>
    Private Sub Gyo_U_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gyo_U.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            gfu_U.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            gfu_D.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If gyo_U.SelectionStart = Len(gyo_U.Text) Then gfu_D.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If gyo_U.SelectionStart = 0 Then gfu_U.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Same tidying as Gyo_R_Leave: upper-case only when the text is non-blank, then trim before
    ''' Put_Data.
    ''' </summary>
    Private Sub Gyo_U_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gyo_U.Leave
        If Len(Trim(gyo_U.Text)) > 0 Then gyo_U.Text = Trim(gyo_U.Text.ToUpper)
        gyo_U.Text = Trim(gyo_U.Text)
        Call Put_Data()

    End Sub


    ''' <summary>
    ''' Mirrors Gfu_U_Enter with the lower key: master_Position, then Set_List_master, then
    ''' Set_Color, then fill and select.
    ''' </summary>
    Private Sub Gfu_D_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gfu_D.Enter
        master_Position = "梁符号下"

        Call Set_List_master()
        Call Set_Color(master_Position)

        If Len(Trim(gfu_D.Text)) <= 0 Then gfu_D.Text = "　　"
        gfu_D.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left step back to gfu_U, skipping gyo_U, so the gfu boxes link to one another going
    ''' backwards.
    ''' </summary>
    Private Sub Gfu_D_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfu_D.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            gfu_U.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            gyo_D.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If gfu_D.SelectionStart = Len(gfu_D.Text) Then gyo_D.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If gfu_D.SelectionStart = 0 Then gfu_U.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Trim only, as for the other gfu boxes, before Put_Data.
    ''' </summary>
    Private Sub Gfu_D_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gfu_D.Leave
        gfu_D.Text = Trim(gfu_D.Text)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Uses the lower key like gfu_D, without Set_List_master.
    ''' </summary>
    Private Sub Gyo_D_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gyo_D.Enter
        master_Position = "梁符号下"
        Call Set_Color(master_Position)

        If Len(Trim(gyo_D.Text)) <= 0 Then gyo_D.Text = "　　"
        gyo_D.SelectAll()
    End Sub
    ''' <summary>
    ''' Down, Return and Right at the text's end hand over to tei_Lu, the first tei box; Up and Left
    ''' return to gfu_D.
    ''' </summary>
    Private Sub Gyo_D_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gyo_D.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            gfu_D.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            tei_Lu.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If gyo_D.SelectionStart = Len(gyo_D.Text) Then tei_Lu.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If gyo_D.SelectionStart = 0 Then gfu_D.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Upper-cases and trims the same way as the other gyo boxes.
    ''' </summary>
    Private Sub Gyo_D_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gyo_D.Leave
        If Len(Trim(gyo_D.Text)) > 0 Then gyo_D.Text = Trim(gyo_D.Text.ToUpper)
        gyo_D.Text = Trim(gyo_D.Text)
        Call Put_Data()

    End Sub


    ''' <summary>
    ''' Colours with the left key but does not write master_Position, which keeps whatever the last
    ''' gfu or gyo box stored. Each tei and combo_wak Enter handler works this way.
    ''' </summary>
    Private Sub Tei_Lu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Lu.Enter
        Call Set_Color("梁符号左")
        If Len(Trim(tei_Lu.Text)) <= 0 Then tei_Lu.Text = "　　"
        tei_Lu.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left from tei_Lu go to gfu_R, not to gyo_D, which comes just before it in the forward
    ''' order.
    ''' </summary>
    Private Sub Tei_Lu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tei_Lu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            gfu_R.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            tei_Ld.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If tei_Lu.SelectionStart = Len(tei_Lu.Text) Then tei_Ld.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tei_Lu.SelectionStart = 0 Then gfu_R.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Upper-cases and trims only when the text contains "l". Any other text reaches Put_Data
    ''' exactly as it stands, including the two full-width spaces that Tei_Lu_Enter places in a
    ''' blank box. Example: "2-l13" becomes "2-L13", while " 2-D13" keeps its leading space.
    ''' </summary>
    Private Sub Tei_Lu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Lu.Leave
        If InStr(1, tei_Lu.Text, "l") > 0 Then tei_Lu.Text = Trim(tei_Lu.Text.ToUpper)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Same left key and fill-and-select as Tei_Lu_Enter.
    ''' </summary>
    Private Sub Tei_Ld_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Ld.Enter
        Call Set_Color("梁符号左")
        If Len(Trim(tei_Ld.Text)) <= 0 Then tei_Ld.Text = "　　"
        tei_Ld.SelectAll()
    End Sub
    ''' <summary>
    ''' Down, Return and Right at the text's end go into combo_wakL, which closes the left group; Up
    ''' and Left return to tei_Lu.
    ''' </summary>
    Private Sub Tei_Ld_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tei_Ld.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tei_Lu.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            combo_wakL.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If tei_Ld.SelectionStart = Len(tei_Ld.Text) Then combo_wakL.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tei_Ld.SelectionStart = 0 Then tei_Lu.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Same "l" test as Tei_Lu_Leave; text without it is not trimmed.
    ''' </summary>
    Private Sub Tei_Ld_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Ld.Leave
        If InStr(1, tei_Ld.Text, "l") > 0 Then tei_Ld.Text = Trim(tei_Ld.Text.ToUpper)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' The combo boxes only colour their area. They get no fill, no selection change and no change
    ''' to master_Position.
    ''' </summary>
    Private Sub Combo_wakL_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_wakL.Enter
        Call Set_Color("小口左")
    End Sub
    ''' <summary>
    ''' Unlike the text boxes there is no caret check: Right always moves forward and Left always
    ''' moves back. Up and Down are not handled here, so they stay with the combo box itself.
    ''' </summary>
    Private Sub Combo_wakL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_wakL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Marking Left and Right as handled keeps the combo box from acting on them itself, so
        ' these two keys serve only to move focus below.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then eventArgs.Handled = True

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        ' Return moves on to tei_Ru, the first box of the right pair.
        If KeyCode = System.Windows.Forms.Keys.Return Then
            tei_Ru.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            tei_Ru.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            tei_Ld.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Calls Put_Data with no text tidying first, since the value comes from the combo box.
    ''' </summary>
    Private Sub Combo_wakL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_wakL.Leave
        Call Put_Data()

    End Sub


    ''' <summary>
    ''' The right pair uses the right key, the same one gfu_R and gyo_R set.
    ''' </summary>
    Private Sub Tei_Ru_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Ru.Enter
        Call Set_Color("梁符号右")
        If Len(Trim(tei_Ru.Text)) <= 0 Then tei_Ru.Text = "　　"
        tei_Ru.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left go to tei_Lu, the first box of the left pair, rather than back to combo_wakL.
    ''' </summary>
    Private Sub Tei_Ru_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tei_Ru.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tei_Lu.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            tei_Rd.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If tei_Ru.SelectionStart = Len(tei_Ru.Text) Then tei_Rd.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tei_Ru.SelectionStart = 0 Then tei_Lu.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Same "l" test and upper-case as the other tei boxes.
    ''' </summary>
    Private Sub Tei_Ru_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Ru.Leave
        If InStr(1, tei_Ru.Text, "l") > 0 Then tei_Ru.Text = Trim(tei_Ru.Text.ToUpper)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Same fill-and-select as Tei_Ru_Enter.
    ''' </summary>
    Private Sub Tei_Rd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Rd.Enter
        Call Set_Color("梁符号右")
        If Len(Trim(tei_Rd.Text)) <= 0 Then tei_Rd.Text = "　　"
        tei_Rd.SelectAll()
    End Sub
    ''' <summary>
    ''' Down, Return and Right at the text's end go to combo_wakR; Up and Left return to tei_Ru.
    ''' </summary>
    Private Sub Tei_Rd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tei_Rd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tei_Ru.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            combo_wakR.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If tei_Rd.SelectionStart = Len(tei_Rd.Text) Then combo_wakR.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tei_Rd.SelectionStart = 0 Then tei_Ru.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Same "l"-only tidying before Put_Data.
    ''' </summary>
    Private Sub Tei_Rd_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Rd.Leave
        If InStr(1, tei_Rd.Text, "l") > 0 Then tei_Rd.Text = Trim(tei_Rd.Text.ToUpper)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Colours only; master_Position is left unchanged.
    ''' </summary>
    Private Sub Combo_wakR_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_wakR.Enter
        Call Set_Color("小口右")

    End Sub
    ''' <summary>
    ''' Return and Right always lead to tei_Uu, and Left always returns to tei_Rd; Left and Right
    ''' are marked handled so the combo box does not act on them.
    ''' </summary>
    Private Sub Combo_wakR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_wakR.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then eventArgs.Handled = True

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Return Then
            tei_Uu.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            tei_Uu.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            tei_Rd.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Calls Put_Data on leaving, as the other combo_wak boxes do.
    ''' </summary>
    Private Sub Combo_wakR_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_wakR.Leave
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' The upper pair uses the same upper key as gfu_U and gyo_U.
    ''' </summary>
    Private Sub Tei_Uu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Uu.Enter
        Call Set_Color("梁符号上")
        If Len(Trim(tei_Uu.Text)) <= 0 Then tei_Uu.Text = "　　"
        tei_Uu.SelectAll()
    End Sub
    ''' <summary>
    ''' As with tei_Ru, Up and Left from here go to tei_Lu rather than to the right pair.
    ''' </summary>
    Private Sub Tei_Uu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tei_Uu.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tei_Lu.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            tei_Ud.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If tei_Uu.SelectionStart = Len(tei_Uu.Text) Then tei_Ud.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tei_Uu.SelectionStart = 0 Then tei_Lu.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Upper-cases and trims only when "l" is present.
    ''' </summary>
    Private Sub Tei_Uu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Uu.Leave
        If InStr(1, tei_Uu.Text, "l") > 0 Then tei_Uu.Text = Trim(tei_Uu.Text.ToUpper)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Same fill-and-select as Tei_Uu_Enter.
    ''' </summary>
    Private Sub Tei_Ud_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Ud.Enter
        Call Set_Color("梁符号上")
        If Len(Trim(tei_Ud.Text)) <= 0 Then tei_Ud.Text = "　　"
        tei_Ud.SelectAll()

    End Sub
    ''' <summary>
    ''' Down, Return and Right at the text's end go to combo_wakU; Up and Left return to tei_Uu.
    ''' </summary>
    Private Sub Tei_Ud_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tei_Ud.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tei_Uu.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            combo_wakU.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If tei_Ud.SelectionStart = Len(tei_Ud.Text) Then combo_wakU.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tei_Ud.SelectionStart = 0 Then tei_Uu.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Same "l"-only tidying as the other tei boxes.
    ''' </summary>
    Private Sub Tei_Ud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Ud.Leave
        If InStr(1, tei_Ud.Text, "l") > 0 Then tei_Ud.Text = Trim(tei_Ud.Text.ToUpper)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Colours only, as the other combo_wak boxes do.
    ''' </summary>
    Private Sub Combo_wakU_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_wakU.Enter
        Call Set_Color("小口上")
    End Sub
    ''' <summary>
    ''' Return and Right move to tei_Du and Left goes back to tei_Ud, with no caret check.
    ''' </summary>
    Private Sub Combo_wakU_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_wakU.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then eventArgs.Handled = True

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Return Then
            tei_Du.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            tei_Du.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            tei_Ud.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Calls Put_Data on leaving.
    ''' </summary>
    Private Sub Combo_wakU_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_wakU.Leave
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' The lower pair uses the lower key, the same one gfu_D and gyo_D set.
    ''' </summary>
    Private Sub Tei_Du_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Du.Enter
        Call Set_Color("梁符号下")
        If Len(Trim(tei_Du.Text)) <= 0 Then tei_Du.Text = "　　"
        tei_Du.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left go to gyo_D rather than to a tei box, unlike tei_Ru and tei_Uu, which go to
    ''' tei_Lu.
    ''' </summary>
    Private Sub Tei_Du_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tei_Du.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            gyo_D.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            tei_Dd.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If tei_Du.SelectionStart = Len(tei_Du.Text) Then tei_Dd.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tei_Du.SelectionStart = 0 Then gyo_D.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Upper-cases and trims only when "l" is present.
    ''' </summary>
    Private Sub Tei_Du_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Du.Leave
        If InStr(1, tei_Du.Text, "l") > 0 Then tei_Du.Text = Trim(tei_Du.Text.ToUpper)
        Call Put_Data()

    End Sub


    ''' <summary>
    ''' Same fill-and-select as Tei_Du_Enter.
    ''' </summary>
    Private Sub Tei_Dd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Dd.Enter
        Call Set_Color("梁符号下")
        If Len(Trim(tei_Dd.Text)) <= 0 Then tei_Dd.Text = "　　"
        tei_Dd.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left return to tei_Du.
    ''' </summary>
    Private Sub Tei_Dd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles tei_Dd.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tei_Du.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            ' Down, Enter and Right from tei_Dd go to combo_wakD, which then leads on to hxn1.
            combo_wakD.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If tei_Dd.SelectionStart = Len(tei_Dd.Text) Then combo_wakD.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If tei_Dd.SelectionStart = 0 Then tei_Du.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Same "l" test as the other tei boxes.
    ''' </summary>
    Private Sub Tei_Dd_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tei_Dd.Leave
        If InStr(1, tei_Dd.Text, "l") > 0 Then tei_Dd.Text = Trim(tei_Dd.Text.ToUpper)
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Colours only; master_Position is untouched.
    ''' </summary>
    Private Sub Combo_wakD_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_wakD.Enter
        Call Set_Color("小口下")
    End Sub
    ''' <summary>
    ''' combo_wakD ends the edge group: Return and Right always move to hxn1, and Left returns to
    ''' tei_Dd.
    ''' </summary>
    Private Sub Combo_wakD_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_wakD.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then eventArgs.Handled = True

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Return Then
            hxn1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            hxn1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            tei_Dd.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Calls Put_Data on leaving, with no tidying.
    ''' </summary>
    Private Sub Combo_wakD_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_wakD.Leave
        Call Put_Data()

    End Sub


    ''' <summary>
    ''' Does nothing, so entering Combo_ukeX neither colours an area nor changes master_Position.
    ''' </summary>
    Private Sub Combo_ukeX_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_ukeX.Enter
    End Sub
    ''' <summary>
    ''' There is no End test here, so End is left to the combo box and does not close the form. Left
    ''' goes back to gyo_D; Return and Right go to Combo_ukeY.
    ''' </summary>
    Private Sub Combo_ukeX_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_ukeX.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then eventArgs.Handled = True
        If KeyCode = System.Windows.Forms.Keys.Return Then
            Combo_ukeY.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            Combo_ukeY.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            gyo_D.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Calls Put_Data on leaving, like the combo_wak boxes.
    ''' </summary>
    Private Sub Combo_ukeX_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_ukeX.Leave
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Empty like Combo_ukeX_Enter, so master_Position and the colouring stay as the previous field
    ''' left them.
    ''' </summary>
    Private Sub Combo_ukeY_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_ukeY.Enter
    End Sub
    ''' <summary>
    ''' Like Combo_ukeX_KeyDown it has no End test; Left steps back to Combo_ukeX.
    ''' </summary>
    Private Sub Combo_ukeY_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_ukeY.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then eventArgs.Handled = True
        If KeyCode = System.Windows.Forms.Keys.Return Then
            ' Combo_ukeY hands on to hxn1, the same field that combo_wakD leads to.
            hxn1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            hxn1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            Combo_ukeX.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Calls Put_Data on leaving.
    ''' </summary>
    Private Sub Combo_ukeY_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_ukeY.Leave
        Call Put_Data()
    End Sub

    ''' <summary>
    ''' Clears master_Position before colouring, so a gfu or gyo position set earlier does not stay
    ''' in it while the hx fields are active. Each hx Enter handler clears it the same way and
    ''' passes the same key to Set_Color.
    ''' </summary>
    Private Sub Hxn1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxn1.Enter
        master_Position = ""
        Call Set_Color("X補強")

        If Len(Trim(hxn1.Text)) <= 0 Then hxn1.Text = "　　"
        hxn1.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left return to tei_Dd, not to combo_wakD, which is the field that leads here; Down,
    ''' Return and Right at the text's end go to hxk1.
    ''' </summary>
    Private Sub Hxn1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hxn1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            tei_Dd.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hxk1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If hxn1.SelectionStart = Len(hxn1.Text) Then hxk1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hxn1.SelectionStart = 0 Then tei_Dd.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Trim only, then Put_Data.
    ''' </summary>
    Private Sub Hxn1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxn1.Leave
        hxn1.Text = Trim(hxn1.Text)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Keeps a leading "D" in place. The whole text is replaced by "D" when it holds at most one
    ''' character, so an empty box or a lone "X" both become "D". The selection then starts at index
    ''' 1, so typing replaces everything after the first character. Example: "D13" gets "13"
    ''' selected and typing "16" gives "D16"; a box set to "D" just has the caret after it.
    ''' </summary>
    Private Sub Hxk1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxk1.Enter
        master_Position = ""
        Call Set_Color("X補強")

        If Len(Trim(hxk1.Text)) <= 1 Then hxk1.Text = "D"
        hxk1.SelectionStart = 1
        hxk1.SelectionLength = Len(hxk1.Text)
        hxk1.Focus()
    End Sub
    ''' <summary>
    ''' The caret tests read SelectionStart before the box handles the key. Because Enter leaves
    ''' SelectionStart at 1, the first Left press after entering stays inside the box instead of
    ''' jumping to hxn1.
    ''' </summary>
    Private Sub Hxk1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hxk1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            hxn1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hxti1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If hxk1.SelectionStart = Len(hxk1.Text) Then hxti1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hxk1.SelectionStart = 0 Then hxn1.Focus()
        End If

    End Sub
    ''' <summary>
    ''' A box holding at most one character, such as the "D" placed by Enter and left untouched, is
    ''' emptied, so Put_Data does not receive the bare prefix.
    ''' </summary>
    Private Sub Hxk1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxk1.Leave
        If Len(Trim(hxk1.Text)) <= 1 Then hxk1.Text = ""
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Same master_Position clear, colour key and fill-and-select as Hxn1_Enter.
    ''' </summary>
    Private Sub Hxti1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxti1.Enter
        master_Position = ""
        Call Set_Color("X補強")

        If Len(Trim(hxti1.Text)) <= 0 Then hxti1.Text = "　　"
        hxti1.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left return to hxk1; Down, Return and Right at the text's end go to hxtj1.
    ''' </summary>
    Private Sub Hxti1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hxti1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            hxk1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hxtj1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If hxti1.SelectionStart = Len(hxti1.Text) Then hxtj1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hxti1.SelectionStart = 0 Then hxk1.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Upper-cases when non-blank, then trims, the same way the gyo boxes are tidied.
    ''' </summary>
    Private Sub Hxti1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxti1.Leave
        If Len(Trim(hxti1.Text)) > 0 Then hxti1.Text = Trim(hxti1.Text.ToUpper)
        hxti1.Text = Trim(hxti1.Text)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Same setup as the other hx text boxes.
    ''' </summary>
    Private Sub Hxtj1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxtj1.Enter
        master_Position = ""
        Call Set_Color("X補強")

        If Len(Trim(hxtj1.Text)) <= 0 Then hxtj1.Text = "　　"
        hxtj1.SelectAll()
    End Sub
    ''' <summary>
    ''' Moving forward from here goes to hxn2, which starts the second hx group; Up and Left return
    ''' to hxti1.
    ''' </summary>
    Private Sub Hxtj1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hxtj1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            hxti1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hxn2.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If hxtj1.SelectionStart = Len(hxtj1.Text) Then hxn2.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hxtj1.SelectionStart = 0 Then hxti1.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Same upper-case and trim as Hxti1_Leave.
    ''' </summary>
    Private Sub Hxtj1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxtj1.Leave
        If Len(Trim(hxtj1.Text)) > 0 Then hxtj1.Text = Trim(hxtj1.Text.ToUpper)
        hxtj1.Text = Trim(hxtj1.Text)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Same setup as Hxn1_Enter.
    ''' </summary>
    Private Sub Hxn2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxn2.Enter
        master_Position = ""
        Call Set_Color("X補強")

        If Len(Trim(hxn2.Text)) <= 0 Then hxn2.Text = "　　"
        hxn2.SelectAll()
    End Sub
    ''' <summary>
    ''' Up and Left go to hxn1, the first field of the earlier hx group, rather than to hxtj1 just
    ''' before it.
    ''' </summary>
    Private Sub Hxn2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hxn2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            hxn1.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hxk2.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If hxn2.SelectionStart = Len(hxn2.Text) Then hxk2.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hxn2.SelectionStart = 0 Then hxn1.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Trim only, as Hxn1_Leave does.
    ''' </summary>
    Private Sub Hxn2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxn2.Leave
        hxn2.Text = Trim(hxn2.Text)
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Same "D" prefix handling as Hxk1_Enter: fewer than two characters become "D", and the
    ''' selection starts after the first character.
    ''' </summary>
    Private Sub Hxk2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxk2.Enter
        master_Position = ""
        Call Set_Color("X補強")

        If Len(Trim(hxk2.Text)) <= 1 Then hxk2.Text = "D"
        hxk2.SelectionStart = 1
        hxk2.SelectionLength = Len(hxk2.Text)
        hxk2.Focus()
    End Sub
    ''' <summary>
    ''' Forward keys go to hxti2, and backward keys go to hxn2. As in hxk1, Left right after
    ''' entering does not leave, because SelectionStart is 1.
    ''' </summary>
    Private Sub Hxk2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hxk2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.End Then
            Me.Close()
            Exit Sub
        End If

        If KeyCode = System.Windows.Forms.Keys.Up Then
            hxn2.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
            hxti2.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If hxk2.SelectionStart = Len(hxk2.Text) Then hxti2.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If hxk2.SelectionStart = 0 Then hxn2.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Empties a box left with only the prefix or less before Put_Data.
    ''' </summary>
    Private Sub Hxk2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxk2.Leave
        If Len(Trim(hxk2.Text)) <= 1 Then hxk2.Text = ""
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Same master_Position clear, colour key and fill-and-select as the other hx text boxes.
    ''' </summary>
    Private Sub Hxti2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hxti2.Enter
        master_Position = ""
        Call Set_Color("X補強")

        If Len(Trim(hxti2.Text)) <= 0 Then hxti2.Text = "　　"
        hxti2.SelectAll()
    End Sub
End Class
