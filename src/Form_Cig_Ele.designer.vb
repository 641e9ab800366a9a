<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Cig_Ele
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        '    この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Cig_Ele))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.List_no = New System.Windows.Forms.ListBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.com = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Copy_fu = New System.Windows.Forms.TextBox()
        Me.bfu = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DataGridView101 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.List_mas = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip100 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip100.SuspendLayout()
        Me.SuspendLayout()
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1218, 590)
        Me.SplitContainer1.SplitterDistance = 204
        Me.SplitContainer1.TabIndex = 0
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
        Me.List_no.Size = New System.Drawing.Size(204, 590)
        Me.List_no.Sorted = True
        Me.List_no.TabIndex = 155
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.List_mas)
        Me.SplitContainer2.Size = New System.Drawing.Size(1010, 590)
        Me.SplitContainer2.SplitterDistance = 813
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
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.com)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Copy_fu)
        Me.SplitContainer3.Panel1.Controls.Add(Me.bfu)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label13)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.DataGridView101)
        Me.SplitContainer3.Size = New System.Drawing.Size(813, 590)
        Me.SplitContainer3.SplitterDistance = 93
        Me.SplitContainer3.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(182, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "※"
        '
        'com
        '
        Me.com.AcceptsReturn = True
        Me.com.BackColor = System.Drawing.SystemColors.Window
        Me.com.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.com.ForeColor = System.Drawing.SystemColors.WindowText
        Me.com.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.com.Location = New System.Drawing.Point(184, 35)
        Me.com.MaxLength = 0
        Me.com.Name = "com"
        Me.com.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.com.Size = New System.Drawing.Size(349, 19)
        Me.com.TabIndex = 196
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(109, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(67, 12)
        Me.Label16.TabIndex = 195
        Me.Label16.Text = "Copy元符号"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Copy_fu
        '
        Me.Copy_fu.AcceptsReturn = True
        Me.Copy_fu.BackColor = System.Drawing.SystemColors.Window
        Me.Copy_fu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Copy_fu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Copy_fu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Copy_fu.Location = New System.Drawing.Point(109, 35)
        Me.Copy_fu.MaxLength = 0
        Me.Copy_fu.Name = "Copy_fu"
        Me.Copy_fu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Copy_fu.Size = New System.Drawing.Size(57, 19)
        Me.Copy_fu.TabIndex = 194
        Me.Copy_fu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bfu
        '
        Me.bfu.Location = New System.Drawing.Point(19, 33)
        Me.bfu.Name = "bfu"
        Me.bfu.Size = New System.Drawing.Size(65, 19)
        Me.bfu.TabIndex = 193
        Me.bfu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(19, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(65, 18)
        Me.Label13.TabIndex = 192
        Me.Label13.Text = "符号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView101
        '
        Me.DataGridView101.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView101.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn7, Me.Column2, Me.DataGridViewTextBoxColumn13, Me.Column3, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.Column1, Me.Column4})
        Me.DataGridView101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView101.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.DataGridView101.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView101.Name = "DataGridView101"
        Me.DataGridView101.RowHeadersWidth = 40
        Me.DataGridView101.RowTemplate.Height = 21
        Me.DataGridView101.Size = New System.Drawing.Size(813, 493)
        Me.DataGridView101.TabIndex = 962
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "工種"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "項目"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'Column2
        '
        Me.Column2.HeaderText = "未使用"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "摘要(1)"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'Column3
        '
        Me.Column3.HeaderText = "摘要(2)"
        Me.Column3.Name = "Column3"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 50
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "厚(mm)"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 50
        '
        'Column1
        '
        Me.Column1.HeaderText = "折下げ"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "メモ"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 200
        '
        'List_mas
        '
        Me.List_mas.BackColor = System.Drawing.Color.White
        Me.List_mas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List_mas.FormattingEnabled = True
        Me.List_mas.ItemHeight = 12
        Me.List_mas.Location = New System.Drawing.Point(0, 0)
        Me.List_mas.Name = "List_mas"
        Me.List_mas.Size = New System.Drawing.Size(193, 590)
        Me.List_mas.TabIndex = 240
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
        'ContextMenuStrip100
        '
        Me.ContextMenuStrip100.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加100ToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピー100ToolStripMenuItem, Me.行貼付け100ToolStripMenuItem, Me.ToolStripSeparator2, Me.行削除100ToolStripMenuItem})
        Me.ContextMenuStrip100.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip100.Size = New System.Drawing.Size(146, 104)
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
        'Form_Cig_Ele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1218, 590)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Cig_Ele"
        Me.Text = "地業定義"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip100.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents List_mas As System.Windows.Forms.ListBox
    Public WithEvents List_no As System.Windows.Forms.ListBox
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Copy_fu As System.Windows.Forms.TextBox
    Friend WithEvents bfu As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents com As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView101 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip100 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 行追加100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行コピー100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行貼付け100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行削除100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
#End Region
End Class
