' Holds the form's per-instance fields, which start as empty strings, zero or fixed counts, plus
' its constructor and its disposal of designer-created components before base cleanup.
Partial Public Class Form_RcKobetu_Wpl
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Dim Taitol As String = "RC壁"
    Dim smsg As String = ""
    Dim master_nam As String = ""
    Dim master_pos As Integer = 0
    Dim Top_select As String = ""
    Dim Grid1_Col_n As Short = 8

    Dim check_Top_no As String = ""


    Dim Grid_Opn_Col_n As Short = 14
    Dim Grid_Srt_Col_n As Short = 12
    Dim Tool_pos As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call, and only if any
            ' were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is cleaned up even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
