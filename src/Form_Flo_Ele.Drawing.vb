' Draws a floor plan into Pict1 on every paint. It fits the spans from spn_x and spn_y inside a
' margin, and builds grid line positions xPos and yPos from the division counts, using either the
' span table DataGridView_Pos or equal spacing. It then fills slabs from DataGridView_Slb, draws
' the dashed grid with X and Y labels over them, and draws beams from DataGridView_Cbe as double
' lines. Slab and beam rows name grid lines such as X2 or Y3, and these names become indexes into
' xPos and yPos. Problems go to err_mes, and the row at the grid's current cell is drawn in red
' when Slb_Pos_Flg or Cbe_Pos_Flg is set.
Imports System.Drawing.Drawing2D

Partial Public Class Form_Flo_Ele
    Inherits System.Windows.Forms.Form

    Private Sub Pict1_Paint(sender As Object, e As PaintEventArgs) Handles Pict1.Paint

        ' Resets the message on every repaint, so err_mes shows only problems found in this pass;
        ' each later failure overwrites the earlier one.
        err_mes.Text = "※"

        Dim bunx As Integer
        Dim buny As Integer
        Dim wkX As Integer
        Dim wkY As Integer

        '分割数を取得
        bunx = Val(Bun_x.Text)
        ' Val yields 0 for empty or non-numeric text, which the next check treats as nothing to
        ' draw.
        buny = Val(Bun_y.Text)

        '分割数記載がない場合は抜ける
        If bunx <= 0 Or buny <= 0 Then
            Exit Sub
        End If

        Dim pic_wid As Integer              'ピクチャーボックス（Ｘ方向）
        pic_wid = Pict1.Size.Width
        Dim pic_hgt As Integer              'ピクチャーボックス（Ｙ方向）
        pic_hgt = Pict1.Size.Height
        Dim spc As Integer                  ' 空白フレーム
        ' The blank margin is one seventh of the shorter side; for a 700 by 700 box spc is 100 and
        ' the drawable area is 500 by 500.
        spc = CInt((1 / 7) * (Math.Min(pic_wid, pic_hgt)))
        Dim pnt_wid As Integer              ' 表示範囲
        pnt_wid = pic_wid - spc * 2
        Dim pnt_hgt As Integer
        pnt_hgt = pic_hgt - spc * 2

        Dim i As Short
        Dim wflg As Boolean
        Dim XL As Double
        Dim YL As Double
        wflg = False

        XL = Val(spn_x.Text)
        YL = Val(spn_y.Text)
        ' The typed spans and the span table are used only when both spans are positive; otherwise
        ' both spans become 10000 and wflg stays False, which forces equal spacing below.
        If XL > 0 And YL > 0 Then
            wflg = True
        Else
            XL = 10000              ' 寸法未入力時の初期値
            YL = 10000
        End If

        Dim PBZR As Double              ' 描画用縮尺
        ' One scale for both axes keeps the plan's proportions; with 500 by 500 px and spans of
        ' 10000 by 10000, PBZR is 0.05 px per unit.
        PBZR = Math.Min(pnt_wid / XL, pnt_hgt / YL)

        'フォントセット
        Dim FontSample1 As New Font("ＭＳ ゴシック", 8)

        'ピクチャボックスの描く位置を指定
        Dim fl_L As Integer             '  X方向（左位置）
        ' fl_L is the left grid line and fl_T the bottom one, because model Y grows upward while
        ' screen Y grows downward; with the numbers above fl_L is 350 - 250 = 100 and fl_T is 350
        ' + 250 = 600.
        fl_L = CInt(pic_wid / 2 - (XL / 2) * PBZR)
        Dim fl_T As Integer             '  Y方向（上位置）
        fl_T = CInt(pic_hgt / 2 + (YL / 2) * PBZR)

        '座標配列
        Dim xPos() As Integer
        ' ReDim to bunx gives bunx + 1 slots, indexes 0 to bunx, one per grid line; grid line Xn
        ' is stored at index n - 1.
        ReDim xPos(bunx)
        Dim yPos() As Integer
        ReDim yPos(buny)
        xPos(0) = fl_L
        yPos(0) = fl_T

        'X軸分割数セット(指定があれば分割に沿ってセット、無ければ均等配置）
        If wflg = False Or Val(DataGridView_Pos(0, 0).Value) <= 0 Then
            ' Equal spacing: with XL 10000, bunx 4 and PBZR 0.05 each step is 125 px, giving 100,
            ' 225, 350, 475, 600; used when spans are missing or the first X span in
            ' DataGridView_Pos is not positive.
            For i = 1 To bunx
                xPos(i) = CInt(xPos(i - 1) + XL / bunx * PBZR)
            Next i
        Else
            ' Column 0 of DataGridView_Pos holds the X spans, row k giving the distance from line
            ' k + 1 to line k + 2; positions accumulate from the left line and only bunx - 1 spans
            ' are read.
            For i = 1 To bunx - 1
                xPos(i) = CInt(xPos(i - 1) + Val(DataGridView_Pos(0, i - 1).Value) * PBZR)
            Next i
            ' After the loop i equals bunx, also when bunx is 1 and the body never runs, so the
            ' last line is pinned to the right edge fl_L + XL * PBZR rather than the sum of the
            ' spans, absorbing rounding.
            xPos(i) = CInt(fl_L + XL * PBZR)
        End If

        'Y軸分割数セット(指定があれば分割に沿ってセット、無ければ均等配置）
        If wflg = False Or Val(DataGridView_Pos(1, 0).Value) <= 0 Then
            ' Same as X but subtracting, since lines climb the screen from fl_T; column 1 of
            ' DataGridView_Pos holds the Y spans.
            For i = 1 To buny
                yPos(i) = CInt(yPos(i - 1) - YL / buny * PBZR)
            Next i
        Else
            For i = 1 To buny - 1
                yPos(i) = CInt(yPos(i - 1) - Val(DataGridView_Pos(1, i - 1).Value) * PBZR)
            Next i
            ' i equals buny here, so the top line is pinned to fl_T - YL * PBZR.
            yPos(i) = CInt(fl_T - YL * PBZR)
        End If

        ' ペン定義
        Dim cyanPen As New Pen(Color.Cyan, 1)

        '--------------------------------------
        '       スラブの描画
        '--------------------------------------
        For i = 0 To DataGridView_Slb.RowCount - 1
            Dim Name_Start As String
            ' Each slab row holds its label in column 0, then grid line names in columns 1 to 4:
            ' left X, right X, lower Y, upper Y, for example X1, X3, Y1, Y2.
            Name_Start = Trim(DataGridView_Slb(0, i).Value)
            Dim Name_X1 As String
            Name_X1 = Trim(DataGridView_Slb(1, i).Value)
            Dim Name_X2 As String
            Name_X2 = Trim(DataGridView_Slb(2, i).Value)
            Dim Name_Y1 As String
            Name_Y1 = Trim(DataGridView_Slb(3, i).Value)
            Dim Name_Y2 As String
            Name_Y2 = Trim(DataGridView_Slb(4, i).Value)

            Dim X1 As Integer
            Dim X2 As Integer
            Dim Y1 As Integer
            Dim Y2 As Integer
            Dim xx1 As Integer
            Dim xx2 As Integer
            Dim yy1 As Integer
            Dim yy2 As Integer

            'ローカル軸データ必須
            If Name_Start.Length <= 0 Then
                Continue For

            End If
            ' A name needs a letter and at least one digit, so rows with a label but incomplete
            ' axes are skipped silently with no message.
            If Name_X1.Length <= 1 Or Name_X2.Length <= 1 Or Name_Y1.Length <= 1 Or Name_Y2.Length <= 1 Then
                Continue For

            End If

            ' smsg is a form-level field also used by the beam loop; it is cleared per row, and
            ' when several names fail only the last message is kept.
            smsg = ""
            If Mid(Name_X1, 1, 1) = "X" Then
                ' Only the first digit after the letter is read here, so X12 checks as 1; valid
                ' numbers run from 1 to bunx + 1, one per grid line, and the full number is
                ' checked again before drawing.
                X1 = Val(Mid(Name_X1, 2, 1))
                If X1 <= 0 Or X1 > bunx + 1 Then
                    smsg = "<" & Name_X1 & ">にはスラブは配置できません。処理中止"
                End If
            Else
                smsg = "<" & Name_X1 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
            End If
            If Mid(Name_X2, 1, 1) = "X" Then
                X2 = Val(Mid(Name_X2, 2, 1))
                If X2 <= 0 Or X2 > bunx + 1 Then
                    smsg = "<" & Name_X2 & ">にはスラブは配置できません。処理中止"
                End If
            Else
                smsg = "<" & Name_X2 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
            End If
            ' Y names are checked the same way against buny.
            If Mid(Name_Y1, 1, 1) = "Y" Then
                Y1 = Val(Mid(Name_Y1, 2, 1))
                If Y1 <= 0 Or Y1 > buny + 1 Then
                    smsg = "<" & Name_Y1 & ">にはスラブは配置できません。処理中止"
                End If
            Else
                smsg = "<" & Name_Y1 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
            End If
            If Mid(Name_Y2, 1, 1) = "Y" Then
                Y2 = Val(Mid(Name_Y2, 2, 1))
                If Y2 <= 0 Or Y2 > buny + 1 Then
                    smsg = "<" & Name_Y2 & ">にはスラブは配置できません。処理中止"
                End If
            Else
                smsg = "<" & Name_Y2 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
            End If

            ' エラー表示
            If Len(smsg) > 0 Then

                ' A failing row is not drawn; later rows still are, and their errors may replace
                ' this message.
                err_mes.Text = "※" & smsg

            Else

                '----------------------------
                '   関連スラブの描画
                '----------------------------

                If Name_Start.Length > 0 Then

                    If Name_X1.Length > 1 Then
                        ' Here the whole number after the letter is read, so X12 becomes 12;
                        ' subtracting 1 later turns it into an xPos index.
                        xx1 = Val(Mid(Name_X1, 2))
                        xx2 = xx1
                    End If
                    If Name_X2.Length > 1 Then
                        xx2 = Val(Mid(Name_X2, 2))
                    End If

                    If Name_Y1.Length > 1 Then
                        yy1 = Val(Mid(Name_Y1, 2))
                    End If
                    If Name_Y2.Length > 1 Then
                        yy2 = Val(Mid(Name_Y2, 2))
                    End If

                    '必要情報の有無(スラブのローカル座標）　↓の x_1などは配列 0～ひとつずれる
                    If xx1 - 1 > bunx Then                                ' X(小)が分割数を超えてたら

                        ' Catches multi-digit numbers that passed the single-digit check, such as
                        ' X12 when bunx is 4, before they index past the end of xPos.
                        err_mes.Text = "※(X)範囲指定ｴﾗｰ"

                    ElseIf xx2 - 1 > bunx Then                            ' X(大)が分割数を超えてたら

                        err_mes.Text = "※(X)範囲指定ｴﾗｰ"

                    ElseIf yy1 - 1 > buny Then                            ' Y(小)が分割数を超えてたら

                        err_mes.Text = "※(Y)範囲指定ｴﾗｰ"

                    ElseIf yy2 - 1 > buny Then                            ' Y(大)が分割数を超えてたら

                        err_mes.Text = "※(Y)範囲指定ｴﾗｰ"

                    Else

                        ' The label goes at the slab's centre less 4 px; with xPos 100 and 350 the
                        ' centre is 225 and wkX is 221, the Double from the division being rounded
                        ' into the Integer.
                        wkX = xPos(xx1 - 1) + (xPos(xx2 - 1) - xPos(xx1 - 1)) / 2 - 4
                        ' yPos(yy1 - 1) is the lower edge and yPos(yy2 - 1) the upper one, so the
                        ' rectangle starts at the upper edge and has positive width and height
                        ' only when X2 lies right of X1 and Y2 lies above Y1.
                        wkY = yPos(yy1 - 1) - (yPos(yy1 - 1) - yPos(yy2 - 1)) / 2 - 4

                        'フォーカスのあるローカル符号の確認
                        If (Slb_Pos_Flg = True) And (i = DataGridView_Slb.CurrentCellAddress.Y) Then
                            ' ブラシ＆ペン塗りつぶし
                            e.Graphics.FillRectangle(Brushes.LightSalmon, xPos(xx1 - 1), yPos(yy2 - 1), xPos(xx2 - 1) - xPos(xx1 - 1), yPos(yy1 - 1) - yPos(yy2 - 1))
                            ' 文字の描画
                            e.Graphics.DrawString(Name_Start, FontSample1, Brushes.Red, CSng(wkX), CSng(wkY))
                        Else
                            ' ブラシ＆ペン塗りつぶし
                            e.Graphics.FillRectangle(Brushes.LightCyan, xPos(xx1 - 1), yPos(yy2 - 1), xPos(xx2 - 1) - xPos(xx1 - 1), yPos(yy1 - 1) - yPos(yy2 - 1))
                            ' 文字の描画
                            e.Graphics.DrawString(Name_Start, FontSample1, Brushes.Black, CSng(wkX), CSng(wkY))
                        End If

                    End If

                End If

            End If

        Next i


        '  通り芯（対象範囲）の表示
        Dim GripPen As New Pen(Color.Gray, 1)   ' ペン（線）の定義（色、太さ）
        ' Grid lines are drawn after the slabs so the dashes stay visible over the fills; labels
        ' sit at the top edge and left edge, shifted 4 px, and i + 1 is added before concatenation
        ' so index 0 is labelled X1 or Y1.
        GripPen.DashStyle = Drawing2D.DashStyle.Dash    ' 線種

        ' 分割数に分けられた位置に枠線を表示
        For i = 0 To bunx
            ' 枠線を描く
            e.Graphics.DrawLine(GripPen, xPos(i), fl_T, xPos(i), yPos(buny))

            ' 文字の描画
            e.Graphics.DrawString("X" & i + 1, FontSample1, Brushes.Black, CSng(xPos(i) - 4), 0)
        Next i

        ' 分割数に分けられた位置に枠線を表示
        For i = 0 To buny
            ' 枠線を描く
            e.Graphics.DrawLine(GripPen, fl_L, yPos(i), xPos(bunx), yPos(i))
            ' 文字の描画
            e.Graphics.DrawString("Y" & i + 1, FontSample1, Brushes.Black, CSng(0), CSng(yPos(i) - 4))
        Next i

        '--------------------------------------
        '       梁の描画
        '--------------------------------------
        ' ペン定義
        Dim blackPen As New Pen(Color.Black, 1)   ' ペン（線）の定義（色、太さ）
        Dim redPen As New Pen(Color.Red, 1)   ' ペン（線）の定義（色、太さ）
        Dim cbdim As Integer
        ' Each beam is two parallel lines drawn cbdim px either side of its grid line, so the pair
        ' is 4 px apart.
        cbdim = 2

        For i = 0 To DataGridView_Cbe.RowCount - 1
            Dim Name_Start As String
            ' Beam rows use five columns too: columns 1 and 2 name the first and last grid line of
            ' a run of parallel beams, with the same letter, and columns 3 and 4 name where each
            ' beam starts and ends in the other direction.
            Name_Start = Trim(DataGridView_Cbe(0, i).Value)
            Dim Name_X1 As String
            Name_X1 = Trim(DataGridView_Cbe(1, i).Value)
            Dim Name_X2 As String
            Name_X2 = Trim(DataGridView_Cbe(2, i).Value)
            Dim Name_Y1 As String
            Name_Y1 = Trim(DataGridView_Cbe(3, i).Value)
            Dim Name_Y2 As String
            Name_Y2 = Trim(DataGridView_Cbe(4, i).Value)

            Dim X1 As Integer
            Dim Y1 As Integer
            Dim xx1 As Integer
            Dim yy1 As Integer

            'ローカル軸データ必須
            If Name_Start.Length <= 0 Then

            ElseIf Name_X1.Length <= 1 Or Name_X2.Length <= 1 Or Name_Y1.Length <= 1 Or Name_Y2.Length <= 1 Then
                ' A row with an empty label falls through the first branch and draws nothing; a
                ' row with a label but a short axis name is skipped here.
                Continue For

            Else
                smsg = ""
                ' The letter of the first name picks the orientation: X gives vertical beams on X
                ' lines, Y gives horizontal beams on Y lines; the full number must be from 2 to
                ' bunx + 1, or buny + 1 for Y.
                If Mid(Name_X1, 1, 1) = "X" Then
                    Dim wkdata As Integer
                    wkdata = Val(Mid(Name_X1, 2))
                    If wkdata <= 1 Or wkdata > bunx + 1 Then
                        smsg = "<" & Name_X1 & ">には梁は配置できません。処理中止"
                    End If
                ElseIf Mid(Name_X1, 1, 1) = "Y" Then
                    Dim wkdata As Integer
                    wkdata = Val(Mid(Name_X1, 2))
                    If wkdata <= 1 Or wkdata > buny + 1 Then
                        smsg = "<" & Name_X1 & ">には梁は配置できません。処理中止"
                    End If
                Else
                    smsg = "<" & Name_X1 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                End If

                ' Both names must share a letter, since a run of beams lies on parallel grid
                ' lines.
                If Mid(Name_X2, 1, 1) <> Mid(Name_X1, 1, 1) Then
                    smsg = "<" & Name_X2 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                ElseIf Mid(Name_X2, 1, 1) = "X" Then
                    Dim wkdata As Integer
                    wkdata = Val(Mid(Name_X2, 2))
                    If wkdata <= 1 Or wkdata > bunx + 1 Then
                        smsg = "<" & Name_X2 & ">には梁は配置できません。処理中止"
                    End If
                ElseIf Mid(Name_X2, 1, 1) = "Y" Then
                    Dim wkdata As Integer
                    wkdata = Val(Mid(Name_X2, 2))
                    If wkdata <= 1 Or wkdata > buny + 1 Then
                        smsg = "<" & Name_X2 & ">には梁は配置できません。処理中止"
                    End If
                Else
                    smsg = "<" & Name_X2 & ">指定された ﾛｰｶﾙ軸名が不正です。処理中止"
                End If


                ' エラー表示
                If Len(smsg) > 0 Then

                    err_mes.Text = "※" & smsg

                Else

                    '----------------------------
                    '   関連梁の描画(横梁表示用に改造 既存で作成済み)
                    '----------------------------

                    If Name_Start.Length > 0 Then

                        If Name_X1.Length > 1 Then
                            ' X1 and xx1 end up as the first and last line numbers of the run from
                            ' columns 1 and 2; Y1 and yy1 hold the span ends from columns 3 and 4,
                            ' which index the other direction.
                            X1 = Val(Mid(Name_X1, 2))
                            xx1 = X1
                        End If
                        If Name_X2.Length > 1 Then
                            xx1 = Val(Mid(Name_X2, 2))
                        End If

                        If Name_Y1.Length > 1 Then
                            Y1 = Val(Mid(Name_Y1, 2))
                        End If
                        If Name_Y2.Length > 1 Then
                            yy1 = Val(Mid(Name_Y2, 2))
                        End If

                        '必要情報の有無(梁のローカル座標）　↓の x_1などは配列 0～ひとつずれる
                        For ii = X1 To xx1
                            ' One beam per grid line from X1 through xx1, none if X1 is greater;
                            ' for example X2, X4, Y1, Y3 draws beams on X2, X3 and X4, each
                            ' spanning from Y1 to Y3.
                            If Mid(Name_X1, 1, 1) = "X" Then
                                ' Span ends are checked inside the loop, so a bad range stops this
                                ' row at its first beam through Exit For; later rows still draw.
                                If Y1 - 1 > buny Or Y1 <= 0 Then                               ' Yが分割数を超えてたら
                                    err_mes.Text = "※(Y)範囲指定ｴﾗｰ"
                                    Exit For
                                End If
                                If yy1 - 1 > buny Or yy1 <= 0 Then                               ' Yが分割数を超えてたら
                                    err_mes.Text = "※(Y)範囲指定ｴﾗｰ"
                                    Exit For
                                End If
                                ' wkY is the middle of the vertical span; the label sits just
                                ' right of the right-hand line, raised 4 px.
                                wkY = yPos(Y1 - 1) - (yPos(Y1 - 1) - yPos(yy1 - 1)) / 2

                                'フォーカスのあるローカル符号の確認
                                If (Cbe_Pos_Flg = True) And (i = DataGridView_Cbe.CurrentCellAddress.Y) Then
                                    ' 線の描画
                                    e.Graphics.DrawLine(redPen, xPos(ii - 1) - cbdim, yPos(Y1 - 1), xPos(ii - 1) - cbdim, yPos(yy1 - 1))
                                    e.Graphics.DrawLine(redPen, xPos(ii - 1) + cbdim, yPos(Y1 - 1), xPos(ii - 1) + cbdim, yPos(yy1 - 1))
                                    ' 文字の描画
                                    e.Graphics.DrawString(Name_Start, FontSample1, Brushes.Red, CSng(xPos(ii - 1) + cbdim), CSng(wkY - 4))
                                Else
                                    ' 線の描画
                                    e.Graphics.DrawLine(blackPen, xPos(ii - 1) - cbdim, yPos(Y1 - 1), xPos(ii - 1) - cbdim, yPos(yy1 - 1))
                                    e.Graphics.DrawLine(blackPen, xPos(ii - 1) + cbdim, yPos(Y1 - 1), xPos(ii - 1) + cbdim, yPos(yy1 - 1))
                                    ' 文字の描画
                                    e.Graphics.DrawString(Name_Start, FontSample1, Brushes.Black, CSng(xPos(ii - 1) + cbdim), CSng(wkY - 4))
                                End If
                            ElseIf Mid(Name_X1, 1, 1) = "Y" Then
                                ' For Y runs the span ends index xPos, so they are checked against
                                ' bunx instead.
                                If Y1 - 1 > bunx Or Y1 <= 0 Then                               ' Xが分割数を超えてたら
                                    err_mes.Text = "※(X)範囲指定ｴﾗｰ"
                                    Exit For
                                End If
                                If yy1 - 1 > bunx Or yy1 <= 0 Then                               ' Xが分割数を超えてたら
                                    err_mes.Text = "※(X)範囲指定ｴﾗｰ"
                                    Exit For
                                End If
                                ' wkX is the middle of the horizontal span; the label is drawn 10
                                ' px above the beam's grid line.
                                wkX = xPos(Y1 - 1) + (xPos(yy1 - 1) - xPos(Y1 - 1)) / 2

                                'フォーカスのあるローカル符号の確認
                                If (Cbe_Pos_Flg = True) And (i = DataGridView_Cbe.CurrentCellAddress.Y) Then
                                    ' 線の描画
                                    e.Graphics.DrawLine(redPen, xPos(Y1 - 1), yPos(ii - 1) - cbdim, xPos(yy1 - 1), yPos(ii - 1) - cbdim)
                                    e.Graphics.DrawLine(redPen, xPos(Y1 - 1), yPos(ii - 1) + cbdim, xPos(yy1 - 1), yPos(ii - 1) + cbdim)
                                    ' 文字の描画
                                    e.Graphics.DrawString(Name_Start, FontSample1, Brushes.Red, CSng(wkX - 4), CSng(yPos(ii - 1) - 10))
                                Else
                                    ' 線の描画
                                    e.Graphics.DrawLine(blackPen, xPos(Y1 - 1), yPos(ii - 1) - cbdim, xPos(yy1 - 1), yPos(ii - 1) - cbdim)
                                    e.Graphics.DrawLine(blackPen, xPos(Y1 - 1), yPos(ii - 1) + cbdim, xPos(yy1 - 1), yPos(ii - 1) + cbdim)
                                    ' 文字の描画
                                    e.Graphics.DrawString(Name_Start, FontSample1, Brushes.Black, CSng(wkX - 4), CSng(yPos(ii - 1) - 10))
                                End If

                            End If
                        Next

                    End If
                End If
            End If
        Next i

        ' The font and pens are made anew on every paint and released here once drawing ends; the
        ' early exit happens before any of them exist.
        FontSample1.Dispose()
        cyanPen.Dispose()
        GripPen.Dispose()
        blackPen.Dispose()
        redPen.Dispose()
    End Sub
End Class
