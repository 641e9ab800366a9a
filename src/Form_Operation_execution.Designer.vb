Partial Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーでの変更は可能です。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Operation_execution))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem_Link = New System.Windows.Forms.ToolStripMenuItem
        Me.Link_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button_OperationGo = New System.Windows.Forms.Button
        Me.CheckBox_AllOperation = New System.Windows.Forms.CheckBox
        Me.CheckBox_Formfeed = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.CheckBox_c8 = New System.Windows.Forms.CheckBox
        Me.CheckBox_c7 = New System.Windows.Forms.CheckBox
        Me.CheckBox_c6 = New System.Windows.Forms.CheckBox
        Me.CheckBox_c5 = New System.Windows.Forms.CheckBox
        Me.CheckBox_c4 = New System.Windows.Forms.CheckBox
        Me.CheckBox_c3 = New System.Windows.Forms.CheckBox
        Me.CheckBox_c2 = New System.Windows.Forms.CheckBox
        Me.CheckBox_c1 = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox_Allpage = New System.Windows.Forms.GroupBox
        Me.CheckBox_Numbering_fsPage = New System.Windows.Forms.CheckBox
        Me.ComboBox_pageStyle = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckBox_Numbering_hyousi = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Numbering_topNo = New System.Windows.Forms.TextBox
        Me.CheckBox_Numbering = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.RadioButton_OutCsv = New System.Windows.Forms.RadioButton
        Me.RadioButton_OutScreen = New System.Windows.Forms.RadioButton
        Me.RadioButton_OutPrinter = New System.Windows.Forms.RadioButton
        Me.CheckBox_Formfeed_p = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button_OutputGo = New System.Windows.Forms.Button
        Me.ComboBox_MatomeKoj = New System.Windows.Forms.ComboBox
        Me.CheckBox_AllOutput = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox_p10 = New System.Windows.Forms.CheckBox
        Me.CheckBox_p9 = New System.Windows.Forms.CheckBox
        Me.CheckBox_p8 = New System.Windows.Forms.CheckBox
        Me.CheckBox_p7 = New System.Windows.Forms.CheckBox
        Me.CheckBox_p6 = New System.Windows.Forms.CheckBox
        Me.CheckBox_p5 = New System.Windows.Forms.CheckBox
        Me.CheckBox_p4 = New System.Windows.Forms.CheckBox
        Me.CheckBox_p3 = New System.Windows.Forms.CheckBox
        Me.CheckBox_p2 = New System.Windows.Forms.CheckBox
        Me.CheckBox_p1 = New System.Windows.Forms.CheckBox
        Me.CheckBox_p0 = New System.Windows.Forms.CheckBox
        Me.List_err = New System.Windows.Forms.ListBox
        Me.SplitContainer11 = New System.Windows.Forms.SplitContainer
        Me.Label_Operation = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer10 = New System.Windows.Forms.SplitContainer
        Me.ComboBox_sougou = New System.Windows.Forms.ComboBox
        Me.Label_Select = New System.Windows.Forms.Label
        Me.SplitContainer17 = New System.Windows.Forms.SplitContainer
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Button_kousyu = New System.Windows.Forms.Button
        Me.ComboBox_kousyu = New System.Windows.Forms.ComboBox
        Me.SplitContainer12 = New System.Windows.Forms.SplitContainer
        Me.Button_syobun = New System.Windows.Forms.Button
        Me.Button_dn = New System.Windows.Forms.Button
        Me.Button_up = New System.Windows.Forms.Button
        Me.Button_Sort = New System.Windows.Forms.Button
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.DataGridView11 = New System.Windows.Forms.DataGridView
        Me.Column11_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11_16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.CheckBox_uch_kousyu = New System.Windows.Forms.CheckBox
        Me.CheckBox_uch_comento = New System.Windows.Forms.CheckBox
        Me.Button_Output_csv = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboBox_kugiri_moj = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.uch_Dan = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.uch_Ret = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.ListBox_uch = New System.Windows.Forms.ListBox
        Me.SplitContainer13 = New System.Windows.Forms.SplitContainer
        Me.Label_uch_mes = New System.Windows.Forms.Label
        Me.DataGridView_uch = New System.Windows.Forms.DataGridView
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.SplitContainer14 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer16 = New System.Windows.Forms.SplitContainer
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.ComboBox_kugiri_moj2 = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.kei_Dan = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.kei_Ret = New System.Windows.Forms.TextBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.ListBox_kei = New System.Windows.Forms.ListBox
        Me.SplitContainer15 = New System.Windows.Forms.SplitContainer
        Me.Label_kei_mes = New System.Windows.Forms.Label
        Me.DataGridView_kei = New System.Windows.Forms.DataGridView
        Me.DataGridView_kei.AllowUserToAddRows = False
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.out_d = New System.Windows.Forms.TextBox
        Me.RadioButton02 = New System.Windows.Forms.RadioButton
        Me.RadioButton01 = New System.Windows.Forms.RadioButton
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.SplitContainer19 = New System.Windows.Forms.SplitContainer
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.SplitContainer18 = New System.Windows.Forms.SplitContainer
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label_mes = New System.Windows.Forms.Label
        Me.Button_Del_kek = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Del_Koj_Kbn = New System.Windows.Forms.TextBox
        Me.ComboBox_Del_kek = New System.Windows.Forms.ComboBox
        Me.List_Del_kek = New System.Windows.Forms.ListBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ComboBox_Hasseizai = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Hasseizai = New System.Windows.Forms.TextBox
        Me.CheckBox_hasseizai = New System.Windows.Forms.CheckBox
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckedListBox4 = New System.Windows.Forms.CheckedListBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CheckedListBox5 = New System.Windows.Forms.CheckedListBox
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.ContextMenuStrip11 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.空白行追加11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.計算行追加11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.行コピー11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.行貼付け11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.行削除11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip101 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.行削除100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox_Allpage.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer11.Panel1.SuspendLayout()
        Me.SplitContainer11.Panel2.SuspendLayout()
        Me.SplitContainer11.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer10.Panel1.SuspendLayout()
        Me.SplitContainer10.Panel2.SuspendLayout()
        Me.SplitContainer10.SuspendLayout()
        CType(Me.SplitContainer17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer17.Panel1.SuspendLayout()
        Me.SplitContainer17.Panel2.SuspendLayout()
        Me.SplitContainer17.SuspendLayout()
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer12.Panel1.SuspendLayout()
        Me.SplitContainer12.Panel2.SuspendLayout()
        Me.SplitContainer12.SuspendLayout()
        CType(Me.DataGridView11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer13.Panel1.SuspendLayout()
        Me.SplitContainer13.Panel2.SuspendLayout()
        Me.SplitContainer13.SuspendLayout()
        CType(Me.DataGridView_uch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer14.Panel1.SuspendLayout()
        Me.SplitContainer14.Panel2.SuspendLayout()
        Me.SplitContainer14.SuspendLayout()
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer16.Panel1.SuspendLayout()
        Me.SplitContainer16.Panel2.SuspendLayout()
        Me.SplitContainer16.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer15.Panel1.SuspendLayout()
        Me.SplitContainer15.Panel2.SuspendLayout()
        Me.SplitContainer15.SuspendLayout()
        CType(Me.DataGridView_kei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.SplitContainer19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer19.Panel1.SuspendLayout()
        Me.SplitContainer19.Panel2.SuspendLayout()
        Me.SplitContainer19.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.SplitContainer18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer18.Panel1.SuspendLayout()
        Me.SplitContainer18.Panel2.SuspendLayout()
        Me.SplitContainer18.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ContextMenuStrip11.SuspendLayout()
        Me.ContextMenuStrip101.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Link})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1163, 24)
        Me.MenuStrip1.TabIndex = 324
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem_Link
        '
        Me.ToolStripMenuItem_Link.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Link_ToolStripMenuItem, Me.ToolStripMenuItem6})
        Me.ToolStripMenuItem_Link.Name = "ToolStripMenuItem_Link"
        Me.ToolStripMenuItem_Link.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripMenuItem_Link.Text = "*****"
        '
        'Link_ToolStripMenuItem
        '
        Me.Link_ToolStripMenuItem.Name = "Link_ToolStripMenuItem"
        Me.Link_ToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.Link_ToolStripMenuItem.Text = "*****"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(96, 6)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1163, 787)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1155, 761)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "● 演算／出力処理　"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer11)
        Me.SplitContainer2.Size = New System.Drawing.Size(1149, 755)
        Me.SplitContainer2.SplitterDistance = 726
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.List_err)
        Me.SplitContainer3.Size = New System.Drawing.Size(1149, 726)
        Me.SplitContainer3.SplitterDistance = 564
        Me.SplitContainer3.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox5)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(564, 726)
        Me.SplitContainer1.SplitterDistance = 258
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_OperationGo)
        Me.GroupBox2.Controls.Add(Me.CheckBox_AllOperation)
        Me.GroupBox2.Controls.Add(Me.CheckBox_Formfeed)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox2.Location = New System.Drawing.Point(193, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(371, 258)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Button_OperationGo
        '
        Me.Button_OperationGo.Location = New System.Drawing.Point(27, 107)
        Me.Button_OperationGo.Name = "Button_OperationGo"
        Me.Button_OperationGo.Size = New System.Drawing.Size(170, 29)
        Me.Button_OperationGo.TabIndex = 6
        Me.Button_OperationGo.Text = "☑項目の演算開始"
        Me.Button_OperationGo.UseVisualStyleBackColor = True
        '
        'CheckBox_AllOperation
        '
        Me.CheckBox_AllOperation.AutoSize = True
        Me.CheckBox_AllOperation.Location = New System.Drawing.Point(28, 29)
        Me.CheckBox_AllOperation.Name = "CheckBox_AllOperation"
        Me.CheckBox_AllOperation.Size = New System.Drawing.Size(160, 16)
        Me.CheckBox_AllOperation.TabIndex = 5
        Me.CheckBox_AllOperation.Text = "全ての項目を指定（※推奨）"
        Me.CheckBox_AllOperation.UseVisualStyleBackColor = True
        '
        'CheckBox_Formfeed
        '
        Me.CheckBox_Formfeed.AutoSize = True
        Me.CheckBox_Formfeed.Location = New System.Drawing.Point(27, 60)
        Me.CheckBox_Formfeed.Name = "CheckBox_Formfeed"
        Me.CheckBox_Formfeed.Size = New System.Drawing.Size(180, 16)
        Me.CheckBox_Formfeed.TabIndex = 7
        Me.CheckBox_Formfeed.Text = "改ﾍﾟｰｼﾞしない（総合まとめ以外）"
        Me.CheckBox_Formfeed.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.CheckBox_c8)
        Me.GroupBox5.Controls.Add(Me.CheckBox_c7)
        Me.GroupBox5.Controls.Add(Me.CheckBox_c6)
        Me.GroupBox5.Controls.Add(Me.CheckBox_c5)
        Me.GroupBox5.Controls.Add(Me.CheckBox_c4)
        Me.GroupBox5.Controls.Add(Me.CheckBox_c3)
        Me.GroupBox5.Controls.Add(Me.CheckBox_c2)
        Me.GroupBox5.Controls.Add(Me.CheckBox_c1)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(182, 258)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "●演算の指定"
        '
        'CheckBox_c8
        '
        Me.CheckBox_c8.AutoSize = True
        Me.CheckBox_c8.Location = New System.Drawing.Point(27, 196)
        Me.CheckBox_c8.Name = "CheckBox_c8"
        Me.CheckBox_c8.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_c8.TabIndex = 7
        Me.CheckBox_c8.Text = "CheckBox8"
        Me.CheckBox_c8.UseVisualStyleBackColor = True
        '
        'CheckBox_c7
        '
        Me.CheckBox_c7.AutoSize = True
        Me.CheckBox_c7.Location = New System.Drawing.Point(27, 174)
        Me.CheckBox_c7.Name = "CheckBox_c7"
        Me.CheckBox_c7.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_c7.TabIndex = 6
        Me.CheckBox_c7.Text = "CheckBox7"
        Me.CheckBox_c7.UseVisualStyleBackColor = True
        '
        'CheckBox_c6
        '
        Me.CheckBox_c6.AutoSize = True
        Me.CheckBox_c6.Location = New System.Drawing.Point(27, 152)
        Me.CheckBox_c6.Name = "CheckBox_c6"
        Me.CheckBox_c6.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_c6.TabIndex = 5
        Me.CheckBox_c6.Text = "CheckBox6"
        Me.CheckBox_c6.UseVisualStyleBackColor = True
        '
        'CheckBox_c5
        '
        Me.CheckBox_c5.AutoSize = True
        Me.CheckBox_c5.Location = New System.Drawing.Point(27, 130)
        Me.CheckBox_c5.Name = "CheckBox_c5"
        Me.CheckBox_c5.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_c5.TabIndex = 4
        Me.CheckBox_c5.Text = "CheckBox5"
        Me.CheckBox_c5.UseVisualStyleBackColor = True
        '
        'CheckBox_c4
        '
        Me.CheckBox_c4.AutoSize = True
        Me.CheckBox_c4.Location = New System.Drawing.Point(27, 108)
        Me.CheckBox_c4.Name = "CheckBox_c4"
        Me.CheckBox_c4.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_c4.TabIndex = 3
        Me.CheckBox_c4.Text = "CheckBox4"
        Me.CheckBox_c4.UseVisualStyleBackColor = True
        '
        'CheckBox_c3
        '
        Me.CheckBox_c3.AutoSize = True
        Me.CheckBox_c3.Location = New System.Drawing.Point(27, 86)
        Me.CheckBox_c3.Name = "CheckBox_c3"
        Me.CheckBox_c3.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_c3.TabIndex = 2
        Me.CheckBox_c3.Text = "CheckBox3"
        Me.CheckBox_c3.UseVisualStyleBackColor = True
        '
        'CheckBox_c2
        '
        Me.CheckBox_c2.AutoSize = True
        Me.CheckBox_c2.Location = New System.Drawing.Point(27, 51)
        Me.CheckBox_c2.Name = "CheckBox_c2"
        Me.CheckBox_c2.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_c2.TabIndex = 1
        Me.CheckBox_c2.Text = "CheckBox2"
        Me.CheckBox_c2.UseVisualStyleBackColor = True
        '
        'CheckBox_c1
        '
        Me.CheckBox_c1.AutoSize = True
        Me.CheckBox_c1.Location = New System.Drawing.Point(27, 29)
        Me.CheckBox_c1.Name = "CheckBox_c1"
        Me.CheckBox_c1.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_c1.TabIndex = 0
        Me.CheckBox_c1.Text = "CheckBox1"
        Me.CheckBox_c1.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox_Allpage)
        Me.GroupBox8.Controls.Add(Me.GroupBox6)
        Me.GroupBox8.Controls.Add(Me.CheckBox_Formfeed_p)
        Me.GroupBox8.Controls.Add(Me.Label1)
        Me.GroupBox8.Controls.Add(Me.Button_OutputGo)
        Me.GroupBox8.Controls.Add(Me.ComboBox_MatomeKoj)
        Me.GroupBox8.Controls.Add(Me.CheckBox_AllOutput)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox8.Location = New System.Drawing.Point(193, 0)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(371, 464)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        '
        'GroupBox_Allpage
        '
        Me.GroupBox_Allpage.Controls.Add(Me.CheckBox_Numbering_fsPage)
        Me.GroupBox_Allpage.Controls.Add(Me.ComboBox_pageStyle)
        Me.GroupBox_Allpage.Controls.Add(Me.Label4)
        Me.GroupBox_Allpage.Controls.Add(Me.CheckBox_Numbering_hyousi)
        Me.GroupBox_Allpage.Controls.Add(Me.Label3)
        Me.GroupBox_Allpage.Controls.Add(Me.Numbering_topNo)
        Me.GroupBox_Allpage.Controls.Add(Me.CheckBox_Numbering)
        Me.GroupBox_Allpage.Enabled = False
        Me.GroupBox_Allpage.Location = New System.Drawing.Point(23, 279)
        Me.GroupBox_Allpage.Name = "GroupBox_Allpage"
        Me.GroupBox_Allpage.Size = New System.Drawing.Size(247, 179)
        Me.GroupBox_Allpage.TabIndex = 21
        Me.GroupBox_Allpage.TabStop = False
        Me.GroupBox_Allpage.Text = "通しページ出力　（プリンタ出力のみ）"
        '
        'CheckBox_Numbering_fsPage
        '
        Me.CheckBox_Numbering_fsPage.AutoSize = True
        Me.CheckBox_Numbering_fsPage.Enabled = False
        Me.CheckBox_Numbering_fsPage.Location = New System.Drawing.Point(41, 85)
        Me.CheckBox_Numbering_fsPage.Name = "CheckBox_Numbering_fsPage"
        Me.CheckBox_Numbering_fsPage.Size = New System.Drawing.Size(150, 16)
        Me.CheckBox_Numbering_fsPage.TabIndex = 7
        Me.CheckBox_Numbering_fsPage.Text = "1枚目は番号を出力しない"
        Me.CheckBox_Numbering_fsPage.UseVisualStyleBackColor = True
        '
        'ComboBox_pageStyle
        '
        Me.ComboBox_pageStyle.Enabled = False
        Me.ComboBox_pageStyle.FormattingEnabled = True
        Me.ComboBox_pageStyle.Location = New System.Drawing.Point(133, 145)
        Me.ComboBox_pageStyle.Name = "ComboBox_pageStyle"
        Me.ComboBox_pageStyle.Size = New System.Drawing.Size(81, 20)
        Me.ComboBox_pageStyle.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "ページ番号の飾り"
        '
        'CheckBox_Numbering_hyousi
        '
        Me.CheckBox_Numbering_hyousi.AutoSize = True
        Me.CheckBox_Numbering_hyousi.Checked = True
        Me.CheckBox_Numbering_hyousi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Numbering_hyousi.Enabled = False
        Me.CheckBox_Numbering_hyousi.Location = New System.Drawing.Point(41, 58)
        Me.CheckBox_Numbering_hyousi.Name = "CheckBox_Numbering_hyousi"
        Me.CheckBox_Numbering_hyousi.Size = New System.Drawing.Size(153, 16)
        Me.CheckBox_Numbering_hyousi.TabIndex = 3
        Me.CheckBox_Numbering_hyousi.Text = "表紙には番号を出力しない"
        Me.CheckBox_Numbering_hyousi.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "先頭のページ番号"
        '
        'Numbering_topNo
        '
        Me.Numbering_topNo.Enabled = False
        Me.Numbering_topNo.Location = New System.Drawing.Point(133, 120)
        Me.Numbering_topNo.Name = "Numbering_topNo"
        Me.Numbering_topNo.Size = New System.Drawing.Size(59, 19)
        Me.Numbering_topNo.TabIndex = 1
        Me.Numbering_topNo.Text = "1"
        Me.Numbering_topNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox_Numbering
        '
        Me.CheckBox_Numbering.AutoSize = True
        Me.CheckBox_Numbering.Checked = True
        Me.CheckBox_Numbering.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Numbering.Location = New System.Drawing.Point(16, 26)
        Me.CheckBox_Numbering.Name = "CheckBox_Numbering"
        Me.CheckBox_Numbering.Size = New System.Drawing.Size(121, 16)
        Me.CheckBox_Numbering.TabIndex = 0
        Me.CheckBox_Numbering.Text = "通し番号を出力する"
        Me.CheckBox_Numbering.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.RadioButton_OutCsv)
        Me.GroupBox6.Controls.Add(Me.RadioButton_OutScreen)
        Me.GroupBox6.Controls.Add(Me.RadioButton_OutPrinter)
        Me.GroupBox6.Location = New System.Drawing.Point(16, 18)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(306, 62)
        Me.GroupBox6.TabIndex = 20
        Me.GroupBox6.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(88, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(196, 12)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "※csvは計算書のみ、かつRC鉄骨を除く"
        '
        'RadioButton_OutCsv
        '
        Me.RadioButton_OutCsv.AutoSize = True
        Me.RadioButton_OutCsv.Location = New System.Drawing.Point(200, 14)
        Me.RadioButton_OutCsv.Name = "RadioButton_OutCsv"
        Me.RadioButton_OutCsv.Size = New System.Drawing.Size(69, 16)
        Me.RadioButton_OutCsv.TabIndex = 15
        Me.RadioButton_OutCsv.Text = "csv 出力"
        Me.RadioButton_OutCsv.UseVisualStyleBackColor = True
        '
        'RadioButton_OutScreen
        '
        Me.RadioButton_OutScreen.AutoSize = True
        Me.RadioButton_OutScreen.Location = New System.Drawing.Point(13, 15)
        Me.RadioButton_OutScreen.Name = "RadioButton_OutScreen"
        Me.RadioButton_OutScreen.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton_OutScreen.TabIndex = 13
        Me.RadioButton_OutScreen.Text = "画面出力"
        Me.RadioButton_OutScreen.UseVisualStyleBackColor = True
        '
        'RadioButton_OutPrinter
        '
        Me.RadioButton_OutPrinter.AutoSize = True
        Me.RadioButton_OutPrinter.Location = New System.Drawing.Point(102, 15)
        Me.RadioButton_OutPrinter.Name = "RadioButton_OutPrinter"
        Me.RadioButton_OutPrinter.Size = New System.Drawing.Size(80, 16)
        Me.RadioButton_OutPrinter.TabIndex = 14
        Me.RadioButton_OutPrinter.Text = "プリンタ出力"
        Me.RadioButton_OutPrinter.UseVisualStyleBackColor = True
        '
        'CheckBox_Formfeed_p
        '
        Me.CheckBox_Formfeed_p.AutoSize = True
        Me.CheckBox_Formfeed_p.Location = New System.Drawing.Point(26, 178)
        Me.CheckBox_Formfeed_p.Name = "CheckBox_Formfeed_p"
        Me.CheckBox_Formfeed_p.Size = New System.Drawing.Size(177, 16)
        Me.CheckBox_Formfeed_p.TabIndex = 19
        Me.CheckBox_Formfeed_p.Text = "改ﾍﾟｰｼﾞしない（総合まとめのみ）"
        Me.CheckBox_Formfeed_p.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "工事区分指定"
        '
        'Button_OutputGo
        '
        Me.Button_OutputGo.Location = New System.Drawing.Point(26, 217)
        Me.Button_OutputGo.Name = "Button_OutputGo"
        Me.Button_OutputGo.Size = New System.Drawing.Size(177, 29)
        Me.Button_OutputGo.TabIndex = 17
        Me.Button_OutputGo.Text = "☑項目の出力開始"
        Me.Button_OutputGo.UseVisualStyleBackColor = True
        '
        'ComboBox_MatomeKoj
        '
        Me.ComboBox_MatomeKoj.FormattingEnabled = True
        Me.ComboBox_MatomeKoj.Location = New System.Drawing.Point(23, 116)
        Me.ComboBox_MatomeKoj.Name = "ComboBox_MatomeKoj"
        Me.ComboBox_MatomeKoj.Size = New System.Drawing.Size(177, 20)
        Me.ComboBox_MatomeKoj.TabIndex = 15
        '
        'CheckBox_AllOutput
        '
        Me.CheckBox_AllOutput.AutoSize = True
        Me.CheckBox_AllOutput.Location = New System.Drawing.Point(26, 151)
        Me.CheckBox_AllOutput.Name = "CheckBox_AllOutput"
        Me.CheckBox_AllOutput.Size = New System.Drawing.Size(112, 16)
        Me.CheckBox_AllOutput.TabIndex = 18
        Me.CheckBox_AllOutput.Text = "全ての項目を指定"
        Me.CheckBox_AllOutput.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox_p10)
        Me.GroupBox1.Controls.Add(Me.CheckBox_p9)
        Me.GroupBox1.Controls.Add(Me.CheckBox_p8)
        Me.GroupBox1.Controls.Add(Me.CheckBox_p7)
        Me.GroupBox1.Controls.Add(Me.CheckBox_p6)
        Me.GroupBox1.Controls.Add(Me.CheckBox_p5)
        Me.GroupBox1.Controls.Add(Me.CheckBox_p4)
        Me.GroupBox1.Controls.Add(Me.CheckBox_p3)
        Me.GroupBox1.Controls.Add(Me.CheckBox_p2)
        Me.GroupBox1.Controls.Add(Me.CheckBox_p1)
        Me.GroupBox1.Controls.Add(Me.CheckBox_p0)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(182, 464)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "●出力の指定"
        '
        'CheckBox_p10
        '
        Me.CheckBox_p10.AutoSize = True
        Me.CheckBox_p10.Location = New System.Drawing.Point(27, 264)
        Me.CheckBox_p10.Name = "CheckBox_p10"
        Me.CheckBox_p10.Size = New System.Drawing.Size(88, 16)
        Me.CheckBox_p10.TabIndex = 19
        Me.CheckBox_p10.Text = "CheckBox10"
        Me.CheckBox_p10.UseVisualStyleBackColor = True
        '
        'CheckBox_p9
        '
        Me.CheckBox_p9.AutoSize = True
        Me.CheckBox_p9.Location = New System.Drawing.Point(27, 242)
        Me.CheckBox_p9.Name = "CheckBox_p9"
        Me.CheckBox_p9.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_p9.TabIndex = 18
        Me.CheckBox_p9.Text = "CheckBox9"
        Me.CheckBox_p9.UseVisualStyleBackColor = True
        '
        'CheckBox_p8
        '
        Me.CheckBox_p8.AutoSize = True
        Me.CheckBox_p8.Location = New System.Drawing.Point(27, 220)
        Me.CheckBox_p8.Name = "CheckBox_p8"
        Me.CheckBox_p8.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_p8.TabIndex = 17
        Me.CheckBox_p8.Text = "CheckBox8"
        Me.CheckBox_p8.UseVisualStyleBackColor = True
        '
        'CheckBox_p7
        '
        Me.CheckBox_p7.AutoSize = True
        Me.CheckBox_p7.Location = New System.Drawing.Point(27, 198)
        Me.CheckBox_p7.Name = "CheckBox_p7"
        Me.CheckBox_p7.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_p7.TabIndex = 16
        Me.CheckBox_p7.Text = "CheckBox7"
        Me.CheckBox_p7.UseVisualStyleBackColor = True
        '
        'CheckBox_p6
        '
        Me.CheckBox_p6.AutoSize = True
        Me.CheckBox_p6.Location = New System.Drawing.Point(27, 176)
        Me.CheckBox_p6.Name = "CheckBox_p6"
        Me.CheckBox_p6.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_p6.TabIndex = 15
        Me.CheckBox_p6.Text = "CheckBox6"
        Me.CheckBox_p6.UseVisualStyleBackColor = True
        '
        'CheckBox_p5
        '
        Me.CheckBox_p5.AutoSize = True
        Me.CheckBox_p5.Location = New System.Drawing.Point(27, 154)
        Me.CheckBox_p5.Name = "CheckBox_p5"
        Me.CheckBox_p5.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_p5.TabIndex = 14
        Me.CheckBox_p5.Text = "CheckBox5"
        Me.CheckBox_p5.UseVisualStyleBackColor = True
        '
        'CheckBox_p4
        '
        Me.CheckBox_p4.AutoSize = True
        Me.CheckBox_p4.Location = New System.Drawing.Point(27, 132)
        Me.CheckBox_p4.Name = "CheckBox_p4"
        Me.CheckBox_p4.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_p4.TabIndex = 13
        Me.CheckBox_p4.Text = "CheckBox4"
        Me.CheckBox_p4.UseVisualStyleBackColor = True
        '
        'CheckBox_p3
        '
        Me.CheckBox_p3.AutoSize = True
        Me.CheckBox_p3.Location = New System.Drawing.Point(27, 110)
        Me.CheckBox_p3.Name = "CheckBox_p3"
        Me.CheckBox_p3.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_p3.TabIndex = 12
        Me.CheckBox_p3.Text = "CheckBox3"
        Me.CheckBox_p3.UseVisualStyleBackColor = True
        '
        'CheckBox_p2
        '
        Me.CheckBox_p2.AutoSize = True
        Me.CheckBox_p2.Location = New System.Drawing.Point(27, 88)
        Me.CheckBox_p2.Name = "CheckBox_p2"
        Me.CheckBox_p2.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_p2.TabIndex = 11
        Me.CheckBox_p2.Text = "CheckBox2"
        Me.CheckBox_p2.UseVisualStyleBackColor = True
        '
        'CheckBox_p1
        '
        Me.CheckBox_p1.AutoSize = True
        Me.CheckBox_p1.Location = New System.Drawing.Point(27, 67)
        Me.CheckBox_p1.Name = "CheckBox_p1"
        Me.CheckBox_p1.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_p1.TabIndex = 10
        Me.CheckBox_p1.Text = "CheckBox1"
        Me.CheckBox_p1.UseVisualStyleBackColor = True
        '
        'CheckBox_p0
        '
        Me.CheckBox_p0.AutoSize = True
        Me.CheckBox_p0.Location = New System.Drawing.Point(16, 33)
        Me.CheckBox_p0.Name = "CheckBox_p0"
        Me.CheckBox_p0.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox_p0.TabIndex = 9
        Me.CheckBox_p0.Text = "CheckBox0"
        Me.CheckBox_p0.UseVisualStyleBackColor = True
        '
        'List_err
        '
        Me.List_err.BackColor = System.Drawing.SystemColors.Window
        Me.List_err.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_err.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List_err.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_err.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_err.ItemHeight = 12
        Me.List_err.Location = New System.Drawing.Point(0, 0)
        Me.List_err.Name = "List_err"
        Me.List_err.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_err.Size = New System.Drawing.Size(581, 726)
        Me.List_err.TabIndex = 349
        '
        'SplitContainer11
        '
        Me.SplitContainer11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer11.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer11.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer11.Name = "SplitContainer11"
        '
        'SplitContainer11.Panel1
        '
        Me.SplitContainer11.Panel1.Controls.Add(Me.Label_Operation)
        '
        'SplitContainer11.Panel2
        '
        Me.SplitContainer11.Panel2.Controls.Add(Me.ProgressBar1)
        Me.SplitContainer11.Size = New System.Drawing.Size(1149, 25)
        Me.SplitContainer11.SplitterDistance = 329
        Me.SplitContainer11.TabIndex = 0
        '
        'Label_Operation
        '
        Me.Label_Operation.AutoSize = True
        Me.Label_Operation.Location = New System.Drawing.Point(5, 8)
        Me.Label_Operation.Name = "Label_Operation"
        Me.Label_Operation.Size = New System.Drawing.Size(35, 12)
        Me.Label_Operation.TabIndex = 0
        Me.Label_Operation.Text = "*****"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(816, 25)
        Me.ProgressBar1.TabIndex = 6
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1155, 761)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "● 総合まとめ編集"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer5.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.SplitContainer6)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.DataGridView11)
        Me.SplitContainer5.Size = New System.Drawing.Size(1149, 755)
        Me.SplitContainer5.SplitterDistance = 159
        Me.SplitContainer5.TabIndex = 0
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
        Me.SplitContainer6.Panel1.Controls.Add(Me.SplitContainer10)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.SplitContainer12)
        Me.SplitContainer6.Size = New System.Drawing.Size(159, 755)
        Me.SplitContainer6.SplitterDistance = 384
        Me.SplitContainer6.TabIndex = 0
        '
        'SplitContainer10
        '
        Me.SplitContainer10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer10.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer10.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer10.Name = "SplitContainer10"
        Me.SplitContainer10.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.ComboBox_sougou)
        Me.SplitContainer10.Panel1.Controls.Add(Me.Label_Select)
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.SplitContainer17)
        Me.SplitContainer10.Size = New System.Drawing.Size(159, 384)
        Me.SplitContainer10.SplitterDistance = 46
        Me.SplitContainer10.TabIndex = 0
        '
        'ComboBox_sougou
        '
        Me.ComboBox_sougou.FormattingEnabled = True
        Me.ComboBox_sougou.Location = New System.Drawing.Point(0, 3)
        Me.ComboBox_sougou.Name = "ComboBox_sougou"
        Me.ComboBox_sougou.Size = New System.Drawing.Size(156, 20)
        Me.ComboBox_sougou.TabIndex = 10
        '
        'Label_Select
        '
        Me.Label_Select.AutoSize = True
        Me.Label_Select.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Select.Location = New System.Drawing.Point(5, 26)
        Me.Label_Select.Name = "Label_Select"
        Me.Label_Select.Size = New System.Drawing.Size(51, 14)
        Me.Label_Select.TabIndex = 0
        Me.Label_Select.Text = "           "
        '
        'SplitContainer17
        '
        Me.SplitContainer17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer17.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer17.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer17.Name = "SplitContainer17"
        Me.SplitContainer17.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer17.Panel1
        '
        Me.SplitContainer17.Panel1.Controls.Add(Me.ListBox1)
        '
        'SplitContainer17.Panel2
        '
        Me.SplitContainer17.Panel2.Controls.Add(Me.Button_kousyu)
        Me.SplitContainer17.Panel2.Controls.Add(Me.ComboBox_kousyu)
        Me.SplitContainer17.Size = New System.Drawing.Size(159, 334)
        Me.SplitContainer17.SplitterDistance = 279
        Me.SplitContainer17.TabIndex = 351
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ListBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(0, 0)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListBox1.Size = New System.Drawing.Size(159, 279)
        Me.ListBox1.TabIndex = 350
        '
        'Button_kousyu
        '
        Me.Button_kousyu.Location = New System.Drawing.Point(5, 26)
        Me.Button_kousyu.Name = "Button_kousyu"
        Me.Button_kousyu.Size = New System.Drawing.Size(151, 22)
        Me.Button_kousyu.TabIndex = 12
        Me.Button_kousyu.Text = "★工種追加"
        Me.Button_kousyu.UseVisualStyleBackColor = True
        '
        'ComboBox_kousyu
        '
        Me.ComboBox_kousyu.FormattingEnabled = True
        Me.ComboBox_kousyu.Location = New System.Drawing.Point(5, 3)
        Me.ComboBox_kousyu.Name = "ComboBox_kousyu"
        Me.ComboBox_kousyu.Size = New System.Drawing.Size(151, 20)
        Me.ComboBox_kousyu.TabIndex = 11
        '
        'SplitContainer12
        '
        Me.SplitContainer12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer12.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer12.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer12.Name = "SplitContainer12"
        Me.SplitContainer12.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer12.Panel1
        '
        Me.SplitContainer12.Panel1.Controls.Add(Me.Button_syobun)
        Me.SplitContainer12.Panel1.Controls.Add(Me.Button_dn)
        Me.SplitContainer12.Panel1.Controls.Add(Me.Button_up)
        Me.SplitContainer12.Panel1.Controls.Add(Me.Button_Sort)
        '
        'SplitContainer12.Panel2
        '
        Me.SplitContainer12.Panel2.Controls.Add(Me.ListBox2)
        Me.SplitContainer12.Size = New System.Drawing.Size(159, 367)
        Me.SplitContainer12.SplitterDistance = 100
        Me.SplitContainer12.TabIndex = 0
        '
        'Button_syobun
        '
        Me.Button_syobun.Location = New System.Drawing.Point(0, 75)
        Me.Button_syobun.Name = "Button_syobun"
        Me.Button_syobun.Size = New System.Drawing.Size(93, 22)
        Me.Button_syobun.TabIndex = 3
        Me.Button_syobun.Text = "処分費作成"
        Me.Button_syobun.UseVisualStyleBackColor = True
        '
        'Button_dn
        '
        Me.Button_dn.Location = New System.Drawing.Point(99, 57)
        Me.Button_dn.Name = "Button_dn"
        Me.Button_dn.Size = New System.Drawing.Size(57, 40)
        Me.Button_dn.TabIndex = 1
        Me.Button_dn.Text = "▼"
        Me.Button_dn.UseVisualStyleBackColor = True
        '
        'Button_up
        '
        Me.Button_up.Location = New System.Drawing.Point(99, 3)
        Me.Button_up.Name = "Button_up"
        Me.Button_up.Size = New System.Drawing.Size(57, 48)
        Me.Button_up.TabIndex = 0
        Me.Button_up.Text = "▲"
        Me.Button_up.UseVisualStyleBackColor = True
        '
        'Button_Sort
        '
        Me.Button_Sort.Location = New System.Drawing.Point(0, 3)
        Me.Button_Sort.Name = "Button_Sort"
        Me.Button_Sort.Size = New System.Drawing.Size(93, 66)
        Me.Button_Sort.TabIndex = 2
        Me.Button_Sort.Text = "Sort更新"
        Me.Button_Sort.UseVisualStyleBackColor = True
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.SystemColors.Window
        Me.ListBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(0, 0)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListBox2.Size = New System.Drawing.Size(159, 263)
        Me.ListBox2.TabIndex = 351
        '
        'DataGridView11
        '
        Me.DataGridView11.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView11.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column11_1, Me.Column11_2, Me.Column11_3, Me.Column11_4, Me.Column11_5, Me.Column11_6, Me.Column11_7, Me.Column11_8, Me.Column11_9, Me.Column11_10, Me.Column11_11, Me.Column11_12, Me.Column11_13, Me.Column11_14, Me.Column11_15, Me.Column11_16})
        Me.DataGridView11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView11.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView11.Name = "DataGridView11"
        Me.DataGridView11.RowHeadersWidth = 40
        Me.DataGridView11.RowTemplate.Height = 21
        Me.DataGridView11.Size = New System.Drawing.Size(986, 755)
        Me.DataGridView11.TabIndex = 950
        '
        'Column11_1
        '
        Me.Column11_1.HeaderText = "まとめ"
        Me.Column11_1.Name = "Column11_1"
        Me.Column11_1.Width = 60
        '
        'Column11_2
        '
        Me.Column11_2.HeaderText = "項目"
        Me.Column11_2.Name = "Column11_2"
        Me.Column11_2.Width = 200
        '
        'Column11_3
        '
        Me.Column11_3.HeaderText = "摘要"
        Me.Column11_3.Name = "Column11_3"
        Me.Column11_3.Width = 250
        '
        'Column11_4
        '
        Me.Column11_4.HeaderText = "内訳数量(#)"
        Me.Column11_4.Name = "Column11_4"
        Me.Column11_4.Width = 75
        '
        'Column11_5
        '
        Me.Column11_5.HeaderText = "単位"
        Me.Column11_5.Name = "Column11_5"
        Me.Column11_5.Width = 50
        '
        'Column11_6
        '
        Me.Column11_6.HeaderText = "合計(%)"
        Me.Column11_6.Name = "Column11_6"
        Me.Column11_6.Width = 70
        '
        'Column11_7
        '
        Me.Column11_7.HeaderText = "区分"
        Me.Column11_7.Name = "Column11_7"
        Me.Column11_7.Width = 50
        '
        'Column11_8
        '
        Me.Column11_8.HeaderText = "部位(式)"
        Me.Column11_8.Name = "Column11_8"
        Me.Column11_8.Width = 120
        '
        'Column11_9
        '
        Me.Column11_9.HeaderText = "数量($)"
        Me.Column11_9.Name = "Column11_9"
        Me.Column11_9.Width = 70
        '
        'Column11_10
        '
        Me.Column11_10.HeaderText = "変数(5ﾓｼﾞ)"
        Me.Column11_10.Name = "Column11_10"
        Me.Column11_10.Width = 70
        '
        'Column11_11
        '
        Me.Column11_11.HeaderText = "内訳桁"
        Me.Column11_11.Name = "Column11_11"
        Me.Column11_11.Width = 50
        '
        'Column11_12
        '
        Me.Column11_12.HeaderText = "ﾒﾓ"
        Me.Column11_12.Name = "Column11_12"
        '
        'Column11_13
        '
        Me.Column11_13.HeaderText = "項目ｵﾘｼﾞﾅﾙ"
        Me.Column11_13.Name = "Column11_13"
        '
        'Column11_14
        '
        Me.Column11_14.HeaderText = "摘要ｵﾘｼﾞﾅﾙ"
        Me.Column11_14.Name = "Column11_14"
        '
        'Column11_15
        '
        Me.Column11_15.HeaderText = "単位ｵﾘｼﾞﾅﾙ"
        Me.Column11_15.Name = "Column11_15"
        Me.Column11_15.Width = 50
        '
        'Column11_16
        '
        Me.Column11_16.HeaderText = "桁ｵﾘｼﾞﾅﾙ"
        Me.Column11_16.Name = "Column11_16"
        Me.Column11_16.Width = 50
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.SplitContainer4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1155, 761)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "● 内訳書テキスト出力"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.SplitContainer9)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer13)
        Me.SplitContainer4.Size = New System.Drawing.Size(1149, 755)
        Me.SplitContainer4.SplitterDistance = 301
        Me.SplitContainer4.TabIndex = 0
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer9.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer9.Name = "SplitContainer9"
        Me.SplitContainer9.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Me.GroupBox7)
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.GroupBox9)
        Me.SplitContainer9.Size = New System.Drawing.Size(301, 755)
        Me.SplitContainer9.SplitterDistance = 328
        Me.SplitContainer9.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CheckBox_uch_kousyu)
        Me.GroupBox7.Controls.Add(Me.CheckBox_uch_comento)
        Me.GroupBox7.Controls.Add(Me.Button_Output_csv)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.ComboBox_kugiri_moj)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.uch_Dan)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.uch_Ret)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(301, 328)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "● 出力書式設定"
        '
        'CheckBox_uch_kousyu
        '
        Me.CheckBox_uch_kousyu.AutoSize = True
        Me.CheckBox_uch_kousyu.Checked = True
        Me.CheckBox_uch_kousyu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_uch_kousyu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_uch_kousyu.Location = New System.Drawing.Point(31, 167)
        Me.CheckBox_uch_kousyu.Name = "CheckBox_uch_kousyu"
        Me.CheckBox_uch_kousyu.Size = New System.Drawing.Size(255, 16)
        Me.CheckBox_uch_kousyu.TabIndex = 154
        Me.CheckBox_uch_kousyu.Text = "工事区分・工種名称を項目と同位置に出力する"
        Me.CheckBox_uch_kousyu.UseVisualStyleBackColor = True
        '
        'CheckBox_uch_comento
        '
        Me.CheckBox_uch_comento.AutoSize = True
        Me.CheckBox_uch_comento.Checked = True
        Me.CheckBox_uch_comento.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_uch_comento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_uch_comento.Location = New System.Drawing.Point(31, 136)
        Me.CheckBox_uch_comento.Name = "CheckBox_uch_comento"
        Me.CheckBox_uch_comento.Size = New System.Drawing.Size(178, 16)
        Me.CheckBox_uch_comento.TabIndex = 153
        Me.CheckBox_uch_comento.Text = "ｺﾒﾝﾄを項目と同位置に出力する"
        Me.CheckBox_uch_comento.UseVisualStyleBackColor = True
        '
        'Button_Output_csv
        '
        Me.Button_Output_csv.Location = New System.Drawing.Point(28, 230)
        Me.Button_Output_csv.Name = "Button_Output_csv"
        Me.Button_Output_csv.Size = New System.Drawing.Size(188, 30)
        Me.Button_Output_csv.TabIndex = 151
        Me.Button_Output_csv.Text = "名前を付けてテキスト出力"
        Me.Button_Output_csv.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "出力データの区切文字"
        '
        'ComboBox_kugiri_moj
        '
        Me.ComboBox_kugiri_moj.FormattingEnabled = True
        Me.ComboBox_kugiri_moj.Location = New System.Drawing.Point(145, 90)
        Me.ComboBox_kugiri_moj.Name = "ComboBox_kugiri_moj"
        Me.ComboBox_kugiri_moj.Size = New System.Drawing.Size(71, 20)
        Me.ComboBox_kugiri_moj.TabIndex = 152
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(24, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "項目１行あたりの段数"
        '
        'uch_Dan
        '
        Me.uch_Dan.Location = New System.Drawing.Point(145, 54)
        Me.uch_Dan.Name = "uch_Dan"
        Me.uch_Dan.Size = New System.Drawing.Size(59, 19)
        Me.uch_Dan.TabIndex = 5
        Me.uch_Dan.Text = "3"
        Me.uch_Dan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(24, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "項目１行あたりの列数"
        '
        'uch_Ret
        '
        Me.uch_Ret.Location = New System.Drawing.Point(145, 29)
        Me.uch_Ret.Name = "uch_Ret"
        Me.uch_Ret.Size = New System.Drawing.Size(59, 19)
        Me.uch_Ret.TabIndex = 3
        Me.uch_Ret.Text = "5"
        Me.uch_Ret.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ListBox_uch)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(301, 423)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "●配置項目"
        '
        'ListBox_uch
        '
        Me.ListBox_uch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox_uch.FormattingEnabled = True
        Me.ListBox_uch.ItemHeight = 12
        Me.ListBox_uch.Location = New System.Drawing.Point(3, 15)
        Me.ListBox_uch.Name = "ListBox_uch"
        Me.ListBox_uch.Size = New System.Drawing.Size(295, 405)
        Me.ListBox_uch.TabIndex = 0
        '
        'SplitContainer13
        '
        Me.SplitContainer13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer13.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer13.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer13.Name = "SplitContainer13"
        Me.SplitContainer13.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer13.Panel1
        '
        Me.SplitContainer13.Panel1.Controls.Add(Me.Label_uch_mes)
        '
        'SplitContainer13.Panel2
        '
        Me.SplitContainer13.Panel2.Controls.Add(Me.DataGridView_uch)
        Me.SplitContainer13.Size = New System.Drawing.Size(844, 755)
        Me.SplitContainer13.SplitterDistance = 39
        Me.SplitContainer13.TabIndex = 0
        '
        'Label_uch_mes
        '
        Me.Label_uch_mes.AutoSize = True
        Me.Label_uch_mes.ForeColor = System.Drawing.Color.Blue
        Me.Label_uch_mes.Location = New System.Drawing.Point(16, 15)
        Me.Label_uch_mes.Name = "Label_uch_mes"
        Me.Label_uch_mes.Size = New System.Drawing.Size(17, 12)
        Me.Label_uch_mes.TabIndex = 0
        Me.Label_uch_mes.Text = "★"
        '
        'DataGridView_uch
        '
        Me.DataGridView_uch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_uch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_uch.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_uch.Name = "DataGridView_uch"
        Me.DataGridView_uch.RowTemplate.Height = 21
        Me.DataGridView_uch.Size = New System.Drawing.Size(844, 712)
        Me.DataGridView_uch.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.SplitContainer14)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1155, 761)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "● 計算書テキスト出力"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'SplitContainer14
        '
        Me.SplitContainer14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer14.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer14.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer14.Name = "SplitContainer14"
        '
        'SplitContainer14.Panel1
        '
        Me.SplitContainer14.Panel1.Controls.Add(Me.SplitContainer16)
        '
        'SplitContainer14.Panel2
        '
        Me.SplitContainer14.Panel2.Controls.Add(Me.SplitContainer15)
        Me.SplitContainer14.Size = New System.Drawing.Size(1149, 755)
        Me.SplitContainer14.SplitterDistance = 301
        Me.SplitContainer14.TabIndex = 0
        '
        'SplitContainer16
        '
        Me.SplitContainer16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer16.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer16.Name = "SplitContainer16"
        Me.SplitContainer16.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer16.Panel1
        '
        Me.SplitContainer16.Panel1.Controls.Add(Me.GroupBox14)
        '
        'SplitContainer16.Panel2
        '
        Me.SplitContainer16.Panel2.Controls.Add(Me.GroupBox13)
        Me.SplitContainer16.Size = New System.Drawing.Size(301, 755)
        Me.SplitContainer16.SplitterDistance = 328
        Me.SplitContainer16.TabIndex = 0
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CheckBox1)
        Me.GroupBox14.Controls.Add(Me.CheckBox2)
        Me.GroupBox14.Controls.Add(Me.Button1)
        Me.GroupBox14.Controls.Add(Me.Label13)
        Me.GroupBox14.Controls.Add(Me.ComboBox_kugiri_moj2)
        Me.GroupBox14.Controls.Add(Me.Label14)
        Me.GroupBox14.Controls.Add(Me.kei_Dan)
        Me.GroupBox14.Controls.Add(Me.Label15)
        Me.GroupBox14.Controls.Add(Me.kei_Ret)
        Me.GroupBox14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox14.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox14.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(301, 328)
        Me.GroupBox14.TabIndex = 6
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "● 出力書式設定"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox1.Location = New System.Drawing.Point(31, 167)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(255, 16)
        Me.CheckBox1.TabIndex = 154
        Me.CheckBox1.Text = "工事区分・工種名称を項目と同位置に出力する"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox2.Location = New System.Drawing.Point(31, 136)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(178, 16)
        Me.CheckBox2.TabIndex = 153
        Me.CheckBox2.Text = "ｺﾒﾝﾄを項目と同位置に出力する"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(28, 230)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(188, 30)
        Me.Button1.TabIndex = 151
        Me.Button1.Text = "名前を付けてテキスト出力"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(24, 90)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(115, 12)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "出力データの区切文字"
        '
        'ComboBox_kugiri_moj2
        '
        Me.ComboBox_kugiri_moj2.FormattingEnabled = True
        Me.ComboBox_kugiri_moj2.Location = New System.Drawing.Point(145, 90)
        Me.ComboBox_kugiri_moj2.Name = "ComboBox_kugiri_moj2"
        Me.ComboBox_kugiri_moj2.Size = New System.Drawing.Size(71, 20)
        Me.ComboBox_kugiri_moj2.TabIndex = 152
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(24, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 12)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "レイアウト段数"
        '
        'kei_Dan
        '
        Me.kei_Dan.Enabled = False
        Me.kei_Dan.Location = New System.Drawing.Point(145, 54)
        Me.kei_Dan.Name = "kei_Dan"
        Me.kei_Dan.Size = New System.Drawing.Size(59, 19)
        Me.kei_Dan.TabIndex = 5
        Me.kei_Dan.Text = "6"
        Me.kei_Dan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(24, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 12)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "レイアウト列数"
        '
        'kei_Ret
        '
        Me.kei_Ret.Location = New System.Drawing.Point(145, 29)
        Me.kei_Ret.Name = "kei_Ret"
        Me.kei_Ret.Size = New System.Drawing.Size(59, 19)
        Me.kei_Ret.TabIndex = 3
        Me.kei_Ret.Text = "10"
        Me.kei_Ret.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ListBox_kei)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox13.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(301, 423)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "●配置項目"
        '
        'ListBox_kei
        '
        Me.ListBox_kei.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox_kei.FormattingEnabled = True
        Me.ListBox_kei.ItemHeight = 12
        Me.ListBox_kei.Location = New System.Drawing.Point(3, 15)
        Me.ListBox_kei.Name = "ListBox_kei"
        Me.ListBox_kei.Size = New System.Drawing.Size(295, 405)
        Me.ListBox_kei.TabIndex = 0
        '
        'SplitContainer15
        '
        Me.SplitContainer15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer15.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer15.Name = "SplitContainer15"
        Me.SplitContainer15.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer15.Panel1
        '
        Me.SplitContainer15.Panel1.Controls.Add(Me.Label_kei_mes)
        '
        'SplitContainer15.Panel2
        '
        Me.SplitContainer15.Panel2.Controls.Add(Me.DataGridView_kei)
        Me.SplitContainer15.Size = New System.Drawing.Size(844, 755)
        Me.SplitContainer15.SplitterDistance = 40
        Me.SplitContainer15.TabIndex = 0
        '
        'Label_kei_mes
        '
        Me.Label_kei_mes.AutoSize = True
        Me.Label_kei_mes.ForeColor = System.Drawing.Color.Blue
        Me.Label_kei_mes.Location = New System.Drawing.Point(16, 15)
        Me.Label_kei_mes.Name = "Label_kei_mes"
        Me.Label_kei_mes.Size = New System.Drawing.Size(17, 12)
        Me.Label_kei_mes.TabIndex = 1
        Me.Label_kei_mes.Text = "★"
        '
        'DataGridView_kei
        '
        Me.DataGridView_kei.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_kei.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_kei.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_kei.Name = "DataGridView_kei"
        Me.DataGridView_kei.RowTemplate.Height = 21
        Me.DataGridView_kei.Size = New System.Drawing.Size(844, 711)
        Me.DataGridView_kei.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.GroupBox10)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1155, 761)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "● 印刷日付"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(43, 244)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(280, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "※「総合まとめ」 「建具リスト」 以外は、再計算が必要です"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RadioButton12)
        Me.GroupBox10.Controls.Add(Me.RadioButton11)
        Me.GroupBox10.Location = New System.Drawing.Point(21, 157)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(372, 68)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "計算書へのﾌﾟﾛｸﾞﾗﾑﾊﾞｰｼﾞｮﾝ日付の印刷"
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(103, 28)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(52, 16)
        Me.RadioButton12.TabIndex = 1
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "しない"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(29, 28)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton11.TabIndex = 0
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "する"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label8)
        Me.GroupBox11.Controls.Add(Me.out_d)
        Me.GroupBox11.Controls.Add(Me.RadioButton02)
        Me.GroupBox11.Controls.Add(Me.RadioButton01)
        Me.GroupBox11.Location = New System.Drawing.Point(21, 20)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(372, 118)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "計算書への日付の印刷"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(329, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "印字したい日付文字列　（※省略時,実行時の日付が出力されます）"
        '
        'out_d
        '
        Me.out_d.Location = New System.Drawing.Point(18, 80)
        Me.out_d.Name = "out_d"
        Me.out_d.Size = New System.Drawing.Size(126, 19)
        Me.out_d.TabIndex = 1
        '
        'RadioButton02
        '
        Me.RadioButton02.AutoSize = True
        Me.RadioButton02.Location = New System.Drawing.Point(103, 28)
        Me.RadioButton02.Name = "RadioButton02"
        Me.RadioButton02.Size = New System.Drawing.Size(52, 16)
        Me.RadioButton02.TabIndex = 1
        Me.RadioButton02.TabStop = True
        Me.RadioButton02.Text = "しない"
        Me.RadioButton02.UseVisualStyleBackColor = True
        '
        'RadioButton01
        '
        Me.RadioButton01.AutoSize = True
        Me.RadioButton01.Location = New System.Drawing.Point(29, 28)
        Me.RadioButton01.Name = "RadioButton01"
        Me.RadioButton01.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton01.TabIndex = 0
        Me.RadioButton01.TabStop = True
        Me.RadioButton01.Text = "する"
        Me.RadioButton01.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.SplitContainer19)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1155, 761)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "★計算結果を削除"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'SplitContainer19
        '
        Me.SplitContainer19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer19.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer19.Name = "SplitContainer19"
        '
        'SplitContainer19.Panel1
        '
        Me.SplitContainer19.Panel1.Controls.Add(Me.GroupBox15)
        '
        'SplitContainer19.Panel2
        '
        Me.SplitContainer19.Panel2.Controls.Add(Me.GroupBox12)
        Me.SplitContainer19.Size = New System.Drawing.Size(1149, 755)
        Me.SplitContainer19.SplitterDistance = 651
        Me.SplitContainer19.TabIndex = 2
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.SplitContainer18)
        Me.GroupBox15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox15.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(651, 755)
        Me.GroupBox15.TabIndex = 1
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "★不要な工事区分の計算結果を削除"
        '
        'SplitContainer18
        '
        Me.SplitContainer18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer18.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer18.Location = New System.Drawing.Point(3, 15)
        Me.SplitContainer18.Name = "SplitContainer18"
        Me.SplitContainer18.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer18.Panel1
        '
        Me.SplitContainer18.Panel1.Controls.Add(Me.Label20)
        Me.SplitContainer18.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainer18.Panel1.Controls.Add(Me.Label_mes)
        Me.SplitContainer18.Panel1.Controls.Add(Me.Button_Del_kek)
        Me.SplitContainer18.Panel1.Controls.Add(Me.Label18)
        Me.SplitContainer18.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer18.Panel1.Controls.Add(Me.Del_Koj_Kbn)
        Me.SplitContainer18.Panel1.Controls.Add(Me.ComboBox_Del_kek)
        '
        'SplitContainer18.Panel2
        '
        Me.SplitContainer18.Panel2.Controls.Add(Me.List_Del_kek)
        Me.SplitContainer18.Size = New System.Drawing.Size(645, 737)
        Me.SplitContainer18.SplitterDistance = 106
        Me.SplitContainer18.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(296, 38)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "▼"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(197, 79)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(222, 12)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "(マスターに無い場合は、直接入力して ｴﾝﾀｰ）"
        '
        'Label_mes
        '
        Me.Label_mes.AutoSize = True
        Me.Label_mes.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_mes.ForeColor = System.Drawing.Color.Blue
        Me.Label_mes.Location = New System.Drawing.Point(436, 15)
        Me.Label_mes.Name = "Label_mes"
        Me.Label_mes.Size = New System.Drawing.Size(18, 12)
        Me.Label_mes.TabIndex = 21
        Me.Label_mes.Text = "※"
        '
        'Button_Del_kek
        '
        Me.Button_Del_kek.Enabled = False
        Me.Button_Del_kek.Location = New System.Drawing.Point(450, 41)
        Me.Button_Del_kek.Name = "Button_Del_kek"
        Me.Button_Del_kek.Size = New System.Drawing.Size(127, 35)
        Me.Button_Del_kek.TabIndex = 20
        Me.Button_Del_kek.Text = "削除実行"
        Me.Button_Del_kek.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(55, 59)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(153, 12)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "削除指定された工事区分名称"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(19, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(189, 12)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "削除したい工事区分を選択してください"
        '
        'Del_Koj_Kbn
        '
        Me.Del_Koj_Kbn.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Del_Koj_Kbn.Location = New System.Drawing.Point(214, 55)
        Me.Del_Koj_Kbn.Name = "Del_Koj_Kbn"
        Me.Del_Koj_Kbn.Size = New System.Drawing.Size(196, 19)
        Me.Del_Koj_Kbn.TabIndex = 12
        '
        'ComboBox_Del_kek
        '
        Me.ComboBox_Del_kek.FormattingEnabled = True
        Me.ComboBox_Del_kek.Location = New System.Drawing.Point(214, 15)
        Me.ComboBox_Del_kek.Name = "ComboBox_Del_kek"
        Me.ComboBox_Del_kek.Size = New System.Drawing.Size(194, 20)
        Me.ComboBox_Del_kek.TabIndex = 11
        '
        'List_Del_kek
        '
        Me.List_Del_kek.BackColor = System.Drawing.SystemColors.Window
        Me.List_Del_kek.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_Del_kek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List_Del_kek.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_Del_kek.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_Del_kek.ItemHeight = 12
        Me.List_Del_kek.Location = New System.Drawing.Point(0, 0)
        Me.List_Del_kek.Name = "List_Del_kek"
        Me.List_Del_kek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_Del_kek.Size = New System.Drawing.Size(645, 627)
        Me.List_Del_kek.TabIndex = 350
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label12)
        Me.GroupBox12.Controls.Add(Me.ComboBox_Hasseizai)
        Me.GroupBox12.Controls.Add(Me.Label11)
        Me.GroupBox12.Controls.Add(Me.Label10)
        Me.GroupBox12.Controls.Add(Me.Hasseizai)
        Me.GroupBox12.Controls.Add(Me.CheckBox_hasseizai)
        Me.GroupBox12.Enabled = False
        Me.GroupBox12.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(463, 282)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "○ 工事区分をまたいでの集計処理"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(68, 74)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(271, 12)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "各工事区分から、指定した ""工種名称"" を抜き出します"
        '
        'ComboBox_Hasseizai
        '
        Me.ComboBox_Hasseizai.Enabled = False
        Me.ComboBox_Hasseizai.FormattingEnabled = True
        Me.ComboBox_Hasseizai.Location = New System.Drawing.Point(70, 91)
        Me.ComboBox_Hasseizai.Name = "ComboBox_Hasseizai"
        Me.ComboBox_Hasseizai.Size = New System.Drawing.Size(235, 20)
        Me.ComboBox_Hasseizai.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(92, 199)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(247, 12)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "※工事区分ﾏｽﾀｰで登録した名称と重複しないこと"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(73, 145)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(232, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "抜き出した発生材を集計する ""工事区分名称"""
        '
        'Hasseizai
        '
        Me.Hasseizai.Enabled = False
        Me.Hasseizai.Location = New System.Drawing.Point(70, 162)
        Me.Hasseizai.Name = "Hasseizai"
        Me.Hasseizai.Size = New System.Drawing.Size(235, 19)
        Me.Hasseizai.TabIndex = 1
        '
        'CheckBox_hasseizai
        '
        Me.CheckBox_hasseizai.AutoSize = True
        Me.CheckBox_hasseizai.Location = New System.Drawing.Point(17, 39)
        Me.CheckBox_hasseizai.Name = "CheckBox_hasseizai"
        Me.CheckBox_hasseizai.Size = New System.Drawing.Size(408, 16)
        Me.CheckBox_hasseizai.TabIndex = 0
        Me.CheckBox_hasseizai.Text = "複数の工事区分にまたがる""指定工種""を１つの独立した工事区分で集計します。"
        Me.CheckBox_hasseizai.UseVisualStyleBackColor = True
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer7.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer7.Panel1.Controls.Add(Me.ComboBox2)
        Me.SplitContainer7.Panel1.Controls.Add(Me.Button2)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.SplitContainer8)
        Me.SplitContainer7.Size = New System.Drawing.Size(683, 397)
        Me.SplitContainer7.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(303, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "工事区分指定"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(387, 14)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(177, 20)
        Me.ComboBox2.TabIndex = 9
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(0, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(139, 29)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "☑項目の出力開始"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer8.Name = "SplitContainer8"
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.GroupBox3)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer8.Size = New System.Drawing.Size(683, 343)
        Me.SplitContainer8.SplitterDistance = 314
        Me.SplitContainer8.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckedListBox4)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(314, 343)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "・集計表"
        '
        'CheckedListBox4
        '
        Me.CheckedListBox4.CheckOnClick = True
        Me.CheckedListBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox4.FormattingEnabled = True
        Me.CheckedListBox4.Location = New System.Drawing.Point(3, 15)
        Me.CheckedListBox4.Name = "CheckedListBox4"
        Me.CheckedListBox4.Size = New System.Drawing.Size(308, 325)
        Me.CheckedListBox4.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckedListBox5)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(365, 343)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "・明細書"
        '
        'CheckedListBox5
        '
        Me.CheckedListBox5.CheckOnClick = True
        Me.CheckedListBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox5.FormattingEnabled = True
        Me.CheckedListBox5.Location = New System.Drawing.Point(3, 15)
        Me.CheckedListBox5.Name = "CheckedListBox5"
        Me.CheckedListBox5.Size = New System.Drawing.Size(359, 325)
        Me.CheckedListBox5.TabIndex = 2
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'ContextMenuStrip11
        '
        Me.ContextMenuStrip11.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.空白行追加11ToolStripMenuItem, Me.計算行追加11ToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピー11ToolStripMenuItem, Me.行貼付け11ToolStripMenuItem, Me.ToolStripMenuItem1, Me.行削除11ToolStripMenuItem})
        Me.ContextMenuStrip11.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip11.Size = New System.Drawing.Size(171, 126)
        '
        '空白行追加11ToolStripMenuItem
        '
        Me.空白行追加11ToolStripMenuItem.Name = "空白行追加11ToolStripMenuItem"
        Me.空白行追加11ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.空白行追加11ToolStripMenuItem.Text = "行追加（空白行）"
        '
        '計算行追加11ToolStripMenuItem
        '
        Me.計算行追加11ToolStripMenuItem.Name = "計算行追加11ToolStripMenuItem"
        Me.計算行追加11ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.計算行追加11ToolStripMenuItem.Text = "行追加（計算行）"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        '行コピー11ToolStripMenuItem
        '
        Me.行コピー11ToolStripMenuItem.Name = "行コピー11ToolStripMenuItem"
        Me.行コピー11ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.行コピー11ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け11ToolStripMenuItem
        '
        Me.行貼付け11ToolStripMenuItem.Name = "行貼付け11ToolStripMenuItem"
        Me.行貼付け11ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.行貼付け11ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(167, 6)
        '
        '行削除11ToolStripMenuItem
        '
        Me.行削除11ToolStripMenuItem.Name = "行削除11ToolStripMenuItem"
        Me.行削除11ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.行削除11ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'ContextMenuStrip101
        '
        Me.ContextMenuStrip101.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.行削除100ToolStripMenuItem})
        Me.ContextMenuStrip101.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip101.Size = New System.Drawing.Size(182, 32)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(138, 6)
        '
        '行削除100ToolStripMenuItem
        '
        Me.行削除100ToolStripMenuItem.Name = "行削除100ToolStripMenuItem"
        Me.行削除100ToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.行削除100ToolStripMenuItem.Text = "削除 (復旧できません)"
        '
        'Form_Operation_execution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1163, 811)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Operation_execution"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "演算／出力処理"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox_Allpage.ResumeLayout(False)
        Me.GroupBox_Allpage.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer11.Panel1.ResumeLayout(False)
        Me.SplitContainer11.Panel1.PerformLayout()
        Me.SplitContainer11.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer11.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.SplitContainer10.Panel1.ResumeLayout(False)
        Me.SplitContainer10.Panel1.PerformLayout()
        Me.SplitContainer10.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer10.ResumeLayout(False)
        Me.SplitContainer17.Panel1.ResumeLayout(False)
        Me.SplitContainer17.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer17.ResumeLayout(False)
        Me.SplitContainer12.Panel1.ResumeLayout(False)
        Me.SplitContainer12.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer12.ResumeLayout(False)
        CType(Me.DataGridView11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer9.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.SplitContainer13.Panel1.ResumeLayout(False)
        Me.SplitContainer13.Panel1.PerformLayout()
        Me.SplitContainer13.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer13.ResumeLayout(False)
        CType(Me.DataGridView_uch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.SplitContainer14.Panel1.ResumeLayout(False)
        Me.SplitContainer14.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer14.ResumeLayout(False)
        Me.SplitContainer16.Panel1.ResumeLayout(False)
        Me.SplitContainer16.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer16.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.SplitContainer15.Panel1.ResumeLayout(False)
        Me.SplitContainer15.Panel1.PerformLayout()
        Me.SplitContainer15.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer15.ResumeLayout(False)
        CType(Me.DataGridView_kei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.SplitContainer19.Panel1.ResumeLayout(False)
        Me.SplitContainer19.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer19.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.SplitContainer18.Panel1.ResumeLayout(False)
        Me.SplitContainer18.Panel1.PerformLayout()
        Me.SplitContainer18.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer18.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel1.PerformLayout()
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ContextMenuStrip11.ResumeLayout(False)
        Me.ContextMenuStrip101.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
