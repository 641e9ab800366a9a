' Holds a partial Windows Forms form's state as fields only: paths, names, a message-box result,
' and, for each of several grids, an integer cell-coordinate pair, with three grids also keeping a
' selection count beside a two-dimensional string array.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Dim Taitol As String '受け渡しタイトル
    Dim Data_path As String '判例読込元Path
    Dim ans As MsgBoxResult '戻り値
    Dim kek As Double
    Dim smst As String '項目内容の頭の文字（２文字に変更）

    Dim Add_Position As Integer
    Dim Fukugou_List_master_Flg As Boolean
    Dim mas_Koumoku_path As String
    Dim Kom_n As Integer
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until code sizes it.
    ''' </summary>
    Dim Kom_nam(,) As String


    '列数カウント変数

    '複数選択関係
    Dim DataGrid1_Select_n As Integer '複数選択個数をカウント
    ''' <summary>
    ''' Unsized like the other selection arrays, so it is Nothing until given bounds.
    ''' </summary>
    Dim DataGrid1_Select_y(,) As String 'CTRL選択データ保存Matrix
    ''' <summary>
    ''' Both names in one Dim share the As Integer type and start at zero.
    ''' </summary>
    Dim DataGrid1_Cell_X, DataGrid1_Cell_Y As Integer 'セル座標


    Dim DataGrid2_Cell_X, DataGrid2_Cell_Y As Integer 'セル座標

    '単価・数量データ行変更
    Dim DataGrid101_Cell_X, DataGrid101_Cell_Y As Integer 'セル座標
    Dim DataGrid102_Cell_X, DataGrid102_Cell_Y As Integer 'セル座標
    Dim DataGrid103_Cell_X, DataGrid103_Cell_Y As Integer 'セル座標
    Dim DataGrid104_Cell_X, DataGrid104_Cell_Y As Integer 'セル座標
    Dim DataGrid105_Cell_X, DataGrid105_Cell_Y As Integer 'セル座標

    'リストボックス serchデータ関係

    Dim DataGrid201_Cell_X, DataGrid201_Cell_Y As Integer 'セル座標

    Dim Fukugou_List_path As String

    Dim DataGrid301_Select_n As Integer '複数選択個数をカウント
    Dim DataGrid301_Select_y(,) As String 'CTRL選択データ保存Matrix
    Dim DataGrid301_Cell_X, DataGrid301_Cell_Y As Integer 'セル座標


    '複数選択関係
    Dim DataGrid401_Select_n As Integer '複数選択個数をカウント
    Dim DataGrid401_Select_y(,) As String 'CTRL選択データ保存Matrix
    Dim DataGrid401_Cell_X, DataGrid401_Cell_Y As Integer 'セル座標
    Dim Input_List_path As String
    Dim Input_List_name As String

    Dim DataGrid501_Select_n As Integer '複数選択個数をカウント
    Dim DataGrid501_Select_y(,) As String 'CTRL選択データ保存Matrix
    Dim DataGrid501_Cell_X, DataGrid501_Cell_Y As Integer 'セル座標

    ''' <summary>
    ''' One-dimensional and unsized, so it is Nothing until assigned.
    ''' </summary>
    Dim ros_Nam() As String
End Class
