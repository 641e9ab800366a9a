''' <summary>
''' Reads drawing elements from a text file into parallel arrays, draws them scaled onto a picture
''' box that zooms with the mouse wheel, and prints them on a landscape page. Load counts the
''' non-blank lines, sizes the arrays, then rereads the file to fill them, so Paint and PrintPage
''' only see data once Load has run. Both drawing routines walk the same arrays by index up to
''' Draw_Data_Count and turn colour, line style and shape names into GDI+ calls. Kijyun_Scale is
''' shared state: Load sets it, the wheel handler changes it, and Paint divides by it.
''' </summary>
Public Class Form_Drawing_Form

    ''' <summary>
    ''' Used both as the picture box's width and height and as the numerator of the screen scale, so
    ''' the canvas size and the drawing scale change together.
    ''' </summary>
    Dim Pixels_max As Integer = 10000


    '***** 作図関連 *****
    Dim Kijyun_Scale As Integer  '画面基準スケール
    ''' <summary>
    ''' Holds the last valid index rather than the count: it starts at -1, so an empty file leaves
    ''' it at -1, every loop from 0 runs zero times, and the ReDims make empty arrays.
    ''' </summary>
    Dim Draw_Data_Count As Integer      '要素の数
    Dim Draw_Ele_Bui() As String    '部位名
    Dim Draw_Ele_Zuk() As String    '図形種類
    Dim Draw_Ele_Col() As String    '使用色
    Dim Draw_Ele_Knd() As String    '種類
    ''' <summary>
    ''' Each row holds up to five values: endpoints for a line; centre, radius and two angles for an
    ''' arc; position and height for text. The second bound of p_n makes a sixth column that nothing
    ''' fills.
    ''' </summary>
    Dim Draw_Ele_Pos(,) As Integer  '位置情報(x1、y1、x2、y2、ri\文字のpoint)
    Dim p_n As Int16    '要素の項目数
    Dim Taitol As String = "作図結果表示"

    Dim p_x As Double       'x座標
    Dim p_y As Double       'y座標
    Dim sc As Double        '倍率


    Public Sub Form_Drawing_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Visible = True
        ' The window title combines the fixed caption with the data folder and data name that are
        ' used elsewhere.
        Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        ImeMode = Windows.Forms.ImeMode.Off  'IME プロパティの初期化
        ' This lock is paired with Menu_Rock_Off in FormClosed.
        Menu_Rock_On()                       'メニューロック関数

        '作図ファイルの読込み
        '作図ファイルのデーターを配列に取り込む
        '作図倍率
        Kijyun_Scale = 10        ' *** 基本 ***

        Pict1.Size = SplitContainer1.Panel2.Size     '初期設定
        Pict1.Width = Pixels_max
        Pict1.Height = Pixels_max

        '-------------------------------------
        FileOpen(51, Drawing_Element_path, OpenMode.Input)
        ' The Finally closes file number 51 even if parsing a line throws.
        Try

        '件数の計測
        Draw_Data_Count = -1              '件数
        ' The first pass only counts lines, so the arrays can be sized once before any data is
        ' stored.
        While Not (EOF(51))
            Dim Line_buf As String = LineInput(51)
            If Len(Trim$(Line_buf)) > 0 Then
                Draw_Data_Count += 1
            End If
        End While

        '項目数
        p_n = 5

        ReDim Draw_Ele_Bui(Draw_Data_Count)     '部位名
        ReDim Draw_Ele_Zuk(Draw_Data_Count)     '図形種類
        ReDim Draw_Ele_Col(Draw_Data_Count)     '使用色
        ReDim Draw_Ele_Knd(Draw_Data_Count)     '種類
        ' The second dimension is given as p_n (5), which gives columns 0 to 5.
        ReDim Draw_Ele_Pos(Draw_Data_Count, p_n)    '位置情報(x1、y1、x2、y2、文字のpoint\rd)

        '***** ファイルの読込 (配列の取得) *****
        Dim Line_b As String  '行データー 
        Dim ln_data_Num As Int16 = 10  'データー項目数
        Dim Line_data(ln_data_Num) As Object   'データー(項目毎)
        Dim Bui_Nam_backup As String = "" '部位名（保持）
        Dim ini_c As Integer = 0  '添字開始

        Dim r(p_n) As Integer

        ' Rewinds file 51 to its first byte so the second pass reads the same lines that were
        ' counted.
        Seek(51, 1)
        While Not (EOF(51))
            Line_b = LineInput(51)
            ' Blank lines must be skipped exactly as in the counting pass, or ini_c would run past
            ' the arrays sized from Draw_Data_Count.
            If Len(Trim$(Line_b)) = 0 Then Continue While
            ' Making a new array for each line stops fields from a longer earlier line from
            ' carrying into a shorter one.
            ReDim Line_data(ln_data_Num)
            Line_Analysis_IO(Line_b, Line_data, ln_data_Num)


            '部位名
            Draw_Ele_Bui(ini_c) = Line_data(0)
            '図形種類
            Draw_Ele_Zuk(ini_c) = Line_data(1)
            '使用色
            Draw_Ele_Col(ini_c) = Line_data(2)
            '種類
            Draw_Ele_Knd(ini_c) = Line_data(3)

            ' Val parses each field as a Double, and storing it in the Integer array rounds it, so
            ' 12.6 becomes 13.
            Draw_Ele_Pos(ini_c, 0) = Val(Line_data(4))
            Draw_Ele_Pos(ini_c, 1) = Val(Line_data(5))
            Draw_Ele_Pos(ini_c, 2) = Val(Line_data(6))
            Draw_Ele_Pos(ini_c, 3) = Val(Line_data(7))
            Draw_Ele_Pos(ini_c, 4) = Val(Line_data(8))
            ini_c += 1
        End While

        Finally
            FileClose(51)
        End Try


        'DXFファイルの出力
        Out_Put_Dxf()

    End Sub
    ''' <summary>
    ''' Releases the menu lock set in Load when the window closes.
    ''' </summary>
    Private Sub Form_Drawing_Form_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Menu_Rock_Off()                       'メニューロック関数
    End Sub
    Private Sub Pict1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pict1.Paint

        ' An unset Integer equals Nothing (0), so this skips any paint before Load sets the scale
        ' and avoids dividing by zero.
        If Kijyun_Scale = Nothing Then Exit Sub
        Dim kk As Int16

        Dim Sheet_yousi_y As Double = 25230
        ' With Kijyun_Scale 10, sc is 10000 / 25230 / 10 ≈ 0.0396, so 1000 drawing units take up
        ' about 40 pixels.
        sc = Pixels_max / Sheet_yousi_y / Kijyun_Scale

        '***** ペン設定 *****
        Dim pen As New Pen(Color.Black, 1)
        ' Reused for every element; each shape case overwrites only the slots it passes to GDI+.
        Dim Draw_Data(6) As Single '作図用配列

        ' Every shape case takes y away from Draw_yousi_y * Draw_scale, which flips the vertical
        ' axis so larger y values draw higher on screen.
        For kk = 0 To Draw_Data_Count

            '使用色----------------------------
            '----------------------------------------
            If Draw_Ele_Col(kk) = "緑" Then
                pen.Color = Color.Green

            ElseIf Draw_Ele_Col(kk) = "ブルー" Then
                pen.Color = Color.Blue


            ElseIf Draw_Ele_Col(kk) = "赤" Then
                pen.Color = Color.Red

            Else
                ' Any colour name other than the three matched here, including an empty one, draws
                ' in black.
                pen.Color = Color.Black

            End If

            '種類----------------------------
            '実線　、破線　、一点鎖線
            '----------------------------------------
            If Draw_Ele_Knd(kk) = "破線" Then
                pen.DashStyle = Drawing2D.DashStyle.Dash
            ElseIf Draw_Ele_Knd(kk) = "一点鎖線" Then
                pen.DashStyle = Drawing2D.DashStyle.DashDot
            Else
                pen.DashStyle = Drawing2D.DashStyle.Solid
            End If
            '----------------------------------------

            '図形種類
            Select Case Draw_Ele_Zuk(kk)
                Case "線分"
                    Draw_Data(0) = CSng(Draw_Ele_Pos(kk, 0) * sc)    'x座標
                    Draw_Data(1) = CSng((Draw_yousi_y * Draw_scale - Draw_Ele_Pos(kk, 1)) * sc)   'y座標
                    Draw_Data(2) = CSng(Draw_Ele_Pos(kk, 2) * sc)   'x座標
                    Draw_Data(3) = CSng((Draw_yousi_y * Draw_scale - Draw_Ele_Pos(kk, 3)) * sc)
                    e.Graphics.DrawLine(pen, Draw_Data(0), Draw_Data(1), Draw_Data(2), Draw_Data(3))
                Case "円"

                    ' GDI+ places an ellipse by its bounding box, so the top-left corner is the
                    ' centre minus the radius on x and the centre plus the radius on the flipped
                    ' y, and the width is 2r.
                    Draw_Data(0) = CSng((Draw_Ele_Pos(kk, 0) - Draw_Ele_Pos(kk, 2)) * sc)
                    Draw_Data(1) = CSng((Draw_yousi_y * Draw_scale - (Draw_Ele_Pos(kk, 1) + Draw_Ele_Pos(kk, 2))) * sc)
                    Draw_Data(2) = CSng(Draw_Ele_Pos(kk, 2) * 2 * sc)

                    e.Graphics.DrawEllipse(pen, Draw_Data(0), Draw_Data(1), Draw_Data(2), Draw_Data(2))

                Case "点"
                    ' Draws a 2-pixel circle moved up and left by 1 so that it is centred on the
                    ' point.
                    Draw_Data(0) = CSng(CDbl(Draw_Ele_Pos(kk, 0)) * sc - 1)
                    Draw_Data(1) = CSng(((Draw_yousi_y * Draw_scale - Draw_Ele_Pos(kk, 1)) * sc) - 1)
                    Draw_Data(2) = 2

                    e.Graphics.DrawEllipse(pen, Draw_Data(0), Draw_Data(1), Draw_Data(2), Draw_Data(2))

                Case "円弧"
                    Dim x0 As Double = CDbl(Draw_Ele_Pos(kk, 0))
                    Dim y0 As Double = CDbl(Draw_Ele_Pos(kk, 1))
                    Dim r As Double = CDbl(Draw_Ele_Pos(kk, 2))
                    Dim e0 As Double = CDbl(Draw_Ele_Pos(kk, 3))
                    Dim e1 As Double = CDbl(Draw_Ele_Pos(kk, 4))
                    Draw_Data(0) = CSng((x0 - r) * sc)
                    Draw_Data(1) = CSng((Draw_yousi_y * Draw_scale - (y0 + r)) * sc)
                    Draw_Data(2) = CSng(r * 2 * sc)
                    ' Setting a start angle of 360 to 0 turns e0 = 360, e1 = 360 into a 360-degree
                    ' sweep, which is a full circle, where it would otherwise be a zero sweep.
                    If e0 = 360 Then e0 = 0
                    ' GDI+ angles run clockwise with y pointing down, so the arc is mirrored:
                    ' start is 360 - e1 and the sweep is e1 - e0, plus 360 when negative. For
                    ' e0 = 0 and e1 = 90, it starts at 270 and sweeps 90, which is the
                    ' upper-right quarter on screen.
                    Draw_Data(3) = CSng(Math.Abs(e1 - 360.0))
                    Draw_Data(4) = CSng(e1 - e0)
                    If Draw_Data(4) < 0 Then Draw_Data(4) += 360
                    e.Graphics.DrawArc(pen, Draw_Data(0), Draw_Data(1), Draw_Data(2), Draw_Data(2), Draw_Data(3), Draw_Data(4))

                Case "文字"
                    ' Font size is 80% of the scaled text height. The Font constructor rejects a
                    ' size of zero or less, so such text is skipped. The string drawn comes from
                    ' the kind column.
                    Dim dds As Single = CSng(Draw_Ele_Pos(kk, 3) * sc * 0.8)
                    If dds > 0 Then
                        Using f As New Font("ＭＳ ゴシック", dds)
                        Draw_Data(0) = CSng(Draw_Ele_Pos(kk, 0) * sc)
                        ' The top of the text box is raised by the font size so the text sits
                        ' above its stored point, not below it.
                        Draw_Data(1) = CSng(((Draw_yousi_y * Draw_scale - Draw_Ele_Pos(kk, 1)) * sc) - dds)
                        e.Graphics.DrawString(Draw_Ele_Knd(kk), f, Brushes.Black, Draw_Data(0), Draw_Data(1))
                        End Using
                    End If
            End Select

        Next
        ' The pen is built once per paint and reused across elements, so it is disposed once after
        ' the loop.
        pen.Dispose()

    End Sub
    Private Sub Pict1_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict1.MouseClick, Pict1.Click
        ' Gives the picture box focus on click so that wheel events are sent to it.
        Pict1.Focus()
    End Sub
    Private Sub Pict1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict1.MouseWheel

        ' Wheeling forward lowers the divisor and enlarges the drawing. For example, going from 10
        ' to 9 raises sc from about 0.0396 to about 0.0440.
        If e.Delta > 0 Then
            Kijyun_Scale -= 1
        Else
            Kijyun_Scale += 1
        End If

        ' The clamp to 1..50 also keeps Kijyun_Scale from reaching 0, which would stop Paint
        ' through the Nothing check.
        If Kijyun_Scale <= 1 Then Kijyun_Scale = 1
        If Kijyun_Scale >= 50 Then Kijyun_Scale = 50
        Pict1.Invalidate()

    End Sub
    Private Sub Button_Prn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Prn.Click
        'プリンター出力
        Dim msg As String, taitol2 As String, response As MsgBoxResult
        'メッセージ表示
        taitol2 = "A3ﾌﾟﾘﾝﾀｰ出力"   ' タイトルを定義します。
        msg = "< A3ﾌﾟﾘﾝﾀｰに出力します >　よろしいですか？"   ' 表示するメッセージを定義します。
        ' メッセージを表示します。
        response = MessageBox.Show(msg, taitol2, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes goes on to print. No and Cancel both leave the handler.
        If response = MsgBoxResult.Yes Then    ' ユーザーが「はい」をクリックすると、
        Else    ' ユーザーが「いいえ」をクリックすると、
            Exit Sub
        End If
        Dim a3ok As Boolean = False

        '印刷サイズの設定
        For Each ps As System.Drawing.Printing.PaperSize In _
            PrintDocument1.PrinterSettings.PaperSizes
            ' If more than one paper size matches, the last one in the printer's list is kept.
            If ps.Kind = System.Drawing.Printing.PaperKind.A3 Or ps.PaperName = "A3" Then
                'A3を印刷できるようにする
                PrintDocument1.DefaultPageSettings.PaperSize = ps
                a3ok = True
            End If
        Next ps
        '印刷の向きを横にする
        PrintDocument1.DefaultPageSettings.Landscape = True
        '印刷
        PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' Handles only line, circle and text elements. It uses only green or black and only dashed or
    ''' solid lines, and it leaves HasMorePages unset, so one page prints.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal g As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        'ページの印刷可能範囲を取得する
        Dim hindohani As Integer = g.MarginBounds.Width

        '***** ペン設定 *****
        Dim pen As New Pen(Color.Black, 0.1)

        ' sc 拡大率
        Dim sc As Double
        ' This local sc hides the field and fits the drawing's x extent, Draw_yousi_x *
        ' Draw_scale, to the width inside the page margins.
        sc = hindohani / (Draw_yousi_x * Draw_scale)

        '印刷描写
        Dim i As Integer
        Dim Draw_Data(6) As Integer '作図用配列

        For i = 0 To Draw_Data_Count

            '使用色----------------------------
            '----------------------------------------
            If Draw_Ele_Col(i) = "緑" Then
                pen.Color = Color.Green
            Else
                pen.Color = Color.Black

            End If

            '種類----------------------------
            '実線　、破線
            '----------------------------------------
            If Draw_Ele_Knd(i) = "破線" Then
                pen.DashStyle = Drawing2D.DashStyle.Dash
            Else
                pen.DashStyle = Drawing2D.DashStyle.Solid
            End If
            '----------------------------------------

            '図形種類
            Select Case Draw_Ele_Zuk(i)
                Case "線分"
                    ' CInt rounds each printed coordinate to a whole page unit, while the screen
                    ' version keeps Singles.
                    Draw_Data(0) = CInt(Draw_Ele_Pos(i, 0) * sc)    'x座標
                    Draw_Data(1) = CInt((Draw_yousi_y * Draw_scale - Draw_Ele_Pos(i, 1)) * sc)   'y座標
                    Draw_Data(2) = CInt(Draw_Ele_Pos(i, 2) * sc)   'x座標
                    Draw_Data(3) = CInt((Draw_yousi_y * Draw_scale - Draw_Ele_Pos(i, 3)) * sc)
                    g.Graphics.DrawLine(pen, Draw_Data(0), Draw_Data(1), Draw_Data(2), Draw_Data(3))
                Case "円"
                    Draw_Data(0) = CInt((Draw_Ele_Pos(i, 0) - Draw_Ele_Pos(i, 2)) * sc)
                    Draw_Data(1) = CInt((Draw_yousi_y * Draw_scale - (Draw_Ele_Pos(i, 1) + Draw_Ele_Pos(i, 2))) * sc)
                    Draw_Data(2) = CInt(Draw_Ele_Pos(i, 2) * 2 * sc)
                    g.Graphics.DrawEllipse(pen, Draw_Data(0), Draw_Data(1), Draw_Data(2), Draw_Data(2))

                Case "文字"
                    Dim dds As Single = CSng(Draw_Ele_Pos(i, 3) * sc * 0.8)
                    If dds > 0 Then
                    Using f As New Font("ＭＳ ゴシック", dds)
                    Draw_Data(0) = CInt(Draw_Ele_Pos(i, 0) * sc)
                    Draw_Data(1) = CInt(((Draw_yousi_y * Draw_scale - Draw_Ele_Pos(i, 1)) * sc) - dds)
                    g.Graphics.DrawString(Draw_Ele_Knd(i), f, Brushes.Black, Draw_Data(0), Draw_Data(1))
                    End Using
                    End If

            End Select

        Next
        pen.Dispose()


    End Sub
    ''' <summary>
    ''' Shows an OK-only message box with the given text and title.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        ' MsgBox メッセージを表示します。
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

End Class
