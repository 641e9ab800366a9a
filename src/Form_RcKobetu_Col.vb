' Declares the designer-managed half of a Windows Forms window: its text boxes, labels and menu
' entries, plus working fields that code elsewhere in the class shares across event handlers. The
' controls are WithEvents fields, so handler methods can attach to them with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form
    '
    '   端コラム
    '

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The twelve text boxes form four name families (wme, whh, wat, wfu), each with suffixes 2, 1
    ''' and 0.
    ''' </summary>
    Friend WithEvents wme2 As System.Windows.Forms.TextBox
    Friend WithEvents whh2 As System.Windows.Forms.TextBox
    Friend WithEvents wat2 As System.Windows.Forms.TextBox
    Friend WithEvents wfu2 As System.Windows.Forms.TextBox
    Friend WithEvents wme1 As System.Windows.Forms.TextBox
    Friend WithEvents whh1 As System.Windows.Forms.TextBox
    Friend WithEvents wat1 As System.Windows.Forms.TextBox
    Friend WithEvents wfu1 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents wme0 As System.Windows.Forms.TextBox
    Friend WithEvents whh0 As System.Windows.Forms.TextBox
    Friend WithEvents wat0 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents wfu0 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a separator line, not a clickable item, despite its name.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OnoffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes these fields private to the form and keeps them for the life of the
    ''' instance; strings start as Nothing and numbers as zero.
    ''' </summary>
    Dim Data_path As String         ' 読込みデータパス   --->Form Load 
    Dim ans As MsgBoxResult         ' 選択データバックナンバー
    Dim kek As Double               ' 計算用
    Dim smst As String
    '   DataGridView

    Dim DataGrid1_Select_n As Integer       '   選択された行枚数
    ''' <summary>
    ''' It is declared with two dimensions but no bounds, so it stays Nothing until a ReDim sizes
    ''' it.
    ''' </summary>
    Dim DataGrid1_Select_y(,) As String     '   選択セル    Y座標
    Dim DataGrid1_Cell_X As Integer         '   選択セル    X座標
    Dim DataGrid1_Cell_Y As Integer         '   選択セル    Y座標

    Dim wk_gu_Lvl As String
    Dim wk_gd_Lvl As String

End Class
