' Prints the check list one page per PrintPage call while the print stage PrintOut_Positon is 0,
' drawing one of seven DataGridViews as a ruled table with a title and a page number. Progress is
' kept between calls in form fields: Current_DataGridview_Pos picks the grid,
' Current_DataGridview_Gyo is the first row still to print, Current_Gyou counts rows used on the
' page, and curPageNumber counts pages. Each call sizes the columns from that grid's headers and
' cell text, draws the frame and header, then prints nonblank rows until the grid ends or the page
' is full. Has_Print_Row decides whether a full page needs a continuation page. When the last grid
' ends, the stage advances and more pages are asked for only if Print_rc_Flg or Print_s_Flg is
' set.
Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

    '


    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim l As Short
        ' pen draws the inner rules, borderPen the thicker outer frame, and cell_Border the dashed
        ' divider inside the paired columns.
        Dim pen As New Pen(Color.Black, 0.3)
        Dim borderPen As New Pen(Color.Black, 0.7)
        Dim cell_Border As New Pen(Color.Black, 0.3)

        cell_Border.DashStyle = Drawing2D.DashStyle.Dash
        cell_Border.DashPattern = New [Single]() {10, 5, 10, 5}
        '
        Dim Prn_String As String = ""
        Dim xx1 As Integer
        Dim yy1 As Integer
        ' sp is the padding unit: header widths get 4*sp of slack, cell text 6*sp, and
        ' left-aligned text is inset by sp.
        Dim sp As Integer = 2                '間隔
        '
        '
        '-------------------------------------------------------------------
        If PrintOut_Positon = 0 Then
            ' Print_MaxRow counts the header row as well, and the frame height w_H is exactly that
            ' many rows; for example a font6 height of 10 gives p_H = 18 and w_H = 774.
            Dim Print_MaxRow As Integer = 43
            p_H = CInt(font6.GetHeight(e.Graphics) * 1.8)
            g_X = 60
            g_Y = 100
            w_W = 1050
            w_H = p_H * Print_MaxRow            '全印刷長さ
            '
            '***************************************************************
            Dim gyo As Integer = 0

            ' Every pass ends at the Exit For after the grid is done or at the Exit Sub on a page
            ' break, so one call prints at most one page of one grid. The loop only serves to
            ' start at Current_DataGridview_Pos.
            Dim e_gen As Integer = 6
            Dim s_gen As Short = CShort(Current_DataGridview_Pos)
            For g As Short = s_gen To CShort(e_gen)
                Dim Print_Seikyu_Flg As Boolean
                Dim kouji As String
                ' data_Gyo_s is True on every pass, so the header is redrawn on every page,
                ' continuation pages included.
                Dim data_Gyo_s As Boolean = True
                Dim sCol() As Integer
                Dim wCol() As Integer
                Dim Max_Wid As Integer
                kouji = ""

                Dim Option_Text As String
                Option_Text = ""
                If Len(Trim(ComboBox_koujikubun.Text)) > 0 Then
                    Option_Text = "【" & " " & Trim(ComboBox_koujikubun.Text) & " " & "】"
                End If

                ' gyo is the index of the last row. An empty grid gives -1, which skips the
                ' measuring and printing loops so that only the header and an empty frame are
                ' printed.
                Select Case g
                    Case 0
                        gyo = DataGridView1.Rows.Count - 1
                        kouji = Koj_prn_Nam(0) & Option_Text
                    Case 1
                        gyo = DataGridView2.Rows.Count - 1
                        kouji = Koj_prn_Nam(1) & Option_Text
                    Case 2
                        gyo = DataGridView3.Rows.Count - 1
                        kouji = Koj_prn_Nam(2) & Option_Text
                    Case 3
                        gyo = DataGridView4.Rows.Count - 1
                        kouji = Koj_prn_Nam(3) & Option_Text
                    Case 4
                        gyo = DataGridView5.Rows.Count - 1
                        kouji = Koj_prn_Nam(4) & Option_Text
                    Case 5
                        gyo = DataGridView6.Rows.Count - 1
                        kouji = Koj_prn_Nam(5) & Option_Text
                    Case 6
                        gyo = DataGridView7.Rows.Count - 1
                        kouji = Koj_prn_Nam(6) & Option_Text
                End Select

                '-----------------------------------------------------------
                ReDim wCol(Grid_Col_n)
                ' Minimum widths are set before measuring so that Math.Max keeps whichever is
                ' larger; columns 0, 1, 7 and 8 get at least 38 or 158 units, and column 12 gets
                ' room for two full-width asterisks.
                wCol(0) = 30 + (sp * 4)
                wCol(1) = 30 + (sp * 4)
                wCol(7) = 150 + (sp * 4)
                wCol(8) = 150 + (sp * 4)
                wCol(12) = CInt(e.Graphics.MeasureString("＊＊", font6).Width + (sp * 4))
                For j = 0 To Grid_Col_n
                    wCol(j) = CInt(Math.Max(e.Graphics.MeasureString(DataGridView1.Columns(j).HeaderText, font6).Width + (sp * 4), wCol(j)))
                Next
                '-----------------------------------------------------------
                Dim Max_Col() As String = New String(Grid_Col_n) {}
                ' Max_Col is reused below as the buffer that holds the current row.
                For j = 0 To 12
                    Max_Col(j) = ""
                Next
                ' Widths are taken from every row of the grid, not only the rows on this page, so
                ' columns line up the same on every continuation page of one grid.
                For k = 0 To gyo
                    Select Case g
                        Case 0
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView1(j, k).Value))
                            Next
                        Case 1
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView2(j, k).Value))
                            Next
                        Case 2
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView3(j, k).Value))
                            Next
                        Case 3
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView4(j, k).Value))
                            Next
                        Case 4
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView5(j, k).Value))
                            Next
                        Case 5
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView6(j, k).Value))
                            Next
                        Case 6
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView7(j, k).Value))
                            Next
                    End Select
                    For j = 0 To Grid_Col_n
                        wCol(j) = CInt(Math.Max(e.Graphics.MeasureString(Max_Col(j), font6).Width + (sp * 6), wCol(j)))
                    Next
                Next
                ' Columns 4 and 10 are reset after measuring, so their cell text no longer affects
                ' their width. Setting column 14 to zero hides it: its header is skipped and its
                ' text would start at the same x as column 15.
                wCol(4) = CInt(e.Graphics.MeasureString("+", font6).Width + (sp * 4))
                wCol(10) = CInt(e.Graphics.MeasureString("+", font6).Width + (sp * 4))
                wCol(14) = 0
                ' Columns 0 and 1, and columns 7 and 8, are forced to the wider width of each
                ' pair.
                wCol(0) = Math.Max(wCol(0), wCol(1))
                wCol(1) = wCol(0)
                wCol(7) = Math.Max(wCol(7), wCol(8))
                wCol(8) = wCol(7)
                ' All columns except the last are summed, and column 15 gets the rest of w_W, so
                ' the right edge lands at g_X + w_W. For example, if the other widths add up to
                ' 900, column 15 gets 150.
                Max_Wid = 0
                For j = 0 To CShort(Grid_Col_n - 1)
                    Max_Wid += wCol(j)
                Next
                wCol(15) = w_W - Max_Wid

                ' sCol(j) is the left edge of column j, so sCol(j + 1) is its right edge and
                ' sCol(Grid_Col_n + 1) is the table's right edge.
                ReDim sCol(Grid_Col_n + 1)
                sCol(0) = g_X
                For j = 0 To Grid_Col_n
                    sCol(j + 1) = CInt(sCol(j) + wCol(j))
                Next
                Dim y As Integer = g_Y
                If data_Gyo_s Then
                    '表
                    Prn_String = kouji
                    ' The title sits just above the frame at its left side, with its bottom 2*sp
                    ' above g_Y.
                    xx1 = CInt(sCol(0) + (sp * 2))
                    yy1 = CInt(g_Y - (sp * 2) - font8.GetHeight(e.Graphics))
                    e.Graphics.DrawString(Prn_String, font8, Brushes.Black, xx1, yy1)
                    '
                    curPageNumber += 1
                    Prn_String = "( P." & CStr(curPageNumber) & " )"
                    ' The page number is right-aligned to the table's right edge, inset by 2*sp.
                    xx1 = CInt((g_X + w_W - (sp * 2)) - e.Graphics.MeasureString(Prn_String, font6).Width)
                    yy1 = CInt(g_Y - (sp * 2) - font6.GetHeight(e.Graphics))
                    e.Graphics.DrawString(Prn_String, font6, Brushes.Black, xx1, yy1)
                    '前
                    e.Graphics.DrawLine(borderPen, sCol(0), g_Y, sCol(0), g_Y + w_H)
                    For i = 0 To Grid_Col_n
                        If i = 3 Or i = 9 Then
                            e.Graphics.DrawLine(cell_Border, sCol(CShort(i + 1)), CInt(g_Y + p_H), sCol(CShort(i + 1)), g_Y + w_H)
                        Else
                            e.Graphics.DrawLine(pen, sCol(CShort(i + 1)), g_Y, sCol(CShort(i + 1)), g_Y + w_H)
                        End If
                    Next
                    ' The thick right border is drawn over the thin rule that the loop drew at the
                    ' same x.
                    e.Graphics.DrawLine(borderPen, sCol(Grid_Col_n + 1), g_Y, sCol(Grid_Col_n + 1), g_Y + w_H)
                    '横
                    e.Graphics.DrawLine(borderPen, sCol(0), y, sCol(CShort(Grid_Col_n + 1)), y)
                    For i = 0 To Grid_Col_n
                        ' Columns 4, 10 and 14 have no header text of their own.
                        If i = 4 Or i = 10 Or i = 14 Then
                            Continue For
                        End If
                        If i = 3 Or i = 9 Then
                            xx1 = CInt(sCol(i) + ((wCol(i) + wCol(i + 1) - e.Graphics.MeasureString(DataGridView1.Columns(i).HeaderText, font6).Width) / 2))
                            ' yy1 is left at the vertical center of the header row. Each printed
                            ' data row adds p_H first, so data text keeps the same centering
                            ' inside its row.
                            yy1 = CInt(g_Y + (p_H - font6.GetHeight(e.Graphics)) / 2)
                            e.Graphics.DrawString(DataGridView1.Columns(i).HeaderText, font6, Brushes.Black, xx1, yy1)
                        Else
                            xx1 = CInt(sCol(i) + ((wCol(i) - e.Graphics.MeasureString(DataGridView1.Columns(i).HeaderText, font6).Width) / 2))
                            yy1 = CInt(g_Y + (p_H - font6.GetHeight(e.Graphics)) / 2)
                            e.Graphics.DrawString(DataGridView1.Columns(i).HeaderText, font6, Brushes.Black, xx1, yy1)
                        End If
                    Next
                    ' The header row counts toward Print_MaxRow.
                    Current_Gyou += 1
                    y = y + p_H
                    data_Gyo_s = False
                End If
                '--------------------------------------------------------------------------------------------
                For l = CShort(Current_DataGridview_Gyo) To gyo
                    Select Case g
                        Case 0
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView1(j, l).Value))
                            Next
                        Case 1
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView2(j, l).Value))
                            Next
                        Case 2
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView3(j, l).Value))
                            Next
                        Case 3
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView4(j, l).Value))
                            Next
                        Case 4
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView5(j, l).Value))
                            Next
                        Case 5
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView6(j, l).Value))
                            Next
                        Case 6
                            For j = 0 To Grid_Col_n
                                Max_Col(j) = Trim(CStr(DataGridView7(j, l).Value))
                            Next
                    End Select
                    ' A row whose cells are all blank is skipped entirely: neither y nor
                    ' Current_Gyou advances.
                    Print_Seikyu_Flg = False
                    For j = 0 To Grid_Col_n
                        If Len(Max_Col(j)) > 0 Then
                            Print_Seikyu_Flg = True
                            Exit For
                        End If
                    Next
                    If Print_Seikyu_Flg Then
                        yy1 = yy1 + p_H
                        For j = 0 To Grid_Col_n
                            Prn_String = Max_Col(j)
                            If Len(Prn_String) > 0 Then
                                ' Columns 0, 1, 7, 8, 14 and 15 are left-aligned. Columns 3 and 9
                                ' are right-aligned against the dashed rule at sCol(4) and
                                ' sCol(10). All other columns are centered in their width.
                                Select Case j
                                    Case 0
                                        xx1 = CInt(sCol(0) + sp)
                                    Case 1
                                        xx1 = CInt(sCol(1) + sp)
                                    Case 2
                                        xx1 = CInt(sCol(2) + ((wCol(2) - e.Graphics.MeasureString(Prn_String, font6).Width) / 2))
                                    Case 3
                                        xx1 = CInt(sCol(4) - sp - e.Graphics.MeasureString(Prn_String, font6).Width)
                                    Case 4
                                        xx1 = CInt(sCol(4) + ((wCol(4) - e.Graphics.MeasureString(Prn_String, font6).Width) / 2))
                                    Case 5
                                        xx1 = CInt(sCol(5) + ((wCol(5) - e.Graphics.MeasureString(Prn_String, font6).Width) / 2))
                                    Case 6
                                        xx1 = CInt(sCol(6) + ((wCol(6) - e.Graphics.MeasureString(Prn_String, font6).Width) / 2))
                                    Case 7
                                        xx1 = CInt(sCol(7) + sp)
                                    Case 8
                                        xx1 = CInt(sCol(8) + sp)
                                    Case 9
                                        xx1 = CInt(sCol(10) - sp - e.Graphics.MeasureString(Prn_String, font6).Width)
                                    Case 10
                                        xx1 = CInt(sCol(10) + ((wCol(10) - e.Graphics.MeasureString(Prn_String, font6).Width) / 2))
                                    Case 11
                                        xx1 = CInt(sCol(11) + ((wCol(11) - e.Graphics.MeasureString(Prn_String, font6).Width) / 2))
                                    Case 12
                                        xx1 = CInt(sCol(12) + ((wCol(12) - e.Graphics.MeasureString(Prn_String, font6).Width) / 2))
                                    Case 13
                                        xx1 = CInt(sCol(13) + ((wCol(13) - e.Graphics.MeasureString(Prn_String, font6).Width) / 2))
                                    Case 14
                                        xx1 = CInt(sCol(14) + sp)
                                    Case 15
                                        xx1 = CInt(sCol(15) + sp)
                                End Select

                                ' Text in column 0 starts a group, with a rule across the full
                                ' width at the top of the row. A row whose column 1 reads "計" is
                                ' boxed above and below from column 1 rightward, which leaves
                                ' column 0 open.
                                If j = 0 Then
                                    e.Graphics.DrawLine(pen, sCol(0), y, sCol(CShort(Grid_Col_n + 1)), y)
                                ElseIf j = 1 And Prn_String = "計" Then
                                    e.Graphics.DrawLine(pen, sCol(1), y, sCol(CShort(Grid_Col_n + 1)), y)
                                    e.Graphics.DrawLine(pen, sCol(1), CInt(y + p_H), sCol(CShort(Grid_Col_n + 1)), y + p_H)
                                End If

                                e.Graphics.DrawString(Prn_String, font6, Brushes.Black, xx1, yy1)
                            End If
                        Next j
                        y = y + p_H
                        Current_Gyou += 1
                    End If

                    '最大行間をMAX
                    If Current_Gyou >= Print_MaxRow AndAlso Has_Print_Row(g, l + 1) Then
                        e.HasMorePages = True
                        Current_Gyou = 0
                        ' The next row is saved for the following call. The pens are disposed here
                        ' because Exit Sub skips the disposal at the end.
                        Current_DataGridview_Gyo = l + 1
                        e.Graphics.DrawLine(pen, sCol(0), y, sCol(CShort(Grid_Col_n + 1)), y)
                        pen.Dispose()
                        borderPen.Dispose()
                        cell_Border.Dispose()
                        Exit Sub
                    Else
                        ' Closes the last row with a rule. This never runs for an empty grid.
                        If l = gyo Then
                            e.Graphics.DrawLine(pen, sCol(0), y, sCol(CShort(Grid_Col_n + 1)), y)
                        End If
                    End If
                Next l
                ' The bottom edge of the frame is drawn at the full height w_H, however many rows
                ' were printed.
                e.Graphics.DrawLine(borderPen, sCol(0), CInt(g_Y + w_H), sCol(CShort(Grid_Col_n + 1)), CInt(g_Y + w_H))

                ' After the last grid, PrintOut_Positon moves forward so later calls skip this
                ' block. Another page is asked for only when Print_rc_Flg or Print_s_Flg is set.
                If g = e_gen Then
                    If Print_rc_Flg Or Print_s_Flg Then
                        e.HasMorePages = True
                    Else
                        e.HasMorePages = False
                    End If
                    PrintOut_Positon += 1
                Else
                    ' The next grid starts on a new page, beginning at its first row with an empty
                    ' row count.
                    e.HasMorePages = True
                    Current_DataGridview_Pos = g + 1
                    Current_DataGridview_Gyo = 0
                    Current_Gyou = 0
                End If
                Exit For
            Next g
        End If
        pen.Dispose()
        borderPen.Dispose()
        cell_Border.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True as soon as any cell in rows s onward of grid g holds non-blank text after
    ''' trimming, and returns False when s is past the last row. g indexes the grids in the same
    ''' order as the Select Case blocks in PrintDocument1_PrintPage.
    ''' </summary>
    Private Function Has_Print_Row(g As Short, s As Integer) As Boolean
        Dim dgv() As DataGridView = {DataGridView1, DataGridView2, DataGridView3, DataGridView4, DataGridView5, DataGridView6, DataGridView7}
        For r As Integer = s To dgv(g).Rows.Count - 1
            For c As Integer = 0 To Grid_Col_n
                If Len(Trim(CStr(dgv(g)(c, r).Value))) > 0 Then Return True
            Next
        Next
        Return False
    End Function

End Class
