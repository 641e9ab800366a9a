<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Manual_Link
    Inherits System.Windows.Forms.Form

    'フォームが既存の破棄されたリストをクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Manual_Link))
        Me.Button_Master_Dir = New System.Windows.Forms.Button()
        Me.inp_TextBox = New System.Windows.Forms.TextBox()
        Me.out_TextBox = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label_BuiCFG_Dir = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog_Data_Dir = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog_Work_Dir = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog_Master_Dir = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label_KouMas_Dir = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button_Master_Dir
        '
        Me.Button_Master_Dir.Location = New System.Drawing.Point(29, 14)
        Me.Button_Master_Dir.Name = "Button_Master_Dir"
        Me.Button_Master_Dir.Size = New System.Drawing.Size(191, 28)
        Me.Button_Master_Dir.TabIndex = 153
        Me.Button_Master_Dir.Text = "リンクファイルの選択"
        Me.Button_Master_Dir.UseVisualStyleBackColor = True
        '
        'inp_TextBox
        '
        Me.inp_TextBox.BackColor = System.Drawing.SystemColors.Menu
        Me.inp_TextBox.Location = New System.Drawing.Point(29, 48)
        Me.inp_TextBox.Name = "inp_TextBox"
        Me.inp_TextBox.Size = New System.Drawing.Size(641, 19)
        Me.inp_TextBox.TabIndex = 154
        '
        'out_TextBox
        '
        Me.out_TextBox.Location = New System.Drawing.Point(29, 105)
        Me.out_TextBox.Name = "out_TextBox"
        Me.out_TextBox.Size = New System.Drawing.Size(641, 19)
        Me.out_TextBox.TabIndex = 155
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(261, 288)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(151, 34)
        Me.Button1.TabIndex = 156
        Me.Button1.Text = "リンク実行"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(327, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 157
        Me.Label1.Text = "↓"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(29, 339)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(641, 172)
        Me.ListBox1.TabIndex = 158
        '
        'Label_BuiCFG_Dir
        '
        Me.Label_BuiCFG_Dir.BackColor = System.Drawing.SystemColors.Menu
        Me.Label_BuiCFG_Dir.Location = New System.Drawing.Point(34, 178)
        Me.Label_BuiCFG_Dir.Name = "Label_BuiCFG_Dir"
        Me.Label_BuiCFG_Dir.Size = New System.Drawing.Size(641, 19)
        Me.Label_BuiCFG_Dir.TabIndex = 160
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(34, 144)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(186, 28)
        Me.Button2.TabIndex = 159
        Me.Button2.Text = "<Bui.cfg>のﾌｫﾙﾀﾞｰを指定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label_KouMas_Dir
        '
        Me.Label_KouMas_Dir.BackColor = System.Drawing.SystemColors.Menu
        Me.Label_KouMas_Dir.Location = New System.Drawing.Point(34, 251)
        Me.Label_KouMas_Dir.Name = "Label_KouMas_Dir"
        Me.Label_KouMas_Dir.Size = New System.Drawing.Size(641, 19)
        Me.Label_KouMas_Dir.TabIndex = 162
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(34, 217)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(186, 28)
        Me.Button3.TabIndex = 161
        Me.Button3.Text = "<工種ﾏｽﾀｰ>のﾌｫﾙﾀﾞｰを指定"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(32, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 17)
        Me.Label2.TabIndex = 163
        Me.Label2.Text = "出力ファイル名を指定"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Manual_Link
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 523)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_KouMas_Dir)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label_BuiCFG_Dir)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.out_TextBox)
        Me.Controls.Add(Me.inp_TextBox)
        Me.Controls.Add(Me.Button_Master_Dir)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Manual_Link"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form_Manual_Link"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Master_Dir As Button
    Friend WithEvents inp_TextBox As TextBox
    Friend WithEvents out_TextBox As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Label_BuiCFG_Dir As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents FolderBrowserDialog_Data_Dir As FolderBrowserDialog
    Friend WithEvents FolderBrowserDialog_Work_Dir As FolderBrowserDialog
    Friend WithEvents FolderBrowserDialog_Master_Dir As FolderBrowserDialog
    Friend WithEvents Label_KouMas_Dir As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Label2 As Label
End Class
