Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.IO.File
''' <summary>
''' Fills a read-only information panel from module-level user, PC and limit values when the form
''' loads, and locks the menu for as long as the form is open.
''' </summary>
Public Class Form_user_id
    Private Sub Form_userk_id_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Must pair with Menu_Rock_Off in FormClosed, or the menu stays locked.
        Call Module_Sharing_Element_Add.Menu_Rock_On()


        Label_pro.Text = "Es_Pro_2022"
        Dim myPath As String
        myPath = System.IO.Directory.GetCurrentDirectory()
        ' The version label shows the executable's last write time, converted to text implicitly
        ' because Option Strict is Off.
        Label_ver.Text = System.IO.File.GetLastWriteTime(Application.ExecutablePath)
        Label_userNam.Text = User_nam
        Label_userCod.Text = User_cod
        Label_mePc.Text = mePc_nam
        Dim i As Integer
        Dim stmp As String
        stmp = ""
        ' Pc_max is inclusive; blank or whitespace names are skipped.
        For i = 0 To Pc_max
            ' Each kept name gets two trailing spaces, so names "A", "", "B" give "A  B  ".
            If Len(Trim(have_Pc_name(i))) > 0 Then stmp = stmp & have_Pc_name(i) & "  "
        Next
        Label_userPc.Text = stmp
        Label_userRimit.Text = rmToday
        ' The comparison is exact, so any other value shows the restricted-mode message.
        If Function_Restriction = "All Ok" Then
            Label_userMode.Text = "全ての機能が使えます"
        Else
            Label_userMode.Text = "躯体(RC/S)専用メニューは使用できません"
        End If

    End Sub


    Private Sub Form_userk_id_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Menu_Rock_Off()
    End Sub
End Class
