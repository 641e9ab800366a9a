<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Mas_Ste_Zai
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Mas_Ste_Zai))
        Me.Button_x_Gyou_Del = New System.Windows.Forms.Button()
        Me.Button_x_Gyou_Add = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_x_Gyou_Del
        '
        Me.Button_x_Gyou_Del.Location = New System.Drawing.Point(668, 274)
        Me.Button_x_Gyou_Del.Name = "Button_x_Gyou_Del"
        Me.Button_x_Gyou_Del.Size = New System.Drawing.Size(60, 34)
        Me.Button_x_Gyou_Del.TabIndex = 15
        Me.Button_x_Gyou_Del.Text = "行削除"
        Me.Button_x_Gyou_Del.UseVisualStyleBackColor = True
        '
        'Button_x_Gyou_Add
        '
        Me.Button_x_Gyou_Add.Location = New System.Drawing.Point(668, 234)
        Me.Button_x_Gyou_Add.Name = "Button_x_Gyou_Add"
        Me.Button_x_Gyou_Add.Size = New System.Drawing.Size(60, 34)
        Me.Button_x_Gyou_Add.TabIndex = 14
        Me.Button_x_Gyou_Add.Text = "行追加"
        Me.Button_x_Gyou_Add.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(36, 22)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(615, 504)
        Me.DataGridView1.TabIndex = 13
        '
        'Form_Mas_Ste_Zai
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 538)
        Me.Controls.Add(Me.Button_x_Gyou_Del)
        Me.Controls.Add(Me.Button_x_Gyou_Add)
        Me.Controls.Add(Me.DataGridView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Mas_Ste_Zai"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "鋼種マスター"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_x_Gyou_Del As System.Windows.Forms.Button
    Friend WithEvents Button_x_Gyou_Add As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
