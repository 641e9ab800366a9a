' Prints the checked output text files as a single print job, drawing one page per PrintPage
' event, and makes the two groups of check boxes exclusive of each other. Form fields persist
' between page events and carry the print position: Printer_kbn_Count says which file comes next,
' Printer_Flg says whether file number 1 is open, and the numbering fields hold the page counter
' and the skip flags. Each page reads lines from the current file until it meets a line holding
' only a tab, then returns with HasMorePages set. The next event continues reading the same open
' file. Checking a box in one group clears the other group and switches which action button is
' enabled.
Option Explicit On 
Imports System.Drawing.Printing
Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    '連動チェックボックス用定数配列
    '旧連動チェックボックス用

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The loop below keeps the last entry in the printer's list that matches A4 by kind or by
        ' name. Despite its name, landscapeFlag only records that a match was found.
        Dim kind As PaperKind = PaperKind.A4
        Dim landscapeFlag As Boolean

        '印刷する用紙サイズ (ここではA4)
        For Each ps As System.Drawing.Printing.PaperSize In Me.PrintDocument1.PrinterSettings.PaperSizes
            If ps.Kind = kind Or ps.PaperName = kind.ToString() Then
                Me.PrintDocument1.DefaultPageSettings.PaperSize = ps
                landscapeFlag = True
            End If
        Next
        ' If the printer offers no A4 size, the page ends here with nothing drawn. HasMorePages is
        ' still at its default, so printing stops. The fonts are not yet created, so nothing is
        ' left to dispose.
        If landscapeFlag = False Then
            '失敗
            Exit Sub
        End If
        '縦指定
        Me.PrintDocument1.DefaultPageSettings.Landscape = False
        ' Every page text line uses the 7-point font and every page number uses the 8-point font.
        ' The other three fonts are created and disposed but never drawn with.
        Dim fontP11 As New Font("ＭＳ ゴシック", 11)
        Dim fontP10 As New Font("ＭＳ ゴシック", 10)
        Dim fontP09 As New Font("ＭＳ ゴシック", 9)
        Dim fontP08 As New Font("ＭＳ ゴシック", 8)
        Dim fontP07 As New Font("ＭＳ ゴシック", 7)

        '余白額
        Dim marginX As Single = 60
        ' marginY is the Y position of the first text line on each page. marginX is the left edge
        ' of the text and the base of the centred page-number position.
        Dim marginY As Single = 15

        Dim LineNoX As Single = 60

        '印刷可能な幅と高さを求める
        Dim area_width As Integer = e.MarginBounds.Width
        ' Page numbers are drawn at this Y, which lies below the bottom margin. For example, Top
        ' 100 and Height 900 give 900 + 150 = 1050.
        Dim area_height As Integer = CInt(e.MarginBounds.Height + e.MarginBounds.Top * 1.5)

        Dim Print_torikeshi As Boolean = False

        ' The default is that no page follows. It is set to True only when a page break or a
        ' further file leaves something to print.
        e.HasMorePages = False

        Dim RowCount As Integer
        Dim PrintFile As String
        Dim filOpen_chk_flg As Boolean = False

        ' ReDim without Preserve clears slots 0 to 10 to False, so each page event rebuilds the
        ' selection from the current check box states.
        ReDim Check_box_p(10)
        If CheckBox_p0.Checked = True Then
            Check_box_p(0) = True
        End If
        If CheckBox_p1.Checked = True Then
            Check_box_p(1) = True
        End If
        If CheckBox_p2.Checked = True Then
            Check_box_p(2) = True
        End If
        If CheckBox_p3.Checked = True Then
            Check_box_p(3) = True
        End If
        If CheckBox_p4.Checked = True Then
            Check_box_p(4) = True
        End If
        If CheckBox_p5.Checked = True Then
            Check_box_p(5) = True
        End If
        If CheckBox_p6.Checked = True Then
            Check_box_p(6) = True
        End If
        If CheckBox_p7.Checked = True Then
            Check_box_p(7) = True
        End If
        If CheckBox_p8.Checked = True Then
            Check_box_p(8) = True
        End If
        If CheckBox_p9.Checked = True Then
            Check_box_p(9) = True
        End If
        If CheckBox_p10.Checked = True Then
            Check_box_p(10) = True
        End If

        ' The loop starts at Printer_kbn_Count, not at 0. Rows finished on earlier pages are
        ' skipped, and a file left open by a page break is resumed.
        For RowCount = Printer_kbn_Count To Check_box_n(1)
            If Check_box_p(RowCount) = True Then
                '総合まとめ表示
                If RowCount = 0 Then
                    ' Row 0, row 9 and row 10 each map to their own fixed file name. The remaining
                    ' rows build the name from Add_kbn_nam with a shifted index. For example,
                    ' RowCount 3 reads Add_kbn_nam(2) and gives "…" & Add_kbn_nam(2) & "_積算書.txt".
                    PrintFile = Data_Dir & "\Output\" & Koj_Kbn_file & "総合まとめ.txt"
                ElseIf RowCount = 9 Then
                    PrintFile = Data_Dir & "\Output\" & Koj_Kbn_file & "建具変数リスト.txt"
                ElseIf RowCount = 10 Then
                    PrintFile = Data_Dir & "\Output\" & Koj_Kbn_file & "複合リスト.txt"
                Else
                    PrintFile = Data_Dir & "\Output\" & Koj_Kbn_file & Add_kbn_nam(RowCount - 1) & "_積算書.txt"
                End If
                ' Dir returns an empty string when the file does not exist, and FileLen filters
                ' out zero-length files. Either case leaves the row unprinted, and the counter
                ' still advances past it.
                If Len(Dir(PrintFile)) > 0 Then
                    If FileLen(PrintFile) > 0 Then
                        ' A file was already finished during this page event, so the next file
                        ' must start on a fresh page. Exit For skips the counter increment, so the
                        ' next event starts at this row.
                        If filOpen_chk_flg = True Then
                            e.HasMorePages = True
                            Exit For
                        End If
                        ' The file is opened only when no file is open. On a page that continues a
                        ' file after a tab break, reading resumes where the last page stopped.
                        If Printer_Flg = True Then
                            FileOpen(1, PrintFile, OpenMode.Input)
                            Printer_Flg = False
                        End If
                        Dim Y_Position As Integer = CInt(marginY)
                        Dim Numbering_Print As String = ""
                        Dim Numbering_Done As Boolean = False
                        ' A line made of a single tab marks the end of a page. Any other line is
                        ' drawn at the left margin, one font height below the previous line.
                        Do Until EOF(1)
                            Dim Line_Sub_Work As String = ""
                            Line_Sub_Work = LineInput(1)
                            ' When cover-page numbering is checked, any line containing this text
                            ' marks the current page. At the next page break, that page gets no
                            ' number.
                            If CheckBox_Numbering_hyousi.Checked = True And InStr(1, Line_Sub_Work, "System.Obje", CompareMethod.Binary) <> 0 Then
                                Numbering_hyousi_Flg = True
                            End If
                            If Line_Sub_Work = vbTab Then
                                If CheckBox_Numbering.Checked = True Then
                                    ' The page-style text picks the brackets by the first symbol
                                    ' it contains, tested in this order. Str gives a leading space
                                    ' for positive numbers, which Trim removes; for example,
                                    ' Numbering_No 3 with a "【" style gives "【3】".
                                    If InStr(1, ComboBox_pageStyle.Text, "【") <> 0 Then
                                        Numbering_Print = "【" & Trim(Str(Numbering_No)) & "】"
                                    ElseIf InStr(1, ComboBox_pageStyle.Text, "＜") <> 0 Then
                                        Numbering_Print = "＜" & Trim(Str(Numbering_No)) & "＞"
                                    ElseIf InStr(1, ComboBox_pageStyle.Text, "（") <> 0 Then
                                        Numbering_Print = "（" & Trim(Str(Numbering_No)) & "）"
                                    ElseIf InStr(1, ComboBox_pageStyle.Text, "－") <> 0 Then
                                        Numbering_Print = "－" & Trim(Str(Numbering_No)) & "－"
                                    Else
                                        Numbering_Print = Trim(Str(Numbering_No))
                                    End If
                                    ' The first-page option and the cover flag each cause one page
                                    ' to be skipped without advancing the counter. Otherwise the
                                    ' number is centred at marginX + area_width/2 − text width/2
                                    ' and the counter moves on.
                                    If CheckBox_Numbering_fsPage.Checked = True And Numbering_fs_Flg = True Then
                                        Numbering_fs_Flg = False
                                    ElseIf CheckBox_Numbering_hyousi.Checked = True And Numbering_hyousi_Flg = True Then
                                        Numbering_hyousi_Flg = False
                                        Numbering_fs_Flg = False
                                    Else
                                        e.Graphics.DrawString(Numbering_Print, fontP08, Brushes.Black, marginX + area_width / 2 - e.Graphics.MeasureString(Numbering_Print, fontP08).Width / 2, area_height)
                                        Numbering_hyousi_Flg = False
                                        Numbering_fs_Flg = False
                                        Numbering_No += 1
                                    End If
                                End If
                                ' The page break sets HasMorePages. Exit For then leaves file 1
                                ' open, Printer_Flg False and Printer_kbn_Count unchanged, so the
                                ' next PrintPage event continues this same file.
                                e.HasMorePages = True
                                If EOF(1) Then
                                    ' This page is already numbered or suppressed, so the block
                                    ' after the loop leaves it alone.
                                    Numbering_Done = True
                                    Exit Do
                                End If
                                Exit For
                            Else
                                e.Graphics.DrawString(Line_Sub_Work, fontP07, Brushes.Black, marginX, Y_Position)
                            End If
                            ' The line position advances by the 7-point font's height for the
                            ' current graphics. There is no bottom-margin check, so pages break
                            ' only where the file has tab lines.
                            Y_Position += fontP07.GetHeight(e.Graphics)
                        Loop
                        ' This numbers the file's last page, which had no trailing tab line. Only
                        ' the numbering check and Numbering_Done are tested here; the first-page
                        ' and cover options are not consulted.
                        If CheckBox_Numbering.Checked = True And Numbering_Done = False Then
                            If InStr(1, ComboBox_pageStyle.Text, "【") <> 0 Then
                                Numbering_Print = "【" & Trim(Str(Numbering_No)) & "】"
                            ElseIf InStr(1, ComboBox_pageStyle.Text, "＜") <> 0 Then
                                Numbering_Print = "＜" & Trim(Str(Numbering_No)) & "＞"
                            ElseIf InStr(1, ComboBox_pageStyle.Text, "（") <> 0 Then
                                Numbering_Print = "（" & Trim(Str(Numbering_No)) & "）"
                            ElseIf InStr(1, ComboBox_pageStyle.Text, "－") <> 0 Then
                                Numbering_Print = "－" & Trim(Str(Numbering_No)) & "－"
                            Else
                                Numbering_Print = Trim(Str(Numbering_No))
                            End If
                            e.Graphics.DrawString(Numbering_Print, fontP08, Brushes.Black, marginX + area_width / 2 - e.Graphics.MeasureString(Numbering_Print, fontP08).Width / 2, area_height)
                            Numbering_fs_Flg = False
                            Numbering_No += 1
                            e.HasMorePages = True
                        End If
                        ' After a file is finished, the page ends unless a later checked,
                        ' non-empty file is found. In that case the test before the drawing sets
                        ' HasMorePages back to True.
                        e.HasMorePages = False
                        ' Closing the file and setting Printer_Flg True lets the next file open
                        ' with the same file number 1. filOpen_chk_flg makes any further file wait
                        ' for a new page.
                        FileClose(1)
                        Printer_Flg = True
                        filOpen_chk_flg = True
                    End If
                End If
            End If
            ' This runs only when the row was finished or skipped, never after Exit For. That
            ' keeps the row's position for the next page event.
            Printer_kbn_Count += 1
        Next
        ' Both Exit For paths still come here, so the fonts are released on every page that got
        ' past the paper check.
        fontP11.Dispose()
        fontP10.Dispose()
        fontP09.Dispose()
        fontP08.Dispose()
        fontP07.Dispose()


    End Sub
    ''' <summary>
    ''' "c" clears the whole p group, including the all-output box, and enables only the operation
    ''' button. "p" clears the c group and the all-operation box, enables the output radio buttons,
    ''' and enables only the output button. Any other value changes nothing. Clearing Checked raises
    ''' each box's own CheckedChanged handler, which runs its unchecked branch and only resets the
    ''' colour, so the calls do not recurse.
    ''' </summary>
    Private Sub CheckBox_onoff(ByRef in_p As String)
        If in_p = "c" Then
            CheckBox_p0.BackColor = Color.Empty
            CheckBox_p0.Checked = False
            CheckBox_p1.BackColor = Color.Empty
            CheckBox_p1.Checked = False
            CheckBox_p2.BackColor = Color.Empty
            CheckBox_p2.Checked = False
            CheckBox_p3.BackColor = Color.Empty
            CheckBox_p3.Checked = False
            CheckBox_p4.BackColor = Color.Empty
            CheckBox_p4.Checked = False
            CheckBox_p5.BackColor = Color.Empty
            CheckBox_p5.Checked = False
            CheckBox_p6.BackColor = Color.Empty
            CheckBox_p6.Checked = False
            CheckBox_p7.BackColor = Color.Empty
            CheckBox_p7.Checked = False
            CheckBox_p8.BackColor = Color.Empty
            CheckBox_p8.Checked = False
            CheckBox_p9.BackColor = Color.Empty
            CheckBox_p9.Checked = False
            CheckBox_p10.BackColor = Color.Empty
            CheckBox_p10.Checked = False
            CheckBox_AllOutput.BackColor = Color.Empty
            CheckBox_AllOutput.Checked = False

            Button_OperationGo.Enabled = True
            Button_OutputGo.Enabled = False
        ElseIf in_p = "p" Then

            CheckBox_c1.BackColor = Color.Empty
            CheckBox_c1.Checked = False
            CheckBox_c2.BackColor = Color.Empty
            CheckBox_c2.Checked = False
            CheckBox_c3.BackColor = Color.Empty
            CheckBox_c3.Checked = False
            CheckBox_c4.BackColor = Color.Empty
            CheckBox_c4.Checked = False
            CheckBox_c5.BackColor = Color.Empty
            CheckBox_c5.Checked = False
            CheckBox_c6.BackColor = Color.Empty
            CheckBox_c6.Checked = False
            CheckBox_c7.BackColor = Color.Empty
            CheckBox_c7.Checked = False
            CheckBox_c8.BackColor = Color.Empty
            CheckBox_c8.Checked = False
            CheckBox_AllOperation.BackColor = Color.Empty
            CheckBox_AllOperation.Checked = False

            RadioButton_OutScreen.Enabled = True
            RadioButton_OutPrinter.Enabled = True
            Button_OperationGo.Enabled = False
            Button_OutputGo.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Every c and p handler follows the same pattern. A checked box turns aqua and clears the
    ''' opposite group through CheckBox_onoff. An unchecked box only drops its colour, so the other
    ''' group is left alone.
    ''' </summary>
    Private Sub CheckBox_c1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_c1.CheckedChanged
        If CheckBox_c1.Checked = True Then
            CheckBox_c1.BackColor = Color.Aqua
            CheckBox_onoff("c")
        Else
            CheckBox_c1.BackColor = Color.Empty
        End If
    End Sub
    Private Sub CheckBox_c2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_c2.CheckedChanged
        If CheckBox_c2.Checked = True Then
            CheckBox_c2.BackColor = Color.Aqua
            CheckBox_onoff("c")
        Else
            CheckBox_c2.BackColor = Color.Empty
        End If
    End Sub
    Private Sub CheckBox_c3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_c3.CheckedChanged
        If CheckBox_c3.Checked = True Then
            CheckBox_c3.BackColor = Color.Aqua
            CheckBox_onoff("c")
        Else
            CheckBox_c3.BackColor = Color.Empty
        End If
    End Sub
    Private Sub CheckBox_c4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_c4.CheckedChanged
        If CheckBox_c4.Checked = True Then
            CheckBox_c4.BackColor = Color.Aqua
            CheckBox_onoff("c")
        Else
            CheckBox_c4.BackColor = Color.Empty
        End If
    End Sub
    Private Sub CheckBox_c5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_c5.CheckedChanged
        If CheckBox_c5.Checked = True Then
            CheckBox_c5.BackColor = Color.Aqua
            CheckBox_onoff("c")
        Else
            CheckBox_c5.BackColor = Color.Empty
        End If
    End Sub
    Private Sub CheckBox_c6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_c6.CheckedChanged
        If CheckBox_c6.Checked = True Then
            CheckBox_c6.BackColor = Color.Aqua
            CheckBox_onoff("c")
        Else
            CheckBox_c6.BackColor = Color.Empty
        End If
    End Sub
    Private Sub CheckBox_c7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_c7.CheckedChanged
        If CheckBox_c7.Checked = True Then
            CheckBox_c7.BackColor = Color.Aqua
            CheckBox_onoff("c")
        Else
            CheckBox_c7.BackColor = Color.Empty
        End If
    End Sub
    Private Sub CheckBox_c8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_c8.CheckedChanged
        If CheckBox_c8.Checked = True Then
            CheckBox_c8.BackColor = Color.Aqua
            CheckBox_onoff("c")
        Else
            CheckBox_c8.BackColor = Color.Empty
        End If
    End Sub
    ''' <summary>
    ''' The p handlers pass "p", so checking any output box clears every c box and switches the
    ''' enabled button to output.
    ''' </summary>
    Private Sub Checkbox_p0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p0.CheckedChanged
        If CheckBox_p0.Checked = True Then
            CheckBox_p0.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p0.BackColor = Color.Empty
        End If
    End Sub
    Private Sub Checkbox_p1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p1.CheckedChanged
        If CheckBox_p1.Checked = True Then
            CheckBox_p1.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p1.BackColor = Color.Empty
        End If
    End Sub
    Private Sub Checkbox_p2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p2.CheckedChanged
        If CheckBox_p2.Checked = True Then
            CheckBox_p2.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p2.BackColor = Color.Empty
        End If
    End Sub
    Private Sub Checkbox_p3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p3.CheckedChanged
        If CheckBox_p3.Checked = True Then
            CheckBox_p3.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p3.BackColor = Color.Empty
        End If
    End Sub
    Private Sub Checkbox_p4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p4.CheckedChanged
        If CheckBox_p4.Checked = True Then
            CheckBox_p4.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p4.BackColor = Color.Empty
        End If
    End Sub
    Private Sub Checkbox_p5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p5.CheckedChanged
        If CheckBox_p5.Checked = True Then
            CheckBox_p5.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p5.BackColor = Color.Empty
        End If
    End Sub
    Private Sub Checkbox_p6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p6.CheckedChanged
        If CheckBox_p6.Checked = True Then
            CheckBox_p6.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p6.BackColor = Color.Empty
        End If
    End Sub
    Private Sub Checkbox_p7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p7.CheckedChanged
        If CheckBox_p7.Checked = True Then
            CheckBox_p7.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p7.BackColor = Color.Empty
        End If
    End Sub
    Private Sub Checkbox_p8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p8.CheckedChanged
        If CheckBox_p8.Checked = True Then
            CheckBox_p8.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p8.BackColor = Color.Empty
        End If
    End Sub
    Private Sub Checkbox_p9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p9.CheckedChanged
        If CheckBox_p9.Checked = True Then
            CheckBox_p9.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p9.BackColor = Color.Empty
        End If
    End Sub
    Private Sub Checkbox_p10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_p10.CheckedChanged
        If CheckBox_p10.Checked = True Then
            CheckBox_p10.BackColor = Color.Aqua
            CheckBox_onoff("p")
        Else
            CheckBox_p10.BackColor = Color.Empty
        End If
    End Sub


    ''' <summary>
    ''' Changing the selected summary entry re-runs Check_OutputData.
    ''' </summary>
    Private Sub ComboBox_MatomeKoj_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_MatomeKoj.SelectedIndexChanged
        Check_OutputData()
    End Sub

    ''' <summary>
    ''' The cover option, first-page option, start number and page-style box are usable only while
    ''' numbering is on. PrintPage reads the cover option, the first-page option and the page style
    ''' only when CheckBox_Numbering is checked.
    ''' </summary>
    Private Sub CheckBox_Numbering_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Numbering.CheckedChanged
        If CheckBox_Numbering.Checked = True Then
            CheckBox_Numbering_hyousi.Enabled = True
            CheckBox_Numbering_fsPage.Enabled = True
            Numbering_topNo.Enabled = True
            ComboBox_pageStyle.Enabled = True
        Else
            CheckBox_Numbering_hyousi.Enabled = False
            CheckBox_Numbering_fsPage.Enabled = False
            Numbering_topNo.Enabled = False
            ComboBox_pageStyle.Enabled = False
        End If
    End Sub
End Class
