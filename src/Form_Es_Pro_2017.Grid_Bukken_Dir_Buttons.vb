' Lists, selects and edits the project folders under the work folder, and saves the form's folder
' and option settings. Set_DataGridView adds one row per subfolder, fills columns 2 to 5 from that
' folder's data file, and preselects the row whose path equals Label_Data_Dir. Clicking a row
' makes its folder the current data folder, saves the settings and calls Set_Current_Dir. Editing
' the name cell can create a new folder, while editing columns 2 and up rewrites the data file.
' State passes through form-level fields such as Data_Dir, Data_Nam and DataGrid1_Cell_Y, and
' every file access uses file number 1, so each open must be closed before the next one.
Partial Friend Class Form_Es_Pro_2017
	Inherits System.Windows.Forms.Form
	
	Private Sub Set_DataGridView()
		Dim wMsg As String
		Dim wFlg As Boolean
		Dim wCnt As Short
		Dim wI, wJ As Short
		
		wMsg = ""
		wCnt = 5
		
		' Six columns, indexes 0 to 5; wCnt is also reused below as the last column filled from
		' the data file.
		DataGridView1.ColumnCount = wCnt + 1
		For wJ = 0 To wCnt
			DataGridView1.Columns(wJ).SortMode = DataGridViewColumnSortMode.NotSortable
			DataGridView1.Columns(wJ).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		Next wJ
		
		DataGridView1.Columns(0).Width = 220
		DataGridView1.Columns(0).HeaderText = "物件ﾌｫﾙﾀﾞｰ名"
		DataGridView1.Columns(1).Width = 120
		DataGridView1.Columns(1).HeaderText = "ｱｸｾｽ日"
		DataGridView1.Columns(2).Width = 380
		DataGridView1.Columns(2).HeaderText = "物件名称"
		DataGridView1.Columns(3).Width = 120
		DataGridView1.Columns(3).HeaderText = "提出先行政"
		DataGridView1.Columns(4).Width = 120
		DataGridView1.Columns(4).HeaderText = "顧客名"
		DataGridView1.Columns(5).Width = 400
		DataGridView1.Columns(5).HeaderText = "メモ"
		
		' Clears any previous listing, so calling this again after the work folder changes
		' rebuilds the grid from scratch.
		DataGridView1.Rows.Clear()
		
		DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
		
		'====================================================================================================
		'指定フォルダー配下のフォルダーを表示
		'====================================================================================================
		
		wFlg = False
		If Len(Trim(Label_Work_Dir.Text)) > 0 Then
			Dim stPath As String = Label_Work_Dir.Text 'フォルダ名を変数に代入
			Dim files As IEnumerator(Of String)
			Dim file As String
			Dim wData_File As String
			Dim file_row As Short
			Dim work_temp_date As Date
			
			file_row = 0
			
			' From here on, any runtime error, such as an unreadable work folder, jumps to Err_
			' and ends the listing; rows already added stay in the grid.
			On Error GoTo Err_
			
			files = My.Computer.FileSystem.GetDirectories(stPath).GetEnumerator
			While files.MoveNext
				file = files.Current
				
				Dim wl_Moji As Short
				Dim wr_Moji As Short
				
				' The search starts just past the work-folder path, so only the subfolder's own
				' name is checked; a name holding both 【 and 】 is skipped and gets no row.
				wl_Moji = InStr(Len(Trim(Label_Work_Dir.Text)) + 1, file, "【")
				wr_Moji = InStr(Len(Trim(Label_Work_Dir.Text)) + 1, file, "】")
				
				If (wl_Moji > 0 And wr_Moji > 0) Then
					Continue While
				End If
				
				' file_row counts only the rows added, so it stays in step with the grid even when
				' folders are skipped.
				DataGridView1.Rows.Add()
				' Keeps only the subfolder name. Example: work folder "C:\Work" and file
				' "C:\Work\A01" give 1 + 7 + 1 = 9, so Mid returns "A01"; with "C:\Work\" the
				' trailing backslash is trimmed first, and the result is the same.
				DataGridView1.Item(0, file_row).Value = Mid(file, InStr(1, file, Label_Work_Dir.Text) + Len(Label_Work_Dir.Text.TrimEnd("\"c)) + 1)
				Dim iTemp_path As String
				iTemp_path = file & "\Temp"
				' Each listed project folder gets Temp and Output subfolders if they are missing,
				' so later code can rely on them existing.
				If Not System.IO.Directory.Exists(iTemp_path) Then
					System.IO.Directory.CreateDirectory(file & "\Temp")
				End If
				Dim iOutput_path As String
				iOutput_path = file & "\Output"
				If Not System.IO.Directory.Exists(iOutput_path) Then
					System.IO.Directory.CreateDirectory(file & "\Output")
				End If
				' Column 1 shows the folder's last write time, not a true access time.
				work_temp_date = System.IO.Directory.GetLastWriteTime(file) '最終書き込み日時
				DataGridView1.Item(1, file_row).Value = work_temp_date
				
				wData_File = stPath & "\" & DataGridView1.Item(0, file_row).Value & "\" & Data_nam_path
				
				wMsg = ""
				' Only the first line of the data file is read, and only when it contains "|"; a
				' missing or empty file leaves columns 2 to 5 blank.
				If Len(Dir(wData_File)) > 0 Then
					If FileLen(wData_File) > 0 Then
						FileOpen(1, wData_File, OpenMode.Input, OpenAccess.Default)
						Dim t_wi_row As Short
						t_wi_row = 20
						Dim tempArray(t_wi_row) As Object
						wMsg = LineInput(1)
						If InStr(1, wMsg, "|") <> 0 Then
							ReDim tempArray(t_wi_row)
							Line_Analysis_IO(wMsg, tempArray, t_wi_row)
							
							' Columns 2 to 5 take elements 1 to 4. Element 0 is not shown, which
							' matches the leading "物件名称" label that CellEndEdit writes before the
							' four values.
							For wI = 2 To wCnt
								DataGridView1.Item(wI, file_row).Value = tempArray(wI - 1)
							Next wI
						End If
						FileClose(1)
					End If
				End If
				
				'物件選択してある場合は一覧取得と同時にカーソル位置を
				If Trim(Label_Data_Dir.Text) = Trim(stPath & "\" & DataGridView1.Item(0, file_row).Value) Then
					
					' DataGrid1_Cell_Y records the preselected row, so a later CellClick on that
					' same row does not show the selection message again.
					DataGrid1_Cell_Y = CInt(file_row)
					
					DataGridView1.Rows(DataGrid1_Cell_Y).Selected = True
					DataGridView1.CurrentCell = DataGridView1.Item(0, DataGrid1_Cell_Y)
					
					Data_Nam = CStr(DataGridView1.Item(2, DataGrid1_Cell_Y).Value)
					Data_Presentation = CStr(DataGridView1.Item(3, DataGrid1_Cell_Y).Value)
					Data_Customer = CStr(DataGridView1.Item(4, DataGrid1_Cell_Y).Value)
					
					' The row index is also stored in Form_Calc_Addition_no. wFlg marks that the
					' current data folder was found among the listed folders.
					Form_Calc_Addition_no = DataGrid1_Cell_Y
					wFlg = True
				End If
				file_row = file_row + 1
			End While
			files.Dispose()
			
		End If
		
		' When no listed folder matches the current data folder, the user is asked to choose one
		' and the selection moves to the grid's last row.
		If Not wFlg Then
			ans = MsgBox("物件が選択されていません。物件を選択してから作業を進めてください。", MsgBoxStyle.Information, Taitol)
			DataGridView1.ClearSelection()
			DataGridView1.Rows(DataGridView1.RowCount - 1).Selected = True
		End If
		Exit Sub
		
Err_: 
		ans = MsgBox("読込もうとしましたが、＜" & Label_Work_Dir.Text & "＞には問題があります。。作業フォルダー・物件フォルダーを再設定して一旦終了し再起動してください", MsgBoxStyle.Information, Taitol)
		
	End Sub
	
	''' <summary>
	''' Rewrites the settings file at Kankyou_path as "key|value" lines. It runs on form close and
	''' on every row choice.
	''' </summary>
	Private Sub Set_Kankyou_Data()
		Dim wD As Date
		
		FileOpen(1, Kankyou_path, OpenMode.Output, OpenAccess.Default)
		PrintLine(1, "作業フォルダー|" & Label_Work_Dir.Text)
		PrintLine(1, "データフォルダー|" & Label_Data_Dir.Text)
		PrintLine(1, "マスターフォルダー|" & Label_Master_Dir.Text)
		PrintLine(1, "共通データフォルダー|" & Label_Common_Dir.Text)
		
		PrintLine(1, "テキストエディター|" & Label_textEditer.Text)
		
		PrintLine(1, "ＤＸＦフォルダー|" & Label_Dxf_dir.Text)
		PrintLine(1, "ＤＸＦタイプ|" & Combo_Dxf_typ.Text)
		PrintLine(1, "ＤＸＦ文字間隔|" & Dxf_mk.Text)
		
		PrintLine(1, "項目自動追加|" & Add_Koumoku_Function)
		' Each save stamps today's date as the last-used date.
		wD = Date.Today
		PrintLine(1, "最終日付|" & wD)
		' A typed user ID is stored encoded through Set_Ident_Code; otherwise the encoded value
		' already held in user_id_check is written again.
		If Len(Trim(userID.Text)) > 0 Then
			PrintLine(1, "ユーザＩＤ|" & Set_Ident_Code(userID.Text))
		Else
			PrintLine(1, "ユーザＩＤ|" & user_id_check)
		End If
		
		PrintLine(1, "手拾い画面|" & screen_Input_Check.Checked)
		PrintLine(1, "演算出力画面|" & screen_Output_Check.Checked)
		PrintLine(1, "3DB画面|" & screen_BuildDB_Check.Checked)
		
		PrintLine(1, "代入変数エリア|" & koteihensuu_Area_Check.Checked)
		FileClose(1)
	End Sub
	
	''' <summary>
	''' Other open forms are closed first, and then the settings are written from this form's labels
	''' and checkboxes.
	''' </summary>
	Private Sub Form_Es_Pro_2017_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Active_Form_Close_all()
		
		Call Set_Kankyou_Data()
	End Sub
	
	
	''' <summary>
	''' Running_Condition fills wID with a status code. Empty means the full mode; codes 1 to 4 each
	''' show their own message, and any non-empty code switches Run_mode to the demo mode.
	''' </summary>
	Private Sub Get_Running_Condition()
		Dim wID As String
		Dim wMsg As String
		Dim wAns As MsgBoxResult
		
		wMsg = ""
		wID = ""
		Run_mode = "正規版"
		Running_Condition(wID, user_id_check, Last_Date)
		If Len(Trim(wID)) > 0 Then
			Select Case wID
				Case "1"
					wMsg = "未登録マシンです。デモモードで起動します"
				Case "2"
					wMsg = "使用期限切れです。デモモードで起動します"
				Case "3"
					wMsg = "使用期限エラーです。デモモードで起動します"
				Case "4"
					wMsg = "ユーザーＩＤが不正です。デモモードで起動します"
			End Select
			wAns = MsgBox(wMsg, MsgBoxStyle.Information, Taitol)
			Run_mode = "ﾃﾞﾓ版"
		End If
		
		' The user and mode texts are written to both the lower and the top label pairs.
		user_Label.Text = "ﾕｰｻﾞｰ情報：" & User_nam
		run_Label.Text = "動作ﾓｰﾄﾞ ：" & Run_mode
		user_Label_Top.Text = "ﾕｰｻﾞｰ情報：" & User_nam
		run_Label_Top.Text = "動作ﾓｰﾄﾞ ：" & Run_mode
	End Sub
	
	
	Private Sub UserID_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles userID.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		
		' Key code 13 is Enter. Pressing it with a non-blank ID encodes the ID and runs the
		' license check again, which updates the mode labels.
		If KeyCode = 13 Then
			If Len(Trim(userID.Text)) > 0 Then
				user_id_check = Set_Ident_Code(userID.Text)
				
				Get_Running_Condition()
			End If
		End If
	End Sub
	
	Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
	End Sub
	
	Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
		' Enter is replaced by Tab, so editing moves to the next cell instead of the next row.
		If e.KeyCode = Keys.Enter Then
			e.Handled = True
			SendKeys.Send("{TAB}")
		End If
	End Sub
	Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
		' Ends early when Edit_On_New_Row returns True; otherwise the edited row already exists in
		' the grid.
		If Edit_On_New_Row(DataGridView1, e, AddressOf DataGridView1_CellEndEdit) Then Exit Sub
		Dim Sr_nam As String
		Dim wData_Nam As String
		Dim wData_Dir As String
		Dim wKisetu_code As String
		Dim wMsg As String
		Dim wAns As MsgBoxResult
		
		Sr_nam = Trim(CStr(DataGridView1.Item(0, e.RowIndex).Value))
		wData_Nam = Trim(CStr(DataGridView1.Item(2, e.RowIndex).Value))
		' The project folder path is built from the name cell, so it is found again after an edit
		' to any column.
		wData_Dir = Label_Work_Dir.Text & "\" & Sr_nam
		
		If e.ColumnIndex = 0 Then
			If Not Len(Trim(CStr(DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value))) < 0 Then
				
				' Renaming a cell to a folder that already exists does nothing. Only a new name
				' offers to create the folder.
				If System.IO.Directory.Exists(wData_Dir) Then
					Exit Sub
				End If
				
				wMsg = "新規フォルダー名が指定されました。" & vbCrLf & _
					"[" & Sr_nam & "]を新規作成しますか？"
				wAns = MsgBox(wMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, Taitol)
				Select Case wAns
					Case MsgBoxResult.Yes
						' On Yes, the folder is created with Temp and Output subfolders, becomes
						' the current data folder, and the masters are set up with an empty code.
						' No or Cancel leaves the disk unchanged.
						System.IO.Directory.CreateDirectory(wData_Dir)
						System.IO.Directory.CreateDirectory(wData_Dir & "\Temp")
						System.IO.Directory.CreateDirectory(wData_Dir & "\Output")
						
						Label_Data_Dir.Text = wData_Dir
						Data_Dir = Label_Data_Dir.Text
						
						Data_Nam = wData_Nam
						wKisetu_code = ""
						Set_RcKutai_master(wKisetu_code)
						Set_SKutai_master(wKisetu_code)
					Case Else
						Exit Sub
				End Select
			End If
			
		ElseIf e.ColumnIndex >= 2 Then
			
			Dim wPath As String
			' Any edit in columns 2 to 5 rewrites the whole one-line data file from all four
			' cells. Edits in column 1 write nothing.
			wPath = wData_Dir & "\" & Data_nam_path
			FileOpen(1, wPath, OpenMode.Output, OpenAccess.Default)
			Dim wPrint_Msg As String
			' Fields are joined with Ele_k and begin with the label "物件名称", which is the layout
			' Set_DataGridView reads back as elements 1 to 4.
			wPrint_Msg = "物件名称" & Ele_k & wData_Nam & Ele_k & DataGridView1.Item(3, e.RowIndex).Value & Ele_k & DataGridView1.Item(4, e.RowIndex).Value & Ele_k & DataGridView1.Item(5, e.RowIndex).Value
			PrintLine(1, wPrint_Msg)
			FileClose(1)
			Data_Nam = wData_Nam
			Data_Presentation = CStr(DataGridView1.Item(3, e.RowIndex).Value)
			Data_Customer = CStr(DataGridView1.Item(4, e.RowIndex).Value)
		End If
	End Sub
	
	Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
		Dim wY As Integer
		Dim Data_Dir_chk As String
		Dim wAns As MsgBoxResult
		Dim wSr_nam As String
		Dim wMsg As String
		Dim wData_File As String
		Dim wInMsg As String
		
		' Uses the current cell's row rather than e.RowIndex, so the row whose selection changed
		' decides the action.
		wY = DataGridView1.CurrentCellAddress.Y
		If wY >= 0 Then
			Data_Dir_chk = Label_Work_Dir.Text & "\" & DataGridView1.Item(0, wY).Value
			
			If System.IO.Directory.Exists(Data_Dir_chk) Then
				'物件選択があればCurrent_Directをリードして表示
				
				If Len(Trim(CStr(DataGridView1.Item(0, wY).Value))) <= 0 Then
					'システムフォルダー選択
				Else
					Dim iData_dir As String
					
					iData_dir = Label_Work_Dir.Text & "\" & DataGridView1.Item(0, wY).Value
					
					Dim wl_Moji As Short
					Dim wr_Moji As Short
					
					' Folders whose name holds both 【 and 】 skip the creation of Temp and Output
					' but can still be selected.
					wl_Moji = InStr(Len(Trim(Label_Work_Dir.Text)) + 1, iData_dir, "【")
					wr_Moji = InStr(Len(Trim(Label_Work_Dir.Text)) + 1, iData_dir, "】")
					
					If (wl_Moji > 0 And wr_Moji > 0) Then
						GoTo Jump_1
					End If
					
					Dim iTemp_path As String
					iTemp_path = Label_Work_Dir.Text & "\" & DataGridView1.Item(0, wY).Value & "\Temp"
					If Not System.IO.Directory.Exists(iTemp_path) Then
						System.IO.Directory.CreateDirectory(Label_Work_Dir.Text & "\" & DataGridView1.Item(0, wY).Value & "\Temp")
					End If
					Dim iOutput_path As String
					iOutput_path = Label_Work_Dir.Text & "\" & DataGridView1.Item(0, wY).Value & "\Output"
					If Not System.IO.Directory.Exists(iOutput_path) Then
						System.IO.Directory.CreateDirectory(Label_Work_Dir.Text & "\" & DataGridView1.Item(0, wY).Value & "\Output")
					End If
					
Jump_1: 
				End If
				GoTo Jump_2
			Else
				wMsg = "フォルダ[" & Data_Dir_chk & "]は存在しません。"
				wAns = MsgBox(wMsg, MsgBoxStyle.Information, Taitol)
				Exit Sub
			End If
			
Jump_2: 
			
			wSr_nam = Trim(CStr(DataGridView1.Item(0, wY).Value))
			
			' The confirmation message and the property values are refreshed only when the row
			' differs from the last chosen one; clicking again on the same row only re-saves.
			If Not DataGrid1_Cell_Y = wY Then
				wInMsg = "[ " & wSr_nam & " ]を作業物件に選択しました！"
				wAns = MsgBox(wInMsg, MsgBoxStyle.Information, Taitol)
				Data_Nam = wSr_nam
				
				
				Data_Presentation = CStr(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)
				Data_Customer = CStr(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)
			End If
			DataGrid1_Cell_Y = wY
			
			Label_Data_Dir.Text = Data_Dir_chk
			Data_Dir = Label_Data_Dir.Text
			' Saving here makes the choice persist at once, not only when the form closes.
			Call Set_Kankyou_Data()
			
			
			wData_File = Data_Dir & "\" & Data_nam_path
			
			wMsg = ""
			If Len(Dir(wData_File)) > 0 Then
				If FileLen(wData_File) > 0 Then
					FileOpen(1, wData_File, OpenMode.Input, OpenAccess.Default)
					
					wMsg = LineInput(1)
					
					If InStr(1, wMsg, "|") <> 0 Then
						Dim TempArray As String
						TempArray = Mid(wMsg, 1, InStr(1, wMsg, Ele_k) - 1)
					End If
					
					FileClose(1)
				End If
			End If
			
			' Runs last, after Data_Dir has been updated to the chosen folder.
			Call Set_Current_Dir()
		End If
	End Sub
	
	Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
		' A column index below 0 is the row header. Only body rows, not the header row, get a
		' number.
		If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
			' デフォルトの描画する
			e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
			' 行番号を描画する範囲を決定する
			Dim indexRect As Rectangle = e.CellBounds
			' Shrinks the area by 2 pixels on each side, so the right-aligned number stays clear
			' of the border.
			indexRect.Inflate(-2, -2)
			' 行番号を描画する
			TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
			' Marks the cell as painted, so the default header painting does not draw over the
			' number.
			e.Handled = True
		End If
	End Sub
	
	Private Sub Button_Work_Dir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Work_Dir.Click
		Dim wFlg As Boolean
		
		FolderBrowserDialog_Work_Dir.Description = "作業フォルダーを選択してください。"
		If Len(Trim(Label_Work_Dir.Text)) > 0 Then
			FolderBrowserDialog_Work_Dir.SelectedPath = Label_Work_Dir.Text
		End If
		If FolderBrowserDialog_Work_Dir.ShowDialog() = Windows.Forms.DialogResult.OK Then
			Label_Work_Dir.Text = FolderBrowserDialog_Work_Dir.SelectedPath
			If Len(Trim(Label_Work_Dir.Text)) > 0 Then
				
				wFlg = False
				Dim wUserDir As String
				' Current_Dir in the chosen work folder holds the last used data folder as its
				' first line.
				wUserDir = Trim(Label_Work_Dir.Text) & "\" & Current_Dir
				' The first line of Current_Dir is used only if it names a folder that exists.
				' Otherwise Data_Dir is cleared.
				If Len(Trim(wUserDir)) > 0 Then
					If System.IO.File.Exists(wUserDir) Then
						FileOpen(1, wUserDir, OpenMode.Input, OpenAccess.Default)
						Dim t_wi_row As String = ""
						t_wi_row = LineInput(1)
						FileClose(1)
						
						If System.IO.Directory.Exists(t_wi_row) Then
							Data_Dir = t_wi_row
							' The label must be set before Set_DataGridView, because the listing
							' preselects the row whose path equals Label_Data_Dir.
							Label_Data_Dir.Text = Data_Dir
							wFlg = True
						End If
					End If
					If Not wFlg Then
						Data_Dir = ""
					End If
				End If
				
				Call Set_DataGridView()
				' When the last data folder was restored, it stays selected. Otherwise the
				' data-folder label falls back to the work folder itself.
				If wFlg Then
					Work_Dir = Label_Work_Dir.Text
					Exit Sub
				End If
			End If
		Else
			' Cancelling the dialog leaves every folder setting unchanged.
			Exit Sub
		End If
		
		Work_Dir = Label_Work_Dir.Text
		Label_Data_Dir.Text = Label_Work_Dir.Text
	End Sub
	
	''' <summary>
	''' Like the other folder buttons, the dialog opens at the current path. OK updates both the
	''' label that gets saved and the shared variable that other code reads.
	''' </summary>
	Private Sub Button_Master_Dir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Master_Dir.Click
		FolderBrowserDialog_Master_Dir.Description = "マスターフォルダーを選択してください。"
		If Len(Trim(Label_Master_Dir.Text)) > 0 Then
			FolderBrowserDialog_Master_Dir.SelectedPath = Label_Master_Dir.Text
		End If
		If FolderBrowserDialog_Master_Dir.ShowDialog() = Windows.Forms.DialogResult.OK Then
			Label_Master_Dir.Text = FolderBrowserDialog_Master_Dir.SelectedPath
			Master_Dir = Label_Master_Dir.Text
		End If
	End Sub
	
	Private Sub Button_Common_Dir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Common_Dir.Click
		FolderBrowserDialog_Common_Dir.Description = "共通データフォルダーを選択してください。"
		If Len(Trim(Label_Common_Dir.Text)) > 0 Then
			FolderBrowserDialog_Common_Dir.SelectedPath = Label_Common_Dir.Text
		End If
		If FolderBrowserDialog_Common_Dir.ShowDialog() = Windows.Forms.DialogResult.OK Then
			Label_Common_Dir.Text = FolderBrowserDialog_Common_Dir.SelectedPath
			Common_Dir = Label_Common_Dir.Text
		End If
	End Sub
	
	''' <summary>
	''' Stores the path of the chosen .exe in the label, which gets saved, and in textEditer.
	''' </summary>
	Private Sub Button_textEditer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_textEditer.Click
		'テキストエディター実行パス取得
		OpenFileDialog_textEditer.FileName = ""
		OpenFileDialog_textEditer.Filter = "ｴﾃﾞｲﾀ-(*.exe)|*.exe"
		If OpenFileDialog_textEditer.ShowDialog() = Windows.Forms.DialogResult.OK Then
			Label_textEditer.Text = OpenFileDialog_textEditer.FileName
			
			textEditer = Label_textEditer.Text
		End If
		
	End Sub
	
	Private Sub Button_Dxf_Dir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Dxf_Dir.Click
		FolderBrowserDialog_Dxf_Dir.Description = "ＤＸＦフォルダーを選択してください。"
		If Len(Trim(Label_Dxf_dir.Text)) > 0 Then
			FolderBrowserDialog_Dxf_Dir.SelectedPath = Label_Dxf_dir.Text
		End If
		If FolderBrowserDialog_Dxf_Dir.ShowDialog() = Windows.Forms.DialogResult.OK Then
			Label_Dxf_dir.Text = FolderBrowserDialog_Dxf_Dir.SelectedPath
			Dxf_Dir = Label_Dxf_dir.Text
		End If
		
	End Sub
	
	
End Class

''' <summary>
''' The 物件選択 grid. Mono leaves the selected new (blank) row out of SelectedRows; it is added
''' back here, so the menus' guard refuses it as it does under .NET.
''' </summary>
Friend Class Bukken_DataGridView
	Inherits System.Windows.Forms.DataGridView
	
	''' <summary>
	''' Shadows only hides the base property, so callers see this list only through a
	''' Bukken_DataGridView reference. A plain DataGridView reference still gets the base
	''' collection.
	''' </summary>
	Public Shadows ReadOnly Property SelectedRows As List(Of DataGridViewRow)
		Get
			' Builds a new list, so adding the row never changes the grid's own selection.
			Dim wRows As New List(Of DataGridViewRow)(MyBase.SelectedRows.Cast(Of DataGridViewRow)())
			' The last row is appended only when it is the new row, it is selected and it is not
			' already listed. The Contains check prevents a duplicate where the base collection
			' already includes it.
			If RowCount > 0 AndAlso Rows(RowCount - 1).IsNewRow AndAlso Rows(RowCount - 1).Selected AndAlso Not wRows.Contains(Rows(RowCount - 1)) Then
				wRows.Add(Rows(RowCount - 1))
			End If
			Return wRows
		End Get
	End Property
End Class
