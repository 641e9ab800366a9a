Partial Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_SKobetu_Col))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_Put = New System.Windows.Forms.ToolStripMenuItem()
        Me.マスターPutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnoffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_101 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label_mes = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.buz_i = New System.Windows.Forms.TextBox()
        Me.sig_i = New System.Windows.Forms.TextBox()
        Me.lvl_i = New System.Windows.Forms.TextBox()
        Me.Label_Gi = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Combo_sig_i = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Combo_yoko_i = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.bpl_lvl = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.bpl_nam = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lvl_j = New System.Windows.Forms.TextBox()
        Me.sig_j = New System.Windows.Forms.TextBox()
        Me.Label_Gj = New System.Windows.Forms.Label()
        Me.Combo_sig_j = New System.Windows.Forms.ComboBox()
        Me.buz_j = New System.Windows.Forms.TextBox()
        Me.Combo_yoko_j = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.List_mas = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.sabi_kom = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.taika_pos = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.sabi_pos = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.taika_Clr = New System.Windows.Forms.TextBox()
        Me.mekki_Kom = New System.Windows.Forms.TextBox()
        Me.taika_Kom = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label_i = New System.Windows.Forms.Label()
        Me.Label_Cj = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_Cy = New System.Windows.Forms.Label()
        Me.Label_kijyun_i = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.spn_siki = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Edge_il = New System.Windows.Forms.TextBox()
        Me.Label_Bolt_syu = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Combo_pos = New System.Windows.Forms.ComboBox()
        Me.sGL = New System.Windows.Forms.Label()
        Me.Label_Gir = New System.Windows.Forms.Label()
        Me.Label_Cx = New System.Windows.Forms.Label()
        Me.spnl = New System.Windows.Forms.TextBox()
        Me.Label_Ci = New System.Windows.Forms.Label()
        Me.jnt = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.inam = New System.Windows.Forms.TextBox()
        Me.jnam = New System.Windows.Forms.TextBox()
        Me.Label_jnt1 = New System.Windows.Forms.Label()
        Me.cfu = New System.Windows.Forms.TextBox()
        Me.Label_jnt0 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Combo_calc = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.jnt_Lvl = New System.Windows.Forms.TextBox()
        Me.Center_l = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label_kijyun_j = New System.Windows.Forms.Label()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.Combo_Pan_Auto = New System.Windows.Forms.ComboBox()
        Me.Combo_Pan_Calc = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button_Panel_Clr = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2Column00 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView2Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox_Gmas = New System.Windows.Forms.GroupBox()
        Me.DataGridView101 = New System.Windows.Forms.DataGridView()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colum12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip_101.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Gmas.SuspendLayout()
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Put})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1708, 24)
        Me.MenuStrip1.TabIndex = 330
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem_Put
        '
        Me.ToolStripMenuItem_Put.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.マスターPutToolStripMenuItem, Me.ToolStripMenuItem6})
        Me.ToolStripMenuItem_Put.Name = "ToolStripMenuItem_Put"
        Me.ToolStripMenuItem_Put.Size = New System.Drawing.Size(54, 20)
        Me.ToolStripMenuItem_Put.Text = "*******"
        '
        'マスターPutToolStripMenuItem
        '
        Me.マスターPutToolStripMenuItem.Name = "マスターPutToolStripMenuItem"
        Me.マスターPutToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.マスターPutToolStripMenuItem.Text = "マスターを上書き"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(148, 6)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.追加ToolStripMenuItem, Me.ToolStripMenuItem3, Me.コピーToolStripMenuItem, Me.貼付けToolStripMenuItem, Me.ToolStripSeparator4, Me.削除ToolStripMenuItem, Me.ToolStripMenuItem2, Me.OnoffToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(176, 132)
        '
        '追加ToolStripMenuItem
        '
        Me.追加ToolStripMenuItem.Name = "追加ToolStripMenuItem"
        Me.追加ToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.追加ToolStripMenuItem.Text = "区分行追加"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(172, 6)
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.コピーToolStripMenuItem.Text = "区分行コピー"
        '
        '貼付けToolStripMenuItem
        '
        Me.貼付けToolStripMenuItem.Name = "貼付けToolStripMenuItem"
        Me.貼付けToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.貼付けToolStripMenuItem.Text = "区分行貼付け(上書)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(172, 6)
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.削除ToolStripMenuItem.Text = "区分行切取り"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(172, 6)
        '
        'OnoffToolStripMenuItem
        '
        Me.OnoffToolStripMenuItem.Name = "OnoffToolStripMenuItem"
        Me.OnoffToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.OnoffToolStripMenuItem.Text = "× on/off"
        '
        'ContextMenuStrip_101
        '
        Me.ContextMenuStrip_101.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加100ToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピー100ToolStripMenuItem, Me.行貼付け100ToolStripMenuItem, Me.ToolStripMenuItem1, Me.行削除100ToolStripMenuItem})
        Me.ContextMenuStrip_101.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip_101.Size = New System.Drawing.Size(146, 104)
        '
        '行追加100ToolStripMenuItem
        '
        Me.行追加100ToolStripMenuItem.Name = "行追加100ToolStripMenuItem"
        Me.行追加100ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加100ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー100ToolStripMenuItem
        '
        Me.行コピー100ToolStripMenuItem.Name = "行コピー100ToolStripMenuItem"
        Me.行コピー100ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー100ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け100ToolStripMenuItem
        '
        Me.行貼付け100ToolStripMenuItem.Name = "行貼付け100ToolStripMenuItem"
        Me.行貼付け100ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け100ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(142, 6)
        '
        '行削除100ToolStripMenuItem
        '
        Me.行削除100ToolStripMenuItem.Name = "行削除100ToolStripMenuItem"
        Me.行削除100ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除100ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer1.Size = New System.Drawing.Size(1708, 679)
        Me.SplitContainer1.SplitterDistance = 501
        Me.SplitContainer1.TabIndex = 331
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(501, 679)
        Me.SplitContainer2.SplitterDistance = 611
        Me.SplitContainer2.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1_1, Me.Column1_2, Me.Column1_3, Me.Column1_4, Me.Column1_5, Me.Column1_6, Me.Column1_7, Me.Column1_8, Me.Column1_9})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 45
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(501, 611)
        Me.DataGridView1.TabIndex = 960
        '
        'Column1_1
        '
        Me.Column1_1.HeaderText = "No."
        Me.Column1_1.Name = "Column1_1"
        Me.Column1_1.Width = 60
        '
        'Column1_2
        '
        Me.Column1_2.HeaderText = "符号"
        Me.Column1_2.Name = "Column1_2"
        Me.Column1_2.Width = 60
        '
        'Column1_3
        '
        Me.Column1_3.HeaderText = "拾い名称（×）"
        Me.Column1_3.Name = "Column1_3"
        Me.Column1_3.Width = 150
        '
        'Column1_4
        '
        Me.Column1_4.FillWeight = 90.0!
        Me.Column1_4.HeaderText = "柱脚層"
        Me.Column1_4.Name = "Column1_4"
        Me.Column1_4.Width = 50
        '
        'Column1_5
        '
        Me.Column1_5.FillWeight = 90.0!
        Me.Column1_5.HeaderText = "柱頭層"
        Me.Column1_5.Name = "Column1_5"
        Me.Column1_5.Width = 50
        '
        'Column1_6
        '
        Me.Column1_6.HeaderText = "倍数"
        Me.Column1_6.Name = "Column1_6"
        Me.Column1_6.Width = 50
        '
        'Column1_7
        '
        Me.Column1_7.HeaderText = "工事区分"
        Me.Column1_7.Name = "Column1_7"
        Me.Column1_7.Width = 80
        '
        'Column1_8
        '
        Me.Column1_8.HeaderText = "メモ"
        Me.Column1_8.Name = "Column1_8"
        Me.Column1_8.Width = 150
        '
        'Column1_9
        '
        Me.Column1_9.HeaderText = "****"
        Me.Column1_9.Name = "Column1_9"
        Me.Column1_9.Width = 60
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label_mes)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer3.Size = New System.Drawing.Size(501, 64)
        Me.SplitContainer3.SplitterDistance = 32
        Me.SplitContainer3.TabIndex = 0
        '
        'Label_mes
        '
        Me.Label_mes.AutoSize = True
        Me.Label_mes.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_mes.ForeColor = System.Drawing.Color.Red
        Me.Label_mes.Location = New System.Drawing.Point(12, 10)
        Me.Label_mes.Name = "Label_mes"
        Me.Label_mes.Size = New System.Drawing.Size(49, 12)
        Me.Label_mes.TabIndex = 1
        Me.Label_mes.Text = "ﾒｯｾｰｼﾞ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "★"
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.GroupBox4)
        Me.SplitContainer5.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer5.Panel1.Controls.Add(Me.List_mas)
        Me.SplitContainer5.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_i)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Cj)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Cy)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_kijyun_i)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label46)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label45)
        Me.SplitContainer5.Panel1.Controls.Add(Me.spn_siki)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Edge_il)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Bolt_syu)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Combo_pos)
        Me.SplitContainer5.Panel1.Controls.Add(Me.sGL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Gir)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Cx)
        Me.SplitContainer5.Panel1.Controls.Add(Me.spnl)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Ci)
        Me.SplitContainer5.Panel1.Controls.Add(Me.jnt)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer5.Panel1.Controls.Add(Me.inam)
        Me.SplitContainer5.Panel1.Controls.Add(Me.jnam)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_jnt1)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cfu)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_jnt0)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label21)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label23)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Combo_calc)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label29)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label30)
        Me.SplitContainer5.Panel1.Controls.Add(Me.jnt_Lvl)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Center_l)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label33)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_kijyun_j)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer5.Size = New System.Drawing.Size(1203, 679)
        Me.SplitContainer5.SplitterDistance = 479
        Me.SplitContainer5.TabIndex = 1003
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.buz_i)
        Me.GroupBox4.Controls.Add(Me.sig_i)
        Me.GroupBox4.Controls.Add(Me.lvl_i)
        Me.GroupBox4.Controls.Add(Me.Label_Gi)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Combo_sig_i)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Combo_yoko_i)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.bpl_lvl)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.bpl_nam)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Location = New System.Drawing.Point(475, 255)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(441, 193)
        Me.GroupBox4.TabIndex = 1068
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "● 柱脚条件"
        '
        'buz_i
        '
        Me.buz_i.BackColor = System.Drawing.Color.LightCyan
        Me.buz_i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.buz_i.Location = New System.Drawing.Point(23, 104)
        Me.buz_i.Name = "buz_i"
        Me.buz_i.Size = New System.Drawing.Size(77, 19)
        Me.buz_i.TabIndex = 1044
        Me.buz_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sig_i
        '
        Me.sig_i.BackColor = System.Drawing.Color.PapayaWhip
        Me.sig_i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sig_i.Location = New System.Drawing.Point(23, 149)
        Me.sig_i.Name = "sig_i"
        Me.sig_i.Size = New System.Drawing.Size(75, 19)
        Me.sig_i.TabIndex = 986
        Me.sig_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lvl_i
        '
        Me.lvl_i.BackColor = System.Drawing.SystemColors.Window
        Me.lvl_i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvl_i.Location = New System.Drawing.Point(106, 104)
        Me.lvl_i.Name = "lvl_i"
        Me.lvl_i.Size = New System.Drawing.Size(61, 19)
        Me.lvl_i.TabIndex = 992
        Me.lvl_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Gi
        '
        Me.Label_Gi.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gi.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gi.Location = New System.Drawing.Point(173, 104)
        Me.Label_Gi.Name = "Label_Gi"
        Me.Label_Gi.Size = New System.Drawing.Size(131, 19)
        Me.Label_Gi.TabIndex = 296
        Me.Label_Gi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(189, 51)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(208, 12)
        Me.Label26.TabIndex = 1066
        Me.Label26.Text = "※それ以外は,脚部のﾊﾟﾈﾙｿﾞｰﾝ天端ﾚﾍﾞﾙ"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_sig_i
        '
        Me.Combo_sig_i.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sig_i.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sig_i.FormattingEnabled = True
        Me.Combo_sig_i.Location = New System.Drawing.Point(104, 148)
        Me.Combo_sig_i.Name = "Combo_sig_i"
        Me.Combo_sig_i.Size = New System.Drawing.Size(107, 20)
        Me.Combo_sig_i.TabIndex = 1041
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(189, 34)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(154, 12)
        Me.Label25.TabIndex = 1065
        Me.Label25.Text = "※BPLの場合は,BPL下端ﾚﾍﾞﾙ"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_yoko_i
        '
        Me.Combo_yoko_i.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_yoko_i.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_yoko_i.FormattingEnabled = True
        Me.Combo_yoko_i.Location = New System.Drawing.Point(311, 103)
        Me.Combo_yoko_i.Name = "Combo_yoko_i"
        Me.Combo_yoko_i.Size = New System.Drawing.Size(75, 20)
        Me.Combo_yoko_i.TabIndex = 1045
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(115, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 1059
        Me.Label16.Text = "脚部下端"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label18.Location = New System.Drawing.Point(118, 87)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 12)
        Me.Label18.TabIndex = 1064
        Me.Label18.Text = "ﾚﾍﾞﾙ"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bpl_lvl
        '
        Me.bpl_lvl.BackColor = System.Drawing.SystemColors.Window
        Me.bpl_lvl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bpl_lvl.Location = New System.Drawing.Point(107, 49)
        Me.bpl_lvl.Name = "bpl_lvl"
        Me.bpl_lvl.Size = New System.Drawing.Size(61, 19)
        Me.bpl_lvl.TabIndex = 1058
        Me.bpl_lvl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(333, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 12)
        Me.Label5.TabIndex = 1060
        Me.Label5.Text = "向き"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(45, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 1057
        Me.Label14.Text = "柱脚"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label24.Location = New System.Drawing.Point(44, 87)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 12)
        Me.Label24.TabIndex = 1063
        Me.Label24.Text = "直交梁"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'bpl_nam
        '
        Me.bpl_nam.BackColor = System.Drawing.Color.LightPink
        Me.bpl_nam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bpl_nam.Location = New System.Drawing.Point(23, 49)
        Me.bpl_nam.Name = "bpl_nam"
        Me.bpl_nam.Size = New System.Drawing.Size(78, 19)
        Me.bpl_nam.TabIndex = 1056
        Me.bpl_nam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(42, 133)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 1061
        Me.Label12.Text = "仕口"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.lvl_j)
        Me.GroupBox3.Controls.Add(Me.sig_j)
        Me.GroupBox3.Controls.Add(Me.Label_Gj)
        Me.GroupBox3.Controls.Add(Me.Combo_sig_j)
        Me.GroupBox3.Controls.Add(Me.buz_j)
        Me.GroupBox3.Controls.Add(Me.Combo_yoko_j)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Location = New System.Drawing.Point(475, 90)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(441, 123)
        Me.GroupBox3.TabIndex = 1067
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "● 柱頭条件"
        '
        'lvl_j
        '
        Me.lvl_j.BackColor = System.Drawing.SystemColors.Window
        Me.lvl_j.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvl_j.Location = New System.Drawing.Point(104, 40)
        Me.lvl_j.Name = "lvl_j"
        Me.lvl_j.Size = New System.Drawing.Size(64, 19)
        Me.lvl_j.TabIndex = 991
        Me.lvl_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sig_j
        '
        Me.sig_j.BackColor = System.Drawing.Color.PapayaWhip
        Me.sig_j.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sig_j.Location = New System.Drawing.Point(23, 87)
        Me.sig_j.Name = "sig_j"
        Me.sig_j.Size = New System.Drawing.Size(75, 19)
        Me.sig_j.TabIndex = 985
        Me.sig_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Gj
        '
        Me.Label_Gj.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gj.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gj.Location = New System.Drawing.Point(174, 40)
        Me.Label_Gj.Name = "Label_Gj"
        Me.Label_Gj.Size = New System.Drawing.Size(131, 19)
        Me.Label_Gj.TabIndex = 295
        Me.Label_Gj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Combo_sig_j
        '
        Me.Combo_sig_j.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sig_j.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sig_j.FormattingEnabled = True
        Me.Combo_sig_j.Location = New System.Drawing.Point(104, 86)
        Me.Combo_sig_j.Name = "Combo_sig_j"
        Me.Combo_sig_j.Size = New System.Drawing.Size(107, 20)
        Me.Combo_sig_j.TabIndex = 1042
        '
        'buz_j
        '
        Me.buz_j.BackColor = System.Drawing.Color.LightCyan
        Me.buz_j.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.buz_j.Location = New System.Drawing.Point(23, 40)
        Me.buz_j.Name = "buz_j"
        Me.buz_j.Size = New System.Drawing.Size(75, 19)
        Me.buz_j.TabIndex = 1043
        Me.buz_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_yoko_j
        '
        Me.Combo_yoko_j.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_yoko_j.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_yoko_j.FormattingEnabled = True
        Me.Combo_yoko_j.Location = New System.Drawing.Point(311, 40)
        Me.Combo_yoko_j.Name = "Combo_yoko_j"
        Me.Combo_yoko_j.Size = New System.Drawing.Size(75, 20)
        Me.Combo_yoko_j.TabIndex = 1046
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(35, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 1050
        Me.Label6.Text = "直交梁"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(118, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 12)
        Me.Label7.TabIndex = 1051
        Me.Label7.Text = "ﾚﾍﾞﾙ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(333, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 12)
        Me.Label11.TabIndex = 1052
        Me.Label11.Text = "向き"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(46, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 1053
        Me.Label13.Text = "仕口"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'List_mas
        '
        Me.List_mas.BackColor = System.Drawing.SystemColors.Window
        Me.List_mas.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_mas.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_mas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_mas.ItemHeight = 12
        Me.List_mas.Location = New System.Drawing.Point(3, 3)
        Me.List_mas.Name = "List_mas"
        Me.List_mas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_mas.Size = New System.Drawing.Size(192, 472)
        Me.List_mas.TabIndex = 349
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.sabi_kom)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.taika_pos)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.sabi_pos)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.taika_Clr)
        Me.GroupBox1.Controls.Add(Me.mekki_Kom)
        Me.GroupBox1.Controls.Add(Me.taika_Kom)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Location = New System.Drawing.Point(922, 97)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 351)
        Me.GroupBox1.TabIndex = 1014
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "●柱ｵﾌﾟｼｮﾝ条件"
        '
        'sabi_kom
        '
        Me.sabi_kom.BackColor = System.Drawing.SystemColors.Window
        Me.sabi_kom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sabi_kom.Location = New System.Drawing.Point(67, 43)
        Me.sabi_kom.Name = "sabi_kom"
        Me.sabi_kom.Size = New System.Drawing.Size(187, 19)
        Me.sabi_kom.TabIndex = 1051
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 47)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 1050
        Me.Label19.Text = "防錆塗装"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(31, 131)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 12)
        Me.Label41.TabIndex = 1039
        Me.Label41.Text = "位置"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(143, 129)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(132, 12)
        Me.Label39.TabIndex = 1037
        Me.Label39.Text = "←L R U D を指定 1=ALL"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'taika_pos
        '
        Me.taika_pos.BackColor = System.Drawing.SystemColors.Window
        Me.taika_pos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taika_pos.Location = New System.Drawing.Point(67, 127)
        Me.taika_pos.Name = "taika_pos"
        Me.taika_pos.Size = New System.Drawing.Size(70, 19)
        Me.taika_pos.TabIndex = 1036
        Me.taika_pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(142, 64)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(132, 12)
        Me.Label38.TabIndex = 1035
        Me.Label38.Text = "←L R U D を指定 1=ALL"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sabi_pos
        '
        Me.sabi_pos.BackColor = System.Drawing.SystemColors.Window
        Me.sabi_pos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sabi_pos.Location = New System.Drawing.Point(67, 64)
        Me.sabi_pos.Name = "sabi_pos"
        Me.sabi_pos.Size = New System.Drawing.Size(70, 19)
        Me.sabi_pos.TabIndex = 1034
        Me.sabi_pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(28, 153)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(33, 12)
        Me.Label36.TabIndex = 1033
        Me.Label36.Text = "すきま"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'taika_Clr
        '
        Me.taika_Clr.BackColor = System.Drawing.SystemColors.Window
        Me.taika_Clr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taika_Clr.Location = New System.Drawing.Point(67, 148)
        Me.taika_Clr.Name = "taika_Clr"
        Me.taika_Clr.Size = New System.Drawing.Size(70, 19)
        Me.taika_Clr.TabIndex = 1032
        Me.taika_Clr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mekki_Kom
        '
        Me.mekki_Kom.BackColor = System.Drawing.SystemColors.Window
        Me.mekki_Kom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mekki_Kom.Location = New System.Drawing.Point(67, 190)
        Me.mekki_Kom.Name = "mekki_Kom"
        Me.mekki_Kom.Size = New System.Drawing.Size(187, 19)
        Me.mekki_Kom.TabIndex = 1031
        '
        'taika_Kom
        '
        Me.taika_Kom.BackColor = System.Drawing.SystemColors.Window
        Me.taika_Kom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taika_Kom.Location = New System.Drawing.Point(67, 106)
        Me.taika_Kom.Name = "taika_Kom"
        Me.taika_Kom.Size = New System.Drawing.Size(187, 19)
        Me.taika_Kom.TabIndex = 1030
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 110)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 12)
        Me.Label35.TabIndex = 1029
        Me.Label35.Text = "耐火被覆"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(12, 192)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(49, 12)
        Me.Label34.TabIndex = 1027
        Me.Label34.Text = "亜鉛ﾒｯｷ"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(31, 66)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 1025
        Me.Label28.Text = "位置"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_i
        '
        Me.Label_i.BackColor = System.Drawing.Color.LightGray
        Me.Label_i.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_i.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_i.Location = New System.Drawing.Point(441, 100)
        Me.Label_i.Name = "Label_i"
        Me.Label_i.Size = New System.Drawing.Size(3, 320)
        Me.Label_i.TabIndex = 1055
        Me.Label_i.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Cj
        '
        Me.Label_Cj.BackColor = System.Drawing.Color.Transparent
        Me.Label_Cj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Cj.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Cj.Location = New System.Drawing.Point(431, 128)
        Me.Label_Cj.Name = "Label_Cj"
        Me.Label_Cj.Size = New System.Drawing.Size(22, 180)
        Me.Label_Cj.TabIndex = 1054
        Me.Label_Cj.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(297, 344)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 12)
        Me.Label4.TabIndex = 1049
        Me.Label4.Text = "高さ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(392, 257)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 12)
        Me.Label3.TabIndex = 1048
        Me.Label3.Text = "(=CL)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(392, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 12)
        Me.Label2.TabIndex = 1047
        Me.Label2.Text = "(mm)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Cy
        '
        Me.Label_Cy.BackColor = System.Drawing.Color.Transparent
        Me.Label_Cy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Cy.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Cy.Location = New System.Drawing.Point(261, 193)
        Me.Label_Cy.Name = "Label_Cy"
        Me.Label_Cy.Size = New System.Drawing.Size(144, 19)
        Me.Label_Cy.TabIndex = 1037
        Me.Label_Cy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_kijyun_i
        '
        Me.Label_kijyun_i.BackColor = System.Drawing.Color.LightGray
        Me.Label_kijyun_i.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_kijyun_i.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_kijyun_i.Location = New System.Drawing.Point(229, 420)
        Me.Label_kijyun_i.Name = "Label_kijyun_i"
        Me.Label_kijyun_i.Size = New System.Drawing.Size(240, 3)
        Me.Label_kijyun_i.TabIndex = 1036
        Me.Label_kijyun_i.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(934, 52)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(31, 12)
        Me.Label46.TabIndex = 1035
        Me.Label46.Text = "(mm)"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(521, 50)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(61, 12)
        Me.Label45.TabIndex = 1034
        Me.Label45.Text = "長さ計算式"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spn_siki
        '
        Me.spn_siki.BackColor = System.Drawing.SystemColors.Control
        Me.spn_siki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spn_siki.Location = New System.Drawing.Point(588, 50)
        Me.spn_siki.Name = "spn_siki"
        Me.spn_siki.Size = New System.Drawing.Size(340, 19)
        Me.spn_siki.TabIndex = 1032
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(267, 257)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 1020
        Me.Label17.Text = "母材内法"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(301, 368)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 12)
        Me.Label15.TabIndex = 1018
        Me.Label15.Text = "IL="
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Edge_il
        '
        Me.Edge_il.BackColor = System.Drawing.SystemColors.Control
        Me.Edge_il.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Edge_il.Location = New System.Drawing.Point(328, 366)
        Me.Edge_il.Name = "Edge_il"
        Me.Edge_il.Size = New System.Drawing.Size(61, 19)
        Me.Edge_il.TabIndex = 1016
        Me.Edge_il.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Bolt_syu
        '
        Me.Label_Bolt_syu.AutoSize = True
        Me.Label_Bolt_syu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Bolt_syu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Bolt_syu.Location = New System.Drawing.Point(227, 442)
        Me.Label_Bolt_syu.Name = "Label_Bolt_syu"
        Me.Label_Bolt_syu.Size = New System.Drawing.Size(32, 14)
        Me.Label_Bolt_syu.TabIndex = 1015
        Me.Label_Bolt_syu.Text = "･････"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(389, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 12)
        Me.Label8.TabIndex = 1009
        Me.Label8.Text = "拾い対称部位"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_pos
        '
        Me.Combo_pos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_pos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_pos.FormattingEnabled = True
        Me.Combo_pos.Location = New System.Drawing.Point(378, 49)
        Me.Combo_pos.Name = "Combo_pos"
        Me.Combo_pos.Size = New System.Drawing.Size(123, 20)
        Me.Combo_pos.TabIndex = 1002
        '
        'sGL
        '
        Me.sGL.AutoSize = True
        Me.sGL.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.sGL.Location = New System.Drawing.Point(242, 11)
        Me.sGL.Name = "sGL"
        Me.sGL.Size = New System.Drawing.Size(26, 12)
        Me.sGL.TabIndex = 280
        Me.sGL.Text = "***"
        '
        'Label_Gir
        '
        Me.Label_Gir.AutoSize = True
        Me.Label_Gir.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gir.ForeColor = System.Drawing.Color.Red
        Me.Label_Gir.Location = New System.Drawing.Point(484, 11)
        Me.Label_Gir.Name = "Label_Gir"
        Me.Label_Gir.Size = New System.Drawing.Size(17, 12)
        Me.Label_Gir.TabIndex = 281
        Me.Label_Gir.Text = "★"
        '
        'Label_Cx
        '
        Me.Label_Cx.BackColor = System.Drawing.Color.Transparent
        Me.Label_Cx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Cx.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Cx.Location = New System.Drawing.Point(261, 174)
        Me.Label_Cx.Name = "Label_Cx"
        Me.Label_Cx.Size = New System.Drawing.Size(144, 19)
        Me.Label_Cx.TabIndex = 286
        Me.Label_Cx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spnl
        '
        Me.spnl.BackColor = System.Drawing.Color.LightYellow
        Me.spnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnl.Location = New System.Drawing.Point(328, 230)
        Me.spnl.Name = "spnl"
        Me.spnl.Size = New System.Drawing.Size(61, 19)
        Me.spnl.TabIndex = 287
        Me.spnl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Ci
        '
        Me.Label_Ci.BackColor = System.Drawing.Color.Transparent
        Me.Label_Ci.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Ci.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Ci.Location = New System.Drawing.Point(431, 308)
        Me.Label_Ci.Name = "Label_Ci"
        Me.Label_Ci.Size = New System.Drawing.Size(22, 112)
        Me.Label_Ci.TabIndex = 288
        Me.Label_Ci.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'jnt
        '
        Me.jnt.BackColor = System.Drawing.Color.LightCyan
        Me.jnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jnt.Location = New System.Drawing.Point(328, 297)
        Me.jnt.Name = "jnt"
        Me.jnt.Size = New System.Drawing.Size(61, 19)
        Me.jnt.TabIndex = 297
        Me.jnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(293, 297)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 993
        Me.Label10.Text = "継手"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inam
        '
        Me.inam.BackColor = System.Drawing.SystemColors.Control
        Me.inam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.inam.ForeColor = System.Drawing.Color.Blue
        Me.inam.Location = New System.Drawing.Point(229, 398)
        Me.inam.Name = "inam"
        Me.inam.Size = New System.Drawing.Size(61, 19)
        Me.inam.TabIndex = 299
        Me.inam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'jnam
        '
        Me.jnam.BackColor = System.Drawing.SystemColors.Control
        Me.jnam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jnam.ForeColor = System.Drawing.Color.Blue
        Me.jnam.Location = New System.Drawing.Point(228, 106)
        Me.jnam.Name = "jnam"
        Me.jnam.Size = New System.Drawing.Size(61, 19)
        Me.jnam.TabIndex = 300
        Me.jnam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_jnt1
        '
        Me.Label_jnt1.BackColor = System.Drawing.Color.LightGray
        Me.Label_jnt1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_jnt1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_jnt1.Location = New System.Drawing.Point(395, 308)
        Me.Label_jnt1.Name = "Label_jnt1"
        Me.Label_jnt1.Size = New System.Drawing.Size(3, 112)
        Me.Label_jnt1.TabIndex = 990
        Me.Label_jnt1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cfu
        '
        Me.cfu.BackColor = System.Drawing.Color.LightGreen
        Me.cfu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfu.Location = New System.Drawing.Point(328, 148)
        Me.cfu.Name = "cfu"
        Me.cfu.Size = New System.Drawing.Size(61, 19)
        Me.cfu.TabIndex = 301
        Me.cfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_jnt0
        '
        Me.Label_jnt0.BackColor = System.Drawing.Color.LightGray
        Me.Label_jnt0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_jnt0.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_jnt0.Location = New System.Drawing.Point(395, 308)
        Me.Label_jnt0.Name = "Label_jnt0"
        Me.Label_jnt0.Size = New System.Drawing.Size(35, 3)
        Me.Label_jnt0.TabIndex = 988
        Me.Label_jnt0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(269, 232)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 322
        Me.Label21.Text = "基本階高"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(236, 381)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 323
        Me.Label22.Text = "柱脚層名"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(235, 90)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 12)
        Me.Label23.TabIndex = 324
        Me.Label23.Text = "柱頭層名"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_calc
        '
        Me.Combo_calc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_calc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_calc.FormattingEnabled = True
        Me.Combo_calc.Location = New System.Drawing.Point(227, 49)
        Me.Combo_calc.Name = "Combo_calc"
        Me.Combo_calc.Size = New System.Drawing.Size(133, 20)
        Me.Combo_calc.TabIndex = 365
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(235, 31)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(77, 12)
        Me.Label29.TabIndex = 366
        Me.Label29.Text = "内法自動計算"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(318, 11)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(146, 12)
        Me.Label30.TabIndex = 367
        Me.Label30.Text = "※単位は全て＜mm＞です"
        '
        'jnt_Lvl
        '
        Me.jnt_Lvl.BackColor = System.Drawing.SystemColors.Window
        Me.jnt_Lvl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jnt_Lvl.Location = New System.Drawing.Point(328, 342)
        Me.jnt_Lvl.Name = "jnt_Lvl"
        Me.jnt_Lvl.Size = New System.Drawing.Size(61, 19)
        Me.jnt_Lvl.TabIndex = 369
        Me.jnt_Lvl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Center_l
        '
        Me.Center_l.BackColor = System.Drawing.SystemColors.Window
        Me.Center_l.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Center_l.Location = New System.Drawing.Point(328, 255)
        Me.Center_l.Name = "Center_l"
        Me.Center_l.Size = New System.Drawing.Size(61, 19)
        Me.Center_l.TabIndex = 372
        Me.Center_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(267, 150)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 373
        Me.Label33.Text = "部材符号"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label_kijyun_j
        '
        Me.Label_kijyun_j.BackColor = System.Drawing.Color.LightGray
        Me.Label_kijyun_j.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_kijyun_j.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_kijyun_j.Location = New System.Drawing.Point(229, 128)
        Me.Label_kijyun_j.Name = "Label_kijyun_j"
        Me.Label_kijyun_j.Size = New System.Drawing.Size(240, 3)
        Me.Label_kijyun_j.TabIndex = 10
        Me.Label_kijyun_j.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.GroupBox_Gmas)
        Me.SplitContainer6.Size = New System.Drawing.Size(1203, 196)
        Me.SplitContainer6.SplitterDistance = 101
        Me.SplitContainer6.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SplitContainer7)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1203, 101)
        Me.GroupBox2.TabIndex = 1040
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "○梁ブラケット / 柱頭パネルゾーン"
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer7.Location = New System.Drawing.Point(3, 15)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.Combo_Pan_Auto)
        Me.SplitContainer7.Panel1.Controls.Add(Me.Combo_Pan_Calc)
        Me.SplitContainer7.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer7.Panel1.Controls.Add(Me.Button_Panel_Clr)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.DataGridView2)
        Me.SplitContainer7.Size = New System.Drawing.Size(1197, 83)
        Me.SplitContainer7.SplitterDistance = 36
        Me.SplitContainer7.TabIndex = 0
        '
        'Combo_Pan_Auto
        '
        Me.Combo_Pan_Auto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Pan_Auto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Pan_Auto.FormattingEnabled = True
        Me.Combo_Pan_Auto.Location = New System.Drawing.Point(237, 6)
        Me.Combo_Pan_Auto.Name = "Combo_Pan_Auto"
        Me.Combo_Pan_Auto.Size = New System.Drawing.Size(141, 20)
        Me.Combo_Pan_Auto.TabIndex = 1047
        '
        'Combo_Pan_Calc
        '
        Me.Combo_Pan_Calc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Pan_Calc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Pan_Calc.FormattingEnabled = True
        Me.Combo_Pan_Calc.Location = New System.Drawing.Point(16, 6)
        Me.Combo_Pan_Calc.Name = "Combo_Pan_Calc"
        Me.Combo_Pan_Calc.Size = New System.Drawing.Size(205, 20)
        Me.Combo_Pan_Calc.TabIndex = 1046
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(582, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(195, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "パネルPL自動計算"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button_Panel_Clr
        '
        Me.Button_Panel_Clr.Location = New System.Drawing.Point(783, 3)
        Me.Button_Panel_Clr.Name = "Button_Panel_Clr"
        Me.Button_Panel_Clr.Size = New System.Drawing.Size(195, 23)
        Me.Button_Panel_Clr.TabIndex = 1
        Me.Button_Panel_Clr.Text = "ﾌﾞﾗｹｯﾄを残してﾊﾟﾈﾙを初期化"
        Me.Button_Panel_Clr.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridView2Column00, Me.DataGridView2Column01, Me.DataGridView2Column02, Me.DataGridView2Column03, Me.DataGridView2Column04, Me.DataGridView2Column05, Me.DataGridView2Column06, Me.DataGridView2Column07, Me.DataGridView2Column08, Me.DataGridView2Column09, Me.DataGridView2Column10, Me.Column5, Me.DataGridView2Column11, Me.DataGridView2Column12, Me.DataGridView2Column13, Me.DataGridView2Column14, Me.DataGridView2Column15, Me.DataGridView2Column16, Me.DataGridView2Column17, Me.DataGridView2Column18})
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersWidth = 40
        Me.DataGridView2.RowTemplate.Height = 21
        Me.DataGridView2.Size = New System.Drawing.Size(1197, 43)
        Me.DataGridView2.TabIndex = 963
        '
        'DataGridView2Column00
        '
        Me.DataGridView2Column00.HeaderText = "方向"
        Me.DataGridView2Column00.Name = "DataGridView2Column00"
        Me.DataGridView2Column00.Width = 60
        '
        'DataGridView2Column01
        '
        Me.DataGridView2Column01.HeaderText = "梁符号"
        Me.DataGridView2Column01.Name = "DataGridView2Column01"
        Me.DataGridView2Column01.Width = 60
        '
        'DataGridView2Column02
        '
        Me.DataGridView2Column02.HeaderText = "母材"
        Me.DataGridView2Column02.Name = "DataGridView2Column02"
        Me.DataGridView2Column02.Width = 110
        '
        'DataGridView2Column03
        '
        Me.DataGridView2Column03.HeaderText = "材種"
        Me.DataGridView2Column03.Name = "DataGridView2Column03"
        Me.DataGridView2Column03.Width = 60
        '
        'DataGridView2Column04
        '
        Me.DataGridView2Column04.HeaderText = "長さ"
        Me.DataGridView2Column04.Name = "DataGridView2Column04"
        Me.DataGridView2Column04.Width = 60
        '
        'DataGridView2Column05
        '
        Me.DataGridView2Column05.HeaderText = "ﾚﾍﾞﾙ"
        Me.DataGridView2Column05.Name = "DataGridView2Column05"
        Me.DataGridView2Column05.Width = 60
        '
        'DataGridView2Column06
        '
        Me.DataGridView2Column06.HeaderText = "錆止種類"
        Me.DataGridView2Column06.Name = "DataGridView2Column06"
        '
        'DataGridView2Column07
        '
        Me.DataGridView2Column07.HeaderText = "位置"
        Me.DataGridView2Column07.Name = "DataGridView2Column07"
        Me.DataGridView2Column07.Width = 50
        '
        'DataGridView2Column08
        '
        Me.DataGridView2Column08.HeaderText = "被覆種類"
        Me.DataGridView2Column08.Name = "DataGridView2Column08"
        '
        'DataGridView2Column09
        '
        Me.DataGridView2Column09.HeaderText = "位置"
        Me.DataGridView2Column09.Name = "DataGridView2Column09"
        Me.DataGridView2Column09.Width = 50
        '
        'DataGridView2Column10
        '
        Me.DataGridView2Column10.HeaderText = "ｸﾘｱ"
        Me.DataGridView2Column10.Name = "DataGridView2Column10"
        Me.DataGridView2Column10.Width = 40
        '
        'Column5
        '
        Me.Column5.HeaderText = "被覆天端"
        Me.Column5.Name = "Column5"
        '
        'DataGridView2Column11
        '
        Me.DataGridView2Column11.HeaderText = "ﾒｯｷ"
        Me.DataGridView2Column11.Name = "DataGridView2Column11"
        Me.DataGridView2Column11.Width = 110
        '
        'DataGridView2Column12
        '
        Me.DataGridView2Column12.HeaderText = "ﾀﾞｲﾔﾀｲﾌﾟ"
        Me.DataGridView2Column12.Name = "DataGridView2Column12"
        Me.DataGridView2Column12.Width = 60
        '
        'DataGridView2Column13
        '
        Me.DataGridView2Column13.HeaderText = "板厚"
        Me.DataGridView2Column13.Name = "DataGridView2Column13"
        Me.DataGridView2Column13.Width = 50
        '
        'DataGridView2Column14
        '
        Me.DataGridView2Column14.HeaderText = "鋼種"
        Me.DataGridView2Column14.Name = "DataGridView2Column14"
        Me.DataGridView2Column14.Width = 50
        '
        'DataGridView2Column15
        '
        Me.DataGridView2Column15.HeaderText = "X"
        Me.DataGridView2Column15.Name = "DataGridView2Column15"
        Me.DataGridView2Column15.Width = 50
        '
        'DataGridView2Column16
        '
        Me.DataGridView2Column16.HeaderText = "Y"
        Me.DataGridView2Column16.Name = "DataGridView2Column16"
        Me.DataGridView2Column16.Width = 50
        '
        'DataGridView2Column17
        '
        Me.DataGridView2Column17.HeaderText = "ﾚﾍﾞﾙ"
        Me.DataGridView2Column17.Name = "DataGridView2Column17"
        Me.DataGridView2Column17.Width = 50
        '
        'DataGridView2Column18
        '
        Me.DataGridView2Column18.HeaderText = "算定"
        Me.DataGridView2Column18.Name = "DataGridView2Column18"
        Me.DataGridView2Column18.Width = 50
        '
        'GroupBox_Gmas
        '
        Me.GroupBox_Gmas.Controls.Add(Me.DataGridView101)
        Me.GroupBox_Gmas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Gmas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox_Gmas.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_Gmas.Name = "GroupBox_Gmas"
        Me.GroupBox_Gmas.Size = New System.Drawing.Size(1203, 91)
        Me.GroupBox_Gmas.TabIndex = 276
        Me.GroupBox_Gmas.TabStop = False
        Me.GroupBox_Gmas.Text = "○ 追加拾い 　※入力単位は、＜ｍ＞ です。　※固定変数は、IL, CL, JL のみで、ｍ値が代入されます。"
        '
        'DataGridView101
        '
        Me.DataGridView101.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView101.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column12, Me.Column9, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn13, Me.Column10, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.Column1, Me.Column2, Me.Column8, Me.Column6, Me.Colum12, Me.Column3, Me.Column4, Me.Column7})
        Me.DataGridView101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView101.Location = New System.Drawing.Point(3, 15)
        Me.DataGridView101.Name = "DataGridView101"
        Me.DataGridView101.RowHeadersWidth = 40
        Me.DataGridView101.RowTemplate.Height = 21
        Me.DataGridView101.Size = New System.Drawing.Size(1197, 73)
        Me.DataGridView101.TabIndex = 962
        '
        'Column12
        '
        Me.Column12.HeaderText = "区分"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 50
        '
        'Column9
        '
        Me.Column9.HeaderText = "工種"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 60
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "項目"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 80
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "材質"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 50
        '
        'Column10
        '
        Me.Column10.HeaderText = "摘要(1)"
        Me.Column10.Name = "Column10"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "摘要(2)"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 80
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 40
        '
        'Column1
        '
        Me.Column1.HeaderText = "拾い式（×）"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 220
        '
        'Column2
        '
        Me.Column2.HeaderText = "変数"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 40
        '
        'Column8
        '
        Me.Column8.HeaderText = "結果"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "結果*倍"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'Colum12
        '
        Me.Colum12.HeaderText = "桁"
        Me.Colum12.Name = "Colum12"
        Me.Colum12.Width = 40
        '
        'Column3
        '
        Me.Column3.HeaderText = "解説"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 120
        '
        'Column4
        '
        Me.Column4.HeaderText = "warninng!"
        Me.Column4.Name = "Column4"
        '
        'Column7
        '
        Me.Column7.HeaderText = "メモ"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 150
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加2ToolStripMenuItem, Me.ToolStripSeparator2, Me.行コピー2ToolStripMenuItem, Me.行貼付2ToolStripMenuItem, Me.ToolStripSeparator3, Me.行削除2ToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(146, 104)
        '
        '行追加2ToolStripMenuItem
        '
        Me.行追加2ToolStripMenuItem.Name = "行追加2ToolStripMenuItem"
        Me.行追加2ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加2ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー2ToolStripMenuItem
        '
        Me.行コピー2ToolStripMenuItem.Name = "行コピー2ToolStripMenuItem"
        Me.行コピー2ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー2ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付2ToolStripMenuItem
        '
        Me.行貼付2ToolStripMenuItem.Name = "行貼付2ToolStripMenuItem"
        Me.行貼付2ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付2ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(142, 6)
        '
        '行削除2ToolStripMenuItem
        '
        Me.行削除2ToolStripMenuItem.Name = "行削除2ToolStripMenuItem"
        Me.行削除2ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除2ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(217, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 12)
        Me.Label9.TabIndex = 1066
        Me.Label9.Text = "※省略時、拾わない"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(217, 153)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(103, 12)
        Me.Label20.TabIndex = 1067
        Me.Label20.Text = "※省略時、拾わない"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_SKobetu_Col
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1708, 703)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_SKobetu_Col"
        Me.Text = "Form_SKobetu_Col"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip_101.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Gmas.ResumeLayout(False)
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
