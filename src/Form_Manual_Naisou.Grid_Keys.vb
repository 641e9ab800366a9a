' Gives several data grids on the form spreadsheet-style keys: Enter moves like Tab, Delete saves
' then removes the selected rows, Ctrl+C saves the selected rows, Ctrl+V inserts the saved rows at
' the current row, Insert adds a blank row, and on the floor grids F12 adds a row and writes 計
' into the row above. DataGridView2 uses the DaihenGrid_Select_y buffer. The four floor grids
' DataGridView101 to DataGridView104 share HiroiGrid_Select_y and HiroiGrid_Select_n, so rows
' copied or deleted on one floor can be pasted into another. Copying on a floor grid also fills
' DataGrid401_Select_y from the same rows. Paste reads only the buffer and its count, so it
' depends on an earlier copy or delete, and most edits end by calling Calc_Keisan so it works on
' the changed rows.
Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    ''2022/11/20 大扉グリッドコピー用
#Region "開発用変数"
#End Region

#Region "下地及び掲示用グリッドキー動作"
#Region "大扉データグリッドビュー"
    ''' <summary>
    ''' Key handler for DataGridView2. Unlike the floor grids, only Ctrl+C returns early. Every
    ''' other key falls through to the final Insert test, so Enter, Delete, Ctrl+V and any other
    ''' non-Insert key all end in a call to Calc_Keisan.
    ''' </summary>
    Private Sub DataGridView2_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView2.KeyDown
        ' Marks Enter handled and queues a Tab keystroke, so Enter moves to the next cell across
        ' instead of taking the grid's own Enter action.
        If e.KeyCode = Keys.Enter Then  ''エンター
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")

        End If
        ' Delete first copies the selected rows into DaihenGrid_Select_y and then removes them, so
        ' a later Ctrl+V can put the deleted rows back.
        If e.KeyCode = Keys.Delete Then   ''Deleteキー
            DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ' The selected-row count is used as the upper bound of the second dimension, and the
            ' loop fills indexes 0 to count minus 1. Column indexes run 0 to DaihenGrid_Col_n
            ' inclusive.
            ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)
            Dim i, j As Int16
            j = 0
            Dim r As DataGridViewRow
            For Each r In DataGridView2.SelectedRows
                For i = 0 To DaihenGrid_Col_n
                    DaihenGrid_Select_y(i, j) = DataGridView2.Item(i, r.Index).Value
                Next
                j = j + 1
            Next
            ' From here to the end of the handler, any runtime error is skipped and execution
            ' continues with the next statement. This covers the row removals and also the later
            ' Calc_Keisan call.
            On Error Resume Next
            For Each r In DataGridView2.SelectedRows
                DataGridView2.Rows.Remove(DataGridView2.Rows(r.Index))
            Next
        End If
        ' Ctrl+C fills the buffer the same way as Delete but leaves the grid unchanged. It returns
        ' at once, so no recalculation runs.
        If e.KeyCode = Keys.C Then  ''Ctrl - C
            If e.Control = True Then
                DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)
                Dim i, j As Int16
                j = 0
                Dim d As DataGridViewRow
                For Each d In DataGridView2.SelectedRows
                    For i = 0 To DaihenGrid_Col_n
                        DaihenGrid_Select_y(i, j) = DataGridView2.Item(i, d.Index).Value
                    Next
                    j = j + 1
                Next
                Return
            End If
        End If
        ' Ctrl+V has no empty-buffer check here. With a count of 0 the loop does not run, but the
        ' handler still reaches Calc_Keisan.
        If e.KeyCode = Keys.V Then '' Ctrl - V
            If e.Control = True Then '' 貼り付け（Ctrl＋V）
                Dim cc As Int16
                Dim rr As Int16
                Dim idx As Int32 '選択行
                idx = DataGridView2.CurrentCell.RowIndex
                ' Each buffer row is inserted at idx, and then idx moves down by one. With a count
                ' of 3 and the current row 5, buffer row 2 goes to row 5, row 1 to row 6 and row 0
                ' to row 7, so the buffer order is reversed on screen.
                For rr = (DaihenGrid_Select_n - 1) To 0 Step -1
                    DataGridView2.Rows.Insert(idx)
                    For cc = 0 To DaihenGrid_Col_n
                        DataGridView2.Item(cc, idx).Value = DaihenGrid_Select_y(cc, rr)
                    Next
                    idx = idx + 1
                Next
            End If
        End If
        ' Insert adds one blank row at the current row's index and skips recalculation. Any other
        ' key that reaches this point calls Calc_Keisan.
        If e.KeyData = Keys.Insert Then
            DataGridView2.Rows.Insert(DataGridView2.CurrentCell.RowIndex)

        Else
            Call Calc_Keisan()
        End If

    End Sub
#End Region

#Region "1F 砂処理作業済み"
    ''' <summary>
    ''' Key handler for DataGridView101. Delete, Ctrl+C and Ctrl+V each return early. Only Delete,
    ''' paste and F12 with a row above trigger Calc_Keisan, and Enter and Insert do not.
    ''' </summary>
    Private Sub DataGridView101_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView101.KeyDown

        If e.KeyCode = Keys.Enter Then  ''エンター
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.Delete Then   ''Deleteキー
            ' Delete stores the selected rows in the shared HiroiGrid buffer before removing them.
            ' This replaces whatever was copied earlier from any floor grid, and a following
            ' Ctrl+V on any floor reinserts these rows.
            HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
            Dim i, j As Int16
            j = 0
            Dim s As DataGridViewRow
            For Each s In DataGridView101.SelectedRows
                For i = 0 To HiroiGrid_Col_n
                    HiroiGrid_Select_y(i, j) = DataGridView101.Item(i, s.Index).Value
                Next
                j = j + 1
            Next
            ' Errors raised while removing rows are skipped for the rest of the handler, including
            ' the Calc_Keisan call.
            On Error Resume Next
            For Each s In DataGridView101.SelectedRows
                DataGridView101.Rows.Remove(DataGridView101.Rows(s.Index))
            Next


            Call Calc_Keisan()
            Return
        End If
        If e.KeyCode = Keys.C Then  ''Ctrl - C
            If e.Control = True Then
                ' Copy fills two buffers from the same selected rows. HiroiGrid_Select_y holds
                ' columns 0 to HiroiGrid_Col_n, and DataGrid401_Select_y holds columns 0 to
                ' Grid401_Col_n with the same row count.
                HiroiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
                DataGrid401_Select_n = HiroiGrid_Select_n
                ReDim DataGrid401_Select_y(Grid401_Col_n, DataGrid401_Select_n)
                Dim i, j As Int16
                j = 0
                Dim d As DataGridViewRow
                For Each d In DataGridView101.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView101.Item(i, d.Index).Value
                    Next
                    For i = 0 To Grid401_Col_n
                        DataGrid401_Select_y(i, j) = DataGridView101.Item(i, d.Index).Value
                    Next
                    ' When column 0 of a copied row is empty or only spaces, column 4 is blanked
                    ' in the HiroiGrid copy only. DataGrid401_Select_y keeps the original column 4
                    ' value.
                    If Len(Trim(DataGridView101.Item(0, d.Index).Value)) > 0 Then
                    Else
                        HiroiGrid_Select_y(4, j) = ""
                    End If
                    j = j + 1
                Next
                Return
            End If
        End If
        If e.KeyCode = Keys.V Then '' Ctrl - V
            If e.Control = True Then '' 貼り付け（Ctrl＋V）

                ' A count of 0, set by a copy or delete with no selected rows, stops the paste
                ' with an information message. No rows are inserted and no recalculation runs.
                If HiroiGrid_Select_n <= 0 Then
                    smsg = "<コピー元の行>が指定されていません。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Dim cc As Int16
                Dim rr As Int16
                Dim idx As Int32 '選択行
                idx = 0
                idx = DataGridView101.CurrentCell.RowIndex
                ' Pasted rows are inserted from the last buffer row to the first, each one below
                ' the last. A two-row buffer pasted at row 0 puts buffer row 1 at row 0 and buffer
                ' row 0 at row 1.
                For rr = (HiroiGrid_Select_n - 1) To 0 Step -1
                    DataGridView101.Rows.Insert(idx)
                    For cc = 0 To HiroiGrid_Col_n
                        DataGridView101.Item(cc, idx).Value = HiroiGrid_Select_y(cc, rr)
                    Next
                    idx = idx + 1
                Next
                Call Calc_Keisan()
                Return

            End If
        End If
        ' Insert adds a blank row at the current row's index without calling Calc_Keisan.
        If e.KeyData = Keys.Insert Then
            DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)

        Else
            ''小計
            If e.KeyData = Keys.F12 Then
                ' F12 first inserts a blank row at the current row's index.
                DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
                ' When the current row is the top row, there is no row above it, so nothing is
                ' written and Calc_Keisan is not called.
                If DataGridView101.CurrentCellAddress.Y > 0 Then
                    ' Writes 計 into column 3 of the row just above the current cell's row, then
                    ' recalculates.
                    DataGridView101.Item(3, DataGridView101.CurrentCellAddress.Y - 1).Value = "計"
                    Call Calc_Keisan()
                End If
            End If
        End If

    End Sub
#End Region

#Region "2F 砂処理作業済み"
    ''' <summary>
    ''' Key handler for DataGridView102. It works like the 1F handler and shares the same HiroiGrid
    ''' and DataGrid401 buffers, so copying here overwrites rows copied on any other floor.
    ''' </summary>
    Private Sub DataGridView102_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView102.KeyDown

        If e.KeyCode = Keys.Enter Then  ''エンター
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        If e.KeyCode = Keys.Delete Then   ''Deleteキー
            HiroiGrid_Select_n = DataGridView102.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
            Dim i, j As Int16
            j = 0
            Dim s As DataGridViewRow
            For Each s In DataGridView102.SelectedRows
                For i = 0 To HiroiGrid_Col_n
                    HiroiGrid_Select_y(i, j) = DataGridView102.Item(i, s.Index).Value
                Next
                j = j + 1
            Next
            On Error Resume Next
            For Each s In DataGridView102.SelectedRows
                DataGridView102.Rows.Remove(DataGridView102.Rows(s.Index))
            Next

            Call Calc_Keisan()
            Return
        End If
        If e.KeyCode = Keys.C Then  ''Ctrl - C
            If e.Control = True Then
                ' The count set here is what every floor grid's Ctrl+V uses, and
                ' DataGrid401_Select_n is given the same value.
                HiroiGrid_Select_n = DataGridView102.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
                DataGrid401_Select_n = HiroiGrid_Select_n
                ReDim DataGrid401_Select_y(Grid401_Col_n, DataGrid401_Select_n)
                Dim i, j As Int16
                j = 0
                Dim d As DataGridViewRow
                For Each d In DataGridView102.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView102.Item(i, d.Index).Value
                    Next
                    For i = 0 To Grid401_Col_n
                        DataGrid401_Select_y(i, j) = DataGridView102.Item(i, d.Index).Value
                    Next
                    If Len(Trim(DataGridView102.Item(0, d.Index).Value)) > 0 Then
                    Else
                        HiroiGrid_Select_y(4, j) = ""
                    End If
                    j = j + 1
                Next
                Return
            End If
        End If
        If e.KeyCode = Keys.V Then '' Ctrl - V
            If e.Control = True Then '' 貼り付け（Ctrl＋V）

                ' The same zero-count guard as on the other floors. The buffer may come from any
                ' floor grid, and pasting does not check which one filled it.
                If HiroiGrid_Select_n <= 0 Then
                    smsg = "<コピー元の行>が指定されていません。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Dim cc As Int16
                Dim rr As Int16
                Dim idx As Int32 '選択行
                idx = 0
                idx = DataGridView102.CurrentCell.RowIndex
                For rr = (HiroiGrid_Select_n - 1) To 0 Step -1
                    DataGridView102.Rows.Insert(idx)
                    For cc = 0 To HiroiGrid_Col_n
                        DataGridView102.Item(cc, idx).Value = HiroiGrid_Select_y(cc, rr)
                    Next
                    idx = idx + 1
                Next
                Call Calc_Keisan()
                Return

            End If
        End If
        If e.KeyData = Keys.Insert Then
            DataGridView102.Rows.Insert(DataGridView102.CurrentCell.RowIndex)

        Else
            ''小計
            If e.KeyData = Keys.F12 Then
                DataGridView102.Rows.Insert(DataGridView102.CurrentCell.RowIndex)
                ' The 計 row is marked only when a row exists above the current cell, and only then
                ' is Calc_Keisan called.
                If DataGridView102.CurrentCellAddress.Y > 0 Then
                    DataGridView102.Item(3, DataGridView102.CurrentCellAddress.Y - 1).Value = "計"
                    Call Calc_Keisan()
                End If
            End If
        End If

    End Sub
#End Region

#Region "3F 砂処理作業済み"
    ''' <summary>
    ''' Key handler for DataGridView103, with the same shared-buffer copy, delete, paste, Insert and
    ''' F12 handling as the other floor grids.
    ''' </summary>
    Private Sub DataGridView103_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView103.KeyDown

        If e.KeyCode = Keys.Enter Then  ''エンター
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        If e.KeyCode = Keys.Delete Then   ''Deleteキー
            HiroiGrid_Select_n = DataGridView103.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
            Dim i, j As Int16
            j = 0
            Dim s As DataGridViewRow
            For Each s In DataGridView103.SelectedRows
                For i = 0 To HiroiGrid_Col_n
                    HiroiGrid_Select_y(i, j) = DataGridView103.Item(i, s.Index).Value
                Next
                j = j + 1
            Next
            On Error Resume Next
            For Each s In DataGridView103.SelectedRows
                DataGridView103.Rows.Remove(DataGridView103.Rows(s.Index))
            Next

            Call Calc_Keisan()
            Return
        End If
        If e.KeyCode = Keys.C Then  ''Ctrl - C
            If e.Control = True Then
                HiroiGrid_Select_n = DataGridView103.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
                DataGrid401_Select_n = HiroiGrid_Select_n
                ReDim DataGrid401_Select_y(Grid401_Col_n, DataGrid401_Select_n)
                Dim i, j As Int16
                j = 0
                Dim d As DataGridViewRow
                For Each d In DataGridView103.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView103.Item(i, d.Index).Value
                    Next
                    For i = 0 To Grid401_Col_n
                        DataGrid401_Select_y(i, j) = DataGridView103.Item(i, d.Index).Value
                    Next
                    ' Rows whose column 0 is blank get column 4 cleared in the HiroiGrid copy, so
                    ' pasting them brings no column 4 value.
                    If Len(Trim(DataGridView103.Item(0, d.Index).Value)) > 0 Then
                    Else
                        HiroiGrid_Select_y(4, j) = ""
                    End If
                    j = j + 1
                Next
                Return
            End If
        End If
        If e.KeyCode = Keys.V Then '' Ctrl - V
            If e.Control = True Then '' 貼り付け（Ctrl＋V）

                If HiroiGrid_Select_n <= 0 Then
                    smsg = "<コピー元の行>が指定されていません。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Dim cc As Int16
                Dim rr As Int16
                Dim idx As Int32 '選択行
                idx = 0
                idx = DataGridView103.CurrentCell.RowIndex
                ' Inserts the buffer rows at the current row in reverse buffer order, then
                ' recalculates once after all rows are placed.
                For rr = (HiroiGrid_Select_n - 1) To 0 Step -1
                    DataGridView103.Rows.Insert(idx)
                    For cc = 0 To HiroiGrid_Col_n
                        DataGridView103.Item(cc, idx).Value = HiroiGrid_Select_y(cc, rr)
                    Next
                    idx = idx + 1
                Next
                Call Calc_Keisan()
                Return

            End If
        End If
        If e.KeyData = Keys.Insert Then
            DataGridView103.Rows.Insert(DataGridView103.CurrentCell.RowIndex)

        Else
            ''小計
            If e.KeyData = Keys.F12 Then
                DataGridView103.Rows.Insert(DataGridView103.CurrentCell.RowIndex)
                If DataGridView103.CurrentCellAddress.Y > 0 Then
                    DataGridView103.Item(3, DataGridView103.CurrentCellAddress.Y - 1).Value = "計"
                    Call Calc_Keisan()
                End If
            End If
        End If

    End Sub
#End Region

#Region "4F 砂処理作業済み"
    ''' <summary>
    ''' Key handler for DataGridView104, matching the other floor grids. Its copy and delete also
    ''' replace the buffer used by the 1F to 3F grids.
    ''' </summary>
    Private Sub DataGridView104_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView104.KeyDown

        If e.KeyCode = Keys.Enter Then  ''エンター
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        If e.KeyCode = Keys.Delete Then   ''Deleteキー
            HiroiGrid_Select_n = DataGridView104.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
            Dim i, j As Int16
            j = 0
            Dim s As DataGridViewRow
            For Each s In DataGridView104.SelectedRows
                For i = 0 To HiroiGrid_Col_n
                    HiroiGrid_Select_y(i, j) = DataGridView104.Item(i, s.Index).Value
                Next
                j = j + 1
            Next
            On Error Resume Next
            For Each s In DataGridView104.SelectedRows
                DataGridView104.Rows.Remove(DataGridView104.Rows(s.Index))
            Next

            Call Calc_Keisan()
            Return
        End If
        If e.KeyCode = Keys.C Then  ''Ctrl - C
            If e.Control = True Then
                HiroiGrid_Select_n = DataGridView104.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim HiroiGrid_Select_y(HiroiGrid_Col_n, HiroiGrid_Select_n)
                DataGrid401_Select_n = HiroiGrid_Select_n
                ReDim DataGrid401_Select_y(Grid401_Col_n, DataGrid401_Select_n)
                Dim i, j As Int16
                j = 0
                Dim d As DataGridViewRow
                For Each d In DataGridView104.SelectedRows
                    For i = 0 To HiroiGrid_Col_n
                        HiroiGrid_Select_y(i, j) = DataGridView104.Item(i, d.Index).Value
                    Next
                    For i = 0 To Grid401_Col_n
                        DataGrid401_Select_y(i, j) = DataGridView104.Item(i, d.Index).Value
                    Next
                    ' For a copied row with blank column 0, column 4 is blanked in the HiroiGrid
                    ' copy only. DataGrid401_Select_y still holds it.
                    If Len(Trim(DataGridView104.Item(0, d.Index).Value)) > 0 Then
                    Else
                        HiroiGrid_Select_y(4, j) = ""
                    End If
                    j = j + 1
                Next
                Return
            End If
        End If
        If e.KeyCode = Keys.V Then '' Ctrl - V
            If e.Control = True Then '' 貼り付け（Ctrl＋V）

                If HiroiGrid_Select_n <= 0 Then
                    smsg = "<コピー元の行>が指定されていません。"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Dim cc As Int16
                Dim rr As Int16
                Dim idx As Int32 '選択行
                idx = 0
                idx = DataGridView104.CurrentCell.RowIndex
                ' A count of n inserts n rows starting at the current row, with the last buffer
                ' row on top and the first buffer row at the bottom.
                For rr = (HiroiGrid_Select_n - 1) To 0 Step -1
                    DataGridView104.Rows.Insert(idx)
                    For cc = 0 To HiroiGrid_Col_n
                        DataGridView104.Item(cc, idx).Value = HiroiGrid_Select_y(cc, rr)
                    Next
                    idx = idx + 1
                Next
                Call Calc_Keisan()
                Return

            End If
        End If
        If e.KeyData = Keys.Insert Then
            DataGridView104.Rows.Insert(DataGridView104.CurrentCell.RowIndex)

        Else
            ''小計
            If e.KeyData = Keys.F12 Then
                ' F12 inserts a blank row, then writes 計 into column 3 of the row above the
                ' current cell if one exists.
                DataGridView104.Rows.Insert(DataGridView104.CurrentCell.RowIndex)
                If DataGridView104.CurrentCellAddress.Y > 0 Then
                    DataGridView104.Item(3, DataGridView104.CurrentCellAddress.Y - 1).Value = "計"
                    Call Calc_Keisan()
                End If
            End If
        End If

    End Sub
#End Region


#End Region
End Class
