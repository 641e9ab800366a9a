Imports Es_Pro_2017.My

''' <summary>
''' Each test writes its own input files into a fresh TestFolder, drives the default form instances,
''' and checks the files written: drawing elements, DXF, link output and master data.
''' </summary>
Public Class DrawingAndLinkTests
    ' A footing in the form Fnd_Ele_Put writes it.
    Private Shared Function Footing(fu As String, w As Integer) As String()
        ' Returns nine records all keyed by fu. w fills both first fields of 基礎形状, and the DXF
        ' test reads it back as a footing's width.
        Return {fu & "|部材符号", fu & "|作図符号|" & fu, fu & "|タイプ|直接基礎|四角|X", fu & "|杭形状|0||||",
                fu & "|基礎形状|" & w & "|" & w & "|100|300|0|800|0", fu & "|ﾍﾞｰｽ筋X|D13|10|200|||",
                fu & "|ﾍﾞｰｽ筋Y|D13|10|200|||", fu & "|柱型|C1|600|600|0|0|1000|ＲＣ一般|",
                fu & "|地業|一般地業|60|50|100|0|"}
    End Function

    ' The foundation list (its menu is licence-gated, so it is opened directly) with F1 2000 and
    ' F2 3000 wide, drawn from its list menu into 作図結果表示.
    Private Shared Function DrawFndList(t As TestFolder) As Form_Drawing_Form
        ' F1's nine records followed by F2's, in one list file.
        File.WriteAllLines(t.InWork("物件", "Fnd_Ele_Lst.dat"), Footing("F1", 2000).Concat(Footing("F2", 3000)))
        Dialogs.Start()
        MyProject.Forms.Form_Es_Pro_2017.Show()
        ' With Dxf_mk set to "1", drawing the list also writes 基礎リスト.DXF, which J88 reads.
        MyProject.Forms.Form_Es_Pro_2017.Dxf_mk.Text = "1"
        MyProject.Forms.Form_Fnd_Ele.Show()
        Application.DoEvents()
        ' DoEvents after the click lets the drawing form show; J88 asserts it is Visible.
        MyProject.Forms.Form_Fnd_Ele.基礎リスト図ToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Return MyProject.Forms.Form_Drawing_Form
    End Function

    Private Shared Sub CloseAll()
        MyProject.Forms.Form_Drawing_Form.Close()
        MyProject.Forms.Form_Fnd_Ele.Close()
        MyProject.Forms.Form_Es_Pro_2017.Close()
    End Sub

    <Fact>
    Public Sub J88_Foundation_list_is_drawn_shown_written_as_DXF_and_printed_on_A3()
        Dim t As New TestFolder("物件")
        Dim d = DrawFndList(t)
        Try
            Assert.True(d.Visible)
            ' Each line is one drawing element of pipe-separated fields: frame, kind, colour,
            ' text, and then its values.
            Dim ele = File.ReadAllLines(t.InWork("物件", "Temp", "Drawing_Element.tmp"))
            ' The F2 label, spaced by the DXF文字間隔 of 環境設定 (1 mm on the sheet, 100 at 1/100).
            Assert.Contains(ele, Function(l) l.StartsWith("ﾘｽﾄ枠|文字|黒|F2|") AndAlso l.EndsWith("|100"))
            ' DXF (JWW): the concrete outlines of the two footings, 2000 and 3000 wide; in the
            ' demo mode every text reads ﾃﾞﾓﾊﾞﾝﾃﾞｽ!.
            Dim dxf = File.ReadAllLines(Path.Combine(t.Root, "基礎リスト.DXF")).Select(Function(l) l.Trim()).ToArray()
            Dim widths As New List(Of Double)
            ' The test takes i + 8 and i + 12 as the x of a LINE's two ends, and i + 10 and i + 14
            ' as their y. A line on layer _0-1_ with equal y is horizontal, and its width is the x
            ' difference, e.g. x 0 to 3000 gives 3000. Stopping at Length - 15 keeps i + 14 in
            ' range.
            For i = 1 To dxf.Length - 15
                If dxf(i) = "LINE" AndAlso dxf(i + 2) = "_0-1_" AndAlso dxf(i + 10) = dxf(i + 14) Then widths.Add(Val(dxf(i + 12)) - Val(dxf(i + 8)))
            Next
            Assert.Contains(2000.0, widths)
            Assert.Contains(3000.0, widths)
            ' Lines are compared whole, so no text line may read F2; in demo mode the texts become
            ' ﾃﾞﾓﾊﾞﾝﾃﾞｽ!.
            Assert.DoesNotContain("F2", dxf)
            Assert.Contains("ﾃﾞﾓﾊﾞﾝﾃﾞｽ!", dxf)
            Assert.Equal("EOF", dxf.Last())
            ' プリンター出力(A3), answered はい: printed landscape on A3.
            d.Button_Prn.PerformClick()
            Assert.Equal("A3", d.PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
            Assert.True(d.PrintDocument1.DefaultPageSettings.Landscape)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J88_Print_not_confirmed_prints_nothing()
        Dim t As New TestFolder("物件")
        Dim d = DrawFndList(t)
        Try
            Dim printed = False
            ' Set by any page rendered.
            AddHandler d.PrintDocument1.PrintPage, Sub() printed = True
            Dialogs.Start(DialogResult.Cancel)
            d.Button_Prn.PerformClick()
            Assert.True(Dialogs.Saw("A3ﾌﾟﾘﾝﾀｰに出力します"))
            Assert.False(printed)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub Foundation_list_with_a_code_twice_keeps_one_row_and_saves_that_member_once()
        Dim t As New TestFolder("物件")
        ' F1 appears twice. The form must list one entry per code, and on close write F1's records
        ' once.
        File.WriteAllLines(t.InWork("物件", "Fnd_Ele_Lst.dat"), Footing("F1", 2000).Concat(Footing("F2", 3000)).Concat(Footing("F1", 2000)))
        Dialogs.Start()
        MyProject.Forms.Form_Es_Pro_2017.Show()
        Dim f = MyProject.Forms.Form_Fnd_Ele
        Try
            f.Show()
            Application.DoEvents()
            Assert.Equal(2, f.List_no.Items.Count)
            f.Close()
            Assert.Single(File.ReadAllLines(t.InWork("物件", "Fnd_Ele_Lst.dat")), Function(l) l = "F1|部材符号")
        Finally
            ' IsDisposed guards against closing again when the Try already closed the form.
            If Not f.IsDisposed Then f.Close()
            MyProject.Forms.Form_Es_Pro_2017.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Foundation_with_ten_piles_in_two_rows_is_drawn_without_error()
        Dim t As New TestFolder("物件")
        Dialogs.Start()
        MyProject.Forms.Form_Es_Pro_2017.Show()
        Dim f = MyProject.Forms.Form_Fnd_Ele
        Try
            f.Show()
            Application.DoEvents()
            ' A pile foundation laid out 四角並列 with 10 piles. The test passes if k_n_Leave raises
            ' no error and keeps the count at 10.
            f.Combo_Ktyp.Text = "杭基礎" : f.Combo_Ftyp.Text = "四角並列"
            f.flx.Text = "6000" : f.fly.Text = "3000" : f.kku.Text = "300" : f.gll.Text = "800"
            f.k_n.Text = "10"
            Ui.Raise(f, "k_n_Leave", f.k_n, EventArgs.Empty)
            Assert.Equal("10", f.k_n.Text)
        Finally
            If Not f.IsDisposed Then f.Close()
            MyProject.Forms.Form_Es_Pro_2017.Close()
        End Try
    End Sub

    Private Shared Function Link(t As TestFolder) As Form_Manual_Link
        ' The master maps a trade code (third field) to a trade name. Each link.txt line is part
        ' code, trade code, spec, quantity and unit, separated by colons.
        File.WriteAllLines(Path.Combine(t.Common, "mas_Koj_Syu.dat"), {"コンクリート|RC|C|", "型枠|RC|K|"})
        File.WriteAllLines(Path.Combine(t.Root, "link.txt"), {"B1:C:Fc21:12.5:m3", "B2:K::40:m2", "B9:C:Fc21:1:m3"})
        Dialogs.Start()
        Dim f = MyProject.Forms.Form_Manual_Link
        f.Show()
        f.inp_TextBox.Text = Path.Combine(t.Root, "link.txt")
        ' The folders the run reads from: Bui.cfg is looked for in t.Root, which the
        ' missing-Bui.cfg test relies on.
        f.Label_BuiCFG_Dir.Text = t.Root
        f.Label_KouMas_Dir.Text = t.Common
        f.out_TextBox.Text = Path.Combine(t.Root, "link.dat")
        Return f
    End Function

    <Fact>
    Public Sub Link_run_names_parts_from_Bui_cfg_and_trades_from_the_trade_master()
        Dim t As New TestFolder("物件")
        File.WriteAllLines(Path.Combine(t.Root, "Bui.cfg"), {"B1:基礎", "B2:柱"})
        Dim f = Link(t)
        Try
            f.Button1.PerformClick()
            ' Each output line joins the part name from Bui.cfg and the trade name from the master
            ' with the spec, quantity and unit. B2's empty spec stays empty.
            Assert.Equal({"基礎|コンクリート|Fc21|12.5|m3", "柱|型枠||40|m2"}, File.ReadAllLines(Path.Combine(t.Root, "link.dat")))
            ' B9 has no Bui.cfg entry, so it is listed with × and counted as excluded: 2 lines
            ' out, 1 excluded.
            Assert.Contains("×B9:C:Fc21:1:m3", f.ListBox1.Items.Cast(Of String)())
            Assert.True(Dialogs.Saw("出力 2 行、対象外（×） 1 行"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Link_without_Bui_cfg_stops_and_writes_nothing()
        Dim t As New TestFolder("物件")
        Dim f = Link(t)
        Try
            f.Button1.PerformClick()
            Assert.True(Dialogs.Saw("Bui.cfg>が見当たりません。処理中止します。"))
            ' The run stops before writing, so link.dat must not exist.
            Assert.False(File.Exists(Path.Combine(t.Root, "link.dat")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Link_file_dialog_cancelled_keeps_the_chosen_paths()
        Dim t As New TestFolder("物件")
        Dim f = Link(t)
        Dim cancel As New Timer With {.Interval = 50}
        ' Every modal form other than f gets Cancel, as a user dismissing the file dialog would.
        ' The timer runs until it is disposed in Finally.
        AddHandler cancel.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot f AndAlso x.Modal).ToList().ForEach(Sub(x) x.DialogResult = DialogResult.Cancel)
        Try
            cancel.Start()
            f.Button_Master_Dir.PerformClick()
            Assert.Equal(Path.Combine(t.Root, "link.txt"), f.inp_TextBox.Text)
            Assert.Equal(Path.Combine(t.Root, "link.dat"), f.out_TextBox.Text)
        Finally
            cancel.Dispose()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Steel_grade_master_opens_from_the_master_menu_and_saves_to_the_master_folder()
        Dim t As New TestFolder("物件")
        Dialogs.Start()
        Dim m = MyProject.Forms.Form_Es_Pro_2017
        m.Show()
        Application.DoEvents()
        Try
            m.鋼種ﾏｽﾀｰToolStripMenuItem.PerformClick()
            Dim f = MyProject.Forms.Form_Mas_Ste_Zai
            Assert.Equal("SS400", f.DataGridView1(0, 0).Value)
            f.DataGridView1(1, 0).Value = "240"
            f.Close()
            ' Closing saves the grid to mas_Ste_Zai.dat in t.Master, and the first line starts
            ' with the edited value.
            Assert.StartsWith("SS400|240|", File.ReadAllLines(Path.Combine(t.Master, "mas_Ste_Zai.dat"))(0))
        Finally
            m.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J88_The_paper_frame_stops_at_the_top_margin()
        Dim t As New TestFolder("物件")
        DrawFndList(t)
        Try
            ' A3 at 1/100 with 15 mm margins above and below: the frame spans y 1500 to 28200.
            Assert.Contains("用紙枠|線分|赤|破線|2000|28200|40500|28200|0|0", File.ReadAllLines(t.InWork("物件", "Temp", "Drawing_Element.tmp")))
        Finally
            CloseAll()
        End Try
    End Sub
End Class
