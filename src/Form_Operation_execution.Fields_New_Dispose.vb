' Keeps per-form string, count and flag fields for a calculation/output window, builds its
' designer controls on construction, and frees its designer components before the base form
' disposes itself.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    Dim Taitol As String = "演算/出力処理"

    Dim DataGrid11_Col_n As Short = 15

    Dim Buk_kenci_org As String = ""
    Dim Buk_nobe_org As String = ""
    Dim Buk_kenci As String = ""
    Dim Buk_nobe As String = ""

    Dim second_Flg As Boolean = False


#Region "演算処理 Form Designer が必要とする Windows フォーム デザイナ変数です。"
#End Region

    ''' <summary>
    ''' InitializeComponent has to run here so that the designer controls exist before any other
    ''' code on the form touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub


#Region "演算処理 ユーザー コードは必ず Dispose メソッドで実行してください"
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if releasing the components throws.
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region

End Class
