<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Tategu_Ele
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Tategu_Ele))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_kbn = New System.Windows.Forms.ComboBox()
        Me.DataGridView101 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加ToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピーToolStripMenuItem, Me.行貼付けToolStripMenuItem, Me.ToolStripMenuItem1, Me.行削除ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(146, 104)
        '
        '行追加ToolStripMenuItem
        '
        Me.行追加ToolStripMenuItem.Name = "行追加ToolStripMenuItem"
        Me.行追加ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(142, 6)
        '
        '行コピーToolStripMenuItem
        '
        Me.行コピーToolStripMenuItem.Name = "行コピーToolStripMenuItem"
        Me.行コピーToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピーToolStripMenuItem.Text = "行コピー"
        '
        '行貼付けToolStripMenuItem
        '
        Me.行貼付けToolStripMenuItem.Name = "行貼付けToolStripMenuItem"
        Me.行貼付けToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付けToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(142, 6)
        '
        '行削除ToolStripMenuItem
        '
        Me.行削除ToolStripMenuItem.Name = "行削除ToolStripMenuItem"
        Me.行削除ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox_kbn)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView101)
        Me.SplitContainer1.Size = New System.Drawing.Size(1200, 603)
        Me.SplitContainer1.SplitterDistance = 57
        Me.SplitContainer1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "テンプレート区分"
        '
        'ComboBox_kbn
        '
        Me.ComboBox_kbn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_kbn.Items.AddRange(New Object() {"ローカル", "グローバル"})
        Me.ComboBox_kbn.Location = New System.Drawing.Point(120, 16)
        Me.ComboBox_kbn.Name = "ComboBox_kbn"
        Me.ComboBox_kbn.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox_kbn.TabIndex = 1
        '
        'DataGridView101
        '
        Me.DataGridView101.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView101.ColumnCount = 22
        Me.DataGridView101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView101.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView101.Name = "DataGridView101"
        Me.DataGridView101.RowHeadersWidth = 30
        Me.DataGridView101.RowTemplate.Height = 21
        Me.DataGridView101.Size = New System.Drawing.Size(1200, 542)
        Me.DataGridView101.TabIndex = 962
        '
        'Form_Tategu_Ele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 603)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Tategu_Ele"
        Me.Text = "Form_Tategu_Ele"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 行追加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行貼付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_kbn As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridView101 As System.Windows.Forms.DataGridView
End Class
