Partial Class Form_Gir_Ele
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Gir_Ele))
        Me.Copy_fu = New System.Windows.Forms.TextBox()
        Me.List_no = New System.Windows.Forms.ListBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pict1 = New System.Windows.Forms.PictureBox()
        Me.bfu = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.hjk = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.hjn = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.hj_teR = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.hj_teL = New System.Windows.Forms.TextBox()
        Me.hj_jnt_l = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.hjl = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Combo_hoj_z = New System.Windows.Forms.ComboBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Combo_TOKO = New System.Windows.Forms.ComboBox()
        Me.Combo_GL = New System.Windows.Forms.ComboBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Zwak = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Zcon = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.bar_cut_j_dn = New System.Windows.Forms.TextBox()
        Me.bar_cut_i_dn = New System.Windows.Forms.TextBox()
        Me.bar_tei_j_dn = New System.Windows.Forms.TextBox()
        Me.bar_tei_i_dn = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.bar_cut_j_up = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.bar_cut_i_up = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.d_hab = New System.Windows.Forms.Label()
        Me.Combo_hab_z = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.har_jnt_l = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Combo_har_j = New System.Windows.Forms.ComboBox()
        Me.stp_jnt_l = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.har_t = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.d_har = New System.Windows.Forms.Label()
        Me.Combo_har_z = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Combo_stp_j = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Combo_stp_z2 = New System.Windows.Forms.ComboBox()
        Me.d_stp2 = New System.Windows.Forms.Label()
        Me.Combo_stp_z1 = New System.Windows.Forms.ComboBox()
        Me.d_stp1 = New System.Windows.Forms.Label()
        Me.Combo_stp_z0 = New System.Windows.Forms.ComboBox()
        Me.d_stp0 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.bar_tei_j_up = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.bar_tei_i_up = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Combo_bar_j = New System.Windows.Forms.ComboBox()
        Me.Combo_bar_t = New System.Windows.Forms.ComboBox()
        Me.d_bar = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.dew = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.stc = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.sai = New System.Windows.Forms.TextBox()
        Me.Combo_stp_t = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Combo_bar_z = New System.Windows.Forms.ComboBox()
        Me.sin = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cov = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.sg1 = New System.Windows.Forms.TextBox()
        Me.sg0 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.jt1 = New System.Windows.Forms.TextBox()
        Me.jt0 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.zw2 = New System.Windows.Forms.TextBox()
        Me.zw1 = New System.Windows.Forms.TextBox()
        Me.zw0 = New System.Windows.Forms.TextBox()
        Me.zf2 = New System.Windows.Forms.TextBox()
        Me.zf1 = New System.Windows.Forms.TextBox()
        Me.zf0 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Combo_Ste_syu = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ss2 = New System.Windows.Forms.TextBox()
        Me.ss1 = New System.Windows.Forms.TextBox()
        Me.ss0 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.bz2 = New System.Windows.Forms.TextBox()
        Me.bz1 = New System.Windows.Forms.TextBox()
        Me.bz0 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.hab_n2 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.hab_n1 = New System.Windows.Forms.TextBox()
        Me.hnc_r = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.hnc_l = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.har_n2 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.har_n1 = New System.Windows.Forms.TextBox()
        Me.yol_j_dn = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.yol_j_up = New System.Windows.Forms.TextBox()
        Me.yol_c_dn = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.yol_c_up = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.hab_k = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.hab_n0 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.har_k = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.har_n0 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.stp_p2 = New System.Windows.Forms.TextBox()
        Me.stp_k2 = New System.Windows.Forms.TextBox()
        Me.stp_n2 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.stp_p1 = New System.Windows.Forms.TextBox()
        Me.stp_k1 = New System.Windows.Forms.TextBox()
        Me.stp_n1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.stp_p0 = New System.Windows.Forms.TextBox()
        Me.stp_k0 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.stp_n0 = New System.Windows.Forms.TextBox()
        Me.dn_n2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.up_n2 = New System.Windows.Forms.TextBox()
        Me.dn_n1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.up_n1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.yol_i_dn = New System.Windows.Forms.TextBox()
        Me.dn_n0 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.yol_i_up = New System.Windows.Forms.TextBox()
        Me.bar_k = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.up_n0 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Combo_rc_syu = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ps2 = New System.Windows.Forms.TextBox()
        Me.ps1 = New System.Windows.Forms.TextBox()
        Me.ps0 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dd2 = New System.Windows.Forms.TextBox()
        Me.bb2 = New System.Windows.Forms.TextBox()
        Me.dd1 = New System.Windows.Forms.TextBox()
        Me.bb1 = New System.Windows.Forms.TextBox()
        Me.dd0 = New System.Windows.Forms.TextBox()
        Me.bb0 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.std_h = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.std_pic = New System.Windows.Forms.TextBox()
        Me.std_ret = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.std_kom = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Combo_Kis = New System.Windows.Forms.ComboBox()
        Me.ListBox_mas = New System.Windows.Forms.ListBox()
        Me.Combo_master = New System.Windows.Forms.ComboBox()
        Me.fug = New System.Windows.Forms.TextBox()
        Me.sou = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Combo_Koz = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Combo_G_b = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip3.SuspendLayout()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Copy_fu
        '
        Me.Copy_fu.AcceptsReturn = True
        Me.Copy_fu.BackColor = System.Drawing.SystemColors.Window
        Me.Copy_fu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Copy_fu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Copy_fu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Copy_fu.Location = New System.Drawing.Point(352, 41)
        Me.Copy_fu.MaxLength = 0
        Me.Copy_fu.Name = "Copy_fu"
        Me.Copy_fu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Copy_fu.Size = New System.Drawing.Size(57, 19)
        Me.Copy_fu.TabIndex = 30
        Me.Copy_fu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'List_no
        '
        Me.List_no.BackColor = System.Drawing.SystemColors.Window
        Me.List_no.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_no.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_no.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_no.ItemHeight = 12
        Me.List_no.Location = New System.Drawing.Point(9, 25)
        Me.List_no.Name = "List_no"
        Me.List_no.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_no.Size = New System.Drawing.Size(241, 652)
        Me.List_no.Sorted = True
        Me.List_no.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(9, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(193, 17)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "    符 号"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(256, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(65, 18)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "符号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(350, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(67, 12)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Copy元符号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Pict1
        '
        Me.Pict1.BackColor = System.Drawing.SystemColors.Window
        Me.Pict1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pict1.Location = New System.Drawing.Point(256, 485)
        Me.Pict1.Name = "Pict1"
        Me.Pict1.Size = New System.Drawing.Size(610, 184)
        Me.Pict1.TabIndex = 75
        Me.Pict1.TabStop = False
        '
        'bfu
        '
        Me.bfu.Location = New System.Drawing.Point(256, 41)
        Me.bfu.Name = "bfu"
        Me.bfu.Size = New System.Drawing.Size(65, 19)
        Me.bfu.TabIndex = 88
        Me.bfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.hjk)
        Me.TabPage2.Controls.Add(Me.Label95)
        Me.TabPage2.Controls.Add(Me.Label94)
        Me.TabPage2.Controls.Add(Me.hjn)
        Me.TabPage2.Controls.Add(Me.Label108)
        Me.TabPage2.Controls.Add(Me.Label93)
        Me.TabPage2.Controls.Add(Me.Label92)
        Me.TabPage2.Controls.Add(Me.hj_teR)
        Me.TabPage2.Controls.Add(Me.Label91)
        Me.TabPage2.Controls.Add(Me.hj_teL)
        Me.TabPage2.Controls.Add(Me.hj_jnt_l)
        Me.TabPage2.Controls.Add(Me.Label90)
        Me.TabPage2.Controls.Add(Me.hjl)
        Me.TabPage2.Controls.Add(Me.Label88)
        Me.TabPage2.Controls.Add(Me.Combo_hoj_z)
        Me.TabPage2.Controls.Add(Me.Label86)
        Me.TabPage2.Controls.Add(Me.Combo_TOKO)
        Me.TabPage2.Controls.Add(Me.Combo_GL)
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.Label83)
        Me.TabPage2.Controls.Add(Me.Label87)
        Me.TabPage2.Controls.Add(Me.Zwak)
        Me.TabPage2.Controls.Add(Me.Label66)
        Me.TabPage2.Controls.Add(Me.Zcon)
        Me.TabPage2.Controls.Add(Me.Label64)
        Me.TabPage2.Controls.Add(Me.Label65)
        Me.TabPage2.Controls.Add(Me.bar_cut_j_dn)
        Me.TabPage2.Controls.Add(Me.bar_cut_i_dn)
        Me.TabPage2.Controls.Add(Me.bar_tei_j_dn)
        Me.TabPage2.Controls.Add(Me.bar_tei_i_dn)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.Label78)
        Me.TabPage2.Controls.Add(Me.bar_cut_j_up)
        Me.TabPage2.Controls.Add(Me.Label79)
        Me.TabPage2.Controls.Add(Me.bar_cut_i_up)
        Me.TabPage2.Controls.Add(Me.Label80)
        Me.TabPage2.Controls.Add(Me.Label75)
        Me.TabPage2.Controls.Add(Me.d_hab)
        Me.TabPage2.Controls.Add(Me.Combo_hab_z)
        Me.TabPage2.Controls.Add(Me.Label77)
        Me.TabPage2.Controls.Add(Me.har_jnt_l)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.Combo_har_j)
        Me.TabPage2.Controls.Add(Me.stp_jnt_l)
        Me.TabPage2.Controls.Add(Me.Label73)
        Me.TabPage2.Controls.Add(Me.har_t)
        Me.TabPage2.Controls.Add(Me.Label71)
        Me.TabPage2.Controls.Add(Me.d_har)
        Me.TabPage2.Controls.Add(Me.Combo_har_z)
        Me.TabPage2.Controls.Add(Me.Label70)
        Me.TabPage2.Controls.Add(Me.Label69)
        Me.TabPage2.Controls.Add(Me.Label68)
        Me.TabPage2.Controls.Add(Me.Combo_stp_j)
        Me.TabPage2.Controls.Add(Me.Label67)
        Me.TabPage2.Controls.Add(Me.Combo_stp_z2)
        Me.TabPage2.Controls.Add(Me.d_stp2)
        Me.TabPage2.Controls.Add(Me.Combo_stp_z1)
        Me.TabPage2.Controls.Add(Me.d_stp1)
        Me.TabPage2.Controls.Add(Me.Combo_stp_z0)
        Me.TabPage2.Controls.Add(Me.d_stp0)
        Me.TabPage2.Controls.Add(Me.Label63)
        Me.TabPage2.Controls.Add(Me.Label62)
        Me.TabPage2.Controls.Add(Me.bar_tei_j_up)
        Me.TabPage2.Controls.Add(Me.Label61)
        Me.TabPage2.Controls.Add(Me.bar_tei_i_up)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.Combo_bar_j)
        Me.TabPage2.Controls.Add(Me.Combo_bar_t)
        Me.TabPage2.Controls.Add(Me.d_bar)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.dew)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.stc)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.sai)
        Me.TabPage2.Controls.Add(Me.Combo_stp_t)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.Combo_bar_z)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(610, 387)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "地業/RC補助"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'hjk
        '
        Me.hjk.Location = New System.Drawing.Point(30, 348)
        Me.hjk.Name = "hjk"
        Me.hjk.Size = New System.Drawing.Size(50, 19)
        Me.hjk.TabIndex = 257
        Me.hjk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.ForeColor = System.Drawing.Color.Blue
        Me.Label95.Location = New System.Drawing.Point(235, 369)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(82, 12)
        Me.Label95.TabIndex = 256
        Me.Label95.Text = "省略時､梁内法"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(190, 328)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(29, 12)
        Me.Label94.TabIndex = 255
        Me.Label94.Text = "本数"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hjn
        '
        Me.hjn.Location = New System.Drawing.Point(183, 347)
        Me.hjn.Name = "hjn"
        Me.hjn.Size = New System.Drawing.Size(47, 19)
        Me.hjn.TabIndex = 254
        Me.hjn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label108
        '
        Me.Label108.ForeColor = System.Drawing.Color.Blue
        Me.Label108.Location = New System.Drawing.Point(503, 344)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(100, 19)
        Me.Label108.TabIndex = 253
        Me.Label108.Text = "L1.L2.L3, 10d, mm"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(259, 328)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(41, 12)
        Me.Label93.TabIndex = 252
        Me.Label93.Text = "内法長"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(451, 328)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(53, 12)
        Me.Label92.TabIndex = 251
        Me.Label92.Text = "右定着長"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hj_teR
        '
        Me.hj_teR.Location = New System.Drawing.Point(451, 347)
        Me.hj_teR.Name = "hj_teR"
        Me.hj_teR.Size = New System.Drawing.Size(47, 19)
        Me.hj_teR.TabIndex = 250
        Me.hj_teR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(398, 328)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(53, 12)
        Me.Label91.TabIndex = 249
        Me.Label91.Text = "左定着長"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hj_teL
        '
        Me.hj_teL.Location = New System.Drawing.Point(398, 347)
        Me.hj_teL.Name = "hj_teL"
        Me.hj_teL.Size = New System.Drawing.Size(47, 19)
        Me.hj_teL.TabIndex = 248
        Me.hj_teL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hj_jnt_l
        '
        Me.hj_jnt_l.Location = New System.Drawing.Point(316, 347)
        Me.hj_jnt_l.Name = "hj_jnt_l"
        Me.hj_jnt_l.Size = New System.Drawing.Size(64, 19)
        Me.hj_jnt_l.TabIndex = 246
        Me.hj_jnt_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(316, 328)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(64, 12)
        Me.Label90.TabIndex = 247
        Me.Label90.Text = "重ね継手長"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hjl
        '
        Me.hjl.Location = New System.Drawing.Point(246, 347)
        Me.hjl.Name = "hjl"
        Me.hjl.Size = New System.Drawing.Size(64, 19)
        Me.hjl.TabIndex = 245
        Me.hjl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(111, 328)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(29, 12)
        Me.Label88.TabIndex = 242
        Me.Label88.Text = "材種"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_hoj_z
        '
        Me.Combo_hoj_z.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hoj_z.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hoj_z.FormattingEnabled = True
        Me.Combo_hoj_z.Location = New System.Drawing.Point(87, 347)
        Me.Combo_hoj_z.Name = "Combo_hoj_z"
        Me.Combo_hoj_z.Size = New System.Drawing.Size(88, 20)
        Me.Combo_hoj_z.TabIndex = 241
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(38, 329)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(41, 12)
        Me.Label86.TabIndex = 239
        Me.Label86.Text = "補助筋"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_TOKO
        '
        Me.Combo_TOKO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_TOKO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_TOKO.FormattingEnabled = True
        Me.Combo_TOKO.Location = New System.Drawing.Point(334, 65)
        Me.Combo_TOKO.Name = "Combo_TOKO"
        Me.Combo_TOKO.Size = New System.Drawing.Size(117, 20)
        Me.Combo_TOKO.TabIndex = 238
        '
        'Combo_GL
        '
        Me.Combo_GL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_GL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_GL.FormattingEnabled = True
        Me.Combo_GL.Location = New System.Drawing.Point(84, 65)
        Me.Combo_GL.Name = "Combo_GL"
        Me.Combo_GL.Size = New System.Drawing.Size(117, 20)
        Me.Combo_GL.TabIndex = 237
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.SystemColors.Control
        Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label84.Location = New System.Drawing.Point(25, 68)
        Me.Label84.Name = "Label84"
        Me.Label84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label84.Size = New System.Drawing.Size(55, 12)
        Me.Label84.TabIndex = 236
        Me.Label84.Text = "GL下数量"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.SystemColors.Control
        Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(276, 68)
        Me.Label83.Name = "Label83"
        Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label83.Size = New System.Drawing.Size(29, 12)
        Me.Label83.TabIndex = 235
        Me.Label83.Text = "床付"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.SystemColors.Control
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(276, 43)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(53, 12)
        Me.Label87.TabIndex = 234
        Me.Label87.Text = "型枠材料"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Zwak
        '
        Me.Zwak.Location = New System.Drawing.Point(335, 40)
        Me.Zwak.Name = "Zwak"
        Me.Zwak.Size = New System.Drawing.Size(242, 19)
        Me.Zwak.TabIndex = 233
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.SystemColors.Control
        Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(261, 18)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(68, 12)
        Me.Label66.TabIndex = 232
        Me.Label66.Text = "ｺﾝｸﾘｰﾄ材料"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Zcon
        '
        Me.Zcon.Location = New System.Drawing.Point(335, 15)
        Me.Zcon.Name = "Zcon"
        Me.Zcon.Size = New System.Drawing.Size(242, 19)
        Me.Zcon.TabIndex = 231
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(301, 163)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(29, 12)
        Me.Label64.TabIndex = 230
        Me.Label64.Text = "下端"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(301, 138)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(29, 12)
        Me.Label65.TabIndex = 229
        Me.Label65.Text = "上端"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bar_cut_j_dn
        '
        Me.bar_cut_j_dn.Location = New System.Drawing.Point(531, 157)
        Me.bar_cut_j_dn.Name = "bar_cut_j_dn"
        Me.bar_cut_j_dn.Size = New System.Drawing.Size(64, 19)
        Me.bar_cut_j_dn.TabIndex = 179
        Me.bar_cut_j_dn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bar_cut_i_dn
        '
        Me.bar_cut_i_dn.Location = New System.Drawing.Point(466, 157)
        Me.bar_cut_i_dn.Name = "bar_cut_i_dn"
        Me.bar_cut_i_dn.Size = New System.Drawing.Size(64, 19)
        Me.bar_cut_i_dn.TabIndex = 177
        Me.bar_cut_i_dn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bar_tei_j_dn
        '
        Me.bar_tei_j_dn.Location = New System.Drawing.Point(399, 157)
        Me.bar_tei_j_dn.Name = "bar_tei_j_dn"
        Me.bar_tei_j_dn.Size = New System.Drawing.Size(64, 19)
        Me.bar_tei_j_dn.TabIndex = 175
        Me.bar_tei_j_dn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bar_tei_i_dn
        '
        Me.bar_tei_i_dn.Location = New System.Drawing.Point(334, 157)
        Me.bar_tei_i_dn.Name = "bar_tei_i_dn"
        Me.bar_tei_i_dn.Size = New System.Drawing.Size(64, 19)
        Me.bar_tei_i_dn.TabIndex = 173
        Me.bar_tei_i_dn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.ForeColor = System.Drawing.Color.Blue
        Me.Label56.Location = New System.Drawing.Point(357, 183)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(94, 12)
        Me.Label56.TabIndex = 224
        Me.Label56.Text = "自動判定より優先"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.ForeColor = System.Drawing.Color.Blue
        Me.Label57.Location = New System.Drawing.Point(495, 183)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(100, 12)
        Me.Label57.TabIndex = 223
        Me.Label57.Text = "L0/4+余長より優先"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(549, 117)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(24, 12)
        Me.Label78.TabIndex = 222
        Me.Label78.Text = "ｊ 端"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bar_cut_j_up
        '
        Me.bar_cut_j_up.Location = New System.Drawing.Point(531, 136)
        Me.bar_cut_j_up.Name = "bar_cut_j_up"
        Me.bar_cut_j_up.Size = New System.Drawing.Size(64, 19)
        Me.bar_cut_j_up.TabIndex = 178
        Me.bar_cut_j_up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(484, 117)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(24, 12)
        Me.Label79.TabIndex = 220
        Me.Label79.Text = "ｉ 端"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bar_cut_i_up
        '
        Me.bar_cut_i_up.Location = New System.Drawing.Point(466, 136)
        Me.bar_cut_i_up.Name = "bar_cut_i_up"
        Me.bar_cut_i_up.Size = New System.Drawing.Size(64, 19)
        Me.bar_cut_i_up.TabIndex = 176
        Me.bar_cut_i_up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(484, 100)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(89, 12)
        Me.Label80.TabIndex = 218
        Me.Label80.Text = "ｶｯﾄｵﾌ全長(mm)"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(512, 272)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(29, 12)
        Me.Label75.TabIndex = 217
        Me.Label75.Text = "材種"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'd_hab
        '
        Me.d_hab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.d_hab.Location = New System.Drawing.Point(429, 291)
        Me.d_hab.Name = "d_hab"
        Me.d_hab.Size = New System.Drawing.Size(53, 19)
        Me.d_hab.TabIndex = 216
        Me.d_hab.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_hab_z
        '
        Me.Combo_hab_z.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hab_z.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hab_z.FormattingEnabled = True
        Me.Combo_hab_z.Location = New System.Drawing.Point(488, 291)
        Me.Combo_hab_z.Name = "Combo_hab_z"
        Me.Combo_hab_z.Size = New System.Drawing.Size(88, 20)
        Me.Combo_hab_z.TabIndex = 190
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(439, 272)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(41, 12)
        Me.Label77.TabIndex = 214
        Me.Label77.Text = "幅止筋"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'har_jnt_l
        '
        Me.har_jnt_l.Location = New System.Drawing.Point(335, 291)
        Me.har_jnt_l.Name = "har_jnt_l"
        Me.har_jnt_l.Size = New System.Drawing.Size(64, 19)
        Me.har_jnt_l.TabIndex = 189
        Me.har_jnt_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(335, 272)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 12)
        Me.Label18.TabIndex = 212
        Me.Label18.Text = "重ね継手長"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(263, 272)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 12)
        Me.Label52.TabIndex = 211
        Me.Label52.Text = "継手"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_har_j
        '
        Me.Combo_har_j.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_har_j.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_har_j.FormattingEnabled = True
        Me.Combo_har_j.Location = New System.Drawing.Point(245, 291)
        Me.Combo_har_j.Name = "Combo_har_j"
        Me.Combo_har_j.Size = New System.Drawing.Size(86, 20)
        Me.Combo_har_j.TabIndex = 188
        '
        'stp_jnt_l
        '
        Me.stp_jnt_l.Location = New System.Drawing.Point(498, 237)
        Me.stp_jnt_l.Name = "stp_jnt_l"
        Me.stp_jnt_l.Size = New System.Drawing.Size(64, 19)
        Me.stp_jnt_l.TabIndex = 185
        Me.stp_jnt_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(181, 272)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(65, 12)
        Me.Label73.TabIndex = 208
        Me.Label73.Text = "端部定着長"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'har_t
        '
        Me.har_t.Location = New System.Drawing.Point(181, 291)
        Me.har_t.Name = "har_t"
        Me.har_t.Size = New System.Drawing.Size(47, 19)
        Me.har_t.TabIndex = 187
        Me.har_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(111, 272)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(29, 12)
        Me.Label71.TabIndex = 206
        Me.Label71.Text = "材種"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'd_har
        '
        Me.d_har.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.d_har.Location = New System.Drawing.Point(28, 291)
        Me.d_har.Name = "d_har"
        Me.d_har.Size = New System.Drawing.Size(53, 19)
        Me.d_har.TabIndex = 205
        Me.d_har.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_har_z
        '
        Me.Combo_har_z.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_har_z.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_har_z.FormattingEnabled = True
        Me.Combo_har_z.Location = New System.Drawing.Point(87, 291)
        Me.Combo_har_z.Name = "Combo_har_z"
        Me.Combo_har_z.Size = New System.Drawing.Size(88, 20)
        Me.Combo_har_z.TabIndex = 186
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(38, 272)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(29, 12)
        Me.Label70.TabIndex = 203
        Me.Label70.Text = "腹筋"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(498, 217)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(64, 12)
        Me.Label69.TabIndex = 202
        Me.Label69.Text = "重ね継手長"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(426, 217)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(29, 12)
        Me.Label68.TabIndex = 200
        Me.Label68.Text = "継手"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_stp_j
        '
        Me.Combo_stp_j.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_stp_j.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_stp_j.FormattingEnabled = True
        Me.Combo_stp_j.Location = New System.Drawing.Point(408, 236)
        Me.Combo_stp_j.Name = "Combo_stp_j"
        Me.Combo_stp_j.Size = New System.Drawing.Size(86, 20)
        Me.Combo_stp_j.TabIndex = 184
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(325, 217)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(29, 12)
        Me.Label67.TabIndex = 198
        Me.Label67.Text = "形式"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_stp_z2
        '
        Me.Combo_stp_z2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_stp_z2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_stp_z2.FormattingEnabled = True
        Me.Combo_stp_z2.Location = New System.Drawing.Point(215, 236)
        Me.Combo_stp_z2.Name = "Combo_stp_z2"
        Me.Combo_stp_z2.Size = New System.Drawing.Size(88, 20)
        Me.Combo_stp_z2.TabIndex = 182
        '
        'd_stp2
        '
        Me.d_stp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.d_stp2.Location = New System.Drawing.Point(215, 214)
        Me.d_stp2.Name = "d_stp2"
        Me.d_stp2.Size = New System.Drawing.Size(53, 19)
        Me.d_stp2.TabIndex = 196
        Me.d_stp2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_stp_z1
        '
        Me.Combo_stp_z1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_stp_z1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_stp_z1.FormattingEnabled = True
        Me.Combo_stp_z1.Location = New System.Drawing.Point(121, 236)
        Me.Combo_stp_z1.Name = "Combo_stp_z1"
        Me.Combo_stp_z1.Size = New System.Drawing.Size(88, 20)
        Me.Combo_stp_z1.TabIndex = 181
        '
        'd_stp1
        '
        Me.d_stp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.d_stp1.Location = New System.Drawing.Point(121, 214)
        Me.d_stp1.Name = "d_stp1"
        Me.d_stp1.Size = New System.Drawing.Size(53, 19)
        Me.d_stp1.TabIndex = 194
        Me.d_stp1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_stp_z0
        '
        Me.Combo_stp_z0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_stp_z0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_stp_z0.FormattingEnabled = True
        Me.Combo_stp_z0.Location = New System.Drawing.Point(27, 236)
        Me.Combo_stp_z0.Name = "Combo_stp_z0"
        Me.Combo_stp_z0.Size = New System.Drawing.Size(88, 20)
        Me.Combo_stp_z0.TabIndex = 180
        '
        'd_stp0
        '
        Me.d_stp0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.d_stp0.Location = New System.Drawing.Point(27, 214)
        Me.d_stp0.Name = "d_stp0"
        Me.d_stp0.Size = New System.Drawing.Size(53, 19)
        Me.d_stp0.TabIndex = 192
        Me.d_stp0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(37, 195)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(30, 12)
        Me.Label63.TabIndex = 191
        Me.Label63.Text = "ＳＴＰ"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(417, 117)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(24, 12)
        Me.Label62.TabIndex = 190
        Me.Label62.Text = "ｊ 端"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bar_tei_j_up
        '
        Me.bar_tei_j_up.Location = New System.Drawing.Point(399, 136)
        Me.bar_tei_j_up.Name = "bar_tei_j_up"
        Me.bar_tei_j_up.Size = New System.Drawing.Size(64, 19)
        Me.bar_tei_j_up.TabIndex = 174
        Me.bar_tei_j_up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(352, 117)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(24, 12)
        Me.Label61.TabIndex = 188
        Me.Label61.Text = "ｉ 端"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bar_tei_i_up
        '
        Me.bar_tei_i_up.Location = New System.Drawing.Point(334, 136)
        Me.bar_tei_i_up.Name = "bar_tei_i_up"
        Me.bar_tei_i_up.Size = New System.Drawing.Size(64, 19)
        Me.bar_tei_i_up.TabIndex = 172
        Me.bar_tei_i_up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(335, 100)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(133, 12)
        Me.Label60.TabIndex = 186
        Me.Label60.Text = "定着長指定(mm, Lx ,xxd)"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(227, 116)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(29, 12)
        Me.Label59.TabIndex = 185
        Me.Label59.Text = "定着"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(139, 116)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 12)
        Me.Label58.TabIndex = 184
        Me.Label58.Text = "継手"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_bar_j
        '
        Me.Combo_bar_j.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bar_j.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bar_j.FormattingEnabled = True
        Me.Combo_bar_j.Location = New System.Drawing.Point(121, 135)
        Me.Combo_bar_j.Name = "Combo_bar_j"
        Me.Combo_bar_j.Size = New System.Drawing.Size(86, 20)
        Me.Combo_bar_j.TabIndex = 170
        '
        'Combo_bar_t
        '
        Me.Combo_bar_t.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bar_t.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bar_t.FormattingEnabled = True
        Me.Combo_bar_t.Location = New System.Drawing.Point(213, 135)
        Me.Combo_bar_t.Name = "Combo_bar_t"
        Me.Combo_bar_t.Size = New System.Drawing.Size(86, 20)
        Me.Combo_bar_t.TabIndex = 171
        '
        'd_bar
        '
        Me.d_bar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.d_bar.Location = New System.Drawing.Point(27, 113)
        Me.d_bar.Name = "d_bar"
        Me.d_bar.Size = New System.Drawing.Size(53, 19)
        Me.d_bar.TabIndex = 178
        Me.d_bar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(37, 94)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(29, 12)
        Me.Label55.TabIndex = 176
        Me.Label55.Text = "主筋"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label54.Location = New System.Drawing.Point(3, 92)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(600, 2)
        Me.Label54.TabIndex = 175
        '
        'dew
        '
        Me.dew.Location = New System.Drawing.Point(151, 34)
        Me.dew.Name = "dew"
        Me.dew.Size = New System.Drawing.Size(50, 19)
        Me.dew.TabIndex = 11
        Me.dew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(149, 15)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 12)
        Me.Label49.TabIndex = 12
        Me.Label49.Text = "地業出幅"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'stc
        '
        Me.stc.Location = New System.Drawing.Point(25, 34)
        Me.stc.Name = "stc"
        Me.stc.Size = New System.Drawing.Size(50, 19)
        Me.stc.TabIndex = 7
        Me.stc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(33, 15)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(42, 12)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "捨ｺﾝ厚"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'sai
        '
        Me.sai.Location = New System.Drawing.Point(84, 34)
        Me.sai.Name = "sai"
        Me.sai.Size = New System.Drawing.Size(50, 19)
        Me.sai.TabIndex = 9
        Me.sai.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_stp_t
        '
        Me.Combo_stp_t.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_stp_t.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_stp_t.FormattingEnabled = True
        Me.Combo_stp_t.Location = New System.Drawing.Point(314, 236)
        Me.Combo_stp_t.Name = "Combo_stp_t"
        Me.Combo_stp_t.Size = New System.Drawing.Size(88, 20)
        Me.Combo_stp_t.TabIndex = 183
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(90, 15)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(41, 12)
        Me.Label48.TabIndex = 10
        Me.Label48.Text = "砕石厚"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_bar_z
        '
        Me.Combo_bar_z.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bar_z.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bar_z.FormattingEnabled = True
        Me.Combo_bar_z.Location = New System.Drawing.Point(27, 135)
        Me.Combo_bar_z.Name = "Combo_bar_z"
        Me.Combo_bar_z.Size = New System.Drawing.Size(88, 20)
        Me.Combo_bar_z.TabIndex = 169
        '
        'sin
        '
        Me.sin.BackColor = System.Drawing.SystemColors.Control
        Me.sin.Location = New System.Drawing.Point(97, 280)
        Me.sin.Name = "sin"
        Me.sin.Size = New System.Drawing.Size(60, 19)
        Me.sin.TabIndex = 43
        Me.sin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(47, 258)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(48, 12)
        Me.Label40.TabIndex = 42
        Me.Label40.Text = "SRC被り"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cov
        '
        Me.cov.BackColor = System.Drawing.SystemColors.Control
        Me.cov.Location = New System.Drawing.Point(96, 255)
        Me.cov.Name = "cov"
        Me.cov.Size = New System.Drawing.Size(60, 19)
        Me.cov.TabIndex = 41
        Me.cov.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(47, 209)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(37, 12)
        Me.Label39.TabIndex = 37
        Me.Label39.Text = "仕　口"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sg1
        '
        Me.sg1.Location = New System.Drawing.Point(390, 206)
        Me.sg1.Name = "sg1"
        Me.sg1.Size = New System.Drawing.Size(139, 19)
        Me.sg1.TabIndex = 36
        '
        'sg0
        '
        Me.sg0.Location = New System.Drawing.Point(96, 206)
        Me.sg0.Name = "sg0"
        Me.sg0.Size = New System.Drawing.Size(139, 19)
        Me.sg0.TabIndex = 35
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(47, 184)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(37, 12)
        Me.Label38.TabIndex = 34
        Me.Label38.Text = "継　手"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'jt1
        '
        Me.jt1.Location = New System.Drawing.Point(390, 181)
        Me.jt1.Name = "jt1"
        Me.jt1.Size = New System.Drawing.Size(139, 19)
        Me.jt1.TabIndex = 33
        '
        'jt0
        '
        Me.jt0.Location = New System.Drawing.Point(96, 181)
        Me.jt0.Name = "jt0"
        Me.jt0.Size = New System.Drawing.Size(139, 19)
        Me.jt0.TabIndex = 32
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(30, 150)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(60, 12)
        Me.Label37.TabIndex = 31
        Me.Label37.Text = "ｳｴｯﾌﾞ鋼種"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(31, 125)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(60, 12)
        Me.Label36.TabIndex = 30
        Me.Label36.Text = "ﾌﾗﾝｼﾞ鋼種"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'zw2
        '
        Me.zw2.Location = New System.Drawing.Point(390, 143)
        Me.zw2.Name = "zw2"
        Me.zw2.Size = New System.Drawing.Size(139, 19)
        Me.zw2.TabIndex = 29
        '
        'zw1
        '
        Me.zw1.Location = New System.Drawing.Point(241, 143)
        Me.zw1.Name = "zw1"
        Me.zw1.Size = New System.Drawing.Size(139, 19)
        Me.zw1.TabIndex = 28
        '
        'zw0
        '
        Me.zw0.Location = New System.Drawing.Point(96, 143)
        Me.zw0.Name = "zw0"
        Me.zw0.Size = New System.Drawing.Size(139, 19)
        Me.zw0.TabIndex = 27
        '
        'zf2
        '
        Me.zf2.Location = New System.Drawing.Point(390, 118)
        Me.zf2.Name = "zf2"
        Me.zf2.Size = New System.Drawing.Size(139, 19)
        Me.zf2.TabIndex = 25
        '
        'zf1
        '
        Me.zf1.Location = New System.Drawing.Point(241, 118)
        Me.zf1.Name = "zf1"
        Me.zf1.Size = New System.Drawing.Size(139, 19)
        Me.zf1.TabIndex = 24
        '
        'zf0
        '
        Me.zf0.Location = New System.Drawing.Point(96, 118)
        Me.zf0.Name = "zf0"
        Me.zf0.Size = New System.Drawing.Size(139, 19)
        Me.zf0.TabIndex = 23
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(32, 27)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "断面種類"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Ste_syu
        '
        Me.Combo_Ste_syu.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Ste_syu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Ste_syu.FormattingEnabled = True
        Me.Combo_Ste_syu.Location = New System.Drawing.Point(91, 24)
        Me.Combo_Ste_syu.Name = "Combo_Ste_syu"
        Me.Combo_Ste_syu.Size = New System.Drawing.Size(118, 20)
        Me.Combo_Ste_syu.TabIndex = 21
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(31, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 12)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "位　置"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ss2
        '
        Me.ss2.BackColor = System.Drawing.SystemColors.Control
        Me.ss2.Location = New System.Drawing.Point(390, 61)
        Me.ss2.Name = "ss2"
        Me.ss2.Size = New System.Drawing.Size(60, 19)
        Me.ss2.TabIndex = 19
        Me.ss2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ss1
        '
        Me.ss1.BackColor = System.Drawing.SystemColors.Control
        Me.ss1.Location = New System.Drawing.Point(241, 61)
        Me.ss1.Name = "ss1"
        Me.ss1.Size = New System.Drawing.Size(60, 19)
        Me.ss1.TabIndex = 18
        Me.ss1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ss0
        '
        Me.ss0.BackColor = System.Drawing.SystemColors.Control
        Me.ss0.Location = New System.Drawing.Point(96, 61)
        Me.ss0.Name = "ss0"
        Me.ss0.Size = New System.Drawing.Size(60, 19)
        Me.ss0.TabIndex = 17
        Me.ss0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(31, 96)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 12)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "鉄骨断面"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bz2
        '
        Me.bz2.Location = New System.Drawing.Point(390, 93)
        Me.bz2.Name = "bz2"
        Me.bz2.Size = New System.Drawing.Size(139, 19)
        Me.bz2.TabIndex = 15
        '
        'bz1
        '
        Me.bz1.Location = New System.Drawing.Point(241, 93)
        Me.bz1.Name = "bz1"
        Me.bz1.Size = New System.Drawing.Size(139, 19)
        Me.bz1.TabIndex = 14
        '
        'bz0
        '
        Me.bz0.Location = New System.Drawing.Point(96, 93)
        Me.bz0.Name = "bz0"
        Me.bz0.Size = New System.Drawing.Size(139, 19)
        Me.bz0.TabIndex = 13
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(256, 66)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(618, 413)
        Me.TabControl1.TabIndex = 95
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label85)
        Me.TabPage1.Controls.Add(Me.Label74)
        Me.TabPage1.Controls.Add(Me.hab_n2)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.hab_n1)
        Me.TabPage1.Controls.Add(Me.hnc_r)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.hnc_l)
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.TabPage1.Controls.Add(Me.har_n2)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.har_n1)
        Me.TabPage1.Controls.Add(Me.yol_j_dn)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.yol_j_up)
        Me.TabPage1.Controls.Add(Me.yol_c_dn)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.yol_c_up)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.hab_k)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.hab_n0)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.har_k)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.har_n0)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.stp_p2)
        Me.TabPage1.Controls.Add(Me.stp_k2)
        Me.TabPage1.Controls.Add(Me.stp_n2)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.stp_p1)
        Me.TabPage1.Controls.Add(Me.stp_k1)
        Me.TabPage1.Controls.Add(Me.stp_n1)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.stp_p0)
        Me.TabPage1.Controls.Add(Me.stp_k0)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.stp_n0)
        Me.TabPage1.Controls.Add(Me.dn_n2)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.up_n2)
        Me.TabPage1.Controls.Add(Me.dn_n1)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.up_n1)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.yol_i_dn)
        Me.TabPage1.Controls.Add(Me.dn_n0)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.yol_i_up)
        Me.TabPage1.Controls.Add(Me.bar_k)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.up_n0)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Combo_rc_syu)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.ps2)
        Me.TabPage1.Controls.Add(Me.ps1)
        Me.TabPage1.Controls.Add(Me.ps0)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.dd2)
        Me.TabPage1.Controls.Add(Me.bb2)
        Me.TabPage1.Controls.Add(Me.dd1)
        Me.TabPage1.Controls.Add(Me.bb1)
        Me.TabPage1.Controls.Add(Me.dd0)
        Me.TabPage1.Controls.Add(Me.bb0)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(610, 387)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ＲＣ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.ForeColor = System.Drawing.Color.Blue
        Me.Label85.Location = New System.Drawing.Point(176, 134)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(343, 12)
        Me.Label85.TabIndex = 203
        Me.Label85.Text = "※余長 xxd ,Lx で指定。 ｶｯﾄﾌ全長を直接指定する場合はmmで入力"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(436, 330)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(29, 12)
        Me.Label74.TabIndex = 202
        Me.Label74.Text = "段数"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hab_n2
        '
        Me.hab_n2.Location = New System.Drawing.Point(434, 349)
        Me.hab_n2.Name = "hab_n2"
        Me.hab_n2.Size = New System.Drawing.Size(34, 19)
        Me.hab_n2.TabIndex = 201
        Me.hab_n2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(283, 330)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 200
        Me.Label45.Text = "段数"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hab_n1
        '
        Me.hab_n1.Location = New System.Drawing.Point(277, 349)
        Me.hab_n1.Name = "hab_n1"
        Me.hab_n1.Size = New System.Drawing.Size(34, 19)
        Me.hab_n1.TabIndex = 199
        Me.hab_n1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hnc_r
        '
        Me.hnc_r.Location = New System.Drawing.Point(434, 102)
        Me.hnc_r.Name = "hnc_r"
        Me.hnc_r.Size = New System.Drawing.Size(50, 19)
        Me.hnc_r.TabIndex = 198
        Me.hnc_r.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(43, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 12)
        Me.Label5.TabIndex = 197
        Me.Label5.Text = "ﾊﾝﾁ長"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hnc_l
        '
        Me.hnc_l.Location = New System.Drawing.Point(116, 102)
        Me.hnc_l.Name = "hnc_l"
        Me.hnc_l.Size = New System.Drawing.Size(50, 19)
        Me.hnc_l.TabIndex = 196
        Me.hnc_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(436, 279)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(29, 12)
        Me.Label53.TabIndex = 195
        Me.Label53.Text = "本数"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'har_n2
        '
        Me.har_n2.Location = New System.Drawing.Point(434, 298)
        Me.har_n2.Name = "har_n2"
        Me.har_n2.Size = New System.Drawing.Size(34, 19)
        Me.har_n2.TabIndex = 194
        Me.har_n2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(283, 279)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 12)
        Me.Label41.TabIndex = 193
        Me.Label41.Text = "本数"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'har_n1
        '
        Me.har_n1.Location = New System.Drawing.Point(277, 298)
        Me.har_n1.Name = "har_n1"
        Me.har_n1.Size = New System.Drawing.Size(34, 19)
        Me.har_n1.TabIndex = 192
        Me.har_n1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'yol_j_dn
        '
        Me.yol_j_dn.Location = New System.Drawing.Point(489, 196)
        Me.yol_j_dn.Name = "yol_j_dn"
        Me.yol_j_dn.Size = New System.Drawing.Size(51, 19)
        Me.yol_j_dn.TabIndex = 182
        Me.yol_j_dn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(487, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 12)
        Me.Label17.TabIndex = 181
        Me.Label17.Text = "余長,ｶｯﾄｵﾌ長"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'yol_j_up
        '
        Me.yol_j_up.Location = New System.Drawing.Point(489, 171)
        Me.yol_j_up.Name = "yol_j_up"
        Me.yol_j_up.Size = New System.Drawing.Size(51, 19)
        Me.yol_j_up.TabIndex = 180
        Me.yol_j_up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'yol_c_dn
        '
        Me.yol_c_dn.Location = New System.Drawing.Point(330, 196)
        Me.yol_c_dn.Name = "yol_c_dn"
        Me.yol_c_dn.Size = New System.Drawing.Size(51, 19)
        Me.yol_c_dn.TabIndex = 179
        Me.yol_c_dn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(331, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 178
        Me.Label2.Text = "余長,ｶｯﾄｵﾌ長"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'yol_c_up
        '
        Me.yol_c_up.Location = New System.Drawing.Point(330, 171)
        Me.yol_c_up.Name = "yol_c_up"
        Me.yol_c_up.Size = New System.Drawing.Size(51, 19)
        Me.yol_c_up.TabIndex = 177
        Me.yol_c_up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(17, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(600, 2)
        Me.Label12.TabIndex = 174
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(119, 330)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(29, 12)
        Me.Label46.TabIndex = 123
        Me.Label46.Text = "段数"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hab_k
        '
        Me.hab_k.Location = New System.Drawing.Point(16, 349)
        Me.hab_k.Name = "hab_k"
        Me.hab_k.Size = New System.Drawing.Size(48, 19)
        Me.hab_k.TabIndex = 122
        Me.hab_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(19, 330)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(53, 12)
        Me.Label47.TabIndex = 121
        Me.Label47.Text = "幅止筋径"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hab_n0
        '
        Me.hab_n0.Location = New System.Drawing.Point(115, 349)
        Me.hab_n0.Name = "hab_n0"
        Me.hab_n0.Size = New System.Drawing.Size(34, 19)
        Me.hab_n0.TabIndex = 120
        Me.hab_n0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(119, 279)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(29, 12)
        Me.Label42.TabIndex = 106
        Me.Label42.Text = "本数"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'har_k
        '
        Me.har_k.Location = New System.Drawing.Point(16, 298)
        Me.har_k.Name = "har_k"
        Me.har_k.Size = New System.Drawing.Size(51, 19)
        Me.har_k.TabIndex = 104
        Me.har_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(17, 279)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 12)
        Me.Label43.TabIndex = 103
        Me.Label43.Text = "腹筋径"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'har_n0
        '
        Me.har_n0.Location = New System.Drawing.Point(115, 298)
        Me.har_n0.Name = "har_n0"
        Me.har_n0.Size = New System.Drawing.Size(34, 19)
        Me.har_n0.TabIndex = 102
        Me.har_n0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(511, 227)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(30, 12)
        Me.Label31.TabIndex = 101
        Me.Label31.Text = "ピッチ"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(476, 227)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(17, 12)
        Me.Label32.TabIndex = 100
        Me.Label32.Text = "径"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(436, 227)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 99
        Me.Label33.Text = "本数"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'stp_p2
        '
        Me.stp_p2.Location = New System.Drawing.Point(507, 246)
        Me.stp_p2.Name = "stp_p2"
        Me.stp_p2.Size = New System.Drawing.Size(45, 19)
        Me.stp_p2.TabIndex = 98
        Me.stp_p2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'stp_k2
        '
        Me.stp_k2.Location = New System.Drawing.Point(469, 246)
        Me.stp_k2.Name = "stp_k2"
        Me.stp_k2.Size = New System.Drawing.Size(34, 19)
        Me.stp_k2.TabIndex = 97
        Me.stp_k2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'stp_n2
        '
        Me.stp_n2.Location = New System.Drawing.Point(434, 246)
        Me.stp_n2.Name = "stp_n2"
        Me.stp_n2.Size = New System.Drawing.Size(34, 19)
        Me.stp_n2.TabIndex = 96
        Me.stp_n2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(354, 227)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 12)
        Me.Label28.TabIndex = 95
        Me.Label28.Text = "ピッチ"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(318, 227)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 94
        Me.Label29.Text = "径"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(283, 227)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 12)
        Me.Label30.TabIndex = 93
        Me.Label30.Text = "本数"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'stp_p1
        '
        Me.stp_p1.Location = New System.Drawing.Point(350, 246)
        Me.stp_p1.Name = "stp_p1"
        Me.stp_p1.Size = New System.Drawing.Size(45, 19)
        Me.stp_p1.TabIndex = 92
        Me.stp_p1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'stp_k1
        '
        Me.stp_k1.Location = New System.Drawing.Point(312, 246)
        Me.stp_k1.Name = "stp_k1"
        Me.stp_k1.Size = New System.Drawing.Size(34, 19)
        Me.stp_k1.TabIndex = 91
        Me.stp_k1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'stp_n1
        '
        Me.stp_n1.Location = New System.Drawing.Point(277, 246)
        Me.stp_n1.Name = "stp_n1"
        Me.stp_n1.Size = New System.Drawing.Size(34, 19)
        Me.stp_n1.TabIndex = 90
        Me.stp_n1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(192, 227)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 12)
        Me.Label24.TabIndex = 89
        Me.Label24.Text = "ピッチ"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(156, 227)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 88
        Me.Label25.Text = "径"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(119, 227)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "本数"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'stp_p0
        '
        Me.stp_p0.Location = New System.Drawing.Point(188, 246)
        Me.stp_p0.Name = "stp_p0"
        Me.stp_p0.Size = New System.Drawing.Size(45, 19)
        Me.stp_p0.TabIndex = 86
        Me.stp_p0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'stp_k0
        '
        Me.stp_k0.Location = New System.Drawing.Point(150, 246)
        Me.stp_k0.Name = "stp_k0"
        Me.stp_k0.Size = New System.Drawing.Size(34, 19)
        Me.stp_k0.TabIndex = 85
        Me.stp_k0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(72, 230)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 12)
        Me.Label27.TabIndex = 84
        Me.Label27.Text = "ＳＴＰ"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'stp_n0
        '
        Me.stp_n0.Location = New System.Drawing.Point(115, 246)
        Me.stp_n0.Name = "stp_n0"
        Me.stp_n0.Size = New System.Drawing.Size(34, 19)
        Me.stp_n0.TabIndex = 83
        Me.stp_n0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dn_n2
        '
        Me.dn_n2.Location = New System.Drawing.Point(433, 196)
        Me.dn_n2.Name = "dn_n2"
        Me.dn_n2.Size = New System.Drawing.Size(50, 19)
        Me.dn_n2.TabIndex = 74
        Me.dn_n2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(446, 152)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 71
        Me.Label23.Text = "本数"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'up_n2
        '
        Me.up_n2.Location = New System.Drawing.Point(433, 171)
        Me.up_n2.Name = "up_n2"
        Me.up_n2.Size = New System.Drawing.Size(50, 19)
        Me.up_n2.TabIndex = 62
        Me.up_n2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dn_n1
        '
        Me.dn_n1.Location = New System.Drawing.Point(274, 196)
        Me.dn_n1.Name = "dn_n1"
        Me.dn_n1.Size = New System.Drawing.Size(50, 19)
        Me.dn_n1.TabIndex = 53
        Me.dn_n1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(289, 152)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "本数"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'up_n1
        '
        Me.up_n1.Location = New System.Drawing.Point(274, 171)
        Me.up_n1.Name = "up_n1"
        Me.up_n1.Size = New System.Drawing.Size(50, 19)
        Me.up_n1.TabIndex = 41
        Me.up_n1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(73, 199)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "下端"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'yol_i_dn
        '
        Me.yol_i_dn.Location = New System.Drawing.Point(171, 196)
        Me.yol_i_dn.Name = "yol_i_dn"
        Me.yol_i_dn.Size = New System.Drawing.Size(51, 19)
        Me.yol_i_dn.TabIndex = 34
        Me.yol_i_dn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dn_n0
        '
        Me.dn_n0.Location = New System.Drawing.Point(115, 196)
        Me.dn_n0.Name = "dn_n0"
        Me.dn_n0.Size = New System.Drawing.Size(50, 19)
        Me.dn_n0.TabIndex = 28
        Me.dn_n0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(73, 174)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "上端"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(171, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 12)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "余長,ｶｯﾄｵﾌ長"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(127, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "本数"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'yol_i_up
        '
        Me.yol_i_up.Location = New System.Drawing.Point(171, 171)
        Me.yol_i_up.Name = "yol_i_up"
        Me.yol_i_up.Size = New System.Drawing.Size(51, 19)
        Me.yol_i_up.TabIndex = 21
        Me.yol_i_up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bar_k
        '
        Me.bar_k.Location = New System.Drawing.Point(16, 171)
        Me.bar_k.Name = "bar_k"
        Me.bar_k.Size = New System.Drawing.Size(51, 19)
        Me.bar_k.TabIndex = 16
        Me.bar_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "主筋径"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'up_n0
        '
        Me.up_n0.Location = New System.Drawing.Point(115, 171)
        Me.up_n0.Name = "up_n0"
        Me.up_n0.Size = New System.Drawing.Size(50, 19)
        Me.up_n0.TabIndex = 13
        Me.up_n0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(40, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "断面種類"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_rc_syu
        '
        Me.Combo_rc_syu.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_rc_syu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_rc_syu.FormattingEnabled = True
        Me.Combo_rc_syu.Location = New System.Drawing.Point(116, 15)
        Me.Combo_rc_syu.Name = "Combo_rc_syu"
        Me.Combo_rc_syu.Size = New System.Drawing.Size(118, 20)
        Me.Combo_rc_syu.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(47, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "位　置"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ps2
        '
        Me.ps2.BackColor = System.Drawing.SystemColors.Control
        Me.ps2.Location = New System.Drawing.Point(434, 52)
        Me.ps2.Name = "ps2"
        Me.ps2.Size = New System.Drawing.Size(50, 19)
        Me.ps2.TabIndex = 9
        Me.ps2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ps1
        '
        Me.ps1.BackColor = System.Drawing.SystemColors.Control
        Me.ps1.Location = New System.Drawing.Point(275, 52)
        Me.ps1.Name = "ps1"
        Me.ps1.Size = New System.Drawing.Size(50, 19)
        Me.ps1.TabIndex = 8
        Me.ps1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ps0
        '
        Me.ps0.BackColor = System.Drawing.SystemColors.Control
        Me.ps0.Location = New System.Drawing.Point(116, 52)
        Me.ps0.Name = "ps0"
        Me.ps0.Size = New System.Drawing.Size(50, 19)
        Me.ps0.TabIndex = 7
        Me.ps0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(43, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "B × D"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'dd2
        '
        Me.dd2.Location = New System.Drawing.Point(490, 77)
        Me.dd2.Name = "dd2"
        Me.dd2.Size = New System.Drawing.Size(50, 19)
        Me.dd2.TabIndex = 5
        Me.dd2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bb2
        '
        Me.bb2.Location = New System.Drawing.Point(434, 77)
        Me.bb2.Name = "bb2"
        Me.bb2.Size = New System.Drawing.Size(50, 19)
        Me.bb2.TabIndex = 4
        Me.bb2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dd1
        '
        Me.dd1.Location = New System.Drawing.Point(331, 77)
        Me.dd1.Name = "dd1"
        Me.dd1.Size = New System.Drawing.Size(50, 19)
        Me.dd1.TabIndex = 3
        Me.dd1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bb1
        '
        Me.bb1.Location = New System.Drawing.Point(275, 77)
        Me.bb1.Name = "bb1"
        Me.bb1.Size = New System.Drawing.Size(50, 19)
        Me.bb1.TabIndex = 2
        Me.bb1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dd0
        '
        Me.dd0.Location = New System.Drawing.Point(172, 77)
        Me.dd0.Name = "dd0"
        Me.dd0.Size = New System.Drawing.Size(50, 19)
        Me.dd0.TabIndex = 1
        Me.dd0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bb0
        '
        Me.bb0.Location = New System.Drawing.Point(116, 77)
        Me.bb0.Name = "bb0"
        Me.bb0.Size = New System.Drawing.Size(50, 19)
        Me.bb0.TabIndex = 0
        Me.bb0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label82)
        Me.TabPage3.Controls.Add(Me.std_h)
        Me.TabPage3.Controls.Add(Me.Label76)
        Me.TabPage3.Controls.Add(Me.Label81)
        Me.TabPage3.Controls.Add(Me.std_pic)
        Me.TabPage3.Controls.Add(Me.std_ret)
        Me.TabPage3.Controls.Add(Me.Label72)
        Me.TabPage3.Controls.Add(Me.std_kom)
        Me.TabPage3.Controls.Add(Me.Label44)
        Me.TabPage3.Controls.Add(Me.ss2)
        Me.TabPage3.Controls.Add(Me.sin)
        Me.TabPage3.Controls.Add(Me.bz0)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.bz1)
        Me.TabPage3.Controls.Add(Me.bz2)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.cov)
        Me.TabPage3.Controls.Add(Me.ss0)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.ss1)
        Me.TabPage3.Controls.Add(Me.sg1)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.Combo_Ste_syu)
        Me.TabPage3.Controls.Add(Me.sg0)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.zf0)
        Me.TabPage3.Controls.Add(Me.zf1)
        Me.TabPage3.Controls.Add(Me.jt1)
        Me.TabPage3.Controls.Add(Me.zf2)
        Me.TabPage3.Controls.Add(Me.jt0)
        Me.TabPage3.Controls.Add(Me.zw0)
        Me.TabPage3.Controls.Add(Me.zw1)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.zw2)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(610, 387)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "鉄骨"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(252, 306)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(25, 12)
        Me.Label82.TabIndex = 95
        Me.Label82.Text = "高さ"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'std_h
        '
        Me.std_h.Location = New System.Drawing.Point(241, 325)
        Me.std_h.Name = "std_h"
        Me.std_h.Size = New System.Drawing.Size(45, 19)
        Me.std_h.TabIndex = 94
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(337, 306)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(30, 12)
        Me.Label76.TabIndex = 93
        Me.Label76.Text = "ピッチ"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(302, 306)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(17, 12)
        Me.Label81.TabIndex = 92
        Me.Label81.Text = "列"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'std_pic
        '
        Me.std_pic.Location = New System.Drawing.Point(330, 325)
        Me.std_pic.Name = "std_pic"
        Me.std_pic.Size = New System.Drawing.Size(45, 19)
        Me.std_pic.TabIndex = 91
        Me.std_pic.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'std_ret
        '
        Me.std_ret.Location = New System.Drawing.Point(292, 325)
        Me.std_ret.Name = "std_ret"
        Me.std_ret.Size = New System.Drawing.Size(34, 19)
        Me.std_ret.TabIndex = 90
        Me.std_ret.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(35, 328)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(58, 12)
        Me.Label72.TabIndex = 46
        Me.Label72.Text = "梁上ｽﾀｯﾄﾞ"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'std_kom
        '
        Me.std_kom.Location = New System.Drawing.Point(96, 325)
        Me.std_kom.Name = "std_kom"
        Me.std_kom.Size = New System.Drawing.Size(139, 19)
        Me.std_kom.TabIndex = 45
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(25, 283)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(71, 12)
        Me.Label44.TabIndex = 44
        Me.Label44.Text = "SRCｳｴｯﾌﾞ芯"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(699, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(73, 17)
        Me.Label10.TabIndex = 99
        Me.Label10.Text = "基礎・壁梁"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Kis
        '
        Me.Combo_Kis.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Kis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Kis.FormattingEnabled = True
        Me.Combo_Kis.Location = New System.Drawing.Point(699, 40)
        Me.Combo_Kis.Name = "Combo_Kis"
        Me.Combo_Kis.Size = New System.Drawing.Size(84, 20)
        Me.Combo_Kis.TabIndex = 100
        '
        'ListBox_mas
        '
        Me.ListBox_mas.FormattingEnabled = True
        Me.ListBox_mas.ItemHeight = 12
        Me.ListBox_mas.Location = New System.Drawing.Point(880, 111)
        Me.ListBox_mas.Name = "ListBox_mas"
        Me.ListBox_mas.Size = New System.Drawing.Size(221, 556)
        Me.ListBox_mas.TabIndex = 102
        '
        'Combo_master
        '
        Me.Combo_master.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_master.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_master.FormattingEnabled = True
        Me.Combo_master.Location = New System.Drawing.Point(880, 88)
        Me.Combo_master.Name = "Combo_master"
        Me.Combo_master.Size = New System.Drawing.Size(221, 20)
        Me.Combo_master.TabIndex = 101
        '
        'fug
        '
        Me.fug.AcceptsReturn = True
        Me.fug.BackColor = System.Drawing.SystemColors.Window
        Me.fug.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.fug.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fug.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.fug.Location = New System.Drawing.Point(467, 41)
        Me.fug.MaxLength = 0
        Me.fug.Name = "fug"
        Me.fug.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fug.Size = New System.Drawing.Size(56, 19)
        Me.fug.TabIndex = 103
        Me.fug.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sou
        '
        Me.sou.AcceptsReturn = True
        Me.sou.BackColor = System.Drawing.SystemColors.Window
        Me.sou.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sou.ForeColor = System.Drawing.SystemColors.WindowText
        Me.sou.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.sou.Location = New System.Drawing.Point(422, 41)
        Me.sou.MaxLength = 0
        Me.sou.Name = "sou"
        Me.sou.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sou.Size = New System.Drawing.Size(39, 19)
        Me.sou.TabIndex = 104
        Me.sou.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(470, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(48, 18)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "符号"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(422, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(39, 18)
        Me.Label21.TabIndex = 106
        Me.Label21.Text = "層"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Koz
        '
        Me.Combo_Koz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Koz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Koz.FormattingEnabled = True
        Me.Combo_Koz.Location = New System.Drawing.Point(623, 40)
        Me.Combo_Koz.Name = "Combo_Koz"
        Me.Combo_Koz.Size = New System.Drawing.Size(62, 20)
        Me.Combo_Koz.TabIndex = 108
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(628, 19)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(46, 17)
        Me.Label50.TabIndex = 107
        Me.Label50.Text = "構造"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_G_b
        '
        Me.Combo_G_b.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_G_b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_G_b.FormattingEnabled = True
        Me.Combo_G_b.Location = New System.Drawing.Point(544, 40)
        Me.Combo_G_b.Name = "Combo_G_b"
        Me.Combo_G_b.Size = New System.Drawing.Size(68, 20)
        Me.Combo_G_b.TabIndex = 110
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(544, 19)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(68, 17)
        Me.Label51.TabIndex = 109
        Me.Label51.Text = "梁種類"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Gir_Ele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1113, 681)
        Me.Controls.Add(Me.sou)
        Me.Controls.Add(Me.Combo_G_b)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Combo_Koz)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ListBox_mas)
        Me.Controls.Add(Me.List_no)
        Me.Controls.Add(Me.fug)
        Me.Controls.Add(Me.Combo_master)
        Me.Controls.Add(Me.bfu)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Copy_fu)
        Me.Controls.Add(Me.Pict1)
        Me.Controls.Add(Me.Combo_Kis)
        Me.Controls.Add(Me.Label10)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Name = "Form_Gir_Ele"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "梁リスト"
        Me.ContextMenuStrip3.ResumeLayout(False)
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
