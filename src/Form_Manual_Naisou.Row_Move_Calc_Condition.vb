' Moves the selected rows of whichever of five grids is on the active tab up or down by one row,
' and loads loss names from a calculation-condition file. Both move handlers first check that
' something is selected and that the move would not pass the grid edge. They then copy cell values
' out into two string arrays, one for selected rows and one for the rest, and write them back in
' the new order. Selection flags are set again to match the moved rows. After the rewrite, the
' same recalculation and recolouring routines run in both handlers.
Option Strict Off
Option Explicit On

Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the selected rows up on the grid of the active tab. The selected rows, in
    ''' top-to-bottom order, become one block that starts one row above the first selected row. The
    ''' row that was there, and every other unselected row, follow in their original order. A single
    ''' contiguous selection therefore moves up by one. A scattered selection is gathered into one
    ''' block as well.
    ''' </summary>
    Private Sub Button_up_Click(sender As System.Object, e As System.EventArgs) Handles Button_up.Click
        Dim r As Integer
        Dim sel_n As Integer                '選択行数
        Dim sel_top As Integer              '選択行の最上行
        Dim rc As Integer                   '行

        sel_n = 0
        sel_top = 0
        rc = 0

        '表示されているグッドの最終行ｚｚrcの取得
        Select Case TabControl1.SelectedIndex
            Case 0
                ' rc is the last row index. sel_n is the selected-row count minus one, so it is
                ' also the highest index used in cpy_All; with no selection it becomes -1.
                rc = DataGridView101.RowCount - 1
                sel_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
                If sel_n < 0 Then
                    smsg = "<選択行がありません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                ' Only row 0 is ever tested, because the loop leaves at r = 1. Rejecting a
                ' selected row 0 guarantees that the first selected row is at index 1 or more, so
                ' jyo - 1 below is a real row.
                For r = 0 To rc
                    If r = 0 Then
                        If DataGridView101.Rows(r).Selected = True Then
                            smsg = "<これより上には移動できません>"
                            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Else
                        Exit For
                    End If
                Next r
            Case 1
                rc = DataGridView102.RowCount - 1
                sel_n = DataGridView102.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
                If sel_n < 0 Then
                    smsg = "<選択行がありません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                For r = 0 To rc
                    If r = 0 Then
                        If DataGridView102.Rows(r).Selected = True Then
                            smsg = "<これより上には移動できません>"
                            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Else
                        Exit For
                    End If
                Next r
            Case 2
                rc = DataGridView103.RowCount - 1
                sel_n = DataGridView103.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
                If sel_n < 0 Then
                    smsg = "<選択行がありません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                For r = 0 To rc
                    If r = 0 Then
                        If DataGridView103.Rows(r).Selected = True Then
                            smsg = "<これより上には移動できません>"
                            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Else
                        Exit For
                    End If
                Next r
            Case 3
                rc = DataGridView104.RowCount - 1
                sel_n = DataGridView104.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
                If sel_n < 0 Then
                    smsg = "<選択行がありません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                For r = 0 To rc
                    If r = 0 Then
                        If DataGridView104.Rows(r).Selected = True Then
                            smsg = "<これより上には移動できません>"
                            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Else
                        Exit For
                    End If
                Next r
            Case 4
                rc = DataGridView105.RowCount - 1
                sel_n = DataGridView105.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
                If sel_n < 0 Then
                    smsg = "<選択行がありません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                For r = 0 To rc
                    If r = 0 Then
                        If DataGridView105.Rows(r).Selected = True Then
                            smsg = "<これより上には移動できません>"
                            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Else
                        Exit For
                    End If
                Next r
            ' Any other SelectedIndex, including -1 when no tab is selected, leaves without
            ' touching a grid.
            Case Else
                Exit Sub
        End Select

        Dim cpy_All(,) As String

        ' First dimension covers columns 0 through HiroiGrid_Col_n inclusive; second has one slot
        ' per selected row. Only these columns are moved, and cells come back holding their CStr
        ' form.
        ReDim cpy_All(HiroiGrid_Col_n, sel_n)

        Dim m As Integer
        Dim jyo As Integer
        Dim n1, n2 As Integer

        ' jyo = -1 means the first selected row has not yet been seen; the first selected row
        ' index found replaces it.
        jyo = -1
        n1 = 0
        n2 = 0

        Select Case TabControl1.SelectedIndex
            Case 0

                Dim cpy_Rem(,) As String
                ' Unselected rows number at most RowCount - 1 here, so this array has at least one
                ' spare slot.
                ReDim cpy_Rem(HiroiGrid_Col_n, DataGridView101.RowCount)
                'cpy_Remの作成
                For r = 0 To rc
                    ' First pass, top to bottom: selected rows go into cpy_All in order and the
                    ' rest into cpy_Rem in order. jyo ends as the index of the topmost selected
                    ' row.
                    If DataGridView101.Rows(r).Selected = True Then
                        If jyo < 0 Then jyo = r
                        For m = 0 To HiroiGrid_Col_n
                            cpy_All(m, n1) = CStr(DataGridView101.Item(m, r).Value)
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            cpy_Rem(m, n2) = CStr(DataGridView101.Item(m, r).Value)
                        Next m
                        n2 = n2 + 1
                    End If
                Next r
                ' Both counters restart so the second pass reads each array from its first entry.
                n1 = 0 : n2 = 0
                For r = 0 To rc
                    ' Reaching the row just above the first selected row, the whole selected block
                    ' is written from here downward. Example with rows 0..4 and rows 2 and 4
                    ' selected: jyo = 2, cpy_All = [2, 4], cpy_Rem = [0, 1, 3], and the grid
                    ' becomes 0, 2, 4, 1, 3.
                    If r = jyo - 1 Then ' 選択行より上の行
                        For n1 = 0 To sel_n
                            For m = 0 To HiroiGrid_Col_n
                                DataGridView101.Item(m, r).Value = cpy_All(m, n1)
                                DataGridView101.Rows(r).Selected = True
                            Next m
                            ' The For variable itself is advanced, so after the block r equals jyo
                            ' + sel_n. The code after this If then fills that row, and Next
                            ' continues from the row after it.
                            r = r + 1
                        Next n1
                    End If
                    ' When the block has just been written, n2 equals jyo - 1, so the row that sat
                    ' above the selection lands directly under the block. Total writes equal the
                    ' row count, so cpy_Rem is never read past its filled entries.
                    For m = 0 To HiroiGrid_Col_n
                        DataGridView101.Item(m, r).Value = cpy_Rem(m, n2)
                    Next m
                    n2 = n2 + 1
                    ' Only rows that received cpy_All values stay selected, so pressing the button
                    ' again moves the same rows.
                    DataGridView101.Rows(r).Selected = False
                Next r

            ' Cases 1 to 4 repeat the Case 0 steps on DataGridView102 to DataGridView105.
            Case 1

                Dim cpy_Rem(,) As String
                ReDim cpy_Rem(HiroiGrid_Col_n, DataGridView102.RowCount)
                'cpy_Remの作成
                For r = 0 To rc
                    If DataGridView102.Rows(r).Selected = True Then
                        If jyo < 0 Then jyo = r
                        For m = 0 To HiroiGrid_Col_n
                            cpy_All(m, n1) = CStr(DataGridView102.Item(m, r).Value)
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            cpy_Rem(m, n2) = CStr(DataGridView102.Item(m, r).Value)
                        Next m
                        n2 = n2 + 1
                    End If
                Next r
                n1 = 0 : n2 = 0
                For r = 0 To rc
                    If r = jyo - 1 Then ' 選択行より上の行
                        For n1 = 0 To sel_n
                            For m = 0 To HiroiGrid_Col_n
                                DataGridView102.Item(m, r).Value = cpy_All(m, n1)
                                DataGridView102.Rows(r).Selected = True
                            Next m
                            r = r + 1
                        Next n1
                    End If
                    For m = 0 To HiroiGrid_Col_n
                        DataGridView102.Item(m, r).Value = cpy_Rem(m, n2)
                    Next m
                    n2 = n2 + 1
                    DataGridView102.Rows(r).Selected = False
                Next r

            Case 2

                Dim cpy_Rem(,) As String
                ReDim cpy_Rem(HiroiGrid_Col_n, DataGridView103.RowCount)
                'cpy_Remの作成
                For r = 0 To rc
                    If DataGridView103.Rows(r).Selected = True Then
                        If jyo < 0 Then jyo = r
                        For m = 0 To HiroiGrid_Col_n
                            cpy_All(m, n1) = CStr(DataGridView103.Item(m, r).Value)
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            cpy_Rem(m, n2) = CStr(DataGridView103.Item(m, r).Value)
                        Next m
                        n2 = n2 + 1
                    End If
                Next r
                n1 = 0 : n2 = 0
                For r = 0 To rc
                    If r = jyo - 1 Then ' 選択行より上の行
                        For n1 = 0 To sel_n
                            For m = 0 To HiroiGrid_Col_n
                                DataGridView103.Item(m, r).Value = cpy_All(m, n1)
                                DataGridView103.Rows(r).Selected = True
                            Next m
                            r = r + 1
                        Next n1
                    End If
                    For m = 0 To HiroiGrid_Col_n
                        DataGridView103.Item(m, r).Value = cpy_Rem(m, n2)
                    Next m
                    n2 = n2 + 1
                    DataGridView103.Rows(r).Selected = False
                Next r

            Case 3

                Dim cpy_Rem(,) As String
                ReDim cpy_Rem(HiroiGrid_Col_n, DataGridView104.RowCount)
                'cpy_Remの作成
                For r = 0 To rc
                    If DataGridView104.Rows(r).Selected = True Then
                        If jyo < 0 Then jyo = r
                        For m = 0 To HiroiGrid_Col_n
                            cpy_All(m, n1) = CStr(DataGridView104.Item(m, r).Value)
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            cpy_Rem(m, n2) = CStr(DataGridView104.Item(m, r).Value)
                        Next m
                        n2 = n2 + 1
                    End If
                Next r
                n1 = 0 : n2 = 0
                For r = 0 To rc
                    If r = jyo - 1 Then ' 選択行より上の行
                        For n1 = 0 To sel_n
                            For m = 0 To HiroiGrid_Col_n
                                DataGridView104.Item(m, r).Value = cpy_All(m, n1)
                                DataGridView104.Rows(r).Selected = True
                            Next m
                            r = r + 1
                        Next n1
                    End If
                    For m = 0 To HiroiGrid_Col_n
                        DataGridView104.Item(m, r).Value = cpy_Rem(m, n2)
                    Next m
                    n2 = n2 + 1
                    DataGridView104.Rows(r).Selected = False
                Next r

            Case 4

                Dim cpy_Rem(,) As String
                ReDim cpy_Rem(HiroiGrid_Col_n, DataGridView105.RowCount)
                'cpy_Remの作成
                For r = 0 To rc
                    If DataGridView105.Rows(r).Selected = True Then
                        If jyo < 0 Then jyo = r
                        For m = 0 To HiroiGrid_Col_n
                            cpy_All(m, n1) = CStr(DataGridView105.Item(m, r).Value)
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            cpy_Rem(m, n2) = CStr(DataGridView105.Item(m, r).Value)
                        Next m
                        n2 = n2 + 1
                    End If
                Next r
                n1 = 0 : n2 = 0
                For r = 0 To rc
                    If r = jyo - 1 Then ' 選択行より上の行
                        For n1 = 0 To sel_n
                            For m = 0 To HiroiGrid_Col_n
                                DataGridView105.Item(m, r).Value = cpy_All(m, n1)
                                DataGridView105.Rows(r).Selected = True
                            Next m
                            r = r + 1
                        Next n1
                    End If
                    For m = 0 To HiroiGrid_Col_n
                        DataGridView105.Item(m, r).Value = cpy_Rem(m, n2)
                    Next m
                    n2 = n2 + 1
                    DataGridView105.Rows(r).Selected = False
                Next r

        End Select

        ' Runs only after every row has been rewritten, so both routines see the new row order.
        Call Calc_Keisan()                                           '自動計算
        Call Set_DataGridview100_Color()

    End Sub


    ''' <summary>
    ''' Moves each selected row down by one on the grid of the active tab. Each selected row swaps
    ''' with the unselected row that lies directly below the selected run containing it. Unselected
    ''' rows keep their relative order. Unlike the up move, a scattered selection is not gathered
    ''' into one block.
    ''' </summary>
    Private Sub Button_dn_Click(sender As System.Object, e As System.EventArgs) Handles Button_dn.Click
        Dim r As Integer
        Dim sel_n As Integer                '選択行数
        Dim sel_top As Integer              '選択行の最上行
        Dim rc As Integer                   '行

        sel_n = 0
        sel_top = 0
        rc = 0

        '表示されているグッドの最終行rcの取得
        Select Case TabControl1.SelectedIndex
            Case 0
                rc = DataGridView101.RowCount - 1
                ' sel_n is the selected count minus one, so it is the top index of cpy_All; no
                ' selection gives -1 and stops here.
                sel_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
                If sel_n < 0 Then
                    smsg = "<選択行がありません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                ' Only the last row is tested. Once it is known to be unselected, every selected
                ' row has a row below it to move to.
                For r = rc To 0 Step -1
                    If r = rc Then
                        If DataGridView101.Rows(r).Selected = True Then
                            smsg = "<これより下には移動できません>"
                            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Else
                        Exit For
                    End If
                Next r
            Case 1
                rc = DataGridView102.RowCount - 1
                sel_n = DataGridView102.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
                If sel_n < 0 Then
                    smsg = "<選択行がありません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                For r = rc To 0 Step -1
                    If r = rc Then
                        If DataGridView102.Rows(r).Selected = True Then
                            smsg = "<これより下には移動できません>"
                            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Else
                        Exit For
                    End If
                Next r
            Case 2
                rc = DataGridView103.RowCount - 1
                sel_n = DataGridView103.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
                If sel_n < 0 Then
                    smsg = "<選択行がありません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                For r = rc To 0 Step -1
                    If r = rc Then
                        If DataGridView103.Rows(r).Selected = True Then
                            smsg = "<これより下には移動できません>"
                            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Else
                        Exit For
                    End If
                Next r
            Case 3
                rc = DataGridView104.RowCount - 1
                sel_n = DataGridView104.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
                If sel_n < 0 Then
                    smsg = "<選択行がありません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                For r = rc To 0 Step -1
                    If r = rc Then
                        If DataGridView104.Rows(r).Selected = True Then
                            smsg = "<これより下には移動できません>"
                            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Else
                        Exit For
                    End If
                Next r
            Case 4
                rc = DataGridView105.RowCount - 1
                sel_n = DataGridView105.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
                If sel_n < 0 Then
                    smsg = "<選択行がありません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
                For r = rc To 0 Step -1
                    If r = rc Then
                        If DataGridView105.Rows(r).Selected = True Then
                            smsg = "<これより下には移動できません>"
                            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    Else
                        Exit For
                    End If
                Next r
            ' Any other SelectedIndex, including -1, leaves without changing a grid.
            Case Else
                Exit Sub
        End Select

        Dim cpy_All(,) As String

        ' Holds one entry per selected row for columns 0 through HiroiGrid_Col_n. Because the pass
        ' below runs bottom-up, its entries are stored in bottom-to-top order.
        ReDim cpy_All(HiroiGrid_Col_n, sel_n)

        Dim m As Integer
        Dim jyo As Integer
        Dim n1, n2 As Integer

        jyo = -1
        n1 = 0
        n2 = 0

        Select Case TabControl1.SelectedIndex
            Case 0

                Dim cpy_Rem(,) As String
                ReDim cpy_Rem(HiroiGrid_Col_n, DataGridView101.RowCount)
                'cpy_Remの作成
                For r = rc To 0 Step -1
                    If DataGridView101.Rows(r).Selected = True Then
                        If jyo < 0 Then jyo = r
                        For m = 0 To HiroiGrid_Col_n
                            cpy_All(m, n1) = CStr(DataGridView101.Item(m, r).Value)
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            cpy_Rem(m, n2) = CStr(DataGridView101.Item(m, r).Value)
                        Next m
                        n2 = n2 + 1
                    End If
                Next r
                ' Counters restart so each array is read again from its first entry.
                n1 = 0 : n2 = 0
                ' Going bottom-up means that when row r is decided, row r - 1 has not yet been
                ' rewritten. Its Selected flag therefore still shows the original selection.
                ' Because the last row is known to be unselected, exactly sel_n + 1 rows have a
                ' selected upper neighbour, which uses every cpy_All entry once.
                For r = rc To 0 Step -1
                    ' A row whose upper neighbour is selected takes that row, so each selected row
                    ' moves down one and the other rows keep their order. Rows 0..4 with rows 0
                    ' and 2 selected end up as 1, 0, 3, 2, 4.
                    If r > 0 AndAlso DataGridView101.Rows(r - 1).Selected = True Then ' 選択行より下の行
                        For m = 0 To HiroiGrid_Col_n
                            DataGridView101.Item(m, r).Value = cpy_All(m, n1)
                            DataGridView101.Rows(r).Selected = True
                        Next m
                        ' n1 advances only on rows that receive a selected row, in step with the
                        ' bottom-to-top order of cpy_All.
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            DataGridView101.Item(m, r).Value = cpy_Rem(m, n2)
                            ' Rows filled from cpy_Rem are deselected, so afterwards exactly the
                            ' moved rows are selected.
                            DataGridView101.Rows(r).Selected = False
                        Next m
                        n2 = n2 + 1
                    End If
                Next r

            ' Cases 1 to 4 repeat the Case 0 steps on DataGridView102 to DataGridView105.
            Case 1

                Dim cpy_Rem(,) As String
                ReDim cpy_Rem(HiroiGrid_Col_n, DataGridView102.RowCount)
                'cpy_Remの作成
                For r = rc To 0 Step -1
                    If DataGridView102.Rows(r).Selected = True Then
                        If jyo < 0 Then jyo = r
                        For m = 0 To HiroiGrid_Col_n
                            cpy_All(m, n1) = CStr(DataGridView102.Item(m, r).Value)
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            cpy_Rem(m, n2) = CStr(DataGridView102.Item(m, r).Value)
                        Next m
                        n2 = n2 + 1
                    End If
                Next r
                n1 = 0 : n2 = 0
                For r = rc To 0 Step -1
                    If r > 0 AndAlso DataGridView102.Rows(r - 1).Selected = True Then ' 選択行より下の行
                        For m = 0 To HiroiGrid_Col_n
                            DataGridView102.Item(m, r).Value = cpy_All(m, n1)
                            DataGridView102.Rows(r).Selected = True
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            DataGridView102.Item(m, r).Value = cpy_Rem(m, n2)
                            DataGridView102.Rows(r).Selected = False
                        Next m
                        n2 = n2 + 1
                    End If
                Next r

            Case 2

                Dim cpy_Rem(,) As String
                ReDim cpy_Rem(HiroiGrid_Col_n, DataGridView103.RowCount)
                'cpy_Remの作成
                For r = rc To 0 Step -1
                    If DataGridView103.Rows(r).Selected = True Then
                        If jyo < 0 Then jyo = r
                        For m = 0 To HiroiGrid_Col_n
                            cpy_All(m, n1) = CStr(DataGridView103.Item(m, r).Value)
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            cpy_Rem(m, n2) = CStr(DataGridView103.Item(m, r).Value)
                        Next m
                        n2 = n2 + 1
                    End If
                Next r
                n1 = 0 : n2 = 0
                For r = rc To 0 Step -1
                    If r > 0 AndAlso DataGridView103.Rows(r - 1).Selected = True Then ' 選択行より下の行
                        For m = 0 To HiroiGrid_Col_n
                            DataGridView103.Item(m, r).Value = cpy_All(m, n1)
                            DataGridView103.Rows(r).Selected = True
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            DataGridView103.Item(m, r).Value = cpy_Rem(m, n2)
                            DataGridView103.Rows(r).Selected = False
                        Next m
                        n2 = n2 + 1
                    End If
                Next r

            Case 3

                Dim cpy_Rem(,) As String
                ReDim cpy_Rem(HiroiGrid_Col_n, DataGridView104.RowCount)
                'cpy_Remの作成
                For r = rc To 0 Step -1
                    If DataGridView104.Rows(r).Selected = True Then
                        If jyo < 0 Then jyo = r
                        For m = 0 To HiroiGrid_Col_n
                            cpy_All(m, n1) = CStr(DataGridView104.Item(m, r).Value)
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            cpy_Rem(m, n2) = CStr(DataGridView104.Item(m, r).Value)
                        Next m
                        n2 = n2 + 1
                    End If
                Next r
                n1 = 0 : n2 = 0
                For r = rc To 0 Step -1
                    If r > 0 AndAlso DataGridView104.Rows(r - 1).Selected = True Then ' 選択行より下の行
                        For m = 0 To HiroiGrid_Col_n
                            DataGridView104.Item(m, r).Value = cpy_All(m, n1)
                            DataGridView104.Rows(r).Selected = True
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            DataGridView104.Item(m, r).Value = cpy_Rem(m, n2)
                            DataGridView104.Rows(r).Selected = False
                        Next m
                        n2 = n2 + 1
                    End If
                Next r

            Case 4

                Dim cpy_Rem(,) As String
                ReDim cpy_Rem(HiroiGrid_Col_n, DataGridView105.RowCount)
                'cpy_Remの作成
                For r = rc To 0 Step -1
                    If DataGridView105.Rows(r).Selected = True Then
                        If jyo < 0 Then jyo = r
                        For m = 0 To HiroiGrid_Col_n
                            cpy_All(m, n1) = CStr(DataGridView105.Item(m, r).Value)
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            cpy_Rem(m, n2) = CStr(DataGridView105.Item(m, r).Value)
                        Next m
                        n2 = n2 + 1
                    End If
                Next r
                n1 = 0 : n2 = 0
                For r = rc To 0 Step -1
                    If r > 0 AndAlso DataGridView105.Rows(r - 1).Selected = True Then ' 選択行より下の行
                        For m = 0 To HiroiGrid_Col_n
                            DataGridView105.Item(m, r).Value = cpy_All(m, n1)
                            DataGridView105.Rows(r).Selected = True
                        Next m
                        n1 = n1 + 1
                    Else
                        For m = 0 To HiroiGrid_Col_n
                            DataGridView105.Item(m, r).Value = cpy_Rem(m, n2)
                            DataGridView105.Rows(r).Selected = False
                        Next m
                        n2 = n2 + 1
                    End If
                Next r

        End Select

        ' Called after the rewrite so the calculation and colouring use the new row order.
        Call Calc_Keisan()                                           '自動計算
        Call Set_DataGridview100_Color()

    End Sub

    ''' <summary>
    ''' Reads Calc_Condition.dat from Data_Dir and collects the names on lines whose first field is
    ''' "ロス" into ros_Nam, in file order. Round_Process and ros_Nam are reset on every call, before
    ''' the file is read, so stale values never survive. If the file is missing or empty, the user
    ''' is told to confirm the calculation-condition screen first.
    ''' </summary>
    Private Sub Get_Calc_Condition()

        Dim fileName As String = Data_Dir + "\Calc_Condition.dat"

        Dim retstr As String                     '戻り値文字
        ' para(para_max) declares indices 0 to 20, giving Line_Analysis_IO 21 slots per line.
        Dim para_max As Short = 20                 'Line_Analysisに渡すパラメータMAX数
        Dim para(para_max) As Object              'Line_Analysisに渡すパラメータ

        ' ReDim without Preserve clears all seven elements, indices 0 to 6, to False, and then
        ' only element 0 is set to True.
        Round_Process_n = 6
        ReDim Round_Process(Round_Process_n)
        Round_Process(0) = True
        ' ros_Nam gets indices 0 to 6, room for seven names, and loses any names from an earlier
        ' call.
        ros_n = 6
        ReDim ros_Nam(ros_n)

        Dim r As Integer = 0
        Dim ro_f As Boolean = False

        ' A non-empty Dir result means the file exists. A zero-length file is treated the same as
        ' a missing one.
        If Len(Dir(fileName)) > 0 Then
            If FileLen(fileName) > 0 Then
                FileOpen(1, fileName, OpenMode.Input)
                Do Until EOF(1)
                    retstr = LineInput(1)
                    ' Re-created for each line so fields from the previous line cannot carry over
                    ' when the current line has fewer fields.
                    ReDim para(para_max)
                    Call Line_Analysis_IO(retstr, para, para_max)            '戻り値と数値の分離
                    ' Only the "ロス" key is handled; lines with any other first field are read and
                    ' ignored. r counts the names stored so far.
                    Select Case CType(para(0), String)
                        Case "ロス"
                            ' The name is para(1), the field after the key.
                            ros_Nam(r) = CStr(para(1)) : r = r + 1
                    End Select
                Loop
                FileClose(1)
                ' Set once the file has been read, even if it held no "ロス" lines, so the warning
                ' below depends only on the file existing with content.
                ro_f = True
            End If
        End If

        ' Only warns; Round_Process and ros_Nam keep the reset values from the start of this
        ' method.
        If ro_f = False Then
            smsg = "計算条件 「まるめ･ﾛｽ」が指定されていません。 先に計算条件画面を開いて、確定してください。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

    End Sub


End Class
