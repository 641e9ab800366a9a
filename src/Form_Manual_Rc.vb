' Declares the form's controls and working state: a menu strip with its items and separators,
' nested split containers, a tab control, several data grids with their text columns, labels,
' grouped radio buttons and a text box. Every control is a Friend WithEvents field, so event
' handlers can bind to it by name through Handles clauses. The private fields after the controls
' hold the form's state: strings, a message-box answer, name arrays with counts, and per-grid
' selection arrays with cell coordinates. Each of these starts at its type default until assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, renaming one breaks any Handles clause that names it,
    ''' and replacing the object a field holds moves its event bindings to the new instance.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem_Link As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 区分ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators only draw a dividing line between menu items and raise no click of their own.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データリンクToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データリンクToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer10 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The grid's columns are separate fields, so code can refer to a column object directly rather
    ''' than finding it by index or name string.
    ''' </summary>
    Friend WithEvents Column1_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1_4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1_5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1_6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1_7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1_8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label_bar_bu As System.Windows.Forms.Label
    Friend WithEvents Label_wak_bu As System.Windows.Forms.Label
    Friend WithEvents Label_bar As System.Windows.Forms.Label
    Friend WithEvents Label_wak As System.Windows.Forms.Label
    Friend WithEvents Label_con As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView101 As System.Windows.Forms.DataGridView
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colum12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer7 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer11 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The radio buttons are declared in pairs beside a group box each. Whether checking one clears
    ''' the other depends on both sharing the same container.
    ''' </summary>
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents SplitContainer9 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents 行コピー100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行貼付け100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行削除100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents onoff101ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column501_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column501_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column501_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer14 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' A plain TextBox. Its Text property is a String, so any numeric use of its contents needs
    ''' explicit parsing.
    ''' </summary>
    Friend WithEvents Futai As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' The $ type suffix makes this a String. It is Nothing until assigned, so calling an instance
    ''' member such as Length on it before then throws.
    ''' </summary>
    Private Taitol$
    Private Data_path$
    ''' <summary>
    ''' MsgBoxResult members start at 1 (Ok), so the default value 0 matches no button until a
    ''' MsgBox result is stored.
    ''' </summary>
    Private ans As Microsoft.VisualBasic.MsgBoxResult
    Private kek As Double
    Private smst$
    ''' <summary>
    ''' Integer fields default to 0, which is also a valid first index, so 0 alone cannot signal
    ''' that nothing has been set.
    ''' </summary>
    Private Add_Position As Integer
    Private Fukugou_List_master_Flg As Boolean
    Private wk_ksy_n As Integer
    ''' <summary>
    ''' Declared without bounds, this array is Nothing until a ReDim allocates it. Indexing it
    ''' earlier throws a NullReferenceException.
    ''' </summary>
    Private wk_ksy_nam() As String
    Private Kom_n As Integer
    Private Kom_nam() As String
    Private DataGrid1_Select_n As Integer
    ''' <summary>
    ''' This is a two-dimensional String array and stays Nothing until ReDim sizes it. ReDim
    ''' Preserve can only change its last dimension. For example, growing a (2, 5) array to (2, 8)
    ''' keeps its data, while changing it to (3, 5) with Preserve raises an error.
    ''' </summary>
    Private DataGrid1_Select_y(,) As String
    ''' <summary>
    ''' The cell X and Y pairs start at (0, 0), which is the top-left cell. A stored position cannot
    ''' be told apart from a position that was never set unless other state records that.
    ''' </summary>
    Private DataGrid1_Cell_X As Integer
    Private DataGrid1_Cell_Y As Integer
    Private DataGrid2_Cell_X As Integer
    Private DataGrid2_Cell_Y As Integer
    Private DataGrid101_Cell_X As Integer
    Private DataGrid101_Cell_Y As Integer
    Private DataGrid201_Cell_X As Integer
    Private DataGrid201_Cell_Y As Integer
    Private DataGrid301_Select_n As Integer
    Private DataGrid301_Select_y(,) As String
    Private DataGrid301_Cell_X As Integer
    Private DataGrid301_Cell_Y As Integer
    ''' <summary>
    ''' A second path string kept apart from Data_path. Like the other String fields, it is Nothing
    ''' until set.
    ''' </summary>
    Private Input_List_path As String
    Private DataGrid501_Select_n As Integer
    ''' <summary>
    ''' Same layout as the other selection arrays: two-dimensional, unallocated until a ReDim, and
    ''' with the same Preserve limit on the first dimension.
    ''' </summary>
    Private DataGrid501_Select_y(,) As String
    Private DataGrid501_Cell_X As Integer
    Private DataGrid501_Cell_Y As Integer
End Class
