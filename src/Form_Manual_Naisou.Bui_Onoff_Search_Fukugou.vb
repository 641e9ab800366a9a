' Lets the user edit several grids on this form through menus and context menus. One menu command
' toggles a leading "×" mark on the selected rows of whichever of the five tab grids is active,
' then runs three follow-up routines. Right-clicking DataGridView201 or DataGridView301 opens a
' context menu for row paste and clear, or for row insert, copy, paste and delete. The CellEnter
' handlers store the current cell address in form-level fields, and the 201 paste and clear
' commands use the stored row as their target, so a cell must be entered before those commands
' act. Copy and delete on grid 301 both fill the shared buffer DataGrid301_Select_y and
' DataGrid301_Select_n, which paste later reads, so a delete can be pasted back like a cut.
Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    '2000/06/26


    '***************************************************
    '
    '       100×100用 
    Private Sub Onoff100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Onoff100ToolStripMenuItem.Click
        ' The selected tab index picks the grid: tabs 0 to 4 map to DataGridView101 through
        ' DataGridView105. The five Case blocks are otherwise identical, so a change to the toggle
        ' rule has to be made in all five.
        Select Case TabControl1.SelectedIndex
            Case 0
                ' Each selected row is handled on its own. If no row is selected, nothing is
                ' toggled, but the three calls after the Select still run.
                For Each r As DataGridViewRow In DataGridView101.SelectedRows
                    If r.Index >= 0 Then
                        ' Moving the current cell to column 0 of each row in turn means the last
                        ' processed row is left as the current row.
                        DataGridView101.CurrentCell = DataGridView101.Item(0, r.Index)
                    Else
                        '何もしない
                        Continue For
                    End If
                    ' fType records which column gets toggled. It stays empty when column 0 and
                    ' column 3 are both blank, and such a row is left unchanged.
                    Dim fType As String
                    fType = ""
                    ' A non-blank column 0 takes priority, so on such a row the mark is toggled in
                    ' column 2 even if column 3 also has text.
                    If Len(Trim(DataGridView101.Item(0, r.Index).Value)) > 0 Then
                        fType = "項目"
                    ElseIf InStr(1, DataGridView101.Item(3, r.Index).Value, "計", CompareMethod.Binary) <> 0 Then
                        Continue For
                    ElseIf Len(Trim(DataGridView101.Item(3, r.Index).Value)) > 0 Then
                        fType = "計算"
                    End If

                    ' Toggle rule: a value starting with "×" loses its first character, and any
                    ' other non-blank value gains a leading "×". For example "ABC" becomes "×ABC",
                    ' and running the command again gives "ABC" back.
                    If fType = "項目" Then
                        If Len(Trim(DataGridView101.Item(2, r.Index).Value)) > 0 Then
                            If Mid(DataGridView101.Item(2, r.Index).Value, 1, 1) = "×" Then
                                ' The length test uses the trimmed value. So "×" alone, or "×"
                                ' followed only by spaces, is cleared to an empty string instead
                                ' of leaving a remainder.
                                If Len(Trim(DataGridView101.Item(2, r.Index).Value)) > 1 Then
                                    DataGridView101.Item(2, r.Index).Value = Mid(DataGridView101.Item(2, r.Index).Value, 2)
                                Else
                                    DataGridView101.Item(2, r.Index).Value = ""
                                End If
                            Else
                                ' The first-character test above looks at the untrimmed value, so
                                ' " ×A" with a leading space does not match it and becomes "× ×A".
                                DataGridView101.Item(2, r.Index).Value = "×" & DataGridView101.Item(2, r.Index).Value
                            End If
                        End If
                    ElseIf fType = "計算" Then
                        ' Same toggle as for column 2, applied to column 3 of a row whose column 0
                        ' is blank.
                        If Len(Trim(DataGridView101.Item(3, r.Index).Value)) > 0 Then
                            If Mid(DataGridView101.Item(3, r.Index).Value, 1, 1) = "×" Then
                                If Len(Trim(DataGridView101.Item(3, r.Index).Value)) > 1 Then
                                    DataGridView101.Item(3, r.Index).Value = Mid(DataGridView101.Item(3, r.Index).Value, 2)
                                Else
                                    DataGridView101.Item(3, r.Index).Value = ""
                                End If
                            Else
                                DataGridView101.Item(3, r.Index).Value = "×" & DataGridView101.Item(3, r.Index).Value
                            End If
                        End If
                    End If
                Next

            ' Tab 1: the same logic applied to DataGridView102.
            Case 1
                For Each r As DataGridViewRow In DataGridView102.SelectedRows
                    If r.Index >= 0 Then
                        DataGridView102.CurrentCell = DataGridView102.Item(0, r.Index)
                    Else
                        '何もしない
                        Continue For
                    End If
                    Dim fType As String
                    fType = ""
                    If Len(Trim(DataGridView102.Item(0, r.Index).Value)) > 0 Then
                        fType = "項目"
                    ElseIf InStr(1, DataGridView102.Item(3, r.Index).Value, "計", CompareMethod.Binary) <> 0 Then
                        Continue For
                    ElseIf Len(Trim(DataGridView102.Item(3, r.Index).Value)) > 0 Then
                        fType = "計算"
                    End If
                    If fType = "項目" Then
                        If Len(Trim(DataGridView102.Item(2, r.Index).Value)) > 0 Then
                            If Mid(DataGridView102.Item(2, r.Index).Value, 1, 1) = "×" Then
                                If Len(Trim(DataGridView102.Item(2, r.Index).Value)) > 1 Then
                                    DataGridView102.Item(2, r.Index).Value = Mid(DataGridView102.Item(2, r.Index).Value, 2)
                                Else
                                    DataGridView102.Item(2, r.Index).Value = ""
                                End If
                            Else
                                DataGridView102.Item(2, r.Index).Value = "×" & DataGridView102.Item(2, r.Index).Value
                            End If
                        End If
                    ElseIf fType = "計算" Then
                        If Len(Trim(DataGridView102.Item(3, r.Index).Value)) > 0 Then
                            If Mid(DataGridView102.Item(3, r.Index).Value, 1, 1) = "×" Then
                                If Len(Trim(DataGridView102.Item(3, r.Index).Value)) > 1 Then
                                    DataGridView102.Item(3, r.Index).Value = Mid(DataGridView102.Item(3, r.Index).Value, 2)
                                Else
                                    DataGridView102.Item(3, r.Index).Value = ""
                                End If
                            Else
                                DataGridView102.Item(3, r.Index).Value = "×" & DataGridView102.Item(3, r.Index).Value
                            End If
                        End If
                    End If
                Next
            ' Tab 2: the same logic applied to DataGridView103.
            Case 2
                For Each r As DataGridViewRow In DataGridView103.SelectedRows
                    If r.Index >= 0 Then
                        DataGridView103.CurrentCell = DataGridView103.Item(0, r.Index)
                    Else
                        '何もしない
                        Continue For
                    End If
                    Dim fType As String
                    fType = ""
                    If Len(Trim(DataGridView103.Item(0, r.Index).Value)) > 0 Then
                        fType = "項目"
                    ElseIf InStr(1, DataGridView103.Item(3, r.Index).Value, "計", CompareMethod.Binary) <> 0 Then
                        Continue For
                    ElseIf Len(Trim(DataGridView103.Item(3, r.Index).Value)) > 0 Then
                        fType = "計算"
                    End If
                    If fType = "項目" Then
                        If Len(Trim(DataGridView103.Item(2, r.Index).Value)) > 0 Then
                            If Mid(DataGridView103.Item(2, r.Index).Value, 1, 1) = "×" Then
                                If Len(Trim(DataGridView103.Item(2, r.Index).Value)) > 1 Then
                                    DataGridView103.Item(2, r.Index).Value = Mid(DataGridView103.Item(2, r.Index).Value, 2)
                                Else
                                    DataGridView103.Item(2, r.Index).Value = ""
                                End If
                            Else
                                DataGridView103.Item(2, r.Index).Value = "×" & DataGridView103.Item(2, r.Index).Value
                            End If
                        End If
                    ElseIf fType = "計算" Then
                        If Len(Trim(DataGridView103.Item(3, r.Index).Value)) > 0 Then
                            If Mid(DataGridView103.Item(3, r.Index).Value, 1, 1) = "×" Then
                                If Len(Trim(DataGridView103.Item(3, r.Index).Value)) > 1 Then
                                    DataGridView103.Item(3, r.Index).Value = Mid(DataGridView103.Item(3, r.Index).Value, 2)
                                Else
                                    DataGridView103.Item(3, r.Index).Value = ""
                                End If
                            Else
                                DataGridView103.Item(3, r.Index).Value = "×" & DataGridView103.Item(3, r.Index).Value
                            End If
                        End If
                    End If
                Next
            ' Tab 3: the same logic applied to DataGridView104.
            Case 3
                For Each r As DataGridViewRow In DataGridView104.SelectedRows
                    If r.Index >= 0 Then
                        DataGridView104.CurrentCell = DataGridView104.Item(0, r.Index)
                    Else
                        '何もしない
                        Continue For
                    End If

                    Dim fType As String
                    fType = ""
                    If Len(Trim(DataGridView104.Item(0, r.Index).Value)) > 0 Then
                        fType = "項目"
                    ElseIf InStr(1, DataGridView104.Item(3, r.Index).Value, "計", CompareMethod.Binary) <> 0 Then
                        Continue For
                    ElseIf Len(Trim(DataGridView104.Item(3, r.Index).Value)) > 0 Then
                        fType = "計算"
                    End If
                    If fType = "項目" Then
                        If Len(Trim(DataGridView104.Item(2, r.Index).Value)) > 0 Then
                            If Mid(DataGridView104.Item(2, r.Index).Value, 1, 1) = "×" Then
                                If Len(Trim(DataGridView104.Item(2, r.Index).Value)) > 1 Then
                                    DataGridView104.Item(2, r.Index).Value = Mid(DataGridView104.Item(2, r.Index).Value, 2)
                                Else
                                    DataGridView104.Item(2, r.Index).Value = ""
                                End If
                            Else
                                DataGridView104.Item(2, r.Index).Value = "×" & DataGridView104.Item(2, r.Index).Value
                            End If
                        End If
                    ElseIf fType = "計算" Then
                        If Len(Trim(DataGridView104.Item(3, r.Index).Value)) > 0 Then
                            If Mid(DataGridView104.Item(3, r.Index).Value, 1, 1) = "×" Then
                                If Len(Trim(DataGridView104.Item(3, r.Index).Value)) > 1 Then
                                    DataGridView104.Item(3, r.Index).Value = Mid(DataGridView104.Item(3, r.Index).Value, 2)
                                Else
                                    DataGridView104.Item(3, r.Index).Value = ""
                                End If
                            Else
                                DataGridView104.Item(3, r.Index).Value = "×" & DataGridView104.Item(3, r.Index).Value
                            End If
                        End If
                    End If
                Next
            ' Tab 4: the same logic applied to DataGridView105.
            Case 4
                For Each r As DataGridViewRow In DataGridView105.SelectedRows
                    If r.Index >= 0 Then
                        DataGridView105.CurrentCell = DataGridView105.Item(0, r.Index)
                    Else
                        '何もしない
                        Continue For
                    End If
                    Dim fType As String
                    fType = ""
                    If Len(Trim(DataGridView105.Item(0, r.Index).Value)) > 0 Then
                        fType = "項目"
                    ElseIf InStr(1, DataGridView105.Item(3, r.Index).Value, "計", CompareMethod.Binary) <> 0 Then
                        Continue For
                    ElseIf Len(Trim(DataGridView105.Item(3, r.Index).Value)) > 0 Then
                        fType = "計算"
                    End If
                    If fType = "項目" Then
                        If Len(Trim(DataGridView105.Item(2, r.Index).Value)) > 0 Then
                            If Mid(DataGridView105.Item(2, r.Index).Value, 1, 1) = "×" Then
                                If Len(Trim(DataGridView105.Item(2, r.Index).Value)) > 1 Then
                                    DataGridView105.Item(2, r.Index).Value = Mid(DataGridView105.Item(2, r.Index).Value, 2)
                                Else
                                    DataGridView105.Item(2, r.Index).Value = ""
                                End If
                            Else
                                DataGridView105.Item(2, r.Index).Value = "×" & DataGridView105.Item(2, r.Index).Value
                            End If
                        End If
                    ElseIf fType = "計算" Then
                        If Len(Trim(DataGridView105.Item(3, r.Index).Value)) > 0 Then
                            If Mid(DataGridView105.Item(3, r.Index).Value, 1, 1) = "×" Then
                                If Len(Trim(DataGridView105.Item(3, r.Index).Value)) > 1 Then
                                    DataGridView105.Item(3, r.Index).Value = Mid(DataGridView105.Item(3, r.Index).Value, 2)
                                Else
                                    DataGridView105.Item(3, r.Index).Value = ""
                                End If
                            Else
                                DataGridView105.Item(3, r.Index).Value = "×" & DataGridView105.Item(3, r.Index).Value
                            End If
                        End If
                    End If
                Next
        End Select

        ' These three calls run in this order after every invocation, whichever tab is active and
        ' whether or not any cell changed.
        Call Set_DataGridview100_Color()
        Call Calc_Keisan()
        Call Put_data()

    End Sub
    '******************************************************
    '
    '           複数行対応コピー＆貼付＆削除
    '
    '----------------------------------------
    Private Sub DataGridView201_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView201.MouseUp
        '2000/06/21 mark
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Integer division turns the MouseButtons flag into a small code: Right (&H200000) gives 2
        ' and Left (&H100000) gives 1. The Keys modifier flags become Shift 1, Control 2 and Alt 4
        ' in the same way.
        Dim Modifier As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' Only a right-button release opens the context menu.
        If Button = 2 Then
            Dim ActiveGridview As System.Drawing.Point
            ' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show(Point)
            ' expects, so the menu appears at the pointer.
            ActiveGridview = System.Windows.Forms.Control.MousePosition
            ' Paste and clear are enabled only while at least one cell is selected.
            If DataGridView201.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行貼付201ToolStripMenuItem.Enabled = True
                行ｸﾘｱ201ToolStripMenuItem.Enabled = True
            Else
                行貼付201ToolStripMenuItem.Enabled = False
                行ｸﾘｱ201ToolStripMenuItem.Enabled = False
            End If

            ContextMenuStrip201.Show(ActiveGridview)
        End If
    End Sub
    '------------------------------------------------

    Private Sub 行貼付201ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付201ToolStripMenuItem.Click
        Dim n As Short


        ' The paste source is HiroiGrid_Select_n and HiroiGrid_Select_y, not the grid-301 buffer.
        ' A count of zero or less means there is nothing to paste.
        If HiroiGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Only rows 0 and 2 pass this check. Row 1, any negative row and any row above 2 are
        ' rejected. DataGrid201_Cell_Y is set by DataGridView201_CellEnter.
        If DataGrid201_Cell_Y < 0 Or DataGrid201_Cell_Y = 1 Or DataGrid201_Cell_Y > 2 Then
            smsg = "<貼付行>が不正です。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付ます。よろしいですか？"
        ' With YesNoCancel, choosing No returns at once. Choosing Cancel also ends up writing
        ' nothing, because it simply falls out of the If.
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)


        If ans = MsgBoxResult.Yes Then
            ' Columns 0 through Search_Col_n are filled from slot 0 of the buffer's second
            ' dimension, so only the first buffered row is pasted, even if several were copied.
            For n = 0 To Search_Col_n
                DataGridView201.Item(n, DataGrid201_Cell_Y).Value = HiroiGrid_Select_y(n, 0)
            Next
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub
    '***************************************************************************
    '
    '----------------------------------------------
    Private Sub 行ｸﾘｱ付201ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行ｸﾘｱ201ToolStripMenuItem.Click
        Dim n As Short
        ' Same row rule as paste: only row 0 or row 2 can be cleared.
        If DataGrid201_Cell_Y < 0 Or DataGrid201_Cell_Y = 1 Or DataGrid201_Cell_Y > 2 Then
            smsg = "<ｸﾘｱ行>が不正です。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<行をｸﾘｱ>します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Clearing writes an empty string into columns 0 through Search_Col_n and keeps the row
        ' itself; no row is removed.
        If ans = MsgBoxResult.Yes Then
            For n = 0 To Search_Col_n
                DataGridView201.Item(n, DataGrid201_Cell_Y).Value = ""
            Next
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

    End Sub
    '------------------------------------------------------------
    Private Sub DataGridView201_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView201.CellEnter
        ' The stored column and row stay valid until another cell is entered. The paste and clear
        ' handlers read the row without checking it against the current grid.
        DataGrid201_Cell_X = DataGridView201.CurrentCellAddress.X
        DataGrid201_Cell_Y = DataGridView201.CurrentCellAddress.Y
    End Sub
    '******************************************************
    '
    '           複数行対応コピー＆貼付＆削除
    '
    '----------------------------------------
    Private Sub 行追加301ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行追加301ToolStripMenuItem.Click
        ' Inserts a blank row above the current row. This needs a current cell, and the menu item
        ' is enabled only while cells are selected.
        DataGridView301.Rows.Insert(DataGridView301.CurrentCell.RowIndex)
    End Sub
    '----------------------------------------------
    '----------
    Private Sub 行コピー301ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行コピー301ToolStripMenuItem.Click
        ' The buffer count is the number of selected rows. The paste handler reads it later to
        ' decide whether there is anything to paste and how many rows to insert.
        DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' ReDim discards the previous buffer contents. Its upper bound of Select_n gives one more
        ' row slot than is filled, and slots 0 to Select_n-1 hold the copied rows.
        ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
        Dim n As Short
        Dim I As Short
        I = 0
        ' Rows are stored in the order SelectedRows enumerates them, which sets the order in which
        ' paste puts them back.
        For Each r As DataGridViewRow In DataGridView301.SelectedRows

            For n = 0 To Grid301_Col_n
                ' Columns 0 through Grid301_Col_n are copied by value from the grid cells into the
                ' buffer.
                DataGrid301_Select_y(n, I) = DataGridView301.Item(n, r.Index).Value
            Next
            I = I + 1
        Next
    End Sub
    '----------------------------------------------
    Private Sub 行貼付け301ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行貼付け301ToolStripMenuItem.Click
        Dim n, I As Short
        ' An empty buffer stops the paste. The buffer is only filled by copy or delete.
        If DataGrid301_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If ans = MsgBoxResult.Yes Then
            Dim Dat_Row As Integer = 0
            ' Insertion starts at the current row, so the pasted rows go above whatever row was
            ' current.
            Dat_Row = DataGridView301.CurrentCell.RowIndex
            ' The buffer is walked from its last slot back to slot 0 while the target row moves
            ' down. For example, with 3 buffered rows and current row 5, rows 5, 6 and 7 receive
            ' buffer slots 2, 1 and 0.
            For I = DataGrid301_Select_n - 1 To 0 Step -1
                ' Each insert adds a blank row at Dat_Row and pushes the existing rows down. The
                ' new row is then filled column by column.
                DataGridView301.Rows.Insert(Dat_Row)
                For n = 0 To Grid301_Col_n
                    DataGridView301.Item(n, Dat_Row).Value = DataGrid301_Select_y(n, I)
                Next
                ' Moving to the next index places the next row directly below the one just
                ' inserted, instead of above it.
                Dat_Row = Dat_Row + 1
            Next
        End If
        ' This runs whatever the answer was, including No or Cancel, so grid 301 is passed to
        ' Put_Fukugou_List after every paste attempt.
        Call Put_Fukugou_List()
    End Sub
    '----------------------------------------------
    Private Sub 行削除301ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除301ToolStripMenuItem.Click
        Dim n, I As Integer

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DataGrid301_Select_n = 0
            DataGrid301_Select_n = DataGridView301.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ' The selected rows are copied into the same buffer that copy uses before they are
            ' removed, so a paste afterwards reinserts the deleted rows.
            ReDim DataGrid301_Select_y(Grid301_Col_n, DataGrid301_Select_n)
            I = 0

            For Each r As DataGridViewRow In DataGridView301.SelectedRows

                For n = 0 To Grid301_Col_n
                    DataGrid301_Select_y(n, I) = DataGridView301.Item(n, r.Index).Value
                Next
                I = I + 1
                ' From here on, a runtime error in this procedure moves on to the next statement
                ' instead of being raised, so a row that cannot be removed does not stop the loop.
                On Error Resume Next
                DataGridView301.Rows.Remove(DataGridView301.Rows(r.Index))
            Next

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
        ' This is reached after Yes and after Cancel; only No returns before it.
        Call Put_Fukugou_List()

    End Sub
    '----------------------------------------------
    Private Sub DataGridView301_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView301.MouseUp
        '2000/06/21 conv
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Same button and modifier decoding as in the DataGridView201 handler: a right button
        ' gives 2.
        Dim Modifier As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        If Button = 2 Then
            Dim ActiveGridview As System.Drawing.Point
            ActiveGridview = System.Windows.Forms.Control.MousePosition

            ' All four row commands are enabled only while at least one cell is selected. Add and
            ' paste also depend on there being a current cell.
            If DataGridView301.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加301ToolStripMenuItem.Enabled = True
                行コピー301ToolStripMenuItem.Enabled = True
                行貼付け301ToolStripMenuItem.Enabled = True
                行削除301ToolStripMenuItem.Enabled = True
            Else
                行追加301ToolStripMenuItem.Enabled = False
                行コピー301ToolStripMenuItem.Enabled = False
                行貼付け301ToolStripMenuItem.Enabled = False
                行削除301ToolStripMenuItem.Enabled = False
            End If

            ContextMenuStrip301.Show(ActiveGridview)
        End If

    End Sub
    '-------------------------------------------------------
    Private Sub DataGridView301_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView301.CellEnter
        ' The stored cell address is updated on every cell entry, before DataGridView401 is
        ' touched.
        DataGrid301_Cell_X = DataGridView301.CurrentCellAddress.X
        DataGrid301_Cell_Y = DataGridView301.CurrentCellAddress.Y
        ' DataGridView401 is emptied before Get_401 runs on every cell entry, so any rows Get_401
        ' adds go into an empty grid.
        DataGridView401.Rows.Clear()
        Call Get_401()
    End Sub
    Private Sub DataGridView301_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView301.CellEndEdit
        ' Put_Fukugou_List runs after each committed cell edit, just as it does after the paste
        ' and delete commands.
        Call Put_Fukugou_List()
    End Sub

    Private Sub Button_Fukugou_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Fukugou_Get.Click

        ' Unlike the CellEnter handler, this button calls Get_401 without clearing DataGridView401
        ' first.
        Call Get_401()

    End Sub
    Private Sub Button_Fukugou_Put_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Fukugou_Put.Click
        ' Put_401 runs only when the user clicks this button; no grid event shown here calls it.
        Call Put_401()

    End Sub


End Class
