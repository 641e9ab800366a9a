' Recalculates the seven check-list grids of Form_Check_List2 in one run of Calc_Keisan, then
' hands off to Put_Data. Each grid is swept twice. The first pass fills column 3 of total rows
' from the rows marked "+" in column 4. The second evaluates the column 8 expressions into column
' 9, rolls them up into total rows, and writes a ratio into column 12 and a verdict into column
' 13. Both passes append name/value pairs to the class arrays dai_Hen_nam and dai_Hen_kek through
' one running index shared by all grids, so entries follow the order in which grids and passes are
' swept.
Option Explicit On
Partial Public Class Form_Check_List2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works grid by grid in the fixed order DataGridView1 to DataGridView7, and tab_Nam(j) gives
    ''' the label shown in error messages. A calculation error or a failed Check_Daihen call shows a
    ''' message and abandons only the remaining rows of the current grid. The outer loop still goes
    ''' on to the next grid, and Put_Data still runs at the end. Rows whose column 14 is "off" keep
    ''' their columns 12 and 13 as read.
    ''' </summary>
    Private Sub Calc_Keisan()
        Dim wcalcdata As Double
        Dim i As Integer
        Dim wsHouhou As String = ""
        Dim j As Integer
        ' dai_Hen_nam and dai_Hen_kek are reallocated on every run with indexes 0 to 200, so
        ' entries from an earlier run are discarded. wgyoutotal is both the next free index and
        ' the count of entries filled.
        dai_Hen_n = 200
        ReDim dai_Hen_nam(dai_Hen_n), dai_Hen_kek(dai_Hen_n)
        Dim wgyoutotal As Integer = 0                      '代変用
        rc_menseki = 0 : s_menseki = 0
        ' Every sum and carry-over value below is declared with an initializer inside this loop,
        ' so each grid starts fresh and a total row never picks up rows from a previous grid.
        For j = 0 To 6
            Dim win_wari2_k As Double = 0
            Dim win_wari_k As Double = 0
            Dim wk_Pare_M_Zumen As String = ""
            Dim wwwww_mmmall As Double = 0
            Dim wk_Pere_kek_M_Zumen As String = ""
            Dim wgyou As Integer = 0
            Dim wtmsg As String = ""
            Dim wdetaka As String = ""
            Dim wkeisanhouhou As String = ""
            Dim wk_kasan As String = ""
            Dim wdaihen_nam As String = ""
            Dim w_kek_data As String = ""
            Dim wk_M_Zumen As String = ""
            Dim wkkkk_mmmall As String = ""
            Dim wk_wairi As String = ""
            Dim wk_Henmei As String = ""
            Dim wk_kmenseki As String = ""
            Dim wk_km_tuika As String = ""
            Dim wk_menseki As String = ""
            Dim wkek_data As String = ""
            Dim wkei_data As String = ""
            '
            Select Case j
                Case 0
                    ' wgyou is the last row index; a grid with no rows gives -1 and both passes
                    ' skip it.
                    wgyou = DataGridView1.RowCount - 1
                    wtmsg = tab_Nam(j)
                Case 1
                    wgyou = DataGridView2.RowCount - 1
                    wtmsg = tab_Nam(j)
                Case 2
                    wgyou = DataGridView3.RowCount - 1
                    wtmsg = tab_Nam(j)
                Case 3
                    wgyou = DataGridView4.RowCount - 1
                    wtmsg = tab_Nam(j)
                Case 4
                    wgyou = DataGridView5.RowCount - 1
                    wtmsg = tab_Nam(j)
                Case 5
                    wgyou = DataGridView6.RowCount - 1
                    wtmsg = tab_Nam(j)
                Case 6
                    wgyou = DataGridView7.RowCount - 1
                    wtmsg = tab_Nam(j)
            End Select
            ' First pass computes the column 3 value of each total row and registers the column 5
            ' names before the second pass reads column 3 back.
            For i = 0 To wgyou
                Select Case j
                    Case 0
                        wdetaka = Trim(DataGridView1.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView1.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView1.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView1.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView1.Item(6, i).Value)
                    Case 1
                        wdetaka = Trim(DataGridView2.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView2.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView2.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView2.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView2.Item(6, i).Value)
                    Case 2
                        wdetaka = Trim(DataGridView3.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView3.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView3.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView3.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView3.Item(6, i).Value)
                    Case 3
                        wdetaka = Trim(DataGridView4.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView4.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView4.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView4.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView4.Item(6, i).Value)
                    Case 4
                        wdetaka = Trim(DataGridView5.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView5.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView5.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView5.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView5.Item(6, i).Value)
                    Case 5
                        wdetaka = Trim(DataGridView6.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView6.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView6.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView6.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView6.Item(6, i).Value)
                    Case 6
                        wdetaka = Trim(DataGridView7.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView7.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView7.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView7.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView7.Item(6, i).Value)
                End Select
                ' InStr returns the position of "+" and any nonzero position counts as True, so a
                ' "+" anywhere in column 4 adds this row's column 3 number to the running sum.
                ' This runs before the total check, so a total row marked "+" also adds its own
                ' old value.
                If InStr(1, wk_kasan, "+") Then
                    If (Len(Trim(wkeisanhouhou))) > 0 Then
                        win_wari2_k = win_wari2_k + Val(wkeisanhouhou)
                    End If
                End If


                ' A total row takes the running sum formatted to one decimal and resets the sum;
                ' for example "+" rows holding 12.5 and 7.5 give "20.0". A total row directly
                ' after another total row reuses the value already written instead of the sum, so
                ' a block of adjacent total rows all show the same figure.
                If wdetaka = "計" Then
                    If wkek_data = "計" Then
                        wkeisanhouhou = wkei_data
                    Else
                        wkeisanhouhou = Format(Val(win_wari2_k), "0.0")
                        win_wari2_k = 0
                        wkek_data = wdetaka
                        wkei_data = wkeisanhouhou
                    End If
                    Select Case j
                        Case 0
                            DataGridView1.Item(3, i).Value = wkeisanhouhou
                        Case 1
                            DataGridView2.Item(3, i).Value = wkeisanhouhou
                        Case 2
                            DataGridView3.Item(3, i).Value = wkeisanhouhou
                        Case 3
                            DataGridView4.Item(3, i).Value = wkeisanhouhou
                        Case 4
                            DataGridView5.Item(3, i).Value = wkeisanhouhou
                        Case 5
                            DataGridView6.Item(3, i).Value = wkeisanhouhou
                        Case 6
                            DataGridView7.Item(3, i).Value = wkeisanhouhou
                    End Select
                Else
                    ' Any non-total row breaks a run of adjacent totals, so the next total row
                    ' takes a fresh sum.
                    wkek_data = ""
                    wkei_data = ""
                End If
                ' A name in column 5 is paired with this row's column 3 number, which for a total
                ' row is the total just computed. Val of blank text gives 0.
                If (Len(wdaihen_nam)) > 0 Then
                    dai_Hen_nam(wgyoutotal) = wdaihen_nam
                    dai_Hen_kek(wgyoutotal) = Val(wkeisanhouhou)
                    wgyoutotal = wgyoutotal + 1
                End If
            Next
            '
            For i = 0 To wgyou
                ' Second pass re-reads each row, so column 3 now includes the totals written by
                ' the first pass, together with columns 8 and 10 to 14.
                Select Case j
                    Case 0
                        wtmsg = tab_Nam(j)
                        wdetaka = Trim(DataGridView1.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView1.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView1.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView1.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView1.Item(6, i).Value)
                        wk_M_Zumen = Trim(DataGridView1.Item(8, i).Value)
                        wk_wairi = Trim(DataGridView1.Item(10, i).Value)
                        wk_Henmei = Trim(DataGridView1.Item(11, i).Value)
                        wk_kmenseki = Trim(DataGridView1.Item(12, i).Value)
                        wk_km_tuika = Trim(DataGridView1.Item(13, i).Value)
                        wk_menseki = Trim(DataGridView1.Item(14, i).Value)
                    Case 1
                        wtmsg = tab_Nam(j)
                        wdetaka = Trim(DataGridView2.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView2.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView2.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView2.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView2.Item(6, i).Value)
                        wk_M_Zumen = Trim(DataGridView2.Item(8, i).Value)
                        wk_wairi = Trim(DataGridView2.Item(10, i).Value)
                        wk_Henmei = Trim(DataGridView2.Item(11, i).Value)
                        wk_kmenseki = Trim(DataGridView2.Item(12, i).Value)
                        wk_km_tuika = Trim(DataGridView2.Item(13, i).Value)
                        wk_menseki = Trim(DataGridView2.Item(14, i).Value)
                    Case 2
                        wtmsg = tab_Nam(j)
                        wdetaka = Trim(DataGridView3.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView3.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView3.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView3.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView3.Item(6, i).Value)
                        wk_M_Zumen = Trim(DataGridView3.Item(8, i).Value)
                        wk_wairi = Trim(DataGridView3.Item(10, i).Value)
                        wk_Henmei = Trim(DataGridView3.Item(11, i).Value)
                        wk_kmenseki = Trim(DataGridView3.Item(12, i).Value)
                        wk_km_tuika = Trim(DataGridView3.Item(13, i).Value)
                        wk_menseki = Trim(DataGridView3.Item(14, i).Value)
                    Case 3
                        wtmsg = tab_Nam(j)
                        wdetaka = Trim(DataGridView4.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView4.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView4.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView4.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView4.Item(6, i).Value)
                        wk_M_Zumen = Trim(DataGridView4.Item(8, i).Value)
                        wk_wairi = Trim(DataGridView4.Item(10, i).Value)
                        wk_Henmei = Trim(DataGridView4.Item(11, i).Value)
                        wk_kmenseki = Trim(DataGridView4.Item(12, i).Value)
                        wk_km_tuika = Trim(DataGridView4.Item(13, i).Value)
                        wk_menseki = Trim(DataGridView4.Item(14, i).Value)
                    Case 4
                        wtmsg = tab_Nam(j)
                        wdetaka = Trim(DataGridView5.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView5.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView5.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView5.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView5.Item(6, i).Value)
                        wk_M_Zumen = Trim(DataGridView5.Item(8, i).Value)
                        wk_wairi = Trim(DataGridView5.Item(10, i).Value)
                        wk_Henmei = Trim(DataGridView5.Item(11, i).Value)
                        wk_kmenseki = Trim(DataGridView5.Item(12, i).Value)
                        wk_km_tuika = Trim(DataGridView5.Item(13, i).Value)
                        wk_menseki = Trim(DataGridView5.Item(14, i).Value)
                    Case 5
                        wtmsg = tab_Nam(j)
                        wdetaka = Trim(DataGridView6.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView6.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView6.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView6.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView6.Item(6, i).Value)
                        wk_M_Zumen = Trim(DataGridView6.Item(8, i).Value)
                        wk_wairi = Trim(DataGridView6.Item(10, i).Value)
                        wk_Henmei = Trim(DataGridView6.Item(11, i).Value)
                        wk_kmenseki = Trim(DataGridView6.Item(12, i).Value)
                        wk_km_tuika = Trim(DataGridView6.Item(13, i).Value)
                        wk_menseki = Trim(DataGridView6.Item(14, i).Value)
                    Case 6
                        wtmsg = tab_Nam(j)
                        wdetaka = Trim(DataGridView7.Item(1, i).Value)
                        wkeisanhouhou = Trim(DataGridView7.Item(3, i).Value)
                        wk_kasan = Trim(DataGridView7.Item(4, i).Value)
                        wdaihen_nam = Trim(DataGridView7.Item(5, i).Value)
                        w_kek_data = Trim(DataGridView7.Item(6, i).Value)
                        wk_M_Zumen = Trim(DataGridView7.Item(8, i).Value)
                        wk_wairi = Trim(DataGridView7.Item(10, i).Value)
                        wk_Henmei = Trim(DataGridView7.Item(11, i).Value)
                        wk_kmenseki = Trim(DataGridView7.Item(12, i).Value)
                        wk_km_tuika = Trim(DataGridView7.Item(13, i).Value)
                        wk_menseki = Trim(DataGridView7.Item(14, i).Value)
                End Select


                Dim s_work1 As String = ""
                Dim s_work2 As String = ""


                ' Column 8 holds either one expression or two joined by "～", and a blank cell
                ' clears both results. With no second part, s_work2 stays empty and the second
                ' result is cleared below.
                If Len(wk_M_Zumen) <= 0 Then
                    wk_Pare_M_Zumen = "" : wk_Pere_kek_M_Zumen = ""
                Else
                    If InStr(1, wk_M_Zumen, "～") <> 0 Then
                        Bunkai_siki(wk_M_Zumen, s_work1, s_work2)
                    Else
                        s_work1 = wk_M_Zumen
                    End If
                    If (Len(s_work1)) > 0 Then
                        Dim wsPD As Double = Nothing
                        ' The code reads the result from wcalcdata and any error text from smsg
                        ' after the call, and keeps the result to one decimal.
                        Calculation_Line2(s_work1, wsPD, wcalcdata, wsHouhou, smsg)

                        If (Len(Trim(smsg))) > 0 Then
                            ans = MessageBox.Show(wtmsg & " :<" & smsg & "> ｴﾗｰ行以降処理中止", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Exit For leaves only the row loop of this grid. This row and the
                            ' grid's later rows get no update to columns 9, 12 or 13, while the
                            ' next grid is still processed.
                            Exit For
                        End If
                        wk_Pare_M_Zumen = Format(wcalcdata, "0.0")
                    Else
                        wk_Pare_M_Zumen = ""
                    End If
                    If (Len(s_work2)) > 0 Then
                        Dim wsPD2 As Double = Nothing
                        Calculation_Line2(s_work2, wsPD2, wcalcdata, wsHouhou, smsg)
                        If (Len(Trim(smsg))) > 0 Then
                            ans = MessageBox.Show(wtmsg & " :<" & smsg & "> ｴﾗｰ行以降処理中止", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit For
                        End If
                        wk_Pere_kek_M_Zumen = Format(wcalcdata, "0.0")
                    Else
                        wk_Pere_kek_M_Zumen = ""
                    End If
                End If

                ' Column 9 text is a range such as "(12.0)～(15.5)" when both results exist and
                ' "12.0" with the first alone. It is empty when there is no first result, even if
                ' a second exists.
                If (Len(wk_Pare_M_Zumen)) > 0 Then
                    If (Len(wk_Pere_kek_M_Zumen)) > 0 Then
                        wkkkk_mmmall = "(" & wk_Pare_M_Zumen & ")～(" & wk_Pere_kek_M_Zumen & ")"
                    Else
                        wkkkk_mmmall = wk_Pare_M_Zumen
                    End If
                Else
                    wkkkk_mmmall = ""
                End If
                ' Rows with "+" in column 10 add their first and second column 8 results to two
                ' separate sums. A missing part adds 0 because Val of empty text is 0.
                If InStr(1, wk_wairi, "+") Then
                    win_wari_k = win_wari_k + Val(wk_Pare_M_Zumen)
                    wwwww_mmmall = wwwww_mmmall + Val(wk_Pere_kek_M_Zumen)
                End If

                ' A total row with its own column 8 expression keeps that result. Otherwise it
                ' shows the sums: blank when the first sum is 0, one number when only the second
                ' is 0, else a range such as "(30.0)～(40.5)".
                If wdetaka = "計" Then
                    If (Len(wk_M_Zumen)) > 0 Then
                    Else
                        If win_wari_k = 0 Then
                            wkkkk_mmmall = ""
                        Else
                            If wwwww_mmmall = 0 Then
                                wkkkk_mmmall = Format(win_wari_k, "0.0")
                            Else
                                wkkkk_mmmall = "(" & Format(win_wari_k, "0.0") & ")～(" & Format(wwwww_mmmall, "0.0") & ")"
                            End If
                        End If
                        ' The sums are cleared only here, so after a total row that has its own
                        ' column 8 expression they keep running into the next group.
                        win_wari_k = 0 : wwwww_mmmall = 0
                    End If
                End If
                '
                Dim sss_work1 As String = ""
                Dim sss_work2 As String = ""
                Dim sss_work3 As String = ""
                Dim sss_work4 As String = ""

                ' Column 11 may name one or two entries, split on "～" by Bunkai_kek.
                If (Len(wk_Henmei)) > 0 Then
                    If InStr(1, wk_Henmei, "～") <> 0 Then
                        Bunkai_kek(wk_Henmei, sss_work1, sss_work2)
                    Else
                        sss_work1 = wk_Henmei
                    End If
                End If


                ' The column 9 text is split into its two numbers, so sss_work3 and sss_work4 pair
                ' by position with the first and second names from column 11.
                If (Len(wkkkk_mmmall)) > 0 Then
                    If InStr(1, wkkkk_mmmall, "～") <> 0 Then
                        Bunkai_kek(wkkkk_mmmall, sss_work3, sss_work4)                         '2つの数字をvalへ
                    Else
                        sss_work3 = wkkkk_mmmall
                    End If
                    If (Len(sss_work1)) > 0 Then
                        smsg = ""
                        ' Check_Daihen receives the name and the current entry count and reports
                        ' trouble through smsg. smsg is cleared first so that an earlier message
                        ' cannot stop this row. On success the name is appended with the first
                        ' column 9 number.
                        Check_Daihen(sss_work1, wgyoutotal, smsg)
                        If (Len(Trim(smsg))) > 0 Then
                            ans = MessageBox.Show(wtmsg & " :<" & smsg & "> ｴﾗｰ行以降処理中止", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit For
                        End If

                        dai_Hen_nam(wgyoutotal) = sss_work1
                        dai_Hen_kek(wgyoutotal) = Val(sss_work3)
                        wgyoutotal = wgyoutotal + 1
                    End If
                    ' A second name gets the second number. If column 9 held a single value,
                    ' sss_work4 stays empty and Val gives 0.
                    If (Len(sss_work2)) > 0 Then
                        smsg = ""
                        Check_Daihen(sss_work2, wgyoutotal, smsg)
                        If (Len(Trim(smsg))) > 0 Then
                            ans = MessageBox.Show(wtmsg & " :<" & smsg & "> ｴﾗｰ行以降処理中止", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit For
                        End If
                        dai_Hen_nam(wgyoutotal) = sss_work2
                        dai_Hen_kek(wgyoutotal) = Val(sss_work4)
                        wgyoutotal = wgyoutotal + 1
                    End If

                End If

                ' Any value other than "off" in column 14 recomputes columns 12 and 13 from
                ' scratch. Both start blank, so a row lacking column 3, column 6 or a column 9
                ' value ends with both cleared.
                If wk_menseki <> "off" Then
                    Dim win_KM_Kekuka As String = ""                    '減少率
                    Dim win_KM_Kekuka2 As String = ""                    '減少率
                    wk_kmenseki = ""
                    wk_km_tuika = ""
                    If Len(wkeisanhouhou) > 0 And Len(w_kek_data) > 0 And Len(wkkkk_mmmall) > 0 Then
                        If (Len(wkkkk_mmmall)) > 0 Then
                            If Val(sss_work3) <> 0 Then
                                ' Ratio of column 3 to each column 9 number as a whole percentage,
                                ' where a zero or missing number leaves its ratio blank. For
                                ' example, 20.0 against 25.0 gives "80".
                                win_KM_Kekuka = Format(Val(wkeisanhouhou) / Val(sss_work3) * 100, "0")
                            End If
                            If Val(sss_work4) <> 0 Then
                                win_KM_Kekuka2 = Format(Val(wkeisanhouhou) / Val(sss_work4) * 100, "0")
                            End If
                        End If

                        ' Column 12 shows "(80)～(64)%" when both ratios exist, "80%" with only the
                        ' first, and blank otherwise. A second ratio without a first still takes
                        ' the range form, with an empty first part.
                        If Len(win_KM_Kekuka2) <> 0 Then
                            wk_kmenseki = "(" & win_KM_Kekuka & ")～(" & win_KM_Kekuka2 & ")%"
                        ElseIf Len(win_KM_Kekuka) <> 0 Then
                            wk_kmenseki = win_KM_Kekuka & "%"
                        Else
                            wk_kmenseki = ""
                        End If
                        ' For a range in column 9 the verdict ignores column 6 and checks column 3
                        ' against the lower and higher of the two numbers, each widened by han_rit
                        ' percent of itself. For example, 12.0 and 15.0 with han_rit 5 accept 11.4
                        ' to 15.75.
                        If InStr(1, wkkkk_mmmall, "～") <> 0 Then
                            Dim mix1 As Double = Math.Min(Val(sss_work3), Val(sss_work4))
                            Dim max1 As Double = Math.Max(Val(sss_work3), Val(sss_work4))
                            If (Val(wkeisanhouhou) >= mix1 - (mix1 * (han_rit / 100)) And Val(wkeisanhouhou) <= max1 + (max1 * (han_rit / 100))) Then
                                wk_km_tuika = "OK"
                            Else
                                wk_km_tuika = "NO"
                            End If
                        Else
                            ' For a single value the verdict depends on the symbol in column 6,
                            ' and any other symbol leaves column 13 blank.
                            Select Case w_kek_data
                                Case "＝"
                                    ' The test uses the rounded ratio text, so a ratio of 100.4%
                                    ' reads as 100 and passes, while a blank ratio reads as 0.
                                    If Val(win_KM_Kekuka) = 100 Then
                                        wk_km_tuika = "OK"
                                    Else
                                        wk_km_tuika = "NO"
                                    End If
                                Case "≒"
                                    ' han_rit here is in percentage points of the ratio. For
                                    ' example, han_rit 3 accepts 97% to 103%. "≧" below applies
                                    ' only the lower bound of this test.
                                    If Val(win_KM_Kekuka) >= 100 - han_rit And Val(win_KM_Kekuka) <= 100 + han_rit Then
                                        wk_km_tuika = "OK"
                                    Else
                                        wk_km_tuika = "NO"
                                    End If
                                Case "≧"
                                    If Val(win_KM_Kekuka) >= 100 - han_rit Then
                                        wk_km_tuika = "OK"
                                    Else
                                        wk_km_tuika = "NO"
                                    End If

                                ' Same lower-bound-only test as "≧".
                                Case "∈"
                                    If Val(win_KM_Kekuka) >= 100 - han_rit Then
                                        wk_km_tuika = "OK"
                                    Else
                                        wk_km_tuika = "NO"
                                    End If
                            End Select
                        End If
                    End If
                End If

                ' Only columns 9, 12 and 13 are written back. A row with column 14 "off" gets
                ' columns 12 and 13 back unchanged.
                Select Case j
                    Case 0
                        DataGridView1.Item(9, i).Value = wkkkk_mmmall
                        DataGridView1.Item(12, i).Value = wk_kmenseki
                        DataGridView1.Item(13, i).Value = wk_km_tuika

                    Case 1
                        DataGridView2.Item(9, i).Value = wkkkk_mmmall
                        DataGridView2.Item(12, i).Value = wk_kmenseki
                        DataGridView2.Item(13, i).Value = wk_km_tuika

                    Case 2
                        DataGridView3.Item(9, i).Value = wkkkk_mmmall
                        DataGridView3.Item(12, i).Value = wk_kmenseki
                        DataGridView3.Item(13, i).Value = wk_km_tuika

                    Case 3
                        DataGridView4.Item(9, i).Value = wkkkk_mmmall
                        DataGridView4.Item(12, i).Value = wk_kmenseki
                        DataGridView4.Item(13, i).Value = wk_km_tuika

                    Case 4
                        DataGridView5.Item(9, i).Value = wkkkk_mmmall
                        DataGridView5.Item(12, i).Value = wk_kmenseki
                        DataGridView5.Item(13, i).Value = wk_km_tuika

                    Case 5
                        DataGridView6.Item(9, i).Value = wkkkk_mmmall
                        DataGridView6.Item(12, i).Value = wk_kmenseki
                        DataGridView6.Item(13, i).Value = wk_km_tuika

                    Case 6
                        DataGridView7.Item(9, i).Value = wkkkk_mmmall
                        DataGridView7.Item(12, i).Value = wk_kmenseki
                        DataGridView7.Item(13, i).Value = wk_km_tuika

                End Select
            Next i

        Next j
        ' Put_Data runs once after all seven grids, including when a grid's row loop was left
        ' early on an error.
        Call Put_Data()
    End Sub

End Class
