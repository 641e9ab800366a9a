' Drives the master-data menus and the grid's copy context menu on the main form. Each
' DropDownOpened handler first clears some item check marks, then ticks each master item whose
' data file under Data_Dir exists and is not empty, so the marks show which masters hold data.
' Each Click handler refuses to open its master editor when any selected row is the grid's last
' row, and otherwise shows the editor form without blocking. Copy writes a path to a temporary
' file in the current directory, and right-click enables paste only while that same file is
' non-empty.
Partial Friend Class Form_Es_Pro_2017
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every time the menu drops down, so the check marks follow files created or emptied
    ''' since the last open. 仕上部位 and 躯体部位 are not cleared first, but each is assigned below anyway.
    ''' </summary>
    Private Sub ToolStripMenuItem24_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.DropDownOpened
        Dim fname1 As String = ""
        Dim ext As Boolean = False

        工事区分ToolStripMenuItem.Checked = False
        工事種目ToolStripMenuItem.Checked = False
        部位名称ToolStripMenuItem.Checked = False
        代表単位ToolStripMenuItem.Checked = False
        項目名称ToolStripMenuItem.Checked = False
        ToolStripMenuItem12.Checked = False

        fname1 = Data_Dir & "\mas_Koj_Kbn.dat"
        ' Dir$ gives an empty string for a missing file, so FileLen is only reached for an
        ' existing file and cannot fail for lack of it. Both single-line Ifs must hold before ext
        ' becomes True, so a zero-byte file leaves the item unchecked.
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        工事区分ToolStripMenuItem.Checked = ext

        fname1 = Data_Dir & "\mas_Koj_Syu.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        工事種目ToolStripMenuItem.Checked = ext

        fname1 = Data_Dir & "\mas_Bui_nam.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        仕上部位ToolStripMenuItem.Checked = ext

        fname1 = Data_Dir & "\mas_Bui_Nam_Kutai.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        躯体部位ToolStripMenuItem.Checked = ext

        fname1 = Data_Dir & "\mas_Tan_nam.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        代表単位ToolStripMenuItem.Checked = ext

        ' ext is cleared once, before the loop, and the loop never sets it back to False. The item
        ' is therefore ticked when any of the eight files for Add_kbn_nam(0) to Add_kbn_nam(7) is
        ' non-empty. For example, if only index 3's file has data, the item is still checked.
        ext = False
        For i As Integer = 0 To 7
            fname1 = Data_Dir & "\" & Add_kbn_nam(i) & "_mas_Kou_Nam.dat"
            If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        Next
        項目名称ToolStripMenuItem.Checked = ext

        '１２．積算項目まとめ順マスター整備 ---------------------------------------------------------------------------------------------------------------
        ext = False
        ' The four sort files share one flag, so a single non-empty file among them is enough to
        ' tick ToolStripMenuItem12. The checks keep running after a hit, but they cannot clear the
        ' flag.
        fname1 = Data_Dir & "\mas_Sort_matome.dat" : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        fname1 = Data_Dir & "\mas_Sort_koumoku.dat" : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        fname1 = Data_Dir & "\mas_Sort_tekiyou.dat" : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        fname1 = Data_Dir & "\mas_Sort_keisan.dat" : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True

        ToolStripMenuItem12.Checked = ext
    End Sub

    ''' <summary>
    ''' Shows the message and opens nothing if any selected row has index RowCount - 1, the grid's
    ''' last row. With no rows selected the loop never runs and the form opens. ans only receives
    ''' the OK result.
    ''' </summary>
    Private Sub 工事区分ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 工事区分ToolStripMenuItem.Click
        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Show is modeless, so the main form stays usable while the master editor is open.
        Form_Mas_Kojkbn.Show()
    End Sub

    Private Sub 工事種目ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 工事種目ToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' The same last-row guard as the 工事区分 handler precedes this modeless Show.
        Form_Mas_Kojsyu.Show()

    End Sub

    Private Sub 部位名称_仕上げ拾いToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕上部位ToolStripMenuItem.Click
        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        ' This item is ticked from mas_Bui_nam.dat in the drop-down handler.
        Form_Mas_Buinam.Show()
    End Sub

    Private Sub 部位名称_躯体ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 躯体部位ToolStripMenuItem.Click
        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' This item is ticked from mas_Bui_Nam_Kutai.dat.
        Form_Mas_Buinam_kutai.Show()
    End Sub

    Private Sub 代表単位ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 代表単位ToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' This item is ticked from mas_Tan_nam.dat.
        Form_Mas_Tannam.Show()
    End Sub

    Private Sub 項目名称ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 項目名称ToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' The editor opened here is the one whose check mark depends on the eight per-category
        ' _mas_Kou_Nam files.
        Form_Mas_Koumoku.Show()
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem12.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' The editor opened here is the one whose check mark depends on any of the four mas_Sort
        ' files.
        Form_Mas_Sort.Show()
    End Sub

    ''' <summary>
    ''' The check marks are cleared and reassigned in the same way as in the first drop-down
    ''' handler. 鉄筋ToolStripMenuItem is cleared but never set again here, so it always shows
    ''' unchecked after the menu opens. 鉄筋項目 and 鉄筋材種 get their own marks from separate files.
    ''' </summary>
    Private Sub コンクリート材料ToolStripMenuItem_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles コンクリート材料ToolStripMenuItem.DropDownOpened

        Dim fname1 As String = ""
        Dim ext As Boolean = False

        土工ToolStripMenuItem.Checked = False
        地業ToolStripMenuItem.Checked = False
        鉄筋ToolStripMenuItem.Checked = False
        ｺﾝｸﾘｰﾄToolStripMenuItem.Checked = False
        型枠ToolStripMenuItem1.Checked = False


        fname1 = Data_Dir & "\mas_Dokouji.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        土工ToolStripMenuItem.Checked = ext

        fname1 = Data_Dir & "\mas_Chigyou.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        地業ToolStripMenuItem.Checked = ext

        ' mas_SteelBar.dat controls 鉄筋項目, while mas_SteelBar_zai.dat below controls 鉄筋材種.
        fname1 = Data_Dir & "\mas_SteelBar.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        鉄筋項目ToolStripMenuItem.Checked = ext

        fname1 = Data_Dir & "\mas_SteelBar_zai.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        鉄筋材種ToolStripMenuItem.Checked = ext

        fname1 = Data_Dir & "\mas_Concrete.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        ｺﾝｸﾘｰﾄToolStripMenuItem.Checked = ext

        fname1 = Data_Dir & "\mas_Katawaku.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        型枠ToolStripMenuItem1.Checked = ext

    End Sub

    Private Sub 土工ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 土工ToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' The same last-row guard as the other master editors runs before this form is shown.
        Form_Mas_Dokouji.Show()
    End Sub

    Private Sub 地業ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 地業ToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' This editor's check mark comes from mas_Chigyou.dat.
        Form_Mas_Chigyou.Show()
    End Sub

    Private Sub 鉄筋材種ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 鉄筋材種ToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' This editor's check mark comes from mas_SteelBar_zai.dat.
        Form_Mas_Bar_Zai.Show()
    End Sub

    Private Sub 鉄筋項目ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 鉄筋項目ToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' This editor's check mark comes from mas_SteelBar.dat.
        Form_Mas_SteelBar.Show()
    End Sub

    Private Sub 鉄筋ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 鉄筋ToolStripMenuItem.Click

    End Sub

    Private Sub ｺﾝｸﾘｰﾄToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ｺﾝｸﾘｰﾄToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' This editor's check mark comes from mas_Concrete.dat.
        Form_Mas_Concrete.Show()
    End Sub

    Private Sub 型枠ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 型枠ToolStripMenuItem1.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' This editor's check mark comes from mas_Katawaku.dat.
        Form_Mas_Katawaku.Show()
    End Sub

    Private Sub 鉄骨ﾏｽﾀｰToolStripMenuItem_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles 鉄骨ﾏｽﾀｰToolStripMenuItem.DropDownOpened
        '*******************************************************************************************************************
        '   鉄骨ﾏｽﾀｰ　ドロップダウンオープン
        '*******************************************************************************************************************
        Dim fname1 As String = ""
        ' ext starts False, so when mas_koz_n is negative the loop body never runs and 鋼材ﾏｽﾀｰ
        ' stays unchecked.
        Dim ext As Boolean = False
        Dim i As Short

        鉄骨材種ToolStripMenuItem.Checked = False
        鋼材ﾏｽﾀｰToolStripMenuItem.Checked = False

        fname1 = Data_Dir & "\mas_Steel_Zsyu.dat"
        ext = False : If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True
        鉄骨材種ToolStripMenuItem.Checked = ext

        ' The bound is inclusive, so mas_koz_n + 1 names are tried from mas_koz_file. In a
        ' single-line If every colon-separated statement after Then belongs to the inner If, so
        ' Exit For runs only on a hit. Each iteration resets ext, and the loop stops at the first
        ' non-empty file, so the final ext is True exactly when some file holds data.
        For i = 0 To mas_koz_n
            fname1 = Data_Dir & "\" & mas_koz_file(i)
            ext = False
            If Len(Dir$(fname1)) > 0 Then If FileLen(fname1) > 0 Then ext = True : Exit For
        Next

        鋼材ﾏｽﾀｰToolStripMenuItem.Checked = ext

    End Sub

    Private Sub 鉄骨材種ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 鉄骨材種ToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' This editor's check mark comes from mas_Steel_Zsyu.dat.
        Form_Mas_Steel_Zsyu.Show()
    End Sub

    ''' <summary>
    ''' The drop-down handler never sets or clears this item's check mark.
    ''' </summary>
    Private Sub 鋼種ﾏｽﾀｰToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 鋼種ﾏｽﾀｰToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' The guard is the same as in the other handlers, and the form opens modeless.
        Form_Mas_Ste_Zai.Show()
    End Sub

    Private Sub 鋼材ﾏｽﾀｰToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 鋼材ﾏｽﾀｰToolStripMenuItem.Click

        Dim Row As System.Windows.Forms.DataGridViewRow
        For Each Row In DataGridView1.SelectedRows
            If DataGridView1.RowCount - 1 = Row.Index Then ' 現在の行が選択されたか調べる
                ans = MessageBox.Show("物件が選択されていません。", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' This editor's check mark comes from the mas_koz_file scan.
        Form_Mas_Steel_Kata.Show()
    End Sub
    ''' <summary>
    ''' The context menu opens only on a right-button release, and the paste item's state is decided
    ''' fresh on each release.
    ''' </summary>
    Private Sub DataGridView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp

        ' Integer division by &H100000 turns MouseButtons flags into small codes. Left (&H100000)
        ' becomes 1, Right (&H200000) becomes 2, and Middle (&H400000) becomes 4.
        Dim button As Short = eventArgs.Button \ &H100000
        ' The same scaling by &H10000 maps Keys.Control (&H20000) to 2, Shift to 1 and Alt to 4.
        Dim ctrl As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        '------------------------------------------------
        'button = 1:Left_Mouse,2:Rigjht_Mouse,4:Center_button (ctrl =2:Ctrl)
        '------------------------------------------------
        '   右クリック
        '------------------------------------------------
        If button = 2 Then

            Dim SIZE As Point
            ' MousePosition is in screen coordinates, which matches what
            ' ContextMenuStrip.Show(Point) expects.
            SIZE = MousePosition()

            ' This relative name resolves against the process's current directory, and it is the
            ' same name the Copy handler writes to. A change of current directory between copy and
            ' right-click would make paste appear empty.
            Dim Tmp_File_Copy_dir As String = "Data_Copy_element.tmp"
            Dim ext As Boolean = False
            ' As with the master files, an existing but zero-byte file counts as nothing copied.
            If Len(Dir$(Tmp_File_Copy_dir)) > 0 Then If FileLen(Tmp_File_Copy_dir) > 0 Then ext = True

            If ext Then
                貼付けToolStripMenuItem.Enabled = True
            Else
                貼付けToolStripMenuItem.Enabled = False
            End If
            ContextMenuStrip1.Show(SIZE)

        End If

    End Sub

    ''' <summary>
    ''' FileOpen in Output mode creates or truncates the file before the cell is checked. A blank
    ''' first-column value therefore leaves the file empty, which disables paste on the next
    ''' right-click. Output mode also discards any earlier copy.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        Dim temp_file_name As String = "Data_Copy_element.tmp"
        FileOpen(11, temp_file_name, OpenMode.Output)
        ' If reading the cell or writing fails, the Catch closes file number 11 before rethrowing
        ' so the number is freed. FileOpen sits outside the Try, so a failed open has nothing to
        ' close.
        Try

        ' CurrentCellAddress.Y is the current cell's row, so the value is taken from column 0 of
        ' the row holding focus. That row may differ from the selected rows. A value that is blank
        ' after Trim counts as empty.
        If Len(Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)) <= 0 Then
            smsg = "コピー元フォルダー名が空白です。処理中止"
            ans = MessageBox.Show(smsg, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FileClose(11)
        Else
            ' The value is trimmed and joined to the trimmed working-directory label with a
            ' backslash. For example, a label "W" and a cell "Job1" give "W\Job1".
            Dim Tmp_str As String = Trim(Label_Work_Dir.Text) & "\" & Trim(DataGridView1.Item(0, DataGridView1.CurrentCellAddress.Y).Value)
            ' PrintLine writes the path followed by a line break as the file's only line.
            PrintLine(11, Tmp_str)
            FileClose(11)
        End If
        Catch
            FileClose(11)
            Throw
        End Try
    End Sub

End Class
