' Holds the form's constructor, its dispose override, and fields shared by the form's other
' partial code; every field starts as an empty string except the title and the starting column.
Option Strict Off

Partial Public Class Form_RcKobetu_Col
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    '-------------------------------------------------
    'Public Form

    Dim Taitol As String = "RC柱" 'ﾌｫｰⅿの選択のための変数

    '-------------------------------------------------
    'Private 変数

    Dim smsg As String = "" 'ﾒｯｾｰｼﾞ表示用ﾒｯｾｰｼﾞ

    Dim master_nam As String = ""    '構造図名
    Dim master_pos As String = ""    '柱位置状況

    Dim Top_select As String = ""    '鉄筋径セレクトの最上段
    Dim Grid1_Col_n As Short = 8    'Grid1の2段目(X向きFDb)以降の開始列 (RC柱コードは 8)


    Dim check_Top_no As String = ""    '一覧の追加の際にチェックする対象

    ''' <summary>
    ''' InitializeComponent runs here so the designer's controls exist before any other form code
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, not during finalization, and
            ' are skipped when the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base dispose sits in Finally so the form's own resources are released even if
            ' disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
