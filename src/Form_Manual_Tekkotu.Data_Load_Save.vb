' Splits one combined data file into per-identifier temp files, loads one of them into the editing
' grids, writes the edited grids back to that temp file, and joins all temp files into the main
' data file again. Manual_Kutai_Development splits, Manual_Kutai_Get loads, Manual_Kutai_Put
' saves, and Connection_Data rejoins the files in DataGridView1 row order. Each routine builds a
' temp file's path from Data_Dir, Temp_Path_name_Header and Set_Ident_Code of the identifier, and
' they must build it the same way to find each other's files. Every record is Ele_k-separated:
' field 0 is the identifier, field 1 the record kind (区分番号, 固定変数, 附帯, 拾い), and the values follow.
#Region "Option/Imports"
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
#End Region

Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form

#Region "Class Level Declarations"

#End Region

#Region "Windows Form-Level Object Variables"

#End Region

#Region "Current Form Module Variables"

#End Region

#Region "Private Sub Rutine"

#Region "Set_DataGrid_Format"
    ''' <summary>
    ''' Sets the layout of every grid once and swaps two plain text columns for drop-down columns
    ''' that keep the same position and data binding.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim IO1 As Short
        Dim IO2 As Short
        Dim buf_Cod As New DataGridViewComboBoxColumn()
        Dim Object_Cod As DataGridViewComboBoxColumn

        ' DataGridView1 gets a fixed Grid1_Row_n rows, while DataGridView2 and DataGridView101
        ' grow row by row as data is loaded.
        DataGridView1.RowCount = Grid1_Row_n

        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter              '№
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter              '図面№
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter              '色
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter              '備考
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen    'Header BackColor
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen      '№
        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan

        ' The drop-down lists the first column of mas_sBui_nam for indexes 0 to mas_sBui_n and
        ' skips blank or all-space entries, so a blank name never becomes a choice.
        For IO1 = 0 To mas_sBui_n
            If Len(Trim(mas_sBui_nam(IO1, 0))) > 0 Then
                buf_Cod.Items.Add(mas_sBui_nam(IO1, 0))
            End If
        Next IO1

        buf_Cod.DataPropertyName = "Column1_2"  ' データのリンク
        ' The combo column takes the index of Column1_2 and then the original is removed, so the
        ' combo sits at the same position and binds through the copied DataPropertyName.
        ' Mono gives the grid a current cell in its new row before Load; without clearing it the
        ' column swap below leaves that row short of cells.
        DataGridView1.CurrentCell = Nothing
        DataGridView1.Columns.Insert(DataGridView1.Columns("Column1_2").Index, buf_Cod) ''※2
        DataGridView1.Columns.Remove("Column1_2") ''※3

        ' The name is set after the insert and removal so it cannot clash with the "Column1_2"
        ' lookup above, and column 1 is now the drop-down.
        buf_Cod.Name = "部位"
        DataGridView1.Columns(1).Width = 80

        ' Sorting is turned off on every grid so that row order stays the order in which rows are
        ' saved and joined.
        For IO1 = 0 To Grid1_Col_n
            DataGridView1.Columns(IO1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(IO1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next IO1

        For IO1 = 0 To DaihenGrid_Col_n
            DataGridView2.Columns(IO1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView2.Columns(IO1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next IO1
        DataGridView2.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter            '区分番号
        DataGridView2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight             '数値　位置揃え
        DataGridView2.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter            '単位
        DataGridView2.ColumnHeadersDefaultCellStyle.BackColor = Color.LightCyan
        DataGridView2.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan       '区分番号

        For IO1 = 0 To Grid101_Col_n
            DataGridView101.Columns(IO1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView101.Columns(IO1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next IO1
        DataGridView101.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter            '間隔
        DataGridView101.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView101.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight             '数値　位置揃え
        DataGridView101.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight             '数値　位置揃え
        DataGridView101.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter            '単位
        DataGridView101.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon
        DataGridView101.Columns(1).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView101.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView101.Columns(6).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView101.Columns(8).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView101.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow       '集計桁　２４
        DataGridView101.Columns(10).DefaultCellStyle.BackColor = Color.LightYellow       '集計桁　２４

        ' Row 0 of this grid holds search terms and row 1 holds replacements, as the row headers
        ' below show, so Grid201_Row_n must be at least 2.
        DataGridView201.RowCount = Grid201_Row_n
        For IO1 = 0 To Search_Col_n
            DataGridView201.Columns(IO1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView201.Columns(IO1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next IO1
        DataGridView201.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter              '検索/置換
        DataGridView201.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSalmon

        DataGridView201.Rows(0).HeaderCell.Value = "検索"
        DataGridView201.Rows(1).HeaderCell.Value = "置換"
        ' Each cell starts as an empty string, not Nothing, so later Trim and Len checks on the
        ' grid see text.
        For IO1 = 0 To DataGridView201.RowCount - 1
            For IO2 = 0 To Search_Col_n
                DataGridView201.Item(IO2, IO1).Value = ""
                DataGridView201.Item(IO2, IO1).Style.BackColor = Color.LightGray
            Next IO2
        Next IO1

        For IO1 = 0 To Grid301_Col_n
            DataGridView301.Columns(IO1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView301.Columns(IO1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next IO1
        DataGridView301.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
        For IO1 = 6 To 6
            DataGridView301.Columns(IO1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView301.Columns(IO1).DefaultCellStyle.BackColor = Color.LightYellow
        Next IO1
        For IO1 = 7 To 9
            DataGridView301.Columns(IO1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView301.Columns(IO1).DefaultCellStyle.BackColor = Color.LightCyan
        Next IO1

        For IO1 = 0 To Grid501_Col_n
            DataGridView501.Columns(IO1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView501.Columns(IO1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next IO1

        ' The ○/× column offers three choices, and the empty string lets a row be set back to no
        ' mark.
        Object_Cod = New DataGridViewComboBoxColumn()
        Object_Cod.Items.Add("○")
        Object_Cod.Items.Add("×")
        Object_Cod.Items.Add("")

        Object_Cod.DataPropertyName = "Column501_2"   ' データのリンク
        DataGridView501.Columns.Insert(DataGridView501.Columns("Column501_2").Index, Object_Cod) ''※2
        DataGridView501.Columns.Remove("Column501_2") ''※3

        Object_Cod.Name = "○/×"
        DataGridView501.Columns(1).Width = 50


        ' The label shows the data folder that every temp and data path in this form is built
        ' from.
        Label_Data_Dir.Text = Data_Dir
    End Sub
#End Region

#Region "Manual_Kutai_Development"
    ''' <summary>
    ''' Reads In_path line by line and copies each identifier's block into its own temp file, so one
    ''' identifier can later be loaded and saved alone. A missing or empty file writes nothing.
    ''' </summary>
    Private Sub Manual_Kutai_Development(ByVal In_path As String)
        Dim Line_Data As String
        Dim wk_path As String
        Dim Srch_Ident As String
        If Len(Dir(In_path)) > 0 Then
            If FileLen(In_path) > 0 Then
                FileOpen(11, In_path, OpenMode.Input)

                Dim Ident_Bu As String

                Srch_Ident = ""
                Do While EOF(11) = False
                    'Line Input 
                    Line_Data = LineInput(11)
                    ' Lines without the Ele_k separator have no identifier and are skipped.
                    If InStr(1, Line_Data, Ele_k) <> 0 Then
                        'Ident 
                        Ident_Bu = ""
                        ' The identifier is the text before the first separator: for "12" & Ele_k
                        ' & "拾い" & Ele_k & "5" it is "12". Blank identifiers are skipped by the
                        ' check below.
                        Ident_Bu = Mid(Line_Data, 1, InStr(1, Line_Data, Ele_k) - 1)
                        If Len(Trim(Ident_Bu)) > 0 Then
                            ' A line that contains 区分番号 anywhere starts a new block: the previous
                            ' block's file (number 1) is closed and a new temp file for this
                            ' identifier is opened and overwritten.
                            If InStr(1, Line_Data, "区分番号") <> 0 Then
                                If Srch_Ident.Length > 0 Then
                                    FileClose(1)
                                End If
                                Srch_Ident = Ident_Bu
                                wk_path = Data_Dir & "\Temp" & Temp_Path_name_Header & "_" & Set_Ident_Code(Srch_Ident) & ".tmp"
                                FileOpen(1, wk_path, OpenMode.Output)
                                PrintLine(1, Line_Data)

                            Else
                                ' Other lines go to the open file only if their identifier matches
                                ' the last 区分番号 line. The input therefore needs each block's 区分番号
                                ' line first, and lines from other identifiers in between are
                                ' dropped.
                                If Ident_Bu = Srch_Ident Then
                                    PrintLine(1, Line_Data)
                                End If
                            End If

                        End If

                    End If
                Loop
                ' Closes the last block's file, which is still open once the loop ends.
                FileClose(1)
                FileClose(11)
            End If
        End If

        Exit Sub
    End Sub
#End Region

#Region "Put_data"
    ''' <summary>
    ''' Saves the identifier in DataGridView1's current row to its temp file.
    ''' </summary>
    Private Sub Put_data()
        Manual_Kutai_Put()
    End Sub
