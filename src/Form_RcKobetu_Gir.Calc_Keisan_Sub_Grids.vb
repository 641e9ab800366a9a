' Recalculates the girder entry on this form and keeps its three detail grids (Gmas, Slb, Wal) in
' line with the definition tables held at form level. Calc_Keisan works in a fixed order: it
' resolves the left and right support widths into cwL/cwR, sets or derives the span in spn, turns
' the L/C/R offsets into hrl/hrf, and uses these to fill the inner length uch. It then refreshes
' each grid's looked-up values and computes slab and wall areas from uch, so every step depends on
' values written by an earlier one. Finally it calls Rc_Kobetu_Gir_Put and Connection_Data. The
' remaining handlers open the shared ContextMenuStrip_Gmas on a right-click, draw 1-based row
' numbers in each grid's row header, and insert a row into whichever grid Tool_pos names.
Partial Public Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    'グリッド関連     Cell_S=背景色無し Cell_Y=背景色黄色

    '-------------
    '計算ボタン
    '-------------
    Private Sub Calc_Keisan()

        ' hrl and hrf hold the left and right offsets used in the inner-length formula; they stay
        ' 0 when a side has no member or its offset text is rejected.
        Dim gfu_n As String
        Dim hrl, hrf As Double
        Dim hh As String

        '主筋名
        gfu_n = Trim(gfu.Text)
        ' An empty main member name leaves before anything is read or written, so widths, span,
        ' grids and the checklist all keep their previous values.
        If Len(gfu_n) <= 0 Then Exit Sub

        '配筋間隔
        Dim s1, s2 As String
        ' Reads columns 3 and 4 of row DataGrid1_Cell_Y; a missing value only sets a message and
        ' never stops the calculation.
        s1 = Trim(DataGridView1.Item(3, DataGrid1_Cell_Y).Value) : s2 = Trim(DataGridView1.Item(4, DataGrid1_Cell_Y).Value)
        ' Cleared first so the label shows only this run's message; each later check overwrites
        ' it, so if both layers are empty only the layer-2 text remains.
        Label_mes.Text = ""
        If Len(s1) <= 0 Then Label_mes.Text = "層1が未入力です"
        If Len(s2) <= 0 Then Label_mes.Text = "層2が未入力です"

        '倍数
        Dim bin As String
        bin = Trim(DataGridView1.Item(5, DataGrid1_Cell_Y).Value)
        ' Val returns 0 for blank or non-numeric text, so those cases also show this message,
        ' which replaces any layer message.
        If Val(bin) <= 0 Then Label_mes.Text = "倍数がｾﾞﾛ以下です"

        '幅の計算(梁幅は1層目)
        Dim s As Int16
        Dim mfu As Int16
        Dim fu As String
        Dim ps As Double
        Dim ky As Int16
        Dim mfuFnd As Boolean
        Dim Maxps As Double
        ' Pass 0 handles the left support (cfuLd/croL) and pass 1 the right (cfuRd/croR); the
        ' width each pass finds goes to cwL or cwR.
        For mfu = 0 To 1
            fu = ""                                                         '対象部材名
            ps = 0                                                          '幅方向の判定（BB幅 DD-D幅）
            Maxps = 0
            mfuFnd = False
            Dim ang As Double
            ang = 0                                                         '角度
            If mfu = 0 Then
                fu = Trim(cfuLd.Text)                                       '左部材名
                ang = Math.Abs(Val(croL.Text))
            Else
                fu = Trim(cfuRd.Text)                                       '右部材名
                ang = Math.Abs(Val(croR.Text))
            End If
            If Len(fu) > 0 Then
                mfuFnd = False
                ' The column table is searched first, so a name present in both the column and
                ' girder tables is treated as a column.
                For s = 0 To Col_n
                    If fu = Col_fu(s) Then                                  '柱定義内か確認
                        ps = Val(Col_bb(s))                                 'BB幅
                        Maxps = Val(Col_dd(s))                              'DD-D幅
                        ' A column with no DD-D value but a positive BB falls back to BB, so the
                        ' direction switch below never picks a zero width.
                        If Maxps <= 0 And ps > 0 Then Maxps = ps
                        mfuFnd = True
                        Exit For
                    End If
                Next s
                If mfuFnd = True Then
                    '向きから幅を割り出し X=柱幅方向(DD-D幅)
                    Dim hou As String
                    hou = Trim(Combo_hou.Text)
                    ' For a column, the direction and angle pick the width: X with angle 90 uses
                    ' DD-D, X with 0 keeps BB; Y is reversed (90 or 270 keeps BB, anything else
                    ' uses DD-D). Math.Abs makes -90 count as 90. Any other direction text keeps
                    ' BB.
                    Select Case hou
                        Case "X" : If ang = 90 Or ang = 270 Then ps = Maxps                'X=90の時は梁幅は反対方向に取る
                        Case "Y" : If ang = 90 Or ang = 270 Then Else ps = Maxps
                    End Select
                Else
                    ' Girder definitions are checked only when no column matched, and their BB
                    ' width is used without any direction switch.
                    For s = 0 To Gir_n                                      '内部に梁定義があるか確認
                        If fu = Gir_fu(s) Then
                            ps = Val(Gir_bb(s))                             '梁幅
                            mfuFnd = True
                            Exit For
                        End If
                    Next s
                End If
                ' The message says processing stops, but the loop goes on; the width is only
                ' forced to 0 so later steps still run.
                If mfuFnd = False Then
                    smsg = "<" & fu & ">部材定義に見あたりません。処理中止。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ps = 0
                End If
                ' The width is stored as text and read back later with Val for the offsets and the
                ' inner length, so this loop must run before those steps.
                If mfu = 0 Then cwL.Text = ps Else cwR.Text = ps
            End If
        Next mfu

        'メイン筋スパン
        Dim spn1 As Integer
        ' Combo_calc picks the mode: in basic-span or inner-length mode the user types the field
        ' shown in white, and only the remaining mode derives spn from the grid-line tables.
        If InStr(1, Combo_calc.Text, "基本ｽﾊﾟﾝ") <> 0 Then
            spn.BackColor = Color.White : uch.BackColor = Color.LightGray
        Else
            If InStr(1, Combo_calc.Text, "内法長さ") <> 0 Then
                spn.BackColor = Color.LightGray : uch.BackColor = Color.White
            Else
                spn.BackColor = Color.LightYellow : uch.BackColor = Color.LightGray
                spn1 = 0
                ' Without both grid-line names, spn is set to 0.
                If Len(Trim(inam.Text)) > 0 And Len(Trim(jnam.Text)) > 0 Then       '両方入力されている時に計算
                    Dim Start_Npos As Boolean : Start_Npos = False
                    Dim hou As String
                    hou = Trim(Combo_hou.Text)
                    Select Case hou
                        Case "X"                                                    'X方向
                            ' Sums spans from the start line up to the end line. For example, with
                            ' lines A,B,C,D spanning 10,20,30,40, i=B and j=D: B gives 20, C adds
                            ' 30, D exits, so spn is 50. If j comes before i, the loop exits with
                            ' 0; if j is never found, accumulation runs to the last line.
                            For s = 0 To rc_vol_X_n                                 '通り名探し
                                If Trim(inam.Text) = rc_vol_X_nam(s) Then           '通り名一致
                                    spn1 = rc_vol_X_spn(s) : Start_Npos = True      '開始位置是正
                                Else
                                    If Trim(jnam.Text) = rc_vol_X_nam(s) Then Exit For  '終了処理
                                    If Start_Npos = True Then spn1 = spn1 + rc_vol_X_spn(s)   '途中更新
                                End If
                            Next s
                        Case "Y"                                                    'Y方向
                            ' Same accumulation as the X branch, using the Y grid-line tables.
                            For s = 0 To rc_vol_Y_n                                 '通り名探し
                                If Trim(inam.Text) = rc_vol_Y_nam(s) Then           '通り名一致
                                    spn1 = rc_vol_Y_spn(s) : Start_Npos = True      '開始位置是正
                                Else
                                    If Trim(jnam.Text) = rc_vol_Y_nam(s) Then Exit For  '終了処理
                                    If Start_Npos = True Then spn1 = spn1 + rc_vol_Y_spn(s)   '途中更新
                                End If
                            Next s
                    End Select
                End If
                spn.Text = spn1
            End If
        End If

        '---------------
        'GMasの読み込み
        '---------------
        Dim tr, tx, mn As Int16
        Dim ln As Boolean, lf, lt As Int16

        '定義から呼び込み
        For tr = 0 To (DataGridView_Gmas.RowCount - 1)
            If Len(Trim(DataGridView_Gmas.Item(0, tr).Value)) > 0 Then
                For mn = 0 To Gmas_n
                    If Trim(DataGridView_Gmas.Item(0, tr).Value) = Gmas_fu(mn) Then DataGridView_Gmas.Item(1, tr).Value = Gmas_ps(mn)
                Next mn
            Else
                For tx = 0 To Grid_Gmas_Col_n : DataGridView_Gmas.Item(tx, tr).Value = "" : Next tx
            End If
        Next tr

        '定着長さ
        hrl = 0 : hrf = 0
        ' Shows the main member's width × depth from the girder table; if the name is not found,
        ' Label_G keeps its old text.
        For s = 0 To Gir_n
            If Trim(gfu.Text) = Gir_fu(s) Then
                Label_G.Text = Trim(Gir_bb(s)) & " × " & Trim(Gir_dd(s))                         '鋼材寸法確認
                Exit For
            End If
        Next s

        ' Only checks that names exist and reports any that do not. In the single-line If, both
        ' assignments after Then apply only to the right side.
        For mfu = 0 To 1
            Dim fu_n, fu_m As String
            fu_n = Trim(gfuL.Text) : fu_m = Trim(ffuL.Text)                 '主筋、肩筋をセット
            If mfu = 1 Then fu_n = Trim(gfuR.Text) : fu_m = Trim(ffuR.Text)

            If Len(fu_n) > 0 Then                                          '主筋チェック
                mfuFnd = False
                For s = 0 To Gir_n
                    If fu_n = Gir_fu(s) Then mfuFnd = True : Exit For
                Next s
                If mfuFnd = False Then
                    smsg = "<" & fu_n & ">部材定義に見あたりません。処理中止。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            '肩筋
            If Len(fu_m) > 0 Then                                          '肩筋チェック
                mfuFnd = False
                ' Shoulder-bar names are checked against the Fnd table, not the girder table.
                For s = 0 To Fnd_n
                    If fu_m = Fnd_fu(s) Then mfuFnd = True : Exit For
                Next s
                If mfuFnd = False Then
                    smsg = "<" & fu_m & ">部材定義に見あたりません。処理中止。"
                    ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Next mfu

        '左・右
        For mfu = 0 To 1
            Dim fu_n As String
            Dim hr, h0 As Double
            ' This value is always replaced in the If/Else below by the support member name for
            ' that side.
            fu_n = Trim(gfuL.Text)
            hr = 0 : h0 = 0
            Dim bmj As Boolean : bmj = False
            Dim ang As Double : ang = 0                                     '角度
            Dim yos As String = ""
            Dim yoh As String = ""
            Dim yosu As Double = 0
            If mfu = 0 Then
                fu_n = Trim(cfuLd.Text)                                     '左　角度・部材名をセット
                ang = Math.Abs(Val(croL.Text))
                yos = Trim(cyoL.Text)
                hr = Val(cwL.Text)                                          '梁幅をセット
            Else
                fu_n = Trim(cfuRd.Text)                                     '右　角度・部材名をセット
                ang = Math.Abs(Val(croR.Text))
                yos = Trim(cyoR.Text)
                hr = Val(cwR.Text)
            End If
            If Len(fu_n) > 0 Then                                           '部材名が入っている時
                Dim h5 As Double                                            '上端位置

                '柱名判定
                Dim colFnd As Boolean = False

                '柱幅から寄の位置を計算（中心[0]・左寄り[+数値]・右寄り[-数値]))
                yoh = "C"
                yosu = 0
                ' The first character of the offset text must be L, C or R (case-sensitive), and
                ' any remaining text is read with Val as an extra offset. Blank text counts as C
                ' with 0.
                If Len(yos) > 0 Then                                        '寄が入っている時
                    yoh = Mid(yos, 1, 1)                                    'L,C,Rの頭を取り出す
                    If yoh <> "L" And yoh <> "C" And yoh <> "R" Then        'L,C,Rにない場合
                        If mfu = 0 Then
                            Label_Gir.Text = "左寄り指定が不正。頭文字は L ,C ,R のみ"
                        Else
                            Label_Gir.Text = "右寄り指定が不正。頭文字は L ,C ,R のみ"
                        End If
                        ' Skipping here leaves hrl or hrf at 0 for this side, and the error text
                        ' stays in Label_Gir.
                        GoTo Next_Gmfu
                    End If
                    If Len(yos) > 1 Then yosu = Val(Mid(yos, 2))            '寄爪
                End If                                                      'yos寄取り出し終了

                Dim yo As Double = 0
                Select Case yoh
                    ' Example: "L50" with a width of 300 gives 50 + Trim_Keta(150, 0); "R50" gives
                    ' 50 - Trim_Keta(150, 0); "C50" gives 50.
                    Case "L" : yo = yosu + Trim_Keta(hr / 2, 0)             '寄が"L"の場合は(寄爪+寄巾の半分)
                    Case "C" : yo = yosu                                    '寄が"C"の場合は(寄爪のみ)
                    Case "R" : yo = yosu - Trim_Keta(hr / 2, 0)             '寄が"R"の場合は(寄爪-寄巾の半分)
                End Select

                If mfu = 0 Then
                    hrl = yo                                                '左位置をセット
                Else
                    hrf = yo                                                '右位置をセット
                End If
