Partial Class Form_RcKobetu_Slb
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_RcKobetu_Slb))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.OnoffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem_Put = New System.Windows.Forms.ToolStripMenuItem
        Me.マスターPutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1_3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1_4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1_5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1_6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1_7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1_8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.List_mas = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label_y2 = New System.Windows.Forms.Label
        Me.Label_Gu = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Combo_ukeY = New System.Windows.Forms.ComboBox
        Me.Label_slb2 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.gbb_D = New System.Windows.Forms.TextBox
        Me.gbb_U = New System.Windows.Forms.TextBox
        Me.gbb_R = New System.Windows.Forms.TextBox
        Me.gbb_L = New System.Windows.Forms.TextBox
        Me.Label_mes = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Combo_calc = New System.Windows.Forms.ComboBox
        Me.gyo_R = New System.Windows.Forms.TextBox
        Me.gyo_D = New System.Windows.Forms.TextBox
        Me.uchy = New System.Windows.Forms.TextBox
        Me.spny = New System.Windows.Forms.TextBox
        Me.gyo_U = New System.Windows.Forms.TextBox
        Me.gyo_L = New System.Windows.Forms.TextBox
        Me.Label_spny = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label_y1 = New System.Windows.Forms.Label
        Me.ynm1 = New System.Windows.Forms.TextBox
        Me.ynm2 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.uchx = New System.Windows.Forms.TextBox
        Me.Label_x2 = New System.Windows.Forms.Label
        Me.Label_x1 = New System.Windows.Forms.Label
        Me.Label_spnx = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.xnm2 = New System.Windows.Forms.TextBox
        Me.xnm1 = New System.Windows.Forms.TextBox
        Me.spnx = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.typ = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Combo_ukeX = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Combo_wakD = New System.Windows.Forms.ComboBox
        Me.Combo_wakU = New System.Windows.Forms.ComboBox
        Me.Combo_wakR = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Combo_wakL = New System.Windows.Forms.ComboBox
        Me.hytj2 = New System.Windows.Forms.TextBox
        Me.hytj1 = New System.Windows.Forms.TextBox
        Me.hyti2 = New System.Windows.Forms.TextBox
        Me.hyti1 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.hyk2 = New System.Windows.Forms.TextBox
        Me.hyn2 = New System.Windows.Forms.TextBox
        Me.hyk1 = New System.Windows.Forms.TextBox
        Me.hyn1 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.hxtj2 = New System.Windows.Forms.TextBox
        Me.hxtj1 = New System.Windows.Forms.TextBox
        Me.hxti2 = New System.Windows.Forms.TextBox
        Me.hxti1 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.hxk2 = New System.Windows.Forms.TextBox
        Me.hxn2 = New System.Windows.Forms.TextBox
        Me.hxk1 = New System.Windows.Forms.TextBox
        Me.hxn1 = New System.Windows.Forms.TextBox
        Me.dyp = New System.Windows.Forms.TextBox
        Me.uyp = New System.Windows.Forms.TextBox
        Me.dyk2 = New System.Windows.Forms.TextBox
        Me.uyk2 = New System.Windows.Forms.TextBox
        Me.dyk1 = New System.Windows.Forms.TextBox
        Me.uyk1 = New System.Windows.Forms.TextBox
        Me.dxp = New System.Windows.Forms.TextBox
        Me.uxp = New System.Windows.Forms.TextBox
        Me.dxk2 = New System.Windows.Forms.TextBox
        Me.uxk2 = New System.Windows.Forms.TextBox
        Me.dxk1 = New System.Windows.Forms.TextBox
        Me.uxk1 = New System.Windows.Forms.TextBox
        Me.at2 = New System.Windows.Forms.TextBox
        Me.at1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.gfu_U = New System.Windows.Forms.TextBox
        Me.tei_Ud = New System.Windows.Forms.TextBox
        Me.tei_Uu = New System.Windows.Forms.TextBox
        Me.gfu_R = New System.Windows.Forms.TextBox
        Me.tei_Rd = New System.Windows.Forms.TextBox
        Me.tei_Ru = New System.Windows.Forms.TextBox
        Me.gfu_D = New System.Windows.Forms.TextBox
        Me.gfu_L = New System.Windows.Forms.TextBox
        Me.Label_Gd = New System.Windows.Forms.Label
        Me.Label_Gl = New System.Windows.Forms.Label
        Me.Label_Gr = New System.Windows.Forms.Label
        Me.Label_slb1 = New System.Windows.Forms.Label
        Me.tei_Dd = New System.Windows.Forms.TextBox
        Me.tei_Du = New System.Windows.Forms.TextBox
        Me.tei_Ld = New System.Windows.Forms.TextBox
        Me.cig_com = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cig = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.sfu = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tei_Lu = New System.Windows.Forms.TextBox
        Me.slv = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Put})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1539, 24)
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_y2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_ukeY)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_slb2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label36)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gbb_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gbb_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gbb_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gbb_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_mes)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_calc)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gyo_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gyo_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uchy)
        Me.SplitContainer1.Panel2.Controls.Add(Me.spny)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gyo_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gyo_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_spny)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label49)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label48)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label46)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label47)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_y1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ynm1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ynm2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label39)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uchx)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_x2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_x1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_spnx)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label40)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label42)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label43)
        Me.SplitContainer1.Panel2.Controls.Add(Me.xnm2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.xnm1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.spnx)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label38)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label37)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label35)
        Me.SplitContainer1.Panel2.Controls.Add(Me.typ)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label34)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label33)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_ukeX)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label29)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label28)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label27)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_wakD)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_wakU)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_wakR)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label26)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Combo_wakL)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hytj2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hytj1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hyti2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hyti1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label25)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hyk2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hyn2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hyk1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hyn1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label23)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label21)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hxtj2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hxtj1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hxti2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hxti1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label20)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hxk2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hxn2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hxk1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.hxn1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dyp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uyp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dyk2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uyk2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dyk1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uyk1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dxp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uxp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dxk2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uxk2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dxk1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.uxk1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.at2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.at1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfu_U)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tei_Ud)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tei_Uu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfu_R)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tei_Rd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tei_Ru)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfu_D)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gfu_L)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gl)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Gr)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_slb1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tei_Dd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tei_Du)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tei_Ld)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cig_com)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label18)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cig)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label41)
        Me.SplitContainer1.Panel2.Controls.Add(Me.sfu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tei_Lu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.slv)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Size = New System.Drawing.Size(1539, 718)
        Me.SplitContainer1.SplitterDistance = 722
        Me.SplitContainer1.TabIndex = 328
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.List_mas)
        Me.SplitContainer2.Size = New System.Drawing.Size(722, 718)
        Me.SplitContainer2.SplitterDistance = 549
        Me.SplitContainer2.TabIndex = 0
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
        Me.DataGridView1.Size = New System.Drawing.Size(549, 718)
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
        Me.List_mas.Size = New System.Drawing.Size(169, 718)
        Me.List_mas.TabIndex = 349
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(675, 634)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 12)
        Me.Label3.TabIndex = 1040
        Me.Label3.Text = "ｊ 端定着"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(627, 634)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 12)
        Me.Label7.TabIndex = 1039
        Me.Label7.Text = "i 端定着"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(594, 634)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 1038
        Me.Label9.Text = "径"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(551, 634)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 1037
        Me.Label11.Text = "本数"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label_y2
        '
        Me.Label_y2.BackColor = System.Drawing.Color.LightGray
        Me.Label_y2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_y2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_y2.Location = New System.Drawing.Point(94, 321)
        Me.Label_y2.Name = "Label_y2"
        Me.Label_y2.Size = New System.Drawing.Size(340, 3)
        Me.Label_y2.TabIndex = 1036
        Me.Label_y2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Gu
        '
        Me.Label_Gu.BackColor = System.Drawing.Color.LightGray
        Me.Label_Gu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gu.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gu.Location = New System.Drawing.Point(204, 316)
        Me.Label_Gu.Name = "Label_Gu"
        Me.Label_Gu.Size = New System.Drawing.Size(200, 13)
        Me.Label_Gu.TabIndex = 11
        Me.Label_Gu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(209, 400)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(188, 11)
        Me.Label2.TabIndex = 1035
        Me.Label2.Text = "（上段：梁符号　中段：梁幅　下段：寄り）"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(36, 670)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 1034
        Me.Label10.Text = "長辺方向"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 651)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 1033
        Me.Label5.Text = "短辺方向"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_ukeY
        '
        Me.Combo_ukeY.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_ukeY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ukeY.FormattingEnabled = True
        Me.Combo_ukeY.Location = New System.Drawing.Point(94, 670)
        Me.Combo_ukeY.Name = "Combo_ukeY"
        Me.Combo_ukeY.Size = New System.Drawing.Size(85, 20)
        Me.Combo_ukeY.TabIndex = 1032
        '
        'Label_slb2
        '
        Me.Label_slb2.BackColor = System.Drawing.Color.LightGray
        Me.Label_slb2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_slb2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_slb2.Location = New System.Drawing.Point(535, 329)
        Me.Label_slb2.Name = "Label_slb2"
        Me.Label_slb2.Size = New System.Drawing.Size(200, 200)
        Me.Label_slb2.TabIndex = 1031
        Me.Label_slb2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(483, 191)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(90, 12)
        Me.Label36.TabIndex = 1030
        Me.Label36.Text = "●ｽﾗﾌﾞ端部条件"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbb_D
        '
        Me.gbb_D.BackColor = System.Drawing.SystemColors.Control
        Me.gbb_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gbb_D.Location = New System.Drawing.Point(283, 490)
        Me.gbb_D.Name = "gbb_D"
        Me.gbb_D.Size = New System.Drawing.Size(55, 19)
        Me.gbb_D.TabIndex = 1028
        Me.gbb_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbb_U
        '
        Me.gbb_U.BackColor = System.Drawing.SystemColors.Control
        Me.gbb_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gbb_U.Location = New System.Drawing.Point(283, 351)
        Me.gbb_U.Name = "gbb_U"
        Me.gbb_U.Size = New System.Drawing.Size(55, 19)
        Me.gbb_U.TabIndex = 1027
        Me.gbb_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbb_R
        '
        Me.gbb_R.BackColor = System.Drawing.SystemColors.Control
        Me.gbb_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gbb_R.Location = New System.Drawing.Point(346, 436)
        Me.gbb_R.Name = "gbb_R"
        Me.gbb_R.Size = New System.Drawing.Size(55, 19)
        Me.gbb_R.TabIndex = 1026
        Me.gbb_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbb_L
        '
        Me.gbb_L.BackColor = System.Drawing.SystemColors.Control
        Me.gbb_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gbb_L.Location = New System.Drawing.Point(211, 436)
        Me.gbb_L.Name = "gbb_L"
        Me.gbb_L.Size = New System.Drawing.Size(55, 19)
        Me.gbb_L.TabIndex = 1025
        Me.gbb_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_mes
        '
        Me.Label_mes.AutoSize = True
        Me.Label_mes.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_mes.ForeColor = System.Drawing.Color.Red
        Me.Label_mes.Location = New System.Drawing.Point(125, 191)
        Me.Label_mes.Name = "Label_mes"
        Me.Label_mes.Size = New System.Drawing.Size(35, 12)
        Me.Label_mes.TabIndex = 1024
        Me.Label_mes.Text = "*****"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 12)
        Me.Label8.TabIndex = 1023
        Me.Label8.Text = "基本ｽﾊﾟﾝ自動計算"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Combo_calc
        '
        Me.Combo_calc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_calc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_calc.FormattingEnabled = True
        Me.Combo_calc.Location = New System.Drawing.Point(120, 31)
        Me.Combo_calc.Name = "Combo_calc"
        Me.Combo_calc.Size = New System.Drawing.Size(126, 20)
        Me.Combo_calc.TabIndex = 1022
        '
        'gyo_R
        '
        Me.gyo_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gyo_R.Location = New System.Drawing.Point(346, 454)
        Me.gyo_R.Name = "gyo_R"
        Me.gyo_R.Size = New System.Drawing.Size(55, 19)
        Me.gyo_R.TabIndex = 1020
        Me.gyo_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gyo_D
        '
        Me.gyo_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gyo_D.Location = New System.Drawing.Point(283, 508)
        Me.gyo_D.Name = "gyo_D"
        Me.gyo_D.Size = New System.Drawing.Size(55, 19)
        Me.gyo_D.TabIndex = 1018
        Me.gyo_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'uchy
        '
        Me.uchy.BackColor = System.Drawing.SystemColors.Control
        Me.uchy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uchy.Location = New System.Drawing.Point(74, 441)
        Me.uchy.Name = "uchy"
        Me.uchy.Size = New System.Drawing.Size(56, 19)
        Me.uchy.TabIndex = 1017
        Me.uchy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'spny
        '
        Me.spny.BackColor = System.Drawing.Color.LightYellow
        Me.spny.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spny.Location = New System.Drawing.Point(74, 420)
        Me.spny.Name = "spny"
        Me.spny.Size = New System.Drawing.Size(56, 19)
        Me.spny.TabIndex = 1016
        Me.spny.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gyo_U
        '
        Me.gyo_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gyo_U.Location = New System.Drawing.Point(283, 369)
        Me.gyo_U.Name = "gyo_U"
        Me.gyo_U.Size = New System.Drawing.Size(55, 19)
        Me.gyo_U.TabIndex = 1015
        Me.gyo_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gyo_L
        '
        Me.gyo_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gyo_L.Location = New System.Drawing.Point(211, 454)
        Me.gyo_L.Name = "gyo_L"
        Me.gyo_L.Size = New System.Drawing.Size(55, 19)
        Me.gyo_L.TabIndex = 1012
        Me.gyo_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_spny
        '
        Me.Label_spny.BackColor = System.Drawing.Color.LightGray
        Me.Label_spny.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_spny.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_spny.Location = New System.Drawing.Point(133, 322)
        Me.Label_spny.Name = "Label_spny"
        Me.Label_spny.Size = New System.Drawing.Size(3, 215)
        Me.Label_spny.TabIndex = 1011
        Me.Label_spny.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(38, 506)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(56, 12)
        Me.Label49.TabIndex = 1010
        Me.Label49.Text = "Y通り名称"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(38, 294)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(56, 12)
        Me.Label48.TabIndex = 1009
        Me.Label48.Text = "Y通り名称"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(27, 443)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(41, 12)
        Me.Label46.TabIndex = 1008
        Me.Label46.Text = "内法長"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(13, 420)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(55, 12)
        Me.Label47.TabIndex = 1006
        Me.Label47.Text = "基本ｽﾊﾟﾝ"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_y1
        '
        Me.Label_y1.BackColor = System.Drawing.Color.LightGray
        Me.Label_y1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_y1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_y1.Location = New System.Drawing.Point(94, 534)
        Me.Label_y1.Name = "Label_y1"
        Me.Label_y1.Size = New System.Drawing.Size(340, 3)
        Me.Label_y1.TabIndex = 1004
        Me.Label_y1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ynm1
        '
        Me.ynm1.BackColor = System.Drawing.Color.LightYellow
        Me.ynm1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ynm1.Location = New System.Drawing.Point(38, 523)
        Me.ynm1.Name = "ynm1"
        Me.ynm1.Size = New System.Drawing.Size(56, 19)
        Me.ynm1.TabIndex = 1003
        Me.ynm1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ynm2
        '
        Me.ynm2.BackColor = System.Drawing.Color.LightYellow
        Me.ynm2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ynm2.Location = New System.Drawing.Point(38, 311)
        Me.ynm2.Name = "ynm2"
        Me.ynm2.Size = New System.Drawing.Size(56, 19)
        Me.ynm2.TabIndex = 1002
        Me.ynm2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(237, 285)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(41, 12)
        Me.Label39.TabIndex = 1000
        Me.Label39.Text = "内法長"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'uchx
        '
        Me.uchx.BackColor = System.Drawing.SystemColors.Control
        Me.uchx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uchx.Location = New System.Drawing.Point(283, 283)
        Me.uchx.Name = "uchx"
        Me.uchx.Size = New System.Drawing.Size(56, 19)
        Me.uchx.TabIndex = 999
        Me.uchx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_x2
        '
        Me.Label_x2.BackColor = System.Drawing.Color.LightGray
        Me.Label_x2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_x2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_x2.Location = New System.Drawing.Point(409, 245)
        Me.Label_x2.Name = "Label_x2"
        Me.Label_x2.Size = New System.Drawing.Size(3, 315)
        Me.Label_x2.TabIndex = 998
        Me.Label_x2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_x1
        '
        Me.Label_x1.BackColor = System.Drawing.Color.LightGray
        Me.Label_x1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_x1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_x1.Location = New System.Drawing.Point(197, 245)
        Me.Label_x1.Name = "Label_x1"
        Me.Label_x1.Size = New System.Drawing.Size(3, 315)
        Me.Label_x1.TabIndex = 990
        Me.Label_x1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_spnx
        '
        Me.Label_spnx.BackColor = System.Drawing.Color.LightGray
        Me.Label_spnx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_spnx.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_spnx.Location = New System.Drawing.Point(198, 277)
        Me.Label_spnx.Name = "Label_spnx"
        Me.Label_spnx.Size = New System.Drawing.Size(214, 3)
        Me.Label_spnx.TabIndex = 991
        Me.Label_spnx.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(382, 209)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(56, 12)
        Me.Label40.TabIndex = 997
        Me.Label40.Text = "X通り名称"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(173, 209)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(56, 12)
        Me.Label42.TabIndex = 996
        Me.Label42.Text = "X通り名称"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(223, 259)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(55, 12)
        Me.Label43.TabIndex = 995
        Me.Label43.Text = "基本ｽﾊﾟﾝ"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'xnm2
        '
        Me.xnm2.BackColor = System.Drawing.Color.LightYellow
        Me.xnm2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xnm2.Location = New System.Drawing.Point(382, 226)
        Me.xnm2.Name = "xnm2"
        Me.xnm2.Size = New System.Drawing.Size(56, 19)
        Me.xnm2.TabIndex = 994
        Me.xnm2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'xnm1
        '
        Me.xnm1.BackColor = System.Drawing.Color.LightYellow
        Me.xnm1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xnm1.Location = New System.Drawing.Point(170, 226)
        Me.xnm1.Name = "xnm1"
        Me.xnm1.Size = New System.Drawing.Size(56, 19)
        Me.xnm1.TabIndex = 993
        Me.xnm1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'spnx
        '
        Me.spnx.BackColor = System.Drawing.Color.LightYellow
        Me.spnx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnx.Location = New System.Drawing.Point(283, 257)
        Me.spnx.Name = "spnx"
        Me.spnx.Size = New System.Drawing.Size(56, 19)
        Me.spnx.TabIndex = 992
        Me.spnx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(97, 93)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(87, 12)
        Me.Label38.TabIndex = 468
        Me.Label38.Text = "このｾﾙ変更不可"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(199, 613)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(239, 12)
        Me.Label37.TabIndex = 381
        Me.Label37.Text = "それ以外に補強筋を拾いたければここ（↓）で入力"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(32, 191)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(66, 12)
        Me.Label35.TabIndex = 379
        Me.Label35.Text = "●ｽﾗﾌﾞ寸法"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'typ
        '
        Me.typ.BackColor = System.Drawing.SystemColors.Menu
        Me.typ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.typ.Location = New System.Drawing.Point(195, 93)
        Me.typ.Name = "typ"
        Me.typ.Size = New System.Drawing.Size(77, 19)
        Me.typ.TabIndex = 378
        Me.typ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(199, 599)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(308, 12)
        Me.Label34.TabIndex = 377
        Me.Label34.Text = "片持ｽﾗﾌﾞの先端・基端補強筋は部材定義の内容で拾われます"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(34, 634)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(160, 12)
        Me.Label33.TabIndex = 376
        Me.Label33.Text = "計算条件の受筋（省略時：拾う）"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_ukeX
        '
        Me.Combo_ukeX.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_ukeX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ukeX.FormattingEnabled = True
        Me.Combo_ukeX.Location = New System.Drawing.Point(94, 651)
        Me.Combo_ukeX.Name = "Combo_ukeX"
        Me.Combo_ukeX.Size = New System.Drawing.Size(85, 20)
        Me.Combo_ukeX.TabIndex = 375
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(514, 228)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(267, 12)
        Me.Label29.TabIndex = 371
        Me.Label29.Text = "（上段：上端定着　中段：下端定着　下段：小口型枠）"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(412, 126)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120, 12)
        Me.Label28.TabIndex = 370
        Me.Label28.Text = "片持ｽﾗﾌﾞは基端と認識"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(579, 126)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 12)
        Me.Label27.TabIndex = 369
        Me.Label27.Text = "片持ｽﾗﾌﾞは先端と認識"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_wakD
        '
        Me.Combo_wakD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_wakD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_wakD.FormattingEnabled = True
        Me.Combo_wakD.Location = New System.Drawing.Point(601, 568)
        Me.Combo_wakD.Name = "Combo_wakD"
        Me.Combo_wakD.Size = New System.Drawing.Size(75, 20)
        Me.Combo_wakD.TabIndex = 368
        '
        'Combo_wakU
        '
        Me.Combo_wakU.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_wakU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_wakU.FormattingEnabled = True
        Me.Combo_wakU.Location = New System.Drawing.Point(601, 306)
        Me.Combo_wakU.Name = "Combo_wakU"
        Me.Combo_wakU.Size = New System.Drawing.Size(75, 20)
        Me.Combo_wakU.TabIndex = 367
        '
        'Combo_wakR
        '
        Me.Combo_wakR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_wakR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_wakR.FormattingEnabled = True
        Me.Combo_wakR.Location = New System.Drawing.Point(741, 449)
        Me.Combo_wakR.Name = "Combo_wakR"
        Me.Combo_wakR.Size = New System.Drawing.Size(75, 20)
        Me.Combo_wakR.TabIndex = 366
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(634, 245)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(147, 12)
        Me.Label26.TabIndex = 365
        Me.Label26.Text = "小口型枠(省略時：拾わない）"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Combo_wakL
        '
        Me.Combo_wakL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_wakL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_wakL.FormattingEnabled = True
        Me.Combo_wakL.Location = New System.Drawing.Point(454, 449)
        Me.Combo_wakL.Name = "Combo_wakL"
        Me.Combo_wakL.Size = New System.Drawing.Size(75, 20)
        Me.Combo_wakL.TabIndex = 364
        '
        'hytj2
        '
        Me.hytj2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hytj2.Location = New System.Drawing.Point(681, 670)
        Me.hytj2.Name = "hytj2"
        Me.hytj2.Size = New System.Drawing.Size(44, 19)
        Me.hytj2.TabIndex = 361
        Me.hytj2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hytj1
        '
        Me.hytj1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hytj1.Location = New System.Drawing.Point(681, 652)
        Me.hytj1.Name = "hytj1"
        Me.hytj1.Size = New System.Drawing.Size(44, 19)
        Me.hytj1.TabIndex = 360
        Me.hytj1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hyti2
        '
        Me.hyti2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hyti2.Location = New System.Drawing.Point(631, 670)
        Me.hyti2.Name = "hyti2"
        Me.hyti2.Size = New System.Drawing.Size(44, 19)
        Me.hyti2.TabIndex = 359
        Me.hyti2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hyti1
        '
        Me.hyti1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hyti1.Location = New System.Drawing.Point(631, 652)
        Me.hyti1.Name = "hyti1"
        Me.hyti1.Size = New System.Drawing.Size(44, 19)
        Me.hyti1.TabIndex = 358
        Me.hyti1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(468, 654)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 12)
        Me.Label25.TabIndex = 357
        Me.Label25.Text = "Y方向補強筋"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hyk2
        '
        Me.hyk2.BackColor = System.Drawing.SystemColors.Window
        Me.hyk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hyk2.Location = New System.Drawing.Point(587, 670)
        Me.hyk2.Name = "hyk2"
        Me.hyk2.Size = New System.Drawing.Size(38, 19)
        Me.hyk2.TabIndex = 356
        Me.hyk2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hyn2
        '
        Me.hyn2.BackColor = System.Drawing.SystemColors.Window
        Me.hyn2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hyn2.Location = New System.Drawing.Point(546, 670)
        Me.hyn2.Name = "hyn2"
        Me.hyn2.Size = New System.Drawing.Size(39, 19)
        Me.hyn2.TabIndex = 355
        Me.hyn2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hyk1
        '
        Me.hyk1.BackColor = System.Drawing.SystemColors.Window
        Me.hyk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hyk1.Location = New System.Drawing.Point(587, 652)
        Me.hyk1.Name = "hyk1"
        Me.hyk1.Size = New System.Drawing.Size(38, 19)
        Me.hyk1.TabIndex = 354
        Me.hyk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hyn1
        '
        Me.hyn1.BackColor = System.Drawing.SystemColors.Window
        Me.hyn1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hyn1.Location = New System.Drawing.Point(546, 652)
        Me.hyn1.Name = "hyn1"
        Me.hyn1.Size = New System.Drawing.Size(39, 19)
        Me.hyn1.TabIndex = 353
        Me.hyn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(406, 634)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 12)
        Me.Label24.TabIndex = 352
        Me.Label24.Text = "ｊ 端定着"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(358, 634)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(48, 12)
        Me.Label23.TabIndex = 351
        Me.Label23.Text = "i 端定着"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(325, 634)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 12)
        Me.Label22.TabIndex = 350
        Me.Label22.Text = "径"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(282, 634)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 349
        Me.Label21.Text = "本数"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hxtj2
        '
        Me.hxtj2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hxtj2.Location = New System.Drawing.Point(410, 670)
        Me.hxtj2.Name = "hxtj2"
        Me.hxtj2.Size = New System.Drawing.Size(44, 19)
        Me.hxtj2.TabIndex = 348
        Me.hxtj2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hxtj1
        '
        Me.hxtj1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hxtj1.Location = New System.Drawing.Point(410, 652)
        Me.hxtj1.Name = "hxtj1"
        Me.hxtj1.Size = New System.Drawing.Size(44, 19)
        Me.hxtj1.TabIndex = 347
        Me.hxtj1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hxti2
        '
        Me.hxti2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hxti2.Location = New System.Drawing.Point(360, 670)
        Me.hxti2.Name = "hxti2"
        Me.hxti2.Size = New System.Drawing.Size(44, 19)
        Me.hxti2.TabIndex = 346
        Me.hxti2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hxti1
        '
        Me.hxti1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hxti1.Location = New System.Drawing.Point(360, 652)
        Me.hxti1.Name = "hxti1"
        Me.hxti1.Size = New System.Drawing.Size(44, 19)
        Me.hxti1.TabIndex = 345
        Me.hxti1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(197, 654)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 12)
        Me.Label20.TabIndex = 344
        Me.Label20.Text = "X方向補強筋"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'hxk2
        '
        Me.hxk2.BackColor = System.Drawing.SystemColors.Window
        Me.hxk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hxk2.Location = New System.Drawing.Point(316, 670)
        Me.hxk2.Name = "hxk2"
        Me.hxk2.Size = New System.Drawing.Size(38, 19)
        Me.hxk2.TabIndex = 343
        Me.hxk2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hxn2
        '
        Me.hxn2.BackColor = System.Drawing.SystemColors.Window
        Me.hxn2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hxn2.Location = New System.Drawing.Point(275, 670)
        Me.hxn2.Name = "hxn2"
        Me.hxn2.Size = New System.Drawing.Size(39, 19)
        Me.hxn2.TabIndex = 342
        Me.hxn2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hxk1
        '
        Me.hxk1.BackColor = System.Drawing.SystemColors.Window
        Me.hxk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hxk1.Location = New System.Drawing.Point(316, 652)
        Me.hxk1.Name = "hxk1"
        Me.hxk1.Size = New System.Drawing.Size(38, 19)
        Me.hxk1.TabIndex = 341
        Me.hxk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hxn1
        '
        Me.hxn1.BackColor = System.Drawing.SystemColors.Window
        Me.hxn1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hxn1.Location = New System.Drawing.Point(275, 652)
        Me.hxn1.Name = "hxn1"
        Me.hxn1.Size = New System.Drawing.Size(39, 19)
        Me.hxn1.TabIndex = 340
        Me.hxn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dyp
        '
        Me.dyp.BackColor = System.Drawing.SystemColors.Menu
        Me.dyp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dyp.Location = New System.Drawing.Point(485, 93)
        Me.dyp.Name = "dyp"
        Me.dyp.Size = New System.Drawing.Size(39, 19)
        Me.dyp.TabIndex = 339
        Me.dyp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'uyp
        '
        Me.uyp.BackColor = System.Drawing.SystemColors.Menu
        Me.uyp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uyp.Location = New System.Drawing.Point(485, 68)
        Me.uyp.Name = "uyp"
        Me.uyp.Size = New System.Drawing.Size(39, 19)
        Me.uyp.TabIndex = 338
        Me.uyp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dyk2
        '
        Me.dyk2.BackColor = System.Drawing.SystemColors.Menu
        Me.dyk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dyk2.Location = New System.Drawing.Point(445, 93)
        Me.dyk2.Name = "dyk2"
        Me.dyk2.Size = New System.Drawing.Size(39, 19)
        Me.dyk2.TabIndex = 337
        Me.dyk2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'uyk2
        '
        Me.uyk2.BackColor = System.Drawing.SystemColors.Menu
        Me.uyk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uyk2.Location = New System.Drawing.Point(445, 68)
        Me.uyk2.Name = "uyk2"
        Me.uyk2.Size = New System.Drawing.Size(39, 19)
        Me.uyk2.TabIndex = 336
        Me.uyk2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dyk1
        '
        Me.dyk1.BackColor = System.Drawing.SystemColors.Menu
        Me.dyk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dyk1.Location = New System.Drawing.Point(407, 93)
        Me.dyk1.Name = "dyk1"
        Me.dyk1.Size = New System.Drawing.Size(39, 19)
        Me.dyk1.TabIndex = 335
        Me.dyk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'uyk1
        '
        Me.uyk1.BackColor = System.Drawing.SystemColors.Menu
        Me.uyk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uyk1.Location = New System.Drawing.Point(407, 68)
        Me.uyk1.Name = "uyk1"
        Me.uyk1.Size = New System.Drawing.Size(39, 19)
        Me.uyk1.TabIndex = 334
        Me.uyk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dxp
        '
        Me.dxp.BackColor = System.Drawing.SystemColors.Menu
        Me.dxp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dxp.Location = New System.Drawing.Point(362, 93)
        Me.dxp.Name = "dxp"
        Me.dxp.Size = New System.Drawing.Size(39, 19)
        Me.dxp.TabIndex = 333
        Me.dxp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'uxp
        '
        Me.uxp.BackColor = System.Drawing.SystemColors.Menu
        Me.uxp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxp.Location = New System.Drawing.Point(362, 68)
        Me.uxp.Name = "uxp"
        Me.uxp.Size = New System.Drawing.Size(39, 19)
        Me.uxp.TabIndex = 332
        Me.uxp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dxk2
        '
        Me.dxk2.BackColor = System.Drawing.SystemColors.Menu
        Me.dxk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dxk2.Location = New System.Drawing.Point(322, 93)
        Me.dxk2.Name = "dxk2"
        Me.dxk2.Size = New System.Drawing.Size(39, 19)
        Me.dxk2.TabIndex = 331
        Me.dxk2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'uxk2
        '
        Me.uxk2.BackColor = System.Drawing.SystemColors.Menu
        Me.uxk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxk2.Location = New System.Drawing.Point(322, 68)
        Me.uxk2.Name = "uxk2"
        Me.uxk2.Size = New System.Drawing.Size(39, 19)
        Me.uxk2.TabIndex = 330
        Me.uxk2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dxk1
        '
        Me.dxk1.BackColor = System.Drawing.SystemColors.Menu
        Me.dxk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dxk1.Location = New System.Drawing.Point(284, 93)
        Me.dxk1.Name = "dxk1"
        Me.dxk1.Size = New System.Drawing.Size(39, 19)
        Me.dxk1.TabIndex = 329
        Me.dxk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'uxk1
        '
        Me.uxk1.BackColor = System.Drawing.SystemColors.Menu
        Me.uxk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxk1.Location = New System.Drawing.Point(284, 68)
        Me.uxk1.Name = "uxk1"
        Me.uxk1.Size = New System.Drawing.Size(39, 19)
        Me.uxk1.TabIndex = 328
        Me.uxk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'at2
        '
        Me.at2.BackColor = System.Drawing.SystemColors.Menu
        Me.at2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.at2.Location = New System.Drawing.Point(233, 68)
        Me.at2.Name = "at2"
        Me.at2.Size = New System.Drawing.Size(39, 19)
        Me.at2.TabIndex = 327
        Me.at2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'at1
        '
        Me.at1.BackColor = System.Drawing.SystemColors.Menu
        Me.at1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.at1.Location = New System.Drawing.Point(195, 68)
        Me.at1.Name = "at1"
        Me.at1.Size = New System.Drawing.Size(39, 19)
        Me.at1.TabIndex = 326
        Me.at1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(257, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(267, 12)
        Me.Label6.TabIndex = 325
        Me.Label6.Text = "※一方向版にはご注意を。おそらく主筋方向が長辺かと"
        '
        'gfu_U
        '
        Me.gfu_U.BackColor = System.Drawing.Color.LightCyan
        Me.gfu_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfu_U.Location = New System.Drawing.Point(283, 333)
        Me.gfu_U.Name = "gfu_U"
        Me.gfu_U.Size = New System.Drawing.Size(55, 19)
        Me.gfu_U.TabIndex = 321
        Me.gfu_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tei_Ud
        '
        Me.tei_Ud.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tei_Ud.Location = New System.Drawing.Point(601, 288)
        Me.tei_Ud.Name = "tei_Ud"
        Me.tei_Ud.Size = New System.Drawing.Size(55, 19)
        Me.tei_Ud.TabIndex = 320
        Me.tei_Ud.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tei_Uu
        '
        Me.tei_Uu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tei_Uu.Location = New System.Drawing.Point(601, 270)
        Me.tei_Uu.Name = "tei_Uu"
        Me.tei_Uu.Size = New System.Drawing.Size(55, 19)
        Me.tei_Uu.TabIndex = 319
        Me.tei_Uu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gfu_R
        '
        Me.gfu_R.BackColor = System.Drawing.Color.LightCyan
        Me.gfu_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfu_R.Location = New System.Drawing.Point(346, 418)
        Me.gfu_R.Name = "gfu_R"
        Me.gfu_R.Size = New System.Drawing.Size(55, 19)
        Me.gfu_R.TabIndex = 315
        Me.gfu_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tei_Rd
        '
        Me.tei_Rd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tei_Rd.Location = New System.Drawing.Point(741, 431)
        Me.tei_Rd.Name = "tei_Rd"
        Me.tei_Rd.Size = New System.Drawing.Size(55, 19)
        Me.tei_Rd.TabIndex = 313
        Me.tei_Rd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tei_Ru
        '
        Me.tei_Ru.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tei_Ru.Location = New System.Drawing.Point(741, 413)
        Me.tei_Ru.Name = "tei_Ru"
        Me.tei_Ru.Size = New System.Drawing.Size(55, 19)
        Me.tei_Ru.TabIndex = 311
        Me.tei_Ru.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gfu_D
        '
        Me.gfu_D.BackColor = System.Drawing.Color.LightCyan
        Me.gfu_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfu_D.Location = New System.Drawing.Point(283, 472)
        Me.gfu_D.Name = "gfu_D"
        Me.gfu_D.Size = New System.Drawing.Size(55, 19)
        Me.gfu_D.TabIndex = 298
        Me.gfu_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gfu_L
        '
        Me.gfu_L.BackColor = System.Drawing.Color.LightCyan
        Me.gfu_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gfu_L.Location = New System.Drawing.Point(211, 418)
        Me.gfu_L.Name = "gfu_L"
        Me.gfu_L.Size = New System.Drawing.Size(55, 19)
        Me.gfu_L.TabIndex = 296
        Me.gfu_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Gd
        '
        Me.Label_Gd.BackColor = System.Drawing.Color.LightGray
        Me.Label_Gd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gd.Location = New System.Drawing.Point(206, 529)
        Me.Label_Gd.Name = "Label_Gd"
        Me.Label_Gd.Size = New System.Drawing.Size(200, 13)
        Me.Label_Gd.TabIndex = 295
        Me.Label_Gd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Gl
        '
        Me.Label_Gl.BackColor = System.Drawing.Color.LightGray
        Me.Label_Gl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gl.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gl.Location = New System.Drawing.Point(192, 329)
        Me.Label_Gl.Name = "Label_Gl"
        Me.Label_Gl.Size = New System.Drawing.Size(13, 200)
        Me.Label_Gl.TabIndex = 294
        Me.Label_Gl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Gr
        '
        Me.Label_Gr.BackColor = System.Drawing.Color.LightGray
        Me.Label_Gr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Gr.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Gr.Location = New System.Drawing.Point(404, 329)
        Me.Label_Gr.Name = "Label_Gr"
        Me.Label_Gr.Size = New System.Drawing.Size(13, 200)
        Me.Label_Gr.TabIndex = 293
        Me.Label_Gr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_slb1
        '
        Me.Label_slb1.BackColor = System.Drawing.SystemColors.Control
        Me.Label_slb1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_slb1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_slb1.Location = New System.Drawing.Point(204, 329)
        Me.Label_slb1.Name = "Label_slb1"
        Me.Label_slb1.Size = New System.Drawing.Size(200, 200)
        Me.Label_slb1.TabIndex = 292
        Me.Label_slb1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tei_Dd
        '
        Me.tei_Dd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tei_Dd.Location = New System.Drawing.Point(601, 550)
        Me.tei_Dd.Name = "tei_Dd"
        Me.tei_Dd.Size = New System.Drawing.Size(55, 19)
        Me.tei_Dd.TabIndex = 290
        Me.tei_Dd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tei_Du
        '
        Me.tei_Du.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tei_Du.Location = New System.Drawing.Point(601, 532)
        Me.tei_Du.Name = "tei_Du"
        Me.tei_Du.Size = New System.Drawing.Size(55, 19)
        Me.tei_Du.TabIndex = 287
        Me.tei_Du.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tei_Ld
        '
        Me.tei_Ld.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tei_Ld.Location = New System.Drawing.Point(454, 431)
        Me.tei_Ld.Name = "tei_Ld"
        Me.tei_Ld.Size = New System.Drawing.Size(55, 19)
        Me.tei_Ld.TabIndex = 275
        Me.tei_Ld.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cig_com
        '
        Me.cig_com.BackColor = System.Drawing.SystemColors.Menu
        Me.cig_com.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cig_com.Location = New System.Drawing.Point(196, 151)
        Me.cig_com.Name = "cig_com"
        Me.cig_com.Size = New System.Drawing.Size(287, 19)
        Me.cig_com.TabIndex = 272
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(88, 154)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 271
        Me.Label18.Text = "地業"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cig
        '
        Me.cig.BackColor = System.Drawing.SystemColors.Window
        Me.cig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cig.Location = New System.Drawing.Point(123, 151)
        Me.cig.Name = "cig"
        Me.cig.Size = New System.Drawing.Size(68, 19)
        Me.cig.TabIndex = 270
        Me.cig.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(209, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 12)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "※指定層からの天端ﾚﾍﾞﾙ。↑(＋) ↓(－)"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Red
        Me.Label41.Location = New System.Drawing.Point(14, 9)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(146, 12)
        Me.Label41.TabIndex = 268
        Me.Label41.Text = "※単位は全て＜mm＞です"
        '
        'sfu
        '
        Me.sfu.BackColor = System.Drawing.Color.LightGreen
        Me.sfu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sfu.Location = New System.Drawing.Point(120, 68)
        Me.sfu.Name = "sfu"
        Me.sfu.Size = New System.Drawing.Size(68, 19)
        Me.sfu.TabIndex = 172
        Me.sfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(41, 129)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 12)
        Me.Label16.TabIndex = 201
        Me.Label16.Text = "天端ﾚﾍﾞﾙ(mm)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tei_Lu
        '
        Me.tei_Lu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tei_Lu.Location = New System.Drawing.Point(454, 413)
        Me.tei_Lu.Name = "tei_Lu"
        Me.tei_Lu.Size = New System.Drawing.Size(55, 19)
        Me.tei_Lu.TabIndex = 166
        Me.tei_Lu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'slv
        '
        Me.slv.BackColor = System.Drawing.SystemColors.Window
        Me.slv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.slv.Location = New System.Drawing.Point(123, 126)
        Me.slv.Name = "slv"
        Me.slv.Size = New System.Drawing.Size(68, 19)
        Me.slv.TabIndex = 200
        Me.slv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 12)
        Me.Label4.TabIndex = 173
        Me.Label4.Text = "●スラブ符号"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Form_RcKobetu_Slb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1539, 742)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_RcKobetu_Slb"
        Me.Text = "Form_RcKobetu_Slb"
        Me.ContextMenuStrip1.ResumeLayout(False)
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
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
