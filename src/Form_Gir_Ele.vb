' Partial Windows Forms class that declares the form's text boxes, combo boxes and labels, plus
' private fields for a data path string, a Short position value and two integer-and-string-array
' pairs.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form_Gir_Ele
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets other code in the same assembly read and set these controls directly, and
    ''' WithEvents lets methods attach to their events through Handles clauses.
    ''' </summary>
    Friend WithEvents std_ret As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents std_kom As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents std_h As System.Windows.Forms.TextBox
    Friend WithEvents Combo_TOKO As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_GL As System.Windows.Forms.ComboBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents hj_teR As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents hj_teL As System.Windows.Forms.TextBox
    Friend WithEvents hj_jnt_l As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents hjl As System.Windows.Forms.TextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Combo_hoj_z As System.Windows.Forms.ComboBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents hjn As System.Windows.Forms.TextBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents hjk As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label

    '考察部材管理
    Dim Data_path_Lst As String

    Private Ste_Combo_Pos As Short

    '--- 支柱・筋交付帯板の列倍数 ---2014　食い違い　2018.05

    '参照用登録番号(自動表示)
    Private mas_con_n As Integer
    ''' <summary>
    ''' The array is declared with no bounds, so it stays Nothing until ReDim or an assignment gives
    ''' it storage, and indexing it earlier throws NullReferenceException.
    ''' </summary>
    Private mas_con_nam() As String
    Private mas_wak_n As Integer
    ''' <summary>
    ''' Like the array above, it is unsized and must be allocated before any element is read or
    ''' written.
    ''' </summary>
    Private mas_wak_nam() As String

End Class
