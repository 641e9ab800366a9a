' Declares the designer-side half of a partial Windows Forms form: labels and text boxes held in
' WithEvents fields so handlers can attach with Handles clauses, plus private working fields with
' start values. The constructor calls InitializeComponent to build the controls, and Dispose
' releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_RcKobetu_Fnd
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Disposing is False when called from the finalizer, when managed objects must not be
            ' touched. Components stays Nothing if no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally runs base disposal even if releasing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label_Cd As Label
    Friend WithEvents Label_Gd As Label
    Friend WithEvents Label_Gu As Label
    Friend WithEvents Label_Gr As Label
    Friend WithEvents Label_Gl As Label
    Friend WithEvents Label_Fd As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents gd_D As TextBox
    Friend WithEvents gd_U As TextBox
    Friend WithEvents gd_R As TextBox
    Friend WithEvents gb_R As TextBox
    Friend WithEvents gd_L As TextBox
    Friend WithEvents cdy As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents OnoffToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label2 As Label

    Dim Taitol As String = "RC基礎"
    Dim Data_path As String
    Dim ans As MsgBoxResult
    Dim smsg As String = ""
    Dim kek As Double
    Dim smst As String
    Dim master_Position As String = ""
    Dim Top_select As String = ""
    Dim Grid1_Col_n As Short = 8

#Region " 手順：0"
    ''' <summary>
    ''' These fields start at language defaults until set elsewhere, and the two-dimensional array
    ''' has no size until ReDim gives it one.
    ''' </summary>
    Dim DataGrid1_Select_n As Integer
    Dim DataGrid1_Select_y(,) As String
    Dim DataGrid1_Cell_X As Integer
    Dim DataGrid1_Cell_Y As Integer
    Dim check_Top_no As String = ""

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields stay Nothing until
    ''' it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
