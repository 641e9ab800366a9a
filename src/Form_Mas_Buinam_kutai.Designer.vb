<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Mas_Buinam_kutai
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Mas_Buinam_kutai))
        Me.RC_ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加Rc_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピーRc_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付けRc_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除Rc_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.Label_S = New System.Windows.Forms.Label()
        Me.S_View = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S_View_syu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label_Rc = New System.Windows.Forms.Label()
        Me.Rc_View = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rc_view_syu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Master_Get = New System.Windows.Forms.Button()
        Me.Button_Master_Put = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.S_ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加S_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピーS_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付けS_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除S_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.RC_ContextMenuStrip.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.S_View, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.Rc_View, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.S_ContextMenuStrip.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RC_ContextMenuStrip
        '
        Me.RC_ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加Rc_ToolStripMenuItem, Me.ToolStripSeparator1, Me.行コピーRc_ToolStripMenuItem, Me.行貼付けRc_ToolStripMenuItem, Me.ToolStripSeparator2, Me.行削除Rc_ToolStripMenuItem})
        Me.RC_ContextMenuStrip.Name = "ContextMenuStrip3"
        Me.RC_ContextMenuStrip.Size = New System.Drawing.Size(146, 104)
        '
        '行追加Rc_ToolStripMenuItem
        '
        Me.行追加Rc_ToolStripMenuItem.Name = "行追加Rc_ToolStripMenuItem"
        Me.行追加Rc_ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加Rc_ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(142, 6)
        '
        '行コピーRc_ToolStripMenuItem
        '
        Me.行コピーRc_ToolStripMenuItem.Name = "行コピーRc_ToolStripMenuItem"
        Me.行コピーRc_ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピーRc_ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付けRc_ToolStripMenuItem
        '
        Me.行貼付けRc_ToolStripMenuItem.Name = "行貼付けRc_ToolStripMenuItem"
        Me.行貼付けRc_ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付けRc_ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(142, 6)
        '
        '行削除Rc_ToolStripMenuItem
        '
        Me.行削除Rc_ToolStripMenuItem.Name = "行削除Rc_ToolStripMenuItem"
        Me.行削除Rc_ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除Rc_ToolStripMenuItem.Text = "行削除 (切取)"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(798, 514)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "鉄骨"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label_S)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.S_View)
        Me.SplitContainer4.Size = New System.Drawing.Size(792, 508)
        Me.SplitContainer4.SplitterDistance = 40
        Me.SplitContainer4.TabIndex = 1
        '
        'Label_S
        '
        Me.Label_S.AutoSize = True
        Me.Label_S.ForeColor = System.Drawing.Color.Red
        Me.Label_S.Location = New System.Drawing.Point(28, 14)
        Me.Label_S.Name = "Label_S"
        Me.Label_S.Size = New System.Drawing.Size(203, 12)
        Me.Label_S.TabIndex = 13
        Me.Label_S.Text = " 鉄骨 固定値＝柱, 大梁, 片持梁, 小梁 "
        '
        'S_View
        '
        Me.S_View.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.S_View.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.S_View_syu, Me.DataGridViewTextBoxColumn2})
        Me.S_View.Dock = System.Windows.Forms.DockStyle.Fill
        Me.S_View.Location = New System.Drawing.Point(0, 0)
        Me.S_View.Name = "S_View"
        Me.S_View.RowHeadersWidth = 30
        Me.S_View.RowTemplate.Height = 21
        Me.S_View.Size = New System.Drawing.Size(792, 464)
        Me.S_View.TabIndex = 963
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "登録部位名称"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 120
        '
        'S_View_syu
        '
        Me.S_View_syu.HeaderText = "最終集計方法"
        Me.S_View_syu.Name = "S_View_syu"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(52, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(482, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "グレー反転行は""固定名称""です。変更・削除・重複がありますと、一連計算にてｴﾗｰの原因になります"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(35, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(487, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "※部位名称は、一貫・個別の自動計算において、事前に予約され、""固定""とされている名称がありま" & _
            "す"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(798, 514)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ＲＣ・土工"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label_Rc)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Rc_View)
        Me.SplitContainer3.Size = New System.Drawing.Size(792, 508)
        Me.SplitContainer3.SplitterDistance = 40
        Me.SplitContainer3.TabIndex = 0
        '
        'Label_Rc
        '
        Me.Label_Rc.AutoSize = True
        Me.Label_Rc.ForeColor = System.Drawing.Color.Red
        Me.Label_Rc.Location = New System.Drawing.Point(28, 14)
        Me.Label_Rc.Name = "Label_Rc"
        Me.Label_Rc.Size = New System.Drawing.Size(432, 12)
        Me.Label_Rc.TabIndex = 16
        Me.Label_Rc.Text = " RC･土工 固定値＝独立基礎, 基礎梁, 底盤, 柱, 大梁, 片持梁, 小梁 , 床, 片持床, 壁 "
        '
        'Rc_View
        '
        Me.Rc_View.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Rc_View.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.Rc_view_syu, Me.Column4})
        Me.Rc_View.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Rc_View.Location = New System.Drawing.Point(0, 0)
        Me.Rc_View.Name = "Rc_View"
        Me.Rc_View.RowHeadersWidth = 30
        Me.Rc_View.RowTemplate.Height = 21
        Me.Rc_View.Size = New System.Drawing.Size(792, 464)
        Me.Rc_View.TabIndex = 963
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "登録部位名称"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 120
        '
        'Rc_view_syu
        '
        Me.Rc_view_syu.HeaderText = "最終集計方法"
        Me.Rc_view_syu.Name = "Rc_view_syu"
        '
        'Column4
        '
        Me.Column4.HeaderText = "メモ"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 200
        '
        'Button_Master_Get
        '
        Me.Button_Master_Get.Location = New System.Drawing.Point(291, 9)
        Me.Button_Master_Get.Name = "Button_Master_Get"
        Me.Button_Master_Get.Size = New System.Drawing.Size(231, 31)
        Me.Button_Master_Get.TabIndex = 18
        Me.Button_Master_Get.Text = "マスターフォルダーのデータを読込み"
        Me.Button_Master_Get.UseVisualStyleBackColor = True
        '
        'Button_Master_Put
        '
        Me.Button_Master_Put.Location = New System.Drawing.Point(19, 9)
        Me.Button_Master_Put.Name = "Button_Master_Put"
        Me.Button_Master_Put.Size = New System.Drawing.Size(231, 31)
        Me.Button_Master_Put.TabIndex = 17
        Me.Button_Master_Put.Text = "現在の表示をマスターフォルダーに格納"
        Me.Button_Master_Put.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(806, 540)
        Me.TabControl1.TabIndex = 1
        '
        'S_ContextMenuStrip
        '
        Me.S_ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行追加S_ToolStripMenuItem, Me.ToolStripSeparator3, Me.行コピーS_ToolStripMenuItem, Me.行貼付けS_ToolStripMenuItem, Me.ToolStripSeparator4, Me.行削除S_ToolStripMenuItem})
        Me.S_ContextMenuStrip.Name = "ContextMenuStrip3"
        Me.S_ContextMenuStrip.Size = New System.Drawing.Size(146, 104)
        '
        '行追加S_ToolStripMenuItem
        '
        Me.行追加S_ToolStripMenuItem.Name = "行追加S_ToolStripMenuItem"
        Me.行追加S_ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行追加S_ToolStripMenuItem.Text = "行追加"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(142, 6)
        '
        '行コピーS_ToolStripMenuItem
        '
        Me.行コピーS_ToolStripMenuItem.Name = "行コピーS_ToolStripMenuItem"
        Me.行コピーS_ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行コピーS_ToolStripMenuItem.Text = "行コピー"
        '
        '行貼付けS_ToolStripMenuItem
        '
        Me.行貼付けS_ToolStripMenuItem.Name = "行貼付けS_ToolStripMenuItem"
        Me.行貼付けS_ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行貼付けS_ToolStripMenuItem.Text = "行貼付 (挿入)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(142, 6)
        '
        '行削除S_ToolStripMenuItem
        '
        Me.行削除S_ToolStripMenuItem.Name = "行削除S_ToolStripMenuItem"
        Me.行削除S_ToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.行削除S_ToolStripMenuItem.Text = "行削除 (切取)"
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button_Master_Get)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button_Master_Put)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(806, 642)
        Me.SplitContainer1.SplitterDistance = 98
        Me.SplitContainer1.TabIndex = 2
        '
        'Form_Mas_Buinam_kutai
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(806, 642)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Mas_Buinam_kutai"
        Me.Text = "Form_Mas_Buinam_kutai"
        Me.RC_ContextMenuStrip.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.S_View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.Rc_View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.S_ContextMenuStrip.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RC_ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 行追加Rc_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行コピーRc_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行貼付けRc_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行削除Rc_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label_S As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents S_View As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Rc_View As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label_Rc As System.Windows.Forms.Label
    Friend WithEvents S_ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 行追加S_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行コピーS_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行貼付けS_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行削除S_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_Master_Get As System.Windows.Forms.Button
    Friend WithEvents Button_Master_Put As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S_View_syu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rc_view_syu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
