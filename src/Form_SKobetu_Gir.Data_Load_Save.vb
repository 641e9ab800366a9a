' Keeps one beam-detail record per key of the first column of DataGridView1 as its own temp file
' under Data_Dir\Temp, named from Taitol and Set_Ident_Code of the key. S_Kobetu_Gir_Development
' splits a combined data file into these per-key files, Manual_Kutai_Get loads one into the form's
' controls, S_Kobetu_Gir_Put writes the current row's controls back, and Connection_Data joins the
' files in grid-row order and replaces Data_path. Every record line is the key, Ele_k, a tag, then
' Ele_k-separated fields. Handles 1, 11 and 201 are fixed numbers, so these routines must not run
' nested.
Partial Public Class Form_SKobetu_Gir
    Inherits System.Windows.Forms.Form

    '============================
    '


    Private Sub S_Kobetu_Gir_Put()
        ' Saves the grid row holding the current cell, together with every detail control, to that
        ' row's temp file, one line per tag.
        Dim Ele_line As String
        Dim Out_line As String
        Dim J        As Short
        Dim kk       As Short
        '
        If Len(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            ' A blank key has no file name to write to, so nothing is saved.
            Exit Sub
        End If
        ' The key and Ele_k prefix every line, which lets S_Kobetu_Gir_Development and
        ' Connection_Data sort lines by key.
        Ele_line = Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
        Out_line = ""
        ' OpenMode.Output replaces any earlier file for the key, so each save rewrites the whole
        ' record.
        FileOpen(11, Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1(0, DataGridView1.CurrentCellAddress.Y).Value)) & ".tmp", OpenMode.Output)
        '
        Out_line = Ele_line & "区分番号"
        ' Column 0, the key, is written again after the tag, so on reading it lands at field index
        ' 2 and column kk at index kk+2; Manual_Kutai_Get relies on this.
        For kk = 0 To Grid1_Col_n
            Out_line = Out_line & Ele_k & DataGridView1(kk, DataGridView1.CurrentCellAddress.Y).Value
        Next kk
        '
        PrintLine(11, Out_line)
        '梁配置
        Out_line = Ele_line & "梁配置"
        ' Field order here must match the indexes in Manual_Kutai_Get, for example gfu is the
        ' fifth field after the tag, read back as index 6.
        Out_line = Out_line & Ele_k & Combo_calc.Text & Ele_k & Combo_hou.Text & Ele_k & Combo_pos.Text & Ele_k & Combo_yoko.Text
        Out_line = Out_line & Ele_k & gfu.Text & Ele_k & inam.Text & Ele_k & spnl.Text & Ele_k & jnam.Text & Ele_k & spn_siki.Text
        PrintLine(11, Out_line)
        '梁継手
        Out_line = Ele_line & "梁継手"
        Out_line = Out_line & Ele_k & jntL.Text & Ele_k & jntR.Text
        Out_line = Out_line & Ele_k & jntlL.Text & Ele_k & jntlR.Text
        Out_line = Out_line & Ele_k & Combo_jntL.Text & Ele_k & Combo_jntR.Text
        PrintLine(11, Out_line)
        '梁部材長
        Out_line = Ele_line & "梁部材長"
        Out_line = Out_line & Ele_k & Edge_il.Text & Ele_k & Center_l.Text & Ele_k & Edge_jl.Text
        PrintLine(11, Out_line)
        '
        Out_line = Ele_line & "梁仕口"
        Out_line = Out_line & Ele_k & sigL.Text & Ele_k & sigR.Text
        Out_line = Out_line & Ele_k & Combo_sigL.Text & Ele_k & Combo_sigR.Text
        PrintLine(11, Out_line)
        '支点配置
        Out_line = Ele_line & "支点配置"
        Out_line = Out_line & Ele_k & cfuL.Text & Ele_k & cyoL.Text & Ele_k & croL.Text
        Out_line = Out_line & Ele_k & cfuR.Text & Ele_k & cyoR.Text & Ele_k & croR.Text
        PrintLine(11, Out_line)
        'オプション
        Out_line = Ele_line & "オプション"
        Out_line = Out_line & Ele_k & jnt_nL.Text & Ele_k & jnt_nR.Text
        Out_line = Out_line & Ele_k & You_Fu_i.Text & Ele_k & You_Fd_i.Text & Ele_k & You_W_i.Text
        Out_line = Out_line & Ele_k & You_Fu_j.Text & Ele_k & You_Fd_j.Text & Ele_k & You_W_j.Text
        Out_line = Out_line & Ele_k & sabi_Kom.Text & Ele_k & sabi_Pos.Text
        Out_line = Out_line & Ele_k & taika_Kom.Text & Ele_k & taika_Pos.Text & Ele_k & taika_Clr.Text & Ele_k & taika_Ten.Text
        Out_line = Out_line & Ele_k & mekki_Kom.Text
        PrintLine(11, Out_line)
        '斜梁手計算
        For J = 0 To DataGridView101.RowCount - 1
            ' Each non-empty row of DataGridView101 becomes its own 手計算 line, so this tag may
            ' repeat within one record.
            Out_line = Ele_line & "手計算"
            Dim Flg_seth As Boolean
            Flg_seth = False
            ' Rows whose cells are all blank are skipped, so an empty trailing row does not
            ' produce a line.
            For kk = 0 To Grid101_Col_n
                If Len(Trim(DataGridView101(kk, J).Value)) > 0 Then
                    Flg_seth = True
                    Exit For
                End If
            Next kk
            If Flg_seth = True Then
                For kk = 0 To Grid101_Col_n
                    Out_line = Out_line & Ele_k & DataGridView101(kk, J).Value
                Next kk
                PrintLine(11, Out_line)
            End If
        Next J
        ' Handle 11 is closed here on the normal path; any error while writing leaves it open.
        FileClose(11)
    End Sub

    ''' <summary>
    ''' Joins the per-key temp files into a work file in DataGridView1 row order and then swaps it
    ''' in for Data_path.
    ''' </summary>
    Private Sub Connection_Data()
        '
        Dim Dst_Path  As String
        Dim Sour_Path As String
        Dim Dst_Line  As String
        Dim I         As Integer
        Dim Int_Wk    As Integer
        '
        Dst_Line = ""
        '
        Dst_Path = Data_Dir & "\Temp\" & Taitol & "_Work.tmp"
        ' The work file is built beside the temp files first, so Data_path stays untouched until
        ' the join has produced output.
        FileOpen(11, Dst_Path, OpenMode.Output)
        For I = 0 To DataGridView1.RowCount - 1
            If Len(Trim(DataGridView1(0, I).Value)) > 0 Then
                Sour_Path = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Trim(DataGridView1(0, I).Value)) & ".tmp"
                ' Rows with a blank key, a missing file or an empty file add nothing to the work
                ' file.
                If Len(Dir(Sour_Path, vbNormal)) > 0 Then
                    If FileLen(Sour_Path) > 0 Then
                        FileOpen(1, Sour_Path, OpenMode.Input)
                        Do While Not EOF(1)
                            Dst_Line = LineInput(1)
                            ' Blank lines are dropped.
                            If Len(Trim(Dst_Line)) > 0 Then
                                PrintLine(11, Dst_Line)
                            End If
                            Int_Wk = Int_Wk + 1
                        Loop
                        FileClose(1)
                    End If
                End If
            End If
        Next I
        ' Handle 11 must be closed before the file is checked and renamed.
        FileClose(11)
        If Len(Dir(Dst_Path, vbNormal)) > 0 Then
            If FileLen(Dst_Path) > 0 Then
                ' Rename raises an error when the target exists, so the old data file is deleted
                ' first; if the work file is empty, both steps are skipped and Data_path is kept.
                If Len(Dir(Data_path, vbNormal)) > 0 Then
                    Kill(Data_path)
                End If
                Rename(Dst_Path, Data_path)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the detail controls and refills them from one key's temp file, or from a Top_Copy_
    ''' file when In_mod is "Copy".
    ''' </summary>
    Private Sub Manual_Kutai_Get(ByVal In_no As String, ByVal In_mod As String)
        Dim Dis_line As String
        Dim Out_line(40) As Object
        Dim Sour_Path As String
        Dim I As Short
        Dim Out_No    As String
        Dim Out_Name  As String
        Dim kk        As Short
        Dim Line_kk   As Integer
        '
        Call Clr_Text("0")
        ' The controls are already cleared at this point, so a blank key, a missing file or an
        ' empty file leaves the form blank and skips the recalculation at the end.
        If Len(Trim(In_no)) <= 0 Then
            Exit Sub
        End If
        '
        Dis_line = ""
        If In_mod = "Copy" Then
            Sour_Path = Data_Dir & "\Temp\Top_Copy_" & Set_Ident_Code(In_no) & ".tmp"
        Else
            Sour_Path = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(In_no) & ".tmp"
        End If
        If Len(Dir(Sour_Path, vbNormal)) <= 0 Then
            Exit Sub
        End If
        If FileLen(Sour_Path) <= 0 Then
            Exit Sub
        End If
        FileOpen(201, Sour_Path, OpenMode.Input)
        '
        kk = 40
        '
        Out_No = ""
        Out_Name = ""
        ' Line_kk counts 手計算 lines and gives the DataGridView101 row to fill.
        Line_kk = 0
        Do While Not EOF(201)
            Dis_line = LineInput(201)
            ' Clearing the array for each line keeps fields of a longer earlier line from showing
            ' up under a shorter one.
            ReDim Out_line(40)
            Call Line_Analysis_IO(Dis_line, Out_line, kk)
            ' Index 1 holds the tag and index 0 the key, matching the layout written by
            ' S_Kobetu_Gir_Put.
            Out_No = CStr(Out_line(1))
            Out_Name = CStr(Out_line(2))
            Select Case Out_No
                Case "区分番号"
                    ' The key cell is written only for a plain named mode; "Copy" and a blank mode
                    ' keep the key already in the row.
                    If Len(Trim(In_mod)) > 0 And Trim(In_mod) <> "Copy" Then
                        DataGridView1(0, DataGrid1_Cell_Y).Value = Out_line(0)
                    End If
                    For I = 1 To Grid1_Col_n
                        DataGridView1(I, DataGrid1_Cell_Y).Value = Out_line(I + 2)
                    Next I
                    ' Column 1's value goes into gfu first; a later 梁配置 line overwrites gfu with
                    ' its own field at index 6.
                    gfu.Text = CStr(Out_line(3))

                Case "梁配置"
                    Combo_calc.Text = CStr(Out_line(2))
                    Combo_hou.Text = CStr(Out_line(3))
                    Combo_pos.Text = CStr(Out_line(4))
                    Combo_yoko.Text = CStr(Out_line(5))
                    gfu.Text = CStr(Out_line(6))
                    inam.Text = CStr(Out_line(7))
                    spnl.Text = CStr(Out_line(8))
                    jnam.Text = CStr(Out_line(9))
                    spn_siki.Text = CStr(Out_line(10))

                Case "梁継手"
                    jntL.Text = CStr(Out_line(2))
                    jntR.Text = CStr(Out_line(3))
                    jntlL.Text = CStr(Out_line(4))
                    jntlR.Text = CStr(Out_line(5))
                    Combo_jntL.Text = CStr(Out_line(6))
                    Combo_jntR.Text = CStr(Out_line(7))

                Case "梁部材長"
                    Edge_il.Text = CStr(Out_line(2))
                    Center_l.Text = CStr(Out_line(3))
                    Edge_jl.Text = CStr(Out_line(4))
                    '
                Case "梁仕口"
                    sigL.Text = CStr(Out_line(2))
                    sigR.Text = CStr(Out_line(3))
                    Combo_sigL.Text = CStr(Out_line(4))
                    Combo_sigR.Text = CStr(Out_line(5))

                Case "支点配置"
                    cfuL.Text = CStr(Out_line(2))
                    cyoL.Text = CStr(Out_line(3))
                    croL.Text = CStr(Out_line(4))
                    cfuR.Text = CStr(Out_line(5))
                    cyoR.Text = CStr(Out_line(6))
                    croR.Text = CStr(Out_line(7))

                Case "オプション"
                    jnt_nL.Text = CStr(Out_line(2))
                    jnt_nR.Text = CStr(Out_line(3))
                    '
                    You_Fu_i.Text = CStr(Out_line(4))
                    You_Fd_i.Text = CStr(Out_line(5))
                    You_W_i.Text = CStr(Out_line(6))

                    You_Fu_j.Text = CStr(Out_line(7))
                    You_Fd_j.Text = CStr(Out_line(8))
                    You_W_j.Text = CStr(Out_line(9))

                    sabi_Kom.Text = CStr(Out_line(10))
                    sabi_Pos.Text = CStr(Out_line(11))

                    taika_Kom.Text = CStr(Out_line(12))
                    taika_Pos.Text = CStr(Out_line(13))
                    taika_Clr.Text = CStr(Out_line(14))
                    taika_Ten.Text = CStr(Out_line(15))

                    mekki_Kom.Text = CStr(Out_line(16))

                Case "手計算"
                    ' Clr_Text leaves one row, and each 手計算 line adds a row while filling row
                    ' Line_kk, so loaded rows start at row 0 and one spare row stays at the end.
                    DataGridView101.Rows.Add()
                    For I = 0 To Grid101_Col_n
                        DataGridView101(I, Line_kk).Value = Out_line(I + 2)
                    Next I
                    Line_kk = Line_kk + 1
            End Select
        Loop
        FileClose(201)
        ' Colours and the calculation run only after a successful read, so they use the loaded
        ' mode in Combo_calc.
        Text_BackColor_Set()
        Call Set_Color("梁位置")
        Call Calc_Keisan()

    End Sub

    ''' <summary>
    ''' With Flg "1" the key cell of the current row is blanked too; "0" keeps it, which
    ''' Manual_Kutai_Get needs before it reads the file by that key.
    ''' </summary>
    Private Sub Clr_Text(ByVal Flg As String)
        '
        If Flg = "1" Then
            DataGridView1(0, DataGrid1_Cell_Y).Value = ""
        End If
        Combo_calc.Text = ""
        Combo_hou.Text = ""
        Combo_pos.Text = ""
        Combo_yoko.Text = ""
        spn_siki.Text = ""
        inam.Text = ""
        jnam.Text = ""
        spnl.Text = ""
        gfu.Text = ""

        ' These controls and the labels below are cleared but never saved by S_Kobetu_Gir_Put.
        gzfL.Text = ""
        gzfC.Text = ""
        gzfR.Text = ""
        gzwL.Text = ""
        gzwC.Text = ""
        gzwR.Text = ""

        jntL.Text = ""
        jntR.Text = ""
        sigL.Text = ""
        sigR.Text = ""

        Combo_sigL.Text = ""
        Combo_sigR.Text = ""
        Combo_jntL.Text = ""
        Combo_jntR.Text = ""

        Label_Gl.Text = ""
        Label_G.Text = ""
        Label_Gr.Text = ""

        cfuL.Text = ""
        cbuL.Text = ""
        cwwL.Text = ""
        cyoL.Text = ""
        croL.Text = ""

        cfuR.Text = ""
        cbuR.Text = ""
        cwwR.Text = ""
        cyoR.Text = ""
        croR.Text = ""
        '
        jntlL.Text = ""
        jntlR.Text = ""
        Edge_il.Text = ""
        Center_l.Text = ""
        Edge_jl.Text = ""
        '
        '
        jnt_nL.Text = ""
        jnt_nR.Text = ""
        You_Fu_i.Text = ""
        You_Fd_i.Text = ""
        You_W_i.Text = ""
        You_Fu_j.Text = ""
        You_Fd_j.Text = ""
        You_W_j.Text = ""
        sabi_Kom.Text = ""
        sabi_Pos.Text = ""
        taika_Kom.Text = ""
        taika_Pos.Text = ""
        taika_Clr.Text = ""
        taika_Ten.Text = ""
        mekki_Kom.Text = ""
        '
        DataGridView101.Rows.Clear()
        ' The stored cell position is reset along with the rows so it cannot point past the single
        ' remaining row.
        DataGrid101_Cell_X = 0
        DataGrid101_Cell_Y = 0
        DataGridView101.RowCount = 1
        '
        Label_spn.BackColor = Color.LightGray
        Label_i.BackColor = Color.LightGray
        Label_j.BackColor = Color.LightGray

        Label_G.BackColor = Color.LightGray
        Label_Gl.BackColor = Color.LightGray
        Label_Gr.BackColor = Color.LightGray
        Label_Cld.BackColor = Color.LightGray
        Label_Crd.BackColor = Color.LightGray
        '
        Call Text_BackColor_Set()
    End Sub

    ''' <summary>
    ''' Swaps which fields look editable depending on whether Combo_calc contains 手動.
    ''' </summary>
    Private Sub Text_BackColor_Set()
        ' InStr finds 手動 anywhere in the text, so any entry containing it selects this branch;
        ' after Clr_Text the text is blank and the Else branch applies.
        If InStr(1, Combo_calc.Text, "手動") <> 0 Then
            inam.BackColor = System.Drawing.SystemColors.Control
            jnam.BackColor = System.Drawing.SystemColors.Control
            spnl.BackColor = System.Drawing.SystemColors.Control

            cfuL.BackColor = System.Drawing.SystemColors.Control
            cyoL.BackColor = System.Drawing.SystemColors.Control
            croL.BackColor = System.Drawing.SystemColors.Control
            cbuL.BackColor = System.Drawing.SystemColors.Window

            cfuR.BackColor = System.Drawing.SystemColors.Control
            cyoR.BackColor = System.Drawing.SystemColors.Control
            croR.BackColor = System.Drawing.SystemColors.Control
            cbuR.BackColor = System.Drawing.SystemColors.Window
            Center_l.BackColor = System.Drawing.SystemColors.Window
            '
        Else
            ' Here inam, jnam and spnl are highlighted and cbuL, cbuR and Center_l are greyed, the
            ' reverse of the 手動 case.
            inam.BackColor = Color.LightYellow
            jnam.BackColor = Color.LightYellow
            spnl.BackColor = Color.LightYellow

            cfuL.BackColor = Color.LightCyan
            cyoL.BackColor = System.Drawing.SystemColors.Window
            croL.BackColor = System.Drawing.SystemColors.Window
            cbuL.BackColor = System.Drawing.SystemColors.Control

            cfuR.BackColor = Color.LightCyan
            cyoR.BackColor = System.Drawing.SystemColors.Window
            croR.BackColor = System.Drawing.SystemColors.Window
            cbuR.BackColor = System.Drawing.SystemColors.Control
            Center_l.BackColor = System.Drawing.SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Splits a combined data file into per-key temp files so each key can be loaded and saved on
    ''' its own.
    ''' </summary>
    Private Sub S_Kobetu_Gir_Development(ByVal In_path As String)
        Dim Ele_line As String
        Dim Out_line As String
        Dim Ele_no As String
        '
        If Len(Dir(In_path, vbNormal)) > 0 Then
            ' An empty or missing file writes nothing.
            If FileLen(In_path) > 0 Then
                FileOpen(11, In_path, OpenMode.Input)
                Ele_no = ""
                Do While Not EOF(11)
                    Ele_line = LineInput(11)
                    ' Lines without Ele_k, or with a blank text before the first Ele_k, are
                    ' skipped.
                    If InStr(1, Ele_line, Ele_k) <> 0 Then
                        Dim Ele_No_w As String
                        Ele_No_w = ""
                        ' The key is the text before the first Ele_k; for "A1", Ele_k, "区分番号", …
                        ' it is "A1".
                        Ele_No_w = Mid(Ele_line, 1, InStr(1, Ele_line, Ele_k) - 1)
                        If Len(Trim(Ele_No_w)) > 0 Then
                            ' A 区分番号 line starts a new key's file; if the same key starts twice,
                            ' OpenMode.Output overwrites the first file.
                            If InStr(1, Ele_line, "区分番号") <> 0 Then
                                ' Handle 1 is closed when a key starts. The first 区分番号 line has
                                ' nothing to close.
                                If Ele_no.Length > 0 Then
                                    FileClose(1)
                                End If
                                Ele_no = Ele_No_w
                                Out_line = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Ele_no) & ".tmp"
                                FileOpen(1, Out_line, OpenMode.Output)
                                PrintLine(1, Ele_line)
                            ElseIf Ele_No_w = Ele_no Then
                                PrintLine(1, Ele_line)
                            End If
                        End If
                    End If
                Loop
                ' The last key's file stays open until the loop ends and is closed here.
                FileClose(1)
                FileClose(11)
            End If
        End If
    End Sub
End Class
