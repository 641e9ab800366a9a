<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Master_Edit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Master_Edit))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button_Gyou_Del = New System.Windows.Forms.Button()
        Me.Button_Gyou_Add = New System.Windows.Forms.Button()
        Me.Button_mov_dn = New System.Windows.Forms.Button()
        Me.Button_mov_up = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(28, 53)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(674, 510)
        Me.DataGridView1.TabIndex = 300
        '
        'Button_Gyou_Del
        '
        Me.Button_Gyou_Del.Location = New System.Drawing.Point(708, 170)
        Me.Button_Gyou_Del.Name = "Button_Gyou_Del"
        Me.Button_Gyou_Del.Size = New System.Drawing.Size(60, 34)
        Me.Button_Gyou_Del.TabIndex = 302
        Me.Button_Gyou_Del.Text = "行削除"
        Me.Button_Gyou_Del.UseVisualStyleBackColor = True
        '
        'Button_Gyou_Add
        '
        Me.Button_Gyou_Add.Location = New System.Drawing.Point(708, 130)
        Me.Button_Gyou_Add.Name = "Button_Gyou_Add"
        Me.Button_Gyou_Add.Size = New System.Drawing.Size(60, 34)
        Me.Button_Gyou_Add.TabIndex = 301
        Me.Button_Gyou_Add.Text = "行追加"
        Me.Button_Gyou_Add.UseVisualStyleBackColor = True
        '
        'Button_mov_dn
        '
        Me.Button_mov_dn.Location = New System.Drawing.Point(708, 291)
        Me.Button_mov_dn.Name = "Button_mov_dn"
        Me.Button_mov_dn.Size = New System.Drawing.Size(60, 34)
        Me.Button_mov_dn.TabIndex = 304
        Me.Button_mov_dn.Text = "▼移動"
        Me.Button_mov_dn.UseVisualStyleBackColor = True
        '
        'Button_mov_up
        '
        Me.Button_mov_up.Location = New System.Drawing.Point(708, 251)
        Me.Button_mov_up.Name = "Button_mov_up"
        Me.Button_mov_up.Size = New System.Drawing.Size(60, 34)
        Me.Button_mov_up.TabIndex = 303
        Me.Button_mov_up.Text = "▲移動"
        Me.Button_mov_up.UseVisualStyleBackColor = True
        '
        'Form_Master_Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 575)
        Me.Controls.Add(Me.Button_mov_dn)
        Me.Controls.Add(Me.Button_mov_up)
        Me.Controls.Add(Me.Button_Gyou_Del)
        Me.Controls.Add(Me.Button_Gyou_Add)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Master_Edit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "マスター編集"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button_Gyou_Del As Button
    Friend WithEvents Button_Gyou_Add As Button
    Friend WithEvents Button_mov_dn As Button
    Friend WithEvents Button_mov_up As Button
End Class
