' Handles editing of two grids and the Futai text box that sits between them: DataGridView2 and
' the calculation grid DataGridView101. Rows are inserted, copied, pasted and deleted from
' right-click menus or from keys. Copied or deleted rows are held in form-level buffers,
' DaihenGrid_Select_y with its count DaihenGrid_Select_n for DataGridView2 and
' RckutaiGrid_Select_y with RckutaiGrid_Select_n for DataGridView101, so a paste reuses whatever
' the last copy or delete stored. Most edits end with Calc_Keisan to recompute. When Futai has
' text, bolt-length cells that already carry it as a parenthesised suffix keep that suffix after
' recalculation.
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D


Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form

    '右クリック項目を選択した時の項目位置

#Region "附帯工事"

    ''' <summary>
    ''' Opens ContextMenuStrip2 at the pointer on a right-click, enabling its four row commands only
    ''' when at least one cell is selected.
    ''' </summary>
    Private Sub DataGridView2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView2.MouseUp
        ' MouseButtons.Right is &H200000, so integer division by &H100000 gives 2, and the left
        ' button (&H100000) gives 1.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then
            Dim pPos As Point = MousePosition

            If DataGridView2.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加2ToolStripMenuItem.Enabled = True
                行コピー2ToolStripMenuItem.Enabled = True
                行貼付け2ToolStripMenuItem.Enabled = True
                行削除2ToolStripMenuItem.Enabled = True
            Else
                行追加2ToolStripMenuItem.Enabled = False
                行コピー2ToolStripMenuItem.Enabled = False
                行貼付け2ToolStripMenuItem.Enabled = False
                行削除2ToolStripMenuItem.Enabled = False
            End If


            ' MousePosition is in screen coordinates, which is what this Show overload takes.
            ContextMenuStrip2.Show(pPos)
        End If

    End Sub

    ''' <summary>
    ''' Inserts a blank row above the current cell's row, so the current row moves down by one.
    ''' </summary>
    Private Sub 行追加2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行追加2ToolStripMenuItem.Click
        DataGridView2.Rows.Insert(DataGridView2.CurrentCell.RowIndex)

    End Sub


    ''' <summary>
    ''' Fills the DataGridView2 copy buffer from the selected rows, refusing when every selected
    ''' cell is blank.
    ''' </summary>
    Private Sub 行コピー2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行コピー2ToolStripMenuItem.Click
        Dim i As Short = 0
        Dim j As Short

        Dim zenkuhaku As Boolean = False
        ' The flag turns True as soon as any selected row has a non-blank cell. Exit For leaves
        ' only the column loop, so the outer loop simply goes on to the next row.
        For Each r As DataGridViewRow In DataGridView2.SelectedRows
            For j = 0 To DaihenGrid_Col_n
                If VB.Len(VB.Trim(DataGridView2(j, r.Index).Value)) > 0 Then
                    zenkuhaku = True
                    Exit For
                End If

            Next j
        Next


        If zenkuhaku = False Then
            ans = MessageBox.Show("ｺﾋﾟｰ元が空白です。 処理を中止します。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' The buffer is sized 0..DaihenGrid_Col_n by 0..DaihenGrid_Select_n, one row slot more
        ' than the count. Rows are stored in the order SelectedRows enumerates them.
        ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)

        For Each r As DataGridViewRow In DataGridView2.SelectedRows
            For j = 0 To DaihenGrid_Col_n
                DaihenGrid_Select_y(j, i) = DataGridView2(j, r.Index).Value
            Next j

            i = i + 1
        Next


    End Sub


    ''' <summary>
    ''' Inserts the buffered rows at the current row after a Yes confirmation. Calc_Keisan runs
    ''' whichever button is pressed.
    ''' </summary>
    Private Sub 行貼付け2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行貼付け2ToolStripMenuItem.Click
        Dim i As Short, j As Short
        Dim Sno As Integer

        ' Nothing has been copied or deleted yet, or the last copy found no selected rows.
        If DaihenGrid_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            Sno = DataGridView2.CurrentCell.RowIndex
            ' Buffer rows are taken last-first, and each is inserted one row below the previous
            ' insertion. With 2 rows buffered and the current row at 5, buffer row 1 lands at 5,
            ' buffer row 0 at 6, and the old row 5 moves to 7.
            For j = DaihenGrid_Select_n - 1 To 0 Step -1
                Me.DataGridView2.Rows.Insert(Sno)
                For i = 0 To DaihenGrid_Col_n
                    DataGridView2(i, Sno).Value = DaihenGrid_Select_y(i, j)
                Next
                Sno = Sno + 1
            Next

        ElseIf ans = MsgBoxResult.No Then
        End If

        ' When koteihensuu_Area is set, the splitter is resized to 20 pixels per row plus two rows
        ' of margin; 3 rows gives 100.
        If koteihensuu_Area = True And DataGridView2.RowCount > 0 Then SplitContainer3.SplitterDistance = ((DataGridView2.RowCount + 2) * 20)
        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' Before removing the selected rows it stores them in the copy buffer, so a later paste
    ''' re-inserts what was deleted.
    ''' </summary>
    Private Sub 行削除2ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行削除2ToolStripMenuItem.Click
        Dim i As Short


        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)


            Dim r As DataGridViewRow
            Dim l As Short = 0

            For Each r In DataGridView2.SelectedRows
                For i = 0 To DaihenGrid_Col_n
                    DaihenGrid_Select_y(i, l) = DataGridView2(i, r.Index).Value
                Next i

                l = l + 1
            Next


            Dim db As DataGridViewRow
            ' From here on, runtime errors in this handler are skipped, so a failed Remove does
            ' not stop the loop or the Calc_Keisan call.
            On Error Resume Next
            For Each db In DataGridView2.SelectedRows
                Me.DataGridView2.Rows.Remove(Me.DataGridView2.Rows(db.Index))
            Next

        ElseIf ans = MsgBoxResult.No Then
        End If

        Calc_Keisan()

    End Sub

    ''' <summary>
    ''' Insert with no modifier adds a blank row above the current one. Enter is swallowed and
    ''' replayed as Tab, so the cursor moves across the row instead of down.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

        If e.KeyData = Keys.Insert Then
            DataGridView1.Rows.Insert(DataGridView1.CurrentCell.RowIndex)
        End If

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

    End Sub

    ''' <summary>
    ''' The keyboard counterpart of the DataGridView2 context menu. Delete, Ctrl+C and Ctrl+V act
    ''' without the confirmations or blank check the menu items use.
    ''' </summary>
    Private Sub DataGridView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyDown
        Dim i As Short, j As Short


        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If


        ' Same buffering-then-removal as the delete menu item, so Ctrl+V afterwards restores the
        ' deleted rows.
        If e.KeyCode = Keys.Delete Then
            DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)

            Dim r As DataGridViewRow
            Dim l As Short = 0

            For Each r In DataGridView2.SelectedRows
                For i = 0 To DaihenGrid_Col_n
                    DaihenGrid_Select_y(i, l) = DataGridView2(i, r.Index).Value
                Next i

                l = l + 1
            Next


            Dim db As DataGridViewRow
            On Error Resume Next
            For Each db In DataGridView2.SelectedRows
                Me.DataGridView2.Rows.Remove(Me.DataGridView2.Rows(db.Index))
            Next

            Calc_Keisan()
            Exit Sub
        End If

        ' Ctrl+C only refills the buffer; unlike the menu copy, it also accepts all-blank rows.
        If e.KeyCode = Keys.C Then
            If e.Control Then
                DaihenGrid_Select_n = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
                ReDim DaihenGrid_Select_y(DaihenGrid_Col_n, DaihenGrid_Select_n)

                Dim r As DataGridViewRow
                Dim l As Short = 0
                For Each r In DataGridView2.SelectedRows
                    For i = 0 To DaihenGrid_Col_n
                        DaihenGrid_Select_y(i, l) = DataGridView2(i, r.Index).Value
                    Next i

                    l = l + 1
                Next

                Exit Sub
            End If
        End If


        ' Ctrl+V does nothing silently when the buffer is empty. Otherwise it uses the same
        ' last-first insertion order as the paste menu item.
        If e.KeyCode = Keys.V Then
            If e.Control Then

                If DaihenGrid_Select_n <= 0 Then Exit Sub

                Dim Sno As Integer
                Sno = DataGridView2.CurrentCell.RowIndex
                For j = DaihenGrid_Select_n - 1 To 0 Step -1
                    Me.DataGridView2.Rows.Insert(Sno)
                    For i = 0 To DaihenGrid_Col_n
                        DataGridView2(i, Sno).Value = DaihenGrid_Select_y(i, j)
                    Next
                    Sno = Sno + 1
                Next

                Calc_Keisan()
                Exit Sub
            End If
        End If


        ' KeyData must equal Keys.Insert exactly, so Shift+Insert or Ctrl+Insert do not add a row.
        If e.KeyData = Keys.Insert Then
            DataGridView2.Rows.Insert(DataGridView2.CurrentCell.RowIndex)
        End If


    End Sub

    ''' <summary>
    ''' Selecting all text on entry lets typing replace the whole Futai value.
    ''' </summary>
    Private Sub Futai_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Futai.Enter
        Futai.SelectAll()
    End Sub
    Private Sub Futai_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Futai.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Key code 35 (End) closes the form outright.
        If KeyCode = 35 Then 'End
            Me.Close()
            Exit Sub
        End If

        ' Up moves focus back to DataGridView2. There is no Exit Sub, but none of the later checks
        ' can match key 38.
        If KeyCode = 38 Then '↑
            DataGridView2.Focus()
        End If
        ' Down (40) or Enter (13) moves on to DataGridView101.
        If KeyCode = 40 Or KeyCode = 13 Then '↓ or Enter
            DataGridView101.Focus()
            Exit Sub
        End If

        If KeyCode = 37 Then '←
            ' Left leaves for DataGridView2 only when the caret is already at the start of the
            ' text.
            If Futai.SelectionStart = 0 Then DataGridView2.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Shows the notice only when Futai has non-blank text. Put_data runs on every leave, including
    ''' a blank one.
    ''' </summary>
    Private Sub Futai_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Futai.Leave
        If VB.Len(VB.Trim(Futai.Text)) > 0 Then
            Dim Message As String
            Message = "附帯工事が指定されました" & vbCrLf & _
                      "項目入力時に附帯工事名が自動的に付加されます" & vbCrLf & vbCrLf & _
                      "鉄骨加工組立・軽量鉄骨加工取付・ﾎﾞﾙﾄ取付は自動計算されません。" & vbCrLf & _
                      "選択BOXから計算行にｾｯﾄし、重量は WEI を利用して下さい"
            ans = MessageBox.Show(Message, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Put_data()
    End Sub

    ''' <summary>
    ''' DataGridView101 counterpart of the DataGridView2 key handling. Delete, copy and paste only
    ''' touch the grid while TabControl1 is on its first tab.
    ''' </summary>
    Private Sub DataGridView101_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView101.KeyDown
        Dim i As Integer, j As Integer
        Dim s As Integer
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        If e.KeyCode = Keys.Delete Then
            If TabControl1.SelectedIndex = 0 Then
                ' On any other tab the count keeps its old value while the ReDim below empties the
                ' buffer contents.
                RckutaiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
            End If

            ' The buffer is sized with RckutaiGrid_Col_n but filled up to Grid101_Col_n, so
            ' RckutaiGrid_Col_n must be at least Grid101_Col_n.
            ReDim RckutaiGrid_Select_y(RckutaiGrid_Col_n, RckutaiGrid_Select_n)

            s = 0
            If TabControl1.SelectedIndex = 0 Then
                Dim db As DataGridViewRow
                On Error Resume Next
                ' Each row is buffered and then removed at once. Errors are skipped because of On
                ' Error Resume Next.
                For Each db In DataGridView101.SelectedRows
                    For i = 0 To Grid101_Col_n
                        RckutaiGrid_Select_y(i, s) = DataGridView101(i, db.Index).Value
                    Next
                    s = s + 1
                    Me.DataGridView101.Rows.Remove(Me.DataGridView101.Rows(db.Index))
                Next
            End If

            Calc_Keisan()
            Exit Sub
        End If

        If e.KeyCode = Keys.C Then
            If e.Control Then

                If TabControl1.SelectedIndex = 0 Then
                    RckutaiGrid_Select_n = DataGridView101.Rows.GetRowCount(DataGridViewElementStates.Selected)
                End If

                ReDim RckutaiGrid_Select_y(RckutaiGrid_Col_n, RckutaiGrid_Select_n)

                Dim r As DataGridViewRow
                Dim l As Short = 0

                If TabControl1.SelectedIndex = 0 Then
                    For Each r In DataGridView101.SelectedRows
                        For i = 0 To Grid101_Col_n
                            ' Column 8, the substitution variable, is not copied, so pasted rows
                            ' get an empty column 8.
                            If i <> 8 Then
                                RckutaiGrid_Select_y(i, l) = DataGridView101(i, r.Index).Value
                            End If
                        Next i

                        l = l + 1
                    Next
                End If

                Exit Sub
            End If
        End If


        If e.KeyCode = Keys.V Then
            If e.Control Then

                If RckutaiGrid_Select_n <= 0 Then Exit Sub

                Dim Sno As Integer
                ' Off the first tab, Sno stays 0 and the loop inserts nothing, but Calc_Keisan
                ' still runs.
                If TabControl1.SelectedIndex = 0 Then
                    Sno = DataGridView101.CurrentCell.RowIndex
                End If

                ' Last-first insertion, one row below the previous one, as in the DataGridView2
                ' paste.
                For j = RckutaiGrid_Select_n - 1 To 0 Step -1
                    If TabControl1.SelectedIndex = 0 Then
                        Me.DataGridView101.Rows.Insert(Sno)
                        For i = 0 To Grid101_Col_n
                            DataGridView101(i, Sno).Value = RckutaiGrid_Select_y(i, j)
                        Next

                    End If

                    Sno = Sno + 1

                Next

                Calc_Keisan()
                Exit Sub
            End If
        End If


        If e.KeyData = Keys.Insert Then
            DataGridView101.Rows.Insert(DataGridView101.CurrentCell.RowIndex)
        End If


    End Sub

    Private Sub DataGridView101_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEnter
        ' Mono enters the grid's first cell while it creates the window, before Load names the files.
        If Temp_Path_name_Header = "" Then Exit Sub

        ' With no Top No selected, it warns and leaves before the cell position and master list
        ' are updated.
        If VB.Len(VB.Trim(Top_select)) <= 0 Then
            smsg = "<Top No>が空白です"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The current cell's column and row are kept in form-level fields for the code that runs
        ' after this.
        DataGrid101_Cell_X = DataGridView101.CurrentCellAddress.X
        DataGrid101_Cell_Y = DataGridView101.CurrentCellAddress.Y

        ' Columns 7 to 11 switch IME input off and column 12 switches it to Hiragana. Other
        ' columns keep whatever mode was last set.
        Select Case DataGrid101_Cell_X
            Case 7 To 11
                DataGridView101.ImeMode = ImeMode.Off
            Case 12
                DataGridView101.ImeMode = ImeMode.Hiragana

        End Select

        ' The position is cleared before Set_List_master so that the list is rebuilt for the newly
        ' entered cell.
        master_Position = ""

        Set_List_master()

    End Sub

    ''' <summary>
    ''' After an edit it expands "*" copy-downs, recalculates bolt lengths in column 5, warns on
    ''' over-long text in columns 7, 8 and 12, and then recomputes.
    ''' </summary>
    Private Sub DataGridView101_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView101.CellEndEdit
        ' The helper gets this handler's own address; when it returns True the handler stops here.
        If Edit_On_New_Row(DataGridView101, e, AddressOf DataGridView101_CellEndEdit) Then Exit Sub
        Dim i As Short
        ' Row 0 has no row above, so the "*" copy-down does not run
        ' there.
        If DataGridView101.CurrentCellAddress.Y > 0 Then
            ' A value beginning with "*" in column 0 copies the whole row above except column 8.
            ' In any other column it copies only the cell above.
            Select Case VB.Mid(Me.DataGridView101(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value, 1, 1)
                Case "*"
                    If DataGridView101.CurrentCellAddress.X = 0 Then
                        For i = 0 To Grid101_Col_n
                            If i <> 8 Then DataGridView101(i, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101(i, DataGridView101.CurrentCellAddress.Y - 1).Value
                        Next
                    Else
                        DataGridView101(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101(DataGridView101.CurrentCellAddress.X, DataGridView101.CurrentCellAddress.Y - 1).Value
                    End If
            End Select
        End If
            ' Column 5 holds the bolt length list. It is rewritten only for rows whose column 0 is
            ' "ﾎﾞﾙﾄ" and whose column 2 is HTB or 普通ﾎﾞﾙﾄ.
            If DataGridView101.CurrentCellAddress.X = 5 Then
                Dim Kind_titles As String = DataGridView101(0, DataGridView101.CurrentCellAddress.Y).Value
                Dim Kind_Blt As String = DataGridView101(2, DataGridView101.CurrentCellAddress.Y).Value
                Dim Bolt_Zai As String = DataGridView101(3, DataGridView101.CurrentCellAddress.Y).Value
                Dim Bolt_M As String = DataGridView101(4, DataGridView101.CurrentCellAddress.Y).Value
                Dim Kijitu_List As String = DataGridView101(5, DataGridView101.CurrentCellAddress.Y).Value
                Dim Kijitu_L As String = ""
                Dim Kijitu_Lb As Boolean = False

                ' With Futai "A" the suffix is "(A)". Kijitu_Lb records whether column 5 already
                ' contained it, which decides whether it is put back afterwards.
                If VB.Len(VB.Trim(Futai.Text)) > 0 Then
                    Kijitu_L = "(" & VB.Trim(Futai.Text) & ")"
                End If
                If VB.Len(Kijitu_L) > 0 And VB.InStr(1, DataGridView101(5, DataGridView101.CurrentCellAddress.Y).Value, Kijitu_L) Then
                    Kijitu_Lb = True
                End If

                If Kind_titles = "ﾎﾞﾙﾄ" Then
                    If Kind_Blt = "HTB" Or Kind_Blt = "普通ﾎﾞﾙﾄ" Then
                        ' A blank bolt material falls back to Steel_htb_zai, but only for the
                        ' length calculation; the cell is not changed.
                        If VB.Len(VB.Trim(Bolt_Zai)) <= 0 Then
                            Bolt_Zai = Steel_htb_zai
                        End If
                        If VB.Len(Kijitu_L) > 0 And VB.InStr(1, Kijitu_List, Kijitu_L) Then
                            Dim ss As Integer
                            ss = VB.InStr(1, Kijitu_List, Kijitu_L)
                            ' Drops everything from the first occurrence of the suffix onward, so
                            ' "L=20+T6 (A)" becomes "L=20+T6 " before parsing.
                            Kijitu_List = VB.Mid(Kijitu_List, 1, ss - 1)
                        End If
                        ' Recalculation needs a size containing "M" and a list containing both
                        ' "L=" and "+"; anything else is left as typed.
                        If VB.InStr(1, Bolt_M, "M") Then
                            If VB.InStr(1, Kijitu_List, "L=") Then
                                If VB.InStr(1, Kijitu_List, "+") Then '(M24-L-20+T6+G6+W6)x2(組) 片面4面/片面6面
                                    '既存の計算式を解析
                                    Dim S_Keisan As String = "", Bolt_L As String = "", s_L As Double = 0.0
                                    ' Passes everything after the first "L=", for example
                                    ' "20+T6+G6" from "L=20+T6+G6".
                                    Bolt_L = VB.Mid(Kijitu_List, VB.InStr(1, Kijitu_List, "L=") + 2)
                                    Calc_Bolt_Length(Kind_Blt, Bolt_M, Bolt_Zai, Bolt_L, s_L, S_Keisan)
                                    ' A blank S_Keisan means the calculation succeeded. Str puts a
                                    ' leading space before positive numbers, and Trim removes it,
                                    ' so 85 is written as "L=85", with " (A)" appended when the
                                    ' suffix was there. A non-blank S_Keisan is shown as a message
                                    ' instead, and the cell stays unchanged.
                                    If VB.Len(VB.Trim(S_Keisan)) <= 0 Then
                                        DataGridView101(5, DataGridView101.CurrentCellAddress.Y).Value = "L=" & VB.Trim(Str(s_L))
                                        If Kijitu_Lb = True Then
                                            DataGridView101(5, DataGridView101.CurrentCellAddress.Y).Value = DataGridView101(5, DataGridView101.CurrentCellAddress.Y).Value & " " & Kijitu_L
                                        End If
                                    Else
                                        ans = MessageBox.Show(S_Keisan, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If

                                End If
                            End If
                        End If
                    End If
                End If

            End If


        ' The limits are 40 half-width characters for the formula (column 7), 3 for the
        ' substitution variable (column 8) and 20 for the explanation (column 12). Longer text
        ' only triggers a warning; the value is kept.
        If DataGridView101.CurrentCellAddress.X = 7 Then
            Dim len_keisan As Short
            len_keisan = LenB(VB.Trim(DataGridView101(7, DataGridView101.CurrentCellAddress.Y).Value))
            If len_keisan > 40 Then
                smsg = "計算式が半角<" & len_keisan & ">文字です。max半角<40>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        ElseIf DataGridView101.CurrentCellAddress.X = 8 Then
            Dim len_keisan As Short
            len_keisan = LenB(VB.Trim(DataGridView101(8, DataGridView101.CurrentCellAddress.Y).Value))
            If len_keisan > 3 Then
                smsg = "代入変数が半角<" & len_keisan & ">文字です。max半角<3>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        ElseIf DataGridView101.CurrentCellAddress.X = 12 Then
            Dim len_keisan As Short
            len_keisan = LenB(VB.Trim(DataGridView101(12, DataGridView101.CurrentCellAddress.Y).Value))
            If len_keisan > 20 Then
                smsg = "解説が半角<" & len_keisan & ">文字です。max半角<20>文字まで。ｱｳﾄﾌﾟｯﾄが切れます"
                ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' Runs after every edit that reaches this point, including the "*" copy-downs and bolt
        ' rewrites above.
        Calc_Keisan()
    End Sub

    ''' <summary>
    ''' Same right-click behaviour as DataGridView2, using ContextMenuStrip100 and its items.
    ''' </summary>
    Private Sub DataGridView101_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView101.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Button = 2 Then
            Dim pPos As Point = MousePosition

            If DataGridView101.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                行追加100ToolStripMenuItem.Enabled = True
                行コピー100ToolStripMenuItem.Enabled = True
                行貼付け100ToolStripMenuItem.Enabled = True
                行削除100ToolStripMenuItem.Enabled = True
            Else
                行追加100ToolStripMenuItem.Enabled = False
                行コピー100ToolStripMenuItem.Enabled = False
                行貼付け100ToolStripMenuItem.Enabled = False
                行削除100ToolStripMenuItem.Enabled = False
            End If


            ContextMenuStrip100.Show(pPos)
        End If

    End Sub


#End Region


End Class
