' Keyboard navigation, field defaults and redraw triggers for the text and combo fields of
' Form_Gir_Ele. Most KeyDown handlers follow one routing pattern: End closes the form, Home jumps
' to bfu, Up and Down or Return move to fixed neighbours, and Left moves back only from caret
' position 0. This links the fields into chains such as stp_n0, har_k, har_n0 through hab_n2, then
' bfu. Enter handlers select the text, and some first seed an empty slot-1 or slot-2 field from
' its slot-0 sibling, depending on the text of Combo_rc_syu or Combo_Ste_syu. Leave handlers tidy
' or copy values, then call Draw_Pict1_Gir_Ele so the picture follows edits. Fields tied to a
' master list set the shared Master_Potision (and, for bz fields, Ste_Combo_Pos) before calling
' Set_ListBox_Master.
Imports VB = Microsoft.VisualBasic
Partial Friend Class Form_Gir_Ele
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Prefix-field entry for har_k: a blank or one-character value is replaced by "D", then the
	''' selection starts after the first character, so typing overwrites only what follows the
	''' prefix. For example, empty text becomes "D" with the caret after it, and "D13" gets its "13"
	''' selected.
	''' </summary>
	Private Sub Har_k_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_k.Enter
		If Len(Trim(har_k.Text)) <= 1 Then har_k.Text = "D"
		
		har_k.SelectionStart = 1
		har_k.SelectionLength = Len(har_k.Text)
		
		har_k.Focus()
	End Sub
	''' <summary>
	''' Key routing for har_k, in the pattern shared by most fields here: End closes the form, Home
	''' jumps to bfu, Up goes back to stp_n0, and Down or Return moves on to har_n0. Left goes back
	''' only when the caret already sits at position 0, so Left still moves the caret inside
	''' existing text. KeyCode holds a single key, so at most one branch acts per key press.
	''' </summary>
	Private Sub Har_k_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_k.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' End is tested first and takes precedence over every other key, so Close can be reached
		' from any field using this pattern.
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					stp_n0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					har_n0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If har_k.SelectionStart = 0 Then stp_n0.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' On leaving, a har_k value of one character or less, such as the bare "D" placed there on
	''' entry, is cleared, so an untouched field does not keep the prefix. The picture is then
	''' redrawn from the current field values.
	''' </summary>
	Private Sub Har_k_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_k.Leave
		If Len(Trim(har_k.Text)) <= 1 Then har_k.Text = ""
		
		Call Draw_Pict1_Gir_Ele()
	End Sub
	''' <summary>
	''' Entry selects the whole value, so typing replaces it rather than appending.
	''' </summary>
	Private Sub Har_n0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_n0.Enter
		har_n0.SelectAll()
	End Sub
	''' <summary>
	''' har_n0 sits between har_k (Up, or Left at position 0) and har_n1 (Down or Return). End and
	''' Home act as in the other fields.
	''' </summary>
	Private Sub Har_n0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_n0.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					har_k.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					har_n1.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If har_n0.SelectionStart = 0 Then har_k.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Redraws whenever har_n0 loses focus, so the preview reflects each edit as the user moves on.
	''' </summary>
	Private Sub Har_n0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_n0.Leave
		
		Call Draw_Pict1_Gir_Ele()
	End Sub
	''' <summary>
	''' Prefill rule for har_n1: unless Combo_rc_syu reads "全断面" (ignoring surrounding spaces), an
	''' empty har_n1 is seeded with har_n0's text before selection. Pressing Return then keeps the
	''' copied value. Under "全断面" an empty har_n1 stays empty.
	''' </summary>
	Private Sub Har_n1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_n1.Enter
		
		If Trim(Combo_rc_syu.Text) <> "全断面" Then
			' Len(Trim(...)) <= 0 treats whitespace-only text as empty; the copied value is
			' har_n0's untrimmed text.
			If Len(Trim(har_n1.Text)) <= 0 Then har_n1.Text = har_n0.Text
		End If
		
		har_n1.SelectAll()
	End Sub
	''' <summary>
	''' har_n1 sits between har_n0 above and har_n2 below.
	''' </summary>
	Private Sub Har_n1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_n1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					har_n0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					har_n2.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If har_n1.SelectionStart = 0 Then har_n0.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' A har_n1 value whose first character is "*" is replaced by har_n0's text before the redraw,
	''' giving a short way to repeat the first value. For example, "*" with har_n0 = "4" becomes
	''' "4". The test reads the untrimmed text, so a leading space hides the "*".
	''' </summary>
	Private Sub Har_n1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_n1.Leave
		
		' The length check skips blank text, which is left unchanged.
		If Len(Trim(har_n1.Text)) > 0 Then
			
			If VB.Left(har_n1.Text, 1) = "*" Then har_n1.Text = har_n0.Text
		End If
		Call Draw_Pict1_Gir_Ele()
	End Sub
	''' <summary>
	''' har_n2 is prefilled from har_n0 only when Combo_rc_syu is none of "全断面", "両端･中央" and
	''' "基端･先端"; under any of those three, an empty har_n2 stays empty.
	''' </summary>
	Private Sub Har_n2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_n2.Enter
		
		If Trim(Combo_rc_syu.Text) <> "全断面" And Trim(Combo_rc_syu.Text) <> "両端･中央" And Trim(Combo_rc_syu.Text) <> "基端･先端" Then
			If Len(Trim(har_n2.Text)) <= 0 Then har_n2.Text = har_n0.Text
		End If
		
		har_n2.SelectAll()
	End Sub
	''' <summary>
	''' Last of the har_ rows: Down or Return moves on to hab_k, and Up or Left at position 0
	''' returns to har_n1.
	''' </summary>
	Private Sub Har_n2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_n2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					har_n1.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					hab_k.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If har_n2.SelectionStart = 0 Then har_n1.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Same "*" rule as har_n1, and the value copied is har_n0 (not har_n1), followed by a redraw.
	''' </summary>
	Private Sub Har_n2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_n2.Leave
		
		If Len(Trim(har_n2.Text)) > 0 Then
			
			If VB.Left(har_n2.Text, 1) = "*" Then har_n2.Text = har_n0.Text
		End If
		Call Draw_Pict1_Gir_Ele()
	End Sub
	''' <summary>
	''' Same "D" prefix handling as har_k, applied to hab_k: a blank or one-character value becomes
	''' "D", and only the text after it is selected.
	''' </summary>
	Private Sub Hab_k_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hab_k.Enter
		If Len(Trim(hab_k.Text)) <= 1 Then hab_k.Text = "D"
		
		hab_k.SelectionStart = 1
		hab_k.SelectionLength = Len(hab_k.Text)
		
		hab_k.Focus()
	End Sub
	''' <summary>
	''' Up and Left at position 0 go to har_k, not to har_n2, which precedes hab_k in the Down
	''' order, so Up jumps directly between the two prefix fields.
	''' </summary>
	Private Sub Hab_k_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hab_k.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					har_k.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					hab_n0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If hab_k.SelectionStart = 0 Then har_k.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Clears a bare prefix as Har_k_Leave does, but makes no redraw call; the picture catches up
	''' when a later field such as hab_n0 calls Draw_Pict1_Gir_Ele on leave.
	''' </summary>
	Private Sub Hab_k_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hab_k.Leave
		If Len(Trim(hab_k.Text)) <= 1 Then hab_k.Text = ""
	End Sub
	Private Sub Hab_n0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hab_n0.Enter
		hab_n0.SelectAll()
	End Sub
	''' <summary>
	''' hab_n0 sits between hab_k and hab_n1, mirroring har_n0's place in the har_ rows.
	''' </summary>
	Private Sub Hab_n0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hab_n0.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					hab_k.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					hab_n1.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If hab_n0.SelectionStart = 0 Then hab_k.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Redraw on leave, as for har_n0.
	''' </summary>
	Private Sub Hab_n0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hab_n0.Leave
		
		Call Draw_Pict1_Gir_Ele()
	End Sub
	''' <summary>
	''' Same prefill as har_n1, sourcing hab_n0, and likewise skipped under "全断面".
	''' </summary>
	Private Sub Hab_n1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hab_n1.Enter
		
		If Trim(Combo_rc_syu.Text) <> "全断面" Then
			If Len(Trim(hab_n1.Text)) <= 0 Then hab_n1.Text = hab_n0.Text
		End If
		
		hab_n1.SelectAll()
	End Sub
	''' <summary>
	''' hab_n1 sits between hab_n0 and hab_n2.
	''' </summary>
	Private Sub Hab_n1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hab_n1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					hab_n0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					hab_n2.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If hab_n1.SelectionStart = 0 Then hab_n0.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' The "*" shorthand here resolves to hab_n0, mirroring the har_ rows.
	''' </summary>
	Private Sub Hab_n1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hab_n1.Leave
		
		If Len(Trim(hab_n1.Text)) > 0 Then
			
			If VB.Left(hab_n1.Text, 1) = "*" Then hab_n1.Text = hab_n0.Text
		End If
		Call Draw_Pict1_Gir_Ele()
	End Sub
	''' <summary>
	''' Same three-value exclusion as har_n2, sourcing hab_n0.
	''' </summary>
	Private Sub Hab_n2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hab_n2.Enter
		
		If Trim(Combo_rc_syu.Text) <> "全断面" And Trim(Combo_rc_syu.Text) <> "両端･中央" And Trim(Combo_rc_syu.Text) <> "基端･先端" Then
			If Len(Trim(hab_n2.Text)) <= 0 Then hab_n2.Text = hab_n0.Text
		End If
		
		hab_n2.SelectAll()
	End Sub
	''' <summary>
	''' End of the har/hab block: Down or Return returns focus to bfu, the same field Home jumps to.
	''' </summary>
	Private Sub Hab_n2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hab_n2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					hab_n1.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bfu.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If hab_n2.SelectionStart = 0 Then hab_n1.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' The "*" shorthand resolves to hab_n0 before the redraw.
	''' </summary>
	Private Sub Hab_n2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hab_n2.Leave
		
		If Len(Trim(hab_n2.Text)) > 0 Then
			
			If VB.Left(hab_n2.Text, 1) = "*" Then hab_n2.Text = hab_n0.Text
		End If
		Call Draw_Pict1_Gir_Ele()
	End Sub
	Private Sub Stc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stc.Enter
		stc.SelectAll()
	End Sub
	''' <summary>
	''' stc starts a second chain: Up, Left at position 0 and Home all lead to bfu, while Down or
	''' Return goes on to sai.
	''' </summary>
	Private Sub Stc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stc.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					bfu.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					sai.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If stc.SelectionStart = 0 Then bfu.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Redraw on leave, as with the other numeric fields in this chain.
	''' </summary>
	Private Sub Stc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles stc.Leave
		
		Call Draw_Pict1_Gir_Ele()
	End Sub
	Private Sub Sai_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sai.Enter
		sai.SelectAll()
	End Sub
	''' <summary>
	''' sai sits between stc (Up, or Left at position 0) and dew (Down or Return).
	''' </summary>
	Private Sub Sai_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sai.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					stc.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					dew.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If sai.SelectionStart = 0 Then stc.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Sai_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sai.Leave
		
		Call Draw_Pict1_Gir_Ele()
	End Sub
	Private Sub Dew_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dew.Enter
		dew.SelectAll()
	End Sub
	''' <summary>
	''' dew ends the stc chain: Down or Return continues to Combo_bar_z, and Up returns to sai.
	''' </summary>
	Private Sub Dew_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dew.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					sai.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					Combo_bar_z.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If dew.SelectionStart = 0 Then sai.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Dew_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dew.Leave
		
		Call Draw_Pict1_Gir_Ele()
	End Sub
	''' <summary>
	''' Master_Potision is assigned before Set_ListBox_Master is called, so any use of it inside
	''' that call sees "Zcon" rather than the marker of the field entered earlier. Swapping the two
	''' lines would break that.
	''' </summary>
	Private Sub Zcon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zcon.Enter
		Master_Potision = "Zcon"
		Call Set_ListBox_Master()
		
		Zcon.SelectAll()
	End Sub
	''' <summary>
	''' Zcon: Up or Left at position 0 goes to dew, and Down or Return goes to Zwak.
	''' </summary>
	Private Sub Zcon_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Zcon.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					dew.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					Zwak.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If Zcon.SelectionStart = 0 Then dew.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Zcon_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zcon.Leave
		
	End Sub
	''' <summary>
	''' Same master-list setup as Zcon, with the marker "Zwak" set first.
	''' </summary>
	Private Sub Zwak_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zwak.Enter
		Master_Potision = "Zwak"
		Call Set_ListBox_Master()
		
		Zwak.SelectAll()
	End Sub
	''' <summary>
	''' This handler routes only arrows and Return; End and Home have no effect here, unlike the
	''' neighbouring fields. Down or Return goes to Combo_bar_z, the same target dew uses.
	''' </summary>
	Private Sub Zwak_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Zwak.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Up Then
			
			Zcon.Focus()
		End If
		
		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
			
			Combo_bar_z.Focus()
		End If
		
		If KeyCode = System.Windows.Forms.Keys.Left Then
			
			If Zwak.SelectionStart = 0 Then Zcon.Focus()
		End If
	End Sub
	Private Sub Zwak_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zwak.Leave
		
	End Sub
	Private Sub Bar_tei_i_up_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bar_tei_i_up.Enter
		bar_tei_i_up.SelectAll()
	End Sub
	''' <summary>
	''' Start of the bar_ grid, entered from Combo_bar_t. Down or Return visits every field in order
	''' (tei i up, i dn, j up, j dn, then cut i up, i dn, j up, j dn). Up moves between the "up"
	''' fields, so from bar_tei_j_up, Up skips bar_tei_i_dn.
	''' </summary>
	Private Sub Bar_tei_i_up_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bar_tei_i_up.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					Combo_bar_t.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bar_tei_i_dn.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If bar_tei_i_up.SelectionStart = 0 Then Combo_bar_t.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Bar_tei_i_dn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bar_tei_i_dn.Enter
		bar_tei_i_dn.SelectAll()
	End Sub
	''' <summary>
	''' bar_tei_i_dn: Up returns to bar_tei_i_up, and Down or Return goes to bar_tei_j_up.
	''' </summary>
	Private Sub Bar_tei_i_dn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bar_tei_i_dn.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					bar_tei_i_up.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bar_tei_j_up.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If bar_tei_i_dn.SelectionStart = 0 Then bar_tei_i_up.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Bar_tei_j_up_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bar_tei_j_up.Enter
		bar_tei_j_up.SelectAll()
	End Sub
	''' <summary>
	''' Up and Left at position 0 return to bar_tei_i_up, skipping bar_tei_i_dn.
	''' </summary>
	Private Sub Bar_tei_j_up_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bar_tei_j_up.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					bar_tei_i_up.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bar_tei_j_dn.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If bar_tei_j_up.SelectionStart = 0 Then bar_tei_i_up.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Bar_tei_j_dn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bar_tei_j_dn.Enter
		bar_tei_j_dn.SelectAll()
	End Sub
	''' <summary>
	''' Down or Return crosses from the tei group into bar_cut_i_up.
	''' </summary>
	Private Sub Bar_tei_j_dn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bar_tei_j_dn.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					bar_tei_j_up.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bar_cut_i_up.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If bar_tei_j_dn.SelectionStart = 0 Then bar_tei_j_up.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Bar_cut_i_up_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bar_cut_i_up.Enter
		bar_cut_i_up.SelectAll()
	End Sub
	''' <summary>
	''' Up and Left at position 0 go back to bar_tei_j_up, the last "up" field of the tei group.
	''' </summary>
	Private Sub Bar_cut_i_up_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bar_cut_i_up.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					bar_tei_j_up.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bar_cut_i_dn.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If bar_cut_i_up.SelectionStart = 0 Then bar_tei_j_up.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Bar_cut_i_dn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bar_cut_i_dn.Enter
		bar_cut_i_dn.SelectAll()
	End Sub
	''' <summary>
	''' bar_cut_i_dn: Up returns to bar_cut_i_up, and Down or Return goes to bar_cut_j_up.
	''' </summary>
	Private Sub Bar_cut_i_dn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bar_cut_i_dn.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					bar_cut_i_up.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bar_cut_j_up.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If bar_cut_i_dn.SelectionStart = 0 Then bar_cut_i_up.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Bar_cut_j_up_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bar_cut_j_up.Enter
		bar_cut_j_up.SelectAll()
	End Sub
	''' <summary>
	''' Up goes to bar_cut_i_up, skipping bar_cut_i_dn, as in the tei group.
	''' </summary>
	Private Sub Bar_cut_j_up_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bar_cut_j_up.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					bar_cut_i_up.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bar_cut_j_dn.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If bar_cut_j_up.SelectionStart = 0 Then bar_cut_i_up.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Bar_cut_j_dn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bar_cut_j_dn.Enter
		bar_cut_j_dn.SelectAll()
	End Sub
	''' <summary>
	''' Last bar_ field: Down or Return leaves the grid for Combo_stp_z0.
	''' </summary>
	Private Sub Bar_cut_j_dn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bar_cut_j_dn.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					bar_cut_j_up.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					Combo_stp_z0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If bar_cut_j_dn.SelectionStart = 0 Then bar_cut_j_up.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Although its name carries "_dn", the handler is wired to stp_jnt_l.Enter and only selects
	''' the contents.
	''' </summary>
	Private Sub Stp_jnt_l_dn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles stp_jnt_l.Enter
		stp_jnt_l.SelectAll()
	End Sub
	''' <summary>
	''' stp_jnt_l sits between Combo_stp_j (Up, or Left at position 0) and Combo_har_z (Down or
	''' Return).
	''' </summary>
	Private Sub Stp_jnt_l_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stp_jnt_l.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					Combo_stp_j.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					Combo_har_z.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If stp_jnt_l.SelectionStart = 0 Then Combo_stp_j.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Har_t_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_t.Enter
		har_t.SelectAll()
	End Sub
	''' <summary>
	''' har_t sits between Combo_har_z and Combo_har_j.
	''' </summary>
	Private Sub Har_t_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_t.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					Combo_har_z.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					Combo_har_j.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If har_t.SelectionStart = 0 Then Combo_har_z.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Har_jnt_l_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles har_jnt_l.Enter
		har_jnt_l.SelectAll()
	End Sub
	''' <summary>
	''' har_jnt_l sits between Combo_har_j and Combo_hab_z.
	''' </summary>
	Private Sub Har_jnt_l_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_jnt_l.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					Combo_har_j.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					Combo_hab_z.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If har_jnt_l.SelectionStart = 0 Then Combo_har_j.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Combo box routing: only Return moves forward, to ss0. Up and Down are not intercepted, so
	''' they stay with the combo box for stepping through its items. Left at caret position 0 goes
	''' back to Combo_Kis.
	''' </summary>
	Private Sub Combo_Ste_syu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_Ste_syu.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Return Then ss0.Focus()
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If Combo_Ste_syu.SelectionStart = 0 Then Combo_Kis.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Runs on every text change, selection change and leave, rewriting the zone labels ss0 to ss2
	''' for the chosen layout. Layouts with fewer distinct zones also copy the zone-0 values of bz,
	''' zf and zw into the unused slots, and jt0 and sg0 into slot 1, so those slots mirror zone 0.
	''' Text that matches no case, such as a half-typed entry, changes nothing.
	''' </summary>
	Private Sub Combo_Ste_syu_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Ste_syu.TextChanged, Combo_Ste_syu.Leave, Combo_Ste_syu.SelectedIndexChanged
		' The text is compared untrimmed, so a value with surrounding spaces matches no case.
		Select Case Combo_Ste_syu.Text
			' Single zone: only ss0 is labelled and ss1 and ss2 are blanked. Slot 0 of bz, zf and
			' zw is mirrored into slots 1 and 2, while jt and sg are mirrored only into slot 1.
			Case "全断面"
				ss0.Text = "全断面"
				ss1.Text = ""
				ss2.Text = ""
				bz1.Text = bz0.Text
				bz2.Text = bz0.Text
				zf1.Text = zf0.Text
				zf2.Text = zf0.Text
				zw1.Text = zw0.Text
				zw2.Text = zw0.Text
				jt1.Text = jt0.Text
				sg1.Text = sg0.Text
			' Two zones: bz, zf and zw keep slot 1 editable while slot 2 mirrors slot 0, and jt1
			' and sg1 copy jt0 and sg0.
			Case "両端･中央"
				ss0.Text = "両端"
				ss1.Text = "中央"
				ss2.Text = ""
				bz2.Text = bz0.Text
				zf2.Text = zf0.Text
				zw2.Text = zw0.Text
				jt1.Text = jt0.Text
				sg1.Text = sg0.Text
			' The three-zone layouts only relabel; the bz, zf, zw, jt and sg values are left
			' untouched.
			Case "左端･中央･右端"
				ss0.Text = "左端"
				ss1.Text = "中央"
				ss2.Text = "右端"
			Case "ｉ端･中央･ｊ端"
				ss0.Text = "ｉ端"
				ss1.Text = "中央"
				ss2.Text = "ｊ端"
			Case "外端･中央･内端"
				ss0.Text = "外端"
				ss1.Text = "中央"
				ss2.Text = "内端"
			' Handled like "両端･中央": two labels, slot 2 of bz, zf and zw mirrors slot 0, and jt1
			' and sg1 copy jt0 and sg0.
			Case "基端･先端"
				ss0.Text = "基端"
				ss1.Text = "先端"
				ss2.Text = ""
				bz2.Text = bz0.Text
				zf2.Text = zf0.Text
				zw2.Text = zw0.Text
				jt1.Text = jt0.Text
				sg1.Text = sg0.Text
			' Labels are filled only where blank, so labels the user typed over survive later
			' changes. For example, a custom ss0 stays while an empty ss2 becomes "×端".
			Case "○端･中央･×端"
				If Len(Trim(ss0.Text)) <= 0 Then ss0.Text = "○端"
				If Len(Trim(ss1.Text)) <= 0 Then ss1.Text = "中央"
				If Len(Trim(ss2.Text)) <= 0 Then ss2.Text = "×端"
		End Select
	End Sub
	''' <summary>
	''' Put_data(0) runs on every exit from the combo box. Combo_Ste_syu_TextChanged is also
	''' attached to Leave, so both handlers run when focus leaves.
	''' </summary>
	Private Sub Combo_Ste_syu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Ste_syu.Leave
		Call Put_data(0)
	End Sub
	Private Sub Ss0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ss0.Enter
		ss0.SelectAll()
	End Sub
	''' <summary>
	''' ss0: Up and Left at position 0 return to Combo_Ste_syu, and Down or Return goes to ss1.
	''' </summary>
	Private Sub Ss0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ss0.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					Combo_Ste_syu.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					ss1.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If ss0.SelectionStart = 0 Then Combo_Ste_syu.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Ss0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ss0.Leave
		
	End Sub
	Private Sub Ss1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ss1.Enter
		ss1.SelectAll()
	End Sub
	''' <summary>
	''' ss1 sits between ss0 and ss2.
	''' </summary>
	Private Sub Ss1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ss1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					ss0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					ss2.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If ss1.SelectionStart = 0 Then ss0.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Ss1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ss1.Leave
		
	End Sub
	Private Sub Ss2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ss2.Enter
		ss2.SelectAll()
	End Sub
	''' <summary>
	''' ss2: Down or Return leads into bz0, starting the bz column.
	''' </summary>
	Private Sub Ss2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ss2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					ss1.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bz0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If ss2.SelectionStart = 0 Then ss1.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Ss2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ss2.Leave
		
	End Sub
	''' <summary>
	''' The shared marker Master_Potision and slot index Ste_Combo_Pos are both set before
	''' Set_ListBox_Master is called, so that call sees "母材" with slot 0. bz1 and bz2 use the same
	''' marker with slots 1 and 2.
	''' </summary>
	Private Sub Bz0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bz0.Enter
		Master_Potision = "母材"
		Ste_Combo_Pos = 0
		
		Call Set_ListBox_Master()
		
		bz0.SelectAll()
	End Sub
	''' <summary>
	''' Up and Left at position 0 go to ss0, not ss2 (the previous field in Down order), and Down or
	''' Return goes to bz1.
	''' </summary>
	Private Sub Bz0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bz0.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					ss0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bz1.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If bz0.SelectionStart = 0 Then ss0.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Copies bz0 into the mirrored slots for the current layout before redrawing: both bz1 and bz2
	''' under "全断面", only bz2 under "両端･中央" or "基端･先端". The picture is therefore drawn from the
	''' copied values. List_no_Up then receives bfu, bb0, dd0 and bz0, with an empty fifth argument.
	''' </summary>
	Private Sub Bz0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bz0.Leave
		' Unlike the Combo_rc_syu tests in the har/hab prefills, this compares Combo_Ste_syu's
		' text untrimmed.
		Select Case Combo_Ste_syu.Text
			Case "全断面"
				bz1.Text = bz0.Text
				bz2.Text = bz0.Text
			Case "両端･中央", "基端･先端"
				bz2.Text = bz0.Text
		End Select
		Call Draw_Pict1_Gir_Ele()
		
		Call List_no_Up(bfu.Text, bb0.Text, dd0.Text, bz0.Text, "")
	End Sub
	''' <summary>
	''' Slot 1 entry: after the list is set up, an empty bz1 takes bz0's text. Under "全断面", bz1 is
	''' always overwritten with bz0, discarding anything typed there.
	''' </summary>
	Private Sub Bz1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bz1.Enter
		Master_Potision = "母材"
		Ste_Combo_Pos = 1
		Call Set_ListBox_Master()
		
		' Blank counts as empty after Trim, so for example "  " is replaced by bz0's text.
		If Len(Trim(bz1.Text)) <= 0 Then bz1.Text = bz0.Text
		If Combo_Ste_syu.Text = "全断面" Then bz1.Text = bz0.Text
		
		bz1.SelectAll()
	End Sub
	''' <summary>
	''' bz1 sits between bz0 and bz2.
	''' </summary>
	Private Sub Bz1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bz1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			
			Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					
					bz0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					
					bz2.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Left Then
					
					If bz1.SelectionStart = 0 Then bz0.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Only redraws; bz1's value is not copied to any other field on leave.
	''' </summary>
	Private Sub Bz1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bz1.Leave
		
		Call Draw_Pict1_Gir_Ele()
	End Sub
	''' <summary>
	''' Slot 2 entry: an empty bz2 takes bz0's text, and under "全断面" or "両端･中央", bz2 is forced to
	''' bz0. Under "基端･先端" it is only filled when empty, so a value typed there is kept on entry,
	''' though Bz0_Leave still overwrites it.
	''' </summary>
	Private Sub Bz2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bz2.Enter
		Master_Potision = "母材"
		Ste_Combo_Pos = 2
		
		Call Set_ListBox_Master()
		
		If Len(Trim(bz2.Text)) <= 0 Then bz2.Text = bz0.Text
		' Or evaluates both comparisons, and either match forces the copy from bz0.
		If Combo_Ste_syu.Text = "全断面" Or Combo_Ste_syu.Text = "両端･中央" Then bz2.Text = bz0.Text
		
		bz2.SelectAll()
	End Sub
End Class
