' Parses formula strings around the full-width ～ separator, checks assigned variable names for
' duplicates, and gives eight DataGridViews shared keyboard editing and numbered row headers. The
' two Bunkai routines find the nearest ( to the left of ～ and the last parenthesized group to the
' right of it, then return the pieces through ByRef parameters. The KeyDown handler picks its grid
' by TabPage.SelectedIndex (0 to 7). Delete and Ctrl+C fill the form-level buffer Grid_Select_y
' with Grid_Select_n rows, and Ctrl+V reads that same buffer back, so rows copied on one tab can
' be pasted on another. Keys that reach the end of the handler without being plain Insert trigger
' Calc_Keisan.
Imports System.Runtime.InteropServices

Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで必要です。 "

#End Region

#Region "代入文字チェック"
    ''' <summary>
    ''' Writes an error message into moj1 when moj equals any of dai_Hen_nam(0) through
    ''' dai_Hen_nam(nnn); nnn is the last index compared, not a count. When there is no match, or
    ''' moj is empty, moj1 keeps the value the caller passed, so a caller that wants to detect a hit
    ''' has to set moj1 to a known value first.
    ''' </summary>
    Private Sub Check_Daihen(ByVal moj As String, ByVal nnn As Integer, ByRef moj1 As String)
        Dim i As Integer
        ' An empty name is never reported as a duplicate, even if the array holds empty entries.
        If Len(moj) > 0 Then
            For i = 0 To nnn
                If dai_Hen_nam(i) = moj Then
                    moj1 = "代入変数 < " & moj & " > 重複ｴﾗｰ"
                    ' Stops at the first match, because a second match would only rewrite the same
                    ' message.
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region '代入文字チェック()
#Region "判定式()"
    ''' <summary>
    ''' Splits a range expression at ～ into its left side (moj1) and a rebuilt right side (moj2)
    ''' that reuses the prefix in front of the left side's parenthesis. Example with "A(1)～(5)": ～
    ''' is at 5, the backward scan sets p=4 and n=2, and the forward scan sets j=6 and k=8. So moj1
    ''' = "A(1)" and moj2 = "A" &amp; "(5)" = "A(5)".
    ''' </summary>
    Private Sub Bunkai_siki(ByVal moj As String, ByRef moj1 As String, ByRef moj2 As String)
        Dim n1, m, p, strmoj, n, j, k As Integer, moj4 As String
        Dim moj3 As String = "", moj5 As String
        n1 = Len(moj) : p = 0 : m = 0
        ' Positions here and in all the Mid calls below are 1-based, matching InStr and Mid.
        strmoj = InStr(1, moj, "～")

        ' Walks left from just before ～ and stops at the first ( it meets, so n is the nearest
        ' opening parenthesis. p is overwritten at each ) passed on the way, leaving the leftmost
        ' ) between that ( and ～.
        For m = strmoj - 1 To 1 Step -1
            moj4 = Mid(moj, m, 1)
            If moj4 = ")" Then p = m
            If moj4 = "(" Then n = m : Exit For
        Next

        If n <> 0 Then
            If p <> 0 Then moj3 = Mid(moj, n, p - n + 1)
        End If

        moj5 = "" : j = 0 : k = 0

        ' Scans the whole right side without stopping, so j and k end as the positions of the last
        ' ( and the last ) after ～. With "(1)(2)" to the right, only "(2)" is kept.
        For m = strmoj + 1 To n1
            moj4 = Mid(moj, m, 1)
            If moj4 = "(" Then j = m
            If moj4 = ")" Then k = m
        Next

        ' If either parenthesis is missing on the right side, moj5 stays empty and moj2 is just
        ' the prefix.
        If j <> 0 Then
            If k <> 0 Then moj5 = Mid(moj, j, k - j + 1)
        End If
        ' Everything before ～, parentheses included.
        moj1 = Mid(moj, 1, strmoj - 1)
        ' Mid(moj, 1, n - 1) is the text up to, but not including, the ( found by the backward
        ' scan, so the right-hand group is attached to the same name as the left-hand one.
        moj2 = Mid(moj, 1, n - 1) & moj5
    End Sub
