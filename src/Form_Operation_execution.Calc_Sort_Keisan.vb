' Evaluates the calculation rows of the sorted grid data in sort_org and writes their results
' back. Set_Grobal_Hensuu first gathers $, # and % prefixed names and values from _Sort.dat files
' under Data_Dir\Temp. Calc_Sort_keisan merges these with the grid's own named rows into the
' mat_Hen arrays, reports duplicate names, and then walks the rows top to bottom. For each
' calculation row, the first Σ(a:b) range in the formula is replaced by a sum; Calculation_Line3
' evaluates the formula, Beam_Adjustment formats the result, and it is stored in columns 8 and 5.
' A last pass uses Round_Processing to turn column 5 into display text in column 3.
Partial Public Class Form_Operation_execution
    Inherits System.Windows.Forms.Form

    '2103     echo:      集計行             代入変数       項目名               表示区分       単位名      ------------------------------
    '2103     syo_day:   単位名__代入定数   代入変数       項目名称             表示区分       単位名      ------------------------------

    '******************************************************************
    '　Sort操作の実行⇒計算実行
    '******************************************************************
    '2104

    Private Sub Calc_Sort_keisan(ByRef In_ksy As String)


        '画面データにより大域変数の設定
        Set_Grobal_Hensuu()

        '計算用変数名の取得

        mat_Hen_n = 0
        ' The count includes every non-blank global name and every non-blank column 9 name, even
        ' the $, # and % ones the copy below skips, so trailing slots may stay blank.
        Dim i, j, j1 As Integer
        For i = 0 To Global_hen_n
            If Len(Trim(Global_hen(i))) > 0 Then
                mat_Hen_n = mat_Hen_n + 1
            End If
        Next i

        For j = 0 To sort_gyo_n
            If Len(Trim(sort_org(9, j))) > 0 Then
                mat_Hen_n = mat_Hen_n + 1
            End If
        Next j

        ' mat_Hen_n is used as the upper index, so there is one slot more than the count; for
        ' example, 3 globals and 4 named rows give indexes 0 to 7.
        ReDim mat_Hen_nam(mat_Hen_n) : ReDim mat_Hen_kek(mat_Hen_n) : ReDim mat_Hen_tan(mat_Hen_n)
        '２　代入変数、定数の各値を計算用配列へ書き込む
        j1 = 0
        For i = 0 To Global_hen_n
            If Len(Trim(Global_hen(i))) > 0 Then
                mat_Hen_nam(j1) = Global_hen(i)
                mat_Hen_kek(j1) = Del_Kanma(Global_val(i)) '2016-08-08 他
                j1 = j1 + 1
            End If
        Next
        '代入変数、定数の各表示区分、各単位名を計算用配列へ書き込む
        For j = 0 To sort_gyo_n
            If Len(Trim(sort_org(9, j))) > 0 Then
                ' Grid rows whose name starts with $, # or % are not copied; only names of that
                ' kind are loaded as globals by Set_Grobal_Hensuu.
                If Mid(Trim(sort_org(9, j)), 1, 1) <> "$" And Mid(Trim(sort_org(9, j)), 1, 1) <> "#" And Mid(Trim(sort_org(9, j)), 1, 1) <> "%" Then
                    mat_Hen_nam(j1) = Trim(sort_org(9, j))
                    mat_Hen_kek(j1) = Trim(sort_org(8, j))
                    mat_Hen_tan(j1) = Trim(sort_org(14, j))
                    j1 = j1 + 1
                End If
            End If
        Next
        Dim dbl_hen() As String
        ReDim dbl_hen(mat_Hen_n)
        ' Every ordered pair of distinct slots is compared, so each duplicate name is logged
        ' twice, once for each order; a blank j slot never matches a non-blank j1, and processing
        ' continues after a duplicate.
        For j = 0 To mat_Hen_n
            For j1 = 0 To mat_Hen_n
                If Len(Trim(mat_Hen_nam(j1))) > 0 Then
                    If j <> j1 Then
                        If Trim(mat_Hen_nam(j)) = Trim(mat_Hen_nam(j1)) Then
                            List_err.SelectedIndex = List_err.Items.Add(">>>>Sort計算中■" & In_ksy & " :代入変数重複ｴﾗｰ <" & Trim(mat_Hen_nam(j)) & ">")

                        End If
                    End If
                End If
            Next
        Next

        '2104
        Dim kekka, keym As String
        Dim s_kes, d_kes As String

        Dim i_suu, ii_suu, iii_suu As Integer
        Dim a1_wrk, a2_wrk As String
        Dim max_suu As Double

        For j = 0 To sort_gyo_n
            'Sortの編集方法が"集計行"のデータか又は"計算行"のときに計算を行い計算結果の代入を行う
            If Trim(sort_org(0, j)) = "計算行" Or Trim(sort_org(6, j)) = "計算行" Then
                kekka = ""

                If Len(Trim(sort_org(7, j))) > 0 Then
                    kekka = Trim(sort_org(7, j))
                End If

                If Len(Trim(kekka)) > 0 Then
                    s_kes = ""
                    d_kes = ""
                    ' The trimmed formula is written back to column 7, which Round_Processing
                    ' reads in the final pass.
                    sort_org(7, j) = kekka
                    '1500
                    If InStr(1, kekka, "Σ(") > 0 And InStr(1, kekka, ":") > 0 And InStr(1, kekka, ")") > 0 Then
                        i_suu = InStr(1, kekka, "Σ(")
                        ii_suu = InStr(i_suu, kekka, ":")
                        iii_suu = InStr(ii_suu, kekka, ")")
                        If ii_suu - (i_suu + 2) > 0 And iii_suu - (ii_suu + 1) > 0 Then
                            a1_wrk = Trim(Mid(kekka, i_suu + 2, ii_suu - (i_suu + 2)))
                            a2_wrk = Trim(Mid(kekka, ii_suu + 1, iii_suu - (ii_suu + 1)))
                            max_suu = 0
                            If Len(Trim(a1_wrk)) > 0 And Len(Trim(a2_wrk)) > 0 Then
                                Dim t_hantei As Boolean
                                t_hantei = False
                                ' Sums Val of column 8 in grid order from the row named a1_wrk
                                ' through the row named a2_wrk inclusive, and d_kes ends as column
                                ' 10 of the last summed row. Example: rows A=1, B=2, C=3 and
                                ' Σ(A:C) give 6. If a1_wrk is missing or a2_wrk comes before it,
                                ' the sum stays 0; if a2_wrk is missing, summing runs to the last
                                ' row.
                                For j1 = 0 To sort_gyo_n
                                    If Trim(sort_org(9, j1)) = a1_wrk Then
                                        t_hantei = True
                                    End If
                                    If t_hantei = True Then
                                        max_suu = max_suu + Val(sort_org(8, j1))
                                        d_kes = Trim(sort_org(10, j1))
                                    End If
                                    If Trim(sort_org(9, j1)) = a2_wrk Then
                                        Exit For
                                    End If
                                Next
                            End If
                            s_kes = ""

                            ''端数処理
                            ''2017-12-14
                            Beam_Adjustment(max_suu, d_kes, s_kes)

                            ' The Σ(...) text is replaced by the formatted sum, keeping the text
                            ' before and after it; for example, "Σ(A:C)*2" becomes the formatted 6
                            ' followed by "*2".
                            kekka = Trim(Mid(kekka, 1, i_suu - 1)) & s_kes & Trim(Mid(kekka, iii_suu + 1))
                        End If
                    End If
                    ' Calculation_Line3 receives the formula and column 4's keym, and returns the
                    ' value in kek and any problem text in smsg.
                    keym = Trim(sort_org(4, j))
                    ''2017-12-14
                    Calculation_Line3(kekka, kek, keym, smsg)


                    ' When smsg is not empty, the error is logged and columns 8, 5 and 4 of the
                    ' row are left unchanged.
                    If Len(Trim(smsg)) > 0 Then
                        List_err.SelectedIndex = List_err.Items.Add(">>>>Sort計算中■" & In_ksy & " :変数 <" & smsg & ">")
                    Else

                        s_kes = ""
                        ''2017-12-14
                        Beam_Adjustment(kek, d_kes, s_kes)
                        ' d_kes stays empty when the formula had no Σ part; whenever the formatted
                        ' text reads as zero, including a real zero result, formatting is repeated
                        ' with 3 as the second argument.
                        If Val(s_kes) = 0 Then
                            Beam_Adjustment(kek, 3, s_kes)
                        End If

                        '計算結果を保存
                        '1500
                        If sort_org(6, j) = "計算行" Then
                            ' Because column 8 is updated here, Σ ranges in rows further down see
                            ' this row's new result, so row order matters.
                            sort_org(8, j) = s_kes
                            sort_syo(8, j) = s_kes
                            ''2017-12-14
                        End If
                        ' Any row with text in column 0 also receives the result in column 5 and
                        ' keym back in column 4.
                        If Len(Trim(sort_org(0, j))) > 0 Then
                            sort_org(5, j) = s_kes
                            sort_org(4, j) = keym
                        End If

                    End If
                End If
            End If

        Next


        Dim kekka1, sho As String
        For j = 0 To sort_gyo_n
            ' Every row with text in column 5 is rounded, whether it was set in this call or
            ' earlier; column 1 and the unit in column 14 also go to Round_Processing, and the
            ' text is written to column 3 of both sort_org and sort_syo.
            If Len(Trim(sort_org(5, j))) > 0 Then
                kekka1 = ""
                sho = Trim(sort_org(5, j))

                Round_Processing(sho, Trim(sort_org(7, j)), Trim(sort_org(1, j)), Trim(sort_org(14, j)), kekka1)


                sort_org(3, j) = kekka1
                sort_syo(3, j) = kekka1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads every non-empty _Sort.dat file, one for each ComboBox_sougou item paired with each
    ''' non-blank mas_Koj_syu_nam entry. bk_s is the next free slot across all files, so the same
    ''' name in several files takes several slots.
    ''' </summary>
    Private Sub Set_Grobal_Hensuu()
        ''********************************************************************************************************
        '       大域的な変数の設定値を求める
        ''********************************************************************************************************
        Dim mas_n As Short = 50
        Dim d(mas_n) As Object
        Dim asubuf As String = ""
        Dim i, ii As Integer

        ' The size starts at 99 and grows while names are read, and the caller scans all slots
        ' and skips blanks.
        Global_hen_n = 99
        ReDim Global_hen(Global_hen_n) : ReDim Global_val(Global_hen_n)
        Dim bk_s As Integer = 0
        For i = 0 To ComboBox_sougou.Items.Count - 1

            'データファイルが空の場合は読み込みをスキップする
            '1500
            For ii = 0 To mas_Koj_syu_n

                If Len(Trim(mas_Koj_syu_nam(ii))) > 0 Then
                    Dim temp_zen As String = ""
                    If Len(Trim(CType(ComboBox_sougou.Items(i), String))) > 0 Then
                        ' A blank combo item adds no prefix, so the path becomes
                        ' Data_Dir\Temp\name_Sort.dat.
                        temp_zen = Trim(CType(ComboBox_sougou.Items(i), String)) & "_"
                    End If

                    Dim biko_pt As String = Data_Dir & "\Temp\" & temp_zen & Trim(mas_Koj_syu_nam(ii)) & "_Sort.dat"
                    If Len(Dir(biko_pt)) > 0 Then
                        If FileLen(biko_pt) > 0 Then
                            ' File number 1 is reused for each file; the Finally block closes it
                            ' even when parsing throws, so the next file can open it again.
                            FileOpen(1, biko_pt, OpenMode.Input)
                            Try
                            Dim syu_cnt As Integer = 0
                            Seek(1, 1)
                            Do Until EOF(1)
                                asubuf = LineInput(1)  'レコードの読込 

                                d = New Object(mas_n) {}

                                Line_Analysis_IO(asubuf, d, mas_n)

                                If Len(Trim(CType(d(9), String))) > 0 Then
                                    ' The check runs before the write; once bk_s passes the top
                                    ' index, the size goes from 99 to 199, then 399, and Preserve
                                    ' keeps the entries already read.
                                    If bk_s > Global_hen_n Then
                                        Global_hen_n = Global_hen_n * 2 + 1
                                        ReDim Preserve Global_hen(Global_hen_n) : ReDim Preserve Global_val(Global_hen_n)
                                    End If

                                    ' The value field depends on the prefix: $ takes field 8, #
                                    ' field 3 and % field 5; other names use no slot.
                                    If Mid(CType(d(9), String), 1, 1) = "$" Then
                                        Global_hen(bk_s) = CType(d(9), String)
                                        Global_val(bk_s) = Del_Kanma(d(8))
                                        bk_s = bk_s + 1
                                    ElseIf Mid(CType(d(9), String), 1, 1) = "#" Then
                                        Global_hen(bk_s) = CType(d(9), String)
                                        Global_val(bk_s) = Del_Kanma(d(3))
                                        bk_s = bk_s + 1
                                    ElseIf Mid(CType(d(9), String), 1, 1) = "%" Then
                                        Global_hen(bk_s) = CType(d(9), String)
                                        Global_val(bk_s) = Del_Kanma(d(5))
                                        bk_s = bk_s + 1

                                    End If
                                End If

                            Loop
                            Finally
                                FileClose(1)
                            End Try
                        End If
                    End If

                End If
            Next
        Next


    End Sub

End Class
