Imports System.Reflection
Imports System.Drawing

''' <summary>個別 input screens (J39–J43 RC, J48–J49 S), opened directly as their licence-gated
''' menu items would open them, on the sample project.</summary>
Public Class KobetuScreenTests
    ' Each screen, the file it saves and a box of its input area that keeps what is typed.
    Public Shared ReadOnly Screens As New TheoryData(Of Type, String, String) From {
        {GetType(Form_RcKobetu_Fnd), "RC個別基礎_Input.dat", "flv"}, {GetType(Form_RcKobetu_Col), "RC個別柱_Input.dat", "kaidaka"},
        {GetType(Form_RcKobetu_Gir), "RC個別梁_Input.dat", "spn"}, {GetType(Form_RcKobetu_Slb), "RC個別ｽﾗﾌﾞ_Input.dat", "slv"},
        {GetType(Form_RcKobetu_Wpl), "RC個別壁_Input.dat", "spn"}, {GetType(Form_SKobetu_Col), "S個別柱_Input.dat", "spnl"},
        {GetType(Form_SKobetu_Gir), "S個別梁_Input.dat", "spnl"}}

    Private Shared Function Open(form As Type) As Form
        Return MasterScreenTests.Open(form)
    End Function

    Private Shared Function Grid(f As Form) As DataGridView
        Return MasterScreenTests.Grid(f, "DataGridView1")
    End Function

    Private Shared Function Box(f As Form, name As String) As Control
        Return f.Controls.Find(name, True).Single()
    End Function

    ''' <summary>Types text into a box of the input area and leaves it, which saves the 区分.</summary>
    Private Shared Sub Enter(f As Form, name As String, text As String)
        Box(f, name).Text = text
        Ui.Raise(f, UCase(name(0)) & name.Substring(1) & "_Leave", Box(f, name), EventArgs.Empty)
    End Sub

    ''' <summary>Clicks an item of the 区分 grid's right-click menu.</summary>
    Private Shared Sub Menu(f As Form, item As String)
        CType(f.GetType().GetProperty(item, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ToolStripMenuItem).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects row r of the 区分 grid, as a click on its row header does.</summary>
    Private Shared Sub Pick(g As DataGridView, r As Integer)
        g.CurrentCell = g.Item(0, r)
        g.ClearSelection()
        g.Rows(r).Selected = True
    End Sub

    Private Shared Function Input(t As TestFolder, file As String) As String
        Return IO.File.ReadAllText(t.InWork("サンプル", file))
    End Function

    ' One 区分 with its floor picked from the list and a value in the input area, closed,
    ' reopened and read back.
    <Theory>
    <MemberData(NameOf(Screens))>
    Public Sub J39_J43_J48_J49_A_kubun_is_saved_on_close_and_shown_again(form As Type, file As String, value As String)
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(form)
        Dim g = Grid(f)
        Ui.Type(g, 0, 0, "1")
        Ui.Type(g, 0, 2, "名前")
        g.CurrentCell = g.Item(3, 0)
        Dim l = CType(Box(f, "List_mas"), ListBox)
        l.SelectedIndex = l.Items.Cast(Of Object).ToList().FindIndex(Function(i) Trim(i) = "2F")
        Ui.Raise(f, "List_mas_Click", l, EventArgs.Empty)
        Ui.Type(g, 0, 5, "1")
        Dim calc = CType(f.Controls.Find("Combo_calc", True).SingleOrDefault(), ComboBox)
        If calc IsNot Nothing Then calc.SelectedIndex = 2 : Ui.Raise(f, "Combo_calc_Leave", calc, EventArgs.Empty)
        Enter(f, value, "5400")
        MasterScreenTests.Close(f)
        Assert.StartsWith("1|区分番号|1||名前|2F|", Input(t, file))
        f = Open(form)
        g = Grid(f)
        Assert.Equal("2F", CStr(g.Item(3, 0).Value))
        Assert.Equal("5400", Box(f, value).Text)
        If calc IsNot Nothing Then Assert.Equal("内法長さ直接入力", Box(f, "Combo_calc").Text)
        MasterScreenTests.Close(f)
    End Sub

    ' A 区分 copied onto a second row takes its values and input, a row inserted above and then
    ' cut is gone, and × on/off greys a row out and back.
    <Theory>
    <MemberData(NameOf(Screens))>
    Public Sub Kubun_rows_are_copied_pasted_cut_and_crossed_out(form As Type, file As String, value As String)
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(form)
        Dim g = Grid(f)
        Ui.Type(g, 0, 0, "1")
        Ui.Type(g, 0, 1, "X1")
        Ui.Type(g, 0, 2, "名前")
        Enter(f, value, "5400")
        Pick(g, 0)
        Menu(f, "コピーToolStripMenuItem")
        Ui.Type(g, 1, 0, "2")
        Pick(g, 1)
        Menu(f, "貼付けToolStripMenuItem")
        Assert.Equal("名前", CStr(g.Item(2, 1).Value))
        Menu(f, "追加ToolStripMenuItem")
        Ui.Type(g, 1, 0, "3")
        Pick(g, 1)
        Menu(f, "削除ToolStripMenuItem")
        Pick(g, 0)
        Menu(f, "OnoffToolStripMenuItem")
        Assert.Equal(Color.LightGray, g.Item(3, 0).Style.BackColor)
        Pick(g, 1)
        Menu(f, "OnoffToolStripMenuItem")
        Menu(f, "OnoffToolStripMenuItem")
        MasterScreenTests.Close(f)
        Dim d = Input(t, file)
        Assert.Contains("1|区分番号|1|X1|×名前|", d)
        Assert.Contains("2|区分番号|2|X1|名前|", d)
        Assert.DoesNotContain("3|区分番号", d)
        Dim rows = Function(k As String) d.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.StartsWith(k) AndAlso Not l.Contains("区分番号")).Select(Function(l) l.Substring(2)).ToList()
        Assert.Equal(rows("1|"), rows("2|"))
    End Sub

    ' Cut with the blank row current: the blank row cannot be removed, and the 区分 above stays
    ' and is saved.
    <Theory>
    <InlineData(GetType(Form_RcKobetu_Fnd), "RC個別基礎_Input.dat")>
    <InlineData(GetType(Form_RcKobetu_Col), "RC個別柱_Input.dat")>
    <InlineData(GetType(Form_RcKobetu_Gir), "RC個別梁_Input.dat")>
    <InlineData(GetType(Form_RcKobetu_Slb), "RC個別ｽﾗﾌﾞ_Input.dat")>
    <InlineData(GetType(Form_RcKobetu_Wpl), "RC個別壁_Input.dat")>
    Public Sub J39_J43_Cutting_the_blank_row_leaves_the_kubun_above_alone(form As Type, file As String)
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(form)
        Dim g = Grid(f)
        Ui.Type(g, 0, 0, "1")
        Pick(g, g.RowCount - 1)
        Menu(f, "削除ToolStripMenuItem")
        Assert.Equal("1", CStr(g.Item(0, 0).Value))
        MasterScreenTests.Close(f)
        Assert.StartsWith("1|区分番号|1|", Input(t, file))
    End Sub

    ' One 400-deep bracket at 3000 with 13 mm flanges: each flange is 13 thick, which is first
    ' met by PL-16 in the standard plates 6…25 and goes up two sizes (condition 2ｻｲｽﾞｱｯﾌﾟ) to 22,
    ' above the 19 minimum; the upper plate hangs from 3000, the lower one stands on 2600 and
    ' reaches 2622. Clearing the panels leaves the bracket alone.
    <Fact>
    Public Sub J48_Panel_plates_are_sized_from_the_bracket_and_cleared_again()
        Dim t = MasterScreenTests.Sample()
        IO.File.AppendAllLines(t.InWork("サンプル", "mas_koz_PL.dat"), {16, 19, 22, 25}.Select(Function(n) "材料|鉄骨|鋼板|SS400|PL-" & n & "||t|0|||標準鋼板|"))
        Dim f = CType(Open(GetType(Form_SKobetu_Col)), Form_SKobetu_Col)
        Ui.Type(f.DataGridView1, 0, 0, "1")
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        Dim p = f.DataGridView2
        Ui.Type(p, 0, 2, "H-400*200*8*13")
        Ui.Type(p, 0, 5, "3000")
        Ui.Raise(f, "Button1_Click", f.Button1, EventArgs.Empty)
        Assert.Equal({"通しﾀﾞｲﾔ", "22", "SN490C", "3000", "top"}, {13, 14, 15, 18, 19}.Select(Function(c) CStr(p.Item(c, 0).Value)))
        Assert.Equal({"通しﾀﾞｲﾔ", "22", "SN490C", "2622", "down"}, {13, 14, 15, 18, 19}.Select(Function(c) CStr(p.Item(c, 1).Value)))
        MasterScreenTests.Close(f)
        Assert.Contains("|通しﾀﾞｲﾔ|22|SN490C|", Input(t, "S個別柱_Input.dat"))
        f = CType(Open(GetType(Form_SKobetu_Col)), Form_SKobetu_Col)
        p = f.DataGridView2
        Ui.Raise(f, "Button_Panel_Clr_Click", f.Button_Panel_Clr, EventArgs.Empty)
        Assert.Equal("H-400*200*8*13", CStr(p.Item(2, 0).Value))
        Assert.Null(p.Item(13, 0).Value)
        Assert.Equal(2, p.RowCount)
        MasterScreenTests.Close(f)
        Assert.DoesNotContain("通しﾀﾞｲﾔ|22", Input(t, "S個別柱_Input.dat"))
    End Sub

    ' A No. typed into the blank row is taken up when its edit ends: no 区分番号が空白です,
    ' and the 区分 is saved.
    <Fact>
    Public Sub J40_A_kubun_typed_into_the_blank_row_is_kept_and_saved()
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(GetType(Form_RcKobetu_Col))
        Dim g = Grid(f)
        Ui.Type(g, g.RowCount - 1, 0, "1")
        Application.DoEvents()
        Assert.False(Dialogs.Saw("区分番号が空白です"))
        MasterScreenTests.Close(f)
        Assert.StartsWith("1|区分番号|1|", Input(t, "RC個別柱_Input.dat"))
    End Sub

    ' With 2F as the GL storey, a column from 1F to 2F worked out from the storey heights
    ' (自動) spans 1F's 3500, not that plus 2F's level.
    <Fact>
    Public Sub J48_A_column_spans_its_storeys_when_GL_is_not_the_lowest_storey()
        Dim t = MasterScreenTests.Sample()
        IO.File.WriteAllLines(t.InWork("サンプル", "rc_vol_gl.dat"), {"対象GL層名|2F", "設計GLﾚﾍﾞﾙ|0", "現況GLﾚﾍﾞﾙ|-100"})
        Dim f = CType(Open(GetType(Form_SKobetu_Col)), Form_SKobetu_Col)
        Dim g = f.DataGridView1
        Ui.Type(g, 0, 0, "1")
        Ui.Type(g, 0, 3, "1F")
        Ui.Type(g, 0, 4, "2F")
        Ui.Type(g, 0, 5, "1")
        g.CurrentCell = g.Item(0, 0)
        f.Combo_calc.SelectedIndex = 3
        f.cfu.Text = "C1" : f.inam.Text = "G1" : f.jnam.Text = "G2"
        Ui.Raise(f, "Calc_Keisan")
        Assert.Equal("3500", f.spnl.Text)
        MasterScreenTests.Close(f)
    End Sub

    ' A bolt length "L=20+30" typed into the first row of the beam's 手計算 grid is worked out
    ' as on any other row.
    <Fact>
    Public Sub J49_A_bolt_length_in_the_first_hand_row_is_worked_out()
        MasterScreenTests.Sample()
        Dim f = CType(Open(GetType(Form_SKobetu_Gir)), Form_SKobetu_Gir)
        Ui.Type(f.DataGridView1, 0, 0, "1")
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        Dim h = f.DataGridView101
        h.Rows.Add("ﾎﾞﾙﾄ", "", "普通ﾎﾞﾙﾄ", "SS400", "M20")
        Ui.Type(h, 0, 5, "L=20+30")
        Assert.Equal("L=75", CStr(h.Item(5, 0).Value))
        MasterScreenTests.Close(f)
    End Sub

    ' A 増打ち typed into the blank row of beam G1's 増打ち grid keeps its 符号 and is saved
    ' as a 増打ち配置 line.
    <Fact>
    Public Sub J41_An_added_thickness_typed_into_the_blank_row_is_saved()
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(GetType(Form_RcKobetu_Gir))
        Dim g = Grid(f)
        Ui.Type(g, 0, 0, "1")
        Application.DoEvents()
        Ui.Type(g, 0, 1, "G1")
        Dim m = MasterScreenTests.Grid(f, "DataGridView_Gmas")
        Ui.Type(m, m.RowCount - 1, 0, "ZU1")
        Application.DoEvents()
        Ui.Type(m, 0, 2, "50")
        Assert.Equal("ZU1", CStr(m.Item(0, 0).Value))
        MasterScreenTests.Close(f)
        Assert.Contains("1|増打ち配置|ZU1||50|", Input(t, "RC個別梁_Input.dat"))
    End Sub

    ' Two slits picked from the list, each with the blank row of the slit grid current: the
    ' second goes into a row of its own below the first, and both are saved.
    <Fact>
    Public Sub J43_A_slit_picked_for_the_blank_row_goes_below_the_slits_above()
        Dim t = MasterScreenTests.Sample()
        IO.File.WriteAllLines(t.InWork("サンプル", "Srt_Ele_Lst.dat"), {"構造ｽﾘｯﾄ|SW1|鉛直|25|", "構造ｽﾘｯﾄ|SW2|下端|25|"})
        Dim f = Open(GetType(Form_RcKobetu_Wpl))
        Ui.Type(Grid(f), 0, 0, "1")
        Pick(Grid(f), 0)
        Dim s = MasterScreenTests.Grid(f, "DataGridView_Srt")
        Dim l = CType(Box(f, "List_mas"), ListBox)
        For Each i In {0, 1}
            s.CurrentCell = s.Item(0, s.RowCount - 1)
            l.SelectedIndex = i
            Ui.Raise(f, "List_mas_Click", l, EventArgs.Empty)
        Next
        MasterScreenTests.Close(f)
        Dim d = Input(t, "RC個別壁_Input.dat")
        Assert.Contains("1|スリット配置|構造ｽﾘｯﾄ__SW1__鉛直__25|鉛直|", d)
        Assert.Contains("1|スリット配置|構造ｽﾘｯﾄ__SW2__下端__25|下端|", d)
    End Sub

    ' Opened as the first screen after start: the member lists stand as the program starts them.
    <Fact>
    Public Sub The_beam_screen_opens_before_the_member_lists_have_been_read()
        MasterScreenTests.Sample()
        GetType(Module_Sharing_Addition).TypeInitializer.Invoke(Nothing, Nothing)
        Dim f = Open(GetType(Form_RcKobetu_Gir))
        Assert.True(f.Visible)
        MasterScreenTests.Close(f)
    End Sub
End Class
