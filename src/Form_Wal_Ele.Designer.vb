Partial Class Form_Wal_Ele
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Wal_Ele))
        Me.ContextMenuStrip_Grid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.行コピー100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.行貼付け100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.行削除100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.List_no = New System.Windows.Forms.ListBox
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.Combo_kai_tate = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Combo_rensou = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Combo_futa = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.sde_ul = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.sde_dl = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.sde_rl = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.sde_ll = New System.Windows.Forms.TextBox
        Me.Combo_Typ = New System.Windows.Forms.ComboBox
        Me.Copy_fu = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.yhk = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.yhn = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.bfu = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.wpl = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.thk = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.thn = New System.Windows.Forms.TextBox
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer
        Me.GroupBox_Opn = New System.Windows.Forms.GroupBox
        Me.DataGridView_Opn = New System.Windows.Forms.DataGridView
        Me.uG_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.O_Column = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uG_Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uG_Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uG_Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uG_Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.k_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.k_Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox_Srt = New System.Windows.Forms.GroupBox
        Me.DataGridView_Srt = New System.Windows.Forms.DataGridView
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.List_mas = New System.Windows.Forms.ListBox
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.spn_x = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.spn_z = New System.Windows.Forms.TextBox
        Me.Pict1 = New System.Windows.Forms.PictureBox
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.S_Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip_Grid.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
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
        Me.GroupBox4.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.GroupBox_Opn.SuspendLayout()
        CType(Me.DataGridView_Opn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Srt.SuspendLayout()
        CType(Me.DataGridView_Srt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip_Grid
        '
        Me.ContextMenuStrip_Grid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加100ToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピー100ToolStripMenuItem, Me.行貼付け100ToolStripMenuItem, Me.ToolStripSeparator2, Me.行削除100ToolStripMenuItem})
        Me.ContextMenuStrip_Grid.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip_Grid.Size = New System.Drawing.Size(146, 104)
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(142, 6)
        '
        '行削除100ToolStripMenuItem
        '
        Me.行削除100ToolStripMenuItem.Name = "行削除100ToolStripMenuItem"
        Me.行削除100ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除100ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem, Me.貼付けToolStripMenuItem, Me.ToolStripMenuItem1, Me.削除ToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(108, 76)
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.コピーToolStripMenuItem.Text = "コピー"
        '
        '貼付けToolStripMenuItem
        '
        Me.貼付けToolStripMenuItem.Name = "貼付けToolStripMenuItem"
        Me.貼付けToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.貼付けToolStripMenuItem.Text = "貼付け"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(104, 6)
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.削除ToolStripMenuItem.Text = "削除"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.List_no)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1483, 633)
        Me.SplitContainer1.SplitterDistance = 174
        Me.SplitContainer1.TabIndex = 94
        '
        'List_no
        '
        Me.List_no.BackColor = System.Drawing.SystemColors.Window
        Me.List_no.Cursor = System.Windows.Forms.Cursors.Default
        Me.List_no.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List_no.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List_no.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List_no.ItemHeight = 12
        Me.List_no.Location = New System.Drawing.Point(0, 0)
        Me.List_no.Name = "List_no"
        Me.List_no.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List_no.Size = New System.Drawing.Size(174, 633)
        Me.List_no.Sorted = True
        Me.List_no.TabIndex = 1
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(1305, 633)
        Me.SplitContainer2.SplitterDistance = 1074
        Me.SplitContainer2.TabIndex = 93
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.Combo_kai_tate)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Combo_rensou)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label18)
        Me.SplitContainer4.Panel1.Controls.Add(Me.GroupBox4)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Combo_Typ)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Copy_fu)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer4.Panel1.Controls.Add(Me.yhk)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer4.Panel1.Controls.Add(Me.yhn)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer4.Panel1.Controls.Add(Me.bfu)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer4.Panel1.Controls.Add(Me.wpl)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer4.Panel1.Controls.Add(Me.thk)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label27)
        Me.SplitContainer4.Panel1.Controls.Add(Me.thn)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer4.Size = New System.Drawing.Size(1074, 633)
        Me.SplitContainer4.SplitterDistance = 189
        Me.SplitContainer4.TabIndex = 0
        '
        'Combo_kai_tate
        '
        Me.Combo_kai_tate.FormattingEnabled = True
        Me.Combo_kai_tate.Location = New System.Drawing.Point(202, 149)
        Me.Combo_kai_tate.Name = "Combo_kai_tate"
        Me.Combo_kai_tate.Size = New System.Drawing.Size(90, 20)
        Me.Combo_kai_tate.TabIndex = 1044
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(210, 134)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(77, 12)
        Me.Label19.TabIndex = 1043
        Me.Label19.Text = "開口補強縦筋"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Combo_rensou
        '
        Me.Combo_rensou.FormattingEnabled = True
        Me.Combo_rensou.Location = New System.Drawing.Point(111, 149)
        Me.Combo_rensou.Name = "Combo_rensou"
        Me.Combo_rensou.Size = New System.Drawing.Size(85, 20)
        Me.Combo_rensou.TabIndex = 1042
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(119, 134)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(65, 12)
        Me.Label18.TabIndex = 1041
        Me.Label18.Text = "連層耐震壁"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Combo_futa)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.sde_ul)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.sde_dl)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.sde_rl)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.sde_ll)
        Me.GroupBox4.Location = New System.Drawing.Point(323, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(346, 159)
        Me.GroupBox4.TabIndex = 102
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "● 垂・腰・袖壁の条件"
        '
        'Combo_futa
        '
        Me.Combo_futa.FormattingEnabled = True
        Me.Combo_futa.Location = New System.Drawing.Point(228, 119)
        Me.Combo_futa.Name = "Combo_futa"
        Me.Combo_futa.Size = New System.Drawing.Size(101, 20)
        Me.Combo_futa.TabIndex = 1046
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(249, 102)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 12)
        Me.Label41.TabIndex = 1045
        Me.Label41.Text = "端部蓋筋"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(161, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(47, 12)
        Me.Label9.TabIndex = 1043
        Me.Label9.Text = "壁の長さ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(82, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(70, 12)
        Me.Label8.TabIndex = 1042
        Me.Label8.Text = "壁までの距離"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(33, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 1041
        Me.Label4.Text = "独立壁"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(170, 103)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 1037
        Me.Label15.Text = "垂壁"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(97, 103)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 1036
        Me.Label16.Text = "腰壁"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sde_ul
        '
        Me.sde_ul.AcceptsReturn = True
        Me.sde_ul.BackColor = System.Drawing.SystemColors.Window
        Me.sde_ul.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sde_ul.ForeColor = System.Drawing.SystemColors.WindowText
        Me.sde_ul.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.sde_ul.Location = New System.Drawing.Point(154, 120)
        Me.sde_ul.MaxLength = 0
        Me.sde_ul.Name = "sde_ul"
        Me.sde_ul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sde_ul.Size = New System.Drawing.Size(57, 19)
        Me.sde_ul.TabIndex = 1035
        Me.sde_ul.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(15, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(59, 12)
        Me.Label17.TabIndex = 1034
        Me.Label17.Text = "垂・腰壁長"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sde_dl
        '
        Me.sde_dl.AcceptsReturn = True
        Me.sde_dl.BackColor = System.Drawing.SystemColors.Window
        Me.sde_dl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sde_dl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.sde_dl.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.sde_dl.Location = New System.Drawing.Point(81, 120)
        Me.sde_dl.MaxLength = 0
        Me.sde_dl.Name = "sde_dl"
        Me.sde_dl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sde_dl.Size = New System.Drawing.Size(57, 19)
        Me.sde_dl.TabIndex = 1033
        Me.sde_dl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(170, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 100
        Me.Label12.Text = "右袖"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(97, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 99
        Me.Label11.Text = "左袖"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sde_rl
        '
        Me.sde_rl.AcceptsReturn = True
        Me.sde_rl.BackColor = System.Drawing.SystemColors.Window
        Me.sde_rl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sde_rl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.sde_rl.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.sde_rl.Location = New System.Drawing.Point(154, 38)
        Me.sde_rl.MaxLength = 0
        Me.sde_rl.Name = "sde_rl"
        Me.sde_rl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sde_rl.Size = New System.Drawing.Size(57, 19)
        Me.sde_rl.TabIndex = 98
        Me.sde_rl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(33, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 97
        Me.Label10.Text = "袖壁長"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sde_ll
        '
        Me.sde_ll.AcceptsReturn = True
        Me.sde_ll.BackColor = System.Drawing.SystemColors.Window
        Me.sde_ll.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.sde_ll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.sde_ll.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.sde_ll.Location = New System.Drawing.Point(81, 38)
        Me.sde_ll.MaxLength = 0
        Me.sde_ll.Name = "sde_ll"
        Me.sde_ll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sde_ll.Size = New System.Drawing.Size(57, 19)
        Me.sde_ll.TabIndex = 95
        Me.sde_ll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Combo_Typ
        '
        Me.Combo_Typ.FormattingEnabled = True
        Me.Combo_Typ.Location = New System.Drawing.Point(202, 93)
        Me.Combo_Typ.Name = "Combo_Typ"
        Me.Combo_Typ.Size = New System.Drawing.Size(90, 20)
        Me.Combo_Typ.TabIndex = 101
        '
        'Copy_fu
        '
        Me.Copy_fu.AcceptsReturn = True
        Me.Copy_fu.BackColor = System.Drawing.SystemColors.Window
        Me.Copy_fu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Copy_fu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Copy_fu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Copy_fu.Location = New System.Drawing.Point(111, 33)
        Me.Copy_fu.MaxLength = 0
        Me.Copy_fu.Name = "Copy_fu"
        Me.Copy_fu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Copy_fu.Size = New System.Drawing.Size(57, 19)
        Me.Copy_fu.TabIndex = 89
        Me.Copy_fu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(693, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 1040
        Me.Label14.Text = "横端部補強筋"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'yhk
        '
        Me.yhk.BackColor = System.Drawing.SystemColors.Window
        Me.yhk.Location = New System.Drawing.Point(727, 139)
        Me.yhk.Name = "yhk"
        Me.yhk.Size = New System.Drawing.Size(43, 19)
        Me.yhk.TabIndex = 1039
        Me.yhk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(221, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(40, 12)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "壁ﾀｲﾌﾟ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'yhn
        '
        Me.yhn.BackColor = System.Drawing.SystemColors.Window
        Me.yhn.Location = New System.Drawing.Point(691, 139)
        Me.yhn.Name = "yhn"
        Me.yhn.Size = New System.Drawing.Size(33, 19)
        Me.yhn.TabIndex = 1038
        Me.yhn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(109, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(67, 12)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Copy元符号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(15, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(65, 18)
        Me.Label13.TabIndex = 91
        Me.Label13.Text = "符号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bfu
        '
        Me.bfu.Location = New System.Drawing.Point(15, 33)
        Me.bfu.Name = "bfu"
        Me.bfu.Size = New System.Drawing.Size(65, 19)
        Me.bfu.TabIndex = 92
        Me.bfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(193, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(102, 12)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = "※単位は全て<mm>"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'wpl
        '
        Me.wpl.AcceptsReturn = True
        Me.wpl.BackColor = System.Drawing.SystemColors.Window
        Me.wpl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.wpl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.wpl.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.wpl.Location = New System.Drawing.Point(111, 93)
        Me.wpl.MaxLength = 0
        Me.wpl.Name = "wpl"
        Me.wpl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.wpl.Size = New System.Drawing.Size(85, 19)
        Me.wpl.TabIndex = 93
        Me.wpl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(125, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "壁板符号"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'thk
        '
        Me.thk.BackColor = System.Drawing.SystemColors.Window
        Me.thk.Location = New System.Drawing.Point(727, 57)
        Me.thk.Name = "thk"
        Me.thk.Size = New System.Drawing.Size(43, 19)
        Me.thk.TabIndex = 1031
        Me.thk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(693, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 12)
        Me.Label27.TabIndex = 1032
        Me.Label27.Text = "縦端部補強筋"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'thn
        '
        Me.thn.BackColor = System.Drawing.SystemColors.Window
        Me.thn.Location = New System.Drawing.Point(691, 57)
        Me.thn.Name = "thn"
        Me.thn.Size = New System.Drawing.Size(33, 19)
        Me.thn.TabIndex = 1030
        Me.thn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.GroupBox_Opn)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.GroupBox_Srt)
        Me.SplitContainer5.Size = New System.Drawing.Size(1074, 440)
        Me.SplitContainer5.SplitterDistance = 230
        Me.SplitContainer5.TabIndex = 0
        '
        'GroupBox_Opn
        '
        Me.GroupBox_Opn.Controls.Add(Me.DataGridView_Opn)
        Me.GroupBox_Opn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Opn.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_Opn.Name = "GroupBox_Opn"
        Me.GroupBox_Opn.Size = New System.Drawing.Size(1074, 230)
        Me.GroupBox_Opn.TabIndex = 0
        Me.GroupBox_Opn.TabStop = False
        Me.GroupBox_Opn.Text = "● 開口配置"
        '
        'DataGridView_Opn
        '
        Me.DataGridView_Opn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Opn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uG_Column1, Me.O_Column, Me.Column2, Me.Column7, Me.uG_Column3, Me.uG_Column4, Me.uG_Column5, Me.uG_Column6, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column8, Me.Column9, Me.k_Column1, Me.k_Column2, Me.Column13})
        Me.DataGridView_Opn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Opn.Location = New System.Drawing.Point(3, 15)
        Me.DataGridView_Opn.Name = "DataGridView_Opn"
        Me.DataGridView_Opn.RowHeadersWidth = 40
        Me.DataGridView_Opn.RowTemplate.Height = 21
        Me.DataGridView_Opn.Size = New System.Drawing.Size(1068, 212)
        Me.DataGridView_Opn.TabIndex = 957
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
        'k_Column1
        '
        Me.k_Column1.HeaderText = "小口型枠横"
        Me.k_Column1.Name = "k_Column1"
        Me.k_Column1.Width = 80
        '
        'k_Column2
        '
        Me.k_Column2.HeaderText = "小口型枠縦"
        Me.k_Column2.Name = "k_Column2"
        Me.k_Column2.Width = 80
        '
        'Column13
        '
        Me.Column13.HeaderText = "ﾒﾓ"
        Me.Column13.Name = "Column13"
        '
        'GroupBox_Srt
        '
        Me.GroupBox_Srt.Controls.Add(Me.DataGridView_Srt)
        Me.GroupBox_Srt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Srt.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_Srt.Name = "GroupBox_Srt"
        Me.GroupBox_Srt.Size = New System.Drawing.Size(1074, 206)
        Me.GroupBox_Srt.TabIndex = 0
        Me.GroupBox_Srt.TabStop = False
        Me.GroupBox_Srt.Text = "● スリット配置"
        '
        'DataGridView_Srt
        '
        Me.DataGridView_Srt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Srt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column11, Me.S_Column1, Me.S_Column2, Me.Column10, Me.S_Column3, Me.S_Column4, Me.S_Column5, Me.S_Column6, Me.S_Column7, Me.S_Column8, Me.S_Column9, Me.S_Column10, Me.S_Column11, Me.Column1})
        Me.DataGridView_Srt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Srt.Location = New System.Drawing.Point(3, 15)
        Me.DataGridView_Srt.Name = "DataGridView_Srt"
        Me.DataGridView_Srt.RowHeadersWidth = 40
        Me.DataGridView_Srt.RowTemplate.Height = 21
        Me.DataGridView_Srt.Size = New System.Drawing.Size(1068, 188)
        Me.DataGridView_Srt.TabIndex = 957
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.List_mas)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer7)
        Me.SplitContainer3.Size = New System.Drawing.Size(227, 633)
        Me.SplitContainer3.SplitterDistance = 370
        Me.SplitContainer3.TabIndex = 0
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
        Me.List_mas.Size = New System.Drawing.Size(227, 370)
        Me.List_mas.TabIndex = 350
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.GroupBox3)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.Pict1)
        Me.SplitContainer7.Size = New System.Drawing.Size(227, 259)
        Me.SplitContainer7.SplitterDistance = 44
        Me.SplitContainer7.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.spn_x)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.spn_z)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(227, 44)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "●作図ﾁｪｯｸ用ｽﾊﾟﾝ長(mm)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(117, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(12, 12)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "Z"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spn_x
        '
        Me.spn_x.AcceptsReturn = True
        Me.spn_x.BackColor = System.Drawing.SystemColors.Window
        Me.spn_x.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.spn_x.ForeColor = System.Drawing.SystemColors.WindowText
        Me.spn_x.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.spn_x.Location = New System.Drawing.Point(46, 18)
        Me.spn_x.MaxLength = 0
        Me.spn_x.Name = "spn_x"
        Me.spn_x.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spn_x.Size = New System.Drawing.Size(57, 19)
        Me.spn_x.TabIndex = 96
        Me.spn_x.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(28, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(12, 12)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "X"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spn_z
        '
        Me.spn_z.AcceptsReturn = True
        Me.spn_z.BackColor = System.Drawing.SystemColors.Window
        Me.spn_z.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.spn_z.ForeColor = System.Drawing.SystemColors.WindowText
        Me.spn_z.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.spn_z.Location = New System.Drawing.Point(135, 18)
        Me.spn_z.MaxLength = 0
        Me.spn_z.Name = "spn_z"
        Me.spn_z.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spn_z.Size = New System.Drawing.Size(57, 19)
        Me.spn_z.TabIndex = 97
        Me.spn_z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Pict1
        '
        Me.Pict1.BackColor = System.Drawing.SystemColors.Window
        Me.Pict1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pict1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pict1.Location = New System.Drawing.Point(0, 0)
        Me.Pict1.Name = "Pict1"
        Me.Pict1.Size = New System.Drawing.Size(227, 211)
        Me.Pict1.TabIndex = 76
        Me.Pict1.TabStop = False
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
        Me.S_Column11.HeaderText = "差筋仕様"
        Me.S_Column11.Name = "S_Column11"
        '
        'Column1
        '
        Me.Column1.HeaderText = "ﾒﾓ"
        Me.Column1.Name = "Column1"
        '
        'Form_Wal_Ele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1483, 633)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Wal_Ele"
        Me.Text = "Form_Wal_Ele"
        Me.ContextMenuStrip_Grid.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.GroupBox_Opn.ResumeLayout(False)
        CType(Me.DataGridView_Opn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Srt.ResumeLayout(False)
        CType(Me.DataGridView_Srt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
