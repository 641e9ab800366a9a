' Stores one column entry of the form as a small tagged text file per grid row, and merges those
' files into the data file. Saving writes the current grid row and the detail text boxes to
' Temp\<Taitol>_<code>.tmp, one line per tag, each line starting with the row key, with the fields
' joined by Ele_k. Loading first blanks the detail boxes with Clr_Text, then reads such a file (or
' a Top_Copy_ file in copy mode) and dispatches each line on its tag. Connection_Data concatenates
' the per-row files in grid order and then replaces Data_path with the result.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each line is laid out as key, tag, values. On the 区分番号 line the values are grid columns 0 to
    ''' Grid1_Col_n, so on reading, column i sits at field i+2. The other lines hold text boxes in a
    ''' fixed order that Manual_Kutai_Get reads back by position, so adding or moving a box means
    ''' changing both methods together.
    ''' </summary>
    Private Sub Rc_Kobetu_Col_Put()
        ' A row with a blank key is not saved, because the key is both the file name and the first
        ' field of every line.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then Exit Sub

        Dim save_file As String
        Dim Prn_Buf As String
        Dim i As Short
        Prn_Buf = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k

        ' This path must match the one Manual_Kutai_Get and Connection_Data build from the same
        ' key, or the saved entry is never found.
        SAVE_FILE = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) & ".tmp"

        ' Output mode creates or truncates the file, so each save fully replaces the row's earlier
        ' entry. File number 11 is also used by Connection_Data, so it is closed at the end before
        ' that can run.
        FileOpen(11, SAVE_FILE, OpenMode.Output)

        Prn_Buf = Prn_Buf & "区分番号"
        ' The loop starts at column 0, so the key appears twice on this line: as the leading field
        ' and again as the first value.
        For i = 0 To Grid1_Col_n
            Prn_Buf = Prn_Buf & Ele_k & DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Value
        Next i
        PrintLine(11, Prn_Buf)

        ' Every following line restarts the buffer with the key, so each line still identifies its
        ' row after the files are merged.
        Prn_Buf = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Prn_Buf = Prn_Buf & "柱配置"
        Prn_Buf = Prn_Buf & Ele_k & cfu.Text
        Prn_Buf = Prn_Buf & Ele_k & kaidaka.Text
        Prn_Buf = Prn_Buf & Ele_k & Combo_calc.Text
        PrintLine(11, Prn_Buf)

        Prn_Buf = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Prn_Buf = Prn_Buf & "直接入力値"
        Prn_Buf = Prn_Buf & Ele_k & uch.Text
        Prn_Buf = Prn_Buf & Ele_k & pan_uph.Text
        Prn_Buf = Prn_Buf & Ele_k & pan_dnh.Text
        Prn_Buf = Prn_Buf & Ele_k & c_gl.Text
        Prn_Buf = Prn_Buf & Ele_k & fc_h.Text
        Prn_Buf = Prn_Buf & Ele_k & fc_gl.Text
        PrintLine(11, Prn_Buf)

        Prn_Buf = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Prn_Buf = Prn_Buf & "柱頭接続部材"
        Prn_Buf = Prn_Buf & Ele_k & cfu_up.Text
        Prn_Buf = Prn_Buf & Ele_k & up_lvl.Text
        PrintLine(11, Prn_Buf)

        Prn_Buf = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Prn_Buf = Prn_Buf & "柱脚接続部材"
        Prn_Buf = Prn_Buf & Ele_k & cfu_dn.Text
        Prn_Buf = Prn_Buf & Ele_k & dn_lvl.Text
        PrintLine(11, Prn_Buf)

        Prn_Buf = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Prn_Buf = Prn_Buf & "柱頭梁配置"
        Prn_Buf = Prn_Buf & Ele_k & gu_fu_L.Text
        Prn_Buf = Prn_Buf & Ele_k & gu_lv_L.Text
        Prn_Buf = Prn_Buf & Ele_k & gu_fu_R.Text
        Prn_Buf = Prn_Buf & Ele_k & gu_lv_R.Text
        Prn_Buf = Prn_Buf & Ele_k & gu_fu_D.Text
        Prn_Buf = Prn_Buf & Ele_k & gu_lv_D.Text
        Prn_Buf = Prn_Buf & Ele_k & gu_fu_U.Text
        Prn_Buf = Prn_Buf & Ele_k & gu_lv_U.Text
        PrintLine(11, Prn_Buf)

        Prn_Buf = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Prn_Buf = Prn_Buf & "柱脚梁配置"
        Prn_Buf = Prn_Buf & Ele_k & gd_fu_L.Text
        Prn_Buf = Prn_Buf & Ele_k & gd_lv_L.Text
        Prn_Buf = Prn_Buf & Ele_k & gd_fu_R.Text
        Prn_Buf = Prn_Buf & Ele_k & gd_lv_R.Text
        Prn_Buf = Prn_Buf & Ele_k & gd_fu_D.Text
        Prn_Buf = Prn_Buf & Ele_k & gd_lv_D.Text
        Prn_Buf = Prn_Buf & Ele_k & gd_fu_U.Text
        Prn_Buf = Prn_Buf & Ele_k & gd_lv_U.Text
        PrintLine(11, Prn_Buf)

        Prn_Buf = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        ' Four walls, numbered 0 to 3, with four boxes each give 16 values. With the key and the
        ' tag that makes 18 fields, indexes 0 to 17, within the 21 slots Manual_Kutai_Get
        ' allocates.
        Prn_Buf = Prn_Buf & "壁配置"
        Prn_Buf = Prn_Buf & Ele_k & wfu0.Text
        Prn_Buf = Prn_Buf & Ele_k & wat0.Text
        Prn_Buf = Prn_Buf & Ele_k & whh0.Text
        Prn_Buf = Prn_Buf & Ele_k & wme0.Text
        Prn_Buf = Prn_Buf & Ele_k & wfu1.Text
        Prn_Buf = Prn_Buf & Ele_k & wat1.Text
        Prn_Buf = Prn_Buf & Ele_k & whh1.Text
        Prn_Buf = Prn_Buf & Ele_k & wme1.Text
        Prn_Buf = Prn_Buf & Ele_k & wfu2.Text
        Prn_Buf = Prn_Buf & Ele_k & wat2.Text
        Prn_Buf = Prn_Buf & Ele_k & whh2.Text
        Prn_Buf = Prn_Buf & Ele_k & wme2.Text
        Prn_Buf = Prn_Buf & Ele_k & wfu3.Text
        Prn_Buf = Prn_Buf & Ele_k & wat3.Text
        Prn_Buf = Prn_Buf & Ele_k & whh3.Text
        Prn_Buf = Prn_Buf & Ele_k & wme3.Text
        PrintLine(11, Prn_Buf)

        FileClose(11)
    End Sub

    ''' <summary>
    ''' Appends the temp file of every grid row with a nonblank key, in row order, to
    ''' Temp\&lt;Taitol&gt;_Work.tmp, skipping blank lines. Data_path is replaced only when that
    ''' work file ends up non-empty, so if no row has saved data the existing data file is kept.
    ''' </summary>
    Private Sub Connection_Data()
        Dim wk_file As String
        Dim save_file As String
        Dim tmp_buf As String

        tmp_buf = ""
        save_file = Data_Dir & "\Temp\" & Taitol & "_Work.tmp"

        FileOpen(11, save_file, OpenMode.Output)

        For i As Integer = 0 To DataGridView1.RowCount - 1
            If Len(Trim(DataGridView1.Item(0, i).Value)) <= 0 Then Continue For
            wk_file = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1.Item(0, i).Value)) & ".tmp"
            ' Dir returns an empty string when the file does not exist, so rows that were never
            ' saved are skipped, as are zero-length files below.
            If Len(Dir(wk_file)) <= 0 Then Continue For

            If FileLen(wk_file) <= 0 Then Continue For

            ' Input uses file number 1 while 11 is still open for output, so the two numbers must
            ' differ.
            FileOpen(1, wk_file, OpenMode.Input)
            Dim sno As Integer
            Do Until EOF(1)
                tmp_buf = LineInput(1)
                If Len(Trim(tmp_buf)) > 0 Then PrintLine(11, tmp_buf)
                sno = sno + 1
            Loop
            FileClose(1)
        Next
        FileClose(11)

        If Len(Dir(save_file)) <= 0 Then Exit Sub

        If FileLen(save_file) <= 0 Then Exit Sub
        ' Rename fails when the target already exists, so the old data file is deleted first.
        If Len(Dir(Data_path)) > 0 Then Kill(Data_path)

        Rename(save_file, Data_path)
    End Sub

    ''' <summary>
    ''' Loads the tagged lines of one entry into grid row DataGrid1_Cell_Y and the detail boxes.
    ''' In_no is the row key. In_mod "Copy" reads the Top_Copy_ file instead of this form's own
    ''' file.
    ''' </summary>
    Private Sub Manual_Kutai_Get(ByVal In_no As String, ByVal In_mod As String)
        '
        '         *****************************************
        '         *                                       *
        '         *          手入力データ取得             *
        '         *                                       *
        '         *****************************************

        Dim Wk_Dir As String
        Dim rec_data, id_name, wc_buf As String
        Dim i As Short
        Dim itemp As Integer
        Dim c1, c2, c3 As Integer

        ' Clearing comes before the key check, so a blank key or a missing or empty file leaves
        ' the boxes empty rather than showing the previous entry. Flag "0" keeps the key cell.
        Call Clr_Text("0")

        If Len(Trim(In_no)) <= 0 Then Exit Sub

        Wk_Dir = ""
        If In_mod = "Copy" Then
            Wk_Dir = Data_Dir & "\Temp\" & "Top_Copy_" & Set_Ident_Code(In_no) & ".tmp"
        Else
            Wk_Dir = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(In_no) & ".tmp"
        End If

        If Len(Dir(Wk_Dir)) <= 0 Then Exit Sub
        If FileLen(Wk_Dir) <= 0 Then Exit Sub

        FileOpen(201, Wk_Dir, OpenMode.Input)

        Dim items As Short : items = 20
        ' bufY has indexes 0 to 20. ReDim inside the loop gives each line fresh empty slots, so a
        ' short line cannot carry values over from the line before.
        Dim bufY(items) As Object
        rec_data = ""
        id_name = ""
        wc_buf = ""
        c1 = 0
        c2 = 0
        c3 = 0
        itemp = 0

        Do Until EOF(201)
            rec_data = LineInput(201)
            ReDim bufY(items)
            Call Line_Analysis_IO(rec_data, bufY, items)
            ' Index 0 is the key and index 1 the tag, matching the layout written by
            ' Rc_Kobetu_Col_Put.
            id_name = bufY(1)
            wc_buf = bufY(2)
            Select Case id_name
                Case "区分番号"
                    ' The key cell is overwritten only for a nonblank mode other than Copy. With a
                    ' blank mode or a copy, the row keeps its current key.
                    If Len(Trim(In_mod)) > 0 And Trim(In_mod) <> "Copy" Then
                        DataGridView1.Item(0, DataGrid1_Cell_Y).Value = bufY(0)
                    End If
                    ' Column 0 is skipped here. Field i+2 holds column i, for example column 1
                    ' comes from field 3.
                    For i = 1 To Grid1_Col_n
                        DataGridView1.Item(i, DataGrid1_Cell_Y).Value = bufY(i + 2)
                    Next i
                    ' cfu first takes grid column 1 (field 3). A later 柱配置 line sets it again,
                    ' since the save writes that line after this one. The level labels take
                    ' columns 3 and 4 (fields 5 and 6), prefixed with ▽.
                    cfu.Text = bufY(3)
                    znm_dn.Text = "▽" & bufY(5)
                    znm_up.Text = "▽" & bufY(6)

                Case "柱配置"
                    cfu.Text = bufY(2)
                    kaidaka.Text = bufY(3)
                    Combo_calc.Text = bufY(4)
                Case "直接入力値"
                    uch.Text = bufY(2)
                    pan_uph.Text = bufY(3)
                    pan_dnh.Text = bufY(4)
                    c_gl.Text = bufY(5)
                    fc_h.Text = bufY(6)
                    fc_gl.Text = bufY(7)
                Case "柱頭接続部材"
                    cfu_up.Text = bufY(2)
                    up_lvl.Text = bufY(3)
                Case "柱脚接続部材"
                    cfu_dn.Text = bufY(2)
                    dn_lvl.Text = bufY(3)
                Case "柱頭梁配置"
                    gu_fu_L.Text = bufY(2)
                    gu_lv_L.Text = bufY(3)
                    gu_fu_R.Text = bufY(4)
                    gu_lv_R.Text = bufY(5)
                    gu_fu_D.Text = bufY(6)
                    gu_lv_D.Text = bufY(7)
                    gu_fu_U.Text = bufY(8)
                    gu_lv_U.Text = bufY(9)
                    ' The checks run L, R, U, D, so the last nonblank one wins. With L = 3 and D =
                    ' 5, wk_gu_Lvl becomes 5. If all four are blank, it keeps the blank set by
                    ' Clr_Text.
                    If Len(Trim(gu_lv_L.Text)) > 0 Then wk_gu_Lvl = Trim(gu_lv_L.Text)
                    If Len(Trim(gu_lv_R.Text)) > 0 Then wk_gu_Lvl = Trim(gu_lv_R.Text)
                    If Len(Trim(gu_lv_U.Text)) > 0 Then wk_gu_Lvl = Trim(gu_lv_U.Text)
                    If Len(Trim(gu_lv_D.Text)) > 0 Then wk_gu_Lvl = Trim(gu_lv_D.Text)
                Case "柱脚梁配置"
                    gd_fu_L.Text = bufY(2)
                    gd_lv_L.Text = bufY(3)
                    gd_fu_R.Text = bufY(4)
                    gd_lv_R.Text = bufY(5)
                    gd_fu_D.Text = bufY(6)
                    gd_lv_D.Text = bufY(7)
                    gd_fu_U.Text = bufY(8)
                    gd_lv_U.Text = bufY(9)
                    ' The bottom beams use the same precedence, with D winning over U, R and L.
                    If Len(Trim(gd_lv_L.Text)) > 0 Then wk_gd_Lvl = Trim(gd_lv_L.Text)
                    If Len(Trim(gd_lv_R.Text)) > 0 Then wk_gd_Lvl = Trim(gd_lv_R.Text)
                    If Len(Trim(gd_lv_U.Text)) > 0 Then wk_gd_Lvl = Trim(gd_lv_U.Text)
                    If Len(Trim(gd_lv_D.Text)) > 0 Then wk_gd_Lvl = Trim(gd_lv_D.Text)

                Case "壁配置"
                    wfu0.Text = bufY(2)
                    wat0.Text = bufY(3)
                    whh0.Text = bufY(4)
                    wme0.Text = bufY(5)
                    wfu1.Text = bufY(6)
                    wat1.Text = bufY(7)
                    whh1.Text = bufY(8)
                    wme1.Text = bufY(9)
                    wfu2.Text = bufY(10)
                    wat2.Text = bufY(11)
                    whh2.Text = bufY(12)
                    wme2.Text = bufY(13)
                    wfu3.Text = bufY(14)
                    wat3.Text = bufY(15)
                    whh3.Text = bufY(16)
                    wme3.Text = bufY(17)

            End Select
        Loop


        FileClose(201)
        ' The colours and Calc_Keisan run only after the file is closed and every box is filled,
        ' so they see the whole loaded entry. The early exits above skip both calls.
        Call Text_BackColor_Set()

        Call Calc_Keisan()

    End Sub



    ''' <summary>
    ''' Blanks every detail box and both working level values, refreshes the label and box colours,
    ''' and resets master_pos. Flag "1" also blanks the key cell of row DataGrid1_Cell_Y; any other
    ''' value leaves the grid untouched.
    ''' </summary>
    Private Sub Clr_Text(ByVal Flg As String)

        If Flg = "1" Then DataGridView1.Item(0, DataGrid1_Cell_Y).Value = ""
        Combo_calc.Text = ""
        kaidaka.Text = ""
        cfu_up.Text = ""
        cfu.Text = ""

        cfu_dn.Text = ""
        up_lvl.Text = ""

        dn_lvl.Text = ""

        pan_uph.Text = ""
        uch.Text = ""
        pan_dnh.Text = ""
        c_gl.Text = ""
        fc_h.Text = ""
        fc_gl.Text = ""

        gd_fu_L.Text = ""
        gd_lv_L.Text = ""

        gd_fu_R.Text = ""
        gd_lv_R.Text = ""

        gd_fu_U.Text = ""
        gd_lv_U.Text = ""

        gd_fu_D.Text = ""
        gd_lv_D.Text = ""

        gu_fu_L.Text = ""
        gu_lv_L.Text = ""

        gu_fu_R.Text = ""
        gu_lv_R.Text = ""

        gu_fu_U.Text = ""
        gu_lv_U.Text = ""

        gu_fu_D.Text = ""
        gu_lv_D.Text = ""

        wfu0.Text = ""
        wat0.Text = ""
        whh0.Text = ""
        wme0.Text = ""

        wfu1.Text = ""
        wat1.Text = ""
        whh1.Text = ""
        wme1.Text = ""

        wfu2.Text = ""
        wat2.Text = ""
        whh2.Text = ""
        wme2.Text = ""

        wfu3.Text = ""
        wat3.Text = ""
        whh3.Text = ""
        wme3.Text = ""

        ' These are reset here because Manual_Kutai_Get assigns them only from nonblank level
        ' boxes, so otherwise an old level would survive a load.
        wk_gu_Lvl = ""
        wk_gd_Lvl = ""

        Call Label_Color_Set("")
        Call Text_BackColor_Set()
        master_pos = ""
    End Sub

End Class
