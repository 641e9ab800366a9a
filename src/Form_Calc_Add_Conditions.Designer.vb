<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Calc_Add_Conditions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Calc_Add_Conditions))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Combo_ste_kg = New System.Windows.Forms.ComboBox()
        Me.Combo_ste_ton = New System.Windows.Forms.ComboBox()
        Me.Combo_bar_kg = New System.Windows.Forms.ComboBox()
        Me.Combo_bar_ton = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridView11 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(769, 325)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Combo_ste_kg)
        Me.TabPage1.Controls.Add(Me.Combo_ste_ton)
        Me.TabPage1.Controls.Add(Me.Combo_bar_kg)
        Me.TabPage1.Controls.Add(Me.Combo_bar_ton)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.CheckBox7)
        Me.TabPage1.Controls.Add(Me.CheckBox6)
        Me.TabPage1.Controls.Add(Me.CheckBox5)
        Me.TabPage1.Controls.Add(Me.CheckBox4)
        Me.TabPage1.Controls.Add(Me.CheckBox3)
        Me.TabPage1.Controls.Add(Me.CheckBox2)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(761, 299)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "内訳書"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Combo_ste_kg
        '
        Me.Combo_ste_kg.FormattingEnabled = True
        Me.Combo_ste_kg.Location = New System.Drawing.Point(461, 181)
        Me.Combo_ste_kg.Name = "Combo_ste_kg"
        Me.Combo_ste_kg.Size = New System.Drawing.Size(158, 20)
        Me.Combo_ste_kg.TabIndex = 18
        '
        'Combo_ste_ton
        '
        Me.Combo_ste_ton.FormattingEnabled = True
        Me.Combo_ste_ton.Location = New System.Drawing.Point(461, 158)
        Me.Combo_ste_ton.Name = "Combo_ste_ton"
        Me.Combo_ste_ton.Size = New System.Drawing.Size(158, 20)
        Me.Combo_ste_ton.TabIndex = 17
        '
        'Combo_bar_kg
        '
        Me.Combo_bar_kg.FormattingEnabled = True
        Me.Combo_bar_kg.Location = New System.Drawing.Point(461, 113)
        Me.Combo_bar_kg.Name = "Combo_bar_kg"
        Me.Combo_bar_kg.Size = New System.Drawing.Size(158, 20)
        Me.Combo_bar_kg.TabIndex = 16
        '
        'Combo_bar_ton
        '
        Me.Combo_bar_ton.FormattingEnabled = True
        Me.Combo_bar_ton.Location = New System.Drawing.Point(461, 90)
        Me.Combo_bar_ton.Name = "Combo_bar_ton"
        Me.Combo_bar_ton.Size = New System.Drawing.Size(158, 20)
        Me.Combo_bar_ton.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(625, 186)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "も同様"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(625, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "も同様"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(625, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "も同様"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(625, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 12)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "も同様"
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(28, 219)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(335, 16)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "但し、「木材材料の数量は、少数以下第3位を四捨五入」とする。"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(28, 183)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(427, 16)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Text = "但し、「鉄骨材料の重量は、ｋｇ単位の場合、少数以下を四捨五入して整数」とする。"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(28, 161)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(418, 16)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "但し、「鉄骨材料の重量は、トン単位の場合、少数以下第3位を四捨五入」とする。"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(28, 119)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(427, 16)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "但し、「鉄筋材料の重量は、ｋｇ単位の場合、少数以下を四捨五入して整数」とする。"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(28, 97)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(418, 16)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "但し、「鉄筋材料の重量は、トン単位の場合、少数以下第3位を四捨五入」とする。"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(28, 53)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(376, 16)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "但し、「１未満の場合、少数第3位を四捨五入」とする。【岡山地方に多い】"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(17, 17)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(287, 16)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "最終数量のまるめ処理は、「建築数量積算基準」による"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridView11)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(761, 299)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "材料ロス"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridView11
        '
        Me.DataGridView11.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView11.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn17, Me.Column5, Me.Column11_3})
        Me.DataGridView11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView11.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView11.Name = "DataGridView11"
        Me.DataGridView11.RowHeadersWidth = 200
        Me.DataGridView11.RowTemplate.Height = 21
        Me.DataGridView11.Size = New System.Drawing.Size(755, 293)
        Me.DataGridView11.TabIndex = 947
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "部位名称"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'Column5
        '
        Me.Column5.HeaderText = "割増(%)"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 60
        '
        'Column11_3
        '
        Me.Column11_3.HeaderText = "メモ"
        Me.Column11_3.Name = "Column11_3"
        Me.Column11_3.Width = 200
        '
        'Form_Calc_Add_Conditions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 325)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Calc_Add_Conditions"
        Me.Text = "内訳書・材料ロス"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridView11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView11 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Combo_ste_kg As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_ste_ton As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bar_kg As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_bar_ton As System.Windows.Forms.ComboBox
End Class
