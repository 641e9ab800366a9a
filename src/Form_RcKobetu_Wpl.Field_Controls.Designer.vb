Partial Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form

    Friend WithEvents cfuL As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents jnam As System.Windows.Forms.TextBox
    Friend WithEvents inam As System.Windows.Forms.TextBox
    Friend WithEvents gfuU As System.Windows.Forms.TextBox
    Friend WithEvents Label_Gu As System.Windows.Forms.Label
    Friend WithEvents Label_Cr As System.Windows.Forms.Label
    Friend WithEvents Label_Cl As System.Windows.Forms.Label
    Friend WithEvents spn As System.Windows.Forms.TextBox
    Friend WithEvents Label_Gd As System.Windows.Forms.Label
    Friend WithEvents Label_Gir As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Srt As System.Windows.Forms.GroupBox
    Friend WithEvents sGL As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Opn As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Opn As System.Windows.Forms.DataGridView
    Friend WithEvents Label_Wpl As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents kai As System.Windows.Forms.TextBox
    Friend WithEvents znm_up As System.Windows.Forms.TextBox
    Friend WithEvents Label_Sl_up As System.Windows.Forms.Label
    Friend WithEvents znm_dn As System.Windows.Forms.TextBox
    Friend WithEvents Label_kaidaka As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents uch_h As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents uch_w As System.Windows.Forms.TextBox
    Friend WithEvents Label_Sl_dn As System.Windows.Forms.Label
    Friend WithEvents Label_Gmas As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents glvD As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents gfuD As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents gdU As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents mas_h As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents mas_fu As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents gtD As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents gtU As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ctR As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ctL As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents wlL As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label

End Class
