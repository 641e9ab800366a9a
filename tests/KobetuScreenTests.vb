Imports System.Reflection
Imports System.Drawing

''' <summary>個別 input screens (J39–J43 RC, J48–J49 S), opened directly as their licence-gated
''' menu items would open them, on the sample project.</summary>
Public Class KobetuScreenTests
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
    <InlineData(GetType(Form_RcKobetu_Fnd), "RC個別基礎_Input.dat", "flv")>
    <InlineData(GetType(Form_RcKobetu_Col), "RC個別柱_Input.dat", "kaidaka")>
    <InlineData(GetType(Form_RcKobetu_Gir), "RC個別梁_Input.dat", "spn")>
    <InlineData(GetType(Form_RcKobetu_Slb), "RC個別ｽﾗﾌﾞ_Input.dat", "slv")>
    <InlineData(GetType(Form_RcKobetu_Wpl), "RC個別壁_Input.dat", "spn")>
    <InlineData(GetType(Form_SKobetu_Col), "S個別柱_Input.dat", "spnl")>
    <InlineData(GetType(Form_SKobetu_Gir), "S個別梁_Input.dat", "spnl")>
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
        Enter(f, value, "5400")
        MasterScreenTests.Close(f)
        Assert.StartsWith("1|区分番号|1||名前|2F|", Input(t, file))
        f = Open(form)
        g = Grid(f)
        Assert.Equal("2F", CStr(g.Item(3, 0).Value))
        Assert.Equal("5400", Box(f, value).Text)
        MasterScreenTests.Close(f)
    End Sub
    ' A 区分 copied onto a second row takes its values and input, a row inserted above and then
    ' cut is gone, and × on/off greys a row out and back.
    <Theory>
    <InlineData(GetType(Form_RcKobetu_Fnd), "RC個別基礎_Input.dat", "flv")>
    <InlineData(GetType(Form_RcKobetu_Col), "RC個別柱_Input.dat", "kaidaka")>
    <InlineData(GetType(Form_RcKobetu_Gir), "RC個別梁_Input.dat", "spn")>
    <InlineData(GetType(Form_RcKobetu_Slb), "RC個別ｽﾗﾌﾞ_Input.dat", "slv")>
    <InlineData(GetType(Form_RcKobetu_Wpl), "RC個別壁_Input.dat", "spn")>
    <InlineData(GetType(Form_SKobetu_Col), "S個別柱_Input.dat", "spnl")>
    <InlineData(GetType(Form_SKobetu_Gir), "S個別梁_Input.dat", "spnl")>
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
End Class
