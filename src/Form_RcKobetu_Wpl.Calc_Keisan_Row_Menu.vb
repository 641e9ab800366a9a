' Calc_Keisan reads the selected row of DataGridView1 and the form's text boxes, colours the
' opening grid, looks up member sizes in the Col_ and Gir_ tables, derives span, storey height and
' clear dimensions, then hands the results on through Rc_Kobetu_Wpl_Put and Connection_Data. Both
' grids share one context menu: right-click handlers show it and enable its row items only when
' cells are selected, while Tool_pos decides which grid the items act on. Row copy fills
' HiroiGrid_Select_y and HiroiGrid_Select_n, which a later paste reads back to insert rows. The
' cell-painting handlers draw 1-based row numbers in each grid's row headers.
Partial Public Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The steps run in a fixed order: cwL and cwR are written before the offset loop reads them
    ''' back, and spn and kai are written before the clear lengths use them. The whole routine does
    ''' nothing while Label_Wpl is blank.
    ''' </summary>
    Private Sub Calc_Keisan()
        Dim i As Short
        Dim j As Short
        Dim buf As String
        If Len(Trim(Label_Wpl.Text)) <= 0 Then
            Exit Sub
        End If
        Dim tyou1_nam As String = Trim(DataGridView1.Item(3, DataGrid1_Cell_Y).Value)
        Dim tyou2_nam As String = Trim(DataGridView1.Item(4, DataGrid1_Cell_Y).Value)
        ' Label_mes is cleared, then each failed check overwrites it, so only the last failing
        ' message stays (both layers blank shows the layer 2 message); these checks only warn and
        ' do not stop the calculation.
        Label_mes.Text = ""
        If Len(tyou1_nam) <= 0 Then
            Label_mes.Text = "層1が未入力です"
        End If
        If Len(tyou2_nam) <= 0 Then
            Label_mes.Text = "層2が未入力です"
        End If
        Dim doubl_su = Trim(DataGridView1.Item(5, DataGrid1_Cell_Y).Value)
        If Val(doubl_su) <= 0 Then
            Label_mes.Text = "倍数がｾﾞﾛ以下です"
        End If

        'ソートｸﾞﾘｯﾄﾞの色付け
        For i = 0 To DataGridView_Opn.RowCount - 1
            ' Rows whose column 0 is blank are skipped and keep their colours; the type text in
            ' column 1 decides which of columns 7 to 10 are White and which LightGray, and any
            ' type not listed greys all four.
            If Len(Trim(DataGridView_Opn.Item(0, i).Value)) > 0 Then
                buf = Trim(DataGridView_Opn.Item(1, i).Value)
                Select Case buf
                    Case "扉窓", "窓扉"
                        '左右選択なしの場合
                        DataGridView_Opn.Item(7, i).Style.BackColor = Color.White
                        DataGridView_Opn.Item(8, i).Style.BackColor = Color.LightGray
                        DataGridView_Opn.Item(9, i).Style.BackColor = Color.LightGray
                        DataGridView_Opn.Item(10, i).Style.BackColor = Color.White
                    Case "窓扉窓"
                        '左右選択ありの場合
                        DataGridView_Opn.Item(7, i).Style.BackColor = Color.White
                        DataGridView_Opn.Item(8, i).Style.BackColor = Color.LightGray
                        DataGridView_Opn.Item(9, i).Style.BackColor = Color.White
                        DataGridView_Opn.Item(10, i).Style.BackColor = Color.White
                    Case "扉窓扉"
                        '左右選択なしの場合
                        DataGridView_Opn.Item(7, i).Style.BackColor = Color.White
                        DataGridView_Opn.Item(8, i).Style.BackColor = Color.White
                        DataGridView_Opn.Item(9, i).Style.BackColor = Color.LightGray
                        DataGridView_Opn.Item(10, i).Style.BackColor = Color.White
                    Case Else
                        DataGridView_Opn.Item(7, i).Style.BackColor = Color.LightGray
                        DataGridView_Opn.Item(8, i).Style.BackColor = Color.LightGray
                        DataGridView_Opn.Item(9, i).Style.BackColor = Color.LightGray
                        DataGridView_Opn.Item(10, i).Style.BackColor = Color.LightGray
                End Select
            End If
        Next i
        ' Pass 0 handles the left column (cfuL and croL into cwL) and pass 1 the right (cfuR and
        ' croR into cwR); a blank member name leaves that side's width text unchanged.
        For j = 0 To 1
            Dim dummy As String = ""
            Dim dblval As Double = 0.0
            Dim aaa As Double = 0.0
            Dim bbb As Double = 0.0
            If j = 0 Then
                dummy = Trim(cfuL.Text)
                dblval = System.Math.Abs(Val(croL.Text))
            Else
                dummy = Trim(cfuR.Text)
                dblval = System.Math.Abs(Val(croR.Text))
            End If
            If Len(dummy) > 0 Then
                Dim flg As Boolean = False
                ' Linear search over Col_fu(0..Col_n) where the first match wins; aaa comes from
                ' Col_bb and bbb from Col_dd, with bbb taking aaa's value when it is zero or
                ' negative and aaa is positive.
                For i = 0 To Col_n
                    If dummy = Col_fu(i) Then
                        aaa = Val(Col_bb(i))
                        bbb = Val(Col_dd(i))
                        If bbb <= 0.0 And aaa > 0.0 Then
                            bbb = aaa
                        End If
                        flg = True
                        Exit For
                    End If
                Next i
                ' The absolute rotation angle chooses which dimension becomes the width: for X an
                ' angle of 90 or 270 takes bbb, for Y every other angle does. Example: direction
                ' Y, angle 0, Col_bb 600 and Col_dd 700 gives width 700; -90 matches through Abs,
                ' but 450 does not.
                Select Case Trim(Combo_hou.Text)
                    Case "X"
                        If dblval = 90.0 Or dblval = 270 Then '断面縦横倍率
                            aaa = bbb
                        End If
                    Case "Y"
                        If dblval = 90.0 Or dblval = 270 Then
                        Else
                            aaa = bbb
                        End If
                End Select
                ' An unknown member shows a message and writes width 0, and the calculation still
                ' goes on.
                If flg = False Then
                    smsg = "<" & dummy & ">部材定義に見あたりません。処理中止。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    aaa = 0.0
                End If
                If j = 0 Then
                    cwL.Text = aaa
                Else
                    cwR.Text = aaa
                End If
            End If
        Next j
        'ｶﾞｾｯﾄ梁
        For j = 0 To 1
            ' j=0 reads gfuU and j=1 reads gfuD, each looked up in Gir_fu(0..Gir_n) for its depth
            ' in Gir_dd; only the j=0 result is written, to gdU.
            Dim dummy As String = ""
            Dim aaa As Double = 0.0
            Dim flg As Boolean = False
            If j = 0 Then
                dummy = Trim(gfuU.Text)
            Else
                dummy = Trim(gfuD.Text)
            End If
            If Len(dummy) > 0 Then
                Dim flg1 As Boolean = False
                For i = 0 To Gir_n
                    If dummy = Gir_fu(i) Then
                        aaa = Val(Gir_dd(i))
                        flg1 = True
                        Exit For
                    End If
                Next i
                If flg1 = False Then
                    smsg = "<" & dummy & ">部材定義に見あたりません。処理中止。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    aaa = 0.0
                End If
                If j = 0 Then
                    gdU.Text = aaa
                End If
            End If
        Next j
        ' The text of Combo_calc sets the mode: containing 基本ｽﾊﾟﾝ whitens spn and kai and greys
        ' the clear fields, 内法長さ does the reverse, and any other text tints spn and kai
        ' LightYellow and computes them from the grid-line tables below.
        If InStr(1, Combo_calc.Text, "基本ｽﾊﾟﾝ") <> 0 Then
            spn.BackColor = Color.White
            kai.BackColor = Color.White
            uch_w.BackColor = Color.LightGray
            uch_h.BackColor = Color.LightGray
        ElseIf InStr(1, Combo_calc.Text, "内法長さ") <> 0 Then
            spn.BackColor = Color.LightGray
            kai.BackColor = Color.LightGray
            uch_w.BackColor = Color.White
            uch_h.BackColor = Color.White
        Else
            spn.BackColor = Color.LightYellow
            kai.BackColor = Color.LightYellow
            uch_w.BackColor = Color.LightGray
            uch_h.BackColor = Color.LightGray
            Dim aaal(rc_vol_Z_n) As Integer
            Dim c1, c2, c3 As Integer
            Dim no1 As Boolean
            Dim mojtmp As String
            Dim kx As Integer
            ' aaal(i) becomes the level of storey i: prefix sums of rc_vol_Z_spn, shifted so the
            ' storey named rc_sGl_nam sits at rc_sGl_lvl. Example: spans 3000 and 3500 give 0,
            ' 3000, 6500; with the base at index 1 and level 0 this becomes -3000, 0, 3500. If no
            ' name matches, only the level shift applies.
            aaal(0) = 0
            For i = 1 To rc_vol_Z_n
                aaal(i) = aaal(i - 1) + rc_vol_Z_spn(i - 1)
            Next i
            c1 = 0
            For i = 0 To rc_vol_Z_n
                If rc_vol_Z_snm(i) = rc_sGl_nam Then
                    c1 = aaal(i)
                    Exit For
                End If
            Next i
            For i = 0 To rc_vol_Z_n
                aaal(i) = aaal(i) - c1
            Next i
            For i = 0 To rc_vol_Z_n
                aaal(i) = aaal(i) + rc_sGl_lvl
            Next i
            ' kai sums rc_vol_Z_spn from the tyou1_nam storey up to, but not including, the
            ' tyou2_nam storey. Example: spans 3000, 3500, 4000 with layer 1 at index 0 and layer
            ' 2 at index 2 gives 6500. If layer 2 comes first in the list or layer 1 is never
            ' found, kai is 0.
            c1 = 0
            no1 = False
            For i = 0 To rc_vol_Z_n
                If tyou1_nam = rc_vol_Z_snm(i) Then
                    c2 = aaal(i)
                    no1 = True                    'それからのｽﾊﾟﾝを全加算して
                ElseIf tyou2_nam = rc_vol_Z_snm(i) Then
                    c3 = aaal(i)
                    Exit For
                End If
                If no1 Then
                    c1 = c1 + rc_vol_Z_spn(i)
                End If
            Next i
            kai.Text = c1
            kx = 0
            ' The span sums grid-line spacings along Combo_hou between lines inam and jnam: the
            ' inam entry starts the total including its own spacing, later entries add, and jnam
            ' stops the loop. Example: X spacings 6000, 5000, 4000 with inam at 0 and jnam at 2
            ' gives 11000. Either name blank, or a direction other than X or Y, gives 0.
            If Len(Trim(inam.Text)) > 0 And Len(Trim(jnam.Text)) > 0 Then
                no1 = False
                mojtmp = Trim(Combo_hou.Text)
                Select Case mojtmp
                    Case "X"
                        ' X通りの場合。
                        For i = 0 To rc_vol_X_n
                            If Trim(inam.Text) = rc_vol_X_nam(i) Then
                                kx = rc_vol_X_spn(i)
                                no1 = True
                            ElseIf Trim(jnam.Text) = rc_vol_X_nam(i) Then
                                ' 終了位置の通り。
                                Exit For
                            ElseIf no1 Then         ' 記録中
                                kx = kx + rc_vol_X_spn(i)
                            End If
                        Next i
                    Case "Y"
                        ' Y通りの場合。
                        For i = 0 To rc_vol_Y_n
                            If Trim(inam.Text) = rc_vol_Y_nam(i) Then
                                kx = rc_vol_Y_spn(i)
                                no1 = True
                            ElseIf Trim(jnam.Text) = rc_vol_Y_nam(i) Then
                                ' 終了位置の通り。
                                Exit For
                            ElseIf no1 Then         ' 記録中
                                kx = kx + rc_vol_Y_spn(i)
                            End If
                        Next i
                End Select
            End If
            spn.Text = kx
        End If
        ' offset_L and offset_R come from the alignment codes in cyoL and cyoR: a first letter L,
        ' C or R, then an optional number. A blank code counts as C with 0. Example: cyoL "L100"
        ' with cwL 600 gives offset_L = 100 + Trim_Keta(300, 0).
        Dim offset_L As Double
        Dim offset_R As Double
        offset_L = 0.0
        offset_R = 0.0
        For j = 0 To 1
            Dim dummy As String = ""
            Dim aaa As Double = 0.0
            Dim bbb As Double = 0.0
            Dim flg1 As Boolean = False
            Dim Koei_snam As String = ""      '< 指定なしは""。 左下部長の時は 左寄せ指定による開口開始位置からの起工を選択字配列に 
            Dim Wgn As Double = 0.0
            If j = 0 Then
                dummy = Trim(cfuL.Text)
                bbb = System.Math.Abs(Val(croL.Text))
                Koei_snam = Trim(cyoL.Text)
                Wgn = Val(cwL.Text)
            Else
                dummy = Trim(cfuR.Text)
                bbb = System.Math.Abs(Val(croR.Text))
                Koei_snam = Trim(cyoR.Text)
                Wgn = Val(cwR.Text)
            End If
            If Len(dummy) > 0 Then
                Dim Dai_fg As Boolean = False
                Dim Busz As String = ""
                Dim cyou_suti As Double = 0.0
                Busz = "C"                               '左寄せ指定文字列の頭文字で 左・真・右寄せ 指定を代入する変数
                cyou_suti = 0.0
                If Len(Koei_snam) > 0 Then
                    Busz = Mid(Koei_snam, 1, 1)          '左寄せ指定文字列の頭文字を取り
                    ' A bad first letter writes a message to Label_Gir and jumps to Next, so that
                    ' side keeps offset 0 while the other side is still processed.
                    If Busz <> "L" And Busz <> "C" And Busz <> "R" Then
                        If j = 0 Then
                            Label_Gir.Text = "左寄り指定が不正。頭文字は L ,C ,R のみ"
                        Else
                            Label_Gir.Text = "右寄り指定が不正。頭文字は L ,C ,R のみ"
                        End If
                        GoTo Calc_Keisan_end
                    End If
                    If Len(Koei_snam) > 1 Then
                        cyou_suti = Val(Mid(Koei_snam, 2))   '左寄せ指定文字列の2文字目以降(数字)を取り
                    End If
                End If
                Dim cyou_suti2 As Double = 0.0
                Select Case Busz
                    Case "L"                        'L 左寄せ
                        cyou_suti2 = cyou_suti + Trim_Keta(Wgn / 2.0, 0)
                    Case "C"                    '"C" 真寄せ
                        cyou_suti2 = cyou_suti
                    Case "R"                    'R 右寄せ
                        cyou_suti2 = cyou_suti - Trim_Keta(Wgn / 2.0, 0)

                End Select
                If j = 0 Then
                    offset_L = cyou_suti2
                Else
                    offset_R = cyou_suti2
                End If
            End If
Calc_Keisan_end:
        Next j
        '内法長さ
        If InStr(1, Combo_calc.Text, "内法長さ") <> 0 Then
        Else
            ' In 内法長さ mode uch_w and uch_h are left as they are. Otherwise the clear width is span
            ' minus the left offset plus the right offset minus half of each column width (spn
            ' 6000, no offsets, widths 600 and 600 give 5400). The clear height is kai plus glvU
            ' minus gdU minus glvD minus mas_h.
            Dim aaa As Double = Val(spn.Text)
            uch_w.Text = aaa - offset_L + offset_R - Val(cwL.Text) / 2.0 - Val(cwR.Text) / 2.0
            Dim bbb As Double = Val(kai.Text)
            bbb = bbb + Val(glvU.Text) - Val(gdU.Text)
            bbb = bbb - Val(glvD.Text) - Val(mas_h.Text)
            uch_h.Text = bbb
        End If
        ' These run after every field above is written, so they see the updated values.
        Call Rc_Kobetu_Wpl_Put()
        Call Connection_Data()                   '関連付け処理をおこなう 
    End Sub

    Private Sub DataGridView_Opn_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView_Opn.MouseUp
        ' Dividing the MouseButtons value by &H100000 turns Right (&H200000) into 2, so only a
        ' right-click opens the menu.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If Button = 2 Then
            Dim Pt As Point = Control.MousePosition
            ' The four row items are enabled only when this grid has selected cells; the same
            ' ContextMenuStrip_Gmas serves both grids.
            If DataGridView_Opn.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip_Gmas.Show(Pt)
        End If
    End Sub

    ''' <summary>
    ''' Same as the Opn handler, but counts the selected cells of DataGridView_Srt.
    ''' </summary>
    Private Sub DataGridView_Srt_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView_Srt.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If Button = 2 Then
            Dim Pt As Point = Control.MousePosition
            If DataGridView_Srt.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            Else
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip_Gmas.Show(Pt)
        End If
    End Sub



    Private Sub DataGridView_Opn_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView_Opn.CellPainting
        ' Only row-header cells (column -1, real rows) are handled: the default parts are painted
        ' first, then the 1-based row number is drawn right-aligned inside a 2-pixel inset, and
        ' Handled keeps the default painting from covering it.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rct As Rectangle = e.CellBounds
            rct.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, rct, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same row-number painting as for DataGridView_Opn.
    ''' </summary>
    Private Sub DataGridView_Srt_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView_Srt.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rct As Rectangle = e.CellBounds
            rct.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, rct, _
                e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Inserts a blank row above the current cell's row in the grid named by Tool_pos; this needs a
    ''' current cell, and any other Tool_pos value does nothing.
    ''' </summary>
    Private Sub 行追加100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加100ToolStripMenuItem.Click
        '選択された位置の行を追加する
        Select Case Tool_pos
            Case "Opn"
                Dim cy As Integer
                cy = DataGridView_Opn.CurrentCell.RowIndex
                DataGridView_Opn.Rows.Insert(cy)
            Case "Srt"
                Dim cy As Integer
                cy = DataGridView_Srt.CurrentCell.RowIndex
                DataGridView_Srt.Rows.Insert(cy)
        End Select

    End Sub

    Private Sub 行コピー100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー100ToolStripMenuItem.Click
        Dim i, j As Short
        Select Case Tool_pos
            Case "Opn"
                ' The selected-row count is stored first because ReDim uses it to size
                ' HiroiGrid_Select_y as column by row, keyed by DataGrid_Col_max_n, so
                ' Grid_Opn_Col_n and Grid_Srt_Col_n must not exceed it.
                HiroiGrid_Select_n = DataGridView_Opn.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case "Srt"
                HiroiGrid_Select_n = DataGridView_Srt.Rows.GetRowCount(DataGridViewElementStates.Selected)
        End Select

        ReDim HiroiGrid_Select_y(DataGrid_Col_max_n, HiroiGrid_Select_n)
        j = 0
        Select Case Tool_pos
            Case "Opn"
                ' Rows are stored in the order SelectedRows yields them, with j counting up from
                ' 0.
                For Each row As DataGridViewRow In DataGridView_Opn.SelectedRows

                    For i = 0 To Grid_Opn_Col_n '配列データ格納エリア数
                        HiroiGrid_Select_y(i, j) = CStr(DataGridView_Opn.Item(i, row.Index).Value)
                    Next i
                    j = j + 1
                Next

            Case "Srt"
                For Each row As DataGridViewRow In DataGridView_Srt.SelectedRows

                    For i = 0 To Grid_Srt_Col_n '配列データ格納エリア数
                        HiroiGrid_Select_y(i, j) = CStr(DataGridView_Srt.Item(i, row.Index).Value)
                    Next i
                    j = j + 1
                Next
        End Select

    End Sub

    Private Sub 行貼付け101ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け100ToolStripMenuItem.Click
        ' A count of zero means nothing was copied, so the paste stops with a message.
        If HiroiGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes pastes; No and Cancel both leave the grid unchanged.
        If ans = MsgBoxResult.Yes Then
            Dim cy As Integer = 0
            Select Case Tool_pos
                Case "Opn"
                    cy = DataGridView_Opn.CurrentCell.RowIndex
                Case "Srt"
                    cy = DataGridView_Srt.CurrentCell.RowIndex
            End Select
            'データの貼付
            Dim i, j As Short
            ' Each stored row is inserted at cy and cy then moves down one, so with j running from
            ' last to first, stored row n-1 ends up on top, followed by n-2 and so on.
            For j = HiroiGrid_Select_n - 1 To 0 Step -1
                Select Case Tool_pos
                    Case "Opn"
                        DataGridView_Opn.Rows.Insert(cy)
                        For i = 0 To Grid_Opn_Col_n
                            DataGridView_Opn.Item(i, cy).Value = HiroiGrid_Select_y(i, j)
                        Next i
                    Case "Srt"
                        DataGridView_Srt.Rows.Insert(cy)
                        For i = 0 To Grid_Srt_Col_n
                            DataGridView_Srt.Item(i, cy).Value = HiroiGrid_Select_y(i, j)
                        Next i
                End Select
                cy = cy + 1
            Next j
            ' Put_Data runs once, after all rows are inserted.
            Call Put_Data()                           'データ表示処理 

        ElseIf ans = MsgBoxResult.No Then

        Else
            Exit Sub
        End If


    End Sub


End Class
