''' <summary>
''' Edits a list of layers kept in rc_vol_z.dat under the shared data folder, together with three
''' ground-level settings kept in rc_vol_gl.dat. On load, Get_Data fills the grid and the
''' ComboBox_GL item list from the first file and the three settings from the second. On close,
''' Put_Data rewrites both files from the controls, and only then are Get_rc_vol_Z and Menu_Rock_Off
''' called. Every load, cell edit, paste or delete ends with Set_span_All("Z"), which totals the
''' third grid column into Label_z. The two picture boxes redraw a fixed level diagram whenever the
''' GL controls change.
''' </summary>
Public Class Form_Vol_z_Add

    Dim Taitol As String = "層編集"                  'メッセージボックスタイトル
    Dim ans As MsgBoxResult                 '通常アンサー
    Dim smsg As String = ""                 '通常メッセージ
    Dim kek As Double                       '計算等amount 
    Dim smst As String                      '文字列

    Dim Data_path As String                 '値01ファイル
    Dim Data_path2 As String                '値01ファイル
    ''' <summary>
    ''' Highest column index, not a count: every loop runs 0 To 4, so each grid row and each line of
    ''' rc_vol_z.dat carries five fields.
    ''' </summary>
    Dim Grid301_Col_n As Short = 4
    Dim DataGrid301_Select_n As Integer     'コピー時の記憶
    ''' <summary>
    ''' Indexed (column, buffered row); ReDim bounds are inclusive, so it always holds one row slot
    ''' more than DataGrid301_Select_n.
    ''' </summary>
    Dim DataGrid301_Select_y(,) As String   'コピー時の記憶
    ''' <summary>
    ''' Both cell fields are overwritten on every CellEnter with the current cell's column and row.
    ''' </summary>
    Dim DataGrid301_Cell_X As Integer
    Dim DataGrid301_Cell_Y As Integer

    Private Sub Form_vol_z_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Visible = True
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off

        ' Paired with Menu_Rock_Off in FormClosed, so menus stay locked for the whole life of this
        ' form.
        Menu_Rock_On()                      'メニュー操作を禁止

        Data_path = Data_Dir + "\rc_vol_z.dat"
        Data_path2 = Data_Dir + "\rc_vol_gl.dat"


        ' Indexes Columns(0) to Columns(4), so the designed grid must already have at least five
        ' columns.
        Call Set_DataGrid_Format()

        Call Get_Data()
        ' Runs after Get_Data so the Z-span total shown at start reflects the rows just loaded.
        Call Set_span_All("Z")

    End Sub

    Private Sub Form_vol_z_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed


        ' Put_Data writes both files before Get_rc_vol_Z is called, so the files already hold the
        ' edited values at that point.
        Call Put_Data()
        Call Get_rc_vol_Z()

        Menu_Rock_Off()


    End Sub

    Private Sub Get_Data()
        Dim f, k As Short

        '***既設データ
        If Len(Dir(Data_path)) > 0 Then
            ' A missing file (Dir returns an empty string) or a zero-length file leaves the grid
            ' empty without raising an error.
            If FileLen(Data_path) > 0 Then
                ' File number 1 is reused for rc_vol_gl.dat below, so FileClose(1) must run before
                ' that second FileOpen.
                FileOpen(1, Data_path, OpenMode.Input)
                k = 15
                Dim fld_w(k) As Object
                Dim line As String = ""
                Dim i As Integer = 0
                Do Until EOF(1)
                    line = LineInput(1)
                    ' Re-dimensioning clears all 16 slots for each line, so a short line cannot
                    ' inherit fields left over from the previous one.
                    ReDim fld_w(k)
                    Line_Analysis_IO(line, fld_w, k)
                    ' Lines with a blank first field are skipped and do not advance i, so i stays
                    ' equal to the index of the row just added, provided the grid starts empty.
                    If Len(Trim(fld_w(0))) > 0 Then
                        DataGridView301.Rows.Add()
                        For f = 0 To Grid301_Col_n
                            DataGridView301(f, i).Value = fld_w(f)
                        Next
                        ' Each loaded layer name becomes a combo item with no duplicate check,
                        ' unlike the check made in CellEndEdit.
                        ComboBox_GL.Items.Add(DataGridView301(0, i).Value)
                        i = i + 1
                    End If
                Loop
                FileClose(1)
            End If
        End If


        '***既設データ
        If Len(Dir(Data_path2)) > 0 Then
            If FileLen(Data_path2) > 0 Then
                FileOpen(1, Data_path2, OpenMode.Input)
                k = 15
                Dim fld_w(k) As Object
                Dim line As String = ""
                Dim i As Integer = 0
                Do Until EOF(1)
                    line = LineInput(1)
                    ReDim fld_w(k)
                    Line_Analysis_IO(line, fld_w, k)

                    If Len(Trim(fld_w(0))) > 0 Then
                        ' Keys are matched after Trim; unknown keys are ignored, and a repeated
                        ' key overwrites the value set earlier.
                        Select Case Trim(fld_w(0))
                            Case "対象GL層名"
                                ' Setting the text raises TextChanged, which already invalidates
                                ' Pict1 before the explicit repaints below.
                                ComboBox_GL.Text = fld_w(1)
                            Case "設計GLﾚﾍﾞﾙ"
                                sGL_Lvl.Text = fld_w(1)
                            Case "現況GLﾚﾍﾞﾙ"
                                gGL_Lvl.Text = fld_w(1)

                        End Select

                    End If
                Loop
                FileClose(1)
            End If
        End If

        Pict1.Invalidate()
        Pict2.Invalidate()

    End Sub

    ''' <summary>
    ''' OpenMode.Output recreates each file, so whatever is in the controls fully replaces the old
    ''' contents.
    ''' </summary>
    Private Sub Put_Data()
        Dim f As Short
        Dim odr As Short
        Dim x As String = ""


        FileOpen(101, Data_path, OpenMode.Output)

        For odr = 0 To DataGridView301.RowCount - 1
            ' Rows whose first column is blank, including the grid's empty new row, are not
            ' written and are lost on the next load.
            If Len(Trim(DataGridView301(0, odr).Value)) > 0 Then
                x = Trim(DataGridView301(0, odr).Value)
                For f = 1 To Grid301_Col_n
                    ' Every cell is trimmed and written, even when empty, so field positions stay
                    ' aligned with what Get_Data reads back.
                    x = x + Ele_k + Trim(DataGridView301(f, odr).Value)
                Next
                PrintLine(101, x)
            End If
        Next
        FileClose(101)

        FileOpen(101, Data_path2, OpenMode.Output)
        ' These key strings must match the Case labels in Get_Data exactly, or the value is
        ' silently dropped on the next load.
        x = "対象GL層名" + Ele_k + ComboBox_GL.Text
        PrintLine(101, x)
        x = "設計GLﾚﾍﾞﾙ" + Ele_k + sGL_Lvl.Text
        PrintLine(101, x)
        x = "現況GLﾚﾍﾞﾙ" + Ele_k + gGL_Lvl.Text
        PrintLine(101, x)
        FileClose(101)


    End Sub

    Private Sub ComboBox_GL_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_GL.TextChanged
        ' Only Pict1 shows the combo text, so typing repaints just that box.
        Pict1.Invalidate()

    End Sub

    Private Sub ComboBox_GL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_GL.SelectedIndexChanged
        Pict1.Invalidate()
        Pict2.Invalidate()
    End Sub

    Private Sub Combobox_GL_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles ComboBox_GL.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode          'キーコード取得
        Dim Shift As Short = eventArgs.KeyData \ &H10000  'シフト情報取得

        ' Enter moves focus along the chain ComboBox_GL, sGL_Lvl, gGL_Lvl, grid; Up steps back
        ' along the same chain.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            sGL_Lvl.Focus()
        End If
    End Sub

    Private Sub SGL_lvl_Enter(sender As Object, e As EventArgs) Handles sGL_Lvl.Enter
        '選択
        sGL_Lvl.SelectAll()
    End Sub


    Private Sub SGL_lvl_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles sGL_Lvl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode          'キーコード取得
        Dim Shift As Short = eventArgs.KeyData \ &H10000  'シフト情報取得

        If KeyCode = System.Windows.Forms.Keys.Up Then
            ComboBox_GL.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            gGL_Lvl.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            ' Left only leaves the box when the caret is already at the first character, so moving
            ' the caret inside the text still works.
            If sGL_Lvl.SelectionStart = 0 Then
                ComboBox_GL.Focus()
            End If
        End If

    End Sub

    Private Sub GGL_lvl_Enter(sender As Object, e As EventArgs) Handles gGL_Lvl.Enter
        '選択
        gGL_Lvl.SelectAll()
    End Sub


    Private Sub GGL_lvl_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles gGL_Lvl.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode          'キーコード取得
        Dim Shift As Short = eventArgs.KeyData \ &H10000  'シフト情報取得

        If KeyCode = System.Windows.Forms.Keys.Up Then
            sGL_Lvl.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            DataGridView301.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If gGL_Lvl.SelectionStart = 0 Then
                sGL_Lvl.Focus()
            End If
        End If

    End Sub


    Private Sub Set_DataGrid_Format()
        Dim f As Short

        ' Sorting is disabled on all five columns so the on-screen row order is the order Put_Data
        ' writes to the file.
        For f = 0 To Grid301_Col_n
            'ordby
            Me.DataGridView301.Columns(f).SortMode = DataGridViewColumnSortMode.NotSortable
            'ヘッダーのテキスト中央寄せ
            Me.DataGridView301.Columns(f).HeaderCell.Style.Alignment =
        DataGridViewContentAlignment.MiddleCenter
        Next
        ' Stops one short of the last column, so column 4 keeps the default cell alignment.
        For f = 0 To Grid301_Col_n - 1
            'データは中央寄せ
            Me.DataGridView301.Columns(f).DefaultCellStyle.Alignment =
                DataGridViewContentAlignment.MiddleCenter
        Next

        Me.DataGridView301.Columns(0).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView301.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow

    End Sub

    Private Sub 行追加301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加301ToolStripMenuItem.Click
        '行追加

        DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
    End Sub

    Private Sub 行コピー301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        Dim ir, i2 As Short
        Dim rw As Short


        'コピー行の取得    表示中の行だけカウントされます.
        DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' The buffer stays in the form's fields until the next copy or delete overwrites it, so
        ' one copy can be pasted several times.
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
        rw = 0
        ' Rows are stored in the order SelectedRows enumerates them, which the paste loop then
        ' reverses.
        For Each r As DataGridViewRow In Me.DataGridView301.SelectedRows
            For i2 = 0 To Grid301_Col_n
                DataGrid301_Select_y(i2, rw) = DataGridView301(i2, r.Index).Value

            Next
            rw += 1
        Next


    End Sub

    Private Sub 行貼付け301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け301ToolStripMenuItem.Click
        Dim ir, i2 As Short
        Dim rw As Integer


        'コピー行の存在.
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel,
                              MessageBoxIcon.Question)

        If ans = MsgBoxResult.Yes Then
            rw = 0
            rw = DataGridView301.CurrentCell.RowIndex 'コピー先の行目
            ' Walks the buffer backwards while the insert point moves down: with two buffered rows
            ' and current row 5, buffer row 1 lands at row 5 and buffer row 0 at row 6.
            For ir = DataGrid301_Select_n - 1 To 0 Step -1
                DataGridView301.Rows.Insert(rw)
                For i2 = 0 To Grid301_Col_n
                    DataGridView301(i2, rw).Value = DataGrid301_Select_y(i2, ir)

                Next
                rw = rw + 1
            Next
            ' Cancel and No both fall through without inserting; only Yes changes rows, and only
            ' then is the total refreshed.
            Call Set_span_All("Z")

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub 行削除301ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除301ToolStripMenuItem.Click
        '行削除
        Dim ir, i2 As Integer
        Dim rw As Integer
        Dim row As DataGridViewRow

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel,
                              MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            'コピー行の取得    表示中の行だけカウントされます.
            DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ' Deleted rows are captured into the same buffer the copy command uses, so a delete
            ' acts as a cut and the rows can be pasted back.
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
            rw = 0
            ' Any runtime error inside the loop below is passed over and execution continues with
            ' the next statement.
            On Error Resume Next
            For Each r As DataGridViewRow In Me.DataGridView301.SelectedRows
                If r.IsNewRow Then
                    ' The grid's empty new row is not buffered, so the count is reduced to keep it
                    ' equal to the rows actually stored.
                    DataGrid301_Select_n -= 1
                    Continue For
                End If
                For i2 = 0 To Grid301_Col_n
                    DataGrid301_Select_y(i2, rw) = DataGridView301(i2, r.Index).Value
                Next
                rw += 1
                DataGridView301.Rows.Remove(DataGridView301.Rows.Item(r.Index))

            Next
            Call Set_span_All("Z")

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If


    End Sub

    Private Sub DataGridView301_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEndEdit
        ' When Edit_On_New_Row returns True, none of the handling below runs for this edit.
        If Edit_On_New_Row(DataGridView301, e, AddressOf DataGridView301_CellEndEdit) Then Exit Sub
        Dim i As Short
        Dim Flg As Boolean


        If DataGridView301.CurrentCellAddress.X = 0 And DataGridView301.CurrentCellAddress.Y = 0 Then
            If Len(Trim(DataGridView301(0, 0).Value)) > 0 Then
                ' Only for the top-left cell: entering "A" there fills an empty column 1 with
                ' "A(基礎)", while an existing column 1 value is kept.
                If Not Len(Trim(DataGridView301(1, 0).Value)) > 0 Then DataGridView301(1, 0).Value = DataGridView301(0, 0).Value & "(基礎)"

            End If
        End If


        If DataGridView301.CurrentCellAddress.X = 0 Then
            Flg = False

            For i = 0 To ComboBox_GL.Items.Count - 1
                ' Both sides are trimmed, so " B2 " matches an existing item "B2" and no duplicate
                ' is added.
                If Trim(ComboBox_GL.Items(i)) = Trim(DataGridView301(0, DataGridView301.CurrentCellAddress.Y).Value) Then
                    Flg = True
                    Exit For
                End If
            Next
            ' Blank names are never added, so clearing a name cell leaves the combo list
            ' unchanged.
            If Not Flg And Len(Trim(DataGridView301(0, DataGridView301.CurrentCellAddress.Y).Value)) > 0 Then
                ComboBox_GL.Items.Add(DataGridView301(0, DataGridView301.CurrentCellAddress.Y).Value)
            End If

        End If


        Call Set_span_All("Z")

    End Sub

    Private Sub DataGridView301_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting

        ' Only row header cells (column index -1) of data rows are custom drawn; column headers
        ' and the corner cell keep default painting.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rct As Rectangle = e.CellBounds
            rct.Inflate(-2, -2)

            ' Draws the 1-based row number right-aligned, with the cell rectangle shrunk by 2
            ' pixels on each side.
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(),
                      e.CellStyle.Font, rct, e.CellStyle.ForeColor,
                      TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            ' Marks the cell as handled so default painting does not draw over the number.
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView301_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView301.MouseUp
        ' MouseButtons.Right is &H200000, so integer division gives 2 for a right click and 1 for
        ' a left click.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y


        If Button = 2 Then
            Dim pt As Point = System.Windows.Forms.Control.MousePosition

            ' With no selected cell every row command is disabled, because each one works from the
            ' current or selected rows.
            If DataGridView301.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加301ToolStripMenuItem.Enabled = False
                行コピー301ToolStripMenuItem.Enabled = False
                行貼付け301ToolStripMenuItem.Enabled = False
                行削除301ToolStripMenuItem.Enabled = False
            Else
                行追加301ToolStripMenuItem.Enabled = True
                行コピー301ToolStripMenuItem.Enabled = True
                行貼付け301ToolStripMenuItem.Enabled = True
                行削除301ToolStripMenuItem.Enabled = True
            End If

            ' Shown at the screen position of the mouse, not at the grid-relative X and Y.
            ContextMenuStrip301.Show(pt)

        End If
    End Sub

    Private Sub DataGridView301_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y
    End Sub

    Private Sub Pict1_Draw(sender As Object, e As PaintEventArgs) Handles Pict1.Paint
        Dim cx, cy As Double
        Dim p As Integer
        Dim pp(1) As Point
        Dim drawFont As System.Drawing.Font

        Dim S_size As Single = 9
        drawFont = New Font("ＭＳ ゴシック", S_size)

        cx = Pict1.Width
        cy = Pict1.Height

        'GL ----- ●
        pp(0).X = 0
        ' Worked example: with a box 200 pixels high, the green design-GL line sits at y=100 and
        ' the blue lines at y=50 and y=150, starting at x=50.
        pp(1).X = cx
        pp(0).Y = cy / 2
        pp(1).Y = pp(0).Y
        Dim pen1 As New System.Drawing.Pen(Color.Green, 1)
        pen1.DashStyle = Drawing2D.DashStyle.DashDot
        e.Graphics.DrawLine(pen1, pp(0).X, pp(0).Y, pp(1).X, pp(1).Y)
        e.Graphics.DrawString("▼設計GL", drawFont, Brushes.Black, pp(0).X, pp(0).Y - S_size)


        'GL ----- ▽
        Dim pen2 As New System.Drawing.Pen(Color.Blue, 1)
        pen2.DashStyle = Drawing2D.DashStyle.DashDot
        pp(0).X = 50
        pp(1).X = cx
        pp(0).Y = cy / 2 - 50
        pp(1).Y = pp(0).Y
        Dim x_plus As String = ""
        Dim x_mainas As String = ""

        ' Val turns "1.5" into 1.5, so "  ( 1.5 )" is appended to the upper label; a negative
        ' value goes on the lower label, and zero or non-numeric text adds nothing to either.
        If Val(sGL_Lvl.Text) > 0 Then
            x_plus = "  ( " + sGL_Lvl.Text + " )"
        ElseIf Val(sGL_Lvl.Text) < 0 Then
            x_mainas = "  ( " + sGL_Lvl.Text + " )"
        End If

        e.Graphics.DrawLine(pen2, pp(0).X, pp(0).Y, pp(1).X, pp(1).Y)
        e.Graphics.DrawString("▽設計GL対象層<" + ComboBox_GL.Text + ">" + x_plus,
                              drawFont, Brushes.Black, pp(0).X + 20, pp(0).Y - S_size)

        pp(0).Y = cy / 2 + 50
        pp(1).Y = pp(0).Y
        e.Graphics.DrawLine(pen2, pp(0).X, pp(0).Y, pp(1).X, pp(1).Y)
        e.Graphics.DrawString("▽設計GL対象層<" + ComboBox_GL.Text + ">" + x_mainas,
                              drawFont, Brushes.Black, pp(0).X + 20, pp(0).Y - S_size)


        '▽ --------- スパン

        p = 3
        ' Three dots at x=60 mark the three levels, joined by a 100-pixel vertical line from the
        ' lower blue line up to the upper one.
        pp(0).X = 60
        pp(0).Y = cy / 2
        e.Graphics.FillEllipse(Brushes.Black, pp(0).X - p, pp(0).Y - p, p * 2, p * 2)   '黒丸
        pp(0).Y = cy / 2 - 50
        e.Graphics.FillEllipse(Brushes.Black, pp(0).X - p, pp(0).Y - p, p * 2, p * 2)   '黒丸
        pp(0).Y = cy / 2 + 50
        e.Graphics.FillEllipse(Brushes.Black, pp(0).X - p, pp(0).Y - p, p * 2, p * 2)   '黒丸


        Dim pen3 As New System.Drawing.Pen(Color.Black, 1)
        pp(0).X = 60
        pp(1).X = pp(0).X
        pp(0).Y = cy / 2 + 50
        pp(1).Y = pp(0).Y - 100
        e.Graphics.DrawLine(pen3, pp(0).X, pp(0).Y, pp(1).X, pp(1).Y) 'GL○への縦線

        pp(0).X = 60
        pp(0).Y = cy / 2 - 25
        e.Graphics.DrawString("（＋）",
                              drawFont, Brushes.Red, pp(0).X + 10, pp(0).Y - S_size / 2)

        pp(0).X = 60
        pp(0).Y = cy / 2 + 25
        e.Graphics.DrawString("（－）",
                              drawFont, Brushes.Red, pp(0).X + 10, pp(0).Y - S_size / 2)

        ' Font and pens are created on every paint, so they are disposed here each time.
        drawFont.Dispose()
        pen1.Dispose()
        pen2.Dispose()
        pen3.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the same layout as Pict1_Draw, but with fixed 現況GL labels that depend on no control.
    ''' </summary>
    Private Sub Pict2_Draw(sender As Object, e As PaintEventArgs) Handles Pict2.Paint

        Dim cx, cy As Double
        Dim p As Integer
        Dim pp(1) As Point
        Dim drawFont As System.Drawing.Font

        Dim S_size As Single = 9
        drawFont = New Font("ＭＳ ゴシック", S_size)

        cx = Pict1.Width
        cy = Pict1.Height

        'GL ----- ●
        pp(0).X = 0
        pp(1).X = cx
        pp(0).Y = cy / 2
        pp(1).Y = pp(0).Y
        Dim pen1 As New System.Drawing.Pen(Color.Green, 1)
        pen1.DashStyle = Drawing2D.DashStyle.DashDot
        e.Graphics.DrawLine(pen1, pp(0).X, pp(0).Y, pp(1).X, pp(1).Y)
        e.Graphics.DrawString("▼設計GL", drawFont, Brushes.Black, pp(0).X, pp(0).Y - S_size)

        'GL ----- ▽
        Dim pen2 As New System.Drawing.Pen(Color.Blue, 1)
        pen2.DashStyle = Drawing2D.DashStyle.DashDot
        pp(0).X = 50
        pp(1).X = cx
        pp(0).Y = cy / 2 - 50
        pp(1).Y = pp(0).Y

        e.Graphics.DrawLine(pen2, pp(0).X, pp(0).Y, pp(1).X, pp(1).Y)
        e.Graphics.DrawString("▽現況GL",
                              drawFont, Brushes.Black, pp(0).X + 20, pp(0).Y - S_size)

        pp(0).Y = cy / 2 + 50
        pp(1).Y = pp(0).Y
        e.Graphics.DrawLine(pen2, pp(0).X, pp(0).Y, pp(1).X, pp(1).Y)
        e.Graphics.DrawString("▽現況GL",
                              drawFont, Brushes.Black, pp(0).X + 20, pp(0).Y - S_size)


        '▽ --------- スパン
        p = 3
        pp(0).X = 60
        pp(0).Y = cy / 2
        e.Graphics.FillEllipse(Brushes.Black, pp(0).X - p, pp(0).Y - p, p * 2, p * 2)   '黒丸
        pp(0).Y = cy / 2 - 50
        e.Graphics.FillEllipse(Brushes.Black, pp(0).X - p, pp(0).Y - p, p * 2, p * 2)   '黒丸
        pp(0).Y = cy / 2 + 50
        e.Graphics.FillEllipse(Brushes.Black, pp(0).X - p, pp(0).Y - p, p * 2, p * 2)   '黒丸

        Dim pen3 As New System.Drawing.Pen(Color.Black, 1)
        pp(0).X = 60
        pp(1).X = pp(0).X
        pp(0).Y = cy / 2 + 50
        pp(1).Y = pp(0).Y - 100
        e.Graphics.DrawLine(pen3, pp(0).X, pp(0).Y, pp(1).X, pp(1).Y) 'GL○への縦線

        pp(0).X = 60
        pp(0).Y = cy / 2 - 25
        e.Graphics.DrawString("（＋）",
                              drawFont, Brushes.Red, pp(0).X + 10, pp(0).Y - S_size / 2)

        pp(0).X = 60
        pp(0).Y = cy / 2 + 25
        e.Graphics.DrawString("（－）",
                              drawFont, Brushes.Red, pp(0).X + 10, pp(0).Y - S_size / 2)

        drawFont.Dispose()
        pen1.Dispose()
        pen2.Dispose()
        pen3.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the message in an OK-only box titled taitl; both parameters are untyped ByRef.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)

        MsgBox(message, MsgBoxStyle.OkOnly, taitl)


    End Sub


    Private Sub Set_span_All(hou As String)
        Dim f As Integer
        Dim topan As Double = 0

        ' Only "Z" is handled; any other value leaves Label_z unchanged.
        Select Case hou
            Case "Z"
                ' Val reads leading numbers only, so "12m" adds 12 and text with no leading number
                ' adds 0.
                For f = 0 To DataGridView301.RowCount - 1
                    If Len(Trim(DataGridView301(2, f).Value)) > 0 Then
                        topan = topan + Val(DataGridView301(2, f).Value)
                    End If
                Next
                ' Format "#,##0" rounds to a whole number with thousands separators, so a total of
                ' 1234.6 shows as "1,235".
                Label_z.Text = "● Zｽﾊﾟﾝの合計＝ " + Format(topan, "#,##0")


        End Select

    End Sub

End Class
