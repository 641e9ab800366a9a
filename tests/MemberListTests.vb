Imports Es_Pro_2017.My

' 躯体部材リスト (J18-J31): each list opened directly on a project, as the licence gate keeps
' its menu closed in the demo mode the tests run in.
Public Class MemberListTests
    ''' <summary>Starts the program on a new project, which seeds the project's masters from
    ''' the sample master folder.</summary>
    Private Shared Function Project() As Form
        Dim t As New TestFolder("物件A")
        Dialogs.Start()
        Return Open("Form_Es_Pro_2017")
    End Function

    Private Shared Function Open(name As String) As Form
        Dim f As Form = CallByName(MyProject.Forms, name, CallType.Get)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Ctl(f As Form, name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Types each code into bfu and leaves it, as a user adding members does.</summary>
    Private Shared Sub Add(f As Form, ParamArray codes As String())
        For Each c In codes
            Ctl(f, "bfu").Focus() : Application.DoEvents()
            Ctl(f, "bfu").Text = c
            Ctl(f, "Copy_fu").Focus() : Application.DoEvents()
        Next
    End Sub

    Private Shared Function Codes(f As Form) As List(Of String)
        Return CType(Ctl(f, "List_no"), ListBox).Items.Cast(Of Object)().Select(Function(x) Trim(Left(CStr(x), 10))).Where(Function(x) x <> "").ToList()
    End Function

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
        Try
            Add(f, "A1", "A2")
            f.Close()
            Assert.True(File.Exists(Path.Combine(Data_Dir, list)))
            f = Open(form)
            Assert.Equal({"A1", "A2"}, Codes(f))
        Finally
            If Not f.IsDisposed Then f.Close()
            main.Close()
        End Try
    End Sub
End Class
