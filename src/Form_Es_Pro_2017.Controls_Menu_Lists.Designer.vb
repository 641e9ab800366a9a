Partial Class Form_Es_Pro_2017
    Inherits System.Windows.Forms.Form

    Friend WithEvents 個別RC梁ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 個別RCｽﾗﾌﾞToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 個別RC壁ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label_PC As System.Windows.Forms.Label
    Friend WithEvents TextBox_PC As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents screen_BuildDB_Check As System.Windows.Forms.CheckBox
    Friend WithEvents screen_Output_Check As System.Windows.Forms.CheckBox
    Friend WithEvents screen_Input_Check As System.Windows.Forms.CheckBox
    Friend WithEvents 床下地業ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 柱リストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 梁増打ちリストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 型枠リストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 鉄筋材種ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 鉄筋項目ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 手計算RCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 鉄骨積算ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 手計算SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 個別S柱ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 個別S梁ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 建具リストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 鉄骨継手ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 柱脚リストToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 床組ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 壁組ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 壁ｽﾘｯﾄToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 建物DBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 建物DB配置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 建物DB座標編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 仕上部位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
