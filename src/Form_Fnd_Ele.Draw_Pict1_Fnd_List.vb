' Draws a foundation preview on Pict1 and builds the foundation list drawing. The preview reads
' sizes from the form's text boxes and gets the plan outline pp and pile centres kp from
' Calc_Fnd_Plan. It picks one scale, rto, for both views. It draws a plan view in the lower half
' of the box and, when gll_ is positive, a section view in the upper half with the ground line,
' footing, base line and pile stubs. The list handler saves the shown foundation, writes a layout
' file through file number 1, then runs Drawing_Fnd_Lst with file number 51 open and shows
' Form_Drawing_Form.
Partial Class Form_Fnd_Ele
    Inherits System.Windows.Forms.Form


    '============================ 基礎伏図描画 =============================
    Private Sub Draw_Pict1_Fnd_Ele()
        Dim szw, szh As Double
        Dim mgn, fzw, fzh As Double
        Dim flx_, fly_, fdk_, fds_, fdb_, gll_ As Double
        Dim cdx_, cdy_, cex_, cey_ As Double
        Dim clvl_ As Double

        szw = Pict1.Size.Width
        szh = Pict1.Size.Height

        ' The margin is one sixth of the width on each side, and fzh is the usable height of one
        ' half of the box. For a 600×600 box, mgn = 100, fzw = 400 and fzh = 300 − 200 = 100.
        mgn = 1.0# / 6.0# * szw
        fzw = szw - mgn * 2.0#
        fzh = szh / 2.0# - mgn * 2.0# '基礎の描画区間の高さは天地の半分

        ' Val returns 0 for blank or non-numeric text, so an empty box reads as a zero size and
        ' raises no error.
        flx_ = Val(flx.Text)
        fly_ = Val(fly.Text)
        fdk_ = Val(fdk.Text)
        fds_ = Val(fds.Text)
        fdb_ = Val(fdb.Text)
        gll_ = Val(gll.Text)

        cdx_ = Val(cdx.Text)
        cdy_ = Val(cdy.Text)
        cex_ = Val(cex.Text)
        cey_ = Val(cey.Text)

        clvl_ = rc_sGl_lvl + Val(c_h.Text)

        ' Any other foundation type returns here, before anything is cleared, so the old picture
        ' stays.
        If Combo_Ktyp.Text <> "直接基礎" And Combo_Ktyp.Text <> "杭基礎" Then Exit Sub

        '杭基礎の描画
        Dim Ps_maxp As Short = 7
        Dim pp(Ps_maxp) As Point
        Dim kof_n As Short = Val(k_n.Text)
        Dim kp(8) As Point
        ' After this call, pp is drawn as the eight-corner plan outline and kp as up to nine pile
        ' centres, both in real units about the footing centre.
        Call Calc_Fnd_Plan(Combo_Ftyp.Text, _
                           Val(k_n.Text), _
                           Val(kpx.Text), Val(kpy.Text), Val(kel.Text), _
                           Val(ker.Text), _
                           Val(ked.Text), Val(keu.Text), _
                           flx_, fly_, pp, kp)


        ' flx_ and fly_ are written back after the call, so the boxes show the sizes the outline
        ' is drawn with.
        flx.Text = flx_
        fly.Text = fly_

        ' A size of zero or less would divide by zero in the scale below.
        If flx_ <= 0 Then Exit Sub
        If fly_ <= 0 Then Exit Sub


        ' rto is the smallest of 1, the width fit, the depth fit and the section fit over gll_ +
        ' 1000, so a drawing is never enlarged. With fzw = 400, fzh = 100, flx_ = fly_ = 2000 and
        ' gll_ = 1000, the fits are 0.2, 0.05 and 0.05, so rto = 0.05.
        Dim rto, z As Double
        rto = 1
        z = fzw / flx_
        If z < rto Then rto = z
        z = fzh / fly_
        If z < rto Then rto = z
        z = fzh / (gll_ + 500# + 500#)
        If z < rto Then rto = z

        Dim x_c, y_c As Double '基礎中心
        x_c = szw / 2.0#
        ' The plan centre sits at three quarters of the height, the middle of the lower half.
        y_c = szh * 3.0# / 4.0#


        Dim g As Graphics = Pict1.CreateGraphics()

        g.Clear(Pict1.BackColor)

        Dim pn As Pen = New Pen(Color.Black, 1)
        Dim pn_c As Pen = New Pen(Color.Blue, 1)
        Dim pn_g As Pen = New Pen(Color.LightGray, 1)
        Dim pn_r As Pen = New Pen(Color.Red, 1)

        Dim box_w, box_h As Double
        box_w = flx_ * rto
        box_h = fly_ * rto

        Dim cnt As Short

        'ｙ値の正負を反転-----------------------------------
        For cnt = 0 To Ps_maxp
            ' Screen y grows downward, so flipping the sign keeps positive y pointing up in the
            ' drawing.
            pp(cnt).Y = pp(cnt).Y * -1
        Next cnt

        '基礎(柱)の長さを描画用長さに変換（回転、dot変換）
        For cnt = 0 To Ps_maxp
            ' Assigning the Double results to Point fields rounds them to whole pixels.
            pp(cnt).X = x_c + pp(cnt).X * rto
            pp(cnt).Y = y_c + pp(cnt).Y * rto
        Next cnt

        g.DrawPolygon(pn, pp)

        '杭付きの時は杭を描画---------------------------------
        If Combo_Ktyp.Text = "杭基礎" Then
            'ｙ値の正負を反転
            For cnt = 0 To 8
                kp(cnt).Y = kp(cnt).Y * -1
            Next cnt

            Dim kp_d(8) As Point
            '杭の長さを描画用長さに変換（回転、dot変換）
            For cnt = 0 To 8
                kp_d(cnt).X = x_c + kp(cnt).X * rto
                kp_d(cnt).Y = y_c + kp(cnt).Y * rto
            Next cnt

            ' kp holds nine points, so at most nine piles are drawn.
            For cnt = 0 To Math.Min(kof_n - 1, 8)
                ' The kku diameter is scaled by rto, and the bounding box starts half a diameter
                ' left of and above the centre. A kof_n of 0 or less skips the loop.
                Dim da As Integer = Val(kku.Text) * rto
                Dim xa As Integer = kp_d(cnt).X - da / 2.0#
                Dim ya As Integer = kp_d(cnt).Y - da / 2.0#
                g.DrawEllipse(pn_c, xa, ya, da, da)
            Next cnt

        End If

        ' Both sizes positive gives a rectangular column offset by cex_ and cey_. When only cdx_
        ' is positive, it is taken as the diameter of a round column. Otherwise no column is
        ' drawn.
        If cdx_ > 0 And cdy_ > 0 Then
            '柱形状の描画 長方形の時
            Dim pp_c(3) As Point
            pp_c(0).X = -cdx_ / 2.0# + cex_ : pp_c(0).Y = cdy_ / 2.0# + cey_
            pp_c(1).X = cdx_ / 2.0# + cex_ : pp_c(1).Y = cdy_ / 2.0# + cey_
            pp_c(2).X = cdx_ / 2.0# + cex_ : pp_c(2).Y = -cdy_ / 2.0# + cey_
            pp_c(3).X = -cdx_ / 2.0# + cex_ : pp_c(3).Y = -cdy_ / 2.0# + cey_

            'ｙ値の正負を反転
            For cnt = 0 To 3
                pp_c(cnt).Y = pp_c(cnt).Y * -1
            Next cnt

            '柱の長さを作図用長さに変換
            For cnt = 0 To 3
                pp_c(cnt).X = x_c + pp_c(cnt).X * rto
                pp_c(cnt).Y = y_c + pp_c(cnt).Y * rto
            Next cnt

            g.DrawPolygon(pn_g, pp_c)

        ElseIf cdx_ > 0 And cdy_ <= 0 Then

            '柱形状の描画 円形の時
            Dim dms As Integer = cdx_ * rto
            Dim xa As Integer = x_c - dms / 2.0#
            Dim ya As Integer = y_c - dms / 2.0#
            g.DrawEllipse(pn_g, xa, ya, dms, dms)
        End If

        'ただし、基礎梁長さgll=0の時即ちGL-0の時Exit Subする
        If gll_ <= 0 Then
            ' Each exit taken after the Graphics is created disposes it together with all four
            ' pens.
            g.Dispose() : pn.Dispose() : pn_c.Dispose() : pn_g.Dispose() : pn_r.Dispose()
            Exit Sub
        End If

        '---------------------------------------------
        Dim cg_x, cg_y As Double
        cg_x = szw / 2.0#
        ' In the section, y = 0 is the ground line at cg_y, and the footing bottom falls 500
        ' scaled units above mid-height. With szh = 600, rto = 0.05 and gll_ = 1000, cg_y = 300 −
        ' 75 = 225 and the bottom lands at 275.
        cg_y = szh * 1.0# / 2.0# - (gll_ + 500#) * rto

        '基礎下のGL描画
        Dim xp, yp, xq, yq As Integer
        xp = 0 : yp = cg_y
        xq = szw : yq = cg_y
        g.DrawLine(pn_c, xp, yp, xq, yq)

        '　基礎(梁下）の描画
        Dim fp(Ps_maxp) As Point

        ' The outline runs from the right column face at clvl_ down to fdk_ above the fdb_ line,
        ' out to the footing edge at fds_ above it, down to the bottom at −gll_, across, and back
        ' up the left side.
        fp(0).X = cdx_ / 2.0# + cex_ : fp(0).Y = clvl_
        fp(1).X = fp(0).X : fp(1).Y = -gll_ + fdb_ + fdk_
        fp(2).X = flx_ / 2.0# : fp(2).Y = -gll_ + fdb_ + fds_
        fp(3).X = fp(2).X : fp(3).Y = -gll_
        fp(4).X = -flx_ / 2.0# : fp(4).Y = fp(3).Y
        fp(5).X = fp(4).X : fp(5).Y = fp(2).Y
        fp(6).X = -cdx_ / 2.0# + cex_ : fp(6).Y = fp(1).Y
        fp(7).X = fp(6).X : fp(7).Y = fp(0).Y

        'ｙ値の正負を反転
        For cnt = 0 To Ps_maxp
            fp(cnt).Y = fp(cnt).Y * -1
        Next cnt

        '柱の長さを作図用長さに変換
        For cnt = 0 To Ps_maxp
            fp(cnt).X = cg_x + fp(cnt).X * rto
            fp(cnt).Y = cg_y + fp(cnt).Y * rto
        Next cnt

        g.DrawPolygon(pn, fp)

        '根開きの描画
        If fdb_ > 0 Then
            ' After the flip, moving up on screen means subtracting from y, so this line sits fdb_
            ' above the bottom across the full footing width.
            xp = fp(4).X : yp = fp(3).Y - fdb_ * rto
            xq = fp(3).X : yq = yp
            pn.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawLine(pn, xp, yp, xq, yq)
        End If

        '杭の描画（側面）
        '杭付きの時は杭を描画
        If Combo_Ktyp.Text = "杭基礎" Then
            ' The pile stubs are a fixed 500 units long below the footing bottom.
            Dim zz As Integer = 500 * rto
            For cnt = 0 To 8
                ' cg_x equals x_c, so these stubs line up with the plan circles. kp is overwritten
                ' in place, and the plan circles already used kp_d.
                kp(cnt).X = cg_x + kp(cnt).X * rto
                kp(cnt).Y = cg_y + kp(cnt).Y * rto
            Next cnt

            For cnt = 0 To Math.Min(kof_n - 1, 8)
                Dim da As Integer = Val(kku.Text) * rto
                xp = kp(cnt).X - da / 2.0#
                xq = kp(cnt).X + da / 2.0#
                yp = fp(3).Y
                yq = yp + zz

                g.DrawLine(pn_c, xp, yp, xp, yq)
                g.DrawLine(pn_c, xq, yp, xq, yq)
            Next cnt
        End If

        g.Dispose() : pn.Dispose() : pn_c.Dispose() : pn_g.Dispose() : pn_r.Dispose()

    End Sub

    '============================ 基礎リスト図 =============================
    Private Sub 基礎リスト図ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 基礎リスト図ToolStripMenuItem.Click
        '表示中の基礎を保存し、一覧ファイルから作図する
        If Len(Trim(bfu.Text)) > 0 Then Call Put_data(0)

        'レイアウト（A3・1/100・一段3基礎、見出しは作図符号、文字間隔は環境設定のDXF文字間隔）
        Layout_Tmp_path = Data_Dir & "\Temp\Fnd_Lst_Layout.tmp"
        FileOpen(1, Layout_Tmp_path, OpenMode.Output)
        PrintLine(1, "基礎リスト|用紙ｻｲｽﾞ|A3|")
        PrintLine(1, "基礎リスト|枠書式|基礎|")
        PrintLine(1, "基礎リスト|図面ﾀｲﾄﾙ|基礎リスト|")
        PrintLine(1, "基礎リスト|出力ﾌｧｲﾙ名|基礎リスト|")
        PrintLine(1, "基礎リスト|作図ｽｹｰﾙ|1/100|")
        PrintLine(1, "基礎リスト|作図列数|3|")
        ' (n + 2) \ 3 rounds the row count up, so 7 list items give 9 \ 3 = 3 rows.
        PrintLine(1, "基礎リスト|作図段数|" & (List_no.Items.Count + 2) \ 3 & "|")
        PrintLine(1, "基礎リスト|枠ﾀｲﾄﾙ|100|10|")
        PrintLine(1, "基礎リスト|寸法|4|4|3|20|")
        PrintLine(1, "基礎リスト|文字0|4|3.5|" & Val(Form_Es_Pro_2017.Dxf_mk.Text) & "|")
        PrintLine(1, "基礎リスト|文字1|2.5|2|" & Val(Form_Es_Pro_2017.Dxf_mk.Text) & "|")
        Dim i As Integer
        Dim f_u As String = ""
        Dim b_z As String = ""
        ' Symbols are gathered three at a time. After the third item of a group, or after the last
        ' item, two layout lines are written: row (i \ 3) * 2 with the Fnd_Sfu values and the next
        ' row with the Fnd_Bfu values. For i = 5, these are rows 2 and 3.
        For i = 0 To List_no.Items.Count - 1
            ' Each item is looked up by its first ten characters, trimmed.
            Fnd_Ele_Get(Trim(Strings.Left(List_no.Items(i), 10)))
            f_u = f_u & Fnd_Sfu & "|"
            b_z = b_z & Fnd_Bfu & "|"
            If i Mod 3 = 2 Or i = List_no.Items.Count - 1 Then
                PrintLine(1, "基礎リスト|レイアウト|" & (i \ 3) * 2 & "|" & f_u)
                PrintLine(1, "基礎リスト|レイアウト|" & (i \ 3) * 2 + 1 & "|" & b_z)
                f_u = ""
                b_z = ""
            End If
        Next i
        FileClose(1)

        '作図要素ファイル(#51)に作図し、作図結果表示でDXF出力・A3印刷
        Drawing_Element_path = Data_Dir & "\Temp\Drawing_Element.tmp"
        ' Drawing_Fnd_Lst runs while file 51 is open on Drawing_Element_path. Closing the file
        ' before the form is shown flushes the element file first.
        FileOpen(51, Drawing_Element_path, OpenMode.Output)
        Call Drawing_Fnd_Lst()
        FileClose(51)
        Form_Drawing_Form.Show()
    End Sub

End Class
