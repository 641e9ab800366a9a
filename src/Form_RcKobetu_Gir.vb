' Partial form class that declares its labels, text boxes, grid column objects and menu items,
' plus private fields that keep state between event handlers. The controls are Friend WithEvents,
' so Handles clauses elsewhere in the class can bind to their events. The plain fields hold a data
' path, message-box values, a maximum column count, and selection and cell-position state. The
' main grid and three further grids each have their own X/Y pair, so moving in one grid leaves the
' others' recorded positions untouched.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' WithEvents fields re-bind their Handles handlers whenever a new control is assigned, so
    ''' replacing one of these controls at runtime keeps its event wiring.
    ''' </summary>
    Friend WithEvents Label_j As System.Windows.Forms.Label
    Friend WithEvents cfuLu As System.Windows.Forms.TextBox
    Friend WithEvents Label_i As System.Windows.Forms.Label
    Friend WithEvents cfuRu As System.Windows.Forms.TextBox
    Friend WithEvents Label_uch As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents croR As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents croL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents S_Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wal_Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wal_Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wal_Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wal_Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' These two types are written without a namespace, so they resolve only through an import of
    ''' System.Windows.Forms.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents OnoffToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Class-level Dim fields are Private, and a String field is Nothing until it is assigned.
    ''' </summary>
    Dim Data_path As String

    '■メッセージ用
    Dim ans As MsgBoxResult
    Dim kek As Double
    Dim smst As String
    Dim DataGrid_Col_max_n As Integer           '最大列数
    '[Grid_1選択時用]-------------------
    Dim DataGrid1_Select_n As Integer
    ''' <summary>
    ''' This two-dimensional array is declared with no bounds, so it is Nothing until it is sized
    ''' with ReDim or assigned, and indexing it before then throws.
    ''' </summary>
    Dim DataGrid1_Select_y(,) As String
    ''' <summary>
    ''' Both coordinates start at 0, which is also the top-left cell, so 0 cannot signal that no
    ''' cell has been selected.
    ''' </summary>
    Dim DataGrid1_Cell_X As Integer             'グリッド位置x
    Dim DataGrid1_Cell_Y As Integer             'グリッド位置y

    '[mmeteGmasカラム数]-------------------
    ''' <summary>
    ''' As with the main grid, 0 is both the starting value and a valid cell index.
    ''' </summary>
    Dim DataGrid_Gmas_Cell_X As Integer     'グリッド位置x
    Dim DataGrid_Gmas_Cell_Y As Integer     'グリッド位置y

    '[mmeteFukaカラム数]-------------------
    ''' <summary>
    ''' As with the main grid, 0 is both the starting value and a valid cell index.
    ''' </summary>
    Dim DataGrid_Slb_Cell_X As Integer      'グリッド位置x
    Dim DataGrid_Slb_Cell_Y As Integer      'グリッド位置y

    '[mmeteFukaカラム数]-------------------
    ''' <summary>
    ''' As with the main grid, 0 is both the starting value and a valid cell index.
    ''' </summary>
    Dim DataGrid_Wal_Cell_X As Integer      'グリッド位置x
    Dim DataGrid_Wal_Cell_Y As Integer      'グリッド位置y

End Class
