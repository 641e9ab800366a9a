' Formats the column layout of the seven category grids (DataGridView1 to DataGridView7) and of
' the matching and summary grids, owner-draws the tab headers, and keeps Button_MakeSheet and
' Button_matchi in step with the selected tab. Set_DataGrid_Format must run once before the grids
' are filled, because it replaces each grid's bound "ColumnN_auto" column with a combo column.
' Each time a tab header is drawn, TabPage_DrawItem paints it and then reads
' TabPage.SelectedIndex. Tab 7 goes to Check_Checksheet_Data and every other tab goes to
' Check_machi_Data, and Set_Color follows in both cases. Clr_Data empties grids by category name,
' matched against tab_Nam, or empties all of them.
Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

    ''まとめ
    'マッチング
    '総合マッチング


    Private Sub Set_DataGrid_Format()

        ''まとめ
        Dim i As Integer
        ' Under Mono a grid already on screen has its current cell in the new-entry row, and that
        ' row then keeps the cells it had before the column swap below, one short of Grid_Col_n +
        ' 1, so Put_Data fails on it. With no current cell the row is built anew after the swap.
        DataGridView1.CurrentCell = Nothing
        ' The loop is inclusive, so each category grid needs at least Grid_Col_n + 1 columns.
        ' Fixed sort and a centered header keep rows in the order they were loaded.
        For i = 0 To Grid_Col_n Step 1
            Me.DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Column indexes are hard-coded and identical in all seven category grids, so inserting or
        ' moving a column in the designer shifts every style below.
        Me.DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Columns 3 and 9 are right-aligned and tinted yellow on the next lines, and that pairing
        ' is repeated for each category grid.
        Me.DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.DataGridView1.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView1.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow

        ' Column 5 was centered above and also gets the cyan tint, so it keeps both settings.
        ' Column 11 is handled the same way.
        Me.DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan
        Me.DataGridView1.Columns(11).DefaultCellStyle.BackColor = Color.LightCyan

        ' The new combo column takes over the bound "Column1_auto" column, so the value keeps its
        ' data binding but is edited from a fixed list.
        Dim combo1 As New DataGridViewComboBoxColumn
        combo1.Items.Add("off")
        ' Bound values must be "off" or this empty item. Any other value is not in Items, and the
        ' combo cell then raises the grid's DataError event.
        combo1.Items.Add("")
        combo1.DataPropertyName = "Column1_auto"
        ' Insert at the old column's index pushes the old column one place right, so the combo
        ' ends up at that column's former position.
        Me.DataGridView1.Columns.Insert(Me.DataGridView1.Columns.Item("Column1_auto").Index, combo1)
        ' Removal by name happens only after the insert, because the insert reads the old column's
        ' index. After this step no "Column1_auto" column remains, so a second call would find
        ' nothing and fail on the lookup.
        Me.DataGridView1.Columns.Remove("Column1_auto")
        ' The name is set after the removal, and every category grid's combo is named "auto". The
        ' names do not clash because each combo lives in a different grid's collection.
        combo1.Name = "auto"
        ' Index 14 is read after the swap, and the swap leaves the column count unchanged. The
        ' combo column does not carry the header alignment set by the loop, because that setting
        ' belonged to the removed column.
        Me.DataGridView1.Columns(14).Width = 45

        ' DataGridView2 through DataGridView7 repeat DataGridView1's layout step by step, each
        ' with its own "ColumnN_auto" column, so a change to one block usually has to be made in
        ' all seven.
        For i = 0 To Grid_Col_n Step 1
            Me.DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView2.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Me.DataGridView2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView2.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView2.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView2.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView2.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView2.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView2.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView2.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView2.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView2.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.DataGridView2.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView2.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow

        Me.DataGridView2.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan
        Me.DataGridView2.Columns(11).DefaultCellStyle.BackColor = Color.LightCyan

        Dim combo2 As New DataGridViewComboBoxColumn
        combo2.Items.Add("off")
        combo2.Items.Add("")
        combo2.DataPropertyName = "Column2_auto"
        Me.DataGridView2.Columns.Insert(Me.DataGridView2.Columns.Item("Column2_auto").Index, combo2)
        Me.DataGridView2.Columns.Remove("Column2_auto")
        combo2.Name = "auto"
        Me.DataGridView2.Columns(14).Width = 45

        For i = 0 To Grid_Col_n Step 1
            Me.DataGridView3.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView3.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Me.DataGridView3.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView3.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView3.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView3.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView3.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView3.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView3.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView3.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView3.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView3.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.DataGridView3.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView3.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow

        Me.DataGridView3.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan
        Me.DataGridView3.Columns(11).DefaultCellStyle.BackColor = Color.LightCyan

        Dim combo3 As New DataGridViewComboBoxColumn
        combo3.Items.Add("off")
        combo3.Items.Add("")
        combo3.DataPropertyName = "Column3_auto"
        Me.DataGridView3.Columns.Insert(Me.DataGridView3.Columns.Item("Column3_auto").Index, combo3)
        Me.DataGridView3.Columns.Remove("Column3_auto")
        combo3.Name = "auto"
        Me.DataGridView3.Columns(14).Width = 45

        For i = 0 To Grid_Col_n Step 1
            Me.DataGridView4.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView4.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Me.DataGridView4.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView4.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView4.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView4.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView4.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView4.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView4.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView4.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView4.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView4.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.DataGridView4.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView4.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow

        Me.DataGridView4.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan
        Me.DataGridView4.Columns(11).DefaultCellStyle.BackColor = Color.LightCyan

        Dim combo4 As New DataGridViewComboBoxColumn
        combo4.Items.Add("off")
        combo4.Items.Add("")
        combo4.DataPropertyName = "Column4_auto"
        Me.DataGridView4.Columns.Insert(Me.DataGridView4.Columns.Item("Column4_auto").Index, combo4)
        Me.DataGridView4.Columns.Remove("Column4_auto")
        combo4.Name = "auto"
        Me.DataGridView4.Columns(14).Width = 45

        For i = 0 To Grid_Col_n Step 1
            Me.DataGridView5.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView5.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Me.DataGridView5.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView5.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView5.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView5.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView5.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView5.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView5.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView5.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView5.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView5.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.DataGridView5.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView5.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow

        Me.DataGridView5.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan
        Me.DataGridView5.Columns(11).DefaultCellStyle.BackColor = Color.LightCyan

        Dim combo5 As New DataGridViewComboBoxColumn
        combo5.Items.Add("off")
        combo5.Items.Add("")
        combo5.DataPropertyName = "Column5_auto"
        Me.DataGridView5.Columns.Insert(Me.DataGridView5.Columns.Item("Column5_auto").Index, combo5)
        Me.DataGridView5.Columns.Remove("Column5_auto")
        combo5.Name = "auto"
        Me.DataGridView5.Columns(14).Width = 45

        For i = 0 To Grid_Col_n Step 1
            Me.DataGridView6.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView6.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Me.DataGridView6.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView6.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView6.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView6.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView6.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView6.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView6.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView6.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView6.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView6.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.DataGridView6.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView6.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow

        Me.DataGridView6.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan
        Me.DataGridView6.Columns(11).DefaultCellStyle.BackColor = Color.LightCyan

        Dim combo6 As New DataGridViewComboBoxColumn
        combo6.Items.Add("off")
        combo6.Items.Add("")
        combo6.DataPropertyName = "Column6_auto"
        Me.DataGridView6.Columns.Insert(Me.DataGridView6.Columns.Item("Column6_auto").Index, combo6)
        Me.DataGridView6.Columns.Remove("Column6_auto")
        combo6.Name = "auto"
        Me.DataGridView6.Columns(14).Width = 45

        For i = 0 To Grid_Col_n Step 1
            Me.DataGridView7.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView7.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Me.DataGridView7.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView7.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView7.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView7.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView7.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView7.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView7.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView7.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Me.DataGridView7.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView7.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.DataGridView7.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView7.Columns(9).DefaultCellStyle.BackColor = Color.LightYellow

        Me.DataGridView7.Columns(5).DefaultCellStyle.BackColor = Color.LightCyan
        Me.DataGridView7.Columns(11).DefaultCellStyle.BackColor = Color.LightCyan

        Dim combo7 As New DataGridViewComboBoxColumn
        combo7.Items.Add("off")
        combo7.Items.Add("")
        combo7.DataPropertyName = "Column7_auto"
        Me.DataGridView7.Columns.Insert(Me.DataGridView7.Columns.Item("Column7_auto").Index, combo7)
        Me.DataGridView7.Columns.Remove("Column7_auto")
        combo7.Name = "auto"
        Me.DataGridView7.Columns(14).Width = 45

        ''マッチング
        For i = 0 To Grid_matching_Col_n Step 1
            ' The matching grid uses its own count, Grid_matching_Col_n, and its own column
            ' indexes, unrelated to the category layout.
            Me.DataGridView_matching.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_matching.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Me.DataGridView_matching.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView_matching.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Columns 8 and 9 are right-aligned, while column 7 above is centered.
        Me.DataGridView_matching.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView_matching.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Columns 3 to 7 are tinted yellow and column 8 gray, so the tinted block spans columns 3
        ' through 8.
        Me.DataGridView_matching.Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView_matching.Columns(4).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView_matching.Columns(5).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView_matching.Columns(6).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView_matching.Columns(7).DefaultCellStyle.BackColor = Color.LightYellow
        Me.DataGridView_matching.Columns(8).DefaultCellStyle.BackColor = Color.LightGray

        ''総合マッチング
        For i = 0 To Grid_sougou_Col_n Step 1
            ' The summary grid is bounded by Grid_sougou_Col_n, and it needs at least that many
            ' plus one columns.
            Me.DataGridView_sougou.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_sougou.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Me.DataGridView_sougou.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView_sougou.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Every summary column is tinted yellow first. The two lines below must come after this
        ' loop, or the loop would turn columns 5 and 6 back to yellow.
        For i = 0 To Grid_sougou_Col_n Step 1
            Me.DataGridView_sougou.Columns(i).DefaultCellStyle.BackColor = Color.LightYellow
        Next
        ' For example, column 4 ends yellow and centered, while column 5 ends gray and
        ' right-aligned.
        Me.DataGridView_sougou.Columns(5).DefaultCellStyle.BackColor = Color.LightGray
        Me.DataGridView_sougou.Columns(6).DefaultCellStyle.BackColor = Color.LightGray

    End Sub

    ''' <summary>
    ''' An owner-drawn TabControl raises DrawItem once for each tab it paints, so the button updates
    ''' below run several times per repaint. Each run reads SelectedIndex rather than e.Index, so
    ''' all runs give the same result.
    ''' </summary>
    Private Sub TabPage_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabPage.DrawItem

        ''タブコントロールを取得
        Dim tabctrl As System.Windows.Forms.TabControl = CType(sender, System.Windows.Forms.TabControl)
        ''タイトルを取得
        Dim strTitle As String = tabctrl.TabPages(e.Index).Text


        Dim brushTextColor As System.Drawing.Brush
        Dim brushBackColor As System.Drawing.Brush

        ' State is a bit set, and masking with Selected finds the selected tab even when other
        ' flags such as focus are also set.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            'タブが選択されているときの背景と文字の色を決定する
            brushTextColor = Brushes.DarkBlue
            ' The Brushes members are shared system brushes, so they are used here without being
            ' created or disposed.
            brushBackColor = Brushes.Yellow
        Else
            'タブが選択されていないときの背景と文字の色を決定する
            brushTextColor = Brushes.Gray
            brushBackColor = Brushes.WhiteSmoke
        End If

        'To make the text centered we need to set the string format flags appropriately.

        Dim nStrFormat As New System.Drawing.StringFormat()
        ' Centering on both axes inside e.Bounds puts the title in the middle of the painted
        ' rectangle.
        nStrFormat.Alignment = System.Drawing.StringAlignment.Center
        nStrFormat.LineAlignment = System.Drawing.StringAlignment.Center

        'タブの色で背景を塗りつぶし
        e.Graphics.FillRectangle(brushBackColor, e.Bounds)

        'タブのタイトルを表示
        e.Graphics.DrawString(strTitle, e.Font, brushTextColor, e.Bounds, nStrFormat)

        'TabPageプロパティのSelectedIndexプロパティが切り替わる前に現在のタブページインデックス取得 2011/06/02
        Select Case TabPage.SelectedIndex
            ' Tab 7 is the only tab that leads to the matching-sheet check. Button_matchi is
            ' always disabled here, whatever Check_Checksheet_Data decides for Button_MakeSheet.
            Case 7
                ' Check_Checksheet_Data checks SelectedIndex again itself, so it is also safe to
                ' call from places other than this handler.
                Check_Checksheet_Data()
                Button_matchi.Text = "**********"
                Button_matchi.Enabled = False

            Case Else
                ' The label uses SelectedIndex, so the text shows the selected tab's name.
                Button_MakeSheet.Text = tab_Nam(TabPage.SelectedIndex) & vbCrLf & "ﾁｪｯｸｼｰﾄ作成"
                Button_MakeSheet.Enabled = True

                ' This runs after Button_MakeSheet is set and decides Button_matchi from whether
                ' the tab's matching file exists and is not empty.
                Check_machi_Data()

        End Select
        ' Set_Color runs after both branches, on every draw of every tab.
        Call Set_Color()

    End Sub

    Private Sub Check_machi_Data()
        '読込するマッチングシート データカウント確認 2010/12/03

        Dim machi_file_neme As String
        Dim machi_file_name_row As String

        ' This guard mirrors the one in Check_Checksheet_Data, so the two methods never both act
        ' for the same tab.
        If TabPage.SelectedIndex = 7 Then Exit Sub

        ' Koj_Kbn_file and Koj_kind come from the shared form state and are read at each call, so
        ' the path follows their current values.
        machi_file_neme = Koj_Kbn_file
        ' The underscore is added only when there is a prefix. With Koj_Kbn_file = "X" and tab
        ' name T the path is Data_Dir\Check_List_<kind>_X_matchi_T.dat; with no prefix it is
        ' Data_Dir\Check_List_<kind>_matchi_T.dat.
        If Len(machi_file_neme) > 0 Then machi_file_neme = machi_file_neme & "_"

        machi_file_name_row = Data_Dir _
                            & "\Check_List_" & Koj_kind & "_" & machi_file_neme _
                            & "matchi_" & tab_Nam(TabPage.SelectedIndex) & ".dat"

        Dim Exist_Check As Boolean
        Exist_Check = False
        ' Dir returns an empty string when no normal file matches, so a length above zero means
        ' the file exists.
        If Len(Dir(machi_file_name_row, FileAttribute.Normal)) > 0 Then
            ' FileLen is reached only after Dir found the file, because FileLen on a missing path
            ' throws. A zero-byte file leaves Exist_Check False and the button disabled.
            If FileLen(machi_file_name_row) > 0 Then Exist_Check = True
        End If

        ' For example, tab name T with an existing non-empty file gives the two-line text "T" and
        ' 総合まとめ読込, and the button is enabled. A missing or empty file gives the asterisk text and
        ' a disabled button.
        If Exist_Check = True Then
            Me.Button_matchi.Text = tab_Nam(TabPage.SelectedIndex) & vbCrLf & "総合まとめ読込"
            Me.Button_matchi.Enabled = True
        Else
            Me.Button_matchi.Text = "**********"

            Me.Button_matchi.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Builds the matching-sheet button from the category chosen in ComboBox_matchi and whether
    ''' that category's grid holds rows. Runs only while tab 7 is selected.
    ''' </summary>
    Private Sub Check_Checksheet_Data()

        ' This returns at once on any tab except 7.
        If TabPage.SelectedIndex <> 7 Then Exit Sub

        Dim Check_str As String
        Check_str = Trim(Me.ComboBox_matchi.Text)

        ' A combo text that is empty or only spaces goes to the Else branch, which resets the
        ' buttons without checking any grid.
        If Len(Trim(Me.ComboBox_matchi.Text)) > 0 Then

            Dim Exist_Check As Boolean

            Exist_Check = False

            ' Each fixed category string selects exactly one grid. Text that matches none of them
            ' leaves Exist_Check False.
            If Trim(Me.ComboBox_matchi.Text) = "直接仮設" Then
                ' RowCount includes the grid's new-entry row, so subtracting one means at least
                ' one data row is needed. RowCount 2 gives 1, which is enabled, and RowCount 1
                ' gives 0, which is disabled.
                If Me.DataGridView1.RowCount - 1 > 0 Then
                    Exist_Check = True
                End If
            ElseIf Trim(Me.ComboBox_matchi.Text) = "防水改修" Then
                If Me.DataGridView2.RowCount - 1 > 0 Then
                    Exist_Check = True
                End If
            ElseIf Trim(Me.ComboBox_matchi.Text) = "外壁改修" Then
                If Me.DataGridView3.RowCount - 1 > 0 Then
                    Exist_Check = True
                End If
            ElseIf Trim(Me.ComboBox_matchi.Text) = "建具改修" Then
                If Me.DataGridView4.RowCount - 1 > 0 Then
                    Exist_Check = True
                End If
            ElseIf Trim(Me.ComboBox_matchi.Text) = "内装改修（床）" Then
                If Me.DataGridView5.RowCount - 1 > 0 Then
                    Exist_Check = True
                End If
            ElseIf Trim(Me.ComboBox_matchi.Text) = "内装改修（壁）" Then
                If Me.DataGridView6.RowCount - 1 > 0 Then
                    Exist_Check = True
                End If
            ElseIf Trim(Me.ComboBox_matchi.Text) = "内装改修（天井）" Then
                If Me.DataGridView7.RowCount - 1 > 0 Then
                    Exist_Check = True
                End If
            End If
            ' For example, a combo text naming a category whose grid holds data gives that text
            ' followed by ﾏｯﾁﾝｸﾞｼｰﾄ作成, and the button is enabled.
            If Exist_Check = True Then
                Me.Button_MakeSheet.Text = Trim(Me.ComboBox_matchi.Text) & vbCrLf & "ﾏｯﾁﾝｸﾞｼｰﾄ作成"
                Me.Button_MakeSheet.Enabled = True
            Else
                ' The same disabled text is shown both for an empty grid and for combo text that
                ' matches no category.
                Me.Button_MakeSheet.Text = "ﾁｪｯｸｼｰﾄがありません"
                Me.Button_MakeSheet.Enabled = False
            End If
        Else
            ' Button_matchi is only given new text here. It stays disabled because the tab-7
            ' branch of TabPage_DrawItem disables it.
            Me.Button_matchi.Text = "**********"
            Me.Button_MakeSheet.Text = "ﾏｯﾁﾝｸﾞｼｰﾄ作成"
            Me.Button_MakeSheet.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' moj is passed ByRef but never assigned, so the caller's string is not changed. A value that
    ''' matches no case clears nothing.
    ''' </summary>
    Private Sub Clr_Data(ByRef moj As String)
        Select Case moj

            ' The first grid is matched by a fixed string, while the rest are matched by tab_Nam
            ' entries read at call time. Select Case takes the first case that matches, so if two
            ' cases could match the same value, the earlier one wins.
            Case "直接仮設"
                Me.DataGridView1.Rows.Clear()
            Case tab_Nam(1)
                Me.DataGridView2.Rows.Clear()
            Case tab_Nam(2)
                Me.DataGridView3.Rows.Clear()
            Case tab_Nam(3)
                Me.DataGridView4.Rows.Clear()
            Case tab_Nam(4)
                Me.DataGridView5.Rows.Clear()
            Case tab_Nam(5)
                Me.DataGridView6.Rows.Clear()
            Case tab_Nam(6)
                Me.DataGridView7.Rows.Clear()

            ' The matching and summary grids are always cleared together under this one name.
            Case "マッチング"
                Me.DataGridView_matching.Rows.Clear()
                Me.DataGridView_sougou.Rows.Clear()

            ' "ALL" clears all nine grids. Only the rows are removed, so the column layout and
            ' combo columns from Set_DataGrid_Format stay in place.
            Case "ALL"
                Me.DataGridView1.Rows.Clear()
                Me.DataGridView2.Rows.Clear()
                Me.DataGridView3.Rows.Clear()
                Me.DataGridView4.Rows.Clear()
                Me.DataGridView5.Rows.Clear()
                Me.DataGridView6.Rows.Clear()
                Me.DataGridView7.Rows.Clear()
                Me.DataGridView_matching.Rows.Clear()
                Me.DataGridView_sougou.Rows.Clear()
        End Select
    End Sub

End Class
