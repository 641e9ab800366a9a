' Declares part of a Windows Forms form: the data-grid text columns and the form-level state kept
' between calls. The columns are Friend WithEvents, so the form's handlers can attach to them with
' Handles clauses. Koj_kind and the two section-name arrays are Protected, so a form that inherits
' this one can replace them. Every other field is declared with Dim at class level, which makes it
' Private to this class.
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields start as Nothing, and any Handles clauses tied to them connect only once a
    ''' column object is assigned.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn171 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn173 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn174 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn175 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn176 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn177 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn178 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn179 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn180 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn181 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn182 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6_auto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn183 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn184 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn186 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn187 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn188 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn189 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn190 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn191 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn192 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn193 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn194 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn195 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7_auto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn196 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' MsgBoxResult members start at OK = 1, so the default of 0 matches no named result until a
    ''' prompt assigns one.
    ''' </summary>
    Private ans, ans1 As MsgBoxResult
    Dim curPageNumber As Integer       '現在の印刷ページ
    Dim meisyou_Count As Integer


    Dim print_Gyousuu As Integer
    Dim print_Retusuu As Integer
    Dim print_DanCount As Integer

    Dim Begin_page_Flg As Boolean
    Dim Top_page_Flg As Boolean

    Dim Rc_Pos_Count As Integer
    Dim S_Pos_Count As Integer

    ''' <summary>
    ''' In VB.NET a single As clause applies to every name in the list, so all six of these are
    ''' Integer and start at 0.
    ''' </summary>
    Dim g_X, g_Y, w_W, w_H, p_H, g_N As Integer
    Dim out_Nam_n As Integer
    ''' <summary>
    ''' This array is declared without bounds, so it is Nothing until it is ReDim'd; indexing it
    ''' before then throws.
    ''' </summary>
    Dim out_Nam_gyou_n() As Integer
    Dim Current_Gyou As Integer

    Dim Current_DataGridview_Pos As Integer
    Dim Current_DataGridview_Gyo As Integer

    Dim PrintOut_Positon As Integer


    Dim tab_Nam() As String
    ''' <summary>
    ''' The kind of sheet: 改修 here, 新営 in Form_Check_List, which inherits this form. It names the
    ''' files Check_List_<kind>[_区分].dat and Check_List_<kind>_[区分_]matchi_<tab>.dat. Koj_tab_Nam
    ''' holds the names of tabs 0 to 6, which are also the section labels in the file, and
    ''' Koj_prn_Nam their printed headings.
    ''' </summary>
    Protected Koj_kind As String = "改修"
    ''' <summary>
    ''' This array and Koj_prn_Nam hold seven entries each in the same order, so index i pairs a tab
    ''' name with its printed heading. Adding or reordering an entry in one array without the other
    ''' breaks that pairing.
    ''' </summary>
    Protected Koj_tab_Nam() As String = {"直接仮設", "防水改修", "外壁改修", "建具改修", "内装改修（床）", "内装改修（壁）", "内装改修（天井）"}
    ''' <summary>
    ''' The trailing spaces are part of each string, so editing them changes the printed text
    ''' itself, not only its layout.
    ''' </summary>
    Protected Koj_prn_Nam() As String = {"１.直接仮設 　 ", "２.防水改修 　 ", "３.外壁改修 　 ", "４.建具改修 　 ", "５-１.内装改修（床） ", "５-２.内装改修（壁） ", "５-３.内装改修（天井） "}

    Dim GridCol_max As Integer


    ''' <summary>
    ''' These four Double fields start at 0.0 until code assigns them.
    ''' </summary>
    Dim Bar_ros As Double
    Dim Ste_ros As Double
    Dim PLt_ros As Double
    Dim Blt_ros As Double

    Dim Check_List_n As Integer
    Dim Check_List_nam() As String


    Dim Grid_Select_n As Integer
    ''' <summary>
    ''' This unsized two-dimensional array stays Nothing until it is ReDim'd, like the matching and
    ''' sougou arrays below.
    ''' </summary>
    Dim Grid_Select_y(,) As String
    Dim Grid_Cell_X As Integer
    Dim Grid_Cell_Y As Integer

    ''' <summary>
    ''' This group has the same layout as the Grid_Select fields above and the Grid_sougou fields
    ''' below: a count, a two-dimensional string array and an X/Y cell pair. Code that handles one
    ''' group can follow the same pattern for the others.
    ''' </summary>
    Dim Grid_matching_Select_n As Integer
    Dim Grid_matching_Select_y(,) As String
    Dim Grid_matching_Cell_X As Integer
    Dim Grid_matching_Cell_Y As Integer

    Dim Grid_sougou_Select_n As Integer
    Dim Grid_sougou_Select_y(,) As String
    Dim Grid_sougou_Cell_X As Integer
    Dim Grid_sougou_Cell_Y As Integer

    ''' <summary>
    ''' Both name arrays are declared without bounds and stay Nothing until they are sized.
    ''' </summary>
    Dim kig_nam() As String
    Dim han_nam() As String
    Dim han_rit As Integer        '汎用判定の取込時の判定行(行コピーとの兼ね合い)

End Class
