Partial Class Form_SKobetu_Gir
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_SKobetu_Gir))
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
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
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
        Me.List_mas = New System.Windows.Forms.ListBox()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label_mes = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.spn_siki = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Combo_yoko = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Edge_jl = New System.Windows.Forms.TextBox()
        Me.Edge_il = New System.Windows.Forms.TextBox()
        Me.Label_Bolt_syu = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.taika_Ten = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.sabi_Kom = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.jnt_nR = New System.Windows.Forms.TextBox()
        Me.jnt_nL = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.You_W_j = New System.Windows.Forms.TextBox()
        Me.You_Fd_j = New System.Windows.Forms.TextBox()
        Me.You_Fu_j = New System.Windows.Forms.TextBox()
        Me.You_W_i = New System.Windows.Forms.TextBox()
        Me.You_Fd_i = New System.Windows.Forms.TextBox()
        Me.You_Fu_i = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.taika_Pos = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.sabi_Pos = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.taika_Clr = New System.Windows.Forms.TextBox()
        Me.mekki_Kom = New System.Windows.Forms.TextBox()
        Me.taika_Kom = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cwwR = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cwwL = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label_j = New System.Windows.Forms.Label()
        Me.Label_i = New System.Windows.Forms.Label()
        Me.Combo_pos = New System.Windows.Forms.ComboBox()
        Me.sGL = New System.Windows.Forms.Label()
        Me.Combo_jntR = New System.Windows.Forms.ComboBox()
        Me.Label_Gir = New System.Windows.Forms.Label()
        Me.Combo_jntL = New System.Windows.Forms.ComboBox()
        Me.Label_G = New System.Windows.Forms.Label()
        Me.Combo_sigR = New System.Windows.Forms.ComboBox()
        Me.spnl = New System.Windows.Forms.TextBox()
        Me.Combo_sigL = New System.Windows.Forms.ComboBox()
        Me.Label_Cld = New System.Windows.Forms.Label()
        Me.Label_Crd = New System.Windows.Forms.Label()
        Me.Label_Gl = New System.Windows.Forms.Label()
        Me.Label_Gr = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.jntL = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.jntR = New System.Windows.Forms.TextBox()
        Me.jntlR = New System.Windows.Forms.TextBox()
        Me.inam = New System.Windows.Forms.TextBox()
        Me.jntlL = New System.Windows.Forms.TextBox()
        Me.jnam = New System.Windows.Forms.TextBox()
        Me.Label_jRt = New System.Windows.Forms.Label()
        Me.Label_jLt = New System.Windows.Forms.Label()
        Me.gfu = New System.Windows.Forms.TextBox()
        Me.Label_jR = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label_jL = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.sigR = New System.Windows.Forms.TextBox()
        Me.cfuL = New System.Windows.Forms.TextBox()
        Me.sigL = New System.Windows.Forms.TextBox()
        Me.cyoL = New System.Windows.Forms.TextBox()
        Me.gzwR = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.gzwL = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.gzwC = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.gzfR = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.gzfL = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.gzfC = New System.Windows.Forms.TextBox()
        Me.Combo_calc = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cfuR = New System.Windows.Forms.TextBox()
        Me.croR = New System.Windows.Forms.TextBox()
        Me.cyoR = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.croL = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Center_l = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Combo_hou = New System.Windows.Forms.ComboBox()
        Me.Label_spn = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cbuR = New System.Windows.Forms.TextBox()
        Me.cbuL = New System.Windows.Forms.TextBox()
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
        Me.Label49 = New System.Windows.Forms.Label()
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
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox_Gmas.SuspendLayout()
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Put})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1732, 24)
        Me.MenuStrip1.TabIndex = 329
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1732, 770)
        Me.SplitContainer1.SplitterDistance = 710
        Me.SplitContainer1.TabIndex = 330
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(710, 770)
        Me.SplitContainer2.SplitterDistance = 702
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.DataGridView1)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.List_mas)
        Me.SplitContainer4.Size = New System.Drawing.Size(710, 702)
        Me.SplitContainer4.SplitterDistance = 540
        Me.SplitContainer4.TabIndex = 0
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
        Me.DataGridView1.Size = New System.Drawing.Size(540, 702)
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
        Me.Column1_4.HeaderText = "層1"
        Me.Column1_4.Name = "Column1_4"
        Me.Column1_4.Width = 50
        '
        'Column1_5
        '
        Me.Column1_5.FillWeight = 90.0!
        Me.Column1_5.HeaderText = "層2"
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
        'List_mas
        '
        Me.List_mas.BackColor = System.Drawing.SystemColors.Window
        Me.List_mas.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_mas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List_mas.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_mas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_mas.ItemHeight = 12
        Me.List_mas.Location = New System.Drawing.Point(0, 0)
        Me.List_mas.Name = "List_mas"
        Me.List_mas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_mas.Size = New System.Drawing.Size(166, 702)
        Me.List_mas.TabIndex = 349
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
        Me.SplitContainer3.Size = New System.Drawing.Size(710, 64)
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
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label49)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label46)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label45)
        Me.SplitContainer5.Panel1.Controls.Add(Me.spn_siki)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label44)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label43)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Combo_yoko)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Edge_jl)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Edge_il)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Bolt_syu)
        Me.SplitContainer5.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cwwR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cwwL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_j)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_i)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Combo_pos)
        Me.SplitContainer5.Panel1.Controls.Add(Me.sGL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Combo_jntR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Gir)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Combo_jntL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_G)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Combo_sigR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.spnl)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Combo_sigL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Cld)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Crd)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Gl)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_Gr)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer5.Panel1.Controls.Add(Me.jntL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer5.Panel1.Controls.Add(Me.jntR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.jntlR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.inam)
        Me.SplitContainer5.Panel1.Controls.Add(Me.jntlL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.jnam)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_jRt)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_jLt)
        Me.SplitContainer5.Panel1.Controls.Add(Me.gfu)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_jR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_jL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer5.Panel1.Controls.Add(Me.sigR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cfuL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.sigL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cyoL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.gzwR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainer5.Panel1.Controls.Add(Me.gzwL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label20)
        Me.SplitContainer5.Panel1.Controls.Add(Me.gzwC)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label21)
        Me.SplitContainer5.Panel1.Controls.Add(Me.gzfR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer5.Panel1.Controls.Add(Me.gzfL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label23)
        Me.SplitContainer5.Panel1.Controls.Add(Me.gzfC)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Combo_calc)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label29)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label30)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cfuR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.croR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cyoR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label32)
        Me.SplitContainer5.Panel1.Controls.Add(Me.croL)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label31)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Center_l)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label33)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Combo_hou)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label_spn)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label37)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cbuR)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cbuL)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.GroupBox_Gmas)
        Me.SplitContainer5.Size = New System.Drawing.Size(1018, 770)
        Me.SplitContainer5.SplitterDistance = 507
        Me.SplitContainer5.TabIndex = 1003
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(596, 99)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(31, 12)
        Me.Label46.TabIndex = 1035
        Me.Label46.Text = "(mm)"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(61, 94)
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
        Me.spn_siki.Location = New System.Drawing.Point(128, 92)
        Me.spn_siki.Name = "spn_siki"
        Me.spn_siki.Size = New System.Drawing.Size(462, 19)
        Me.spn_siki.TabIndex = 1032
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(11, 482)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(592, 12)
        Me.Label44.TabIndex = 1023
        Me.Label44.Text = "※H形柱の弱軸方向に 小梁が縦（鉛直強軸）で取り付く場合、柱内のGPLは拾うが上下のﾊｻﾐPLは自動的には拾っていない"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(400, 36)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(67, 12)
        Me.Label43.TabIndex = 1022
        Me.Label43.Text = "横使い(H鋼)"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_yoko
        '
        Me.Combo_yoko.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_yoko.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_yoko.FormattingEnabled = True
        Me.Combo_yoko.Location = New System.Drawing.Point(386, 54)
        Me.Combo_yoko.Name = "Combo_yoko"
        Me.Combo_yoko.Size = New System.Drawing.Size(114, 20)
        Me.Combo_yoko.TabIndex = 1021
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(297, 356)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 12)
        Me.Label17.TabIndex = 1020
        Me.Label17.Text = "CL="
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(448, 353)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 12)
        Me.Label16.TabIndex = 1019
        Me.Label16.Text = "JL="
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(177, 355)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 12)
        Me.Label15.TabIndex = 1018
        Me.Label15.Text = "IL="
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Edge_jl
        '
        Me.Edge_jl.BackColor = System.Drawing.SystemColors.Control
        Me.Edge_jl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Edge_jl.Location = New System.Drawing.Point(475, 353)
        Me.Edge_jl.Name = "Edge_jl"
        Me.Edge_jl.Size = New System.Drawing.Size(59, 19)
        Me.Edge_jl.TabIndex = 1017
        Me.Edge_jl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Edge_il
        '
        Me.Edge_il.BackColor = System.Drawing.SystemColors.Control
        Me.Edge_il.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Edge_il.Location = New System.Drawing.Point(201, 355)
        Me.Edge_il.Name = "Edge_il"
        Me.Edge_il.Size = New System.Drawing.Size(59, 19)
        Me.Edge_il.TabIndex = 1016
        Me.Edge_il.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Bolt_syu
        '
        Me.Label_Bolt_syu.AutoSize = True
        Me.Label_Bolt_syu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Bolt_syu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Bolt_syu.Location = New System.Drawing.Point(607, 450)
        Me.Label_Bolt_syu.Name = "Label_Bolt_syu"
        Me.Label_Bolt_syu.Size = New System.Drawing.Size(32, 14)
        Me.Label_Bolt_syu.TabIndex = 1015
        Me.Label_Bolt_syu.Text = "･････"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.taika_Ten)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.sabi_Kom)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.jnt_nR)
        Me.GroupBox1.Controls.Add(Me.jnt_nL)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.You_W_j)
        Me.GroupBox1.Controls.Add(Me.You_Fd_j)
        Me.GroupBox1.Controls.Add(Me.You_Fu_j)
        Me.GroupBox1.Controls.Add(Me.You_W_i)
        Me.GroupBox1.Controls.Add(Me.You_Fd_i)
        Me.GroupBox1.Controls.Add(Me.You_Fu_i)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.taika_Pos)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.sabi_Pos)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.taika_Clr)
        Me.GroupBox1.Controls.Add(Me.mekki_Kom)
        Me.GroupBox1.Controls.Add(Me.taika_Kom)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(709, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(297, 420)
        Me.GroupBox1.TabIndex = 1014
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "●ｵﾌﾟｼｮﾝ"
        '
        'taika_Ten
        '
        Me.taika_Ten.BackColor = System.Drawing.SystemColors.Window
        Me.taika_Ten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taika_Ten.Location = New System.Drawing.Point(67, 323)
        Me.taika_Ten.Name = "taika_Ten"
        Me.taika_Ten.Size = New System.Drawing.Size(187, 19)
        Me.taika_Ten.TabIndex = 1053
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(8, 327)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(53, 12)
        Me.Label48.TabIndex = 1052
        Me.Label48.Text = "耐火天端"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sabi_Kom
        '
        Me.sabi_Kom.BackColor = System.Drawing.SystemColors.Window
        Me.sabi_Kom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sabi_Kom.Location = New System.Drawing.Point(67, 196)
        Me.sabi_Kom.Name = "sabi_Kom"
        Me.sabi_Kom.Size = New System.Drawing.Size(187, 19)
        Me.sabi_Kom.TabIndex = 1051
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(18, 198)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(39, 12)
        Me.Label47.TabIndex = 1050
        Me.Label47.Text = "錆止め"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'jnt_nR
        '
        Me.jnt_nR.BackColor = System.Drawing.SystemColors.Window
        Me.jnt_nR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jnt_nR.Location = New System.Drawing.Point(128, 39)
        Me.jnt_nR.Name = "jnt_nR"
        Me.jnt_nR.Size = New System.Drawing.Size(36, 19)
        Me.jnt_nR.TabIndex = 1049
        Me.jnt_nR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'jnt_nL
        '
        Me.jnt_nL.BackColor = System.Drawing.SystemColors.Window
        Me.jnt_nL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jnt_nL.Location = New System.Drawing.Point(128, 19)
        Me.jnt_nL.Name = "jnt_nL"
        Me.jnt_nL.Size = New System.Drawing.Size(36, 19)
        Me.jnt_nL.TabIndex = 1048
        Me.jnt_nL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(191, 111)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(36, 12)
        Me.Label42.TabIndex = 1047
        Me.Label42.Text = "ｳｴｯﾌﾞ"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(103, 111)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(74, 12)
        Me.Label40.TabIndex = 1046
        Me.Label40.Text = "ﾌﾗﾝｼﾞ(上/下)"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'You_W_j
        '
        Me.You_W_j.BackColor = System.Drawing.SystemColors.Window
        Me.You_W_j.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.You_W_j.Location = New System.Drawing.Point(192, 149)
        Me.You_W_j.Name = "You_W_j"
        Me.You_W_j.Size = New System.Drawing.Size(37, 19)
        Me.You_W_j.TabIndex = 1045
        Me.You_W_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'You_Fd_j
        '
        Me.You_Fd_j.BackColor = System.Drawing.SystemColors.Window
        Me.You_Fd_j.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.You_Fd_j.Location = New System.Drawing.Point(143, 149)
        Me.You_Fd_j.Name = "You_Fd_j"
        Me.You_Fd_j.Size = New System.Drawing.Size(37, 19)
        Me.You_Fd_j.TabIndex = 1044
        Me.You_Fd_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'You_Fu_j
        '
        Me.You_Fu_j.BackColor = System.Drawing.SystemColors.Window
        Me.You_Fu_j.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.You_Fu_j.Location = New System.Drawing.Point(105, 149)
        Me.You_Fu_j.Name = "You_Fu_j"
        Me.You_Fu_j.Size = New System.Drawing.Size(37, 19)
        Me.You_Fu_j.TabIndex = 1043
        Me.You_Fu_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'You_W_i
        '
        Me.You_W_i.BackColor = System.Drawing.SystemColors.Window
        Me.You_W_i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.You_W_i.Location = New System.Drawing.Point(192, 129)
        Me.You_W_i.Name = "You_W_i"
        Me.You_W_i.Size = New System.Drawing.Size(37, 19)
        Me.You_W_i.TabIndex = 1042
        Me.You_W_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'You_Fd_i
        '
        Me.You_Fd_i.BackColor = System.Drawing.SystemColors.Window
        Me.You_Fd_i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.You_Fd_i.Location = New System.Drawing.Point(143, 129)
        Me.You_Fd_i.Name = "You_Fd_i"
        Me.You_Fd_i.Size = New System.Drawing.Size(37, 19)
        Me.You_Fd_i.TabIndex = 1041
        Me.You_Fd_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'You_Fu_i
        '
        Me.You_Fu_i.BackColor = System.Drawing.SystemColors.Window
        Me.You_Fu_i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.You_Fu_i.Location = New System.Drawing.Point(105, 129)
        Me.You_Fu_i.Name = "You_Fu_i"
        Me.You_Fu_i.Size = New System.Drawing.Size(37, 19)
        Me.You_Fu_i.TabIndex = 1040
        Me.You_Fu_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(31, 281)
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
        Me.Label39.Location = New System.Drawing.Point(143, 279)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(132, 12)
        Me.Label39.TabIndex = 1037
        Me.Label39.Text = "←L R U D を指定 1=ALL"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'taika_Pos
        '
        Me.taika_Pos.BackColor = System.Drawing.SystemColors.Window
        Me.taika_Pos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taika_Pos.Location = New System.Drawing.Point(67, 277)
        Me.taika_Pos.Name = "taika_Pos"
        Me.taika_Pos.Size = New System.Drawing.Size(70, 19)
        Me.taika_Pos.TabIndex = 1036
        Me.taika_Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(142, 218)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(132, 12)
        Me.Label38.TabIndex = 1035
        Me.Label38.Text = "←L R U D を指定 1=ALL"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sabi_Pos
        '
        Me.sabi_Pos.BackColor = System.Drawing.SystemColors.Window
        Me.sabi_Pos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sabi_Pos.Location = New System.Drawing.Point(67, 218)
        Me.sabi_Pos.Name = "sabi_Pos"
        Me.sabi_Pos.Size = New System.Drawing.Size(70, 19)
        Me.sabi_Pos.TabIndex = 1034
        Me.sabi_Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(28, 303)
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
        Me.taika_Clr.Location = New System.Drawing.Point(67, 298)
        Me.taika_Clr.Name = "taika_Clr"
        Me.taika_Clr.Size = New System.Drawing.Size(70, 19)
        Me.taika_Clr.TabIndex = 1032
        Me.taika_Clr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mekki_Kom
        '
        Me.mekki_Kom.BackColor = System.Drawing.SystemColors.Window
        Me.mekki_Kom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mekki_Kom.Location = New System.Drawing.Point(67, 356)
        Me.mekki_Kom.Name = "mekki_Kom"
        Me.mekki_Kom.Size = New System.Drawing.Size(187, 19)
        Me.mekki_Kom.TabIndex = 1031
        '
        'taika_Kom
        '
        Me.taika_Kom.BackColor = System.Drawing.SystemColors.Window
        Me.taika_Kom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taika_Kom.Location = New System.Drawing.Point(67, 256)
        Me.taika_Kom.Name = "taika_Kom"
        Me.taika_Kom.Size = New System.Drawing.Size(187, 19)
        Me.taika_Kom.TabIndex = 1030
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 260)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 12)
        Me.Label35.TabIndex = 1029
        Me.Label35.Text = "耐火被覆"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(12, 358)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(49, 12)
        Me.Label34.TabIndex = 1027
        Me.Label34.Text = "亜鉛ﾒｯｷ"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(28, 220)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 1025
        Me.Label28.Text = "位置"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(75, 149)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 12)
        Me.Label27.TabIndex = 1023
        Me.Label27.Text = "ｊ 端"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(15, 131)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 12)
        Me.Label26.TabIndex = 1021
        Me.Label26.Text = "端部溶接"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(74, 131)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 12)
        Me.Label25.TabIndex = 1020
        Me.Label25.Text = "ｉ 端"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(170, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 12)
        Me.Label24.TabIndex = 1018
        Me.Label24.Text = "加算数を指定"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(15, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(193, 12)
        Me.Label18.TabIndex = 1017
        Me.Label18.Text = "継手が片端あたり、2か所以上ある場合"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 1014
        Me.Label12.Text = "継手加算数"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(98, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 12)
        Me.Label9.TabIndex = 1013
        Me.Label9.Text = "ｊ 端"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(98, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 12)
        Me.Label5.TabIndex = 1011
        Me.Label5.Text = "ｉ 端"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(260, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 12)
        Me.Label8.TabIndex = 1009
        Me.Label8.Text = "拾い対称部位"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cwwR
        '
        Me.cwwR.BackColor = System.Drawing.SystemColors.Control
        Me.cwwR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cwwR.Location = New System.Drawing.Point(583, 371)
        Me.cwwR.Name = "cwwR"
        Me.cwwR.Size = New System.Drawing.Size(56, 19)
        Me.cwwR.TabIndex = 1007
        Me.cwwR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(641, 373)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 1008
        Me.Label7.Text = "幅"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cwwL
        '
        Me.cwwL.BackColor = System.Drawing.SystemColors.Control
        Me.cwwL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cwwL.Location = New System.Drawing.Point(74, 371)
        Me.cwwL.Name = "cwwL"
        Me.cwwL.Size = New System.Drawing.Size(56, 19)
        Me.cwwL.TabIndex = 1005
        Me.cwwL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(46, 373)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 1006
        Me.Label6.Text = "幅"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_j
        '
        Me.Label_j.BackColor = System.Drawing.Color.LightGray
        Me.Label_j.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_j.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_j.Location = New System.Drawing.Point(560, 164)
        Me.Label_j.Name = "Label_j"
        Me.Label_j.Size = New System.Drawing.Size(3, 300)
        Me.Label_j.TabIndex = 1004
        Me.Label_j.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_i
        '
        Me.Label_i.BackColor = System.Drawing.Color.LightGray
        Me.Label_i.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_i.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_i.Location = New System.Drawing.Point(154, 164)
        Me.Label_i.Name = "Label_i"
        Me.Label_i.Size = New System.Drawing.Size(3, 300)
        Me.Label_i.TabIndex = 1003
        Me.Label_i.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_pos
        '
        Me.Combo_pos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_pos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_pos.FormattingEnabled = True
        Me.Combo_pos.Location = New System.Drawing.Point(223, 54)
        Me.Combo_pos.Name = "Combo_pos"
        Me.Combo_pos.Size = New System.Drawing.Size(157, 20)
        Me.Combo_pos.TabIndex = 1002
        '
        'sGL
        '
        Me.sGL.AutoSize = True
        Me.sGL.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.sGL.Location = New System.Drawing.Point(34, 16)
        Me.sGL.Name = "sGL"
        Me.sGL.Size = New System.Drawing.Size(26, 12)
        Me.sGL.TabIndex = 280
        Me.sGL.Text = "***"
        '
        'Combo_jntR
        '
        Me.Combo_jntR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_jntR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_jntR.FormattingEnabled = True
        Me.Combo_jntR.Location = New System.Drawing.Point(458, 203)
        Me.Combo_jntR.Name = "Combo_jntR"
        Me.Combo_jntR.Size = New System.Drawing.Size(87, 20)
        Me.Combo_jntR.TabIndex = 1001
        '
        'Label_Gir
        '
        Me.Label_Gir.AutoSize = True
        Me.Label_Gir.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gir.ForeColor = System.Drawing.Color.Red
        Me.Label_Gir.Location = New System.Drawing.Point(276, 16)
        Me.Label_Gir.Name = "Label_Gir"
        Me.Label_Gir.Size = New System.Drawing.Size(17, 12)
        Me.Label_Gir.TabIndex = 281
        Me.Label_Gir.Text = "★"
        '
        'Combo_jntL
        '
        Me.Combo_jntL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_jntL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_jntL.FormattingEnabled = True
        Me.Combo_jntL.Location = New System.Drawing.Point(184, 203)
        Me.Combo_jntL.Name = "Combo_jntL"
        Me.Combo_jntL.Size = New System.Drawing.Size(87, 20)
        Me.Combo_jntL.TabIndex = 1000
        '
        'Label_G
        '
        Me.Label_G.BackColor = System.Drawing.Color.Transparent
        Me.Label_G.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_G.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_G.Location = New System.Drawing.Point(279, 328)
        Me.Label_G.Name = "Label_G"
        Me.Label_G.Size = New System.Drawing.Size(160, 20)
        Me.Label_G.TabIndex = 286
        Me.Label_G.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_sigR
        '
        Me.Combo_sigR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sigR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sigR.FormattingEnabled = True
        Me.Combo_sigR.Location = New System.Drawing.Point(439, 389)
        Me.Combo_sigR.Name = "Combo_sigR"
        Me.Combo_sigR.Size = New System.Drawing.Size(107, 20)
        Me.Combo_sigR.TabIndex = 999
        '
        'spnl
        '
        Me.spnl.BackColor = System.Drawing.Color.LightYellow
        Me.spnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnl.Location = New System.Drawing.Point(320, 164)
        Me.spnl.Name = "spnl"
        Me.spnl.Size = New System.Drawing.Size(75, 19)
        Me.spnl.TabIndex = 287
        Me.spnl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_sigL
        '
        Me.Combo_sigL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sigL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sigL.FormattingEnabled = True
        Me.Combo_sigL.Location = New System.Drawing.Point(169, 390)
        Me.Combo_sigL.Name = "Combo_sigL"
        Me.Combo_sigL.Size = New System.Drawing.Size(107, 20)
        Me.Combo_sigL.TabIndex = 998
        '
        'Label_Cld
        '
        Me.Label_Cld.BackColor = System.Drawing.Color.Transparent
        Me.Label_Cld.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Cld.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Cld.Location = New System.Drawing.Point(144, 270)
        Me.Label_Cld.Name = "Label_Cld"
        Me.Label_Cld.Size = New System.Drawing.Size(22, 180)
        Me.Label_Cld.TabIndex = 288
        Me.Label_Cld.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Crd
        '
        Me.Label_Crd.BackColor = System.Drawing.Color.Transparent
        Me.Label_Crd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Crd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Crd.Location = New System.Drawing.Point(550, 270)
        Me.Label_Crd.Name = "Label_Crd"
        Me.Label_Crd.Size = New System.Drawing.Size(22, 180)
        Me.Label_Crd.TabIndex = 289
        Me.Label_Crd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Gl
        '
        Me.Label_Gl.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gl.Location = New System.Drawing.Point(166, 328)
        Me.Label_Gl.Name = "Label_Gl"
        Me.Label_Gl.Size = New System.Drawing.Size(113, 20)
        Me.Label_Gl.TabIndex = 295
        Me.Label_Gl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Gr
        '
        Me.Label_Gr.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gr.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gr.Location = New System.Drawing.Point(439, 328)
        Me.Label_Gr.Name = "Label_Gr"
        Me.Label_Gr.Size = New System.Drawing.Size(111, 20)
        Me.Label_Gr.TabIndex = 296
        Me.Label_Gr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(423, 287)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 994
        Me.Label11.Text = "継手"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'jntL
        '
        Me.jntL.BackColor = System.Drawing.Color.LightCyan
        Me.jntL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jntL.Location = New System.Drawing.Point(240, 304)
        Me.jntL.Name = "jntL"
        Me.jntL.Size = New System.Drawing.Size(79, 19)
        Me.jntL.TabIndex = 297
        Me.jntL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(263, 287)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 993
        Me.Label10.Text = "継手"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'jntR
        '
        Me.jntR.BackColor = System.Drawing.Color.LightCyan
        Me.jntR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jntR.Location = New System.Drawing.Point(397, 304)
        Me.jntR.Name = "jntR"
        Me.jntR.Size = New System.Drawing.Size(79, 19)
        Me.jntR.TabIndex = 298
        Me.jntR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'jntlR
        '
        Me.jntlR.BackColor = System.Drawing.SystemColors.Window
        Me.jntlR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jntlR.Location = New System.Drawing.Point(469, 229)
        Me.jntlR.Name = "jntlR"
        Me.jntlR.Size = New System.Drawing.Size(59, 19)
        Me.jntlR.TabIndex = 992
        Me.jntlR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'inam
        '
        Me.inam.BackColor = System.Drawing.Color.LightYellow
        Me.inam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.inam.Location = New System.Drawing.Point(128, 145)
        Me.inam.Name = "inam"
        Me.inam.Size = New System.Drawing.Size(56, 19)
        Me.inam.TabIndex = 299
        Me.inam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'jntlL
        '
        Me.jntlL.BackColor = System.Drawing.SystemColors.Window
        Me.jntlL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jntlL.Location = New System.Drawing.Point(193, 229)
        Me.jntlL.Name = "jntlL"
        Me.jntlL.Size = New System.Drawing.Size(59, 19)
        Me.jntlL.TabIndex = 991
        Me.jntlL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'jnam
        '
        Me.jnam.BackColor = System.Drawing.Color.LightYellow
        Me.jnam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jnam.Location = New System.Drawing.Point(534, 145)
        Me.jnam.Name = "jnam"
        Me.jnam.Size = New System.Drawing.Size(56, 19)
        Me.jnam.TabIndex = 300
        Me.jnam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_jRt
        '
        Me.Label_jRt.BackColor = System.Drawing.Color.LightGray
        Me.Label_jRt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_jRt.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_jRt.Location = New System.Drawing.Point(436, 254)
        Me.Label_jRt.Name = "Label_jRt"
        Me.Label_jRt.Size = New System.Drawing.Size(3, 25)
        Me.Label_jRt.TabIndex = 990
        Me.Label_jRt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_jLt
        '
        Me.Label_jLt.BackColor = System.Drawing.Color.LightGray
        Me.Label_jLt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_jLt.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_jLt.Location = New System.Drawing.Point(276, 254)
        Me.Label_jLt.Name = "Label_jLt"
        Me.Label_jLt.Size = New System.Drawing.Size(3, 25)
        Me.Label_jLt.TabIndex = 989
        Me.Label_jLt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gfu
        '
        Me.gfu.BackColor = System.Drawing.Color.LightGreen
        Me.gfu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfu.Location = New System.Drawing.Point(318, 304)
        Me.gfu.Name = "gfu"
        Me.gfu.Size = New System.Drawing.Size(80, 19)
        Me.gfu.TabIndex = 301
        Me.gfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_jR
        '
        Me.Label_jR.BackColor = System.Drawing.Color.LightGray
        Me.Label_jR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_jR.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_jR.Location = New System.Drawing.Point(438, 251)
        Me.Label_jR.Name = "Label_jR"
        Me.Label_jR.Size = New System.Drawing.Size(122, 3)
        Me.Label_jR.TabIndex = 988
        Me.Label_jR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(193, 287)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 303
        Me.Label13.Text = "仕口"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_jL
        '
        Me.Label_jL.BackColor = System.Drawing.Color.LightGray
        Me.Label_jL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_jL.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_jL.Location = New System.Drawing.Point(157, 251)
        Me.Label_jL.Name = "Label_jL"
        Me.Label_jL.Size = New System.Drawing.Size(121, 3)
        Me.Label_jL.TabIndex = 987
        Me.Label_jL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(499, 287)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 304
        Me.Label14.Text = "仕口"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sigR
        '
        Me.sigR.BackColor = System.Drawing.Color.PapayaWhip
        Me.sigR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sigR.Location = New System.Drawing.Point(475, 304)
        Me.sigR.Name = "sigR"
        Me.sigR.Size = New System.Drawing.Size(75, 19)
        Me.sigR.TabIndex = 986
        Me.sigR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cfuL
        '
        Me.cfuL.BackColor = System.Drawing.Color.LightCyan
        Me.cfuL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfuL.Location = New System.Drawing.Point(17, 327)
        Me.cfuL.Name = "cfuL"
        Me.cfuL.Size = New System.Drawing.Size(113, 19)
        Me.cfuL.TabIndex = 315
        Me.cfuL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sigL
        '
        Me.sigL.BackColor = System.Drawing.Color.PapayaWhip
        Me.sigL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sigL.Location = New System.Drawing.Point(166, 304)
        Me.sigL.Name = "sigL"
        Me.sigL.Size = New System.Drawing.Size(75, 19)
        Me.sigL.TabIndex = 985
        Me.sigL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cyoL
        '
        Me.cyoL.BackColor = System.Drawing.SystemColors.Window
        Me.cyoL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cyoL.Location = New System.Drawing.Point(74, 392)
        Me.cyoL.Name = "cyoL"
        Me.cyoL.Size = New System.Drawing.Size(56, 19)
        Me.cyoL.TabIndex = 316
        Me.cyoL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gzwR
        '
        Me.gzwR.BackColor = System.Drawing.SystemColors.Control
        Me.gzwR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gzwR.Location = New System.Drawing.Point(460, 439)
        Me.gzwR.Name = "gzwR"
        Me.gzwR.Size = New System.Drawing.Size(68, 19)
        Me.gzwR.TabIndex = 984
        Me.gzwR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(46, 311)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 317
        Me.Label19.Text = "支点部材"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gzwL
        '
        Me.gzwL.BackColor = System.Drawing.SystemColors.Control
        Me.gzwL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gzwL.Location = New System.Drawing.Point(184, 439)
        Me.gzwL.Name = "gzwL"
        Me.gzwL.Size = New System.Drawing.Size(68, 19)
        Me.gzwL.TabIndex = 983
        Me.gzwL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(43, 392)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 12)
        Me.Label20.TabIndex = 318
        Me.Label20.Text = "寄り"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gzwC
        '
        Me.gzwC.BackColor = System.Drawing.SystemColors.Control
        Me.gzwC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gzwC.Location = New System.Drawing.Point(323, 439)
        Me.gzwC.Name = "gzwC"
        Me.gzwC.Size = New System.Drawing.Size(68, 19)
        Me.gzwC.TabIndex = 982
        Me.gzwC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(333, 145)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 12)
        Me.Label21.TabIndex = 322
        Me.Label21.Text = "基本スパン (mm)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gzfR
        '
        Me.gzfR.BackColor = System.Drawing.SystemColors.Control
        Me.gzfR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gzfR.Location = New System.Drawing.Point(460, 421)
        Me.gzfR.Name = "gzfR"
        Me.gzfR.Size = New System.Drawing.Size(68, 19)
        Me.gzfR.TabIndex = 981
        Me.gzfR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(130, 127)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(72, 12)
        Me.Label22.TabIndex = 323
        Me.Label22.Text = "i 端 通り名称"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gzfL
        '
        Me.gzfL.BackColor = System.Drawing.SystemColors.Control
        Me.gzfL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gzfL.Location = New System.Drawing.Point(184, 421)
        Me.gzfL.Name = "gzfL"
        Me.gzfL.Size = New System.Drawing.Size(68, 19)
        Me.gzfL.TabIndex = 980
        Me.gzfL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(539, 127)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 12)
        Me.Label23.TabIndex = 324
        Me.Label23.Text = "ｊ 端 通り名称"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gzfC
        '
        Me.gzfC.BackColor = System.Drawing.SystemColors.Control
        Me.gzfC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gzfC.Location = New System.Drawing.Point(323, 421)
        Me.gzfC.Name = "gzfC"
        Me.gzfC.Size = New System.Drawing.Size(68, 19)
        Me.gzfC.TabIndex = 979
        Me.gzfC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_calc
        '
        Me.Combo_calc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_calc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_calc.FormattingEnabled = True
        Me.Combo_calc.Location = New System.Drawing.Point(19, 54)
        Me.Combo_calc.Name = "Combo_calc"
        Me.Combo_calc.Size = New System.Drawing.Size(133, 20)
        Me.Combo_calc.TabIndex = 365
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(27, 36)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(77, 12)
        Me.Label29.TabIndex = 366
        Me.Label29.Text = "内法自動計算"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(10, 287)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 12)
        Me.Label4.TabIndex = 975
        Me.Label4.Text = "片持ちは常にこちらが基端"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(110, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(146, 12)
        Me.Label30.TabIndex = 367
        Me.Label30.Text = "※単位は全て＜mm＞です"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(641, 410)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 974
        Me.Label2.Text = "回転"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cfuR
        '
        Me.cfuR.BackColor = System.Drawing.Color.LightCyan
        Me.cfuR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfuR.Location = New System.Drawing.Point(583, 327)
        Me.cfuR.Name = "cfuR"
        Me.cfuR.Size = New System.Drawing.Size(109, 19)
        Me.cfuR.TabIndex = 368
        Me.cfuR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'croR
        '
        Me.croR.BackColor = System.Drawing.SystemColors.Window
        Me.croR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.croR.Location = New System.Drawing.Point(583, 410)
        Me.croR.Name = "croR"
        Me.croR.Size = New System.Drawing.Size(56, 19)
        Me.croR.TabIndex = 973
        Me.croR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cyoR
        '
        Me.cyoR.BackColor = System.Drawing.SystemColors.Window
        Me.cyoR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cyoR.Location = New System.Drawing.Point(583, 392)
        Me.cyoR.Name = "cyoR"
        Me.cyoR.Size = New System.Drawing.Size(56, 19)
        Me.cyoR.TabIndex = 369
        Me.cyoR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(43, 410)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 972
        Me.Label3.Text = "回転"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(613, 311)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 370
        Me.Label32.Text = "支点部材"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'croL
        '
        Me.croL.BackColor = System.Drawing.SystemColors.Window
        Me.croL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.croL.Location = New System.Drawing.Point(74, 410)
        Me.croL.Name = "croL"
        Me.croL.Size = New System.Drawing.Size(56, 19)
        Me.croL.TabIndex = 971
        Me.croL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(641, 392)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(25, 12)
        Me.Label31.TabIndex = 371
        Me.Label31.Text = "寄り"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Center_l
        '
        Me.Center_l.BackColor = System.Drawing.SystemColors.Window
        Me.Center_l.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Center_l.Location = New System.Drawing.Point(323, 355)
        Me.Center_l.Name = "Center_l"
        Me.Center_l.Size = New System.Drawing.Size(68, 19)
        Me.Center_l.TabIndex = 372
        Me.Center_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(336, 287)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 373
        Me.Label33.Text = "部材符号"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_hou
        '
        Me.Combo_hou.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hou.BackColor = System.Drawing.Color.Yellow
        Me.Combo_hou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hou.FormattingEnabled = True
        Me.Combo_hou.Location = New System.Drawing.Point(158, 54)
        Me.Combo_hou.Name = "Combo_hou"
        Me.Combo_hou.Size = New System.Drawing.Size(59, 20)
        Me.Combo_hou.TabIndex = 959
        '
        'Label_spn
        '
        Me.Label_spn.BackColor = System.Drawing.Color.LightGray
        Me.Label_spn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_spn.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_spn.Location = New System.Drawing.Point(157, 186)
        Me.Label_spn.Name = "Label_spn"
        Me.Label_spn.Size = New System.Drawing.Size(402, 3)
        Me.Label_spn.TabIndex = 10
        Me.Label_spn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(152, 36)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 12)
        Me.Label37.TabIndex = 960
        Me.Label37.Text = "方向（必須）"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cbuR
        '
        Me.cbuR.BackColor = System.Drawing.SystemColors.Control
        Me.cbuR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cbuR.Location = New System.Drawing.Point(583, 347)
        Me.cbuR.Name = "cbuR"
        Me.cbuR.Size = New System.Drawing.Size(109, 19)
        Me.cbuR.TabIndex = 962
        Me.cbuR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbuL
        '
        Me.cbuL.BackColor = System.Drawing.SystemColors.Control
        Me.cbuL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cbuL.Location = New System.Drawing.Point(17, 347)
        Me.cbuL.Name = "cbuL"
        Me.cbuL.Size = New System.Drawing.Size(113, 19)
        Me.cbuL.TabIndex = 961
        Me.cbuL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox_Gmas
        '
        Me.GroupBox_Gmas.Controls.Add(Me.DataGridView101)
        Me.GroupBox_Gmas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Gmas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox_Gmas.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_Gmas.Name = "GroupBox_Gmas"
        Me.GroupBox_Gmas.Size = New System.Drawing.Size(1018, 259)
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
        Me.DataGridView101.Size = New System.Drawing.Size(1012, 241)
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
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(316, 394)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(103, 12)
        Me.Label49.TabIndex = 1067
        Me.Label49.Text = "※省略時、拾わない"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_SKobetu_Gir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1732, 794)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_SKobetu_Gir"
        Me.Text = "Form_SKobetu_Gir"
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
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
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
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox_Gmas.ResumeLayout(False)
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
