' Drives keyboard movement through two chains of entry fields on the form, and fills a shared list
' box from one of two master arrays. Each KeyDown handler maps End to closing the form and Home to
' the bfu control. Up, or Left at the start of the text, goes to the previous field; Down or Enter
' goes to the next, so the field order lives entirely in these handlers. Enter handlers select the
' existing text so that typing replaces it. Set_ListBox_Master and ListBox_mas_Click both branch
' on Master_Potision, which must keep the same value between filling the list and clicking an item
' so the chosen text lands in the matching box.
Option Strict Off
Option Explicit On
Partial Public Class Form_Gmas_Ele
	Inherits System.Windows.Forms.Form
	'จน.ของเงื่อนไขย่อย
	'ชื่อเงื่อนไข
	'จน.ของเงื่อนไขย่อย
	'ชื่อเงื่อนไข
	Private Sub har_p_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_p.KeyDown
		' Key codes are the standard Windows virtual-key values: 35 End, 36 Home, 37 Left, 38 Up,
		' 40 Down, 13 Enter. The first chain runs Combo_har_z, har_p, har_n, Combo_har_j, har_jnl,
		' har_teL, hab_k, hab_p, hab_n and ends at bfu.
		Dim KeyCode As Short = eventArgs.KeyCode
		' Integer division of KeyData by &H10000 shifts the modifier flags into the low bits, so
		' Shift, Ctrl and Alt come out as 1, 2 and 4.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			' Home jumps straight to bfu, the same control the chain reaches after its last field.
			bfu.Focus()
		End If
		If KeyCode = 38 Then Combo_har_z.Focus()
		If KeyCode = 40 Or KeyCode = 13 Then har_n.Focus()
		' Left leaves the box only when the caret sits at position 0, so inside the text Left
		' still moves the caret normally.
		If KeyCode = 37 Then If har_p.SelectionStart = 0 Then Combo_har_z.Focus()
	End Sub
	Private Sub har_p_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles har_p.Leave
	End Sub
	Private Sub har_n_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles har_n.Enter
		' Selecting all on entry makes the first keystroke overwrite the old value instead of
		' appending to it.
		har_n.SelectAll()
	End Sub
	Private Sub har_n_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_n.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		If KeyCode = 38 Then har_p.Focus()
		If KeyCode = 40 Or KeyCode = 13 Then Combo_har_j.Focus()
		If KeyCode = 37 Then If har_n.SelectionStart = 0 Then har_p.Focus()
	End Sub
	Private Sub har_n_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles har_n.Leave
	End Sub
	''' <summary>
	''' Combo boxes redirect only Enter and Left; Up and Down are not redirected here, so the combo
	''' box keeps its own handling of them.
	''' </summary>
	Private Sub Combo_har_j_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_har_j.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		If KeyCode = 13 Then har_jnl.Focus()
		If KeyCode = 37 Then If Combo_har_j.SelectionStart = 0 Then har_n.Focus()
	End Sub
	Private Sub har_jnl_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles har_jnl.Enter
		har_jnl.SelectAll()
	End Sub
	Private Sub har_jnl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_jnl.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		If KeyCode = 38 Then Combo_har_j.Focus()
		If KeyCode = 40 Or KeyCode = 13 Then har_teL.Focus()
		If KeyCode = 37 Then If har_jnl.SelectionStart = 0 Then Combo_har_j.Focus()
	End Sub
	Private Sub har_jnl_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles har_jnl.Leave
	End Sub
	Private Sub har_teL_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles har_teL.Enter
		har_teL.SelectAll()
	End Sub
	Private Sub har_teL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles har_teL.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		If KeyCode = 38 Then har_jnl.Focus()
		If KeyCode = 40 Or KeyCode = 13 Then hab_k.Focus()
		If KeyCode = 37 Then If har_teL.SelectionStart = 0 Then har_jnl.Focus()
	End Sub
	Private Sub har_teL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles har_teL.Leave
	End Sub
	Private Sub hab_k_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hab_k.Enter
		' If the trimmed text has fewer than two characters (empty or a single letter), it is
		' replaced by "D"; longer text is kept. For example, "" or "X" becomes "D", while "D12"
		' stays.
		If Len(Trim(hab_k.Text)) > 1 Then
		Else
			hab_k.Text = "D"
		End If
		
		' The selection starts after the first character so the leading letter is kept. With
		' "D12", "12" is highlighted and ready to be overtyped; with plain "D", nothing is
		' selected and the caret sits after it.
		hab_k.SelectionStart = 1
		hab_k.SelectionLength = Len(hab_k.Text)
		hab_k.Focus()
	End Sub
	Private Sub hab_k_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hab_k.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		' Up and Left go to Combo_hab_z, but Down and Enter skip it and go straight to hab_p.
		' Combo_hab_z itself returns to hab_k on Left and forwards to hab_p on Enter.
		If KeyCode = 38 Then Combo_hab_z.Focus()
		If KeyCode = 40 Or KeyCode = 13 Then hab_p.Focus()
		If KeyCode = 37 Then If hab_k.SelectionStart = 0 Then Combo_hab_z.Focus()

    End Sub
	Private Sub hab_k_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hab_k.Leave
	End Sub
    Private Sub Combo_hab_z_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_hab_z.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		If KeyCode = 13 Then hab_p.Focus()
		If KeyCode = 37 Then If Combo_hab_z.SelectionStart = 0 Then hab_k.Focus()

    End Sub
	Private Sub hab_p_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hab_p.Enter
		hab_p.SelectAll()
	End Sub
	Private Sub hab_p_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hab_p.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		If KeyCode = 38 Then Combo_hab_z.Focus()
		If KeyCode = 40 Or KeyCode = 13 Then hab_n.Focus()
		If KeyCode = 37 Then If hab_p.SelectionStart = 0 Then Combo_hab_z.Focus()
	End Sub
	Private Sub hab_p_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hab_p.Leave
	End Sub
	Private Sub hab_n_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hab_n.Enter
		hab_n.SelectAll()
	End Sub
	Private Sub hab_n_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hab_n.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		If KeyCode = 38 Then hab_p.Focus()
		' Down or Enter on the last field of this chain moves to bfu, the same target Home reaches
		' from any field.
		If KeyCode = 40 Or KeyCode = 13 Then bfu.Focus()
		If KeyCode = 37 Then If hab_n.SelectionStart = 0 Then hab_p.Focus()
	End Sub
	Private Sub hab_n_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hab_n.Leave
	End Sub
	Private Sub stc_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stc.Enter
		stc.SelectAll()
	End Sub
	''' <summary>
	''' A second chain runs Combo_Kis, stc, sai, dew and then Www, separate from the har/hab chain.
	''' </summary>
	Private Sub stc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles stc.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		If KeyCode = 38 Then Combo_Kis.Focus()
		If KeyCode = 40 Or KeyCode = 13 Then sai.Focus()
		If KeyCode = 37 Then If stc.SelectionStart = 0 Then Combo_Kis.Focus()

    End Sub
	Private Sub stc_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stc.Leave
	End Sub
	Private Sub sai_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sai.Enter
		sai.SelectAll()
	End Sub
	Private Sub sai_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sai.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		If KeyCode = 38 Then stc.Focus()
		If KeyCode = 40 Or KeyCode = 13 Then dew.Focus()
		If KeyCode = 37 Then If sai.SelectionStart = 0 Then stc.Focus()
	End Sub
	Private Sub sai_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sai.Leave
	End Sub
	Private Sub dew_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dew.Enter
		dew.SelectAll()
	End Sub
	Private Sub dew_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles dew.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = 35 Then
			Me.Close()
		ElseIf KeyCode = 36 Then 
			bfu.Focus()
		End If
		If KeyCode = 38 Then sai.Focus()
		If KeyCode = 40 Or KeyCode = 13 Then Www.Focus()
		If KeyCode = 37 Then If dew.SelectionStart = 0 Then sai.Focus()
	End Sub
	Private Sub dew_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dew.Leave
	End Sub
	''' <summary>
	''' Rebuilds ListBox_mas from scratch; if Master_Potision matches neither "Zcon" nor "Zwak", the
	''' list is left empty.
	''' </summary>
	Private Sub Set_ListBox_Master()
		Dim i As Short

		ListBox_mas.Items.Clear()
		Select Case Master_Potision
			Case "Zcon"
				' The upper bound of 15 gives the buffer 16 slots (0 to 15), and the same bound is
				' passed to Line_Analysis_IO.
				Dim ZZZ As Short = 15
				Dim mas_C_b(ZZZ) As Object
				' The loop bound is inclusive, so mas_con_n is the last index read, not a count.
				' Blank or whitespace-only entries are skipped and add no row.
				For i = 0 To mas_con_n
					If Len(Trim(mas_con_nam(i))) > 0 Then
						Line_Analysis_IO(mas_con_nam(i), mas_C_b, ZZZ)
						' Only fields 2 to 6 of each parsed line are shown, joined with
						' underscores; fields holding A, B, C, D, E give the row "A_B_C_D_E".
						ListBox_mas.Items.Add(mas_C_b(2) & "_" & mas_C_b(3) & "_" & mas_C_b(4) & "_" & mas_C_b(5) & "_" & mas_C_b(6))
					End If
				Next 
			Case "Zwak"
				Dim ZZZ As Short = 15
				Dim mas_W_b(ZZZ) As Object
				' Same as the Zcon branch, but reads mas_wak_nam up to index mas_wak_n inclusive.
				For i = 0 To mas_wak_n
					If Len(Trim(mas_wak_nam(i))) > 0 Then
						Line_Analysis_IO(mas_wak_nam(i), mas_W_b, ZZZ)
						ListBox_mas.Items.Add(mas_W_b(2) & "_" & mas_W_b(3) & "_" & mas_W_b(4) & "_" & mas_W_b(5) & "_" & mas_W_b(6))
					End If
				Next 
		End Select
	End Sub
	Private Sub ListBox_mas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_mas.Click
		Dim it As String
		' SelectedIndex is -1 when no row is chosen, so a click with nothing selected does
		' nothing.
		If ListBox_mas.SelectedIndex >= 0 Then
			Select Case Master_Potision
				Case "Zcon"
					' With Option Strict Off, the list item, an Object, is converted to String
					' implicitly.
					it = ListBox_mas.Items.Item(ListBox_mas.SelectedIndex)
					Zcon.Text = Trim(it)
					' After a Zcon value is picked, focus moves on to Zwak; the Zwak branch leaves
					' focus where it is.
					Zwak.Focus()
				Case "Zwak"
					it = ListBox_mas.Items.Item(ListBox_mas.SelectedIndex)
					Zwak.Text = Trim(it)
			End Select
		End If
	End Sub
End Class