#End Region

#Region "Put_InputData_List"
    ''' <summary>
    ''' Overwrites Input_List_path with one line per DataGridView501 row that has a value in column
    ''' 0.
    ''' </summary>
    Private Sub Put_InputData_List()

        Dim Wk_Buf As String
        Dim IO1 As Short

        FileOpen(101, Input_List_path, OpenMode.Output)

        Wk_Buf = ""

        For IO1 = 0 To DataGridView501.RowCount - 1
            ' A row whose column 0 is blank or spaces is left out, however the other columns are
            ' filled.
            If Len(Trim(DataGridView501.Item(0, IO1).Value)) > 0 Then
                Wk_Buf = Trim(DataGridView501.Item(0, IO1).Value)
                Wk_Buf = Wk_Buf & Ele_k & Trim(DataGridView501.Item(1, IO1).Value)
                Wk_Buf = Wk_Buf & Ele_k & Trim(DataGridView501.Item(2, IO1).Value)
                ' A fourth field marks selected rows: a selected row "A", "○", "x" is written as
                ' A, ○, x, ※ joined by Ele_k, and an unselected row ends with an empty field.
                If DataGridView501.Rows(IO1).Selected = True Then
                    Wk_Buf = Wk_Buf & Ele_k & "※"
                Else
                    Wk_Buf = Wk_Buf & Ele_k & ""
                End If
                PrintLine(101, Wk_Buf)
            End If
        Next
        FileClose(101)
        Exit Sub
    End Sub
