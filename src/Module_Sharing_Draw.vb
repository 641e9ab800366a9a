' Emits two-dimensional drawing elements (line segments, circles, arcs, points and text) as one
' text record each, written with PrintLine to file number 51, which must be open before any
' drawing routine runs. Shape routines for steel sections, bolts, rebar marks, dimensions, ground
' layers and piles build points around the origin. They optionally turn those points with
' Element_Rotation2, shift them to the insertion point and pass each piece to Put_Draw_Element or
' Put_Draw_Element_Text. Draw_scale, set by Get_Draw_Scale, and the paper size and margins are
' module-level state shared across routines. Intersection, offset and perpendicular helpers and
' small string parsers complete the module.
Option Strict Off
Option Explicit On
Module Module_Sharing_Draw
    Public Drawing_Element_path As String
    Public Layout_Tmp_path As String
    Public Draw_yousi As String
    ''' <summary>
    ''' Paper width and height in millimetres, set by Get_Draw_Yousi and read by Draw_Yousi_waku;
    ''' both stay zero until a known paper size has been set.
    ''' </summary>
    Public Draw_yousi_x As Integer
    Public Draw_yousi_y As Integer
    ''' <summary>
    ''' Scale denominator shared by every routine that sizes symbols, arrows, hatching or the paper
    ''' frame in drawing units; set by Get_Draw_Scale and zero until then, which makes all those
    ''' scaled sizes zero.
    ''' </summary>
    Public Draw_scale As Integer
    ''' <summary>
    ''' Margins in paper millimetres for the frame drawn by Draw_Yousi_waku; left and right are
    ''' subtracted from the paper width, top and down from the height.
    ''' </summary>
    Public Draw_yo_left As Integer = 20
    Public Draw_yo_right As Integer = 15
    Public Draw_yo_top As Integer = 15
    Public Draw_yo_down As Integer = 15
    ''' <summary>
    ''' Distance in millimetres from the left margin (when In_muki contains 縦) or from the lower
    ''' margin (otherwise) to the divider line drawn by Draw_Yousi_waku.
    ''' </summary>
    Public Draw_yo_tai As Integer = 20

    ''' <summary>
    ''' Writes one record per element: part, shape, colour and line type, then six numbers from p,
    ''' all joined by Ele_k. p therefore needs at least six elements even when a shape uses fewer,
    ''' and unused slots are written as they are. A shape string matching none of the cases writes
    ''' nothing.
    ''' </summary>
    Public Sub Put_Draw_Element(ByRef bui As String, ByRef zuk As String, ByRef col As String, ByRef typ As String, ByRef p() As Double)
        '図面 部位 図形 色 破、線形　座標
        Dim MyString As String = ""
        Select Case zuk
            ' For 線分 the callers here pass start x, start y, end x, end y; for 円 they pass centre
            ' x, centre y and radius in p(0) to p(2).
            Case "線分", "円"
                MyString = bui & Ele_k & zuk & Ele_k & col & Ele_k & typ & Ele_k & p(0) & Ele_k & p(1) & Ele_k & p(2) & Ele_k & p(3) & Ele_k & p(4) & Ele_k & p(5)
                PrintLine(51, MyString)
            ' 四角 is not written as its own record but expanded into four 線分 edges, with p(0),p(1)
            ' one corner and p(2),p(3) the width and height added to it; p(4),p(5) are copied onto
            ' each edge. Example: p = 10, 20, 100, 50 gives edges (10,20)-(110,20),
            ' (10,20)-(10,70), (10,70)-(110,70) and (110,20)-(110,70).
            Case "四角"
                MyString = bui & Ele_k & "線分" & Ele_k & col & Ele_k & typ & Ele_k _
                    & p(0) & Ele_k & p(1) & Ele_k & p(0) + p(2) & Ele_k & p(1) & Ele_k & p(4) & Ele_k & p(5)
                PrintLine(51, MyString)
                MyString = bui & Ele_k & "線分" & Ele_k & col & Ele_k & typ & Ele_k _
                    & p(0) & Ele_k & p(1) & Ele_k & p(0) & Ele_k & p(1) + p(3) & Ele_k & p(4) & Ele_k & p(5)
                PrintLine(51, MyString)
                MyString = bui & Ele_k & "線分" & Ele_k & col & Ele_k & typ & Ele_k _
                    & p(0) & Ele_k & p(1) + p(3) & Ele_k & p(0) + p(2) & Ele_k & p(1) + p(3) & Ele_k & p(4) & Ele_k & p(5)
                PrintLine(51, MyString)
                MyString = bui & Ele_k & "線分" & Ele_k & col & Ele_k & typ & Ele_k _
                    & p(0) + p(2) & Ele_k & p(1) & Ele_k & p(0) + p(2) & Ele_k & p(1) + p(3) & Ele_k & p(4) & Ele_k & p(5)
                PrintLine(51, MyString)
            ' For 円弧 the callers pass centre, radius, start angle and end angle in degrees in p(0)
            ' to p(4).
            Case "円弧"
                MyString = bui & Ele_k & zuk & Ele_k & col & Ele_k & typ & Ele_k _
                    & p(0) & Ele_k & p(1) & Ele_k & p(2) & Ele_k & p(3) & Ele_k & p(4) & Ele_k & p(5)
                PrintLine(51, MyString)
            ' 点 marks use only p(0),p(1) in the callers here; the other four numbers are whatever
            ' the caller's array already held.
            Case "点"
                MyString = bui & Ele_k & zuk & Ele_k & col & Ele_k & typ & Ele_k _
                        & p(0) & Ele_k & p(1) & Ele_k & p(2) & Ele_k & p(3) & Ele_k & p(4) & Ele_k & p(5)
                PrintLine(51, MyString)
        End Select
    End Sub
    ''' <summary>
    ''' Estimates the drawn length of a string from the full character width mw and the spacing mk;
    ''' mh does not enter the result. Each character that encodes to one byte in Shift_JIS counts
    ''' half a width, others a full width. A gap, halved after single-byte characters, follows every
    ''' character but the last. Example: "1,500" with mw 3 and mk 1 is five single-byte characters,
    ''' so 5 × 1.5 + 4 × 0.5 = 9.5.
    ''' </summary>
    Public Function moj_Width(ByRef moj As String, ByRef mh As Double, ByRef mw As Double, ByRef mk As Double) As Double
        Dim mojlen As Short
        Dim f_code As Integer
        Dim strLine As String
        Dim i As Short
        mojlen = Len(Trim(moj))
        moj_Width = 0
        For i = 1 To mojlen
            strLine = Mid(moj, i, 1)
            ' GetByteCount on a single character gives 1 for half-width characters and 2 for
            ' full-width ones in Shift_JIS, which selects the half or full width below.
            f_code = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(strLine)   ' 1 OR 2
            If f_code = 1 Then
                moj_Width = moj_Width + mw / 2 ' 半分
                If i < mojlen Then moj_Width = moj_Width + mk / 2
            Else
                moj_Width = moj_Width + mw
                If i < mojlen Then moj_Width = moj_Width + mk
            End If
        Next i
    End Function
    ''' <summary>
    ''' Writes a 文字 record in black at a start point derived from the anchor (x, y). pos_x Center or
    ''' Right moves the start back by half or all of the width from moj_Width. pos_y Center or Top
    ''' moves it down by half or all of the height mh, and any other value leaves that coordinate as
    ''' it is. The record carries the string, the adjusted point, the unchanged angle r and mh, mw,
    ''' mk. Empty or all-space text writes nothing.
    ''' </summary>
    Public Sub Put_Draw_Element_Text(ByRef bui As String, ByRef moj As String, ByRef pos_x As String, ByRef pos_y As String, ByRef x As Double, ByRef y As Double, ByRef r As Double, ByRef mh As Double, ByRef mw As Double, ByRef mk As Double)
        '図面 部位 図形 色 破、線形　座標
        Dim MyString As String = ""
        Dim x2 As Double
        Dim y2 As Double
        Dim mojlen As Short
        Dim mjw As Double

        mojlen = Len(Trim(moj))
        If mojlen <= 0 Then Exit Sub
        mjw = moj_Width(moj, mh, mw, mk)
        x2 = x
        y2 = y
        Dim rot As Double = r
        ' Example: x = 100 with Center and a width of 9.5 gives x2 = 95.25.
        If pos_x = "Center" Then
            x2 = x - mjw / 2
        ElseIf pos_x = "Right" Then
            x2 = x - mjw
        End If
        If pos_y = "Center" Then
            y2 = y - mh / 2
        ElseIf pos_y = "Top" Then
            y2 = y - mh
        End If
        ' At exactly 90 degrees the text runs along the y axis, so the width offsets move to y and
        ' the height offsets to +x. Both coordinates are recomputed from (x, y), discarding the
        ' unrotated results above; any angle other than 90 or 270 keeps the unrotated offsets.
        If r = 90 Then
            If pos_x = "Center" Then
                y2 = y - mjw / 2
            ElseIf pos_x = "Right" Then
                y2 = y - mjw
            Else
                y2 = y
            End If
            If pos_y = "Center" Then
                x2 = x + mh / 2
            ElseIf pos_y = "Top" Then
                x2 = x + mh
            Else
                x2 = x
            End If
        ElseIf r = 270 Then
            ' At 270 the offsets take the opposite signs: Right moves the start up by the full
            ' width and Top moves it left by mh.
            If pos_x = "Center" Then
                y2 = y + mjw / 2
            ElseIf pos_x = "Right" Then
                y2 = y + mjw
            Else
                y2 = y
            End If
            If pos_y = "Center" Then
                x2 = x - mh / 2
            ElseIf pos_y = "Top" Then
                x2 = x - mh
            Else
                x2 = x
            End If
        End If
        MyString = ""
        ' The colour is fixed to 黒 here whatever the caller draws.
        MyString = bui & Ele_k & "文字" & Ele_k & "黒" & Ele_k & moj & Ele_k & x2 & Ele_k & y2 _
                & Ele_k & rot & Ele_k & mh & Ele_k & mw & Ele_k & mk
        PrintLine(51, MyString)
    End Sub
    ''' <summary>
    ''' Reads the scale denominator from text such as "1/50" or "1:100", taking the number after the
    ''' separator with Val, so "1/50" sets Draw_scale to 50. Without either separator Draw_scale
    ''' keeps its previous value.
    ''' </summary>
    Public Sub Get_Draw_Scale(ByRef In_sk As String)
        '/の後を取得する
        Dim kuti As Integer = InStr(1, In_sk, "/")
        Dim kuti2 As Integer = InStr(1, In_sk, ":")
        If kuti <= 0 And kuti2 <= 0 Then Exit Sub
        If kuti > 0 Then Draw_scale = Val(Mid(In_sk, kuti + 1))
        ' Runs after the slash case, so if both separators appear, the number after the colon
        ' wins.
        If kuti2 > 0 Then Draw_scale = Val(Mid(In_sk, kuti2 + 1))
    End Sub
    ''' <summary>
    ''' Sets the paper width and height in millimetres for A1 to A4, width first. Any other value
    ''' leaves Draw_yousi_x and Draw_yousi_y unchanged, so an unknown size keeps the last size, or
    ''' zero.
    ''' </summary>
    Public Sub Get_Draw_Yousi(ByRef In_yousi As String)
        Select Case In_yousi '幅 高さ
            Case "A1"
                Draw_yousi_x = 841
                Draw_yousi_y = 594
            Case "A2"
                Draw_yousi_x = 594
                Draw_yousi_y = 420
            Case "A3"
                Draw_yousi_x = 420
                Draw_yousi_y = 297
            Case "A4"
                Draw_yousi_x = 297
                Draw_yousi_y = 210
        End Select
    End Sub
    ''' <summary>
    ''' Draws the dashed red 用紙枠 frame: the margin rectangle, then one divider line Draw_yo_tai
    ''' inside it. The line is vertical near the left edge when In_muki contains 縦 and horizontal
    ''' near the lower edge otherwise. All coordinates are worked out in paper millimetres and then
    ''' multiplied by Draw_scale.
    ''' </summary>
    Public Sub Draw_Yousi_waku(ByRef In_muki As String)
        Dim zp(5) As Double '部材 図形 色 破線形  座標
        Dim bui As String = "用紙枠"
        Dim col As String = "赤"
        Dim typ As String = "破線"
        ' Margins are taken in paper millimetres first and scaled afterwards, so the scaling loop
        ' must follow the assignments. Example: A3 gives w = 420 - 35 = 385 and h = 297 - 30 =
        ' 267.
        Dim w As Double = Draw_yousi_x - Draw_yo_left - Draw_yo_right
        Dim h As Double = Draw_yousi_y - Draw_yo_top - Draw_yo_down
        zp(0) = Draw_yo_left '左上x
        zp(1) = Draw_yo_down '左上y
        zp(2) = w
        zp(3) = h
        For i As Short = 0 To 3
            zp(i) = zp(i) * Draw_scale
        Next i
        ' Passed as 四角 so Put_Draw_Element turns the corner plus width and height into four edges;
        ' zp(4) and zp(5) stay zero and are written as such.
        Put_Draw_Element(bui, "四角", col, typ, zp)
        ' Each branch rebuilds zp in millimetres from the margin fields and scales again, because
        ' the values above were already multiplied. Example for A3 with 縦 at scale 50: the line
        ' runs at x = (20 + 20) × 50 = 2000, from y = 750 to (15 + 267) × 50 = 14100.
        If InStr(1, In_muki, "縦") Then
            zp(0) = Draw_yo_left + Draw_yo_tai '左上x
            zp(1) = Draw_yo_down '左上y
            zp(2) = zp(0)
            zp(3) = zp(1) + h
            For i As Short = 0 To 3
                zp(i) = zp(i) * Draw_scale
            Next i
            Put_Draw_Element(bui, "線分", col, typ, zp)
        Else
            zp(0) = Draw_yo_left  '左上x
            zp(1) = Draw_yo_down + Draw_yo_tai '左上y
            zp(2) = zp(0) + w
            zp(3) = zp(1)
            For i As Short = 0 To 3
                zp(i) = zp(i) * Draw_scale
            Next i
            Put_Draw_Element(bui, "線分", col, typ, zp)
        End If
    End Sub
    ''' <summary>
    ''' Returns the bar diameter read after the first character through kei, so "D13" gives 13. It
    ''' returns through d_kei a drawn symbol size enlarged by a factor chosen from Draw_scale: 1.5
    ''' below 40, 2 below 50, and 2.5 otherwise. Input of one character or less returns both as
    ''' zero.
    ''' </summary>
    Public Sub Get_Draw_Bar_Kei(ByRef In_kei As String, ByRef kei As Double, ByRef d_kei As Double)
        Dim l As Double
        '径と寸法用の径を返す
        kei = 0
        d_kei = 0
        l = Len(Trim(In_kei))
        If l <= 1 Then Exit Sub
        kei = Val(Mid(In_kei, 2))
        l = 1
        ' Example: D13 gives 19.5 at scale 30, 26 at 45, and 32.5 at 50 or more.
        If Draw_scale < 40 Then
            d_kei = kei * 1.5
        ElseIf Draw_scale < 50 Then
            d_kei = kei * 2
        Else
            d_kei = kei * 2.5
        End If
    End Sub
    ''' <summary>
    ''' Draws the green symbol for a bar in section, sized by d_kei. (x, y) becomes the left, right,
    ''' lower or upper edge when pos_x is Left/Right or pos_y is Down/Top, and the centre otherwise.
    ''' The bar name picks which of three concentric circles (full, two-thirds and one-third radius)
    ''' and which of the two diagonals of the enclosing square are drawn, so each size looks
    ''' different.
    ''' </summary>
    Public Sub Draw_Bar_Danmen(ByRef In_bui As String, ByRef Gir_Bar_k As String, ByRef d_kei As Double, ByRef x As Double, ByRef y As Double, ByRef pos_x As String, ByRef pos_y As String)
        Dim dan() As Double
        Dim bui As String = In_bui
        Dim zuk As String = "円"
        Dim col As String = "緑"
        Dim typ As String = "実線"
        Dim kei As Double
        Dim x1 As Double = x
        Dim y1 As Double = y

        kei = d_kei / 2
        ' Example: pos_x Left with d_kei 26 puts the centre 13 to the right of x.
        If pos_x = "Left" Then
            x1 = x + kei
        ElseIf pos_x = "Right" Then
            x1 = x - kei
        End If
        If pos_y = "Down" Then
            y1 = y + kei
        ElseIf pos_y = "Top" Then
            y1 = y - kei
        End If
        ' Every name except D13 gets the full circle; D13 is drawn only as two crossing diagonals.
        If Gir_Bar_k <> "D13" Then
            ReDim dan(5)
            dan(0) = x1
            dan(1) = y1
            dan(2) = kei
            Put_Draw_Element(bui, zuk, col, typ, dan)
        End If
        ' The two-thirds circle belongs to D10, D19, D32 and D35.
        If Gir_Bar_k = "D10" Or Gir_Bar_k = "D19" Or Gir_Bar_k = "D32" Or Gir_Bar_k = "D35" Then
            ReDim dan(5)
            dan(0) = x1
            dan(1) = y1
            dan(2) = kei * 2 / 3
            Put_Draw_Element(bui, zuk, col, typ, dan)
        End If
        ' The one-third circle belongs to D19, D25, D29, D32 and D35. So D19 and D32 both end up
        ' with three circles and no diagonals, while D22 or any unlisted name gets only the full
        ' circle.
        If Gir_Bar_k = "D19" Or Gir_Bar_k = "D25" Or Gir_Bar_k = "D29" Or Gir_Bar_k = "D32" Or Gir_Bar_k = "D35" Then
            ReDim dan(5)
            dan(0) = x1
            dan(1) = y1
            dan(2) = kei / 3
            Put_Draw_Element(bui, zuk, col, typ, dan)
        End If


        zuk = "線分"
        ' Diagonal from the lower-left to the upper-right corner of the square of side d_kei
        ' around the centre; D16 gets only this one.
        If Gir_Bar_k = "D13" Or Gir_Bar_k = "D16" Or Gir_Bar_k = "D29" Or Gir_Bar_k = "D35" Or Gir_Bar_k = "D38" Then
            ReDim dan(5)
            dan(0) = x1 - kei
            dan(1) = y1 - kei
            dan(2) = dan(0) + d_kei
            dan(3) = dan(1) + d_kei
            Put_Draw_Element(bui, zuk, col, typ, dan)
        End If
        ' The opposite diagonal, from upper-left to lower-right; together with the previous one it
        ' forms a cross for D13, D29, D35 and D38.
        If Gir_Bar_k = "D13" Or Gir_Bar_k = "D29" Or Gir_Bar_k = "D35" Or Gir_Bar_k = "D38" Then
            ReDim dan(5)
            dan(0) = x1 - kei
            dan(1) = y1 + kei
            dan(2) = dan(0) + d_kei
            dan(3) = dan(1) - d_kei
            Put_Draw_Element(bui, zuk, col, typ, dan)
        End If

    End Sub


    ''' <summary>
    ''' Draws a hollow rectangular tube section centred on (jx, jy) when siz contains "□-", with
    ''' dan(1) as width, dan(0) as height and dan(2) as thickness t. The outside is four straight
    ''' sides and four corner arcs of radius r = 3t. The inside repeats this offset by t, with
    ''' radius k = 2t. Example: t 9 gives r 27 and k 18.
    ''' </summary>
    Public Sub Draw_Ste_Box(ByRef jx As Double, ByRef jy As Double, ByRef siz As String, ByRef rr As Double)
        '□　物外寸法あり
        If InStr(1, siz, "□-") <= 0 Then Exit Sub
        Dim bui As String = ""
        Dim dan(6) As String
        Dim p(7) As Point '座標　寸法
        Dim ben As Double
        Dim tb As Double
        Dim t As Double
        Dim r As Double
        Dim k As Double
        Call Get_Steel_Element(siz, bui, dan)
        ben = Val(dan(1)) '幅
        tb = Val(dan(0)) '高さ
        t = Val(dan(2)) '厚み
        ' The corner radius comes from the thickness alone; both outlines use arc centres r in
        ' from each outer corner, which keeps inner and outer arcs concentric.
        r = t * 3
        k = r - t

        ' Points 0 and 1 end the top side, 2 and 3 the right side, 4 and 5 the bottom side, and 6
        ' and 7 the left side; each side stops r short of the corners to leave room for the arcs.
        p(0).X = jx - ben / 2 + r
        p(5).X = p(0).X
        p(1).X = jx + ben / 2 - r
        p(4).X = p(1).X
        p(2).X = jx + ben / 2
        p(3).X = p(2).X
        p(6).X = jx - ben / 2
        p(7).X = p(6).X

        p(0).Y = jy + tb / 2
        p(1).Y = p(0).Y
        p(2).Y = jy + tb / 2 - r
        p(7).Y = p(2).Y
        p(3).Y = jy - tb / 2 + r
        p(6).Y = p(3).Y
        p(4).Y = jy - tb / 2
        p(5).Y = p(4).Y

        Dim cp(6) As Double
        cp(0) = p(0).X : cp(1) = p(0).Y : cp(2) = p(1).X : cp(3) = p(1).Y
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = p(2).X : cp(1) = p(2).Y : cp(2) = p(3).X : cp(3) = p(3).Y
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = p(4).X : cp(1) = p(4).Y : cp(2) = p(5).X : cp(3) = p(5).Y
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = p(6).X : cp(1) = p(6).Y : cp(2) = p(7).X : cp(3) = p(7).Y
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        ' Each corner arc is centred where the x of one side meets the y of the adjacent side,
        ' e.g. the top-left arc at (p(0).X, p(7).Y) sweeping 90 to 180 degrees.
        cp(0) = p(0).X : cp(1) = p(7).Y : cp(2) = r : cp(3) = 90 : cp(4) = 180
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)
        cp(0) = p(1).X : cp(1) = p(2).Y : cp(2) = r : cp(3) = 0 : cp(4) = 90
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)
        cp(0) = p(5).X : cp(1) = p(6).Y : cp(2) = r : cp(3) = 180 : cp(4) = 270
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)
        cp(0) = p(4).X : cp(3) = p(6).Y : cp(2) = r : cp(3) = 270 : cp(4) = 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)

        ' The inner outline keeps the same arc centres but pulls the straight sides in by t, so
        ' only the y of the top and bottom sides and the x of the left and right sides change.
        p(0).X = jx - ben / 2 + r
        p(5).X = p(0).X
        p(1).X = jx + ben / 2 - r
        p(4).X = p(1).X
        p(2).X = jx + ben / 2 - t
        p(3).X = p(2).X
        p(6).X = jx - ben / 2 + t
        p(7).X = p(6).X

        p(0).Y = jy + tb / 2 - t
        p(1).Y = p(0).Y
        p(2).Y = jy + tb / 2 - r
        p(7).Y = p(2).Y
        p(3).Y = jy - tb / 2 + r
        p(6).Y = p(3).Y
        p(4).Y = jy - tb / 2 + t
        p(5).Y = p(4).Y

        cp(0) = p(0).X : cp(1) = p(0).Y : cp(2) = p(1).X : cp(3) = p(1).Y
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = p(2).X : cp(1) = p(2).Y : cp(2) = p(3).X : cp(3) = p(3).Y
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = p(4).X : cp(1) = p(4).Y : cp(2) = p(5).X : cp(3) = p(5).Y
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = p(6).X : cp(1) = p(6).Y : cp(2) = p(7).X : cp(3) = p(7).Y
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = p(0).X : cp(1) = p(7).Y : cp(2) = k : cp(3) = 90 : cp(4) = 180
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)
        cp(0) = p(1).X : cp(1) = p(2).Y : cp(2) = k : cp(3) = 0 : cp(4) = 90
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)
        cp(0) = p(5).X : cp(1) = p(6).Y : cp(2) = k : cp(3) = 180 : cp(4) = 270
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)
        cp(0) = p(4).X : cp(3) = p(6).Y : cp(2) = k : cp(3) = 270 : cp(4) = 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)

    End Sub
    ''' <summary>
    ''' Draws a round tube section centred on (jx, jy) when siz contains "○-": two green concentric
    ''' circles, the outer with radius dan(0)/2 and the inner smaller by dan(1). Example: values
    ''' 165.2 and 5 give radii 82.6 and 77.6.
    ''' </summary>
    Public Sub Draw_Ste_Pipe(ByRef jx As Double, ByRef jy As Double, ByRef siz As String)
        '○
        If InStr(1, siz, "○-") <= 0 Then Exit Sub
        Dim bui As String = ""
        Dim dan(6) As String
        Dim tb As Double
        Dim ben As Double
        Call Get_Steel_Element(siz, bui, dan)
        tb = Val(dan(0)) '投影
        ben = Val(dan(1)) '幅


        Dim cp(6) As Double
        cp(0) = jx : cp(1) = jy : cp(2) = tb / 2
        Put_Draw_Element("鉄骨", "円", "緑", "実線", cp)
        cp(0) = jx : cp(1) = jy : cp(2) = tb / 2 - ben
        Put_Draw_Element("鉄骨", "円", "緑", "実線", cp)

    End Sub
    ''' <summary>
    ''' Draws a rolled H section when siz contains "H-". dan(0) is the depth xb along y, dan(1) the
    ''' flange width xf along x, dan(2) the web thickness tw and dan(3) the flange thickness ybr.
    ''' Twenty points are laid out around the origin, rotated by rot about it, then shifted to (jx,
    ''' jy), so the section turns about its own centre. Lines trace the flanges and web, and four 円弧
    ''' records mark the web-to-flange corners.
    ''' </summary>
    Public Sub Draw_Ste_H( _
                ByRef jx As Double, ByRef jy As Double, _
                ByRef siz As String, _
                ByRef rot As Double)
        If InStr(1, siz, "H-") <= 0 Then Exit Sub
        Dim bui As String = ""
        Dim dan(6) As String
        Call Get_Steel_Element(siz, bui, dan)

        Dim ybr As Double, xb As Double, xf As Double, tw As Double
        Dim ccr As Double, jis_r As Double, kuti_r As Double
        xf = Val(dan(1))
        xb = Val(dan(0))
        tw = Val(dan(2))
        ybr = Val(dan(3))
        ' jis_r, kuti_r and ccr are all zero here, so the fillet points coincide with the web and
        ' flange points and the four corner arcs are written with radius 0.
        ccr = 0
        jis_r = 0
        kuti_r = 0
        ' PK is the highest index, so the arrays hold 20 points; Element_Rotation2 and the
        ' translation loop both run from 0 to PK inclusive.
        Dim PK As Integer = 19
        Dim sx(PK) As Double
        Dim sy(PK) As Double
        '操作 　始点を左=>上=>底=>下に順番に取る=>c,r,i,
        sx(0) = -xf / 2
        sx(4) = sx(0) '左上
        sx(6) = sx(0)
        sx(2) = sx(0)
        sx(1) = xf / 2 '右上
        sx(5) = sx(1)
        sx(7) = sx(1)
        sx(3) = sx(1)
        sx(12) = -tw / 2 - jis_r
        sx(14) = sx(12)
        sx(8) = -tw / 2
        sx(10) = sx(8)
        sx(9) = tw / 2
        sx(11) = sx(9)
        sx(13) = tw / 2 + jis_r
        sx(15) = sx(13)

        ' Example: depth 200 and flange thickness 8 put the outer flange faces at y = ±100 and the
        ' inner faces at y = ±92; web points 8 to 11 sit kuti_r further in from those inner faces.
        sy(0) = xb / 2
        sy(1) = sy(0)
        sy(4) = xb / 2 - ybr
        sy(12) = sy(4)
        sy(13) = sy(4)
        sy(5) = sy(4)
        sy(8) = xb / 2 - ybr - kuti_r
        sy(9) = sy(8)
        sy(10) = -xb / 2 + ybr + kuti_r
        sy(11) = sy(10)
        sy(6) = -xb / 2 + ybr
        sy(14) = sy(6)
        sy(15) = sy(6)
        sy(7) = sy(6)
        sy(2) = -xb / 2
        sy(3) = sy(2)

        ' Points 16 to 19 are the arc centres at the four web-to-flange corners, filled in before
        ' rotation so they turn with the outline.
        sx(16) = sx(12)
        sy(16) = sy(8)
        sx(17) = sx(13)
        sy(17) = sy(9)
        sx(18) = sx(14)
        sy(18) = sy(10)
        sx(19) = sx(15)
        sy(19) = sy(11)

        ' Rotation has to come before adding (jx, jy); done afterwards it would swing the section
        ' around the drawing origin instead of its centre.
        If rot <> 0 Then
            Call Element_Rotation2(sx, sy, PK, rot)
        End If
        Dim i As Short
        For i = 0 To PK
            sx(i) = sx(i) + jx
            sy(i) = sy(i) + jy
        Next i
        Dim cp(6) As Double
        cp(0) = sx(0) : cp(1) = sy(0) : cp(2) = sx(1) : cp(3) = sy(1)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(4) : cp(1) = sy(4) : cp(2) = sx(12) : cp(3) = sy(12)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(13) : cp(1) = sy(13) : cp(2) = sx(5) : cp(3) = sy(5)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(2) : cp(1) = sy(2) : cp(2) = sx(3) : cp(3) = sy(3)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(6) : cp(1) = sy(6) : cp(2) = sx(14) : cp(3) = sy(14)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(15) : cp(1) = sy(15) : cp(2) = sx(7) : cp(3) = sy(7)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(0) : cp(1) = sy(0) : cp(2) = sx(4) : cp(3) = sy(4)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(1) : cp(1) = sy(1) : cp(2) = sx(5) : cp(3) = sy(5)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(2) : cp(1) = sy(2) : cp(2) = sx(6) : cp(3) = sy(6)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(3) : cp(1) = sy(3) : cp(2) = sx(7) : cp(3) = sy(7)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = sx(8) : cp(1) = sy(8) : cp(2) = sx(10) : cp(3) = sy(10)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(9) : cp(1) = sy(9) : cp(2) = sx(11) : cp(3) = sy(11)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        ' Arc angles follow the rotation, with one subtraction of 360 when they pass it. Example:
        ' rot 300 turns 90–180 into 390–480, which is written as 30–120.
        cp(0) = sx(16) : cp(1) = sy(16) : cp(2) = ccr : cp(3) = 0 + rot : cp(4) = 90 + rot
        If cp(3) > 360 Then cp(3) = cp(3) - 360
        If cp(4) > 360 Then cp(4) = cp(4) - 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)

        cp(0) = sx(17) : cp(1) = sy(17) : cp(2) = ccr : cp(3) = 90 + rot : cp(4) = 180 + rot
        If cp(3) > 360 Then cp(3) = cp(3) - 360
        If cp(4) > 360 Then cp(4) = cp(4) - 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)

        cp(0) = sx(18) : cp(1) = sy(18) : cp(2) = ccr : cp(3) = 270 + rot : cp(4) = 360 + rot
        If cp(3) > 360 Then cp(3) = cp(3) - 360
        If cp(4) > 360 Then cp(4) = cp(4) - 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)

        cp(0) = sx(19) : cp(1) = sy(19) : cp(2) = ccr : cp(3) = 180 + rot : cp(4) = 270 + rot
        If cp(3) > 360 Then cp(3) = cp(3) - 360
        If cp(4) > 360 Then cp(4) = cp(4) - 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)

    End Sub
    ''' <summary>
    ''' Draws a built-up H section when siz contains "BH-", like Draw_Ste_H but without fillet
    ''' points or arcs. Twelve points are rotated about the origin by rot, then moved to (jx, jy),
    ''' and joined by ten green lines. dan(0) is the depth along y, dan(1) the flange width along x,
    ''' dan(2) the web thickness and dan(3) the flange thickness.
    ''' </summary>
    Public Sub Draw_Ste_BH( _
                  ByRef jx As Double, ByRef jy As Double, _
                  ByRef siz As String, _
                  ByRef rot As Double)
        If InStr(1, siz, "BH-") <= 0 Then Exit Sub
        Dim bui As String = ""
        Dim dan(6) As String
        Call Get_Steel_Element(siz, bui, dan)

        Dim ybr As Double, xb As Double, xf As Double, tw As Double
        Dim ccr As Double
        'xf = bur, xb = bud
        xf = Val(dan(1))
        xb = Val(dan(0))
        tw = Val(dan(2))
        ybr = Val(dan(3))
        ccr = 0
        Dim pmax As Integer = 11
        Dim sx(pmax) As Double
        Dim sy(pmax) As Double
        sx(0) = -xf / 2
        sx(4) = sx(0)
        sx(6) = sx(0)
        sx(2) = sx(0)
        sx(1) = xf / 2
        sx(5) = sx(1)
        sx(7) = sx(1)
        sx(3) = sx(1)
        sx(8) = -tw / 2
        sx(10) = sx(8)
        sx(9) = tw / 2
        sx(11) = sx(9)

        sy(0) = xb / 2
        sy(1) = sy(0)
        sy(4) = xb / 2 - ybr
        sy(8) = sy(4)
        sy(9) = sy(4)
        sy(5) = sy(4)
        sy(6) = -xb / 2 + ybr
        sy(10) = sy(6)
        sy(11) = sy(6)
        sy(7) = sy(6)
        sy(2) = -xb / 2
        sy(3) = sy(2)

        If rot <> 0 Then
            Call Element_Rotation2(sx, sy, pmax, rot)
        End If
        Dim i As Short
        For i = 0 To pmax
            sx(i) = sx(i) + jx
            sy(i) = sy(i) + jy
        Next i
        Dim cp(6) As Double
        cp(0) = sx(0) : cp(1) = sy(0) : cp(2) = sx(1) : cp(3) = sy(1)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        ' The inner flange lines run the full flange width (4→5 and 6→7) across the web, whereas
        ' Draw_Ste_H stops them at the web faces.
        cp(0) = sx(4) : cp(1) = sy(4) : cp(2) = sx(5) : cp(3) = sy(5)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(2) : cp(1) = sy(2) : cp(2) = sx(3) : cp(3) = sy(3)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(6) : cp(1) = sy(6) : cp(2) = sx(7) : cp(3) = sy(7)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(0) : cp(1) = sy(0) : cp(2) = sx(4) : cp(3) = sy(4)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(1) : cp(1) = sy(1) : cp(2) = sx(5) : cp(3) = sy(5)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(2) : cp(1) = sy(2) : cp(2) = sx(6) : cp(3) = sy(6)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(3) : cp(1) = sy(3) : cp(2) = sx(7) : cp(3) = sy(7)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = sx(8) : cp(1) = sy(8) : cp(2) = sx(10) : cp(3) = sy(10)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(9) : cp(1) = sy(9) : cp(2) = sx(11) : cp(3) = sy(11)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
    End Sub
    ''' <summary>
    ''' Draws a cut-T section when siz contains "CT-": a flange across the top and a single web
    ''' hanging below it. It is built around the origin, rotated by rot and moved to (jx, jy).
    ''' dan(0) is the depth, dan(1) the flange width, dan(2) the web thickness and dan(3) the flange
    ''' thickness, while ct raises the web's lower end.
    ''' </summary>
    Public Sub Draw_Ste_CT( _
                 ByRef jx As Double, ByRef jy As Double, _
                 ByRef siz As String, _
                 ByRef rot As Double, ByRef ct As Double)
        If InStr(1, siz, "CT-") <= 0 Then Exit Sub
        Dim bui As String = ""
        Dim dan(6) As String
        Call Get_Steel_Element(siz, bui, dan)
        Dim ybr As Double, xb As Double, xf As Double, tw As Double
        Dim ccr As Double, kuti_r As Double
        'xf = bur, xb = bud
        xf = Val(dan(1))
        xb = Val(dan(0))
        tw = Val(dan(2))
        ybr = Val(dan(3))
        ccr = 0
        kuti_r = 0
        Dim pmax As Integer = 11
        Dim sx(pmax) As Double
        Dim sy(pmax) As Double
        sx(0) = -xf / 2
        sx(2) = sx(0)
        sx(1) = xf / 2
        sx(3) = sx(1)
        sx(8) = -tw / 2 - kuti_r
        sx(4) = -tw / 2
        sx(6) = sx(4)
        sx(5) = tw / 2
        sx(7) = sx(5)
        sx(9) = tw / 2 + kuti_r
        sx(11) = sx(9)

        sy(0) = xb / 2
        sy(1) = sy(0)
        sy(2) = xb / 2 - ybr
        sy(3) = sy(2)
        sy(8) = sy(2)
        sy(9) = sy(2)
        sy(4) = xb / 2 - ybr - kuti_r
        sy(5) = sy(4)
        ' The web bottom sits at -xb/2 + ct, so ct = 0 keeps the full depth. Example: depth 150
        ' and ct 20 put it at y = -55.
        sy(6) = -xb / 2 + ct
        sy(7) = sy(6)
        sx(10) = sx(8)
        sy(10) = sy(4)
        sx(11) = sx(9)
        sy(11) = sy(5)
        If rot <> 0 Then
            Call Element_Rotation2(sx, sy, pmax, rot)
        End If
        Dim i As Short
        For i = 0 To pmax
            sx(i) = sx(i) + jx
            sy(i) = sy(i) + jy
        Next i
        Dim cp(6) As Double
        cp(0) = sx(0) : cp(1) = sy(0) : cp(2) = sx(1) : cp(3) = sy(1)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        ' The flange underside is drawn in two pieces, from each flange edge to the web face,
        ' leaving the web gap open.
        cp(0) = sx(2) : cp(1) = sy(2) : cp(2) = sx(8) : cp(3) = sy(8)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = sx(9) : cp(1) = sy(9) : cp(2) = sx(3) : cp(3) = sy(3)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(0) : cp(1) = sy(0) : cp(2) = sx(2) : cp(3) = sy(2)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(1) : cp(1) = sy(1) : cp(2) = sx(3) : cp(3) = sy(3)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(4) : cp(1) = sy(4) : cp(2) = sx(6) : cp(3) = sy(6)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(5) : cp(1) = sy(5) : cp(2) = sx(7) : cp(3) = sy(7)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(6) : cp(1) = sy(6) : cp(2) = sx(7) : cp(3) = sy(7)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        ' With kuti_r and ccr zero, both web-corner arcs collapse to points at the web faces; the
        ' angle wrap works as in Draw_Ste_H.
        cp(0) = sx(10) : cp(1) = sy(10) : cp(2) = ccr : cp(3) = 0 + rot : cp(4) = 90 + rot
        If cp(3) > 360 Then cp(3) = cp(3) - 360
        If cp(4) > 360 Then cp(4) = cp(4) - 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)
        cp(0) = sx(11) : cp(1) = sy(11) : cp(2) = ccr : cp(3) = 90 + rot : cp(4) = 180 + rot
        If cp(3) > 360 Then cp(3) = cp(3) - 360
        If cp(4) > 360 Then cp(4) = cp(4) - 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)


    End Sub
    ''' <summary>
    ''' Draws a T section when siz contains "BT-". It differs from Draw_Ste_CT in having eight
    ''' points and no arcs, in taking the width tb from dan(1) along x and the depth ben from dan(0)
    ''' along y, and in drawing the flange underside as one full-width line. Points are rotated by
    ''' rot about the origin, then moved to (jx, jy).
    ''' </summary>
    Public Sub Draw_Ste_BT( _
                  ByRef jx As Double, ByRef jy As Double, _
                  ByRef siz As String, _
                  ByRef rot As Double, ByRef ct As Double)
        If InStr(1, siz, "BT-") <= 0 Then Exit Sub
        Dim bui As String = ""
        Dim dan(6) As String
        Dim ben As Double, tb As Double, t As Double, rr As Double
        Dim ccr As Double
        Dim i As Short
        Call Get_Steel_Element(siz, bui, dan)
        tb = Val(dan(1)) '幅
        ben = Val(dan(0)) '投影
        t = Val(dan(2)) '厚み
        rr = Val(dan(3))
        ccr = 0
        Dim pmax As Integer = 7
        Dim sx(pmax) As Double
        Dim sy(pmax) As Double

        sx(0) = -tb / 2 : sx(2) = sx(0)
        sx(1) = tb / 2 : sx(3) = sx(1)
        sx(4) = -t / 2 : sx(6) = sx(4)
        sx(5) = t / 2 : sx(7) = sx(5)
        sy(0) = ben / 2 : sy(1) = sy(0)
        sy(2) = ben / 2 - rr
        sy(3) = sy(2)
        sy(4) = sy(2) : sy(5) = sy(2)
        ' As in Draw_Ste_CT, ct lifts the web's lower end; ct 0 keeps the full depth ben.
        sy(6) = -ben / 2 + ct : sy(7) = sy(6)
        If rot <> 0 Then
            Call Element_Rotation2(sx, sy, pmax, rot)
        End If
        For i = 0 To pmax
            sx(i) = sx(i) + jx
            sy(i) = sy(i) + jy
        Next i
        Dim cp(6) As Double
        cp(0) = sx(0) : cp(1) = sy(0) : cp(2) = sx(1) : cp(3) = sy(1)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)
        cp(0) = sx(2) : cp(1) = sy(2) : cp(2) = sx(3) : cp(3) = sy(3)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(0) : cp(1) = sy(0) : cp(2) = sx(2) : cp(3) = sy(2)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(1) : cp(1) = sy(1) : cp(2) = sx(3) : cp(3) = sy(3)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(4) : cp(1) = sy(4) : cp(2) = sx(6) : cp(3) = sy(6)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(5) : cp(1) = sy(5) : cp(2) = sx(7) : cp(3) = sy(7)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(6) : cp(1) = sy(6) : cp(2) = sx(7) : cp(3) = sy(7)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

    End Sub
    ''' <summary>
    ''' Draws a channel section when siz contains "[-". bud from dan(1) spans x and bur from dan(0)
    ''' spans y; the web lies along the left edge with thickness tw, and flanges of thickness tf run
    ''' right from it. Points are built around the origin, rotated by rot and moved to (jx, jy).
    ''' Four arcs are written with radius jis_r or kuti_r, both zero here.
    ''' </summary>
    Public Sub Draw_Ste_M( _
                 ByRef jx As Double, ByRef jy As Double, _
                 ByRef siz As String, _
                 ByRef rot As Double)
        If InStr(1, siz, "[-") <= 0 Then Exit Sub
        Dim bui As String = ""
        Dim dan(6) As String
        Dim Ai As Short
        Dim bud As Double, bur As Double, tw As Double, tf As Double
        Dim jis_r As Double, kuti_r As Double

        Call Get_Steel_Element(siz, bui, dan)
        bud = Val(dan(1)) : bur = Val(dan(0))
        tw = Val(dan(2))
        tf = Val(dan(3))
        jis_r = 0
        kuti_r = 0
        Dim pmax As Integer = 19
        Dim sx(pmax) As Double
        Dim sy(pmax) As Double

        ' Example: bud 75, bur 150, tw 6.5 and tf 10 put the outer edges at x = ±37.5 and y = ±75,
        ' the web's inner face at x = -31, and the flange inner faces at y = ±65.
        sx(0) = -bud / 2 : sx(2) = sx(0)
        sx(1) = bud / 2 : sx(3) = sx(1)
        sx(4) = sx(0) + tw : sx(5) = sx(4)
        sx(6) = sx(4) + jis_r : sx(7) = sx(6)
        sx(8) = sx(1) - kuti_r
        sx(9) = sx(8)
        sy(0) = bur / 2 : sy(1) = sy(0)
        sy(2) = -bur / 2 : sy(3) = sy(2)
        sy(4) = sy(0) - tf - jis_r
        sy(5) = sy(2) + tf + jis_r

        sy(6) = sy(0) - tf : sy(7) = sy(2) + tf
        sy(8) = sy(1) - kuti_r : sy(9) = sy(3) + kuti_r
        sx(10) = sx(6)
        sy(10) = sy(4)
        sx(11) = sx(7)
        sy(11) = sy(5)
        sx(12) = sx(8)
        sy(12) = sy(1)
        sx(13) = sx(9)
        sy(13) = sy(3)
        If rot <> 0 Then
            Call Element_Rotation2(sx, sy, pmax, rot)
        End If
        For Ai = 0 To pmax
            sx(Ai) = sx(Ai) + jx
            sy(Ai) = sy(Ai) + jy
        Next Ai
        Dim cp(6) As Double
        cp(0) = sx(0) : cp(1) = sy(0) : cp(2) = sx(1) : cp(3) = sy(1)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(6) : cp(1) = sy(6) : cp(2) = sx(8) : cp(3) = sy(8)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(2) : cp(1) = sy(2) : cp(2) = sx(3) : cp(3) = sy(3)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(7) : cp(1) = sy(7) : cp(2) = sx(9) : cp(3) = sy(9)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(0) : cp(1) = sy(0) : cp(2) = sx(2) : cp(3) = sy(2)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        cp(0) = sx(4) : cp(1) = sy(4) : cp(2) = sx(5) : cp(3) = sy(5)
        Put_Draw_Element("鉄骨", "線分", "緑", "実線", cp)

        ' Arc angles are offset by rot and wrapped once past 360, as in Draw_Ste_H.
        cp(0) = sx(10) : cp(1) = sy(10) : cp(2) = jis_r : cp(3) = 90 + rot : cp(4) = 180 + rot
        If cp(3) > 360 Then cp(3) = cp(3) - 360
        If cp(4) > 360 Then cp(4) = cp(4) - 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)
        cp(0) = sx(11) : cp(1) = sy(11) : cp(2) = jis_r : cp(3) = 180 + rot : cp(4) = 270 + rot
        If cp(3) > 360 Then cp(3) = cp(3) - 360
        If cp(4) > 360 Then cp(4) = cp(4) - 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)

        cp(0) = sx(12) : cp(1) = sy(12) : cp(2) = kuti_r : cp(3) = 270 + rot : cp(4) = 360 + rot
        If cp(3) > 360 Then cp(3) = cp(3) - 360
        If cp(4) > 360 Then cp(4) = cp(4) - 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)
        cp(0) = sx(13) : cp(1) = sy(13) : cp(2) = kuti_r : cp(3) = 0 + rot : cp(4) = 90 + rot
        If cp(3) > 360 Then cp(3) = cp(3) - 360
        If cp(4) > 360 Then cp(4) = cp(4) - 360
        Put_Draw_Element("鉄骨", "円弧", "緑", "実線", cp)

    End Sub
    ''' <summary>
    ''' Draws a bolt in plan as a black 継手 circle of radius d/2, crossed by two lines each 2d long
    ''' through the centre. d is the number after "M" or, failing that, after "φ". Example: "M16"
    ''' gives radius 8 and lines from x − 16 to x + 16. Text shorter than two characters, text with
    ''' neither marker, or a d of zero or less draws nothing.
    ''' </summary>
    Public Sub Draw_Ste_Bolt(ByVal x As Double, ByVal y As Double, ByRef kei As String)
        If Len(Trim(kei)) < 2 Then Exit Sub
        Dim d As Double
        If InStr(1, kei, "M") Then
            d = Val(Mid(kei, InStr(1, kei, "M") + 1))
        ElseIf InStr(1, kei, "φ") Then
            d = Val(Mid(kei, InStr(1, kei, "φ") + 1))
        Else
            Exit Sub
        End If
        If d <= 0 Then Exit Sub
        Dim dan(6) As Double
        dan(0) = x : dan(1) = y : dan(2) = d / 2 '外=内
        Put_Draw_Element("継手", "円", "黒", "実線", dan)
        dan(0) = x - d : dan(1) = y : dan(2) = x + d : dan(3) = y
        Put_Draw_Element("継手", "線分", "黒", "実線", dan)
        dan(0) = x : dan(1) = y - d : dan(2) = x : dan(3) = y + d
        Put_Draw_Element("継手", "線分", "黒", "実線", dan)
    End Sub
    Public Sub Draw_Ste_AnkerBolt(ByVal x As Double, ByVal y As Double, ByRef kei As String, ByVal bl As Double)
        If Len(Trim(kei)) < 2 Then Exit Sub
        Dim d As Double
        If InStr(1, kei, "M") Then
            d = Val(Mid(kei, InStr(1, kei, "M") + 1))
        ElseIf InStr(1, kei, "φ") Then
            d = Val(Mid(kei, InStr(1, kei, "φ") + 1))
        Else
            Exit Sub
        End If
        If d <= 0 Then Exit Sub
        ' Example: d 20 gives w1 36, w2 30, bot_t 16 and body_hig 80. The block spans x ± 18 up to
        ' y + 32 with a middle line at y + 16, and the shank spans x ± 10 from y + 32 to y + 80.
        Dim w1 As Double = d * 1.8
        Dim w2 As Double = d * 1.5
        Dim bot_t As Double = d * 0.8
        Dim body_hig As Double = d * 4
        Dim dan(6) As Double '座標
        dan(0) = x - w1 / 2 : dan(1) = y : dan(2) = dan(0) : dan(3) = y + bot_t * 2
        Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
        dan(0) = x + w1 / 2 : dan(1) = y : dan(2) = dan(0) : dan(3) = y + bot_t * 2
        Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
        dan(0) = x - w2 / 2 : dan(1) = y : dan(2) = dan(0) : dan(3) = y + bot_t * 2
        Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
        dan(0) = x + w2 / 2 : dan(1) = y : dan(2) = dan(0) : dan(3) = y + bot_t * 2
        Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)

        dan(0) = x - w1 / 2 : dan(1) = y + bot_t * 2 : dan(2) = x + w1 / 2 : dan(3) = dan(1)
        Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
        dan(0) = x - w1 / 2 : dan(1) = y + bot_t * 1 : dan(2) = x + w1 / 2 : dan(3) = dan(1)
        Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
        dan(0) = x - w1 / 2 : dan(1) = y : dan(2) = x + w1 / 2 : dan(3) = dan(1)
        Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
        dan(0) = x - d / 2 : dan(1) = y + bot_t * 2 : dan(2) = dan(0) : dan(3) = dan(1) + (body_hig - bot_t * 2)
        Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
        dan(0) = x + d / 2 : dan(1) = y + bot_t * 2 : dan(2) = dan(0) : dan(3) = dan(1) + (body_hig - bot_t * 2)
        Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
        dan(0) = x - d / 2 : dan(1) = y + body_hig : dan(2) = x + d / 2 : dan(3) = dan(1)
        Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)

        ' The dashed lines continue the shank edges below y for the length bl.
        dan(0) = x - d / 2 : dan(1) = y : dan(2) = dan(0) : dan(3) = dan(1) - bl
        Put_Draw_Element("鉄骨", "線分", "黒", "破線", dan)
        dan(0) = x + d / 2 : dan(1) = y : dan(2) = dan(0) : dan(3) = dan(1) - bl
        Put_Draw_Element("鉄骨", "線分", "黒", "破線", dan)

    End Sub
    ''' <summary>
    ''' Draws a stud. With pos 正面 it is a front view: a solid circle of diameter 1.8d and a dashed
    ''' circle of diameter d. Otherwise it is a side view: a head of fixed thickness t = 10 and
    ''' width 1.8d from h − t to h along the local x axis, and a shank of width d from 0 to h − t.
    ''' The side view is rotated by rot and moved to (x, y).
    ''' </summary>
    Public Sub Draw_Ste_Std(ByRef x As Double, ByRef y As Double, ByRef kei As String, ByRef h As Double, ByRef pos As String, ByRef rot As Double)
        '表面　と　側面と
        If Len(Trim(kei)) < 2 Then Exit Sub
        Dim d As Double
        ' Unlike the bolt routines there is no exit when neither marker is found, so d stays 0 and
        ' every width becomes zero while the outlines are still written.
        If InStr(1, kei, "M") Then
            d = Val(Mid(kei, InStr(1, kei, "M") + 1))
        ElseIf InStr(1, kei, "φ") Then
            d = Val(Mid(kei, InStr(1, kei, "φ") + 1))
        End If
        Dim w1 As Double = d * 1.8
        Dim t As Double = 10
        Dim dan(6) As Double
        If pos = "正面" Then
            dan(0) = x : dan(1) = y : dan(2) = w1 / 2
            Put_Draw_Element("鉄骨", "円", "黒", "実線", dan)
            dan(0) = x : dan(1) = y : dan(2) = d / 2
            Put_Draw_Element("鉄骨", "円", "黒", "破線", dan)
        Else
            Dim ii As Integer = 7
            Dim px(ii) As Double 'ＸＹの順で
            Dim py(ii) As Double
            ' Points 0 to 3 are the head corners and 4 to 7 the shank corners. Example: h 100 and
            ' d 16 give a head from x 90 to 100 with y ±14.4, and a shank from x 0 to 90 with y
            ' ±8.
            px(0) = h : px(1) = px(0) : px(2) = h - t : px(3) = px(2) : px(4) = px(2) : px(5) = px(2) : px(6) = 0 : px(7) = px(6)
            py(0) = w1 / 2 : py(2) = py(0) : py(1) = -w1 / 2 : py(3) = py(1) : py(4) = d / 2 : py(6) = py(4) : py(5) = -d / 2 : py(7) = py(5)
            If rot <> 0 Then
                Call Element_Rotation2(px, py, ii, rot)
            End If
            Dim ip As Short
            For ip = 0 To ii
                px(ip) = px(ip) + x
                py(ip) = py(ip) + y
            Next ip
            dan(0) = px(0) : dan(1) = py(0) : dan(2) = px(1) : dan(3) = py(1)
            Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
            dan(0) = px(2) : dan(1) = py(2) : dan(2) = px(3) : dan(3) = py(3)
            Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)

            dan(0) = px(0) : dan(1) = py(0) : dan(2) = px(2) : dan(3) = py(2)
            Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
            dan(0) = px(1) : dan(1) = py(1) : dan(2) = px(3) : dan(3) = py(3)
            Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)

            dan(0) = px(4) : dan(1) = py(4) : dan(2) = px(6) : dan(3) = py(6)
            Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)

            dan(0) = px(5) : dan(1) = py(5) : dan(2) = px(7) : dan(3) = py(7)
            Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
            dan(0) = px(6) : dan(1) = py(6) : dan(2) = px(7) : dan(3) = py(7)
            Put_Draw_Element("鉄骨", "線分", "黒", "実線", dan)
        End If


    End Sub

    ''' <summary>
    ''' Draws a dimension in a local frame with (0, 0) at the start of the left extension line,
    ''' rotated by rr degrees and shifted by (x + cx, y + cy). It has optional extension lines of
    ''' length hl, a dimension line of length sl and the value of sl as text. tp containing L or R
    ''' adds the left or right extension line, with a 点 mark at its end.
    ''' </summary>
    Public Sub Draw_Dimension_Line(ByVal x As Double, ByVal y As Double, ByRef cx As Double, ByRef cy As Double, ByRef hl As Double, ByRef sl As Double, ByRef rr As Double, ByRef tp As String, ByVal mh As Double, ByVal mw As Double, ByRef mk As Double)
        '引出線
        '       g o3    o2
        '      h
        '     l ml o0
        '      o1   o4
        '単位　mm hl=引出長さ sl=寸法長さ  rr=回転
        Dim s As String
        Dim mj_bai As Double
        Dim rot As Double
        Dim pmax As Integer = 2
        Dim bui As String = "寸法"
        Dim col As String = "黒"
        Dim typ As String = "実線"
        Dim dx(pmax) As Double
        Dim dy(pmax) As Double
        Dim cp(6) As Double
        If InStr(1, tp, "L") <> 0 Then
            dx(0) = 0 : dy(0) = 0
            dx(1) = dx(0) : dy(1) = dy(0) - hl
            If rr <> 0 Then Call Element_Rotation2(dx, dy, pmax, rr)
            cp(0) = dx(0) + x + cx : cp(1) = dy(0) + y + cy : cp(2) = dx(1) + x + cx : cp(3) = dy(1) + y + cy
            Put_Draw_Element(bui, "線分", col, typ, cp)
            ' Only cp(0) and cp(1) change for the 点 record; the remaining slots still hold the
            ' line's end point and are written too.
            cp(0) = cp(2) : cp(1) = cp(3)
            Put_Draw_Element(bui, "点", col, typ, cp)
        End If
        If InStr(1, tp, "R") <> 0 Then
            dx(0) = sl : dy(0) = 0
            dx(1) = dx(0) : dy(1) = dy(0) - hl
            If rr <> 0 Then Call Element_Rotation2(dx, dy, pmax, rr)
            cp(0) = dx(0) + x + cx : cp(1) = dy(0) + y + cy : cp(2) = dx(1) + x + cx : cp(3) = dy(1) + y + cy
            Put_Draw_Element(bui, "線分", col, typ, cp)
            cp(0) = cp(2) : cp(1) = cp(3)
            Put_Draw_Element(bui, "点", col, typ, cp)
        End If


        '寸法線

        s = Format(sl, "#,##0")
        ' Format gives the whole-number value with a thousands separator, e.g. 1500 as "1,500"
        ' where the culture uses commas; its width then centres the text.
        mj_bai = moj_Width(s, mh, mw, mk)
        '   g o3    o2
        '      h
        '     l ml o0
        '      o1   o4
        dx(0) = 0 : dy(0) = -hl 'o1
        ' dx(2), dy(2) is the text start, half the text width left of the line's midpoint.
        ' Example: sl 1500 and a text width of 9.5 put it at x = 745.25 on the dimension line.
        dx(1) = sl : dy(1) = dy(0) 'o4
        dx(2) = sl / 2 - mj_bai / 2 : dy(2) = dy(0)
        rot = rr
        ' For rr over 90 and up to 270, the text angle is turned back by 180 degrees and its start
        ' moves to the right of the midpoint, so after rotation the text still reads forward and
        ' stays centred. Example: rr 180 writes the text at 0 degrees.
        If rr > 90 And rr <= 270 Then
            rot = rr - 180
            dx(2) = sl / 2 + mj_bai / 2
        End If
        ' All three points rotate by the full rr, including the text start, while the text record
        ' gets the reduced angle rot.
        If rr <> 0 Then Call Element_Rotation2(dx, dy, pmax, rr)
        ' cp(4) and cp(5) carry the text start; they are written with the line record and then
        ' reused as the text anchor.
        cp(0) = dx(0) + x + cx : cp(1) = dy(0) + y + cy : cp(2) = dx(1) + x + cx : cp(3) = dy(1) + y + cy : cp(4) = dx(2) + x + cx : cp(5) = dy(2) + y + cy
        Put_Draw_Element(bui, "線分", col, typ, cp)
        Put_Draw_Element_Text(bui, s, "Left", "Down", cp(4), cp(5), rot, mh, mw, mk)
    End Sub
    ''' <summary>
    ''' Draws an axis-aligned dimension only for rr of exactly 0, 180, 90 or 270; any other angle
    ''' draws nothing. pos containing L or R adds the extension line at the start or end. typ 矢 ends
    ''' each of these with two arrow strokes, and any other typ with a 点 mark. The text is moj, or
    ''' nothing when moj is "non", or sl with thousands separators when moj is blank.
    ''' </summary>
    Public Sub Draw_Dimension_Line2(ByVal x As Double, ByVal y As Double, ByRef hl As Double, ByRef sl As Double, ByRef rr As Double, ByRef pos As String, ByRef typ As String, ByRef moj As String, ByRef m_pos As String, ByVal mh As Double, ByVal mw As Double, ByRef mk As Double)
        '引出線
        '       g o3    o2
        '      h
        '     l ml o0
        '      o1   o4
        '単位　mm hl=引出長さ sl=寸法長さ  rr=回転

        Dim mj_bai As Double
        ' Arrow length and half-width grow with Draw_scale; at scale 50 they are about 120.7 and
        ' 32.4 drawing units.
        Dim ar_l As Double = 2.4148 * Draw_scale
        Dim ar_w As Double = 0.647 * Draw_scale
        Dim dan(6) As Double
        Dim s As String = Format(sl, "#,##0")
        If moj = "non" Then
            s = ""
        ElseIf Len(Trim(moj)) > 0 Then
            s = moj
        End If
        '   g o3    o2
        '      h
        '     l ml o0
        '      o1   o4
        mj_bai = moj_Width(s, mh, mw, mk)
        ' For rr 0, extension lines drop hl below y and the dimension line runs from (x, y − hl)
        ' to (x + sl, y − hl); rr 180 mirrors this above y. The text is centred by subtracting
        ' half its width from the midpoint.
        If rr = 0 Then
            If InStr(1, pos, "L") Then
                dan(0) = x : dan(1) = y : dan(2) = dan(0) : dan(3) = dan(1) - hl
                Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                ' The strokes start at the end of the dimension line and open toward its inside,
                ' running ar_l along it and ar_w to either side.
                If typ = "矢" Then
                    dan(0) = x : dan(1) = y - hl : dan(2) = dan(0) + ar_l : dan(3) = dan(1) + ar_w
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                    dan(0) = x : dan(1) = y - hl : dan(2) = dan(0) + ar_l : dan(3) = dan(1) - ar_w
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                Else
                    ' dan(2) and dan(3) still hold the extension line's far end, which becomes the
                    ' 点 position.
                    dan(0) = dan(2) : dan(1) = dan(3)
                    Put_Draw_Element("寸法", "点", "黒", "実線", dan)
                End If

            End If
            If InStr(1, pos, "R") Then
                dan(0) = x + sl : dan(1) = y : dan(2) = dan(0) : dan(3) = dan(1) - hl
                Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                If typ = "矢" Then
                    dan(0) = x + sl : dan(1) = y - hl : dan(2) = dan(0) - ar_l : dan(3) = dan(1) + ar_w
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                    dan(0) = x + sl : dan(1) = y - hl : dan(2) = dan(0) - ar_l : dan(3) = dan(1) - ar_w
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                Else
                    dan(0) = dan(2) : dan(1) = dan(3)
                    Put_Draw_Element("寸法", "点", "黒", "実線", dan)
                End If

            End If
            dan(0) = x : dan(1) = y - hl : dan(2) = dan(0) + sl : dan(3) = dan(1)
            Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
            If Len(Trim(s)) > 0 Then
                Put_Draw_Element_Text("寸法", s, "Left", "Down", dan(0) + (dan(2) - dan(0)) / 2 - mj_bai / 2, dan(1), 0, mh, mw, mk)
            End If
        ElseIf rr = 180 Then
            If InStr(1, pos, "L") Then
                dan(0) = x : dan(1) = y : dan(2) = dan(0) : dan(3) = dan(1) + hl
                Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                If typ = "矢" Then
                    dan(0) = x : dan(1) = y + hl : dan(2) = dan(0) + ar_l : dan(3) = dan(1) + ar_w
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                    dan(0) = x : dan(1) = y + hl : dan(2) = dan(0) + ar_l : dan(3) = dan(1) - ar_w
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                Else
                    dan(0) = dan(2) : dan(1) = dan(3)
                    Put_Draw_Element("寸法", "点", "黒", "実線", dan)
                End If
            End If
            If InStr(1, pos, "R") Then
                dan(0) = x + sl : dan(1) = y : dan(2) = dan(0) : dan(3) = dan(1) + hl
                Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                If typ = "矢" Then
                    dan(0) = x + sl : dan(1) = y + hl : dan(2) = dan(0) - ar_l : dan(3) = dan(1) + ar_w
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                    dan(0) = x + sl : dan(1) = y + hl : dan(2) = dan(0) - ar_l : dan(3) = dan(1) - ar_w
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                Else
                    dan(0) = dan(2) : dan(1) = dan(3)
                    Put_Draw_Element("寸法", "点", "黒", "実線", dan)
                End If
            End If
            dan(0) = x : dan(1) = y + hl : dan(2) = dan(0) + sl : dan(3) = dan(1)
            Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
            If Len(Trim(s)) > 0 Then
                Put_Draw_Element_Text("寸法", s, "Left", "Down", dan(0) + (dan(2) - dan(0)) / 2 - mj_bai / 2, dan(1), 0, mh, mw, mk)
            End If
        ElseIf rr = 90 Then

            ' For rr 90, extension lines go hl to the right of x, the dimension line stands at x +
            ' hl from y to y + sl, and the arrows point along y.
            If InStr(1, pos, "L") Then
                dan(0) = x : dan(1) = y : dan(2) = dan(0) + hl : dan(3) = dan(1)
                Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                If typ = "矢" Then
                    dan(0) = x + hl : dan(1) = y : dan(2) = dan(0) - ar_w : dan(3) = dan(1) + ar_l
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                    dan(0) = x + hl : dan(1) = y : dan(2) = dan(0) + ar_w : dan(3) = dan(1) + ar_l
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                Else
                    dan(0) = dan(2) : dan(1) = dan(3)
                    Put_Draw_Element("寸法", "点", "黒", "実線", dan)
                End If
            End If
            If InStr(1, pos, "R") Then
                dan(0) = x : dan(1) = y + sl : dan(2) = dan(0) + hl : dan(3) = dan(1)
                Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                If typ = "矢" Then
                    dan(0) = x + hl : dan(1) = y + sl : dan(2) = dan(0) - ar_w : dan(3) = dan(1) - ar_l
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                    dan(0) = x + hl : dan(1) = y + sl : dan(2) = dan(0) + ar_w : dan(3) = dan(1) - ar_l
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                Else
                    dan(0) = dan(2) : dan(1) = dan(3)
                    Put_Draw_Element("寸法", "点", "黒", "実線", dan)
                End If
            End If
            dan(0) = x + hl : dan(1) = y : dan(2) = dan(0) : dan(3) = dan(1) + sl
            Put_Draw_Element("寸法", "線分", "黒", "実線", dan)

            If Len(Trim(s)) > 0 Then
                ' m_pos MD passes Top to Put_Draw_Element_Text, which at angle 90 moves the text
                ' start mh to the right of the line instead of leaving it on the line.
                If m_pos = "MD" Then
                    Put_Draw_Element_Text("寸法", s, "Left", "Top", dan(0), dan(1) + (dan(3) - dan(1)) / 2 - mj_bai / 2, 90, mh, mw, mk)
                Else
                    Put_Draw_Element_Text("寸法", s, "Left", "Down", dan(0), dan(1) + (dan(3) - dan(1)) / 2 - mj_bai / 2, 90, mh, mw, mk)
                End If
            End If

        ElseIf rr = 270 Then
            ' rr 270 mirrors rr 90 to the left: extension lines go hl left of x and the dimension
            ' line stands at x − hl, while the text is still written at angle 90.
            If InStr(1, pos, "L") Then
                dan(0) = x : dan(1) = y : dan(2) = dan(0) - hl : dan(3) = dan(1)
                Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                If typ = "矢" Then
                    dan(0) = x - hl : dan(1) = y : dan(2) = dan(0) - ar_w : dan(3) = dan(1) + ar_l
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                    dan(0) = x - hl : dan(1) = y : dan(2) = dan(0) + ar_w : dan(3) = dan(1) + ar_l
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                Else
                    dan(0) = dan(2) : dan(1) = dan(3)
                    Put_Draw_Element("寸法", "点", "黒", "実線", dan)
                End If
            End If
            If InStr(1, pos, "R") Then
                dan(0) = x : dan(1) = y + sl : dan(2) = dan(0) - hl : dan(3) = dan(1)
                Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                If typ = "矢" Then
                    dan(0) = x - hl : dan(1) = y + sl : dan(2) = dan(0) - ar_w : dan(3) = dan(1) - ar_l
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                    dan(0) = x - hl : dan(1) = y + sl : dan(2) = dan(0) + ar_w : dan(3) = dan(1) - ar_l
                    Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
                Else
                    dan(0) = dan(2) : dan(1) = dan(3)
                    Put_Draw_Element("寸法", "点", "黒", "実線", dan)
                End If
            End If
            dan(0) = x - hl : dan(1) = y : dan(2) = dan(0) : dan(3) = dan(1) + sl
            Put_Draw_Element("寸法", "線分", "黒", "実線", dan)
            If Len(Trim(s)) > 0 Then
                ' m_pos MR anchors the text at the upper end of the line, y + sl, instead of
                ' centring it.
                If m_pos = "MR" Then
                    Put_Draw_Element_Text("寸法", s, "Left", "Down", dan(0), dan(3), 90, mh, mw, mk)
                Else
                    Put_Draw_Element_Text("寸法", s, "Left", "Down", dan(0), dan(1) + (dan(3) - dan(1)) / 2 - mj_bai / 2, 90, mh, mw, mk)
                End If
            End If
        End If



    End Sub
    ''' <summary>
    ''' Rotates points 0 to f_max inclusive about the origin by rot degrees, counterclockwise when y
    ''' points up. The arrays are passed ByVal, but arrays are references, so the caller's arrays
    ''' change. Both need at least f_max + 1 elements. Example: rot 90 turns (10, 0) into about (0,
    ''' 10).
    ''' </summary>
    Public Sub Element_Rotation2(ByVal px() As Double, ByVal py() As Double, ByRef f_max As Integer, ByRef rot As Double)
        Dim r, cosr, sinr As Double
        Dim x, y As Double
        Dim i As Integer
        Dim pi As Double
        pi = 3.141593
        r = rot * pi / 180
        cosr = Math.Cos(r)
        sinr = Math.Sin(r)
        x = 0
        y = 0
        For i = 0 To f_max
            ' Both coordinates are saved first, because py(i) needs the original x after px(i) has
            ' been overwritten.
            x = px(i)
            y = py(i)
            px(i) = x * cosr - y * sinr	'マイナス値有効。
            py(i) = x * sinr + y * cosr
        Next i
    End Sub
    ''' <summary>
    ''' Same rotation for an array of Point values, writing X and Y back into each element of the
    ''' caller's array.
    ''' </summary>
    Public Sub Element_Rotation(ByVal p() As Point, ByRef f_max As Integer, ByRef rot As Double)
        Dim r, cosr, sinr As Double
        Dim x, y As Double
        Dim i As Integer
        Dim pi As Double
        pi = 3.141593
        r = rot * pi / 180
        cosr = Math.Cos(r)
        sinr = Math.Sin(r)
        x = 0
        y = 0
        For i = 0 To f_max
            x = p(i).X
            y = p(i).Y
            p(i).X = x * cosr - y * sinr	'マイナス値有効。
            p(i).Y = x * sinr + y * cosr
        Next i
    End Sub
    ''' <summary>
    ''' Works out where steel sits inside a Bb by Dd column section from two member sizes, kzx and
    ''' kzy, for the arrangement named by typ (┣, ┫, ┻, ┳, ╋, or blank for a single member). Outputs
    ''' are the block's extent s_x, s_y and centre sjx, sjy, the web lines webx, weby, the points
    ''' sxx, sxy and syx, syy, and the thicknesses hxt1, hyt1 from dan(2). Any other typ leaves
    ''' everything except webx, weby, hxt1 and hyt1 as passed in.
    ''' </summary>
    Public Sub Src_Col_Position(ByRef typ As String, ByRef Bb As Double, ByRef Dd As Double, ByRef kzx As String, ByRef kzy As String, ByRef cvx As Double, ByRef cvy As Double, ByRef snx As Double, ByRef sny As Double, ByRef s_x As Double, ByRef s_y As Double, ByRef sjx As Double, ByRef sjy As Double, ByRef sxx As Double, ByRef sxy As Double, ByRef syx As Double, ByRef syy As Double, ByRef webx As Double, ByRef weby As Double, ByRef hxt1 As Double, ByRef hyt1 As Double)
        ' Web lines default to the section centre; the offset inputs below move them only when
        ' non-zero.
        webx = Bb / 2
        weby = Dd / 2
        Dim bui As String = ""
        Dim dan(6) As String
        Call Get_Steel_Element(kzx, bui, dan)
        Dim bur As Double = Val(dan(0)) '幅
        Dim bud As Double = Val(dan(1)) '投影
        hxt1 = Val(dan(2)) '厚さ
        Dim bui2 As String = ""
        Dim dan2(6) As String
        Call Get_Steel_Element(kzy, bui2, dan2)
        Dim bufar As Double = Val(dan2(0)) '幅
        Dim budar As Double = Val(dan2(1)) '投影
        hyt1 = Val(dan2(2)) '厚さ
        ' Offsets follow one rule throughout: a negative value is measured back from the far side
        ' (Bb or Dd), a positive one from zero, and zero keeps the default. In these branches sny
        ' sets webx and snx sets weby. Example: Bb 800 and sny −200 give webx 600.
        If typ = "┣" Then
            s_x = budar / 2 + bur
            s_y = bufar
            If sny < 0 Then
                webx = Bb + sny
            ElseIf sny > 0 Then
                webx = sny
            End If
            If snx < 0 Then
                weby = Dd + snx
            ElseIf snx > 0 Then
                weby = snx
            End If
            ' Example for ┣: budar 300 and bur 200 give s_x 350. With webx 400, sjx = 400 − 150 +
            ' 175 = 425, so the block spans 250 to 600, starting half the y member's depth left of
            ' its web.
            sjx = webx - budar / 2 + s_x / 2
            ' cvy places the block's edge rather than its centre, so half of s_y is added or
            ' subtracted. Example: Dd 600, cvy −100 and s_y 200 give sjy = 600 − 100 − 100 = 400.
            If cvy < 0 Then
                sjy = Dd + cvy - s_y / 2
            ElseIf cvy > 0 Then
                sjy = cvy + s_y / 2
            Else
                sjy = Dd / 2
            End If
            sxx = webx + bur / 2
            sxy = weby
            syx = webx
            syy = sjy
        ElseIf typ = "┫" Then
            s_x = budar / 2 + bur
            s_y = bufar
            If sny < 0 Then
                webx = Bb + sny
            ElseIf sny > 0 Then
                webx = sny
            End If
            If snx < 0 Then
                weby = Dd + snx
            ElseIf snx > 0 Then
                weby = snx
            End If
            ' Mirror of ┣: the block extends to the left of the y member, so the centre and sxx
            ' move the other way.
            sjx = webx + budar / 2 - s_x / 2
            If cvy < 0 Then
                sjy = Dd + cvy - s_y / 2
            ElseIf cvy > 0 Then
                sjy = cvy + s_y / 2
            Else
                sjy = Dd / 2
            End If
            sxx = webx - bur / 2
            sxy = weby
            syx = webx
            syy = sjy
        ElseIf typ = "┻" Then
            s_x = bur
            s_y = bud / 2 + bufar
            If snx < 0 Then
                weby = Dd + snx
            ElseIf snx > 0 Then
                weby = snx
            End If
            If sny < 0 Then
                webx = Bb + sny
            ElseIf sny > 0 Then
                webx = sny
            End If
            If cvx < 0 Then
                sjx = Bb + cvx - s_x / 2
            ElseIf cvx > 0 Then
                sjx = cvx + s_x / 2
            Else
                sjx = Bb / 2
            End If
            ' For ┻ the block starts half of bud below weby and extends s_y upward; ┳ below
            ' mirrors this downward.
            sjy = weby - bud / 2 + s_y / 2
            sxx = sjx
            sxy = weby
            syx = webx
            syy = weby + bufar / 2

        ElseIf typ = "┳" Then
            s_x = bur
            s_y = bud / 2 + bufar
            If snx < 0 Then
                weby = Dd + snx
            ElseIf snx > 0 Then
                weby = snx
            End If
            If sny < 0 Then
                webx = Bb + sny
            ElseIf sny > 0 Then
                webx = sny
            End If
            If cvx < 0 Then
                sjx = Bb + cvx - s_x / 2
            ElseIf cvx > 0 Then
                sjx = cvx + s_x / 2
            Else
                sjx = Bb / 2
            End If
            sjy = weby + bud / 2 - s_y / 2
            sxx = sjx
            sxy = weby
            syx = webx
            syy = weby - bufar / 2

        ElseIf typ = "╋" Then
            s_x = bur
            s_y = bufar
            If snx < 0 Then
                weby = Dd + snx
            ElseIf snx > 0 Then
                weby = snx
            End If
            If sny < 0 Then
                webx = Bb + sny
            ElseIf sny > 0 Then
                webx = sny
            End If
            If cvx < 0 Then
                sjx = Bb + cvx - s_x / 2
            ElseIf cvx > 0 Then
                sjx = cvx + s_x / 2
            Else
                sjx = Bb / 2
            End If
            If cvy < 0 Then
                sjy = Dd + cvy - s_y / 2
            ElseIf cvy > 0 Then
                sjy = cvy + s_y / 2
            Else
                sjy = Dd / 2
            End If
            sxx = sjx
            sxy = weby
            syx = webx
            syy = sjy
        ElseIf Len(Trim(typ)) <= 0 Then
            ' With blank typ only one member is placed. An H or BH size in kzx sets the x member;
            ' otherwise an H or BH size in kzy sets the y member. Failing both, a □ or ○ size in
            ' kzx is placed from snx and sny, which here map to x and y directly.
            If (bui = "H-") Or (bui = "BH-") Then
                s_x = bur
                s_y = budar
                If snx < 0 Then
                    weby = Dd + snx
                ElseIf snx > 0 Then
                    weby = snx
                End If
                If cvx < 0 Then
                    sjx = Bb + cvx - s_x / 2
                ElseIf cvx > 0 Then
                    sjx = cvx + s_x / 2
                Else
                    sjx = Bb / 2
                End If
                sxx = sjx
                sxy = weby
                sjy = weby

            ElseIf (bui2 = "H-") Or (bui2 = "BH-") Then
                s_x = budar
                s_y = bufar
                If sny < 0 Then
                    webx = Bb + sny
                ElseIf sny > 0 Then
                    webx = sny
                End If
                If cvy < 0 Then
                    sjy = Dd + cvy - s_y / 2
                ElseIf cvy > 0 Then
                    sjy = cvy + s_y / 2
                Else
                    sjy = Dd / 2
                End If

                syx = webx
                syy = sjy
                sjx = webx

            ElseIf (bui = "□-") Or (bui = "○-") Then
                If snx < 0 Then
                    sjx = Bb + snx
                ElseIf snx > 0 Then
                    sjx = snx
                Else
                    sjx = Bb / 2
                End If
                If sny < 0 Then
                    sjy = Dd + sny
                ElseIf sny > 0 Then
                    sjy = sny
                Else
                    sjy = Dd / 2
                End If

                sxx = sjx
                sxy = sjy
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws ground layers in black 地業 lines below the line from (x, y) to (x + l_l, y). First
    ''' comes a layer of depth stc with diagonal hatching, then one of depth sai with a pattern,
    ''' then one of depth kai with only side lines, each starting where the previous one ended. pos
    ''' containing L or R extends the layers by dew at that end and adds the vertical edge there. A
    ''' layer with a depth of zero or less is skipped.
    ''' </summary>
    Public Sub Draw_Chigyou(ByRef x As Double, ByRef y As Double, ByRef stc As Double, ByRef sai As Double, ByRef kai As Double, ByRef dew As Double, ByRef l_l As Double, ByRef pos As String)
        Dim xl As Double = x
        Dim yl As Double = y
        Dim xr As Double = xl + l_l
        Dim yr As Double = yl
        Dim ya As Boolean = False, yb As Boolean = False
        Dim cp(5) As Double
        If InStr(1, pos, "L") <> 0 Then
            xl = xl - dew
        End If

        If InStr(1, pos, "R") <> 0 Then
            xr = xr + dew
        End If

        ' Drawing the stc layer's top and bottom lines sets ya, so the next layer does not draw
        ' their shared line again.
        If stc > 0 Then
            cp(0) = xl : cp(1) = yl : cp(2) = xr : cp(3) = yr
            Put_Draw_Element("地業", "線分", "黒", "実線", cp)
            cp(0) = xl : cp(1) = yl - stc : cp(2) = xr : cp(3) = yr - stc
            Put_Draw_Element("地業", "線分", "黒", "実線", cp)
            If InStr(1, pos, "L") <> 0 Then
                cp(0) = xl : cp(1) = yl : cp(2) = xl : cp(3) = yl - stc
                Put_Draw_Element("地業", "線分", "黒", "実線", cp)
            End If

            Dim bx As Double = xl + stc / 2
            ' Hatch spacing depends only on Draw_scale: ll is about 1.414 × Draw_scale. Each of
            ' the two passes draws a pair of 45-degree strokes ll apart, and the next pair starts
            ' 7 × Draw_scale further right. Example: scale 50 gives ll ≈ 70.7 and pairs 350 apart,
            ' the first starting at xl + stc/2.
            Dim ll As Double = 1 * Draw_scale / 1.414 * 2
            Dim i1 As Short
            For i1 = 1 To 2
                cp(0) = bx : cp(1) = yl - stc : cp(2) = cp(0) + stc : cp(3) = yl
                Put_Draw_Element("地業", "線分", "黒", "実線", cp)
                cp(0) = bx + ll : cp(1) = yl - stc : cp(2) = cp(0) + stc : cp(3) = yl
                Put_Draw_Element("地業", "線分", "黒", "実線", cp)
                bx = bx + 7 * Draw_scale
            Next i1

            If InStr(1, pos, "R") <> 0 Then
                cp(0) = xr : cp(1) = yr : cp(2) = xr : cp(3) = yr - stc
                Put_Draw_Element("地業", "線分", "黒", "実線", cp)
            End If
            yl = yl - stc
            yr = yl
            ya = True
        End If

        ' The sai layer draws its own top line only when no stc layer came before it.
        If sai > 0 Then
            If ya = False Then
                cp(0) = xl : cp(1) = yl : cp(2) = xr : cp(3) = yr
                Put_Draw_Element("地業", "線分", "黒", "実線", cp)
            End If
            cp(0) = xl : cp(1) = yl - sai : cp(2) = xr : cp(3) = yr - sai
            Put_Draw_Element("地業", "線分", "黒", "実線", cp)
            If InStr(1, pos, "L") <> 0 Then
                cp(0) = xl : cp(1) = yl : cp(2) = xl : cp(3) = yl - sai
                Put_Draw_Element("地業", "線分", "黒", "実線", cp)
                ' The sai pattern sits inside this L branch, so it appears only when pos contains
                ' L. It has up to four repeats sai apart, each a 60-degree stroke spanning the
                ' layer plus two short strokes of height ll = sai/4. A repeat is skipped once its
                ' start passes x + l_l.
                Dim bx As Double = xl + sai / 2

                Dim ll As Double = sai / 4
                Dim i1 As Short

                For i1 = 1 To 4
                    If bx < x + l_l Then
                        cp(0) = bx : cp(1) = yl - sai : cp(2) = cp(0) + sai / 1.732 : cp(3) = yl
                        Put_Draw_Element("地業", "線分", "黒", "実線", cp)
                        cp(0) = bx + 2 * ll / 1.732 : cp(1) = yl - sai : cp(2) = cp(0) - ll / 1.732 : cp(3) = yl - sai + ll
                        Put_Draw_Element("地業", "線分", "黒", "実線", cp)
                        cp(0) = bx + sai / 1.732 - 2 * ll / 1.732 : cp(1) = yl : cp(2) = cp(0) + ll / 1.732 : cp(3) = yl - ll
                        Put_Draw_Element("地業", "線分", "黒", "実線", cp)
                    End If
                    bx = bx + sai
                Next i1

            End If
            If InStr(1, pos, "R") <> 0 Then
                cp(0) = xr : cp(1) = yr : cp(2) = xr : cp(3) = yr - sai
                Put_Draw_Element("地業", "線分", "黒", "実線", cp)
            End If
            yl = yl - sai
            yr = yl
            yb = True
        End If

        ' The kai layer draws its top line only when neither earlier layer was drawn, and it draws
        ' no bottom line.
        If kai > 0 Then
            If ((ya = False) And (yb = False)) Then
                cp(0) = xl : cp(1) = yl : cp(2) = xr : cp(3) = yr
                Put_Draw_Element("地業", "線分", "黒", "実線", cp)

            End If
            If InStr(1, pos, "L") <> 0 Then
                cp(0) = xl : cp(1) = yl : cp(2) = xl : cp(3) = yl - kai
                Put_Draw_Element("地業", "線分", "黒", "実線", cp)
            End If
            If InStr(1, pos, "R") <> 0 Then
                cp(0) = xr : cp(1) = yr : cp(2) = xr : cp(3) = yr - kai
                Put_Draw_Element("地業", "線分", "黒", "実線", cp)
            End If
            yl = yl - sai
            ya = True
        End If

    End Sub
    ''' <summary>
    ''' Draws a pile of width ku in elevation, from its head at jy + cv down to jy − kl, with three
    ''' arcs across the bottom. The points give both sides at the head, at jy, at jy − stc − sai,
    ''' and at the tip. Which lines are dashed depends on where the pile lies relative to x = 0 in
    ''' the jx frame: wholly left of it, straddling it, or otherwise.
    ''' </summary>
    Public Sub Draw_Kui_Sugata(ByRef jx As Double, ByRef jy As Double, ByRef px As Double, ByRef ku As Double, ByRef cv As Double, ByRef kl As Double, ByRef stc As Double, ByRef sai As Double)
        '杭を描く
        If ku <= 0 Then Exit Sub
        Dim hk As Double = ku / 2
        Dim p(8) As Point
        Dim cp(5) As Double
        Dim R45 As Double, R45_2 As Double
        p(0).X = px + jx - hk : p(1).X = px : p(2).X = px + jx + hk
        p(3).X = p(0).X : p(4).X = p(2).X : p(5).X = p(0).X : p(6).X = p(2).X : p(7).X = p(0).X : p(8).X = p(2).X
        p(0).Y = jy + cv : p(1).Y = p(0).Y : p(2).Y = p(0).Y
        p(3).Y = jy : p(4).Y = p(3).Y : p(5).Y = p(3).Y - stc - sai : p(6).Y = p(5).Y
        p(7).Y = jy - kl : p(8).Y = p(7).Y

        ' When the pile straddles x = 0, the left half of the head and the left side down to jy
        ' are dashed. The left side resumes solid below jy − stc − sai, and the right half and
        ' right side are solid.
        If ((jx - hk < 0) And (jx + hk > 0)) Then
            cp(0) = p(0).X : cp(1) = p(0).Y : cp(2) = p(1).X : cp(3) = p(1).Y
            Put_Draw_Element("杭", "線分", "黒", "破線", cp)
            cp(0) = p(1).X : cp(1) = p(1).Y : cp(2) = p(2).X : cp(3) = p(2).Y
            Put_Draw_Element("杭", "線分", "黒", "実線", cp)
            cp(0) = p(0).X : cp(1) = p(0).Y : cp(2) = p(3).X : cp(3) = p(3).Y
            Put_Draw_Element("杭", "線分", "黒", "破線", cp)
            cp(0) = p(5).X : cp(1) = p(5).Y : cp(2) = p(7).X : cp(3) = p(7).Y
            Put_Draw_Element("杭", "線分", "黒", "実線", cp)
            cp(0) = p(2).X : cp(1) = p(2).Y : cp(2) = p(8).X : cp(3) = p(8).Y
            Put_Draw_Element("杭", "線分", "黒", "実線", cp)
        ElseIf ((jx - hk < 0) And (jx + hk < 0)) Then
            cp(0) = p(0).X : cp(1) = p(0).Y : cp(2) = p(2).X : cp(3) = p(2).Y
            Put_Draw_Element("杭", "線分", "黒", "破線", cp)
            cp(0) = p(0).X : cp(1) = p(0).Y : cp(2) = p(3).X : cp(3) = p(3).Y
            Put_Draw_Element("杭", "線分", "黒", "破線", cp)
            cp(0) = p(2).X : cp(1) = p(2).Y : cp(2) = p(4).X : cp(3) = p(4).Y
            Put_Draw_Element("杭", "線分", "黒", "破線", cp)
            cp(0) = p(5).X : cp(1) = p(5).Y : cp(2) = p(7).X : cp(3) = p(7).Y
            Put_Draw_Element("杭", "線分", "黒", "実線", cp)
            cp(0) = p(6).X : cp(1) = p(6).Y : cp(2) = p(8).X : cp(3) = p(8).Y
            Put_Draw_Element("杭", "線分", "黒", "実線", cp)
        Else
            ' Otherwise the head and both full-height sides are solid.
            cp(0) = p(0).X : cp(1) = p(0).Y : cp(2) = p(2).X : cp(3) = p(2).Y
            Put_Draw_Element("杭", "線分", "黒", "実線", cp)
            cp(0) = p(0).X : cp(1) = p(0).Y : cp(2) = p(7).X : cp(3) = p(7).Y
            Put_Draw_Element("杭", "線分", "黒", "実線", cp)
            cp(0) = p(2).X : cp(1) = p(2).Y : cp(2) = p(8).X : cp(3) = p(8).Y
            Put_Draw_Element("杭", "線分", "黒", "実線", cp)
        End If
        ' Each bottom arc has radius √2 × ku/4 about a centre ku/4 off the tip line, so its
        ' 225–315 or 45–135 sweep starts and ends on that line. Example: ku 400 gives arcs over x
        ' offsets −200 to 0 and 0 to 200 bulging below the tip line, and a second 0 to 200 bulging
        ' above it.
        R45 = 0.25 * ku
        R45_2 = 1.4142 * R45

        cp(0) = px + jx - R45 : cp(1) = jy - kl + R45 : cp(2) = R45_2 : cp(3) = 225 : cp(4) = 315
        Put_Draw_Element("杭", "円弧", "黒", "実線", cp)
        cp(0) = px + jx + R45 : cp(1) = jy - kl + R45 : cp(2) = R45_2 : cp(3) = 225 : cp(4) = 315
        Put_Draw_Element("杭", "円弧", "黒", "実線", cp)
        cp(0) = px + jx + R45 : cp(1) = jy - kl - R45 : cp(2) = R45_2 : cp(3) = 45 : cp(4) = 135
        Put_Draw_Element("杭", "円弧", "黒", "実線", cp)
    End Sub
    ''' <summary>
    ''' Draws a ground-level triangle of side t × Draw_scale with its apex at (x, y), centred on x.
    ''' pos D puts the base below the apex and writes "GL" centred under the base. Any other pos
    ''' puts the base above and writes moj from the base's left end, sitting on it.
    ''' </summary>
    Public Sub Draw_GL_kigou(ByRef x As Double, ByRef y As Double, ByRef pos As String, ByRef t As Double, ByRef moj As String, ByRef mh1 As Double, ByRef mw1 As Double, ByRef mk1 As Double)
        '座標　　　Dを内側にする　Uを外側にする
        'Ｘは真ん中。
        Dim t1 As Double = t * Draw_scale '寸法
        ' M1 is the height of an equilateral triangle: a side of 150 (t 3 at scale 50) gives about
        ' 129.9.
        Dim M1 As Double = t1 / 2 * 1.732 'θ30,60,90
        Dim cp(5) As Double
        If pos = "D" Then
            cp(0) = x - t1 / 2 : cp(1) = y - M1 : cp(2) = cp(0) + t1 : cp(3) = cp(1)
            Put_Draw_Element("ﾘｽﾄ枠", "線分", "黒", "実線", cp)
            cp(0) = x - t1 / 2 : cp(1) = y - M1 : cp(2) = x : cp(3) = y
            Put_Draw_Element("ﾘｽﾄ枠", "線分", "黒", "実線", cp)
            cp(0) = x + t1 / 2 : cp(1) = y - M1 : cp(2) = x : cp(3) = y
            Put_Draw_Element("ﾘｽﾄ枠", "線分", "黒", "実線", cp)
            Put_Draw_Element_Text("ﾘｽﾄ枠", "GL", "Center", "Top", x, y - M1, 0, mh1, mw1, mk1)
        Else
            cp(0) = x - t1 / 2 : cp(1) = y + M1 : cp(2) = cp(0) + t1 : cp(3) = cp(1)
            Put_Draw_Element("ﾘｽﾄ枠", "線分", "黒", "実線", cp)
            cp(0) = x + t1 / 2 : cp(1) = y + M1 : cp(2) = x : cp(3) = y
            Put_Draw_Element("ﾘｽﾄ枠", "線分", "黒", "実線", cp)
            cp(0) = x - t1 / 2 : cp(1) = y + M1 : cp(2) = x : cp(3) = y
            Put_Draw_Element("ﾘｽﾄ枠", "線分", "黒", "実線", cp)
            Put_Draw_Element_Text("ﾘｽﾄ枠", moj, "Left", "Down", x - t1 / 2, y + M1, 0, mh1, mw1, mk1)
        End If
    End Sub
    ''' <summary>
    ''' Returns a length from a bar name and a length spec. A spec containing d multiplies the
    ''' diameter by the number before the d; L1, L2 and L3 multiply it by 40, 35 and 25. Example:
    ''' D13 with "40d" gives 520, and with L2 gives 455. Inputs of one character or less, other L
    ''' values, or specs with neither letter return 0.
    ''' </summary>
    Public Function Bar_Tei(ByRef In_kei As String, ByRef In_Tei As String) As Double
        Bar_Tei = 0
        If Len(Trim(In_kei)) <= 1 Then Exit Function
        If Len(Trim(In_Tei)) <= 1 Then Exit Function
        Dim kei As Double = Val(Mid(In_kei, 2))
        ' The d test comes first, so a spec containing both d and L is read as a multiplier.
        If InStr(1, In_Tei, "d") Then
            Bar_Tei = kei * (Val(Mid(In_Tei, 1, InStr(1, In_Tei, "d") - 1)))
        ElseIf InStr(1, In_Tei, "L") Then
            Select Case In_Tei
                Case "L1"
                    Bar_Tei = kei * 40
                Case "L2"
                    Bar_Tei = kei * 35
                Case "L3"
                    Bar_Tei = kei * 25
            End Select
        End If
    End Function
    ''' <summary>
    ''' Returns in (x, y) the intersection of the infinite lines through A's and B's end points.
    ''' Vertical and horizontal lines are handled by separate cases before the general slope
    ''' formula, which divides by all four deltas. Two vertical lines, two horizontal lines, or any
    ''' runtime error leave (0, 0).
    ''' </summary>
    Public Sub Intersection_Point(ByRef ax1 As Double, ByRef ay1 As Double, ByRef ax2 As Double, ByRef ay2 As Double, ByRef bx1 As Double, ByRef by1 As Double, ByRef bx2 As Double, ByRef by2 As Double, ByRef x As Double, ByRef y As Double)
        ' 線Ａと線Ｂの交点座標を求める
        Dim dx1 As Double
        Dim dy1 As Double
        Dim dx2 As Double
        Dim dy2 As Double

        dx1 = ax2 - ax1
        dy1 = ay2 - ay1
        dx2 = bx2 - bx1
        dy2 = by2 - by1

        ' x and y are zeroed before the error handler is armed, so the early exits and the catch1
        ' path return (0, 0).
        x = 0
        y = 0

        On Error GoTo catch1

        If dx1 = 0 And dx2 = 0 Then Exit Sub
        If dy1 = 0 And dy2 = 0 Then Exit Sub

        If (dy1 = 0) And (dx1 <> 0) And (dx2 <> 0) And (dy2 <> 0) Then
            x = (ay1 - by1 + dy2 * bx1 / dx2) / (dy2 / dx2)
            y = ay1
        ElseIf (dy2 = 0) And (dx2 <> 0) And (dx1 <> 0) And (dy1 <> 0) Then
            x = (by1 - ay1 + dy1 * ax1 / dx1) / (dy1 / dx1)
            y = by1
        ElseIf (dx1 = 0) And (dy1 <> 0) And (dx2 <> 0) And (dy2 <> 0) Then
            x = ax1
            y = dy2 * (ax1 - bx1) / dx2 + by1
        ElseIf (dx2 = 0) And (dy2 <> 0) And (dx1 <> 0) And (dy1 <> 0) Then
            x = bx1
            y = dy1 * (bx1 - ax1) / dx1 + ay1
        ElseIf (dx1 <> 0) And (dy1 = 0) And (dx2 = 0) And (dy2 <> 0) Then
            ' Example: A from (0, 0) to (10, 0) and B from (5, −5) to (5, 5) fall through the
            ' earlier cases to this one and give (5, 0).
            x = bx1
            y = ay1
        ElseIf (dx1 = 0) And (dy1 <> 0) And (dx2 <> 0) And (dy2 = 0) Then
            x = ax1
            y = by1
        Else
            ' General case: both x and y are solved from slope forms that divide by every delta,
            ' so it relies on all four being non-zero.
            x = (ay1 - by1 + dy2 * bx1 / dx2 - dy1 * ax1 / dx1) / (dy2 / dx2 - dy1 / dx1)
            y = (ay1 * dx1 / dy1 - by1 * dx2 / dy2 + bx1 - ax1) / (dx1 / dy1 - dx2 / dy2)

        End If
        Exit Sub
catch1:

    End Sub
    ''' <summary>
    ''' Offsets line A by l_l into B. A vertical A moves l_l along +x and a horizontal A along +y,
    ''' whichever way A points; any other A moves along its left-hand normal (−dy, dx)/length.
    ''' Example: A from (0, 0) to (3, 4) with l_l 10 gives x 8, y 6, so B runs from (−8, 6) to (−5,
    ''' 10).
    ''' </summary>
    Public Sub Parallel_Line(ByRef l_l As Double, ByRef ax1 As Double, ByRef ay1 As Double, ByRef ax2 As Double, ByRef ay2 As Double, ByRef bx1 As Double, ByRef by1 As Double, ByRef bx2 As Double, ByRef by2 As Double)
        '平行に
        Dim dx As Double
        Dim dy As Double
        Dim cl As Double
        Dim x As Double
        Dim y As Double

        dx = ax2 - ax1
        dy = ay2 - ay1

        If dx = 0 Then
            bx1 = ax1 + l_l
            bx2 = ax2 + l_l
            by1 = ay1
            by2 = ay2
        ElseIf dy = 0 Then
            bx1 = ax1
            bx2 = ax2
            by1 = ay1 + l_l
            by2 = ay2 + l_l
        Else
            cl = Math.Sqrt(dx ^ 2 + dy ^ 2)
            x = l_l / (cl / dy)
            y = l_l / (cl / dx)
            bx1 = ax1 - x
            bx2 = ax2 - x
            by1 = ay1 + y
            by2 = ay2 + y
        End If
    End Sub
    ''' <summary>
    ''' Returns in (x, y) the foot of the perpendicular from (xp, yp) onto the line through (xs, ys)
    ''' and (xe, ye). It builds a unit normal from the line's direction and lets Intersection_Point
    ''' meet a short segment along that normal with the line. The two end points must differ, since
    ''' their distance divides the direction. Example: (2, 5) onto (0, 0)–(10, 0) gives (2, 0).
    ''' </summary>
    Public Sub Perpendicular_Point(ByRef xp As Double, ByRef yp As Double, ByRef xs As Double, ByRef ys As Double, ByRef xe As Double, ByRef ye As Double, ByRef x As Double, ByRef y As Double)
        '(a3,b3)は始点(a1,b1)、終点(a2,b2)の直線に対し垂直な直線の点 
        '正規化 
        Dim a, b, c As Double
        Dim dl, cs, sn As Double

        dl = Math.Sqrt((xe - xs) ^ 2 + (ye - ys) ^ 2)
        cs = (xe - xs) / dl
        sn = (ye - ys) / dl

        '法線 
        a = -sn
        ' (a, b) is the line's direction turned 90 degrees, so the segment (xp, yp)–(xp + a, yp +
        ' b) crosses the line at right angles.
        b = cs

        '垂直な線 
        Intersection_Point(xp, yp, xp + a, yp + b, xs, ys, xe, ye, x, y)

    End Sub
    ''' <summary>
    ''' Splits the trimmed text on "/" into at most three parts, adds their numeric values and
    ''' returns the sum right-aligned in two characters. Example: "4/2" gives " 6", "12/8/4" gives
    ''' "24", and "5" with no slash gives " 5".
    ''' </summary>
    Public Function Set_Bar_moj(ByRef in_moj As String) As String
        Set_Bar_moj = ""
        Dim moj As String = Trim(in_moj)
        Dim DataChar As String
        Dim b(2) As String
        Dim mojlen As Short
        Dim i As Short
        Dim y As Short = 0
        Dim a As String
        mojlen = moj.Length
        For i = 1 To mojlen
            DataChar = Mid(moj, i, 1)
            If DataChar = "/" Then
                y = y + 1
            Else
                b(y) = b(y) & DataChar
            End If
        Next i
        ' Val reads only the leading number of each part, so a part that does not start with
        ' digits counts as 0.
        a = (Val(b(0)) + Val(b(1)) + Val(b(2))).ToString
        Set_Bar_moj = a.PadLeft(2)


    End Function

End Module
