Partial Class Form_RcKobetu_Fnd
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_RcKobetu_Fnd))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_Put = New System.Windows.Forms.ToolStripMenuItem()
        Me.マスターPutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.List_mas = New System.Windows.Forms.ListBox()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label_mes = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cdy = New System.Windows.Forms.TextBox()
        Me.gd_U = New System.Windows.Forms.TextBox()
        Me.gd_R = New System.Windows.Forms.TextBox()
        Me.gb_R = New System.Windows.Forms.TextBox()
        Me.gd_L = New System.Windows.Forms.TextBox()
        Me.gd_D = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cfu = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.glv_L = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.gfu_L = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ffu = New System.Windows.Forms.TextBox()
        Me.Label_Cd = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_Gd = New System.Windows.Forms.Label()
        Me.glv_R = New System.Windows.Forms.TextBox()
        Me.Label_Gu = New System.Windows.Forms.Label()
        Me.gfu_R = New System.Windows.Forms.TextBox()
        Me.Label_Gr = New System.Windows.Forms.Label()
        Me.glv_U = New System.Windows.Forms.TextBox()
        Me.Label_Gl = New System.Windows.Forms.Label()
        Me.gfu_U = New System.Windows.Forms.TextBox()
        Me.Label_Fd = New System.Windows.Forms.Label()
        Me.glv_D = New System.Windows.Forms.TextBox()
        Me.znam = New System.Windows.Forms.TextBox()
        Me.gfu_D = New System.Windows.Forms.TextBox()
        Me.Label_Fvh = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_Fvv = New System.Windows.Forms.Label()
        Me.cdx = New System.Windows.Forms.TextBox()
        Me.Label_sl = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label_Fu = New System.Windows.Forms.Label()
        Me.gb_L = New System.Windows.Forms.TextBox()
        Me.Label_Cu = New System.Windows.Forms.Label()
        Me.gb_U = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.gb_D = New System.Windows.Forms.TextBox()
        Me.flv = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnoffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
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
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Put})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1302, 24)
        Me.MenuStrip1.TabIndex = 326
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label38)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cdy)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gb_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label29)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cfu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label27)
        Me.SplitContainer1.Panel2.Controls.Add(Me.glv_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label28)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfu_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label25)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label26)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label23)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ffu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Cd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.glv_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfu_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gr)
        Me.SplitContainer1.Panel2.Controls.Add(Me.glv_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfu_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Fd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.glv_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.znam)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfu_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Fvh)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Fvv)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cdx)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_sl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Fu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gb_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Cu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gb_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label41)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gb_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.flv)
        Me.SplitContainer1.Size = New System.Drawing.Size(1302, 593)
        Me.SplitContainer1.SplitterDistance = 725
        Me.SplitContainer1.TabIndex = 327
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
        Me.SplitContainer2.Size = New System.Drawing.Size(725, 593)
        Me.SplitContainer2.SplitterDistance = 525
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
        Me.SplitContainer4.Size = New System.Drawing.Size(725, 525)
        Me.SplitContainer4.SplitterDistance = 551
        Me.SplitContainer4.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1_1, Me.Column1, Me.Column1_3, Me.Column1_4, Me.Column1_5, Me.Column1_6, Me.Column1_7, Me.Column1_8, Me.Column11})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 45
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(551, 525)
        Me.DataGridView1.TabIndex = 960
        '
        'Column1_1
        '
        Me.Column1_1.HeaderText = "No."
        Me.Column1_1.Name = "Column1_1"
        Me.Column1_1.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "符号"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 60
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
        Me.Column1_4.HeaderText = "層名"
        Me.Column1_4.Name = "Column1_4"
        Me.Column1_4.Width = 50
        '
        'Column1_5
        '
        Me.Column1_5.FillWeight = 90.0!
        Me.Column1_5.HeaderText = "層名"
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
        'Column11
        '
        Me.Column11.HeaderText = "****"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 60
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
        Me.List_mas.Size = New System.Drawing.Size(170, 525)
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
        Me.SplitContainer3.Size = New System.Drawing.Size(725, 64)
        Me.SplitContainer3.SplitterDistance = 32
        Me.SplitContainer3.TabIndex = 0
        '
        'Label_mes
        '
        Me.Label_mes.AutoSize = True
        Me.Label_mes.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "★梁ﾚﾍﾞﾙは基準(SL)からのﾚﾍﾞﾙ↑(+),↓(-)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(273, 209)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(229, 12)
        Me.Label2.TabIndex = 470
        Me.Label2.Text = "※RC造は、基礎ハンチの無い場合は入力不要"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(74, 63)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(87, 12)
        Me.Label38.TabIndex = 469
        Me.Label38.Text = "このｾﾙ変更不可"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'cdy
        '
        Me.cdy.BackColor = System.Drawing.SystemColors.Control
        Me.cdy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cdy.Location = New System.Drawing.Point(377, 159)
        Me.cdy.Name = "cdy"
        Me.cdy.Size = New System.Drawing.Size(47, 19)
        Me.cdy.TabIndex = 315
        Me.cdy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gd_U
        '
        Me.gd_U.BackColor = System.Drawing.SystemColors.Control
        Me.gd_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_U.Location = New System.Drawing.Point(290, 320)
        Me.gd_U.Name = "gd_U"
        Me.gd_U.Size = New System.Drawing.Size(47, 19)
        Me.gd_U.TabIndex = 314
        Me.gd_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gd_R
        '
        Me.gd_R.BackColor = System.Drawing.SystemColors.Control
        Me.gd_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_R.Location = New System.Drawing.Point(338, 428)
        Me.gd_R.Name = "gd_R"
        Me.gd_R.Size = New System.Drawing.Size(47, 19)
        Me.gd_R.TabIndex = 313
        Me.gd_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gb_R
        '
        Me.gb_R.BackColor = System.Drawing.SystemColors.Control
        Me.gb_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gb_R.Location = New System.Drawing.Point(292, 428)
        Me.gb_R.Name = "gb_R"
        Me.gb_R.Size = New System.Drawing.Size(47, 19)
        Me.gb_R.TabIndex = 312
        Me.gb_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gd_L
        '
        Me.gd_L.BackColor = System.Drawing.SystemColors.Control
        Me.gd_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_L.Location = New System.Drawing.Point(139, 429)
        Me.gd_L.Name = "gd_L"
        Me.gd_L.Size = New System.Drawing.Size(47, 19)
        Me.gd_L.TabIndex = 311
        Me.gd_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gd_D
        '
        Me.gd_D.BackColor = System.Drawing.SystemColors.Control
        Me.gd_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_D.Location = New System.Drawing.Point(290, 475)
        Me.gd_D.Name = "gd_D"
        Me.gd_D.Size = New System.Drawing.Size(47, 19)
        Me.gd_D.TabIndex = 310
        Me.gd_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(33, 276)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(161, 12)
        Me.Label29.TabIndex = 309
        Me.Label29.Text = "※梁小口1.0㎡以下は入力不要"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cfu
        '
        Me.cfu.BackColor = System.Drawing.Color.LightCyan
        Me.cfu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfu.Location = New System.Drawing.Point(266, 159)
        Me.cfu.Name = "cfu"
        Me.cfu.Size = New System.Drawing.Size(59, 19)
        Me.cfu.TabIndex = 171
        Me.cfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(108, 478)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 12)
        Me.Label27.TabIndex = 308
        Me.Label27.Text = "梁符号"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'glv_L
        '
        Me.glv_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.glv_L.Location = New System.Drawing.Point(110, 384)
        Me.glv_L.Name = "glv_L"
        Me.glv_L.Size = New System.Drawing.Size(59, 19)
        Me.glv_L.TabIndex = 166
        Me.glv_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(108, 497)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(42, 12)
        Me.Label28.TabIndex = 307
        Me.Label28.Text = "梁ﾚﾍﾞﾙ"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'gfu_L
        '
        Me.gfu_L.BackColor = System.Drawing.Color.LightCyan
        Me.gfu_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfu_L.Location = New System.Drawing.Point(110, 366)
        Me.gfu_L.Name = "gfu_L"
        Me.gfu_L.Size = New System.Drawing.Size(59, 19)
        Me.gfu_L.TabIndex = 167
        Me.gfu_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(109, 320)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 12)
        Me.Label25.TabIndex = 306
        Me.Label25.Text = "梁符号"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 253)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(172, 12)
        Me.Label9.TabIndex = 168
        Me.Label9.Text = "●接続する梁 （※小口型枠減用）"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(109, 339)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(42, 12)
        Me.Label26.TabIndex = 305
        Me.Label26.Text = "梁ﾚﾍﾞﾙ"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(62, 388)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 12)
        Me.Label14.TabIndex = 169
        Me.Label14.Text = "梁ﾚﾍﾞﾙ"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(357, 366)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 304
        Me.Label23.Text = "梁符号"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(63, 369)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 170
        Me.Label11.Text = "梁符号"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(357, 383)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(42, 12)
        Me.Label24.TabIndex = 303
        Me.Label24.Text = "梁ﾚﾍﾞﾙ"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ffu
        '
        Me.ffu.BackColor = System.Drawing.Color.LightGreen
        Me.ffu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ffu.Location = New System.Drawing.Point(93, 39)
        Me.ffu.Name = "ffu"
        Me.ffu.Size = New System.Drawing.Size(68, 19)
        Me.ffu.TabIndex = 172
        Me.ffu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Cd
        '
        Me.Label_Cd.BackColor = System.Drawing.Color.Transparent
        Me.Label_Cd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Cd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Cd.Location = New System.Drawing.Point(214, 400)
        Me.Label_Cd.Name = "Label_Cd"
        Me.Label_Cd.Size = New System.Drawing.Size(28, 28)
        Me.Label_Cd.TabIndex = 302
        Me.Label_Cd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 173
        Me.Label4.Text = "●基礎符号"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label_Gd
        '
        Me.Label_Gd.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gd.Location = New System.Drawing.Point(221, 428)
        Me.Label_Gd.Name = "Label_Gd"
        Me.Label_Gd.Size = New System.Drawing.Size(17, 115)
        Me.Label_Gd.TabIndex = 301
        Me.Label_Gd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'glv_R
        '
        Me.glv_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.glv_R.Location = New System.Drawing.Point(292, 384)
        Me.glv_R.Name = "glv_R"
        Me.glv_R.Size = New System.Drawing.Size(59, 19)
        Me.glv_R.TabIndex = 175
        Me.glv_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Gu
        '
        Me.Label_Gu.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gu.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gu.Location = New System.Drawing.Point(221, 285)
        Me.Label_Gu.Name = "Label_Gu"
        Me.Label_Gu.Size = New System.Drawing.Size(17, 115)
        Me.Label_Gu.TabIndex = 300
        Me.Label_Gu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gfu_R
        '
        Me.gfu_R.BackColor = System.Drawing.Color.LightCyan
        Me.gfu_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfu_R.Location = New System.Drawing.Point(292, 366)
        Me.gfu_R.Name = "gfu_R"
        Me.gfu_R.Size = New System.Drawing.Size(59, 19)
        Me.gfu_R.TabIndex = 176
        Me.gfu_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Gr
        '
        Me.Label_Gr.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gr.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gr.Location = New System.Drawing.Point(242, 407)
        Me.Label_Gr.Name = "Label_Gr"
        Me.Label_Gr.Size = New System.Drawing.Size(115, 14)
        Me.Label_Gr.TabIndex = 299
        Me.Label_Gr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'glv_U
        '
        Me.glv_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.glv_U.Location = New System.Drawing.Point(157, 335)
        Me.glv_U.Name = "glv_U"
        Me.glv_U.Size = New System.Drawing.Size(59, 19)
        Me.glv_U.TabIndex = 178
        Me.glv_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Gl
        '
        Me.Label_Gl.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gl.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gl.Location = New System.Drawing.Point(99, 407)
        Me.Label_Gl.Name = "Label_Gl"
        Me.Label_Gl.Size = New System.Drawing.Size(115, 14)
        Me.Label_Gl.TabIndex = 298
        Me.Label_Gl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gfu_U
        '
        Me.gfu_U.BackColor = System.Drawing.Color.LightCyan
        Me.gfu_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfu_U.Location = New System.Drawing.Point(157, 317)
        Me.gfu_U.Name = "gfu_U"
        Me.gfu_U.Size = New System.Drawing.Size(59, 19)
        Me.gfu_U.TabIndex = 179
        Me.gfu_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Fd
        '
        Me.Label_Fd.BackColor = System.Drawing.Color.Transparent
        Me.Label_Fd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Fd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Fd.Location = New System.Drawing.Point(194, 380)
        Me.Label_Fd.Name = "Label_Fd"
        Me.Label_Fd.Size = New System.Drawing.Size(68, 68)
        Me.Label_Fd.TabIndex = 297
        Me.Label_Fd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'glv_D
        '
        Me.glv_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.glv_D.Location = New System.Drawing.Point(155, 493)
        Me.glv_D.Name = "glv_D"
        Me.glv_D.Size = New System.Drawing.Size(59, 19)
        Me.glv_D.TabIndex = 181
        Me.glv_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'znam
        '
        Me.znam.BackColor = System.Drawing.SystemColors.Control
        Me.znam.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.znam.Location = New System.Drawing.Point(65, 118)
        Me.znam.Name = "znam"
        Me.znam.Size = New System.Drawing.Size(86, 12)
        Me.znam.TabIndex = 296
        Me.znam.Text = "*****"
        '
        'gfu_D
        '
        Me.gfu_D.BackColor = System.Drawing.Color.LightCyan
        Me.gfu_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfu_D.Location = New System.Drawing.Point(155, 475)
        Me.gfu_D.Name = "gfu_D"
        Me.gfu_D.Size = New System.Drawing.Size(59, 19)
        Me.gfu_D.TabIndex = 182
        Me.gfu_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Fvh
        '
        Me.Label_Fvh.BackColor = System.Drawing.Color.LightGray
        Me.Label_Fvh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Fvh.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Fvh.Location = New System.Drawing.Point(157, 209)
        Me.Label_Fvh.Name = "Label_Fvh"
        Me.Label_Fvh.Size = New System.Drawing.Size(20, 3)
        Me.Label_Fvh.TabIndex = 295
        Me.Label_Fvh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(273, 188)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(277, 12)
        Me.Label7.TabIndex = 184
        Me.Label7.Text = "※基礎柱はここで入力。天端レベルは柱リスト定義を採用"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label_Fvv
        '
        Me.Label_Fvv.BackColor = System.Drawing.Color.LightGray
        Me.Label_Fvv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Fvv.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Fvv.Location = New System.Drawing.Point(157, 136)
        Me.Label_Fvv.Name = "Label_Fvv"
        Me.Label_Fvv.Size = New System.Drawing.Size(3, 75)
        Me.Label_Fvv.TabIndex = 294
        Me.Label_Fvv.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cdx
        '
        Me.cdx.BackColor = System.Drawing.SystemColors.Control
        Me.cdx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cdx.Location = New System.Drawing.Point(331, 159)
        Me.cdx.Name = "cdx"
        Me.cdx.Size = New System.Drawing.Size(47, 19)
        Me.cdx.TabIndex = 185
        Me.cdx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_sl
        '
        Me.Label_sl.BackColor = System.Drawing.Color.LightGray
        Me.Label_sl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_sl.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_sl.Location = New System.Drawing.Point(55, 133)
        Me.Label_sl.Name = "Label_sl"
        Me.Label_sl.Size = New System.Drawing.Size(370, 3)
        Me.Label_sl.TabIndex = 293
        Me.Label_sl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(273, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 187
        Me.Label8.Text = "柱符号"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label_Fu
        '
        Me.Label_Fu.BackColor = System.Drawing.Color.Transparent
        Me.Label_Fu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Fu.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Fu.Location = New System.Drawing.Point(194, 188)
        Me.Label_Fu.Name = "Label_Fu"
        Me.Label_Fu.Size = New System.Drawing.Size(68, 23)
        Me.Label_Fu.TabIndex = 292
        Me.Label_Fu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gb_L
        '
        Me.gb_L.BackColor = System.Drawing.SystemColors.Control
        Me.gb_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gb_L.Location = New System.Drawing.Point(93, 429)
        Me.gb_L.Name = "gb_L"
        Me.gb_L.Size = New System.Drawing.Size(47, 19)
        Me.gb_L.TabIndex = 191
        Me.gb_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Cu
        '
        Me.Label_Cu.BackColor = System.Drawing.Color.Transparent
        Me.Label_Cu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Cu.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Cu.Location = New System.Drawing.Point(214, 95)
        Me.Label_Cu.Name = "Label_Cu"
        Me.Label_Cu.Size = New System.Drawing.Size(28, 93)
        Me.Label_Cu.TabIndex = 291
        Me.Label_Cu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gb_U
        '
        Me.gb_U.BackColor = System.Drawing.SystemColors.Control
        Me.gb_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gb_U.Location = New System.Drawing.Point(244, 320)
        Me.gb_U.Name = "gb_U"
        Me.gb_U.Size = New System.Drawing.Size(47, 19)
        Me.gb_U.TabIndex = 194
        Me.gb_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Red
        Me.Label41.Location = New System.Drawing.Point(172, 42)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(146, 12)
        Me.Label41.TabIndex = 268
        Me.Label41.Text = "※単位は全て＜mm＞です"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(96, 151)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 201
        Me.Label16.Text = "基礎下端"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'gb_D
        '
        Me.gb_D.BackColor = System.Drawing.SystemColors.Control
        Me.gb_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gb_D.Location = New System.Drawing.Point(244, 475)
        Me.gb_D.Name = "gb_D"
        Me.gb_D.Size = New System.Drawing.Size(47, 19)
        Me.gb_D.TabIndex = 196
        Me.gb_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'flv
        '
        Me.flv.BackColor = System.Drawing.SystemColors.Window
        Me.flv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flv.Location = New System.Drawing.Point(90, 169)
        Me.flv.Name = "flv"
        Me.flv.Size = New System.Drawing.Size(59, 19)
        Me.flv.TabIndex = 200
        Me.flv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.追加ToolStripMenuItem, Me.ToolStripMenuItem3, Me.コピーToolStripMenuItem, Me.貼付けToolStripMenuItem, Me.ToolStripSeparator4, Me.削除ToolStripMenuItem, Me.ToolStripMenuItem1, Me.OnoffToolStripMenuItem})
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
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(172, 6)
        '
        'OnoffToolStripMenuItem
        '
        Me.OnoffToolStripMenuItem.Name = "OnoffToolStripMenuItem"
        Me.OnoffToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.OnoffToolStripMenuItem.Text = "× on/off"
        '
        'Form_RcKobetu_Fnd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1302, 617)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_RcKobetu_Fnd"
        Me.Text = "Form_RcKobetu_Fnd"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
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
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
