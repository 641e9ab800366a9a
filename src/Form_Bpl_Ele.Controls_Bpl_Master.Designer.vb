Partial Class Form_Bpl_Ele
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label10 As Label
    Friend WithEvents ank_l As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents ank_kei As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Bpc_atu As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents bpl_zai As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents bpl_by As TextBox
    Friend WithEvents Label3 As Label
    Public WithEvents Label65 As System.Windows.Forms.Label
    Public WithEvents col_fugou As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents ListBox_mas As System.Windows.Forms.ListBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Combo_master As System.Windows.Forms.ComboBox
    Friend WithEvents bfu As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Copy_fu As System.Windows.Forms.TextBox
    Friend WithEvents bzx0 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents bzy0 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Combo_bpl_syu As System.Windows.Forms.ComboBox
    Friend WithEvents bpl_bx As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents bpl_t As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Bpc_kom As System.Windows.Forms.TextBox
    Friend WithEvents Bpc_te1 As System.Windows.Forms.TextBox
    Friend WithEvents Bpc_te2 As System.Windows.Forms.TextBox
    Friend WithEvents Bpc_wei As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
End Class
