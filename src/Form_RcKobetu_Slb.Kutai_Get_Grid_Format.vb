' The partial class moves per-item slab data between the form and tagged text records kept in
' temporary files under Data_Dir\Temp. Rc_Kobetu_Slb_Development splits one input file into one
' temp file per item, keyed by the text before the first Ele_k on each "区分番号" header line.
' Manual_Kutai_Get reads one of those files, or a "Top_Copy_" file, back into the current grid row
' DataGrid1_Cell_Y and the text boxes, after Clr_Text has blanked them, and then calls
' Calc_Keisan. The copy menu handler writes the current row and fields in the same tagged layout
' and copies the item's temp file to its "Top_Copy_" name, which Manual_Kutai_Get reads when
' In_mod is "Copy". The other handlers open the context menu on right click, insert rows, and set
' column sorting, alignment and colors.
Partial Public Class Form_RcKobetu_Slb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In_mod "Copy" selects the "Top_Copy_" file for In_no, and any other value selects the
    ''' Taitol-named file. A blank In_no, or a file that is absent or zero-length, leaves the form
    ''' cleared and skips Calc_Keisan.
    ''' </summary>
    Private Sub Manual_Kutai_Get(ByVal In_no As String, ByVal In_mod As String)
        ' Flag 0 blanks every field and resets the label colors but keeps grid column 0, so the
        ' row's item number survives the reload.
        Call Clr_Text(0)
        If Len(Trim(In_no)) <= 0 Then Exit Sub
        Dim strFile As String = ""
        If In_mod = "Copy" Then
            strFile = Data_Dir & "\Temp\" & "Top_Copy_" & Set_Ident_Code(In_no) & ".tmp"
        Else
            strFile = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(In_no) & ".tmp"
        End If
        ' Dir returns an empty string when no normal file matches the path, so this is the
        ' existence test.
        If Len(Dir(strFile, FileAttribute.Normal)) <= 0 Then Exit Sub
        If FileLen(strFile) <= 0 Then Exit Sub

        Dim Data As String
        Dim dat() As Object
        ' File number 201 stays open until the loop has read every line, so no other code may use
        ' that number meanwhile.
        FileOpen(201, strFile, OpenMode.Input)
        Dim mx As Short = 30
        ReDim dat(mx)

        Data = ""
        Dim strKey1 As String = ""
        Dim strKey2 As String = ""
        Dim strKey3 As String = ""
        Dim fgx As Short = 0
        Dim kno As Integer = 0
        Dim k As Integer = 0

        Do Until EOF(201)
            Data = LineInput(201)
            ' ReDim without Preserve gives a fresh array for each line, so a short line cannot
            ' leave the previous line's fields in dat.
            ReDim dat(mx)
            Line_Analysis_IO(Data, dat, mx)
            strKey1 = dat(1)
            strKey2 = dat(2)
            ' dat(1) is taken as the record tag; the copy handler writes each line as the item
            ' number, Ele_k, the tag, and then the values. Lines with an unknown tag are ignored.
            Select Case strKey1
                Case "区分番号"
                    ' Column 0, the item number, is written only for a non-blank mode other than
                    ' "Copy", so pasting a copied item keeps the target row's own number.
                    If Len(Trim(In_mod)) > 0 And Trim(In_mod) <> "Copy" Then
                        DataGridView1.Item(0, DataGrid1_Cell_Y).Value = dat(0)
                    End If
                    DataGridView1.Item(1, DataGrid1_Cell_Y).Value = dat(3) ' *** 2010.1.5 追加
                    DataGridView1.Item(2, DataGrid1_Cell_Y).Value = dat(4) ' *** 2010.1.5 追加
                    DataGridView1.Item(3, DataGrid1_Cell_Y).Value = dat(5) ' *** 2010.1.12 追加
                    DataGridView1.Item(4, DataGrid1_Cell_Y).Value = dat(6) ' *** 2010.1.12 追加
                    DataGridView1.Item(5, DataGrid1_Cell_Y).Value = dat(7) ' *** 2010.1.12 追加
                    DataGridView1.Item(6, DataGrid1_Cell_Y).Value = dat(8) ' *** 2010.1.12 追加
                    DataGridView1.Item(7, DataGrid1_Cell_Y).Value = dat(9)
                    ' sfu takes the same value as grid column 1 before Set_Slb_Ele runs.
                    sfu.Text = dat(3)
                    Call Set_Slb_Ele()
                    Exit Select
                Case "ｽﾗﾌﾞ配置"
                    Combo_calc.Text = dat(2)
                    slv.Text = dat(3)
                    cig.Text = dat(4)
                    xnm1.Text = dat(5) : xnm2.Text = dat(6)
                    ynm1.Text = dat(7) : ynm2.Text = dat(8)
                    spnx.Text = dat(9) : spny.Text = dat(10)
                    uchx.Text = dat(11) : uchy.Text = dat(12)
                    Call Set_Cig_Ele()
                    Exit Select
                Case "梁配置"
                    gfu_L.Text = dat(2) : gbb_L.Text = dat(3) : gyo_L.Text = dat(4)
                    tei_Lu.Text = dat(5) : tei_Ld.Text = dat(6)
                    gfu_R.Text = dat(7) : gbb_R.Text = dat(8) : gyo_R.Text = dat(9)
                    tei_Ru.Text = dat(10) : tei_Rd.Text = dat(11)
                    gfu_U.Text = dat(12) : gbb_U.Text = dat(13) : gyo_U.Text = dat(14)
                    tei_Uu.Text = dat(15) : tei_Ud.Text = dat(16)
                    gfu_D.Text = dat(17) : gbb_D.Text = dat(18) : gyo_D.Text = dat(19)
                    tei_Du.Text = dat(20) : tei_Dd.Text = dat(21)
                    Exit Select
                Case "補強筋"
                    hxn1.Text = dat(2) : hxk1.Text = dat(3) : hxti1.Text = dat(4) : hxtj1.Text = dat(5)
                    hxn2.Text = dat(6) : hxk2.Text = dat(7) : hxti2.Text = dat(8) : hxtj2.Text = dat(9)
                    hyn1.Text = dat(10) : hyk1.Text = dat(11) : hyti1.Text = dat(12) : hytj1.Text = dat(13)
                    hyn2.Text = dat(14) : hyk2.Text = dat(15) : hyti2.Text = dat(16) : hytj2.Text = dat(17)
                    Exit Select
                Case "小口型枠"
                    Combo_wakL.Text = dat(2) : Combo_wakR.Text = dat(3) : Combo_wakU.Text = dat(4) : Combo_wakD.Text = dat(5)
                    Exit Select
                Case "受筋"
                    Combo_ukeX.Text = dat(2) : Combo_ukeY.Text = dat(3)
                    Exit Select
            End Select
        Loop

        FileClose(201)
        ' Calc_Keisan runs only after a file was actually read, so it sees every record that was
        ' loaded.
        Call Calc_Keisan()
    End Sub

    ''' <summary>
    ''' Flg equal to 1 also blanks grid column 0 of the current row. Any other value leaves it
    ''' alone.
    ''' </summary>
    Private Sub Clr_Text(ByRef Flg As Object)
        If Flg = 1 Then
            DataGridView1.Item(0, DataGrid1_Cell_Y).Value = ""
        End If
        Me.sfu.Text = ""
        Me.slv.Text = ""
        Me.cig.Text = ""
        Me.cig_com.Text = ""
        Me.xnm1.Text = ""
        Me.xnm2.Text = ""
        Me.ynm1.Text = ""
        Me.ynm2.Text = ""
        Me.spnx.Text = ""
        Me.spny.Text = ""
        Me.uchx.Text = ""
        Me.uchy.Text = ""

        Me.gfu_L.Text = ""
        Me.gbb_L.Text = ""
        Me.gyo_L.Text = ""
        Me.tei_Lu.Text = ""
        Me.tei_Ld.Text = ""
        Me.gfu_R.Text = ""
        Me.gbb_R.Text = ""
        Me.gyo_R.Text = ""
        Me.tei_Ru.Text = ""
        Me.tei_Rd.Text = ""
        Me.gfu_U.Text = ""
        Me.gbb_U.Text = ""
        Me.gyo_U.Text = ""
        Me.tei_Uu.Text = ""
        Me.tei_Ud.Text = ""
        Me.gfu_D.Text = ""
        Me.gbb_D.Text = ""
        Me.gyo_D.Text = ""
        Me.tei_Du.Text = ""
        Me.tei_Dd.Text = ""
        Me.at1.Text = ""
        Me.at2.Text = ""
        Me.typ.Text = ""
        Me.uxk1.Text = "" : Me.uxk2.Text = "" : Me.uxp.Text = ""
        Me.dxk1.Text = "" : Me.dxk2.Text = "" : Me.dxp.Text = ""
        Me.uyk1.Text = "" : Me.uyk2.Text = "" : Me.uyp.Text = ""
        Me.dyk1.Text = "" : Me.dyk2.Text = "" : Me.dyp.Text = ""
        Me.hxn1.Text = "" : Me.hxk1.Text = "" : Me.hxti1.Text = "" : Me.hxtj1.Text = ""
        Me.hxn2.Text = "" : Me.hxk2.Text = "" : Me.hxti2.Text = "" : Me.hxtj2.Text = ""
        Me.hyn1.Text = "" : Me.hyk1.Text = "" : Me.hyti1.Text = "" : Me.hytj1.Text = ""
        Me.hyn2.Text = "" : Me.hyk2.Text = "" : Me.hyti2.Text = "" : Me.hytj2.Text = ""

        Me.Combo_wakL.Text = "" : Me.Combo_wakR.Text = "" : Me.Combo_wakU.Text = "" : Me.Combo_wakD.Text = ""
        Me.Combo_ukeX.Text = "" : Me.Combo_ukeY.Text = ""
        ' The ten labels go back to LightGray, so a reload starts with no highlighted labels.
        Me.Label_x1.BackColor = Color.LightGray
        Me.Label_x2.BackColor = Color.LightGray
        Me.Label_y1.BackColor = Color.LightGray
        Me.Label_y2.BackColor = Color.LightGray
        Me.Label_spnx.BackColor = Color.LightGray
        Me.Label_spny.BackColor = Color.LightGray
        Me.Label_Gl.BackColor = Color.LightGray
        Me.Label_Gr.BackColor = Color.LightGray
        Me.Label_Gu.BackColor = Color.LightGray
        Me.Label_Gd.BackColor = Color.LightGray
    End Sub

    ''' <summary>
    ''' Lines with no Ele_k, or with a blank key before it, are skipped. Non-header lines are
    ''' written only when their key equals the item of the latest header, so lines before the first
    ''' header, or lines for a different key, are dropped.
    ''' </summary>
    Private Sub Rc_Kobetu_Slb_Development(ByVal In_path As String)
        If Len(Dir(In_path, FileAttribute.Normal)) <= 0 Then Exit Sub
        If FileLen(In_path) <= 0 Then Exit Sub

        Dim strDat As String
        FileOpen(11, In_path, OpenMode.Input)
        Dim Ele_sv As String = ""
        Do Until EOF(11)
            strDat = LineInput(11)
            If InStr(1, strDat, Ele_k) <> 0 Then
                Dim strKey3 As String = ""
                ' The key is the text before the first Ele_k. For a line that is "S1", then Ele_k,
                ' then "区分番号" and so on, strKey3 is "S1".
                strKey3 = Mid(strDat, 1, InStr(1, strDat, Ele_k) - 1)
                If Len(Trim(strKey3)) > 0 Then
                    ' A line counts as a header wherever "区分番号" appears in it, not only in the tag
                    ' field.
                    If InStr(1, strDat, "区分番号") <> 0 Then
                        ' A header line closes the previous item's file before the next one is
                        ' opened on the same file number 1.
                        If Ele_sv.Length > 0 Then
                            FileClose(1)
                        End If
                        Ele_sv = strKey3
                        ' Output mode replaces any existing file for the item.
                        Dim Ele_fileN As String = Data_Dir & "\Temp\" & Taitol & "_" & Set_Ident_Code(Ele_sv) & ".tmp"
                        ' Output mode replaces any earlier file of the same name. A key that
                        ' appears under a second header therefore keeps only its last group of
                        ' lines.
                        FileOpen(1, Ele_fileN, OpenMode.Output)
                        PrintLine(1, strDat)
                    Else
                        If strKey3 = Ele_sv Then
                            PrintLine(1, strDat)
                        End If
                    End If
                End If
            End If
        Loop
        ' Closes the file of the last item, which has no later header to close it.
        FileClose(1)
        FileClose(11)
    End Sub

    ''' <summary>
    ''' Grid1_Col_n is the last column index, and the loop includes it. Columns 0, 1, 3, 4 and 5 are
    ''' centered, and column 0 shares the header's LightGreen.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim i As Short
        For i = 0 To Grid1_Col_n
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen
        DataGridView1.Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
        DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan
    End Sub

    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        ' MouseButtons are bit flags. Integer division by &H100000 maps Left (&H100000) to 1 and
        ' Right (&H200000) to 2, which the test below uses.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If Button = 2 Then '右クリックの場合
            ' Control.MousePosition is in screen coordinates, which is what
            ' ContextMenuStrip.Show(Point) takes.
            Dim pos As Point = Control.MousePosition
            Me.ContextMenuStrip1.Show(pos)
        End If
    End Sub

    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem.Click
        ' The new empty row is inserted at the current row's index, above the current row.
        DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
    End Sub

    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        Dim i As Short
        Dim flg As Boolean = False
        ' Column 1 must be non-blank to copy. Otherwise a message is shown and nothing is written.
        If Len(Trim(DataGridView1.Item(1, DataGridView1.CurrentCellAddress.Y).Value)) > 0 Then
            flg = True
        End If
        If flg = False Then
            ans = MessageBox.Show("ｺﾋﾟｰﾃﾞｰﾀが空白です。 処理中止。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            DataGridview1_Copy_No = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
            ' A blank item number in column 0 ends the copy silently, after the check on column 1
            ' has passed.
            If Len(Trim(DataGridview1_Copy_No)) <= 0 Then Exit Sub

            'TEMPディレクトリよりコピーするファイルを探す
            Dim Data_Temp As String = Data_Dir & "\Temp" & "\" & Taitol & "_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp"
            Dim Data_Copy As String = Data_Dir & "\Temp" & "\" & "Top_Copy_" & Set_Ident_Code(DataGridview1_Copy_No) & ".tmp" ' *** 2009.12.17 Set_Ident_Code処理

            '注記ファイルが存在する場合
            If Len(Dir(Data_Temp, FileAttribute.Normal)) > 0 Then
                If FileLen(Data_Temp) > 0 Then
                    ' The copy is made only when the item's temp file exists and is not empty. The
                    ' result is the file Manual_Kutai_Get reads in "Copy" mode.
                    FileCopy(Data_Temp, Data_Copy)
                End If
            End If

            ' The name has no directory, so the file is created relative to the current working
            ' directory, not under Data_Dir\Temp.
            Dim FileName As String = "Top_Copy_element_r.tmp"
            Dim strKey1 As String = Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value) & Ele_k
            Dim strOut As String = ""
            FileOpen(11, FileName, OpenMode.Output)
            If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then Exit Sub
            ' The header record holds the item number, Ele_k and the tag, followed by every grid
            ' column from 0 to Grid1_Col_n.
            strOut = strKey1 & "区分番号"
            For i = 0 To Grid1_Col_n
                strOut = strOut & Ele_k & DataGridView1.Item(i, DataGridView1.CurrentCellAddress.Y).Value
            Next
            PrintLine(11, strOut)

            ' The field order in each record must match the dat indexes that Manual_Kutai_Get
            ' assigns for the same tag. Swapping two fields here would load them into each other's
            ' boxes.
            strOut = strKey1 & "ｽﾗﾌﾞ配置"
            strOut = strOut & Ele_k & Combo_calc.Text & Ele_k & slv.Text & Ele_k & cig.Text
            strOut = strOut & Ele_k & xnm1.Text & Ele_k & xnm2.Text & Ele_k & ynm1.Text & Ele_k & ynm2.Text
            strOut = strOut & Ele_k & spnx.Text & Ele_k & spny.Text & Ele_k & uchx.Text & Ele_k & uchy.Text
            PrintLine(11, strOut)

            strOut = strKey1 & "梁配置"
            strOut = strOut & Ele_k & gfu_L.Text & Ele_k & gbb_L.Text & Ele_k & gyo_L.Text & Ele_k & tei_Lu.Text & Ele_k & tei_Ld.Text
            strOut = strOut & Ele_k & gfu_R.Text & Ele_k & gbb_R.Text & Ele_k & gyo_R.Text & Ele_k & tei_Ru.Text & Ele_k & tei_Rd.Text
            strOut = strOut & Ele_k & gfu_U.Text & Ele_k & gbb_U.Text & Ele_k & gyo_U.Text & Ele_k & tei_Uu.Text & Ele_k & tei_Ud.Text
            strOut = strOut & Ele_k & gfu_D.Text & Ele_k & gbb_D.Text & Ele_k & gyo_D.Text & Ele_k & tei_Du.Text & Ele_k & tei_Dd.Text
            PrintLine(11, strOut)

            strOut = strKey1 & "補強筋"
            strOut = strOut & Ele_k & hxn1.Text & Ele_k & hxk1.Text & Ele_k & hxti1.Text & Ele_k & hxtj1.Text
            strOut = strOut & Ele_k & hxn2.Text & Ele_k & hxk2.Text & Ele_k & hxti2.Text & Ele_k & hxtj2.Text
            strOut = strOut & Ele_k & hyn1.Text & Ele_k & hyk1.Text & Ele_k & hyti1.Text & Ele_k & hytj1.Text
            strOut = strOut & Ele_k & hyn2.Text & Ele_k & hyk2.Text & Ele_k & hyti2.Text & Ele_k & hytj2.Text
            PrintLine(11, strOut)

            strOut = strKey1 & "小口型枠"
            strOut = strOut & Ele_k & Combo_wakL.Text & Ele_k & Combo_wakR.Text & Ele_k & Combo_wakU.Text & Ele_k & Combo_wakD.Text
            PrintLine(11, strOut)

            strOut = strKey1 & "受筋"
            strOut = strOut & Ele_k & Combo_ukeX.Text & Ele_k & Combo_ukeY.Text
            PrintLine(11, strOut)
            ' File number 11 is closed only on this path, after all six records are written.
            FileClose(11)
        End If
    End Sub

End Class
