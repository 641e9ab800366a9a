''' <summary>
''' Edits an item master that is split over five tabbed grids, with one text file under Data_Dir for
''' each radio-button position and copies to or from Master_Dir on request. Checking a radio button
''' sets Add_Position, and Get_Master_Data then clears the grids and refills them from that
''' position's file; the flag 0 to 4 at the start of each line picks the grid. Unchecking the
''' button, closing the form, or pressing either master button writes all five grids back through
''' Put_Master_Data in the same line layout. Nothing is read or written while Add_Position keeps the
''' -1 that Load gives it. CellEnter records each grid's current cell in the Cell_X/Cell_Y fields
''' and refills List_mas; List_mas_Click and CellEndEdit read those fields. One shared context menu
''' and the DataGrid100_Select_y buffer copy, insert, paste and delete rows, always in the grid on
''' the selected tab.
''' </summary>
Public Class Form_Mas_Koumoku
    ''' <summary>
    ''' Used twice: as the start of the form title in Load, and as the caption of every message box
    ''' raised by the row and master handlers.
    ''' </summary>
    Dim Taitol As String = "仕上げ項目"
    ''' <summary>
    ''' Index of the checked radio button, from 0 to 8, or -1 before any is checked. It picks the
    ''' Add_kbn_nam file prefix, and Get_Master_Data and Put_Master_Data act only for 0 to 7.
    ''' </summary>
    Dim Add_Position As Integer
    ''' <summary>
    ''' Last column index, not a count: each For 0 To Grid100_Col_n loop covers the five grid
    ''' columns 0 to 4, which are file fields 1 to 5.
    ''' </summary>
    Dim Grid100_Col_n As Short = 4
    ''' <summary>
    ''' Number of rows held in DataGrid100_Select_y. The copy and delete menus fill it, and paste
    ''' reads it. It stays 0 until one of them runs, which makes paste show its "no source rows"
    ''' message.
    ''' </summary>
    Dim DataGrid100_Select_n As Integer
    ''' <summary>
    ''' Row buffer indexed (column, row), shared by copy, delete and paste. Because it is a form
    ''' field, rows copied on one tab can be pasted into another.
    ''' </summary>
    Dim DataGrid100_Select_y(,) As String

    ''' <summary>
    ''' Per-grid position of the current cell, recorded on CellEnter and reset to 0 by Clr_Text.
    ''' CellEndEdit and List_mas_Click use the Y value as the row to read or write.
    ''' </summary>
    Dim DataGrid101_Cell_X As Integer
    Dim DataGrid101_Cell_Y As Integer
    Dim DataGrid102_Cell_X As Integer
    Dim DataGrid102_Cell_Y As Integer
    Dim DataGrid103_Cell_X As Integer
    Dim DataGrid103_Cell_Y As Integer
    Dim DataGrid104_Cell_X As Integer
    Dim DataGrid104_Cell_Y As Integer
    Dim DataGrid105_Cell_X As Integer
    Dim DataGrid105_Cell_Y As Integer

    ''' <summary>
    ''' Sets up the window without reading any grid data. Add_Position starts at -1, so the grids
    ''' stay empty until a radio button is checked and its CheckedChanged handler loads them.
    ''' </summary>
    Private Sub Form_Mas_Koumoku_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Visible = True                                                                 'フォーム表示

        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"                    'フォームタイトル
        Me.ImeMode = Windows.Forms.ImeMode.Off
        ' Menus stay locked while this form is open; FormClosed calls Menu_Rock_Off after saving.
        Call Menu_Rock_On()                                                               'メニュー使用禁止
        Call Set_DataGrid_Format()
        Add_Position = -1
        ' Owner drawing makes TabControl1 raise DrawItem, which paints the tab captions that
        ' Get_Master_Data fills in.
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed

        Dim Kensaku_Koji As String = ""
        ' The existing guard in Set_List_master ties mas_Koj_syu_nam to this load, and the list
        ' stays empty until it has run.
        Get_Koj_Syu_master(Kensaku_Koji)

        Call Get_Tani_master()

    End Sub
    ''' <summary>
    ''' Paints one tab header. The selected tab is drawn in dark blue text on yellow and the others
    ''' in gray on white smoke, with the caption centred both ways in the tab's bounds.
    ''' </summary>
    Private Sub TabControl1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles TabControl1.DrawItem

        Dim tc As TabControl = CType(sender, TabControl)
        Dim s As String = tc.TabPages(e.Index).Text
        Dim brush As Drawing.Brush
        Dim backbrush As Drawing.Brush

        ' State is a bit set, so it is masked to test only the Selected flag; a tab that is both
        ' selected and focused still takes the first branch.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            brush = Drawing.Brushes.DarkBlue
            backbrush = Drawing.Brushes.Yellow

        Else
            brush = Drawing.Brushes.Gray
            backbrush = Drawing.Brushes.WhiteSmoke
        End If

        Dim sf As New Drawing.StringFormat()
        sf.Alignment = Drawing.StringAlignment.Center
        sf.LineAlignment = Drawing.StringAlignment.Center

        ' The background is filled before the text is drawn, because drawing in the other order
        ' would paint over the caption.
        e.Graphics.FillRectangle(backbrush, e.Bounds)
        e.Graphics.DrawString(s, e.Font, brush, e.Bounds, sf)

    End Sub
    ''' <summary>
    ''' Runs once from Load. For each of the five grids it turns off header-click sorting on columns
    ''' 0 to 4, centres the headers, and centres the cell text of columns 3 and 4. Column 3 is the
    ''' one Set_List_master fills with units.
    ''' </summary>
    Private Sub Set_DataGrid_Format()                                        'データグリッド属性設定等
        Dim I As Short
        For I = 0 To Grid100_Col_n
            DataGridView101.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable        'ソート禁止
            DataGridView101.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter   'ヘッダー中央
        Next
        DataGridView101.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView101.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        For I = 0 To Grid100_Col_n
            DataGridView102.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable        'ソート禁止
            DataGridView102.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter   'ヘッダー中央
        Next
        DataGridView102.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView102.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        For I = 0 To Grid100_Col_n
            DataGridView103.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable        'ソート禁止
            DataGridView103.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter   'ヘッダー中央
        Next
        DataGridView103.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView103.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        For I = 0 To Grid100_Col_n
            DataGridView104.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable        'ソート禁止
            DataGridView104.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter   'ヘッダー中央
        Next
        DataGridView104.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView104.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        For I = 0 To Grid100_Col_n
            DataGridView105.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable        'ソート禁止
            DataGridView105.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter   'ヘッダー中央
        Next
        DataGridView105.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView105.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub

    ''' <summary>
    ''' Writes the grids to the current position's data file before unlocking the menus. With
    ''' Add_Position still at -1, Put_Master_Data returns at once and nothing is written.
    ''' </summary>
    Private Sub Form_Mas_Koumoku_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call Put_Master_Data()
        Call Menu_Rock_Off()                                                            'メニュー使用禁止解除

    End Sub
    ''' <summary>
    ''' Empties all five grids and sets every recorded cell position back to 0,0. The body does not
    ''' read Flg, so callers get the same result for any value they pass.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg)
        DataGridView101.Rows.Clear()
        DataGrid101_Cell_X = 0
        DataGrid101_Cell_Y = 0
        DataGridView102.Rows.Clear()
        DataGrid102_Cell_X = 0
        DataGrid102_Cell_Y = 0
        DataGridView103.Rows.Clear()
        DataGrid103_Cell_X = 0
        DataGrid103_Cell_Y = 0
        DataGridView104.Rows.Clear()
        DataGrid104_Cell_X = 0
        DataGrid104_Cell_Y = 0
        DataGridView105.Rows.Clear()
        DataGrid105_Cell_X = 0
        DataGrid105_Cell_Y = 0

    End Sub

#Region "〇ﾌｧｲﾙ読込み書込み処理 読込を基本に書込んで、書込を基本に読込む"
    ''' <summary>
    ''' Fills the five grids from the data file of the current position. Rows go to the grid named
    ''' by each line's leading flag, and the rows of each grid keep file order.
    ''' </summary>
    Private Sub Get_Master_Data()                 '項目ﾏｽﾀﾌｧｲﾙの入力

        ' Positions outside 0 to 7 load nothing and leave the grids and tab captions as they were;
        ' this includes 8, which RadioButton9 sets.
        If Add_Position < 0 Or Add_Position > 7 Then Exit Sub


        Dim Kensaku_Koji As String = ""
        ' This call takes a 1-based position, so position 0 asks for entry 1. The first five
        ' mas_Bui_bui entries then become the tab captions.
        Get_Bui_nam_master(Add_Position + 1, Kensaku_Koji)
        TabControl1.TabPages(0).Text = mas_Bui_bui(0)
        TabControl1.TabPages(1).Text = mas_Bui_bui(1)
        TabControl1.TabPages(2).Text = mas_Bui_bui(2)
        TabControl1.TabPages(3).Text = mas_Bui_bui(3)
        TabControl1.TabPages(4).Text = mas_Bui_bui(4)

        ' The grids are cleared before the file checks, so a missing or zero-length file leaves
        ' all five tabs empty rather than showing the previous position's rows.
        Dim Flg As Object = 0       'Flg=0:総てｸﾘｱ、Flg=1:グリッド０をクリアー
        Clr_Text(Flg)
        ' The file name is Add_kbn_nam for this position plus "_mas_Kou_Nam.dat" inside Data_Dir.
        ' Put_Master_Data and the two master buttons build the same name.
        Dim DataSource_nam As String = Data_Dir + "\" + Add_kbn_nam(Add_Position) + "_mas_Kou_Nam.dat"
        ' Dir returns an empty string when no normal file matches, so this returns when the file
        ' is missing.
        If Len(Dir(DataSource_nam, vbNormal)) <= 0 Then Exit Sub
        If FileLen(DataSource_nam) <= 0 Then
            Exit Sub
        End If
        ' File number 201 is used only here. Put_Master_Data uses 101, so each routine opens and
        ' closes its own number.
        FileOpen(201, DataSource_nam, OpenMode.Input)

        ' Column_m is the upper bound, so Data_Retu has 11 slots, 0 to 10. Only slot 0 (the flag)
        ' and slots 1 to 5 (the columns) are read.
        Dim Column_m As Short = 10
        Dim Data_Retu(Column_m) As Object
        Dim Print_Data_str As String = ""
        Dim From_Data_Flg As String = ""
        Dim N_Grid101 As Integer = 0
        Dim N_Grid102 As Integer = 0
        Dim N_Grid103 As Integer = 0
        Dim N_Grid104 As Integer = 0
        Dim N_Grid105 As Integer = 0
        Dim I As Short
        While Not EOF(201)
            Print_Data_str = LineInput(201)                                     '１行読込み
            ' Data_Retu is reset for each line so that no field from an earlier, longer line is
            ' still present when a shorter line is parsed.
            ReDim Data_Retu(Column_m)
            Line_Analysis_IO(Print_Data_str, Data_Retu, Column_m)
            ' Lines whose flag is not "0" to "4" match no case and are dropped without any
            ' message.
            From_Data_Flg = Data_Retu(0)
            Select Case From_Data_Flg
                Case "0"
                    ' The grid was emptied above, so the counter matches the index of the row just
                    ' added. Example: the third line flagged "0" goes to DataGridView101 row 2.
                    DataGridView101.Rows.Add()
                    For I = 0 To Grid100_Col_n
                        ' Fields are shifted by one. Data_Retu(1) goes to column 0 and so on, up
                        ' to Data_Retu(5) in column 4.
                        DataGridView101(I, N_Grid101).Value = Data_Retu(I + 1)
                    Next
                    N_Grid101 += 1
                Case "1"
                    DataGridView102.Rows.Add()
                    For I = 0 To Grid100_Col_n
                        DataGridView102(I, N_Grid102).Value = Data_Retu(I + 1)
                    Next
                    N_Grid102 += 1
                Case "2"
                    DataGridView103.Rows.Add()
                    For I = 0 To Grid100_Col_n
                        DataGridView103(I, N_Grid103).Value = Data_Retu(I + 1)
                    Next
                    N_Grid103 += 1
                Case "3"
                    DataGridView104.Rows.Add()
                    For I = 0 To Grid100_Col_n
                        DataGridView104(I, N_Grid104).Value = Data_Retu(I + 1)
                    Next
                    N_Grid104 += 1
                Case "4"
                    DataGridView105.Rows.Add()
                    For I = 0 To Grid100_Col_n
                        DataGridView105(I, N_Grid105).Value = Data_Retu(I + 1)
                    Next
                    N_Grid105 += 1
            End Select
        End While
        FileClose(201)
    End Sub
    ''' <summary>
    ''' Overwrites the current position's data file with all five grids, written in tab order 0 to
    ''' 4. Each row becomes one line whose first field is its tab index, which is the layout
    ''' Get_Master_Data reads back.
    ''' </summary>
    Private Sub Put_Master_Data()                 '項目ﾏｽﾀﾌｧｲﾙの出力

        ' The same 0 to 7 range as Get_Master_Data, so position 8 and the initial -1 write
        ' nothing.
        If Add_Position < 0 Or Add_Position > 7 Then Exit Sub

        Dim Print_Data_Row As String = ""
        Dim DataSource_nam As String = Data_Dir + "\" + Add_kbn_nam(Add_Position) + "_mas_Kou_Nam.dat"
        ' Output mode creates the file or truncates it, so rows deleted from the grids also
        ' disappear from the file.
        FileOpen(101, DataSource_nam, OpenMode.Output)                                      '呼び出し区分のメンバー表をオープン

        Dim I As Short
        For I = 0 To DataGridView101.RowCount - 1
            ' Rows with a blank or empty column 0 are not written. This also drops the grid's
            ' blank entry row, whose cells hold Nothing, which Trim turns into an empty string.
            If Len(Trim(DataGridView101(0, I).Value)) > 0 Then
                Print_Data_Row = "0"
                For J As Short = 0 To Grid100_Col_n
                    ' Each column value is added after Ele_k. Example: a second-tab row with
                    ' values A, B, C, D, E is written as "1", Ele_k, "A", Ele_k, "B", and so on
                    ' through "E".
                    Print_Data_Row = Print_Data_Row & Ele_k & DataGridView101(J, I).Value
                Next
                PrintLine(101, Print_Data_Row)
            End If
        Next
        For I = 0 To DataGridView102.RowCount - 1
            If Len(Trim(DataGridView102(0, I).Value)) > 0 Then
                Print_Data_Row = "1"
                For J As Short = 0 To Grid100_Col_n
                    Print_Data_Row = Print_Data_Row & Ele_k & DataGridView102(J, I).Value
                Next
                PrintLine(101, Print_Data_Row)
            End If
        Next
        For I = 0 To DataGridView103.RowCount - 1
            If Len(Trim(DataGridView103(0, I).Value)) > 0 Then
                Print_Data_Row = "2"
                For J As Short = 0 To Grid100_Col_n
                    Print_Data_Row = Print_Data_Row & Ele_k & DataGridView103(J, I).Value
                Next
                PrintLine(101, Print_Data_Row)
            End If
        Next
        For I = 0 To DataGridView104.RowCount - 1
            If Len(Trim(DataGridView104(0, I).Value)) > 0 Then
                Print_Data_Row = "3"
                For J As Short = 0 To Grid100_Col_n
                    Print_Data_Row = Print_Data_Row & Ele_k & DataGridView104(J, I).Value
                Next
                PrintLine(101, Print_Data_Row)
            End If
        Next
        For I = 0 To DataGridView105.RowCount - 1
            If Len(Trim(DataGridView105(0, I).Value)) > 0 Then
                Print_Data_Row = "4"
                For J As Short = 0 To Grid100_Col_n
                    Print_Data_Row = Print_Data_Row & Ele_k & DataGridView105(J, I).Value
                Next
                PrintLine(101, Print_Data_Row)
            End If
        Next
        FileClose(101)
    End Sub

