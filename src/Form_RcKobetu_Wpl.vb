Imports System.Data.OleDb
Imports Microsoft.VisualBasic.ApplicationServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Combo_futa As System.Windows.Forms.ComboBox

    Dim Data_path As String
    ''' <summary>
    ''' The default value 0 matches no MsgBoxResult member (Ok is 1), so ans compares unequal to
    ''' every button result until a MsgBox call assigns it.
    ''' </summary>
    Dim ans As MsgBoxResult
    Dim kek As Double
    Dim smst As String

    Dim DataGrid_Col_max_n As Integer

    Dim DataGrid1_Select_n As Integer
    ''' <summary>
    ''' This array has two dimensions and no bounds, so it is Nothing until ReDim sizes it. ReDim
    ''' Preserve can only change the last dimension, so growing the first one discards the contents.
    ''' </summary>
    Dim DataGrid1_Select_y(,) As String
    ''' <summary>
    ''' The cell coordinates start at 0, which is also a valid DataGridView row and column index.
    ''' The default therefore cannot be told apart from the top-left cell, and the same holds for
    ''' the Opn and Srt cell fields.
    ''' </summary>
    Dim DataGrid1_Cell_X As Integer
    Dim DataGrid1_Cell_Y As Integer


    Dim Grid_Opn_Cell_X As Integer
    Dim Grid_Opn_Cell_Y As Integer

    Dim Grid_Srt_Cell_X As Integer
    Dim Grid_Srt_Cell_Y As Integer
    Dim srt_n As Integer
    ''' <summary>
    ''' These arrays are Nothing until ReDim sizes them, except srt_kom, which starts with one empty
    ''' slot, as a grid's CellEnter can list it before Load (Mono). ReDim without Preserve clears any
    ''' values already stored.
    ''' </summary>
    Dim srt_kom(0) As String
    Dim srt_wpl() As String
    Dim srt_ich() As String
    Dim srt_www() As String
End Class
