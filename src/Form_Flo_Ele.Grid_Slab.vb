' Drives the form's two editing grids, DataGridView_Cbe and DataGridView_Slb, and sizes the
' position grid from the two division-count boxes. Entering a cell records the grid and cell in
' shared fields, may pre-fill an empty cell, sets Tool_pos, then calls Set_List_master and
' repaints Pict1. The shared context menu reads Tool_pos to choose which grid its row add, copy,
' paste and delete act on. Copy and delete fill the shared buffer HiroiGrid_Select_y and its count
' HiroiGrid_Select_n, and paste inserts from that buffer. Ending an edit, pasting and deleting all
' end with a call to Put_data.
Option Explicit On
Imports System
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class Form_Flo_Ele
	Inherits System.Windows.Forms.Form

#Region "イベント"

#Region "床スラブグリッドビュー"
	'セルにフォーカスが取得した時に発生します。
	Private Sub DataGridView_Cbe_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Cbe.CellEnter
		' The two flags are kept opposite: entering a Cbe cell clears the Slb flag, and the Slb
		' handler does the reverse.
		Cbe_Pos_Flg = True
		Slb_Pos_Flg = False

		' These stored coordinates, not the event's row index, are what CellEndEdit later uses to
		' find the edited row.
		Grid_Cbe_Cell_X = DataGridView_Cbe.CurrentCellAddress.X
		Grid_Cbe_Cell_Y = DataGridView_Cbe.CurrentCellAddress.Y
		Tool_pos = "Cbe"
		DataGridView_Cbe.ImeMode = ImeMode.Off	'ﾏｳｽが動かせない場合がある。
		'移動床の場合(ver.1.1.3.1)
		If Len(Trim(DataGridView_Cbe.Item(0, Grid_Cbe_Cell_Y).Value)) > 0 And Len(Trim(DataGridView_Cbe.Item(Grid_Cbe_Cell_X, Grid_Cbe_Cell_Y).Value)) <= 0 Then

			' Pre-fill runs only when column 0 of the row has text and the entered cell is blank.
			' Column 2 copies column 1. Columns 3 and 4 get the opposite of column 1's first
			' letter; for example, column 1 "X2" gives "Y". Any other first letter leaves the cell
			' blank.
			Select Case Grid_Cbe_Cell_X
				Case 2
					DataGridView_Cbe.Item(2, Grid_Cbe_Cell_Y).Value = DataGridView_Cbe.Item(1, Grid_Cbe_Cell_Y).Value
				Case 3, 4
					If Len(Trim(DataGridView_Cbe.Item(1, Grid_Cbe_Cell_Y).Value)) > 0 Then
						If Mid(DataGridView_Cbe.Item(1, Grid_Cbe_Cell_Y).Value, 1, 1) = "X" Then
							DataGridView_Cbe.Item(Grid_Cbe_Cell_X, Grid_Cbe_Cell_Y).Value = "Y"
						ElseIf Mid(DataGridView_Cbe.Item(1, Grid_Cbe_Cell_Y).Value, 1, 1) = "Y" Then
							DataGridView_Cbe.Item(Grid_Cbe_Cell_X, Grid_Cbe_Cell_Y).Value = "X"
						End If
					End If
			End Select

			' Passing True makes the cell enter edit mode with its whole text selected, so typing
			' replaces the pre-filled value.
			DataGridView_Cbe.BeginEdit(True)	'編集可能なセルにしてから、編集モードに入らせる。
		End If
		'床ｽﾗﾌﾞ登録があり場合
		If Len(Trim(DataGridView_Cbe.Item(0, Grid_Cbe_Cell_Y).Value)) > 0 Then
			' For a registered row, columns 10 to 17 and 19 replace Tool_pos with a more specific
			' key, and any other column keeps "Cbe". The row menu handlers compare Tool_pos
			' against "Cbe" and "Slb" only.
			Select Case Grid_Cbe_Cell_X
				Case 10		'左端部配置
					Tool_pos = "Cbe_sig_L"
				Case 11		'右端部配置
					Tool_pos = "Cbe_sig_R"

				Case 12		'スターラップ筋配置
					Tool_pos = "Cbe_hyo"
				Case 13		'スターラップ筋始端中心
					Tool_pos = "Cbe_hyo_pos"

				Case 14		'帯筋指定
					Tool_pos = "Cbe_tai"
				Case 15		'帯筋配置始端間隔
					Tool_pos = "Cbe_tai_pos"
				Case 16		'帯筋配置終端間隔
					Tool_pos = "Cbe_tai_ten"

				Case 17		'左端部上筋中心間隔
					Tool_pos = "Cbe_jnt_L"
				Case 19		'右端部上筋中心間隔
					Tool_pos = "Cbe_jnt_R"
			End Select
		End If
		' Runs after the flags, cell fields and Tool_pos have all been set for the entered cell.
		Set_List_master()
		Pict1.Invalidate()
	End Sub
	Private Sub DataGridView_Cbe_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Cbe.CellEndEdit
		' When Edit_On_New_Row returns True, this handler stops and the copy-down step and
		' Put_data are skipped.
		If Edit_On_New_Row(DataGridView_Cbe, e, AddressOf DataGridView_Cbe_CellEndEdit) Then Exit Sub
		' Mid with a start of 1 and no length returns the whole string, so this matches only a
		' cell that holds exactly "*". Row 0 is excluded because it has no row above. For example,
		' typing "*" in row 3 copies every column of row 2 into row 3, overwriting the "*".
		If Mid(DataGridView_Cbe.Item(0, Grid_Cbe_Cell_Y).Value, 1) = "*" And Grid_Cbe_Cell_Y > 0 Then
			Dim n As Integer
			For n = 0 To Grid_Cbe_Col_n
				DataGridView_Cbe.Item(n, Grid_Cbe_Cell_Y).Value = DataGridView_Cbe.Item(n, Grid_Cbe_Cell_Y - 1).Value
			Next
		End If

		Put_data()	'階、節点&部材要素のデータをｸﾞﾘｯﾄﾞ表に書く(ver.1.1.3.1)

	End Sub
	Private Sub DataGridView_Cbe_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView_Cbe.KeyDown
		' End closes the form, Home moves focus to bfu, and Return is turned into a Tab so Enter
		' steps to the next cell.
		If e.KeyCode = Keys.End Then
			Call Close()
		ElseIf e.KeyCode = Keys.Home Then
			Call bfu.Focus()

		ElseIf e.KeyCode = Keys.Return Then		'ﾘﾀｰﾝ
			e.Handled = True			'ｼｽﾃﾑの不可音をならなくする。効果があるか不明
			' Sends a Tab key to the focused grid.
			System.Windows.Forms.SendKeys.Send("{TAB}")
		End If
	End Sub

	Private Sub DataGridView_Slb_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Slb.CellEnter
		Cbe_Pos_Flg = False
		Slb_Pos_Flg = True

		Grid_Slb_Cell_X = DataGridView_Slb.CurrentCellAddress.X
		Grid_Slb_Cell_Y = DataGridView_Slb.CurrentCellAddress.Y
		DataGridView_Slb.ImeMode = ImeMode.Off
		'移動床の場合(ver.1.1.2.0)
		If Len(Trim(DataGridView_Slb.Item(0, Grid_Slb_Cell_Y).Value)) > 0 And Len(Trim(DataGridView_Slb.Item(Grid_Slb_Cell_X, Grid_Slb_Cell_Y).Value)) <= 0 Then

			' Unlike the Cbe grid, slab pre-fill is fixed by column alone: columns 1 and 2 get
			' "X", and columns 3 and 4 get "Y".
			Select Case Grid_Slb_Cell_X
				Case 1, 2
					DataGridView_Slb.Item(Grid_Slb_Cell_X, Grid_Slb_Cell_Y).Value = "X"
				Case 3, 4
					DataGridView_Slb.Item(Grid_Slb_Cell_X, Grid_Slb_Cell_Y).Value = "Y"
			End Select

			DataGridView_Slb.BeginEdit(True)	'編集可能なセルにしてから、編集モードに入らせる。
		End If
		' Always plain "Slb", so the row menu handlers act on this grid whichever column was
		' entered.
		Tool_pos = "Slb"
		Set_List_master()
		Pict1.Invalidate()
	End Sub
	Private Sub DataGridView_Slb_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Slb.CellEndEdit
		If Edit_On_New_Row(DataGridView_Slb, e, AddressOf DataGridView_Slb_CellEndEdit) Then Exit Sub
		' Same exact-"*" copy-down rule as the Cbe grid, using Grid_Slb_Col_n as the last copied
		' column.
		If Mid(DataGridView_Slb.Item(0, Grid_Slb_Cell_Y).Value, 1) = "*" And Grid_Slb_Cell_Y > 0 Then
			Dim n As Integer
			For n = 0 To Grid_Slb_Col_n
				DataGridView_Slb.Item(n, Grid_Slb_Cell_Y).Value = DataGridView_Slb.Item(n, Grid_Slb_Cell_Y - 1).Value
			Next
		End If

		Put_data()	'階、節点&部材要素のデータをｸﾞﾘｯﾄﾞ表に書く(ver.1.1.3.1)

	End Sub
	Private Sub DataGridView_Slb_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView_Slb.KeyDown
		If e.KeyCode = Keys.End Then
			Call Close()
		ElseIf e.KeyCode = Keys.Home Then
			Call bfu.Focus()

		ElseIf e.KeyCode = Keys.Return Then			'ﾘﾀｰﾝ
			e.Handled = True		'ｼｽﾃﾑの不可音をならなくする。効果があるか不明
			System.Windows.Forms.SendKeys.Send("{TAB}")
		End If
	End Sub
