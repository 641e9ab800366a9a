Imports Es_Pro_2017.My

Public Class MainWindowTests
    Private Shared Function Open(t As TestFolder) As Form_Es_Pro_2017
        Dialogs.Start()
        Dim f = MyProject.Forms.Form_Es_Pro_2017
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub J1_Start_lists_the_projects_of_the_work_folder()
        Dim t As New TestFolder("物件A", "物件B")
        Dim f = Open(t)
        Try
            Dim names = Enumerable.Range(0, f.DataGridView1.RowCount).Select(Function(i) CStr(f.DataGridView1.Item(0, i).Value)).ToList()
            Assert.Contains("物件A", names)
            Assert.Contains("物件B", names)
            Assert.True(Directory.Exists(t.InWork("物件A", "Temp")))
            Assert.True(Dialogs.Saw("デモモード"))
        Finally
            f.Close()
        End Try
    End Sub
End Class
