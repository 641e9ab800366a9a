' Declares the fields of a Windows Forms form and a few private state fields, with no logic of its
' own. A menu strip carries the menu items and separators. The form also declares four folder
' browser dialogs, directory labels and two buttons. A tab control with split containers holds
' labels, text boxes, a combo box, a check box and a Bukken_DataGridView grid. Every control field
' is Friend WithEvents, so code anywhere in the assembly can reach it, and Handles clauses can
' attach to its events and follow it when the field is reassigned. No control is created here, so
' each field holds Nothing until it is assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Es_Pro_2017
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 層編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ﾌﾚｰﾑ編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field, ToolStripMenuItem28, ToolStripMenuItem23 and ToolStripMenuItem1 are
    ''' ToolStripSeparator despite their names, so none of them can be cast to ToolStripMenuItem.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 基礎リストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents チェックシートToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新営工事ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 改修工事ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コンクリート材料ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each dialog's SelectedPath can be relied on only after ShowDialog returns DialogResult.OK,
    ''' because a cancelled dialog leaves the previous value in place.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog_Data_Dir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FolderBrowserDialog_Work_Dir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FolderBrowserDialog_Master_Dir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FolderBrowserDialog_Dxf_Dir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents 建物概要ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 梁リストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents スラブリストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 壁リストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 工事区分ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 工事種目ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 代表単位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button_Work_Dir As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label_Data_Dir As System.Windows.Forms.Label
    Friend WithEvents Label_Work_Dir As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Because the field is typed as Bukken_DataGridView rather than the stock grid, any code that
    ''' replaces this control must assign an instance of that type.
    ''' </summary>
    Friend WithEvents DataGridView1 As Bukken_DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents userID As System.Windows.Forms.TextBox
    Friend WithEvents Dxf_mk As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents run_Label As System.Windows.Forms.Label
    Friend WithEvents user_Label As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Combo_Dxf_typ As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Master_Dir As System.Windows.Forms.Button
    Friend WithEvents Label_Dxf_dir As System.Windows.Forms.Label
    Friend WithEvents Label_Master_Dir As System.Windows.Forms.Label
    Friend WithEvents 躯体部位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents koteihensuu_Area_Check As System.Windows.Forms.CheckBox
    Friend WithEvents 建物DB部材編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ユーティリィToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ユーザー情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 管理者ﾒﾆｭｰToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' A reference field with no initializer, so it reads Nothing until assigned, and string
    ''' operations on it must allow for that.
    ''' </summary>
    Private Kankyou_path As String          '// 環境ファイルパス

    ''' <summary>
    ''' Date is a value type, so until assigned this holds Date.MinValue rather than Nothing, and
    ''' comparisons against it never need a null check.
    ''' </summary>
    Private Last_Date As Date

    Private user_id_check As String
    ''' <summary>
    ''' Only a bare relative file name, so when passed unchanged to file APIs it resolves against
    ''' the process's working directory at that moment, not against the executable's folder.
    ''' </summary>
    Private Current_Dir As String = "Current_Dir.dat"
    ''' <summary>
    ''' Both coordinates start at 0, which is also a valid grid index, so a 0 here cannot tell
    ''' "first row or column" apart from "nothing recorded yet".
    ''' </summary>
    Private DataGrid1_Cell_X As Integer
    Private DataGrid1_Cell_Y As Integer

    Private Taitol As String

End Class
