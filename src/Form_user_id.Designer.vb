<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_user_id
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label_mePc = New System.Windows.Forms.Label()
        Me.Label_pro = New System.Windows.Forms.Label()
        Me.Label_ver = New System.Windows.Forms.Label()
        Me.Label_userNam = New System.Windows.Forms.Label()
        Me.Label_userCod = New System.Windows.Forms.Label()
        Me.Label_userPc = New System.Windows.Forms.Label()
        Me.Label_userRimit = New System.Windows.Forms.Label()
        Me.Label_userMode = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "プログラム名"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "バージョン"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "ユーザー名"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(35, 125)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "ユーザーID"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(35, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "使用PC名"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(35, 179)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 12)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "使用可能PC名"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(35, 208)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "使用期限"
        '
        'Label_mePc
        '
        Me.Label_mePc.AutoSize = True
        Me.Label_mePc.Location = New System.Drawing.Point(143, 151)
        Me.Label_mePc.Name = "Label_mePc"
        Me.Label_mePc.Size = New System.Drawing.Size(35, 12)
        Me.Label_mePc.TabIndex = 17
        Me.Label_mePc.Text = "*****"
        '
        'Label_pro
        '
        Me.Label_pro.AutoSize = True
        Me.Label_pro.Location = New System.Drawing.Point(143, 43)
        Me.Label_pro.Name = "Label_pro"
        Me.Label_pro.Size = New System.Drawing.Size(35, 12)
        Me.Label_pro.TabIndex = 18
        Me.Label_pro.Text = "*****"
        '
        'Label_ver
        '
        Me.Label_ver.AutoSize = True
        Me.Label_ver.Location = New System.Drawing.Point(143, 69)
        Me.Label_ver.Name = "Label_ver"
        Me.Label_ver.Size = New System.Drawing.Size(35, 12)
        Me.Label_ver.TabIndex = 19
        Me.Label_ver.Text = "*****"
        '
        'Label_userNam
        '
        Me.Label_userNam.AutoSize = True
        Me.Label_userNam.Location = New System.Drawing.Point(143, 97)
        Me.Label_userNam.Name = "Label_userNam"
        Me.Label_userNam.Size = New System.Drawing.Size(35, 12)
        Me.Label_userNam.TabIndex = 20
        Me.Label_userNam.Text = "*****"
        '
        'Label_userCod
        '
        Me.Label_userCod.AutoSize = True
        Me.Label_userCod.Location = New System.Drawing.Point(143, 125)
        Me.Label_userCod.Name = "Label_userCod"
        Me.Label_userCod.Size = New System.Drawing.Size(35, 12)
        Me.Label_userCod.TabIndex = 21
        Me.Label_userCod.Text = "*****"
        '
        'Label_userPc
        '
        Me.Label_userPc.AutoSize = True
        Me.Label_userPc.Location = New System.Drawing.Point(143, 179)
        Me.Label_userPc.Name = "Label_userPc"
        Me.Label_userPc.Size = New System.Drawing.Size(35, 12)
        Me.Label_userPc.TabIndex = 22
        Me.Label_userPc.Text = "*****"
        '
        'Label_userRimit
        '
        Me.Label_userRimit.AutoSize = True
        Me.Label_userRimit.Location = New System.Drawing.Point(143, 208)
        Me.Label_userRimit.Name = "Label_userRimit"
        Me.Label_userRimit.Size = New System.Drawing.Size(35, 12)
        Me.Label_userRimit.TabIndex = 23
        Me.Label_userRimit.Text = "*****"
        '
        'Label_userMode
        '
        Me.Label_userMode.AutoSize = True
        Me.Label_userMode.Location = New System.Drawing.Point(143, 236)
        Me.Label_userMode.Name = "Label_userMode"
        Me.Label_userMode.Size = New System.Drawing.Size(35, 12)
        Me.Label_userMode.TabIndex = 25
        Me.Label_userMode.Text = "*****"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 236)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "動作条件"
        '
        'Form_user_id
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(757, 297)
        Me.Controls.Add(Me.Label_userMode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label_userRimit)
        Me.Controls.Add(Me.Label_userPc)
        Me.Controls.Add(Me.Label_userCod)
        Me.Controls.Add(Me.Label_userNam)
        Me.Controls.Add(Me.Label_ver)
        Me.Controls.Add(Me.Label_pro)
        Me.Controls.Add(Me.Label_mePc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form_user_id"
        Me.Text = "ユーザー情報"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label_mePc As Label
    Friend WithEvents Label_pro As Label
    Friend WithEvents Label_ver As Label
    Friend WithEvents Label_userNam As Label
    Friend WithEvents Label_userCod As Label
    Friend WithEvents Label_userPc As Label
    Friend WithEvents Label_userRimit As Label
    Friend WithEvents Label_userMode As Label
    Friend WithEvents Label4 As Label
End Class
