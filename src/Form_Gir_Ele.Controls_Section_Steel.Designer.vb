Partial Class Form_Gir_Ele
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents yol_i_up As System.Windows.Forms.TextBox
    Friend WithEvents bar_k As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents up_n0 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Combo_rc_syu As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ps2 As System.Windows.Forms.TextBox
    Friend WithEvents ps1 As System.Windows.Forms.TextBox
    Friend WithEvents ps0 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dd2 As System.Windows.Forms.TextBox
    Friend WithEvents bb2 As System.Windows.Forms.TextBox
    Friend WithEvents dd1 As System.Windows.Forms.TextBox
    Friend WithEvents bb1 As System.Windows.Forms.TextBox
    Friend WithEvents dd0 As System.Windows.Forms.TextBox
    Friend WithEvents bb0 As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Combo_Kis As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Combo_Ste_syu As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ss2 As System.Windows.Forms.TextBox
    Friend WithEvents ss1 As System.Windows.Forms.TextBox
    Friend WithEvents ss0 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents bz2 As System.Windows.Forms.TextBox
    Friend WithEvents bz1 As System.Windows.Forms.TextBox
    Friend WithEvents bz0 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents sg1 As System.Windows.Forms.TextBox
    Friend WithEvents sg0 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents jt1 As System.Windows.Forms.TextBox
    Friend WithEvents jt0 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents zw2 As System.Windows.Forms.TextBox
End Class
