Partial Class Form_Col_Ele
    Inherits System.Windows.Forms.Form

    Friend WithEvents snk As System.Windows.Forms.TextBox
    Friend WithEvents sn_xn As System.Windows.Forms.TextBox
    Friend WithEvents hj_yn As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents hjk As System.Windows.Forms.TextBox
    Friend WithEvents hj_xn As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents pn_yn1 As System.Windows.Forms.TextBox
    Friend WithEvents pn_k1 As System.Windows.Forms.TextBox
    Friend WithEvents pn_xn1 As System.Windows.Forms.TextBox
    Friend WithEvents pn_p1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents byn1 As System.Windows.Forms.TextBox
    Friend WithEvents bxn1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents hp_yn1 As System.Windows.Forms.TextBox
    Friend WithEvents hp_k1 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents hp_xn1 As System.Windows.Forms.TextBox
    Friend WithEvents hp_p1 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents bk1 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ps1 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents dd1 As System.Windows.Forms.TextBox
    Friend WithEvents bb1 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents zwx0 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cvx0 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label

End Class
