Partial Class Form_Col_Ele
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListBox_mas As System.Windows.Forms.ListBox
    Friend WithEvents Combo_master As System.Windows.Forms.ComboBox
    Friend WithEvents bfu As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents hp_xn0 As System.Windows.Forms.TextBox
    Friend WithEvents hp_p0 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents bk0 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Combo_rc_syu As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ps0 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dd0 As System.Windows.Forms.TextBox
    Friend WithEvents bb0 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents List_no As System.Windows.Forms.ListBox
    Public WithEvents Copy_fu As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Pict1 As System.Windows.Forms.PictureBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents hp_yn0 As System.Windows.Forms.TextBox
    Friend WithEvents hp_k0 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents byn0 As System.Windows.Forms.TextBox
    Friend WithEvents bxn0 As System.Windows.Forms.TextBox
    Friend WithEvents pn_yn0 As System.Windows.Forms.TextBox
    Friend WithEvents pn_k0 As System.Windows.Forms.TextBox
    Friend WithEvents pn_xn0 As System.Windows.Forms.TextBox
    Friend WithEvents pn_p0 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents sn_ky As System.Windows.Forms.TextBox
    Friend WithEvents sn_kx As System.Windows.Forms.TextBox
    Friend WithEvents sn_yn As System.Windows.Forms.TextBox
End Class
