' Recomputes the quantity sheet for the selected member. The fixed variables in DataGridView2 are
' evaluated first. Each formula line in DataGridView101 is then evaluated, multiplied by the
' member multiplier, and summed into the concrete, formwork and rebar labels. Named results go
' into the shared dai_Hen_nam/dai_Hen_kek arrays in this order: fixed variables, then column 7
' assignment names, then a synthetic WEI entry, with dai_Hen_n as their count. Concrete strength,
' rebar diameter and unit weight come from Kom_nam entries parsed by Line_Analysis_IO and matched
' against the row. Every route out, including error jumps, ends in Put_data.
Imports System.Math

Partial Public Class Form_Manual_Rc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The labels are reset before anything else, so a run that jumps to L_End shows empty captions
    ''' rather than totals left over from the previous member.
    ''' </summary>
    Private Sub Calc_Keisan()
        'ｺﾝｸﾘｰﾄ数量
        Dim Kon_su As Double = 0
        Label_con.Text = "ｺﾝｸﾘ："
        Label_wak.Text = "型枠："
        Label_bar.Text = "鉄筋："
        Label_wak_bu.Text = ""
        Label_bar_bu.Text = ""
        Dim r, c As Integer
        Dim Hai As Integer
        ' The multiplier comes from column 5 of the selected DataGridView1 row. A zero only
        ' triggers a warning, and only when DataGridView101 has more than one row. The run
        ' continues, so every column 9 result becomes 0 and is flagged red below.
        Hai = Val(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)
        If DataGridView101.RowCount > 1 And Hai = 0 Then
            ans = MessageBox.Show("倍数が <ｾﾞﾛ> です", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        '主働梁の設計強度を取得
        Call Get_Tategu_Data(DataGridView1.Item(6, DataGridView1.CurrentCellAddress.Y).Value)

        '数量計算で使用する仮想システム変数を取得
        dai_Hen_n = 0
        ' This pass only counts rows that have both a name (column 0) and an expression (column
        ' 1), to size the arrays. The counter is then reset and reused as the fill position.
        For r = 0 To DataGridView2.RowCount - 1
            If Len(Trim(DataGridView2.Item(0, r).Value)) > 0 And Len(Trim(DataGridView2.Item(1, r).Value)) > 0 Then
                dai_Hen_n += 1
            End If
        Next
        ' The upper bound equals the count, which leaves one spare slot. dai_n and dai_Hen_n are
        ' incremented together everywhere in this method, so they stay equal.
        ReDim dai_Hen_nam(dai_Hen_n)
        ReDim dai_Hen_kek(dai_Hen_n)

        '仮想システム変数を計算しセット
        Dim dai_n As Integer
        dai_n = 0
        dai_Hen_n = 0
        For r = 0 To DataGridView2.RowCount - 1
            For c = 0 To 5
                DataGridView2.Item(c, r).Style.ForeColor = Color.Black
            Next
        Next
        Dim Left_kaisiki, Right_kaisiki As String, kek2 As Double
        For r = 0 To DataGridView2.RowCount - 1
            ' Column 5 holds the row's messages, so clearing it first means each warning below
            ' describes this run only.
            DataGridView2.Item(5, r).Value = ""  '項目欄の結果欄をｸﾘｱしておく
            If Len(Trim(DataGridView2.Item(0, r).Value)) > 0 And Len(Trim(DataGridView2.Item(1, r).Value)) > 0 Then
                '左辺項は式そのものなのでただの文字なのでvalは不要
                Left_kaisiki = ""
                Right_kaisiki = Trim(DataGridView2.Item(1, r).Value)
                kek2 = 0

                ' Calculation_Line2 evaluates the column 1 expression into kek. A non-empty
                ' Left_kaisiki is a rewritten form of the expression and replaces the cell text. A
                ' non-empty smsg aborts the whole run through L_End.
                Call Calculation_Line2(Right_kaisiki, kek2, kek, Left_kaisiki, smsg)
                If Len(Trim(Left_kaisiki)) > 0 Then
                    DataGridView2.Item(1, r).Value = Left_kaisiki
                End If

                If Len(Trim(smsg)) > 0 Then
                    ans = MessageBox.Show("固定変数 <ｴﾗｰ:" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GoTo L_End

                End If

                Dim Results As String = ""

                Call Beam_Adjustment(kek, Trim(DataGridView2.Item(3, r).Value), Results)

                DataGridView2.Item(2, r).Value = Results
                dai_Hen_nam(dai_n) = Trim(DataGridView2.Item(0, r).Value)
                dai_Hen_kek(dai_n) = Val(DataGridView2.Item(2, r).Value)
                dai_n += 1
                dai_Hen_n += 1
            Else
                DataGridView2.Item(2, r).Value = ""
            End If
            DataGridView2.Item(2, r).Style.ForeColor = Color.Black
            ' A result of zero or below does not stop the run: the six cells turn red and the
            ' warning is added to column 5.
            If Len(Trim(DataGridView2.Item(2, r).Value)) > 0 Then
                If Val(DataGridView2.Item(2, r).Value) <= 0 Then
                    For cc As Short = 0 To 5
                        DataGridView2.Item(cc, r).Style.ForeColor = Color.Red
                    Next
                    DataGridView2.Item(5, r).Value = DataGridView2.Item(5, r).Value & "！結果が0以下です"
                End If
            End If
        Next
        '別に重複チェック
        For r = 0 To DataGridView2.RowCount - 1
            ' Every pair of named rows is compared, including rows with no expression. The first
            ' duplicate found marks both rows, shows one message and jumps to L_End, so only that
            ' pair is reported.
            If Len(Trim(DataGridView2.Item(0, r).Value)) > 0 Then
                For c = 0 To DataGridView2.RowCount - 1
                    If c <> r Then
                        If Trim(DataGridView2.Item(0, r).Value) = Trim(DataGridView2.Item(0, c).Value) Then
                            For cc As Short = 0 To 5
                                DataGridView2.Item(cc, r).Style.ForeColor = Color.Red
                                DataGridView2.Item(cc, c).Style.ForeColor = Color.Red
                            Next
                            DataGridView2.Item(5, r).Value = Trim(DataGridView2.Item(0, r).Value) & ":固定変数が重複しています"
                            DataGridView2.Item(5, c).Value = Trim(DataGridView2.Item(0, c).Value) & ":固定変数が重複しています"
                            ans = MessageBox.Show("固定変数重複 <ｴﾗｰ:" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            GoTo L_End
                        End If
                    End If
                Next
            End If
        Next
        Dim Kom_Mix_den As Double
        Dim Kom_Mix_n As Short
        Kom_Mix_den = 0
        ' Mix_Data receives the fields that Line_Analysis_IO splits from one Kom_nam entry. Fields
        ' 2, 4, 5 and 6 are matched against the row, and fields 7 and 8 are read as values.
        Kom_Mix_n = 20
        Dim Mix_Data(Kom_Mix_n)
        Dim wei_flag As Boolean
        wei_flag = False

        Dim everyFlag As Boolean
        everyFlag = True

        ' The loop runs once when no formula contains WEI. Otherwise the first pass (everyFlag
        ' True) evaluates rows only up to the first WEI row, registers variables, totals the rebar
        ' weight and appends WEI. The second pass then re-evaluates every row with WEI defined but
        ' registers nothing new.
        Do
            '数量の計算---start ---------------------------------------------------------
            Dim kon_kei_su As Double
            kon_kei_su = 0
            Dim wak_kei_su As Double
            wak_kei_su = 0
            Dim wei_kei_su As Double
            wei_kei_su = 0
            '700⇒800　鉄筋重量 h29.5.24
            Dim hei_kei_su As Double
            hei_kei_su = 0
            Dim wei_kei_kei As Double
            wei_kei_kei = 0
            Dim wei_tei As Boolean
            wei_tei = False
            'ここからstart
            For r = 0 To DataGridView101.RowCount - 1
                If Len(Trim(DataGridView101.Item(6, r).Value)) > 0 Then
                    ' wei_tei is set when any formula mentions L1, L2 or L3. Only then is the
                    ' concrete strength looked up; otherwise Kom_Mix_den stays 0.
                    If InStr(1, DataGridView101.Item(6, r).Value, "L1") Or InStr(1, DataGridView101.Item(6, r).Value, "L2") Or InStr(1, DataGridView101.Item(6, r).Value, "L3") Then
                        wei_tei = True
                        Exit For
                    End If
                End If
            Next
            If wei_tei Then
                '鉄筋径を取得
                For r = 0 To DataGridView101.RowCount - 1
                    ' The row's columns 1, 3, 4 (as the name) and 5 must equal parsed fields 2, 4,
                    ' 5 and 6 of a Kom_nam entry containing both ｺﾝｸﾘｰﾄ数量 and 有筋. Field 7 becomes
                    ' Kom_Mix_den. If several rows match, the last one wins, and the value carries
                    ' into the second pass.
                    If InStr(1, DataGridView101.Item(13, r).Value, "ｺﾝｸﾘｰﾄ数量★有筋") <> 0 Then
                        Dim flag As Boolean
                        flag = False
                        For dan As Integer = 0 To Kom_n
                            If InStr(Kom_nam(dan), "ｺﾝｸﾘｰﾄ数量") > 0 And InStr(Kom_nam(dan), "有筋") > 0 Then
                                Dim kak As String
                                ReDim Mix_Data(Kom_Mix_n)
                                Call Line_Analysis_IO(Kom_nam(dan), Mix_Data, Kom_Mix_n)
                                kak = Trim(DataGridView101.Item(4, r).Value) '名称取得
                                'RC用 h25.10 ↓ 
                                If Len(Trim(Futai.Text)) > 0 Then
                                    Dim p As Integer
                                    p = InStr(1, kak, "(" & Trim(Futai.Text) & ")")
                                    If p = 1 Then
                                        kak = ""
                                    ElseIf p > 1 Then
                                        kak = Mid(kak, 1, p - 1)
                                    End If
                                End If
                                If Mix_Data(2) = Trim(DataGridView101.Item(1, r).Value) Then
                                    If Mix_Data(4) = Trim(DataGridView101.Item(3, r).Value) Then
                                        If Mix_Data(5) = Trim(kak) Then
                                            If Mix_Data(6) = Trim(DataGridView101.Item(5, r).Value) Then
                                                Kom_Mix_den = Val(Mix_Data(7))
                                                flag = True
                                                Exit For
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        ' A failed match reports the zero-based row index and ends the scan.
                        ' Kom_Mix_den keeps whatever value it already had.
                        If flag = False Then
                            ans = MessageBox.Show(" <" & CStr(r) & "行>！ｺﾝｸﾘｰﾄ強度取得ｴﾗｰ", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Dim x As String
                            x = DataGridView101.Item(13, r).Value
                            Exit For
                        End If
                    End If
                Next
            End If

            For r = 0 To DataGridView101.RowCount - 1
                DataGridView101.Item(12, r).Value = "" '結果ｴﾗｰｸﾘｰ

                ' Kom_wei and Kom_tei are reset for each row, so only rows tagged 鉄筋数量 pass a
                ' diameter and unit weight on to the evaluation and the rebar total.
                Dim Kom_wei As Double
                Kom_wei = 0
#If proENV = "FREE" Then
                Dim Kom_tei As double
#Else
                Dim Kom_tei As Double
#End If
                Kom_tei = 0

                For c = 0 To Grid101_Col_n
                    DataGridView101.Item(c, r).Style.BackColor = Color.White
                Next
                DataGridView101.Item(0, r).Style.BackColor = Color.LightGreen
                DataGridView101.Item(1, r).Style.BackColor = Color.LightCyan
                DataGridView101.Item(7, r).Style.BackColor = Color.LightCyan
                DataGridView101.Item(5, r).Style.BackColor = Color.LightYellow
                DataGridView101.Item(8, r).Style.BackColor = Color.LightYellow
                DataGridView101.Item(9, r).Style.BackColor = Color.LightYellow
                If Len(Trim(DataGridView101.Item(6, r).Value)) > 0 Then
                    If InStr(1, DataGridView101.Item(6, r).Value, "WEI") Then wei_flag = True

                    ' A leading × disables the row: its outputs are cleared, the row turns grey,
                    ' and it adds no variable and no total. A leading apostrophe does the same but
                    ' only shades the formula cell pink.
                    If Mid(DataGridView101.Item(6, r).Value, 1, 1) = "×" Then
                        DataGridView101.Item(8, r).Value = ""
                        DataGridView101.Item(9, r).Value = ""
                        For c = 0 To Grid101_Col_n '灰色表示
                            DataGridView101.Item(c, r).Style.BackColor = Color.LightGray
                        Next
                        GoTo L_Next_r
                    End If
                    If Mid(DataGridView101.Item(6, r).Value, 1, 1) = "'" Then
                        DataGridView101.Item(8, r).Value = ""
                        DataGridView101.Item(9, r).Value = ""
                        DataGridView101.Item(6, r).Style.BackColor = Color.LightPink
                        GoTo L_Next_r
                    End If
                    If InStr(DataGridView101.Item(13, r).Value, "鉄筋数量") <> 0 Then
                        '径を取得するために上の関数を使う
                        Dim flag As Boolean
                        flag = False
                        ' The matching is the same as in the concrete lookup, but over entries
                        ' containing 鉄筋数量. Field 7 is the diameter, and field 8 divided by 1000
                        ' becomes Kom_tei, the factor applied to column 8 in the rebar total.
                        For dan As Integer = 0 To Kom_n
                            If InStr(Kom_nam(dan), "鉄筋数量") Then
                                Dim kak As String
                                ReDim Mix_Data(Kom_Mix_n)
                                Call Line_Analysis_IO(Kom_nam(dan), Mix_Data, Kom_Mix_n)
                                kak = Trim(DataGridView101.Item(4, r).Value) '名称取得
                                'RC用 h25.10 ↓ 
                                If Len(Trim(Futai.Text)) > 0 Then
                                    Dim p As Integer
                                    p = InStr(1, kak, "(" & Trim(Futai.Text) & ")")
                                    If p = 1 Then
                                        kak = ""
                                    ElseIf p > 1 Then
                                        kak = Mid(kak, 1, p - 1)
                                    End If
                                End If
                                If Mix_Data(2) = Trim(DataGridView101.Item(1, r).Value) Then
                                    If Mix_Data(4) = Trim(DataGridView101.Item(3, r).Value) Then
                                        If Mix_Data(5) = Trim(kak) Then
                                            If Mix_Data(6) = Trim(DataGridView101.Item(5, r).Value) Then
                                                Kom_wei = Val(Mix_Data(7))  '鉄筋径取得
                                                Kom_tei = Val(Mix_Data(8)) / 1000  '鉄筋重量取得
                                                flag = True
                                                Exit For
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        If flag = False Then
                            ans = MessageBox.Show(" <" & CStr(r) & "行>！鉄筋径･鉄筋重量取得ｴﾗｰ", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Exit For leaves the row loop itself, so the remaining rows are
                            ' neither evaluated nor totalled in this pass.
                            Exit For
                        End If
                    End If
                    Dim Kisyou, lin_No, Ichi, zu, kum, Kek_Line As String
                    ' Kisyou is read at row DataGrid1_Cell_Y, while the multiplier uses
                    ' CurrentCellAddress.Y. These two row references are separate.
                    Kisyou = DataGridView1.Item(1, DataGrid1_Cell_Y).Value
                    lin_No = DataGridView101.Item(2, r).Value
                    Ichi = DataGridView101.Item(3, r).Value
                    kum = DataGridView101.Item(10, r).Value
                    ' In the first pass of a WEI run, rows from the first WEI row onward jump to
                    ' L1 with their current column 8. That existing value is what gets registered
                    ' and totalled in that pass.
                    If wei_flag And everyFlag = True Then GoTo L1
                    zu = DataGridView101.Item(6, r).Value
                    Kek_Line = ""
                    Right_kaisiki = Trim(DataGridView101.Item(6, r).Value)
                    Dim Operater As String = "RC"

                    ' The formula is evaluated with the member, position, line number, strength,
                    ' diameter and column 10 text as context. A non-empty Kek_Line replaces the
                    ' formula text, and a non-empty smsg ends the row loop after showing the
                    ' message.
                    Call Calculation_Line_Rckutai(Right_kaisiki, Operater, Kisyou, Kom_Mix_den, Ichi, Kom_wei, lin_No, kum, kek, Kek_Line, smsg)
                    If Len(Trim(Kek_Line)) > 0 Then
                        DataGridView101.Item(6, r).Value = Kek_Line
                    End If

                    If Len(Trim(smsg)) > 0 Then
                        ans = MessageBox.Show(" <" & smsg & ">", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit For

                    End If

                    Dim Results As String = ""
                    Call Beam_Adjustment(kek, Trim(DataGridView101.Item(10, r).Value), Results)
                    DataGridView101.Item(8, r).Value = Results
                    Dim temp0 As Double
                    ' Column 9 multiplies the already formatted column 8 by the member multiplier.
                    ' For example, 1.25 × 4 gives 5, which is then formatted with the column 10
                    ' argument.
                    temp0 = Val(DataGridView101.Item(8, r).Value) * Val(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)
                    Call Beam_Adjustment(temp0, Trim(DataGridView101.Item(10, r).Value), Results)
                    DataGridView101.Item(9, r).Value = Results
                Else
                    ' An empty formula clears every output, including the column 7 assignment
                    ' name, so the row registers no variable.
                    DataGridView101.Item(7, r).Value = ""
                    DataGridView101.Item(8, r).Value = ""
                    DataGridView101.Item(9, r).Value = ""
                    DataGridView101.Item(10, r).Value = ""
                    DataGridView101.Item(11, r).Value = ""
                    DataGridView101.Item(12, r).Value = ""
                End If

L1:
                ' Variables are registered only in the single or first pass; without this test,
                ' the second WEI pass would append every name again.
                If wei_flag And Not everyFlag Then

                Else
                    If Len(Trim(DataGridView101.Item(7, r).Value)) > 0 Then
                        For c = 0 To dai_Hen_n - 1
                            ' A name clash is reported in a message and in column 12, but the
                            ' value is still appended, so a repeated name appears twice in the
                            ' arrays.
                            If Trim(DataGridView101.Item(7, r).Value) = Trim(dai_Hen_nam(c)) Then
                                ans = MessageBox.Show(" <" & Trim(DataGridView101.Item(7, r).Value) & ">！代入変数が重複しています", Taitol, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                DataGridView101.Item(12, r).Value = "！代入変数が重複しています"
                            End If
                        Next
                        ' Because dai_n equals dai_Hen_n, each ReDim Preserve grows the arrays by
                        ' exactly one slot for the write that follows.
                        ReDim Preserve dai_Hen_nam(dai_Hen_n)
                        ReDim Preserve dai_Hen_kek(dai_Hen_n)
                        dai_Hen_nam(dai_n) = Trim(DataGridView101.Item(7, r).Value)
                        dai_Hen_kek(dai_n) = Val(DataGridView101.Item(8, r).Value)
                        dai_n += 1
                        dai_Hen_n += 1
                    End If
                End If

                DataGridView101.Item(8, r).Style.ForeColor = Color.Black
                DataGridView101.Item(9, r).Style.ForeColor = Color.Black
                If Len(Trim(DataGridView101.Item(8, r).Value)) > 0 Then
                    If Val(DataGridView101.Item(8, r).Value) <= 0 Then
                        DataGridView101.Item(8, r).Style.ForeColor = Color.Red
                        DataGridView101.Item(12, r).Value = "！結果が0以下です"
                    End If
                End If
                If Len(Trim(DataGridView101.Item(9, r).Value)) > 0 Then
                    If Val(DataGridView101.Item(9, r).Value) <= 0 Then
                        DataGridView101.Item(9, r).Style.ForeColor = Color.Red
                        DataGridView101.Item(12, r).Value = "！結果が0以下です"
                    End If
                End If
                If Len(Trim(DataGridView101.Item(13, r).Value)) > 0 Then
                    ' Rows whose column 8 is zero are skipped. The column 13 tags are tested in
                    ' order, so a row that matches ｺﾝｸﾘｰﾄ数量 never counts as formwork or rebar.
                    ' Totals use the single-unit column 8, not column 9. A rebar row adds column 8
                    ' × Kom_tei; for example, 100 × 0.000995 adds 0.0995.
                    If Val(DataGridView101.Item(8, r).Value) <> 0 Then '係数が0の時はカウントしない
                        If InStr(1, DataGridView101.Item(13, r).Value, "ｺﾝｸﾘｰﾄ数量") Then
                            kon_kei_su = kon_kei_su + Val(DataGridView101.Item(8, r).Value)
                        ElseIf InStr(1, DataGridView101.Item(13, r).Value, "型枠数量") Then
                            wak_kei_su = wak_kei_su + Val(DataGridView101.Item(8, r).Value)
                        ElseIf InStr(1, DataGridView101.Item(13, r).Value, "鉄筋数量") Then
                            hei_kei_su = hei_kei_su + (Val(DataGridView101.Item(8, r).Value) * Kom_tei)
                        End If
                    End If
                End If
                '鉄筋重量の計算を追加　h29.5.23
                Dim zu1 As String
                zu1 = Trim(DataGridView101.Item(6, r).Value)
                ' Only the first Σ(first:last) in a formula is handled. It is replaced by the sum
                ' of column 8 from the row named "first" in column 7 down to the row named "last",
                ' inclusive.
                If InStr(1, zu1, "Σ(") > 0 And InStr(1, zu1, ":") > 0 And InStr(1, zu1, ")") > 0 Then
                    Dim p1, p2, p3 As Integer
                    p1 = InStr(1, zu1, "Σ(")
                    p2 = InStr(p1, zu1, ":")
                    p3 = InStr(p2, zu1, ")")
                    Dim sg As String
                    Dim sg1, sg2 As String
                    Dim RbUnit1 As String
                    sg = ""
                    RbUnit1 = ""
                    If p2 - (p1 + 2) > 0 And p3 - (p2 + 1) > 0 Then
                        sg1 = Trim(Mid(zu1, p1 + 2, p2 - (p1 + 2)))
                        sg2 = Trim(Mid(zu1, p2 + 1, p3 - (p2 + 1)))
                        '計算
                        Dim j As Integer
                        Dim keisuu As Double
                        Dim flagk As Boolean
                        keisuu = 0
                        ' Summing starts at the row named sg1 and stops after the row named sg2.
                        ' If sg1 never appears, the sum is 0; if sg2 never appears, summing runs
                        ' to the last row. Example: rows a=1.5, b=2 and c=0.5 with formula
                        ' Σ(a:c)*2 give keisuu 4, and the formula becomes 4*2.
                        If Len(Trim(sg1)) > 0 And Len(Trim(sg2)) > 0 Then
                            flagk = False
                            For j = 0 To DataGridView101.RowCount - 1
                                If Trim(DataGridView101.Item(7, j).Value) = sg1 Then
                                    flagk = True
                                End If
                                If flagk = True Then
                                    keisuu = keisuu + Val(DataGridView101.Item(8, j).Value)
                                    ' The column 9 text of the last summed row becomes the format
                                    ' argument passed to Beam_Adjustment for the sum.
                                    RbUnit1 = Trim(DataGridView101.Item(9, j).Value)
                                End If
                                If Trim(DataGridView101.Item(7, j).Value) = sg2 Then Exit For
                            Next
                        End If
                        sg = ""
                        Call Beam_Adjustment(keisuu, RbUnit1, sg)
                        zu1 = Trim(Mid(zu1, 1, p1 - 1)) & sg & Trim(Mid(zu1, p3 + 1))

                        Dim Kek_Line1 As String = ""
                        Call Calculation_Line_Rckutai(zu1, "RC", CStr(DataGridView1.Item(1, DataGrid1_Cell_Y).Value), Kom_Mix_den, CStr(DataGridView101.Item(3, r).Value), Kom_wei, CStr(DataGridView101.Item(2, r).Value), CStr(DataGridView101.Item(10, r).Value), kek, Kek_Line1, smsg)
                        Call Beam_Adjustment(kek, Trim(DataGridView101.Item(10, r).Value), sg)
                        DataGridView101.Item(8, r).Value = sg
                        'Rev.9.37 鉄筋数量も再計算
                        Dim temp0 As Double
                        temp0 = Val(DataGridView101.Item(8, r).Value) * Val(DataGridView1.Item(5, DataGridView1.CurrentCellAddress.Y).Value)
                        Call Beam_Adjustment(temp0, Trim(DataGridView101.Item(10, r).Value), sg)
                        DataGridView101.Item(9, r).Value = sg
                    End If
                End If

L_Next_r:
            Next
            Dim tan, tan_bu As String
            tan = ""
            tan_bu = ""
            Dim bu_kei As Double
            bu_kei = 0
            ' Totals are formatted with argument "3". Each 歩掛 ratio divides a total by the
            ' concrete total and is left blank when concrete is 0; for example, 12 m2 of formwork
            ' over 4 m3 of concrete gives 3.
            Call Beam_Adjustment(kon_kei_su, "3", tan)
            Label_con.Text = "ｺﾝｸﾘ：" & tan & " m3"
            Call Beam_Adjustment(wak_kei_su, "3", tan)
            Label_wak.Text = "型枠：" & tan & " m2"
            If Val(kon_kei_su) <> 0 Then
                bu_kei = wak_kei_su / kon_kei_su
                Call Beam_Adjustment(bu_kei, "3", tan_bu)
            Else
                tan_bu = ""
            End If
            Label_wak_bu.Text = "歩掛：" & tan_bu & " m2/m3"
            Call Beam_Adjustment(hei_kei_su, "3", tan)
            Label_bar.Text = "鉄筋：" & tan & " t (WEI)"
            If Val(kon_kei_su) <> 0 Then
                bu_kei = hei_kei_su / kon_kei_su
                Call Beam_Adjustment(bu_kei, "3", tan_bu)
            Else
                tan_bu = ""
            End If
            Label_bar_bu.Text = "歩掛：" & tan_bu & " t/m3"

            If Not wei_flag Then Exit Do

            If Not everyFlag Then Exit Do
            ReDim Preserve dai_Hen_nam(dai_n)
            ReDim Preserve dai_Hen_kek(dai_n)
            dai_Hen_nam(dai_n) = "WEI"
            dai_Hen_kek(dai_n) = hei_kei_su
            dai_n += 1
            dai_Hen_n += 1

            If Not everyFlag Then Exit Do
            everyFlag = False
        Loop
L_End:
        ' Put_data is reached both after a normal finish and after either error jump to L_End.
        Call Put_data()

    End Sub

End Class
