' Holds the state of a Windows Forms form. Because the class is partial, every other declaration
' of Form_Fnd_Ele shares these private fields: a component container, several strings, and integer
' counts declared next to string arrays.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form_Fnd_Ele
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Private Taitol As String
    Private Data_path_Lst As String
    Private Col_n As Integer
    ''' <summary>
    ''' These arrays are declared without bounds, so each one is Nothing until it is assigned.
    ''' </summary>
    Private Col_fu() As String
    Private Col_dx() As String
    Private Col_dy() As String
    Private Kui_n As Integer
    Private Kui_fu() As String
    Private Kui_kk() As String
    Private Master_Potision As String
    Private List_no_Copy_fu As String
    Private mas_con_n As Integer
    Private mas_con_nam() As String
    Private mas_cig_n As Integer
    Private mas_cig_nam() As String
    Private mas_wak_n As Integer
    Private mas_wak_nam() As String
End Class
