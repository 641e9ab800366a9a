' Fills the check-list grids with fixed rows of renovation quantity items and, for the matching
' tab, copies three columns of one chosen grid into DataGridView_matching. Make_Data branches on
' TabPage.SelectedIndex: indices 0 to 5 each append a hard-coded set of rows to one of
' DataGridView1 through DataGridView6, index 6 adds nothing, and index 7 reads back the grid that
' ComboBox_matchi names. The first grid tags its rows with symbols in column 11 (Ka, Na, Lz, Lga,
' Rga), and the later grids write formula text in column 8 that refers to those symbols and to
' symbols they define in column 5 (TA, TL, FA, F1–F8, W1–W10). No formula is evaluated here; every
' value written is text. Index 7 copies whatever the other grids hold at that moment, so it yields
' rows only for a grid that has already been filled, such as by an earlier call made while that
' tab was selected.
Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call appends rows without clearing, so calling it twice for the same tab leaves two
    ''' copies of the rows in that grid. Every case follows the same pattern: Rows.Add() adds one
    ''' row, i is moved to that row, and then only the cells that row needs are set. Cells that are
    ''' not set keep the grid's default value, which the filters in Case 7 treat as empty.
    ''' </summary>
    Protected Overridable Sub Make_Data()
        ' i is the row index and is shared by every case. The Case 7 loops also reuse it as their
        ' loop variable, which is harmless because that case never uses it as a write index.
        Dim i As Integer
        Dim S1 As String
        Dim S2 As String

        ' S1 and S2 take the values Buk_kenci_kbn and Buk_nobe_kbn hold at call time. Only Case 0
        ' uses them, as the column 8 text of its first two rows, so a later change to either field
        ' does not reach rows already written.
        S1 = Buk_kenci_kbn
        S2 = Buk_nobe_kbn

        ' Only indices 0 to 7 have a branch; for any other SelectedIndex the method writes
        ' nothing.
        Select Case TabPage.SelectedIndex
            Case 0
                '項目数量書

                DataGridView1.Rows.Add()
                ' i restarts at 0 here rather than at the grid's existing RowCount. The cells set
                ' below therefore fall on the rows just added only when DataGridView1 starts with
                ' no rows.
                i = 0
                ' Column layout used by every case: column 0 holds the group name, 1 the item, 2
                ' the unit, 6 a relation sign, 7 the basis in words and 8 the formula text.
                ' Columns 4, 5, 10 and 11 carry markers and symbols. The group name is written
                ' only on the first row of each group, so the rows that follow leave column 0
                ' empty.
                DataGridView1.Item(0, i).Value = "基本項目"
                DataGridView1.Item(1, i).Value = "建築面積"
                DataGridView1.Item(2, i).Value = "m2"
                DataGridView1.Item(7, i).Value = "建築面積"
                DataGridView1.Item(8, i).Value = S1
                ' "Ka" in column 11 is the symbol that later formula text uses for this row's
                ' value, such as "Lga/Ka" below and "(Ka)*(Rga)*0.4" in Case 1.
                DataGridView1.Item(11, i).Value = "Ka"

                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(1, i).Value = "延床面積"
                DataGridView1.Item(2, i).Value = "m2"
                DataGridView1.Item(7, i).Value = "延床面積"
                ' "Na" is used again in Case 2's total row, whose expression is
                ' "(Na)*(0.5)～(1.3)". The value shown next to it in column 8 is whatever S2 held
                ' when the method was called.
                DataGridView1.Item(8, i).Value = S2
                DataGridView1.Item(11, i).Value = "Na"

                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(1, i).Value = "建物高さ"
                DataGridView1.Item(2, i).Value = "m"
                ' Height starts as the literal text "(0.00)". Lz is used by the scaffold formula
                ' "(Lga+8.00)*Lz*(0.8)～(1.2)" further down.
                DataGridView1.Item(8, i).Value = "(0.00)"
                DataGridView1.Item(11, i).Value = "Lz"

                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(1, i).Value = "外壁周長"
                DataGridView1.Item(2, i).Value = "m"
                ' The perimeter formula is twice the sum of two sides. For example, sides of 20
                ' and 15 give 2*(20+15) = 70.
                DataGridView1.Item(8, i).Value = "2*(0.00+0.00)"
                DataGridView1.Item(11, i).Value = "Lga"

                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(1, i).Value = "外壁周長率"
                DataGridView1.Item(2, i).Value = "m"
                ' Rga is the perimeter divided by the building area. For example, Lga = 40 and Ka
                ' = 100 give Rga = 0.4.
                DataGridView1.Item(8, i).Value = "Lga/Ka"
                DataGridView1.Item(11, i).Value = "Rga"

                DataGridView1.Rows.Add()
                i = i + 1
                ' This separator row sets only column 0. Its column 1 stays empty, so the Case 7
                ' filter for DataGridView1 never copies it.
                DataGridView1.Item(0, i).Value = "－"

                '墨出し
                DataGridView1.Rows.Add()
                i = i + 1
                ' The marking-out group starts here. Its first row names the group in column 0,
                ' and the two rows after it leave column 0 blank.
                DataGridView1.Item(0, i).Value = "墨出し"
                DataGridView1.Item(1, i).Value = "防水改修"
                DataGridView1.Item(2, i).Value = "m2"
                DataGridView1.Item(6, i).Value = "≒"
                DataGridView1.Item(7, i).Value = "建築面積"
                ' "(Ka)" in column 8 points back at the building-area symbol on row 0 instead of
                ' repeating its value.
                DataGridView1.Item(8, i).Value = "(Ka)"

                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(1, i).Value = "外壁改修"
                DataGridView1.Item(2, i).Value = "m2"
                ' This row has a basis in words but no formula text or relation sign, and the next
                ' row is the same. Column 8 stays unset for both.
                DataGridView1.Item(7, i).Value = "ﾀｲﾙ改修+ﾓﾙﾀﾙ塗替"

                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(1, i).Value = "内装改修(個別･複合)"
                DataGridView1.Item(2, i).Value = "m2"
                DataGridView1.Item(7, i).Value = "床改修又は天井改修面積"

                '養生 清掃
                DataGridView1.Rows.Add()
                i = i + 1
                ' The protection and cleaning group uses the same three sub-items as the
                ' marking-out group: waterproofing, exterior wall and interior.
                DataGridView1.Item(0, i).Value = "養生･清掃"
                DataGridView1.Item(1, i).Value = "防水改修"
                DataGridView1.Item(2, i).Value = "m2"
                ' This row sets the "≒" sign but writes no basis text in column 7 and no formula
                ' in column 8.
                DataGridView1.Item(6, i).Value = "≒"

                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(1, i).Value = "外壁改修"
                DataGridView1.Item(2, i).Value = "m2"
                DataGridView1.Item(6, i).Value = "≒"
                DataGridView1.Item(7, i).Value = "(建物周長+8m)×2m"
                ' Worked example: with Lga = 40, (40+8.00)*2.00 = 96 m2.
                DataGridView1.Item(8, i).Value = "(Lga+8.00)*2.00"


                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(1, i).Value = "内装改修(個別･複合)"
                DataGridView1.Item(2, i).Value = "m2"
                DataGridView1.Item(7, i).Value = "床改修又は天井改修面積"


                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(0, i).Value = "外部足場"
                DataGridView1.Item(1, i).Value = "枠組本足場"
                DataGridView1.Item(2, i).Value = "m2"
                DataGridView1.Item(6, i).Value = "≒"
                DataGridView1.Item(7, i).Value = "(周長+8m)×P.Pまでの高さ"
                ' The "～" gives a range rather than a single value. With Lga = 40 and Lz = 10,
                ' (40+8)*10 = 480, which spans 384 to 576 across the factors 0.8 and 1.2.
                DataGridView1.Item(8, i).Value = "(Lga+8.00)*Lz*(0.8)～(1.2)"


                DataGridView1.Rows.Add()
                i = i + 1
                ' Column 0 repeats "外部足場" here although the row above already named this group.
                ' This second scaffold row is therefore copied with its own group name in Case 7.
                DataGridView1.Item(0, i).Value = "外部足場"
                DataGridView1.Item(1, i).Value = "安全手すり"
                DataGridView1.Item(2, i).Value = "m"
                DataGridView1.Item(6, i).Value = "≒"
                ' Handrail length reuses the perimeter plus 8 m without the height factor. With
                ' Lga = 40 this gives 48 m.
                DataGridView1.Item(8, i).Value = "(Lga+8.00)"

                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(0, i).Value = "内部仕上足場"
                DataGridView1.Item(1, i).Value = "脚立足場"
                DataGridView1.Item(2, i).Value = "m2"
                ' This row gets a "+" in columns 4 and 10, and the next row gets a "+" in column 4
                ' only. The "計" row after them carries neither marker.
                DataGridView1.Item(4, i).Value = "+"
                DataGridView1.Item(7, i).Value = "天井改修面積"
                DataGridView1.Item(10, i).Value = "+"

                DataGridView1.Rows.Add()
                i = i + 1
                DataGridView1.Item(1, i).Value = "枠組棚足場"
                DataGridView1.Item(4, i).Value = "+"
                DataGridView1.Item(2, i).Value = "m2"

                DataGridView1.Rows.Add()
                i = i + 1
                ' The total row has an item name but no unit. The Case 7 filter for this grid
                ' tests column 1 and excludes the text "計" by name, so this row is never copied.
                DataGridView1.Item(1, i).Value = "計"
                DataGridView1.Item(6, i).Value = "≒"

            ' Case 1 fills DataGridView2 with a removal section and a renovation section. Each
            ' section starts with a heading row that sets only column 0 and has no unit, so the
            ' Case 7 unit filter skips both headings.
            Case 1
                DataGridView2.Rows.Add()
                i = 0
                DataGridView2.Item(0, i).Value = "2－1.撤　去"

                DataGridView2.Rows.Add()
                i = i + 1
                DataGridView2.Item(0, i).Value = "屋根防水層"
                DataGridView2.Item(1, i).Value = "平部"
                DataGridView2.Item(2, i).Value = "m2"
                DataGridView2.Item(6, i).Value = "＝"
                ' Removal rows give only the basis "改修面積" in column 7 and no formula, unlike the
                ' renovation rows below, which derive quantities from Ka and Rga.
                DataGridView2.Item(7, i).Value = "改修面積"

                DataGridView2.Rows.Add()
                i = i + 1
                DataGridView2.Item(1, i).Value = "立上り部(H=400)"
                DataGridView2.Item(2, i).Value = "m2"
                DataGridView2.Item(6, i).Value = "＝"
                DataGridView2.Item(7, i).Value = "改修面積"

                DataGridView2.Rows.Add()
                i = i + 1
                DataGridView2.Item(0, i).Value = "防水押えﾚﾝｶﾞ積み"
                DataGridView2.Item(1, i).Value = "立上り部"
                DataGridView2.Item(2, i).Value = "m2"
                DataGridView2.Item(6, i).Value = "＝"
                DataGridView2.Item(7, i).Value = "改修面積"

                DataGridView2.Rows.Add()
                i = i + 1
                DataGridView2.Item(0, i).Value = "防水立上り保護"
                DataGridView2.Item(1, i).Value = "乾式工法"
                DataGridView2.Item(2, i).Value = "m"
                DataGridView2.Item(6, i).Value = "＝"
                DataGridView2.Item(7, i).Value = "改修長さ"

                DataGridView2.Rows.Add()
                i = i + 1
                DataGridView2.Item(0, i).Value = "防水押えｺﾝｸﾘｰﾄ"
                DataGridView2.Item(1, i).Value = "厚さ80"
                DataGridView2.Item(2, i).Value = "m2"
                DataGridView2.Item(6, i).Value = "＝"
                DataGridView2.Item(7, i).Value = "改修面積"

                DataGridView2.Rows.Add()
                i = i + 1
                DataGridView2.Item(0, i).Value = "2－2.改　修"
                ' The next row is added before i is incremented. The order still works because the
                ' new row's index is the old RowCount, which i + 1 reaches on the following line.
                DataGridView2.Rows.Add()

                i = i + 1
                DataGridView2.Item(0, i).Value = "屋根防水層"
                DataGridView2.Item(1, i).Value = "平部"
                DataGridView2.Item(2, i).Value = "m2"
                DataGridView2.Item(6, i).Value = "＝"
                DataGridView2.Item(7, i).Value = "建築面積"

                DataGridView2.Rows.Add()
                i = i + 1
                DataGridView2.Item(1, i).Value = "立上り部(H=400)"
                DataGridView2.Item(2, i).Value = "m2"
                DataGridView2.Item(6, i).Value = "≧"
                DataGridView2.Item(7, i).Value = "建築面積×周長率×0.4"
                ' Worked example: Ka = 100 and Rga = 0.4 give 100*0.4*0.4 = 16 m2. Since Rga is
                ' Lga/Ka, (Ka)*(Rga) is simply the perimeter, 40 here.
                DataGridView2.Item(8, i).Value = "(Ka)*(Rga)*0.4"

                DataGridView2.Rows.Add()
                i = i + 1
                DataGridView2.Item(0, i).Value = "防水押えﾚﾝｶﾞ積み"
                DataGridView2.Item(1, i).Value = "立上り部"
                DataGridView2.Item(2, i).Value = "m2"
                DataGridView2.Item(6, i).Value = "≧"
                DataGridView2.Item(7, i).Value = "建築面積×周長率×0.32"
                ' This uses the same perimeter as the row above with a factor of 0.32. With Ka =
                ' 100 and Rga = 0.4 the result is 40*0.32 = 12.8 m2.
                DataGridView2.Item(8, i).Value = "(Ka)*(Rga)*0.32"

                DataGridView2.Rows.Add()
                i = i + 1
                DataGridView2.Item(0, i).Value = "防水立上り保護"
                DataGridView2.Item(1, i).Value = "乾式工法"
                DataGridView2.Item(2, i).Value = "m"
                DataGridView2.Item(6, i).Value = "≧"
                DataGridView2.Item(7, i).Value = "建築面積×周長率"
                ' This formula has no height factor, so the result is a length in m. With the same
                ' inputs, (Ka)*(Rga) = 40 m.
                DataGridView2.Item(8, i).Value = "(Ka)*(Rga)"

                DataGridView2.Rows.Add()
                i = i + 1
                DataGridView2.Item(0, i).Value = "防水押えｺﾝｸﾘｰﾄ"
                DataGridView2.Item(1, i).Value = "厚さ80"
                DataGridView2.Item(2, i).Value = "m3"
                DataGridView2.Item(6, i).Value = "≒"
                DataGridView2.Item(7, i).Value = "建築面積×0.08"
                ' The unit changes to m3 because area times thickness gives a volume. Ka = 100
                ' gives 100*0.08 = 8 m3.
                DataGridView2.Item(8, i).Value = "(Ka)*(0.08)"

            ' Case 2 fills DataGridView3 for exterior walls. Like Case 1, it writes a removal
            ' heading and a renovation heading that have no unit.
            Case 2
                DataGridView3.Rows.Add()
                i = 0
                DataGridView3.Item(0, i).Value = "3－1.撤　去"

                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(0, i).Value = "ﾀｲﾙ張り"
                DataGridView3.Item(1, i).Value = "下地ﾓﾙﾀﾙ共"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(6, i).Value = "＝"
                DataGridView3.Item(7, i).Value = "改修面積"

                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(0, i).Value = "ﾓﾙﾀﾙ塗り"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(6, i).Value = "＝"
                DataGridView3.Item(7, i).Value = "改修面積"

                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(0, i).Value = "吹付仕上げ"
                DataGridView3.Item(1, i).Value = "塗膜ｹﾚﾝ"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(6, i).Value = "＝"
                DataGridView3.Item(7, i).Value = "改修面積"


                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(0, i).Value = "その他仕上げ"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(6, i).Value = "＝"
                DataGridView3.Item(7, i).Value = "改修面積"

                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(0, i).Value = "3－2.改　修"
                DataGridView3.Rows.Add()

                i = i + 1
                DataGridView3.Item(0, i).Value = "施工数量調査"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(6, i).Value = "＝"
                ' The survey and repair rows below only state a basis in column 7, such as "明示数量",
                ' and leave column 8 unset.
                DataGridView3.Item(7, i).Value = "外壁改修面積又は明示数量"

                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(0, i).Value = "下地補修"
                DataGridView3.Item(1, i).Value = "ｸﾗｯｸ改修"
                DataGridView3.Item(2, i).Value = "m"
                DataGridView3.Item(6, i).Value = "＝"
                DataGridView3.Item(7, i).Value = "明示数量"

                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(1, i).Value = "欠損部改修"
                ' This row's unit is "箇所" rather than an area or a length. Case 7 only checks that
                ' the unit text is non-empty, so the row is copied like any other.
                DataGridView3.Item(2, i).Value = "箇所"
                DataGridView3.Item(6, i).Value = "＝"
                DataGridView3.Item(7, i).Value = "明示数量"


                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(1, i).Value = "浮き部改修"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(6, i).Value = "＝"
                DataGridView3.Item(7, i).Value = "明示数量"


                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(1, i).Value = "高圧洗浄"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(6, i).Value = "＝"
                DataGridView3.Item(7, i).Value = "外壁改修面積又は明示数量"


                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(0, i).Value = "外壁ﾀｲﾙ張り仕上げ"
                DataGridView3.Item(1, i).Value = "ﾀｲﾙ張り(平物)"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(4, i).Value = "+"
                ' "TA" in column 5 names this row's tile area. The next two rows refer to it by
                ' that symbol in their formula text.
                DataGridView3.Item(5, i).Value = "TA"
                DataGridView3.Item(6, i).Value = "≒"

                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(1, i).Value = "ﾀｲﾙ張り(役物)"
                DataGridView3.Item(2, i).Value = "m"
                DataGridView3.Item(4, i).Value = "+"
                DataGridView3.Item(5, i).Value = "TL"
                ' The "∈" sign comes with a range expression in column 8. With TA = 200, the trim
                ' length lies between 80 and 200 m.
                DataGridView3.Item(6, i).Value = "∈"
                DataGridView3.Item(7, i).Value = "平物ﾀｲﾙ面積×(0.4)～(1.0)"
                DataGridView3.Item(8, i).Value = "(TA)*(0.4)～(1.0)"


                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(1, i).Value = "下地ﾓﾙﾀﾙ"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(4, i).Value = "+"
                DataGridView3.Item(6, i).Value = "＝"
                DataGridView3.Item(7, i).Value = "平物面積＋役物長×幅"
                ' The trim length is converted to area with a width of 0.10. Worked example: TA =
                ' 200 and TL = 100 give 200 + 100*0.10 = 210 m2.
                DataGridView3.Item(8, i).Value = "(TA)+(TL)*0.10"


                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(0, i).Value = "外壁吹付･塗装"
                DataGridView3.Item(1, i).Value = "吹付･塗装面積"
                DataGridView3.Item(2, i).Value = "m2"
                ' "FA" names the spray or paint area, and the next row's formula "(FA)" simply
                ' equals it.
                DataGridView3.Item(5, i).Value = "FA"
                DataGridView3.Item(6, i).Value = "≒"

                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(1, i).Value = "下地調整面積"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(4, i).Value = "+"
                DataGridView3.Item(6, i).Value = "＝"
                DataGridView3.Item(7, i).Value = "吹付･塗装"
                DataGridView3.Item(8, i).Value = "(FA)"


                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(0, i).Value = "その他仕上げ"
                DataGridView3.Item(1, i).Value = "外壁主仕上げの総面積"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(4, i).Value = "+"
                DataGridView3.Item(6, i).Value = "≒"


                DataGridView3.Rows.Add()
                i = i + 1
                DataGridView3.Item(0, i).Value = "外壁仕上げ"
                ' The total row here has a unit, so the Case 7 filter for DataGridView3 copies it.
                ' The "計" row in DataGridView1 has no unit and is excluded.
                DataGridView3.Item(1, i).Value = "計"
                DataGridView3.Item(2, i).Value = "m2"
                DataGridView3.Item(6, i).Value = "∈"
                DataGridView3.Item(7, i).Value = "全面改修 延床面積×(0.5)～(1.3)"
                ' With Na = 1000, the range is 500 to 1300 m2.
                DataGridView3.Item(8, i).Value = "(Na)*(0.5)～(1.3)"

            ' Case 3 fills DataGridView4 with fittings and glass. The removal and renovation
            ' sections have the same three rows, followed by one extra repaint row.
            Case 3

                DataGridView4.Rows.Add()
                i = 0
                DataGridView4.Item(0, i).Value = "4－1.撤　去"

                DataGridView4.Rows.Add()
                i = i + 1
                DataGridView4.Item(0, i).Value = "外部建具"
                DataGridView4.Item(1, i).Value = "金属製建具"
                DataGridView4.Item(2, i).Value = "箇所"
                DataGridView4.Item(6, i).Value = "＝"
                ' Fitting counts come from checking the drawings. No formula is written for them,
                ' only the basis text in column 7.
                DataGridView4.Item(7, i).Value = "図面による箇所数の確認"

                DataGridView4.Rows.Add()
                i = i + 1
                DataGridView4.Item(0, i).Value = "内部建具"
                DataGridView4.Item(1, i).Value = "金属製建具"
                DataGridView4.Item(2, i).Value = "箇所"
                DataGridView4.Item(6, i).Value = "＝"
                DataGridView4.Item(7, i).Value = "図面による箇所数の確認"

                DataGridView4.Rows.Add()
                i = i + 1
                DataGridView4.Item(0, i).Value = "ガラス"
                DataGridView4.Item(1, i).Value = "ガラス総面積"
                DataGridView4.Item(2, i).Value = "m2"
                DataGridView4.Item(6, i).Value = "≒"
                DataGridView4.Item(7, i).Value = "建具面積(ｱﾙﾐ･ｽﾃﾝﾚｽ)"

                DataGridView4.Rows.Add()
                i = i + 1
                DataGridView4.Item(0, i).Value = "4－2.改　修"

                DataGridView4.Rows.Add()
                i = i + 1
                DataGridView4.Item(0, i).Value = "外部建具"
                DataGridView4.Item(1, i).Value = "金属製建具"
                DataGridView4.Item(2, i).Value = "箇所"
                DataGridView4.Item(6, i).Value = "＝"
                DataGridView4.Item(7, i).Value = "図面による箇所数の確認"

                DataGridView4.Rows.Add()
                i = i + 1
                DataGridView4.Item(0, i).Value = "内部建具"
                DataGridView4.Item(1, i).Value = "金属製建具"
                DataGridView4.Item(2, i).Value = "箇所"
                DataGridView4.Item(6, i).Value = "＝"
                DataGridView4.Item(7, i).Value = "図面による箇所数の確認"

                DataGridView4.Rows.Add()
                i = i + 1
                DataGridView4.Item(0, i).Value = "ガラス"
                DataGridView4.Item(1, i).Value = "ガラス総面積"
                DataGridView4.Item(2, i).Value = "m2"
                DataGridView4.Item(6, i).Value = "≒"
                DataGridView4.Item(7, i).Value = "建具面積(ｱﾙﾐ･ｽﾃﾝﾚｽ)"

                DataGridView4.Rows.Add()
                i = i + 1
                DataGridView4.Item(0, i).Value = "建具塗装塗替"
                DataGridView4.Item(1, i).Value = "同上鋼製建具"
                DataGridView4.Item(2, i).Value = "m2"
                DataGridView4.Item(6, i).Value = "∈"
                DataGridView4.Item(7, i).Value = "建具面積×(2.5)～(3.5)"
                ' The expression leaves the first operand inside the empty parentheses blank, so
                ' only the factor range 2.5 to 3.5 is given.
                DataGridView4.Item(8, i).Value = "(      )*(2.5)～(3.5)"

            ' Case 4 fills DataGridView5 for floors. The removal rows come first, but their column
            ' 8 formulas use the symbols F1 to F8, which are defined lower down in column 5 of the
            ' renovation rows.
            Case 4

                DataGridView5.Rows.Add()
                i = 0
                DataGridView5.Item(0, i).Value = "5－1.床改修"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(0, i).Value = "5－1－1.撤　去"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(0, i).Value = "主仕上げ及び下地"
                DataGridView5.Item(1, i).Value = "床張物撤去"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"
                DataGridView5.Item(7, i).Value = "(1)～(5)張物仕上げ面積"
                ' This sums the five sheet-finish areas (1) to (5). For example, F1 = 10, F2 = 20,
                ' F3 = 30 and F4 = F5 = 0 give 60 m2.
                DataGridView5.Item(8, i).Value = "F1+F2+F3+F4+F5"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "張物下地ﾓﾙﾀﾙ"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"
                DataGridView5.Item(7, i).Value = "(2)(4)張物仕上げ面積"
                ' Only finishes (2) and (4) include mortar, so only F2 and F4 count toward the
                ' underlay mortar.
                DataGridView5.Item(8, i).Value = "F2+F4"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "ﾀｲﾙ"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"
                DataGridView5.Item(7, i).Value = "(7)ﾀｲﾙ面積"
                DataGridView5.Item(8, i).Value = "F7"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "ﾓﾙﾀﾙ塗り"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"
                DataGridView5.Item(7, i).Value = "(8)ﾓﾙﾀﾙ面積"
                DataGridView5.Item(8, i).Value = "F8"

                DataGridView5.Rows.Add()
                i = i + 1
                ' Each group ends with three "その他" rows. They have a unit and a sign but no item
                ' detail, and Case 7 copies them because their unit is set.
                DataGridView5.Item(1, i).Value = "その他"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "その他"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"


                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "その他"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"


                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(0, i).Value = "5－1－2.改　修"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(0, i).Value = "主仕上げ"
                DataGridView5.Item(1, i).Value = "(1)ﾋﾞﾆﾙﾀｲﾙ張替"
                DataGridView5.Item(2, i).Value = "m2"
                ' "F1" in column 5 is the symbol that the removal rows above use in their formula
                ' text. The same pattern runs through F8 below.
                DataGridView5.Item(5, i).Value = "F1"
                DataGridView5.Item(6, i).Value = "≒"
                DataGridView5.Item(7, i).Value = "撤去面積との整合ﾁｪｯｸ"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "(2)ﾋﾞﾆﾙﾀｲﾙ張替(ﾓﾙﾀﾙ共)"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(5, i).Value = "F2"
                DataGridView5.Item(6, i).Value = "≒"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "(3)ﾋﾞﾆﾙｼｰﾄ張替"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(5, i).Value = "F3"
                DataGridView5.Item(6, i).Value = "≒"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "(4)ﾋﾞﾆﾙｼｰﾄ張替(ﾓﾙﾀﾙ共)"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(5, i).Value = "F4"
                DataGridView5.Item(6, i).Value = "≒"


                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "(5)ｶｰﾍﾟｯﾄ類張替"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(5, i).Value = "F5"
                DataGridView5.Item(6, i).Value = "≒"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "(6)ﾌﾘｰｱｸｾｽﾌﾛｱ"
                DataGridView5.Item(2, i).Value = "m2"
                ' F6 is defined here, but none of the formula text written in this case refers to
                ' it.
                DataGridView5.Item(5, i).Value = "F6"
                DataGridView5.Item(6, i).Value = "≒"


                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "(7)ﾀｲﾙ"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(5, i).Value = "F7"
                DataGridView5.Item(6, i).Value = "≒"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "(8)ﾓﾙﾀﾙ"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(5, i).Value = "F8"
                DataGridView5.Item(6, i).Value = "≒"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "その他"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "その他"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"


                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "その他"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(0, i).Value = "床仕上げ下地"
                DataGridView5.Item(1, i).Value = "張替下ﾓﾙﾀﾙ"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"
                DataGridView5.Item(7, i).Value = "(2)(4)張物仕上げ面積"
                ' The formula matches the removal row for the sheet-underlay mortar, "F2+F4". The
                ' removed and the new underlay mortar therefore come from the same two areas.
                DataGridView5.Item(8, i).Value = "F2+F4"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "ﾀｲﾙ下ﾓﾙﾀﾙ"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"
                DataGridView5.Item(7, i).Value = "(7)床ﾀｲﾙ面積"
                ' Tile underlay mortar equals F7, the same symbol that the removal row for tiles
                ' uses.
                DataGridView5.Item(8, i).Value = "F7"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "その他"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "その他"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"

                DataGridView5.Rows.Add()
                i = i + 1
                DataGridView5.Item(1, i).Value = "その他"
                DataGridView5.Item(2, i).Value = "m2"
                DataGridView5.Item(6, i).Value = "＝"


            ' Case 5 fills DataGridView6 for walls in the same way Case 4 fills floors. Removal
            ' rows refer ahead to W6 to W10, and the renovation rows define W1 to W10 in column 5.
            Case 5

                DataGridView6.Rows.Add()
                i = 0
                DataGridView6.Item(0, i).Value = "5－2.壁改修"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(0, i).Value = "5－2－1.撤　去"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(0, i).Value = "主仕上げ"
                DataGridView6.Item(1, i).Value = "ﾀｲﾙ"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"
                DataGridView6.Item(7, i).Value = "(6)ﾀｲﾙ面積"
                ' W6 is the new tile area, defined further down in column 5. It is used again
                ' later for the tile underlay mortar.
                DataGridView6.Item(8, i).Value = "W6"


                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "その他"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "その他"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(0, i).Value = "表面処理"
                DataGridView6.Item(1, i).Value = "EP塗等除去(ﾓﾙﾀﾙ面)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"
                DataGridView6.Item(7, i).Value = "(7)EP塗等塗替"
                ' Paint removal on mortar is tied to (7), the repaint of existing mortar walls.
                ' The board row below is tied to (8) in the same way.
                DataGridView6.Item(8, i).Value = "W7"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "EP塗等除去(ﾎﾞｰﾄﾞ面)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"
                DataGridView6.Item(7, i).Value = "(8)EP塗等塗替"
                DataGridView6.Item(8, i).Value = "W8"


                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "壁紙張撤去(ﾓﾙﾀﾙ面)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"
                DataGridView6.Item(7, i).Value = "(9)壁紙張替"
                ' Wallpaper removal rows map to (9) and (10), the wallpaper-replacement rows for
                ' existing walls defined below.
                DataGridView6.Item(8, i).Value = "W9"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "壁紙張撤去(ﾎﾞｰﾄﾞ面)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"
                DataGridView6.Item(7, i).Value = "(10)壁紙張替"
                DataGridView6.Item(8, i).Value = "W10"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "その他"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "その他"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(0, i).Value = "5－2－2.改　修"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(0, i).Value = "新設壁主仕上げ"
                DataGridView6.Item(1, i).Value = "(1)ﾓﾙﾀﾙ塗り"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(5, i).Value = "W1"
                DataGridView6.Item(6, i).Value = "≒"
                ' The renovation rows from here to (6) have no formula. Their only link to the
                ' removal rows is the shared W symbol and the basis text on this first row.
                DataGridView6.Item(7, i).Value = "撤去面積との整合ﾁｪｯｸ"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "(2)ﾓﾙﾀﾙ塗り(塗装下)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(5, i).Value = "W2"
                DataGridView6.Item(6, i).Value = "≒"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "(3)ﾓﾙﾀﾙ塗り(壁紙下)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(5, i).Value = "W3"
                DataGridView6.Item(6, i).Value = "≒"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "(4)ﾎﾞｰﾄﾞ張り(塗装下)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(5, i).Value = "W4"
                DataGridView6.Item(6, i).Value = "≒"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "(5)ﾎﾞｰﾄﾞ張り(壁紙下)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(5, i).Value = "W5"
                DataGridView6.Item(6, i).Value = "≒"


                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "(6)ﾀｲﾙ張り"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(5, i).Value = "W6"
                DataGridView6.Item(6, i).Value = "≒"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "その他"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "その他"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"


                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(0, i).Value = "既存壁主仕上げ"
                DataGridView6.Item(1, i).Value = "(7)EP塗等(ﾓﾙﾀﾙ面)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(5, i).Value = "W7"
                DataGridView6.Item(6, i).Value = "≒"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "(8)EP塗等(ﾎﾞｰﾄﾞ面)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(5, i).Value = "W8"
                DataGridView6.Item(6, i).Value = "≒"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "(9)壁紙張替(ﾓﾙﾀﾙ面)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(5, i).Value = "W9"
                DataGridView6.Item(6, i).Value = "≒"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "(10)壁紙張替(ﾎﾞｰﾄﾞ面)"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(5, i).Value = "W10"
                DataGridView6.Item(6, i).Value = "≒"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "その他"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "その他"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"


                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(0, i).Value = "壁仕上げ下地"
                DataGridView6.Item(1, i).Value = "軽鉄間仕切"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "∈"
                DataGridView6.Item(7, i).Value = "ﾎﾞｰﾄﾞ張(LGS下地)総面積×(0.6)～(0.9)"
                ' The operand inside the first parentheses is blank, as in DataGridView4's repaint
                ' row. With a board total of 100, the range is 60 to 90 m2.
                DataGridView6.Item(8, i).Value = "(      )*(0.6)～(0.9)"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "ﾀｲﾙ下地ﾓﾙﾀﾙ"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"
                DataGridView6.Item(7, i).Value = "(6)ﾀｲﾙ張り面積"
                DataGridView6.Item(8, i).Value = "W6"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "その他"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "その他"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"


                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(0, i).Value = "新設壁表面仕上 EP等塗装"
                DataGridView6.Item(1, i).Value = "ﾓﾙﾀﾙ面"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"
                DataGridView6.Item(7, i).Value = "(2)ﾓﾙﾀﾙ塗り(塗装下)面積"
                ' New-wall paint on mortar equals W2 alone. The rows below match W4, W3 and W5 to
                ' their paint or wallpaper surfaces.
                DataGridView6.Item(8, i).Value = "W2"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "ﾎﾞｰﾄﾞ面"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"
                DataGridView6.Item(7, i).Value = "(4)ﾎﾞｰﾄﾞ張り(塗装下)面積"
                DataGridView6.Item(8, i).Value = "W4"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(0, i).Value = "新設壁表面仕上 壁紙張"
                DataGridView6.Item(1, i).Value = "ﾓﾙﾀﾙ面"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"
                DataGridView6.Item(7, i).Value = "(3)ﾓﾙﾀﾙ塗り(壁紙下)面積"
                DataGridView6.Item(8, i).Value = "W3"

                DataGridView6.Rows.Add()
                i = i + 1
                DataGridView6.Item(1, i).Value = "ﾎﾞｰﾄﾞ面"
                DataGridView6.Item(2, i).Value = "m2"
                DataGridView6.Item(6, i).Value = "＝"
                DataGridView6.Item(7, i).Value = "(5)ﾎﾞｰﾄﾞ張り(壁紙下)面積"
                DataGridView6.Item(8, i).Value = "W5"

            ' Selecting index 6 leaves every grid unchanged, and no branch of this method adds
            ' rows to DataGridView7.
            Case 6

            ' Case 7 compares ComboBox_matchi.Text with each of Check_List_nam(0) to (6) in turn.
            ' Each grid whose name matches has its qualifying rows appended to
            ' DataGridView_matching. The grids are read as they stand, with any edits made since
            ' they were filled.
            Case 7
                'ｺﾝﾎﾞ選択 詳細
                Dim NO As Integer = 0
                '内訳項目数量書
                If ComboBox_matchi.Text = Check_List_nam(0) Then
                    ' If the grid has no rows, the loop runs zero times and nothing is appended.
                    For i = 0 To DataGridView1.RowCount - 1
                        ' Trim turns an unset cell into an empty string, so rows with no item name
                        ' give length 0 and are skipped. The "計" total is also excluded by its
                        ' text. With the Case 0 rows intact, 15 of the 17 rows pass this test.
                        If Len(Trim(DataGridView1.Item(1, i).Value)) > 0 And Trim(DataGridView1.Item(1, i).Value) <> "計" Then
                            If Not InStr(1, DataGridView1.Item(0, i).Value, "1－") Then
                                ' NO starts at 0 and only ever counts appended rows. Item(…, NO)
                                ' therefore lands on the row just added only when
                                ' DataGridView_matching starts with no rows.
                                DataGridView_matching.Rows.Add()
                                ' Only columns 0 to 2 are copied: group, item and unit. A blank
                                ' group cell on a continuation row stays blank in the copy.
                                DataGridView_matching.Item(0, NO).Value = DataGridView1.Item(0, i).Value
                                DataGridView_matching.Item(1, NO).Value = DataGridView1.Item(1, i).Value
                                DataGridView_matching.Item(2, NO).Value = DataGridView1.Item(2, i).Value
                                NO = NO + 1
                            End If
                        End If
                    Next
                End If

                ' Each grid is tested with its own If rather than ElseIf. If two Check_List_nam
                ' entries were equal, both grids would be appended one after the other, with NO
                ' continuing across them. All seven entries are indexed even when an earlier one
                ' matches, so the array must hold at least seven.
                If ComboBox_matchi.Text = Check_List_nam(1) Then
                    For i = 0 To DataGridView2.RowCount - 1
                        ' From DataGridView2 onward, the filter tests the unit column instead of
                        ' the item column. Heading rows, which have no unit, drop out this way,
                        ' and the rows from Case 1 give 10 copies.
                        If Len(Trim(DataGridView2.Item(2, i).Value)) > 0 Then
                            If Not InStr(1, DataGridView2.Item(0, i).Value, "2－") Then
                                DataGridView_matching.Rows.Add()
                                DataGridView_matching.Item(0, NO).Value = DataGridView2.Item(0, i).Value
                                DataGridView_matching.Item(1, NO).Value = DataGridView2.Item(1, i).Value
                                DataGridView_matching.Item(2, NO).Value = DataGridView2.Item(2, i).Value
                                NO = NO + 1
                            End If
                        End If
                    Next
                End If

                If ComboBox_matchi.Text = Check_List_nam(2) Then
                    For i = 0 To DataGridView3.RowCount - 1
                        ' Applied to the rows from Case 2, this keeps 16 rows, including the "計"
                        ' total, because that row has a unit.
                        If Len(Trim(DataGridView3.Item(2, i).Value)) > 0 Then
                            If Not InStr(1, DataGridView3.Item(0, i).Value, "3－") Then
                                DataGridView_matching.Rows.Add()
                                DataGridView_matching.Item(0, NO).Value = DataGridView3.Item(0, i).Value
                                DataGridView_matching.Item(1, NO).Value = DataGridView3.Item(1, i).Value
                                DataGridView_matching.Item(2, NO).Value = DataGridView3.Item(2, i).Value
                                NO = NO + 1
                            End If
                        End If
                    Next
                End If

                If ComboBox_matchi.Text = Check_List_nam(3) Then
                    For i = 0 To DataGridView4.RowCount - 1
                        ' Applied to the rows from Case 3, this keeps 7 of the 9 rows; only the
                        ' two section headings are dropped.
                        If Len(Trim(DataGridView4.Item(2, i).Value)) > 0 Then
                            If Not InStr(1, DataGridView4.Item(0, i).Value, "4－") Then
                                DataGridView_matching.Rows.Add()
                                DataGridView_matching.Item(0, NO).Value = DataGridView4.Item(0, i).Value
                                DataGridView_matching.Item(1, NO).Value = DataGridView4.Item(1, i).Value
                                DataGridView_matching.Item(2, NO).Value = DataGridView4.Item(2, i).Value
                                NO = NO + 1
                            End If
                        End If
                    Next
                End If


                If ComboBox_matchi.Text = Check_List_nam(4) Then
                    For i = 0 To DataGridView5.RowCount - 1
                        ' Applied to the rows from Case 4, this keeps 23 of the 26 rows. The three
                        ' heading rows are dropped and every "その他" row is kept.
                        If Len(Trim(DataGridView5.Item(2, i).Value)) > 0 Then
                            If Not InStr(1, DataGridView5.Item(0, i).Value, "5－") Then
                                DataGridView_matching.Rows.Add()
                                DataGridView_matching.Item(0, NO).Value = DataGridView5.Item(0, i).Value
                                DataGridView_matching.Item(1, NO).Value = DataGridView5.Item(1, i).Value
                                DataGridView_matching.Item(2, NO).Value = DataGridView5.Item(2, i).Value
                                NO = NO + 1
                            End If
                        End If
                    Next
                End If

                If ComboBox_matchi.Text = Check_List_nam(5) Then
                    For i = 0 To DataGridView6.RowCount - 1
                        ' The rows from Case 5 are filtered the same way. Only rows whose unit
                        ' cell is non-empty reach the matching grid.
                        If Len(Trim(DataGridView6.Item(2, i).Value)) > 0 Then
                            If Not InStr(1, DataGridView6.Item(0, i).Value, "6－") Then
                                DataGridView_matching.Rows.Add()
                                DataGridView_matching.Item(0, NO).Value = DataGridView6.Item(0, i).Value
                                DataGridView_matching.Item(1, NO).Value = DataGridView6.Item(1, i).Value
                                DataGridView_matching.Item(2, NO).Value = DataGridView6.Item(2, i).Value
                                NO = NO + 1
                            End If
                        End If
                    Next
                End If

                If ComboBox_matchi.Text = Check_List_nam(6) Then
                    ' DataGridView7 is read here, but no case of this method adds rows to it. Any
                    ' rows copied from it come from whatever that grid already holds.
                    For i = 0 To DataGridView7.RowCount - 1
                        If Len(Trim(DataGridView7.Item(2, i).Value)) > 0 Then
                            If Not InStr(1, DataGridView7.Item(0, i).Value, "7－") Then
                                DataGridView_matching.Rows.Add()
                                DataGridView_matching.Item(0, NO).Value = DataGridView7.Item(0, i).Value
                                DataGridView_matching.Item(1, NO).Value = DataGridView7.Item(1, i).Value
                                DataGridView_matching.Item(2, NO).Value = DataGridView7.Item(2, i).Value
                                NO = NO + 1
                            End If
                        End If
                    Next
                End If


        End Select
    End Sub

End Class