#End Region

#Region "〇メッセージボックス表示処理"
    ''' <summary>
    ''' Shows message in a box with only an OK button and taitl as the caption, and discards the
    ''' result.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)                     'MSG_BOX表示

        MsgBox(message, vbOKOnly, taitl)

    End Sub

#End Region

#Region "〇 ラジオボタン識別処理"
    ''' <summary>
    ''' CheckedChanged fires both when a button gains its check and when it loses it. Each handler
    ''' except RadioButton4's sets Add_Position to its own index first, so losing the check saves
    ''' the grids to that button's file and gaining it loads that file.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        Add_Position = 0
        If RadioButton1.Checked Then
            Call Get_Master_Data()
        Else
            Call Put_Master_Data()
        End If
    End Sub
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        Add_Position = 1
        If RadioButton2.Checked Then
            Call Get_Master_Data()
        Else
            Call Put_Master_Data()
        End If
    End Sub
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        Add_Position = 2
        If RadioButton3.Checked Then
            Call Get_Master_Data()
        Else
            Call Put_Master_Data()
        End If
    End Sub
    ''' <summary>
    ''' Add_Position is set only in the checked branch, so the save made when this button is
    ''' unchecked uses whatever Add_Position holds at that moment.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then
            Add_Position = 3
            Call Get_Master_Data()
        Else
            Call Put_Master_Data()
        End If
    End Sub
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        Add_Position = 4
        If RadioButton5.Checked Then
            Call Get_Master_Data()
        Else
            Call Put_Master_Data()
        End If
    End Sub
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        Add_Position = 5
        If RadioButton6.Checked Then
            Call Get_Master_Data()
        Else
            Call Put_Master_Data()
        End If
    End Sub
    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        Add_Position = 6
        If RadioButton7.Checked Then
            Call Get_Master_Data()
        Else
            Call Put_Master_Data()
        End If
    End Sub
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        Add_Position = 7
        If RadioButton8.Checked Then
            Call Get_Master_Data()
        Else
            Call Put_Master_Data()
        End If
    End Sub
    ''' <summary>
    ''' Position 8 is outside the range that Get_Master_Data and Put_Master_Data accept, so this
    ''' button neither loads nor saves. The master buttons do still build file names for index 8.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        Add_Position = 8
        If RadioButton9.Checked Then
            Call Get_Master_Data()
        Else
            Call Put_Master_Data()
        End If
    End Sub

#End Region

#Region "〇　List_masﾎﾞｯｸｽ作成処理 "

    ''' <summary>
    ''' Runs on every CellEnter of the five grids. It reads the current cell of the grid on the
    ''' selected tab, which is not always the grid that raised the event, and rebuilds List_mas for
    ''' that column.
    ''' </summary>
    Private Sub Set_List_master()

        ' Mono enters the first cell while it creates the window, before Load has read the lists.
        If mas_Koj_syu_nam Is Nothing Then Exit Sub
        ' Cell_X receives CurrentCellAddress.X, the column index of the current cell. The start value
        ' 99 matches no case below, so the list stays empty if no tab is selected. Column 0 fills
        ' the list with trade names and column 3 with units; every other column leaves it empty.
        Dim Cell_X As Integer = 99
        Select Case TabControl1.SelectedIndex
            Case 0
                Cell_X = DataGridView101.CurrentCellAddress.X
            Case 1
                Cell_X = DataGridView102.CurrentCellAddress.X
            Case 2
                Cell_X = DataGridView103.CurrentCellAddress.X
            Case 3
                Cell_X = DataGridView104.CurrentCellAddress.X
            Case 4
                Cell_X = DataGridView105.CurrentCellAddress.X
        End Select

        List_mas.Items.Clear()
        Dim I As Short
        Select Case Cell_X
            Case 0          '工種の時
                ' The loop includes index mas_Koj_syu_n itself, and entries that are blank after
                ' trimming are not listed.
                For I = 0 To mas_Koj_syu_n
                    If Len(Trim(mas_Koj_syu_nam(I))) > 0 Then
                        List_mas.Items.Add(mas_Koj_syu_nam(I))
                    End If
                Next
            Case 3          '単位の時

                For I = 0 To mas_Tan_n
                    ' Only the first column of mas_Tan_nam is offered, and blank rows are skipped
                    ' as above.
                    If Len(Trim(mas_Tan_nam(I, 0))) > 0 Then       '単位
                        List_mas.Items.Add(mas_Tan_nam(I, 0))
                    End If
                Next

        End Select

    End Sub
    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click

        ' A click that lands on no item leaves SelectedIndex at -1, and nothing is written.
        If List_mas.SelectedIndex < 0 Then Exit Sub
        ' The picked text goes into the current column of the row that CellEnter recorded for the
        ' visible grid, or of the row added when the blank row is current.
        Dim Select_Item As String = Trim(List_mas.Items(List_mas.SelectedIndex))
        Select Case TabControl1.SelectedIndex
            Case 0
                ' Rows.Add returns the index of the row it creates, and that index replaces the
                ' recorded Y. The value therefore lands in a real row instead of in the blank
                ' entry row.
                If DataGridView101.CurrentRow.IsNewRow Then
                    DataGrid101_Cell_Y = DataGridView101.Rows.Add()            '空白行だったらプラスする。
                End If
                ' The column comes from the current cell, but the row comes from the Cell_Y field
                ' that CellEnter or the Rows.Add above last set.
                DataGridView101(DataGridView101.CurrentCellAddress.X, DataGrid101_Cell_Y).Value = Select_Item
            Case 1
                If DataGridView102.CurrentRow.IsNewRow Then
                    DataGrid102_Cell_Y = DataGridView102.Rows.Add()            '空白行だったらプラスする。
                End If
                DataGridView102(DataGridView102.CurrentCellAddress.X, DataGrid102_Cell_Y).Value = Select_Item
            Case 2
                If DataGridView103.CurrentRow.IsNewRow Then
                    DataGrid103_Cell_Y = DataGridView103.Rows.Add()            '空白行だったらプラスする。
                End If
                DataGridView103(DataGridView103.CurrentCellAddress.X, DataGrid103_Cell_Y).Value = Select_Item
            Case 3
                If DataGridView104.CurrentRow.IsNewRow Then
                    DataGrid104_Cell_Y = DataGridView104.Rows.Add()            '空白行だったらプラスする。
                End If
                DataGridView104(DataGridView104.CurrentCellAddress.X, DataGrid104_Cell_Y).Value = Select_Item
            Case 4
                If DataGridView105.CurrentRow.IsNewRow Then
                    DataGrid105_Cell_Y = DataGridView105.Rows.Add()            '空白行だったらプラスする。
                End If
                DataGridView105(DataGridView105.CurrentCellAddress.X, DataGrid105_Cell_Y).Value = Select_Item
        End Select


    End Sub