#End Region

#Region "Manual_Kutai_Put"
    ''' <summary>
    ''' Writes the form's current content to the temp file of the identifier in DataGridView1's
    ''' current row, replacing that file, in the same record layout Manual_Kutai_Get reads back.
    ''' </summary>
    Private Sub Manual_Kutai_Put()
        Dim Put_Ident As String
        Dim Set_rec As String
        Dim Wk_Path As String
        Dim IO1 As Short
        Dim IO2 As Short

        ' With no identifier in the current row there is no file name to build, so nothing is
        ' written.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            Exit Sub
        End If

        Put_Ident = ""
        Put_Ident = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Set_rec = ""
        Wk_Path = Data_Dir & "\Temp" & Temp_Path_name_Header & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) & ".tmp"
        FileOpen(11, Wk_Path, OpenMode.Output)
        '第一行
        '変数（ReAdd） Set_rec variable

        Set_rec = Put_Ident & "区分番号"
        ' The first record is identifier, 区分番号, then every DataGridView1 column of the current
        ' row, so column 0 repeats the identifier in field 2 and column 1 lands in field 3.
        For IO1 = 0 To Grid1_Col_n
            Set_rec = Set_rec & Ele_k & DataGridView1.Item(IO1, DataGridView1.CurrentCellAddress.Y).Value
        Next IO1
        PrintLine(11, Set_rec)

        ' Each DataGridView2 row with a value in column 0 becomes a 固定変数 record with all its
        ' columns, and rows with column 0 blank are not saved.
        For IO1 = 0 To DataGridView2.RowCount - 1
            Set_rec = Put_Ident & "固定変数"
            If Len(Trim(DataGridView2.Item(0, IO1).Value)) > 0 Then
                For IO2 = 0 To DaihenGrid_Col_n
                    Set_rec = Set_rec & Ele_k & DataGridView2.Item(IO2, IO1).Value
                Next IO2
                PrintLine(11, Set_rec)
            End If
        Next IO1

        ' The 附帯 text is written only when it is not blank, so a blank box leaves no 附帯 record and
        ' loads back empty.
        If Len(Trim(Futai.Text)) > 0 Then
            Set_rec = Put_Ident & "附帯" & Ele_k & Trim(Futai.Text)
            PrintLine(11, Set_rec)
        End If
        ' A DataGridView101 row is saved as a 拾い record if any of its columns has text, and fully
        ' blank rows are dropped.
        For IO1 = 0 To DataGridView101.RowCount - 1
            Set_rec = Put_Ident & "拾い"
            Dim Chk101 As Boolean
            Chk101 = False
            For IO2 = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101.Item(IO2, IO1).Value)) > 0 Then Chk101 = True : Exit For
            Next IO2
            If Chk101 = True Then
                For IO2 = 0 To Grid101_Col_n
                    Set_rec = Set_rec & Ele_k & DataGridView101.Item(IO2, IO1).Value
                Next IO2
                PrintLine(11, Set_rec)
            End If
        Next IO1


        FileClose(11)

        Exit Sub

    End Sub
