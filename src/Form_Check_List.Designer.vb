<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Check_List
    Inherits Form_Check_List2

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Form_Check_List
        '
        Me.Name = "Form_Check_List"
        Me.Text = "Form_Check_List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
