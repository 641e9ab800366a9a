' Gives the form a constructor, a Dispose override that releases its component container before
' base cleanup, and per-instance fields for the title, messages and grid column counts.
Partial Class Form_SKobetu_Gir
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes base disposal run even if disposing the container throws.
        Try
            ' The container is released only on explicit disposal, not finalization, and only when
            ' it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。

    '
    Dim Taitol As String = "S梁"
    '
    Dim smsg As String = ""
    Dim master_nam As String = ""
    Dim master_pos As Integer = 0
    '
    Dim Top_select As String = ""
    '
    Dim Grid1_Col_n As Int16 = 8    ' Grid1_Colは8行目まで使用してる (変えたければStateItiran_grid to Form_Skobetu_Gir_Load_0_0とTip_kaisyaku_setを見る)
    Dim check_Top_no As String = ""
    Dim Grid101_Col_n As Int16 = 14 ' Grid101_Col
    Dim Tool_pos As String = ""
    '
    Dim jntList_n As Integer = 0
    Dim sigList_n As Integer = 0
    '
    Dim else_n As Integer = 0
End Class
