Partial Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

    Friend WithEvents jnt As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lvl_i As System.Windows.Forms.TextBox
    Friend WithEvents inam As System.Windows.Forms.TextBox
    Friend WithEvents lvl_j As System.Windows.Forms.TextBox
    Friend WithEvents jnam As System.Windows.Forms.TextBox
    Friend WithEvents cfu As System.Windows.Forms.TextBox
    Friend WithEvents sig_i As System.Windows.Forms.TextBox
    Friend WithEvents sig_j As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Combo_calc As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents jnt_Lvl As System.Windows.Forms.TextBox
    Friend WithEvents Center_l As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label_kijyun_j As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Gmas As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView101 As System.Windows.Forms.DataGridView
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colum12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label_kijyun_i As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView

    Friend WithEvents Label_Cy As System.Windows.Forms.Label
    Friend WithEvents Label_Bolt_syu As System.Windows.Forms.Label
    Friend WithEvents Label_jnt1 As System.Windows.Forms.Label
    Friend WithEvents Label_jnt0 As System.Windows.Forms.Label
    Friend WithEvents Combo_sig_j As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_sig_i As System.Windows.Forms.ComboBox
    Friend WithEvents buz_j As System.Windows.Forms.TextBox
    Friend WithEvents buz_i As System.Windows.Forms.TextBox
    Friend WithEvents Combo_yoko_j As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_yoko_i As System.Windows.Forms.ComboBox
End Class
