Imports Es_Pro_2017.My

Public Class DrawingAndLinkTests
    ' Two footings, 2000 and 3000 wide, in the form Fnd_Ele_Put writes them.
    Private Shared Function Footing(fu As String, w As Integer) As String()
        Return {fu & "|部材符号", fu & "|作図符号|" & fu, fu & "|タイプ|直接基礎|四角|X", fu & "|杭形状|0||||",
                fu & "|基礎形状|" & w & "|" & w & "|100|300|0|800|0", fu & "|ﾍﾞｰｽ筋X|D13|10|200|||",
                fu & "|ﾍﾞｰｽ筋Y|D13|10|200|||", fu & "|柱型|C1|600|600|0|0|1000|ＲＣ一般|",
                fu & "|地業|一般地業|60|50|100|0|"}
    End Function

    Private Shared Function OpenFndList(t As TestFolder) As Form_Fnd_Ele
        File.WriteAllLines(t.InWork("物件", "Fnd_Ele_Lst.dat"), Footing("F1", 2000).Concat(Footing("F2", 3000)))
        File.WriteAllText(t.InWork("物件", "mas_SteelBar_zai.dat"), "SD295A||" & vbLf)
        Dialogs.Start()
        MyProject.Forms.Form_Es_Pro_2017.Show()
        Application.DoEvents()
        Dim f = MyProject.Forms.Form_Fnd_Ele
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub J88_Foundation_list_drawing_is_shown_and_written_as_DXF()
        Dim t As New TestFolder("物件")
        Dim f = OpenFndList(t)
        Try
            f.基礎リスト図ToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Dim ele = File.ReadAllLines(t.InWork("物件", "Temp", "Drawing_Element.tmp"))
            Assert.Contains(ele, Function(l) l.StartsWith("ﾘｽﾄ枠|文字|黒|F2|"))
            Assert.True(MyProject.Forms.Form_Drawing_Form.Visible)
            Dim dxf = File.ReadAllLines(Path.Combine(t.Root, "基礎リスト.DXF"))
            Assert.Equal("EOF", dxf.Last())
        Finally
            MyProject.Forms.Form_Drawing_Form.Close()
            f.Close()
            MyProject.Forms.Form_Es_Pro_2017.Close()
        End Try
    End Sub
End Class