Next_Gmfu:
            End If
        Next mfu

        '内法長さ計算（梁の長さ - (梁左位置 + 梁右位置) - 柱左幅の半分 - 柱右幅の半分 )
        If InStr(1, Combo_calc.Text, "内法長さ") <> 0 Then
        Else
            ' Skipped in inner-length mode, where uch is typed by the user and must not be
            ' overwritten.
            Dim spx, x1, x2 As Double
            spx = Val(spn.Text)
            ' uch = span - left offset + right offset - half of each support width. For example,
            ' 6000 - 200 + (-100) - 300 - 300 = 5100.
            uch.Text = spx - hrl + hrf - (Val(cwL.Text) / 2) - (Val(cwR.Text) / 2)
        End If

        '-----------------------------------------------------------
        'Se_SLbの読み込み  行追加時の再計算処理　処理済
        '-----------------------------------------------------------
        '定義から呼び込み
        For tr = 0 To (DataGridView_Slb.RowCount - 1)
            ' Fills column 1 (thickness) from the slab definition for a known name. Any row whose
            ' column 1 is still empty afterwards, whether blank or an unknown name with nothing
            ' typed, is cleared in every column; the row itself stays in the grid.
            If Len(Trim(DataGridView_Slb.Item(0, tr).Value)) > 0 Then
                For mn = 0 To Slb_n
                    If Trim(DataGridView_Slb.Item(0, tr).Value) = Slb_fu(mn) Then DataGridView_Slb.Item(1, tr).Value = Slb_at(mn)
                Next mn
            End If
            If Len(Trim(DataGridView_Slb.Item(1, tr).Value)) <= 0 Then
                For tx = 0 To Grid_Slb_Col_n : DataGridView_Slb.Item(tx, tr).Value = "" : Next tx    '行削除
            End If
        Next tr

        '内法計算
        For tr = 0 To (DataGridView_Slb.RowCount - 1)
            ' Result columns are cleared on every run so values from an earlier calculation never
            ' remain; only column 4 is written again below.
            DataGridView_Slb.Item(4, tr).Value = ""
            DataGridView_Slb.Item(6, tr).Value = ""
            ' Thickness and length are converted from mm to m. A blank column 2 falls back to the
            ' inner length, so uch must already be up to date. Example: 150 and 5100 give 0.15 ×
            ' 5.1 = 0.765 before Trim_Keta and the "0.00" format.
            Dim a1 As Double = Val(DataGridView_Slb.Item(1, tr).Value) / 1000      '厚さm変換
            Dim a2 As Double = 0
            If a1 > 0 Then
                Dim hou As String = ""
                If Len(Trim(DataGridView_Slb.Item(2, tr).Value)) <= 0 Then          '寸法(縦）が未入力のとき
                    a2 = (Val(uch.Text)) / 1000                                     '内法長さ
                Else
                    a2 = Val(DataGridView_Slb.Item(2, tr).Value) / 1000             '縦巾m変換     
                End If
                DataGridView_Slb.Item(4, tr).Value = Format(Trim_Keta(a1 * a2, 2), "0.00")      'Slb面積セット
            End If
        Next tr

        '----------------------------------------------------------------------------
        'Se_Walの読み込み  ---- 引かれる壁厚さの合計を開口に適用するので厚さ１００以上に注意
        '----------------------------------------------------------------------------
        '定義から呼び込み
        For tr = 0 To (DataGridView_Wal.RowCount - 1)
            Dim Ruikei_a1 As Double
            Dim Ruikei_a2 As Double
            ' Same lookup and row clearing as the slab grid, using the wall definition table Wpl.
            If Len(Trim(DataGridView_Wal.Item(0, tr).Value)) > 0 Then
                For mn = 0 To Wpl_n
                    If Trim(DataGridView_Wal.Item(0, tr).Value) = Wpl_fu(mn) Then DataGridView_Wal.Item(1, tr).Value = Wpl_at(mn)
                Next mn
            End If
            If Len(Trim(DataGridView_Wal.Item(1, tr).Value)) <= 0 Then
                For tx = 0 To Grid_Wal_Col_n : DataGridView_Wal.Item(tx, tr).Value = "" : Next tx    '行削除
            End If
        Next tr

        '開口計算
        For tr = 0 To (DataGridView_Wal.RowCount - 1)
            ' Columns 3 (area) and 4 (note) are reset for every row, including rows without a
            ' thickness.
            DataGridView_Wal.Item(3, tr).Value = ""
            DataGridView_Wal.Item(4, tr).Value = ""
            Dim a1 As Double = Val(DataGridView_Wal.Item(1, tr).Value) / 1000      '厚さm変換
            Dim a2 As Double = 0
            If a1 > 0 Then
                Dim hou As String = ""
                If Len(Trim(DataGridView_Wal.Item(2, tr).Value)) <= 0 Then          '寸法(縦）が未入力のとき
                    a2 = (Val(uch.Text)) / 1000                                     '内法長さ    
                Else
                    a2 = Val(DataGridView_Wal.Item(2, tr).Value) / 1000             '縦巾m変換     
                End If
                DataGridView_Wal.Item(3, tr).Value = Format(Trim_Keta(a1 * a2, 2), "0.00")      'WAl面積セット
                ' The test uses the formatted area text, so it compares the two-decimal value.
                ' Example: 0.12 × 2.5 = 0.30, which gets the "not subtracted" note.
                If Val(DataGridView_Wal.Item(3, tr).Value) <= 1.0 Then
                    hou = "1.0㎡以下なので差し引かない"
                    DataGridView_Wal.Item(4, tr).Value = hou                        '減額しない場合の但し書き
                End If
            End If
        Next tr

        ' Called only after spn, uch and all three grids hold their new values; the checklist
        ' update follows.
        Call Rc_Kobetu_Gir_Put()

        ' -------------------------------------------------------
        '  チェックリストファイルへ書き込み
        ' -------------------------------------------------------
        Call Connection_Data()                                                'チェックリストの再更新

    End Sub

    '************************************************************************
    '   マスである選択でメニューを表示する場合
    '************************************************************************
    Private Sub DataGridView_Gmas_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView_Gmas.MouseUp

        '押されたボタンを調べる
        Dim btn As Int16 = eventArgs.Button \ &H100000
        'どの修飾キーが押されているかを調べる
        Dim shf As Int16 = Control.ModifierKeys \ &H10000

        ' Integer-dividing the MouseButtons value by &H100000 gives 1 for Left, 2 for Right and 4
        ' for Middle, so only a right-click opens the menu.
        If btn = 2 Then

            'マウスポインタのある位置を取得
            Dim p As Point = Control.MousePosition

            ' The row menu items are enabled only when at least one cell is selected, so insert,
            ' copy, paste and delete always have a target.
            If DataGridView_Gmas.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            Else
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            End If

            '関連付けられたコンテキストメニューを表示
            ContextMenuStrip_Gmas.Show(p)
        End If

    End Sub

    '************************************************************************
    '   スラブである選択でメニューを表示する場合
    '************************************************************************
    Private Sub DataGridView_Slb_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView_Slb.MouseUp

        '押されたボタンを調べる
        Dim btn As Int16 = eventArgs.Button \ &H100000
        'どの修飾キーが押されているかを調べる
        Dim shf As Int16 = Control.ModifierKeys \ &H10000

        ' Same right-click test as the Gmas grid.
        If btn = 2 Then

            'マウスポインタのある位置を取得
            Dim p As Point = Control.MousePosition

            ' The slab grid shares the Gmas context menu and its items; which grid an item acts on
            ' is chosen from Tool_pos in the click handlers.
            If DataGridView_Slb.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            Else
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            End If

            '関連付けられたコンテキストメニューを表示
            ContextMenuStrip_Gmas.Show(p)
        End If

    End Sub

    '************************************************************************
    '   壁開口である選択でメニューを表示する場合
    '************************************************************************
    Private Sub DataGridView_Wal_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView_Wal.MouseUp

        '押されたボタンを調べる
        Dim btn As Int16 = eventArgs.Button \ &H100000
        'どの修飾キーが押されているかを調べる
        Dim shf As Int16 = Control.ModifierKeys \ &H10000

        ' Same right-click test as the Gmas grid.
        If btn = 2 Then

            'マウスポインタのある位置を取得
            Dim p As Point = Control.MousePosition

            ' The wall grid also opens the shared Gmas menu.
            If DataGridView_Wal.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            Else
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            End If

            '関連付けられたコンテキストメニューを表示
            ContextMenuStrip_Gmas.Show(p)
        End If

    End Sub

    '*************************************
    'Gmas  行番号を描画画する
    '*************************************
    Private Sub DataGridView_Gmas_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView_Gmas.CellPainting
        '行ヘッダーを描画する
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' Shrinks the header rectangle by 2 pixels on each side so the number does not touch
            ' the cell border.
            indexRect.Inflate(-2, -2)

            '行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                (e.RowIndex + 1).ToString(),
                e.CellStyle.Font,
                indexRect,
                e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Marks the cell as painted so the grid's default header drawing does not cover the
            ' number; the check above limits this to row headers, excluding the column-header row.
            e.Handled = True
        End If
    End Sub

    '*************************************
    'Slb  行番号を描画画する
    '*************************************
    Private Sub DataGridView_Slb_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView_Slb.CellPainting
        '行ヘッダーを描画する
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' Same 2-pixel inset as the Gmas header.
            indexRect.Inflate(-2, -2)

            '行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                (e.RowIndex + 1).ToString(),
                e.CellStyle.Font,
                indexRect,
                e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Stops default painting, as in the Gmas handler.
            e.Handled = True
        End If
    End Sub

    '*************************************
    'Wal  行番号を描画画する
    '*************************************
    Private Sub DataGridView_Wal_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView_Wal.CellPainting
        '行ヘッダーを描画する
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' Same 2-pixel inset as the Gmas header.
            indexRect.Inflate(-2, -2)

            '行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                (e.RowIndex + 1).ToString(),
                e.CellStyle.Font,
                indexRect,
                e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Stops default painting, as in the Gmas handler.
            e.Handled = True
        End If
    End Sub


    '****************************
    '行追加
    '****************************
    Private Sub 行追加100ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 行追加100ToolStripMenuItem.Click

        ' Tool_pos names the grid to act on; any other value does nothing. The new blank row is
        ' inserted at the current cell's row index, which pushes the current row down, so the grid
        ' needs a current cell.
        Select Case Tool_pos
            Case "Gmas"
                '行追加ボタン選択時
                DataGridView_Gmas.Rows.Insert(DataGridView_Gmas.CurrentCell.RowIndex)
            Case "Slb"
                '行追加ボタン選択時
                DataGridView_Slb.Rows.Insert(DataGridView_Slb.CurrentCell.RowIndex)

            Case "Wal"
                '行追加ボタン選択時
                DataGridView_Wal.Rows.Insert(DataGridView_Wal.CurrentCell.RowIndex)

        End Select

    End Sub

End Class
