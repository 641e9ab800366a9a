<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_Title_Output
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Pag0 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Sec1 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Sec0 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Title = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Pag1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Sec2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.hou0 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Sec3 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(85, 193)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(59, 12)
        Me.Label49.TabIndex = 18
        Me.Label49.Text = "参照ページ"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Pag0
        '
        Me.Pag0.Location = New System.Drawing.Point(150, 193)
        Me.Pag0.Name = "Pag0"
        Me.Pag0.Size = New System.Drawing.Size(428, 19)
        Me.Pag0.TabIndex = 17
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(38, 83)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(106, 12)
        Me.Label48.TabIndex = 16
        Me.Label48.Text = "サブセクション タイトル"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Sec1
        '
        Me.Sec1.Location = New System.Drawing.Point(150, 83)
        Me.Sec1.Name = "Sec1"
        Me.Sec1.Size = New System.Drawing.Size(428, 19)
        Me.Sec1.TabIndex = 15
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(57, 58)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 12)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "セクション タイトル"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Sec0
        '
        Me.Sec0.Location = New System.Drawing.Point(150, 58)
        Me.Sec0.Name = "Sec0"
        Me.Sec0.Size = New System.Drawing.Size(428, 19)
        Me.Sec0.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(79, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "計算書区分"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Title
        '
        Me.Title.BackColor = System.Drawing.SystemColors.Menu
        Me.Title.Location = New System.Drawing.Point(150, 21)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(294, 19)
        Me.Title.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(61, 214)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 12)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "一貫参照ページ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Pag1
        '
        Me.Pag1.Location = New System.Drawing.Point(150, 214)
        Me.Pag1.Name = "Pag1"
        Me.Pag1.Size = New System.Drawing.Size(428, 19)
        Me.Pag1.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 12)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "サブサブセクション タイトル(1)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Sec2
        '
        Me.Sec2.Location = New System.Drawing.Point(150, 108)
        Me.Sec2.Name = "Sec2"
        Me.Sec2.Size = New System.Drawing.Size(428, 19)
        Me.Sec2.TabIndex = 29
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(115, 250)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "方針"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'hou0
        '
        Me.hou0.Location = New System.Drawing.Point(150, 250)
        Me.hou0.Multiline = True
        Me.hou0.Name = "hou0"
        Me.hou0.Size = New System.Drawing.Size(428, 74)
        Me.hou0.TabIndex = 31
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 12)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "サブサブセクション タイトル(2)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Sec3
        '
        Me.Sec3.Location = New System.Drawing.Point(150, 133)
        Me.Sec3.Name = "Sec3"
        Me.Sec3.Size = New System.Drawing.Size(428, 19)
        Me.Sec3.TabIndex = 33
        '
        'Form_Title_Output
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 350)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Sec3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.hou0)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Sec2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Pag1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Title)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Pag0)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Sec1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Sec0)
        Me.Name = "Form_Title_Output"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "計算書タイトル"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label49 As Label
    Friend WithEvents Pag0 As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents Sec1 As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents Sec0 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Title As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Pag1 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Sec2 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents hou0 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Sec3 As TextBox
End Class
