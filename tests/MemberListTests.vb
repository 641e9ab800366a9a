Imports System.Reflection
Imports Es_Pro_2017.My

' 躯体部材リスト (J18-J31): each list opened directly on a project, as the licence gate keeps
' its menu closed in the demo mode the tests run in.
Public Class MemberListTests
    ''' <summary>Starts the program on a new project, which seeds the project's masters from
    ''' the sample master folder.</summary>
    Private Shared Function Project() As Form
        ' Builds the project folder before the main window starts; Project returns the main
        ' window's default instance.
        Dim t As New TestFolder("物件A")
        Dialogs.Start()
        Return Open("Form_Es_Pro_2017")
    End Function

    Private Shared Function Open(name As String) As Form
        ' Reads the My.Forms property of that name, so it returns the default instance. Once a
        ' shown form is closed and disposed, the next access creates a new one that reads the
        ' files again.
        Dim f As Form = CallByName(MyProject.Forms, name, CallType.Get)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Ctl(f As Form, name As String) As Control
        ' Unlike Grid in MasterScreenTests, this takes the first match and does not check for
        ' duplicates.
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Types each code into bfu and leaves it, as a user adding members does.</summary>
    Private Shared Sub Add(f As Form, ParamArray codes As String())
        For Each c In codes
            ' Focus is moved into bfu and then out to Copy_fu, so bfu's leave-time handling runs.
            ' DoEvents after each move lets the focus events be processed before the next step.
            Ctl(f, "bfu").Focus() : Application.DoEvents()
            Ctl(f, "bfu").Text = c
            Ctl(f, "Copy_fu").Focus() : Application.DoEvents()
        Next
    End Sub

    Private Shared Function Codes(f As Form) As List(Of String)
        ' Each list item's code is its first ten characters, trimmed; for example, an item
        ' starting "A2" padded with spaces yields "A2". Blank items are dropped.
        Return CType(Ctl(f, "List_no"), ListBox).Items.Cast(Of Object)().Select(Function(x) Trim(Left(CStr(x), 10))).Where(Function(x) x <> "").ToList()
    End Function

    ''' <summary>Raises a control's Click, as the mouse would, or clicks a menu item of the form.</summary>
    Private Shared Sub Click(f As Form, name As String)
        ' Controls declared WithEvents are exposed as properties, so a menu item is found through
        ' its property and clicked with PerformClick.
        Dim p = f.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
        If p IsNot Nothing AndAlso TypeOf p.GetValue(f) Is ToolStripItem Then
            CType(p.GetValue(f), ToolStripItem).PerformClick()
        Else
            ' OnClick is protected, so it is invoked through reflection on the control found by
            ' name, raising Click as a mouse click would.
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ctl(f, name), {EventArgs.Empty})
        End If
        Application.DoEvents()
    End Sub

    <Theory>
    <InlineData("Form_Kui_Ele", "Kui_Ele_Lst.dat")>
    <InlineData("Form_Fnd_Ele", "Fnd_Ele_Lst.dat")>
    <InlineData("Form_Col_Ele", "Col_Ele_Lst.dat")>
    <InlineData("Form_Gir_Ele", "Gir_Ele_Lst.dat")>
    <InlineData("Form_Gmas_Ele", "Gmas_Ele_Lst.dat")>
    <InlineData("Form_Slb_Ele", "Slb_Ele_Lst.dat")>
    <InlineData("Form_Cig_Ele", "Cig_Ele_Lst.dat")>
    <InlineData("Form_Flo_Ele", "Flo_Ele_Lst.dat")>
    <InlineData("Form_Wpl_Ele", "Wpl_Ele_Lst.dat")>
    <InlineData("Form_Wal_Ele", "Wal_Ele_Lst.dat")>
    <InlineData("Form_Bpl_Ele", "Bpl_Ele_Lst.dat")>
    Public Sub J18_J30_List_saves_two_members_on_close_and_shows_them_again(form As String, list As String)
        Dim main = Project()
        Dim f = Open(form)
        ' Try/Finally closes the list and the main window, so a failure does not leave default
        ' instances open for later tests.
        Try
            Add(f, "A1", "A2")
            f.Close()
            ' Data_Dir is the project folder the program set when it opened the project.
            Assert.True(File.Exists(Path.Combine(Data_Dir, list)))
            f = Open(form)
            Assert.Equal({"A1", "A2"}, Codes(f))
        Finally
            ' Checked because the form may already have been closed and disposed before the
            ' failure.
            If Not f.IsDisposed Then f.Close()
            main.Close()
        End Try
    End Sub
    <Fact>
    Public Sub J30_Deleted_member_stays_deleted_after_close()
        Dim main = Project()
        Dim f = Open("Form_Bpl_Ele")
        Try
            Add(f, "A1", "A2")
            CType(Ctl(f, "List_no"), ListBox).SelectedIndex = 0
            ' Clicking the list after selecting the first member is expected to load it, so the
            ' delete acts on A1.
            Click(f, "List_no")
            Click(f, "削除ToolStripMenuItem")
            f.Close()
            f = Open("Form_Bpl_Ele")
            Assert.Equal({"A2"}, Codes(f))
        Finally
            If Not f.IsDisposed Then f.Close()
            main.Close()
        End Try
    End Sub

    <Theory>
    <InlineData("Form_Cig_Ele")>
    <InlineData("Form_Col_Ele")>
    <InlineData("Form_Bpl_Ele")>
    <InlineData("Form_Flo_Ele")>
    <InlineData("Form_Gir_Ele")>
    <InlineData("Form_Gmas_Ele")>
    <InlineData("Form_Fnd_Ele")>
    <InlineData("Form_Kui_Ele")>
    <InlineData("Form_Slb_Ele")>
    <InlineData("Form_Wal_Ele")>
    <InlineData("Form_Wpl_Ele")>
    Public Sub J30_The_last_member_deleted_stays_deleted_after_close(form As String)
        Dim main = Project()
        Dim f = Open(form)
        Try
            Add(f, "A1")
            ' The single member is saved and the list reopened before the delete, so the delete
            ' works on a member read from the file.
            f.Close()
            f = Open(form)
            CType(Ctl(f, "List_no"), ListBox).SelectedIndex = 0
            Click(f, "List_no")
            Click(f, "削除ToolStripMenuItem")
            f.Close()
            f = Open(form)
            ' After deleting the only member and closing, the reopened list must show no codes at
            ' all.
            Assert.Empty(Codes(f))
        Finally
            If Not f.IsDisposed Then f.Close()
            main.Close()
        End Try
    End Sub

    ''' <summary>One sub bar a side puts the single bar on the corner; the section is drawn
    ''' without an error.</summary>
    <Fact>
    Public Sub J19_Column_section_with_one_sub_bar_a_side_is_drawn()
        Dim main = Project()
        Dim f = Open("Form_Col_Ele")
        Try
            Add(f, "C1")
            ' Each pair is a control name and its text: a 600 by 600 section with one sub bar on
            ' each side.
            For Each v In {({"bb0", "600"}), ({"dd0", "600"}), ({"snk", "D13"}), ({"sn_kx", "50"}), ({"sn_ky", "50"}), ({"sn_xn", "1"}), ({"sn_yn", "1"})}
                Ctl(f, v(0)).Text = v(1)
            Next
            ' The test passes if drawing the section raises no exception.
            Ui.Raise(f, "Draw_Pict1_Col_Ele")
        Finally
            f.Close()
            main.Close()
        End Try
    End Sub

    ''' <summary>A column found under none of its three names leaves the zero flag off.</summary>
    <Fact>
    Public Sub Column_found_under_no_name_is_not_flagged_zero()
        Dim t As New TestFolder("物件")
        ' Data_Dir is set directly to a fresh folder without starting the program, so only the
        ' code called here reads it.
        Data_Dir = t.InWork("物件")
        Directory.CreateDirectory(Path.Combine(Data_Dir, "Temp"))
        ' None of the three names passed matches a column in the empty project.
        Col_Ele_Get("1C9", "1", "C9")
        Assert.False(Col_Zero_Flg)
    End Sub

    ''' <summary>A beam's bar counts typed after a space are read whole, layer by layer.</summary>
    <Fact>
    Public Sub Beam_bar_counts_after_a_space_are_read_whole()
        ' Three layers, indices 0 to 2; " 10/20" is expected to give 10 and 20, with the unused
        ' third layer left at 0.
        Dim n(2) As Integer
        Get_Bar_n(" 10/20", n)
        Assert.Equal({10, 20, 0}, n)
    End Sub

    ''' <summary>A wall slit whose offset code starts with a wrong letter is reported once, not
    ''' again when the preview repaints (two paints of the hidden screen, which no closed box repaints).</summary>
    <Fact>
    Public Sub Wall_preview_reports_a_bad_slit_code_once()
        Dim main = Project()
        Dim f = CType(Open("Form_Wal_Ele"), Form_Wal_Ele)
        Try
            Add(f, "W1")
            f.spn_x.Text = "5400" : f.spn_z.Text = "2700" : f.wpl.Text = "W18" : f.Combo_Typ.Text = "全面"
            ' Hidden so the form does not paint itself; the only paints are the two raised below.
            f.Hide()
            ' A slit row whose offset code starts with X.
            f.DataGridView_Srt.Rows.Add("", "鉛直", "X300")
            ' Both paints go onto an off-screen bitmap, and Using disposes the bitmap and its
            ' graphics afterwards.
            Using b As New Drawing.Bitmap(f.Pict1.Width, f.Pict1.Height), g = Drawing.Graphics.FromImage(b)
                Ui.Raise(f, "Pict1_Paint", f.Pict1, New PaintEventArgs(g, f.Pict1.ClientRectangle))
                Ui.Raise(f, "Pict1_Paint", f.Pict1, New PaintEventArgs(g, f.Pict1.ClientRectangle))
            End Using
            ' Only the message naming the slit's left-right spacing is counted, and it must have
            ' been shown exactly once.
            Assert.Equal(1, Dialogs.Texts.Where(Function(t) t.Contains("ｽﾘｯﾄ左右の間隔<X>")).Count())
        Finally
            f.Close()
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J30_Pasted_member_takes_the_copied_members_data()
        Dim main = Project()
        Dim f = Open("Form_Bpl_Ele")
        Try
            Add(f, "A1")
            Ctl(f, "bpl_t").Focus() : Application.DoEvents()
            ' Gives A1 a value in bpl_t before A2 is added.
            Ctl(f, "bpl_t").Text = "9"
            Add(f, "A2")
            CType(Ctl(f, "List_no"), ListBox).SelectedIndex = 0
            ' A1 is selected and copied; the paste then goes to the member that is current after
            ' Add(f, "A2").
            Click(f, "コピーToolStripMenuItem")
            Click(f, "貼付けToolStripMenuItem")
            f.Close()
            ' A2's saved line must carry the 9 copied from A1.
            Assert.Contains("A2|BPLｻｲｽﾞ|9|||", File.ReadAllLines(Path.Combine(Data_Dir, "Bpl_Ele_Lst.dat")))
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>A code typed into bfu is listed only when bfu is left; pasting into it first
    ''' (the list menu leaves the focus in bfu) adds its row and keeps the copied data shown.</summary>
    <Theory>
    <InlineData("Form_Slb_Ele", "tuk0", "D13")>
    <InlineData("Form_Gir_Ele", "hnc_l", "100")>
    <InlineData("Form_Col_Ele", "bxn0", "4")>
    <InlineData("Form_Flo_Ele", "spn_x", "3000")>
    <InlineData("Form_Fnd_Ele", "kpx", "1000")>
    <InlineData("Form_Bpl_Ele", "ank_l", "400")>
    <InlineData("Form_Kui_Ele", "kkf", "10")>
    <InlineData("Form_Gmas_Ele", "Www", "300")>
    Public Sub J30_Data_pasted_into_a_typed_code_not_yet_listed_stays_in_the_fields(form As String, field As String, value As String)
        Dim main = Project()
        Dim f = Open(form)
        Try
            Add(f, "A1")
            ' The field is filled in for A1, and focus then returns to bfu, as a user would do.
            Ctl(f, field).Focus() : Application.DoEvents()
            Ctl(f, field).Text = value
            Ctl(f, "bfu").Focus() : Application.DoEvents()
            CType(Ctl(f, "List_no"), ListBox).SelectedIndex = 0
            Click(f, "List_no")
            Click(f, "コピーToolStripMenuItem")
            ' bfu is filled in without leaving it, so A2 is not yet listed when the paste happens.
            Ctl(f, "bfu").Text = "A2"
            Click(f, "貼付けToolStripMenuItem")
            Assert.Equal({"A1", "A2"}, Codes(f))
            ' Both codes must be listed after the paste, and the field must still show the copied
            ' value.
            Assert.Equal(value, Ctl(f, field).Text)
        Finally
            If Not f.IsDisposed Then f.Close()
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J27_Slit_list_saves_its_rows_and_shows_them_again()
        Dim main = Project()
        Dim f = MyProject.Forms.Form_Srt_Ele
        Try
            f.Show() : Application.DoEvents()
            f.DataGridView1.Rows.Add("構造ｽﾘｯﾄ", "W1")
            f.DataGridView1.Rows.Add("構造ｽﾘｯﾄ", "W2")
            f.Close()
            f = MyProject.Forms.Form_Srt_Ele
            f.Show() : Application.DoEvents()
            ' Reads column 1 of the first two rows.
            Assert.Equal({"W1", "W2"}, Enumerable.Range(0, 2).Select(Function(i) CStr(f.DataGridView1.Item(1, i).Value)))
        Finally
            If Not f.IsDisposed Then f.Close()
            main.Close()
        End Try
    End Sub

    ''' <summary>Rows without a code are not written, and the joints saved are offered in the
    ''' column list's joint field.</summary>
    <Fact>
    Public Sub J29_Joint_list_saves_coded_rows_and_the_column_list_offers_them()
        Dim main = Project()
        Dim f = MyProject.Forms.Form_Jnt_Ele
        Dim c As Form = Nothing
        Try
            f.Show() : Application.DoEvents()
            f.DataGridView1.Rows.Add("J1", "H-300")
            ' A row with no code, which must not be written.
            f.DataGridView1.Rows.Add("", "H-350")
            f.DataGridView1.Rows.Add("J2", "H-400")
            f.DataGridView2.Rows.Add("P1", "H-300")
            f.Close()
            ' Two lines means the row without a code was skipped.
            Assert.Equal(2, File.ReadAllLines(Path.Combine(Data_Dir, "Ste_Jnt_Lst.dat")).Length)
            Assert.StartsWith("仕口|P1|H-300|", File.ReadAllText(Path.Combine(Data_Dir, "Ste_Pin_Lst.dat")))
            c = Open("Form_Col_Ele")
            Assert.Equal({"J1", "J2"}, Offered(c, "jtx"))
        Finally
            If c IsNot Nothing Then c.Close()
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Selects every TabPage between the field and the form, so the field is visible before it
    ''' takes focus. The offered list is then read from ListBox_mas: each item's first ten
    ''' characters, cut at "___" and trimmed.
    ''' </summary>
    Private Shared Function Offered(f As Form, field As String) As List(Of String)
        Dim p = Ctl(f, field).Parent
        Do Until p Is f
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = p
            p = p.Parent
        Loop
        Ctl(f, field).Focus() : Application.DoEvents()
        Return CType(Ctl(f, "ListBox_mas"), ListBox).Items.Cast(Of Object)().Select(Function(x) Trim(Split(Left(CStr(x), 10), "___")(0))).ToList()
    End Function

    <Fact>
    Public Sub J18_J30_Foundation_list_offers_piles_and_column_list_offers_base_plates()
        Dim main = Project()
        Dim f As Form = Nothing
        Try
            ' A pile is saved from its own list and a base plate from its own list, then each is
            ' looked for where another list offers it.
            For Each m In {({"Form_Kui_Ele", "P1"}), ({"Form_Bpl_Ele", "B1"})}
                f = Open(m(0))
                Add(f, m(1))
                f.Close()
            Next
            f = Open("Form_Fnd_Ele")
            Assert.Contains("P1", Offered(f, "Knam"))
            f.Close()
            f = Open("Form_Col_Ele")
            Assert.Contains("B1", Offered(f, "Bpl_nam"))
        Finally
            If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Close()
            main.Close()
        End Try
    End Sub

    ' 床下地業: "*" in 工種 copies the row above, into a row already made or into the blank row.
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Floor_base_star_in_the_first_column_copies_the_row_above(blank As Boolean)
        ' Uses the sample project and the helpers from MasterScreenTests. Form_Cig_Ele is created
        ' as a new instance rather than as the default instance.
        Dim t = MasterScreenTests.Sample()
        Dim f = MasterScreenTests.Open(GetType(Form_Cig_Ele))
        Add(f, "C1")
        Dim g = MasterScreenTests.Grid(f, "DataGridView101")
        Ui.Type(g, 0, 0, "K1")
        Application.DoEvents()
        Ui.Type(g, 0, 1, "X1")
        ' Without blank, row 1 is first made by typing Y1, so the "*" goes into an existing row;
        ' with blank, it goes into the blank row.
        If Not blank Then
            Ui.Type(g, 1, 1, "Y1")
            Application.DoEvents()
        End If
        Ui.Type(g, 1, 0, "*")
        Application.DoEvents()
        MasterScreenTests.Close(f)
        Dim rows = File.ReadAllLines(t.InWork("サンプル", "Cig_Ele_Lst.dat"))
        ' Two lines with K1 and X1 means the "*" row copied the row above, including over Y1 when
        ' that row already existed.
        Assert.Equal(2, rows.Count(Function(r) r.StartsWith("C1|データ|K1|X1|")))
    End Sub

    ''' <summary>Reading a 地業 member sets its own mark, not the slab list's.</summary>
    <Fact>
    Public Sub Floor_base_member_read_keeps_its_mark_and_leaves_the_slab_mark()
        Dim t As New TestFolder("物件")
        Data_Dir = t.InWork("物件")
        Directory.CreateDirectory(Path.Combine(Data_Dir, "Temp"))
        File.WriteAllLines(Path.Combine(Data_Dir, "Cig_Ele_Lst.dat"), {"C1|部材符号|", "C1|コメント|K"})
        ' The list file is given to Cig_Ele_Development before Cig_Ele_Get reads member C1.
        Cig_Ele_Development(Data_Dir & "\Cig_Ele_Lst.dat")
        ' Set before the read, so the assertion can show that reading C1 leaves this value as it
        ' was.
        Slb_Bfu = "S1"
        Cig_Ele_Get("C1")
        Assert.Equal({"C1", "S1", "K"}, {Cig_Bfu, Slb_Bfu, Cig_Com})
    End Sub

    ''' <summary>A list holding a member's block twice in a row, the same code's 部材符号 header
    ''' repeated, opens with its members.</summary>
    <Theory>
    <InlineData("Form_Kui_Ele", "Kui_Ele_Lst.dat")>
    <InlineData("Form_Fnd_Ele", "Fnd_Ele_Lst.dat")>
    <InlineData("Form_Col_Ele", "Col_Ele_Lst.dat")>
    <InlineData("Form_Gir_Ele", "Gir_Ele_Lst.dat")>
    <InlineData("Form_Gmas_Ele", "Gmas_Ele_Lst.dat")>
    <InlineData("Form_Slb_Ele", "Slb_Ele_Lst.dat")>
    <InlineData("Form_Cig_Ele", "Cig_Ele_Lst.dat")>
    <InlineData("Form_Flo_Ele", "Flo_Ele_Lst.dat")>
    <InlineData("Form_Wpl_Ele", "Wpl_Ele_Lst.dat")>
    <InlineData("Form_Wal_Ele", "Wal_Ele_Lst.dat")>
    <InlineData("Form_Bpl_Ele", "Bpl_Ele_Lst.dat")>
    Public Sub List_with_a_members_block_twice_in_a_row_opens_with_its_members(form As String, list As String)
        Dim main = Project()
        Dim f = Open(form)
        Try
            Add(f, "A1", "A2")
            f.Close()
            Dim rows = File.ReadAllLines(Path.Combine(Data_Dir, list))
            ' Puts A1's lines in front of the whole file, so A1's block appears twice in a row at
            ' the start.
            File.WriteAllLines(Path.Combine(Data_Dir, list), rows.Where(Function(r) r.StartsWith("A1|")).Concat(rows))
            f = Open(form)
            ' Distinct is applied because only the codes and their order are checked, not whether
            ' A1 is listed once.
            Assert.Equal({"A1", "A2"}, Codes(f).Distinct())
        Finally
            If Not f.IsDisposed Then f.Close()
            main.Close()
        End Try
    End Sub
End Class
