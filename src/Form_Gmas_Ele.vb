' Declares part of a designer-generated Windows Forms class: its text-box and label controls, plus
' private per-instance string, short and integer fields and two string arrays.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Gmas_Ele
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls' events, and moves those
    ''' bindings when a field is assigned a new control.
    ''' </summary>
    Friend WithEvents stc As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents sai As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim fields are Private, so each form instance keeps its own copies.
    ''' </summary>
    Dim Taitol As String
    Dim Data_path_Lst As String
    Dim Ste_Combo_Pos As Short, Master_Potision As String
    Dim List_no_Copy_fu As String


    Dim mas_con_n As Integer
    Dim mas_con_nam() As String

    Dim mas_wak_n As Integer
    Dim mas_wak_nam() As String
End Class
