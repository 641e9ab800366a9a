' Recalculates the manual form's two grids: it first evaluates the fixed variables in
' DataGridView2, then evaluates each expression row of DataGridView101, writing a per-unit result
' and a multiplied result for each row and adding up a weight total that is shown in Label_wei.
' Names in DataGridView2 column 0 and in DataGridView101 column 8 go into the arrays dai_Hen_nam
' and dai_Hen_kek, whose values sit at matching indexes. When any expression mentions "WEI", the
' grid pass runs a second time with the first pass's weight total added as the variable WEI. Every
' path out, errors included, ends at Put_data.
Option Strict Off
Option Explicit On

Partial Public Class Form_Manual_Tekkotu
    Inherits System.Windows.Forms.Form


    Private Sub Calc_Keisan()

        ' Resetting the label first means an early error exit leaves it showing no weight.
        Label_wei.Text = "重量(WEI)：" ' weighit

        Dim bbo As Double = 0
        Dim i As Integer
        Dim k As Short
        Dim ch1 As String
        Dim j As Integer

        ' wei_flg turns on at the first row whose expression contains "WEI" and stays on from then
        ' on; wei_Loop_flg is True only during the first pass of the Do loop.
        Dim wei_flg As Boolean = False
        Dim wei_Loop_flg As Boolean = True

        Dim bai_su As Integer = Val(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)

        ' This is only a warning and the calculation goes on, so column 10 results come out as 0
        ' and are later flagged red.
        If DataGridView101.RowCount > 1 And bai_su = 0 Then
            ans = MessageBox.Show("倍数が <ｾﾞﾛ> です",
                        Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Call Get_Tategu_Data(DataGridView1.Item(6, DataGridView1.CurrentCellAddress.Y).Value)

        '------------------
        '変数のカウント
        dai_Hen_n = 0
        ' Counts the rows that have both a name in column 0 and an expression in column 1, which
        ' sizes the variable arrays.
        For i = 0 To DataGridView2.RowCount - 1
            If Len(Trim(DataGridView2.Item(0, i).Value)) > 0 And
                     Len(Trim(DataGridView2.Item(1, i).Value)) > 0 Then
                dai_Hen_n = dai_Hen_n + 1
            End If
        Next i

        ' ReDim takes an upper bound, so the arrays get count+1 slots; they are filled through ip,
        ' not through the count.
        ReDim dai_Hen_nam(dai_Hen_n)
        ReDim dai_Hen_kek(dai_Hen_n)

        ' 名前と計算した数量を代入する変数に代入と固定変数定義
        '-------------------------------------------------------------
        Dim ip As Integer
        ip = 0

        ' dai_Hen_n is counted again from zero beside ip, so the two stay equal as entries are
        ' added.
        dai_Hen_n = 0
        For i = 0 To DataGridView2.RowCount - 1
            For j = 0 To 5
                DataGridView2.Item(j, i).Style.ForeColor = Drawing.Color.Black
            Next j
        Next i

        For i = 0 To DataGridView2.RowCount - 1
            DataGridView2.Item(5, i).Value = ""
            If Len(Trim(DataGridView2.Item(0, i).Value)) > 0 And
                         Len(Trim(DataGridView2.Item(1, i).Value)) > 0 Then
                ch1 = ""
                ' Evaluates the expression into kek. A non-blank ch1 is a rewritten expression
                ' that replaces column 1, and a non-blank smsg is an error text.
                Call Calculation_Line2(Trim(DataGridView2.Item(1, i).Value), 0, kek, ch1, smsg)
                If Len(Trim(ch1)) > 0 Then DataGridView2.Item(1, i).Value = ch1
                If Len(Trim(smsg)) > 0 Then
                    ans = MessageBox.Show("固定変数 <ｴﾗｰ:" & smsg & ">",
                        Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' An error in any fixed variable stops the whole recalculation:
                    ' DataGridView101 is not touched and control goes straight to Put_data.
                    GoTo Exit_routine
                End If
                Dim zz As String
                zz = ""
                ' The result is passed with the column 3 setting to Beam_Adjustment. The variable
                ' then stores Val of the returned text in column 2, not the raw kek.
                Call Beam_Adjustment(kek, Trim(DataGridView2.Item(3, i).Value), zz)

                DataGridView2.Item(2, i).Value = zz
                dai_Hen_nam(ip) = Trim(DataGridView2.Item(0, i).Value)
                dai_Hen_kek(ip) = Val(DataGridView2.Item(2, i).Value)
                ip = ip + 1
                dai_Hen_n = dai_Hen_n + 1

            Else
                ' A row missing its name or its expression gets a blank result and is not
                ' registered as a variable.
                DataGridView2.Item(2, i).Value = ""

            End If

            DataGridView2.Item(2, i).Style.ForeColor = Drawing.Color.Black

            If Len(Trim(DataGridView2.Item(2, i).Value)) > 0 Then
                ' A result of zero or below turns the row red and adds a note in column 5, but the
                ' variable stays registered and processing goes on.
                If Val(DataGridView2.Item(2, i).Value) <= 0 Then
                    For k = 0 To 5
                        DataGridView2.Item(k, i).Style.ForeColor = Drawing.Color.Red
                    Next k
                    DataGridView2.Item(5, i).Value = DataGridView2.Item(5, i).Value & "！結果が0以下です"
                End If

            End If
        Next

        '----------------------------------
        '重複チェック
        For i = 0 To DataGridView2.RowCount - 1
            ' Compares every pair of named rows after all values are computed. The first duplicate
            ' found marks both rows red and ends the routine before DataGridView101 is processed.
            If Len(Trim(DataGridView2.Item(0, i).Value)) > 0 Then
                For j = 0 To DataGridView2.RowCount - 1
                    If j <> i Then
                        If Trim(DataGridView2.Item(0, i).Value) = Trim(DataGridView2.Item(0, j).Value) Then
                            For k = 0 To 5
                                DataGridView2.Item(k, i).Style.ForeColor = Drawing.Color.Red
                                DataGridView2.Item(k, j).Style.ForeColor = Drawing.Color.Red
                            Next
                            DataGridView2.Item(5, i).Value = Trim(DataGridView2.Item(0, i).Value) & ":固定変数が重複しています"
                            DataGridView2.Item(5, j).Value = Trim(DataGridView2.Item(0, j).Value) & ":固定変数が重複しています"
                            ans = MessageBox.Show("固定変数重複 <ｴﾗｰ:" & smsg & ">",
                            Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            GoTo Exit_routine

                        End If
                    End If

                Next
            End If
        Next i

Tekkotu_Calucurate:
        ' Makes one pass normally. When WEI is used it makes a second pass, which recalculates
        ' every row with WEI defined.
        Do
            ' The weight total restarts on each pass, so the second pass's total replaces the
            ' first one.
            bbo = 0

            For i = 0 To DataGridView101.RowCount - 1

                DataGridView101.Item(13, i).Value = ""
                For j = 0 To Grid101_Col_n
                    DataGridView101.Item(j, i).Style.BackColor = Drawing.Color.White
                Next j
                DataGridView101.Item(1, i).Style.BackColor = Drawing.Color.LightGreen
                DataGridView101.Item(2, i).Style.BackColor = Drawing.Color.LightCyan
                DataGridView101.Item(8, i).Style.BackColor = Drawing.Color.LightCyan
                DataGridView101.Item(6, i).Style.BackColor = Drawing.Color.LightYellow
                DataGridView101.Item(9, i).Style.BackColor = Drawing.Color.LightYellow
                DataGridView101.Item(10, i).Style.BackColor = Drawing.Color.LightYellow

                If Len(Trim(DataGridView101.Item(7, i).Value)) > 0 Then
                    If InStr(1, DataGridView101.Item(7, i).Value, "WEI") <> 0 Then
                        wei_flg = True
                    End If
                    ' A row whose expression starts with "×" is greyed out and skipped entirely:
                    ' it gets no results, registers no variable and adds no weight.
                    If Mid(DataGridView101.Item(7, i).Value, 1, 1) = "×" Then
                        DataGridView101.Item(9, i).Value = ""
                        DataGridView101.Item(10, i).Value = ""
                        For j = 0 To Grid101_Col_n
                            DataGridView101.Item(j, i).Style.BackColor = Drawing.Color.LightGray
                        Next j

                        Continue For
                    End If
                    ' A row starting with "'" is marked pink and skipped the same way, with its
                    ' results cleared.
                    If Mid(DataGridView101.Item(7, i).Value, 1, 1) = "'" Then
                        DataGridView101.Item(9, i).Value = ""
                        DataGridView101.Item(10, i).Value = ""
                        DataGridView101.Item(7, i).Style.BackColor = Drawing.Color.LightPink
                        Continue For
                    End If
                    '-------------------------------------------
                    ' 溶接指定があったら
                    '-------------------------------------------
                    Dim yous_flg As Boolean = False   '「溶接」が指定されてるかチェック
                    ' InStr returns an Integer, and with Option Strict Off it is And-ed with the
                    ' Boolean comparison. The result is non-zero only when the text contains "溶接"
                    ' and column 6 is "m".
                    If (InStr(1, DataGridView101.Item(2, i).Value, "溶接") And Trim(DataGridView101.Item(6, i).Value) = "m") Then
                        yous_flg = True
                    End If
                    If (InStr(1, DataGridView101.Item(4, i).Value, "溶接") And Trim(DataGridView101.Item(6, i).Value) = "m") Then
                        yous_flg = True
                    End If
                    If yous_flg = True Then
                        Dim his_temp As String
                        his_temp = Trim(DataGridView101.Item(7, i).Value)
                        Dim m2 As Short
                        Dim yous_k As String

                        yous_k = ""
                        Dim yous_flg2 As Boolean = False
                        Dim yous_end As Boolean = False
                        Dim s_kek As Double
                        Dim s_st As Short = 0
                        Dim s_ed As Short = 0

                        ' Scans the expression one character at a time and collects the text
                        ' between "(" and ")". s_st and s_ed record where the brackets are.
                        For m2 = 1 To Len(his_temp)
                            Dim m_ji As String = ""
                            m_ji = Mid(his_temp, m2, 1)
                            If m_ji = "(" Then
                                yous_flg2 = True
                                yous_end = False
                                yous_k = ""
                                s_st = m2
                            ElseIf m_ji = ")" Then
                                yous_flg2 = False
                                yous_end = True
                                s_ed = m2
                            ElseIf yous_flg2 = True Then
                                yous_k = yous_k + m_ji
                            End If
                            ' Each time a ")" closes a segment, the segment is tested against
                            ' every weld symbol from Yousetu_Kig_nam(0) to
                            ' Yousetu_Kig_nam(Yousetu_Kig_n).
                            If yous_end = True Then
                                Dim m3 As Short
                                For m3 = 0 To Yousetu_Kig_n
                                    If InStr(1, yous_k, Yousetu_Kig_nam(m3)) Then

                                        Dim m4 As Short
                                        ' The segment is split at its first hyphen. The part
                                        ' before it becomes hst and the part after it becomes hed.
                                        m4 = InStr(1, yous_k, "-")
                                        If m4 > 0 Then
                                            Dim ss As String
                                            Dim mes2 As String
                                            Dim hst As String
                                            Dim hed As String
                                            ss = ""
                                            mes2 = ""
                                            s_kek = 0
                                            hst = Mid(yous_k, 1, m4 - 1)
                                            hed = Mid(yous_k, m4 + 1)

                                            ' Calc_you_kei turns the two parts into the number
                                            ' s_kek. A non-blank ss is an error message, and in
                                            ' that case the expression is left unchanged.
                                            Call Calc_you_kei(hst, hed, s_kek, mes2, ss)
                                            If Len(Trim(ss)) > 0 Then
                                                ans = MessageBox.Show(ss, Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            Else
                                                ' Example: for "2*(X-Y)+1", s_st is 3 and s_ed is 7.
                                                ' If s_kek is 12.5, column 7 becomes "2*(12.50)+1".
                                                DataGridView101.Item(7, i).Value = Mid(his_temp, 1, s_st - 1) & "(" & Format(s_kek, "0.00") & ")" & Mid(his_temp, s_ed + 1)
                                                ' After one bracket segment is replaced, the jump
                                                ' skips any further segments in this row for this
                                                ' pass.
                                                GoTo next_yous
                                            End If
                                        Else
                                            ans = MessageBox.Show("溶接記号に-ﾊｲﾌﾝがありません",
                                                        Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If

                                    End If
                                Next m3
                                yous_end = False
                            End If
                        Next m2

                    End If
next_yous:
                    '----------------------------------
                    Dim n_his_temp As String = DataGridView1.Item(1, DataGrid1_Cell_Y).Value
                    Dim n_m3 As String = DataGridView101.Item(3, i).Value
                    Dim n_m4 As String = DataGridView101.Item(4, i).Value
                    Dim zero_flg As String = DataGridView101.Item(11, i).Value

                    ' On the first pass, rows from the first WEI row onward are not evaluated.
                    ' They still reach the variable registration below using whatever value is
                    ' already in column 9.
                    If wei_flg = True And wei_Loop_flg = True Then
                        GoTo Next_Do
                    End If

                    Dim m11 As String
                    m11 = ""
                    ' Evaluates the row expression. A non-blank m11 replaces column 7, and a
                    ' non-blank smsg is an error.
                    Call Calculation_Line_Rckutai(Trim(DataGridView101.Item(7, i).Value), "S", n_his_temp, 0, n_m4, 0, n_m3, zero_flg, kek, m11, smsg)

                    If Len(Trim(m11)) > 0 Then
                        DataGridView101.Item(7, i).Value = m11
                    End If

                    If Len(Trim(smsg)) > 0 Then
                        ans = MessageBox.Show(" <" & smsg & ">",
                        Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Exit For leaves the row loop, so the rows after this one are not
                        ' processed. The weight total then covers only the rows before it.
                        Exit For
                    End If
                    Dim zz As String
                    zz = ""
                    ' Column 9 gets the per-unit result, adjusted by the column 11 setting.
                    Call Beam_Adjustment(kek, Trim(DataGridView101.Item(11, i).Value), zz)
                    DataGridView101.Item(9, i).Value = zz

                    Dim hen_su As Double
                    ' Example: if column 9 is "2.5" and the multiplier is 4, hen_su is 10 and
                    ' column 10 receives that value after adjustment.
                    hen_su = Val(DataGridView101.Item(9, i).Value) * Val(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)
                    Call Beam_Adjustment(hen_su, Trim(DataGridView101.Item(11, i).Value), zz)
                    DataGridView101.Item(10, i).Value = zz
                Else
                    ' A row with a blank expression has its result and message cells cleared. With
                    ' column 8 blank it registers nothing and adds no weight.
                    DataGridView101.Item(8, i).Value = ""
                    DataGridView101.Item(9, i).Value = ""
                    DataGridView101.Item(10, i).Value = ""
                    DataGridView101.Item(11, i).Value = ""
                    DataGridView101.Item(12, i).Value = ""
                    DataGridView101.Item(13, i).Value = ""

                End If
Next_Do:
                Dim n_end As Boolean = False
                ' On the second pass of a WEI calculation, a row's column 8 name updates the
                ' existing entry with the new column 9 value instead of appending. The duplicate
                ' check is skipped by jumping to next_i.
                If wei_flg = True Then
                    If wei_Loop_flg = False Then
                        n_end = True
                        If Len(Trim(DataGridView101.Item(8, i).Value)) > 0 Then
                            For j = 0 To dai_Hen_n - 1
                                If Trim(DataGridView101.Item(8, i).Value) = Trim(dai_Hen_nam(j)) Then
                                    dai_Hen_kek(j) = Val(DataGridView101.Item(9, i).Value)
                                End If
                            Next j
                        End If
                    End If
                End If
                If n_end = True Then GoTo next_i

                If Len(Trim(DataGridView101.Item(8, i).Value)) > 0 Then

                    ' A name that already exists gets a warning and a note in column 13. Exit For
                    ' only leaves this inner loop, so the name is still appended below.
                    For j = 0 To dai_Hen_n - 1

                        If Trim(DataGridView101.Item(8, i).Value) = Trim(dai_Hen_nam(j)) Then
                            ans = MessageBox.Show(" <" & Trim(DataGridView101.Item(8, i).Value) & ">！代入変数が重複しています",
                            Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DataGridView101.Item(13, i).Value = "！代入変数が重複しています"
                            Exit For
                        End If
                    Next j
                    '固定数を導入
                    ReDim Preserve dai_Hen_nam(dai_Hen_n)
                    ReDim Preserve dai_Hen_kek(dai_Hen_n)
                    dai_Hen_nam(ip) = Trim(DataGridView101.Item(8, i).Value)
                    dai_Hen_kek(ip) = Val(DataGridView101.Item(9, i).Value)
                    ip = ip + 1
                    dai_Hen_n = dai_Hen_n + 1
                End If

next_i:
                DataGridView101.Item(9, i).Style.ForeColor = Drawing.Color.Black
                DataGridView101.Item(10, i).Style.ForeColor = Drawing.Color.Black

                ' Zero or negative per-unit and multiplied results turn red and are noted in
                ' column 13. This happens on every pass for every processed row.
                If Len(Trim(DataGridView101.Item(9, i).Value)) > 0 Then
                    If Val(DataGridView101.Item(9, i).Value) <= 0 Then

                        DataGridView101.Item(9, i).Style.ForeColor = Drawing.Color.Red

                        DataGridView101.Item(13, i).Value = "！結果が0以下です"
                    End If
                End If
                If Len(Trim(DataGridView101.Item(10, i).Value)) > 0 Then
                    If Val(DataGridView101.Item(10, i).Value) <= 0 Then

                        DataGridView101.Item(10, i).Style.ForeColor = Drawing.Color.Red
                        DataGridView101.Item(13, i).Value = "！結果が0以下です"

                    End If
                End If

                ' Column 14 holds "factor★text", and only the number before ★ is used. Example:
                ' with column 9 at 3 and factor 7.85, the total gains 23.55 in kg, or 0.02355 for
                ' any other unit. Rows whose multiplied result is 0 add nothing.
                If Len(Trim(DataGridView101.Item(14, i).Value)) > 0 Then
                    If Val(DataGridView101.Item(10, i).Value) <> 0 Then

                        Dim my As Short
                        my = InStr(1, DataGridView101.Item(14, i).Value, "★")
                        If my > 0 Then
                            Dim z1 As Double
                            Dim z2 As String
                            z1 = Val(Mid(DataGridView101.Item(14, i).Value, 1, my - 1))
                            z2 = Mid(DataGridView101.Item(14, i).Value, my + 1)

                            ' A factor of zero or no number before ★ adds nothing to the total.
                            If Val(z1) = 0 Then GoTo hwei_n

                            If Sels_wei_tan = "kg" Then
                                bbo = bbo + Val(DataGridView101.Item(9, i).Value) * z1

                            Else
                                bbo = bbo + Val(DataGridView101.Item(9, i).Value) * z1 / 1000
                            End If
hwei_n:

                        End If

                    End If
                End If
            Next i


j_end:
            Dim bbk As String = ""
            ' The total is formatted through Beam_Adjustment with the fixed setting "3" before it
            ' is shown with its unit.
            Call Beam_Adjustment(bbo, "3", bbk)
            Label_wei.Text = "重量(WEI)：" & bbk & " " & Sels_wei_tan
            ' Without any WEI reference, one pass is enough.
            If wei_flg = False Then Exit Do

            If wei_Loop_flg = False Then Exit Do
            ' Appends WEI with this pass's total so that the second pass can use it. Rows that
            ' reference WEI are then evaluated with this value.
            ReDim Preserve dai_Hen_nam(ip)
            ReDim Preserve dai_Hen_kek(ip)
            dai_Hen_nam(ip) = "WEI"
            dai_Hen_kek(ip) = bbo
            ip = ip + 1
            dai_Hen_n = dai_Hen_n + 1
            If wei_Loop_flg = False Then Exit Do
            wei_Loop_flg = False
        Loop


Exit_routine:
        ' Put_data runs after a normal finish and after every error jump.
        Call Put_data()

    End Sub
End Class
