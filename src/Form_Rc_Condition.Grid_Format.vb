' Lays out five DataGridViews (foundation, column, girder, slab and wall conditions) in one pass
' of Set_DataGrid_Format. Each grid gets the same sequence: turn off column sorting and center the
' header text, size the rows from its Grid_*_Row_n bound, write the row header labels, color
' selected cells, and center the cell contents. The columns must already exist before this runs,
' because the loops index Columns(0) through Columns(Grid_*_Col_n) and never add any. The only
' cell-level change made here is BackColor, so any read-only or validation behavior for the
' colored cells depends on code elsewhere.
Option Strict Off
Option Explicit On

Partial Public Class Form_Rc_Condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Item(x, y) on a DataGridView takes the column index first and the row index second, so in
    ''' most loops below i walks columns and j walks rows; the foundation block under the
    ''' input-disable comment swaps these roles.
    ''' </summary>
    Private Sub Set_DataGrid_Format()
        Dim i As Short
        Dim j As Short

        ' SystemColors.Control is the usual form face color, so a cell painted with it looks like
        ' the dialog background rather than a white entry cell. Rows 17 to 19 of the column grid
        ' use Gray instead, so they stand apart from these.
        Dim Edge_backcolor As System.Drawing.Color = System.Drawing.SystemColors.Control

        ' 基礎   
        ' 行と列の数を設定する
        For i = 0 To Grid_Fnd_Col_n
            ' NotSortable stops a header click from reordering rows, which would otherwise break
            ' the fixed meaning of each row index used throughout this method.
            DataGridView_Fnd.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable  'ソート機能
            DataGridView_Fnd.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        ' RowCount has to be set before any Rows(n) access below; Grid_Fnd_Row_n must be at least
        ' 18 or the Rows(18) label throws an out-of-range exception.
        DataGridView_Fnd.RowCount = Grid_Fnd_Row_n + 1

        ' 見出しを設定する
        DataGridView_Fnd.Rows(0).HeaderCell.Value = "●下端筋　　端部筋水平定着"
        ' Labels starting with full-width spaces are indented under the preceding ● label, so rows
        ' 1 to 5 read as items of the bottom-bar group started in row 0.
        DataGridView_Fnd.Rows(1).HeaderCell.Value = "　　　　　　　　立上定着着"
        DataGridView_Fnd.Rows(2).HeaderCell.Value = "  　　　　　　　立上端部折曲"
        DataGridView_Fnd.Rows(3).HeaderCell.Value = "　　　　　　　　継手形式"
        DataGridView_Fnd.Rows(4).HeaderCell.Value = "　　　　　　　　継手長"
        DataGridView_Fnd.Rows(5).HeaderCell.Value = "　　　　　　　　ﾍﾞｰｽ先端ﾌｯｸ"
        DataGridView_Fnd.Rows(6).HeaderCell.Value = "●上端筋　　鉛直筋端部折曲"
        DataGridView_Fnd.Rows(7).HeaderCell.Value = "　　　　　　　　継手形式"
        DataGridView_Fnd.Rows(8).HeaderCell.Value = "　　　　　　　　継手長"
        DataGridView_Fnd.Rows(9).HeaderCell.Value = "●地業　　　捨ｺﾝｸﾘｰﾄ厚"
        DataGridView_Fnd.Rows(10).HeaderCell.Value = "　　      　　 砕石地業厚"
        DataGridView_Fnd.Rows(11).HeaderCell.Value = "　　　　　　　 地業出幅"

        DataGridView_Fnd.Rows(12).HeaderCell.Value = "　　　　　　　 捨ｺﾝｸﾘｰﾄ型枠"
        DataGridView_Fnd.Rows(13).HeaderCell.Value = "　　　　　　　 捨ｺﾝ集計区分"
        DataGridView_Fnd.Rows(14).HeaderCell.Value = "　　　　　　　 ﾗｯﾌﾟﾙ集計区分"

        DataGridView_Fnd.Rows(15).HeaderCell.Value = "●杭　　　 　杭頭のみこみ"
        DataGridView_Fnd.Rows(16).HeaderCell.Value = "●B形基礎  補強筋"
        DataGridView_Fnd.Rows(17).HeaderCell.Value = "　　       　   補強筋定着"
        DataGridView_Fnd.Rows(18).HeaderCell.Value = "●床付け"

        ' Every row from column 2 to the last column is painted here, so in the foundation grid
        ' only columns 0 and 1 keep the default entry color unless a later step repaints them.
        For j = 0 To Grid_Fnd_Row_n
            For i = 2 To Grid_Fnd_Col_n
                Me.DataGridView_Fnd.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next j

        ' These three cells in column 1 are painted in addition to the column-2-onward band.
        ' Together with the next block, rows 13 and 14 end up with every column painted, while row
        ' 15 keeps column 0 uncolored.
        Me.DataGridView_Fnd.Item(1, 13).Style.BackColor = Edge_backcolor
        Me.DataGridView_Fnd.Item(1, 14).Style.BackColor = Edge_backcolor
        Me.DataGridView_Fnd.Item(1, 15).Style.BackColor = Edge_backcolor

        ' 列の位置を決める
        For i = 0 To Grid_Fnd_Col_n
            ' Alignment is set in the column default style, while colors are set in each cell's
            ' own Style. Only BackColor is set on the cells, so they still inherit this centered
            ' alignment.
            DataGridView_Fnd.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        'ユーザ録入禁止とする
        For j = 0 To 2
            ' Here j is the column index (0 to 2) and the row numbers are fixed, so rows 12 to 14
            ' are painted across columns 0 to 2. Cells (1,13) and (1,14) are painted twice, with
            ' the same result.
            Me.DataGridView_Fnd.Item(j, 12).Style.BackColor = Edge_backcolor
            Me.DataGridView_Fnd.Item(j, 13).Style.BackColor = Edge_backcolor
            Me.DataGridView_Fnd.Item(j, 14).Style.BackColor = Edge_backcolor
        Next j

        ' 柱
        ' 行と列の数を設定する
        For i = 0 To Grid_Col_Col_n
            ' Same sorting and header setup as the foundation grid, applied to the column grid.
            DataGridView_Col.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable  'ソート機能
            DataGridView_Col.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        ' Grid_Col_Col_n is used here, but the coloring loops below hardcode columns up to 3, so
        ' this grid needs at least four columns.
        DataGridView_Col.RowCount = Grid_Col_Row_n + 1

        ' 見出しを設定する
        DataGridView_Col.Rows(0).HeaderCell.Value = "●柱頭ﾌｯｸ"
        DataGridView_Col.Rows(1).HeaderCell.Value = "●柱頭ｶｺﾞ筋条件＜"
        ' Rows 2, 4 and 6 get no header text. They serve as second lines for rows 1, 3 and 5, and
        ' the loops below paint those three rows across all four columns.
        DataGridView_Col.Rows(3).HeaderCell.Value = "●主筋継手形式"
        DataGridView_Col.Rows(5).HeaderCell.Value = "●異径圧接"
        DataGridView_Col.Rows(7).HeaderCell.Value = "●主筋定着"
        DataGridView_Col.Rows(8).HeaderCell.Value = "●主筋(1/2)定着"
        DataGridView_Col.Rows(9).HeaderCell.Value = "●柱脚定着"
        DataGridView_Col.Rows(10).HeaderCell.Value = "●段差部HOOP"
        DataGridView_Col.Rows(11).HeaderCell.Value = "●中子HOOP"
        DataGridView_Col.Rows(12).HeaderCell.Value = "●ﾀﾞｲﾔ筋"
        DataGridView_Col.Rows(13).HeaderCell.Value = "●ﾊﾟﾈﾙHOOP＠倍率"
        DataGridView_Col.Rows(14).HeaderCell.Value = "●ｽﾊﾟｲﾗﾙ端部余巻"
        DataGridView_Col.Rows(15).HeaderCell.Value = "●ｽﾊﾟｲﾗﾙ継手"
        DataGridView_Col.Rows(16).HeaderCell.Value = "●ｽﾊﾟｲﾗﾙ加工単位"
        DataGridView_Col.Rows(17).HeaderCell.Value = "●ｽﾊﾟｲﾗﾙ(高強度)余巻"
        DataGridView_Col.Rows(18).HeaderCell.Value = "●ｽﾊﾟｲﾗﾙ(　〃　)継手"
        DataGridView_Col.Rows(19).HeaderCell.Value = "●ｽﾊﾟｲﾗﾙ(　〃　)単位"

        DataGridView_Col.Rows(20).HeaderCell.Value = "●基礎柱の増打厚（mm)"

        ' Each nested loop runs over a single row (j from n To n) and a range of columns. For
        ' example, i = 1 To 3 with j = 0 colors (1,0), (2,0) and (3,0), leaving only column 0 of
        ' row 0 uncolored.
        For i = 1 To 3
            For j = 0 To 0
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 3 To 3
            For j = 1 To 1
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        ' Columns 0 to 3 of row 2 are painted, which matches a row whose header is blank.
        For i = 0 To 3
            For j = 2 To 2
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 2 To 3
            For j = 3 To 3
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 0 To 3
            For j = 4 To 4
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 3 To 3
            For j = 5 To 5
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 0 To 3
            For j = 6 To 6
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 3 To 3
            For j = 7 To 7
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 2 To 3
            For j = 8 To 8
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 2 To 3
            For j = 9 To 9
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 1 To 3
            For j = 10 To 10
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 2 To 3
            For j = 11 To 11
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 2 To 3
            For j = 12 To 12
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 1 To 3
            For j = 13 To 13
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        Me.DataGridView_Col.Item(1, 14).Style.BackColor = Edge_backcolor
        Me.DataGridView_Col.Item(2, 14).Style.BackColor = Edge_backcolor
        Me.DataGridView_Col.Item(3, 14).Style.BackColor = Edge_backcolor

        Me.DataGridView_Col.Item(2, 15).Style.BackColor = Edge_backcolor
        Me.DataGridView_Col.Item(3, 15).Style.BackColor = Edge_backcolor

        Me.DataGridView_Col.Item(1, 16).Style.BackColor = Edge_backcolor
        Me.DataGridView_Col.Item(2, 16).Style.BackColor = Edge_backcolor
        Me.DataGridView_Col.Item(3, 16).Style.BackColor = Edge_backcolor

        '全体にユーザ録入禁止とする        
        For i = 0 To 3
            For j = 17 To 19
                ' Rows 17 to 19 are filled with Gray across columns 0 to 3, which marks them more
                ' strongly than the Control-colored cells elsewhere.
                Me.DataGridView_Col.Item(i, j).Style.BackColor = System.Drawing.Color.Gray
            Next
        Next

        ' In row 20 only column 0 keeps the default color, so the wall-thickness value is entered
        ' in that single cell.
        For i = 1 To 3
            For j = 20 To 20
                Me.DataGridView_Col.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        ' 列の位置を決める
        For i = 0 To Grid_Col_Col_n
            ' This runs after the per-cell coloring, which is fine because alignment comes from
            ' the column style and color from the cell style, and neither overrides the other.
            DataGridView_Col.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        ' 梁
        ' 行と列の数を設定する
        For i = 0 To Grid_Gir_Col_n
            DataGridView_Gir.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable  'ソート機能
            DataGridView_Gir.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        ' Grid_Gir_Row_n must be at least 22 for the Rows(22) label below to exist.
        DataGridView_Gir.RowCount = Grid_Gir_Row_n + 1

        ' 見出しを設定する
        DataGridView_Gir.Rows(0).HeaderCell.Value = "●主筋定着長（上端）"
        DataGridView_Gir.Rows(1).HeaderCell.Value = "●　　　　　（下端）"

        DataGridView_Gir.Rows(2).HeaderCell.Value = "●仕口内水平定着（上端）①"
        DataGridView_Gir.Rows(3).HeaderCell.Value = "●　　　水平定着（上端）②"
        DataGridView_Gir.Rows(4).HeaderCell.Value = "●　　　水平定着（下端）"
        DataGridView_Gir.Rows(5).HeaderCell.Value = "●　　　テール長（一般）"
        DataGridView_Gir.Rows(6).HeaderCell.Value = "●　　　テール長（最上階上端）"

        DataGridView_Gir.Rows(7).HeaderCell.Value = "●ｶｯﾄｵﾌ筋余長（端部）"
        DataGridView_Gir.Rows(8).HeaderCell.Value = "●　　　　　 （中央）"
        DataGridView_Gir.Rows(9).HeaderCell.Value = "●主筋継手形式"
        DataGridView_Gir.Rows(10).HeaderCell.Value = "●主筋異径圧接"
        DataGridView_Gir.Rows(11).HeaderCell.Value = "●主筋が連続する勾配 e/D≦"
        DataGridView_Gir.Rows(12).HeaderCell.Value = "●段差部ＳＴＰ"
        DataGridView_Gir.Rows(13).HeaderCell.Value = "●ＳＴＰ中子筋"
        DataGridView_Gir.Rows(14).HeaderCell.Value = "●腹筋定着長"
        DataGridView_Gir.Rows(15).HeaderCell.Value = "●　　継手長"

        DataGridView_Gir.Rows(16).HeaderCell.Value = "●幅止筋径（吊筋共）"
        DataGridView_Gir.Rows(17).HeaderCell.Value = "●幅止筋ピッチ（〃）"

        DataGridView_Gir.Rows(18).HeaderCell.Value = "●地業厚（捨コン）"
        DataGridView_Gir.Rows(19).HeaderCell.Value = "●　　　（砕石）"
        DataGridView_Gir.Rows(20).HeaderCell.Value = "●地業出幅"
        DataGridView_Gir.Rows(21).HeaderCell.Value = "●無筋とする増打ち高さ"
        DataGridView_Gir.Rows(22).HeaderCell.Value = "●床付け"

        '全体にユーザ録入禁止とする
        For i = 0 To 3
            ' Row 10 is painted across columns 0 to 3 and is the only colored row in the girder
            ' grid.
            Me.DataGridView_Gir.Item(i, 10).Style.BackColor = Edge_backcolor
        Next

        ' 列の位置を決める
        For i = 0 To Grid_Gir_Col_n
            DataGridView_Gir.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        ' スラブ
        ' 行と列の数を設定する
        For i = 0 To Grid_Slb_Col_n
            DataGridView_Slb.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable  'ソート機能
            DataGridView_Slb.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        ' Grid_Slb_Row_n must be at least 11 to cover the labels up to Rows(11).
        DataGridView_Slb.RowCount = Grid_Slb_Row_n + 1

        ' 見出しを設定する
        DataGridView_Slb.Rows(0).HeaderCell.Value = "●（上端）主筋定着長"
        DataGridView_Slb.Rows(1).HeaderCell.Value = "●（上端）水平投影着"
        DataGridView_Slb.Rows(2).HeaderCell.Value = "●（上端）テール長"
        DataGridView_Slb.Rows(3).HeaderCell.Value = "●（下端）主筋定着長"
        DataGridView_Slb.Rows(4).HeaderCell.Value = "●（下端）水平投影着"
        DataGridView_Slb.Rows(5).HeaderCell.Value = "●（下端）テール長"
        DataGridView_Slb.Rows(6).HeaderCell.Value = "●重ね継手長"
        DataGridView_Slb.Rows(7).HeaderCell.Value = "●受け筋"
        DataGridView_Slb.Rows(8).HeaderCell.Value = "●片持ｽﾗﾌﾞ受筋（出が1m超）"
        DataGridView_Slb.Rows(9).HeaderCell.Value = "●床付け"
        DataGridView_Slb.Rows(10).HeaderCell.Value = "●空ｍ3"
        DataGridView_Slb.Rows(11).HeaderCell.Value = "●鉄筋加工別途集計"

        ' Columns 0 and 1 of rows 4 and 5 are painted, so in those rows only column 2 and later
        ' keep the default color.
        Me.DataGridView_Slb.Item(0, 4).Style.BackColor = Edge_backcolor
        Me.DataGridView_Slb.Item(1, 4).Style.BackColor = Edge_backcolor
        Me.DataGridView_Slb.Item(0, 5).Style.BackColor = Edge_backcolor
        Me.DataGridView_Slb.Item(1, 5).Style.BackColor = Edge_backcolor

        ' Row 8 is painted in columns 0 and 2, leaving column 1 (and any column past 2) uncolored.
        Me.DataGridView_Slb.Item(0, 8).Style.BackColor = Edge_backcolor
        Me.DataGridView_Slb.Item(2, 8).Style.BackColor = Edge_backcolor

        ' 列の位置を決める
        For i = 0 To Grid_Slb_Col_n
            DataGridView_Slb.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        ' 壁
        ' 行と列の数を設定する
        For i = 0 To Grid_Wpl_Col_n
            DataGridView_Wpl.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable  'ソート機能
            DataGridView_Wpl.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

        ' Grid_Wpl_Row_n must be at least 8 for the labels up to Rows(8).
        DataGridView_Wpl.RowCount = Grid_Wpl_Row_n + 1

        ' 見出しを設定する
        DataGridView_Wpl.Rows(0).HeaderCell.Value = "●縦筋定着長"
        DataGridView_Wpl.Rows(1).HeaderCell.Value = "●横筋定着長"
        DataGridView_Wpl.Rows(2).HeaderCell.Value = "●継手形式"
        DataGridView_Wpl.Rows(3).HeaderCell.Value = "●継手長"
        DataGridView_Wpl.Rows(4).HeaderCell.Value = "●開口補強筋定着長"
        DataGridView_Wpl.Rows(5).HeaderCell.Value = "●縁端無筋距離"
        DataGridView_Wpl.Rows(6).HeaderCell.Value = "●端部蓋筋(ﾀﾞﾌﾞﾙ配筋)"
        DataGridView_Wpl.Rows(7).HeaderCell.Value = "●鉛直ｽﾘｯﾄ"
        DataGridView_Wpl.Rows(8).HeaderCell.Value = "●下端ｽﾘｯﾄ"

        ' Row 5 keeps only column 0 uncolored, and rows 6 and 7 keep columns 0 and 1. Row 8
        ' follows the same pattern as row 5.
        For i = 1 To 3
            For j = 5 To 5
                Me.DataGridView_Wpl.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        ' Only column 3 is painted in row 2, so columns 0 to 2 keep the default color there.
        Me.DataGridView_Wpl.Item(3, 2).Style.BackColor = Edge_backcolor

        For i = 2 To 3
            For j = 6 To 6
                Me.DataGridView_Wpl.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 2 To 3
            For j = 7 To 7
                Me.DataGridView_Wpl.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        For i = 1 To 3
            For j = 8 To 8
                Me.DataGridView_Wpl.Item(i, j).Style.BackColor = Edge_backcolor
            Next
        Next

        ' 列の位置を決める
        For i = 0 To Grid_Wpl_Col_n
            ' Same centering as the other grids. It is the last step, and nothing after it changes
            ' these grids.
            DataGridView_Wpl.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

    End Sub

End Class
