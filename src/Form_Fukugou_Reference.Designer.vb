<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Fukugou_Reference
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Fukugou_Reference))
        Me.Button_Common_Dir = New System.Windows.Forms.Button()
        Me.Label_Common_Dir = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog_Common_Dir = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'Button_Common_Dir
        '
        Me.Button_Common_Dir.Location = New System.Drawing.Point(32, 44)
        Me.Button_Common_Dir.Name = "Button_Common_Dir"
        Me.Button_Common_Dir.Size = New System.Drawing.Size(151, 28)
        Me.Button_Common_Dir.TabIndex = 171
        Me.Button_Common_Dir.Text = "共通ﾃﾞｰﾀﾌｫﾙﾀﾞｰの選択"
        Me.Button_Common_Dir.UseVisualStyleBackColor = True
        '
        'Label_Common_Dir
        '
        Me.Label_Common_Dir.AutoSize = True
        Me.Label_Common_Dir.Location = New System.Drawing.Point(189, 52)
        Me.Label_Common_Dir.Name = "Label_Common_Dir"
        Me.Label_Common_Dir.Size = New System.Drawing.Size(65, 12)
        Me.Label_Common_Dir.TabIndex = 172
        Me.Label_Common_Dir.Text = "**********"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 12)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = "物件ごとの「共通ﾃﾞｰﾀﾌｫﾙﾀﾞｰ」　"
        '
        'Form_Fukugou_Reference
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 128)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_Common_Dir)
        Me.Controls.Add(Me.Label_Common_Dir)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Fukugou_Reference"
        Me.Text = "Form_Fukugou_Reference"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button_Common_Dir As Button
    Friend WithEvents Label_Common_Dir As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents FolderBrowserDialog_Common_Dir As FolderBrowserDialog
End Class
