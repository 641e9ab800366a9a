' Keeps the form's state in fields: selection and path strings, fixed grid column and row sizes,
' and several integer counters that start at zero. It also has the constructor, which builds the
' designer controls, and the disposal, which releases those components before the base form.
Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Dim smsg As String = ""
    Dim master_Position As String = ""
    Dim Top_select As String = ""
    Dim Temp_Path_name_Header As String = ""

    Dim Grid1_Col_n As Short = 8
    Dim Grid1_Row_n As Short = 1
    Dim check_Top_no As String = ""

    Dim Grid101_Col_n As Short = 14
    Dim Search_Col_n As Short = 7

    Dim Grid201_Col_n As Short = 7
    Dim Grid201_Row_n As Short = 2

    Dim Grid301_Col_n As Short = 11
    Dim Grid501_Col_n As Short = 2


    Dim koz_h_n As Integer = 0
    Dim koz_sh_n As Integer = 0
    Dim koz_i_n As Integer = 0
    Dim koz_c_n As Integer = 0
    Dim koz_lc_n As Integer = 0
    Dim koz_box_n As Integer = 0
    Dim koz_pip_n As Integer = 0
    Dim koz_gir_n As Integer = 0
    Dim koz_col_n As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call. When disposing is False,
            ' as from a finalizer, managed objects are left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This is in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
