' Partial form class that declares the form's shared state as private fields: designer grid
' columns and labels, a data path, structural column member dimensions, row-selection counts and
' cell coordinates for the grids, and name arrays for combo-box lists, with no logic of its own in
' this part.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_SKobetu_Col
	Inherits System.Windows.Forms.Form

	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' These are declared WithEvents so that methods in other parts of this partial class can
	''' attach to these controls' events through Handles clauses.
	''' </summary>
	Friend WithEvents DataGridView2Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridView2Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Label20 As Label
	Friend WithEvents Label9 As Label

    '****************************************************
    '　データパス
    '****************************************************
    Private Data_path As String


    '****************************************************
    '　メッセージボックス
    '****************************************************
    Private ans As MsgBoxResult
    Private kek As Double
    Private smst As String

    '****************************************************
    '　構造材パラメータ
    '****************************************************
    Private Col_Menber As String '部材名
    Private Col_Flange_t As Double 'フランジ厚
    Private Col_Web_t As Double 'ウェブ厚
    Private Col_Bx As Double '幅x
    Private Col_By As Double  '幅y


    '****************************************************
    '　マスター
    '****************************************************

    '****************************************************
    '　入力確認
    '****************************************************
    Private DataGrid_Col_max_n As Integer
    Private DataGrid1_Select_n As Integer  'GridView1選択行数
    ''' <summary>
    ''' This two-dimensional array has no bounds given here, so it stays Nothing until a ReDim sizes
    ''' it; reading it before then throws a NullReferenceException.
    ''' </summary>
    Private DataGrid1_Select_y(,) As String  '選択行データ
    Private DataGrid1_Cell_X As Integer
    Private DataGrid1_Cell_Y As Integer


    '最上行選択時の条件委

    '----------------------(DataGridView2用)

    '****************************************************
    '　入力確認
    '****************************************************
    Private DataGrid2_Select_n As Integer  'GridView2選択行数
    Private DataGrid2_Select_y(,) As String
    Private DataGrid2_Cell_X As Integer
    Private DataGrid2_Cell_Y As Integer



    '----------------------(DataGridView101用)


    '****************************************************
    '　入力確認
    '****************************************************

    '----------------------(DataGridView1,2,101共用)

    Private DataGrid101_Cell_X As Integer
    Private DataGrid101_Cell_Y As Integer

    '----------------------

    '部材コンボボックス用部子表

    Private wk_ksy_n As Integer
    ''' <summary>
    ''' Like the other name arrays below, this is Nothing until it is sized with ReDim, whereas the
    ''' Integer and Double fields start at zero.
    ''' </summary>
    Private wk_ksy_nam() As String

    Private bplList_nam() As String

    Private jntList_nam() As String

    Private sigList_nam() As String

    Private else_nam() As String
    Private else_zok() As String

End Class
