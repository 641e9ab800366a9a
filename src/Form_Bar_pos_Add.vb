''' <summary>
''' Edits the contents of the SteelBar_zai, SteelBar_tei, SteelBar_fuk and SteelBar_ful data files
''' in four grids, then writes every grid back to its file when the form closes. Load locks the
''' menu, formats the grids and checks the masters. Only if those checks pass does Get_Data read
''' each file into its grid; the last three grids get built-in default rows when their file yields
''' none. Each grid has its own row-number painter and a right-click menu for insert, copy, paste
''' and delete, and copy, delete and paste share one buffer per grid. In the first grid, the column
''' being entered decides which master list List_mas shows, and clicking an entry writes it into the
''' row being edited.
''' </summary>
Public Class Form_Bar_pos_Add
    ''' <summary>
    ''' Caption for every message box on this form, and the first part of the window title.
    ''' </summary>
    Dim Taitol As String = "鉄筋配置"
    Dim ans As MsgBoxResult
    ''' <summary>
    ''' ans and smsg are shared by all dialogs; each handler sets them just before reading them, so
    ''' no value carries over from one handler to the next.
    ''' </summary>
    Dim smsg As String = ""
    Dim kek As Double

    Dim smst As String
    ''' <summary>
    ''' These four paths are built in Load from the data directory. Get_Data reads them and Put_Data
    ''' overwrites them, so both depend on Load having run first.
    ''' </summary>
    Dim Data_path_zai As String
    Dim Data_path_tei As String
    Dim Data_path_fuk As String
    Dim Data_path_ful As String


    ''' <summary>
    ''' Also serves as the upper bound of Kom_nam, so that array always has Kom_n + 1 slots.
    ''' </summary>
    Dim Kom_n As Integer                                    '項目マスターファイル件数
    Dim Kom_nam(0) As String                                 '項目マスターファイル
    ''' <summary>
    ''' Holds "1", "1-3" or "1-6", set by DataGridView1_CellEnter from the current column.
    ''' Set_List_master and List_mas_Click both switch on it, so the list shown and the place a
    ''' click writes to always agree. Before any cell is entered it matches no case, so the list
    ''' stays empty and clicks do nothing.
    ''' </summary>
    Dim DataGrid_pos As String
    ''' <summary>
    ''' Set True only after Get_Data has run; FormClosed reads it to decide whether Put_Data may
    ''' rewrite the files.
    ''' </summary>
    Dim Data_loaded As Boolean = False

    ''' <summary>
    ''' This is the highest column index, not a count. Loops run 0 To 6, which covers seven columns,
    ''' and it also sizes the first dimension of the copy buffer.
    ''' </summary>
    Dim Grid1_Col_n As Short = 6
    ''' <summary>
    ''' DataGrid1_Select_n is the number of rows last copied or deleted. DataGrid1_Select_y(column,
    ''' row) holds their values, and paste reads both. ReDim with n gives n + 1 row slots, and the
    ''' last slot is never filled.
    ''' </summary>
    Dim DataGrid1_Select_n As Integer
    Dim DataGrid1_Select_y(,) As String
    Dim DataGrid1_Cell_X As Integer
    Dim DataGrid1_Cell_Y As Integer

    ''' <summary>
    ''' Covers 26 columns, 0 to 25. A SteelBar_tei line also carries 26 fields, but in a different
    ''' order; see the mapping in Get_Data and Put_Data.
    ''' </summary>
    Dim Grid301_Col_n As Short = 25
    Dim DataGrid301_Select_n As Integer
    Dim DataGrid301_Select_y(,) As String
    Dim DataGrid301_Cell_X As Integer
    Dim DataGrid301_Cell_Y As Integer

    ''' <summary>
    ''' Covers columns 0 to 7, which is eight cells per SteelBar_fuk row.
    ''' </summary>
    Dim Grid401_Col_n As Short = 7
    Dim DataGrid401_Select_n As Integer
    Dim DataGrid401_Select_y(,) As String
    Dim DataGrid401_Cell_X As Integer
    Dim DataGrid401_Cell_Y As Integer

    ''' <summary>
    ''' Loops run 0 To 2, so three cells per SteelBar_ful row are read and written, while the
    ''' default row fills only columns 0 and 1.
    ''' </summary>
    Dim Grid501_Col_n As Short = 2
    ''' <summary>
    ''' Set_DataGrid_Format assigns this to RowCount, so the grid holds no data rows before Get_Data
    ''' adds its own.
    ''' </summary>
    Dim Grid501_Row_n As Short = 0
    Dim DataGrid501_Select_n As Integer
    Dim DataGrid501_Select_y(,) As String
    Dim DataGrid501_Cell_X As Integer
    Dim DataGrid501_Cell_Y As Integer

    ''' <summary>
    ''' The order of steps matters. The paths must be set before Get_Data or Put_Data use them. Grid
    ''' formatting must come before rows are added. Get_Koumoku_master must fill Kom_nam before
    ''' Set_List_master can show it.
    ''' </summary>
    Private Sub Form_Bar_pos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Visible = True
        ' The title is the caption, a full-width slash, the data directory, and then the data name
        ' inside ≪≫.
        Me.Text = Taitol + "／" + Es_Pro_2017.Data_Dir + "　　≪" + Es_Pro_2017.Data_Nam + "≫"
        ' The form starts with the input method switched off, so values typed into the grids are
        ' entered directly.
        Me.ImeMode = Windows.Forms.ImeMode.Off

        ' Paired with Menu_Rock_Off in FormClosed, which runs even when loading stops at a master
        ' error.
        Call Menu_Rock_On()

        Data_path_zai = Es_Pro_2017.Data_Dir + "\SteelBar_zai.dat"
        Data_path_tei = Es_Pro_2017.Data_Dir + "\SteelBar_tei.dat"
        Data_path_fuk = Es_Pro_2017.Data_Dir + "\SteelBar_fuk.dat"
        Data_path_ful = Es_Pro_2017.Data_Dir + "\SteelBar_ful.dat"

        ' Besides styling, this resets DataGridView501 to zero rows, so the row counter in
        ' Get_Data starts out matching the grid.
        Call Set_DataGrid_Format()
        Dim msg As String = ""

        ' The item master, bar material master and project data are loaded only when
        ' Set_RcKutai_master returns no message; otherwise the grids stay empty and are not saved.
        Call Set_RcKutai_master(msg)
        If Len(Trim(msg)) > 0 Then
            ' The returned text is shown with a request to check the masters appended.
            smsg = msg + " ﾏｽﾀｰを確認ください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            Call Get_Koumoku_master()
            ' This is the second gate: a non-empty message from Get_Barzai_master is shown as is,
            ' with an empty caption, and Get_Data is then skipped.
            Call Get_Barzai_master(msg)
            If Len(msg) > 0 Then
                ans = MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                Call Get_Data()
                ' Set only after every file has been read, so a failed master check can never lead
                ' to the files being overwritten with empty grids.
                Data_loaded = True
            End If
        End If

    End Sub
    Private Sub Form_Bar_pos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The four files are rewritten from the grids only when Load read them in, so a close
        ' after Load skipped Get_Data leaves them as they were.
        If Data_loaded Then Call Put_Data()
        ' Runs whether or not data was loaded, undoing the Menu_Rock_On call made in Load.
        Call Menu_Rock_Off()

    End Sub
    ''' <summary>
    ''' Builds Kom_nam from mas_SteelBar.dat in two passes. The first pass counts lines to size the
    ''' array, and the second stores the raw text of the matching lines. File number 1 is opened and
    ''' closed within each pass.
    ''' </summary>
    Private Sub Get_Koumoku_master()
        Dim stxt, spass As String
        Dim linc As Integer

        ' Reset first, so a missing or empty master file leaves a single empty slot and the list
        ' then shows nothing.
        Kom_n = 0
        ReDim Kom_nam(Kom_n)
        spass = ""
        stxt = ""
        spass = Es_Pro_2017.Data_Dir + "\mas_SteelBar.dat"

        ' Dir returns an empty string when the file does not exist, and the FileLen test skips a
        ' zero-length file.
        If Len(Dir(spass)) > 0 Then
            If FileLen(spass) > 0 Then
                FileOpen(1, spass, OpenMode.Input)
                Do Until EOF(1)
                    stxt = LineInput(1)
                    If Len(Trim(stxt)) > 0 Then
                        ' The counting pass matches the word anywhere in a line, while the storing
                        ' pass below compares the whole first field.
                        If InStr(1, stxt, "鉄筋") <> 0 Then Kom_n = Kom_n + 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
        ' ReDim without Preserve clears the array. Upper bound Kom_n gives Kom_n + 1 slots; for
        ' example, two counted lines give slots 0 to 2.
        ReDim Kom_nam(Kom_n)
        linc = 0
        If Len(Dir(spass)) > 0 Then
            If FileLen(spass) > 0 Then
                FileOpen(1, spass, OpenMode.Input)
                Do Until EOF(1)
                    stxt = LineInput(1)
                    If Len(Trim(stxt)) > 0 Then
                        Dim sval(20) As Object
                        Call Line_Analysis_IO(stxt, sval, 20)
                        ' Only lines whose first parsed field equals the word exactly are kept,
                        ' and the whole unparsed line is stored. Slots left unfilled stay Nothing,
                        ' and Set_List_master skips them as blank.
                        If sval(0) = "鉄筋" Then
                            Kom_nam(linc) = stxt
                            linc = linc + 1
                        End If
                    End If
                Loop
                FileClose(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the four files in turn, reusing file number 1, which is closed before the next file is
    ''' opened. lc is the grid row being filled, and sw records whether a file produced any row.
    ''' </summary>
    Private Sub Get_Data()
        Dim lc As Short
        Dim ac As Short
        Dim sw As Boolean
        '**************************************
        '*****   鉄筋材質    **********************
        If Len(Dir(Data_path_zai)) > 0 Then
            If FileLen(Data_path_zai) > 0 Then
                FileOpen(1, Data_path_zai, OpenMode.Input)
                Dim lin_max As Short = 15
                Dim line(lin_max) As Object
                Dim stxt As String = ""
                lc = 0
                Do Until EOF(1)
                    stxt = LineInput(1)
                    ' Re-dimensioned for every line, so fields from a longer previous line cannot
                    ' leak into a shorter one.
                    ReDim line(lin_max)
                    Call Line_Analysis_IO(stxt, line, lin_max)
                    ' Lines with a blank first field are skipped without advancing lc. Because the
                    ' grid started empty, lc always equals the index of the row just added.
                    If Len(Trim(line(0))) > 0 Then
                        Call DataGridView1.Rows.Add()
                        ' Fields 0 to 6 go into columns 0 to 6 unchanged.
                        For ac = 0 To Grid1_Col_n
                            DataGridView1.Item(ac, lc).Value = line(ac)
                        Next
                        lc += 1
                    End If
                Loop
                FileClose(1)
            End If
        End If


        ' Reset so the defaults below are used when SteelBar_tei is missing, empty or holds only
        ' lines with a blank first field.
        sw = False
        '**************************************
        '*****   鉄筋定着    **********************
        If Len(Dir(Data_path_tei)) > 0 Then
            If FileLen(Data_path_tei) > 0 Then
                FileOpen(1, Data_path_tei, OpenMode.Input)
                Dim lin_max As Short = 30
                Dim line(lin_max) As Object
                Dim stxt As String = ""
                lc = 0
                Do Until EOF(1)
                    stxt = LineInput(1)
                    ReDim line(lin_max)
                    Call Line_Analysis_IO(stxt, line, lin_max)
                    If Len(Trim(line(0))) > 0 Then
                        sw = True
                        Call DataGridView301.Rows.Add()
                        ' A line holds 26 fields. Fields 0 to 17 are grid columns 0-4, 7-9, 12-14,
                        ' 17-19 and 22-25, in that order, and fields 18 to 25 are the column pairs
                        ' 5-6, 10-11, 15-16 and 20-21. Put_Data writes the same order, so any
                        ' change to a group here must be made there too.
                        For ac = 0 To 4
                            DataGridView301.Item(ac, lc).Value = line(ac)
                        Next
                        For ac = 5 To 6
                            ' Column 5 takes field 18 and column 6 takes field 19.
                            DataGridView301.Item(ac, lc).Value = line(ac + 13)
                        Next

                        For ac = 7 To 9
                            ' Columns 7 to 9 take fields 5 to 7.
                            DataGridView301.Item(ac, lc).Value = line(ac - 2)
                        Next
                        For ac = 10 To 11
                            ' Columns 10 and 11 take fields 20 and 21.
                            DataGridView301.Item(ac, lc).Value = line(ac + 10)
                        Next

                        For ac = 12 To 14
                            ' Columns 12 to 14 take fields 8 to 10.
                            DataGridView301.Item(ac, lc).Value = line(ac - 4)
                        Next
                        For ac = 15 To 16
                            ' Columns 15 and 16 take fields 22 and 23.
                            DataGridView301.Item(ac, lc).Value = line(ac + 7)
                        Next

                        For ac = 17 To 19
                            ' Columns 17 to 19 take fields 11 to 13.
                            DataGridView301.Item(ac, lc).Value = line(ac - 6)
                        Next
                        For ac = 20 To 21
                            ' Columns 20 and 21 take fields 24 and 25.
                            DataGridView301.Item(ac, lc).Value = line(ac + 4)
                        Next
                        For ac = 22 To Grid301_Col_n
                            ' Columns 22 to 25 take fields 14 to 17.
                            DataGridView301.Item(ac, lc).Value = line(ac - 8)
                        Next
                        lc += 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
        ' The six default rows are written cell by cell as strings. Empty cells hold "" rather
        ' than Nothing, and Put_Data still writes a field for each of them, so every saved line
        ' keeps 26 fields.
        If sw = False Then
            '           (  ｺﾝｸﾘ強度 ))SD295　　　 SD345　　　　SD390　　　　 SD490　　　　ｽﾗﾌﾞ下端　　　　　　　　|
            '            (1)   (2)   L1  L2  L2  La Lb  L1  L2 L2   La  Lb  L1  L2 L2   La  Lb  L3  L3   　(d)　(mm)|
            '            |    |    |  |  |  |  |  |  |  |  |  |  |  |  |  |   |  |  |  |  |  |  |   |   |   |   |
            '        18   18   45  40 30 20 15 50 40 30 20 20                          20  10  10  150
            '        21   21   40  35 25 15 15 45 35 25 20 20  50  40 30 20  20          20  10  10  150
            '        24   27   35  30 20 15 15 40 35 25 20 15  45  40 30 20  20  55  45   35      150
            '        30   36   35  30 20 15 15 35 30 20 15 15  40  35  25 20  15  50  40  30  25        150
            '        39   45   30  25 15 15 15 35 30 20 15 15  40  35  25 20  15  45  40  30  20        150
            '        48   60   30  25 15 15 15 30 25 15 15 15  35  30  20 15  15  40  35  25  20        150
            '
            lc = 0
            ' lc is set by hand before each block, and the row is added before its cells are
            ' filled.
            DataGridView301.Rows.Add()
            DataGridView301.Item(0, lc).Value = "18"
            DataGridView301.Item(1, lc).Value = "18"
            DataGridView301.Item(2, lc).Value = "45"
            DataGridView301.Item(3, lc).Value = "40"
            DataGridView301.Item(4, lc).Value = "30"
            DataGridView301.Item(5, lc).Value = "20"
            DataGridView301.Item(6, lc).Value = "15"

            DataGridView301.Item(7, lc).Value = "50"
            DataGridView301.Item(8, lc).Value = "40"
            DataGridView301.Item(9, lc).Value = "30"
            DataGridView301.Item(10, lc).Value = "20"
            DataGridView301.Item(11, lc).Value = "20"

            ' Row 0 leaves columns 12 to 21 empty.
            DataGridView301.Item(12, lc).Value = ""
            DataGridView301.Item(13, lc).Value = ""
            DataGridView301.Item(14, lc).Value = ""
            DataGridView301.Item(15, lc).Value = ""
            DataGridView301.Item(16, lc).Value = ""

            DataGridView301.Item(17, lc).Value = ""
            DataGridView301.Item(18, lc).Value = ""
            DataGridView301.Item(19, lc).Value = ""
            DataGridView301.Item(20, lc).Value = ""
            DataGridView301.Item(21, lc).Value = ""

            DataGridView301.Item(22, lc).Value = "20"
            DataGridView301.Item(23, lc).Value = "10"
            DataGridView301.Item(24, lc).Value = "10"
            DataGridView301.Item(25, lc).Value = "150"

            lc = 1
            DataGridView301.Rows.Add()
            DataGridView301.Item(0, lc).Value = "21"
            DataGridView301.Item(1, lc).Value = "21"
            DataGridView301.Item(2, lc).Value = "40"
            DataGridView301.Item(3, lc).Value = "35"
            DataGridView301.Item(4, lc).Value = "25"
            DataGridView301.Item(5, lc).Value = "15"
            DataGridView301.Item(6, lc).Value = "15"

            DataGridView301.Item(7, lc).Value = "45"
            DataGridView301.Item(8, lc).Value = "35"
            DataGridView301.Item(9, lc).Value = "25"
            DataGridView301.Item(10, lc).Value = "20"
            DataGridView301.Item(11, lc).Value = "20"

            DataGridView301.Item(12, lc).Value = "50"
            DataGridView301.Item(13, lc).Value = "40"
            DataGridView301.Item(14, lc).Value = "30"
            DataGridView301.Item(15, lc).Value = "20"
            DataGridView301.Item(16, lc).Value = "20"

            ' Row 1 leaves columns 17 to 21 empty.
            DataGridView301.Item(17, lc).Value = ""
            DataGridView301.Item(18, lc).Value = ""
            DataGridView301.Item(19, lc).Value = ""
            DataGridView301.Item(20, lc).Value = ""
            DataGridView301.Item(21, lc).Value = ""

            DataGridView301.Item(22, lc).Value = "20"
            DataGridView301.Item(23, lc).Value = "10"
            DataGridView301.Item(24, lc).Value = "10"
            DataGridView301.Item(25, lc).Value = "150"

            lc = 2
            DataGridView301.Rows.Add()
            DataGridView301.Item(0, lc).Value = "24"
            DataGridView301.Item(1, lc).Value = "27"
            DataGridView301.Item(2, lc).Value = "35"
            DataGridView301.Item(3, lc).Value = "30"
            DataGridView301.Item(4, lc).Value = "20"
            DataGridView301.Item(5, lc).Value = "15"
            DataGridView301.Item(6, lc).Value = "15"

            DataGridView301.Item(7, lc).Value = "40"
            DataGridView301.Item(8, lc).Value = "35"
            DataGridView301.Item(9, lc).Value = "25"
            DataGridView301.Item(10, lc).Value = "20"
            DataGridView301.Item(11, lc).Value = "15"

            DataGridView301.Item(12, lc).Value = "45"
            DataGridView301.Item(13, lc).Value = "40"
            DataGridView301.Item(14, lc).Value = "30"
            DataGridView301.Item(15, lc).Value = "20"
            DataGridView301.Item(16, lc).Value = "20"

            DataGridView301.Item(17, lc).Value = "55"
            DataGridView301.Item(18, lc).Value = "45"
            DataGridView301.Item(19, lc).Value = "35"
            DataGridView301.Item(20, lc).Value = "25"
            ' Rows 2 to 5 leave only column 21 empty.
            DataGridView301.Item(21, lc).Value = ""

            DataGridView301.Item(22, lc).Value = "20"
            DataGridView301.Item(23, lc).Value = "10"
            DataGridView301.Item(24, lc).Value = "10"
            DataGridView301.Item(25, lc).Value = "150"

            lc = 3
            DataGridView301.Rows.Add()
            DataGridView301.Item(0, lc).Value = "30"
            DataGridView301.Item(1, lc).Value = "36"
            DataGridView301.Item(2, lc).Value = "35"
            DataGridView301.Item(3, lc).Value = "30"
            DataGridView301.Item(4, lc).Value = "20"
            DataGridView301.Item(5, lc).Value = "15"
            DataGridView301.Item(6, lc).Value = "15"

            DataGridView301.Item(7, lc).Value = "35"
            DataGridView301.Item(8, lc).Value = "30"
            DataGridView301.Item(9, lc).Value = "20"
            DataGridView301.Item(10, lc).Value = "15"
            DataGridView301.Item(11, lc).Value = "15"

            DataGridView301.Item(12, lc).Value = "40"
            DataGridView301.Item(13, lc).Value = "35"
            DataGridView301.Item(14, lc).Value = "25"
            DataGridView301.Item(15, lc).Value = "20"
            DataGridView301.Item(16, lc).Value = "15"

            DataGridView301.Item(17, lc).Value = "50"
            DataGridView301.Item(18, lc).Value = "40"
            DataGridView301.Item(19, lc).Value = "30"
            DataGridView301.Item(20, lc).Value = "25"
            DataGridView301.Item(21, lc).Value = ""

            DataGridView301.Item(22, lc).Value = "20"
            DataGridView301.Item(23, lc).Value = "10"
            DataGridView301.Item(24, lc).Value = "10"
            DataGridView301.Item(25, lc).Value = "150"
            lc = 4
            DataGridView301.Rows.Add()
            DataGridView301.Item(0, lc).Value = "39"
            DataGridView301.Item(1, lc).Value = "45"
            DataGridView301.Item(2, lc).Value = "30"
            DataGridView301.Item(3, lc).Value = "25"
            DataGridView301.Item(4, lc).Value = "15"
            DataGridView301.Item(5, lc).Value = "15"
            DataGridView301.Item(6, lc).Value = "15"

            DataGridView301.Item(7, lc).Value = "35"
            DataGridView301.Item(8, lc).Value = "30"
            DataGridView301.Item(9, lc).Value = "20"
            DataGridView301.Item(10, lc).Value = "15"
            DataGridView301.Item(11, lc).Value = "15"

            DataGridView301.Item(12, lc).Value = "40"
            DataGridView301.Item(13, lc).Value = "35"
            DataGridView301.Item(14, lc).Value = "25"
            DataGridView301.Item(15, lc).Value = "15"
            DataGridView301.Item(16, lc).Value = "15"

            DataGridView301.Item(17, lc).Value = "45"
            DataGridView301.Item(18, lc).Value = "40"
            DataGridView301.Item(19, lc).Value = "30"
            DataGridView301.Item(20, lc).Value = "20"
            DataGridView301.Item(21, lc).Value = ""

            DataGridView301.Item(22, lc).Value = "20"
            DataGridView301.Item(23, lc).Value = "10"
            DataGridView301.Item(24, lc).Value = "10"
            DataGridView301.Item(25, lc).Value = "150"

            lc = 5
            DataGridView301.Rows.Add()
            DataGridView301.Item(0, lc).Value = "48"
            DataGridView301.Item(1, lc).Value = "60"
            DataGridView301.Item(2, lc).Value = "30"
            DataGridView301.Item(3, lc).Value = "25"
            DataGridView301.Item(4, lc).Value = "15"
            DataGridView301.Item(5, lc).Value = "15"
            DataGridView301.Item(6, lc).Value = "15"

            DataGridView301.Item(7, lc).Value = "30"
            DataGridView301.Item(8, lc).Value = "25"
            DataGridView301.Item(9, lc).Value = "15"
            DataGridView301.Item(10, lc).Value = "15"
            DataGridView301.Item(11, lc).Value = "15"

            DataGridView301.Item(12, lc).Value = "35"
            DataGridView301.Item(13, lc).Value = "30"
            DataGridView301.Item(14, lc).Value = "20"
            DataGridView301.Item(15, lc).Value = "15"
            DataGridView301.Item(16, lc).Value = "15"

            DataGridView301.Item(17, lc).Value = "40"
            DataGridView301.Item(18, lc).Value = "35"
            DataGridView301.Item(19, lc).Value = "25"
            DataGridView301.Item(20, lc).Value = "20"
            DataGridView301.Item(21, lc).Value = ""

            DataGridView301.Item(22, lc).Value = "20"
            DataGridView301.Item(23, lc).Value = "10"
            DataGridView301.Item(24, lc).Value = "10"
            DataGridView301.Item(25, lc).Value = "150"
        End If

        ' Reset so the SteelBar_fuk defaults below apply when that file gives no row.
        sw = False
        '**************************************
        '*****   鉄筋ﾌｯｸ　D値  **********************
        If Len(Dir(Data_path_fuk)) > 0 Then
            If FileLen(Data_path_fuk) > 0 Then
                FileOpen(1, Data_path_fuk, OpenMode.Input)
                Dim lin_max As Short = 20
                Dim line(lin_max) As Object
                Dim stxt As String = ""
                lc = 0
                Do Until EOF(1)
                    stxt = LineInput(1)
                    ReDim line(lin_max)
                    Call Line_Analysis_IO(stxt, line, lin_max)
                    If Len(Trim(line(0))) > 0 Then
                        sw = True
                        Call DataGridView401.Rows.Add()
                        ' Fields 0 to 7 go into columns 0 to 7.
                        For ac = 0 To Grid401_Col_n
                            DataGridView401.Item(ac, lc).Value = line(ac)
                        Next
                        lc += 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
        ' The default table is eleven rows, labelled in column 0, with numbers filled in by bands
        ' of rows.
        If sw = False Then
            lc = 0
            ' Loop Until tests after the body, so this runs for lc = 0 to 10 and adds one row per
            ' pass.
            Do
                DataGridView401.Rows.Add()
                Select Case lc
                    Case 0
                        DataGridView401.Item(0, lc).Value = "D10"
                    Case 1
                        DataGridView401.Item(0, lc).Value = "D13"
                    Case 2
                        DataGridView401.Item(0, lc).Value = "D16"
                    Case 3
                        DataGridView401.Item(0, lc).Value = "D19"
                    Case 4
                        DataGridView401.Item(0, lc).Value = "D22"
                    Case 5
                        DataGridView401.Item(0, lc).Value = "D25"
                    Case 6
                        DataGridView401.Item(0, lc).Value = "D29"
                    Case 7
                        DataGridView401.Item(0, lc).Value = "D32"
                    Case 8
                        DataGridView401.Item(0, lc).Value = "D35"
                    Case 9
                        DataGridView401.Item(0, lc).Value = "D38"
                    Case 10
                        DataGridView401.Item(0, lc).Value = "D41"
                End Select
                lc += 1
            Loop Until lc > 10
            ' Columns 1 to 3 get 3, 3, 5 for rows 0 to 2.
            lc = 0
            Do
                DataGridView401.Item(1, lc).Value = "3"
                DataGridView401.Item(2, lc).Value = "3"
                DataGridView401.Item(3, lc).Value = "5"
                lc += 1
            Loop Until lc > 2

            ' Columns 1 to 3 get 4, 4, 5 for rows 3 to 10.
            lc = 3
            Do
                DataGridView401.Item(1, lc).Value = "4"
                DataGridView401.Item(2, lc).Value = "4"
                DataGridView401.Item(3, lc).Value = "5"
                lc += 1
            Loop Until lc > 10
            ' Columns 4 to 7 are filled in three bands: rows 0 to 2 get 3, 3, 5, 5; rows 3 to 5
            ' get 4, 4, 5, 5; and rows 6 to 10 get 4, 4, 5, 6. The last two bands differ only in
            ' column 7.
            lc = 0
            Do
                DataGridView401.Item(4, lc).Value = "3"
                DataGridView401.Item(5, lc).Value = "3"
                DataGridView401.Item(6, lc).Value = "5"
                DataGridView401.Item(7, lc).Value = "5"
                lc += 1
            Loop Until lc > 2

            lc = 3
            Do
                DataGridView401.Item(4, lc).Value = "4"
                DataGridView401.Item(5, lc).Value = "4"
                DataGridView401.Item(6, lc).Value = "5"
                DataGridView401.Item(7, lc).Value = "5"
                lc += 1
            Loop Until lc > 5
            lc = 6
            Do
                DataGridView401.Item(4, lc).Value = "4"
                DataGridView401.Item(5, lc).Value = "4"
                DataGridView401.Item(6, lc).Value = "5"
                DataGridView401.Item(7, lc).Value = "6"
                lc += 1
            Loop Until lc > 10
        End If
        ' Reset so the SteelBar_ful default applies when that file gives no row.
        sw = False
        '**************************************
        '*****   鉄筋ﾌｯｸ余長     **********************
        If Len(Dir(Data_path_ful)) > 0 Then
            If FileLen(Data_path_ful) > 0 Then
                FileOpen(1, Data_path_ful, OpenMode.Input)
                Dim lin_max As Short = 10
                Dim line(lin_max) As Object
                Dim stxt As String = ""
                lc = 0
                Do Until EOF(1)
                    stxt = LineInput(1)
                    ReDim line(lin_max)
                    Call Line_Analysis_IO(stxt, line, lin_max)
                    If Len(Trim(line(0))) > 0 Then
                        sw = True
                        Call DataGridView501.Rows.Add()
                        ' Fields 0 to 2 fill three cells of each row.
                        For ac = 0 To Grid501_Col_n
                            DataGridView501.Item(ac, lc).Value = line(ac)
                        Next
                        lc += 1
                    End If
                Loop
                FileClose(1)
            End If
        End If
        ' The single default row is written once: lc becomes 1 after the first pass, which ends
        ' the loop. Column 2 is left unset.
        If sw = False Then
            lc = 0
            Do
                DataGridView501.Rows.Add()
                Select Case lc
                    Case 0
                        DataGridView501.Item(0, lc).Value = "4"
                        DataGridView501.Item(1, lc).Value = "8"
                End Select
                lc += 1
            Loop Until lc > 0
        End If
    End Sub
    ''' <summary>
    ''' Rewrites all four files in Output mode, replacing their previous contents with the current
    ''' grid rows, using file number 101.
    ''' </summary>
    Private Sub Put_Data()
        Dim line As String = ""
        Dim ir, ic As Short

        '**************************************
        '*****   鉄筋材質    **********************
        FileOpen(101, Data_path_zai, OpenMode.Output)
        For ir = 0 To DataGridView1.RowCount - 1
            ' Rows with a blank column 0 are not written, which includes the placeholder row whose
            ' cells are Nothing. A row whose first cell the user cleared is therefore dropped from
            ' the file.
            If Len(Trim(DataGridView1.Item(0, ir).Value)) > 0 Then
                line = Trim(DataGridView1.Item(0, ir).Value)
                For ic = 1 To Grid1_Col_n
                    ' Fields are joined with Ele_k, and each cell is trimmed first, so no saved
                    ' value keeps leading or trailing spaces.
                    line = line + Ele_k + Trim(DataGridView1.Item(ic, ir).Value)
                Next
                PrintLine(101, line)
            End If
        Next
        FileClose(101)
        '**************************************
        '*****   鉄筋定着    **********************
        FileOpen(101, Data_path_tei, OpenMode.Output)
        For ir = 0 To DataGridView301.RowCount - 1

            If Len(Trim(DataGridView301.Item(0, ir).Value)) > 0 Then
                line = Trim(DataGridView301.Item(0, ir).Value)
                ' The write order reverses the Get_Data mapping. For example, default row 0 is
                ' written as 18,18,45,40,30 | 50,40,30 | three blanks | three blanks |
                ' 20,10,10,150 | 20,15 | 20,20 | two blanks | two blanks.
                For ic = 1 To 4
                    line = line + Ele_k + Trim(DataGridView301.Item(ic, ir).Value)
                Next
                For ic = 7 To 9
                    line = line + Ele_k + Trim(DataGridView301.Item(ic, ir).Value)
                Next
                For ic = 12 To 14
                    line = line + Ele_k + Trim(DataGridView301.Item(ic, ir).Value)
                Next
                For ic = 17 To 19
                    line = line + Ele_k + Trim(DataGridView301.Item(ic, ir).Value)
                Next
                For ic = 22 To Grid301_Col_n
                    line = line + Ele_k + Trim(DataGridView301.Item(ic, ir).Value)
                Next

                ' The column pairs 5-6, 10-11, 15-16 and 20-21 go last, as fields 18 to 25.
                For ic = 5 To 6
                    line = line + Ele_k + Trim(DataGridView301.Item(ic, ir).Value)
                Next
                For ic = 10 To 11
                    line = line + Ele_k + Trim(DataGridView301.Item(ic, ir).Value)
                Next
                For ic = 15 To 16
                    line = line + Ele_k + Trim(DataGridView301.Item(ic, ir).Value)
                Next
                For ic = 20 To 21
                    line = line + Ele_k + Trim(DataGridView301.Item(ic, ir).Value)
                Next

                PrintLine(101, line)
            End If
        Next
        FileClose(101)
        '**************************************
        '*****   鉄筋ﾌｯｸ D値     **********************
        FileOpen(101, Data_path_fuk, OpenMode.Output)
        ' Writes columns 0 to 7 of each SteelBar_fuk row.
        For ir = 0 To DataGridView401.RowCount - 1
            If Len(Trim(DataGridView401.Item(0, ir).Value)) > 0 Then
                line = Trim(DataGridView401.Item(0, ir).Value)
                For ic = 1 To Grid401_Col_n
                    line = line + Ele_k + Trim(DataGridView401.Item(ic, ir).Value)
                Next
                PrintLine(101, line)
            End If
        Next
        FileClose(101)
        '**************************************
        '*****   鉄筋ﾌｯｸ余長     **********************
        FileOpen(101, Data_path_ful, OpenMode.Output)
        ' Writes columns 0 to 2 of each SteelBar_ful row.
        For ir = 0 To DataGridView501.RowCount - 1
            If Len(Trim(DataGridView501.Item(0, ir).Value)) > 0 Then
                line = Trim(DataGridView501.Item(0, ir).Value)
                For ic = 1 To Grid501_Col_n
                    line = line + Ele_k + Trim(DataGridView501.Item(ic, ir).Value)
                Next
                PrintLine(101, line)
            End If
        Next
        FileClose(101)
    End Sub
    ''' <summary>
    ''' Sorting is disabled on every grid, so the visible order of rows stays the file order and the
    ''' row indexes used by insert, copy and paste stay consistent. The back colours only mark
    ''' column groups.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim ic As Short

        For ic = 0 To Grid1_Col_n
            DataGridView1.Columns(ic).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(ic).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView1.Columns(4).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightGray

        ' Freezing column 1 also freezes the column to its left, so columns 0 and 1 stay in view
        ' while the 26 columns scroll horizontally.
        DataGridView301.Columns(1).Frozen = True                                 '固定
        For ic = 0 To Grid301_Col_n
            DataGridView301.Columns(ic).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView301.Columns(ic).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            DataGridView301.Columns(ic).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        DataGridView301.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView301.Columns(1).DefaultCellStyle.BackColor = Color.LightCyan
        For ic = 2 To 6
            DataGridView301.Columns(ic).DefaultCellStyle.BackColor = Color.LightYellow
        Next
        For ic = 12 To 16
            DataGridView301.Columns(ic).DefaultCellStyle.BackColor = Color.LightYellow
        Next
        DataGridView301.Columns(22).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView301.Columns(23).DefaultCellStyle.BackColor = Color.LightYellow

        For ic = 0 To Grid401_Col_n
            DataGridView401.Columns(ic).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView401.Columns(ic).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView401.Columns(ic).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        DataGridView401.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan
        DataGridView401.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView401.Columns(2).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView401.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow

        ' With RowCount set to zero, the rows that Get_Data adds start at index 0.
        DataGridView501.RowCount = Grid501_Row_n

        For ic = 0 To Grid501_Col_n
            DataGridView501.Columns(ic).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView501.Columns(ic).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView501.Columns(ic).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub
    ''' <summary>
    ''' ColumnIndex &lt; 0 selects row header cells, and RowIndex &gt;= 0 leaves out the top-left
    ''' header. The cell is first painted normally, then its 1-based row number is drawn on top; row
    ''' index 0 shows "1".
    ''' </summary>
    Private Sub DataGridView301_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView301.CellPainting

        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            ' セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            ' 行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            ' Shrinking the rectangle by 2 pixels on each side keeps the number clear of the
            ' header border.
            indexRect.Inflate(-2, -2)


            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), e.CellStyle.Font, _
                indexRect, e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            ' Marking the event handled stops the default painting from drawing over the number.
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Inserts a blank row at the current row's index, pushing the current row and everything below
    ''' it down by one.
    ''' </summary>
    Private Sub 行追加301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加301ToolStripMenuItem.Click
        Call DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Replaces the buffer with the selected rows, stored in the order SelectedRows enumerates
    ''' them, as entries 0 to n-1 with all 26 columns each.
    ''' </summary>
    Private Sub 行コピー301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー301ToolStripMenuItem.Click

        DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
        Dim ic As Short
        Dim id As Short = 0

        For Each row As DataGridViewRow In DataGridView301.SelectedRows
            For ic = 0 To Grid301_Col_n
                DataGrid301_Select_y(ic, id) = DataGridView301.Item(ic, row.Index).Value
            Next
            id = id + 1
        Next

    End Sub

    Private Sub 行貼付け301ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け301ToolStripMenuItem.Click

        ' A count of zero means nothing has been copied or deleted yet, so there is nothing to
        ' paste.
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Only Yes pastes; No and Cancel both leave the grid unchanged.
        If ans = vbYes Then
            Dim ic, id As Short
            Dim ir As Integer = 0

            ir = DataGridView301.CurrentCell.RowIndex
            ' Entries are inserted from last to first at a moving index. For example, with the
            ' current row at 5 and two entries, entry 1 lands at row 5, entry 0 at row 6, and the
            ' old row 5 moves to row 7.
            For id = DataGrid301_Select_n - 1 To 0 Step -1
                Call DataGridView301.Rows.Insert(ir)
                For ic = 0 To Grid301_Col_n
                    DataGridView301.Item(ic, ir).Value = DataGrid301_Select_y(ic, id)
                Next
                ir = ir + 1
            Next
        ElseIf ans = vbNo Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Refills the shared buffer with the rows it removes, so a paste after a delete puts those
    ''' rows back in.
    ''' </summary>
    Private Sub 行削除301ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除301ToolStripMenuItem.Click

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = vbYes Then
            DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
            Dim ic As Integer
            Dim id As Integer = 0

            ' From here on, a runtime error in any statement is skipped and execution resumes at
            ' the next statement.
            On Error Resume Next
            For Each row As DataGridViewRow In DataGridView301.SelectedRows
                For ic = 0 To Grid301_Col_n
                    DataGrid301_Select_y(ic, id) = DataGridView301.Item(ic, row.Index).Value
                Next
                id += 1
                Call DataGridView301.Rows.Remove(DataGridView301.Rows(row.Index))
            Next
        ElseIf ans = vbNo Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' MouseButtons.Left is 0x100000 and Right is 0x200000, so integer division gives 1 for the
    ''' left button and 2 for the right; only a right-click opens the menu.
    ''' </summary>
    Private Sub DataGridView301_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView301.MouseUp
        Dim imb As Short = eventArgs.Button \ MouseButtons.Left
        Dim ikb As Short = Control.ModifierKeys \ Keys.Alt

        If imb = 2 Then


            Dim p As Point = MousePosition
            ' All four items are enabled together only when at least one cell is selected.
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

            ' MousePosition is in screen coordinates, which is what Show(Point) expects, so the
            ' menu opens at the cursor.
            Me.ContextMenuStrip301.Show(p)
        End If

    End Sub
    ''' <summary>
    ''' Records the column and row of the cell just entered in DataGridView301.
    ''' </summary>
    Private Sub DataGridView301_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y
    End Sub


    ''' <summary>
    ''' Draws the row numbers for DataGridView401 the same way the DataGridView301 painter does.
    ''' </summary>
    Private Sub DataGridView401_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView401.CellPainting

        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            ' セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            ' 行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)


            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), e.CellStyle.Font, _
                indexRect, e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If

    End Sub

    Private Sub 行追加401ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加401ToolStripMenuItem.Click
        ' Inserts a blank row above the current row of DataGridView401.
        Call DataGridView401.Rows.Insert(DataGridView401.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Fills the DataGridView401 buffer with eight columns for each selected row.
    ''' </summary>
    Private Sub 行コピー401ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー401ToolStripMenuItem.Click

        DataGrid401_Select_n = DataGridView401.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid401_Select_y(Grid401_Col_n, DataGrid401_Select_n)
        Dim ic As Short
        Dim id As Short = 0

        For Each row As DataGridViewRow In DataGridView401.SelectedRows
            For ic = 0 To Grid401_Col_n
                DataGrid401_Select_y(ic, id) = DataGridView401.Item(ic, row.Index).Value
            Next
            id = id + 1
        Next

    End Sub

    Private Sub 行貼付け401ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け401ToolStripMenuItem.Click

        If DataGrid401_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = vbYes Then
            Dim ic, id As Short
            Dim ir As Integer = 0

            ir = DataGridView401.CurrentCell.RowIndex
            ' Inserts the entries in reverse order, so the last entry ends up at the current row
            ' and entry 0 lowest, with the old current row below them all.
            For id = DataGrid401_Select_n - 1 To 0 Step -1
                Call DataGridView401.Rows.Insert(ir)
                For ic = 0 To Grid401_Col_n
                    DataGridView401.Item(ic, ir).Value = DataGrid401_Select_y(ic, id)
                Next
                ir = ir + 1
            Next
        ElseIf ans = vbNo Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' As with DataGridView301, the removed rows stay in the buffer and can be pasted back in.
    ''' </summary>
    Private Sub 行削除401ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除401ToolStripMenuItem.Click

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = vbYes Then
            DataGrid401_Select_n = DataGridView401.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid401_Select_y(Grid401_Col_n, DataGrid401_Select_n)
            Dim ic As Integer
            Dim id As Integer = 0

            On Error Resume Next
            For Each row As DataGridViewRow In DataGridView401.SelectedRows
                For ic = 0 To Grid401_Col_n
                    DataGrid401_Select_y(ic, id) = DataGridView401.Item(ic, row.Index).Value
                Next
                id += 1
                Call DataGridView401.Rows.Remove(DataGridView401.Rows(row.Index))
            Next
        ElseIf ans = vbNo Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' imb equals 2 only for the right button, using the same division as the DataGridView301
    ''' handler.
    ''' </summary>
    Private Sub DataGridView401_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView401.MouseUp
        Dim imb As Short = eventArgs.Button \ MouseButtons.Left
        Dim ikb As Short = Control.ModifierKeys \ Keys.Alt

        If imb = 2 Then


            Dim p As Point = MousePosition
            If DataGridView401.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加401ToolStripMenuItem.Enabled = False
                行コピー401ToolStripMenuItem.Enabled = False
                行貼付け401ToolStripMenuItem.Enabled = False
                行削除401ToolStripMenuItem.Enabled = False
            Else
                行追加401ToolStripMenuItem.Enabled = True
                行コピー401ToolStripMenuItem.Enabled = True
                行貼付け401ToolStripMenuItem.Enabled = True
                行削除401ToolStripMenuItem.Enabled = True
            End If

            Me.ContextMenuStrip401.Show(p)
        End If

    End Sub
    ''' <summary>
    ''' Records the column and row of the cell just entered in DataGridView401.
    ''' </summary>
    Private Sub DataGridView401_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView401.CellEnter
        DataGrid401_Cell_X = DataGridView401.CurrentCellAddress.X
        DataGrid401_Cell_Y = DataGridView401.CurrentCellAddress.Y
    End Sub


    ''' <summary>
    ''' Draws the row numbers for DataGridView1 the same way as the other two painters.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting

        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            ' セルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            ' 行番号を描画する範囲を決定する
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)


            ' 行番号を描画する
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), e.CellStyle.Font, _
                indexRect, e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If

    End Sub

    Private Sub 行追加1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行追加1ToolStripMenuItem.Click
        ' Inserts a blank row above the current row of DataGridView1.
        Call DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Fills the DataGridView1 buffer with seven columns for each selected row.
    ''' </summary>
    Private Sub 行コピー1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行コピー1ToolStripMenuItem.Click

        DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)
        Dim ic As Short
        Dim id As Short = 0

        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            For ic = 0 To Grid1_Col_n
                DataGrid1_Select_y(ic, id) = DataGridView1.Item(ic, row.Index).Value
            Next
            id = id + 1
        Next

    End Sub

    Private Sub 行貼付け1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行貼付け1ToolStripMenuItem.Click

        If DataGrid1_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = vbYes Then
            Dim ic, id As Short
            Dim ir As Integer = 0

            ir = DataGridView1.CurrentCell.RowIndex
            ' Inserts the entries from last to first, starting at the current row, in the same
            ' order as the other grids.
            For id = DataGrid1_Select_n - 1 To 0 Step -1
                Call DataGridView1.Rows.Insert(ir)
                For ic = 0 To Grid1_Col_n
                    DataGridView1.Item(ic, ir).Value = DataGrid1_Select_y(ic, id)
                Next
                ir = ir + 1
            Next
        ElseIf ans = vbNo Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The removed rows stay in DataGrid1_Select_y, so the paste command can restore them.
    ''' </summary>
    Private Sub 行削除1ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 行削除1ToolStripMenuItem.Click

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = vbYes Then
            DataGrid1_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DataGrid1_Select_y(Grid1_Col_n, DataGrid1_Select_n)
            Dim ic As Integer
            Dim id As Integer = 0

            On Error Resume Next
            For Each row As DataGridViewRow In DataGridView1.SelectedRows
                For ic = 0 To Grid1_Col_n
                    DataGrid1_Select_y(ic, id) = DataGridView1.Item(ic, row.Index).Value
                Next
                id += 1
                Call DataGridView1.Rows.Remove(DataGridView1.Rows(row.Index))
            Next
        ElseIf ans = vbNo Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Only the right button, which gives imb = 2, opens ContextMenuStrip1.
    ''' </summary>
    Private Sub DataGridView1_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles DataGridView1.MouseUp
        Dim imb As Short = eventArgs.Button \ MouseButtons.Left
        Dim ikb As Short = Control.ModifierKeys \ Keys.Alt

        If imb = 2 Then


            Dim p As Point = MousePosition
            If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加1ToolStripMenuItem.Enabled = False
                行コピー1ToolStripMenuItem.Enabled = False
                行貼付け1ToolStripMenuItem.Enabled = False
                行削除1ToolStripMenuItem.Enabled = False
            Else
                行追加1ToolStripMenuItem.Enabled = True
                行コピー1ToolStripMenuItem.Enabled = True
                行貼付け1ToolStripMenuItem.Enabled = True
                行削除1ToolStripMenuItem.Enabled = True
            End If

            Me.ContextMenuStrip1.Show(p)
        End If

    End Sub
    ''' <summary>
    ''' Besides recording the cell, this decides which master list List_mas shows. DataGrid1_Cell_Y
    ''' then becomes the row that List_mas_Click writes into.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y

        ' Column 3 gives "1-3", column 6 gives "1-6", and any other column gives "1". For example,
        ' entering row 2, column 3 shows the bar material list.
        DataGrid_pos = "1"
        If DataGridView1.CurrentCellAddress.X = 3 Then
            DataGrid_pos = "1-3"
        ElseIf DataGridView1.CurrentCellAddress.X = 6 Then
            DataGrid_pos = "1-6"
        End If
        ' The list is rebuilt on every cell entry, including entries that the code causes in
        ' List_mas_Click.
        Call Set_List_master()
    End Sub
    ''' <summary>
    ''' Clears List_mas and fills it according to DataGrid_pos, without sorting, so entries keep the
    ''' order of their source arrays.
    ''' </summary>
    Private Sub Set_List_master()
        Dim linc As Short = 0

        List_mas.Sorted = False
        List_mas.Items.Clear()
        Select Case DataGrid_pos
            Case "1"
                ' Shows slots 0 to Kom_n inclusive and skips blank or unset slots.
                For linc = 0 To Kom_n
                    If Len(Trim(Kom_nam(linc))) > 0 Then
                        List_mas.Items.Add(Kom_nam(linc))
                    End If
                Next

            Case "1-3"
                ' Reads the global arrays from index 0 to mas_Barzai_n inclusive, again skipping
                ' blank entries.
                For linc = 0 To mas_Barzai_n
                    If Len(Trim(mas_Barzai_nam(linc))) > 0 Then
                        List_mas.Items.Add(mas_Barzai_nam(linc))
                    End If
                Next

            Case "1-6"
                ' Column 6 only offers these two fixed entries.
                List_mas.Items.Add("圧接継手")
                List_mas.Items.Add("機械継手")
        End Select
    End Sub
    ''' <summary>
    ''' Writes the clicked entry into DataGridView1 according to DataGrid_pos. In case "1" the entry
    ''' is parsed into fields; in the other cases the trimmed text is used as is.
    ''' </summary>
    Private Sub List_mas_Click(sender As Object, e As EventArgs) Handles List_mas.Click
        Dim id, ick As Short

        ' SelectedIndex is -1 when no entry is selected, so the click is ignored.
        If List_mas.SelectedIndex < 0 Then Exit Sub
        Dim stxt As String = Trim(List_mas.Items(List_mas.SelectedIndex))
        If Len(Trim(stxt)) <= 0 Then Exit Sub

        Dim line_max As Short = 15
        Dim line(line_max) As Object
        ReDim line(line_max)
        ' Parses the entry into 16 slots, of which only case "1" uses the first six.
        Call Line_Analysis_IO(stxt, line, line_max)

        ick = 0


        Select Case DataGrid_pos
            Case "1"
                ' On the placeholder row at the bottom, a real row is added first, and the index
                ' that Rows.Add returns becomes the target row.
                If DataGridView1.CurrentRow.IsNewRow Then
                    DataGrid1_Cell_Y = DataGridView1.Rows.Add()
                End If
                ' Fields 0 to 5 replace columns 0 to 5 of the target row, and column 6 is left
                ' untouched. For example, clicking a master line while in row 4, column 1 rewrites
                ' row 4, columns 0 to 5.
                For id = 0 To 5
                    DataGridView1.Item(id, DataGrid1_Cell_Y).Value = line(id)
                Next

            Case "1-3"
                ' The whole master line is written into column 3, and the cursor then moves down
                ' one row in the same column. On the blank row a row is added first, as above.
                If DataGridView1.CurrentRow.IsNewRow Then DataGrid1_Cell_Y = DataGridView1.Rows.Add()
                DataGridView1.Item(3, DataGrid1_Cell_Y).Value = stxt
                ' Moving the current cell fires DataGridView1_CellEnter, which sets
                ' DataGrid1_Cell_Y to the next row and keeps "1-3". Successive clicks therefore
                ' fill column 3 row by row going down.
                DataGridView1.CurrentCell = DataGridView1.Item(3, DataGrid1_Cell_Y + 1)
            Case "1-6"
                If DataGridView1.CurrentRow.IsNewRow Then DataGrid1_Cell_Y = DataGridView1.Rows.Add()
                DataGridView1.Item(6, DataGrid1_Cell_Y).Value = stxt
                ' The same happens in column 6: the cursor moves down one row, so the next click
                ' fills the following row.
                DataGridView1.CurrentCell = DataGridView1.Item(6, DataGrid1_Cell_Y + 1)

        End Select

    End Sub
    ''' <summary>
    ''' Shows a message box with only an OK button, using the given message and title; both
    ''' parameters are untyped.
    ''' </summary>
    Private Sub Msg_Box(ByRef message, ByRef taitl)
        MsgBox(message, MsgBoxStyle.OkOnly, taitl)
    End Sub

End Class
