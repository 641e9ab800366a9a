<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' At class level Dim makes a field Private, so this field and those below are visible only
    ''' inside this class, across all of its partial files. The colon ends the statement before the
    ''' trailing comment.
    ''' </summary>
    'Form_Operation_execution見出しテキスト・Start
    'Data='日々取込分Data格納先,Temp='日々取込分Temporory格納先
    'kobetu_data='個別見積時の日々取込分Data格納先,kobetu_Temp='個別見積時の日々取込分Temporory格納先
    Dim input_Data_path() As String
    Dim input_Temp_path() As String
    Dim input_Rckobetu_Data_path() As String
    ''' <summary>
    ''' Slots here sit one higher than in input_Temp_path. Cover data is (2) here but (1) there, and
    ''' external variables are (1) here but (0) there, so an index cannot be reused between the two
    ''' families.
    ''' </summary>
    Dim input_Rckobetu_Temp_path() As String
    Dim input_Skobetu_Data_path() As String
    Dim input_Skobetu_Temp_path() As String
    'input_Temp_path():(0)外部変数, (1)表紙Data, (2)宛先Data, (3)表紙formatData, (4)明細formatData
    'input_Rckobetu_Temp_path:(1)外部変数, (2)表紙Data, (3)宛先Data, (4)表紙formatData, (5)明細formatData, (6)見積比較Data, (7)見積比較Formtdata 
    Dim input_Rcichiren_Flg As Boolean : '見積比較の一連番号を持った集計Data=False
    Dim input_Sichiren_Flg As Boolean : '個別見積の一連番号を持った集計Data=False

    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until ReDim sizes them, so indexing Check_box_n,
    ''' _c or _p before that throws NullReferenceException.
    ''' </summary>
    Dim Check_box_n() As Short  ' OK ch_chk_nイメージ
    Dim Check_box_c() As Boolean  ' OK p_chk_1, Chk_sougou_p(9)作成時使用
    Dim Check_box_p() As Boolean  ' OK p_chk_1
    Dim DataGrid11_Cell_X As Integer   'DataGridView11のマウスポジションカーソル行
    Dim DataGrid11_Cell_Y As Integer   'DataGridView11のマウスポジションカーソル列
    Dim sort_gyo_n As Integer   '並び替えるレコードの行数
    Dim sort_ret_n As Integer   '並び替える列数
    ''' <summary>
    ''' These two-dimensional arrays are also Nothing until a ReDim gives them rows and columns. A
    ''' ReDim without Preserve discards whatever they held before.
    ''' </summary>
    Dim sort_org(,) As String   '並び替え前(ドラッグ&ドロップ)DataGridView11データ
    Dim sort_syo(,) As String   '並び替え後DataGridView11(カレント列)データ
    Dim Sort_jyuuzoku_Flg() As Boolean  '2列目以降の並び替え時の従属ソート条件
    ''' <summary>
    ''' As fields these flags start False. Per their comments they turn True only once the breakdown
    ''' sheet or the summary sheet is complete.
    ''' </summary>
    Dim meisai_Kai_page_Flg As Boolean  '明細書の改ページコードを削除時()=true(明細書の作成完了)
    Dim sougou_Kai_page_Flg As Boolean  '総合計明細書の改ページコードを削除時()=true(総合明細表の作成完了)
    ''' <summary>
    ''' Names and contents live in two separate arrays with one counter. Where a name and its
    ''' content are matched by index, both arrays have to be resized and filled together.
    ''' </summary>
    Dim Global_hen_n As Integer     '変数格納用のカウンタ
    Dim Global_hen() As String      '変数nameを格納
    Dim Global_val() As String      '変数内容を格納・・・内訳書チェックのみで行う
    ''' <summary>
    ''' The digit in each Sort_mas name does not match its start column. nam0 starts at column 3,
    ''' nam1 at 2 and nam2 at 1, while nam3 covers column 0. Each array is followed by its own
    ''' Integer field.
    ''' </summary>
    Dim Sort_mas_nam0() As String  '各項目のsort開始（3列目から)
    Dim Sort_mas_n0 As Integer
    Dim Sort_mas_nam1() As String  '各項目のsort開始（2列目から）
    Dim Sort_mas_n1 As Integer
    Dim Sort_mas_nam2() As String  '各項目のsort開始（1列目から) 
    Dim Sort_mas_n2 As Integer
    Dim Sort_mas_nam3() As String  '各項目のsort以降（0列 内訳書項目)
    Dim Sort_mas_n3 As Integer
    ''' <summary>
    ''' Starts at 0 until it is filled from the heading data.
    ''' </summary>
    Dim Numbering_No As Integer      'ページ番号(見出しデータから取得)
    ''' <summary>
    ''' Starting False means page numbers leave out the cover until the option sets this flag.
    ''' </summary>
    Dim Numbering_hyousi_Flg As Boolean 'Flg:表紙も含めてページ番号:true, 表紙を除いてページ番号=false
    Dim Numbering_fs_Flg As Boolean 'Flg:page数 alias focePage数増減 true:なし=false
    ''' <summary>
    ''' Both names are held per form instance and stay Nothing until they are assigned.
    ''' </summary>
    Dim uch_File_name As String     'uch_file_name保存（alias見出し）
    Dim kei_File_name As String     'kei_file_name保存（alias見出し）
End Class
