' Edits a 12-column grid of 地業 rows that is loaded from and saved to mas_Chigyou.dat in the
' current data directory. On load the form formats the grid, reads the 工種 master and keeps only
' names whose category contains "RC", reads the unit master, then fills the grid from the file;
' FormClosed writes the grid back. Entering a cell fills List_mas with candidate values for that
' column, and clicking an item writes it into the cell recorded on entry. A context menu inserts,
' copies, pastes and deletes rows through a shared copy buffer, and two buttons copy the data file
' to or from the master directory.
Option Strict Off
Option Explicit On

Public Class Form_Mas_Chigyou
	Dim Taitol As String = "地業"
	Dim ans As MsgBoxResult
	Dim smsg As String = ""
    Dim kek As Double
	Dim smst As String
	Dim Data_path As String

	Dim wk_ksy_n As Integer
	''' <summary>
	''' Names of 工種 whose category contains "RC", filled on load and offered as choices for column
	''' 1.
	''' </summary>
	Dim wk_ksy_nam() As String

    ''' <summary>
    ''' Highest column index, not a column count: every loop runs 0 To 11, which covers 12 columns.
    ''' </summary>
    Dim Grid301_Col_n As Short = 11
    '*** 2020 ADD START Excel指定可能とする
    Dim DataGrid301_Select_n As Integer                                                 '範囲指定行数
    ''' <summary>
    ''' Buffer indexed (column, row), filled by row copy or row delete and read by row paste;
    ''' DataGrid301_Select_n is the number of rows it holds.
    ''' </summary>
    Dim DataGrid301_Select_y(,) As String                                               ' 範囲指定データー
    '*** 2020 ADD START Excel指定可能とする
    Dim DataGrid301_Cell_X As Integer
    ''' <summary>
    ''' Cell position saved on CellEnter; List_mas_Click writes into this cell, and CellEndEdit
    ''' reads its column 0 value.
    ''' </summary>
    Dim DataGrid301_Cell_Y As Integer
	Private Sub Form_Mas_Chigyou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.Visible = True
		Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
		Me.ImeMode = Windows.Forms.ImeMode.Off
		Menu_Rock_On()
		Data_path = Data_Dir & "\mas_Chigyou.dat"
		Call Set_DataGrid_Format()
		'*** 工種ﾏｽﾀｰ取得
		Dim Msg As String = ""
		' If the master read reports a message, loading stops here, so the unit master and the
		' data file are not read and the grid stays empty.
		Call Get_Koj_Syu_master(Msg)
		If Len(Trim(Msg)) > 0 Then
			smsg = Msg & "工種ﾏｽﾀｰを確認ください。"
			ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
			Exit Sub
		End If

		' Two passes: the first counts the "RC" entries and the second copies their names. The
		' array's upper bound equals the count, so one slot is left over; with 3 matches, slots
		' 0-2 are filled and slot 3 stays empty, which Set_List_master skips.
		Dim r As Short = 0
		wk_ksy_n = 0
		ReDim wk_ksy_nam(wk_ksy_n)
		For r = 0 To mas_Koj_syu_n
			If InStr(1, mas_Koj_syu_kbn(r), "RC") <> 0 Then
				wk_ksy_n += 1
			End If
		Next
		ReDim wk_ksy_nam(wk_ksy_n)
		Dim n As Short = 0
		For r = 0 To mas_Koj_syu_n
			If InStr(1, mas_Koj_syu_kbn(r), "RC") <> 0 Then
				wk_ksy_nam(n) = mas_Koj_syu_nam(r)
				n += 1
			End If
		Next

		Call Get_Tani_master()
		Call Get_Data()


	End Sub

	Private Sub Form_Mas_Chigyou_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Call Put_Data()
		Call Menu_Rock_Off()
	End Sub
	''' <summary>
	''' Runs only when the file exists and is not empty. Each line is split by Line_Analysis_IO into
	''' fields 0-15, and fields 0-11 go into a new grid row. Lines whose first field is blank are
	''' skipped, so r counts only the rows actually added.
	''' </summary>
	Private Sub Get_Data()
		If Len(Dir(Data_path, FileAttribute.Normal)) > 0 Then
			If FileLen(Data_path) > 0 Then
				FileOpen(1, Data_path, OpenMode.Input)
				Dim ln_n As Short = 15
				Dim ln(ln_n) As Object
				Dim wk_data As String = ""
				Dim r As Integer = 0
                ' Clearing first makes a reload from Button_Master_Get replace the rows instead of
                ' appending to them.
                DataGridView301.Rows.Clear()
				Do Until EOF(1)
					wk_data = LineInput(1)
					' Resetting the array per line keeps fields from a longer previous line from
					' leaking into a shorter one.
					ReDim ln(ln_n)
					Call Line_Analysis_IO(wk_data, ln, ln_n)
					If Len(Trim(ln(0))) > 0 Then
                        DataGridView301.Rows.Add()
                        For j As Short = 0 To Grid301_Col_n
                            DataGridView301(j, r).Value = ln(j)
                        Next
                        r += 1
                    End If
				Loop
				FileClose(1)
			End If
		End If
	End Sub
	''' <summary>
	''' Rewrites the whole file. Rows with a blank column 0, including the empty new row, are
	''' dropped. The 12 trimmed cells are joined with Ele_k, the layout Get_Data reads back.
	''' </summary>
	Private Sub Put_Data()
		FileOpen(101, Data_path, OpenMode.Output)
		Dim lin As String = ""
		For r As Short = 0 To DataGridView301.RowCount - 1	'行
			If Len(Trim(DataGridView301(0, r).Value)) > 0 Then
				lin = Trim(DataGridView301(0, r).Value)
				For c As Short = 1 To Grid301_Col_n	'列
					lin = lin & Ele_k & Trim(DataGridView301(c, r).Value)
				Next
				PrintLine(101, lin)
			End If
		Next
		FileClose(101)

	End Sub
	''' <summary>
	''' Disabling sorting keeps the rows in file order, which Put_Data writes back unchanged.
	''' </summary>
	Private Sub Set_DataGrid_Format()
        For r As Short = 0 To Grid301_Col_n
            DataGridView301.Columns(r).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView301.Columns(r).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        DataGridView301.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView301.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView301.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView301.Columns(3).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView301.Columns(6).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(7).DefaultCellStyle.BackColor = Color.LightGray
    End Sub

    ''' <summary>
    ''' Typing "*" in column 0 of any row below the first replaces all 12 cells of that row,
    ''' including the "*", with the row above. For example, "*" in row 4 copies row 3 into row 4.
    ''' </summary>
    Private Sub DataGridView301_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView301.CellEndEdit
        If Edit_On_New_Row(DataGridView301, e, AddressOf DataGridView301_CellEndEdit) Then Exit Sub
        If DataGridView301.CurrentCellAddress.Y > 0 Then
            If DataGridView301.CurrentCellAddress.X = 0 Then
                If Trim(DataGridView301(0, DataGrid301_Cell_Y).Value) = "*" Then
                    For r As Short = 0 To Grid301_Col_n
                        DataGridView301(r, DataGridView301.CurrentCellAddress.Y).Value = DataGridView301(r, DataGridView301.CurrentCellAddress.Y - 1).Value
                    Next
                End If
            End If
        End If

    End Sub

    Private Sub DataGridView301_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting
        ' A negative column index is the row header, and RowIndex >= 0 excludes the top-left
        ' corner cell. The header shows a 1-based row number, right-aligned and inset 2 pixels,
        ' and Handled stops the default painting.
        If e.ColumnIndex < 0 And 0 <= e.RowIndex Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rct As Rectangle = e.CellBounds
            rct.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, rct, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If
    End Sub


    Private Sub 行追加301ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加301ToolStripMenuItem.Click
        ' Inserts an empty row above the current row.
        DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
    End Sub
    Private Sub 行コピー301ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        '*** 2020 ADD START Excel指定可能とする
        DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' The upper bound equals the selected count, leaving one spare row. The rows are stored in
        ' the order the SelectedRows collection returns them.
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
        Dim r As Short
        Dim c As Short
        r = 0
        For Each row As DataGridViewRow In DataGridView301.SelectedRows
            ' 指定行の各列のデーターを取得
            For c = 0 To Grid301_Col_n
                DataGrid301_Select_y(c, r) = DataGridView301(c, row.Index).Value
            Next

            r += 1
        Next

        '*** 2020 ADD END Excel指定可能とする
    End Sub

    ''' <summary>
    ''' Refuses to run until a copy or delete has filled the buffer. Cancel falls through and does
    ''' nothing, just like No.
    ''' </summary>
    Private Sub 行貼付け301ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付け301ToolStripMenuItem.Click
        '*** 2020 ADD START Excel指定可能とする
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Dim c, r As Short
            Dim ln As Integer = 0
            ln = DataGridView301.CurrentCell.RowIndex
            ' Buffer rows are inserted from last to first while ln moves down. With buffer rows
            ' A(0) and B(1) pasted at row 5, row 5 becomes B, row 6 becomes A, and the old row 5
            ' moves to row 7.
            For r = DataGrid301_Select_n - 1 To 0 Step -1                       ' 保持していた行数分Loop
                DataGridView301.Rows.Insert(ln)     ' 選択行の位置に１行INSERT

                For c = 0 To Grid301_Col_n                                      ' 各列Loop
                    DataGridView301(c, ln).Value = DataGrid301_Select_y(c, r) ' 保持していた列のデーターをコピー
                Next
                ln = ln + 1
            Next

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
        '*** 2020 ADD END Excel指定可能とする
    End Sub

    ''' <summary>
    ''' Each deleted row is saved into the copy buffer before it is removed, so a later paste can
    ''' put the rows back.
    ''' </summary>
    Private Sub 行削除301ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除301ToolStripMenuItem.Click
        '*** 2020 ADD START Excel指定可能とする
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
            Dim r As Integer
            Dim c As Integer
            r = 0
            ' Any error inside the loop is ignored and execution continues with the next
            ' statement.
            On Error Resume Next
            For Each row As DataGridViewRow In DataGridView301.SelectedRows
                If row.IsNewRow Then Continue For
                ' 指定行の各列のデーターを取得
                For c = 0 To Grid301_Col_n
                    DataGrid301_Select_y(c, r) = DataGridView301(c, row.Index).Value
                Next
                r += 1
                DataGridView301.Rows.Remove(DataGridView301.Rows(row.Index))
            Next
            ' Resets the count to the rows actually stored, since the skipped new row is not
            ' counted.
            DataGrid301_Select_n = r
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

        '*** 2020 ADD END Excel指定可能とする
	End Sub
    Private Sub DataGridView301_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView301.MouseUp
        ' Integer division maps MouseButtons.Left (&H100000) to 1 and MouseButtons.Right
        ' (&H200000) to 2.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim mp As Point

        If Button = 2 Then
            mp = Control.MousePosition
            ' The row menu items are enabled only when at least one cell is selected, and the menu
            ' opens at the screen position of the mouse.
            If DataGridView301.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加301ToolStripMenuItem.Enabled = True
                行コピー301ToolStripMenuItem.Enabled = True
                行貼付け301ToolStripMenuItem.Enabled = True
                行削除301ToolStripMenuItem.Enabled = True
            Else
                行追加301ToolStripMenuItem.Enabled = False
                行コピー301ToolStripMenuItem.Enabled = False
                行貼付け301ToolStripMenuItem.Enabled = False
                行削除301ToolStripMenuItem.Enabled = False
            End If
            ContextMenuStrip301.Show(mp)
        End If
    End Sub

    ''' <summary>
    ''' Records the entered cell and rebuilds the choice list for its column.
    ''' </summary>
    Private Sub DataGridView301_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        DataGridView301.ImeMode = Windows.Forms.ImeMode.Off
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y
        Call Set_List_master()

    End Sub

    Private Sub DataGridView301_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView301.KeyDown
        ' Insert adds an empty row above the current row. Enter is swallowed and replaced by Tab,
        ' so the cursor moves to the next cell instead of the next row.
        If e.KeyData = Windows.Forms.Keys.Insert Then
            DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
        Else
            If e.KeyCode = Windows.Forms.Keys.Enter Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The list is cleared on every cell entry and refilled in the order given. Column 0 gets three
    ''' kinds, column 1 the "RC" 工種 names, columns 2 and 11 fixed 地業 items, and column 6 the first
    ''' field of each unit-master row. Columns 3-5 and any other column leave the list empty.
    ''' </summary>
    Private Sub Set_List_master()
		Dim r As Short = 0
		List_mas.Sorted = False
		List_mas.Items.Clear()
		Select Case DataGridView301.CurrentCellAddress.X
			Case 0
				List_mas.Items.Add("材料")
				List_mas.Items.Add("材工")
				List_mas.Items.Add("その他")
			Case 1
				For r = 0 To wk_ksy_n
					If Len(Trim(wk_ksy_nam(r))) > 0 Then
						List_mas.Items.Add(wk_ksy_nam(r))
					End If
				Next r
			Case 2
				List_mas.Items.Add("砂地業")
				List_mas.Items.Add("砕石地業")
				List_mas.Items.Add("防湿ｼｰﾄ敷き")
				List_mas.Items.Add("断熱材")
			Case 6
				For r = 0 To mas_Tan_n
					If Len(Trim(mas_Tan_nam(r, 0))) > 0 Then
						List_mas.Items.Add(mas_Tan_nam(r, 0))
					End If
				Next r
			Case 11
				List_mas.Items.Add("砂地業")
				List_mas.Items.Add("砕石地業")
				List_mas.Items.Add("土間下断熱材")
				List_mas.Items.Add("土間下防湿ｼｰﾄ")
			Case 3
			Case 4
			Case 5
		End Select
	End Sub

	''' <summary>
	''' Writes the trimmed item text into the cell recorded on CellEnter; a click with no selected
	''' item does nothing.
	''' </summary>
	Private Sub List_mas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List_mas.Click
		If List_mas.SelectedIndex < 0 Then
			Exit Sub
		End If
        DataGridView301.Item(DataGrid301_Cell_X, DataGrid301_Cell_Y).Value = Trim(List_mas.Items(List_mas.SelectedIndex))
	End Sub

	Private Sub Button_Master_Put_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Master_Put.Click
		Dim msg As String
		Dim ans As MsgBoxResult
        Dim mas_Data_path As String = Master_Dir & "\mas_Chigyou.dat"
		' 現在の表示している項目の登録のみ
        If DataGridView301.RowCount <= 1 Then
			msg = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
			ans = MessageBox.Show(msg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
			Exit Sub
		End If
		msg = "既存の<地業ﾏｽﾀｰ>を上書きします。よろしいですか？"
		ans = MessageBox.Show(msg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
		If ans = MsgBoxResult.Yes Then
			' The grid is saved first so the file copied to the master directory matches what is
			' on screen.
			Call Put_Data()
            FileCopy(Data_path, mas_Data_path)
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

	Private Sub Button_Master_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Master_Get.Click
		Dim msg As String
		Dim ans As MsgBoxResult
        Dim mas_Data_path As String = Master_Dir & "\mas_Chigyou.dat"
        If Len(Dir(mas_Data_path, FileAttribute.Normal)) <= 0 Then
			msg = "<地業ﾏｽﾀｰ>が見当たりません。処理中止します。"
			ans = MessageBox.Show(msg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
			Exit Sub
		End If
		msg = "<地業ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
		ans = MessageBox.Show(msg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
		If ans = MsgBoxResult.Yes Then
            ' The master file overwrites the local data file, and the reload then replaces all
            ' grid rows.
            FileCopy(mas_Data_path, Data_path)
            Call Get_Data()
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Shows message with an OK-only button and taitl as the title.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

End Class
