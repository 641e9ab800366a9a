' Declares module-wide state and no procedures. It holds arrays of input data and temporary file
' paths, and a flag that starts False. It also holds private record arrays, each paired with a
' count field, plus grid and element-end coordinate arrays. Every array is declared without
' bounds, so it stays Nothing until some code ReDims it. Each count is kept apart from its array's
' length.
Imports System.Math


Module Module_Calc_Rc_Ichiren

    ''' <summary>
    ''' Public, so code anywhere in the project can read or replace these path arrays.
    ''' </summary>
    Public input_Rcichiren_Data_path() As String
    Public input_Rcichiren_Temp_path() As String

    Public Src_Flg As Boolean = False

    Private za_X() As Integer
    Private za_Y() As Integer
    Private za_Z() As Integer

    Private Col_Calc_Db() As Col_Calc_Db_Lst
    Private Col_Calc_Count As Integer

    Private Gir_Calc_Db() As Gir_Calc_Db_Lst
    Private Gir_Calc_Count As Integer

    Private Fnd_Calc_Db() As Fnd_Calc_Db_Lst
    Private Fnd_Calc_Count As String

    Private Flo_Calc_Db() As Flo_Calc_Db_Lst
    Private Flo_Calc_Count As Integer

    Private Wal_Calc_Db() As Wal_Calc_Db_Lst
    Private Wal_Calc_Count As Integer

    Private Gmas_Calc_Db() As Gmas_Calc_Db_Lst
    Private Gmas_Calc_Count As Integer

    Private Cbe_Calc_Db() As Cbe_Calc_Db_Lst
    Private Cbe_Calc_Count As Integer

    Private Slb_Calc_Db() As Slb_Calc_Db_Lst
    Private Slb_Calc_Count As Integer

    Private Flo_Local_bun_x As Integer 'X軸分割数
    Private Flo_Local_bun_y As Integer 'Y軸分割数
    Private Flo_Local_x() As Double 'x方向要素長(節点番号はX+ﾁｮｳ数 依存)
    Private Flo_Local_y() As Double 'y方向要素長(節点番号はY+ﾁｮｳ数 依存)

    ''' <summary>
    ''' Dim at module level is Private in VB, so this count is visible only inside the module, like
    ''' the fields around it.
    ''' </summary>
    Dim Local_cbe_n As Integer
    Private Local_Cbe_fu() As String '柱種別
    Private Local_Cbe_ho() As String '柱方向
    Private Local_Cbe_bb() As Double ' 水かかり長さ 2022追加
    Private Local_Cbe_lv() As Double ' 柱幅(補強筋間隔L) 2022追加

    Private Local_Cbe_ix() As Double 'X位置(節点I)
    Private Local_Cbe_iy() As Double 'Y位置(節点I)
    Private Local_Cbe_jx() As Double 'X位置(節点J)
    Private Local_Cbe_jy() As Double 'Y位置(節点J)
    Private Local_Cbe_if() As String '柱種別
    Private Local_Cbe_jf() As String '柱種別
    Private Local_Cbe_ib() As Double ' 柱幅 2022追加(i端) 
    Private Local_Cbe_jb() As Double ' 柱幅 2022追加(j端) 

    Private Flo_Local_slb() As String 'スラブ種別

    Private Flo_Local_slb_ix() As Double 'スラブX位置(節点I)
    Private Flo_Local_slb_iy() As Double 'スラブY位置(節点I)
    Private Flo_Local_slb_jx() As Double 'スラブX位置(節点J)
    Private Flo_Local_slb_jy() As Double 'スラブY位置(節点J)

End Module