#End Region

#Region "〇　DataGridView100の各セルで　＊印は、上と同じ"
    ''' <summary>
    ''' Typing "*" into column 0 of any row below the first copies all five cells of the row above
    ''' into the current row. Example: with row 2 current and "*" in column 0, row 2 takes row 1's
    ''' values, and the "*" is overwritten.
    ''' </summary>
    Private Sub DataGridView101_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' Edit_On_New_Row receives this handler's own address; when it returns True, the copy rule
        ' below is skipped for this edit.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub
        ' Row 0 has no row above it to copy from.
        If DataGridView101.CurrentCellAddress.Y <= 0 Then Exit Sub            '０行より上には出来ない
        If DataGridView101.CurrentCellAddress.X <> 0 Then Exit Sub            '変更したｾﾙ(列)「０」以外は次に処理するｾﾙ１つ前のセルをコピー
        ' The "*" test reads the row recorded by CellEnter, while the copy below writes to the
        ' current row.
        If Trim(DataGridView101(0, DataGrid101_Cell_Y).Value) <> "*" Then Exit Sub       '確定したセルの内容が「＊」以外は次に処理するセル1つ前のセルをコピー
        Dim I As Short
        For I = 0 To Grid100_Col_n
            DataGridView101(I, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101(I, DataGridView101.CurrentCellAddress.Y - 1).Value
        Next

    End Sub

    ''' <summary>
    ''' Shows the shared row menu on a right-click. Dividing MouseButtons by &amp;H100000 gives 1
    ''' for Left (&amp;H100000) and 2 for Right (&amp;H200000), so only the right button goes on.
    ''' </summary>
    Private Sub DataGridView101_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView101.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim ModifierKey As Short = Control.ModifierKeys \ &H10000
        If Button <> 2 Then Exit Sub
        Dim Pos As Point = Control.MousePosition
        ' All four menu items are enabled or disabled together, depending on whether any cell of
        ' this grid is selected.
        If DataGridView101.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
            行追加100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行コピー100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行貼付け100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行削除100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
        Else
            行追加100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行コピー100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行貼付け100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行削除100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可

        End If
        ' Control.MousePosition is in screen coordinates, which is what
        ' ContextMenuStrip.Show(Point) expects, so the menu opens at the pointer.
        ContextMenuStrip100.Show(Pos)

    End Sub

    ''' <summary>
    ''' The same "*" copy rule as DataGridView101_CellEndEdit, applied to the second tab's grid and
    ''' its recorded row.
    ''' </summary>
    Private Sub DataGridView102_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView102.CellEndEdit
        If Edit_On_New_Row(DataGridView102, e, AddressOf DataGridView102_CellEndEdit) Then Exit Sub
        If DataGridView102.CurrentCellAddress.Y <= 0 Then Exit Sub            '０行より上には出来ない
        If DataGridView102.CurrentCellAddress.X <> 0 Then Exit Sub            '変更したｾﾙ(列)「０」以外は次に処理するｾﾙ１つ前のセルをコピー
        If Trim(DataGridView102(0, DataGrid102_Cell_Y).Value) <> "*" Then Exit Sub       '確定したセルの内容が「＊」以外は次に処理するセル1つ前のセルをコピー
        Dim I As Short
        For I = 0 To Grid100_Col_n
            DataGridView102(I, DataGridView102.CurrentCellAddress.Y).Value = DataGridView102(I, DataGridView102.CurrentCellAddress.Y - 1).Value
        Next

    End Sub
    ''' <summary>
    ''' The same right-click menu logic as DataGridView101_MouseUp. All five grids share
    ''' ContextMenuStrip100, and its handlers choose the grid from the selected tab.
    ''' </summary>
    Private Sub DataGridView102_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView102.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim ModifierKey As Short = Control.ModifierKeys \ &H10000
        If Button <> 2 Then Exit Sub
        Dim Pos As Point = Control.MousePosition
        If DataGridView102.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
            行追加100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行コピー100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行貼付け100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行削除100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
        Else
            行追加100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行コピー100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行貼付け100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行削除100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可

        End If
        ContextMenuStrip100.Show(Pos)
    End Sub

    ''' <summary>
    ''' The same "*" copy rule for the third tab's grid.
    ''' </summary>
    Private Sub DataGridView103_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView103.CellEndEdit
        If Edit_On_New_Row(DataGridView103, e, AddressOf DataGridView103_CellEndEdit) Then Exit Sub
        If DataGridView103.CurrentCellAddress.Y <= 0 Then Exit Sub            '０行より上には出来ない
        If DataGridView103.CurrentCellAddress.X <> 0 Then Exit Sub            '変更したｾﾙ(列)「０」以外は次に処理するｾﾙ１つ前のセルをコピー
        If Trim(DataGridView103(0, DataGrid103_Cell_Y).Value) <> "*" Then Exit Sub       '確定したセルの内容が「＊」以外は次に処理するセル1つ前のセルをコピー
        Dim I As Short
        For I = 0 To Grid100_Col_n
            DataGridView103(I, DataGridView103.CurrentCellAddress.Y).Value = DataGridView103(I, DataGridView103.CurrentCellAddress.Y - 1).Value
        Next

    End Sub
    ''' <summary>
    ''' The same right-click menu logic for the third tab's grid.
    ''' </summary>
    Private Sub DataGridView103_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView103.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim ModifierKey As Short = Control.ModifierKeys \ &H10000
        If Button <> 2 Then Exit Sub
        Dim Pos As Point = Control.MousePosition
        If DataGridView103.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
            行追加100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行コピー100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行貼付け100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行削除100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
        Else
            行追加100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行コピー100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行貼付け100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行削除100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可

        End If
        ContextMenuStrip100.Show(Pos)
    End Sub

    ''' <summary>
    ''' The same "*" copy rule for the fourth tab's grid.
    ''' </summary>
    Private Sub DataGridView104_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView104.CellEndEdit
        If Edit_On_New_Row(DataGridView104, e, AddressOf DataGridView104_CellEndEdit) Then Exit Sub
        If DataGridView104.CurrentCellAddress.Y <= 0 Then Exit Sub            '０行より上には出来ない
        If DataGridView104.CurrentCellAddress.X <> 0 Then Exit Sub            '変更したｾﾙ(列)「０」以外は次に処理するｾﾙ１つ前のセルをコピー
        If Trim(DataGridView104(0, DataGrid104_Cell_Y).Value) <> "*" Then Exit Sub       '確定したセルの内容が「＊」以外は次に処理するセル1つ前のセルをコピー
        Dim I As Short
        For I = 0 To Grid100_Col_n
            DataGridView104(I, DataGridView104.CurrentCellAddress.Y).Value = DataGridView104(I, DataGridView104.CurrentCellAddress.Y - 1).Value
        Next

    End Sub
    ''' <summary>
    ''' The same right-click menu logic for the fourth tab's grid.
    ''' </summary>
    Private Sub DataGridView104_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView104.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim ModifierKey As Short = Control.ModifierKeys \ &H10000
        If Button <> 2 Then Exit Sub
        Dim Pos As Point = Control.MousePosition
        If DataGridView104.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
            行追加100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行コピー100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行貼付け100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行削除100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
        Else
            行追加100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行コピー100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行貼付け100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行削除100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可

        End If
        ContextMenuStrip100.Show(Pos)
    End Sub

    ''' <summary>
    ''' The same "*" copy rule for the fifth tab's grid.
    ''' </summary>
    Private Sub DataGridView105_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView105.CellEndEdit
        If Edit_On_New_Row(DataGridView105, e, AddressOf DataGridView105_CellEndEdit) Then Exit Sub
        If DataGridView105.CurrentCellAddress.Y <= 0 Then Exit Sub            '０行より上には出来ない
        If DataGridView105.CurrentCellAddress.X <> 0 Then Exit Sub            '変更したｾﾙ(列)「０」以外は次に処理するｾﾙ１つ前のセルをコピー
        If Trim(DataGridView105(0, DataGrid105_Cell_Y).Value) <> "*" Then Exit Sub       '確定したセルの内容が「＊」以外は次に処理するセル1つ前のセルをコピー
        Dim I As Short
        For I = 0 To Grid100_Col_n
            DataGridView105(I, DataGridView105.CurrentCellAddress.Y).Value = DataGridView105(I, DataGridView105.CurrentCellAddress.Y - 1).Value
        Next

    End Sub
    ''' <summary>
    ''' The same right-click menu logic for the fifth tab's grid.
    ''' </summary>
    Private Sub DataGridView105_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView105.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim ModifierKey As Short = Control.ModifierKeys \ &H10000
        If Button <> 2 Then Exit Sub
        Dim Pos As Point = Control.MousePosition
        If DataGridView105.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
            行追加100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行コピー100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行貼付け100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
            行削除100ToolStripMenuItem.Enabled = False      'コンテキストメニュー使用禁止
        Else
            行追加100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行コピー100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行貼付け100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可
            行削除100ToolStripMenuItem.Enabled = True      'コンテキストメニュー使用許可

        End If
        ContextMenuStrip100.Show(Pos)
    End Sub

#End Region

#Region "〇行追加、行コピー、貼付、削除"
    ''' <summary>
    ''' Rows.Insert puts a new blank row at the current row's index, which pushes the current row
    ''' down by one in the grid on the selected tab.
    ''' </summary>
    Private Sub 行追加100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加100ToolStripMenuItem.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)            '選択セルの１つ上に新規行追加
            Case 1
                DataGridView102.Rows.Insert(DataGridView102.CurrentCell.RowIndex)            '選択セルの１つ上に新規行追加
            Case 2
                DataGridView103.Rows.Insert(DataGridView103.CurrentCell.RowIndex)            '選択セルの１つ上に新規行追加
            Case 3
                DataGridView104.Rows.Insert(DataGridView104.CurrentCell.RowIndex)            '選択セルの１つ上に新規行追加
            Case 4
                DataGridView105.Rows.Insert(DataGridView105.CurrentCell.RowIndex)            '選択セルの１つ上に新規行追加
        End Select


    End Sub

    ''' <summary>
    ''' Copies the selected rows of the visible grid into DataGrid100_Select_y without changing the
    ''' grid. Only rows in the Selected state count, so cells selected without their whole row add
    ''' nothing.
    ''' </summary>
    Private Sub 行コピー100ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー100ToolStripMenuItem.Click
        '選択行の抽出---------------------------------------------------------------------------------------------
        Select Case TabControl1.SelectedIndex
            Case 0
                DataGrid100_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 1
                DataGrid100_Select_n = DataGridView102.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 2
                DataGrid100_Select_n = DataGridView103.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 3
                DataGrid100_Select_n = DataGridView104.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Case 4
                DataGrid100_Select_n = DataGridView105.Rows.GetRowCount(DataGridViewElementStates.Selected)
        End Select
        ' ReDim clears the previous buffer. The row bound equals the count, so rows 0 to n-1 are
        ' filled and slot n stays empty.
        ReDim DataGrid100_Select_y(Grid100_Col_n, DataGrid100_Select_n)
        Dim I As Short
        Dim Row As Short = 0
        Select Case TabControl1.SelectedIndex
            Case 0
                ' Buffer rows are filled in the order SelectedRows returns them, and paste keeps
                ' that order in its own way.
                For Each Datarow As DataGridViewRow In DataGridView101.SelectedRows             '選択行ごとのDataGridView1行目を取得する
                    For I = 0 To Grid100_Col_n
                        DataGrid100_Select_y(I, Row) = DataGridView101(I, Datarow.Index).Value
                    Next
                    Row += 1
                Next
            Case 1
                For Each Datarow As DataGridViewRow In DataGridView102.SelectedRows             '選択行ごとのDataGridView1行目を取得する
                    For I = 0 To Grid100_Col_n
                        DataGrid100_Select_y(I, Row) = DataGridView102(I, Datarow.Index).Value
                    Next
                    Row += 1
                Next
            Case 2
                For Each Datarow As DataGridViewRow In DataGridView103.SelectedRows             '選択行ごとのDataGridView1行目を取得する
                    For I = 0 To Grid100_Col_n
                        DataGrid100_Select_y(I, Row) = DataGridView103(I, Datarow.Index).Value
                    Next
                    Row += 1
                Next
            Case 3
                For Each Datarow As DataGridViewRow In DataGridView104.SelectedRows             '選択行ごとのDataGridView1行目を取得する
                    For I = 0 To Grid100_Col_n
                        DataGrid100_Select_y(I, Row) = DataGridView104(I, Datarow.Index).Value
                    Next
                    Row += 1
                Next
            Case 4
                For Each Datarow As DataGridViewRow In DataGridView105.SelectedRows             '選択行ごとのDataGridView1行目を取得する
                    For I = 0 To Grid100_Col_n
                        DataGrid100_Select_y(I, Row) = DataGridView105(I, Datarow.Index).Value
                    Next
                    Row += 1
                Next

        End Select


    End Sub

    ''' <summary>
    ''' Inserts the buffered rows at the current row of the visible grid after a Yes answer; No and
    ''' Cancel both leave the grid unchanged.
    ''' </summary>
    Private Sub 行貼付け101ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け100ToolStripMenuItem.Click
        ' The buffer count is 0 until a copy or delete has stored rows, so paste first shows this
        ' message.
        If DataGrid100_Select_n <= 0 Then
            Dim message As String = "<コピー元の行>が指定されていません。"
            Dim Ret As MsgBoxResult
            Ret = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Dim message As String = "<コピー行>を貼付(挿入)します。よろしいですか？"
            Dim Ret As MsgBoxResult
            Ret = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If Ret = MsgBoxResult.Yes Then
                Dim Row As Integer = 0
                Select Case TabControl1.SelectedIndex
                    Case 0
                        ' Rows are inserted at the current row's index, so the current row and
                        ' everything below it move down.
                        Row = DataGridView101.CurrentCell.RowIndex
                    Case 1
                        Row = DataGridView102.CurrentCell.RowIndex
                    Case 2
                        Row = DataGridView103.CurrentCell.RowIndex
                    Case 3
                        Row = DataGridView104.CurrentCell.RowIndex
                    Case 4
                        Row = DataGridView105.CurrentCell.RowIndex
                End Select

                Dim I As Short
                Dim J As Short
                ' Buffer rows are taken from last to first, and each is inserted one row below the
                ' previous one. Example: with two buffered rows and current row 5, buffer row 1
                ' lands at 5, buffer row 0 at 6, and the old row 5 moves to 7.
                For J = DataGrid100_Select_n - 1 To 0 Step -1
                    Select Case TabControl1.SelectedIndex
                        Case 0
                            DataGridView101.Rows.Insert(Row)
                            For I = 0 To Grid100_Col_n
                                DataGridView101(I, Row).Value = DataGrid100_Select_y(I, J)
                            Next
                        Case 1
                            DataGridView102.Rows.Insert(Row)
                            For I = 0 To Grid100_Col_n
                                DataGridView102(I, Row).Value = DataGrid100_Select_y(I, J)
                            Next
                        Case 2
                            DataGridView103.Rows.Insert(Row)
                            For I = 0 To Grid100_Col_n
                                DataGridView103(I, Row).Value = DataGrid100_Select_y(I, J)
                            Next
                        Case 3
                            DataGridView104.Rows.Insert(Row)
                            For I = 0 To Grid100_Col_n
                                DataGridView104(I, Row).Value = DataGrid100_Select_y(I, J)
                            Next
                        Case 4
                            DataGridView105.Rows.Insert(Row)
                            For I = 0 To Grid100_Col_n
                                DataGridView105(I, Row).Value = DataGrid100_Select_y(I, J)
                            Next
                    End Select

                    Row += 1

                Next
            ElseIf Ret = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a Yes answer, stores the selected rows of the visible grid in the paste buffer and
    ''' removes them, so a later paste can put them back.
    ''' </summary>
    Private Sub 行削除100ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除100ToolStripMenuItem.Click              '行切取コンテキストメニューの処理
        Dim message As String = "<選択行>を削除します。よろしいですか？"
        Dim Ret As MsgBoxResult
        Ret = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If Ret = MsgBoxResult.Yes Then
            '選択行の抽出---------------------------------------------------------------------------------------------
            Select Case TabControl1.SelectedIndex
                Case 0
                    DataGrid100_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 1
                    DataGrid100_Select_n = DataGridView102.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 2
                    DataGrid100_Select_n = DataGridView103.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 3
                    DataGrid100_Select_n = DataGridView104.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 4
                    DataGrid100_Select_n = DataGridView105.Rows.GetRowCount(DataGridViewElementStates.Selected)
            End Select
            ' Reusing the copy buffer replaces any rows copied earlier; after the delete, paste
            ' inserts the deleted rows.
            ReDim DataGrid100_Select_y(Grid100_Col_n, DataGrid100_Select_n)
            Dim I As Integer
            Dim Row As Integer = 0
            Select Case TabControl1.SelectedIndex
                Case 0
                    ' From here on, a runtime error in this handler resumes at the next statement
                    ' instead of stopping the loop.
                    On Error Resume Next
                    For Each Datarow As DataGridViewRow In DataGridView101.SelectedRows            '選択行ごとのDataGridView1行目を取得する
                        For I = 0 To Grid100_Col_n
                            DataGrid100_Select_y(I, Row) = DataGridView101(I, Datarow.Index).Value
                        Next
                        Row += 1
                        'ワークシートから削除する
                        DataGridView101.Rows.Remove(DataGridView101.Rows(Datarow.Index))
                    Next
                Case 1
                    On Error Resume Next
                    For Each Datarow As DataGridViewRow In DataGridView102.SelectedRows            '選択行ごとのDataGridView1行目を取得する
                        For I = 0 To Grid100_Col_n
                            DataGrid100_Select_y(I, Row) = DataGridView102(I, Datarow.Index).Value
                        Next
                        Row += 1
                        'ワークシートから削除する
                        DataGridView102.Rows.Remove(DataGridView102.Rows(Datarow.Index))
                    Next
                Case 2
                    On Error Resume Next
                    For Each Datarow As DataGridViewRow In DataGridView103.SelectedRows            '選択行ごとのDataGridView1行目を取得する
                        For I = 0 To Grid100_Col_n
                            DataGrid100_Select_y(I, Row) = DataGridView103(I, Datarow.Index).Value
                        Next
                        Row += 1
                        'ワークシートから削除する
                        DataGridView103.Rows.Remove(DataGridView103.Rows(Datarow.Index))
                    Next
                Case 3
                    On Error Resume Next
                    For Each Datarow As DataGridViewRow In DataGridView104.SelectedRows            '選択行ごとのDataGridView1行目を取得する
                        For I = 0 To Grid100_Col_n
                            DataGrid100_Select_y(I, Row) = DataGridView104(I, Datarow.Index).Value
                        Next
                        Row += 1
                        'ワークシートから削除する
                        DataGridView104.Rows.Remove(DataGridView104.Rows(Datarow.Index))
                    Next
                Case 4
                    On Error Resume Next
                    For Each Datarow As DataGridViewRow In DataGridView105.SelectedRows            '選択行ごとのDataGridView1行目を取得する
                        For I = 0 To Grid100_Col_n
                            DataGrid100_Select_y(I, Row) = DataGridView105(I, Datarow.Index).Value
                        Next
                        Row += 1
                        'ワークシートから削除する
                        DataGridView105.Rows.Remove(DataGridView105.Rows(Datarow.Index))
                    Next
            End Select

        ElseIf Ret = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub

#End Region

#Region "〇マスターファイルの更新読込処理"
    ''' <summary>
    ''' Saves the grids to the data file and then copies that file over the one in Master_Dir, after
    ''' a Yes answer.
    ''' </summary>
    Private Sub Button_Master_Put_Click(sender As Object, e As EventArgs) Handles Button_Master_Put.Click         'マスターファイルを更新

        If Add_Position < 0 Then Exit Sub
        Dim Data_Pos As String = Data_Dir + "\" + Add_kbn_nam(Add_Position) + "_mas_Kou_Nam.dat"
        Dim Mast_Pos As String = Master_Dir + "\" + Add_kbn_nam(Add_Position) + "_mas_Kou_Nam.dat"
        ' RowCount includes the blank entry row when the grid shows one, so at most one row in
        ' every grid is treated as no data.
        If DataGridView101.RowCount <= 1 And DataGridView102.RowCount <= 1 And DataGridView103.RowCount <= 1 And
            DataGridView104.RowCount <= 1 And DataGridView105.RowCount <= 1 Then
            Dim message As String = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            Dim Ret As MsgBoxResult
            Ret = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else

            Dim message As String = "既存の<項目ﾏｽﾀｰ>を上書きします。よろしいですか？"
            Dim Ret As MsgBoxResult
            Ret = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If Ret = MsgBoxResult.Yes Then
                ' The save must come first, because FileCopy sends the data file's current
                ' contents to Master_Dir.
                Call Put_Master_Data()                                            '出力処理
                FileCopy(Data_Pos, Mast_Pos)                                      'マスターディレクトリにコピー

            ElseIf Ret = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Replaces the current position's data file with the copy from Master_Dir and reloads the
    ''' grids from it, after a Yes answer.
    ''' </summary>
    Private Sub Button_Master_Get_Click(sender As Object, e As EventArgs) Handles Button_Master_Get.Click

        ' Unlike the update button, this accepts position 8. For 8 the file copy still runs, but
        ' Get_Master_Data returns at its range check and the cleared grids stay empty.
        If Add_Position < 0 Or Add_Position > 8 Then
            Dim message As String = "<拾い区分がチェックされていません>　処理中止します。"
            Dim Ret As MsgBoxResult
            Ret = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The grids are saved to the data file only while RadioButton1 is checked, and the copy
        ' below then overwrites that file.
        If RadioButton1.Checked Then    '次の操作で最後状態を保存
            Call Put_Master_Data()
        End If
        Dim Data_Pos As String = Data_Dir + "\" + Add_kbn_nam(Add_Position) + "_mas_Kou_Nam.dat"
        Dim Mast_Pos As String = Master_Dir + "\" + Add_kbn_nam(Add_Position) + "_mas_Kou_Nam.dat"
        ' Dir returns an empty string when the master file is missing, and nothing changes in that
        ' case.
        If Len(Dir(Mast_Pos, vbNormal)) <= 0 Then
            Dim message As String = "<項目ﾏｽﾀｰ>が見当たりません。処理中止します。"
            Dim Ret As MsgBoxResult
            Ret = MessageBox.Show(message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Dim message As String = "<項目ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
            Dim Ret As MsgBoxResult
            Ret = MessageBox.Show(message, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If Ret = MsgBoxResult.Yes Then
                Dim Flg As Object = 0  'Flg=0:総てｸﾘｱ、Flg=1:グリッド０をクリアー
                Call Clr_Text(Flg)
                ' The grids are cleared, the master file replaces the local one and is shown.
                FileCopy(Mast_Pos, Data_Pos)                                      'マスターからデータにコピー
                Call Get_Master_Data()
            ElseIf Ret = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

    End Sub

#End Region

#Region "〇　DataGridViewのセル(列＝TOP)移動時にIMEをoff"
    ''' <summary>
    ''' Turns IME off for typing in this grid, records the new current cell for CellEndEdit and
    ''' List_mas_Click, and refreshes the List_mas choices for the entered column.
    ''' </summary>
    Private Sub DataGridView101_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellEnter
        DataGridView101.ImeMode = ImeMode.Off
        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X           'ｶﾚﾝﾄセルの位置をﾜｰｸにｾｯ
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y           'ｶﾚﾝﾄセルの位置をﾜｰｸにｾｯ
        Call Set_List_master()
    End Sub
    Private Sub DataGridView102_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView102.CellEnter
        DataGridView102.ImeMode = ImeMode.Off
        DataGrid102_Cell_X = DataGridView102.CurrentCellAddress.X           'ｶﾚﾝﾄセルの位置をﾜｰｸにｾｯ
        DataGrid102_Cell_Y = DataGridView102.CurrentCellAddress.Y           'ｶﾚﾝﾄセルの位置をﾜｰｸにｾｯ
        Call Set_List_master()
    End Sub
    Private Sub DataGridView103_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView103.CellEnter
        DataGridView103.ImeMode = ImeMode.Off
        DataGrid103_Cell_X = DataGridView103.CurrentCellAddress.X           'ｶﾚﾝﾄセルの位置をﾜｰｸにｾｯ
        DataGrid103_Cell_Y = DataGridView103.CurrentCellAddress.Y           'ｶﾚﾝﾄセルの位置をﾜｰｸにｾｯ
        Call Set_List_master()
    End Sub
    Private Sub DataGridView104_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView104.CellEnter
        DataGridView104.ImeMode = ImeMode.Off
        DataGrid104_Cell_X = DataGridView104.CurrentCellAddress.X           'ｶﾚﾝﾄセルの位置をﾜｰｸにｾｯ
        DataGrid104_Cell_Y = DataGridView104.CurrentCellAddress.Y           'ｶﾚﾝﾄセルの位置をﾜｰｸにｾｯ
        Call Set_List_master()
    End Sub
    Private Sub DataGridView105_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView105.CellEnter
        DataGridView105.ImeMode = ImeMode.Off
        DataGrid105_Cell_X = DataGridView105.CurrentCellAddress.X           'ｶﾚﾝﾄセルの位置をﾜｰｸにｾｯ
        DataGrid105_Cell_Y = DataGridView105.CurrentCellAddress.Y           'ｶﾚﾝﾄセルの位置をﾜｰｸにｾｯ
        Call Set_List_master()
    End Sub
#End Region

#Region "DataGridView102～105共通（DataGridView101の場合"
    ''' <summary>
    ''' The Insert key adds a blank row above the current row, and Enter moves one cell right
    ''' instead of one row down.
    ''' </summary>
    Private Sub DataGridView101_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView101.KeyDown
        ' KeyData includes modifier keys, so only a bare Insert matches; the Enter test uses
        ' KeyCode, so Enter with Shift or Ctrl is also turned into Tab.
        If e.KeyData = Keys.Insert Then
            DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)            '選択セルの１つ上に新規行追加
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Handled stops the grid's own Enter handling, and the queued Tab then moves the
            ' current cell to the next column.
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' The same Insert and Enter handling as DataGridView101_KeyDown, for the second tab's grid.
    ''' </summary>
    Private Sub DataGridView102_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView102.KeyDown
        If e.KeyData = Keys.Insert Then
            DataGridView102.Rows.Insert(DataGridView102.CurrentCell.RowIndex)            '選択セルの１つ上に新規行追加
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The same key handling for the third tab's grid.
    ''' </summary>
    Private Sub DataGridView103_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView103.KeyDown
        If e.KeyData = Keys.Insert Then
            DataGridView103.Rows.Insert(DataGridView103.CurrentCell.RowIndex)            '選択セルの１つ上に新規行追加
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The same key handling for the fourth tab's grid.
    ''' </summary>
    Private Sub DataGridView104_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView104.KeyDown
        If e.KeyData = Keys.Insert Then
            DataGridView104.Rows.Insert(DataGridView104.CurrentCell.RowIndex)            '選択セルの１つ上に新規行追加
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The same key handling for the fifth tab's grid.
    ''' </summary>
    Private Sub DataGridView105_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView105.KeyDown
        If e.KeyData = Keys.Insert Then
            DataGridView105.Rows.Insert(DataGridView105.CurrentCell.RowIndex)            '選択セルの１つ上に新規行追加
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

#End Region


End Class
