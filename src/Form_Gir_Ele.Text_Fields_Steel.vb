' Handles keyboard entry and pick-list loading for a column of text fields on Form_Gir_Ele, from
' bz2 through the zf, zw, jt and sg section fields to the stud and hj fields. Each field has an
' Enter handler that selects its text and, for the section and stud fields, sets the shared
' Master_Potision (plus Ste_Combo_Pos for the section fields) before calling Set_ListBox_Master or
' Add_Text_Combo_mas. Each field also has a KeyDown handler that moves focus along a fixed route,
' and some have a Leave handler that either copies section 0 into later sections or calls
' Draw_Pict1_Gir_Ele. The copying depends on the Combo_Ste_syu text: leaving section 0 pushes its
' value forward, and entering a blank later section pulls section 0 back in. Add_Text_Combo_mas
' fills ListBox_mas from a data file under Data_Dir chosen by Master_Potision, while
' Combo_master_SelectedIndexChanged refills it from the master file whose name matches the combo
' text.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Form_Gir_Ele
	Inherits System.Windows.Forms.Form

	'鋼種コンボのポジション
	''' <summary>
	''' Every field on this form shares this keyboard scheme. End closes the form and Home jumps to
	''' bfu. Up goes to the field above, and Down or Return goes to the next field. Left leaves the
	''' field only when the caret is already at position 0, so otherwise Left still moves inside the
	''' text. Only KeyCode is tested, so the same moves happen with Shift, Ctrl or Alt held.
	''' </summary>
	Private Sub Bz2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bz2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Dividing KeyData by &H10000 shifts the modifier flags down: Keys.Shift (&H10000) gives
		' 1, Control gives 2 and Alt gives 4, so Ctrl+Shift gives 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		' End and Home are tested first, and the Else chain keeps them from also triggering the
		' Up, Down or Left moves; the three later checks are independent Ifs, but only one can
		' match a given KeyCode.
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					bz1.Focus()
				End If
				
				' Return is treated like Down, so pressing Enter walks the user forward through
				' the fields just as the arrow key does.
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					zf0.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					' SelectionStart is read in KeyDown, before the TextBox moves the caret. A
					' Left press at position 1 therefore only moves the caret to 0, and a second
					' press leaves the field. Because the Enter handlers call SelectAll,
					' SelectionStart is already 0 right after entering, so Left leaves straight
					' away.
					If bz2.SelectionStart = 0 Then
						bz1.Focus()
					End If
				End If
			End If
		End If
	End Sub
	
	Private Sub Bz2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bz2.Leave
		' Leaving bz2 calls Draw_Pict1_Gir_Ele, so that call runs with the value just typed.
		Call Draw_Pict1_Gir_Ele()
	End Sub
	
	Private Sub Zf0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles zf0.Enter
		' Master_Potision and Ste_Combo_Pos are both assigned before Set_ListBox_Master is called,
		' so that call sees the category of this field and its section index 0.
		Master_Potision = "鋼種ﾌﾗﾝｼﾞ"
		Ste_Combo_Pos = 0
		Call Set_ListBox_Master()
		' SelectAll makes the first keystroke replace the whole value instead of inserting into
		' it.
		zf0.SelectAll()
	End Sub
	Private Sub Zf0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zf0.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				' Up and Left lead to bz0, while Down from bz2 arrives here, so moving up is not
				' the exact reverse of moving down.
				If KeyCode = System.Windows.Forms.Keys.Up Then
					bz0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					zf1.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If zf0.SelectionStart = 0 Then
						bz0.Focus()
					End If
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Leaving the first flange field copies its value according to the Combo_Ste_syu mode. "全断面"
	''' copies it to sections 1 and 2, "両端･中央" and "基端･先端" copy it only to section 2, and any
	''' other mode copies nothing. The copy overwrites whatever the target fields held.
	''' </summary>
	Private Sub Zf0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles zf0.Leave
		''''''鋼種と板厚を同時に押さえるために
		If Combo_Ste_syu.Text = "全断面" Then
			zf1.Text = zf0.Text
			zf2.Text = zf0.Text
		ElseIf Combo_Ste_syu.Text = "両端･中央" Or Combo_Ste_syu.Text = "基端･先端" Then 
			zf2.Text = zf0.Text
		End If
	End Sub
	
	Private Sub Zf1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles zf1.Enter
		' Same category as zf0 with section index 1, so the flange fields differ only in
		' Ste_Combo_Pos (0, 1, 2).
		Master_Potision = "鋼種ﾌﾗﾝｼﾞ"
		Ste_Combo_Pos = 1
		Call Set_ListBox_Master()
		' Len of a trimmed string is never negative, so this test is true only when zf1 is empty
		' or only spaces. For example, if zf0 holds "X" and zf1 holds "  ", zf1 becomes "X". In
		' the three named Combo_Ste_syu modes, Zf0_Leave has usually filled zf1 already, so this
		' mainly covers the other modes and fields the user has cleared.
		If Len(VB.Trim(zf1.Text)) <= 0 Then
			zf1.Text = zf0.Text
		End If
		' The copy happens before SelectAll, so a value copied from zf0 is selected and is
		' replaced by the first keystroke.
		zf1.SelectAll()
	End Sub
	Private Sub Zf1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zf1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					zf0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					zf2.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If zf1.SelectionStart = 0 Then
						zf0.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Zf1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles zf1.Leave
		
	End Sub
	
	Private Sub Zf2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles zf2.Enter
		Master_Potision = "鋼種ﾌﾗﾝｼﾞ"
		Ste_Combo_Pos = 2
		Call Set_ListBox_Master()
		' As in Zf1_Enter, a blank or all-space zf2 is filled from zf0, not from zf1.
		If Len(VB.Trim(zf2.Text)) <= 0 Then
			zf2.Text = zf0.Text
		End If
		zf2.SelectAll()
	End Sub
	Private Sub Zf2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zf2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					zf1.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from the last flange section continues to the first web
					' field, zw0.
					zw0.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If zf2.SelectionStart = 0 Then
						zf1.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Zf2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles zf2.Leave
		
	End Sub
	
	Private Sub Zw0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles zw0.Enter
		' The web fields repeat the flange pattern with the category "鋼種ｳｴｯﾌﾞ" and section indexes
		' 0 to 2.
		Master_Potision = "鋼種ｳｴｯﾌﾞ"
		Ste_Combo_Pos = 0
		Call Set_ListBox_Master()
		zw0.SelectAll()
	End Sub
	Private Sub Zw0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zw0.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					' Up and Left from zw0 return to zf0, the first flange field, not to zf2.
					zf0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					zw1.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If zw0.SelectionStart = 0 Then
						zf0.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Zw0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles zw0.Leave
		' The same mode rules as Zf0_Leave apply here to the web fields: "全断面" fills zw1 and zw2,
		' the two end modes fill only zw2, and any other text copies nothing.
		If Combo_Ste_syu.Text = "全断面" Then
			zw1.Text = zw0.Text
			zw2.Text = zw0.Text
		ElseIf Combo_Ste_syu.Text = "両端･中央" Or Combo_Ste_syu.Text = "基端･先端" Then 
			zw2.Text = zw0.Text
		End If
	End Sub
	
	Private Sub Zw1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles zw1.Enter
		Master_Potision = "鋼種ｳｴｯﾌﾞ"
		Ste_Combo_Pos = 1
		Call Set_ListBox_Master()
		' A blank or all-space zw1 is filled from zw0 when it is entered.
		If Len(VB.Trim(zw1.Text)) <= 0 Then
			zw1.Text = zw0.Text
		End If
		zw1.SelectAll()
	End Sub
	Private Sub Zw1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zw1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					zw0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					zw2.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If zw1.SelectionStart = 0 Then
						zw0.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Zw1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles zw1.Leave
		
	End Sub
	
	Private Sub Zw2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles zw2.Enter
		Master_Potision = "鋼種ｳｴｯﾌﾞ"
		Ste_Combo_Pos = 2
		Call Set_ListBox_Master()
		' A blank or all-space zw2 is filled from zw0, matching the flange behaviour.
		If Len(VB.Trim(zw2.Text)) <= 0 Then
			zw2.Text = zw0.Text
		End If
		zw2.SelectAll()
	End Sub
	Private Sub Zw2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles zw2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					zw1.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from the last web section moves on to the joint field jt0.
					jt0.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If zw2.SelectionStart = 0 Then
						zw1.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Zw2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles zw2.Leave
		
	End Sub
	
	Private Sub Jt0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jt0.Enter
		' Joint fields call Add_Text_Combo_mas, which chooses its data file by Master_Potision, so
		' this assignment must come before that call. Ste_Combo_Pos is still set, but
		' Add_Text_Combo_mas does not read it.
		Master_Potision = "継手"
		Ste_Combo_Pos = 0
		Call Add_Text_Combo_mas()
		jt0.SelectAll()
	End Sub
	Private Sub Jt0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jt0.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					' Up and Left from jt0 go to zw0, the first web field, in the same way zw0
					' goes back to zf0.
					zw0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					jt1.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If jt0.SelectionStart = 0 Then
						zw0.Focus()
					End If
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Joints have only two sections, so the named modes copy section 0 into section 1.
	''' </summary>
	Private Sub Jt0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jt0.Leave
		If Combo_Ste_syu.Text = "全断面" Or Combo_Ste_syu.Text = "両端･中央" Or Combo_Ste_syu.Text = "基端･先端" Then
			jt1.Text = jt0.Text
		End If
	End Sub
	
	Private Sub Jt1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles jt1.Enter
		Master_Potision = "継手"
		Ste_Combo_Pos = 1
		Call Add_Text_Combo_mas()
		' A blank or all-space jt1 is filled from jt0 when it is entered.
		If Len(VB.Trim(jt1.Text)) <= 0 Then
			jt1.Text = jt0.Text
		End If
		jt1.SelectAll()
	End Sub
	Private Sub Jt1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles jt1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					jt0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from jt1 goes on to sg0.
					sg0.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If jt1.SelectionStart = 0 Then
						jt0.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Jt1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles jt1.Leave
		
	End Sub
	
	Private Sub Sg0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sg0.Enter
		' "仕口" makes Add_Text_Combo_mas load Ste_Pin_Lst.dat instead of the joint list.
		Master_Potision = "仕口"
		Ste_Combo_Pos = 0
		Call Add_Text_Combo_mas()
		sg0.SelectAll()
	End Sub
	Private Sub Sg0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sg0.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					' Up and Left from sg0 return to jt0.
					jt0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					sg1.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If sg0.SelectionStart = 0 Then
						jt0.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Sg0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sg0.Leave
		' Like Jt0_Leave, this applies to only two sections: any of the three named modes copies
		' sg0 into sg1, overwriting what sg1 held.
		If Combo_Ste_syu.Text = "全断面" Or Combo_Ste_syu.Text = "両端･中央" Or Combo_Ste_syu.Text = "基端･先端" Then
			sg1.Text = sg0.Text
		End If
	End Sub
	
	Private Sub Sg1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sg1.Enter
		Master_Potision = "仕口"
		Ste_Combo_Pos = 1
		Call Add_Text_Combo_mas()
		' A blank or all-space sg1 is filled from sg0 when it is entered.
		If Len(VB.Trim(sg1.Text)) <= 0 Then
			sg1.Text = sg0.Text
		End If
		sg1.SelectAll()
	End Sub
	Private Sub Sg1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sg1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					sg0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from sg1 goes to cov.
					cov.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If sg1.SelectionStart = 0 Then
						sg0.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Sg1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sg1.Leave
		
	End Sub
	
	Private Sub Cov_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cov.Enter
		' cov has no pick list; entering it only selects its text and leaves Master_Potision and
		' ListBox_mas as the previous field set them.
		cov.SelectAll()
	End Sub
	Private Sub Cov_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cov.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					' Up and Left from cov go back to sg0, the first 仕口 field.
					sg0.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					sin.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If cov.SelectionStart = 0 Then
						sg0.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Cov_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cov.Leave
		' Leaving cov calls Draw_Pict1_Gir_Ele with the new value.
		Call Draw_Pict1_Gir_Ele()
	End Sub
	
	Private Sub Sin_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sin.Enter
		sin.SelectAll()
	End Sub
	Private Sub Sin_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sin.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					cov.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from sin goes to std_kom.
					std_kom.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If sin.SelectionStart = 0 Then
						cov.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Sin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sin.Leave
		' Leaving sin also calls Draw_Pict1_Gir_Ele.
		Call Draw_Pict1_Gir_Ele()
	End Sub
	
	Private Sub Std_kom_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles std_kom.Enter
		' Only Master_Potision is set here. Ste_Combo_Pos keeps whatever value the last section
		' field assigned, which Add_Text_Combo_mas does not read in the "ｽﾀｯﾄﾞ" branch.
		Master_Potision = "ｽﾀｯﾄﾞ"
		Call Add_Text_Combo_mas()
		std_kom.SelectAll()
	End Sub
	Private Sub Std_kom_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles std_kom.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					sin.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from std_kom goes to std_h.
					std_h.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If std_kom.SelectionStart = 0 Then
						sin.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Std_kom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles std_kom.Leave
		
	End Sub
	
	Private Sub Std_h_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles std_h.Enter
		' InStr returns 0 when "H=" appears nowhere in the text, and then the whole text is
		' replaced. For example, "120" becomes "H=" and the 120 is discarded, while "H=120" is
		' kept as it is.
		If InStr(1, std_h.Text, "H=") = 0 Then
			std_h.Text = "H="
		End If
		
		' When the text is exactly the "H=" prefix, the caret is placed after its two characters
		' with nothing selected, so typing appends the number. Any longer value is fully selected
		' so it can be overtyped.
		If std_h.Text = "H=" Then
			std_h.Select(Len(std_h.Text), 0)
		Else
			std_h.SelectAll()
		End If
	End Sub
	Private Sub Std_h_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles std_h.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					std_kom.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from std_h goes to std_ret.
					std_ret.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If std_h.SelectionStart = 0 Then
						std_kom.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Std_h_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles std_h.Leave
		
	End Sub
	
	Private Sub Std_ret_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles std_ret.Enter
		std_ret.SelectAll()
	End Sub
	Private Sub Std_ret_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles std_ret.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					std_h.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from std_ret goes to std_pic.
					std_pic.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If std_ret.SelectionStart = 0 Then
						std_h.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Std_pic_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles std_pic.Leave
		
	End Sub
	
	Private Sub Std_pic_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles std_pic.Enter
		std_pic.SelectAll()
	End Sub
	Private Sub Std_pic_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles std_pic.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					std_ret.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from std_pic wraps to bfu, the same field Home jumps to.
					bfu.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If std_pic.SelectionStart = 0 Then
						std_ret.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Std_ret_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles std_ret.Leave
		
	End Sub
	
	Private Sub Hjk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hjk.Enter
		
		' Any value whose trimmed length is 0 or 1 is replaced by "D". For example, "" and "5"
		' both become "D", while "D13" is kept.
		If Len(VB.Trim(hjk.Text)) <= 1 Then
			hjk.Text = "D"
		End If
		
		' The selection starts after the first character and spans the text length, which the
		' TextBox clamps at the end. For "D13" this selects "13"; for "D" it leaves the caret
		' after the D, so typing keeps the prefix.
		hjk.SelectionStart = 1
		hjk.SelectionLength = Len(hjk.Text)
		hjk.Focus()
	End Sub
	Private Sub Hjk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hjk.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					' Up and Left from hjk go to har_t.
					har_t.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					hjn.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					' Because Hjk_Enter sets SelectionStart to 1, the first Left press after
					' entering hjk does not leave the field.
					If hjk.SelectionStart = 0 Then
						har_t.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Hjk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hjk.Leave
		
		' A value of trimmed length 0 or 1 is cleared, so a field holding only the "D" that
		' Hjk_Enter inserted is stored as empty. Any other single-character entry is cleared too.
		' This runs before Draw_Pict1_Gir_Ele, so the call sees the cleared text.
		If Len(VB.Trim(hjk.Text)) <= 1 Then
			hjk.Text = ""
		End If
		
		Call Draw_Pict1_Gir_Ele()
	End Sub
	
	Private Sub Hjn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hjn.Enter
		hjn.SelectAll()
	End Sub
	Private Sub Hjn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hjn.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					hjk.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from hjn goes to hjl, continuing the chain hjl, hj_jnt_l,
					' hj_teL, hj_teR.
					hjl.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If hjn.SelectionStart = 0 Then
						hjk.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Hjn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hjn.Leave
		' Leaving hjn calls Draw_Pict1_Gir_Ele.
		Call Draw_Pict1_Gir_Ele()
	End Sub
	
	Private Sub Hjl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hjl.Enter
		hjl.SelectAll()
	End Sub
	Private Sub Hjl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hjl.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					hjn.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					hj_jnt_l.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If hjl.SelectionStart = 0 Then
						hjn.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Hjl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hjl.Leave
		
	End Sub
	
	Private Sub Hj_jnt_l_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_jnt_l.Enter
		hj_jnt_l.SelectAll()
	End Sub
	Private Sub Hj_jnt_l_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hj_jnt_l.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					hjl.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					hj_teL.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If hj_jnt_l.SelectionStart = 0 Then
						hjl.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Hj_jnt_l_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_jnt_l.Leave
		
	End Sub
	
	Private Sub Hj_teL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_teL.Enter
		hj_teL.SelectAll()
	End Sub
	Private Sub Hj_teL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hj_teL.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					hj_jnt_l.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					hj_teR.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If hj_teL.SelectionStart = 0 Then
						hj_jnt_l.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Hj_teL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_teL.Leave
		
	End Sub
	
	Private Sub Hj_teR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_teR.Enter
		hj_teR.SelectAll()
	End Sub
	Private Sub Hj_teR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hj_teR.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else
			
			If KeyCode = System.Windows.Forms.Keys.Home Then
				bfu.Focus()
			Else
				
				If KeyCode = System.Windows.Forms.Keys.Up Then
					hj_teL.Focus()
				End If
				
				If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Return Then
					' Down or Return from hj_teR, the last field in the chain, goes to stc.
					stc.Focus()
				End If
				
				'左
				If KeyCode = System.Windows.Forms.Keys.Left Then
					If hj_teR.SelectionStart = 0 Then
						hj_teL.Focus()
					End If
				End If
			End If
		End If
	End Sub
	Private Sub Hj_teR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hj_teR.Leave
		
	End Sub
	
	
	''' <summary>
	''' Rebuilds ListBox_mas from a list file chosen by Master_Potision. Each line is split by
	''' Line_Analysis_IO into Str2, and chosen elements are joined with "___" to make one list
	''' entry.
	''' </summary>
	Private Sub Add_Text_Combo_mas()
		Dim max As Short
		Dim fn_m As String
		Dim Buff As String
		Dim Str2() As Object
		
		
		' Combo_master items are cleared for every Master_Potision value, including values that
		' match no Case below.
		Combo_master.Items.Clear()
		
		' Any Master_Potision other than the three Case values leaves ListBox_mas untouched, so it
		' keeps the entries from the previous load.
		Select Case Master_Potision
			Case "継手"
				
				Combo_master.Text = ""
				Call ListBox_mas.Items.Clear()
				' Each branch clears the combo text and the list first, so a missing or empty file
				' leaves an empty list rather than stale entries.
				fn_m = Data_Dir & "\" & "Ste_Jnt_Lst.dat"
				' Dir returns an empty string when the file is absent, and FileLen 0 skips an
				' empty file; either way nothing is opened.
				If Len(Dir(fn_m)) > 0 Then
					If FileLen(fn_m) > 0 Then
						
						' File number 201 is fixed and closed after the loop, so it must not
						' already be open when this runs, or FileOpen raises an error.
						FileOpen(201, fn_m, OpenMode.Input)
						' ReDim Str2(30) creates 31 elements, indexes 0 to 30, which is the size
						' passed to Line_Analysis_IO as max.
						max = 30
						ReDim Str2(max)
						
						Buff = ""
						
						Do While Not EOF(201)
							Buff = LineInput(201)
							' Re-dimensioning without Preserve gives each line a fresh array, so
							' an element missing from a short line is Nothing instead of a value
							' left over from the line before.
							ReDim Str2(max)
							Call Line_Analysis_IO(Buff, Str2, max)
							
							' Len of an empty or Nothing element is 0, so lines with no element 1
							' are skipped. For example, elements 1 = "A" and 2 = "B" produce the
							' entry "A___B".
							If Len(Str2(1)) > 0 Then
								ListBox_mas.Items.Add(Str2(1) & "___" & Str2(2))
							End If
						Loop 
						FileClose(201)
					End If
				End If
				
			Case "仕口"
				
				Combo_master.Text = ""
				Call ListBox_mas.Items.Clear()
				fn_m = Data_Dir & "\" & "Ste_Pin_Lst.dat"
				If Len(Dir(fn_m)) > 0 Then
					If FileLen(fn_m) > 0 Then
						
						FileOpen(201, fn_m, OpenMode.Input)
						max = 30
						ReDim Str2(max)
						
						Buff = ""
						
						Do While Not EOF(201)
							Buff = LineInput(201)
							ReDim Str2(max)
							' The 仕口 branch parses and filters exactly like the joint branch; only
							' the file name differs.
							Call Line_Analysis_IO(Buff, Str2, max)
							
							If Len(Str2(1)) > 0 Then
								ListBox_mas.Items.Add(Str2(1) & "___" & Str2(2))
							End If
						Loop 
						FileClose(201)
					End If
				End If
				
			Case "ｽﾀｯﾄﾞ"
				
				Combo_master.Text = ""
				Call ListBox_mas.Items.Clear()
				' The stud branch reads the shared bolt master file and keeps only the stud rows
				' from it.
				fn_m = Data_Dir & "\" & "mas_koz_Bolt.dat"
				If Len(Dir(fn_m)) > 0 Then
					If FileLen(fn_m) > 0 Then
						
						FileOpen(201, fn_m, OpenMode.Input)
						max = 30
						ReDim Str2(max)
						
						Buff = ""
						
						Do While Not EOF(201)
							Buff = LineInput(201)
							ReDim Str2(max)
							
							Call Line_Analysis_IO(Buff, Str2, max)
							
							' InStr returns the 1-based position of "ｽﾀｯﾄﾞ" in element 2, or 0
							' when it is absent. With Option Strict Off, any nonzero position
							' counts as True, so only matching rows are added, shown as element 2
							' and element 4 joined by "___".
							If InStr(1, Str2(2), "ｽﾀｯﾄﾞ") Then
								ListBox_mas.Items.Add(Str2(2) & "___" & Str2(4))
							End If
						Loop 
						FileClose(201)
					End If
				End If
		End Select
		
	End Sub
	
	''' <summary>
	''' Reloads ListBox_mas from the master file whose registered name equals the trimmed
	''' Combo_master text.
	''' </summary>
	Private Sub Combo_master_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_master.SelectedIndexChanged
		Dim filename1 As String
		Dim Chk As Boolean
		Dim n As Short
		
		filename1 = ""
		
		' The list is cleared before the search, so an unmatched name exits with an empty list.
		Call ListBox_mas.Items.Clear()
		Chk = False
		' The search runs from 0 to mas_koz_n inclusive, so mas_koz_name and mas_koz_file need an
		' entry at index mas_koz_n. Exit For makes the first matching name win. Only the combo
		' text is trimmed, so a stored name with surrounding spaces never matches.
		For n = 0 To mas_koz_n
			
			If Trim(Combo_master.Text) = mas_koz_name(n) Then
				filename1 = Data_Dir & "\" & mas_koz_file(n)
				Chk = True
				Exit For
			End If
		Next 
		
		If False = Chk Then
			Exit Sub
		End If
		
		
		
		' As in Add_Text_Combo_mas, a missing or zero-length file leaves the list empty without
		' opening anything.
		If Len(Dir(filename1)) > 0 Then
			If FileLen(filename1) > 0 Then
				
				Dim max As Short
				Dim Buff As String
				Dim LL As Integer
				Dim Str2() As Object
				
				' This handler uses file number 1, separate from the 201 used by
				' Add_Text_Combo_mas.
				FileOpen(1, filename1, OpenMode.Input)
				' ReDim Str2(15) gives 16 elements, indexes 0 to 15, and is repeated for each line
				' so no element carries over between lines.
				max = 15
				ReDim Str2(max)
				
				Buff = ""
				LL = 0
				
				Do While Not EOF(1)
					
					Buff = LineInput(1)
					ReDim Str2(max)
					Call Line_Analysis_IO(Buff, Str2, max)
					
					' A line counts as a row only when element 0 is not blank after trimming; the
					' list then shows that row's element 4.
					If Len(Trim(Str2(0))) > 0 Then
						ListBox_mas.Items.Add(Str2(4))
						' LL ends equal to the number of entries added to ListBox_mas.
						LL = LL + 1
					End If
				Loop 
				FileClose(1)
				
			End If
		End If
	End Sub
End Class
