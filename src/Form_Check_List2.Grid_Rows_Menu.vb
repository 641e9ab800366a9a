' Handlers for the active tab's grid that move selected rows down one place, insert a blank row,
' copy selected rows into a form-level buffer, and paste that buffer back as new rows. Each
' handler maps TabPage.SelectedIndex to a grid through Select Case. Tabs 0 to 6 use DataGridView1
' to DataGridView7 with Grid_Col_n as the last column index, and tab 7 uses DataGridView_matching
' with Grid_matching_Col_n; the move handler covers tabs 0 to 6 only. Copy and paste share
' Grid_Select_n and Grid_Select_y, so a copy must run before a paste. Handlers that change cell
' contents finish by calling Calc_Keisan, Set_Color and Put_Data in that order.
Option Explicit On

Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the selected rows down by one row. It copies cell values rather than moving row
    ''' objects, so a non-contiguous selection ends up packed into one block just below the lowest
    ''' selected row.
    ''' </summary>
    Private Sub Button_dn_Click(sender As System.Object, e As System.EventArgs) Handles Button_dn.Click

        Dim b, s As Integer
        Dim n1, n2, nn As Integer
        Dim sn As Integer
        Dim kd As Integer = TabPage.SelectedIndex
        ' Stops when no tab is selected (index -1) or the index is past tab_n.
        If kd < 0 Or kd > tab_n Then Exit Sub

        s = 0
        n1 = 0
        n2 = 0
        Dim j, gn, gc As Integer
        gn = 0
        gc = 0
        j = 0
        Select Case kd
            Case 0
                gc = Grid_Col_n
                ' gn is the last row index and s is the upper bound of the selected-row buffer: 3
                ' selected rows give s = 2, and no selection gives -1.
                gn = DataGridView1.RowCount - 1
                s = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 1
                gc = Grid_Col_n
                gn = DataGridView2.RowCount - 1
                s = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 2
                gc = Grid_Col_n
                gn = DataGridView3.RowCount - 1
                s = DataGridView3.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 3
                gc = Grid_Col_n
                gn = DataGridView4.RowCount - 1
                s = DataGridView4.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 4
                gc = Grid_Col_n
                gn = DataGridView5.RowCount - 1
                s = DataGridView5.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 5
                gc = Grid_Col_n
                gn = DataGridView6.RowCount - 1
                s = DataGridView6.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 6
                gc = Grid_Col_n
                gn = DataGridView7.RowCount - 1
                s = DataGridView7.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
        End Select

        ' With no selection, s is -1, so the user is told there are no selected rows and nothing
        ' changes.
        If s < 0 Then
            smsg = "<選択行がありません>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
        End If

        nn = gn
        ' Only the first pass of this loop does any work, because any row other than gn hits Exit
        ' For. The effect is to refuse the move when the last row is selected, since there is no
        ' row below it to swap with. CInt(True) is -1 in VB, so any nonzero j means selected.
        For n1 = nn To 0 Step -1
            Select Case kd
                Case 0
                    j = CInt(DataGridView1.Rows(n1).Selected)
                Case 1
                    j = CInt(DataGridView2.Rows(n1).Selected)
                Case 2
                    j = CInt(DataGridView3.Rows(n1).Selected)
                Case 3
                    j = CInt(DataGridView4.Rows(n1).Selected)
                Case 4
                    j = CInt(DataGridView5.Rows(n1).Selected)
                Case 5
                    j = CInt(DataGridView6.Rows(n1).Selected)
                Case 6
                    j = CInt(DataGridView7.Rows(n1).Selected)
            End Select

            If n1 = gn Then
                If j <> 0 Then
                    smsg = "<これより下には移動できません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else
                Exit For
            End If
        Next n1

        Dim ko(,) As String
        ' ko holds the selected rows, one column per slot, indexed [column, 0..s].
        ko = New String(gc, s) {}
        Dim ku(,) As String
        ' ku holds the unselected rows and has room for every row of the grid.
        ku = New String(gc, gn + 1) {}

        Dim m As Integer
        ' m will become the index of the lowest selected row. It stays -1 until the bottom-up scan
        ' finds the first one.
        m = -1

        n2 = 0
        sn = 0
        ' Splits the grid bottom-up into ko (selected) and ku (unselected). Both buffers keep
        ' bottom-to-top order, which the rewrite below relies on.
        For n1 = gn To 0 Step -1
            Select Case kd
                Case 0
                    j = CInt(DataGridView1.Rows(n1).Selected)
                Case 1
                    j = CInt(DataGridView2.Rows(n1).Selected)
                Case 2
                    j = CInt(DataGridView3.Rows(n1).Selected)
                Case 3
                    j = CInt(DataGridView4.Rows(n1).Selected)
                Case 4
                    j = CInt(DataGridView5.Rows(n1).Selected)
                Case 5
                    j = CInt(DataGridView6.Rows(n1).Selected)
                Case 6
                    j = CInt(DataGridView7.Rows(n1).Selected)
            End Select

            If j <> 0 Then
                If m < 0 Then
                    ' The first selected row met from the bottom is the lowest one, so it sets m
                    ' only once.
                    m = n1
                Else
                End If

                For b = 0 To gc
                    Select Case kd
                        Case 0
                            ko(b, n2) = CStr(DataGridView1.Item(b, n1).Value)
                        Case 1
                            ko(b, n2) = CStr(DataGridView2.Item(b, n1).Value)
                        Case 2
                            ko(b, n2) = CStr(DataGridView3.Item(b, n1).Value)
                        Case 3
                            ko(b, n2) = CStr(DataGridView4.Item(b, n1).Value)
                        Case 4
                            ko(b, n2) = CStr(DataGridView5.Item(b, n1).Value)
                        Case 5
                            ko(b, n2) = CStr(DataGridView6.Item(b, n1).Value)
                        Case 6
                            ko(b, n2) = CStr(DataGridView7.Item(b, n1).Value)
                    End Select                  '選択行を保存
                Next b
                n2 = n2 + 1
            Else
                For b = 0 To gc
                    Select Case kd
                        Case 0
                            ku(b, sn) = CStr(DataGridView1.Item(b, n1).Value)
                        Case 1
                            ku(b, sn) = CStr(DataGridView2.Item(b, n1).Value)
                        Case 2
                            ku(b, sn) = CStr(DataGridView3.Item(b, n1).Value)
                        Case 3
                            ku(b, sn) = CStr(DataGridView4.Item(b, n1).Value)
                        Case 4
                            ku(b, sn) = CStr(DataGridView5.Item(b, n1).Value)
                        Case 5
                            ku(b, sn) = CStr(DataGridView6.Item(b, n1).Value)
                        Case 6
                            ku(b, sn) = CStr(DataGridView7.Item(b, n1).Value)
                    End Select                  '非選択行を保存
                Next b
                sn = sn + 1
            End If
        Next n1
        '---------------------------------------------------
        n2 = 0
        sn = 0
        ' Rewrites the grid bottom-up. Rows below m+1 take back their own values from ku. At m+1
        ' the whole ko block is written upward and selected, and the remaining ku rows fill in
        ' above it. For rows 0..4 with rows 1 and 2 selected, m = 2, and the result is 0,3,1,2,4
        ' with the selection now on rows 2 and 3.
        For n1 = gn To 0 Step -1
            ' This fires once, at the row directly below the lowest selected row, where the moved
            ' block starts.
            If n1 = m + 1 Then
                For n2 = 0 To s
                    For b = 0 To gc
                        Select Case kd
                            Case 0
                                DataGridView1.Item(b, n1).Value = CStr(ko(b, n2))
                                DataGridView1.Rows(n1).Selected = True
                            Case 1
                                DataGridView2.Item(b, n1).Value = CStr(ko(b, n2))
                                DataGridView2.Rows(n1).Selected = True
                            Case 2
                                DataGridView3.Item(b, n1).Value = CStr(ko(b, n2))
                                DataGridView3.Rows(n1).Selected = True
                            Case 3
                                DataGridView4.Item(b, n1).Value = CStr(ko(b, n2))
                                DataGridView4.Rows(n1).Selected = True
                            Case 4
                                DataGridView5.Item(b, n1).Value = CStr(ko(b, n2))
                                DataGridView5.Rows(n1).Selected = True
                            Case 5
                                DataGridView6.Item(b, n1).Value = CStr(ko(b, n2))
                                DataGridView6.Rows(n1).Selected = True
                            Case 6
                                DataGridView7.Item(b, n1).Value = CStr(ko(b, n2))
                                DataGridView7.Rows(n1).Selected = True
                        End Select              '上位に選択行を戻す
                    Next b
                    ' Changing the For counter inside the loop is allowed in VB, and Next keeps
                    ' decrementing from the changed value. So after the block, n1 points at the
                    ' row just above it, and the unselected write below fills that row.
                    n1 = n1 - 1

                Next n2
            End If
            ' Writes the next unselected row in bottom-up order and clears its selection, so only
            ' the moved block stays highlighted.
            For b = 0 To gc
                Select Case kd
                    Case 0
                        DataGridView1.Item(b, n1).Value = CStr(ku(b, sn))
                        DataGridView1.Rows(n1).Selected = False
                    Case 1
                        DataGridView2.Item(b, n1).Value = CStr(ku(b, sn))
                        DataGridView2.Rows(n1).Selected = False
                    Case 2
                        DataGridView3.Item(b, n1).Value = CStr(ku(b, sn))
                        DataGridView3.Rows(n1).Selected = False
                    Case 3
                        DataGridView4.Item(b, n1).Value = CStr(ku(b, sn))
                        DataGridView4.Rows(n1).Selected = False
                    Case 4
                        DataGridView5.Item(b, n1).Value = CStr(ku(b, sn))
                        DataGridView5.Rows(n1).Selected = False
                    Case 5
                        DataGridView6.Item(b, n1).Value = CStr(ku(b, sn))
                        DataGridView6.Rows(n1).Selected = False
                    Case 6
                        DataGridView7.Item(b, n1).Value = CStr(ku(b, sn))
                        DataGridView7.Rows(n1).Selected = False
                End Select
            Next b
            sn = sn + 1
        Next n1

        ' Recalculation, coloring and Put_Data run only after every row has been rewritten, so
        ' they see the final row order.
        Calc_Keisan()       '計算
        Set_Color()         '色付け
        Put_Data()

    End Sub


    ''' <summary>
    ''' Inserts an empty row at the current cell's row index, pushing that row and everything below
    ''' it down by one. This handler also covers the matching grid on tab 7.
    ''' </summary>
    Private Sub 行追加ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行追加ToolStripMenuItem.Click

        Dim kd As Integer = TabPage.SelectedIndex
        If kd < 0 Or kd > tab_n Then Exit Sub

        Select Case kd
            Case 0
                DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
            Case 1
                DataGridView2.Rows.Insert(DataGridView2.CurrentCell.RowIndex)
            Case 2
                DataGridView3.Rows.Insert(DataGridView3.CurrentCell.RowIndex)
            Case 3
                DataGridView4.Rows.Insert(DataGridView4.CurrentCell.RowIndex)
            Case 4
                DataGridView5.Rows.Insert(DataGridView5.CurrentCell.RowIndex)
            Case 5
                DataGridView6.Rows.Insert(DataGridView6.CurrentCell.RowIndex)
            Case 6
                DataGridView7.Rows.Insert(DataGridView7.CurrentCell.RowIndex)
            Case 7
                DataGridView_matching.Rows.Insert(DataGridView_matching.CurrentCell.RowIndex)
        End Select

        Calc_Keisan()       '計算
        Set_Color()         '色付け
        Put_Data()

    End Sub


    ''' <summary>
    ''' Stores the selected rows of the active grid in Grid_Select_y and their count in
    ''' Grid_Select_n for a later paste. The grid itself is unchanged, so no recalculation follows.
    ''' </summary>
    Private Sub 行コピーToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行コピーToolStripMenuItem.Click

        Dim kd As Integer = TabPage.SelectedIndex
        If kd < 0 Or kd > tab_n Then Exit Sub

        Dim kn As Integer = 0
        Dim i As Short
        Dim k1 As Short = 0

        Select Case kd
            Case 0
                ' Grid_Select_n is shared with the paste handler, which treats zero as an empty
                ' clipboard.
                Grid_Select_n = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
                kn = Grid_Col_n
            Case 1
                Grid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
                kn = Grid_Col_n
            Case 2
                Grid_Select_n = DataGridView3.Rows.GetRowCount(DataGridViewElementStates.Selected)
                kn = Grid_Col_n
            Case 3
                Grid_Select_n = DataGridView4.Rows.GetRowCount(DataGridViewElementStates.Selected)
                kn = Grid_Col_n
            Case 4
                Grid_Select_n = DataGridView5.Rows.GetRowCount(DataGridViewElementStates.Selected)
                kn = Grid_Col_n
            Case 5
                Grid_Select_n = DataGridView6.Rows.GetRowCount(DataGridViewElementStates.Selected)
                kn = Grid_Col_n
            Case 6
                Grid_Select_n = DataGridView7.Rows.GetRowCount(DataGridViewElementStates.Selected)
                kn = Grid_Col_n
            Case 7
                Grid_Select_n = DataGridView_matching.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ' The matching grid has its own column count, so the buffer's first dimension
                ' follows the tab copied from.
                kn = Grid_matching_Col_n
        End Select

        ' ReDim discards any earlier copy. The second dimension is one row larger than needed, and
        ' paste reads only 0..Grid_Select_n-1.
        ReDim Grid_Select_y(kn, Grid_Select_n)
        Select Case kd
            Case 0
                ' Rows go into the buffer in the order SelectedRows enumerates them, not
                ' necessarily in grid order; k1 is the buffer row index.
                For Each gr1 As DataGridViewRow In DataGridView1.SelectedRows
                    For i = 0 To CShort(kn)
                        Grid_Select_y(i, k1) = CStr(DataGridView1.Item(i, gr1.Index).Value)
                    Next i
                    k1 = CShort(k1 + 1)
                Next gr1
            Case 1
                For Each gr2 As DataGridViewRow In DataGridView2.SelectedRows
                    For i = 0 To CShort(kn)
                        Grid_Select_y(i, k1) = CStr(DataGridView2.Item(i, gr2.Index).Value)
                    Next i
                    k1 = CShort(k1 + 1)
                Next gr2
            Case 2
                For Each gr3 As DataGridViewRow In DataGridView3.SelectedRows
                    For i = 0 To CShort(kn)
                        Grid_Select_y(i, k1) = CStr(DataGridView3.Item(i, gr3.Index).Value)
                    Next i
                    k1 = CShort(k1 + 1)
                Next gr3
            Case 3
                For Each gr4 As DataGridViewRow In DataGridView4.SelectedRows
                    For i = 0 To CShort(kn)
                        Grid_Select_y(i, k1) = CStr(DataGridView4.Item(i, gr4.Index).Value)
                    Next i
                    k1 = CShort(k1 + 1)
                Next gr4
            Case 4
                For Each gr5 As DataGridViewRow In DataGridView5.SelectedRows
                    For i = 0 To CShort(kn)
                        Grid_Select_y(i, k1) = CStr(DataGridView5.Item(i, gr5.Index).Value)
                    Next i
                    k1 = CShort(k1 + 1)
                Next gr5
            Case 5
                For Each gr6 As DataGridViewRow In DataGridView6.SelectedRows
                    For i = 0 To CShort(kn)
                        Grid_Select_y(i, k1) = CStr(DataGridView6.Item(i, gr6.Index).Value)
                    Next i
                    k1 = CShort(k1 + 1)
                Next gr6
            Case 6
                For Each gr7 As DataGridViewRow In DataGridView7.SelectedRows
                    For i = 0 To CShort(kn)
                        Grid_Select_y(i, k1) = CStr(DataGridView7.Item(i, gr7.Index).Value)
                    Next i
                    k1 = CShort(k1 + 1)
                Next gr7
            Case 7
                For Each gr7 As DataGridViewRow In DataGridView_matching.SelectedRows
                    For i = 0 To CShort(kn)
                        Grid_Select_y(i, k1) = CStr(DataGridView_matching.Item(i, gr7.Index).Value)
                    Next i
                    k1 = CShort(k1 + 1)
                Next gr7
        End Select

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then inserts one new row per buffered row at the current cell's row
    ''' and fills it from Grid_Select_y.
    ''' </summary>
    Private Sub 行貼付ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 行貼付ToolStripMenuItem.Click

        Dim kd As Integer = TabPage.SelectedIndex
        If kd < 0 Or kd > tab_n Then Exit Sub

        Dim j As Short
        Dim i As Short
        Dim k1 As Integer
        Dim nn As Integer

        ' A count of zero means nothing has been copied yet (or the last copy had no selected
        ' rows), so only a message is shown.
        If Grid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            ' Only Yes inserts rows; No and Cancel skip straight to the recalculation below.
            If ans = MsgBoxResult.Yes Then
                k1 = 0
                Select Case kd
                    Case 0
                        ' k1 starts at the current row, so the pasted rows go above it and that
                        ' row moves down.
                        k1 = DataGridView1.CurrentCell.RowIndex
                    Case 1
                        k1 = DataGridView2.CurrentCell.RowIndex
                    Case 2
                        k1 = DataGridView3.CurrentCell.RowIndex
                    Case 3
                        k1 = DataGridView4.CurrentCell.RowIndex
                    Case 4
                        k1 = DataGridView5.CurrentCell.RowIndex
                    Case 5
                        k1 = DataGridView6.CurrentCell.RowIndex
                    Case 6
                        k1 = DataGridView7.CurrentCell.RowIndex
                    Case 7
                        k1 = DataGridView_matching.CurrentCell.RowIndex
                End Select

                nn = CInt(Grid_Col_n)
                ' Buffer rows are taken from last to first while k1 advances after each insert.
                ' With buffer rows A (j=0) and B (j=1) pasted at row 5, B lands on row 5 and A on
                ' row 6, and the old row 5 moves to row 7.
                For j = CShort(Grid_Select_n - 1) To 0 Step -1
                    Select Case kd
                        Case 0
                            DataGridView1.Rows.Insert(k1)
                        Case 1
                            DataGridView2.Rows.Insert(k1)
                        Case 2
                            DataGridView3.Rows.Insert(k1)
                        Case 3
                            DataGridView4.Rows.Insert(k1)
                        Case 4
                            DataGridView5.Rows.Insert(k1)
                        Case 5
                            DataGridView6.Rows.Insert(k1)
                        Case 6
                            DataGridView7.Rows.Insert(k1)
                        Case 7
                            DataGridView_matching.Rows.Insert(k1)
                            ' The matching grid switches nn to its own column count before its
                            ' cells are filled.
                            nn = CInt(Grid_matching_Col_n)
                    End Select
                    ' Limiting the column index to the buffer's first bound keeps a paste from
                    ' reading past the buffer when it was copied from a grid with fewer columns.
                    For i = 0 To CShort(Math.Min(nn, Grid_Select_y.GetUpperBound(0)))
                        Select Case kd
                            Case 0
                                DataGridView1.Item(i, k1).Value = CStr(Grid_Select_y(i, j))
                            Case 1
                                DataGridView2.Item(i, k1).Value = CStr(Grid_Select_y(i, j))
                            Case 2
                                DataGridView3.Item(i, k1).Value = CStr(Grid_Select_y(i, j))
                            Case 3
                                DataGridView4.Item(i, k1).Value = CStr(Grid_Select_y(i, j))
                            Case 4
                                DataGridView5.Item(i, k1).Value = CStr(Grid_Select_y(i, j))
                            Case 5
                                DataGridView6.Item(i, k1).Value = CStr(Grid_Select_y(i, j))
                            Case 6
                                DataGridView7.Item(i, k1).Value = CStr(Grid_Select_y(i, j))
                            Case 7
                                DataGridView_matching.Item(i, k1).Value = CStr(Grid_Select_y(i, j))
                        End Select
                    Next i
                    ' Moving k1 down keeps each later insert below the rows already pasted.
                    k1 = k1 + 1
                Next j

            ElseIf ans = MsgBoxResult.No Then
            End If

            ' This runs whenever the buffer is non-empty, including after a No or Cancel answer.
            Calc_Keisan()       '計算
            Set_Color()         '色付け
            Put_Data()
        End If

    End Sub
End Class
