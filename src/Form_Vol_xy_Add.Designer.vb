<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Vol_xy_Add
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Vol_xy_Add))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label_x = New System.Windows.Forms.Label()
        Me.DataGridView_x = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label_y = New System.Windows.Forms.Label()
        Me.DataGridView_y = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip_x = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加_xToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー_xToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け_xToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除_xToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_Put = New System.Windows.Forms.ToolStripMenuItem()
        Me.マスターPutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStrip_y = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加_yToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー_yToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け_yToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除_yToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView_x, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridView_y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_x.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip_y.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(709, 524)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(701, 498)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "X"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_x)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView_x)
        Me.SplitContainer1.Size = New System.Drawing.Size(695, 492)
        Me.SplitContainer1.SplitterDistance = 29
        Me.SplitContainer1.TabIndex = 954
        '
        'Label_x
        '
        Me.Label_x.AutoSize = True
        Me.Label_x.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_x.Location = New System.Drawing.Point(10, 10)
        Me.Label_x.Name = "Label_x"
        Me.Label_x.Size = New System.Drawing.Size(17, 12)
        Me.Label_x.TabIndex = 0
        Me.Label_x.Text = "★"
        '
        'DataGridView_x
        '
        Me.DataGridView_x.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_x.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column4})
        Me.DataGridView_x.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_x.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_x.Name = "DataGridView_x"
        Me.DataGridView_x.RowHeadersWidth = 40
        Me.DataGridView_x.RowTemplate.Height = 21
        Me.DataGridView_x.Size = New System.Drawing.Size(695, 459)
        Me.DataGridView_x.TabIndex = 953
        '
        'Column1
        '
        Me.Column1.HeaderText = "軸名称"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 70
        '
        'Column2
        '
        Me.Column2.HeaderText = "ｽﾊﾟﾝ(mm)"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 70
        '
        'Column4
        '
        Me.Column4.HeaderText = "メモ"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 150
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(701, 498)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Y"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label_y)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView_y)
        Me.SplitContainer2.Size = New System.Drawing.Size(695, 492)
        Me.SplitContainer2.SplitterDistance = 29
        Me.SplitContainer2.TabIndex = 955
        '
        'Label_y
        '
        Me.Label_y.AutoSize = True
        Me.Label_y.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_y.Location = New System.Drawing.Point(10, 10)
        Me.Label_y.Name = "Label_y"
        Me.Label_y.Size = New System.Drawing.Size(17, 12)
        Me.Label_y.TabIndex = 1
        Me.Label_y.Text = "★"
        '
        'DataGridView_y
        '
        Me.DataGridView_y.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_y.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.DataGridView_y.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_y.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_y.Name = "DataGridView_y"
        Me.DataGridView_y.RowHeadersWidth = 40
        Me.DataGridView_y.RowTemplate.Height = 21
        Me.DataGridView_y.Size = New System.Drawing.Size(695, 459)
        Me.DataGridView_y.TabIndex = 954
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "軸名称"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "ｽﾊﾟﾝ(mm)"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'ContextMenuStrip_x
        '
        Me.ContextMenuStrip_x.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加_xToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピー_xToolStripMenuItem, Me.行貼付け_xToolStripMenuItem, Me.ToolStripMenuItem1, Me.行削除_xToolStripMenuItem})
        Me.ContextMenuStrip_x.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip_x.Size = New System.Drawing.Size(146, 104)
        '
        '行追加_xToolStripMenuItem
        '
        Me.行追加_xToolStripMenuItem.Name = "行追加_xToolStripMenuItem"
        Me.行追加_xToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加_xToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー_xToolStripMenuItem
        '
        Me.行コピー_xToolStripMenuItem.Name = "行コピー_xToolStripMenuItem"
        Me.行コピー_xToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー_xToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け_xToolStripMenuItem
        '
        Me.行貼付け_xToolStripMenuItem.Name = "行貼付け_xToolStripMenuItem"
        Me.行貼付け_xToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け_xToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(142, 6)
        '
        '行削除_xToolStripMenuItem
        '
        Me.行削除_xToolStripMenuItem.Name = "行削除_xToolStripMenuItem"
        Me.行削除_xToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除_xToolStripMenuItem.Text = "行削除 (切取)"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Put})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(733, 24)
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
        'ContextMenuStrip_y
        '
        Me.ContextMenuStrip_y.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加_yToolStripMenuItem, Me.ToolStripSeparator2, Me.行コピー_yToolStripMenuItem, Me.行貼付け_yToolStripMenuItem, Me.ToolStripSeparator3, Me.行削除_yToolStripMenuItem})
        Me.ContextMenuStrip_y.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip_y.Size = New System.Drawing.Size(146, 104)
        '
        '行追加_yToolStripMenuItem
        '
        Me.行追加_yToolStripMenuItem.Name = "行追加_yToolStripMenuItem"
        Me.行追加_yToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加_yToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(142, 6)
        '
        '行コピー_yToolStripMenuItem
        '
        Me.行コピー_yToolStripMenuItem.Name = "行コピー_yToolStripMenuItem"
        Me.行コピー_yToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピー_yToolStripMenuItem.Text = "行コピー"
        '
        '行貼付け_yToolStripMenuItem
        '
        Me.行貼付け_yToolStripMenuItem.Name = "行貼付け_yToolStripMenuItem"
        Me.行貼付け_yToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付け_yToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(142, 6)
        '
        '行削除_yToolStripMenuItem
        '
        Me.行削除_yToolStripMenuItem.Name = "行削除_yToolStripMenuItem"
        Me.行削除_yToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除_yToolStripMenuItem.Text = "行削除 (切取)"
        '
        'Form_Vol_xy_Add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(733, 563)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Vol_xy_Add"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ﾌﾚｰﾑ編集"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView_x, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridView_y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_x.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip_y.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ContextMenuStrip_x As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 行追加_xToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行コピー_xToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行貼付け_xToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行削除_xToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem_Put As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents マスターPutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridView_x As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView_y As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip_y As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 行追加_yToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行コピー_yToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行貼付け_yToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行削除_yToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label_x As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label_y As System.Windows.Forms.Label
End Class
