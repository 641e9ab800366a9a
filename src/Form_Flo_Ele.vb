' Declares the designer-side half of a Windows Forms form: grid column fields, form-level state,
' the constructor and disposal. The constructor builds the controls through InitializeComponent.
' The fields below hold state that is shared across the class's members. Dispose releases the
' component container before handing off to the base form.
Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Flo_Ele
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these columns through Handles clauses; each field
    ''' stays Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents uG_Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uG_Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Taitol starts with fixed text, while Data_path has no initializer and stays Nothing until it
    ''' is set.
    ''' </summary>
    Private Taitol As String = "床組"
    Private Data_path As String

    Private List_no_Copy_fu As String = ""
    ''' <summary>
    ''' Until ans is assigned it holds 0, which matches no MsgBoxResult member, so comparing it with
    ''' Yes or OK gives False.
    ''' </summary>
    Private ans As MsgBoxResult            'DeleteData
    Private smsg As String = ""

    Private kek As Double

    Private smst As String                 'smst(表示Text)
    Private master_nam As String = ""
    Private master_pos As Integer = 0
    Private Tool_pos As String = ""

    Private DataGrid_Col_max_n As Integer

    ''' <summary>
    ''' Three field groups share one shape: a column count (defaulting to 1, 20 and 9), a selection
    ''' count, a two-dimensional string table and X/Y cell coordinates. The tables start as Nothing
    ''' and need ReDim before they are indexed.
    ''' </summary>
    Private Grid_Pos_Col_n As Short = 1
    Private Grid_Pos_Select_n As Integer
    Private Grid_Pos_Select_y(,) As String
    Private Grid_Pos_Cell_X As Integer
    Private Grid_Pos_Cell_Y As Integer

    Private Grid_Cbe_Col_n As Short = 20
    Private Grid_Cbe_Select_n As Integer
    Private Grid_Cbe_Select_y(,) As String
    Private Grid_Cbe_Cell_X As Integer
    Private Grid_Cbe_Cell_Y As Integer

    Private Grid_Slb_Col_n As Short = 9
    Private Grid_Slb_Select_n As Integer
    Private Grid_Slb_Select_y(,) As String
    Private Grid_Slb_Cell_X As Integer
    Private Grid_Slb_Cell_Y As Integer

    ''' <summary>
    ''' Both flags start False, the Boolean default.
    ''' </summary>
    Private Cbe_Pos_Flg As Boolean
    Private Slb_Pos_Flg As Boolean

    ''' <summary>
    ''' Field initializers run before this body, so Taitol and the column counts are already set
    ''' when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base class's cleanup runs even if disposing the container
        ' throws.
        Try
            ' Components are disposed only on an explicit Dispose call, where disposing is True,
            ' and only if a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