#End Region

#Region "割付け数"
	'割付け数X
	Private Sub Bun_x_TextChanged(sender As Object, e As System.EventArgs) Handles Bun_x.TextChanged
		' Either count box changing rebuilds the position grid's rows.
		Call Set_DataGridview_pos_Row()	'位置のｸﾞﾘｯﾄﾞビュー列数設定
	End Sub
	'割付け数Y
	Private Sub Bun_y_TextChanged(sender As Object, e As System.EventArgs) Handles Bun_y.TextChanged
		Call Set_DataGridview_pos_Row()	'位置のｸﾞﾘｯﾄﾞビュー列数設定
	End Sub

	'位置のｸﾞﾘｯﾄﾞビュー列数設定
	Private Sub Set_DataGridview_pos_Row()
		Dim bun_n As Integer
		Dim bun_xn As Integer = Val(Bun_x.Text)
		Dim bun_yn As Integer = Val(Bun_y.Text)
		' Val returns 0 for blank or non-numeric text, so the grid is left untouched until both
		' counts are positive.
		If bun_xn <= 0 Or bun_yn <= 0 Then Exit Sub

		' The row count is the larger of the two counts. For example, X=3 and Y=5 give 5 rows.
		' Column 0 keeps the default colour on rows 0 and 1 and is greyed on rows 2 to 4, and
		' column 1 is greyed only on row 4.
		bun_n = System.Math.Max(bun_xn, bun_yn)


		Dim row_n As Integer

		'行数は割り付け数(X,Yの大きいほう)に設定する
		With DataGridView_Pos
			.RowCount = bun_n

			' Every row is reset to the default colour first, so grey left from a larger earlier
			' count is cleared before the new ranges are greyed.
			For row_n = 0 To DataGridView_Pos.RowCount - 1
				DataGridView_Pos.Item(0, row_n).Style.BackColor = System.Drawing.Color.Empty
				DataGridView_Pos.Item(1, row_n).Style.BackColor = System.Drawing.Color.Empty
			Next

			'X方向
			For row_n = bun_xn - 1 To DataGridView_Pos.RowCount - 1
				DataGridView_Pos.Item(0, row_n).Style.BackColor = System.Drawing.SystemColors.Control
			Next

			'Y方向
			For row_n = bun_yn - 1 To DataGridView_Pos.RowCount - 1
				DataGridView_Pos.Item(1, row_n).Style.BackColor = System.Drawing.SystemColors.Control
			Next
		End With
	End Sub
