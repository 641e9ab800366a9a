Partial Class Form_Fnd_Ele
    Inherits System.Windows.Forms.Form

    Friend WithEvents Combo_Bhou As System.Windows.Forms.ComboBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Rwak As System.Windows.Forms.TextBox
    Public WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Rcon As System.Windows.Forms.TextBox
    Public WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Cwak As System.Windows.Forms.TextBox
    Public WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Ccon As System.Windows.Forms.TextBox
    Public WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Fwak As System.Windows.Forms.TextBox
    Public WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Fcon As System.Windows.Forms.TextBox
    Public WithEvents Label94 As System.Windows.Forms.Label
    Public WithEvents Label93 As System.Windows.Forms.Label
    Public WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Combo_rap As System.Windows.Forms.ComboBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents thop As System.Windows.Forms.TextBox
    Friend WithEvents Combo_dammy As System.Windows.Forms.ComboBox
    Public WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Combo_hzz As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_hzy As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_hzx As System.Windows.Forms.ComboBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Combo_bzy As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bzx As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents gll As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
End Class
