<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Bar_pos_Add
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Bar_pos_Add))
        Me.ContextMenuStrip301 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_Put = New System.Windows.Forms.ToolStripMenuItem()
        Me.マスターPutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.List_mas = New System.Windows.Forms.ListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridView301 = New System.Windows.Forms.DataGridView()
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridView401 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.DataGridView501 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip401 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除401ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip301.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView301, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView401, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.DataGridView501, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip401.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip301
        '
        Me.ContextMenuStrip301.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加301ToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピー301ToolStripMenuItem, Me.行貼付け301ToolStripMenuItem, Me.ToolStripMenuItem1, Me.行削除301ToolStripMenuItem})
        Me.ContextMenuStrip301.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip301.Size = New System.Drawing.Size(146, 104)
        '
        '行追加301ToolStripMenuItem
        '
        Me.行追加301ToolStripMenuItem.Name = "行追加301ToolStripMenuItem"
        Me.行追加301ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加301ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(142, 6)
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
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(142, 6)
        '
        '行削除301ToolStripMenuItem
        '
        Me.行削除301ToolStripMenuItem.Name = "行削除301ToolStripMenuItem"
        Me.行削除301ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除301ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Put})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1192, 24)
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1192, 482)
        Me.TabControl1.TabIndex = 330
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1184, 456)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "鉄筋材質・継手"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.List_mas)
        Me.SplitContainer1.Size = New System.Drawing.Size(1178, 450)
        Me.SplitContainer1.SplitterDistance = 927
        Me.SplitContainer1.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 50
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(927, 450)
        Me.DataGridView1.TabIndex = 954
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "区分"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 60
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "工種"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 70
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "項目"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "材種"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 70
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "摘要(1)"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "摘要(2)"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 80
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "継手"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 80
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
        Me.List_mas.Size = New System.Drawing.Size(247, 450)
        Me.List_mas.TabIndex = 350
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridView301)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1184, 456)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "鉄筋定着"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridView301
        '
        Me.DataGridView301.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView301.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column0, Me.Column6, Me.Column1, Me.Column2, Me.Column3, Me.Column9, Me.Column20, Me.Column4, Me.Column11, Me.Column5, Me.Column21, Me.Column22, Me.Column10, Me.Column8, Me.Column12, Me.Column23, Me.Column24, Me.Column13, Me.Column14, Me.Column15, Me.Column25, Me.Column26, Me.Column16, Me.Column17, Me.Column18, Me.Column19})
        Me.DataGridView301.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView301.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView301.Name = "DataGridView301"
        Me.DataGridView301.RowHeadersWidth = 40
        Me.DataGridView301.RowTemplate.Height = 21
        Me.DataGridView301.Size = New System.Drawing.Size(1178, 450)
        Me.DataGridView301.TabIndex = 953
        '
        'Column0
        '
        Me.Column0.HeaderText = "ｺﾝｸﾘ強度(1)～"
        Me.Column0.Name = "Column0"
        Me.Column0.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "～(2)"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "SD295   L1 (d)"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "L2 (d)"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'Column3
        '
        Me.Column3.HeaderText = "L2h (d)"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 50
        '
        'Column9
        '
        Me.Column9.HeaderText = "La (d)"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 50
        '
        'Column20
        '
        Me.Column20.HeaderText = "Lb (d)"
        Me.Column20.Name = "Column20"
        Me.Column20.Width = 50
        '
        'Column4
        '
        Me.Column4.HeaderText = "SD345   L1 (d)"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 50
        '
        'Column11
        '
        Me.Column11.HeaderText = "L2 (d)"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 50
        '
        'Column5
        '
        Me.Column5.HeaderText = "L2h (d)"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 50
        '
        'Column21
        '
        Me.Column21.HeaderText = "La (d)"
        Me.Column21.Name = "Column21"
        Me.Column21.Width = 50
        '
        'Column22
        '
        Me.Column22.HeaderText = "Lb (d)"
        Me.Column22.Name = "Column22"
        Me.Column22.Width = 50
        '
        'Column10
        '
        Me.Column10.HeaderText = "SD390   L1 (d)"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 50
        '
        'Column8
        '
        Me.Column8.HeaderText = "L2 (d)"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 50
        '
        'Column12
        '
        Me.Column12.HeaderText = "L2h (d)"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 50
        '
        'Column23
        '
        Me.Column23.HeaderText = "La (d)"
        Me.Column23.Name = "Column23"
        Me.Column23.Width = 50
        '
        'Column24
        '
        Me.Column24.HeaderText = "Lb (d)"
        Me.Column24.Name = "Column24"
        Me.Column24.Width = 50
        '
        'Column13
        '
        Me.Column13.HeaderText = "SD490   L1 (d)"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 50
        '
        'Column14
        '
        Me.Column14.HeaderText = "L2 (d)"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 50
        '
        'Column15
        '
        Me.Column15.HeaderText = "L2h (d)"
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 50
        '
        'Column25
        '
        Me.Column25.HeaderText = "La (d)"
        Me.Column25.Name = "Column25"
        Me.Column25.Width = 50
        '
        'Column26
        '
        Me.Column26.HeaderText = "Lb (d)"
        Me.Column26.Name = "Column26"
        Me.Column26.Width = 50
        '
        'Column16
        '
        Me.Column16.HeaderText = "小梁下端 L3(d)"
        Me.Column16.Name = "Column16"
        Me.Column16.Width = 60
        '
        'Column17
        '
        Me.Column17.HeaderText = "小梁下端 L3h(d)"
        Me.Column17.Name = "Column17"
        Me.Column17.Width = 60
        '
        'Column18
        '
        Me.Column18.HeaderText = "ｽﾗﾌﾞ下端　(d)"
        Me.Column18.Name = "Column18"
        Me.Column18.Width = 60
        '
        'Column19
        '
        Me.Column19.HeaderText = "ｽﾗﾌﾞ下端　(mm)"
        Me.Column19.Name = "Column19"
        Me.Column19.Width = 60
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataGridView401)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1184, 456)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "鉄筋ﾌｯｸ(D値)"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridView401
        '
        Me.DataGridView401.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView401.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.Column7})
        Me.DataGridView401.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView401.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView401.Name = "DataGridView401"
        Me.DataGridView401.RowHeadersWidth = 40
        Me.DataGridView401.RowTemplate.Height = 21
        Me.DataGridView401.Size = New System.Drawing.Size(1178, 450)
        Me.DataGridView401.TabIndex = 954
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "呼び径"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "180°　SD295(d)"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 60
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "180°　SD345(d)"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 60
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "180°　SD390(d)"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 60
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "90°　SD295(d)"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 60
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "90°　SD345(d)"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 60
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "90°　SD390(d)"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "90°　SD490(d)"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 60
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.DataGridView501)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1184, 456)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "鉄筋ﾌｯｸ余長"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'DataGridView501
        '
        Me.DataGridView501.AllowUserToAddRows = False
        Me.DataGridView501.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView501.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17})
        Me.DataGridView501.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView501.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView501.Name = "DataGridView501"
        Me.DataGridView501.RowHeadersWidth = 40
        Me.DataGridView501.RowTemplate.Height = 21
        Me.DataGridView501.Size = New System.Drawing.Size(1178, 450)
        Me.DataGridView501.TabIndex = 955
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "180°(d)"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 70
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "90°(d)"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 70
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "*****"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Width = 60
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加1ToolStripMenuItem, Me.ToolStripSeparator10, Me.行コピー1ToolStripMenuItem, Me.行貼付け1ToolStripMenuItem, Me.ToolStripSeparator11, Me.行削除1ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(146, 104)
        '
        '行追加1ToolStripMenuItem
        '
        Me.行追加1ToolStripMenuItem.Name = "行追加1ToolStripMenuItem"
        Me.行追加1ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加1ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー1ToolStripMenuItem
        '
        Me.行コピー1ToolStripMenuItem.Name = "行コピー1ToolStripMenuItem"
        Me.行コピー1ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー1ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け1ToolStripMenuItem
        '
        Me.行貼付け1ToolStripMenuItem.Name = "行貼付け1ToolStripMenuItem"
        Me.行貼付け1ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け1ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(142, 6)
        '
        '行削除1ToolStripMenuItem
        '
        Me.行削除1ToolStripMenuItem.Name = "行削除1ToolStripMenuItem"
        Me.行削除1ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除1ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'ContextMenuStrip401
        '
        Me.ContextMenuStrip401.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加401ToolStripMenuItem, Me.ToolStripSeparator2, Me.行コピー401ToolStripMenuItem, Me.行貼付け401ToolStripMenuItem, Me.ToolStripSeparator3, Me.行削除401ToolStripMenuItem})
        Me.ContextMenuStrip401.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip401.Size = New System.Drawing.Size(146, 104)
        '
        '行追加401ToolStripMenuItem
        '
        Me.行追加401ToolStripMenuItem.Name = "行追加401ToolStripMenuItem"
        Me.行追加401ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加401ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(142, 6)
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(142, 6)
        '
        '行削除401ToolStripMenuItem
        '
        Me.行削除401ToolStripMenuItem.Name = "行削除401ToolStripMenuItem"
        Me.行削除401ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除401ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'Form_Bar_pos_Add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1192, 506)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Bar_pos_Add"
        Me.Text = "鉄筋配置"
        Me.ContextMenuStrip301.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridView301, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGridView401, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.DataGridView501, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip401.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ContextMenuStrip301 As ContextMenuStrip
    Friend WithEvents 行追加301ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents 行コピー301ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 行貼付け301ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents 行削除301ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ToolStripMenuItem_Put As ToolStripMenuItem
    Friend WithEvents マスターPutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents DataGridView1 As DataGridView
    Public WithEvents List_mas As ListBox
    Friend WithEvents DataGridView301 As DataGridView
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents 行追加1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents 行コピー1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 行貼付け1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents 行削除1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents DataGridView401 As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip401 As ContextMenuStrip
    Friend WithEvents 行追加401ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents 行コピー401ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 行貼付け401ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents 行削除401ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Column0 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column20 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column21 As DataGridViewTextBoxColumn
    Friend WithEvents Column22 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column23 As DataGridViewTextBoxColumn
    Friend WithEvents Column24 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column25 As DataGridViewTextBoxColumn
    Friend WithEvents Column26 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents Column17 As DataGridViewTextBoxColumn
    Friend WithEvents Column18 As DataGridViewTextBoxColumn
    Friend WithEvents Column19 As DataGridViewTextBoxColumn
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents DataGridView501 As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
End Class
