' Declares the designer-generated part of a Windows Forms form: its WithEvents menu, text box and
' label controls, plus form-level state for a data path, a message box answer, grid selections and
' cell positions, and several name arrays.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_SKobetu_Gir
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in the class attach to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OnoffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sabi_Kom As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents taika_Ten As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label

    Dim Data_path As String
    ''' <summary>
    ''' Typed as MsgBoxResult, the kind of value MsgBox returns.
    ''' </summary>
    Private ans As MsgBoxResult
    Private kek As Double
    Private smst As String

    'Master検索用
    'データグリット処理
    Dim DataGrid_Col_max_n As Integer                                   '最大のカラム番号
    Dim DataGrid1_Select_n As Integer                                       '配列の数
    ''' <summary>
    ''' Declared without bounds, this array and the ones below stay Nothing until ReDim sizes them,
    ''' so reading Length before then throws NullReferenceException.
    ''' </summary>
    Dim DataGrid1_Select_y(,) As String                                     '選択されたDataGrid1のデータを配列に写す
    Dim DataGrid1_Cell_X As Integer
    Dim DataGrid1_Cell_Y As Integer

    'Kijun用メンバー
    ''' <summary>
    ''' As with DataGrid1, the default of 0 cannot be told apart from the first row and column.
    ''' </summary>
    Dim DataGrid101_Cell_X As Integer
    Dim DataGrid101_Cell_Y As Integer

    Dim wk_ksy_n As Integer                                          '設定定数
    Dim wk_ksy_nam() As String

    Dim jntList_nam() As String
    Dim sigList_nam() As String

    Dim else_nam() As String                                        '変数名
    Dim else_zok() As String                                        '属性（GUIに紐ずく値）

End Class
