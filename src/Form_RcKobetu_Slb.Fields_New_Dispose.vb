' Holds the form's private state fields, its constructor, and a disposal override that releases
' the designer's component container before the base form's cleanup.
Partial Public Class Form_RcKobetu_Slb
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Private Taitol As String = "RCｽﾗﾌﾞ"
    Private smsg As String = ""
    Private master_Position As String = ""
    Private Top_select As String = ""
    Private Grid1_Col_n As Short = 8
    Private check_Top_no As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even when releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