#End Region '判定式()
#Region "計算式２分解()"
    ''' <summary>
    ''' Extracts only the contents of the parentheses on each side of ～, without the brackets: moj1
    ''' comes from the nearest group before ～ and moj2 from the last group after it. For "A(1)～(5)"
    ''' the scans give n=2, p=4, j=6 and k=8, so moj1 = Mid(moj, 3, 1) = "1" and moj2 = Mid(moj, 7,
    ''' 1) = "5".
    ''' </summary>
    Private Sub Bunkai_kek(ByVal moj As String, ByRef moj1 As String, ByRef moj2 As String)
        Dim n1, m, p, strmoj, n, j, k As Integer, moj4 As String
        ' A blank or all-space input returns without touching moj1 or moj2, so both keep whatever
        ' the caller passed.
        If Len(Trim(moj)) <= 0 Then
        Else
            n1 = Len(moj) : p = 0 : m = 0

            strmoj = InStr(1, moj, "～")

            ' Same backward scan as in Bunkai_siki: n is the nearest ( to the left of ～, and p is
            ' the leftmost ) between it and ～.
            For m = strmoj - 1 To 1 Step -1
                moj4 = Mid(moj, m, 1)
                If moj4 = ")" Then p = m
                If moj4 = "(" Then n = m : Exit For
            Next

            j = 0 : k = 0
            ' Same forward scan as in Bunkai_siki, keeping the last ( and the last ) to the right
            ' of ～.
            For m = strmoj + 1 To n1
                moj4 = Mid(moj, m, 1)
                If moj4 = "(" Then j = m
                If moj4 = ")" Then k = m
            Next

            ' Each start is one past its ( and each length is the gap minus one, which drops both
            ' brackets. When p = n + 1, as in "A()～(5)", moj1 comes out empty.
            moj1 = Mid(moj, n + 1, p - n - 1) : moj2 = Mid(moj, j + 1, k - j - 1)
        End If
    End Sub
#End Region '計算式２分解()
#Region "計算式 行頭 列頭 挿入"
    ''' <summary>
    ''' Replaces the row-header painting of all eight grids with a right-aligned, 1-based row
    ''' number. Only the row header cells of real rows qualify: ColumnIndex is -1 there, while the
    ''' column header row has RowIndex -1 and keeps its default painting.
    ''' </summary>
    Private Sub DataGridView_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting, DataGridView2.CellPainting, DataGridView3.CellPainting, DataGridView4.CellPainting, DataGridView5.CellPainting, DataGridView6.CellPainting, DataGridView7.CellPainting, DataGridView_matching.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            ' Paints all the standard header parts first, so the number is drawn on top of the
            ' normal header rather than on an empty cell.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rect As System.Drawing.Rectangle = e.CellBounds
            ' Shrinks the text area by 2 pixels on each side so the number does not touch the cell
            ' border.
            rect.Inflate(-2, -2)

            ' RowIndex is 0-based, so the first data row shows 1.
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, rect, e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Marks the cell as painted; without this the grid would paint its default header over
            ' the number.
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Shared key handler for the eight grids. The grid is chosen by TabPage.SelectedIndex, not by
    ''' sender: indexes 0 to 6 map to DataGridView1 to DataGridView7, and 7 maps to
    ''' DataGridView_matching. Delete cuts the selected rows into the buffer, Ctrl+C copies them,
    ''' Ctrl+V inserts the buffer at the current row, and plain Insert adds one blank row. Unless an
    ''' Exit Sub is taken, every key other than plain Insert ends by calling Calc_Keisan.
    ''' </summary>
    Private Sub DataGridView_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown, DataGridView2.KeyDown, DataGridView3.KeyDown, DataGridView4.KeyDown, DataGridView5.KeyDown, DataGridView6.KeyDown, DataGridView7.KeyDown, DataGridView_matching.KeyDown
        ' Enter is suppressed and turned into a Tab key press, so Enter moves to the next cell
        ' instead of performing the grid's own Enter handling.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        ' Delete works as a cut. The selected rows are first copied into Grid_Select_y so Ctrl+V
        ' can restore them, and only then removed.
        If e.KeyCode = Keys.Delete Then
            ' Grid_Select_n becomes the number of selected rows in the grid of the active tab. An
            ' index outside 0 to 7 leaves the handler without copying or recalculating.
            Select Case TabPage.SelectedIndex
                Case 0
                    Grid_Select_n = Me.DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 1
                    Grid_Select_n = Me.DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 2
                    Grid_Select_n = Me.DataGridView3.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 3
                    Grid_Select_n = Me.DataGridView4.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 4
                    Grid_Select_n = Me.DataGridView5.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 5
                    Grid_Select_n = Me.DataGridView6.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 6
                    Grid_Select_n = Me.DataGridView7.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case 7
                    Grid_Select_n = Me.DataGridView_matching.Rows.GetRowCount(DataGridViewElementStates.Selected)
                Case Else
                    Exit Sub
            End Select
            ' ReDim discards the previous buffer. The second bound is Grid_Select_n, so the array
            ' has one spare row slot, and paste reads only slots 0 to Grid_Select_n - 1. Example:
            ' 3 selected rows with Grid_Col_n = 9 give a 10 × 4 array.
            ReDim Grid_Select_y(Grid_Col_n, Grid_Select_n)
            Dim c As Int16, n As Int16 = 0
            Select Case TabPage.SelectedIndex
                Case 0
                    ' Each selected row is stored column by column as Grid_Select_y(column,
                    ' bufferRow), with n advancing in the order SelectedRows enumerates the rows.
                    For Each r As DataGridViewRow In Me.DataGridView1.SelectedRows
                        For c = 0 To Grid_Col_n
                            Grid_Select_y(c, n) = Me.DataGridView1(c, r.Index).Value
                        Next
                        n += 1
                    Next
                    ' From here to the end of the handler, any run-time error is skipped and
                    ' execution resumes at the next statement. This covers both these row removals
                    ' and the Calc_Keisan call at the end.
                    On Error Resume Next
                    ' Removal happens in a second pass, after all values are buffered, so copying
                    ' never reads from a grid whose rows have already shifted.
                    For Each r As DataGridViewRow In Me.DataGridView1.SelectedRows
                        Me.DataGridView1.Rows.Remove(DataGridView1.Rows(r.Index))
                    Next
                Case 1
                    For Each r As DataGridViewRow In Me.DataGridView2.SelectedRows
                        For c = 0 To Grid_Col_n
                            Grid_Select_y(c, n) = Me.DataGridView2(c, r.Index).Value
                        Next
                        n += 1
                    Next
                    On Error Resume Next
                    For Each r As DataGridViewRow In Me.DataGridView2.SelectedRows
                        Me.DataGridView2.Rows.Remove(DataGridView2.Rows(r.Index))
                    Next
                Case 2
                    For Each r As DataGridViewRow In Me.DataGridView3.SelectedRows
                        For c = 0 To Grid_Col_n
                            Grid_Select_y(c, n) = Me.DataGridView3(c, r.Index).Value
                        Next
                        n += 1
                    Next
                    On Error Resume Next
                    For Each r As DataGridViewRow In Me.DataGridView3.SelectedRows
                        Me.DataGridView3.Rows.Remove(DataGridView3.Rows(r.Index))
                    Next
                Case 3
                    For Each r As DataGridViewRow In Me.DataGridView4.SelectedRows
                        For c = 0 To Grid_Col_n
                            Grid_Select_y(c, n) = Me.DataGridView4(c, r.Index).Value
                        Next
                        n += 1
                    Next
                    On Error Resume Next
                    For Each r As DataGridViewRow In Me.DataGridView4.SelectedRows
                        Me.DataGridView4.Rows.Remove(DataGridView4.Rows(r.Index))
                    Next
                Case 4
                    For Each r As DataGridViewRow In Me.DataGridView5.SelectedRows
                        For c = 0 To Grid_Col_n
                            Grid_Select_y(c, n) = Me.DataGridView5(c, r.Index).Value
                        Next
                        n += 1
                    Next
                    On Error Resume Next
                    For Each r As DataGridViewRow In Me.DataGridView5.SelectedRows
                        Me.DataGridView5.Rows.Remove(DataGridView5.Rows(r.Index))
                    Next
                Case 5
                    For Each r As DataGridViewRow In Me.DataGridView6.SelectedRows
                        For c = 0 To Grid_Col_n
                            Grid_Select_y(c, n) = Me.DataGridView6(c, r.Index).Value
                        Next
                        n += 1
                    Next
                    On Error Resume Next
                    For Each r As DataGridViewRow In Me.DataGridView6.SelectedRows
                        Me.DataGridView6.Rows.Remove(DataGridView6.Rows(r.Index))
                    Next
                Case 6
                    For Each r As DataGridViewRow In Me.DataGridView7.SelectedRows
                        For c = 0 To Grid_Col_n
                            Grid_Select_y(c, n) = Me.DataGridView7(c, r.Index).Value
                        Next
                        n += 1
                    Next
                    On Error Resume Next
                    For Each r As DataGridViewRow In Me.DataGridView7.SelectedRows
                        Me.DataGridView7.Rows.Remove(DataGridView7.Rows(r.Index))
                    Next
                Case 7
                    For Each r As DataGridViewRow In Me.DataGridView_matching.SelectedRows
                        For c = 0 To Grid_matching_Col_n
                            Grid_Select_y(c, n) = Me.DataGridView_matching(c, r.Index).Value
                        Next
                        n += 1
                    Next
                    On Error Resume Next
                    For Each r As DataGridViewRow In Me.DataGridView_matching.SelectedRows
                        Me.DataGridView_matching.Rows.Remove(DataGridView_matching.Rows(r.Index))
                    Next
                Case Else
                    Exit Sub
            End Select
        End If

        ' Ctrl+C fills the same buffer as Delete but leaves the grid unchanged.
        If e.KeyCode = Keys.C Then
            If e.Control Then
                Select Case TabPage.SelectedIndex
                    Case 0
                        Grid_Select_n = Me.DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    Case 1
                        Grid_Select_n = Me.DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    Case 2
                        Grid_Select_n = Me.DataGridView3.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    Case 3
                        Grid_Select_n = Me.DataGridView4.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    Case 4
                        Grid_Select_n = Me.DataGridView5.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    Case 5
                        Grid_Select_n = Me.DataGridView6.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    Case 6
                        Grid_Select_n = Me.DataGridView7.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    Case 7
                        Grid_Select_n = Me.DataGridView_matching.Rows.GetRowCount(DataGridViewElementStates.Selected)
                    Case Else
                        Exit Sub
                End Select
                ' The buffer is sized exactly as in the Delete branch, so Ctrl+V treats a copy and
                ' a cut the same way.
                ReDim Grid_Select_y(Grid_Col_n, Grid_Select_n)
                Dim c As Int16, n As Int16 = 0
                Select Case TabPage.SelectedIndex
                    Case 0
                        For Each r As DataGridViewRow In Me.DataGridView1.SelectedRows
                            For c = 0 To Grid_Col_n
                                Grid_Select_y(c, n) = Me.DataGridView1(c, r.Index).Value
                            Next
                            n += 1
                        Next
                    Case 1
                        For Each r As DataGridViewRow In Me.DataGridView2.SelectedRows
                            For c = 0 To Grid_Col_n
                                Grid_Select_y(c, n) = Me.DataGridView2(c, r.Index).Value
                            Next
                            n += 1
                        Next
                    Case 2
                        For Each r As DataGridViewRow In Me.DataGridView3.SelectedRows
                            For c = 0 To Grid_Col_n
                                Grid_Select_y(c, n) = Me.DataGridView3(c, r.Index).Value
                            Next
                            n += 1
                        Next
                    Case 3
                        For Each r As DataGridViewRow In Me.DataGridView4.SelectedRows
                            For c = 0 To Grid_Col_n
                                Grid_Select_y(c, n) = Me.DataGridView4(c, r.Index).Value
                            Next
                            n += 1
                        Next
                    Case 4
                        For Each r As DataGridViewRow In Me.DataGridView5.SelectedRows
                            For c = 0 To Grid_Col_n
                                Grid_Select_y(c, n) = Me.DataGridView5(c, r.Index).Value
                            Next
                            n += 1
                        Next
                    Case 5
                        For Each r As DataGridViewRow In Me.DataGridView6.SelectedRows
                            For c = 0 To Grid_Col_n
                                Grid_Select_y(c, n) = Me.DataGridView6(c, r.Index).Value
                            Next
                            n += 1
                        Next
                    Case 6
                        For Each r As DataGridViewRow In Me.DataGridView7.SelectedRows
                            For c = 0 To Grid_Col_n
                                Grid_Select_y(c, n) = Me.DataGridView7(c, r.Index).Value
                            Next
                            n += 1
                        Next
                    Case 7
                        For Each r As DataGridViewRow In Me.DataGridView_matching.SelectedRows
                            For c = 0 To Grid_matching_Col_n
                                Grid_Select_y(c, n) = Me.DataGridView_matching(c, r.Index).Value
                            Next
                            n += 1
                        Next
                    Case Else
                        Exit Sub
                End Select
                ' Returns here so that a copy neither inserts rows nor triggers Calc_Keisan.
                Exit Sub
            End If
        End If

        ' Ctrl+V inserts the Grid_Select_n buffered rows at the current row of the active grid and
        ' pushes the existing rows down. The buffer may have been filled on any tab, and because
        ' there is no Exit Sub, Calc_Keisan runs afterwards.
        If e.KeyCode = Keys.V Then
            If e.Control Then
                Dim c As Int16, n As Int16
                Select Case TabPage.SelectedIndex
                    Case 0
                        ' strow starts at the current cell's row and moves down one after each
                        ' insert, so the pasted block stays contiguous.
                        Dim strow = Me.DataGridView1.CurrentCell.RowIndex
                        ' Buffer rows are read from last to first while strow moves down, so the
                        ' block appears in reverse buffer order. Example: with buffer row 0 = A,
                        ' buffer row 1 = B and the current row at 5, B lands at row 5, A at row 6,
                        ' and the old row 5 ends at row 7.
                        For n = Grid_Select_n - 1 To 0 Step -1
                            Me.DataGridView1.Rows.Insert(strow)
                            ' The column loop stops at the smaller of Grid_Col_n and the buffer's
                            ' column bound, so a buffer made while Grid_Col_n was lower is not
                            ' read past its last column.
                            For c = 0 To Math.Min(Grid_Col_n, Grid_Select_y.GetUpperBound(0))
                                Me.DataGridView1(c, strow).Value = Grid_Select_y(c, n)
                            Next
                            strow += 1
                        Next
                    Case 1
                        Dim strow = Me.DataGridView2.CurrentCell.RowIndex
                        For n = Grid_Select_n - 1 To 0 Step -1
                            Me.DataGridView2.Rows.Insert(strow)
                            For c = 0 To Math.Min(Grid_Col_n, Grid_Select_y.GetUpperBound(0))
                                Me.DataGridView2(c, strow).Value = Grid_Select_y(c, n)
                            Next
                            strow += 1
                        Next
                    Case 2
                        Dim strow = Me.DataGridView3.CurrentCell.RowIndex
                        For n = Grid_Select_n - 1 To 0 Step -1
                            Me.DataGridView3.Rows.Insert(strow)
                            For c = 0 To Math.Min(Grid_Col_n, Grid_Select_y.GetUpperBound(0))
                                Me.DataGridView3(c, strow).Value = Grid_Select_y(c, n)
                            Next
                            strow += 1
                        Next
                    Case 3
                        Dim strow = Me.DataGridView4.CurrentCell.RowIndex
                        For n = Grid_Select_n - 1 To 0 Step -1
                            Me.DataGridView4.Rows.Insert(strow)
                            For c = 0 To Math.Min(Grid_Col_n, Grid_Select_y.GetUpperBound(0))
                                Me.DataGridView4(c, strow).Value = Grid_Select_y(c, n)
                            Next
                            strow += 1
                        Next
                    Case 4
                        Dim strow = Me.DataGridView5.CurrentCell.RowIndex
                        For n = Grid_Select_n - 1 To 0 Step -1
                            Me.DataGridView5.Rows.Insert(strow)
                            For c = 0 To Math.Min(Grid_Col_n, Grid_Select_y.GetUpperBound(0))
                                Me.DataGridView5(c, strow).Value = Grid_Select_y(c, n)
                            Next
                            strow += 1
                        Next
                    Case 5
                        Dim strow = Me.DataGridView6.CurrentCell.RowIndex
                        For n = Grid_Select_n - 1 To 0 Step -1
                            Me.DataGridView6.Rows.Insert(strow)
                            For c = 0 To Math.Min(Grid_Col_n, Grid_Select_y.GetUpperBound(0))
                                Me.DataGridView6(c, strow).Value = Grid_Select_y(c, n)
                            Next
                            strow += 1
                        Next
                    Case 6
                        Dim strow = Me.DataGridView7.CurrentCell.RowIndex
                        For n = Grid_Select_n - 1 To 0 Step -1
                            Me.DataGridView7.Rows.Insert(strow)
                            For c = 0 To Math.Min(Grid_Col_n, Grid_Select_y.GetUpperBound(0))
                                Me.DataGridView7(c, strow).Value = Grid_Select_y(c, n)
                            Next
                            strow += 1
                        Next
                    Case 7
                        Dim strow = Me.DataGridView_matching.CurrentCell.RowIndex
                        For n = Grid_Select_n - 1 To 0 Step -1
                            Me.DataGridView_matching.Rows.Insert(strow)
                            ' For the matching grid, the column range comes from
                            ' Grid_matching_Col_n alone, the same range used when its rows are
                            ' copied.
                            For c = 0 To Grid_matching_Col_n
                                Me.DataGridView_matching(c, strow).Value = Grid_Select_y(c, n)
                            Next
                            strow += 1
                        Next
                    Case Else
                        Exit Sub
                End Select
            End If
        End If


        ' KeyData includes the modifier keys, so only Insert pressed alone adds a row. Ctrl+Insert
        ' and Shift+Insert fall to the Else branch.
        If e.KeyData = Keys.Insert Then
            Select Case TabPage.SelectedIndex
                Case 0
                    ' Rows.Insert(index) adds one empty row at the current row's index, so the
                    ' blank row appears above the row that held the cursor.
                    Me.DataGridView1.Rows.Insert(Me.DataGridView1.CurrentCell.RowIndex)
                Case 1
                    Me.DataGridView2.Rows.Insert(Me.DataGridView2.CurrentCell.RowIndex)
                Case 2
                    Me.DataGridView3.Rows.Insert(Me.DataGridView3.CurrentCell.RowIndex)
                Case 3
                    Me.DataGridView4.Rows.Insert(Me.DataGridView4.CurrentCell.RowIndex)
                Case 4
                    Me.DataGridView5.Rows.Insert(Me.DataGridView5.CurrentCell.RowIndex)
                Case 5
                    Me.DataGridView6.Rows.Insert(Me.DataGridView6.CurrentCell.RowIndex)
                Case 6
                    Me.DataGridView7.Rows.Insert(Me.DataGridView7.CurrentCell.RowIndex)
                Case 7
                    Me.DataGridView_matching.Rows.Insert(Me.DataGridView_matching.CurrentCell.RowIndex)
            End Select
        Else
            ' Reached for every key the grid passes to this handler other than plain Insert, so
            ' Enter, Delete, Ctrl+V and navigation keys all rerun Calc_Keisan. Ctrl+C and the
            ' unknown-tab exits return before this point.
            Call Calc_Keisan()
        End If
    End Sub

    ''' <summary>
    ''' Records the column (X) and row (Y) of the cell just entered in DataGridView_sougou in the
    ''' form fields Grid_sougou_Cell_X and Grid_sougou_Cell_Y.
    ''' </summary>
    Private Sub DataGridView_sougou_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_sougou.CellEnter
        Grid_sougou_Cell_X = Me.DataGridView_sougou.CurrentCellAddress.X
        Grid_sougou_Cell_Y = Me.DataGridView_sougou.CurrentCellAddress.Y
    End Sub
#End Region
End Class
