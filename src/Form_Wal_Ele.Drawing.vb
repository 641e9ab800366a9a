' Paints a scaled preview of a wall elevation into Pict1 each time it repaints. The wall is fitted
' and centred in the box, the panel fill chosen by Combo_Typ is drawn, then each row of
' DataGridView_Srt as a thin red slit bar and each row of DataGridView_Opn as white rectangles
' over the fill, and finally the dashed outline and the wpl label. Every distance from the text
' boxes and grids is multiplied by one scale factor, so all inputs share the wall's units. Bad
' slit or opening codes report through Paint_Message, which shows each distinct text only once, so
' the repaint caused by closing the box cannot loop.
Imports System.Drawing.Drawing2D

Partial Public Class Form_Wal_Ele
    Inherits System.Windows.Forms.Form

    Private ans As Microsoft.VisualBasic.MsgBoxResult
    ' Closing a message box repaints Pict1 and runs Pict1_Paint again, so each message of the
    ' preview is shown only the first time.
    Private Paint_Shown As New HashSet(Of String)
    ''' <summary>
    ''' HashSet.Add returns False for text already present, so a given message appears at most once
    ''' while the set holds it; because the text embeds the offending letter, a different wrong
    ''' letter still gets its own message.
    ''' </summary>
    Private Sub Paint_Message(msg As String)
        If Paint_Shown.Add(msg) Then ans = MessageBox.Show(msg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub Pict1_Paint(sender As Object, e As PaintEventArgs) Handles Pict1.Paint
        Dim WS_ As Double, WZ_ As Double
        Dim i As Short

        WS_ = Val(spn_x.Text) : WZ_ = Val(spn_z.Text)
        ' Nothing is drawn until width, height and label are given; these exits come before the
        ' font and pen exist, so nothing needs disposing on them.
        If WS_ <= 0 Or WZ_ <= 0 Then Exit Sub
        If Len(Trim(wpl.Text)) <= 0 Then Exit Sub

        Dim Typ As String = Trim(Combo_Typ.Text)
        ' Only the four panel keywords are drawn; the empty branches just accept a keyword, and
        ' any other text leaves the box blank.
        If InStr(1, Typ, "全面") <> 0 Then
        ElseIf InStr(1, Typ, "袖") <> 0 Then
        ElseIf InStr(1, Typ, "垂") <> 0 Then
        ElseIf InStr(1, Typ, "独") <> 0 Then
        Else
            Exit Sub
        End If

        Dim PctW_ As Integer, PctH_ As Integer, Mergin As Integer, GrW_ As Integer, GrH_ As Integer '描画面積
        Dim Scale_ As Double 'スケール

        PctW_ = Pict1.Size.Width : PctH_ = Pict1.Size.Height '描画面積
        ' The margin is a seventh of the shorter side of the box, kept on all four sides.
        Mergin = (1 / 7) * Math.Min(PctW_, PctH_) '頁の白マージン
        GrW_ = PctW_ - (Mergin * 2) : GrH_ = PctH_ - (Mergin * 2) '作図面積

        Scale_ = Math.Min(GrW_ / WS_, GrH_ / WZ_) 'スケール

        Dim DrawFont As New System.Drawing.Font("ＭＳ ゴシック", 8) '文字フォント

        Dim Wx1 As Integer, Wy1 As Integer, Wx2 As Integer, Wy2 As Integer
        Dim PCx As Integer = PctW_ / 2 : Dim PCy As Integer = PctH_ / 2
        ' Wx1/Wx2 are the left/right wall edges, Wy1 the bottom and Wy2 the top, since screen y
        ' grows downward. Example: a 700×490 box gives margin 70 and area 560×350; a 5600×2800
        ' wall gives scale min(0.1, 0.125) = 0.1, so Wx1=70, Wx2=630, Wy1=385, Wy2=105.
        Wx1 = PCx - ((WS_ / 2) * Scale_) : Wy1 = PCy + ((WZ_ / 2) * Scale_)
        Wx2 = Wx1 + (WS_ * Scale_) : Wy2 = Wy1 - (WZ_ * Scale_)
        Dim Pen2 As Drawing.Pen

        Dim X_buf, Y_buf As Integer

        ' InStr returns positions and Or combines them bitwise, so the test is true whenever any
        ' of the three keywords occurs.
        If InStr(1, Combo_Typ.Text, "袖") Or InStr(1, Combo_Typ.Text, "垂") Or InStr(1, Combo_Typ.Text, "独") Then
            If InStr(1, Combo_Typ.Text, "袖") <> 0 Then
                ' Two full-height strips, sde_ll wide at the left edge and sde_rl wide at the
                ' right edge; a width of zero or less skips that strip.
                X_buf = Val(sde_ll.Text) * Scale_
                Y_buf = Val(sde_rl.Text) * Scale_
                If X_buf > 0 Then
                    e.Graphics.FillRectangle(Brushes.LightGreen, Wx1, Wy2, X_buf, Wy1 - Wy2)
                    e.Graphics.DrawRectangle(Pens.Black, Wx1, Wy2, X_buf, Wy1 - Wy2) '小幅
                End If
                If Y_buf > 0 Then
                    e.Graphics.FillRectangle(Brushes.LightGreen, Wx2 - Y_buf, Wy2, Y_buf, Wy1 - Wy2)
                    e.Graphics.DrawRectangle(Pens.Black, Wx2 - Y_buf, Wy2, Y_buf, Wy1 - Wy2) '小幅
                End If

            ElseIf InStr(1, Combo_Typ.Text, "垂") <> 0 Then
                ' Full-width strips, sde_dl high along the bottom and sde_ul high along the top.
                X_buf = Val(sde_dl.Text) * Scale_
                Y_buf = Val(sde_ul.Text) * Scale_
                If X_buf > 0 Then
                    e.Graphics.FillRectangle(Brushes.LightGreen, Wx1, Wy1 - X_buf, Wx2 - Wx1, X_buf)
                    e.Graphics.DrawRectangle(Pens.Black, Wx1, Wy1 - X_buf, Wx2 - Wx1, X_buf) '小幅
                End If
                If Y_buf > 0 Then
                    e.Graphics.FillRectangle(Brushes.LightGreen, Wx1, Wy2, Wx2 - Wx1, Y_buf)
                    e.Graphics.DrawRectangle(Pens.Black, Wx1, Wy2, Wx2 - Wx1, Y_buf) '小幅
                End If

            ElseIf InStr(1, Combo_Typ.Text, "独") <> 0 Then
                ' One full-height strip sde_rl wide, set sde_ll in from the left edge; at scale
                ' 0.1, 1000 and 500 give a 50-pixel strip starting at x=170.
                X_buf = Val(sde_ll.Text) * Scale_
                Y_buf = Val(sde_rl.Text) * Scale_
                If Y_buf > 0 Then
                    e.Graphics.FillRectangle(Brushes.LightGreen, Wx1 + X_buf, Wy2, Y_buf, Wy1 - Wy2)
                    e.Graphics.DrawRectangle(Pens.Black, Wx1 + X_buf, Wy2, Y_buf, Wy1 - Wy2) '小幅
                End If

            End If

        Else
            ' The remaining accepted type fills the whole wall.
            e.Graphics.FillRectangle(Brushes.LightGreen, Wx1, Wy2, Wx2 - Wx1, Wy1 - Wy2)
        End If

        ' Slit rows use column 1 for orientation, 2 for the offset code, 3 for the start code and
        ' 4 for the length. A row with blank orientation is skipped, and a code with a wrong first
        ' letter shows a message (once) and skips the row.
        For i = 0 To DataGridView_Srt.RowCount - 1
            Dim UpDown As String : Dim Typ1 As String : Dim PcPos As String '寸法文字読込
            Dim Buf_Hei As Integer '小長
            UpDown = Trim(DataGridView_Srt.Item(1, i).Value)
            Typ1 = Trim(DataGridView_Srt.Item(2, i).Value)
            PcPos = Trim(DataGridView_Srt.Item(3, i).Value)
            ' The length is scaled before the row is checked; zero or blank makes the slit run to
            ' the far wall edge, as worked out below.
            Buf_Hei = Val(DataGridView_Srt.Item(4, i).Value) * Scale_

            If Len(UpDown) > 0 Then

                Dim Typ2 As String = "" : Dim Typ3 As String = ""
                Dim Buf_len1 As Integer = 0 : Dim Buf_len2 As Integer = 0
                ' Buffers start at the wall edges: Buf_wid2/Buf_hei2 hold the bottom and top y of
                ' a vertical slit, Buf_wid1/Buf_hei1 the left and right x of a horizontal one.
                Dim Buf_wid1 As Integer = Wx1 : Dim Buf_wid2 As Integer = Wy1
                Dim Buf_hei1 As Integer = Wx2 : Dim Buf_hei2 As Integer = Wy2

                If InStr(1, UpDown, "鉛直") <> 0 Then '鉛直スリットの場合

                    ' A vertical slit needs the L/R offset code; without it the row is skipped
                    ' with no message.
                    If Len(Typ1) <= 0 Then GoTo Next1_W
                    If Len(Typ1) > 0 Then '指定-幅左右

                        Typ2 = Mid(Typ1, 1, 1)
                        If Typ2 <> "L" And Typ2 <> "R" Then
                            Paint_Message("ｽﾘｯﾄ左右の間隔<" & Typ2 & ">摘要外です。 頭1文字目は、L か R のみです")
                            GoTo Next1_W
                        End If
                        ' The text after the letter is the offset from that side; a bare letter
                        ' means offset 0.
                        If Len(Typ1) > 1 Then Buf_len1 = Val(Mid(Typ1, 2)) * Scale_ '左右からの間隔
                    End If

                    If Len(PcPos) > 0 Then '指定-ピース開始位置
                        Typ3 = Mid(PcPos, 1, 1)
                        If Typ3 <> "U" And Typ3 <> "D" Then
                            Paint_Message("ｽﾘｯﾄ開始位置<" & Typ3 & ">摘要外です。 頭1文字目は、D か U のみです")
                            GoTo Next1_W
                        End If
                        If Len(PcPos) > 1 Then Buf_len2 = Val(Mid(PcPos, 2)) * Scale_ '上下からの間隔
                    Else '開始位置指定無は下〜間隔指定
                        Typ3 = "D" : Buf_len2 = 0
                    End If

                    ' D: the slit bottom sits Buf_len2 above the wall bottom and a default length
                    ' reaches the top. U: the top sits Buf_len2 below the wall top, a default
                    ' length reaches the bottom, and the bottom is then recomputed as top plus
                    ' length. Example at 0.1: D500 with no length gives bottom 335 and length
                    ' 335−105=230.
                    If Typ3 = "U" Then
                        Buf_hei2 = Wy2 + Buf_len2 '上に間隔をとる
                    Else
                        Buf_wid2 = Wy1 - Buf_len2 '下に間隔をとる=基準を上へ
                    End If
                    If Buf_Hei <= 0 Then Buf_Hei = Buf_wid2 - Buf_hei2 '小高さ
                    If Typ3 = "U" Then
                        Buf_wid2 = Wy2 + Buf_len2 + Buf_Hei
                    End If

                    If Typ2 = "L" Then '左間隔
                        ' The bar is 2 pixels wide; on the right side it is shifted by that width
                        ' so its right edge is Buf_len1 from the wall edge.
                        e.Graphics.FillRectangle(Brushes.Red, Wx1 + Buf_len1, Buf_wid2 - Buf_Hei, 2, Buf_Hei) '左間隔
                        e.Graphics.DrawRectangle(Pens.Black, Wx1 + Buf_len1, Buf_wid2 - Buf_Hei, 2, Buf_Hei) '左間隔
                    ElseIf Typ2 = "R" Then '右間隔
                        e.Graphics.FillRectangle(Brushes.Red, Wx2 - 2 - Buf_len1, Buf_wid2 - Buf_Hei, 2, Buf_Hei) '右間隔
                        e.Graphics.DrawRectangle(Pens.Black, Wx2 - 2 - Buf_len1, Buf_wid2 - Buf_Hei, 2, Buf_Hei)
                    End If

                ElseIf InStr(1, UpDown, "水平") <> 0 Then  '水平スリットの場合

                    ' Unlike vertical slits, a blank offset code is allowed and means 0 from the
                    ' bottom.
                    If Len(Typ1) <= 0 Then '指定-指定無は鉛直の下
                        Typ2 = "D"
                    ElseIf Len(Typ1) > 0 Then '指定-幅上下
                        Typ2 = Mid(Typ1, 1, 1)
                        If Typ2 <> "D" And Typ2 <> "U" Then
                            Paint_Message("ｽﾘｯﾄ上下の間隔<" & Typ2 & ">摘要外です。 頭1文字目は、D か U のみです")
                            GoTo Next1_W
                        End If
                        If Len(Typ1) > 1 Then Buf_len1 = Val(Mid(Typ1, 2)) * Scale_
                    End If

                    If Len(PcPos) > 0 Then '指定-ピース開始位置
                        Typ3 = Mid(PcPos, 1, 1)
                        If Typ3 <> "L" And Typ3 <> "R" Then
                            Paint_Message("ｽﾘｯﾄ開始位置<" & Typ3 & ">摘要外です。 頭1文字目は、L か R のみです")
                            GoTo Next1_W
                        End If
                        If Len(PcPos) > 1 Then Buf_len2 = Val(Mid(PcPos, 2)) * Scale_
                    Else
                        Typ3 = "L" : Buf_len2 = 0
                    End If

                    ' Mirror of the vertical case across x: L starts Buf_len2 right of the left
                    ' edge and by default runs to the right edge; R ends Buf_len2 left of the
                    ' right edge, by default reaches the left edge, and its left x is recomputed
                    ' from the length.
                    If Typ3 = "R" Then '右に間隔をとる
                        Buf_hei1 = Wx2 - Buf_len2 '右開始
                    Else  '左に間隔をとる
                        Buf_wid1 = Wx1 + Buf_len2 '左開始
                    End If
                    If Buf_Hei <= 0 Then Buf_Hei = Buf_hei1 - Buf_wid1 '小幅
                    If Typ3 = "R" Then Buf_wid1 = Wx2 - Buf_len2 - Buf_Hei '右開始=開始位置

                    If Typ2 = "D" Then '下間隔
                        ' The 2-pixel bar's top edge is Buf_len1 above the bottom for D, or below
                        ' the top for U.
                        e.Graphics.FillRectangle(Brushes.Red, Buf_wid1, Wy1 - Buf_len1, Buf_Hei, 2)
                        e.Graphics.DrawRectangle(Pens.Black, Buf_wid1, Wy1 - Buf_len1, Buf_Hei, 2)
                    ElseIf Typ2 = "U" Then '上間隔
                        e.Graphics.FillRectangle(Brushes.Red, Buf_wid1, Wy2 + Buf_len1, Buf_Hei, 2)
                        e.Graphics.DrawRectangle(Pens.Black, Buf_wid1, Wy2 + Buf_len1, Buf_Hei, 2)
                    End If

                Else
                End If
            End If
Next1_W:
        Next i

        'WallのOpenning指定数分ノード計算
        Dim Xop1, Xop2, Yop1, Yop2, OpW_, OpH_, HB_, HT_, Pch_, Mat_, Pic2_ As Integer
        Dim Top_ As String, Lrf_ As String, Pic1_ As String

        For i = 0 To DataGridView_Opn.RowCount - 1
            Top_ = Trim(DataGridView_Opn.Item(1, i).Value)
            Lrf_ = Trim(DataGridView_Opn.Item(2, i).Value)
            Pic1_ = Trim(DataGridView_Opn.Item(3, i).Value)
            ' Columns 4–5 are the opening size, 6 a height from the floor, 7 the door piece width,
            ' 8 the right door in 扉窓扉, 9 the left window in 窓扉窓, and 10 the window height.
            OpW_ = Val(DataGridView_Opn.Item(4, i).Value) * Scale_
            OpH_ = Val(DataGridView_Opn.Item(5, i).Value) * Scale_
            HB_ = Val(DataGridView_Opn.Item(6, i).Value) * Scale_ '開口高さ
            HT_ = Val(DataGridView_Opn.Item(7, i).Value) * Scale_
            Pch_ = Val(DataGridView_Opn.Item(8, i).Value) * Scale_
            Mat_ = Val(DataGridView_Opn.Item(9, i).Value) * Scale_
            Pic2_ = Val(DataGridView_Opn.Item(10, i).Value) * Scale_
            ' A missing width or height skips the row without a message.
            If OpW_ <= 0 Or OpH_ <= 0 Then Continue For

            Dim Spn_30 As String = ""
            Dim Spn_31 As String = ""
            If Len(Lrf_) <= 0 Then '寸法１(左右)開始指定無
                ' With no horizontal code the opening is centred; PCx is also the wall centre
                ' because the wall is centred in the box.
                Xop1 = PCx - (OpW_ / 2) '中央
            ElseIf Len(Lrf_) > 0 Then '寸法１(左右)開始指定有=距離
                Spn_30 = Mid(Lrf_, 1, 1) 'L=左R=右
                If Spn_30 <> "L" And Spn_30 <> "R" Then
                    Paint_Message("開口左右の指定<" & Spn_30 & ">摘要外です。 頭1文字目は、L か R のみです")
                    GoTo Next2_W
                End If
                If Len(Lrf_) > 1 Then Xop2 = Val(Mid(Lrf_, 2)) * Scale_ Else Xop2 = 0
            End If

            If Len(Pic1_) <= 0 Then '寸法２(上下)開始指定無
                Yop1 = PCy - (OpH_ / 2) '中央
            ElseIf Len(Pic1_) > 0 Then  '寸法２上下開始指定有=距離
                Spn_31 = Mid(Pic1_, 1, 1)
                If Spn_31 <> "U" And Spn_31 <> "D" Then
                    Paint_Message("開口上下の指定<" & Spn_31 & ">摘要外です。 頭1文字目は、D か U のみです")
                    GoTo Next2_W
                End If
                If Len(Pic1_) > 1 Then Yop2 = Val(Mid(Pic1_, 2)) * Scale_ Else Yop2 = 0
            End If

            ' L puts the left edge Xop2 from the wall's left edge; R puts the right edge Xop2 from
            ' the wall's right edge.
            If Spn_30 = "L" Then
                Xop1 = Wx1 + Xop2
            ElseIf Spn_30 = "R" Then
                Xop1 = Wx2 - Xop2 - OpW_
            End If

            ' D sets the bottom edge Yop2 above the wall bottom, U the top edge Yop2 below the
            ' wall top; Yop1 is the opening's top y in every case.
            If Spn_31 = "D" Then
                Yop1 = Wy1 - Yop2 - OpH_
            ElseIf Spn_31 = "U" Then
                Yop1 = Wy2 + Yop2
            End If

            ' A positive floor height overrides any vertical code or centring. Example at 0.1:
            ' height 900 and opening 1200 give Yop1 = 385 − 90 − 120 = 175.
            If HB_ > 0 Then  '開口床から高さ指定有
                Yop1 = Wy1 - HB_ - OpH_
            End If

            ' Combined types split the width left to right; all pieces share top Yop1, door pieces
            ' take full height OpH_ and windows only Pic2_, so windows hang from the top. An
            ' unlisted type text draws nothing.
            If Len(Top_) > 0 Then
                If Top_ = "扉窓" Then '扉は床まで窓下指定有り
                    e.Graphics.FillRectangle(Brushes.White, Xop1, Yop1, HT_, OpH_) '開口=白消し
                    e.Graphics.DrawRectangle(Pens.Black, Xop1, Yop1, HT_, OpH_) '扉
                    ' The window takes the width left after the door.
                    e.Graphics.FillRectangle(Brushes.White, Xop1 + HT_, Yop1, OpW_ - HT_, Pic2_) '窓
                    e.Graphics.DrawRectangle(Pens.Black, Xop1 + HT_, Yop1, OpW_ - HT_, Pic2_) '窓

                ElseIf Top_ = "窓扉" Then '扉は高さ指定無し床まで&窓下
                    e.Graphics.FillRectangle(Brushes.White, Xop1, Yop1, OpW_ - HT_, Pic2_) '窓は=HT_
                    e.Graphics.DrawRectangle(Pens.Black, Xop1, Yop1, OpW_ - HT_, Pic2_) '窓
                    ' The door sits at the right edge and the window takes the remaining width on
                    ' the left.
                    e.Graphics.FillRectangle(Brushes.White, Xop1 + OpW_ - HT_, Yop1, HT_, OpH_) '扉
                    e.Graphics.DrawRectangle(Pens.Black, Xop1 + OpW_ - HT_, Yop1, HT_, OpH_) '扉

                ElseIf Top_ = "窓扉窓" Then  '上窓に小壁指定
                    e.Graphics.FillRectangle(Brushes.White, Xop1, Yop1, Mat_, Pic2_) '窓=Pic2_
                    e.Graphics.DrawRectangle(Pens.Black, Xop1, Yop1, Mat_, Pic2_) '窓
                    e.Graphics.FillRectangle(Brushes.White, Xop1 + Mat_, Yop1, HT_, OpH_) '扉=OpH_
                    e.Graphics.DrawRectangle(Pens.Black, Xop1 + Mat_, Yop1, HT_, OpH_) '扉
                    ' The right window takes what is left after Mat_ and HT_.
                    e.Graphics.FillRectangle(Brushes.White, Xop1 + Mat_ + HT_, Yop1, OpW_ - Mat_ - HT_, Pic2_) '窓
                    e.Graphics.DrawRectangle(Pens.Black, Xop1 + Mat_ + HT_, Yop1, OpW_ - Mat_ - HT_, Pic2_) '窓

                ElseIf Top_ = "扉窓扉" Then '中央窓
                    e.Graphics.FillRectangle(Brushes.White, Xop1, Yop1, HT_, OpH_)  '扉=高さ指定無し
                    e.Graphics.DrawRectangle(Pens.Black, Xop1, Yop1, HT_, OpH_) '扉
                    e.Graphics.FillRectangle(Brushes.White, Xop1 + HT_, Yop1, OpW_ - HT_ - Pch_, Pic2_) '窓
                    e.Graphics.DrawRectangle(Pens.Black, Xop1 + HT_, Yop1, OpW_ - HT_ - Pch_, Pic2_) '窓
                    ' The second door, Pch_ wide, is flush with the right edge; the window fills
                    ' the width between the two doors.
                    e.Graphics.FillRectangle(Brushes.White, Xop1 + OpW_ - Pch_, Yop1, Pch_, OpH_) '扉
                    e.Graphics.DrawRectangle(Pens.Black, Xop1 + OpW_ - Pch_, Yop1, Pch_, OpH_) '扉
                End If
            Else
                e.Graphics.FillRectangle(Brushes.White, Xop1, Yop1, OpW_, OpH_)
                e.Graphics.DrawRectangle(Pens.Black, Xop1, Yop1, OpW_, OpH_)
            End If
Next2_W:
        Next i

        ' The dashed outline is drawn after all fills so slits and openings do not hide the wall
        ' edges.
        Pen2 = New Drawing.Pen(Color.Gray, 1) With {.DashStyle = DashStyle.Dash}
        e.Graphics.DrawLine(Pen2, Wx1, Wy1, Wx2, Wy1) '下
        e.Graphics.DrawLine(Pen2, Wx1, Wy2, Wx2, Wy2) '上
        e.Graphics.DrawLine(Pen2, Wx1, Wy1, Wx1, Wy2) '左
        e.Graphics.DrawLine(Pen2, Wx2, Wy1, Wx2, Wy2) '右

        '幅と高さ
        Dim Bufw_, Bufh_ As Integer
        ' The label starts 4 pixels up and left of the box centre.
        Bufw_ = (Pict1.Size.Width / 2) - 4 : Bufh_ = (Pict1.Size.Height / 2) - 4
        e.Graphics.DrawString(Trim(wpl.Text), DrawFont, Brushes.Black, Bufw_, Bufh_)
        ' The pen and font created in this handler are released here once drawing is done.
        Pen2.Dispose()
        DrawFont.Dispose()
    End Sub

End Class
