' Declares one part of a partial Windows Forms class: grid text columns, a split container, a text
' box and labels as WithEvents controls, plus private form-level fields for titles, paths, grid
' cell coordinates, selection counts and string arrays. No methods appear here, so each field
' starts at its type default: zero, False or Nothing.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Font

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls with Handles clauses, and Friend makes
    ''' them visible to other code in the same assembly.
    ''' </summary>
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Colum12 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer14 As SplitContainer
    Friend WithEvents Futai As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label

    ''' <summary>
    ''' Class-level Dim fields are Private and persist for the life of the form instance, shared by
    ''' all of its methods.
    ''' </summary>
    Dim Taitol As String
    Dim Data_path As String
    Dim ans As MsgBoxResult
    Dim kek As Double
    Dim smst As String
    Dim Add_Position As Integer
    Dim Fukugou_List_master_Flg As Boolean
    Dim wk_ksy_n As Integer
    ''' <summary>
    ''' Arrays declared with empty parentheses have no bounds and are Nothing until ReDim or an
    ''' assignment gives them storage, so indexing one earlier throws.
    ''' </summary>
    Dim wk_ksy_nam() As String
    Dim Kom_n As Integer
    Dim Kom_nam() As String

    Dim DataGrid1_Select_n As Integer
    ''' <summary>
    ''' This array is two-dimensional and, like the others, starts as Nothing.
    ''' </summary>
    Dim DataGrid1_Select_y(,) As String
    ''' <summary>
    ''' Each grid keeps its own X and Y integer pair, and each pair starts at zero.
    ''' </summary>
    Dim DataGrid1_Cell_X As Integer
    Dim DataGrid1_Cell_Y As Integer
    Dim DataGrid2_Cell_X As Integer
    Dim DataGrid2_Cell_Y As Integer

    Dim DataGrid101_Cell_X As Integer
    Dim DataGrid101_Cell_Y As Integer

    Dim DataGrid201_Cell_X As Integer
    Dim DataGrid201_Cell_Y As Integer

    Dim DataGrid301_Select_n As Integer
    Dim DataGrid301_Select_y(,) As String
    Dim DataGrid301_Cell_X As Integer
    Dim DataGrid301_Cell_Y As Integer

    Dim Input_List_path As String

    Dim DataGrid501_Select_n As Integer
    Dim DataGrid501_Select_y(,) As String
    Dim DataGrid501_Cell_X As Integer
    Dim DataGrid501_Cell_Y As Integer

    Dim koz_h_s() As String

    Dim koz_sh_s() As String

    Dim koz_i_s() As String

    Dim koz_c_s() As String

    Dim koz_lc_s() As String

    Dim koz_box_s() As String

    Dim koz_pip_s() As String

    ''' <summary>
    ''' These one-dimensional string arrays also start as Nothing.
    ''' </summary>
    Dim koz_gir_f() As String
    Dim koz_gir_s() As String

    Dim koz_col_f() As String
    Dim koz_col_s() As String

End Class
