' Declares the controls of a Windows Forms form, mostly labels and text boxes plus two combo boxes
' and two menu items, along with a few private working fields. Each control field is Friend
' WithEvents, so handlers in the partial class can bind to it with a Handles clause. Assigning a
' new control to one of these fields moves those bindings to it. Each field stays Nothing until it
' is assigned, so no control may be used before that.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_RcKobetu_Slb
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents uchx As System.Windows.Forms.TextBox
    Friend WithEvents Label_x2 As System.Windows.Forms.Label
    Friend WithEvents Label_x1 As System.Windows.Forms.Label
    Friend WithEvents Label_spnx As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents xnm2 As System.Windows.Forms.TextBox
    Friend WithEvents xnm1 As System.Windows.Forms.TextBox
    Friend WithEvents spnx As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label_y1 As System.Windows.Forms.Label
    Friend WithEvents ynm1 As System.Windows.Forms.TextBox
    Friend WithEvents ynm2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_spny As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents gyo_L As System.Windows.Forms.TextBox
    Friend WithEvents gyo_U As System.Windows.Forms.TextBox
    Friend WithEvents gyo_D As System.Windows.Forms.TextBox
    Friend WithEvents uchy As System.Windows.Forms.TextBox
    Friend WithEvents spny As System.Windows.Forms.TextBox
    Friend WithEvents gyo_R As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Combo_calc As System.Windows.Forms.ComboBox
    Friend WithEvents Label_mes As System.Windows.Forms.Label
    Friend WithEvents gbb_D As System.Windows.Forms.TextBox
    Friend WithEvents gbb_U As System.Windows.Forms.TextBox
    Friend WithEvents gbb_R As System.Windows.Forms.TextBox
    Friend WithEvents gbb_L As System.Windows.Forms.TextBox
    Friend WithEvents Label_slb2 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Combo_ukeY As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label_y2 As System.Windows.Forms.Label
    Friend WithEvents Label_Gu As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' These use the short type names ToolStripSeparator and ToolStripMenuItem, so they need
    ''' System.Windows.Forms to be imported for this file or project.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents OnoffToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes these Private fields that every member of the form shares for the
    ''' form's lifetime.
    ''' </summary>
    Dim Data_path As String
    ''' <summary>
    ''' Starts at 0, which matches no named MsgBoxResult member, until a result is stored.
    ''' </summary>
    Dim ans As MsgBoxResult
    Dim kek As Double
    Dim smst As String
    ''' <summary>
    ''' Integer fields start at 0, so an unset count or cell position reads as zero, not as "none".
    ''' </summary>
    Dim DataGrid1_Select_n As Integer
    ''' <summary>
    ''' This two-dimensional array has no bounds, so it is Nothing until ReDim or an assignment
    ''' sizes it, and indexing it earlier throws NullReferenceException.
    ''' </summary>
    Dim DataGrid1_Select_y(,) As String
    Dim DataGrid1_Cell_X As Integer
    Dim DataGrid1_Cell_Y As Integer

End Class
