Imports Es_Pro_2017.My

''' <summary>
''' The tests drive the real forms through their MyProject.Forms default instances and click buttons
''' and menu items with PerformClick, instead of calling form logic directly. They then check both
''' the grids and the pipe-separated .dat files the forms write under the TestFolder.
''' </summary>
Public Class CheckSheetAndUserTests
    ''' <summary>The sample building サンプル as the selected project, with the 改修 sheet open.</summary>
    Private Shared Function OpenSheet(ByRef t As TestFolder) As Form_Check_List2
        ' t is ByRef so the caller gets the TestFolder back for building file paths. The sample
        ' building is copied into the work folder before the main form is shown, so it is present
        ' when the 改修工事 menu item opens the sheet.
        t = New TestFolder("サンプル")
        TestFolder.CopyTree(Path.Combine(TestFolder.RepoRoot, "src", "Sample", "Work", "サンプル"), t.InWork("サンプル"))
        ' Started before any form is shown. Tests that need the prompt declined call it again with
        ' DialogResult.Cancel.
        Dialogs.Start()
        Dim m = MyProject.Forms.Form_Es_Pro_2017
        m.Show()
        ' DoEvents lets the main form finish showing before its menu item is clicked.
        Application.DoEvents()
        m.改修工事ToolStripMenuItem.PerformClick()
        ' The same default instance the menu click showed. Once it is closed, reading
        ' Form_Check_List2 again yields a new instance, which is why the tests reassign f after
        ' reopening.
        Return MyProject.Forms.Form_Check_List2
    End Function

    ''' <summary>
    ''' Called from Finally blocks, so a failed assertion still closes both default instances and
    ''' the next test gets fresh ones.
    ''' </summary>
    Private Shared Sub CloseAll()
        MyProject.Forms.Form_Check_List2.Close()
        MyProject.Forms.Form_Es_Pro_2017.Close()
    End Sub

    <Fact>
    Public Sub J83_Sheet_is_made_from_the_building_edited_moved_saved_and_reopened()
        Dim t As TestFolder = Nothing
        Dim f = OpenSheet(t)
        Try
            ' Button_MakeSheet acts on the selected tab (tab 0 here; tabs 4 and 7 in J84), so the
            ' tab is chosen first.
            f.TabPage.SelectedIndex = 0
            f.Button_MakeSheet.PerformClick()
            ' Making the sheet writes Check_List_改修.dat at once. Each row is a pipe-separated line
            ' of trade, group, item and unit.
            Dim saved = File.ReadAllText(t.InWork("サンプル", "Check_List_改修.dat"))
            Assert.Contains("直接仮設|基本項目|建築面積|m2|", saved)
            Assert.Contains("|延床面積|m2|", saved)
            Dim g = f.DataGridView1
            ' Column 1 holds the item name. Row 1's value is kept so the move can be checked by
            ' value rather than by index.
            Dim second = g.Item(1, 1).Value
            ' Clearing first makes row 1 the only selected row, so Button_up moves just that row.
            g.ClearSelection()
            g.Rows(1).Selected = True
            f.Button_up.PerformClick()
            Assert.Equal(second, g.Item(1, 0).Value)
            Ui.Type(g, 0, 4, "備考X")
            ' The remark is only asserted in the file after Close, so closing the form is where
            ' this edit reaches the file.
            f.Close()
            Assert.Contains("備考X", File.ReadAllText(t.InWork("サンプル", "Check_List_改修.dat")))
            ' The reopened form must show both the moved order and the remark, read back from the
            ' saved file.
            MyProject.Forms.Form_Es_Pro_2017.改修工事ToolStripMenuItem.PerformClick()
            f = MyProject.Forms.Form_Check_List2
            Assert.Equal(second, f.DataGridView1.Item(1, 0).Value)
            Assert.Equal("備考X", f.DataGridView1.Item(4, 0).Value)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J83_A_工事区分_picked_again_by_way_of_the_blank_one_shows_its_own_sheet()
        Dim t As TestFolder = Nothing
        ' The sheet is closed at once: OpenSheet is only needed for the folder and main form, and
        ' mas_Koj_Kbn.dat must be rewritten before the next open reads it.
        OpenSheet(t).Close()
        ' The combo's entries come from this file, so the blank entry sits at index 0 and 別途 after
        ' it.
        File.WriteAllLines(t.InWork("サンプル", "mas_Koj_Kbn.dat"), {"|||", "別途|||"})
        MyProject.Forms.Form_Es_Pro_2017.改修工事ToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.Form_Check_List2
        Try
            f.ComboBox_koujikubun.SelectedIndex = f.ComboBox_koujikubun.Items.IndexOf("別途")
            f.TabPage.SelectedIndex = 0
            f.Button_MakeSheet.PerformClick()
            ' 別途 → blank (no sheet yet) → 別途, as a user picks them.
            f.ComboBox_koujikubun.SelectedIndex = 0
            ' With the blank entry the grid holds only the new-row placeholder, so the count
            ' excluding IsNewRow is 0.
            Assert.Equal(0, f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            f.ComboBox_koujikubun.SelectedIndex = f.ComboBox_koujikubun.Items.IndexOf("別途")
            ' Picking 別途 again must reload its saved sheet, whose first item is 建築面積, rather than
            ' keep the empty grid.
            Assert.Equal("建築面積", f.DataGridView1.Item(1, 0).Value)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J84_Sheet_quantity_is_read_from_the_summary_through_the_matching()
        Dim t As TestFolder = Nothing
        Dim f = OpenSheet(t)
        Try
            f.TabPage.SelectedIndex = 0
            ' The 直接仮設 sheet is made first. Its 建築面積 row is what heads the matching line asserted
            ' below.
            f.Button_MakeSheet.PerformClick()
            ' 総合まとめ of a batch run: part|item|spec|quantity|unit.
            File.WriteAllLines(t.InWork("サンプル", "Temp", "防水_Sort.dat"), {"屋上|ｱｽﾌｧﾙﾄ防水||1,250,000.5|m2|||"})
            ' Tab 7 is the matching tab. With ComboBox_matchi set to 直接仮設, MakeSheet builds that
            ' trade's matching sheet.
            f.TabPage.SelectedIndex = 7
            f.ComboBox_matchi.Text = "直接仮設"
            f.Button_MakeSheet.PerformClick()
            f.ComboBox_sougou.Text = "防水"
            ' Setting CurrentCell on both grids picks matching row 0 and summary row 0 as the pair
            ' Button_sougou links.
            f.DataGridView_matching.CurrentCell = f.DataGridView_matching.Item(0, 0)
            f.DataGridView_sougou.CurrentCell = f.DataGridView_sougou.Item(0, 0)
            f.Button_sougou.PerformClick()
            ' The matching file keeps the summary quantity exactly as written, 1,250,000.5, and is
            ' saved at once.
            Assert.Contains("マッチング|基本項目|建築面積|m2|防水|屋上|ｱｽﾌｧﾙﾄ防水||m2|1,250,000.5|",
                            File.ReadAllText(t.InWork("サンプル", "Check_List_改修_matchi_直接仮設.dat")))
            f.TabPage.SelectedIndex = 0
            Application.DoEvents()
            ' DoEvents lets the tab change be processed before Button_matchi copies the matched
            ' quantity into the sheet.
            f.Button_matchi.PerformClick()
            ' 1,250,000.5 arrives as 1250000.5: the separators are dropped and the decimal is
            ' kept, and the same value is rewritten into the sheet file.
            Assert.Equal("1250000.5", f.DataGridView1.Item(3, 0).Value)
            Assert.Contains("直接仮設|基本項目|建築面積|m2|1250000.5|", File.ReadAllText(t.InWork("サンプル", "Check_List_改修.dat")))
            f.TabPage.SelectedIndex = 7
            ' A part the summary no longer holds shows ****.
            File.WriteAllLines(t.InWork("サンプル", "Temp", "防水_Sort.dat"), {"庇|ｱｽﾌｧﾙﾄ防水||10.0|m2|||"})
            ' Switching to another trade and back reloads the 直接仮設 matching sheet against the
            ' rewritten summary. Row 0 is matched to 屋上, which is no longer in the summary, so
            ' column 8 shows ****.
            f.ComboBox_matchi.Text = "防水改修"
            f.ComboBox_matchi.Text = "直接仮設"
            Assert.Equal("****", f.DataGridView_matching.Item(8, 0).Value)
            ' The matching sheet of 内装改修（床） lists the floor rows.
            f.TabPage.SelectedIndex = 4
            f.Button_MakeSheet.PerformClick()
            f.TabPage.SelectedIndex = 7
            f.ComboBox_matchi.Text = "内装改修（床）"
            f.Button_MakeSheet.PerformClick()
            Assert.Equal("床張物撤去", f.DataGridView_matching.Item(1, 0).Value)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J85_Sheet_prints_on_A4_to_the_PDF_printer()
        Dim t As TestFolder = Nothing
        Dim f = OpenSheet(t)
        Try
            f.TabPage.SelectedIndex = 0
            f.Button_MakeSheet.PerformClick()
            Dim pdfs = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
            ' Files are counted before printing so a new PDF can be detected afterwards.
            Dim before = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0)
            Dim pages = 0
            AddHandler f.PrintDocument1.PrintPage, Sub() pages += 1
            ' The print dialog (Mono's CommonDialog form) is confirmed with OK, as a user does.
            Dim ok As New Timer With {.Interval = 50}
            AddHandler ok.Tick, Sub()
                                    ' ToList copies the matches first, because clicking OK closes
                                    ' a form and changes Application.OpenForms during the loop.
                                    For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "DialogForm").ToList()
                                        CType(d.AcceptButton, Button).PerformClick()
                                    Next
                                End Sub
            ok.Start()
            f.Button_prn.PerformClick()
            ' Stopped as soon as the click returns, so later dialogs are left alone.
            ok.Stop()
            Assert.True(Dialogs.Saw("チェックシートを出力します"))
            Assert.Equal("A4", f.PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
            Assert.True(pages > 0)
            Dim waited = 0
            ' The PDF file appears some time after printing. The loop polls up to 100 times at 100
            ' ms, about 10 seconds, before asserting.
            Do While waited < 100 AndAlso If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0) = before
                Threading.Thread.Sleep(100) : waited += 1
            Loop
            Assert.True(Directory.GetFiles(pdfs).Length > before)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J86_User_information_shows_the_program_date_machine_and_demo_mode()
        Dim t As New TestFolder("P")
        Dialogs.Start()
        Dim m = MyProject.Forms.Form_Es_Pro_2017
        m.Show()
        Application.DoEvents()
        Try
            m.ユーザー情報ToolStripMenuItem.PerformClick()
            Dim f = MyProject.Forms.Form_user_id
            ' The label is the executable's last-write time passed through CStr, so it follows the
            ' file date.
            Assert.Equal(CStr(File.GetLastWriteTime(Windows.Forms.Application.ExecutablePath)), f.Label_ver.Text)
            Assert.Equal(My.Computer.Name, f.Label_mePc.Text)
            Assert.Equal("非正規ﾕｰｻﾞｰ", f.Label_userNam.Text)
            Assert.Equal("躯体(RC/S)専用メニューは使用できません", f.Label_userMode.Text)
            Assert.False(m.管理者ﾒﾆｭｰToolStripMenuItem.Enabled)
        Finally
            MyProject.Forms.Form_user_id.Close()
            m.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Ui.Raise calls each Leave handler by name, because setting Text does not raise Leave. The
    ''' handlers run in the order a user tabbing through the fields triggers them, ending with
    ''' expirationDate_Leave after the PC name is typed into grid row 0.
    ''' </summary>
    Private Shared Sub AddUser(f As Form_user_information, id As String)
        f.userID.Text = id
        Ui.Raise(f, "userID_Leave", f.userID, EventArgs.Empty)
        f.userNam.Text = "試験" & id
        Ui.Raise(f, "userNam_Leave", f.userNam, EventArgs.Empty)
        Ui.Type(f.DataGridView1, 0, 0, "OTHER-PC")
        Ui.Raise(f, "expirationDate_Leave", f.expirationDate, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub J87_Admin_screen_adds_lists_and_deletes_users_in_their_stored_form()
        Dim t As New TestFolder()
        Dialogs.Start()
        Dim f = MyProject.Forms.Form_user_information
        f.Show()
        AddUser(f, "T01")
        AddUser(f, "T02")
        ' Index 1 is T02, the second user added.
        f.List_no.SelectedIndex = 1
        f.削除ToolStripMenuItem.PerformClick()
        Assert.True(Dialogs.Saw("< T02 >を削除します"))
        f.Close()
        ' T01 is still stored, yet neither its ID nor its PC name occurs as plain text in the
        ' file, while the reopened form shows both. So the form writes and reads them in a
        ' transformed form.
        Dim saved = File.ReadAllText(Path.Combine(t.Root, "user_information.dat"))
        Assert.DoesNotContain("T01", saved)
        Assert.DoesNotContain("OTHER-PC", saved)
        ' No userID_Ele_*.tmp working file may be left in the folder after closing.
        Assert.Empty(Directory.GetFiles(t.Root, "userID_Ele_*.tmp"))
        f = MyProject.Forms.Form_user_information
        f.Show()
        Try
            Assert.Equal({"T01        試験T01"}, f.List_no.Items.Cast(Of String)())
            f.List_no.SelectedIndex = 0
            Ui.Raise(f, "List_no_Click", f.List_no, EventArgs.Empty)
            Assert.Equal("試験T01", f.userNam.Text)
            Assert.Equal("OTHER-PC", f.DataGridView1.Item(0, 0).Value)
            ' Eleven characters, one past the 10-character limit in the message. The ID is
            ' rejected and no entry is added.
            f.userID.Text = "ABCDEFGHIJK"
            Ui.Raise(f, "userID_Leave", f.userID, EventArgs.Empty)
            Assert.True(Dialogs.Saw("半角10文字を超えています"))
            Assert.Equal(1, f.List_no.Items.Count)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J87_A_user_without_PC_names_shown_after_one_with_them_shows_none()
        Dim t As New TestFolder()
        Dialogs.Start()
        Dim f = MyProject.Forms.Form_user_information
        f.Show()
        Try
            AddUser(f, "T01")
            ' T02 gets an ID and name only: no PC name is typed and expirationDate_Leave is not
            ' raised.
            f.userID.Text = "T02"
            Ui.Raise(f, "userID_Leave", f.userID, EventArgs.Empty)
            f.userNam.Text = "試験T02"
            Ui.Raise(f, "userNam_Leave", f.userNam, EventArgs.Empty)
            ' T01 is shown first so the grid holds OTHER-PC. T02 must then clear it rather than
            ' keep T01's PC name.
            f.List_no.SelectedIndex = 0
            Ui.Raise(f, "List_no_Click", f.List_no, EventArgs.Empty)
            Assert.Equal("OTHER-PC", f.DataGridView1.Item(0, 0).Value)
            f.List_no.SelectedIndex = 1
            Ui.Raise(f, "List_no_Click", f.List_no, EventArgs.Empty)
            Assert.Equal("試験T02", f.userNam.Text)
            Assert.Null(f.DataGridView1.Item(0, 0).Value)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J83_J85_Moving_without_a_selection_and_a_declined_print_do_nothing()
        Dim t As TestFolder = Nothing
        Dim f = OpenSheet(t)
        Try
            f.Button_MakeSheet.PerformClick()
            Dim first = f.DataGridView1.Item(1, 0).Value
            ' With no row selected, Button_up reports <選択行がありません> and the order stays unchanged.
            f.DataGridView1.ClearSelection()
            f.Button_up.PerformClick()
            Assert.True(Dialogs.Saw("<選択行がありません>"))
            Assert.Equal(first, f.DataGridView1.Item(1, 0).Value)
            Dim pages = 0
            AddHandler f.PrintDocument1.PrintPage, Sub() pages += 1
            ' Restarting with Cancel declines the print prompt, so 出力を中止します is shown and no page
            ' is rendered.
            Dialogs.Start(DialogResult.Cancel)
            f.Button_prn.PerformClick()
            Assert.True(Dialogs.Saw("出力を中止します"))
            Assert.Equal(0, pages)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J83_A_数量_typed_into_the_blank_row_is_formatted_saved_and_totalled()
        Dim t As TestFolder = Nothing
        Dim f = OpenSheet(t)
        Try
            f.TabPage.SelectedIndex = 0
            f.Button_MakeSheet.PerformClick()
            ' 12 typed into the blank row shows as 12.0 and is there after reopening.
            Dim g = f.DataGridView1
            ' RowCount - 1 is the blank new row. Typing into it makes row n a data row, and a new
            ' blank row appears at n + 1.
            Dim n = g.RowCount - 1
            Ui.Type(g, n, 3, "12")
            Application.DoEvents()
            ' A typed 12 is reformatted with one decimal, 12.0.
            Assert.Equal("12.0", g.Item(3, n).Value)
            f.Close()
            MyProject.Forms.Form_Es_Pro_2017.改修工事ToolStripMenuItem.PerformClick()
            g = MyProject.Forms.Form_Check_List2.DataGridView1
            ' After closing and reopening, the same index still holds 12.0, so the typed row was
            ' saved in place.
            Assert.Equal("12.0", g.Item(3, n).Value)
            ' Marked +, it is summed into a 計 row typed into the blank row under it.
            Ui.Type(g, n, 4, "+")
            Ui.Type(g, n + 1, 1, "計")
            Application.DoEvents()
            Assert.Equal("12.0", g.Item(3, n + 1).Value)
        Finally
            CloseAll()
        End Try
    End Sub
End Class
