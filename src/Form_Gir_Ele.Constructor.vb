' Partial form class that declares its controls and three string fields, builds the controls on
' construction and releases them on disposal.
Option Strict Off

Partial Friend Class Form_Gir_Ele
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。

    Public WithEvents Copy_fu As TextBox
    Public WithEvents List_no As ListBox
    Public WithEvents Label15 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label1 As Label

    Dim Taitol As String = "梁ﾘｽﾄ"
    Dim Master_Potision As String = ""
    Dim List_no_Copy_fu As String = ""

    ''' <summary>
    ''' InitializeComponent runs first so the WithEvents controls exist before any other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
