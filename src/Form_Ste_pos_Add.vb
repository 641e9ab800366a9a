''' <summary>
''' Edits the default steel materials, bolt length allowances and gusset plate settings, plus a
''' per-floor list of joint values. On load, the form fills three grids and two text boxes from
''' shared globals after Get_Steel_pos_Add runs, fills a pick list from a master file, and builds
''' the fourth grid from two data files. Put_data writes every grid and box back to two files. It
''' runs when the form closes and each time either gusset plate text box loses focus. The menu lock
''' taken on load is released on close, and List_tab1_Click writes into whichever cell of the first
''' grid was last entered.
''' </summary>
Public Class Form_Ste_pos_Add
    ''' <summary>
    ''' Window caption prefix, combined with the data folder and data name on load.
    ''' </summary>
    Dim Taitol As String = "鉄骨材料"
    ''' <summary>
    ''' Output file for materials, bolts and gusset plate values; Put_data overwrites it completely.
    ''' </summary>
    Dim Data_path As String
    ''' <summary>
    ''' Joint file: read twice on load to fill column 1 of the fourth grid, and rewritten from that
    ''' grid by Put_data.
    ''' </summary>
    Dim Data_path_setu As String
    '
    Dim tab1_pos As Short                        'タブNo（０始まり）
    ''' <summary>
    ''' The loops in Set_DataGrid_Format run 0 To this value inclusive, so the first grid needs
    ''' Grid1_Col_n + 1 designer columns (here one).
    ''' </summary>
    Dim Grid1_Col_n As Short = 0                    '列数（０始まり）
    ''' <summary>
    ''' Set_DataGrid_Format sets RowCount to this value + 1 (eight rows, 0..7), but only rows 0..6
    ''' get labels and values, and Put_data saves rows 0..6. List_tab1_Click stops moving down at
    ''' this row.
    ''' </summary>
    Dim Grid1_Row_n As Short = 7                    '行数（０始まり）
    ''' <summary>
    ''' Column and row of the last cell entered in the first grid, set by DataGridView1_CellEnter
    ''' and used as the target of List_tab1_Click.
    ''' </summary>
    Dim Grid1_Cell_X As Integer
    Dim Grid1_Cell_Y As Integer
    '
    Dim Grid2_Col_n As Short = 2                    '列数（０始まり）
    ''' <summary>
    ''' Six rows result (0..6). Only rows 0..4 carry the M12..M24 sizes, and Put_data writes rows 0
    ''' To Grid2_Row_n - 1.
    ''' </summary>
    Dim Grid2_Row_n As Short = 5                    '行数（０始まり）
    Dim Grid2_Cell_X As Integer
    Dim Grid2_Cell_Y As Integer
    '
    Dim Grid3_Col_n As Short = 3                    '列数（０始まり）
    ''' <summary>
    ''' Four columns (0..3) and six rows. Put_data bounds this grid's rows by Grid2_Row_n - 1, which
    ''' is also 4.
    ''' </summary>
    Dim Grid3_Row_n As Short = 5                    '行数（０始まり）
    Dim Grid3_Cell_X As Integer
    Dim Grid3_Cell_Y As Integer
    '
    Dim Grid4_Col_n As Short = 2                    '列数（０始まり）
    Dim Grid4_Cell_X As Integer
    Dim Grid4_Cell_Y As Integer
    '
    Private Sub Form_Ste_pos_Add_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Shows the form before the grids are filled.
        Visible = True
        Text = Taitol & "／" & Data_Dir & "　　≪" & Data_Nam & "≫"
        ImeMode = Windows.Forms.ImeMode.Off

        ' Paired with Menu_Rock_Off in the FormClosed handler.
        Menu_Rock_On()

        Data_path = Data_Dir & "\Steel_zai.dat"
        Data_path_setu = Data_Dir & "\Ste_setu.dat"

        ' Must run before the Item assignments below, because it sets the row counts those fixed
        ' indexes depend on.
        Set_DataGrid_Format()                       'コラムヘッダー＆各行のタイトル

        Call Get_Steel_pos_Add()

        ' Row order follows the row headers set in Set_DataGrid_Format: section steel, square
        ' tube, pipe, light gauge, plate, HTB, anchor bolt.
        DataGridView1.Item(0, 0).Value = Steel_kat_zai
        DataGridView1.Item(0, 1).Value = Steel_box_zai
        DataGridView1.Item(0, 2).Value = Steel_pip_zai
        DataGridView1.Item(0, 3).Value = Steel_kei_zai
        DataGridView1.Item(0, 4).Value = Steel_pl_zai
        DataGridView1.Item(0, 5).Value = Steel_htb_zai
        DataGridView1.Item(0, 6).Value = Steel_ank_zai
        '
        DataGridView2.Item(0, 0).Value = Bolt_jis_M12
        DataGridView2.Item(0, 1).Value = Bolt_jis_M16
        DataGridView2.Item(0, 2).Value = Bolt_jis_M20
        DataGridView2.Item(0, 3).Value = Bolt_jis_M22
        DataGridView2.Item(0, 4).Value = Bolt_jis_M24
        '
        DataGridView2.Item(1, 0).Value = Bolt_s10t_M12
        DataGridView2.Item(1, 1).Value = Bolt_s10t_M16
        DataGridView2.Item(1, 2).Value = Bolt_s10t_M20
        DataGridView2.Item(1, 3).Value = Bolt_s10t_M22
        DataGridView2.Item(1, 4).Value = Bolt_s10t_M24
        '
        DataGridView2.Item(2, 0).Value = Bolt_M12
        DataGridView2.Item(2, 1).Value = Bolt_M16
        DataGridView2.Item(2, 2).Value = Bolt_M20
        DataGridView2.Item(2, 3).Value = Bolt_M22
        DataGridView2.Item(2, 4).Value = Bolt_M24
        '
        Blt_mekki_zai.Text = Bolt_def_mekki
        Gpl_clr.Text = Gpl_def_clr
        Gpl_you.Text = Gpl_def_you

        ' Four gusset plate columns (two pairs of _e/_p values) by the same five bolt sizes.
        DataGridView3.Item(0, 0).Value = Gpl_ret_e_M12
        DataGridView3.Item(0, 1).Value = Gpl_ret_e_M16
        DataGridView3.Item(0, 2).Value = Gpl_ret_e_M20
        DataGridView3.Item(0, 3).Value = Gpl_ret_e_M22
        DataGridView3.Item(0, 4).Value = Gpl_ret_e_M24
        '
        DataGridView3.Item(1, 0).Value = Gpl_ret_p_M12
        DataGridView3.Item(1, 1).Value = Gpl_ret_p_M16
        DataGridView3.Item(1, 2).Value = Gpl_ret_p_M20
        DataGridView3.Item(1, 3).Value = Gpl_ret_p_M22
        DataGridView3.Item(1, 4).Value = Gpl_ret_p_M24
        '
        DataGridView3.Item(2, 0).Value = Gpl_dan_e_M12
        DataGridView3.Item(2, 1).Value = Gpl_dan_e_M16
        DataGridView3.Item(2, 2).Value = Gpl_dan_e_M20
        DataGridView3.Item(2, 3).Value = Gpl_dan_e_M22
        DataGridView3.Item(2, 4).Value = Gpl_dan_e_M24
        '
        DataGridView3.Item(3, 0).Value = Gpl_dan_p_M12
        DataGridView3.Item(3, 1).Value = Gpl_dan_p_M16
        DataGridView3.Item(3, 2).Value = Gpl_dan_p_M20
        DataGridView3.Item(3, 3).Value = Gpl_dan_p_M22
        DataGridView3.Item(3, 4).Value = Gpl_dan_p_M24
        '
        Dim Col_max As Short = 20               '最大列数
        Dim Moji_wk1(Col_max) As Object
        Dim Data_pass As String


        Data_pass = Data_Dir & "\mas_Steel_Zsyu.dat"

        ' Dir returns an empty string when the file is absent. Absent and zero-length files are
        ' both skipped, leaving the pick list empty.
        If Len(Dir(Data_pass, FileAttribute.Normal)) > 0 Then
            If FileLen(Data_pass) <= 0 Then

            Else
                '----------------------参照ファイルＯＰＥＮ処理-----------------------------
                FileOpen(1, Data_pass, OpenMode.Input)
                '------------------------------------------------------------------------
                Dim Moji_line As String = ""
                Do Until EOF(1)         ' ファイルの終わりを調べる
                    ' １行読み込み
                    Moji_line = LineInput(1)

                    ' Re-dimensioning clears the array each pass, so fields from a longer earlier
                    ' line cannot carry over into a shorter one.
                    ReDim Moji_wk1(Col_max)
                    '-------------------------------------------------------------------------------
                    Call Line_Analysis_IO(Moji_line, Moji_wk1, Col_max)
                    '-------------------------------------------------------------------------------
                    If Len(Trim(Moji_wk1(0))) > 0 Then
                        List_tab1.Items.Add(Moji_wk1(0))
                    End If
                Loop
                FileClose(1)
            End If
        End If

        tab1_pos = 0                    '選択タブ№

        '----------------------コンクリート数量表-----------------------------
        Dim tate_data_pass As String = Data_Dir & "\rc_vol_z.dat"             'データフォルダ

        If Len(Dir(tate_data_pass, FileAttribute.Normal)) > 0 Then
            If FileLen(tate_data_pass) <= 0 Then

            Else
                '----------------------参照ファイルＯＰＥＮ処理-----------------------------
                FileOpen(1, tate_data_pass, OpenMode.Input)
                '------------------------------------------------------------------------
                Dim Mozi_line As String = ""
                Dim Pos_row As Integer = 0              '層名の行№
                Do Until EOF(1)         ' ファイルの終わりを調べる
                    ' １行読み込み
                    Mozi_line = LineInput(1)

                    ReDim Moji_wk1(Col_max)
                    '-------------------------------------------------------------------------------
                    Call Line_Analysis_IO(Mozi_line, Moji_wk1, Col_max)
                    '-------------------------------------------------------------------------------
                    If Len(Trim(Moji_wk1(0))) > 0 Then
                        DataGridView4.Rows.Add()
                        DataGridView4.Item(0, Pos_row).Value = Moji_wk1(0)
                        Pos_row = Pos_row + 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
        '---------------------------------------------------------------------

        '------------------------節-------------------------------------------------
        Dim setu_no_wk As Integer = 0
        Dim setu_col2() As String
        ReDim setu_col2(setu_no_wk)

        If Len(Dir(Data_path_setu, FileAttribute.Normal)) > 0 Then
            If FileLen(Data_path_setu) <= 0 Then

            Else
                '----------------------参照ファイルＯＰＥＮ処理-----------------------------
                FileOpen(1, Data_path_setu, OpenMode.Input)
                '------------------------------------------------------------------------
                Dim Moji_line As String = ""
                Do Until EOF(1)         ' ファイルの終わりを調べる
                    ' １行読み込み
                    Moji_line = LineInput(1)

                    ReDim Moji_wk1(Col_max)
                    '-------------------------------------------------------------------------------
                    Call Line_Analysis_IO(Moji_line, Moji_wk1, Col_max)
                    '-------------------------------------------------------------------------------
                    If Len(Trim(Moji_wk1(1))) > 0 Then
                        setu_no_wk = setu_no_wk + 1
                    End If
                Loop
                ' Turns the count into an upper bound. With zero matches it stays 0, so setu_col2
                ' keeps one empty element.
                If setu_no_wk > 0 Then setu_no_wk = setu_no_wk - 1
                ReDim setu_col2(setu_no_wk)
                '-------------------------------------------------------------------------------
                Dim Pos_row As Integer = 0              '層名の行№
                ' Moves back to the first byte so the second pass sees the same lines the count
                ' was taken from.
                Seek(1, 1)      '１行目から読む
                Do Until EOF(1)         ' ファイルの終わりを調べる
                    ' １行読み込み
                    Moji_line = LineInput(1)

                    ReDim Moji_wk1(Col_max)
                    '-------------------------------------------------------------------------------
                    Call Line_Analysis_IO(Moji_line, Moji_wk1, Col_max)
                    '-------------------------------------------------------------------------------
                    If Len(Trim(Moji_wk1(1))) > 0 Then
                        setu_col2(Pos_row) = Moji_wk1(2)
                        Pos_row = Pos_row + 1
                    End If
                Loop
                FileClose(1)
            End If
        End If

        ' Copies joint values into column 1 by row index, up to setu_no_wk. Example: 5 grid rows
        ' and 3 joint lines fill rows 0..2 and leave rows 3..4 unchanged. If the joint file is
        ' missing or empty, row 0 gets the unset element setu_col2(0).
        For row As Integer = 0 To DataGridView4.RowCount - 1
            If row > setu_no_wk Then
            Else
                DataGridView4.Item(1, row).Value = setu_col2(row)
            End If

        Next row


        '---------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Saves before releasing the menu lock, so every close rewrites both data files.
    ''' </summary>
    Private Sub Form_Ste_pos_Add_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Put_data()
        Menu_Rock_Off()                 'ﾒﾆｭｰ＆ﾂｰﾙバーのロック解除
    End Sub

    ''' <summary>
    ''' Makes every column unsortable and centres headers and cells. It also sizes and labels the
    ''' first three grids. Designer columns must exist up to each Col_n index.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        'コラムヘッダー＆行のタイトル
        '
        Dim K As Short
        For K = 0 To Grid1_Col_n
            DataGridView1.Columns(K).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns.Item(K).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter   'コラムモヘッダーテキスト位置（中央）
        Next K
        '
        DataGridView1.RowCount = Grid1_Row_n + 1
        DataGridView1.Rows(0).HeaderCell.Value = "省略時 形鋼"
        DataGridView1.Rows(1).HeaderCell.Value = "　〃　　角形鋼管"
        DataGridView1.Rows(2).HeaderCell.Value = "  〃　　鋼管"
        DataGridView1.Rows(3).HeaderCell.Value = "　〃　　軽量形鋼"
        DataGridView1.Rows(4).HeaderCell.Value = "　〃　　鋼板"
        DataGridView1.Rows(5).HeaderCell.Value = "　〃　　ＨＴＢ"
        DataGridView1.Rows(6).HeaderCell.Value = "　〃　　ｱﾝｶｰﾎﾞﾙﾄ"
        '
        'データグリッドのセル行列位置（０始まり）
        For K = 0 To Grid1_Col_n
            DataGridView1.Columns.Item(K).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'データグリッドのセル行列位置（中央）
        Next K
        '
        '-------------------------------------------------------------------------

        For K = 0 To Grid2_Col_n
            DataGridView2.Columns(K).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView2.Columns.Item(K).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter   'コラムモヘッダーテキスト位置（中央）
        Next K
        '
        DataGridView2.RowCount = Grid2_Row_n + 1
        DataGridView2.Rows(0).HeaderCell.Value = "M12"
        DataGridView2.Rows(1).HeaderCell.Value = "M16"
        DataGridView2.Rows(2).HeaderCell.Value = "M20"
        DataGridView2.Rows(3).HeaderCell.Value = "M22"
        DataGridView2.Rows(4).HeaderCell.Value = "M24"
        '
        'データグリッドのセル行列位置（０始まり）
        For K = 0 To Grid2_Col_n
            DataGridView2.Columns.Item(K).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'データグリッドのセル行列位置（中央）
        Next K
        '
        '-------------------------------------------------------------------------

        For K = 0 To Grid3_Col_n
            DataGridView3.Columns(K).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView3.Columns.Item(K).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter   'コラムモヘッダーテキスト位置（中央）
        Next K
        '
        DataGridView3.RowCount = Grid3_Row_n + 1
        DataGridView3.Rows(0).HeaderCell.Value = "M12"
        DataGridView3.Rows(1).HeaderCell.Value = "M16"
        DataGridView3.Rows(2).HeaderCell.Value = "M20"
        DataGridView3.Rows(3).HeaderCell.Value = "M22"
        DataGridView3.Rows(4).HeaderCell.Value = "M24"
        '
        'データグリッドのセル行列位置（０始まり）
        For K = 0 To Grid3_Col_n
            DataGridView3.Columns.Item(K).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'データグリッドのセル行列位置（中央）
        Next K
        '
        '-------------------------------------------------------------------------
        For K = 0 To Grid4_Col_n
            DataGridView4.Columns(K).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView4.Columns.Item(K).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter   'コラムモヘッダーテキスト位置（中央）
        Next K
        'データグリッドのセル行列位置（０始まり）
        For K = 0 To Grid4_Col_n
            DataGridView4.Columns.Item(K).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'データグリッドのセル行列位置（中央）
        Next K
        ' Greys column 0, the column filled from the concrete quantity file.
        DataGridView4.Columns.Item(0).DefaultCellStyle.BackColor = Color.LightGray
    End Sub

    ''' <summary>
    ''' Puts the trimmed selected material into the first grid's last-entered cell, then moves down
    ''' one row. Setting CurrentCell raises CellEnter, which updates Grid1_Cell_Y, so repeated
    ''' clicks fill successive rows. Example: at row 6 the value is written and the cell moves to
    ''' row 7. At row 7 (Grid1_Row_n) the value is written and the cell stays.
    ''' </summary>
    Private Sub List_tab1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_tab1.Click
        Dim c_wk As String
        If List_tab1.SelectedIndex < 0 Then Exit Sub
        '
        c_wk = Trim(List_tab1.Items(List_tab1.SelectedIndex))
        If Len(Trim(c_wk)) <= 0 Then Exit Sub

        DataGridView1.Item(Grid1_Cell_X, Grid1_Cell_Y).Value = c_wk
        '
        If Grid1_Cell_Y >= Grid1_Row_n Then Exit Sub
        DataGridView1.CurrentCell = DataGridView1.Item(Grid1_Cell_X, Grid1_Cell_Y + 1)
    End Sub

    ''' <summary>
    ''' Writes one line per section: a label, then each value preceded by Ele_k. FileOpen in Output
    ''' mode truncates any earlier file.
    ''' </summary>
    Private Sub Put_data()

        Dim idx As String = ""
        Dim col, row As Integer

        FileOpen(11, Data_path, OpenMode.Output)

        Dim K As Integer = 0
        '
        idx = "標準材料"
        ' Seven values, rows 0..6 of the material grid.
        For row = 0 To Grid1_Row_n - 1
            idx = idx & Ele_k & DataGridView1.Item(0, row).Value
        Next row
        PrintLine(11, idx)
        '
        idx = "ボルト余長"
        ' Written column by column: all five sizes of column 0, then column 1, then column 2, for
        ' 15 values after the label.
        For col = 0 To Grid2_Col_n
            For row = 0 To Grid2_Row_n - 1
                idx = idx & Ele_k & DataGridView2.Item(col, row).Value
            Next row
        Next col
        PrintLine(11, idx)
        '
        idx = "めっきボルト材質"
        idx = idx & Ele_k & Blt_mekki_zai.Text
        PrintLine(11, idx)
        '
        idx = "GPLｸﾘｱﾗﾝｽ"
        idx = idx & Ele_k & Gpl_clr.Text
        PrintLine(11, idx)
        '
        idx = "GPL溶接"
        idx = idx & Ele_k & Gpl_you.Text
        PrintLine(11, idx)
        '
        idx = "GPL条件"
        ' Same column-major order for the four gusset plate columns: 20 values.
        For col = 0 To Grid3_Col_n
            For row = 0 To Grid2_Row_n - 1
                idx = idx & Ele_k & DataGridView3.Item(col, row).Value
            Next row
        Next col
        PrintLine(11, idx)
        '
        FileClose(11)

        ' One line per row of the fourth grid, blank rows included. Each line is the label
        ' followed by the three column values. On load, field 1 decides whether a line counts and
        ' field 2 fills column 1.
        FileOpen(11, Data_path_setu, OpenMode.Output)
        '
        For row = 0 To DataGridView4.RowCount - 1
            idx = "節番号"
            For col = 0 To Grid4_Col_n
                idx = idx & Ele_k & DataGridView4.Item(col, row).Value
            Next col
            PrintLine(11, idx)
        Next row
        FileClose(11)

    End Sub


    ''' <summary>
    ''' Records the entered cell for List_tab1_Click and switches input to IME off for entry.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        Grid1_Cell_X = DataGridView1.CurrentCellAddress.X
        Grid1_Cell_Y = DataGridView1.CurrentCellAddress.Y
        DataGridView1.ImeMode = Windows.Forms.ImeMode.Off
    End Sub

    ''' <summary>
    ''' Same recording and IME handling for the bolt grid.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        Grid2_Cell_X = DataGridView2.CurrentCellAddress.X
        Grid2_Cell_Y = DataGridView2.CurrentCellAddress.Y
        DataGridView2.ImeMode = Windows.Forms.ImeMode.Off
    End Sub

    ''' <summary>
    ''' Same recording and IME handling for the gusset plate grid.
    ''' </summary>
    Private Sub DataGridView3_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellEnter
        Grid3_Cell_X = DataGridView3.CurrentCellAddress.X
        Grid3_Cell_Y = DataGridView3.CurrentCellAddress.Y
        DataGridView3.ImeMode = Windows.Forms.ImeMode.Off
    End Sub

    ''' <summary>
    ''' A blank box is padded to four spaces and fully selected, so typing replaces it.
    ''' Gpl_clr_Leave trims the padding before saving.
    ''' </summary>
    Private Sub Gpl_clr_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gpl_clr.Enter
        If Len(Trim(Gpl_clr.Text)) <= 0 Then Gpl_clr.Text = "    "
        Gpl_clr.SelectAll()
    End Sub
    ''' <summary>
    ''' Up, Down and Enter always jump to Gpl_you. Right jumps only with the caret at the end and
    ''' Left only at the start, so the caret can still move within the text.
    ''' </summary>
    Private Sub Gpl_clr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Gpl_clr.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '
        If KeyCode = System.Windows.Forms.Keys.Up Then
            Gpl_you.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Gpl_you.Focus()

        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If Gpl_clr.SelectionStart = Len(Gpl_clr.Text) Then Gpl_you.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If Gpl_clr.SelectionStart = 0 Then Gpl_you.Focus()
        End If
        '
    End Sub
    ''' <summary>
    ''' Saves both files each time focus leaves the box, not only when the form closes.
    ''' </summary>
    Private Sub Gpl_clr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gpl_clr.Leave
        Gpl_clr.Text = Trim(Gpl_clr.Text)
        Call Put_data()
    End Sub

    ''' <summary>
    ''' Same padding and select-all as Gpl_clr_Enter.
    ''' </summary>
    Private Sub Gpl_you_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gpl_you.Enter
        If Len(Trim(Gpl_you.Text)) <= 0 Then Gpl_you.Text = "    "
        Gpl_you.SelectAll()
    End Sub
    ''' <summary>
    ''' Mirror of Gpl_clr_KeyDown: each navigation key returns focus to Gpl_clr, with Right and Left
    ''' limited to the text ends.
    ''' </summary>
    Private Sub Gpl_you_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Gpl_you.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        '
        If KeyCode = System.Windows.Forms.Keys.Up Then
            Gpl_clr.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Gpl_clr.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Right Then
            If Gpl_you.SelectionStart = Len(Gpl_you.Text) Then Gpl_clr.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Left Then
            If Gpl_you.SelectionStart = 0 Then Gpl_clr.Focus()
        End If
        '
    End Sub

    ''' <summary>
    ''' Trims the padding added on entry, then rewrites both files as Gpl_clr_Leave does.
    ''' </summary>
    Private Sub Gpl_you_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gpl_you.Leave
        Gpl_you.Text = Trim(Gpl_you.Text)
        Call Put_data()
    End Sub



End Class
