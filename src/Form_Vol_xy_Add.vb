''' <summary>
''' Edits two three-column tables of spans, one for the X direction and one for the Y direction,
''' each shown in its own grid and stored as a text file in the current data folder. On load the
''' form reads rc_vol_x.dat and rc_vol_y.dat into the grids and shows the sum of column 1 of each
''' grid in a label, and every edit, paste or delete recomputes that sum. Right-clicking a grid
''' opens a menu to insert a blank row, copy the selected rows into a per-grid buffer, insert the
''' buffered rows at the current row, or delete the selected rows, which also leaves them in the
''' buffer. When the form closes, both grids are written back over their files, and Menu_Rock_On and
''' Menu_Rock_Off bracket the form's lifetime.
''' </summary>
Public Class Form_Vol_xy_Add
    ''' <summary>
    ''' Used both as the start of the window title and as the caption of every message box shown by
    ''' this form.
    ''' </summary>
    Dim Taitol As String = "ﾌﾚｰﾑ編集"
    Dim Data_path_x As String = ""
    Dim Data_path_y As String = ""
    Dim Data_path_g As String = ""
    '****** X_MaxGrid *****81
    Dim Grid_x_Col_n As Short = 2   '配列は0ｽﾀｰﾄ
    ''' <summary>
    ''' Number of rows held in the X copy buffer; paste refuses to run while it is zero or less.
    ''' </summary>
    Dim DataGrid_x_Select_n As Integer
    ''' <summary>
    ''' X copy buffer indexed (column, row), with columns 0 to Grid_x_Col_n; it is sized with one
    ''' spare row beyond the count because ReDim takes upper bounds.
    ''' </summary>
    Dim DataGrid_x_Select_y(,) As String
    ''' <summary>
    ''' Column and row of the X grid's current cell, refreshed each time a cell is entered.
    ''' </summary>
    Dim DataGrid_x_Cell_X As Integer  '現在のcurrent位置
    Dim DataGrid_x_Cell_Y As Integer  '現在のcurrent位置
    '//////// X_MaxGrid //////////

    '****** Y_MaxGrid *****81
    Dim Grid_y_Col_n As Short = 2   '配列は0ｽﾀｰﾄ
    ''' <summary>
    ''' Y-grid counterparts of the X buffer fields above, used the same way by the Y menu handlers.
    ''' </summary>
    Dim DataGrid_y_Select_n As Integer
    Dim DataGrid_y_Select_y(,) As String
    Dim DataGrid_y_Cell_X As Integer  '現在のcurrent位置
    Dim DataGrid_y_Cell_Y As Integer  '現在のcurrent位置
    '//////// Y_MaxGrid //////////


    Private Sub Form_Vol_xy_Add_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form is made visible before the grids are set up and filled.
        Me.Visible = True
        ' The title combines this form's caption with the shared data folder and data name.
        Me.Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off
        ' Paired with Menu_Rock_Off in FormClosed, so the two calls bracket the time this form is
        ' open.
        Menu_Rock_On()

        '****** max_X_Grid *****************************
        Dim Col As Short

        ' Columns 0 through Grid_x_Col_n are made unsortable, so the order on screen is the order
        ' Put_Data writes to the file.
        For Col = 0 To Grid_x_Col_n
            DataGridView_x.Columns(Col).SortMode = DataGridViewColumnSortMode.NotSortable               'ｿｰﾄ禁止
            DataGridView_x.Columns(Col).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter       'ヘッダーの位置
            DataGridView_x.Columns(Col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter       'プリント項目のの位置 
        Next

        '行番色
        DataGridView_x.Columns(0).DefaultCellStyle.BackColor = Color.LightYellow
        '******//// max_X_Grid //////////////////////////


        '****** max_Y_Grid *****************************
        For Col = 0 To Grid_y_Col_n
            DataGridView_y.Columns(Col).SortMode = DataGridViewColumnSortMode.NotSortable               'ｿｰﾄ禁止
            DataGridView_y.Columns(Col).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter       'ヘッダーの位置
            DataGridView_y.Columns(Col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter       'プリント項目のの位置 
        Next

        '行番色
        DataGridView_y.Columns(0).DefaultCellStyle.BackColor = Color.LightYellow
        '******//// max_Y_Grid //////////////////////////

        Data_path_x = Data_Dir & "\rc_vol_x.dat"
        ' The paths must be set before Get_Data, which reads them; Set_span_All then runs on the
        ' loaded rows so the labels start correct.
        Data_path_y = Data_Dir & "\rc_vol_y.dat"
        '---- データGET--
        Get_Data()
        Set_span_All("X")
        Set_span_All("Y")
    End Sub

    Private Sub Form_Vol_xy_Add_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Saving happens on every close with no confirmation, so whatever the grids hold at that
        ' moment replaces both files.
        Put_Data()                                                     '---- データPUT--
        Menu_Rock_Off()
    End Sub

    ''' <summary>
    ''' Writes each grid to its file, one line per row, with the trimmed cells of columns 0 to 2
    ''' joined by Ele_k.
    ''' </summary>
    Private Sub Put_Data()
        Dim ta As String = ""

        ' Output mode truncates the file, so rows removed from the grid are gone from the file
        ' too.
        FileOpen(101, Data_path_x, OpenMode.Output)
        Dim i As Short
        Dim j As Short
        For i = 0 To (DataGridView_x.RowCount - 1)
            ' Rows whose column 0 is blank, including the grid's empty new-entry row, are not
            ' written; Get_Data skips such lines as well, so the two stay consistent.
            If Len(Trim(DataGridView_x.Item(0, i).Value)) > 0 Then 'スペース挿入
                ta = Trim(DataGridView_x.Item(0, i).Value)
                For j = 1 To Grid_x_Col_n
                    ' For cells "1", "6000" and "A" the line becomes "1" & Ele_k & "6000" & Ele_k
                    ' & "A".
                    ta = ta & Ele_k & Trim(DataGridView_x.Item(j, i).Value)
                Next
                '------- データ書込 ---------
                PrintLine(101, ta)
            End If
        Next
        FileClose(101)                                           ''---- ﾌｧｲﾙのｸﾛｰｽﾞ


        ' The Y grid is written the same way; ta is reset only for clarity, since each written row
        ' reassigns it from column 0.
        FileOpen(101, Data_path_y, OpenMode.Output)
        ta = ""
        For i = 0 To (DataGridView_y.RowCount - 1)
            If Len(Trim(DataGridView_y.Item(0, i).Value)) > 0 Then 'スペース挿入
                ta = Trim(DataGridView_y.Item(0, i).Value)
                For j = 1 To Grid_y_Col_n
                    ta = ta & Ele_k & Trim(DataGridView_y.Item(j, i).Value)
                Next
                '------- データ書込 ---------
                PrintLine(101, ta)
            End If
        Next
        FileClose(101)                                           ''---- ﾌｧｲﾙのｸﾛｰｽﾞ

    End Sub

    ''' <summary>
    ''' Loads each file line by line into its grid, but only if the file exists and is not empty; a
    ''' missing or empty file leaves that grid blank.
    ''' </summary>
    Private Sub Get_Data()
        '-------------  主ファイル -------------------------------
        Dim i As Short

        Dim adrs As Integer

        ' The parse buffer has slots 0 to 15, although only the first Grid_x_Col_n + 1 fields
        ' reach the grid.
        Const max_col As Short = 15 '（配列ＭＡＸ）
        Dim line_bff() As Object

        If Len(Dir(Data_path_x)) > 0 Then
            If FileLen(Data_path_x) > 0 Then
                '---- ファイルオープン入力モード ----
                FileOpen(1, Data_path_x, OpenMode.Input)
                '---- ｶﾗﾑ数（表示替数としても使用 -12を0としてｶｳﾝﾄ）-----
                Dim l_count As Short = max_col '行項目数ｾｯﾄ
                ReDim line_bff(l_count)
                Dim strLine As String = ""
                adrs = 0
                '---- データー読み込み（１行読込み） ----
                Do Until EOF(1)
                    strLine = LineInput(1) '１行読込み
                    ' The buffer is re-created for each line so fields left over from a longer
                    ' earlier line cannot leak into a shorter one.
                    ReDim line_bff(l_count)
                    ' Line_Analysis_IO fills line_bff from strLine, using l_count as the buffer
                    ' size.
                    Call Line_Analysis_IO(strLine, line_bff, l_count)
                    ' Lines whose first field is blank are dropped and do not take a grid row.
                    If Len(Trim(line_bff(0))) > 0 Then
                        DataGridView_x.Rows.Add()
                        For i = 0 To Grid_x_Col_n
                            ' adrs counts the rows added so far, so it addresses the row just
                            ' added when the grid held no data rows before loading.
                            DataGridView_x.Item(i, adrs).Value() = line_bff(i)
                        Next
                        adrs = adrs + 1
                    End If
                Loop

                FileClose(1)
            End If

        End If

        '-------------  主ファイル -------------------------------
        If Len(Dir(Data_path_y)) > 0 Then
            Const max_col1 As Short = 15 '（配列ＭＡＸ）
            Dim line_bff1() As Object
            ' Same steps as for the X file, into the Y grid with a separate buffer.
            If FileLen(Data_path_y) > 0 Then
                '---- ファイルオープン入力モード ----
                FileOpen(1, Data_path_y, OpenMode.Input)
                '---- ｶﾗﾑ数（表示替数としても使用 -12を0としてｶｳﾝﾄ）-----
                Dim l_count As Short = max_col1 '行項目数ｾｯﾄ
                ReDim line_bff1(l_count)
                Dim strLine As String = ""
                adrs = 0
                '---- データー読み込み（１行読込み） ----
                Do Until EOF(1)
                    strLine = LineInput(1) '１行読込み
                    ReDim line_bff1(l_count)
                    Call Line_Analysis_IO(strLine, line_bff1, l_count)
                    If Len(Trim(line_bff1(0))) > 0 Then
                        DataGridView_y.Rows.Add()
                        For i = 0 To Grid_y_Col_n
                            DataGridView_y.Item(i, adrs).Value() = line_bff1(i)
                        Next
                        adrs = adrs + 1
                    End If
                Loop

                FileClose(1)
            End If

        End If
    End Sub

    '------------ 行追加 --------------------------
    Private Sub 行追加_xToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加_xToolStripMenuItem.Click
        ' Inserts an empty row at the current cell's row index, pushing that row and the ones
        ' below it down by one.
        DataGridView_x.Rows.Insert(DataGridView_x.CurrentCell.RowIndex)
    End Sub
    '------------ 行コピー --------------------------
    Private Sub 行コピー_xToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー_xToolStripMenuItem.Click
        ' The buffer count is the number of selected rows, and the loop stores the rows in the
        ' order SelectedRows returns them.
        DataGrid_x_Select_n = DataGridView_x.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid_x_Select_y(Grid_x_Col_n, DataGrid_x_Select_n)

        Dim n As Short
        Dim m As Short = 0
        '------　選択の行を配列に格納　-------
        For Each row As DataGridViewRow In DataGridView_x.SelectedRows
            For n = 0 To Grid_x_Col_n
                DataGrid_x_Select_y(n, m) = DataGridView_x(n, row.Index).Value()
            Next
            m += 1
        Next
    End Sub
    '------------ 行貼付(挿入) --------------------------
    Private Sub 行貼付け_xToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け_xToolStripMenuItem.Click
        ' Guards against a paste before any copy or after a delete that removed nothing.
        If DataGrid_x_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes pastes; No exits at once and Cancel falls through the If, so both leave the
        ' grid unchanged.
        If ans = MsgBoxResult.Yes Then
            Dim col As Short
            Dim n As Short
            Dim n_current As Integer = 0    'x.VB固定　現在のカーソル行数　＋0行　挿入
            n_current = DataGridView_x.CurrentCell.RowIndex
            ' The buffer is walked from its last entry to its first, and each row is inserted just
            ' below the one before it; with three entries and the cursor on row 5, entry 2 lands
            ' on row 5, entry 1 on row 6 and entry 0 on row 7.
            For n = DataGrid_x_Select_n - 1 To 0 Step -1
                DataGridView_x.Rows.Insert(n_current)
                For col = 0 To Grid_x_Col_n
                    DataGridView_x(col, n_current).Value = DataGrid_x_Select_y(col, n)
                Next
                n_current += 1
            Next
            ' Pasted rows change the column 1 values, so the X total is recomputed.
            Set_span_All("X")
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    '---------- 選択行の削除 ---------------
    Private Sub 行削除_xToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除_xToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' The buffer is refilled before removal, so a delete works like a cut and the removed
            ' rows can be pasted back.
            DataGrid_x_Select_n = DataGridView_x.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid_x_Select_y(Grid_x_Col_n, DataGrid_x_Select_n)

            Dim col As Integer
            Dim m As Integer = 0
            '------　選択の行を配列に格納　-------
            On Error Resume Next
            ' The On Error Resume Next above makes any error inside this loop skip to the next
            ' statement instead of stopping the handler.
            For Each row As DataGridViewRow In DataGridView_x.SelectedRows
                ' The empty new-entry row is skipped because the grid does not allow it to be
                ' removed.
                If row.IsNewRow Then Continue For
                For col = 0 To Grid_x_Col_n
                    DataGrid_x_Select_y(col, m) = DataGridView_x(col, row.Index).Value()
                Next
                m += 1
                'シングル・カラー削除
                DataGridView_x.Rows.Remove(DataGridView_x.Rows(row.Index))
            Next
            ' The count is replaced by the number of rows actually stored, which is lower than the
            ' selection count when the new-entry row was selected.
            DataGrid_x_Select_n = m
            Set_span_All("X")
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    Private Sub DataGridView_x_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView_x.CellPainting
        ' Only row-header cells of data rows are handled: column index -1 marks the header, and
        ' the column header row has a row index of -1.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            ' The default look is drawn first, then the row number is drawn over it.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim newRect As New Rectangle(e.CellBounds.X, _
                                         e.CellBounds.Y, _
                                         e.CellBounds.Width, _
                                         e.CellBounds.Height)
            ' Shrinking the rectangle by 2 pixels on each side keeps the number off the cell
            ' border.
            newRect.Inflate(-2, -2)

            ' Numbers are 1-based, so row index 0 shows "1", drawn right-aligned and vertically
            ' centred.
            TextRenderer.DrawText(e.Graphics, _
                                  (e.RowIndex + 1).ToString(), _
                                  e.CellStyle.Font, _
                                  newRect, _
                                  e.CellStyle.ForeColor, _
                                  TextFormatFlags.Right Or _
                                      TextFormatFlags.VerticalCenter)

            ' Setting Handled stops the grid from painting the header again over the number.
            e.Handled = True

        End If
    End Sub
    Private Sub DataGridView_x_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView_x.MouseUp
        ' MouseButtons.Right is &H200000, so dividing by &H100000 gives 2 for a right click and 1
        ' for a left click.
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Keys.Shift is &H10000, so this gives 1 when only Shift is held.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        '右クリック
        If (Button = 2) Then
            ' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show expects.
            Dim clickPoint As Point = MousePosition  'マウスカーソルの座標を取得
            '選択がない
            If (DataGridView_x.GetCellCount(DataGridViewElementStates.Selected)) <= 0 Then
                行追加_xToolStripMenuItem.Enabled = False
                行コピー_xToolStripMenuItem.Enabled = False
                行貼付け_xToolStripMenuItem.Enabled = False
                行削除_xToolStripMenuItem.Enabled = False
            Else
                行追加_xToolStripMenuItem.Enabled = True
                行コピー_xToolStripMenuItem.Enabled = True
                行貼付け_xToolStripMenuItem.Enabled = True
                行削除_xToolStripMenuItem.Enabled = True
            End If
            ' The four menu items are enabled only when at least one cell is selected; otherwise
            ' the menu still opens with every item disabled.
            ContextMenuStrip_x.Show(clickPoint)    'ポップアップメニューを表示
        End If
    End Sub
    Private Sub DataGridView_x_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_x.CellEnter
        ' The X and Y fields hold the column and row of the current cell.
        DataGrid_x_Cell_X = DataGridView_x.CurrentCellAddress.X '< --現在のcurrent位置
        DataGrid_x_Cell_Y = DataGridView_x.CurrentCellAddress.Y '< --現在のcurrent位置
    End Sub

    '------------ 行追加 --------------------------
    Private Sub 行追加_yToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加_yToolStripMenuItem.Click
        ' The Y-grid menu handlers below mirror the X ones step by step, using the Y buffer, the Y
        ' grid and Label_y.
        DataGridView_y.Rows.Insert(DataGridView_y.CurrentCell.RowIndex)
    End Sub
    '------------ 行コピー --------------------------
    Private Sub 行コピー_yToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー_yToolStripMenuItem.Click
        DataGrid_y_Select_n = DataGridView_y.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid_y_Select_y(Grid_y_Col_n, DataGrid_y_Select_n)

        Dim n As Short
        Dim m As Short = 0
        '------　選択の行を配列に格納　-------
        For Each row As DataGridViewRow In DataGridView_y.SelectedRows
            For n = 0 To Grid_y_Col_n
                DataGrid_y_Select_y(n, m) = DataGridView_y(n, row.Index).Value()
            Next
            m += 1
        Next
    End Sub
    '------------ 行貼付(挿入) --------------------------
    Private Sub 行貼付け_yToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け_yToolStripMenuItem.Click

        If DataGrid_y_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Dim col As Short
            Dim n As Short
            Dim n_current As Integer = 0    'x.VB固定　現在のカーソル行数　＋0行　挿入
            n_current = DataGridView_y.CurrentCell.RowIndex
            ' Same reverse walk as the X paste, so buffer entry Select_n - 1 ends up on the
            ' current row.
            For n = DataGrid_y_Select_n - 1 To 0 Step -1
                DataGridView_y.Rows.Insert(n_current)
                For col = 0 To Grid_y_Col_n
                    DataGridView_y(col, n_current).Value = DataGrid_y_Select_y(col, n)
                Next
                n_current += 1
            Next
            Set_span_All("Y")
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    '---------- 選択行の削除 ---------------
    Private Sub 行削除_yToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除_yToolStripMenuItem.Click
        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DataGrid_y_Select_n = DataGridView_y.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid_y_Select_y(Grid_y_Col_n, DataGrid_y_Select_n)

            Dim col As Integer
            Dim m As Integer = 0
            '------　選択の行を配列に格納　-------
            On Error Resume Next
            For Each row As DataGridViewRow In DataGridView_y.SelectedRows
                If row.IsNewRow Then Continue For
                For col = 0 To Grid_y_Col_n
                    DataGrid_y_Select_y(col, m) = DataGridView_y(col, row.Index).Value()
                Next
                m += 1
                'シングル・カラー削除
                DataGridView_y.Rows.Remove(DataGridView_y.Rows(row.Index))
            Next
            ' As with X, the count is set to the rows actually removed and stored, so a later
            ' paste restores exactly those.
            DataGrid_y_Select_n = m
            Set_span_All("Y")
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub
    Private Sub DataGridView_y_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView_y.CellPainting
        ' Draws 1-based row numbers in the Y row headers, as for the X grid.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim newRect As New Rectangle(e.CellBounds.X, _
                                         e.CellBounds.Y, _
                                         e.CellBounds.Width, _
                                         e.CellBounds.Height)
            newRect.Inflate(-2, -2)

            TextRenderer.DrawText(e.Graphics, _
                                  (e.RowIndex + 1).ToString(), _
                                  e.CellStyle.Font, _
                                  newRect, _
                                  e.CellStyle.ForeColor, _
                                  TextFormatFlags.Right Or _
                                      TextFormatFlags.VerticalCenter)

            e.Handled = True

        End If
    End Sub
    Private Sub DataGridView_y_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView_y.MouseUp
        ' Same button and modifier decoding as in the X MouseUp handler.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        '右クリック
        If (Button = 2) Then
            Dim clickPoint As Point = MousePosition  'マウスカーソルの座標を取得
            '選択がない
            If (DataGridView_y.GetCellCount(DataGridViewElementStates.Selected)) <= 0 Then
                行追加_yToolStripMenuItem.Enabled = False
                行コピー_yToolStripMenuItem.Enabled = False
                行貼付け_yToolStripMenuItem.Enabled = False
                行削除_yToolStripMenuItem.Enabled = False
            Else
                行追加_yToolStripMenuItem.Enabled = True
                行コピー_yToolStripMenuItem.Enabled = True
                行貼付け_yToolStripMenuItem.Enabled = True
                行削除_yToolStripMenuItem.Enabled = True
            End If
            ContextMenuStrip_y.Show(clickPoint)    'ポップアップメニューを表示
        End If
    End Sub
    Private Sub DataGridView_y_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_y.CellEnter
        DataGrid_y_Cell_X = DataGridView_y.CurrentCellAddress.X '< --現在のcurrent位置
        DataGrid_y_Cell_Y = DataGridView_y.CurrentCellAddress.Y '< --現在のcurrent位置
    End Sub
    ''' <summary>
    ''' Shows message with an OK button and taitl as its caption.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

    '--------------------  現在値が変更されたとき -----------------------------------------------------
    Private Sub DataGridView_x_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_x.CellEndEdit
        ' Edit_On_New_Row receives the grid, the event data and this handler; when it returns True
        ' the total is not recomputed.
        If Edit_On_New_Row(DataGridView_x, e, AddressOf DataGridView_x_CellEndEdit) Then Exit Sub
        Set_span_All("X")
    End Sub

    '--------------------  現在値が変更されたとき -----------------------------------------------------
    Private Sub DataGridView_y_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_y.CellEndEdit
        ' Same as the X handler, for the Y grid.
        If Edit_On_New_Row(DataGridView_y, e, AddressOf DataGridView_y_CellEndEdit) Then Exit Sub
        Set_span_All("Y")
    End Sub

    '============================== データ　スパン　集計  =======================================================
    Private Sub Set_span_All(ByVal hou As String)
        Dim i As Integer
        ' Starts at 0.00, so the total is a Double.
        Dim tot_spn = 0.00
        ' Only "X" and "Y" are handled; any other value changes neither label.
        Select Case hou
            Case "X"
                For i = 0 To DataGridView_x.RowCount - 1
                    ' Blank or empty cells, including those of the new-entry row, are skipped.
                    If Len(Trim(DataGridView_x.Item(1, i).Value)) > 0 Then
                        ' Val reads only the leading number, so "3000" gives 3000, "12abc" gives
                        ' 12, "1,500" gives 1, and text with no leading number adds 0.
                        tot_spn += Val(DataGridView_x.Item(1, i).Value)
                    End If
                Next
                ' "#,##0" rounds to a whole number with thousands separators; 3000 plus 4500 is
                ' shown as "7,500".
                Label_x.Text = "● Xｽﾊﾟﾝの合計＝ " & Format(tot_spn, "#,##0")
            Case "Y"
                For i = 0 To DataGridView_y.RowCount - 1
                    If Len(Trim(DataGridView_y.Item(1, i).Value)) > 0 Then
                        tot_spn += Val(DataGridView_y.Item(1, i).Value)
                    End If
                Next
                ' Same display format for the Y total.
                Label_y.Text = "● Yｽﾊﾟﾝの合計＝ " & Format(tot_spn, "#,##0")
        End Select


    End Sub


End Class
