' Declares part of a Windows Forms form: grid columns, two tab pages, a grid and four combo boxes,
' plus private fields that methods elsewhere in the partial class share as state. The VB alias
' lets code write VB.member for Microsoft.VisualBasic members. No methods appear here, so no call
' order is set.
Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Rc_Condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because the controls are declared WithEvents, Handles clauses in the class bind to whatever
    ''' object each field holds, and assigning a new control to a field moves those handlers onto
    ''' it.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView_Wpl As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Combo_Wak As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Bar As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Combo_sou_wak As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_sou_con As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Typed MsgBoxResult so it can hold the button a MsgBox call returns.
    ''' </summary>
    Private ans As MsgBoxResult
    Private kek As Double
    Private smst As String
    Private Data_path As String
    ''' <summary>
    ''' Only this field gets an explicit start value; the strings start as Nothing and the numbers
    ''' as 0.
    ''' </summary>
    Private Data_loaded As Boolean = False
    Private DataGrid_pos As String

    ''' <summary>
    ''' Each prefix has its own X and Y integer, both 0 until assigned, so storing one grid's pair
    ''' leaves the others unchanged.
    ''' </summary>
    Private DataGrid_Fnd_Cell_X As Integer
    Private DataGrid_Fnd_Cell_Y As Integer

    Private DataGrid_Col_Cell_X As Integer
    Private DataGrid_Col_Cell_Y As Integer

    Private DataGrid_Gir_Cell_X As Integer
    Private DataGrid_Gir_Cell_Y As Integer

    Private DataGrid_Slb_Cell_X As Integer
    Private DataGrid_Slb_Cell_Y As Integer

    Private DataGrid_Wpl_Cell_X As Integer
    Private DataGrid_Wpl_Cell_Y As Integer

End Class