#End Region

	Private Sub DataGridView_Grid_MouseUp(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView_Cbe.MouseUp
		' MouseButtons.Right is &H200000, so integer division by &H100000 gives 2 for the right
		' button and 1 for the left.
		Dim eMB As Short = eventArgs.Button \ &H100000
		Dim eKM As Short = CInt(System.Windows.Forms.Control.ModifierKeys) \ &H10000
		Dim ePos As System.Drawing.Point

		' Only a right-button release opens the menu. Its four row items are enabled only when at
		' least one cell is selected in this grid.
		If eMB = 2 Then
			'ｺﾝﾃｸｽﾄ・メニューの設定
			ePos = System.Windows.Forms.Control.MousePosition

			'DataGridView_Cbeで選択されているセル数を取得
			If DataGridView_Cbe.GetCellCount(System.Windows.Forms.DataGridViewElementStates.Selected) <= 0 Then
				'ｺﾝﾃｸｽﾄ・ﾒﾆｭｰの使用不可設定
				行追加100ToolStripMenuItem.Enabled = False
				行コピー100ToolStripMenuItem.Enabled = False
				行貼付け100ToolStripMenuItem.Enabled = False
				行削除100ToolStripMenuItem.Enabled = False
			Else
				'ｺﾝﾃｸｽﾄ・ﾒﾆｭｰの使用可設定
				行追加100ToolStripMenuItem.Enabled = True
				行コピー100ToolStripMenuItem.Enabled = True
				行貼付け100ToolStripMenuItem.Enabled = True
				行削除100ToolStripMenuItem.Enabled = True
			End If
			' MousePosition is in screen coordinates, which is what this Show overload expects.
			ContextMenuStrip_Grid.Show(ePos)		'ｺﾝﾃｸｽﾄ・ﾒﾆｭｰの表示

		End If
	End Sub
	''' <summary>
	''' Same right-click menu logic for the slab grid. Both grids share ContextMenuStrip_Grid, and
	''' Tool_pos decides which grid it acts on.
	''' </summary>
	Private Sub DataGridView_Slb_MouseUp(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView_Slb.MouseUp
		Dim eMB As Short = eventArgs.Button \ &H100000
		Dim eKM As Short = CInt(System.Windows.Forms.Control.ModifierKeys) \ &H10000
		Dim ePos As System.Drawing.Point
		If eMB = 2 Then
			'ｺﾝﾃｸｽﾄ・メニューの設定
			ePos = System.Windows.Forms.Control.MousePosition
			If DataGridView_Slb.GetCellCount(System.Windows.Forms.DataGridViewElementStates.Selected) <= 0 Then
				'ｺﾝﾃｸｽﾄ・ﾒﾆｭｰの使用不可設定
				行追加100ToolStripMenuItem.Enabled = False
				行コピー100ToolStripMenuItem.Enabled = False
				行貼付け100ToolStripMenuItem.Enabled = False
				行削除100ToolStripMenuItem.Enabled = False
			Else
				'ｺﾝﾃｸｽﾄ・ﾒﾆｭｰの使用可設定
				行追加100ToolStripMenuItem.Enabled = True
				行コピー100ToolStripMenuItem.Enabled = True
				行貼付け100ToolStripMenuItem.Enabled = True
				行削除100ToolStripMenuItem.Enabled = True
			End If
			ContextMenuStrip_Grid.Show(ePos)		'ｺﾝﾃｸｽﾄ・ﾒﾆｭｰの表示

		End If
	End Sub
	'行ヘッダー色抹消
	Private Sub DataGridView_Pos_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView_Pos.CellPainting
		'列ﾍｯﾀﾞｰでない場合（行ヘッダーでない場合）は、抜ける
		If e.ColumnIndex >= 0 Or e.RowIndex < 0 Then
			' Only row-header cells, with column -1 and a row of 0 or more, are custom drawn here;
			' every other cell keeps default painting.
			Exit Sub
		End If

		'セルを描画する
		e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

		'行ヘッダーに行の番号を描く
		Dim rect As Rectangle = e.CellBounds
		' The bounds are inset by 2 pixels, and the 1-based row number is drawn right-aligned and
		' vertically centred.
		rect.Inflate(-2, -2)
		TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, rect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

		' Marking the event handled stops the grid from painting the header again over the drawn
		' number.
		e.Handled = True	'連続（複数）選択色のとき
	End Sub
	Private Sub DataGridView_Cbe_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView_Cbe.CellPainting
		'列ﾍｯﾀﾞｰでない場合（行ヘッダーでない場合）は、抜ける
		If e.ColumnIndex >= 0 Or e.RowIndex < 0 Then
			Exit Sub
		End If

		'セルを描画する
		e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

		'行ヘッダーに行の番号を描く
		Dim rect As Rectangle = e.CellBounds
		rect.Inflate(-2, -2)
		' Same 1-based row numbering as the position grid.
		TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, rect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

		e.Handled = True	'連続（複数）選択色のとき
	End Sub
	Private Sub DataGridView_Slb_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView_Slb.CellPainting
		'列ﾍｯﾀﾞｰでない場合（行ヘッダーでない場合）は、抜ける
		If e.ColumnIndex >= 0 Or e.RowIndex < 0 Then
			Exit Sub
		End If

		'セルを描画する
		e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

		'行ヘッダーに行の番号を描く
		Dim rect As Rectangle = e.CellBounds
		rect.Inflate(-2, -2)
		' Same header numbering for the slab grid.
		TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, rect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

		e.Handled = True	'連続（複数）選択色のとき
	End Sub

	'追加-行
	Private Sub 行追加100ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 行追加100ToolStripMenuItem.Click
		Select Case Tool_pos
			Case "Cbe"
				' Inserts a blank row at the current row's index, which pushes the current row
				' down one place.
				DataGridView_Cbe.Rows.Insert(DataGridView_Cbe.CurrentCell.RowIndex)
				Dim Row_Select As Integer = DataGridView_Cbe.CurrentCell.RowIndex - 1
				If Row_Select < 0 Then Exit Sub
			Case "Slb"
				DataGridView_Slb.Rows.Insert(DataGridView_Slb.CurrentCell.RowIndex)
		End Select
	End Sub

	'コピー一行(ver.1.1.4.0)
	Private Sub 行コピー100ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 行コピー100ToolStripMenuItem.Click
		Dim nCNT As Short
		Dim rCNT As Short

		' Because cell entry can set sub-keys such as "Cbe_sig_L", copying does nothing after
		' entering Cbe columns 10 to 17 or 19.
		If Tool_pos <> "Cbe" And Tool_pos <> "Slb" Then Exit Sub

		'選択行数を取得する
		Select Case Tool_pos
			Case "Cbe"
				HiroiGrid_Select_n = DataGridView_Cbe.Rows.GetRowCount(DataGridViewElementStates.Selected)
			Case "Slb"
				HiroiGrid_Select_n = DataGridView_Slb.Rows.GetRowCount(DataGridViewElementStates.Selected)
		End Select

		'動的SELECT行データ配列 HiroiGrid_Select_y を確保
		ReDim HiroiGrid_Select_y(DataGrid_Col_max_n + 10, HiroiGrid_Select_n)

		' The buffer is indexed (column, row). Rows are stored in the order SelectedRows
		' enumerates them, starting at buffer row 0.
		rCNT = 0
		Select Case Tool_pos
			Case "Cbe"
				For Each row As DataGridViewRow In DataGridView_Cbe.SelectedRows
					For nCNT = 0 To Grid_Cbe_Col_n
						HiroiGrid_Select_y(nCNT, rCNT) = DataGridView_Cbe.Item(nCNT, row.Index).Value
					Next
					rCNT += 1
				Next row
			Case "Slb"
				For Each row As DataGridViewRow In DataGridView_Slb.SelectedRows
					For nCNT = 0 To Grid_Slb_Col_n
						HiroiGrid_Select_y(nCNT, rCNT) = DataGridView_Slb.Item(nCNT, row.Index).Value
					Next
					rCNT += 1
				Next row
		End Select

	End Sub

	'貼付け(挿入)ます-行(ver.1.1.5.0)
	Private Sub 行貼付け101ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 行貼付け100ToolStripMenuItem.Click
		Dim nCNT As Short
		Dim rCNT As Short
		Dim Row_Select As Integer

		' The count comes from the last copy or delete, so a paste can reinsert rows that were
		' deleted.
		If HiroiGrid_Select_n <= 0 Then
			smsg = "<コピー元の行>が指定されていません。"
			ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
		Else
			smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
			ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
			If ans = MsgBoxResult.Yes Then
				Row_Select = 0
				Select Case Tool_pos
					Case "Cbe"
						Row_Select = DataGridView_Cbe.CurrentCell.RowIndex()
					Case "Slb"
						Row_Select = DataGridView_Slb.CurrentCell.RowIndex()
				End Select

				' The buffer is walked from its last row to row 0, and each row is inserted below
				' the one before. For example, with two buffered rows and current row 4, buffer
				' row 1 lands at 4 and buffer row 0 at 5, so the order is reversed.
				For rCNT = HiroiGrid_Select_n - 1 To 0 Step -1
					Select Case Tool_pos
						Case "Cbe"
							DataGridView_Cbe.Rows.Insert(Row_Select)
							For nCNT = 0 To Grid_Cbe_Col_n
								DataGridView_Cbe.Item(nCNT, Row_Select).Value = HiroiGrid_Select_y(nCNT, rCNT)
							Next
						Case "Slb"
							DataGridView_Slb.Rows.Insert(Row_Select)
							For nCNT = 0 To Grid_Slb_Col_n
								DataGridView_Slb.Item(nCNT, Row_Select).Value = HiroiGrid_Select_y(nCNT, rCNT)
							Next
					End Select
					Row_Select += 1
				Next

			ElseIf ans = MsgBoxResult.No Then

			End If

			' Put_data runs after any answer, including No and Cancel.
			Call Put_data()	'階、節点&部材要素のデータをｸﾞﾘｯﾄﾞ表に書く(ver.1.1.3.1)

		End If
	End Sub

	'削除-行(ver.1.1.5.0)
	Private Sub 行削除100ToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles 行削除100ToolStripMenuItem.Click
		Dim nCNT As Integer
		Dim Row_Select As Integer
		Dim tmp_Select As Integer

		' Deleting also copies each removed row into the shared buffer, so a later paste can
		' restore it.
		smsg = "<選択行>を削除します。よろしいですか？"

		ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
		If ans = MsgBoxResult.Yes Then
			'選択行数を取得する
			Select Case Tool_pos
				Case "Cbe"
					HiroiGrid_Select_n = DataGridView_Cbe.Rows.GetRowCount(DataGridViewElementStates.Selected)
				Case "Slb"
					HiroiGrid_Select_n = DataGridView_Slb.Rows.GetRowCount(DataGridViewElementStates.Selected)
			End Select

			'動的SELECT行データ配列 HiroiGrid_Select_y を確保
			ReDim HiroiGrid_Select_y(DataGrid_Col_max_n, HiroiGrid_Select_n)

			' Here the buffer is sized by DataGrid_Col_max_n without the 10 extra columns that
			' copy adds.
			tmp_Select = 0
			Select Case Tool_pos
				Case "Cbe"

					' With Resume Next, an error inside the loop is skipped and execution
					' continues at the next statement.
					On Error Resume Next

					For Each row As DataGridViewRow In DataGridView_Cbe.SelectedRows
						For Row_Select = 0 To Grid_Cbe_Col_n
							HiroiGrid_Select_y(Row_Select, tmp_Select) = DataGridView_Cbe.Item(Row_Select, row.Index).Value
						Next
						' Each row's values are read into the buffer before it is removed. The Slb
						' branch increments before removing, and this has the same effect on the
						' buffer.
						DataGridView_Cbe.Rows.Remove(DataGridView_Cbe.Rows(row.Index))
						tmp_Select += 1
					Next row

				Case "Slb"
					On Error Resume Next

					For Each row As DataGridViewRow In DataGridView_Slb.SelectedRows
						For Row_Select = 0 To Grid_Slb_Col_n
							HiroiGrid_Select_y(Row_Select, tmp_Select) = DataGridView_Slb.Item(Row_Select, row.Index).Value
						Next
						tmp_Select += 1
						DataGridView_Slb.Rows.Remove(DataGridView_Slb.Rows(row.Index))
					Next row

			End Select
		ElseIf ans = MsgBoxResult.No Then
		End If

		' Runs whatever the answer was, as in paste.
		Call Put_data()	'階、節点&部材要素のデータをｸﾞﾘｯﾄﾞ表に書く(ver.1.1.3.1)

	End Sub

#End Region	'イベント

End Class
