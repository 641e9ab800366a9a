' Declares this form's tooltip and label controls as public fields that can raise events.
Partial Friend Class Form_Es_Pro_2017
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label6 As System.Windows.Forms.Label
#End Region


End Class
