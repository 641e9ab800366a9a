' Loads and saves the RC individual wall input for this form. On load it fills the main grid from
' the input file at Data_path and reads the slit list into the srt_ arrays. Put_Data writes the
' current row's inputs to that row's temp file, then joins every row's temp file back into
' Data_path. Closing runs that save first, then clears the temp files. If the grid is down to one
' row, it can also delete the input and summary files. Last, it warns about any 工事区分 missing from
' the master.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_RcKobetu_Wpl
	Inherits System.Windows.Forms.Form

	' 2017/02/23


	Private Sub Form_Rckobetu_Wpl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Dim i As Integer
		Visible = True

		' The title joins Taitol, the data folder and the data name, so the window shows which
		' dataset is open.
		Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
		Me.ImeMode = System.Windows.Forms.ImeMode.Off
		Menu_Rock_On() 'Module_Sharing_Element_Add
		'------------
		Menu_Rock_File(Me.Name) 'Module_Sharing_Element_Add
		'------------
		Me.WindowState = FormWindowState.Maximized
		'-----------------
		'データパス
		Data_path = Data_Dir & "\RC個別壁_Input.dat"
		'------------
		Get_Koj_Kbn_master() ' データ読み込み Module_Sharing_Addition
		' Data_path is set before Start_DataGridview1 reads it and before FormClosed writes it
		' back.
		Dim dt_path As String
		dt_path = "" : i = 0
		'------------------------
		Get_Gir_Lst_Count() ' 2017/08/04
		Get_Gmas_Lst_Count()
		Get_Col_Lst_Count()
		Get_Wpl_Lst_Count()
		'------------------------
		Get_rc_vol_Z() ' 読込
		Get_rc_vol_XY()
		dt_path = Data_Dir & "\" & Wpl_Ele_Lst_path
		Wpl_Ele_Development(dt_path)
		'------------------------
		If Len(Trim(rc_vol_Z_nam(0))) <= 0 Then
			'                     2017/02/18
			ans = System.Windows.Forms.MessageBox.Show("層名称が入力されていません。続行できません。", "", _
				System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
		'--
		Dim nam_h As String
		' The sign shown is the reverse of rc_sGl_lvl's sign, and the magnitude is shown without a
		' sign. For example, -300 shows "＋300", 0 shows "±0" and 250 shows "－250".
		nam_h = "－"
		If rc_sGl_lvl < 0 Then
			nam_h = "＋"
			' 2017/04/04
		ElseIf rc_sGl_lvl = 0 Then
			nam_h = "±"
		End If
		sGL.Text = "＜設計GL＝" & rc_sGl_nam & nam_h & Math.Abs(rc_sGl_lvl) & "＞"


		'-----------------
		Call Set_DataGrid_Format()
		Start_DataGridview1()
		'-----------------

		Combo_calc.Items.Add("") ' VB.6
		' Rc_Kobetu_Wpl_Put tests Combo_calc.Text for "内法", which only this item contains.
		Combo_calc.Items.Add("基本ｽﾊﾟﾝ直接入力") ' VB.6
		Combo_calc.Items.Add("内法長さ直接入力") ' VB.6
		Combo_calc.Items.Add("自動") ' VB.6

		Combo_hou.Items.Add("X") ' VB.6
		Combo_hou.Items.Add("Y") ' VB.6

		Combo_futa.Items.Add("") ' VB.6
		Combo_futa.Items.Add("拾う") ' VB.6
		Combo_futa.Items.Add("拾わない") ' VB.6

		DataGrid_Col_max_n = Math.Max(Grid1_Col_n, Math.Max(Grid_Opn_Col_n, Grid_Opn_Col_n))


		'-----------------------------
		'書込みファイル 2017/02/23
		' 計算表(RC個別壁)の作成_OP
		'-----------------------------
		Dim data As String
		Dim dmy() As Object
		Dim srt_col_max As Short

		data = "" : srt_col_max = 20 : ReDim dmy(srt_col_max)
		' The arrays start with one slot, so they exist even when Srt_Ele_Lst.dat is missing or
		' empty.
		srt_n = 0 : ReDim srt_kom(srt_n) : ReDim srt_wpl(srt_n) : ReDim srt_ich(srt_n) : ReDim srt_www(srt_n)
		dt_path = Data_Dir & "\" & "Srt_Ele_Lst.dat"
		If Len(Dir$(dt_path)) > 0 Then
			If FileLen(dt_path) > 0 Then
				FileOpen(1, dt_path, OpenMode.Input)
				' The first pass counts the non-blank lines to size the arrays. Seek(1, 1) then
				' rewinds the file for the second pass.
				Do Until EOF(1)
					data = LineInput(1) '１行読み込みdata変数に格納
					If Len(Trim(data)) > 0 Then
						srt_n += 1
					End If
				Loop
				' The count becomes the upper index. Three non-blank lines give srt_n = 2, so the
				' arrays run 0..2.
				If srt_n > 0 Then
					srt_n -= 1
				End If
				ReDim srt_kom(srt_n) : ReDim srt_wpl(srt_n) : ReDim srt_ich(srt_n) : ReDim srt_www(srt_n)

				i = 0 : Seek(1, 1)
				Do Until EOF(1)
					data = LineInput(1) '１行読み込みdata変数に格納
					ReDim dmy(srt_col_max)
					Call Line_Analysis_IO(data, dmy, srt_col_max)
					' Only lines whose first field is non-blank are stored. Any slots left
					' unfilled at the end stay empty.
					If Len(Trim(dmy(0))) > 0 Then
						srt_kom(i) = dmy(0) : srt_wpl(i) = dmy(1) : srt_ich(i) = dmy(2) : srt_www(i) = dmy(3)
						i += 1
					End If
				Loop
				FileClose(1)
				'--------------------------
			End If
		End If
		'--------------------------
		' Under Mono the grid's CellEnter ran before Load or as Load added the rows, before their temp
		' files existed; the first cell is entered afresh so the input area shows its 区分 and closing
		' saves it.
		DataGridView1.CurrentCell = Nothing
		DataGridView1.CurrentCell = DataGridView1(0, 0)
	End Sub

	Private Sub Form_Rckobetu_Wpl_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Dim sfile As String
		' Saving comes first. The Kill below wipes every Taitol_*.tmp, including the per-row files
		' that Connection_Data reads.
		Call Put_Data()
		sfile = Data_Dir & "\Temp\" & Taitol & "_*.tmp"
		If Len(Dir$(sfile)) > 0 Then
			Kill(sfile)
		End If
		'-------------------

		Dim j, k As Integer
		Dim kname, kfile As String
		Dim strr As String
		Dim k1 As Integer

		' A single grid row with an existing input file triggers the offer to delete everything.
		' Any answer other than Yes, including Cancel, keeps the files.
		If DataGridView1.RowCount = 1 And Len(Dir$(Data_path)) > 0 Then
			'--------------------------------------------------
			' 2017/02/23
			smsg = "拾い区分が<ｾﾞﾛ件>です。入力ﾃﾞｰﾀ 計算結果など関連ﾌｧｲﾙを消去します。よろしいですか？"
			ans = System.Windows.Forms.MessageBox.Show(smsg, Taitol, _
			System.Windows.Forms.MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
			If ans <> MsgBoxResult.Yes Then
				ans = System.Windows.Forms.MessageBox.Show("関連ﾌｧｲﾙの消去せずに終了します", "", _
				System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
			Else
				If Len(Dir$(Data_path)) > 0 Then
					Kill(Data_path)
				End If

				'-------------------------------------
				' 2016/12/13
				strr = "RC個別"
				For j = 0 To mas_Koj_kbn_n
					kname = ""
					If Len(Trim(mas_Koj_kbn_nam(j))) > 0 Then
						' A non-blank 工事区分 becomes a prefix such as "name_", so files become
						' "name_RC個別_集計.tmp". A blank name leaves no prefix.
						kname = Trim(mas_Koj_kbn_nam(j) & "_")
					End If
					kfile = Data_Dir & "\Temp\" & kname & strr & "_集計.tmp"
					If Len(Dir$(kfile)) > 0 Then
						Kill(kfile)
					End If
					' Each non-blank layer name has its own summary file, "…_集計_<layer>.tmp",
					' which is deleted here too.
					For k = 0 To rc_vol_Z_nam_n
						If Len(Trim(rc_vol_Z_nam(k))) > 0 Then
							kfile = Data_Dir & "\Temp\" & kname & strr & "_集計_" & Trim(rc_vol_Z_nam(k)) & ".tmp"
							If Len(Dir$(kfile)) > 0 Then
								Kill(kfile)
							End If
						End If
					Next k
					'-----------------------------------------------
					kfile = Data_Dir & "\Temp\" & kname & Taitol & "_Input.tmp"
					If Len(Dir$(kfile)) > 0 Then
						Kill(kfile)
					End If
					kfile = Data_Dir & "\Temp\" & kname & Taitol & "_Input_err.dat"
					If Len(Dir$(kfile)) > 0 Then
						Kill(kfile)
					End If

					' 2016 / 12 / 13
				Next j
			End If
			'-------------------------------------

		End If
		'------------------------------------------
		'2016/10/27
		For k = 0 To DataGridView1.RowCount - 1
			' Column 6 holds the row's 工事区分. Any value not found in the master gives one error box
			' per row, but closing still goes on.
			If Len(Trim(DataGridView1(6, k).Value)) > 0 Then
				kname = Trim(DataGridView1(6, k).Value)
				k1 = 0
				For j = 0 To mas_Koj_kbn_n
					If kname = Trim(mas_Koj_kbn_nam(j)) Then
						k1 = 1 : Exit For
					End If
				Next j
				If k1 = 0 Then
					smsg = "区分番号＜" & Trim(DataGridView1(0, k).Value) & "＞" & _
						"【" & kname & "】工事区分がマスターにありません。" & vbCrLf & _
						"集計漏れになります。" & vbCrLf & _
						"演算する前に修正してください。"
					ans = System.Windows.Forms.MessageBox.Show(smsg, "", _
					System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
				End If
			End If
		Next k
		'------------------------------------------
		Menu_Rock_Off() ' Module_Sharing_Element_Add

	End Sub

	Private Sub Start_DataGridview1()
		Dim data As String
		Dim col_max As Short
		Dim dmy() As Object
		Dim j, k As Short
		Dim i As Integer

		' Each line splits into up to 41 fields.
		col_max = 40 : ReDim dmy(col_max)
		data = ""
		If Len(Dir$(Data_path)) > 0 Then
			If FileLen(Data_path) > 0 Then
				FileOpen(1, Data_path, OpenMode.Input)
				j = 0
				Do Until EOF(1)
					data = LineInput(1) '１行読み込みdata変数に格納
					' Only the "区分番号" header records become grid rows. The other record types in
					' the file are skipped here.
					If InStr(1, data, "区分番号") <> 0 Then
						ReDim dmy(col_max)
						Call Line_Analysis_IO(data, dmy, col_max)
						If Len(Trim(dmy(0))) > 0 Then
							DataGridView1.Rows.Add()
							For k = 0 To Grid1_Col_n
								' Rc_Kobetu_Wpl_Put writes the id and the 区分番号 tag ahead of the
								' column values. Field k+2 therefore fills column k.
								DataGridView1(k, j).Value = dmy(k + 2)
							Next k
							'------------------------------------------------------
							If Mid(DataGridView1(2, j).Value, 1, 1) = "×" Then
								For i = 0 To Grid1_Col_n
									DataGridView1(i, j).Style.BackColor = Color.LightGray
								Next i
								'------------------------------------------------------
							Else
								For i = 0 To Grid1_Col_n
									DataGridView1(i, j).Style.BackColor = Color.White
								Next i
								DataGridView1(0, j).Style.BackColor = Color.LightGreen
								DataGridView1(1, j).Style.BackColor = Color.LightYellow
								DataGridView1(5, j).Style.BackColor = Color.LightCyan
							End If
							' j only advances when a row is added, so it stays equal to the new
							' row's index.
							j += 1
						End If
					End If
				Loop
				FileClose(1)
			End If
		End If
		'------------------------------------------
		'------------------------------------------
		' 展開データのカーソルマーク
		'------------------------------------------
		Call Rc_Kobetu_Wpl_Development(Data_path)
		'------------------------------------------
	End Sub
	Private Sub Put_Data()
		' The current row's temp file must be rewritten before Connection_Data joins the files, or
		' its latest edits would not reach Data_path.
		Call Calc_Keisan()
		Call Rc_Kobetu_Wpl_Put()
		Call Connection_Data()
		'------------------------------------------
	End Sub

	Private Sub Rc_Kobetu_Wpl_Put()
		' A current row with a blank id column writes nothing. Its earlier temp file, if any,
		' stays as it was.
		If Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
			Exit Sub
		End If

		Dim id_code As String
		' Each record starts with the row's id and Ele_k, then a tag naming the record type, then
		' the values, each joined by Ele_k.
		id_code = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
		Dim saki As String
		saki = ""
		Dim kfile As String
		kfile = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) & ".tmp"
		' OpenMode.Output replaces the row's previous temp file completely.
		FileOpen(11, kfile, OpenMode.Output)

		Dim i As Short
		Dim j As Short

		'---------------------------------
		' 区分番号
		'---------------------------------
		saki = id_code & "区分番号"
		For i = 0 To Grid1_Col_n
			saki = saki & Ele_k & DataGridView1(i, DataGridView1.CurrentCellAddress.Y).Value
		Next i
		PrintLine(11, saki)
		'---------------------------------
		'---------------------------------
		Dim a, a1 As Double
		a = 0 : a1 = 0
		' Only 内法 mode fills a and a1. Here a is the absolute level of the column 3 value, and a1
		' = a + uch_h. For example, a = 3000 and uch_h "2700" give a1 = 5700. In other modes both
		' are written as 0.
		If InStr(1, Combo_calc.Text, "内法") <> 0 Then
			Call Get_Zettai_Lvl(Trim(DataGridView1(3, DataGridView1.CurrentCellAddress.Y).Value), a)
			a1 = a
			a1 += Val(uch_h.Text)
		End If
		'---------------------------------

		saki = id_code & "壁配置"
		saki = saki & Ele_k & Combo_calc.Text & Ele_k & Combo_hou.Text
		saki = saki & Ele_k & inam.Text & Ele_k & spn.Text & Ele_k & jnam.Text & Ele_k & kai.Text & Ele_k & uch_w.Text & Ele_k & uch_h.Text
		saki = saki & Ele_k & a & Ele_k & a1
		PrintLine(11, saki)
		'---------------------------------

		saki = id_code & "ｉ端柱配置"
		saki = saki & Ele_k & cfuL.Text & Ele_k & cyoL.Text & Ele_k & croL.Text & Ele_k & cwL.Text & Ele_k & ctL.Text
		PrintLine(11, saki)
		'---------------------------------

		saki = id_code & "ｊ端柱配置"
		saki = saki & Ele_k & cfuR.Text & Ele_k & cyoR.Text & Ele_k & croR.Text & Ele_k & cwR.Text & Ele_k & ctR.Text
		PrintLine(11, saki)
		'---------------------------------

		saki = id_code & "上部梁配置"
		saki = saki & Ele_k & gfuU.Text & Ele_k & glvU.Text & Ele_k & gdU.Text & Ele_k & gtU.Text
		PrintLine(11, saki)
		'---------------------------------

		saki = id_code & "下部梁配置"
		saki = saki & Ele_k & gfuD.Text & Ele_k & glvD.Text & Ele_k & gtD.Text
		PrintLine(11, saki)
		'---------------------------------

		saki = id_code & "梁増打配置"
		saki = saki & Ele_k & mas_fu.Text & Ele_k & mas_h.Text
		PrintLine(11, saki)
		'---------------------------------

		saki = id_code & "袖垂腰壁配置"
		saki = saki & Ele_k & wlL.Text & Ele_k & wlR.Text & Ele_k & wlU.Text & Ele_k & wlD.Text
		saki = saki & Ele_k & thn.Text & Ele_k & thk.Text & Ele_k & yhn.Text & Ele_k & yhk.Text & Ele_k & Combo_futa.Text
		PrintLine(11, saki)
		'---------------------------------

		For i = 0 To DataGridView_Opn.RowCount - 1
			' Opening rows with a blank column 4, and slit rows with a blank column 1, are left
			' out of the file.
			If Len(Trim(DataGridView_Opn(4, i).Value)) > 0 Then
				saki = id_code & "開口配置"
				For j = 0 To Grid_Opn_Col_n
					saki = saki & Ele_k & DataGridView_Opn(j, i).Value
				Next j
				PrintLine(11, saki)
				'---------------------------------
			End If
		Next i
		'---------------------------------
		For i = 0 To DataGridView_Srt.RowCount - 1
			If Len(Trim(DataGridView_Srt(1, i).Value)) > 0 Then
				saki = id_code & "スリット配置"
				For j = 0 To Grid_Srt_Col_n
					saki = saki & Ele_k & DataGridView_Srt(j, i).Value
				Next j
				PrintLine(11, saki)
				'---------------------------------
			End If
		Next i
		'---------------------------------

		FileClose(11)
		'------------------------------------------
	End Sub

	Private Sub Connection_Data()
		Dim id_file, data_file As String
		Dim data As String
		Dim i, k As Integer

		data = ""
		'---------------------
		data_file = Data_Dir & "\Temp\" & Taitol & "_Work.tmp"
		' Rows are gathered into a work file first, so the old Data_path survives any failure
		' before the rename.
		FileOpen(11, data_file, OpenMode.Output)
		'---------------------
		For i = 0 To DataGridView1.RowCount - 1
			If Len(Trim(DataGridView1(0, i).Value)) > 0 Then

				id_file = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1(0, i).Value)) & ".tmp"

				' A row without a temp file adds nothing. Blank lines inside a row's file are
				' dropped.
				If Len(Dir$(id_file)) > 0 Then
					If FileLen(id_file) > 0 Then
						FileOpen(1, id_file, OpenMode.Input)
						Do Until EOF(1)
							data = LineInput(1) '１行読み込みdata変数に格納
							If Len(Trim(data)) > 0 Then
								PrintLine(11, data)
							End If
							k += 1
						Loop
						FileClose(1)
					End If
				End If
			End If
		Next
		FileClose(11)
		' Data_path is replaced only when the work file has content. If every row added nothing,
		' the old input stays. Data_path is killed first because Rename will not overwrite an
		' existing file.
		If Len(Dir$(data_file)) > 0 Then
			If FileLen(data_file) > 0 Then
				If Len(Dir$(Data_path)) > 0 Then
					Kill(Data_path)
				End If
				Rename(data_file, Data_path)
			End If
		End If
	End Sub

End Class
