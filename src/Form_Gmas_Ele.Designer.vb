Partial Class Form_Gmas_Ele
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Gmas_Ele))
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.List_no = New System.Windows.Forms.ListBox()
        Me.bfu = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Copy_fu = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.com = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo_pos = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Ddd = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Www = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Lll = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Zwak = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Zcon = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ListBox_mas = New System.Windows.Forms.ListBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.hok_n = New System.Windows.Forms.TextBox()
        Me.hok_p = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.hok_k = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Combo_hok_z = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.hok_teL_i = New System.Windows.Forms.TextBox()
        Me.Combo_hok_teT_i = New System.Windows.Forms.ComboBox()
        Me.Combo_hok_teT_j = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.hok_teL_j = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Combo_stp_z = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.stp_p = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.stp_k = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Combo_stp_typ = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.stp_tei_slb = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.stp_tei_boz = New System.Windows.Forms.TextBox()
        Me.Slb = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.hok_jnl = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Combo_hok_j = New System.Windows.Forms.ComboBox()
        Me.har_jnl = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Combo_har_j = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.har_teL = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Combo_har_z = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.har_n = New System.Windows.Forms.TextBox()
        Me.har_p = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.har_k = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Combo_hab_z = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.hab_n = New System.Windows.Forms.TextBox()
        Me.hab_p = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.hab_k = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Combo_Kis = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.dew = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.stc = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.sai = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem, Me.貼付けToolStripMenuItem, Me.ToolStripMenuItem1, Me.削除ToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(108, 76)
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.コピーToolStripMenuItem.Text = "コピー"
        '
        '貼付けToolStripMenuItem
        '
        Me.貼付けToolStripMenuItem.Name = "貼付けToolStripMenuItem"
        Me.貼付けToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.貼付けToolStripMenuItem.Text = "貼付け"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(104, 6)
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.削除ToolStripMenuItem.Text = "削除"
        '
        'List_no
        '
        Me.List_no.BackColor = System.Drawing.SystemColors.Window
        Me.List_no.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_no.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_no.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_no.ItemHeight = 12
        Me.List_no.Location = New System.Drawing.Point(12, 22)
        Me.List_no.Name = "List_no"
        Me.List_no.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_no.Size = New System.Drawing.Size(241, 568)
        Me.List_no.Sorted = True
        Me.List_no.TabIndex = 89
        '
        'bfu
        '
        Me.bfu.Location = New System.Drawing.Point(259, 38)
        Me.bfu.Name = "bfu"
        Me.bfu.Size = New System.Drawing.Size(75, 19)
        Me.bfu.TabIndex = 94
        Me.bfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(12, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(193, 17)
        Me.Label15.TabIndex = 93
        Me.Label15.Text = "    符 号"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(357, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(67, 12)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Copy元符号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(259, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(75, 18)
        Me.Label13.TabIndex = 92
        Me.Label13.Text = "符号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Copy_fu
        '
        Me.Copy_fu.AcceptsReturn = True
        Me.Copy_fu.BackColor = System.Drawing.SystemColors.Window
        Me.Copy_fu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Copy_fu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Copy_fu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Copy_fu.Location = New System.Drawing.Point(349, 38)
        Me.Copy_fu.MaxLength = 0
        Me.Copy_fu.Name = "Copy_fu"
        Me.Copy_fu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Copy_fu.Size = New System.Drawing.Size(75, 19)
        Me.Copy_fu.TabIndex = 90
        Me.Copy_fu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(437, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(131, 12)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "増し打ちの名称（メモ書き）"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'com
        '
        Me.com.AcceptsReturn = True
        Me.com.BackColor = System.Drawing.SystemColors.Window
        Me.com.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.com.ForeColor = System.Drawing.SystemColors.WindowText
        Me.com.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.com.Location = New System.Drawing.Point(430, 38)
        Me.com.MaxLength = 0
        Me.com.Name = "com"
        Me.com.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.com.Size = New System.Drawing.Size(349, 19)
        Me.com.TabIndex = 95
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(314, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "位置"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_pos
        '
        Me.Combo_pos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_pos.BackColor = System.Drawing.SystemColors.Control
        Me.Combo_pos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_pos.FormattingEnabled = True
        Me.Combo_pos.Location = New System.Drawing.Point(349, 77)
        Me.Combo_pos.Name = "Combo_pos"
        Me.Combo_pos.Size = New System.Drawing.Size(75, 20)
        Me.Combo_pos.TabIndex = 99
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(302, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 102
        Me.Label6.Text = "増打幅"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ddd
        '
        Me.Ddd.Location = New System.Drawing.Point(349, 106)
        Me.Ddd.Name = "Ddd"
        Me.Ddd.Size = New System.Drawing.Size(75, 19)
        Me.Ddd.TabIndex = 101
        Me.Ddd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(437, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(249, 12)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "※省略時、上端・下端は梁幅。側面の場合は梁背"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(437, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 12)
        Me.Label5.TabIndex = 106
        Me.Label5.Text = "※省略時、配置時に指定。"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(302, 106)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 105
        Me.Label8.Text = "増打厚"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Www
        '
        Me.Www.Location = New System.Drawing.Point(349, 134)
        Me.Www.Name = "Www"
        Me.Www.Size = New System.Drawing.Size(75, 19)
        Me.Www.TabIndex = 104
        Me.Www.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(437, 150)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(367, 12)
        Me.Label9.TabIndex = 107
        Me.Label9.Text = "※先頭に＋･－を指定した場合は、母材幅（背）を増減した値が採用されます"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(437, 195)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(216, 12)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "※省略時、母材長さ。もしくは配置時に指定"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(302, 195)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "増打長"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lll
        '
        Me.Lll.Location = New System.Drawing.Point(349, 192)
        Me.Lll.Name = "Lll"
        Me.Lll.Size = New System.Drawing.Size(75, 19)
        Me.Lll.TabIndex = 108
        Me.Lll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.SystemColors.Control
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(290, 247)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(53, 12)
        Me.Label87.TabIndex = 238
        Me.Label87.Text = "型枠材料"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Zwak
        '
        Me.Zwak.Location = New System.Drawing.Point(349, 247)
        Me.Zwak.Name = "Zwak"
        Me.Zwak.Size = New System.Drawing.Size(242, 19)
        Me.Zwak.TabIndex = 237
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.SystemColors.Control
        Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(275, 225)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(68, 12)
        Me.Label66.TabIndex = 236
        Me.Label66.Text = "ｺﾝｸﾘｰﾄ材料"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Zcon
        '
        Me.Zcon.Location = New System.Drawing.Point(349, 222)
        Me.Zcon.Name = "Zcon"
        Me.Zcon.Size = New System.Drawing.Size(242, 19)
        Me.Zcon.TabIndex = 235
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(597, 225)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 12)
        Me.Label12.TabIndex = 239
        Me.Label12.Text = "※省略時、母材同"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(597, 250)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 12)
        Me.Label14.TabIndex = 240
        Me.Label14.Text = "※省略時、母材同"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox_mas
        '
        Me.ListBox_mas.FormattingEnabled = True
        Me.ListBox_mas.ItemHeight = 12
        Me.ListBox_mas.Location = New System.Drawing.Point(941, 38)
        Me.ListBox_mas.Name = "ListBox_mas"
        Me.ListBox_mas.Size = New System.Drawing.Size(165, 556)
        Me.ListBox_mas.TabIndex = 241
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(440, 305)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 248
        Me.Label24.Text = "本数"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(404, 306)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 12)
        Me.Label25.TabIndex = 247
        Me.Label25.Text = "ピッチ"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(276, 305)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 246
        Me.Label26.Text = "径"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hok_n
        '
        Me.hok_n.Location = New System.Drawing.Point(441, 324)
        Me.hok_n.Name = "hok_n"
        Me.hok_n.Size = New System.Drawing.Size(28, 19)
        Me.hok_n.TabIndex = 245
        Me.hok_n.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hok_p
        '
        Me.hok_p.Location = New System.Drawing.Point(398, 324)
        Me.hok_p.Name = "hok_p"
        Me.hok_p.Size = New System.Drawing.Size(40, 19)
        Me.hok_p.TabIndex = 244
        Me.hok_p.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(267, 282)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(97, 12)
        Me.Label27.TabIndex = 243
        Me.Label27.Text = "【 軸方向補強筋 】"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hok_k
        '
        Me.hok_k.Location = New System.Drawing.Point(268, 325)
        Me.hok_k.Name = "hok_k"
        Me.hok_k.Size = New System.Drawing.Size(34, 19)
        Me.hok_k.TabIndex = 242
        Me.hok_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(332, 305)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(29, 12)
        Me.Label71.TabIndex = 250
        Me.Label71.Text = "材種"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_hok_z
        '
        Me.Combo_hok_z.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hok_z.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hok_z.FormattingEnabled = True
        Me.Combo_hok_z.Location = New System.Drawing.Point(308, 324)
        Me.Combo_hok_z.Name = "Combo_hok_z"
        Me.Combo_hok_z.Size = New System.Drawing.Size(88, 20)
        Me.Combo_hok_z.TabIndex = 249
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(654, 324)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 12)
        Me.Label16.TabIndex = 252
        Me.Label16.Text = "i 端"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hok_teL_i
        '
        Me.hok_teL_i.Location = New System.Drawing.Point(684, 322)
        Me.hok_teL_i.Name = "hok_teL_i"
        Me.hok_teL_i.Size = New System.Drawing.Size(40, 19)
        Me.hok_teL_i.TabIndex = 251
        Me.hok_teL_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_hok_teT_i
        '
        Me.Combo_hok_teT_i.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hok_teT_i.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hok_teT_i.FormattingEnabled = True
        Me.Combo_hok_teT_i.Location = New System.Drawing.Point(727, 322)
        Me.Combo_hok_teT_i.Name = "Combo_hok_teT_i"
        Me.Combo_hok_teT_i.Size = New System.Drawing.Size(112, 20)
        Me.Combo_hok_teT_i.TabIndex = 255
        '
        'Combo_hok_teT_j
        '
        Me.Combo_hok_teT_j.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hok_teT_j.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hok_teT_j.FormattingEnabled = True
        Me.Combo_hok_teT_j.Location = New System.Drawing.Point(727, 342)
        Me.Combo_hok_teT_j.Name = "Combo_hok_teT_j"
        Me.Combo_hok_teT_j.Size = New System.Drawing.Size(112, 20)
        Me.Combo_hok_teT_j.TabIndex = 258
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(654, 342)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 12)
        Me.Label17.TabIndex = 257
        Me.Label17.Text = "j 端"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hok_teL_j
        '
        Me.hok_teL_j.Location = New System.Drawing.Point(684, 342)
        Me.hok_teL_j.Name = "hok_teL_j"
        Me.hok_teL_j.Size = New System.Drawing.Size(40, 19)
        Me.hok_teL_j.TabIndex = 256
        Me.hok_teL_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(682, 303)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 259
        Me.Label18.Text = "定着長"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(744, 303)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 260
        Me.Label19.Text = "定着形態"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(404, 347)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(75, 12)
        Me.Label20.TabIndex = 261
        Me.Label20.Text = "※本数が優先"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(421, 428)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(140, 12)
        Me.Label21.TabIndex = 271
        Me.Label21.Text = "※径・ピッチ省略時、母材同"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(483, 386)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 270
        Me.Label22.Text = "材種"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_stp_z
        '
        Me.Combo_stp_z.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_stp_z.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_stp_z.FormattingEnabled = True
        Me.Combo_stp_z.Location = New System.Drawing.Point(459, 404)
        Me.Combo_stp_z.Name = "Combo_stp_z"
        Me.Combo_stp_z.Size = New System.Drawing.Size(88, 20)
        Me.Combo_stp_z.TabIndex = 269
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(555, 387)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 12)
        Me.Label28.TabIndex = 267
        Me.Label28.Text = "ピッチ"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(427, 386)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 266
        Me.Label29.Text = "径"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'stp_p
        '
        Me.stp_p.Location = New System.Drawing.Point(549, 404)
        Me.stp_p.Name = "stp_p"
        Me.stp_p.Size = New System.Drawing.Size(40, 19)
        Me.stp_p.TabIndex = 264
        Me.stp_p.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(270, 386)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 12)
        Me.Label30.TabIndex = 263
        Me.Label30.Text = "【 STP 】"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'stp_k
        '
        Me.stp_k.Location = New System.Drawing.Point(419, 404)
        Me.stp_k.Name = "stp_k"
        Me.stp_k.Size = New System.Drawing.Size(34, 19)
        Me.stp_k.TabIndex = 262
        Me.stp_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(349, 386)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(29, 12)
        Me.Label31.TabIndex = 273
        Me.Label31.Text = "形状"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_stp_typ
        '
        Me.Combo_stp_typ.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_stp_typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_stp_typ.FormattingEnabled = True
        Me.Combo_stp_typ.Location = New System.Drawing.Point(325, 404)
        Me.Combo_stp_typ.Name = "Combo_stp_typ"
        Me.Combo_stp_typ.Size = New System.Drawing.Size(88, 20)
        Me.Combo_stp_typ.TabIndex = 272
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(725, 386)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 12)
        Me.Label32.TabIndex = 277
        Me.Label32.Text = "ｽﾗﾌﾞ端"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'stp_tei_slb
        '
        Me.stp_tei_slb.Location = New System.Drawing.Point(723, 404)
        Me.stp_tei_slb.Name = "stp_tei_slb"
        Me.stp_tei_slb.Size = New System.Drawing.Size(43, 19)
        Me.stp_tei_slb.TabIndex = 276
        Me.stp_tei_slb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(678, 387)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(41, 12)
        Me.Label33.TabIndex = 275
        Me.Label33.Text = "母材端"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'stp_tei_boz
        '
        Me.stp_tei_boz.Location = New System.Drawing.Point(676, 404)
        Me.stp_tei_boz.Name = "stp_tei_boz"
        Me.stp_tei_boz.Size = New System.Drawing.Size(43, 19)
        Me.stp_tei_boz.TabIndex = 274
        Me.stp_tei_boz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Slb
        '
        Me.Slb.Location = New System.Drawing.Point(349, 165)
        Me.Slb.Name = "Slb"
        Me.Slb.Size = New System.Drawing.Size(75, 19)
        Me.Slb.TabIndex = 278
        Me.Slb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(629, 404)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 279
        Me.Label23.Text = "定着長"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(301, 165)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 12)
        Me.Label34.TabIndex = 280
        Me.Label34.Text = "ｽﾗﾌﾞ厚"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hok_jnl
        '
        Me.hok_jnl.Location = New System.Drawing.Point(567, 323)
        Me.hok_jnl.Name = "hok_jnl"
        Me.hok_jnl.Size = New System.Drawing.Size(64, 19)
        Me.hok_jnl.TabIndex = 283
        Me.hok_jnl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(567, 304)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(64, 12)
        Me.Label36.TabIndex = 285
        Me.Label36.Text = "重ね継手長"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(495, 304)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 12)
        Me.Label52.TabIndex = 284
        Me.Label52.Text = "継手"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_hok_j
        '
        Me.Combo_hok_j.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hok_j.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hok_j.FormattingEnabled = True
        Me.Combo_hok_j.Location = New System.Drawing.Point(475, 324)
        Me.Combo_hok_j.Name = "Combo_hok_j"
        Me.Combo_hok_j.Size = New System.Drawing.Size(86, 20)
        Me.Combo_hok_j.TabIndex = 282
        '
        'har_jnl
        '
        Me.har_jnl.Location = New System.Drawing.Point(624, 480)
        Me.har_jnl.Name = "har_jnl"
        Me.har_jnl.Size = New System.Drawing.Size(64, 19)
        Me.har_jnl.TabIndex = 305
        Me.har_jnl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(624, 460)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(64, 12)
        Me.Label37.TabIndex = 307
        Me.Label37.Text = "重ね継手長"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(552, 460)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 12)
        Me.Label38.TabIndex = 306
        Me.Label38.Text = "継手"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_har_j
        '
        Me.Combo_har_j.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_har_j.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_har_j.FormattingEnabled = True
        Me.Combo_har_j.Location = New System.Drawing.Point(532, 480)
        Me.Combo_har_j.Name = "Combo_har_j"
        Me.Combo_har_j.Size = New System.Drawing.Size(86, 20)
        Me.Combo_har_j.TabIndex = 304
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Red
        Me.Label39.Location = New System.Drawing.Point(450, 502)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(107, 12)
        Me.Label39.TabIndex = 303
        Me.Label39.Text = "※必須。本数が優先"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(697, 460)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(41, 12)
        Me.Label41.TabIndex = 301
        Me.Label41.Text = "定着長"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'har_teL
        '
        Me.har_teL.Location = New System.Drawing.Point(699, 480)
        Me.har_teL.Name = "har_teL"
        Me.har_teL.Size = New System.Drawing.Size(40, 19)
        Me.har_teL.TabIndex = 295
        Me.har_teL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(389, 460)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(29, 12)
        Me.Label44.TabIndex = 294
        Me.Label44.Text = "材種"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_har_z
        '
        Me.Combo_har_z.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_har_z.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_har_z.FormattingEnabled = True
        Me.Combo_har_z.Location = New System.Drawing.Point(365, 480)
        Me.Combo_har_z.Name = "Combo_har_z"
        Me.Combo_har_z.Size = New System.Drawing.Size(88, 20)
        Me.Combo_har_z.TabIndex = 293
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(497, 460)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 292
        Me.Label45.Text = "本数"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(461, 460)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(30, 12)
        Me.Label46.TabIndex = 291
        Me.Label46.Text = "ピッチ"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(333, 460)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(17, 12)
        Me.Label47.TabIndex = 290
        Me.Label47.Text = "径"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'har_n
        '
        Me.har_n.Location = New System.Drawing.Point(498, 480)
        Me.har_n.Name = "har_n"
        Me.har_n.Size = New System.Drawing.Size(28, 19)
        Me.har_n.TabIndex = 289
        Me.har_n.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'har_p
        '
        Me.har_p.Location = New System.Drawing.Point(455, 480)
        Me.har_p.Name = "har_p"
        Me.har_p.Size = New System.Drawing.Size(40, 19)
        Me.har_p.TabIndex = 288
        Me.har_p.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(267, 458)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(49, 12)
        Me.Label48.TabIndex = 287
        Me.Label48.Text = "【 腹筋 】"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'har_k
        '
        Me.har_k.Location = New System.Drawing.Point(325, 480)
        Me.har_k.Name = "har_k"
        Me.har_k.Size = New System.Drawing.Size(34, 19)
        Me.har_k.TabIndex = 286
        Me.har_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(325, 502)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(109, 12)
        Me.Label49.TabIndex = 308
        Me.Label49.Text = "※径省略時、母材同"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(323, 577)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(109, 12)
        Me.Label40.TabIndex = 319
        Me.Label40.Text = "※径省略時、母材同"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Red
        Me.Label42.Location = New System.Drawing.Point(450, 577)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(107, 12)
        Me.Label42.TabIndex = 318
        Me.Label42.Text = "※必須。段数が優先"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(389, 535)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(29, 12)
        Me.Label50.TabIndex = 317
        Me.Label50.Text = "材種"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_hab_z
        '
        Me.Combo_hab_z.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hab_z.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hab_z.FormattingEnabled = True
        Me.Combo_hab_z.Location = New System.Drawing.Point(365, 555)
        Me.Combo_hab_z.Name = "Combo_hab_z"
        Me.Combo_hab_z.Size = New System.Drawing.Size(88, 20)
        Me.Combo_hab_z.TabIndex = 316
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(497, 535)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(29, 12)
        Me.Label51.TabIndex = 315
        Me.Label51.Text = "段数"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(461, 535)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(30, 12)
        Me.Label53.TabIndex = 314
        Me.Label53.Text = "ピッチ"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(333, 535)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(17, 12)
        Me.Label54.TabIndex = 313
        Me.Label54.Text = "径"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hab_n
        '
        Me.hab_n.Location = New System.Drawing.Point(498, 555)
        Me.hab_n.Name = "hab_n"
        Me.hab_n.Size = New System.Drawing.Size(28, 19)
        Me.hab_n.TabIndex = 312
        Me.hab_n.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hab_p
        '
        Me.hab_p.Location = New System.Drawing.Point(455, 555)
        Me.hab_p.Name = "hab_p"
        Me.hab_p.Size = New System.Drawing.Size(40, 19)
        Me.hab_p.TabIndex = 311
        Me.hab_p.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(257, 535)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(61, 12)
        Me.Label55.TabIndex = 310
        Me.Label55.Text = "【 幅止筋 】"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hab_k
        '
        Me.hab_k.Location = New System.Drawing.Point(325, 555)
        Me.hab_k.Name = "hab_k"
        Me.hab_k.Size = New System.Drawing.Size(34, 19)
        Me.hab_k.TabIndex = 309
        Me.hab_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.ForeColor = System.Drawing.Color.Blue
        Me.Label56.Location = New System.Drawing.Point(438, 80)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(85, 12)
        Me.Label56.TabIndex = 321
        Me.Label56.Text = "※省略時、上端"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.SystemColors.Info
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label57.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Red
        Me.Label57.Location = New System.Drawing.Point(623, 16)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(154, 14)
        Me.Label57.TabIndex = 322
        Me.Label57.Text = "単位：mm、**d、L1･l2････"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Kis
        '
        Me.Combo_Kis.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Kis.BackColor = System.Drawing.SystemColors.Menu
        Me.Combo_Kis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Kis.FormattingEnabled = True
        Me.Combo_Kis.Location = New System.Drawing.Point(841, 192)
        Me.Combo_Kis.Name = "Combo_Kis"
        Me.Combo_Kis.Size = New System.Drawing.Size(73, 20)
        Me.Combo_Kis.TabIndex = 323
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(806, 195)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 12)
        Me.Label58.TabIndex = 324
        Me.Label58.Text = "基礎"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dew
        '
        Me.dew.Location = New System.Drawing.Point(841, 266)
        Me.dew.Name = "dew"
        Me.dew.Size = New System.Drawing.Size(50, 19)
        Me.dew.TabIndex = 329
        Me.dew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(785, 269)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(53, 12)
        Me.Label59.TabIndex = 330
        Me.Label59.Text = "地業出幅"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'stc
        '
        Me.stc.Location = New System.Drawing.Point(841, 216)
        Me.stc.Name = "stc"
        Me.stc.Size = New System.Drawing.Size(50, 19)
        Me.stc.TabIndex = 325
        Me.stc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(796, 219)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(42, 12)
        Me.Label60.TabIndex = 326
        Me.Label60.Text = "捨ｺﾝ厚"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'sai
        '
        Me.sai.Location = New System.Drawing.Point(841, 241)
        Me.sai.Name = "sai"
        Me.sai.Size = New System.Drawing.Size(50, 19)
        Me.sai.TabIndex = 327
        Me.sai.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(796, 244)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(41, 12)
        Me.Label61.TabIndex = 328
        Me.Label61.Text = "砕石厚"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.ForeColor = System.Drawing.Color.Blue
        Me.Label62.Location = New System.Drawing.Point(645, 428)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(149, 12)
        Me.Label62.TabIndex = 331
        Me.Label62.Text = "※ｽﾗﾌﾞ端はL付の型のみ有効"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(437, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(332, 12)
        Me.Label7.TabIndex = 332
        Me.Label7.Text = "※厚を入力した場合、厚分のｺﾝｸﾘを床に集計します（上端のみ有効)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Red
        Me.Label35.Location = New System.Drawing.Point(323, 428)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 333
        Me.Label35.Text = "※必須"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Red
        Me.Label43.Location = New System.Drawing.Point(270, 350)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 12)
        Me.Label43.TabIndex = 334
        Me.Label43.Text = "※必須"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.ForeColor = System.Drawing.Color.Red
        Me.Label63.Location = New System.Drawing.Point(530, 80)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(244, 12)
        Me.Label63.TabIndex = 335
        Me.Label63.Text = "※自動計算は、当面""上端""のみに限定しています"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.Color.Blue
        Me.Label64.Location = New System.Drawing.Point(552, 347)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(98, 12)
        Me.Label64.TabIndex = 336
        Me.Label64.Text = "※重ねの場合必須"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Blue
        Me.Label65.Location = New System.Drawing.Point(683, 287)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(41, 12)
        Me.Label65.TabIndex = 337
        Me.Label65.Text = "※必須"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.Blue
        Me.Label67.Location = New System.Drawing.Point(629, 386)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(41, 12)
        Me.Label67.TabIndex = 338
        Me.Label67.Text = "※必須"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Gmas_Ele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1118, 613)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.dew)
        Me.Controls.Add(Me.sai)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.stc)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.Combo_Kis)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Combo_hab_z)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.hab_n)
        Me.Controls.Add(Me.hab_p)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.hab_k)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.har_jnl)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Combo_har_j)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.har_teL)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Combo_har_z)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.har_n)
        Me.Controls.Add(Me.har_p)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.har_k)
        Me.Controls.Add(Me.hok_jnl)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Combo_hok_j)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.stp_tei_slb)
        Me.Controls.Add(Me.Slb)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.stp_tei_boz)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Combo_stp_typ)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Combo_stp_z)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.stp_p)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.stp_k)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Combo_hok_teT_j)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.hok_teL_j)
        Me.Controls.Add(Me.Combo_hok_teT_i)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.hok_teL_i)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.Combo_hok_z)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.hok_n)
        Me.Controls.Add(Me.hok_p)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.hok_k)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ListBox_mas)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label87)
        Me.Controls.Add(Me.Zwak)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Zcon)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Lll)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Www)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Combo_pos)
        Me.Controls.Add(Me.Ddd)
        Me.Controls.Add(Me.com)
        Me.Controls.Add(Me.List_no)
        Me.Controls.Add(Me.bfu)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Copy_fu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Gmas_Ele"
        Me.Text = "梁増打ち"
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
