Partial Public Class Form_Manual_Naisou
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    '　計算
    '-------------------------------------------------------------------------------
    Private Sub Calc_Keisan()
        ' Recomputes the fixed-variable grid and then the five section grids in order, recolouring
        ' and annotating rows and relabelling each section tab. Names assigned earlier are
        ' registered in dai_Hen_nam and dai_Hen_kek in sheet order. Any validation error stops the
        ' run early, but Put_data is always called at the end.
        Dim a, b As Integer

        ' Grid 100 is recoloured before the fixed variables or any section are recomputed, so that
        ' step works on values left by the previous run and by the edit that started this one.
        Call Set_DataGridview100_Color()

        ' DataGridView1 needs a current cell. With none, CurrentCellAddress.Y is -1 and the Item
        ' lookup throws.
        Call Get_Tategu_Data(DataGridView1.Item(4, DataGridView1.CurrentCellAddress.Y).Value)

        ' Val returns a Double, and assigning it to an Integer rounds to a whole number, so a
        ' fractional multiplier is lost. An empty cell gives 0.
        Dim s_bairitu As Integer = Val(DataGridView1.Item(3, DataGridView1.CurrentCellAddress.Y).Value) '20150506追加

        ' A zero multiplier only triggers a warning, and only if some section has text in its
        ' first row. The calculation goes on, and every total row's column 6 comes out as 0.
        If s_bairitu = 0 Then

            ' mFlg turns true when any of the five section grids has text in column 0 of its first
            ' row. A screen whose five sections are all empty gets no warning. Each section grid
            ' needs at least one row here, or Item(0, 0) throws.
            Dim mFlg As Boolean = False   '2015.05.21追加'倍数指定が有りかチェック
            If Len(Trim(DataGridView101.Item(0, 0).Value)) > 0 Then mFlg = True
            If Len(Trim(DataGridView102.Item(0, 0).Value)) > 0 Then mFlg = True
            If Len(Trim(DataGridView103.Item(0, 0).Value)) > 0 Then mFlg = True
            If Len(Trim(DataGridView104.Item(0, 0).Value)) > 0 Then mFlg = True
            If Len(Trim(DataGridView105.Item(0, 0).Value)) > 0 Then mFlg = True
            If mFlg = True Then ans = MessageBox.Show("倍数が <ｾﾞﾛ> です", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' This first pass only counts complete fixed-variable rows so the arrays can be sized;
        ' nothing is evaluated yet. Example: rows (W, 2.5), (H, blank) and (D, 3) give a count of
        ' 2.
        dai_Hen_n = 0
        For a = 0 To (DataGridView2.RowCount - 1)
            ' A fixed variable counts only when both its name and its formula are filled in. A row
            ' with one of them only is cleared below.
            If Len(Trim(DataGridView2.Item(0, a).Value)) > 0 And Len(Trim(DataGridView2.Item(1, a).Value)) > 0 Then
                dai_Hen_n = dai_Hen_n + 1
            End If
        Next

        ' ReDim to the count leaves count + 1 slots, so there is at least one slot even with no
        ' fixed variables. The counter is then rebuilt from 0 as rows are actually registered.
        ReDim dai_Hen_nam(dai_Hen_n)
        ReDim dai_Hen_kek(dai_Hen_n)

        ' dai_bui is the next free slot in dai_Hen_nam and dai_Hen_kek, and dai_Hen_n counts the
        ' names registered. Both start at 0 here and rise together on every registration, across
        ' the fixed variables and all five sections.
        Dim dai_bui As Integer
        dai_bui = 0
        dai_Hen_n = 0
        For a = 0 To (DataGridView2.RowCount - 1)
            ' Columns 0 to 5 of every fixed-variable row go back to black before validation, so
            ' red marks from the previous run vanish unless the checks below set them again.
            For b = 0 To 5
                DataGridView2.Item(b, a).Style.ForeColor = Color.Black
            Next
        Next

        ' Kek_men, kek_Syu and kek_Hab take the values of the rows whose column 4 is labelled as
        ' area, perimeter and wall height. Each stays 0 when no row carries its label, and a 0
        ' later removes the percentage from the tabs that divide by it.
        Dim dai_YoSaSS As Double = 0
        Dim Kek_men As Double = 0
        Dim kek_Syu As Double = 0
        Dim kek_Hab As Double = 0

        Dim lod_d As String
        Dim hwork_doru As String
        ' n is the column counter for every colouring loop in this method. It covers columns 0 to
        ' 5 of the fixed-variable grid and columns 0 to 7 of the section grids.
        Dim n As Short '2016.05.03　削除すると将来バグにつながるため★

        'Ver.1.0.8840.33699 
        For a = 0 To (DataGridView2.RowCount - 1)
            ' The message column is cleared first because the zero-result check below appends to
            ' it.
            DataGridView2.Item(5, a).Value = ""
            ' Both tests use trimmed text, so a name or formula made only of spaces counts as
            ' empty. Such a row falls through to the Else branch, which blanks column 2.
            If Len(Trim(DataGridView2.Item(0, a).Value)) > 0 And Len(Trim(DataGridView2.Item(1, a).Value)) > 0 Then

                ' lod_d is emptied before each call, so the length test after Calculation_Line2
                ' reacts only to text produced for this row.
                lod_d = ""
                ' Any of these four characters stops the whole run through L1, before any section
                ' is calculated.
                If InStr(1, DataGridView2.Item(1, a).Value, ":") <> 0 Then
                    ' The jump to L1 leaves every section grid and every tab text as the previous
                    ' run left them; only Put_data runs after it.
                    ans = MessageBox.Show("計算式内に : ｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo L1
                End If
                If InStr(1, DataGridView2.Item(1, a).Value, ";") <> 0 Then
                    ans = MessageBox.Show("計算式内に ; ｾﾐｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo L1
                End If
                If InStr(1, DataGridView2.Item(1, a).Value, "?") <> 0 Then
                    ans = MessageBox.Show("計算式内に ? ｸｴｽﾁｮﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo L1
                End If
                If InStr(1, DataGridView2.Item(1, a).Value, "=") <> 0 Then
                    ans = MessageBox.Show("計算式内に = ｲｺｰﾙ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo L1
                End If

                ' The trimmed formula is what gets evaluated. Column 1 keeps its spaces unless a
                ' rewritten formula comes back.
                hwork_doru = Trim(DataGridView2.Item(1, a).Value)

                ' Fixed variables are evaluated with 0 as the second argument, where section rows
                ' pass the value from their current header. kek and smsg are not declared in this
                ' method, and each call overwrites them.
                Calculation_Line2(hwork_doru, 0, kek, lod_d, smsg)
                ' Calculation_Line2 may return a rewritten formula, which replaces the user's text
                ' in column 1.
                If Len(Trim(lod_d)) > 0 Then DataGridView2.Item(1, a).Value = lod_d
                ' An evaluation error stops the run before this row is registered. Names from
                ' earlier fixed-variable rows stay in the arrays, but no section is computed.
                If Len(Trim(smsg)) > 0 Then ans = MessageBox.Show("固定変数 <ｴﾗｰ:" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information) : GoTo L1

                ' syos_kek is declared inside the row's branch, so each Beam_Adjustment call
                ' starts from an empty string.
                Dim syos_kek As String = ""
                ' For fixed variables, column 3 supplies the Beam_Adjustment setting. The adjusted
                ' text, not kek itself, is what gets registered.
                Call Beam_Adjustment(kek, Trim(DataGridView2.Item(3, a).Value), syos_kek)
                ' Column 2 receives the adjusted text. The zero check below reads it, and so does
                ' the registration on the next lines.
                DataGridView2.Item(2, a).Value = syos_kek

                ' Registration follows sheet order, so fixed variables take the lowest slots of
                ' the arrays, ahead of every name assigned in a section.
                dai_Hen_nam(dai_bui) = Trim(DataGridView2.Item(0, a).Value)
                ' The stored number is Val of the adjusted text, which reads digits up to the
                ' first character it cannot parse. For example "12abc" registers 12 and "abc"
                ' registers 0.
                dai_Hen_kek(dai_bui) = Val(DataGridView2.Item(2, a).Value)
                dai_bui = dai_bui + 1
                dai_Hen_n = dai_Hen_n + 1

            Else
                ' A half-filled row, such as a name without a formula, loses any result an earlier
                ' run left in column 2 and is not registered.
                DataGridView2.Item(2, a).Value = ""
            End If

            ' Column 2 is set back to black on every row, including rows skipped above. Only the
            ' zero check then repaints the whole row red.
            DataGridView2.Item(2, a).Style.ForeColor = Color.Black
            If Len(Trim(DataGridView2.Item(2, a).Value)) > 0 Then
                ' Val of a non-numeric result is 0, so such a result is also flagged here.
                If Val(DataGridView2.Item(2, a).Value) <= 0 Then
                    ' All six columns turn red, so the row stands out even though only the result
                    ' is at fault.
                    For n = 0 To 5
                        DataGridView2.Item(n, a).Style.ForeColor = Color.Red
                    Next
                    ' The warning is appended to column 5, which was emptied at the top of this
                    ' loop, so a row gets at most one copy per run.
                    DataGridView2.Item(5, a).Value = DataGridView2.Item(5, a).Value & "！結果が0以下です"
                End If
            End If
        Next

        ' Names are compared after trimming. The first duplicate pair turns both rows red and
        ' stops the whole run.
        For a = 0 To (DataGridView2.RowCount - 1)
            ' Rows without a name are skipped as the outer row, and a blank name never equals a
            ' filled one, so empty rows never set off the duplicate check.
            If Len(Trim(DataGridView2.Item(0, a).Value)) > 0 Then
                For b = 0 To (DataGridView2.RowCount - 1)
                    ' The inner loop scans every other row, not only the rows below a, so a pair
                    ' could be found from either side. The jump on the first hit means it is
                    ' reported once.
                    If b = a Then
                    Else
                        ' A duplicate is found on the name alone, even when one of the two rows
                        ' has no formula and was never registered.
                        If Trim(DataGridView2.Item(0, a).Value) = Trim(DataGridView2.Item(0, b).Value) Then
                            For n = 0 To 5
                                DataGridView2.Item(n, a).Style.ForeColor = Color.Red
                                DataGridView2.Item(n, b).Style.ForeColor = Color.Red
                            Next
                            ' Column 5 of both rows now holds the duplicate message, replacing any
                            ' zero-result warning written earlier in this run.
                            DataGridView2.Item(5, a).Value = Trim(DataGridView2.Item(0, a).Value) & ":固定変数が重複しています"
                            DataGridView2.Item(5, b).Value = Trim(DataGridView2.Item(0, b).Value) & ":固定変数が重複しています"
                            ans = MessageBox.Show("固定変数重複 <ｴﾗｰ:" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            GoTo L1
                        End If

                    End If

                Next b
            End If
            ' The ElseIf order decides which value a label feeds: area first, then perimeter, then
            ' a label containing both 壁 and 高. When several rows match, the last one wins.
            If InStr(1, DataGridView2.Item(4, a).Value, "面積", CompareMethod.Binary) > 0 Then
                ' Labels are matched with binary comparison, so the kanji must appear exactly as
                ' written. Val of column 2 supplies the number.
                Kek_men = Val(DataGridView2.Item(2, a).Value)
            ElseIf InStr(1, DataGridView2.Item(4, a).Value, "周長", CompareMethod.Binary) > 0 Then
                kek_Syu = Val(DataGridView2.Item(2, a).Value)
            ElseIf InStr(1, DataGridView2.Item(4, a).Value, "壁", CompareMethod.Binary) > 0 And InStr(1, DataGridView2.Item(4, a).Value, "高", CompareMethod.Binary) > 0 Then
                kek_Hab = Val(DataGridView2.Item(2, a).Value)
            End If
        Next a
        '================================================= 
        dai_YoSaSS = kek_Syu * kek_Hab
        '=================================================
        Habagi_H = 0
        ' Habagi_H is reset to 0 just before this search, so a sheet with no matching label does
        ' not keep a height from an earlier run.
        For a = 0 To (DataGridView2.RowCount - 1)
            ' InStr returns a position, and Or of the positions is nonzero when any keyword is
            ' present. The first matching row wins.
            If InStr(1, DataGridView2.Item(4, a).Value, "幅木", CompareMethod.Binary) Or InStr(1, DataGridView2.Item(4, a).Value, "巾木", CompareMethod.Binary) Or InStr(1, DataGridView2.Item(4, a).Value, "ﾊﾊﾞｷ", CompareMethod.Binary) Then
                ' Only the first matching row counts here. For the area, perimeter and wall-height
                ' labels above, the last matching row wins.
                Habagi_H = Val(DataGridView2.Item(2, a).Value)
                Exit For
            End If
        Next
        ' Tenjyo_H is not declared in this method. Like Habagi_H, it is cleared on every run
        ' before its search.
        Tenjyo_H = 0
        For a = 0 To (DataGridView2.RowCount - 1)
            ' The first row whose label contains 天井高 supplies the ceiling height. Without one it
            ' stays 0, and the third section's share is then left off.
            If InStr(1, DataGridView2.Item(4, a).Value, "天井高", CompareMethod.Binary) Then
                ' With a perimeter of 24 and a ceiling height of 2.4, this value feeds the product
                ' 57.6 computed just after the loop.
                Tenjyo_H = Val(DataGridView2.Item(2, a).Value)
                Exit For
            End If
        Next
        '--------------------------------------------------
        dai_YoSaSS = kek_Syu * Tenjyo_H
        '=================================================

        '============================================================================================================================
        '２　壁　造作=================================================================================================================
        '============================================================================================================================
        ''================================================== 
        Dim deta1 As Double
        ' deta1 accumulates the raw 計$ sums of the section in progress. dui1 is that section's
        ' index, 0 for DataGridView101, and selects both the mas_Bui_bui name and the tab page
        ' whose text is rewritten.
        Dim dui1 As Short
        deta1 = 0
        dui1 = 0
        deta1 = 0
        dui1 = 0

        ' SS_moto and Soe_SRFla are never reset between the five sections. Both carry into the
        ' next grid until a row there changes them. deta1, dui1, hwok_kSur, ISs_bi and Kou_2d are
        ' reset for each section.
        Dim SS_moto As String = ""  '2014.11.22
        ' When ISs_bi is True, the next header row with column 4 filled becomes the reference name
        ' for its group.
        Dim ISs_bi As Boolean = True
        ' Kou_2d holds that reference name. It is compared, trimmed, against column 4 of the later
        ' headers in the same group.
        Dim Kou_2d As String = ""
        ' Bar_kei fills hwok_kSur from the latest named row's columns 2 and 3. Every formula
        ' evaluation in that row's group then receives it.
        Dim hwok_kSur As Double = 0
        ' Soe_SRFla switches on the welding rewrite for detail rows. A welding row with unit m
        ' sets it, and the next named non-welding row clears it.
        Dim Soe_SRFla As Boolean = False
        ' Bu_Sur and Hu_Kak are the bracketed labels that mark unit-quantity and labour rows in
        ' column 0.
        Dim Bu_Sur As String = "【単位量】"
        Dim Hu_Kak As String = "【歩掛】"
        Dim YSr2 As String
        Dim YH As Boolean
        ' Rows are visited once from top to bottom, so a total row sums values that were already
        ' computed earlier in the same run.
        For a = 0 To (DataGridView101.RowCount - 1)
            ' Column 7 carries the row messages. Clearing it first means only problems found in
            ' this run are shown.
            DataGridView101.Item(7, a).Value = ""
            If InStr(1, DataGridView101.Item(2, a).Value, "溶接") Or InStr(1, DataGridView101.Item(3, a).Value, "溶接") Then
                YSr2 = Trim(DataGridView101.Item(4, a).Value)
                ' Lower-casing before narrowing lets "M", full-width "Ｍ" and full-width "ｍ" all
                ' equal "m". A welding row with any other unit leaves the flag as it was.
                If Len(YSr2) > 0 Then If StrConv(StrConv(YSr2, vbLowerCase), vbNarrow) = "m" Then Soe_SRFla = True
            ElseIf Len(Trim(DataGridView101.Item(0, a).Value)) > 0 Then
                ' Only a named header row that is not a welding row clears the flag. Blank detail
                ' rows in between keep the current state.
                Soe_SRFla = False 'フラグクリア
            End If ''2014.11.19追加


            ' Unit-quantity and labour rows also have a name in column 0, so they too refresh
            ' hwok_kSur before their own evaluation below.
            If Len(Trim(DataGridView101.Item(0, a).Value)) > 0 Then
                ' hwok_kSur is refreshed only on named header rows. Every detail formula below
                ' uses the value from the latest header, until the next header or the next
                ' section.
                Call Bar_kei(Trim(DataGridView101.Item(2, a).Value) & Trim(DataGridView101.Item(3, a).Value), hwok_kSur)
            End If

            ' YH is declared once for the whole method and reused by all five sections, so it is
            ' reset on every row.
            YH = False
            ' This test needs the trimmed cell to equal the bracketed label exactly. The following
            ' branch checks the row above with InStr, so any text that contains the label matches
            ' there.
            If Trim(DataGridView101.Item(0, a).Value) = Bu_Sur Or Trim(DataGridView101.Item(0, a).Value) = Hu_Kak Then YH = True
            ' A unit-quantity or labour row takes this branch even with a blank column 3. Its
            ' column 5 then keeps whatever an earlier run stored.
            If YH Then

                If Len(Trim(DataGridView101.Item(3, a).Value)) > 0 Then
                    ' The half-width form is stored in the cell before evaluation, so the grid
                    ' shows the text that was actually computed.
                    DataGridView101.Item(3, a).Value = StrConv(DataGridView101.Item(3, a).Value, vbNarrow) '※追加
                    '----------------------
                    Dim Kou_Hab As String = ""

                    ' The text evaluated is the narrowed text just stored, trimmed. Full-width
                    ' digits such as "１２" are therefore read as "12".
                    hwork_doru = Trim(DataGridView101.Item(3, a).Value)
                    ' Like the other four sections, unit-quantity rows pass hwok_kSur as the
                    ' second argument.
                    Calculation_Line2(hwork_doru, hwok_kSur, kek, Kou_Hab, smsg)

                    Dim syos_kek As String = ""
                    ' Unit-quantity rows always use "6" as the Beam_Adjustment setting, whatever
                    ' column 6 holds. The rewritten formula in Kou_Hab is not written back, unlike
                    ' on detail rows.
                    Call Beam_Adjustment(kek, "6", syos_kek)
                    ' Column 5 of a unit-quantity row is read later in two places: by a by-product
                    ' row directly below it, and, because the row is named, by the coefficient
                    ' check further down.
                    DataGridView101.Item(5, a).Value = syos_kek
                End If
            ElseIf a > 0 And Len(Trim(DataGridView101.Item(0, a).Value)) > 0 Then
                ' Bu_Sur2 tests whether column 0 of the row directly above contains either label
                ' anywhere, not only as its whole text.
                Dim Bu_Sur2 As Boolean = False
                If InStr(1, DataGridView101.Item(0, a - 1).Value, Bu_Sur) Or InStr(1, DataGridView101.Item(0, a - 1).Value, Hu_Kak) Then Bu_Sur2 = True
                Dim Bu_Sur3 As Boolean = False
                ' Bu_Sur3 needs 発生材 or ｽｸﾗｯﾌﾟ somewhere in column 2 of this row. Both flags must
                ' be set for the copy to happen.
                If InStr(1, DataGridView101.Item(2, a).Value, "発生材") Or InStr(1, DataGridView101.Item(2, a).Value, "ｽｸﾗｯﾌﾟ") Then Bu_Sur3 = True
                If Bu_Sur2 = True And Bu_Sur3 = True Then
                    ' A by-product row copies the figure from the unit-quantity or labour row
                    ' directly above it. When that figure is blank, the cell keeps whatever it
                    ' held before.
                    If Len(Trim(DataGridView101.Item(5, a - 1).Value)) > 0 Then '移動のデータが入っていたら以降の計算はしない
                        ' The copied text is the adjusted value shown in the row above, so the
                        ' by-product row repeats exactly what that row displays.
                        DataGridView101.Item(5, a).Value = DataGridView101.Item(5, a - 1).Value
                    End If
                End If

            ElseIf Len(Trim(DataGridView101.Item(0, a).Value)) <= 0 And Len(Trim(DataGridView101.Item(3, a).Value)) > 0 Then
                ' SS_moto is taken from column 6 before the comment test below. A row starting
                ' with ' or × that has column 6 filled still changes the setting used by the
                ' detail rows after it.
                If Len(Trim(DataGridView101.Item(6, a).Value)) > 0 Then
                    ' A total row writes its own column 6 further down, so rows whose formula
                    ' contains 計 are kept from feeding that output back in as a setting.
                    If InStr(1, DataGridView101.Item(3, a).Value, "計") = 0 Then
                        SS_moto = Trim(DataGridView101.Item(6, a).Value)
                    End If
                End If
                ' Rows starting with ' or × get a blank result and skip validation, evaluation and
                ' variable registration.
                If Mid(DataGridView101.Item(3, a).Value, 1, 1) = "'" Then
                    ' A row commented out with a leading ' is not registered even when column 4
                    ' holds a name. Its empty column 5 adds 0 to any total below.
                    DataGridView101.Item(5, a).Value = ""

                ElseIf Mid(DataGridView101.Item(3, a).Value, 1, 1) = "×" Then
                    ' The × marker works the same way. The test reads the first character of the
                    ' untrimmed text, so a leading space hides either marker and the row is
                    ' evaluated.
                    DataGridView101.Item(5, a).Value = ""

                Else

                    ' Any of these characters stops the whole calculation through L1. No tab text
                    ' is updated for this or later sections. Only the section grids reject ^,
                    ' while the fixed-variable grid allows it.
                    If InStr(1, DataGridView101.Item(3, a).Value, ":") <> 0 Then
                        ' The loop ends at this jump, so rows below this one keep the results and
                        ' colours of the previous run.
                        ans = MessageBox.Show("計算式内に : ｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView101.Item(3, a).Value, ";") <> 0 Then
                        ans = MessageBox.Show("計算式内に ; ｾﾐｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView101.Item(3, a).Value, "?") <> 0 Then
                        ans = MessageBox.Show("計算式内に ? ｸｴｽﾁｮﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView101.Item(3, a).Value, "=") <> 0 Then
                        ans = MessageBox.Show("計算式内に = ｲｺｰﾙ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView101.Item(3, a).Value, "^") <> 0 Then
                        ans = MessageBox.Show("計算式内に ^ ベキ算 が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    ' Any formula containing 計 anywhere is treated as a total row. The grouping
                    ' reset further down needs the trimmed text to be exactly 計 or 計$.
                    If InStr(1, DataGridView101.Item(3, a).Value, "計") <> 0 Then
                        ' 計鏡ST starts at 0 for each total row, so consecutive total rows each
                        ' compute their own upward sum.
                        Dim 計鏡ST As Double = 0
                        ' Walks upward from the row above and sums column 5 until it reaches the
                        ' nearest row with a name in column 0. That header's own value is left
                        ' out. Commented rows add 0, because their column 5 was cleared. Earlier
                        ' total rows inside the same group are included.
                        For b = a - 1 To 0 Step -1

                            ' Example: a header, then rows shown as 1.5 and 2.0, then 計 gives 3.5.
                            ' A second 計 directly after it gives 7.0, because the first total's
                            ' 3.5 is summed with the 2.0 and the 1.5.
                            If Len(Trim(DataGridView101.Item(0, b).Value)) > 0 Then
                                Dim syos_kek1 As String = ""
                                ' The sum goes into column 5 only when a header is found above.
                                ' The header itself is not added.
                                Call Beam_Adjustment(計鏡ST, SS_moto, syos_kek1)
                                ' When there is no named row above, the loop ends without writing.
                                ' Column 5 of the total row keeps its previous text, and the next
                                ' step multiplies that text.
                                DataGridView101.Item(5, a).Value = syos_kek1
                                Exit For
                            End If
                            計鏡ST = 計鏡ST + Val(DataGridView101.Item(5, b).Value)

                        Next
                        ' The multiplied figure reads column 5 back through Val, so it works from
                        ' the adjusted text and not from 計鏡ST itself.
                        Dim syos_kek As String = ""
                        ' Column 6 of a total row holds the group sum times the multiplier, for
                        ' example 6.0 × 3 = 18 before adjustment. When the multiplier is 0, this
                        ' is always 0.
                        Call Beam_Adjustment(Val(DataGridView101.Item(5, a).Value) * s_bairitu, SS_moto, syos_kek)
                        ' Column 6 of a total row is overwritten on every run, so a setting typed
                        ' into it does not survive.
                        DataGridView101.Item(6, a).Value = syos_kek
                        ' The section total collects the raw upward sum, before Beam_Adjustment
                        ' and before the multiplier. With rows of 2.5 and 3.5 and a multiplier of
                        ' 3, the tab gains 6.0 and not 18.
                        If InStr(1, DataGridView101.Item(3, a).Value, "計$") <> 0 Then deta1 = deta1 + 計鏡ST
                        ' Clearing here confines a column-6 setting to one group. The next group
                        ' falls back to an empty setting unless one of its own rows sets it again.
                        SS_moto = ""    '~20141028未追加
                    Else
                        If Soe_SRFla = True Then
                            ' Kou_KeiS starts empty for each row, so the length test after the
                            ' call tells whether a rewritten formula came back.
                            Dim Kou_KeiS As String = ""
                            ' The welding step runs only while the flag from the latest welding
                            ' row is set. An empty Kou_KeiS leaves the formula unchanged.
                            Call Yousetu_keisuu(Trim(DataGridView101.Item(3, a).Value), Kou_KeiS)
                            ' The rewritten formula is stored in column 3 before evaluation. The
                            ' next run starts from that text, and while the flag is set it passes
                            ' through Yousetu_keisuu again.
                            If Len(Kou_KeiS) > 0 Then DataGridView101.Item(3, a).Value = Kou_KeiS
                        End If
                        Dim Kou_2 As String = ""
                        Dim hw_Kou_2d As String
                        ' hw_Kou_2d keeps the formula as it stood after the welding step and
                        ' before Calculation_Line2 may rewrite it.
                        hw_Kou_2d = DataGridView101.Item(3, a).Value
                        '----------------------
                        hwork_doru = Trim(DataGridView101.Item(3, a).Value)
                        ' Every detail row passes hwok_kSur from its latest header. kek receives
                        ' the value that is then adjusted for column 5.
                        Calculation_Line2(hwork_doru, hwok_kSur, kek, Kou_2, smsg)

                        ' The rewritten formula is written back before the error check, so a row
                        ' that fails can still show its rewritten text.
                        If Len(Trim(Kou_2)) > 0 Then DataGridView101.Item(3, a).Value = Kou_2
                        ' A formula error ends all processing through L0. Later rows and later
                        ' sections are not computed.
                        If Len(Trim(smsg)) > 0 Then ans = MessageBox.Show(mas_Bui_bui(dui1) & " <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information) : GoTo L0

                        Dim syos_kek As String = ""
                        ' SS_moto holds the nearest column-6 setting above within this group. It
                        ' can also be a value carried from an earlier grid, or empty after a total
                        ' row. It decides how kek is adjusted.
                        Call Beam_Adjustment(kek, SS_moto, syos_kek)
                        DataGridView101.Item(5, a).Value = syos_kek
                    End If

                    ' Only rows that reach this branch register names, that is, detail and total
                    ' rows without a comment marker. Header, unit-quantity and by-product rows
                    ' never register, whatever their column 4 holds.
                    If Len(Trim(DataGridView101.Item(4, a).Value)) > 0 Then
                        ' Names are compared against every name registered so far. That covers the
                        ' fixed variables and all assignments from this and earlier sections, so
                        ' an assignment name must be unique across the whole screen.
                        For b = 0 To dai_Hen_n - 1
                            If Trim(DataGridView101.Item(4, a).Value) = Trim(dai_Hen_nam(b)) Then
                                ' Only column 4 and the message in column 7 turn red. The jump to
                                ' L0 skips this loop's recolouring, so these colours stay on
                                ' screen.
                                DataGridView101.Item(4, a).Style.ForeColor = Color.Red
                                smsg = Trim(DataGridView101.Item(4, a).Value) & ":" & "代入変数が重複しています"
                                DataGridView101.Item(7, a).Value = smsg
                                DataGridView101.Item(7, a).Style.ForeColor = Color.Red
                                ans = MessageBox.Show(mas_Bui_bui(dui1) & " <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                smsg = ""
                                GoTo L0
                            End If
                        Next

                        ' dai_bui and dai_Hen_n move together and stay equal after the
                        ' fixed-variable loop. ReDim Preserve to dai_Hen_n gives dai_Hen_n + 1
                        ' slots, so index dai_bui always fits.
                        ReDim Preserve dai_Hen_nam(dai_Hen_n)
                        ' Growing both arrays to dai_Hen_n keeps them one slot larger than the
                        ' count. With 3 names registered, indices run from 0 to 3 and the new name
                        ' goes to index 3.
                        ReDim Preserve dai_Hen_kek(dai_Hen_n)
                        dai_Hen_nam(dai_bui) = Trim(DataGridView101.Item(4, a).Value)
                        ' Registers the adjusted text in column 5, not the raw kek. A total row
                        ' that names a variable registers its group sum without the multiplier.
                        dai_Hen_kek(dai_bui) = Val(DataGridView101.Item(5, a).Value)
                        dai_bui = dai_bui + 1
                        dai_Hen_n = dai_Hen_n + 1
                    End If
                End If
            End If
            ' All eight columns go back to black here, after evaluation. Red or blue from an
            ' earlier run disappears unless the checks below set it again.
            For n = 0 To 7
                DataGridView101.Item(n, a).Style.ForeColor = Color.Black
            Next

            ' Within a group, the first named row with column 4 becomes the reference. Later
            ' headers whose column 4 differs show that reference in column 6, and matching ones
            ' show blank. Example: headers with A, A, B show blank, blank, A.
            If Len(Trim(DataGridView101.Item(0, a).Value)) > 0 And Len(Trim(DataGridView101.Item(4, a).Value)) > 0 Then
                ' The first named row with column 4 filled in a group sets the reference and
                ' always shows blank in column 6.
                If ISs_bi Then
                    Kou_2d = Trim(DataGridView101.Item(4, a).Value)
                    ISs_bi = False
                    DataGridView101.Item(6, a).Value = ""

                Else
                    If Kou_2d = Trim(DataGridView101.Item(4, a).Value) Then
                        DataGridView101.Item(6, a).Value = ""
                    Else
                        ' Every named row with column 4 filled has column 6 overwritten in one of
                        ' these three branches, so nothing typed there survives a run.
                        DataGridView101.Item(6, a).Value = Kou_2d

                    End If
                End If
            End If

            ' The grouping reset needs the trimmed text to equal 計 or 計$ exactly. A formula like
            ' 計+1 is still summed as a total but does not start a new group.
            If Trim(DataGridView101.Item(3, a).Value) = "計" Or Trim(DataGridView101.Item(3, a).Value) = "計$" Then
                ISs_bi = True
                ' Kou_2d is emptied as well, although the next header with column 4 filled
                ' overwrites it before any comparison.
                Kou_2d = ""

            End If

            ' Only rows with text in column 5 are checked. Blank results, such as commented rows,
            ' keep the black set above.
            If Len(Trim(DataGridView101.Item(5, a).Value)) > 0 Then
                ' Val of text that does not start with a number is 0. A letter coefficient such as
                ' "A" therefore turns red here first and may be repainted blue further down.
                If Val(DataGridView101.Item(5, a).Value) <= 0 Then '2015.10.21変更"
                    For n = 0 To 7
                        DataGridView101.Item(n, a).Style.ForeColor = Color.Red
                    Next
                    ' Non-total rows at or below zero turn red without a message. Only total rows
                    ' get the text in column 7.
                    If Trim(DataGridView101.Item(3, a).Value) = "計" Or Trim(DataGridView101.Item(3, a).Value) = "計$" Then
                        DataGridView101.Item(7, a).Value = "！結果が0以下です"
                        ISs_bi = True
                        Kou_2d = ""
                    End If
                End If

                ' Unit-quantity and labour rows also have a name in column 0, so their computed
                ' column 5 passes through this check as well.
                If Len(Trim(DataGridView101.Item(0, a).Value)) > 0 Then
                    ' A named row's column 5 may be computed, copied from the row above, or left
                    ' from earlier. Whatever it holds goes through Check_keisuu_piriodo.
                    If Len(Trim(DataGridView101.Item(5, a).Value)) > 0 Then
                        Dim ken_kei As String
                        ken_kei = ""
                        ' The normalized value replaces column 5 before the error check, so the
                        ' cell changes even when an error is then reported.
                        Call Check_keisuu_piriodo(DataGridView101.Item(5, a).Value, ken_kei, smsg)
                        ' ken_kei replaces column 5 unconditionally, so the colour tests below
                        ' judge the normalized text.
                        DataGridView101.Item(5, a).Value = ken_kei
                        If Len(Trim(smsg)) > 0 Then
                            ' The row number in the message is a + 1, so it is 1-based and matches
                            ' the numbers painted in the row headers.
                            ans = MessageBox.Show(mas_Bui_bui(dui1) & " [" & a + 1 & "]行  指定係数 <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            smsg = ""
                            ' This row keeps the black or red set above, and every row below keeps
                            ' its results from the previous run.
                            GoTo L0
                        Else
                            ' A positive number marks the row blue, with the note that a
                            ' coefficient has been given.
                            If Val(DataGridView101.Item(5, a).Value) > 0 Then
                                For n = 0 To 7
                                    DataGridView101.Item(n, a).Style.ForeColor = Color.Blue
                                Next
                                DataGridView101.Item(7, a).Value = "係数が指定されています！"
                            ElseIf IsUpperLatin(Mid(DataGridView101.Item(5, a).Value, 1).ToUpper()) Then
                                For n = 0 To 7
                                    DataGridView101.Item(n, a).Style.ForeColor = Color.Blue
                                Next
                                DataGridView101.Item(7, a).Value = "係数が指定されています！"
                            Else
                                For n = 0 To 7
                                    DataGridView101.Item(n, a).Style.ForeColor = Color.Red
                                Next
                                ' Anything neither positive nor accepted by IsUpperLatin ends red,
                                ' with the note that the coefficient is zero or less.
                                DataGridView101.Item(7, a).Value = "係数がｾﾞﾛ以下です！"
                            End If
                        End If
                    End If
                End If
            End If

        Next
        ' deta1 is nonzero only when the section has at least one 計$ row with a nonzero sum.
        If deta1 <> 0 Then
            Dim Kak_SS As String
            Kak_SS = ""
            ' This section's share uses the area value. Example: total 30 over area 40 gives
            ' "75%". With a zero area, the tab shows the total and a colon with no percentage.
            If Kek_men <> 0 Then Kak_SS = Format((deta1 / Kek_men) * 100, "0") + "%"
            ' Math.Round uses round-half-to-even by default. The string is then padded to two
            ' decimals.
            TabControl1.TabPages.Item(dui1).Text = mas_Bui_bui(dui1) & "  $[ " & Format(Math.Round(deta1, 2), "0.00") & " ]:" & Kak_SS
        Else
            ' Without a nonzero 計$ total, the tab shows only the section name and two spaces,
            ' which drops any figure from the previous run.
            TabControl1.TabPages.Item(dui1).Text = mas_Bui_bui(dui1) & "  "

        End If

        ' ----------□---------------------
        deta1 = 0
        ' Per-section state is reset here. SS_moto and the welding flag still carry over from the
        ' previous grid.
        dui1 = 1
        ' hwok_kSur, ISs_bi and Kou_2d start fresh for this grid, so a group left open at the end
        ' of the first section does not continue here.
        hwok_kSur = 0
        ISs_bi = True
        Kou_2d = ""
        For a = 0 To (DataGridView102.RowCount - 1)
            ' Messages in column 7 are cleared row by row as in the first section. Only problems
            ' found in this run remain.
            DataGridView102.Item(7, a).Value = ""
            ' As in the first section, only a welding row whose column 4 reads m, in either width
            ' or case, sets the flag. A flag still set from the first grid applies here until a
            ' named non-welding row clears it.
            If InStr(1, DataGridView102.Item(2, a).Value, "溶接") Or InStr(1, DataGridView102.Item(3, a).Value, "溶接") Then
                YSr2 = Trim(DataGridView102.Item(4, a).Value)
                If Len(YSr2) > 0 Then If StrConv(StrConv(YSr2, vbLowerCase), vbNarrow) = "m" Then Soe_SRFla = True
            ElseIf Len(Trim(DataGridView102.Item(0, a).Value)) > 0 Then
                Soe_SRFla = False 'フラグクリア
            End If ''2014.11.19追加

            If Len(Trim(DataGridView102.Item(0, a).Value)) > 0 Then
                ' Until the first named row of this grid, detail rows are evaluated with hwok_kSur
                ' at 0, because it was reset just before the loop.
                Call Bar_kei(Trim(DataGridView102.Item(2, a).Value) & Trim(DataGridView102.Item(3, a).Value), hwok_kSur)
            End If
            YH = False
            ' The labels must match the trimmed column 0 exactly. A label with extra text after it
            ' is treated as an ordinary header.
            If Trim(DataGridView102.Item(0, a).Value) = Bu_Sur Or Trim(DataGridView102.Item(0, a).Value) = Hu_Kak Then YH = True
            If YH Then
                If Len(Trim(DataGridView102.Item(3, a).Value)) > 0 Then
                    ' Narrowing is written back before evaluation, so the cell keeps the
                    ' half-width text even if the evaluation then fails.
                    DataGridView102.Item(3, a).Value = StrConv(DataGridView102.Item(3, a).Value, vbNarrow)
                    '----------------------

                    Dim Kou_Hab As String = ""

                    hwork_doru = Trim(DataGridView102.Item(3, a).Value)
                    Calculation_Line2(hwork_doru, hwok_kSur, kek, Kou_Hab, smsg)

                    Dim syos_kek As String = ""
                    ' The fixed setting "6" ignores SS_moto, so unit-quantity rows are adjusted
                    ' the same way in every section.
                    Call Beam_Adjustment(kek, "6", syos_kek)
                    DataGridView102.Item(5, a).Value = syos_kek
                End If
            ElseIf a > 0 And Len(Trim(DataGridView102.Item(0, a).Value)) > 0 Then
                Dim Bu_Sur2 As Boolean = False
                ' The row above only needs to contain one of the labels. A by-product row under a
                ' header that merely mentions 【歩掛】 also qualifies.
                If InStr(1, DataGridView102.Item(0, a - 1).Value, Bu_Sur) Or InStr(1, DataGridView102.Item(0, a - 1).Value, Hu_Kak) Then Bu_Sur2 = True
                Dim Bu_Sur3 As Boolean = False
                If InStr(1, DataGridView102.Item(2, a).Value, "発生材") Or InStr(1, DataGridView102.Item(2, a).Value, "ｽｸﾗｯﾌﾟ") Then Bu_Sur3 = True
                If Bu_Sur2 = True And Bu_Sur3 = True Then
                    If Len(Trim(DataGridView102.Item(5, a - 1).Value)) > 0 Then '移動のデータが入っていたら以降の計算はしない
                        DataGridView102.Item(5, a).Value = DataGridView102.Item(5, a - 1).Value
                    End If
                End If
            ElseIf Len(Trim(DataGridView102.Item(0, a).Value)) <= 0 And Len(Trim(DataGridView102.Item(3, a).Value)) > 0 Then

                If Len(Trim(DataGridView102.Item(6, a).Value)) > 0 Then
                    If InStr(1, DataGridView102.Item(3, a).Value, "計") = 0 Then
                        ' SS_moto may still hold a setting carried over from the first grid. A
                        ' detail row here with column 6 filled replaces it.
                        SS_moto = Trim(DataGridView102.Item(6, a).Value)
                    End If
                End If

                If Mid(DataGridView102.Item(3, a).Value, 1, 1) = "'" Then
                    DataGridView102.Item(5, a).Value = ""
                ElseIf Mid(DataGridView102.Item(3, a).Value, 1, 1) = "×" Then
                    DataGridView102.Item(5, a).Value = ""
                Else

                    ' The format checks run only on rows that are not commented out, so a formula
                    ' starting with ' or × may contain any of these characters.
                    If InStr(1, DataGridView102.Item(3, a).Value, ":") <> 0 Then
                        ans = MessageBox.Show("計算式内に : ｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView102.Item(3, a).Value, ";") <> 0 Then
                        ans = MessageBox.Show("計算式内に ; ｾﾐｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView102.Item(3, a).Value, "?") <> 0 Then
                        ans = MessageBox.Show("計算式内に ? ｸｴｽﾁｮﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView102.Item(3, a).Value, "=") <> 0 Then
                        ans = MessageBox.Show("計算式内に = ｲｺｰﾙ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView102.Item(3, a).Value, "^") <> 0 Then
                        ans = MessageBox.Show("計算式内に ^ ベキ算 が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If

                    If InStr(1, DataGridView102.Item(3, a).Value, "計") <> 0 Then
                        ' As in the first section, the sum climbs from the row above and stops at
                        ' the nearest named row, which is left out.
                        Dim 計鏡ST As Double = 0
                        For b = a - 1 To 0 Step -1
                            If Len(Trim(DataGridView102.Item(0, b).Value)) > 0 Then
                                Dim syos_kek1 As String = ""
                                ' When the total row sits above every named row of this grid,
                                ' nothing is written here and its column 5 keeps its old text.
                                Call Beam_Adjustment(計鏡ST, SS_moto, syos_kek1)
                                DataGridView102.Item(5, a).Value = syos_kek1
                                Exit For
                            End If
                            計鏡ST = 計鏡ST + Val(DataGridView102.Item(5, b).Value)
                        Next
                        Dim syos_kek As String = ""
                        ' Example: with a multiplier of 2 and a group sum shown as 4.25,
                        ' Beam_Adjustment receives 8.5 for column 6.
                        Call Beam_Adjustment(Val(DataGridView102.Item(5, a).Value) * s_bairitu, SS_moto, syos_kek)
                        DataGridView102.Item(6, a).Value = syos_kek
                        ' Only totals whose formula contains 計$ feed this tab's figure. A plain 計
                        ' still fills columns 5 and 6 but adds nothing to deta1.
                        If InStr(1, DataGridView102.Item(3, a).Value, "計$") <> 0 Then deta1 = deta1 + 計鏡ST
                        ' After a total, SS_moto stays empty until another detail row in this grid
                        ' fills column 6.
                        SS_moto = ""    '~20141028未追加
                    Else
                        If Soe_SRFla = True Then
                            Dim Kou_KeiS As String = ""
                            ' The welding rewrite is applied to the trimmed formula, and only a
                            ' non-empty result replaces column 3.
                            Call Yousetu_keisuu(Trim(DataGridView102.Item(3, a).Value), Kou_KeiS)
                            If Len(Kou_KeiS) > 0 Then DataGridView102.Item(3, a).Value = Kou_KeiS
                        End If
                        Dim Kou_2 As String = ""
                        '----------------------
                        hwork_doru = Trim(DataGridView102.Item(3, a).Value)
                        ' kek and smsg are shared with the fixed-variable pass and the first
                        ' section, and this call overwrites both.
                        Calculation_Line2(hwork_doru, hwok_kSur, kek, Kou_2, smsg)

                        If Len(Trim(Kou_2)) > 0 Then DataGridView102.Item(3, a).Value = Kou_2
                        ' The message names this section through mas_Bui_bui(1). After the jump,
                        ' this tab shows the partial total reached so far.
                        If Len(Trim(smsg)) > 0 Then ans = MessageBox.Show(mas_Bui_bui(dui1) & " <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information) : GoTo L0

                        Dim syos_kek As String = ""
                        Call Beam_Adjustment(kek, SS_moto, syos_kek)
                        ' The adjusted text in column 5 is what later totals, by-product copies
                        ' and variable registration all read.
                        DataGridView102.Item(5, a).Value = syos_kek
                    End If

                    If Len(Trim(DataGridView102.Item(4, a).Value)) > 0 Then

                        ' The comparison covers the fixed variables and every name assigned in the
                        ' first grid. Reusing any of them here stops the run.
                        For b = 0 To dai_Hen_n - 1
                            If Trim(DataGridView102.Item(4, a).Value) = Trim(dai_Hen_nam(b)) Then
                                DataGridView102.Item(4, a).Style.ForeColor = Color.Red
                                smsg = Trim(DataGridView102.Item(4, a).Value) & ":" & "代入変数が重複しています"
                                DataGridView102.Item(7, a).Value = smsg
                                DataGridView102.Item(7, a).Style.ForeColor = Color.Red
                                ans = MessageBox.Show(mas_Bui_bui(dui1) & " <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                GoTo L0
                            End If
                        Next

                        ReDim Preserve dai_Hen_nam(dai_Hen_n)
                        ReDim Preserve dai_Hen_kek(dai_Hen_n)
                        ' The new name takes the next slot after everything registered by the
                        ' fixed variables and the first section.
                        dai_Hen_nam(dai_bui) = Trim(DataGridView102.Item(4, a).Value)
                        dai_Hen_kek(dai_bui) = Val(DataGridView102.Item(5, a).Value)
                        dai_bui = dai_bui + 1
                        dai_Hen_n = dai_Hen_n + 1
                    End If

                End If
            End If
            For n = 0 To 7
                DataGridView102.Item(n, a).Style.ForeColor = Color.Black
            Next

            ' The reference comparison restarts in this grid, because ISs_bi was set to True
            ' before the loop.
            If Len(Trim(DataGridView102.Item(0, a).Value)) > 0 And Len(Trim(DataGridView102.Item(4, a).Value)) > 0 Then
                If ISs_bi Then
                    Kou_2d = Trim(DataGridView102.Item(4, a).Value)
                    ISs_bi = False
                    DataGridView102.Item(6, a).Value = ""

                Else
                    If Kou_2d = Trim(DataGridView102.Item(4, a).Value) Then
                        DataGridView102.Item(6, a).Value = ""
                    Else
                        DataGridView102.Item(6, a).Value = Kou_2d

                    End If
                End If
            End If

            ' Only an exact trimmed 計 or 計$ closes the group for the column-6 reference. A formula
            ' such as 計*2 does not.
            If Trim(DataGridView102.Item(3, a).Value) = "計" Or Trim(DataGridView102.Item(3, a).Value) = "計$" Then
                ISs_bi = True
                Kou_2d = ""
            End If

            If Len(Trim(DataGridView102.Item(5, a).Value)) > 0 Then
                ' A result at or below zero turns the whole row red. Only exact total rows also
                ' get the text in column 7.
                If Val(DataGridView102.Item(5, a).Value) <= 0 Then
                    For n = 0 To 7
                        DataGridView102.Item(n, a).Style.ForeColor = Color.Red
                    Next
                    If Trim(DataGridView102.Item(3, a).Value) = "計" Or Trim(DataGridView102.Item(3, a).Value) = "計$" Then
                        DataGridView102.Item(7, a).Value = "！結果が0以下です"
                    End If
                End If

                If Len(Trim(DataGridView102.Item(0, a).Value)) > 0 Then
                    If Len(Trim(DataGridView102.Item(5, a).Value)) > 0 Then
                        Dim ken_kei As String
                        ken_kei = ""
                        ' Named rows in this grid go through the same coefficient normalization as
                        ' in the first section, and the result overwrites column 5.
                        Call Check_keisuu_piriodo(DataGridView102.Item(5, a).Value, ken_kei, smsg)
                        DataGridView102.Item(5, a).Value = ken_kei
                        If Len(Trim(smsg)) > 0 Then
                            ' The row number shown is a + 1, counted within this grid only.
                            ans = MessageBox.Show(mas_Bui_bui(dui1) & " [" & a + 1 & "]行  指定係数 <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            smsg = ""
                            GoTo L0
                        Else
                            ' Example: "0.8" is positive and turns blue, while "0" and "-1" fail
                            ' the Val test and fall through to the IsUpperLatin test.
                            If Val(DataGridView102.Item(5, a).Value) > 0 Then
                                For n = 0 To 7
                                    DataGridView102.Item(n, a).Style.ForeColor = Color.Blue
                                Next
                                DataGridView102.Item(7, a).Value = "係数が指定されています！"
                            ElseIf IsUpperLatin(Mid(DataGridView102.Item(5, a).Value, 1).ToUpper()) Then
                                For n = 0 To 7
                                    DataGridView102.Item(n, a).Style.ForeColor = Color.Blue
                                Next
                                DataGridView102.Item(7, a).Value = "係数が指定されています！"
                            Else
                                For n = 0 To 7
                                    DataGridView102.Item(n, a).Style.ForeColor = Color.Red
                                Next
                                ' A red row here also keeps the column-7 note, which the next run
                                ' clears before rechecking.
                                DataGridView102.Item(7, a).Value = "係数がｾﾞﾛ以下です！"
                            End If
                        End If
                    End If
                End If
            End If
        Next
        ' A negative total also passes deta1 <> 0, so the tab can show a negative figure and a
        ' negative percentage.
        If deta1 <> 0 Then
            Dim Kak_SS2 As String
            Kak_SS2 = ""

            ' This section's share is taken against the perimeter value rather than the area.
            If kek_Syu <> 0 Then Kak_SS2 = Format((deta1 / kek_Syu) * 100, "0") + "%"
            ' Format with "0" rounds the percentage to a whole number. For example, 9.6 over a
            ' perimeter of 24 gives "40%".
            TabControl1.TabPages.Item(dui1).Text = mas_Bui_bui(dui1) & "  $[ " & Format(Math.Round(deta1, 2), "0.00") & " ]:" & Kak_SS2
        Else
            ' The two trailing spaces are the whole label suffix when this section has no nonzero
            ' 計$ total.
            TabControl1.TabPages.Item(dui1).Text = mas_Bui_bui(dui1) & "  "
        End If

        ' ----------□---------------------
        deta1 = 0
        ' The third section uses index 2 for both its name and its tab. Its share is measured
        ' against perimeter × ceiling height.
        dui1 = 2
        hwok_kSur = 0
        ISs_bi = True
        Kou_2d = ""
        For a = 0 To (DataGridView103.RowCount - 1)
            DataGridView103.Item(7, a).Value = ""
            ' The welding test reads columns 2 and 3 of every row, so a detail formula that
            ' mentions 溶接 can also set the flag.
            If InStr(1, DataGridView103.Item(2, a).Value, "溶接") Or InStr(1, DataGridView103.Item(3, a).Value, "溶接") Then
                YSr2 = Trim(DataGridView103.Item(4, a).Value)
                If Len(YSr2) > 0 Then If StrConv(StrConv(YSr2, vbLowerCase), vbNarrow) = "m" Then Soe_SRFla = True
            ElseIf Len(Trim(DataGridView103.Item(0, a).Value)) > 0 Then
                Soe_SRFla = False 'フラグクリア
            End If ''2014.11.19追加


            If Len(Trim(DataGridView103.Item(0, a).Value)) > 0 Then
                ' Bar_kei receives the text of columns 2 and 3 joined with no separator, each
                ' trimmed first.
                Call Bar_kei(Trim(DataGridView103.Item(2, a).Value) & Trim(DataGridView103.Item(3, a).Value), hwok_kSur)
            End If

            YH = False
            If Trim(DataGridView103.Item(0, a).Value) = Bu_Sur Or Trim(DataGridView103.Item(0, a).Value) = Hu_Kak Then YH = True
            If YH Then

                If Len(Trim(DataGridView103.Item(3, a).Value)) > 0 Then
                    ' Only the unit-quantity and labour branch narrows column 3. Detail rows keep
                    ' their text as typed unless a rewritten formula comes back.
                    DataGridView103.Item(3, a).Value = StrConv(DataGridView103.Item(3, a).Value, vbNarrow) '※追加
                    '----------------------
                    Dim Kou_Hab As String = ""

                    hwork_doru = Trim(DataGridView103.Item(3, a).Value)
                    ' The hwok_kSur passed here comes from this same row, because Bar_kei just ran
                    ' on it as a named row.
                    Calculation_Line2(hwork_doru, hwok_kSur, kek, Kou_Hab, smsg)

                    Dim syos_kek As String = ""
                    Call Beam_Adjustment(kek, "6", syos_kek)
                    DataGridView103.Item(5, a).Value = syos_kek
                End If
            ElseIf a > 0 And Len(Trim(DataGridView103.Item(0, a).Value)) > 0 Then
                Dim Bu_Sur2 As Boolean = False
                If InStr(1, DataGridView103.Item(0, a - 1).Value, Bu_Sur) Or InStr(1, DataGridView103.Item(0, a - 1).Value, Hu_Kak) Then Bu_Sur2 = True
                Dim Bu_Sur3 As Boolean = False
                If InStr(1, DataGridView103.Item(2, a).Value, "発生材") Or InStr(1, DataGridView103.Item(2, a).Value, "ｽｸﾗｯﾌﾟ") Then Bu_Sur3 = True
                If Bu_Sur2 = True And Bu_Sur3 = True Then
                    If Len(Trim(DataGridView103.Item(5, a - 1).Value)) > 0 Then '移動のデータが入っていたら以降の計算はしない
                        DataGridView103.Item(5, a).Value = DataGridView103.Item(5, a - 1).Value
                    End If
                End If
            ElseIf Len(Trim(DataGridView103.Item(0, a).Value)) <= 0 And Len(Trim(DataGridView103.Item(3, a).Value)) > 0 Then

                If Len(Trim(DataGridView103.Item(6, a).Value)) > 0 Then
                    If InStr(1, DataGridView103.Item(3, a).Value, "計") = 0 Then
                        ' A detail row's column-6 setting applies from this row onward within the
                        ' group, until a total clears it.
                        SS_moto = Trim(DataGridView103.Item(6, a).Value)
                    End If
                End If

                If Mid(DataGridView103.Item(3, a).Value, 1, 1) = "'" Then
                    DataGridView103.Item(5, a).Value = ""
                ElseIf Mid(DataGridView103.Item(3, a).Value, 1, 1) = "×" Then
                    DataGridView103.Item(5, a).Value = ""
                Else

                    ' A colon stops the run through L1. This section's tab and every later tab
                    ' keep their text from the previous run.
                    If InStr(1, DataGridView103.Item(3, a).Value, ":") <> 0 Then
                        ans = MessageBox.Show("計算式内に : ｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView103.Item(3, a).Value, ";") <> 0 Then
                        ans = MessageBox.Show("計算式内に ; ｾﾐｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView103.Item(3, a).Value, "?") <> 0 Then
                        ans = MessageBox.Show("計算式内に ? ｸｴｽﾁｮﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView103.Item(3, a).Value, "=") <> 0 Then
                        ans = MessageBox.Show("計算式内に = ｲｺｰﾙ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView103.Item(3, a).Value, "^") <> 0 Then
                        ans = MessageBox.Show("計算式内に ^ ベキ算 が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If


                    ' InStr finds 計 anywhere in the formula, so text that merely mentions it is
                    ' summed as a total instead of being evaluated.
                    If InStr(1, DataGridView103.Item(3, a).Value, "計") <> 0 Then
                        Dim 計鏡ST As Double = 0
                        For b = a - 1 To 0 Step -1
                            If Len(Trim(DataGridView103.Item(0, b).Value)) > 0 Then
                                Dim syos_kek1 As String = ""
                                ' The upward sum and the multiplied figure both use the SS_moto in
                                ' force at this total row, before it is cleared below.
                                Call Beam_Adjustment(計鏡ST, SS_moto, syos_kek1)
                                DataGridView103.Item(5, a).Value = syos_kek1
                                Exit For
                            End If
                            計鏡ST = 計鏡ST + Val(DataGridView103.Item(5, b).Value)
                        Next
                        Dim syos_kek As String = ""
                        ' When s_bairitu is 0, column 6 of every total row in this grid is the
                        ' adjustment of 0.
                        Call Beam_Adjustment(Val(DataGridView103.Item(5, a).Value) * s_bairitu, SS_moto, syos_kek)
                        DataGridView103.Item(6, a).Value = syos_kek
                        ' The raw sum is added, so the tab figure and the percentage below do not
                        ' depend on Beam_Adjustment or on the multiplier.
                        If InStr(1, DataGridView103.Item(3, a).Value, "計$") <> 0 Then deta1 = deta1 + 計鏡ST
                        SS_moto = ""    '~20141028未追加
                    Else
                        If Soe_SRFla = True Then
                            Dim Kou_KeiS As String = ""
                            ' Yousetu_keisuu sees the formula after any rewrite stored by an
                            ' earlier run, as column 3 now holds it.
                            Call Yousetu_keisuu(Trim(DataGridView103.Item(3, a).Value), Kou_KeiS)
                            If Len(Kou_KeiS) > 0 Then DataGridView103.Item(3, a).Value = Kou_KeiS
                        End If
                        Dim Kou_2 As String = ""

                        '----------------------
                        hwork_doru = Trim(DataGridView103.Item(3, a).Value)
                        ' A rewritten formula comes back in Kou_2 and replaces column 3 before the
                        ' error check.
                        Calculation_Line2(hwork_doru, hwok_kSur, kek, Kou_2, smsg)

                        If Len(Trim(Kou_2)) > 0 Then DataGridView103.Item(3, a).Value = Kou_2
                        ' The jump goes to L0, which labels this tab with its partial total and no
                        ' percentage.
                        If Len(Trim(smsg)) > 0 Then ans = MessageBox.Show(mas_Bui_bui(dui1) & " <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information) : GoTo L0

                        Dim syos_kek As String = ""
                        Call Beam_Adjustment(kek, SS_moto, syos_kek)
                        ' The adjusted text goes into column 5 and is what the 計 rows below sum
                        ' through Val.
                        DataGridView103.Item(5, a).Value = syos_kek
                    End If

                    If Len(Trim(DataGridView103.Item(4, a).Value)) > 0 Then

                        ' Every name registered so far, from the fixed variables and the first two
                        ' sections, is checked before this name is accepted.
                        For b = 0 To dai_Hen_n - 1
                            If Trim(DataGridView103.Item(4, a).Value) = Trim(dai_Hen_nam(b)) Then
                                DataGridView103.Item(4, a).Style.ForeColor = Color.Red
                                smsg = Trim(DataGridView103.Item(4, a).Value) & ":" & "代入変数が重複しています"
                                DataGridView103.Item(7, a).Value = smsg
                                DataGridView103.Item(7, a).Style.ForeColor = Color.Red
                                ans = MessageBox.Show(mas_Bui_bui(dui1) & " <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                GoTo L0
                            End If
                        Next

                        ReDim Preserve dai_Hen_nam(dai_Hen_n)
                        ReDim Preserve dai_Hen_kek(dai_Hen_n)
                        ' Registered values are Val of column 5, so an adjusted text such as
                        ' "1.25" registers 1.25.
                        dai_Hen_nam(dai_bui) = Trim(DataGridView103.Item(4, a).Value)
                        dai_Hen_kek(dai_bui) = Val(DataGridView103.Item(5, a).Value)
                        dai_bui = dai_bui + 1
                        dai_Hen_n = dai_Hen_n + 1

                    End If

                End If
            End If
            For n = 0 To 7
                DataGridView103.Item(n, a).Style.ForeColor = Color.Black
            Next

            ' Only header rows take part in the reference comparison. Detail rows never change
            ' column 6 here.
            If Len(Trim(DataGridView103.Item(0, a).Value)) > 0 And Len(Trim(DataGridView103.Item(4, a).Value)) > 0 Then
                If ISs_bi Then
                    Kou_2d = Trim(DataGridView103.Item(4, a).Value)
                    ISs_bi = False
                    DataGridView103.Item(6, a).Value = ""

                Else
                    If Kou_2d = Trim(DataGridView103.Item(4, a).Value) Then
                        DataGridView103.Item(6, a).Value = ""
                    Else
                        DataGridView103.Item(6, a).Value = Kou_2d

                    End If
                End If
            End If

            ' The group reset happens after the reference comparison on the same row, so a total
            ' row never compares against the reference it is closing.
            If Trim(DataGridView103.Item(3, a).Value) = "計" Or Trim(DataGridView103.Item(3, a).Value) = "計$" Then
                ISs_bi = True
                Kou_2d = ""
            End If

            If Len(Trim(DataGridView103.Item(5, a).Value)) > 0 Then
                ' A zero result from a blank-looking formula that Val reads as 0 also turns the
                ' row red here.
                If Val(DataGridView103.Item(5, a).Value) <= 0 Then
                    For n = 0 To 7
                        DataGridView103.Item(n, a).Style.ForeColor = Color.Red
                    Next
                    If Trim(DataGridView103.Item(3, a).Value) = "計" Or Trim(DataGridView103.Item(3, a).Value) = "計$" Then
                        DataGridView103.Item(7, a).Value = "！結果が0以下です"
                    End If
                End If

                If Len(Trim(DataGridView103.Item(0, a).Value)) > 0 Then
                    If Len(Trim(DataGridView103.Item(5, a).Value)) > 0 Then
                        Dim ken_kei As String
                        ken_kei = ""
                        ' Check_keisuu_piriodo also sets smsg. An error there ends the run at L0
                        ' after the message.
                        Call Check_keisuu_piriodo(DataGridView103.Item(5, a).Value, ken_kei, smsg)
                        DataGridView103.Item(5, a).Value = ken_kei
                        If Len(Trim(smsg)) > 0 Then
                            ans = MessageBox.Show(mas_Bui_bui(dui1) & " [" & a + 1 & "]行  指定係数 <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            smsg = ""
                            GoTo L0
                        Else
                            ' A blue row means the coefficient was accepted, either as a positive
                            ' number or through the IsUpperLatin test.
                            If Val(DataGridView103.Item(5, a).Value) > 0 Then
                                For n = 0 To 7
                                    DataGridView103.Item(n, a).Style.ForeColor = Color.Blue
                                Next
                                DataGridView103.Item(7, a).Value = "係数が指定されています！"
                            ElseIf IsUpperLatin(Mid(DataGridView103.Item(5, a).Value, 1).ToUpper()) Then
                                For n = 0 To 7
                                    DataGridView103.Item(n, a).Style.ForeColor = Color.Blue
                                Next
                                DataGridView103.Item(7, a).Value = "係数が指定されています！"
                            Else
                                For n = 0 To 7
                                    DataGridView103.Item(n, a).Style.ForeColor = Color.Red
                                Next
                                DataGridView103.Item(7, a).Value = "係数がｾﾞﾛ以下です！"
                            End If
                        End If
                    End If
                End If
            End If
        Next

        ' The figure checked is the raw 計$ sum for this section, gathered only from rows that
        ' completed without a jump.
        If deta1 <> 0 Then
            Dim Kak_SS3 As String
            Kak_SS3 = ""
            ' At this point dai_YoSaSS is perimeter × ceiling height. Example: 24 × 2.4 = 57.6, so
            ' a total of 28.8 shows "50%".
            If dai_YoSaSS <> 0 Then Kak_SS3 = Format((deta1 / dai_YoSaSS) * 100, "0") + "%"
            ' Example: a total of 7 shows as "$[ 7.00 ]", because Format pads the rounded value to
            ' two decimals.
            TabControl1.TabPages.Item(dui1).Text = mas_Bui_bui(dui1) & "  $[ " & Format(Math.Round(deta1, 2), "0.00") & " ]:" & Kak_SS3
        Else
            ' Without a nonzero 計$ total, the tab drops any figure shown after an earlier run.
            TabControl1.TabPages.Item(dui1).Text = mas_Bui_bui(dui1) & "  "
        End If
        ' ----------□---------------------
        deta1 = 0
        ' The fourth section uses index 3. Its percentage, like the first section's, is measured
        ' against the area.
        dui1 = 3
        hwok_kSur = 0
        ISs_bi = True
        Kou_2d = ""
        For a = 0 To (DataGridView104.RowCount - 1)
            DataGridView104.Item(7, a).Value = ""
            ' A welding row with a unit other than m leaves the flag as it was, so the earlier
            ' flag state continues.
            If InStr(1, DataGridView104.Item(2, a).Value, "溶接") Or InStr(1, DataGridView104.Item(3, a).Value, "溶接") Then
                YSr2 = Trim(DataGridView104.Item(4, a).Value)
                If Len(YSr2) > 0 Then If StrConv(StrConv(YSr2, vbLowerCase), vbNarrow) = "m" Then Soe_SRFla = True
            ElseIf Len(Trim(DataGridView104.Item(0, a).Value)) > 0 Then
                Soe_SRFla = False 'フラグクリア
            End If ''2014.11.19追加

            ' Each named row replaces hwok_kSur, even when Bar_kei is given an empty string
            ' because columns 2 and 3 are blank.
            If Len(Trim(DataGridView104.Item(0, a).Value)) > 0 Then
                Call Bar_kei(Trim(DataGridView104.Item(2, a).Value) & Trim(DataGridView104.Item(3, a).Value), hwok_kSur)
            End If

            YH = False
            If Trim(DataGridView104.Item(0, a).Value) = Bu_Sur Or Trim(DataGridView104.Item(0, a).Value) = Hu_Kak Then YH = True
            If YH Then
                If Len(Trim(DataGridView104.Item(3, a).Value)) > 0 Then
                    ' StrConv with vbNarrow turns full-width letters and digits into half-width
                    ' ones before evaluation.
                    DataGridView104.Item(3, a).Value = StrConv(DataGridView104.Item(3, a).Value, vbNarrow)
                    '----------------------

                    Dim Kou_Hab As String = ""

                    hwork_doru = Trim(DataGridView104.Item(3, a).Value)
                    Calculation_Line2(hwork_doru, hwok_kSur, kek, Kou_Hab, smsg)

                    Dim syos_kek As String = ""
                    Call Beam_Adjustment(kek, "6", syos_kek)
                    DataGridView104.Item(5, a).Value = syos_kek
                End If
            ElseIf a > 0 And Len(Trim(DataGridView104.Item(0, a).Value)) > 0 Then
                Dim Bu_Sur2 As Boolean = False
                If InStr(1, DataGridView104.Item(0, a - 1).Value, Bu_Sur) Or InStr(1, DataGridView104.Item(0, a - 1).Value, Hu_Kak) Then Bu_Sur2 = True
                Dim Bu_Sur3 As Boolean = False
                ' Both by-product markers are searched in column 2 only. A marker in the formula
                ' column does not count.
                If InStr(1, DataGridView104.Item(2, a).Value, "発生材") Or InStr(1, DataGridView104.Item(2, a).Value, "ｽｸﾗｯﾌﾟ") Then Bu_Sur3 = True
                If Bu_Sur2 = True And Bu_Sur3 = True Then
                    If Len(Trim(DataGridView104.Item(5, a - 1).Value)) > 0 Then '移動のデータが入っていたら以降の計算はしない
                        DataGridView104.Item(5, a).Value = DataGridView104.Item(5, a - 1).Value
                    End If
                End If
            ElseIf Len(Trim(DataGridView104.Item(0, a).Value)) <= 0 And Len(Trim(DataGridView104.Item(3, a).Value)) > 0 Then

                If Len(Trim(DataGridView104.Item(6, a).Value)) > 0 Then
                    If InStr(1, DataGridView104.Item(3, a).Value, "計") = 0 Then
                        ' The setting is stored trimmed, so a column 6 holding only spaces never
                        ' reaches this assignment.
                        SS_moto = Trim(DataGridView104.Item(6, a).Value)
                    End If
                End If
                If Mid(DataGridView104.Item(3, a).Value, 1, 1) = "'" Then
                    DataGridView104.Item(5, a).Value = ""
                ElseIf Mid(DataGridView104.Item(3, a).Value, 1, 1) = "×" Then
                    DataGridView104.Item(5, a).Value = ""
                Else

                    ' Validation order matters only for the message: the first forbidden character
                    ' found in this order is the one reported.
                    If InStr(1, DataGridView104.Item(3, a).Value, ":") <> 0 Then
                        ans = MessageBox.Show("計算式内に : ｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView104.Item(3, a).Value, ";") <> 0 Then
                        ans = MessageBox.Show("計算式内に ; ｾﾐｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView104.Item(3, a).Value, "?") <> 0 Then
                        ans = MessageBox.Show("計算式内に ? ｸｴｽﾁｮﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView104.Item(3, a).Value, "=") <> 0 Then
                        ans = MessageBox.Show("計算式内に = ｲｺｰﾙ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView104.Item(3, a).Value, "^") <> 0 Then
                        ans = MessageBox.Show("計算式内に ^ ベキ算 が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If

                    ' A total row skips the welding rewrite and the evaluation, so its formula
                    ' text is never changed.
                    If InStr(1, DataGridView104.Item(3, a).Value, "計") <> 0 Then
                        Dim 計鏡ST As Double = 0
                        For b = a - 1 To 0 Step -1
                            If Len(Trim(DataGridView104.Item(0, b).Value)) > 0 Then
                                Dim syos_kek1 As String = ""
                                Call Beam_Adjustment(計鏡ST, SS_moto, syos_kek1)
                                DataGridView104.Item(5, a).Value = syos_kek1
                                Exit For
                            End If
                            計鏡ST = 計鏡ST + Val(DataGridView104.Item(5, b).Value)
                        Next
                        Dim syos_kek As String = ""
                        ' The multiplied value reads column 5, which holds the adjusted upward sum
                        ' or, with no header above, the text left from before.
                        Call Beam_Adjustment(Val(DataGridView104.Item(5, a).Value) * s_bairitu, SS_moto, syos_kek)
                        DataGridView104.Item(6, a).Value = syos_kek
                        ' 計$ is searched as two characters together, so 計 followed by anything
                        ' other than $ does not count toward the tab.
                        If InStr(1, DataGridView104.Item(3, a).Value, "計$") <> 0 Then deta1 = deta1 + 計鏡ST
                        SS_moto = ""    '~20141028未追加
                    Else
                        If Soe_SRFla = True Then
                            Dim Kou_KeiS As String = ""
                            ' The flag state comes from the nearest welding or named row above,
                            ' possibly in an earlier grid.
                            Call Yousetu_keisuu(Trim(DataGridView104.Item(3, a).Value), Kou_KeiS)
                            If Len(Kou_KeiS) > 0 Then DataGridView104.Item(3, a).Value = Kou_KeiS
                        End If
                        Dim Kou_2 As String = ""
                        hwork_doru = Trim(DataGridView104.Item(3, a).Value)
                        ' Detail rows in this grid are evaluated against the hwok_kSur of their
                        ' latest named row.
                        Calculation_Line2(hwork_doru, hwok_kSur, kek, Kou_2, smsg)
                        If Len(Trim(Kou_2)) > 0 Then DataGridView104.Item(3, a).Value = Kou_2
                        ' The message uses mas_Bui_bui(3). The jump to L0 then writes this tab
                        ' with its partial total.
                        If Len(Trim(smsg)) > 0 Then ans = MessageBox.Show(mas_Bui_bui(dui1) & " <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information) : GoTo L0

                        Dim syos_kek As String = ""
                        Call Beam_Adjustment(kek, SS_moto, syos_kek)
                        DataGridView104.Item(5, a).Value = syos_kek
                    End If

                    If Len(Trim(DataGridView104.Item(4, a).Value)) > 0 Then

                        ' A clash found here marks only this row. The row that first registered
                        ' the name is not recoloured.
                        For b = 0 To dai_Hen_n - 1
                            If Trim(DataGridView104.Item(4, a).Value) = Trim(dai_Hen_nam(b)) Then
                                DataGridView104.Item(4, a).Style.ForeColor = Color.Red
                                smsg = Trim(DataGridView104.Item(4, a).Value) & ":" & "代入変数が重複しています"
                                DataGridView104.Item(7, a).Value = smsg
                                DataGridView104.Item(7, a).Style.ForeColor = Color.Red
                                ans = MessageBox.Show(mas_Bui_bui(dui1) & " <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                GoTo L0
                            End If
                        Next

                        ReDim Preserve dai_Hen_nam(dai_Hen_n)
                        ReDim Preserve dai_Hen_kek(dai_Hen_n)
                        ' After this, a later section can read neither this name nor its value
                        ' from the grid; both remain only in the shared arrays.
                        dai_Hen_nam(dai_bui) = Trim(DataGridView104.Item(4, a).Value)
                        dai_Hen_kek(dai_bui) = Val(DataGridView104.Item(5, a).Value)
                        dai_bui = dai_bui + 1
                        dai_Hen_n = dai_Hen_n + 1

                    End If

                End If
            End If

            For n = 0 To 7
                DataGridView104.Item(n, a).Style.ForeColor = Color.Black
            Next

            ' Example: headers A, B, A in one group show blank, A, blank in column 6, because each
            ' differing name shows the group's first name.
            If Len(Trim(DataGridView104.Item(0, a).Value)) > 0 And Len(Trim(DataGridView104.Item(4, a).Value)) > 0 Then
                If ISs_bi Then
                    Kou_2d = Trim(DataGridView104.Item(4, a).Value)
                    ISs_bi = False
                    DataGridView104.Item(6, a).Value = ""

                Else
                    If Kou_2d = Trim(DataGridView104.Item(4, a).Value) Then
                        DataGridView104.Item(6, a).Value = ""
                    Else
                        DataGridView104.Item(6, a).Value = Kou_2d

                    End If
                End If
            End If

            ' Closing the group here lets the next header start a new reference, even if that
            ' header's column 4 is empty.
            If Trim(DataGridView104.Item(3, a).Value) = "計" Or Trim(DataGridView104.Item(3, a).Value) = "計$" Then
                ISs_bi = True
                Kou_2d = ""
            End If

            If Len(Trim(DataGridView104.Item(5, a).Value)) > 0 Then
                ' Val reads only a leading number, so "-0.5" and "0" both count as zero or less.
                If Val(DataGridView104.Item(5, a).Value) <= 0 Then
                    For n = 0 To 7
                        DataGridView104.Item(n, a).Style.ForeColor = Color.Red
                    Next
                    If Trim(DataGridView104.Item(3, a).Value) = "計" Or Trim(DataGridView104.Item(3, a).Value) = "計$" Then
                        DataGridView104.Item(7, a).Value = "！結果が0以下です"
                    End If
                End If

                If Len(Trim(DataGridView104.Item(0, a).Value)) > 0 Then
                    If Len(Trim(DataGridView104.Item(5, a).Value)) > 0 Then
                        Dim ken_kei As String
                        ken_kei = ""
                        ' The normalized text replaces column 5 before the error test, so a
                        ' rejected value still shows as normalized.
                        Call Check_keisuu_piriodo(DataGridView104.Item(5, a).Value, ken_kei, smsg)
                        DataGridView104.Item(5, a).Value = ken_kei
                        If Len(Trim(smsg)) > 0 Then
                            ans = MessageBox.Show(mas_Bui_bui(dui1) & " [" & a + 1 & "]行  指定係数 <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            smsg = ""
                            GoTo L0
                        Else
                            ' Positive values pass here before IsUpperLatin is tried. A numeric
                            ' coefficient is never judged by that test.
                            If Val(DataGridView104.Item(5, a).Value) > 0 Then
                                For n = 0 To 7
                                    DataGridView104.Item(n, a).Style.ForeColor = Color.Blue
                                Next
                                DataGridView104.Item(7, a).Value = "係数が指定されています！"
                            ElseIf IsUpperLatin(Mid(DataGridView104.Item(5, a).Value, 1).ToUpper()) Then
                                For n = 0 To 7
                                    DataGridView104.Item(n, a).Style.ForeColor = Color.Blue
                                Next
                                DataGridView104.Item(7, a).Value = "係数が指定されています！"
                            Else
                                For n = 0 To 7
                                    DataGridView104.Item(n, a).Style.ForeColor = Color.Red
                                Next
                                DataGridView104.Item(7, a).Value = "係数がｾﾞﾛ以下です！"
                            End If
                        End If
                    End If

                End If

            End If
        Next
        ' The section tab keeps its name from mas_Bui_bui(3). Only the text after it changes
        ' between runs.
        If deta1 <> 0 Then
            Dim Kak_SS4 As String
            Kak_SS4 = ""
            ' Like the first section, this section's share uses the area value.
            If Kek_men <> 0 Then Kak_SS4 = Format((deta1 / Kek_men) * 100, "0") + "%"
            ' Example: 30.5 over an area of 40 gives 76.25, which Format with "0" shows as "76%".
            TabControl1.TabPages.Item(dui1).Text = mas_Bui_bui(dui1) & "  $[ " & Format(Math.Round(deta1, 2), "0.00") & " ]:" & Kak_SS4
        Else
            ' With no nonzero 計$ sum, the label is the section name and two spaces only.
            TabControl1.TabPages.Item(dui1).Text = mas_Bui_bui(dui1) & "  "

        End If
        ' ------------天井---------------------
        deta1 = 0
        ' The fifth section is the last. When its loop ends normally, control falls straight into
        ' L0, which writes this tab's text without a percentage.
        dui1 = 4
        hwok_kSur = 0
        ISs_bi = True
        Kou_2d = ""
        For a = 0 To (DataGridView105.RowCount - 1)
            DataGridView105.Item(7, a).Value = ""
            ' The welding flag can still be set from a welding row in any earlier grid until a
            ' named non-welding row here clears it.
            If InStr(1, DataGridView105.Item(2, a).Value, "溶接") Or InStr(1, DataGridView105.Item(3, a).Value, "溶接") Then
                YSr2 = Trim(DataGridView105.Item(4, a).Value)
                If Len(YSr2) > 0 Then If StrConv(StrConv(YSr2, vbLowerCase), vbNarrow) = "m" Then Soe_SRFla = True
            ElseIf Len(Trim(DataGridView105.Item(0, a).Value)) > 0 Then
                Soe_SRFla = False 'フラグクリア
            End If ''2014.11.19追加

            If Len(Trim(DataGridView105.Item(0, a).Value)) > 0 Then
                ' This grid's detail rows use the hwok_kSur of their latest named row, or 0 before
                ' the first one.
                Call Bar_kei(Trim(DataGridView105.Item(2, a).Value) & Trim(DataGridView105.Item(3, a).Value), hwok_kSur)
            End If


            YH = False
            If Trim(DataGridView105.Item(0, a).Value) = Bu_Sur Or Trim(DataGridView105.Item(0, a).Value) = Hu_Kak Then YH = True

            If YH Then
                If Len(Trim(DataGridView105.Item(3, a).Value)) > 0 Then
                    ' The narrowed text replaces column 3 on every run, so repeated runs leave
                    ' half-width text unchanged.
                    DataGridView105.Item(3, a).Value = StrConv(DataGridView105.Item(3, a).Value, vbNarrow)
                    '----------------------
                    Dim Kou_Hab As String = ""

                    hwork_doru = Trim(DataGridView105.Item(3, a).Value)
                    Calculation_Line2(hwork_doru, hwok_kSur, kek, Kou_Hab, smsg)

                    Dim syos_kek As String = ""
                    Call Beam_Adjustment(kek, "6", syos_kek)
                    DataGridView105.Item(5, a).Value = syos_kek
                End If
            ElseIf a > 0 And Len(Trim(DataGridView105.Item(0, a).Value)) > 0 Then
                Dim Bu_Sur2 As Boolean = False
                If InStr(1, DataGridView105.Item(0, a - 1).Value, Bu_Sur) Or InStr(1, DataGridView105.Item(0, a - 1).Value, Hu_Kak) Then Bu_Sur2 = True

                Dim Bu_Sur3 As Boolean = False
                If InStr(1, DataGridView105.Item(2, a).Value, "発生材") Or InStr(1, DataGridView105.Item(2, a).Value, "ｽｸﾗｯﾌﾟ") Then Bu_Sur3 = True
                If Bu_Sur2 = True And Bu_Sur3 = True Then
                    If Len(Trim(DataGridView105.Item(5, a - 1).Value)) > 0 Then '移動のデータが入っていたら以降の計算はしない
                        ' The copy is taken from the row above as displayed, before that row's own
                        ' coefficient normalization on this pass has any further effect.
                        DataGridView105.Item(5, a).Value = DataGridView105.Item(5, a - 1).Value
                    End If
                End If
            ElseIf Len(Trim(DataGridView105.Item(0, a).Value)) <= 0 And Len(Trim(DataGridView105.Item(3, a).Value)) > 0 Then

                If Len(Trim(DataGridView105.Item(6, a).Value)) > 0 Then
                    If InStr(1, DataGridView105.Item(3, a).Value, "計") = 0 Then
                        ' A setting read here persists into later rows of this grid until a total
                        ' row clears it.
                        SS_moto = Trim(DataGridView105.Item(6, a).Value)
                    End If
                End If
                If Mid(DataGridView105.Item(3, a).Value, 1, 1) = "'" Then
                    DataGridView105.Item(5, a).Value = ""
                ElseIf Mid(DataGridView105.Item(3, a).Value, 1, 1) = "×" Then
                    DataGridView105.Item(5, a).Value = ""
                Else

                    ' Any of these characters ends the run through L1, past L0, so this last tab
                    ' is not relabelled.
                    If InStr(1, DataGridView105.Item(3, a).Value, ":") <> 0 Then
                        ans = MessageBox.Show("計算式内に : ｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView105.Item(3, a).Value, ";") <> 0 Then
                        ans = MessageBox.Show("計算式内に ; ｾﾐｺﾛﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView105.Item(3, a).Value, "?") <> 0 Then
                        ans = MessageBox.Show("計算式内に ? ｸｴｽﾁｮﾝ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView105.Item(3, a).Value, "=") <> 0 Then
                        ans = MessageBox.Show("計算式内に = ｲｺｰﾙ が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If
                    If InStr(1, DataGridView105.Item(3, a).Value, "^") <> 0 Then
                        ans = MessageBox.Show("計算式内に ^ ベキ算 が含まれています。 修正してください", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo L1
                    End If

                    ' A formula that contains 計 anywhere becomes a total here, in the same way as
                    ' in the other four grids.
                    If InStr(1, DataGridView105.Item(3, a).Value, "計") <> 0 Then
                        Dim 計鏡ST As Double = 0

                        For b = a - 1 To 0 Step -1

                            If Len(Trim(DataGridView105.Item(0, b).Value)) > 0 Then
                                Dim syos_kek1 As String = ""
                                Call Beam_Adjustment(計鏡ST, SS_moto, syos_kek1)
                                DataGridView105.Item(5, a).Value = syos_kek1
                                Exit For
                            End If
                            計鏡ST = 計鏡ST + Val(DataGridView105.Item(5, b).Value)
                        Next
                        Dim syos_kek As String = ""

                        ' The multiplied group sum is computed even when the row is a plain 計 and
                        ' adds nothing to the tab figure.
                        Call Beam_Adjustment(Val(DataGridView105.Item(5, a).Value) * s_bairitu, SS_moto, syos_kek)

                        DataGridView105.Item(6, a).Value = syos_kek
                        ' The tab figure for this last section is written at L0, from the deta1
                        ' gathered here.
                        If InStr(1, DataGridView105.Item(3, a).Value, "計$") <> 0 Then deta1 = deta1 + 計鏡ST
                        SS_moto = ""    '~20141028未追加
                    Else
                        If Soe_SRFla = True Then
                            Dim Kou_KeiS As String = ""
                            ' The rewritten formula, when one comes back, is stored before
                            ' evaluation, as in the other grids.
                            Call Yousetu_keisuu(Trim(DataGridView105.Item(3, a).Value), Kou_KeiS)
                            If Len(Kou_KeiS) > 0 Then DataGridView105.Item(3, a).Value = Kou_KeiS
                        End If
                        Dim Kou_2 As String = ""
                        hwork_doru = Trim(DataGridView105.Item(3, a).Value)
                        ' As elsewhere, the rewritten formula in Kou_2 is stored before the error
                        ' check on the next lines.
                        Calculation_Line2(hwork_doru, hwok_kSur, kek, Kou_2, smsg)
                        If Len(Trim(Kou_2)) > 0 Then DataGridView105.Item(3, a).Value = Kou_2
                        ' Exit For here reaches the same L0 code as the GoTo used in the other
                        ' sections, because L0 directly follows this loop.
                        If Len(Trim(smsg)) > 0 Then ans = MessageBox.Show(mas_Bui_bui(dui1) & " <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit For
                        Dim syos_kek As String = ""
                        Call Beam_Adjustment(kek, SS_moto, syos_kek)
                        ' The adjusted text in column 5 is what the totals below read and what the
                        ' registration on the next lines stores.
                        DataGridView105.Item(5, a).Value = syos_kek
                    End If

                    If Len(Trim(DataGridView105.Item(4, a).Value)) > 0 Then

                        ' A name already used on any earlier tab, or among the fixed variables,
                        ' ends the run here.
                        For b = 0 To dai_Hen_n - 1
                            If Trim(DataGridView105.Item(4, a).Value) = Trim(dai_Hen_nam(b)) Then
                                DataGridView105.Item(4, a).Style.ForeColor = Color.Red
                                smsg = Trim(DataGridView105.Item(4, a).Value) & ":" & "代入変数が重複しています"
                                DataGridView105.Item(7, a).Value = smsg
                                DataGridView105.Item(7, a).Style.ForeColor = Color.Red
                                ans = MessageBox.Show(mas_Bui_bui(dui1) & " <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' L0 follows directly after this loop, so the jump only skips the
                                ' rest of the rows.
                                GoTo L0
                            End If
                        Next

                        ReDim Preserve dai_Hen_nam(dai_Hen_n)
                        ReDim Preserve dai_Hen_kek(dai_Hen_n)
                        ' The last section appends its names after every earlier registration,
                        ' keeping the sheet order of the arrays.
                        dai_Hen_nam(dai_bui) = Trim(DataGridView105.Item(4, a).Value)
                        dai_Hen_kek(dai_bui) = Val(DataGridView105.Item(5, a).Value)
                        dai_bui = dai_bui + 1
                        dai_Hen_n = dai_Hen_n + 1

                    End If

                End If
            End If

            For n = 0 To 7
                DataGridView105.Item(n, a).Style.ForeColor = Color.Black
            Next

            ' Header rows without column 4 filled neither set nor compare against the group
            ' reference.
            If Len(Trim(DataGridView105.Item(0, a).Value)) > 0 And Len(Trim(DataGridView105.Item(4, a).Value)) > 0 Then
                If ISs_bi Then
                    Kou_2d = Trim(DataGridView105.Item(4, a).Value)
                    ISs_bi = False
                    DataGridView105.Item(6, a).Value = ""

                Else
                    If Kou_2d = Trim(DataGridView105.Item(4, a).Value) Then
                        DataGridView105.Item(6, a).Value = ""
                    Else
                        DataGridView105.Item(6, a).Value = Kou_2d

                    End If
                End If
            End If

            ' The reset leaves the next named row free to become the new reference for its group.
            If Trim(DataGridView105.Item(3, a).Value) = "計" Or Trim(DataGridView105.Item(3, a).Value) = "計$" Then
                ISs_bi = True
                Kou_2d = ""
            End If

            If Len(Trim(DataGridView105.Item(5, a).Value)) > 0 Then
                ' The red colour set here can still be replaced with blue by the coefficient check
                ' below when the row is named.
                If Val(DataGridView105.Item(5, a).Value) <= 0 Then
                    For n = 0 To 7
                        DataGridView105.Item(n, a).Style.ForeColor = Color.Red
                    Next
                    If Trim(DataGridView105.Item(3, a).Value) = "計" Or Trim(DataGridView105.Item(3, a).Value) = "計$" Then
                        DataGridView105.Item(7, a).Value = "！結果が0以下です"
                    End If
                End If

                If Len(Trim(DataGridView105.Item(0, a).Value)) > 0 Then
                    If Len(Trim(DataGridView105.Item(5, a).Value)) > 0 Then
                        Dim ken_kei As String

                        ken_kei = ""
                        ' smsg returned by the check decides whether the loop continues. It is
                        ' cleared after its message.
                        Call Check_keisuu_piriodo(DataGridView105.Item(5, a).Value, ken_kei, smsg)
                        DataGridView105.Item(5, a).Value = ken_kei
                        If Len(Trim(smsg)) > 0 Then
                            ans = MessageBox.Show(mas_Bui_bui(dui1) & " [" & a + 1 & "]行  指定係数 <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            smsg = ""
                            ' Exit For leads to L0 just after the loop, which has the same effect
                            ' as GoTo L0 in the other sections.
                            Exit For
                        Else
                            ' A positive coefficient gets the blue note, as in every other
                            ' section.
                            If Val(DataGridView105.Item(5, a).Value) > 0 Then
                                For n = 0 To 7
                                    DataGridView105.Item(n, a).Style.ForeColor = Color.Blue
                                Next
                                DataGridView105.Item(7, a).Value = "係数が指定されています！"
                            ElseIf IsUpperLatin(Mid(DataGridView105.Item(5, a).Value, 1).ToUpper()) Then
                                For n = 0 To 7
                                    DataGridView105.Item(n, a).Style.ForeColor = Color.Blue
                                Next
                                DataGridView105.Item(7, a).Value = "係数が指定されています！"
                            Else
                                For n = 0 To 7
                                    DataGridView105.Item(n, a).Style.ForeColor = Color.Red
                                Next
                                ' A named row with a value that is neither positive nor accepted
                                ' ends red with the zero-or-less note.
                                DataGridView105.Item(7, a).Value = "係数がｾﾞﾛ以下です！"
                            End If
                        End If
                    End If
                End If
            End If
        Next
' Reached when the last section finishes and also by error jumps from any section. Only the tab of
' the section in progress is relabelled here, with its partial total and no percentage. Tabs of
' later sections keep their old text.
L0:
        If deta1 <> 0 Then
            ' This section's tab never shows a percentage, even when it finishes normally.
            TabControl1.TabPages.Item(dui1).Text = mas_Bui_bui(dui1) & "  $[ " & Format(Math.Round(deta1, 2), "0.00") & " ]" 'Ver.1.0.8871.34139 
        Else
            ' If the stop came before any nonzero 計$ total in the current section, its tab shows
            ' only its name and two spaces.
            TabControl1.TabPages.Item(dui1).Text = mas_Bui_bui(dui1) & "  "
        End If
' Format errors and fixed-variable errors jump here, past every tab update. Put_data still runs on
' every path.
L1: '-------------------------------------------------------------------------
        '-------------------------------------------------------------------------
        Call Put_data()

    End Sub

End Class
