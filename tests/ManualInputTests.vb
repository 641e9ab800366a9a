' Hand take-off screens (J35-J38, J44-J47, J51-J56), opened on the sample project.
Imports Es_Pro_2017.My

Public Class ManualInputTests
    ''' <summary>The screen of trade kbn (0 ＲＣ, 1 鉄骨, 2-7 外装…その他), as its menu item opens it.</summary>
    Private Shared Function Open(Of T As {Form, New})(kbn As Short) As T
        Add_Manual_StartingArgument = kbn
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Types a 区分 row and selects it, as a click on it does.</summary>
    Private Shared Sub Kubun(g As DataGridView, ParamArray cells As Object())
        g.Rows.Add(cells)
        g.CurrentCell = g.Item(0, g.RowCount - 2)
    End Sub

    ''' <summary>Types lines into a line grid and ends the edit of the last, which computes the
    ''' lines and keeps the 区分.</summary>
    Private Shared Sub Lines(f As Form, g As DataGridView, ParamArray rows As Object()())
        For Each r In rows
            g.Rows.Add(r)
        Next
        g.CurrentCell = g.Item(3, g.RowCount - 2)
        Ui.Raise(f, g.Name & "_CellEndEdit", g, New DataGridViewCellEventArgs(3, g.RowCount - 2))
    End Sub

    <Fact>
    Public Sub J51_Two_kubun_with_lines_survive_reopening_and_each_line_is_computed()
        Dim t = MasterScreenTests.Sample()
        Dim f = Open(Of Form_Manual_Naisou)(3)
        Kubun(f.DataGridView1, "1", "事務室", "1F", "1")
        Lines(f, f.DataGridView101, {"事務室", "内装", "ﾌﾛｰﾘﾝｸﾞ張り", "t12", "m2"}, {"", "", "", "3.0*4.5"})
        Assert.Equal("13.50", CStr(f.DataGridView101.Item(5, 1).Value))
        Kubun(f.DataGridView1, "2", "廊下", "1F", "2")
        Lines(f, f.DataGridView101, {"廊下", "内装", "ﾋﾞﾆﾙ床ｼｰﾄ張り", "", "m2"}, {"", "", "", "1.8*10"})
        MasterScreenTests.Close(f)
        Assert.Contains("ﾋﾞﾆﾙ床ｼｰﾄ張り", File.ReadAllText(t.InWork("サンプル", "内装_Input.dat")))
        f = Open(Of Form_Manual_Naisou)(3)
        Assert.Equal("2", CStr(f.DataGridView1.Item(0, 1).Value))
        f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, 0)
        Assert.Equal("3.0*4.5", CStr(f.DataGridView101.Item(3, 1).Value))
        MasterScreenTests.Close(f)
    End Sub
End Class
