' Moves one element's data between the form's input controls and the Col_* fields, and loads a
' different element when the user picks one in List_no. Whenever the user picks an element by
' click or arrow key, Put_data first stores the screen into the fields and passes them on through
' Col_Ele_Put and Connection_Data. The element number is then cut from the list item, Col_Ele_Get
' is called with it, and Set_Ele_Text clears the controls and writes the fields back. Put_data,
' Clr_Text and Set_Ele_Text mirror each other, so a new field needs a matching line in each of
' them.
Imports VB = Microsoft.VisualBasic

Partial Class Form_Col_Ele
	Inherits System.Windows.Forms.Form

	'---------------------------------------------------------------------------------------
	' 機能   :   Textの値を メモリーに格納
	'
	' 返り値 :   なし
	'---------------------------------------------------------------------------------------
	
	Private Sub Put_data(ByRef action As Object)
		Dim i As Integer

		' Only some values are trimmed: bfu, kai, fug, the structure and position combos, bk0,
		' Combo_bza0, Combo_ste_syu, Combo_src_typ and Combo_Src_Bas. Every other value is stored
		' exactly as typed, including leading or trailing spaces.
		Col_Bfu = Trim(bfu.Text)
		Col_Kai = Trim(kai.Text)
		Col_Fug = Trim(fug.Text)

		Col_Koz = Trim(Combo_Koz.Text)
		Col_Bui = Trim(Combo_Bui.Text)
		Col_dammy = Combo_dammy.Text
		Col_Rc_Pos = Trim(Combo_rc_syu.Text)

		' The main bar size and material are read from the index-0 controls only. Set_Ele_Text
		' writes this one value into both the index-0 and index-1 boxes.
		Col_Bar_k = Trim(bk0.Text)            '主筋
		Col_Bar_z = Trim(Combo_bza0.Text)     '　材質
		' Each pass handles the pair of controls whose names end in 0 or 1, looked up by name on
		' TabPage1. Controls(name) returns Nothing for a name it cannot find, so renaming or
		' moving one of these controls throws a NullReferenceException here at run time.
		For i = 0 To 1
			Col_Rc_Ps(i) = TabPage1.Controls("ps" & i).Text
			Col_Rc_Bb(i) = TabPage1.Controls("bb" & i).Text
			Col_Rc_Dd(i) = TabPage1.Controls("dd" & i).Text

			Col_Bar_x(i) = TabPage1.Controls("bxn" & i).Text          '　本数
			Col_Bar_y(i) = TabPage1.Controls("byn" & i).Text

			Col_Hop_k(i) = TabPage1.Controls("hp_k" & i).Text         '帯筋/幅止筋/スパイラル,
			Col_Hop_z(i) = TabPage1.Controls("Combo_hp_za" & i).Text  '　材質
			Col_Hop_x(i) = TabPage1.Controls("hp_xn" & i).Text        '　本数
			Col_Hop_y(i) = TabPage1.Controls("hp_yn" & i).Text        '中子筋の本数
			Col_Hop_p(i) = TabPage1.Controls("hp_p" & i).Text         '　ピッチ
			Col_Hop_t(i) = TabPage1.Controls("Combo_hp_tp" & i).Text  '　鉄筋径
			Col_Pan_k(i) = TabPage1.Controls("pn_k" & i).Text         '中子筋
			Col_Pan_z(i) = TabPage1.Controls("Combo_pn_za" & i).Text  '　材質
			Col_Pan_x(i) = TabPage1.Controls("pn_xn" & i).Text        '　本数
			Col_Pan_y(i) = TabPage1.Controls("pn_yn" & i).Text        '中子筋の本数
			Col_Pan_p(i) = TabPage1.Controls("pn_p" & i).Text         '　ピッチ
			Col_Pan_t(i) = TabPage1.Controls("Combo_pn_tp" & i).Text  '　鉄筋径
		Next i
		Col_Fc_lvl = fc_lvl.Text                     '設計基準強度
		Col_Fc_thp = fc_thop.Text                    'コンクリート強度

		Col_Bar_jnt = Combo_bjtp.Text                 '方向多重区分
		Col_Bar_tei = Combo_bttp.Text                '　定着
		Col_Bar_kag = Combo_bktp.Text                '　継手加工

		Col_Bar2_k = bk2.Text                        '主筋
		Col_Bar2_z = Combo_b2_za.Text                '　材質
		Col_Bar2_x = b2xn.Text                       '　本数
		Col_Bar2_y = b2yn.Text                       '　中子本数
		Col_Bar2_jnt = Combo_b2jtp.Text                 '方向多重区分
		Col_Bar2_tei = Combo_b2ttp.Text                '　定着
		Col_Bar2_kag = Combo_b2ktp.Text                '　継手加工

		Col_Hoj_k = hjk.Text                         '補助筋
		Col_Hoj_z = Combo_hj_za.Text                 '　材質
		Col_Hoj_x = hj_xn.Text                       '　本数
		Col_Hoj_y = hj_yn.Text                       '　中子本数
		Col_Hoj_jnt = hoj_jnt.Text                   '両端主筋
		Col_Hoj_teiU = hoj_teiU.Text                '　　定着(上端)
		Col_Hoj_teiD = hoj_teiD.Text                '　　定着(下端)

		Col_Sin_k = snk.Text                         '小梁下主筋
		Col_Sin_z = Combo_sn_za.Text                 '　材質
		Col_Sin_x = sn_xn.Text                       '　本数
		Col_Sin_y = sn_yn.Text                       '　中子本数
		Col_Sin_kx = sn_kx.Text                       '　中子本数
		Col_Sin_ky = sn_ky.Text                       '　中子本数
		Col_Sin_jnt = Combo_sjtp.Text                 '方向多重区分
		Col_Sin_tei = Combo_sttp.Text                '　定着
		Col_Sin_kag = Combo_sktp.Text                '　継手加工

		Col_Dhp_typ = Combo_dh_typ.Text              '柱脚筋
		Col_Dhp_k = dhk.Text                         '　鉄筋
		Col_Dhp_z = Combo_dh_za.Text                 '　　　材質
		Col_Dhp_p = dh_pi.Text                       'ピッチ本数
		Col_Dhp_xn = dh_xn.Text                      '　　　本数
		Col_Dhp_yn = dh_yn.Text                      '　　　中子本数

		Col_Ste_Pos = Trim(Combo_ste_syu.Text)
		Col_Src_typ = Trim(Combo_src_typ.Text)
		Col_Src_Bas = Trim(Combo_Src_Bas.Text)
		' These are the same by-name pair lookups, but on TabPage3, for the steel section values
		' in the x and y directions.
		For i = 0 To 1
			Col_Ste_Ps(i) = TabPage3.Controls("ss" & i).Text
			Col_Ste_kzx(i) = TabPage3.Controls("bzx" & i).Text
			Col_Ste_zfx(i) = TabPage3.Controls("zfx" & i).Text
			Col_Ste_zwx(i) = TabPage3.Controls("zwx" & i).Text
			Col_Ste_kzy(i) = TabPage3.Controls("bzy" & i).Text
			Col_Ste_zfy(i) = TabPage3.Controls("zfy" & i).Text
			Col_Ste_zwy(i) = TabPage3.Controls("zwy" & i).Text
		Next i
		Col_Ste_jtx = jtx.Text
		Col_Ste_jty = jty.Text
		Col_Ste_jnl = jtl.Text
		For i = 0 To 1
			Col_Ste_cvx(i) = TabPage3.Controls("cvx" & i).Text
			Col_Ste_snx(i) = TabPage3.Controls("snx" & i).Text
			Col_Ste_cvy(i) = TabPage3.Controls("cvy" & i).Text
			Col_Ste_sny(i) = TabPage3.Controls("sny" & i).Text
		Next i

		Col_Bpl_nam = Bpl_nam.Text                          '母材材質
		Col_Bpl_lvl = Bpl_lvl.Text            '　　　　　　長期値(ft)
		Col_Fcon = Fcon.Text            'コンクリート幅
		Col_Fwak = Fwak.Text            'フープの型
		Col_FwakR = FwakR.Text            'フープの比
		Col_Ccon = Ccon.Text            'コンクリート幅
		Col_Cwak = Cwak.Text            'フープの型
		Col_CwakR = CwakR.Text            'フープの比

        ' Col_Ele_Put is called only after every field has been copied, so it sees the complete
        ' set for the trimmed element number in Col_Bfu. Connection_Data follows it.
        Call Col_Ele_Put(Col_Bfu)

        Call Connection_Data()

	End Sub


	''' <summary>
	''' Empties the input controls. bfu is emptied only when Flg is 1, so Set_Ele_Text passes 0 to
	''' keep the number its caller has just put there. The method also blanks Copy_fu and the ban,
	''' b2an, hj_an and sn_an boxes, which Set_Ele_Text never refills.
	''' </summary>
	Private Sub Clr_Text(ByRef Flg As Object)
		Dim i As Integer

		If Flg = 1 Then
			bfu.Text = ""
		End If

		Copy_fu.Text = ""
		kai.Text = ""
		fug.Text = ""

		Combo_Koz.Text = ""
		Combo_Bui.Text = ""
		Combo_dammy.Text = ""
		Combo_rc_syu.Text = ""

		For i = 0 To 1
			TabPage1.Controls("ps" & i).Text = ""
			TabPage1.Controls("bb" & i).Text = ""
			TabPage1.Controls("dd" & i).Text = ""

			TabPage1.Controls("bk" & i).Text = ""            '主筋
			TabPage1.Controls("Combo_bza" & i).Text = ""     '　材質
			TabPage1.Controls("bxn" & i).Text = ""           '　本数
			TabPage1.Controls("byn" & i).Text = ""
			TabPage1.Controls("ban" & i).Text = ""

			TabPage1.Controls("hp_k" & i).Text = ""         '帯筋/幅止筋/スパイラル,
			TabPage1.Controls("Combo_hp_za" & i).Text = ""  '　材質
			TabPage1.Controls("hp_xn" & i).Text = ""         '　本数
			TabPage1.Controls("hp_yn" & i).Text = ""        '中子筋の本数
			TabPage1.Controls("hp_p" & i).Text = ""         '　ピッチ
			TabPage1.Controls("Combo_hp_tp" & i).Text = ""  '　鉄筋径

			TabPage1.Controls("pn_k" & i).Text = ""         '中子筋
			TabPage1.Controls("Combo_pn_za" & i).Text = ""  '　材質
			TabPage1.Controls("pn_xn" & i).Text = ""        '　本数
			TabPage1.Controls("pn_yn" & i).Text = ""        '中子筋の本数
			TabPage1.Controls("pn_p" & i).Text = ""         '　ピッチ
			TabPage1.Controls("Combo_pn_tp" & i).Text = ""  '　鉄筋径
		Next i
		fc_lvl.Text = ""                     '設計基準強度
		fc_thop.Text = ""                    'コンクリート強度

		Combo_bjtp.Text = ""                  '方向多重区分
		Combo_bttp.Text = ""                 '　定着
		Combo_bktp.Text = ""                 '　継手加工

		bk2.Text = ""                        '主筋
		Combo_b2_za.Text = ""                '　材質
		b2xn.Text = ""                       '　本数
		b2yn.Text = ""                       '　　　中子本数
		b2an.Text = ""

		Combo_b2jtp.Text = ""                '方向多重区分
		Combo_b2ttp.Text = ""                '　定着
		Combo_b2ktp.Text = ""                '　継手加工

		hjk.Text = ""                         '補助筋
		Combo_hj_za.Text = ""                 '　材質
		hj_xn.Text = ""                       '　本数
		hj_yn.Text = ""                       '　　　中子本数
		hj_an.Text = ""

		hoj_jnt.Text = ""                    '両端主筋
		hoj_teiU.Text = ""                  '　　定着(上端)
		hoj_teiD.Text = ""                  '　　定着(下端)

		snk.Text = ""                        '小梁下主筋
		Combo_sn_za.Text = ""                '　材質
		sn_xn.Text = ""                      '　本数
		sn_yn.Text = ""                       '　中子本数
		sn_kx.Text = ""                       '　中子本数
		sn_ky.Text = ""                       '　中子本数
		sn_an.Text = ""

		Combo_sjtp.Text = ""                 '方向多重区分
		Combo_sttp.Text = ""                '　定着
		Combo_sktp.Text = ""                '　継手加工

		Combo_dh_typ.Text = ""               '柱脚筋
		dhk.Text = ""                        '　鉄筋
		Combo_dh_za.Text = ""                '材質
		dh_pi.Text = ""                      '　ピッチ
		dh_xn.Text = ""                      '　本数
		dh_yn.Text = ""                       '　中子本数

		Combo_ste_syu.Text = ""
		Combo_src_typ.Text = ""
		Combo_Src_Bas.Text = ""
		For i = 0 To 1
			TabPage3.Controls("ss" & i).Text = ""
			TabPage3.Controls("bzx" & i).Text = ""
			TabPage3.Controls("bzy" & i).Text = ""
			TabPage3.Controls("zfx" & i).Text = ""
			TabPage3.Controls("zfy" & i).Text = ""
			TabPage3.Controls("zwx" & i).Text = ""
			TabPage3.Controls("zwy" & i).Text = ""
			TabPage3.Controls("cvx" & i).Text = ""
			TabPage3.Controls("cvy" & i).Text = ""
			TabPage3.Controls("snx" & i).Text = ""
			TabPage3.Controls("sny" & i).Text = ""
		Next i
		jtx.Text = ""
		jty.Text = ""
		jtl.Text = ""

		Bpl_nam.Text = ""                         '母材材質
		Fcon.Text = ""            'コンクリート幅
		Fwak.Text = ""            'フープの型
		FwakR.Text = ""            'フープの比
		Ccon.Text = ""            'コンクリート幅
		Cwak.Text = ""            'フープの型
		CwakR.Text = ""            'フープの比
	End Sub


	''' <summary>
	''' Reverse of Put_data: fills the controls from the Col_* fields after clearing them. bfu is
	''' not assigned here; it keeps whatever number the caller wrote before calling.
	''' </summary>
	Private Sub Set_Ele_Text()
		Dim i As Integer
		Dim Index As Object = 0

		'鉄筋情報

		Clr_Text(Index)
		
		kai.Text = Col_Kai
		fug.Text = Col_Fug

		Combo_Koz.Text = Col_Koz
		Combo_Bui.Text = Col_Bui
		Combo_dammy.Text = Col_dammy
		Combo_rc_syu.Text = Col_Rc_Pos
		For i = 0 To 1
			TabPage1.Controls("ps" & i).Text = Col_Rc_Ps(i)
			TabPage1.Controls("bb" & i).Text = Col_Rc_Bb(i)
			TabPage1.Controls("dd" & i).Text = Col_Rc_Dd(i)

			' One stored main bar value fills both the index-0 and index-1 boxes, matching
			' Put_data, which reads only index 0.
			TabPage1.Controls("bk" & i).Text = Col_Bar_k
			TabPage1.Controls("Combo_bza" & i).Text = Col_Bar_z
			TabPage1.Controls("bxn" & i).Text = Col_Bar_x(i)
			TabPage1.Controls("byn" & i).Text = Col_Bar_y(i)

			TabPage1.Controls("hp_k" & i).Text = Col_Hop_k(i)
			TabPage1.Controls("Combo_hp_za" & i).Text = Col_Hop_z(i)
			TabPage1.Controls("hp_xn" & i).Text = Col_Hop_x(i)
			TabPage1.Controls("hp_yn" & i).Text = Col_Hop_y(i)
			TabPage1.Controls("hp_p" & i).Text = Col_Hop_p(i)
			TabPage1.Controls("Combo_hp_tp" & i).Text = Col_Hop_t(i)

			TabPage1.Controls("pn_k" & i).Text = Col_Pan_k(i)
			TabPage1.Controls("Combo_pn_za" & i).Text = Col_Pan_z(i)
			TabPage1.Controls("pn_xn" & i).Text = Col_Pan_x(i)
			TabPage1.Controls("pn_yn" & i).Text = Col_Pan_y(i)
			TabPage1.Controls("pn_p" & i).Text = Col_Pan_p(i)
			TabPage1.Controls("Combo_pn_tp" & i).Text = Col_Pan_t(i)
		Next i


		Combo_bjtp.Text = Col_Bar_jnt
		Combo_bttp.Text = Col_Bar_tei
		Combo_bktp.Text = Col_Bar_kag

		bk2.Text = Col_Bar2_k
		Combo_b2_za.Text = Col_Bar2_z
		b2xn.Text = Col_Bar2_x
		b2yn.Text = Col_Bar2_y

		Combo_b2jtp.Text = Col_Bar2_jnt
		Combo_b2ttp.Text = Col_Bar2_tei
		Combo_b2ktp.Text = Col_Bar2_kag

		hjk.Text = Col_Hoj_k
		Combo_hj_za.Text = Col_Hoj_z
		hj_xn.Text = Col_Hoj_x
		hj_yn.Text = Col_Hoj_y
		hoj_jnt.Text = Col_Hoj_jnt
		hoj_teiU.Text = Col_Hoj_teiU
		hoj_teiD.Text = Col_Hoj_teiD

		snk.Text = Col_Sin_k
		Combo_sn_za.Text = Col_Sin_z
		sn_xn.Text = Col_Sin_x
		sn_yn.Text = Col_Sin_y
		sn_kx.Text = Col_Sin_kx
		sn_ky.Text = Col_Sin_ky
		Combo_sjtp.Text = Col_Sin_jnt
		Combo_sttp.Text = Col_Sin_tei
		Combo_sktp.Text = Col_Sin_kag

		Combo_dh_typ.Text = Col_Dhp_typ
		dhk.Text = Col_Dhp_k
		Combo_dh_za.Text = Col_Dhp_z
		dh_pi.Text = Col_Dhp_p
		dh_xn.Text = Col_Dhp_xn
		dh_yn.Text = Col_Dhp_yn

		fc_lvl.Text = Col_Fc_lvl
		fc_thop.Text = Col_Fc_thp

		Combo_ste_syu.Text = Col_Ste_Pos
		Combo_src_typ.Text = Col_Src_typ
		Combo_Src_Bas.Text = Col_Src_Bas
		For i = 0 To 1
			TabPage3.Controls("ss" & i).Text = Col_Ste_Ps(i)
			TabPage3.Controls("bzx" & i).Text = Col_Ste_kzx(i)
			TabPage3.Controls("zfx" & i).Text = Col_Ste_zfx(i)
			TabPage3.Controls("zwx" & i).Text = Col_Ste_zwx(i)
			TabPage3.Controls("bzy" & i).Text = Col_Ste_kzy(i)
			TabPage3.Controls("zfy" & i).Text = Col_Ste_zfy(i)
			TabPage3.Controls("zwy" & i).Text = Col_Ste_zwy(i)
		Next i
		jtx.Text = Col_Ste_jtx
		jty.Text = Col_Ste_jty
		jtl.Text = Col_Ste_jnl
		For i = 0 To 1
			TabPage3.Controls("cvx" & i).Text = Col_Ste_cvx(i)
			TabPage3.Controls("snx" & i).Text = Col_Ste_snx(i)
			TabPage3.Controls("cvy" & i).Text = Col_Ste_cvy(i)
			TabPage3.Controls("sny" & i).Text = Col_Ste_sny(i)
		Next i
		Bpl_nam.Text = Col_Bpl_nam
		Bpl_lvl.Text = Col_Bpl_lvl
		Fcon.Text = Col_Fcon
		Fwak.Text = Col_Fwak
		FwakR.Text = Col_FwakR
		Ccon.Text = Col_Ccon
		Cwak.Text = Col_Cwak
		CwakR.Text = Col_CwakR
		' Drawing is done last so that it runs only after every control holds the newly loaded
		' values.
		Draw_Pict1_Col_Ele()
	End Sub

	''' <summary>
	''' Saves the element on screen, then loads the element chosen with the mouse.
	''' </summary>
	Private Sub List_no_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_no.Click
		Dim B_no As String, Index As Object

		' The current screen is saved only when an element number is showing, so a blank form is
		' not stored. The save happens before the selection check, so a click that selects nothing
		' still stores the screen.
		If Len(Trim(bfu.Text)) > 0 Then
			Index = 0
			Put_data(Index)
		End If
		If List_no.SelectedIndex < 0 Then
			Exit Sub
		End If

		' The element number is the first 10 characters of the list item, trimmed. For example,
		' the item "C12       2F" gives "C12       ", which trims to "C12".
		B_no = Trim(VB.Left(List_no.Items(List_no.SelectedIndex), 10))
		bfu.Text = B_no

        ' At this moment kai.Text and fug.Text still hold the values of the element that was just
        ' saved. Set_Ele_Text replaces them with Col_Kai and Col_Fug.
        Call Col_Ele_Get(bfu.Text, kai.Text, fug.Text)


		Call Set_Ele_Text()

	End Sub

	''' <summary>
	''' Only the Up and Down keys are handled; every other key falls through without effect.
	''' </summary>
	Private Sub List_no_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles List_no.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode

		Dim B_no As String
		Dim Index As Object = 0


		If KeyCode = System.Windows.Forms.Keys.Up Then
			' Up does nothing at the first item (index 0) or when nothing is selected (index -1).
			If List_no.SelectedIndex > 0 Then
				If Len(Trim(bfu.Text)) > 0 Then
					Put_data(Index)
				End If
				' The handler reads the neighbouring item directly, because the list box has not
				' yet moved its selection when KeyDown is raised.
				B_no = Trim(VB.Left(List_no.Items(List_no.SelectedIndex - 1), 10))
				bfu.Text = B_no

				' As in the click handler, Put_data runs first, so the fields on screen are
				' stored before being replaced.
				Call Col_Ele_Get(bfu.Text, kai.Text, fug.Text)
				Call Set_Ele_Text()

			End If
		End If

		If KeyCode = System.Windows.Forms.Keys.Down Then
			' With nothing selected, -1 is below Count - 1 in any non-empty list, so Down loads
			' item 0. With an empty list, Count - 1 is -1 and nothing happens.
			If List_no.SelectedIndex < List_no.Items.Count - 1 Then

				If Len(Trim(bfu.Text)) > 0 Then
					Put_data(Index)
				End If
				B_no = Trim(VB.Left(List_no.Items(List_no.SelectedIndex + 1), 10))
				bfu.Text = B_no

				Call Col_Ele_Get(bfu.Text, kai.Text, fug.Text)
				Call Set_Ele_Text()

			End If
		End If

	End Sub

	Private Sub List_no_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List_no.MouseUp
		' Integer division by &H100000 turns the MouseButtons flags into small numbers: Left
		' (&H100000) gives 1, Right (&H200000) gives 2, and Middle (&H400000) gives 4.
		Dim Button As Short = eventArgs.Button \ &H100000

		' Dividing ModifierKeys by &H10000 gives Shift = 1, Control = 2 and Alt = 4, added
		' together when several keys are held.
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000


		Dim p As System.Drawing.Point  '座標を表すPoint構造体
		' The menu opens only for the right button. MousePosition is in screen coordinates, which
		' is what ContextMenuStrip.Show(Point) expects.
		If Button = 2 Then
			'マウス座標を取得
			p = System.Windows.Forms.Control.MousePosition
			'メニューを表示する
			ContextMenuStrip1.Show(p)
		End If

	End Sub

	''' <summary>
	''' Stores the selected element number, cut from the list item the same way as in List_no_Click,
	''' in List_no_Copy_fu without changing the form. With nothing selected, the earlier value is
	''' left as it was.
	''' </summary>
	Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
		'コピー
		If List_no.SelectedIndex < 0 Then
			Exit Sub
		End If
		List_no_Copy_fu = Trim(VB.Left(List_no.Items(List_no.SelectedIndex), 10))

	End Sub

End Class
