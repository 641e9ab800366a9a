Partial Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_RcKobetu_Gir))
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.croR = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.croL = New System.Windows.Forms.TextBox()
        Me.Label_uch = New System.Windows.Forms.Label()
        Me.cfuRu = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label_j = New System.Windows.Forms.Label()
        Me.cfuLu = New System.Windows.Forms.TextBox()
        Me.Label_i = New System.Windows.Forms.Label()
        Me.Label_spn = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cwR = New System.Windows.Forms.TextBox()
        Me.cwL = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Combo_hou = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.uch = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cyoR = New System.Windows.Forms.TextBox()
        Me.cfuRd = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Combo_calc = New System.Windows.Forms.ComboBox()
        Me.froR = New System.Windows.Forms.TextBox()
        Me.fyoR = New System.Windows.Forms.TextBox()
        Me.flvR = New System.Windows.Forms.TextBox()
        Me.ffuR = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.glvR = New System.Windows.Forms.TextBox()
        Me.glvL = New System.Windows.Forms.TextBox()
        Me.glv = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cyoL = New System.Windows.Forms.TextBox()
        Me.cfuLd = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.froL = New System.Windows.Forms.TextBox()
        Me.fyoL = New System.Windows.Forms.TextBox()
        Me.flvL = New System.Windows.Forms.TextBox()
        Me.ffuL = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gfu = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.jnam = New System.Windows.Forms.TextBox()
        Me.inam = New System.Windows.Forms.TextBox()
        Me.gfuR = New System.Windows.Forms.TextBox()
        Me.gfuL = New System.Windows.Forms.TextBox()
        Me.Label_Gr = New System.Windows.Forms.Label()
        Me.Label_Gl = New System.Windows.Forms.Label()
        Me.Label_Cru = New System.Windows.Forms.Label()
        Me.Label_Clu = New System.Windows.Forms.Label()
        Me.Label_Fr = New System.Windows.Forms.Label()
        Me.Label_Fl = New System.Windows.Forms.Label()
        Me.Label_Crd = New System.Windows.Forms.Label()
        Me.Label_Cld = New System.Windows.Forms.Label()
        Me.spn = New System.Windows.Forms.TextBox()
        Me.Label_G = New System.Windows.Forms.Label()
        Me.Label_Gir = New System.Windows.Forms.Label()
        Me.GroupBox_Slb = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Slb = New System.Windows.Forms.DataGridView()
        Me.S_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sGL = New System.Windows.Forms.Label()
        Me.GroupBox_Wal = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Wal = New System.Windows.Forms.DataGridView()
        Me.Wal_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Wal_Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Wal_Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Wal_Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox_Gmas = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Gmas = New System.Windows.Forms.DataGridView()
        Me.uG_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uG_Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uG_Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uG_Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uG_Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uG_Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip_Gmas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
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
        Me.GroupBox_Slb.SuspendLayout()
        CType(Me.DataGridView_Slb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Wal.SuspendLayout()
        CType(Me.DataGridView_Wal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Gmas.SuspendLayout()
        CType(Me.DataGridView_Gmas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Gmas.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Put})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1459, 24)
        Me.MenuStrip1.TabIndex = 328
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.croR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.croL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_uch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cfuRu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label41)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_j)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cfuLu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_i)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_spn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label39)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label38)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cwR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cwL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label37)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_hou)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label36)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label35)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label34)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label33)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label31)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label32)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cyoR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cfuRd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label30)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label29)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_calc)
        Me.SplitContainer1.Panel2.Controls.Add(Me.froR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.fyoR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.flvR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ffuR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label23)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label21)
        Me.SplitContainer1.Panel2.Controls.Add(Me.glvR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.glvL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.glv)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label20)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label19)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cyoL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cfuLd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label18)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel2.Controls.Add(Me.froL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.fyoL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.flvL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ffuL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel2.Controls.Add(Me.jnam)
        Me.SplitContainer1.Panel2.Controls.Add(Me.inam)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfuR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfuL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gr)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Cru)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Clu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Fr)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Fl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Crd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Cld)
        Me.SplitContainer1.Panel2.Controls.Add(Me.spn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_G)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gir)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_Slb)
        Me.SplitContainer1.Panel2.Controls.Add(Me.sGL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_Wal)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_Gmas)
        Me.SplitContainer1.Size = New System.Drawing.Size(1459, 920)
        Me.SplitContainer1.SplitterDistance = 719
        Me.SplitContainer1.TabIndex = 329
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
        Me.SplitContainer2.Size = New System.Drawing.Size(719, 920)
        Me.SplitContainer2.SplitterDistance = 852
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
        Me.SplitContainer4.Size = New System.Drawing.Size(719, 852)
        Me.SplitContainer4.SplitterDistance = 545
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
        Me.DataGridView1.Size = New System.Drawing.Size(545, 852)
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
        Me.List_mas.Size = New System.Drawing.Size(170, 852)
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
        Me.SplitContainer3.Size = New System.Drawing.Size(719, 64)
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(330, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 12)
        Me.Label5.TabIndex = 976
        Me.Label5.Text = "このｾﾙ変更不可"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(582, 308)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 974
        Me.Label2.Text = "回転"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'croR
        '
        Me.croR.BackColor = System.Drawing.SystemColors.Window
        Me.croR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.croR.Location = New System.Drawing.Point(524, 308)
        Me.croR.Name = "croR"
        Me.croR.Size = New System.Drawing.Size(56, 19)
        Me.croR.TabIndex = 973
        Me.croR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(124, 308)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 972
        Me.Label3.Text = "回転"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'croL
        '
        Me.croL.BackColor = System.Drawing.SystemColors.Window
        Me.croL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.croL.Location = New System.Drawing.Point(155, 308)
        Me.croL.Name = "croL"
        Me.croL.Size = New System.Drawing.Size(56, 19)
        Me.croL.TabIndex = 971
        Me.croL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_uch
        '
        Me.Label_uch.BackColor = System.Drawing.Color.LightGray
        Me.Label_uch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_uch.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_uch.Location = New System.Drawing.Point(249, 319)
        Me.Label_uch.Name = "Label_uch"
        Me.Label_uch.Size = New System.Drawing.Size(237, 3)
        Me.Label_uch.TabIndex = 970
        Me.Label_uch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cfuRu
        '
        Me.cfuRu.BackColor = System.Drawing.Color.LightCyan
        Me.cfuRu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfuRu.Location = New System.Drawing.Point(477, 147)
        Me.cfuRu.Name = "cfuRu"
        Me.cfuRu.Size = New System.Drawing.Size(56, 19)
        Me.cfuRu.TabIndex = 969
        Me.cfuRu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(159, 147)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(41, 12)
        Me.Label41.TabIndex = 968
        Me.Label41.Text = "上部柱"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_j
        '
        Me.Label_j.BackColor = System.Drawing.Color.LightGray
        Me.Label_j.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_j.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_j.Location = New System.Drawing.Point(501, 100)
        Me.Label_j.Name = "Label_j"
        Me.Label_j.Size = New System.Drawing.Size(3, 281)
        Me.Label_j.TabIndex = 967
        Me.Label_j.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cfuLu
        '
        Me.cfuLu.BackColor = System.Drawing.Color.LightCyan
        Me.cfuLu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfuLu.Location = New System.Drawing.Point(206, 147)
        Me.cfuLu.Name = "cfuLu"
        Me.cfuLu.Size = New System.Drawing.Size(56, 19)
        Me.cfuLu.TabIndex = 966
        Me.cfuLu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_i
        '
        Me.Label_i.BackColor = System.Drawing.Color.LightGray
        Me.Label_i.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_i.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_i.Location = New System.Drawing.Point(232, 100)
        Me.Label_i.Name = "Label_i"
        Me.Label_i.Size = New System.Drawing.Size(3, 281)
        Me.Label_i.TabIndex = 1
        Me.Label_i.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_spn
        '
        Me.Label_spn.BackColor = System.Drawing.Color.LightGray
        Me.Label_spn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_spn.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_spn.Location = New System.Drawing.Point(234, 122)
        Me.Label_spn.Name = "Label_spn"
        Me.Label_spn.Size = New System.Drawing.Size(269, 3)
        Me.Label_spn.TabIndex = 10
        Me.Label_spn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(582, 326)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 12)
        Me.Label39.TabIndex = 964
        Me.Label39.Text = "幅"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(132, 326)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 963
        Me.Label38.Text = "幅"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cwR
        '
        Me.cwR.BackColor = System.Drawing.SystemColors.Control
        Me.cwR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cwR.Location = New System.Drawing.Point(524, 326)
        Me.cwR.Name = "cwR"
        Me.cwR.Size = New System.Drawing.Size(56, 19)
        Me.cwR.TabIndex = 962
        Me.cwR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cwL
        '
        Me.cwL.BackColor = System.Drawing.SystemColors.Control
        Me.cwL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cwL.Location = New System.Drawing.Point(155, 326)
        Me.cwL.Name = "cwL"
        Me.cwL.Size = New System.Drawing.Size(56, 19)
        Me.cwL.TabIndex = 961
        Me.cwL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(17, 56)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 12)
        Me.Label37.TabIndex = 960
        Me.Label37.Text = "方向（必須）"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_hou
        '
        Me.Combo_hou.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_hou.BackColor = System.Drawing.Color.Yellow
        Me.Combo_hou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_hou.FormattingEnabled = True
        Me.Combo_hou.Location = New System.Drawing.Point(93, 53)
        Me.Combo_hou.Name = "Combo_hou"
        Me.Combo_hou.Size = New System.Drawing.Size(59, 20)
        Me.Combo_hou.TabIndex = 959
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(551, 206)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 12)
        Me.Label36.TabIndex = 958
        Me.Label36.Text = "ﾚﾍﾞﾙ"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(57, 206)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(30, 12)
        Me.Label35.TabIndex = 957
        Me.Label35.Text = "ﾚﾍﾞﾙ"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(296, 207)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(30, 12)
        Me.Label34.TabIndex = 374
        Me.Label34.Text = "ﾚﾍﾞﾙ"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(344, 279)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(75, 12)
        Me.Label33.TabIndex = 373
        Me.Label33.Text = "内法長さ(mm)"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'uch
        '
        Me.uch.BackColor = System.Drawing.SystemColors.Control
        Me.uch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uch.Location = New System.Drawing.Point(332, 297)
        Me.uch.Name = "uch"
        Me.uch.Size = New System.Drawing.Size(68, 19)
        Me.uch.TabIndex = 372
        Me.uch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(582, 290)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(25, 12)
        Me.Label31.TabIndex = 371
        Me.Label31.Text = "寄り"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(582, 274)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 370
        Me.Label32.Text = "支点部材"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cyoR
        '
        Me.cyoR.BackColor = System.Drawing.SystemColors.Window
        Me.cyoR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cyoR.Location = New System.Drawing.Point(524, 290)
        Me.cyoR.Name = "cyoR"
        Me.cyoR.Size = New System.Drawing.Size(56, 19)
        Me.cyoR.TabIndex = 369
        Me.cyoR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cfuRd
        '
        Me.cfuRd.BackColor = System.Drawing.Color.LightCyan
        Me.cfuRd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfuRd.Location = New System.Drawing.Point(524, 272)
        Me.cfuRd.Name = "cfuRd"
        Me.cfuRd.Size = New System.Drawing.Size(56, 19)
        Me.cfuRd.TabIndex = 368
        Me.cfuRd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(296, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(146, 12)
        Me.Label30.TabIndex = 367
        Me.Label30.Text = "※単位は全て＜mm＞です"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 30)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(77, 12)
        Me.Label29.TabIndex = 366
        Me.Label29.Text = "内法自動計算"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_calc
        '
        Me.Combo_calc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_calc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_calc.FormattingEnabled = True
        Me.Combo_calc.Location = New System.Drawing.Point(93, 27)
        Me.Combo_calc.Name = "Combo_calc"
        Me.Combo_calc.Size = New System.Drawing.Size(133, 20)
        Me.Combo_calc.TabIndex = 365
        '
        'froR
        '
        Me.froR.BackColor = System.Drawing.SystemColors.Window
        Me.froR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.froR.Location = New System.Drawing.Point(406, 410)
        Me.froR.Name = "froR"
        Me.froR.Size = New System.Drawing.Size(56, 19)
        Me.froR.TabIndex = 330
        Me.froR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fyoR
        '
        Me.fyoR.BackColor = System.Drawing.SystemColors.Window
        Me.fyoR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fyoR.Location = New System.Drawing.Point(406, 392)
        Me.fyoR.Name = "fyoR"
        Me.fyoR.Size = New System.Drawing.Size(56, 19)
        Me.fyoR.TabIndex = 329
        Me.fyoR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'flvR
        '
        Me.flvR.BackColor = System.Drawing.SystemColors.Window
        Me.flvR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flvR.Location = New System.Drawing.Point(406, 374)
        Me.flvR.Name = "flvR"
        Me.flvR.Size = New System.Drawing.Size(56, 19)
        Me.flvR.TabIndex = 328
        Me.flvR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ffuR
        '
        Me.ffuR.BackColor = System.Drawing.Color.LightCyan
        Me.ffuR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ffuR.Location = New System.Drawing.Point(406, 356)
        Me.ffuR.Name = "ffuR"
        Me.ffuR.Size = New System.Drawing.Size(56, 19)
        Me.ffuR.TabIndex = 327
        Me.ffuR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(535, 147)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 12)
        Me.Label24.TabIndex = 325
        Me.Label24.Text = "上部柱"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(479, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 12)
        Me.Label23.TabIndex = 324
        Me.Label23.Text = "ｊ 端 通り名称"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(205, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(72, 12)
        Me.Label22.TabIndex = 323
        Me.Label22.Text = "i 端 通り名称"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(342, 83)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(83, 12)
        Me.Label21.TabIndex = 322
        Me.Label21.Text = "基本スパン(mm)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'glvR
        '
        Me.glvR.BackColor = System.Drawing.SystemColors.Window
        Me.glvR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.glvR.Location = New System.Drawing.Point(584, 206)
        Me.glvR.Name = "glvR"
        Me.glvR.Size = New System.Drawing.Size(68, 19)
        Me.glvR.TabIndex = 321
        Me.glvR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'glvL
        '
        Me.glvL.BackColor = System.Drawing.SystemColors.Window
        Me.glvL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.glvL.Location = New System.Drawing.Point(91, 206)
        Me.glvL.Name = "glvL"
        Me.glvL.Size = New System.Drawing.Size(68, 19)
        Me.glvL.TabIndex = 320
        Me.glvL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'glv
        '
        Me.glv.BackColor = System.Drawing.SystemColors.Window
        Me.glv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.glv.Location = New System.Drawing.Point(332, 207)
        Me.glv.Name = "glv"
        Me.glv.Size = New System.Drawing.Size(68, 19)
        Me.glv.TabIndex = 319
        Me.glv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(124, 290)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 12)
        Me.Label20.TabIndex = 318
        Me.Label20.Text = "寄り"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(96, 274)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 317
        Me.Label19.Text = "支点部材"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cyoL
        '
        Me.cyoL.BackColor = System.Drawing.SystemColors.Window
        Me.cyoL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cyoL.Location = New System.Drawing.Point(155, 290)
        Me.cyoL.Name = "cyoL"
        Me.cyoL.Size = New System.Drawing.Size(56, 19)
        Me.cyoL.TabIndex = 316
        Me.cyoL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cfuLd
        '
        Me.cfuLd.BackColor = System.Drawing.Color.LightCyan
        Me.cfuLd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfuLd.Location = New System.Drawing.Point(155, 272)
        Me.cfuLd.Name = "cfuLd"
        Me.cfuLd.Size = New System.Drawing.Size(56, 19)
        Me.cfuLd.TabIndex = 315
        Me.cfuLd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(354, 415)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 314
        Me.Label18.Text = "回転"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(354, 397)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 12)
        Me.Label17.TabIndex = 313
        Me.Label17.Text = "寄り"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(340, 380)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 12)
        Me.Label16.TabIndex = 312
        Me.Label16.Text = "下端ﾚﾍﾞﾙ"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(340, 361)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 311
        Me.Label15.Text = "基礎符号"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'froL
        '
        Me.froL.BackColor = System.Drawing.SystemColors.Window
        Me.froL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.froL.Location = New System.Drawing.Point(273, 410)
        Me.froL.Name = "froL"
        Me.froL.Size = New System.Drawing.Size(56, 19)
        Me.froL.TabIndex = 310
        Me.froL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fyoL
        '
        Me.fyoL.BackColor = System.Drawing.SystemColors.Window
        Me.fyoL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fyoL.Location = New System.Drawing.Point(273, 392)
        Me.fyoL.Name = "fyoL"
        Me.fyoL.Size = New System.Drawing.Size(56, 19)
        Me.fyoL.TabIndex = 309
        Me.fyoL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'flvL
        '
        Me.flvL.BackColor = System.Drawing.SystemColors.Window
        Me.flvL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flvL.Location = New System.Drawing.Point(273, 374)
        Me.flvL.Name = "flvL"
        Me.flvL.Size = New System.Drawing.Size(56, 19)
        Me.flvL.TabIndex = 308
        Me.flvL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ffuL
        '
        Me.ffuL.BackColor = System.Drawing.Color.LightCyan
        Me.ffuL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ffuL.Location = New System.Drawing.Point(273, 356)
        Me.ffuL.Name = "ffuL"
        Me.ffuL.Size = New System.Drawing.Size(56, 19)
        Me.ffuL.TabIndex = 307
        Me.ffuL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(582, 171)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 12)
        Me.Label14.TabIndex = 304
        Me.Label14.Text = "右側の梁符号"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(89, 171)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 12)
        Me.Label13.TabIndex = 303
        Me.Label13.Text = "左側の梁符号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gfu
        '
        Me.gfu.BackColor = System.Drawing.Color.LightGreen
        Me.gfu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfu.Location = New System.Drawing.Point(332, 189)
        Me.gfu.Name = "gfu"
        Me.gfu.Size = New System.Drawing.Size(68, 19)
        Me.gfu.TabIndex = 301
        Me.gfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(340, 172)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 12)
        Me.Label12.TabIndex = 302
        Me.Label12.Text = "拾い梁符号"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'jnam
        '
        Me.jnam.BackColor = System.Drawing.Color.LightYellow
        Me.jnam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jnam.Location = New System.Drawing.Point(477, 81)
        Me.jnam.Name = "jnam"
        Me.jnam.Size = New System.Drawing.Size(56, 19)
        Me.jnam.TabIndex = 300
        Me.jnam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'inam
        '
        Me.inam.BackColor = System.Drawing.Color.LightYellow
        Me.inam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.inam.Location = New System.Drawing.Point(206, 81)
        Me.inam.Name = "inam"
        Me.inam.Size = New System.Drawing.Size(56, 19)
        Me.inam.TabIndex = 299
        Me.inam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gfuR
        '
        Me.gfuR.BackColor = System.Drawing.Color.LightCyan
        Me.gfuR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfuR.Location = New System.Drawing.Point(584, 188)
        Me.gfuR.Name = "gfuR"
        Me.gfuR.Size = New System.Drawing.Size(68, 19)
        Me.gfuR.TabIndex = 298
        Me.gfuR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gfuL
        '
        Me.gfuL.BackColor = System.Drawing.Color.LightCyan
        Me.gfuL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfuL.Location = New System.Drawing.Point(91, 188)
        Me.gfuL.Name = "gfuL"
        Me.gfuL.Size = New System.Drawing.Size(68, 19)
        Me.gfuL.TabIndex = 297
        Me.gfuL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Gr
        '
        Me.Label_Gr.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gr.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gr.Location = New System.Drawing.Point(518, 231)
        Me.Label_Gr.Name = "Label_Gr"
        Me.Label_Gr.Size = New System.Drawing.Size(172, 30)
        Me.Label_Gr.TabIndex = 296
        Me.Label_Gr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Gl
        '
        Me.Label_Gl.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gl.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gl.Location = New System.Drawing.Point(45, 231)
        Me.Label_Gl.Name = "Label_Gl"
        Me.Label_Gl.Size = New System.Drawing.Size(172, 30)
        Me.Label_Gl.TabIndex = 295
        Me.Label_Gl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Cru
        '
        Me.Label_Cru.BackColor = System.Drawing.Color.Transparent
        Me.Label_Cru.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Cru.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Cru.Location = New System.Drawing.Point(486, 180)
        Me.Label_Cru.Name = "Label_Cru"
        Me.Label_Cru.Size = New System.Drawing.Size(32, 51)
        Me.Label_Cru.TabIndex = 293
        Me.Label_Cru.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Clu
        '
        Me.Label_Clu.BackColor = System.Drawing.Color.Transparent
        Me.Label_Clu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Clu.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Clu.Location = New System.Drawing.Point(217, 180)
        Me.Label_Clu.Name = "Label_Clu"
        Me.Label_Clu.Size = New System.Drawing.Size(32, 51)
        Me.Label_Clu.TabIndex = 292
        Me.Label_Clu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Fr
        '
        Me.Label_Fr.BackColor = System.Drawing.Color.Transparent
        Me.Label_Fr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Fr.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Fr.Location = New System.Drawing.Point(468, 353)
        Me.Label_Fr.Name = "Label_Fr"
        Me.Label_Fr.Size = New System.Drawing.Size(68, 22)
        Me.Label_Fr.TabIndex = 291
        Me.Label_Fr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Fl
        '
        Me.Label_Fl.BackColor = System.Drawing.Color.Transparent
        Me.Label_Fl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Fl.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Fl.Location = New System.Drawing.Point(199, 353)
        Me.Label_Fl.Name = "Label_Fl"
        Me.Label_Fl.Size = New System.Drawing.Size(68, 22)
        Me.Label_Fl.TabIndex = 290
        Me.Label_Fl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Crd
        '
        Me.Label_Crd.BackColor = System.Drawing.Color.Transparent
        Me.Label_Crd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Crd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Crd.Location = New System.Drawing.Point(486, 231)
        Me.Label_Crd.Name = "Label_Crd"
        Me.Label_Crd.Size = New System.Drawing.Size(32, 122)
        Me.Label_Crd.TabIndex = 289
        Me.Label_Crd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Cld
        '
        Me.Label_Cld.BackColor = System.Drawing.Color.Transparent
        Me.Label_Cld.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Cld.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Cld.Location = New System.Drawing.Point(217, 231)
        Me.Label_Cld.Name = "Label_Cld"
        Me.Label_Cld.Size = New System.Drawing.Size(32, 122)
        Me.Label_Cld.TabIndex = 288
        Me.Label_Cld.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spn
        '
        Me.spn.BackColor = System.Drawing.Color.LightYellow
        Me.spn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spn.Location = New System.Drawing.Point(334, 100)
        Me.spn.Name = "spn"
        Me.spn.Size = New System.Drawing.Size(68, 19)
        Me.spn.TabIndex = 287
        Me.spn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_G
        '
        Me.Label_G.BackColor = System.Drawing.Color.Transparent
        Me.Label_G.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_G.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_G.Location = New System.Drawing.Point(249, 231)
        Me.Label_G.Name = "Label_G"
        Me.Label_G.Size = New System.Drawing.Size(237, 30)
        Me.Label_G.TabIndex = 286
        Me.Label_G.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Gir
        '
        Me.Label_Gir.AutoSize = True
        Me.Label_Gir.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gir.ForeColor = System.Drawing.Color.Red
        Me.Label_Gir.Location = New System.Drawing.Point(245, 27)
        Me.Label_Gir.Name = "Label_Gir"
        Me.Label_Gir.Size = New System.Drawing.Size(17, 12)
        Me.Label_Gir.TabIndex = 281
        Me.Label_Gir.Text = "★"
        '
        'GroupBox_Slb
        '
        Me.GroupBox_Slb.Controls.Add(Me.DataGridView_Slb)
        Me.GroupBox_Slb.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox_Slb.Location = New System.Drawing.Point(16, 589)
        Me.GroupBox_Slb.Name = "GroupBox_Slb"
        Me.GroupBox_Slb.Size = New System.Drawing.Size(696, 147)
        Me.GroupBox_Slb.TabIndex = 277
        Me.GroupBox_Slb.TabStop = False
        Me.GroupBox_Slb.Text = "○ ｽﾗﾌﾞ小口"
        '
        'DataGridView_Slb
        '
        Me.DataGridView_Slb.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Slb.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.S_Column1, Me.S_Column2, Me.S_Column3, Me.S_Column4, Me.S_Column5, Me.S_Column6, Me.S_Column7})
        Me.DataGridView_Slb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Slb.Location = New System.Drawing.Point(3, 15)
        Me.DataGridView_Slb.Name = "DataGridView_Slb"
        Me.DataGridView_Slb.RowHeadersWidth = 40
        Me.DataGridView_Slb.RowTemplate.Height = 21
        Me.DataGridView_Slb.Size = New System.Drawing.Size(690, 129)
        Me.DataGridView_Slb.TabIndex = 956
        '
        'S_Column1
        '
        Me.S_Column1.HeaderText = "ｽﾗﾌﾞ符号"
        Me.S_Column1.Name = "S_Column1"
        Me.S_Column1.Width = 70
        '
        'S_Column2
        '
        Me.S_Column2.HeaderText = "厚(mm)"
        Me.S_Column2.Name = "S_Column2"
        Me.S_Column2.Width = 70
        '
        'S_Column3
        '
        Me.S_Column3.HeaderText = "長さ(mm)"
        Me.S_Column3.Name = "S_Column3"
        Me.S_Column3.Width = 70
        '
        'S_Column4
        '
        Me.S_Column4.HeaderText = "天端ﾚﾍﾞﾙ(mm)"
        Me.S_Column4.Name = "S_Column4"
        Me.S_Column4.Width = 70
        '
        'S_Column5
        '
        Me.S_Column5.HeaderText = "面積(㎡)"
        Me.S_Column5.Name = "S_Column5"
        Me.S_Column5.Width = 70
        '
        'S_Column6
        '
        Me.S_Column6.HeaderText = "位置"
        Me.S_Column6.Name = "S_Column6"
        Me.S_Column6.Width = 70
        '
        'S_Column7
        '
        Me.S_Column7.HeaderText = "ﾒﾓ"
        Me.S_Column7.Name = "S_Column7"
        Me.S_Column7.Width = 200
        '
        'sGL
        '
        Me.sGL.AutoSize = True
        Me.sGL.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.sGL.Location = New System.Drawing.Point(17, 9)
        Me.sGL.Name = "sGL"
        Me.sGL.Size = New System.Drawing.Size(26, 12)
        Me.sGL.TabIndex = 280
        Me.sGL.Text = "***"
        '
        'GroupBox_Wal
        '
        Me.GroupBox_Wal.Controls.Add(Me.DataGridView_Wal)
        Me.GroupBox_Wal.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox_Wal.Location = New System.Drawing.Point(12, 742)
        Me.GroupBox_Wal.Name = "GroupBox_Wal"
        Me.GroupBox_Wal.Size = New System.Drawing.Size(701, 127)
        Me.GroupBox_Wal.TabIndex = 278
        Me.GroupBox_Wal.TabStop = False
        Me.GroupBox_Wal.Text = "○ 壁小口"
        '
        'DataGridView_Wal
        '
        Me.DataGridView_Wal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Wal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Wal_Column1, Me.Wal_Column2, Me.Wal_Column3, Me.Column6, Me.Wal_Column6})
        Me.DataGridView_Wal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Wal.Location = New System.Drawing.Point(3, 15)
        Me.DataGridView_Wal.Name = "DataGridView_Wal"
        Me.DataGridView_Wal.RowHeadersWidth = 40
        Me.DataGridView_Wal.RowTemplate.Height = 21
        Me.DataGridView_Wal.Size = New System.Drawing.Size(695, 109)
        Me.DataGridView_Wal.TabIndex = 956
        '
        'Wal_Column1
        '
        Me.Wal_Column1.HeaderText = "壁符号"
        Me.Wal_Column1.Name = "Wal_Column1"
        Me.Wal_Column1.Width = 70
        '
        'Wal_Column2
        '
        Me.Wal_Column2.HeaderText = "厚(mm)"
        Me.Wal_Column2.Name = "Wal_Column2"
        Me.Wal_Column2.Width = 70
        '
        'Wal_Column3
        '
        Me.Wal_Column3.HeaderText = "長さ(mm)"
        Me.Wal_Column3.Name = "Wal_Column3"
        Me.Wal_Column3.Width = 70
        '
        'Column6
        '
        Me.Column6.HeaderText = "面積(㎡)"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 70
        '
        'Wal_Column6
        '
        Me.Wal_Column6.HeaderText = "ﾒﾓ"
        Me.Wal_Column6.Name = "Wal_Column6"
        Me.Wal_Column6.Width = 300
        '
        'GroupBox_Gmas
        '
        Me.GroupBox_Gmas.Controls.Add(Me.DataGridView_Gmas)
        Me.GroupBox_Gmas.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox_Gmas.Location = New System.Drawing.Point(13, 435)
        Me.GroupBox_Gmas.Name = "GroupBox_Gmas"
        Me.GroupBox_Gmas.Size = New System.Drawing.Size(700, 148)
        Me.GroupBox_Gmas.TabIndex = 276
        Me.GroupBox_Gmas.TabStop = False
        Me.GroupBox_Gmas.Text = "○ 増打ち配置"
        '
        'DataGridView_Gmas
        '
        Me.DataGridView_Gmas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Gmas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uG_Column1, Me.uG_Column2, Me.uG_Column3, Me.uG_Column4, Me.uG_Column5, Me.uG_Column6, Me.Column1})
        Me.DataGridView_Gmas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Gmas.Location = New System.Drawing.Point(3, 15)
        Me.DataGridView_Gmas.Name = "DataGridView_Gmas"
        Me.DataGridView_Gmas.RowHeadersWidth = 40
        Me.DataGridView_Gmas.RowTemplate.Height = 21
        Me.DataGridView_Gmas.Size = New System.Drawing.Size(694, 130)
        Me.DataGridView_Gmas.TabIndex = 956
        '
        'uG_Column1
        '
        Me.uG_Column1.HeaderText = "増打符号"
        Me.uG_Column1.Name = "uG_Column1"
        Me.uG_Column1.Width = 70
        '
        'uG_Column2
        '
        Me.uG_Column2.HeaderText = "位置"
        Me.uG_Column2.Name = "uG_Column2"
        Me.uG_Column2.Width = 70
        '
        'uG_Column3
        '
        Me.uG_Column3.HeaderText = "天端ﾚﾍﾞﾙ(mm)"
        Me.uG_Column3.Name = "uG_Column3"
        Me.uG_Column3.Width = 70
        '
        'uG_Column4
        '
        Me.uG_Column4.HeaderText = "厚(mm)"
        Me.uG_Column4.Name = "uG_Column4"
        Me.uG_Column4.Width = 70
        '
        'uG_Column5
        '
        Me.uG_Column5.HeaderText = "幅(背)(mm)"
        Me.uG_Column5.Name = "uG_Column5"
        Me.uG_Column5.Width = 70
        '
        'uG_Column6
        '
        Me.uG_Column6.HeaderText = "長さ(mm)"
        Me.uG_Column6.Name = "uG_Column6"
        Me.uG_Column6.Width = 70
        '
        'Column1
        '
        Me.Column1.HeaderText = "ﾒﾓ"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 200
        '
        'ContextMenuStrip_Gmas
        '
        Me.ContextMenuStrip_Gmas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加100ToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピー100ToolStripMenuItem, Me.行貼付け100ToolStripMenuItem, Me.ToolStripMenuItem1, Me.行削除100ToolStripMenuItem})
        Me.ContextMenuStrip_Gmas.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip_Gmas.Size = New System.Drawing.Size(146, 104)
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
        'Form_RcKobetu_Gir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1459, 944)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_RcKobetu_Gir"
        Me.Text = "Form_RcKobetu_Gir"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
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
        Me.GroupBox_Slb.ResumeLayout(False)
        CType(Me.DataGridView_Slb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Wal.ResumeLayout(False)
        CType(Me.DataGridView_Wal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Gmas.ResumeLayout(False)
        CType(Me.DataGridView_Gmas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Gmas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
