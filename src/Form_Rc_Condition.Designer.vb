Partial Class Form_Rc_Condition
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

    Private Taitol As String = "ＲＣ部材条件"        'タイトル----------------------------------------------------------------

    Private smsg As String = ""                     'ユーザーメッセージ--------------------------------------------
    '-----------------------------------------------------------------------------------



    Private Grid_Fnd_Col_n As Short = 2
    Private Grid_Fnd_Row_n As Short = 18

    Private Grid_Col_Col_n As Short = 3
    Private Grid_Col_Row_n As Short = 20

    Private Grid_Gir_Col_n As Short = 3
    Private Grid_Gir_Row_n As Short = 22

    Private Grid_Slb_Col_n As Short = 3
    Private Grid_Slb_Row_n As Short = 11

    Private Grid_Wpl_Col_n As Short = 3
    Private Grid_Wpl_Row_n As Short = 8

    Private List_pos As Short = 0


End Class
