' Building data, calculation conditions and masters (J9-J17, J67-J81), opened on the sample project.
Imports Es_Pro_2017.My

Public Class MasterScreenTests
    ''' <summary>
    ''' Shared by every test that calls Sample, including tests in other classes. Sample clears it,
    ''' the ThreadException handler fills it, and Close asserts that it is empty, so an exception
    ''' thrown inside any screen's event handler fails the test at its next Close.
    ''' </summary>
    Friend Shared ReadOnly Errors As New List(Of Exception)
    ''' <summary>
    ''' Shared, so the ThreadException handler is attached only once per test process. Without it,
    ''' each Sample call would add another handler, and one exception would be recorded once for
    ''' every earlier test.
    ''' </summary>
    Private Shared Hooked As Boolean

    ''' <summary>The sample project chosen in the main window, as a user starts; exceptions that
    ''' the screens' events throw are kept in Errors.</summary>
    Friend Shared Function Sample() As TestFolder
        Dim t As New TestFolder("サンプル")
        ' Copies the repository's sample work tree into this test's own folder, so edits and
        ' deleted files never reach the repository copy.
        TestFolder.CopyTree(Path.Combine(TestFolder.RepoRoot, "src", "Sample", "Work", "サンプル"), t.InWork("サンプル"))
        If Not Hooked Then AddHandler System.Windows.Forms.Application.ThreadException, Sub(o, e) Errors.Add(e.Exception)
        Hooked = True
        ' Cleared here and not only in Close, so an exception left over from a test that failed
        ' before its Close does not fail the next test.
        Errors.Clear()
        Dialogs.Start()
        ' Shows the main window's default instance, as a user starting the program would. DoEvents
        ' lets its load events run before the test opens other screens.
        MyProject.Forms.Form_Es_Pro_2017.Show()
        Application.DoEvents()
        Return t
    End Function

    ''' <summary>
    ''' Creates a new instance rather than the default instance, so a second Open of the same type
    ''' reads the saved files again. DoEvents runs the load before the form is returned.
    ''' </summary>
    Friend Shared Function Open(form As Type) As Form
        Dim f As Form = Activator.CreateInstance(form)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Friend Shared Sub Close(f As Form)
        ' The tests rely on closing to write the screen's data files. DoEvents lets events raised
        ' during closing run before Errors is checked.
        f.Close()
        Application.DoEvents()
        Assert.Empty(Errors)
    End Sub

    Friend Shared Function Grid(f As Form, name As String) As DataGridView
        ' Single throws unless exactly one control in the whole form tree has this name, so a
        ' renamed or duplicated grid fails here rather than editing the wrong control.
        Return CType(f.Controls.Find(name, True).Single(), DataGridView)
    End Function

    Private Shared Function Text(t As TestFolder, file As String) As String
        Return IO.File.ReadAllText(t.InWork("サンプル", file))
    End Function

    <Theory>
    <InlineData(GetType(Form_Buk_Gaiyou), "DataGridView101", 1, 0, "Buk_Gaiyou.dat", "B市")>
    <InlineData(GetType(Form_Vol_z_Add), "DataGridView301", 1, 2, "rc_vol_z.dat", "3100")>
    <InlineData(GetType(Form_Vol_xy_Add), "DataGridView_y", 2, 1, "rc_vol_y.dat", "5500")>
    <InlineData(GetType(Form_Con_Pos_Add), "DataGridView301", 0, 0, "Concrete_pos.dat", "B1F")>
    <InlineData(GetType(Form_Bar_pos_Add), "DataGridView401", 0, 1, "SteelBar_fuk.dat", "35")>
    <InlineData(GetType(Form_Ste_pos_Add), "DataGridView2", 0, 1, "Steel_zai.dat", "45")>
    <InlineData(GetType(Form_Rc_Condition), "DataGridView_Gir", 1, 1, "Rc_Condition.dat", "B市")>
    <InlineData(GetType(Form_Rc_Condition), "DataGridView_Gir", 11, 0, "Rc_Condition.dat", "1/4")>
    <InlineData(GetType(Form_S_Condition), "DataGridView1", 2, 1, "S_Condition.dat", "25")>
    Public Sub J9_J11_J13_J17_Building_and_condition_edits_survive_reopening(form As Type, gridName As String, row As Integer, col As Integer, file As String, value As String)
        Dim t = Sample()
        Dim f = Open(form)
        Dim g = Grid(f, gridName)
        ' When the target index is the grid's placeholder row, Rows.Add inserts a real row in
        ' front of it, so the same index now names an editable row. For example, with the
        ' placeholder at 11, the added row takes 11 and the placeholder moves to 12.
        If g.Rows(row).IsNewRow Then g.Rows.Add()
        g.Item(col, row).Value = value
        Close(f)
        ' Prefixing both sides with "|" makes the value match only at the start of a field,
        ' including the first field of the file's first line. The check does not fix where the
        ' field ends.
        Assert.Contains("|" & value, "|" & Text(t, file))
        f = Open(form)
        ' The grid is read back from a fresh instance, so this checks the file round trip, not the
        ' edited form's memory.
        Assert.Equal(value, CStr(Grid(f, gridName).Item(col, row).Value))
        Close(f)
    End Sub

    <Fact>
    Public Sub J16_An_extra_pour_tatd_value_survives_reopening()
        Sample()
        Dim f = Open(GetType(Form_Rc_Condition))
        f.Controls.Find("tatd1", True).Single().Text = "L3"
        Close(f)
        f = Open(GetType(Form_Rc_Condition))
        Assert.Equal("L3", f.Controls.Find("tatd1", True).Single().Text)
        Close(f)
    End Sub

    ' With the H-section master gone from both folders the S conditions are not read; closing
    ' the screen then leaves the saved conditions as they were.
    <Fact>
    Public Sub J17_S_conditions_are_kept_when_a_missing_master_stops_their_reading()
        Dim t = Sample()
        Dim f = Open(GetType(Form_S_Condition))
        ' Saves a known value first, so the final check can tell whether the later close left the
        ' file unchanged.
        Grid(f, "DataGridView1").Item(1, 2).Value = "25"
        Close(f)
        IO.File.Delete(t.InWork("サンプル", "mas_koz_H.dat"))
        ' The file is removed from both the project's work folder and the shared master folder, so
        ' neither can supply it when the screen reopens.
        IO.File.Delete(Path.Combine(t.Master, "mas_koz_H.dat"))
        f = Open(GetType(Form_S_Condition))
        Close(f)
        ' The screen is expected to show a message naming the missing master, and the file must
        ' still hold 25 after this second close.
        Assert.True(Dialogs.Saw("H形鋼ﾏｽﾀｰ"))
        Assert.Contains("|25", Text(t, "S_Condition.dat"))
    End Sub

    <Fact>
    Public Sub A_storey_typed_into_the_blank_row_is_totalled_and_offered_as_design_GL()
        Sample()
        Dim f = CType(Open(GetType(Form_Vol_z_Add)), Form_Vol_z_Add)
        Dim g = f.DataGridView301
        ' RowCount - 1 addresses the grid's blank entry row. The assertion expects the label's
        ' total to include the 3000 just typed, giving 10,000 with the sample's storeys.
        Ui.Type(g, g.RowCount - 1, 2, "3000")
        Application.DoEvents()
        Assert.Contains("10,000", f.Label_z.Text)
        ' RowCount - 1 is evaluated again after the first entry, so this targets whatever row is
        ' then last.
        Ui.Type(g, g.RowCount - 1, 0, "PH")
        Application.DoEvents()
        Assert.Contains("PH", f.ComboBox_GL.Items.Cast(Of String)())
        Close(f)
    End Sub

    <Fact>
    Public Sub A_span_typed_into_the_blank_row_is_added_to_the_X_and_Y_totals()
        Sample()
        Dim f = CType(Open(GetType(Form_Vol_xy_Add)), Form_Vol_xy_Add)
        ' Each tuple pairs a grid with its total label and the total expected after 1000 is typed
        ' into the blank row's column 1.
        For Each side In {(f.DataGridView_x, f.Label_x, "13,000"), (f.DataGridView_y, f.Label_y, "11,000")}
            Ui.Type(side.Item1, side.Item1.RowCount - 1, 1, "1000")
            Application.DoEvents()
            Assert.Contains(side.Item3, side.Item2.Text)
        Next
        Close(f)
    End Sub

    <Fact>
    Public Sub J12_Rounding_and_loss_are_saved_and_read_as_the_output_applies_them()
        Dim t = Sample()
        ' Shown directly rather than through Open, so its checkbox and grid can be reached as
        ' typed members.
        Dim f = New Form_Calc_Add_Conditions
        f.Show() : Application.DoEvents()
        f.CheckBox3.Checked = False
        f.DataGridView11.Item(1, 0).Value = "4"
        Close(f)
        ' This form is never shown. It only hosts Get_Calc_Condition, and the asserts that follow
        ' depend on that handler reading the saved conditions into the values that
        ' Round_Processing and ros_Value use.
        Dim out As New Form_Operation_execution
        Dim r As String = ""
        Ui.Raise(out, "Get_Calc_Condition")
        Round_Processing("1.2345", "計算行", "", "t", r)
        Assert.Equal("1.2", r)
        Assert.Equal("4", ros_Value(0))
        f = New Form_Calc_Add_Conditions
        f.Show() : Application.DoEvents()
        Assert.False(f.CheckBox3.Checked)
        f.CheckBox3.Checked = True
        Close(f)
        ' Raised again because the earlier read is not refreshed by closing the form; without it,
        ' the one-decimal rule would still apply.
        Ui.Raise(out, "Get_Calc_Condition")
        Round_Processing("1.2345", "計算行", "", "t", r)
        Assert.Equal("1.23", r)
        ' A deduction rounded once for the default places and again by the rebar rule keeps its sign.
        Round_Processing("-1.2345", "計算行", "", "t", r)
        Assert.Equal("-1.23", r)
    End Sub

    ' Loss rows typed into the entry row are saved past the grid's preset rows; the next load
    ' reads them all, so closing again keeps them.
    <Fact>
    Public Sub Loss_rows_added_past_the_grid_are_read_and_saved_again()
        Dim t = Sample()
        Dim p = t.InWork("サンプル", "Calc_Condition.dat")
        ' Adds two ロス lines past those the sample already holds, so the screen must load more rows
        ' than its preset ones.
        IO.File.AppendAllLines(p, {"ロス|A|1|", "ロス|B|2|"})
        Dim f = Open(GetType(Form_Calc_Add_Conditions))
        Close(f)
        ' The count of 9 assumes that each appended line comes on top of the sample's own ロス lines
        ' and is written exactly once.
        Assert.Equal(9, IO.File.ReadAllLines(p).Count(Function(l) l.StartsWith("ロス|")))
        Assert.Contains("ロス|B|2|", IO.File.ReadAllLines(p))
    End Sub

    <Theory>
    <InlineData(GetType(Form_Mas_Kojsyu), "DataGridView101", "mas_Koj_Syu.dat")>
    <InlineData(GetType(Form_Mas_Buinam_kutai), "Rc_View", "mas_Bui_Nam_Kutai.dat")>
    <InlineData(GetType(Form_Mas_Tannam), "DataGridView1", "mas_Tan_nam.dat")>
    <InlineData(GetType(Form_Mas_Dokouji), "DataGridView301", "mas_Dokouji.dat")>
    <InlineData(GetType(Form_Mas_Chigyou), "DataGridView301", "mas_Chigyou.dat")>
    <InlineData(GetType(Form_Mas_Bar_Zai), "DataGridView101", "mas_SteelBar_zai.dat")>
    <InlineData(GetType(Form_Mas_SteelBar), "DataGridView301", "mas_SteelBar.dat")>
    <InlineData(GetType(Form_Mas_Concrete), "DataGridView301", "mas_Concrete.dat")>
    <InlineData(GetType(Form_Mas_Katawaku), "DataGridView301", "mas_Katawaku.dat")>
    <InlineData(GetType(Form_Mas_Steel_Zsyu), "DataGridView101", "mas_Steel_Zsyu.dat")>
    Public Sub J68_J80_Master_edits_survive_reopening_and_are_stored_to_and_read_from_the_master_folder(form As Type, gridName As String, file As String)
        Dim t = Sample()
        Dim f = Open(form)
        Grid(f, gridName).Item(0, 0).Value = "試験"
        Close(f)
        ' The edited cell must appear followed by a field separator in the work-folder copy of the
        ' master.
        Assert.Contains("試験|", Text(t, file))
        f = Open(form)
        Assert.Equal("試験", CStr(Grid(f, gridName).Item(0, 0).Value))
        Ui.Raise(f, "Button_Master_Put_Click", f, EventArgs.Empty)
        ' The Put handler is expected to make the master-folder file identical to the project's
        ' work-folder file.
        Assert.Equal(Text(t, file), IO.File.ReadAllText(Path.Combine(t.Master, file)))
        ' Changes the master-folder copy only, so the grid can show 見本 only if the Get handler
        ' reads from the master folder.
        IO.File.WriteAllText(Path.Combine(t.Master, file), Text(t, file).Replace("試験", "見本"))
        Ui.Raise(f, "Button_Master_Get_Click", f, EventArgs.Empty)
        Assert.Equal("見本", CStr(Grid(f, gridName).Item(0, 0).Value))
        Close(f)
        ' After Get, closing is expected to write the fetched value back into the work-folder
        ' file.
        Assert.Contains("見本|", Text(t, file))
    End Sub

    <Fact>
    Public Sub J67_Row_add_copy_paste_and_delete_in_a_master_grid()
        Dim t = Sample()
        Dim f As New Form_Mas_Kojkbn
        f.Show() : Application.DoEvents()
        Dim g = f.DataGridView101
        g.Rows.Add("本体工事") : g.Rows.Add("外構工事")
        g.CurrentCell = g.Item(0, 0)
        ' 行追加 is expected to leave a blank cell at the current row 0.
        f.行追加ToolStripMenuItem.PerformClick()
        Assert.Null(g.Item(0, 0).Value)
        ' The selection is cleared first, so that only row 1 is selected when copying.
        g.ClearSelection() : g.Rows(1).Selected = True
        f.行コピーToolStripMenuItem.PerformClick()
        g.CurrentCell = g.Item(0, 0)
        f.行貼付けToolStripMenuItem.PerformClick()
        Assert.Equal("本体工事", CStr(g.Item(0, 0).Value))
        g.ClearSelection() : g.Rows(3).Selected = True
        f.行削除ToolStripMenuItem.PerformClick()
        Close(f)
        ' The final file must hold exactly two lines, both 本体工事. The 外構工事 row and any row left
        ' blank by the menu actions must therefore not be written.
        Assert.Equal({"本体工事", "本体工事"}, IO.File.ReadAllLines(t.InWork("サンプル", "mas_Koj_Kbn.dat")).Select(Function(l) l.Split("|"c)(0)))
    End Sub

    <Fact>
    Public Sub J69_J72_J81_Masters_kept_per_group_survive_reopening_and_closing_keeps_the_demo_gate()
        Dim t = Sample()
        Dim b As New Form_Mas_Buinam
        b.Show() : Application.DoEvents()
        Ui.Raise(b, "Button_Master_Get_Click", b, EventArgs.Empty)
        b.RadioButton4.Checked = True
        Assert.Equal("事務室", CStr(b.DataGridView101.Item(0, 0).Value))
        b.DataGridView101.Item(0, 0).Value = "会議室"
        Close(b)
        ' The work-folder line carries the edited name together with its leading group fields.
        Assert.Contains("4|第１部位|床|会議室", Text(t, "mas_Bui_nam.dat"))
        Dim k As New Form_Mas_Koumoku
        k.Show() : Application.DoEvents()
        k.RadioButton4.Checked = True
        k.DataGridView101.Rows.Add("内装", "畳敷き", "", "m2", "1")
        Close(k)
        ' The added finish item is written to a file whose name carries the group, 内装.
        Assert.StartsWith("0|内装|畳敷き||m2|1", Text(t, "内装_mas_Kou_Nam.dat"))
        Dim m = MyProject.Forms.Form_Es_Pro_2017
        ' Raising the menu's DropDownOpened handler applies the main window's enable and check
        ' state. The assertions expect the project's item-name menu to be checked and the three
        ' gated menus to remain disabled.
        Ui.Raise(m, "ToolStripMenuItem24_DropDownOpened", m, EventArgs.Empty)
        Assert.True(m.項目名称ToolStripMenuItem.Checked)
        Assert.False(m.ToolStripMenuItem14.Enabled Or m.建物DBToolStripMenuItem.Enabled Or m.管理者ﾒﾆｭｰToolStripMenuItem.Enabled)
        k = New Form_Mas_Koumoku
        k.Show() : Application.DoEvents()
        k.RadioButton4.Checked = True
        Assert.Equal("畳敷き", CStr(k.DataGridView101.Item(1, 0).Value))
        Ui.Raise(k, "Button_Master_Put_Click", k, EventArgs.Empty)
        Close(k)
        ' Put is expected to copy the edited group file into the master folder.
        Assert.StartsWith("0|内装|畳敷き|", IO.File.ReadAllText(Path.Combine(t.Master, "内装_mas_Kou_Nam.dat")))
        Dim s As New Form_Mas_Steel_Kata
        s.Show() : Application.DoEvents()
        s.ComboBox_syu.Text = "H形鋼"
        Ui.Raise(s, "Button_Get_Click", s, EventArgs.Empty)
        ' Column 7 of the first H-section row is read from the master after Get, then changed and
        ' written back with Put.
        Assert.Equal("21.3", CStr(s.DataGridView301.Item(7, 0).Value))
        s.DataGridView301.Item(7, 0).Value = "21.4"
        Ui.Raise(s, "Button_Put_Click", s, EventArgs.Empty)
        Close(s)
        ' The section name and the new weight must both appear in the work-folder H-section master
        ' after closing.
        Assert.Contains("|H-200*100*5.5*8||t|21.4|", Text(t, "mas_koz_H.dat"))
    End Sub

    <Fact>
    Public Sub J73_Summary_choice_lists_survive_reopening()
        Dim t = Sample()
        Dim f = Open(GetType(Form_Mas_Sort))
        Grid(f, "DataGridView2").Item(0, 0).Value = "床掘り"
        Close(f)
        Assert.StartsWith("床掘り|", Text(t, "mas_Sort_koumoku.dat"))
        f = Open(GetType(Form_Mas_Sort))
        Assert.Equal("床掘り", CStr(Grid(f, "DataGridView2").Item(0, 0).Value))
        Close(f)
    End Sub

    <Fact>
    Public Sub Reading_the_master_folder_shows_the_chosen_category_and_closing_keeps_it()
        Dim t = Sample()
        Dim b As New Form_Mas_Buinam
        b.Show() : Application.DoEvents()
        b.RadioButton4.Checked = True
        Ui.Raise(b, "Button_Master_Get_Click", b, EventArgs.Empty)
        Assert.Equal("事務室", CStr(b.DataGridView101.Item(0, 0).Value))
        Close(b)
        Assert.Contains("4|第１部位|床|事務室", Text(t, "mas_Bui_nam.dat"))
        Dim k As New Form_Mas_Koumoku
        k.Show() : Application.DoEvents()
        k.RadioButton4.Checked = True
        Ui.Raise(k, "Button_Master_Get_Click", k, EventArgs.Empty)
        Assert.Equal("ﾌﾛｰﾘﾝｸﾞ張り", CStr(k.DataGridView101.Item(1, 0).Value))
        Close(k)
        Assert.StartsWith("0|内装|ﾌﾛｰﾘﾝｸﾞ張り|", Text(t, "内装_mas_Kou_Nam.dat"))
    End Sub

    <Theory>
    <InlineData(DialogResult.No)>
    <InlineData(DialogResult.Cancel)>
    Public Sub Steel_grade_master_closed_without_saving_unlocks_the_menus(reply As DialogResult)
        Dim t = Sample()
        Dim m = MyProject.Forms.Form_Es_Pro_2017
        ' Opening the steel grade master through the main menu is expected to disable the main
        ' window's tab control while that master is open.
        m.鋼種ﾏｽﾀｰToolStripMenuItem.PerformClick()
        Assert.False(m.TabControl1.Enabled)
        ' The reply is set before closing, so the save prompt shown on close is answered with it.
        ' Both No and Cancel are expected to close without saving.
        Dialogs.Answer = reply
        Close(MyProject.Forms.Form_Mas_Ste_Zai)
        Assert.True(Dialogs.Saw("更新しないで終了します"))
        ' All three controls of the main window must be enabled again after the master closes.
        Assert.True(m.TabControl1.Enabled And m.ToolStripMenuItem24.Enabled And m.RC積算ToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub Steel_grade_master_delete_on_the_blank_row_leaves_the_grid_as_it_was()
        Dim t = Sample()
        MyProject.Forms.Form_Es_Pro_2017.鋼種ﾏｽﾀｰToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.Form_Mas_Ste_Zai
        Dim g = f.DataGridView1
        Dim n = g.RowCount
        ' The current cell is put on the placeholder row, so the delete button acts on the blank
        ' row.
        g.CurrentCell = g.Item(0, g.NewRowIndex)
        f.Button_x_Gyou_Del.PerformClick()
        ' The row count taken before the delete must be unchanged.
        Assert.Equal(n, g.RowCount)
        Close(f)
    End Sub

    <Fact>
    Public Sub Each_storey_picked_for_the_blank_row_of_concrete_placing_gets_its_own_row()
        Dim t = Sample()
        Dim f As New Form_Con_Pos_Add
        f.Show() : Application.DoEvents()
        Dim g = f.DataGridView301
        Dim picked As New List(Of String)
        For Each i In {0, 1, 2}
            ' Each pass targets the current last row, the blank one, so every pick should start a
            ' new row rather than overwrite the previous pick.
            g.CurrentCell = g.Item(0, g.RowCount - 1)
            f.List_mas.SelectedIndex = i
            picked.Add(CStr(f.List_mas.SelectedItem))
            Ui.Raise(f, "List_mas_Click", f.List_mas, EventArgs.Empty)
        Next
        Close(f)
        ' The file's first fields must equal the picked items in the order they were picked, one
        ' line each.
        Assert.Equal(picked, IO.File.ReadAllLines(t.InWork("サンプル", "Concrete_pos.dat")).Select(Function(l) l.Split("|"c)(0)))
    End Sub

    <Theory>
    <InlineData(3)>
    <InlineData(6)>
    Public Sub A_bar_material_or_joint_picked_for_the_blank_row_goes_into_an_added_row(col As Integer)
        Sample()
        Dim f As New Form_Bar_pos_Add
        f.Show() : Application.DoEvents()
        Dim g = f.DataGridView1
        Dim n = g.RowCount
        ' Column 3 or column 6 of the placeholder row, given by the theory data.
        g.CurrentCell = g.Item(col, g.NewRowIndex)
        f.List_mas.SelectedIndex = 0
        ' Trimmed because the list's items may carry padding that the grid cell does not.
        Dim picked = Trim(CStr(f.List_mas.SelectedItem))
        Ui.Raise(f, "List_mas_Click", f.List_mas, EventArgs.Empty)
        Assert.Equal(picked, CStr(g.Item(col, n - 1).Value))
        ' After the pick, the old placeholder index n - 1 holds the value, the grid has one more
        ' row, and the current cell has moved to the new placeholder.
        Assert.Equal({n + 1, g.NewRowIndex}, {g.RowCount, g.CurrentCell.RowIndex})
        Close(f)
    End Sub

    <Fact>
    Public Sub The_material_picked_for_the_levelling_row_of_concrete_placing_is_kept_and_shown_again()
        Dim t = Sample()
        Dim f As New Form_Con_Pos_Add
        f.Show() : Application.DoEvents()
        ' Row 0 of DataGridView1 is the row whose material this test sets.
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        f.List_mas.SelectedIndex = 1
        Ui.Raise(f, "List_mas_Click", f.List_mas, EventArgs.Empty)
        Close(f)
        ' The second 材料 line of mas_Concrete.dat (Fc24), behind the 捨ｺﾝｸﾘｰﾄ tag.
        Assert.StartsWith("捨ｺﾝｸﾘｰﾄ|材料|コンクリート|普通コンクリート||Fc24||m3|24|", Text(t, "Concrete_pos.dat"))
        f = Open(GetType(Form_Con_Pos_Add))
        ' Rows is compared whole, so this also requires the grid to hold exactly that one row.
        Assert.Equal({"Fc24"}, Grid(f, "DataGridView1").Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(4).Value)))
        Close(f)
    End Sub

    <Fact>
    Public Sub A_star_typed_into_the_blank_row_of_a_master_copies_the_row_above_and_is_saved()
        Dim t = Sample()
        Dim f = Open(GetType(Form_Mas_Tannam))
        Dim g = Grid(f, "DataGridView1")
        Ui.Type(g, g.RowCount - 1, 0, "*")
        Application.DoEvents()
        Close(f)
        Dim lines = IO.File.ReadAllLines(t.InWork("サンプル", "mas_Tan_nam.dat"))
        ' The "*" row is expected to be written as a copy of the line before it, so the last two
        ' lines match.
        Assert.Equal(lines(lines.Length - 2), lines.Last())
    End Sub

    <Fact>
    Public Sub A_name_typed_into_the_blank_row_of_the_work_division_master_gets_its_default_title()
        Sample()
        Dim f = Open(GetType(Form_Mas_Kojkbn))
        Dim g = Grid(f, "DataGridView101")
        Ui.Type(g, g.RowCount - 1, 0, "外構工事")
        Application.DoEvents()
        ' Row 0 is checked, so this relies on the sample grid opening with only its blank row; the
        ' typed name is expected to produce a title of Data_Nam followed by the name in ≪≫.
        Assert.Equal(Data_Nam & "≪外構工事≫", CStr(g.Item(3, 0).Value))
        Close(f)
    End Sub

    <Fact>
    Public Sub A_pick_from_the_list_with_the_blank_row_of_the_finish_items_current_goes_into_the_added_row()
        Sample()
        Dim k As New Form_Mas_Koumoku
        k.Show() : Application.DoEvents()
        k.RadioButton4.Checked = True
        Ui.Raise(k, "Button_Master_Get_Click", k, EventArgs.Empty)
        ' Row 0 is the one read from the master folder; row 1 is the blank row.
        Dim g = k.DataGridView101
        g.CurrentCell = g.Item(0, g.RowCount - 1)
        k.List_mas.SelectedIndex = 0
        Ui.Raise(k, "List_mas_Click", k.List_mas, EventArgs.Empty)
        ' Row 0 must still hold the value read from the master, and the pick must land in the row
        ' that was blank.
        Assert.Equal({"内装", CStr(k.List_mas.SelectedItem)}, {CStr(g.Item(0, 0).Value), CStr(g.Item(0, 1).Value)})
        Close(k)
    End Sub

    <Fact>
    Public Sub J15_Plain_bolt_allowances_of_M22_and_M24_survive_reopening()
        Sample()
        Dim f = Open(GetType(Form_Ste_pos_Add))
        ' Rows 3 and 4 of column 2 are edited together, and both must come back after reopening.
        Grid(f, "DataGridView2").Item(2, 3).Value = "35"
        Grid(f, "DataGridView2").Item(2, 4).Value = "40"
        Close(f)
        f = Open(GetType(Form_Ste_pos_Add))
        Assert.Equal({"35", "40"}, {CStr(Grid(f, "DataGridView2").Item(2, 3).Value), CStr(Grid(f, "DataGridView2").Item(2, 4).Value)})
        Close(f)
    End Sub

    <Fact>
    Public Sub J16_Slab_conditions_written_before_the_beam_conditions_are_read()
        Dim t = Sample()
        ' Replaces the whole conditions file with a slab line followed by a beam line, so the slab
        ' line is read before any beam line.
        IO.File.WriteAllLines(t.InWork("サンプル", "Rc_Condition.dat"), {"ｽﾗﾌﾞ条件|●（上端）主筋定着長|L3|L3|L3|", "梁条件|●床付け|拾う|拾う|拾う|"})
        Dim f = Open(GetType(Form_Rc_Condition))
        Assert.Equal("L3", CStr(Grid(f, "DataGridView_Slb").Item(0, 0).Value))
        Close(f)
    End Sub
End Class
