Partial Class Form_RcKobetu_Gir
    Inherits System.Windows.Forms.Form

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
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Dim Taitol As String = "RC梁"
    Dim smsg As String = ""

    Dim master_nam As String = ""
    Dim master_pos As Integer = 0

    Dim Top_select As String = ""

    Dim Grid1_Col_n As Int16 = 8

    Dim check_Top_no As String = ""

    Dim Grid_Gmas_Col_n As Int16 = 6
    Dim Grid_Slb_Col_n As Int16 = 6
    Dim Grid_Wal_Col_n As Int16 = 4

    Dim Tool_pos As String = ""
End Class
