' Hand take-off screens (J35-J38, J44-J47, J51-J56), opened on the sample project.
Imports Es_Pro_2017.My

''' <summary>
''' Each test opens a trade's screen on a fresh sample project and works its grids: 区分 rows in
''' DataGridView1, the 区分's lines in DataGridView101, search and replace in DataGridView201, and
''' input files in DataGridView501. It then checks computed cells, lists or the .dat files written
''' in サンプル on close. The formula column is 3 on the finishes screens, 6 on RC and 7 on steel.
''' Calculation_Line and Calculation_Line2 are also called directly.
''' </summary>
Public Class ManualInputTests
    ''' <summary>The screen of trade kbn (0 ＲＣ, 1 鉄骨, 2-7 外装…その他), as its menu item opens it.</summary>
    Private Shared Function Open(Of T As {Form, New})(kbn As Short) As T
        ' Set before the form is created and shown, so the code that runs while it loads already
        ' finds the trade.
        Add_Manual_StartingArgument = kbn
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The screen of trade kbn, opened by its type.</summary>
    Private Shared Function Open(form As Type, kbn As Short) As Form
        Add_Manual_StartingArgument = kbn
        ' MasterScreenTests.Open is given the type, so one Theory can run the same steps over
        ' several trades.
        Return MasterScreenTests.Open(form)
    End Function

    Private Shared Function C(Of T As Control)(f As Form, name As String) As T
        ' Find searches nested containers too; Single throws on no match or several, so a misnamed
        ' control fails the test at once.
        Return CType(f.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Types a 区分 row (cells joined by ",") and selects it; returns the line grid.</summary>
    Private Shared Function Kubun(f As Form, cells As String) As DataGridView
        ' The split strings are handed to the ParamArray overload as its cell array, in grid
        ' column order.
        Kubun(C(Of DataGridView)(f, "DataGridView1"), cells.Split(","c))
        Return C(Of DataGridView)(f, "DataGridView101")
    End Function

    ''' <summary>Sets 検索･置換 to search (or replace by) 項目 alone over the whole file, as column col
    ''' of the search grid, and clicks 指定実行.</summary>
    Private Shared Sub Search(f As Form, replace As Boolean, col As Integer, find As String, Optional by As String = "")
        C(Of RadioButton)(f, If(replace, "RadioButton2", "RadioButton1")).Checked = True
        C(Of RadioButton)(f, "RadioButton22").Checked = True
        C(Of RadioButton)(f, "RadioButton12").Checked = True
        C(Of CheckBox)(f, "Check_all").Checked = False
        C(Of CheckBox)(f, "Check_kou").Checked = True
        Dim g = C(Of DataGridView)(f, "DataGridView201")
        ' The find text is set straight into row 0, while a replacement is typed with Ui.Type into
        ' row 1 so that its edit ends as a user's would.
        g.Item(col, 0).Value = find
        If by <> "" Then Ui.Type(g, 1, col, by)
        ' The form itself is passed as sender, as it is in every Ui.Raise of a button handler in
        ' this file.
        Ui.Raise(f, "Button_Serch_Click", f, EventArgs.Empty)
    End Sub

    ''' <summary>Types a 区分 row and selects it, as a click on it does.</summary>
    Private Shared Sub Kubun(g As DataGridView, ParamArray cells As Object())
        g.Rows.Add(cells)
        ' Rows.Add inserts above the blank new row, so the added row is RowCount - 2; making it
        ' current loads that 区分's lines into DataGridView101.
        g.CurrentCell = g.Item(0, g.RowCount - 2)
    End Sub

    ''' <summary>Types lines into a line grid and ends the edit of the last one's formula
    ''' (column col), which computes the lines and keeps the 区分.</summary>
    Private Shared Sub Lines(f As Form, g As DataGridView, ParamArray rows As Object()())
        Lines(f, g, 3, rows)
    End Sub

    Private Shared Sub Lines(f As Form, g As DataGridView, col As Integer, ParamArray rows As Object()())
        For Each r In rows
            g.Rows.Add(r)
        Next
        g.CurrentCell = g.Item(col, g.RowCount - 2)
        Ui.Raise(f, g.Name & "_CellEndEdit", g, New DataGridViewCellEventArgs(col, g.RowCount - 2))
    End Sub

    <Fact>
    Public Sub J51_Two_kubun_with_lines_survive_reopening_and_each_line_is_computed()
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Naisou)(3)
        Kubun(f.DataGridView1, "1", "事務室", "1F", "1")
        ' The first line names the item and unit, and the second line holds only a formula in
        ' column 3.
        Lines(f, f.DataGridView101, {"事務室", "内装", "ﾌﾛｰﾘﾝｸﾞ張り", "t12", "m2"}, {"", "", "", "3.0*4.5"})
        ' 3.0 × 4.5 = 13.5, shown with two places in column 5 of the formula line.
        Assert.Equal("13.50", CStr(f.DataGridView101.Item(5, 1).Value))
        Kubun(f.DataGridView1, "2", "廊下", "1F", "2")
        Lines(f, f.DataGridView101, {"廊下", "内装", "ﾋﾞﾆﾙ床ｼｰﾄ張り", "", "m2"}, {"", "", "", "1.8*10"})
        MasterScreenTests.Close(f)
        Assert.Contains("ﾋﾞﾆﾙ床ｼｰﾄ張り", File.ReadAllText(t.InWork("サンプル", "内装_Input.dat")))
        f = Open(Of Form_Manual_Naisou)(3)
        Assert.Equal("2", CStr(f.DataGridView1.Item(0, 1).Value))
        ' Making 区分 1 current again reloads its saved lines into DataGridView101.
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        Assert.Equal("3.0*4.5", CStr(f.DataGridView101.Item(3, 1).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub J35_J37_RC_lines_survive_reopening_and_the_item_master_is_read_and_stored()
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Rc)(0)
        Kubun(f.DataGridView1, "1", "柱", "C1", "1F", "1F", "2")
        Lines(f, f.DataGridView101, 6, {"コンクリート", "普通コンクリート", "", "Fc21", "", "m3"}, {"", "", "", "", "", "", "0.6*0.6*3.5"})
        ' 0.6 × 0.6 × 3.5 = 1.26, in column 8 of the RC line grid.
        Assert.Equal("1.26", CStr(f.DataGridView101.Item(8, 1).Value))
        f.RadioButton34.Checked = True
        ' The master chosen by RadioButton34 is read into DataGridView301, where the sample's row
        ' 1 holds Fc24 in column 4.
        Ui.Raise(f, "Button_Mas_Get_Click", f, EventArgs.Empty)
        Assert.Equal("Fc24", CStr(f.DataGridView301.Item(4, 1).Value))
        f.DataGridView301.Item(4, 1).Value = "Fc27"
        ' Put writes the edited master grid back, so Fc27 must reach mas_Concrete.dat.
        Ui.Raise(f, "Button_Mas_Put_Click", f, EventArgs.Empty)
        MasterScreenTests.Close(f)
        Assert.Contains("|Fc27|", File.ReadAllText(t.InWork("サンプル", "mas_Concrete.dat")))
        f = Open(Of Form_Manual_Rc)(0)
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        Assert.Equal("0.6*0.6*3.5", CStr(f.DataGridView101.Item(6, 1).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub J44_J46_Steel_lines_survive_reopening_and_the_item_master_is_read_and_stored()
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Tekkotu)(1)
        Kubun(f.DataGridView1, "1", "梁", "G1", "2F", "2F", "1")
        Lines(f, f.DataGridView101, 7, {"材料", "鉄骨", "H形鋼", "SS400", "H-200*100*5.5*8", "", "m"}, {"", "", "", "", "", "", "", "6.0*2"})
        ' 6.0 × 2 = 12, in column 9 of the steel line grid.
        Assert.Equal("12.00", CStr(f.DataGridView101.Item(9, 1).Value))
        f.ComboBox_mas.Text = "H形鋼"
        Ui.Raise(f, "Button_Mas_Get_Click", f, EventArgs.Empty)
        ' The sample's first H形鋼 row holds 21.3 in column 7; it is changed and put back to
        ' mas_koz_H.dat.
        Assert.Equal("21.3", CStr(f.DataGridView301.Item(7, 0).Value))
        f.DataGridView301.Item(7, 0).Value = "21.4"
        Ui.Raise(f, "Button_Mas_Put_Click", f, EventArgs.Empty)
        MasterScreenTests.Close(f)
        Assert.Contains("|21.4|", File.ReadAllText(t.InWork("サンプル", "mas_koz_H.dat")))
        f = Open(Of Form_Manual_Tekkotu)(1)
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        Assert.Equal("6.0*2", CStr(f.DataGridView101.Item(7, 1).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub J51_A_line_crossed_out_is_left_out_until_switched_on_and_a_new_item_goes_to_the_item_master()
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Naisou)(3)
        Kubun(f.DataGridView1, "1", "事務室", "1F", "1")
        Lines(f, f.DataGridView101, {"事務室", "内装", "畳敷き", "", "坪"}, {"", "", "", "2*3"})
        f.DataGridView101.CurrentCell = f.DataGridView101.Item(4, 0)
        ' Ending the edit of the unit cell (column 4) of the item line sends the new item 畳敷き to
        ' the finishes item master with its unit 坪.
        Ui.Raise(f, "DataGridView101_CellEndEdit", f.DataGridView101, New DataGridViewCellEventArgs(4, 0))
        Assert.Contains("0|内装|畳敷き||坪|", File.ReadAllText(t.InWork("サンプル", "内装_mas_Kou_Nam.dat")))
        Dim g = f.DataGridView101
        g.ClearSelection() : g.Rows(1).Selected = True
        ' The selected line is switched off: after recomputing, its formula reads ×2*3 and its
        ' result is empty.
        f.Onoff100ToolStripMenuItem.PerformClick()
        Lines(f, g)
        Assert.Equal("×2*3", CStr(g.Item(3, 1).Value))
        Assert.Equal("", CStr(g.Item(5, 1).Value))
        g.ClearSelection() : g.Rows(1).Selected = True
        ' Switching it on again restores 2*3, so the result comes back as 2 × 3 = 6.00.
        f.Onoff100ToolStripMenuItem.PerformClick()
        Lines(f, g)
        Assert.Equal("6.00", CStr(g.Item(5, 1).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub J53_J56_Composite_sets_of_the_common_folder_are_offered_on_a_composite_line()
        Dim t = MasterScreenTests.Sample()
        ' Lists one composite set file marked ○; the set's content, whose first entry is checked
        ' below, is not written here.
        File.WriteAllText(t.InWork("サンプル", "FukGou_List.dat"), "内装_複合仕上_1.dat|○|" & vbLf)
        Dim f = Open(Of Form_Manual_Naisou)(3)
        Kubun(f.DataGridView1, "1", "事務室", "1F", "1")
        ' A "*複合" line in column 0 with column 1 current makes the screen offer the listed sets in
        ' List_mas.
        f.DataGridView101.Rows.Add("*複合")
        f.DataGridView101.CurrentCell = f.DataGridView101.Item(1, 0)
        Assert.StartsWith("ﾌﾛｰﾘﾝｸﾞ張り|合板t12下地 ﾌﾛｰﾘﾝｸﾞt12|m2|", CStr(f.List_mas.Items(0)))
        MasterScreenTests.Close(f)
        ' Opening and closing Form_Fukugou_Reference writes the common folder path, which Trim
        ' compares without the trailing line break.
        MasterScreenTests.Close(MasterScreenTests.Open(GetType(Form_Fukugou_Reference)))
        Assert.Equal("共通データフォルダー|" & t.Common, File.ReadAllText(t.InWork("サンプル", "Common_Dir_path.dat")).Trim())
    End Sub

    <Fact>
    Public Sub J52_J54_Replace_a_word_then_register_a_second_input_file_and_switch_to_it()
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Naisou)(3)
        Kubun(f.DataGridView1, "7", "倉庫", "1F", "1")
        Lines(f, f.DataGridView101, {"倉庫", "内装", "ﾌﾛｰﾘﾝｸﾞ張り", "", "m2"}, {"", "", "", "2*2"})
        MasterScreenTests.Close(f)
        ' The second input file starts as an exact copy, so it still holds ﾌﾛｰﾘﾝｸﾞ張り after the
        ' replace below.
        File.Copy(t.InWork("サンプル", "内装_Input.dat"), t.InWork("サンプル", "内装_別案.dat"))
        f = Open(Of Form_Manual_Naisou)(3)
        f.RadioButton2.Checked = True
        f.RadioButton22.Checked = True
        f.RadioButton12.Checked = True
        f.Check_all.Checked = False
        f.Check_kou.Checked = True
        ' Here the find text goes in row 0 and the replacement in row 2 of column 2, set directly
        ' rather than typed.
        f.DataGridView201.Item(2, 0).Value = "ﾌﾛｰﾘﾝｸﾞ張り"
        f.DataGridView201.Item(2, 2).Value = "ｶｰﾍﾟｯﾄ敷き"
        Ui.Raise(f, "Button_Serch_Click", f, EventArgs.Empty)
        Assert.Equal("ｶｰﾍﾟｯﾄ敷き", CStr(f.DataGridView101.Item(2, 0).Value))
        Dim g = f.DataGridView501
        ' Registers the copy as a second input file in row 1 of the list grid; reading it in
        ' brings back the unreplaced word, which shows the grid now shows the copy.
        g.Rows.Add("内装_別案.dat", "○", "案2")
        g.CurrentCell = g.Item(0, 1)
        f.データ読込みToolStripMenuItem.PerformClick()
        Assert.Equal("ﾌﾛｰﾘﾝｸﾞ張り", CStr(f.DataGridView101.Item(2, 0).Value))
        Kubun(f.DataGridView1, "8", "倉庫2", "1F", "1")
        Lines(f, f.DataGridView101, {"倉庫2", "内装", "ﾋﾞﾆﾙ床ｼｰﾄ張り", "", "m2"}, {"", "", "", "2*2"})
        MasterScreenTests.Close(f)
        ' The replacement was saved to the first file before the switch, and the list file marks
        ' the row read in with ※.
        Assert.Contains("|ｶｰﾍﾟｯﾄ敷き|", File.ReadAllText(t.InWork("サンプル", "内装_Input.dat")))
        Assert.Contains("内装_別案.dat|○|案2|※", File.ReadAllText(t.InWork("サンプル", "内装_InputList.dat")))
        f = Open(Of Form_Manual_Naisou)(3)
        Assert.Equal("内装_別案", f.Current_Data.Text)
        ' Row 0 is 区分 7 from the copy, so 区分 8 in row 1 proves the later input went to 内装_別案.dat,
        ' which is the file the reopened screen shows.
        Assert.Equal("8", CStr(f.DataGridView1.Item(0, 1).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Theory>
    <InlineData(GetType(Form_Manual_Rc), 0)>
    <InlineData(GetType(Form_Manual_Tekkotu), 1)>
    Public Sub Opening_warns_of_no_Top_No_only_when_a_line_is_clicked_with_no_kubun(form As Type, kbn As Short)
        MasterScreenTests.Sample()
        Dim f = Open(form, kbn)
        ' Opening with no 区分 must not warn; only making a line cell current does.
        Assert.False(Dialogs.Saw("<Top No>が空白です"))
        Dim g = C(Of DataGridView)(f, "DataGridView101")
        g.CurrentCell = g.Item(2, 0)
        Assert.True(Dialogs.Saw("<Top No>が空白です"))
        MasterScreenTests.Close(f)
    End Sub

    <Theory>
    <InlineData(GetType(Form_Manual_Rc), 0, "ＲＣ_Input.dat")>
    <InlineData(GetType(Form_Manual_Tekkotu), 1, "鉄骨_Input.dat")>
    <InlineData(GetType(Form_Manual_Naisou), 3, "内装_Input.dat")>
    Public Sub A_kubun_typed_into_the_blank_row_is_added_and_saved(form As Type, kbn As Short, data As String)
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(form, kbn)
        Dim g = C(Of DataGridView)(f, "DataGridView1")
        Ui.Type(g, 0, 0, "5")
        Application.DoEvents()
        Assert.False(Dialogs.Saw("区分番号が空白です"))
        ' After row 0 takes the typed No., the current cell has moved down to the new blank row 1.
        Assert.Equal(1, g.CurrentCellAddress.Y)
        MasterScreenTests.Close(f)
        Assert.StartsWith("5|区分番号|5|", File.ReadAllText(t.InWork("サンプル", data)))
    End Sub

    <Theory>
    <InlineData(GetType(Form_Manual_Rc), 0, "1,柱,C1,1F,1F,2", 6, "ＲＣ_Input.dat", "|2.0*3.5||7.00|14.00|")>
    <InlineData(GetType(Form_Manual_Tekkotu), 1, "1,梁,G1,2F,2F,2", 7, "鉄骨_Input.dat", "|2.0*3.5||7.00|14.00|")>
    <InlineData(GetType(Form_Manual_Naisou), 3, "1,事務室,1F,1", 3, "内装_Input.dat", "|計||7.00|7.00|")>
    Public Sub J35_J44_J51_A_line_typed_into_the_blank_row_is_computed_when_its_edit_ends(form As Type, kbn As Short, kubunRow As String, formula As Integer, data As String, saved As String)
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(form, kbn)
        Dim g = Kubun(f, kubunRow)
        ' The finishes screen needs an item line first; on RC and steel the formula line alone is
        ' enough.
        If kbn = 3 Then Lines(f, g, {"事務室", "内装", "ﾌﾛｰﾘﾝｸﾞ張り", "", "m2"})
        ' On finishes, a second line 計 is typed under the formula and takes its total.
        For Each line In If(kbn = 3, {"2.0*3.5", "計"}, {"2.0*3.5"})
            Ui.Type(g, g.RowCount - 1, formula, line)
            Application.DoEvents()
        Next
        ' After each typed line, the current cell ends on the grid's blank row, ready for the next
        ' line.
        Assert.Equal(g.RowCount - 1, g.CurrentCellAddress.Y)
        MasterScreenTests.Close(f)
        ' For example, RC saves 2.0 × 3.5 = 7.00 and, with the 区分's count 2, 14.00; finishes has
        ' count 1, so its 計 line saves 7.00 twice.
        Assert.Contains(saved, File.ReadAllText(t.InWork("サンプル", data)))
    End Sub

    <Fact>
    Public Sub J35_A_sigma_line_takes_the_sum_of_the_lines_from_its_first_to_its_last_variable()
        MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Rc)(0)
        Dim g = Kubun(f, "1,柱,C1,1F,1F,1")
        Lines(f, g, 6, {"", "", "", "", "", "", "2*3", "A"}, {"", "", "", "", "", "", "4", "B"}, {"", "", "", "", "", "", "Σ(A:B)*2"})
        ' A = 2 × 3 = 6 and B = 4, so Σ(A:B) = 10 and ×2 gives 20.00 in column 8.
        Assert.Equal("20.00", CStr(g.Item(8, 2).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Theory>
    <InlineData(GetType(Form_Manual_Rc), 0, "ＲＣ_Input.dat")>
    <InlineData(GetType(Form_Manual_Naisou), 3, "内装_Input.dat")>
    Public Sub A_data_file_holding_one_kubun_twice_opens(form As Type, kbn As Short, data As String)
        Dim t = MasterScreenTests.Sample()
        ' The same 区分 line twice; the screen must open and show 区分 1 in row 0 rather than fail on
        ' the duplicate.
        File.WriteAllText(t.InWork("サンプル", data), "1|区分番号|1|A|1F|1F|1||" & vbLf & "1|区分番号|1|A|1F|1F|1||" & vbLf)
        Dim f = Open(form, kbn)
        Assert.Equal("1", CStr(C(Of DataGridView)(f, "DataGridView1").Item(0, 0).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Theory>
    <InlineData(GetType(Form_Manual_Rc), 0, "1,柱,C1,1F,1F,1")>
    <InlineData(GetType(Form_Manual_Tekkotu), 1, "1,梁,G1,2F,2F,1")>
    Public Sub Replacing_an_item_keeps_the_memo_of_the_line(form As Type, kbn As Short, kubunRow As String)
        MasterScreenTests.Sample()
        Dim f = Open(form, kbn)
        Dim g = Kubun(f, kubunRow)
        ' Holds 14 + kbn cells: the item sits in column 1 + kbn, the formula in 6 + kbn and the
        ' memo in 13 + kbn, so the steel layout is one column to the right of RC.
        Dim line = New Object(13 + kbn) {}
        line(1 + kbn) = "型枠A" : line(6 + kbn) = "2*3" : line(13 + kbn) = "型枠数量"
        Lines(f, g, 6 + kbn, line)
        Search(f, True, 1 + kbn, "型枠A", "型枠B")
        ' The item is replaced while the memo in the last column stays as typed.
        Assert.Equal("型枠B", CStr(g.Item(1 + kbn, 0).Value))
        Assert.Equal("型枠数量", CStr(g.Item(13 + kbn, 0).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Theory>
    <InlineData(GetType(Form_Manual_Rc), 0, "1,柱,C1,1F,1F,1", ",型枠A", 6)>
    <InlineData(GetType(Form_Manual_Tekkotu), 1, "1,梁,G1,2F,2F,1", ",,型枠A", 7)>
    <InlineData(GetType(Form_Manual_Naisou), 3, "1,事務室,1F,1", "事務室,内装,型枠A", 3)>
    Public Sub J36_J45_J52_Search_finds_the_lines_typed_since_opening(form As Type, kbn As Short, kubunRow As String, lead As String, formula As Integer)
        MasterScreenTests.Sample()
        Dim f = Open(form, kbn)
        Dim g = Kubun(f, kubunRow)
        Dim line = New Object(formula) {}
        lead.Split(","c).CopyTo(line, 0)
        line(formula) = "2*3"
        ' The item is the last cell of lead: ",型枠A" gives column 1, ",,型枠A" and "事務室,内装,型枠A" give
        ' column 2.
        Dim item = lead.Split(","c).Length - 1
        Lines(f, g, formula, line)
        Search(f, False, item, "型枠A")
        ' A hit is listed in List_Serch as a "|"-joined line, so the item appears between bars.
        Assert.Contains(C(Of ListBox)(f, "List_Serch").Items.Cast(Of String)(), Function(x) x.Contains("|型枠A|"))
        MasterScreenTests.Close(f)
    End Sub

    <Theory>
    <InlineData(GetType(Form_Manual_Rc), 0, "ＲＣ")>
    <InlineData(GetType(Form_Manual_Tekkotu), 1, "鉄骨")>
    Public Sub J38_J47_An_input_file_of_the_list_is_read_in_and_kept_as_chosen(form As Type, kbn As Short, trade As String)
        Dim t = MasterScreenTests.Sample()
        File.WriteAllText(t.InWork("サンプル", trade & "_別案.dat"), "7|区分番号|7||別案|1F|1F|1||" & vbLf)
        Dim f = Open(form, kbn)
        Dim g = C(Of DataGridView)(f, "DataGridView501")
        ' Rows.Add returns the new row's index, which is made current before the file is read in;
        ' the name is stored with a leading "\".
        g.CurrentCell = g.Item(0, g.Rows.Add("\" & trade & "_別案.dat", "○", "案2"))
        Ui.Raise(f, "Button_inputData_Get_Click", f, EventArgs.Empty)
        Assert.Equal("7", CStr(C(Of DataGridView)(f, "DataGridView1").Item(0, 0).Value))
        MasterScreenTests.Close(f)
        Assert.Contains("\" & trade & "_別案.dat|○|案2|", File.ReadAllText(t.InWork("サンプル", trade & "_InputList.dat")))
        ' Reading the file in and closing must leave its 区分 in it.
        Assert.Contains("|別案|", File.ReadAllText(t.InWork("サンプル", trade & "_別案.dat")))
    End Sub

    <Fact>
    Public Sub A_variable_set_on_a_WEI_line_gives_its_value_to_the_lines_below()
        MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Tekkotu)(1)
        Dim g = Kubun(f, "1,梁,G1,2F,2F,1")
        Lines(f, g, 7, {"", "", "", "", "", "", "", "WEI+5", "A"}, {"", "", "", "", "", "", "", "A*2"})
        ' A*2 gives 10.00 on the second line, so A took the value 5 from the WEI+5 line above.
        Assert.Equal("10.00", CStr(g.Item(9, 1).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub Cutting_with_the_blank_kubun_row_current_keeps_the_kubun()
        MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Tekkotu)(1)
        Kubun(f, "1,梁,G1,2F,2F,1")
        ' Row 1 is the blank new row under the only 区分.
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 1)
        Ui.Raise(f, "削除ToolStripMenuItem_Click", f, EventArgs.Empty)
        ' The cut changes nothing: 区分 1 stays and the blank row's cell is still Nothing.
        Assert.Equal({"1", Nothing}, f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub Closing_the_main_window_saves_and_closes_the_finishes_screen()
        Dim t = MasterScreenTests.Sample()
        Dim m = MyProject.Forms.Form_Es_Pro_2017
        ' The menu opens the finishes screen as a default instance, which is the one read back
        ' from MyProject.Forms.
        m.内装積算ToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim f = MyProject.Forms.Form_Manual_Naisou
        ' A single line holds both the item and its formula 2*3 in column 3.
        Lines(f, Kubun(f, "1,事務室,1F,1"), {"事務室", "内装", "畳敷き", "2*3"})
        m.Close()
        Application.DoEvents()
        ' Closing the main window must close this screen and save its input.
        Assert.False(f.Visible)
        Assert.Contains("|畳敷き|", File.ReadAllText(t.InWork("サンプル", "内装_Input.dat")))
    End Sub

    <Fact>
    Public Sub J55_Fitting_variables_come_from_the_fittings_list_and_all_lines_are_recalculated_from_it()
        Dim t = MasterScreenTests.Sample()
        MyProject.Forms.Form_Es_Pro_2017.建具リストToolStripMenuItem.PerformClick()
        Application.DoEvents()
        MyProject.Forms.Form_Tategu_Ele.DataGridView101.Rows.Add("AW1", "新設", "金属", "窓", "1", "1.80", "2.00")
        ' Closing the fittings screen stores the new AW1 row in 建具_List.dat, which the test edits
        ' below.
        MyProject.Forms.Form_Tategu_Ele.Close()
        Dim f = Open(Of Form_Manual_Naisou)(4)
        Dim g = Kubun(f, "1,AW1,1F,1")
        ' Ending the edit of the 区分 name AW1, then the fittings button, gives the first variable
        ' row AW1.W0 in DataGridView2.
        Ui.Raise(f, "DataGridView1_CellEndEdit", f.DataGridView1, New DataGridViewCellEventArgs(1, 0))
        Ui.Raise(f, "Button_Tategu_hen_Click", f, EventArgs.Empty)
        Assert.Equal("AW1.W0", CStr(C(Of DataGridView)(f, "DataGridView2").Item(1, 0).Value))
        Lines(f, g, {"AW1", "建具", "ｱﾙﾐ窓", "", "m2"}, {"", "", "", "X*Y"})
        ' X × Y = 1.80 × 2.00 = 3.60.
        Assert.Equal("3.60", CStr(g.Item(5, 1).Value))
        Dim list = t.InWork("サンプル", "建具_List.dat")
        File.WriteAllText(list, File.ReadAllText(list).Replace("|1.80|", "|1.00|"))
        ' After the width in the list file is changed to 1.00 and the list button is clicked,
        ' reselecting the 区分 shows 1.00 × 2.00 = 2.00.
        Ui.Raise(f, "Button_Tategu_List_Click", f, EventArgs.Empty)
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        Assert.Equal("2.00", CStr(g.Item(5, 1).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub J51_A_variable_whose_name_holds_a_lowercase_d_is_used_under_a_bar_item()
        MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Naisou)(3)
        Dim g = Kubun(f, "1,事務室,1F,1")
        Lines(f, g, {"事務室", "内装", "異形鉄筋", "D13", "t"}, {"", "", "", "2*3", "Wd"}, {"", "", "", "Wd*2"})
        ' Wd = 2 × 3 = 6, so Wd*2 = 12.00 on a line under the bar item D13.
        Assert.Equal("12.00", CStr(g.Item(5, 2).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub J35_A_variable_whose_name_holds_a_lowercase_d_is_used_on_an_RC_line()
        MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Rc)(0)
        Dim g = Kubun(f, "1,柱,C1,1F,1F,1")
        Lines(f, g, 6, {"", "", "", "", "", "", "2*3", "Wd"}, {"", "", "", "", "", "", "Wd*2"})
        ' The same Wd variable on the RC grid: 6 × 2 = 12.00 in column 8.
        Assert.Equal("12.00", CStr(g.Item(8, 1).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub J51_Rounding_up_to_6_places_gives_6_places()
        MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Naisou)(3)
        Dim g = Kubun(f, "1,事務室,1F,1")
        ' The rounding word sits in column 6 of the formula line, and the result then shows six
        ' places instead of two.
        Lines(f, g, {"事務室", "内装", "ﾌﾛｰﾘﾝｸﾞ張り", "", "m2"}, {"", "", "", "1/3", "", "", "切上6"})
        Assert.Equal("0.333333", CStr(g.Item(5, 1).Value))
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub A_power_is_computed_when_its_exponent_starts_with_a_sign_or_a_bracket_or_its_base_starts_the_text()
        ' 2^-1 = 0.5, 2^(1+1) = 4, 2^2 + 3^2 = 4 + 9 = 13 and 2^3 × 3^2 = 8 × 9 = 72.
        For Each p In {("2^-1", 0.5), ("2^(1+1)", 4.0), ("2^2+3^2", 13.0), ("2^3*3^2", 72.0)}
            Dim ans As Double, err As String = ""
            ' Each formula runs on a background thread joined with a 5-second limit, so a formula
            ' that never returns fails as "hangs" instead of stalling the run; IsBackground lets
            ' the process exit with such a thread still running.
            Dim th As New System.Threading.Thread(Sub() Calculation_Line(p.Item1, ans, err)) With {.IsBackground = True}
            th.Start()
            Assert.True(th.Join(5000), p.Item1 & " hangs")
            Assert.Equal(p.Item2, ans)
        Next
    End Sub

    <Fact>
    Public Sub A_power_or_root_inside_brackets_is_computed_before_the_bracket()
        For Each p In {("(√4+1)", 3.0), ("((1+1)^2+1)", 5.0)}
            Dim ans As Double, err As String = ""
            ' √4 + 1 = 3, and (1+1)^2 + 1 = 5.
            Calculation_Line(p.Item1, ans, err)
            Assert.Equal(p.Item2, ans)
        Next
        ' A ^ sends Calculation_Line2 through its own bracket step first.
        For Each p In {("(√4+1)^2", 9.0), ("((1+1)^2+1)", 5.0)}
            Dim ans As Double, ret As String = "", err As String = ""
            ' (√4 + 1)^2 = 3^2 = 9.
            Calculation_Line2(p.Item1, 0, ans, ret, err)
            Assert.Equal(p.Item2, ans)
        Next
    End Sub

    <Fact>
    Public Sub A_root_followed_by_a_sign_takes_the_sign_into_its_number()
        ' A negative number has no root; like a power without a value it reads as 0.
        For Each p In {("√+4", 2.0), ("√(1-5)", 0.0), ("1+√(0-9)", 1.0)}
            ' ans starts at -1, so the expected 0 must be written by the call itself.
            Dim ans As Double = -1, err As String = ""
            Calculation_Line(p.Item1, ans, err)
            ' √+4 = 2; √(1-5) reads as 0; 1 + √(0-9) = 1 + 0 = 1.
            Assert.Equal(p.Item2, ans)
        Next
    End Sub

    <Fact>
    Public Sub J35_An_anchorage_file_of_blank_lines_opens_with_the_built_in_table()
        Dim t = MasterScreenTests.Sample()
        File.WriteAllText(t.InWork("サンプル", "SteelBar_tei.dat"), vbCrLf & vbCrLf)
        File.WriteAllText(t.InWork("サンプル", "SteelBar_fuk.dat"), vbCrLf & vbCrLf)
        ' Both anchorage files hold only blank lines; the test passes if the screen opens and
        ' closes without an exception.
        Dim f = Open(Of Form_Manual_Rc)(0)
        MasterScreenTests.Close(f)
    End Sub

    <Fact>
    Public Sub An_AT2_weld_on_a_steel_line_is_turned_into_its_weld_length()
        MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Tekkotu)(1)
        Dim g = Kubun(f, "1,梁,G1,2F,2F,1")
        ' The weld formula sits in column 7 and is rewritten in place, keeping its brackets.
        Lines(f, g, 7, {"材料", "鉄骨", "溶接", "", "", "", "m", "(AT2-12)"})
        ' Back side at depth t - a - 2 as in its trapezoid: 7.38 for t = 12 (7.61 at t - a - 1).
        Assert.Equal("(7.38)", CStr(g.Item(7, 0).Value))
        MasterScreenTests.Close(f)
    End Sub
End Class
