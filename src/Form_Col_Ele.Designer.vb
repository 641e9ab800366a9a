Partial Class Form_Col_Ele
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Col_Ele))
        Me.ListBox_mas = New System.Windows.Forms.ListBox()
        Me.Combo_master = New System.Windows.Forms.ComboBox()
        Me.bfu = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.fc_thop = New System.Windows.Forms.TextBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.fc_lvl = New System.Windows.Forms.TextBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Combo_pn_za1 = New System.Windows.Forms.ComboBox()
        Me.Combo_hp_za1 = New System.Windows.Forms.ComboBox()
        Me.Combo_bza1 = New System.Windows.Forms.ComboBox()
        Me.Combo_pn_za0 = New System.Windows.Forms.ComboBox()
        Me.Combo_hp_za0 = New System.Windows.Forms.ComboBox()
        Me.Combo_bza0 = New System.Windows.Forms.ComboBox()
        Me.Combo_pn_tp0 = New System.Windows.Forms.ComboBox()
        Me.Combo_pn_tp1 = New System.Windows.Forms.ComboBox()
        Me.Combo_hp_tp1 = New System.Windows.Forms.ComboBox()
        Me.Combo_hp_tp0 = New System.Windows.Forms.ComboBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.ban1 = New System.Windows.Forms.TextBox()
        Me.ban0 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.pn_yn1 = New System.Windows.Forms.TextBox()
        Me.pn_k1 = New System.Windows.Forms.TextBox()
        Me.pn_xn1 = New System.Windows.Forms.TextBox()
        Me.pn_p1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.byn1 = New System.Windows.Forms.TextBox()
        Me.bxn1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.hp_yn1 = New System.Windows.Forms.TextBox()
        Me.hp_k1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.hp_xn1 = New System.Windows.Forms.TextBox()
        Me.hp_p1 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.bk1 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ps1 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.dd1 = New System.Windows.Forms.TextBox()
        Me.bb1 = New System.Windows.Forms.TextBox()
        Me.pn_yn0 = New System.Windows.Forms.TextBox()
        Me.pn_k0 = New System.Windows.Forms.TextBox()
        Me.pn_xn0 = New System.Windows.Forms.TextBox()
        Me.pn_p0 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.byn0 = New System.Windows.Forms.TextBox()
        Me.bxn0 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.hp_yn0 = New System.Windows.Forms.TextBox()
        Me.hp_k0 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.hp_xn0 = New System.Windows.Forms.TextBox()
        Me.hp_p0 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.bk0 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Combo_rc_syu = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ps0 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dd0 = New System.Windows.Forms.TextBox()
        Me.bb0 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.hoj_teiD = New System.Windows.Forms.TextBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.dh_pi = New System.Windows.Forms.TextBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Combo_dh_typ = New System.Windows.Forms.ComboBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Combo_dh_za = New System.Windows.Forms.ComboBox()
        Me.dh_yn = New System.Windows.Forms.TextBox()
        Me.dhk = New System.Windows.Forms.TextBox()
        Me.dh_xn = New System.Windows.Forms.TextBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.hoj_jnt = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.hoj_teiU = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Combo_sktp = New System.Windows.Forms.ComboBox()
        Me.Combo_b2ktp = New System.Windows.Forms.ComboBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Combo_bktp = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Combo_sjtp = New System.Windows.Forms.ComboBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Combo_sttp = New System.Windows.Forms.ComboBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Combo_bjtp = New System.Windows.Forms.ComboBox()
        Me.Combo_bttp = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Combo_b2jtp = New System.Windows.Forms.ComboBox()
        Me.Combo_b2_za = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.b2an = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.b2yn = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.bk2 = New System.Windows.Forms.TextBox()
        Me.b2xn = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Combo_b2ttp = New System.Windows.Forms.ComboBox()
        Me.Combo_sn_za = New System.Windows.Forms.ComboBox()
        Me.Combo_hj_za = New System.Windows.Forms.ComboBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.sn_an = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.hj_an = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.sn_ky = New System.Windows.Forms.TextBox()
        Me.sn_kx = New System.Windows.Forms.TextBox()
        Me.sn_yn = New System.Windows.Forms.TextBox()
        Me.snk = New System.Windows.Forms.TextBox()
        Me.sn_xn = New System.Windows.Forms.TextBox()
        Me.hj_yn = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.hjk = New System.Windows.Forms.TextBox()
        Me.hj_xn = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Bpl_lvl = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Bpl_nam = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Combo_Src_Bas = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cvy1 = New System.Windows.Forms.TextBox()
        Me.sny1 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.zwy1 = New System.Windows.Forms.TextBox()
        Me.zfy1 = New System.Windows.Forms.TextBox()
        Me.bzy1 = New System.Windows.Forms.TextBox()
        Me.zwx1 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cvx1 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.snx1 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.zfx1 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.bzx1 = New System.Windows.Forms.TextBox()
        Me.cvy0 = New System.Windows.Forms.TextBox()
        Me.sny0 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.jty = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.zwy0 = New System.Windows.Forms.TextBox()
        Me.zfy0 = New System.Windows.Forms.TextBox()
        Me.bzy0 = New System.Windows.Forms.TextBox()
        Me.jtl = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.jtx = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ss1 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Combo_src_typ = New System.Windows.Forms.ComboBox()
        Me.zwx0 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cvx0 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.snx0 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.zfx0 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Combo_ste_syu = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.ss0 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.bzx0 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.CwakR = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Cwak = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Ccon = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.FwakR = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Fwak = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Fcon = New System.Windows.Forms.TextBox()
        Me.List_no = New System.Windows.Forms.ListBox()
        Me.Copy_fu = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Pict1 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.kai = New System.Windows.Forms.TextBox()
        Me.fug = New System.Windows.Forms.TextBox()
        Me.Combo_Koz = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Combo_Bui = New System.Windows.Forms.ComboBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Combo_dammy = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox_mas
        '
        Me.ListBox_mas.FormattingEnabled = True
        Me.ListBox_mas.ItemHeight = 12
        Me.ListBox_mas.Location = New System.Drawing.Point(968, 115)
        Me.ListBox_mas.Name = "ListBox_mas"
        Me.ListBox_mas.Size = New System.Drawing.Size(151, 532)
        Me.ListBox_mas.TabIndex = 116
        '
        'Combo_master
        '
        Me.Combo_master.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_master.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_master.FormattingEnabled = True
        Me.Combo_master.Location = New System.Drawing.Point(968, 89)
        Me.Combo_master.Name = "Combo_master"
        Me.Combo_master.Size = New System.Drawing.Size(155, 20)
        Me.Combo_master.TabIndex = 115
        '
        'bfu
        '
        Me.bfu.Location = New System.Drawing.Point(392, 30)
        Me.bfu.Name = "bfu"
        Me.bfu.Size = New System.Drawing.Size(65, 19)
        Me.bfu.TabIndex = 110
        Me.bfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(362, 68)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(408, 597)
        Me.TabControl1.TabIndex = 111
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label128)
        Me.TabPage1.Controls.Add(Me.Label127)
        Me.TabPage1.Controls.Add(Me.Label126)
        Me.TabPage1.Controls.Add(Me.Label125)
        Me.TabPage1.Controls.Add(Me.Label124)
        Me.TabPage1.Controls.Add(Me.fc_thop)
        Me.TabPage1.Controls.Add(Me.Label122)
        Me.TabPage1.Controls.Add(Me.Label121)
        Me.TabPage1.Controls.Add(Me.fc_lvl)
        Me.TabPage1.Controls.Add(Me.Label120)
        Me.TabPage1.Controls.Add(Me.Label110)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Combo_pn_za1)
        Me.TabPage1.Controls.Add(Me.Combo_hp_za1)
        Me.TabPage1.Controls.Add(Me.Combo_bza1)
        Me.TabPage1.Controls.Add(Me.Combo_pn_za0)
        Me.TabPage1.Controls.Add(Me.Combo_hp_za0)
        Me.TabPage1.Controls.Add(Me.Combo_bza0)
        Me.TabPage1.Controls.Add(Me.Combo_pn_tp0)
        Me.TabPage1.Controls.Add(Me.Combo_pn_tp1)
        Me.TabPage1.Controls.Add(Me.Combo_hp_tp1)
        Me.TabPage1.Controls.Add(Me.Combo_hp_tp0)
        Me.TabPage1.Controls.Add(Me.Label82)
        Me.TabPage1.Controls.Add(Me.Label81)
        Me.TabPage1.Controls.Add(Me.Label80)
        Me.TabPage1.Controls.Add(Me.Label79)
        Me.TabPage1.Controls.Add(Me.Label78)
        Me.TabPage1.Controls.Add(Me.Label77)
        Me.TabPage1.Controls.Add(Me.ban1)
        Me.TabPage1.Controls.Add(Me.ban0)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.pn_yn1)
        Me.TabPage1.Controls.Add(Me.pn_k1)
        Me.TabPage1.Controls.Add(Me.pn_xn1)
        Me.TabPage1.Controls.Add(Me.pn_p1)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.byn1)
        Me.TabPage1.Controls.Add(Me.bxn1)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.hp_yn1)
        Me.TabPage1.Controls.Add(Me.hp_k1)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.hp_xn1)
        Me.TabPage1.Controls.Add(Me.hp_p1)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.bk1)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.ps1)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.dd1)
        Me.TabPage1.Controls.Add(Me.bb1)
        Me.TabPage1.Controls.Add(Me.pn_yn0)
        Me.TabPage1.Controls.Add(Me.pn_k0)
        Me.TabPage1.Controls.Add(Me.pn_xn0)
        Me.TabPage1.Controls.Add(Me.pn_p0)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.byn0)
        Me.TabPage1.Controls.Add(Me.bxn0)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.hp_yn0)
        Me.TabPage1.Controls.Add(Me.hp_k0)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.hp_xn0)
        Me.TabPage1.Controls.Add(Me.hp_p0)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.bk0)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Combo_rc_syu)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.ps0)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.dd0)
        Me.TabPage1.Controls.Add(Me.bb0)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(400, 571)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ＲＣ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label128
        '
        Me.Label128.Location = New System.Drawing.Point(303, 357)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(91, 22)
        Me.Label128.TabIndex = 221
        Me.Label128.Text = "HOOP形態"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(306, 147)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(88, 22)
        Me.Label127.TabIndex = 220
        Me.Label127.Text = "HOOP形態"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.ForeColor = System.Drawing.Color.Red
        Me.Label126.Location = New System.Drawing.Point(114, 485)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(253, 12)
        Me.Label126.TabIndex = 219
        Me.Label126.Text = "※鉄骨造の基礎柱計算用です（RC造は入力不要）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(40, 550)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(62, 12)
        Me.Label125.TabIndex = 218
        Me.Label125.Text = "TOP HOOP"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(24, 534)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(41, 12)
        Me.Label124.TabIndex = 217
        Me.Label124.Text = "基礎柱"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'fc_thop
        '
        Me.fc_thop.BackColor = System.Drawing.SystemColors.Window
        Me.fc_thop.Location = New System.Drawing.Point(110, 535)
        Me.fc_thop.Name = "fc_thop"
        Me.fc_thop.Size = New System.Drawing.Size(70, 19)
        Me.fc_thop.TabIndex = 216
        Me.fc_thop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.ForeColor = System.Drawing.Color.Blue
        Me.Label122.Location = New System.Drawing.Point(198, 508)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(178, 12)
        Me.Label122.TabIndex = 178
        Me.Label122.Text = "※""部位""が基礎柱の場合のみ有効"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.ForeColor = System.Drawing.Color.Blue
        Me.Label121.Location = New System.Drawing.Point(198, 524)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(132, 12)
        Me.Label121.TabIndex = 177
        Me.Label121.Text = "※省略時は,基準ﾚﾍﾞﾙ±0"
        '
        'fc_lvl
        '
        Me.fc_lvl.Location = New System.Drawing.Point(110, 504)
        Me.fc_lvl.Name = "fc_lvl"
        Me.fc_lvl.Size = New System.Drawing.Size(70, 19)
        Me.fc_lvl.TabIndex = 176
        Me.fc_lvl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label120
        '
        Me.Label120.Location = New System.Drawing.Point(18, 497)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(90, 26)
        Me.Label120.TabIndex = 175
        Me.Label120.Text = "基礎柱天端ﾚﾍﾞﾙ (基準ﾚﾍﾞﾙ±)"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label110.Location = New System.Drawing.Point(11, 435)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(366, 2)
        Me.Label110.TabIndex = 174
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(13, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(366, 2)
        Me.Label12.TabIndex = 173
        '
        'Combo_pn_za1
        '
        Me.Combo_pn_za1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_pn_za1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_pn_za1.FormattingEnabled = True
        Me.Combo_pn_za1.Location = New System.Drawing.Point(110, 449)
        Me.Combo_pn_za1.Name = "Combo_pn_za1"
        Me.Combo_pn_za1.Size = New System.Drawing.Size(86, 20)
        Me.Combo_pn_za1.TabIndex = 172
        '
        'Combo_hp_za1
        '
        Me.Combo_hp_za1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hp_za1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hp_za1.FormattingEnabled = True
        Me.Combo_hp_za1.Location = New System.Drawing.Point(110, 385)
        Me.Combo_hp_za1.Name = "Combo_hp_za1"
        Me.Combo_hp_za1.Size = New System.Drawing.Size(86, 20)
        Me.Combo_hp_za1.TabIndex = 171
        '
        'Combo_bza1
        '
        Me.Combo_bza1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bza1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bza1.FormattingEnabled = True
        Me.Combo_bza1.Location = New System.Drawing.Point(110, 331)
        Me.Combo_bza1.Name = "Combo_bza1"
        Me.Combo_bza1.Size = New System.Drawing.Size(86, 20)
        Me.Combo_bza1.TabIndex = 170
        '
        'Combo_pn_za0
        '
        Me.Combo_pn_za0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_pn_za0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_pn_za0.FormattingEnabled = True
        Me.Combo_pn_za0.Location = New System.Drawing.Point(110, 200)
        Me.Combo_pn_za0.Name = "Combo_pn_za0"
        Me.Combo_pn_za0.Size = New System.Drawing.Size(86, 20)
        Me.Combo_pn_za0.TabIndex = 169
        '
        'Combo_hp_za0
        '
        Me.Combo_hp_za0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hp_za0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hp_za0.FormattingEnabled = True
        Me.Combo_hp_za0.Location = New System.Drawing.Point(110, 175)
        Me.Combo_hp_za0.Name = "Combo_hp_za0"
        Me.Combo_hp_za0.Size = New System.Drawing.Size(86, 20)
        Me.Combo_hp_za0.TabIndex = 168
        '
        'Combo_bza0
        '
        Me.Combo_bza0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bza0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bza0.FormattingEnabled = True
        Me.Combo_bza0.Location = New System.Drawing.Point(110, 122)
        Me.Combo_bza0.Name = "Combo_bza0"
        Me.Combo_bza0.Size = New System.Drawing.Size(86, 20)
        Me.Combo_bza0.TabIndex = 167
        '
        'Combo_pn_tp0
        '
        Me.Combo_pn_tp0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_pn_tp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_pn_tp0.FormattingEnabled = True
        Me.Combo_pn_tp0.Location = New System.Drawing.Point(306, 199)
        Me.Combo_pn_tp0.Name = "Combo_pn_tp0"
        Me.Combo_pn_tp0.Size = New System.Drawing.Size(88, 20)
        Me.Combo_pn_tp0.TabIndex = 166
        '
        'Combo_pn_tp1
        '
        Me.Combo_pn_tp1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_pn_tp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_pn_tp1.FormattingEnabled = True
        Me.Combo_pn_tp1.Location = New System.Drawing.Point(306, 448)
        Me.Combo_pn_tp1.Name = "Combo_pn_tp1"
        Me.Combo_pn_tp1.Size = New System.Drawing.Size(88, 20)
        Me.Combo_pn_tp1.TabIndex = 165
        '
        'Combo_hp_tp1
        '
        Me.Combo_hp_tp1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hp_tp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hp_tp1.FormattingEnabled = True
        Me.Combo_hp_tp1.Location = New System.Drawing.Point(306, 384)
        Me.Combo_hp_tp1.Name = "Combo_hp_tp1"
        Me.Combo_hp_tp1.Size = New System.Drawing.Size(88, 20)
        Me.Combo_hp_tp1.TabIndex = 164
        '
        'Combo_hp_tp0
        '
        Me.Combo_hp_tp0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hp_tp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hp_tp0.FormattingEnabled = True
        Me.Combo_hp_tp0.Location = New System.Drawing.Point(306, 174)
        Me.Combo_hp_tp0.Name = "Combo_hp_tp0"
        Me.Combo_hp_tp0.Size = New System.Drawing.Size(88, 20)
        Me.Combo_hp_tp0.TabIndex = 163
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(260, 303)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(43, 23)
        Me.Label82.TabIndex = 162
        Me.Label82.Text = "総本数"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(260, 93)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(43, 23)
        Me.Label81.TabIndex = 161
        Me.Label81.Text = "総本数"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(123, 357)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(37, 23)
        Me.Label80.TabIndex = 160
        Me.Label80.Text = "材種"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(123, 306)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(37, 23)
        Me.Label79.TabIndex = 159
        Me.Label79.Text = "材種"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(123, 147)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(37, 23)
        Me.Label78.TabIndex = 158
        Me.Label78.Text = "材種"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(123, 93)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(37, 23)
        Me.Label77.TabIndex = 157
        Me.Label77.Text = "材種"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ban1
        '
        Me.ban1.BackColor = System.Drawing.SystemColors.Control
        Me.ban1.Location = New System.Drawing.Point(260, 332)
        Me.ban1.Name = "ban1"
        Me.ban1.Size = New System.Drawing.Size(43, 19)
        Me.ban1.TabIndex = 150
        Me.ban1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ban0
        '
        Me.ban0.BackColor = System.Drawing.SystemColors.Control
        Me.ban0.Location = New System.Drawing.Point(260, 122)
        Me.ban0.Name = "ban0"
        Me.ban0.Size = New System.Drawing.Size(46, 19)
        Me.ban0.TabIndex = 149
        Me.ban0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label36.Location = New System.Drawing.Point(13, 238)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(366, 2)
        Me.Label36.TabIndex = 147
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label35.Location = New System.Drawing.Point(148, 234)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(135, 0)
        Me.Label35.TabIndex = 146
        '
        'pn_yn1
        '
        Me.pn_yn1.Location = New System.Drawing.Point(230, 449)
        Me.pn_yn1.Name = "pn_yn1"
        Me.pn_yn1.Size = New System.Drawing.Size(27, 19)
        Me.pn_yn1.TabIndex = 145
        Me.pn_yn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pn_k1
        '
        Me.pn_k1.Location = New System.Drawing.Point(69, 449)
        Me.pn_k1.Name = "pn_k1"
        Me.pn_k1.Size = New System.Drawing.Size(39, 19)
        Me.pn_k1.TabIndex = 144
        Me.pn_k1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pn_xn1
        '
        Me.pn_xn1.Location = New System.Drawing.Point(200, 449)
        Me.pn_xn1.Name = "pn_xn1"
        Me.pn_xn1.Size = New System.Drawing.Size(27, 19)
        Me.pn_xn1.TabIndex = 143
        Me.pn_xn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pn_p1
        '
        Me.pn_p1.Location = New System.Drawing.Point(260, 449)
        Me.pn_p1.Name = "pn_p1"
        Me.pn_p1.Size = New System.Drawing.Size(43, 19)
        Me.pn_p1.TabIndex = 142
        Me.pn_p1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(7, 449)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 26)
        Me.Label18.TabIndex = 141
        Me.Label18.Text = "基礎柱ﾊﾟﾈﾙ"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(232, 303)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(25, 23)
        Me.Label19.TabIndex = 140
        Me.Label19.Text = "Y"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(203, 304)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 23)
        Me.Label21.TabIndex = 139
        Me.Label21.Text = "X"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'byn1
        '
        Me.byn1.Location = New System.Drawing.Point(230, 332)
        Me.byn1.Name = "byn1"
        Me.byn1.Size = New System.Drawing.Size(27, 19)
        Me.byn1.TabIndex = 138
        Me.byn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bxn1
        '
        Me.bxn1.Location = New System.Drawing.Point(200, 332)
        Me.bxn1.Name = "bxn1"
        Me.bxn1.Size = New System.Drawing.Size(27, 19)
        Me.bxn1.TabIndex = 137
        Me.bxn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(232, 356)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(25, 23)
        Me.Label23.TabIndex = 136
        Me.Label23.Text = "Y"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(203, 357)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 23)
        Me.Label25.TabIndex = 135
        Me.Label25.Text = "X"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hp_yn1
        '
        Me.hp_yn1.Location = New System.Drawing.Point(230, 385)
        Me.hp_yn1.Name = "hp_yn1"
        Me.hp_yn1.Size = New System.Drawing.Size(27, 19)
        Me.hp_yn1.TabIndex = 134
        Me.hp_yn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hp_k1
        '
        Me.hp_k1.Location = New System.Drawing.Point(69, 385)
        Me.hp_k1.Name = "hp_k1"
        Me.hp_k1.Size = New System.Drawing.Size(39, 19)
        Me.hp_k1.TabIndex = 133
        Me.hp_k1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(71, 357)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 23)
        Me.Label26.TabIndex = 132
        Me.Label26.Text = "径"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(266, 357)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 22)
        Me.Label28.TabIndex = 131
        Me.Label28.Text = "ピッチ"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hp_xn1
        '
        Me.hp_xn1.Location = New System.Drawing.Point(200, 385)
        Me.hp_xn1.Name = "hp_xn1"
        Me.hp_xn1.Size = New System.Drawing.Size(27, 19)
        Me.hp_xn1.TabIndex = 130
        Me.hp_xn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hp_p1
        '
        Me.hp_p1.Location = New System.Drawing.Point(260, 385)
        Me.hp_p1.Name = "hp_p1"
        Me.hp_p1.Size = New System.Drawing.Size(42, 19)
        Me.hp_p1.TabIndex = 129
        Me.hp_p1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(11, 385)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 19)
        Me.Label29.TabIndex = 128
        Me.Label29.Text = "HOOP"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(13, 332)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(41, 19)
        Me.Label30.TabIndex = 127
        Me.Label30.Text = "主筋"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'bk1
        '
        Me.bk1.Enabled = False
        Me.bk1.Location = New System.Drawing.Point(69, 332)
        Me.bk1.Name = "bk1"
        Me.bk1.Size = New System.Drawing.Size(39, 19)
        Me.bk1.TabIndex = 126
        Me.bk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(71, 304)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 23)
        Me.Label31.TabIndex = 125
        Me.Label31.Text = "径"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(17, 257)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 16)
        Me.Label32.TabIndex = 124
        Me.Label32.Text = "位　置"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ps1
        '
        Me.ps1.BackColor = System.Drawing.SystemColors.Control
        Me.ps1.Location = New System.Drawing.Point(69, 257)
        Me.ps1.Name = "ps1"
        Me.ps1.Size = New System.Drawing.Size(50, 19)
        Me.ps1.TabIndex = 123
        Me.ps1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(13, 282)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(41, 16)
        Me.Label33.TabIndex = 122
        Me.Label33.Text = "B × D"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'dd1
        '
        Me.dd1.BackColor = System.Drawing.SystemColors.Control
        Me.dd1.Location = New System.Drawing.Point(125, 282)
        Me.dd1.Name = "dd1"
        Me.dd1.Size = New System.Drawing.Size(50, 19)
        Me.dd1.TabIndex = 121
        Me.dd1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bb1
        '
        Me.bb1.BackColor = System.Drawing.SystemColors.Control
        Me.bb1.Location = New System.Drawing.Point(69, 282)
        Me.bb1.Name = "bb1"
        Me.bb1.Size = New System.Drawing.Size(50, 19)
        Me.bb1.TabIndex = 120
        Me.bb1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pn_yn0
        '
        Me.pn_yn0.Location = New System.Drawing.Point(230, 200)
        Me.pn_yn0.Name = "pn_yn0"
        Me.pn_yn0.Size = New System.Drawing.Size(27, 19)
        Me.pn_yn0.TabIndex = 119
        Me.pn_yn0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pn_k0
        '
        Me.pn_k0.Location = New System.Drawing.Point(69, 200)
        Me.pn_k0.Name = "pn_k0"
        Me.pn_k0.Size = New System.Drawing.Size(39, 19)
        Me.pn_k0.TabIndex = 118
        Me.pn_k0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pn_xn0
        '
        Me.pn_xn0.Location = New System.Drawing.Point(200, 200)
        Me.pn_xn0.Name = "pn_xn0"
        Me.pn_xn0.Size = New System.Drawing.Size(27, 19)
        Me.pn_xn0.TabIndex = 117
        Me.pn_xn0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pn_p0
        '
        Me.pn_p0.Location = New System.Drawing.Point(260, 200)
        Me.pn_p0.Name = "pn_p0"
        Me.pn_p0.Size = New System.Drawing.Size(42, 19)
        Me.pn_p0.TabIndex = 116
        Me.pn_p0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(3, 194)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 25)
        Me.Label17.TabIndex = 115
        Me.Label17.Text = "頂部ﾊﾟﾈﾙ"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(232, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 23)
        Me.Label9.TabIndex = 114
        Me.Label9.Text = "Y"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(203, 94)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 23)
        Me.Label16.TabIndex = 113
        Me.Label16.Text = "X"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'byn0
        '
        Me.byn0.Location = New System.Drawing.Point(230, 122)
        Me.byn0.Name = "byn0"
        Me.byn0.Size = New System.Drawing.Size(27, 19)
        Me.byn0.TabIndex = 112
        Me.byn0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bxn0
        '
        Me.bxn0.Location = New System.Drawing.Point(200, 122)
        Me.bxn0.Name = "bxn0"
        Me.bxn0.Size = New System.Drawing.Size(27, 19)
        Me.bxn0.TabIndex = 111
        Me.bxn0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(232, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 23)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "Y"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(203, 147)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 23)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "X"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hp_yn0
        '
        Me.hp_yn0.Location = New System.Drawing.Point(230, 175)
        Me.hp_yn0.Name = "hp_yn0"
        Me.hp_yn0.Size = New System.Drawing.Size(27, 19)
        Me.hp_yn0.TabIndex = 108
        Me.hp_yn0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hp_k0
        '
        Me.hp_k0.Location = New System.Drawing.Point(69, 175)
        Me.hp_k0.Name = "hp_k0"
        Me.hp_k0.Size = New System.Drawing.Size(39, 19)
        Me.hp_k0.TabIndex = 107
        Me.hp_k0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(71, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 23)
        Me.Label5.TabIndex = 106
        Me.Label5.Text = "径"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(266, 147)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 22)
        Me.Label24.TabIndex = 89
        Me.Label24.Text = "ピッチ"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hp_xn0
        '
        Me.hp_xn0.Location = New System.Drawing.Point(200, 175)
        Me.hp_xn0.Name = "hp_xn0"
        Me.hp_xn0.Size = New System.Drawing.Size(27, 19)
        Me.hp_xn0.TabIndex = 86
        Me.hp_xn0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hp_p0
        '
        Me.hp_p0.Location = New System.Drawing.Point(260, 175)
        Me.hp_p0.Name = "hp_p0"
        Me.hp_p0.Size = New System.Drawing.Size(42, 19)
        Me.hp_p0.TabIndex = 85
        Me.hp_p0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(11, 169)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 25)
        Me.Label27.TabIndex = 84
        Me.Label27.Text = "HOOP"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(13, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 19)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "主筋"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'bk0
        '
        Me.bk0.Location = New System.Drawing.Point(69, 122)
        Me.bk0.Name = "bk0"
        Me.bk0.Size = New System.Drawing.Size(39, 19)
        Me.bk0.TabIndex = 16
        Me.bk0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(71, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 23)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "径"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 23)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "断面形態"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_rc_syu
        '
        Me.Combo_rc_syu.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_rc_syu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_rc_syu.FormattingEnabled = True
        Me.Combo_rc_syu.Location = New System.Drawing.Point(69, 10)
        Me.Combo_rc_syu.Name = "Combo_rc_syu"
        Me.Combo_rc_syu.Size = New System.Drawing.Size(94, 20)
        Me.Combo_rc_syu.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(17, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "位　置"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ps0
        '
        Me.ps0.BackColor = System.Drawing.SystemColors.Control
        Me.ps0.Location = New System.Drawing.Point(69, 47)
        Me.ps0.Name = "ps0"
        Me.ps0.Size = New System.Drawing.Size(50, 19)
        Me.ps0.TabIndex = 7
        Me.ps0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "B × D"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'dd0
        '
        Me.dd0.Location = New System.Drawing.Point(125, 72)
        Me.dd0.Name = "dd0"
        Me.dd0.Size = New System.Drawing.Size(50, 19)
        Me.dd0.TabIndex = 1
        Me.dd0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bb0
        '
        Me.bb0.Location = New System.Drawing.Point(69, 72)
        Me.bb0.Name = "bb0"
        Me.bb0.Size = New System.Drawing.Size(50, 19)
        Me.bb0.TabIndex = 0
        Me.bb0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label129)
        Me.TabPage2.Controls.Add(Me.hoj_teiD)
        Me.TabPage2.Controls.Add(Me.Label118)
        Me.TabPage2.Controls.Add(Me.dh_pi)
        Me.TabPage2.Controls.Add(Me.Label117)
        Me.TabPage2.Controls.Add(Me.Combo_dh_typ)
        Me.TabPage2.Controls.Add(Me.Label113)
        Me.TabPage2.Controls.Add(Me.Label114)
        Me.TabPage2.Controls.Add(Me.Label115)
        Me.TabPage2.Controls.Add(Me.Label116)
        Me.TabPage2.Controls.Add(Me.Combo_dh_za)
        Me.TabPage2.Controls.Add(Me.dh_yn)
        Me.TabPage2.Controls.Add(Me.dhk)
        Me.TabPage2.Controls.Add(Me.dh_xn)
        Me.TabPage2.Controls.Add(Me.Label112)
        Me.TabPage2.Controls.Add(Me.Label109)
        Me.TabPage2.Controls.Add(Me.hoj_jnt)
        Me.TabPage2.Controls.Add(Me.Label108)
        Me.TabPage2.Controls.Add(Me.hoj_teiU)
        Me.TabPage2.Controls.Add(Me.Label107)
        Me.TabPage2.Controls.Add(Me.Label106)
        Me.TabPage2.Controls.Add(Me.Combo_sktp)
        Me.TabPage2.Controls.Add(Me.Combo_b2ktp)
        Me.TabPage2.Controls.Add(Me.Label105)
        Me.TabPage2.Controls.Add(Me.Combo_bktp)
        Me.TabPage2.Controls.Add(Me.Label66)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Combo_sjtp)
        Me.TabPage2.Controls.Add(Me.Label104)
        Me.TabPage2.Controls.Add(Me.Combo_sttp)
        Me.TabPage2.Controls.Add(Me.Label99)
        Me.TabPage2.Controls.Add(Me.Label100)
        Me.TabPage2.Controls.Add(Me.Label101)
        Me.TabPage2.Controls.Add(Me.Label102)
        Me.TabPage2.Controls.Add(Me.Label103)
        Me.TabPage2.Controls.Add(Me.Label98)
        Me.TabPage2.Controls.Add(Me.Label96)
        Me.TabPage2.Controls.Add(Me.Label97)
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.Combo_bjtp)
        Me.TabPage2.Controls.Add(Me.Combo_bttp)
        Me.TabPage2.Controls.Add(Me.Label70)
        Me.TabPage2.Controls.Add(Me.Label88)
        Me.TabPage2.Controls.Add(Me.Combo_b2jtp)
        Me.TabPage2.Controls.Add(Me.Combo_b2_za)
        Me.TabPage2.Controls.Add(Me.Label89)
        Me.TabPage2.Controls.Add(Me.Label90)
        Me.TabPage2.Controls.Add(Me.b2an)
        Me.TabPage2.Controls.Add(Me.Label91)
        Me.TabPage2.Controls.Add(Me.Label93)
        Me.TabPage2.Controls.Add(Me.Label94)
        Me.TabPage2.Controls.Add(Me.b2yn)
        Me.TabPage2.Controls.Add(Me.Label95)
        Me.TabPage2.Controls.Add(Me.bk2)
        Me.TabPage2.Controls.Add(Me.b2xn)
        Me.TabPage2.Controls.Add(Me.Label86)
        Me.TabPage2.Controls.Add(Me.Combo_b2ttp)
        Me.TabPage2.Controls.Add(Me.Combo_sn_za)
        Me.TabPage2.Controls.Add(Me.Combo_hj_za)
        Me.TabPage2.Controls.Add(Me.Label85)
        Me.TabPage2.Controls.Add(Me.sn_an)
        Me.TabPage2.Controls.Add(Me.Label83)
        Me.TabPage2.Controls.Add(Me.hj_an)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.sn_ky)
        Me.TabPage2.Controls.Add(Me.sn_kx)
        Me.TabPage2.Controls.Add(Me.sn_yn)
        Me.TabPage2.Controls.Add(Me.snk)
        Me.TabPage2.Controls.Add(Me.sn_xn)
        Me.TabPage2.Controls.Add(Me.hj_yn)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.hjk)
        Me.TabPage2.Controls.Add(Me.hj_xn)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(400, 571)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "RC補助"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label129
        '
        Me.Label129.Location = New System.Drawing.Point(28, 333)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(90, 19)
        Me.Label129.TabIndex = 227
        Me.Label129.Text = "補助筋定着(下)"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hoj_teiD
        '
        Me.hoj_teiD.Location = New System.Drawing.Point(124, 339)
        Me.hoj_teiD.Name = "hoj_teiD"
        Me.hoj_teiD.Size = New System.Drawing.Size(68, 19)
        Me.hoj_teiD.TabIndex = 226
        Me.hoj_teiD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(243, 512)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(34, 23)
        Me.Label118.TabIndex = 225
        Me.Label118.Text = "ピッチ"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'dh_pi
        '
        Me.dh_pi.Location = New System.Drawing.Point(240, 538)
        Me.dh_pi.Name = "dh_pi"
        Me.dh_pi.Size = New System.Drawing.Size(38, 19)
        Me.dh_pi.TabIndex = 224
        Me.dh_pi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(38, 522)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(41, 14)
        Me.Label117.TabIndex = 223
        Me.Label117.Text = "ﾀｲﾌﾟ"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_dh_typ
        '
        Me.Combo_dh_typ.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_dh_typ.FormattingEnabled = True
        Me.Combo_dh_typ.Location = New System.Drawing.Point(40, 539)
        Me.Combo_dh_typ.Name = "Combo_dh_typ"
        Me.Combo_dh_typ.Size = New System.Drawing.Size(52, 20)
        Me.Combo_dh_typ.TabIndex = 222
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(154, 513)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(37, 23)
        Me.Label113.TabIndex = 221
        Me.Label113.Text = "材種"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label114
        '
        Me.Label114.Location = New System.Drawing.Point(324, 512)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(40, 23)
        Me.Label114.TabIndex = 220
        Me.Label114.Text = "Y"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label115
        '
        Me.Label115.Location = New System.Drawing.Point(290, 512)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(34, 23)
        Me.Label115.TabIndex = 219
        Me.Label115.Text = "X"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(95, 513)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(41, 23)
        Me.Label116.TabIndex = 218
        Me.Label116.Text = "径"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_dh_za
        '
        Me.Combo_dh_za.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_dh_za.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_dh_za.FormattingEnabled = True
        Me.Combo_dh_za.Location = New System.Drawing.Point(141, 538)
        Me.Combo_dh_za.Name = "Combo_dh_za"
        Me.Combo_dh_za.Size = New System.Drawing.Size(86, 20)
        Me.Combo_dh_za.TabIndex = 217
        '
        'dh_yn
        '
        Me.dh_yn.Location = New System.Drawing.Point(327, 538)
        Me.dh_yn.Name = "dh_yn"
        Me.dh_yn.Size = New System.Drawing.Size(38, 19)
        Me.dh_yn.TabIndex = 216
        Me.dh_yn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dhk
        '
        Me.dhk.Location = New System.Drawing.Point(98, 539)
        Me.dhk.Name = "dhk"
        Me.dhk.Size = New System.Drawing.Size(39, 19)
        Me.dhk.TabIndex = 215
        Me.dhk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dh_xn
        '
        Me.dh_xn.Location = New System.Drawing.Point(287, 538)
        Me.dh_xn.Name = "dh_xn"
        Me.dh_xn.Size = New System.Drawing.Size(38, 19)
        Me.dh_xn.TabIndex = 214
        Me.dh_xn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(15, 492)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(79, 19)
        Me.Label112.TabIndex = 213
        Me.Label112.Text = "●ﾀﾞｲﾔHOOP"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label109
        '
        Me.Label109.ForeColor = System.Drawing.Color.Blue
        Me.Label109.Location = New System.Drawing.Point(198, 289)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(167, 19)
        Me.Label109.TabIndex = 212
        Me.Label109.Text = "←L1.L2.L3, 10d, mm, 圧接継手"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hoj_jnt
        '
        Me.hoj_jnt.Location = New System.Drawing.Point(124, 293)
        Me.hoj_jnt.Name = "hoj_jnt"
        Me.hoj_jnt.Size = New System.Drawing.Size(68, 19)
        Me.hoj_jnt.TabIndex = 211
        Me.hoj_jnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label108
        '
        Me.Label108.ForeColor = System.Drawing.Color.Blue
        Me.Label108.Location = New System.Drawing.Point(198, 313)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(128, 19)
        Me.Label108.TabIndex = 210
        Me.Label108.Text = "←L1.L2.L3, 10d, mm"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'hoj_teiU
        '
        Me.hoj_teiU.Location = New System.Drawing.Point(124, 317)
        Me.hoj_teiU.Name = "hoj_teiU"
        Me.hoj_teiU.Size = New System.Drawing.Size(68, 19)
        Me.hoj_teiU.TabIndex = 209
        Me.hoj_teiU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(214, 447)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(64, 33)
        Me.Label107.TabIndex = 208
        Me.Label107.Text = "最上階の　柱頭定着"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(214, 182)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(64, 33)
        Me.Label106.TabIndex = 207
        Me.Label106.Text = "最上階の　柱頭定着"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_sktp
        '
        Me.Combo_sktp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sktp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sktp.FormattingEnabled = True
        Me.Combo_sktp.Location = New System.Drawing.Point(279, 461)
        Me.Combo_sktp.Name = "Combo_sktp"
        Me.Combo_sktp.Size = New System.Drawing.Size(86, 20)
        Me.Combo_sktp.TabIndex = 206
        '
        'Combo_b2ktp
        '
        Me.Combo_b2ktp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_b2ktp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_b2ktp.FormattingEnabled = True
        Me.Combo_b2ktp.Location = New System.Drawing.Point(279, 191)
        Me.Combo_b2ktp.Name = "Combo_b2ktp"
        Me.Combo_b2ktp.Size = New System.Drawing.Size(86, 20)
        Me.Combo_b2ktp.TabIndex = 204
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(15, 12)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(66, 19)
        Me.Label105.TabIndex = 203
        Me.Label105.Text = "●第１主筋"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Combo_bktp
        '
        Me.Combo_bktp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bktp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bktp.FormattingEnabled = True
        Me.Combo_bktp.Location = New System.Drawing.Point(279, 54)
        Me.Combo_bktp.Name = "Combo_bktp"
        Me.Combo_bktp.Size = New System.Drawing.Size(86, 20)
        Me.Combo_bktp.TabIndex = 174
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(214, 40)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(64, 35)
        Me.Label66.TabIndex = 175
        Me.Label66.Text = "最上階の　柱頭定着"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(45, 437)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 19)
        Me.Label4.TabIndex = 202
        Me.Label4.Text = "芯鉄筋継手"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_sjtp
        '
        Me.Combo_sjtp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sjtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sjtp.FormattingEnabled = True
        Me.Combo_sjtp.Location = New System.Drawing.Point(125, 437)
        Me.Combo_sjtp.Name = "Combo_sjtp"
        Me.Combo_sjtp.Size = New System.Drawing.Size(86, 20)
        Me.Combo_sjtp.TabIndex = 201
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(45, 461)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(76, 19)
        Me.Label104.TabIndex = 200
        Me.Label104.Text = "芯鉄筋定着"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_sttp
        '
        Me.Combo_sttp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sttp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sttp.FormattingEnabled = True
        Me.Combo_sttp.Location = New System.Drawing.Point(125, 461)
        Me.Combo_sttp.Name = "Combo_sttp"
        Me.Combo_sttp.Size = New System.Drawing.Size(86, 20)
        Me.Combo_sttp.TabIndex = 199
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(138, 361)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(37, 23)
        Me.Label99.TabIndex = 198
        Me.Label99.Text = "材種"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(306, 361)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(43, 23)
        Me.Label100.TabIndex = 197
        Me.Label100.Text = "総本数"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(259, 361)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(40, 23)
        Me.Label101.TabIndex = 196
        Me.Label101.Text = "Y"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(225, 361)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(34, 23)
        Me.Label102.TabIndex = 195
        Me.Label102.Text = "X"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(79, 361)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(41, 23)
        Me.Label103.TabIndex = 194
        Me.Label103.Text = "径"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(12, 358)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(66, 19)
        Me.Label98.TabIndex = 193
        Me.Label98.Text = "●芯鉄筋"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label96
        '
        Me.Label96.Location = New System.Drawing.Point(52, 290)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(67, 19)
        Me.Label96.TabIndex = 192
        Me.Label96.Text = "補助筋継手"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(26, 314)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(93, 19)
        Me.Label97.TabIndex = 190
        Me.Label97.Text = "補助筋定着(上)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(55, 55)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(64, 19)
        Me.Label84.TabIndex = 168
        Me.Label84.Text = "主筋定着"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_bjtp
        '
        Me.Combo_bjtp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bjtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bjtp.FormattingEnabled = True
        Me.Combo_bjtp.Location = New System.Drawing.Point(125, 31)
        Me.Combo_bjtp.Name = "Combo_bjtp"
        Me.Combo_bjtp.Size = New System.Drawing.Size(86, 20)
        Me.Combo_bjtp.TabIndex = 165
        '
        'Combo_bttp
        '
        Me.Combo_bttp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bttp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bttp.FormattingEnabled = True
        Me.Combo_bttp.Location = New System.Drawing.Point(125, 55)
        Me.Combo_bttp.Name = "Combo_bttp"
        Me.Combo_bttp.Size = New System.Drawing.Size(86, 20)
        Me.Combo_bttp.TabIndex = 167
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(55, 28)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(64, 19)
        Me.Label70.TabIndex = 166
        Me.Label70.Text = "主筋継手"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label88
        '
        Me.Label88.Location = New System.Drawing.Point(45, 167)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(75, 19)
        Me.Label88.TabIndex = 188
        Me.Label88.Text = "第2主筋継手"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_b2jtp
        '
        Me.Combo_b2jtp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_b2jtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_b2jtp.FormattingEnabled = True
        Me.Combo_b2jtp.Location = New System.Drawing.Point(125, 167)
        Me.Combo_b2jtp.Name = "Combo_b2jtp"
        Me.Combo_b2jtp.Size = New System.Drawing.Size(86, 20)
        Me.Combo_b2jtp.TabIndex = 187
        '
        'Combo_b2_za
        '
        Me.Combo_b2_za.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_b2_za.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_b2_za.FormattingEnabled = True
        Me.Combo_b2_za.Location = New System.Drawing.Point(125, 141)
        Me.Combo_b2_za.Name = "Combo_b2_za"
        Me.Combo_b2_za.Size = New System.Drawing.Size(86, 20)
        Me.Combo_b2_za.TabIndex = 186
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(139, 125)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(37, 13)
        Me.Label89.TabIndex = 185
        Me.Label89.Text = "材種"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(306, 115)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(43, 23)
        Me.Label90.TabIndex = 184
        Me.Label90.Text = "総本数"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'b2an
        '
        Me.b2an.BackColor = System.Drawing.SystemColors.Control
        Me.b2an.Location = New System.Drawing.Point(306, 141)
        Me.b2an.Name = "b2an"
        Me.b2an.Size = New System.Drawing.Size(37, 19)
        Me.b2an.TabIndex = 183
        Me.b2an.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(260, 115)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(40, 23)
        Me.Label91.TabIndex = 182
        Me.Label91.Text = "Y"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(226, 115)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(34, 23)
        Me.Label93.TabIndex = 181
        Me.Label93.Text = "X"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(80, 125)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(41, 13)
        Me.Label94.TabIndex = 180
        Me.Label94.Text = "径"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'b2yn
        '
        Me.b2yn.Location = New System.Drawing.Point(262, 141)
        Me.b2yn.Name = "b2yn"
        Me.b2yn.Size = New System.Drawing.Size(38, 19)
        Me.b2yn.TabIndex = 179
        Me.b2yn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(9, 106)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(215, 19)
        Me.Label95.TabIndex = 178
        Me.Label95.Text = "●第２主筋　（第２主筋同士で連続）"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bk2
        '
        Me.bk2.Location = New System.Drawing.Point(82, 141)
        Me.bk2.Name = "bk2"
        Me.bk2.Size = New System.Drawing.Size(39, 19)
        Me.bk2.TabIndex = 177
        Me.bk2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'b2xn
        '
        Me.b2xn.Location = New System.Drawing.Point(222, 141)
        Me.b2xn.Name = "b2xn"
        Me.b2xn.Size = New System.Drawing.Size(38, 19)
        Me.b2xn.TabIndex = 176
        Me.b2xn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(43, 191)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(77, 19)
        Me.Label86.TabIndex = 175
        Me.Label86.Text = "第2主筋定着"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_b2ttp
        '
        Me.Combo_b2ttp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_b2ttp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_b2ttp.FormattingEnabled = True
        Me.Combo_b2ttp.Location = New System.Drawing.Point(125, 191)
        Me.Combo_b2ttp.Name = "Combo_b2ttp"
        Me.Combo_b2ttp.Size = New System.Drawing.Size(86, 20)
        Me.Combo_b2ttp.TabIndex = 174
        '
        'Combo_sn_za
        '
        Me.Combo_sn_za.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sn_za.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sn_za.FormattingEnabled = True
        Me.Combo_sn_za.Location = New System.Drawing.Point(125, 386)
        Me.Combo_sn_za.Name = "Combo_sn_za"
        Me.Combo_sn_za.Size = New System.Drawing.Size(86, 20)
        Me.Combo_sn_za.TabIndex = 173
        '
        'Combo_hj_za
        '
        Me.Combo_hj_za.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hj_za.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hj_za.FormattingEnabled = True
        Me.Combo_hj_za.Location = New System.Drawing.Point(125, 264)
        Me.Combo_hj_za.Name = "Combo_hj_za"
        Me.Combo_hj_za.Size = New System.Drawing.Size(86, 20)
        Me.Combo_hj_za.TabIndex = 172
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(139, 246)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(36, 15)
        Me.Label85.TabIndex = 170
        Me.Label85.Text = "材種"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'sn_an
        '
        Me.sn_an.BackColor = System.Drawing.SystemColors.Control
        Me.sn_an.Location = New System.Drawing.Point(306, 387)
        Me.sn_an.Name = "sn_an"
        Me.sn_an.Size = New System.Drawing.Size(37, 19)
        Me.sn_an.TabIndex = 164
        Me.sn_an.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(306, 238)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(43, 23)
        Me.Label83.TabIndex = 163
        Me.Label83.Text = "総本数"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hj_an
        '
        Me.hj_an.BackColor = System.Drawing.SystemColors.Control
        Me.hj_an.Location = New System.Drawing.Point(306, 264)
        Me.hj_an.Name = "hj_an"
        Me.hj_an.Size = New System.Drawing.Size(37, 19)
        Me.hj_an.TabIndex = 162
        Me.hj_an.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(164, 412)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 19)
        Me.Label42.TabIndex = 119
        Me.Label42.Text = "距離"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(260, 238)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(40, 23)
        Me.Label37.TabIndex = 118
        Me.Label37.Text = "Y"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(226, 238)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(34, 23)
        Me.Label39.TabIndex = 117
        Me.Label39.Text = "X"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(80, 246)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(40, 15)
        Me.Label41.TabIndex = 116
        Me.Label41.Text = "径"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'sn_ky
        '
        Me.sn_ky.Location = New System.Drawing.Point(262, 412)
        Me.sn_ky.Name = "sn_ky"
        Me.sn_ky.Size = New System.Drawing.Size(38, 19)
        Me.sn_ky.TabIndex = 115
        Me.sn_ky.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sn_kx
        '
        Me.sn_kx.Location = New System.Drawing.Point(222, 412)
        Me.sn_kx.Name = "sn_kx"
        Me.sn_kx.Size = New System.Drawing.Size(38, 19)
        Me.sn_kx.TabIndex = 114
        Me.sn_kx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sn_yn
        '
        Me.sn_yn.Location = New System.Drawing.Point(262, 387)
        Me.sn_yn.Name = "sn_yn"
        Me.sn_yn.Size = New System.Drawing.Size(38, 19)
        Me.sn_yn.TabIndex = 113
        Me.sn_yn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'snk
        '
        Me.snk.Location = New System.Drawing.Point(82, 387)
        Me.snk.Name = "snk"
        Me.snk.Size = New System.Drawing.Size(39, 19)
        Me.snk.TabIndex = 111
        Me.snk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sn_xn
        '
        Me.sn_xn.Location = New System.Drawing.Point(222, 387)
        Me.sn_xn.Name = "sn_xn"
        Me.sn_xn.Size = New System.Drawing.Size(38, 19)
        Me.sn_xn.TabIndex = 110
        Me.sn_xn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hj_yn
        '
        Me.hj_yn.Location = New System.Drawing.Point(262, 264)
        Me.hj_yn.Name = "hj_yn"
        Me.hj_yn.Size = New System.Drawing.Size(38, 19)
        Me.hj_yn.TabIndex = 109
        Me.hj_yn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 227)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(215, 19)
        Me.Label2.TabIndex = 108
        Me.Label2.Text = "●補助筋（SRCの腹筋を想定））"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'hjk
        '
        Me.hjk.Location = New System.Drawing.Point(82, 264)
        Me.hjk.Name = "hjk"
        Me.hjk.Size = New System.Drawing.Size(39, 19)
        Me.hjk.TabIndex = 107
        Me.hjk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hj_xn
        '
        Me.hj_xn.Location = New System.Drawing.Point(222, 264)
        Me.hj_xn.Name = "hj_xn"
        Me.hj_xn.Size = New System.Drawing.Size(38, 19)
        Me.hj_xn.TabIndex = 106
        Me.hj_xn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label132)
        Me.TabPage3.Controls.Add(Me.Bpl_lvl)
        Me.TabPage3.Controls.Add(Me.Label131)
        Me.TabPage3.Controls.Add(Me.Label130)
        Me.TabPage3.Controls.Add(Me.Label123)
        Me.TabPage3.Controls.Add(Me.Label111)
        Me.TabPage3.Controls.Add(Me.Label50)
        Me.TabPage3.Controls.Add(Me.Bpl_nam)
        Me.TabPage3.Controls.Add(Me.Label69)
        Me.TabPage3.Controls.Add(Me.Label68)
        Me.TabPage3.Controls.Add(Me.Combo_Src_Bas)
        Me.TabPage3.Controls.Add(Me.Label60)
        Me.TabPage3.Controls.Add(Me.cvy1)
        Me.TabPage3.Controls.Add(Me.sny1)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.zwy1)
        Me.TabPage3.Controls.Add(Me.zfy1)
        Me.TabPage3.Controls.Add(Me.bzy1)
        Me.TabPage3.Controls.Add(Me.zwx1)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.cvx1)
        Me.TabPage3.Controls.Add(Me.Label51)
        Me.TabPage3.Controls.Add(Me.snx1)
        Me.TabPage3.Controls.Add(Me.Label54)
        Me.TabPage3.Controls.Add(Me.zfx1)
        Me.TabPage3.Controls.Add(Me.Label55)
        Me.TabPage3.Controls.Add(Me.Label58)
        Me.TabPage3.Controls.Add(Me.bzx1)
        Me.TabPage3.Controls.Add(Me.cvy0)
        Me.TabPage3.Controls.Add(Me.sny0)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Controls.Add(Me.jty)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.zwy0)
        Me.TabPage3.Controls.Add(Me.zfy0)
        Me.TabPage3.Controls.Add(Me.bzy0)
        Me.TabPage3.Controls.Add(Me.jtl)
        Me.TabPage3.Controls.Add(Me.Label46)
        Me.TabPage3.Controls.Add(Me.Label49)
        Me.TabPage3.Controls.Add(Me.jtx)
        Me.TabPage3.Controls.Add(Me.Label47)
        Me.TabPage3.Controls.Add(Me.ss1)
        Me.TabPage3.Controls.Add(Me.Label52)
        Me.TabPage3.Controls.Add(Me.Combo_src_typ)
        Me.TabPage3.Controls.Add(Me.zwx0)
        Me.TabPage3.Controls.Add(Me.Label53)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.Label56)
        Me.TabPage3.Controls.Add(Me.cvx0)
        Me.TabPage3.Controls.Add(Me.Label57)
        Me.TabPage3.Controls.Add(Me.snx0)
        Me.TabPage3.Controls.Add(Me.Label59)
        Me.TabPage3.Controls.Add(Me.zfx0)
        Me.TabPage3.Controls.Add(Me.Label61)
        Me.TabPage3.Controls.Add(Me.Combo_ste_syu)
        Me.TabPage3.Controls.Add(Me.Label63)
        Me.TabPage3.Controls.Add(Me.ss0)
        Me.TabPage3.Controls.Add(Me.Label64)
        Me.TabPage3.Controls.Add(Me.bzx0)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(400, 571)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "鉄骨"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.ForeColor = System.Drawing.Color.Blue
        Me.Label132.Location = New System.Drawing.Point(273, 264)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(53, 12)
        Me.Label132.TabIndex = 334
        Me.Label132.Text = "←未使用"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Bpl_lvl
        '
        Me.Bpl_lvl.BackColor = System.Drawing.SystemColors.Window
        Me.Bpl_lvl.Location = New System.Drawing.Point(79, 496)
        Me.Bpl_lvl.Name = "Bpl_lvl"
        Me.Bpl_lvl.Size = New System.Drawing.Size(80, 19)
        Me.Bpl_lvl.TabIndex = 333
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.Red
        Me.Label131.Location = New System.Drawing.Point(30, 450)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(284, 12)
        Me.Label131.TabIndex = 332
        Me.Label131.Text = "※原則、階の認識のない柱への柱脚配置はしないこと"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(9, 493)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(69, 19)
        Me.Label130.TabIndex = 331
        Me.Label130.Text = "柱脚ﾚﾍﾞﾙ"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.ForeColor = System.Drawing.Color.Blue
        Me.Label123.Location = New System.Drawing.Point(165, 499)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(82, 12)
        Me.Label123.TabIndex = 330
        Me.Label123.Text = "※基準レベル±"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.ForeColor = System.Drawing.Color.Blue
        Me.Label111.Location = New System.Drawing.Point(91, 10)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(232, 12)
        Me.Label111.TabIndex = 329
        Me.Label111.Text = "※鉄骨は全断面のみ　　SRC T形,＋形摘要外"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(9, 466)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(69, 19)
        Me.Label50.TabIndex = 328
        Me.Label50.Text = "柱脚ﾘｽﾄ"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Bpl_nam
        '
        Me.Bpl_nam.BackColor = System.Drawing.SystemColors.Window
        Me.Bpl_nam.Location = New System.Drawing.Point(79, 467)
        Me.Bpl_nam.Name = "Bpl_nam"
        Me.Bpl_nam.Size = New System.Drawing.Size(80, 19)
        Me.Bpl_nam.TabIndex = 327
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(172, 151)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(156, 50)
        Me.Label69.TabIndex = 326
        Me.Label69.Text = "SRCの角形鋼管・鋼管は芯で鉄骨位置を定めてください。"
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(196, 412)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(53, 16)
        Me.Label68.TabIndex = 262
        Me.Label68.Text = "SRC柱脚"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_Src_Bas
        '
        Me.Combo_Src_Bas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Src_Bas.BackColor = System.Drawing.SystemColors.Control
        Me.Combo_Src_Bas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Src_Bas.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo_Src_Bas.FormattingEnabled = True
        Me.Combo_Src_Bas.Location = New System.Drawing.Point(255, 408)
        Me.Combo_Src_Bas.Name = "Combo_Src_Bas"
        Me.Combo_Src_Bas.Size = New System.Drawing.Size(67, 20)
        Me.Combo_Src_Bas.TabIndex = 261
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(3, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(69, 23)
        Me.Label60.TabIndex = 260
        Me.Label60.Text = "断面種類"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'cvy1
        '
        Me.cvy1.BackColor = System.Drawing.SystemColors.Control
        Me.cvy1.Location = New System.Drawing.Point(76, 413)
        Me.cvy1.Name = "cvy1"
        Me.cvy1.Size = New System.Drawing.Size(39, 19)
        Me.cvy1.TabIndex = 259
        Me.cvy1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sny1
        '
        Me.sny1.BackColor = System.Drawing.SystemColors.Control
        Me.sny1.Location = New System.Drawing.Point(117, 413)
        Me.sny1.Name = "sny1"
        Me.sny1.Size = New System.Drawing.Size(39, 19)
        Me.sny1.TabIndex = 258
        Me.sny1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(6, 413)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(58, 19)
        Me.Label38.TabIndex = 257
        Me.Label38.Text = "Y部材"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(6, 338)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(58, 19)
        Me.Label40.TabIndex = 256
        Me.Label40.Text = "母材(Y)"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'zwy1
        '
        Me.zwy1.BackColor = System.Drawing.SystemColors.Control
        Me.zwy1.Location = New System.Drawing.Point(266, 338)
        Me.zwy1.Name = "zwy1"
        Me.zwy1.Size = New System.Drawing.Size(59, 19)
        Me.zwy1.TabIndex = 255
        Me.zwy1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'zfy1
        '
        Me.zfy1.BackColor = System.Drawing.SystemColors.Control
        Me.zfy1.Location = New System.Drawing.Point(208, 338)
        Me.zfy1.Name = "zfy1"
        Me.zfy1.Size = New System.Drawing.Size(59, 19)
        Me.zfy1.TabIndex = 254
        Me.zfy1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bzy1
        '
        Me.bzy1.BackColor = System.Drawing.SystemColors.Control
        Me.bzy1.Location = New System.Drawing.Point(76, 338)
        Me.bzy1.Name = "bzy1"
        Me.bzy1.Size = New System.Drawing.Size(130, 19)
        Me.bzy1.TabIndex = 253
        '
        'zwx1
        '
        Me.zwx1.BackColor = System.Drawing.SystemColors.Control
        Me.zwx1.Location = New System.Drawing.Point(266, 319)
        Me.zwx1.Name = "zwx1"
        Me.zwx1.Size = New System.Drawing.Size(59, 19)
        Me.zwx1.TabIndex = 252
        Me.zwx1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(271, 304)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(57, 13)
        Me.Label43.TabIndex = 251
        Me.Label43.Text = "ｳｪｯﾌﾞ"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(120, 376)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(36, 13)
        Me.Label48.TabIndex = 250
        Me.Label48.Text = "芯"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cvx1
        '
        Me.cvx1.BackColor = System.Drawing.SystemColors.Control
        Me.cvx1.Location = New System.Drawing.Point(76, 394)
        Me.cvx1.Name = "cvx1"
        Me.cvx1.Size = New System.Drawing.Size(39, 19)
        Me.cvx1.TabIndex = 249
        Me.cvx1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(78, 376)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 13)
        Me.Label51.TabIndex = 248
        Me.Label51.Text = "被り"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'snx1
        '
        Me.snx1.BackColor = System.Drawing.SystemColors.Control
        Me.snx1.Location = New System.Drawing.Point(117, 394)
        Me.snx1.Name = "snx1"
        Me.snx1.Size = New System.Drawing.Size(39, 19)
        Me.snx1.TabIndex = 247
        Me.snx1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(6, 394)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(58, 19)
        Me.Label54.TabIndex = 246
        Me.Label54.Text = "X部材"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'zfx1
        '
        Me.zfx1.BackColor = System.Drawing.SystemColors.Control
        Me.zfx1.Location = New System.Drawing.Point(208, 319)
        Me.zfx1.Name = "zfx1"
        Me.zfx1.Size = New System.Drawing.Size(59, 19)
        Me.zfx1.TabIndex = 245
        Me.zfx1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(210, 304)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(57, 13)
        Me.Label55.TabIndex = 244
        Me.Label55.Text = "ﾌﾗﾝｼﾞ"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(6, 319)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(58, 19)
        Me.Label58.TabIndex = 243
        Me.Label58.Text = "母材(X)"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'bzx1
        '
        Me.bzx1.BackColor = System.Drawing.SystemColors.Control
        Me.bzx1.Location = New System.Drawing.Point(76, 319)
        Me.bzx1.Name = "bzx1"
        Me.bzx1.Size = New System.Drawing.Size(130, 19)
        Me.bzx1.TabIndex = 242
        '
        'cvy0
        '
        Me.cvy0.BackColor = System.Drawing.SystemColors.Control
        Me.cvy0.Location = New System.Drawing.Point(76, 182)
        Me.cvy0.Name = "cvy0"
        Me.cvy0.Size = New System.Drawing.Size(39, 19)
        Me.cvy0.TabIndex = 241
        Me.cvy0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sny0
        '
        Me.sny0.BackColor = System.Drawing.SystemColors.Control
        Me.sny0.Location = New System.Drawing.Point(117, 182)
        Me.sny0.Name = "sny0"
        Me.sny0.Size = New System.Drawing.Size(39, 19)
        Me.sny0.TabIndex = 240
        Me.sny0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(6, 186)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(58, 15)
        Me.Label45.TabIndex = 239
        Me.Label45.Text = "Y部材"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'jty
        '
        Me.jty.BackColor = System.Drawing.SystemColors.Control
        Me.jty.Location = New System.Drawing.Point(174, 257)
        Me.jty.Name = "jty"
        Me.jty.Size = New System.Drawing.Size(93, 19)
        Me.jty.TabIndex = 236
        Me.jty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(6, 111)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(58, 15)
        Me.Label34.TabIndex = 235
        Me.Label34.Text = "母材(Y)"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'zwy0
        '
        Me.zwy0.Location = New System.Drawing.Point(266, 107)
        Me.zwy0.Name = "zwy0"
        Me.zwy0.Size = New System.Drawing.Size(59, 19)
        Me.zwy0.TabIndex = 234
        Me.zwy0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'zfy0
        '
        Me.zfy0.Location = New System.Drawing.Point(208, 107)
        Me.zfy0.Name = "zfy0"
        Me.zfy0.Size = New System.Drawing.Size(59, 19)
        Me.zfy0.TabIndex = 233
        Me.zfy0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bzy0
        '
        Me.bzy0.Location = New System.Drawing.Point(76, 107)
        Me.bzy0.Name = "bzy0"
        Me.bzy0.Size = New System.Drawing.Size(130, 19)
        Me.bzy0.TabIndex = 231
        '
        'jtl
        '
        Me.jtl.Location = New System.Drawing.Point(270, 235)
        Me.jtl.Name = "jtl"
        Me.jtl.Size = New System.Drawing.Size(59, 19)
        Me.jtl.TabIndex = 230
        Me.jtl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(272, 210)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(56, 21)
        Me.Label46.TabIndex = 229
        Me.Label46.Text = "距離"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(193, 210)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(47, 21)
        Me.Label49.TabIndex = 228
        Me.Label49.Text = "継手"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'jtx
        '
        Me.jtx.BackColor = System.Drawing.SystemColors.Window
        Me.jtx.Location = New System.Drawing.Point(174, 235)
        Me.jtx.Name = "jtx"
        Me.jtx.Size = New System.Drawing.Size(94, 19)
        Me.jtx.TabIndex = 227
        Me.jtx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(24, 294)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(37, 16)
        Me.Label47.TabIndex = 213
        Me.Label47.Text = "位　置"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ss1
        '
        Me.ss1.BackColor = System.Drawing.SystemColors.Control
        Me.ss1.Location = New System.Drawing.Point(76, 294)
        Me.ss1.Name = "ss1"
        Me.ss1.Size = New System.Drawing.Size(50, 19)
        Me.ss1.TabIndex = 212
        Me.ss1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(187, 31)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(53, 16)
        Me.Label52.TabIndex = 207
        Me.Label52.Text = "SRC向き"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_src_typ
        '
        Me.Combo_src_typ.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_src_typ.BackColor = System.Drawing.SystemColors.Control
        Me.Combo_src_typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_src_typ.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo_src_typ.FormattingEnabled = True
        Me.Combo_src_typ.Location = New System.Drawing.Point(246, 27)
        Me.Combo_src_typ.Name = "Combo_src_typ"
        Me.Combo_src_typ.Size = New System.Drawing.Size(63, 24)
        Me.Combo_src_typ.TabIndex = 206
        '
        'zwx0
        '
        Me.zwx0.Location = New System.Drawing.Point(266, 88)
        Me.zwx0.Name = "zwx0"
        Me.zwx0.Size = New System.Drawing.Size(59, 19)
        Me.zwx0.TabIndex = 205
        Me.zwx0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(271, 63)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(57, 23)
        Me.Label53.TabIndex = 204
        Me.Label53.Text = "ｳｪｯﾌﾞ"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Location = New System.Drawing.Point(13, 243)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(283, 1)
        Me.Label20.TabIndex = 203
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Location = New System.Drawing.Point(132, 239)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(135, 0)
        Me.Label22.TabIndex = 202
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(120, 135)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(36, 23)
        Me.Label56.TabIndex = 165
        Me.Label56.Text = "芯"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cvx0
        '
        Me.cvx0.BackColor = System.Drawing.SystemColors.Control
        Me.cvx0.Location = New System.Drawing.Point(76, 163)
        Me.cvx0.Name = "cvx0"
        Me.cvx0.Size = New System.Drawing.Size(39, 19)
        Me.cvx0.TabIndex = 163
        Me.cvx0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(78, 135)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(41, 23)
        Me.Label57.TabIndex = 162
        Me.Label57.Text = "被り"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'snx0
        '
        Me.snx0.BackColor = System.Drawing.SystemColors.Control
        Me.snx0.Location = New System.Drawing.Point(117, 163)
        Me.snx0.Name = "snx0"
        Me.snx0.Size = New System.Drawing.Size(39, 19)
        Me.snx0.TabIndex = 160
        Me.snx0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(6, 167)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(58, 15)
        Me.Label59.TabIndex = 158
        Me.Label59.Text = "X部材"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'zfx0
        '
        Me.zfx0.Location = New System.Drawing.Point(208, 88)
        Me.zfx0.Name = "zfx0"
        Me.zfx0.Size = New System.Drawing.Size(59, 19)
        Me.zfx0.TabIndex = 156
        Me.zfx0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(210, 63)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(57, 23)
        Me.Label61.TabIndex = 155
        Me.Label61.Text = "ﾌﾗﾝｼﾞ"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_ste_syu
        '
        Me.Combo_ste_syu.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_ste_syu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ste_syu.FormattingEnabled = True
        Me.Combo_ste_syu.Location = New System.Drawing.Point(78, 27)
        Me.Combo_ste_syu.Name = "Combo_ste_syu"
        Me.Combo_ste_syu.Size = New System.Drawing.Size(94, 20)
        Me.Combo_ste_syu.TabIndex = 153
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(24, 67)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(37, 15)
        Me.Label63.TabIndex = 152
        Me.Label63.Text = "位　置"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ss0
        '
        Me.ss0.BackColor = System.Drawing.SystemColors.Control
        Me.ss0.Location = New System.Drawing.Point(76, 63)
        Me.ss0.Name = "ss0"
        Me.ss0.Size = New System.Drawing.Size(50, 19)
        Me.ss0.TabIndex = 151
        Me.ss0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(6, 92)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(58, 15)
        Me.Label64.TabIndex = 150
        Me.Label64.Text = "母材(X)"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'bzx0
        '
        Me.bzx0.Location = New System.Drawing.Point(76, 88)
        Me.bzx0.Name = "bzx0"
        Me.bzx0.Size = New System.Drawing.Size(130, 19)
        Me.bzx0.TabIndex = 148
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label73)
        Me.TabPage4.Controls.Add(Me.CwakR)
        Me.TabPage4.Controls.Add(Me.Label74)
        Me.TabPage4.Controls.Add(Me.Label75)
        Me.TabPage4.Controls.Add(Me.Cwak)
        Me.TabPage4.Controls.Add(Me.Label76)
        Me.TabPage4.Controls.Add(Me.Ccon)
        Me.TabPage4.Controls.Add(Me.Label72)
        Me.TabPage4.Controls.Add(Me.FwakR)
        Me.TabPage4.Controls.Add(Me.Label92)
        Me.TabPage4.Controls.Add(Me.Label87)
        Me.TabPage4.Controls.Add(Me.Fwak)
        Me.TabPage4.Controls.Add(Me.Label71)
        Me.TabPage4.Controls.Add(Me.Fcon)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(400, 571)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "使用材料"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.SystemColors.Control
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(20, 203)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label73.Size = New System.Drawing.Size(73, 12)
        Me.Label73.TabIndex = 235
        Me.Label73.Text = "●型枠(円柱)"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CwakR
        '
        Me.CwakR.Location = New System.Drawing.Point(94, 200)
        Me.CwakR.Name = "CwakR"
        Me.CwakR.Size = New System.Drawing.Size(242, 19)
        Me.CwakR.TabIndex = 234
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.SystemColors.Control
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(9, 130)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label74.Size = New System.Drawing.Size(53, 12)
        Me.Label74.TabIndex = 233
        Me.Label74.Text = "◎上部柱"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.SystemColors.Control
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(20, 178)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(65, 12)
        Me.Label75.TabIndex = 232
        Me.Label75.Text = "●型枠材料"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cwak
        '
        Me.Cwak.Location = New System.Drawing.Point(94, 175)
        Me.Cwak.Name = "Cwak"
        Me.Cwak.Size = New System.Drawing.Size(242, 19)
        Me.Cwak.TabIndex = 231
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.SystemColors.Control
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(20, 153)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(66, 12)
        Me.Label76.TabIndex = 230
        Me.Label76.Text = "●ｺﾝｸﾘ材料"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ccon
        '
        Me.Ccon.Location = New System.Drawing.Point(94, 150)
        Me.Ccon.Name = "Ccon"
        Me.Ccon.Size = New System.Drawing.Size(242, 19)
        Me.Ccon.TabIndex = 229
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.SystemColors.Control
        Me.Label72.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(20, 93)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label72.Size = New System.Drawing.Size(73, 12)
        Me.Label72.TabIndex = 228
        Me.Label72.Text = "●型枠(円柱)"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FwakR
        '
        Me.FwakR.Location = New System.Drawing.Point(94, 90)
        Me.FwakR.Name = "FwakR"
        Me.FwakR.Size = New System.Drawing.Size(242, 19)
        Me.FwakR.TabIndex = 227
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.SystemColors.Control
        Me.Label92.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label92.Location = New System.Drawing.Point(9, 20)
        Me.Label92.Name = "Label92"
        Me.Label92.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label92.Size = New System.Drawing.Size(53, 12)
        Me.Label92.TabIndex = 226
        Me.Label92.Text = "◎基礎柱"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.SystemColors.Control
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(20, 68)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(65, 12)
        Me.Label87.TabIndex = 225
        Me.Label87.Text = "●型枠材料"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Fwak
        '
        Me.Fwak.Location = New System.Drawing.Point(94, 65)
        Me.Fwak.Name = "Fwak"
        Me.Fwak.Size = New System.Drawing.Size(242, 19)
        Me.Fwak.TabIndex = 224
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.SystemColors.Control
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(20, 43)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label71.Size = New System.Drawing.Size(66, 12)
        Me.Label71.TabIndex = 223
        Me.Label71.Text = "●ｺﾝｸﾘ材料"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Fcon
        '
        Me.Fcon.Location = New System.Drawing.Point(94, 40)
        Me.Fcon.Name = "Fcon"
        Me.Fcon.Size = New System.Drawing.Size(242, 19)
        Me.Fcon.TabIndex = 222
        '
        'List_no
        '
        Me.List_no.BackColor = System.Drawing.SystemColors.Window
        Me.List_no.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_no.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_no.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_no.ItemHeight = 12
        Me.List_no.Location = New System.Drawing.Point(13, 35)
        Me.List_no.Name = "List_no"
        Me.List_no.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_no.Size = New System.Drawing.Size(343, 628)
        Me.List_no.Sorted = True
        Me.List_no.TabIndex = 103
        '
        'Copy_fu
        '
        Me.Copy_fu.AcceptsReturn = True
        Me.Copy_fu.BackColor = System.Drawing.SystemColors.Window
        Me.Copy_fu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Copy_fu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Copy_fu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Copy_fu.Location = New System.Drawing.Point(472, 29)
        Me.Copy_fu.MaxLength = 0
        Me.Copy_fu.Name = "Copy_fu"
        Me.Copy_fu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Copy_fu.Size = New System.Drawing.Size(57, 19)
        Me.Copy_fu.TabIndex = 105
        Me.Copy_fu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(13, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(193, 17)
        Me.Label15.TabIndex = 108
        Me.Label15.Text = "    符 号"
        '
        'Pict1
        '
        Me.Pict1.BackColor = System.Drawing.SystemColors.Window
        Me.Pict1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pict1.Location = New System.Drawing.Point(776, 89)
        Me.Pict1.Name = "Pict1"
        Me.Pict1.Size = New System.Drawing.Size(186, 563)
        Me.Pict1.TabIndex = 109
        Me.Pict1.TabStop = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(392, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(65, 18)
        Me.Label13.TabIndex = 107
        Me.Label13.Text = "符号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(466, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(70, 17)
        Me.Label1.TabIndex = 106
        Me.Label1.Text = "Copy元符号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem, Me.貼付けToolStripMenuItem, Me.ToolStripMenuItem1, Me.削除ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(108, 76)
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
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(542, 7)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(35, 20)
        Me.Label62.TabIndex = 120
        Me.Label62.Text = "階"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(588, 7)
        Me.Label65.Name = "Label65"
        Me.Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label65.Size = New System.Drawing.Size(55, 18)
        Me.Label65.TabIndex = 119
        Me.Label65.Text = "符号"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kai
        '
        Me.kai.AcceptsReturn = True
        Me.kai.BackColor = System.Drawing.SystemColors.Window
        Me.kai.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.kai.ForeColor = System.Drawing.SystemColors.WindowText
        Me.kai.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.kai.Location = New System.Drawing.Point(538, 28)
        Me.kai.MaxLength = 0
        Me.kai.Name = "kai"
        Me.kai.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.kai.Size = New System.Drawing.Size(39, 19)
        Me.kai.TabIndex = 118
        Me.kai.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fug
        '
        Me.fug.AcceptsReturn = True
        Me.fug.BackColor = System.Drawing.SystemColors.Window
        Me.fug.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.fug.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fug.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.fug.Location = New System.Drawing.Point(588, 28)
        Me.fug.MaxLength = 0
        Me.fug.Name = "fug"
        Me.fug.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fug.Size = New System.Drawing.Size(56, 19)
        Me.fug.TabIndex = 117
        Me.fug.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_Koz
        '
        Me.Combo_Koz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Koz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Koz.FormattingEnabled = True
        Me.Combo_Koz.Location = New System.Drawing.Point(662, 27)
        Me.Combo_Koz.Name = "Combo_Koz"
        Me.Combo_Koz.Size = New System.Drawing.Size(81, 20)
        Me.Combo_Koz.TabIndex = 122
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.SystemColors.Control
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(667, 7)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label67.Size = New System.Drawing.Size(46, 17)
        Me.Label67.TabIndex = 121
        Me.Label67.Text = "構造"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Bui
        '
        Me.Combo_Bui.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Bui.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Bui.FormattingEnabled = True
        Me.Combo_Bui.Location = New System.Drawing.Point(758, 27)
        Me.Combo_Bui.Name = "Combo_Bui"
        Me.Combo_Bui.Size = New System.Drawing.Size(81, 20)
        Me.Combo_Bui.TabIndex = 124
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.SystemColors.Control
        Me.Label119.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label119.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label119.Location = New System.Drawing.Point(763, 7)
        Me.Label119.Name = "Label119"
        Me.Label119.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label119.Size = New System.Drawing.Size(46, 17)
        Me.Label119.TabIndex = 123
        Me.Label119.Text = "部位"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_dammy
        '
        Me.Combo_dammy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_dammy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_dammy.FormattingEnabled = True
        Me.Combo_dammy.Location = New System.Drawing.Point(845, 27)
        Me.Combo_dammy.Name = "Combo_dammy"
        Me.Combo_dammy.Size = New System.Drawing.Size(104, 20)
        Me.Combo_dammy.TabIndex = 134
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(854, 11)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(55, 12)
        Me.Label44.TabIndex = 133
        Me.Label44.Text = "ダミー部材"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Col_Ele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1133, 684)
        Me.Controls.Add(Me.Combo_dammy)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Combo_Bui)
        Me.Controls.Add(Me.Label119)
        Me.Controls.Add(Me.Combo_Koz)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.kai)
        Me.Controls.Add(Me.fug)
        Me.Controls.Add(Me.List_no)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ListBox_mas)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Combo_master)
        Me.Controls.Add(Me.bfu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Pict1)
        Me.Controls.Add(Me.Copy_fu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Col_Ele"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "柱リスト"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
