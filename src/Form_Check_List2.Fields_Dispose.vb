' Declares the form's per-instance state: six print fonts, two print flags, area and
' classification values, file paths, grid column counts, item text strings and two list counters.
' It also holds the constructor and the disposal of designer components.
Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Dim smsg As String = ""               'システムメッセージ用
    Dim ret_String As String = ""         '値返し用
    Dim print_mode As String = ""         '区分設計書との分岐

    ''' <summary>
    ''' Each form instance creates its own fonts at construction, from 11 points down to 6 points.
    ''' </summary>
    Dim font11 As New Font("ＭＳ ゴシック", 11)       '印刷用フォントサイズ
    Dim font10 As New Font("ＭＳ ゴシック", 10)       '印刷用フォントサイズ
    Dim font9 As New Font("ＭＳ ゴシック", 9)        '印刷用フォントサイズ
    Dim font8 As New Font("ＭＳ ゴシック", 8)        '印刷用フォントサイズ
    Dim font7 As New Font("ＭＳ ゴシック", 7)        '印刷用フォントサイズ
    Dim font6 As New Font("ＭＳ ゴシック", 6)        '印刷用フォントサイズ
    Dim Print_rc_Flg As Boolean = False   '連壁項目印刷フラグ
    Dim Print_s_Flg As Boolean = False    '柱項目印刷フラグ

    '---------- 区分用 ------------
    Dim Taitol As String = "チェックリスト"
    Dim Buk_kenci_org As String = ""
    Dim Buk_nobe_org As String = ""
    Protected Buk_kenci_kbn As Double = 0
    Protected Buk_nobe_kbn As Double = 0
    Dim Check_File_path As String = ""
    Dim tab_n As Integer = 7
    Dim Matchi_File_path As String = ""
    Dim rc_menseki As Double = 0
    Dim s_menseki As Double = 0

    Dim Temp_Path_name_Header As String = ""  '一時作業フォルダー名
    Dim Grid_Col_n As Int16 = 15            'マッチング無し時の列数
    Dim Grid_matching_Col_n As Int16 = 9    'マッチングあり時の列数
    Dim Grid_sougou_Col_n As Int16 = 6      '総合あり時の列数

    'マッチング時
    Dim Yarikata As String = ""             'ヤリカタ  済み  bak 20200808
    Dim Sumidasi As String = ""             'スミダシ  20200827
    Dim Jiasiba As String = ""          '地足跡  済み
    Dim Gaibuasiba As String = ""       '外部足跡  済み
    Dim Anzentesuri As String = ""      'アンゼン手すり 済み
    Dim Naibuasiba As String = ""       '内部足跡  済み

    '総合時
    Dim Wakugumitana As String = ""      '枠組足場
    Dim Suicyokuyoujyou As String = ""   '垂直養生シート
    Dim Suiheiyoujyou As String = ""     '水平養生

    Dim kig_n As Integer = 1              '議事録用項目リスト番号
    Dim han_n As Integer = 1              '反映用項目リスト番号

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the fonts and defaults already exist
    ''' when the designer controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is Nothing when the designer added no components. When
            ' disposing is False, the call comes from finalization, and managed objects are left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base Form disposal still runs even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
