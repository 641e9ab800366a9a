Imports Es_Pro_2017.My

' 演算/出力処理 (J57-J66): a project with one RC hand take-off line (a column) and one 内装 line,
' in two 工事区分, run through the form's own buttons.
Public Class OperationTests
    ''' <summary>
    ''' Builds project "P" with two 工事区分 in mas_Koj_Kbn.dat: a blank one and 別途. The ＲＣ hand
    ''' take-off holds two columns: C1 in the blank division, 0.6*0.6*3.5 = 1.26 m3, and C2 in 別途, 1
    ''' m3. The 内装 input has one counted room and one room marked ×. The folder is returned so each
    ''' test can read back what the run writes under P.
    ''' </summary>
    Private Shared Function Project() As TestFolder
        Dim t As New TestFolder("P")
        Dim p = t.InWork("P")
        ' The second row's 別途 matches the last field of C2's 区分番号 line, so C2's results get their
        ' own 別途_ files.
        File.WriteAllLines(Path.Combine(p, "mas_Koj_Kbn.dat"), {"|||", "別途|||"})
        File.WriteAllLines(Path.Combine(p, "ＲＣ_InputList.dat"), {"ＲＣ_Input.dat|○||※"})
        File.WriteAllLines(Path.Combine(p, "ＲＣ_Input.dat"), {
            "1|区分番号|1|柱|C1|||1||", "1|拾い|コンクリート|普通|Fc21|||㎥|0.6*0.6*3.5||1.26|1.26|2|||",
            "2|区分番号|2|柱|C2|||1|別途|", "2|拾い|コンクリート|普通|Fc21|||m3|1||1|1|2|||"})
        File.WriteAllLines(Path.Combine(p, "FukGou_List.dat"), {"床複合_1.dat|○|"})
        ' The composite itself goes to the common folder, not the project folder; FukGou_List.dat
        ' in the project only names it. Its OA床 header is what J57 looks for in 複合リスト.txt.
        File.WriteAllLines(Path.Combine(t.Common, "床複合_1.dat"), {"*複合|OA床|H100|m2", "|ﾀｲﾙｶｰﾍﾟｯﾄ|500角|m2"})
        File.WriteAllLines(Path.Combine(p, "内装_InputList.dat"), {"内装_Input.dat|○||※"})
        ' Room 1 has 倍数 2 and fixed variable W = 3.5. Its floor is 長辺 W*4 = 14 plus 短辺 2*2 = 4,
        ' and 18 * 2 gives the 36 that J57 and J58 expect.
        File.WriteAllLines(Path.Combine(p, "内装_Input.dat"), {
            "1|区分番号|1|事務室|1F|2||", "1|固定変数|W|3.5|||幅|",
            "1|部位|0|床|内装|ﾀｲﾙｶｰﾍﾟｯﾄ|500角|㎡|||||", "1|部位|0|||長辺|W*4|A|||", "1|部位|0|||短辺|2*2||||",
            "2|区分番号|2|×倉庫|1F|1||", "2|部位|0|床|内装|ﾀｲﾙｶｰﾍﾟｯﾄ|500角|m2|||||", "2|部位|0||||100||||"})
        Return t
    End Function

    Private Shared Function Open() As Form_Operation_execution
        ' Dialogs.Start comes before either form is shown, so the messages the form raises can be
        ' checked later through Dialogs.Saw.
        Dialogs.Start()
        MyProject.Forms.Form_Es_Pro_2017.Show()
        ' This is the My.Forms default instance. J65 relies on a second Open, after Shut, giving a
        ' form whose Load reads the saved settings again.
        Dim f = MyProject.Forms.Form_Operation_execution
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' With the demo notice of Load answered by the timer, Mono leaves the form disabled and ignores Close.
    Private Shared Sub Shut(f As Form)
        f.Enabled = True
        f.Close()
        ' J65 reads Kai_Page.dat straight after Shut, so the close handlers must have run by the
        ' time this returns.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Ticks c1, the pass RcCalcTests also ticks for ＲＣ alone, and c4, then presses 演算 by raising
    ''' its handler by name. Other boxes are left as they are, so the steel test ticks c2 first and
    ''' calls this.
    ''' </summary>
    Private Shared Function Run(f As Form_Operation_execution) As Form_Operation_execution
        f.CheckBox_c1.Checked = True
        f.CheckBox_c4.Checked = True
        Ui.Raise(f, "Button_OperationGo_Click", f.Button_OperationGo, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>
    ''' The 演算 run writes its Sort, 明細 and 集計 files to P's Temp folder; reports go to Output.
    ''' </summary>
    Private Shared Function Temp(t As TestFolder, name As String) As String
        Return File.ReadAllText(t.InWork("P", "Temp", name))
    End Function

    <Fact>
    Public Sub J57_Run_splits_by_工事区分_evaluates_hand_lines_and_sums_per_工種()
        Dim t = Project()
        Dim f = Run(Open())
        Try
            ' 内装: (3.5*4 + 2*2) * 倍数 2 = 36, ㎡ taken to m2; the ×倉庫 区分 is left out.
            Assert.Contains("床|ﾀｲﾙｶｰﾍﾟｯﾄ|500角|36.0|m2|36|内装", Temp(t, "内装_Sort.dat"))
            Assert.Contains("計＝", Temp(t, "内装_明細.txt"))
            ' RC column of the blank 工事区分 only; C2 goes to 別途, with its own files.
            Assert.Contains("柱|普通|Fc21|1.3|m3|1.26|ＲＣ", Temp(t, "コンクリート_Sort.dat"))
            ' C2's input unit m3 and C1's ㎥ both come out as m3. The fourth field is shown to one
            ' decimal: 1.26 becomes 1.3 and 1 becomes 1.0.
            Assert.Contains("柱|普通|Fc21|1.0|m3|1|ＲＣ", Temp(t, "別途_コンクリート_Sort.dat"))
            ' Neither 内装 区分 carries 別途, so that division gets no 内装 Sort file.
            Assert.False(File.Exists(t.InWork("P", "Temp", "別途_内装_内装_Sort.dat")))
            Dim sekisan = File.ReadAllText(t.InWork("P", "Output", "内装_積算書.txt"))
            Assert.Contains("内装 数量算出書", sekisan)
            Assert.Contains("● 内装", sekisan)
            Assert.Contains("OA床", File.ReadAllText(t.InWork("P", "Output", "複合リスト.txt")))
        Finally
            Shut(f)
            Application.DoEvents()
        End Try
    End Sub

    <Fact>
    Public Sub J57_No_tick_refuses_the_run()
        ' The project is still written out, so the missing Sort file shows that the run was
        ' refused, not that it had nothing to read.
        Dim t = Project()
        Dim f = Open()
        Try
            Ui.Raise(f, "Button_OperationGo_Click", f.Button_OperationGo, EventArgs.Empty)
            Assert.True(Dialogs.Saw("演算☑指定されたものがありません"))
            Assert.False(File.Exists(t.InWork("P", "Temp", "内装_内装_Sort.dat")))
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J58_Output_総合まとめ_screen_and_csv()
        Dim t = Project()
        Dim f = Run(Open())
        ' The text editor stub shows each file as a process whose name ends in xmessage. Ids taken
        ' before the output let only the newly started viewers be counted.
        Dim viewers = Function() Process.GetProcesses().Where(Function(x) x.ProcessName.EndsWith("xmessage")).ToList()
        Dim before = viewers().Select(Function(x) x.Id).ToList()
        Try
            ' 画面: the text editor of the settings (stubs/text-editor) shows the files.
            f.CheckBox_p0.Checked = True
            f.CheckBox_p4.Checked = True
            Ui.Raise(f, "Button_OutputGo_Click", f.Button_OutputGo, EventArgs.Empty)
            Dim matome = File.ReadAllText(t.InWork("P", "Output", "総合まとめ.txt"))
            Assert.Contains("● 内装", matome)
            Assert.Contains("ﾀｲﾙｶｰﾍﾟｯﾄ", matome)
            ' Gives the viewer processes time to start before they are listed.
            Threading.Thread.Sleep(1000)
            Dim shown = viewers().Where(Function(x) Not before.Contains(x.Id)).ToList()
            ' One viewer is expected for each of the two ticked outputs, p0 and p4. Killing them
            ' keeps later tests from counting them.
            Assert.Equal(2, shown.Count)
            shown.ForEach(Sub(x) x.Kill())
            ' p4 is set again for the CSV pass rather than relying on the state left by the first
            ' output.
            f.CheckBox_p4.Checked = True
            f.RadioButton_OutCsv.Checked = True
            Ui.Raise(f, "Button_OutputGo_Click", f.Button_OutputGo, EventArgs.Empty)
            Assert.Contains("36.0", File.ReadAllText(t.InWork("P", "Output", "内装_積算書.csv")))
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J58_A_byte_field_wider_than_the_line_takes_the_rest_of_it()
        ' A byte count past the end returns the whole string. With あ taking bytes 1 and 2, byte 3
        ' starts い, and length 10 runs to the end.
        Assert.Equal("ab", LeftB("ab", 5))
        Assert.Equal("い", MidB("あい", 3, 10))
    End Sub

    <Fact>
    Public Sub J58_Output_to_the_printer_lands_as_a_PDF()
        Dim t = Project()
        Dim f = Run(Open())
        ' cups-pdf writes its jobs into PDF under the user's home folder.
        Dim pdf = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' One second back, so a file stamped within the same second as the press still passes the
        ' time filter.
        Dim start = Date.Now.AddSeconds(-1)
        ' The print dialog's OK, as a user presses it.
        Dim ok As New Timer With {.Interval = 50}
        AddHandler ok.Tick, Sub()
                                ' A Windows Forms timer ticks on the UI thread, so it still fires
                                ' while the modal print dialog runs its own message loop.
                                For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "DialogForm").ToList()
                                    d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                Next
                            End Sub
        ok.Start()
        Try
            f.CheckBox_p4.Checked = True
            f.RadioButton_OutPrinter.Checked = True
            Ui.Raise(f, "Button_OutputGo_Click", f.Button_OutputGo, EventArgs.Empty)
            ' cups-pdf writes the job a moment later: the 積算書 of 内装 is a cover page and one page.
            Dim printed As String = ""
            ' At most 100 polls of 200 ms, about 20 seconds, for the job to appear.
            For n = 1 To 100
                Threading.Thread.Sleep(200)
                ' The folder may not exist until the first job, hence the empty fallback. Only
                ' PDFs written since start are read, so older jobs cannot satisfy the check.
                Dim jobs = If(Directory.Exists(pdf), Directory.GetFiles(pdf, "*.pdf").Where(Function(x) File.GetLastWriteTime(x) >= start), {})
                printed = String.Join("", jobs.Select(Function(x) File.ReadAllText(x, Text.Encoding.ASCII)))
                If printed.Contains("/Count 2") Then Exit For
            Next
            Assert.Contains("/Count 2", printed)
        Finally
            ok.Stop()
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J63_Breakdown_text_output_of_the_Sort_files()
        Dim t = Project()
        Dim f = Run(Open())
        Dim saved = Path.Combine(t.Root, "uchiwake.txt")
        ' The save dialog: the file name typed in, then 保存 (Save).
        Dim ok As New Timer With {.Interval = 100}
        AddHandler ok.Tick, Sub()
                                For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "DialogForm").ToList()
                                    ' Skips the combo box whose text holds a wildcard pattern and
                                    ' types the full path into the other one.
                                    d.Controls.OfType(Of ComboBox)().First(Function(c) Not c.Text.Contains("*")).Text = saved
                                    d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                Next
                            End Sub
        ok.Start()
        Try
            ' The breakdown is taken from the Sort files the earlier Run wrote, so the 内装 material
            ' appears in the saved text.
            Ui.Raise(f, "Button_Output_csv_Click", f.Button_Output_csv, EventArgs.Empty)
            Assert.Contains("ﾀｲﾙｶｰﾍﾟｯﾄ", File.ReadAllText(saved))
        Finally
            ok.Stop()
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J59_J62_Edit_tab_moves_rows_and_Sort更新_writes_the_order()
        Dim t = Project()
        Dim f = Run(Open())
        Try
            f.TabControl1.SelectedIndex = 1
            Ui.Raise(f, "TabControl1_Click", f.TabControl1, EventArgs.Empty)
            f.ListBox1.SelectedIndex = f.ListBox1.Items.IndexOf("コンクリート")
            Ui.Raise(f, "ListBox1_Click", f.ListBox1, EventArgs.Empty)
            Dim g = f.DataGridView11
            ' Inserts one empty row at index 0, above the 柱 row of C1.
            g.Rows.Insert(0, 1)
            ' Column 6 takes the 区分 and column 7 the formula; 2*3 is evaluated later to 6.
            g(0, 0).Value = "計算行" : g(6, 0).Value = "計算行" : g(7, 0).Value = "2*3"
            g.CurrentCell = g(0, 0)
            ' Moves the current row down one, so 柱 becomes row 0 and the new row becomes row 1.
            Ui.Raise(f, "Button_dn_Click", f.Button_dn, EventArgs.Empty)
            Assert.Equal("計算行", CStr(g(6, 1).Value))
            ' Ending the edit of the formula cell is what evaluates 2*3 into the quantity fields.
            Ui.Raise(f, "DataGridView11_CellEndEdit", g, Ui.Cell(g, 1, 7))
            Ui.Raise(f, "Button_Sort_Click", f.Button_Sort, EventArgs.Empty)
            Dim rows = File.ReadAllLines(t.InWork("P", "Temp", "コンクリート_Sort.dat"))
            Assert.StartsWith("柱|", rows(0))
            ' The Sort line follows the grid order. Field 3 holds 6.0 and fields 5 and 8 hold
            ' 6.00, around 区分 計算行 and formula 2*3.
            Assert.StartsWith("計算行|||6.0||6.00|計算行|2*3|6.00", rows(1))
        Finally
            Shut(f)
        End Try
    End Sub
    ''' <summary>
    ''' Setting SelectedIndex from code does not raise Click, so both clicks are raised by name, as
    ''' a user's would be. The grid is then filled for the 工種 picked in ListBox1.
    ''' </summary>
    Private Shared Function EditTab(f As Form_Operation_execution, ksy As String) As DataGridView
        f.TabControl1.SelectedIndex = 1
        Ui.Raise(f, "TabControl1_Click", f.TabControl1, EventArgs.Empty)
        f.ListBox1.SelectedIndex = f.ListBox1.Items.IndexOf(ksy)
        Ui.Raise(f, "ListBox1_Click", f.ListBox1, EventArgs.Empty)
        Return f.DataGridView11
    End Function

    <Fact>
    Public Sub J60_処分費_rows_from_発生材_rows()
        Project()
        Dim f = Run(Open())
        Try
            Dim g = EditTab(f, "コンクリート")
            ' The grid keeps a blank new row at the end, so Add places this row at index 1, just
            ' under the 柱 row.
            g.Rows.Add()
            g(1, 1).Value = "発生材" : g(2, 1).Value = "ｺﾝｸﾘｰﾄ殻" : g(6, 1).Value = "計算行"
            Ui.Raise(f, "Button_syobun_Click", f.Button_syobun, EventArgs.Empty)
            ' The 処分費 row is expected right below the 発生材 row, with its material and 区分 carried
            ' over.
            Assert.Equal({"処分費", "ｺﾝｸﾘｰﾄ殻", "計算行"}, {g(1, 2).Value, g(2, 2).Value, g(6, 2).Value})
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J59_A_工事区分_picked_again_by_way_of_the_blank_one_lists_its_own_工種()
        Project()
        Dim f = Run(Open())
        Try
            EditTab(f, "コンクリート")
            ' 別途 → blank → 別途, as a user picks them: 別途 holds only the C2 column.
            For Each kbn In {"別途", "", "別途"}
                f.ComboBox_sougou.SelectedIndex = f.ComboBox_sougou.Items.IndexOf(kbn)
            Next
            ' Picking 別途 a second time must list 別途's own 工種, not the blank division's; only C2's
            ' コンクリート is there.
            Assert.Equal({"コンクリート"}, f.ListBox1.Items.Cast(Of String)())
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J61_Adding_a_工種_makes_its_star_Sort_file()
        Dim t = Project()
        Dim f = Run(Open())
        Try
            EditTab(f, "コンクリート")
            f.ComboBox_kousyu.Text = "防水"
            Ui.Raise(f, "Button_kousyu_Click", f.Button_kousyu, EventArgs.Empty)
            ' A 工種 added here is listed with a leading ★, and its Sort file starts with a 新規追加
            ' row.
            Assert.Contains("★防水", f.ListBox1.Items.Cast(Of String)())
            Assert.StartsWith("新規追加|", Temp(t, "★防水_Sort.dat"))
            ' With a 工事区分 chosen, the name the list and 総合まとめ read: 別途_★防水.
            f.ComboBox_sougou.Text = "別途"
            f.ComboBox_kousyu.Text = "防水"
            Ui.Raise(f, "Button_kousyu_Click", f.Button_kousyu, EventArgs.Empty)
            Assert.StartsWith("新規追加|", Temp(t, "別途_★防水_Sort.dat"))
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J59_Rows_added_above_the_current_row_are_the_ones_filled()
        Project()
        Dim f = Run(Open())
        Try
            ' Mono keeps the current cell on the inserted row: 計算行, then a comment row above it.
            Dim g = EditTab(f, "コンクリート")
            g.CurrentCell = g(0, 0)
            ' Inserts a 計算行 above row 0, pushing 柱 to row 1.
            Ui.Raise(f, "計算行追加11ToolStripMenuItem_Click", f.計算行追加11ToolStripMenuItem, EventArgs.Empty)
            ' The current cell is set back to row 0, the new 計算行, so the (外部) comment row from
            ' ListBox2 lands above it.
            g.CurrentCell = g(0, 0)
            f.ListBox2.SelectedIndex = f.ListBox2.Items.IndexOf("(外部)")
            Ui.Raise(f, "ListBox2_Click", f.ListBox2, EventArgs.Empty)
            Assert.Equal({"(外部)", "ｺﾒﾝﾄ行", "計算行", "計算行", "柱", "ＲＣ"},
                         {g(0, 0).Value, g(6, 0).Value, g(0, 1).Value, g(6, 1).Value, g(0, 2).Value, g(6, 2).Value})
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J57_RC_and_steel_together_give_the_steel_of_every_工事区分()
        Dim t = Project()
        Dim p = t.InWork("P")
        File.WriteAllLines(Path.Combine(p, "rc_vol_z.dat"), {"2F||3500|120|", "1F||3500|120|"})
        File.WriteAllLines(Path.Combine(p, "Col_Ele_Lst.dat"), {"C1|部材符号|1F|C1|", "C1|柱種別|柱|S||",
            "C1|S母材|H-300*150*6.5*9||||", "C1|Sﾌﾗﾝｼﾞ工種|SS400||||", "C1|Sｳｴｯﾌﾞ工種|SS400||||"})
        ' Record 2 carries 別途 and a 2000 length, which is expected as 2.000 m in 別途's steel
        ' summary.
        File.WriteAllLines(Path.Combine(p, "S個別柱_Input.dat"), {"1|区分番号|1|C1|柱1|1F|1F|1||", "1|柱部材長|0|3500|",
            "2|区分番号|2|C1|柱2|1F|1F|1|別途|", "2|柱部材長|0|2000|"})
        Dim f = Open()
        ' c2 is ticked on top of Run's c1 and c4, so the RC and steel passes run in one 演算.
        f.CheckBox_c2.Checked = True
        Run(f)
        Try
            ' The RC pass of the blank 区分 runs first; the steel column of 別途 still finds its member.
            Assert.Contains("1F|柱|H形鋼|鉄骨|H形鋼|SS400|H-300*150*6.5*9||m|2.000|3|", Temp(t, "別途_S個別_集計.tmp"))
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J57_Demo_mode_masks_the_quantities_of_the_工種集計表()
        Dim t = Project()
        Dim f = Run(Open())
        Try
            ' Tests run in ﾃﾞﾓ版: the 工種集計表 row prints ***.* as 総合まとめ does.
            Dim sekisan = File.ReadAllText(t.InWork("P", "Output", "内装_積算書.txt"))
            Assert.Matches("ﾀｲﾙｶｰﾍﾟｯﾄ +500角 +\*\*\*\.\* m2", sekisan)
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J65_Page_numbering_and_date_settings_are_kept()
        Dim t = Project()
        Dim f = Open()
        f.CheckBox_Numbering.Checked = True
        f.Numbering_topNo.Text = "5"
        f.RadioButton02.Checked = True
        ' Kai_Page.dat is read only after Shut, and 印刷条件 True is expected there before the form is
        ' opened again.
        Shut(f)
        Assert.Contains("印刷条件|True|", File.ReadAllText(t.InWork("P", "Kai_Page.dat")))
        f = Open()
        Try
            ' Both the numbering tick and RadioButton02 must come back, along with the start
            ' number 5.
            Assert.True(f.CheckBox_Numbering.Checked And f.RadioButton02.Checked)
            Assert.Equal("5", f.Numbering_topNo.Text)
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J66_Delete_the_results_of_one_工事区分()
        Dim t = Project()
        Dim f = Run(Open())
        Try
            ' Only the 別途 results are deleted; the blank division's ＲＣ report has to remain.
            f.ComboBox_Del_kek.SelectedIndex = f.ComboBox_Del_kek.Items.IndexOf("別途")
            Ui.Raise(f, "Button_Del_kek_Click", f.Button_Del_kek, EventArgs.Empty)
            Assert.False(File.Exists(t.InWork("P", "Output", "別途_ＲＣ_積算書.txt")))
            Assert.False(File.Exists(t.InWork("P", "Temp", "別途_コンクリート_Sort.dat")))
            Assert.True(File.Exists(t.InWork("P", "Output", "ＲＣ_積算書.txt")))
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J59_Text_typed_into_the_blank_row_is_computed_and_saved_at_once()
        Dim t = Project()
        Dim f = Run(Open())
        Try
            Dim g = EditTab(f, "コンクリート")
            ' A まとめ over 10 bytes is marked; a row given a 区分 is written to the Sort file.
            Ui.Type(g, g.RowCount - 1, 0, "コンクリート打設")
            Application.DoEvents()
            Assert.Equal(Drawing.Color.LightYellow, g(0, g.RowCount - 2).Style.BackColor)
            Ui.Type(g, g.RowCount - 1, 6, "計算行")
            Application.DoEvents()
            ' Only column 6 was given, so the line written has six empty fields before 計算行.
            Assert.StartsWith("||||||計算行|", File.ReadAllLines(t.InWork("P", "Temp", "コンクリート_Sort.dat")).Last())
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J59_A_row_given_only_its_まとめ_is_kept_in_the_Sort_file()
        Dim t = Project()
        Dim f = Run(Open())
        Try
            Dim g = EditTab(f, "コンクリート")
            Ui.Type(g, g.RowCount - 1, 0, "基礎部")
            Application.DoEvents()
            Assert.StartsWith("基礎部|", File.ReadAllLines(t.InWork("P", "Temp", "コンクリート_Sort.dat")).Last())
        Finally
            Shut(f)
        End Try
    End Sub

    <Fact>
    Public Sub J57_More_than_100_global_names_in_the_Sort_files_are_all_read_on_opening()
        Dim t = Project()
        ' No run has happened, so Temp is made here. The 120 rows hold the names $v0 to $v119 in
        ' their tenth field.
        Directory.CreateDirectory(t.InWork("P", "Temp"))
        File.WriteAllLines(t.InWork("P", "Temp", "コンクリート_Sort.dat"), Enumerable.Range(0, 120).Select(Function(i) "柱||||||計算行|" & i & "|" & i & "|$v" & i & "|"))
        Dim f = Open()
        Try
            ' Set_Grobal_Hensuu is raised by name with no arguments, as the form does on opening.
            Ui.Raise(f, "Set_Grobal_Hensuu")
            ' The private Global_hen array is read by reflection. $v119, the 120th name, shows
            ' that names past the hundredth are kept.
            Dim names = CType(GetType(Form_Operation_execution).GetField("Global_hen", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), String())
            Assert.Contains("$v119", names)
        Finally
            Shut(f)
        End Try
    End Sub
End Class
