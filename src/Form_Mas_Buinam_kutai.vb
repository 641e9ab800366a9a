' Maintains two lists of structure part names, ＲＣ in Rc_View and 鉄骨 in S_View, backed by the
' working file mas_Bui_Nam_Kutai.dat in Data_Dir. On load the grid columns are set up,
' Get_Bui_master_Kutai is called, Set_Data copies the shared mas_rcBui_nam and mas_sBui_nam arrays
' into the grids, and Set_Koteichi greys names that occur in the Label_Rc or Label_S text.
' Right-click menus insert, copy, paste and delete rows through a copy buffer kept for each grid,
' and every finished edit is checked for duplicate names. Closing the form writes both grids back
' with Put_data, and two buttons copy the working file to or from the file of the same name in
' Master_Dir.
Option Strict Off
Option Explicit On
Imports System
Imports System.Drawing
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Mas_Buinam_kutai
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used as the start of the window title and as the caption of every message box on this form.
    ''' </summary>
    Dim Taitol As String = "部位名称：躯体"

    ''' <summary>
    ''' Set in Load; Put_data rewrites this file, and both master buttons copy to or from it.
    ''' </summary>
    Dim Data_path As String

    ''' <summary>
    ''' Highest column index, used by inclusive loops, so columns 0 to 2 are formatted, copied and
    ''' pasted.
    ''' </summary>
    Dim Rc_Col_n As Short = 2
    ''' <summary>
    ''' Rc_Select_n and Rc_Select_y are the ＲＣ copy buffer: the number of buffered rows, and their
    ''' values indexed (column, row). Copy and delete both fill it and paste reads it. It is kept
    ''' until the next fill, so rows that were deleted can be pasted back.
    ''' </summary>
    Dim Rc_Select_n As Integer
    Dim Rc_Select_y(,) As String
    Dim Rc_Cell_X As Integer
    Dim Rc_Cell_Y As Integer

    ''' <summary>
    ''' These play the same roles as the Rc_ fields, for S_View.
    ''' </summary>
    Dim S_Col_n As Short = 2  '鉄骨
    Dim S_Select_n As Integer
    Dim S_Select_y(,) As String
    Dim S_Cell_X As Integer
    Dim S_Cell_Y As Integer

    Private Property DataGridView301 As Object

    Private Sub Form_Mas_Buinam_Kutai_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Visible = True

        ' The title is built from Taitol, "／", Data_Dir, then Data_Nam inside ≪ ≫.
        Me.Text = Taitol + "／" + Es_Pro_2017.Data_Dir + "　　≪" + Es_Pro_2017.Data_Nam + "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off

        Menu_Rock_On()
        ' Column setup runs before Set_Data, so the replaced column is in place before rows are
        ' added and values are written by index.
        Set_DataGrid_Format()

        Data_path = Es_Pro_2017.Data_Dir + "\mas_Bui_Nam_Kutai.dat"

        ' Runs before Set_Data, which reads mas_rcBui_n, mas_rcBui_nam, mas_sBui_n and
        ' mas_sBui_nam.
        Call Get_Bui_master_Kutai()

        Call Set_Data()
        Call Set_Koteichi()

    End Sub

    Private Sub Form_Mas_Buinam_Kutai_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing always saves without a prompt, overwriting Data_path with whatever the grids
        ' hold. Menu_Rock_Off pairs with the Menu_Rock_On call made in Load.
        Call Put_data()
        Menu_Rock_Off()
    End Sub

    ''' <summary>
    ''' Adds one grid row for each array entry whose column 0 is non-blank. n runs from 0 through
    ''' the count inclusive, and r counts only the rows added, so blank entries leave no gaps. For
    ''' example, with mas_rcBui_n = 3 and entry 1 blank, entries 0, 2 and 3 become rows 0, 1 and 2.
    ''' Rows are appended without clearing, so a reload must clear the grids first.
    ''' </summary>
    Private Sub Set_Data()

        Dim n, r As Short

        Dim NN As Short

        NN = Mas_rcBui_n
        n = 0
        r = 0
        Do Until n > NN
            If Len(Trim(mas_rcBui_nam(n, 0))) > 0 Then
                Rc_View.Rows.Add()
                Rc_View.Item(0, r).Value = mas_rcBui_nam(n, 0)
                Rc_View.Item(1, r).Value = mas_rcBui_nam(n, 1)
                Rc_View.Item(2, r).Value = mas_rcBui_nam(n, 2)
                r = r + 1
            End If
            n = n + 1
        Loop
        ' r restarts at 0 because S_View is filled from its own first row.
        r = 0
        NN = mas_sBui_n
        n = 0
        Do Until n > NN
            If Len(Trim(mas_sBui_nam(n, 0))) > 0 Then
                S_View.Rows.Add()
                S_View.Item(0, r).Value = mas_sBui_nam(n, 0)
                S_View.Item(1, r).Value = mas_sBui_nam(n, 1)
                S_View.Item(2, r).Value = mas_sBui_nam(n, 2)
                r = r + 1
            End If
            n = n + 1
        Loop
        ' Clearing the current cell leaves no cell highlighted after filling.
        Rc_View.CurrentCell = Nothing
        S_View.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' For columns 0 to Rc_Col_n and S_Col_n, turns off header-click sorting, so the row order on
    ''' screen stays the order Put_data writes, and centres the header text.
    ''' </summary>
    Private Sub Set_DataGrid_Format()

        Dim r As Short
        For r = 0 To Rc_Col_n
            Rc_View.Columns(r).SortMode = DataGridViewColumnSortMode.NotSortable
            Rc_View.Columns(r).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Swaps the column Rc_view_syu for a combo column offering " " and "単独集計". The new column
        ' is inserted at the old one's index, the old one is removed, and the new one is named
        ' 最終集計方法. Values put into combo cells must match one of these items for DataGridView to
        ' display them.
        Dim column1 As New DataGridViewComboBoxColumn
        column1.Items.Add(" ")
        column1.Items.Add("単独集計")
        column1.DataPropertyName = "Rc_view_syu"
        Rc_View.Columns.Insert(Rc_View.Columns("Rc_view_syu").Index, column1)
        Rc_View.Columns.Remove("Rc_view_syu")
        column1.Name = "最終集計方法"
        Rc_View.Columns(1).Width = 100

        For r = 0 To S_Col_n
            S_View.Columns(r).SortMode = DataGridViewColumnSortMode.NotSortable
            S_View.Columns(r).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        Dim column2 As New DataGridViewComboBoxColumn
        column2.Items.Add(" ")
        column2.Items.Add("単独集計")
        column2.DataPropertyName = "S_view_syu"
        S_View.Columns.Insert(S_View.Columns("S_View_syu").Index, column2)
        S_View.Columns.Remove("S_View_syu")
        column2.Name = "最終集計方法"
        S_View.Columns(1).Width = 100

        ' Column 1 of each grid gets a grey default background, and Set_Koteichi leaves that
        ' column unchanged.
        Rc_View.Columns(1).DefaultCellStyle.BackColor = SystemColors.Control
        S_View.Columns(1).DefaultCellStyle.BackColor = SystemColors.Control

    End Sub

    ''' <summary>
    ''' Greys columns 0 and 2 of each row whose trimmed name occurs in Label_Rc.Text, and sets them
    ''' back to Window colour otherwise. InStr returns the match position, so any non-zero result
    ''' counts as found, and a partial match is enough. For example, with label text "基礎 柱" and name
    ''' "柱", InStr returns 4 and the row turns grey. Rows with a blank name keep their current
    ''' colours.
    ''' </summary>
    Private Sub Set_Koteichi()

        Dim r As Short

        For r = 0 To Rc_View.RowCount - 1
            If Len(Trim(Rc_View(0, r).Value)) > 0 Then
                If InStr(1, Label_Rc.Text, Trim(Rc_View(0, r).Value)) Then
                    Rc_View(0, r).Style.BackColor = SystemColors.Control
                    Rc_View(2, r).Style.BackColor = SystemColors.Control
                Else
                    Rc_View(0, r).Style.BackColor = SystemColors.Window
                    Rc_View(2, r).Style.BackColor = SystemColors.Window

                End If
            End If
        Next

        ' The same shading for S_View, matched against Label_S.Text.
        For r = 0 To S_View.RowCount - 1
            If Len(Trim(S_View(0, r).Value)) > 0 Then
                If InStr(1, Label_S.Text, Trim(S_View(0, r).Value)) Then
                    S_View(0, r).Style.BackColor = SystemColors.Control
                    S_View(2, r).Style.BackColor = SystemColors.Control
                Else
                    S_View(0, r).Style.BackColor = SystemColors.Window
                    S_View(2, r).Style.BackColor = SystemColors.Window
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rewrites Data_path in full through file number 11: all ＲＣ lines first, then all 鉄骨 lines.
    ''' Each line is the kind tag, Ele_k, the trimmed name in column 0, Ele_k, and the trimmed
    ''' column 1 value. Column 2 is not written. Rows with a blank name are skipped.
    ''' </summary>
    Private Sub Put_data()
        Dim r As Short
        Dim hs As String = ""

        FileOpen(11, Data_path, OpenMode.Output)

        For r = 0 To Rc_View.RowCount - 1
            If Len(Trim(Rc_View(0, r).Value)) > 0 Then
                hs = "ＲＣ" + Ele_k + Trim(Rc_View(0, r).Value) + Ele_k + Trim(Rc_View(1, r).Value)
                PrintLine(11, hs)
            End If
        Next
        For r = 0 To S_View.RowCount - 1
            If Len(Trim(S_View(0, r).Value)) > 0 Then
                hs = "鉄骨" + Ele_k + Trim(S_View(0, r).Value) + Ele_k + Trim(S_View(1, r).Value)
                PrintLine(11, hs)
            End If
        Next
        FileClose(11)
    End Sub

    ''' <summary>
    ''' Handles row-header cells only. It does the default paint, then draws the 1-based row number
    ''' right-aligned inside the cell shrunk by 2 pixels on each side, so row index 0 shows "1".
    ''' Handled stops the grid from painting the cell a second time.
    ''' </summary>
    Private Sub Rc_View_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles Rc_View.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim rect As System.Drawing.Rectangle = e.CellBounds
            rect.Inflate(-2, -2)

            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), e.CellStyle.Font, rect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True

        End If
    End Sub

    Private Sub Rc_View_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Rc_View.MouseUp

        ' MouseButtons.Right is &H200000, so integer division by &H100000 gives 2 for the right
        ' button and 1 for the left (&H100000). Only 2 opens the menu.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x = eventArgs.X
        Dim y = eventArgs.Y

        Dim Cur_Pos As System.Drawing.Point

        If Button = 2 Then
            ' MousePosition is in screen coordinates, which ContextMenuStrip.Show(Point) expects,
            ' so the menu opens at the pointer.
            Cur_Pos = System.Windows.Forms.Control.MousePosition
            ' All four items are enabled together when any cell is selected and disabled together
            ' otherwise. Paste still checks its buffer separately.
            If Rc_View.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加Rc_ToolStripMenuItem.Enabled = False
                行コピーRc_ToolStripMenuItem.Enabled = False
                行貼付けRc_ToolStripMenuItem.Enabled = False
                行削除Rc_ToolStripMenuItem.Enabled = False
            Else
                行追加Rc_ToolStripMenuItem.Enabled = True
                行コピーRc_ToolStripMenuItem.Enabled = True
                行貼付けRc_ToolStripMenuItem.Enabled = True
                行削除Rc_ToolStripMenuItem.Enabled = True
            End If

            RC_ContextMenuStrip.Show(Cur_Pos)
        End If
    End Sub

    Private Sub 行追加Rc_ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                                            Handles 行追加Rc_ToolStripMenuItem.Click
        ' Inserts an empty row at the current row, pushing that row and the ones below it down.
        ' Cell styles are set per cell, so shading is recomputed afterwards.
        Rc_View.Rows.Insert(Rc_View.CurrentCell.RowIndex)
        Call Set_Koteichi()
    End Sub

    Private Sub 行コピーRc_ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                                            Handles 行コピーRc_ToolStripMenuItem.Click

        Dim c, r As Short

        ' Counts selected rows, not cells, so a selection of cells only gives 0 and paste then
        ' refuses. ReDim discards the previous buffer. The upper bound Rc_Select_n leaves one
        ' spare slot past the last row stored.
        Rc_Select_n = Rc_View.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim Rc_Select_y(Rc_Col_n, Rc_Select_n)
        r = 0
        For Each row As DataGridViewRow In Rc_View.SelectedRows
            For c = 0 To Rc_Col_n
                Rc_Select_y(c, r) = Rc_View(c, row.Index).Value
            Next
            r = r + 1
        Next
    End Sub

    Private Sub 行貼付けRc_ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                                        Handles 行貼付けRc_ToolStripMenuItem.Click

        Dim r, c, clm As Short

        ' Refuses when nothing has been buffered by copy or delete.
        If Rc_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then

            r = Rc_View.CurrentCell.RowIndex  'カレントセルが指す選択行

            ' Walks the buffer from its last entry to its first, inserting each at r and then
            ' moving r down one. For example, with two entries and current row 5, entry 1 goes to
            ' row 5, entry 0 to row 6, and the old row 5 moves to row 7.
            For c = Rc_Select_n - 1 To 0 Step -1
                Rc_View.Rows.Insert(r)
                For clm = 0 To Rc_Col_n
                    Rc_View(clm, r).Value = Rc_Select_y(clm, c)
                Next
                r = r + 1
            Next
        ElseIf ans = MsgBoxResult.No Then
        End If

        ' Runs after Yes, No and Cancel alike.
        Call Set_Koteichi()
    End Sub

    Private Sub 行削除Rc_ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                                            Handles 行削除Rc_ToolStripMenuItem.Click

        Dim a, c As Short

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Fills the copy buffer with the selected rows before they are removed, so a later
            ' paste can reinsert them.
            Rc_Select_n = Rc_View.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim Rc_Select_y(Rc_Col_n, Rc_Select_n)
            c = 0
            Dim row As DataGridViewRow
            For Each row In Rc_View.SelectedRows
                For a = 0 To Rc_Col_n
                    Rc_Select_y(a, c) = Rc_View(a, row.Index).Value
                Next
                c = c + 1
            Next
            ' From here to the end of the procedure, runtime errors are ignored and execution
            ' continues with the next statement, including inside Set_Koteichi.
            On Error Resume Next
            For Each row In Rc_View.SelectedRows
                Rc_View.Rows.Remove(Rc_View.Rows(row.Index))
            Next

        ElseIf ans = MsgBoxResult.No Then
            ' No leaves without reshading, while Cancel falls through to Set_Koteichi.
            Exit Sub
        End If

        Call Set_Koteichi()
    End Sub

    Private Sub Rc_View_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) _
                                                        Handles Rc_View.CellEndEdit
        ' Edit_On_New_Row decides whether to stop here. Otherwise each non-blank trimmed name is
        ' compared with every other row's name, and the search stops at the first match. For
        ' example, rows "柱", "梁", " 柱 " match at r = 0 and c = 2, and the message reports 柱. The
        ' check only warns; the edited value stays in place.
        If Edit_On_New_Row(Rc_View, e, AddressOf Rc_View_CellEndEdit) Then Exit Sub
        Dim r, c As Short
        Dim ss As String = ""
        Dim flag As Boolean = False

        For r = 0 To Rc_View.RowCount - 1
            If Len(Trim(Rc_View(0, r).Value)) <= 0 Then GoTo r_next
            For c = 0 To Rc_View.RowCount - 1
                If r <> c Then
                    If Trim(Rc_View(0, r).Value) = Trim(Rc_View(0, c).Value) Then
                        ss = Trim(Rc_View(0, c).Value)
                        flag = True
                        GoTo RC_FOR_out
                    End If
                End If
            Next
r_next:
        Next
RC_FOR_out:

        If flag Then
            smsg = "部位名称 <" + ss + "> が重複しています。修正してください"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Numbers the S_View row headers exactly as the ＲＣ handler does.
    ''' </summary>
    Private Sub S_View_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles S_View.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim rect As System.Drawing.Rectangle = e.CellBounds
            rect.Inflate(-2, -2)

            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString(), e.CellStyle.Font, rect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True

        End If
    End Sub

    Private Sub S_View_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles S_View.MouseUp

        ' Right button only, decoded as in the ＲＣ handler, with the same enable-all or disable-all
        ' rule for the menu items.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x = eventArgs.X
        Dim y = eventArgs.Y

        If Button = 2 Then
            Dim Cur_Pos As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

            If S_View.GetCellCount(DataGridViewElementStates.Selected) <= 0 Then
                行追加S_ToolStripMenuItem.Enabled = False
                行コピーS_ToolStripMenuItem.Enabled = False
                行貼付けS_ToolStripMenuItem.Enabled = False
                行削除S_ToolStripMenuItem.Enabled = False
            Else
                行追加S_ToolStripMenuItem.Enabled = True
                行コピーS_ToolStripMenuItem.Enabled = True
                行貼付けS_ToolStripMenuItem.Enabled = True
                行削除S_ToolStripMenuItem.Enabled = True
            End If

            S_ContextMenuStrip.Show(Cur_Pos)
        End If

    End Sub

    Private Sub 行追加S_ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                                                      Handles 行追加S_ToolStripMenuItem.Click
        ' Inserts an empty row at S_View's current row and recomputes shading.
        S_View.Rows.Insert(S_View.CurrentCell.RowIndex)
        Call Set_Koteichi()
    End Sub

    Private Sub 行コピーS_ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                                                       Handles 行コピーS_ToolStripMenuItem.Click

        Dim c, r As Short

        ' Buffers selected S_View rows into the S_ buffer, with the same row-count rule and spare
        ' slot as the ＲＣ copy.
        S_Select_n = S_View.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ReDim S_Select_y(S_Col_n, S_Select_n)
        r = 0
        For Each row As DataGridViewRow In S_View.SelectedRows
            For c = 0 To S_Col_n
                S_Select_y(c, r) = S_View(c, row.Index).Value
            Next
            r = r + 1
        Next

    End Sub

    Private Sub 行貼付けS_ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                                                        Handles 行貼付けS_ToolStripMenuItem.Click
        Dim r, c, clm As Short

        If S_Select_n <= 0 Then
            smsg = "<コピー元の行>が指定されていません。"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        smsg = "<コピー行>を貼付(挿入)します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then

            r = S_View.CurrentCell.RowIndex  'カレントセルが指す選択行

            ' Last buffered entry first, so the entries end up in reverse buffer order starting at
            ' the current row.
            For c = S_Select_n - 1 To 0 Step -1
                S_View.Rows.Insert(r)
                For clm = 0 To S_Col_n
                    S_View(clm, r).Value = S_Select_y(clm, c)
                Next
                r = r + 1
            Next
        ElseIf ans = MsgBoxResult.No Then
        End If

        Call Set_Koteichi()
    End Sub

    Private Sub 行削除S_ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                                                        Handles 行削除S_ToolStripMenuItem.Click
        Dim a, c As Short

        smsg = "<選択行>を削除します。よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Fills the S_ buffer before removing rows. No exits, while Cancel falls through to
            ' reshading.
            S_Select_n = S_View.Rows.GetRowCount(DataGridViewElementStates.Selected)
            ReDim S_Select_y(S_Col_n, S_Select_n)
            c = 0
            Dim row As DataGridViewRow
            For Each row In S_View.SelectedRows
                For a = 0 To S_Col_n
                    S_Select_y(a, c) = S_View(a, row.Index).Value
                Next
                c = c + 1
            Next
            On Error Resume Next
            For Each row In S_View.SelectedRows
                S_View.Rows.Remove(S_View.Rows(row.Index))
            Next

        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If

        Call Set_Koteichi()
    End Sub

    Private Sub S_View_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) _
                                                    Handles S_View.CellEndEdit
        ' Same duplicate-name check as for Rc_View, applied to S_View column 0.
        If Edit_On_New_Row(S_View, e, AddressOf S_View_CellEndEdit) Then Exit Sub

        Dim r, c As Short
        Dim ss As String = ""
        Dim flag As Boolean = False

        For r = 0 To S_View.RowCount - 1
            If Len(Trim(S_View(0, r).Value)) <= 0 Then GoTo r_next
            For c = 0 To S_View.RowCount - 1
                If r <> c Then
                    If Trim(S_View(0, r).Value) = Trim(S_View(0, c).Value) Then
                        ss = Trim(S_View(0, c).Value)
                        flag = True
                        GoTo S_FOR_out
                    End If
                End If
            Next
