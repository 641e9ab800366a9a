Imports Es_Pro_2017.My

''' <summary>
''' Each test builds a TestFolder holding the named project folders, opens the main window through
''' Open and drives it by raising its handlers with Ui.Raise or by clicking menu items. The test
''' then checks three things: the grid, the messages recorded by Dialogs, and the settings file
''' Kankyou_ca.dat in t.Root.
''' </summary>
Public Class MainWindowTests
    Private Shared Function Open(Optional reply As DialogResult = DialogResult.Yes) As Form_Es_Pro_2017
        ' Dialogs.Start runs before Show, so the messages the window raises while it loads, such
        ' as デモモード checked in J1, are already recorded; reply is handed on for the questions the
        ' window asks.
        Dialogs.Start(reply)
        ' The default instance from MyProject.Forms is created anew on the next access once the
        ' window has been closed and disposed, which is what lets J2 and the last test reopen the
        ' window after Close.
        Dim f = MyProject.Forms.Form_Es_Pro_2017
        f.Show()
        ' Lets the load and show messages run, so the project list is filled before the caller
        ' reads the grid.
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Row(f As Form_Es_Pro_2017, name As String) As Integer
        ' First throws when no row of column 0 holds name, so calling Row alone, as J1 does,
        ' already asserts that the project is listed.
        Return Enumerable.Range(0, f.DataGridView1.RowCount).First(Function(i) CStr(f.DataGridView1.Item(0, i).Value) = name)
    End Function

    Private Shared Sub Pick(f As Form_Es_Pro_2017, name As String)
        ' CellClick is raised for column 0 of the found row instead of setting CurrentCell, so the
        ' window's own selection code runs; J4 checks its effects on Label_Data_Dir and on the
        ' データフォルダー line of Kankyou_ca.dat.
        Ui.Raise(f, "DataGridView1_CellClick", f.DataGridView1, Ui.Cell(f.DataGridView1, Row(f, name), 0))
    End Sub

    <Fact>
    Public Sub J1_Start_lists_the_projects_of_the_work_folder()
        Dim t As New TestFolder("物件A", "物件B")
        Dim f = Open()
        ' The window is closed in Finally so a failed assertion does not leave the default
        ' instance open for the next test.
        Try
            Row(f, "物件A") : Row(f, "物件B")
            Assert.True(Directory.Exists(t.InWork("物件A", "Temp")))
            Assert.True(Dialogs.Saw("デモモード"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J2_J3_Settings_and_user_id_survive_a_restart_encoded()
        Dim t As New TestFolder("P")
        Dim f = Open()
        f.Combo_Dxf_typ.Text = "JWC"
        f.userID.Text = "NOBODY"
        ' The Enter key on userID is what makes the window check the ID; "NOBODY" is refused, and
        ' the label keeps showing the demo edition.
        Ui.Raise(f, "UserID_KeyDown", f.userID, New KeyEventArgs(Keys.Enter))
        Assert.True(Dialogs.Saw("ユーザーＩＤが不正です"))
        Assert.Contains("ﾃﾞﾓ版", f.run_Label.Text)
        f.Close()
        Dim saved = File.ReadAllText(Path.Combine(t.Root, "Kankyou_ca.dat"))
        Assert.Contains("ＤＸＦタイプ|JWC", saved)
        ' The DXF type is stored as plain text after "ＤＸＦタイプ|", but the typed ID must not appear
        ' in the file as typed.
        Assert.DoesNotContain("NOBODY", saved)
        f = Open()
        Assert.Equal("JWC", f.Combo_Dxf_typ.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub J4_J6_Selecting_a_project_and_editing_its_header()
        Dim t As New TestFolder("P1", "P2")
        Dim f = Open()
        Pick(f, "P2")
        Assert.Equal(t.Work & "\P2", f.Label_Data_Dir.Text)
        Assert.Contains("データフォルダー|" & t.Work & "\P2", File.ReadAllText(Path.Combine(t.Root, "Kankyou_ca.dat")))
        Dim r = Row(f, "P2")
        f.DataGridView1.Item(2, r).Value = "事務所"
        ' Setting Value by code raises no CellEndEdit, so it is raised here for column 2; the
        ' window then writes the header as the first line of Buk_nam.dat, starting with 物件名称.
        Ui.Raise(f, "DataGridView1_CellEndEdit", f.DataGridView1, Ui.Cell(f.DataGridView1, r, 2))
        Assert.StartsWith("物件名称|事務所|", File.ReadAllText(t.InWork("P2", "Buk_nam.dat")))
        f.Close()
    End Sub

    <Fact>
    Public Sub J7_Copy_and_paste_a_project_and_copy_of_a_blank_row_is_refused()
        Dim t As New TestFolder("P1", "P2")
        File.WriteAllText(t.InWork("P1", "Buk_nam.dat"), "物件名称|元|A市|B建設|memo" & vbCrLf)
        Dim f = Open()
        ' The last row is the grid's blank new row, which has no folder name to copy from.
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, f.DataGridView1.RowCount - 1)
        f.コピーToolStripMenuItem.PerformClick()
        Assert.True(Dialogs.Saw("コピー元フォルダー名が空白です"))
        ' The relative path is taken from the current directory; an empty copy file shows that the
        ' refused copy wrote nothing.
        Assert.Equal(0L, New FileInfo("Data_Copy_element.tmp").Length)
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, Row(f, "P1"))
        f.コピーToolStripMenuItem.PerformClick()
        Pick(f, "P2")
        f.貼付けToolStripMenuItem.PerformClick()
        Assert.Equal("元", CStr(f.DataGridView1.Item(2, Row(f, "P2")).Value))
        Assert.True(File.Exists(t.InWork("P2", "Buk_nam.dat")))
        f.Close()
    End Sub

    <Fact>
    Public Sub J5_Typing_a_new_folder_name_creates_the_project_with_its_masters()
        Dim t As New TestFolder("P1")
        Dim f = Open()
        Dim r = f.DataGridView1.RowCount - 1
        Ui.Type(f.DataGridView1, r, 0, "新規")
        ' Lets the end of the edit run; the question it asks is answered with Open's default reply
        ' Yes, so the folder is created with Output and its master files.
        Application.DoEvents()
        Assert.True(Dialogs.Saw("[新規]を新規作成しますか"))
        Assert.True(Directory.Exists(t.InWork("新規", "Output")))
        Assert.True(File.Exists(t.InWork("新規", "mas_Dokouji.dat")))
        Assert.True(File.Exists(t.InWork("新規", "mas_koz_H.dat")))
        f.Close()
    End Sub

    <Fact>
    Public Sub J8_Exit_closes_the_open_sub_form_and_saves_the_settings()
        Dim t As New TestFolder("P1")
        Dim f = Open()
        Dim s = MyProject.Forms.Form_Slb_Ele
        s.Show()
        Application.DoEvents()
        ' Deleting the settings file first means its presence after Close can only come from the
        ' exit code.
        File.Delete(Path.Combine(t.Root, "Kankyou_ca.dat"))
        f.Close()
        Assert.False(s.Visible)
        Assert.True(File.Exists(Path.Combine(t.Root, "Kankyou_ca.dat")))
    End Sub

    <Fact>
    Public Sub Menus_refuse_the_blank_row_and_a_data_folder_that_is_gone()
        Dim t As New TestFolder("P1")
        Dim f = Open()
        ' A click on the blank new row leaves no project selected, so the menu must refuse.
        Ui.Raise(f, "DataGridView1_CellClick", f.DataGridView1, Ui.Cell(f.DataGridView1, f.DataGridView1.RowCount - 1, 0))
        f.建物概要ToolStripMenuItem.PerformClick()
        Assert.True(Dialogs.Saw("物件が選択されていません。"))
        f.Close()
        Dim ini = Path.Combine(t.Root, "Kankyou_ca.dat")
        ' Points データフォルダー at a folder that does not exist, so the reopened window starts on a data
        ' folder that is gone.
        File.WriteAllLines(ini, File.ReadAllLines(ini).Select(Function(l) If(l.StartsWith("データフォルダー|"), "データフォルダー|" & t.Work & "\消えた物件", l)))
        f = Open()
        ' Clearing the recorded texts keeps the first half's message from satisfying the next Saw.
        Dialogs.Texts.Clear()
        f.建物概要ToolStripMenuItem.PerformClick()
        Assert.True(Dialogs.Saw("物件が選択されていません。"))
        Assert.Empty(Application.OpenForms.OfType(Of Form_Buk_Gaiyou)())
        ' Nothing may be written for the missing project, not even in the work folder itself.
        Assert.False(File.Exists(t.InWork("Buk_Gaiyou.dat")))
        f.Close()
    End Sub
End Class
