' Builds a pick list from shared master arrays, copies a clicked entry into whatever field the
' current position names, and highlights the labels that belong to the field being edited. The
' shared string master_Position carries state. Enter handlers set it, Set_List_master reads it to
' choose which list to build, and List_mas_Click reads it again to choose where the selection
' goes, so it must be set before the list is clicked. KeyDown handlers move focus through a fixed
' chain of text boxes, and the End key closes the form. Leave handlers trim the text and then call
' Put_Data.
Imports VB = Microsoft.VisualBasic
Partial Class Form_RcKobetu_Slb
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Clears and refills List_mas for the current master_Position. "1-1", "1-3"/"1-4" and "1-6"
	''' must match exactly; the rest match by substring, so "梁符号左" takes the girder branch. Each
	''' loop runs from 0 up to and including its count variable, so each array needs an element at
	''' that index. The grid-line branch fills the list only when Combo_calc shows "自動"; otherwise
	''' the list stays empty.
	''' </summary>
	Private Sub Set_List_master()

		Dim i As Short
		Dim i_max As Integer = 99
		Dim in_nam As String = ""
		Dim wstr1 As String
		Dim wstr2 As String
		Dim wstr3 As String


		' Sorting is turned off so entries appear in array order. The list is cleared every time,
		' so entries from a previous position never remain.
		List_mas.Sorted = False
		List_mas.Items.Clear()


		If master_Position = "1-1" Then

			'''''''''''''''''''''
			'   Elements スラブ符号
			''''''''''''''''''''
			For i = 0 To Slb_n
				' List_mas_Click reads the first 10 characters of an entry back out as the code.
				' The code therefore has to fill exactly the first 10 characters here, with the
				' 5-character field after it.
				wstr1 = FixStr(Trim$(Slb_fu(i)), 10)
				wstr2 = FixStr(Trim$(Slb_at(i)), 5)
				' Blank codes are not skipped in this branch. An entry that trims to empty is
				' ignored by List_mas_Click's length check.
				List_mas.Items.Add(wstr1 & wstr2)
			Next i

		ElseIf master_Position = "1-3" Or master_Position = "1-4" Then

			' Names that are blank after trimming are skipped. Other names are added as stored,
			' untrimmed, and the click handler trims the whole entry before using it.
			For i = 0 To rc_vol_Z_nam_n
				If Len(Trim$(rc_vol_Z_nam(i))) > 0 Then
					List_mas.Items.Add(rc_vol_Z_nam(i))
				End If
			Next i

		ElseIf master_Position = "1-6" Then
			' Only non-blank names are listed. The full entry text later goes into grid column 6.
			For i = 0 To mas_Koj_kbn_n
				If Len(Trim$(mas_Koj_kbn_nam(i))) > 0 Then
					If Len(Trim$(mas_Koj_kbn_nam(i))) > 0 Then
						List_mas.Items.Add(mas_Koj_kbn_nam(i))
					End If
				End If
			Next i

		ElseIf InStr(1, master_Position, "地業") Then
			'''''''''''''''''''''
			'   地業符号
			''''''''''''''''''''
			For i = 0 To Cig_n
				' Blank codes are skipped. The name is appended after the 10-character code, but a
				' click copies only the code part into cig.
				If Len(Trim$(Cig_fu(i))) > 0 Then
					wstr1 = FixStr(Trim$(Cig_fu(i)), 10)
					List_mas.Items.Add(wstr1 & Cig_nm(i))
				End If
			Next i

		ElseIf InStr(1, master_Position, "梁") Then
			'''''''''''''''''''''
			'   梁符号
			''''''''''''''''''''
			For i = 0 To Gir_n

				' Each entry is laid out as the code (10 characters), then the Gir_bb field (5),
				' "×", and the Gir_dd field (5). Only the first 10 characters go into the gfu
				' boxes.
				wstr1 = FixStr(Trim$(Gir_fu(i)), 10)
				wstr2 = FixStr(Trim$(Gir_bb(i)), 5)
				wstr3 = FixStr(Trim$(Gir_dd(i)), 5)

				List_mas.Items.Add(wstr1 & wstr2 & "×" & wstr3)
			Next i


		ElseIf InStr(1, master_Position, "通り名") Then
			'''''''''''''''''''''
			'   通り名称
			''''''''''''''''''''
			If Combo_calc.Text = "自動" Then

				' The lowercase "x" and "y" come from the position strings "x1通り名"/"x2通り名" and
				' "y1通り名"/"y2通り名" set by the Enter handlers. Entries are added without a blank
				' check, and the whole entry is copied on a click.
				If InStr(1, master_Position, "x") Then
					For i = 0 To rc_vol_X_n
						List_mas.Items.Add(rc_vol_X_nam(i))
					Next i

				ElseIf InStr(1, master_Position, "y") Then
					For i = 0 To rc_vol_Y_n
						List_mas.Items.Add(rc_vol_Y_nam(i))
					Next i
				End If

			End If
		End If

	End Sub

	''' <summary>
	''' Copies the selected entry into the target named by master_Position. slb_num is the whole
	''' entry trimmed, and slb_name is its first 10 characters trimmed. Code fields receive
	''' slb_name; the 1-3/1-4/1-6 grid cells and the grid-line names receive slb_num. For example,
	''' an entry of "G1" padded to 10 characters followed by "300  ×600  " gives slb_name "G1".
	''' </summary>
	Private Sub List_mas_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List_mas.Click

		Dim slb_num As String
		Dim slb_name As String

		' SelectedIndex is -1 when a click selects no item, for example on an empty list.
		If List_mas.SelectedIndex < 0 Then
			Exit Sub
		End If

		slb_num = Trim$(List_mas.Items(List_mas.SelectedIndex))
		slb_name = Trim$(VB.Left(List_mas.Items(List_mas.SelectedIndex), 10))

		' Entries that are blank after trimming do nothing. Any non-blank selection ends in
		' Put_Data, even when master_Position matches none of the branches below.
		If Len(Trim$(slb_num)) > 0 Then

			' These comparisons are exact, unlike the substring tests in Set_List_master. A
			' position string that only contains one of these values fills the list, but a click
			' on it writes nothing here. DataGrid1_Cell_Y must be a valid row index.
			If master_Position = "1-1" Then
				' The code is written to column 1 while the current cell moves to column 2 and
				' editing begins there, then Set_Slb_Ele runs for the new code.
				DataGridView1.CurrentCell = DataGridView1.Item(2, DataGrid1_Cell_Y)
				DataGridView1.Item(1, DataGrid1_Cell_Y).Value = CStr(slb_name)
				DataGridView1.BeginEdit(True)
				Set_Slb_Ele()
			ElseIf master_Position = "1-3" Then
				' 1-3 writes column 3 and moves to column 4 without starting an edit. 1-4 writes
				' column 4, moves to column 5 and begins editing.
				DataGridView1.CurrentCell = DataGridView1.Item(4, DataGrid1_Cell_Y)
				DataGridView1.Item(3, DataGrid1_Cell_Y).Value = CStr(slb_num)

			ElseIf master_Position = "1-4" Then
				DataGridView1.CurrentCell = DataGridView1.Item(5, DataGrid1_Cell_Y)
				DataGridView1.Item(4, DataGrid1_Cell_Y).Value = CStr(slb_num)
				DataGridView1.BeginEdit(True)
			ElseIf master_Position = "1-6" Then
				' 1-6 writes column 6 and leaves the current cell and edit state unchanged.
				DataGridView1.Item(6, DataGrid1_Cell_Y).Value = CStr(slb_num)

			ElseIf master_Position = "地業" Then
				' Set_Cig_Ele runs on the new code before focus returns. Refocusing cig runs
				' Cig_Enter again, which rebuilds the list.
				cig.Text = slb_name
				Set_Cig_Ele()
				cig.Focus()

			ElseIf master_Position = "梁符号左" Then
				' Focusing gfu_L runs Gfu_L_Enter, which rebuilds the girder list and recolors the
				' labels.
				gfu_L.Text = slb_name
				gfu_L.Focus()

			ElseIf master_Position = "梁符号右" Then
				gfu_R.Text = slb_name
				gfu_R.Focus()

			ElseIf master_Position = "梁符号上" Then
				gfu_U.Text = slb_name
				gfu_U.Focus()
			ElseIf master_Position = "梁符号下" Then
				gfu_D.Text = slb_name
				gfu_D.Focus()
			ElseIf InStr(1, master_Position, "通り名") Then

				' The digit decides which of the four name boxes receives the entry.
				If InStr(1, master_Position, "x1") Then
					xnm1.Text = CStr(slb_num)
				ElseIf InStr(1, master_Position, "x2") Then
					xnm2.Text = CStr(slb_num)
				ElseIf InStr(1, master_Position, "y1") Then
					ynm1.Text = CStr(slb_num)
				ElseIf InStr(1, master_Position, "y2") Then
					ynm2.Text = CStr(slb_num)
				End If
			End If

			Call Put_Data()
		End If

	End Sub

	''' <summary>
	''' Every highlightable label is reset to LightGray first, so exactly the labels for in_pos stay
	''' colored. A value with no Case, such as "", leaves all of them gray. Span positions use Blue
	''' and girder positions use LightGreen. The Case strings use half-width katakana, so callers
	''' must pass them exactly as written.
	''' </summary>
	Private Sub Set_Color(ByVal in_pos As String)

		Label_x1.BackColor = System.Drawing.Color.LightGray
		Label_x2.BackColor = System.Drawing.Color.LightGray
		Label_y1.BackColor = System.Drawing.Color.LightGray
		Label_y2.BackColor = System.Drawing.Color.LightGray
		Label_spnx.BackColor = System.Drawing.Color.LightGray
		Label_spny.BackColor = System.Drawing.Color.LightGray

		Label_Gl.BackColor = System.Drawing.Color.LightGray
		Label_Gr.BackColor = System.Drawing.Color.LightGray
		Label_Gu.BackColor = System.Drawing.Color.LightGray
		Label_Gd.BackColor = System.Drawing.Color.LightGray


		Select Case in_pos
			Case "Xｽﾊﾟﾝ1"
				Label_x1.BackColor = System.Drawing.Color.Blue
			Case "Xｽﾊﾟﾝ2"
				Label_x2.BackColor = System.Drawing.Color.Blue
			Case "Yｽﾊﾟﾝ1"
				Label_y1.BackColor = System.Drawing.Color.Blue
			Case "Yｽﾊﾟﾝ2"
				Label_y2.BackColor = System.Drawing.Color.Blue


			' The combined "Xｽﾊﾟﾝ"/"Yｽﾊﾟﾝ" cases light both name labels of that direction plus its
			' span label.
			Case "Xｽﾊﾟﾝ"
				Label_x1.BackColor = System.Drawing.Color.Blue
				Label_x2.BackColor = System.Drawing.Color.Blue
				Label_spnx.BackColor = System.Drawing.Color.Blue
			Case "Yｽﾊﾟﾝ"
				Label_y1.BackColor = System.Drawing.Color.Blue
				Label_y2.BackColor = System.Drawing.Color.Blue
				Label_spny.BackColor = System.Drawing.Color.Blue


			Case "梁符号左", "小口左"
				Label_Gl.BackColor = System.Drawing.Color.LightGreen
			Case "梁符号右", "小口右"
				Label_Gr.BackColor = System.Drawing.Color.LightGreen
			Case "梁符号上", "小口上"
				Label_Gu.BackColor = System.Drawing.Color.LightGreen
			Case "梁符号下", "小口下"
				Label_Gd.BackColor = System.Drawing.Color.LightGreen

			' "Y補強" lights the left and right girder labels, and "X補強" lights the top and bottom
			' ones.
			Case "Y補強"
				Label_Gl.BackColor = System.Drawing.Color.LightGreen
				Label_Gr.BackColor = System.Drawing.Color.LightGreen
			Case "X補強"
				Label_Gu.BackColor = System.Drawing.Color.LightGreen
				Label_Gd.BackColor = System.Drawing.Color.LightGreen
		End Select

	End Sub

	Private Sub Sfu_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sfu.Enter
	End Sub
	''' <summary>
	''' Down or Enter always moves on to slv. Right moves on only when the caret is at the end of
	''' the text, so inside the text Right still moves the caret.
	''' </summary>
	Private Sub Sfu_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles sfu.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Modifier flags occupy the high bits of KeyData, so integer division by &H10000 leaves
		' them as 1 (Shift), 2 (Ctrl) and 4 (Alt). For example, Ctrl+A has KeyData &H20041, which
		' gives 2.
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				slv.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Right Then
				If sfu.SelectionStart = VB.Len(sfu.Text) Then
					slv.Focus()
				End If
			End If
		End If

	End Sub
	Private Sub Sfu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sfu.Leave

	End Sub
	''' <summary>
	''' Both labels mirror sfu on every change.
	''' </summary>
	Private Sub Sfu_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sfu.TextChanged
		Label_slb1.Text = sfu.Text
		Label_slb2.Text = sfu.Text
	End Sub
	Private Sub Combo_calc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_calc.Enter

		Label_mes.Text = "★省略時　自動計算"

	End Sub
	''' <summary>
	''' Left and Right are marked handled so the combo box does not act on them. The Right test
	''' below still runs, so Right moves focus to slv.
	''' </summary>
	Private Sub Combo_calc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo_calc.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then
			eventArgs.Handled = True
		End If

		If KeyCode = System.Windows.Forms.Keys.Enter Then
			slv.Focus()
		End If

		If KeyCode = System.Windows.Forms.Keys.Right Then
			slv.Focus()
		End If

	End Sub
	''' <summary>
	''' Put_Data runs on leaving. Set_List_master's grid-line branch reads Combo_calc.Text, so later
	''' list contents depend on this value.
	''' </summary>
	Private Sub Combo_calc_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_calc.Leave

		Call Put_Data()

	End Sub
	Private Sub Combo_calc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_calc.TextChanged

	End Sub
	''' <summary>
	''' Data_Check runs before anything else on entry. An empty box gets the two full-width-space
	''' placeholder, and everything is selected so that typing replaces it.
	''' </summary>
	Private Sub Slv_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles slv.Enter

		Call Data_Check()

		If Len(Trim$(slv.Text)) <= 0 Then
			slv.Text = "　　"
		End If
		slv.SelectAll()

	End Sub
	Private Sub Slv_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles slv.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			If KeyCode = System.Windows.Forms.Keys.Up Then
				sfu.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				cig.Focus()
			End If


			If KeyCode = System.Windows.Forms.Keys.Right Then
				If slv.SelectionStart = VB.Len(slv.Text) Then
					cig.Focus()
				End If
			End If

			' Left at the start of the text jumps back to spnx, not to sfu.
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If slv.SelectionStart = 0 Then
					spnx.Focus()
				End If
			End If
		End If

	End Sub
	''' <summary>
	''' The text is trimmed before Put_Data so the trimmed value is what gets stored.
	''' </summary>
	Private Sub Slv_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles slv.Leave
		slv.Text = Trim$(slv.Text)
		Call Put_Data()
	End Sub
	''' <summary>
	''' Sets the position and fills the list with 地業 codes. Set_Color is not called, so the label
	''' highlights from the previous field remain.
	''' </summary>
	Private Sub Cig_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cig.Enter

		master_Position = "地業"
		Call Set_List_master()

		If Len(Trim$(cig.Text)) <= 0 Then
			cig.Text = "　　"
		End If
		cig.SelectAll()

	End Sub
	Private Sub Cig_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cig.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			If KeyCode = System.Windows.Forms.Keys.Up Then
				slv.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				xnm1.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Right Then
				If cig.SelectionStart = VB.Len(cig.Text) Then
					xnm1.Focus()
				End If
			End If
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If cig.SelectionStart = 0 Then
					slv.Focus()
				End If
			End If
		End If

	End Sub
	''' <summary>
	''' Trimming comes first so that Set_Cig_Ele and Put_Data both see the trimmed code.
	''' </summary>
	Private Sub Cig_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cig.Leave


		cig.Text = Trim$(cig.Text)
		Call Set_Cig_Ele()
		Call Put_Data()

	End Sub
	''' <summary>
	''' master_Position is cleared before Set_Color and then set to "x1通り名" before the list is
	''' rebuilt. Only that final value reaches Set_List_master and any later click.
	''' </summary>
	Private Sub Xnm1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xnm1.Enter
		master_Position = ""
		Call Set_Color("Xｽﾊﾟﾝ1")

		If Len(Trim$(xnm1.Text)) <= 0 Then
			xnm1.Text = "　　"
		End If
		xnm1.SelectAll()

		master_Position = "x1通り名"
		Call Set_List_master()
	End Sub
	Private Sub Xnm1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles xnm1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			If KeyCode = System.Windows.Forms.Keys.Up Then
				cig.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				xnm2.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Right Then
				If xnm1.SelectionStart = VB.Len(xnm1.Text) Then
					xnm2.Focus()
				End If
			End If
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If xnm1.SelectionStart = 0 Then
					cig.Focus()
				End If
			End If
		End If

	End Sub
	Private Sub Xnm1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xnm1.Leave


		xnm1.Text = Trim$(xnm1.Text)
		Call Put_Data()

	End Sub
	''' <summary>
	''' Same sequence as Xnm1_Enter, but with "Xｽﾊﾟﾝ2" for the color and "x2通り名" for the list and
	''' clicks.
	''' </summary>
	Private Sub Xnm2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xnm2.Enter
		master_Position = ""
		Call Set_Color("Xｽﾊﾟﾝ2")

		If Len(Trim$(xnm2.Text)) <= 0 Then
			xnm2.Text = "　　"
		End If
		xnm2.SelectAll()

		master_Position = "x2通り名"
		Call Set_List_master()
	End Sub
	Private Sub Xnm2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles xnm2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			If KeyCode = System.Windows.Forms.Keys.Up Then
				xnm1.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				spnx.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Right Then
				If xnm2.SelectionStart = VB.Len(xnm2.Text) Then
					spnx.Focus()
				End If
			End If
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If xnm2.SelectionStart = 0 Then
					xnm1.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Xnm2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xnm2.Leave


		xnm2.Text = Trim$(xnm2.Text)
		Call Put_Data()

	End Sub

	''' <summary>
	''' Clears master_Position without rebuilding the list. The old entries stay visible, but a
	''' click on them matches no branch in List_mas_Click and only runs Put_Data.
	''' </summary>
	Private Sub Spnx_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles spnx.Enter
		master_Position = ""
		Call Set_Color("Xｽﾊﾟﾝ")

		If Len(Trim$(spnx.Text)) <= 0 Then
			spnx.Text = "　　"
		End If
		spnx.SelectAll()
	End Sub
	Private Sub Spnx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles spnx.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			' Up and Left both go to xnm1 rather than the preceding xnm2.
			If KeyCode = System.Windows.Forms.Keys.Up Then
				xnm1.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				uchx.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Right Then
				If spnx.SelectionStart = VB.Len(spnx.Text) Then
					uchx.Focus()
				End If
			End If
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If spnx.SelectionStart = 0 Then
					xnm1.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Spnx_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles spnx.Leave


		spnx.Text = Trim$(spnx.Text)
		Call Put_Data()

	End Sub
	''' <summary>
	''' Highlights the same X span labels as spnx and clears the position in the same way.
	''' </summary>
	Private Sub Uchx_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles uchx.Enter
		master_Position = ""
		Call Set_Color("Xｽﾊﾟﾝ")

		If Len(Trim$(uchx.Text)) <= 0 Then
			uchx.Text = "　　"
		End If
		uchx.SelectAll()
	End Sub
	Private Sub Uchx_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles uchx.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			If KeyCode = System.Windows.Forms.Keys.Up Then
				spnx.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				ynm1.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Right Then
				If uchx.SelectionStart = VB.Len(uchx.Text) Then
					ynm1.Focus()
				End If
			End If
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If uchx.SelectionStart = 0 Then
					xnm1.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Uchx_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles uchx.Leave


		uchx.Text = Trim$(uchx.Text)
		Call Put_Data()

	End Sub
	''' <summary>
	''' Same sequence as Xnm1_Enter, but with "Yｽﾊﾟﾝ1" for the color and "y1通り名" for the list.
	''' </summary>
	Private Sub Ynm1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ynm1.Enter
		master_Position = ""
		Call Set_Color("Yｽﾊﾟﾝ1")

		If Len(Trim$(ynm1.Text)) <= 0 Then
			ynm1.Text = "　　"
		End If
		ynm1.SelectAll()

		master_Position = "y1通り名"
		Call Set_List_master()

	End Sub
	Private Sub Ynm1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ynm1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			' Up and Left from ynm1 both return to xnm1.
			If KeyCode = System.Windows.Forms.Keys.Up Then
				xnm1.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				ynm2.Focus()
			End If


			If KeyCode = System.Windows.Forms.Keys.Right Then
				If ynm1.SelectionStart = VB.Len(ynm1.Text) Then
					ynm2.Focus()
				End If
			End If
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If ynm1.SelectionStart = 0 Then
					xnm1.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Ynm1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ynm1.Leave


		ynm1.Text = Trim$(ynm1.Text)
		Call Put_Data()

	End Sub
	''' <summary>
	''' Sets "y2通り名" after coloring, so clicks on the list fill ynm2.
	''' </summary>
	Private Sub Ynm2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ynm2.Enter
		master_Position = ""
		Call Set_Color("Yｽﾊﾟﾝ2")

		If Len(Trim$(ynm2.Text)) <= 0 Then
			ynm2.Text = "　　"
		End If
		ynm2.SelectAll()

		master_Position = "y2通り名"
		Call Set_List_master()
	End Sub
	Private Sub Ynm2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ynm2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			If KeyCode = System.Windows.Forms.Keys.Up Then
				ynm1.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				spny.Focus()
			End If
			If KeyCode = System.Windows.Forms.Keys.Right Then
				If ynm2.SelectionStart = VB.Len(ynm2.Text) Then
					spny.Focus()
				End If
			End If

			If KeyCode = System.Windows.Forms.Keys.Left Then
				If ynm2.SelectionStart = 0 Then
					ynm1.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Ynm2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ynm2.Leave

		ynm2.Text = Trim$(ynm2.Text)
		Call Put_Data()

	End Sub
	''' <summary>
	''' Clears the position as Spnx_Enter does and highlights the Y span labels.
	''' </summary>
	Private Sub Spny_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles spny.Enter
		master_Position = ""
		Call Set_Color("Yｽﾊﾟﾝ")

		If Len(Trim$(spny.Text)) <= 0 Then
			spny.Text = "　　"
		End If
		spny.SelectAll()
	End Sub
	Private Sub Spny_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles spny.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			' Up and Left go to ynm1, skipping ynm2.
			If KeyCode = System.Windows.Forms.Keys.Up Then
				ynm1.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				uchy.Focus()
			End If
			If KeyCode = System.Windows.Forms.Keys.Right Then
				If spny.SelectionStart = VB.Len(spny.Text) Then
					uchy.Focus()
				End If
			End If
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If spny.SelectionStart = 0 Then
					ynm1.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Spny_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles spny.Leave


		spny.Text = Trim$(spny.Text)
		Call Put_Data()

	End Sub
	''' <summary>
	''' Uses the same highlight as spny and leaves the list unchanged.
	''' </summary>
	Private Sub Uchy_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles uchy.Enter
		master_Position = ""
		Call Set_Color("Yｽﾊﾟﾝ")

		If Len(Trim$(uchy.Text)) <= 0 Then
			uchy.Text = "　　"
		End If
		uchy.SelectAll()
	End Sub
	Private Sub Uchy_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles uchy.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			If KeyCode = System.Windows.Forms.Keys.Up Then
				spny.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				gfu_L.Focus()
			End If
			If KeyCode = System.Windows.Forms.Keys.Right Then
				If uchy.SelectionStart = VB.Len(uchy.Text) Then
					gfu_L.Focus()
				End If
			End If
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If uchy.SelectionStart = 0 Then
					ynm1.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Uchy_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles uchy.Leave

		uchy.Text = Trim$(uchy.Text)
		Call Put_Data()

	End Sub
	''' <summary>
	''' Sets the position, rebuilds the girder list and colors the left label using the same string.
	''' A click on the list then writes into gfu_L.
	''' </summary>
	Private Sub Gfu_L_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gfu_L.Enter
		master_Position = "梁符号左"
		Call Set_List_master()
		Call Set_Color(master_Position)

		If Len(Trim$(gfu_L.Text)) <= 0 Then
			gfu_L.Text = "　　"
		End If
		gfu_L.SelectAll()
	End Sub
	Private Sub Gfu_L_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gfu_L.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			If KeyCode = System.Windows.Forms.Keys.Up Then
				spny.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				gyo_L.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Right Then
				If gfu_L.SelectionStart = VB.Len(gfu_L.Text) Then
					gyo_L.Focus()
				End If
			End If
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If gfu_L.SelectionStart = 0 Then
					spny.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub Gfu_L_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gfu_L.Leave

		gfu_L.Text = Trim$(gfu_L.Text)
		Call Put_Data()

	End Sub
	''' <summary>
	''' Keeps the "梁符号左" position but does not rebuild the list. A click on the girder list while
	''' here fills gfu_L, not gyo_L, and moves focus to gfu_L.
	''' </summary>
	Private Sub Gyo_L_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gyo_L.Enter
		master_Position = "梁符号左"
		Call Set_Color(master_Position)

		If Len(Trim$(gyo_L.Text)) <= 0 Then
			gyo_L.Text = "　　"
		End If
		gyo_L.SelectAll()
	End Sub
	Private Sub Gyo_L_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles gyo_L.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.End Then
			Me.Close()
		Else

			If KeyCode = System.Windows.Forms.Keys.Up Then
				gfu_L.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
				gfu_R.Focus()
			End If

			If KeyCode = System.Windows.Forms.Keys.Right Then
				If gyo_L.SelectionStart = VB.Len(gyo_L.Text) Then
					gfu_R.Focus()
				End If
			End If
			If KeyCode = System.Windows.Forms.Keys.Left Then
				If gyo_L.SelectionStart = 0 Then
					gfu_L.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Non-blank text is upper-cased, so "ab " becomes "AB". The text is then trimmed once more
	''' before Put_Data.
	''' </summary>
	Private Sub Gyo_L_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gyo_L.Leave

		If Len(Trim$(gyo_L.Text)) > 0 Then
			gyo_L.Text = Trim$(gyo_L.Text.ToUpper)
		End If

		gyo_L.Text = Trim$(gyo_L.Text)
		Call Put_Data()

	End Sub

	''' <summary>
	''' Mirrors Gfu_L_Enter for the right-hand girder: the list is rebuilt and a click fills gfu_R.
	''' </summary>
	Private Sub Gfu_R_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gfu_R.Enter
		master_Position = "梁符号右"
		Call Set_List_master()
		Call Set_Color(master_Position)

		If Len(Trim$(gfu_R.Text)) <= 0 Then
			gfu_R.Text = "　　"
		End If
		gfu_R.SelectAll()

	End Sub

End Class
