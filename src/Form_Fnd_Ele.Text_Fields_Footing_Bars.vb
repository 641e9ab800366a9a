' Drives keyboard entry for the footing, bar and column text boxes of Form_Fnd_Ele by moving focus
' along a fixed chain of fields and filling defaults as fields are entered or left. Every KeyDown
' handler uses the same key map: End closes the form, Home jumps to bfu, Up or a Left press with
' the caret at position 0 goes to the previous field, and Down or Enter goes to the next. Enter
' handlers select the old text, or first seed a blank box from a sibling field or with a letter
' prefix that the selection then skips. Leaving the size and level fields passes bfu, Combo_Ftyp,
' flx, fly, fdk and gll to List_no_Up and then calls Draw_Pict1_Fnd_Ele, so the drawing follows
' each edit. The fdf default is built from gll and rc_sGl_lvl, and cex accepts L or R as shorthand
' that is turned into an offset from flx and cdx.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Partial Public Class Form_Fnd_Ele
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' For keu, Up and Left at the start go back to ked, while Down and Enter move on to flx. Each
	''' key is tested in its own If block, and only one of them can match a given KeyCode.
	''' </summary>
	Private Sub keu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles keu.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The modifier flags Keys.Shift, Keys.Control and Keys.Alt sit at &H10000, &H20000 and
		' &H40000, so integer division of KeyData by &H10000 turns them into 1, 2 and 4. For
		' example, Shift+Tab gives 1 and Ctrl+Shift+A gives 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' End closes the whole form instead of moving the caret to the end of the text, and it
		' does so from every field in this chain.
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		' Home moves focus to bfu instead of moving the caret to the start; every KeyDown handler
		' here uses bfu as its Home target.
		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			ked.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			flx.Focus()
		End If

		' Left leaves the box only when the caret is already at position 0. Anywhere else in the
		' text it moves the caret as usual, so the user can still edit inside a value.
		If KeyCode = System.Windows.Forms.Keys.Left Then
			If keu.SelectionStart = 0 Then
				ked.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' Leaving keu only redraws the picture. keu is not among the values handed to List_no_Up.
	''' </summary>
	Private Sub keu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles keu.Leave
		Draw_Pict1_Fnd_Ele()
	End Sub

	''' <summary>
	''' Selecting everything on entry means the first typed character replaces the whole old value.
	''' </summary>
	Private Sub flx_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles flx.Enter
		flx.SelectAll()
	End Sub

	''' <summary>
	''' flx follows kpx in the chain: Up and Left at the start go to kpx, and Down and Enter go to
	''' fly.
	''' </summary>
	Private Sub flx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles flx.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			kpx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			fly.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If flx.SelectionStart = 0 Then
				kpx.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' The flx, fly, fdk and gll Leave handlers call List_no_Up with the same argument list, and
	''' the seventh argument is always an empty string. The call comes before the redraw, so
	''' whatever List_no_Up changes is already in place when Draw_Pict1_Fnd_Ele runs.
	''' </summary>
	Private Sub flx_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles flx.Leave
		Call List_no_Up(bfu.Text, Combo_Ftyp.Text, flx.Text, fly.Text, fdk.Text, gll.Text, "")
		Draw_Pict1_Fnd_Ele()
	End Sub

	Private Sub fly_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fly.Enter
		fly.SelectAll()
	End Sub

	''' <summary>
	''' For fly, Up and Left at the start go to flx, and Down and Enter go to fdk.
	''' </summary>
	Private Sub fly_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fly.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			flx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			fdk.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If fly.SelectionStart = 0 Then
				flx.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' Same sequence as flx_Leave, so an edited fly reaches List_no_Up before the picture is
	''' redrawn.
	''' </summary>
	Private Sub fly_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fly.Leave

		Call List_no_Up(bfu.Text, Combo_Ftyp.Text, flx.Text, fly.Text, fdk.Text, gll.Text, "")
		Draw_Pict1_Fnd_Ele()

	End Sub

	Private Sub fdk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fdk.Enter
		fdk.SelectAll()
	End Sub

	''' <summary>
	''' For fdk, Up and Left at the start go to fly, and Down and Enter go to fds.
	''' </summary>
	Private Sub fdk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fdk.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			fly.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			fds.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If fdk.SelectionStart = 0 Then
				fly.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' Same List_no_Up then redraw sequence as for flx and fly.
	''' </summary>
	Private Sub fdk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fdk.Leave

		Call List_no_Up(bfu.Text, Combo_Ftyp.Text, flx.Text, fly.Text, fdk.Text, gll.Text, "")
		Draw_Pict1_Fnd_Ele()

	End Sub

	''' <summary>
	''' A blank fds (empty or spaces only, so the trimmed length is 0) takes fdk's text. For
	''' example, fdk "800" with an empty fds gives fds "800". Any non-blank fds is kept as typed.
	''' </summary>
	Private Sub fds_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fds.Enter

		If VB.Len(VB.Trim(fds.Text)) <= 0 Then
			fds.Text = fdk.Text
		End If
		' Selecting after the copy lets the user accept the seeded value with Enter or overwrite
		' it by typing.
		fds.SelectAll()

	End Sub

	''' <summary>
	''' For fds, Up and Left at the start go to fdk, and Down and Enter go to fdb.
	''' </summary>
	Private Sub fds_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fds.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			fdk.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			fdb.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If fds.SelectionStart = 0 Then
				fdk.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' fds and fdb only trigger a redraw on Leave. Neither value is passed to List_no_Up.
	''' </summary>
	Private Sub fds_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fds.Leave

		Call Draw_Pict1_Fnd_Ele()

	End Sub

	Private Sub fdb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fdb.Enter
		fdb.SelectAll()
	End Sub

	''' <summary>
	''' For fdb, Up and Left at the start go to fds, and Down and Enter go to gll.
	''' </summary>
	Private Sub fdb_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fdb.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			fds.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			gll.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If fdb.SelectionStart = 0 Then
				fds.Focus()
			End If
		End If

	End Sub

	Private Sub fdb_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fdb.Leave
		Call Draw_Pict1_Fnd_Ele()
	End Sub

	Private Sub gll_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gll.Enter
		gll.SelectAll()
	End Sub

	''' <summary>
	''' For gll, Up and Left at the start go to fdb, and Down and Enter go to fdf.
	''' </summary>
	Private Sub gll_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gll.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			fdb.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			fdf.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If gll.SelectionStart = 0 Then
				fdb.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' fdf is seeded only while it is blank, with the negated sum of gll and rc_sGl_lvl. With gll
	''' "1.2" and rc_sGl_lvl 0.3, fdf becomes -(1.2 + 0.3) = -1.5. Val returns 0 for text with no
	''' leading number, so a blank gll gives just -rc_sGl_lvl. Once fdf holds any text, later
	''' changes to gll do not update it.
	''' </summary>
	Private Sub gll_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gll.Leave
		If Not (VB.Len(VB.Trim(fdf.Text)) > 0) Then
			fdf.Text = CStr((Val(gll.Text) + rc_sGl_lvl) * -1)
		End If

		' List_no_Up runs after fdf has been seeded and receives the current gll text.
		Call List_no_Up(bfu.Text, Combo_Ftyp.Text, flx.Text, fly.Text, fdk.Text, gll.Text, "")
		Draw_Pict1_Fnd_Ele()

	End Sub

	Private Sub fdf_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fdf.Enter
		fdf.SelectAll()
	End Sub

	''' <summary>
	''' For fdf, Up and Left at the start go to gll, and Down and Enter move into the bar fields at
	''' bnx.
	''' </summary>
	Private Sub fdf_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fdf.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			gll.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			bnx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If fdf.SelectionStart = 0 Then
				gll.Focus()
			End If
		End If

	End Sub

	Private Sub fdf_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fdf.Leave

	End Sub

	''' <summary>
	''' bnx is a plain select-all entry field with no default seeding.
	''' </summary>
	Private Sub Bnx_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnx.Enter
		bnx.SelectAll()

	End Sub

	''' <summary>
	''' For bnx, Up and Left at the start jump back to flx rather than fdf, and Down and Enter go to
	''' bpx.
	''' </summary>
	Private Sub Bnx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bnx.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			flx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			bpx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If bnx.SelectionStart = 0 Then
				flx.Focus()
			End If
		End If

	End Sub

	Private Sub Bnx_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnx.Leave

	End Sub
	Private Sub Bpx_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bpx.Enter
		bpx.SelectAll()
	End Sub

	''' <summary>
	''' For bpx, Up and Left at the start go to bnx, and Down and Enter go to bkx. btl also uses bpx
	''' as its Up target.
	''' </summary>
	Private Sub Bpx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bpx.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			bnx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			bkx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If bpx.SelectionStart = 0 Then
				bnx.Focus()
			End If
		End If

	End Sub

	Private Sub Bpx_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bpx.Leave

	End Sub

	''' <summary>
	''' A bkx holding one character or less is reset to the prefix "D". The selection then starts at
	''' index 1, so typing replaces only what follows the prefix. For example, "D13" shows "13"
	''' selected, and typing 16 leaves "D16".
	''' </summary>
	Private Sub Bkx_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bkx.Enter
		If VB.Len(VB.Trim(bkx.Text)) <= 1 Then
			bkx.Text = "D"
		End If
		bkx.SelectionStart = 1
		bkx.SelectionLength = VB.Len(bkx.Text)
		bkx.Focus()
	End Sub

	''' <summary>
	''' For bkx, Up and Left at the start go to bpx, and Down and Enter go to bny.
	''' </summary>
	Private Sub Bkx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bkx.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			bpx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			bny.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If bkx.SelectionStart = 0 Then
				bpx.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' Text of at most one character is cleared. That covers the bare prefix seeded on entry, so a
	''' "D" with nothing after it is not kept, while "D16" stays.
	''' </summary>
	Private Sub Bkx_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bkx.Leave
		If VB.Len(VB.Trim(bkx.Text)) <= 1 Then
			bkx.Text = ""
		End If

	End Sub

	''' <summary>
	''' A blank bny copies bnx, so the second-direction value defaults to the first. Example: bnx
	''' "5" gives bny "5".
	''' </summary>
	Private Sub Bny_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bny.Enter
		If VB.Len(VB.Trim(bny.Text)) <= 0 Then
			bny.Text = bnx.Text
		End If

		bny.SelectAll()

	End Sub

	''' <summary>
	''' For bny, Up and Left at the start return to bnx, not bkx, and Down and Enter go to bpy.
	''' </summary>
	Private Sub Bny_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bny.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			bnx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			bpy.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If bny.SelectionStart = 0 Then
				bnx.Focus()
			End If
		End If

	End Sub

	Private Sub Bny_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bny.Leave

	End Sub

	''' <summary>
	''' A blank bpy copies bpx in the same way bny copies bnx.
	''' </summary>
	Private Sub Bpy_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bpy.Enter
		If VB.Len(VB.Trim(bpy.Text)) <= 0 Then
			bpy.Text = bpx.Text
		End If
		bpy.SelectAll()
	End Sub

	''' <summary>
	''' For bpy, Up and Left at the start go to bny, and Down and Enter go to bky.
	''' </summary>
	Private Sub Bpy_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bpy.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			bny.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			bky.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If bpy.SelectionStart = 0 Then
				bny.Focus()
			End If
		End If

	End Sub

	Private Sub Bpy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bpy.Leave

	End Sub

	''' <summary>
	''' bky with one character or less takes the whole of bkx, prefix included, and then selects
	''' from index 1. For example, bkx "D13" gives bky "D13" with "13" selected. If bkx is itself
	''' blank, bky stays blank.
	''' </summary>
	Private Sub Bky_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bky.Enter
		If VB.Len(VB.Trim(bky.Text)) <= 1 Then
			bky.Text = bkx.Text
		End If
		bky.SelectionStart = 1
		bky.SelectionLength = VB.Len(bky.Text)
		bky.Focus()

	End Sub

	''' <summary>
	''' For bky, Up and Left at the start go to bkx, and Down and Enter move on to hnx.
	''' </summary>
	Private Sub Bky_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles bky.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			bkx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			hnx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If bky.SelectionStart = 0 Then
				bkx.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' Same one-character clearing rule as bkx on Leave.
	''' </summary>
	Private Sub Bky_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bky.Leave
		If VB.Len(VB.Trim(bky.Text)) <= 1 Then
			bky.Text = ""
		End If
	End Sub

	''' <summary>
	''' hnx is a plain select-all entry field.
	''' </summary>
	Private Sub Hnx_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hnx.Enter
		hnx.SelectAll()
	End Sub

	''' <summary>
	''' For hnx, Up and Left at the start go back to bny, and Down and Enter go to hpx.
	''' </summary>
	Private Sub Hnx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hnx.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			bny.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			hpx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If hnx.SelectionStart = 0 Then
				bny.Focus()
			End If
		End If

	End Sub

	Private Sub Hnx_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hnx.Leave

	End Sub

	Private Sub hpx_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hpx.Enter
		hpx.SelectAll()
	End Sub

	''' <summary>
	''' For hpx, Up and Left at the start go to hnx, and Down and Enter go to hkx.
	''' </summary>
	Private Sub Hpx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hpx.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			hnx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			hkx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If hpx.SelectionStart = 0 Then
				hnx.Focus()
			End If
		End If

	End Sub

	Private Sub Hpx_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hpx.Leave

	End Sub

	''' <summary>
	''' Same "D" prefix seeding and after-prefix selection as bkx.
	''' </summary>
	Private Sub Hkx_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hkx.Enter
		If VB.Len(VB.Trim(hkx.Text)) <= 1 Then
			hkx.Text = "D"
		End If
		hkx.SelectionStart = 1
		hkx.SelectionLength = VB.Len(hkx.Text)
		hkx.Focus()
	End Sub

	''' <summary>
	''' For hkx, Up and Left at the start go to hnx rather than hpx, and Down and Enter go to hny.
	''' </summary>
	Private Sub Hkx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hkx.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			hnx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			hny.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If hkx.SelectionStart = 0 Then
				hnx.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' hkx is cleared based on hnx, not on its own text: it empties when hnx is empty or when
	''' Val(hnx) is zero or negative. For example, hnx "0", "-2" or "abc" (Val 0) all clear hkx. hnx
	''' of spaces only passes the length test, but Val gives 0, so it still clears.
	''' </summary>
	Private Sub Hkx_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hkx.Leave
		If VB.Len(hnx.Text) <= 0 Or Val(hnx.Text) <= 0 Then
			hkx.Text = ""
		End If

	End Sub

	''' <summary>
	''' A blank hny copies hnx.
	''' </summary>
	Private Sub Hny_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hny.Enter
		If VB.Len(VB.Trim(hny.Text)) <= 0 Then
			hny.Text = hnx.Text
		End If
		hny.SelectAll()
	End Sub

	''' <summary>
	''' For hny, Up and Left at the start go to hnx, and Down and Enter go to hpy.
	''' </summary>
	Private Sub Hny_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hny.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			hnx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			hpy.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If hny.SelectionStart = 0 Then
				hnx.Focus()
			End If
		End If

	End Sub

	Private Sub Hny_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hny.Leave

	End Sub

	''' <summary>
	''' A blank hpy copies hpx.
	''' </summary>
	Private Sub Hpy_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hpy.Enter
		If VB.Len(VB.Trim(hpy.Text)) <= 0 Then
			hpy.Text = hpx.Text
		End If
		hpy.SelectAll()

	End Sub

	''' <summary>
	''' For hpy, Up and Left at the start go to hny, and Down and Enter go to hky.
	''' </summary>
	Private Sub Hpy_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hpy.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			hny.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			hky.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If hpy.SelectionStart = 0 Then
				hny.Focus()
			End If
		End If

	End Sub

	Private Sub Hpy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hpy.Leave

	End Sub

	''' <summary>
	''' hky with one character or less takes hkx's text, prefix included, and selects from index 1.
	''' </summary>
	Private Sub Hky_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hky.Enter
		If VB.Len(VB.Trim(hky.Text)) <= 1 Then
			hky.Text = hkx.Text
		End If
		hky.SelectionStart = 1
		hky.SelectionLength = VB.Len(hky.Text)
		hky.Focus()
	End Sub

	''' <summary>
	''' For hky, Up and Left at the start go to hny, and Down and Enter go to hnz.
	''' </summary>
	Private Sub Hky_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hky.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			hny.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			hnz.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If hky.SelectionStart = 0 Then
				hny.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' hky is cleared when hny is empty or not positive, following the same rule that ties hkx to
	''' hnx.
	''' </summary>
	Private Sub Hky_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hky.Leave
		If VB.Len(hny.Text) <= 0 Or Val(hny.Text) <= 0 Then
			hky.Text = ""
		End If
	End Sub

	''' <summary>
	''' hnz is a plain select-all entry field.
	''' </summary>
	Private Sub Hnz_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hnz.Enter
		hnz.SelectAll()
	End Sub

	''' <summary>
	''' For hnz, Up and Left at the start go to hny, and Down and Enter go to hpz.
	''' </summary>
	Private Sub Hnz_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hnz.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			hny.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			hpz.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If hnz.SelectionStart = 0 Then
				hny.Focus()
			End If
		End If

	End Sub

	Private Sub Hnz_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hnz.Leave

	End Sub

	''' <summary>
	''' A blank hpz copies hpy, not hpx. Entering hpx "150", then a blank hpy and a blank hpz in
	''' turn, carries "150" through both.
	''' </summary>
	Private Sub Hpz_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hpz.Enter
		If VB.Len(VB.Trim(hpz.Text)) <= 0 Then
			hpz.Text = hpy.Text
		End If
		hpz.SelectAll()
	End Sub

	''' <summary>
	''' For hpz, Up and Left at the start go to hnz, and Down and Enter go to hkz.
	''' </summary>
	Private Sub Hpz_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hpz.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			hnz.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			hkz.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If hpz.SelectionStart = 0 Then
				hnz.Focus()
			End If
		End If

	End Sub

	Private Sub Hpz_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hpz.Leave

	End Sub

	''' <summary>
	''' A blank hkz takes hkx's text rather than hky's, then selects after the prefix.
	''' </summary>
	Private Sub Hkz_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hkz.Enter
		If VB.Len(VB.Trim(hkz.Text)) <= 1 Then
			hkz.Text = hkx.Text
		End If
		hkz.SelectionStart = 1
		hkz.SelectionLength = VB.Len(hkz.Text)
		hkz.Focus()
	End Sub

	''' <summary>
	''' For hkz, Up and Left at the start go to hky, and Down and Enter leave this group for k_n.
	''' </summary>
	Private Sub Hkz_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles hkz.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			hky.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			k_n.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If hkz.SelectionStart = 0 Then
				hky.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' hkz is cleared when hnz is empty or not positive, matching the hkx and hky rules.
	''' </summary>
	Private Sub Hkz_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles hkz.Leave
		If VB.Len(hnz.Text) <= 0 Or Val(hnz.Text) <= 0 Then
			hkz.Text = ""
		End If

	End Sub


	''' <summary>
	''' btl, btr, btd and btu are seeded with a lowercase "d" prefix when they hold one character or
	''' less. Unlike the "D" fields, the selection start is set to 0, in front of the prefix.
	''' </summary>
	Private Sub btl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btl.Enter
		If VB.Len(VB.Trim(btl.Text)) <= 1 Then
			btl.Text = "d"
		End If
		btl.SelectionStart = 0

	End Sub

	''' <summary>
	''' For btl, Up and Left at the start go to bpx, and Down and Enter go to btr.
	''' </summary>
	Private Sub btl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles btl.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			bpx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			btr.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If btl.SelectionStart = 0 Then
				bpx.Focus()
			End If
		End If

	End Sub

	''' <summary>
	''' The empty first branch keeps text longer than one character and clears anything shorter.
	''' This gives the same result as the &lt;= 1 test in the other Leave handlers.
	''' </summary>
	Private Sub btl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btl.Leave

		If VB.Len(VB.Trim(btl.Text)) > 1 Then
		Else
			btl.Text = ""
		End If

	End Sub

	''' <summary>
	''' Same "d" seeding as btl.
	''' </summary>
	Private Sub btr_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btr.Enter
		If VB.Len(VB.Trim(btr.Text)) <= 1 Then
			btr.Text = "d"
		End If
		btr.SelectionStart = 0
	End Sub

	''' <summary>
	''' For btr, Up and Left at the start go to btl, and Down and Enter go to btd.
	''' </summary>
	Private Sub btr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles btr.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			btl.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			btd.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If btr.SelectionStart = 0 Then
				btl.Focus()
			End If
		End If
	End Sub

	''' <summary>
	''' A bare prefix or a single character is cleared when btr is left.
	''' </summary>
	Private Sub btr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btr.Leave
		If VB.Len(VB.Trim(btr.Text)) <= 1 Then
			btr.Text = ""
		End If

	End Sub


	''' <summary>
	''' Same "d" seeding as btl.
	''' </summary>
	Private Sub btd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btd.Enter
		If VB.Len(VB.Trim(btd.Text)) <= 1 Then
			btd.Text = "d"
		End If
		btd.SelectionStart = 0
	End Sub

	''' <summary>
	''' For btd, Up and Left at the start go back to btl rather than btr, and Down and Enter go to
	''' btu.
	''' </summary>
	Private Sub btd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles btd.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			btl.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			btu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If btd.SelectionStart = 0 Then
				btl.Focus()
			End If
		End If

	End Sub

	Private Sub btd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btd.Leave
		If VB.Len(VB.Trim(btd.Text)) <= 1 Then
			btd.Text = ""
		End If
	End Sub

	''' <summary>
	''' Same "d" seeding as btl.
	''' </summary>
	Private Sub btu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btu.Enter
		If VB.Len(VB.Trim(btu.Text)) <= 1 Then
			btu.Text = "d"
		End If
		btu.SelectionStart = 0
	End Sub

	''' <summary>
	''' For btu, Up and Left at the start go to btd, and Down and Enter go to Combo_Bhou.
	''' </summary>
	Private Sub btu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles btu.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			btd.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			Combo_Bhou.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If btu.SelectionStart = 0 Then
				btd.Focus()
			End If
		End If

	End Sub

	Private Sub btu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btu.Leave
		If VB.Len(VB.Trim(btu.Text)) <= 1 Then
			btu.Text = ""
		End If

	End Sub

	''' <summary>
	''' Combo_Bhou defaults to "X" only when it is blank on entry. Nothing is selected, so typing
	''' adds to the text.
	''' </summary>
	Private Sub Combo_Bhou_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Bhou.Enter
		If VB.Len(VB.Trim(Combo_Bhou.Text)) <= 0 Then
			Combo_Bhou.Text = "X"
		End If
	End Sub

	''' <summary>
	''' In Combo_Bhou only Enter advances, to k_n. Up and Down are not mapped here, so they keep the
	''' combo box's own behaviour. Left at the start goes to btd rather than btu.
	''' </summary>
	Private Sub Combo_Bhou_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_Bhou.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Enter Then
			k_n.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If Combo_Bhou.SelectionStart = 0 Then
				btd.Focus()
			End If
		End If

	End Sub

	Private Sub Combo_Bhou_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Bhou.Leave
	End Sub

	''' <summary>
	''' Master_Potision is assigned before Set_ListBox_Master is called, so the value is already in
	''' place when that call runs.
	''' </summary>
	Private Sub Cnam_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cnam.Enter
		Master_Potision = "柱リスト"
		Call Set_ListBox_Master()
		Cnam.SelectAll()
	End Sub

	''' <summary>
	''' For Cnam, Up and Left at the start go to sfu, and Down and Enter go to cdx.
	''' </summary>
	Private Sub Cnam_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Cnam.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			sfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			cdx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If Cnam.SelectionStart = 0 Then
				sfu.Focus()
			End If
		End If
	End Sub

	Private Sub Cnam_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cnam.Leave

	End Sub

	''' <summary>
	''' cdx is a plain select-all entry field.
	''' </summary>
	Private Sub cdx_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cdx.Enter
		cdx.SelectAll()
	End Sub

	''' <summary>
	''' For cdx, Up and Left at the start go to Cnam, and Down and Enter go to cdy.
	''' </summary>
	Private Sub cdx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cdx.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			Cnam.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			cdy.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If cdx.SelectionStart = 0 Then
				Cnam.Focus()
			End If
		End If
	End Sub

	''' <summary>
	''' cdx is only redrawn here. The L/R shorthand in cex reads cdx when cex is left, so changing
	''' cdx afterwards does not recompute a cex that is already numeric.
	''' </summary>
	Private Sub cdx_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cdx.Leave
		Call Draw_Pict1_Fnd_Ele()
	End Sub

	Private Sub cdy_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cdy.Enter
		cdy.SelectAll()
	End Sub

	''' <summary>
	''' For cdy, Up and Left at the start go to cdx, and Down and Enter go to cex.
	''' </summary>
	Private Sub cdy_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cdy.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			cdx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			cex.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If cdy.SelectionStart = 0 Then
				cdx.Focus()
			End If
		End If
	End Sub

	Private Sub cdy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cdy.Leave
		Call Draw_Pict1_Fnd_Ele()
	End Sub

	Private Sub cex_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cex.Enter
		cex.SelectAll()
	End Sub

	''' <summary>
	''' For cex, Up and Left at the start go to cdx rather than cdy, and Down and Enter go to cey.
	''' </summary>
	Private Sub cex_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cex.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		End If

		If KeyCode = System.Windows.Forms.Keys.Home Then
			bfu.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Up Then
			cdx.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
			cey.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Left Then
			If cex.SelectionStart = 0 Then
				cdx.Focus()
			End If
		End If
	End Sub

	''' <summary>
	''' cex is uppercased first, so "l" and "r" count as L and R. L places the column against the
	''' negative edge: -flx/2 + cdx/2. R is the mirror value: flx/2 - cdx/2. With flx "2000" and cdx
	''' "600", L gives -1000 + 300 = -700 and R gives 700. Any other text, a number included, is
	''' kept apart from the uppercasing. Blank flx or cdx count as 0 through Val.
	''' </summary>
	Private Sub cex_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cex.Leave
		Dim IMPUT_STRING As String
		IMPUT_STRING = cex.Text
		cex.Text = VB.StrConv(IMPUT_STRING, VbStrConv.Uppercase)

		Dim kx As Double
		Dim ABX As Double
		ABX = Val(cdx.Text)
		kx = Val(flx.Text)

		If cex.Text = "L" Then
			cex.Text = CStr((-kx / 2) + ABX / 2)
		ElseIf cex.Text = "R" Then
			cex.Text = CStr(kx / 2 - ABX / 2)
		End If

		' The redraw comes after the conversion, so the picture uses the numeric offset rather
		' than the letter.
		Call Draw_Pict1_Fnd_Ele()
	End Sub

	''' <summary>
	''' cey is a plain select-all entry field; its text is selected on entry so typing replaces it.
	''' </summary>
	Private Sub cey_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cey.Enter
		cey.SelectAll()

	End Sub
End Class
