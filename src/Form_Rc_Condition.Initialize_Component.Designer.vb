Partial Class Form_Rc_Condition
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Rc_Condition))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_Put = New System.Windows.Forms.ToolStripMenuItem()
        Me.マスターPutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridView_Fnd = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ComboBox_yok2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_tat2 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBox_yok1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_tat1 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboBox_yok0 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_tat0 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.yot2 = New System.Windows.Forms.TextBox()
        Me.tatd2 = New System.Windows.Forms.TextBox()
        Me.mh2 = New System.Windows.Forms.TextBox()
        Me.tatu2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ho2 = New System.Windows.Forms.TextBox()
        Me.hoty2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.hotd2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ta2 = New System.Windows.Forms.TextBox()
        Me.hotu2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.yo2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Fnd_mas = New System.Windows.Forms.ComboBox()
        Me.yot0 = New System.Windows.Forms.TextBox()
        Me.yot1 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.mh0 = New System.Windows.Forms.TextBox()
        Me.tatd0 = New System.Windows.Forms.TextBox()
        Me.tatd1 = New System.Windows.Forms.TextBox()
        Me.mh1 = New System.Windows.Forms.TextBox()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.tatu0 = New System.Windows.Forms.TextBox()
        Me.tatu1 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ho1 = New System.Windows.Forms.TextBox()
        Me.ho0 = New System.Windows.Forms.TextBox()
        Me.hoty0 = New System.Windows.Forms.TextBox()
        Me.hoty1 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.hotd0 = New System.Windows.Forms.TextBox()
        Me.hotd1 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.ta1 = New System.Windows.Forms.TextBox()
        Me.ta0 = New System.Windows.Forms.TextBox()
        Me.hotu0 = New System.Windows.Forms.TextBox()
        Me.hotu1 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.yo1 = New System.Windows.Forms.TextBox()
        Me.yo0 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridView_Col = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.DataGridView_Gir = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.DataGridView_Slb = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.DataGridView_Wpl = New System.Windows.Forms.DataGridView()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Combo_sou_wak = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Combo_sou_con = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Combo_Wak = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Combo_Bar = New System.Windows.Forms.ComboBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label_mes = New System.Windows.Forms.Label()
        Me.List_mas = New System.Windows.Forms.ListBox()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView_Fnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView_Col, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.DataGridView_Gir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.DataGridView_Slb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.DataGridView_Wpl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Put})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(890, 24)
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
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.List_mas)
        Me.SplitContainer1.Size = New System.Drawing.Size(890, 644)
        Me.SplitContainer1.SplitterDistance = 721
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label_mes)
        Me.SplitContainer2.Size = New System.Drawing.Size(721, 644)
        Me.SplitContainer2.SplitterDistance = 607
        Me.SplitContainer2.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(721, 607)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView_Fnd)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(713, 581)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基礎鉄筋・地業・杭"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridView_Fnd
        '
        Me.DataGridView_Fnd.AllowUserToAddRows = False
        Me.DataGridView_Fnd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Fnd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.DataGridView_Fnd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Fnd.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView_Fnd.Name = "DataGridView_Fnd"
        Me.DataGridView_Fnd.RowHeadersWidth = 200
        Me.DataGridView_Fnd.RowTemplate.Height = 21
        Me.DataGridView_Fnd.Size = New System.Drawing.Size(707, 575)
        Me.DataGridView_Fnd.TabIndex = 954
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "杭基礎"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "直接基礎"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = ""
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.ComboBox_yok2)
        Me.TabPage2.Controls.Add(Me.ComboBox_tat2)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.ComboBox_yok1)
        Me.TabPage2.Controls.Add(Me.ComboBox_tat1)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.ComboBox_yok0)
        Me.TabPage2.Controls.Add(Me.ComboBox_tat0)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.yot2)
        Me.TabPage2.Controls.Add(Me.tatd2)
        Me.TabPage2.Controls.Add(Me.mh2)
        Me.TabPage2.Controls.Add(Me.tatu2)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.ho2)
        Me.TabPage2.Controls.Add(Me.hoty2)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.hotd2)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.ta2)
        Me.TabPage2.Controls.Add(Me.hotu2)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.yo2)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.ComboBox_Fnd_mas)
        Me.TabPage2.Controls.Add(Me.yot0)
        Me.TabPage2.Controls.Add(Me.yot1)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.mh0)
        Me.TabPage2.Controls.Add(Me.tatd0)
        Me.TabPage2.Controls.Add(Me.tatd1)
        Me.TabPage2.Controls.Add(Me.mh1)
        Me.TabPage2.Controls.Add(Me.Label1_1)
        Me.TabPage2.Controls.Add(Me.tatu0)
        Me.TabPage2.Controls.Add(Me.tatu1)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.ho1)
        Me.TabPage2.Controls.Add(Me.ho0)
        Me.TabPage2.Controls.Add(Me.hoty0)
        Me.TabPage2.Controls.Add(Me.hoty1)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.Label1_2)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.Label1_3)
        Me.TabPage2.Controls.Add(Me.hotd0)
        Me.TabPage2.Controls.Add(Me.hotd1)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.Label1_4)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label51)
        Me.TabPage2.Controls.Add(Me.ta1)
        Me.TabPage2.Controls.Add(Me.ta0)
        Me.TabPage2.Controls.Add(Me.hotu0)
        Me.TabPage2.Controls.Add(Me.hotu1)
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.yo1)
        Me.TabPage2.Controls.Add(Me.yo0)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(713, 581)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "フーチング上増打ち"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(463, 523)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(46, 12)
        Me.Label31.TabIndex = 135
        Me.Label31.Text = "径@XXX"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(339, 428)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(47, 12)
        Me.Label30.TabIndex = 134
        Me.Label30.Text = "本数-径"
        '
        'ComboBox_yok2
        '
        Me.ComboBox_yok2.FormattingEnabled = True
        Me.ComboBox_yok2.Location = New System.Drawing.Point(331, 539)
        Me.ComboBox_yok2.Name = "ComboBox_yok2"
        Me.ComboBox_yok2.Size = New System.Drawing.Size(118, 20)
        Me.ComboBox_yok2.TabIndex = 133
        '
        'ComboBox_tat2
        '
        Me.ComboBox_tat2.FormattingEnabled = True
        Me.ComboBox_tat2.Location = New System.Drawing.Point(331, 491)
        Me.ComboBox_tat2.Name = "ComboBox_tat2"
        Me.ComboBox_tat2.Size = New System.Drawing.Size(118, 20)
        Me.ComboBox_tat2.TabIndex = 132
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(584, 475)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 12)
        Me.Label27.TabIndex = 131
        Me.Label27.Text = "下定着"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(530, 475)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 12)
        Me.Label28.TabIndex = 130
        Me.Label28.Text = "上定着"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(463, 475)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 12)
        Me.Label29.TabIndex = 129
        Me.Label29.Text = "径@XXX"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(339, 254)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 12)
        Me.Label26.TabIndex = 128
        Me.Label26.Text = "本数-径"
        '
        'ComboBox_yok1
        '
        Me.ComboBox_yok1.FormattingEnabled = True
        Me.ComboBox_yok1.Location = New System.Drawing.Point(331, 365)
        Me.ComboBox_yok1.Name = "ComboBox_yok1"
        Me.ComboBox_yok1.Size = New System.Drawing.Size(118, 20)
        Me.ComboBox_yok1.TabIndex = 127
        '
        'ComboBox_tat1
        '
        Me.ComboBox_tat1.FormattingEnabled = True
        Me.ComboBox_tat1.Location = New System.Drawing.Point(331, 317)
        Me.ComboBox_tat1.Name = "ComboBox_tat1"
        Me.ComboBox_tat1.Size = New System.Drawing.Size(118, 20)
        Me.ComboBox_tat1.TabIndex = 126
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(459, 348)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(46, 12)
        Me.Label24.TabIndex = 125
        Me.Label24.Text = "径@XXX"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(530, 348)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 12)
        Me.Label25.TabIndex = 124
        Me.Label25.Text = "横定着"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(588, 301)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 12)
        Me.Label21.TabIndex = 123
        Me.Label21.Text = "下定着"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(530, 301)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 12)
        Me.Label22.TabIndex = 122
        Me.Label22.Text = "上定着"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(463, 301)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(46, 12)
        Me.Label23.TabIndex = 121
        Me.Label23.Text = "径@XXX"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(463, 166)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 12)
        Me.Label20.TabIndex = 120
        Me.Label20.Text = "径@XXX"
        '
        'ComboBox_yok0
        '
        Me.ComboBox_yok0.FormattingEnabled = True
        Me.ComboBox_yok0.Location = New System.Drawing.Point(331, 183)
        Me.ComboBox_yok0.Name = "ComboBox_yok0"
        Me.ComboBox_yok0.Size = New System.Drawing.Size(118, 20)
        Me.ComboBox_yok0.TabIndex = 119
        '
        'ComboBox_tat0
        '
        Me.ComboBox_tat0.FormattingEnabled = True
        Me.ComboBox_tat0.Location = New System.Drawing.Point(331, 135)
        Me.ComboBox_tat0.Name = "ComboBox_tat0"
        Me.ComboBox_tat0.Size = New System.Drawing.Size(118, 20)
        Me.ComboBox_tat0.TabIndex = 118
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(588, 119)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 12)
        Me.Label19.TabIndex = 117
        Me.Label19.Text = "下定着"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(530, 119)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 116
        Me.Label18.Text = "上定着"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(463, 119)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 12)
        Me.Label17.TabIndex = 115
        Me.Label17.Text = "径@XXX"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(341, 72)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 12)
        Me.Label16.TabIndex = 114
        Me.Label16.Text = "本数-径"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(530, 523)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "横定着"
        '
        'yot2
        '
        Me.yot2.Location = New System.Drawing.Point(522, 539)
        Me.yot2.Name = "yot2"
        Me.yot2.Size = New System.Drawing.Size(57, 19)
        Me.yot2.TabIndex = 112
        Me.yot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tatd2
        '
        Me.tatd2.Location = New System.Drawing.Point(581, 492)
        Me.tatd2.Name = "tatd2"
        Me.tatd2.Size = New System.Drawing.Size(57, 19)
        Me.tatd2.TabIndex = 111
        Me.tatd2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mh2
        '
        Me.mh2.Location = New System.Drawing.Point(110, 445)
        Me.mh2.Name = "mh2"
        Me.mh2.Size = New System.Drawing.Size(57, 19)
        Me.mh2.TabIndex = 94
        Me.mh2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tatu2
        '
        Me.tatu2.Location = New System.Drawing.Point(522, 492)
        Me.tatu2.Name = "tatu2"
        Me.tatu2.Size = New System.Drawing.Size(57, 19)
        Me.tatu2.TabIndex = 110
        Me.tatu2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(42, 445)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 12)
        Me.Label7.TabIndex = 95
        Me.Label7.Text = "●増打ち背"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(577, 428)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 12)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "かつﾌｰﾁﾝｸﾞ下端+余長"
        '
        'ho2
        '
        Me.ho2.Location = New System.Drawing.Point(331, 445)
        Me.ho2.Name = "ho2"
        Me.ho2.Size = New System.Drawing.Size(61, 19)
        Me.ho2.TabIndex = 96
        Me.ho2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hoty2
        '
        Me.hoty2.Location = New System.Drawing.Point(581, 445)
        Me.hoty2.Name = "hoty2"
        Me.hoty2.Size = New System.Drawing.Size(57, 19)
        Me.hoty2.TabIndex = 108
        Me.hoty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(173, 445)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 12)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "以下の場合"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(534, 428)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 107
        Me.Label10.Text = "下定着"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(136, 428)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 12)
        Me.Label11.TabIndex = 98
        Me.Label11.Text = "(mm)"
        '
        'hotd2
        '
        Me.hotd2.Location = New System.Drawing.Point(522, 445)
        Me.hotd2.Name = "hotd2"
        Me.hotd2.Size = New System.Drawing.Size(57, 19)
        Me.hotd2.TabIndex = 106
        Me.hotd2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(260, 445)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 99
        Me.Label12.Text = "端部補強筋"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(467, 428)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 105
        Me.Label13.Text = "上定着"
        '
        'ta2
        '
        Me.ta2.Location = New System.Drawing.Point(455, 492)
        Me.ta2.Name = "ta2"
        Me.ta2.Size = New System.Drawing.Size(61, 19)
        Me.ta2.TabIndex = 100
        Me.ta2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hotu2
        '
        Me.hotu2.Location = New System.Drawing.Point(455, 445)
        Me.hotu2.Name = "hotu2"
        Me.hotu2.Size = New System.Drawing.Size(61, 19)
        Me.hotu2.TabIndex = 104
        Me.hotu2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(272, 495)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 101
        Me.Label14.Text = "縦補強筋"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(272, 542)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 103
        Me.Label15.Text = "横補強筋"
        '
        'yo2
        '
        Me.yo2.Location = New System.Drawing.Point(455, 540)
        Me.yo2.Name = "yo2"
        Me.yo2.Size = New System.Drawing.Size(61, 19)
        Me.yo2.TabIndex = 102
        Me.yo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(269, 12)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "◎フーチング上端から基礎梁下端までに空隙がある場合"
        '
        'ComboBox_Fnd_mas
        '
        Me.ComboBox_Fnd_mas.FormattingEnabled = True
        Me.ComboBox_Fnd_mas.Location = New System.Drawing.Point(331, 21)
        Me.ComboBox_Fnd_mas.Name = "ComboBox_Fnd_mas"
        Me.ComboBox_Fnd_mas.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox_Fnd_mas.TabIndex = 58
        '
        'yot0
        '
        Me.yot0.Location = New System.Drawing.Point(522, 183)
        Me.yot0.Name = "yot0"
        Me.yot0.Size = New System.Drawing.Size(57, 19)
        Me.yot0.TabIndex = 72
        Me.yot0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'yot1
        '
        Me.yot1.Location = New System.Drawing.Point(522, 365)
        Me.yot1.Name = "yot1"
        Me.yot1.Size = New System.Drawing.Size(57, 19)
        Me.yot1.TabIndex = 92
        Me.yot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(534, 166)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(41, 12)
        Me.Label47.TabIndex = 73
        Me.Label47.Text = "横定着"
        '
        'mh0
        '
        Me.mh0.Location = New System.Drawing.Point(110, 89)
        Me.mh0.Name = "mh0"
        Me.mh0.Size = New System.Drawing.Size(57, 19)
        Me.mh0.TabIndex = 50
        Me.mh0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tatd0
        '
        Me.tatd0.Location = New System.Drawing.Point(581, 136)
        Me.tatd0.Name = "tatd0"
        Me.tatd0.Size = New System.Drawing.Size(57, 19)
        Me.tatd0.TabIndex = 71
        Me.tatd0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tatd1
        '
        Me.tatd1.Location = New System.Drawing.Point(581, 318)
        Me.tatd1.Name = "tatd1"
        Me.tatd1.Size = New System.Drawing.Size(57, 19)
        Me.tatd1.TabIndex = 91
        Me.tatd1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mh1
        '
        Me.mh1.Location = New System.Drawing.Point(110, 271)
        Me.mh1.Name = "mh1"
        Me.mh1.Size = New System.Drawing.Size(57, 19)
        Me.mh1.TabIndex = 74
        Me.mh1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1_1
        '
        Me.Label1_1.AutoSize = True
        Me.Label1_1.Location = New System.Drawing.Point(42, 89)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.Size = New System.Drawing.Size(62, 12)
        Me.Label1_1.TabIndex = 51
        Me.Label1_1.Text = "●増打ち背"
        '
        'tatu0
        '
        Me.tatu0.Location = New System.Drawing.Point(522, 136)
        Me.tatu0.Name = "tatu0"
        Me.tatu0.Size = New System.Drawing.Size(57, 19)
        Me.tatu0.TabIndex = 70
        Me.tatu0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tatu1
        '
        Me.tatu1.Location = New System.Drawing.Point(522, 318)
        Me.tatu1.Name = "tatu1"
        Me.tatu1.Size = New System.Drawing.Size(57, 19)
        Me.tatu1.TabIndex = 90
        Me.tatu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(42, 271)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(62, 12)
        Me.Label57.TabIndex = 75
        Me.Label57.Text = "●増打ち背"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(581, 72)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(116, 12)
        Me.Label46.TabIndex = 69
        Me.Label46.Text = "かつﾌｰﾁﾝｸﾞ下端+余長"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(581, 254)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(116, 12)
        Me.Label49.TabIndex = 89
        Me.Label49.Text = "かつﾌｰﾁﾝｸﾞ下端+余長"
        '
        'ho1
        '
        Me.ho1.Location = New System.Drawing.Point(331, 271)
        Me.ho1.Name = "ho1"
        Me.ho1.Size = New System.Drawing.Size(61, 19)
        Me.ho1.TabIndex = 76
        Me.ho1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ho0
        '
        Me.ho0.Location = New System.Drawing.Point(331, 89)
        Me.ho0.Name = "ho0"
        Me.ho0.Size = New System.Drawing.Size(61, 19)
        Me.ho0.TabIndex = 53
        Me.ho0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hoty0
        '
        Me.hoty0.Location = New System.Drawing.Point(581, 89)
        Me.hoty0.Name = "hoty0"
        Me.hoty0.Size = New System.Drawing.Size(57, 19)
        Me.hoty0.TabIndex = 68
        Me.hoty0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hoty1
        '
        Me.hoty1.Location = New System.Drawing.Point(581, 271)
        Me.hoty1.Name = "hoty1"
        Me.hoty1.Size = New System.Drawing.Size(57, 19)
        Me.hoty1.TabIndex = 88
        Me.hoty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(173, 271)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(63, 12)
        Me.Label56.TabIndex = 77
        Me.Label56.Text = "以下の場合"
        '
        'Label1_2
        '
        Me.Label1_2.AutoSize = True
        Me.Label1_2.Location = New System.Drawing.Point(173, 89)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(63, 12)
        Me.Label1_2.TabIndex = 54
        Me.Label1_2.Text = "以下の場合"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(530, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "下定着"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(534, 254)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(41, 12)
        Me.Label50.TabIndex = 87
        Me.Label50.Text = "下定着"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(136, 254)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(31, 12)
        Me.Label55.TabIndex = 78
        Me.Label55.Text = "(mm)"
        '
        'Label1_3
        '
        Me.Label1_3.AutoSize = True
        Me.Label1_3.Location = New System.Drawing.Point(136, 72)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(31, 12)
        Me.Label1_3.TabIndex = 56
        Me.Label1_3.Text = "(mm)"
        '
        'hotd0
        '
        Me.hotd0.Location = New System.Drawing.Point(522, 89)
        Me.hotd0.Name = "hotd0"
        Me.hotd0.Size = New System.Drawing.Size(57, 19)
        Me.hotd0.TabIndex = 66
        Me.hotd0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hotd1
        '
        Me.hotd1.Location = New System.Drawing.Point(522, 271)
        Me.hotd1.Name = "hotd1"
        Me.hotd1.Size = New System.Drawing.Size(57, 19)
        Me.hotd1.TabIndex = 86
        Me.hotd1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(260, 271)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 12)
        Me.Label54.TabIndex = 79
        Me.Label54.Text = "端部補強筋"
        '
        'Label1_4
        '
        Me.Label1_4.AutoSize = True
        Me.Label1_4.Location = New System.Drawing.Point(260, 89)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.Size = New System.Drawing.Size(65, 12)
        Me.Label1_4.TabIndex = 57
        Me.Label1_4.Text = "端部補強筋"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(467, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "上定着"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(467, 254)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 12)
        Me.Label51.TabIndex = 85
        Me.Label51.Text = "上定着"
        '
        'ta1
        '
        Me.ta1.Location = New System.Drawing.Point(455, 318)
        Me.ta1.Name = "ta1"
        Me.ta1.Size = New System.Drawing.Size(61, 19)
        Me.ta1.TabIndex = 80
        Me.ta1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ta0
        '
        Me.ta0.Location = New System.Drawing.Point(455, 136)
        Me.ta0.Name = "ta0"
        Me.ta0.Size = New System.Drawing.Size(61, 19)
        Me.ta0.TabIndex = 60
        Me.ta0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hotu0
        '
        Me.hotu0.Location = New System.Drawing.Point(455, 89)
        Me.hotu0.Name = "hotu0"
        Me.hotu0.Size = New System.Drawing.Size(61, 19)
        Me.hotu0.TabIndex = 64
        Me.hotu0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hotu1
        '
        Me.hotu1.Location = New System.Drawing.Point(455, 271)
        Me.hotu1.Name = "hotu1"
        Me.hotu1.Size = New System.Drawing.Size(61, 19)
        Me.hotu1.TabIndex = 84
        Me.hotu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(272, 320)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(53, 12)
        Me.Label53.TabIndex = 81
        Me.Label53.Text = "縦補強筋"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(272, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "縦補強筋"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(272, 182)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "横補強筋"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(272, 367)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(53, 12)
        Me.Label52.TabIndex = 83
        Me.Label52.Text = "横補強筋"
        '
        'yo1
        '
        Me.yo1.Location = New System.Drawing.Point(455, 365)
        Me.yo1.Name = "yo1"
        Me.yo1.Size = New System.Drawing.Size(61, 19)
        Me.yo1.TabIndex = 82
        Me.yo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'yo0
        '
        Me.yo0.Location = New System.Drawing.Point(455, 183)
        Me.yo0.Name = "yo0"
        Me.yo0.Size = New System.Drawing.Size(61, 19)
        Me.yo0.TabIndex = 62
        Me.yo0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataGridView_Col)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(713, 581)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "柱計算条件"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridView_Col
        '
        Me.DataGridView_Col.AllowUserToAddRows = False
        Me.DataGridView_Col.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Col.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Column1})
        Me.DataGridView_Col.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Col.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView_Col.Name = "DataGridView_Col"
        Me.DataGridView_Col.RowHeadersWidth = 200
        Me.DataGridView_Col.RowTemplate.Height = 21
        Me.DataGridView_Col.Size = New System.Drawing.Size(707, 575)
        Me.DataGridView_Col.TabIndex = 955
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "条件(1)"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 120
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "条件(2)"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "条件(3)"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 120
        '
        'Column1
        '
        Me.Column1.HeaderText = "*****"
        Me.Column1.Name = "Column1"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.DataGridView_Gir)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(713, 581)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "梁計算条件"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'DataGridView_Gir
        '
        Me.DataGridView_Gir.AllowUserToAddRows = False
        Me.DataGridView_Gir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Gir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.DataGridView_Gir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Gir.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView_Gir.Name = "DataGridView_Gir"
        Me.DataGridView_Gir.RowHeadersWidth = 200
        Me.DataGridView_Gir.RowTemplate.Height = 21
        Me.DataGridView_Gir.Size = New System.Drawing.Size(707, 575)
        Me.DataGridView_Gir.TabIndex = 956
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "大梁"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "片持梁"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "小梁"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "*****"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.DataGridView_Slb)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(713, 581)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "ｽﾗﾌﾞ計算条件"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'DataGridView_Slb
        '
        Me.DataGridView_Slb.AllowUserToAddRows = False
        Me.DataGridView_Slb.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Slb.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        Me.DataGridView_Slb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Slb.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView_Slb.Name = "DataGridView_Slb"
        Me.DataGridView_Slb.RowHeadersWidth = 200
        Me.DataGridView_Slb.RowTemplate.Height = 21
        Me.DataGridView_Slb.Size = New System.Drawing.Size(707, 575)
        Me.DataGridView_Slb.TabIndex = 957
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "一般ｽﾗﾌﾞ"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "片持ｽﾗﾌﾞ"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "耐圧ｽﾗﾌﾞ"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "*****"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.DataGridView_Wpl)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(713, 581)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "壁計算条件"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'DataGridView_Wpl
        '
        Me.DataGridView_Wpl.AllowUserToAddRows = False
        Me.DataGridView_Wpl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Wpl.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18})
        Me.DataGridView_Wpl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Wpl.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView_Wpl.Name = "DataGridView_Wpl"
        Me.DataGridView_Wpl.RowHeadersWidth = 200
        Me.DataGridView_Wpl.RowTemplate.Height = 21
        Me.DataGridView_Wpl.Size = New System.Drawing.Size(707, 575)
        Me.DataGridView_Wpl.TabIndex = 956
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Combo_sou_wak)
        Me.TabPage7.Controls.Add(Me.Label36)
        Me.TabPage7.Controls.Add(Me.Label35)
        Me.TabPage7.Controls.Add(Me.Combo_sou_con)
        Me.TabPage7.Controls.Add(Me.Label34)
        Me.TabPage7.Controls.Add(Me.Label33)
        Me.TabPage7.Controls.Add(Me.Combo_Wak)
        Me.TabPage7.Controls.Add(Me.Label32)
        Me.TabPage7.Controls.Add(Me.Combo_Bar)
        Me.TabPage7.Controls.Add(Me.Label127)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(713, 581)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "共通"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Combo_sou_wak
        '
        Me.Combo_sou_wak.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sou_wak.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sou_wak.FormattingEnabled = True
        Me.Combo_sou_wak.Location = New System.Drawing.Point(117, 228)
        Me.Combo_sou_wak.Name = "Combo_sou_wak"
        Me.Combo_sou_wak.Size = New System.Drawing.Size(108, 20)
        Me.Combo_sou_wak.TabIndex = 146
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(73, 231)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(29, 12)
        Me.Label36.TabIndex = 145
        Me.Label36.Text = "型枠"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(42, 164)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(266, 12)
        Me.Label35.TabIndex = 144
        Me.Label35.Text = "RC自動計算の層毎の数量を総合まとめに出力します。"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_sou_con
        '
        Me.Combo_sou_con.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_sou_con.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_sou_con.FormattingEnabled = True
        Me.Combo_sou_con.Location = New System.Drawing.Point(117, 193)
        Me.Combo_sou_con.Name = "Combo_sou_con"
        Me.Combo_sou_con.Size = New System.Drawing.Size(108, 20)
        Me.Combo_sou_con.TabIndex = 143
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(67, 196)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(44, 12)
        Me.Label34.TabIndex = 142
        Me.Label34.Text = "ｺﾝｸﾘｰﾄ"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(42, 36)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(258, 12)
        Me.Label33.TabIndex = 141
        Me.Label33.Text = "解体積算など、まったく拾わない場合を想定しています"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Wak
        '
        Me.Combo_Wak.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Wak.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Wak.FormattingEnabled = True
        Me.Combo_Wak.Location = New System.Drawing.Point(117, 73)
        Me.Combo_Wak.Name = "Combo_Wak"
        Me.Combo_Wak.Size = New System.Drawing.Size(108, 20)
        Me.Combo_Wak.TabIndex = 140
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(73, 76)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(29, 12)
        Me.Label32.TabIndex = 139
        Me.Label32.Text = "型枠"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_Bar
        '
        Me.Combo_Bar.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo_Bar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Bar.FormattingEnabled = True
        Me.Combo_Bar.Location = New System.Drawing.Point(117, 108)
        Me.Combo_Bar.Name = "Combo_Bar"
        Me.Combo_Bar.Size = New System.Drawing.Size(108, 20)
        Me.Combo_Bar.TabIndex = 138
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.SystemColors.Control
        Me.Label127.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label127.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label127.Location = New System.Drawing.Point(73, 111)
        Me.Label127.Name = "Label127"
        Me.Label127.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label127.Size = New System.Drawing.Size(29, 12)
        Me.Label127.TabIndex = 137
        Me.Label127.Text = "鉄筋"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_mes
        '
        Me.Label_mes.AutoSize = True
        Me.Label_mes.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_mes.ForeColor = System.Drawing.Color.Blue
        Me.Label_mes.Location = New System.Drawing.Point(12, 12)
        Me.Label_mes.Name = "Label_mes"
        Me.Label_mes.Size = New System.Drawing.Size(40, 12)
        Me.Label_mes.TabIndex = 1
        Me.Label_mes.Text = "*****"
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
        Me.List_mas.Size = New System.Drawing.Size(165, 644)
        Me.List_mas.TabIndex = 351
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "一般壁"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "耐震壁"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "土圧壁"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "耐震･土圧壁のかつ条件"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Width = 150
        '
        'Form_Rc_Condition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 668)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Rc_Condition"
        Me.Text = "Form_Rc_Condition"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridView_Fnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGridView_Col, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.DataGridView_Gir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.DataGridView_Slb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.DataGridView_Wpl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
