' Handles the menu actions for DataGridView1: copying the current row and its detail controls to a
' text file, pasting that file back into the current row, cutting a row, and switching rows on or
' off with a leading "×" mark. It also tracks the current cell. Copy and paste share the relative
' file Top_Copy_element_r.tmp, which holds one tagged line per section, so paste only works after
' a copy has written it. The cell-enter handler stores the row and column in DataGrid1_Cell_X and
' DataGrid1_Cell_Y, and paste writes into the row held in DataGrid1_Cell_Y. Paste, cut and on/off
' all end by calling Put_Data.
Partial Public Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the current row of DataGridView1 and the detail controls to Top_Copy_element_r.tmp,
    ''' one line per section. Each line is the row's column-0 value, Ele_k, a section tag, then each
    ''' value preceded by Ele_k. For example, a row keyed "W1" gives a first line of "W1", Ele_k,
    ''' "区分番号", then columns 0 to Grid1_Col_n. The paste handler finds fields by these positions, so
    ''' the order here must match it.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        Dim i, n1, n2 As Short
        Dim datn_s, datn_copy, OutFile4, Buff4, strWork4 As String
        Dim data_i As Boolean

        data_i = False
        ' Column 1 must be non-blank, so a row holding only a key in column 0 is refused with a
        ' message.
        If Len(Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then data_i = True
        If data_i = False Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが空白です。 処理中止。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' A blank column-0 key ends the copy silently, before any file is touched.
        DataGridview1_Copy_No = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
        If Len(Trim(DataGridview1_Copy_No)) <= 0 Then Return

        ' The temp file named from Set_Ident_Code of the key is duplicated into the Temp folder as
        ' Top_Copy_ plus the same code. This happens only when the file exists and is non-empty;
        ' otherwise the text export below still proceeds.
        datn_s = Data_Dir & "\" & "Temp" & Taitol & "_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
        datn_copy = Data_Dir & "\" & "Temp" & "\" & "Top_Copy_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
        If Len(Dir(datn_s)) > 0 Then
            If FileLen(datn_s) > 0 Then
                FileCopy(datn_s, datn_copy)
            End If
        End If

        OutFile4 = "Top_Copy_element_r.tmp"
        Buff4 = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k

        strWork4 = ""
        ' Output mode replaces any earlier copy file. Paste opens the same relative name, so both
        ' must run with the same current directory.
        FileOpen(11, OutFile4, OpenMode.Output)

        'Out-Put Top_Code
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then Return
        strWork4 = Buff4 & "区分番号"
        For n1 = 0 To Grid1_Col_n
            strWork4 = strWork4 & Ele_k & DataGridView1.Item(n1, DataGridView1.CurrentCellAddress.Y).Value
        Next
        PrintLine(11, strWork4)

        'Out-Put 壁配置
        strWork4 = Buff4 & "壁配置"
        ' Paste reads these fields back as sinp(2) to sinp(9) in this exact order, so adding a
        ' field here needs the matching index there.
        strWork4 = strWork4 & Ele_k & Combo_calc.Text & Ele_k & Combo_hou.Text
        strWork4 = strWork4 & Ele_k & inam.Text & Ele_k & spn.Text & Ele_k & jnam.Text & Ele_k & kai.Text _
        & Ele_k & uch_w.Text & Ele_k & uch_h.Text
        PrintLine(11, strWork4)


        'Out-Put ｉ側柱配置
        strWork4 = Buff4 & "ｉ端柱配置"
        strWork4 = strWork4 & Ele_k & cfuL.Text & Ele_k & cyoL.Text & Ele_k & croL.Text & Ele_k _
        & cwL.Text & Ele_k & ctL.Text
        PrintLine(11, strWork4)

        'Out-Put ｊ側柱配置
        strWork4 = Buff4 & "ｊ端柱配置"
        strWork4 = strWork4 & Ele_k & cfuR.Text & Ele_k & cyoR.Text & Ele_k & croR.Text & Ele_k _
        & cwR.Text & Ele_k & ctR.Text
        PrintLine(11, strWork4)

        'Out-Put 上部梁配置
        strWork4 = Buff4 & "上部梁配置"
        strWork4 = strWork4 & Ele_k & gfuU.Text & Ele_k & glvU.Text & Ele_k & gdU.Text _
        & Ele_k & gtU.Text
        PrintLine(11, strWork4)

        'Out-Put 下部梁配置
        strWork4 = Buff4 & "下部梁配置"
        strWork4 = strWork4 & Ele_k & gfuD.Text & Ele_k & glvD.Text & Ele_k & gtD.Text
        PrintLine(11, strWork4)

        'Out-Put 梁増打配置
        strWork4 = Buff4 & "梁増打配置"
        strWork4 = strWork4 & Ele_k & mas_fu.Text & Ele_k & mas_h.Text
        PrintLine(11, strWork4)

        'Out-Put 袖垂れ腰壁配置
        strWork4 = Buff4 & "袖垂腰壁配置"
        ' Paste expects nine values on this line, ending with Combo_futa at sinp(10).
        strWork4 = strWork4 & Ele_k & wlL.Text & Ele_k & wlR.Text & Ele_k & wlU.Text & Ele_k & wlD.Text
        strWork4 = strWork4 & Ele_k & thn.Text & Ele_k & thk.Text & Ele_k & yhn.Text & Ele_k & yhk.Text & Ele_k & Combo_futa.Text
        PrintLine(11, strWork4)

        '---Out-Put 開口配置--------------------------------------------------
        For n1 = 0 To DataGridView_Opn.RowCount - 1
            ' Only opening rows with a non-blank column 4 are copied, each as one line. Paste
            ' applies the same test to sinp(6), which is column 4 once the key and tag are
            ' counted.
            If Len(Trim(DataGridView_Opn.Item(4, n1).Value)) > 0 Then
                strWork4 = Buff4 & "開口配置"
                For n2 = 0 To Grid_Opn_Col_n
                    strWork4 = strWork4 & Ele_k & DataGridView_Opn.Item(n2, n1).Value
                Next
                PrintLine(11, strWork4)
            End If
        Next

        '---Out-Put スリット配置--------------------------------------------------
        For n1 = 0 To DataGridView_Srt.RowCount - 1
            ' Slit rows are kept when column 1 is non-blank. Paste accepts a slit line when either
            ' column 0 or column 1 (sinp(2) or sinp(3)) is non-blank.
            If Len(Trim(DataGridView_Srt.Item(1, n1).Value)) > 0 Then
                strWork4 = Buff4 & "スリット配置"
                For n2 = 0 To Grid_Srt_Col_n
                    strWork4 = strWork4 & Ele_k & DataGridView_Srt.Item(n2, n1).Value
                Next
                PrintLine(11, strWork4)
            End If
        Next

        FileClose(11)

    End Sub
    ''' <summary>
    ''' Reads Top_Copy_element_r.tmp in two passes. The first pass checks that the file holds a
    ''' copy; after confirmation, a second pass from the start overwrites the current row and the
    ''' detail controls. Fields are addressed by the positions the copy handler writes: sinp(1) is
    ''' the tag and sinp(2) onward are the values.
    ''' </summary>
    Private Sub 貼付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼付けToolStripMenuItem.Click
        Dim OutFile4, Buff4, strWork4 As String
        Dim n1, n2, n3, i4 As Short
        Dim sinp() As Object
        Dim st, st1, st2 As String
        Dim inp_data_n, d_count, on_off_count As Integer

        ' Pasting needs a selected row with a non-blank key in column 0. That key is never
        ' overwritten, because the grid loop below starts at column 1.
        If DataGridView1.CurrentCellAddress.Y < 0 OrElse Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "貼付け先の区分Noが空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        OutFile4 = "Top_Copy_element_r.tmp"
        If Len(Dir(OutFile4)) <= 0 Then
            smsg = "コピー元データが見当たりません。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If FileLen(OutFile4) <= 0 Then
            smsg = "コピー元がサイズｾﾞﾛです。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        FileOpen(201, OutFile4, OpenMode.Input)

        i4 = 40 : ReDim sinp(i4) : st = "" : st1 = "" : st2 = "" : inp_data_n = 0 : d_count = 0 : on_off_count = 0

        ' A complete copy writes one 区分番号 line and one 壁配置 line, so a count below two stops the
        ' paste before anything on the form changes.
        Do Until EOF(201)
            st = LineInput(201)
            ReDim sinp(i4)
            Line_Analysis_IO(st, sinp, i4)
            st1 = sinp(1)
            Select Case st1
                Case "区分番号", "壁配置"
                    on_off_count += 1
            End Select
        Loop

        If on_off_count < 2 Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが<空白>です。 処理中止します", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Return
        End If
        ' Seeking to position 1 rewinds the file, so the first line, the 区分番号 record, can be read
        ' for the prompt.
        Seek(201, 1)

        st = LineInput(201)
        ReDim sinp(i4)
        Line_Analysis_IO(st, sinp, i4)
        st1 = sinp(1)

        ' sinp(4) is grid column 2 of the copied row (key, tag, column 0, column 1, column 2),
        ' shown so the user sees what will be pasted.
        smsg = "< " & sinp(4) & " >を上書き貼付けます。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, _
                                     MessageBoxIcon.Question)
        ' Only Yes continues; No and Cancel both abort and close the file.
        If ans <> MsgBoxResult.Yes Then
            ans = MessageBox.Show("処理中止", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(201)
            Return
        End If

        ' Clr_Text("0") runs only after confirmation, so an aborted paste leaves the form
        ' untouched.
        Call Clr_Text("0")

        'コピーデータのラインインプットライン
        Seek(201, 1)

        ' The second pass starts from the rewound beginning and applies every line; unknown tags
        ' fall through the Select and are ignored.
        Do Until EOF(201)

            st = LineInput(201)
            ReDim sinp(i4)
            Line_Analysis_IO(st, sinp, i4)
            st1 = sinp(1)
            st2 = sinp(2)

            Select Case st1
                Case "区分番号"
                    ' Columns 1 to Grid1_Col_n of row DataGrid1_Cell_Y take the copied values,
                    ' shifted by two for the key and tag; for example, column 3 reads sinp(5).
                    ' Label_Wpl gets copied column 1, and Set_Wpl_Ele runs after the row is
                    ' filled.
                    For n3 = 1 To Grid1_Col_n
                        DataGridView1.Item(n3, DataGrid1_Cell_Y).Value = sinp(n3 + 2)
                    Next
                    Label_Wpl.Text = sinp(3)
                    Call Set_Wpl_Ele()

                Case "壁配置"
                    Combo_calc.Text = sinp(2)
                    Combo_hou.Text = sinp(3)
                    inam.Text = sinp(4)
                    spn.Text = sinp(5)
                    jnam.Text = sinp(6)
                    kai.Text = sinp(7)
                    uch_w.Text = sinp(8)
                    uch_h.Text = sinp(9)

                Case "ｉ端柱配置"
                    cfuL.Text = sinp(2)
                    cyoL.Text = sinp(3)
                    croL.Text = sinp(4)
                    cwL.Text = sinp(5)
                    ctL.Text = sinp(6)

                Case "ｊ端柱配置"
                    cfuR.Text = sinp(2)
                    cyoR.Text = sinp(3)
                    croR.Text = sinp(4)
                    cwR.Text = sinp(5)
                    ctR.Text = sinp(6)

                Case "上部梁配置"
                    gfuU.Text = sinp(2)
                    glvU.Text = sinp(3)
                    gdU.Text = sinp(4)
                    gtU.Text = sinp(5)

                Case "下部梁配置"
                    gfuD.Text = sinp(2)
                    glvD.Text = sinp(3)
                    gtD.Text = sinp(4)

                Case "梁増打配置"
                    mas_fu.Text = sinp(2)
                    mas_h.Text = sinp(3)

                Case "袖垂腰壁配置"
                    wlL.Text = sinp(2)
                    wlR.Text = sinp(3)
                    wlU.Text = sinp(4)
                    wlD.Text = sinp(5)
                    thn.Text = sinp(6)
                    thk.Text = sinp(7)
                    yhn.Text = sinp(8)
                    yhk.Text = sinp(9)
                    Combo_futa.Text = sinp(10)

                Case "開口配置"
                    ' d_count counts pasted openings from 0 and is the row index filled, so the
                    ' first opening goes to row 0 and the second to row 1.
                    If Len(Trim(sinp(6))) > 0 Then
                        DataGridView_Opn.Rows.Add()
                        For n2 = 0 To Grid_Opn_Col_n
                            DataGridView_Opn.Item(n2, d_count).Value = sinp(n2 + 2)
                        Next
                        d_count += 1
                    End If

                Case "スリット配置"
                    ' Slits use their own counter, inp_data_n, in the same way, independent of the
                    ' opening count.
                    If Len(Trim(sinp(2))) > 0 Or Len(Trim(sinp(3))) > 0 Then
                        DataGridView_Srt.Rows.Add()
                        For n2 = 0 To Grid_Srt_Col_n
                            DataGridView_Srt.Item(n2, inp_data_n).Value = sinp(n2 + 2)
                        Next
                        inp_data_n += 1
                    End If

            End Select
        Loop
        ' The file is closed before Put_Data, after every control and grid has been filled.
        FileClose(201)

        '------------------------------------------------------------------------------------
        Call Put_Data()

    End Sub
    ''' <summary>
    ''' Removes the current grid row after a Yes answer; no selection and the placeholder new row
    ''' are refused. For any answer, control reaches L0 and Put_Data runs, so No and Cancel still
    ''' call it with the grid unchanged.
    ''' </summary>
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim Message1 As String

        If DataGridView1.CurrentCellAddress.Y < 0 OrElse DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).IsNewRow Then
            smsg = "切取行が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' The prompt shows columns 0 and 1 of the row, joined by two spaces.
        Message1 = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & "  " & _
                        Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)

        smsg = "< " & Message1 & " >を切取ります。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, _
                                     MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y))
        ElseIf ans = MsgBoxResult.No Then
            GoTo L0
        End If
L0:
        Call Put_Data()
    End Sub
    ''' <summary>
    ''' Toggles each selected row by a leading "×" in column 2. "B2" becomes "×B2" and the whole row
    ''' turns grey; "×B2" becomes "B2" and the column colours are restored (0 light green, 1 light
    ''' yellow, 5 light cyan, the others white). A value of just "×" becomes empty.
    ''' </summary>
    Private Sub OnoffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnoffToolStripMenuItem.Click


        Dim OnOff As Boolean
        Dim n1 As Integer

        For Each dr As DataGridViewRow In DataGridView1.SelectedRows
            ' Moving the current cell to column 0 of the row raises CellEnter when the cell
            ' changes, which updates DataGrid1_Cell_X and DataGrid1_Cell_Y for that row before
            ' Put_Data runs below.
            DataGridView1.CurrentCell = DataGridView1(0, dr.Index)

            ' Rows with a blank column 2 are skipped and never marked.
            If Len(Trim(DataGridView1.Item(2, dr.Index).Value)) <= 0 Then Continue For

            OnOff = False
            If Mid(DataGridView1.Item(2, dr.Index).Value, 1, 1) = "×" Then OnOff = True

            If OnOff = True Then
                If Len(Trim(DataGridView1.Item(2, dr.Index).Value)) > 1 Then
                    DataGridView1.Item(2, dr.Index).Value = Mid(DataGridView1.Item(2, dr.Index).Value, 2)
                Else
                    DataGridView1.Item(2, dr.Index).Value = ""
                End If
                For n1 = 0 To Grid1_Col_n
                    If n1 = 0 Then
                        DataGridView1.Item(n1, dr.Index).Style.BackColor = Color.LightGreen
                    ElseIf n1 = 1 Then
                        DataGridView1.Item(n1, dr.Index).Style.BackColor = Color.LightYellow
                    ElseIf n1 = 5 Then
                        DataGridView1.Item(n1, dr.Index).Style.BackColor = Color.LightCyan
                    Else
                        DataGridView1.Item(n1, dr.Index).Style.BackColor = Color.White
                    End If
                Next
            Else
                DataGridView1.Item(2, dr.Index).Value = "×" & DataGridView1.Item(2, dr.Index).Value
                For n1 = 0 To Grid1_Col_n
                    DataGridView1.Item(n1, dr.Index).Style.BackColor = Color.LightGray
                Next
            End If
            ' Put_Data runs once per toggled row, inside the loop.
            Call Put_Data()
        Next

    End Sub
    ''' <summary>
    ''' Records the entered cell in DataGrid1_Cell_X and DataGrid1_Cell_Y, which paste later uses as
    ''' its target row. It also calls Manual_Kutai_Get with the row's key when that key is
    ''' non-blank.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

        DataGrid1_Cell_X = DataGridView1.CurrentCellAddress.X
        DataGrid1_Cell_Y = DataGridView1.CurrentCellAddress.Y
        check_Top_no = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
        ' A blank key clears with Clr_Text("0"), and the placeholder new row also with
        ' Clr_Text("1"), so both can run for the new row.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then Call Clr_Text("0")

        If DataGridView1.CurrentRow.IsNewRow = True Then
            Call Clr_Text("1")
        End If
        Select Case DataGrid1_Cell_X
            ' Entering column 0 or 5 switches the IME off; other columns leave the IME mode as it
            ' was.
            Case 0, 5
                DataGridView1.ImeMode = ImeMode.Off
        End Select

        Top_select = CStr(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value))
        If Len(Trim(Top_select)) > 0 Then Call Manual_Kutai_Get(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value), "")

        ' master_nam chooses what Set_List_master prepares. Columns 1, 6, 3 and 4 each give a
        ' name; any other column gives an empty one. master_pos then records the row.
        master_nam = ""
        If DataGridView1.CurrentCellAddress.X = 1 Then
            master_nam = "区分壁符号"
        ElseIf DataGridView1.CurrentCellAddress.X = 6 Then
            master_nam = "工事区分"
        ElseIf DataGridView1.CurrentCellAddress.X = 3 Then
            master_nam = "層名1"
        ElseIf DataGridView1.CurrentCellAddress.X = 4 Then
            master_nam = "層名2"
        End If

        Call Set_List_master()
        master_pos = DataGrid1_Cell_Y

        ' Entering column 4 when column 3 is filled and column 4 is blank copies column 3 across
        ' (for example, "3F" into both) and then calls Put_Data. An existing column 4 value is
        ' never replaced.
        If DataGridView1.CurrentCellAddress.X = 4 Then
            If Len(Trim(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
                If Len(Trim(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
                    DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value = DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value
                    Call Put_Data()
                End If
            End If
        End If

    End Sub
End Class
