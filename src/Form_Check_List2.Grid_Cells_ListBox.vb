' Handles grid editing on a form whose tab pages each hold one DataGridView. Tabs 0 to 6 use
' DataGridView1 to DataGridView7 with ListBox1 to ListBox7, and tab 7 uses DataGridView_matching.
' Entering a cell records its column and row in Grid_Cell_X and Grid_Cell_Y and refills that tab's
' list box with choices for the column, and clicking a list entry writes it into the grid's
' current cell. Ending an edit normalises column 3 of the recorded row and then calls Calc_Keisan,
' Set_Color and Put_Data, the same three calls that follow sheet creation and moving rows up.
' Every method reads TabPage.SelectedIndex to pick its grid, so the selected tab must match the
' grid being worked on.
Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

#Region "タブページ選択"
#End Region

#Region " 記号　"
#End Region

#Region " 班　"
#End Region

    ''' <summary>
    ''' Right-clicking any grid opens the row menu. Its four row items are enabled only when the
    ''' grid of the current tab has at least one selected cell, whichever grid raised the event.
    ''' </summary>
    Private Sub DataGridView_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp, DataGridView2.MouseUp, DataGridView3.MouseUp, DataGridView4.MouseUp, DataGridView5.MouseUp, DataGridView6.MouseUp, DataGridView7.MouseUp, DataGridView_matching.MouseUp
        ' MouseButtons.Left, Right and Middle are &H100000, &H200000 and &H400000, so integer
        ' division leaves 1, 2 or 4, and a right click gives 2.
        Dim Btn As Short = eventArgs.Button \ &H100000
        Dim keys As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim Ck_Menu As Integer
        '* Checking of screen end
        Dim tab_No As Integer = TabPage.SelectedIndex
        ' A tab index outside 0 to tab_n, including -1 when no tab is selected, ends the handler
        ' before any grid is touched.
        Select Case tab_No
            Case Is < 0, Is > tab_n 'エラー
                Exit Sub
        End Select
        If Btn = 2 Then 'RIGHTボタンが押される
            Dim location As Point
            ' MousePosition is in screen coordinates, which is what ContextMenuStrip.Show(Point)
            ' takes, so the menu opens at the pointer whichever grid was clicked.
            location = System.Windows.Forms.Control.MousePosition
            ' This counts selected cells, not rows, so one selected cell is enough to enable the
            ' row commands.
            Select Case tab_No
                Case 0
                    Ck_Menu = DataGridView1.GetCellCount(DataGridViewElementStates.Selected)
                Case 1
                    Ck_Menu = DataGridView2.GetCellCount(DataGridViewElementStates.Selected)
                Case 2
                    Ck_Menu = DataGridView3.GetCellCount(DataGridViewElementStates.Selected)
                Case 3
                    Ck_Menu = DataGridView4.GetCellCount(DataGridViewElementStates.Selected)
                Case 4
                    Ck_Menu = DataGridView5.GetCellCount(DataGridViewElementStates.Selected)
                Case 5
                    Ck_Menu = DataGridView6.GetCellCount(DataGridViewElementStates.Selected)
                Case 6
                    Ck_Menu = DataGridView7.GetCellCount(DataGridViewElementStates.Selected)
                Case 7
                    Ck_Menu = DataGridView_matching.GetCellCount(DataGridViewElementStates.Selected)
            End Select
            If Ck_Menu > 0 Then
                行追加ToolStripMenuItem.Enabled = True
                行コピーToolStripMenuItem.Enabled = True
                行貼付ToolStripMenuItem.Enabled = True
                行削除ToolStripMenuItem.Enabled = True
            Else
                行追加ToolStripMenuItem.Enabled = False
                行コピーToolStripMenuItem.Enabled = False
                行貼付ToolStripMenuItem.Enabled = False
                行削除ToolStripMenuItem.Enabled = False
            End If
            ' The menu is shown even when all four items are disabled.
            ContextMenuStrip.Show(location)
        End If
    End Sub

    ''' <summary>
    ''' For tabs 0 to 6 the current position goes to Grid_Cell_X and Grid_Cell_Y, which Set_ListBox
    ''' and DataGridView_CellEndEdit read later, and the list box is rebuilt. Tab 7 has its own pair
    ''' of fields and no list box.
    ''' </summary>
    Private Sub DataGridView_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter, DataGridView2.CellEnter, DataGridView3.CellEnter, DataGridView4.CellEnter, DataGridView5.CellEnter, DataGridView6.CellEnter, DataGridView7.CellEnter, DataGridView_matching.CellEnter
        Dim tab_No As Integer

        tab_No = TabPage.SelectedIndex
        Select Case tab_No
            Case Is < 0, Is > tab_n 'エラー
                Exit Sub
        End Select
        Select Case tab_No
            Case 0 'タブ１または見出し 
                ' CurrentCellAddress is read from the grid of the selected tab, not from sender. X
                ' is the column index and Y is the row index of that grid's current cell.
                Grid_Cell_X = DataGridView1.CurrentCellAddress.X   '選択セルのColumnIndex
                Grid_Cell_Y = DataGridView1.CurrentCellAddress.Y
                Set_ListBox()
            Case 1
                Grid_Cell_X = DataGridView2.CurrentCellAddress.X   '選択セルのColumnIndex
                Grid_Cell_Y = DataGridView2.CurrentCellAddress.Y
                Set_ListBox()
            Case 2
                Grid_Cell_X = DataGridView3.CurrentCellAddress.X   '選択セルのColumnIndex
                Grid_Cell_Y = DataGridView3.CurrentCellAddress.Y
                Set_ListBox()
            Case 3
                Grid_Cell_X = DataGridView4.CurrentCellAddress.X   '選択セルのColumnIndex
                Grid_Cell_Y = DataGridView4.CurrentCellAddress.Y
                Set_ListBox()
            Case 4
                Grid_Cell_X = DataGridView5.CurrentCellAddress.X   '選択セルのColumnIndex
                Grid_Cell_Y = DataGridView5.CurrentCellAddress.Y
                Set_ListBox()
            Case 5
                Grid_Cell_X = DataGridView6.CurrentCellAddress.X   '選択セルのColumnIndex
                Grid_Cell_Y = DataGridView6.CurrentCellAddress.Y
                Set_ListBox()
            Case 6
                Grid_Cell_X = DataGridView7.CurrentCellAddress.X   '選択セルのColumnIndex
                Grid_Cell_Y = DataGridView7.CurrentCellAddress.Y
                Set_ListBox()
            ' The matching grid writes to separate fields, so its position does not replace the
            ' row that DataGridView_CellEndEdit uses for tabs 0 to 6. Set_ListBox is not called
            ' for this tab.
            Case 7 'タブ８、対応表
                Grid_matching_Cell_X = DataGridView_matching.CurrentCellAddress.X   '選択セルのColumnIndex
                Grid_matching_Cell_Y = DataGridView_matching.CurrentCellAddress.Y
        End Select
    End Sub

    ''' <summary>
    ''' Runs after a cell edit on tabs 0 to 6; DataGridView_matching is not in the handler list.
    ''' Column 3 of the row held in Grid_Cell_Y is rewritten with one decimal place, then
    ''' Calc_Keisan, Set_Color and Put_Data run.
    ''' </summary>
    Private Sub DataGridView_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit, DataGridView2.CellEndEdit, DataGridView3.CellEndEdit, DataGridView4.CellEndEdit, DataGridView5.CellEndEdit, DataGridView6.CellEndEdit, DataGridView7.CellEndEdit
        ' The helper receives the grid, the event arguments and this handler's own address. When
        ' it returns True, the rest of the handler is skipped.
        If Edit_On_New_Row(CType(sender, DataGridView), e, AddressOf DataGridView_CellEndEdit) Then Exit Sub
        'セル編集確定後に発生する。
        Select Case TabPage.SelectedIndex
            Case 0
                ' The row comes from Grid_Cell_Y, set by DataGridView_CellEnter, not from
                ' e.RowIndex. Blank or space-only values are left alone. Anything else goes
                ' through Val and Format: "12" becomes "12.0", "7x" becomes "7.0" and "abc"
                ' becomes "0.0".
                If Len(Trim(DataGridView1.Item(3, Grid_Cell_Y).Value)) > 0 Then
                    '%%%%ポタッ指摘回路数２桁%%%%
                    DataGridView1.Item(3, Grid_Cell_Y).Value = Format(Val(DataGridView1.Item(3, Grid_Cell_Y).Value), "0.0")
                End If
            Case 1
                If Len(Trim(DataGridView2.Item(3, Grid_Cell_Y).Value)) > 0 Then
                    '%%%%ポタッ指摘回路数２桁%%%%
                    DataGridView2.Item(3, Grid_Cell_Y).Value = Format(Val(DataGridView2.Item(3, Grid_Cell_Y).Value), "0.0")
                End If
            Case 2
                If Len(Trim(DataGridView3.Item(3, Grid_Cell_Y).Value)) > 0 Then
                    '%%%%ポタッ指摘回路数２桁%%%%
                    DataGridView3.Item(3, Grid_Cell_Y).Value = Format(Val(DataGridView3.Item(3, Grid_Cell_Y).Value), "0.0")
                End If
            Case 3
                If Len(Trim(DataGridView4.Item(3, Grid_Cell_Y).Value)) > 0 Then
                    '%%%%ポタッ指摘回路数２桁%%%%
                    DataGridView4.Item(3, Grid_Cell_Y).Value = Format(Val(DataGridView4.Item(3, Grid_Cell_Y).Value), "0.0")
                End If
            ' Tabs 4 to 6 apply the same one-decimal rule to column 3 as tabs 0 to 3.
            Case 4
                If Len(Trim(DataGridView5.Item(3, Grid_Cell_Y).Value)) > 0 Then
                    '%%%%エレ回数２桁%%%%
                    DataGridView5.Item(3, Grid_Cell_Y).Value = Format(Val(DataGridView5.Item(3, Grid_Cell_Y).Value), "0.0")
                End If
            Case 5
                If Len(Trim(DataGridView6.Item(3, Grid_Cell_Y).Value)) > 0 Then
                    '%%%%エレ回数２桁%%%%
                    DataGridView6.Item(3, Grid_Cell_Y).Value = Format(Val(DataGridView6.Item(3, Grid_Cell_Y).Value), "0.0")
                End If
            Case 6
                If Len(Trim(DataGridView7.Item(3, Grid_Cell_Y).Value)) > 0 Then
                    '%%%%エレ回数２桁%%%%
                    DataGridView7.Item(3, Grid_Cell_Y).Value = Format(Val(DataGridView7.Item(3, Grid_Cell_Y).Value), "0.0")
                End If
        End Select
        ' These three calls run after every edit, including edits outside column 3, in the order
        ' Calc_Keisan, Set_Color, Put_Data, as in Button_up_Click and Button_MakeSheet_Click.
        Call Calc_Keisan()
        Call Set_Color()
        Call Put_Data()

    End Sub

    ''' <summary>
    ''' Rebuilds the list box of the selected tab from Grid_Cell_X, so DataGridView_CellEnter must
    ''' set that field first. Columns 4 and 10 get the single entry "+". Columns other than 2, 4, 6,
    ''' 10 and 13 leave the list empty. Tab 7 has no case, so no list box is touched.
    ''' </summary>
    Private Sub Set_ListBox()
        Dim ii As Integer = 0
        Select Case TabPage.SelectedIndex
            ' Each tab case repeats the same column rules against its own list box, ListBox1 for
            ' tab 0 through ListBox7 for tab 6.
            Case 0
                ' Clearing first means that moving from a listed column to an unlisted one empties
                ' the box instead of keeping the old choices.
                ListBox1.Items.Clear()
                ' The loop bounds are inclusive, so mas_Tan_n, kig_n and han_n are last indexes,
                ' not counts. With kig_n = 2, three entries, kig_nam(0) to kig_nam(2), are added.
                ' Column 2 reads only index 0 of the second dimension of mas_Tan_nam.
                If Grid_Cell_X = 2 Then
                    '班 
                    For ii = 0 To mas_Tan_n
                        ListBox1.Items.Add(mas_Tan_nam(ii, 0))
                    Next
                ElseIf Grid_Cell_X = 4 Or Grid_Cell_X = 10 Then
                    '記号
                    ListBox1.Items.Add("+")
                ElseIf Grid_Cell_X = 6 Then
                    '記号
                    For ii = 0 To kig_n
                        ListBox1.Items.Add(kig_nam(ii))
                    Next
                ElseIf Grid_Cell_X = 13 Then
                    '班
                    For ii = 0 To han_n
                        ListBox1.Items.Add(han_nam(ii))
                    Next
                End If
            Case 1
                ListBox2.Items.Clear()
                If Grid_Cell_X = 2 Then
                    '班
                    For ii = 0 To mas_Tan_n
                        ListBox2.Items.Add(mas_Tan_nam(ii, 0))
                    Next
                ElseIf Grid_Cell_X = 4 Or Grid_Cell_X = 10 Then
                    '記号
                    ListBox2.Items.Add("+")
                ElseIf Grid_Cell_X = 6 Then
                    '記号
                    For ii = 0 To kig_n
                        ListBox2.Items.Add(kig_nam(ii))
                    Next
                ElseIf Grid_Cell_X = 13 Then
                    '班
                    For ii = 0 To han_n
                        ListBox2.Items.Add(han_nam(ii))
                    Next
                End If
            Case 2
                ListBox3.Items.Clear()
                If Grid_Cell_X = 2 Then
                    '班
                    For ii = 0 To mas_Tan_n
                        ListBox3.Items.Add(mas_Tan_nam(ii, 0))
                    Next
                ElseIf Grid_Cell_X = 4 Or Grid_Cell_X = 10 Then
                    '記号
                    ListBox3.Items.Add("+")
                ElseIf Grid_Cell_X = 6 Then
                    '記号
                    For ii = 0 To kig_n
                        ListBox3.Items.Add(kig_nam(ii))
                    Next
                ElseIf Grid_Cell_X = 13 Then
                    '班
                    For ii = 0 To han_n
                        ListBox3.Items.Add(han_nam(ii))
                    Next
                End If
            Case 3
                ListBox4.Items.Clear()
                If Grid_Cell_X = 2 Then
                    '班
                    For ii = 0 To mas_Tan_n
                        ListBox4.Items.Add(mas_Tan_nam(ii, 0))
                    Next
                ElseIf Grid_Cell_X = 4 Or Grid_Cell_X = 10 Then
                    '記号
                    ListBox4.Items.Add("+")
                ElseIf Grid_Cell_X = 6 Then
                    '記号
                    For ii = 0 To kig_n
                        ListBox4.Items.Add(kig_nam(ii))
                    Next
                ElseIf Grid_Cell_X = 13 Then
                    '班
                    For ii = 0 To han_n
                        ListBox4.Items.Add(han_nam(ii))
                    Next
                End If
            Case 4
                ListBox5.Items.Clear()
                If Grid_Cell_X = 2 Then
                    '班
                    For ii = 0 To mas_Tan_n
                        ListBox5.Items.Add(mas_Tan_nam(ii, 0))
                    Next
                ElseIf Grid_Cell_X = 4 Or Grid_Cell_X = 10 Then
                    '記号
                    ListBox5.Items.Add("+")
                ElseIf Grid_Cell_X = 6 Then
                    '記号
                    For ii = 0 To kig_n
                        ListBox5.Items.Add(kig_nam(ii))
                    Next
                ElseIf Grid_Cell_X = 13 Then
                    '班
                    For ii = 0 To han_n
                        ListBox5.Items.Add(han_nam(ii))
                    Next
                End If
            Case 5
                ListBox6.Items.Clear()
                If Grid_Cell_X = 2 Then
                    '班
                    For ii = 0 To mas_Tan_n
                        ListBox6.Items.Add(mas_Tan_nam(ii, 0))
                    Next
                ElseIf Grid_Cell_X = 4 Or Grid_Cell_X = 10 Then
                    '記号
                    ListBox6.Items.Add("+")
                ElseIf Grid_Cell_X = 6 Then
                    '記号
                    For ii = 0 To kig_n
                        ListBox6.Items.Add(kig_nam(ii))
                    Next
                ElseIf Grid_Cell_X = 13 Then
                    '班
                    For ii = 0 To han_n
                        ListBox6.Items.Add(han_nam(ii))
                    Next
                End If
            Case 6
                ListBox7.Items.Clear()
                If Grid_Cell_X = 2 Then
                    '班
                    For ii = 0 To mas_Tan_n
                        ListBox7.Items.Add(mas_Tan_nam(ii, 0))
                    Next
                ElseIf Grid_Cell_X = 4 Or Grid_Cell_X = 10 Then
                    '記号
                    ListBox7.Items.Add("+")
                ElseIf Grid_Cell_X = 6 Then
                    '記号
                    For ii = 0 To kig_n
                        ListBox7.Items.Add(kig_nam(ii))
                    Next
                ElseIf Grid_Cell_X = 13 Then
                    '班
                    For ii = 0 To han_n
                        ListBox7.Items.Add(han_nam(ii))
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Copies the clicked list entry into the current cell of the selected tab's grid. The cell
    ''' comes from CurrentCellAddress at click time, not from Grid_Cell_X and Grid_Cell_Y. This
    ''' handler does not itself call Calc_Keisan, Set_Color or Put_Data.
    ''' </summary>
    Private Sub ListBox_Click(sender As Object, e As EventArgs) Handles ListBox1.Click, ListBox2.Click, ListBox3.Click, ListBox4.Click, ListBox5.Click, ListBox6.Click, ListBox7.Click
        ' Starts at -1, so tab 7, which has no list box case, is treated like an empty selection
        ' and exits at the check below.
        Dim ix As Integer = -1
        Select Case TabPage.SelectedIndex
            Case 0
                ix = ListBox1.SelectedIndex
            Case 1
                ix = ListBox2.SelectedIndex
            Case 2
                ix = ListBox3.SelectedIndex
            Case 3
                ix = ListBox4.SelectedIndex
            Case 4
                ix = ListBox5.SelectedIndex
            Case 5
                ix = ListBox6.SelectedIndex
            Case 6
                ix = ListBox7.SelectedIndex
        End Select
        ' SelectedIndex is -1 when no entry is selected. This check stops the write below from
        ' indexing Items with -1.
        If ix < 0 Then Exit Sub
        Select Case TabPage.SelectedIndex
            Case 0
                ' Trim removes leading and trailing spaces before the value is stored, so an entry
                ' " A " goes into the cell as "A".
                DataGridView1.Item(DataGridView1.CurrentCellAddress.X, DataGridView1.CurrentCellAddress.Y).Value = Trim(ListBox1.Items(ListBox1.SelectedIndex))
            Case 1
                DataGridView2.Item(DataGridView2.CurrentCellAddress.X, DataGridView2.CurrentCellAddress.Y).Value = Trim(ListBox2.Items(ListBox2.SelectedIndex))
            Case 2
                DataGridView3.Item(DataGridView3.CurrentCellAddress.X, DataGridView3.CurrentCellAddress.Y).Value = Trim(ListBox3.Items(ListBox3.SelectedIndex))
            Case 3
                DataGridView4.Item(DataGridView4.CurrentCellAddress.X, DataGridView4.CurrentCellAddress.Y).Value = Trim(ListBox4.Items(ListBox4.SelectedIndex))
            Case 4
                DataGridView5.Item(DataGridView5.CurrentCellAddress.X, DataGridView5.CurrentCellAddress.Y).Value = Trim(ListBox5.Items(ListBox5.SelectedIndex))
            Case 5
                DataGridView6.Item(DataGridView6.CurrentCellAddress.X, DataGridView6.CurrentCellAddress.Y).Value = Trim(ListBox6.Items(ListBox6.SelectedIndex))
            Case 6
                DataGridView7.Item(DataGridView7.CurrentCellAddress.X, DataGridView7.CurrentCellAddress.Y).Value = Trim(ListBox7.Items(ListBox7.SelectedIndex))
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the data of the selected tab after two confirmations. Only Yes to both prompts sets
    ''' ck_mk. No or Cancel at either prompt shows the cancellation message and leaves the grids
    ''' unchanged.
    ''' </summary>
    Private Sub Button_MakeSheet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_MakeSheet.Click
        '### 作成 ############################################################################
        Dim tab_No As Integer = TabPage.SelectedIndex
        Dim Mdat As String
        Select Case tab_No
            Case Is < 0, Is > tab_n 'エラー
                Exit Sub
        End Select
        ' tab_Nam supplies the name shown in the prompts and passed to Clr_Data, so it needs an
        ' entry for every index from 0 to tab_n.
        Mdat = tab_Nam(tab_No)
        Dim ck_mk As Boolean = False
        smsg = "【" & Mdat & "データ】を新規作成します。" & vbCrLf & "よろしいですか？"
        ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' MessageBox.Show returns a DialogResult. DialogResult.Yes and MsgBoxResult.Yes both have
        ' the value 6, so comparing with MsgBoxResult.Yes matches a Yes click.
        If ans = MsgBoxResult.Yes Then
            ans1 = MessageBox.Show("表示データは上書きされます。" & vbCrLf & "実行しますか？", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If ans1 = MsgBoxResult.Yes Then
                ck_mk = True
            End If
        End If
        If ck_mk = False Then
            ans1 = MessageBox.Show("【" & Mdat & "データ】新規作成を中止します。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            ' Clr_Data receives the tab name and runs before Make_Data. Calc_Keisan, Set_Color and
            ' Put_Data then follow in the same order as after a cell edit. Among these methods,
            ' only this button calls Put_Data_matchi.
            Call Clr_Data(Mdat)

            Call Make_Data()
            Call Calc_Keisan()
            Call Set_Color()

            Call Put_Data()
            Call Put_Data_matchi()

            ans = MessageBox.Show("【" & Mdat & "データ】を作成しました。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected rows of the current grid up by one. Cell values are copied into two
    ''' buffers: selected rows into sDat, all other rows into eDat_1. They are written back with the
    ''' selected block one row above the first selected row, and the row that was there placed after
    ''' the block. Only values move; the row objects stay put, and their Selected flags are
    ''' rewritten to follow the block.
    ''' </summary>
    Private Sub Button_up_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_up.Click
        '###########################################################
        '上へ
        '###########################################################
        Dim tab_No As Integer = TabPage.SelectedIndex
        Select Case tab_No
            Case Is < 0, Is > tab_n 'エラー
                Exit Sub
        End Select
        Dim jj As Integer
        Dim ii As Integer = 0
        ' sRows and eRows hold last indexes (count minus 1) and eCells is the last column index,
        ' so every loop below runs To these values inclusively.
        Dim sRows As Integer = 0    '処理行数(選択行)
        Dim eRows As Integer = 0    '処理行数(既存行) 
        Dim eCells As Integer = 0   '処理列数
        Dim iRows As Integer = 0
        Dim iCells As Integer = 0
        Dim ik_Row As Integer = -1
        Dim sec_select As Boolean = False
        ' Declared while eCells and sRows are still 0, so this is a 1 by 1 array until it is
        ' resized once the real counts are known.
        Dim sDat(eCells, sRows) As String
        Select Case tab_No
            Case 0
                eRows = DataGridView1.RowCount - 1
                ' Grid_Col_n is the last column index for every tab, so each grid needs at least
                ' Grid_Col_n + 1 columns.
                eCells = Grid_Col_n
                ' Counts rows whose Selected state is set. With no selected rows the result is -1,
                ' and the check below stops the method.
                sRows = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 1
                eRows = DataGridView2.RowCount - 1
                eCells = Grid_Col_n
                sRows = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 2
                eRows = DataGridView3.RowCount - 1
                eCells = Grid_Col_n
                sRows = DataGridView3.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 3
                eRows = DataGridView4.RowCount - 1
                eCells = Grid_Col_n
                sRows = DataGridView4.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 4
                eRows = DataGridView5.RowCount - 1
                eCells = Grid_Col_n
                sRows = DataGridView5.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 5
                eRows = DataGridView6.RowCount - 1
                eCells = Grid_Col_n
                sRows = DataGridView6.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
            Case 6
                eRows = DataGridView7.RowCount - 1
                eCells = Grid_Col_n
                sRows = DataGridView7.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
        End Select
        If sRows < 0 Then
            smsg = "<選択行がありません>"
            ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        '先頭行が選択されていればエラー
        For ii = 0 To eRows
            ' Only index 0 is examined, because ii = 1 reaches Exit For. If the first row is
            ' selected the block has nowhere to go, so the method stops before any value changes.
            If ii = 0 Then
                Select Case tab_No
                    Case 0
                        sec_select = DataGridView1.Rows(ii).Selected
                    Case 1
                        sec_select = DataGridView2.Rows(ii).Selected
                    Case 2
                        sec_select = DataGridView3.Rows(ii).Selected
                    Case 3
                        sec_select = DataGridView4.Rows(ii).Selected
                    Case 4
                        sec_select = DataGridView5.Rows(ii).Selected
                    Case 5
                        sec_select = DataGridView6.Rows(ii).Selected
                    Case 6
                        sec_select = DataGridView7.Rows(ii).Selected
                End Select
                If sec_select = True Then
                    smsg = "<これより上には移動できません>"
                    ans = MessageBox.Show(smsg, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else
                Exit For
            End If
        Next
        '上の行 (先頭行は範囲選択の方向により含まれないことがある)**
        ReDim sDat(eCells, sRows)
        ' eDat_1 is sized for all rows, but only unselected rows are stored in it, packed from
        ' index 0 in grid order.
        Dim eDat_1(eCells, eRows) As String
        For ii = 0 To eRows
            Select Case tab_No
                Case 0
                    sec_select = DataGridView1.Rows(ii).Selected
                Case 1
                    sec_select = DataGridView2.Rows(ii).Selected
                Case 2
                    sec_select = DataGridView3.Rows(ii).Selected
                Case 3
                    sec_select = DataGridView4.Rows(ii).Selected
                Case 4
                    sec_select = DataGridView5.Rows(ii).Selected
                Case 5
                    sec_select = DataGridView6.Rows(ii).Selected
                Case 6
                    sec_select = DataGridView7.Rows(ii).Selected
            End Select
            ' ik_Row keeps the index of the first selected row met from the top. Selected rows are
            ' stored one after another in sDat in that same order.
            If sec_select = True Then
                '範囲選択の時、複数行を選択しても表示開始行は選択される
                If ik_Row < 0 Then ik_Row = ii
                For jj = 0 To eCells
                    Dim sDat_d As String = ""
                    Select Case tab_No
                        Case 0
                            sDat_d = DataGridView1(jj, ii).Value
                        Case 1
                            sDat_d = DataGridView2(jj, ii).Value
                        Case 2
                            sDat_d = DataGridView3(jj, ii).Value
                        Case 3
                            sDat_d = DataGridView4(jj, ii).Value
                        Case 4
                            sDat_d = DataGridView5(jj, ii).Value
                        Case 5
                            sDat_d = DataGridView6(jj, ii).Value
                        Case 6
                            sDat_d = DataGridView7(jj, ii).Value
                    End Select
                    ' sDat(column, n) holds the nth selected row, and each cell value is converted
                    ' to String as it is stored.
                    sDat(jj, iRows) = sDat_d
                Next
                iRows = iRows + 1
            Else '１行コピー
                For jj = 0 To eCells
                    Dim eDat_1_d As String = ""
                    Select Case tab_No
                        Case 0
                            eDat_1_d = DataGridView1(jj, ii).Value
                        Case 1
                            eDat_1_d = DataGridView2(jj, ii).Value
                        Case 2
                            eDat_1_d = DataGridView3(jj, ii).Value
                        Case 3
                            eDat_1_d = DataGridView4(jj, ii).Value
                        Case 4
                            eDat_1_d = DataGridView5(jj, ii).Value
                        Case 5
                            eDat_1_d = DataGridView6(jj, ii).Value
                        Case 6
                            eDat_1_d = DataGridView7(jj, ii).Value
                    End Select
                    ' Unselected rows are packed into eDat_1 by iCells, so gaps left by selected
                    ' rows close up.
                    eDat_1(jj, iCells) = eDat_1_d
                Next
                iCells = iCells + 1
            End If
        Next
        '上の項目を順に並び替え
        'iRow(アクティブセルは8行目なので、7行目)から順に格納
        iRows = 0
        iCells = 0
        For ii = 0 To eRows
            ' Worked example: rows A, B, C, D, E with C and D selected give ik_Row = 2, sDat = C,
            ' D and eDat_1 = A, B, E. At ii = 0, A is written back in place. At ii = 1 the block
            ' writes C and D to rows 1 and 2, ii becomes 3, and B is written there. E goes back to
            ' row 4, giving A, C, D, B, E with rows 1 and 2 selected.
            If ii = ik_Row - 1 Then
                '選択された行を先頭にRetuenで移動する
                For iRows = 0 To sRows
                    ' ii is advanced inside the outer For ii loop, so after the block it points at
                    ' the row just below it, where the next row from eDat_1 is written. Selected
                    ' rows that were not next to each other are gathered into one block: selecting
                    ' B and D in A to E gives B, D, A, C, E.
                    For jj = 0 To eCells
                        Select Case tab_No
                            Case 0
                                DataGridView1.Item(jj, ii).Value = sDat(jj, iRows)
                                DataGridView1.Rows(ii).Selected = True
                            Case 1
                                DataGridView2.Item(jj, ii).Value = sDat(jj, iRows)
                                DataGridView2.Rows(ii).Selected = True
                            Case 2
                                DataGridView3.Item(jj, ii).Value = sDat(jj, iRows)
                                DataGridView3.Rows(ii).Selected = True
                            Case 3
                                DataGridView4.Item(jj, ii).Value = sDat(jj, iRows)
                                DataGridView4.Rows(ii).Selected = True
                            Case 4
                                DataGridView5.Item(jj, ii).Value = sDat(jj, iRows)
                                DataGridView5.Rows(ii).Selected = True
                            Case 5
                                DataGridView6.Item(jj, ii).Value = sDat(jj, iRows)
                                DataGridView6.Rows(ii).Selected = True
                            Case 6
                                DataGridView7.Item(jj, ii).Value = sDat(jj, iRows)
                                DataGridView7.Rows(ii).Selected = True
                        End Select
                    Next
                    ii = ii + 1
                Next
            End If
            For jj = 0 To eCells
                Select Case tab_No
                    Case 0
                        DataGridView1.Item(jj, ii).Value = eDat_1(jj, iCells)
                    Case 1
                        DataGridView2.Item(jj, ii).Value = eDat_1(jj, iCells)
                    Case 2
                        DataGridView3.Item(jj, ii).Value = eDat_1(jj, iCells)
                    Case 3
                        DataGridView4.Item(jj, ii).Value = eDat_1(jj, iCells)
                    Case 4
                        DataGridView5.Item(jj, ii).Value = eDat_1(jj, iCells)
                    Case 5
                        DataGridView6.Item(jj, ii).Value = eDat_1(jj, iCells)
                    Case 6
                        DataGridView7.Item(jj, ii).Value = eDat_1(jj, iCells)
                End Select
            Next
            iCells = iCells + 1
            ' Each row written from eDat_1 is deselected, while rows filled from sDat were marked
            ' selected above, so clicking again moves the same block up once more.
            Select Case tab_No
                Case 0
                    DataGridView1.Rows(ii).Selected = False
                Case 1
                    DataGridView2.Rows(ii).Selected = False
                Case 2
                    DataGridView3.Rows(ii).Selected = False
                Case 3
                    DataGridView4.Rows(ii).Selected = False
                Case 4
                    DataGridView5.Rows(ii).Selected = False
                Case 5
                    DataGridView6.Rows(ii).Selected = False
                Case 6
                    DataGridView7.Rows(ii).Selected = False
            End Select
        Next
        ' The grid values were changed directly in code, so the same calculation, colour and save
        ' calls as after a cell edit are made once at the end.
        Call Calc_Keisan()    '計算式
        Call Set_Color()      '色
        Call Put_Data()       'データ退避
    End Sub

End Class
