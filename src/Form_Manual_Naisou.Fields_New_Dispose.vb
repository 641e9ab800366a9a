' Declares the state of a partial Windows form: flags, saved positions and the grid column and row
' indices that write checks on change compare against. It also holds the form's constructor and
' disposal. Each new instance starts with these field defaults, then the constructor builds the
' controls, and Dispose frees the component container before the base form.
Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    '''************************************************************************************************
    '''**　　機能：内装フレームイベント集
    '''**　　引数：なし
    '''**　戻り値：なし
    '''************************************************************************************************
    Dim smsg As String = ""
    'Grid Event
    Dim Starting_Flg As Boolean = True          '起動フラグ
    Dim master_Position As String = ""          '親画面のポジション
    Dim Top_select As String = ""              '読込時の左上データ
    Dim Row_Position As String = ""           '行位置
    Dim Temp_Path_name_Header As String = ""  'minidbの作成先 Path_name

    '---- グリッド変更時にメッセージボックスを表示するかのフラグ -----
    Dim Grid1_Col_n As Short = 6                    '変更時に書込チェックをする目的の列Index
    Dim Grid1_Row_n As Short = 1                    '変更時に書込チェックをする目的の行Index
    ''' <summary>
    ''' Starts at -1, below any grid row index, so no row counts as saved until one is stored.
    ''' </summary>
    Dim old_DataGrid1_y As Integer = -1             'データグリッド１の行番号を保存
    Dim check_Top_no As String = ""                 'データグリッド上段のチェック制御用
    '----２段目（検索結果）
    Dim Search_Col_n As Short = 6

    Dim Grid201_Col_n As Short = 5                  '変更時に書込チェックをする目的の列Index
    Dim Grid201_Row_n As Short = 3                  '変更時に書込チェックをする目的の行Index

    Dim Grid301_Col_n As Short = 2                  '変更時に書込チェックをする目的の列Index

    '---- 複合フレーム そのほか変更時に表示するボタン表示決定メソッド -----
    Dim Fukugou_Col_n As Short = 7      '変更時に書込チェックをする目的の列Index

    '---- Ｄ以降のグリッドを変更時に他のグリッドと関連してチェックする場合のスイッチ -----
    Dim Grid401_Col_n As Short = 7          '変更時に書込チェックをする目的の列Index
    Dim Grid501_Col_n As Short = 2          '変更時に書込チェックをする目的の列Index

    ''' <summary>
    ''' InitializeComponent builds the designer-defined controls, so it must run before any of them
    ''' are used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form dispose even if freeing the components throws.
        Try
            ' Components are freed only on explicit disposal, not during finalization, and only
            ' when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。

End Class
