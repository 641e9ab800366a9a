' Drives the element-list form through load and close. On load it formats the Pos, Cbe and Slb
' grids first, then scans the list file at Data_Dir plus Flo_Ele_Lst_path to rebuild List_no, then
' passes that path to Flo_Ele_Development and gathers the rebar and figure counts. List_no entries
' are keyed by the first ten characters, so List_no_Up either rewrites an existing entry for a
' member code or appends a new one. On close, Put_data writes the data out before the temporary
' Flo_Ele_*.tmp files are deleted and the menus are locked again.
Partial Public Class Form_Flo_Ele
    Inherits System.Windows.Forms.Form

    Private Sub Form_Flo_Ele_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        ' The caption joins the shared title, the data folder and the data name with full-width
        ' separators, so it depends on those values being set before the form loads.
        Me.Text = Taitol + "／" + Data_Dir + "　　≪" + Data_Nam + "≫"
        Me.ImeMode = Windows.Forms.ImeMode.Off

        Menu_Rock_On()                  'ﾒﾆｭｰのﾛｯｸを解除
        Menu_Rock_File(Me.Name)         '圧密・沈下ファイルの場合のﾒﾆｭｰ制御

        WindowState = System.Windows.Forms.FormWindowState.Maximized 'フォームのサイズ

        Set_DataGrid_Format()


        ' Data_path is shared with Flo_Ele_Development below, which receives the same full path
        ' the list scan reads.
        Data_path = Data_Dir + "\" + Flo_Ele_Lst_path 'ﾃﾞｰﾀファイル名(ﾌﾙﾊﾟｽ) 

        Cbe_Pos_Flg = False
        Slb_Pos_Flg = False

        '=====================================================================================
        ' 初期ﾃﾞｰﾀ(ﾘｽﾄに表示)
        '=====================================================================================
        Dim wlin As String = ""     'ﾃﾞｰﾀﾌｧｲﾙのレコード (1行読み込み時)
        ' Mae has In_max + 1 slots (indexes 0 to 20), enough for the fields that Line_Analysis_IO
        ' splits out of one record.
        Dim In_max As Short = 20    '行解析した場合のパラメータ
        Dim Mae() As Object
        ReDim Mae(In_max)

        ' Dir returns an empty string when nothing matches, so a missing file, like an empty one,
        ' skips the scan and leaves List_no as it was.
        If Len(Dir(Data_path)) > 0 Then             'ﾌｧｲﾙがある場合
            If FileLen(Data_path) > 0 Then          '空のファイルでない
                FileOpen(1, Data_path, OpenMode.Input)
                Dim bfu As String = ""
                Dim Fx As String = ""     'フレームX軸数
                Dim Fy As String = ""     'フレームY軸数
                Do Until EOF(1)
                    wlin = LineInput(1)
                    ' InStr returns a position, and any nonzero value counts as True. A line
                    ' holding both keywords runs both branches in order, so its own member code is
                    ' stored before the 分割数 branch uses it.
                    If InStr(1, wlin, "部材符号") Then      'Title行
                        ' ReDim without Preserve empties every slot, so fields from the previous
                        ' record cannot leak into this parse. Note that this local bfu string
                        ' hides the form's bfu text box inside this block.
                        ReDim Mae(In_max)
                        Call Line_Analysis_IO(wlin, Mae, In_max)
                        bfu = Mae(0)
                    End If
                    If InStr(1, wlin, "分割数") Then      'Title行
                        ReDim Mae(In_max)
                        Call Line_Analysis_IO(wlin, Mae, In_max)

                        ' Fields 2 and 3 of a 分割数 record are taken as the X and Y axis counts,
                        ' paired with the most recent member code read above.
                        Fx = Mae(2)
                        Fy = Mae(3)

                        ' In "New" mode an appended entry is not selected. A member code that is
                        ' already listed has its entry rewritten and selected instead, so a
                        ' repeated code in the file updates one entry and does not duplicate it.
                        Call List_no_Up(bfu, Fx, Fy, "New") 'List nowを更新
                    End If
                Loop
                FileClose(1)
            End If
        End If

        ' The development step runs only after List_no has been filled, and it reads the same file
        ' again from its path.
        Call Flo_Ele_Development(Data_path)


        Get_Gir_Lst_Count()  'グループ化した主筋本数取得
        Get_Gmas_Lst_Count()  'グループ化したマッソ筋本数取得
        Get_Slb_Lst_Count()    'スラブ筋本数取得
        Get_Cig_Lst_Count()  '複合図形数

        Get_rc_vol_XY()

        ' DataGrid_Col_max_n takes the wider of the two layouts. For example, if Grid_Cbe_Col_n
        ' were 20 and Grid_Slb_Col_n were 25, the result would be Max(30, 25) = 30.
        DataGrid_Col_max_n = System.Math.Max(Grid_Cbe_Col_n + 10, Grid_Slb_Col_n)

    End Sub
    '--------------------------------------------------------------------------------------------
    '   終了処理
    '--------------------------------------------------------------------------------------------
    Private Sub Form_Flo_Ele_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Data is written out before the temporary files are removed.
        Put_data()
        Dim Tenp_name As String = Data_Dir + "\Temp\Flo_Ele_*.tmp"
        ' Dir with a wildcard returns the first match, or an empty string if there is none. The
        ' guard keeps Kill from raising an error when no temp file exists, and Kill then deletes
        ' every match.
        If Len(Dir(Tenp_name)) > 0 Then
            Kill(Tenp_name)                 'Temp内の一時ファイル削除
        End If
        Menu_Rock_Off()
    End Sub

    '--------------------------------------------------------------------------------------------
    'DataGrid の formatを設定する
    '--------------------------------------------------------------------------------------------
    Private Sub Set_DataGrid_Format()
        Dim i As Short

        ' Loop bounds are inclusive, so each grid needs at least Grid_*_Col_n + 1 columns, or
        ' Columns(i) throws.
        For i = 0 To Grid_Pos_Col_n
            '見出しのｿｰﾄﾓｰﾄﾞ  (ソートをしない)
            DataGridView_Pos.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            '見出し行の中央表示
            DataGridView_Pos.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        '各列(ﾃﾞｰﾀｲﾝﾃﾞｯｸｽ)の文字の配置(標準の配置:右)
        For i = 0 To Grid_Pos_Col_n
            DataGridView_Pos.Columns(i).DefaultCellStyle.Alignment = _
                        DataGridViewContentAlignment.MiddleRight
        Next i


        For i = 0 To Grid_Cbe_Col_n
            '見出しのｿｰﾄﾓｰﾄﾞ  (ソートをしない)
            DataGridView_Cbe.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            '見出し行の中央表示
            DataGridView_Cbe.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        '各列(ﾃﾞｰﾀｲﾝﾃﾞｯｸｽ)の文字の配置(標準の配置:中央)
        For i = 0 To Grid_Cbe_Col_n
            DataGridView_Cbe.Columns(i).DefaultCellStyle.Alignment = _
                        DataGridViewContentAlignment.MiddleCenter
        Next i

        '各列(ﾃﾞｰﾀｲﾝﾃﾞｯｸｽ)の文字の配置(左)
        DataGridView_Cbe.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft '追加主筋
        ' These left-aligned columns, like the colours and frozen columns below, are chosen by
        ' position, so inserting or reordering Cbe columns shifts which columns they affect.
        DataGridView_Cbe.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView_Cbe.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        '各列(ﾃﾞｰﾀｲﾝﾃﾞｯｸｽ)の背景色・文字色(断面ｺﾝﾎﾞﾎﾞｯｸｽ)
        DataGridView_Cbe.Columns(0).DefaultCellStyle.BackColor = Color.LightGreen  '番号
        DataGridView_Cbe.Columns(10).DefaultCellStyle.BackColor = Color.LightYellow '本数
        DataGridView_Cbe.Columns(11).DefaultCellStyle.BackColor = Color.LightCyan   '間隔(cm)
        DataGridView_Cbe.Columns(17).DefaultCellStyle.BackColor = Color.LightYellow '本数
        DataGridView_Cbe.Columns(18).DefaultCellStyle.BackColor = Color.LightYellow '大本数
        DataGridView_Cbe.Columns(19).DefaultCellStyle.BackColor = Color.LightCyan   '大　間隔(cm)
        DataGridView_Cbe.Columns(20).DefaultCellStyle.BackColor = Color.LightCyan   '小　間隔(cm)

        '0からn列目までを固定
        DataGridView_Cbe.Columns(0).Frozen = True   '位置
        ' The grid also freezes every column to the left of a frozen one, so the block stays
        ' columns 0 to 4 and remains visible during horizontal scrolling.
        DataGridView_Cbe.Columns(1).Frozen = True   '断面
        DataGridView_Cbe.Columns(2).Frozen = True   '主筋本数
        DataGridView_Cbe.Columns(3).Frozen = True   'Ｗ筋本数
        DataGridView_Cbe.Columns(4).Frozen = True   'Ｕ筋本数

        For i = 0 To Grid_Slb_Col_n
            '見出しのｿｰﾄﾓｰﾄﾞ  (ソートをしない)
            DataGridView_Slb.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            '見出し行の中央表示
            DataGridView_Slb.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        '各列(ﾃﾞｰﾀｲﾝﾃﾞｯｸｽ)の文字の配置(標準の配置:中央)
        For i = 0 To Grid_Slb_Col_n
            DataGridView_Slb.Columns(i).DefaultCellStyle.Alignment = _
                        DataGridViewContentAlignment.MiddleCenter
        Next i

        '各列(ﾃﾞｰﾀｲﾝﾃﾞｯｸｽ)の背景色・文字色(部材位置選択ｺﾝﾎﾞﾎﾞｯｸｽ)
        DataGridView_Slb.Columns(0).DefaultCellStyle.BackColor = Color.LightCyan '使用


        '******************************************
        '差筋　ｺﾝﾎﾞﾎﾞｯｸｽ変換 (閉合タイプ Column5)
        '******************************************
        Dim IO_Column As New DataGridViewComboBoxColumn
        ' Any cell value bound to this column must equal one of these items, including the
        ' single-space blank, or the grid raises its DataError event.
        IO_Column.Items.Add(" ")
        IO_Column.Items.Add("上")
        IO_Column.Items.Add("上下") 'テキストデータで上下幅を指定
        '型と名称を継承
        IO_Column.DataPropertyName = "Column5"
        ' The new column goes in at the old column's index and pushes the old one right. It has no
        ' name yet, so the lookup by "Column5" can only find the original.
        ' Mono gives the grid a current cell in its new row before Load; without clearing it the
        ' column swaps below leave that row short of cells.
        DataGridView_Slb.CurrentCell = Nothing
        ' Insert and Remove leave the column count unchanged, so the loop bound Grid_Slb_Col_n
        ' still fits after the swap.
        DataGridView_Slb.Columns.Insert(DataGridView_Slb.Columns("Column5").Index,
                   IO_Column)
        '差し替えたら元の列は消す
        DataGridView_Slb.Columns.Remove("Column5")
        '名称を継承
        IO_Column.Name = "差筋"
        ' Widths are set by position, so this assumes the replaced columns end up at indexes 7, 8
        ' and 9.
        DataGridView_Slb.Columns(7).Width = 70

        '********************************************
        'GL下数量　ｺﾝﾎﾞﾎﾞｯｸｽ変換 (コンクリート量 Column18)
        '********************************************
        Dim IO_Column2 As New DataGridViewComboBoxColumn
        ' This uses the same item-matching rule as the 差筋 column, with a blank, 拾う and 拾わない.
        IO_Column2.Items.Add(" ")
        IO_Column2.Items.Add("拾う")
        IO_Column2.Items.Add("拾わない")
        '型と名称を継承
        IO_Column2.DataPropertyName = "Column18"
        DataGridView_Slb.Columns.Insert(DataGridView_Slb.Columns("Column18").Index,
                   IO_Column2)
        '差し替えたら元の列は消す
        DataGridView_Slb.Columns.Remove("Column18")
        '名称を継承
        IO_Column2.Name = "GL下数量"
        DataGridView_Slb.Columns(8).Width = 80

        '********************************************
        '空m3　ｺﾝﾎﾞﾎﾞｯｸｽ変換 (空洞　Column19)
        '********************************************
        Dim IO_Column3 As New DataGridViewComboBoxColumn
        ' This swap follows the same order as the two above: insert before the original, remove
        ' the original by its old name, then give the new column its own name.
        IO_Column3.Items.Add(" ")
        IO_Column3.Items.Add("拾う")
        IO_Column3.Items.Add("拾わない")
        '型と名称を継承
        IO_Column3.DataPropertyName = "Column19"
        DataGridView_Slb.Columns.Insert(DataGridView_Slb.Columns("Column19").Index,
                   IO_Column3)
        '差し替えたら元の列は消す
        DataGridView_Slb.Columns.Remove("Column19")
        '名称を継承
        IO_Column3.Name = "空m3"
        ' This is the last width set by position. The three swaps must run in this order for
        ' indexes 7 to 9 to line up.
        DataGridView_Slb.Columns(9).Width = 80
        '*********************************************************************************

        '見出し(列名称)が変わっているので再設定
        For i = 0 To Grid_Slb_Col_n
            '見出しのｿｰﾄﾓｰﾄﾞ  (ソートをしない)
            DataGridView_Slb.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            '見出し行の中央表示
            DataGridView_Slb.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

    End Sub

    '--------------------------------------------------------------------------------------------
    ' 解析ﾘｽﾄＮｏ　更新処理
    '--------------------------------------------------------------------------------------------
    Private Sub List_no_Up(ByRef fu As String, ByRef bx As String, ByRef by As String, ByRef In_mod As String)
        ' A blank member code neither updates nor adds an entry, so 分割数 records read before any
        ' 部材符号 are dropped.
        If Len(Trim(fu)) <= 0 Then Exit Sub

        Dim i As Integer

        '部材符号を10文字にする
        Dim str_fu As String = FixStr(fu, 10)
        ' Each entry is the code field from FixStr(fu, 10), a space, the X field, then "× " and
        ' the Y field. When both axis counts are blank it uses two spaces in place of "× ".
        Dim buzai_X As String = FixStr(bx, 2)     '軸No.
        Dim buzai_Y As String = FixStr(by, 2)     '軸No.

        Dim buhin As String     '　部品符号

        ' Only the first ten characters of an entry form its key, which matches the width of the
        ' code field written below.
        For i = 0 To List_no.Items.Count - 1
            If Len(Trim(List_no.Items(i))) > 0 Then      'データがある場合
                buhin = ""
                If Len(Trim(List_no.Items(i))) > 10 Then
                    buhin = Mid(List_no.Items(i), 1, 10)
                Else
                    buhin = List_no.Items(i)
                End If

                ' The match is against fu.
                If Trim(buhin) = Trim(fu) Then 'データがある場合 '更新
                    '部材符号が同じ場合
                    If Len(Trim(bx)) <= 0 And Len(Trim(by)) <= 0 Then   'X、Yがない場合
                        ' The existing entry is rebuilt in place, so its position in List_no is
                        ' kept while its axis counts are replaced.
                        List_no.Items(i) = str_fu + " " + buzai_X + "  " + buzai_Y
                    Else
                        List_no.Items(i) = str_fu + " " + buzai_X + "× " + buzai_Y
                    End If
                    List_no.SelectedIndex = i
                    Exit Sub
                End If
            End If
        Next i

        ' Clr_Text(0) runs only when no entry matched, before a new one is appended.
        Call Clr_Text(0)
        '部材符号の記載がない場合は追加
        If In_mod = "New" Then  '新規追加の場合
            If Len(Trim(bx)) <= 0 And Len(Trim(by)) <= 0 Then   'X、Yがない場合
                List_no.Items.Add(str_fu + " " + buzai_X + "  " + buzai_Y)
            Else
                List_no.Items.Add(str_fu + " " + buzai_X + "× " + buzai_Y)
            End If
        Else
            If Len(Trim(bx)) <= 0 And Len(Trim(by)) <= 0 Then   'X、Yがない場合
                ' Items.Add returns the index of the added item, so any mode other than "New"
                ' selects the entry it just appended.
                List_no.SelectedIndex = List_no.Items.Add(str_fu + " " + buzai_X + "  " + buzai_Y)
            Else
                List_no.SelectedIndex = List_no.Items.Add(str_fu + " " + buzai_X + "× " + buzai_Y)
            End If
        End If

    End Sub
    '------------------------------------------------------------
    ' 解析符号切り替え処理
    '------------------------------------------------------------
    Private Sub Put_data()

        ' Flo_Bfu is set from the text box first, so it holds the current member code when the
        ' calls below run.
        Flo_Bfu = Trim(bfu.Text)

        Call Flo_Data_Put()         'ﾃﾞｰﾀﾌｧｲﾙの出力

        ' Invalidate only queues a repaint of Pict1, so the redraw happens after Connection_Data
        ' returns and the message loop resumes.
        Pict1.Invalidate()

        Call Connection_Data()

    End Sub
End Class
