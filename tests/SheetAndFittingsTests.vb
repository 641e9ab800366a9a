Imports Es_Pro_2017.My

''' <summary>
''' Each test builds its own TestFolder project, drives the main form through its menu items and
''' checks the files written under the work folder along with the notices recorded by Dialogs.
''' </summary>
Public Class SheetAndFittingsTests
    ''' <summary>A project with a building of 500 m2 on 1500 m2 of floor, 12 m by 6 m, 7 m high.</summary>
    Private Shared Function Building() As TestFolder
        Dim t As New TestFolder("P")
        ' The two 建物規模 values are what the saved sheet shows: 500 is the 建築面積, and 1500 is Na,
        ' since (Na)*(0.6)～(0.9) gives 900.0～1350.0.
        File.WriteAllLines(t.InWork("P", "Buk_Gaiyou.dat"), {"建物概要|事務所", "建物概要|A市", "建物概要|事務所", "建物概要|RC",
                                                           "建物規模|500", "建物規模|1500"})
        ' The two X spans add up to 12.00 m and the one Y span is 6.00 m, so the 外壁周長 row computes
        ' 2*(12.00+6.00) = 36.0.
        File.WriteAllLines(t.InWork("P", "rc_vol_x.dat"), {"X1|6000", "X2|6000"})
        File.WriteAllLines(t.InWork("P", "rc_vol_y.dat"), {"Y1|6000"})
        ' Two floors of 3500 each give the 7 m height.
        File.WriteAllLines(t.InWork("P", "rc_vol_z.dat"), {"2FL||3500|", "1FL||3500|"})
        Return t
    End Function

    Private Shared Function OpenMain() As Form_Es_Pro_2017
        ' Dialogs.Start runs before Show, so any notice raised while the form loads is recorded
        ' after it; DoEvents lets the pending load work finish before the form is returned.
        Dialogs.Start()
        Dim m = MyProject.Forms.Form_Es_Pro_2017
        m.Show()
        Application.DoEvents()
        Return m
    End Function

    Private Shared Function MakeSheet(m As Form_Es_Pro_2017, tab As Integer) As Form_Check_List
        ' The new-build menu opens the check list; the sheet is made on whichever tab is selected
        ' before the button is clicked.
        m.新営工事ToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.Form_Check_List
        f.TabPage.SelectedIndex = tab
        f.Button_MakeSheet.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub J82_New_build_sheet_is_made_from_the_building_and_saved()
        Dim t = Building()
        Dim m = OpenMain()
        Dim f = MakeSheet(m, 0)
        ' A second sheet is made on tab 3 of the same form, so the saved file must hold rows from
        ' both tab 0 (直接仮設) and tab 3 (コンクリート工事).
        f.TabPage.SelectedIndex = 3
        f.Button_MakeSheet.PerformClick()
        f.Close()
        Dim saved = File.ReadAllText(t.InWork("P", "Check_List_新営.dat"))
        Assert.Contains("直接仮設|基本項目|建築面積|m2|||||建築面積|500|500.0||Ka", saved)
        Assert.Contains("|外壁周長|m|||||2×(X方向+Y方向ｽﾊﾟﾝ)|2*(12.00+6.00)|36.0", saved)
        Assert.Contains("コンクリート工事|躯体ｺﾝｸﾘｰﾄ||m3||", saved)
        Assert.Contains("|(Na)*(0.6)～(0.9)|(900.0)～(1350.0)|", saved)
        ' Only the new-build file is written; no renovation file appears.
        Assert.False(File.Exists(t.InWork("P", "Check_List_改修.dat")))
        ' Reopening from the menu gives a new check list that loads the saved file, so its first
        ' row in grid 4 is the concrete row.
        m.新営工事ToolStripMenuItem.PerformClick()
        Assert.Equal("躯体ｺﾝｸﾘｰﾄ", MyProject.Forms.Form_Check_List.DataGridView4.Item(0, 0).Value)
        MyProject.Forms.Form_Check_List.Close()
        m.チェックシートToolStripMenuItem.PerformClick()
        Assert.True(m.新営工事ToolStripMenuItem.Checked)
        Assert.False(m.改修工事ToolStripMenuItem.Checked)
        m.Close()
    End Sub

    <Fact>
    Public Sub J82_A_rule_naming_an_unknown_value_stops_the_sheet_with_a_notice()
        Dim t = Building()
        Dim m = OpenMain()
        Dim f = MakeSheet(m, 0)
        f.TabPage.SelectedIndex = 1
        f.Button_MakeSheet.PerformClick()
        Assert.False(Dialogs.Saw("ｴﾗｰ行以降処理中止"))
        ' The rule names XX, a value the sheet does not know.
        f.DataGridView2.Item(8, 0).Value = "(XX)*2"
        ' The private end-edit handler is looked up on Form_Check_List2 and invoked on f, so f's
        ' type must be Form_Check_List2 or derive from it; the call stands in for the user leaving
        ' the edited cell.
        GetType(Form_Check_List2).GetMethod("DataGridView_CellEndEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(f, {f.DataGridView2, Ui.Cell(f.DataGridView2, 0, 8)})
        Assert.True(Dialogs.Saw("ｴﾗｰ行以降処理中止"))
        f.Close()
        m.Close()
    End Sub

    Private Shared Function OpenFittings(m As Form_Es_Pro_2017) As Form_Tategu_Ele
        m.建具リストToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Return MyProject.Forms.Form_Tategu_Ele
    End Function

    <Fact>
    Public Sub J50_Fittings_are_saved_reopened_and_listed_by_the_output()
        Dim t As New TestFolder("P")
        Dim m = OpenMain()
        Dim f = OpenFittings(m)
        Dim g = f.DataGridView101
        ' Each array fills columns 0 to 6 of one new grid row: mark, 新設, material, kind, count,
        ' and two sizes.
        For Each r In {New String() {"AW1", "新設", "金属", "窓", "2", "1.80", "2.00"}, New String() {"WD1", "新設", "木製", "扉", "1", "0.80", "0.60"}}
            Dim y = g.Rows.Add()
            For i = 0 To r.Length - 1
                g.Item(i, y).Value = r(i)
            Next
        Next
        ' Closing the form saves the fittings; the division file's first line is then ローカル.
        f.Close()
        Assert.Equal("ローカル", File.ReadAllLines(t.InWork("P", "Tategu_kbn.dat"))(0))
        f = OpenFittings(m)
        Assert.Equal("AW1", f.DataGridView101.Item(0, 0).Value)
        ' 3.60 equals 1.80 × 2.00 from the first row, read back after the reopen.
        Assert.Equal("3.60", f.DataGridView101.Item(13, 0).Value)
        Assert.Equal("0.00", f.DataGridView101.Item(14, 1).Value)
        f.Close()
        ' The run screen's Load makes this list only once every master is in place; its own
        ' step is called here on the project's one unnamed division.
        Get_Koj_Kbn_master()
        ' The ReDim gives both arrays an upper bound of Calc_Koj_Kbn_n, so they hold one more slot
        ' than the division count.
        Calc_Koj_Kbn_n = mas_Koj_kbn_n
        ReDim Calc_Koj_Kbn_nam(Calc_Koj_Kbn_n), Calc_Koj_Kbn_meisyou(Calc_Koj_Kbn_n)
        ' The run form is never shown; Using disposes it once the private list step has written
        ' its file.
        Using o As New Form_Operation_execution
            GetType(Form_Operation_execution).GetMethod("Make_Tategu_List", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o, Nothing)
        End Using
        Dim list = File.ReadAllText(t.InWork("P", "Output", "建具変数リスト.txt"))
        Assert.Contains("AW1", list)
        Assert.Contains("WD1", list)
        m.Close()
    End Sub

    <Fact>
    Public Sub J50_Paste_without_a_copied_row_is_refused()
        Dim t As New TestFolder("P")
        Dim m = OpenMain()
        Dim f = OpenFittings(m)
        ' No row has been copied first, so pasting onto the first cell gets the refusal notice.
        f.DataGridView101.CurrentCell = f.DataGridView101.Item(0, 0)
        f.行貼付けToolStripMenuItem.PerformClick()
        Assert.True(Dialogs.Saw("<コピー元の行>が指定されていません。"))
        f.Close()
        m.Close()
    End Sub

End Class
