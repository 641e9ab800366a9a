' Partial Windows Forms class that keeps designer components together with per-form state: a
' caption string, two list data paths, a combo selection, copy and position strings, and counted
' name arrays for anchor bolts, standard bolts and other entries. Dispose releases the designer
' components before base disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Bpl_Ele
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Private Taitol As String = "柱脚ﾘｽﾄ"
    Private Data_path_Lst As String
    Private Data_path_Col_Lst As String
    Private Ste_Combo_Syu As String = ""
    Private Ste_Combo_Pos As Short

    Private List_no_Copy_fu As String = ""
    Private Master_Potision As String = ""
    Private Bui_Potision As String = ""

    ''' <summary>
    ''' Each count starts at zero, and its paired arrays are declared without size, so they hold
    ''' Nothing until assigned.
    ''' </summary>
    Private ank_Bolt_n As Integer = 0
    Private ank_Bolt_nam() As String
    Private std_Bolt_n As Integer = 0
    Private std_Bolt_nam() As String
    Private else_n As Integer = 0
    Private else_nam() As String
    Private else_zok() As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalization,
            ' and only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