#End Region

#Region "Connection_Data"
    ''' <summary>
    ''' Rebuilds Data_path by joining the temp files of the identifiers in DataGridView1, in grid
    ''' row order, through a work file.
    ''' </summary>
    Private Sub Connection_Data()

        Dim Buf_Path As String
        Dim Work_Path As String
        Dim buf_data As String
        Dim IO1 As Integer
        Dim IO2 As Integer

        buf_data = ""

        Work_Path = Data_Dir & "\Temp\Manual_Kutai_Work.tmp"
        FileOpen(11, Work_Path, OpenMode.Output)

        ' Rows with a blank identifier are skipped, and so are identifiers whose temp file is
        ' missing or empty.
        For IO1 = 0 To DataGridView1.RowCount - 1

            If Len(Trim(DataGridView1.Item(0, IO1).Value)) > 0 Then
                Buf_Path = Data_Dir & "\Temp" & Temp_Path_name_Header & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, IO1).Value)) & ".tmp"
                If Len(Dir(Buf_Path)) > 0 Then
                    If FileLen(Buf_Path) > 0 Then
                        FileOpen(1, Buf_Path, OpenMode.Input)
                        Do While EOF(1) = False
                            buf_data = LineInput(1)
                            ' Blank lines in the temp files are not copied to the work file.
                            If Len(Trim(buf_data)) > 0 Then
                                PrintLine(11, buf_data)
                            End If
                            IO2 = IO2 + 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next IO1
        FileClose(11)

        ' Data_path is deleted and replaced only when the work file has content, so if no temp
        ' file gives any line the old data file stays as it was.
        If Len(Dir(Work_Path)) > 0 Then
            If FileLen(Work_Path) > 0 Then
                If Len(Dir(Data_path)) > 0 Then
                    Kill(Data_path)
                End If
                Rename(Work_Path, Data_path)
            End If
        End If

    End Sub
#End Region

