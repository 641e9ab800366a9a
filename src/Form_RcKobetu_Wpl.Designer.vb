Imports System.ComponentModel

Partial Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_RcKobetu_Wpl))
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
        Me.ContextMenuStrip_Gmas = New System.Windows.Forms.ContextMenuStrip(Me.components)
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
        Me.Combo_futa = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.List_mas = New System.Windows.Forms.ListBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.typ = New System.Windows.Forms.TextBox()
        Me.y_p = New System.Windows.Forms.TextBox()
        Me.t_p = New System.Windows.Forms.TextBox()
        Me.yk1 = New System.Windows.Forms.TextBox()
        Me.tk1 = New System.Windows.Forms.TextBox()
        Me.yk0 = New System.Windows.Forms.TextBox()
        Me.tk0 = New System.Windows.Forms.TextBox()
        Me.atu = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox_Srt = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Srt = New System.Windows.Forms.DataGridView()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.thk = New System.Windows.Forms.TextBox()
        Me.thn = New System.Windows.Forms.TextBox()
        Me.yhk = New System.Windows.Forms.TextBox()
        Me.yhn = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.wlL = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.wlR = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.wlU = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.wlD = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.gtD = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.gtU = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ctR = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ctL = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.mas_h = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.mas_fu = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.glvD = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.gfuD = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gdU = New System.Windows.Forms.TextBox()
        Me.Label_Sl_dn = New System.Windows.Forms.Label()
        Me.Label_Gmas = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.uch_h = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.uch_w = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.kai = New System.Windows.Forms.TextBox()
        Me.znm_up = New System.Windows.Forms.TextBox()
        Me.Label_Sl_up = New System.Windows.Forms.Label()
        Me.znm_dn = New System.Windows.Forms.TextBox()
        Me.Label_kaidaka = New System.Windows.Forms.Label()
        Me.Label_Wpl = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.croR = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.croL = New System.Windows.Forms.TextBox()
        Me.Label_j = New System.Windows.Forms.Label()
        Me.Label_i = New System.Windows.Forms.Label()
        Me.Label_spn = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cwR = New System.Windows.Forms.TextBox()
        Me.cwL = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Combo_hou = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cyoR = New System.Windows.Forms.TextBox()
        Me.cfuR = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Combo_calc = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.glvU = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cyoL = New System.Windows.Forms.TextBox()
        Me.cfuL = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.jnam = New System.Windows.Forms.TextBox()
        Me.inam = New System.Windows.Forms.TextBox()
        Me.gfuU = New System.Windows.Forms.TextBox()
        Me.Label_Gu = New System.Windows.Forms.Label()
        Me.Label_Cr = New System.Windows.Forms.Label()
        Me.Label_Cl = New System.Windows.Forms.Label()
        Me.spn = New System.Windows.Forms.TextBox()
        Me.Label_Gd = New System.Windows.Forms.Label()
        Me.Label_Gir = New System.Windows.Forms.Label()
        Me.sGL = New System.Windows.Forms.Label()
        Me.GroupBox_Opn = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Opn = New System.Windows.Forms.DataGridView()
        Me.uG_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.O_Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uG_Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uG_Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uG_Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uG_Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip_Gmas.SuspendLayout()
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
        Me.GroupBox_Srt.SuspendLayout()
        CType(Me.DataGridView_Srt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Opn.SuspendLayout()
        CType(Me.DataGridView_Opn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Put})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1545, 24)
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_futa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label41)
        Me.SplitContainer1.Panel2.Controls.Add(Me.List_mas)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label40)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label36)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label35)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label33)
        Me.SplitContainer1.Panel2.Controls.Add(Me.typ)
        Me.SplitContainer1.Panel2.Controls.Add(Me.y_p)
        Me.SplitContainer1.Panel2.Controls.Add(Me.t_p)
        Me.SplitContainer1.Panel2.Controls.Add(Me.yk1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tk1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.yk0)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tk0)
        Me.SplitContainer1.Panel2.Controls.Add(Me.atu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label28)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_Srt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label27)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label26)
        Me.SplitContainer1.Panel2.Controls.Add(Me.thk)
        Me.SplitContainer1.Panel2.Controls.Add(Me.thn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.yhk)
        Me.SplitContainer1.Panel2.Controls.Add(Me.yhn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label25)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wlL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wlR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wlU)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.wlD)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label18)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gtD)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gtU)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ctR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ctL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel2.Controls.Add(Me.mas_h)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel2.Controls.Add(Me.mas_fu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel2.Controls.Add(Me.glvD)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfuD)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gdU)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Sl_dn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gmas)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uch_h)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uch_w)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.kai)
        Me.SplitContainer1.Panel2.Controls.Add(Me.znm_up)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Sl_up)
        Me.SplitContainer1.Panel2.Controls.Add(Me.znm_dn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_kaidaka)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Wpl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.croR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.croL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_j)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_i)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_spn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label39)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label38)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cwR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cwL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label37)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_hou)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label34)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label31)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label32)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cyoR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cfuR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label30)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label29)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_calc)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label23)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label21)
        Me.SplitContainer1.Panel2.Controls.Add(Me.glvU)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label20)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label19)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cyoL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cfuL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel2.Controls.Add(Me.jnam)
        Me.SplitContainer1.Panel2.Controls.Add(Me.inam)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfuU)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Cr)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Cl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.spn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gir)
        Me.SplitContainer1.Panel2.Controls.Add(Me.sGL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_Opn)
        Me.SplitContainer1.Size = New System.Drawing.Size(1545, 834)
        Me.SplitContainer1.SplitterDistance = 581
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(581, 834)
        Me.SplitContainer2.SplitterDistance = 766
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
        Me.DataGridView1.Size = New System.Drawing.Size(581, 766)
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
        Me.Column1_4.HeaderText = "壁脚層"
        Me.Column1_4.Name = "Column1_4"
        Me.Column1_4.Width = 50
        '
        'Column1_5
        '
        Me.Column1_5.FillWeight = 90.0!
        Me.Column1_5.HeaderText = "壁頭層"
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
        Me.SplitContainer3.Size = New System.Drawing.Size(581, 64)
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
        'Combo_futa
        '
        Me.Combo_futa.FormattingEnabled = True
        Me.Combo_futa.Location = New System.Drawing.Point(185, 429)
        Me.Combo_futa.Name = "Combo_futa"
        Me.Combo_futa.Size = New System.Drawing.Size(101, 20)
        Me.Combo_futa.TabIndex = 1044
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(206, 412)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 12)
        Me.Label41.TabIndex = 1043
        Me.Label41.Text = "端部蓋筋"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'List_mas
        '
        Me.List_mas.BackColor = System.Drawing.SystemColors.Window
        Me.List_mas.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_mas.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_mas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_mas.ItemHeight = 12
        Me.List_mas.Location = New System.Drawing.Point(733, 5)
        Me.List_mas.Name = "List_mas"
        Me.List_mas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_mas.Size = New System.Drawing.Size(203, 460)
        Me.List_mas.TabIndex = 349
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(55, 151)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(29, 12)
        Me.Label40.TabIndex = 1042
        Me.Label40.Text = "横筋"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(55, 129)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(29, 12)
        Me.Label36.TabIndex = 1041
        Me.Label36.Text = "縦筋"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(55, 106)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 12)
        Me.Label35.TabIndex = 1040
        Me.Label35.Text = "配筋"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(55, 81)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 1039
        Me.Label33.Text = "壁厚"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'typ
        '
        Me.typ.BackColor = System.Drawing.SystemColors.Menu
        Me.typ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.typ.Location = New System.Drawing.Point(93, 104)
        Me.typ.Name = "typ"
        Me.typ.Size = New System.Drawing.Size(77, 19)
        Me.typ.TabIndex = 1038
        Me.typ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'y_p
        '
        Me.y_p.BackColor = System.Drawing.SystemColors.Menu
        Me.y_p.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.y_p.Location = New System.Drawing.Point(171, 151)
        Me.y_p.Name = "y_p"
        Me.y_p.Size = New System.Drawing.Size(39, 19)
        Me.y_p.TabIndex = 1037
        Me.y_p.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        't_p
        '
        Me.t_p.BackColor = System.Drawing.SystemColors.Menu
        Me.t_p.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_p.Location = New System.Drawing.Point(171, 129)
        Me.t_p.Name = "t_p"
        Me.t_p.Size = New System.Drawing.Size(39, 19)
        Me.t_p.TabIndex = 1036
        Me.t_p.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'yk1
        '
        Me.yk1.BackColor = System.Drawing.SystemColors.Menu
        Me.yk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.yk1.Location = New System.Drawing.Point(131, 151)
        Me.yk1.Name = "yk1"
        Me.yk1.Size = New System.Drawing.Size(39, 19)
        Me.yk1.TabIndex = 1035
        Me.yk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tk1
        '
        Me.tk1.BackColor = System.Drawing.SystemColors.Menu
        Me.tk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tk1.Location = New System.Drawing.Point(131, 129)
        Me.tk1.Name = "tk1"
        Me.tk1.Size = New System.Drawing.Size(39, 19)
        Me.tk1.TabIndex = 1034
        Me.tk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'yk0
        '
        Me.yk0.BackColor = System.Drawing.SystemColors.Menu
        Me.yk0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.yk0.Location = New System.Drawing.Point(93, 151)
        Me.yk0.Name = "yk0"
        Me.yk0.Size = New System.Drawing.Size(39, 19)
        Me.yk0.TabIndex = 1033
        Me.yk0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tk0
        '
        Me.tk0.BackColor = System.Drawing.SystemColors.Menu
        Me.tk0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tk0.Location = New System.Drawing.Point(93, 129)
        Me.tk0.Name = "tk0"
        Me.tk0.Size = New System.Drawing.Size(39, 19)
        Me.tk0.TabIndex = 1032
        Me.tk0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'atu
        '
        Me.atu.BackColor = System.Drawing.SystemColors.Menu
        Me.atu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.atu.Location = New System.Drawing.Point(93, 79)
        Me.atu.Name = "atu"
        Me.atu.Size = New System.Drawing.Size(39, 19)
        Me.atu.TabIndex = 1031
        Me.atu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(105, 412)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 12)
        Me.Label28.TabIndex = 1030
        Me.Label28.Text = "垂腰壁端部"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'GroupBox_Srt
        '
        Me.GroupBox_Srt.Controls.Add(Me.DataGridView_Srt)
        Me.GroupBox_Srt.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox_Srt.Location = New System.Drawing.Point(12, 667)
        Me.GroupBox_Srt.Name = "GroupBox_Srt"
        Me.GroupBox_Srt.Size = New System.Drawing.Size(924, 158)
        Me.GroupBox_Srt.TabIndex = 277
        Me.GroupBox_Srt.TabStop = False
        Me.GroupBox_Srt.Text = "○ ｽﾘｯﾄ配置"
        '
        'DataGridView_Srt
        '
        Me.DataGridView_Srt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Srt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column11, Me.S_Column1, Me.S_Column2, Me.Column10, Me.S_Column3, Me.S_Column4, Me.S_Column5, Me.S_Column6, Me.S_Column7, Me.S_Column8, Me.S_Column9, Me.S_Column10, Me.S_Column11})
        Me.DataGridView_Srt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Srt.Location = New System.Drawing.Point(3, 15)
        Me.DataGridView_Srt.Name = "DataGridView_Srt"
        Me.DataGridView_Srt.RowHeadersWidth = 40
        Me.DataGridView_Srt.RowTemplate.Height = 21
        Me.DataGridView_Srt.Size = New System.Drawing.Size(918, 140)
        Me.DataGridView_Srt.TabIndex = 958
        '
        'Column11
        '
        Me.Column11.HeaderText = "項目･摘要"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 150
        '
        'S_Column1
        '
        Me.S_Column1.HeaderText = "鉛直･水平"
        Me.S_Column1.Name = "S_Column1"
        Me.S_Column1.Width = 70
        '
        'S_Column2
        '
        Me.S_Column2.HeaderText = "位置･間隔"
        Me.S_Column2.Name = "S_Column2"
        Me.S_Column2.Width = 70
        '
        'Column10
        '
        Me.Column10.HeaderText = "開始位置"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 70
        '
        'S_Column3
        '
        Me.S_Column3.HeaderText = "長さ"
        Me.S_Column3.Name = "S_Column3"
        Me.S_Column3.Width = 50
        '
        'S_Column4
        '
        Me.S_Column4.HeaderText = "幅"
        Me.S_Column4.Name = "S_Column4"
        Me.S_Column4.Width = 50
        '
        'S_Column5
        '
        Me.S_Column5.HeaderText = "差筋径"
        Me.S_Column5.Name = "S_Column5"
        Me.S_Column5.Width = 50
        '
        'S_Column6
        '
        Me.S_Column6.HeaderText = "〃ﾋﾟｯﾁ"
        Me.S_Column6.Name = "S_Column6"
        Me.S_Column6.Width = 50
        '
        'S_Column7
        '
        Me.S_Column7.HeaderText = "〃長さ"
        Me.S_Column7.Name = "S_Column7"
        Me.S_Column7.Width = 50
        '
        'S_Column8
        '
        Me.S_Column8.HeaderText = "〃ｶﾊﾞｰ"
        Me.S_Column8.Name = "S_Column8"
        Me.S_Column8.Width = 60
        '
        'S_Column9
        '
        Me.S_Column9.HeaderText = "補強本数"
        Me.S_Column9.Name = "S_Column9"
        Me.S_Column9.Width = 60
        '
        'S_Column10
        '
        Me.S_Column10.HeaderText = "補強径"
        Me.S_Column10.Name = "S_Column10"
        Me.S_Column10.Width = 60
        '
        'S_Column11
        '
        Me.S_Column11.HeaderText = "ﾒﾓ"
        Me.S_Column11.Name = "S_Column11"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(29, 412)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 12)
        Me.Label27.TabIndex = 1029
        Me.Label27.Text = "袖壁端部"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(17, 385)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(151, 12)
        Me.Label26.TabIndex = 1028
        Me.Label26.Text = "● 袖・垂・腰壁の端部補強筋"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'thk
        '
        Me.thk.BackColor = System.Drawing.SystemColors.Window
        Me.thk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.thk.Location = New System.Drawing.Point(50, 429)
        Me.thk.Name = "thk"
        Me.thk.Size = New System.Drawing.Size(43, 19)
        Me.thk.TabIndex = 1027
        Me.thk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'thn
        '
        Me.thn.BackColor = System.Drawing.SystemColors.Window
        Me.thn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.thn.Location = New System.Drawing.Point(19, 429)
        Me.thn.Name = "thn"
        Me.thn.Size = New System.Drawing.Size(33, 19)
        Me.thn.TabIndex = 1026
        Me.thn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'yhk
        '
        Me.yhk.BackColor = System.Drawing.SystemColors.Window
        Me.yhk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.yhk.CausesValidation = False
        Me.yhk.Location = New System.Drawing.Point(130, 429)
        Me.yhk.Name = "yhk"
        Me.yhk.Size = New System.Drawing.Size(43, 19)
        Me.yhk.TabIndex = 1025
        Me.yhk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'yhn
        '
        Me.yhn.BackColor = System.Drawing.SystemColors.Window
        Me.yhn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.yhn.Location = New System.Drawing.Point(99, 429)
        Me.yhn.Name = "yhn"
        Me.yhn.Size = New System.Drawing.Size(33, 19)
        Me.yhn.TabIndex = 1024
        Me.yhn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(353, 270)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 1021
        Me.Label25.Text = "袖長"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'wlL
        '
        Me.wlL.BackColor = System.Drawing.SystemColors.Window
        Me.wlL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wlL.Location = New System.Drawing.Point(340, 287)
        Me.wlL.Name = "wlL"
        Me.wlL.Size = New System.Drawing.Size(56, 19)
        Me.wlL.TabIndex = 1020
        Me.wlL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(519, 270)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 1019
        Me.Label24.Text = "袖長"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'wlR
        '
        Me.wlR.BackColor = System.Drawing.SystemColors.Window
        Me.wlR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wlR.Location = New System.Drawing.Point(510, 287)
        Me.wlR.Name = "wlR"
        Me.wlR.Size = New System.Drawing.Size(56, 19)
        Me.wlR.TabIndex = 1018
        Me.wlR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(432, 243)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 1017
        Me.Label9.Text = "垂高"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'wlU
        '
        Me.wlU.BackColor = System.Drawing.SystemColors.Window
        Me.wlU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wlU.Location = New System.Drawing.Point(420, 260)
        Me.wlU.Name = "wlU"
        Me.wlU.Size = New System.Drawing.Size(56, 19)
        Me.wlU.TabIndex = 1016
        Me.wlU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(431, 328)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 1015
        Me.Label7.Text = "腰高"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'wlD
        '
        Me.wlD.BackColor = System.Drawing.SystemColors.Window
        Me.wlD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wlD.Location = New System.Drawing.Point(419, 345)
        Me.wlD.Name = "wlD"
        Me.wlD.Size = New System.Drawing.Size(56, 19)
        Me.wlD.TabIndex = 1014
        Me.wlD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(380, 452)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 1013
        Me.Label18.Text = "定着"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'gtD
        '
        Me.gtD.BackColor = System.Drawing.SystemColors.Window
        Me.gtD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gtD.Location = New System.Drawing.Point(419, 452)
        Me.gtD.Name = "gtD"
        Me.gtD.Size = New System.Drawing.Size(56, 19)
        Me.gtD.TabIndex = 1012
        Me.gtD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(383, 187)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 1011
        Me.Label17.Text = "定着"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'gtU
        '
        Me.gtU.BackColor = System.Drawing.SystemColors.Window
        Me.gtU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gtU.Location = New System.Drawing.Point(419, 187)
        Me.gtU.Name = "gtU"
        Me.gtU.Size = New System.Drawing.Size(56, 19)
        Me.gtU.TabIndex = 1010
        Me.gtU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(668, 329)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 1009
        Me.Label16.Text = "定着"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctR
        '
        Me.ctR.BackColor = System.Drawing.SystemColors.Window
        Me.ctR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctR.Location = New System.Drawing.Point(610, 329)
        Me.ctR.Name = "ctR"
        Me.ctR.Size = New System.Drawing.Size(56, 19)
        Me.ctR.TabIndex = 1008
        Me.ctR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(206, 329)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 1007
        Me.Label15.Text = "定着"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctL
        '
        Me.ctL.BackColor = System.Drawing.SystemColors.Window
        Me.ctL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctL.Location = New System.Drawing.Point(241, 329)
        Me.ctL.Name = "ctL"
        Me.ctL.Size = New System.Drawing.Size(56, 19)
        Me.ctL.TabIndex = 1006
        Me.ctL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(672, 383)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 12)
        Me.Label14.TabIndex = 1005
        Me.Label14.Text = "背"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'mas_h
        '
        Me.mas_h.BackColor = System.Drawing.SystemColors.Window
        Me.mas_h.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mas_h.Location = New System.Drawing.Point(610, 383)
        Me.mas_h.Name = "mas_h"
        Me.mas_h.Size = New System.Drawing.Size(56, 19)
        Me.mas_h.TabIndex = 1004
        Me.mas_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(668, 365)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 1003
        Me.Label12.Text = "増打"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mas_fu
        '
        Me.mas_fu.BackColor = System.Drawing.Color.LightCyan
        Me.mas_fu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mas_fu.Location = New System.Drawing.Point(610, 365)
        Me.mas_fu.Name = "mas_fu"
        Me.mas_fu.Size = New System.Drawing.Size(56, 19)
        Me.mas_fu.TabIndex = 1002
        Me.mas_fu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(380, 435)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 12)
        Me.Label10.TabIndex = 999
        Me.Label10.Text = "ﾚﾍﾞﾙ"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'glvD
        '
        Me.glvD.BackColor = System.Drawing.SystemColors.Window
        Me.glvD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.glvD.Location = New System.Drawing.Point(419, 434)
        Me.glvD.Name = "glvD"
        Me.glvD.Size = New System.Drawing.Size(56, 19)
        Me.glvD.TabIndex = 998
        Me.glvD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(369, 418)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 997
        Me.Label11.Text = "梁符号"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gfuD
        '
        Me.gfuD.BackColor = System.Drawing.Color.LightCyan
        Me.gfuD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfuD.Location = New System.Drawing.Point(419, 416)
        Me.gfuD.Name = "gfuD"
        Me.gfuD.Size = New System.Drawing.Size(56, 19)
        Me.gfuD.TabIndex = 996
        Me.gfuD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(396, 169)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 995
        Me.Label8.Text = "背"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'gdU
        '
        Me.gdU.BackColor = System.Drawing.SystemColors.Control
        Me.gdU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gdU.Location = New System.Drawing.Point(419, 169)
        Me.gdU.Name = "gdU"
        Me.gdU.Size = New System.Drawing.Size(56, 19)
        Me.gdU.TabIndex = 994
        Me.gdU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Sl_dn
        '
        Me.Label_Sl_dn.BackColor = System.Drawing.Color.LightGray
        Me.Label_Sl_dn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Sl_dn.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Sl_dn.Location = New System.Drawing.Point(106, 369)
        Me.Label_Sl_dn.Name = "Label_Sl_dn"
        Me.Label_Sl_dn.Size = New System.Drawing.Size(500, 2)
        Me.Label_Sl_dn.TabIndex = 993
        Me.Label_Sl_dn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Gmas
        '
        Me.Label_Gmas.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gmas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gmas.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gmas.Location = New System.Drawing.Point(334, 367)
        Me.Label_Gmas.Name = "Label_Gmas"
        Me.Label_Gmas.Size = New System.Drawing.Size(238, 10)
        Me.Label_Gmas.TabIndex = 992
        Me.Label_Gmas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(66, 281)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 991
        Me.Label5.Text = "内法高"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'uch_h
        '
        Me.uch_h.BackColor = System.Drawing.SystemColors.Control
        Me.uch_h.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uch_h.Location = New System.Drawing.Point(112, 281)
        Me.uch_h.Name = "uch_h"
        Me.uch_h.Size = New System.Drawing.Size(56, 19)
        Me.uch_h.TabIndex = 990
        Me.uch_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(373, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 989
        Me.Label4.Text = "内法長"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'uch_w
        '
        Me.uch_w.BackColor = System.Drawing.SystemColors.Control
        Me.uch_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uch_w.Location = New System.Drawing.Point(420, 93)
        Me.uch_w.Name = "uch_w"
        Me.uch_w.Size = New System.Drawing.Size(56, 19)
        Me.uch_w.TabIndex = 988
        Me.uch_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(53, 263)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 985
        Me.Label6.Text = "基準階高"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'kai
        '
        Me.kai.BackColor = System.Drawing.Color.LightYellow
        Me.kai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.kai.Location = New System.Drawing.Point(112, 263)
        Me.kai.Name = "kai"
        Me.kai.Size = New System.Drawing.Size(56, 19)
        Me.kai.TabIndex = 984
        Me.kai.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'znm_up
        '
        Me.znm_up.BackColor = System.Drawing.Color.LightYellow
        Me.znm_up.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.znm_up.Location = New System.Drawing.Point(96, 188)
        Me.znm_up.Name = "znm_up"
        Me.znm_up.Size = New System.Drawing.Size(77, 19)
        Me.znm_up.TabIndex = 983
        Me.znm_up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Sl_up
        '
        Me.Label_Sl_up.BackColor = System.Drawing.Color.LightGray
        Me.Label_Sl_up.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Sl_up.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Sl_up.Location = New System.Drawing.Point(74, 210)
        Me.Label_Sl_up.Name = "Label_Sl_up"
        Me.Label_Sl_up.Size = New System.Drawing.Size(500, 2)
        Me.Label_Sl_up.TabIndex = 982
        Me.Label_Sl_up.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'znm_dn
        '
        Me.znm_dn.BackColor = System.Drawing.Color.LightYellow
        Me.znm_dn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.znm_dn.Location = New System.Drawing.Point(96, 348)
        Me.znm_dn.Name = "znm_dn"
        Me.znm_dn.Size = New System.Drawing.Size(77, 19)
        Me.znm_dn.TabIndex = 980
        Me.znm_dn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_kaidaka
        '
        Me.Label_kaidaka.BackColor = System.Drawing.Color.LightGray
        Me.Label_kaidaka.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_kaidaka.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_kaidaka.Location = New System.Drawing.Point(151, 211)
        Me.Label_kaidaka.Name = "Label_kaidaka"
        Me.Label_kaidaka.Size = New System.Drawing.Size(2, 160)
        Me.Label_kaidaka.TabIndex = 979
        Me.Label_kaidaka.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Wpl
        '
        Me.Label_Wpl.BackColor = System.Drawing.SystemColors.Control
        Me.Label_Wpl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Wpl.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Wpl.Location = New System.Drawing.Point(334, 238)
        Me.Label_Wpl.Name = "Label_Wpl"
        Me.Label_Wpl.Size = New System.Drawing.Size(238, 131)
        Me.Label_Wpl.TabIndex = 977
        Me.Label_Wpl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(668, 294)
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
        Me.croR.Location = New System.Drawing.Point(610, 294)
        Me.croR.Name = "croR"
        Me.croR.Size = New System.Drawing.Size(56, 19)
        Me.croR.TabIndex = 973
        Me.croR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(210, 294)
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
        Me.croL.Location = New System.Drawing.Point(241, 294)
        Me.croL.Name = "croL"
        Me.croL.Size = New System.Drawing.Size(56, 19)
        Me.croL.TabIndex = 971
        Me.croL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_j
        '
        Me.Label_j.BackColor = System.Drawing.Color.LightGray
        Me.Label_j.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_j.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_j.Location = New System.Drawing.Point(587, 93)
        Me.Label_j.Name = "Label_j"
        Me.Label_j.Size = New System.Drawing.Size(3, 369)
        Me.Label_j.TabIndex = 967
        Me.Label_j.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_i
        '
        Me.Label_i.BackColor = System.Drawing.Color.LightGray
        Me.Label_i.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_i.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_i.Location = New System.Drawing.Point(318, 93)
        Me.Label_i.Name = "Label_i"
        Me.Label_i.Size = New System.Drawing.Size(3, 369)
        Me.Label_i.TabIndex = 1
        Me.Label_i.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_spn
        '
        Me.Label_spn.BackColor = System.Drawing.Color.LightGray
        Me.Label_spn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_spn.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_spn.Location = New System.Drawing.Point(318, 115)
        Me.Label_spn.Name = "Label_spn"
        Me.Label_spn.Size = New System.Drawing.Size(269, 3)
        Me.Label_spn.TabIndex = 10
        Me.Label_spn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(668, 312)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 12)
        Me.Label39.TabIndex = 964
        Me.Label39.Text = "幅"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(218, 312)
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
        Me.cwR.Location = New System.Drawing.Point(610, 312)
        Me.cwR.Name = "cwR"
        Me.cwR.Size = New System.Drawing.Size(56, 19)
        Me.cwR.TabIndex = 962
        Me.cwR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cwL
        '
        Me.cwL.BackColor = System.Drawing.SystemColors.Control
        Me.cwL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cwL.Location = New System.Drawing.Point(241, 312)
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
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(383, 152)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(30, 12)
        Me.Label34.TabIndex = 374
        Me.Label34.Text = "ﾚﾍﾞﾙ"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(668, 276)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(25, 12)
        Me.Label31.TabIndex = 371
        Me.Label31.Text = "寄り"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(668, 260)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 12)
        Me.Label32.TabIndex = 370
        Me.Label32.Text = "部材"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cyoR
        '
        Me.cyoR.BackColor = System.Drawing.SystemColors.Window
        Me.cyoR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cyoR.Location = New System.Drawing.Point(610, 276)
        Me.cyoR.Name = "cyoR"
        Me.cyoR.Size = New System.Drawing.Size(56, 19)
        Me.cyoR.TabIndex = 369
        Me.cyoR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cfuR
        '
        Me.cfuR.BackColor = System.Drawing.Color.LightCyan
        Me.cfuR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfuR.Location = New System.Drawing.Point(610, 258)
        Me.cfuR.Name = "cfuR"
        Me.cfuR.Size = New System.Drawing.Size(56, 19)
        Me.cfuR.TabIndex = 368
        Me.cfuR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(102, 9)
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
        Me.Combo_calc.Size = New System.Drawing.Size(130, 20)
        Me.Combo_calc.TabIndex = 365
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(565, 57)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 12)
        Me.Label23.TabIndex = 324
        Me.Label23.Text = "ｊ 端 通り名称"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(291, 57)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(72, 12)
        Me.Label22.TabIndex = 323
        Me.Label22.Text = "i 端 通り名称"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(357, 75)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 12)
        Me.Label21.TabIndex = 322
        Me.Label21.Text = "基本ｽﾊﾟﾝ"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'glvU
        '
        Me.glvU.BackColor = System.Drawing.SystemColors.Window
        Me.glvU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.glvU.Location = New System.Drawing.Point(419, 151)
        Me.glvU.Name = "glvU"
        Me.glvU.Size = New System.Drawing.Size(56, 19)
        Me.glvU.TabIndex = 320
        Me.glvU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(210, 276)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 12)
        Me.Label20.TabIndex = 318
        Me.Label20.Text = "寄り"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(206, 260)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 317
        Me.Label19.Text = "部材"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cyoL
        '
        Me.cyoL.BackColor = System.Drawing.SystemColors.Window
        Me.cyoL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cyoL.Location = New System.Drawing.Point(241, 276)
        Me.cyoL.Name = "cyoL"
        Me.cyoL.Size = New System.Drawing.Size(56, 19)
        Me.cyoL.TabIndex = 316
        Me.cyoL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cfuL
        '
        Me.cfuL.BackColor = System.Drawing.Color.LightCyan
        Me.cfuL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cfuL.Location = New System.Drawing.Point(241, 258)
        Me.cfuL.Name = "cfuL"
        Me.cfuL.Size = New System.Drawing.Size(56, 19)
        Me.cfuL.TabIndex = 315
        Me.cfuL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(372, 135)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 303
        Me.Label13.Text = "梁符号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'jnam
        '
        Me.jnam.BackColor = System.Drawing.Color.LightYellow
        Me.jnam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.jnam.Location = New System.Drawing.Point(563, 74)
        Me.jnam.Name = "jnam"
        Me.jnam.Size = New System.Drawing.Size(56, 19)
        Me.jnam.TabIndex = 300
        Me.jnam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'inam
        '
        Me.inam.BackColor = System.Drawing.Color.LightYellow
        Me.inam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.inam.Location = New System.Drawing.Point(292, 74)
        Me.inam.Name = "inam"
        Me.inam.Size = New System.Drawing.Size(56, 19)
        Me.inam.TabIndex = 299
        Me.inam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gfuU
        '
        Me.gfuU.BackColor = System.Drawing.Color.LightCyan
        Me.gfuU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfuU.Location = New System.Drawing.Point(419, 133)
        Me.gfuU.Name = "gfuU"
        Me.gfuU.Size = New System.Drawing.Size(56, 19)
        Me.gfuU.TabIndex = 297
        Me.gfuU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Gu
        '
        Me.Label_Gu.BackColor = System.Drawing.Color.Transparent
        Me.Label_Gu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gu.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gu.Location = New System.Drawing.Point(334, 213)
        Me.Label_Gu.Name = "Label_Gu"
        Me.Label_Gu.Size = New System.Drawing.Size(238, 27)
        Me.Label_Gu.TabIndex = 295
        Me.Label_Gu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Cr
        '
        Me.Label_Cr.BackColor = System.Drawing.Color.Transparent
        Me.Label_Cr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Cr.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Cr.Location = New System.Drawing.Point(572, 158)
        Me.Label_Cr.Name = "Label_Cr"
        Me.Label_Cr.Size = New System.Drawing.Size(32, 295)
        Me.Label_Cr.TabIndex = 289
        Me.Label_Cr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Cl
        '
        Me.Label_Cl.BackColor = System.Drawing.Color.Transparent
        Me.Label_Cl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Cl.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Cl.Location = New System.Drawing.Point(303, 158)
        Me.Label_Cl.Name = "Label_Cl"
        Me.Label_Cl.Size = New System.Drawing.Size(31, 295)
        Me.Label_Cl.TabIndex = 288
        Me.Label_Cl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spn
        '
        Me.spn.BackColor = System.Drawing.Color.LightYellow
        Me.spn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spn.Location = New System.Drawing.Point(420, 75)
        Me.spn.Name = "spn"
        Me.spn.Size = New System.Drawing.Size(56, 19)
        Me.spn.TabIndex = 287
        Me.spn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Gd
        '
        Me.Label_Gd.BackColor = System.Drawing.SystemColors.Control
        Me.Label_Gd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gd.Location = New System.Drawing.Point(334, 377)
        Me.Label_Gd.Name = "Label_Gd"
        Me.Label_Gd.Size = New System.Drawing.Size(238, 36)
        Me.Label_Gd.TabIndex = 286
        Me.Label_Gd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Gir
        '
        Me.Label_Gir.AutoSize = True
        Me.Label_Gir.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gir.ForeColor = System.Drawing.Color.Red
        Me.Label_Gir.Location = New System.Drawing.Point(258, 27)
        Me.Label_Gir.Name = "Label_Gir"
        Me.Label_Gir.Size = New System.Drawing.Size(17, 12)
        Me.Label_Gir.TabIndex = 281
        Me.Label_Gir.Text = "★"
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
        'GroupBox_Opn
        '
        Me.GroupBox_Opn.Controls.Add(Me.DataGridView_Opn)
        Me.GroupBox_Opn.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox_Opn.Location = New System.Drawing.Point(12, 475)
        Me.GroupBox_Opn.Name = "GroupBox_Opn"
        Me.GroupBox_Opn.Size = New System.Drawing.Size(924, 186)
        Me.GroupBox_Opn.TabIndex = 276
        Me.GroupBox_Opn.TabStop = False
        Me.GroupBox_Opn.Text = "○ 開口配置"
        '
        'DataGridView_Opn
        '
        Me.DataGridView_Opn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Opn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uG_Column1, Me.O_Column, Me.Column2, Me.Column7, Me.uG_Column3, Me.uG_Column4, Me.uG_Column5, Me.uG_Column6, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column8, Me.Column9, Me.Column1})
        Me.DataGridView_Opn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Opn.Location = New System.Drawing.Point(3, 15)
        Me.DataGridView_Opn.Name = "DataGridView_Opn"
        Me.DataGridView_Opn.RowHeadersWidth = 40
        Me.DataGridView_Opn.RowTemplate.Height = 21
        Me.DataGridView_Opn.Size = New System.Drawing.Size(918, 168)
        Me.DataGridView_Opn.TabIndex = 956
        '
        'uG_Column1
        '
        Me.uG_Column1.HeaderText = "建具符号"
        Me.uG_Column1.Name = "uG_Column1"
        Me.uG_Column1.Width = 60
        '
        'O_Column
        '
        Me.O_Column.HeaderText = "形状"
        Me.O_Column.Name = "O_Column"
        Me.O_Column.Width = 70
        '
        'Column2
        '
        Me.Column2.HeaderText = "左右"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'Column7
        '
        Me.Column7.HeaderText = "上下"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 50
        '
        'uG_Column3
        '
        Me.uG_Column3.HeaderText = "全幅"
        Me.uG_Column3.Name = "uG_Column3"
        Me.uG_Column3.Width = 50
        '
        'uG_Column4
        '
        Me.uG_Column4.HeaderText = "全高"
        Me.uG_Column4.Name = "uG_Column4"
        Me.uG_Column4.Width = 50
        '
        'uG_Column5
        '
        Me.uG_Column5.HeaderText = "腰高"
        Me.uG_Column5.Name = "uG_Column5"
        Me.uG_Column5.Width = 50
        '
        'uG_Column6
        '
        Me.uG_Column6.HeaderText = "扉幅"
        Me.uG_Column6.Name = "uG_Column6"
        Me.uG_Column6.Width = 50
        '
        'Column3
        '
        Me.Column3.HeaderText = "扉幅"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.HeaderText = "窓幅"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 50
        '
        'Column5
        '
        Me.Column5.HeaderText = "窓高"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 50
        '
        'Column6
        '
        Me.Column6.HeaderText = "縦補強"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 50
        '
        'Column8
        '
        Me.Column8.HeaderText = "横補強"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 50
        '
        'Column9
        '
        Me.Column9.HeaderText = "斜補強"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 50
        '
        'Column1
        '
        Me.Column1.HeaderText = "ﾒﾓ"
        Me.Column1.Name = "Column1"
        '
        'Form_RcKobetu_Wpl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1545, 858)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_RcKobetu_Wpl"
        Me.Text = "Form_RcKobetu_Wpl"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip_Gmas.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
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
        Me.GroupBox_Srt.ResumeLayout(False)
        CType(Me.DataGridView_Srt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Opn.ResumeLayout(False)
        CType(Me.DataGridView_Opn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
