Partial Class Form_Fnd_Ele
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Fnd_Ele))
        Me.Combo_Ktyp = New System.Windows.Forms.ComboBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.ListBox_mas = New System.Windows.Forms.ListBox
        Me.List_no = New System.Windows.Forms.ListBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.gll = New System.Windows.Forms.TextBox
        Me.Combo_hzz = New System.Windows.Forms.ComboBox
        Me.Combo_hzy = New System.Windows.Forms.ComboBox
        Me.Combo_hzx = New System.Windows.Forms.ComboBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.Combo_bzy = New System.Windows.Forms.ComboBox
        Me.Combo_bzx = New System.Windows.Forms.ComboBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Combo_Bhou = New System.Windows.Forms.ComboBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.btu = New System.Windows.Forms.TextBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.btr = New System.Windows.Forms.TextBox
        Me.btd = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.btl = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.fdb = New System.Windows.Forms.TextBox
        Me.fdf = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.fdk = New System.Windows.Forms.TextBox
        Me.fds = New System.Windows.Forms.TextBox
        Me.hpz = New System.Windows.Forms.TextBox
        Me.hkz = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.hnz = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.ked = New System.Windows.Forms.TextBox
        Me.keu = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.kel = New System.Windows.Forms.TextBox
        Me.ker = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.kpx = New System.Windows.Forms.TextBox
        Me.kpy = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.flx = New System.Windows.Forms.TextBox
        Me.fly = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.kcv = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.hpy = New System.Windows.Forms.TextBox
        Me.hky = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.hny = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.hpx = New System.Windows.Forms.TextBox
        Me.hkx = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.hnx = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.bpy = New System.Windows.Forms.TextBox
        Me.bky = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.bny = New System.Windows.Forms.TextBox
        Me.Combo_Ftyp = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.bpx = New System.Windows.Forms.TextBox
        Me.bkx = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.bnx = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Knam = New System.Windows.Forms.TextBox
        Me.kku = New System.Windows.Forms.TextBox
        Me.k_n = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.cdx = New System.Windows.Forms.TextBox
        Me.cdy = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.thop = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.cex = New System.Windows.Forms.TextBox
        Me.cey = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.c_h = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Combo_Ctyp = New System.Windows.Forms.ComboBox
        Me.Cnam = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.Combo_rap = New System.Windows.Forms.ComboBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.kai = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.Combo_Cig = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.dew = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.sai = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.stc = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Rwak = New System.Windows.Forms.TextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.Rcon = New System.Windows.Forms.TextBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.Cwak = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.Ccon = New System.Windows.Forms.TextBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.Fwak = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Fcon = New System.Windows.Forms.TextBox
        Me.bfu = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Pict1 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Copy_fu = New System.Windows.Forms.TextBox
        Me.sfu = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.基礎リスト図ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.TextBox24 = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.TextBox25 = New System.Windows.Forms.TextBox
        Me.TextBox26 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.TextBox27 = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.TextBox28 = New System.Windows.Forms.TextBox
        Me.TextBox29 = New System.Windows.Forms.TextBox
        Me.TextBox30 = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.TextBox31 = New System.Windows.Forms.TextBox
        Me.Combo_dammy = New System.Windows.Forms.ComboBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Combo_Ktyp
        '
        Me.Combo_Ktyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Ktyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Ktyp.FormattingEnabled = True
        Me.Combo_Ktyp.Location = New System.Drawing.Point(540, 37)
        Me.Combo_Ktyp.Name = "Combo_Ktyp"
        Me.Combo_Ktyp.Size = New System.Drawing.Size(104, 20)
        Me.Combo_Ktyp.TabIndex = 130
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(538, 21)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(95, 12)
        Me.Label50.TabIndex = 129
        Me.Label50.Text = "杭基礎/直接基礎"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox_mas
        '
        Me.ListBox_mas.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox_mas.FormattingEnabled = True
        Me.ListBox_mas.ItemHeight = 12
        Me.ListBox_mas.Location = New System.Drawing.Point(964, 128)
        Me.ListBox_mas.Name = "ListBox_mas"
        Me.ListBox_mas.Size = New System.Drawing.Size(155, 448)
        Me.ListBox_mas.TabIndex = 124
        '
        'List_no
        '
        Me.List_no.BackColor = System.Drawing.SystemColors.Window
        Me.List_no.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_no.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_no.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_no.ItemHeight = 12
        Me.List_no.Location = New System.Drawing.Point(24, 33)
        Me.List_no.Name = "List_no"
        Me.List_no.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_no.Size = New System.Drawing.Size(247, 556)
        Me.List_no.Sorted = True
        Me.List_no.TabIndex = 111
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(296, 74)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(451, 515)
        Me.TabControl1.TabIndex = 119
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label104)
        Me.TabPage1.Controls.Add(Me.Label101)
        Me.TabPage1.Controls.Add(Me.Label100)
        Me.TabPage1.Controls.Add(Me.gll)
        Me.TabPage1.Controls.Add(Me.Combo_hzz)
        Me.TabPage1.Controls.Add(Me.Combo_hzy)
        Me.TabPage1.Controls.Add(Me.Combo_hzx)
        Me.TabPage1.Controls.Add(Me.Label99)
        Me.TabPage1.Controls.Add(Me.Combo_bzy)
        Me.TabPage1.Controls.Add(Me.Combo_bzx)
        Me.TabPage1.Controls.Add(Me.Label98)
        Me.TabPage1.Controls.Add(Me.Label85)
        Me.TabPage1.Controls.Add(Me.Combo_Bhou)
        Me.TabPage1.Controls.Add(Me.Label83)
        Me.TabPage1.Controls.Add(Me.Label84)
        Me.TabPage1.Controls.Add(Me.Label81)
        Me.TabPage1.Controls.Add(Me.Label82)
        Me.TabPage1.Controls.Add(Me.btu)
        Me.TabPage1.Controls.Add(Me.Label80)
        Me.TabPage1.Controls.Add(Me.btr)
        Me.TabPage1.Controls.Add(Me.btd)
        Me.TabPage1.Controls.Add(Me.Label79)
        Me.TabPage1.Controls.Add(Me.btl)
        Me.TabPage1.Controls.Add(Me.Label78)
        Me.TabPage1.Controls.Add(Me.Label70)
        Me.TabPage1.Controls.Add(Me.Label71)
        Me.TabPage1.Controls.Add(Me.fdb)
        Me.TabPage1.Controls.Add(Me.fdf)
        Me.TabPage1.Controls.Add(Me.Label72)
        Me.TabPage1.Controls.Add(Me.Label73)
        Me.TabPage1.Controls.Add(Me.fdk)
        Me.TabPage1.Controls.Add(Me.fds)
        Me.TabPage1.Controls.Add(Me.hpz)
        Me.TabPage1.Controls.Add(Me.hkz)
        Me.TabPage1.Controls.Add(Me.Label68)
        Me.TabPage1.Controls.Add(Me.hnz)
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.TabPage1.Controls.Add(Me.Label65)
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.TabPage1.Controls.Add(Me.ked)
        Me.TabPage1.Controls.Add(Me.keu)
        Me.TabPage1.Controls.Add(Me.Label63)
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.TabPage1.Controls.Add(Me.kel)
        Me.TabPage1.Controls.Add(Me.ker)
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.TabPage1.Controls.Add(Me.Label62)
        Me.TabPage1.Controls.Add(Me.kpx)
        Me.TabPage1.Controls.Add(Me.kpy)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.flx)
        Me.TabPage1.Controls.Add(Me.fly)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.kcv)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.hpy)
        Me.TabPage1.Controls.Add(Me.hky)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.hny)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.hpx)
        Me.TabPage1.Controls.Add(Me.hkx)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.hnx)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.bpy)
        Me.TabPage1.Controls.Add(Me.bky)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.bny)
        Me.TabPage1.Controls.Add(Me.Combo_Ftyp)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.bpx)
        Me.TabPage1.Controls.Add(Me.bkx)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.bnx)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Knam)
        Me.TabPage1.Controls.Add(Me.kku)
        Me.TabPage1.Controls.Add(Me.k_n)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(443, 489)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "フーチング"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(255, 235)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(66, 12)
        Me.Label104.TabIndex = 215
        Me.Label104.Text = "↓方向ﾌﾟﾗｽ"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(318, 221)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(69, 12)
        Me.Label101.TabIndex = 214
        Me.Label101.Text = "基準層からの"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(264, 221)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(43, 12)
        Me.Label100.TabIndex = 213
        Me.Label100.Text = "GL下端"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'gll
        '
        Me.gll.Location = New System.Drawing.Point(260, 252)
        Me.gll.Name = "gll"
        Me.gll.Size = New System.Drawing.Size(50, 19)
        Me.gll.TabIndex = 212
        Me.gll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_hzz
        '
        Me.Combo_hzz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hzz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hzz.FormattingEnabled = True
        Me.Combo_hzz.Location = New System.Drawing.Point(205, 445)
        Me.Combo_hzz.Name = "Combo_hzz"
        Me.Combo_hzz.Size = New System.Drawing.Size(68, 20)
        Me.Combo_hzz.TabIndex = 211
        '
        'Combo_hzy
        '
        Me.Combo_hzy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hzy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hzy.FormattingEnabled = True
        Me.Combo_hzy.Location = New System.Drawing.Point(205, 425)
        Me.Combo_hzy.Name = "Combo_hzy"
        Me.Combo_hzy.Size = New System.Drawing.Size(68, 20)
        Me.Combo_hzy.TabIndex = 210
        '
        'Combo_hzx
        '
        Me.Combo_hzx.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hzx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hzx.FormattingEnabled = True
        Me.Combo_hzx.Location = New System.Drawing.Point(205, 405)
        Me.Combo_hzx.Name = "Combo_hzx"
        Me.Combo_hzx.Size = New System.Drawing.Size(68, 20)
        Me.Combo_hzx.TabIndex = 209
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(222, 388)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(29, 12)
        Me.Label99.TabIndex = 208
        Me.Label99.Text = "材種"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_bzy
        '
        Me.Combo_bzy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bzy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bzy.FormattingEnabled = True
        Me.Combo_bzy.Location = New System.Drawing.Point(205, 328)
        Me.Combo_bzy.Name = "Combo_bzy"
        Me.Combo_bzy.Size = New System.Drawing.Size(68, 20)
        Me.Combo_bzy.TabIndex = 207
        '
        'Combo_bzx
        '
        Me.Combo_bzx.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_bzx.BackColor = System.Drawing.SystemColors.Window
        Me.Combo_bzx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_bzx.FormattingEnabled = True
        Me.Combo_bzx.Location = New System.Drawing.Point(205, 308)
        Me.Combo_bzx.Name = "Combo_bzx"
        Me.Combo_bzx.Size = New System.Drawing.Size(68, 20)
        Me.Combo_bzx.TabIndex = 206
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(222, 291)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(29, 12)
        Me.Label98.TabIndex = 205
        Me.Label98.Text = "材種"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(302, 389)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(114, 12)
        Me.Label85.TabIndex = 204
        Me.Label85.Text = "外側となる鉄筋の方向"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_Bhou
        '
        Me.Combo_Bhou.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Bhou.BackColor = System.Drawing.SystemColors.Menu
        Me.Combo_Bhou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Bhou.FormattingEnabled = True
        Me.Combo_Bhou.Location = New System.Drawing.Point(302, 405)
        Me.Combo_Bhou.Name = "Combo_Bhou"
        Me.Combo_Bhou.Size = New System.Drawing.Size(62, 20)
        Me.Combo_Bhou.TabIndex = 203
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(352, 331)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(13, 12)
        Me.Label83.TabIndex = 202
        Me.Label83.Text = "U"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(352, 308)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(13, 12)
        Me.Label84.TabIndex = 201
        Me.Label84.Text = "R"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(289, 331)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(13, 12)
        Me.Label81.TabIndex = 200
        Me.Label81.Text = "D"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(289, 308)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(11, 12)
        Me.Label82.TabIndex = 199
        Me.Label82.Text = "L"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btu
        '
        Me.btu.Location = New System.Drawing.Point(366, 328)
        Me.btu.Name = "btu"
        Me.btu.Size = New System.Drawing.Size(34, 19)
        Me.btu.TabIndex = 198
        Me.btu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(371, 291)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(29, 12)
        Me.Label80.TabIndex = 197
        Me.Label80.Text = "立上"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'btr
        '
        Me.btr.Location = New System.Drawing.Point(366, 308)
        Me.btr.Name = "btr"
        Me.btr.Size = New System.Drawing.Size(34, 19)
        Me.btr.TabIndex = 196
        Me.btr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btd
        '
        Me.btd.Location = New System.Drawing.Point(303, 328)
        Me.btd.Name = "btd"
        Me.btd.Size = New System.Drawing.Size(34, 19)
        Me.btd.TabIndex = 195
        Me.btd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(307, 291)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(29, 12)
        Me.Label79.TabIndex = 194
        Me.Label79.Text = "立上"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'btl
        '
        Me.btl.Location = New System.Drawing.Point(303, 308)
        Me.btl.Name = "btl"
        Me.btl.Size = New System.Drawing.Size(34, 19)
        Me.btl.TabIndex = 193
        Me.btl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.SystemColors.Control
        Me.Label78.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(19, 32)
        Me.Label78.Name = "Label78"
        Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label78.Size = New System.Drawing.Size(53, 12)
        Me.Label78.TabIndex = 192
        Me.Label78.Text = "●杭形状"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(208, 235)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(37, 12)
        Me.Label70.TabIndex = 191
        Me.Label70.Text = "B形厚"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(318, 235)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(110, 12)
        Me.Label71.TabIndex = 190
        Me.Label71.Text = "下端ﾚﾍﾞﾙ(自動計算)"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'fdb
        '
        Me.fdb.Location = New System.Drawing.Point(204, 252)
        Me.fdb.Name = "fdb"
        Me.fdb.Size = New System.Drawing.Size(50, 19)
        Me.fdb.TabIndex = 189
        Me.fdb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fdf
        '
        Me.fdf.BackColor = System.Drawing.SystemColors.Window
        Me.fdf.Location = New System.Drawing.Point(313, 252)
        Me.fdf.Name = "fdf"
        Me.fdf.Size = New System.Drawing.Size(50, 19)
        Me.fdf.TabIndex = 188
        Me.fdf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(98, 235)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(41, 12)
        Me.Label72.TabIndex = 187
        Me.Label72.Text = "基端厚"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(150, 235)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(41, 12)
        Me.Label73.TabIndex = 186
        Me.Label73.Text = "先端厚"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'fdk
        '
        Me.fdk.Location = New System.Drawing.Point(90, 252)
        Me.fdk.Name = "fdk"
        Me.fdk.Size = New System.Drawing.Size(50, 19)
        Me.fdk.TabIndex = 185
        Me.fdk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fds
        '
        Me.fds.Location = New System.Drawing.Point(144, 252)
        Me.fds.Name = "fds"
        Me.fds.Size = New System.Drawing.Size(50, 19)
        Me.fds.TabIndex = 184
        Me.fds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hpz
        '
        Me.hpz.BackColor = System.Drawing.SystemColors.Control
        Me.hpz.Location = New System.Drawing.Point(126, 445)
        Me.hpz.Name = "hpz"
        Me.hpz.Size = New System.Drawing.Size(34, 19)
        Me.hpz.TabIndex = 183
        Me.hpz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hkz
        '
        Me.hkz.Location = New System.Drawing.Point(169, 445)
        Me.hkz.Name = "hkz"
        Me.hkz.Size = New System.Drawing.Size(34, 19)
        Me.hkz.TabIndex = 182
        Me.hkz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(54, 445)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(22, 12)
        Me.Label68.TabIndex = 181
        Me.Label68.Text = "（Z)"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hnz
        '
        Me.hnz.Location = New System.Drawing.Point(90, 445)
        Me.hnz.Name = "hnz"
        Me.hnz.Size = New System.Drawing.Size(34, 19)
        Me.hnz.TabIndex = 180
        Me.hnz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(19, 162)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(53, 12)
        Me.Label67.TabIndex = 179
        Me.Label67.Text = "●杭端空"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(220, 142)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(18, 12)
        Me.Label65.TabIndex = 178
        Me.Label65.Text = "Y1"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(274, 142)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(18, 12)
        Me.Label66.TabIndex = 177
        Me.Label66.Text = "Y2"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ked
        '
        Me.ked.Location = New System.Drawing.Point(204, 159)
        Me.ked.Name = "ked"
        Me.ked.Size = New System.Drawing.Size(50, 19)
        Me.ked.TabIndex = 176
        Me.ked.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'keu
        '
        Me.keu.Location = New System.Drawing.Point(258, 159)
        Me.keu.Name = "keu"
        Me.keu.Size = New System.Drawing.Size(50, 19)
        Me.keu.TabIndex = 175
        Me.keu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(106, 142)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(18, 12)
        Me.Label63.TabIndex = 174
        Me.Label63.Text = "X1"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(160, 142)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(18, 12)
        Me.Label64.TabIndex = 173
        Me.Label64.Text = "X2"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'kel
        '
        Me.kel.Location = New System.Drawing.Point(90, 159)
        Me.kel.Name = "kel"
        Me.kel.Size = New System.Drawing.Size(50, 19)
        Me.kel.TabIndex = 172
        Me.kel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ker
        '
        Me.ker.Location = New System.Drawing.Point(144, 159)
        Me.ker.Name = "ker"
        Me.ker.Size = New System.Drawing.Size(50, 19)
        Me.ker.TabIndex = 171
        Me.ker.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(108, 100)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(13, 12)
        Me.Label60.TabIndex = 170
        Me.Label60.Text = "Ｘ"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(162, 100)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(13, 12)
        Me.Label61.TabIndex = 169
        Me.Label61.Text = "Ｙ"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(18, 120)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(54, 12)
        Me.Label62.TabIndex = 168
        Me.Label62.Text = "●杭ピッチ"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kpx
        '
        Me.kpx.Location = New System.Drawing.Point(89, 117)
        Me.kpx.Name = "kpx"
        Me.kpx.Size = New System.Drawing.Size(50, 19)
        Me.kpx.TabIndex = 167
        Me.kpx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'kpy
        '
        Me.kpy.Location = New System.Drawing.Point(143, 117)
        Me.kpy.Name = "kpy"
        Me.kpy.Size = New System.Drawing.Size(50, 19)
        Me.kpy.TabIndex = 166
        Me.kpy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(108, 187)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 12)
        Me.Label11.TabIndex = 165
        Me.Label11.Text = "Ｘ"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(162, 187)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 12)
        Me.Label14.TabIndex = 164
        Me.Label14.Text = "Ｙ"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 204)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 163
        Me.Label9.Text = "●基礎寸法"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'flx
        '
        Me.flx.Location = New System.Drawing.Point(89, 204)
        Me.flx.Name = "flx"
        Me.flx.Size = New System.Drawing.Size(50, 19)
        Me.flx.TabIndex = 162
        Me.flx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fly
        '
        Me.fly.Location = New System.Drawing.Point(143, 204)
        Me.fly.Name = "fly"
        Me.fly.Size = New System.Drawing.Size(50, 19)
        Me.fly.TabIndex = 161
        Me.fly.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(284, 15)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 12)
        Me.Label33.TabIndex = 160
        Me.Label33.Text = "杭頭のみこみ"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kcv
        '
        Me.kcv.Location = New System.Drawing.Point(285, 32)
        Me.kcv.Name = "kcv"
        Me.kcv.Size = New System.Drawing.Size(48, 19)
        Me.kcv.TabIndex = 159
        Me.kcv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(235, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 12)
        Me.Label31.TabIndex = 157
        Me.Label31.Text = "杭  径"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hpy
        '
        Me.hpy.BackColor = System.Drawing.SystemColors.Control
        Me.hpy.Location = New System.Drawing.Point(126, 425)
        Me.hpy.Name = "hpy"
        Me.hpy.Size = New System.Drawing.Size(34, 19)
        Me.hpy.TabIndex = 155
        Me.hpy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hky
        '
        Me.hky.Location = New System.Drawing.Point(169, 425)
        Me.hky.Name = "hky"
        Me.hky.Size = New System.Drawing.Size(34, 19)
        Me.hky.TabIndex = 154
        Me.hky.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(54, 425)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 12)
        Me.Label4.TabIndex = 153
        Me.Label4.Text = "（Y)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hny
        '
        Me.hny.Location = New System.Drawing.Point(90, 425)
        Me.hny.Name = "hny"
        Me.hny.Size = New System.Drawing.Size(34, 19)
        Me.hny.TabIndex = 152
        Me.hny.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(131, 388)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 12)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "ピッチ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(180, 388)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 150
        Me.Label7.Text = "径"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(95, 388)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 149
        Me.Label21.Text = "本数"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hpx
        '
        Me.hpx.BackColor = System.Drawing.SystemColors.Control
        Me.hpx.Location = New System.Drawing.Point(126, 405)
        Me.hpx.Name = "hpx"
        Me.hpx.Size = New System.Drawing.Size(34, 19)
        Me.hpx.TabIndex = 148
        Me.hpx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hkx
        '
        Me.hkx.Location = New System.Drawing.Point(169, 405)
        Me.hkx.Name = "hkx"
        Me.hkx.Size = New System.Drawing.Size(34, 19)
        Me.hkx.TabIndex = 147
        Me.hkx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(54, 405)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 12)
        Me.Label28.TabIndex = 146
        Me.Label28.Text = "（X)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hnx
        '
        Me.hnx.Location = New System.Drawing.Point(90, 405)
        Me.hnx.Name = "hnx"
        Me.hnx.Size = New System.Drawing.Size(34, 19)
        Me.hnx.TabIndex = 145
        Me.hnx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(146, 370)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(57, 12)
        Me.Label29.TabIndex = 144
        Me.Label29.Text = "●ハカマ筋"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bpy
        '
        Me.bpy.BackColor = System.Drawing.SystemColors.Control
        Me.bpy.Location = New System.Drawing.Point(126, 328)
        Me.bpy.Name = "bpy"
        Me.bpy.Size = New System.Drawing.Size(34, 19)
        Me.bpy.TabIndex = 143
        Me.bpy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bky
        '
        Me.bky.Location = New System.Drawing.Point(169, 328)
        Me.bky.Name = "bky"
        Me.bky.Size = New System.Drawing.Size(34, 19)
        Me.bky.TabIndex = 142
        Me.bky.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(54, 328)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 12)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "（Y)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bny
        '
        Me.bny.Location = New System.Drawing.Point(90, 328)
        Me.bny.Name = "bny"
        Me.bny.Size = New System.Drawing.Size(34, 19)
        Me.bny.TabIndex = 140
        Me.bny.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_Ftyp
        '
        Me.Combo_Ftyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Ftyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Ftyp.FormattingEnabled = True
        Me.Combo_Ftyp.Location = New System.Drawing.Point(89, 67)
        Me.Combo_Ftyp.Name = "Combo_Ftyp"
        Me.Combo_Ftyp.Size = New System.Drawing.Size(104, 20)
        Me.Combo_Ftyp.TabIndex = 139
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(18, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 138
        Me.Label10.Text = "●基礎形状"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(131, 291)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 12)
        Me.Label24.TabIndex = 89
        Me.Label24.Text = "ピッチ"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(180, 291)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 88
        Me.Label25.Text = "径"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(95, 291)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "本数"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'bpx
        '
        Me.bpx.BackColor = System.Drawing.SystemColors.Control
        Me.bpx.Location = New System.Drawing.Point(126, 308)
        Me.bpx.Name = "bpx"
        Me.bpx.Size = New System.Drawing.Size(34, 19)
        Me.bpx.TabIndex = 86
        Me.bpx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bkx
        '
        Me.bkx.Location = New System.Drawing.Point(169, 308)
        Me.bkx.Name = "bkx"
        Me.bkx.Size = New System.Drawing.Size(34, 19)
        Me.bkx.TabIndex = 85
        Me.bkx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(54, 308)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 12)
        Me.Label27.TabIndex = 84
        Me.Label27.Text = "（X)"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bnx
        '
        Me.bnx.Location = New System.Drawing.Point(90, 308)
        Me.bnx.Name = "bnx"
        Me.bnx.Size = New System.Drawing.Size(34, 19)
        Me.bnx.TabIndex = 83
        Me.bnx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 269)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "●下端筋"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(94, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "杭本数"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Knam
        '
        Me.Knam.Location = New System.Drawing.Point(144, 32)
        Me.Knam.Name = "Knam"
        Me.Knam.Size = New System.Drawing.Size(81, 19)
        Me.Knam.TabIndex = 9
        Me.Knam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'kku
        '
        Me.kku.Location = New System.Drawing.Point(230, 32)
        Me.kku.Name = "kku"
        Me.kku.Size = New System.Drawing.Size(50, 19)
        Me.kku.TabIndex = 8
        Me.kku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'k_n
        '
        Me.k_n.Location = New System.Drawing.Point(90, 32)
        Me.k_n.Name = "k_n"
        Me.k_n.Size = New System.Drawing.Size(50, 19)
        Me.k_n.TabIndex = 7
        Me.k_n.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(164, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "杭ﾘｽﾄ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.Label102)
        Me.TabPage2.Controls.Add(Me.Combo_rap)
        Me.TabPage2.Controls.Add(Me.Label89)
        Me.TabPage2.Controls.Add(Me.Label77)
        Me.TabPage2.Controls.Add(Me.kai)
        Me.TabPage2.Controls.Add(Me.Label74)
        Me.TabPage2.Controls.Add(Me.Combo_Cig)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.dew)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.sai)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.stc)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(443, 489)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "柱型・地業"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.cdx)
        Me.GroupBox1.Controls.Add(Me.cdy)
        Me.GroupBox1.Controls.Add(Me.Label96)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.thop)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label95)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.cex)
        Me.GroupBox1.Controls.Add(Me.cey)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.Label69)
        Me.GroupBox1.Controls.Add(Me.c_h)
        Me.GroupBox1.Controls.Add(Me.Label76)
        Me.GroupBox1.Controls.Add(Me.Label75)
        Me.GroupBox1.Controls.Add(Me.Combo_Ctyp)
        Me.GroupBox1.Controls.Add(Me.Cnam)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(419, 290)
        Me.GroupBox1.TabIndex = 218
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "● 鉄骨造基礎柱用　（この入力は仕様変更により無効になりました）"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(20, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "●柱リスト"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cdx
        '
        Me.cdx.BackColor = System.Drawing.SystemColors.Control
        Me.cdx.Location = New System.Drawing.Point(91, 85)
        Me.cdx.Name = "cdx"
        Me.cdx.Size = New System.Drawing.Size(60, 19)
        Me.cdx.TabIndex = 17
        Me.cdx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cdy
        '
        Me.cdy.BackColor = System.Drawing.SystemColors.Control
        Me.cdy.Location = New System.Drawing.Point(157, 85)
        Me.cdy.Name = "cdy"
        Me.cdy.Size = New System.Drawing.Size(60, 19)
        Me.cdy.TabIndex = 18
        Me.cdy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(58, 251)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(62, 12)
        Me.Label96.TabIndex = 215
        Me.Label96.Text = "TOP HOOP"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(20, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 12)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "●柱サイズ"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'thop
        '
        Me.thop.BackColor = System.Drawing.SystemColors.Control
        Me.thop.Location = New System.Drawing.Point(126, 248)
        Me.thop.Name = "thop"
        Me.thop.Size = New System.Drawing.Size(68, 19)
        Me.thop.TabIndex = 214
        Me.thop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(113, 68)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(19, 12)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "Dx"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(185, 45)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(167, 12)
        Me.Label95.TabIndex = 213
        Me.Label95.Text = "←基礎柱として拾わない時は省略"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(175, 68)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(19, 12)
        Me.Label36.TabIndex = 25
        Me.Label36.Text = "Dｙ"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cex
        '
        Me.cex.BackColor = System.Drawing.SystemColors.Control
        Me.cex.Location = New System.Drawing.Point(91, 134)
        Me.cex.Name = "cex"
        Me.cex.Size = New System.Drawing.Size(60, 19)
        Me.cex.TabIndex = 26
        Me.cex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cey
        '
        Me.cey.BackColor = System.Drawing.SystemColors.Control
        Me.cey.Location = New System.Drawing.Point(157, 134)
        Me.cey.Name = "cey"
        Me.cey.Size = New System.Drawing.Size(60, 19)
        Me.cey.TabIndex = 27
        Me.cey.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(20, 137)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 12)
        Me.Label39.TabIndex = 28
        Me.Label39.Text = "●柱芯位置"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(113, 117)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(18, 12)
        Me.Label38.TabIndex = 29
        Me.Label38.Text = "Ex"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(175, 117)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(18, 12)
        Me.Label37.TabIndex = 30
        Me.Label37.Text = "Eｙ"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(185, 161)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(133, 12)
        Me.Label40.TabIndex = 31
        Me.Label40.Text = "※省略時、柱芯＝基礎芯"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(185, 178)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(158, 12)
        Me.Label44.TabIndex = 32
        Me.Label44.Text = "※Ex: L=左面合せ R=右面合せ"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(185, 197)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(172, 12)
        Me.Label69.TabIndex = 33
        Me.Label69.Text = "※Eｙ: D=手前面合せ U=奥面合せ"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_h
        '
        Me.c_h.BackColor = System.Drawing.SystemColors.Control
        Me.c_h.Location = New System.Drawing.Point(126, 223)
        Me.c_h.Name = "c_h"
        Me.c_h.Size = New System.Drawing.Size(67, 19)
        Me.c_h.TabIndex = 35
        Me.c_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(20, 197)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(53, 12)
        Me.Label76.TabIndex = 36
        Me.Label76.Text = "●柱天端"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(48, 223)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(72, 12)
        Me.Label75.TabIndex = 37
        Me.Label75.Text = "基準ﾚﾍﾞﾙL±"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Ctyp
        '
        Me.Combo_Ctyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Ctyp.BackColor = System.Drawing.SystemColors.Control
        Me.Combo_Ctyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Ctyp.FormattingEnabled = True
        Me.Combo_Ctyp.Location = New System.Drawing.Point(200, 223)
        Me.Combo_Ctyp.Name = "Combo_Ctyp"
        Me.Combo_Ctyp.Size = New System.Drawing.Size(155, 20)
        Me.Combo_Ctyp.TabIndex = 38
        '
        'Cnam
        '
        Me.Cnam.BackColor = System.Drawing.SystemColors.Control
        Me.Cnam.Location = New System.Drawing.Point(91, 42)
        Me.Cnam.Name = "Cnam"
        Me.Cnam.Size = New System.Drawing.Size(81, 19)
        Me.Cnam.TabIndex = 39
        Me.Cnam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(114, 415)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(76, 12)
        Me.Label102.TabIndex = 216
        Me.Label102.Text = "ﾌﾟﾗｽ値で入力"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_rap
        '
        Me.Combo_rap.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_rap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_rap.FormattingEnabled = True
        Me.Combo_rap.Location = New System.Drawing.Point(178, 434)
        Me.Combo_rap.Name = "Combo_rap"
        Me.Combo_rap.Size = New System.Drawing.Size(155, 20)
        Me.Combo_rap.TabIndex = 212
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(21, 437)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(87, 12)
        Me.Label89.TabIndex = 211
        Me.Label89.Text = "基準層(SL/FL)-"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(21, 415)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(60, 12)
        Me.Label77.TabIndex = 49
        Me.Label77.Text = "●ﾗｯﾌﾟﾙ底"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'kai
        '
        Me.kai.Location = New System.Drawing.Point(112, 435)
        Me.kai.Name = "kai"
        Me.kai.Size = New System.Drawing.Size(61, 19)
        Me.kai.TabIndex = 48
        Me.kai.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(21, 305)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(65, 12)
        Me.Label74.TabIndex = 47
        Me.Label74.Text = "●地業種類"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Cig
        '
        Me.Combo_Cig.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Cig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Cig.FormattingEnabled = True
        Me.Combo_Cig.Location = New System.Drawing.Point(92, 302)
        Me.Combo_Cig.Name = "Combo_Cig"
        Me.Combo_Cig.Size = New System.Drawing.Size(118, 20)
        Me.Combo_Cig.TabIndex = 46
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(21, 381)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(65, 12)
        Me.Label49.TabIndex = 45
        Me.Label49.Text = "●地業出幅"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'dew
        '
        Me.dew.Location = New System.Drawing.Point(92, 378)
        Me.dew.Name = "dew"
        Me.dew.Size = New System.Drawing.Size(50, 19)
        Me.dew.TabIndex = 44
        Me.dew.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(21, 356)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(53, 12)
        Me.Label48.TabIndex = 43
        Me.Label48.Text = "●砕石厚"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'sai
        '
        Me.sai.Location = New System.Drawing.Point(92, 353)
        Me.sai.Name = "sai"
        Me.sai.Size = New System.Drawing.Size(50, 19)
        Me.sai.TabIndex = 42
        Me.sai.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(21, 331)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(54, 12)
        Me.Label35.TabIndex = 41
        Me.Label35.Text = "●捨ｺﾝ厚"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'stc
        '
        Me.stc.Location = New System.Drawing.Point(92, 328)
        Me.stc.Name = "stc"
        Me.stc.Size = New System.Drawing.Size(50, 19)
        Me.stc.TabIndex = 40
        Me.stc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label94)
        Me.TabPage3.Controls.Add(Me.Label93)
        Me.TabPage3.Controls.Add(Me.Label92)
        Me.TabPage3.Controls.Add(Me.Label90)
        Me.TabPage3.Controls.Add(Me.Rwak)
        Me.TabPage3.Controls.Add(Me.Label91)
        Me.TabPage3.Controls.Add(Me.Rcon)
        Me.TabPage3.Controls.Add(Me.Label88)
        Me.TabPage3.Controls.Add(Me.Cwak)
        Me.TabPage3.Controls.Add(Me.Label86)
        Me.TabPage3.Controls.Add(Me.Ccon)
        Me.TabPage3.Controls.Add(Me.Label87)
        Me.TabPage3.Controls.Add(Me.Fwak)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.Fcon)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(443, 489)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "使用材料"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.SystemColors.Control
        Me.Label94.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label94.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label94.Location = New System.Drawing.Point(6, 199)
        Me.Label94.Name = "Label94"
        Me.Label94.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label94.Size = New System.Drawing.Size(72, 12)
        Me.Label94.TabIndex = 223
        Me.Label94.Text = "◎ﾗｯﾌﾟﾙ地業"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.SystemColors.Control
        Me.Label93.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label93.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label93.Location = New System.Drawing.Point(6, 113)
        Me.Label93.Name = "Label93"
        Me.Label93.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label93.Size = New System.Drawing.Size(65, 12)
        Me.Label93.TabIndex = 222
        Me.Label93.Text = "◎柱型躯体"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.SystemColors.Control
        Me.Label92.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label92.Location = New System.Drawing.Point(6, 31)
        Me.Label92.Name = "Label92"
        Me.Label92.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label92.Size = New System.Drawing.Size(65, 12)
        Me.Label92.TabIndex = 221
        Me.Label92.Text = "◎基礎躯体"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.SystemColors.Control
        Me.Label90.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label90.Location = New System.Drawing.Point(21, 249)
        Me.Label90.Name = "Label90"
        Me.Label90.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label90.Size = New System.Drawing.Size(65, 12)
        Me.Label90.TabIndex = 220
        Me.Label90.Text = "●型枠材料"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Rwak
        '
        Me.Rwak.Location = New System.Drawing.Point(92, 246)
        Me.Rwak.Name = "Rwak"
        Me.Rwak.Size = New System.Drawing.Size(242, 19)
        Me.Rwak.TabIndex = 219
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.SystemColors.Control
        Me.Label91.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label91.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label91.Location = New System.Drawing.Point(21, 224)
        Me.Label91.Name = "Label91"
        Me.Label91.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label91.Size = New System.Drawing.Size(66, 12)
        Me.Label91.TabIndex = 218
        Me.Label91.Text = "●ｺﾝｸﾘ材料"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Rcon
        '
        Me.Rcon.Location = New System.Drawing.Point(92, 221)
        Me.Rcon.Name = "Rcon"
        Me.Rcon.Size = New System.Drawing.Size(242, 19)
        Me.Rcon.TabIndex = 217
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.SystemColors.Control
        Me.Label88.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label88.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label88.Location = New System.Drawing.Point(21, 163)
        Me.Label88.Name = "Label88"
        Me.Label88.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label88.Size = New System.Drawing.Size(65, 12)
        Me.Label88.TabIndex = 216
        Me.Label88.Text = "●型枠材料"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cwak
        '
        Me.Cwak.Location = New System.Drawing.Point(92, 160)
        Me.Cwak.Name = "Cwak"
        Me.Cwak.Size = New System.Drawing.Size(242, 19)
        Me.Cwak.TabIndex = 215
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.SystemColors.Control
        Me.Label86.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label86.Location = New System.Drawing.Point(21, 138)
        Me.Label86.Name = "Label86"
        Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label86.Size = New System.Drawing.Size(66, 12)
        Me.Label86.TabIndex = 214
        Me.Label86.Text = "●ｺﾝｸﾘ材料"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ccon
        '
        Me.Ccon.Location = New System.Drawing.Point(92, 135)
        Me.Ccon.Name = "Ccon"
        Me.Ccon.Size = New System.Drawing.Size(242, 19)
        Me.Ccon.TabIndex = 213
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.SystemColors.Control
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(20, 79)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(65, 12)
        Me.Label87.TabIndex = 212
        Me.Label87.Text = "●型枠材料"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Fwak
        '
        Me.Fwak.Location = New System.Drawing.Point(91, 76)
        Me.Fwak.Name = "Fwak"
        Me.Fwak.Size = New System.Drawing.Size(242, 19)
        Me.Fwak.TabIndex = 211
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(20, 54)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(66, 12)
        Me.Label32.TabIndex = 210
        Me.Label32.Text = "●ｺﾝｸﾘ材料"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Fcon
        '
        Me.Fcon.Location = New System.Drawing.Point(91, 51)
        Me.Fcon.Name = "Fcon"
        Me.Fcon.Size = New System.Drawing.Size(242, 19)
        Me.Fcon.TabIndex = 209
        '
        'bfu
        '
        Me.bfu.Location = New System.Drawing.Point(296, 38)
        Me.bfu.Name = "bfu"
        Me.bfu.Size = New System.Drawing.Size(65, 19)
        Me.bfu.TabIndex = 118
        Me.bfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(24, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(193, 17)
        Me.Label15.TabIndex = 116
        Me.Label15.Text = "    符 号"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(390, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(67, 12)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "Copy元符号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pict1
        '
        Me.Pict1.BackColor = System.Drawing.SystemColors.Window
        Me.Pict1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pict1.Location = New System.Drawing.Point(753, 128)
        Me.Pict1.Name = "Pict1"
        Me.Pict1.Size = New System.Drawing.Size(205, 452)
        Me.Pict1.TabIndex = 117
        Me.Pict1.TabStop = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(296, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(65, 18)
        Me.Label13.TabIndex = 115
        Me.Label13.Text = "符号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(467, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 120
        Me.Label12.Text = "作図符号"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Copy_fu
        '
        Me.Copy_fu.AcceptsReturn = True
        Me.Copy_fu.BackColor = System.Drawing.SystemColors.Window
        Me.Copy_fu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Copy_fu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Copy_fu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Copy_fu.Location = New System.Drawing.Point(392, 38)
        Me.Copy_fu.MaxLength = 0
        Me.Copy_fu.Name = "Copy_fu"
        Me.Copy_fu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Copy_fu.Size = New System.Drawing.Size(57, 19)
        Me.Copy_fu.TabIndex = 113
        Me.Copy_fu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sfu
        '
        Me.sfu.AcceptsReturn = True
        Me.sfu.BackColor = System.Drawing.SystemColors.Menu
        Me.sfu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sfu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.sfu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.sfu.Location = New System.Drawing.Point(467, 38)
        Me.sfu.MaxLength = 0
        Me.sfu.Name = "sfu"
        Me.sfu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sfu.Size = New System.Drawing.Size(58, 19)
        Me.sfu.TabIndex = 112
        Me.sfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem, Me.貼付けToolStripMenuItem, Me.ToolStripMenuItem1, Me.削除ToolStripMenuItem, Me.基礎リスト図ToolStripMenuItem})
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
        '基礎リスト図ToolStripMenuItem
        '
        Me.基礎リスト図ToolStripMenuItem.Name = "基礎リスト図ToolStripMenuItem"
        Me.基礎リスト図ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.基礎リスト図ToolStripMenuItem.Text = "基礎リスト図"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(115, 141)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 12)
        Me.Label16.TabIndex = 165
        Me.Label16.Text = "Ｘ"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(165, 141)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 12)
        Me.Label17.TabIndex = 164
        Me.Label17.Text = "Ｙ"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(22, 159)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 12)
        Me.Label18.TabIndex = 163
        Me.Label18.Text = "●フーチング"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(103, 156)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(48, 19)
        Me.TextBox13.TabIndex = 162
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(157, 156)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(50, 19)
        Me.TextBox14.TabIndex = 161
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(374, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 12)
        Me.Label19.TabIndex = 160
        Me.Label19.Text = "杭頭のみこみ"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(378, 36)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(48, 19)
        Me.TextBox15.TabIndex = 159
        Me.TextBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(313, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 158
        Me.Label23.Text = "杭脚径"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(258, 21)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(41, 12)
        Me.Label30.TabIndex = 157
        Me.Label30.Text = "杭頭径"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(402, 245)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(34, 19)
        Me.TextBox16.TabIndex = 155
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(326, 245)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(34, 19)
        Me.TextBox17.TabIndex = 154
        Me.TextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(281, 248)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(22, 12)
        Me.Label41.TabIndex = 153
        Me.Label41.Text = "（Y)"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(364, 245)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(34, 19)
        Me.TextBox18.TabIndex = 152
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(408, 203)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(30, 12)
        Me.Label42.TabIndex = 151
        Me.Label42.Text = "ピッチ"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(338, 203)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(17, 12)
        Me.Label43.TabIndex = 150
        Me.Label43.Text = "径"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(370, 203)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 149
        Me.Label45.Text = "本数"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(403, 220)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(34, 19)
        Me.TextBox19.TabIndex = 148
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(327, 220)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(34, 19)
        Me.TextBox20.TabIndex = 147
        Me.TextBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(282, 223)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(22, 12)
        Me.Label46.TabIndex = 146
        Me.Label46.Text = "（X)"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(365, 220)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(34, 19)
        Me.TextBox21.TabIndex = 145
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(251, 203)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(57, 12)
        Me.Label47.TabIndex = 144
        Me.Label47.Text = "●ハカマ筋"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(173, 245)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(34, 19)
        Me.TextBox22.TabIndex = 143
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(97, 245)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(34, 19)
        Me.TextBox23.TabIndex = 142
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(52, 248)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(22, 12)
        Me.Label51.TabIndex = 141
        Me.Label51.Text = "（Y)"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(135, 245)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(34, 19)
        Me.TextBox24.TabIndex = 140
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(82, 61)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(80, 20)
        Me.ComboBox1.TabIndex = 139
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.SystemColors.Control
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(12, 62)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(64, 17)
        Me.Label52.TabIndex = 138
        Me.Label52.Text = "基礎形状"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(179, 203)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(30, 12)
        Me.Label53.TabIndex = 89
        Me.Label53.Text = "ピッチ"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(109, 203)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(17, 12)
        Me.Label54.TabIndex = 88
        Me.Label54.Text = "径"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(141, 203)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(29, 12)
        Me.Label55.TabIndex = 87
        Me.Label55.Text = "本数"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(174, 220)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(34, 19)
        Me.TextBox25.TabIndex = 86
        Me.TextBox25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(98, 220)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(34, 19)
        Me.TextBox26.TabIndex = 85
        Me.TextBox26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(53, 223)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(22, 12)
        Me.Label56.TabIndex = 84
        Me.Label56.Text = "（X)"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(136, 220)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(34, 19)
        Me.TextBox27.TabIndex = 83
        Me.TextBox27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(22, 203)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(53, 12)
        Me.Label57.TabIndex = 15
        Me.Label57.Text = "●下端筋"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(80, 21)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(41, 12)
        Me.Label58.TabIndex = 10
        Me.Label58.Text = "杭本数"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(143, 36)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(81, 19)
        Me.TextBox28.TabIndex = 9
        Me.TextBox28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(253, 36)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(48, 19)
        Me.TextBox29.TabIndex = 8
        Me.TextBox29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(76, 36)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(50, 19)
        Me.TextBox30.TabIndex = 7
        Me.TextBox30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(170, 21)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(37, 12)
        Me.Label59.TabIndex = 6
        Me.Label59.Text = "杭ﾘｽﾄ"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(307, 36)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(50, 19)
        Me.TextBox31.TabIndex = 1
        Me.TextBox31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_dammy
        '
        Me.Combo_dammy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_dammy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_dammy.FormattingEnabled = True
        Me.Combo_dammy.Location = New System.Drawing.Point(661, 37)
        Me.Combo_dammy.Name = "Combo_dammy"
        Me.Combo_dammy.Size = New System.Drawing.Size(104, 20)
        Me.Combo_dammy.TabIndex = 132
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.SystemColors.Control
        Me.Label97.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label97.Location = New System.Drawing.Point(670, 21)
        Me.Label97.Name = "Label97"
        Me.Label97.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label97.Size = New System.Drawing.Size(55, 12)
        Me.Label97.TabIndex = 131
        Me.Label97.Text = "ダミー部材"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Fnd_Ele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1130, 605)
        Me.Controls.Add(Me.Combo_dammy)
        Me.Controls.Add(Me.Label97)
        Me.Controls.Add(Me.List_no)
        Me.Controls.Add(Me.Combo_Ktyp)
        Me.Controls.Add(Me.ListBox_mas)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.bfu)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Copy_fu)
        Me.Controls.Add(Me.sfu)
        Me.Controls.Add(Me.Pict1)
        Me.Controls.Add(Me.Label12)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Fnd_Ele"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "基礎定義"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