r_next:
        Next
S_FOR_out:

        If flag Then
            smsg = "部位名称 <" + ss + "> が重複しています。修正してください"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Button_Master_Put_Click(sender As Object, e As EventArgs) _
        Handles Button_Master_Put.Click
        Dim mas_path As String = Es_Pro_2017.Master_Dir + "\mas_Bui_Nam_Kutai.dat"
        Dim Mes As String
        Dim ans As MsgBoxResult

        ' A grid whose RowCount is 1 or less is treated as having no data, and the upload stops if
        ' either grid is in that state.
        If Rc_View.RowCount <= 1 Then
            Mes = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            ans = MessageBox.Show(Mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If S_View.RowCount <= 1 Then
            Mes = "表示ﾃﾞｰﾀが 0件です。処理中止します。"
            ans = MessageBox.Show(Mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Mes = "既存の<躯体部位名称ﾏｽﾀｰ>を上書きします。よろしいですか？"
        ans = MessageBox.Show(Mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' Put_data runs first so the master receives what the grids show now, not an older
            ' working file. FileCopy then overwrites the master file.
            Call Put_data()
            FileCopy(Data_path, mas_path)
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub Button_Master_Get_Click(sender As Object, e As EventArgs) _
        Handles Button_Master_Get.Click
        Dim mas_path As String = Es_Pro_2017.Master_Dir + "\mas_Bui_Nam_Kutai.dat"
        Dim Mes As String
        Dim ans As MsgBoxResult

        ' Dir returns an empty string when no normal file matches the path, so a missing master
        ' stops here before anything is changed.
        If Len(Dir(mas_path, FileAttribute.Normal)) <= 0 Then
            Mes = "<躯体部位名称ﾏｽﾀｰ>が見当たりません。処理中止します。"
            ans = MessageBox.Show(Mes, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Mes = "<躯体部位名称ﾏｽﾀｰ>を読込みます。よろしいですか？　現在表示されているデータは消えます！"
        ans = MessageBox.Show(Mes, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If ans = MsgBoxResult.Yes Then
            ' The master replaces the working file first. Both grids are then cleared because
            ' Set_Data only appends, and the same load, fill and shade sequence as Form_Load
            ' repopulates them.
            FileCopy(mas_path, Data_path)
            Rc_View.Rows.Clear() : S_View.Rows.Clear()
            Call Get_Bui_master_Kutai()
            Call Set_Data()
            Call Set_Koteichi()
        ElseIf ans = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

End Class
