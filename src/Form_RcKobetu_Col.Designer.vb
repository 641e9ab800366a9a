Partial Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_RcKobetu_Col))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_Put = New System.Windows.Forms.ToolStripMenuItem()
        Me.マスターPutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.wme3 = New System.Windows.Forms.TextBox()
        Me.whh3 = New System.Windows.Forms.TextBox()
        Me.wat3 = New System.Windows.Forms.TextBox()
        Me.wfu3 = New System.Windows.Forms.TextBox()
        Me.wme2 = New System.Windows.Forms.TextBox()
        Me.whh2 = New System.Windows.Forms.TextBox()
        Me.wat2 = New System.Windows.Forms.TextBox()
        Me.wfu2 = New System.Windows.Forms.TextBox()
        Me.wme1 = New System.Windows.Forms.TextBox()
        Me.whh1 = New System.Windows.Forms.TextBox()
        Me.wat1 = New System.Windows.Forms.TextBox()
        Me.wfu1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.wme0 = New System.Windows.Forms.TextBox()
        Me.whh0 = New System.Windows.Forms.TextBox()
        Me.wat0 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.wfu0 = New System.Windows.Forms.TextBox()
        Me.dn_lvl = New System.Windows.Forms.TextBox()
        Me.up_lvl = New System.Windows.Forms.TextBox()
        Me.Label_Col = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.fc_h = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.fc_gl = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.c_gl = New System.Windows.Forms.TextBox()
        Me.Label_v_Gd = New System.Windows.Forms.Label()
        Me.Label_v_Gu = New System.Windows.Forms.Label()
        Me.Label_h_GuL = New System.Windows.Forms.Label()
        Me.Label_v_GuL = New System.Windows.Forms.Label()
        Me.cfu_dn = New System.Windows.Forms.TextBox()
        Me.Label_v_GdL = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Combo_calc = New System.Windows.Forms.ComboBox()
        Me.pan_dnh = New System.Windows.Forms.TextBox()
        Me.uch = New System.Windows.Forms.TextBox()
        Me.pan_uph = New System.Windows.Forms.TextBox()
        Me.cfu_up = New System.Windows.Forms.TextBox()
        Me.cfu = New System.Windows.Forms.TextBox()
        Me.kaidaka = New System.Windows.Forms.TextBox()
        Me.znm_up = New System.Windows.Forms.TextBox()
        Me.Label_Sl_up = New System.Windows.Forms.Label()
        Me.Label_Sl_dn = New System.Windows.Forms.Label()
        Me.Label_v_Fnd = New System.Windows.Forms.Label()
        Me.Label_v_GdR = New System.Windows.Forms.Label()
        Me.Label_v_GuR = New System.Windows.Forms.Label()
        Me.Label_v_pu = New System.Windows.Forms.Label()
        Me.Label_v_Cu = New System.Windows.Forms.Label()
        Me.Label_v_C = New System.Windows.Forms.Label()
        Me.znm_dn = New System.Windows.Forms.TextBox()
        Me.Label_kaidaka = New System.Windows.Forms.Label()
        Me.Label_v_Cd = New System.Windows.Forms.Label()
        Me.gu_lv_L = New System.Windows.Forms.TextBox()
        Me.gu_fu_L = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label_h_Cu = New System.Windows.Forms.Label()
        Me.Label_h_GuD = New System.Windows.Forms.Label()
        Me.gu_lv_R = New System.Windows.Forms.TextBox()
        Me.Label_h_GuU = New System.Windows.Forms.Label()
        Me.gu_fu_R = New System.Windows.Forms.TextBox()
        Me.Label_h_GuR = New System.Windows.Forms.Label()
        Me.gu_lv_U = New System.Windows.Forms.TextBox()
        Me.gu_fu_U = New System.Windows.Forms.TextBox()
        Me.gu_lv_D = New System.Windows.Forms.TextBox()
        Me.gu_fu_D = New System.Windows.Forms.TextBox()
        Me.gd_lv_L = New System.Windows.Forms.TextBox()
        Me.gd_fu_L = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label_h_Cd = New System.Windows.Forms.Label()
        Me.Label_h_GdD = New System.Windows.Forms.Label()
        Me.gd_lv_R = New System.Windows.Forms.TextBox()
        Me.Label_h_GdU = New System.Windows.Forms.Label()
        Me.gd_fu_R = New System.Windows.Forms.TextBox()
        Me.Label_h_GdR = New System.Windows.Forms.Label()
        Me.gd_lv_U = New System.Windows.Forms.TextBox()
        Me.Label_h_GdL = New System.Windows.Forms.Label()
        Me.gd_fu_U = New System.Windows.Forms.TextBox()
        Me.Label_h_Fnd = New System.Windows.Forms.Label()
        Me.gd_lv_D = New System.Windows.Forms.TextBox()
        Me.gd_fu_D = New System.Windows.Forms.TextBox()
        Me.sGL = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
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
        Me.MenuStrip1.Size = New System.Drawing.Size(1406, 24)
        Me.MenuStrip1.TabIndex = 327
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label33)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label31)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label30)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wme3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.whh3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wat3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wfu3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wme2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.whh2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wat2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wfu2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wme1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.whh1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wat1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wfu1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label21)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label20)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label19)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label18)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wme0)
        Me.SplitContainer1.Panel2.Controls.Add(Me.whh0)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wat0)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wfu0)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dn_lvl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.up_lvl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Col)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label42)
        Me.SplitContainer1.Panel2.Controls.Add(Me.fc_h)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label40)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label29)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label39)
        Me.SplitContainer1.Panel2.Controls.Add(Me.fc_gl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label38)
        Me.SplitContainer1.Panel2.Controls.Add(Me.c_gl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_Gd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_Gu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_GuL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_GuL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cfu_dn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_GdL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label23)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_calc)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pan_dnh)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pan_uph)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cfu_up)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cfu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.kaidaka)
        Me.SplitContainer1.Panel2.Controls.Add(Me.znm_up)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Sl_up)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Sl_dn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_Fnd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_GdR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_GuR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_pu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_Cu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_C)
        Me.SplitContainer1.Panel2.Controls.Add(Me.znm_dn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_kaidaka)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_v_Cd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gu_lv_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gu_fu_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_Cu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_GuD)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gu_lv_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_GuU)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gu_fu_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_GuR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gu_lv_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gu_fu_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gu_lv_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gu_fu_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_lv_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_fu_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_Cd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_GdD)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_lv_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_GdU)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_fu_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_GdR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_lv_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_GdL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_fu_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_h_Fnd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_lv_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gd_fu_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.sGL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label41)
        Me.SplitContainer1.Size = New System.Drawing.Size(1406, 681)
        Me.SplitContainer1.SplitterDistance = 721
        Me.SplitContainer1.TabIndex = 328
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
        Me.SplitContainer2.Size = New System.Drawing.Size(721, 681)
        Me.SplitContainer2.SplitterDistance = 613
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
        Me.SplitContainer4.Size = New System.Drawing.Size(721, 613)
        Me.SplitContainer4.SplitterDistance = 551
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
        Me.DataGridView1.Size = New System.Drawing.Size(551, 613)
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
        Me.List_mas.Size = New System.Drawing.Size(166, 613)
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
        Me.SplitContainer3.Size = New System.Drawing.Size(721, 64)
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
        Me.Label1.Size = New System.Drawing.Size(216, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "★梁ﾚﾍﾞﾙは基準(SL)からのﾚﾍﾞﾙ↑(+),↓(-)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(147, 306)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 12)
        Me.Label7.TabIndex = 467
        Me.Label7.Text = "このｾﾙ変更不可"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(38, 238)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 466
        Me.Label5.Text = "基準階高"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 468)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 12)
        Me.Label4.TabIndex = 465
        Me.Label4.Text = "基礎は下端ﾚﾍﾞﾙ ↓(-)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 452)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 12)
        Me.Label3.TabIndex = 464
        Me.Label3.Text = "梁は天端ﾚﾍﾞﾙ ↑(+)↓(-)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(29, 132)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(132, 12)
        Me.Label33.TabIndex = 463
        Me.Label33.Text = "梁は天端ﾚﾍﾞﾙ ↑(+)↓(-)"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(7, 430)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(154, 12)
        Me.Label31.TabIndex = 461
        Me.Label31.Text = "脚部が接続する（柱・梁・基礎）"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(95, 556)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(176, 12)
        Me.Label30.TabIndex = 460
        Me.Label30.Text = "●自動計算しない場合は直接入力"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(165, 264)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 12)
        Me.Label24.TabIndex = 459
        Me.Label24.Text = "当該柱符号"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(23, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(136, 12)
        Me.Label22.TabIndex = 458
        Me.Label22.Text = "柱頂部が接続する（柱・梁）"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'wme3
        '
        Me.wme3.BackColor = System.Drawing.SystemColors.Menu
        Me.wme3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wme3.Location = New System.Drawing.Point(590, 649)
        Me.wme3.Name = "wme3"
        Me.wme3.Size = New System.Drawing.Size(59, 19)
        Me.wme3.TabIndex = 457
        Me.wme3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'whh3
        '
        Me.whh3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.whh3.Location = New System.Drawing.Point(532, 649)
        Me.whh3.Name = "whh3"
        Me.whh3.Size = New System.Drawing.Size(59, 19)
        Me.whh3.TabIndex = 456
        Me.whh3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'wat3
        '
        Me.wat3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wat3.Location = New System.Drawing.Point(474, 649)
        Me.wat3.Name = "wat3"
        Me.wat3.Size = New System.Drawing.Size(59, 19)
        Me.wat3.TabIndex = 455
        Me.wat3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'wfu3
        '
        Me.wfu3.BackColor = System.Drawing.Color.LightCyan
        Me.wfu3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wfu3.Location = New System.Drawing.Point(416, 649)
        Me.wfu3.Name = "wfu3"
        Me.wfu3.Size = New System.Drawing.Size(59, 19)
        Me.wfu3.TabIndex = 454
        Me.wfu3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'wme2
        '
        Me.wme2.BackColor = System.Drawing.SystemColors.Menu
        Me.wme2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wme2.Location = New System.Drawing.Point(590, 631)
        Me.wme2.Name = "wme2"
        Me.wme2.Size = New System.Drawing.Size(59, 19)
        Me.wme2.TabIndex = 453
        Me.wme2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'whh2
        '
        Me.whh2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.whh2.Location = New System.Drawing.Point(532, 631)
        Me.whh2.Name = "whh2"
        Me.whh2.Size = New System.Drawing.Size(59, 19)
        Me.whh2.TabIndex = 452
        Me.whh2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'wat2
        '
        Me.wat2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wat2.Location = New System.Drawing.Point(474, 631)
        Me.wat2.Name = "wat2"
        Me.wat2.Size = New System.Drawing.Size(59, 19)
        Me.wat2.TabIndex = 451
        Me.wat2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'wfu2
        '
        Me.wfu2.BackColor = System.Drawing.Color.LightCyan
        Me.wfu2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wfu2.Location = New System.Drawing.Point(416, 631)
        Me.wfu2.Name = "wfu2"
        Me.wfu2.Size = New System.Drawing.Size(59, 19)
        Me.wfu2.TabIndex = 450
        Me.wfu2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'wme1
        '
        Me.wme1.BackColor = System.Drawing.SystemColors.Menu
        Me.wme1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wme1.Location = New System.Drawing.Point(590, 613)
        Me.wme1.Name = "wme1"
        Me.wme1.Size = New System.Drawing.Size(59, 19)
        Me.wme1.TabIndex = 449
        Me.wme1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'whh1
        '
        Me.whh1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.whh1.Location = New System.Drawing.Point(532, 613)
        Me.whh1.Name = "whh1"
        Me.whh1.Size = New System.Drawing.Size(59, 19)
        Me.whh1.TabIndex = 448
        Me.whh1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'wat1
        '
        Me.wat1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wat1.Location = New System.Drawing.Point(474, 613)
        Me.wat1.Name = "wat1"
        Me.wat1.Size = New System.Drawing.Size(59, 19)
        Me.wat1.TabIndex = 447
        Me.wat1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'wfu1
        '
        Me.wfu1.BackColor = System.Drawing.Color.LightCyan
        Me.wfu1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wfu1.Location = New System.Drawing.Point(416, 613)
        Me.wfu1.Name = "wfu1"
        Me.wfu1.Size = New System.Drawing.Size(59, 19)
        Me.wfu1.TabIndex = 446
        Me.wfu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(603, 576)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 12)
        Me.Label21.TabIndex = 445
        Me.Label21.Text = "面積(㎡)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(546, 576)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 12)
        Me.Label20.TabIndex = 444
        Me.Label20.Text = "高さ(mm)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(493, 576)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 12)
        Me.Label19.TabIndex = 443
        Me.Label19.Text = "厚(mm)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(387, 556)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 12)
        Me.Label18.TabIndex = 442
        Me.Label18.Text = "●壁小口減"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'wme0
        '
        Me.wme0.BackColor = System.Drawing.SystemColors.Menu
        Me.wme0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wme0.Location = New System.Drawing.Point(590, 595)
        Me.wme0.Name = "wme0"
        Me.wme0.Size = New System.Drawing.Size(59, 19)
        Me.wme0.TabIndex = 441
        Me.wme0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'whh0
        '
        Me.whh0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.whh0.Location = New System.Drawing.Point(532, 595)
        Me.whh0.Name = "whh0"
        Me.whh0.Size = New System.Drawing.Size(59, 19)
        Me.whh0.TabIndex = 440
        Me.whh0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'wat0
        '
        Me.wat0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wat0.Location = New System.Drawing.Point(474, 595)
        Me.wat0.Name = "wat0"
        Me.wat0.Size = New System.Drawing.Size(59, 19)
        Me.wat0.TabIndex = 439
        Me.wat0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(424, 576)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 12)
        Me.Label17.TabIndex = 438
        Me.Label17.Text = "壁符号"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'wfu0
        '
        Me.wfu0.BackColor = System.Drawing.Color.LightCyan
        Me.wfu0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wfu0.Location = New System.Drawing.Point(416, 595)
        Me.wfu0.Name = "wfu0"
        Me.wfu0.Size = New System.Drawing.Size(59, 19)
        Me.wfu0.TabIndex = 437
        Me.wfu0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dn_lvl
        '
        Me.dn_lvl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dn_lvl.Location = New System.Drawing.Point(167, 448)
        Me.dn_lvl.Name = "dn_lvl"
        Me.dn_lvl.Size = New System.Drawing.Size(68, 19)
        Me.dn_lvl.TabIndex = 436
        Me.dn_lvl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'up_lvl
        '
        Me.up_lvl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.up_lvl.Location = New System.Drawing.Point(165, 128)
        Me.up_lvl.Name = "up_lvl"
        Me.up_lvl.Size = New System.Drawing.Size(68, 19)
        Me.up_lvl.TabIndex = 435
        Me.up_lvl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Col
        '
        Me.Label_Col.AutoSize = True
        Me.Label_Col.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Col.ForeColor = System.Drawing.Color.Red
        Me.Label_Col.Location = New System.Drawing.Point(27, 59)
        Me.Label_Col.Name = "Label_Col"
        Me.Label_Col.Size = New System.Drawing.Size(17, 12)
        Me.Label_Col.TabIndex = 428
        Me.Label_Col.Text = "★"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(213, 613)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 12)
        Me.Label42.TabIndex = 422
        Me.Label42.Text = "基礎柱長"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'fc_h
        '
        Me.fc_h.BackColor = System.Drawing.SystemColors.Control
        Me.fc_h.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fc_h.Location = New System.Drawing.Point(279, 613)
        Me.fc_h.Name = "fc_h"
        Me.fc_h.Size = New System.Drawing.Size(68, 19)
        Me.fc_h.TabIndex = 421
        Me.fc_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(290, 348)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(44, 12)
        Me.Label40.TabIndex = 420
        Me.Label40.Text = "ﾊﾟﾈﾙ長"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(290, 176)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(44, 12)
        Me.Label29.TabIndex = 419
        Me.Label29.Text = "ﾊﾟﾈﾙ長"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(290, 264)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 418
        Me.Label2.Text = "柱内法"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(192, 631)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(79, 12)
        Me.Label39.TabIndex = 417
        Me.Label39.Text = "基礎柱GL下長"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'fc_gl
        '
        Me.fc_gl.BackColor = System.Drawing.SystemColors.Control
        Me.fc_gl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fc_gl.Location = New System.Drawing.Point(279, 631)
        Me.fc_gl.Name = "fc_gl"
        Me.fc_gl.Size = New System.Drawing.Size(68, 19)
        Me.fc_gl.TabIndex = 416
        Me.fc_gl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(213, 595)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(55, 12)
        Me.Label38.TabIndex = 413
        Me.Label38.Text = "柱GL下長"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'c_gl
        '
        Me.c_gl.BackColor = System.Drawing.SystemColors.Control
        Me.c_gl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_gl.Location = New System.Drawing.Point(279, 595)
        Me.c_gl.Name = "c_gl"
        Me.c_gl.Size = New System.Drawing.Size(68, 19)
        Me.c_gl.TabIndex = 412
        Me.c_gl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_v_Gd
        '
        Me.Label_v_Gd.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_Gd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_Gd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_Gd.Location = New System.Drawing.Point(244, 367)
        Me.Label_v_Gd.Name = "Label_v_Gd"
        Me.Label_v_Gd.Size = New System.Drawing.Size(17, 52)
        Me.Label_v_Gd.TabIndex = 405
        Me.Label_v_Gd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_v_Gu
        '
        Me.Label_v_Gu.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_Gu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_Gu.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_Gu.Location = New System.Drawing.Point(244, 192)
        Me.Label_v_Gu.Name = "Label_v_Gu"
        Me.Label_v_Gu.Size = New System.Drawing.Size(17, 35)
        Me.Label_v_Gu.TabIndex = 404
        Me.Label_v_Gu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_h_GuL
        '
        Me.Label_h_GuL.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_GuL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_GuL.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_GuL.Location = New System.Drawing.Point(435, 186)
        Me.Label_h_GuL.Name = "Label_h_GuL"
        Me.Label_h_GuL.Size = New System.Drawing.Size(83, 14)
        Me.Label_h_GuL.TabIndex = 403
        Me.Label_h_GuL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_v_GuL
        '
        Me.Label_v_GuL.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_GuL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_GuL.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_GuL.Location = New System.Drawing.Point(155, 190)
        Me.Label_v_GuL.Name = "Label_v_GuL"
        Me.Label_v_GuL.Size = New System.Drawing.Size(84, 37)
        Me.Label_v_GuL.TabIndex = 402
        Me.Label_v_GuL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cfu_dn
        '
        Me.cfu_dn.BackColor = System.Drawing.Color.LightCyan
        Me.cfu_dn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfu_dn.Location = New System.Drawing.Point(167, 430)
        Me.cfu_dn.Name = "cfu_dn"
        Me.cfu_dn.Size = New System.Drawing.Size(68, 19)
        Me.cfu_dn.TabIndex = 401
        Me.cfu_dn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_v_GdL
        '
        Me.Label_v_GdL.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_GdL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_GdL.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_GdL.Location = New System.Drawing.Point(155, 367)
        Me.Label_v_GdL.Name = "Label_v_GdL"
        Me.Label_v_GdL.Size = New System.Drawing.Size(84, 36)
        Me.Label_v_GdL.TabIndex = 400
        Me.Label_v_GdL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(13, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 12)
        Me.Label23.TabIndex = 399
        Me.Label23.Text = "内法自動計算"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_calc
        '
        Me.Combo_calc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_calc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_calc.FormattingEnabled = True
        Me.Combo_calc.Location = New System.Drawing.Point(96, 23)
        Me.Combo_calc.Name = "Combo_calc"
        Me.Combo_calc.Size = New System.Drawing.Size(137, 20)
        Me.Combo_calc.TabIndex = 398
        '
        'pan_dnh
        '
        Me.pan_dnh.BackColor = System.Drawing.SystemColors.Control
        Me.pan_dnh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_dnh.Location = New System.Drawing.Point(279, 372)
        Me.pan_dnh.Name = "pan_dnh"
        Me.pan_dnh.Size = New System.Drawing.Size(68, 19)
        Me.pan_dnh.TabIndex = 397
        Me.pan_dnh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'uch
        '
        Me.uch.BackColor = System.Drawing.SystemColors.Control
        Me.uch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uch.Location = New System.Drawing.Point(279, 282)
        Me.uch.Name = "uch"
        Me.uch.Size = New System.Drawing.Size(68, 19)
        Me.uch.TabIndex = 396
        Me.uch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pan_uph
        '
        Me.pan_uph.BackColor = System.Drawing.SystemColors.Control
        Me.pan_uph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_uph.Location = New System.Drawing.Point(279, 197)
        Me.pan_uph.Name = "pan_uph"
        Me.pan_uph.Size = New System.Drawing.Size(68, 19)
        Me.pan_uph.TabIndex = 395
        Me.pan_uph.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cfu_up
        '
        Me.cfu_up.BackColor = System.Drawing.Color.LightCyan
        Me.cfu_up.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfu_up.Location = New System.Drawing.Point(165, 110)
        Me.cfu_up.Name = "cfu_up"
        Me.cfu_up.Size = New System.Drawing.Size(68, 19)
        Me.cfu_up.TabIndex = 392
        Me.cfu_up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cfu
        '
        Me.cfu.BackColor = System.Drawing.Color.LightGreen
        Me.cfu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfu.Location = New System.Drawing.Point(164, 282)
        Me.cfu.Name = "cfu"
        Me.cfu.Size = New System.Drawing.Size(68, 19)
        Me.cfu.TabIndex = 391
        Me.cfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'kaidaka
        '
        Me.kaidaka.BackColor = System.Drawing.Color.LightYellow
        Me.kaidaka.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.kaidaka.Location = New System.Drawing.Point(38, 256)
        Me.kaidaka.Name = "kaidaka"
        Me.kaidaka.Size = New System.Drawing.Size(68, 19)
        Me.kaidaka.TabIndex = 390
        Me.kaidaka.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'znm_up
        '
        Me.znm_up.BackColor = System.Drawing.Color.LightYellow
        Me.znm_up.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.znm_up.Location = New System.Drawing.Point(38, 163)
        Me.znm_up.Name = "znm_up"
        Me.znm_up.Size = New System.Drawing.Size(86, 19)
        Me.znm_up.TabIndex = 389
        '
        'Label_Sl_up
        '
        Me.Label_Sl_up.BackColor = System.Drawing.Color.LightGray
        Me.Label_Sl_up.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Sl_up.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Sl_up.Location = New System.Drawing.Point(25, 183)
        Me.Label_Sl_up.Name = "Label_Sl_up"
        Me.Label_Sl_up.Size = New System.Drawing.Size(270, 2)
        Me.Label_Sl_up.TabIndex = 388
        Me.Label_Sl_up.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Sl_dn
        '
        Me.Label_Sl_dn.BackColor = System.Drawing.Color.LightGray
        Me.Label_Sl_dn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Sl_dn.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Sl_dn.Location = New System.Drawing.Point(25, 360)
        Me.Label_Sl_dn.Name = "Label_Sl_dn"
        Me.Label_Sl_dn.Size = New System.Drawing.Size(270, 2)
        Me.Label_Sl_dn.TabIndex = 387
        Me.Label_Sl_dn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_v_Fnd
        '
        Me.Label_v_Fnd.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_Fnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_Fnd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_Fnd.Location = New System.Drawing.Point(212, 484)
        Me.Label_v_Fnd.Name = "Label_v_Fnd"
        Me.Label_v_Fnd.Size = New System.Drawing.Size(78, 35)
        Me.Label_v_Fnd.TabIndex = 386
        Me.Label_v_Fnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_v_GdR
        '
        Me.Label_v_GdR.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_GdR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_GdR.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_GdR.Location = New System.Drawing.Point(267, 367)
        Me.Label_v_GdR.Name = "Label_v_GdR"
        Me.Label_v_GdR.Size = New System.Drawing.Size(90, 36)
        Me.Label_v_GdR.TabIndex = 385
        Me.Label_v_GdR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_v_GuR
        '
        Me.Label_v_GuR.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_GuR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_GuR.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_GuR.Location = New System.Drawing.Point(266, 191)
        Me.Label_v_GuR.Name = "Label_v_GuR"
        Me.Label_v_GuR.Size = New System.Drawing.Size(91, 32)
        Me.Label_v_GuR.TabIndex = 384
        Me.Label_v_GuR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_v_pu
        '
        Me.Label_v_pu.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_pu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_pu.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_pu.Location = New System.Drawing.Point(239, 191)
        Me.Label_v_pu.Name = "Label_v_pu"
        Me.Label_v_pu.Size = New System.Drawing.Size(27, 36)
        Me.Label_v_pu.TabIndex = 383
        Me.Label_v_pu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_v_Cu
        '
        Me.Label_v_Cu.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_Cu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_Cu.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_Cu.Location = New System.Drawing.Point(239, 103)
        Me.Label_v_Cu.Name = "Label_v_Cu"
        Me.Label_v_Cu.Size = New System.Drawing.Size(27, 88)
        Me.Label_v_Cu.TabIndex = 382
        Me.Label_v_Cu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_v_C
        '
        Me.Label_v_C.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_C.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_C.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_C.Location = New System.Drawing.Point(239, 227)
        Me.Label_v_C.Name = "Label_v_C"
        Me.Label_v_C.Size = New System.Drawing.Size(27, 140)
        Me.Label_v_C.TabIndex = 381
        Me.Label_v_C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'znm_dn
        '
        Me.znm_dn.BackColor = System.Drawing.Color.LightYellow
        Me.znm_dn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.znm_dn.Location = New System.Drawing.Point(38, 340)
        Me.znm_dn.Name = "znm_dn"
        Me.znm_dn.Size = New System.Drawing.Size(86, 19)
        Me.znm_dn.TabIndex = 380
        '
        'Label_kaidaka
        '
        Me.Label_kaidaka.BackColor = System.Drawing.Color.LightGray
        Me.Label_kaidaka.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_kaidaka.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_kaidaka.Location = New System.Drawing.Point(29, 183)
        Me.Label_kaidaka.Name = "Label_kaidaka"
        Me.Label_kaidaka.Size = New System.Drawing.Size(2, 178)
        Me.Label_kaidaka.TabIndex = 378
        Me.Label_kaidaka.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_v_Cd
        '
        Me.Label_v_Cd.BackColor = System.Drawing.Color.Transparent
        Me.Label_v_Cd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_v_Cd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_v_Cd.Location = New System.Drawing.Point(239, 367)
        Me.Label_v_Cd.Name = "Label_v_Cd"
        Me.Label_v_Cd.Size = New System.Drawing.Size(27, 119)
        Me.Label_v_Cd.TabIndex = 375
        Me.Label_v_Cd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gu_lv_L
        '
        Me.gu_lv_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gu_lv_L.Location = New System.Drawing.Point(433, 163)
        Me.gu_lv_L.Name = "gu_lv_L"
        Me.gu_lv_L.Size = New System.Drawing.Size(59, 19)
        Me.gu_lv_L.TabIndex = 345
        Me.gu_lv_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gu_fu_L
        '
        Me.gu_fu_L.BackColor = System.Drawing.Color.LightCyan
        Me.gu_fu_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gu_fu_L.Location = New System.Drawing.Point(433, 145)
        Me.gu_fu_L.Name = "gu_fu_L"
        Me.gu_fu_L.Size = New System.Drawing.Size(59, 19)
        Me.gu_fu_L.TabIndex = 346
        Me.gu_fu_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(387, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(270, 12)
        Me.Label6.TabIndex = 347
        Me.Label6.Text = "●柱頭に接続する梁（上段：梁符号　下段：天端ﾚﾍﾞﾙ）"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label_h_Cu
        '
        Me.Label_h_Cu.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_Cu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_Cu.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_Cu.Location = New System.Drawing.Point(518, 179)
        Me.Label_h_Cu.Name = "Label_h_Cu"
        Me.Label_h_Cu.Size = New System.Drawing.Size(28, 28)
        Me.Label_h_Cu.TabIndex = 364
        Me.Label_h_Cu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_h_GuD
        '
        Me.Label_h_GuD.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_GuD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_GuD.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_GuD.Location = New System.Drawing.Point(525, 207)
        Me.Label_h_GuD.Name = "Label_h_GuD"
        Me.Label_h_GuD.Size = New System.Drawing.Size(17, 83)
        Me.Label_h_GuD.TabIndex = 363
        Me.Label_h_GuD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gu_lv_R
        '
        Me.gu_lv_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gu_lv_R.Location = New System.Drawing.Point(570, 220)
        Me.gu_lv_R.Name = "gu_lv_R"
        Me.gu_lv_R.Size = New System.Drawing.Size(59, 19)
        Me.gu_lv_R.TabIndex = 350
        Me.gu_lv_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_h_GuU
        '
        Me.Label_h_GuU.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_GuU.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_GuU.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_GuU.Location = New System.Drawing.Point(525, 96)
        Me.Label_h_GuU.Name = "Label_h_GuU"
        Me.Label_h_GuU.Size = New System.Drawing.Size(17, 83)
        Me.Label_h_GuU.TabIndex = 362
        Me.Label_h_GuU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gu_fu_R
        '
        Me.gu_fu_R.BackColor = System.Drawing.Color.LightCyan
        Me.gu_fu_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gu_fu_R.Location = New System.Drawing.Point(570, 202)
        Me.gu_fu_R.Name = "gu_fu_R"
        Me.gu_fu_R.Size = New System.Drawing.Size(59, 19)
        Me.gu_fu_R.TabIndex = 351
        Me.gu_fu_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_h_GuR
        '
        Me.Label_h_GuR.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_GuR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_GuR.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_GuR.Location = New System.Drawing.Point(546, 186)
        Me.Label_h_GuR.Name = "Label_h_GuR"
        Me.Label_h_GuR.Size = New System.Drawing.Size(83, 14)
        Me.Label_h_GuR.TabIndex = 361
        Me.Label_h_GuR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gu_lv_U
        '
        Me.gu_lv_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gu_lv_U.Location = New System.Drawing.Point(548, 114)
        Me.gu_lv_U.Name = "gu_lv_U"
        Me.gu_lv_U.Size = New System.Drawing.Size(59, 19)
        Me.gu_lv_U.TabIndex = 352
        Me.gu_lv_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gu_fu_U
        '
        Me.gu_fu_U.BackColor = System.Drawing.Color.LightCyan
        Me.gu_fu_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gu_fu_U.Location = New System.Drawing.Point(548, 96)
        Me.gu_fu_U.Name = "gu_fu_U"
        Me.gu_fu_U.Size = New System.Drawing.Size(59, 19)
        Me.gu_fu_U.TabIndex = 353
        Me.gu_fu_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gu_lv_D
        '
        Me.gu_lv_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gu_lv_D.Location = New System.Drawing.Point(459, 256)
        Me.gu_lv_D.Name = "gu_lv_D"
        Me.gu_lv_D.Size = New System.Drawing.Size(59, 19)
        Me.gu_lv_D.TabIndex = 354
        Me.gu_lv_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gu_fu_D
        '
        Me.gu_fu_D.BackColor = System.Drawing.Color.LightCyan
        Me.gu_fu_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gu_fu_D.Location = New System.Drawing.Point(459, 238)
        Me.gu_fu_D.Name = "gu_fu_D"
        Me.gu_fu_D.Size = New System.Drawing.Size(59, 19)
        Me.gu_fu_D.TabIndex = 355
        Me.gu_fu_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gd_lv_L
        '
        Me.gd_lv_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_lv_L.Location = New System.Drawing.Point(433, 404)
        Me.gd_lv_L.Name = "gd_lv_L"
        Me.gd_lv_L.Size = New System.Drawing.Size(59, 19)
        Me.gd_lv_L.TabIndex = 315
        Me.gd_lv_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gd_fu_L
        '
        Me.gd_fu_L.BackColor = System.Drawing.Color.LightCyan
        Me.gd_fu_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_fu_L.Location = New System.Drawing.Point(433, 386)
        Me.gd_fu_L.Name = "gd_fu_L"
        Me.gd_fu_L.Size = New System.Drawing.Size(59, 19)
        Me.gd_fu_L.TabIndex = 316
        Me.gd_fu_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(387, 313)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(270, 12)
        Me.Label9.TabIndex = 317
        Me.Label9.Text = "●柱脚に接続する梁（上段：梁符号　下段：天端ﾚﾍﾞﾙ）"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label_h_Cd
        '
        Me.Label_h_Cd.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_Cd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_Cd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_Cd.Location = New System.Drawing.Point(518, 420)
        Me.Label_h_Cd.Name = "Label_h_Cd"
        Me.Label_h_Cd.Size = New System.Drawing.Size(28, 28)
        Me.Label_h_Cd.TabIndex = 334
        Me.Label_h_Cd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_h_GdD
        '
        Me.Label_h_GdD.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_GdD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_GdD.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_GdD.Location = New System.Drawing.Point(525, 448)
        Me.Label_h_GdD.Name = "Label_h_GdD"
        Me.Label_h_GdD.Size = New System.Drawing.Size(17, 84)
        Me.Label_h_GdD.TabIndex = 333
        Me.Label_h_GdD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gd_lv_R
        '
        Me.gd_lv_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_lv_R.Location = New System.Drawing.Point(570, 461)
        Me.gd_lv_R.Name = "gd_lv_R"
        Me.gd_lv_R.Size = New System.Drawing.Size(59, 19)
        Me.gd_lv_R.TabIndex = 320
        Me.gd_lv_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_h_GdU
        '
        Me.Label_h_GdU.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_GdU.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_GdU.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_GdU.Location = New System.Drawing.Point(525, 336)
        Me.Label_h_GdU.Name = "Label_h_GdU"
        Me.Label_h_GdU.Size = New System.Drawing.Size(17, 84)
        Me.Label_h_GdU.TabIndex = 332
        Me.Label_h_GdU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gd_fu_R
        '
        Me.gd_fu_R.BackColor = System.Drawing.Color.LightCyan
        Me.gd_fu_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_fu_R.Location = New System.Drawing.Point(570, 443)
        Me.gd_fu_R.Name = "gd_fu_R"
        Me.gd_fu_R.Size = New System.Drawing.Size(59, 19)
        Me.gd_fu_R.TabIndex = 321
        Me.gd_fu_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_h_GdR
        '
        Me.Label_h_GdR.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_GdR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_GdR.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_GdR.Location = New System.Drawing.Point(546, 427)
        Me.Label_h_GdR.Name = "Label_h_GdR"
        Me.Label_h_GdR.Size = New System.Drawing.Size(83, 14)
        Me.Label_h_GdR.TabIndex = 331
        Me.Label_h_GdR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gd_lv_U
        '
        Me.gd_lv_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_lv_U.Location = New System.Drawing.Point(548, 354)
        Me.gd_lv_U.Name = "gd_lv_U"
        Me.gd_lv_U.Size = New System.Drawing.Size(59, 19)
        Me.gd_lv_U.TabIndex = 322
        Me.gd_lv_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_h_GdL
        '
        Me.Label_h_GdL.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_GdL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_GdL.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_GdL.Location = New System.Drawing.Point(435, 427)
        Me.Label_h_GdL.Name = "Label_h_GdL"
        Me.Label_h_GdL.Size = New System.Drawing.Size(83, 14)
        Me.Label_h_GdL.TabIndex = 330
        Me.Label_h_GdL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gd_fu_U
        '
        Me.gd_fu_U.BackColor = System.Drawing.Color.LightCyan
        Me.gd_fu_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_fu_U.Location = New System.Drawing.Point(548, 336)
        Me.gd_fu_U.Name = "gd_fu_U"
        Me.gd_fu_U.Size = New System.Drawing.Size(59, 19)
        Me.gd_fu_U.TabIndex = 323
        Me.gd_fu_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_h_Fnd
        '
        Me.Label_h_Fnd.BackColor = System.Drawing.Color.Transparent
        Me.Label_h_Fnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_h_Fnd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_h_Fnd.Location = New System.Drawing.Point(498, 400)
        Me.Label_h_Fnd.Name = "Label_h_Fnd"
        Me.Label_h_Fnd.Size = New System.Drawing.Size(68, 68)
        Me.Label_h_Fnd.TabIndex = 329
        Me.Label_h_Fnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gd_lv_D
        '
        Me.gd_lv_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_lv_D.Location = New System.Drawing.Point(459, 502)
        Me.gd_lv_D.Name = "gd_lv_D"
        Me.gd_lv_D.Size = New System.Drawing.Size(59, 19)
        Me.gd_lv_D.TabIndex = 324
        Me.gd_lv_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gd_fu_D
        '
        Me.gd_fu_D.BackColor = System.Drawing.Color.LightCyan
        Me.gd_fu_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gd_fu_D.Location = New System.Drawing.Point(459, 484)
        Me.gd_fu_D.Name = "gd_fu_D"
        Me.gd_fu_D.Size = New System.Drawing.Size(59, 19)
        Me.gd_fu_D.TabIndex = 325
        Me.gd_fu_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'sGL
        '
        Me.sGL.AutoSize = True
        Me.sGL.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.sGL.Location = New System.Drawing.Point(419, 23)
        Me.sGL.Name = "sGL"
        Me.sGL.Size = New System.Drawing.Size(26, 12)
        Me.sGL.TabIndex = 280
        Me.sGL.Text = "***"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Blue
        Me.Label41.Location = New System.Drawing.Point(242, 23)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(146, 12)
        Me.Label41.TabIndex = 267
        Me.Label41.Text = "※単位は全て＜mm＞です"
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
        'Form_RcKobetu_Col
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1406, 705)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_RcKobetu_Col"
        Me.Text = "Form_RcKobetu_Col"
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
