' Recalculates every row of DataGridView101 in one pass. It first seeds a table of substitution
' variables, dai_Hen_nam and dai_Hen_kek, with IL, CL, JL and L taken from the edge and centre
' text boxes. For each row it then resets the colours and skips rows whose column 7 starts with
' "×". For welding rows it rewrites a bracketed weld symbol in column 7 into a number via
' Calc_you_kei. It then gets column 9 and column 10 from Calculation_Line_Rckutai and
' Beam_Adjustment, appends any column 8 name to the variable table, flags non-positive results and
' adds up a subtotal. Put_Data runs once after the loop.
Option Explicit On
Partial Public Class Form_SKobetu_Gir
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------
    '       断面計算
    '    (H30.12作成)
    '-------------------------------------------------------------------
    Private Sub Calc_Keisan_Tekei()

        Dim i As Integer, Hh As Integer, j As Integer, Aa As Double
        Dim k As Integer, tot As Double

        Aa = 0
        ' Hh is the multiplier in column 5 of DataGridView1's current row; a zero only raises a
        ' notice when the lower grid has more than one row, and calculation continues.
        Hh = Val(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)
        If DataGridView101.RowCount > 1 And Hh = 0 Then
            ans = MessageBox.Show("倍数が <ｾﾞﾛ> です", Taitol,
   MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Sizes both arrays to indexes 0 to 3 for the four built-in variables.
        dai_Hen_n = 3
        k = 0
        ReDim dai_Hen_nam(dai_Hen_n)
        ReDim dai_Hen_kek(dai_Hen_n)
        dai_Hen_nam(k) = "IL"
        ' Lengths are entered in millimetres and divided by 1000 before Trim_Keta with 3, e.g.
        ' "1500" gives 1.5.
        dai_Hen_kek(k) = Trim_Keta(Val(Edge_il.Text) / 1000, 3)

        k = k + 1
        dai_Hen_nam(k) = "CL"
        dai_Hen_kek(k) = Trim_Keta(Val(Center_l.Text) / 1000, 3)

        k = k + 1
        dai_Hen_nam(k) = "JL"
        dai_Hen_kek(k) = Trim_Keta(Val(Edge_jl.Text) / 1000, 3)

        k = k + 1
        dai_Hen_nam(k) = "L"
        ' L is the sum of the three entries, e.g. 0.2 + 1.5 + 0.3 = 2.0.
        dai_Hen_kek(k) = dai_Hen_kek(0) + dai_Hen_kek(1) + dai_Hen_kek(2)
        k = k + 1

        ' From here dai_Hen_n is 4, the count of filled entries, and k equals it as the next free
        ' slot; each registered row below advances both together.
        dai_Hen_n = dai_Hen_n + 1

        For i = 0 To DataGridView101.RowCount - 1

            ' Column 13 holds the row's warning text and is cleared on every recalculation.
            DataGridView101.Item(13, i).Value = ""

            For j = 0 To Grid101_Col_n
                DataGridView101.Item(j, i).Style.BackColor = Color.White
            Next
            DataGridView101.Item(1, i).Style.BackColor = Color.LightGreen

            DataGridView101.Item(2, i).Style.BackColor = Color.LightCyan
            DataGridView101.Item(8, i).Style.BackColor = Color.LightCyan
            DataGridView101.Item(6, i).Style.BackColor = Color.LightYellow
            DataGridView101.Item(9, i).Style.BackColor = Color.LightYellow
            DataGridView101.Item(10, i).Style.BackColor = Color.LightYellow

            '再計算
            If Len(Trim(DataGridView101.Item(7, i).Value)) > 0 Then

                ' A leading "×" marks the row as excluded: both results are blanked, the row turns
                ' grey and the rest of the row's processing, including variable registration, is
                ' skipped.
                If Mid(DataGridView101.Item(7, i).Value, 1, 1) = "×" Then
                    DataGridView101.Item(9, i).Value = ""
                    DataGridView101.Item(10, i).Value = ""

                    For j = 0 To Grid101_Col_n
                        DataGridView101.Item(j, i).Style.BackColor = Color.LightGray
                    Next
                    Continue For
                End If

                '溶接記号
                Dim gok As Boolean
                gok = False
                ' A row counts as welding when "溶接" appears in column 2 or column 4.
                If InStr(1, DataGridView101.Item(2, i).Value, "溶接") <> 0 Then
                    gok = True
                ElseIf InStr(1, DataGridView101.Item(4, i).Value, "溶接") <> 0 Then
                    gok = True
                End If
                If gok = True Then
                    ''溶接記号の計算
                    Dim tmpc_u As String
                    tmpc_u = Trim(DataGridView101.Item(7, i).Value)
                    Dim tmpc As String = ""

                    Dim ck1, ck2 As Boolean
                    Dim ck, ki, ka As Short

                    ck1 = False
                    ck2 = False
                    ki = 0
                    ka = 0
                    Dim j2 As Short
                    ' Scans column 7 character by character, collecting text after each "(" into
                    ' tmpc and remembering the positions of "(" in ki and ")" in ka.
                    For j2 = 1 To Len(tmpc_u)
                        Dim mm As String = ""
                        mm = Mid(tmpc_u, j2, 1)

                        If mm = "(" Then
                            ck1 = True
                            ck2 = False
                            tmpc = ""
                            ki = j2
                        ElseIf mm = ")" Then
                            ck1 = False
                            ck2 = True
                            ka = j2
                        Else
                            If ck1 = True Then
                                tmpc = tmpc & mm
                            End If
                        End If

                        ' At each ")", tests the collected text against every weld symbol name in
                        ' Yousetu_Kig_nam, indexes 0 to Yousetu_Kig_n.
                        If ck2 = True Then    'ck2
                            For ck = 0 To Yousetu_Kig_n
                                If InStr(1, tmpc, Yousetu_Kig_nam(ck)) <> 0 Then
                                    Dim pp As Short
                                    ' The text is split at its first hyphen, so "A-B" gives me1
                                    ' "A" and me2 "B".
                                    pp = InStr(1, tmpc, "-")
                                    If pp > 0 Then
                                        Dim me1, me2, me4 As String
                                        Dim tmpc2, mee2 As String
                                        Dim me3 As Double
                                        tmpc2 = ""
                                        me4 = ""
                                        me3 = 0
                                        me1 = Mid(tmpc, 1, pp - 1)
                                        me2 = Mid(tmpc, pp + 1)

                                        ' Calc_you_kei returns the value in me3; any text in tmpc2
                                        ' means it could not be computed and is only shown.
                                        Call Calc_you_kei(me1, me2, me3, me4, tmpc2)
                                        If Len(Trim(tmpc2)) > 0 Then    '計算不能
                                            ans = MessageBox.Show(tmpc2, Taitol,
            MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Else
                                            mee2 = Format(me3, "0.00")
                                            ' Replaces only the bracket contents, e.g. "ab(X-6)cd"
                                            ' with me3 = 5 becomes "ab(5.00)cd"; the jump leaves
                                            ' both loops after the first success.
                                            DataGridView101.Item(7, i).Value = Mid(tmpc_u, 1, ki - 1) & "(" & mee2 & ")" & Mid(tmpc_u, ka + 1)
                                            GoTo L1
                                        End If
                                    Else
                                        ans = MessageBox.Show("溶接記号に-ﾊｲﾌﾝがありません",
                                    Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If
                                End If
                            Next
                            ck2 = False
                        End If
                    Next
                End If
' Also reached when the row is not welding or no symbol matched.
L1:


                Dim HH1, HH2, HH3, HH4 As String, HH5 As String
                HH1 = DataGridView1.Item(1, DataGrid1_Cell_Y).Value     '工事名称
                HH2 = DataGridView101.Item(3, i).Value      '名称
                HH3 = DataGridView101.Item(4, i).Value      '材質
                HH4 = DataGridView101.Item(11, i).Value     '溶接の余裕寸法
                HH5 = ""
                Dim HH6, HH7 As String
                HH6 = Trim(DataGridView101.Item(7, i).Value)
                HH7 = "S"
                Dim ss As Double, Ku As Double
                ss = 0
                Ku = 0

                ' Calculation_Line_Rckutai evaluates the column 7 expression and returns the
                ' result in kek, optional replacement text in HH5 and a message in smsg.
                Call Calculation_Line_Rckutai(HH6, HH7, HH1, ss, HH3, Ku, HH2, HH4, kek, HH5, smsg)

                If Len(Trim(HH5)) > 0 Then
                    DataGridView101.Item(7, i).Value = HH5
                End If

                If Len(Trim(smsg)) > 0 Then
                    ans = MessageBox.Show(" <" & smsg & ">", Taitol,
            MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Any message stops processing of the remaining rows, though Put_Data still
                    ' runs after the loop.
                    Exit For
                End If

                Dim HH11 As String = ""
                ' Column 9 is kek passed through Beam_Adjustment with the column 11 setting.
                Call Beam_Adjustment(kek, Trim(DataGridView101.Item(11, i).Value), HH11)
                DataGridView101.Item(9, i).Value = HH11     '単価の計算 地のもの
                Dim ku2 As Double
                ' Column 10 is column 9 times the multiplier, read again from DataGridView1, e.g.
                ' 2.5 × 4 = 10 before adjustment.
                ku2 = Val(DataGridView101.Item(9, i).Value) * Val(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)
                Call Beam_Adjustment(ku2, Trim(DataGridView101.Item(11, i).Value), HH11)
                DataGridView101.Item(10, i).Value = HH11     '単価の計算 支給品
            End If

            '代入変数
            If Len(Trim(DataGridView101.Item(8, i).Value)) > 0 Then
                ' Compares against every name registered so far, including IL, CL, JL and L; a
                ' duplicate is reported and noted in column 13, and is still appended below.
                For j = 0 To dai_Hen_n - 1
                    If Trim(DataGridView101.Item(8, i).Value) = Trim(dai_Hen_nam(j)) Then
                        ans = MessageBox.Show(" <" & Trim(DataGridView101.Item(8, i).Value) & ">！代入変数が重複しています", Taitol,
   MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DataGridView101.Item(13, i).Value = "！代入変数が重複しています"
                        Exit For
                    End If
                Next
                ' Grows both arrays to indexes 0 to dai_Hen_n, which equals k, so slot k exists;
                ' the stored value is column 9.
                ReDim Preserve dai_Hen_nam(dai_Hen_n)
                ReDim Preserve dai_Hen_kek(dai_Hen_n)
                dai_Hen_nam(k) = Trim(DataGridView101.Item(8, i).Value)
                dai_Hen_kek(k) = Val(DataGridView101.Item(9, i).Value)
                k = k + 1
                dai_Hen_n = dai_Hen_n + 1
            End If

            DataGridView101.Item(9, i).Style.ForeColor = Color.Black
            DataGridView101.Item(10, i).Style.ForeColor = Color.Black
            ' A non-positive result turns red and overwrites column 13 with its warning.
            If Len(Trim(DataGridView101.Item(9, i).Value)) > 0 Then
                If Val(DataGridView101.Item(9, i).Value) <= 0 Then
                    DataGridView101.Item(9, i).Style.ForeColor = Color.Red
                    DataGridView101.Item(13, i).Value = "！結果が0以下です"
                End If
            End If

            If Len(Trim(DataGridView101.Item(10, i).Value)) > 0 Then
                If Val(DataGridView101.Item(10, i).Value) <= 0 Then
                    DataGridView101.Item(10, i).Style.ForeColor = Color.Red
                    DataGridView101.Item(13, i).Value = "！結果が0以下です"
                End If
            End If

            ' Column 14 is read as "count★text"; with count 2 and column 9 = 1500, tot grows by
            ' 1500 × 2 / 1000 = 3. This only happens when column 10 is non-zero and the "★" is
            ' present.
            If Len(Trim(DataGridView101.Item(14, i).Value)) > 0 Then '小計
                If Val(DataGridView101.Item(10, i).Value) <> 0 Then
                    Dim bb As Short, ss As Double, ss2 As String

                    bb = 0
                    bb = InStr(1, DataGridView101.Item(14, i).Value, "★")

                    If bb > 0 Then
                        ss = Val(Mid(DataGridView101.Item(14, i).Value, 1, bb - 1))
                        ss2 = Mid(DataGridView101.Item(14, i).Value, bb + 1)
                        If Val(ss) <> 0 Then
                            tot = tot + Val(DataGridView101.Item(9, i).Value) * ss / 1000
                        End If
                    End If
                End If
            End If

        Next
        Dim ss3 As String = ""      '合計
        ' The accumulated tot is formatted with setting "3" into ss3.
        Call Beam_Adjustment(tot, "3", ss3)

        Call Put_Data()

    End Sub

End Class
