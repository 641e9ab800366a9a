' Declares the designer-generated half of a partial Windows Forms form, holding the form's
' controls along with private fields that are shared by the class's other parts.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form_Col_Ele
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class attach event handlers to
    ''' these controls.
    ''' </summary>
    Friend WithEvents fc_thop As System.Windows.Forms.TextBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Combo_dammy As System.Windows.Forms.ComboBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents hoj_teiD As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Bpl_lvl As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form.
    ''' </summary>
    Dim Taitol As String
    Dim Data_path_Lst As String
    Dim Ste_Combo_Syu As String
    Dim Ste_Combo_Pos As Short
    Dim List_no_Copy_fu As String
    Dim Master_Potision As String
    Dim mas_con_n As Integer
    Dim mas_con_nam() As String
    Dim mas_wak_n As Integer
    Dim mas_wak_nam() As String
    ''' <summary>
    ''' With no As clause, this field is typed Object.
    ''' </summary>
    Dim Combo_Bar

End Class
