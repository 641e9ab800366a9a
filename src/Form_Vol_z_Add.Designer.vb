<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Vol_z_Add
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Vol_z_Add))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_Put = New System.Windows.Forms.ToolStripMenuItem()
        Me.マスターPutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStrip301 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行追加301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行コピー301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行貼付け301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行削除301ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label_z = New System.Windows.Forms.Label()
        Me.DataGridView301 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Pict2 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gGL_Lvl = New System.Windows.Forms.TextBox()
        Me.Pict1 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_GL = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sGL_Lvl = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip301.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridView301, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Pict2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Put})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(951, 24)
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(951, 458)
        Me.SplitContainer1.SplitterDistance = 615
        Me.SplitContainer1.TabIndex = 328
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label_z)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView301)
        Me.SplitContainer2.Size = New System.Drawing.Size(615, 458)
        Me.SplitContainer2.SplitterDistance = 30
        Me.SplitContainer2.TabIndex = 953
        '
        'Label_z
        '
        Me.Label_z.AutoSize = True
        Me.Label_z.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_z.Location = New System.Drawing.Point(10, 10)
        Me.Label_z.Name = "Label_z"
        Me.Label_z.Size = New System.Drawing.Size(17, 12)
        Me.Label_z.TabIndex = 2
        Me.Label_z.Text = "★"
        '
        'DataGridView301
        '
        Me.DataGridView301.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView301.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.DataGridView301.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView301.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView301.Name = "DataGridView301"
        Me.DataGridView301.RowHeadersWidth = 40
        Me.DataGridView301.RowTemplate.Height = 21
        Me.DataGridView301.Size = New System.Drawing.Size(615, 424)
        Me.DataGridView301.TabIndex = 952
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Pict2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.gGL_Lvl)
        Me.Panel1.Controls.Add(Me.Pict1)
        Me.Panel1.Controls.Add(Me.ComboBox_GL)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.sGL_Lvl)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(332, 458)
        Me.Panel1.TabIndex = 4
        '
        'Pict2
        '
        Me.Pict2.Location = New System.Drawing.Point(8, 303)
        Me.Pict2.Name = "Pict2"
        Me.Pict2.Size = New System.Drawing.Size(310, 118)
        Me.Pict2.TabIndex = 7
        Me.Pict2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 275)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "設計GLから現況GLまでのレベル"
        '
        'gGL_Lvl
        '
        Me.gGL_Lvl.Location = New System.Drawing.Point(177, 269)
        Me.gGL_Lvl.Name = "gGL_Lvl"
        Me.gGL_Lvl.Size = New System.Drawing.Size(57, 19)
        Me.gGL_Lvl.TabIndex = 5
        Me.gGL_Lvl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Pict1
        '
        Me.Pict1.Location = New System.Drawing.Point(8, 83)
        Me.Pict1.Name = "Pict1"
        Me.Pict1.Size = New System.Drawing.Size(310, 118)
        Me.Pict1.TabIndex = 4
        Me.Pict1.TabStop = False
        '
        'ComboBox_GL
        '
        Me.ComboBox_GL.FormattingEnabled = True
        Me.ComboBox_GL.Location = New System.Drawing.Point(177, 11)
        Me.ComboBox_GL.Name = "ComboBox_GL"
        Me.ComboBox_GL.Size = New System.Drawing.Size(75, 20)
        Me.ComboBox_GL.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "設計GLから対象層までのレベル"
        '
        'sGL_Lvl
        '
        Me.sGL_Lvl.Location = New System.Drawing.Point(177, 43)
        Me.sGL_Lvl.Name = "sGL_Lvl"
        Me.sGL_Lvl.Size = New System.Drawing.Size(57, 19)
        Me.sGL_Lvl.TabIndex = 1
        Me.sGL_Lvl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "設計GLの対象となる層名称"
        '
        'Column1
        '
        Me.Column1.HeaderText = "層名称"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "層名称 (基礎)"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "階高(mm)"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "躯体ﾁｪｯｸ面積　　(㎡)"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "メモ"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 150
        '
        'Form_Vol_z_Add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(951, 482)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Vol_z_Add"
        Me.Text = "Form_Vol_z_Add"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip301.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridView301, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Pict2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem_Put As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents マスターPutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip301 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 行追加301ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行コピー301ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行貼付け301ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行削除301ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridView301 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Pict1 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox_GL As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sGL_Lvl As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Pict2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gGL_Lvl As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label_z As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
