Partial Class Form_Col_Ele
    Inherits System.Windows.Forms.Form

    Friend WithEvents snx0 As TextBox
    Friend WithEvents Label59 As Label
    Friend WithEvents zfx0 As TextBox
    Friend WithEvents Label61 As Label
    Friend WithEvents Combo_ste_syu As ComboBox
    Friend WithEvents Label63 As Label
    Friend WithEvents ss0 As TextBox
    Friend WithEvents Label64 As Label
    Friend WithEvents bzx0 As TextBox
    Friend WithEvents Label52 As Label
    Friend WithEvents Combo_src_typ As ComboBox
    Friend WithEvents Label47 As Label
    Friend WithEvents ss1 As TextBox
    Friend WithEvents jtl As TextBox
    Friend WithEvents Label46 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents jtx As TextBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents コピーToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 貼付けToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents 削除ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label34 As Label
    Friend WithEvents zwy0 As TextBox
    Friend WithEvents zfy0 As TextBox
    Friend WithEvents bzy0 As TextBox
    Friend WithEvents jty As TextBox
    Friend WithEvents cvy0 As TextBox
    Friend WithEvents sny0 As TextBox
    Friend WithEvents Label45 As Label
    Friend WithEvents cvy1 As TextBox
    Friend WithEvents sny1 As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents zwy1 As TextBox
    Friend WithEvents zfy1 As TextBox
    Friend WithEvents bzy1 As TextBox
    Friend WithEvents zwx1 As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents cvx1 As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents snx1 As TextBox
    Friend WithEvents Label54 As Label
End Class
