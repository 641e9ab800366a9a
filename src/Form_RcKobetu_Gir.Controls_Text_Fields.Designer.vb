Partial Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_G As System.Windows.Forms.Label
    Friend WithEvents jnam As System.Windows.Forms.TextBox
    Friend WithEvents inam As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents glvR As System.Windows.Forms.TextBox
    Friend WithEvents glvL As System.Windows.Forms.TextBox
    Friend WithEvents glv As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cyoL As System.Windows.Forms.TextBox
    Friend WithEvents cfuLd As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents froL As System.Windows.Forms.TextBox
    Friend WithEvents fyoL As System.Windows.Forms.TextBox
    Friend WithEvents flvL As System.Windows.Forms.TextBox
    Friend WithEvents ffuL As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gfu As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents froR As System.Windows.Forms.TextBox
    Friend WithEvents fyoR As System.Windows.Forms.TextBox
    Friend WithEvents flvR As System.Windows.Forms.TextBox
    Friend WithEvents ffuR As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Combo_calc As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cyoR As System.Windows.Forms.TextBox
    Friend WithEvents cfuRd As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents uch As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Combo_hou As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cwR As System.Windows.Forms.TextBox
    Friend WithEvents cwL As System.Windows.Forms.TextBox
    Friend WithEvents Label_spn As System.Windows.Forms.Label

End Class