#Region "Manual_Kutai_Get"
    ''' <summary>
    ''' Clears the editing area, then fills it from one identifier's temp file, or from its
    ''' Top_Copy_ file when In_mod is "Copy", and finally recalculates.
    ''' </summary>
    Private Sub Manual_Kutai_Get(ByVal In_no As String, ByVal In_mod As String)
        Dim Kutai_Input_Path As String
        Dim col_max As Short
        Dim Buf_l_col() As Object
        Dim Buf_l As String
        Dim Line_Data_CD As String
        Dim Line_Data_Body As String
        Dim IO1 As Short
        Dim IO_Row2 As Integer  '0 ～
        Dim IO_Row3 As Integer  '0 ～
        Dim dummy_no As Object
        dummy_no = 0
        ' Passing 0 keeps the identifier cell of the current DataGridView1 row and clears
        ' everything else.
        Call Clr_Text(dummy_no)
        If Len(Trim(In_no)) <= 0 Then Exit Sub

        Kutai_Input_Path = ""
        ' Copy mode reads a separate Top_Copy_ file, so the copied data is loaded without touching
        ' the identifier's own temp file.
        If In_mod = "Copy" Then
            Kutai_Input_Path = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(In_no) & ".tmp"
        Else
            Kutai_Input_Path = Data_Dir & "\Temp" & Temp_Path_name_Header & "_" & Set_Ident_Code(In_no) & ".tmp"
        End If
        If Len(Dir(Kutai_Input_Path)) <= 0 Then Exit Sub
        If FileLen(Kutai_Input_Path) <= 0 Then Exit Sub
        FileOpen(201, Kutai_Input_Path, OpenMode.Input)
        col_max = 20
        ReDim Buf_l_col(col_max)
        Buf_l = ""
        Line_Data_CD = ""
        Line_Data_Body = ""
        IO1 = 0
        IO_Row2 = 0
        IO_Row3 = 0
        Do While EOF(201) = False
            Buf_l = LineInput(201)
            ' The field array is reallocated for each line so a short line cannot keep fields left
            ' over from the line before.
            ReDim Buf_l_col(col_max) '＋
            Call Line_Analysis_IO(Buf_l, Buf_l_col, col_max)
            ' Field 1 chooses the record kind, and each case reads its values from field 2 onward,
            ' matching the layout Manual_Kutai_Put writes.
            Line_Data_CD = Buf_l_col(1)
            Line_Data_Body = Buf_l_col(2)
            Select Case Line_Data_CD
                'Grid1
                Case "区分番号"
                    ' The identifier cell is overwritten only when In_mod is not blank and not
                    ' "Copy", so a copy keeps the identifier already in the row.
                    If Len(Trim(In_mod)) > 0 And Trim(In_mod) <> "Copy" Then DataGridView1.Item(0, DataGrid1_Cell_Y).Value = Buf_l_col(0)
                    DataGridView1.Item(1, DataGrid1_Cell_Y).Value = Buf_l_col(3)
                    DataGridView1.Item(2, DataGrid1_Cell_Y).Value = Buf_l_col(4)
                    DataGridView1.Item(3, DataGrid1_Cell_Y).Value = Buf_l_col(5)
                    DataGridView1.Item(4, DataGrid1_Cell_Y).Value = Buf_l_col(6)
                    DataGridView1.Item(5, DataGrid1_Cell_Y).Value = Buf_l_col(7)
                ' Rows are appended in file order, and IO_Row2 tracks the row just added because
                ' Clr_Text emptied the grid first.
                Case "固定変数"
                    DataGridView2.Rows.Add()
                    For IO1 = 0 To DaihenGrid_Col_n
                        DataGridView2.Item(IO1, IO_Row2).Value = Buf_l_col(IO1 + 2)
                    Next IO1
                    IO_Row2 = IO_Row2 + 1
                Case "附帯"
                    Futai.Text = Buf_l_col(2)
                Case "拾い"
                    DataGridView101.Rows.Add()
                    For IO1 = 0 To Grid101_Col_n
                        DataGridView101.Item(IO1, IO_Row3).Value = Buf_l_col(IO1 + 2)
                    Next IO1
                    IO_Row3 = IO_Row3 + 1
            End Select

        Loop
        FileClose(201)
        ' When koteihensuu_Area is set, the splitter is sized to the rows plus two rows of 20
        ' pixels each: 3 loaded rows give a distance of 100.
        If koteihensuu_Area Then
            If DataGridView2.RowCount > 0 Then
                SplitContainer3.SplitterDistance = (DataGridView2.RowCount + 2) * 20
            End If
        End If
        ' Calc_Keisan runs after all records are loaded, so it sees the complete grids.
        Call Calc_Keisan()
        Exit Sub

    End Sub

#End Region

#Region "Clr_Text"
    ''' <summary>
    ''' Resets the editing area before a load. Only Flg = 1 also blanks the identifier cell of
    ''' DataGrid1_Cell_Y, and the saved cursor positions of both grids go back to 0.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg)

        If Flg = 1 Then
            DataGridView1.Item(0, DataGrid1_Cell_Y).Value = ""
        End If
        Label_wei.Text = ""
        koz_sec.Text = ""
        Futai.Text = ""
        DataGridView2.Rows.Clear()
        DataGrid2_Cell_X = 0
        DataGrid2_Cell_Y = 0
        DataGridView101.Rows.Clear()
        DataGrid101_Cell_X = 0
        DataGrid101_Cell_Y = 0

    End Sub

#End Region

#End Region

#Region "Event Sub"

#Region "DataGridView1_MouseUp"
    ''' <summary>
    ''' Opens the context menu at the mouse's screen position when the right button is released over
    ''' DataGridView1.
    ''' </summary>
    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        Const LEFT_BUTTON As Integer = 1048576 '0x100000
        Const RIGHT_BUTTON As Integer = 2097152 '0x200000

        ' MouseButtons.Left is &H100000 and Right is &H200000, so dividing by &H100000 gives 1 for
        ' Left and 2 for Right.
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)

        Dim CrlShift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' RIGHT_BUTTON \ LEFT_BUTTON is 2, the value Button has after a right click.
        If Button = (RIGHT_BUTTON \ LEFT_BUTTON) Then
            Dim pos As Point = MousePosition
            ContextMenuStrip1.Show(pos)
        End If
    End Sub
#End Region

#Region "追加ToolStripMenuItem_Click"
    ''' <summary>
    ''' The blank row is inserted at the current row's index, so the current row and all rows below
    ''' it move down by one.
    ''' </summary>
    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem.Click
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Opens the link form without waiting for it to close.
    ''' </summary>
    Private Sub データリンクToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles データリンクToolStripMenuItem2.Click
        Form_Manual_Link.Show()
    End Sub

End Class
