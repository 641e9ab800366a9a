Partial Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Manual_Rc))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_Link = New System.Windows.Forms.ToolStripMenuItem()
        Me.区分ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.データリンクToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.データリンクToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer10 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1_8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_bar_bu = New System.Windows.Forms.Label()
        Me.Label_wak_bu = New System.Windows.Forms.Label()
        Me.Label_bar = New System.Windows.Forms.Label()
        Me.Label_wak = New System.Windows.Forms.Label()
        Me.Label_con = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer14 = New System.Windows.Forms.SplitContainer()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Futai = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridView101 = New System.Windows.Forms.DataGridView()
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
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer11 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button_Serch = New System.Windows.Forms.Button()
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.Check_zai = New System.Windows.Forms.CheckBox()
        Me.Check_tek2 = New System.Windows.Forms.CheckBox()
        Me.Check_all = New System.Windows.Forms.CheckBox()
        Me.Check_mem = New System.Windows.Forms.CheckBox()
        Me.Check_tan = New System.Windows.Forms.CheckBox()
        Me.Check_tek1 = New System.Windows.Forms.CheckBox()
        Me.Check_kou = New System.Windows.Forms.CheckBox()
        Me.Check_ksy = New System.Windows.Forms.CheckBox()
        Me.DataGridView201 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.List_Serch = New System.Windows.Forms.ListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.SplitContainer12 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer13 = New System.Windows.Forms.SplitContainer()
        Me.RadioButton35 = New System.Windows.Forms.RadioButton()
        Me.RadioButton34 = New System.Windows.Forms.RadioButton()
        Me.RadioButton33 = New System.Windows.Forms.RadioButton()
        Me.RadioButton32 = New System.Windows.Forms.RadioButton()
        Me.RadioButton31 = New System.Windows.Forms.RadioButton()
        Me.Button_Mas_Put = New System.Windows.Forms.Button()
        Me.Button_Mas_Get = New System.Windows.Forms.Button()
        Me.DataGridView301 = New System.Windows.Forms.DataGridView()
        Me.Column301_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column301_12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.SplitContainer15 = New System.Windows.Forms.SplitContainer()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_Data_Dir = New System.Windows.Forms.Label()
        Me.SplitContainer16 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer17 = New System.Windows.Forms.SplitContainer()
        Me.Button_inputData_List = New System.Windows.Forms.Button()
        Me.DataGridView501 = New System.Windows.Forms.DataGridView()
        Me.Column501_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column501_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column501_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_Current_Data = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button_inputData_Put = New System.Windows.Forms.Button()
        Me.Button_inputData_Get = New System.Windows.Forms.Button()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.List_mas = New System.Windows.Forms.ListBox()
        Me.Label_Add_koumoku = New System.Windows.Forms.Label()
        Me.Button_dn = New System.Windows.Forms.Button()
        Me.Button_up = New System.Windows.Forms.Button()
        Me.ContextMenuStrip401 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnoffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip501 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加501ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー501ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け501ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除501ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip301 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip201 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行貼付201ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.行ｸﾘｱ201ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFileDialog501 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip100 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.onoff101ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer10.Panel1.SuspendLayout()
        Me.SplitContainer10.Panel2.SuspendLayout()
        Me.SplitContainer10.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer14.Panel1.SuspendLayout()
        Me.SplitContainer14.Panel2.SuspendLayout()
        Me.SplitContainer14.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer11.Panel1.SuspendLayout()
        Me.SplitContainer11.Panel2.SuspendLayout()
        Me.SplitContainer11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        CType(Me.DataGridView201, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer12.Panel1.SuspendLayout()
        Me.SplitContainer12.Panel2.SuspendLayout()
        Me.SplitContainer12.SuspendLayout()
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer13.Panel1.SuspendLayout()
        Me.SplitContainer13.Panel2.SuspendLayout()
        Me.SplitContainer13.SuspendLayout()
        CType(Me.DataGridView301, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer15.Panel1.SuspendLayout()
        Me.SplitContainer15.Panel2.SuspendLayout()
        Me.SplitContainer15.SuspendLayout()
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer16.Panel1.SuspendLayout()
        Me.SplitContainer16.Panel2.SuspendLayout()
        Me.SplitContainer16.SuspendLayout()
        CType(Me.SplitContainer17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer17.Panel1.SuspendLayout()
        Me.SplitContainer17.Panel2.SuspendLayout()
        Me.SplitContainer17.SuspendLayout()
        CType(Me.DataGridView501, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.ContextMenuStrip401.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip501.SuspendLayout()
        Me.ContextMenuStrip301.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip201.SuspendLayout()
        Me.ContextMenuStrip100.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Link, Me.データリンクToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1334, 24)
        Me.MenuStrip1.TabIndex = 324
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem_Link
        '
        Me.ToolStripMenuItem_Link.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.区分ToolStripMenuItem, Me.ToolStripMenuItem6, Me.PoutToolStripMenuItem})
        Me.ToolStripMenuItem_Link.Enabled = False
        Me.ToolStripMenuItem_Link.Name = "ToolStripMenuItem_Link"
        Me.ToolStripMenuItem_Link.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripMenuItem_Link.Text = "*********"
        '
        '区分ToolStripMenuItem
        '
        Me.区分ToolStripMenuItem.Name = "区分ToolStripMenuItem"
        Me.区分ToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.区分ToolStripMenuItem.Text = "基本部位名称・データファイル名の指定"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(255, 6)
        '
        'PoutToolStripMenuItem
        '
        Me.PoutToolStripMenuItem.Name = "PoutToolStripMenuItem"
        Me.PoutToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.PoutToolStripMenuItem.Text = "Pout"
        '
        'データリンクToolStripMenuItem1
        '
        Me.データリンクToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.データリンクToolStripMenuItem2})
        Me.データリンクToolStripMenuItem1.Enabled = False
        Me.データリンクToolStripMenuItem1.Name = "データリンクToolStripMenuItem1"
        Me.データリンクToolStripMenuItem1.Size = New System.Drawing.Size(71, 20)
        Me.データリンクToolStripMenuItem1.Text = "データリンク"
        '
        'データリンクToolStripMenuItem2
        '
        Me.データリンクToolStripMenuItem2.Name = "データリンクToolStripMenuItem2"
        Me.データリンクToolStripMenuItem2.Size = New System.Drawing.Size(126, 22)
        Me.データリンクToolStripMenuItem2.Text = "データリンク"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer10)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1334, 733)
        Me.SplitContainer1.SplitterDistance = 426
        Me.SplitContainer1.TabIndex = 325
        '
        'SplitContainer10
        '
        Me.SplitContainer10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer10.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer10.Name = "SplitContainer10"
        Me.SplitContainer10.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.DataGridView1)
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.Label_bar_bu)
        Me.SplitContainer10.Panel2.Controls.Add(Me.Label_wak_bu)
        Me.SplitContainer10.Panel2.Controls.Add(Me.Label_bar)
        Me.SplitContainer10.Panel2.Controls.Add(Me.Label_wak)
        Me.SplitContainer10.Panel2.Controls.Add(Me.Label_con)
        Me.SplitContainer10.Size = New System.Drawing.Size(426, 733)
        Me.SplitContainer10.SplitterDistance = 669
        Me.SplitContainer10.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1_1, Me.Column1_2, Me.Column1_3, Me.Column1_4, Me.Column1_5, Me.Column1_6, Me.Column1_7, Me.Column1_8, Me.Column11})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 45
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(426, 669)
        Me.DataGridView1.TabIndex = 959
        '
        'Column1_1
        '
        Me.Column1_1.HeaderText = "No."
        Me.Column1_1.Name = "Column1_1"
        Me.Column1_1.Width = 50
        '
        'Column1_2
        '
        Me.Column1_2.FillWeight = 90.0!
        Me.Column1_2.HeaderText = "部位"
        Me.Column1_2.Name = "Column1_2"
        Me.Column1_2.Width = 70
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
        'Label_bar_bu
        '
        Me.Label_bar_bu.AutoSize = True
        Me.Label_bar_bu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_bar_bu.ForeColor = System.Drawing.Color.Black
        Me.Label_bar_bu.Location = New System.Drawing.Point(147, 33)
        Me.Label_bar_bu.Name = "Label_bar_bu"
        Me.Label_bar_bu.Size = New System.Drawing.Size(33, 12)
        Me.Label_bar_bu.TabIndex = 5
        Me.Label_bar_bu.Text = "****"
        '
        'Label_wak_bu
        '
        Me.Label_wak_bu.AutoSize = True
        Me.Label_wak_bu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_wak_bu.ForeColor = System.Drawing.Color.Black
        Me.Label_wak_bu.Location = New System.Drawing.Point(147, 21)
        Me.Label_wak_bu.Name = "Label_wak_bu"
        Me.Label_wak_bu.Size = New System.Drawing.Size(33, 12)
        Me.Label_wak_bu.TabIndex = 4
        Me.Label_wak_bu.Text = "****"
        '
        'Label_bar
        '
        Me.Label_bar.AutoSize = True
        Me.Label_bar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_bar.ForeColor = System.Drawing.Color.Black
        Me.Label_bar.Location = New System.Drawing.Point(12, 33)
        Me.Label_bar.Name = "Label_bar"
        Me.Label_bar.Size = New System.Drawing.Size(33, 12)
        Me.Label_bar.TabIndex = 3
        Me.Label_bar.Text = "****"
        '
        'Label_wak
        '
        Me.Label_wak.AutoSize = True
        Me.Label_wak.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_wak.ForeColor = System.Drawing.Color.Black
        Me.Label_wak.Location = New System.Drawing.Point(12, 21)
        Me.Label_wak.Name = "Label_wak"
        Me.Label_wak.Size = New System.Drawing.Size(33, 12)
        Me.Label_wak.TabIndex = 2
        Me.Label_wak.Text = "****"
        '
        'Label_con
        '
        Me.Label_con.AutoSize = True
        Me.Label_con.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_con.ForeColor = System.Drawing.Color.Black
        Me.Label_con.Location = New System.Drawing.Point(12, 9)
        Me.Label_con.Name = "Label_con"
        Me.Label_con.Size = New System.Drawing.Size(33, 12)
        Me.Label_con.TabIndex = 1
        Me.Label_con.Text = "****"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer2.Size = New System.Drawing.Size(904, 733)
        Me.SplitContainer2.SplitterDistance = 707
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.DataGridView2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer14)
        Me.SplitContainer3.Size = New System.Drawing.Size(707, 733)
        Me.SplitContainer3.SplitterDistance = 185
        Me.SplitContainer3.TabIndex = 0
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.Column5, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersWidth = 45
        Me.DataGridView2.RowTemplate.Height = 21
        Me.DataGridView2.Size = New System.Drawing.Size(707, 185)
        Me.DataGridView2.TabIndex = 960
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "変数名"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "計算式"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 220
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "結果"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 60
        '
        'Column5
        '
        Me.Column5.HeaderText = "桁"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 60
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "解説(出力されます)"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 200
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "warning"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 150
        '
        'SplitContainer14
        '
        Me.SplitContainer14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer14.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer14.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer14.Name = "SplitContainer14"
        Me.SplitContainer14.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer14.Panel1
        '
        Me.SplitContainer14.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer14.Panel1.Controls.Add(Me.Futai)
        Me.SplitContainer14.Panel1.Controls.Add(Me.Label5)
        '
        'SplitContainer14.Panel2
        '
        Me.SplitContainer14.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer14.Size = New System.Drawing.Size(707, 544)
        Me.SplitContainer14.SplitterDistance = 31
        Me.SplitContainer14.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(198, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(379, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "←項目ﾏｽﾀｰ選択時に摘要に (括弧 ) 付で付加されます。 なるべく短い文字で"
        '
        'Futai
        '
        Me.Futai.BackColor = System.Drawing.SystemColors.Info
        Me.Futai.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Futai.Location = New System.Drawing.Point(91, 7)
        Me.Futai.Name = "Futai"
        Me.Futai.Size = New System.Drawing.Size(94, 19)
        Me.Futai.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "附帯工事名"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(707, 509)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView101)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(699, 483)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tabpage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridView101
        '
        Me.DataGridView101.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView101.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn13, Me.Column10, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.Column1, Me.Column2, Me.Column8, Me.Column6, Me.Colum12, Me.Column3, Me.Column4, Me.Column7})
        Me.DataGridView101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView101.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView101.Name = "DataGridView101"
        Me.DataGridView101.RowHeadersWidth = 40
        Me.DataGridView101.RowTemplate.Height = 21
        Me.DataGridView101.Size = New System.Drawing.Size(693, 477)
        Me.DataGridView101.TabIndex = 961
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
        Me.Column10.Width = 80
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
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(689, 455)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer5.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.SplitContainer6)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.List_Serch)
        Me.SplitContainer5.Size = New System.Drawing.Size(683, 449)
        Me.SplitContainer5.SplitterDistance = 198
        Me.SplitContainer5.TabIndex = 1
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.SplitContainer7)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.SplitContainer8)
        Me.SplitContainer6.Size = New System.Drawing.Size(683, 198)
        Me.SplitContainer6.SplitterDistance = 58
        Me.SplitContainer6.TabIndex = 0
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.SplitContainer11)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.SplitContainer9)
        Me.SplitContainer7.Size = New System.Drawing.Size(683, 58)
        Me.SplitContainer7.SplitterDistance = 313
        Me.SplitContainer7.TabIndex = 0
        '
        'SplitContainer11
        '
        Me.SplitContainer11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer11.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer11.Name = "SplitContainer11"
        '
        'SplitContainer11.Panel1
        '
        Me.SplitContainer11.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer11.Panel2
        '
        Me.SplitContainer11.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer11.Size = New System.Drawing.Size(313, 58)
        Me.SplitContainer11.SplitterDistance = 153
        Me.SplitContainer11.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(153, 58)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "●検索or置換"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(29, 36)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "置換"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(29, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "検索"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton22)
        Me.GroupBox4.Controls.Add(Me.RadioButton21)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(156, 58)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "●方法"
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Enabled = False
        Me.RadioButton22.Location = New System.Drawing.Point(29, 36)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton22.TabIndex = 3
        Me.RadioButton22.Text = "項目単位"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'RadioButton21
        '
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Location = New System.Drawing.Point(29, 18)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton21.TabIndex = 2
        Me.RadioButton21.Text = "行単位"
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer9.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer9.Name = "SplitContainer9"
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer9.Size = New System.Drawing.Size(366, 58)
        Me.SplitContainer9.SplitterDistance = 162
        Me.SplitContainer9.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton12)
        Me.GroupBox2.Controls.Add(Me.RadioButton11)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(162, 58)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "● 対象"
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(20, 36)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton12.TabIndex = 3
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "全件対象"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(20, 18)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(90, 16)
        Me.RadioButton11.TabIndex = 2
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "当該拾いのみ"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button_Serch)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 58)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "● 開始"
        '
        'Button_Serch
        '
        Me.Button_Serch.Location = New System.Drawing.Point(26, 18)
        Me.Button_Serch.Name = "Button_Serch"
        Me.Button_Serch.Size = New System.Drawing.Size(126, 34)
        Me.Button_Serch.TabIndex = 0
        Me.Button_Serch.Text = "指定実行"
        Me.Button_Serch.UseVisualStyleBackColor = True
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer8.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer8.Name = "SplitContainer8"
        Me.SplitContainer8.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_zai)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_tek2)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_all)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_mem)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_tan)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_tek1)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_kou)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Check_ksy)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.DataGridView201)
        Me.SplitContainer8.Size = New System.Drawing.Size(683, 136)
        Me.SplitContainer8.SplitterDistance = 25
        Me.SplitContainer8.TabIndex = 0
        '
        'Check_zai
        '
        Me.Check_zai.AutoSize = True
        Me.Check_zai.Location = New System.Drawing.Point(198, 6)
        Me.Check_zai.Name = "Check_zai"
        Me.Check_zai.Size = New System.Drawing.Size(48, 16)
        Me.Check_zai.TabIndex = 969
        Me.Check_zai.Text = "材種"
        Me.Check_zai.UseVisualStyleBackColor = True
        '
        'Check_tek2
        '
        Me.Check_tek2.AutoSize = True
        Me.Check_tek2.Location = New System.Drawing.Point(329, 6)
        Me.Check_tek2.Name = "Check_tek2"
        Me.Check_tek2.Size = New System.Drawing.Size(62, 16)
        Me.Check_tek2.TabIndex = 968
        Me.Check_tek2.Text = "摘要(2)"
        Me.Check_tek2.UseVisualStyleBackColor = True
        '
        'Check_all
        '
        Me.Check_all.AutoSize = True
        Me.Check_all.Location = New System.Drawing.Point(14, 6)
        Me.Check_all.Name = "Check_all"
        Me.Check_all.Size = New System.Drawing.Size(36, 16)
        Me.Check_all.TabIndex = 967
        Me.Check_all.Text = "all"
        Me.Check_all.UseVisualStyleBackColor = True
        '
        'Check_mem
        '
        Me.Check_mem.AutoSize = True
        Me.Check_mem.Location = New System.Drawing.Point(472, 6)
        Me.Check_mem.Name = "Check_mem"
        Me.Check_mem.Size = New System.Drawing.Size(41, 16)
        Me.Check_mem.TabIndex = 965
        Me.Check_mem.Text = "メモ"
        Me.Check_mem.UseVisualStyleBackColor = True
        '
        'Check_tan
        '
        Me.Check_tan.AutoSize = True
        Me.Check_tan.Location = New System.Drawing.Point(418, 6)
        Me.Check_tan.Name = "Check_tan"
        Me.Check_tan.Size = New System.Drawing.Size(48, 16)
        Me.Check_tan.TabIndex = 4
        Me.Check_tan.Text = "単位"
        Me.Check_tan.UseVisualStyleBackColor = True
        '
        'Check_tek1
        '
        Me.Check_tek1.AutoSize = True
        Me.Check_tek1.Location = New System.Drawing.Point(252, 7)
        Me.Check_tek1.Name = "Check_tek1"
        Me.Check_tek1.Size = New System.Drawing.Size(62, 16)
        Me.Check_tek1.TabIndex = 3
        Me.Check_tek1.Text = "摘要(1)"
        Me.Check_tek1.UseVisualStyleBackColor = True
        '
        'Check_kou
        '
        Me.Check_kou.AutoSize = True
        Me.Check_kou.Location = New System.Drawing.Point(126, 6)
        Me.Check_kou.Name = "Check_kou"
        Me.Check_kou.Size = New System.Drawing.Size(48, 16)
        Me.Check_kou.TabIndex = 2
        Me.Check_kou.Text = "項目"
        Me.Check_kou.UseVisualStyleBackColor = True
        '
        'Check_ksy
        '
        Me.Check_ksy.AutoSize = True
        Me.Check_ksy.Location = New System.Drawing.Point(65, 6)
        Me.Check_ksy.Name = "Check_ksy"
        Me.Check_ksy.Size = New System.Drawing.Size(48, 16)
        Me.Check_ksy.TabIndex = 1
        Me.Check_ksy.Text = "工種"
        Me.Check_ksy.UseVisualStyleBackColor = True
        '
        'DataGridView201
        '
        Me.DataGridView201.AllowUserToAddRows = False
        Me.DataGridView201.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView201.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn52, Me.DataGridViewTextBoxColumn53, Me.DataGridViewTextBoxColumn54, Me.DataGridViewTextBoxColumn55, Me.DataGridViewTextBoxColumn56, Me.DataGridViewTextBoxColumn57})
        Me.DataGridView201.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView201.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView201.Name = "DataGridView201"
        Me.DataGridView201.RowHeadersWidth = 60
        Me.DataGridView201.RowTemplate.Height = 21
        Me.DataGridView201.Size = New System.Drawing.Size(683, 107)
        Me.DataGridView201.TabIndex = 964
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "工種"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.HeaderText = "項目"
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.Width = 80
        '
        'DataGridViewTextBoxColumn53
        '
        Me.DataGridViewTextBoxColumn53.HeaderText = "材種"
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.Width = 50
        '
        'DataGridViewTextBoxColumn54
        '
        Me.DataGridViewTextBoxColumn54.HeaderText = "摘要(1)"
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        Me.DataGridViewTextBoxColumn54.Width = 80
        '
        'DataGridViewTextBoxColumn55
        '
        Me.DataGridViewTextBoxColumn55.HeaderText = "摘要(2)"
        Me.DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        Me.DataGridViewTextBoxColumn55.Width = 80
        '
        'DataGridViewTextBoxColumn56
        '
        Me.DataGridViewTextBoxColumn56.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        Me.DataGridViewTextBoxColumn56.Width = 40
        '
        'DataGridViewTextBoxColumn57
        '
        Me.DataGridViewTextBoxColumn57.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        Me.DataGridViewTextBoxColumn57.Width = 150
        '
        'List_Serch
        '
        Me.List_Serch.BackColor = System.Drawing.SystemColors.Window
        Me.List_Serch.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_Serch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List_Serch.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_Serch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_Serch.ItemHeight = 12
        Me.List_Serch.Location = New System.Drawing.Point(0, 0)
        Me.List_Serch.Name = "List_Serch"
        Me.List_Serch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_Serch.Size = New System.Drawing.Size(683, 247)
        Me.List_Serch.TabIndex = 349
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.SplitContainer12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(689, 455)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'SplitContainer12
        '
        Me.SplitContainer12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer12.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer12.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer12.Name = "SplitContainer12"
        Me.SplitContainer12.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer12.Panel1
        '
        Me.SplitContainer12.Panel1.Controls.Add(Me.SplitContainer13)
        '
        'SplitContainer12.Panel2
        '
        Me.SplitContainer12.Panel2.Controls.Add(Me.DataGridView301)
        Me.SplitContainer12.Size = New System.Drawing.Size(683, 449)
        Me.SplitContainer12.SplitterDistance = 32
        Me.SplitContainer12.TabIndex = 1
        '
        'SplitContainer13
        '
        Me.SplitContainer13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer13.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer13.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer13.Name = "SplitContainer13"
        '
        'SplitContainer13.Panel1
        '
        Me.SplitContainer13.Panel1.Controls.Add(Me.RadioButton35)
        Me.SplitContainer13.Panel1.Controls.Add(Me.RadioButton34)
        Me.SplitContainer13.Panel1.Controls.Add(Me.RadioButton33)
        Me.SplitContainer13.Panel1.Controls.Add(Me.RadioButton32)
        Me.SplitContainer13.Panel1.Controls.Add(Me.RadioButton31)
        '
        'SplitContainer13.Panel2
        '
        Me.SplitContainer13.Panel2.Controls.Add(Me.Button_Mas_Put)
        Me.SplitContainer13.Panel2.Controls.Add(Me.Button_Mas_Get)
        Me.SplitContainer13.Size = New System.Drawing.Size(683, 32)
        Me.SplitContainer13.SplitterDistance = 496
        Me.SplitContainer13.TabIndex = 0
        '
        'RadioButton35
        '
        Me.RadioButton35.AutoSize = True
        Me.RadioButton35.Location = New System.Drawing.Point(282, 8)
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton35.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton35.TabIndex = 5
        Me.RadioButton35.Text = "型枠"
        Me.RadioButton35.UseVisualStyleBackColor = True
        '
        'RadioButton34
        '
        Me.RadioButton34.AutoSize = True
        Me.RadioButton34.Location = New System.Drawing.Point(208, 8)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.Size = New System.Drawing.Size(62, 16)
        Me.RadioButton34.TabIndex = 4
        Me.RadioButton34.Text = "ｺﾝｸﾘｰﾄ"
        Me.RadioButton34.UseVisualStyleBackColor = True
        '
        'RadioButton33
        '
        Me.RadioButton33.AutoSize = True
        Me.RadioButton33.Location = New System.Drawing.Point(144, 8)
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton33.TabIndex = 3
        Me.RadioButton33.Text = "鉄筋"
        Me.RadioButton33.UseVisualStyleBackColor = True
        '
        'RadioButton32
        '
        Me.RadioButton32.AutoSize = True
        Me.RadioButton32.Location = New System.Drawing.Point(80, 8)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton32.TabIndex = 2
        Me.RadioButton32.Text = "地業"
        Me.RadioButton32.UseVisualStyleBackColor = True
        '
        'RadioButton31
        '
        Me.RadioButton31.AutoSize = True
        Me.RadioButton31.Location = New System.Drawing.Point(16, 8)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton31.TabIndex = 1
        Me.RadioButton31.Text = "土工"
        Me.RadioButton31.UseVisualStyleBackColor = True
        '
        'Button_Mas_Put
        '
        Me.Button_Mas_Put.Location = New System.Drawing.Point(100, 6)
        Me.Button_Mas_Put.Name = "Button_Mas_Put"
        Me.Button_Mas_Put.Size = New System.Drawing.Size(67, 23)
        Me.Button_Mas_Put.TabIndex = 1
        Me.Button_Mas_Put.Text = "保存更新"
        Me.Button_Mas_Put.UseVisualStyleBackColor = True
        '
        'Button_Mas_Get
        '
        Me.Button_Mas_Get.Location = New System.Drawing.Point(10, 5)
        Me.Button_Mas_Get.Name = "Button_Mas_Get"
        Me.Button_Mas_Get.Size = New System.Drawing.Size(73, 25)
        Me.Button_Mas_Get.TabIndex = 0
        Me.Button_Mas_Get.Text = "読込"
        Me.Button_Mas_Get.UseVisualStyleBackColor = True
        '
        'DataGridView301
        '
        Me.DataGridView301.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView301.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column301_1, Me.Column301_2, Me.Column301_3, Me.Column301_4, Me.Column301_5, Me.Column301_6, Me.Column301_7, Me.Column301_8, Me.Column301_9, Me.Column301_10, Me.Column301_11, Me.Column301_12})
        Me.DataGridView301.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView301.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView301.Name = "DataGridView301"
        Me.DataGridView301.RowHeadersWidth = 40
        Me.DataGridView301.RowTemplate.Height = 21
        Me.DataGridView301.Size = New System.Drawing.Size(683, 413)
        Me.DataGridView301.TabIndex = 952
        '
        'Column301_1
        '
        Me.Column301_1.HeaderText = "区分"
        Me.Column301_1.Name = "Column301_1"
        Me.Column301_1.Width = 60
        '
        'Column301_2
        '
        Me.Column301_2.HeaderText = "工種"
        Me.Column301_2.Name = "Column301_2"
        Me.Column301_2.Width = 70
        '
        'Column301_3
        '
        Me.Column301_3.HeaderText = "項目"
        Me.Column301_3.Name = "Column301_3"
        '
        'Column301_4
        '
        Me.Column301_4.HeaderText = "材質"
        Me.Column301_4.Name = "Column301_4"
        Me.Column301_4.Width = 50
        '
        'Column301_5
        '
        Me.Column301_5.HeaderText = "摘要(1)"
        Me.Column301_5.Name = "Column301_5"
        '
        'Column301_6
        '
        Me.Column301_6.HeaderText = "摘要(2)"
        Me.Column301_6.Name = "Column301_6"
        '
        'Column301_7
        '
        Me.Column301_7.HeaderText = "単位"
        Me.Column301_7.Name = "Column301_7"
        Me.Column301_7.Width = 50
        '
        'Column301_8
        '
        Me.Column301_8.HeaderText = "径"
        Me.Column301_8.Name = "Column301_8"
        Me.Column301_8.Width = 50
        '
        'Column301_9
        '
        Me.Column301_9.HeaderText = "重量(kg/m)"
        Me.Column301_9.Name = "Column301_9"
        Me.Column301_9.Width = 50
        '
        'Column301_10
        '
        Me.Column301_10.HeaderText = "ﾛｽ(%)"
        Me.Column301_10.Name = "Column301_10"
        Me.Column301_10.Width = 50
        '
        'Column301_11
        '
        Me.Column301_11.HeaderText = "集計区分"
        Me.Column301_11.Name = "Column301_11"
        Me.Column301_11.Width = 80
        '
        'Column301_12
        '
        Me.Column301_12.HeaderText = "歩掛に加える"
        Me.Column301_12.Name = "Column301_12"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.SplitContainer15)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(689, 455)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'SplitContainer15
        '
        Me.SplitContainer15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer15.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer15.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer15.Name = "SplitContainer15"
        Me.SplitContainer15.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer15.Panel1
        '
        Me.SplitContainer15.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer15.Panel1.Controls.Add(Me.Label_Data_Dir)
        '
        'SplitContainer15.Panel2
        '
        Me.SplitContainer15.Panel2.Controls.Add(Me.SplitContainer16)
        Me.SplitContainer15.Size = New System.Drawing.Size(683, 449)
        Me.SplitContainer15.SplitterDistance = 30
        Me.SplitContainer15.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "入力データ path:"
        '
        'Label_Data_Dir
        '
        Me.Label_Data_Dir.AutoSize = True
        Me.Label_Data_Dir.Location = New System.Drawing.Point(94, 9)
        Me.Label_Data_Dir.Name = "Label_Data_Dir"
        Me.Label_Data_Dir.Size = New System.Drawing.Size(35, 12)
        Me.Label_Data_Dir.TabIndex = 3
        Me.Label_Data_Dir.Text = "*****"
        '
        'SplitContainer16
        '
        Me.SplitContainer16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer16.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer16.Name = "SplitContainer16"
        '
        'SplitContainer16.Panel1
        '
        Me.SplitContainer16.Panel1.Controls.Add(Me.SplitContainer17)
        '
        'SplitContainer16.Panel2
        '
        Me.SplitContainer16.Panel2.Controls.Add(Me.Label_Current_Data)
        Me.SplitContainer16.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer16.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer16.Panel2.Controls.Add(Me.Button_inputData_Put)
        Me.SplitContainer16.Panel2.Controls.Add(Me.Button_inputData_Get)
        Me.SplitContainer16.Size = New System.Drawing.Size(683, 415)
        Me.SplitContainer16.SplitterDistance = 341
        Me.SplitContainer16.TabIndex = 0
        '
        'SplitContainer17
        '
        Me.SplitContainer17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer17.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer17.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer17.Name = "SplitContainer17"
        Me.SplitContainer17.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer17.Panel1
        '
        Me.SplitContainer17.Panel1.Controls.Add(Me.Button_inputData_List)
        '
        'SplitContainer17.Panel2
        '
        Me.SplitContainer17.Panel2.Controls.Add(Me.DataGridView501)
        Me.SplitContainer17.Size = New System.Drawing.Size(341, 415)
        Me.SplitContainer17.SplitterDistance = 58
        Me.SplitContainer17.TabIndex = 0
        '
        'Button_inputData_List
        '
        Me.Button_inputData_List.Location = New System.Drawing.Point(-3, 3)
        Me.Button_inputData_List.Name = "Button_inputData_List"
        Me.Button_inputData_List.Size = New System.Drawing.Size(150, 54)
        Me.Button_inputData_List.TabIndex = 3
        Me.Button_inputData_List.Text = "入力データリストに追加"
        Me.Button_inputData_List.UseVisualStyleBackColor = True
        '
        'DataGridView501
        '
        Me.DataGridView501.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView501.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column501_1, Me.Column501_2, Me.Column501_3})
        Me.DataGridView501.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView501.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView501.Name = "DataGridView501"
        Me.DataGridView501.RowHeadersWidth = 45
        Me.DataGridView501.RowTemplate.Height = 21
        Me.DataGridView501.Size = New System.Drawing.Size(341, 353)
        Me.DataGridView501.TabIndex = 961
        '
        'Column501_1
        '
        Me.Column501_1.HeaderText = "入力データファイル名"
        Me.Column501_1.Name = "Column501_1"
        Me.Column501_1.Width = 120
        '
        'Column501_2
        '
        Me.Column501_2.HeaderText = "○/×"
        Me.Column501_2.Name = "Column501_2"
        Me.Column501_2.Width = 50
        '
        'Column501_3
        '
        Me.Column501_3.HeaderText = "メモ"
        Me.Column501_3.Name = "Column501_3"
        Me.Column501_3.Width = 150
        '
        'Label_Current_Data
        '
        Me.Label_Current_Data.AutoSize = True
        Me.Label_Current_Data.Location = New System.Drawing.Point(13, 13)
        Me.Label_Current_Data.Name = "Label_Current_Data"
        Me.Label_Current_Data.Size = New System.Drawing.Size(35, 12)
        Me.Label_Current_Data.TabIndex = 8
        Me.Label_Current_Data.Text = "*****"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(367, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "↓入力ﾃﾞｰﾀを切り替える前に、表示ﾃﾞｰﾀがあれば必ず保存しましょう:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(362, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "↓入力ﾃﾞｰﾀ切替え前に、編集中のﾃﾞｰﾀがあれば必ず保存しましょう:"
        '
        'Button_inputData_Put
        '
        Me.Button_inputData_Put.Location = New System.Drawing.Point(15, 100)
        Me.Button_inputData_Put.Name = "Button_inputData_Put"
        Me.Button_inputData_Put.Size = New System.Drawing.Size(110, 41)
        Me.Button_inputData_Put.TabIndex = 5
        Me.Button_inputData_Put.Text = "現在のデータを保存"
        Me.Button_inputData_Put.UseVisualStyleBackColor = True
        '
        'Button_inputData_Get
        '
        Me.Button_inputData_Get.Location = New System.Drawing.Point(15, 196)
        Me.Button_inputData_Get.Name = "Button_inputData_Get"
        Me.Button_inputData_Get.Size = New System.Drawing.Size(110, 41)
        Me.Button_inputData_Get.TabIndex = 4
        Me.Button_inputData_Get.Text = "入力データを読込"
        Me.Button_inputData_Get.UseVisualStyleBackColor = True
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.List_mas)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.Label_Add_koumoku)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Button_dn)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Button_up)
        Me.SplitContainer4.Size = New System.Drawing.Size(193, 733)
        Me.SplitContainer4.SplitterDistance = 664
        Me.SplitContainer4.TabIndex = 0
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
        Me.List_mas.Size = New System.Drawing.Size(193, 664)
        Me.List_mas.TabIndex = 348
        '
        'Label_Add_koumoku
        '
        Me.Label_Add_koumoku.AutoSize = True
        Me.Label_Add_koumoku.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Add_koumoku.Location = New System.Drawing.Point(89, 11)
        Me.Label_Add_koumoku.Name = "Label_Add_koumoku"
        Me.Label_Add_koumoku.Size = New System.Drawing.Size(49, 12)
        Me.Label_Add_koumoku.TabIndex = 0
        Me.Label_Add_koumoku.Text = "ﾒｯｾｰｼﾞ"
        '
        'Button_dn
        '
        Me.Button_dn.Location = New System.Drawing.Point(13, 35)
        Me.Button_dn.Name = "Button_dn"
        Me.Button_dn.Size = New System.Drawing.Size(59, 24)
        Me.Button_dn.TabIndex = 4
        Me.Button_dn.Text = "▼"
        Me.Button_dn.UseVisualStyleBackColor = True
        '
        'Button_up
        '
        Me.Button_up.Location = New System.Drawing.Point(13, 5)
        Me.Button_up.Name = "Button_up"
        Me.Button_up.Size = New System.Drawing.Size(59, 24)
        Me.Button_up.TabIndex = 3
        Me.Button_up.Text = "▲"
        Me.Button_up.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip401
        '
        Me.ContextMenuStrip401.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加401ToolStripMenuItem, Me.ToolStripSeparator8, Me.行コピー401ToolStripMenuItem, Me.行貼付け401ToolStripMenuItem, Me.ToolStripSeparator9, Me.行削除401ToolStripMenuItem})
        Me.ContextMenuStrip401.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip401.Size = New System.Drawing.Size(146, 104)
        '
        '行追加401ToolStripMenuItem
        '
        Me.行追加401ToolStripMenuItem.Name = "行追加401ToolStripMenuItem"
        Me.行追加401ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加401ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー401ToolStripMenuItem
        '
        Me.行コピー401ToolStripMenuItem.Name = "行コピー401ToolStripMenuItem"
        Me.行コピー401ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー401ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け401ToolStripMenuItem
        '
        Me.行貼付け401ToolStripMenuItem.Name = "行貼付け401ToolStripMenuItem"
        Me.行貼付け401ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け401ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(142, 6)
        '
        '行削除401ToolStripMenuItem
        '
        Me.行削除401ToolStripMenuItem.Name = "行削除401ToolStripMenuItem"
        Me.行削除401ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除401ToolStripMenuItem.Text = "行削除 (切取)"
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
        'ContextMenuStrip501
        '
        Me.ContextMenuStrip501.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加501ToolStripMenuItem, Me.ToolStripSeparator10, Me.行コピー501ToolStripMenuItem, Me.行貼付け501ToolStripMenuItem, Me.ToolStripSeparator11, Me.行削除501ToolStripMenuItem})
        Me.ContextMenuStrip501.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip501.Size = New System.Drawing.Size(146, 104)
        '
        '行追加501ToolStripMenuItem
        '
        Me.行追加501ToolStripMenuItem.Name = "行追加501ToolStripMenuItem"
        Me.行追加501ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加501ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー501ToolStripMenuItem
        '
        Me.行コピー501ToolStripMenuItem.Name = "行コピー501ToolStripMenuItem"
        Me.行コピー501ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー501ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け501ToolStripMenuItem
        '
        Me.行貼付け501ToolStripMenuItem.Name = "行貼付け501ToolStripMenuItem"
        Me.行貼付け501ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け501ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(142, 6)
        '
        '行削除501ToolStripMenuItem
        '
        Me.行削除501ToolStripMenuItem.Name = "行削除501ToolStripMenuItem"
        Me.行削除501ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除501ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'ContextMenuStrip301
        '
        Me.ContextMenuStrip301.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加301ToolStripMenuItem, Me.ToolStripSeparator5, Me.行コピー301ToolStripMenuItem, Me.行貼付け301ToolStripMenuItem, Me.ToolStripSeparator7, Me.行削除301ToolStripMenuItem})
        Me.ContextMenuStrip301.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip301.Size = New System.Drawing.Size(146, 104)
        '
        '行追加301ToolStripMenuItem
        '
        Me.行追加301ToolStripMenuItem.Name = "行追加301ToolStripMenuItem"
        Me.行追加301ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加301ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー301ToolStripMenuItem
        '
        Me.行コピー301ToolStripMenuItem.Name = "行コピー301ToolStripMenuItem"
        Me.行コピー301ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー301ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け301ToolStripMenuItem
        '
        Me.行貼付け301ToolStripMenuItem.Name = "行貼付け301ToolStripMenuItem"
        Me.行貼付け301ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け301ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(142, 6)
        '
        '行削除301ToolStripMenuItem
        '
        Me.行削除301ToolStripMenuItem.Name = "行削除301ToolStripMenuItem"
        Me.行削除301ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除301ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加2ToolStripMenuItem, Me.ToolStripSeparator2, Me.行コピー2ToolStripMenuItem, Me.行貼付け2ToolStripMenuItem, Me.ToolStripSeparator3, Me.行削除2ToolStripMenuItem})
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
        '行貼付け2ToolStripMenuItem
        '
        Me.行貼付け2ToolStripMenuItem.Name = "行貼付け2ToolStripMenuItem"
        Me.行貼付け2ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け2ToolStripMenuItem.Text = "行貼付 (挿入)"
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
        'ContextMenuStrip201
        '
        Me.ContextMenuStrip201.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行貼付201ToolStripMenuItem, Me.ToolStripSeparator6, Me.行ｸﾘｱ201ToolStripMenuItem})
        Me.ContextMenuStrip201.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip201.Size = New System.Drawing.Size(111, 54)
        '
        '行貼付201ToolStripMenuItem
        '
        Me.行貼付201ToolStripMenuItem.Name = "行貼付201ToolStripMenuItem"
        Me.行貼付201ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.行貼付201ToolStripMenuItem.Text = "行貼付"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(107, 6)
        '
        '行ｸﾘｱ201ToolStripMenuItem
        '
        Me.行ｸﾘｱ201ToolStripMenuItem.Name = "行ｸﾘｱ201ToolStripMenuItem"
        Me.行ｸﾘｱ201ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.行ｸﾘｱ201ToolStripMenuItem.Text = "行ｸﾘｱ"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(61, 4)
        '
        'OpenFileDialog501
        '
        Me.OpenFileDialog501.FileName = "OpenFileDialog1"
        '
        'ContextMenuStrip100
        '
        Me.ContextMenuStrip100.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加100ToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピー100ToolStripMenuItem, Me.行貼付け100ToolStripMenuItem, Me.ToolStripMenuItem1, Me.行削除100ToolStripMenuItem, Me.ToolStripMenuItem4, Me.onoff101ToolStripMenuItem})
        Me.ContextMenuStrip100.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip100.Size = New System.Drawing.Size(146, 132)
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
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(142, 6)
        '
        'onoff101ToolStripMenuItem
        '
        Me.onoff101ToolStripMenuItem.Name = "onoff101ToolStripMenuItem"
        Me.onoff101ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.onoff101ToolStripMenuItem.Text = "× on/off"
        '
        'Form_Manual_Rc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1334, 757)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Manual_Rc"
        Me.Text = "手計算RC"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer10.Panel1.ResumeLayout(False)
        Me.SplitContainer10.Panel2.ResumeLayout(False)
        Me.SplitContainer10.Panel2.PerformLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer10.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer14.Panel1.ResumeLayout(False)
        Me.SplitContainer14.Panel1.PerformLayout()
        Me.SplitContainer14.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer14.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.SplitContainer11.Panel1.ResumeLayout(False)
        Me.SplitContainer11.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer11.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer9.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel1.PerformLayout()
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        CType(Me.DataGridView201, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.SplitContainer12.Panel1.ResumeLayout(False)
        Me.SplitContainer12.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer12.ResumeLayout(False)
        Me.SplitContainer13.Panel1.ResumeLayout(False)
        Me.SplitContainer13.Panel1.PerformLayout()
        Me.SplitContainer13.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer13.ResumeLayout(False)
        CType(Me.DataGridView301, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.SplitContainer15.Panel1.ResumeLayout(False)
        Me.SplitContainer15.Panel1.PerformLayout()
        Me.SplitContainer15.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer15.ResumeLayout(False)
        Me.SplitContainer16.Panel1.ResumeLayout(False)
        Me.SplitContainer16.Panel2.ResumeLayout(False)
        Me.SplitContainer16.Panel2.PerformLayout()
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer16.ResumeLayout(False)
        Me.SplitContainer17.Panel1.ResumeLayout(False)
        Me.SplitContainer17.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer17.ResumeLayout(False)
        CType(Me.DataGridView501, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.ContextMenuStrip401.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip501.ResumeLayout(False)
        Me.ContextMenuStrip301.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip201.ResumeLayout(False)
        Me.ContextMenuStrip100.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
