' Partial part of the form that holds its working fields with their starting values and supplies
' the constructor and the disposal override.
Partial Public Class Form_SKobetu_Col
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Dim Taitol As String = "S柱"
    Dim smsg As String = ""

    Dim master_nam As String = ""
    Dim master_pos As Integer = 0
    Dim Top_select As String = ""

    Dim Grid1_Col_n As Short = 8

    Dim check_Top_no As String = ""

    Dim Grid2_Col_n As Short = 19
    Dim Grid101_Col_n As Short = 14

    Dim bplList_n As Integer = 0
    Dim jntList_n As Integer = 0
    Dim sigList_n As Integer = 0
    Dim else_n As Integer = 0

    Dim Panel_dew_ww0 As Double = 25.0
    Dim Panel_dew_ww1 As Double = 30.0
    Dim Panel_dew_jyo As Double = 28.0


    '2020/02/03 3~5行目_Daiya_PL計算→ダイヤ
    Dim Daiya_PL_siz_up_jyo As Integer = 2
    Dim Daiya_PL_max_jyo As Integer = 40
    Dim Daiya_PL_min_jyo As Integer = 19
    Dim soto_Daiya_PL_jyo As String = ""
    Dim uchi_Daiya_PL_jyo As String = ""
    '2020/02/01_パネル共通寸法_追加
    Dim Panel_soto_zai_jyo As String = "SN490C"
    Dim Panel_uchi_zai_jyo As String = "SN490B"

    ''' <summary>
    ''' InitializeComponent must run first so the designer-built controls exist before any other
    ''' code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is released only on an explicit dispose and only if it was
            ' created, so a finalizer call touches no managed objects.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally means the base form still cleans up even when disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
