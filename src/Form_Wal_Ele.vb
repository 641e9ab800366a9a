<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Wal_Ele
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method in this partial class that declares Handles for one of these
    ''' controls receive its events; assigning a new object to the field moves those handlers from
    ''' the old control to the new one.
    ''' </summary>
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents thk As System.Windows.Forms.TextBox
    Friend WithEvents thn As System.Windows.Forms.TextBox
    Friend WithEvents Combo_futa As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Combo_rensou As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_kai_tate As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each DataGridViewTextBoxColumn instance can belong to only one DataGridView at a time, so
    ''' these fields cannot be shared between two grids.
    ''' </summary>
    Friend WithEvents uG_Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents O_Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents k_Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents k_Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Data_path is Nothing until assigned; VB's &amp; operator treats Nothing as an empty string,
    ''' but calling a String method on it throws NullReferenceException.
    ''' </summary>
    Private Data_path As String

    ''' <summary>
    ''' Numeric fields start at zero until they are assigned.
    ''' </summary>
    Dim kek As Double

    ''' <summary>
    ''' Like Data_path, smst stays Nothing until something assigns it.
    ''' </summary>
    Dim smst As String

    ''' <summary>
    ''' Integer arithmetic in VB is overflow-checked by default, so a count here that passes
    ''' Integer.MaxValue raises OverflowException instead of wrapping.
    ''' </summary>
    Dim DataGrid_Col_max_n As Integer

    ''' <summary>
    ''' Each X/Y pair is two separate fields with nothing linking them, so code that records a cell
    ''' position must set both.
    ''' </summary>
    Dim Grid_Opn_Cell_X As Integer

    Dim Grid_Opn_Cell_Y As Integer

    Dim Grid_Srt_Cell_X As Integer

    Dim Grid_Srt_Cell_Y As Integer

    Dim srt_n As Integer

    ''' <summary>
    ''' srt_kom starts with one empty slot, as a grid's CellEnter can list it before Load (Mono).
    ''' A ReDim without Preserve discards the earlier contents.
    ''' </summary>
    Dim srt_kom(0) As String

    ''' <summary>
    ''' srt_wpl has no bounds, so it is Nothing until a ReDim; unlike srt_kom, which starts with one
    ''' slot, reading its Length or an element before then throws NullReferenceException.
    ''' </summary>
    Dim srt_wpl() As String

    ''' <summary>
    ''' srt_ich is likewise Nothing until a ReDim gives it a size.
    ''' </summary>
    Dim srt_ich() As String

    ''' <summary>
    ''' srt_www also starts as Nothing and needs a ReDim before use.
    ''' </summary>
    Dim srt_www() As String
End Class
